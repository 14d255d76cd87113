' Shows a Rhino dialog with three thumbnail browsers (ground planes, environments and materials),
' applies the chosen item, and sets render size presets before launching renders. Load checks that
' the three root folders exist, configures the drop target, fills each list from its root folder,
' and then applies Default.renv. Clicking list items either moves into a subfolder or applies the
' item. Material items can also be dragged out, carrying their .rmtl path. The m_current*Path
' fields hold the folder each list shows, and handlers join them with an item's ImageKey and an
' extension to build full file names.
Option Strict Off
Option Explicit On

Imports QlmLicenseLib

Imports QLM
Imports DevComponents.DotNetBar
Imports System.Runtime.InteropServices

Imports System.Windows.Forms

Partial Public Class MainDlg
    Public m_isdragging As Boolean = False

    ''' <summary>
    ''' Win32 call that releases mouse capture for the current thread; it is called when the pointer
    ''' leaves the materials list and when the materials tab is clicked.
    ''' </summary>
    <DllImport("user32", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)> _
    Private Shared Function ReleaseCapture() As Long
    End Function

    ''' <summary>
    ''' Stays False until Load has filled the lists and applied the first preset, so the
    ''' NumericUpDown handlers ignore value changes raised while the form is being built or after
    ''' Load closes early.
    ''' </summary>
    Private m_dialogLoaded As Boolean = False

    'Materials
    Private materialLevel As Integer = 0

    ''' <summary>
    ''' Each of these starts at a root folder and is overwritten by its GP_SetCurrent*Folder method;
    ''' handlers append a file name directly, so each value must end with a separator.
    ''' </summary>
    Public m_currentEnviromentPath As String = m_EnvironmentPath
    Public m_currentGPPath As String = m_GroundPlanePath
    Public m_currentMaterialPath As String = m_MaterialPath
    ''' <summary>
    ''' Set True on entering a material subfolder and cleared only by clicking the GoUp item; while
    ''' True, every refresh of the materials list adds a GoUp entry.
    ''' </summary>
    Dim m_MaterialIsInSubfolder As Boolean = False

    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetPreset(320, 240)
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetPreset(640, 480)
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetPreset(720, 486)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The three root folders are checked in order, and the first missing one prints a message and
    ''' closes the form before any list is filled, so m_dialogLoaded stays False.
    ''' </summary>
    Private Sub MainDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not System.IO.Directory.Exists(m_GroundPlanePath) Then
            RMA.Rhino.RhUtil.RhinoApp().Print("There is a problem in Ground Plane folder" & vbCrLf)
            Me.Close()
            Exit Sub
        End If

        If Not System.IO.Directory.Exists(m_EnvironmentPath) Then
            RMA.Rhino.RhUtil.RhinoApp().Print("There is a problem in Environment folder" & vbCrLf)
            Me.Close()
            Exit Sub
        End If

        If Not System.IO.Directory.Exists(m_MaterialPath) Then
            RMA.Rhino.RhUtil.RhinoApp().Print("There is a problem in Material folder" & vbCrLf)
            Me.Close()
            Exit Sub
        End If

        ' Iniciar, per definir el tipus de seleccions que volem que es puguin fer
        myDrop = New ClassDrop()
        ' Turns on each drop option of the new ClassDrop, then registers it as a Rhino drop target
        ' with the last call.
        If Not myDrop Is Nothing Then
            myDrop.EnableAllowDropOnObject(True)
            myDrop.EnableGroupSelect(True)
            myDrop.EnableReferenceObjectSelect(True)
            myDrop.SetGeometryFilter(0)
            myDrop.EnableRhinoDropTarget(True)
        End If

        TabControl1.SelectedTabIndex = 0


        ' Load initial Preset
        SetPreset(640, 480)

        'Set current enviroment, gp and material folder
        GP_SetCurrentEnvFolder(Nothing)
        ' Passing Nothing lists each root folder, which also resets the current-path fields to the
        ' roots.
        GP_SetCurrentGPFolder(Nothing)
        GP_SetCurrentMaterialFolder(Nothing)

        ' Set only after the lists and the 640x480 preset are in place, so the up-down handlers
        ' start reacting from here on.
        m_dialogLoaded = True

        ' The paths are joined without a separator, so m_EnvironmentPath must already end with a
        ' separator. Default.renv is created on first use and then applied.
        If System.IO.File.Exists(m_EnvironmentPath & "Default.renv") = False Then
            CreateEnvFile("Default", m_EnvironmentPath)
        End If
        setEnviromentbyFile(m_EnvironmentPath & "Default.renv")

        ' Each list view gets 80 by 95 pixel icon spacing, through the Win32 message below.
        ListView_SetSpacing(ListViewEnv, 80, 95)
        ListView_SetSpacing(ListView1, 80, 95)
        ListView_SetSpacing(ListViewMaterials, 80, 95)
    End Sub

    '---------------------------------------------------------
    'cambiar espacio entre iconos de la previwergrid
    '---------------------------------------------------------
    <DllImport("User32.dll")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, _
            ByVal Msg As UInt32, ByVal wParam As IntPtr, ByVal _
            lParam As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' Packs cx into the low 16 bits and cy into the high 16 bits of lParam for LVM_SETICONSPACING
    ''' (0x1000 + 53 = 0x1035). For example, cx=80 and cy=95 give 95*65536 + 80 = 6226000.
    ''' </summary>
    Public Sub ListView_SetSpacing(ByVal listview As ListView, ByVal cx As Short, ByVal cy As Short)
        Const LVM_FIRST As Int32 = &H1000
        Const LVM_SETICONSPACING As Int32 = LVM_FIRST + 53
        Dim lParam As New IntPtr(cy * 65536 + (cx And 65535))
        SendMessage(listview.Handle, LVM_SETICONSPACING, IntPtr.Zero, _
            lParam)
    End Sub

#Region "Ground Planes"
    ''' <summary>
    ''' Lists one level of the ground-plane tree. The folder is a single name under
    ''' m_GroundPlanePath, not under the current path, and Nothing means the root. The method clears
    ''' both the list and its image list, adds GoUp only inside a subfolder, then adds subfolders
    ''' (skipping .svn), then one item per PNG thumbnail.
    ''' </summary>
    Private Sub GP_SetCurrentGPFolder(Optional ByVal folder As String = Nothing)

        m_GPFamily = folder

        Dim myDirectory As String
        Dim hasFolder As Boolean = False
        Dim folders() As String
        Dim files() As String
        myDirectory = m_GroundPlanePath
        If Not folder Is Nothing Then
            hasFolder = True
            myDirectory = myDirectory & folder & IO.Path.DirectorySeparatorChar
        End If

        m_currentGPPath = myDirectory

        ListView1.Clear()
        ImageList2.Images.Clear()

        If hasFolder = True Then
            ImageList2.Images.Add("GoUp", My.Resources.ResourceImatges.goup)
            ListView1.Items.Add("...", "GoUp")
        End If
        ' llegir nomes les carpetes
        folders = System.IO.Directory.GetDirectories(myDirectory)
        Dim myItem As String

        ImageList2.Images.Add("FolderIcon", My.Resources.ResourceImatges.MaterialFolderIcon)

        For Each myItem In folders
            ' GetDirectories returns myDirectory plus the name, so removing myDirectory leaves the
            ' bare folder name, for example root\Metal becomes Metal.
            Dim name As String = myItem.Replace(myDirectory, "")
            If name = ".svn" Then
                Continue For
            End If
            ListView1.Items.Add(name, "FolderIcon")
        Next

        'llegim noms de fitxers
        files = System.IO.Directory.GetFiles(myDirectory, "*.png")
        Dim myFile As String
        For Each myFile In files
            ' Files come from the *.png search, so myThumbFile normally equals myFile. The label
            ' drops the directory and ".png", so Gold.png becomes Gold, which serves as both the
            ' image key and the item text.
            Dim myThumbFile = myFile.Replace(".rmtl", ".png")
            Dim myThumbLabel = myThumbFile.Replace(myDirectory, "")

            myThumbLabel = myThumbLabel.Replace(".png", "")

            If System.IO.File.Exists(myThumbFile) Then
                ImageList2.Images.Add(myThumbLabel, New System.Drawing.Bitmap(myThumbFile))
                ListView1.Items.Add(myThumbLabel, myThumbLabel)
            End If

        Next

    End Sub

    Private Sub TabItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabItemGP.Click

    End Sub

    ''' <summary>
    ''' Dispatches on the selected item's ImageKey. GoUp returns to the root, FolderIcon opens the
    ''' folder named by the item text, and any other key is a thumbnail name whose .rmtl file sits
    ''' beside the PNG.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If ListView1.SelectedItems(0).ImageKey = "GoUp" Then
            GP_SetCurrentGPFolder(Nothing)
        Else

            'comprovar si es carpeta o fitxer
            If ListView1.SelectedItems(0).ImageKey = "FolderIcon" Then
                ' es carpeta
                GP_SetCurrentGPFolder(ListView1.SelectedItems(0).Text)
            Else
                ' es fitxer
                m_GPCurrentMaterialName = ListView1.SelectedItems(0).ImageKey
                ' With m_currentGPPath at root\Metal\ and key Gold, this gives
                ' root\Metal\Gold.rmtl. Both shared fields are set before the command below is
                ' started.
                myCurrentGPMfilename = m_currentGPPath & ListView1.SelectedItems(0).ImageKey & ".rmtl"
                ' The leading "!" in a Rhino macro cancels any running command before starting
                ' this one.
                RMA.Rhino.RhUtil.RhinoApp().RunScript("! _RenderStudioSetGroundPlane", 1)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing here also raises FormClosed below.
    ''' </summary>
    Private Sub ButtonX17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX17.Click
        Me.Close()
    End Sub
