' Loads one employee's attendance inputs for the date range TS to TE into the two shared DataSets,
' ds_ck and ds_Table, so that later time processing can read them by table name. It relies on
' class state set before the call: drEmp, TmpPersonID and TmpPersonName for the employee, and
' LoginTime for company, language and process type. Each block follows the same steps: clear the
' named table, build a SQL string in the shared sqlStr, then fill the table through da_ck or
' da_Table.GetDataset. Most blocks run for every employee, and LoginTime.TypeProcess switches on
' further tables for particular process types. Option Strict Off allows the late-bound DataRow
' comparisons below, and Option Compare Text makes string equality such as Lang = "T"
' case-insensitive.
Option Compare Text
Option Strict Off
Imports System.Data.SqlClient

Partial Public Class C_ProcessTimeDayNew

#Region "  Process Time "

    ''' <summary>
    ''' Called once per employee and range, after drEmp and TmpPersonID point at that employee.
    ''' Tables that are cleared here are refilled for each call, while tables guarded by
    ''' Tables.Contains keep what the first call loaded. The blocks must keep their order, because
    ''' the spare-card block appends to TAP_TimeInOut after the main fill clears and loads it.
    ''' </summary>
    Sub LoadDataView_OnAll(ByVal TS As Date, ByVal TE As Date)
        M_Evenlog.Even_Log("TAM_Holiday", 0)
        Try
            ' On the first call the table may not exist yet, so Tables() returns Nothing and Clear
            ' throws. The empty Catch swallows that, and GetDataset then supplies the table. Every
            ' Clear wrapped in Try in this method works the same way.
            ds_ck.Tables("CompanyHoliday").Clear()
        Catch ex As Exception
        End Try
        ' Copies from the company-wide CompanyHoliday_Com table only the rows for this employee's
        ' holiday plate. Val(... & "") turns a null or empty ID_PlateHoliday into 0, so such an
        ' employee gets the plate-0 rows, if there are any. Both tables must already exist in
        ' ds_ck, because this line and the ImportRow loop are outside any Try.
        Dim drHoliday() As DataRow = ds_ck.Tables("CompanyHoliday_Com").Select("ID_PlateHoliday =" & Val(drEmp("ID_PlateHoliday") & ""))
        If drHoliday.Length > 0 Then
            For Each dr1 As DataRow In drHoliday
                ds_ck.Tables("CompanyHoliday").ImportRow(dr1)
            Next
        End If

        M_Evenlog.Even_Log("TAP_HolidayYear_Emp", 0)
        Try
            ds_ck.Tables("TAP_HolidayYear_Emp").Clear()
        Catch ex As Exception
        End Try
        ' Selects the employee's non-deleted yearly holiday rows whose DateH_ lies in TS..TE.
        ' BETWEEN is inclusive at both ends.
        sqlStr = "SELECT  * FROM TAP_HolidayYear_Emp" _
        & " Where  CKDel=0 and  PersonID=" & TmpPersonID _
         & "   and DateH_ Between '" & M_Num.ConvertDate(TS) & "' and  '" & M_Num.ConvertDate(TE) & "'"
        da_ck.GetDataset(ds_ck, sqlStr, "TAP_HolidayYear_Emp", False)

        M_Evenlog.Even_Log("TAP_Person_NotPayHoliday", 0)
        Try
            ds_ck.Tables("HolidayNotpay").Clear()
        Catch ex As Exception

        End Try
        ' Selects the days the employee is marked as not paid for a holiday. The range is TS..TE
        ' inclusive, with no delete flag checked.
        sqlStr = "SELECT * FROM TAP_Person_NotPayHoliday" _
        & " Where PersonID=" & TmpPersonID _
        & " and Date_NotPayHoliday Between '" & M_Num.ConvertDate(TS) & "' and '" & M_Num.ConvertDate(TE) & "'"
        da_ck.GetDataset(ds_ck, sqlStr, "HolidayNotpay", False)

        M_Evenlog.Even_Log("TAP_ObmevikHoliday", 0)
        Try
            ds_Table.Tables("TAP_ObmevikHoliday").Clear()
        Catch ex As Exception

        End Try
        ' Swaps whose source date falls in range.
        sqlStr = "Select TAP_ObmevikHoliday.* From TAP_ObmevikHoliday " _
        & " Where TAP_ObmevikHoliday.PersonID=" & TmpPersonID _
        & "  and TAP_ObmevikHoliday.DateObmevik Between '" & M_Num.ConvertDate(TS) & "' and '" & M_Num.ConvertDate(TE) & "'"
        ' This is filled twice: once for swaps whose source date (DateObmevik) is in range, and once
        ' for swaps whose target date (DateToObmevik) is in range.
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_ObmevikHoliday", False)
        ' Swaps whose target date falls in range. The second fill goes into the same table without
        ' a Clear in between, so it adds to the rows of the first.
        sqlStr = "Select TAP_ObmevikHoliday.* From TAP_ObmevikHoliday " _
        & " Where TAP_ObmevikHoliday.PersonID=" & TmpPersonID _
        & "  and TAP_ObmevikHoliday.DateToObmevik Between '" & M_Num.ConvertDate(TS) & "' and  '" & M_Num.ConvertDate(TE) & "'"
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_ObmevikHoliday", False)

        Try
            ds_ck.Tables("Resign").Clear()
        Catch ex As Exception

        End Try
        ' Selects every open resignation record (ResignStatus=0) for the person, with no date
        ' filter. Later code gets the resignation date from these rows.
        sqlStr = " Select  *  FROM  PNT_Resign " _
        & " Where  ResignStatus=0 and   PersonID=" & TmpPersonID
        da_ck.GetDataset(ds_ck, sqlStr, "Resign", False)

        Try
            ds_ck.Tables("TAP_Tranfer").Clear()
        Catch ex As Exception

        End Try
        ' Only the TranferHead code depends on the web flag (16 when IsWebHRIS, 12 otherwise).
        ' Both branches fill the same TAP_Tranfer table, with no date filter.
        If M_web.IsWebHRIS Then
            sqlStr = " Select  *  FROM  PNT_TranferPerson " _
            & " Where TranferHead=16 and PersonID=" & TmpPersonID
        Else
            sqlStr = " Select  *  FROM  PNT_TranferPerson " _
           & " Where TranferHead=12 and PersonID=" & TmpPersonID
        End If

        da_ck.GetDataset(ds_ck, sqlStr, "TAP_Tranfer", False)

        M_Evenlog.Even_Log("TAP_ObmevikLate", 0)
        ' Company-wide, not per person: the rows are filtered by LoginTime.ID_Company. Because the
        ' load runs only when the table is absent, the TS and TE of the first call fix the date
        ' range for the rest of the run.
        If Not ds_Table.Tables.Contains("TAP_ObmevikLate") Then
            sqlStr = "select TAP_ObmevikLate.* " _
            & " FROM TAP_ObmevikLate" _
            & " Where " _
            & " (Date_Obmevik Between '" & M_Num.ConvertDate(TS) & "' and  '" & M_Num.ConvertDate(TE) & "') " _
            & " and  ID_Company=" & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_ObmevikLate", False)
        End If

        M_Evenlog.Even_Log("TAP_ObmevikTimeOut", 0)
        ' This follows the same once-only rule as TAP_ObmevikLate. Rows are never refreshed for
        ' later employees or later ranges.
        If Not ds_Table.Tables.Contains("TAP_ObmevikTimeOut") Then
            sqlStr = "select TAP_ObmevikTimeOut.* " _
            & " FROM TAP_ObmevikTimeOut" _
            & " Where " _
            & " (Date_Obmevik Between '" & M_Num.ConvertDate(TS) & "'  and '" & M_Num.ConvertDate(TE) & "') " _
            & " and ID_Company=" & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_ObmevikTimeOut", False)
        End If

        M_Evenlog.Even_Log("TAP_OTNormal", 0)

        Try
            ds_Table.Tables("TAP_OTNormal").Clear()
        Catch ex As Exception
        End Try

        ' Default OT query: approved ('A'), not deleted overtime for this person with OT_Date in
        ' TS..TE.
        sqlStr = "select TAP_OTNormal.* " _
        & " FROM TAP_OTNormal" _
        & " Where  " _
        & " (TAP_OTNormal.OT_Date  BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "')" _
        & " and TAP_OTNormal.StatusDel=0 " _
        & " and  Approve='A' and  PersonID=" & TmpPersonID

        ' This process type uses the same filter but LEFT JOINs the OT job type to add
        ' Job_typeName. The filter columns are qualified with the table name here. OT rows with no
        ' matching job type are kept, with a null name.
        If LoginTime.TypeProcess = EmName_VB.P24_Brilanix_Zenranix Then
            sqlStr = "select TAP_OTNormal.* ,TAM_JobTypeOT.Job_typeName " _
            & " FROM  TAP_OTNormal LEFT OUTER JOIN " _
            & " TAM_JobTypeOT ON TAP_OTNormal.ID_JotypeOT =  TAM_JobTypeOT.ID_JotypeOT  " _
            & " Where  " _
            & " (TAP_OTNormal.OT_Date  BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "')" _
            & " and TAP_OTNormal.StatusDel=0 " _
            & " and  TAP_OTNormal.Approve='A' and  TAP_OTNormal.PersonID=" & TmpPersonID
        End If

        da_Table.GetDataset(ds_Table, sqlStr, "TAP_OTNormal", False)

        M_Evenlog.Even_Log("LeaveOtherTime", 0)
        Try
            ds_ck.Tables("LeaveOtherTime").Clear()
        Catch ex As Exception
        End Try
        ' Loads approved, not deleted leave that overlaps a widened window: it starts on or before
        ' TE+1 and ends on or after TS-3. For example, with TS on the 10th and TE on the 20th, a
        ' leave from the 5th to the 8th is loaded and one ending on the 6th is not. The ckLeaveAll
        ' flag comes from the leave master.
        sqlStr = "SELECT  TAP_LeaveForm.*,TAM_Leave.ckLeaveAll" _
        & " FROM TAP_LeaveForm INNER JOIN  TAM_Leave ON  TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave " _
        & " Where  TAP_LeaveForm.PersonID=" & TmpPersonID _
        & " and TAP_LeaveForm.StatusDel=0" _
        & " and TAP_LeaveForm.Approve='A'" _
        & " and  (TAP_LeaveForm.Leave_DateS <= '" & M_Num.ConvertDate(TE.AddDays(1)) & "')" _
        & " AND (TAP_LeaveForm.Leave_DateE >= '" & M_Num.ConvertDate(TS.AddDays(-3)) & "')   "
        ' For this process type, and only for the company in companyMakeTime, the back edge widens
        ' from 3 days to 7. With TS on the 10th, leave ending on or after the 3rd is then
        ' included. Both conditions are always evaluated because the operator is And, not AndAlso.
        If LoginTime.TypeProcess = EmName_VB.P176_dranobex And LoginTime.ID_Company = companyMakeTime Then
            sqlStr = "SELECT  TAP_LeaveForm.*,TAM_Leave.ckLeaveAll" _
           & " FROM TAP_LeaveForm INNER JOIN  TAM_Leave ON  TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave " _
           & " Where  TAP_LeaveForm.PersonID=" & TmpPersonID _
           & " and TAP_LeaveForm.StatusDel=0" _
           & " and TAP_LeaveForm.Approve='A'" _
           & " and  (TAP_LeaveForm.Leave_DateS <= '" & M_Num.ConvertDate(TE.AddDays(1)) & "')" _
           & " AND (TAP_LeaveForm.Leave_DateE >= '" & M_Num.ConvertDate(TS.AddDays(-7)) & "')   "

        End If
        da_ck.GetDataset(ds_ck, sqlStr, "LeaveOtherTime", False)

        M_Evenlog.Even_Log("TAP_TimeInOut", 0)

        Try
            ds_ck.Tables("TAP_TimeInOut").Clear()
        Catch ex As Exception
        End Try

        ' Under Option Compare Text, "t" also selects this branch. The two queries differ only in
        ' taking DetailT or DetailE, both aliased TDetail, so later code reads a single column.
        ' SpareCard is 0 to mark punches from the employee's own card.
        If LoginTime.Lang = "T" Then
            sqlStr = "SELECT  TAP_TimeInOut.* ,0 as SpareCard ,TAM_StatusInout.ckPayShift ,TAM_StatusInout.DetailT AS TDetail,TAM_StatusInout.CkpayDiligent ,TAM_StatusInout.CkService" _
            & " FROM   TAP_TimeInOut INNER JOIN " _
            & "  TAM_StatusInout ON TAP_TimeInOut.ID_SInOut =  TAM_StatusInout.ID_SInout" _
            & " Where TAP_TimeInOut.ID_Card ='" & QuoteSqlText(drEmp("PersonCardID")) & "' and " _
            & " (TAP_TimeInOut.DateInOut BETWEEN '" & M_Num.ConvertDateTime(TS.AddDays(-1)) & "' AND '" & M_Num.ConvertDateTime(TE.AddDays(2)) & "') and TAP_TimeInOut.StatusDel=0 "
        Else
            sqlStr = "SELECT  TAP_TimeInOut.* ,0 as SpareCard ,TAM_StatusInout.ckPayShift ,TAM_StatusInout.DetailE AS TDetail,TAM_StatusInout.CkpayDiligent ,TAM_StatusInout.CkService" _
            & " FROM   TAP_TimeInOut INNER JOIN " _
            & "  TAM_StatusInout ON TAP_TimeInOut.ID_SInOut =  TAM_StatusInout.ID_SInout" _
            & " Where TAP_TimeInOut.ID_Card ='" & QuoteSqlText(drEmp("PersonCardID")) & "' and " _
            & " (TAP_TimeInOut.DateInOut BETWEEN '" & M_Num.ConvertDateTime(TS.AddDays(-1)) & "' AND '" & M_Num.ConvertDateTime(TE.AddDays(2)) & "') and TAP_TimeInOut.StatusDel=0 "
        End If

        ' Punches are read from one day before TS to two days after TE, with TS and TE carrying
        ' their own time of day through ConvertDateTime. With TS and TE at midnight on the 10th
        ' and the 20th, the window runs from the 9th at 00:00 to the 22nd at 00:00.
        da_ck.GetDataset(ds_ck, sqlStr, "TAP_TimeInOut", False)

        If LoginTime.TypeProcess = EmName_VB.P244_TELTEZO Then
            ' For this process type a further loader adds project-based punch data for the same
            ' range.
            LoadTimeinoutbyProject(TS, TE)
        End If

        If LoginTime.TypeProcess = 136 Then
            ' Process type 136 also loads extra data through ckLoadCar, which takes no range
            ' arguments.
            ckLoadCar()
        End If

