' When mcc_SelectGroup closes, checks rdb_Cm1 and, for a positive value, empties mccS_Cm1 and
' mccE_Cm1 and rebinds both to the matching CM table.
Imports System.Windows.Forms
Partial Public Class frmAddevaPLCPL
    Inherits System.Windows.Forms.Form

    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        ' An empty or non-positive selection leaves both bindings as they were.
        If mcc_SelectGroup.Text = "" Then

        ElseIf mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            ' The table name comes from the value: 3 gives "CM3".
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub
End Class
