' Stand-in for the CAD host's program, the part that loads a plug-in: a main window with the
' command history, a command prompt, an object list that stands for the view and a layer list.
' It creates the plug-in and its commands from the assembly named on its command line, calls
' OnLoadPlugIn, runs the further arguments as commands and calls OnUnloadPlugIn on exit.
Imports System.Reflection
Imports RMA.Rhino

Namespace RhinoHost

    Public Module HostProgram
        ''' <summary>RhinoHost.exe PlugIn.dll [/scheme=NAME] [command ...]</summary>
        <STAThread>
        Public Sub Main(args As String())
            If args.Length = 0 Then
                Console.Error.WriteLine("usage: RhinoHost.exe PlugIn.dll [/scheme=NAME] [command ...]")
                Return
            End If
            Application.Run(New HostWindow(Assembly.LoadFrom(Path.GetFullPath(args(0))), args.Skip(1).ToArray()))
        End Sub
    End Module

    Public Class HostWindow
        Inherits Form
        Public ReadOnly History As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}
        Public ReadOnly Prompt As New TextBox With {.Dock = DockStyle.Bottom}
        Public ReadOnly ObjectList As New ListView With {.View = View.List, .Dock = DockStyle.Left, .Width = 420, .AllowDrop = True, .HideSelection = False}
        Public ReadOnly LayerList As New ListBox With {.Dock = DockStyle.Right, .AllowDrop = True}
        Public ReadOnly PlugIn As MRhinoPlugIn
        Private ReadOnly m_app As MRhinoApp
        Private ReadOnly m_commands As String()
        Private m_showing As Boolean

        Public Sub New(plugInAssembly As Assembly, ParamArray args As String())
            Text = "CAD host stand-in"
            Size = New Size(1000, 500)
            Controls.AddRange({History, ObjectList, LayerList, Prompt})
            m_app = RhUtil.Start()
            m_app.MainWindow = Me
            AddHandler m_app.Printed, Sub(t) History.AppendText(t.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf))
            AddHandler m_app.ActiveDoc().Changed, AddressOf ShowObjects
            AddHandler ObjectList.SelectedIndexChanged, AddressOf ObjectList_SelectedIndexChanged
            AddHandler ObjectList.DragOver, AddressOf Target_DragOver
            AddHandler LayerList.DragOver, AddressOf Target_DragOver
            AddHandler ObjectList.DragDrop, AddressOf ObjectList_DragDrop
            AddHandler LayerList.DragDrop, AddressOf LayerList_DragDrop
            AddHandler Prompt.KeyDown, AddressOf Prompt_KeyDown
            Dim scheme = args.FirstOrDefault(Function(a) a.StartsWith("/scheme=", StringComparison.OrdinalIgnoreCase))
            If scheme IsNot Nothing Then m_app.SchemeName = scheme.Substring("/scheme=".Length)
            m_commands = args.Where(Function(a) a IsNot scheme).ToArray()
            LayerList.Items.Add(m_app.ActiveDoc().m_layer_table(0).m_name)

            Dim attributes As MRhinoPlugInAttributes = Nothing
            For Each type In plugInAssembly.GetTypes().Where(Function(t) Not t.IsAbstract)
                If GetType(MRhinoCommand).IsAssignableFrom(type) Then m_app.RegisterCommand(CType(Activator.CreateInstance(type), MRhinoCommand))
                If GetType(MRhinoPlugIn).IsAssignableFrom(type) Then PlugIn = CType(Activator.CreateInstance(type), MRhinoPlugIn)
                If GetType(MRhinoPlugInAttributes).IsAssignableFrom(type) Then attributes = CType(Activator.CreateInstance(type), MRhinoPlugInAttributes)
            Next
            m_app.Print(String.Format("Plug-in: {0} {1}{2}", PlugIn.PlugInName(), PlugIn.PlugInVersion(), vbCrLf))
            If attributes IsNot Nothing Then
                m_app.Print(String.Join(vbCrLf, attributes.Organization(), attributes.Address(), attributes.Country(), "Phone " & attributes.Phone(),
                                        "Fax " & attributes.Fax(), attributes.Email(), attributes.Website(), "Updates " & attributes.UpdateURL(), ""))
            End If
            ' Only a plug-in whose load time is load_at_startup gets OnLoadPlugIn in this stub,
            ' and the number it returns is ignored. The host application loads other plug-ins on
            ' demand, when one of their commands first runs, and it treats a result of zero or
            ' less as a failed load.
            If PlugIn.PlugInLoadTime() = IRhinoPlugIn.plugin_load_time.load_at_startup Then PlugIn.OnLoadPlugIn()
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            ActiveControl = Prompt
            For Each script In m_commands
                m_app.RunScript(script)
            Next
        End Sub

        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            ' This runs on exit even when OnLoadPlugIn never ran, whereas the host application
            ' calls OnUnloadPlugIn only for a plug-in it has loaded.
            PlugIn.OnUnloadPlugIn()
            MyBase.OnFormClosed(e)
        End Sub

        Private Sub Prompt_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode <> Keys.Enter OrElse Prompt.Text.Trim() = "" Then Return
            e.SuppressKeyPress = True
            Dim script = Prompt.Text
            Prompt.Clear()
            m_app.Print("Command: " & script & vbCrLf)
            m_app.RunScript(script)
        End Sub

        ''' <summary>Lists the document's objects; the list's selection follows the document.</summary>
        Private Sub ShowObjects()
            m_showing = True
            ObjectList.Items.Clear()
            For Each obj In m_app.ActiveDoc().Objects
                ObjectList.Items.Add(New ListViewItem(obj.ToString()) With {.Tag = obj, .Selected = obj.IsSelected})
            Next
            m_showing = False
        End Sub

        Private Sub ObjectList_SelectedIndexChanged(sender As Object, e As EventArgs)
            If m_showing Then Return
            For Each item As ListViewItem In ObjectList.Items
                CType(item.Tag, MRhinoObject).IsSelected = item.Selected
            Next
        End Sub

        Private Shared Function AsDataObject(data As IDataObject) As DataObject
            Return If(TryCast(data, DataObject), New DataObject(data))
        End Function

        Private Sub Target_DragOver(sender As Object, e As DragEventArgs)
            Dim data = AsDataObject(e.Data)
            e.Effect = m_app.DropTargets.Select(Function(t) t.OnDragOver(Me, data, CType(e.KeyState, Keys), New Point(e.X, e.Y))).
                FirstOrDefault(Function(effect) effect <> DragDropEffects.None)
        End Sub

        Private Sub ObjectList_DragDrop(sender As Object, e As DragEventArgs)
            Dim point = ObjectList.PointToClient(New Point(e.X, e.Y))
            Dim item = ObjectList.GetItemAt(point.X, point.Y)
            DropOnView(AsDataObject(e.Data), If(item Is Nothing, Nothing, CType(item.Tag, MRhinoObject)), point)
        End Sub

        Private Sub LayerList_DragDrop(sender As Object, e As DragEventArgs)
            Dim point = LayerList.PointToClient(New Point(e.X, e.Y))
            DropOnLayerList(AsDataObject(e.Data), LayerList.IndexFromPoint(point), point)
        End Sub

        ''' <summary>
        ''' A drop on the view: on an object it goes to the targets that take drops on objects,
        ''' elsewhere to their view handler. The first target that handles it ends the drop.
        ''' </summary>
        Public Function DropOnView(data As DataObject, obj As MRhinoObject, point As Point) As Boolean
            For Each target In m_app.DropTargets.ToList()
                ' Each target gets Nothing for the view and Copy for the effect in this stub,
                ' whereas the host application passes the view under the cursor.
                Dim handled = If(obj IsNot Nothing AndAlso target.m_allowDropOnObject,
                    target.OnDropOnObject(New MRhinoObjRef(obj), Nothing, data, DragDropEffects.Copy, point),
                    target.OnDropOnRhinoView(Nothing, data, DragDropEffects.Copy, point))
                If handled Then Return True
            Next
            Return False
        End Function

        ''' <summary>A drop on the layer list, with the layer's index or -1 off the items.</summary>
        Public Function DropOnLayerList(data As DataObject, layerIndex As Integer, point As Point) As Boolean
            Return m_app.DropTargets.ToList().Any(Function(t) t.OnDropOnLayerListCtrl(LayerList, layerIndex, data, DragDropEffects.Copy, point))
        End Function
    End Class

End Namespace
