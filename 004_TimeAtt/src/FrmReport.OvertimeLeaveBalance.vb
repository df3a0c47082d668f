' Recalculates per-employee overtime and leave figures into TAP_DataTime, and holds several
' smaller report helpers. The helpers build a filter from checked report cases, check a program
' permission, load a memo list and rebuild TMP_TmpElnozo with behaviour counts. The methods share
' the form's ds_Table, da_Table, sqlStr and cExecute, so each query first clears the DataTable it
' is about to refill. process_LeaveConfig_OT21 reads company settings into "N" and employees into
' "Navigation". It then writes one parameterised update per employee inside a single transaction,
' and when TypeProcess is 138 it makes a second transactional pass over the same rows.
Imports System.Data
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The progress bar counts both passes with countRow(1), and countRow(0) holds the number of
    ''' Navigation rows.
    ''' </summary>
    Public Sub process_LeaveConfig_OT21()
        Dim arrOT() As String
        Dim sumOTLeave As Boolean
        Dim dr As DataRow
        Dim whereStr As String
        Dim countRow(2) As Long
        ' Index 1 is the overtime start date for non-"M" salary types and index 2 is the start
        ' date for "M". A slot stays at the default DateTime when its column cannot be read or
        ' converted.
        Dim dateSet(2) As DateTime
        Dim leave4 As Integer
        Dim totalOT As Double
        Dim startDate As DateTime
        Dim whStr As String
        Dim arrDay() As String
        Dim arrTime() As String
        Dim hoursPerDayLeave As Integer
        Dim hoursPerDay As Integer
        Dim summer As Double
        Dim sDay As Integer
        Dim sHour As Integer
        Dim sMin As Integer
        Dim endDate As DateTime

        ' CheckBox10 chooses between the two login filter clauses, and whereStr is appended after
        ' the join below.
        If CheckBox10.Checked Then
            whereStr = LoginTime.L_Wh_NoResig
        Else
            whereStr = LoginTime.L_Wh
        End If
        sumOTLeave = False

        Try
            ds_Table.Tables("N").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT DateLeaveOther_M,  SumleaveOther,Year_SumHistory  ,CKSumOT_LeaveOT FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "N", False)
        If ds_Table.Tables("N").Rows.Count > 0 Then
            Try
                ' Any failure while reading or converting either column is swallowed, so the
                ' matching dateSet slot simply keeps its default.
                If ds_Table.Tables("N").Rows(0)("SumleaveOther") <> Nothing Then
                    dateSet(1) = CDate(ds_Table.Tables("N").Rows(0)("SumleaveOther"))
                End If
            Catch ex As Exception
            End Try
            Try
                If ds_Table.Tables("N").Rows(0)("DateLeaveOther_M") <> Nothing Then
                    dateSet(2) = CDate(ds_Table.Tables("N").Rows(0)("DateLeaveOther_M"))
                End If
            Catch ex As Exception
            End Try
            ' CKSumOT_LeaveOT is read only when Type_LeaveOT is 1. Otherwise sumOTLeave stays
            ' False, and the weighted branch further down cannot run.
            If LoginTime.Type_LeaveOT = 1 Then
                Try
                    sumOTLeave = CBool(ds_Table.Tables("N").Rows(0)("CKSumOT_LeaveOT"))
                Catch ex As Exception
                End Try
            End If
        End If

        whStr = _Wh()
        whStr &= empType()
        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try
        ' WorkLife is computed by dbo.date1 from StartDate to today. It is written to Rrp_Note
        ' only when TypeProcess is 138.
        sqlStr = "Select  TAP_DataTime.Year_Leave4 , PNT_Person.Personid ,TAP_DataTime.Year_Annal ,TAP_DataTime.OTSum_Year ,TypeProcessSalary,  PNT_Person.TypeProcessSalary , PNT_Person.PassDate  ,PNT_Person.StartDate ,dbo.date1(PNT_Person.StartDate, '" & ConvertDate(Now.Date) & "') AS WorkLife " & LoginTime.sqlForm & "   INNER JOIN TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID  " & whereStr & "  " & whStr
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)

        countRow(1) = 0
        countRow(2) = 0
        countRow(0) = ds_Table.Tables("Navigation").Rows.Count
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True

        cExecute = New connExecute("")
        Try
        cExecute.BeginTransaction()
        ' The ? markers are positional, so the four sqlParameter_Value calls in the loop must keep
        ' the p1..p4 order that matches them.
        cmdsqlStr = " update TAP_DataTime  set TotalOT_Leave21= ? , Rrp_Note=? ,tmp_Leave4=?  Where personID=? "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        For Each dr In ds_Table.Tables("Navigation").Rows
            Try
                ' Converts OTSum_Year from "hours:minutes" into minutes, so "12:30" gives 12*60+30
                ' = 750. A value that is null or has no colon falls to 0.
                arrOT = Split(CStr(dr("OTSum_Year")), ":")
                totalOT = Val(arrOT(0)) * 60 + Val(arrOT(1))
            Catch ex As Exception
                totalOT = 0
            End Try
            Try
                ds_Table.Tables("L21").Clear()
            Catch ex As Exception
            End Try
            If dr("TypeProcessSalary") = "M" Then
                startDate = dateSet(2)
            Else
                startDate = dateSet(1)
            End If
            ' The SUM query always returns one row. Null sums turn into "" and then into 0 through
            ' Val, so Rows(0) is always present.
            sqlStr = "SELECT SUM(OTH1) AS O1,SUM(OTH2) AS O2,SUM(OTH3) AS O3,SUM(OTH4) AS O4,SUM(OTH5) AS O5,SUM(OTH6) AS O6  FROM TAM_TimeDay Where Type_OT=1 and  WorkDay>='" & ConvertDate(startDate) & "' and  PersonID = " & dr("PersonID")
            da_Table.GetDataset(ds_Table, sqlStr, "L21", False)
            ' Weighted mode multiplies O1..O5 by the rates OT1..OT5, and O6 is added at face
            ' value. For example, O1 = 120 with OT1 = "1.5" adds 180. In the other mode the six
            ' sums are added unweighted.
            If LoginTime.Type_LeaveOT = 1 And sumOTLeave Then
                totalOT += Val(ds_Table.Tables("L21").Rows(0)("O1") & "") * Val(LoginTime.OT1)
                totalOT += Val(ds_Table.Tables("L21").Rows(0)("O2") & "") * Val(LoginTime.OT2)
                totalOT += Val(ds_Table.Tables("L21").Rows(0)("O3") & "") * Val(LoginTime.OT3)
                totalOT += Val(ds_Table.Tables("L21").Rows(0)("O4") & "") * Val(LoginTime.OT4)
                totalOT += Val(ds_Table.Tables("L21").Rows(0)("O5") & "") * Val(LoginTime.OT5)
                totalOT += Val(ds_Table.Tables("L21").Rows(0)("O6") & "")
            Else
                totalOT += Val(ds_Table.Tables("L21").Rows(0)("O1") & "") + Val(ds_Table.Tables("L21").Rows(0)("O2") & "") + Val(ds_Table.Tables("L21").Rows(0)("O3") & "") + Val(ds_Table.Tables("L21").Rows(0)("O4") & "") + Val(ds_Table.Tables("L21").Rows(0)("O5") & "") + Val(ds_Table.Tables("L21").Rows(0)("O6") & "")
            End If
            cExecute.sqlParameter_Value("@p1", "NM", totalOT)
            If LoginTime.TypeProcess = 138 Then
                cExecute.sqlParameter_Value("@p2", "NV", dr("WorkLife") & "")
            Else
                cExecute.sqlParameter_Value("@p2", "NV", "")
            End If
            leave4 = 0
            ' Leave4 is parsed only when Ck_TypeProgram_Telrovik_Hotel is 1, and it is written as
            ' 0 otherwise.
            If Ck_TypeProgram_Telrovik_Hotel = 1 Then
                Try
                    If Trim(dr("Year_Leave4") & "") <> "" Then
                        arrDay = Trim(dr("Year_Leave4") & "").Trim().Split("-"c)
                        arrTime = arrDay(1).Trim().Split(":"c)
                        If dr("TypeProcessSalary") = "M" Then
                            hoursPerDayLeave = LoginTime.HP_M
                        Else
                            hoursPerDayLeave = LoginTime.HP_D
                        End If
                        ' Year_Leave4 is read as "days-hours:minutes", with days scaled by the
                        ' per-day value for the salary type. With "2-3:15" and a per-day value of
                        ' 480, this gives 2*480 + 3*60 + 15 = 1155. Any parse failure sets leave4
                        ' to 0.
                        leave4 = CInt(Val(arrDay(0)) * hoursPerDayLeave + Val(arrTime(0)) * 60 + CDbl(arrTime(1)))
                    End If
                Catch ex As Exception
                    leave4 = 0
                End Try
            End If
            cExecute.sqlParameter_Value("@p3", "NM", leave4)
            cExecute.sqlParameter_Value("@p4", "NM", dr("PersonID"))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            countRow(1) += 1
            ' DoEvents keeps the form responsive during the loop. The bar is refreshed only on
            ' every 15th row: after 30 of 200 rows it shows Int(30/200*100) = 15.
            Application.DoEvents()
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And countRow(1) Mod 15 = 0 Then
                XtraProgressBar1.BarValue = CInt(Int(countRow(1) / countRow(0) * 100))
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next
        ' All updates commit together. Any exception rolls back every row of this pass and is
        ' rethrown, and the connection is closed either way.
        cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            Throw
        Finally
            cExecute.Close()
        End Try

        ' countRow(1) is not reset here, so this pass keeps counting on from where the first pass
        ' stopped.
        If LoginTime.TypeProcess = 138 Then
            cExecute = New connExecute("")
            Try
            cExecute.BeginTransaction()
            cmdsqlStr = " update TAP_DataTime  set tmp_1= ? , tmp_2=? , tmp_3=?   Where personID=? "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            For Each dr In ds_Table.Tables("Navigation").Rows
                sDay = 0
                sHour = 0
                sMin = 0
                If dr("TypeProcessSalary") = "M" Then
                    hoursPerDay = LoginTime.HP_M
                Else
                    hoursPerDay = LoginTime.HP_D
                End If
                endDate = Now
                ' When Year_Annal is zero, endDate is capped at 31 December of the start year.
                ' Such an employee then qualifies at the year check unless the start year is still
                ' ahead of today. Everyone else qualifies only if they started in the current
                ' year.
                If Val(dr("Year_Annal") & "") = 0 Then
                    If endDate > New DateTime(CInt(dr("StartDate").Year), 12, 31) Then
                        endDate = New DateTime(CInt(dr("StartDate").Year), 12, 31)
                    End If
                End If
                If dr("StartDate").Year = endDate.Year Then
                    summer = cal_SummerBang.CalSummer_Bang(CStr(dr("PersonID")), CDate(dr("StartDate")), CDate(dr("PassDate")), hoursPerDay, endDate.Date, 0, dr)
                    If summer > 0 Then
                        ' Splits the summer result into days, hours and minutes using hoursPerDay
                        ' as the day length. With hoursPerDay = 480 and summer = 1000: 1000\480 =
                        ' 2 days, the remainder of 40 gives 0 hours and 40 minutes. Employees that
                        ' are skipped or have a result of zero are written as 0/0/0.
                        sDay = CLng(summer) \ hoursPerDay
                        sHour = CLng(summer Mod hoursPerDay) \ 60
                        sMin = CInt(summer Mod hoursPerDay Mod 60)
                    End If
                End If
                cExecute.sqlParameter_Value("@p1", "I", sDay)
                cExecute.sqlParameter_Value("@p2", "I", sHour)
                cExecute.sqlParameter_Value("@p3", "I", sMin)
                cExecute.sqlParameter_Value("@p4", "NM", dr("PersonID"))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                countRow(1) += 1
                Application.DoEvents()
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And countRow(1) Mod 15 = 0 Then
                    XtraProgressBar1.BarValue = CInt(Int(countRow(1) / countRow(0) * 100))
                    XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                    XtraProgressBar1.BarPerformStep(False)
                End If
            Next
            cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                Throw
            Finally
                cExecute.Close()
            End Try
        End If
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' UpdateData pushes pending grid edits into TAM_ReportCase before the view filters on ck=1.
    ''' </summary>
    Public Function LeaveStr() As String
        gexTableL.UpdateData()
        Dim dv As New DataView(ds_.Tables("TAM_ReportCase"))
        dv.RowFilter = "ck=1"
        Dim i As Integer
        Dim strWhere As String = ""
        ' ORs the Where text of every checked case and wraps the result in " and (...)". Two
        ' checked rows "A" and "B" give " and (  A or B)  ", and no checked rows give an empty
        ' string.
        For i = 0 To dv.Count - 1
            If strWhere <> "" Then
                strWhere = strWhere & " or " & dv(i)("Where")
            Else
                strWhere = "  " & dv(i)("Where")
            End If
        Next
        If strWhere <> "" Then strWhere = " and (" & strWhere & ")  "
        Return strWhere
    End Function

    ''' <summary>
    ''' Returns True when at least one ADM_CkProgram row exists for ProCode ZVSA and the logged-in
    ''' user. It uses its own Mydata and DataSet, so the form's shared tables are left untouched.
    ''' </summary>
    Public Function CkEditMoney() As Boolean
        Dim result As Boolean
        Dim daCk As Mydata
        Dim dsCk As New DataSet
        daCk = New Mydata(adoConn, "", "")
        result = False
        sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE  ProCode='ZVSA'  and  UserID = " & LoginTime.L_IDUser
        daCk.GetDataset(dsCk, sqlStr, "ADM_CkProgram", False)
        If dsCk.Tables("ADM_CkProgram").Rows.Count > 0 Then result = True
        Return result
    End Function

    ''' <summary>
    ''' Reloads every TAM_memoName row, binds it to mccS_Nmemo, and then shows that control and its
    ''' label.
    ''' </summary>
    Public Sub TAM_memoName()
        Try
            ds_Table.Tables("TAM_memoName").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select *  from TAM_memoName"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_memoName", False)
        mccS_Nmemo.SetDataBinding(ds_Table, "TAM_memoName")
        mccS_Nmemo.Visible = True
        Label18.Visible = True
    End Sub

    ''' <summary>
    ''' Rebuilds TMP_TmpElnozo with one row per employee. The row holds the counts of two
    ''' configured behaviour types within the ccb1..ccb2 range.
    ''' </summary>
    Public Sub AddDataElnozo()
        Dim dr As DataRow
        Dim countRow(2) As Long
        Dim cntBehave(2) As Integer
        Dim behaveID(2) As Integer

        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.Visible = True
        Me.Refresh()
        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "Select  PNT_Person.PersonID " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)

        ' The delete runs and commits in its own transaction before any insert. If it fails, it is
        ' rolled back silently and the method carries on.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " Delete From TMP_TmpElnozo"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            ds_Table.Tables("TMP_TmpElnozo").Clear()
        Catch ex As Exception
        End Try
        ' The company's setup row is loaded into the local DataTable named TMP_TmpElnozo. V1 and
        ' V2 give the two behaviour detail IDs, which stay 0 when there is no row or the
        ' conversion fails.
        sqlStr = "SELECT     *  FROM  TAM_TmpSETElnozo Where IDCompany =" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TMP_TmpElnozo", False)
        If ds_Table.Tables("TMP_TmpElnozo").Rows.Count > 0 Then
            Try
                behaveID(1) = CInt(ds_Table.Tables("TMP_TmpElnozo").Rows(0)("V1"))
                behaveID(2) = CInt(ds_Table.Tables("TMP_TmpElnozo").Rows(0)("V2"))
            Catch ex As Exception
                behaveID(1) = 0
                behaveID(2) = 0
            End Try
        End If

        countRow(1) = 0
        countRow(2) = 0
        countRow(0) = ds_Table.Tables("Navigation").Rows.Count
        XtraProgressBar1.BarValue = 0
        For Each dr In ds_Table.Tables("Navigation").Rows
            Try
                ds_Table.Tables("N").Clear()
            Catch ex As Exception
            End Try
            ' Adding a day to ccb2 and comparing with < includes every time on the last selected
            ' date.
            sqlStr = "SELECT     COUNT(*) AS   C  FROM PNT_Behave   Where   PersonID =" & dr("personid") & " and  BehaveDate   >= '" & ConvertDate(ccb1.Value) & "' AND   BehaveDate   <  '" & ConvertDate(ccb2.Value.AddDays(1)) & "'  and   BehaveDetailID =  " & behaveID(1)
            da_Table.GetDataset(ds_Table, sqlStr, "N", False)
            cntBehave(1) = CInt(Val(ds_Table.Tables("N").Rows(0)("C") & ""))
            Try
                ds_Table.Tables("N").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT     COUNT(*) AS   C  FROM PNT_Behave   Where   PersonID =" & dr("personid") & " and  BehaveDate   >= '" & ConvertDate(ccb1.Value) & "' AND   BehaveDate   <  '" & ConvertDate(ccb2.Value.AddDays(1)) & "'  and   BehaveDetailID =  " & behaveID(2)
            da_Table.GetDataset(ds_Table, sqlStr, "N", False)
            cntBehave(2) = CInt(Val(ds_Table.Tables("N").Rows(0)("C") & ""))
            ' Each insert has its own transaction, so a failing employee is rolled back and
            ' skipped without stopping the loop.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  TMP_TmpElnozo  (personid,Tmp1,Tmp2 ) values(" & dr("personid") & "," & cntBehave(1) & "," & cntBehave(2) & " )  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
            countRow(1) += 1
            ' Unlike the overtime pass, this loop refreshes the bar after every row.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = CInt(Int(countRow(1) / countRow(0) * 100))
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' TypeProcess 138 opens frmSETPosition as a modal dialog instead of rebuilding TMP_TmpElnozo.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If LoginTime.TypeProcess = 138 Then
            Dim fm As New frmSETPosition
            fm.ShowDialog()
        Else
            AddDataElnozo()
        End If

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Nothing is saved when TmpSelect has no rows. Otherwise the case is saved under rpt_Name
        ' joined with Case_.
        If ds_.Tables("TmpSelect").Rows.Count = 0 Then

        Else
            SaveCaseRunReport(rpt_Name & Case_)
        End If

    End Sub

End Class
