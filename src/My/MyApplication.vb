Imports System.Text
Imports System.Security.Cryptography

Namespace My
Partial Class MyApplication
    Private Const ProductID As String = "18873-11"
    Private Const RegHelpLink As String = "http://www.vendor.example/Wiki/Registering%20BELRITEC%20Product%20Key%20Recovery%20License.ashx"
    Private Const ProductBuyNowURL As String = "http://www.regnow.com/softsell/nph-softsell.cgi?item=18873-11"

    Public Sub DoRegistrationCheck()

        If (My.Settings.RegCode.Length = 0) Or CheckLicense(My.Settings.RegCode) = False Then
            'wrong license, trigger the Registration screen
            My.Forms.Registration.ShowDialog()

            If CheckLicense(My.Settings.RegCode) = False Then
                MessageBox.Show("The license details entered are not correct! Shutting down application.", "Product License Registration", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                System.Windows.Forms.Application.Exit()
                End
            End If
        End If
    End Sub

    Public Function CheckLicense(ByVal strLicenseCode As String) As Boolean

        'check for blank string
        If (strLicenseCode.Length = 0) Then Return False

        Dim encoding As New UTF8Encoding()

        'create the codebase
        Dim Codebase As New Guid("00000000-0000-0000-0000-000000000000")
        Dim OutputCodebase As String
        OutputCodebase = Codebase.ToString

        'create the data set to be hashed
        Dim DataToEncrypt As Byte() = encoding.GetBytes(OutputCodebase & Decrypt(My.Settings.RegName) & Decrypt(My.Settings.OrderID) & ProductID)

        ' Use MD5 as the hashing algorithm.
        Dim md5 As New MD5CryptoServiceProvider()

        ' Use the ComputeHash method to perform the hash.
        Dim hash As Byte() = md5.ComputeHash(DataToEncrypt)

        ' Convert the hash to a string.
        Dim DecodedData As String = System.Convert.ToBase64String(hash)

        ' Check registration code against validity logic
        If DecodedData = Decrypt(My.Settings.RegCode) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function ValidateLicense(ByVal strLicenseCode As String, ByVal LicenseName As String, ByVal OrderID As String, ByVal ProductID As String) As Boolean

        'check for blank string
        If (strLicenseCode.Length = 0) Then Return False

        Dim encoding As New UTF8Encoding()

        'create the codebase
        Dim Codebase As New Guid("00000000-0000-0000-0000-000000000000")
        Dim OutputCodebase As String
        OutputCodebase = Codebase.ToString

        'create the data set to be hashed
        Dim DataToEncrypt As Byte() = encoding.GetBytes(OutputCodebase & LicenseName & OrderID & ProductID)

        ' Use MD5 as the hashing algorithm.
        Dim md5 As New MD5CryptoServiceProvider()

        ' Use the ComputeHash method to perform the hash.
        Dim hash As Byte() = md5.ComputeHash(DataToEncrypt)

        ' Convert the hash to a string.
        Dim DecodedData As String = System.Convert.ToBase64String(hash)

        ' Check registration code against validity logic
        If DecodedData = strLicenseCode Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function Encrypt(ByVal plainText As String) As String
        Dim encryption As New Cypher
        Return encryption.Encrypt(plainText)
    End Function

    Public Function Decrypt(ByVal inputString As String) As String
        Dim encryption As New Cypher
        Return encryption.Decrypt(inputString)
    End Function

    Public Function getProductID() As String
        Return ProductID
    End Function

    Public Function getRegHelpLink() As String

        Return RegHelpLink

    End Function

    Public Function getProductBuyNowURL() As String

        Return ProductBuyNowURL

    End Function
End Class
End Namespace
