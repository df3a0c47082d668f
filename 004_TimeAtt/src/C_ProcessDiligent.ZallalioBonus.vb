' Works out one employee's diligence bonus for the period TDate(1) to TDate(2) and stores it
' through C_Diligent. C_Cal_zallalio reads the employee row drEmp and the rule row drDiligent,
' whose Diligent_B1 to Diligent_B12 columns hold thresholds, leave type numbers and amounts, and
' queries TAM_TimeDay and TAP_LeaveForm into the shared ds_Table. A chain of disqualifying checks
' jumps to SkipProcess with a zero bonus, each adding a bracketed code such as [1.1] to TmpStr;
' otherwise tiers pick Diligent_B3 or Diligent_B6. DeleteData_inDataBase runs first, and
' SaveData_inDataBase runs last on every path except an empty ID_Diligent. Option Compare Text
' makes string tests such as TypeProcessSalary = "M" case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports TimeAtt.M_Num
Imports TimeAtt.M_AllPerson
Imports TimeAtt.M_Table
Imports TimeAtt.ModulClass
Imports TimeAtt.M_UserSecurity
Imports TimeAtt.M_Menu
Imports TimeAtt.M_Lang
Imports TimeAtt.M_Declared.LoginTime
Imports System.Math

Partial Public Class C_ProcessDiligent


    Public Sub C_Cal_zallalio()
        Dim Cnt, i, k As Integer
        Dim Num, NumD, Y_BToM, Y_BToS As Double
        Dim MaxL As Double = 0
        ' C_Diligent is replaced and DeleteData_inDataBase is called before any check, so every
        ' exit below, early or not, has already run the delete.
        C_Diligent = New Tmp_diligernt
        DeleteData_inDataBase()

        TmpStr = ""
        sp_str = ""

        Try
            ' A joiner whose StartDate falls after TDate(1) and on or before TDate(2) gets a zero
            ' bonus. Any exception here, such as a null StartDate, skips this check and the period
            ' is processed as usual.
            If (drEmp("StartDate").date > TDate(1).Date And drEmp("StartDate").date <= TDate(2).Date) Then
                C_Diligent.ID_Diligent = drEmp("ID_Diligent")
                C_Diligent.Diligent_Month = _Month(2)
                C_Diligent.Diligent_Period = _Period(2)
                C_Diligent.Diligent_Year = _Year(2)
                C_Diligent.B_Diligent = 0
                C_Diligent.B_Level = 0
                SaveData_inDataBase()
                Return
            End If
        Catch ex As Exception
        End Try

        ck_DayDEC()
        ck_Day()

        ' With no ID_Diligent the method returns without calling SaveData_inDataBase, even though
        ' DeleteData_inDataBase has already run.
        If drEmp("ID_Diligent") & "" = "" Then
            Return
        End If
        FindShift(drEmp("ID_Diligent"))

        C_Diligent.ID_Diligent = drEmp("ID_Diligent")
        C_Diligent.Diligent_Month = _Month(2)
        C_Diligent.Diligent_Period = _Period(2)
        C_Diligent.Diligent_Year = _Year(2)

        ' TmpStr starts empty here, so this matches only when ck_DayDEC and ck_Day left exactly a
        ' comma plus TMsg.ไม่มีวันทำงาน; the period then gets a zero bonus.
        If TmpStr = "," & TMsg.ไม่มีวันทำงาน Then
            MaxL = 0
            GoTo SkipProcess
        End If

        Dim TmpStr2 As String = ""

        Y_BToM = 0
        Cnt = 0

        Y_BToS = 0
        NumD = 0
        Dim numDW As Double = 0

        C_Diligent.B_Level = 0

        Try
            ' ckLeave is reused by several queries, so each fill is preceded by Clear; the Try
            ' swallows any exception, such as when ds_Table has no ckLeave table yet.
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception
        End Try

        TmpStr2 = "  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" _
      & ConvertDate(TDate(2)) & "') "

        ' An aggregate without GROUP BY returns one row, which is why Rows(0) is also read for the
        ' absent total further down; the late sum becomes Y_BToM in minutes.
        sqlStr = "SELECT   SUM(Late_TimeIn) AS LB,  SUM(C_DayAbs_D) AS ABsent" _
              & " From TAM_TimeDay Where Personid=" & TmpPersonID & TmpStr2

        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            Y_BToM = Val(ds_Table.Tables("ckLeave").Rows(0)("LB") & "")
        End If



        If Y_BToM <> 0 Then
            TmpStr = TmpStr & " ,สาย= " & Y_BToM & " นาที "
        End If


        ' Disqualifiers are tested in order and the first hit jumps to SkipProcess with MaxL 0, so
        ' TmpStr carries only that one code.
        If Y_BToM >= Val(drDiligent("Diligent_B1") & "") Then
            TmpStr = TmpStr & ",[1.1]"
            MaxL = 0
            GoTo SkipProcess
        End If

        If Val(ds_Table.Tables("ckLeave").Rows(0)("ABsent") & "") > 0 Then
            TmpStr = TmpStr & ",[1.5]"
            MaxL = 0
            GoTo SkipProcess
        End If


        Try
            ds_Table.Tables("LeaveOtherTime").Clear()
        Catch ex As Exception

        End Try

        ' Any approved, non-deleted leave form whose range overlaps the period by even one day
        ' (start <= TDate(2) and end >= TDate(1)), for a leave type with ck_Leaveregulations=1,
        ' disqualifies.
        sqlStr = "SELECT  TAP_LeaveForm.*,TAM_Leave.ckLeaveAll " _
               & "FROM TAP_LeaveForm INNER JOIN  TAM_Leave ON  TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave " _
               & " Where  TAP_LeaveForm.PersonID=" & TmpPersonID _
               & " and TAP_LeaveForm.StatusDel=0 and TAP_LeaveForm.Approve='A' and " _
               & " (TAP_LeaveForm.Leave_DateS <= '" & ConvertDate(TDate(2)) _
               & "') AND (TAP_LeaveForm.Leave_DateE >= '" & ConvertDate(TDate(1)) & "') and ck_Leaveregulations=1  "
        da_Table.GetDataset(ds_Table, sqlStr, "LeaveOtherTime", False)
        Cnt = ds_Table.Tables("LeaveOtherTime").Rows.Count

        If Cnt > 0 Then
            'ถ้าลาประเภทอื่นๆ ในวันที่เลือก ไม่เท่ากริยา  ไม่ได้
            TmpStr = TmpStr & ",[1.2]"
            MaxL = 0
            GoTo SkipProcess
        End If

        ' Leave amounts are gathered only when both Diligent_B9 and Diligent_B8 are nonzero;
        ' otherwise Y_BToS and NumD stay 0 and the sick-leave checks pass. The values are leave
        ' type numbers spliced into column names: B9=2 and B8=5 sum
        ' LeaveI2+LeaveD2+LeaveI5+LeaveD5.
        If (Val(drDiligent("Diligent_B9") & "") > 0 And _
            Val(drDiligent("Diligent_B8") & "") > 0) Then

            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' The WHERE filter is built into sqlStr first and then appended to the SELECT, so
            ' these two assignments must stay in this order.
            sqlStr = " and (LeaveI" & Val(drDiligent("Diligent_B9") & "") & "" _
                  & "  > 0 or LeaveD" & Val(drDiligent("Diligent_B9") & "") _
                  & " > 0 or LeaveI" & Val(drDiligent("Diligent_B8") & "") _
                  & "  > 0 or LeaveD" & Val(drDiligent("Diligent_B8") & "") & " > 0 )  " _
                  & "and (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" _
                  & ConvertDate(TDate(2)) & "')   "


            sqlStr = "SELECT  sum(LeaveI" & Val(drDiligent("Diligent_B9") & "") & " + LeaveD" & Val(drDiligent("Diligent_B9") & "") _
                            & " + LeaveI" & Val(drDiligent("Diligent_B8") & "") & " + LeaveD" & Val(drDiligent("Diligent_B8") & "") & ") as L " _
                            & " From TAM_TimeDay" _
                            & " Where Personid=" & TmpPersonID & sqlStr

            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                Y_BToS = Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "")
            End If

            ' The summed amount is divided by HP_M for TypeProcessSalary "M", else by HP_D; for
            ' example a sum of 16 with a divisor of 8 gives Y_BToS = 2.
            If drEmp("TypeProcessSalary") = "M" Then
                Y_BToS = Y_BToS / HP_M
            Else
                Y_BToS = Y_BToS / HP_D
            End If

            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            sqlStr = " and (LeaveI" & Val(drDiligent("Diligent_B9") & "") & "" _
                & "  > 0 or LeaveD" & Val(drDiligent("Diligent_B9") & "") _
                & " > 0 or LeaveI" & Val(drDiligent("Diligent_B8") & "") _
                & "  > 0 or LeaveD" & Val(drDiligent("Diligent_B8") & "") & " > 0  )  " _
                & "and (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" _
                & ConvertDate(TDate(2)) & "')   "


            ' Same sum limited to days with Doc_Sick = 1, giving NumD over a subset of the days
            ' counted in Y_BToS.
            sqlStr = "SELECT  sum(LeaveI" & Val(drDiligent("Diligent_B9") & "") & " + LeaveD" & Val(drDiligent("Diligent_B9") & "") _
                            & " + LeaveI" & Val(drDiligent("Diligent_B8") & "") & " + LeaveD" & Val(drDiligent("Diligent_B8") & "") & ") as L " _
                            & " From TAM_TimeDay" _
                            & " Where Doc_Sick= 1 and Personid=" & TmpPersonID & sqlStr

            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                NumD = Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "")
            End If

            If drEmp("TypeProcessSalary") = "M" Then
                NumD = NumD / HP_M
            Else
                NumD = NumD / HP_D
            End If
        End If

        numDW = 0

        ' numDW counts days, not amounts: each day with a nonzero LeaveI or LeaveD column for
        ' leave type Diligent_B10, plus those for Diligent_B11, so a day with both types counts
        ' twice; a zero setting skips its query.
        If (Val(drDiligent("Diligent_B10") & "") <> 0) Then
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            sqlStr = " and (LeaveI" & Val(drDiligent("Diligent_B10") & "") & "" _
              & "  > 0 or LeaveD" & Val(drDiligent("Diligent_B10") & "") _
              & " > 0  )  " _
              & "and (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" _
              & ConvertDate(TDate(2)) & "')   "

            sqlStr = "SELECT  Count(Personid) as L " _
                        & " From TAM_TimeDay" _
                        & " Where Personid=" & TmpPersonID & sqlStr


            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                numDW = Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "")
            End If
        End If

        If (Val(drDiligent("Diligent_B11") & "") <> 0) Then
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            sqlStr = " and (LeaveI" & Val(drDiligent("Diligent_B11") & "") & "" _
              & "  > 0 or LeaveD" & Val(drDiligent("Diligent_B11") & "") _
              & " > 0  )  " _
              & "and (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" _
              & ConvertDate(TDate(2)) & "')   "

            sqlStr = "SELECT  Count(Personid) as L " _
                        & " From TAM_TimeDay" _
                        & " Where Personid=" & TmpPersonID & sqlStr


            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                numDW = numDW + Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "")
            End If
        End If

        ' NumD above Diligent_B2 disqualifies, and so does any difference between NumD and Y_BToS,
        ' which arises when a counted leave day lacks Doc_Sick = 1.
        If NumD > Val(drDiligent("Diligent_B2") & "") Then
            TmpStr = TmpStr & ",[1.3]"
            MaxL = 0
            GoTo SkipProcess
        End If

        If NumD <> Y_BToS Then
            TmpStr = TmpStr & ",[1.3]" & "  จำนวนวัน ลาป่วย+ลาคลอด ไม่เท่ากับ จำนวนวันที่มีใบรับรองแพทย์  "
            MaxL = 0
            GoTo SkipProcess
        End If


        'ขอลาสาย+ออก่อน  12"
        If numDW > 0 And numDW >= Val(drDiligent("Diligent_B12") & "") Then
            ' Reached when numDW is at least one and at least Diligent_B12; for example B12 = 3
            ' and numDW = 3 lands here with a zero bonus.
            TmpStr = TmpStr & ",[1.4]" & " ขอลาสาย+ออก่อน  " & numDW
            MaxL = 0
            GoTo SkipProcess
        End If

        ' The first matching tier wins: late minutes at or above Diligent_B4, leave between
        ' Diligent_B5 and Diligent_B2, or one to Diligent_B7 leave-late days each give
        ' Diligent_B3. Example: B1 = 60, B4 = 15 and 20 late minutes pass the disqualifier and
        ' land here.
        If Y_BToM >= Val(drDiligent("Diligent_B4") & "") Then
            TmpStr = TmpStr & ",[2.1]" & " สาย " & Y_BToM

            MaxL = Val(drDiligent("Diligent_B3") & "")

        ElseIf Y_BToS >= Val(drDiligent("Diligent_B5") & "") And Y_BToS <= Val(drDiligent("Diligent_B2") & "") Then
            TmpStr = TmpStr & ",[2.2]" & " ลา " & Y_BToS

            MaxL = Val(drDiligent("Diligent_B3") & "")


        ElseIf numDW > 0 And numDW <= Val(drDiligent("Diligent_B7") & "") Then
            TmpStr = TmpStr & ",[2.3]" & " ขอลาสาย+ออก่อน  " & numDW
            MaxL = Val(drDiligent("Diligent_B3") & "")

        ElseIf ((Y_BToM < Val(drDiligent("Diligent_B4") & "")) AndAlso (NumD <= Val(drDiligent("Diligent_B5") & ""))) Then
            ' The Diligent_B6 amount needs late minutes under Diligent_B4 and NumD at most
            ' Diligent_B5; when no branch matches, MaxL stays 0.
            MaxL = Val(drDiligent("Diligent_B6") & "")
        End If

SkipProcess:
        ' Every jump and the normal flow meet here; a zero amount also forces B_Level to 0 before
        ' SaveData_inDataBase stores C_Diligent.
        If MaxL = 0 Then
            C_Diligent.B_Level = 0
        End If
        C_Diligent.B_Diligent = MaxL
        SaveData_inDataBase()

    End Sub


End Class
