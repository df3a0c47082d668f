''' <summary>
''' Computes a prorated summer-leave entitlement for one employee. CalSummer_LORBETOR reads the
''' company's summerClass setting. It then loads either a per-class config row, keyed by an employee
''' attribute taken from dr, or the company-wide TAM_ConfigSummer row. It scans that row's twelve
''' SumN range entries against the service length between Tstart and Dcut, scales the matching
''' annual amount by CountM twelfths, and passes it to Cut_0_49_0_50 to round down to a whole or
''' half unit. Database errors are swallowed and leave the amount at 0.
''' </summary>
Public Class lorbetor_SummerSup
    Public Function CalSummer_LORBETOR(ByVal tmpID As String, ByVal Tstart As Date, ByVal S_Pass As Date, ByVal Dcut As Date, ByVal CountM As Integer, ByVal dr As DataRow) As Double
        Dim FlagSM As String
        Dim iSM As Double
        Dim S() As String
        Dim i As Integer
        Dim EndofM As Double
        Dim TotalMonths As Integer
        Dim ds As DataSet = New DataSet
        Dim MyD As Mydata = New Mydata(adoConn, "", "")
        TotalMonths = 0
        CalSummer_LORBETOR = 0
        ' DateDiff by Year counts calendar-year boundaries crossed, so despite its name
        ' TotalMonths holds years, and the ranges below are compared against that.
        TotalMonths = CInt(DateDiff(DateInterval.Year, Tstart.Date, Dcut.Date))
        If CountM <= 0 Then CountM = 0
        Dim SchoolBreakIn As String
        Dim SummerClass As Integer
        SchoolBreakIn = ""
        SummerClass = 0
        FlagSM = ""
        'Lay Summer Class trong he thong
        Try
            'lay Nghi He trong he thong
            sqlStr = "Select  summerClass  FROM    TAM_SETUPCompany  Where   ID_Company= " & LoginTime.ID_Company
            MyD.GetDataset(ds, sqlStr, "ShiftClass", False)
            If ds.Tables("ShiftClass").Rows.Count > 0 Then
                SummerClass = CInt(Val(ds.Tables("ShiftClass").Rows(0).Item("summerClass") & ""))
            End If
        Catch ex As Exception
        End Try
        EndofM = 0
        If SummerClass > 0 Then
            Try
                ' SummerClass chooses which column of dr identifies the employee's class, and
                ' values outside 1 to 9 leave iSM at 0.
                Select Case SummerClass
                    Case 1
                        iSM = dr("Cmb1ID")
                    Case 2
                        iSM = dr("Cmb2ID")
                    Case 3
                        iSM = dr("Cmb3ID")
                    Case 4
                        iSM = dr("Cmb4ID")
                    Case 5
                        iSM = dr("Cmb5ID")
                    Case 6
                        iSM = dr("Cmb6ID")
                    Case 7
                        iSM = dr("EmpTypeID")
                    Case 8
                        iSM = dr("LevelID")
                    Case 9
                        iSM = dr("PositionID")
                End Select
            Catch ex As Exception
            End Try
            Try
                ds.Tables("TAM_ConfigSummerClass").Clear()
            Catch ex As Exception
            End Try
            Try

                sqlStr = "Select * FROM TAM_ConfigSummerClass Where ID_Company= " & LoginTime.ID_Company & " and ID_Class=" & iSM
                MyD.GetDataset(ds, sqlStr, "TAM_ConfigSummerClass", False)
                'Cat chuoi cau hinh
                For i = 1 To 12
                    ' Each SumN holds "from,to,amount", and the first entry with from <=
                    ' TotalMonths < to wins. A missing row or an entry with fewer than three parts
                    ' throws, is caught, and leaves EndofM at 0.
                    S = Split(ds.Tables("TAM_ConfigSummerClass").Rows(0).Item("Sum" & i), ",")
                    If TotalMonths >= Val(S(0)) And TotalMonths < Val(S(1)) Then
                        EndofM = Val(S(2))
                        Exit For
                    End If
                Next
            Catch ex As Exception

            End Try
        Else
            Try
                ds.Tables("SummerClass").Clear()
            Catch ex As Exception

            End Try
            Try

                sqlStr = "Select * FROM TAM_ConfigSummer  Where  ID_Company = " & LoginTime.ID_Company
                MyD.GetDataset(ds, sqlStr, "SummerClass", False)
            Catch ex As Exception
            End Try

            If ds.Tables("SummerClass") IsNot Nothing AndAlso ds.Tables("SummerClass").Rows.Count > 0 Then
                'Cat chuoi cau hinh
                For i = 1 To 12
                    S = Split(ds.Tables("SummerClass").Rows(0).Item("Sum" & i) & "", ",")
                    ' The UBound check skips entries with fewer than three parts instead of
                    ' throwing, so later entries are still tried.
                    If UBound(S) >= 2 AndAlso (TotalMonths >= Val(S(0)) And TotalMonths < Val(S(1))) Then
                        EndofM = Val(S(2))
                        Exit For
                    End If
                Next
            End If
        End If
        ' For example, an annual amount of 12 with CountM 5 gives 12 / 12 * 5 = 5.
        EndofM = EndofM / 12 * CountM
        CalSummer_LORBETOR = Cut_0_49_0_50(EndofM)
    End Function

    Public Function Cut_0_49_0_50(ByVal caseB As Double) As Double
        Dim b1, b2 As Double
        Try
            ' b1 keeps whole units and b2 the hundredths, so 2.75 gives 2 and 75, which returns
            ' 2.5, while 2.3 returns 2.
            b1 = CLng(Fix(caseB * 100)) \ 100
            b2 = caseB * 100 Mod 100
            If b2 >= 0 And b2 < 50 Then
                Cut_0_49_0_50 = b1
            Else
                Cut_0_49_0_50 = b1 + 0.5
            End If
        Catch ex As Exception
        End Try
    End Function
End Class