#Region "  Card Spare "

        M_Evenlog.Even_Log("TAP_SpareCard", 0)
        Try
            ds_ck.Tables("TAP_SpareCard").Clear()
        Catch ex As Exception

        End Try
        ' Spare cards lent to this person that are not deleted. The three ORed tests below
        ' together accept any card whose period overlaps the punch window TS-1 to TE+2 (to
        ' 23:59:59): a card covering the whole window, a card starting inside it, or a card ending
        ' inside it.
        sqlStr = "select *  from TAP_SpareCard " _
        & " Where TAP_SpareCard.StatusDel =0 and TAP_SpareCard.PersonID =" & TmpPersonID

        sqlStr = sqlStr & " and ( (Spare_DateS <= '" & M_Num.ConvertDate(TS.AddDays(-1)) & "' and Spare_DateE >= '" & M_Num.ConvertDate(TE.AddDays(2)) & " 23:59:59') " _
          & "or (Spare_DateS BETWEEN '" & M_Num.ConvertDate(TS.AddDays(-1)) & "' AND '" & M_Num.ConvertDate(TE.AddDays(2)) & " 23:59:59') " _
          & "OR (Spare_DateE BETWEEN '" & M_Num.ConvertDate(TS.AddDays(-1)) & "' AND '" & M_Num.ConvertDate(TE.AddDays(2)) & " 23:59:59' )  )"
        da_ck.GetDataset(ds_ck, sqlStr, "TAP_SpareCard", False)

        ' Only indexes 1 and 2 are used: D(1) is the start and D(2) the end of the punch range for
        ' the current card. Both are reset at the top of each pass, so one card's clipping does
        ' not carry over to the next.
        Dim D(2) As Date
        For Each dr1 In ds_ck.Tables("TAP_SpareCard").Rows
            D(1) = TS
            D(2) = TE.AddDays(2)
            Try
                ' A card outside TS..TE is skipped even though the query loaded it. That happens
                ' for a card that ended on TS-1, or one starting on TE+1 or TE+2. These
                ' comparisons are late bound, so a null date throws and is caught below.
                If dr1("Spare_DateE") < TS Or dr1("Spare_DateS") > TE Then

                Else
                    Try
                        ' Clips the start of the range to the card's own start when the card
                        ' begins after TS.
                        If dr1("Spare_DateS") > TS Then
                            D(1) = dr1("Spare_DateS")
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        ' D(2) is lowered whenever the card ends before TE+2. A card ending on
                        ' TE+2 or later keeps the full TE+2 bound.
                        If dr1("Spare_DateE") < D(2) Then
                            D(2) = dr1("Spare_DateE")
                        End If
                    Catch ex As Exception

                    End Try
                    ' No punch query runs for a range that ends up empty after clipping.
                    If D(1) > D(2) Then

                    Else
                        ' Appends the spare card's punches, marked SpareCard = 1, to the same
                        ' TAP_TimeInOut table, searching by the card's own PersonCardID. The end
                        ' bound is D(2)+1 day. With TS on the 1st and TE on the 10th, a card from
                        ' the 5th to the 8th gives the 5th to the 9th, and a card from the 5th to
                        ' the 20th keeps D(2) at TE+2, the 12th, giving the 5th to the 13th.
                        sqlStr = "SELECT  TAP_TimeInOut.* , 1 as SpareCard,TAM_StatusInout.ckPayShift,TAM_StatusInout." & IIf(LoginTime.Lang = "T", "DetailT", "DetailE") & " AS TDetail,TAM_StatusInout.CkpayDiligent ,TAM_StatusInout.CkService" _
                        & " FROM   TAP_TimeInOut INNER JOIN " _
                        & "  TAM_StatusInout ON TAP_TimeInOut.ID_SInOut =  TAM_StatusInout.ID_SInout  " _
                        & "  Where TAP_TimeInOut.ID_Card ='" & QuoteSqlText(dr1("PersonCardID")) & "' and " _
                        & " (TAP_TimeInOut.DateInOut BETWEEN '" & M_Num.ConvertDateTime(D(1)) & "' AND '" & M_Num.ConvertDateTime(D(2).AddDays(1)) & "') and TAP_TimeInOut.StatusDel=0 "
                        da_ck.GetDataset(ds_ck, sqlStr, "TAP_TimeInOut", False)
                    End If
                End If
            Catch ex As Exception
                ' Any failure on one card, such as a null date or a query error, writes a line
                ' with the employee's name to the text log. The loop then goes on to the next
                ' card.
                Ck_WriteTextFile(TmpPersonName & " บัตรสำรองผิดปกติ  ")
            End Try
        Next

