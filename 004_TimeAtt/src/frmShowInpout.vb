''' <summary>
''' Every exit only closes the form. None of them clears txtInput or sets DialogResult.
''' </summary>
Public Class frmShowInpout

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub txtInput_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput.KeyPress
        ' Enter (code 13) closes the form the same as OK.
        If Asc(e.KeyChar) = 13 Then
            Me.Close()
        End If
    End Sub

End Class
