' Stands in for the registration library (Utility.Console) the program was sold with, which can't be had.
' The serial number it shows is made here from the server and database names; the code that registers
' that serial is the vendor's and is not known, so Load gives back a code no one is told and no entry
' matches: registration stays locked until the real library is put back.
Namespace Utility
    Public Class Console
        Public Function Load(ByRef Key As String, ByVal ServerName As String, ByVal DBName As String) As String
            Using H As System.Security.Cryptography.SHA1 = System.Security.Cryptography.SHA1.Create()
                Dim B As Byte() = H.ComputeHash(System.Text.Encoding.UTF8.GetBytes((ServerName & "|" & DBName).ToUpper()))
                Dim Hex As String = BitConverter.ToString(B, 0, 8).Replace("-", "")
                Key = Hex.Substring(0, 4) & "-" & Hex.Substring(4, 4) & "-" & Hex.Substring(8, 4) & "-" & Hex.Substring(12, 4)
            End Using
            Return Guid.NewGuid().ToString("N")
        End Function
    End Class
End Namespace