#End Region

#Region "   OT  ทั่วไป "

        M_Evenlog.Even_Log("TAP_OTSpecial", 0)
        Try
            ds_Table.Tables("CalOTAll").Clear()
        Catch ex As Exception
        End Try

        ' Special OT is loaded into CalOTAll. Process type 131 also accepts an empty-string
        ' Approve as well as 'A' or null. All other types accept only 'A' or null, so an empty
        ' Approve value is dropped for them.
        If LoginTime.TypeProcess = 131 Then
            sqlStr = "select TAP_OTSpecial.* FROM TAP_OTSpecial" _
            & " Where (TAP_OTSpecial.Date_OTSpecial " _
            & " between '" & M_Num.ConvertDate(TS) & "' and  '" & M_Num.ConvertDate(TE) & "' " _
            & "  ) and TAP_OTSpecial.StatusDel=0  " _
            & " and  (TAP_OTSpecial.Approve='A' or TAP_OTSpecial.Approve is null or TAP_OTSpecial.Approve ='' ) and   PersonID=" & TmpPersonID

        Else
            sqlStr = "select TAP_OTSpecial.* FROM TAP_OTSpecial" _
            & " Where (TAP_OTSpecial.Date_OTSpecial " _
            & " between '" & M_Num.ConvertDate(TS) & "' and  '" & M_Num.ConvertDate(TE) & "' " _
            & "  ) and TAP_OTSpecial.StatusDel=0  " _
            & " and  (TAP_OTSpecial.Approve='A' or TAP_OTSpecial.Approve is null ) and   PersonID=" & TmpPersonID
        End If

        da_Table.GetDataset(ds_Table, sqlStr, "CalOTAll", False)

#End Region

#Region "  Day Special "

        M_Evenlog.Even_Log("TAP_SpecialDay", 0)
        Try
            ds_Table.Tables("Special_F123").Clear()
        Catch ex As Exception
        End Try
        ' Special days for the person with Special_Date in TS..TE, stored under the table name
        ' Special_F123.
        sqlStr = "SELECT * FROM  TAP_SpecialDay " _
            & " Where personID=" & TmpPersonID & " and  Special_Date between '" & M_Num.ConvertDate(TS) & "' and  '" & M_Num.ConvertDate(TE) & "'"
        da_Table.GetDataset(ds_Table, sqlStr, "Special_F123", False)

#End Region

