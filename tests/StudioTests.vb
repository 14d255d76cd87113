''' <summary>Job 2 and the studio window's tabs.</summary>
Public Class StudioTests
    Inherits HostTest

    Private Function OpenStudio() As MainDlg
        Assert.True(App.RunScript("! _RhinoGoldRenderStudio", 0))
        Return Application.OpenForms.OfType(Of MainDlg)().Single()
    End Function

    <Fact>
    Public Sub StudioCommandOpensTheDialogWithTheDefaultEnvironment()
        BehindLicence()
        Dim dlg = OpenStudio()
        Assert.True(dlg.Visible)
        Assert.Equal("Default", Kit.ContentInstanceName(Kit.CurrentEnvironment))
        Assert.True(File.Exists(m_EnvironmentPath & "Default.renv"))
        Assert.Equal(15, dlg.ListViewEnv.Items.Count)
        Assert.Equal("66d400a8-0d44-4511-a9d6-613a4b6e0371", App.CurrentRenderPlugIn)
    End Sub
End Class
