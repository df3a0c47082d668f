Option Compare Text
Imports System.Data.SqlClient
Imports System.Reflection

Partial Public Class C_Process_Month

    ''' <summary>
    ''' Starts the person's period totals over, keeping only the period it belongs to.
    ''' </summary>
    Public Sub ClrNEW()
        Dim P As New _Period
        If _PeriodID IsNot Nothing Then
            P.H_PD = _PeriodID.H_PD
            P.StatusType = _PeriodID.StatusType
        End If
        P.TSYear = tmpYear
        P.TSMonth = tmpMoth
        P.TSPeriod = tmpPeriod
        _PeriodID = P
    End Sub

    ''' <summary>
    ''' Late and early minutes (after the day's cut) of T1 to T2, as hours and minutes.
    ''' </summary>
    Sub CalLateBeforce(ByVal T1 As Date, ByVal T2 As Date)
        Dim dt As DataTable = da_Table.GetDataTable("SELECT SUM(Late_TimeIn_Cut) AS L, SUM(Beforce_TimeOut_Cut) AS B FROM TAM_TimeDay " & _
                    "WHERE PersonID=@PersonID AND WorkDay BETWEEN @D1 AND @D2", "LateBeforce", PersonRange(T1, T2))
        Dim lateMinutes As Integer = Val(dt.Rows(0)("L") & "")
        Dim earlyMinutes As Integer = Val(dt.Rows(0)("B") & "")
        _PeriodID.LateH = lateMinutes \ 60 : _PeriodID.LateM = lateMinutes Mod 60
        _PeriodID.EarlyH = earlyMinutes \ 60 : _PeriodID.EarlyM = earlyMinutes Mod 60
    End Sub

    ''' <summary>
    ''' Leave of T1 to T2: each kind's minutes in Leave(1..20) (as CalLeave_brilatia), paid leave
    ''' (LeaveI) and unpaid leave (LeaveD) as days of H_PD minutes, hours and minutes.
    ''' </summary>
    Sub CalLeave(ByVal T1 As Date, ByVal T2 As Date)
        Dim s As String = ""
        For i As Integer = 1 To 20
            s &= ", SUM(LeaveI" & i & ") AS I" & i & ", SUM(LeaveD" & i & ") AS D" & i
        Next
        Dim dt As DataTable = da_Table.GetDataTable("SELECT COUNT(*) AS C" & s & " FROM TAM_TimeDay " & _
                    "WHERE PersonID=@PersonID AND WorkDay BETWEEN @D1 AND @D2", "Leave", PersonRange(T1, T2))
        Dim dr As DataRow = dt.Rows(0)
        Dim SumI As Integer = 0, SumD As Integer = 0
        For i As Integer = 1 To 20
            _PeriodID.Leave(i) = Val(dr("I" & i) & "") + Val(dr("D" & i) & "")
            SumI += Val(dr("I" & i) & "")
            SumD += Val(dr("D" & i) & "")
        Next
        Dim HP As Integer = If(_PeriodID.H_PD > 0, _PeriodID.H_PD, 480)
        _PeriodID.LeaveID = SumI \ HP : _PeriodID.LeaveIH = (SumI Mod HP) \ 60 : _PeriodID.LeaveIM = (SumI Mod HP) Mod 60
        _PeriodID.LeaveDD = SumD \ HP : _PeriodID.LeaveDH = (SumD Mod HP) \ 60 : _PeriodID.LeaveDM = (SumD Mod HP) Mod 60
    End Sub

    Private Function PersonRange(ByVal T1 As Date, ByVal T2 As Date) As SqlParameter()
        Return New SqlParameter() {New SqlParameter("@PersonID", TmpPersonID), New SqlParameter("@D1", T1.Date), New SqlParameter("@D2", T2.Date)}
    End Function

    ''' <summary>
    ''' Writes the period's totals as one TAP_TimeSheet row. Each column takes the _PeriodID value
    ''' of its name (L1..L20 the leave kinds); D1 and D2, when given, are the part's dates.
    ''' </summary>
    Public Sub SaveData_inDataBase(ByVal D1 As Date, ByVal D2 As Date, ByVal tD1 As Date)
        If D1 <> Nothing Then _PeriodID.SDate = D1
        If D2 <> Nothing Then _PeriodID.TDate = D2
        Dim Cols As DataTable = da_Table.GetDataTable("SELECT TOP 0 * FROM TAP_TimeSheet", "TAP_TimeSheet")
        Dim Names As New List(Of String), Marks As New List(Of String), Values As New List(Of Object)
        For Each c As DataColumn In Cols.Columns
            Dim v As Object = PeriodValue(c.ColumnName)
            If v Is Nothing Then Continue For
            Names.Add("[" & c.ColumnName & "]")
            Marks.Add("@c" & Marks.Count)
            Values.Add(v)
        Next
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cExecute.sqlStr = "INSERT INTO TAP_TimeSheet(" & String.Join(",", Names) & ") VALUES(" & String.Join(",", Marks) & ")"
        cExecute.cmdConnection()
        For i As Integer = 0 To Values.Count - 1
            cExecute.parameter(Marks(i), Values(i))
        Next
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
    End Sub

    ''' <summary>
    ''' The value stored in a TAP_TimeSheet column, or Nothing for a column the period does not fill.
    ''' </summary>
    Private Function PeriodValue(ByVal Col As String) As Object
        Select Case Col.ToUpper
            Case "PERSONID" : Return TmpPersonID
            Case "TYMP" : Return CInt(Val(_PeriodID.TSYear) * 10000 + Val(_PeriodID.TSMonth) * 100 + Val(_PeriodID.TSPeriod))
            Case "SDATEEOT" : Return If(_PeriodID.SDateOT = Nothing, Nothing, CObj(_PeriodID.SDateOT))
            Case "EDATEEOT" : Return If(_PeriodID.EDateOT = Nothing, Nothing, CObj(_PeriodID.EDateOT))
            Case "SUMABS" : Return _PeriodID.SummerABS
            Case "SHIFTOT" : Return _PeriodID.ShifOT
            Case "SHIFTOVOT" : Return _PeriodID.ShifOVOT
            Case "HOLIDAYNOPAY" : Return _PeriodID.HoridayNoPay
        End Select
        If Col.Length <= 3 AndAlso Col.StartsWith("L", StringComparison.OrdinalIgnoreCase) AndAlso IsNumeric(Col.Substring(1)) Then
            Dim i As Integer = CInt(Col.Substring(1))
            If i >= 1 And i <= 20 Then Return _PeriodID.Leave(i)
        End If
        Dim f As FieldInfo = GetType(_Period).GetField(Col, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
        If f IsNot Nothing AndAlso Not f.FieldType.IsArray Then
            Dim v As Object = f.GetValue(_PeriodID)
            If TypeOf v Is Date AndAlso CDate(v) = Nothing Then Return Nothing
            Return v
        End If
        Dim p As PropertyInfo = GetType(_Period).GetProperty(Col, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
        If p IsNot Nothing AndAlso p.CanRead AndAlso p.GetIndexParameters().Length = 0 Then Return p.GetValue(_PeriodID, Nothing)
        Return Nothing
    End Function
End Class