#Region "    ใบอวนุญาติการไปปฎิบัติงานนอกสถานที่"
        ' Process types 45 and 76 load two extra sets. The first is off-site work punches for the
        ' card from TS-1 to TE+1. The second is approved loan-employee records that overlap
        ' TS..TE+1.
        If LoginTime.TypeProcess = 45 Or LoginTime.TypeProcess = 76 Then
            Try
                ds_ck.Tables("TAM_Mission_TimeINOUT").Clear()

            Catch ex As Exception

            End Try
            sqlStr = "SELECT  TAM_Mission_TimeINOUT.* " _
            & " FROM   TAM_Mission_TimeINOUT  " _
            & "  Where  ID_Card ='" & QuoteSqlText(drEmp("PersonCardID")) & "' and " _
            & " ( DateInOut BETWEEN '" & M_Num.ConvertDateTime(TS.AddDays(-1)) & "' AND '" & M_Num.ConvertDateTime(TE.AddDays(1)) & "') and  StatusDel=0 "

            da_ck.GetDataset(ds_ck, sqlStr, "TAM_Mission_TimeINOUT", False)

            Try
                ds_ck.Tables("TAP_LoanEmployee").Clear()
            Catch ex As Exception
            End Try

            ' Rows are matched where this person is Requst_PersonID, while PersonID_Requst is
            ' joined to PNT_Person for the names. The join builds a Thai (NName) and an English
            ' (NNameE) full name and the department name (Dep). The INNER JOINs drop any loan
            ' whose person or department row is missing.
            sqlStr = " SELECT     TAP_LoanEmployee.*, PNT_Person.FnameT + ' ' + PNT_Person.LnameT AS  NName," _
            & "PNT_Person.FnameE + ' ' + PNT_Person.LnameE AS  NNameE, PNM_Cmb2.Cmb2NameT AS   Dep " _
            & " FROM   TAP_LoanEmployee INNER JOIN " _
            & " PNT_Person ON TAP_LoanEmployee.PersonID_Requst = PNT_Person.PersonID INNER JOIN " _
            & " PNM_Cmb2 ON TAP_LoanEmployee.Cmb2ID = PNM_Cmb2.Cmb2ID" _
            & " Where   TAP_LoanEmployee.Requst_PersonID=" & TmpPersonID _
            & " and TAP_LoanEmployee.Approve='A'" _
            & " and  (TAP_LoanEmployee.DateStart <= '" & M_Num.ConvertDate(TE.AddDays(1)) & "')" _
            & " AND (TAP_LoanEmployee.DateEnd>= '" & M_Num.ConvertDate(TS) & "')   "


            da_ck.GetDataset(ds_ck, sqlStr, "TAP_LoanEmployee", False)

        End If
#End Region

#Region "  102 "

        If LoginTime.TypeProcess = EmName_VB.P102_Velranex Then
            ' Derives iPoition in two divisions: the fixed position income, divided by
            ' Dayper_Month, divided by HP_PersonID. For example, 30000 / 30 = 1000 and 1000 / 8 =
            ' 125.
            iPoition = CKIncomFixPositionSkito() / Companysetup.Dayper_Month
            iPoition = iPoition / Companysetup.HP_PersonID
        End If
#End Region

#Region "  116 / 14 "
        ' Process types 116 and 14 load the per-day auto-OT rows whose Date_ is in TS..TE.
        If LoginTime.TypeProcess = 116 Or LoginTime.TypeProcess = 14 Then
            Try
                ds_ck.Tables("TAP_TmpOTAutobyDay").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT TAP_TmpOTAutobyDay.* FROM TAP_TmpOTAutobyDay  " _
            & " Where  " _
            & " PersonID=" & TmpPersonID _
            & " and (Date_  BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "') " _
            & " " _
            & ""
            da_ck.GetDataset(ds_ck, sqlStr, "TAP_TmpOTAutobyDay", False)
        End If
#End Region

#Region "  Auto Ot Skill"
        ' Process type 14 also loads its skill rows whose period overlaps TS..TE+1.
        If LoginTime.TypeProcess = 14 Then
            Try
                ds_ck.Tables("Tmp_SkillMelveNia").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT  * FROM  Tmp_SkillMelveNia " _
            & " Where  PersonID=" & TmpPersonID _
            & " and   ( DateS <= '" & M_Num.ConvertDate(TE.AddDays(1)) & "')" _
            & " AND ( DateE >= '" & M_Num.ConvertDate(TS) & "') " _
            & " "
            da_ck.GetDataset(ds_ck, sqlStr, "Tmp_SkillMelveNia", False)
        End If
#End Region

        If LoginTime.TypeProcess = EmName_VB.P113_Food_51 Then

            Try
                ds_ck.Tables("V_LUNCH_SCHEDULE").Clear()
            Catch ex As Exception

            End Try
            ' Company-wide lunch schedule for the range, matched on COMPANY_CD rather than on the
            ' person.
            sqlStr = "SELECT V_LUNCH_SCHEDULE.* FROM V_LUNCH_SCHEDULE  " _
            & " Where  " _
            & " COMPANY_CD=" & LoginTime.ID_Company _
            & " and (LUNCH_SCH_DT  BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "') " _
            & " " _
            & ""
            da_ck.GetDataset(ds_ck, sqlStr, "V_LUNCH_SCHEDULE", False)


        End If


#Region "   Group Shift template"
        If LoginTime.TypeProcess = EmName_VB.P120_DRABEMEX Then
            Try
                ds_ck.Tables("TAM_SetSPCI_Group").Clear()
            Catch ex As Exception

            End Try
            ' Every group shift setting for the company, with no date or person filter.
            sqlStr = "SELECT TAM_SetSPCI_Group.* FROM TAM_SetSPCI_Group  " _
            & " Where  " _
            & " ID_Company=" & LoginTime.ID_Company

            da_ck.GetDataset(ds_ck, sqlStr, "TAM_SetSPCI_Group", False)


        End If

        If LoginTime.TypeProcess = EmName_VB.P153_SelriZa Then
            Try
                ds_ck.Tables("TAP_Position_Cyretix").Clear()
            Catch ex As Exception
            End Try

            ' Position rows for the employee's own PositionID. Val maps a null or empty position
            ' to 0.
            sqlStr = "SELECT   *  FROM TAP_Position_Cyretix Where PositionID= " & Val(drEmp("PositionID") & "") & "  and  ID_Company=" & LoginTime.ID_Company
            da_ck.GetDataset(ds_ck, sqlStr, "TAP_Position_Cyretix", False)


        End If

#End Region


#Region " Im Day change Time oT "

        If LoginTime.TypeProcess = EmName_VB.P166_Welbezo Then
            Try
                ds_ck.Tables("TAP_ObmevikTime").Clear()
            Catch ex As Exception

            End Try
            ' Time change rows for the person with Date_ObmevikTime in TS..TE.
            sqlStr = "select * from TAP_ObmevikTime where " _
            & "   PersonID=" & TmpPersonID _
            & " and (TAP_ObmevikTime.Date_ObmevikTime  BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "')  " _
            & "  "

            da_ck.GetDataset(ds_ck, sqlStr, "TAP_ObmevikTime", False)

        End If

        If LoginTime.TypeProcess = 173 Then
            Try
                ds_ck.Tables("TAP_TimeObmevikTimeout").Clear()
            Catch ex As Exception

            End Try
            ' Process type 173 loads timeout change rows for the person with DateObmevik in
            ' TS..TE.
            sqlStr = "select * from TAP_TimeObmevikTimeout where " _
            & "   PersonID=" & TmpPersonID _
            & " and (TAP_TimeObmevikTimeout.DateObmevik  BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "')  " _
            & "  "

            da_ck.GetDataset(ds_ck, sqlStr, "TAP_TimeObmevikTimeout", False)

        End If

        If LoginTime.TypeProcess = 174 Then
            Try
                ds_ck.Tables("TAP_Job_DRAVOFEN").Clear()
            Catch ex As Exception

            End Try
            ' The nested RIGHT OUTER JOINs keep every TAP_Job_DRAVOFEN row for the person and
            ' range. They look up the names for Job1_Code, Job2_Code and Job3_Code as J1, J2 and
            ' J3, and a code with no master row gives a null name.
            sqlStr = "SELECT    TAP_Job_DRAVOFEN.*, TAM_Job_DRAVOFEN_1.JobName as J1, TAM_Job_DRAVOFEN.JobName AS J2, TAM_Job_DRAVOFEN_2.JobName AS J3 " _
            & " FROM         TAM_Job_DRAVOFEN AS TAM_Job_DRAVOFEN_1 RIGHT OUTER JOIN" _
            & "    TAM_Job_DRAVOFEN RIGHT OUTER JOIN" _
            & "     TAM_Job_DRAVOFEN AS TAM_Job_DRAVOFEN_2 RIGHT OUTER JOIN" _
            & "    TAP_Job_DRAVOFEN ON TAM_Job_DRAVOFEN_2.JobCode = TAP_Job_DRAVOFEN.Job3_Code ON" _
            & " TAM_Job_DRAVOFEN.JobCode = TAP_Job_DRAVOFEN.Job2_Code ON" _
            & "         TAM_Job_DRAVOFEN_1.JobCode = TAP_Job_DRAVOFEN.Job1_Code" _
            & "    where    TAP_Job_DRAVOFEN.PersonID=" & TmpPersonID _
            & " and (TAP_Job_DRAVOFEN.Date_  BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "')  " _
            & "  "

            da_ck.GetDataset(ds_ck, sqlStr, "TAP_Job_DRAVOFEN", False)

        End If
