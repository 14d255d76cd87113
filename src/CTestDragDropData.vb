''' <summary>
''' The drag payload: the dragged material's .rmtl path, put in a DataObject by MainDlg and read by
''' ClassDrop.
''' </summary>
Public Class CTestDragDropData
    Public DragString As String

    Public Sub New(ByVal str As String)
        DragString = str
    End Sub
End Class
