''' <summary>
''' Works out a leave-day count for one employee and returns it as an integer, or 0 when a path
''' exits early. With type_case 1 it returns New_Annal_AVG, rounded, once today is past S_Pass.
''' Otherwise it counts calendar years from Tstart to Dcut and reads a per-month allowance from the
''' database. A positive company summerClass picks a column of dr whose ID selects a
''' TAM_ConfigSummerClass row, while zero scans the year bands of TAM_ConfigSummer. The allowance
''' may be prorated by months when TypeProcess is 235, then is multiplied by HP.
''' </summary>
Module M_CalSummerRallaFen
    Public Function CalSummer_RallaFen(ByVal tmpID As String, ByVal Tstart As Date, ByVal S_Pass As Date, ByVal HP As Integer, ByVal Dcut As Date, ByVal type_case As Integer, _
                                      ByVal dr As DataRow, ByVal New_Annal_AVG As Double) As Integer

        Dim dsATTStatus As New DataSet
        Dim obj As New Mydata(ModulClass.adoConn)

        Dim ShiftClass As Integer = 0 ' level lua chon can giai.
        Dim countyear As Integer = 0
        Dim annualleaves As Integer = 0
        Dim a() As String
        If type_case = 1 Then ' So voi ngay hien tai 
            If Date.Now.Date > S_Pass Then
                annualleaves = Val(New_Annal_AVG)
            End If
        Else
            If type_case = 0 Then ' So voi Dcut
                ' Only type_case 0 applies this cutoff, and leaving here returns 0.
                If S_Pass.Date > Dcut.Date Then Exit Function
            End If
            ' DateDiff by year counts year boundaries crossed, not full anniversaries, so a
            ' December Tstart and a January Dcut of the next year give 1.
            countyear = DateDiff(DateInterval.Year, Tstart.Date, Dcut.Date)
            Dim count_case_month As Integer = 0

            count_case_month = Tstart.Month
            If count_case_month > 12 Then
                annualleaves = 0
                count_case_month = 0
            Else
                Dim allowSummer As String = ""
                Dim choseID As Integer = 0
                Try
                    sqlStr = "Select  summerClass  FROM    TAM_SETUPCompany  Where   ID_Company= " & LoginTime.ID_Company
                    obj.GetDataset(dsATTStatus, sqlStr, "ShiftClass", False)
                    If dsATTStatus.Tables("ShiftClass").Rows.Count > 0 Then
                        ' Appending "" and applying Val make a null or blank setting read as 0,
                        ' which sends the lookup to TAM_ConfigSummer.
                        ShiftClass = Val(dsATTStatus.Tables("ShiftClass").Rows(0)("summerClass") & "")
                    End If
                Catch ex As Exception
                End Try

                If ShiftClass > 0 Then
                    Try
                        ' A missing column throws and the error is swallowed, and a class outside
                        ' 1 to 9 matches no case; both leave choseID at 0.
                        Select Case ShiftClass
                            Case 1
                                choseID = dr("Cmb1ID")
                            Case 2
                                choseID = dr("Cmb2ID")
                            Case 3
                                choseID = dr("Cmb3ID")
                            Case 4
                                choseID = dr("Cmb4ID")
                            Case 5
                                choseID = dr("Cmb5ID")
                            Case 6
                                choseID = dr("Cmb6ID")
                            Case 7
                                choseID = dr("EmpTypeID")
                            Case 8
                                choseID = dr("LevelID")
                            Case 9
                                choseID = dr("PositionID")
                        End Select
                    Catch ex As Exception
                    End Try
                    Try
                        ' Clearing keeps rows from an earlier fill out of this one, and the Try
                        ' absorbs the error when the table does not exist yet.
                        dsATTStatus.Tables("TAM_ConfigSummerClass").Clear()
                    Catch ex As Exception
                    End Try
                    Try
                        sqlStr = "Select * FROM TAM_ConfigSummerClass Where ID_Company= " & LoginTime.ID_Company & " and ID_Class=" & choseID
                        obj.GetDataset(dsATTStatus, sqlStr, "TAM_ConfigSummerClass", False)
                        If dsATTStatus.Tables("TAM_ConfigSummerClass").Rows.Count > 0 Then
                            allowSummer = dsATTStatus.Tables("TAM_ConfigSummerClass").Rows(0)("sum1") & ""
                            ' A March start takes item 4; an index past the list throws, leaving
                            ' allowSummer empty, which counts as 0.
                            allowSummer = allowSummer.Split(",")(count_case_month + 1)
                        Else
                            Exit Function
                        End If
                    Catch ex As Exception
                        allowSummer = ""
                    End Try
                Else
                    Try
                        dsATTStatus.Tables("SummerClass").Clear()
                    Catch ex As Exception
                    End Try
                    sqlStr = "Select * FROM TAM_ConfigSummer  Where  ID_Company = " & LoginTime.ID_Company
                    obj.GetDataset(dsATTStatus, sqlStr, "SummerClass", False)
                    If dsATTStatus.Tables("SummerClass").Rows.Count > 0 Then
                        For i As Integer = 1 To 12
                            a = Split(dsATTStatus.Tables("SummerClass").Rows(0)("Sum" & i) & "", ",")
                            ' The first row whose range holds countyear is used.
                            If UBound(a) >= 2 AndAlso countyear >= Val(a(0)) Then
                                If countyear < Val(a(1)) Then
                                    ' Example: with "0,5,12,11", a February start and countyear 3
                                    ' satisfy 0 <= 3 < 5 and take a(3), 11.
                                    allowSummer = Val(a(1 + count_case_month))
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End If
                If LoginTime.TypeProcess = 235 Then
                    Dim Dcut_nam As Integer
                    Dcut_nam = DateDiff(DateInterval.Month, Tstart, Dcut) + 1
                    ' Example: Tstart in April and Dcut in September of the same year give 6
                    ' months, so 12 becomes 12 / 9 * 6 = 8.
                    allowSummer = Val(allowSummer) / (12 - (Tstart.Month - 1)) * Dcut_nam
                End If

                ' The Double product is rounded when stored into the Integer.
                annualleaves = Val(allowSummer) * HP ' Day La Tinh Dcut
            End If
        End If
        Return annualleaves
    End Function
End Module
