Imports System.IO

' === DO NOT EDIT ===
Partial Public Class RenderStudioCommand
    Inherits RMA.Rhino.MRhinoScriptCommand
    Public Overrides Function CommandUUID() As System.Guid
        Return New Guid("28037bd2-bf6f-4e22-a3ae-7abed17451ba")
    End Function
    Public Overrides Function EnglishCommandName() As String
        Return "RhinoGoldRenderStudio"
    End Function

End Class
' === END DO NOT EDIT ===

Partial Public Class RenderStudioCommand
    Private m_dlg As MainDlg = Nothing
    Public Overrides Function RunCommand(ByVal context As RMA.Rhino.IRhinoCommandContext) As RMA.Rhino.IRhinoCommand.result
        If Presets.isLicenseOK = False Then
            RMA.Rhino.RhUtil.RhinoApp.Print("There is a problem of license. Please check your computer has installer RhinoGold and is working!" + Chr(13) + Chr(10))
            Return RMA.Rhino.IRhinoCommand.result.failure
        End If

        If isCopyingMaterialsNow = True Then
            RMA.Rhino.RhUtil.RhinoApp.Print("Creating materials... Please wait" + Chr(13) + Chr(10))
            Return RMA.Rhino.IRhinoCommand.result.failure

        End If

        RMA.Rhino.RhUtil.RhinoApp.RunScript("! _RenderedViewport", 0)

        RMA.Rhino.RhUtil.RhinoApp.RunScript("! _-RenderSafeFrameOptions _Visible=_On _Enter", 0)
        m_shaexecutat = True
        RMA.Rhino.RhUtil.RhinoApp.RunScript("! _SetCurrentRenderPlugin ""66d400a8-0d44-4511-a9d6-613a4b6e0371""", 0)
        myDrop = New ClassDrop()
        myDrop.EnableGroupSelect(True)
        myDrop.EnableAllowDropOnObject(True)
        myDrop.EnableRhinoDropTarget(True)

        rs = RMA.Rhino.RhUtil.RhinoApp.GetRhinoScriptInterface()
        If rs Is Nothing Then
            RMA.Rhino.RhUtil.RhinoApp.Print("couldn't get RhinoScript" + Chr(13) + Chr(10))
            Return RMA.Rhino.IRhinoCommand.result.failure
        End If


        rdk = rs.GetPlugInObject("Renderer Development Kit")
        If rdk Is Nothing Then
            RMA.Rhino.RhUtil.RhinoApp.Print("couldn't get RDK" + Chr(13) + Chr(10))
            Return RMA.Rhino.IRhinoCommand.result.failure
        End If

        brazil = rs.GetPlugInObject("Brazil for Rhino")
        If brazil Is Nothing Then
            RMA.Rhino.RhUtil.RhinoApp.Print("couldn't get Brazil for Rhino" + Chr(13) + Chr(10))
            Return RMA.Rhino.IRhinoCommand.result.failure
        End If


        If (m_dlg IsNot Nothing) Then
            If (m_dlg.IsDisposed) Then
                m_dlg = Nothing
            End If
        End If

        If (m_dlg Is Nothing) Then
            m_dlg = New MainDlg()
        End If

        If (Not m_dlg.Visible) Then
            m_dlg.Show(RMA.Rhino.RhUtil.RhinoApp.MainWnd())
        End If

        Return RMA.Rhino.IRhinoCommand.result.success
    End Function
