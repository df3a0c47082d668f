' Builds an SQL filter fragment from the form's range selectors, rebinds the range combos when a
' group is chosen, and saves or exports the edited rows of the TAP_DiligentEvtelor table held in
' ds_Table. Month, period and grid selection changes reload data through Load_DataOption or
' CkloadData. Saving reads changed rows from that table after the gexPerson grid commits its
' edits, then writes each checked row to TAP_Shift_LanleNex. Export and the payroll dialog both
' need ds_Table or the month and period fields filled first.
Option Explicit On

Imports Janus.Windows.GridEX

Partial Public Class frmShift_LanleNex
    Inherits System.Windows.Forms.Form

    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CkloadData()
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Returns a fragment that starts with " and ", or an empty string for the all option. For
    ''' example, group 2 with range 10 to 20 gives " and (PNT_Person.Cmb2ID between 10 and 20) ". If
    ''' the group option is checked but no group is chosen, the function exits before assigning a
    ''' result, so it returns Nothing.
    ''' </summary>
    Function WH_() As String

        Dim W As String = ""
        Dim C() As String
        If rdb_All.Checked = True Then
            W = ""
        End If
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then
                Exit Function
            End If
            If (mcc_SelectGroup.Value > 0) Then
                ' Val turns blank or non-numeric range text into 0.
                W = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & _
                "ID between " & (Val(mccS_Cm1.Value & "")) & _
                 " and " & (Val(mccE_Cm1.Value & "")) & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled so a code such as A'1 stays inside the SQL literal as
            ' A''1.
            C = {" and (PNT_Person.PersonCode between '", Replace(Trim(mccS_Emp.Text & ""), "'", "''"), "' and '", Replace(Trim(mccE_Emp.Text & ""), "'", "''"), "') "}
            W = C(0) & C(1) & C(2) & C(3) & C(4)
        End If
        WH_ = W

    End Function
    ''' <summary>
    ''' Picking a group also selects the group option, so WH_ uses the group range.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
        ElseIf (mcc_SelectGroup.Value > 0) Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            ' The old bindings are cleared before the combos are rebound, so they can move to the
            ' list for the new group, "CM" plus the group value.
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub
    Sub LoadConfig()

    End Sub


    Private Sub ccmPeriod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_DataOption()
    End Sub
    Function Cal_Sp(ByVal C_No As Integer) As Integer

    End Function


    ''' <summary>
    ''' Without a month and a period, the dialog is not opened.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fSen As New FrmSenTopayroll
        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub
        fSen.Y_ = ccmYear.Value
        fSen.M_ = mccMonth.Text
        fSen.P_ = ccmPeriod.Text
        fSen.Case_ = 19
        fSen.ShowDialog()

    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Load_DataOption()

    End Sub

    Private Sub GridEX1_SelectionChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.SelectionChanged
        CkloadData()
    End Sub
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Froms As New frmSetGroupDiligent
        Froms.ShowDialog()
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Pending grid edits are committed to the table first; otherwise the ModifiedCurrent view
        ' would miss the edit in progress.
        gexPerson.UpdateData()
        Dim DV As New DataView(ds_Table.Tables("TAP_DiligentEvtelor"))
        DV.RowStateFilter = DataViewRowState.ModifiedCurrent
        If DV.Count = 0 Then Exit Sub
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        For r As Integer = 0 To DV.Count - 1
            ' Only rows with ck equal to 1 are written. Each one uses its own connection and
            ' transaction.
            If DV(r)("ck") = 1 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " Update [TAP_Shift_LanleNex]  set   Money_=?   Where    Y =" & DV(r)("Y") & _
                                       "  and    P  =" & DV(r)("P") & _
                                       "  and    M  =" & DV(r)("M") & _
                                       "   and  PersonID=" & DV(r)("PersonID")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                ' The value fills the single positional ? placeholder for Money_.
                cExecute.sqlParameter_Value("@p1", "I", DV(r)("Money_"))

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
            End If
        Next
        ' Row states are reset after the loop, so the same edits are not counted again on the next
        ' save. This also applies to modified rows that were not checked.
        ds_Table.Tables("TAP_DiligentEvtelor").AcceptChanges()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ds_Table.Tables("TAP_DiligentEvtelor") Is Nothing Then Exit Sub
        Dim FrmE As New frmExportProcess
        ' A copy is added because a DataTable can belong to only one DataSet at a time.
        FrmE.ds_.Tables.Add(ds_Table.Tables("TAP_DiligentEvtelor").Copy())

        FrmE.gdxExport = gexPerson
        M_Num.ckTE()
        FrmE.Old_DaTA_ = "Export Excel"
        FrmE.New_DaTA_ = Me.Name
        FrmE.ShowDialog()
        FrmE.Dispose()
        M_Num.ckTh()
    End Sub
End Class
