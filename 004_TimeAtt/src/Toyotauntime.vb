''' <summary>
''' Button6 opens one of three modal import dialogs, chosen by LoginTime.TypeProcess and, for the
''' EmName_VB.P65_Nortera type only, also by LoginTime.ID_Company.
''' </summary>
Public Class Toyotauntime

    ''' <summary>
    ''' TypeProcess 65 opens a dialog only for companies 1, 3, 4, 9, 10 and 24, and does nothing for
    ''' the others.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Type 125 is tested first and leaves through Exit Sub once its dialog closes.
        If LoginTime.TypeProcess = 125 Then
            Dim obj As New frmImportAllowExp
            obj.ShowDialog()
            Exit Sub
        ElseIf LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
            If LoginTime.ID_Company = 1 Or LoginTime.ID_Company = 3 Or LoginTime.ID_Company = 4 Or LoginTime.ID_Company = 9 _
             Or LoginTime.ID_Company = 10 Or LoginTime.ID_Company = 24 Then
                Dim obj As New frmImportAllowExpBELLAVIK
                obj.ShowDialog()
            Else
                Exit Sub
            End If
        Else
            ' Any process type other than 125 and P65_Nortera gets frmImportAllowExp0.
            Dim obj As New frmImportAllowExp0
            obj.ShowDialog()
        End If
    End Sub
End Class
