' Totals one employee's overtime minutes over the inclusive range Tdate1..Tdate2 from the daily
' TAM_TimeDay rows and stores them on the shared _PeriodID record as hours and minutes, together
' with special-day counts and shift, food and wage sums. Settings in LoginTime first choose which
' helper recalculations run. The method then picks one of two summing routes: a day-by-day running
' cap for one process type, or one aggregate query per day type for all others. It adds values
' carried in TAP_OT_Old_Period, applies limits and Cut_OT rounding, and ends with per-process
' adjustments. Option Compare Text makes VB string tests here, such as StatusType = "N", ignore
' case, but leaves the SQL filters unchanged.
Option Compare Text
Imports System.Data.SqlClient
Imports DisplayError
Partial Public Class C_Process_Month
    ''' <summary>
    ''' Every OT amount read from TAM_TimeDay is treated as minutes and stored as whole hours (\ 60)
    ''' plus leftover minutes (Mod 60), so 135 becomes 2 h 15 m. Tdate1 and Tdate2 go into a SQL
    ''' BETWEEN, so both end days count. The method needs TmpPersonID, drEmp, drCutTime and the
    ''' _PeriodID period fields already set for the current employee. It reuses named tables in
    ''' ds_Table, clearing each one before refilling it.
    ''' </summary>
    Public Sub _CalOT(ByVal Tdate1 As Date, ByVal Tdate2 As Date, ByVal ObmevikDateSalary As Date, ByVal DOT1 As Date)
        ' Process type 274 hands the whole calculation to _CalOT_galbetor with the same four
        ' arguments and returns, so none of the steps below run for it, not even the OT window
        ' assignment.
        If M_Declared.LoginTime.TypeProcess = 274 Then
            _CalOT_galbetor(Tdate1, Tdate2, ObmevikDateSalary, DOT1)
            Exit Sub
        End If
        ' The OT window is recorded before any later early exit, so it is kept even for employees
        ' paid from the carry-over table and for calls with an empty date.
        _PeriodID.SDateOT = Tdate1
        _PeriodID.EDateOT = Tdate2
        ' When ck_processAllIncombyDateOT is set, income is recalculated for the OT window: the
        ' process types listed here use processAllIncombyDateOT, and every other type uses the
        ' _NotABSEN_Leave variant with the same two dates.
        If ck_processAllIncombyDateOT = True Then
            If M_Declared.LoginTime.TypeProcess = 211 Or M_Declared.LoginTime.TypeProcess = 93 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Or M_Declared.LoginTime.TypeProcess = 55 Or M_Declared.LoginTime.TypeProcess = 56 Or M_Declared.LoginTime.TypeProcess = 53 Then
                processAllIncombyDateOT(Tdate1, Tdate2)
            Else
                processAllIncombyDateOT_NotABSEN_Leave(Tdate1, Tdate2)
            End If
        End If
        ' For process type 151 in an "N" period, CalSP1_3 runs on DateM(3)..DateM(4) for employees
        ' whose TypeProcessSalary is "M". All others use DateD(3)..DateD(4); appending "" sends a
        ' null salary type to the DateD pair.
        If M_Declared.LoginTime.TypeProcess = 151 Then
            If _PeriodID.StatusType = "N" Then
                If (drEmp("TypeProcessSalary") & "") = "M" Then
                    CalSP1_3(DateM(3), DateM(4))
                Else
                    CalSP1_3(DateD(3), DateD(4))
                End If
            End If
        End If
        ' This check ignores TypeProcess: a database case setting of 22 also runs
        ' processAllIncombyDateOTRay over the OT window.
        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 22 Then processAllIncombyDateOTRay(Tdate1, Tdate2)
        ' Every employee with CkPayOT set leaves at the Exit Sub below, whatever the process type,
        ' so the summing, caps, rounding, food/wage and adjustment steps never run for them. Only
        ' process type 34 fills the normal OT1 to OT5 buckets, from the stored TAP_OT_Old_Period
        ' row instead of the daily records.
        If drEmp("CkPayOT") = True Then
            If M_Declared.LoginTime.TypeProcess = 34 Then
                Try
                    ' DataSet.Tables returns Nothing for a table name it does not hold yet, so
                    ' Clear throws on first use; the empty Catch ignores that case.
                    ds_Table.Tables("TAP_OT_Old_Period").Clear()
                Catch ex As Exception
                End Try
                ' The stored row is matched on person plus the year, month and period number held
                ' on _PeriodID, and only its first row is read.
                sqlStr = "Select   TAP_OT_Old_Period.* From TAP_OT_Old_Period " _
                        & "Where TAP_OT_Old_Period.PersonID=" & TmpPersonID _
                        & " and  Y_='" & _PeriodID.TSYear & "' and M_='" & _PeriodID.TSMonth & "' and  Period_='" & _PeriodID.TSPeriod & "'  "
                da_Table.GetDataset(ds_Table, sqlStr, "TAP_OT_Old_Period", False)
                If ds_Table.Tables("TAP_OT_Old_Period").Rows.Count > 0 Then
                    ' Each OT column holds an "hours:minutes" string that is turned into total
                    ' minutes and split again: "7:45" gives 465 minutes, so 7 h 45 m, and "1:90"
                    ' comes out as 2 h 30 m. A value with no colon makes t(1) out of range. That
                    ' failure, like any other, is caught and sets the bucket to 0 h 0 m rather
                    ' than leaving an older value.
                    Dim t() As String, num As Double
                    Try
                        t = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("OT1"), ":")
                        num = Val(t(0) & "") * 60 + Val(t(1) & "")
                    Catch ex As Exception
                        num = 0
                    End Try
                    _PeriodID.OT1N_H = num \ 60
                    _PeriodID.OT1N_M = num Mod 60
                    ' OT2 to OT5 use the same parse, each in its own Try, so one unreadable string
                    ' zeroes only its own bucket; OT6 is not loaded on this path.
                    Try
                        t = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("OT2"), ":")
                        num = Val(t(0) & "") * 60 + Val(t(1) & "")
                    Catch ex As Exception
                        num = 0
                    End Try
                    _PeriodID.OT2N_H = num \ 60
                    _PeriodID.OT2N_M = num Mod 60
                    Try
                        t = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("OT3"), ":")
                        num = Val(t(0) & "") * 60 + Val(t(1) & "")
                    Catch ex As Exception
                        num = 0
                    End Try
                    _PeriodID.OT3N_H = num \ 60
                    _PeriodID.OT3N_M = num Mod 60
                    Try
                        t = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("OT4"), ":")
                        num = Val(t(0) & "") * 60 + Val(t(1) & "")
                    Catch ex As Exception
                        num = 0
                    End Try
                    _PeriodID.OT4N_H = num \ 60
                    _PeriodID.OT4N_M = num Mod 60
                    Try
                        t = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("OT5"), ":")
                        num = Val(t(0) & "") * 60 + Val(t(1) & "")
                    Catch ex As Exception
                        num = 0
                    End Try
                    _PeriodID.OT5N_H = num \ 60
                    _PeriodID.OT5N_M = num Mod 60
                End If
            End If
            ' For CkPayOT employees of any other process type, the _PeriodID OT fields are left
            ' exactly as they were before the call.
            Exit Sub
        End If
        ' OT1P..OT5P are running minute totals used only by the capped route. They start at 0 and,
        ' in a "P" period, are seeded from Tmp_OT1..Tmp_OT5.
        Dim dr As DataRow, OT1P, OT2P, OT3P, OT4P, OT5P As Double
        ' limitotMTmp(0) holds a limit in minutes and limitotMTmp(1) a bucket total or running
        ' total in minutes. cutMtoM collects extra SQL conditions that are appended after the date
        ' range of most TAM_TimeDay queries.
        Dim limitotMTmp(2) As Integer, cutMtoM, SqlNoPway As String
        SqlNoPway = ""
        cutMtoM = ""
        '----------------------- 1
        If Tdate1 = Tdate2 Then
            ' A one-day range on the salary-change date, with DOT1 on that same date, totals
            ' nothing and only sets ckObmevikSalalyPeiod. This method only ever sets that flag to
            ' True. The flag makes the carry-over load below run even on a period that is not "N".
            If Tdate1 = ObmevikDateSalary And DOT1 = ObmevikDateSalary Then
                ckObmevikSalalyPeiod = True
                Exit Sub
            End If
        End If
        ' cutMtoM narrows which daily rows count. These two settings, or process type 221, keep
        ' only rows with Type_OT=0. Type 17 adds ckpayOT=1, and the listed type or
        ' Type_PayselectOT=1 adds ckpayOT=0, each appended to whatever is already there. Every
        ' piece starts and ends with a space so they chain safely. The filter applies to the
        ' capped, normal, H, HD and tmp_ queries, but not to the food/wage or 'H'-day allowance
        ' queries.
        If M_Declared.LoginTime.Type_OpenOTHoTel = 1 Or M_Declared.LoginTime.CkLeaveOTSTD = 1 Then
            cutMtoM = " and Type_OT=0 "
        End If
        If M_Declared.LoginTime.TypeProcess = 221 Then cutMtoM = " and Type_OT=0 "
        If M_Declared.LoginTime.TypeProcess = 17 Then cutMtoM = cutMtoM & " and ckpayOT=1 "
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Or M_Declared.LoginTime.Type_PayselectOT = 1 Then cutMtoM = cutMtoM & " and ckpayOT=0 "
        ' Process types 4, 5, 11 and 50 force ck_ProcessOTAll to True by writing into the
        ' drCutTime row itself, so the row still holds the flag after this call returns.
        If M_Declared.LoginTime.TypeProcess = 4 Or M_Declared.LoginTime.TypeProcess = 5 Or M_Declared.LoginTime.TypeProcess = 11 Or M_Declared.LoginTime.TypeProcess = 50 Then drCutTime("ck_ProcessOTAll") = True
        ' SqlH(1) is the filter for the normal-OT query, and SqlH(2)/SqlH(3) are the TypeOT values
        ' for the two holiday queries. With ck_ProcessOTAll, the normal query has no TypeOT filter
        ' and sums every day type, while the holiday queries look for TypeOT 'No'. Otherwise days
        ' are split into 'N', 'H' and 'HD'. If reading or comparing the flag throws, the Catch
        ' falls back to the split setup.
        Dim SqlH(3) As String
        Try
            If drCutTime("ck_ProcessOTAll") = True Then
                SqlH(1) = " "
                SqlH(2) = "No"
                SqlH(3) = "No"
            Else
                SqlH(1) = " and TAM_TimeDay.TypeOT='N' "
                SqlH(2) = "H"
                SqlH(3) = "HD"
            End If
        Catch ex As Exception
            SqlH(1) = " and TAM_TimeDay.TypeOT='N' "
            SqlH(2) = "H"
            SqlH(3) = "HD"
        End Try
        ' The capped route applies only to process type 71 with a positive LimitOT1 and monthly
        ' salary type "M". LimitOT1 is in hours and becomes LimitOvP minutes. OT is taken day by
        ' day in date order, filling OT1 to OT5 within each day, and every minute beyond the cap
        ' goes to _OTHistory instead of a bucket. This route never sets OT6, the holiday fields or
        ' the _B fields.
        If M_Declared.LoginTime.TypeProcess = 71 And Val(drEmp("LimitOT1") & "") > 0 And (drEmp("TypeProcessSalary") & "") = "M" Then
            ' A "P" period continues from the totals saved by an earlier "N" call, so one cap
            ' covers both periods. The seed is removed again after the loop, so only this period's
            ' minutes are reported.
            If _PeriodID.StatusType = "P" Then
                OT1P = Tmp_OT1
                OT2P = Tmp_OT2
                OT3P = Tmp_OT3
                OT4P = Tmp_OT4
                OT5P = Tmp_OT5
            End If
            Dim LimitOvP As Double = Val(drEmp("LimitOT1") & "") * 60
            Try
                ds_Table.Tables("OTN").Clear()
            Catch ex As Exception
            End Try
            ' An unset Date equals Nothing. A missing bound ends the method here, after the OTN
            ' table was cleared but before any OT field is set, which also skips the food/wage and
            ' later steps.
            If Tdate1 = Nothing Then
                Exit Sub
            End If
            If Tdate2 = Nothing Then
                Exit Sub
            End If
            ' Unlike the normal route, this query returns one row per day with any OT and has no
            ' TypeOT filter. Rows are ordered by WorkDay, so the earliest days fill the cap first.
            sqlStr = "  SELECT   OTH1,OTH2,OTH3,OTH4,OTH5   " _
                   & "FROM TAM_TimeDay " _
                   & "Where  (TAM_TimeDay.OTH1 > 0 or TAM_TimeDay.OTH2 > 0 or TAM_TimeDay.OTH3 > 0 or TAM_TimeDay.OTH4 > 0 or TAM_TimeDay.OTH5 > 0 ) and  TAM_TimeDay.PersonID=" & TmpPersonID _
                   & "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "'  " & SqlNoPway & cutMtoM _
                   & " Order by TAM_TimeDay.WorkDay  "
            da_Table.GetDataset(ds_Table, sqlStr, "OTN", False)
            For Each dr In ds_Table.Tables("OTN").Rows
                ' Once the total equals the cap exactly, the whole day's OT goes to _OTHistory.
                ' Otherwise the buckets are added in turn, and any overshoot is cut from the
                ' bucket just added. Example with LimitOvP 600: from a total of 540, a day with
                ' OTH1 90 reaches 630, so 30 minutes go to _OTHistory and OT1P drops by 30, back
                ' to 600. Every later day then lands wholly in _OTHistory.
                If OT1P + OT2P + OT3P + OT4P + OT5P = LimitOvP Then
                    _OTHistory = _OTHistory + (Val(dr.Item("OTH1") & "") + Val(dr.Item("OTH2") & "") + Val(dr.Item("OTH3") & "") + Val(dr.Item("OTH4") & "") + Val(dr.Item("OTH5") & ""))
                Else
                    OT1P = OT1P + dr.Item("OTH1")
                    If OT1P + OT2P + OT3P + OT4P + OT5P > LimitOvP Then
                        _OTHistory = _OTHistory + (OT1P + OT2P + OT3P + OT4P + OT5P - LimitOvP)
                        OT1P = OT1P - (OT1P + OT2P + OT3P + OT4P + OT5P - LimitOvP)
                    End If
                    OT2P = OT2P + dr.Item("OTH2")
                    If OT1P + OT2P + OT3P + OT4P + OT5P > LimitOvP Then
                        _OTHistory = _OTHistory + (OT1P + OT2P + OT3P + OT4P + OT5P - LimitOvP)
                        OT2P = OT2P - (OT1P + OT2P + OT3P + OT4P + OT5P - LimitOvP)
                    End If
                    OT3P = OT3P + dr.Item("OTH3")
                    If OT1P + OT2P + OT3P + OT4P + OT5P > LimitOvP Then
                        _OTHistory = _OTHistory + (OT1P + OT2P + OT3P + OT4P + OT5P - LimitOvP)
                        OT3P = OT3P - (OT1P + OT2P + OT3P + OT4P + OT5P - LimitOvP)
                    End If
                    OT4P = OT4P + dr.Item("OTH4")
                    If OT1P + OT2P + OT3P + OT4P + OT5P > LimitOvP Then
                        _OTHistory = _OTHistory + (OT1P + OT2P + OT3P + OT4P + OT5P - LimitOvP)
                        OT4P = OT4P - (OT1P + OT2P + OT3P + OT4P + OT5P - LimitOvP)
                    End If
                    OT5P = OT5P + dr.Item("OTH5")
                    If OT1P + OT2P + OT3P + OT4P + OT5P > LimitOvP Then
                        _OTHistory = _OTHistory + (OT1P + OT2P + OT3P + OT4P + OT5P - LimitOvP)
                        OT5P = OT5P - (OT1P + OT2P + OT3P + OT4P + OT5P - LimitOvP)
                    End If
                End If
            Next
            ' Removing the seed leaves this period's share: with Tmp_OT1 at 300 and OT1P ending at
            ' 420, the "P" period reports 120 minutes, 2 h 0 m.
            If _PeriodID.StatusType = "P" Then
                OT1P = OT1P - Tmp_OT1
                OT2P = OT2P - Tmp_OT2
                OT3P = OT3P - Tmp_OT3
                OT4P = OT4P - Tmp_OT4
                OT5P = OT5P - Tmp_OT5
            End If
            ' The capped totals are split into hours and minutes; OT6N is not touched on this
            ' route.
            _PeriodID.OT1N_H = OT1P \ 60
            _PeriodID.OT1N_M = OT1P Mod 60
            _PeriodID.OT2N_H = OT2P \ 60
            _PeriodID.OT2N_M = OT2P Mod 60
            _PeriodID.OT3N_H = OT3P \ 60
            _PeriodID.OT3N_M = OT3P Mod 60
            _PeriodID.OT4N_H = OT4P \ 60
            _PeriodID.OT4N_M = OT4P Mod 60
            _PeriodID.OT5N_H = OT5P \ 60
            _PeriodID.OT5N_M = OT5P Mod 60
            ' An "N" period saves its capped totals in Tmp_OT1..Tmp_OT5 for a later "P" call to
            ' seed from, so for one employee the "N" call must come before the "P" call.
            If _PeriodID.StatusType = "N" Then
                Tmp_OT1 = OT1P
                Tmp_OT2 = OT2P
                Tmp_OT3 = OT3P
                Tmp_OT4 = OT4P
                Tmp_OT5 = OT5P
            End If
        Else
            '------------------------------------------------------------------Start OTN
            Try
                ds_Table.Tables("OTN").Clear()
            Catch ex As Exception
            End Try
            ' Same empty-date guard as on the capped route, with the same effect of skipping every
            ' later step.
            If Tdate1 = Nothing Then
                Exit Sub
            End If
            If Tdate2 = Nothing Then
                Exit Sub
            End If
            ' The normal route sums in one query every bucket OTH1..OTH6, the special-day count,
            ' the two _B amounts and the five OTP amounts for days matching SqlH(1). An aggregate
            ' with no GROUP BY returns exactly one row even when no day matches. Its null sums
            ' become 0 through Val(... & ""), so the buckets below are always overwritten.
            sqlStr = "  SELECT  sum(Day_Special) as Dy,   sum(OTH1) as OT1, sum(OTH2) as OT2, sum(OTH3) as OT3, sum(OTH4) as OT4, Sum(OTH5) as OT5, Sum(OTH6) as OT6, Sum(OTHB) OTB, Sum(OTH6B) as OT6B " _
                   & ", Sum(OTP1) as OTP1B , Sum(OTP2) as OTP2B, Sum(OTP3) as OTP3B  , Sum(OTP4) as OTP4B , Sum(OTP5) as OTP5B " _
                   & "      FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & " " & SqlH(1) _
                   & "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "'  " & SqlNoPway & cutMtoM
            ' For the listed process type the query is replaced: OT2 becomes the tmp_1 sum and
            ' OT6B carries the Day_Special sum. Dy and the other buckets are fixed at 0, so this
            ' type adds nothing to Special1 here.
            Select Case M_Declared.LoginTime.TypeProcess
                Case EmName_VB.P176_dranobex
                    sqlStr = "  SELECT  0 as Dy , 0 as OT1, sum(tmp_1) as OT2, 0 as OT3, 0 as OT4, 0 as OT5, 0 as OT6, Sum(OTHB) OTB, Sum(Day_Special) as OT6B " _
                   & ", Sum(OTP1) as OTP1B , Sum(OTP2) as OTP2B, Sum(OTP3) as OTP3B  , Sum(OTP4) as OTP4B , Sum(OTP5) as OTP5B " _
                   & "  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & " " & SqlH(1) _
                   & "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "'  " & SqlNoPway & cutMtoM
                Case Else
            End Select
            da_Table.GetDataset(ds_Table, sqlStr, "OTN", False)
            ' Rows(0) is the single aggregate row. Its cells are changed in place by the
            ' carry-over, caps and rounding below, and the final values are read back from it.
            If ds_Table.Tables("OTN").Rows.Count > 0 Then
                dr = ds_Table.Tables("OTN").Rows(0)
                ' Special1 is added to, not reset, so it keeps its value on entry and collects Dy
                ' from the normal, H and HD queries plus any carried SP1.
                _PeriodID.Special1 = _PeriodID.Special1 + Val(dr.Item("Dy") & "")
                ' Carried values are added for "N" periods, and for any period once the one-day
                ' salary-change check has set ckObmevikSalalyPeiod. The outer Try makes a failed
                ' lookup or a missing column skip the rest of the carry-over silently.
                If _PeriodID.StatusType = "N" Or ckObmevikSalalyPeiod = True Then
                    Try
                        Try
                            ds_Table.Tables("TAP_OT_Old_Period").Clear()
                        Catch ex As Exception
                        End Try
                        sqlStr = "Select   TAP_OT_Old_Period.* From TAP_OT_Old_Period " _
                                & "Where TAP_OT_Old_Period.PersonID=" & TmpPersonID _
                                & " and  Y_='" & _PeriodID.TSYear & "' and M_='" & _PeriodID.TSMonth & "' and  Period_='" & _PeriodID.TSPeriod & "'  "
                        da_Table.GetDataset(ds_Table, sqlStr, "TAP_OT_Old_Period", False)
                        If ds_Table.Tables("TAP_OT_Old_Period").Rows.Count > 0 Then
                            ' Shift, food and the four special counts are added onto what
                            ' _PeriodID already holds, never replacing it.
                            _PeriodID.ShiftN = _PeriodID.ShiftN + Val(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("Shift_B") & "")
                            _PeriodID.FoodN = _PeriodID.FoodN + Val(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("Food_P") & "")
                            _PeriodID.Special1 = _PeriodID.Special1 + Val(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("SP1") & "")
                            _PeriodID.Special2 = _PeriodID.Special2 + Val(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("SP2") & "")
                            _PeriodID.Special3 = _PeriodID.Special3 + Val(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("SP3") & "")
                            _PeriodID.Special4 = _PeriodID.Special4 + Val(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("SP4") & "")
                            If M_Declared.LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
                                _PeriodID.WorkD = _PeriodID.WorkD + Val(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("Shift_D") & "")
                                ' For the listed process type, the carried "H:M" work time is
                                ' merged in minutes and split again, with H_PD used as minutes per
                                ' day. H_PD 480, WorkH 3, WorkM 20 and "6:50" give 180+360+50+20 =
                                ' 610 minutes, so WorkD gains 1 and the remaining 130 become 2 h
                                ' 10 m. If this throws, the Catch keeps whatever was assigned
                                ' before the failure.
                                Try
                                    Dim t() As String = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("WorkDayHM"), ":")
                                    _PeriodID.WorkM = _PeriodID.WorkH * 60 + Val(t(0) & "") * 60 + Val(t(1) & "") + _PeriodID.WorkM
                                    _PeriodID.WorkD = _PeriodID.WorkD + (_PeriodID.WorkM \ _PeriodID.H_PD)
                                    _PeriodID.WorkH = (_PeriodID.WorkM Mod _PeriodID.H_PD) \ 60
                                    _PeriodID.WorkM = (_PeriodID.WorkM Mod _PeriodID.H_PD) Mod 60
                                Catch ex As Exception
                                End Try
                                ' CP_Late and CP_Beforce are replaced, not added to, by the
                                ' carried strings; a null gives "".
                                CP_Late = ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("LateP") & ""
                                CP_Beforce = ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("BeforceP") & ""
                            End If
                            ' Each carried "H:M" string is added in minutes into the summed row
                            ' ("2:15" adds 135) before caps and rounding, so those steps see the
                            ' combined total. Each bucket has its own Try, so one bad value drops
                            ' only that bucket's carry-over.
                            Try
                                Dim t() As String = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("OT1"), ":")
                                dr.Item("OT1") = Val(dr.Item("OT1") & "") + Val(t(0) & "") * 60 + Val(t(1) & "")
                            Catch ex As Exception
                            End Try
                            Try
                                Dim t() As String = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("OT2"), ":")
                                dr.Item("OT2") = Val(dr.Item("OT2") & "") + Val(t(0) & "") * 60 + Val(t(1) & "")
                            Catch ex As Exception
                            End Try
                            Try
                                Dim t() As String = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("OT3"), ":")
                                dr.Item("OT3") = Val(dr.Item("OT3") & "") + Val(t(0) & "") * 60 + Val(t(1) & "")
                            Catch ex As Exception
                            End Try
                            Try
                                Dim t() As String = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("OT4"), ":")
                                dr.Item("OT4") = Val(dr.Item("OT4") & "") + Val(t(0) & "") * 60 + Val(t(1) & "")
                            Catch ex As Exception
                            End Try
                            Try
                                Dim t() As String = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("OT5"), ":")
                                dr.Item("OT5") = Val(dr.Item("OT5") & "") + Val(t(0) & "") * 60 + Val(t(1) & "")
                            Catch ex As Exception
                            End Try
                            Try
                                Dim t() As String = Split(ds_Table.Tables("TAP_OT_Old_Period").Rows(0).Item("OT6"), ":")
                                dr.Item("OT6") = Val(dr.Item("OT6") & "") + Val(t(0) & "") * 60 + Val(t(1) & "")
                            Catch ex As Exception
                            End Try
                        End If
                    Catch ex As Exception
                    End Try
                End If
                ' Process type 5 caps the combined OT with a monthly limit from TAP_LimitOTESS.
                ' The column name is MP followed by the period's month number, read for the
                ' period's year. The limit is held in hours and converted to minutes, and it stays
                ' 0 when no row exists.
                If M_Declared.LoginTime.TypeProcess = 5 Then
                    Try
                        ds_Table.Tables("Ess").Clear()
                    Catch ex As Exception
                    End Try
                    sqlStr = "SELECT   MP" & _PeriodID.TSMonth & " as LomitOT FROM TAP_LimitOTESS   Where    Y_LimitEss =" & _PeriodID.TSYear & "   and   PersonID=" & TmpPersonID & " "
                    da_Table.GetDataset(ds_Table, sqlStr, "Ess", False)
                    limitotMTmp(0) = 0
                    If ds_Table.Tables("Ess").Rows.Count > 0 Then
                        limitotMTmp(0) = Val(ds_Table.Tables("Ess").Rows(0).Item("LomitOT") & "") * 60
                    End If
                    ' The limit is spent from the top bucket down: OT5, then OT4, OT3, OT2, OT1.
                    ' The bucket that crosses the limit keeps only what is left, and every lower
                    ' bucket is zeroed. Example with a 1200-minute limit and OT5 300, OT4 600, OT3
                    ' 500: the running total reaches 1400 at OT3, so OT3 becomes 300 and OT2 and
                    ' OT1 become 0. With a limit of 0, every bucket ends at 0. OT6 is never capped
                    ' here.
                    limitotMTmp(1) = Val(dr.Item("OT5") & "")
                    If limitotMTmp(1) > limitotMTmp(0) Then
                        dr.Item("OT1") = 0
                        dr.Item("OT2") = 0
                        dr.Item("OT3") = 0
                        dr.Item("OT4") = 0
                        dr.Item("OT5") = limitotMTmp(0)
                    Else
                        limitotMTmp(1) = limitotMTmp(1) + Val(dr.Item("OT4") & "")
                        If limitotMTmp(1) > limitotMTmp(0) Then
                            dr.Item("OT1") = 0
                            dr.Item("OT2") = 0
                            dr.Item("OT3") = 0
                            dr.Item("OT4") = limitotMTmp(0) - Val(dr.Item("OT5") & "")
                        Else
                            limitotMTmp(1) = limitotMTmp(1) + Val(dr.Item("OT3") & "")
                            If limitotMTmp(1) > limitotMTmp(0) Then
                                dr.Item("OT3") = limitotMTmp(0) - Val(dr.Item("OT5") & "") - Val(dr.Item("OT4") & "")
                                dr.Item("OT2") = 0
                                dr.Item("OT1") = 0
                            Else
                                limitotMTmp(1) = limitotMTmp(1) + Val(dr.Item("OT2") & "")
                                If limitotMTmp(1) > limitotMTmp(0) Then
                                    dr.Item("OT2") = limitotMTmp(0) - Val(dr.Item("OT5") & "") - Val(dr.Item("OT4") & "") - Val(dr.Item("OT3") & "")
                                    dr.Item("OT1") = 0
                                Else
                                    limitotMTmp(1) = limitotMTmp(1) + Val(dr.Item("OT1") & "")
                                    If limitotMTmp(1) > limitotMTmp(0) Then dr.Item("OT1") = limitotMTmp(0) - Val(dr.Item("OT5") & "") - Val(dr.Item("OT4") & "") - Val(dr.Item("OT3") & "") - Val(dr.Item("OT2") & "")
                                End If
                            End If
                        End If
                    End If
                End If
                ' For the listed types each bucket is clipped on its own to LimitOTn hours,
                ' converted to minutes. A limit of 0 or empty leaves that bucket unclipped.
                ' Example: LimitOT1 2 and OT1 150 give 120.
                If M_Declared.LoginTime.TypeProcess = 11 Or M_Declared.LoginTime.TypeProcess = 50 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P194_Sino Then
                    limitotMTmp(0) = Val(drEmp("LimitOT1") & "") * 60
                    limitotMTmp(1) = Val(dr.Item("OT1") & "")
                    If limitotMTmp(1) > limitotMTmp(0) And limitotMTmp(0) > 0 Then dr.Item("OT1") = limitotMTmp(0)

                    limitotMTmp(0) = Val(drEmp("LimitOT2") & "") * 60
                    limitotMTmp(1) = Val(dr.Item("OT2") & "")
                    If limitotMTmp(1) > limitotMTmp(0) And limitotMTmp(0) > 0 Then dr.Item("OT2") = limitotMTmp(0)

                    limitotMTmp(0) = Val(drEmp("LimitOT3") & "") * 60
                    limitotMTmp(1) = Val(dr.Item("OT3") & "")
                    If limitotMTmp(1) > limitotMTmp(0) And limitotMTmp(0) > 0 Then dr.Item("OT3") = limitotMTmp(0)

                    limitotMTmp(0) = Val(drEmp("LimitOT4") & "") * 60
                    limitotMTmp(1) = Val(dr.Item("OT4") & "")
                    If limitotMTmp(1) > limitotMTmp(0) And limitotMTmp(0) > 0 Then dr.Item("OT4") = limitotMTmp(0)

                    limitotMTmp(0) = Val(drEmp("LimitOT5") & "") * 60
                    limitotMTmp(1) = Val(dr.Item("OT5") & "")
                    If limitotMTmp(1) > limitotMTmp(0) And limitotMTmp(0) > 0 Then dr.Item("OT5") = limitotMTmp(0)
                End If
                ' Rounding runs only when Val(CutOTP(1)(0)) is positive. With Ck_CutAllTimeOTP,
                ' only the minutes past whole hours pass through Cut_OT: 135 keeps 120 and adds
                ' Cut_OT(15). Otherwise Cut_OT gets the whole total. An exception stops the
                ' rounding part-way, so earlier buckets end up rounded and later ones do not. The
                ' H and HD rows repeat this block.
                If Val(CutOTP(1)(0)) > 0 Then
                    Try
                        If drCutTime("Ck_CutAllTimeOTP") = True Then
                            dr.Item("OT1") = Val(dr.Item("OT1") & "") - Val(dr.Item("OT1") & "") Mod 60 + Cut_OT(Val(dr.Item("OT1") & "") Mod 60)
                            dr.Item("OT2") = Val(dr.Item("OT2") & "") - Val(dr.Item("OT2") & "") Mod 60 + Cut_OT(Val(dr.Item("OT2") & "") Mod 60)
                            dr.Item("OT3") = Val(dr.Item("OT3") & "") - Val(dr.Item("OT3") & "") Mod 60 + Cut_OT(Val(dr.Item("OT3") & "") Mod 60)
                            dr.Item("OT4") = Val(dr.Item("OT4") & "") - Val(dr.Item("OT4") & "") Mod 60 + Cut_OT(Val(dr.Item("OT4") & "") Mod 60)
                            dr.Item("OT5") = Val(dr.Item("OT5") & "") - Val(dr.Item("OT5") & "") Mod 60 + Cut_OT(Val(dr.Item("OT5") & "") Mod 60)
                            dr.Item("OT6") = Val(dr.Item("OT6") & "") - Val(dr.Item("OT6") & "") Mod 60 + Cut_OT(Val(dr.Item("OT6") & "") Mod 60)
                        Else
                            dr.Item("OT1") = Cut_OT(Val(dr.Item("OT1") & ""))
                            dr.Item("OT2") = Cut_OT(Val(dr.Item("OT2") & ""))
                            dr.Item("OT3") = Cut_OT(Val(dr.Item("OT3") & ""))
                            dr.Item("OT4") = Cut_OT(Val(dr.Item("OT4") & ""))
                            dr.Item("OT5") = Cut_OT(Val(dr.Item("OT5") & ""))
                            dr.Item("OT6") = Cut_OT(Val(dr.Item("OT6") & ""))
                        End If
                    Catch ex As Exception
                    End Try
                End If

                ' Buckets are split into hours and minutes only after carry-over, caps and
                ' rounding, so _PeriodID gets the final figures.
                _PeriodID.OT1N_H = Val(dr.Item("OT1") & "") \ 60
                _PeriodID.OT1N_M = Val(dr.Item("OT1") & "") Mod 60
                _PeriodID.OT2N_H = Val(dr.Item("OT2") & "") \ 60
                _PeriodID.OT2N_M = Val(dr.Item("OT2") & "") Mod 60
                _PeriodID.OT3N_H = Val(dr.Item("OT3") & "") \ 60
                _PeriodID.OT3N_M = Val(dr.Item("OT3") & "") Mod 60
                _PeriodID.OT4N_H = Val(dr.Item("OT4") & "") \ 60
                _PeriodID.OT4N_M = Val(dr.Item("OT4") & "") Mod 60
                _PeriodID.OT5N_H = Val(dr.Item("OT5") & "") \ 60
                _PeriodID.OT5N_M = Val(dr.Item("OT5") & "") Mod 60
                _PeriodID.OT6N_H = Val(dr.Item("OT6") & "") \ 60
                _PeriodID.OT6N_M = Val(dr.Item("OT6") & "") Mod 60
                ' The _B amounts are copied as summed, with no hour split. Type 115 takes the five
                ' OTP sums. Type 12 either splits OTB and OT6B by Ck_OTPerHourCompare or, when the
                ' flag is off or cannot be read, puts both into OT6N_B, which is what every other
                ' type does.
                If M_Declared.LoginTime.TypeProcess = 115 Then
                    _PeriodID.OT1N_B = Val(dr.Item("OTP1B") & "")
                    _PeriodID.OT2N_B = Val(dr.Item("OTP2B") & "")
                    _PeriodID.OT3N_B = Val(dr.Item("OTP3B") & "")
                    _PeriodID.OT4N_B = Val(dr.Item("OTP4B") & "")
                    _PeriodID.OT5N_B = Val(dr.Item("OTP5B") & "")
                End If
                If M_Declared.LoginTime.TypeProcess = 12 Then
                    Try
                        If drEmp("Ck_OTPerHourCompare") Then
                            _PeriodID.OT4N_B = Val(dr.Item("OTB") & "")
                            _PeriodID.OT5N_B = Val(dr.Item("OT6B") & "")
                            _PeriodID.OT6N_B = 0
                        Else
                            _PeriodID.OT4N_B = 0
                            _PeriodID.OT5N_B = 0
                            _PeriodID.OT6N_B = Val(dr.Item("OT6B") & "") + Val(dr.Item("OTB") & "")
                        End If
                    Catch ex As Exception
                        _PeriodID.OT4N_B = 0
                        _PeriodID.OT5N_B = 0
                        _PeriodID.OT6N_B = Val(dr.Item("OT6B") & "") + Val(dr.Item("OTB") & "")
                    End Try
                Else
                    _PeriodID.OT6N_B = Val(dr.Item("OT6B") & "") + Val(dr.Item("OTB") & "")
                End If
            End If
            ' The second aggregate covers days with TypeOT SqlH(2): 'H', or 'No' when the normal
            ' query already summed all days. Only Cut_OT rounding applies here, with no carry-over
            ' or caps, and Dy again adds to Special1.
            Try
                ds_Table.Tables("OTH").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "  SELECT   sum(Day_Special) as Dy,  sum(OTH1) as OT1, sum(OTH2) as OT2, sum(OTH3) as OT3, sum(OTH4) as OT4, Sum(OTH5) as OT5, Sum(OTH6) as OT6, Sum(OTHB) OTB, Sum(OTH6B) as OT6B  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & " and TAM_TimeDay.TypeOT='" & SqlH(2) & "'  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "' " & SqlNoPway & cutMtoM
            da_Table.GetDataset(ds_Table, sqlStr, "OTH", False)
            If ds_Table.Tables("OTH").Rows.Count > 0 Then
                dr = ds_Table.Tables("OTH").Rows(0)
                _PeriodID.Special1 = _PeriodID.Special1 + Val(dr.Item("Dy") & "")
                If Val(CutOTP(1)(0)) > 0 Then
                    Try
                        If drCutTime("Ck_CutAllTimeOTP") = True Then
                            dr.Item("OT1") = Val(dr.Item("OT1") & "") - Val(dr.Item("OT1") & "") Mod 60 + Cut_OT(Val(dr.Item("OT1") & "") Mod 60)
                            dr.Item("OT2") = Val(dr.Item("OT2") & "") - Val(dr.Item("OT2") & "") Mod 60 + Cut_OT(Val(dr.Item("OT2") & "") Mod 60)
                            dr.Item("OT3") = Val(dr.Item("OT3") & "") - Val(dr.Item("OT3") & "") Mod 60 + Cut_OT(Val(dr.Item("OT3") & "") Mod 60)
                            dr.Item("OT4") = Val(dr.Item("OT4") & "") - Val(dr.Item("OT4") & "") Mod 60 + Cut_OT(Val(dr.Item("OT4") & "") Mod 60)
                            dr.Item("OT5") = Val(dr.Item("OT5") & "") - Val(dr.Item("OT5") & "") Mod 60 + Cut_OT(Val(dr.Item("OT5") & "") Mod 60)
                            dr.Item("OT6") = Val(dr.Item("OT6") & "") - Val(dr.Item("OT6") & "") Mod 60 + Cut_OT(Val(dr.Item("OT6") & "") Mod 60)
                        Else
                            dr.Item("OT1") = Cut_OT(Val(dr.Item("OT1") & ""))
                            dr.Item("OT2") = Cut_OT(Val(dr.Item("OT2") & ""))
                            dr.Item("OT3") = Cut_OT(Val(dr.Item("OT3") & ""))
                            dr.Item("OT4") = Cut_OT(Val(dr.Item("OT4") & ""))
                            dr.Item("OT5") = Cut_OT(Val(dr.Item("OT5") & ""))
                            dr.Item("OT6") = Cut_OT(Val(dr.Item("OT6") & ""))
                        End If
                    Catch ex As Exception
                    End Try
                End If
                ' H-day totals go into the OTnWH_ fields; the HD query below fills the OTnH_
                ' fields.
                _PeriodID.OT1WH_H = Val(dr.Item("OT1") & "") \ 60
                _PeriodID.OT1WH_M = Val(dr.Item("OT1") & "") Mod 60
                _PeriodID.OT2WH_H = Val(dr.Item("OT2") & "") \ 60
                _PeriodID.OT2WH_M = Val(dr.Item("OT2") & "") Mod 60
                _PeriodID.OT3WH_H = Val(dr.Item("OT3") & "") \ 60
                _PeriodID.OT3WH_M = Val(dr.Item("OT3") & "") Mod 60
                _PeriodID.OT4WH_H = Val(dr.Item("OT4") & "") \ 60
                _PeriodID.OT4WH_M = Val(dr.Item("OT4") & "") Mod 60
                _PeriodID.OT5WH_H = Val(dr.Item("OT5") & "") \ 60
                _PeriodID.OT5WH_M = Val(dr.Item("OT5") & "") Mod 60
                _PeriodID.OT6WH_H = Val(dr.Item("OT6") & "") \ 60
                _PeriodID.OT6WH_M = Val(dr.Item("OT6") & "") Mod 60
                ' OT6WH_B combines the two _B sums, the same way OT6N_B does for most types.
                _PeriodID.OT6WH_B = Val(dr.Item("OT6B") & "") + Val(dr.Item("OTB") & "")
            End If
            ' The third aggregate covers TypeOT SqlH(3), 'HD' or 'No', and is handled like the H
            ' query except for its target fields.
            Try
                ds_Table.Tables("OTHD").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "  SELECT   sum(Day_Special) as Dy,  sum(OTH1) as OT1, sum(OTH2) as OT2, sum(OTH3) as OT3, sum(OTH4) as OT4, Sum(OTH5) as OT5, Sum(OTH6) as OT6, Sum(OTHB) OTB, Sum(OTH6B) as OT6B  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & " and TAM_TimeDay.TypeOT='" & SqlH(3) & "'  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "' " & SqlNoPway & cutMtoM
            da_Table.GetDataset(ds_Table, sqlStr, "OTHD", False)
            If ds_Table.Tables("OTHD").Rows.Count > 0 Then
                dr = ds_Table.Tables("OTHD").Rows(0)
                _PeriodID.Special1 = _PeriodID.Special1 + Val(dr.Item("Dy") & "")
                If Val(CutOTP(1)(0)) > 0 Then
                    Try
                        If drCutTime("Ck_CutAllTimeOTP") = True Then
                            dr.Item("OT1") = Val(dr.Item("OT1") & "") - Val(dr.Item("OT1") & "") Mod 60 + Cut_OT(Val(dr.Item("OT1") & "") Mod 60)
                            dr.Item("OT2") = Val(dr.Item("OT2") & "") - Val(dr.Item("OT2") & "") Mod 60 + Cut_OT(Val(dr.Item("OT2") & "") Mod 60)
                            dr.Item("OT3") = Val(dr.Item("OT3") & "") - Val(dr.Item("OT3") & "") Mod 60 + Cut_OT(Val(dr.Item("OT3") & "") Mod 60)
                            dr.Item("OT4") = Val(dr.Item("OT4") & "") - Val(dr.Item("OT4") & "") Mod 60 + Cut_OT(Val(dr.Item("OT4") & "") Mod 60)
                            dr.Item("OT5") = Val(dr.Item("OT5") & "") - Val(dr.Item("OT5") & "") Mod 60 + Cut_OT(Val(dr.Item("OT5") & "") Mod 60)
                            dr.Item("OT6") = Val(dr.Item("OT6") & "") - Val(dr.Item("OT6") & "") Mod 60 + Cut_OT(Val(dr.Item("OT6") & "") Mod 60)
                        Else
                            dr.Item("OT1") = Cut_OT(Val(dr.Item("OT1") & ""))
                            dr.Item("OT2") = Cut_OT(Val(dr.Item("OT2") & ""))
                            dr.Item("OT3") = Cut_OT(Val(dr.Item("OT3") & ""))
                            dr.Item("OT4") = Cut_OT(Val(dr.Item("OT4") & ""))
                            dr.Item("OT5") = Cut_OT(Val(dr.Item("OT5") & ""))
                            dr.Item("OT6") = Cut_OT(Val(dr.Item("OT6") & ""))
                        End If
                    Catch ex As Exception
                    End Try
                End If
                _PeriodID.OT1H_H = Val(dr.Item("OT1") & "") \ 60
                _PeriodID.OT1H_M = Val(dr.Item("OT1") & "") Mod 60
                _PeriodID.OT2H_H = Val(dr.Item("OT2") & "") \ 60
                _PeriodID.OT2H_M = Val(dr.Item("OT2") & "") Mod 60
                _PeriodID.OT3H_H = Val(dr.Item("OT3") & "") \ 60
                _PeriodID.OT3H_M = Val(dr.Item("OT3") & "") Mod 60
                _PeriodID.OT4H_H = Val(dr.Item("OT4") & "") \ 60
                _PeriodID.OT4H_M = Val(dr.Item("OT4") & "") Mod 60
                _PeriodID.OT5H_H = Val(dr.Item("OT5") & "") \ 60
                _PeriodID.OT5H_M = Val(dr.Item("OT5") & "") Mod 60
                _PeriodID.OT6H_H = Val(dr.Item("OT6") & "") \ 60
                _PeriodID.OT6H_M = Val(dr.Item("OT6") & "") Mod 60
                _PeriodID.OT6H_B = Val(dr.Item("OT6B") & "") + Val(dr.Item("OTB") & "")
            End If
        End If '----------------------------------------------------------------------------------------------------------------------------------------------------------------- END OTN
        ' The four shift/food OT fields are reset first, so they hold only this range's sums.
        _PeriodID.ShifOT = 0
        _PeriodID.FoodOT = 0
        _PeriodID.ShifOVOT = 0
        _PeriodID.FoodOVOT = 0
        Try
            ds_Table.Tables("FW").Clear()
        Catch ex As Exception
        End Try
        ' This query sums every day in the range with no TypeOT filter and no cutMtoM. Type 48
        ' replaces FoodN with the Day_Food sum, dropping any carried Food_P added above. The
        ' listed type zeroes ShifOT and adds the Day_WagesOT sum to FoodN instead.
        sqlStr = "  SELECT   sum(Day_Food) as DF , sum(Day_WagesOT) as WOT, sum(Day_FoodOT) as FOT, Sum(Day_Food_OverOT) as FVOT, Sum(Day_Wages_OverOT) as WVOT  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "FW", False)
        If ds_Table.Tables("FW").Rows.Count > 0 Then
            dr = ds_Table.Tables("FW").Rows(0)
            _PeriodID.ShifOT = Val(dr.Item("WOT") & "")
            _PeriodID.FoodOT = Val(dr.Item("FOT") & "")
            _PeriodID.ShifOVOT = Val(dr.Item("WVOT") & "")
            _PeriodID.FoodOVOT = Val(dr.Item("FVOT") & "")
            If M_Declared.LoginTime.TypeProcess = 48 Then _PeriodID.FoodN = Val(dr.Item("DF") & "")
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
                _PeriodID.ShifOT = 0
                _PeriodID.FoodN = _PeriodID.FoodN + Val(dr.Item("WOT") & "")
            End If
        End If
        ' Process type 34 recomputes OT1 when CK_RAM_Saturday is set. C_DayInc_D is summed over
        ' 'H' days and treated as minutes, an allowance of CK_RAM_Saturday_HperMonth hours is
        ' deducted, and only the excess becomes OT1, provided LoginTime.OT1 is 1. Example: an
        ' 8-hour allowance (480) against a sum of 600 leaves 120, so 2 h 0 m. OT1N is zeroed
        ' first, so it ends at 0 when there is no excess. If reading the flag throws, OT1N keeps
        ' its earlier value.
        If M_Declared.LoginTime.TypeProcess = 34 Then
            Dim numM As Integer = 0
            Try
                If drEmp("CK_RAM_Saturday") = True Then
                    Try
                        ds_Table.Tables("RAM_Saturday").Clear()
                    Catch ex As Exception
                    End Try
                    ' The allowance query ignores cutMtoM and ck_ProcessOTAll and always counts
                    ' 'H' days only.
                    sqlStr = "  SELECT   sum(TAM_TimeDay.C_DayInc_D) as D   FROM TAM_TimeDay Where TAM_TimeDay.TypeOT='H' and  TAM_TimeDay.PersonID=" & TmpPersonID & "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "' "
                    da_Table.GetDataset(ds_Table, sqlStr, "RAM_Saturday", False)
                    If ds_Table.Tables("RAM_Saturday").Rows.Count > 0 Then numM = Val(ds_Table.Tables("RAM_Saturday").Rows(0).Item("D") & "")
                    _PeriodID.OT1N_H = 0
                    _PeriodID.OT1N_M = 0
                    If numM > Val(drEmp("CK_RAM_Saturday_HperMonth")) * 60 Then
                        numM = numM - (Val(drEmp("CK_RAM_Saturday_HperMonth")) * 60)
                        If Val(M_Declared.LoginTime.OT1) = 1 Then
                            _PeriodID.OT1N_H = numM \ 60
                            _PeriodID.OT1N_M = numM Mod 60
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
        ' Four process types, this one and the three ElseIf branches, run identical steps, so a
        ' change must be made in all four copies. tmp_1..tmp_5 are summed with cutMtoM, saved as
        ' hours and minutes in the OTnNH/OTnNM fields, and each positive sum is then deducted from
        ' the matching OTnN_H/OTnN_M bucket.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P126_IXLEDOR Then
            Dim num As Integer = 0
            Try
                ds_Table.Tables("OTS").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "  SELECT    Sum(tmp_1) as tmp1 , Sum(tmp_2) as tmp2 , Sum(tmp_3) as tmp3 , Sum(tmp_4) as tmp4 , Sum(tmp_5) as tmp5  " _
                         & "  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID _
                         & "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "'  " & SqlNoPway & cutMtoM
            da_Table.GetDataset(ds_Table, sqlStr, "OTS", False)
            If ds_Table.Tables("OTS").Rows.Count > 0 Then
                dr = ds_Table.Tables("OTS").Rows(0)
                ' The tmp sums are saved in their own fields before the deduction, so _PeriodID
                ' holds both the deducted amount and the net OT.
                _PeriodID.OT1NH = Val(dr.Item("tmp1") & "") \ 60
                _PeriodID.OT1NM = Val(dr.Item("tmp1") & "") Mod 60

                _PeriodID.OT2NH = Val(dr.Item("tmp2") & "") \ 60
                _PeriodID.OT2NM = Val(dr.Item("tmp2") & "") Mod 60


                _PeriodID.OT3NH = Val(dr.Item("tmp3") & "") \ 60
                _PeriodID.OT3NM = Val(dr.Item("tmp3") & "") Mod 60

                _PeriodID.OT4NH = Val(dr.Item("tmp4") & "") \ 60
                _PeriodID.OT4NM = Val(dr.Item("tmp4") & "") Mod 60

                _PeriodID.OT5NH = Val(dr.Item("tmp5") & "") \ 60
                _PeriodID.OT5NM = Val(dr.Item("tmp5") & "") Mod 60


                ' Only positive sums are deducted. Example: OT1N 5 h 30 m (330) minus tmp1 90
                ' gives 240, so 4 h 0 m. If a sum exceeds the bucket, num goes negative, and
                ' because \ and Mod truncate toward zero, -45 becomes 0 h and -45 m.
                If Val(dr.Item("tmp1") & "") > 0 Then
                    num = _PeriodID.OT1N_H * 60 + _PeriodID.OT1N_M
                    num = num - Val(dr.Item("tmp1") & "")
                    _PeriodID.OT1N_H = num \ 60
                    _PeriodID.OT1N_M = num Mod 60
                End If
                If Val(dr.Item("tmp2") & "") > 0 Then
                    num = _PeriodID.OT2N_H * 60 + _PeriodID.OT2N_M
                    num = num - Val(dr.Item("tmp2") & "")
                    _PeriodID.OT2N_H = num \ 60
                    _PeriodID.OT2N_M = num Mod 60
                End If
                If Val(dr.Item("tmp3") & "") > 0 Then
                    num = _PeriodID.OT3N_H * 60 + _PeriodID.OT3N_M
                    num = num - Val(dr.Item("tmp3") & "")
                    _PeriodID.OT3N_H = num \ 60
                    _PeriodID.OT3N_M = num Mod 60
                End If
                If Val(dr.Item("tmp4") & "") > 0 Then
                    num = _PeriodID.OT4N_H * 60 + _PeriodID.OT4N_M
                    num = num - Val(dr.Item("tmp4") & "")
                    _PeriodID.OT4N_H = num \ 60
                    _PeriodID.OT4N_M = num Mod 60
                End If
                If Val(dr.Item("tmp5") & "") > 0 Then
                    num = _PeriodID.OT5N_H * 60 + _PeriodID.OT5N_M
                    num = num - Val(dr.Item("tmp5") & "")
                    _PeriodID.OT5N_H = num \ 60
                    _PeriodID.OT5N_M = num Mod 60
                End If
            End If
        ElseIf M_Declared.LoginTime.TypeProcess = EmName_VB.P370_Allerio Then
            Dim num As Integer = 0
            Try
                ds_Table.Tables("OTS").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "  SELECT    Sum(tmp_1) as tmp1 , Sum(tmp_2) as tmp2 , Sum(tmp_3) as tmp3 , Sum(tmp_4) as tmp4 , Sum(tmp_5) as tmp5  " _
                         & "  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID _
                         & "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "'  " & SqlNoPway & cutMtoM
            da_Table.GetDataset(ds_Table, sqlStr, "OTS", False)
            If ds_Table.Tables("OTS").Rows.Count > 0 Then
                dr = ds_Table.Tables("OTS").Rows(0)
                _PeriodID.OT1NH = Val(dr.Item("tmp1") & "") \ 60
                _PeriodID.OT1NM = Val(dr.Item("tmp1") & "") Mod 60

                _PeriodID.OT2NH = Val(dr.Item("tmp2") & "") \ 60
                _PeriodID.OT2NM = Val(dr.Item("tmp2") & "") Mod 60


                _PeriodID.OT3NH = Val(dr.Item("tmp3") & "") \ 60
                _PeriodID.OT3NM = Val(dr.Item("tmp3") & "") Mod 60

                _PeriodID.OT4NH = Val(dr.Item("tmp4") & "") \ 60
                _PeriodID.OT4NM = Val(dr.Item("tmp4") & "") Mod 60

                _PeriodID.OT5NH = Val(dr.Item("tmp5") & "") \ 60
                _PeriodID.OT5NM = Val(dr.Item("tmp5") & "") Mod 60


                If Val(dr.Item("tmp1") & "") > 0 Then
                    num = _PeriodID.OT1N_H * 60 + _PeriodID.OT1N_M
                    num = num - Val(dr.Item("tmp1") & "")
                    _PeriodID.OT1N_H = num \ 60
                    _PeriodID.OT1N_M = num Mod 60
                End If
                If Val(dr.Item("tmp2") & "") > 0 Then
                    num = _PeriodID.OT2N_H * 60 + _PeriodID.OT2N_M
                    num = num - Val(dr.Item("tmp2") & "")
                    _PeriodID.OT2N_H = num \ 60
                    _PeriodID.OT2N_M = num Mod 60
                End If
                If Val(dr.Item("tmp3") & "") > 0 Then
                    num = _PeriodID.OT3N_H * 60 + _PeriodID.OT3N_M
                    num = num - Val(dr.Item("tmp3") & "")
                    _PeriodID.OT3N_H = num \ 60
                    _PeriodID.OT3N_M = num Mod 60
                End If
                If Val(dr.Item("tmp4") & "") > 0 Then
                    num = _PeriodID.OT4N_H * 60 + _PeriodID.OT4N_M
                    num = num - Val(dr.Item("tmp4") & "")
                    _PeriodID.OT4N_H = num \ 60
                    _PeriodID.OT4N_M = num Mod 60
                End If
                If Val(dr.Item("tmp5") & "") > 0 Then
                    num = _PeriodID.OT5N_H * 60 + _PeriodID.OT5N_M
                    num = num - Val(dr.Item("tmp5") & "")
                    _PeriodID.OT5N_H = num \ 60
                    _PeriodID.OT5N_M = num Mod 60
                End If
            End If
        ElseIf M_Declared.LoginTime.TypeProcess = EmName_VB.P378_Zenmetra Then
            Dim num As Integer = 0
            Try
                ds_Table.Tables("OTS").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "  SELECT    Sum(tmp_1) as tmp1 , Sum(tmp_2) as tmp2 , Sum(tmp_3) as tmp3 , Sum(tmp_4) as tmp4 , Sum(tmp_5) as tmp5  " _
                         & "  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID _
                         & "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "'  " & SqlNoPway & cutMtoM
            da_Table.GetDataset(ds_Table, sqlStr, "OTS", False)
            If ds_Table.Tables("OTS").Rows.Count > 0 Then
                dr = ds_Table.Tables("OTS").Rows(0)
                _PeriodID.OT1NH = Val(dr.Item("tmp1") & "") \ 60
                _PeriodID.OT1NM = Val(dr.Item("tmp1") & "") Mod 60

                _PeriodID.OT2NH = Val(dr.Item("tmp2") & "") \ 60
                _PeriodID.OT2NM = Val(dr.Item("tmp2") & "") Mod 60


                _PeriodID.OT3NH = Val(dr.Item("tmp3") & "") \ 60
                _PeriodID.OT3NM = Val(dr.Item("tmp3") & "") Mod 60

                _PeriodID.OT4NH = Val(dr.Item("tmp4") & "") \ 60
                _PeriodID.OT4NM = Val(dr.Item("tmp4") & "") Mod 60

                _PeriodID.OT5NH = Val(dr.Item("tmp5") & "") \ 60
                _PeriodID.OT5NM = Val(dr.Item("tmp5") & "") Mod 60


                If Val(dr.Item("tmp1") & "") > 0 Then
                    num = _PeriodID.OT1N_H * 60 + _PeriodID.OT1N_M
                    num = num - Val(dr.Item("tmp1") & "")
                    _PeriodID.OT1N_H = num \ 60
                    _PeriodID.OT1N_M = num Mod 60
                End If
                If Val(dr.Item("tmp2") & "") > 0 Then
                    num = _PeriodID.OT2N_H * 60 + _PeriodID.OT2N_M
                    num = num - Val(dr.Item("tmp2") & "")
                    _PeriodID.OT2N_H = num \ 60
                    _PeriodID.OT2N_M = num Mod 60
                End If
                If Val(dr.Item("tmp3") & "") > 0 Then
                    num = _PeriodID.OT3N_H * 60 + _PeriodID.OT3N_M
                    num = num - Val(dr.Item("tmp3") & "")
                    _PeriodID.OT3N_H = num \ 60
                    _PeriodID.OT3N_M = num Mod 60
                End If
                If Val(dr.Item("tmp4") & "") > 0 Then
                    num = _PeriodID.OT4N_H * 60 + _PeriodID.OT4N_M
                    num = num - Val(dr.Item("tmp4") & "")
                    _PeriodID.OT4N_H = num \ 60
                    _PeriodID.OT4N_M = num Mod 60
                End If
                If Val(dr.Item("tmp5") & "") > 0 Then
                    num = _PeriodID.OT5N_H * 60 + _PeriodID.OT5N_M
                    num = num - Val(dr.Item("tmp5") & "")
                    _PeriodID.OT5N_H = num \ 60
                    _PeriodID.OT5N_M = num Mod 60
                End If
            End If
        ElseIf M_Declared.LoginTime.TypeProcess = EmName_VB.P379_BRARITIX Then
            Dim num As Integer = 0
            Try
                ds_Table.Tables("OTS").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "  SELECT    Sum(tmp_1) as tmp1 , Sum(tmp_2) as tmp2 , Sum(tmp_3) as tmp3 , Sum(tmp_4) as tmp4 , Sum(tmp_5) as tmp5  " _
                         & "  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID _
                         & "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "'  " & SqlNoPway & cutMtoM
            da_Table.GetDataset(ds_Table, sqlStr, "OTS", False)
            If ds_Table.Tables("OTS").Rows.Count > 0 Then
                dr = ds_Table.Tables("OTS").Rows(0)
                _PeriodID.OT1NH = Val(dr.Item("tmp1") & "") \ 60
                _PeriodID.OT1NM = Val(dr.Item("tmp1") & "") Mod 60

                _PeriodID.OT2NH = Val(dr.Item("tmp2") & "") \ 60
                _PeriodID.OT2NM = Val(dr.Item("tmp2") & "") Mod 60


                _PeriodID.OT3NH = Val(dr.Item("tmp3") & "") \ 60
                _PeriodID.OT3NM = Val(dr.Item("tmp3") & "") Mod 60

                _PeriodID.OT4NH = Val(dr.Item("tmp4") & "") \ 60
                _PeriodID.OT4NM = Val(dr.Item("tmp4") & "") Mod 60

                _PeriodID.OT5NH = Val(dr.Item("tmp5") & "") \ 60
                _PeriodID.OT5NM = Val(dr.Item("tmp5") & "") Mod 60


                If Val(dr.Item("tmp1") & "") > 0 Then
                    num = _PeriodID.OT1N_H * 60 + _PeriodID.OT1N_M
                    num = num - Val(dr.Item("tmp1") & "")
                    _PeriodID.OT1N_H = num \ 60
                    _PeriodID.OT1N_M = num Mod 60
                End If
                If Val(dr.Item("tmp2") & "") > 0 Then
                    num = _PeriodID.OT2N_H * 60 + _PeriodID.OT2N_M
                    num = num - Val(dr.Item("tmp2") & "")
                    _PeriodID.OT2N_H = num \ 60
                    _PeriodID.OT2N_M = num Mod 60
                End If
                If Val(dr.Item("tmp3") & "") > 0 Then
                    num = _PeriodID.OT3N_H * 60 + _PeriodID.OT3N_M
                    num = num - Val(dr.Item("tmp3") & "")
                    _PeriodID.OT3N_H = num \ 60
                    _PeriodID.OT3N_M = num Mod 60
                End If
                If Val(dr.Item("tmp4") & "") > 0 Then
                    num = _PeriodID.OT4N_H * 60 + _PeriodID.OT4N_M
                    num = num - Val(dr.Item("tmp4") & "")
                    _PeriodID.OT4N_H = num \ 60
                    _PeriodID.OT4N_M = num Mod 60
                End If
                If Val(dr.Item("tmp5") & "") > 0 Then
                    num = _PeriodID.OT5N_H * 60 + _PeriodID.OT5N_M
                    num = num - Val(dr.Item("tmp5") & "")
                    _PeriodID.OT5N_H = num \ 60
                    _PeriodID.OT5N_M = num Mod 60
                End If
            End If
        End If
    End Sub
End Class
