' Returns one employee's allowance amount for the period from Tstart to Dcut. It reads the
' company's summerClass setting. If that value is above zero, it takes a class ID from the
' matching column of dr and reads age bands from TAM_ConfigSummerClass; otherwise it reads them
' from TAM_ConfigSummer. The yearly amount comes from the first of the twelve Sum columns whose
' band contains the employee's Age_, and it is then prorated by month count. Lookup errors are
' absorbed, which leaves the yearly amount at zero.
Imports System.Data
Public Class lorbetor_SummeStar


    Public Function CalSummer_LORBETOR(ByVal tmpID As String, ByVal Tstart As Date, ByVal S_Pass As Date, ByVal Dcut As Date, ByVal dr As DataRow) As Double
        Dim tmpArr() As String
        Dim summerVal As Double = 0
        Dim t As Double
        Dim Tsum As DataSet = New DataSet
        Dim CmdTemp As String
        Dim tAge As Double
        Dim dx As New Mydata(adoConn, "", "")
        Dim Lstart As Date

        Dim Ttemp1 As String = ""
        Dim summerClass As Integer = 0
        Dim ClassID As Double

        CmdTemp = ""
        Dim i As Integer
        'Load Summer Class for Company
        Try
            sqlStr = "Select  summerClass  FROM    TAM_SETUPCompany  Where   ID_Company= " & LoginTime.ID_Company
            dx.GetDataset(Tsum, sqlStr, "ShiftClass", False)
            If Tsum.Tables("ShiftClass").Rows.Count > 0 Then
                ' Appending "" turns a DBNull into an empty string, which Val reads as 0 and which
                ' selects the company-wide branch below.
                summerClass = Val(Tsum.Tables("ShiftClass").Rows(0).Item("summerClass") & "")
            End If

        Catch ex As Exception

        End Try
        Dim tSummer As String
        Dim Total As Double = 0
        Dim sumperyear As Double = 0

        If summerClass > 0 Then
            Try
                ' Only values 1 to 9 assign a column, and a missing column throws into the empty
                ' Catch; in either case ClassID stays 0.
                Select Case summerClass
                    Case 1
                        ClassID = dr("Cmb1ID")
                    Case 2
                        ClassID = dr("Cmb2ID")
                    Case 3
                        ClassID = dr("Cmb3ID")
                    Case 4
                        ClassID = dr("Cmb4ID")
                    Case 5
                        ClassID = dr("Cmb5ID")
                    Case 6
                        ClassID = dr("Cmb6ID")
                    Case 7
                        ClassID = dr("EmpTypeID")
                    Case 8
                        ClassID = dr("LevelID")
                    Case 9
                        ClassID = dr("PositionID")
                End Select
            Catch ex As Exception

            End Try

            Try
                Tsum.Tables("TAM_ConfigSummerClass").Clear()
            Catch ex As Exception

            End Try
            Try
                sqlStr = "Select * FROM TAM_ConfigSummerClass Where ID_Company= " & LoginTime.ID_Company & " and ID_Class=" & ClassID

                dx.GetDataset(Tsum, sqlStr, "TAM_ConfigSummerClass", False)
                For i = 1 To 12
                    ' Each Sum column holds "lower,upper,amount". For example, "1,3,6" with Age_ 2
                    ' gives a yearly amount of 6, because the lower bound is inclusive and the
                    ' upper bound exclusive. If no row matches the class, Rows(0) throws and the
                    ' amount stays 0.
                    tmpArr = Split(Tsum.Tables("TAM_ConfigSummerClass").Rows(0).Item("Sum" & i), ",")

                    If ((dr.Item("Age_") >= Val(tmpArr(0))) And (dr.Item("Age_") < Val(tmpArr(1)))) Then
                        sumperyear = Val(tmpArr(2))
                        Exit For
                    End If

                Next

            Catch ex As Exception

            End Try
        Else
            Try
                Tsum.Tables("SummerClass").Clear()
            Catch ex As Exception

            End Try
            Try
                sqlStr = "Select * FROM TAM_ConfigSummer  Where  ID_Company = " & LoginTime.ID_Company
                dx.GetDataset(Tsum, sqlStr, "SummerClass", False)
            Catch ex As Exception

            End Try

            If Tsum.Tables.Contains("SummerClass") AndAlso Tsum.Tables("SummerClass").Rows.Count > 0 Then
                For i = 1 To 12
                    tmpArr = Split(Tsum.Tables("SummerClass").Rows(0).Item("Sum" & i) & "", ",")

                    ' The UBound guard skips entries with fewer than three parts, so one bad
                    ' column does not stop the scan.
                    If UBound(tmpArr) >= 2 AndAlso ((dr.Item("Age_") >= Val(tmpArr(0))) And (dr.Item("Age_") < Val(tmpArr(1)))) Then
                        sumperyear = Val(tmpArr(2))
                        Exit For
                    End If


                Next
            End If
        End If
        ' Months are counted inclusively. A start in March and a cut in August of the same year
        ' give 5+1=6 months, and a yearly amount of 12 yields 12/12*6=6.
        If (DateDiff(DateInterval.Month, Tstart, Dcut) + 1) / 12 <= 1 Then

            If Tstart.Year = Dcut.Year Then
                summerVal = Math.Max(0, ((sumperyear / 12)) * (DateDiff(DateInterval.Month, Tstart, Dcut) + 1)) ' ตารางเมื่อน 

            Else
                ' When the period crosses a year boundary, only months from January of the cut
                ' year count. A start in October and a cut in March give 3 months.
                Lstart = New Date(Dcut.Year, 1, 1)
                summerVal = ((sumperyear / 12)) * (DateDiff(DateInterval.Month, Lstart, Dcut) + 1) ' ตารางเมื่อน 
            End If

        Else
            ' Periods longer than twelve months receive the full yearly amount.
            summerVal = sumperyear
        End If

        Return summerVal


    End Function

End Class
