Imports System.Threading
Imports BasicFrameWork.Utility

Partial Public Class frmPayroll_processSTO

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call CrateTable()
        Dim dr As DataRow


        If Val(ccmYear.Value.Year) > 0 Then
            TSYear = ccmYear.Value.Year & ""
        Else
            TSYear = "0000"
        End If
        If mccMonth.Text <> "" Then
            TSMonth = Format(mccMonth.Value, "00")
        Else
            TSMonth = "00"
        End If
        If Val(ccmPeriod.Text) > 0 Then
            TSPeriod = ccmPeriod.Text
        Else
            TSPeriod = "00"
        End If


        Try
            ds_DataLoad.Tables("Payroll").Rows.Clear()
        Catch ex As Exception
        End Try
        Dim _select As String
        If rdb_All.Checked = True Then
            _select = ""
        End If

        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value = 101 Then
                    ' POSITION
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        _select = " and (PNM_Position.PositionCode  =  '" & (mccS_Cm1.DropDownList.GetValue("cmCode") & "").Replace("'", "''") & "'   ) "
                    Else
                        _select = " and (PNM_Position.PositionCode   between '" & (mccS_Cm1.DropDownList.GetValue("cmCode") & "").Replace("'", "''") & "' and '" & (mccE_Cm1.DropDownList.GetValue("cmCode") & "").Replace("'", "''") & "') "
                    End If
                Else
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        _select = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & (mccS_Cm1.DropDownList.GetValue("cmCode") & "").Replace("'", "''") & "'   ) "
                    Else
                        _select = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & (mccS_Cm1.DropDownList.GetValue("cmCode") & "").Replace("'", "''") & "' and '" & (mccE_Cm1.DropDownList.GetValue("cmCode") & "").Replace("'", "''") & "') "
                    End If
                End If
            End If
        End If

        If rdb_IDEmp.Checked = True Then
            If txtEmp.Text <> "" Then
                Dim ArrID_Emp() As String

                Dim C_Emp As String = ""
                ArrID_Emp = txtEmp.Text.Split(",")
                For J As Integer = 0 To ArrID_Emp.Length - 1
                    If C_Emp = "" Then
                        C_Emp = "'" + ArrID_Emp(J).Trim().Replace("'", "''") + "'"
                    Else
                        C_Emp = C_Emp + ",'" + ArrID_Emp(J).Trim().Replace("'", "''") + "'"
                    End If
                Next

                _select = " and (PNT_Person.PersonCode in (" + C_Emp + "))"
            Else
                If Trim(mccE_Emp.Text & "") <> "" Then
                    _select = " and (PNT_Person.PersonCode between '" + Trim(mccS_Emp.Text & "").Replace("'", "''") + "' and '" + Trim(mccE_Emp.Text & "").Replace("'", "''") + "') "
                Else
                    _select = " and (PNT_Person.PersonCode = '" + Trim(mccS_Emp.Text & "").Replace("'", "''") + "')  "
                End If
            End If
        End If


        sqlStr = " SELECT  distinct  PRT_Payment.PersonID  " _
                 & ",PNT_Person.PersonCode, PNT_Person.FnameT,  PNT_Person.LnameT " _
                 & ",PNM_Cmb1.Cmb1NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5NameT " _
                 & ",PNM_Cmb6.Cmb6NameT ,PNM_Cmb2.Cmb2NameT  " _
                 & ",  PNM_Cmb3.Cmb3Code,  PNM_Cmb3.Cmb3NameT " _
                 & ",PNT_Person.Cmb3ID " _
                 & ",TAP_DataTime.ck3G2S  " _
                 & ", PNM_Position.PositionNameT, PNM_Position.PositionCode  " _
                 & "FROM    PNT_Person INNER JOIN  PRT_Payment ON PNT_Person.PersonID = PRT_Payment.PersonID  " _
                 & "INNER JOIN PNM_Cmb2 ON  PNT_Person.Cmb2ID =  PNM_Cmb2.Cmb2ID   " _
                 & "INNER JOIN PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID  " _
                 & "INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID = TAP_DataTime.PersonID " _
                 & "INNER JOIN   PNM_Position ON  PNT_Person.PositionID = PNM_Position.PositionID   " _
                 & "INNER JOIN PNM_Cmb1 ON  PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID " _
                 & "INNER JOIN PNM_Cmb4 ON  PNT_Person.Cmb4ID =  PNM_Cmb4.Cmb4ID  " _
                 & "INNER JOIN PNM_Cmb5 ON  PNT_Person.Cmb5ID =  PNM_Cmb5.Cmb5ID  " _
                 & "INNER JOIN PNM_Cmb6 ON  PNT_Person.Cmb6ID =  PNM_Cmb6.Cmb6ID  " _
                 & "Where   PNT_Person.CompanyID = " & LoginTime.ID_Company & " and  (PRT_Payment.PayMonth = '" & Format(Val(TSMonth), "00") & "') " &
                 "AND (PRT_Payment.payPeriod = '" & Format(Val(TSPeriod), "00") & "') " _
                 & "AND  (PRT_Payment.payYear = '" & Format(Val(TSYear), "00") & "')  " & _select

        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Payroll", False)

        Dim ctBoth(2) As Long
        ctBoth(0) = 0 : ctBoth(1) = 0 : ctBoth(2) = 0
        XtraProgressBar1.BarValue = 0
        ctBoth(0) = CInt(ds_DataLoad.Tables("Payroll").Rows.Count)

        'visible
        xgp1.Visible = True
        xgp2.Visible = True
        Dim dr_Group As DataRow
        Dim dr_Income As DataRow
        For Each dr In ds_DataLoad.Tables("Payroll").Rows
            Try
                If dr("ck3G2S") = True Then

                End If
            Catch ex As Exception
                dr("ck3G2S") = False
            End Try

            ctBoth(1) = ctBoth(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = CInt(Int(ctBoth(1) / ctBoth(0) * 100))
                XtraProgressBar1.TextBegin = dr("FnameT") & " " & dr("LnameT") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If

            Dim dr_TimeSheet As DataRow

            If dr("ck3G2S") = True Then
                Try
                    ds_Table.Tables("TAP_TimeSheet_STI").Clear()
                Catch ex As Exception
                End Try
                ' Base in Select Salary on System
                ' 1.Time Sheet
                sqlStr = "select   * from  TAP_TimeSheet_STI  " _
                         & "Where  Approve2 = 'A' and ([TYear]*100  +[TMonth] )  = " & Val(ccmYear.Value.Year) * 100 + mccMonth.Value &
                         "  and    PersonID = " & dr("PersonID")

                da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimeSheet_STI", False)
                If ds_Table.Tables("TAP_TimeSheet_STI").Rows.Count = 0 Then
                    dr_TimeSheet = ds_Table.Tables("tmpPayroll").NewRow
                    dr_TimeSheet("ID_Company") = LoginTime.ID_Company
                    dr_TimeSheet("PersonID") = dr("PersonID")
                    dr_TimeSheet("Y_") = Val(ccmYear.Value.Year)
                    dr_TimeSheet("M_") = mccMonth.Value
                    dr_TimeSheet("P_") = Val(ccmPeriod.Text)
                    dr_TimeSheet("TAM_GroupProduct1ID") = dr("Cmb3ID")
                    dr_TimeSheet("PersonCode") = dr("PersonCode")
                    dr_TimeSheet("Name_Surname") = dr("FnameT") & " " & dr("LnameT")
                    dr_TimeSheet("Project_Code") = ""
                    dr_TimeSheet("Position") = dr("PositionCode") & " " & dr("PositionNameT")
                    dr_TimeSheet("CM1") = dr("Cmb1NameT") & " "
                    dr_TimeSheet("CM2") = dr("Cmb2NameT") & " "
                    dr_TimeSheet("CM3") = dr("Cmb3NameT") & " "
                    dr_TimeSheet("CM4") = dr("Cmb4NameT") & " "
                    dr_TimeSheet("CM5") = dr("Cmb5NameT") & " "
                    dr_TimeSheet("CM6") = dr("Cmb6NameT") & " "
                    dr_TimeSheet("TypeWork") = ""
                    If dr("ck3G2S") = True Then
                        dr_TimeSheet("TypeWork") = "Time Sheet"
                    Else
                        dr_TimeSheet("TypeWork") = ""
                    End If
                    dr_TimeSheet("ckApp") = "ยังไม่มีการอนุมัติ"

                    ds_Table.Tables("tmpPayroll").Rows.Add(dr_TimeSheet)
                    GoTo XAA
                End If
            End If

            ' checkTpayment

            Dim TPayM As Integer
            Dim TPayY As Integer
            Dim TPayP As Integer


            ' Check Pay Month end
            Dim D_Date As New Date(Val(TSYear), Val(TSMonth), 1)
            D_Date = D_Date.AddMonths(1)

            TPayY = D_Date.Year
            TPayM = D_Date.Month
            TPayP = 11

            Try
                ds_DataLoad.Tables("tmpPayrollIncome").Rows.Clear()
            Catch ex As Exception
            End Try

            For I = 2 To 6
                sqlStr = " select  IncomeCode,  IncomeType,  IncomeID,  IncomeAuto, IncomeNameT " _
                        & "  ,sum(amount)  as Amount " _
                        & "from ( " _
                        & "SELECT  PRT_Payment.Amount,  PR_ConfigIncome.IncomeCode,  PR_ConfigIncome.IncomeType, " _
                        & " PR_ConfigIncome.IncomeID,   'A" & CStr(I) & "' as  IncomeAuto, PR_ConfigIncome.IncomeNameT   " _
                        & "FROM    PRT_Payment INNER JOIN  PR_ConfigIncome ON  PRT_Payment.IncomeAuto =  PR_ConfigIncome.IncomeAuto " _
                        & "   Where   PRT_Payment.IncomeAuto in ('A" & CStr(I) & "')  and    PRT_Payment.Amount > 0   " _
                        & "and PR_ConfigIncome.IncomeType = 'A'  and (PR_ConfigIncome.ID_Company = " & CStr(LoginTime.ID_Company) & " ) " _
                   & "AND (PRT_Payment.PersonID = " & dr("PersonID") & ") " _
                   & "AND (PRT_Payment.PayMonth = '" & Format(Val(TSMonth), "00") & "') " _
                   & "AND (PRT_Payment.payPeriod = '" & Format(Val(TSPeriod), "00") & "') " _
                   & "AND  (PRT_Payment.payYear = '" & Format(Val(TSYear), "0000") & "')  " _
                        & "   union  " _
                         & "SELECT  PRT_Payment.Amount,  PR_ConfigIncome.IncomeCode,  PR_ConfigIncome.IncomeType, " _
                        & " PR_ConfigIncome.IncomeID,  'A" & I & "' as IncomeAuto, PR_ConfigIncome.IncomeNameT  " _
                        & " FROM    PRT_Payment INNER JOIN  PR_ConfigIncome ON  PRT_Payment.IncomeAuto =  PR_ConfigIncome.IncomeAuto " _
                        & "   Where   PRT_Payment.IncomeAuto in ('A" & I & "')  and   " _
                         & "PRT_Payment.Amount > 0   and PR_ConfigIncome.IncomeType = 'A'  " _
                         & " and (PR_ConfigIncome.ID_Company = " & LoginTime.ID_Company & " ) " _
                   & "AND (PRT_Payment.PersonID = " & dr("PersonID") & ") " _
                   & "AND (PRT_Payment.PayMonth = '" & Format(Val(TPayM), "00") & "') " _
                   & "AND (PRT_Payment.payPeriod = '" & Format(Val(TPayP), "00") & "') " _
                   & "AND  (PRT_Payment.payYear = '" & Format(Val(TPayY), "0000") & "')  " _
                       & "  ) as T   group by IncomeCode,  IncomeType,  IncomeID,  IncomeAuto, IncomeNameT     "


                da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "tmpPayrollIncome", False)
            Next

            For Each dr_Group In ds_Table.Tables("Incom").Rows

                If dr_Group("Name_") & "" <> "" Then

                    sqlStr = " select  IncomeCode,  IncomeType,  IncomeID,  IncomeAuto, IncomeNameT " _
                        & "  ,sum(amount)  as Amount " _
                        & "from ( " _
                        & "SELECT  PRT_Payment.Amount,  PR_ConfigIncome.IncomeCode,  PR_ConfigIncome.IncomeType, " _
                        & " PR_ConfigIncome.IncomeID,   '" & "Col_In" & dr_Group("No") & "' as  IncomeAuto, PR_ConfigIncome.IncomeNameT   " _
                        & "FROM    PRT_Payment INNER JOIN  PR_ConfigIncome ON  PRT_Payment.IncomeAuto =  PR_ConfigIncome.IncomeAuto " _
                        & "   Where   PRT_Payment.IncomeAuto in (" & dr_Group("Code_") & ")  and    PRT_Payment.Amount > 0   " _
                           & " and (PR_ConfigIncome.ID_Company = " & LoginTime.ID_Company & " ) " _
                   & "AND (PRT_Payment.PersonID = " & dr("PersonID") & ") " _
                   & "AND (PRT_Payment.PayMonth = '" & Format(Val(TSMonth), "00") & "') " _
                   & "AND (PRT_Payment.payPeriod = '" & Format(Val(TSPeriod), "00") & "') " _
                   & "AND  (PRT_Payment.payYear = '" & Format(Val(TSYear), "0000") & "')  " _
                        & "   union  " _
                         & "SELECT  PRT_Payment.Amount,  PR_ConfigIncome.IncomeCode,  PR_ConfigIncome.IncomeType, " _
                        & " PR_ConfigIncome.IncomeID,  '" & "Col_In" & dr_Group("No") & "' as IncomeAuto, PR_ConfigIncome.IncomeNameT  " _
                        & " FROM    PRT_Payment INNER JOIN  PR_ConfigIncome ON  PRT_Payment.IncomeAuto =  PR_ConfigIncome.IncomeAuto " _
                        & "   Where   PRT_Payment.IncomeAuto in (" & dr_Group("Code_") & ")  and   " _
                         & "PRT_Payment.Amount > 0    and (PR_ConfigIncome.ID_Company = " & LoginTime.ID_Company & " ) " _
                   & "AND (PRT_Payment.PersonID = " & dr("PersonID") & ") " _
                   & "AND (PRT_Payment.PayMonth = '" & Format(Val(TPayM), "00") & "') " _
                   & "AND (PRT_Payment.payPeriod = '" & Format(Val(TPayP), "00") & "') " _
                   & "AND  (PRT_Payment.payYear = '" & Format(Val(TPayY), "0000") & "')  " _
                       & "  ) as T   group by IncomeCode,  IncomeType,  IncomeID,  IncomeAuto, IncomeNameT     "

                    da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "tmpPayrollIncome", False)
                End If

            Next
            Try
                ds_DataLoad.Tables("tmpPayrollDeduct").Rows.Clear()
            Catch ex As Exception
            End Try

            For Each dr_Group In ds_Table.Tables("Dec").Rows

                If dr_Group("Name_") & "" <> "" Then

                    sqlStr = " select  IncomeCode,  IncomeType,  IncomeID,  IncomeAuto, IncomeNameT " _
                        & "  ,sum(amount)  as Amount " _
                        & "from ( " _
                        & "SELECT  PRT_Payment.Amount,  PR_ConfigIncome.IncomeCode,  PR_ConfigIncome.IncomeType, " _
                        & " PR_ConfigIncome.IncomeID,  '" & "Col_De" & dr_Group("No") & "' as  IncomeAuto, PR_ConfigIncome.IncomeNameT   " _
                        & "FROM    PRT_Payment INNER JOIN  PR_ConfigIncome ON  PRT_Payment.IncomeAuto =  PR_ConfigIncome.IncomeAuto " _
                        & "   Where  PRT_Payment.IncomeAuto in (" & dr_Group("Code_") & ")  and   " _
                        & "PRT_Payment.Amount > 0   and PR_ConfigIncome.IncomeType = 'E'  and (PR_ConfigIncome.ID_Company = " & LoginTime.ID_Company & " ) " _
                   & "AND (PRT_Payment.PersonID = " & dr("PersonID") & ") " _
                   & "AND (PRT_Payment.PayMonth = '" & Format(Val(TSMonth), "00") & "') " _
                   & "AND (PRT_Payment.payPeriod = '" & Format(Val(TSPeriod), "00") & "') " _
                   & "AND  (PRT_Payment.payYear = '" & Format(Val(TSYear), "0000") & "')  " _
                        & "   union  " _
                         & "SELECT  PRT_Payment.Amount,  PR_ConfigIncome.IncomeCode,  PR_ConfigIncome.IncomeType,  PR_ConfigIncome.IncomeID, " _
                         & "  '" & "Col_De" & dr_Group("No") & "' as  IncomeAuto, PR_ConfigIncome.IncomeNameT   " _
                        & "FROM    PRT_Payment INNER JOIN  PR_ConfigIncome ON  PRT_Payment.IncomeAuto =  PR_ConfigIncome.IncomeAuto " _
                        & "   Where  PRT_Payment.IncomeAuto in (" & dr_Group("Code_") & ")  and   " _
                        & "PRT_Payment.Amount > 0   and PR_ConfigIncome.IncomeType = 'E'   " _
                         & "and (PR_ConfigIncome.ID_Company = " & LoginTime.ID_Company & " ) " _
                   & "AND (PRT_Payment.PersonID = " & dr("PersonID") & ") " _
                   & "AND (PRT_Payment.PayMonth = '" & Format(Val(TPayM), "00") & "') " _
                   & "AND (PRT_Payment.payPeriod = '" & Format(Val(TPayP), "00") & "') " _
                   & "AND  (PRT_Payment.payYear = '" & Format(Val(TPayY), "0000") & "')  " _
                        & "  ) as T   group by IncomeCode,  IncomeType,  IncomeID,  IncomeAuto, IncomeNameT     "

                    da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "tmpPayrollDeduct", False)
                End If

            Next

            Dim D1 As Date = ccb_D1.Value
            Dim D2 As Date = ccb_D2.Value

            Try
                ds_DataLoad.Tables("Cost").Rows.Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT  TAP_WorkPigeon.TAM_GroupProduct1ID, SUM(TAP_WorkPigeon.WorkH) AS WH, " _
                & "SUM(TAP_WorkPigeon.OT1H) AS O1, SUM(TAP_WorkPigeon.OT2H) AS O2, SUM(TAP_WorkPigeon.OT3H) AS O3, " _
                & " SUM(TAP_WorkPigeon.OT4H) AS o4, SUM(TAP_WorkPigeon.OT5H) AS o5 , SUM( TAP_WorkPigeon.LeaveI) AS LI, SUM( TAP_WorkPigeon.LeaveD) AS LD " _
                & " , PNM_Cmb3.Cmb3Code as  Project_Code , PNM_Cmb3.Cmb3NameT  " _
                & "FROM    TAP_WorkPigeon " _
                 & "LEFT OUTER JOIN PNM_Cmb3 ON TAP_WorkPigeon.TAM_GroupProduct1ID = PNM_Cmb3.Cmb3ID  " _
                 & " Where   TAP_WorkPigeon.PersonID=" & dr("PersonID") &
                         " and  TAP_WorkPigeon.work_Date between '" & M_Num.ConvertDate(D1) & "' and '" & M_Num.ConvertDate(D2) & "'   " _
                         & "GROUP BY TAP_WorkPigeon.TAM_GroupProduct1ID, PNM_Cmb3.Cmb3NameT ,PNM_Cmb3.Cmb3Code  "

            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Cost", False)
            If ds_DataLoad.Tables("Cost").Rows.Count = 0 Then
                dr_TimeSheet = ds_DataLoad.Tables("Cost").NewRow
                dr_TimeSheet("Project_Code") = dr("Cmb3Code")
                dr_TimeSheet("TAM_GroupProduct1ID") = dr("Cmb3ID")
                dr_TimeSheet("WH") = 60
                dr_TimeSheet("O1") = 60
                dr_TimeSheet("O2") = 60
                dr_TimeSheet("O3") = 60
                dr_TimeSheet("O4") = 60
                dr_TimeSheet("O5") = 60
                dr_TimeSheet("Cmb3NameT") = dr("Cmb3NameT") & ""
                ds_DataLoad.Tables("Cost").Rows.Add(dr_TimeSheet)

            End If

            If dr("ck3G2S") = True Then

                dr_TimeSheet = ds_DataLoad.Tables("Cost").NewRow
                dr_TimeSheet("TAM_GroupProduct1ID") = 0
                dr_TimeSheet("Project_Code") = "ลา-1"
                dr_TimeSheet("WH") = 0
                dr_TimeSheet("O1") = 0
                dr_TimeSheet("O2") = 0
                dr_TimeSheet("O3") = 0
                dr_TimeSheet("O4") = 0
                dr_TimeSheet("O5") = 0
                dr_TimeSheet("Cmb3NameT") = "Leave1"
                ds_DataLoad.Tables("Cost").Rows.Add(dr_TimeSheet)

                dr_TimeSheet = ds_DataLoad.Tables("Cost").NewRow
                dr_TimeSheet("TAM_GroupProduct1ID") = 0
                dr_TimeSheet("Project_Code") = "ลา-2"
                dr_TimeSheet("WH") = 0
                dr_TimeSheet("O1") = 0
                dr_TimeSheet("O2") = 0
                dr_TimeSheet("O3") = 0
                dr_TimeSheet("O4") = 0
                dr_TimeSheet("O5") = 0
                dr_TimeSheet("Cmb3NameT") = "Leave2"
                ds_DataLoad.Tables("Cost").Rows.Add(dr_TimeSheet)

            Else

            End If
            Dim bCheckWH As Boolean = False
            Try
                Dim dr_Find() As DataRow = ds_DataLoad.Tables("Cost").Select("TAM_GroupProduct1ID=" & dr("Cmb3ID") & "")
                If dr_Find.Count = 0 Then

                    dr_TimeSheet = ds_DataLoad.Tables("Cost").NewRow
                    dr_TimeSheet("TAM_GroupProduct1ID") = dr("Cmb3ID")
                    dr_TimeSheet("Cmb3NameT") = dr("Cmb3NameT") & ""
                    dr_TimeSheet("Project_Code") = dr("Cmb3Code")

                    If Val(ds_DataLoad.Tables("Cost").Compute("SUM(WH)", "") & "") = 0 Then
                        bCheckWH = True
                        dr_TimeSheet("WH") = 1
                    End If
                    ds_DataLoad.Tables("Cost").Rows.Add(dr_TimeSheet)
                Else

                End If
            Catch ex As Exception

            End Try

            Dim sTA2 As Double = 0
            Dim sTA3 As Double = 0
            Dim sTA4 As Double = 0
            Dim sTA5 As Double = 0
            Dim sTA6 As Double = 0

            Dim sA2 As Double = 0
            Dim sA3 As Double = 0
            Dim sA4 As Double = 0
            Dim sA5 As Double = 0
            Dim sA6 As Double = 0

            Dim Sum_RowLeave As Boolean = False
            If ds_DataLoad.Tables("Cost").Rows.Count > 0 Then

                Dim T_WorkH As Double = 0
                Dim T_OT1 As Double = 0
                Dim T_OT2 As Double = 0
                Dim T_OT3 As Double = 0
                Dim T_OT4 As Double = 0
                Dim T_OT5 As Double = 0 'ส่วนเกินสัดส่วนช่วงเวลา
                Dim T_LvPri As Double = 0
                Dim T_LvNoPri As Double = 0

                For Each dr_Group In ds_DataLoad.Tables("Cost").Rows

                    T_WorkH = T_WorkH + Format(Val(dr_Group("WH") & "") / 60, CkDigi)
                    T_OT1 = T_OT1 + Format(Val(dr_Group("O1") & "") / 60, CkDigi)
                    T_OT2 = T_OT2 + Format(Val(dr_Group("O2") & "") / 60, CkDigi)
                    T_OT3 = T_OT3 + Format(Val(dr_Group("O3") & "") / 60, CkDigi)
                    T_OT4 = T_OT4 + Format(Val(dr_Group("O4") & "") / 60, CkDigi)
                    T_OT5 = T_OT5 + Format(Val(dr_Group("O5") & "") / 60, CkDigi) 'ส่วนเกินสัดส่วนช่วงเวลา
                    T_LvPri = T_LvPri + Format(Val(dr_Group("LI") & "") / 60, CkDigi)
                    T_LvNoPri = T_LvNoPri + Format(Val(dr_Group("LD") & "") / 60, CkDigi)


                Next

                If dr("ck3G2S") = False Then
                    If T_WorkH = 0 And T_OT1 = 0 And
                                                    T_OT2 = 0 And
                                                    T_OT3 = 0 And
                                                    T_OT4 = 0 And
                                                    T_OT5 = 0 And
                                                    T_LvPri > 0 Then
                        T_WorkH = T_LvPri
                        T_LvPri = 0
                        T_LvNoPri = 0
                        Sum_RowLeave = True
                        Dim dr_row() As DataRow = ds_DataLoad.Tables("Cost").Select("TAM_GroupProduct1ID=" & dr("Cmb3ID") & "")

                        If dr_row.Count > 0 Then

                            dr_row(0)("WH") = T_WorkH * 60
                            dr_row(0)("LI") = 0
                        End If
                    Else
                        T_LvPri = 0
                        T_LvNoPri = 0
                    End If
                End If

                T_WorkH += T_LvPri + T_LvNoPri


                For Each dr_Group In ds_DataLoad.Tables("Cost").Rows

                    dr_TimeSheet = ds_Table.Tables("tmpPayroll").NewRow
                    dr_TimeSheet("ID_Company") = LoginTime.ID_Company
                    dr_TimeSheet("PersonID") = dr("PersonID")
                    dr_TimeSheet("Y_") = Val(ccmYear.Value.Year)
                    dr_TimeSheet("M_") = mccMonth.Value
                    dr_TimeSheet("P_") = Val(ccmPeriod.Text)
                    dr_TimeSheet("TAM_GroupProduct1ID") = dr_Group("TAM_GroupProduct1ID")
                    dr_TimeSheet("PersonCode") = dr("PersonCode")
                    dr_TimeSheet("Name_Surname") = dr("FnameT") & " " & dr("LnameT")
                    dr_TimeSheet("Project_Code") = dr_Group("Project_Code") & ""
                    dr_TimeSheet("Position") = dr("PositionCode") & " " & dr("PositionNameT")
                    dr_TimeSheet("ckApp") = ""

                    dr_TimeSheet("CM1") = dr("Cmb1NameT") & " "
                    dr_TimeSheet("CM2") = dr("Cmb2NameT") & " "
                    dr_TimeSheet("CM3") = dr("Cmb3NameT") & " "
                    dr_TimeSheet("CM4") = dr("Cmb4NameT") & " "
                    dr_TimeSheet("CM5") = dr("Cmb5NameT") & " "
                    dr_TimeSheet("CM6") = dr("Cmb6NameT") & " "

                    Select Case dr_Group("Cmb3NameT") & ""
                        Case "Leave1"
                            dr_TimeSheet("Work_Project") = "ลาไม่ได้รับค่าจ้าง " & dr("Cmb2NameT") & ""
                        Case "Leave2"
                            dr_TimeSheet("Work_Project") = "ลาได้รับค่าจ้าง " & dr("Cmb2NameT") & ""
                        Case Else
                            dr_TimeSheet("Work_Project") = dr_Group("Cmb3NameT") & ""
                    End Select


                    dr_TimeSheet("TypeWork") = ""
                    If dr("ck3G2S") = True Then
                        dr_TimeSheet("TypeWork") = "Time Sheet"
                    Else
                        dr_TimeSheet("TypeWork") = ""
                    End If

                    If Trim(dr_Group("Cmb3NameT") & "") = "" And Val(dr_Group("TAM_GroupProduct1ID") & "") = 0 Then
                        dr_TimeSheet("Work_Project") = "-"
                    End If

                    If Trim(dr_Group("Cmb3NameT") & "") = "Leave1" Then
                        dr_TimeSheet("Working_Hour") = T_LvNoPri
                    End If

                    If Trim(dr_Group("Cmb3NameT") & "") = "Leave2" Then
                        dr_TimeSheet("Working_Hour") = T_LvPri
                    End If

                    If Val(dr_Group("WH") & "") > 0 Then
                        dr_TimeSheet("Working_Hour") = Format(Val(dr_Group("WH") & "") / 60, CkDigi)
                    End If

                    If Val(dr_Group("O1") & "") > 0 Then
                        dr_TimeSheet("OT1") = Format(Val(dr_Group("O1") & "") / 60, CkDigi)
                    End If

                    If Val(dr_Group("O2") & "") > 0 Then
                        dr_TimeSheet("OT2") = Format(Val(dr_Group("O2") & "") / 60, CkDigi)
                    End If


                    If Val(dr_Group("O3") & "") > 0 Then
                        dr_TimeSheet("OT3") = Format(Val(dr_Group("O3") & "") / 60, CkDigi)
                    End If

                    If Val(dr_Group("O4") & "") > 0 Then
                        dr_TimeSheet("OT4") = Format(Val(dr_Group("O4") & "") / 60, CkDigi)
                    End If

                    If Val(dr_Group("O5") & "") > 0 Then
                        dr_TimeSheet("OT5") = Format(Val(dr_Group("O5") & "") / 60, CkDigi)
                    End If

                    dr_TimeSheet("Working_HourTotal") = T_WorkH
                    dr_TimeSheet("Working_HourPer") = Val(Val(dr_TimeSheet("Working_Hour") & "") / T_WorkH & "")
                    dr_TimeSheet("OT1_Total") = T_OT1
                    dr_TimeSheet("OT2_Total") = T_OT2
                    dr_TimeSheet("OT3_Total") = T_OT3
                    dr_TimeSheet("OT4_Total") = T_OT4
                    dr_TimeSheet("OT5_Total") = T_OT5


                    dr_TimeSheet("OT1_HourPer") = Val(Val(dr_TimeSheet("OT1") & "") / T_OT1 & "")
                    dr_TimeSheet("OT2_HourPer") = Val(Val(dr_TimeSheet("OT2") & "") / T_OT2 & "")
                    dr_TimeSheet("OT3_HourPer") = Val(Val(dr_TimeSheet("OT3") & "") / T_OT3 & "")
                    dr_TimeSheet("OT4_HourPer") = Val(Val(dr_TimeSheet("OT4") & "") / T_OT4 & "")
                    dr_TimeSheet("OT5_HourPer") = Val(Val(dr_TimeSheet("OT5") & "") / T_OT5 & "")

                    If Val(dr_Group("O1") & "") < 0 Then
                        dr_TimeSheet("OT1_HourPer") = 1
                        dr_TimeSheet("OT1") = DBNull.Value
                    End If

                    If Val(dr_Group("O2") & "") < 0 Then
                        dr_TimeSheet("OT2_HourPer") = 1
                        dr_TimeSheet("OT2") = DBNull.Value
                    End If

                    If Val(dr_Group("O3") & "") < 0 Then
                        dr_TimeSheet("OT3_HourPer") = 1
                        dr_TimeSheet("OT3") = DBNull.Value
                    End If

                    If Val(dr_Group("O4") & "") < 0 Then
                        dr_TimeSheet("OT4_HourPer") = 1
                        dr_TimeSheet("OT4") = DBNull.Value
                    End If

                    If Val(dr_Group("O5") & "") < 0 Then
                        dr_TimeSheet("OT5_HourPer") = 1
                        dr_TimeSheet("OT5") = DBNull.Value
                    End If

                    For Each dr_Income In ds_DataLoad.Tables("tmpPayrollIncome").Rows
                        Dim IncomeAuto = dr_Income("IncomeAuto")
                        Select Case IncomeAuto
                            Case "A2"

                                dr_TimeSheet("A2") = Format(Val(dr_Income("Amount") & "") * Val(dr_TimeSheet("OT1_HourPer") & ""), CkDigi)
                                sA2 = Val(dr_Income("Amount") & "")
                                sTA2 = sTA2 + dr_TimeSheet("A2")

                            Case "A3"
                                dr_TimeSheet("A3") = Format(Val(dr_Income("Amount") & "") * Val(dr_TimeSheet("OT2_HourPer") & ""), CkDigi)
                                sA3 = Val(dr_Income("Amount") & "")
                                sTA3 = sTA3 + dr_TimeSheet("A3")

                            Case "A4"

                                dr_TimeSheet("A4") = Format(Val(dr_Income("Amount") & "") * Val(dr_TimeSheet("OT3_HourPer") & ""), CkDigi)
                                sA4 = Val(dr_Income("Amount") & "")
                                sTA4 = sTA4 + dr_TimeSheet("A4")

                            Case "A5"

                                dr_TimeSheet("A5") = Format(Val(dr_Income("Amount") & "") * Val(dr_TimeSheet("OT4_HourPer") & ""), CkDigi)
                                sA5 = Val(dr_Income("Amount") & "")
                                sTA5 = sTA5 + dr_TimeSheet("A5")

                            Case "A6"

                                dr_TimeSheet(dr_Income("IncomeAuto")) = Format(Val(dr_Income("Amount") & "") * Val(dr_TimeSheet("OT5_HourPer") & ""), CkDigi)
                                sA6 = Val(dr_Income("Amount") & "")
                                sTA6 = sTA6 + dr_TimeSheet("A6")

                            Case Else

                                dr_TimeSheet(dr_Income("IncomeAuto")) = Format(Val(dr_Income("Amount") & "") * (dr_TimeSheet("Working_HourPer")), CkDigi)
                        End Select


                    Next

                    For Each dr_Income In ds_DataLoad.Tables("tmpPayrollDeduct").Rows
                        dr_TimeSheet(dr_Income("IncomeAuto")) = Format(Val(dr_Income("Amount") & "") * (dr_TimeSheet("Working_HourPer")), CkDigi)
                    Next
                    ds_Table.Tables("tmpPayroll").Rows.Add(dr_TimeSheet)

                Next
            Else
            End If

            'Leave
            If sA2 <> sTA2 Or sA3 <> sTA3 Or sA4 <> sTA4 Or sA5 <> sTA5 Or sA6 <> sTA6 Then

                Dim drPy() As DataRow = ds_Table.Tables("tmpPayroll").Select("TAM_GroupProduct1ID=" & dr("Cmb3ID") & " and PersonID =" & dr("PersonID"))
                If drPy.Count > 0 Then
                    drPy(0)("A2") = sA2 - sTA2
                    drPy(0)("A3") = sA3 - sTA3
                    drPy(0)("A4") = sA4 - sTA4
                    drPy(0)("A5") = sA5 - sTA5
                    drPy(0)("A6") = sA6 - sTA6
                    drPy(0).AcceptChanges()
                End If

            End If

            'เอาไว้แเก้ปัญหา ถ้าไม่คิดเบี้ยลาลงมาให้เลย
            If dr("ck3G2S") = False And Sum_RowLeave Then
                'check row Leave()
                Dim drPy() As DataRow = ds_Table.Tables("tmpPayroll").Select("TAM_GroupProduct1ID=" & dr("Cmb3ID") & "  and PersonID =" & dr("PersonID"))
                If drPy.Count > 0 Then
                    drPy(0)("Working_Hour") = 0
                End If
            End If

            'เพิ่มกรณีมี่มีการทำข้ามวัน
            If bCheckWH = True Then
                'check row Leave()
                Dim drPy() As DataRow = ds_Table.Tables("tmpPayroll").Select("TAM_GroupProduct1ID=" & dr("Cmb3ID") & "  and PersonID =" & dr("PersonID"))
                If drPy.Count > 0 Then
                    drPy(0)("Working_Hour") = 0
                End If
            End If

