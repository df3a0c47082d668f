Option Explicit On
Imports System.Data
Imports System.Data.SqlClient
Imports Utility.Utility
Module M_CalLeavBreak
    ''' <summary>
    ''' Trả lại giờ phép do xử lý thêm phần đã giao ca
    ''' </summary>
    ''' <param name="dateLeave">Ngày bắt đầu</param>
    ''' <param name="timeS">Giờ bắt đầu</param>
    ''' <param name="timeE">Giờ kết thúc</param>
    Public Function getTotalTime(ByVal xPersonID As Integer, ByVal dateLeave As Date, ByVal timeS As String, ByVal timeE As String) As String
        Dim lsType As String = "1"
        Dim nBreak As Integer = 0
        Dim dateS = dateLeave.AddMinutes(TimeHM_ToInt(timeS))
        Dim dateE = dateLeave.AddMinutes(TimeHM_ToInt(timeE))
        Dim DateBreakS, DateBreakE, DateNew As Date
        Dim dtb As DataTable
        Dim cnn As New connExecute("")

        ' Looks up the shift code for the person on dateS's day from that month's TAM_Work row, in
        ' column DS plus the day number, and falls back to the person's shift template when that
        ' is null or empty.
        Dim codeShift =
       cnn.ExecuteScalar(String.Format("declare @s varchar(100);declare @ckh as varchar(1);
SELECT @s=DS{1},@ckh=ckh{1} FROM TAM_Work Where PersonID={0} and work_Month={2} and Work_Year={3} 
   if (@s is null) or (@s='')  begin 
     SELECT @s=DS{1},@ckh=ckh{1} FROM TAM_ShifttemplateDetail Where ID_Shifttemplate= 
         (SELECT ID_Shifttemplate FROM TAP_DataTime Where PersonID={0}) 
     and work_Month={2} and Work_Year={3} 
   end; 
select @s as ShiftCode ",
                             xPersonID, dateS.Day, dateS.Month,
                             dateS.Year
                             ), Nothing)

        ' Quotes in the shift code are doubled before it goes into the literal; the shift row is
        ' matched within the person's company.
        dtb = cnn.GetDataTable(
       String.Format("select total_break,Total_TimeinShift,TimeBreak_S,TimeBreak_E,shift_type from TAM_Shift where Shift_Code = '{1}' and TAM_Shift.ID_Company=(select CompanyID from pnt_person where PersonID={0})", xPersonID, Replace(codeShift & "", "'", "''")), Nothing, CommandBehavior.Default)

        ' If no shift row is found, this Try ends quietly and leaves nBreak at 0, the break bounds
        ' at Date.MinValue and lsType at "1", so no break is deducted.
        Try
            'Lay thong tin khung gio bat dau den ket thuc
            Dim dr = dtb.Rows(0)

            nBreak = TimeHM_ToInt(dr("total_break") & "")
            DateBreakS = dateLeave.AddMinutes(TimeHM_ToInt(dr("TimeBreak_S") & ""))
            DateBreakE = dateLeave.AddMinutes(TimeHM_ToInt(dr("TimeBreak_E") & ""))
            Try
                If dr("shift_type") = False Then
                    lsType = "0"
                Else
                    lsType = "1"
                End If
            Catch ex As Exception
                lsType = "1"
            End Try
        Catch ex As Exception

        End Try
        ' An end time earlier than the start time is a span crossing midnight: timeS "22:00" and
        ' timeE "06:00" give 480 minutes, returned as "08:00".
        If dateS > dateE Then
            dateE = dateE.AddDays(1)
        End If
        DateNew = dateLeave.Date

        ' The raw span is fixed here, before any break adjustment, and is formatted as a clock
        ' time, so a span of 24 hours or more would wrap.
        DateNew = DateNew.AddMinutes(dateE.Subtract(dateS).TotalMinutes)

        ' Shift type "0" returns the raw span with no break deducted.
        If lsType = "0" Then
            Return DateNew.ToString("HH:mm")
        End If

        If nBreak <> 0 Then
            If DateBreakS <> Date.MinValue OrElse DateBreakS <> Date.MinValue Then
                Try
                    If DateBreakS > DateBreakE Then
                        DateBreakE = DateBreakE.AddDays(1)
                    End If
                    ' A start or end that falls inside the break is moved to the break edge only
                    ' to test coverage. With a break of 12:00-13:00 and total_break "1:00", leave
                    ' from 08:00 to 12:30 moves the end to 13:00, so 60 minutes come off 04:30,
                    ' giving "03:30".
                    If dateS > DateBreakS AndAlso dateS < DateBreakE Then
                        dateS = DateBreakS
                    End If
                    If dateE > DateBreakS AndAlso dateE < DateBreakE Then
                        dateE = DateBreakE
                    End If
                    If (dateS <= DateBreakS AndAlso DateBreakE <= dateE) Then
                        DateNew = DateNew.AddMinutes(nBreak * -1)
                    End If

                Catch ex As Exception

                End Try
            End If
        End If

        Return DateNew.ToString("HH:mm")

    End Function

    Private Function TimeHM_ToInt(ByVal xHM As String) As Integer
        ' Empty or zero input gives 0. Otherwise hours times 60 plus minutes, and the minutes are
        ' right-padded: "7:3" gives 7*60+30 = 450, and "8" gives 480.
        If Val(Replace(xHM, ":", "")) = 0 Then Return 0
        Dim xtemp As Object() = xHM.Split(":")
        Try

            If xtemp.Length = 1 Then
                Return CInt(xtemp(0).Trim) * 60
            Else

                Return CInt(xtemp(0).Trim) * 60 + CInt(xtemp(1).Trim.PadRight(2, "0"))
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
End Module