#End Region

        If LoginTime.TypeProcess = EmName_VB.P202_DRAVIVIO Then
            Try
                ds_ck.Tables("TAP_WorkProject").Clear()
            Catch ex As Exception
            End Try
            ' Project work rows for the person with WorkDate_ in TS..TE.
            sqlStr = "SELECT    TAP_WorkProject.*  " _
            & " FROM  TAP_WorkProject " _
            & " where   " _
            & " TAP_WorkProject.PersonID=" & TmpPersonID _
            & " and (TAP_WorkProject.WorkDate_  BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "')  " _
            & "  "

            da_ck.GetDataset(ds_ck, sqlStr, "TAP_WorkProject", False)

        End If
        If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            Try
                ds_ck.Tables("TAP_TranferCost").Clear()
            Catch ex As Exception

            End Try
            ' Cost transfers are selected on their start date (DateS) only, so a transfer starting
            ' before TS is not loaded.
            sqlStr = "SELECT    TAP_TranferCost.*  " _
            & " FROM  TAP_TranferCost " _
            & " where   " _
            & " TAP_TranferCost.PersonID=" & TmpPersonID _
            & " and (TAP_TranferCost.DateS  BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "')  " _
            & "  "

            da_ck.GetDataset(ds_ck, sqlStr, "TAP_TranferCost", False)
            Try
                ds_ck.Tables("TAM_WorkCenterNoCal").Clear()
            Catch ex As Exception

            End Try
            ' The whole TAM_WorkCenterNoCal table is reloaded for every employee, with no filter.
            sqlStr = "SELECT  *  " _
            & " FROM   TAM_WorkCenterNoCal "
            da_ck.GetDataset(ds_ck, sqlStr, "TAM_WorkCenterNoCal", False)
            Try
                ' Any error from getCompanyNum is swallowed, and loading carries on.
                getCompanyNum()
            Catch ex As Exception
            End Try
        End If


#Region "  ฝึกประจำการ "
        If LoginTime.TypeProcess = 215 Then
            Try
                ds_ck.Tables("Tmp_EvvivoActing").Clear()
            Catch ex As Exception

            End Try
            ' Process type 215 uses the same overlap test and window, TS-1 to TE+2 23:59:59, as
            ' the spare-card query above.
            sqlStr = "select *  from Tmp_EvvivoActing " _
             & " Where  StatusDel =0 and  PersonID =" & TmpPersonID
            sqlStr = sqlStr & " and ( (Spare_DateS <= '" & M_Num.ConvertDate(TS.AddDays(-1)) & "' and Spare_DateE >= '" & M_Num.ConvertDate(TE.AddDays(2)) & " 23:59:59') " _
             & "or (Spare_DateS BETWEEN '" & M_Num.ConvertDate(TS.AddDays(-1)) & "' AND '" & M_Num.ConvertDate(TE.AddDays(2)) & " 23:59:59') " _
             & "OR (Spare_DateE BETWEEN '" & M_Num.ConvertDate(TS.AddDays(-1)) & "' AND '" & M_Num.ConvertDate(TE.AddDays(2)) & " 23:59:59' )  )"
            da_ck.GetDataset(ds_ck, sqlStr, "Tmp_EvvivoActing", False)
        End If


#End Region

        Try
            ds_Table.Tables("TAP_TmpSpecial_Person").Clear()

        Catch ex As Exception

        End Try
        ' Loaded for every process type. The TAP_TmpSpecial rows for the person and range are
        ' stored under the name TAP_TmpSpecial_Person.
        sqlStr = "SELECT *    from TAP_TmpSpecial  " _
            & "  Where   Date_OTSpecial  BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "' " _
            & " and   PersonID = " & TmpPersonID
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_TmpSpecial_Person", False)

#Region "   Shift template"

        Try
            ds_Table.Tables("TAP_ObmevikShifttemplate").Clear()
        Catch ex As Exception

        End Try
        ' Shift template swaps whose period overlaps TS..TE+1: DateS on or before TE+1 and DateE
        ' on or after TS.
        sqlStr = " SELECT  * FROM  TAP_ObmevikShifttemplate " _
        & " Where  PersonID= " & TmpPersonID _
        & " and   (TAP_ObmevikShifttemplate.DateS <= '" & M_Num.ConvertDate(TE.AddDays(1)) & "')" _
        & " AND (TAP_ObmevikShifttemplate.DateE >= '" & M_Num.ConvertDate(TS) & "') "
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_ObmevikShifttemplate", False)
#End Region

#Region "  Bio"

        If LoginTime.TypeProcess = 95 Then
            Try
                ds_ck.Tables("TAP_Bio_Nitto").Clear()
            Catch ex As Exception

            End Try
            ' Process type 95 loads approved, not deleted rows for the person whose DateS falls in
            ' TS..TE.
            sqlStr = "SELECT    TAP_Bio_Nitto.*  " _
            & " FROM  TAP_Bio_Nitto " _
            & " where statusdel=0  and  Approve='A' and   PersonID = " & TmpPersonID _
            & " and ( DateS BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "')  " _
            & "  "

            da_ck.GetDataset(ds_ck, sqlStr, "TAP_Bio_Nitto", False)

        End If

#End Region


        If LoginTime.TypeProcess = 251 Then
            Try
                ds_Table.Tables("PNT_TranferPerson").Clear()
            Catch ex As Exception

            End Try

            ' TOP 1 with ORDER BY TranferDate DESC keeps only the person's latest transfer with
            ' head code 4, whatever the range.
            sqlStr = "  SELECT top 1 *  FROM   PNT_TranferPerson" _
              & "      WHERE PNT_TranferPerson.PersonID = " & TmpPersonID & " and  PNT_TranferPerson.TranferHead = 4   ORDER BY  PNT_TranferPerson.TranferDate DESC "
            da_Table.GetDataset(ds_Table, sqlStr, "PNT_TranferPerson", False)
        End If
        If LoginTime.TypeProcess = 256 Then
            Try
                ds_Table.Tables("PNT_TranferPerson").Clear()
            Catch ex As Exception

            End Try
            If M_web.IsWebHRIS Then
                ' Same latest-transfer lookup, but the head code is 14 when IsWebHRIS and 10
                ' otherwise. Both branches write the same PNT_TranferPerson table that process
                ' type 251 uses.
                sqlStr = "  SELECT top 1 *  FROM   PNT_TranferPerson" _
                   & "      WHERE PNT_TranferPerson.PersonID = " & TmpPersonID & " and  PNT_TranferPerson.TranferHead = 14   ORDER BY  PNT_TranferPerson.TranferDate DESC "
            Else
                sqlStr = "  SELECT top 1 *  FROM   PNT_TranferPerson" _
                  & "      WHERE PNT_TranferPerson.PersonID = " & TmpPersonID & " and  PNT_TranferPerson.TranferHead = 10   ORDER BY  PNT_TranferPerson.TranferDate DESC "
            End If

            da_Table.GetDataset(ds_Table, sqlStr, "PNT_TranferPerson", False)
        End If

