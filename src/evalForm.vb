Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The evaluation dialog that Form1_Load shows while no valid serial is registered.
''' </summary>
Public Class evalForm

    Public purchaseUrl As String
    Public encryptionKey As String
    Public appPartIdent As String

    Private Const registryPath As String = "SOFTWARE\GarbeVo\Web Slicer"

    ''' <summary>
    ''' True only when the serial stored under the program's registry key is valid: it reads
    ''' "ident-body-check", where ident is appPartIdent and check is the first eight hex digits of
    ''' the SHA-256 hash of encryptionKey, appPartIdent and body.
    ''' </summary>
    Public Function checkSerialNumber() As Boolean
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(registryPath)
        If key Is Nothing Then Return False
        Dim parts() As String = Split(key.GetValue("Serial", ""), "-")
        If parts.Length <> 3 OrElse parts(0) <> appPartIdent OrElse parts(1) = "" Then Return False
        Using sha As SHA256 = SHA256.Create()
            Dim hash() As Byte = sha.ComputeHash(Encoding.UTF8.GetBytes(encryptionKey & appPartIdent & parts(1)))
            Return String.Equals(parts(2), BitConverter.ToString(hash, 0, 4).Replace("-", ""), StringComparison.OrdinalIgnoreCase)
        End Using
    End Function

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(registryPath).SetValue("Serial", Trim(txtSerial.Text))
        If checkSerialNumber() Then
            Me.Close()
        Else
            lblStatus.Text = "The serial number is not valid."
        End If
    End Sub

    Private Sub btnBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuy.Click
        Process.Start(purchaseUrl)
    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        Me.Close()
    End Sub

End Class