#End Region

#Region "enviroments"
    Private Sub TabItemEnviroment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabItemEnviroment.Click
    End Sub

    ''' <summary>
    ''' Same listing scheme for environments, but with no GoUp entry and no .svn filter. It records
    ''' the shown folder in m_currentEnviromentPath, and thumbnails are keyed by file name without
    ''' ".png".
    ''' </summary>
    Private Sub GP_SetCurrentEnvFolder(Optional ByVal folder As String = Nothing)

        Dim myDirectory As String
        Dim folders() As String
        Dim files() As String
        myDirectory = m_EnvironmentPath
        If Not folder Is Nothing Then
            myDirectory = myDirectory & folder & IO.Path.DirectorySeparatorChar
        End If

        m_currentEnviromentPath = myDirectory

        ListViewEnv.Clear()
        ImageList1.Images.Clear()

        ' llegir nomes les carpetes
        folders = System.IO.Directory.GetDirectories(myDirectory)
        Dim myItem As String

        ImageList1.Images.Add("FolderIcon", My.Resources.ResourceImatges.MaterialFolderIcon)

        For Each myItem In folders
            ListView1.Items.Add(myItem.Replace(myDirectory, ""), "FolderIcon")
        Next

        'llegim noms de fitxers
        files = System.IO.Directory.GetFiles(myDirectory, "*.png")
        Dim myFile As String
        For Each myFile In files
            Dim myThumbLabel = myFile.Replace(myDirectory, "")

            myThumbLabel = myThumbLabel.Replace(".png", "")

            If System.IO.File.Exists(myFile) Then
                ImageList1.Images.Add(myThumbLabel, New System.Drawing.Bitmap(myFile))
                ListViewEnv.Items.Add(myThumbLabel, myThumbLabel)
            End If

        Next

    End Sub


    ''' <summary>
    ''' The .renv path is built from the root m_EnvironmentPath plus the thumbnail key, for example
    ''' Sky becomes root\Sky.renv. A missing file is first created under that name, which is the
    ''' same create-then-apply order Load uses for Default.renv.
    ''' </summary>
    Private Sub ListViewEnv_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewEnv.DoubleClick
        Dim EnvName = m_EnvironmentPath & ListViewEnv.SelectedItems(0).ImageKey & ".renv"
        If System.IO.File.Exists(EnvName) = False Then
            CreateEnvFile(ListViewEnv.SelectedItems(0).ImageKey, m_EnvironmentPath)
        End If

        setEnviromentbyFile(EnvName)

    End Sub

