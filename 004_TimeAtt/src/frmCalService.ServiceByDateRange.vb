' Works out each active employee's service-charge share for the period between CalendarCombo1 and
' CalendarCombo2, then reduces it for absence, counted leave and lateness. CalService2 first loads
' the company's leave flags and lateness tiers, then selects the employees in scope. For each
' employee it sets a base amount, prorates it for joining or resigning inside the period, and sums
' that employee's time records. It then writes one result row through Save_Data2. Finally it
' totals the stored DedecPer1 values for the chosen month and year into TextBox5.
Imports TimeAtt.Utility
Partial Public Class frmCalService
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Fallback share for employees whose Money_Service is zero or blank; it is used only when it
    ''' parses to a non-zero number.
    ''' </summary>
    Friend WithEvents LowBath As System.Windows.Forms.TextBox

    Public Sub CalService2()
        Dim I As Integer
        Dim Cmb As String
        Dim dr As DataRow
        ' Index 0 of ckl is never set; indexes 1 to 20 say whether leave type n counts toward the
        ' leave deduction. Service1, Service2 and ratio likewise use only indexes 1 to 5.
        Dim ckl(20) As Boolean
        Dim Percent_ As Double
        Dim Cp(2) As Long
        Dim Service1(5) As Integer
        Dim Service2(5) As Integer
        Dim ratio(5) As Integer
        Dim Abs_ As Double
        Dim L_ As Double
        Dim Cl_ As String
        Dim Cb_ As String
        Dim O As String
        Dim Ot As String
        Dim Rate_ As Double = 0
        Dim Total_Service As Double

        Dim Save As String

        Dim LeaveC(2) As String
        Dim PercentService1 As Double

        Try
            ' Clearing throws on the first run, before the table exists in ds_Table, and the empty
            ' Catch lets the code go on. The later Try blocks around Clear follow the same
            ' pattern.
            ds_Table.Tables("TAP_Config_servicLeave").Clear()
        Catch ex As Exception

        End Try

        ModulClass.sqlStr = "Select * from TAP_Config_servicLeave Where id_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "TAP_Config_servicLeave", False)

        ' Only the first config row is read. If the company has no row, every flag stays False and
        ' every tier stays 0, so no leave is counted and no lateness percentage applies.
        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count > 0 Then
            For I = 1 To 20
                ckl(I) = ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("L" & I)
            Next
        End If

        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count > 0 Then
            For I = 1 To 5
                Service1(I) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Late" & I & "S") & "")
                Service2(I) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Late" & I & "E") & "")
                ratio(I) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Late" & I & "D") & "")
            Next
        End If


        Try
            ds_Table.Tables("TAM_SETService").Clear()
            Reset()
        Catch ex As Exception

        End Try

        If rdb_All.Checked = True Then
            Cmb = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Value & "") = "" Then
                Exit Sub
            Else
                If mcc_SelectGroup.Value > 0 Then
                    Cmb = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Microsoft.VisualBasic.Val(mccS_Cm1.Value & "") & " and " & Microsoft.VisualBasic.Val(mccE_Cm1.Value & "") & ") "
                End If
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled so that an employee code containing an apostrophe still
            ' yields a valid string literal.
            Cmb = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ' The base filter picks rows of the login company with Resignstatus=1 and
        ' chkDeletePerson=1. The optional range built above is then appended to it.
        Cmb = "  Where    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  " & Cmb
        ModulClass.sqlStr = LoginTime.sqlPersonName & " ,PNT_Person.TypeProcessSalary" & _
                    ",PNT_Person.StartDate" & _
                    " ,TAM_SETService.*  ,1 as ck1 " & LoginTime.sqlForm & _
                    "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID " & _
                    Cmb & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "TAM_SETService", False)

        ' With RadioButton1 checked, TextBox1 holds a total that is split evenly across the
        ' selected rows, so 10000 over 4 rows gives 2500.00 each. With an empty selection
        ' Total_Service stays 0. Otherwise TextBox1 is already the per-person amount.
        If RadioButton1.Checked = True Then
            If ds_Table.Tables("TAM_SETService").Rows.Count > 0 Then Total_Service = Format(Val(TextBox1.Text) / ds_Table.Tables("TAM_SETService").Rows.Count, "##.00")
        Else
            Total_Service = Val(TextBox1.Text)
        End If
        LeaveC(2) = Total_Service & ""

        ' Save_M and Del_Data each run once, before the first Save_Data2 call in the loop.
        Save_M(ds_Table.Tables("TAM_SETService").Rows.Count, Total_Service)

        Cp(0) = 0
        Cp(1) = 0
        Cp(2) = 0

        XtraProgressBar1.BarValue = 0
        Cp(0) = ds_Table.Tables("TAM_SETService").Rows.Count
        Rate_ = Total_Service
        Del_Data()
        For Each dr In ds_Table.Tables("TAM_SETService").Rows
            Save = ""
            Total_Service = Rate_
            Percent_ = 0
            ' A positive Money_Service acts as a floor for this person: with a base of 2500 and a
            ' Money_Service of 3000, the share becomes 3000.
            If Val(dr("Money_Service") & " ") > 0 Then
                If Total_Service < Microsoft.VisualBasic.Val(dr("Money_Service") & " ") Then
                    Total_Service = Microsoft.VisualBasic.Val(dr("Money_Service") & " ")
                End If
            Else
                If Microsoft.VisualBasic.Val(LowBath.Text & "") <> 0 Then
                    Total_Service = Microsoft.VisualBasic.Val(LowBath.Text & "")
                End If
            End If

            ' Full_ is the unprorated share, and the leaver branch prorates from it.
            Dim Full_ As Double = Total_Service
            ' Joiners are those whose start date falls after the period start and no later than
            ' its end. Days run from the start date to the period end inclusive, over a 30-day
            ' month. With a period ending on the 30th and a start on the 21st, that gives 10 days,
            ' so 3000 becomes 1000.00.
            If Trim(dr("StartDate") & "") <> "" AndAlso (dr("StartDate").date > CalendarCombo1.Value.Date And dr("StartDate").date <= CalendarCombo2.Value.Date) Then
                I = DateDiff(DateInterval.Day, dr("StartDate").date, CalendarCombo2.Value.Date) + 1
                Total_Service = Format(Total_Service / 30 * I, "##.00")
                Save = "เข้าระหว่างงวด"
            End If

            Try
                ds_Table.Tables("Resign").Clear()
                Reset()
            Catch ex As Exception

            End Try

            ' Only a resign record with ResignStatus=0 whose date lies inside the period makes the
            ' employee a leaver. Rows(0) is used even if several records match.
            ModulClass.sqlStr = " Select  Resigndate  FROM  PNT_Resign  Where  ResignStatus=0 and   PersonID=" & dr("PersonID") _
                & " and  (Resigndate   between '" & ConvertDate(CalendarCombo1.Value.Date) & "' and '" & ConvertDate(CalendarCombo2.Value.Date) & "') "
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Resign", False)
            If ds_Table.Tables("Resign").Rows.Count > 0 Then
                ' Leavers count days from the period start, or from the start date of a joiner,
                ' up to, but not including, the resign date. A resign date on the 16th of a period
                ' starting on the 1st gives 15 days. The share before joiner pro-rating is
                ' prorated on these days, so the two do not compound.
                If Save <> "" Then
                    I = DateDiff(DateInterval.Day, dr("StartDate").date, CType(ds_Table.Tables("Resign").Rows(0)("Resigndate"), Date))
                Else
                    I = DateDiff(DateInterval.Day, CalendarCombo1.Value.Date, CType(ds_Table.Tables("Resign").Rows(0)("Resigndate"), Date))
                End If

                Total_Service = Format(Full_ / 30 * I, "##.00")
                Save = "ออกระหว่างงวด"
            End If

            ' Cp(0) holds the row count and Cp(1) counts processed rows. Their ratio drives the
            ' progress bar percentage, so 3 of 12 rows shows 25.
            Cp(1) = Cp(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((Cp(1) / Cp(0)) * 100)
                XtraProgressBar1.TextBegin = dr("NName") & "... "

                XtraProgressBar1.BarPerformStep(False)
            End If

            ' The twenty selected leave columns each add the LeaveI and LeaveD sums of one leave
            ' type. This text is later inserted after PersonID in the SELECT list.
            ModulClass.sqlStr = " , sum(LeaveI1+LeaveD1) as L1 "
            ModulClass.sqlStr &= ", sum(LeaveI2+LeaveD2) as L2 "
            ModulClass.sqlStr &= ", sum(LeaveI3+LeaveD3) as L3 "
            ModulClass.sqlStr &= ", sum(LeaveI4+LeaveD4) as L4 "
            ModulClass.sqlStr &= ", sum(LeaveI5+LeaveD5) as L5 "
            ModulClass.sqlStr &= ", sum(LeaveI6+LeaveD6) as L6 "
            ModulClass.sqlStr &= ", sum(LeaveI7+LeaveD7) as L7 "
            ModulClass.sqlStr &= ", sum(LeaveI8+LeaveD8) as L8 "
            ModulClass.sqlStr &= ", sum(LeaveI9+LeaveD9) as L9 "
            ModulClass.sqlStr &= ", sum(LeaveI10+LeaveD10) as L10 "

            ModulClass.sqlStr &= ", sum(LeaveI11+LeaveD11) as L11 "
            ModulClass.sqlStr &= ", sum(LeaveI12+LeaveD12) as L12 "
            ModulClass.sqlStr &= ", sum(LeaveI13+LeaveD13) as L13 "
            ModulClass.sqlStr &= ", sum(LeaveI14+LeaveD14) as L14 "
            ModulClass.sqlStr &= ", sum(LeaveI15+LeaveD15) as L15 "
            ModulClass.sqlStr &= ", sum(LeaveI16+LeaveD16) as L16 "
            ModulClass.sqlStr &= ", sum(LeaveI17+LeaveD17) as L17 "
            ModulClass.sqlStr &= ", sum(LeaveI18+LeaveD18) as L18 "
            ModulClass.sqlStr &= ", sum(LeaveI19+LeaveD19) as L19 "
            ModulClass.sqlStr &= ", sum(LeaveI20+LeaveD20) as L20 "

            Try
                ds_Table.Tables("T").Clear()
                Reset()
            Catch ex As Exception

            End Try

            ' The time records are limited to this employee and to work days in the chosen period.
            ' That makes the GROUP BY return at most one row.
            Cmb = "  Where   PNT_Person.PersonID =" & dr("PersonID") & " " & _
                " and   TAM_TimeDay.WorkDay Between '" & ConvertDate(CalendarCombo1.Value) & "' AND '" & ConvertDate(CalendarCombo2.Value) & "' "
            ModulClass.sqlStr = "Select PNT_Person.PersonID " & ModulClass.sqlStr & _
                  ", sum(Late_TimeIn_Cut) as CL,sum(Beforce_TimeOut_Cut) as CB " & _
                  " , SUM(TAM_TimeDay.C_DayAbs_D) as Abs " & _
                    ",SUM(TAM_TimeDay.TLeaveD) as LD " & _
                  LoginTime.sqlForm & _
                  "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID " & _
                  "  INNER Join TAM_TimeDay ON  PNT_Person.PersonID =  TAM_TimeDay.PersonID " & Cmb & _
                "  group by PNT_Person.PersonID,PNT_Person.TypeProcessSalary "
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "T", False)

            ' These values are reset for every employee, so a person with no time records in the
            ' period ends up with no absence, leave, lateness or early-leave values.
            Abs_ = 0
            L_ = 0
            L(3) = 0
            L(4) = 0
            If ds_Table.Tables("T").Rows.Count > 0 Then
                L(1) = Val(ds_Table.Tables("T").Rows(0)("Abs") & "")
                L(2) = Val(ds_Table.Tables("T").Rows(0)("LD") & "")

                L(3) = Val(ds_Table.Tables("T").Rows(0)("CL") & "")
                L(4) = Val(ds_Table.Tables("T").Rows(0)("CB") & "")

                Abs_ = Val(ds_Table.Tables("T").Rows(0)("Abs") & "")
                ' L_ adds up only the leave types whose config flag is set.
                If ckl(1) Then L_ = Val(ds_Table.Tables("T").Rows(0)("L1") & "")

                If ckl(2) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L2") & "")
                If ckl(3) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L3") & "")
                If ckl(4) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L4") & "")
                If ckl(5) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L5") & "")
                If ckl(6) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L6") & "")
                If ckl(7) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L7") & "")
                If ckl(8) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L8") & "")
                If ckl(9) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L9") & "")
                If ckl(10) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L10") & "")

                If ckl(11) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L11") & "")
                If ckl(12) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L12") & "")
                If ckl(13) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L13") & "")
                If ckl(14) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L14") & "")
                If ckl(15) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L15") & "")
                If ckl(16) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L16") & "")
                If ckl(17) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L17") & "")
                If ckl(18) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L18") & "")
                If ckl(19) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L19") & "")
                If ckl(20) Then L_ = L_ + Val(ds_Table.Tables("T").Rows(0)("L20") & "")
            End If

            If dr("TypeProcessSalary") = "M" Then
                ' The deduction is one thirtieth of the share for each whole HP unit in absence
                ' plus leave, using HP_M for type "M" and HP_D otherwise. For example, 3000 with
                ' 1000 minutes and an HP of 480 gives 1000\480 = 2 units, so the amount is 3000 −
                ' 100×2 = 2800.00.
                LeaveC(2) = Format((Total_Service - (Total_Service / 30) * ((Abs_ + L_) \ LoginTime.HP_M)), "##.00")
                ' These are shown as whole HP units, a dash, then the hours and minutes of the
                ' remainder. With an HP of 480, 1000 minutes gives "2-00:40".
                Ot = (Abs_ \ LoginTime.HP_M) & "-" & Format((Abs_ Mod LoginTime.HP_M) \ 60, "00") & ":" & Format(Abs_ Mod LoginTime.HP_M Mod 60, "00") 'ขาดงาน
                O = (L_ \ LoginTime.HP_M) & "-" & Format((L_ Mod LoginTime.HP_M) \ 60, "00") & ":" & Format(L_ Mod LoginTime.HP_M Mod 60, "00")
            Else
                LeaveC(2) = Format((Total_Service - (Total_Service / 30) * ((Abs_ + L_) \ LoginTime.HP_D)), "##.00")

                Ot = (Abs_ \ LoginTime.HP_D) & "-" & Format((Abs_ Mod LoginTime.HP_D) \ 60, "00") & ":" & Format(Abs_ Mod LoginTime.HP_D Mod 60, "00") 'ขาดงาน
                O = (L_ \ LoginTime.HP_D) & "-" & Format((L_ Mod LoginTime.HP_D) \ 60, "00") & ":" & Format(L_ Mod LoginTime.HP_D Mod 60, "00")
            End If


            If L(3) > 0 Then
                ' Minutes are shown as hh:mm, so 75 gives "01:15". Zero gives an empty string.
                Cl_ = Format(L(3) \ 60, "00") & ":" & Format(L(3) Mod 60, "00")
            Else
                Cl_ = ""
            End If

            If L(4) > 0 Then
                Cb_ = Format(L(4) \ 60, "00") & ":" & Format(L(4) Mod 60, "00")
            Else
                Cb_ = ""
            End If

            ' The tiers are checked in order, so when ranges overlap the higher tier wins. A tier
            ' with a start of 0 is skipped, and tier 5 has no upper bound. For example, a tier 2
            ' of 31–60 at 10 with 45 late minutes gives 10 percent.
            If Service1(1) > 0 And L(3) >= Service1(1) And L(3) <= Service2(1) Then
                Percent_ = ratio(1)
            End If
            If Service1(2) > 0 And L(3) >= Service1(2) And L(3) <= Service2(2) Then
                Percent_ = ratio(2)
            End If
            If Service1(3) > 0 And L(3) >= Service1(3) And L(3) <= Service2(3) Then
                Percent_ = ratio(3)
            End If
            If Service1(4) > 0 And L(3) >= Service1(4) And L(3) <= Service2(4) Then
                Percent_ = ratio(4)
            End If
            If Service1(5) > 0 And L(3) >= Service1(5) Then
                Percent_ = ratio(5)
            End If

            LeaveC(0) = Total_Service
            ' The lateness percentage is taken from the amount left after absence and leave.
            ' LeaveC(1) then becomes the total cut from the prorated share. For example, 2800 at
            ' 10 percent loses 280, leaving 2520, so the total cut from 3000 is 480.00.
            LeaveC(1) = Format(Val(LeaveC(2)) * (Percent_ / 100), "##.00")
            Total_Service = Format((LeaveC(2) - Val(LeaveC(1))), ".##00")
            LeaveC(1) = Val(LeaveC(0)) - (Total_Service)
            LeaveC(1) = Format(Val(LeaveC(1)), "##.00")
            PercentService1 = Percent_

            ' The row stores the net share, the absence and leave texts, the late and early texts,
            ' and the lateness percentage. It also stores the total cut, a "share (after absence
            ' and leave)" text, and the joiner or leaver label, which is empty for everyone else.
            Save_Data2(dr("PersonID"), Total_Service, Ot, O, Cl_, Cb_, PercentService1 & "", LeaveC(1), LeaveC(0) & "  (" & LeaveC(2) & ")", Save, 0)
        Next dr
        Try
            ds_Table.Tables("D").Clear()
            Reset()
        Catch ex As Exception

        End Try

        Cmb = "  Where   ( TMP_Service.Y_Service='" & ccmYear.Value.Year & "' and TMP_Service.M_Service='" & Replace(mccMonth.Value & "", "'", "''") & "')" & _
         " and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & _
            ")"
        ModulClass.sqlStr = "Select Sum(cast(TMP_Service.DedecPer1 as float)) as D " & _
                      LoginTime.sqlForm & _
                      "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " & _
                      Cmb & _
                      "  "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "D", False)
        ' An aggregate with no GROUP BY returns a single row even when nothing matches. SUM is
        ' then NULL, and Val turns the resulting empty text into 0.
        TextBox5.Text = Val(ds_Table.Tables("D").Rows(0)("D") & "")
        MessageBox.Show(ModulClass.TMsg.เสร็จเรียบร้อย)
    End Sub

End Class
