' Stand-in for the licence-server client (InteractiveStudios.QlmLicenseLib.QlmLicense). No server
' can be reached here, so it always refuses: its status is not valid and the validate calls give
' error text. No key, setting, date or start passes it.
Namespace InteractiveStudios.QlmLicenseLib

    Public Class QlmLicense
        Private Const StatusInvalid As Integer = 8
        Private Const Refusal As String = "The licence server cannot be reached; the licence is not valid."

        Public Property CommunicationEncryptionKey As String

        Public ReadOnly Property Features As Integer
            Get
                Return 0
            End Get
        End Property

        Public Sub DefineProduct(productId As Integer, productName As String, major As Integer, minor As Integer, encryptionKey As String, productGuid As String)
        End Sub

        Public Function ValidateLicense(licenseKey As String) As String
            Return Refusal
        End Function

        Public Function ValidateLicenseEx(licenseKey As String, computerName As String) As String
            Return Refusal
        End Function

        Public Function GetStatus() As Integer
            Return StatusInvalid
        End Function
    End Class

End Namespace
