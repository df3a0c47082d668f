' Lets the user filter employees, view the per-employee results stored in TMP_SEECalToPayroll for
' a chosen year, month and period, export them, and write each employee's amounts into PRT_AMount.
' Changing the month or period, or moving through the "Navigation" run list, reloads the grid
' through Load_DataOption. Load_DataOption and LoadDataOptionProcess both append the employee
' filter built by WH_. Button3 runs SendTopayroll, which calls insertPRT_AMount once per pay code
' for every loaded row. The methods share form state: ds_Table, sqlStr, W_P, W_M and cExecute, and
' W_P and W_M must be set before insertPRT_AMount runs. CalWH counts the Saturdays between two
' date pickers and fills in default work and holiday days.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports System.Data.OleDb
Imports TimeAtt.M_Language

Partial Public Class frmTeltaRix
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frmSetGroupDiligent
        frm.ShowDialog()
    End Sub

    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CkloadData()
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Returns a WHERE fragment that starts with " and ", so it can follow LoginTime.L_Wh; "All"
    ''' gives an empty fragment. For group 3 with range 1 to 5 it gives " and (PNT_Person.Cmb3ID
    ''' between 1 and 5) ". An empty group name leaves through Exit Function with the result unset,
    ''' which &amp; treats as an empty string.
    ''' </summary>
    Public Function WH_() As String
        Dim W_Find As String = ""
        If rdb_All.Checked = True Then W_Find = ""

        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then
                Exit Function
            ElseIf mcc_SelectGroup.Value > 0 Then
                W_Find = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        ' Checked after the group option, so an employee-code range replaces any group filter;
        ' quotes are doubled so a code containing ' stays inside the SQL literal.
        If rdb_IDEmp.Checked = True Then
            W_Find = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        WH_ = W_Find
    End Function
    ''' <summary>
    ''' Choosing a group also selects the group option, then rebinds both range boxes to the table
    ''' "CM" plus the group number in ds_Table. Their text and old bindings are cleared first, so no
    ''' value from the previous group's list is left showing.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        ElseIf mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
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
    ''' <summary>
    ''' Month and period are both required; xgp1 and xgp2 stay visible only while the synchronous
    ''' transfer runs.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If mccMonth.Text.Trim = "" Then Exit Sub
        If ccmPeriod.Text.Trim = "" Then Exit Sub
        xgp1.Visible = True
        xgp2.Visible = True
        SendTopayroll()
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Load_DataOption()

    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If ds_Table.Tables("TMP_SEECalToPayroll") Is Nothing Then Exit Sub
        Dim frm As New frmExportProcess
        ' A DataTable can belong to only one DataSet, so a copy is handed to the export form and
        ' the grid keeps its own table.
        frm.ds_.Tables.Add(ds_Table.Tables("TMP_SEECalToPayroll").Copy)
        frm.gdxExport = gexPerson
        ckTE()
        frm.Old_DaTA_ = "Export Excel"
        frm.New_DaTA_ = Me.Name
        frm.ShowDialog()
        frm.Dispose()
        ckTh()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim frm As New frmSetEmp
        frm.ShowDialog()
    End Sub

    Private Sub SendTopayroll()
        ' Answering No stops the transfer before anything is cleared or written.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & New_DaTA & " " & TMsg.เดือน & " " & mccMonth.Text & "  " & TMsg.งวด & "  " & ccmPeriod.Text & "  " & TMsg.ปี & " " & ccmYear.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' Appends the PRT_DataPay period flag for the chosen period to Wh; for example, period 2
        ' adds Period2=1, and any value other than 1 to 5 adds nothing.
        If ccmPeriod.Text = "1" Then Wh &= " and PRT_DataPay.Period1=1 "
        If ccmPeriod.Text = "2" Then Wh &= " and PRT_DataPay.Period2=1 "
        If ccmPeriod.Text = "3" Then Wh &= " and PRT_DataPay.Period3=1 "
        If ccmPeriod.Text = "4" Then Wh &= " and PRT_DataPay.Period4=1 "
        If ccmPeriod.Text = "5" Then Wh &= " and PRT_DataPay.Period5=1 "
        Dim row_ As DataRow
        ' W_P and W_M are the two-character strings that insertPRT_AMount stores and matches on,
        ' e.g. period "1" becomes "01" and month 3 becomes "03".
        W_P = ccmPeriod.Text.PadLeft(2, "0"c)
        W_M = CStr(mccMonth.Value)
        W_M = W_M.PadLeft(2, "0"c)
        Dim Amount_Money_Income_ As Double = 0.0
        ' k(0) holds the row total and k(1) the rows done, which drive the progress percentage.
        Dim k(2) As Long
        k(0) = 0
        k(1) = 0
        k(2) = 0
        XtraProgressBar1.BarValue = 0
        k(0) = ds_Table.Tables("TMP_SEECalToPayroll").Rows.Count
        ' Each row yields 15 writes: incomes SEEI1 to SEEI12 and deductions SEED1 to SEED3.
        ' Val(field & "") turns a DBNull into 0.
        For Each row_ In ds_Table.Tables("TMP_SEECalToPayroll").Rows
            insertPRT_AMount("SEEI1", Val(row_("Food") & ""), row_("PersonID"))
            insertPRT_AMount("SEEI2", Val(row_("Medical") & ""), row_("PersonID"))

            insertPRT_AMount("SEEI3", Val(row_("Diligent") & ""), row_("PersonID"))
            insertPRT_AMount("SEEI4", Val(row_("traveling_De") & ""), row_("PersonID"))

            insertPRT_AMount("SEEI5", Val(row_("OverDay") & ""), row_("PersonID"))
            insertPRT_AMount("SEEI6", Val(row_("Holiday") & ""), row_("PersonID"))
            insertPRT_AMount("SEEI7", Val(row_("OT") & ""), row_("PersonID"))

            insertPRT_AMount("SEEI9", Val(row_("Contribution") & ""), row_("PersonID"))
            insertPRT_AMount("SEEI10", Val(row_("NigthShift") & ""), row_("PersonID"))
            insertPRT_AMount("SEEI11", Val(row_("M1") & ""), row_("PersonID"))
            insertPRT_AMount("SEEI12", Val(row_("M2") & ""), row_("PersonID"))

            Amount_Money_Income_ = Val(row_("TotalSalary") & "")
            ' TotalSalary is stored under SEEI8, out of the numeric order of the other income
            ' codes.
            insertPRT_AMount("SEEI8", Amount_Money_Income_, row_("PersonID"))

            insertPRT_AMount("SEED1", Val(row_("Absent") & ""), row_("PersonID"))
            insertPRT_AMount("SEED2", Val(row_("FoodDEC") & ""), row_("PersonID"))
            insertPRT_AMount("SEED3", Val(row_("LateB") & ""), row_("PersonID"))
            k(1) = k(1) + 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' The percentage is Int(k(1) / k(0) * 100), so 3 rows done of 12 shows 25. k(0) is
                ' never zero inside the loop, because an empty table runs no iterations.
                XtraProgressBar1.BarValue = Int((k(1) / k(0)) * 100)
                XtraProgressBar1.TextBegin = row_("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub
    ''' <summary>
    ''' Writes one pay-code amount for one employee in the period held by W_P, W_M and ccmYear. A
    ''' code with no PR_ConfigIncome row for the login company is skipped. An existing row is
    ''' updated even when the amount is 0, so a later transfer overwrites earlier values. A missing
    ''' row is inserted only when the amount is above 0. Each write runs in its own connExecute
    ''' transaction.
    ''' </summary>
    Function insertPRT_AMount(ByVal IncomeCode As String, ByVal AMount As Double, ByVal PersonID As Double)
        Dim IncomeAuto As Single
        Try
            ' "ck" is a shared scratch table; clearing it first keeps rows from an earlier lookup
            ' from being read as this query's result.
            ds_Table.Tables("ck").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "select  IncomeAuto  From PR_ConfigIncome Where   IncomeCode ='" & IncomeCode & "' and  ID_Company =" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            IncomeAuto = ds_Table.Tables("ck").Rows(0)("IncomeAuto")
        Else
            Exit Function
        End If
        Try
            ds_Table.Tables("ck").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & W_P & "'  and AmountMonth='" & W_M & "' and AmountYear='" & ccmYear.Value.Year & "' and IncomeAuto='" & IncomeAuto & "' and personID=" & PersonID & ""
        da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The amount is formatted with CkDigi before it is written, so the stored value
            ' follows that format's decimal places.
            cmdsqlStr = " Update PRT_AMount set Amountmoney=" & Format(AMount, CkDigi) & "   Where AmountPeriod='" & W_P & "' and AmountMonth='" & W_M & "' and AmountYear='" & ccmYear.Value.Year & "' and IncomeAuto='" & IncomeAuto & "' and personID=" & PersonID & ""
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        Else
            If AMount <= 0 Then Exit Function
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The ? placeholders are positional, so the six parameters must be added in the same
            ' order as the column list.
            cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", PersonID)
            cExecute.sqlParameter_Value("@p2", "NV", W_P)
            cExecute.sqlParameter_Value("@p3", "NV", W_M)
            cExecute.sqlParameter_Value("@p4", "NV", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p5", "NV", IncomeAuto)
            cExecute.sqlParameter_Value("@p6", "DO", Format(AMount, CkDigi))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        End If
    End Function

    Private Sub ccb2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccb2.Click

    End Sub
    Private Sub ccb2_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccb2.CloseUp
        CalWH()
    End Sub
    ''' <summary>
    ''' Counts Saturdays from ccb1 to ccb2, both dates included. For a 30-day range that starts on a
    ''' Saturday it counts days 1, 8, 15, 22 and 29, giving 5.
    ''' </summary>
    Public Sub CalWH()
        Dim Startdate As DateTime
        Dim saturdayCount As Integer = 0

        Startdate = ccb1.Value.Date
        Do While Startdate.Date <= ccb2.Value.Date
            If Startdate.DayOfWeek = DayOfWeek.Saturday Then saturdayCount += 1
            Startdate = Startdate.AddDays(1)
        Loop
        txtSatMax.Text = saturdayCount

        ' DateDiff plus 1 counts both ends, so the 1st to the 30th gives 30 days, 26 work days and
        ' 4 holidays. Ranges outside 28 to 31 days, including an end date before the start date,
        ' leave both boxes unchanged.
        Dim dayCount As Long = DateDiff(DateInterval.Day, ccb1.Value.Date, ccb2.Value.Date) + 1
        If dayCount <= 31 And dayCount >= 28 Then
            Select Case dayCount
                Case 31
                    txtWorkDay.Text = 27
                    txtHoliday.Text = "4"
                Case 30
                    txtWorkDay.Text = "26"
                    txtHoliday.Text = "4"
                Case 29
                    txtWorkDay.Text = "25"
                    txtHoliday.Text = "4"
                Case 28
                    txtWorkDay.Text = "24"
                    txtHoliday.Text = "4"
            End Select
        End If
        Exit Sub
    End Sub

    Private Sub ccb1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccb1.Click

    End Sub

    Private Sub ccb1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccb1.CloseUp
        CalWH()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        If ListBox1.Visible = False Then
            ListBox1.Visible = True
        Else
            ListBox1.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Fills "Person" for Cal: the employees picked by the options with their pay setup from
    ''' TAP_TimSheet_LogWorkOT (M1-M12, H1-H4, TotalSalary, Contribution, NigthShift), salary,
    ''' start date and employee type.
    ''' </summary>
    Sub LoadDataOptionProcess()
        ' Tables returns Nothing for a name not yet loaded, so on the first call Clear fails and
        ' the Try ignores that error.
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        ' The left outer joins keep employees with no type or timesheet row, giving nulls in those
        ' columns. The filter is LoginTime.L_Wh followed by WH_'s " and ..." fragment.
        sqlStr = LoginTime.sqlPersonName & ", PNT_Person.StartDate, PNT_Person.Salary, PNT_Person.TypeProcessSalary, PNM_EmpType.EmpTypeNameT, TAP_TimSheet_LogWorkOT.* " & LoginTime.sqlForm & _
                 " LEFT OUTER JOIN PNM_EmpType ON PNT_Person.EmpTypeID = PNM_EmpType.EmpTypeID " & _
                 " LEFT OUTER JOIN TAP_TimSheet_LogWorkOT ON PNT_Person.PersonID = TAP_TimSheet_LogWorkOT.PersonID " & _
                 LoginTime.L_Wh & WH_() & " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
    End Sub

    ''' <summary>
    ''' Shows the results Cal stored in TMP_SEECalToPayroll for the chosen year, month and period.
    ''' </summary>
    Sub Load_DataOption()
        ' Both month and period are needed, because the query filters on Month_ and Period_ as
        ' well as Year_.
        If mccMonth.Text = "" Or ccmPeriod.Text = "" Then Exit Sub
        Try
            ds_Table.Tables("TMP_SEECalToPayroll").Clear()
        Catch ex As Exception
        End Try
        ' The inner join lists only employees that have a stored result for that year, month and
        ' period.
        sqlStr = LoginTime.sqlPersonName & ", TMP_SEECalToPayroll.* " & LoginTime.sqlForm & _
                 " INNER JOIN TMP_SEECalToPayroll ON PNT_Person.PersonID = TMP_SEECalToPayroll.PersonID " & LoginTime.L_Wh & WH_() & _
                 " and TMP_SEECalToPayroll.Year_=" & ccmYear.Value.Year & " and TMP_SEECalToPayroll.Month_=" & Val(mccMonth.Value & "") & _
                 " and TMP_SEECalToPayroll.Period_=" & Val(ccmPeriod.Text) & " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "TMP_SEECalToPayroll", False)
        ' The grid is rebound after each fill so it shows the newly loaded table.
        gexPerson.SetDataBinding(ds_Table, "TMP_SEECalToPayroll")
    End Sub

    ''' <summary>
    ''' Puts the year, month and period of the current "Navigation" row into the boxes and shows
    ''' its results. Nothing happens while no run list is loaded.
    ''' </summary>
    Sub CkloadData()
        If ds_Navigation.Tables("Navigation") Is Nothing OrElse ds_Navigation.Tables("Navigation").Rows.Count = 0 Then Exit Sub
        ' The binding context's current row is the one selected in the grid bound to "Navigation".
        Dim drv As DataRowView = BindingContext(ds_Navigation, "Navigation").Current
        ' Only the year of ccmYear is read elsewhere, so Year_ is turned into 1 January of that
        ' year.
        ccmYear.Value = New Date(CInt(drv("Year_")), 1, 1)
        mccMonth.Value = drv("Month_")
        ccmPeriod.Text = drv("Period_") & ""
        Load_DataOption()
    End Sub
End Class
