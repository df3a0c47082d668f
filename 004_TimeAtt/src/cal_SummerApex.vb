''' <summary>
''' Computes a leave-style entitlement from a company's summer configuration row, returned as an
''' Integer scaled by HP. Each of the twelve "SumN" columns holds a comma-separated "from,to,amount"
''' bracket, and the first bracket whose from is at most, and whose to is above, the calendar years
''' between Tstart and Dcut supplies the amount. Every calculation loads that row into a new DataSet
''' through Mydata on adoConn, using a query held in sqlStr. CalSummer_Apex and CalSummer_Asia
''' prorate that amount by months and round it with Cut_0_49_0_50. CalSummer_ApexNEW prorates
''' without rounding.
''' </summary>
Module cal_SummerApex
   ''' <summary>
   ''' Leaving through Exit Function returns 0. With type_case 0, that happens when S_Pass falls
   ''' after Dcut or in the same month and year as Dcut.
   ''' </summary>
   Public Function CalSummer_Apex(ByVal tmpID As String, ByVal Tstart As Date, ByVal S_Pass As Date, ByVal IDClass As Integer, ByVal HP As Integer, ByVal Dcut As Date, ByVal type_case As Integer) As Integer
      Dim Year_Apex, OT_SummerApex, Month_Apex As Integer
      Dim ds As New DataSet
      Dim Mydt As New Mydata(adoConn, "", "")
      Year_Apex = 0
      OT_SummerApex = 0

      If type_case = 0 Then
            If (S_Pass.Date > Dcut.Date) Or (S_Pass.Date.Month = Dcut.Date.Month And S_Pass.Date.Year = Dcut.Date.Year) Then Exit Function
      End If

      ' DateDiff by Year counts calendar-year boundaries, not full anniversaries. For example, a
      ' start on 31 December and a cut on the next 1 January gives 1.
      Year_Apex = DateDiff(DateInterval.Year, Tstart.Date, Dcut.Date)
        Month_Apex = 0
        ' Counts the remaining months of the starting year, and a start on or before the 15th
        ' includes its own month. A start on the 10th of month 3 gives 10, and a start on the 20th
        ' gives 9.
        If Tstart.Date.Day <= 15 Then
            Month_Apex = 12 - (Tstart.Month - 1)
        Else
            Month_Apex = 12 - Tstart.Month
        End If
        If Month_Apex <= 0 Then Month_Apex = 0
        Try
            ds.Tables("SummerClass").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "Select * FROM TAM_ConfigSummerClass " & " Where " & " ID_Company = " & LoginTime.ID_Company & " and ID_Class = " & IDClass
        Mydt.GetDataset(ds, sqlStr, "SummerClass", False)
      Dim myarr1 As String()
      Dim i As Double = 0
      Dim j As Double = 0
      Dim k As Double = 0
      If ds.Tables("SummerClass").Rows.Count > 0 Then
         For y As Integer = 1 To 12
            ' Appending "" turns a DBNull column into an empty string, which splits into too few
            ' fields for the bracket test below.
            myarr1 = Split(ds.Tables("SummerClass").Rows(0)("Sum" & y) & "", ",")
            If y > 1 Then
               Dim myarr2 As String()
                ' j keeps the previous bracket's amount. It is used when the matched bracket
                ' begins exactly at Year_Apex but Dcut falls before this year's anniversary of
                ' Tstart.
                myarr2 = Split(ds.Tables("SummerClass").Rows(0)("Sum" & y - 1) & "", ",")
                If UBound(myarr2) >= 2 Then j = Val(myarr2(2))
            End If
            If UBound(myarr1) >= 2 AndAlso (Year_Apex >= Val(myarr1(0)) And Year_Apex < Val(myarr1(1))) Then
               ' The first bracket (y = 1) is prorated by Month_Apex when Year_Apex equals its
               ' lower bound, so amount 12 with Month_Apex 9 gives 9. Later brackets use either j
               ' or the full amount.
               If Year_Apex = Val(myarr1(0)) Then
                  i = CDbl(Val(myarr1(2)) / 12 * Month_Apex)
                  If y > 1 Then
                     If Dcut.Date < Tstart.Date.AddYears(Dcut.Year - Tstart.Date.Year) Then
                        i = j
                     Else
                            i = CDbl(Val(myarr1(2)))
                        End If
                  End If
               Else
                  i = CDbl(Val(myarr1(2)))
               End If
               Exit For
            End If
         Next
      End If
        ' In the start year, in the first year after Tstart, or when type_case is 1, the amount is
        ' spread over Dcut's month count and rounded. For example, 10 / 12 * 5 = 4.17 becomes 4.
        ' Otherwise the amount stays whole and unrounded.
        If Tstart.Date.Year = Dcut.Date.Year Or type_case = 1 Then
            i = Cut_0_49_0_50(i / 12 * Dcut.Month)
        ElseIf Dcut.Date < Tstart.Date.AddYears(1) Then
            i = Cut_0_49_0_50(i / 12 * Dcut.Month)
        End If
        ' Assigning a Double to an Integer result rounds to the nearest even number, so 4.5 * 1
        ' becomes 4.
        CalSummer_Apex = i * HP
   End Function

    Public Function CalSummer_ApexNEW(ByVal tmpID As String, ByVal Tstart As Date, ByVal S_Pass As Date, ByVal IDClass As Integer, ByVal HP As Integer, ByVal Dcut As Date, ByVal type_case As Integer) As Integer
        Dim Year_Apex, OT_SummerApex, Month_Apex As Integer
        Dim ds As New DataSet
        Dim Mydt As New Mydata(adoConn, "", "")
        Year_Apex = 0
        OT_SummerApex = 0

        If type_case = 0 Then
            If (S_Pass.Date > Dcut.Date) Or (S_Pass.Date.Month = Dcut.Date.Month And S_Pass.Date.Year = Dcut.Date.Year) Then Exit Function
        End If

        Year_Apex = DateDiff(DateInterval.Year, Tstart.Date, Dcut.Date)

        Month_Apex = 0
        ' Counts months from Tstart's month through Dcut's month, ignoring the day. Start month 4
        ' with cut month 9 gives 6, and a negative count is clamped to 0.
        Month_Apex = Dcut.Date.Month - (Tstart.Date.Month - 1)

        If Month_Apex <= 0 Then Month_Apex = 0
        Try
            ds.Tables("SummerClass").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "Select * FROM TAM_ConfigSummerClass " & " Where " & " ID_Company = " & LoginTime.ID_Company & " and ID_Class = " & IDClass
        Mydt.GetDataset(ds, sqlStr, "SummerClass", False)
        Dim myarr1 As String()
        Dim i As Double = 0
        If ds.Tables("SummerClass").Rows.Count > 0 Then
            For y As Integer = 1 To 12
                myarr1 = Split(ds.Tables("SummerClass").Rows(0)("Sum" & y) & "", ",")
                If UBound(myarr1) >= 2 AndAlso (Year_Apex >= Val(myarr1(0)) And Year_Apex < Val(myarr1(1))) Then
                    i = CDbl(Val(myarr1(2)))
                    Exit For
                End If
            Next
        End If
        ' The full bracket amount is always used here. It is prorated by Month_Apex with no half
        ' rounding.
        i = i / 12 * Month_Apex
        CalSummer_ApexNEW = i * HP
    End Function

   Public Function Cut_0_49_0_50(ByVal caseB As Double) As Double
      Dim a As Double
      Dim b As Double
        Try
            ' Keeps the whole part of the value. Fix runs first so that the integer division by
            ' 100 sees an integral value.
            a = Fix(caseB * 100) \ 100
            b = caseB * 100 Mod 100
            ' The hundredths decide the rounding. 4.75 gives a = 4 and b = 75, and the result is
            ' 4.5, while 4.30 gives 4.
            If b >= 0 And b < 50 Then
                Cut_0_49_0_50 = a
            Else
                Cut_0_49_0_50 = a + 0.5
            End If
        Catch ex As Exception
            ' No value has been assigned yet when an exception reaches this point, so the function
            ' returns 0.
            Cut_0_49_0_50 = Cut_0_49_0_50
        End Try
    End Function
    ''' <summary>
    ''' Reads the company-wide TAM_ConfigSummer row, not a per-class row, so IDClass is not used in
    ''' the query. The function returns 0 if S_Pass falls after Dcut, or in Dcut's month on or after
    ''' the 16th.
    ''' </summary>
    Public Function CalSummer_Asia(ByVal tmpID As String, ByVal Tstart As Date, ByVal S_Pass As Date, ByVal IDClass As Integer, ByVal HP As Integer, ByVal Dcut As Date, ByVal Case_P As Integer) As Integer
        Dim Year_Apex, OT_SummerApex, Month_Apex As Integer
        Dim ds As New DataSet
        Dim Mydt As New Mydata(adoConn, "", "")
        Year_Apex = 0
        OT_SummerApex = 0


        If (S_Pass.Date > Dcut.Date) Then Exit Function
        If (S_Pass.Date.Month = Dcut.Date.Month And S_Pass.Date.Year = Dcut.Date.Year And S_Pass.Date.Day >= 16) Then Exit Function


        Year_Apex = DateDiff(DateInterval.Year, Tstart.Date, Dcut.Date)
        Month_Apex = 0
        If Tstart.Date.Day <= 15 Then
            Month_Apex = 12 - (Tstart.Month - 1)
        Else
            Month_Apex = 12 - Tstart.Month
        End If
        If Month_Apex <= 0 Then Month_Apex = 0
        Try
            ds.Tables("SummerClass").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "Select * FROM TAM_ConfigSummer " & " Where " & " ID_Company = " & LoginTime.ID_Company
        Mydt.GetDataset(ds, sqlStr, "SummerClass", False)
        Dim myarr1 As String()
        Dim i As Double = 0
        Dim j As Double = 0
        Dim k As Double = 0
        If ds.Tables("SummerClass").Rows.Count > 0 Then
            For y As Integer = 1 To 12
                myarr1 = Split(ds.Tables("SummerClass").Rows(0)("Sum" & y) & "", ",")
                If y > 1 Then
                    Dim myarr2 As String()
                    myarr2 = Split(ds.Tables("SummerClass").Rows(0)("Sum" & y - 1) & "", ",")
                    If UBound(myarr2) >= 2 Then j = Val(myarr2(2))
                End If
                If UBound(myarr1) >= 2 AndAlso (Year_Apex >= Val(myarr1(0)) And Year_Apex < Val(myarr1(1))) Then
                    If Year_Apex = Val(myarr1(0)) Then
                        i = CDbl(Val(myarr1(2)) / 12 * Month_Apex)
                        If y > 1 Then
                            If Dcut.Date < Tstart.Date.AddYears(Dcut.Year - Tstart.Date.Year) Then
                                i = j
                            Else
                                i = CDbl(Val(myarr1(2)))
                            End If
                        End If
                    Else
                        i = CDbl(Val(myarr1(2)))
                    End If
                    Exit For
                End If
            Next
        End If
        ' With Case_P 1 the amount is prorated through Dcut's month. Otherwise it stops at the
        ' month before, so a cut in month 1 yields 0.
        If Case_P = 1 Then
            i = Cut_0_49_0_50(i / 12 * Dcut.Month)
        Else
            i = Cut_0_49_0_50(i / 12 * (Dcut.Month - 1))
        End If
        CalSummer_Asia = i * HP
    End Function
End Module