#End Region

#Region "Render"
    Private Sub ButtonX1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        SetPreset(640, 480)
    End Sub

    Private Sub ButtonX13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX13.Click
        Render(2)
    End Sub

    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        SetPreset(800, 600)
    End Sub

    Private Sub ButtonX9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX9.Click
        SetPreset(852, 480)
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        SetPreset(1024, 768)
    End Sub

    Private Sub ButtonX8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX8.Click
        SetPreset(1280, 720)
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        SetPreset(1600, 1200)
    End Sub

    Private Sub ButtonX7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        SetPreset(1920, 1080)
    End Sub

    Private Sub ButtonX2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        SetPreset(2550, 3300)
    End Sub

    Private Sub ButtonX6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        SetPreset(2550, 4200)
    End Sub

    Private Sub ButtonX12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX12.Click
        SetPreset(1740, 2490)
    End Sub

    Private Sub ButtonX11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX11.Click
        SetPreset(2490, 3510)
    End Sub

    Private Sub ButtonX10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX10.Click
        SetPreset(3510, 4950)
    End Sub

    ''' <summary>
    ''' Both up-downs resend the current width and height pair, so changing either one reapplies the
    ''' full size. Under Option Strict Off the Decimal values are converted implicitly to
    ''' SetPreset's parameter types.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        If m_dialogLoaded = False Then
            Exit Sub
        End If
        SetPreset(NumericUpDown1.Value, NumericUpDown2.Value)

    End Sub

    Private Sub ButtonX15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX15.Click
        Render(0)
    End Sub

    Private Sub ButtonX14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX14.Click
        Render(1)
    End Sub
