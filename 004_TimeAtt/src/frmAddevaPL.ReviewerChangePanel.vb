' Two handlers drive the reviewer-change panel (GroupBox15) and share its state: perphl, perold
' and GridEX1's binding. The button clears that state and reloads through one of three loaders
' picked by CheckBox3 and CheckBox4. CheckBox5 shows the panel, first trying to add a
' LogPHL_Oldbefore column to EVP_MainEvolution.
Imports Janus.Windows.GridEX
Imports Janus.Windows.Schedule
Imports System
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Partial Public Class frmAddevaPL
    Inherits System.Windows.Forms.Form

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        GroupBox15.Visible = False
        GridEX1.DataSource = Nothing
        ' If CheckBox5 was checked, unchecking it here fires CheckBox5_CheckedChanged, which
        ' repeats this reset before the loader runs.
        CheckBox5.Checked = False
        perphl = 0
        perold = 0
        ' Evadata4 runs only when both CheckBox3 and CheckBox4 are checked, and CheckBox3 alone
        ' runs Evadatacheckresign. Every other combination ends in Evadata.
        If CheckBox4.Checked = True Then
            If CheckBox3.Checked = True Then
                Evadata4()
            Else
                Evadata()
            End If
        Else
            If CheckBox3.Checked = True Then
                Evadatacheckresign()

            Else
                Evadata()
            End If
        End If
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            ' Any error from the ALTER TABLE is swallowed, so the panel still opens when the
            ' column cannot be added; every check retries it.
            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution  Add LogPHL_Oldbefore   varchar (2500)NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            GroupBox15.Visible = True
            ' GridEX4 must already be bound, and its current row's column 11 supplies the person
            ' code, e.g. 1002 gives the filter personcode = '1002'.
            dnaviewgrid4 = New DataView(GridEX4.DataSource)
            dnaviewgrid4.RowFilter = "personcode = '" & GridEX4.GetValue(11) & "' "
            GridEX1.DataSource = dnaviewgrid4
        Else
            perphl = 0
            perold = 0
            GroupBox15.Visible = False
            GridEX1.DataSource = Nothing
        End If
    End Sub

End Class
