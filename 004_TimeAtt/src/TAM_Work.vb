' Saves one employee's month of time data. Data_SaveTime takes two comma lists: the first holds
' the employee code and then day shifts 1 to 31, and the second holds per-day DB values. It finds
' the PersonID for the logged-in company, then loads or creates that person's TAM_Work row for the
' year and month passed to the constructor. It fills the DS, DB and CKH columns day by day and
' writes the row with a parameterised INSERT or UPDATE. The function returns False on success and
' True on failure, leaving the message in TEmpSt. Option Compare Text makes the = and <> string
' tests in this file ignore case.
Option Compare Text
Public Class TAM_Work
    ''' <summary>
    ''' When xIsBlank is True, an existing month row has all its day values and flags wiped before
    ''' the new input is applied. TEmpSt is the outgoing error text and stays empty on success.
    ''' </summary>
    Public xIsBlank As Boolean = False, TEmpSt As String
    ''' <summary>
    ''' ds_Tmp and da_Tmp are scratch storage for the PersonID lookup (CkData) and the
    ''' previous-month lookup (CheckLastShift). ds_ and da_ hold the month row being saved.
    ''' </summary>
    Dim ds_Tmp As New DataSet
    Dim da_Tmp As New Mydata(adoConn, "", "")
    Dim exe As New connExecute("")
    Dim ds_ As New DataSet
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' These are kept as strings. They go through Val when built into SQL, and are converted
    ''' implicitly when they build the first-of-month Date.
    ''' </summary>
    Dim TYear, TMonth, TForm As String
    Public Sub New(ByVal xYear As String, ByVal xMonth As String, Optional ByVal xForm As String = "")
        TYear = xYear
        TMonth = xMonth
        TForm = xForm
    End Sub
    Public Function Data_SaveTime(ByVal txtStr1 As String, txtStr2 As String) As Boolean
        Dim a(130) As String, c() As String, xCK As Boolean, PerID As String
        Dim DV As DataTable, dr As DataRow
        TEmpSt = ""
        Dim b() As String = Split(txtStr1, ",")
        Dim dayShift As String
        ' For this process type, any field that is exactly one character after trimming rejects
        ' the whole input, including the employee code. For example, "E01,OFF,F" fails on "F".
        If LoginTime.TypeProcess = 114 Then
            For i As Integer = 0 To b.Length - 1
                If Trim(b(i)).Length = 1 Then
                    Data_SaveTime = True : TEmpSt = "Data Error" : Exit Function
                End If
            Next i
        End If
        If txtStr2.Trim = "" Then
            ' ReDim c(31) gives 32 empty slots, indices 0 to 31. This keeps c(i) in range for
            ' every day when no second list is given.
            ReDim c(31)
        Else
            c = Split(txtStr2, ",")
        End If

        a(0) = b(0)
        For i As Integer = 1 To 31
            a(i) = b(i) : Try : a(31 + i) = c(i) : Catch ex As Exception : a(31 + i) = "" : End Try
        Next i

        ' Each Clear is wrapped because the table does not exist until the first query has filled
        ' it.
        Try : ds_Tmp.Tables("CkData").Clear() : Catch ex As Exception : End Try
        Try : ds_Tmp.Tables("CkOT").Clear() : Catch ex As Exception : End Try
        Data_SaveTime = False

        Try
            ' Single quotes in the employee code are doubled so the code can sit inside the string
            ' literal. The lookup is limited to the logged-in company.
            sqlStr = " SELECT   PersonID  FROM PNT_Person   where  PersonCode ='" & Replace(a(0) & "", "'", "''") & "' and CompanyID= " & LoginTime.ID_Company
            da_Tmp.GetDataset(ds_Tmp, sqlStr, "CkData", False)
            If ds_Tmp.Tables("CkData").Rows.Count > 0 Then
                PerID = ds_Tmp.Tables("CkData").Rows(0).Item("PersonID")
            Else : Data_SaveTime = True : TEmpSt = "Employee Search not found." : Exit Function
            End If
        Catch ex As Exception : Data_SaveTime = True : TEmpSt = ex.Message : Exit Function
        End Try

        ' Empties leftover rows from an earlier call on this instance, so Rows(0) below refers to
        ' this person's month row.
        ds_.Clear()
        ds_Tmp.Clear()
        sqlStr = " SELECT * FROM  TAM_Work Where  PersonID=" & Val(PerID) & " and  work_Month= " & Val(TMonth) & "  and  Work_Year=" & Val(TYear)
        da_.GetDataset(ds_, sqlStr, "DS", False)

        DV = ds_.Tables("DS")
        ' A found row is edited in place and later saved by UPDATE. Otherwise a new row is created
        ' with all three flag sets False and added to the table, which marks it Added and leads to
        ' the INSERT path.
        If DV.Rows.Count > 0 Then
            '<<<<< Data time chưa cần Insert >>>>>
            If xIsBlank = True Then
                dr = DV.Rows(0)
                For i As Integer = 1 To 31
                    dr("CKH" & i) = False : dr("CKOTDS" & i) = False : dr("CKOTDB" & i) = False
                    dr("DS" & i) = "" : dr("DB" & i) = ""
                Next i
            Else
                dr = DV.Rows(0)
            End If

        Else

            dr = DV.NewRow
            For i As Integer = 1 To 31
                dr("CKH" & i) = False : dr("CKOTDS" & i) = False : dr("CKOTDB" & i) = False
            Next i
            DV.Rows.Add(dr)
        End If

        Try
            For i As Integer = 1 To 31
                xCK = False

                dayShift = b(i).Trim

                ' In this mode every day is written. A star prefix marks the day as checked and
                ' keeps the shift. A blank, OFF, F, O or / also marks it checked, but the shift
                ' value is then carried forward.
                If LoginTime.TypeProcess = EmName_VB.P137_Wing Then  '<<<<< KIEM TRA IMPORT EXCEL HEAD OFF >>>>'

                    If dayShift.IndexOf("*") >= 0 Then
                        dayShift = dayShift.Replace("*", "").Trim
                        xCK = True
                    Else
                        If dayShift = "" Then
                            ' With Option Compare Text, this form-name test ignores case. A blank
                            ' day only counts as checked when the call does not come from that
                            ' form.
                            If TForm <> "frmimportwingspan" Then xCK = True
                        ElseIf dayShift.ToUpper = "OFF" Then
                            xCK = True
                        ElseIf dayShift.ToUpper = "F" Then
                            xCK = True
                        ElseIf dayShift.ToUpper = "O" Then
                            xCK = True
                        ElseIf dayShift.ToUpper = "/" Then
                            xCK = True
                        End If


                        '<<<<< kiem tra neu tháng trước cuối thang còn Head Off thì lấy tiếp >>>>>
                        If xCK = True Then
                            If i = 1 Then

                                ' Stepping back one day from the 1st gives the previous month's
                                ' last day. For TMonth 1, the query reads month 12 of the prior
                                ' year and column DS31. If that row is missing, dayShift keeps the
                                ' marker text.
                                Dim dateValue As Date = New Date(TYear, TMonth, 1)
                                dateValue = dateValue.AddDays(-1)

                                sqlStr = " SELECT * FROM  TAM_Work Where  PersonID=" & Val(PerID) & " and  work_Month= " & dateValue.Month & "  and  Work_Year=" & dateValue.Year
                                da_Tmp.GetDataset(ds_Tmp, sqlStr, "CheckLastShift", False)
                                If ds_Tmp.Tables("CheckLastShift").Rows.Count > 0 Then
                                    dayShift = ds_Tmp.Tables("CheckLastShift").Rows(0).Item("DS" & dateValue.Day) & ""
                                    dayShift = dayShift.Trim
                                End If
                            Else
                                ' "DS" & i - 1 evaluates the subtraction first, because & binds
                                ' looser than -. So this reads DS of day i-1, which the previous
                                ' loop pass has already written.
                                dayShift = dr("DS" & i - 1)
                            End If
                        End If
                    End If

                    dr("DS" & i) = dayShift
                    dr("DB" & i) = c(i)
                    dr("ckh" & i) = xCK
                Else
                    ' Outside the Wing process, a blank day leaves the stored DS, DB and CKH
                    ' values unchanged. Only a star sets the check flag.
                    If dayShift <> "" Then
                        If dayShift.IndexOf("*") >= 0 Then
                            dayShift = dayShift.Replace("*", "").Trim
                            xCK = True
                        End If
                        dr("DS" & i) = dayShift
                        dr("DB" & i) = c(i)
                        dr("ckh" & i) = xCK
                    End If
                End If
            Next i

        Catch ex As Exception : Data_SaveTime = True : TEmpSt = ex.Message : Exit Function
        End Try

        ' Only the row created above is in the Added state. A row loaded from the table goes to
        ' the UPDATE branch.
        If dr.RowState = DataRowState.Added Then

            ' Year, month and PersonID are placed directly in the VALUES list. The 155
            ' placeholders follow the column order DS, DB, CKH, CKOTDS, CKOTDB, with 31 of each.
            sqlStr = " INSERT INTO TAM_Work( Work_Year, work_Month, PersonID, DS1, DS2, DS3, DS4, DS5, DS6, DS7, " & _
                     "DS8, DS9, DS10, DS11, DS12, DS13, DS14, DS15, DS16, DS17, DS18, DS19, DS20, DS21, DS22, DS23, DS24," & _
                     "DS25, DS26, DS27, DS28, DS29, DS30, DS31  " & _
                     ",DB1, DB2,DB3,DB4, DB5, DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20, DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31  " & _
                     ",CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, " & _
                     "CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20, " & _
                     " CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, " & _
                     "CKH31   " & _
                     ", CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10, " & _
                     "CKOTDS11, CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15, CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20, " & _
                     "CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30, " & _
                     "CKOTDS31 " & _
                     ", CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, CKOTDB8, CKOTDB9, CKOTDB10, " & _
                     "CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15, CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20, " & _
                     "CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30, " & _
                     "CKOTDB31) VALUES(" & Val(TYear) & "," & Val(TMonth) & "," & PerID & _
                         ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
                         ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
                         ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
                         ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
                         ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
                         ")"


            cmdsqlStr = sqlStr
            exe.sqlStr = cmdsqlStr
            exe.cmdConnection()
            exe.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")

            For i As Integer = 1 To 31
                ' The numbering mirrors the INSERT columns: @p1 to @p31 are DS, @p32 to @p62 are
                ' DB, and @p63 to @p93 are CKH. The flag is passed as its text form, "True" or
                ' "False".
                exe.parameter("@p" & i, dr("DS" & i) & "")
                exe.parameter("@p" & i + 31, dr("DB" & i) & "")
                exe.parameter("@p" & i + 62, dr("ckh" & i) & "")
            Next

            ' For a new row, @p94 to @p155 cover CKOTDS1 to CKOTDB31 and are set to False.
            For i As Integer = 94 To 155   ' CKOTDS CKOTDB
                exe.sqlParameter_Value("@p" & i, "B", False)
            Next
            Try
                exe.ExecuteNonQuery()
            Catch ex As Exception : Data_SaveTime = True : TEmpSt = "Data Error" : Exit Function
            End Try
        Else
            ' Placeholder order here is DS, CKH, DB, unlike the INSERT, so @p i+31 is boolean and
            ' @p i+62 is text; the CKOTDS and CKOTDB flags follow, as in the INSERT.
            sqlStr = " Update TAM_Work set DS1=?, DS2=?, DS3=?, DS4=?, DS5=?, DS6=?, DS7=?, DS8=?, DS9=?, DS10=?, DS11=?, " & _
