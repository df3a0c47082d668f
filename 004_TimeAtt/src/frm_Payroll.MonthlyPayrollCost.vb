' Runs the month's payroll cost allocation over the tmp_CostJob table for the year and month
' chosen on the form. Button2_Click calls the calculation steps in a fixed order and uses
' payrollCalFailed to stop after Cal_Direct or Cal_Payroll fails. Cal_Payroll reads one row per
' person and employee type, looks up that person's payment amounts in PRT_Payment and inserts a
' "Payroll" row holding them as SHP and OTP, all inside one transaction. Cal_Payroll_TypeEMP_M
' then compares those amounts with each type M person's summed shift amounts and spreads any
' surplus over the person's rows in AVGWork and AVGOT. Both methods share the form's ds_Table
' "PNT_Person" table, the PgBar counters and the progress bar.
Imports System.Data.OleDb
Imports TimeAtt.ModulClass
Imports System.Math
Imports Utility
Partial Public Class frm_Payroll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True only by Cal_Payroll when its insert transaction rolls back, and cleared at the
    ''' start of each Cal_Payroll run; Button2_Click reads it to skip the remaining steps.
    ''' </summary>
    Private payrollCalFailed As Boolean

    ''' <summary>
    ''' Cal_Payroll builds its person list from the tmp_CostJob rows already present for the month,
    ''' and Cal_Payroll_TypeEMP_M works on the Payroll rows Cal_Payroll inserts, so these calls must
    ''' keep this order.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Answering No returns before any calculation runs.
        If MessageBox.Show("คุณต้องการทำการประมวลผลใช่หรือไม่", "ข้อความ", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Cal_Direct()
        If payrollCalFailed Then
            Exit Sub
        End If
        Cal_IDDirect()


        Cal_Payroll()
        If payrollCalFailed Then
            Exit Sub
        End If
        ' Reached only when Cal_Payroll committed, because a rollback sets the flag and returns
        ' above.
        Cal_Payroll_TypeEMP_M()

        Cal_Payroll_TypeEMP_D("")

        MessageBox.Show("ประมวลผลสำเร็จ", "ข้อความ", MessageBoxButtons.OK)
        ' Refreshes the navigation for the processed month and resets the view the same way
        ' Button3_Click does.
        LoadNavigation()
        G1.Visible = False
        G2.Visible = False
        Button1.Enabled = True
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        G1.Visible = False
        G2.Visible = False
        Button1.Enabled = True
    End Sub

    ''' <summary>
    ''' Reloads the navigation whenever the month dropdown closes, so the display follows the chosen
    ''' month.
    ''' </summary>
    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        LoadNavigation()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim MDIForm1 As Form

        ' With no month text, no report form is opened.
        If mccMonth.Text = "" Then

        Else
            MDIForm1 = New frmPrinTCost
            ' The year is passed as the picker text and the month as the picker Value; TName joins
            ' the month text and year with three spaces for the report title.
            CType(MDIForm1, frmPrinTCost).Y_ = MccYear.Text
            CType(MDIForm1, frmPrinTCost).M_ = mccMonth.Value
            CType(MDIForm1, frmPrinTCost).TName = mccMonth.Text & "   " & MccYear.Text
            ' ShowDialog blocks until the report form is closed.
            MDIForm1.ShowDialog()
        End If
    End Sub

#Region "เฉลี่ยค่าจ้าง"

    ''' <summary>
    ''' Inserts one Payroll row per person and employee type for the month, carrying payroll amounts
    ''' from PRT_Payment; Cal_Payroll_TypeEMP_M later reads these rows by TypeID 'Payroll'.
    ''' </summary>
    Public Sub Cal_Payroll()

        ' Reset here so Button2_Click sees only the outcome of this run.
        payrollCalFailed = False
        XtraProgressBar1.BarValue = 0

        Me.xgp1.Visible = True
        Me.xgp2.Visible = True
        ' PgBar(0) holds the row total and PgBar(1) the rows done, which drive the percentage
        ' shown on the progress bar.
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0

        Dim dr As DataRow
        Dim Y_, M_, TypeProcess As String
        Dim SHP, OTP, H1, SH1, H2, SH2, H3, SH3, O1, SO1, O2, SO2, O3, SO3 As Double
        Dim DP1, R2 As DateTime

        Y_ = MccYear.Text
        M_ = mccMonth.Value
        ' Val then CStr turns the picker values into plain number strings, for example " 03"
        ' becomes "3", because Y_ and M_ go unquoted into the SQL below.
        Y_ = CStr(Val(Y_))
        M_ = CStr(Val(M_))


        Try
            ' Clear is wrapped in Try because the table does not exist in ds_Table before the
            ' first load; the exception is ignored.
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception

        End Try

        ' Returns one row per PersonID and TypeEmp. A person with several Cm1/Cm2 combinations
        ' gets a single Payroll row, carrying the lowest Cm1 and Cm2.
        sqlStr = "  SELECT PersonID,TypeEmp as TypeProcessSalary,MIN(Cm1) as Cm1,MIN(Cm2) as Cm2  FROM  tmp_CostJob  Where   tmp_CostJob.Y_ = " _
                         & Y_ & _
                         "  and  tmp_CostJob.M_ = " & M_ & "  GROUP BY PersonID,TypeEmp "
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)

        cExecute = New connExecute("")
        ' The placeholders are positional, so the @p1 to @p24 values below follow this column list
        ' in order: Y_ is @p1 and Cm2 is @p24.
        cmdsqlStr = "Insert into tmp_CostJob (Y_, M_,TAM_GroupProduct1ID,TAM_GroupProduct2ID,TypeID ,PersonID ,H1,SH1,H2,SH2,H3,SH3,O1,SO1,O2,SO2,O3,SO3 ,Account_Code ,SHP,OTP,TypeEmp,Cm1,Cm2)values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "
        cExecute.sqlStr = cmdsqlStr
        ' All inserts share one transaction, so an exception for any person rolls back every row
        ' inserted in this run.
        cExecute.BeginTransaction()
        cExecute.cmdConnection()
        cExecute.Transaction()

        Try
            ' With zero rows the loop does not run and an empty transaction is committed.
            PgBar(0) = ds_Table.Tables("PNT_Person").Rows.Count
            For Each dr In ds_Table.Tables("PNT_Person").Rows
                ' DoEvents lets the form repaint the progress bar while the loop runs.
                Application.DoEvents()
                PgBar(1) = PgBar(1) + 1


                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' The value is a whole percentage, for example the 3rd of 8 rows gives Int(3 /
                    ' 8 * 100) = 37; once BarValue reaches BarMax the bar is no longer updated.
                    XtraProgressBar1.BarValue = Int(PgBar(1) / PgBar(0) * 100)
                    XtraProgressBar1.TextBegin = "Payroll ....    "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                ' All hour and shift fields are reset per person; H1 to SO3 are written as zero,
                ' so only SHP and OTP carry amounts in the Payroll row.
                H1 = 0
                SH1 = 0
                H2 = 0
                SH2 = 0
                H3 = 0
                SH3 = 0
                O1 = 0
                SO1 = 0
                O2 = 0
                SO2 = 0
                O3 = 0
                SO3 = 0
                SHP = 0
                OTP = 0

                Try
                    ds_DataLoad.Tables("Payroll").Rows.Clear()
                Catch ex As Exception

                End Try
                ' SHP takes the Amount of income code A1 for this person, company, month, period
                ' "01" and year; Format with "00" pads month 3 to "03", and only the first row is
                ' used if several match.
                sqlStr = " SELECT   PRT_Payment.Amount    FROM    PRT_Payment INNER JOIN  PR_ConfigIncome ON  PRT_Payment.IncomeAuto =  PR_ConfigIncome.IncomeAuto  Where PRT_Payment.IncomeAuto= 'A1' " & _
                    "  and  (PR_ConfigIncome.ID_Company = " & LoginTime.ID_Company & " ) AND (PRT_Payment.PersonID = " & dr("PersonID") & _
                    ") AND (PRT_Payment.PayMonth = '" & Format(Val(M_), "00") & "') AND (PRT_Payment.payPeriod = '" & Format(Val(1), "00") & "') AND  (PRT_Payment.payYear = '" & Format(Val(Y_), "00") & "')  "

                da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Payroll", False)
                If ds_DataLoad.Tables("Payroll").Rows.Count > 0 Then
                    ' Appending "" turns a DBNull Amount into an empty string, which Val reads as
                    ' 0.
                    SHP = Val(ds_DataLoad.Tables("Payroll").Rows(0)("Amount") & "")
                End If
                'SHP

                Try
                    ds_DataLoad.Tables("Payroll").Rows.Clear()
                Catch ex As Exception

                End Try
                ' OTP sums income codes A2 to A7; SUM without GROUP BY returns one row even with
                ' no match, holding NULL, which the & "" and Val below turn into 0.
                sqlStr = " SELECT  sum( PRT_Payment.Amount ) as Total   FROM    PRT_Payment INNER JOIN  PR_ConfigIncome ON  PRT_Payment.IncomeAuto =  PR_ConfigIncome.IncomeAuto  Where PRT_Payment.IncomeAuto in ('A2','A3','A4','A5','A6','A7')" & _
                    "   and  (PR_ConfigIncome.ID_Company = " & LoginTime.ID_Company & " ) AND (PRT_Payment.PersonID = " & dr("PersonID") & _
                    ") AND (PRT_Payment.PayMonth = '" & Format(Val(M_), "00") & "') AND (PRT_Payment.payPeriod = '" & Format(Val(1), "00") & "') AND  (PRT_Payment.payYear = '" & Format(Val(Y_), "00") & "')  "

                da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Payroll", False)
                If ds_DataLoad.Tables("Payroll").Rows.Count > 0 Then
                    OTP = Val(ds_DataLoad.Tables("Payroll").Rows(0)("Total") & "")
                End If

                TypeProcess = ""

                cExecute.sqlParameter_Value("@p1", "I", Y_)
                cExecute.sqlParameter_Value("@p2", "I", M_)
                ' Group product IDs are 0 and TypeID is the literal "Payroll", the marker the
                ' later UPDATE selects by.
                cExecute.sqlParameter_Value("@p3", "NM", 0)
                cExecute.sqlParameter_Value("@p4", "NM", 0)
                cExecute.sqlParameter_Value("@p5", "NV", "Payroll")
                cExecute.sqlParameter_Value("@p6", "NM", dr("PersonID"))
                cExecute.sqlParameter_Value("@p7", "F", H1)
                cExecute.sqlParameter_Value("@p8", "F", SH1)
                cExecute.sqlParameter_Value("@p9", "F", H2)
                cExecute.sqlParameter_Value("@p10", "F", SH2)
                cExecute.sqlParameter_Value("@p11", "F", H3)
                cExecute.sqlParameter_Value("@p12", "F", SH3)
                cExecute.sqlParameter_Value("@p13", "F", O1)
                cExecute.sqlParameter_Value("@p14", "F", SO1)
                cExecute.sqlParameter_Value("@p15", "F", O2)
                cExecute.sqlParameter_Value("@p16", "F", SO2)
                cExecute.sqlParameter_Value("@p17", "F", O3)
                cExecute.sqlParameter_Value("@p18", "F", SO3)
                cExecute.sqlParameter_Value("@p19", "NV", TypeProcess)
                cExecute.sqlParameter_Value("@p20", "F", SHP)
                cExecute.sqlParameter_Value("@p21", "F", OTP)
                ' TypeEmp and the lowest Cm1 and Cm2 come from the grouping query above.
                cExecute.sqlParameter_Value("@p22", "NV", dr("TypeProcessSalary"))
                cExecute.sqlParameter_Value("@p23", "NV", dr("Cm1"))
                cExecute.sqlParameter_Value("@p24", "NV", dr("Cm2"))
                cExecute.ExecuteNonQuery()

            Next
            ' Commits only after every person has been inserted.
            cExecute.Commit()
        Catch ex As Exception
            ' Rolls back all inserts, sets the flag that stops Button2_Click and shows the error
            ' text.
            cExecute.Rollback()
            payrollCalFailed = True
            MsgBox("error:" & ex.Message)
        End Try

        '-----------------------------------------------


        xgp1.Visible = False
        ' The progress panels are hidden after both success and failure.
        xgp2.Visible = False


    End Sub

    ' กรณีคนงาน M แต่กะOT ประมาณมีหลายกะ W First รอบ M แต่กะ W ประมาณ กรณีนี้คือจำแนก W and O มา 
    Public Sub Cal_Payroll_TypeEMP_M()
        'อ่าน Direct แล้วนำค่า W and O To M ช่อง SHP And OTP for cal ค่าอื่นๆ

        Dim ds_Temp As New DataSet
        ' The separate dataset and adapter hold each person's detail rows so they can be written
        ' back without touching ds_Table.
        Dim da_Temp As New Mydata(adoConn, "", "")
        XtraProgressBar1.BarValue = 0

        Me.xgp1.Visible = True
        Me.xgp2.Visible = True
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0

        Dim dr, drCK, drl, drd As DataRow
        Dim Y_, M_, TypeProcess As String
        ' W1, O1 and SP, OP below are the grouped sums per person, while W2 and O2 hold the
        ' surplus to spread.
        Dim SHP, OTP, W1, W2, W3, O1, O2, O3, TempW, TempO, L1, L2, Manday, AVG_C1 As Double
        Dim DP1, R2 As DateTime

        Dim cExec As New connExecute("")

        Y_ = MccYear.Text
        M_ = mccMonth.Value
        Y_ = CStr(Val(Y_))
        M_ = CStr(Val(M_))


        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception

        End Try
        ' Per type M person: SP and OP sum SHP and OTP, which only the Payroll rows carry; W1 sums
        ' SH2 plus SH3 and O1 sums SO1 plus SO2 over all the person's rows.
        sqlStr = "SELECT PersonID, TypeEmp AS TypeProcessSalary, SUM(SHP) AS SP, SUM(OTP) AS OP, SUM(SH2 + SH3) AS W1, SUM(SO1 + SO2) AS O1 " & _
    " FROM  tmp_CostJob  Where   tmp_CostJob.Y_ = " _
        & Y_ & _
        "  and  tmp_CostJob.M_ = " & M_ & " and TypeEmp= 'M' " & _
    "   GROUP BY PersonID, TypeEmp "
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)

        Try
            PgBar(0) = ds_Table.Tables("PNT_Person").Rows.Count
            For Each dr In ds_Table.Tables("PNT_Person").Rows

                Application.DoEvents()
                PgBar(1) = PgBar(1) + 1


                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int(PgBar(1) / PgBar(0) * 100)
                    XtraProgressBar1.TextBegin = "Payroll AVG....    "
                    XtraProgressBar1.BarPerformStep(False)
                End If
                '-----------

                Try
                    ds_Table.Tables("TAP_DataTime").Clear()
                Catch ex As Exception

                End Try
                ' Only the first TAP_DataTime row of the person is checked for the "No cal(I/D)"
                ' marker.
                sqlStr = " SELECT   VelnoRio_Food  From TAP_DataTime  Where PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "TAP_DataTime", False)

                ' If the person has no TAP_DataTime row, this check is skipped.
                If ds_Table.Tables("TAP_DataTime").Rows.Count > 0 AndAlso Trim(ds_Table.Tables("TAP_DataTime").Rows(0)("VelnoRio_Food") & "") = "No cal(I/D)" Then
                    Try
                        ds_Table.Tables("CKDirec").Clear()
                    Catch ex As Exception

                    End Try
                    ' Looks for any 'In Direct' row of the person in the month; the Payroll row is
                    ' overwritten below only when none exists.
                    sqlStr = "SELECT PersonID , TypeEmp AS TypeProcessSalary, SUM(SHP) AS SP, SUM(OTP) AS OP, SUM(SH2 + SH3) AS W1, SUM(SO1 + SO2) AS O1 " & _
