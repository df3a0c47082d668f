Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypts the sign-in text handed to the web time system in its x parameter: AES over the UTF-8
''' text, with the key and IV derived from the pass phrase given when the cipher is made, as Base64.
''' </summary>
Public Class Cipher
    Private ReadOnly PassPhrase As String
    Private Shared ReadOnly Salt As Byte() = Encoding.ASCII.GetBytes("WebTime.")

    Public Sub New(ByVal PassPhrase As String)
        Me.PassPhrase = PassPhrase
    End Sub

    Public Function Encrypt(ByVal Text As String) As String
        Using A As Aes = Aes.Create()
            Using K As New Rfc2898DeriveBytes(PassPhrase, Salt, 1000)
                A.Key = K.GetBytes(32)
                A.IV = K.GetBytes(16)
            End Using
            Using E As ICryptoTransform = A.CreateEncryptor()
                Dim B As Byte() = Encoding.UTF8.GetBytes(Text & "")
                Return Convert.ToBase64String(E.TransformFinalBlock(B, 0, B.Length))
            End Using
        End Using
    End Function
End Class
