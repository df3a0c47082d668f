' Records a worked quantity for a job against a year, month and period. It prices that quantity
' from the job's configured bands, saves it to TAP_Cal_Sys, and lists or deletes the saved rows in
' a grid. The selections cascade: picking a Cmb1 entry in mcc_job reloads the Cmb5 list and the
' grid, picking a Cmb5 entry in mcc_job1 loads its job names, and picking a job in mcc_Name fills
' its unit. Typing a quantity or changing CMBjob4 calls LoadCal, which writes the price into
' txtSum and a formula into txtNote, and Button1 then inserts those values. All query results go
' into named tables of the shared ds_Table, and each loader empties its own table before refilling
' it.
Imports System.Data.SqlClient
Imports Janus.Windows

Public Class frmCal_Sys
    ''' <summary>
    ''' Holds every result table of the form under a fixed name, such as TAM_Month, LoadCMB1,
    ''' LoadCMB5, LoadName, LoadData, LoadUnit_Job and LoadTAM_SetingCal; controls bind to these
    ''' tables by name, so a table name must stay the same in its loader and its binding.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Adapter used by the loaders; da_Ma is used only for the row check before a delete.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_Ma As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Fills the TAM_Month table that mccMonth binds to on load.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' CalId of the band picked by the single-band branch of LoadCal.
    ''' </summary>
    Dim calid As Integer
    Dim i As Double
    ''' <summary>
    ''' Rate and total from the last single-band match in LoadCal.
    ''' </summary>
    Dim chkBahtUnit As Double
    Dim chkSum As Double
    ''' <summary>
    ''' Order matters: the month table and the Cmb1 table are filled before they are bound, and
    ''' LoadCMB5 runs last but returns at once unless mcc_job already shows text.
    ''' </summary>
    Private Sub frmCal_Sys_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        gexTime.RootTable.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        ccmYear.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        LoadCMB1()
        mcc_job.SetDataBinding(ds_Table, "LoadCMB1")
        LoadCMB5()
    End Sub
    Public Sub LoadCMB5()
        ' The Cmb5 list depends on the chosen Cmb1 entry, so nothing loads until mcc_job has text.
        If mcc_job.Text = "" Then
            Exit Sub
        Else
            Try
                ' On the first call there is no LoadCMB5 table, so Tables returns Nothing and
                ' Clear throws; the empty Catch lets that case pass, and on later calls Clear
                ' removes the old rows so the new rows replace them instead of being appended.
                ds_Table.Tables("LoadCMB5").Clear()
            Catch ex As Exception
            End Try
            ' LoginTime.sqlForm supplies the FROM part and LoginTime.L_Wh the filter, so the Cmb5
            ' list follows whatever those shared strings hold; DISTINCT leaves one row per Cmb5
            ' entry.
            sqlStr = " SELECT DISTINCT  TAM_NameJob_Sys.cmb5ID,PNM_Cmb5.Cmb5NameT,PNM_Cmb5.Cmb5NameE   " & _
                    LoginTime.sqlForm & "" & _
                    " INNER JOIN    TAM_NameJob_Sys ON PNM_Cmb5.Cmb5ID = TAM_NameJob_Sys.cmb5ID " & _
                    "" & LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5NameT"
            da_Table.GetDataset(ds_Table, sqlStr, "LoadCMB5", False)
            ' The Cmb5 and job-name texts are cleared after rebinding, so the user must pick
            ' again, since an earlier choice may not belong to the new Cmb1 entry.
            mcc_job1.Text = ""
            mcc_job1.SetDataBinding(ds_Table, "LoadCMB5")
            mcc_Name.Text = ""
            mcc_job1.Text = ""

        End If
    End Sub
    ''' <summary>
    ''' Fills the Cmb1 list from people whose Cmb5 entry has jobs in TAM_NameJob_Sys, filtered by
    ''' LoginTime.L_Wh; it does not bind the list, and the caller binds mcc_job afterwards.
    ''' </summary>
    Public Sub LoadCMB1()
        Try
            ds_Table.Tables("LoadCMB1").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT DISTINCT PNM_Cmb1.Cmb1ID, PNM_Cmb1.Cmb1NameT, PNM_Cmb1.Cmb1NameE, PNM_Cmb1.Cmb1Code, PNM_Cmb5.Cmb5ID " & _
           " FROM         PNT_Person INNER JOIN    PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID INNER JOIN   " & _
       " PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID INNER JOIN    TAM_NameJob_Sys" & _
       " ON PNM_Cmb5.Cmb5ID = TAM_NameJob_Sys.cmb5ID " & LoginTime.L_Wh & ""

        da_Table.GetDataset(ds_Table, sqlStr, "LoadCMB1", False)

    End Sub
    ''' <summary>
    ''' Loads the job names for the chosen Cmb1 and Cmb5 pair; each display name is Name_Job
    ''' followed by its unit in brackets, for example Pack with unit Box shows as Pack(Box), and
    ''' Id_Job is the value the later lookups use.
    ''' </summary>
    Public Sub LoadName()
        ' Both ids are concatenated into the SQL as numbers, so both combos need a selection
        ' before the query can be built.
        If mcc_job.Text = "" Or mcc_job1.Text = "" Then
            Exit Sub
        Else
            Try
                ds_Table.Tables("LoadName").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT DISTINCT    TAM_NameJob_Sys.Name_Job + '(' + TAM_NameJob_Sys.Unit_Job + ')' AS NameT, " & _
                     "TAM_NameJob_Sys.Unit_Job, TAM_NameJob_Sys.Id_Job  " & _
                 "FROM         PNT_Person INNER JOIN     PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID INNER JOIN   " & _
                 "PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID INNER JOIN    TAM_NameJob_Sys " & _
                 "ON PNM_Cmb5.Cmb5ID = TAM_NameJob_Sys.cmb5ID where PNM_Cmb1.Cmb1ID =  " & mcc_job.Value & " and PNM_Cmb5.Cmb5ID =" & mcc_job1.Value

            da_Table.GetDataset(ds_Table, sqlStr, "LoadName", False)

            mcc_Name.SetDataBinding(ds_Table, "LoadName")
        End If
    End Sub
    ''' <summary>
    ''' Saves one calculated entry. It checks that every input is filled, then counts the rows
    ''' already saved for the same year, month, period and Cmb1 entry, and inserts only while that
    ''' count is below 10: with 9 rows a tenth is accepted, with 10 it is refused.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If txtNum.Text = "" Or ccmYear.Text = "" Or mccMonth.Text = "" Or ccmPeriod.Text = "" Or _
            mcc_job.Text = "" Or mcc_job1.Text = "" Or txt_Unit_Job.Text = "" Or CMBjob4.Text = "" Or txtSum.Text = "" Then
            MessageBox.Show("กรอกข้อมูลไม่ครบ", TMsg.ผลการทำงาน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try
            ds_Table.Tables("ckTAM_SetingCal").Clear()
        Catch ex As Exception
        End Try
        ' The period goes through Val here, so an empty or non-numeric period is compared as 0,
        ' while the insert below stores the trimmed text.
        sqlStr = " SELECT *  FROM  TAP_Cal_Sys  where YearJob = '" & ccmYear.Value.Year & "' and MonthJob = '" & mccMonth.Value & " ' and PeriodJob='" & Val(ccmPeriod.Text & "") & "' and cmb1Id =" & mcc_job.Value
        da_Table.GetDataset(ds_Table, sqlStr, "ckTAM_SetingCal", False)
        If ds_Table.Tables("ckTAM_SetingCal").Rows.Count < 10 Then
            If txtNum.Text <> "" And ccmYear.Text <> "" And mccMonth.Text <> "" And ccmPeriod.Text <> "" And _
               mcc_job.Text <> "" And mcc_job1.Text <> "" And txt_Unit_Job.Text <> "" And CMBjob4.Text <> "" And txtSum.Text <> "" Then
                ' A new connExecute is built for each save, and the calls run in this order:
                ' BeginTransaction, setting the SQL, cmdConnection, the parameters, Transaction,
                ' ExecuteNonQuery, Commit; any exception rolls back.
                cExecute = New connExecute("")
                Try
                    cExecute.BeginTransaction()
                    'เพิ่ม                                 
                    cmdsqlStr = "Insert Into TAP_Cal_Sys(Id_Job,YearJob,MonthJob,PeriodJob,cmb1Id,Volume,SumTotal,TypeJob,Note_)values(?,?,?,?,?,?,?,?,?)"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    ' The parameters fill the ? placeholders by position, so they must follow the
                    ' column order of the INSERT; Val turns an empty value into 0, Id_Job comes
                    ' from mcc_Name, SumTotal from the txtSum computed by LoadCal, and TypeJob
                    ' from the text of the CMBjob4 item.
                    cExecute.sqlParameter_Value("@p1", "NM", Val(mcc_Name.Value & ""))
                    cExecute.sqlParameter_Value("@p2", "V", ccmYear.Value.Year)
                    cExecute.sqlParameter_Value("@p3", "V", Trim(mccMonth.Value & ""))
                    cExecute.sqlParameter_Value("@p4", "V", Trim(ccmPeriod.Text & ""))
                    cExecute.sqlParameter_Value("@p5", "NM", Val(mcc_job.Value & ""))
                    cExecute.sqlParameter_Value("@p6", "NM", Val(txtNum.Text & ""))
                    cExecute.sqlParameter_Value("@p7", "F", Val(txtSum.Text & ""))
                    cExecute.sqlParameter_Value("@p8", "V", Trim(CMBjob4.SelectedItem & ""))
                    cExecute.sqlParameter_Value("@p9", "V", Trim(txtNote.Text & ""))

                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Only the quantity, sum and note are cleared, so the same year, period and
                    ' job stay selected for the next entry.
                    txtNum.Text = ""
                    txtNote.Text = ""
                    txtSum.Text = ""
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(ex.Message)
                End Try
            Else
                MessageBox.Show("ข้อมูลซ้ำ  ", TMsg.ผลการทำงาน, MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
            End If
            ' The grid is refreshed after the insert attempt, whether it committed or rolled back.
            LoadData()
        Else
            MessageBox.Show("บันทึกข้อมูลเกิน 10 ครั้ง /เดือน", TMsg.ผลการทำงาน, MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the grid with saved rows for the chosen year, month and period, adding a Cmb1
    ''' filter only when mcc_job has text. Rows with no Cmb1 match still appear with empty names,
    ''' but the EXISTS clause keeps only rows whose job's Cmb5 has at least one person passing
    ''' LoginTime.L_Wh.
    ''' </summary>
    Public Sub LoadData()
        Dim Wh_cmb1 As String = ""
        If mcc_job.Text <> "" Then
            Wh_cmb1 = " and TAP_Cal_Sys.cmb1Id= " & mcc_job.Value
        End If
        Try
            ds_Table.Tables("LoadData").Clear()
        Catch ex As Exception

        End Try
        ' Single quotes in the period text are doubled, so the text stays inside its SQL literal.
        sqlStr = " SELECT    TAP_Cal_Sys.YearJob, TAP_Cal_Sys.MonthJob, TAP_Cal_Sys.PeriodJob, PNM_Cmb1.Cmb1ID, PNM_Cmb1.Cmb1NameT, " & _
                 "PNM_Cmb1.Cmb1NameE, PNM_Cmb1.Cmb1Code, PNM_Cmb5.Cmb5ID, PNM_Cmb5.Cmb5NameT, PNM_Cmb5.Cmb5NameE, " & _
                 "TAM_NameJob_Sys.Name_Job, TAP_Cal_Sys.Volume, TAM_NameJob_Sys.Unit_Job, TAP_Cal_Sys.SumTotal, " & _
                 "TAP_Cal_Sys.TypeJob,  TAP_Cal_Sys.Note_ , TAP_Cal_Sys.SysId " & _
                 "    FROM  TAP_Cal_Sys LEFT JOIN TAM_NameJob_Sys ON TAP_Cal_Sys.Id_Job = TAM_NameJob_Sys.Id_Job " & _
                 "LEFT JOIN  PNM_Cmb5 ON TAM_NameJob_Sys.cmb5ID = PNM_Cmb5.Cmb5ID " & _
                 "left join PNM_Cmb1 ON PNM_Cmb1.Cmb1ID = TAP_Cal_Sys.cmb1Id  " & _
                 "where TAP_Cal_Sys.YearJob = '" & ccmYear.Value.Year & " ' AND TAP_Cal_Sys.MonthJob = '" & mccMonth.Value & " ' " & _
                 "AND TAP_Cal_Sys.PeriodJob = '" & Replace(ccmPeriod.Text, "'", "''") & "'   " & _
                 Wh_cmb1 & " and exists (select * from PNT_Person " & _
                 LoginTime.L_Wh & "   and PNT_Person.cmb5ID=TAM_NameJob_Sys.cmb5ID )" & _
                 " order by PNM_Cmb1.Cmb1NameT,TAM_NameJob_Sys.Name_Job,  TAM_NameJob_Sys.Unit_Job,TAP_Cal_Sys.Volume "
        ' The current row of gexTime supplies the SysId that Button3 deletes.
        da_Table.GetDataset(ds_Table, sqlStr, "LoadData", False)
        gexTime.SetDataBinding(ds_Table, "LoadData")
    End Sub
    ''' <summary>
    ''' Reloads the grid once year, month and period all have text; mccMonth_CloseUp does the same
    ''' when a month is picked, so a change to either filter refreshes the list.
    ''' </summary>
    Private Sub ccmPeriod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.TextChanged
        If ccmYear.Text <> "" And mccMonth.Text <> "" And ccmPeriod.Text <> "" Then
            LoadData()
        End If
    End Sub
    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        If ccmYear.Text <> "" And mccMonth.Text <> "" And ccmPeriod.Text <> "" Then
            LoadData()
        End If
    End Sub
    ''' <summary>
    ''' Prices the quantity in txtNum for the job in mcc_Name from its bands in TAM_SetingCal_Sys,
    ''' with CMBjob4 choosing the method; it writes the total to txtSum and a readable formula to
    ''' txtNote, and returns without touching them when the quantity is not numeric or an input is
    ''' empty.
    ''' </summary>
    Private Sub LoadCal()
        Dim CmtCal As String = CMBjob4.SelectedItem
        Dim tmpNum(), Num2 As Integer
        Dim tmpJobTo(), tmpBahtUnit() As Double
        ' This runs on every key release, so a partial or non-numeric entry must return here,
        ' before any arithmetic on txtNum.
        If Not IsNumeric(txtNum.Text) Then Exit Sub

        If txtNum.Text <> "" And ccmYear.Text <> "" And mccMonth.Text <> "" And ccmPeriod.Text <> "" And _
          mcc_job.Text <> "" And mcc_job1.Text <> "" And txt_Unit_Job.Text <> "" And txt_Unit_Job.Text <> "" And CMBjob4.Text <> "" Then

            Select Case CmtCal
                ' Single-band pricing: the first band whose JobStart to JobTo range holds the
                ' quantity sets the rate for the whole quantity. For example, 150 in a band from
                ' 101 to 200 at 3 gives 450 and the note 150*3; if no band holds the quantity, an
                ' error is shown and txtSum keeps its old value.
                Case "ช่วงเดียว"
                    If txtNum.Text <> "" And ccmYear.Text <> "" And mccMonth.Text <> "" And ccmPeriod.Text <> "" And _
         mcc_job.Text <> "" And mcc_job1.Text <> "" And txt_Unit_Job.Text <> "" And txt_Unit_Job.Text <> "" And CMBjob4.Text <> "" Then
                        Try
                            ds_Table.Tables("LoadTAM_SetingCal").Clear()
                        Catch ex As Exception

                        End Try
                        sqlStr = "  SELECT     TAM_SetingCal_Sys.CalId, TAM_SetingCal_Sys.JobStart, TAM_SetingCal_Sys.JobTo, " & _
                               "TAM_SetingCal_Sys.BahtUnit, TAM_NameJob_Sys.Id_Job, TAM_NameJob_Sys.cmb5ID, TAM_NameJob_Sys.Name_Job, " & _
                               "TAM_NameJob_Sys.Unit_Job, PNM_Cmb5.Cmb5NameT, PNM_Cmb5.Cmb5NameE " & _
                               " FROM  TAM_NameJob_Sys INNER JOIN   TAM_SetingCal_Sys ON " & _
                               "TAM_NameJob_Sys.Id_Job = TAM_SetingCal_Sys.Id_Job " & _
                               "LEFT OUTER JOIN    PNM_Cmb5 ON TAM_NameJob_Sys.cmb5ID = PNM_Cmb5.Cmb5ID " & _
                               " where TAM_NameJob_Sys.Id_Job = " & mcc_Name.Value
                        da_Table.GetDataset(ds_Table, sqlStr, "LoadTAM_SetingCal", False)
                        If ds_Table.Tables("LoadTAM_SetingCal").Rows.Count <> 0 Then
                            ReDim tmpNum(2)
                            For Each dr As DataRow In ds_Table.Tables("LoadTAM_SetingCal").Rows
                                If txtNum.Text >= dr("JobStart") And txtNum.Text <= dr("JobTo") Then
                                    chkBahtUnit = Val(dr("BahtUnit") & "")
                                    chkSum = txtNum.Text * chkBahtUnit
                                    txtSum.Text = chkSum
                                    txtNote.Text = txtNum.Text & "*" & chkBahtUnit
                                    ' Exit Sub stops at the first match, so the message after the
                                    ' loop appears only when no band contains the quantity.
                                    calid = dr("CalId")
                                    Exit Sub
                                End If
                                i = 1
                            Next
                            MessageBox.Show("ปริมาณมากกว่าที่ตั้งค่าไว้", TMsg.ผลการทำงาน, MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
                        Else
                            MessageBox.Show("ยังไม่ได้ตั้งค่า ปริมาณ : " & txtNum.Text & " งาน " & mcc_Name.Text, TMsg.ผลการทำงาน, MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
                        End If
                    Else
                        Exit Sub
                    End If
                ' Tiered pricing: the bands are read in JobStart, JobTo order, and each slice of
                ' the quantity is charged at its own band's rate. With bands up to 100 at 2, up to
                ' 200 at 3 and up to 300 at 4, a quantity of 250 gives 100*2 + (200-100)*3 +
                ' (250-200)*4 = 200 + 300 + 200 = 700, while 50 stays in the first band and gives
                ' 50*2 = 100.
                Case "แยกตามช่วง"
                    If txtNum.Text <> "" And ccmYear.Text <> "" And mccMonth.Text <> "" And ccmPeriod.Text <> "" And _
                mcc_job.Text <> "" And mcc_job1.Text <> "" And txt_Unit_Job.Text <> "" And txt_Unit_Job.Text <> "" And CMBjob4.Text <> "" Then
                        Try
                            ds_Table.Tables("LoadTAM_SetingCal").Clear()
                        Catch ex As Exception

                        End Try
                        sqlStr = "  SELECT     TAM_SetingCal_Sys.CalId, TAM_SetingCal_Sys.JobStart, TAM_SetingCal_Sys.JobTo, " & _
                                "TAM_SetingCal_Sys.BahtUnit, TAM_NameJob_Sys.Id_Job, TAM_NameJob_Sys.cmb5ID, TAM_NameJob_Sys.Name_Job, " & _
                                "TAM_NameJob_Sys.Unit_Job, PNM_Cmb5.Cmb5NameT, PNM_Cmb5.Cmb5NameE " & _
                                " FROM  TAM_NameJob_Sys INNER JOIN   TAM_SetingCal_Sys ON " & _
                                "TAM_NameJob_Sys.Id_Job = TAM_SetingCal_Sys.Id_Job " & _
                                "LEFT OUTER JOIN    PNM_Cmb5 ON TAM_NameJob_Sys.cmb5ID = PNM_Cmb5.Cmb5ID " & _
                                " where TAM_NameJob_Sys.Id_Job = " & mcc_Name.Value & " order by JobStart,JobTo"
                        da_Table.GetDataset(ds_Table, sqlStr, "LoadTAM_SetingCal", False)
                        If ds_Table.Tables("LoadTAM_SetingCal").Rows.Count <> 0 Then
                            Dim jj As Integer = ds_Table.Tables("LoadTAM_SetingCal").Rows.Count
                            ' After sorting, the last row holds the highest JobTo, so any quantity
                            ' above it has no band to price it and is refused before the loop
                            ' starts.
                            If txtNum.Text > ds_Table.Tables("LoadTAM_SetingCal").Rows(jj - 1)("JobTo") Then
                                MessageBox.Show("ปริมาณที่กรอกเกินกว่าที่ตั้งค่าไว้ : " & txtNum.Text & " งาน " & mcc_Name.Text, TMsg.ผลการทำงาน, MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
                                Exit Sub
                            End If
                            ' The arrays are filled from index 1, so index 0 stays 0 and serves as
                            ' the lower bound of the first band.
                            ReDim tmpJobTo(jj), tmpBahtUnit(jj)
                            Dim CalSum As Double
                            Dim sto, st1, i, j As Integer
                            Dim Sumsq As Double
                            ' The local i shadows the field of the same name and moves in step
                            ' with the rows, so tmpJobTo(i) is the current band and tmpJobTo(i -
                            ' j), with j = 1, is the previous one; Num2, still 0 from its
                            ' declaration, marks that the first band has not yet been passed.
                            sto = 1 : st1 = 0 : i = 1 : j = 1
                            For Each dr As DataRow In ds_Table.Tables("LoadTAM_SetingCal").Rows

                                tmpJobTo(i) = dr("JobTo")
                                tmpBahtUnit(i) = dr("BahtUnit")

                                ' Taken only on the first row, while st1 is still 0: a quantity
                                ' within the first band is priced entirely at that band's rate,
                                ' and the sub ends.
                                If txtNum.Text <= tmpJobTo(i) And st1 = 0 Then
                                    CalSum = txtNum.Text * tmpBahtUnit(i)
                                    Sumsq = Sumsq + CalSum
                                    txtSum.Text = Sumsq
                                    txtNote.Text = txtNum.Text & "*" & tmpBahtUnit(i)
                                    Exit Sub

                                ElseIf txtNum.Text >= tmpJobTo(i) And Num2 = 0 Then
                                    ' First band fully passed: the whole band is charged, and the
                                    ' quantity goes into st1 and Num2, so this branch and the one
                                    ' above are not taken again for later rows.
                                    st1 = txtNum.Text - tmpJobTo(i - j)
                                    CalSum = tmpJobTo(i) * tmpBahtUnit(i)
                                    txtNote.Text = tmpJobTo(i) & "*" & tmpBahtUnit(i)
                                    Sumsq = Sumsq + CalSum
                                    txtSum.Text = Sumsq
                                    i = i + 1
                                    sto = sto + 1
                                    Num2 = st1
                                    If st1 <= 0 Then
                                        Exit Sub
                                    End If

                                ElseIf txtNum.Text >= tmpJobTo(i) Then
                                    ' Middle band fully passed: the band's width (its JobTo minus
                                    ' the previous JobTo) is added at its rate, and the note so
                                    ' far is wrapped in brackets; if the quantity equals the last
                                    ' JobTo, the loop ends here with the full total already in
                                    ' txtSum.
                                    Sumsq = Sumsq + ((tmpJobTo(i) - tmpJobTo(i - j)) * tmpBahtUnit(i))
                                    Sumsq = Sumsq
                                    txtSum.Text = Sumsq
                                    txtNote.Text = "(" & txtNote.Text & ") + (" & tmpJobTo(i) & "-" & tmpJobTo(i - j) & ")*" & tmpBahtUnit(i)
                                    i = i + 1

                                Else
                                    ' The quantity ends inside this band, so only the part above
                                    ' the previous JobTo is charged at this band's rate, and then
                                    ' the sub ends.
                                    Sumsq = Sumsq + ((txtNum.Text - tmpJobTo(i - 1)) * tmpBahtUnit(i))
                                    Sumsq = Sumsq
                                    txtSum.Text = Sumsq
                                    txtNote.Text = txtNote.Text & " +( " & txtNum.Text & "-" & tmpJobTo(i - 1) & ")" & "*" & tmpBahtUnit(i)
                                    Exit Sub
                                End If
                            Next
                        Else
                            MessageBox.Show("ยังไม่ได้ตั้งค่า ปริมาณ : " & txtNum.Text & " งาน " & mcc_Name.Text, TMsg.ผลการทำงาน, MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
                        End If
                    Else
                        Exit Sub
                    End If
            End Select
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Changing the pricing method recalculates the price at once.
    ''' </summary>
    Private Sub CMBjob4_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMBjob4.SelectedValueChanged
        LoadCal()
    End Sub
    ''' <summary>
    ''' Deletes the grid's current row by its SysId after confirmation; the lookup must return
    ''' exactly one row for the delete to run, otherwise a message is shown instead.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' Before the first grid load there is no LoadData table and the Tables lookup gives
            ' Nothing, so the Catch covers that case as well.
            If ds_Table.Tables("LoadData").Rows.Count = 0 Then Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try

        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            If IsDBNull(gexTime.GetValue("SysId")) = True Then Exit Sub
            Try
                ds_Table.Tables("chkData").Clear()
            Catch ex As Exception
            End Try

            sqlStr = " select * from TAP_Cal_Sys  where  TAP_Cal_Sys.SysId =" & gexTime.GetValue("SysId")
            da_Ma.GetDataset(ds_Table, sqlStr, "chkData", False)
            If ds_Table.Tables("chkData").Rows.Count = 1 Then
                If ds_Table.Tables("LoadData").Rows.Count > 0 Then
                    cExecute = New connExecute("")
                    Try
                        cExecute.BeginTransaction()
                        cmdsqlStr = "Delete From TAP_Cal_Sys  Where SysId =" & gexTime.GetValue("SysId")
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                        MessageBox.Show(TMsg.ลบข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        cExecute.Rollback()
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                ' Clearing mcc_job before LoadData drops the Cmb1 filter, so the grid shows every
                ' Cmb1 entry for the period; the inputs are reset even when the delete rolled
                ' back.
                mcc_job.Text = "" : LoadData()
                mcc_job1.Text = "" : txt_Unit_Job.Text = "" : CMBjob4.Text = ""
                txtNum.Text = "" : txtSum.Text = "" : txtNote.Text = ""
                txt_Unit_Job.Text = "" : txt_Name_Job.Text = "" : mcc_Name.Text = ""
            Else
                MessageBox.Show("ข้อมูลมีการใช้งานอยู่", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Choosing a Cmb1 entry reloads the dependent Cmb5 list and the grid, then clears the job
    ''' inputs that belonged to the old choice.
    ''' </summary>
    Private Sub mcc_job_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_job.CloseUp
        If mcc_job.Text = "" Then
            Exit Sub
        Else
            LoadCMB5() : LoadData() : ClrTxt()
        End If
    End Sub
    ''' <summary>
    ''' Resets the job-level inputs and the calculated values, but keeps the year, month, period and
    ''' both category selections.
    ''' </summary>
    Sub ClrTxt()
        txt_Unit_Job.Text = "" : CMBjob4.Text = ""
        txtNum.Text = "" : txtSum.Text = "" : txtNote.Text = ""
        txt_Unit_Job.Text = "" : txt_Name_Job.Text = "" : mcc_Name.Text = ""
    End Sub
    ''' <summary>
    ''' Choosing a Cmb5 entry loads its job names and clears any job already picked.
    ''' </summary>
    Private Sub mcc_job1_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_job1.CloseUp
        LoadName() : ClrTxt()
    End Sub
    ''' <summary>
    ''' Looks up the chosen job's unit and name; the text boxes are filled only when the lookup
    ''' returns exactly one row, and txtSum and CMBjob4 are then cleared, so a price is made again
    ''' for the new job.
    ''' </summary>
    Private Sub mcc_Name_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_Name.CloseUp

        If mcc_job.Text = "" Or mcc_job1.Text = "" Or mcc_Name.Text = "" Then
            Exit Sub
        Else
            Try
                ds_Table.Tables("LoadUnit_Job").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT DISTINCT " & _
                     "   TAM_NameJob_Sys.Name_Job + '(' + TAM_NameJob_Sys.Unit_Job + ')' AS NameT, " & _
                     "TAM_NameJob_Sys.Unit_Job, TAM_NameJob_Sys.Name_Job,TAM_NameJob_Sys.Id_Job  " & _
                 "FROM         PNT_Person INNER JOIN     PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID INNER JOIN   " & _
                 "PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID INNER JOIN    TAM_NameJob_Sys " & _
                 "ON PNM_Cmb5.Cmb5ID = TAM_NameJob_Sys.cmb5ID where PNM_Cmb1.Cmb1ID =  " & mcc_job.Value & " and PNM_Cmb5.Cmb5ID =" & mcc_job1.Value & _
                  " and TAM_NameJob_Sys.Id_Job = " & mcc_Name.Value
            da_Table.GetDataset(ds_Table, sqlStr, "LoadUnit_Job", False)
            If ds_Table.Tables("LoadUnit_Job").Rows.Count = 1 Then
                txt_Unit_Job.Text = ds_Table.Tables("LoadUnit_Job").Rows(0)("Unit_Job")
                txt_Name_Job.Text = ds_Table.Tables("LoadUnit_Job").Rows(0)("Name_Job")
            Else
                Exit Sub
            End If

            txtSum.Text = "" : CMBjob4.Text = ""

        End If

    End Sub

    Private Sub txtNum_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNum.KeyPress

    End Sub

    ''' <summary>
    ''' Recalculates on each key release, so txtSum follows the quantity as it is typed.
    ''' </summary>
    Private Sub txtNum_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNum.KeyUp
        LoadCal()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the band settings form modally; LoadCal reads the bands from the database on every
    ''' call, so changes made there apply to the next calculation.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frm As New frmSettingCal_Sys
        frm.ShowDialog()
    End Sub
End Class
