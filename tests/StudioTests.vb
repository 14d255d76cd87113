''' <summary>The studio command and its window.</summary>
Public Class StudioTests
    Inherits HostTest

    Private Function OpenStudio() As MainDlg
        ' The Single call also asserts that exactly one studio dialog is open.
        Assert.True(App.RunScript("! _RhinoGoldRenderStudio", 0))
        Return Application.OpenForms.OfType(Of MainDlg)().Single()
    End Function

    <Fact>
    Public Sub StudioCommandOpensOneDialogWithTheDefaultEnvironment()
        BehindLicence()
        Dim dlg = OpenStudio()
        Assert.True(dlg.Visible)
        ' Opening the studio creates Default.renv, makes it the current environment, switches the
        ' render plug-in, turns on the safe frame and rendered viewport, and registers the drop
        ' target.
        Assert.True(File.Exists(m_EnvironmentPath & "Default.renv"))
        Assert.Equal("Default", Kit.ContentInstanceName(Kit.CurrentEnvironment))
        Assert.Equal("66d400a8-0d44-4511-a9d6-613a4b6e0371", App.CurrentRenderPlugIn)
        Assert.True(App.SafeFrameVisible AndAlso App.RenderedViewport)
        Assert.Contains(myDrop, App.DropTargets)
        ' Running the command a second time must bring back the same dialog rather than open a
        ' second one.
        OpenStudio()
        Assert.Same(dlg, Application.OpenForms.OfType(Of MainDlg)().Single())
    End Sub

    <Fact>
    Public Sub StudioCommandNeedsTheLicenceAndTheFinishedCopy()
        ' Without BehindLicence the command is refused, and the reason is written to the command
        ' history.
        Assert.False(App.RunScript("! _RhinoGoldRenderStudio", 0))
        Assert.Contains("There is a problem of license", History())
        BehindLicence()
        ' While materials are still being copied, the command refuses to run and no dialog is
        ' created.
        isCopyingMaterialsNow = True
        Assert.False(App.RunScript("! _RhinoGoldRenderStudio", 0))
        Assert.Contains("Creating materials... Please wait", History())
        Assert.Empty(Application.OpenForms.OfType(Of MainDlg)())
        isCopyingMaterialsNow = False
        ' With the material folder gone, the command must report the problem rather than throw, so
        ' any UI-thread exception is captured and checked to be Nothing.
        Directory.Delete(m_MaterialPath, True)
        Dim failure As Exception = Nothing
        Dim handler As Threading.ThreadExceptionEventHandler = Sub(sender, e) failure = e.Exception
        AddHandler Application.ThreadException, handler
        App.RunScript("! _RhinoGoldRenderStudio", 0)
        RemoveHandler Application.ThreadException, handler
        Assert.Null(failure)
        Assert.Contains("There is a problem in Material folder", History())
        Assert.DoesNotContain(Application.OpenForms.OfType(Of MainDlg)(), Function(f) f.Visible)
    End Sub

    <Theory>
    <InlineData("Renderer Development Kit", "couldn't get RDK")>
    <InlineData("Brazil for Rhino", "couldn't get Brazil for Rhino")>
    <InlineData(Nothing, "couldn't get RhinoScript")>
    Public Sub StudioCommandNeedsTheRenderObjects(missing As String, message As String)
        BehindLicence()
        ' A Nothing value removes the script object, and any other value removes that named
        ' plug-in object; each case must abort the command with its own message.
        If missing Is Nothing Then App.Script = Nothing Else App.PlugInObjects.Remove(missing)
        Assert.False(App.RunScript("! _RhinoGoldRenderStudio", 0))
        Assert.Contains(message, History())
        Assert.Empty(Application.OpenForms.OfType(Of MainDlg)())
    End Sub

    <Fact>
    Public Sub DoubleClickedEnvironmentIsMadeAndApplied()
        BehindLicence()
        Dim list = OpenStudio().ListViewEnv
        ' The environment list holds 15 items, each with an image key equal to its name.
        Assert.Equal(15, list.Items.Count)
        Assert.Equal("Meeting Room", SelectItem(list, "Meeting Room").ImageKey)
        Raise(list, "OnDoubleClick", EventArgs.Empty)
        Assert.True(File.Exists(m_EnvironmentPath & "Meeting Room.renv"))
        Assert.Equal("Meeting Room", Kit.ContentInstanceName(Kit.CurrentEnvironment))
    End Sub

    <Fact>
    Public Sub GroundPlateListPlacesThePlaneAndGoesUp()
        BehindLicence()
        AddBox("0,0,0", "10,4,3")
        Dim list = OpenStudio().ListView1
        ' The top level lists material families, and double-clicking one replaces the list with a
        ' "..." entry followed by that family's materials.
        Assert.Equal({"Stone", "Wood Floor"}, ItemTexts(list))
        SelectItem(list, "Stone")
        Raise(list, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal({"...", "Marble (Polished)", "Slate, Dark"}, ItemTexts(list))
        SelectItem(list, "Slate, Dark")
        Raise(list, "OnDoubleClick", EventArgs.Empty)
        Dim file = m_GroundPlanePath & "Stone" & Separator & "Slate, Dark.rmtl"
        Assert.True(IO.File.Exists(file))
        ' The ground plane is expected to be the only plane, and it is given the material file
        ' built from the family folder and material name.
        Assert.Equal(file, MaterialOf(Planes().Single()))
        Assert.Equal("Slate, Dark", Kit.ContentInstanceName(Kit.MaterialContent(Planes().Single().Attributes().m_material_index)))
        SelectItem(list, "...")
        Raise(list, "OnDoubleClick", EventArgs.Empty)
        ' Double-clicking "..." goes back to the two families.
        Assert.Equal(2, list.Items.Count)
    End Sub

    <Fact>
    Public Sub ClickedMaterialGoesToTheSelectedObjects()
        BehindLicence()
        Dim box = AddBox("0,0,0", "1,1,1")
        Dim dlg = OpenStudio()
        ' Tab index 2 holds the materials list.
        dlg.TabControl1.SelectedTabIndex = 2
        Dim list = dlg.ListViewMaterials
        ClickItem(list, "Gold Yellow")
        Assert.Equal({"...", "Polished-1", "Rose (Matte)"}, ItemTexts(list))
        ClickItem(list, "Rose (Matte)")
        ' When nothing is selected, the warning must appear exactly once and no material may be
        ' applied.
        Assert.Single(Text.RegularExpressions.Regex.Matches(History(), "Please select at least one object to apply the material!"))
        Assert.Null(MaterialOf(box))
        box.IsSelected = True
        ClickItem(list, "Rose (Matte)")
        Assert.Contains("Materials applied!", History())
        Assert.Equal(m_MaterialPath & "Gold Yellow" & Separator & "Rose (Matte).rmtl", MaterialOf(box))
        ClickItem(list, "...")
        ' Clicking "..." returns to the family list.
        Assert.Equal({"Gold Yellow", "Silver"}, ItemTexts(list))
    End Sub

    <Fact>
    Public Sub FoldersNamedSvnAreHidden()
        BehindLicence()
        ' Folders named .svn in the material and ground-plate folders must be left out of both
        ' lists.
        Directory.CreateDirectory(m_MaterialPath & ".svn")
        Directory.CreateDirectory(m_GroundPlanePath & ".svn")
        Dim dlg = OpenStudio()
        Assert.DoesNotContain(".svn", ItemTexts(dlg.ListViewMaterials))
        Assert.DoesNotContain(".svn", ItemTexts(dlg.ListView1))
    End Sub

    <Fact>
    Public Sub ResolutionButtonsAndCustomSizeSetThePreset()
        BehindLicence()
        Dim dlg = OpenStudio()
        ' The render size defaults to 640x480 before any preset is chosen.
        Assert.Equal(New Drawing.Size(640, 480), App.RenderSize)
        dlg.TabControl1.SelectedTabIndex = 3
        dlg.ButtonX5.PerformClick()
        Assert.Equal(New Drawing.Size(800, 600), App.RenderSize)
        dlg.ButtonX6.PerformClick()
        Assert.Equal(New Drawing.Size(2550, 4200), App.RenderSize)
        ' Setting a custom width of 1000 gives a size of 1000x200, so the height does not come
        ' from the last preset.
        dlg.NumericUpDown1.Value = 1000
        Assert.Equal(New Drawing.Size(1000, 200), App.RenderSize)
    End Sub

    <Fact>
    Public Sub CustomSizeIsIgnoredUntilTheDialogHasLoaded()
        BehindLicence()
        Using dlg As New MainDlg()
            ' Before the dialog has been shown and loaded, a change to the custom width must leave
            ' the render size unchanged.
            dlg.NumericUpDown1.Value = 1000
            Assert.Equal(New Drawing.Size(640, 480), App.RenderSize)
        End Using
    End Sub

    <Fact>
    Public Sub QualityButtonRendersWithItsSamples()
        BehindLicence()
        Dim dlg = OpenStudio()
        dlg.TabControl1.SelectedTabIndex = 3
        dlg.ButtonX15.PerformClick()
        ' This quality button sets the minimum samples to -1 and the maximum to 0, then renders at
        ' the current 640x480.
        Assert.Equal(-1, Renderer.Parameters("renderer/image-sampling/control/min-samples"))
        Assert.Equal(0, Renderer.Parameters("renderer/image-sampling/control/max-samples"))
        Assert.Contains("Rendered 640x480", History())
    End Sub

    <Fact>
    Public Sub OkClosesAndHelpRunsTheHelpFile()
        BehindLicence()
        Dim dlg = OpenStudio()
        dlg.ButtonX18.PerformClick()
        ' Help opens the .chm file found in the output folder.
        Assert.Contains("Running " & OutputFolder & Separator & "RhinoGold Render Studio.chm", History())
        ' OK must dispose the dialog, not just hide it.
        dlg.ButtonX17.PerformClick()
        Assert.True(dlg.IsDisposed)
    End Sub

    <Theory>
    <InlineData("RhinoGold", "5dc0192d-73dc-44f5-9141-8e72542e792d")>
    <InlineData("Default", "66d400a8-0d44-4511-a9d6-613a4b6e0371")>
    Public Sub ClosingSetsTheRenderPlugInBackInTheScheme(scheme As String, plugIn As String)
        BehindLicence()
        ' The scheme name decides which plug-in is restored on close: the RhinoGold scheme gets
        ' one plug-in and Default gets the other.
        App.SchemeName = scheme
        OpenStudio().Close()
        Assert.Equal(plugIn, App.CurrentRenderPlugIn)
    End Sub

    <Fact>
    Public Sub UnloadSetsTheRenderPlugInBackOnlyAfterTheStudioRan()
        App.SchemeName = "RhinoGold"
        ' An unload before the studio has ever run leaves the render plug-in empty, and only an
        ' unload after the studio has opened restores it.
        Host.PlugIn.OnUnloadPlugIn()
        Assert.Equal("", App.CurrentRenderPlugIn)
        BehindLicence()
        OpenStudio()
        Host.PlugIn.OnUnloadPlugIn()
        Assert.Equal("5dc0192d-73dc-44f5-9141-8e72542e792d", App.CurrentRenderPlugIn)
    End Sub

    <Fact>
    Public Sub TabsAndLeavingTheListsRaiseNothing()
        BehindLicence()
        Dim dlg = OpenStudio()
        dlg.TabControl1.SelectedTabIndex = 2
        ' Selecting tab 2 shows the materials panel and hides panel 6.
        Assert.True(dlg.TabControlPanel8.Visible)
        Assert.False(dlg.TabControlPanel6.Visible)
        ' The test passes as long as leaving the list or the dialog with the mouse throws nothing.
        Raise(dlg.ListViewMaterials, "OnMouseLeave", EventArgs.Empty)
        Raise(dlg, "OnMouseLeave", EventArgs.Empty)
    End Sub
End Class
