' Stand-in for the CAD host's .NET SDK (RMA.Rhino): a plain document with objects, a material
' table and a layer table, the object iterator, commands, plug-ins, drop targets and the application
' object that runs scripts. Written from the plug-in's calls; not a CAD system.
Imports RMA.OpenNURBS

Namespace RMA.Rhino

    Public Interface IRhinoCommand
        Enum result
            success = 0
            cancel = 1
            failure = 3
        End Enum
    End Interface

    Public Interface IRhinoCommandContext
    End Interface

    Public MustInherit Class MRhinoCommand
        Public MustOverride Function CommandUUID() As Guid
        Public MustOverride Function EnglishCommandName() As String
        Public MustOverride Function RunCommand(context As IRhinoCommandContext) As IRhinoCommand.result
    End Class

    Public MustInherit Class MRhinoScriptCommand
        Inherits MRhinoCommand
    End Class

    Public MustInherit Class MRhinoTestCommand
        Inherits MRhinoCommand
    End Class

    Public Interface IRhinoPlugIn
        Enum plugin_load_time
            load_at_startup = 1
        End Enum
    End Interface

    Public MustInherit Class MRhinoPlugIn
        Public MustOverride Function PlugInID() As Guid
        Public MustOverride Function PlugInName() As String
        Public MustOverride Function PlugInVersion() As String
        Public MustOverride Function PlugInLoadTime() As IRhinoPlugIn.plugin_load_time
        Public MustOverride Function OnLoadPlugIn() As Integer
        Public MustOverride Sub OnUnloadPlugIn()
    End Class

    Public MustInherit Class MRhinoUtilityPlugIn
        Inherits MRhinoPlugIn
    End Class

    Public MustInherit Class MRhinoPlugInAttributes
        Public MustOverride Function Address() As String
        Public MustOverride Function Country() As String
        Public MustOverride Function Email() As String
        Public MustOverride Function Fax() As String
        Public MustOverride Function Organization() As String
        Public MustOverride Function Phone() As String
        Public MustOverride Function UpdateURL() As String
        Public MustOverride Function Website() As String
    End Class

    Public Class RhUtil
        Private Shared s_app As New MRhinoApp()

        Public Shared Function RhinoApp() As MRhinoApp
            Return s_app
        End Function

        ''' <summary>Starts the host anew: a new application object with an empty document.</summary>
        Public Shared Function Start() As MRhinoApp
            s_app = New MRhinoApp()
            Return s_app
        End Function
    End Class

    Public Class MRhinoAppSettings
        Public Function DefaultMaterial() As OnMaterial
            Return New OnMaterial()
        End Function
    End Class

    Public Class MRhinoView
    End Class

    Public Interface IRhinoObjRef
        Function ObjectUuid() As Guid
    End Interface

    Public Class MRhinoObjRef
        Implements IRhinoObjRef
        Private ReadOnly m_object As MRhinoObject

        Public Sub New(obj As MRhinoObject)
            m_object = obj
        End Sub

        Public Function ObjectUuid() As Guid Implements IRhinoObjRef.ObjectUuid
            Return m_object.Id
        End Function
    End Class

    Public Class MRhinoObjectAttributes
        Public m_material_index As Integer = -1
        Public m_material_source As IOn.object_material_source = IOn.object_material_source.material_from_layer

        Public Sub New()
        End Sub

        Public Sub New(src As MRhinoObjectAttributes)
            m_material_index = src.m_material_index
            m_material_source = src.m_material_source
        End Sub

        Public Sub SetMaterialSource(source As IOn.object_material_source)
            m_material_source = source
        End Sub
    End Class

    Public Class MRhinoObject
        Public ReadOnly Id As Guid = Guid.NewGuid()
        Public ReadOnly Kind As String
        Public ReadOnly IsLight As Boolean
        Public IsSelected As Boolean
        Friend Doc As MRhinoDoc
        Private ReadOnly m_box As OnBoundingBox
        Private m_attributes As New MRhinoObjectAttributes()

        Public Sub New(kind As String, box As OnBoundingBox, Optional isLight As Boolean = False)
            Me.Kind = kind
            m_box = box
            Me.IsLight = isLight
        End Sub

        Public Function Attributes() As MRhinoObjectAttributes
            Return m_attributes
        End Function

        Public Function ModifyAttributes(attributes As MRhinoObjectAttributes) As Boolean
            m_attributes = New MRhinoObjectAttributes(attributes)
            Doc?.OnChanged()
            Return True
        End Function

        Public Function GetTightBoundingBox(box As OnBoundingBox) As Boolean
            box.CopyFrom(m_box)
            Return box.IsValid()
        End Function

        Public Overrides Function ToString() As String
            Dim index = m_attributes.m_material_index
            Dim material = If(Doc IsNot Nothing AndAlso index >= 0 AndAlso index < Doc.m_material_table.MaterialCount(),
                              Doc.m_material_table(index).m_material_name, "(layer material)")
            Return String.Format("{0} [{1}]{2} material: {3}", Kind, m_box, If(IsSelected, " selected", ""), material)
        End Function
    End Class

    Public Class MRhinoInstanceDefinition
        Public m_name As String
    End Class

    ''' <summary>An instance of a block definition; its kind is "Instance".</summary>
    Public Class MRhinoInstanceObject
        Inherits MRhinoObject
        Private ReadOnly m_definition As New MRhinoInstanceDefinition()

        Public Sub New(definitionName As String, box As OnBoundingBox)
            MyBase.New("Instance", box)
            m_definition.m_name = definitionName
        End Sub

        Public Function InstanceDefinition() As MRhinoInstanceDefinition
            Return m_definition
        End Function

        Public Shared Function ConstCast(obj As MRhinoObject) As MRhinoInstanceObject
            Return TryCast(obj, MRhinoInstanceObject)
        End Function

        Public Overrides Function ToString() As String
            Return MyBase.ToString() & " definition: " & m_definition.m_name
        End Function
    End Class

    Public Interface IRhinoObjectIterator
        Enum object_state
            normal_or_locked_objects = 3
        End Enum
        Enum object_category
            active_objects = 1
        End Enum
    End Interface

    ''' <summary>
    ''' Walks the document's objects as they are when the walk starts, so objects may be deleted
    ''' during it. Every object of this host is a normal, active one.
    ''' </summary>
    Public Class MRhinoObjectIterator
        Implements IEnumerable(Of MRhinoObject)
        Private m_includeLights As Boolean = True
        Private m_selectedOnly As Boolean

        ''' <summary>
        ''' State and category are ignored in this stub, so these arguments filter nothing, whereas
        ''' the host's iterator yields only the objects in that state and category.
        ''' </summary>
        Public Sub New(state As IRhinoObjectIterator.object_state, category As IRhinoObjectIterator.object_category)
        End Sub

        Public Sub IncludeLights(include As Boolean)
            m_includeLights = include
        End Sub

        Public Sub EnableSelectedFilter(Optional selectedOnly As Boolean = True)
            m_selectedOnly = selectedOnly
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of MRhinoObject) Implements IEnumerable(Of MRhinoObject).GetEnumerator
            Return RhUtil.RhinoApp().ActiveDoc().Objects.Where(
                Function(o) (m_includeLights OrElse Not o.IsLight) AndAlso (o.IsSelected OrElse Not m_selectedOnly)).ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Interface IRhinoMaterial
        ReadOnly Property m_material_index As Integer
    End Interface

    Public Class MRhinoMaterial
        Inherits OnMaterial
        Implements IRhinoMaterial
        Private ReadOnly m_index As Integer

        Friend Sub New(src As OnMaterial, index As Integer)
            MyBase.New(src)
            m_index = index
        End Sub

        Public ReadOnly Property m_material_index As Integer Implements IRhinoMaterial.m_material_index
            Get
                Return m_index
            End Get
        End Property
    End Class

    Public Interface IRhinoMaterialTable
        Function FindMaterial(name As String) As Integer
    End Interface

    Public Class MRhinoMaterialTable
        Implements IRhinoMaterialTable
        Private ReadOnly m_materials As New List(Of MRhinoMaterial)

        ''' <summary>The index of the material of that name, or -1.</summary>
        Public Function FindMaterial(name As String) As Integer Implements IRhinoMaterialTable.FindMaterial
            Return m_materials.FindIndex(Function(m) m.m_material_name = name)
        End Function

        Public Function AddMaterial(material As OnMaterial) As Integer
            m_materials.Add(New MRhinoMaterial(material, m_materials.Count))
            Return m_materials.Count - 1
        End Function

        Default Public ReadOnly Property Item(index As Integer) As MRhinoMaterial
            Get
                Return m_materials(index)
            End Get
        End Property

        ''' <summary>
        ''' The quiet flag is ignored in this stub. In the host it only stops the table from showing
        ''' message boxes about the change.
        ''' </summary>
        Public Function ModifyMaterial(material As OnMaterial, index As Integer, Optional quiet As Boolean = False) As Boolean
            m_materials(index) = New MRhinoMaterial(material, index)
            Return True
        End Function

        Public Function MaterialCount() As Integer
            Return m_materials.Count
        End Function
    End Class

    Public Class MRhinoLayer
        Public m_name As String
    End Class

    ''' <summary>The layers: this host has the one default layer.</summary>
    Public Class MRhinoLayerTable
        Private ReadOnly m_layers As New List(Of MRhinoLayer) From {New MRhinoLayer With {.m_name = "Default"}}

        Public Function LayerCount() As Integer
            Return m_layers.Count
        End Function

        Default Public ReadOnly Property Item(index As Integer) As MRhinoLayer
            Get
                Return m_layers(index)
            End Get
        End Property
    End Class

    Public Class MRhinoDoc
        Public ReadOnly m_material_table As New MRhinoMaterialTable()
        Public ReadOnly m_layer_table As New MRhinoLayerTable()
        Public ReadOnly Objects As New List(Of MRhinoObject)
        ''' <summary>Raised when objects are added, deleted, selected or given other attributes.</summary>
        Public Event Changed()

        Friend Sub OnChanged()
            RaiseEvent Changed()
        End Sub

        Public Function AddObject(obj As MRhinoObject) As MRhinoObject
            obj.Doc = Me
            Objects.Add(obj)
            OnChanged()
            Return obj
        End Function

        Public Function LookupObject(id As Guid) As MRhinoObject
            Return Objects.Find(Function(o) o.Id = id)
        End Function

        Public Function DeleteObject(ref As MRhinoObjRef) As Boolean
            Dim removed = Objects.RemoveAll(Function(o) o.Id = ref.ObjectUuid()) > 0
            OnChanged()
            Return removed
        End Function

        Public Function UnselectAll() As Integer
            Return SelectObjects(Function(o) False)
        End Function

        ''' <summary>Selects the objects that the rule picks and unselects the others.</summary>
        Public Function SelectObjects(rule As Func(Of MRhinoObject, Boolean)) As Integer
            Objects.ForEach(Sub(o) o.IsSelected = rule(o))
            OnChanged()
            Return Objects.Where(Function(o) o.IsSelected).Count()
        End Function
    End Class

    Public MustInherit Class MRhinoDropTarget
        Friend m_allowDropOnObject As Boolean
        Private m_groupSelect As Boolean
        Private m_referenceObjectSelect As Boolean
        Private m_geometryFilter As UInteger

        Public Sub EnableAllowDropOnObject(enable As Boolean)
            m_allowDropOnObject = enable
        End Sub

        Public Sub EnableGroupSelect(enable As Boolean)
            m_groupSelect = enable
        End Sub

        Public Sub EnableReferenceObjectSelect(enable As Boolean)
            m_referenceObjectSelect = enable
        End Sub

        ''' <summary>
        ''' This filter is only stored, as are the group and reference settings above. DropOnView
        ''' offers any object under the cursor to a target that takes drops on objects, whereas the
        ''' host application checks the object's geometry type against this filter first.
        ''' </summary>
        Public Sub SetGeometryFilter(filter As UInteger)
            m_geometryFilter = filter
        End Sub

        ''' <summary>Registers this target with the host, or takes it off.</summary>
        Public Function EnableRhinoDropTarget(enable As Boolean) As Boolean
            Dim targets = RhUtil.RhinoApp().DropTargets
            targets.Remove(Me)
            If enable Then targets.Add(Me)
            Return True
        End Function

        Public Overridable Function SupportDataObject(data As DataObject) As Boolean
            Return False
        End Function

        Public Overridable Function OnDragOver(pWnd As IWin32Window, data As DataObject, keyState As Keys, point As Point) As DragDropEffects
            Return If(SupportDataObject(data), DragDropEffects.Copy, DragDropEffects.None)
        End Function

        Public Overridable Function OnDropOnObject(obj_ref As IRhinoObjRef, view As MRhinoView, data As DataObject, dropEffect As DragDropEffects, point As Point) As Boolean
            Return False
        End Function

        Public Overridable Function OnDropOnRhinoView(view As MRhinoView, data As DataObject, dropEffect As DragDropEffects, point As Point) As Boolean
            Return False
        End Function

        Public Overridable Function OnDropOnLayerListCtrl(layerList As IWin32Window, layerIndex As Integer, data As DataObject, dropEffect As DragDropEffects, point As Point) As Boolean
            Return False
        End Function
    End Class

End Namespace
