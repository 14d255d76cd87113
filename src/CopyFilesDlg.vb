Imports System.IO
Imports System.Threading

''' <summary>
''' Dialog that copies m_originalFolder into m_targetFolder on a worker thread, shows progress, and
''' closes itself when the copy ends.
''' </summary>
Public Class CopyFilesDlg
    Public m_originalFolder As String = Nothing
    Public m_targetFolder As String = Nothing
    Public m_idforuser As String = Nothing
    Public m_totalfiles As Integer
    Private t As Thread

#Region "Thread-Safe Access CheckForIllegalCrossThreadCalls=false "
    ' This delegate enables calls for setting 
    ' the object property in a thread-safe manner
    Delegate Sub SetProgressValueMaxCallback(ByVal value As Integer)
    Delegate Sub SetProgressValueCallback(ByVal value As Integer)
    Delegate Sub SetLabelValueCallback(ByVal value As String)
    Delegate Sub SetCloseDialogCallback(ByVal dlg As CopyFilesDlg)

    ' This thread-safe method sets object texts.
    Private Sub SetProgressMaxValue(ByVal value As Integer)

        ' InvokeRequired checks to see if it's a different thread 
        ' trying to access the form. If it is, it returns True and the
        ' whole method is invoked on the form's thread instead of the one
        ' that called the test method. A closed dialog has no handle left, so the copy goes on
        ' and the value is set directly.
        If Me.ProgressBarX1.InvokeRequired AndAlso Me.IsHandleCreated Then
            ' Using the delegate I just set up, I call this method on the form's thread
            Dim d As New SetProgressValueMaxCallback(AddressOf SetProgressMaxValue)
            ' Invoke blocks the worker until the form's thread has applied the value.
            Me.Invoke(d, New Object() {value})
        Else
            ' Once you go ahead and set the value normally
            Me.ProgressBarX1.Maximum = value
        End If
    End Sub

    ' This thread-safe method sets object texts.
    Private Sub SetProgressValue(ByVal value As Integer)

        ' InvokeRequired checks to see if it's a different thread 
        ' trying to access the form. If it is, it returns True and the
        ' whole method is invoked on the form's thread instead of the one
        ' that called the test method. A closed dialog has no handle left, so the copy goes on
        ' and the value is set directly.
        If Me.ProgressBarX1.InvokeRequired AndAlso Me.IsHandleCreated Then
            ' Using the delegate I just set up, I call this method on the form's thread
            Dim d As New SetProgressValueCallback(AddressOf SetProgressValue)
            Me.Invoke(d, New Object() {value})
        Else
            ' Values outside the bar's range are ignored, so once the count passes Maximum the bar
            ' stops advancing.
            If value <= Me.ProgressBarX1.Maximum And value >= Me.ProgressBarX1.Minimum Then
                ' Once you go ahead and set the value normally
                Me.ProgressBarX1.Value = value
                ' Also update the Text of the ProgressBar
                Dim porcent As Integer = CInt(100 * value / Me.ProgressBarX1.Maximum)
                ' Example: value 1150 with Maximum 2300 shows "50%".
                Me.ProgressBarX1.Text = porcent.ToString() + "%"
            End If
        End If
    End Sub

    ' This thread-safe method sets object texts.
    Private Sub SetProgressText(ByVal value As String)

        ' InvokeRequired checks to see if it's a different thread 
        ' trying to access the form. If it is, it returns True and the
        ' whole method is invoked on the form's thread instead of the one
        ' that called the test method. A closed dialog has no handle left, so the copy goes on
        ' and the value is set directly.
        If Me.ProgressBarX1.InvokeRequired AndAlso Me.IsHandleCreated Then
            ' Using the delegate I just set up, I call this method on the form's thread
            Dim d As New SetLabelValueCallback(AddressOf SetProgressText)
            Me.Invoke(d, New Object() {value})
        Else
            ' Once you go ahead and set the value normally
            Me.ProgressBarX1.Text = value
        End If
    End Sub

    Private Sub CloseDialog(ByVal dlg As CopyFilesDlg)
        ' A dialog the user closed during the copy has no handle left, and is closed directly.
        If Me.InvokeRequired AndAlso Me.IsHandleCreated Then
            Dim d As New SetCloseDialogCallback(AddressOf CloseDialog)
            Me.Invoke(d, New Object() {dlg})
        Else
            ' Closes the form
            Me.Close()
        End If
    End Sub

