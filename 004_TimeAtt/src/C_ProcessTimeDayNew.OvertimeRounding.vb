' Adjusts one day's overtime figures for the partial class. One helper rounds a minute count up to
' the next quarter hour. Another covers late arrivals and early leaves by moving minutes from the
' higher overtime buckets of Process_in_Day into OTH1. Two more replace an overtime value using
' 12-row range tables. Those lookups read class state (CutOT_A, CutOT_B, CutOTD, CutOT2D,
' drCutTime, drEmp, LoginTime), so the tables must be filled before any call. Option Compare Text
' makes every string test here case-insensitive, so "a" matches "A" and "hd" matches "HD".
Option Compare Text

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports C = TimeAtt.Common
Imports HT = TimeAtt.Class_HolidayWork
Imports System.Math

Partial Public Class C_ProcessTimeDayNew



  ''' <summary>
  ''' Rounds a minute count up to the next 15-minute mark while keeping whole hours unchanged.
  ''' </summary>
  Function Cut_OT_H_one(ByVal OT As Double) As Double
    Dim a As Double
    Dim s As Double
    ' The remainder past the last full hour picks the rounding step. For example, 100 gives s = 40
    ' and a = 60, so the result is 60 + 45 = 105. For 110, s = 50 becomes 60 and the result is
    ' 120.
    s = OT Mod 60
    a = OT - s
    If s = 0 Then Return OT
    Select Case s
      Case 1 To 15
        s = 15
      Case 16 To 30
        s = 30
      Case 31 To 45
        s = 45
      Case 46 To 59
        s = 60
      ' A negative OT gives a negative remainder that matches no range, so a + s returns OT as it
      ' was.
      Case Else
        ' ok
    End Select
    Return a + s
  End Function
  ''' <summary>
  ''' Relabels overtime rather than removing it, so the sum of OTH1 to OTH5 stays the same.
  ''' Process_in_Day's late and early totals must already be computed before this runs.
  ''' </summary>
  Sub Dec_OTMary()
    ' Giảm trừ ngày công từ tăng ca.
    ' chỉ dùng cho trường hợp đi trễ về sớm.
    Dim TotalMoi As Integer
    TotalMoi = Process_in_Day.Late_Total + Process_in_Day.LateBreak_Total + _
               Process_in_Day.Beforce_Total + Process_in_Day.BeforceBreak_Total

    ' With no late or early minutes, nothing moves.
    If TotalMoi <= 0 Then Exit Sub
    ' Buckets are drained in order OTH2, OTH3, OTH4, OTH5, stopping once the shortfall is covered.
    ' For example, with TotalMoi = 50, OTH2 = 30 and OTH3 = 40, OTH2 becomes 0 and OTH3 becomes
    ' 20, while OTH1 gains 50.
    If Process_in_Day.OTH2 > 0 Then
      If Process_in_Day.OTH2 >= TotalMoi Then    ' du 
        Process_in_Day.OTH1 += TotalMoi
        Process_in_Day.OTH2 -= TotalMoi
        Exit Sub
      Else
        Process_in_Day.OTH1 += Process_in_Day.OTH2
        TotalMoi -= Process_in_Day.OTH2
        Process_in_Day.OTH2 = 0
      End If
    End If
    If Process_in_Day.OTH3 > 0 Then
      If Process_in_Day.OTH3 >= TotalMoi Then    ' du 
        Process_in_Day.OTH1 += TotalMoi
        Process_in_Day.OTH3 -= TotalMoi
        Exit Sub
      Else
        Process_in_Day.OTH1 += Process_in_Day.OTH3
        TotalMoi -= Process_in_Day.OTH3
        Process_in_Day.OTH3 = 0
      End If
    End If
    If Process_in_Day.OTH4 > 0 Then
      If Process_in_Day.OTH4 >= TotalMoi Then    ' du 
        Process_in_Day.OTH1 += TotalMoi
        Process_in_Day.OTH4 -= TotalMoi
        Exit Sub
      Else
        Process_in_Day.OTH1 += Process_in_Day.OTH4
        TotalMoi -= Process_in_Day.OTH4
        Process_in_Day.OTH4 = 0
      End If
    End If
    ' If OTH5 cannot cover what remains, the rest of TotalMoi is simply dropped and no bucket goes
    ' negative.
    If Process_in_Day.OTH5 > 0 Then
      If Process_in_Day.OTH5 >= TotalMoi Then    ' du 
        Process_in_Day.OTH1 += TotalMoi
        Process_in_Day.OTH5 -= TotalMoi
        Exit Sub
      Else
        Process_in_Day.OTH1 += Process_in_Day.OTH5
        TotalMoi -= Process_in_Day.OTH5
        Process_in_Day.OTH5 = 0
      End If
    End If
  End Sub
  ''' <summary>
  ''' Swaps an overtime value for the replacement in the first matching row of table A or table B.
  ''' Each row holds lower bound, upper bound and replacement in columns 0, 1 and 2, and only rows 1
  ''' to 12 are read.
  ''' </summary>
  Function Cut_OTAB(ByVal CaseOT As Integer, ByVal AorB As String) As Integer
    Dim i As Integer
    ' Any value other than "A", in either case, uses table B.
    If AorB = "A" Then
      i = CaseOT
      Select Case i
        ' Cases are tested top down, so when ranges overlap the earlier row wins. Val turns a
        ' blank or non-numeric cell into 0.
        Case Val(CutOT_A(1)(0)) To Val(CutOT_A(1)(1))
          Return Val(CutOT_A(1)(2))
        Case Val(CutOT_A(2)(0)) To Val(CutOT_A(2)(1))
          Return Val(CutOT_A(2)(2))
        Case Val(CutOT_A(3)(0)) To Val(CutOT_A(3)(1))
          Return Val(CutOT_A(3)(2))
        Case Val(CutOT_A(4)(0)) To Val(CutOT_A(4)(1))
          Return Val(CutOT_A(4)(2))
        Case Val(CutOT_A(5)(0)) To Val(CutOT_A(5)(1))
          Return Val(CutOT_A(5)(2))
        Case Val(CutOT_A(6)(0)) To Val(CutOT_A(6)(1))
          Return Val(CutOT_A(6)(2))
        Case Val(CutOT_A(7)(0)) To Val(CutOT_A(7)(1))
          Return Val(CutOT_A(7)(2))
        Case Val(CutOT_A(8)(0)) To Val(CutOT_A(8)(1))
          Return Val(CutOT_A(8)(2))
        Case Val(CutOT_A(9)(0)) To Val(CutOT_A(9)(1))
          Return Val(CutOT_A(9)(2))
        Case Val(CutOT_A(10)(0)) To Val(CutOT_A(10)(1))
          Return Val(CutOT_A(10)(2))
        Case Val(CutOT_A(11)(0)) To Val(CutOT_A(11)(1))
          Return Val(CutOT_A(11)(2))
        Case Val(CutOT_A(12)(0)) To Val(CutOT_A(12)(1))
          Return Val(CutOT_A(12)(2))
        ' A value outside all twelve ranges is returned unchanged.
        Case Else
          ' ok
          Return CaseOT
      End Select
    Else
      i = CaseOT
      Select Case i
        Case Val(CutOT_B(1)(0)) To Val(CutOT_B(1)(1))
          Return Val(CutOT_B(1)(2))
        Case Val(CutOT_B(2)(0)) To Val(CutOT_B(2)(1))
          Return Val(CutOT_B(2)(2))
        Case Val(CutOT_B(3)(0)) To Val(CutOT_B(3)(1))
          Return Val(CutOT_B(3)(2))
        Case Val(CutOT_B(4)(0)) To Val(CutOT_B(4)(1))
          Return Val(CutOT_B(4)(2))
        Case Val(CutOT_B(5)(0)) To Val(CutOT_B(5)(1))
          Return Val(CutOT_B(5)(2))
        Case Val(CutOT_B(6)(0)) To Val(CutOT_B(6)(1))
          Return Val(CutOT_B(6)(2))
        Case Val(CutOT_B(7)(0)) To Val(CutOT_B(7)(1))
          Return Val(CutOT_B(7)(2))
        Case Val(CutOT_B(8)(0)) To Val(CutOT_B(8)(1))
          Return Val(CutOT_B(8)(2))
        Case Val(CutOT_B(9)(0)) To Val(CutOT_B(9)(1))
          Return Val(CutOT_B(9)(2))
        Case Val(CutOT_B(10)(0)) To Val(CutOT_B(10)(1))
          Return Val(CutOT_B(10)(2))
        Case Val(CutOT_B(11)(0)) To Val(CutOT_B(11)(1))
          Return Val(CutOT_B(11)(2))
        Case Val(CutOT_B(12)(0)) To Val(CutOT_B(12)(1))
          Return Val(CutOT_B(12)(2))
        Case Else
          ' ok
          Return CaseOT
      End Select
    End If
  End Function
  ''' <summary>
  ''' Looks up the replacement for an overtime value, but first applies early exits by process type
  ''' and per-type no-cut flags.
  ''' </summary>
  Function Cut_OT(ByVal CaseOT As Integer) As Integer
    ' cat ty le tang ca theo bang
    ' neu ngay tu debug thi bo qua function
    If LoginTime.TypeProcess = 165 And Trim(Process_in_Day.ShiftDay & "") <> "" Then  ' debug
      ' Appending "" turns a Nothing shift into an empty string, so the earlier Trim test guards
      ' Substring against a zero-length value.
      If (Process_in_Day.ShiftDay & "").Substring(0, 1) = "A" Then Return 0
    End If
    ' For process types 48 and 219, a set no-cut flag for the day's TypeOT skips the table. Other
    ' TypeOT values fall through to the lookup.
    If LoginTime.TypeProcess = 48 Or LoginTime.TypeProcess = 219 Then
      Select Case Process_in_Day.TypeOT
        Case "N"
          If drCutTime("CKNoCut_N") = True Then Return CaseOT
        Case "H"
          If drCutTime("CKNoCut_H") = True Then Return CaseOT
        Case "HD"
          If drCutTime("CKNoCut_HD") = True Then Return CaseOT
      End Select
    End If
    Dim TypeOTHour As Boolean
    Try
      ' Any exception while reading or comparing ck_typeOT, such as a missing column or a null
      ' value, defaults to the CutOTD table.
      If drEmp("ck_typeOT") = True Then TypeOTHour = True Else TypeOTHour = False
    Catch ex As Exception
      TypeOTHour = True
    End Try
    If TypeOTHour = True Then
      Dim i As Integer
      i = CaseOT
      Select Case i
        ' Uses the same row layout and top-down first-match rule as Cut_OTAB.
        Case Val(CutOTD(1)(0)) To Val(CutOTD(1)(1))
          Return Val(CutOTD(1)(2))
        Case Val(CutOTD(2)(0)) To Val(CutOTD(2)(1))
          Return Val(CutOTD(2)(2))
        Case Val(CutOTD(3)(0)) To Val(CutOTD(3)(1))
          Return Val(CutOTD(3)(2))
        Case Val(CutOTD(4)(0)) To Val(CutOTD(4)(1))
          Return Val(CutOTD(4)(2))
        Case Val(CutOTD(5)(0)) To Val(CutOTD(5)(1))
          Return Val(CutOTD(5)(2))
        Case Val(CutOTD(6)(0)) To Val(CutOTD(6)(1))
          Return Val(CutOTD(6)(2))
        Case Val(CutOTD(7)(0)) To Val(CutOTD(7)(1))
          Return Val(CutOTD(7)(2))
        Case Val(CutOTD(8)(0)) To Val(CutOTD(8)(1))
          Return Val(CutOTD(8)(2))
        Case Val(CutOTD(9)(0)) To Val(CutOTD(9)(1))
          Return Val(CutOTD(9)(2))
        Case Val(CutOTD(10)(0)) To Val(CutOTD(10)(1))
          Return Val(CutOTD(10)(2))
        Case Val(CutOTD(11)(0)) To Val(CutOTD(11)(1))
          Return Val(CutOTD(11)(2))
        Case Val(CutOTD(12)(0)) To Val(CutOTD(12)(1))
          Return Val(CutOTD(12)(2))
        Case Else
          ' ok
          Return CaseOT
      End Select
    Else
      Dim i As Integer
      i = CaseOT
      Select Case i
        ' This is the table used when the employee's ck_typeOT is false, with the same first-match
        ' rule. An unmatched value passes through as it was.
        Case Val(CutOT2D(1)(0)) To Val(CutOT2D(1)(1))
          Return Val(CutOT2D(1)(2))
        Case Val(CutOT2D(2)(0)) To Val(CutOT2D(2)(1))
          Return Val(CutOT2D(2)(2))
        Case Val(CutOT2D(3)(0)) To Val(CutOT2D(3)(1))
          Return Val(CutOT2D(3)(2))
        Case Val(CutOT2D(4)(0)) To Val(CutOT2D(4)(1))
          Return Val(CutOT2D(4)(2))
        Case Val(CutOT2D(5)(0)) To Val(CutOT2D(5)(1))
          Return Val(CutOT2D(5)(2))
        Case Val(CutOT2D(6)(0)) To Val(CutOT2D(6)(1))
          Return Val(CutOT2D(6)(2))
        Case Val(CutOT2D(7)(0)) To Val(CutOT2D(7)(1))
          Return Val(CutOT2D(7)(2))
        Case Val(CutOT2D(8)(0)) To Val(CutOT2D(8)(1))
          Return Val(CutOT2D(8)(2))
        Case Val(CutOT2D(9)(0)) To Val(CutOT2D(9)(1))
          Return Val(CutOT2D(9)(2))
        Case Val(CutOT2D(10)(0)) To Val(CutOT2D(10)(1))
          Return Val(CutOT2D(10)(2))
        Case Val(CutOT2D(11)(0)) To Val(CutOT2D(11)(1))
          Return Val(CutOT2D(11)(2))
        Case Val(CutOT2D(12)(0)) To Val(CutOT2D(12)(1))
          Return Val(CutOT2D(12)(2))
        Case Else
          ' ok
          Return CaseOT
      End Select
    End If
  End Function
End Class
