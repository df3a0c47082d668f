Option Compare Text
Partial Public Class C_ProcessTimeDayNew

#Region " Steps whose rules are not in the sources "
    ' The day process calls these steps, but no file holds their rules, and neither their names nor
    ' their callers tell them; nearly all run only for one customer's TypeProcess. Each leaves the
    ' day as the common steps computed it: no site adjustment, no extra overtime, no transfer of
    ' shift. The functions return that same "nothing to change" answer to their callers.

    Function CKIncomFixPositionSkito() As Double
        Return 0
    End Function
    Function CalOTPritara() As Boolean
        Return False
    End Function
    Function ckLoadCar_SP1() As Double
        Return Process_in_Day.Special1
    End Function
    Function Ck_TranFreShiftoEmp(ByVal TDate As Date, ByVal OrderShift As String) As Boolean
        Return False
    End Function
    Function Ck_TranFreShift_NExT(ByVal TDate As Date, ByVal ShiftCode As String) As String
        Return ShiftCode
    End Function
    Sub Move_BirthDate(ByVal WorkDay As Date)
    End Sub
    Sub LoadTimeinoutbyProject(ByVal TS As Date, ByVal TE As Date)
    End Sub
    Sub LoadTimeinoutbyProject_สหสถาพรขนส่ง(ByVal TS As Date, ByVal TE As Date)
    End Sub
    Sub CalF_Nfood()
    End Sub
    Sub Cal_ModifySp234()
    End Sub
    Sub Ck_FoodAB()
    End Sub
    Sub ck_shiftAB()
    End Sub
    Sub Case_Modify()
    End Sub
    Sub Special2_()
    End Sub
    Sub Ck_TimeBreakนำเชา()
    End Sub
    Sub CalOT_SpCyretix()
    End Sub
    Sub CalRateperHour_Raldavan()
    End Sub
    Sub CalTime_ISI()
    End Sub
    Sub CalTravel()
    End Sub
    Sub Cal_BathPerHourHospital_SiamHour()
    End Sub
    Sub Cal_BathPerHourHospital_ฟูจิอาหาร()
    End Sub
    Sub Cal_DORVORIA()
    End Sub
    Sub Cal_JobVelranexChecksumdata()
    End Sub
    Sub Cal_WorkOutside()
    End Sub
    Sub CheckRequestOT()
    End Sub
    Sub Check_DecOT()
    End Sub
    Sub ChkAbNormal_บริษัท_ว_welrezaออโตพาร์ทจำกัด_264()
    End Sub
    Sub CkReTime()
    End Sub
    Sub Ck_TimeinOutEss()
    End Sub
    Sub Ck_torronex()
    End Sub
    Sub CostCenter_STI()
    End Sub
    Sub CostCenter_fromMachine_telviro_แลนด์สเคป()
    End Sub
    Sub CutBELMETEC()
    End Sub
    Sub CutNote()
    End Sub
    Sub Cut_NoTimeInandTimeOut()
    End Sub
    Sub Dravonia()
    End Sub
    Sub Late_Beforce_Holiday()
    End Sub
    Sub OT_Selnovia()
    End Sub
    Sub ObmevikOTWing()
    End Sub
    Sub ObmevikOT_ฟูจิอาหาร()
    End Sub
