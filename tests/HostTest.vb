''' <summary>
''' Starts the host stand-in with the plug-in as its program does (which loads the plug-in) for
''' each test, and closes it after. BehindLicence begins a test behind the licence check.
''' </summary>
Public MustInherit Class HostTest
    Implements IDisposable
    Protected Shared ReadOnly Separator As Char = Path.DirectorySeparatorChar
    Protected Shared ReadOnly OutputFolder As String = Path.GetDirectoryName(GetType(HostTest).Assembly.Location)
    Protected ReadOnly Host As RhinoHost.HostWindow
    Protected ReadOnly App As MRhinoApp
    Protected ReadOnly Doc As MRhinoDoc
    Protected ReadOnly TempFolder As String = Path.Combine(Path.GetTempPath(), "studio-test-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_history As New Text.StringBuilder()

    Protected Sub New(ParamArray args As String())
        Host = New RhinoHost.HostWindow(GetType(RenderStudioPlugIn).Assembly, args)
        App = RhUtil.RhinoApp()
        Doc = App.ActiveDoc()
        AddHandler App.Printed, Sub(text) m_history.Append(text)
        m_history.Append(Host.History.Text)
        Directory.CreateDirectory(TempFolder)
    End Sub

    Protected Function History() As String
        Return m_history.ToString()
    End Function

    ''' <summary>
    ''' Sets the licence flag and the user folder's paths as Init sets them past the licence, with
    ''' the install folder's system/ copied into the user folder.
    ''' </summary>
    Protected Sub BehindLicence()
        Presets.isLicenseOK = True
        isCopyingMaterialsNow = False
        m_shaexecutat = False
        PlugInPath = OutputFolder
        m_userfolder = TempFolder & Separator & "Render Studio for Brazil"
        Call New CopyFilesDlg().CopyDirectory(OutputFolder & Separator & "system", m_userfolder, True)
        m_GroundPlanePath = m_userfolder & Separator & "Ground Planes" & Separator
        m_EnvironmentPath = m_userfolder & Separator & "Environments" & Separator
        m_MaterialPath = m_userfolder & Separator & "Materials" & Separator
        rs = App.GetRhinoScriptInterface()
        rdk = rs.GetPlugInObject("Renderer Development Kit")
        brazil = rs.GetPlugInObject("Brazil for Rhino")
    End Sub

    Protected ReadOnly Property Kit As RhinoHost.RenderKit
        Get
            Return CType(App.PlugInObjects("Renderer Development Kit"), RhinoHost.RenderKit)
        End Get
    End Property

    Protected ReadOnly Property Renderer As RhinoHost.BrazilRenderer
        Get
            Return CType(App.PlugInObjects("Brazil for Rhino"), RhinoHost.BrazilRenderer)
        End Get
    End Property

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        For Each form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Close()
        Next
        Host.Dispose()
        Presets.isLicenseOK = False
        Directory.Delete(TempFolder, True)
    End Sub
End Class
