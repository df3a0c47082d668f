' Loads an employee's monthly shift row and the matching shift-template row into the form's
' dataset, merges them day by day into the form-level arrays D and H, and writes the result to
' Tmp_Shift. LoadShiftEmp and Loadplate fill the ShiftEmp and Shifttemplate tables that Ck_Data
' and Ck_Data2 read, while Ck_Data3 and Ck_Data4 work on a row the caller passes in. The Ck_Data
' routines also append day codes to the form strings ck_Shift and ck_ShiftLine1. SaveData then
' reads D, H and OT, counts days per ShiftCase using the TAM_Shift table in ds_Table, and creates
' or updates the person's Tmp_Shift row.
Imports Janus.Windows.GridEX
Imports System.Data.SqlClient
Imports IT = TimeAtt.My.Resources
Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills the ShiftEmp table with the TAM_Work rows for one person in the month chosen on the
    ''' form: the year comes from ccI1's value and the month from MccMonthI1's value.
    ''' </summary>
    Sub LoadShiftEmp(ByVal id As Integer)
        ' If the table does not exist yet, Clear throws and the error is ignored, so the load
        ' still runs.
        Try
            ds_Table.Tables("ShiftEmp").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT   TAM_Work.* FROM TAM_Work " & _
                       "Where   personid=" & id & " and  Work_Year = " & ccI1.Value.Year & " and work_Month= " & MccMonthI1.Value
        da_Table.GetDataset(ds_Table, sqlStr, "ShiftEmp", False)
    End Sub
    ''' <summary>
    ''' Same pattern as LoadShiftEmp, but fills Shifttemplate with the template detail rows for the
    ''' given template id in the selected year and month.
    ''' </summary>
    Sub Loadplate(ByVal id As Integer)
        Try
            ds_Table.Tables("Shifttemplate").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT   TAM_ShifttemplateDetail.* FROM TAM_ShifttemplateDetail " & _
                       "Where  ID_Shifttemplate= " & id & " and  Work_Year = " & ccI1.Value.Year & " and work_Month= " & MccMonthI1.Value
        da_Table.GetDataset(ds_Table, sqlStr, "Shifttemplate", False)
    End Sub

    ''' <summary>
    ''' Merges template and employee data into D and H for days 1 to 31, using only the first row of
    ''' each table. The template is applied first, then each non-empty employee day overwrites it.
    ''' Example: template DS3 = "X" and employee DS3 = "Y" give D(3) = "Y"; if employee DS3 is
    ''' empty, D(3) stays "X". Days empty in both keep whatever D and H held before.
    ''' </summary>
    Sub Ck_Data()
        Dim i As Integer
        If ds_Table.Tables("Shifttemplate").Rows.Count > 0 Then
            Shifttemplate = ds_Table.Tables("Shifttemplate").Rows(0)
            For i = 1 To 31
                ' Appending "" turns a DBNull into an empty string, so null and blank cells are
                ' both skipped.
                If Shifttemplate("DS" & i) & "" <> "" Then
                    D(i) = Shifttemplate("DS" & i)
                    H(i) = Shifttemplate("CKH" & i)
                End If
            Next
        End If
        If ds_Table.Tables("ShiftEmp").Rows.Count > 0 Then
            ShiftEmp = ds_Table.Tables("ShiftEmp").Rows(0)
            For i = 1 To 31
                If ShiftEmp("DS" & i) & "" <> "" Then
                    D(i) = ShiftEmp("DS" & i)
                    H(i) = ShiftEmp("CKH" & i)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies the DS and CKH values of a caller-supplied row into D and H, and appends each
    ''' non-empty day code to ck_ShiftLine1 in day order. ck_ShiftLine1 is not reset here, so it
    ''' keeps growing across calls until the caller clears it.
    ''' </summary>
    Sub Ck_Data3(ByVal ShiftEmp As DataRow)
        Dim i As Integer
        For i = 1 To 31
            If ShiftEmp("DS" & i) & "" <> "" Then
                D(i) = ShiftEmp("DS" & i)
                H(i) = ShiftEmp("CKH" & i)
                ck_ShiftLine1 = ck_ShiftLine1 & D(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Like Ck_Data but reads the DB columns, sets only D, and appends every copied code to
    ''' ck_Shift. Both passes append, so all template codes come first and employee codes follow.
    ''' Example: template DB1 = "A" and employee DB1 = "B" leave D(1) = "B" but add "AB" to
    ''' ck_Shift.
    ''' </summary>
    Sub Ck_Data2()
        Dim i As Integer
        If ds_Table.Tables("Shifttemplate").Rows.Count > 0 Then
            Shifttemplate = ds_Table.Tables("Shifttemplate").Rows(0)
            For i = 1 To 31
                If Shifttemplate("DB" & i) & "" <> "" Then
                    D(i) = Shifttemplate("DB" & i)
                    ck_Shift = ck_Shift & D(i)
                End If
            Next
        End If
        If ds_Table.Tables("ShiftEmp").Rows.Count > 0 Then
            ShiftEmp = ds_Table.Tables("ShiftEmp").Rows(0)
            For i = 1 To 31
                If ShiftEmp("DB" & i) & "" <> "" Then
                    D(i) = ShiftEmp("DB" & i)
                    ck_Shift = ck_Shift & D(i)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Applies the DB columns of a passed row to D and appends each non-empty code to ck_Shift; H
    ''' is left unchanged.
    ''' </summary>
    Sub Ck_Data4(ByVal ShiftEmp As DataRow)
        Dim i As Integer
        For i = 1 To 31
            If ShiftEmp("DB" & i) & "" <> "" Then
                D(i) = ShiftEmp("DB" & i)
                ck_Shift = ck_Shift & D(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ensures a Tmp_Shift row exists for the person and OrderShift, then overwrites it with the 31
    ''' day codes in D, the flags in H, the OT values, the totals passed in and four counts of days
    ''' by shift case. D and H are the arrays the Ck_Data routines fill, so one of them has to run
    ''' before this call.
    ''' </summary>
    Sub SaveData(ByVal id As Integer, ByVal OrderShift As String, ByVal HOT As Double, ByVal HDay As Double, ByVal HOTC As Integer, ByVal HDayC As Integer, ByVal Cm_ID As Double, ByVal C_OFF As Integer)
        Dim i, S1, S2, S3, S4 As Integer
        Dim C As String
        Try
            ds_Table.Tables("Ck").Clear()
        Catch ex As Exception
        End Try
        ' OrderShift is embedded as a string literal with its single quotes doubled.
        sqlStr = "SELECT  Tmp_Shift.personid from Tmp_Shift " & _
          "Where personid=" & id & " and OrderShift='" & Replace(OrderShift, "'", "''") & "'"
        da_Table.GetDataset(ds_Table, sqlStr, "CK", False)
        ' The insert runs only when no row matched, so repeated saves for the same person and
        ' OrderShift update one row rather than adding more.
        If ds_Table.Tables("Ck").Rows.Count <= 0 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Only OrderShift is passed as a parameter; id and Cm_ID are written into the SQL
                ' text as numbers.
                cmdsqlStr = " insert into   Tmp_Shift(personID,OrderShift,CM_CostID) values( " & id & ",?," & Cm_ID & ")"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NV", OrderShift)
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch e As Exception
                ' A failed insert is rolled back and the error is passed on to the caller.
                cExecute.Rollback()
                Throw
            End Try
        End If
        ' S1 to S4 count days whose shift has ShiftCase 1, 2, 3 or any other value; they are saved
        ' as C1 to C4.
        C = ""
        S1 = 0
        S2 = 0
        S3 = 0
        S4 = 0
        For i = 1 To 31
            ' Empty days are not counted in any bucket.
            If D(i) & "" <> "" Then
                C = D(i)
                ' Strips the "+" marker and the six CodeFood codes so only the base shift code is
                ' left for the lookup; each removal ignores its own error, so one failing entry
                ' does not stop the rest.
                C = C.Replace("+", "")
                Try
                    C = C.Replace(LoginTime.CodeFood(1) & "", "")
                Catch ex As Exception
                End Try
                Try
                    C = C.Replace(LoginTime.CodeFood(2) & "", "")
                Catch ex As Exception
                End Try
                Try
                    C = C.Replace(LoginTime.CodeFood(3) & "", "")
                Catch ex As Exception
                End Try
                Try
                    C = C.Replace(LoginTime.CodeFood(4) & "", "")
                Catch ex As Exception
                End Try
                Try
                    C = C.Replace(LoginTime.CodeFood(5) & "", "")
                Catch ex As Exception
                End Try
                Try
                    C = C.Replace(LoginTime.CodeFood(6) & "", "")
                Catch ex As Exception
                End Try

                ' Chuyen Check

                If LoginTime.TypeProcess = 240 Then
                    ' When TypeProcess is 240, the two-letter codes VD, VE, PD, PE, SD, SE, TD and
                    ' TE are also removed wherever they appear, e.g. "AVD" becomes "A".
                    If InStr(C, "VD") > 0 Then
                        C = C.Replace("VD", "")
                    End If
                    If InStr(C, "VE") > 0 Then
                        C = C.Replace("VE", "")
                    End If
                    If InStr(C, "PD") > 0 Then
                        C = C.Replace("PD", "")
                    End If
                    If InStr(C, "PE") > 0 Then
                        C = C.Replace("PE", "")
                    End If
                    If InStr(C, "SD") > 0 Then
                        C = C.Replace("SD", "")
                    End If
                    If InStr(C, "SE") > 0 Then
                        C = C.Replace("SE", "")
                    End If
                    If InStr(C, "TD") > 0 Then
                        C = C.Replace("TD", "")
                    End If
                    If InStr(C, "TE") > 0 Then
                        C = C.Replace("TE", "")
                    End If
                End If

                Dim aShift() As DataRow
                ' Looks up the cleaned code in the TAM_Shift table held in ds_Table; the match is
                ' exact, so any leftover character makes it miss.
                aShift = ds_Table.Tables("TAM_Shift").Select("Shift_Code = '" & C & "'")
                Try
                    Dim k As Double
                    ' If no shift matches, aShift(0) throws and the catch skips the day, so it is
                    ' counted nowhere. A match with an empty or non-numeric ShiftCase gives Val =
                    ' 0 and lands in S4. Example: D(5) = "A+" with shift A of ShiftCase 2 adds one
                    ' to S2.
                    k = Val(aShift(0)("ShiftCase") & "")
                    If k = 1 Then
                        S1 = S1 + 1
                    ElseIf k = 2 Then
                        S2 = S2 + 1
                    ElseIf k = 3 Then
                        S3 = S3 + 1
                    Else
                        S4 = S4 + 1
                    End If
                Catch ex As Exception
                End Try
            End If
            ' Lets the form process pending messages between days so the window keeps responding
            ' during the loop.
            Application.DoEvents()
        Next
        ' The update runs in its own transaction, separate from the insert above.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' Uses positional ? placeholders, so the sqlParameter_Value calls below follow exactly the
        ' order of the ? marks: D1-D31, H1-H31, OT1-OT31, HDay, HOT, HDayc, HOTc, C_OFF, C1-C4,
        ' then personID and OrderShift. Adding or moving a column means moving its call to the
        ' same position.
        cmdsqlStr = " Update  Tmp_Shift " & _
        " set D1=?,D2=?,D3=?,D4=?,D5=?,D6=?,D7=?,D8=?,D9=?,D10=?,D11=?,D12=?,D13=?,D14=?,D15=?,D16=?,D17=?,D18=?,D19=?,D20=?,D21=?,D22=?,D23=?,D24=?,D25=?,D26=?,D27=?,D28=?,D29=?,D30=?,D31=? " & _
        " ,H1=?,H2=?,H3=?,H4=? ,H5=?,H6=?,H7=?,H8=?,H9=?,H10=?,H11=?,H12=?,H13=?,H14=?,H15=?,H16=?,H17=?,H18=?,H19=?,H20=?,H21=?,H22=?,H23=?,H24=?,H25=?,H26=?,H27=?,H28=?,H29=?,H30=?,H31=? " & _
        " ,OT1=?,OT2=?,OT3=?,OT4=?,OT5=?,OT6=?,OT7=?,OT8=?,OT9=?,OT10=?,OT11=?,OT12=?,OT13=?,OT14=?,OT15=?,OT16=?,OT17=?,OT18=?,OT19=?,OT20=?,OT21=?,OT22=?,OT23=?,OT24=?,OT25=?,OT26=?,OT27=?,OT28=?,OT29=?,OT30=?,OT31=?,HDay=?,HOT=? " & _
        " ,HDayc=?,HOTc=? ,C_OFF=? ,C1=? ,C2=?,C3=?,C4=? " & _
        "  Where personID= ? and OrderShift=?"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NV", D(1))
        cExecute.sqlParameter_Value("@p2", "NV", D(2))
        cExecute.sqlParameter_Value("@p3", "NV", D(3))
        cExecute.sqlParameter_Value("@p4", "NV", D(4))
        cExecute.sqlParameter_Value("@p5", "NV", D(5))
        cExecute.sqlParameter_Value("@p6", "NV", D(6))
        cExecute.sqlParameter_Value("@p7", "NV", D(7))
        cExecute.sqlParameter_Value("@p8", "NV", D(8))
        cExecute.sqlParameter_Value("@p9", "NV", D(9))
        cExecute.sqlParameter_Value("@p10", "NV", D(10))
        cExecute.sqlParameter_Value("@p11", "NV", D(11))
        cExecute.sqlParameter_Value("@p12", "NV", D(12))
        cExecute.sqlParameter_Value("@p13", "NV", D(13))
        cExecute.sqlParameter_Value("@p14", "NV", D(14))
        cExecute.sqlParameter_Value("@p15", "NV", D(15))
        cExecute.sqlParameter_Value("@p16", "NV", D(16))
        cExecute.sqlParameter_Value("@p17", "NV", D(17))
        cExecute.sqlParameter_Value("@p18", "NV", D(18))
        cExecute.sqlParameter_Value("@p19", "NV", D(19))
        cExecute.sqlParameter_Value("@p20", "NV", D(20))
        cExecute.sqlParameter_Value("@p21", "NV", D(21))
        cExecute.sqlParameter_Value("@p22", "NV", D(22))
        cExecute.sqlParameter_Value("@p23", "NV", D(23))
        cExecute.sqlParameter_Value("@p24", "NV", D(24))
        cExecute.sqlParameter_Value("@p25", "NV", D(25))
        cExecute.sqlParameter_Value("@p26", "NV", D(26))
        cExecute.sqlParameter_Value("@p27", "NV", D(27))
        cExecute.sqlParameter_Value("@p28", "NV", D(28))
        cExecute.sqlParameter_Value("@p29", "NV", D(29))
        cExecute.sqlParameter_Value("@p30", "NV", D(30))
        cExecute.sqlParameter_Value("@p31", "NV", D(31))
        ' Day flags from H are sent with type code "B".
        cExecute.sqlParameter_Value("@p32", "B", H(1))
        cExecute.sqlParameter_Value("@p33", "B", H(2))
        cExecute.sqlParameter_Value("@p34", "B", H(3))
        cExecute.sqlParameter_Value("@p35", "B", H(4))
        cExecute.sqlParameter_Value("@p36", "B", H(5))
        cExecute.sqlParameter_Value("@p37", "B", H(6))
        cExecute.sqlParameter_Value("@p38", "B", H(7))
        cExecute.sqlParameter_Value("@p39", "B", H(8))
        cExecute.sqlParameter_Value("@p40", "B", H(9))
        cExecute.sqlParameter_Value("@p41", "B", H(10))
        cExecute.sqlParameter_Value("@p42", "B", H(11))
        cExecute.sqlParameter_Value("@p43", "B", H(12))
        cExecute.sqlParameter_Value("@p44", "B", H(13))
        cExecute.sqlParameter_Value("@p45", "B", H(14))
        cExecute.sqlParameter_Value("@p46", "B", H(15))
        cExecute.sqlParameter_Value("@p47", "B", H(16))
        cExecute.sqlParameter_Value("@p48", "B", H(17))
        cExecute.sqlParameter_Value("@p49", "B", H(18))
        cExecute.sqlParameter_Value("@p50", "B", H(19))
        cExecute.sqlParameter_Value("@p51", "B", H(20))
        cExecute.sqlParameter_Value("@p52", "B", H(21))
        cExecute.sqlParameter_Value("@p53", "B", H(22))
        cExecute.sqlParameter_Value("@p54", "B", H(23))
        cExecute.sqlParameter_Value("@p55", "B", H(24))
        cExecute.sqlParameter_Value("@p56", "B", H(25))
        cExecute.sqlParameter_Value("@p57", "B", H(26))
        cExecute.sqlParameter_Value("@p58", "B", H(27))
        cExecute.sqlParameter_Value("@p59", "B", H(28))
        cExecute.sqlParameter_Value("@p60", "B", H(29))
        cExecute.sqlParameter_Value("@p61", "B", H(30))
        cExecute.sqlParameter_Value("@p62", "B", H(31))
        ' OT values come from the form-level OT array, which nothing in this file assigns; they
        ' are sent with type code "I".
        cExecute.sqlParameter_Value("@p63", "I", OT(1))
        cExecute.sqlParameter_Value("@p64", "I", OT(2))
        cExecute.sqlParameter_Value("@p65", "I", OT(3))
        cExecute.sqlParameter_Value("@p66", "I", OT(4))
        cExecute.sqlParameter_Value("@p67", "I", OT(5))
        cExecute.sqlParameter_Value("@p68", "I", OT(6))
        cExecute.sqlParameter_Value("@p69", "I", OT(7))
        cExecute.sqlParameter_Value("@p70", "I", OT(8))
        cExecute.sqlParameter_Value("@p71", "I", OT(9))
        cExecute.sqlParameter_Value("@p72", "I", OT(10))
        cExecute.sqlParameter_Value("@p73", "I", OT(11))
        cExecute.sqlParameter_Value("@p74", "I", OT(12))
        cExecute.sqlParameter_Value("@p75", "I", OT(13))
        cExecute.sqlParameter_Value("@p76", "I", OT(14))
        cExecute.sqlParameter_Value("@p77", "I", OT(15))
        cExecute.sqlParameter_Value("@p78", "I", OT(16))
        cExecute.sqlParameter_Value("@p79", "I", OT(17))
        cExecute.sqlParameter_Value("@p80", "I", OT(18))
        cExecute.sqlParameter_Value("@p81", "I", OT(19))
        cExecute.sqlParameter_Value("@p82", "I", OT(20))
        cExecute.sqlParameter_Value("@p83", "I", OT(21))
        cExecute.sqlParameter_Value("@p84", "I", OT(22))
        cExecute.sqlParameter_Value("@p85", "I", OT(23))
        cExecute.sqlParameter_Value("@p86", "I", OT(24))
        cExecute.sqlParameter_Value("@p87", "I", OT(25))
        cExecute.sqlParameter_Value("@p88", "I", OT(26))
        cExecute.sqlParameter_Value("@p89", "I", OT(27))
        cExecute.sqlParameter_Value("@p90", "I", OT(28))
        cExecute.sqlParameter_Value("@p91", "I", OT(29))
        cExecute.sqlParameter_Value("@p92", "I", OT(30))
        cExecute.sqlParameter_Value("@p93", "I", OT(31))
        ' HDay and HOT come before HDayC and HOTC, matching HDay=?,HOT=?,HDayc=?,HOTc=? in the SET
        ' list.
        cExecute.sqlParameter_Value("@p94", "F", HDay)
        cExecute.sqlParameter_Value("@p95", "F", HOT)
        cExecute.sqlParameter_Value("@p96", "F", HDayC)
        cExecute.sqlParameter_Value("@p97", "F", HOTC)
        cExecute.sqlParameter_Value("@p98", "I", C_OFF)
        ' The shift-case counts fill C1 to C4 in order.
        cExecute.sqlParameter_Value("@p99", "I", S1)
        cExecute.sqlParameter_Value("@p100", "I", S2)
        cExecute.sqlParameter_Value("@p101", "I", S3)
        cExecute.sqlParameter_Value("@p102", "I", S4)
        ' The last two values feed the WHERE clause and select the row checked or inserted at the
        ' start.
        cExecute.sqlParameter_Value("@p103", "I", id)
        cExecute.sqlParameter_Value("@p104", "NV", OrderShift)

        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
    End Sub


End Class
