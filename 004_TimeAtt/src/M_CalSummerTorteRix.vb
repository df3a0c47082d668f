''' <summary>
''' Works out summer-class hours for one employee, and separately rounds hour values to half hours.
''' CalSummer_TorteRix takes one of two routes, chosen by type_case. The new route multiplies a
''' yearly average by HP once this year's anniversary of Tstart has passed. The normal route reads
''' the company's summerClass setting, uses it to pick a class ID from the employee's data row, and
''' reads a per-month figure from that class's comma-separated sum1 list. Both routes use the shared
''' sqlStr, adoConn and LoginTime.ID_Company, and failed queries or conversions are swallowed so the
''' method carries on with what it has.
''' </summary>
Module M_CalSummerTorteRix

    ''' <summary>
    ''' คำนวณเพื่อหาชั่วโมงโหมด summerClass_TorteRix
    ''' </summary>
    ''' <param name="tmpID"></param>
    ''' <param name="Tstart"></param>
    ''' <param name="S_Pass">วันที่กำหนดการเข้าไปผ่านโปรแกรม</param>
    ''' <param name="HP"></param>
    ''' <param name="Dcut"></param>
    ''' <param name="type_case">Summer class case: 0 = normal | 1 = New(รวมทั้ง Difinit Day)</param>
    ''' <param name="dr">rowของ Data</param>
    ''' <param name="New_Annal_AVG">ค่าเฉลี่ยรายปี </param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalSummer_TorteRix(ByVal tmpID As String, ByVal Tstart As Date, ByVal S_Pass As Date, _
                                         ByVal HP As Integer, ByVal Dcut As Date, _
                                      ByVal type_case As Integer, ByVal dr As System.Data.DataRow, _
                                       ByVal New_Annal_AVG As Double) As Integer
        Dim cntSuummerClass As Integer = 0
        Dim cntYear_1 As Integer = 0

        ' SumHr starts at 0 and is what every jump to nextstep returns, as does a type_case that
        ' is neither 0 nor 1.
        Dim SumHr As Integer = 0

        'ข้ามปี (TorteRix)
        If type_case = enumSummerCase.CaseNew Then  'กรณีเลยวันที่เริ่มใช้งาน

            'กรณี ปีอธิกสุรทิน ให้วันที่ เริ่มต้นเป็น วันที่ 28
            Dim tmp_Tstart As Date
            ' A Feb 29 start is first tried in the current year; in a non-leap year New Date
            ' throws and the catch uses Feb 28, so the anniversary counts as passed from Mar 1.
            If Tstart.Month = 2 And Tstart.Day = 29 Then
                Try
                    tmp_Tstart = New Date(Now.Year, Tstart.Month, Tstart.Day)
                Catch ex As Exception
                    tmp_Tstart = New Date(Now.Year, Tstart.Month, 28)
                End Try
            Else
                tmp_Tstart = New Date(Now.Year, Tstart.Month, Tstart.Day)
            End If

            ' The test is strictly later, so the anniversary day itself gives no hours. Storing
            ' the Double product in an Integer rounds it half to even, so 2.5 times 1 gives 2.
            If Now.Date > tmp_Tstart.Date Then
                SumHr = (Val(New_Annal_AVG) * HP)
            End If

        ElseIf (type_case = enumSummerCase.CaseNormal) Then

            ' A pass date after the cut-off date means no summer hours are counted.
            If (S_Pass.Date > Dcut.Date) Then
                GoTo nextstep
            End If

            cntYear_1 = CInt(DateDiff(DateInterval.Year, Tstart.Date, Dcut.Date))

            Dim cntMonth As Integer = 0
            ' The start month picks which entry of the class's sum1 list is used.
            cntMonth = Tstart.Month

            If cntMonth > 12 Then
                SumHr = 0
                cntMonth = 0
            Else
                Dim strSumNum As String = ""
                Dim ID_class As Integer = 0
                Dim Sum_1 As String = ""
                Dim ds As New DataSet

                ' If this query fails or finds no row, cntSuummerClass stays 0 and the class
                ' lookup below is skipped.
                Try
                    '---หาค่า ummerClass_Thailand
                    Dim My As New Mydata(adoConn, "", "")
                    sqlStr = "Select  summerClass  " & _
                             "   FROM    TAM_SETUPCompany " & _
                             "   Where   ID_Company= " & LoginTime.ID_Company
                    My.GetDataset(ds, sqlStr, "ShiftClass", False)
                    If ds.Tables("ShiftClass").Rows.Count > 0 Then
                        cntSuummerClass = Val(ds.Tables("ShiftClass").Rows(0).Item("summerClass") & "")
                    End If
                Catch ex As Exception

                End Try

                If cntSuummerClass > 0 Then
                    Try
                        ' Values 1 to 9 map to the Cmb1ID to Cmb6ID, EmpTypeID, LevelID or
                        ' PositionID column of dr. Any other value, or a column value that cannot
                        ' convert to Integer, leaves ID_class at 0.
                        Select Case cntSuummerClass
                            Case enumSummerClass.Class_Cmb1
                                ID_class = dr.Item("Cmb1ID")
                            Case enumSummerClass.Class_Cmb2
                                ID_class = dr.Item("Cmb2ID")
                            Case enumSummerClass.Class_Cmb3
                                ID_class = dr.Item("Cmb3ID")
                            Case enumSummerClass.Class_Cmb4
                                ID_class = dr.Item("Cmb4ID")
                            Case enumSummerClass.Class_Cmb5
                                ID_class = dr.Item("Cmb5ID")
                            Case enumSummerClass.Class_Cmb6
                                ID_class = dr.Item("Cmb6ID")
                            Case enumSummerClass.Class_EmpType
                                ID_class = dr.Item("EmpTypeID")
                            Case enumSummerClass.Class_Level
                                ID_class = dr.Item("LevelID")
                            Case enumSummerClass.Class_Position
                                ID_class = dr.Item("PositionID")
                        End Select

                    Catch ex As Exception

                    End Try

                    Try
                        ds.Tables("TAM_ConfigSummerClass").Clear()
                    Catch ex As Exception

                    End Try

                    ' Only the first matching config row is read, and when no row matches the
                    ' method returns 0 straight away.
                    Try
                        '--- อ่านค่าชั่วโมงว่ากี่ชั่วโมง 
                        sqlStr = "Select * FROM TAM_ConfigSummerClass " & _
                                 "Where ID_Company= " & LoginTime.ID_Company & _
                                 " and ID_Class=" & ID_class
                        Dim My As New Mydata(adoConn, "", "")
                        My.GetDataset(ds, sqlStr, "TAM_ConfigSummerClass", False)
                        If ds.Tables("TAM_ConfigSummerClass").Rows.Count > 0 Then
                            Sum_1 = ds.Tables("TAM_ConfigSummerClass").Rows(0).Item("sum1") & ""
                            ' Entry cntMonth + 1 is taken, so a start in March (3) reads the fifth
                            ' field, index 4. A list too short for that throws, and the throw is
                            ' swallowed, so strSumNum keeps its earlier value.
                            strSumNum = Sum_1.Split(",")(cntMonth + 1)
                        Else
                            GoTo nextstep
                        End If
                    Catch ex As Exception

                    End Try


                End If
                ' Val reads the leading number of the entry, and the product with HP is rounded
                ' into the Integer result.
                SumHr = Val(strSumNum) * HP

            End If

        End If

