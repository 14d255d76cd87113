''' <summary>Job 1: the host loads the plug-in, and the licence check refuses it.</summary>
Public Class LoadTests
    Inherits HostTest

    <Fact>
    Public Sub LoadRefusesTheLicence()
        Assert.False(Presets.isLicenseOK)
        Assert.Contains("The RhinoGold license is expired", History())
    End Sub
End Class
