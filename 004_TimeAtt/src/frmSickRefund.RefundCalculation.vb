' Calculates a sick-leave refund for each active employee of the logged-in company and stores one
' TAP_DataChie row per person for the chosen year, month and period. Button7_Click checks the
' selectors, disables the form and calls Call_Refund. Call_Refund first deletes that period's rows
' in its own transaction, then writes every person's row inside a second transaction that commits
' only after the loop. Each person's figures come from the company SickRefund setting, the
' previous period's fL4 value and the leave hours between ccb1 and ccb2. After processing, the
' display selectors are synced to the processed period and Load_DataOption reloads the view, and
' the other handlers open related dialogs or restore the main buttons.
Partial Public Class frmSickRefund
    Inherits System.Windows.Forms.Form

    Public Sub Call_Refund()
        Dim SumMoney_D As Double
        Dim SumMoney_D1 As Double
        ' Index 0 of EventY_0 is never set; slots 1 and 2 hold the date range start and end.
        ' EventValue_1 holds the total row count in slot 0 and the processed count in slot 1.
        Dim EventY_0 As System.DateTime(), EventValue_1 As Long()

        Dim Money_SL, Money_SL_Total As Double
        Dim Total_DayD As Double
        Dim money_9 As Double, Money_THD As Double
        Dim SType_ As String

        ReDim EventY_0(2)
        ReDim EventValue_1(2)
        EventY_0(1) = ccb1.Value
        EventY_0(2) = ccb2.Value

        Dim iY, _iM, _iQ As Integer
        iY = CCMN1.Value.Year
        _iM = CInt(CCMN2.Value)
        ' Val on the text plus an empty string gives 0 for an empty period instead of throwing;
        ' Button7_Click refuses to run with an empty period.
        _iQ = CInt(Val(String.Concat(CCMN3.Text, "")))

        Try
            ' The table may not exist on the first run, so Tables returns Nothing and the
            ' resulting exception is ignored; the same pattern guards every Clear below.
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "  Where  TAP_DataTime.ckShift_Melrorel=1    and    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  "
        sqlStr = LoginTime.sqlPersonName & " , PNT_Person.StartDate " & " ,PNT_Person.TypeProcessSalary   , PNT_Person.Salary     " & LoginTime.sqlForm & " INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID   " & sqlStr & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person")

        EventValue_1(0) = 0 : EventValue_1(1) = 0 : EventValue_1(2) = 0
        XtraProgressBar1.BarValue = 0
        EventValue_1(0) = ds_Table.Tables("Person").Rows.Count

        cExecute = New connExecute("")
        Try
            ' Removes any rows already stored for the target year, month and period so that
            ' rerunning replaces them. This delete is committed before, and apart from, the insert
            ' transaction.
            cmdsqlStr = "Delete TAP_DataChie  Where  Period_ =" & _iQ & " and   Year_=" & iY & " and Month_ =" & _iM & "  "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        cExecute = New connExecute("")
        ' All inserts share this one transaction, which is committed only after the loop ends.
        cExecute.BeginTransaction()

        cmdsqlStr = " INSERT INTO TAP_DataChie(PersonID, Year_, Month_, Period_ , Note_ " & _
                    " ,fL1 ,fL2,fL3,fL4,Money_ " & _
                    " ,fL5,fL6 ,Total_  " & _
                    " )  VALUES(?,?,?,?,?  " & _
                    " ,?,?,?,?,? " & _
                    ",?,? ,? " & _
                    ") "

        ' The thirteen parameters added per person follow the column order of this INSERT, so @p6
        ' to @p9 fill fL1 to fL4, @p10 fills Money_, @p11 and @p12 fill fL5 and fL6, and @p13
        ' fills Total_.
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()

        Try
            ds_Table.Tables("TAM_SETUPCompany_ByCustomer").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT  * FROM   TAM_SETUPCompany_ByCustomer  Where ID_Company=" & LoginTime.ID_Company
        da_.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany_ByCustomer")
        Dim DBD As Double = 0

        If ds_Table.Tables("TAM_SETUPCompany_ByCustomer").Rows.Count > 0 Then
            ' DBD stays 0 when the company has no setup row, which makes money_9 zero or negative
            ' for everyone.
            DBD = Val(ds_Table.Tables("TAM_SETUPCompany_ByCustomer").Rows(0)("SickRefund") & "")
        End If

        For Each _row2 As DataRow In ds_Table.Tables("Person").Rows 'เริ่ม for 
            EventValue_1(1) = EventValue_1(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Percentage of people done. For example, 3 of 12 gives Int(25) = 25. An empty
                ' person table skips the loop, so the division never sees a zero count.
                XtraProgressBar1.BarValue = Int(EventValue_1(1) / EventValue_1(0) * 100)
                XtraProgressBar1.TextBegin = _row2("NName") & "... "
                XtraProgressBar1.BarPerformStep()
            End If
            ' Keeps the form painting during the loop. The form is disabled meanwhile, so no
            ' clicks are handled while processing runs.
            Application.DoEvents()

            ' Every per-person figure is reset here because the variables are declared outside the
            ' loop and would otherwise carry the last person's values.
            Money_SL_Total = 0
            Total_DayD = 0
            money_9 = 0
            Money_THD = 0
            SumMoney_D1 = 0
            Money_SL = 0
            SumMoney_D = 0
            SType_ = ""

            Try
                ds_Table.Tables("ckTAP_DataChie").Clear()
            Catch ex As Exception

            End Try

            ' Reads the person's fL4 from the previous period chosen in the CCMo controls. fL4
            ' holds that period's Money_THD, a negative shortfall or zero.
            sqlStr = " Select fL4  from  TAP_DataChie  Where  Period_ =" & Val(String.Concat(CCMo3.Text, "")) & " and   Year_=" & CCMo1.Value.Year & " and Month_ =" & CCMo2.Value & " and  Personid=" & _row2("personID")
            da_Table.GetDataset(ds_Table, sqlStr, "ckTAP_DataChie")

            If ds_Table.Tables("ckTAP_DataChie").Rows.Count > 0 Then
                If Val(ds_Table.Tables("ckTAP_DataChie").Rows(0).Item("fL4") & "") <> 0 Then
                    Money_SL_Total = Val(ds_Table.Tables("ckTAP_DataChie").Rows(0).Item("fL4") & "")
                End If
            End If


            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try
            ' Only days with LeaveI2 above zero inside the ccb1 to ccb2 range are summed. A person
            ' with no such days gets a Null sum, which Val turns into 0.
            Dim _sqlW As String = " and (LeaveI2  > 0 ) and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(EventY_0(1)) & "' and '" & M_Num.ConvertDate(EventY_0(2)) & "')   "
            sqlStr = "SELECT  Sum(LeaveI2 +LeaveD2) as C1 From TAM_TimeDay Where Personid=" & _row2("personID") & _sqlW
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave")


            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then

                    If (_row2("TypeProcessSalary") & "") = "M" Then
                        ' Hours become days by dividing by LoginTime.HP_M for rows with
                        ' TypeProcessSalary "M", and by LoginTime.HP_D otherwise.
                        Total_DayD = Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") / LoginTime.HP_M
                    Else
                        Total_DayD = Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") / LoginTime.HP_D
                    End If
                    ' Format returns a string, and assigning it back to the Double rounds to two
                    ' places. For example, 2.3333 becomes 2.33.
                    Total_DayD = Format(Total_DayD, "#0.00")
                End If
            End If

            ' Worked example: DBD = 30, previous fL4 = -5, 16 leave hours and HP_D = 8 give
            ' Total_DayD = 2. Money_SL = 5 + 2 = 7, so money_9 = 30 - 7 = 23.
            Money_SL = -1 * Money_SL_Total
            Money_SL = Money_SL + Total_DayD

            money_9 = DBD - Money_SL

            ' SType_ records the calculation as text and is stored in Note_.
            SType_ = DBD & "  -  SL (" & -1 * Money_SL_Total & "+" & Total_DayD & "=" & Money_SL & ") = " & money_9

            If money_9 >= 0 Then
                If money_9 > 0 Then
                    If (_row2("TypeProcessSalary") & "") = "M" Then
                        ' Monthly-paid salaries are divided by LoginTime.D_PM. Other salaries are
                        ' used as they are.
                        SumMoney_D = Val(_row2("Salary") & "") / LoginTime.D_PM
                    Else
                        SumMoney_D = Val(_row2("Salary") & "")
                    End If
                    SumMoney_D1 = SumMoney_D

                    SType_ = SType_ & "  = " & money_9 & " X " & SumMoney_D & " X 50 % = "
                    SumMoney_D = SumMoney_D * money_9
                    ' The refund is half of the day rate times the remaining days. Continuing the
                    ' example with a rate of 400, this gives 400 × 23 × 0.5 = 4600.00.
                    SumMoney_D = SumMoney_D * 0.5
                    SumMoney_D = Format(SumMoney_D, "#0.00")
                    SType_ = SType_ & SumMoney_D
                End If
            Else
                ' A negative balance is kept in Money_THD, which is stored as fL4, and money_9 is
                ' cleared. SumMoney_D stays 0 in this branch.
                Money_THD = money_9
                money_9 = 0
            End If

            Try

                ' A start date after ccb1 and no later than ccb2 zeroes the payment and replaces
                ' the note. Any exception from this comparison is ignored and leaves the payment
                ' as calculated.
                If (_row2("StartDate") > ccb1.Value) And _row2("StartDate") <= ccb2.Value Then
                    SType_ = "-เริ่มงาน ยังไม่ได้รับเงิน-"
                    SumMoney_D = 0

                End If

            Catch ex As Exception

            End Try

            Try
                ds_Table.Tables("Resign").Clear()
                Reset()
            Catch ex As Exception
            End Try

            ' A resignation with ResignStatus 0 dated inside the range also zeroes the payment.
            ' The other figures are still stored for the person.
            sqlStr = " Select  Resigndate  FROM  PNT_Resign  Where  ResignStatus=0 and  PersonID=" & _row2("PersonID") & " and  (Resigndate   between '" & M_Num.ConvertDate(ccb1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb2.Value.Date) & "')"
            da_Table.GetDataset(ds_Table, sqlStr, "Resign")
            If ds_Table.Tables("Resign").Rows.Count > 0 Then
                SType_ = "ลาออกระหว่างงวด ไม่ได้รับเงิน-"
                SumMoney_D = 0
            End If


            cExecute.sqlParameter_Value("@p1", "NM", _row2("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", iY)
            cExecute.sqlParameter_Value("@p3", "I", _iM)
            cExecute.sqlParameter_Value("@p4", "I", _iQ)
            cExecute.sqlParameter_Value("@p5", "NV", String.Concat(SType_, ""))
            cExecute.sqlParameter_Value("@p6", "F", Money_SL_Total)
            cExecute.sqlParameter_Value("@p7", "F", Total_DayD)
            cExecute.sqlParameter_Value("@p8", "F", money_9)
            cExecute.sqlParameter_Value("@p9", "F", Money_THD)
            cExecute.sqlParameter_Value("@p10", "NV", SumMoney_D)
            cExecute.sqlParameter_Value("@p11", "F", DBD)
            cExecute.sqlParameter_Value("@p12", "F", Money_SL)
            cExecute.sqlParameter_Value("@p13", "F", SumMoney_D1)

            ' Runs the prepared INSERT once per person within the open transaction.
            cExecute.ExecuteNonQuery()
        Next

        cExecute.Commit()


        Load_DataOption()
        MessageBox.Show(TMsg.ประมวลผลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim fSetGroupDiligent As New frmSetGroupDiligent
        fSetGroupDiligent.ShowDialog()

    End Sub

	Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		CkloadData()
	End Sub

	Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
		Load_DataOption()
	End Sub

	Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		Load_DataOption()
	End Sub
	''' <summary>
	''' Builds an extra WHERE fragment starting with " and " from the filter radio buttons. All, and
	''' the group option when no group value is above zero, give an empty string.
	''' </summary>
	Function WH_() As String  'ค้น
		Dim _wh As String = ""

		If rdb_All.Checked = True Then
			_wh = ""
		End If
		If rdb_Cm1.Checked = True Then
			If mcc_SelectGroup.Text = "" Then
				Return ""
			End If
			If mcc_SelectGroup.Value > 0 Then
				' The group column is named from the selected value. For example, a value of 3
				' filters on PNT_Person.Cmb3ID between the two chosen range values.
				_wh = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val("" & mccS_Cm1.Value & "") & " and " & Val("" & mccE_Cm1.Value & "") & ") "
			End If
		End If
		If rdb_IDEmp.Checked = True Then
			' Single quotes in the typed employee codes are doubled before they are placed inside
			' the SQL literals.
			_wh = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
		End If


		Return _wh
	End Function


    ''' <summary>
    ''' Choosing a group also selects the group radio button.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True

        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            ' Both range combos are rebound to the dataset table for the chosen group, for example
            ' "CM3" for value 3. Old bindings are cleared first so that the combos are not bound
            ' twice.
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If

    End Sub


    Private Sub ccmPeriod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_DataOption()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fSenTopayroll As New FrmSenTopayroll
        ' When Case_ is 1, the payroll dialog gets mode 114 with the year only. Otherwise it gets
        ' mode 113 and needs both a month and a period.
        If Case_ = 1 Then
            fSenTopayroll.Y_ = ccmYear.Value
            fSenTopayroll.M_ = 0
            fSenTopayroll.P_ = 0
            fSenTopayroll.Case_ = 114
            fSenTopayroll.ShowDialog()
        Else
            If mccMonth.Text = "" Then
                Exit Sub
            End If
            If ccmPeriod.Text = "" Then
                Exit Sub
            End If
            fSenTopayroll.Case_ = 113
            fSenTopayroll.Y_ = ccmYear.Value
            fSenTopayroll.M_ = mccMonth.Text
            fSenTopayroll.P_ = ccmPeriod.Text
            fSenTopayroll.Case_ = 113

            fSenTopayroll.ShowDialog()
        End If

    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Load_DataOption()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim _f As New frmsetSpecial
        ' The special-setup dialog opens with mode 10 when Case_ is 0, and 11 otherwise.
        If Case_ = 0 Then
            _f.case_AddData = 10
        Else
            _f.case_AddData = 11
        End If
        _f.ShowDialog()

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Checks the previous month, the previous period, the current month and the current period
        ' in that order. The first empty one gets a message and its dropdown opened.
        If CCMo2.Text.Trim = "" Then
            MsgBox("กรุณาเลือกเดือน ก่อนหน้าที่คำนวน", MsgBoxStyle.Exclamation)
            CCMo2.DroppedDown = True
        ElseIf CCMo3.Text.Trim = "" Then
            MsgBox("กรุณาเลือกงวด ก่อนหน้าที่คำนวน", MsgBoxStyle.Exclamation)
            CCMo3.DroppedDown = True
        ElseIf CCMN2.Text.Trim = "" Then
            MsgBox("กรุณาเลือกเดือน  ปัจจุบัน", MsgBoxStyle.Exclamation)
            CCMN2.DroppedDown = True
        ElseIf CCMN3.Text.Trim = "" Then
            MsgBox("กรุณาเลือกงวด  ปัจจุบัน", MsgBoxStyle.Exclamation)
            CCMN3.DroppedDown = True
        Else
            ' No is the default button, so pressing Enter cancels the run.
            If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่ & "      " & CCMN1.Value.Year & " / " & CCMN2.Text.Trim & " / " & CCMN3.Text.Trim, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

            xgp1.Visible = True : xgp2.Visible = True
            Me.Refresh()
            ' The form stays disabled while processing, and Finally re-enables it even if
            ' Call_Refund throws.
            Me.Enabled = False
            Try
                Call_Refund()
            Finally
                Me.Enabled = True
            End Try

            xgp1.Visible = False : xgp2.Visible = False
            GroupBox2.Visible = False
            XpGradientPanel2.Visible = False
            Button1.Visible = True
            Button2.Visible = True
            Button3.Visible = True
            Button4.Visible = True
            Button6.Visible = True

            ' Moves the display selectors to the processed year, month and period so that
            ' Load_DataOption shows the new results.
            ccmYear.Value = CCMN1.Value
            mccMonth.Value = CCMN2.Value
            ccmPeriod.Text = CCMN3.Text

            Load_DataOption()
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Closes the processing panel and brings back the main buttons without running anything.
        GroupBox2.Visible = False
        XpGradientPanel2.Visible = False
        Button1.Visible = True
        Button2.Visible = True
        Button3.Visible = True
        Button4.Visible = True
        Button6.Visible = True
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim fExportProcess As New frmExportProcess
        Try
            ' A copy is added because a DataTable can belong to only one DataSet. Any error here,
            ' including a missing table, is ignored, and the dialog is then not shown.
            fExportProcess.ds_.Tables.Add(ds_Table.Tables("TAP_ TAP_DataChie").Copy)
            fExportProcess.gdxExport = Me.gexPerson
            fExportProcess.ShowDialog()
            fExportProcess.Dispose()
        Catch ex As Exception

        End Try

    End Sub


    Private Sub XpGradientPanel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel2.Paint

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim _f As New FrmLoadRefundMic
        _f.ShowDialog()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Also hides GroupBox4 and shows the year selector again. GroupBox4 is the yearly panel
        ' that Button9_Click hides after it runs.
        GroupBox4.Visible = False
        GroupBox2.Visible = False
        XpGradientPanel2.Visible = False
        Button1.Visible = True
        Button2.Visible = True
        Button3.Visible = True
        Button4.Visible = True
        Button6.Visible = True

        ccmYear.Visible = True
        Label11.Visible = True
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        ' The yearly run asks for confirmation with the year from CCMN1 and, like the periodic
        ' run, defaults to No.
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่ & "  ปี    " & CCMN1.Value.Year, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub


        xgp1.Visible = True : xgp2.Visible = True
        Me.Refresh()
        ' Disables the form around the yearly run, re-enables it in Finally and then restores the
        ' same controls as Button7_Click.
        Me.Enabled = False
        Try
            Call_Refund_Year()
        Finally
            Me.Enabled = True
        End Try

        xgp1.Visible = False : xgp2.Visible = False
        GroupBox2.Visible = False
        XpGradientPanel2.Visible = False
        Button1.Visible = True
        Button2.Visible = True
        Button3.Visible = True
        Button4.Visible = True
        Button6.Visible = True

        ccmYear.Value = CCMN1.Value
        mccMonth.Value = CCMN2.Value
        ccmPeriod.Text = CCMN3.Text

        Load_DataOption()

        GroupBox4.Visible = False
        ccmYear.Visible = True
        Label11.Visible = True
    End Sub


End Class