nextstep:
        Return SumHr
    End Function

    ''' <summary>
    ''' Rounds down to a half step: the whole part is kept, and 0.5 is added when the hundredths
    ''' reach 50. For example, 7.63 has 63 hundredths and gives 7.5, while 7.2 gives 7.
    ''' </summary>
    Public Function Cut_0_49_0_50(ByVal caseB As Double) As Double
        Dim Sryhour As Double
        Dim Tempdoublehour, Remainder_Number As Double

        ' If CLng overflows on a very large input, the exception is swallowed and the function
        ' ends without a Return, so it yields 0.
        Try
            Tempdoublehour = CLng(Fix(caseB * 100)) \ 100 'ตัดทศนิยม
            ' Double Mod keeps part-cents, so 7.495 leaves 49.5, which is below 50 and gives 7.
            Remainder_Number = caseB * 100 Mod 100

            If Remainder_Number >= 0 And Remainder_Number < 50 Then
                Sryhour = Tempdoublehour
            Else
                Sryhour = Tempdoublehour + 0.5
            End If

            Return Sryhour
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' type_case of CalSummer_TorteRix: 0 normal, 1 new (past the start date).
    ''' </summary>
    Enum enumSummerCase
        CaseNormal = 0
        CaseNew = 1
    End Enum
    ''' <summary>
    ''' TAM_SETUPCompany.summerClass: which employee field picks the class table (as frmCalSummerValleno).
    ''' </summary>
    Enum enumSummerClass
        Class_Cmb1 = 1
        Class_Cmb2 = 2
        Class_Cmb3 = 3
        Class_Cmb4 = 4
        Class_Cmb5 = 5
        Class_Cmb6 = 6
        ''' <summary>
        ''' From 7 on, the class comes from the employee type, level or position ID rather than the
        ''' six Cmb columns.
        ''' </summary>
        Class_EmpType = 7
        Class_Level = 8
        Class_Position = 9
    End Enum
End Module
