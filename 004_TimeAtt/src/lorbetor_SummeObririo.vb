''' <summary>
''' Calculates an employee's leave days up to a cut-off date from age-banded entitlements stored in
''' configuration tables. CalSummer_LORBETOR first reads the company's summerClass setting to decide
''' whether entitlements come from a per-group table, keyed by one of the employee row's group
''' columns, or from one company-wide table. It looks up the entitlement twice, once for the current
''' Age_ and once for Age_ minus one, then prorates it by month, splitting the months between the
''' two rates when they differ. Both paths pass the total through Cut_0_49_0_50, which snaps it to a
''' whole or half day. Database and conversion errors are swallowed, which leaves the affected value
''' at 0.
''' </summary>
Public Class lorbetor_SummeObririo
    Public Function CalSummer_LORBETOR(ByVal tmpID As String, ByVal Tstart As Date, ByVal S_Pass As Date, ByVal Dcut As Date, ByVal dr As DataRow) As Double
        Dim dsSum As New DataSet
        Dim MydataS As New Mydata(adoConn)
        Dim Mtmpstr() As String
        Dim totdaySummer As Double = 0
        Dim mID_Clat As Double
        Dim Num_CalSummer As String = ""
        Dim ShiftClass As Integer = 0
        Dim mTypeSummer As String = ""
        Dim mSummer As Double 'Ngay nghia Tc
        Dim mSummer1 As Double '1th Tc
        Dim mSummerProvitional As Double
        Dim d As Integer
        Dim i As Integer

        'load thong tin ve config nghi phep gan voi dieu kien thi ap dung
        Try
            ' If this query fails or returns no row, ShiftClass stays 0 and the company-wide
            ' TAM_ConfigSummer table is used instead of the group table.
            sqlStr = "Select  summerClass  FROM    TAM_SETUPCompany  Where   ID_Company= " & LoginTime.ID_Company
            MydataS.GetDataset(dsSum, sqlStr, "ShiftClass", False)
            If dsSum.Tables("ShiftClass").Rows.Count > 0 Then
                ShiftClass = Val(dsSum.Tables("ShiftClass").Rows(0).Item("summerClass") & "")
            End If
        Catch ex As Exception

        End Try
        mSummer1 = 0
        mSummer = 0
        If ShiftClass > 0 Then
            'load rule nghi phep
            Try

                ' ShiftClass 1 to 9 picks the employee column that identifies the group. Any other
                ' value, or a failed conversion, leaves mID_Clat at its earlier value, which is 0
                ' on this first pass.
                Select Case ShiftClass
                    Case 1
                        mID_Clat = dr.Item("Cmb1ID")
                    Case 2
                        mID_Clat = dr.Item("Cmb2ID")
                    Case 3
                        mID_Clat = dr.Item("Cmb3ID")
                    Case 4
                        mID_Clat = dr.Item("Cmb4ID")
                    Case 5
                        mID_Clat = dr.Item("Cmb5ID")
                    Case 6
                        mID_Clat = dr.Item("Cmb6ID")
                    Case 7
                        mID_Clat = dr.Item("EmpTypeID")
                    Case 8
                        mID_Clat = dr.Item("LevelID")
                    Case 9
                        mID_Clat = dr.Item("PositionID")
                End Select
            Catch ex As Exception

            End Try
            Try
                ' Removes rows left by an earlier load of the same table, so Rows(0) reflects this
                ' query. On the first pass the table does not exist yet, and the resulting error
                ' is ignored.
                dsSum.Tables("TAM_ConfigSummerClass").Clear()
            Catch ex As Exception

            End Try
            Try
                sqlStr = "Select * FROM TAM_ConfigSummerClass Where ID_Company= " & LoginTime.ID_Company & " and ID_Class=" & mID_Clat
                MydataS.GetDataset(dsSum, sqlStr, "TAM_ConfigSummerClass", False)
                'Nghi phep theo nhom
                For i = 1 To 12
                    ' Each Sum1..Sum12 column holds "low,high,days", and Age_ must fall in the
                    ' half-open band low <= age < high. With "0,5,12", ages 0 to 4 get 12 and age
                    ' 5 does not match. The first matching band wins. No match, or an error such
                    ' as a missing row, leaves mSummer at 0.
                    Mtmpstr = Split(dsSum.Tables("TAM_ConfigSummerClass").Rows(0)("Sum" & i), ",")
                    If (dr.Item("Age_") >= Val(Mtmpstr(0)) And dr.Item("Age_") < Val(Mtmpstr(1))) Then
                        'Nam Nghi Phep Getworkday 28042019
                        mSummer = Val(Mtmpstr(2))
                        Exit For
                    End If
                Next
            Catch ex As Exception
            End Try

        Else
            'load rule nghi phep
            Try
                dsSum.Tables("SummerClass").Clear()
            Catch ex As Exception

            End Try
            Try
                sqlStr = "Select * FROM TAM_ConfigSummer  Where  ID_Company = " & LoginTime.ID_Company
                MydataS.GetDataset(dsSum, sqlStr, "SummerClass", False)
            Catch ex As Exception
            End Try
            If dsSum.Tables("SummerClass") IsNot Nothing AndAlso dsSum.Tables("SummerClass").Rows.Count > 0 Then
                'Nghi phep normar
                For i = 1 To 12
                    ' Appending "" turns a null column into an empty string, and the UBound check
                    ' skips entries with fewer than three parts.
                    Mtmpstr = Split(dsSum.Tables("SummerClass").Rows(0)("Sum" & i) & "", ",")
                    If UBound(Mtmpstr) >= 2 AndAlso (dr.Item("Age_") >= Val(Mtmpstr(0)) And dr.Item("Age_") < Val(Mtmpstr(1))) Then
                        'Nam Nghi Phep Getworkday 28042019
                        mSummer = Val(Mtmpstr(2))
                        Exit For
                    End If
                Next
            End If
        End If
        ' The second pass repeats the lookup with Age_ minus one, giving the entitlement for the
        ' previous age in mSummer1.
        If ShiftClass > 0 Then
            'load rule nghi phep
            Try

                Select Case ShiftClass
                    Case 1
                        mID_Clat = dr.Item("Cmb1ID")
                    Case 2
                        mID_Clat = dr.Item("Cmb2ID")
                    Case 3
                        mID_Clat = dr.Item("Cmb3ID")
                    Case 4
                        mID_Clat = dr.Item("Cmb4ID")
                    Case 5
                        mID_Clat = dr.Item("Cmb5ID")
                    Case 6
                        mID_Clat = dr.Item("Cmb6ID")
                    Case 7
                        mID_Clat = dr.Item("EmpTypeID")
                    Case 8
                        mID_Clat = dr.Item("LevelID")
                    Case 9
                        mID_Clat = dr.Item("PositionID")
                End Select
            Catch ex As Exception

            End Try
            Try
                dsSum.Tables("TAM_ConfigSummerClass").Clear()
            Catch ex As Exception

            End Try
            Try
                sqlStr = "Select * FROM TAM_ConfigSummerClass Where ID_Company= " & LoginTime.ID_Company & " and ID_Class=" & mID_Clat
                MydataS.GetDataset(dsSum, sqlStr, "TAM_ConfigSummerClass", False)
                'Nghi phep theo nhom
                For i = 1 To 12
                    Mtmpstr = Split(dsSum.Tables("TAM_ConfigSummerClass").Rows(0)("Sum" & i), ",")
                    If (dr.Item("Age_") - 1 >= Val(Mtmpstr(0)) And dr.Item("Age_") - 1 < Val(Mtmpstr(1))) Then
                        'Nam Nghi Phep Getworkday 28042019
                        mSummer1 = Val(Mtmpstr(2))
                        Exit For
                    End If
                Next
            Catch ex As Exception
            End Try

        Else
            'load rule nghi phep
            Try
                dsSum.Tables("SummerClass").Clear()
            Catch ex As Exception

            End Try
            Try
                sqlStr = "Select * FROM TAM_ConfigSummer  Where  ID_Company = " & LoginTime.ID_Company
                MydataS.GetDataset(dsSum, sqlStr, "SummerClass", False)
            Catch ex As Exception
            End Try
            If dsSum.Tables("SummerClass") IsNot Nothing AndAlso dsSum.Tables("SummerClass").Rows.Count > 0 Then
                'Nghi phep normar
                For i = 1 To 12
                    Mtmpstr = Split(dsSum.Tables("SummerClass").Rows(0)("Sum" & i) & "", ",")
                    If UBound(Mtmpstr) >= 2 AndAlso (dr.Item("Age_") - 1 >= Val(Mtmpstr(0)) And dr.Item("Age_") - 1 < Val(Mtmpstr(1))) Then
                        'Nam Nghi Phep Getworkday 28042019
                        mSummer1 = Val(Mtmpstr(2))
                        Exit For
                    End If
                Next
            End If
        End If
        ' When no previous-age entitlement is found, it is treated as equal to the current one, so
        ' the single-rate branch runs.
        If mSummer1 = 0 Then mSummer1 = mSummer
        If mSummer1 = mSummer Then
            ' Within one year the months are counted inclusively: March to August gives 5 + 1 = 6.
            ' When the years differ, only the months of the cut-off year count.
            If Tstart.Year = Dcut.Year Then d = DateDiff(DateInterval.Month, Tstart, Dcut) + 1 Else d = Dcut.Month
            If d < 0 Then d = 0
            ' Format rounds the monthly rate to two decimals before it converts back to Double: 14
            ' / 12 becomes 1.17.
            mSummerProvitional = Format(mSummer / 12, "0.00")
            ' A full year keeps the exact entitlement, avoiding rounding drift such as 1.17 * 12 =
            ' 14.04.
            If d = 12 Then
                mSummer = mSummer
            Else
                mSummer = mSummerProvitional * d
            End If
            totdaySummer = Cut_0_49_0_50(mSummer)
        Else
            Dim mCur As Double = 0
            ' Months before Tstart's month are accrued at the previous-age rate and the rest at
            ' the current rate. With mSummer1 = 12, mSummer = 14, Tstart in April and Dcut in
            ' June: 3 * 1.00 + 3 * 1.17 = 6.51, which rounds to 6.5.
            d = Math.Min(Tstart.Month - 1, Dcut.Month)
            If d < 0 Then d = 0
            mSummerProvitional = Format(mSummer1 / 12, "0.00")
            mCur = mSummerProvitional * d
            d = (Dcut.Month - d)
            mSummerProvitional = Format(mSummer / 12, "0.00")
            mCur = mCur + (mSummerProvitional * d)
            totdaySummer = Cut_0_49_0_50(mCur)
        End If
        Return totdaySummer
    End Function
    ''' <summary>
    ''' Keeps the whole part and maps the hundredths: 0 to 24 add nothing, 25 to 74 add 0.5, and 75
    ''' to 99 add 1. For example, 7.02 gives 7 and 7.80 gives 8.
    ''' </summary>
    Function Cut_0_49_0_50(ByVal caseB As Double) As Double
        Try
            Dim a, b As Double
            'Cach cu se tinh theo dang 0.49 = 1.0, 0.5 =1.0 o day minh se tinh theo dang
            'Ex: 0-24 = input, 25-74 = input + 0.5, 75-99 = Input+1.0

            a = CLng(Fix(caseB * 100)) \ 100
            ' Multiplication binds tighter than Mod, so b is the hundredths part, for example 51
            ' for 6.51.
            b = caseB * 100 Mod 100
            If b >= 0 And b < 25 Then
                Cut_0_49_0_50 = a
            ElseIf b < 75 Then
                Cut_0_49_0_50 = a + 0.5
            Else
                Cut_0_49_0_50 = a + 1
            End If
        Catch ex As Exception
            ' If the conversion fails before any assignment, the function returns its default
            ' value, 0.
            Cut_0_49_0_50 = Cut_0_49_0_50
        End Try

    End Function
End Class
