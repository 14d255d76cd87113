' Stand-in for the CAD host's application object (RMA.Rhino.MRhinoApp) and its script interface
' (RhinoScript4.IRhinoScript): the command history, RunScript with the plug-in's commands and the
' host commands the plug-in and its user need, the render settings and a blank render. Not a CAD
' system: the view and the renderer are plain stand-ins.
Imports System.Drawing.Imaging
Imports System.Text.RegularExpressions
Imports RMA.OpenNURBS
Imports RhinoHost

Namespace RhinoScript4
    Public Interface IRhinoScript
        Function EnableRedraw(Optional enable As Boolean = True) As Boolean
        Function RenderResolution(Optional size As Object = Nothing) As Object
        Function Command(script As String, Optional echo As Integer = 1) As Boolean
        Function GetPlugInObject(name As String) As Object
    End Interface
End Namespace

Namespace RMA.Rhino

    Public Class MRhinoApp
        ''' <summary>Raised for each text printed to the command history.</summary>
        Public Event Printed(text As String)
        Public ReadOnly Commands As New Dictionary(Of String, MRhinoCommand)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly DropTargets As New List(Of MRhinoDropTarget)
        ''' <summary>The plug-in objects that GetPlugInObject hands out, by name.</summary>
        Public ReadOnly PlugInObjects As New Dictionary(Of String, Object) From {
            {"Renderer Development Kit", New RenderKit()}, {"Brazil for Rhino", New BrazilRenderer()}}
        Public Script As RhinoScript4.IRhinoScript = New RhinoScriptObject(Me)
        Public MainWindow As IWin32Window
        Public SchemeName As String = "Default"
        Public RenderSize As New Size(640, 480)
        Public CurrentRenderPlugIn As String = ""
        Public SafeFrameVisible As Boolean
        Public RenderedViewport As Boolean
        Public RedrawEnabled As Boolean = True
        Public LastRender As Bitmap
        Private ReadOnly m_doc As New MRhinoDoc()
        Private ReadOnly m_settings As New MRhinoAppSettings()

        Public Sub Print(text As String)
            Console.Write(text)
            RaiseEvent Printed(text)
        End Sub

        Public Function ActiveDoc() As MRhinoDoc
            Return m_doc
        End Function

        Public Function AppSettings() As MRhinoAppSettings
            Return m_settings
        End Function

        Public Function MainWnd() As IWin32Window
            Return MainWindow
        End Function

        Public Function GetRhinoScriptInterface() As RhinoScript4.IRhinoScript
            Return Script
        End Function

        Public Function RegistrySchemeName() As String
            Return "Scheme: " & SchemeName
        End Function

        Public Sub RegisterCommand(command As MRhinoCommand)
            Commands(command.EnglishCommandName()) = command
        End Sub

        ''' <summary>
        ''' Runs a script such as <c>! _Name args</c>: a registered plug-in command, else a host
        ''' command. A command's exception is printed; failure gives False.
        ''' </summary>
        Public Function RunScript(script As String, Optional echo As Integer = 1) As Boolean
            Dim words = Regex.Matches(script, """([^""]*)""|(\S+)").Cast(Of Match)().Select(
                Function(m) If(m.Groups(1).Success, m.Groups(1).Value, m.Groups(2).Value)).ToList()
            If words.Count > 0 AndAlso words(0) = "!" Then words.RemoveAt(0)
            If words.Count = 0 Then Return False
            Dim name = words(0).TrimStart("_"c)
            words.RemoveAt(0)
            Dim command As MRhinoCommand = Nothing
            If Commands.TryGetValue(name.TrimStart("-"c), command) Then
                Try
                    ' RunCommand gets Nothing as its context in this stub, unlike Rhino, which
                    ' passes each running command a context object.
                    Return command.RunCommand(Nothing) = IRhinoCommand.result.success
                Catch ex As Exception
                    Print(name & ": " & ex.ToString() & vbCrLf)
                    Return False
                End Try
            End If
            Return RunHostCommand(name, words)
        End Function

        Private Function RunHostCommand(name As String, args As List(Of String)) As Boolean
            Select Case name.ToLowerInvariant()
                Case "box"
                    m_doc.AddObject(New MRhinoObject("Box", New OnBoundingBox(On3dPoint.Parse(args(0)), On3dPoint.Parse(args(1)))))
                Case "pointlight"
                    Dim p = On3dPoint.Parse(args(0))
                    m_doc.AddObject(New MRhinoObject("PointLight", New OnBoundingBox(p, p), True))
                Case "selall"
                    m_doc.SelectObjects(Function(o) True)
                Case "selnone"
                    m_doc.UnselectAll()
                Case "sellast"
                    Dim last = m_doc.Objects.LastOrDefault()
                    m_doc.SelectObjects(Function(o) o Is last)
                Case "what"
                    What()
                Case "renderedviewport"
                    RenderedViewport = True
                Case "-rendersafeframeoptions"
                    For Each arg In args
                        If arg.StartsWith("_Visible=", StringComparison.OrdinalIgnoreCase) Then SafeFrameVisible = arg.EndsWith("_On", StringComparison.OrdinalIgnoreCase)
                    Next
                Case "setcurrentrenderplugin"
                    CurrentRenderPlugIn = args(0)
                Case "brazilplane"
                    Dim brazil = TryCast(Script?.GetPlugInObject("Brazil for Rhino"), BrazilRenderer)
                    If brazil Is Nothing Then Return Unknown(name)
                    brazil.AddPlane(m_doc, args)
                Case "render"
                    LastRender = New Bitmap(RenderSize.Width, RenderSize.Height)
                    Print(String.Format("Rendered {0}x{1} with render plug-in {2}, {3} objects{4}", RenderSize.Width, RenderSize.Height, CurrentRenderPlugIn, m_doc.Objects.Count, vbCrLf))
                Case "-saverenderwindowas"
                    If LastRender Is Nothing Then Return False
                    Dim format = If(args(0).EndsWith(".png", StringComparison.OrdinalIgnoreCase), ImageFormat.Png,
                                    If(args(0).EndsWith(".bmp", StringComparison.OrdinalIgnoreCase), ImageFormat.Bmp, ImageFormat.Jpeg))
                    LastRender.Save(args(0), format)
                    Print("Saved " & args(0) & vbCrLf)
                Case "-run"
                    If Not File.Exists(args(0)) Then
                        Print("File not found: " & args(0) & vbCrLf)
                        Return False
                    End If
                    Print("Running " & args(0) & vbCrLf)
                Case Else
                    Return Unknown(name)
            End Select
            Return True
        End Function

        Private Function Unknown(name As String) As Boolean
            Print("Unknown command: " & name & vbCrLf)
            Return False
        End Function

        Private Sub What()
            Dim text As New System.Text.StringBuilder()
            For Each obj In m_doc.Objects
                text.AppendLine(obj.ToString())
            Next
            For i = 0 To m_doc.m_material_table.MaterialCount() - 1
                text.AppendLine(String.Format("Material {0}: {1}", i, m_doc.m_material_table(i).m_material_name))
            Next
            Dim rdk = TryCast(Script?.GetPlugInObject("Renderer Development Kit"), RenderKit)
            text.AppendLine(String.Format("Render resolution: {0}x{1}", RenderSize.Width, RenderSize.Height))
            text.AppendLine("Render plug-in: " & CurrentRenderPlugIn)
            text.AppendLine("Environment: " & If(rdk Is Nothing OrElse rdk.CurrentEnvironment Is Nothing, "", rdk.ContentInstanceName(rdk.CurrentEnvironment)))
            text.AppendLine("Safe frame: " & If(SafeFrameVisible, "on", "off"))
            Dim brazil = TryCast(Script?.GetPlugInObject("Brazil for Rhino"), BrazilRenderer)
            If brazil IsNot Nothing Then
                For Each parameter In brazil.Parameters
                    text.AppendLine(parameter.Key & " = " & Convert.ToString(parameter.Value, Globalization.CultureInfo.InvariantCulture))
                Next
            End If
            Print(text.ToString())
        End Sub
    End Class

End Namespace

Namespace RhinoHost

    ''' <summary>The host's script object, which the plug-in gets from GetRhinoScriptInterface.</summary>
    Public Class RhinoScriptObject
        Implements RhinoScript4.IRhinoScript
        Private ReadOnly m_app As RMA.Rhino.MRhinoApp

        Public Sub New(app As RMA.Rhino.MRhinoApp)
            m_app = app
        End Sub

        Public Function EnableRedraw(Optional enable As Boolean = True) As Boolean Implements RhinoScript4.IRhinoScript.EnableRedraw
            Dim previous = m_app.RedrawEnabled
            m_app.RedrawEnabled = enable
            Return previous
        End Function

        ''' <summary>Gives the render size as {width, height}; sets it when one is given.</summary>
        Public Function RenderResolution(Optional size As Object = Nothing) As Object Implements RhinoScript4.IRhinoScript.RenderResolution
            Dim previous As Object() = {m_app.RenderSize.Width, m_app.RenderSize.Height}
            If size IsNot Nothing Then m_app.RenderSize = New Size(CInt(size(0)), CInt(size(1)))
            Return previous
        End Function

        ''' <summary>
        ''' The echo flag reaches RunScript but changes nothing in this stub, unlike Rhino, where it
        ''' decides whether the command's prompts are echoed to the command history.
        ''' </summary>
        Public Function Command(script As String, Optional echo As Integer = 1) As Boolean Implements RhinoScript4.IRhinoScript.Command
            Return m_app.RunScript(script, echo)
        End Function

        Public Function GetPlugInObject(name As String) As Object Implements RhinoScript4.IRhinoScript.GetPlugInObject
            Dim found As Object = Nothing
            m_app.PlugInObjects.TryGetValue(name, found)
            Return found
        End Function
    End Class

End Namespace
