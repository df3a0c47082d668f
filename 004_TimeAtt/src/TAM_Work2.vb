' Saves one employee's month of day codes, parsed from two comma-separated lines, into either
' TAM_Work or TAM_Work_request. The constructor fixes the target year and month and caches the
' PNM_Cmb3 table once. Data_SaveTime then finds the active person by code, looks up the unit code
' in that cache, and compares the unit's Cmb3ID with the person's own. A match writes to TAM_Work;
' a different unit writes to TAM_Work_request, which is also keyed by CMID. In both cases an
' existing row for the person, month and year is updated, otherwise one is inserted.
Option Compare Text
Imports TimeAtt.ModulClass
Imports TimeAtt.ModulJob
Public Class TAM_Work2
    Public xIsBlank As Boolean = False
    ''' <summary>
    ''' Holds the reason for the last failure of Data_SaveTime. It is reset to an empty string at
    ''' the start of each call, so it stays empty after a successful save.
    ''' </summary>
    Public TEmpSt As String
    ''' <summary>
    ''' Person lookup results, kept in table CkData. Data_SaveTime fills this and reads the person's
    ''' PersonID and Cmb3ID from its first row.
    ''' </summary>
    Private ds_Tmp As New DataSet
    Private da_Tmp As New Mydata(ModulClass.adoConn, , )
    Dim exe As New connExecute("")

    ''' <summary>
    ''' Receives the existing TAM_Work or TAM_Work_request row, in table DS. The row state after
    ''' loading decides between INSERT and UPDATE.
    ''' </summary>
    Private ds_ As DataSet = New DataSet
    Private da_ As New Mydata(ModulClass.adoConn, , )

    ''' <summary>
    ''' Cache of PNM_Cmb3, filled once in the constructor and searched by Cmb3Code on every save.
    ''' Later changes to that table are not seen by this instance.
    ''' </summary>
    Private ds_CM3 As New DataSet
    Private da_CM3 As New Mydata(ModulClass.adoConn, , )

    ''' <summary>
    ''' Both values hold plain digit text produced by Val, because they are concatenated straight
    ''' into the SQL text.
    ''' </summary>
    Dim TYear, TMonth As String
    Dim TForm As String
    Sub New(ByVal xYear As String, ByVal xMonth As String, Optional ByVal xForm As String = "")
        ' Val strips leading zeros and non-numeric text. For example, "07" becomes "7", and "" or
        ' "abc" becomes "0". The invariant culture keeps the output free of group separators.
        TYear = Val(xYear).ToString(Globalization.CultureInfo.InvariantCulture)
        TMonth = Val(xMonth).ToString(Globalization.CultureInfo.InvariantCulture)
        TForm = xForm

        ' On a new DataSet the table CM3 does not exist yet, so Clear fails here and the empty
        ' Catch swallows it.
        Try
            ds_CM3.Tables("CM3").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT  * FROM   PNM_Cmb3  "
        da_CM3.GetDataset(ds_CM3, sqlStr, "CM3")

    End Sub


    ''' <summary>
    ''' Returns False on success and True on any handled failure, with TEmpSt set. Field 0 of
    ''' txtStr1 is the person code, fields 1 to 31 are day codes and field 32 is the unit code.
    ''' txtStr2 supplies the matching per-day values at the same indexes.
    ''' </summary>
    Public Function Data_SaveTime(ByVal txtStr1 As String, ByVal txtStr2 As String) As Boolean
        Dim PersonID As String
        Dim idx, idxCm3 As Integer
        Dim mm As Double
        ' ArStr has 131 slots, but only slots 0 to 63 are filled. Only slots 0 and 32 are read
        ' afterwards.
        Dim ArStr(130), arrInstr1(), arrInstr2() As String
        TEmpSt = ""

        arrInstr1 = Split(txtStr1, ",")
        ' A blank second line becomes an array of 32 Nothing entries (indexes 0 to 31). Index 32
        ' is then out of range, and the Catch below turns that into an empty string.
        If txtStr2.Trim = "" Then
            ReDim arrInstr2(31)
        Else
            arrInstr2 = Split(txtStr2, ",")
        End If

        ' arrInstr1(32) is read without a Try. If txtStr1 has fewer than 33 fields, the exception
        ' escapes this function instead of setting TEmpSt.
        ArStr(0) = arrInstr1(0)
        For idx = 1 To 32
            ArStr(idx) = arrInstr1(idx)
            Try
                ' Slot 32 is written twice. At idx 1 it gets arrInstr2(1), but at idx 32 it is
                ' overwritten with arrInstr1(32). So ArStr(32) ends up as the unit code from field
                ' 32 of the first line.
                ArStr(31 + idx) = arrInstr2(idx)
            Catch ex As Exception
                ArStr(31 + idx) = ""
            End Try
        Next

        Try
            ds_Tmp.Tables("CkData").Clear()
        Catch ex As Exception
        End Try


        ' From here on, only a failure path sets the result to True. Reaching End Function leaves
        ' it False, meaning the save succeeded.
        Data_SaveTime = False
        Try
            ' Doubling single quotes keeps the person code inside its SQL literal. Only people
            ' with Resignstatus=1 and chkDeletePerson=1 are matched.
            sqlStr = "SELECT PNT_Person.PersonID, PNM_Cmb3.Cmb3ID, PNM_Cmb3.Cmb3Code    " &
             "FROM     PNT_Person INNER JOIN " &
             "  PNM_Cmb3 ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID   " &
             "where  PNT_Person.PersonCode ='" & Replace(ArStr(0) & "", "'", "''") & "' and  PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 "
            da_Tmp.GetDataset(ds_Tmp, sqlStr, "CkData")

            ' When several people match, only the first row is used. No match is reported as a
            ' failure, not thrown.
            If ds_Tmp.Tables("CkData").Rows.Count > 0 Then
                PersonID = ds_Tmp.Tables("CkData").Rows(0)("PersonID")
            Else
                Data_SaveTime = True
                TEmpSt = "Employee Search not found."
                Exit Function
            End If
        Catch ex As Exception
            Data_SaveTime = True
            TEmpSt = ex.Message
            Exit Function
        End Try

        ' The DataView is sorted by Cmb3Code so that Find can look up the unit code. Find returns
        ' the row index, or -1 when no row has that code.
        Dim bangding As New DataView(ds_CM3.Tables("CM3"))
        bangding.Sort = "Cmb3Code"
        idxCm3 = bangding.Find(ArStr(32) & "")
        If idxCm3 >= 0 Then
            ' Concatenating "" turns the Cmb3ID into text, which is then converted into the Double
            ' mm.
            mm = bangding(idxCm3)("Cmb3ID") & ""
            ' idxCm3 is reused as a branch flag. 1 means the unit in the input is the person's own
            ' unit (TAM_Work). 2 means a different unit (TAM_Work_request).
            If ds_Tmp.Tables("CkData").Rows(0)("Cmb3ID") = mm Then
                idxCm3 = 1
            Else
                idxCm3 = 2
            End If

        Else
            ' An unknown unit code stops the save with a fixed message, and nothing is written.
            Data_SaveTime = True
            TEmpSt = "รหัสหน่วยงาน ไม่ตรงกับฐานข้อมูลที่มีอยู่"
            Exit Function

        End If

        If idxCm3 = 1 Then
            '/////////////////////////////////////////////// Person
            ds_.Clear()
            ' PersonID was already copied, so clearing CkData here does not lose the key needed
            ' below.
            ds_Tmp.Clear()
            ' PersonID passes through Val for this lookup, but it is concatenated as-is in the
            ' INSERT and UPDATE below.
            sqlStr = " SELECT * FROM  TAM_Work Where  PersonID=" & Val(PersonID) & " and  work_Month= " & TMonth & "  and  Work_Year=" & TYear
            da_.GetDataset(ds_, sqlStr, "DS")
            Dim dt = ds_.Tables("DS")
            Dim dr As DataRow
            ' An existing row is blanked first, so days left empty in this input end up empty in
            ' the stored row.
            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)
                For idx = 1 To 31
                    dr("CKH" & idx) = False
                    dr("CKOTDS" & idx) = False
                    dr("CKOTDB" & idx) = False
                    'DS
                    dr("DS" & idx) = ""
                    dr("DB" & idx) = ""
                Next
            Else
                ' A new row only gets its flags set to False. DS and DB stay unset until a
                ' non-blank day code fills them, and appending "" when binding turns each value
                ' into text.
                dr = dt.NewRow
                For idx = 1 To 31
                    dr("CKH" & idx) = False
                    dr("CKOTDS" & idx) = False
                    dr("CKOTDB" & idx) = False
                Next
                dt.Rows.Add(dr)
            End If

            Try
                For idx = 1 To 31
                    Dim ckh1 As Boolean = False
                    ' Blank day codes are skipped entirely. That day's DB value is then not copied
                    ' from the second line either.
                    Dim dayCode As String = arrInstr1(idx).Trim
                    If dayCode <> "" Then
                        ' Codes are matched in upper case, and hour suffixes collapse to a base
                        ' code. For example, " vl12 " trims to "vl12" and is stored as "VL", and
                        ' "OFF" is stored as "H". Any other code is stored trimmed, with its
                        ' original casing.
                        Select Case dayCode.ToUpper
                            Case "OFF"
                                dayCode = "H"
                            Case "VL8", "VL12"
                                dayCode = "VL"
                            Case "PL8", "PL12"
                                dayCode = "PL"
                            Case "SL8", "SL12"
                                dayCode = "SL"

                            Case "ML8", "ML12"
                                dayCode = "ML"

                            Case "S8"
                                dayCode = "S"

                        End Select
                        dr("DS" & idx) = dayCode
                        dr("DB" & idx) = arrInstr2(idx)
                        ' ckh1 is never set to True, so every CKH flag is saved as False.
                        dr("ckh" & idx) = ckh1
                    End If
                Next

            Catch ex As Exception
                Data_SaveTime = True
                TEmpSt = ex.Message
                Exit Function
            End Try

            ' Added means no row existed for this person, month and year, so an INSERT is built.
            ' Otherwise the loaded row is updated.
            If dr.RowState = DataRowState.Added Then
                ' The 155 placeholders follow the column list: DS1-31, DB1-31, CKH1-31,
                ' CKOTDS1-31, CKOTDB1-31. Year, month and PersonID are concatenated as literals.
                sqlStr = " INSERT INTO TAM_Work( Work_Year, work_Month, PersonID, DS1, DS2, DS3, DS4, DS5, DS6, DS7, DS8, DS9, DS10, DS11, DS12, DS13, DS14, DS15, " &
                            "DS16, DS17, DS18, DS19, DS20, DS21, DS22, DS23, DS24,DS25, DS26, DS27, DS28, DS29, DS30, DS31  " &
                            ",DB1, DB2,DB3,DB4, DB5, DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20, DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31  " &
                            ",CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20,  CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, CKH31   " &
                            ", CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10, CKOTDS11, CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15" &
                    ", CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20, CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30, CKOTDS31 " &
                    ", CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, CKOTDB8, CKOTDB9, CKOTDB10, CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15" &
                    ", CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20, CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30, CKOTDB31) " &
                "VALUES(" & TYear & "," & TMonth & "," & PersonID & ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" &
                ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" &
                ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" &
                ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" &
                ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                cmdsqlStr = sqlStr
                exe.sqlStr = cmdsqlStr : exe.cmdConnection()
                ' Declares 93 parameters: 31 NV for DS, 31 NV for DB, then 31 B for CKH. This
                ' matches the first three column groups of the INSERT.
                exe.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV" &
                            ";NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV" &
                            ";B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")
                ' The numbering mirrors the column order: DS gets @p1-31, DB gets @p32-62 and CKH
                ' gets @p63-93.
                For idx = 1 To 31
                    exe.parameter("@p" & idx, dr("DS" & idx) & "")
                    exe.parameter("@p" & idx + 31, dr("DB" & idx) & "")
                    exe.parameter("@p" & idx + 62, dr("ckh" & idx) & "")
                Next
                ' @p94 to @p155 are the 62 CKOTDS and CKOTDB columns, all written as False.
                For idx = 94 To 155
                    exe.sqlParameter_Value("@p" & idx, "B", False)
                Next
                Try
                    exe.ExecuteNonQuery()
                Catch ex As Exception
                    Data_SaveTime = True
                    TEmpSt = "Data Error"
                    Exit Function
                End Try
            Else
                ' The SET order is DS, then CKH, then DB, unlike the INSERT. The parameter loops
                ' below must follow this order. The CKOTDS and CKOTDB columns are not in the SET
                ' list, so their stored values are left unchanged.
                sqlStr = " Update TAM_Work set " &
                "DS1=?, DS2=?, DS3=?, DS4=?, DS5=?, DS6=?, DS7=?, DS8=?" &
                 ", DS9=?, DS10=?, DS11=?, DS12=?, DS13=?, DS14=?, DS15=?" &
                 ", DS16=?, DS17=?, DS18=?, DS19=?, DS20=?, DS21=?, DS22=?, DS23=?, DS24=?" &
                 ",DS25=?, DS26=?, DS27=?, DS28=?, DS29=?, DS30=?, DS31=? " &
                 "  , " &
                "CKH1=?, CKH2=?, CKH3=?, CKH4=?, CKH5=?, CKH6=?, CKH7=?, CKH8=?, CKH9=?" &
                 ", CKH10=?, CKH11=?, CKH12=?, CKH13=?, CKH14=?, CKH15=?, CKH16=?, CKH17=?" &
                 ", CKH18=?, CKH19=?, CKH20=?, " &
                " CKH21=?, CKH22=?, CKH23=?, CKH24=?, CKH25=?, CKH26=?, CKH27=?, CKH28=?" &
                 ", CKH29=?, CKH30=?, CKH31=? " &
                  "  ,DB1=?, DB2=?, DB3=?, DB4=?, DB5=?, DB6=?, DB7=?, DB8=?, DB9=?, DB10=?" &
                  ", DB11=?, DB12=?, DB13=?," &
                 " DB14=?, DB15=?, DB16=?, DB17=?, DB18=?" &
                 ", DB19=?, DB20=?, DB21=?, DB22=?, DB23=?, DB24=?" &
                 ",DB25=?, DB26=?, DB27=?, DB28=?, DB29=?, DB30=?, DB31=? " &
                 " Where  Work_Year=" & TYear & " and work_Month=" & TMonth & " and PersonID=" & PersonID
                cmdsqlStr = sqlStr
                exe.sqlStr = cmdsqlStr : exe.cmdConnection()

                ' Parameters are created by number with their type. @p1-31 carry DS text, @p32-62
                ' carry CKH booleans and @p63-93 carry DB text, matching the SET list.
                For idx = 1 To 31
                    exe.sqlParameter_Value("@p" & idx, "NV", dr("DS" & idx) & "")
                Next
                For idx = 1 To 31
                    exe.sqlParameter_Value("@p" & idx + 31, "B", dr("ckh" & idx) & "")
                Next
                For idx = 1 To 31
                    exe.sqlParameter_Value("@p" & idx + 62, "NV", dr("DB" & idx) & "")
                Next

                Try
                    exe.ExecuteNonQuery()
                Catch ex As Exception
                    Data_SaveTime = True
                    TEmpSt = "Data Error"
                    Exit Function
                End Try
            End If
        End If

        '/////////////////////////////////////////////// Request
        If idxCm3 = 2 Then
            ' Same flow as the TAM_Work branch. The request row is also keyed by CMID, the Cmb3ID
            ' found for the input's unit code.
            ds_.Clear()
            ds_Tmp.Clear()
            ' mm is concatenated into the SQL text. It came from the cached Cmb3ID column, not
            ' from the raw input.
            sqlStr = " SELECT *  FROM  TAM_Work_request Where CMID =  " & mm & " and PersonID=" & Val(PersonID) & " and  work_Month= " & TMonth & "  and  Work_Year=" & TYear
            da_.GetDataset(ds_, sqlStr, "DS")
            Dim dt = ds_.Tables("DS")
            Dim dr As DataRow
            ' An existing request row is blanked before refilling, as in the TAM_Work branch.
            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)
                For idx = 1 To 31
                    dr("CKH" & idx) = False
                    dr("CKOTDS" & idx) = False
                    dr("CKOTDB" & idx) = False
                    'DS
                    dr("DS" & idx) = ""
                    dr("DB" & idx) = ""
                Next
            Else
                dr = dt.NewRow
                For idx = 1 To 31
                    dr("CKH" & idx) = False
                    dr("CKOTDS" & idx) = False
                    dr("CKOTDB" & idx) = False
                Next
                dt.Rows.Add(dr)
            End If

            Try
                For idx = 1 To 31
                    Dim ckh1 As Boolean = False
                    ' The same code mapping as the TAM_Work branch. Both Select blocks must be
                    ' kept in step when codes are added.
                    Dim dayCode As String = arrInstr1(idx).Trim
                    If dayCode <> "" Then
                        Select Case dayCode.ToUpper
                            Case "OFF"
                                dayCode = "H"
                            Case "VL8", "VL12"
                                dayCode = "VL"
                            Case "PL8", "PL12"
                                dayCode = "PL"
                            Case "SL8", "SL12"
                                dayCode = "SL"

                            Case "ML8", "ML12"
                                dayCode = "ML"

                            Case "S8"
                                dayCode = "S"

                        End Select
                        dr("DS" & idx) = dayCode
                        dr("DB" & idx) = arrInstr2(idx)
                        dr("ckh" & idx) = ckh1
                    End If
                Next

            Catch ex As Exception
                Data_SaveTime = True
                TEmpSt = ex.Message
                Exit Function
            End Try

            ' Added means no request row existed for this person, month, year and CMID.
            If dr.RowState = DataRowState.Added Then
                ' Same 155 columns as the TAM_Work INSERT, plus CMID as column 156, which needs
                ' one extra placeholder at the end.
                sqlStr = " INSERT INTO TAM_Work_request( Work_Year, work_Month, PersonID, DS1, DS2, DS3, DS4, DS5, DS6, DS7, DS8, DS9, DS10, DS11, DS12, DS13, DS14, DS15, " &
                            "DS16, DS17, DS18, DS19, DS20, DS21, DS22, DS23, DS24,DS25, DS26, DS27, DS28, DS29, DS30, DS31  " &
                            ",DB1, DB2,DB3,DB4, DB5, DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20, DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31  " &
                            ",CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20,  CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, CKH31   " &
                            ", CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10, CKOTDS11, CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15" &
                    ", CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20, CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30, CKOTDS31 " &
                    ", CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, CKOTDB8, CKOTDB9, CKOTDB10, CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15" &
                    ", CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20, CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30, CKOTDB31,CMID) " &
                "VALUES(" & TYear & "," & TMonth & "," & PersonID & ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" &
                ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" &
                ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" &
                ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" &
                ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                cmdsqlStr = sqlStr
                exe.sqlStr = cmdsqlStr : exe.cmdConnection()
                exe.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV" &
                            ";NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV" &
                            ";B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")
                For idx = 1 To 31
                    exe.parameter("@p" & idx, dr("DS" & idx) & "")
                    exe.parameter("@p" & idx + 31, dr("DB" & idx) & "")
                    exe.parameter("@p" & idx + 62, dr("ckh" & idx) & "")
                Next
                For idx = 94 To 155
                    exe.sqlParameter_Value("@p" & idx, "B", False)
                Next
                ' @p156 binds CMID as a number from mm. This keeps the new request row tied to the
                ' unit that was looked up.
                exe.sqlParameter_Value("@p156", "NM", mm)
                Try
                    exe.ExecuteNonQuery()
                Catch ex As Exception
                    Data_SaveTime = True
                    TEmpSt = "Data Error"
                    Exit Function
                End Try
            Else
                ' The WHERE clause adds CMID, so one person can have separate request rows per
                ' unit in the same month.
                sqlStr = " Update TAM_Work_request set " &
                "DS1=?, DS2=?, DS3=?, DS4=?, DS5=?, DS6=?, DS7=?, DS8=?" &
                 ", DS9=?, DS10=?, DS11=?, DS12=?, DS13=?, DS14=?, DS15=?" &
                 ", DS16=?, DS17=?, DS18=?, DS19=?, DS20=?, DS21=?, DS22=?, DS23=?, DS24=?" &
                 ",DS25=?, DS26=?, DS27=?, DS28=?, DS29=?, DS30=?, DS31=? " &
                 "  , " &
                "CKH1=?, CKH2=?, CKH3=?, CKH4=?, CKH5=?, CKH6=?, CKH7=?, CKH8=?, CKH9=?" &
                 ", CKH10=?, CKH11=?, CKH12=?, CKH13=?, CKH14=?, CKH15=?, CKH16=?, CKH17=?" &
                 ", CKH18=?, CKH19=?, CKH20=?, " &
                " CKH21=?, CKH22=?, CKH23=?, CKH24=?, CKH25=?, CKH26=?, CKH27=?, CKH28=?" &
                 ", CKH29=?, CKH30=?, CKH31=? " &
                  "  ,DB1=?, DB2=?, DB3=?, DB4=?, DB5=?, DB6=?, DB7=?, DB8=?, DB9=?, DB10=?" &
                  ", DB11=?, DB12=?, DB13=?," &
                 " DB14=?, DB15=?, DB16=?, DB17=?, DB18=?" &
                 ", DB19=?, DB20=?, DB21=?, DB22=?, DB23=?, DB24=?" &
                 ",DB25=?, DB26=?, DB27=?, DB28=?, DB29=?, DB30=?, DB31=? " &
                 "  Where  Work_Year=" & TYear & " and work_Month=" & TMonth & " and PersonID=" & PersonID & "  and CMID=" & mm
                cmdsqlStr = sqlStr
                exe.sqlStr = cmdsqlStr : exe.cmdConnection()

                ' Same parameter numbering as the TAM_Work UPDATE: DS, then CKH, then DB.
                For idx = 1 To 31
                    exe.sqlParameter_Value("@p" & idx, "NV", dr("DS" & idx) & "")
                Next
                For idx = 1 To 31
                    exe.sqlParameter_Value("@p" & idx + 31, "B", dr("ckh" & idx) & "")
                Next
                For idx = 1 To 31
                    exe.sqlParameter_Value("@p" & idx + 62, "NV", dr("DB" & idx) & "")
                Next


                Try
                    exe.ExecuteNonQuery()
                Catch ex As Exception
                    ' An execution failure reports only a generic message. The underlying
                    ' exception text is not kept in TEmpSt.
                    Data_SaveTime = True
                    TEmpSt = "Data Error"
                    Exit Function
                End Try
            End If
        End If

    End Function
End Class
