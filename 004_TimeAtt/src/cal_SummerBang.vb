' Computes a prorated summer amount for the year up to a cut-off date. It measures seniority as
' year boundaries from Tstart to Dcut and counts months from Tstart's month through Dcut's month.
' It then reads a twelve-slot band table, either per class when the company setup names a summer
' class or company-wide otherwise. The matching band's yearly value is scaled by months over
' twelve and multiplied by HP.
Imports System.Data.SqlClient
Imports System.Math
Imports TORTEZADatabase.clsData

Module cal_SummerBang
    Function CalSummer_Bang(ByVal tmpID As String, ByVal Tstart As Date, ByVal S_Pass As Date, ByVal HP As Integer, ByVal Dcut As Date, ByVal type_case As Integer, ByVal dr As DataRow) As Integer

        Dim St1() As String
        Dim i, K, Number_Year, countMonth As Integer
        Dim LbByte1 As Double
        Dim msData As New DataSet
        Dim db As New Mydata(adoConn, "", "")
        Number_Year = 0
        K = 0
        'So nam
        Number_Year = DateDiff(DateInterval.Year, Tstart.Date, Dcut.Date)
        countMonth = 0
        ' Months from Tstart's month through Dcut's month inclusive, ignoring years: March to
        ' August gives 8 - (3 - 1) = 6. A start month later than the cut-off month gives zero or
        ' less, which is clamped to 0.
        countMonth = Dcut.Date.Month - (Tstart.Date.Month - 1)
        If countMonth <= 0 Then
            countMonth = 0
        End If
        Dim codeShift As String = ""
        Dim ShiftCls As Integer = 0
        Dim ValueSummer As String = ""
        sqlStr = "Select  summerClass " &
            " FROM    TAM_SETUPCompany  Where   ID_Company= " & LoginTime.ID_Company
        db.GetDataset(msData, sqlStr, "ShiftClass", False)
        If msData.Tables("ShiftClass").Rows.Count > 0 Then
            ' Joining with empty text before Val turns a null or nonnumeric setting into 0, which
            ' selects the company-wide branch.
            ShiftCls = Val(msData.Tables("ShiftClass").Rows(0)("summerClass") & "")
        End If

        Dim LbByte2 As Double = 0

        If ShiftCls > 0 Then
            Try
                ' The setting picks which column of dr holds the class id. A null value or a
                ' setting above 9 leaves LbByte1 at 0, because any error is swallowed.
                Select Case ShiftCls
                    Case 1
                        LbByte1 = dr("Cmb1ID")
                    Case 2
                        LbByte1 = dr("Cmb2ID")
                    Case 3
                        LbByte1 = dr("Cmb3ID")
                    Case 4
                        LbByte1 = dr("Cmb4ID")
                    Case 5
                        LbByte1 = dr("Cmb5ID")
                    Case 6
                        LbByte1 = dr("Cmb6ID")
                    Case 7
                        LbByte1 = dr("EmpTypeID")
                    Case 8
                        LbByte1 = dr("LevelID")
                    Case 9
                        LbByte1 = dr("PositionID")
                End Select
            Catch ex As Exception

            End Try
            Try
                msData.Tables("TAM_ConfigSummerClass").Clear()
            Catch ex As Exception

            End Try

            Try

                sqlStr = "Select * FROM TAM_ConfigSummerClass Where ID_Company= " & LoginTime.ID_Company & " and ID_Class=" & LbByte1
                db.GetDataset(msData, sqlStr, "TAM_ConfigSummerClass", False)

                For i = 1 To 12
                    ' Each Sum column is a comma list: lower year bound, exclusive upper year
                    ' bound, then values. Only row 0 is read, and a missing row or a short list
                    ' falls into the Catch with LbByte2 left at 0.
                    St1 = Split(msData.Tables("TAM_ConfigSummerClass").Rows(0)("Sum" & i), ",")
                    If Number_Year >= Val(St1(0)) And Number_Year < Val(St1(1)) Then
                        ' In a band's first year the value is picked by month count, so countMonth
                        ' 6 reads St1(7). Later years in the band use St1(2).
                        If Number_Year = Val(St1(0)) Then
                            LbByte2 = Val(St1(1 + (countMonth)))
                            Exit For
                        Else
                            LbByte2 = Val(St1(2))
                            Exit For
                        End If
                    End If
                Next i
            Catch ex As Exception

            End Try
        Else
            Try
                msData.Tables("SummerClass").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "Select * FROM TAM_ConfigSummer  Where  ID_Company = " & LoginTime.ID_Company
            db.GetDataset(msData, sqlStr, "SummerClass", False)


            If msData.Tables("SummerClass").Rows.Count > 0 Then

                For i = 1 To 12
                    St1 = Split(msData.Tables("SummerClass").Rows(0)("Sum" & i) & "", ",")

                    ' The UBound check makes sure the two bounds and the later-year value exist
                    ' before they are read.
                    If UBound(St1) >= 2 AndAlso (Number_Year >= Val(St1(0)) And Number_Year < Val(St1(1))) Then
                        If Number_Year = Val(St1(0)) Then
                            LbByte2 = Val(St1(1 + (countMonth)))
                            Exit For
                        Else
                            LbByte2 = Val(St1(2))
                            Exit For
                        End If
                    End If
                Next i


            End If
        End If
        ' Prorates the yearly value by months: 10 with countMonth 6 gives 10 / 12 * 6 = 5.
        LbByte2 = (LbByte2 / 12) * countMonth
        ' Assigning the Double product to an Integer rounds it, with halves going to the even
        ' number: 5 * 8 gives 40, while 2.5 would give 2.
        K = LbByte2 * HP

        CalSummer_Bang = K

    End Function
End Module
