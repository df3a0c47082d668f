' Builds per-person shift totals and a per-group count of day codes for one month. CountShift2
' first converts each company shift's "H:M" length into minutes. It then walks every selected
' employee and lets LoadShiftEmp, Loadplate, Ck_Data and Ck_Data2 run before it reads the
' form-level day arrays D and H, passing two sets of totals per person to SaveData. Next, for each
' organisational group, it flags the members in Tmp_Shift through CkWH and collects every distinct
' day code among them. For each code it inserts a Tmp_SumShift row holding 31 daily counts.
' Tmp_Shift and Tmp_SumShift are emptied at the start, and every write runs in its own connExecute
' transaction that is rolled back on failure.
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO
Imports Janus.Windows.GridEX
Imports np = Janus.Windows.GridEX.EditControls.NumericEditBox
Imports System.Data.SqlClient
Imports Janus.Windows
Imports Microsoft.Office
Imports Word = Microsoft.Office.Interop.Word
Imports System.Drawing.Drawing2D
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports ClosedXML.Excel

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GroupOrderby4 is the column list of the distinct group query, and GroupOrderby1 is text
    ''' appended after its filter. W1 and W2 choose the two grouping levels: 8 means the position
    ''' code, and any other number k means the Cmbk code column. Nothing is returned; the results
    ''' are the rows left in Tmp_SumShift and whatever SaveData records per person.
    ''' </summary>
    Sub CountShift2(ByVal GroupOrderby1 As String, ByVal GroupOrderby4 As String, ByVal W1 As String, ByVal W2 As String)
        Dim iRow As DataRow, pRow As DataRow, TAM() As DataRow
        Dim aryTmp1() As Integer

        Dim aryTmp2() As Long = {0, 0, 0}
        Dim tblSS As New DataTable
        Dim Shstr As String, sqlStr2 As String
        Dim S As String, whereStr As String
        Dim tas8 As String()

        Dim RDate As System.DateTime
        Dim n As Integer


        Try
            ' Clearing the cached table keeps rows from an earlier run out of the fresh load; the
            ' catch covers the first run, when the dataset has no such table yet.
            ds_Table.Tables("TAM_Shift").Clear()
        Catch ex As Exception

        End Try

        ' S is a filter fragment taken from LoginTime, and the checkbox picks the L_Wh_NoResig
        ' variant over L_Wh. The same choice is made again before the grouping phase.
        If CheckBox10.Checked = True Then
            S = LoginTime.L_Wh_NoResig
        Else
            S = LoginTime.L_Wh
        End If

        sqlStr = "SELECT * FROM TAM_Shift Where ID_Company = " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Shift", False)
        Try
            ' Adding the column throws when the table already has it from a previous run, and the
            ' catch ignores that. Later reads use "TotalH", which still finds this column because
            ' DataTable name lookup ignores case when only one column matches.
            ds_Table.Tables("TAM_Shift").Columns.Add(New DataColumn("ToTalH", GetType(Double)))
        Catch ex As Exception

        End Try
        ReDim aryTmp1(2)
        For Each iRow In ds_Table.Tables("TAM_Shift").Rows
            Try
                ' Total_TimeinShift is read as hours and minutes separated by a colon; a null
                ' value fails the string conversion and falls back to 0:0.
                tas8 = iRow("Total_TimeinShift").Split(":")
            Catch ex As Exception
                tas8 = "0:0".Split(":")
            End Try
            Try
                ' Stores the shift length in minutes: "8:30" gives 8 * 60 + 30 = 510. A value
                ' without a colon, such as "8", has no second part, so tas8(1) throws and the
                ' length becomes 0.
                iRow("ToTalH") = Val((tas8(0) & "")) * 60 + Val(tas8(1))
            Catch ex As Exception
                iRow("ToTalH") = 0
            End Try
        Next

        ' _Wh and empType supply more filter text appended after S, and the grouping phase
        ' rebuilds the same text so both phases filter people alike.
        whereStr = _Wh()
        whereStr &= empType()


        Try
            ds_Table.Tables("DataTime").Clear()
        Catch ex As Exception

        End Try

        ' LoginTime.sqlForm must supply the FROM clause naming PNT_Person, because the INNER JOIN
        ' follows it directly. The CMb1ID to CMb6ID columns are kept so SaveData can receive the
        ' group id picked by Shift_TAM_Work_requestCMID.
        sqlStr = "Select " &
            " PNT_Person.PersonID," &
                "PNT_Person.CMB1ID,PNT_Person.CMb2ID, PNT_Person.CMb3ID, PNT_Person.CMb4ID, PNT_Person.CMb5ID, PNT_Person.CMb6ID,  " &
                " TAP_DataTime.ID_Shifttemplate " & LoginTime.sqlForm &
            "    INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " &
            S &
                "  " &
                whereStr


        da_Table.GetDataset(ds_Table, sqlStr, "DataTime", False)

        ' Showing the panels and refreshing before the long loop lets the progress bar paint
        ' before any work starts.
        xgp1.Visible = True
        xgp2.Visible = True
        Me.XtraProgressBar1.Visible = True
        Me.Refresh()

        Try
            ' A delete with no WHERE clears the whole work table. If it fails, it is rolled back
            ' and the run continues with whatever rows remain.
            cExecute = New connExecute("")

            cExecute.BeginTransaction()
            cmdSqlStr = " delete  Tmp_Shift "
            cExecute.sqlStr = cmdSqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        Try
            cExecute = New connExecute("")

            cExecute.BeginTransaction()
            cmdSqlStr = " delete  Tmp_sumShift "
            cExecute.sqlStr = cmdSqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try


        aryTmp2(0) = 0
        aryTmp2(1) = 0
        aryTmp2(2) = 0

        ' aryTmp2 is progress state: index 0 holds the total to process and index 1 the number
        ' done. It is reset and reused for the per-code loop later.
        aryTmp2(0) = ds_Table.Tables("DataTime").Rows.Count



        Dim TotalWH As Double = 0
        Dim Total_Lat As Double = 0
        Dim SumTotal As Double = 0
        Dim CountDay As Double = 0
        Dim NotWH As Integer = 0
        XtraProgressBar1.BarValue = 0

        tblSS.Columns.Add("personid", GetType(Double))
        tblSS.Columns.Add("Time_", GetType(Integer))
        For n = 1 To 32
            tblSS.Columns.Add("D" & n, GetType(Integer))
        Next
        tblSS.PrimaryKey = New DataColumn() {tblSS.Columns("personid"), tblSS.Columns("Time_")}


        For Each iRow In ds_Table.Tables("DataTime").Rows
            ' DoEvents lets the form handle pending messages, including progress bar painting,
            ' during this long loop.
            Application.DoEvents()
            ' The loop below reads D and H after LoadShiftEmp, Loadplate and Ck_Data have run, so
            ' these form-level arrays and ck_Shift are reset per person to keep one employee's
            ' codes out of the next. The days use indexes 1 to 31, and index 0 is never read here.
            D = New String(31) {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
            H = New Boolean(31) {}
            OT = New Integer(31) {}
            ck_Shift = ""
            LoadShiftEmp(CInt(iRow("personid")))
            Loadplate(Val(iRow("ID_Shifttemplate") & ""))



            Ck_Data()
            ' First pass: TotalWH and SumTotal collect the minutes and days of codes marked with
            ' "+". Total_Lat and CountDay collect those of plain codes. NotWH counts days flagged
            ' in H or left empty.
            TotalWH = 0
            Total_Lat = 0
            SumTotal = 0
            CountDay = 0
            NotWH = 0
            n = 1
            While n <= 31
                If D(n) <> "" Then

                    ' A "+" anywhere in the code, or a "-" when TypeProcess is 12, sends the day
                    ' to the worked totals. Substring(1) drops only the first character, so "+A"
                    ' looks up shift "A".
                    If InStr(D(n), "+") > 0 Or (LoginTime.TypeProcess = 12 And InStr(D(n), "-") > 0) Then
                        TAM = ds_Table.Tables("TAM_Shift").Select("Shift_Code='" & D(n).Substring(1) & "' ")
                        If TAM.Length > 0 Then
                            ' With TypeProcess 167, a splitShift shift moves HP_M minutes from the
                            ' worked total to the other total and adds one other day. Example:
                            ' TotalH 540 and HP_M 60 add 480 to TotalWH and 60 to Total_Lat. A
                            ' null splitShift makes the comparison throw, and the catch then
                            ' counts the full length as worked.
                            If LoginTime.TypeProcess = 167 Then
                                Try
                                    If TAM(0)("splitShift") = True Then
                                        Total_Lat = Total_Lat + LoginTime.HP_M
                                        CountDay = CountDay + 1
                                        TotalWH = TotalWH + (TAM(0)("TotalH") - LoginTime.HP_M)
                                        SumTotal = SumTotal + 1
                                    Else
                                        TotalWH = TotalWH + TAM(0)("TotalH")
                                        SumTotal = SumTotal + 1
                                    End If
                                Catch ex As Exception
                                    TotalWH = TotalWH + TAM(0)("TotalH")
                                    SumTotal = SumTotal + 1
                                End Try
                            Else
                                TotalWH = TotalWH + TAM(0)("TotalH")
                                SumTotal = SumTotal + 1
                            End If

                        End If
                    Else


                        ' Plain codes lose each CodeFood marker before lookup, so a code carrying
                        ' a food marker still finds its shift. String.Replace throws when the
                        ' search text is empty, so each Try keeps an unset CodeFood entry from
                        ' stopping removal of the rest.
                        Shstr = D(n)

                        Try
                            Shstr = Shstr.Replace(LoginTime.CodeFood(1) & "", "")
                        Catch ex As Exception

                        End Try
                        Try
                            Shstr = Shstr.Replace(LoginTime.CodeFood(2) & "", "")
                        Catch ex As Exception

                        End Try
                        Try
                            Shstr = Shstr.Replace(LoginTime.CodeFood(3) & "", "")
                        Catch ex As Exception

                        End Try
                        Try
                            Shstr = Shstr.Replace(LoginTime.CodeFood(4) & "", "")
                        Catch ex As Exception

                        End Try
                        Try
                            Shstr = Shstr.Replace(LoginTime.CodeFood(5) & "", "")
                        Catch ex As Exception

                        End Try
                        Try
                            Shstr = Shstr.Replace(LoginTime.CodeFood(6) & "", "")
                        Catch ex As Exception

                        End Try

                        ' A matched plain shift adds its whole length to Total_Lat and one day to
                        ' CountDay; an unmatched code adds nothing.
                        TAM = ds_Table.Tables("TAM_Shift").Select("Shift_Code='" & Shstr & "' ")
                        If TAM.Length > 0 Then
                            Total_Lat = Total_Lat + TAM(0)("TotalH")
                            CountDay = CountDay + 1
                        End If
                    End If
                    ' With ck_Detail checked, a day whose code equals CLeave(1), ignoring case and
                    ' surrounding spaces, adds HP_M minutes and one day to the non-worked totals.
                    If ck_Detail.Checked = True Then
                        If D(n).Trim.ToUpper = (LoginTime.CLeave(1) & "").ToUpper Then
                            Total_Lat = Total_Lat + LoginTime.HP_M
                            CountDay = CountDay + 1
                        End If
                    End If
                    ' An H day counts toward NotWH only if it exists in the chosen month. The
                    ' DateTime constructor throws for a day past the month's end, such as 30
                    ' February, and the catch skips the count. The year comes from ccI1 and the
                    ' month from MccMonthI1.
                    If H(n) = True Then
                        Try

                            Dim DS = ccI1.Value
                            RDate = New System.DateTime(DS.Year, MccMonthI1.Value, n)
                            NotWH += 1
                        Catch ex As Exception

                        End Try

                    End If
                Else
                    ' Reached only for an empty code, since VB compares Nothing equal to "". Empty
                    ' days that exist in the month count toward NotWH the same way H days do.
                    If Trim(D(n) & "") = "" Then

                        Try
                            Dim DS = ccI1.Value
                            RDate = New System.DateTime(DS.Year, MccMonthI1.Value, n)
                            NotWH += 1
                        Catch ex As Exception

                        End Try

                    End If
                End If
                n = n + 1
            End While

            ' SaveData gets the person, pass number 1, the four totals, a group id and NotWH. When
            ' Shift_TAM_Work_requestCMID is a k above 0, the group id is the person's CMbkID, so 3
            ' reads CMb3ID; when it is 0, the id passed is 0.
            If LoginTime.Shift_TAM_Work_requestCMID = 0 Then
                SaveData(CInt(iRow("personid")), 1, TotalWH, Total_Lat, SumTotal, CountDay, 0, NotWH)
            Else
                SaveData(CInt(iRow("personid")), 1, TotalWH, Total_Lat, SumTotal, CountDay, iRow("CMb" & LoginTime.Shift_TAM_Work_requestCMID & "ID"), NotWH)
            End If


            ' The second pass reuses D and OT for whatever Ck_Data2 produces. H is neither reset
            ' nor read here, and NotWH is not recounted, so 0 is saved in its place.
            D = New String(31) {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}

            OT = New Integer(31) {}
            Ck_Data2()
            TotalWH = 0
            Total_Lat = 0
            SumTotal = 0
            CountDay = 0
            n = 1
            While n <= 31
                If D(n) <> "" Then
                    If InStr(D(n), "+") > 0 Or (LoginTime.TypeProcess = 12 And InStr(D(n), "-") > 0) Then
                        ' An "O+" code, in any letter case, carries hours instead of a shift code:
                        ' "O+3" adds 3 * 60 = 180 minutes, the same unit as TotalH. Val reads a
                        ' leading number and ignores any text after it, so "o+2.5" adds 150.
                        If InStr(D(n).ToUpper, "O+") > 0 Then
                            TotalWH = TotalWH + Val(D(n).ToUpper.Replace("O+", "")) * 60
                            SumTotal = SumTotal + 1
                        Else
                            ' All other marked codes follow the first-pass rules, including the
                            ' TypeProcess 167 split.
                            TAM = ds_Table.Tables("TAM_Shift").Select("Shift_Code='" & D(n).Substring(1) & "' ")
                            If TAM.Length > 0 Then
                                If LoginTime.TypeProcess = 167 Then
                                    Try
                                        If TAM(0)("splitShift") = True Then
                                            Total_Lat = Total_Lat + LoginTime.HP_M
                                            CountDay = CountDay + 1
                                            TotalWH = TotalWH + (TAM(0)("TotalH") - LoginTime.HP_M)
                                            SumTotal = SumTotal + 1
                                        Else
                                            TotalWH = TotalWH + TAM(0)("TotalH")
                                            SumTotal = SumTotal + 1
                                        End If
                                    Catch ex As Exception
                                        TotalWH = TotalWH + TAM(0)("TotalH")
                                        SumTotal = SumTotal + 1
                                    End Try
                                Else
                                    TotalWH = TotalWH + TAM(0)("TotalH")
                                    SumTotal = SumTotal + 1
                                End If

                            End If
                        End If
                    Else


                        Shstr = D(n)

                        Try
                            Shstr = Shstr.Replace(LoginTime.CodeFood(1) & "", "")
                        Catch ex As Exception

                        End Try
                        Try
                            Shstr = Shstr.Replace(LoginTime.CodeFood(2) & "", "")
                        Catch ex As Exception

                        End Try
                        Try
                            Shstr = Shstr.Replace(LoginTime.CodeFood(3) & "", "")
                        Catch ex As Exception

                        End Try
                        Try
                            Shstr = Shstr.Replace(LoginTime.CodeFood(4) & "", "")
                        Catch ex As Exception

                        End Try
                        Try
                            Shstr = Shstr.Replace(LoginTime.CodeFood(5) & "", "")
                        Catch ex As Exception

                        End Try
                        Try
                            Shstr = Shstr.Replace(LoginTime.CodeFood(6) & "", "")
                        Catch ex As Exception

                        End Try

                        TAM = ds_Table.Tables("TAM_Shift").Select("Shift_Code='" & Shstr & "' ")
                        If TAM.Length > 0 Then
                            Total_Lat = Total_Lat + TAM(0)("TotalH")
                            CountDay = CountDay + 1
                        End If
                    End If
                    If ck_Detail.Checked = True Then
                        If D(n).Trim.ToUpper = (LoginTime.CLeave(1) & "").ToUpper Then
                            Total_Lat = Total_Lat + LoginTime.HP_M
                            CountDay = CountDay + 1
                        End If
                    End If
                End If
                n = n + 1
            End While

            ' ck_Shift was reset to "" for this person, so pass 2 totals are saved only when the
            ' loaders left it non-empty.
            If ck_Shift <> "" Then

                If LoginTime.Shift_TAM_Work_requestCMID = 0 Then
                    SaveData(CInt(iRow("personid")), 2, TotalWH, Total_Lat, SumTotal, CountDay, 0, 0)
                Else
                    SaveData(CInt(iRow("personid")), 2, TotalWH, Total_Lat, SumTotal, CountDay, iRow("CMb" & LoginTime.Shift_TAM_Work_requestCMID & "ID"), 0)
                End If
            End If

            ' Progress is a whole percentage: 37 of 150 people done gives Int(24.67) = 24. The
            ' loop runs only over existing rows, so aryTmp2(0) is at least 1 here. Updates stop
            ' once BarValue reaches BarMax.
            aryTmp2(1) = aryTmp2(1) + 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((aryTmp2(1) / aryTmp2(0)) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next

        xgp1.Visible = True
        xgp2.Visible = True
        Dim FT1 As String
        ' FT1 uses INNER JOINs from each person to the six Cmb master tables, PNM_Initial and
        ' PNM_Position. A person with no match in any of them drops out of the group list and out
        ' of every count below.
        FT1 = " PNT_Person " &
               "INNER JOIN PNM_Cmb1 ON " &
                    " PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID " &
                "INNER JOIN PNM_Cmb2 ON " &
                    " PNT_Person.Cmb2ID =  PNM_Cmb2.Cmb2ID " &
                "INNER JOIN " &
                    " PNM_Cmb3 ON " &
                    " PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID " &
                "INNER JOIN PNM_Cmb4 ON " &
                   " PNT_Person.Cmb4ID =  PNM_Cmb4.Cmb4ID " &
                "INNER JOIN " &
                    " PNM_Cmb5 ON" &
                    " PNT_Person.Cmb5ID =  PNM_Cmb5.Cmb5ID " &
                "INNER JOIN " &
                   " PNM_Cmb6 ON " &
                   " PNT_Person.cmb6ID =  PNM_Cmb6.cmb6ID " &
                "INNER JOIN PNM_Initial ON " &
                    " PNT_Person.InitialID = PNM_Initial.InitialID  " &
                "INNER JOIN PNM_Position ON" &
                    " PNT_Person.PositionID = PNM_Position.PositionID "



        If CheckBox10.Checked = True Then
            S = LoginTime.L_Wh_NoResig
        Else
            S = LoginTime.L_Wh
        End If


        whereStr = _Wh()
        whereStr &= empType()


        Try
            ds_Table.Tables("P").Clear()
        Catch ex As Exception

        End Try


        ' GroupOrderby4 names the columns whose distinct combinations become groups. The pRow
        ' reads below use s1, or the CmbW1Code, CmbW2Code and PositionCode columns, so those must
        ' appear in GroupOrderby4.
        sqlStr2 = " Select Distinct " & GroupOrderby4 &
                         "  From " & FT1 & S & " " & whereStr & GroupOrderby1


        da_Table.GetDataset(ds_Table, sqlStr2, "P", False)

        Dim s1(2) As String

        ' s1 holds the two grouping column names used with S2: level 8 maps to PositionCode and
        ' any other level k to Cmbk Code, so W1 = 2 gives Cmb2Code. Appending to an unset element
        ' works because VB string concatenation treats Nothing as empty.
        If Val(W1 & "") = 8 Then
            s1(0) += "PositionCode"
        Else
            s1(0) += "Cmb" & W1 & "Code"
        End If

        If Val(W2 & "") = 8 Then
            s1(1) += "PositionCode"
        Else
            s1(1) += "Cmb" & W2 & "Code"
        End If

        ' Each group's ComName key joins its codes with colons, such as "A01:B02" with S2 checked
        ' or "A01:B02:P1" without it, and it tags the group's rows in Tmp_SumShift.
        For Each pRow In ds_Table.Tables("P").Rows

            Try
                cExecute = New connExecute("")

                cExecute.BeginTransaction()
                If S2.Checked = True Then
                    ' Deleting this key's old rows first means a key that repeats in the P list
                    ' replaces its summary rows instead of doubling them. Single quotes are
                    ' doubled for the SQL literal.
                    cmdSqlStr = "Delete  Tmp_SumShift  Where ComName = '" & CStr(pRow(s1(0)) & ":" & pRow(s1(1))).Replace("'", "''") & "' "
                Else
                    cmdSqlStr = "Delete  Tmp_SumShift  Where ComName = '" & CStr(pRow("Cmb" & W1 & "Code") & ":" & pRow("Cmb" & W2 & "Code") & ":" & pRow("PositionCode")).Replace("'", "''") & "' "

                End If

                cExecute.sqlStr = cmdSqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")

                cExecute.BeginTransaction()
                ' CkWH marks the current group's members: every row is cleared, then the next
                ' update sets 1 only for persons passing FT1, S, whereStr and this group's code
                ' match. Every later read for the group filters on CkWH = 1, so this reset must
                ' run first.
                cmdSqlStr = "Update  Tmp_Shift   set CkWH = 0 "
                cExecute.sqlStr = cmdSqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            sqlStr = " Update Tmp_Shift set Tmp_Shift.CkWH = 1   " &
                                "FROM  " & FT1 &
                                "  INNER JOIN Tmp_Shift Tmp_Shift ON PNT_Person.PersonID = Tmp_Shift.PersonID "

            If S2.Checked = True Then
                sqlStr += S & " " & whereStr & " and (" & s1(0) & "=  '" & CStr(pRow(s1(0)) & "").Replace("'", "''") & "' and " & s1(1) & "='" & CStr(pRow(s1(1)) & "").Replace("'", "''") & "')"
            Else
                sqlStr += S & " " & whereStr & " and (Cmb" & W1 & "Code=  '" & CStr(pRow("Cmb" & W1 & "Code") & "").Replace("'", "''") & "' and Cmb" & W2 & "Code='" & CStr(pRow("Cmb" & W2 & "Code") & "").Replace("'", "''") & "' and PositionCode='" & CStr(pRow("PositionCode") & "").Replace("'", "''") & "')"
            End If

            Try
                cExecute = New connExecute("")

                cExecute.BeginTransaction()
                cmdSqlStr = sqlStr
                cExecute.sqlStr = cmdSqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' Builds a UNION of D2 through D31 that is appended to the D1 select below. The result
            ' is one column named D1 listing each distinct code any member has on any day, with
            ' repeats across days removed.
            sqlStr = ""
            n = 2
            While n <= 31

                sqlStr = sqlStr & " union SELECT DISTINCT D" & n & " FROM   Tmp_Shift Where CkWH = 1    "

                n = n + 1
            End While

            Try
                ds_Table.Tables("Shift").Clear()
            Catch ex As Exception
            End Try

            sqlStr = "select Distinct * from (SELECT DISTINCT D1 FROM Tmp_Shift Where CkWH = 1  " & sqlStr & "  ) as a"
            da_Table.GetDataset(ds_Table, sqlStr, "Shift", False)

            If ds_Table.Tables("Shift").Rows.Count > 0 Then
                Dim ss1() As Integer
                ' HH numbers the group's codes in query order and is stored as Num. It also
                ' advances for blank and skipped codes, so Num can have gaps: a blank first code
                ' makes the first inserted row Num 2.
                Dim HH As Integer = 0

                ' Progress restarts for each group and now counts that group's distinct codes.
                aryTmp2(1) = 0
                aryTmp2(2) = 0
                aryTmp2(0) = ds_Table.Tables("Shift").Rows.Count
                XtraProgressBar1.BarValue = 0

                xgp1.Visible = True
                xgp2.Visible = True
                For Each iRow In ds_Table.Tables("Shift").Rows
                    HH = HH + 1
                    ' ss1 holds per-day counts in indexes 1 to 31, and ReDim gives fresh zeros for
                    ' each code.
                    ReDim ss1(32)
                    If Trim(iRow("D1") & "") <> "" Then
                        n = 1
                        ' Runs one COUNT query per day: the number of group members whose Dn
                        ' equals this code, using the same joins and filters as the membership
                        ' update.
                        While n <= 31
                            Try
                                ds_Table.Tables("C").Clear()
                            Catch ex As Exception
                            End Try

                            sqlStr = "  SELECT COUNT(*) AS CountS    FROM  " & FT1 &
                                    "  INNER JOIN Tmp_Shift Tmp_Shift ON" &
                                    " PNT_Person.PersonID = Tmp_Shift.PersonID "
                            sqlStr = sqlStr & S & " " & whereStr & " and " &
                                    " D" & n & " = '" & Trim(iRow("D1") & "").Replace("'", "''") & "' and " &
                                    " Tmp_Shift.CkWH = 1  "
                            da_Table.GetDataset(ds_Table, sqlStr, "C", False)
                            ' COUNT(*) always returns exactly one row, so Rows(0) exists even when
                            ' nobody matches.
                            ss1(n) = ds_Table.Tables("C").Rows(0)("CountS")
                            n = n + 1
                        End While

                        Dim Inout(2) As String
                        ' Shif1 keeps the raw code, while the row's D1 is stripped of every "+"
                        ' and of each non-blank CodeFood marker to get the plain shift code. Blank
                        ' markers are skipped because Replace throws on an empty search text.
                        Dim Shif1 As String = iRow("D1")
                        iRow("D1") = iRow("D1").Replace("+", "")
                        If Trim(LoginTime.CodeFood(1) & "") <> "" Then iRow("D1") = iRow("D1").Replace(LoginTime.CodeFood(1), "")

                        If Trim(LoginTime.CodeFood(2) & "") <> "" Then iRow("D1") = iRow("D1").Replace(LoginTime.CodeFood(2) & "", "")
                        If Trim(LoginTime.CodeFood(3) & "") <> "" Then iRow("D1") = iRow("D1").Replace(LoginTime.CodeFood(3) & "", "")

                        If Trim(LoginTime.CodeFood(4) & "") <> "" Then iRow("D1") = iRow("D1").Replace(LoginTime.CodeFood(4) & "", "")
                        If Trim(LoginTime.CodeFood(5) & "") <> "" Then iRow("D1") = iRow("D1").Replace(LoginTime.CodeFood(5) & "", "")
                        If Trim(LoginTime.CodeFood(6) & "") <> "" Then iRow("D1") = iRow("D1").Replace(LoginTime.CodeFood(6) & "", "")
                        Try
                            ds_Table.Tables("S").Clear()
                        Catch ex As Exception
                        End Try
                        ' The plain code is looked up again in the database for the current
                        ' company, not in the cached TAM_Shift table.
                        sqlStr = "SELECT * FROM TAM_Shift Where  Shift_Code='" & CStr(iRow("D1") & "").Replace("'", "''") & "'  and  ID_Company = " & LoginTime.ID_Company
                        da_Table.GetDataset(ds_Table, sqlStr, "S", False)
                        If ds_Table.Tables("S").Rows.Count > 0 Then
                            Inout(1) = " - "
                            ' TimeShift holds TimeIn - TimeOut, then the plain code in brackets,
                            ' then the stripped markers: raw "+A" with plain code "A" ends in
                            ' "[A]+". Name_ stays " - " unless ShiftCase is 1, 2 or 3, which
                            ' choose the morning, afternoon or night label.
                            Inout(2) = ds_Table.Tables("S").Rows(0)("TimeIn") & " - " & ds_Table.Tables("S").Rows(0)("TimeOut") & "    [" & iRow("D1") & "]" & Shif1.Replace(iRow("D1"), "")
                            If Val(ds_Table.Tables("S").Rows(0)("ShiftCase") & "") = 1 Then Inout(1) = "[กะเช้า]"
                            If Val(ds_Table.Tables("S").Rows(0)("ShiftCase") & "") = 2 Then Inout(1) = "[กะบ่าย]"
                            If Val(ds_Table.Tables("S").Rows(0)("ShiftCase") & "") = 3 Then Inout(1) = "[กะดึก]"

                        Else
                            ' An unknown code equal to CLeave(1) gets the Leave(1) text for both
                            ' labels. Any other unknown code leaves both as Nothing, and the & ""
                            ' below writes them as empty text.
                            If iRow("D1").Trim.ToUpper = (LoginTime.CLeave(1) & "").ToUpper Then
                                Inout(1) = LoginTime.Leave(1) & ""
                                Inout(2) = LoginTime.Leave(1) & ""
                            End If
                        End If

                        ' A row is inserted only when at least one day counts someone, so codes
                        ' with all 31 counts at zero are skipped. NameShift and Shift both receive
                        ' the plain code, and each day count goes into its own column as quoted
                        ' text.
                        If ss1(1) <> 0 Or ss1(2) <> 0 Or ss1(3) <> 0 Or ss1(4) <> 0 Or ss1(5) <> 0 Or ss1(6) <> 0 Or ss1(7) <> 0 Or ss1(8) <> 0 Or ss1(9) <> 0 Or ss1(10) <> 0 Or ss1(11) <> 0 Or ss1(12) <> 0 Or ss1(13) <> 0 Or ss1(14) <> 0 Or ss1(15) <> 0 Or ss1(16) <> 0 Or ss1(17) <> 0 Or ss1(18) <> 0 Or ss1(19) <> 0 Or ss1(20) <> 0 Or ss1(21) <> 0 Or ss1(22) <> 0 Or ss1(23) <> 0 Or ss1(24) <> 0 Or ss1(25) <> 0 Or ss1(26) <> 0 Or ss1(27) <> 0 Or ss1(28) <> 0 Or ss1(29) <> 0 Or ss1(30) <> 0 Or ss1(31) <> 0 Then
                            Try
                                cExecute = New connExecute("")

                                cExecute.BeginTransaction()
                                If S2.Checked = True Then
                                    cmdSqlStr = " insert into  Tmp_SumShift(Name_,TimeShift,ComName, Num, NameShift, Shift,D1 , D2, D3, D4, D5, D6, D7, D8, D9, D10, D11, D12, D13, D14, D15, D16, D17, D18, D19, D20, D21, D22, D23, D24, D25, D26, D27, D28, D29, D30, D31) values ( '" & (Inout(1) & "").Replace("'", "''") & "','" & (Inout(2) & "").Replace("'", "''") & "',    '" & CStr(pRow(s1(0)) & ":" & pRow(s1(1))).Replace("'", "''") & "', " & HH & ", '" & Trim(Trim(iRow("D1") & "") & "").Replace("'", "''") & "','" & Trim(iRow("D1") & "").Replace("'", "''") & "' ,  '" & ss1(1) & "','" & ss1(2) & "','" & ss1(3) & "','" & ss1(4) & "' ,'" & ss1(5) & "' ,'" & ss1(6) & "' ,'" & ss1(7) & "' ,'" & ss1(8) & "' ,'" & ss1(9) & "' ,'" & ss1(10) & "' ,'" & ss1(11) & "' ,'" & ss1(12) & "' ,'" & ss1(13) & "' ,'" & ss1(14) & "' ,'" & ss1(15) & "' ,'" & ss1(16) & "' ,'" & ss1(17) & "' ,'" & ss1(18) & "' ,'" & ss1(19) & "' ,'" & ss1(20) & "' ,'" & ss1(21) & "' ,'" & ss1(22) & "' ,'" & ss1(23) & "' ,'" & ss1(24) & "' ,'" & ss1(25) & "' ,'" & ss1(26) & "' ,'" & ss1(27) & "' ,'" & ss1(28) & "' ,'" & ss1(29) & "' ,'" & ss1(30) & "' ,'" & ss1(31) & "'   )"
                                Else
                                    cmdSqlStr = " insert into  Tmp_SumShift(Name_,TimeShift,ComName, Num, NameShift, Shift,D1 , D2, D3, D4, D5, D6, D7, D8, D9, D10, D11, D12, D13, D14, D15, D16, D17, D18, D19, D20, D21, D22, D23, D24, D25, D26, D27, D28, D29, D30, D31) values ( '" & (Inout(1) & "").Replace("'", "''") & "','" & (Inout(2) & "").Replace("'", "''") & "',    '" & CStr(pRow("Cmb" & W1 & "Code") & ":" & pRow("Cmb" & W2 & "Code") & ":" & pRow("PositionCode")).Replace("'", "''") & "', " & HH & ", '" & Trim(Trim(iRow("D1") & "") & "").Replace("'", "''") & "','" & Trim(iRow("D1") & "").Replace("'", "''") & "' ,  '" & ss1(1) & "','" & ss1(2) & "','" & ss1(3) & "','" & ss1(4) & "' ,'" & ss1(5) & "' ,'" & ss1(6) & "' ,'" & ss1(7) & "' ,'" & ss1(8) & "' ,'" & ss1(9) & "' ,'" & ss1(10) & "' ,'" & ss1(11) & "' ,'" & ss1(12) & "' ,'" & ss1(13) & "' ,'" & ss1(14) & "' ,'" & ss1(15) & "' ,'" & ss1(16) & "' ,'" & ss1(17) & "' ,'" & ss1(18) & "' ,'" & ss1(19) & "' ,'" & ss1(20) & "' ,'" & ss1(21) & "' ,'" & ss1(22) & "' ,'" & ss1(23) & "' ,'" & ss1(24) & "' ,'" & ss1(25) & "' ,'" & ss1(26) & "' ,'" & ss1(27) & "' ,'" & ss1(28) & "' ,'" & ss1(29) & "' ,'" & ss1(30) & "' ,'" & ss1(31) & "'   )"
                                End If

                                cExecute.sqlStr = cmdSqlStr
                                cExecute.cmdConnection()
                                cExecute.Transaction()
                                cExecute.ExecuteNonQuery()
                                cExecute.Commit()
                            Catch ex As Exception
                                cExecute.Rollback()
                            End Try
                        End If
                    End If
                    aryTmp2(1) = aryTmp2(1) + 1

                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        ' Same percentage rule as the person loop, now over this group's codes: 3
                        ' of 8 codes gives Int(37.5) = 37.
                        XtraProgressBar1.BarValue = Int((aryTmp2(1) / aryTmp2(0)) * 100)
                        XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                        XtraProgressBar1.BarPerformStep(False)
                    End If
                    ' DoEvents after each code keeps the form responsive between batches of 31
                    ' count queries.
                    Application.DoEvents()
                Next
            End If
        Next

        ' The method returns no status, and the Try blocks swallow failed writes, so a run where
        ' some writes failed still ends here normally.
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

End Class