XAA:
            System.Windows.Forms.Application.DoEvents()
        Next
        'Update Ot1-Ot5 in 0
        Dim SumA As Double = 0
        Dim SumDe As Double = 0

        For Each dr In ds_Table.Tables("tmpPayroll").Rows
            SumA = 0
            SumDe = 0
            dr("TotalOT") = Val(dr("A2") & "") + Val(dr("A3") & "") + Val(dr("A4") & "") + Val(dr("A5") & "") + Val(dr("A6") & "")
            If Trim(dr("TypeWork") & "") <> "" Then
                SumA = dr("TotalOT")
            End If

            For I = 2 To 6
                If Val(dr("A" & I) & "") = 0 Then
                    dr("A" & I) = DBNull.Value
                End If
            Next
            If Val(dr("TotalOT") & "") = 0 Then
                dr("TotalOT") = DBNull.Value
            End If
            For I = 1 To 20
                Dim Ck As Boolean = False
                Try
                    Ck = ds_Table.Tables("Incom").Rows(I - 1)("ckSum")
                Catch ex As Exception
                End Try

                If Ck = False Then
                    SumA = SumA + Val(dr("Col_In" & I) & "")
                End If

                If Val(dr("Col_In" & I) & "") = 0 Then
                    dr("Col_In" & I) = DBNull.Value
                End If
            Next
            For I = 1 To 20
                Dim Ck As Boolean = False
                Try
                    Ck = ds_Table.Tables("Dec").Rows(I - 1)("ckSum")
                Catch ex As Exception
                End Try

                If Ck = False Then
                    SumDe = SumDe + Val(dr("Col_De" & I) & "")
                End If

                If Val(dr("Col_De" & I) & "") = 0 Then
                    dr("Col_De" & I) = DBNull.Value
                End If
            Next
            dr("A0") = Format((SumA - SumDe), CkDigi)
            If Val(dr("A0") & "") = 0 Then
                dr("A0") = DBNull.Value
            End If
        Next


        'Lock Group column
        For Each dr In ds_Table.Tables("Incom").Rows
            If dr("Name_") & "" = "" Then
                gexTime.Tables(0).Columns("Col_In" & dr("No")).Visible = False
            End If
        Next
        For Each dr In ds_Table.Tables("Dec").Rows
            If dr("Name_") & "" = "" Then
                gexTime.Tables(0).Columns("Col_De" & dr("No")).Visible = False
            End If
        Next

        xgp1.Visible = False
        xgp2.Visible = False
        gexTime.SetDataBinding(ds_Table, "tmpPayroll")

        MessageBox.Show(TMsg.ประมวลผลวันทำงานสรุปต่องวดเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
