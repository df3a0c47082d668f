' Works out an employee's summer amount for the months up to a cut-off date, returned as an
' integer scaled by HP. A company setting decides where the rate table comes from. It is either a
' per-class config keyed by one ID column of the employee row dr, or a single company-wide config.
' Each config row holds twelve comma-separated bands, Sum1 to Sum12, scanned in order until one
' covers the service years. The yearly rate found is prorated by month, and any database or parse
' failure is swallowed, so the amount stays 0.
Imports System.Windows.Forms

Module Cal_ValviNiaSummer
    Function CalSummer_TordeRel(ByVal tmpID As String, _
                    ByVal Tstart As Date, _
                        ByVal S_Pass As Date, _
                        ByVal HP As Integer, ByVal Dcut As Date, ByVal type_case As Integer, ByVal dr As DataRow) As Integer
        Dim Mnd As Integer
        Dim m2 As Integer
        Dim Vsum As Double
        Dim Sch As String
        Dim Cls As Double
        Dim k As Integer
        Dim ds As New DataSet
        Dim da As New Mydata(adoConn, "", "")
        Dim I_M As Integer
        Mnd = 0
        CalSummer_TordeRel = 0
        ' DateDiff by year counts calendar-year boundaries crossed, not full years, so a start in
        ' Nov 2020 and a cut-off in Feb 2023 give 3.
        Mnd = DateDiff(DateInterval.Year, Tstart.Date, Dcut.Date)
        I_M = 0
        ' This counts months from the start month through the cut-off month, both included. A
        ' March start and a July cut-off give 7 - 2 = 5, and a cut-off month earlier than the
        ' start month is clamped to 0.
        I_M = Dcut.Date.Month - (Tstart.Date.Month - 1)
        If I_M <= 0 Then I_M = 0

        Sch = ""
        m2 = 0
        Dim st2 As String = ""
        Try

            sqlStr = "Select  summerClass  FROM    TAM_SETUPCompany  Where   ID_Company= " & LoginTime.ID_Company
            da.GetDataset(ds, sqlStr, "ShiftClass", False)
            If ds.Tables("ShiftClass").Rows.Count > 0 Then
                ' Val turns a blank or non-numeric setting into 0, which selects the company-wide
                ' table below.
                m2 = Val(ds.Tables("ShiftClass").Rows(0).Item("summerClass") & "")
            End If
        Catch ex As Exception

        End Try
        Vsum = 0.0
        If m2 > 0 Then
            Try
                ' Values 1 to 9 pick which employee grouping column supplies the class ID, and any
                ' other value leaves Cls at 0.
                Select Case m2
                    Case 1 'Class 1
                        Cls = dr("Cmb1ID")
                    Case 2 'Class 2
                        Cls = dr("Cmb2ID")
                    Case 3 'Class 3
                        Cls = dr("Cmb3ID")
                    Case 4 'Class 4
                        Cls = dr("Cmb4ID")
                    Case 5 'Class 5
                        Cls = dr("Cmb5ID")
                    Case 6 'Class 6
                        Cls = dr("Cmb6ID")
                    Case 7 'EmpType
                        Cls = dr("EmpTypeID")
                    Case 8 'Level
                        Cls = dr("LevelID")
                    Case 9 'Position
                        Cls = dr("PositionID")
                End Select
            Catch ex As Exception

            End Try
            Try
                ' Clear throws while the table does not yet exist in ds, so the Catch is left
                ' empty.
                ds.Tables("TAM_ConfigSummerClass").Clear()
            Catch ex As Exception

            End Try
            Try
                sqlStr = "Select * FROM TAM_ConfigSummerClass Where ID_Company= " & LoginTime.ID_Company & " and ID_Class=" & Cls
                da.GetDataset(ds, sqlStr, "TAM_ConfigSummerClass", False)
                For k = 1 To 12
                    ' Each band reads lowerYears,upperYears,rate and so on, and matches when Mnd
                    ' is at least the lower bound and below the upper one. In the band's first
                    ' year, the rate is taken from position 1 + I_M instead of position 2.
                    Dim A() As String = Split(ds.Tables("TAM_ConfigSummerClass").Rows(0)("Sum" & k), ",")
                    If Mnd >= Val(A(0)) And Mnd < Val(A(1)) Then
                        If Mnd = Val(A(0)) Then
                            Vsum = Val(A(1 + I_M))
                        Else
                            Vsum = Val(A(2))
                        End If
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
                da.GetDataset(ds, sqlStr, "SummerClass", False)

            Catch ex As Exception

            End Try
            If ds.Tables("SummerClass") IsNot Nothing AndAlso ds.Tables("SummerClass").Rows.Count > 0 Then
                For k = 1 To 12
                    Dim A() As String = Split(ds.Tables("SummerClass").Rows(0)("Sum" & k) & "", ",")
                    ' The UBound check skips any band with fewer than three fields.
                    If UBound(A) >= 2 AndAlso (Mnd >= Val(A(0)) And Mnd < Val(A(1))) Then
                        If Mnd = Val(A(0)) Then
                            Vsum = Val(A(1 + I_M))
                        Else
                            Vsum = Val(A(2))
                        End If

                        Exit For
                    End If
                Next
            End If
        End If
        ' When type_case is 0, one month is left out, so a March to July span prorates 4 months
        ' instead of 5.
        If type_case = 0 And I_M > 0 Then I_M = I_M - 1
        ' A yearly value of 12 over 5 months gives 5, and HP 8 then makes 40. The Integer return
        ' rounds any fraction to the nearest whole number, with ties going to even.
        Vsum = (Vsum / 12) * I_M
        CalSummer_TordeRel = Vsum * HP

    End Function


End Module