#End Region

#Region "Materials"
    ''' <summary>
    ''' Lists one level of the material tree, like the ground-plane version, and records the folder
    ''' in m_MatFamily. Whether GoUp appears depends on m_MaterialIsInSubfolder rather than on the
    ''' folder argument, so that flag must be cleared before returning to the root.
    ''' </summary>
    Private Sub GP_SetCurrentMaterialFolder(Optional ByVal folder As String = Nothing)

        m_MatFamily = folder

        Dim myDirectory As String
        Dim folders() As String
        Dim files() As String
        myDirectory = m_MaterialPath

        If Not folder Is Nothing Then
            m_MaterialIsInSubfolder = True
            myDirectory = myDirectory & folder & IO.Path.DirectorySeparatorChar
        End If

        m_currentMaterialPath = myDirectory

        ListViewMaterials.Clear()
        ImageList3.Images.Clear()
        If m_MaterialIsInSubfolder = True Then
            ImageList3.Images.Add("GoUp", My.Resources.ResourceImatges.goup)
            ListViewMaterials.Items.Add("...", "GoUp")
        End If


        ' llegir nomes les carpetes
        folders = System.IO.Directory.GetDirectories(myDirectory)
        Dim myItem As String

        ImageList3.Images.Add("FolderIcon", My.Resources.ResourceImatges.MaterialFolderIcon)

        For Each myItem In folders
            Dim name As String = myItem.Replace(myDirectory, "")
            If name = ".svn" Then
                Continue For
            End If
            ListViewMaterials.Items.Add(name, "FolderIcon")
        Next

        'llegim noms de fitxers
        files = System.IO.Directory.GetFiles(myDirectory, "*.png")
        Dim myFile As String
        For Each myFile In files
            Dim myThumbLabel = myFile.Replace(myDirectory, "")
            If myThumbLabel = ".svn" Then
                Continue For
            End If
            myThumbLabel = myThumbLabel.Replace(".png", "")

            If System.IO.File.Exists(myFile) Then
                ImageList3.Images.Add(myThumbLabel, New System.Drawing.Bitmap(myFile))
                ListViewMaterials.Items.Add(myThumbLabel, myThumbLabel)
            End If

        Next

    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        If m_dialogLoaded = False Then
            Exit Sub
        End If
        SetPreset(NumericUpDown1.Value, NumericUpDown2.Value)
    End Sub

    Private Sub ButtonX16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Selects the item under the pointer before reading SelectedItems(0), so a drag carries the
    ''' pressed item and not the previous selection. A press on empty space keeps the earlier
    ''' selection.
    ''' </summary>
    Private Sub ListViewMaterials_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewMaterials.MouseDown
        If ListViewMaterials.Items.Count = 0 Then
            Exit Sub
        End If

        Dim lvi As ListViewItem

        Dim lv As ListView = CType(sender, ListView)

        lvi = lv.GetItemAt(e.X, e.Y)
        If Not (lvi Is Nothing) Then
            lvi.Selected = True
        End If


        If e.Button = MouseButtons.Left AndAlso ListViewMaterials.SelectedItems.Count > 0 Then

            Dim dobj As New DataObject()

            Dim str As String = Nothing

            Dim fullMaterialName As String = m_currentMaterialPath & ListViewMaterials.SelectedItems(0).ImageKey & ".rmtl"
            ' Every left press records the material name and full .rmtl path in the shared fields,
            ' before the drag starts and whether or not it is dropped.
            m_MatCurrentMaterialName = ListViewMaterials.SelectedItems(0).ImageKey
            myCurrentMatFilename = fullMaterialName

            str = fullMaterialName

            If String.IsNullOrEmpty(str) Then
                str = "Empty string"
            End If
            ' The drop side receives the .rmtl path wrapped in CTestDragDropData.
            dobj.SetData(New CTestDragDropData(str))

            ' Initiates the drag-and-drop operation. Mono raises no MouseClick after a drag that
            ' nothing took, so there the click is handled here.
            If ListViewMaterials.DoDragDrop(dobj, DragDropEffects.Copy Or DragDropEffects.Move) = DragDropEffects.None AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then
                ListViewMaterials_MouseClick(sender, e)
            End If

        End If

    End Sub

    ''' <summary>
    ''' GoUp clears m_MaterialIsInSubfolder before reloading the root, so the root list gets no GoUp
    ''' entry. A folder item opens that folder. Any other item applies its .rmtl file to each
    ''' selected object and prints whether at least one object was found.
    ''' </summary>
    Private Sub ListViewMaterials_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewMaterials.MouseClick
        If ListViewMaterials.SelectedItems(0).ImageKey = "GoUp" Then
            m_MaterialIsInSubfolder = False
            GP_SetCurrentMaterialFolder(Nothing)
        Else

            'comprovar si es carpeta o fitxer
            If ListViewMaterials.SelectedItems(0).ImageKey = "FolderIcon" Then
                ' es carpeta
                GP_SetCurrentMaterialFolder(ListViewMaterials.SelectedItems(0).Text)
            Else
                Dim objselected As Boolean = False 'sabries si tens objectes seleccionats?
                ' es fitxer

                Dim fullMaterialName As String = m_currentMaterialPath & ListViewMaterials.SelectedItems(0).ImageKey & ".rmtl"
                m_MatCurrentMaterialName = ListViewMaterials.SelectedItems(0).ImageKey

                ' Walks the active objects in the normal or locked state; the next two calls drop
                ' lights and keep only selected objects.
                Dim rvi As RMA.Rhino.MRhinoObjectIterator = New RMA.Rhino.MRhinoObjectIterator(RMA.Rhino.IRhinoObjectIterator.object_state.normal_or_locked_objects, RMA.Rhino.IRhinoObjectIterator.object_category.active_objects)

                rvi.IncludeLights(False)
                rvi.EnableSelectedFilter(True)
                Dim ro As RMA.Rhino.MRhinoObject

                objselected = False
                ' objselected turns True on the first visited object, so an empty selection leads
                ' to the prompt instead of the success message.
                For Each ro In rvi
                    SetMaterial(fullMaterialName, ro)
                    objselected = True
                Next
                If objselected = True Then
                    RMA.Rhino.RhUtil.RhinoApp().Print("Materials applied!" & vbCrLf)
                Else
                    RMA.Rhino.RhUtil.RhinoApp().Print("Please select at least one object to apply the material!" & vbCrLf)
                End If

            End If
        End If
    End Sub

#End Region

    Private Sub ButtonX18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX18.Click
        ' The help file path is wrapped in double quotes (Chr(34)) so that a path containing
        ' spaces reaches _-Run as one argument.
        RMA.Rhino.RhUtil.RhinoApp().RunScript("_-Run " & Chr(34) & PlugInPath & IO.Path.DirectorySeparatorChar & "RhinoGold Render Studio.chm" & Chr(34))
    End Sub

    ''' <summary>
    ''' Returns focus to Rhino's main window whenever the pointer leaves the dialog, so keyboard
    ''' input goes back to Rhino.
    ''' </summary>
    Private Sub MainDlg_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        SetFocus(RMA.Rhino.RhUtil.RhinoApp().MainWnd().Handle)
    End Sub

    <DllImport("user32", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function SetFocus(ByVal hwnd As IntPtr) As Long
    End Function

    ''' <summary>
    ''' Capture is released before focus moves, so the list no longer holds the mouse once the
    ''' pointer is over Rhino.
    ''' </summary>
    Private Sub ListViewMaterials_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewMaterials.MouseLeave
        ReleaseCapture()
        SetFocus(RMA.Rhino.RhUtil.RhinoApp().MainWnd().Handle)
    End Sub

    Private Sub TabItemMaterials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabItemMaterials.Click
        ReleaseCapture()
    End Sub

    ''' <summary>
    ''' Runs only when m_shaexecutat is True and the registry scheme name matches "Scheme:
    ''' RhinoGold" exactly; it then sets the current render plug-in by that fixed id.
    ''' </summary>
    Private Sub MainDlg_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If m_shaexecutat Then
            Dim schemeName As String = RMA.Rhino.RhUtil.RhinoApp().RegistrySchemeName()
            If schemeName = "Scheme: RhinoGold" Then
                RMA.Rhino.RhUtil.RhinoApp().RunScript("! _SetCurrentRenderPlugin """ & "5dc0192d-73dc-44f5-9141-8e72542e792d" & """", vbFalse)
            End If
        End If
    End Sub

End Class
