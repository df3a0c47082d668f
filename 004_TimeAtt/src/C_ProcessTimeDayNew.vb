' Chooses which shift code an employee works on a given day by matching the first clock-in punch
' against the shift slots on the employee row. CalShift_Auto reads the candidate shifts from
' drEmp, the day's punches from the in-memory TAP_TimeInOut table, shift definitions from
' TAM_Shift, and the previous day's saved result from TAM_TimeDay through da_ck. TmpPersonID,
' drEmp, drCompanySetup, Process_in_Day and PersonID_Time must already describe the current person
' and day before the call. Option Compare Text makes the HH:mm string comparisons
' case-insensitive, which does not change how digit strings order.
Option Compare Text

Imports System.Data
Imports System.Text
Imports System.IO
Imports System.Math
Imports COM_EMP

Partial Public Class C_ProcessTimeDayNew
    Public cExeSaveDB As connExecute
    Public cExeDeleteDB As connExecute
    Public cExeSaveProject As connExecute

    ''' <summary>
    ''' sqlStr is scratch text shared by the class: CalShift_Auto fills it with SQL, then a
    ''' DataTable filter, then an HH:mm time, so its value after a call means nothing to other code.
    ''' </summary>
    Dim sqlStr, cmdsqlStr As String
    Public Companysetup As Company_setup

    ''' <summary>
    ''' Concatenated straight into the TAM_TimeDay query, so it must be the person being processed
    ''' when CalShift_Auto runs.
    ''' </summary>
    Public TmpPersonID As Integer
    Public TmpPersonName As String
    ''' <summary>
    ''' Shift_in_Day_1 gives the fallback shift when a second pass finds no punches, and the shift
    ''' whose end time anchors the six-hour rule.
    ''' </summary>
    Public PersonID_Time As Person_ShiftTime
    ''' <summary>
    ''' CalShift_Auto reads only WorkDay here, to compare it with the previous day's clock-out date
    ''' and with TDate.
    ''' </summary>
    Public Process_in_Day As Process_Shift
    Dim tmpProcess_in_Day As Process_Shift
    Dim Shift_in_Day1 As Shift_in_Day
    Dim Shift_in_Day2 As Shift_in_Day
    Dim Shift_OLd_Day1 As Shift_in_Day
    Dim Shift_NEXT_Day1 As Shift_in_Day
    Dim dr As DataRow
    Dim Cal_OT_person As C_OT

    ''' <summary>
    ''' Plain get and set over _Shift_1_ckot with no checks or side effects.
    ''' </summary>
    Public Property Shift_1_ckot As Boolean
        Get
            Return _Shift_1_ckot
        End Get
        Set(ByVal value As Boolean)
            _Shift_1_ckot = value
        End Set
    End Property

    Dim SB1() As String
    Dim SB2() As String
    Dim SB3() As String
    Dim SB4() As String
    Public drCutTime As DataRow
    ''' <summary>
    ''' Shift_D1 to Shift_D7 hold the candidate shift codes, and CalShift_Auto tests them in that
    ''' slot order.
    ''' </summary>
    Public drEmp As DataRow
    ''' <summary>
    ''' Ck_IN_Manchine limits which machines' punches count; it is used as an IN list in one process
    ''' type and as a single quoted value in the others.
    ''' </summary>
    Public drCompanySetup As DataRow

    Dim CkM As Integer
    Dim CkY As Integer
    Dim tmpShift_1_old As Shift_1_old

    Dim file1 As System.IO.FileStream
    Dim W1 As System.IO.StreamWriter
    Public ckTestProcess As Boolean
    Public ckTestshift As String
    Public cktmpProcess_in_Day1 As Process_Shift
    Public cktmpShift_in_Day11 As Shift_in_Day
    Public cktmpShift_in_Day21 As Shift_in_Day
    Public ckTestComplete As Boolean

    Public LimitOTAUTO As Integer
    Public Shift1_Hospital As String
    Public Shift2_Hospital As String
    Dim Ck_Add_TimeToNextShift As Boolean
    Dim drBeltanix As DataRow
    Dim OTAUTOBeforcebyEMP As Integer


    Dim ckOTperShift_byHospital As Boolean
    Dim LeavestrP, LeavestrP_Time As String

    Dim CkTimeLeave As Boolean
    Dim emp_Type_OpenOTNextDayonWeekHoliday As Boolean

    Dim TimeIn_NextBreak As Date
    Dim TimeIn_NextBreakSID As Integer
    Dim ckOTS_Prirovex, ckOTE_Prirovex As Double
    Dim LeaveOrder2 As String
    Dim CUTTime() As String

    Dim Dai_Sp As String
    Dim tmpObmevikShiftTmp As Integer
    Dim tmp_I As Integer
    Dim ckotFmet As String

    Dim Leav_FullDay As String
    Dim Leav_A As String
    Dim Leav_B As String
    Dim ck_Transfer_Evvelio As Boolean
    Dim dra, draOTNormal, draOTNormal_1, draLeave, draTime, TAP_LoanEmployee, draTmp_SkillMelveNia, TAP_TmpOTAutobyDay As DataRow()
    Dim V_LUNCH_SCHEDULE As DataRow()
    Dim TAM_SetSPCI_Group As DataRow()
    Dim draObmevikTime As DataRow()
    Dim CostTime As Integer
    Dim tmpCosttime() As String
    Dim CostWork As Integer
    Dim CkpayShift_Soltavel As Boolean

    Dim SKIM_Position_incom As DataRow()
    Dim iRate As Double
    Dim iPoition As Double

    Public TMsgE As Msg

    Public Ck_processTranferCompany As Boolean
    Public Shift1_LeaveDe As String
    Public Shift2_LeaveDe As String
    Dim dra_Talnotor() As DataRow
    Dim GalveVexShift As String
    Dim Work_request_CMS1, Work_request_CMS2 As Double
    Dim Ark_TimeIn As Date
    Dim Ark_STimeinout As String
    Dim Ark_OT2 As Integer
    Dim TmpTimeValvinia As DateTime
    Dim TmpTimeValviniaAdd As Integer
    Dim drackLeaveCode As DataRow()
    Dim OverLateTime_ As Integer
    Dim TmpCkTimeOlday As DateTime
    Dim result1 As Integer
    Dim result2 As Integer
    Dim dvT As DataView
    '//รายได้เพิ่ม
    Dim TotalDay As Double
    Dim H_Money As Double
    Dim OT_Money As Double

    ''' <summary>
    ''' OderN "1" is the first pass of the day and "2" a second shift after the first; the result is
    ''' a shift code or an empty string.
    ''' </summary>
    Public Function CalShift_Auto(ByVal TDate As Date, ByVal OderN As String) As String
        Dim dv = New DataView(ds_Table.Tables("TAM_Shift"))
        Dim ckShift As Double
        Dim ckShiftarr() As String
        Dim TimeIn(), TimeOut() As String
        Dim ckShiftCode() As String

        ' An employee with no first slot gets no automatic shift at all.
        If Trim(drEmp("Shift_D1") & "") = "" Then
            CalShift_Auto = ""
            Exit Function
        End If

        ReDim ckShiftarr(7)
        ReDim TimeIn(7)
        ReDim TimeOut(7)
        ReDim ckShiftCode(7)
        ' Default answer, kept when no slot's start window matches the first punch.
        CalShift_Auto = drEmp("Shift_D1")
        ' Tables("CkShifOld") is Nothing before the first GetDataset creates it, so Clear would
        ' throw; the empty Catch lets that first call continue.
        Try
            ds_ck.Tables("CkShifOld").Clear()
        Catch ex As Exception

        End Try
        ' Looks up the previous workday's saved shift and clock-out for this person.
        sqlStr = "SELECT ShiftCode, Timeout  From TAM_TimeDay  Where  PersonID =  " & TmpPersonID & _
                 "    and      WorkDay = '" & ConvertDate(TDate.AddDays(-1)) & "'"
        da_ck.GetDataset(ds_ck, sqlStr, "CkShifOld", False)
        sqlStr = ""
        If ds_ck.Tables("CkShifOld").Rows.Count > 0 Then
            ' A completed previous day (shift and clock-out both present) replaces the Shift_D1
            ' default with yesterday's shift code.
            If ds_ck.Tables("CkShifOld").Rows(0)("ShiftCode") & "" <> "" And ds_ck.Tables("CkShifOld").Rows(0)("Timeout") & "" <> "" Then
                CalShift_Auto = ds_ck.Tables("CkShifOld").Rows(0)("ShiftCode") & ""
                ' When yesterday's shift ended on today's date, punches at or before that
                ' clock-out belong to yesterday, so the filter keeps only later ones.
                If ds_ck.Tables("CkShifOld").Rows(0)("Timeout").date = Process_in_Day.WorkDay.Date Then
                    sqlStr = " and DateInOut > '" & ConvertDateTimeF(ds_ck.Tables("CkShifOld").Rows(0)("Timeout")) & "' "
                End If
            End If
        End If
        ' Builds the row filter for today's punches; the clock-out condition from above is
        ' appended at the end.
        Select Case LoginTime.TypeProcess
            Case TypeProcess_.CalTimeChangeShift
                sqlStr = " DateI = '" & ConvertDateF(TDate) & "'  " & sqlStr
            Case TypeProcess_.CalTimeMachine_copy
                ' In machine-copy mode Ck_IN_Manchine is placed inside an IN list, so it must
                ' already be a valid comma-separated list.
                If Trim(drCompanySetup!Ck_IN_Manchine & "") = "" Then
                    sqlStr = " DateI = '" & ConvertDateF(TDate) & "'  " & sqlStr
                Else
                    sqlStr = " DateI = '" & ConvertDateF(TDate) & "' and (MachineNo  in (" & drCompanySetup!Ck_IN_Manchine & ") ) " & sqlStr
                End If
            Case Else
                ' In other modes punches with no machine number are also accepted alongside the
                ' configured machine.
                If Trim(drCompanySetup!Ck_IN_Manchine & "") = "" Then
                    sqlStr = " DateI = '" & ConvertDateF(TDate) & "'  " & sqlStr
                Else
                    sqlStr = " DateI = '" & ConvertDateF(TDate) & "' and (  MachineNo is null or  MachineNo='" & drCompanySetup!Ck_IN_Manchine & "'  ) " & sqlStr
                End If
        End Select

        ' Sorting on DateInOut puts the earliest punch first, which is the one matched against
        ' shift start windows.
        draTime = ds_ck.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut")

        If draTime.Length <= 0 Then
            ' With no punches, machine-copy mode gives up with an empty shift instead of using a
            ' default.
            If LoginTime.TypeProcess = TypeProcess_.CalTimeMachine_copy Then
                CalShift_Auto = ""
                Exit Function
            End If
            If OderN = "1" Then

                ' For the first pass with no punches, these process types substitute a shift: "03"
                ' becomes "02" in one, "C" becomes "B" in the other.
                If LoginTime.TypeProcess = TypeProcess_.Zalneria Then
                    '//ไม่ใช้กะ 3
                    If CalShift_Auto = "03" Then
                        CalShift_Auto = "02"
                    End If
                End If
                If LoginTime.TypeProcess = TypeProcess_.Evretra Then
                    '//กะราตรี  = c
                    If CalShift_Auto = "C" Then
                        CalShift_Auto = "B"
                    End If
                End If
            Else
                ' Second pass with no punches reuses the first shift of the day.
                CalShift_Auto = PersonID_Time.Shift_in_Day_1
            End If
        Else
            ' Zero-padded HH:mm text compares in time order as a string, so "08:05" < "13:00"
            ' holds as text too.
            sqlStr = Format(draTime(0)("DateInOut"), "HH:mm")
            Dim i As Integer = 0
            ' Each slot whose code is found in TAM_Shift is packed into the next free index, so i
            ' counts only existing shifts and gaps do not leave holes.
            If drEmp("Shift_D1") & "" <> "" Then
                dv.Sort = "Shift_Code"
                ckShift = dv.Find(drEmp("Shift_D1"))
                If ckShift >= 0 Then
                    ckShiftCode(i) = drEmp("Shift_D1") & ""
                    ckShiftarr(i) = dv(ckShift)("SinceIn")
                    TimeIn(i) = dv(ckShift)("Timein")
                    TimeOut(i) = dv(ckShift)("TimeOut")
                    i = i + 1
                End If
            End If
            If drEmp("Shift_D2") & "" <> "" Then
                dv.Sort = "Shift_Code"
                ckShift = dv.Find(drEmp("Shift_D2"))
                If ckShift >= 0 Then
                    ckShiftCode(i) = drEmp("Shift_D2") & ""
                    ckShiftarr(i) = dv(ckShift)("SinceIn")
                    TimeIn(i) = dv(ckShift)("Timein")
                    TimeOut(i) = dv(ckShift)("TimeOut")
                    i = i + 1
                End If
            End If
            If drEmp("Shift_D3") & "" <> "" Then
                dv.Sort = "Shift_Code"
                ckShift = dv.Find(drEmp("Shift_D3"))
                If ckShift >= 0 Then
                    ckShiftCode(i) = drEmp("Shift_D3") & ""
                    ckShiftarr(i) = dv(ckShift)("SinceIn")
                    TimeIn(i) = dv(ckShift)("Timein")
                    TimeOut(i) = dv(ckShift)("TimeOut")
                    i = i + 1
                End If
            End If
            If drEmp("Shift_D4") & "" <> "" Then
                dv.Sort = "Shift_Code"
                ckShift = dv.Find(drEmp("Shift_D4"))
                If ckShift >= 0 Then
                    ckShiftCode(i) = drEmp("Shift_D4") & ""
                    ckShiftarr(i) = dv(ckShift)("SinceIn")
                    TimeIn(i) = dv(ckShift)("Timein")
                    TimeOut(i) = dv(ckShift)("TimeOut")
                    i = i + 1
                End If
            End If
            If drEmp("Shift_D5") & "" <> "" Then
                dv.Sort = "Shift_Code"
                ckShift = dv.Find(drEmp("Shift_D5"))
                If ckShift >= 0 Then
                    ckShiftCode(i) = drEmp("Shift_D5") & ""
                    ckShiftarr(i) = dv(ckShift)("SinceIn")
                    TimeIn(i) = dv(ckShift)("Timein")
                    TimeOut(i) = dv(ckShift)("TimeOut")
                    i = i + 1
                End If
            End If
            If drEmp("Shift_D6") & "" <> "" Then
                dv.Sort = "Shift_Code"
                ckShift = dv.Find(drEmp("Shift_D6"))
                If ckShift >= 0 Then
                    ckShiftCode(i) = drEmp("Shift_D6") & ""
                    ckShiftarr(i) = dv(ckShift)("SinceIn")
                    TimeIn(i) = dv(ckShift)("Timein")
                    TimeOut(i) = dv(ckShift)("TimeOut")
                    i = i + 1
                End If
            End If
            If drEmp("Shift_D7") & "" <> "" Then
                dv.Sort = "Shift_Code"
                ckShift = dv.Find(drEmp("Shift_D7"))
                If ckShift >= 0 Then
                    ckShiftCode(i) = drEmp("Shift_D7") & ""
                    ckShiftarr(i) = dv(ckShift)("SinceIn")
                    TimeIn(i) = dv(ckShift)("Timein")
                    TimeOut(i) = dv(ckShift)("TimeOut")
                    i = i + 1
                End If
            End If
            'input   sqlStr  Time  แบบ String
            'ckShiftarr  =  Time  แบบ  STR   ของแต่ละกะ
            If i > 0 Then
                ' Every candidate whose SinceIn is at or before the first punch matches, and the
                ' last one tested wins. Example: SinceIn "05:00" for slot 1 and "13:00" for slot 2
                ' with a punch at "14:10" picks slot 2; a punch at "04:30" matches nothing and
                ' keeps the default.
                If sqlStr >= ckShiftarr(0) Then
                    CalShift_Auto = ckShiftCode(0)
                End If
            End If
            If i > 1 Then
                If sqlStr >= ckShiftarr(1) Then
                    CalShift_Auto = ckShiftCode(1)
                End If
            End If
            If i > 2 Then
                If sqlStr >= ckShiftarr(2) Then
                    CalShift_Auto = ckShiftCode(2)
                End If
            End If
            If i > 3 Then
                If sqlStr >= ckShiftarr(3) Then
                    CalShift_Auto = ckShiftCode(3)
                End If
            End If
            If i > 4 Then
                If sqlStr >= ckShiftarr(4) Then
                    CalShift_Auto = ckShiftCode(4)
                End If
            End If
            If i > 5 Then
                If sqlStr >= ckShiftarr(5) Then
                    CalShift_Auto = ckShiftCode(5)
                End If
            End If
            If i > 6 Then
                If sqlStr >= ckShiftarr(6) Then
                    CalShift_Auto = ckShiftCode(6)
                End If
            End If

            ' On a second pass for the processed day itself, the choice is redone from the first
            ' shift's end time instead of the punch, and any match here overrides the punch-based
            ' result.
            If Process_in_Day.WorkDay.Date = TDate.Date = True And OderN = "2" Then
                dv.Sort = "Shift_Code"
                ckShift = dv.Find(PersonID_Time.Shift_in_Day_1)
                If ckShift >= 0 Then
                    Dim ckShiftarr1() As String
                    Dim TimeIn1 As DateTime
                    ckShiftarr1 = Split(dv(ckShift)("TimeOut"), ":")
                    ' The fixed date is only a carrier for hours and minutes; only HH:mm is used
                    ' afterwards.
                    TimeIn1 = New Date(2000, 1, 1, Val((ckShiftarr1(0) & "")), Val((ckShiftarr1(1) & "")), 0)
                    ' Adds six hours to the first shift's end time. Example: TimeOut "17:00" gives
                    ' "23:00"; "20:00" rolls past midnight to "02:00", because the date part is
                    ' dropped by the HH:mm format.
                    TimeIn1 = TimeIn1.AddMinutes(360)
                    sqlStr = Format(TimeIn1, "HH:mm")
                    ' Starts at index 1, so the first slot is never chosen by this rule; if no
                    ' later slot matches, the earlier result stands.
                    If i > 1 Then
                        If sqlStr >= ckShiftarr(1) Then
                            CalShift_Auto = ckShiftCode(1)
                        End If
                    End If
                    If i > 2 Then
                        If sqlStr >= ckShiftarr(2) Then
                            CalShift_Auto = ckShiftCode(2)
                        End If
                    End If
                    If i > 3 Then
                        If sqlStr >= ckShiftarr(3) Then
                            CalShift_Auto = ckShiftCode(3)
                        End If
                    End If
                    If i > 4 Then
                        If sqlStr >= ckShiftarr(4) Then
                            CalShift_Auto = ckShiftCode(4)
                        End If
                    End If
                    If i > 5 Then
                        If sqlStr >= ckShiftarr(5) Then
                            CalShift_Auto = ckShiftCode(5)
                        End If
                    End If
                    If i > 6 Then
                        If sqlStr >= ckShiftarr(6) Then
                            CalShift_Auto = ckShiftCode(6)
                        End If
                    End If
                End If
            End If
        End If

    End Function


End Class