#End Region

    Private Sub CopyFilesDlg_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Visible = True
        Me.Refresh()
        ' Both folders must be set before Load, or no copy is started and the dialog stays open.
        If (m_originalFolder IsNot Nothing And m_targetFolder IsNot Nothing) Then
            ' A copy starts only when no thread exists. A live thread is aborted and no new copy
            ' is started.
            If t IsNot Nothing Then
                If t.IsAlive Then
                    t.Abort()
                    Me.ProgressBarX1.Value = 0
                    t = Nothing
                End If
            Else
                Me.ProgressBarX1.Value = 0
                ' Each copied file adds 1, so with more than 2300 files the bar stays full until
                ' the copy ends.
                Me.ProgressBarX1.Maximum = 2300
                Me.ProgressBarX1.Text = "0%"
                t = New Thread(New ThreadStart(AddressOf setFolderToCopy))

                ' Start the thread.
                t.Start()
            End If
        End If
    End Sub

    Public Sub setFolderToCopy()
        Try
            If Not Directory.Exists(m_originalFolder) Then Return
            If Not Directory.Exists(m_targetFolder) Then Directory.CreateDirectory(m_targetFolder)
            ' Overwrite is True, so existing files in the target are replaced.
            CopyDirectory(m_originalFolder, m_targetFolder, True)
            ' Forces the bar to 100% even when fewer files than Maximum were copied.
            SetProgressValue(ProgressBarX1.Maximum)
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            RMA.Rhino.RhUtil.RhinoApp.Print("There is a problem copying the materials: " & ex.Message & vbCrLf)
        Finally
            ' However the copy ends, the flag is cleared on the worker thread before the dialog is
            ' asked to close.
            FuncionesGlobales.isCopyingMaterialsNow = False
            CloseDialog(Me)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the files of a folder, then its subfolders recursively. Throws
    ''' DirectoryNotFoundException when the source or the destination's parent is missing.
    ''' </summary>
    Public Sub CopyDirectory(ByVal SourcePath As String, ByVal DestPath As String, Optional ByVal Overwrite As Boolean = False)
        Dim SourceDir As IO.DirectoryInfo = New IO.DirectoryInfo(SourcePath)
        Dim DestDir As IO.DirectoryInfo = New IO.DirectoryInfo(DestPath)
        ' the source directory must exist, otherwise throw an exception
        If SourceDir.Exists Then
            ' if destination SubDir's parent SubDir does not exist throw an exception
            If Not DestDir.Parent.Exists Then
                ' Only the immediate parent must exist, because just the destination folder itself
                ' is created.
                Throw New IO.DirectoryNotFoundException _
                    ("Destination directory does not exist: " + DestDir.Parent.FullName)
            End If

            If Not DestDir.Exists Then
                DestDir.Create()
            End If

            'Copy all the files
            For Each SourceFile As IO.FileInfo In SourceDir.GetFiles
                If Overwrite Then
                    SourceFile.CopyTo(IO.Path.Combine(DestDir.FullName, SourceFile.Name), True)
                    ' Progress counts files, not bytes.
                    Me.SetProgressValue(ProgressBarX1.Value + 1)
                Else
                    ' Without overwrite, an existing target file is skipped and does not advance
                    ' the bar.
                    If Not File.Exists(IO.Path.Combine(DestDir.FullName, SourceFile.Name)) Then
                        SourceFile.CopyTo(IO.Path.Combine(DestDir.FullName, SourceFile.Name), False)
                        Me.SetProgressValue(ProgressBarX1.Value + 1)
                    End If
                End If
            Next
            ' copy all SubDirectories by recursively calling this same routine
            For Each SourceSubDir As IO.DirectoryInfo In SourceDir.GetDirectories
                ' Subfolders are handled after all files of this folder, with the same Overwrite
                ' setting.
                CopyDirectory(SourceSubDir.FullName, IO.Path.Combine(DestDir.FullName, SourceSubDir.Name), Overwrite)
            Next
        Else
            Throw New IO.DirectoryNotFoundException _
                ("Source directory does not exist: " + SourceDir.FullName)
        End If
    End Sub

    Private Sub CopyFilesDlg_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub
End Class