#End Region

    ''' <summary>
    ''' With Ck_TransferCMID, a shift another department asked the person to work (TAM_Work_request,
    ''' read by Loadshift_TAM_Work_request) takes the place of the planned one, and that department
    ''' is kept for the day (Work_request_CMS1/2, saved as CM2_User); a request for the next day
    ''' becomes the next day's shift.
    ''' </summary>
    Sub Shift_Cal(ByVal TDate As Date)
        Loadshift_TAM_Work_request(TDate, "")
        If Work_request_S1 <> "" Then PersonID_Time.Shift_in_Day_1 = Work_request_S1
        If Work_request_S2 <> "" Then PersonID_Time.Shift_in_Day_2 = Work_request_S2
        Loadshift_TAM_Work_request(TDate.AddDays(1), "Next")
        If Work_request_S1 <> "" Then PersonID_Time.Shift_Next_Day = Work_request_S1
    End Sub

    ''' <summary>
    ''' The remarks of the day's leave forms (Leave_Memo, gathered per kind of leave in Memo_LeaveI
    ''' and Memo_LeaveD) are added to the day's note when the company shows leave remarks
    ''' (TAM_SETUPCompany.CK_NoteLeave, frmConfigCompany's box).
    ''' </summary>
    Sub ck_MemoLeave()
        If drCompanySetup("CK_NoteLeave") & "" <> "True" Then Exit Sub
        Dim Memo As String = ""
        For i As Integer = 0 To Process_in_Day.Memo_LeaveI.Length - 1
            For Each m As String In New String() {Process_in_Day.Memo_LeaveI(i), Process_in_Day.Memo_LeaveD(i)}
                If Trim(m & "") <> "" Then Memo &= " " & Trim(m)
            Next
        Next
        If Memo = "" Then Exit Sub
        Process_in_Day.M_Note = Trim(Process_in_Day.M_Note & Memo)
        Process_in_Day.M_Note2 = Trim(Process_in_Day.M_Note2 & Memo)
    End Sub

    ''' <summary>
    ''' The company setting CkTimeLeave: the day does not show the times of leave taken by the hour.
    ''' A clock-in or clock-out that is a leave's time (the punches CallLeaveP adds, status -1)
    ''' gives way to the person's own first or last punch of the shift, or to none.
    ''' </summary>
    Sub CutLeave()
        Dim Own As New List(Of DataRow)
        If draTime IsNot Nothing Then Own.AddRange(draTime.Where(Function(r) Val(r("ID_SInOut") & "") <> -1))
        Own.Sort(Function(a, b) CDate(a("DateInOut")).CompareTo(CDate(b("DateInOut"))))
        If Val(Process_in_Day.STimeinout(1) & "") = -1 Then
            Process_in_Day.Time_in = Nothing
            Process_in_Day.STimeinout(1) = ""
            Dim drIn As DataRow = Own.FirstOrDefault(Function(r) Process_in_Day.Time_Out = Nothing OrElse CDate(r("DateInOut")) < Process_in_Day.Time_Out)
            If drIn IsNot Nothing Then
                Process_in_Day.Time_in = drIn("DateInOut")
                Process_in_Day.STimeinout(1) = drIn("ID_SInOut") & ""
                Process_in_Day.SMachine(1) = drIn("MachineNo") & ""
            End If
        End If
        If Val(Process_in_Day.STimeinout(2) & "") = -1 Then
            Process_in_Day.Time_Out = Nothing
            Process_in_Day.STimeinout(2) = ""
            Dim drOut As DataRow = Own.LastOrDefault(Function(r) Process_in_Day.Time_in = Nothing OrElse CDate(r("DateInOut")) > Process_in_Day.Time_in)
            If drOut IsNot Nothing Then
                Process_in_Day.Time_Out = drOut("DateInOut")
                Process_in_Day.STimeinout(2) = drOut("ID_SInOut") & ""
                Process_in_Day.SMachine(2) = drOut("MachineNo") & ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' After the day is worked out, an employee who need not punch in (CkTimeIn off in the
    ''' employee record) is shown the shift start as the day's time in, and one who need not punch
    ''' out (CkTimeOut off) the shift end as the time out, on a normal working day with a shift and
    ''' no full-day leave. Punches already read are kept. The caller skips this when the company
    ''' setting Ck_TimeIn_outNot_Show hides those times.
    ''' </summary>
    ''' <summary>
    ''' Adds the amounts keyed in for this person and day (TAP_SpecialDay, loaded as Special_F123)
    ''' to Special1-3: Special_F1-F3 on the day's first shift, Special_F1_S2-F3_S2 on the second.
    ''' Only the first row for the day is read.
    ''' </summary>
    Sub ck_AddSP1_2_3()
        If Not ds_Table.Tables.Contains("Special_F123") Then Exit Sub
        Dim dra() As DataRow = ds_Table.Tables("Special_F123").Select("Special_Date = #" & Process_in_Day.WorkDay.ToString("MM/dd/yyyy", M_Declared.CIEn) & "#")
        If dra.Length <= 0 Then Exit Sub
        Dim S2 As String = ""
        If Process_in_Day.OrderShift_in_day = "2" Then S2 = "_S2"
        Process_in_Day.Special1 = Process_in_Day.Special1 + Val(dra(0)("Special_F1" & S2) & "")
        Process_in_Day.Special2 = Process_in_Day.Special2 + Val(dra(0)("Special_F2" & S2) & "")
        Process_in_Day.Special3 = Process_in_Day.Special3 + Val(dra(0)("Special_F3" & S2) & "")
    End Sub

    Sub ShowTimeinDay_CaseUset_noIn_noOut()
        If Process_in_Day.TypeOT <> "N" Then Exit Sub
        If Not Shift_in_Day1.Shift_Type Then Exit Sub
        If Process_in_Day.CkTypeLeave_Full Then Exit Sub
        If drEmp("CkTimeIn") = False And Process_in_Day.Time_in = Nothing Then
            Process_in_Day.Time_in = Shift_in_Day1.TimeIn
        End If
        If drEmp("CkTimeOut") = False And Process_in_Day.Time_Out = Nothing Then
            Process_in_Day.Time_Out = Shift_in_Day1.TimeOut
        End If
    End Sub
End Class
