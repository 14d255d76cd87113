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
        m_shaexecutat = False
        isCopyingMaterialsNow = False
        myCurrentGPMfilename = Nothing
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

    ''' <summary>Raises a control's event as a user's action would.</summary>
    Protected Shared Sub Raise(control As Control, handler As String, e As EventArgs)
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {e})
    End Sub

    ''' <summary>Selects the list's item of that text and gives it.</summary>
    Protected Shared Function SelectItem(list As ListView, text As String) As ListViewItem
        Dim item = list.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = text)
        item.Selected = True
        Return item
    End Function

    ''' <summary>Clicks the list's item of that text with the pointer, as a user does, and handles what follows.</summary>
    Protected Shared Sub ClickItem(list As ListView, text As String)
        Dim bounds = list.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = text).Bounds
        Dim point = list.PointToScreen(New Drawing.Point(bounds.X + bounds.Width \ 2, bounds.Y + bounds.Height \ 2))
        Dim xdotool = Diagnostics.Process.Start("xdotool", $"mousemove {point.X} {point.Y} click 1")
        Dim done = DateTime.Now.AddMilliseconds(300)
        While Not xdotool.HasExited OrElse DateTime.Now < done
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>The list's item texts in order.</summary>
    Protected Shared Function ItemTexts(list As ListView) As IEnumerable(Of String)
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).OrderBy(Function(t) t)
    End Function

    ''' <summary>Runs the action, closes the message box it shows and gives the box's texts.</summary>
    Protected Shared Function MessageShownBy(action As Action) As String
        Dim texts As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                If box Is Nothing Then Return
                timer.Stop()
                texts = String.Join("|", box.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                    Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) f.GetValue(box))) & "|" & box.Text
                box.Close()
            End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return texts
    End Function

    Protected Function AddBox(a As String, b As String) As MRhinoObject
        App.RunScript("_Box " & a & " " & b)
        Return Doc.Objects.Last()
    End Function

    ''' <summary>The name of the document material the object has, or Nothing.</summary>
    Protected Function MaterialOf(obj As MRhinoObject) As String
        Dim index = obj.Attributes().m_material_index
        Return If(index < 0, Nothing, Doc.m_material_table(index).m_material_name)
    End Function

    Protected Function Planes() As List(Of MRhinoInstanceObject)
        Return Doc.Objects.OfType(Of MRhinoInstanceObject)().ToList()
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        For Each form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Close()
            ' Mono puts a form back in OpenForms after its Load, even when the Load closed it.
            If form.IsDisposed Then GetType(FormCollection).GetMethod("Remove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Application.OpenForms, {form})
        Next
        Host.Dispose()
        Presets.isLicenseOK = False
        Directory.Delete(TempFolder, True)
    End Sub
End Class