#Region "  Food Scan 20151204"

        If LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            Try
                ds_ck.Tables("tmp_FoodBeltalioGo").Clear()
            Catch ex As Exception

            End Try
            ' The LEFT OUTER JOIN keeps every row from the first table for the person and range.
            ' It pairs each one with rows from the second table for the same person where that
            ' table's Work_ date equals Date_. A day with several matching rows yields several
            ' result rows, and a day with none gets null food columns.
            sqlStr = " SELECT   tmp_FoodBeltalioGo.CM5 , " _
            & " tmp_FoodBeltalioGo.F1,tmp_FoodBeltalioGo.F2,tmp_FoodBeltalioGo.F3,   " _
            & " tmp_FoodBeltalioGo.Date_, tmp_FoodBeltalioGo.PersonID, tmp_FoodBeltalioCo.Time_, tmp_FoodBeltalioCo.FoodName, tmp_FoodBeltalioCo.Food1, tmp_FoodBeltalioCo.Food2, tmp_FoodBeltalioCo.Food3,   " _
            & " tmp_FoodBeltalioCo.Type " _
            & " FROM   tmp_FoodBeltalioGo LEFT OUTER JOIN  " _
            & " tmp_FoodBeltalioCo ON tmp_FoodBeltalioGo.PersonID = tmp_FoodBeltalioCo.PersonID AND tmp_FoodBeltalioGo.Date_ = tmp_FoodBeltalioCo.Work_ " _
            & " where  tmp_FoodBeltalioGo.PersonID = " & TmpPersonID _
            & " and ( tmp_FoodBeltalioGo.Date_ BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "')  " _
            & "  "


            da_ck.GetDataset(ds_ck, sqlStr, "tmp_FoodBeltalioGo", False)

        End If

#End Region

#Region "  tmp_ChangeSalaly 268 "

        If LoginTime.TypeProcess = EmName_VB.P268_RENVIVEX_Endless Or LoginTime.TypeProcess = 279 Then
            Try
                ds_Table.Tables("tmp_ChangeSalaly").Clear()
            Catch ex As Exception

            End Try
            ' Two fills into one table: first the status-1 changes dated on or after TS, then
            ' every status-0 change with no date limit. Each part is in ascending ChangeDate, so
            ' the table holds all status-1 rows first and all status-0 rows after them.
            sqlStr = " SELECT   PersonID , OldSalary , NewSalary , ChangeDate , SalaryStatus  FROM PNT_ChangeSalary  " _
            & " WHERE  SalaryStatus=1 and  PersonID = " & TmpPersonID _
            & "  AND  PNT_ChangeSalary.ChangeDate  >='" & M_Num.ConvertDate(TS) & "'  " _
            & " order by ChangeDate asc"

            da_Table.GetDataset(ds_Table, sqlStr, "tmp_ChangeSalaly", False)

            sqlStr = " SELECT   PersonID , OldSalary , NewSalary , ChangeDate , SalaryStatus  FROM PNT_ChangeSalary  " _
           & " WHERE  SalaryStatus=0 and  PersonID = " & TmpPersonID _
           & "   order by ChangeDate asc"

            da_Table.GetDataset(ds_Table, sqlStr, "tmp_ChangeSalaly", False)
        End If

        If LoginTime.TypeProcess = EmName_VB.P268_RENVIVEX_Endless Then
            Try
                ds_Table.Tables("TAP_SETFood").Clear()
            Catch ex As Exception

            End Try
            ' Company food settings ordered by Y_.
            sqlStr = "SELECT  * FROM  TAP_SETFood " _
            & " Where  IDCompany=" & LoginTime.ID_Company _
            & " Order by [Y_] "
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_SETFood", False)
        End If

#End Region

#Region "  Tranfer From 252"

        If LoginTime.TypeProcess = EmName_VB.P252_SYRILIN Then
            Try
                ds_Table.Tables("tmp_TranferFrom").Clear()
            Catch ex As Exception

            End Try
            ' Transfers with head 3 dated on or after TS. Status-1 rows are loaded first and
            ' status-0 rows are appended after them, each in ascending date.
            sqlStr = " SELECT TranferHead, TranferFrom, TranferTo, TranferDate, TranferStatus  FROM PNT_TranferPerson  " _
             & " WHERE  TranferStatus=1  and TranferHead=3  and  PersonID = " & TmpPersonID _
             & "  AND  TranferDate  >='" & M_Num.ConvertDate(TS) & "'  " _
             & " order by TranferDate asc"

            da_Table.GetDataset(ds_Table, sqlStr, "tmp_TranferFrom", False)
            sqlStr = " SELECT TranferHead, TranferFrom, TranferTo, TranferDate, TranferStatus  FROM PNT_TranferPerson  " _
            & " WHERE  TranferStatus=0 and TranferHead=3 and  PersonID = " & TmpPersonID _
            & "  AND  TranferDate  >='" & M_Num.ConvertDate(TS) & "'  " _
            & " order by TranferDate asc"

            da_Table.GetDataset(ds_Table, sqlStr, "tmp_TranferFrom", False)

        End If

#End Region


#Region "  280 "
        If LoginTime.TypeProcess = EmName_VB.P280_Bus Or LoginTime.TypeProcess = EmName_VB.P37_Galmeno_Over_Night Then
            Try
                ds_ck.Tables("TAP_TimeInOut_Food").Clear()
            Catch ex As Exception

            End Try
            ' Only DateI and DateInOut are loaded, for the person's card with DateI in TS..TE.
            sqlStr = " SELECT  DateI,DateInOut  FROM    TAP_TimeInOut_Food  " _
                 & " where  " _
                & " ID_Card = '" & QuoteSqlText(drEmp("PersonCardID")) & "' and" _
            & " ( DateI BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "')  " _
            & "  "


            da_ck.GetDataset(ds_ck, sqlStr, "TAP_TimeInOut_Food", False)
        End If

#End Region

#Region " 281 คนขับรถแทรกเตอร์ต้นน้ำ=บัตรตอก เลือกป้อมเอง"
        If LoginTime.TypeProcess = EmName_VB.P281_NORLETOR Then
            ' This process type loads its punches through a separate project-based loader.
            LoadTimeinoutbyProject_สหสถาพรขนส่ง(TS, TE)

        End If


