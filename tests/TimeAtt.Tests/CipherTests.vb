Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The sign-in text for the web time system: what the web side reads back with the same pass phrase.
''' </summary>
Public Class CipherTests
    Private Shared Function Decrypt(ByVal Text As String, ByVal PassPhrase As String) As String
        Using A As Aes = Aes.Create()
            Using K As New Rfc2898DeriveBytes(PassPhrase, Encoding.ASCII.GetBytes("WebTime."), 1000)
                A.Key = K.GetBytes(32)
                A.IV = K.GetBytes(16)
            End Using
            Dim B As Byte() = Convert.FromBase64String(Text)
            Return Encoding.UTF8.GetString(A.CreateDecryptor().TransformFinalBlock(B, 0, B.Length))
        End Using
    End Function

    <Fact>
    Public Sub EncryptedTextReadsBackWithTheSamePassPhrase()
        Dim s As String = New Cipher("k1").Encrypt("E001|รหัส|1|0|1")
        Assert.Equal("E001|รหัส|1|0|1", Decrypt(s, "k1"))
        Assert.NotEqual(s, New Cipher("k2").Encrypt("E001|รหัส|1|0|1"))
    End Sub
End Class
