' Puts a search identifier's numeric value into a text box on the import form.
Imports Janus.Windows
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Janus.Windows.GridEX

Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    Public Sub F_Search(ByVal ID As String)
        ' Val reads only the leading number, so "12abc" shows 12 and "abc" shows 0.
        TextBox11.Text = Val(ID)
    End Sub
End Class
