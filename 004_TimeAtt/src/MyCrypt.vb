Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypts the passwords kept in the settings key (Password2) and in ADM_User.Pwd2 as Base64 text.
''' Encrypt always uses the program's key; Decrypt takes the key to read with and uses the program's
''' key when none is given.
''' </summary>
Public Class MyCrypt
    Private Const ProgramKey As String = "<decrypt-key>"
    Private Shared ReadOnly Salt As Byte() = Encoding.ASCII.GetBytes("Tiger.HR")

    Public Function Encrypt(ByVal Text As String) As String
        Using A As Aes = NewAes(ProgramKey)
            Using E As ICryptoTransform = A.CreateEncryptor()
                Dim B As Byte() = Encoding.UTF8.GetBytes(Text & "")
                Return Convert.ToBase64String(E.TransformFinalBlock(B, 0, B.Length))
            End Using
        End Using
    End Function

    Public Function Decrypt(ByVal Text As String, Optional ByVal Key As String = ProgramKey) As String
        Using A As Aes = NewAes(Key)
            Using D As ICryptoTransform = A.CreateDecryptor()
                Dim B As Byte() = Convert.FromBase64String(Text & "")
                Return Encoding.UTF8.GetString(D.TransformFinalBlock(B, 0, B.Length))
            End Using
        End Using
    End Function

    Private Shared Function NewAes(ByVal Key As String) As Aes
        Dim A As Aes = Aes.Create()
        Using K As New Rfc2898DeriveBytes(Key, Salt, 1000)
            A.Key = K.GetBytes(32)
            A.IV = K.GetBytes(16)
        End Using
        Return A
    End Function
End Class
