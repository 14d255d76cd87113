''' <summary>Resource files, SetMaterial and the drop target.</summary>
Public Class MaterialTests
    Inherits HostTest

    <Fact>
    Public Sub ResourceFilesAreFoundByTheirKeyRules()
        ' The folder string ends with the separator because the Create functions join it directly
        ' to the file name, as the path on the next line shows.
        Dim folder = TempFolder & Separator
        Assert.True(CreateEnvFile("Meeting Room", folder))
        ' An environment file holds two LF-terminated lines: the word environment, then the
        ' environment name.
        Assert.Equal("environment" & vbLf & "Meeting Room" & vbLf, File.ReadAllText(folder & "Meeting Room.renv"))
        ' Names with parentheses, commas and hyphens are accepted as long as they belong to the
        ' given family.
        Assert.True(CreateMaterialFile("Gold Yellow", "Rose (Matte)", folder))
        Assert.True(CreateMaterialFile("Gold Yellow", "Polished-1", folder))
        Assert.True(CreateGPMaterialFile("Stone", "Slate, Dark", folder))
        Assert.True(CreateGPMaterialFile("Stone", "Marble (Polished)", folder))
        Assert.True(CreateGPMaterialFile("Wood Floor", "Walnut-2", folder))
        ' A ground-plate material file is named after the material alone, with no family folder,
        ' and holds the word material followed by its name.
        Assert.Equal("material" & vbLf & "Marble (Polished)" & vbLf, File.ReadAllText(folder & "Marble (Polished).rmtl"))
    End Sub

    <Fact>
    Public Sub UnknownResourcesWriteNoFile()
        Dim folder = TempFolder & Separator
        ' A name or family that is not known, including a Nothing family, makes each function
        ' return False, and the empty folder check below confirms that no partial file is left
        ' behind.
        Assert.False(CreateEnvFile("Moon", folder))
        Assert.False(CreateMaterialFile(Nothing, "Brushed", folder))
        Assert.False(CreateMaterialFile("Silver", "Moon", folder))
        Assert.False(CreateGPMaterialFile(Nothing, "Oak Light", folder))
        Assert.False(CreateGPMaterialFile("Stone", "Moon", folder))
        Assert.Empty(Directory.GetFiles(folder))
    End Sub

    <Fact>
    Public Sub SetMaterialLoadsAFileOnceAndNamesItByItsPath()
        BehindLicence()
        Dim file = m_MaterialPath & "Silver" & Separator & "Brushed.rmtl"
        CreateMaterialFile("Silver", "Brushed", m_MaterialPath & "Silver" & Separator)
        Dim first = AddBox("0,0,0", "1,1,1")
        Dim second = AddBox("2,0,0", "3,1,1")
        ' SetMaterial accepts either the object itself or its Id, and the second call must reuse
        ' the material already loaded, so the table count stays at 1.
        Assert.True(SetMaterial(file, first))
        Assert.True(SetMaterial(file, second.Id))
        Assert.Equal(1, Doc.m_material_table.MaterialCount())
        Assert.Equal(file, MaterialOf(first))
        Assert.Equal(file, MaterialOf(second))
        ' The material source must be set to the object so that the object's own material is used
        ' rather than its layer's.
        Assert.Equal(RMA.OpenNURBS.IOn.object_material_source.material_from_object, second.Attributes().m_material_source)
        ' The render content takes the file name without its folder or extension.
        Assert.Equal("Brushed", Kit.ContentInstanceName(Kit.MaterialContent(0)))
        ' An Id that matches no object makes SetMaterial return False.
        Assert.False(SetMaterial(file, Guid.NewGuid()))
    End Sub

    ''' <summary>
    ''' Wraps a file path in the drag data type that the drop target accepts, so a test can simulate
    ''' dragging a material file.
    ''' </summary>
    Private Function Dragged(file As String) As DataObject
        Dim data As New DataObject()
        data.SetData(New CTestDragDropData(file))
        Return data
    End Function

    <Fact>
    Public Sub DropOnAnObjectMakesAndAppliesTheDraggedMaterial()
        BehindLicence()
        Dim box = AddBox("0,0,0", "1,1,1")
        Dim target As New ClassDrop()
        target.EnableAllowDropOnObject(True)
        target.EnableRhinoDropTarget(True)
        ' The drop builds the material file from these two values, which is why the file is
        ' expected to exist only after the drop.
        m_MatFamily = "Gold Yellow"
        m_MatCurrentMaterialName = "Polished-1"
        Dim file = m_MaterialPath & "Gold Yellow" & Separator & "Polished-1.rmtl"
        Assert.True(Host.DropOnView(Dragged(file), box, Drawing.Point.Empty))
        Assert.True(IO.File.Exists(file))
        Assert.Equal(file, MaterialOf(box))
    End Sub

    <Fact>
    Public Sub DropTargetRefusesOtherData()
        Dim target As New ClassDrop()
        target.EnableAllowDropOnObject(True)
        target.EnableRhinoDropTarget(True)
        Dim other As New DataObject("text")
        ' Plain text gets no drop effect, while wrapped drag data gets Copy, whatever file name it
        ' carries.
        Assert.Equal(DragDropEffects.None, target.OnDragOver(Host, other, Keys.None, Drawing.Point.Empty))
        Assert.Equal(DragDropEffects.Copy, target.OnDragOver(Host, Dragged("x.rmtl"), Keys.None, Drawing.Point.Empty))
        Assert.False(Host.DropOnView(other, AddBox("0,0,0", "1,1,1"), Drawing.Point.Empty))
        Assert.False(Host.DropOnLayerList(other, 0, Drawing.Point.Empty))
    End Sub

    <Fact>
    Public Sub DropOnTheViewOrTheLayersShowsItsMessage()
        Dim target As New ClassDrop()
        target.EnableRhinoDropTarget(True)
        ' A drop with no object goes to the view message, layer index 0 names the Default layer,
        ' and -1 reports that the drop was not on a layer.
        Assert.Contains("""x.rmtl"" Dropped on Rhino View", MessageShownBy(Sub() Host.DropOnView(Dragged("x.rmtl"), Nothing, Drawing.Point.Empty)))
        Assert.Contains("""x.rmtl"" Dropped on layer ""Default""", MessageShownBy(Sub() Host.DropOnLayerList(Dragged("x.rmtl"), 0, Drawing.Point.Empty)))
        Assert.Contains("not on a layer", MessageShownBy(Sub() Host.DropOnLayerList(Dragged("x.rmtl"), -1, Drawing.Point.Empty)))
    End Sub
End Class
