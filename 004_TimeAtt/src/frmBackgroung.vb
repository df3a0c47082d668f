''' <summary>
''' Empty form shell whose constructor only runs the designer-generated setup.
''' </summary>
Public Class frmBackgroung

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmBackgroung_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