" FROM  tmp_CostJob  Where   personID=" & dr("PersonID") & " and  (TypeID = 'In Direct') and   tmp_CostJob.Y_ = " _
                    & Y_ & _
                    "  and  tmp_CostJob.M_ = " & M_ & " and TypeEmp= 'M' " & _
                    " GROUP BY PersonID, TypeEmp "
                    da_Table.GetDataset(ds_Table, sqlStr, "CKDirec", False)
                    If ds_Table.Tables("CKDirec").Rows.Count = 0 Then
                        ' This UPDATE runs in its own transaction and commits at once, apart from
                        ' the dataset updates further down.
                        cExec = New connExecute("")
                        cmdsqlStr = "Update tmp_CostJob set SHP=" & Val(dr("W1") & "") & ",OTP=" & Val(dr("O1") & "") & _
                            "  Where   personID=" & dr("PersonID") & " and " & _
                            " (TypeID = 'Payroll') and   tmp_CostJob.Y_ = " _
                    & Y_ & _
                    "  and  tmp_CostJob.M_ = " & M_ & " and TypeEmp= 'M'  "
                        cExec.sqlStr = cmdsqlStr
                        cExec.BeginTransaction()
                        cExec.cmdConnection()
                        cExec.Transaction()

                        cExec.ExecuteNonQuery()
                        cExec.Commit()

                        ' Setting SP to W1 and OP to O1 in memory means the surplus checks below
                        ' find nothing to spread for this person.
                        dr("SP") = Val(dr("W1") & "")
                        dr("OP") = Val(dr("O1") & "")
                    End If

                End If
                '-------------------------------------------------------
                If Val(dr("SP") & "") > Val(dr("W1") & "") And Val(dr("W1") & "") > 0 Then
                    W2 = Val(dr("SP") & "") - Val(dr("W1") & "")
                    'Update To SH for cal each work----------------------------------------
                    Try
                        ds_Temp.Tables("tmp_CostJob").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = "SELECT  *  FROM  tmp_CostJob  Where   personID=" & dr("PersonID") & " and  " & _
                       " ( SH2 >0 or SH3 >0 ) and    tmp_CostJob.Y_ = " _
                    & Y_ & _
                    "  and  tmp_CostJob.M_ = " & M_ & " and TypeEmp= 'M'   "
                    da_Temp.GetDataset(ds_Temp, sqlStr, "tmp_CostJob", False)

                    For Each drl In ds_Temp.Tables("tmp_CostJob").Rows
                        AVG_C1 = Val(drl("SH2") & "") + Val(drl("SH3") & "")
                        If AVG_C1 > 0 Then

                            ' Each row's share is its SH2 plus SH3 over W1, times W2: with SP 1200
                            ' and W1 1000, W2 is 200, and a row with 250 gets 250 / 1000 * 200 =
                            ' 50 in AVGWork.
                            AVG_C1 = AVG_C1 / Val(dr("W1") & "")
                            AVG_C1 = AVG_C1 * W2
                            ' The share is formatted with CkDigi before it is stored.
                            drl("AVGWork") = Format(AVG_C1, CkDigi)
                        End If
                    Next

                    ' Writes the changed AVGWork values back to tmp_CostJob.
                    da_Temp.Update(ds_Temp, "tmp_CostJob")
                End If
                If Val(dr("OP") & "") > Val(dr("O1") & "") Then
                    ' Overtime follows the same rule: O2 = OP minus O1, spread over rows with SO1
                    ' or SO2 by their share of O1 into AVGOT.
                    O2 = Val(dr("OP") & "") - Val(dr("O1") & "")
                    'Update To SH for cal each work----------------------------------------
                    Try
                        ds_Temp.Tables("tmp_CostJob").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = "SELECT  *  FROM  tmp_CostJob  Where   personID=" & dr("PersonID") & " and  " & _
                       " ( SO1 > 0 or SO2 > 0 ) and    tmp_CostJob.Y_ = " _
                    & Y_ & _
                    "  and  tmp_CostJob.M_ = " & M_ & " and TypeEmp= 'M'   "
                    da_Temp.GetDataset(ds_Temp, sqlStr, "tmp_CostJob", False)

                    For Each drd In ds_Temp.Tables("tmp_CostJob").Rows
                        AVG_C1 = Val(drd("SO1") & "") + Val(drd("SO2") & "")
                        If AVG_C1 > 0 Then

                            AVG_C1 = AVG_C1 / Val(dr("O1") & "")
                            AVG_C1 = AVG_C1 * O2
                            drd("AVGOT") = Format(AVG_C1, CkDigi)
                        End If
                    Next

                    da_Temp.Update(ds_Temp, "tmp_CostJob")

                End If


            Next
        Catch ex As Exception
            ' Errors here are only reported: updates already written for earlier persons stay in
            ' place and payrollCalFailed is not changed.
            MsgBox("error:" & ex.Message)
        End Try

        xgp1.Visible = False
        xgp2.Visible = False

    End Sub


#End Region

End Class