#End Region
#Region " 275 "
        If LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
            Try
                ds_Table.Tables("ManchineNoforWorkCenter").Clear()
            Catch ex As Exception

            End Try

            ' The table name is built from iCm_Cost, so the same code reads PNM_Cmb1, PNM_Cmb2 and
            ' so on. The ID alias follows the same level.
            sqlStr = "select  Cmb" & LoginTime.iCm_Cost & "ID as  ID ,  *  from PNM_Cmb" & LoginTime.iCm_Cost & " "
            da_Table.GetDataset(ds_Table, sqlStr, "ManchineNoforWorkCenter", False)
            ' Rewrites each comma-separated machine list so that every entry is wrapped in pipes,
            ' for example "A1,B2" becomes "|A1|,|B2|". A substring search for "|A1|" then matches
            ' A1 but not A10. Empty or null lists are left as they are.
            For Each dr1 As DataRow In ds_Table.Tables("ManchineNoforWorkCenter").Rows
                If dr1("ManchineNoforWorkCenter") & "" <> "" Then
                    Dim sData() As String = (dr1("ManchineNoforWorkCenter") & "").Split(",")
                    For n As Integer = 0 To sData.Length - 1
                        sData(n) = "|" & sData(n) & "|"
                    Next
                    dr1("ManchineNoforWorkCenter") = String.Join(",", sData)
                End If

            Next

            Try
                ds_Table.Tables("TAP_TimeSheet_STI").Clear()
            Catch ex As Exception

            End Try
            ' Month keys are built as Year*100+Month, so a range from month 11 of year Y to month
            ' 2 of year Y+1 compares keys Y*100+11 to (Y+1)*100+2. That ordering stays correct
            ' across the year boundary.
            sqlStr = "select   * from  TAP_TimeSheet_STI " _
            & " Where  ([TYear]*100  +[TMonth] )  between " & TS.Year * 100 + TS.Month _
            & " and  " & TE.Year * 100 + TE.Month _
            & "  and    PersonID = " & TmpPersonID & " "
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimeSheet_STI", False)


            Try
                ds_Table.Tables("TAM_NameMachine").Clear()
            Catch ex As Exception

            End Try

            ' Every machine name row, with no filter.
            sqlStr = "select * from TAM_NameMachine"
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_NameMachine", False)

        End If


#End Region

#Region " Scan pang no"

        ' Each process type below selects at most one branch. A type not listed falls to Case Else
        ' and loads nothing here.
        Select Case LoginTime.TypeProcess
            Case EmName_VB.P290_Food_ZendeZa
                Try
                    ds_Table.Tables("ManchineNoforWorkCenter").Clear()
                Catch ex As Exception

                End Try
                ' Same per-level table and pipe wrapping as the process type 275 block, but only
                ' the ID and ManchineNoforWorkCenter columns are loaded.
                sqlStr = "select  Cmb" & LoginTime.iCm_Cost & "ID as ID  , ManchineNoforWorkCenter   from PNM_Cmb" & LoginTime.iCm_Cost
                da_Table.GetDataset(ds_Table, sqlStr, "ManchineNoforWorkCenter", False)
                For Each dr1 As DataRow In ds_Table.Tables("ManchineNoforWorkCenter").Rows
                    If dr1("ManchineNoforWorkCenter") & "" <> "" Then
                        Dim sData() As String = (dr1("ManchineNoforWorkCenter") & "").Split(",")
                        For n As Integer = 0 To sData.Length - 1
                            sData(n) = "|" & sData(n) & "|"
                        Next
                        dr1("ManchineNoforWorkCenter") = String.Join(",", sData)
                    End If

                Next

            Case 291

                Try
                    ds_Table.Tables("tmp_ChangeSalaly").Clear()
                Catch ex As Exception

                End Try
                ' Same two-part salary change load as the block for types 268 and 279 above:
                ' status-1 changes dated on or after TS first, then every status-0 change.
                sqlStr = " SELECT   PersonID , OldSalary , NewSalary , ChangeDate , SalaryStatus  FROM PNT_ChangeSalary  " _
                & " WHERE  SalaryStatus=1 and  PersonID = " & TmpPersonID _
                & "  AND  PNT_ChangeSalary.ChangeDate  >='" & M_Num.ConvertDate(TS) & "'  " _
                & " order by ChangeDate asc"

                da_Table.GetDataset(ds_Table, sqlStr, "tmp_ChangeSalaly", False)

                sqlStr = " SELECT   PersonID , OldSalary , NewSalary , ChangeDate , SalaryStatus  FROM PNT_ChangeSalary  " _
               & " WHERE  SalaryStatus=0 and  PersonID = " & TmpPersonID _
               & "   order by ChangeDate asc"

                da_Table.GetDataset(ds_Table, sqlStr, "tmp_ChangeSalaly", False)

            Case EmName_VB.P313_ALDELIA
                Try
                    ds_Table.Tables("SpecialYamatoUnyu").Clear()
                Catch ex As Exception

                End Try
                ' Approved, not deleted special income rows for the person with DateS in TS..TE.
                ' Only DateS, Code_ and Income are loaded.
                sqlStr = "SELECT DateS,Code_,Income  from  TAP_IncomeSpecial_YMT  " _
                   & " Where   DateS  BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "' " _
                   & " and  StatusDel=0 and Approve='A' and   PersonID = " & TmpPersonID
                da_Table.GetDataset(ds_Table, sqlStr, "SpecialYamatoUnyu", False)

            Case EmName_VB.P176_dranobex
                Try
                    ds_Table.Tables("BusEmp").Clear()
                Catch ex As Exception

                End Try

                ' The person's bus assignment, with bus code, distance and station name. The INNER
                ' JOINs drop the assignment if its bus or station row is missing.
                sqlStr = "SELECT   PNT_EmpToBus.*, PNT_Bus.BusCode,PNT_Bus.distance " _
               & " ,PNT_BusStop.Station FROM   PNT_EmpToBus INNER JOIN " _
               & " PNT_Bus ON PNT_EmpToBus.BusID = PNT_Bus.BusID  " _
               & "  INNER JOIN  PNT_BusStop ON " _
               & " PNT_EmpToBus.StationID =  PNT_BusStop.StationID  Where  PNT_EmpToBus.PersonID= " & TmpPersonID
                da_Table.GetDataset(ds_Table, sqlStr, "BusEmp", False)

                Try
                    ds_Table.Tables("TAM_ConfigMachineNum").Clear()
                Catch ex As Exception

                End Try
                sqlStr = "SELECT  * FROM   TAM_ConfigMachineNum  Where ID=1"
                da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigMachineNum", False)
                ' SNs takes the Machine text of the config row with ID 1 and is later placed
                ' inside IN (...) as it is. It must therefore already be a SQL value list. With no
                ' config row it stays empty, the punch query fails, and that Catch leaves
                ' TAP_TimeInOutBUS empty.
                Dim SNs As String = ""
                If ds_Table.Tables("TAM_ConfigMachineNum").Rows.Count > 0 Then
                    SNs = ds_Table.Tables("TAM_ConfigMachineNum").Rows(0)("Machine") & ""
                End If
                Try
                    ' Creates TAP_TimeInOutBUS with a DateInOut column so that the table exists
                    ' even if the punch query fails. On later calls Add throws because the name is
                    ' already in use, the error is ignored, and the existing table is reused.
                    Dim dT As New DataTable
                    dT.TableName = "TAP_TimeInOutBUS"
                    dT.Columns.Add(New DataColumn("DateInOut", GetType(DateTime)))
                    ds_ck.Tables.Add(dT)
                Catch ex As Exception

                End Try


                Try
                    ds_ck.Tables("TAP_TimeInOutBUS").Clear()
                Catch ex As Exception

                End Try


                Try
                    ' Reads bus punches from tables in another database, by three-part name. They
                    ' are filtered to the configured machine serial numbers, the employee's card,
                    ' and the window TS-1 to TE+2. TimeInout is aliased DateInOut to match the
                    ' column created above.
                    sqlStr = "  SELECT   TigerWebServerPlus.dbo.ZFP_TimeInOut.TimeInout  as DateInOut, TigerWebServerPlus.dbo.ZFP_TimeInOut.PersonCardID  "
                    sqlStr = sqlStr & " FROM    TigerWebServerPlus.dbo.ZFM_Machine INNER JOIN   TigerWebServerPlus.dbo.ZFP_TimeInOut ON TigerWebServerPlus.dbo.ZFM_Machine.MachID = TigerWebServerPlus.dbo.ZFP_TimeInOut.MachID  WHERE (TigerWebServerPlus.dbo.ZFM_Machine.SN IN (" & SNs & ")) "
                    sqlStr = sqlStr & " and ZFP_TimeInOut.PersonCardID ='" & QuoteSqlText(drEmp("PersonCardID")) & "' and " _
                                    & " (  TigerWebServerPlus.dbo.ZFP_TimeInOut.TimeInout BETWEEN '" & M_Num.ConvertDateTime(TS.AddDays(-1)) & "' AND '" & M_Num.ConvertDateTime(TE.AddDays(2)) & "')  "

                    da_ck.GetDataset(ds_ck, sqlStr, "TAP_TimeInOutBUS", False)
                Catch ex As Exception

                End Try
            Case 327
                Try
                    ds_Table.Tables("PNT_Behave").Clear()
                Catch ex As Exception

                End Try

                sqlStr = "  SELECT PNM_BehaveType.BehaveNameT ,PNT_Behave.BehaveSaveDate ,PNM_BehaveType.BehaveNameE "
                sqlStr = sqlStr & " FROM   PNT_Behave INNER JOIN    PNM_BehaveType ON PNT_Behave.BehaveTypeID = PNM_BehaveType.BehaveTypeID "
                ' Person is taken directly from drEmp("Personid"), not from TmpPersonID. Only
                ' behaviour types with Code_ '01' or '02' in the window TS-1 to TE+2 are loaded.
                sqlStr = sqlStr & " Where  PNT_Behave.Personid =" & drEmp("Personid") & " and " _
                                & " (PNT_Behave.BehaveSaveDate BETWEEN '" & M_Num.ConvertDateTime(TS.AddDays(-1)) & "' AND '" & M_Num.ConvertDateTime(TE.AddDays(2)) & "') and (PNM_BehaveType.Code_ = '01'  or PNM_BehaveType.Code_ = '02'    ) "

                da_Table.GetDataset(ds_Table, sqlStr, "PNT_Behave", False)

            Case 340
                Try
                    ds_Table.Tables("TAM_NameMachine").Clear()
                Catch ex As Exception

                End Try

                ' Builds a quoted, comma-separated list of the machine IDs flagged sysR1 = 1, for
                ' example "'M1','M2'", escaping each ID through QuoteSqlText.
                sqlStr = "select * from TAM_NameMachine   Where  sysR1= 1  "
                da_Table.GetDataset(ds_Table, sqlStr, "TAM_NameMachine", False)
                Dim lstnamMc As String = ""
                For Each dr In ds_Table.Tables("TAM_NameMachine").Rows
                    If dr("N_MachineID") & "" <> "" Then
                        If lstnamMc = "" Then
                            lstnamMc = "'" & QuoteSqlText(dr("N_MachineID")) & "'"
                        Else
                            lstnamMc = lstnamMc & ",'" & QuoteSqlText(dr("N_MachineID")) & "'"
                        End If
                    End If
                Next

                If lstnamMc <> "" Then
                    ' The list overwrites Ck_IN_Manchine in the shared company setup row, so the
                    ' new value also applies to employees processed later. If no machine
                    ' qualifies, the existing value is kept.
                    drCompanySetup("Ck_IN_Manchine") = lstnamMc
                End If
            Case 64

                Try
                    ds_Table.Tables("SpecialYamatoUnyu").Clear()
                Catch ex As Exception

                End Try
                ' Same special income load as the process type 313 branch above.
                sqlStr = "SELECT DateS,Code_,Income  from  TAP_IncomeSpecial_YMT  " _
                   & " Where   DateS  BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "' " _
                   & " and  StatusDel=0 and Approve='A' and   PersonID = " & TmpPersonID
                da_Table.GetDataset(ds_Table, sqlStr, "SpecialYamatoUnyu", False)

            Case 224
                Try
                    ds_Table.Tables("TAP_GarvoRiaIncom").Clear()
                Catch ex As Exception

                End Try
                ' Approved, not deleted rows for the person with Date_ in TS..TE.
                sqlStr = "SELECT  * from  TAP_GarvoRiaIncom  " _
                   & " Where   Date_  BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "' " _
                   & " and  StatusDel=0 and Approve='A' and   PersonID = " & TmpPersonID
                da_Table.GetDataset(ds_Table, sqlStr, "TAP_GarvoRiaIncom", False)

            Case 341

                Try
                    ds_Table.Tables("Tmp_PaySp3").Clear()
                Catch ex As Exception

                End Try


                ' SP = 3 rows for the person with no date filter, stored under the name
                ' Tmp_PaySp3.
                sqlStr = "SELECT * FROM  Tmp_PaySp1_3 " _
                & " Where PersonID=" & TmpPersonID _
                & " and  SP=3 "
                da_Table.GetDataset(ds_Table, sqlStr, "Tmp_PaySp3", False)

            Case 51

                Try
                    ds_Table.Tables("tmpFandT_FoodL20").Clear()
                Catch ex As Exception

                End Try
                ' Rows for the person with Date_ in TS..TE, with no delete or approval flag
                ' checked.
                sqlStr = "SELECT  * from  tmpFandT_FoodL20  " _
                   & " Where   Date_  BETWEEN '" & M_Num.ConvertDate(TS) & "' AND '" & M_Num.ConvertDate(TE) & "' " _
                   & " and   PersonID = " & TmpPersonID
                da_Table.GetDataset(ds_Table, sqlStr, "tmpFandT_FoodL20", False)

            Case Else

        End Select

