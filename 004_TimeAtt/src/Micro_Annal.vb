''' <summary>
''' Works out a yearly leave entitlement and rounds day counts to half days. CalSummer_ turns the
''' months from Tstart to Dcut into whole years and leaves that count in AgeY. It then looks the
''' years up in the company's TAM_ConfigSummer brackets and returns 0 when no row or bracket
''' matches. Cut_0_49_0_50 rounds a day count down to a whole or half day.
''' </summary>
Public Class Micro_Annal
    Public AgeY As Integer
    Public Function CalSummer_(ByVal tmpID As String, ByVal Tstart As DateTime, ByVal S_Pass As DateTime, ByVal Dcut As DateTime) As Integer
        Dim ds As New DataSet
        Dim da As New Mydata(adoConn)
        Dim tmpItem() As String
        AgeY = 0
        Dim Cal_m As Integer = 0
        ' DateDiff counts month boundaries crossed, so 10 Mar 2015 to 1 Feb 2018 gives 35 months,
        ' and 35 \ 12 makes AgeY 2.
        Cal_m = DateDiff(DateInterval.Month, Tstart.Date, Dcut.Date)
        AgeY = Cal_m \ 12
        Try
            ds.Tables("SummerClass").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "Select * FROM TAM_ConfigSummer  Where  ID_Company = " & LoginTime.ID_Company
        da.GetDataset(ds, sqlStr, "SummerClass")
        Dim vacationDays As Double = 0
        If ds.Tables("SummerClass").Rows.Count > 0 Then
            For i As Integer = 1 To 12
                tmpItem = Split(ds.Tables("SummerClass").Rows(0).Item("Sum" & i) & "", ",")
                ' Sum1 to Sum12 each hold "min,max,days", with the lower bound inclusive and the
                ' upper exclusive, so "1,3,6" matches AgeY 2 and yields 6; entries with fewer than
                ' three parts, including nulls, are skipped, and the first match wins.
                If UBound(tmpItem) >= 2 AndAlso (AgeY >= Val(tmpItem(0)) And AgeY < Val(tmpItem(1))) Then
                    vacationDays = Val(tmpItem(2))
                    Exit For
                End If
            Next
        End If
        Return vacationDays
    End Function
    Public Function Cut_0_49_0_50(ByVal caseB As Double) As Double
        Dim wholePart, hundredths As Double
        Dim rounded As Double
        Cut_0_49_0_50 = 0
        Try
            ' For 3.75, 375 \ 100 gives 3 and 375 Mod 100 gives 75, so the result is 3.5; 2.30
            ' gives 2.
            wholePart = Fix(caseB * 100) \ 100
            hundredths = (caseB * 100) Mod 100

            If hundredths >= 0 And hundredths < 50 Then
                rounded = wholePart
            Else
                rounded = wholePart + 0.5
            End If
            Cut_0_49_0_50 = rounded
        Catch ex As Exception
            Cut_0_49_0_50 = rounded
        End Try

    End Function
End Class
