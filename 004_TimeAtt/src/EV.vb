' Builds monthly evaluation records for each person in a chosen evaluation set, prints reports on
' them, and opens related import, path and absence forms. The year, month and set combos are
' loaded at form load. Choosing a set fills table "E" with its scoring headers. Button1_Click then
' walks every person in the set and calls Cal_Leave, which fills the shared arrays Tmpl and
' Tmp_Leave and appends to TmpstrReport. From those it derives a point score and writes one main
' row, one leave row and one detail row per header. Button3_Click deletes those rows again, and
' Button2_Click and Button5_Click report on them with the same year, month, set and mev_no '1'
' filter.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports Janus.Windows.GridEX
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Janus.Windows.GridEX.EditControls
Public Class EV

    ''' <summary>
    ''' One DataSet shared by every method, holding named tables P, Y, M, Casecus, E, Person, ckP
    ''' and tmpCal; each is cleared and refilled under its name, so tmpCal is overwritten by every
    ''' query in Cal_Leave.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Formatted "days-hh:mm" strings filled by Cal_Leave: index 1 holds late time, index 2
    ''' absence, and index 2+i leave type i for i = 1 to 21, so leave type 2 sits at Tmpl(4).
    ''' </summary>
    Dim Tmpl(24) As String
    ''' <summary>
    ''' Numeric results of Cal_Leave: indexes 1 to 21 hold leave type i in days (possibly
    ''' fractional), and index 24 holds total late minutes.
    ''' </summary>
    Dim Tmp_Leave(24) As Double
    ''' <summary>
    ''' Remark text for the person being processed; Button1_Click clears it per person, Cal_Leave
    ''' may append a note to it, and Button1_Click adds the leave lines before it is saved as
    ''' mev_remark.
    ''' </summary>
    Dim TmpstrReport As String
    ''' <summary>
    ''' Icom value from the first row of TN_Icom, read at load; Button6_Click chooses its import
    ''' dialog by whether it equals "CP", and it stays Nothing if that query fails or returns no
    ''' rows.
    ''' </summary>
    Dim chkcom As String
    Dim Sqlcase As String


    ''' <summary>
    ''' Fills the three lookup combos, sets Button8's visibility and reads chkcom, with each step in
    ''' its own Try so one failing query does not stop the rest.
    ''' </summary>
    Private Sub EV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' On first load the table does not exist yet, so Clear throws on Nothing and the empty
            ' Catch lets the fill go ahead; the same clear-then-fill pattern is used before every
            ' query in this class.
            ds_Table.Tables("P").Clear()
        Catch ex As Exception
        End Try
        Try
            sqlStr = "  SELECT *  From EVM_SetEvolution    "
            ' Table P feeds mcc_GroupReport, whose drop-down columns DateS, DateE and _sut are
            ' read later to set the processing period and choose the scoring rule.
            da_Table.GetDataset(ds_Table, sqlStr, "P", False)
            mcc_GroupReport.SetDataBinding(ds_Table, "P")
        Catch ex As Exception
        End Try

        Try
            ds_Table.Tables("Y").Clear()
        Catch ex As Exception
        End Try
        Try
            sqlStr = "  SELECT *  From EVM_Year    "
            da_Table.GetDataset(ds_Table, sqlStr, "Y", False)
            MultiColumnCombo1.SetDataBinding(ds_Table, "Y")
        Catch ex As Exception
        End Try

        Try
            ds_Table.Tables("M").Clear()
        Catch ex As Exception
        End Try
        Try
            sqlStr = "  SELECT *  From EVM_Month    "
            da_Table.GetDataset(ds_Table, sqlStr, "M", False)
            MultiColumnCombo2.SetDataBinding(ds_Table, "M")
        Catch ex As Exception
        End Try


        ' Button8, which opens FrmAbsence_RB, is only shown for this one process type.
        If LoginTime.TypeProcess = 91 Then 'ความประพฤติ
            Button8.Visible = True
        Else
            Button8.Visible = False
        End If

        Try
            Sqlcase = "SELECT icom FROM TN_Icom  "
            Try
                ds_Table.Tables("Casecus").Clear()
            Catch ex As Exception
            End Try
            da_Table.GetDataset(ds_Table, Sqlcase, "Casecus", False)
            ' Only the first row is read; if the table is empty, Rows(0) throws, the Catch
            ' swallows it, and chkcom keeps its previous value.
            chkcom = ds_Table.Tables("Casecus").Rows(0).Item("Icom")
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Loads the scoring headers of the selected set into table "E" and shows them in gexGroup;
    ''' Button1_Click later writes one EVP_DetailEvolution row per row of this table.
    ''' </summary>
    Private Sub mcc_GroupReport_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_GroupReport.CloseUp
        ' With no set chosen nothing is cleared, so table E keeps the headers of any set chosen
        ' earlier.
        If mcc_GroupReport.Text = "" Then
            Exit Sub
        End If
        Try
            ds_Table.Tables("E").Clear()
        Catch ex As Exception
        End Try
        ' The set id from the combo's Value is concatenated straight into the WHERE clause.
        sqlStr = "   SELECT    EVP_Header_SetEvolution.hes_id,  EVM_EvolutionHeader.hev_code, EVM_EvolutionHeader.hev_name, EVP_Header_SetEvolution.hes_point,  " _
                & "EVP_Header_SetEvolution.hes_weigth, EVP_Header_SetEvolution.hev_target  ,EVP_Header_SetEvolution.set_id  " _
                & "FROM   EVP_Header_SetEvolution INNER JOIN EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id  " _
                & "Where    EVP_Header_SetEvolution.set_id=" & mcc_GroupReport.Value
        da_Table.GetDataset(ds_Table, sqlStr, "E", False)
        gexGroup.SetDataBinding(ds_Table, "E")
    End Sub

    ''' <summary>
    ''' Processes every person of the selected set for the selected year and month: skips anyone
    ''' already processed, computes leave and points, and inserts the main, leave and detail rows.
    ''' Table E must already hold the set's headers from mcc_GroupReport_CloseUp, because the detail
    ''' loop reads it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rows As System.Data.DataRow 'datarow 
        Dim rows1 As System.Data.DataRow
        Dim cnt As Integer
        Dim Tmpmon As Double
        ' tmMain(0) holds the number of persons and tmMain(1) the number handled so far; together
        ' they drive the progress bar.
        Dim tmMain(2) As Long
        tmMain(0) = 0
        tmMain(1) = 0
        tmMain(2) = 0
        XtraProgressBar1.BarValue = 0

        ' All three combos must have a selection, since their values go into every query and
        ' insert below.
        If MultiColumnCombo1.Text = "" Then Exit Sub
        If MultiColumnCombo2.Text = "" Then Exit Sub
        If mcc_GroupReport.Text = "" Then Exit Sub

        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        ' One row per evaluated person with the PersonID of their group's manager, ordered by
        ' group and person, so cnt (and thus mev_code) follows that order.
        sqlStr = " SELECT   EVM_PersonEvaluation.PersonID , EVM_GroupDetail.PersonID AS [Manager]     FROM    EVM_GroupDetail INNER JOIN " _
                & " EVM_PersonEvaluation ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id " _
                & " Where EVM_GroupDetail.set_id =" & mcc_GroupReport.Value _
                & " order by  EVM_GroupDetail.grd_id, EVM_PersonEvaluation.PersonID "

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        tmMain(0) = ds_Table.Tables("Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        cnt = 0
        ' Each person is handled on its own; a failed main insert skips only that person, and the
        ' rows already written for earlier persons stay.
        For Each rows In ds_Table.Tables("Person").Rows
            ' Must be cleared before Cal_Leave, because Cal_Leave appends to it rather than
            ' assigning it.
            TmpstrReport = ""
            cnt = cnt + 1
            tmMain(1) = tmMain(1) + 1
            Application.DoEvents()
            ' BarValue is the percentage done, for example 3 of 12 persons gives Int(0.25 * 100) =
            ' 25; the division cannot hit zero because the loop only runs when there are rows.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((tmMain(1) / tmMain(0)) * 100)
                XtraProgressBar1.TextBegin = "    " & cnt & "    "
                XtraProgressBar1.BarPerformStep(False)
            End If

            Try
                ds_Table.Tables("ckP").Clear()
            Catch ex As Exception
            End Try
            ' ตรวจสอบ Evolution ซ้ำ
            sqlStr = " SELECT  * From EVP_MainEvolution   Where  yea_id=" & MultiColumnCombo1.Value & "  and  mon_id =" & MultiColumnCombo2.Value & "  and    PersonID = " & rows.Item("personid") _
                        & " and set_id =" & mcc_GroupReport.Value
            da_Table.GetDataset(ds_Table, sqlStr, "ckP", False)
            ' A main row for the same year, month, person and set already exists, so this person
            ' is skipped; rerunning only fills persons not yet processed, and Button3_Click must
            ' delete earlier rows before a person can be recalculated.
            If ds_Table.Tables("ckP").Rows.Count > 0 Then Continue For

            ' Fills Tmpl, Tmp_Leave and part of TmpstrReport for this person over the set's DateS
            ' to DateE period; every score below reads those shared arrays.
            Call Cal_Leave(CDate(mcc_GroupReport.DropDownList.GetValue("DateS")), CDate(mcc_GroupReport.DropDownList.GetValue("DateE")), rows.Item("personid"))
            Dim Tpoint As Double = 0
            Dim TPoint_evl As Double = 0
            ' Rule 1: a 10-point scale where only the rounded total of leave days counts.
            If mcc_GroupReport.DropDownList.GetValue("_sut") = 1 Then
                Dim SumvalueProcess As Double = 0
                ' Total days of leave types 2 to 6, 12, 13 and 14; other leave types do not lower
                ' the score.
                SumvalueProcess = Tmp_Leave(2) + Tmp_Leave(3) + Tmp_Leave(4) + Tmp_Leave(5) + Tmp_Leave(6) + Tmp_Leave(12) + Tmp_Leave(13) + Tmp_Leave(14)
                If Tmp_Leave(2) > 0 Then
                    ' Leave type k's formatted text is Tmpl(k + 2), as Cal_Leave stores it, hence
                    ' Tmp_Leave(2) pairs with Tmpl(4) and Tmp_Leave(12) with Tmpl(14).
                    TmpstrReport = TmpstrReport & LoginTime.Leave(2) & "=" & Tmpl(4)
                End If
                If Tmp_Leave(3) > 0 Then
                    TmpstrReport = TmpstrReport & " " & LoginTime.Leave(3) & "= " & Tmpl(5)
                End If
                If Tmp_Leave(4) > 0 Then
                    TmpstrReport = TmpstrReport & " " & LoginTime.Leave(4) & "= " & Tmpl(6)
                End If
                If Tmp_Leave(5) > 0 Then
                    TmpstrReport = TmpstrReport & " " & LoginTime.Leave(5) & "= " & Tmpl(7)
                End If
                If Tmp_Leave(6) > 0 Then
                    TmpstrReport = TmpstrReport & " " & LoginTime.Leave(6) & "= " & Tmpl(8)
                End If
                If Tmp_Leave(12) > 0 Then
                    TmpstrReport = TmpstrReport & " " & LoginTime.Leave(12) & "= " & Tmpl(14)
                End If
                If Tmp_Leave(13) > 0 Then
                    TmpstrReport = TmpstrReport & " " & LoginTime.Leave(13) & "= " & Tmpl(15)
                End If
                If Tmp_Leave(14) > 0 Then
                    TmpstrReport = TmpstrReport & " " & LoginTime.Leave(14) & "= " & Tmpl(16)
                End If
                TmpstrReport = TmpstrReport & " " & vbCr
                ' Rounds to whole days, with a fraction of .50 or less going down and anything
                ' above going up: 3.25 gives 325 Mod 100 = 25, so 325 \ 100 = 3; 4.75 gives 75, so
                ' 475 \ 100 + 1 = 5.
                If (SumvalueProcess * 100) Mod 100 <= 50 Then
                    SumvalueProcess = CLng(SumvalueProcess * 100) \ 100
                Else
                    SumvalueProcess = (CLng(Fix(SumvalueProcess * 100)) \ 100) + 1
                End If
                TmpstrReport = TmpstrReport & " * ลารวม = " & CStr(SumvalueProcess) & vbCr
                ' Because the total is already whole, each band catches exactly the whole values
                ' in it: 3 days or fewer gives 10, 5 days gives 9, and more than 23 gives 0.
                If SumvalueProcess >= 0 And SumvalueProcess <= 3 Then
                    Tpoint = 10
                End If
                If SumvalueProcess > 3 And SumvalueProcess <= 4 Then
                    Tpoint = 9.5
                End If
                If SumvalueProcess > 4 And SumvalueProcess <= 5 Then
                    Tpoint = 9
                End If
                If SumvalueProcess > 5 And SumvalueProcess <= 6 Then
                    Tpoint = 8.5
                End If
                If SumvalueProcess > 6 And SumvalueProcess <= 7 Then
                    Tpoint = 8
                End If
                If SumvalueProcess > 7 And SumvalueProcess <= 8 Then
                    Tpoint = 7.5
                End If
                If SumvalueProcess > 8 And SumvalueProcess <= 9 Then
                    Tpoint = 7
                End If
                If SumvalueProcess > 9 And SumvalueProcess <= 10 Then
                    Tpoint = 6.5
                End If
                If SumvalueProcess > 10 And SumvalueProcess <= 12 Then
                    Tpoint = 6
                End If
                If SumvalueProcess > 12 And SumvalueProcess <= 14 Then
                    Tpoint = 5
                End If
                If SumvalueProcess > 14 And SumvalueProcess <= 16 Then
                    Tpoint = 4
                End If
                If SumvalueProcess > 16 And SumvalueProcess <= 18 Then
                    Tpoint = 3
                End If
                If SumvalueProcess > 18 And SumvalueProcess <= 20 Then
                    Tpoint = 2
                End If
                If SumvalueProcess > 20 And SumvalueProcess <= 23 Then
                    Tpoint = 1
                End If
                If SumvalueProcess > 23 Then
                    Tpoint = 0
                End If
                ' The full score for rule 1, saved as s1pointfull next to the earned Tpoint.
                TPoint_evl = 10
            End If

            ' Rule 2: a 20-point scale where leave days set a base score, and late minutes and
            ' behavior records are then subtracted.
            If mcc_GroupReport.DropDownList.GetValue("_sut") = 2 Then
                Dim SumvalueProcess As Double = 0
                ' Same leave types as rule 1, except that type 8 is counted in place of type 12.
                SumvalueProcess = Tmp_Leave(2) + Tmp_Leave(3) + Tmp_Leave(4) + Tmp_Leave(5) + Tmp_Leave(6) + Tmp_Leave(8) + Tmp_Leave(13) + Tmp_Leave(14)
                If Tmp_Leave(2) > 0 Then
                    TmpstrReport = TmpstrReport & LoginTime.Leave(2) & "=" & Tmpl(4)
                End If
                If Tmp_Leave(3) > 0 Then
                    TmpstrReport = TmpstrReport & " " & LoginTime.Leave(3) & "= " & Tmpl(5)
                End If
                If Tmp_Leave(4) > 0 Then
                    TmpstrReport = TmpstrReport & " " & LoginTime.Leave(4) & "= " & Tmpl(6)
                End If
                If Tmp_Leave(5) > 0 Then
                    TmpstrReport = TmpstrReport & " " & LoginTime.Leave(5) & "= " & Tmpl(7)
                End If
                If Tmp_Leave(6) > 0 Then
                    TmpstrReport = TmpstrReport & " " & LoginTime.Leave(6) & "= " & Tmpl(8)
                End If
                If Tmp_Leave(8) > 0 Then
                    TmpstrReport = TmpstrReport & " " & LoginTime.Leave(8) & "= " & Tmpl(10)
                End If
                If Tmp_Leave(13) > 0 Then
                    TmpstrReport = TmpstrReport & " " & LoginTime.Leave(13) & "= " & Tmpl(15)
                End If
                If Tmp_Leave(14) > 0 Then
                    TmpstrReport = TmpstrReport & " " & LoginTime.Leave(14) & "= " & Tmpl(16)
                End If
                TmpstrReport = TmpstrReport & " " & vbCr
                If (SumvalueProcess * 100) Mod 100 <= 50 Then
                    SumvalueProcess = CLng(SumvalueProcess * 100) \ 100
                Else
                    SumvalueProcess = (CLng(Fix(SumvalueProcess * 100)) \ 100) + 1
                End If
                ' Starts at the full 20 so that a rounded total of 0 days keeps the full score;
                ' the bands below only replace it from 1 day up.
                TPoint_evl = 20
                Tpoint = TPoint_evl 'ปรับใหม่
                TmpstrReport = TmpstrReport & " * ลารวม = " & CStr(SumvalueProcess) & vbCr
                ' Rounded totals map as 1-4 days to 19.5, 5-8 to 17.5, 9-12 to 15.5, 13-16 to
                ' 13.5, 17-20 to 10.5 and 21 or more to 5.5.
                If SumvalueProcess >= 1 And SumvalueProcess <= 4 Then
                    Tpoint = 19.5
                End If
                If SumvalueProcess >= 5 And SumvalueProcess <= 8 Then
                    Tpoint = 17.5
                End If
                If SumvalueProcess >= 9 And SumvalueProcess <= 12 Then
                    Tpoint = 15.5
                End If
                If SumvalueProcess >= 13 And SumvalueProcess <= 16 Then
                    Tpoint = 13.5
                End If
                If SumvalueProcess >= 17 And SumvalueProcess <= 20 Then
                    Tpoint = 10.5
                End If
                If SumvalueProcess >= 21 Then
                    Tpoint = 5.5
                End If
                'สาย
                SumvalueProcess = 0
                ' SumvalueProcess is reused here for the deduction: half a point per full 30
                ' minutes late, for example 95 minutes gives 95 \ 30 = 3, which is 1.5.
                SumvalueProcess = (CLng(Tmp_Leave(24)) \ 30) * 1 / 2
                TmpstrReport = TmpstrReport & " * สาย = " & Tmp_Leave(24) & " นาที " & vbCr
                Try
                    ds_Table.Tables("tmpCal").Clear()
                Catch ex As Exception
                End Try
                ' Counts this person's pnt_Behave records of types 2, 3 and 4 within the set's
                ' period, one row per type.
                sqlStr = "select count(BehaveTypeID) as tcount ,BehaveTypeID " _
                        & " from pnt_Behave where  personid = " & rows.Item("personid") _
                        & " and   BehaveDate between '" & M_Num.ConvertDate(CDate(mcc_GroupReport.DropDownList.GetValue("DateS"))) & "' and   '" & M_Num.ConvertDate(CDate(mcc_GroupReport.DropDownList.GetValue("DateE"))) & "'and BehaveTypeID  between   2 and  4 GROUP BY BehaveTypeID"

                da_Table.GetDataset(ds_Table, sqlStr, "tmpCal", False)
                ' Each record of type 2, 3 or 4 adds 2, 3 or 5 points to the deduction and writes
                ' a count line into the remark. Example: a 6-day total gives 17.5; 95 minutes late
                ' and one type-2 record deduct 1.5 + 2 = 3.5, which leaves 14.
                For Each rows1 In ds_Table.Tables("tmpCal").Rows
                    If rows1.Item("BehaveTypeID") = 2 Then
                        SumvalueProcess = SumvalueProcess + (Val(rows1.Item("tcount") & "") * 2)
                        TmpstrReport = TmpstrReport & " * เตือนด้วยวาจา= " & Val(rows1.Item("tcount") & "") & " ครั้ง " & vbCr
                    End If
                    If rows1.Item("BehaveTypeID") = 3 Then
                        SumvalueProcess = SumvalueProcess + (Val(rows1.Item("tcount") & "") * 3)
                        TmpstrReport = TmpstrReport & " * เตือนด้วยลายลักษณ์อักษร " & Val(rows1.Item("tcount") & "") & " ครั้ง " & vbCr
                    End If
                    If rows1.Item("BehaveTypeID") = 4 Then
                        SumvalueProcess = SumvalueProcess + (Val(rows1.Item("tcount") & "") * 5)
                        TmpstrReport = TmpstrReport & " * พักงาน= " & Val(rows1.Item("tcount") & "") & " ครั้ง " & vbCr
                    End If
                Next
                ' The score is floored at 0, so a large deduction cannot give a negative s1point.
                Tpoint = Tpoint - SumvalueProcess
                If Tpoint < 0 Then
                    Tpoint = 0
                End If
            End If

            ' When _sut is neither 1 nor 2, no branch runs and the row is saved with both points
            ' at 0 and a remark from Cal_Leave alone.
            Try
                ' Each write in this class runs the same sequence on a new connExecute:
                ' BeginTransaction, set sqlStr, cmdConnection, Transaction, parameters,
                ' ExecuteNonQuery, Commit, with Rollback in the Catch.
                ModulClass.cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "insert into EVP_MainEvolution (  mev_code, PersonID, mev_startdate, mev_enddate, mev_sumpoint, mev_no, yea_id, mon_id, mev_ceostatus, ID_Company, mev_evl, set_id, mev_remark, mev_ceoapprove, mev_managerapprove, mev_ceoremark, mev_totalpoint, gde_id, Grade_name, s1point, s1pointfull, DDatesave )  values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                ' The code is the year text plus the person's position in the list; cnt also
                ' counts skipped persons, so codes can have gaps.
                cExecute.sqlParameter_Value("@P1", "NV", MultiColumnCombo1.Text & "-" & cnt)
                cExecute.sqlParameter_Value("@P2", "NM", rows.Item("PersonID"))
                cExecute.sqlParameter_Value("@P3", "D", mcc_GroupReport.DropDownList.GetValue("DateS"))
                cExecute.sqlParameter_Value("@P4", "D", mcc_GroupReport.DropDownList.GetValue("DateE"))
                cExecute.sqlParameter_Value("@P5", "NM", 0)
                cExecute.sqlParameter_Value("@P6", "NV", "1")
                cExecute.sqlParameter_Value("@P7", "NM", MultiColumnCombo1.Value)
                cExecute.sqlParameter_Value("@P8", "NM", MultiColumnCombo2.Value)
                cExecute.sqlParameter_Value("@P9", "B", 0)
                cExecute.sqlParameter_Value("@P10", "NM", LoginTime.ID_Company)
                ' mev_evl gets the manager's PersonID; the reports join on it as the second person
                ' (PNT_Person_1).
                cExecute.sqlParameter_Value("@P11", "NM", rows.Item("Manager"))
                cExecute.sqlParameter_Value("@P12", "NM", mcc_GroupReport.Value)
                cExecute.sqlParameter_Value("@P13", "NV", TmpstrReport)
                cExecute.sqlParameter_Value("@P14", "B", 0)
                cExecute.sqlParameter_Value("@P15", "B", 0)
                cExecute.sqlParameter_Value("@P16", "NV", "")
                cExecute.sqlParameter_Value("@P17", "NM", 0)
                cExecute.sqlParameter_Value("@P18", "NM", 0)
                cExecute.sqlParameter_Value("@P19", "NV", "")

                ' s1point is the earned score and s1pointfull the scale's maximum (10 or 20),
                ' while mev_sumpoint and mev_totalpoint start at 0.
                cExecute.sqlParameter_Value("@P20", "NM", Tpoint)
                cExecute.sqlParameter_Value("@P21", "NM", TPoint_evl)
                cExecute.sqlParameter_Value("@P22", "D", Now.Date)


                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' If the main row fails, the person is skipped entirely, so no leave or detail
                ' rows are written without a parent.
                cExecute.Rollback()
                Continue For
            End Try

            Try
                ds_Table.Tables("ckP").Clear()
            Catch ex As Exception
            End Try
            ' ค้นหา ID
            sqlStr = " SELECT  * From EVP_MainEvolution   Where  yea_id=" & MultiColumnCombo1.Value & "  and  mon_id =" & MultiColumnCombo2.Value & "  and  PersonID = " & rows.Item("personid") _
                        & " and set_id =" & mcc_GroupReport.Value
            ' The new mev_id is found by querying again on the same year, month, person and set
            ' used for the duplicate check.
            da_Table.GetDataset(ds_Table, sqlStr, "ckP", False)
            If ds_Table.Tables("ckP").Rows.Count > 0 Then
                Tmpmon = ds_Table.Tables("ckP").Rows(0).Item("mev_id")
            End If
            Try
                ModulClass.cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  EVP_Leave(mev_id, lea_late, lea_absentee, lea_sick, lea_errand, lea_orther,  lea_summer, Lea_5, Lea_6, Lea_7, Lea_8, Lea_9, Lea_10, Lea_11, Lea_12, Lea_13,  Lea_14, Lea_15, Lea_16, Lea_17, Lea_18, Lea_19, Lea_20, Lea_21) Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "
                ' Parameters are bound in order, so Tmpl(1) goes to lea_late, Tmpl(2) to
                ' lea_absentee, Tmpl(3) (leave type 1) to lea_summer, Tmpl(4) to lea_sick, Tmpl(5)
                ' to lea_errand, Tmpl(6) to lea_orther and Tmpl(7) to Tmpl(23) to Lea_5 through
                ' Lea_21.
                cmdsqlStr = " insert into  EVP_Leave(mev_id, lea_late, lea_absentee, lea_summer , lea_sick, lea_errand, lea_orther, Lea_5, Lea_6, Lea_7, Lea_8, Lea_9, Lea_10, Lea_11, Lea_12, Lea_13,  Lea_14, Lea_15, Lea_16, Lea_17, Lea_18, Lea_19, Lea_20, Lea_21) Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.sqlParameter_Value("@P1", "NM", Tmpmon)
                cExecute.sqlParameter_Value("@P2", "NV", Tmpl(1))
                cExecute.sqlParameter_Value("@P3", "NV", Tmpl(2))
                cExecute.sqlParameter_Value("@P4", "NV", Tmpl(3))
                cExecute.sqlParameter_Value("@P5", "NV", Tmpl(4))
                cExecute.sqlParameter_Value("@P6", "NV", Tmpl(5))
                cExecute.sqlParameter_Value("@P7", "NV", Tmpl(6))
                cExecute.sqlParameter_Value("@P8", "NV", Tmpl(7))
                cExecute.sqlParameter_Value("@P9", "NV", Tmpl(8))
                cExecute.sqlParameter_Value("@P10", "NV", Tmpl(9))
                cExecute.sqlParameter_Value("@P11", "NV", Tmpl(10))
                cExecute.sqlParameter_Value("@P12", "NV", Tmpl(11))
                cExecute.sqlParameter_Value("@P13", "NV", Tmpl(12))
                cExecute.sqlParameter_Value("@P14", "NV", Tmpl(13))
                cExecute.sqlParameter_Value("@P15", "NV", Tmpl(14))
                cExecute.sqlParameter_Value("@P16", "NV", Tmpl(15))
                cExecute.sqlParameter_Value("@P17", "NV", Tmpl(16))
                cExecute.sqlParameter_Value("@P18", "NV", Tmpl(17))
                cExecute.sqlParameter_Value("@P19", "NV", Tmpl(18))
                cExecute.sqlParameter_Value("@P20", "NV", Tmpl(19))
                cExecute.sqlParameter_Value("@P21", "NV", Tmpl(20))
                cExecute.sqlParameter_Value("@P22", "NV", Tmpl(21))
                cExecute.sqlParameter_Value("@P23", "NV", Tmpl(22))
                cExecute.sqlParameter_Value("@P24", "NV", Tmpl(23))

                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' Creates one zero-point detail row per header of the set in table E, each in its own
            ' transaction, so one failed header does not stop the others.
            For Each rows1 In ds_Table.Tables("E").Rows
                Try
                    ModulClass.cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " insert into  EVP_DetailEvolution( hes_id, dev_point, dev_pointsum, dev_memo, mev_id) values(?,?,?,?,?) "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.sqlParameter_Value("@P1", "NM", rows1.Item("hes_id"))
                    cExecute.sqlParameter_Value("@P2", "NM", 0)
                    cExecute.sqlParameter_Value("@P3", "NM", 0)
                    cExecute.sqlParameter_Value("@P4", "NV", "")
                    cExecute.sqlParameter_Value("@P5", "NM", Tmpmon)
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            Next
        Next ' ดึงข้อมูล Person รุ่น
        ' Shown once after all persons are done, including when some were skipped or failed.
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Sums one person's late time, absence and 21 leave types over startdate to enddate from
    ''' TAM_TimeDay. It writes Tmpl as "days-hh:mm" text and Tmp_Leave as day counts, and splits
    ''' every sum at a PNT_ObmevikDtoM date when one falls inside the period.
    ''' </summary>
    Public Sub Cal_Leave(ByVal startdate As Date, ByVal enddate As Date, ByVal PersonID As Double)


        Tmpl(1) = "0-00:00"
        Tmpl(2) = "0-00:00"
        ' The day lengths used to turn summed minutes into days: hpd before a split date or for
        ' TypeProcessSalary "D", and hpm otherwise.
        Dim hpd As Double = LoginTime.HP_D
        Dim hpm As Double = LoginTime.HP_M
        Tmp_Leave(24) = 0
        Dim xhp As Double
        Dim DateObmevik As Date
        Try
            ds_Table.Tables("tmpCal").Clear()
        Catch ex As Exception
        End Try

        ' An aggregate with no GROUP BY returns one row even when no days match; the sums are then
        ' NULL, and Val(NULL & "") turns them into 0.
        sqlStr = "select sum(C_Late)as Late1, sum(late_timein_cut) as late  from TAM_TimeDay where WorkDay between '" & M_Num.ConvertDate(startdate) _
                & "' and '" & M_Num.ConvertDate(enddate) & "'  and PersonID=" & PersonID & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "tmpCal", False)
        If ds_Table.Tables("tmpCal").Rows.Count > 0 Then 'เข้างานสาย
            ' Gives the count of late days, then the late minutes as hours and padded minutes, for
            ' example Late1 3 and late 125 gives "3-2:05"; the raw minutes go into Tmp_Leave(24)
            ' for Button1_Click's late deduction.
            Tmpl(1) = Val(ds_Table.Tables("tmpCal").Rows(0).Item("Late1") & "") & "-" & CLng(Val(ds_Table.Tables("tmpCal").Rows(0).Item("Late") & "")) \ 60 & ":" & Format((Val(ds_Table.Tables("tmpCal").Rows(0).Item("Late") & "") Mod 60), "00")
            Tmp_Leave(24) = Val(ds_Table.Tables("tmpCal").Rows(0).Item("Late") & "")
        End If
        ' เข้าเป็นรายวัน
        Dim Flget_Leave As Boolean = False
        Try
            ds_Table.Tables("tmpCal").Clear()
        Catch ex As Exception
        End Try

        ' A row in PNT_ObmevikDtoM inside the period splits every sum below at its DateObmevik. Only
        ' the first row returned is used.
        sqlStr = "select*  from PNT_ObmevikDtoM where PNT_ObmevikDtoM.DateObmevik between '" & M_Num.ConvertDate(startdate) _
                & "' and '" & M_Num.ConvertDate(enddate) & "'  and  PersonID=" & PersonID & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "tmpCal", False)
        ' If reading DateObmevik fails, Flget_Leave returns to False and the unsplit sums below
        ' are used, without the note being added to TmpstrReport.
        If ds_Table.Tables("tmpCal").Rows.Count > 0 Then
            Try
                Flget_Leave = True
                DateObmevik = ds_Table.Tables("tmpCal").Rows(0).Item("DateObmevik")
                TmpstrReport = TmpstrReport & " มีการปรับประเภทพนักงาน  " & DateObmevik.Date & vbCr
            Catch ex As Exception
                Flget_Leave = False
            End Try
        End If

        'involve วันที่ มาป่วย ลาพักร้อน ลากิจฯ
        ' ดึงวันลาที่อนุมัติ
        Dim day As Integer = 0
        Dim hour As Integer = 0
        Dim min As Integer = 0
        Dim tmin As Integer = 0
        ' Without a split, the person's own TypeProcessSalary chooses the day length; the GROUP BY
        ' means that no matching days give no row, and Tmpl(2) then stays "0-00:00".
        If Flget_Leave = False Then
            Try
                ds_Table.Tables("tmpCal").Clear()
            Catch ex As Exception
            End Try

            sqlStr = "select sum(C_DayAbs_D)as DayAbs,PNT_Person.TypeProcessSalary from TAM_TimeDay Left Join PNT_Person ON TAM_TimeDay.PersonID=PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(startdate) & "' and '" _
                    & M_Num.ConvertDate(enddate) & "'  and PNT_Person.PersonID=" & PersonID & " Group By PNT_Person.TypeProcessSalary "
            da_Table.GetDataset(ds_Table, sqlStr, "tmpCal", False)
            If ds_Table.Tables("tmpCal").Rows.Count > 0 Then
                If ds_Table.Tables("tmpCal").Rows(0).Item("TypeProcessSalary") = "D" Then
                    xhp = hpd
                Else
                    xhp = hpm
                End If
                ' Whole days, then the remaining hours and minutes, for example 1050 minutes with
                ' a day length of 480 gives 2 days and 90 minutes, which is "2-01:30".
                Tmpl(2) = CLng(Val(ds_Table.Tables("tmpCal").Rows(0).Item("DayAbs") & "")) \ xhp & "-" & Format((Val(ds_Table.Tables("tmpCal").Rows(0).Item("DayAbs") & "") Mod xhp) \ 60, "00") & ":" & Format((Val(ds_Table.Tables("tmpCal").Rows(0).Item("DayAbs") & "")) Mod xhp Mod 60, "00") 'ขาดงาน 
            End If
        Else
            Try
                ds_Table.Tables("tmpCal").Clear()
            Catch ex As Exception
            End Try
            ' Days before the split date are always measured with hpd, whatever TypeProcessSalary
            ' says.
            sqlStr = "select sum(C_DayAbs_D)as DayAbs,PNT_Person.TypeProcessSalary from TAM_TimeDay Left Join PNT_Person ON TAM_TimeDay.PersonID=PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(startdate) & "' and '" _
                       & M_Num.ConvertDate(DateObmevik.AddDays(-1)) & "'  and PNT_Person.PersonID=" & PersonID & " Group By PNT_Person.TypeProcessSalary "
            da_Table.GetDataset(ds_Table, sqlStr, "tmpCal", False)
            If ds_Table.Tables("tmpCal").Rows.Count > 0 Then
                xhp = hpd
                day = CLng(Val(ds_Table.Tables("tmpCal").Rows(0).Item("DayAbs") & "")) \ xhp
                hour = (Val(ds_Table.Tables("tmpCal").Rows(0).Item("DayAbs") & "") Mod xhp) \ 60
                min = Val(ds_Table.Tables("tmpCal").Rows(0).Item("DayAbs") & "") Mod xhp Mod 60
            End If
            Try
                ds_Table.Tables("tmpCal").Clear()
            Catch ex As Exception
            End Try
            ' Days from the split date on are always measured with hpm; the two halves' days,
            ' hours and minutes are added separately and then normalised below.
            sqlStr = "select sum(C_DayAbs_D)as DayAbs,PNT_Person.TypeProcessSalary from TAM_TimeDay Left Join PNT_Person ON TAM_TimeDay.PersonID=PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(DateObmevik) & "' and '" _
                       & M_Num.ConvertDate(enddate) & "'  and PNT_Person.PersonID=" & PersonID & " Group By PNT_Person.TypeProcessSalary "
            da_Table.GetDataset(ds_Table, sqlStr, "tmpCal", False)
            If ds_Table.Tables("tmpCal").Rows.Count > 0 Then
                xhp = hpm
                day = day + CLng(Val(ds_Table.Tables("tmpCal").Rows(0).Item("DayAbs") & "")) \ xhp
                hour = hour + (Val(ds_Table.Tables("tmpCal").Rows(0).Item("DayAbs") & "") Mod xhp) \ 60
                min = min + Val(ds_Table.Tables("tmpCal").Rows(0).Item("DayAbs") & "") Mod xhp Mod 60
            End If
            ' The leftover hours and minutes of both halves are carried into days using the
            ' average of hpm and hpd. With hpd 480 and hpm 540 (average 510), leftovers of 2h00
            ' and 7h40 make 580 minutes, which gives one more day and 70 minutes, so 01:10.
            tmin = hour * 60
            tmin = tmin + min
            day = day + (tmin \ ((hpm + hpd) / 2))
            tmin = tmin Mod CLng((hpm + hpd) / 2)
            hour = tmin \ 60
            min = tmin Mod 60

            Tmpl(2) = day & "-" & Format(hour, "00") & ":" & Format(min, "00") 'ขาดงาน 
        End If

        ' involve วันที่ ลาป่วย ลาด   วันที่ ลาพักร้อน
        For i = 1 To 21
            ' Each leave type starts at "0-00:00" and 0 days, so a type with no matching rows
            ' still overwrites the previous person's value.
            Tmpl(2 + i) = "0-00:00"
            Tmp_Leave(i) = 0
            Dim cday As Integer = 0
            Dim chr As Integer = 0
            Dim cmin As Integer = 0
            Dim ctmin As Integer = 0
            If Flget_Leave = False Then
                Try
                    ds_Table.Tables("tmpCal").Clear()
                Catch ex As Exception
                End Try
                ' Sums both leave columns for type i, LeaveI and LeaveD, over the whole period.
                sqlStr = "select sum(LeaveI" & i & " + LeaveD" & i & " )as LeaveI, PNT_Person.TypeProcessSalary from TAM_TimeDay Left Join PNT_Person ON TAM_TimeDay.PersonID=PNT_Person.PersonID    where TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(startdate) _
                     & "' and  '" & M_Num.ConvertDate(enddate) & "'   and TAM_TimeDay.PersonID=" & PersonID & " Group By PNT_Person.TypeProcessSalary "
                da_Table.GetDataset(ds_Table, sqlStr, "tmpCal", False)
                If ds_Table.Tables("tmpCal").Rows.Count > 0 Then
                    If ds_Table.Tables("tmpCal").Rows(0).Item("TypeProcessSalary") = "D" Then
                        xhp = hpd
                    Else
                        xhp = hpm
                    End If
                    Tmpl(2 + i) = CLng(Val(ds_Table.Tables("tmpCal").Rows(0).Item("LeaveI") & "")) \ xhp & "-" & Format((Val(ds_Table.Tables("tmpCal").Rows(0).Item("LeaveI") & "") Mod xhp) \ 60, "00") & ":" & Format((Val(ds_Table.Tables("tmpCal").Rows(0).Item("LeaveI") & "")) Mod xhp Mod 60, "00")
                    ' Days as a fraction of the day length, for example 720 minutes at 480 gives
                    ' 1.5; Button1_Click rounds these totals.
                    Tmp_Leave(i) = Val(ds_Table.Tables("tmpCal").Rows(0).Item("LeaveI") & "") / xhp
                End If
            Else
                Try
                    ds_Table.Tables("tmpCal").Clear()
                Catch ex As Exception
                End Try
                ' Same split as the absence sums: before the date with hpd, from the date on with
                ' hpm.
                sqlStr = "select sum(LeaveI" & i & " + LeaveD" & i & " )as LeaveI,PNT_Person.TypeProcessSalary from TAM_TimeDay Left Join PNT_Person ON TAM_TimeDay.PersonID=PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(startdate) _
                       & "' and '" & M_Num.ConvertDate(DateObmevik.AddDays(-1)) & "'  and PNT_Person.PersonID=" & PersonID & " Group By PNT_Person.TypeProcessSalary "
                da_Table.GetDataset(ds_Table, sqlStr, "tmpCal", False)
                If ds_Table.Tables("tmpCal").Rows.Count > 0 Then
                    xhp = hpd
                    cday = CLng(Val(ds_Table.Tables("tmpCal").Rows(0).Item("LeaveI") & "")) \ xhp
                    chr = (Val(ds_Table.Tables("tmpCal").Rows(0).Item("LeaveI") & "") Mod xhp) \ 60
                    cmin = Val(ds_Table.Tables("tmpCal").Rows(0).Item("LeaveI") & "") Mod xhp Mod 60
                End If
                Try
                    ds_Table.Tables("tmpCal").Clear()
                Catch ex As Exception
                End Try
                sqlStr = "select sum(LeaveI" & i & " + LeaveD" & i & " )as LeaveI,PNT_Person.TypeProcessSalary from TAM_TimeDay Left Join PNT_Person ON TAM_TimeDay.PersonID=PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(DateObmevik) _
                       & "' and '" & M_Num.ConvertDate(enddate) & "'  and PNT_Person.PersonID=" & PersonID & " Group By PNT_Person.TypeProcessSalary "
                da_Table.GetDataset(ds_Table, sqlStr, "tmpCal", False)
                If ds_Table.Tables("tmpCal").Rows.Count > 0 Then
                    xhp = hpm
                    cday = cday + (CLng(Val(ds_Table.Tables("tmpCal").Rows(0).Item("LeaveI") & "")) \ xhp)
                    chr = chr + ((Val(ds_Table.Tables("tmpCal").Rows(0).Item("LeaveI") & "") Mod xhp) \ 60)
                    cmin = cmin + (Val(ds_Table.Tables("tmpCal").Rows(0).Item("LeaveI") & "") Mod xhp Mod 60)
                End If

                ctmin = chr * 60
                ctmin = ctmin + cmin
                cday = cday + (ctmin \ ((hpm + hpd) / 2))
                ctmin = ctmin Mod CLng((hpm + hpd) / 2)


                ' Fractional days use the average day length for the leftover, so with an average
                ' of 510, 2 days plus 255 minutes gives 2.5.
                Tmp_Leave(i) = cday + (ctmin / ((hpm + hpd) / 2))

                chr = ctmin \ 60
                cmin = ctmin Mod 60
                Tmpl(2 + i) = cday & "-" & Format(chr, "00") & ":" & Format(cmin, "00")
            End If
        Next

    End Sub

    ''' <summary>
    ''' After a confirmation, removes the records Button1_Click wrote for the selected year, month
    ''' and set, person by person, so those persons can be processed again.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim rows As System.Data.DataRow 'datarow 
        Dim cnt As Integer

        If MultiColumnCombo1.Text = "" Then Exit Sub
        If MultiColumnCombo2.Text = "" Then Exit Sub
        If mcc_GroupReport.Text = "" Then Exit Sub

        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT   EVM_PersonEvaluation.PersonID , EVM_GroupDetail.PersonID AS [Manager]     FROM    EVM_GroupDetail INNER JOIN " _
                & " EVM_PersonEvaluation ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id " _
                & " Where   EVM_GroupDetail.set_id =" & mcc_GroupReport.Value _
                & " order by  EVM_GroupDetail.grd_id, EVM_PersonEvaluation.PersonID "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        cnt = 0
        For Each rows In ds_Table.Tables("Person").Rows
            cnt = cnt + 1
            Try
                ds_Table.Tables("ckP").Clear()
            Catch ex As Exception
            End Try
            ' ค้นหา ID
            sqlStr = " SELECT  * From EVP_MainEvolution   Where mev_no='1' and  yea_id=" & MultiColumnCombo1.Value & "  and  mon_id =" & MultiColumnCombo2.Value & "  and    PersonID = " & rows.Item("personid") _
                        & " and set_id =" & mcc_GroupReport.Value
            ' Matches only rows with mev_no '1', the value Button1_Click always writes, and only
            ' the first matching row's mev_id is deleted.
            da_Table.GetDataset(ds_Table, sqlStr, "ckP", False)
            If ds_Table.Tables("ckP").Rows.Count > 0 Then
                Try
                    ModulClass.cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The leave and detail rows are deleted before their main row, each in its own
                    ' transaction; a failed delete is rolled back and the later deletes still run.
                    cmdsqlStr = " Delete   From EVP_Leave  Where  mev_id=" & ds_Table.Tables("ckP").Rows(0).Item("mev_id")
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                Try
                    ModulClass.cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " Delete   From EVP_DetailEvolution  Where  mev_id=" & ds_Table.Tables("ckP").Rows(0).Item("mev_id")
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                Try
                    ModulClass.cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " Delete  From EVP_MainEvolution  Where  mev_id=" & ds_Table.Tables("ckP").Rows(0).Item("mev_id")
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            End If

        Next
    End Sub

    Private Sub mcc_GroupReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_GroupReport.Click

    End Sub

    ''' <summary>
    ''' Runs Report_EvaluationDetail.rpt on the rows Button1_Click wrote, ordered by the evaluator's
    ''' PersonCode.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MultiColumnCombo1.Text = "" Then Exit Sub
        If MultiColumnCombo2.Text = "" Then Exit Sub
        If mcc_GroupReport.Text = "" Then Exit Sub

        cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
        cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\Report_EvaluationDetail.rpt"

        ' Formulas 1 to 21 pass the leave type labels as T1 to T21, and formula 22 passes the
        ' chosen set's text.
        For index As Integer = 1 To 21
            cry1.Formulas(index) = "T" & index & "= '" & LoginTime.Leave(index) & "'"
        Next

        cry1.Formulas(22) = "TXTReport= '" & mcc_GroupReport.Text & "'"

        Dim strWhere As String
        ' Filters on the same year, month and set keys, and on mev_no '1', that Button1_Click
        ' writes and Button3_Click deletes.
        strWhere = "  Where EVP_MainEvolution.mev_no='1' and   EVP_MainEvolution.yea_id=" & MultiColumnCombo1.Value & "  and   EVP_MainEvolution.mon_id =" & MultiColumnCombo2.Value & "   and EVP_MainEvolution.set_id =" & mcc_GroupReport.Value _
                  & "  order by  PNT_Person_1.PersonCode,EVP_MainEvolution.mev_no "

        ' Only the FROM, WHERE and ORDER BY parts are built here; PNT_Person is the evaluated
        ' person and PNT_Person_1 the evaluator joined through mev_evl.
        cry1.SQLQuery = "   FROM   EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN  EVM_Month EVM_Month ON EVP_MainEvolution.mon_id = EVM_Month.mon_id LEFT OUTER JOIN  EVM_Year EVM_Year ON EVP_MainEvolution.yea_id = EVM_Year.yea_id LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id LEFT OUTER JOIN  PNT_Person PNT_Person ON EVP_MainEvolution.PersonID = PNT_Person.PersonID LEFT OUTER JOIN  EVM_SetEvolution EVM_SetEvolution ON EVP_MainEvolution.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN  EVP_Leave EVP_Leave ON EVP_MainEvolution.mev_id = EVP_Leave.mev_id LEFT OUTER JOIN  PNT_Person PNT_Person_1 ON EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID LEFT OUTER JOIN  EVM_Grade EVM_Grade ON EVP_MainEvolution.gde_id = EVM_Grade.gde_id LEFT OUTER JOIN  PNM_Position PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN  PNM_Initial PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID LEFT OUTER JOIN  PNM_Initial PNM_Initial_1 ON PNT_Person_1.InitialID = PNM_Initial_1.InitialID LEFT OUTER JOIN  EVP_Header_SetEvolution EVP_Header_SetEvolution ON EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id LEFT OUTER JOIN  PNM_Cmb1 PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN   EVM_EvolutionHeader EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id  " & strWhere
        cry1.Action = 1
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same as Button2_Click, but uses Report_EvaluationDetail2.rpt.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If MultiColumnCombo1.Text = "" Then Exit Sub
        If MultiColumnCombo2.Text = "" Then Exit Sub
        If mcc_GroupReport.Text = "" Then Exit Sub

        cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
        cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\Report_EvaluationDetail2.rpt"

        For index As Integer = 1 To 21
            cry1.Formulas(index) = "T" & index & "= '" & LoginTime.Leave(index) & "'"
        Next

        cry1.Formulas(22) = "TXTReport= '" & mcc_GroupReport.Text & "'"

        Dim strWhere As String
        ' Ordered by the person's Cmb1Code and then the person's own PersonCode, not by the
        ' evaluator.
        strWhere = "  Where EVP_MainEvolution.mev_no='1' and   EVP_MainEvolution.yea_id=" & MultiColumnCombo1.Value & "  and   EVP_MainEvolution.mon_id =" & MultiColumnCombo2.Value & "   and EVP_MainEvolution.set_id =" & mcc_GroupReport.Value _
                & "  order by  PNM_Cmb1.Cmb1Code ,PNT_Person.PersonCode,EVP_MainEvolution.mev_no "

        cry1.SQLQuery = "   FROM         EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN  EVM_Month EVM_Month ON EVP_MainEvolution.mon_id = EVM_Month.mon_id LEFT OUTER JOIN  EVM_Year EVM_Year ON EVP_MainEvolution.yea_id = EVM_Year.yea_id LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id LEFT OUTER JOIN  PNT_Person PNT_Person ON EVP_MainEvolution.PersonID = PNT_Person.PersonID LEFT OUTER JOIN  EVM_SetEvolution EVM_SetEvolution ON EVP_MainEvolution.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN  EVP_Leave EVP_Leave ON EVP_MainEvolution.mev_id = EVP_Leave.mev_id LEFT OUTER JOIN  PNT_Person PNT_Person_1 ON EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID LEFT OUTER JOIN  EVM_Grade EVM_Grade ON EVP_MainEvolution.gde_id = EVM_Grade.gde_id LEFT OUTER JOIN  PNM_Position PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN  PNM_Initial PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID LEFT OUTER JOIN  PNM_Initial PNM_Initial_1 ON PNT_Person_1.InitialID = PNM_Initial_1.InitialID LEFT OUTER JOIN  EVP_Header_SetEvolution EVP_Header_SetEvolution ON EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id LEFT OUTER JOIN  PNM_Cmb1 PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN   EVM_EvolutionHeader EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id  " & strWhere
        cry1.Action = 1
    End Sub

    ''' <summary>
    ''' Opens one of three import dialogs, chosen by chkcom, LoginTime.TypeProcess and
    ''' LoginTime.ID_Company.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If chkcom = "CP" Then
            ' With chkcom "CP", only these six company ids open a dialog, and any other company
            ' does nothing.
            If LoginTime.ID_Company = 1 Or LoginTime.ID_Company = 3 Or LoginTime.ID_Company = 4 Or LoginTime.ID_Company = 9 Or LoginTime.ID_Company = 10 Or LoginTime.ID_Company = 27 Then
                Dim frmimport = New frmImportAllowExpBELLAVIK()
                frmimport.ShowDialog()
            Else
            End If
        Else
            ' When chkcom is not "CP", process type 125 opens frmImportAllowExp, the P65_Nortera
            ' type opens the same company-filtered dialog as above, and any other type opens
            ' frmImportAllowExp0.
            If LoginTime.TypeProcess = 125 Then 'ประพฤติ
                Dim frmimport = New frmImportAllowExp()
                frmimport.ShowDialog()
            ElseIf LoginTime.TypeProcess = EmName_VB.P65_Nortera Then 'ขาด
                If LoginTime.ID_Company = 1 Or LoginTime.ID_Company = 3 Or LoginTime.ID_Company = 4 Or LoginTime.ID_Company = 9 Or LoginTime.ID_Company = 10 Or LoginTime.ID_Company = 27 Then
                    Dim frmimport = New frmImportAllowExpBELLAVIK()
                    frmimport.ShowDialog()
                Else
                    Exit Sub
                End If
            Else
                Dim frmimport = New frmImportAllowExp0()
                frmimport.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens FrmSavepath modally, centred on this form, with its three group boxes captioned KPI,
    ''' Peer and 360 and its chkcom set to "SG".
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim frm = New FrmSavepath()
        frm.GroupBox3.Text = "KPI"
        frm.GroupBox4.Text = "Peer"
        frm.GroupBox5.Text = "360"
        frm.StartPosition = FormStartPosition.CenterParent
        frm.chkcom = "SG"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens FrmAbsence_RB modally; the button is only visible when EV_Load found process type 91.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim frm = New FrmAbsence_RB()
        frm.ShowDialog()
    End Sub


End Class