#End Region


        ' Runs after the process-type blocks. Rows.Clear empties ManchineNoforWorkCenter, which
        ' throws away anything the 275 or 290 branches loaded earlier in this call, and the table
        ' is then filled with job-to-machine-code pairs instead. The INNER JOIN keeps only jobs
        ' that have a matching PNM_Cmb6 row.
        If LoginTime.security_Ck24 = True Then
            Try
                ds_Table.Tables("ManchineNoforWorkCenter").Rows.Clear()
            Catch ex As Exception

            End Try

            sqlStr = "select   GRP_Job.jobid  as ID  , GRP_Job.MachineCode as  ManchineNoforWorkCenter   " _
            & "  FROM  PNM_Cmb6 INNER JOIN  GRP_Job ON PNM_Cmb6.cmb6ID = GRP_Job.jobid"
            da_Table.GetDataset(ds_Table, sqlStr, "ManchineNoforWorkCenter", False)
            ' Applies the same pipe wrapping as above to the machine codes just loaded.
            For Each dr1 As DataRow In ds_Table.Tables("ManchineNoforWorkCenter").Rows
                If dr1("ManchineNoforWorkCenter") & "" <> "" Then
                    Dim sData() As String = (dr1("ManchineNoforWorkCenter") & "").Split(",")
                    For n As Integer = 0 To sData.Length - 1
                        sData(n) = "|" & sData(n) & "|"
                    Next
                    dr1("ManchineNoforWorkCenter") = String.Join(",", sData)
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a single-quoted SQL literal, for example
    ''' ab'c becomes ab''c. Joining with "" first turns Nothing or DBNull into an empty string.
    ''' </summary>
    Private Shared Function QuoteSqlText(ByVal value As Object) As String
        Return (value & "").Replace("'", "''")
    End Function


#End Region

End Class
