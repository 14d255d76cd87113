''' <summary>The load, the licence refusal, the user folder and the first-run copy.</summary>
Public Class LoadTests
    Inherits HostTest

    <Fact>
    Public Sub LoadRefusesTheLicence()
        ' There is no BehindLicence here, so the flag stays as loading left it. The history
        ' includes what the host printed during load, which the HostTest constructor copied in.
        Assert.False(Presets.isLicenseOK)
        Assert.Contains("Plug-in: RhinoGold Render Studio for Brazil r/s 1.0.0.0", History())
        Assert.Contains("Company Name", History())
        Assert.Contains("The RhinoGold license is expired. I'm sorry I can not run RhinoGold Render Studio for Brazil r/s", History())
        ' The plug-in path is set even though the licence was refused.
        Assert.Equal(OutputFolder, PlugInPath)
    End Sub

    <Fact>
    Public Sub UserFolderComesFromTheRegistry()
        Dim key = "Software\\IXVANOR Solutions\\RhinoGold\\2.0"
        is64 = False
        Using values = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(key)
            values.SetValue("UserFolder", TempFolder)
            values.SetValue("CDKey", "")
        End Using
        ' Finally removes the key even when an assertion fails. An empty CDKey is expected to read
        ' as Nothing, the same as a missing value.
        Try
            Assert.Equal(TempFolder, LeerRegistro("UserFolder"))
            Assert.Null(LeerRegistro("CDKey"))
            Assert.Null(LeerRegistro("Missing"))
        Finally
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(key)
        End Try
    End Sub

    <Fact>
    Public Sub FirstRunCopyFillsTheUserFolderAndCloses()
        Dim target = TempFolder & Separator & "Render Studio for Brazil"
        Using dlg = CopyWithDialog(OutputFolder & Separator & "system" & Separator, target)
            Assert.Equal(dlg.ProgressBarX1.Maximum, dlg.ProgressBarX1.Value)
            Assert.Equal("100%", dlg.ProgressBarX1.Text)
        End Using
        Assert.False(isCopyingMaterialsNow)
        Assert.True(File.Exists(target & Separator & "Materials" & Separator & "Gold Yellow" & Separator & "Rose (Matte).png"))
        Assert.Equal(15, Directory.GetFiles(target & Separator & "Environments").Length)
        ' The user closes the dialog when the bar first moves: the copy goes on to the end.
        Dim many = Directory.CreateDirectory(TempFolder & Separator & "many").FullName
        ' A hundred empty files give the copy enough steps for the bar to move before the copy
        ' ends.
        For i = 1 To 100
            File.WriteAllText(many & Separator & i & ".rmtl", "")
        Next
        CopyWithDialog(many, TempFolder & Separator & "closed", True)
        Assert.Equal(100, Directory.GetFiles(TempFolder & Separator & "closed").Length)
    End Sub

    ''' <summary>Shows the copy dialog as the first start does, waits until the copy ends and gives the dialog.</summary>
    Private Function CopyWithDialog(source As String, target As String, Optional closeWhenTheBarMoves As Boolean = False) As CopyFilesDlg
        ' The flag is set first because the wait below loops only while it is True; the dialog is
        ' expected to clear it when the copy ends.
        isCopyingMaterialsNow = True
        Dim dlg As New CopyFilesDlg() With {.m_originalFolder = source, .m_targetFolder = target}
        ' The Visible check keeps the handler from closing the dialog before ShowDialog has shown
        ' it.
        If closeWhenTheBarMoves Then AddHandler dlg.ProgressBarX1.TextChanged, Sub() If dlg.Visible AndAlso dlg.ProgressBarX1.Value > 0 Then dlg.Close()
        dlg.ShowDialog(Host)
        ' ShowDialog returns when the dialog closes, which can be before the copy ends. The loop
        ' pumps messages for up to ten seconds until the flag clears, then returns either way.
        Dim done = DateTime.Now.AddSeconds(10)
        While isCopyingMaterialsNow AndAlso DateTime.Now < done
            Application.DoEvents()
        End While
        Return dlg
    End Function

    <Fact>
    Public Sub FirstRunCopyEndsOnAMissingSourceOrALockedFile()
        Dim target = TempFolder & Separator & "target"
        ' A missing source ends the copy at once, clears the flag and creates no target folder.
        CopyWithDialog(TempFolder & Separator & "none", target)
        Assert.False(isCopyingMaterialsNow)
        Assert.False(Directory.Exists(target))
        Directory.CreateDirectory(target)
        ' FileShare.None holds Default.png open, so copying over it fails; the copy must still end
        ' and print its message.
        Using File.Open(target & Separator & "Default.png", FileMode.Create, FileAccess.Write, FileShare.None)
            CopyWithDialog(OutputFolder & Separator & "system" & Separator & "Environments", target)
        End Using
        Assert.False(isCopyingMaterialsNow)
        Assert.Contains("There is a problem copying the materials", History())
    End Sub

    <Fact>
    Public Sub CopyDirectoryOverwritesOrSkipsNestedFiles()
        Dim source = Path.Combine(TempFolder, "a")
        Dim target = Path.Combine(TempFolder, "b")
        Directory.CreateDirectory(Path.Combine(source, "c", "d"))
        File.WriteAllText(Path.Combine(source, "c", "d", "f.txt"), "new")
        Dim dlg As New CopyFilesDlg()
        dlg.CopyDirectory(source, target)
        Assert.Equal("new", File.ReadAllText(Path.Combine(target, "c", "d", "f.txt")))
        File.WriteAllText(Path.Combine(source, "c", "d", "f.txt"), "newer")
        ' A second copy without the overwrite flag leaves the existing file in place; with True it
        ' replaces the file, nested two folders down.
        dlg.CopyDirectory(source, target)
        Assert.Equal("new", File.ReadAllText(Path.Combine(target, "c", "d", "f.txt")))
        dlg.CopyDirectory(source, target, True)
        Assert.Equal("newer", File.ReadAllText(Path.Combine(target, "c", "d", "f.txt")))
        ' Both a missing source and a target whose parent is missing are expected to throw
        ' DirectoryNotFoundException.
        Assert.Throws(Of DirectoryNotFoundException)(Sub() dlg.CopyDirectory(Path.Combine(TempFolder, "none"), target))
        Assert.Throws(Of DirectoryNotFoundException)(Sub() dlg.CopyDirectory(source, Path.Combine(TempFolder, "none", "b")))
    End Sub
End Class
