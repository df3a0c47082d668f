Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.Export
Imports Microsoft.Office.Interop

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    Sub Ch_tmpreport()
        Dim dtr_50 As DataRow
        Dim dtw_50 As DataRow
        Dim StartDate() As String
        Dim Str_Wh As String

        Dim xMaxDay, xMin, xWorkday, xOt_Day, myDate As Double
        Dim RateCal As Integer
        Dim TimeTotal(), i, n, BreakCal(), L_D() As Integer
        Dim Case_1, Case_2, StrDate, s_holiday As String
        Dim N5, N6, N7, N8 As Double
        Dim TotalWorkday(), W_DayAll, AllAbsen(), BonusWork() As Long
        Dim _checkOt, Ot(), Sum_mon() As Double
        Dim dfStartOtNight As Date
        Dim BusTimer, lunchTimer, dinnerTimer, AgeStart, T_cutdayselect As TimeSpan
        Dim count_wh, countlunch, countdinner As Integer
        Dim F1, F2, Str_timeWork, myEmptype As String

        If (CheckBox10.Checked = True) Then
            Str_Wh = LoginTime.L_Wh_NoResig
        Else
            Str_Wh = LoginTime.L_Wh
        End If

        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From Tmp_Report  Where Com = ? "

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@P1", "NV", Com_name)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        ReDim TimeTotal(2), BreakCal(3)
        ReDim TotalWorkday(2), Sum_mon(5)

        Str_timeWork = _Wh()
        Str_timeWork = Str_timeWork & empType()

        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "Select  dbo.date1(PNT_Person.StartDate,'" & ConvertDate(Now.Date) & "')" & " AS AgeStart  , PNT_Person.Personid  " & LoginTime.sqlForm + " INNER JOIN   " + _
            "TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " & Str_Wh & "  " _
            & Str_timeWork

        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)

        TotalWorkday(1) = 0
        TotalWorkday(2) = 0
        TotalWorkday(0) = ds_Table.Tables("Navigation").Rows.Count
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True

        For Each dtr_50 In ds_Table.Tables("Navigation").Rows
            Try
                ds_Table.Tables("Di").Clear()
            Catch ex As Exception
            End Try

            sqlStr = "SELECT  PersonID   FROM  TAP_Diligent Where  PersonID =" & dtr_50("Personid") & " and  B_Diligent >0  and  (Diligent_Year * 1000 + Diligent_Month )  >= " & _
                                 (ccb1.Value.Year * 1000 + ccb1.Value.Month) & " and (Diligent_Year * 1000 + Diligent_Month )  <= " & (ccb2.Value.Year * 1000 + ccb2.Value.Month) & " "

            da_Table.GetDataset(ds_Table, sqlStr, "Di", False)
            Try
                ds_Table.Tables("N5").Clear()
            Catch ex As Exception
            End Try

            sqlStr = "SELECT     COUNT(*) AS   C   FROM  PNT_Behave INNER JOIN " & _
                    " PNM_BehaveDetail ON PNT_Behave.BehaveDetailID = PNM_BehaveDetail.BehaveDetailID  " & _
                    "Where   PNT_Behave.PersonID  =" & dtr_50("personid") & " and  " & "PNT_Behave.BehaveDate   >= '" & ConvertDate(ccb1.Value) & "' AND  " & _
                    " PNT_Behave.BehaveDate   <  '" & ConvertDate(ccb2.Value.AddDays(1)) & "'  and  PNM_BehaveDetail.BehaveDetailT LIKE '8.1%' "

            da_Table.GetDataset(ds_Table, sqlStr, "N5", False)

            Try
                ds_Table.Tables("N6").Clear()
            Catch ex As Exception
            End Try

            sqlStr = "SELECT     COUNT(*) AS   C  FROM  PNT_Behave INNER JOIN " & _
                    " PNM_BehaveDetail ON PNT_Behave.BehaveDetailID = PNM_BehaveDetail.BehaveDetailID  " & _
                    "Where   PNT_Behave.PersonID  =" & dtr_50("personid") & " and  " & "PNT_Behave.BehaveDate   >= '" & ConvertDate(ccb1.Value) & "' AND  " & _
                    " PNT_Behave.BehaveDate   <  '" & ConvertDate(ccb2.Value.AddDays(1)) & "'  and   PNM_BehaveDetail.BehaveDetailT LIKE '8.2%' "

            da_Table.GetDataset(ds_Table, sqlStr, "N6", False)

            Try
                ds_Table.Tables("N7").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "SELECT     COUNT(*) AS   C  FROM  PNT_Behave INNER JOIN " & _
                   " PNM_BehaveDetail ON PNT_Behave.BehaveDetailID = PNM_BehaveDetail.BehaveDetailID   " &
                   "Where   PNT_Behave.PersonID  =" & dtr_50("personid") & " and  " & "PNT_Behave.BehaveDate   >= '" & ConvertDate(ccb1.Value) & "' AND  " & _
                   " PNT_Behave.BehaveDate   <  '" & ConvertDate(ccb2.Value.AddDays(1)) & "'  and  PNM_BehaveDetail.BehaveDetailT LIKE '8.3%' "

            da_Table.GetDataset(ds_Table, sqlStr, "N7", False)

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  Tmp_Report (Com,PersonID,N1,N2,N3, N4,N5,N6,N7) values(?,?,?,?,?,?,?,?,?) "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NM", dtr_50("Personid"))

                Try
                    StartDate = Split(dtr_50("AgeStart"), "/")
                    cExecute.sqlParameter_Value("@P3", "NV", Val(StartDate(0)))
                    cExecute.sqlParameter_Value("@P4", "NV", Val(StartDate(1)))
                    cExecute.sqlParameter_Value("@P5", "NV", Val(StartDate(2)))
                Catch ex As Exception
                    cExecute.sqlParameter_Value("@P3", "NV", 0)
                    cExecute.sqlParameter_Value("@P4", "NV", 0)
                    cExecute.sqlParameter_Value("@P5", "NV", 0)
                End Try


                cExecute.sqlParameter_Value("@P6", "NV", ds_Table.Tables("Di").Rows.Count)
                cExecute.sqlParameter_Value("@P7", "NV", Val(ds_Table.Tables("N5").Rows(0)("C") & ""))
                cExecute.sqlParameter_Value("@P8", "NV", Val(ds_Table.Tables("N6").Rows(0)("C") & ""))
                cExecute.sqlParameter_Value("@P9", "NV", Val(ds_Table.Tables("N7").Rows(0)("C") & ""))


                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception
                cExecute.Rollback()
            End Try

            cExecute.Close()
            TotalWorkday(1) = TotalWorkday(1) + 1
            Application.DoEvents()
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And TotalWorkday(1) Mod 15 = 0 Then
                XtraProgressBar1.BarValue = Int(TotalWorkday(1) / TotalWorkday(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next
        xgp1.Visible = False
        xgp2.Visible = False

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If rpt_Name = "รายงานตารางเวรจัดกลุ่ม ตามตำแหน่ง" Or rpt_Name = "Mposition" Then
            Dim frm As New frmSetWorkCenter
            frm.Case_ = 1
            frm.ShowDialog()
            Exit Sub
        End If
        Dim dlg As New frmsetBehave

        dlg.ShowDialog()
    End Sub

    Sub AddData_QualeNia()
        Dim dtr_50 As DataRow
        Dim TotalWorkday(2) As Long
        Dim Sum_mon(), Str_Wh, Str_timeWork As String
        Dim Case_1, Case_2, StrDate As String
        Dim RateCal, TLeave, TWork, CalWorkDay, CalCol, Col, TWorkday() As Integer
        Dim endDate As Date
        Dim Day_sub As Long
        Dim monSplit() As String
        Dim monI, DateCalMonth As Double
        Dim XtraProgressBar1Index, TotalWorkTime_I As Long
        Dim TotalOt As Long
        Dim moncal As String


        Dim OT, HPsummer, TimeWork As Integer

        Dim t3 As Integer

        If (CheckBox10.Checked = True) Then
            Str_Wh = LoginTime.L_Wh_NoResig
        Else
            Str_Wh = LoginTime.L_Wh
        End If

        Str_timeWork = _Wh()
        Str_timeWork = Str_timeWork & empType()

        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.Visible = True
        Me.Refresh()

        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "Select   PNT_Person.EndDate, PNT_Person.PersonID, PNT_Person.TypeProcessSalary  ,TAP_DataTime.HperUser    " & LoginTime.sqlForm + " INNER JOIN   " + _
              "TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " & Str_Wh & Str_timeWork & _
              " order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "  truncate table  Tmp_GALRAVIOReport "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            Throw
        End Try
        cExecute.Close()


        TotalWorkday(1) = 0
        TotalWorkday(2) = 0
        TotalWorkday(0) = ds_Table.Tables("Navigation").Rows.Count
        XtraProgressBar1.BarValue = 0

        For Each dtr_50 In ds_Table.Tables("Navigation").Rows

            Try
                ds_Table.Tables("Time").Clear()
            Catch ex As Exception
            End Try

            sqlStr = "Select sum(TAM_TimeDay.OTH1 + TAM_TimeDay.OTH2 + TAM_TimeDay.OTH3 + TAM_TimeDay.OTH4 +  TAM_TimeDay.OTH5)" & _
            " as OT    From  TAM_TimeDay   Where  TAM_TimeDay.WorkDay BETWEEN '" & ConvertDate(ccb1.Value) & _
                 "' AND '" & ConvertDate(ccb2.Value) & "'  and  TAM_TimeDay.PersonID =" & dtr_50("PersonID")


            da_Table.GetDataset(ds_Table, sqlStr, "Time", False)
            If Val(ds_Table.Tables("Time").Rows(0)("OT") & "") > 0 Then
                t3 = 1
                TimeWork = Val(ds_Table.Tables("Time").Rows(0)("OT") & "")

            Else
                t3 = 0
                TimeWork = 0
            End If
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  Tmp_GALRAVIOReport  (personid, L1,L2) values(" & dtr_50("personid") & "," & t3 & "," & TimeWork & ") "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            cExecute.Close()
            Application.DoEvents()
            TotalWorkday(1) = TotalWorkday(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(TotalWorkday(1) / TotalWorkday(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next

        xgp1.Visible = False
        xgp2.Visible = False


    End Sub
    Sub AddData_GALRAVIO()
        Dim dtr_50 As DataRow
        Dim TotalWorkday(2) As Long
        Dim Str_Wh, Str_timeWork As String
        Dim Case_1, Case_2, StrDate As String
        Dim RateCal, TLeave, TWork, CalWorkDay, CalCol, Col, TWorkday() As Integer
        Dim endDate As Date
        Dim Day_sub As Long
        Dim monSplit() As String
        Dim monI, DateCalMonth As Double
        Dim XtraProgressBar1Index, TotalWorkTime_I As Long
        Dim TotalOt As Long
        Dim moncal As String


        Dim OT(3), HPsummer, TimeWork As Integer

        If (CheckBox10.Checked = True) Then
            Str_Wh = LoginTime.L_Wh_NoResig
        Else
            Str_Wh = LoginTime.L_Wh
        End If
        If LoginTime.TypeProcess = 41 Then Fumction.SummerClassGALRAVIO()
        Str_timeWork = _Wh()
        Str_timeWork = Str_timeWork & empType()

        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.Visible = True
        Me.Refresh()

        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "Select   PNT_Person.EndDate, PNT_Person.PersonID, PNT_Person.TypeProcessSalary  ,TAP_DataTime.HperUser    " & LoginTime.sqlForm + " INNER JOIN   " + _
              "TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " & Str_Wh & Str_timeWork & _
              " order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " Delete From Tmp_GALRAVIOReport"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            Throw
        End Try
        cExecute.Close()

        TotalWorkday(1) = 0
        TotalWorkday(2) = 0
        TotalWorkday(0) = ds_Table.Tables("Navigation").Rows.Count
        XtraProgressBar1.BarValue = 0

        For Each dtr_50 In ds_Table.Tables("Navigation").Rows

            Try
                If dtr_50("HperUser") & "" <> "" Then
                    Dim HP_ = Split(dtr_50("HperUser"), ":")

                    HPsummer = (Val(HP_(0)) * 60) + Val(HP_(1))
                Else
                    If Trim(dtr_50("TypeProcessSalary") & "") = "M" Then
                        HPsummer = LoginTime.HP_M
                    Else
                        HPsummer = LoginTime.HP_D
                    End If
                End If


            Catch ex As Exception
                If Trim(dtr_50("TypeProcessSalary") & "") = "M" Then
                    HPsummer = LoginTime.HP_M
                Else
                    HPsummer = LoginTime.HP_D
                End If
            End Try

            Try
                If Trim(dtr_50("EndDate") & "") = "" Then
                    endDate = New Date(CalendarCombo4.Value.Year, 12, 31)
                Else
                    endDate = dtr_50("EndDate")

                End If
            Catch ex As Exception
                endDate = New Date(CalendarCombo4.Value.Year, 12, 31)
            End Try

            Try
                ds_Table.Tables("Resign").Clear()
                Reset()

            Catch ex As Exception

            End Try

            sqlStr = " Select  Resigndate  FROM  PNT_Resign  Where    PersonID=" & dtr_50("PersonID") & " and ResignStatus=0  "

            da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
            If ds_Table.Tables("Resign").Rows.Count > 0 Then
                endDate = ds_Table.Tables("Resign").Rows(0)("Resigndate")
                OT(1) = Fumction.CalSummer_GALRAVIO(HPsummer, dtr_50("PersonID"), endDate)

            Else
                OT(1) = Fumction.CalSummer_GALRAVIO(HPsummer, dtr_50("PersonID"), CalendarCombo4.Value)

            End If
            OT(3) = Fumction.CalSummer_GALRAVIO(HPsummer, dtr_50("PersonID"), endDate)

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  Tmp_GALRAVIOReport  (personid, L1,L2,L3) values(" & dtr_50("personid") & "," & OT(1) & "," & OT(3) & "," & HPsummer & " )  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            cExecute.Close()


            Application.DoEvents()
            TotalWorkday(1) = TotalWorkday(1) + 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(TotalWorkday(1) / TotalWorkday(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next

        xgp1.Visible = False
        xgp2.Visible = False


    End Sub


End Class
