''' <summary>
''' Starts the host stand-in with the plug-in as its program does (which loads the plug-in) for
''' each test, and closes it after.
''' </summary>
Public MustInherit Class HostTest
    Implements IDisposable
    Protected ReadOnly Host As RhinoHost.HostWindow
    Private ReadOnly m_history As New Text.StringBuilder()

    Protected Sub New(ParamArray args As String())
        Host = New RhinoHost.HostWindow(GetType(RenderStudioPlugIn).Assembly, args)
        AddHandler RhUtil.RhinoApp().Printed, Sub(text) m_history.Append(text)
        m_history.Append(Host.History.Text)
    End Sub

    Protected Function History() As String
        Return m_history.ToString()
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Host.Dispose()
    End Sub
End Class