End Class
' === DO NOT EDIT ===
<System.Runtime.InteropServices.Guid("7383475f-2a65-4d25-a5c6-60c02a24bb3b")> _
Partial Public Class RenderStudioPlugIn
    Inherits RMA.Rhino.MRhinoUtilityPlugIn
    Private m_OriginFolder As String = Nothing
    Private m_targetFolder As String = Nothing
    Private m_CreateMaterialsDlg As CopyFilesDlg = Nothing

    Private m_license As InteractiveStudios.QlmLicenseLib.QlmLicense

    Public Overrides Function PlugInID() As System.Guid
        Return New Guid("7383475f-2a65-4d25-a5c6-60c02a24bb3b")
    End Function
    Public Overrides Function PlugInName() As String
        Return "RhinoGold Render Studio for Brazil r/s"
    End Function
    Public Overrides Function PlugInVersion() As String
        Return "1.0.0.0"
    End Function

    Public Overrides Function PlugInLoadTime() As RMA.Rhino.IRhinoPlugIn.plugin_load_time
        Return RMA.Rhino.IRhinoPlugIn.plugin_load_time.load_at_startup
    End Function

    Public Overrides Function OnLoadPlugIn() As Integer

        Init()
        Return 1
    End Function


    Public Function Init() As Boolean
        is64 = is64bits()
        Presets.isLicenseOK = False


        PlugInPath = My.Application.Info.DirectoryPath

        m_license = New InteractiveStudios.QlmLicenseLib.QlmLicense
        m_license.DefineProduct(1, "RhinoGold", 1, 0, "<PRODUCT-ENCRYPTION-KEY>", "<PRODUCT-GUID>")

        m_LicenseIsCorrect = ValidateLicense()
        If (m_MustBeActivated = True) Then
            RMA.Rhino.RhUtil.RhinoApp.Print("The RhinoGold license must be activated. Please active it before to use RhinoGold Render Studio for Brazil r/s" + Chr(13) + Chr(10))
            Return True
        End If
        If m_LicenseIsCorrect = False Then
            RMA.Rhino.RhUtil.RhinoApp.Print("The RhinoGold license is expired. I'm sorry I can not run RhinoGold Render Studio for Brazil r/s" + Chr(13) + Chr(10))
            Return True
        End If
        If m_MustBeActivated = False And m_LicenseIsCorrect = True Then
            RMA.Rhino.RhUtil.RhinoApp.Print("Welcome to RhinoGold Render Studio for Brazil r/s" + Chr(13) + Chr(10))
            Presets.isLicenseOK = True
        End If


        m_userfolder = LeerRegistro("UserFolder")
        If m_userfolder Is Nothing Then
            RMA.Rhino.RhUtil.RhinoApp.Print("There is a problem to find the RhinoGold User Folder. Please contact to support@vendor.example" + Chr(13) + Chr(10))
            Presets.isLicenseOK = False
            Return True
        End If
        m_userfolder &= Path.DirectorySeparatorChar & "Render Studio for Brazil"
        m_installationPath = My.Application.Info.DirectoryPath

        If (Not Directory.Exists(m_userfolder)) Then
            Directory.CreateDirectory(m_userfolder)
            isCopyingMaterialsNow = True
            m_OriginFolder = m_installationPath + Path.DirectorySeparatorChar + "system" + Path.DirectorySeparatorChar
            m_targetFolder = m_userfolder
            ActualizaEnvirontment()
        End If

        m_GroundPlanePath = m_userfolder & Path.DirectorySeparatorChar & "Ground Planes" & Path.DirectorySeparatorChar
        m_EnvironmentPath = m_userfolder & Path.DirectorySeparatorChar & "Environments" & Path.DirectorySeparatorChar
        m_MaterialPath = m_userfolder & Path.DirectorySeparatorChar & "Materials" & Path.DirectorySeparatorChar

        m_GroundPlanePath = m_GroundPlanePath.Replace("\\", "\")
        m_EnvironmentPath = m_EnvironmentPath.Replace("\\", "\")
        m_MaterialPath = m_MaterialPath.Replace("\\", "\")
        Return True
    End Function

    Private Function ValidateLicense() As Boolean
        Dim Valid As Boolean
        Valid = False

        Try
            Dim sLicenseKey As String
            Dim sResponse As String
            sLicenseKey = LeerRegistro("CDKey")
            If sLicenseKey.EndsWith("-844") Then
                Exit Try
            End If

            Dim sURL As String = "http://licensing.example/qlm/qlmservice.asmx"
            m_license = New InteractiveStudios.QlmLicenseLib.QlmLicense
            m_license.DefineProduct(1, "RhinoGold", 1, 0, "<PRODUCT-ENCRYPTION-KEY>", "<PRODUCT-GUID>")

            sResponse = m_license.ValidateLicense(sLicenseKey)
            m_license.CommunicationEncryptionKey = "<COMMUNICATION-ENCRYPTION-KEY>"
            Dim nResult As Integer
            nResult = m_license.GetStatus()


            Dim msg As String


            msg = String.Empty

            If IsTrue(nResult, 8) = True Then
                Valid = False

            End If

            If IsTrue(nResult, 4) = True Then
                If IsTrue(nResult, 64) = True Then
                    ' Valid Response but in Grace or Expired state
                    Valid = False
                    Return Valid
                Else
                    Valid = True
                    Return Valid
                End If

            End If

            If IsTrue(nResult, 512) Then
                ' Is Expired

                m_MustBeActivated = True


                Select Case m_license.Features
                    Case 1, 2, 4
                        Valid = False

                    Case Else
                        Valid = False
                End Select
            End If
            If IsTrue(nResult, 2) Then
                ' Is Activated
                Select Case m_license.Features
                    Case 1, 2, 4
                        Valid = True

                    Case Else
                        Valid = False

                End Select
            End If

            ' For best security use ValidateLicenseEx function which allows you to verify the machine name not just the license key
            If m_license.ValidateLicenseEx(sLicenseKey, System.Environment.MachineName) <> "" Then
                Valid = False
            End If
        Catch ex As Exception
            Exit Try

        End Try

        Return Valid
    End Function


    Function IsTrue(ByVal nVal1 As Integer, ByVal nVal2 As Integer) As Boolean

        If ((nVal1 And nVal2) = nVal1) Or ((nVal1 And nVal2) = nVal2) Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Function ActualizaEnvirontment() As Boolean
        If (m_CreateMaterialsDlg IsNot Nothing) Then
            If (m_CreateMaterialsDlg.IsDisposed) Then
                m_CreateMaterialsDlg = Nothing
            End If
        End If

        If (m_CreateMaterialsDlg Is Nothing) Then
            m_CreateMaterialsDlg = New CopyFilesDlg()
        End If

        If (Not m_CreateMaterialsDlg.Visible) Then
            m_CreateMaterialsDlg.m_originalFolder = m_OriginFolder
            m_CreateMaterialsDlg.m_targetFolder = m_targetFolder
            m_CreateMaterialsDlg.ShowDialog(RMA.Rhino.RhUtil.RhinoApp.MainWnd())
        End If
        Return True
    End Function

    Public Overrides Sub OnUnloadPlugIn()

        If m_shaexecutat = True Then
            Dim nomscheme As String = RMA.Rhino.RhUtil.RhinoApp.RegistrySchemeName()

            If (nomscheme = "Scheme: RhinoGold") Then

                RMA.Rhino.RhUtil.RhinoApp.RunScript("! _SetCurrentRenderPlugin ""5dc0192d-73dc-44f5-9141-8e72542e792d""", 0)

            End If
        End If

    End Sub

End Class

<System.Runtime.InteropServices.Guid("f44d28df-707b-49b3-96c6-51bc475c2cb0")> _
Partial Public Class RenderStudioPlugInAttributes
    Inherits RMA.Rhino.MRhinoPlugInAttributes

    Public Overrides Function Address() As String
        Return "123 Programmer Lane" & ChrW(13) & ChrW(10) & "City" & ChrW(13) & ChrW(10) & "State" _
            + ChrW(13) & ChrW(10) & "12345-6789"
    End Function
    Public Overrides Function Country() As String
        Return "USA"
    End Function
    Public Overrides Function Email() As String
        Return "product.support@mycompany.com"
    End Function
    Public Overrides Function Fax() As String
        Return "987.654.3210"
    End Function

    Public Overrides Function Organization() As String
        Return "Company Name"
    End Function

    Public Overrides Function Phone() As String
        Return "123.456.7890"
    End Function
    Public Overrides Function UpdateURL() As String
        Return "http://updates.mycompany.com"
    End Function
    Public Overrides Function Website() As String
        Return "http://www.mycompany.com"
    End Function

End Class
' === END DO NOT EDIT ===
