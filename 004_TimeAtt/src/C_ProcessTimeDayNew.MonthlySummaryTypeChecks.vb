' Works out per-employee, per-day pay figures for the monthly time-attendance summary. These are
' worked minutes, overtime money, meal and shift allowances and shift wages, and one sub writes a
' day's value into a monthly report table. The methods take no result objects. They read and write
' shared state: the current day in Process_in_Day, the shift bounds in Shift_in_Day1, the employee
' row drEmp, company settings and the current TmpPersonID, so these must be set for the employee
' and day before any call. Option Compare Text makes every string comparison here
' case-insensitive, including the shift-code Select Case matches.
Option Compare Text

Imports Janus.Windows.GridEX
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Data.OleDb


Imports ClosedXML.Excel

Partial Public Class C_ProcessTimeDayNew



    ''' <summary>
    ''' Upserts one day's value into Tmp_ReportSTI. A row is keyed by year, month, CMID, person and
    ''' type, and holds one D and one M column per day of the month, chosen from WorkDay.Day.
    ''' Calling again for the same key and day overwrites that day's cells rather than adding a row.
    ''' </summary>
    Public Sub save_STI(ByVal CMID As Double, ByVal type_ As String, ByVal val_ As Double, ByVal Name_ As String, ByVal ProjectCode As String, ByVal CkMachint As Integer)
        ' The transaction is opened before the statement is built; it is committed only after the
        ' parameters are bound and ExecuteNonQuery has run.
        ModulClass.cExecute.BeginTransaction()
        cmdsqlStr = "IF EXISTS(SELECT * FROM Tmp_ReportSTI Where TYear=@TYear and TMonth=@TMonth and CMID=@CMID and PersonID=@PersonID and Type_=@Type_  )" & vbCrLf
        ' The day number is concatenated into the column names because SQL parameters can only
        ' carry values, not column names.
        cmdsqlStr &= " update Tmp_ReportSTI  set D" & Process_in_Day.WorkDay.Day & "=@D_  ,M" & Process_in_Day.WorkDay.Day & "=@M_ ,NameProject=@NameProject   ,ProjectCode=@ProjectCode " & vbCrLf
        cmdsqlStr &= " Where TYear=@TYear and TMonth=@TMonth and CMID=@CMID and PersonID=@PersonID and Type_=@Type_ " & vbCrLf
        cmdsqlStr &= " else" & vbCrLf
        cmdsqlStr &= " INSERT INTO [Tmp_ReportSTI]([TYear],[TMonth],[CMID],[PersonID],[Type_],[D" & Process_in_Day.WorkDay.Day & "],[NameProject],[M" & Process_in_Day.WorkDay.Day & "],ProjectCode )"
        cmdsqlStr &= " VALUES(@TYear,@TMonth,@CMID,@PersonID,@Type_,@D_,@NameProject,@M_,@ProjectCode )"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()

        cExecute.sqlParameter_Value("@TYear", "I", Process_in_Day.WorkDay.Year)
        cExecute.sqlParameter_Value("@TMonth", "I", Process_in_Day.WorkDay.Month)
        cExecute.sqlParameter_Value("@CMID", "I", CMID)
        ' PersonID is taken from the shared TmpPersonID, not from an argument, so it must already
        ' point at the employee being processed.
        cExecute.sqlParameter_Value("@PersonID", "NM", TmpPersonID)
        cExecute.sqlParameter_Value("@Type_", "NV", type_)
        ' With CkMachint = 0, val_ is treated as minutes and stored as hours.minutes, e.g. 135
        ' gives 135 \ 60 = 2 plus (135 Mod 60) / 100 = 0.15, so 2.15. Otherwise val_ is just
        ' divided by 100, e.g. 215 gives 2.15.
        If CkMachint = 0 Then
            cExecute.sqlParameter_Value("@D_", "F", CLng(Fix(val_)) \ 60 + (val_ Mod 60) / 100)
        Else
            cExecute.sqlParameter_Value("@D_", "F", val_ / 100)
        End If

        cExecute.sqlParameter_Value("@NameProject", "NV", Name_)
        ' M keeps the raw val_ next to the converted D value.
        cExecute.sqlParameter_Value("@M_", "F", val_)
        cExecute.sqlParameter_Value("@ProjectCode", "NV", ProjectCode)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.CommitNoClose()
    End Sub
    ''' <summary>
    ''' Measures the part of Time_OTS..Time_OTE that falls inside the shift, excluding the break.
    ''' The start is clamped to TimeIn, the end to TimeOut, and up to two segments are measured.
    ''' Example with shift 08:00–17:00 and break 12:00–13:00: 07:00–18:00 is measured as 08:00–12:00
    ''' plus 13:00–17:00. Returns 0 when the start is at or after TimeOut or not before the end.
    ''' </summary>
    Public Function Cal_Work_DayTime(ByVal Time_OTS As DateTime, ByVal Time_OTE As DateTime) As Double
        'ml giá tr ca gi lm vic trong ngy
        Cal_Work_DayTime = 0
        If Time_OTS <= Shift_in_Day1.TimeIn Then Time_OTS = Shift_in_Day1.TimeIn
        ' A start inside the break (bounds inclusive) is moved to the break end, so break time is
        ' never counted.
        If Time_OTS >= Shift_in_Day1.TimebreakS And Time_OTS <= Shift_in_Day1.TimebreakE Then
            Time_OTS = Shift_in_Day1.TimebreakE
        End If
        If Time_OTS >= Shift_in_Day1.TimeOut Then Exit Function
        If Time_OTS < Time_OTE Then
            ' The whole interval ends by the break start, so one segment is measured.
            If Time_OTE <= Shift_in_Day1.TimebreakS Then
                ' result1 and result2 are read right after each GetDate call, so they must hold
                ' the split for the segment just passed. They are weighted by the employee's
                ' per-minute rates, with blank columns giving 0 through Val, and rounded to
                ' CkDigi.
                Call GetDate(Time_OTS, Time_OTE)
                Cal_Work_DayTime = Format(Val(drEmp("OT_per_Month") & "") / 60 * result1 + Val(drEmp("HourOT_PerMonth") & "") / 60 * result2, CkDigi)
            Else
                ' The interval crosses the break: the morning part up to break start is measured
                ' first, then the start moves to break end.
                If Time_OTS <= Shift_in_Day1.TimebreakS Then
                    Call GetDate(Time_OTS, Shift_in_Day1.TimebreakS)
                    Cal_Work_DayTime = Format(Val(drEmp("OT_per_Month") & "") / 60 * result1 + Val(drEmp("HourOT_PerMonth") & "") / 60 * result2, CkDigi)
                    Time_OTS = Shift_in_Day1.TimebreakE
                End If
                If Time_OTE >= Shift_in_Day1.TimeOut Then Time_OTE = Shift_in_Day1.TimeOut
                ' If nothing remains between break end and the clamped end, only the morning
                ' amount is returned.
                If Time_OTE <= Time_OTS Then Exit Function
                Call GetDate(Time_OTS, Time_OTE)
                ' Format returns text, which is converted back to a number and added to the
                ' morning amount.
                Cal_Work_DayTime = Cal_Work_DayTime + Format(Val(drEmp("OT_per_Month") & "") / 60 * result1 + Val(drEmp("HourOT_PerMonth") & "") / 60 * result2, CkDigi)
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns True when overtime is handled by registration for this process type and tmpData has
    ''' a row for day T. In that case it can also wipe the day's computed OT hours.
    ''' </summary>
    Public Function CkpeyTO_(ByVal T As Date) As Boolean
        CkpeyTO_ = False
        If LoginTime.TypeProcess = EnumTypeProcess.Dang_ky_OT_ Or LoginTime.TypeProcess = EnumTypeProcess.Shift_DS_OT Or LoginTime.Type_PayselectOT = 1 Then
            Dim dvOT As New DataView(ds_Table.Tables("tmpData"))
            ' The filter compares WorkDay with the text from ConvertDateTimeF, so that text must
            ' be a date the DataView filter can compare.
            dvOT.RowFilter = " WorkDay='" & ConvertDateTimeF(T) & "'"
            If dvOT.Count > 0 Then
                CkpeyTO_ = True
                '25/07/2013
                If (LoginTime.TypeProcess = EnumTypeProcess.Shift_DS_OT Or LoginTime.Type_PayselectOT = 1) Then
                    If LoginTime.TypeProcess <> EnumTypeProcess.C_Hai_Phong Then
                        If LoginTime.Type_LeaveOT <> 1 Then '20/11/2013

                            Process_in_Day.OTA1 = 0
                            Process_in_Day.OTA2 = 0
                            Process_in_Day.OTA3 = 0
                            Process_in_Day.OTA4 = 0
                            Process_in_Day.OTA5 = 0
                            Process_in_Day.OTA6 = 0
                            Process_in_Day.OT_AB = 0
                            Process_in_Day.OTB1 = 0
                            Process_in_Day.OTB2 = 0
                            Process_in_Day.OTB3 = 0
                            Process_in_Day.OTB4 = 0
                            Process_in_Day.OTB5 = 0
                            Process_in_Day.OTB6 = 0
                            Process_in_Day.OT_BB = 0
                            Process_in_Day.OTH1 = 0
                            Process_in_Day.OTH2 = 0
                            Process_in_Day.OTH3 = 0
                            Process_in_Day.OTH4 = 0
                            Process_in_Day.OTH5 = 0
                            Process_in_Day.OTH6 = 0
                            Process_in_Day.OT_HB = 0
                            Process_in_Day.OTHH1 = 0
                            Process_in_Day.OTHH2 = 0
                            Process_in_Day.OTHH3 = 0
                            Process_in_Day.OTHH4 = 0
                            Process_in_Day.OTHH5 = 0
                            Process_in_Day.OTHH6 = 0
                            Process_in_Day.OT_HHB = 0
                        End If
                    End If
                End If


            End If
        End If
    End Function

    ''' <summary>
    ''' Returns True when TAP_PRIROVEX_MoveOT_Holiday has a row for the current person and work
    ''' date.
    ''' </summary>
    Public Function CkPRIROVEXMoveOT() As Boolean
        CkPRIROVEXMoveOT = False
        Try
            ' On the first call the table is not yet in ds_Table, and the resulting exception is
            ' ignored. Clearing keeps rows from an earlier person or day out of the count below.
            ds_Table.Tables("TAP_PRIROVEX_MoveOT_Holiday").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "Select TAP_PRIROVEX_MoveOT_Holiday.* From TAP_PRIROVEX_MoveOT_Holiday Where TAP_PRIROVEX_MoveOT_Holiday.PersonID=" & TmpPersonID & "  and TAP_PRIROVEX_MoveOT_Holiday.DateNoOT='" & ConvertDate(Process_in_Day.WorkDay.Date) & " '"
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_PRIROVEX_MoveOT_Holiday", False)
        If ds_Table.Tables("TAP_PRIROVEX_MoveOT_Holiday").Rows.Count > 0 Then CkPRIROVEXMoveOT = True
    End Function

    ''' <summary>
    ''' Adds meal money and the shift allowance to Day_Food for a shift code. Nothing is added on a
    ''' full-leave day.
    ''' </summary>
    Public Sub Ckdata_TypeProcess_Hospital(ByVal shift As String)
        Dim tmpCount, Money_Food As Integer

        ' When shift is empty, ShiftDay is unchanged, which the Shift_Code match at the end relies
        ' on.
        Process_in_Day.ShiftDay = shift & Process_in_Day.ShiftDay
        If Not Process_in_Day.CkTypeLeave_Full Then
            Try
                ' If the employee is flagged and either punch is missing, or the flag can't be
                ' read, the base meal money is skipped. The no-punch amount below is still added.
                If drEmp("CkNoMoney_Food") = True Then
                    If Process_in_Day.CkNO_TimeIn = True Then GoTo Food_NotINout
                    If Process_in_Day.CkNO_TimeOut = True Then GoTo Food_NotINout
                End If
            Catch ex As Exception
                GoTo Food_NotINout
            End Try

            ' Base meal money needs at least one of the two punches.
            If Process_in_Day.CkNO_TimeIn = False Or Process_in_Day.CkNO_TimeOut = False Then
                ' The first CodeFood entry equal to shift wins; an unmatched code adds 0.
                ' Money_Food is an Integer, so a fractional amount is rounded when stored.
                Select Case shift
                    Case LoginTime.CodeFood(1)
                        Money_Food = Val(drEmp("Money_Food1") & "")
                    Case LoginTime.CodeFood(2)
                        Money_Food = Val(drEmp("Money_Food2") & "")
                    Case LoginTime.CodeFood(3)
                        Money_Food = Val(drEmp("Money_Food3") & "")
                    Case LoginTime.CodeFood(4)
                        Money_Food = Val(drEmp("Money_Food4") & "")
                    Case LoginTime.CodeFood(5)
                        Money_Food = Val(drEmp("Money_Food5") & "")
                    Case LoginTime.CodeFood(6)
                        Money_Food = Val(drEmp("Money_Food6") & "")
                    Case Else
                        Money_Food = 0
                End Select
                Process_in_Day.Day_Food = Process_in_Day.Day_Food + Money_Food
            End If
' Reached by fall-through or by GoTo, so this amount is added whether or not punches exist.
Food_NotINout:
            tmpCount = 0
            Select Case shift
                Case LoginTime.CodeFood(1)
                    tmpCount = Val(drEmp("Money_Food1NotINout") & "")
                Case LoginTime.CodeFood(2)
                    tmpCount = Val(drEmp("Money_Food2NotINout") & "")
                Case LoginTime.CodeFood(3)
                    tmpCount = Val(drEmp("Money_Food3NotINout") & "")
                Case LoginTime.CodeFood(4)
                    tmpCount = Val(drEmp("Money_Food4NotINout") & "")
                Case LoginTime.CodeFood(5)
                    tmpCount = Val(drEmp("Money_Food5NotINout") & "")
                Case LoginTime.CodeFood(6)
                    tmpCount = Val(drEmp("Money_Food6NotINout") & "")
            End Select
            Process_in_Day.Day_Food = Process_in_Day.Day_Food + tmpCount

            Try
                ' With ckNoShift_B set and a punch missing, or the flag unreadable, the sub ends
                ' before the shift allowance.
                If drEmp("ckNoShift_B") = True Then
                    If Process_in_Day.CkNO_TimeIn = True Then Exit Sub
                    If Process_in_Day.CkNO_TimeOut = True Then Exit Sub
                End If
            Catch ex As Exception
                Exit Sub
            End Try

            tmpCount = 0
            If Process_in_Day.CkNO_TimeIn = False Or Process_in_Day.CkNO_TimeOut = False Then
                ' The shift allowance applies only when no shift code was passed. It matches
                ' ShiftDay against Shift_Code1–9 and adds the matching Shift_B amount.
                If shift = "" Then
                    Select Case Process_in_Day.ShiftDay
                        Case drEmp("Shift_Code1") & ""
                            tmpCount = Val(drEmp("Shift_B1") & "")
                        Case drEmp("Shift_Code2") & ""
                            tmpCount = Val(drEmp("Shift_B2") & "")
                        Case drEmp("Shift_Code3") & ""
                            tmpCount = Val(drEmp("Shift_B3") & "")
                        Case drEmp("Shift_Code4") & ""
                            tmpCount = Val(drEmp("Shift_B4") & "")
                        Case drEmp("Shift_Code5") & ""
                            tmpCount = Val(drEmp("Shift_B5") & "")
                        Case drEmp("Shift_Code6") & ""
                            tmpCount = Val(drEmp("Shift_B6") & "")
                        Case drEmp("Shift_Code7") & ""
                            tmpCount = Val(drEmp("Shift_B7") & "")
                        Case drEmp("Shift_Code8") & ""
                            tmpCount = Val(drEmp("Shift_B8") & "")
                        Case drEmp("Shift_Code9") & ""
                            tmpCount = Val(drEmp("Shift_B9") & "")
                        Case Else
                            tmpCount = 0
                    End Select
                    Process_in_Day.Day_Food = Process_in_Day.Day_Food + tmpCount
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the day's shift wage for the first shift of the day from the employee's fixed shift
    ''' rate, paid by halves.
    ''' </summary>
    Public Sub Ckdata_TypeProcess_3()
        Dim tmpBaseHourSalary1(), tmpCountd As Double
        Dim Row As DataRow
        Dim Ck As Boolean = False
        '23.05.2012
        For Each Row In draTime
            If Not IsDBNull(Row("ckPayShift")) Then
                If Row("ckPayShift") = True Then Process_in_Day.Day_Food = 0
            End If
        Next


        ' Wages are reset before the early exits, so every exit path leaves 0.
        Process_in_Day.Day_Wages = 0

        tmpBaseHourSalary1 = {0, 0}
        ' Without CkPayShift the base stays 0, so the wage ends at 0.
        If drEmp("CkPayShift") Then
            If Process_in_Day.Type_Emp = "M" Then
                tmpBaseHourSalary1(0) = Shift_in_Day1.N_ShiftM
            Else
                tmpBaseHourSalary1(0) = Shift_in_Day1.N_ShiftD
            End If
        End If

        If Process_in_Day.CkTypeLeave_Full Then '8.11.2010
            Exit Sub
        End If
        ' A C_Dec at or above HP_PersonID pays no shift wage.
        If Process_in_Day.C_Dec >= Companysetup.HP_PersonID Then Exit Sub

        ' Each present punch counts 0.5 unless that half is on leave (HA for in, HB for out). Half
        ' a unit is then removed when C_Dec reaches half of HP_PersonID.
        If Process_in_Day.OrderShift_in_day = "1" Then
            If Not Process_in_Day.CkNO_TimeIn Then
                If Not Process_in_Day.CkTypeLeave_HA Then tmpCountd = 0.5
            End If

            If Not Process_in_Day.CkNO_TimeOut Then
                If Not Process_in_Day.CkTypeLeave_HB Then tmpCountd = tmpCountd + 0.5 'tinh du cong
            End If
            '10-11-09
            If Process_in_Day.C_Dec >= Companysetup.HP_PersonID / 2 Then tmpCountd = tmpCountd - 0.5
            ' Only totals of 0.5 or 1 pay. For example, both punches with no leave and a small
            ' C_Dec give 1 and the full rate; a 0 or negative total leaves 0.
            If tmpCountd = 0.5 Then Process_in_Day.Day_Wages = tmpBaseHourSalary1(0) / 2
            If tmpCountd = 1 Then Process_in_Day.Day_Wages = tmpBaseHourSalary1(0)
        End If
    End Sub


    ''' <summary>
    ''' Adds the money for OTH1–OTH5 hours to OTH6B. The hourly base is the salary plus any special
    ''' allowances that company setup includes in the OT base.
    ''' </summary>
    Public Sub CkData_TypeProcess_2()
        Dim row21 As DataRow
        Dim BaseHourSalary21 As Double
        Dim Special(3) As Double
        Dim tmpOT_Money(5) As Double
        Special(1) = 0
        Special(2) = 0
        Special(3) = 0

        tmpOT_Money(1) = 0
        tmpOT_Money(2) = 0
        tmpOT_Money(3) = 0
        tmpOT_Money(4) = 0
        tmpOT_Money(5) = 0


        Try
            Try
                ds_Table.Tables("ResignType").Clear()
                Reset()
            Catch ex As Exception
            End Try
            ' Loads the resign type only for a resignation still at status 0 and marked for person
            ' deletion.
            sqlStr = "SELECT  PNM_ResignType.* FROM PNT_Person INNER JOIN PNT_Resign ON PNT_Person.PersonID = PNT_Resign.PersonID INNER JOIN PNM_ResignType ON PNM_ResignType.ResignTypeID = PNT_Resign.ResignTypeID where PNT_Resign.ResignStatus=0  and ChkDeletePerson=1  and PNT_Person.PersonID=" & TmpPersonID
            da_Table.GetDataset(ds_Table, sqlStr, "ResignType", False)

            If ds_Table.Tables("ResignType").Rows.Count > 0 Then
                row21 = ds_Table.Tables("ResignType").Rows(0)
                ' The flags map one step apart: ckPaySpecial1 zeroes Special2, 2 zeroes Special3
                ' and 3 zeroes Special4. This changes Process_in_Day for the rest of the day, not
                ' only here.
                Try
                    If row21("ckPaySpecial1") = True Then Process_in_Day.Special2 = 0
                Catch ex As Exception
                End Try

                Try
                    If row21("ckPaySpecial2") = True Then Process_in_Day.Special3 = 0
                Catch ex As Exception
                End Try
                Try
                    If row21("ckPaySpecial3") = True Then Process_in_Day.Special4 = 0
                Catch ex As Exception
                End Try

            End If
        Catch ex As Exception
        End Try

        ' Monthly-paid ("M") salaries are first divided by Dayper_Month; other salaries are used
        ' as stored.
        If Process_in_Day.Type_Emp = "M" Then
            BaseHourSalary21 = Val(drEmp("Salary") & "") / Companysetup.Dayper_Month
        Else
            BaseHourSalary21 = Val(drEmp("Salary") & "")
        End If
        '8.11.2010
        Try


            ' A special amount joins the base only if BaseOTSpecialN is set, and, on a Type_OT
            ' day, ckBaseOTOutSpecialN is not set. A missing or unreadable setting gives 0.
            If drCompanySetup("BaseOTSpecial1") Then
                If Process_in_Day.Type_OT = False Then
                    Special(1) = Process_in_Day.Special2
                Else
                    If drCompanySetup("ckBaseOTOutSpecial1") Then
                        Special(1) = 0
                    Else
                        Special(1) = Process_in_Day.Special2
                    End If
                End If
            Else
                Special(1) = 0
            End If

        Catch ex As Exception

            Special(1) = 0
        End Try

        Try


            If drCompanySetup("BaseOTSpecial2") Then
                If Process_in_Day.Type_OT = False Then
                    Special(2) = Process_in_Day.Special3
                Else
                    If drCompanySetup("ckBaseOTOutSpecial2") Then
                        Special(2) = 0
                    Else
                        Special(2) = Process_in_Day.Special3
                    End If
                End If
            Else
                Special(2) = 0
            End If

        Catch ex As Exception

            Special(2) = 0
        End Try

        Try


            If drCompanySetup("BaseOTSpecial3") Then
                If Process_in_Day.Type_OT = False Then
                    Special(3) = Process_in_Day.Special4
                Else
                    If drCompanySetup("ckBaseOTOutSpecial3") Then
                        Special(3) = 0
                    Else
                        Special(3) = Process_in_Day.Special4
                    End If
                End If
            Else
                Special(3) = 0
            End If

        Catch ex As Exception

            Special(3) = 0
        End Try

        BaseHourSalary21 = BaseHourSalary21 + Special(1) + Special(2) + Special(3)



        ' Example with hypothetical values: Salary 2,600,000 and Dayper_Month 26 give 100,000.
        ' With no specials and HP_M 8 that becomes 12,500; OTH1 = 2 at OT(1) = 1.5 adds 37,500.
        If Process_in_Day.Type_Emp = "M" Then
            BaseHourSalary21 = BaseHourSalary21 / Companysetup.HP_M
        Else
            BaseHourSalary21 = BaseHourSalary21 / Companysetup.HP_D
        End If
        ' Only groups 1–5 are priced here; OTH6 hours are not multiplied.
        tmpOT_Money(1) = BaseHourSalary21 * Process_in_Day.OTH1 * Companysetup.OT(1)
        tmpOT_Money(2) = BaseHourSalary21 * Process_in_Day.OTH2 * Companysetup.OT(2)
        tmpOT_Money(3) = BaseHourSalary21 * Process_in_Day.OTH3 * Companysetup.OT(3)
        tmpOT_Money(4) = BaseHourSalary21 * Process_in_Day.OTH4 * Companysetup.OT(4)
        tmpOT_Money(5) = BaseHourSalary21 * Process_in_Day.OTH5 * Companysetup.OT(5)

        ' The money is added to what OTH6B already holds, so each call accumulates and the sub
        ' must run once per day.
        Process_in_Day.OTH6B = Format(Process_in_Day.OTH6B + tmpOT_Money(1) + tmpOT_Money(2) + tmpOT_Money(3) + tmpOT_Money(4) + tmpOT_Money(5), CkDigi)

    End Sub
End Class
