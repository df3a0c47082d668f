' Shows or hides Mcctype1 when the mmcSelec dropdown closes, based on the login process type, the
' current report and the chosen value.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports TimeAtt.ModulFunction
Imports TimeAtt.ModulData
Imports TimeAtt.ModulFormat
Imports TimeAtt.ModulPublic

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    Private Sub mmcSelec_CloseUp(sender As Object, e As EventArgs) Handles mmcSelec.CloseUp

        ' For any other process type or report, Mcctype1 keeps its current visibility.
        If M_Declared.LoginTime.TypeProcess = 56 Then
            If rpt_Name = ModulBut.Report_Name.รายงานสรุปใบลางาน Then
                If mmcSelec.Value = 2 Then
                    Mcctype1.Visible = True
                Else
                    Mcctype1.Visible = False
                End If
            End If
        End If

    End Sub
End Class