"DS12=?, DS13=?, DS14=?, DS15=?, DS16=?, DS17=?, DS18=?, DS19=?, DS20=?, DS21=?, DS22=?, DS23=?, " & _
"DS24=?,DS25=?, DS26=?, DS27=?, DS28=?, DS29=?, DS30=?, DS31=?   ," & _
"  CKH1=?, CKH2=?, CKH3=?, CKH4=?, CKH5=?, CKH6=?, CKH7=?, CKH8=?, CKH9=?, CKH10=?, " & _
"CKH11=?, CKH12=?, CKH13=?, CKH14=?, CKH15=?, CKH16=?, CKH17=?, CKH18=?, CKH19=?, CKH20=?,  " & _
"CKH21=?, CKH22=?, CKH23=?, CKH24=?, CKH25=?, CKH26=?, CKH27=?, CKH28=?, CKH29=?, CKH30=?, " & _
"CKH31=?   " & _
",DB1=?, DB2=?, DB3=?, DB4=?, DB5=?, DB6=?, DB7=?, DB8=?, DB9=?, DB10=?, DB11=?, " & _
"DB12=?, DB13=?, DB14=?, DB15=?, DB16=?, DB17=?, DB18=?, DB19=?, DB20=?, DB21=?, " & _
"DB22=?, DB23=?, DB24=?," & _
"DB25=?, DB26=?, DB27=?, DB28=?, DB29=?, DB30=?, DB31=?  " & _
",CKOTDS1=?, CKOTDS2=?, CKOTDS3=?, CKOTDS4=?, CKOTDS5=?, CKOTDS6=?, CKOTDS7=?, CKOTDS8=?, CKOTDS9=?, CKOTDS10=?, CKOTDS11=?, CKOTDS12=?, CKOTDS13=?, CKOTDS14=?, CKOTDS15=?, CKOTDS16=?, CKOTDS17=?, CKOTDS18=?, CKOTDS19=?, CKOTDS20=?, CKOTDS21=?, CKOTDS22=?, CKOTDS23=?, CKOTDS24=?, CKOTDS25=?, CKOTDS26=?, CKOTDS27=?, CKOTDS28=?, CKOTDS29=?, CKOTDS30=?, CKOTDS31=?  " & _
",CKOTDB1=?, CKOTDB2=?, CKOTDB3=?, CKOTDB4=?, CKOTDB5=?, CKOTDB6=?, CKOTDB7=?, CKOTDB8=?, CKOTDB9=?, CKOTDB10=?, CKOTDB11=?, CKOTDB12=?, CKOTDB13=?, CKOTDB14=?, CKOTDB15=?, CKOTDB16=?, CKOTDB17=?, CKOTDB18=?, CKOTDB19=?, CKOTDB20=?, CKOTDB21=?, CKOTDB22=?, CKOTDB23=?, CKOTDB24=?, CKOTDB25=?, CKOTDB26=?, CKOTDB27=?, CKOTDB28=?, CKOTDB29=?, CKOTDB30=?, CKOTDB31=?  " & _
 "Where  Work_Year=" & Val(TYear) & " and work_Month=" & Val(TMonth) & " and PersonID=" & PerID

            cmdsqlStr = sqlStr
            exe.sqlStr = cmdsqlStr
            exe.cmdConnection()

            ' All 155 columns are rewritten, so days untouched by the loop are saved with the
            ' values already in the row.
            For i As Integer = 1 To 31
                exe.sqlParameter_Value("@p" & i, "NV", dr("DS" & i) & "")
            Next
            For i As Integer = 1 To 31
                exe.sqlParameter_Value("@p" & i + 31, "B", dr("ckh" & i) & "")
            Next
            For i As Integer = 1 To 31
                exe.sqlParameter_Value("@p" & i + 62, "NV", dr("DB" & i) & "")
            Next
            ' The overtime flags are copied from the row as loaded. They are False only if
            ' xIsBlank reset them.
            For i As Integer = 1 To 31
                exe.sqlParameter_Value("@p" & i + 93, "B", dr("CKOTDS" & i) & "")
            Next
            For i As Integer = 1 To 31
                exe.sqlParameter_Value("@p" & i + 124, "B", dr("CKOTDB" & i) & "")
            Next

            ' Any database error is reported only as "Data Error". The underlying exception text
            ' is dropped.
            Try
                exe.ExecuteNonQuery()
            Catch ex As Exception : Data_SaveTime = True : TEmpSt = "Data Error" : Exit Function
            End Try

        End If

    End Function

End Class
