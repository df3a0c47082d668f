' Manages profit-sharing amounts on a form with two grids. The upper grid shows the rate table
' TAM_Profit_Sharing for a chosen year and month, which can be imported, exported or deleted; the
' lower grid shows per-person results in TAP_Profit_Sharing for a year, month and period. Cal
' builds those results: it loads the people in scope and replaces the period's stored rows. For
' each eligible person it takes the rate that matches their Cmb5Code, prorates it for joining or
' resigning inside the ccb1–ccb2 range, and deducts percentages for lateness and absence plus a
' per-minute amount for leave. Every query fills a table of the one shared ds_Table, so each
' loader clears its table first and later steps read what earlier ones loaded.
Imports Janus.Windows.GridEX

Public Class frmProfitSharing
    ''' <summary>
    ''' Shared by all loaders and by Cal: holds TAM_Month, TAM_Profit_Sharing, TAP_Profit_Sharing,
    ''' PNT_Person, ProfitSharing, Resign and TAM_TimeDay, each filled by name through da_Table.
    ''' </summary>
    Public ds_Table As New DataSet
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ckcomboEmp As Boolean
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim dr As DataRow
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Sub Load_Data()
        Dim idM As String = ""
        Try
            ' The table does not exist in ds_Table until the first fill, so Tables(...) gives
            ' Nothing and the Clear fails; the empty Catch lets the first call go on and fill it.
            ds_Table.Tables("TAM_Profit_Sharing").Clear()
        Catch ex As Exception

        End Try
        If mccMonth.Text <> "" Then
            idM = mccMonth.Value
        Else

            ' With no month chosen the query filters on M_ = 0 rather than dropping the month
            ' condition.
            idM = "0"
        End If


        sqlStr = " SELECT * from  TAM_Profit_Sharing     "
        sqlStr &= " Where Y_=" & ccmYear.Value.Year
        sqlStr &= " and M_  =  " & Val(idM & "")
        sqlStr &= " Order by  Code_  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Profit_Sharing", False)

        grd_Detail.SetDataBinding(ds_Table, "TAM_Profit_Sharing")
    End Sub
    ''' <summary>
    ''' Loads the computed results for the year in CP1, month in CP2 and period in CP3, and is
    ''' re-run whenever CP2 or CP3 changes and after Cal.
    ''' </summary>
    Sub Load_Data2()
        ' Without both a month and a period the filter below cannot be built, so the grid keeps
        ' its previous contents.
        If CP2.Text.Trim = "" Then Exit Sub
        If CP3.Text.Trim = "" Then Exit Sub
        ' Unbinding before the table is cleared keeps the grid from reacting to rows removed
        ' underneath it.
        grdProfit_Sharing.DataSource = Nothing

        Dim cmb2 As String = ""

        Try
            ds_Table.Tables("TAP_Profit_Sharing").Clear()
        Catch ex As Exception

        End Try

        ' The filter starts with "and", so it relies on L_Wh having already opened the WHERE
        ' clause that limits the person scope.
        cmb2 &= "  and  TAP_Profit_Sharing.Profit_Year=" & CP1.Value.Year & " and TAP_Profit_Sharing.Profit_Month  =  " & CP2.Value & " and  TAP_Profit_Sharing.Profit_Period  =  " & Val(CP3.Text & "")

        sqlStr = "SELECT   TAP_Profit_Sharing.*  ,PNT_Person.TypeProcessSalary,  PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name_Surname,PNM_Cmb1.Cmb1NameE ,PNM_Cmb2.Cmb2Code  ,PNM_Cmb3.Cmb3Code ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameE ,PNM_Cmb4.Cmb4NameE ,PNM_Cmb5.Cmb5NameE ,PNM_Cmb6.Cmb6NameE ,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name_SurnameT,PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2Code  ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT  ,PNM_Cmb5.Cmb5Code ,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT   "
        ' sqlForm and L_Wh are the same pieces Load_person uses, so the results list and the
        ' people Cal processes come from the same person scope.
        sqlStr &= M_Declared.LoginTime.sqlForm
        sqlStr &= "   INNER JOIN   TAP_Profit_Sharing ON  PNT_Person.PersonID =  TAP_Profit_Sharing.PersonID      "
        sqlStr &= M_Declared.LoginTime.L_Wh
        sqlStr &= cmb2
        sqlStr &= " Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Profit_Sharing", False)
        grdProfit_Sharing.SetDataBinding(ds_Table, "TAP_Profit_Sharing")
    End Sub
    ''' <summary>
    ''' Sets every date picker to today, binds both month combos to the one TAM_Month table, and
    ''' shows the rates for the current year.
    ''' </summary>
    Private Sub frmExportExcel_SolleVik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        ccmYear.Value = Now
        ccb1.Value = Now
        ccb2.Value = Now
        CP1.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)

        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        CP2.SetDataBinding(ds_Table, "TAM_Month")

        Load_Data()
        ' These columns belong to the designer layout of grdProfit_Sharing, so the captions can be
        ' set before any result data is bound.
        grdProfit_Sharing.Tables(0).Columns("Cmb1NameT").Caption = "" & M_Declared.LoginTime.L_Cmb1 & ""
        grdProfit_Sharing.Tables(0).Columns("Cmb2NameT").Caption = "" & M_Declared.LoginTime.L_Cmb2 & ""
        grdProfit_Sharing.Tables(0).Columns("Cmb3NameT").Caption = "" & M_Declared.LoginTime.L_Cmb3 & ""
        grdProfit_Sharing.Tables(0).Columns("Cmb4NameT").Caption = "" & M_Declared.LoginTime.L_Cmb4 & ""
        grdProfit_Sharing.Tables(0).Columns("Cmb5NameT").Caption = "" & M_Declared.LoginTime.L_Cmb5 & ""
        grdProfit_Sharing.Tables(0).Columns("Cmb6NameT").Caption = "" & M_Declared.LoginTime.L_Cmb6 & ""

        ' The leave columns L2 and L3 take their captions from the same Leave entries whose sums
        ' Cal stores in them.
        grdProfit_Sharing.Tables(0).Columns("L2").Caption = M_Declared.LoginTime.Leave(2)
        grdProfit_Sharing.Tables(0).Columns("L3").Caption = M_Declared.LoginTime.Leave(3)
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm_Export As New frmExportProcess
        ' Copy is needed because a DataTable can belong to only one DataSet; adding the original
        ' would fail while ds_Table still owns it.
        frm_Export.ds_.Tables.Add(ds_Table.Tables("TAM_Profit_Sharing").Copy)
        frm_Export.gdxExport = grd_Detail
        frm_Export.Old_DaTA_ = "Export Excel"
        frm_Export.New_DaTA_ = Me.Name
        frm_Export.ShowDialog()
        frm_Export.Dispose()
    End Sub

    ''' <summary>
    ''' The import dialog is modal, so Load_Data runs only after it closes and then shows whatever
    ''' it imported.
    ''' </summary>
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        Dim frm As New frmImportProfitSharing
        frm.ShowDialog()
        Call Load_Data()
    End Sub

    Private Sub mccMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.Click

    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Call Load_Data()
    End Sub

    ''' <summary>
    ''' Deletes all rate rows for the chosen year and month, after a confirmation, then refreshes
    ''' the grid and logs the action.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If mccMonth.Text.Trim = "" Then
            MessageBox.Show("กรุณาเลือกเดือน ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        ' The log entry below is written only when the delete succeeded.
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                sqlStr = " Delete from  TAM_Profit_Sharing     "
                sqlStr &= " Where Y_=" & ccmYear.Value.Year
                sqlStr &= " and M_  =  " & mccMonth.Value
                cExecute.sqlStr = sqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' On failure the transaction is rolled back and the sub exits before the refresh,
                ' so the grid still shows the undeleted rows.
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End Try
            Call Load_Data()
            ' The log's old value is the current year and month at deletion time; the new value
            ' names the year and month that were deleted.
            Old_DaTA = "" & Format(Now, "yyyy/MMM") & ""

            New_DaTA = " ปี  " & ccmYear.Value.Year & " เดือน " & mccMonth.Text
            ModulLogFile.UpdateLogfile("Delete  Profit Sharing", Old_DaTA, New_DaTA, "")
        End If
    End Sub

    ''' <summary>
    ''' Passes the selected year, month text and period to the payroll transfer dialog; all three
    ''' must be chosen before it opens.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If CP1.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.ปี, TMsg.คำเตือน)
            Exit Sub
        End If
        If CP2.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.เดือน, TMsg.คำเตือน)
            Exit Sub
        End If
        If CP3.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.งวด, TMsg.คำเตือน)
            Exit Sub
        End If
        Dim frm As New FrmSenTopayroll
        frm.Y_ = CP1.Value
        frm.M_ = CP2.Text
        frm.P_ = CP3.Text
        frm.Case_ = 116
        frm.ShowDialog()
    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles G3.Enter

    End Sub

    ''' <summary>
    ''' G3 and G4 hold the processing inputs; they are shown here and hidden again after processing
    ''' or on cancel.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        G3.Visible = True
        G4.Visible = True
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If CP2.Text.Trim = "" Then
            MessageBox.Show("กรุณาเลือกเดือน ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        If CP3.Text.Trim = "" Then
            MessageBox.Show("กรุณาเลือกงวด ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' The confirmation repeats the year, month, period and the ccb1–ccb2 date range, so the
        ' user can check the inputs Cal will use.
        If MessageBox.Show("คุณต้องการที่จะประมวลผล ปี " & CP1.Value.Year & " เดือน " & CP2.Text & " งวด " & CP3.Text & vbCr & "ระหว่างวันที่ " & Format(ccb1.Value, "dd/MMM/yyyy") & "   " & Format(ccb2.Value, "dd/MMM/yyyy") & " ใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then

            Me.Enabled = False
            Try
                ' The Finally re-enables the form even when Cal throws; in that case the exception
                ' continues up and the reload and panel hiding below do not run.
                Call Cal()
            Finally
                Me.Enabled = True
            End Try
            Call Load_Data2()
            G3.Visible = False
            G4.Visible = False
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        G3.Visible = False
        G4.Visible = False
    End Sub

    ''' <summary>
    ''' Builds TAP_Profit_Sharing rows for the year in CP1, month in CP2 and period in CP3 over the
    ''' ccb1–ccb2 date range, with one row per person who passes the Cmb3Code check.
    ''' </summary>
    Sub Cal()
        Dim k1 As String = "#,##0"
        Call Load_person()

        Dim ldr As DataRow
        Dim ed As Integer
        Dim MaxH_M As Integer
        Dim LateC As Double
        Dim LateM As Double
        Dim Absent As Double
        Dim AbsentPer As Double
        Dim L2 As Double
        Dim L3 As Double
        Dim Money_ As Double
        Dim Money_Net As Double
        Dim Memo_ As String
        Dim CourseT1 As Decimal
        Dim MONEY_P As Double

        Dim aP(2) As Long
        ckTE()
        aP(0) = 0
        aP(1) = 0
        aP(2) = 0
        XtraProgressBar1.BarValue = 0
        ' aP(0) is the person total and aP(1) the running count, together giving the progress
        ' percentage.
        aP(0) = ds_Table.Tables("PNT_Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        ' A starting value only; each person's value is reset below from HP_M or HP_D before it is
        ' used.
        MaxH_M = 480
        Dim TotalDec As Double
        Try
            ds_Table.Tables("ProfitSharing").Clear()
        Catch ex As Exception

        End Try
        ' Rates for the month are read once into ProfitSharing and then looked up per person by
        ' code.
        sqlStr = " SELECT * from  TAM_Profit_Sharing     "
        sqlStr &= " Where Y_ = " & CP1.Value.Year & " and M_  = " & CP2.Value
        sqlStr &= " Order by  Code_  "
        da_Table.GetDataset(ds_Table, sqlStr, "ProfitSharing", False)
        '***************************************************************
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' Existing results for the period are deleted and committed before the loop, so a re-run
        ' replaces them; rows inserted before a failure part-way through remain.
        sqlStr = " Delete from  TAP_Profit_Sharing     "
        sqlStr &= " Where Profit_Year=" & CP1.Value.Year & " and Profit_Month  =  " & CP2.Value & " and  Profit_Period  =  " & Val(CP3.Text & "")
        cExecute.sqlStr = sqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        cExecute.Close()
        '*************Loop Table  PNT_Person **************************

        For Each dr As DataRow In ds_Table.Tables("PNT_Person").Rows
            ed = 0

            Memo_ = ""
            '***********************************************************************************************
            aP(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If aP(1) Mod 10 <> 0 Then
                    XtraProgressBar1.BarValue = Int((aP(1) / aP(0)) * 100)
                End If
            End If
            ' DoEvents lets the progress bar repaint. The form is disabled while the loop runs, so
            ' other clicks on it do not run during the loop.
            System.Windows.Forms.Application.DoEvents()
            '*****************************************************
            If Val(dr("Cmb3Code") & "") = 0 Or Val(dr("Cmb3Code") & "") >= 8 Then
                GoTo Termi
            End If

            Money_ = 0
            CourseT1 = 0
            ' TotalDec must start at zero for each person because the absence and leave deductions
            ' below add to it, and the lateness step assigns it only when there is a lateness
            ' percentage.
            TotalDec = 0
            '****************************
            Dim dvPR As New DataView(ds_Table.Tables("ProfitSharing"))
            ' The first rate row whose Code_ equals the person's Cmb5Code gives the full amount;
            ' with no match the amount stays 0.
            dvPR.RowFilter = "Code_='" & dr("Cmb5Code") & "'"
            If dvPR.Count > 0 Then
                Money_ = Val(dvPR(0)("Money_") & "")

            End If
            CourseT1 = Money_
            If dr("StartDate") >= ccb1.Value.Date And dr("StartDate") < ccb2.Value.Date Then
                ' Joining inside the range prorates by days from the start date to ccb2, counting
                ' both ends: range 1st to 30th with a start on the 10th gives ed = 21, and a rate
                ' of 3000 gives 3000 / 30 * 21 = 2100.
                ed = DateDiff(DateInterval.Day, CDate(dr("StartDate")), ccb2.Value.Date) + 1
                Memo_ = "เข้า ระหว่างงวด = " & ed
                CourseT1 = Money_ / 30 * ed

            End If

            Try
                ds_Table.Tables("Resign").Clear()
            Catch ex As Exception

            End Try
            ' Only resign records with ResignStatus 0 are read, newest first, so Rows(0) below is
            ' the latest one.
            sqlStr = " Select  *  FROM  PNT_Resign  Where  ResignStatus=0 and   PersonID=" & dr("PersonID")
            sqlStr &= " order by Resigndate Desc "

            da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)

            If ds_Table.Tables("Resign").Rows.Count > 0 Then
                If ds_Table.Tables("Resign").Rows(0).Item("Resigndate") >= ccb1.Value.Date And ds_Table.Tables("Resign").Rows(0).Item("Resigndate") < ccb2.Value.Date Then
                    ' Leaving inside the range overrides any joining proration; days run from ccb1
                    ' up to but not including the resign date, so a resign on the 16th with ccb1
                    ' on the 1st gives ed = 15 and 3000 / 30 * 15 = 1500.
                    ed = DateDiff(DateInterval.Day, ccb1.Value.Date, CDate(ds_Table.Tables("Resign").Rows(0).Item("Resigndate")))
                    Memo_ = "ออก ระหว่างงวด = " & ed
                    CourseT1 = Money_ / 30 * ed

                End If

            End If

            '******************************************************************************************
            Money_ = Format(Money_, k1)
            CourseT1 = Format(CourseT1, k1)


            Try
                ds_Table.Tables("TAM_TimeDay").Clear()
            Catch ex As Exception

            End Try
            ' An aggregate with no GROUP BY returns one row even with no matching days; the sums
            ' are then null and Val(... & "") turns them into 0.
            sqlStr = "SELECT Sum(Late_TimeIn) as LateM ,Sum(C_Late) as LateC  ,Sum(C_DayAbs_D) as Absent   ,Sum(LeaveI2+LeaveD2 ) as L2  ,Sum(LeaveI3+LeaveD3+LeaveI5+LeaveD5) as L3  FROM TAM_TimeDay   Where  PersonID=" & dr("Personid") & " and    WorkDay between '" & M_Num.ConvertDate(ccb1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb2.Value) & "'"
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_TimeDay", False)
            If ds_Table.Tables("TAM_TimeDay").Rows.Count > 0 Then
                ' The divisor that turns the absence sum into days depends on whether the person's
                ' TypeProcessSalary is "M".
                If dr("TypeProcessSalary") = "M" Then
                    MaxH_M = M_Declared.LoginTime.HP_M
                Else
                    MaxH_M = M_Declared.LoginTime.HP_D
                End If
                LateC = 0
                LateM = 0
                Money_Net = 0
                MONEY_P = 0

                LateC = Val(ds_Table.Tables("TAM_TimeDay").Rows(0).Item("LateC") & "")
                LateM = Val(ds_Table.Tables("TAM_TimeDay").Rows(0).Item("LateM") & "")
                ' Lateness percentage: none if count is at most 5 and minutes at most 90;
                ' otherwise 25 above 120 minutes, 15 above 90 minutes, else 10 for more than 5
                ' late marks. LateC 3 with LateM 100 gives 15; LateC 7 with LateM 40 gives 10.
                If LateC <= 5 And LateM <= 90 Then
                    MONEY_P = 0

                Else
                    If LateM > 120 Then
                        MONEY_P = 25
                    Else
                        If LateM > 90 Then
                            MONEY_P = 15
                        Else
                            If LateC > 5 Then
                                MONEY_P = 10
                            Else

                            End If
                        End If
                    End If

                End If

                '**************************************************************
                Absent = 0
                ' The absence sum divided by MaxH_M is a number of days, rounded to two decimals;
                ' 1 up to under 2 days deducts 50%, 2 or more deducts 100%. A sum of 960 with
                ' MaxH_M 480 gives 2.00, which deducts 100%.
                Absent = Val(ds_Table.Tables("TAM_TimeDay").Rows(0).Item("Absent") & "") / MaxH_M
                Absent = Format(Absent, "#.00")
                AbsentPer = 0
                If Absent >= 1 And AbsentPer < 2 Then
                    AbsentPer = 50
                End If
                If Absent >= 2 Then
                    AbsentPer = 100
                End If

                L2 = Val(ds_Table.Tables("TAM_TimeDay").Rows(0).Item("L2") & "")
                L3 = Val(ds_Table.Tables("TAM_TimeDay").Rows(0).Item("L3") & "")
                '******************************************************************************
                If MONEY_P > 0 Then

                    ' Each deduction is rounded on its own with k1 before it is added, and the
                    ' memo records the same rounded figure.
                    TotalDec = Format(CourseT1 * (MONEY_P / 100), k1)
                    Memo_ &= " หักสาย " & MONEY_P & " % = " & Format(CourseT1 * (MONEY_P / 100), k1)
                End If
                If AbsentPer > 0 Then

                    TotalDec += Format(CourseT1 * (AbsentPer / 100), k1)
                    Memo_ &= " หักขาดงาน " & AbsentPer & " % = " & Format(CourseT1 * (AbsentPer / 100), k1)
                End If

                If L2 + L3 > 0 Then
                    ' Leave is charged per minute at the prorated amount / 30 / 8 / 60: with 2100
                    ' and 120 leave minutes, 2100 / 14400 * 120 = 17.5, which rounds to 18.
                    TotalDec += Format(((CourseT1 / 30 / 8 / 60)) * (L2 + L3), k1)
                    Memo_ &= " หักลา " & (L2 + L3) & " นาที = " & Format(((CourseT1 / 30 / 8 / 60)) * (L2 + L3), k1)
                End If
                Money_Net = Format(CourseT1 - TotalDec, k1)
                ' Deductions can exceed the prorated amount, for example 100% absence plus a
                ' lateness percentage, so the net is held at zero.
                If Money_Net < 0 Then
                    Money_Net = 0
                End If
                cExecute = New connExecute("")
                Try
                    cExecute.BeginTransaction()
                    cmdsqlStr = "Insert into TAP_Profit_Sharing  (PersonID, Profit_Year, Profit_Month, Profit_Period  ,LateC,LateM ,TDate ,LatePer , Absent, AbsentPer ,L2,L3  ,Money_  ,Money_NET  ,Memo_  ,CounTP,Money_NET2,TotalDec ) "
                    ' The placeholders are positional, so the sqlParameter_Value calls must stay
                    ' in column order; as written, @p13 fills Money_, @p14 fills Money_NET, @p16
                    ' fills CounTP and @p17 fills Money_NET2.
                    cmdsqlStr &= " Values (?,?,?,?,? ,?,?,?,?,?  ,?,?,?,?,?   ,?,? ,? ) "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.sqlParameter_Value("@p1", "NM", dr("PersonID"))
                    cExecute.sqlParameter_Value("@p2", "I", CP1.Value.Year)
                    cExecute.sqlParameter_Value("@p3", "I", CP2.Value)
                    cExecute.sqlParameter_Value("@p4", "I", Val(CP3.Text & ""))
                    cExecute.sqlParameter_Value("@p5", "I", Val(ds_Table.Tables("TAM_TimeDay").Rows(0).Item("LateC") & ""))
                    cExecute.sqlParameter_Value("@p6", "I", Val(ds_Table.Tables("TAM_TimeDay").Rows(0).Item("LateM") & ""))
                    cExecute.sqlParameter_Value("@p7", "NV", Format(ccb1.Value, "dd/MMM/yyyy") & "-" & Format(ccb2.Value, "dd/MMM/yyyy"))

                    cExecute.sqlParameter_Value("@p8", "I", MONEY_P)
                    cExecute.sqlParameter_Value("@p9", "F", Absent)
                    cExecute.sqlParameter_Value("@p10", "NM", AbsentPer)
                    cExecute.sqlParameter_Value("@p11", "F", L2)
                    cExecute.sqlParameter_Value("@p12", "F", L3)
                    cExecute.sqlParameter_Value("@p13", "F", Money_Net)
                    cExecute.sqlParameter_Value("@p14", "F", Money_)

                    cExecute.sqlParameter_Value("@p15", "NV", Memo_)
                    cExecute.sqlParameter_Value("@p16", "F", ed)
                    cExecute.sqlParameter_Value("@p17", "F", CourseT1)
                    cExecute.sqlParameter_Value("@p18", "F", TotalDec)


                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception

                End Try

                cExecute.Close()

            End If

Termi:
        Next

        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Loads the people in scope, with StartDate, TypeProcessSalary, Cmb3Code and Cmb5Code that Cal
    ''' needs, into PNT_Person.
    ''' </summary>
    Sub Load_person()
        Dim statuS_ As String = ""

        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception

        End Try
        ' statuS_ is blank, so the person scope comes only from sqlForm and L_Wh.
        statuS_ = "  "
        sqlStr = "SELECT  PNT_Person.StartDate, PNT_Person.TypeProcessSalary,  PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name_Surname,PNM_Cmb1.Cmb1NameE ,PNM_Cmb2.Cmb2Code  ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameE ,PNM_Cmb4.Cmb4NameE ,PNM_Cmb5.Cmb5NameE ,PNM_Cmb6.Cmb6NameE ,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name_SurnameT,PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2Code  ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5Code,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT  ,PNM_Cmb6.Cmb6Code  ,PNM_Cmb3.Cmb3Code   "
        sqlStr &= M_Declared.LoginTime.sqlForm
        sqlStr &= "    "
        sqlStr &= M_Declared.LoginTime.L_Wh
        sqlStr &= statuS_
        sqlStr &= " Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)

    End Sub

    Private Sub CP3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CP3.SelectedIndexChanged
        Call Load_Data2()
    End Sub

    Private Sub CP2_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CP2.CloseUp
        Call Load_Data2()
    End Sub

    Private Sub CP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CP2.Click

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The table exists only after Load_Data2 has run once, so before that there is nothing to
    ''' export.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If ds_Table.Tables("TAP_Profit_Sharing") Is Nothing Then Exit Sub
        Dim frm_Export As New frmExportProcess
        frm_Export.ds_.Tables.Add(ds_Table.Tables("TAP_Profit_Sharing").Copy)
        frm_Export.gdxExport = grdProfit_Sharing
        frm_Export.Old_DaTA_ = "Export Excel"
        frm_Export.New_DaTA_ = Me.Name
        frm_Export.ShowDialog()
        frm_Export.Dispose()
    End Sub
End Class
