Imports System.Globalization

''' <summary>
''' Date, time and number helpers the TimeAtt forms call as M_Num.X or unqualified. The SQL forms
''' (ConvertDate, ConvertDateTime, ConvertDateTimeSS) follow SqlDateFormat, which TimeAtt sets from
''' GetDateFormat at start (ModulClass.F_DateTime). The filter forms (ConvertDateF,
''' ConvertDateTimeF, ConvertDateTimeRowFilter) are for DataTable.Select and DataView.RowFilter.
''' </summary>
Partial Public Module M_Num

    ''' <summary>
    ''' Leave kinds as stored in TAP_LeaveForm.Leave_type.
    ''' </summary>
    Public Enum TypeLeave
        OneDay = 1
        WorkHalfDay = 2
        BeforeHalfDay = 3
        NoonHalfDay = 4
    End Enum

    ''' <summary>
    ''' Process types (LoginTime.TypeProcess) with leave rules of their own in the leave form.
    ''' </summary>
    Public Enum ProcessType
        MyLeave = 1001
        Lock_Leave = 1002
        Leave_Absent = 1003
        leav_All = 1004
        CancelsueSELVADOR = 1005
    End Enum

    Public Enum CK_LoadFistData
        No = 0
        Yes = 1
    End Enum

    ''' <summary>
    ''' Date pattern the server accepts in SQL string literals: "yyyy-MM-dd" or "dd-MM-yyyy".
    ''' </summary>
    Public SqlDateFormat As String = "yyyy-MM-dd"

    Private ReadOnly CIEn As New CultureInfo("en-US")

    ''' <summary>
    ''' A date for a SQL literal, always in Gregorian years whatever the thread culture.
    ''' </summary>
    Public Function ConvertDate(ByVal D As Date) As String
        Return D.ToString(SqlDateFormat, CIEn)
    End Function

    Public Function ConvertDateTime(ByVal D As Date) As String
        Return D.ToString(SqlDateFormat & " HH:mm:ss", CIEn)
    End Function

    ''' <summary>
    ''' Keeps the milliseconds, for SQL that matches a stored time exactly.
    ''' </summary>
    Public Function ConvertDateTimeSS(ByVal D As Date) As String
        Return D.ToString(SqlDateFormat & " HH:mm:ss.fff", CIEn)
    End Function

    ''' <summary>
    ''' A date for a quoted string in a DataTable filter. The table converts the string with its
    ''' locale, the thread culture, so the text is written in that culture's calendar.
    ''' </summary>
    Public Function ConvertDateF(ByVal D As Date) As String
        Return D.ToString("yyyy-MM-dd", CultureInfo.CurrentCulture)
    End Function

    Public Function ConvertDateTimeF(ByVal D As Date) As String
        Return D.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' A #...# date literal for a DataView filter, which the filter parser reads invariantly.
    ''' </summary>
    Public Function ConvertDateTimeRowFilter(ByVal D As Date) As String
        Return "#" & D.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "#"
    End Function

    ''' <summary>
    ''' The day D at the time "HH:mm" or "HH:mm:ss" given in T.
    ''' </summary>
    Public Function CDateTime(ByVal D As Date, ByVal T As String) As Date
        Dim P() As String = Split(Trim(T & ""), ":")
        Dim H As Integer = Val(P(0))
        Dim M As Integer = 0
        Dim S As Integer = 0
        If P.Length > 1 Then M = Val(P(1))
        If P.Length > 2 Then S = Val(P(2))
        Return D.Date.AddHours(H).AddMinutes(M).AddSeconds(S)
    End Function

    ''' <summary>
    ''' As CDateTime, for a column that holds either a time string or a date whose time of day is
    ''' wanted.
    ''' </summary>
    Public Function CDateTimeki(ByVal D As Date, ByVal T As Object) As Date
        If TypeOf T Is Date Then
            Return D.Date.Add(CDate(T).TimeOfDay)
        End If
        If TypeOf T Is TimeSpan Then
            Return D.Date.Add(CType(T, TimeSpan))
        End If
        Return CDateTime(D, T & "")
    End Function

    ''' <summary>
    ''' "HH:mm" as minutes, e.g. "02:30" gives 150. Empty text gives 0.
    ''' </summary>
    Public Function CTimeToInteger(ByVal T As String) As Integer
        Dim P() As String = Split(Trim(T & ""), ":")
        If P.Length > 1 Then
            Return CInt(Val(P(0)) * 60 + Val(P(1)))
        End If
        Return CInt(Val(P(0)))
    End Function

    ''' <summary>
    ''' Days from S to E counting both ends, so one day when they are equal.
    ''' </summary>
    Public Function Compare_Date(ByVal S As Date, ByVal E As Date) As Integer
        Return CInt(DateDiff(DateInterval.Day, S.Date, E.Date)) + 1
    End Function

    ''' <summary>
    ''' Money to whole baht: satang 0-49 are dropped, 50-99 round up to the next baht.
    ''' </summary>
    Public Function Cut_Money0_49_0_50up100(ByVal Money As Double) As Double
        Return Math.Round(Money, 0, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>
    ''' The binary digits of N, most significant first, e.g. 5 gives "101".
    ''' </summary>
    Public Function DecToBin(ByVal N As Long) As String
        If N <= 0 Then Return "0"
        Return Convert.ToString(N, 2)
    End Function

    ''' <summary>
    ''' Switches the thread to English (Gregorian) formats, e.g. before an export or a process run;
    ''' ckTh switches back to Thai. Times keep the 24-hour pattern the program starts with, and years
    ''' stay Gregorian in both: a table keeps the culture it was made in, and reads the date filters
    ''' written in the other.
    ''' </summary>
    Public Sub ckTE()
        SetCulture("en-US")
    End Sub

    Public Sub ckTh()
        SetCulture("th-TH")
    End Sub

    Private Sub SetCulture(ByVal Name As String)
        Dim C As New CultureInfo(Name)
        If Not TypeOf C.DateTimeFormat.Calendar Is GregorianCalendar Then
            ' Mono's th-TH takes no other calendar than the Buddhist one: its names and date patterns on Gregorian years
            Dim T As DateTimeFormatInfo = C.DateTimeFormat
            Dim G As DateTimeFormatInfo = CType(CIEn.DateTimeFormat.Clone(), DateTimeFormatInfo)
            G.MonthNames = T.MonthNames : G.AbbreviatedMonthNames = T.AbbreviatedMonthNames
            G.MonthGenitiveNames = T.MonthGenitiveNames : G.AbbreviatedMonthGenitiveNames = T.AbbreviatedMonthGenitiveNames
            G.DayNames = T.DayNames : G.AbbreviatedDayNames = T.AbbreviatedDayNames
            G.ShortDatePattern = T.ShortDatePattern : G.LongDatePattern = T.LongDatePattern
            C.DateTimeFormat = G
        End If
        C.DateTimeFormat.ShortTimePattern = "HH:mm:ss"
        C.DateTimeFormat.LongTimePattern = "HH:mm:ss"
        System.Threading.Thread.CurrentThread.CurrentCulture = C
    End Sub

End Module
