Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Table CalAGE writes its rows to: TAP_SUMMER, or TAP_SUMMERMonth (with the year in Y_) for
    ''' the monthly runs.
    ''' </summary>
    Private SummerTable As String = "TAP_SUMMER"

    ''' <summary>
    ''' Monthly run of the yearly calculation: CalAGE up to the ccMStop date, kept in
    ''' TAP_SUMMERMonth under the year, where MovData4 and Load_DataOptionMonth read it.
    ''' </summary>
    Public Sub CalAGE_MonthDalvato()
        SummerTable = "TAP_SUMMERMonth"
        Try
            CalAGE()
        Finally
            SummerTable = "TAP_SUMMER"
        End Try
        Load_DataOptionMonth()
    End Sub

    ''' <summary>
    ''' Monthly mode: the yearly calculation with ccMStop set to the cut-off date of the month
    ''' (this mode shows ccMStop as a full date), then the result list.
    ''' </summary>
    Public Sub CalAGEMonth()
        CalAGE()
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Annual-leave rights earned in the period ccb_S1 to ccb_S2 by the employees of the ticked
    ''' events, one TAP_SUMMERMonth row each with the event in CutL1, as MovDataTMonth moves them:
    ''' 1 probation passed (PassDate), 2 resigned (EndDate), 4 one year of service (StartDate plus
    ''' a year). The yearly days of the employee's leave level (TAM_ConfigLeave, leave 1) are taken
    ''' for the months left in the year (for a resignation, the months worked in it), rounded to half
    ''' days by Cut_ObmeVex. CheckBox3 (level change) has no dated source table and adds no rows.
    ''' </summary>
    Public Sub CalAGE_MonthTC()
        Dim D1 As Date = ccb_S1.Value.Date, D2 As Date = ccb_S2.Value.Date
        Dim Y As Integer = D2.Year
        For Each t As String In New String() {"ConfigLeave1", "TC"}
            If ds_Table.Tables(t) IsNot Nothing Then ds_Table.Tables(t).Clear()
        Next
        sqlStr = "SELECT * FROM TAM_ConfigLeave Where ID_Leave=1 and ID_Company=" & LoginTime.ID_Company
        da_.GetDataset(ds_Table, sqlStr, "ConfigLeave1", False)
        sqlStr = "SELECT PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.StartDate, PNT_Person.PassDate, PNT_Person.EndDate, TAP_DataTime.LeaveLevel " & _
                 LoginTime.sqlForm & " INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " & LoginTime.L_Wh & " Order by PNT_Person.PersonCode"
        da_.GetDataset(ds_Table, sqlStr, "TC", False)
        cExecute = New connExecute("")
        For Each r As DataRow In ds_Table.Tables("TC").Rows
            Dim ev As Integer = 0
            Dim evDate As Date
            If CheckBox1.Checked AndAlso IsDate(r("PassDate")) AndAlso CDate(r("PassDate")).Date >= D1 AndAlso CDate(r("PassDate")).Date <= D2 Then
                ev = 1 : evDate = CDate(r("PassDate")).Date
            ElseIf CheckBox2.Checked AndAlso IsDate(r("EndDate")) AndAlso CDate(r("EndDate")).Date >= D1 AndAlso CDate(r("EndDate")).Date <= D2 Then
                ev = 2 : evDate = CDate(r("EndDate")).Date
            ElseIf CheckBox4.Checked AndAlso IsDate(r("StartDate")) AndAlso CDate(r("StartDate")).AddYears(1).Date >= D1 AndAlso CDate(r("StartDate")).AddYears(1).Date <= D2 Then
                ev = 4 : evDate = CDate(r("StartDate")).AddYears(1).Date
            End If
            If ev = 0 Then Continue For
            Dim dv As New DataView(ds_Table.Tables("ConfigLeave1"), "Leave_Level=" & Val(r("LeaveLevel") & ""), "", DataViewRowState.CurrentRows)
            Dim DaysYear As Double = 0
            If dv.Count > 0 Then DaysYear = Val(dv(0)("LeaveD") & "")
            Dim Months As Integer = If(ev = 2, evDate.Month, 12 - evDate.Month + 1)
            Dim NewSummer As Double = Cut_ObmeVex(DaysYear * Months / 12)
            Try
                cExecute.BeginTransaction()
                cExecute.sqlStr = "Delete From TAP_SUMMERMonth Where PersonID=? and Y_=?"
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", r("PersonID"))
                cExecute.sqlParameter_Value("@p2", "I", Y)
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.sqlStr = "INSERT INTO TAP_SUMMERMonth (PersonID,Y_,Age_P,Month_P,NewSummer,CutL1,Memo_) VALUES(?,?,?,?,?,?,?)"
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", r("PersonID"))
                cExecute.sqlParameter_Value("@p2", "I", Y)
                cExecute.sqlParameter_Value("@p3", "DO", If(IsDate(r("StartDate")), DateDiff(DateInterval.Month, CDate(r("StartDate")), evDate) / 12, 0))
                cExecute.sqlParameter_Value("@p4", "I", Months)
                cExecute.sqlParameter_Value("@p5", "F", NewSummer)
                cExecute.sqlParameter_Value("@p6", "NV", CStr(ev))
                cExecute.sqlParameter_Value("@p7", "NV", Format(evDate, "dd/MM/yyyy") & " " & DaysYear & " x " & Months & "/12")
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        Next
        cExecute = Nothing
        Load_DataOptionMonth()
    End Sub
End Class
