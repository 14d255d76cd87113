' Lets Rhino accept drags whose data object carries a CTestDragDropData.
' TestDragDropDataFromDataObject pulls that payload out, and SupportDataObject uses it to accept
' or reject a drag. Each drop handler extracts the payload again and returns False when it is
' missing. A drop on an object applies the dragged string as a material to that object, while
' drops on the layer list or a view only show a message box.
Imports rma.Rhino

Public Class ClassDrop
    Inherits MRhinoDropTarget

#Region "MRhinoDropTarget Overrides"
    Private cont As Integer = 1
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Returns Nothing when data is Nothing or lacks this format, and TryCast also yields Nothing
    ''' if the stored object is of another type, so callers need only one null check.
    ''' </summary>
    Public Function TestDragDropDataFromDataObject(ByVal data As DataObject) As CTestDragDropData
        If Not (data Is Nothing) Then
            If data.GetDataPresent(GetType(CTestDragDropData)) Then
                Return TryCast(data.GetData(GetType(CTestDragDropData)), CTestDragDropData)
            End If
        End If
        Return Nothing
    End Function

    Public Overrides Function SupportDataObject(ByVal data As DataObject) As Boolean
        ' Any drag without the payload is rejected here, before a drop handler runs.
        Return (Not TestDragDropDataFromDataObject(data) Is Nothing)
    End Function

    Public Overrides Function OnDropOnObject(ByVal obj_ref As IRhinoObjRef, ByVal pRhinoView As MRhinoView, ByVal data As DataObject, ByVal dropEffect As DragDropEffects, ByVal point As Point) As Boolean
        Dim CTestDragDropData As CTestDragDropData = TestDragDropDataFromDataObject(data)
        If CTestDragDropData Is Nothing Then
            Return False
        End If
        ' DragString is treated as a file path. When no file exists there, a material file is
        ' created from the shared family, name and path values in a folder of m_MaterialPath plus
        ' family plus a separator, and SetMaterial runs only if that creation returns True.
        If System.IO.File.Exists(CTestDragDropData.DragString) = False Then
            If FuncionesGlobales.CreateMaterialFile(FuncionesGlobales.m_MatFamily, FuncionesGlobales.m_MatCurrentMaterialName, FuncionesGlobales.m_MaterialPath + FuncionesGlobales.m_MatFamily + IO.Path.DirectorySeparatorChar) = True Then FuncionesGlobales.SetMaterial(CTestDragDropData.DragString, obj_ref.ObjectUuid())
        Else
            FuncionesGlobales.SetMaterial(CTestDragDropData.DragString, obj_ref.ObjectUuid())
        End If
        Return True
    End Function
    Public Overrides Function OnDragOver(ByVal pWnd As System.Windows.Forms.IWin32Window, ByVal pDataObject As System.Windows.Forms.DataObject, ByVal dwKeyState As Keys, ByVal point As Point) As System.Windows.Forms.DragDropEffects
        Return MyBase.OnDragOver(pWnd, pDataObject, dwKeyState, point)
    End Function

    Public Overrides Function OnDropOnLayerListCtrl(ByVal pLayerListCtrl As IWin32Window, ByVal nLayerIndex As Integer, ByVal data As DataObject, ByVal dropEffect As DragDropEffects, ByVal point As Point) As Boolean
        Dim CTestDragDropData As CTestDragDropData = TestDragDropDataFromDataObject(data)
        If CTestDragDropData Is Nothing Then
            Return False
        End If
        ' A negative index means the drop landed on the control itself, not on any layer.
        If nLayerIndex < 0 Then
            MessageBox.Show(RhUtil.RhinoApp().MainWnd(), "String """ + CTestDragDropData.DragString + """ Dropped on layer list control, not on a layer", "Drag and Drop Test", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            Dim doc As MRhinoDoc = RhUtil.RhinoApp().ActiveDoc()
            If Not doc Is Nothing Then
                ' An index at or beyond LayerCount shows nothing, but the handler still returns
                ' True.
                If nLayerIndex < doc.m_layer_table.LayerCount() Then
                    MessageBox.Show(RhUtil.RhinoApp().MainWnd(), "String """ + CTestDragDropData.DragString + """ Dropped on layer """ + doc.m_layer_table(nLayerIndex).m_name + """", "Drag and Drop Test", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            End If
        End If
        Return True
    End Function

    Public Overrides Function OnDropOnRhinoView(ByVal pRhinoView As MRhinoView, ByVal pDataObject As DataObject, ByVal dropEffect As DragDropEffects, ByVal point As Point) As Boolean
        Dim CTestDragDropData As CTestDragDropData = TestDragDropDataFromDataObject(pDataObject)
        If CTestDragDropData Is Nothing Then
            Return False
        End If
        MessageBox.Show(RhUtil.RhinoApp().MainWnd(), "String """ + CTestDragDropData.DragString + """ Dropped on Rhino View", "Drag and Drop Test", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Return True
    End Function

#End Region
End Class
