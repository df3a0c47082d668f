''' <summary>
''' Cancel clears txtInput and sets DialogResult to Cancel. The other exits only close the form.
''' </summary>
Public Class frmShowInpout

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        txtInput.Clear()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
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
