' Works out an employee's prorated summer-leave days for the start year. The whole-year difference
' between start date and cutoff picks a tier from twelve "Sum" columns, each holding
' "from,to,days". The company's summerClass setting decides the table: a non-zero value reads the
' class table keyed by a field of dr, and zero reads the company table. The days found are scaled
' by the share of the year left and rounded by Cut_0_49_0_50. Failed lookups are swallowed, which
' leaves the days at 0.
Imports System.Data.SqlClient
Public Class lorbetor_Summer
   
    Public Function CalSummer_LORBETOR(ByVal tmpID As String, ByVal Tstart As Date, ByVal S_Pass As Date, ByVal Dcut As Date, ByVal CountM As Integer, ByVal dr As DataRow) As Double
        Dim Total As Double, str_lv1() As String, M_Dif As Integer, j As Integer
        Dim M_Count As Integer, counttypeID As String = ""
        Dim ds As New DataSet, M_data As Mydata, countshift As Integer, shiftname As String = "", classID As Double

        M_data = New Mydata(adoConn, "", "")
        M_Dif = 0
        Total = 0
        ' Counts year boundaries crossed, not full years: a start in December 2020 and a cutoff in
        ' January 2021 gives 1.
        M_Dif = DateDiff(DateInterval.Year, Tstart.Date, Dcut.Date)

		If CountM <= 0 Then CountM = 0
        Dim DayValue As Double = 0

        shiftname = ""
		countshift = 0
		counttypeID = ""
		Try
			sqlStr = "Select  summerClass  FROM    TAM_SETUPCompany  Where   ID_Company= " & LoginTime.ID_Company
			M_data.GetDataset(ds, sqlStr, "ShiftClass", False)

			If ds.Tables("ShiftClass").Rows.Count > 0 Then
				' A missing or blank setting gives 0 here, which selects the company-wide table.
				countshift = Val(ds.Tables("ShiftClass").Rows(0).Item("summerClass") & "")
			End If

		Catch ex1 As Exception
		End Try

		DayValue = 0
		If countshift > 0 Then 
			Try
					' Settings 1 to 6 pick Cmb1ID to Cmb6ID, and 7, 8 and 9 pick EmpTypeID,
					' LevelID and PositionID. Any other value leaves classID at 0.
					Select Case countshift - 1
							Case 0
								classID = dr.Item("Cmb1ID")
							Case 1
								classID = dr.Item("Cmb2ID")
							Case 2
								classID = dr.Item("Cmb3ID")
							Case 3
								classID = dr.Item("Cmb4ID")
							Case 4
								classID = dr.Item("Cmb5ID")
							Case 5
								classID = dr.Item("Cmb6ID")
	                        Case 6
								classID = dr.Item("EmpTypeID")
							Case 7
								classID = dr.Item("LevelID")
							Case 8
								classID = dr.Item("PositionID")
						End Select 
			Catch ex As Exception
			End Try

			Try
				ds.Tables("TAM_ConfigSummerClass").Clear()
			Catch ex As Exception
			End Try

			Try
				sqlStr = "Select * FROM TAM_ConfigSummerClass Where ID_Company= " & LoginTime.ID_Company & " and ID_Class=" & classID
				M_data.GetDataset(ds, sqlStr, "TAM_ConfigSummerClass", False)

				For j = 1 To 12
					str_lv1 = Split(ds.Tables("TAM_ConfigSummerClass").Rows(0).Item("Sum" & j), ",")
					' An entry of "0,3,6" gives 6 days when M_Dif is 0, 1 or 2. The first matching
					' column wins.
					If M_Dif >= Val(str_lv1(0)) And (M_Dif < Val(str_lv1(1))) Then
						DayValue = Val(str_lv1(2))
						Exit For
					End If
				Next

			Catch ex As Exception
			End Try

		Else  'Sum1-Sum12
			Try
				ds.Tables("SummerClass").Clear()
			Catch ex As Exception
			End Try

			Try
				sqlStr = "Select * FROM TAM_ConfigSummer  Where  ID_Company = " & LoginTime.ID_Company
				M_data.GetDataset(ds, sqlStr, "SummerClass", False)
			Catch ex As Exception
			End Try
			If ds.Tables("SummerClass") IsNot Nothing AndAlso ds.Tables("SummerClass").Rows.Count > 0 Then
				For j = 1 To 12
					str_lv1 = Split(ds.Tables("SummerClass").Rows(0).Item("Sum" & j) & "", ",")
					' Entries with fewer than three parts are skipped.
					If UBound(str_lv1) >= 2 AndAlso (M_Dif >= Val(str_lv1(0)) And M_Dif < Val(str_lv1(1))) Then
						DayValue = Val(str_lv1(2))
						Exit For
					End If
				Next
			End If

		End If

        M_Count = 0
        ' Counts days inclusive to 31 December, so a start on 1 December gives 31.
        M_Count = DateDiff(DateInterval.Day, Tstart.Date, New Date(Tstart.Year, 12, 31)) + 1
        ' Always divides by 365, leap years included: 10 days times 31 over 365 gives about 0.849.
        DayValue = DayValue / 365 * M_Count

        Total = Cut_0_49_0_50(DayValue)
        Return Total
    End Function

    Function Cut_0_49_0_50(ByVal caseB As Double) As Double
        Dim SMS As Long = 0
		Try
			SMS = Fix(caseB * 100) \ 100
			' The fraction times 100: 0.849 gives 84.9, so the result is 1.
			Dim SMSb As Double = caseB * 100 Mod 100
			' The hundredths decide: 3.008 gives 3.5 and 3.6 gives 4. A whole number, 0 included,
			' stays as it is, also when the division leaves it a hair above (29 / 365 * 365).
			If Math.Round(SMSb, 6) = 0 Then
				Cut_0_49_0_50 = SMS
			ElseIf SMSb > 0 And SMSb < 50 Then
				Cut_0_49_0_50 = SMS + 0.5
			Else
				Cut_0_49_0_50 = SMS + 1
			End If
		Catch ex As Exception
			' On an error, returns whatever was last assigned, or 0 if nothing was.
			Cut_0_49_0_50 = Cut_0_49_0_50
		End Try
    End Function

End Class
