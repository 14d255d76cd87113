''' <summary>The plug-in's other commands, run by name through the host.</summary>
Public Class CommandTests
    Inherits HostTest

    ''' <summary>
    ''' The path joins m_GroundPlanePath, family, separator and name, so with / as separator "Wood
    ''' Floor", "Oak Light" ends in "Wood Floor/Oak Light.rmtl"; m_GroundPlanePath comes from
    ''' BehindLicence, which must run first.
    ''' </summary>
    Private Sub UseGroundPlane(family As String, name As String)
        m_GPFamily = family
        m_GPCurrentMaterialName = name
        myCurrentGPMfilename = m_GroundPlanePath & family & Separator & name & ".rmtl"
    End Sub

    <Fact>
    Public Sub GroundPlaneSitsSquareUnderTheObjectsWithItsMaterial()
        BehindLicence()
        UseGroundPlane("Wood Floor", "Oak Light")
        ' The box covers x 0 to 10 and y 0 to 4 from z 2. The expected plane is a 20-wide square
        ' (twice the longer side) centred on (5,2) at z 2, so it runs from -5,-8 to 15,12 and
        ' leaves out the light at z -9.
        AddBox("0,0,2", "10,4,5")
        App.RunScript("_PointLight 50,50,-9")
        Assert.True(App.RunScript("! _RenderStudioSetGroundPlane"))
        Dim plane = Planes().Single()
        Dim box As New RMA.OpenNURBS.OnBoundingBox()
        plane.GetTightBoundingBox(box)
        Assert.Equal("-5,-8,2 - 15,12,2", box.ToString())
        Assert.Equal(myCurrentGPMfilename, MaterialOf(plane))
        Assert.True(File.Exists(myCurrentGPMfilename))
        Assert.False(plane.IsSelected)
        Assert.Contains("Ground Plane Updated", History())
    End Sub

    <Fact>
    Public Sub GroundPlaneReplacesTheOldOneAndIsFixedWithNoObjects()
        BehindLicence()
        UseGroundPlane("Stone", "Marble (Polished)")
        ' Two runs must leave one plane and one material, so the second run replaces the first.
        ' With no objects the square is fixed at 40 by 40 round the origin.
        Assert.True(App.RunScript("! _RenderStudioSetGroundPlane"))
        Assert.True(App.RunScript("! _RenderStudioSetGroundPlane"))
        Dim box As New RMA.OpenNURBS.OnBoundingBox()
        Planes().Single().GetTightBoundingBox(box)
        Assert.Equal("-20,-20,0 - 20,20,0", box.ToString())
        Assert.Equal(1, Doc.m_material_table.MaterialCount())
    End Sub

    <Fact>
    Public Sub GroundPlaneNeedsAMaterial()
        BehindLicence()
        AddBox("0,0,0", "1,1,1")
        ' The HostTest constructor cleared myCurrentGPMfilename, so the command fails and adds no
        ' plane.
        Assert.False(App.RunScript("! _RenderStudioSetGroundPlane"))
        Assert.Contains("Ground Plane Material is not defined!", History())
        Assert.Empty(Planes())
        UseGroundPlane("Stone", "Marble (Polished)")
        ' Without the Brazil object the command fails too, and redraw must be back on afterwards.
        App.PlugInObjects.Remove("Brazil for Rhino")
        Assert.False(App.RunScript("! _RenderStudioSetGroundPlane"))
        Assert.True(App.RedrawEnabled)
    End Sub

    <Theory>
    <InlineData(1, 0, 1)>
    <InlineData(2, 0, 2)>
    Public Sub RenderQualityGivesItsSamples(quality As Integer, minSamples As Integer, maxSamples As Integer)
        BehindLicence()
        Render(quality)
        Assert.Equal(minSamples, Renderer.Parameters("renderer/image-sampling/control/min-samples"))
        Assert.Equal(maxSamples, Renderer.Parameters("renderer/image-sampling/control/max-samples"))
        Assert.NotNull(App.LastRender)
    End Sub

    <Fact>
    Public Sub SetPresetsCommandSetsResolutionAspectAndSafeFrame()
        BehindLicence()
        ' The safe frame is switched off first, so the check below shows that the presets command
        ' turned it on.
        App.RunScript("! _-RenderSafeFrameOptions _Visible=_Off _Enter")
        Assert.True(App.RunScript("! _RenderStudioSetPresets"))
        Assert.Equal(New Drawing.Size(300, 300), App.RenderSize)
        Assert.Equal(1.0, Renderer.Parameters("common/output-size/image-aspect"))
        Assert.Equal(300, Renderer.Parameters("common/output-size/width"))
        Assert.True(App.SafeFrameVisible)
        Assert.True(App.RedrawEnabled)
        SetPreset(1920, 1080)
        ' VB's / gives a Double, about 1.7778.
        Assert.Equal(1920 / 1080, Renderer.Parameters("common/output-size/image-aspect"))
    End Sub

    ''' <summary>
    ''' Makes the batch commands' fixed folder, as a folder of that literal name in the working
    ''' directory the test has set, and gives its material files as the commands list them.
    ''' </summary>
    Private Function FixedFolder(name As String, ParamArray materials As String()) As String()
        Directory.CreateDirectory(name)
        For Each material In materials
            File.WriteAllText(Path.Combine(name, material & ".rmtl"), "material" & vbLf & material & vbLf)
        Next
        ' GetFiles has no set order, so files.Last() is the last material applied only if the
        ' commands list the folder the same way.
        Return Directory.GetFiles(name, "*.rmtl")
    End Function

    <Fact>
    Public Sub TotsMaterialsRendersEachMaterialOnTheObjects()
        BehindLicence()
        Environment.CurrentDirectory = TempFolder
        ' Without the folder the command must fail cleanly. RunScript prints a thrown exception's
        ' ToString(), whose type name holds "Exception".
        Assert.False(App.RunScript("TotsMaterials"))
        Assert.DoesNotContain("Exception", History())
        Dim files = FixedFolder("C:\Users\Taltezo\Desktop\Materials\", "Gold", "Silver")
        UseGroundPlane("Wood Floor", "Walnut-2")
        Dim box = AddBox("0,0,0", "2,2,2")
        App.RunScript("! _RenderStudioSetGroundPlane")
        Assert.True(App.RunScript("TotsMaterials"))
        ' The host's save step writes JPEG for any name that ends in neither .png nor .bmp.
        Assert.All(files, Sub(f) Assert.True(File.Exists(f.Replace(".rmtl", ".jpg"))))
        Assert.Equal(files.Last(), MaterialOf(box))
        Assert.Equal(myCurrentGPMfilename, MaterialOf(Planes().Single()))
    End Sub

    <Fact>
    Public Sub RenderTotsTerresRendersEachFloor()
        BehindLicence()
        Environment.CurrentDirectory = TempFolder
        Assert.False(App.RunScript("RenderTotsTerres"))
        Assert.DoesNotContain("Exception", History())
        Dim files = FixedFolder("C:\Users\Taltezo\Desktop\Suelos\", "Clay", "Grass")
        AddBox("0,0,0", "2,2,2")
        Assert.True(App.RunScript("RenderTotsTerres"))
        Assert.All(files, Sub(f) Assert.True(File.Exists(f.Replace(".rmtl", ".jpg"))))
        Assert.Equal(files.Last(), MaterialOf(Planes().Single()))
    End Sub

    <Fact>
    Public Sub DropCommandSucceeds()
        ' This runs without BehindLicence, so the licence flag is false.
        Assert.True(App.RunScript("Drop"))
    End Sub

    ''' <summary>
    ''' The working directory leaves TempFolder before the base Dispose deletes it, since some tests
    ''' made TempFolder the working directory.
    ''' </summary>
    Public Overrides Sub Dispose()
        Environment.CurrentDirectory = OutputFolder
        MyBase.Dispose()
    End Sub
End Class
