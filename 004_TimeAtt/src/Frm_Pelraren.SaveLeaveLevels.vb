' Saves the leave approval level settings typed into the form back to the database. The handler
' copies each text box's text into the column of the same name in row 0 of the
' TAM_ApproveLeaveLevel_Pelraren table in ds_Table. The columns are grouped by leave type into
' numbered day-from and day-to tiers, and the Before groups also have leave-before tiers. It then
' ends the pending binding edit on that table, passes ds_Table and the table name to
' da_Table.UpdateNoTry, and shows a confirmation box. The steps run in a fixed order: write,
' commit, send, confirm.
Partial Public Class Frm_Pelraren
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each value is taken from the Text of its box at click time with no parsing or range check
    ''' here. Tier rules, such as DayFrom1 lying below DayTo1 or tiers not overlapping, are
    ''' therefore not enforced by this method.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        ' Only row 0 is written, so the table is treated as holding one settings row. If the named
        ' table is absent, the lookup yields Nothing and the access throws. If the table has no
        ' rows, Rows(0) throws IndexOutOfRangeException. In both cases nothing below runs and
        ' nothing is saved.
        With Me.ds_Table.Tables("TAM_ApproveLeaveLevel_Pelraren").Rows(0)
            ' Column names are matched by string at run time, while control names are checked at
            ' compile time. Renaming a column without changing the string here makes this
            ' assignment throw ArgumentException. If a column has a non-string type, the text must
            ' convert to it or the store throws: with an Int32 column, a box holding "5" stores 5,
            ' but an empty box fails.
            .Item("BeforeVocation_DayFrom1") = Me.BeforeVocation_DayFrom1.Text
            .Item("BeforeVocation_DayFrom2") = Me.BeforeVocation_DayFrom2.Text
            .Item("BeforeVocation_DayFrom3") = Me.BeforeVocation_DayFrom3.Text
            .Item("BeforeVocation_DayFrom4") = Me.BeforeVocation_DayFrom4.Text
            .Item("BeforeVocation_DayTo1") = Me.BeforeVocation_DayTo1.Text
            .Item("BeforeVocation_DayTo2") = Me.BeforeVocation_DayTo2.Text
            .Item("BeforeVocation_DayTo3") = Me.BeforeVocation_DayTo3.Text
            .Item("BeforeVocation_DayTo4") = Me.BeforeVocation_DayTo4.Text
            .Item("BeforeVocation_LeaveBefore1") = Me.BeforeVocation_LeaveBefore1.Text
            .Item("BeforeVocation_LeaveBefore2") = Me.BeforeVocation_LeaveBefore2.Text
            .Item("BeforeVocation_LeaveBefore3") = Me.BeforeVocation_LeaveBefore3.Text
            .Item("BeforeVocation_LeaveBefore4") = Me.BeforeVocation_LeaveBefore4.Text

            ' Business before-leave has three tiers, one fewer than vocation. A fourth tier would
            ' need both a BeforeBusiness column and controls numbered 4, plus lines here.
            .Item("BeforeBusiness_DayFrom1") = Me.BeforeBusiness_DayFrom1.Text
            .Item("BeforeBusiness_DayFrom2") = Me.BeforeBusiness_DayFrom2.Text
            .Item("BeforeBusiness_DayFrom3") = Me.BeforeBusiness_DayFrom3.Text
            .Item("BeforeBusiness_DayTo1") = Me.BeforeBusiness_DayTo1.Text
            .Item("BeforeBusiness_DayTo2") = Me.BeforeBusiness_DayTo2.Text
            .Item("BeforeBusiness_DayTo3") = Me.BeforeBusiness_DayTo3.Text
            .Item("BeforeBusiness_LeaveBefore1") = Me.BeforeBusiness_LeaveBefore1.Text
            .Item("BeforeBusiness_LeaveBefore2") = Me.BeforeBusiness_LeaveBefore2.Text
            .Item("BeforeBusiness_LeaveBefore3") = Me.BeforeBusiness_LeaveBefore3.Text


            ' The Leave groups carry only day ranges, with no LeaveBefore value, unlike the Before
            ' groups, which pair each range with a leave-before entry.
            .Item("LeaveVocation_DayFrom1") = Me.LeaveVocation_DayFrom1.Text
            .Item("LeaveVocation_DayFrom2") = Me.LeaveVocation_DayFrom2.Text
            .Item("LeaveVocation_DayFrom3") = Me.LeaveVocation_DayFrom3.Text
            .Item("LeaveVocation_DayFrom4") = Me.LeaveVocation_DayFrom4.Text
            .Item("LeaveVocation_DayTo1") = Me.LeaveVocation_DayTo1.Text
            .Item("LeaveVocation_DayTo2") = Me.LeaveVocation_DayTo2.Text
            .Item("LeaveVocation_DayTo3") = Me.LeaveVocation_DayTo3.Text
            .Item("LeaveVocation_DayTo4") = Me.LeaveVocation_DayTo4.Text

            .Item("LeaveMonk_DayFrom1") = Me.LeaveMonk_DayFrom1.Text
            .Item("LeaveMonk_DayFrom2") = Me.LeaveMonk_DayFrom2.Text
            .Item("LeaveMonk_DayFrom3") = Me.LeaveMonk_DayFrom3.Text
            .Item("LeaveMonk_DayFrom4") = Me.LeaveMonk_DayFrom4.Text
            .Item("LeaveMonk_DayTo1") = Me.LeaveMonk_DayTo1.Text
            .Item("LeaveMonk_DayTo2") = Me.LeaveMonk_DayTo2.Text
            .Item("LeaveMonk_DayTo3") = Me.LeaveMonk_DayTo3.Text
            .Item("LeaveMonk_DayTo4") = Me.LeaveMonk_DayTo4.Text

            ' Monk before-leave has five tiers, the most of any group in this method, with
            ' matching DayFrom, DayTo and LeaveBefore columns numbered 1 to 5.
            .Item("BeforeMonk_DayFrom1") = Me.BeforeMonk_DayFrom1.Text
            .Item("BeforeMonk_DayFrom2") = Me.BeforeMonk_DayFrom2.Text
            .Item("BeforeMonk_DayFrom3") = Me.BeforeMonk_DayFrom3.Text
            .Item("BeforeMonk_DayFrom4") = Me.BeforeMonk_DayFrom4.Text
            .Item("BeforeMonk_DayFrom5") = Me.BeforeMonk_DayFrom5.Text
            .Item("BeforeMonk_DayTo1") = Me.BeforeMonk_DayTo1.Text
            .Item("BeforeMonk_DayTo2") = Me.BeforeMonk_DayTo2.Text
            .Item("BeforeMonk_DayTo3") = Me.BeforeMonk_DayTo3.Text
            .Item("BeforeMonk_DayTo4") = Me.BeforeMonk_DayTo4.Text
            .Item("BeforeMonk_DayTo5") = Me.BeforeMonk_DayTo5.Text
            .Item("BeforeMonk_LeaveBefore1") = Me.BeforeMonk_LeaveBefore1.Text
            .Item("BeforeMonk_LeaveBefore2") = Me.BeforeMonk_LeaveBefore2.Text
            .Item("BeforeMonk_LeaveBefore3") = Me.BeforeMonk_LeaveBefore3.Text
            .Item("BeforeMonk_LeaveBefore4") = Me.BeforeMonk_LeaveBefore4.Text
            .Item("BeforeMonk_LeaveBefore5") = Me.BeforeMonk_LeaveBefore5.Text


            ' Leave business has three range tiers, like before-business, while most other Leave
            ' groups have four.
            .Item("LeaveBusiness_DayFrom1") = Me.LeaveBusiness_DayFrom1.Text
            .Item("LeaveBusiness_DayFrom2") = Me.LeaveBusiness_DayFrom2.Text
            .Item("LeaveBusiness_DayFrom3") = Me.LeaveBusiness_DayFrom3.Text
            .Item("LeaveBusiness_DayTo1") = Me.LeaveBusiness_DayTo1.Text
            .Item("LeaveBusiness_DayTo2") = Me.LeaveBusiness_DayTo2.Text
            .Item("LeaveBusiness_DayTo3") = Me.LeaveBusiness_DayTo3.Text

            .Item("LeaveSick_DayFrom1") = Me.LeaveSick_DayFrom1.Text
            .Item("LeaveSick_DayFrom2") = Me.LeaveSick_DayFrom2.Text
            .Item("LeaveSick_DayFrom3") = Me.LeaveSick_DayFrom3.Text
            .Item("LeaveSick_DayFrom4") = Me.LeaveSick_DayFrom4.Text
            .Item("LeaveSick_DayTo1") = Me.LeaveSick_DayTo1.Text
            .Item("LeaveSick_DayTo2") = Me.LeaveSick_DayTo2.Text
            .Item("LeaveSick_DayTo3") = Me.LeaveSick_DayTo3.Text
            .Item("LeaveSick_DayTo4") = Me.LeaveSick_DayTo4.Text


            .Item("LeaveNoPay_DayFrom1") = Me.LeaveNoPay_DayFrom1.Text
            .Item("LeaveNoPay_DayFrom2") = Me.LeaveNoPay_DayFrom2.Text
            .Item("LeaveNoPay_DayFrom3") = Me.LeaveNoPay_DayFrom3.Text
            .Item("LeaveNoPay_DayFrom4") = Me.LeaveNoPay_DayFrom4.Text
            .Item("LeaveNoPay_DayTo1") = Me.LeaveNoPay_DayTo1.Text
            .Item("LeaveNoPay_DayTo2") = Me.LeaveNoPay_DayTo2.Text
            .Item("LeaveNoPay_DayTo3") = Me.LeaveNoPay_DayTo3.Text
            .Item("LeaveNoPay_DayTo4") = Me.LeaveNoPay_DayTo4.Text

            ' No-pay before-leave has four tiers, each with from, to and leave-before values,
            ' matching before-vocation in shape.
            .Item("BeforeNoPay_DayFrom1") = Me.BeforeNoPay_DayFrom1.Text
            .Item("BeforeNoPay_DayFrom2") = Me.BeforeNoPay_DayFrom2.Text
            .Item("BeforeNoPay_DayFrom3") = Me.BeforeNoPay_DayFrom3.Text
            .Item("BeforeNoPay_DayFrom4") = Me.BeforeNoPay_DayFrom4.Text
            .Item("BeforeNoPay_DayTo1") = Me.BeforeNoPay_DayTo1.Text
            .Item("BeforeNoPay_DayTo2") = Me.BeforeNoPay_DayTo2.Text
            .Item("BeforeNoPay_DayTo3") = Me.BeforeNoPay_DayTo3.Text
            .Item("BeforeNoPay_DayTo4") = Me.BeforeNoPay_DayTo4.Text
            .Item("BeforeNoPay_LeaveBefore1") = Me.BeforeNoPay_LeaveBefore1.Text
            .Item("BeforeNoPay_LeaveBefore2") = Me.BeforeNoPay_LeaveBefore2.Text
            .Item("BeforeNoPay_LeaveBefore3") = Me.BeforeNoPay_LeaveBefore3.Text
            .Item("BeforeNoPay_LeaveBefore4") = Me.BeforeNoPay_LeaveBefore4.Text

            ' Birth, military and OT list each tier's from and to as a pair rather than all froms
            ' first. Every column still receives the box of the same name.
            .Item("LeaveBirth_DayFrom1") = Me.LeaveBirth_DayFrom1.Text
            .Item("LeaveBirth_DayTo1") = Me.LeaveBirth_DayTo1.Text
            .Item("LeaveBirth_DayFrom2") = Me.LeaveBirth_DayFrom2.Text
            .Item("LeaveBirth_DayTo2") = Me.LeaveBirth_DayTo2.Text
            .Item("LeaveBirth_DayFrom3") = Me.LeaveBirth_DayFrom3.Text
            .Item("LeaveBirth_DayTo3") = Me.LeaveBirth_DayTo3.Text
            .Item("LeaveBirth_DayFrom4") = Me.LeaveBirth_DayFrom4.Text
            .Item("LeaveBirth_DayTo4") = Me.LeaveBirth_DayTo4.Text

            .Item("LeaveMilitary_DayFrom1") = Me.LeaveMilitary_DayFrom1.Text
            .Item("LeaveMilitary_DayTo1") = Me.LeaveMilitary_DayTo1.Text
            .Item("LeaveMilitary_DayFrom2") = Me.LeaveMilitary_DayFrom2.Text
            .Item("LeaveMilitary_DayTo2") = Me.LeaveMilitary_DayTo2.Text
            .Item("LeaveMilitary_DayFrom3") = Me.LeaveMilitary_DayFrom3.Text
            .Item("LeaveMilitary_DayTo3") = Me.LeaveMilitary_DayTo3.Text
            .Item("LeaveMilitary_DayFrom4") = Me.LeaveMilitary_DayFrom4.Text
            .Item("LeaveMilitary_DayTo4") = Me.LeaveMilitary_DayTo4.Text

            .Item("LeaveOT_DayFrom1") = Me.LeaveOT_DayFrom1.Text
            .Item("LeaveOT_DayTo1") = Me.LeaveOT_DayTo1.Text
            .Item("LeaveOT_DayFrom2") = Me.LeaveOT_DayFrom2.Text
            .Item("LeaveOT_DayTo2") = Me.LeaveOT_DayTo2.Text
            .Item("LeaveOT_DayFrom3") = Me.LeaveOT_DayFrom3.Text
            .Item("LeaveOT_DayTo3") = Me.LeaveOT_DayTo3.Text
            .Item("LeaveOT_DayFrom4") = Me.LeaveOT_DayFrom4.Text
            .Item("LeaveOT_DayTo4") = Me.LeaveOT_DayTo4.Text

        End With

        ' Commits any edit still pending on the current position of this table's binding before
        ' the adapter runs. A row still inside an edit keeps its previous RowState until the edit
        ' ends, so without this step changes could be missed by the update.
        Me.BindingContext(ds_Table, "TAM_ApproveLeaveLevel_Pelraren").EndCurrentEdit()
        ' Receives the whole dataset plus the table name, so the update works on this one table.
        ' Row 0 reaches it already holding every value copied above.
        da_Table.UpdateNoTry(ds_Table, "TAM_ApproveLeaveLevel_Pelraren")

        ' Reached only if the update call returns without throwing, so the confirmation appears
        ' after the save attempt has completed. The text and caption come from TMsg members.
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub


End Class
