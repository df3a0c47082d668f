' Fills two report staging tables for the current Com_name. AglityReport clears TMP_ReportAgility,
' then for each person from the Navigation query turns the leave allowances configured for that
' person's leave level into minutes and inserts one row per person. LanleNex clears
' TAP_tmpReportLanleNex, lists the distinct names of the grouping chosen in mcc_GroupReport, and
' for each name sums leave and absence minutes over the ccb1 to ccb2 range, works out head counts
' and a percentage, and inserts one summary row while moving the progress bar. Both methods share
' form-level state such as ds_Table, cExecute, sqlForm and the CheckBox10 filter choice.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic
Imports GotDotNet.XPTaskBar
Imports TimeAtt.M_Declared

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each person's ID_Leave 2 allowance goes to column S and the ID_Leave 3 allowance goes to
    ''' column B, both in minutes.
    ''' </summary>
    Public Sub AglityReport()


        Dim L_Leave, LeaveC As Integer
        Dim HperDS As Double
        Dim DvLeave As DataView
        Dim Rs_Data As DataRow
        Dim HperUser() As String
        Dim strEmpType1 As String
        Dim L_Lam() As Long
        Dim SumM(), Sum_D() As Integer
        Dim lamD2() As Double
        Dim strEmployType As String

        ' The chosen fragment is put straight after the FROM/JOIN part of the query, so it has to
        ' supply the opening filter condition.
        If CheckBox10.Checked = True Then strEmployType = L_Wh_NoResig Else strEmployType = L_Wh


        ' The delete commits in its own transaction before any insert, so running the report again
        ' for the same Com_name replaces the earlier rows instead of adding to them.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From TMP_ReportAgility  Where Com = ? "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@P1", "NV", Com_name)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        ReDim SumM(2)
        ReDim Sum_D(2)
        ReDim L_Lam(2)
        ReDim lamD2(5)

        '******************Load ConfigLeave
        Try
            ' The lookup returns Nothing before the first load, so the exception from Clear is
            ' ignored on purpose.
            ds_Table.Tables("TAM_ConfigLeave").Clear()
        Catch
        End Try
        sqlStr = "Select TAM_ConfigLeave.* From TAM_ConfigLeave Where Id_Company= " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigLeave", False)
        '*************************end
        strEmpType1 = _Wh()
        strEmpType1 = strEmpType1 & empType()

        '********************Load Navigation.
        Try
            ds_Table.Tables("Navigation").Clear()
        Catch
        End Try
        sqlStr = "Select PNT_Person.Personid  ," _
        & " TAP_DataTime.LeaveLevel ,TAP_DataTime.HperUser ,PNT_Person.TypeProcessSalary" & sqlForm _
        & " INNER JOIN   TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " _
        & strEmployType _
        & "  " _
        & strEmpType1
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        '********************End 
        DvLeave = New DataView(ds_Table.Tables("TAM_ConfigLeave"))
        For Each Rs_Data In ds_Table.Tables("Navigation").Rows
            L_Leave = 0
            LeaveC = 0
            ' The working day length in minutes comes from an "h:m" value such as "8:30", which
            ' gives 8*60+30 = 510. Without a colon, the code uses HP_M for monthly-paid staff
            ' ("M") and HP_D for everyone else.
            If Rs_Data("HperUser") & "" <> "" And InStr(Rs_Data("HperUser") & "", ":") > 0 Then
                HperUser = Split(Rs_Data("HperUser"), ":")
                HperDS = Val(HperUser(0)) * 60 + Val(HperUser(1))
            Else
                If Rs_Data("TypeProcessSalary") = "M" Then
                    HperDS = HP_M
                Else
                    HperDS = HP_D
                End If
            End If

            ' There is one lookup for each leave type on the person's level, and only the first
            ' matching configuration row is used. If no row matches, the value stays 0.
            DvLeave.RowFilter = "  Leave_Level= " & Val(Rs_Data("LeaveLevel") & "") & " and " _
                              & "ID_Leave=2"

            If DvLeave.Count > 0 Then
                ' The allowance is days × day length + hours × 60 + minutes. For example, 3 days,
                ' 2 hours and 15 minutes at 510 minutes a day gives 1530 + 120 + 15 = 1665.
                ' Storing a fractional result in an Integer rounds it.
                LeaveC = Val(DvLeave(0)("LeaveD") & "") * HperDS
                LeaveC = LeaveC + Val(DvLeave(0)("LeaveH") & "") * 60
                LeaveC = LeaveC + Val(DvLeave(0)("LeaveM") & "")
            End If
            DvLeave.RowFilter = "  Leave_Level= " & Val(Rs_Data("LeaveLevel") & "") & " and " _
                                & "ID_Leave=3"
            If DvLeave.Count > 0 Then
                L_Leave = Val(DvLeave(0)("LeaveD") & "") * HperDS
                L_Leave = L_Leave + Val(DvLeave(0)("LeaveH") & "") * 60
                L_Leave = L_Leave + Val(DvLeave(0)("LeaveM") & "")
            End If
            ' Each person is written in a separate transaction. If the insert fails, it is rolled
            ' back and the loop goes on, so that person simply has no row.
            Try
                ''************หาความป่วย
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  TMP_ReportAgility (Com,PersonID,S,B) values(?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NM", Rs_Data("Personid"))
                cExecute.sqlParameter_Value("@P3", "I", LeaveC)
                cExecute.sqlParameter_Value("@P4", "I", L_Leave)
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try


            cExecute.Close()
        Next

    End Sub
    Public Sub LanleNex()

        Dim Rs_Table As DataRow
        Dim ArrGroupReport() As String
        Dim B1() As Long
        Dim Lam() As Integer
        Dim strWhr, strEmployType As String

        Dim HperM() As Integer
        Dim T1 As Double
        Dim SumD() As Double
        Dim STemp As String
        If CheckBox10.Checked = True Then strEmployType = L_Wh_NoResig Else strEmployType = L_Wh

        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From TAP_tmpReportLanleNex  Where Com_= ? "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@P1", "NV", Com_name)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        ReDim HperM(2)
        ReDim Lam(2)
        ReDim B1(2)
        ReDim SumD(5)

        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.Visible = True

        Me.Refresh()

        strWhr = _Wh()
        strWhr = strWhr & empType()
        ' Only the first comma-separated entry of Group1 is used. It is spliced into the PNM_Cmb
        ' table name and the matching NameT column name.
        ArrGroupReport = Split(mcc_GroupReport.DropDownList.GetValue("Group1"), ",")


        '********************Load Navigation.
        Try
            ds_Table.Tables("Navigation").Clear()
        Catch
        End Try
        sqlStr = "Select  DISTINCT PNM_Cmb" & ArrGroupReport(0) & ".Cmb" & ArrGroupReport(0) & "NameT as name " _
        & sqlForm _
        & strEmployType _
        & "  " _
        & strWhr

        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        '********************End 

        B1(1) = 0
        B1(2) = 0
        SumD(1) = 0

        ' B1(0) holds the total number of groups and B1(1) the number done so far. With no groups
        ' the loop never runs, so the percentage is never divided by zero.
        B1(0) = ds_Table.Tables("Navigation").Rows.Count

        XtraProgressBar1.BarValue = 0
        For Each Rs_Table In ds_Table.Tables("Navigation").Rows
            STemp = ""
            Try
                ds_Table.Tables("C").Clear()
            Catch
            End Try
            sqlStr = " TAM_TimeDay.C_DayAbs_D "
            sqlStr = sqlStr & "   + TAM_TimeDay.LeaveI2 + TAM_TimeDay.LeaveD2 "
            sqlStr = sqlStr & "   + TAM_TimeDay.LeaveI8 + TAM_TimeDay.LeaveD8 "
            sqlStr = sqlStr & "   + TAM_TimeDay.LeaveI3 + TAM_TimeDay.LeaveD3 "
            sqlStr = "Select SUM(" & sqlStr & ") AS d " _
                    & sqlForm _
                    & " INNER Join TAM_TimeDay ON PNT_Person.PersonID = TAM_TimeDay.PersonID " _
                    & strEmployType _
                    & " and " _
                    & " PNM_Cmb" & ArrGroupReport(0) & ".Cmb" & ArrGroupReport(0) & "NameT ='" & Replace(Rs_Table("name") & "", "'", "''") & "' and " _
                    & " (TAM_TimeDay.WorkDay BETWEEN '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb2.Value) & "') " _
                    & empType()

            da_Table.GetDataset(ds_Table, sqlStr, "C", False)

            SumD(1) = Val(ds_Table.Tables("C").Rows(0)("D") & "")
            ' The minutes become days at HP_D minutes per day, rounded to the CkDigi format.
            SumD(1) = Format(SumD(1) / HP_D, CkDigi)
            T1 = Val(ds_Table.Tables("C").Rows(0)("D") & "")
            ' The same total is also written as "days-hh:mm". With HP_D = 480 and 1000 minutes,
            ' that is 2 days and 40 minutes left over, which gives "2-00:40".
            STemp = T1 \ HP_D & "-"
            T1 = T1 Mod HP_D
            STemp = STemp & Format((T1 \ 60), "00") & ":"
            STemp = STemp & Format((T1 Mod 60), "00")
            '*********************************ดูตัวคำนาณ************
            Try
                ds_Table.Tables("C").Clear()
            Catch
            End Try
            ' This counts the group's people under the same employee filter as the lost-time sum
            ' and uses it as the base head count.
            sqlStr = "Select Count(Pnt_person.PersonCode) AS d " _
                    & sqlForm _
                    & strEmployType _
                    & " and " _
                    & " PNM_Cmb" & ArrGroupReport(0) & ".Cmb" & ArrGroupReport(0) & "NameT ='" & Replace(Rs_Table("name") & "", "'", "''") & "' " _
                    & empType()
            da_Table.GetDataset(ds_Table, sqlStr, "C", False)

            SumD(2) = Val(ds_Table.Tables("C").Rows(0)("D") & "")
            '*************เก่า-ออก-รายเดือน  ใน เดือน
            Try
                ds_Table.Tables("C").Clear()
            Catch
            End Try
            sqlStr = "Select Count(Pnt_person.PersonCode) AS d " _
                & sqlForm _
                & L_Wh_NoResig _
                & " and " _
                & " PNM_Cmb" & ArrGroupReport(0) & ".Cmb" & ArrGroupReport(0) & "NameT ='" & Replace(Rs_Table("name") & "", "'", "''") & "' " _
                & " and PNT_Person.EndDate BETWEEN '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb2.Value) & "' " _
                & empType()
            da_Table.GetDataset(ds_Table, sqlStr, "C", False)
            ' SumD(3) adds the people whose EndDate falls in the range to the base count.
            SumD(3) = SumD(2) + Val(ds_Table.Tables("C").Rows(0)("D") & "")
            '*************เข้า+-รายเดือน  ใน เดือน
            Try
                ds_Table.Tables("C").Clear()
            Catch
            End Try
            sqlStr = "Select Count(Pnt_person.PersonCode) AS d " _
                & sqlForm _
                & L_Wh_NoResig _
                & " and " _
                & " PNM_Cmb" & ArrGroupReport(0) & ".Cmb" & ArrGroupReport(0) & "NameT ='" & Replace(Rs_Table("name") & "", "'", "''") & "' " _
                & " and PNT_Person.StartDate BETWEEN '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb2.Value) & "' " _
                & empType()
            da_Table.GetDataset(ds_Table, sqlStr, "C", False)
            ' The order matters because SumD(3) needs the base count before SumD(2) is
            ' overwritten. For example, base 50 with 3 leavers and 5 joiners gives SumD(3) = 53
            ' and SumD(2) = 48.
            SumD(2) = SumD(3) - Val(ds_Table.Tables("C").Rows(0)("D") & "")

            ' The average head count is the mean of the two counts, (48+53)/2 = 50.5. Multiplied
            ' by the txtTDay working days, such as 22, it gives 1111 available person-days. The
            ' percentage is lost days divided by that figure, times 100. If the divisor is 0,
            ' Double division gives Infinity or NaN rather than throwing.
            SumD(4) = (SumD(2) + SumD(3)) / 2
            SumD(5) = Val(txtTDay.Text) * ((SumD(2) + SumD(3)) / 2)
            SumD(0) = (SumD(1) / SumD(5)) * 100

            Try
                '***********INSERT 
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' SumD(2) is stored as Emp_MonthE, SumD(3) as Emp_MonthS and the "d-hh:mm" text as
                ' LeaveSum. Each group row uses its own transaction and is rolled back on failure.
                cmdsqlStr = " insert into  TAP_tmpReportLanleNex (Com_,Cm_,Total_lost,Emp_MonthE,Emp_MonthS,EmpAVG,Total_Day,per_cen ,LeaveSum) values(?,?,?,?,?,?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NV", Rs_Table("name") & "")
                cExecute.sqlParameter_Value("@P3", "F", SumD(1))
                cExecute.sqlParameter_Value("@P4", "F", SumD(2))
                cExecute.sqlParameter_Value("@P5", "F", SumD(3))
                cExecute.sqlParameter_Value("@P6", "F", Format(SumD(4), CkDigi))
                cExecute.sqlParameter_Value("@P7", "F", Format(SumD(5), CkDigi))
                cExecute.sqlParameter_Value("@P8", "F", Format(SumD(0), CkDigi))
                cExecute.sqlParameter_Value("@P9", "NV", STemp)
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            cExecute.Close()
            B1(1) = B1(1) + 1

            ' The bar is set to the percentage of groups finished, and it stops being updated once
            ' it reaches BarMax.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((B1(1) / B1(0)) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next
        xgp1.Visible = False
        xgp2.Visible = False

    End Sub


End Class
