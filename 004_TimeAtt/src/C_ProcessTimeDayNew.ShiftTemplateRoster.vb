' Works out which shift codes an employee is rostered for on a date, and which shift-change
' request codes apply. Loadshift_oldDay first gets the template ID in force from Shifttemplate. It
' then loads that template's month row and the person's TAM_Work month row into ds_Table, and
' prefers the personal codes slot by slot. The shared fields CkM and CkY mark which month is
' already loaded, and Shifttemplate zeroes them when the template changes. Cal_ETDA moves
' Shift_in_Day1 later by 30 or 60 minutes. Loadshift_TAM_Work_request fills Work_request_S1 and S2
' from request rows.
Option Compare Text
Imports TimeAtt.SQLServer
Imports TimeAtt.M_Num
Imports System.Data.SqlClient
Partial Public Class C_ProcessTimeDayNew

    Public Function Loadshift_oldDay(ByVal TDate As Date, Optional ByRef AA As String = "") As String
        Dim LC As New Person_ShiftTime
        Dim Shiftstr1 As String, Shiftstr2 As String
        Dim TmpDate As Date = TDate
        ' Calling Shifttemplate also clears CkM and CkY when the template ID differs from the
        ' previous call, so both month tables below get reloaded.
        Process_in_Day.ID_Shifttemplate = Shifttemplate(TDate)
        If Process_in_Day.ID_Shifttemplate > 0 Then
            ' The query runs only when the month marks are cleared or differ from TDate; otherwise
            ' the rows already held in ds_Table are reused.
            If CkM = 0 Or CkM <> TDate.Month Or CkY <> TDate.Year Then
                Try
                    ' Clear is wrapped in Try because the table does not exist before the first
                    ' load.
                    ds_Table.Tables("Shifttemplate").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                sqlStr = "SELECT  TAM_ShifttemplateDetail.* " & _
                 "FROM TAM_ShifttemplateDetail " & _
                 "Where  ID_Shifttemplate= " & Process_in_Day.ID_Shifttemplate & _
                 " and  Work_Year = " & TDate.Year & " and work_Month= " & TDate.Month
                da_Table.GetDataset(ds_Table, sqlStr, "Shifttemplate", False)
            End If
            If ds_Table.Tables("Shifttemplate").Rows.Count > 0 Then
                ' Columns DS1 to DS31 and DB1 to DB31 hold the first and second shift code per
                ' day, so a date on the 7th reads DS7 and DB7. Appending "" turns DBNull into an
                ' empty string.
                Shiftstr1 = Trim(ds_Table.Tables("Shifttemplate").Rows(0)("DS" & TDate.Day) & "")
                Shiftstr2 = Trim(ds_Table.Tables("Shifttemplate").Rows(0)("DB" & TDate.Day) & "")
            Else
                Shiftstr1 = ""
                Shiftstr2 = ""
            End If

        End If
        If CkM = 0 Or CkM <> TDate.Month Or CkY <> TDate.Year Then
            Try
                ds_Table.Tables("Shift_PersonID").Clear()
                Reset()
            Catch ex As Exception

            End Try
            ' These marks let later calls for the same month skip the queries.
            CkM = TDate.Month
            CkY = TDate.Month
            sqlStr = "SELECT  TAM_Work.* " & _
             "FROM TAM_Work " & _
             " Where  PersonID= " & TmpPersonID & " and  Work_Year = " & TDate.Year & " and work_Month= " & TDate.Month
            da_Table.GetDataset(ds_Table, sqlStr, "Shift_PersonID", False)
        End If
        If ds_Table.Tables("Shift_PersonID").Rows.Count > 0 Then

            LC.Shift_in_Day_1 = Trim(ds_Table.Tables("Shift_PersonID").Rows(0)("DS" & TDate.Day) & "") & ""
            LC.Shift_in_Day_2 = Trim(ds_Table.Tables("Shift_PersonID").Rows(0)("DB" & TDate.Day) & "") & ""
        Else
            LC.Shift_in_Day_1 = ""
            LC.Shift_in_Day_2 = ""
        End If
        ' A blank personal code falls back to the template's code for that slot. When no template
        ' applied, Shiftstr is Nothing and the concatenation yields "".
        If LC.Shift_in_Day_1 = "" Then LC.Shift_in_Day_1 = Shiftstr1 & ""
        If LC.Shift_in_Day_2 = "" Then LC.Shift_in_Day_2 = Shiftstr2 & ""

        ' If there is a second shift, it is returned and the first shift goes out through AA. For
        ' example, DS "A" with DB "N" returns "N" and sets AA to "A".
        If LC.Shift_in_Day_2 <> "" Then
            Loadshift_oldDay = LC.Shift_in_Day_2 & ""
            AA = LC.Shift_in_Day_1 & ""
        Else
            Loadshift_oldDay = LC.Shift_in_Day_1 & ""
            AA = ""
        End If

        ' Removes spaces and trims outer commas, then wraps the list in commas, so " 1, 2 ,"
        ' becomes ",1,2,". Running it again gives the same result.
        If drEmp("ShiftperDayRalmerex") & "" <> "" Then drEmp("ShiftperDayRalmerex") = "," & (drEmp("ShiftperDayRalmerex") & "").Replace(" ", "").Trim(","c) & ","
        If drEmp("ShiftperDayRalmerex2") & "" <> "" Then drEmp("ShiftperDayRalmerex2") = "," & (drEmp("ShiftperDayRalmerex2") & "").Replace(" ", "").Trim(","c) & ","
        If drEmp("ShiftperDayRalmerex3") & "" <> "" Then drEmp("ShiftperDayRalmerex3") = "," & (drEmp("ShiftperDayRalmerex3") & "").Replace(" ", "").Trim(","c) & ","
    End Function

    Function Shifttemplate(ByVal TDate As Date) As Double
        Dim dt As DataTable = ds_Table.Tables("TAP_ObmevikShifttemplate")
        ' Matches the person's assignment whose DateS to DateE range covers TDate. Dates are
        ' formatted by M_Num.ConvertDateF for the filter string.
        Dim myR() As DataRow = dt.Select("PersonID= " & TmpPersonID & " and  (DateS <= '" & M_Num.ConvertDateF(TDate) _
                    & "') AND (DateE >= '" & M_Num.ConvertDateF(TDate) & "')")
        Try
            If myR.Length > 0 Then
                ' If ranges overlap, the first matching row wins.
                Shifttemplate = myR(0)("ID_Shifttemplate")

            Else
                Shifttemplate = Val(drEmp("ID_Shifttemplate") & "")
            End If
        Catch ex As Exception
            ' When the lookup fails, the employee's default template is used. Val turns an empty
            ' value into 0, and the caller then skips the template.
            Shifttemplate = Val(drEmp("ID_Shifttemplate") & "")
        End Try
        If tmpObmevikShiftTmp <> Shifttemplate Then
            CkM = 0
            CkY = 0
            tmpObmevikShiftTmp = Shifttemplate
        End If
    End Function
    Public Sub Cal_ETDA()
        ' This applies only when arrival is after the shift start and before Sine_Late. With a
        ' start of 08:00, arriving at 08:20 moves start and end 30 minutes later; arriving at
        ' 08:45 moves them 60 minutes.
        If Process_in_Day.Time_in > Shift_in_Day1.TimeIn And Process_in_Day.Time_in < Shift_in_Day1.Sine_Late Then
            If Process_in_Day.Time_in > Shift_in_Day1.TimeIn And Process_in_Day.Time_in <= Shift_in_Day1.TimeIn.AddMinutes(30) Then
                Shift_in_Day1.TimeIn = Shift_in_Day1.TimeIn.AddMinutes(30)
                Shift_in_Day1.TimeOut = Shift_in_Day1.TimeOut.AddMinutes(30)
            Else
                Shift_in_Day1.TimeIn = Shift_in_Day1.TimeIn.AddMinutes(60)
                Shift_in_Day1.TimeOut = Shift_in_Day1.TimeOut.AddMinutes(60)
            End If
        End If
    End Sub

    Public Sub Loadshift_TAM_Work_request(ByVal TB As Date, ByVal typeNext As String)
        ' Cleared first so that a day without request rows leaves both empty.
        Work_request_S1 = "" : Work_request_S2 = ""
        Try
            ds_ck.Tables("TAM_Work_request").Clear()
        Catch ex As Exception
        End Try
        ' Aliases the day's columns as D1, D2 and H1, and returns only rows with a non-empty code.
        sqlStr = "select    CMID ,   DS" & TB.Day & " as D1  , DB" & TB.Day & " as D2  , CKH" & TB.Day & " as H1   from  TAM_Work_request   Where  Work_Year=" & TB.Year _
            & " and work_Month=" & TB.Month & " and PersonID=" & TmpPersonID _
            & " and ( DS" & TB.Day & " <> '' or DB" & TB.Day & "  <>'' )     "
        da_ck.GetDataset(ds_ck, sqlStr, "TAM_Work_request", False)
        If ds_ck.Tables("TAM_Work_request").Rows.Count > 0 Then
            ' Later rows overwrite earlier ones per slot, and CMID is stored only when typeNext is
            ' empty.
            For Each DR As DataRow In ds_ck.Tables("TAM_Work_request").Rows
                If DR("D1") & "" <> "" Then
                    Work_request_S1 = DR("D1")
                    If typeNext = "" Then Work_request_CMS1 = Val(DR("CMID") & "")
                End If
                If DR("D2") & "" <> "" Then
                    Work_request_S2 = DR("D2")
                    If typeNext = "" Then Work_request_CMS2 = Val(DR("CMID") & "")
                End If
            Next
        End If
    End Sub
End Class
