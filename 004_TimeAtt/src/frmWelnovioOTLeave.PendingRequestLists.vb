' Loads every request that is still awaiting approval, for each request type whose check box is
' ticked, and shows each type in its own grid. Load_DataOption first turns the filter radio
' buttons into one shared SQL fragment, stt. Each section then reuses the form-level ds_Table,
' sqlStr and da_Table in the same way. It makes sure its named table exists and is empty, builds a
' query with Thai or English name columns according to Lang, and fills the table. It then walks
' the rows: it looks up the approver for rows waiting at a numbered level, swaps the raw Approve
' code for a status label and advances XtraProgressBar1. The sections run in check-box order and
' do not depend on each other's results. They share stt, groupColumns, comp and the xgp1/xgp2
' progress panels, which are hidden once the last ticked section has been bound.
Partial Public Class frmWelnovioOTLeave
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The filter is built only once, before any section runs. Changing the radio buttons therefore
    ''' affects every ticked request type in the same way, except the two CheckBox8 queries, which
    ''' do not append stt at all.
    ''' </summary>
    Sub Load_DataOption()
        ' stt stays Nothing when no branch assigns it, for example when rdb_Cm1 is checked but
        ' mcc_SelectGroup.Value is 0. VB string concatenation treats Nothing as an empty string,
        ' so the queries then get no extra filter. Every non-empty value starts with " and"
        ' because it is appended after LoginTime.L_Wh.
        Dim stt As String
        If rdb_All.Checked = True Then stt = ""
        If rdb_Cm1.Checked = True Then
            ' A non-positive group leaves stt unset. Value 101 filters on the position code. Any
            ' other positive value N names combo level N, so Value 3 with equal ends gives " and
            ' (PNM_Cmb3.Cmb3Code = 'X') ".
            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value = 101 Then
                    ' The Text properties decide between equality and a range, but the Value
                    ' properties supply the codes that go into the SQL. Each code has its single
                    ' quotes doubled, so a code such as O'B is written as 'O''B'.
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        stt = " and (PNM_Position.PositionCode  =  '" & Replace(mccS_Cm1.Value & "", "'", "''") & "" & "'   ) "
                    Else
                        stt = " and (PNM_Position.PositionCode   between '" & Replace(mccS_Cm1.Value & "", "'", "''") & "" & "' and '" & Replace(mccE_Cm1.Value & "", "'", "''") & "" & "') "
                    End If
                Else
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        stt = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & Replace(mccS_Cm1.Value & "", "'", "''") & "" & "'   ) "
                    Else
                        stt = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & Replace(mccS_Cm1.Value & "", "'", "''") & "" & "' and '" & Replace(mccE_Cm1.Value & "", "'", "''") & "" & "') "
                    End If
                End If
            End If

        End If

        If rdb_IDEmp.Checked = True Then
            ' A non-empty txtEmp takes priority over the mccS_Emp/mccE_Emp range controls, which
            ' are then ignored.
            If txtEmp.Text <> "" Then
                Dim itemsplit() As String
                Dim cop As String
                cop = ""
                Dim counit As Integer
                ' The list is split on commas without trimming. For example, "A01,A'02" becomes
                ' 'A01','A''02'. "A01, A02" keeps the space, so the second item matches only a
                ' code stored as " A02". An empty item, as in "A01,,A02", contributes ''.
                itemsplit = txtEmp.Text.Split(",")
                For counit = 0 To itemsplit.Length - 1
                    If cop = "" Then
                        cop = "'" & itemsplit(counit).Replace("'", "''") & "'"
                    Else
                        cop = cop & ",'" & itemsplit(counit).Replace("'", "''") & "'"
                    End If
                Next
                stt = " and (PNT_Person.PersonCode in (" & cop & "))"
            Else
                ' With no list typed, a blank end code gives an equality test on the start code.
                ' If the start code is blank too, the condition becomes PersonCode = ''. Both
                ' codes are trimmed and have their quotes doubled.
                If Trim(mccE_Emp.Text & "") <> "" Then
                    stt = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
                Else
                    stt = " and (PNT_Person.PersonCode = '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "')  "
                End If
            End If
        End If
        ' Only comp(0) is read below: it holds the current section's row count, which scales the
        ' progress bar. Every section resets all three entries before its own query.
        Dim comp As Long() = New Long() {0, 0, 0}
        ' Index 1 holds the Thai-name columns and index 2 the English ones. Each adds Cm3–Cm6 as
        ' "code name" strings, so a query that includes it relies on LoginTime.sqlForm joining
        ' PNM_Cmb3 to PNM_Cmb6. The change-holiday, annual-holiday, shift-change and after-process
        ' queries do not include it, so their tables have no Cm3–Cm6 columns.
        Dim groupColumns As String() = {"", " ,PNM_Cmb3.Cmb3Code + ' ' + PNM_Cmb3.Cmb3NameT as Cm3 ,PNM_Cmb4.Cmb4Code + ' ' + PNM_Cmb4.Cmb4NameT as Cm4 ,PNM_Cmb5.Cmb5Code + ' ' + PNM_Cmb5.Cmb5NameT as Cm5 ,PNM_Cmb6.Cmb6Code + ' ' + PNM_Cmb6.Cmb6NameT as Cm6 ", " ,PNM_Cmb3.Cmb3Code + ' ' + PNM_Cmb3.Cmb3NameE as Cm3 ,PNM_Cmb4.Cmb4Code + ' ' + PNM_Cmb4.Cmb4NameE as Cm4 ,PNM_Cmb5.Cmb5Code + ' ' + PNM_Cmb5.Cmb5NameE as Cm5 ,PNM_Cmb6.Cmb6Code + ' ' + PNM_Cmb6.Cmb6NameE as Cm6 "}
        ''General
        If CheckBox1.Checked = True Then
            comp(0) = 0
            comp(1) = 0
            comp(2) = 0

            ' The bar restarts at 0 for each ticked section, because all sections drive the same
            ' XtraProgressBar1.
            XtraProgressBar1.BarValue = 0
            'Create Data Table
            Try
                ' On the first call this adds the table. On later calls Add throws because a table
                ' with that name is already in ds_Table, the empty Catch swallows it, and the
                ' existing table keeps its columns. Creating the table here declares ckHRApprove
                ' as Boolean before the fill; the query itself supplies 0 for that column on every
                ' row.
                Dim dTable As New DataTable
                dTable.TableName = "Person"
                dTable.Columns.Add(New DataColumn("ckHRApprove", GetType(Boolean)))
                ds_Table.Tables.Add(dTable)
            Catch ex As Exception
            End Try
            Try
                ' Clearing removes the rows from the previous load, so the refill below does not
                ' pile new rows on top of old ones. FileSystem.Reset closes any files opened
                ' through the VB FileOpen functions. Any failure here is ignored.
                ds_Table.Tables("Person").Clear()
                FileSystem.Reset()
            Catch ex As Exception
            End Try
            ' At this point sqlStr holds only the status and date tail. The next statement wraps
            ' it into the full SELECT, so the tail ends up after L_Wh and stt. Requests coded A or
            ' N, and soft-deleted ones, are left out. The date test selects leaves that overlap
            ' the chosen range: with a range of the 10th to the 12th, a leave from the 8th to the
            ' 11th is included because it starts before the 12th at 23:59:59 and ends after the
            ' 10th at 00:00:00.
            sqlStr = " and TAP_LeaveForm.StatusDel=0 and (TAP_LeaveForm.Approve <> 'A' and TAP_LeaveForm.Approve <> 'N' )" & _
                      " and  (TAP_LeaveForm.Leave_DateS <= '" & ConvertDate(ccb_S2.Value) & " 23:59:59') AND (TAP_LeaveForm.Leave_DateE >= '" & ConvertDate(ccb_S1.Value) & " 00:00:00') "

            ' Lang "T" selects the Thai name columns (NameT, InitialT, FnameT); any other value
            ' selects the English ones. TypeL and UserAPP are placeholders filled in the row loop
            ' below; UserAPP starts as a single space.
            If Lang = "T" Then
                ' LoginTime.sqlForm must provide the FROM part with PNT_Person and the PNM_Initial
                ' and PNM_Cmb joins, because the select list names them. TAP_LeaveForm.* brings in
                ' Approve, Leave_type and ID_LeaveForm, which the loop reads.
                sqlStr = "Select  0 as ckHRApprove , '' as TypeL, ' ' as UserAPP " & groupColumns(1) & " ,  PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameT as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameT as Cm1 ,TAP_LeaveForm.*, TAM_Leave.Leave_NameT as Leave_Name ,  " & _
                        " PNT_Person.PersonCode  , PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN " & _
                         " TAP_LeaveForm ON  PNT_Person.PersonID = TAP_LeaveForm.PersonID INNER JOIN " & _
                        " TAM_Leave ON  TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave " & _
                        " " & LoginTime.L_Wh & " " & stt & sqlStr & ""
            Else
                sqlStr = "Select  0 as ckHRApprove , '' as TypeL, ' ' as UserAPP " & groupColumns(2) & " ,  PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameE as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameE as Cm1 ,TAP_LeaveForm.*, TAM_Leave.Leave_NameE  as Leave_Name  ,  " & _
                       " PNT_Person.PersonCode  , PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN " & _
                         " TAP_LeaveForm ON  PNT_Person.PersonID = TAP_LeaveForm.PersonID INNER JOIN " & _
                        " TAM_Leave ON  TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave " & _
                        " " & LoginTime.L_Wh & " " & stt & sqlStr & ""
            End If


            ' Every section sorts by PersonCode, so each employee's requests sit together in the
            ' grid.
            sqlStr = sqlStr & " order by  PNT_Person.PersonCode  "
            ' The fill goes into the "Person" table of ds_Table, and its row count becomes comp(0)
            ' for the progress calculation.
            da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
            comp(0) = ds_Table.Tables("Person").Rows.Count
            xgp1.Visible = True
            xgp2.Visible = True
            ' ic_xp counts rows from 1 and is held as a Double, so the percentage below is
            ' computed without integer division.
            Dim ic_xp As Double = 1
            XtraProgressBar1.TextBegin = "เตรียมข้อมูลใบลา   "
            For Each dRow As DataRow In ds_Table.Tables("Person").Rows
                ' Val turns a numeric level into a number, so "3" gives 3 and the approver lookup
                ' runs for level 3. Codes R and P give 0, so the lookup is skipped and UserAPP
                ' stays a single space. The lookup must run before the mapping below, because the
                ' mapping overwrites Approve and the numeric level would then be lost.
                If Val(dRow("Approve") & "") > 0 Then
                    dRow("UserAPP") = TAP_LeaveFormByIdLeave(dRow("ID_LeaveForm"), Val(dRow("Approve") & ""))
                End If
                ' Levels 1 to 6 and the letter codes A, N, R and P are replaced by the matching
                ' label values. Any other code stays in the row exactly as stored.
                Dim atssp = dRow("Approve") & ""
                If atssp = "1" Then
                    dRow("Approve") = รอคนอนุมัติคนที่1
                ElseIf atssp = "2" Then
                    dRow("Approve") = รอคนอนุมัติคนที่2
                ElseIf atssp = "3" Then
                    dRow("Approve") = รอคนอนุมัติคนที่3
                ElseIf atssp = "4" Then
                    dRow("Approve") = รอคนอนุมัติคนที่4
                ElseIf atssp = "5" Then
                    dRow("Approve") = รอคนอนุมัติคนที่5
                ElseIf atssp = "6" Then
                    dRow("Approve") = รอคนอนุมัติคนที่6
                ElseIf atssp = "A" Then
                    dRow("Approve") = อนุมัติแล้ว
                ElseIf atssp = "N" Then
                    dRow("Approve") = ไม่อนุมัติ
                ElseIf atssp = "R" Then
                    dRow("Approve") = รอหัวหน้าอนุมัติ
                ElseIf atssp = "P" Then
                    dRow("Approve") = รอบุคคลอนุมัติ
                End If
                ' TypeL is labelled from Leave_type values 1 to 4. A null or any other value keeps
                ' the empty string selected by the query; appending "" turns DBNull into "" and
                ' Val of that is 0.
                If Lang = "T" Then
                    If Val(dRow("Leave_type") & "") = 1 Then
                        dRow("TypeL") = "ลาเต็มวัน"
                    End If
                    If Val(dRow("Leave_type") & "") = 2 Then
                        dRow("TypeL") = "ลาช่วงเวลา"
                    End If
                    If Val(dRow("Leave_type") & "") = 3 Then
                        dRow("TypeL") = "ลาครึ่งวันแรก"
                    End If
                    If Val(dRow("Leave_type") & "") = 4 Then
                        dRow("TypeL") = "ลาครึ่่งวันหลัง"
                    End If
                Else
                    If Val(dRow("Leave_type") & "") = 1 Then
                        dRow("TypeL") = "Full-day leave"
                    End If
                    If Val(dRow("Leave_type") & "") = 2 Then
                        dRow("TypeL") = "Part-time leave"
                    End If
                    If Val(dRow("Leave_type") & "") = 3 Then
                        dRow("TypeL") = "First-half day leave"
                    End If
                    If Val(dRow("Leave_type") & "") = 4 Then
                        dRow("TypeL") = "Second-half day leave"
                    End If
                End If
                ' The bar is updated only on every 50th row. With 200 rows it moves to 25 at row
                ' 50, 50 at row 100, 75 at row 150 and 100 at row 200. With fewer than 50 rows it
                ' stays at 0 for the whole loop. Inside the loop comp(0) is at least 1, and once
                ' BarValue reaches BarMax the else branch keeps it at 100.
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If ic_xp Mod 50 = 0 Then
                        XtraProgressBar1.BarValue = ic_xp / comp(0) * 100
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ic_xp += 1
                ' DoEvents lets the form repaint the progress bar while a long row loop runs on
                ' the UI thread.
                Application.DoEvents()
            Next
            ' The grid is bound only after every row has been relabelled, so it shows the final
            ' TypeL, UserAPP and Approve values.
            gexLeaveForm.SetDataBinding(ds_Table, "Person")
        End If


        ''--End Gennaral

        If CheckBox2.Checked = True Then
            comp(0) = 0
            comp(1) = 0
            comp(2) = 0

            ' The OT section repeats the leave section's steps for the "PersonOT" table: reset,
            ' ensure the table exists, clear, query, relabel, bind.
            XtraProgressBar1.BarValue = 0
            'Create Data Table
            Try
                Dim dTable As New DataTable
                dTable.TableName = "PersonOT"
                dTable.Columns.Add(New DataColumn("ckHRApprove", GetType(Boolean)))
                ds_Table.Tables.Add(dTable)
            Catch ex As Exception
            End Try
            Try
                ds_Table.Tables("PersonOT").Clear()
                FileSystem.Reset()
            Catch ex As Exception
            End Try
            ' Here the test is on the single OT_Date column, which must fall between the start and
            ' end dates as formatted by ConvertDate. Unlike the leave query, no times are
            ' appended.
            sqlStr = " and TAP_OTNormal.StatusDel=0 " & _
                      " and (TAP_OTNormal.Approve <> 'A' and TAP_OTNormal.Approve <> 'N' ) and  (TAP_OTNormal.OT_Date Between '" & ConvertDate(ccb_S1.Value) & "'  AND  '" & ConvertDate(ccb_S2.Value) & "') "
            If Lang = "T" Then
                ' The left join to TAM_JobOT keeps OT rows that have no job, leaving Job_Name
                ' null. The second PNT_Person, aliased PNT_Person_1, resolves the request's
                ' CreatePersonID into the Createby name. Type_OT starts empty and is filled in the
                ' loop.
                sqlStr = "Select  0 as ckHRApprove , TAM_JobOT.Job_Name , '' as  Type_OT,  ' ' as UserAPP  " & groupColumns(1) & " ,  PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameT as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameT as Cm1 ,TAP_OTNormal.*, PNT_Person.PersonCode  , PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName" & _
                      " , PNT_Person_1.FnameT + ' ' +  PNT_Person_1.LnameT AS   Createby  ,TAP_OTNormal.OT_comment  ,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN " & _
                         " TAP_OTNormal ON  PNT_Person.PersonID = TAP_OTNormal.PersonID  " & _
                         " LEFT OUTER JOIN  TAM_JobOT ON TAP_OTNormal.ID_JobOT = TAM_JobOT.ID_JobOT  " & _
                        " LEFT OUTER JOIN  PNT_Person AS PNT_Person_1 ON TAP_OTNormal.CreatePersonID = PNT_Person_1.PersonID " & _
                        LoginTime.L_Wh & " " & stt & sqlStr & ""
            Else
                sqlStr = "Select  0 as ckHRApprove , TAM_JobOT.Job_Name , '' as  Type_OT,  ' ' as UserAPP  " & groupColumns(2) & " ,  PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameE as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameE as Cm1 ,TAP_OTNormal.*, PNT_Person.PersonCode  , PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NName" & _
                     " , PNT_Person_1.FnameE + ' ' +  PNT_Person_1.LnameE AS    Createby , TAP_OTNormal.OT_comment  ,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN " & _
                         " TAP_OTNormal ON  PNT_Person.PersonID = TAP_OTNormal.PersonID  " & _
                         " LEFT OUTER JOIN  TAM_JobOT ON TAP_OTNormal.ID_JobOT = TAM_JobOT.ID_JobOT " & _
                        " LEFT OUTER JOIN  PNT_Person AS PNT_Person_1 ON TAP_OTNormal.CreatePersonID = PNT_Person_1.PersonID " & _
                        LoginTime.L_Wh & " " & stt & sqlStr & ""
            End If


            sqlStr = sqlStr & " order by  PNT_Person.PersonCode  "
            da_Table.GetDataset(ds_Table, sqlStr, "PersonOT", False)
            comp(0) = ds_Table.Tables("PersonOT").Rows.Count
            xgp1.Visible = True
            xgp2.Visible = True
            Dim ic_xp As Double = 1
            XtraProgressBar1.TextBegin = "เตรียมข้อมูลโอที   "
            For Each dRow As DataRow In ds_Table.Tables("PersonOT").Rows
                If Val(dRow("Approve") & "") > 0 Then
                    ' The OT approver lookup is keyed on ID_OTNormal, and is called only for
                    ' numeric levels, as in the leave section.
                    dRow("UserAPP") = TAP_OTNormalByIdOTNormal(dRow("ID_OTNormal"), Val(dRow("Approve") & ""))
                End If
                Dim atssp = dRow("Approve") & ""
                If atssp = "1" Then
                    dRow("Approve") = รอคนอนุมัติคนที่1
                ElseIf atssp = "2" Then
                    dRow("Approve") = รอคนอนุมัติคนที่2
                ElseIf atssp = "3" Then
                    dRow("Approve") = รอคนอนุมัติคนที่3
                ElseIf atssp = "4" Then
                    dRow("Approve") = รอคนอนุมัติคนที่4
                ElseIf atssp = "5" Then
                    dRow("Approve") = รอคนอนุมัติคนที่5
                ElseIf atssp = "6" Then
                    dRow("Approve") = รอคนอนุมัติคนที่6
                ElseIf atssp = "A" Then
                    dRow("Approve") = อนุมัติแล้ว
                ElseIf atssp = "N" Then
                    dRow("Approve") = ไม่อนุมัติ
                ElseIf atssp = "R" Then
                    dRow("Approve") = รอหัวหน้าอนุมัติ
                ElseIf atssp = "P" Then
                    dRow("Approve") = รอบุคคลอนุมัติ
                End If

                ' TypeOT codes S, E and B are the only ones labelled. Other codes and nulls keep
                ' the empty Type_OT from the query, because the "" & prefix turns DBNull into "".
                If Lang = "T" Then
                    If "" & dRow("TypeOT") = "S" Then
                        dRow("Type_OT") = "โอทีก่อนเริ่มงาน"
                    End If
                    If "" & dRow("TypeOT") = "E" Then
                        dRow("Type_OT") = "โอทีหลังเลิกงาน"
                    End If
                    If "" & dRow("TypeOT") = "B" Then
                        dRow("Type_OT") = "โอทีพักเที่ยง"
                    End If

                Else
                    If "" & dRow("TypeOT") = "S" Then
                        dRow("Type_OT") = "Before retiring"
                    End If
                    If "" & dRow("TypeOT") = "E" Then
                        dRow("Type_OT") = "After Work"
                    End If
                    If "" & dRow("TypeOT") = "B" Then
                        dRow("Type_OT") = "OT asking for lunchtime"
                    End If
                End If
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If ic_xp Mod 50 = 0 Then
                        XtraProgressBar1.BarValue = ic_xp / comp(0) * 100
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ic_xp += 1
                Application.DoEvents()
            Next
            ' GridEX1 shows the "PersonOT" table.
            GridEX1.SetDataBinding(ds_Table, "PersonOT")
        End If
        '''' End OT ''''
        ''TimeInOut''
        If CheckBox3.Checked = True Then
            comp(0) = 0
            comp(1) = 0
            comp(2) = 0

            XtraProgressBar1.BarValue = 0
            'Create Data Table
            Try
                Dim dTable As New DataTable
                dTable.TableName = "Timeinout"
                dTable.Columns.Add(New DataColumn("ckHRApprove", GetType(Boolean)))
                ds_Table.Tables.Add(dTable)
            Catch ex As Exception
            End Try
            Try
                ds_Table.Tables("Timeinout").Clear()
                FileSystem.Reset()
            Catch ex As Exception
            End Try
            ' Time-in/out corrections are filtered on the single DateI column within the chosen
            ' range, with A, N and deleted rows left out.
            sqlStr = " and TAP_TimeInOut_Approve.StatusDel=0 " & _
                     " and (TAP_TimeInOut_Approve.Approve <> 'A' and TAP_TimeInOut_Approve.Approve <> 'N' ) and  (TAP_TimeInOut_Approve.DateI Between '" & ConvertDate(ccb_S1.Value) & "'  AND  '" & ConvertDate(ccb_S2.Value) & "') "

            If Lang = "T" Then
                ' This query joins on PersonCardID = ID_Card rather than on PersonID. The inner
                ' join to TAM_StatusInout drops any correction whose ID_SInOut has no status row.
                ' Detail comes from DetailT or DetailE according to Lang.
                sqlStr = "Select 0 as ckHRApprove , ' ' as UserAPP ,TAM_StatusInout.DetailT as Detail " & groupColumns(1) & " , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameT as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameT as Cm1 ,TAP_TimeInOut_Approve.*, PNT_Person.PersonCode  , PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN " & _
                            " TAP_TimeInOut_Approve ON  PNT_Person.PersonCardID = TAP_TimeInOut_Approve.ID_Card " & _
                            "INNER JOIN TAM_StatusInout ON  TAP_TimeInOut_Approve.ID_SInOut = TAM_StatusInout.ID_SInout  " & _
                            LoginTime.L_Wh & " " & stt & sqlStr & ""
            Else
                sqlStr = "Select 0 as ckHRApprove , ' ' as UserAPP ,TAM_StatusInout.DetailE as Detail " & groupColumns(2) & " , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameE as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameE as Cm1 ,TAP_TimeInOut_Approve.*, PNT_Person.PersonCode  , PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN " & _
                            " TAP_TimeInOut_Approve ON  PNT_Person.PersonCardID = TAP_TimeInOut_Approve.ID_Card " & _
                            "INNER JOIN TAM_StatusInout ON  TAP_TimeInOut_Approve.ID_SInOut = TAM_StatusInout.ID_SInout  " & _
                            LoginTime.L_Wh & " " & stt & sqlStr & ""
            End If


            sqlStr = sqlStr & " order by  PNT_Person.PersonCode  "
            da_Table.GetDataset(ds_Table, sqlStr, "Timeinout", False)
            comp(0) = ds_Table.Tables("Timeinout").Rows.Count
            xgp1.Visible = True
            xgp2.Visible = True
            Dim ic_xp As Double = 1
            XtraProgressBar1.TextBegin = "เตรียมข้อมูลการลงเวลา   "
            For Each dRow As DataRow In ds_Table.Tables("Timeinout").Rows
                If Val(dRow("Approve") & "") > 0 Then
                    ' The lookup is keyed on ID_TimeInOut. This section has no type label to fill,
                    ' so only UserAPP and Approve change.
                    dRow("UserAPP") = TAP_TimeInOut_ApproveById(dRow("ID_TimeInOut"), Val(dRow("Approve") & ""))
                End If
                Dim atssp = dRow("Approve") & ""
                If atssp = "1" Then
                    dRow("Approve") = รอคนอนุมัติคนที่1
                ElseIf atssp = "2" Then
                    dRow("Approve") = รอคนอนุมัติคนที่2
                ElseIf atssp = "3" Then
                    dRow("Approve") = รอคนอนุมัติคนที่3
                ElseIf atssp = "4" Then
                    dRow("Approve") = รอคนอนุมัติคนที่4
                ElseIf atssp = "5" Then
                    dRow("Approve") = รอคนอนุมัติคนที่5
                ElseIf atssp = "6" Then
                    dRow("Approve") = รอคนอนุมัติคนที่6
                ElseIf atssp = "A" Then
                    dRow("Approve") = อนุมัติแล้ว
                ElseIf atssp = "N" Then
                    dRow("Approve") = ไม่อนุมัติ
                ElseIf atssp = "R" Then
                    dRow("Approve") = รอหัวหน้าอนุมัติ
                ElseIf atssp = "P" Then
                    dRow("Approve") = รอบุคคลอนุมัติ
                End If
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If ic_xp Mod 50 = 0 Then
                        XtraProgressBar1.BarValue = ic_xp / comp(0) * 100
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ic_xp += 1
                Application.DoEvents()
            Next
            ' GridEX2 shows the "Timeinout" table.
            GridEX2.SetDataBinding(ds_Table, "Timeinout")
        End If
        '''' TimeInOut ''''
        If CheckBox4.Checked = True Then
            comp(0) = 0
            comp(1) = 0
            comp(2) = 0

            XtraProgressBar1.BarValue = 0

            ' This section does not create its table first. On the first run the indexer returns
            ' Nothing, so Clear throws and the error is swallowed, and the table is then built by
            ' the fill. The query selects no ckHRApprove, so this table has no such column.
            Try
                ds_Table.Tables("PersonOTsp").Clear()
                FileSystem.Reset()
            Catch ex As Exception
            End Try
            ' Special OT is filtered on Date_OTSpecial within the range, with approved, rejected
            ' and deleted rows left out.
            sqlStr = " and TAP_OTSpecial.StatusDel=0 " & _
                    " and (TAP_OTSpecial.Approve <> 'A' and TAP_OTSpecial.Approve <> 'N' ) and  (TAP_OTSpecial.Date_OTSpecial Between '" & ConvertDate(ccb_S1.Value) & "'  AND  '" & ConvertDate(ccb_S2.Value) & "') "

            If Lang = "T" Then
                ' PNT_Person is joined to TAP_OTSpecial on PersonID. The result carries the full
                ' TAP_OTSpecial row plus the person, name and combo columns.
                sqlStr = "Select    ' ' as UserAPP " & groupColumns(1) & " , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameT as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameT as Cm1 ,TAP_OTSpecial.*, PNT_Person.PersonCode  , PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN " & _
                   " TAP_OTSpecial ON  PNT_Person.PersonID = TAP_OTSpecial.PersonID  " & _
                   " " & LoginTime.L_Wh & " " & stt & sqlStr & ""
            Else
                sqlStr = "Select    ' ' as UserAPP  " & groupColumns(2) & " , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameE as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameE as Cm1 ,TAP_OTSpecial.*, PNT_Person.PersonCode  , PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN " & _
                   " TAP_OTSpecial ON  PNT_Person.PersonID = TAP_OTSpecial.PersonID  " & _
                   " " & LoginTime.L_Wh & " " & stt & sqlStr & ""
            End If

            sqlStr = sqlStr & " order by  PNT_Person.PersonCode  "
            da_Table.GetDataset(ds_Table, sqlStr, "PersonOTsp", False)
            comp(0) = ds_Table.Tables("PersonOTsp").Rows.Count
            xgp1.Visible = True
            xgp2.Visible = True
            Dim ic_xp As Double = 1
            XtraProgressBar1.TextBegin = "เตรียมข้อมูลโอที   "
            For Each dRow As DataRow In ds_Table.Tables("PersonOTsp").Rows
                If Val(dRow("Approve") & "") > 0 Then
                    ' The special-OT lookup receives ID_OTSpecial and the numeric approval level.
                    dRow("UserAPP") = TAP_OTNormalByIdOTNormalSP(dRow("ID_OTSpecial"), Val(dRow("Approve") & ""))
                End If
                Dim atssp = dRow("Approve") & ""
                If atssp = "1" Then
                    dRow("Approve") = รอคนอนุมัติคนที่1
                ElseIf atssp = "2" Then
                    dRow("Approve") = รอคนอนุมัติคนที่2
                ElseIf atssp = "3" Then
                    dRow("Approve") = รอคนอนุมัติคนที่3
                ElseIf atssp = "4" Then
                    dRow("Approve") = รอคนอนุมัติคนที่4
                ElseIf atssp = "5" Then
                    dRow("Approve") = รอคนอนุมัติคนที่5
                ElseIf atssp = "6" Then
                    dRow("Approve") = รอคนอนุมัติคนที่6
                ElseIf atssp = "A" Then
                    dRow("Approve") = อนุมัติแล้ว
                ElseIf atssp = "N" Then
                    dRow("Approve") = ไม่อนุมัติ
                ElseIf atssp = "R" Then
                    dRow("Approve") = รอหัวหน้าอนุมัติ
                ElseIf atssp = "P" Then
                    dRow("Approve") = รอบุคคลอนุมัติ
                End If
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If ic_xp Mod 50 = 0 Then
                        XtraProgressBar1.BarValue = ic_xp / comp(0) * 100
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ic_xp += 1
                Application.DoEvents()
            Next
            ' GridEX3 shows the "PersonOTsp" table.
            GridEX3.SetDataBinding(ds_Table, "PersonOTsp")
        End If
        '-----ขอเปลี่ยนวันทำงาน---
        If CheckBox5.Checked = True Then
            comp(0) = 0
            comp(1) = 0
            comp(2) = 0

            XtraProgressBar1.BarValue = 0
            'Create Data Table
            Try
                Dim dTable As New DataTable
                dTable.TableName = "PersonChangeHoliday"
                dTable.Columns.Add(New DataColumn("ckHRApprove", GetType(Boolean)))
                ds_Table.Tables.Add(dTable)
            Catch ex As Exception
            End Try
            ' Unlike the leave, OT and time sections, this section clears its table without
            ' calling FileSystem.Reset.
            Try
                ds_Table.Tables("PersonChangeHoliday").Clear()
            Catch ex As Exception
            End Try
            ' Holiday-change requests are filtered on DateObmevik within the range.
            sqlStr = " and TAP_ObmevikHoliday_Approve.StatusDel=0 " & _
                     " and (TAP_ObmevikHoliday_Approve.Approve <> 'A' and TAP_ObmevikHoliday_Approve.Approve <> 'N' ) and  (TAP_ObmevikHoliday_Approve.DateObmevik Between '" & ConvertDate(ccb_S1.Value) & "'  AND  '" & ConvertDate(ccb_S2.Value) & "') "

            If Lang = "T" Then
                ' The request's owner is joined through PersonID1. This query omits groupColumns,
                ' so only Cm1 and Cm2 are available.
                sqlStr = "Select  0 as ckHRApprove, ' ' as UserAPP , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameT as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameT as Cm1 ," & _
                            "TAP_ObmevikHoliday_Approve.*, PNT_Person.PersonCode  , PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN " & _
                             " TAP_ObmevikHoliday_Approve  ON  PNT_Person.PersonID = TAP_ObmevikHoliday_Approve.PersonID1 " & _
                             LoginTime.L_Wh & " " & stt & sqlStr & ""
            Else
                sqlStr = "Select  0 as ckHRApprove, ' ' as UserAPP , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameE as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameE as Cm1 ," & _
                           "TAP_ObmevikHoliday_Approve.*, PNT_Person.PersonCode  , PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN " & _
                             " TAP_ObmevikHoliday_Approve  ON  PNT_Person.PersonID = TAP_ObmevikHoliday_Approve.PersonID1 " & _
                             LoginTime.L_Wh & " " & stt & sqlStr & ""
            End If


            sqlStr = sqlStr & " order by  PNT_Person.PersonCode  "
            da_Table.GetDataset(ds_Table, sqlStr, "PersonChangeHoliday", False)
            comp(0) = ds_Table.Tables("PersonChangeHoliday").Rows.Count
            xgp1.Visible = True
            xgp2.Visible = True
            Dim ic_xp As Double = 1
            XtraProgressBar1.TextBegin = "เตรียมข้อมูลขอเปลี่ยนวันหยุด   "
            For Each dRow As DataRow In ds_Table.Tables("PersonChangeHoliday").Rows
                If Val(dRow("Approve") & "") > 0 Then
                    ' TypeProcess 91 selects the alternative approver lookup. All other values use
                    ' ObmevikShift_ApproveByID, which is keyed on the holiday change ID.
                    If LoginTime.TypeProcess = 91 Then
                        dRow("UserAPP") = ObmevikShiftmimevo_ApproveByID(dRow("ID_ObmevikHoliday"), Val(dRow("Approve") & ""))
                    Else
                        dRow("UserAPP") = ObmevikShift_ApproveByID(dRow("ID_ObmevikHoliday"), Val(dRow("Approve") & ""))
                    End If

                End If
                ' The same status mapping as the other sections; it runs after the approver lookup
                ' for the same reason as in the leave section.
                Dim atssp = dRow("Approve") & ""
                If atssp = "1" Then
                    dRow("Approve") = รอคนอนุมัติคนที่1
                ElseIf atssp = "2" Then
                    dRow("Approve") = รอคนอนุมัติคนที่2
                ElseIf atssp = "3" Then
                    dRow("Approve") = รอคนอนุมัติคนที่3
                ElseIf atssp = "4" Then
                    dRow("Approve") = รอคนอนุมัติคนที่4
                ElseIf atssp = "5" Then
                    dRow("Approve") = รอคนอนุมัติคนที่5
                ElseIf atssp = "6" Then
                    dRow("Approve") = รอคนอนุมัติคนที่6
                ElseIf atssp = "A" Then
                    dRow("Approve") = อนุมัติแล้ว
                ElseIf atssp = "N" Then
                    dRow("Approve") = ไม่อนุมัติ
                ElseIf atssp = "R" Then
                    dRow("Approve") = รอหัวหน้าอนุมัติ
                ElseIf atssp = "P" Then
                    dRow("Approve") = รอบุคคลอนุมัติ
                End If

                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If ic_xp Mod 50 = 0 Then
                        XtraProgressBar1.BarValue = ic_xp / comp(0) * 100
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ic_xp += 1
                Application.DoEvents()
            Next
            ' gexChangeHoliday shows the "PersonChangeHoliday" table.
            gexChangeHoliday.SetDataBinding(ds_Table, "PersonChangeHoliday")
        End If
        '-----ขอเปลี่ยนวันหยุดประจำปีราย--
        If CheckBox6.Checked = True Then
            comp(0) = 0
            comp(1) = 0
            comp(2) = 0

            XtraProgressBar1.BarValue = 0

            ' Like the special-OT section, this one relies on the fill to create
            ' "PersonHolidayYear_Emp". Its query selects no ckHRApprove.
            Try
                ds_Table.Tables("PersonHolidayYear_Emp").Clear()
            Catch ex As Exception
            End Try
            ' Annual-holiday requests are filtered on the dateh_ column within the range.
            sqlStr = " and TAP_HolidayYear_Emp_Approve.StatusDel=0 " & _
                     " and (TAP_HolidayYear_Emp_Approve.Approve <> 'A' and TAP_HolidayYear_Emp_Approve.Approve <> 'N' ) and  (TAP_HolidayYear_Emp_Approve.dateh_ Between '" & ConvertDate(ccb_S1.Value) & "'  AND  '" & ConvertDate(ccb_S2.Value) & "') "

            If Lang = "T" Then
                sqlStr = "Select ' ' as UserAPP , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameT as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameT as Cm1 ," & _
                                "TAP_HolidayYear_Emp_Approve.*, PNT_Person.PersonCode  , PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN" & _
                                " TAP_HolidayYear_Emp_Approve ON  PNT_Person.PersonID = TAP_HolidayYear_Emp_Approve.PersonID " & _
                                LoginTime.L_Wh & " " & stt & sqlStr & ""
            Else
                sqlStr = "Select ' ' as UserAPP , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameE as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameE as Cm1 ," & _
                           "TAP_HolidayYear_Emp_Approve.*, PNT_Person.PersonCode  , PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN" & _
                            " TAP_HolidayYear_Emp_Approve ON  PNT_Person.PersonID = TAP_HolidayYear_Emp_Approve.PersonID " & _
                            LoginTime.L_Wh & " " & stt & sqlStr & ""
            End If


            sqlStr = sqlStr & " order by  PNT_Person.PersonCode  "
            da_Table.GetDataset(ds_Table, sqlStr, "PersonHolidayYear_Emp", False)
            comp(0) = ds_Table.Tables("PersonHolidayYear_Emp").Rows.Count
            xgp1.Visible = True
            xgp2.Visible = True
            Dim ic_xp As Double = 1
            XtraProgressBar1.TextBegin = "เตรียมข้อมูลขอเปลี่ยนวันหยุด   "
            For Each dRow As DataRow In ds_Table.Tables("PersonHolidayYear_Emp").Rows
                If Val(dRow("Approve") & "") > 0 Then
                    ' The lookup is keyed on ID_HolidayYear together with the numeric approval
                    ' level.
                    dRow("UserAPP") = TAP_HolidayYear_Emp_ApproveByID(dRow("ID_HolidayYear"), Val(dRow("Approve") & ""))
                End If
                Dim atssp = dRow("Approve") & ""
                If atssp = "1" Then
                    dRow("Approve") = รอคนอนุมัติคนที่1
                ElseIf atssp = "2" Then
                    dRow("Approve") = รอคนอนุมัติคนที่2
                ElseIf atssp = "3" Then
                    dRow("Approve") = รอคนอนุมัติคนที่3
                ElseIf atssp = "4" Then
                    dRow("Approve") = รอคนอนุมัติคนที่4
                ElseIf atssp = "5" Then
                    dRow("Approve") = รอคนอนุมัติคนที่5
                ElseIf atssp = "6" Then
                    dRow("Approve") = รอคนอนุมัติคนที่6
                ElseIf atssp = "A" Then
                    dRow("Approve") = อนุมัติแล้ว
                ElseIf atssp = "N" Then
                    dRow("Approve") = ไม่อนุมัติ
                ElseIf atssp = "R" Then
                    dRow("Approve") = รอหัวหน้าอนุมัติ
                ElseIf atssp = "P" Then
                    dRow("Approve") = รอบุคคลอนุมัติ
                End If
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If ic_xp Mod 50 = 0 Then
                        XtraProgressBar1.BarValue = ic_xp / comp(0) * 100
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ic_xp += 1
                Application.DoEvents()
            Next
            ' gexHolidayYear shows the "PersonHolidayYear_Emp" table.
            gexHolidayYear.SetDataBinding(ds_Table, "PersonHolidayYear_Emp")
        End If
        '-----ขอเปลี่ยนกะการทำงาน--
        If CheckBox7.Checked = True Then
            comp(0) = 0
            comp(1) = 0
            comp(2) = 0

            XtraProgressBar1.BarValue = 0

            ' Here Clear comes before Add. On the first run Clear throws on the missing table, the
            ' error is swallowed, and Add then creates the table. On later runs Clear empties the
            ' table and Add throws on the duplicate name, which is also swallowed.
            Try
                ds_Table.Tables("TAP_ObmevikShift_Approve").Clear()
            Catch ex As Exception
            End Try
            Try
                Dim dTable As New DataTable
                dTable.TableName = "TAP_ObmevikShift_Approve"
                dTable.Columns.Add(New DataColumn("ckHRApprove", GetType(Boolean)))
                ds_Table.Tables.Add(dTable)
            Catch ex As Exception
            End Try
            ' This table's deletion flag is Status_Del, not StatusDel as in the other tables. The
            ' date test uses Date_ObmevikShift.
            sqlStr = " and TAP_ObmevikShift_Approve.Status_Del=0 " & _
                    " and (TAP_ObmevikShift_Approve.Approve <> 'A' and TAP_ObmevikShift_Approve.Approve <> 'N' ) and  (TAP_ObmevikShift_Approve.Date_ObmevikShift Between '" & ConvertDate(ccb_S1.Value) & "'  AND  '" & ConvertDate(ccb_S2.Value) & "') "

            If Lang = "T" Then
                sqlStr = "Select   0 as ckHRApprove ,' ' as UserAPP , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameT as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameT as Cm1 ," & _
                            "TAP_ObmevikShift_Approve.*, PNT_Person.PersonCode  , PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN" & _
                             " TAP_ObmevikShift_Approve ON  PNT_Person.PersonID = TAP_ObmevikShift_Approve.PersonID " & _
                             LoginTime.L_Wh & " " & stt & sqlStr & ""
            Else
                sqlStr = "Select   0 as ckHRApprove , ' ' as UserAPP , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameE as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameE as Cm1 ," & _
                             "TAP_ObmevikShift_Approve.*, PNT_Person.PersonCode  , PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN" & _
                               " TAP_ObmevikShift_Approve ON  PNT_Person.PersonID = TAP_ObmevikShift_Approve.PersonID " & _
                             LoginTime.L_Wh & " " & stt & sqlStr & ""
            End If

            sqlStr = sqlStr & " order by  PNT_Person.PersonCode  "
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_ObmevikShift_Approve", False)
            comp(0) = ds_Table.Tables("TAP_ObmevikShift_Approve").Rows.Count
            xgp1.Visible = True
            xgp2.Visible = True
            Dim ic_xp As Double = 1
            XtraProgressBar1.TextBegin = "เตรียมข้อมูลขอเปลี่ยนกะงาน   "
            For Each dRow As DataRow In ds_Table.Tables("TAP_ObmevikShift_Approve").Rows
                If Val(dRow("Approve") & "") > 0 Then
                    ' Shift changes use the alternative lookup for TypeProcess 91 or 51. The
                    ' holiday-change section switches only on 91.
                    If LoginTime.TypeProcess = 91 Or LoginTime.TypeProcess = 51 Then
                        dRow("UserAPP") = ObmevikShiftmimevo_ApproveByID(dRow("ID_ObmevikShift"), Val(dRow("Approve") & ""))
                    Else
                        dRow("UserAPP") = ObmevikShift_ApproveByID(dRow("ID_ObmevikShift"), Val(dRow("Approve") & ""))
                    End If

                End If
                Dim atssp = dRow("Approve") & ""
                If atssp = "1" Then
                    dRow("Approve") = รอคนอนุมัติคนที่1
                ElseIf atssp = "2" Then
                    dRow("Approve") = รอคนอนุมัติคนที่2
                ElseIf atssp = "3" Then
                    dRow("Approve") = รอคนอนุมัติคนที่3
                ElseIf atssp = "4" Then
                    dRow("Approve") = รอคนอนุมัติคนที่4
                ElseIf atssp = "5" Then
                    dRow("Approve") = รอคนอนุมัติคนที่5
                ElseIf atssp = "6" Then
                    dRow("Approve") = รอคนอนุมัติคนที่6
                ElseIf atssp = "A" Then
                    dRow("Approve") = อนุมัติแล้ว
                ElseIf atssp = "N" Then
                    dRow("Approve") = ไม่อนุมัติ
                ElseIf atssp = "R" Then
                    dRow("Approve") = รอหัวหน้าอนุมัติ
                ElseIf atssp = "P" Then
                    dRow("Approve") = รอบุคคลอนุมัติ
                End If
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If ic_xp Mod 50 = 0 Then
                        XtraProgressBar1.BarValue = ic_xp / comp(0) * 100
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ic_xp += 1
                Application.DoEvents()
            Next
            ' gexTAP_ObmevikShift_Approve shows the shift-change table.
            gexTAP_ObmevikShift_Approve.SetDataBinding(ds_Table, "TAP_ObmevikShift_Approve")
        End If

        If CheckBox8.Checked = True Then
            ' TypeProcess 224 loads TAP_GarvoRiaIncom into GridEX6. Every other value loads
            ' tap_afterprocess_fn into GridEX4. Both tables are tied to the same check box.
            If LoginTime.TypeProcess = 224 Then
                comp(0) = 0
                comp(1) = 0
                comp(2) = 0

                ' Both CheckBox8 branches share the same reset, fill, relabel and bind steps as
                ' the other sections, but build their WHERE clause themselves.
                XtraProgressBar1.BarValue = 0
                Try
                    Dim dTable As New DataTable
                    dTable.TableName = "TAP_GarvoRiaIncom"
                    dTable.Columns.Add(New DataColumn("ckHRApprove", GetType(Boolean)))
                    ds_Table.Tables.Add(dTable)
                Catch ex As Exception
                End Try
                Try
                    ds_Table.Tables("TAP_GarvoRiaIncom").Clear()
                Catch ex As Exception
                End Try
                If Lang = "T" Then
                    ' PNM_Cmb5 is joined twice. The alias PNM_Cmb5_1 supplies Cm_5 through Cmb5ID.
                    ' The alias TAM_JobOT matches ID_JobOT against cmb5id and supplies Job_Name.
                    ' No WHERE text is appended yet.
                    sqlStr = "Select   0 as ckHRApprove ,' ' as UserAPP  " & groupColumns(1) & " , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameT as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameT as Cm1 ," & _
                                "TAP_GarvoRiaIncom.*, PNT_Person.PersonCode  , PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID ,PNM_Cmb5_1.Cmb5NameT as Cm_5 ,TAM_JobOT.Cmb5NameT as Job_Name " & LoginTime.sqlForm & "  " & _
                                " INNER JOIN  TAP_GarvoRiaIncom AS TAP_GarvoRiaIncom ON PNT_Person.PersonID = TAP_GarvoRiaIncom.PersonID" & _
                                " LEFT OUTER JOIN  PNM_Cmb5 AS PNM_Cmb5_1 ON TAP_GarvoRiaIncom.Cmb5ID = PNM_Cmb5_1.Cmb5ID" & _
                                " LEFT OUTER JOIN   PNM_Cmb5 as TAM_JobOT ON TAP_GarvoRiaIncom.ID_JobOT = TAM_JobOT.cmb5id "
                Else
                    sqlStr = "Select   0 as ckHRApprove , ' ' as UserAPP " & groupColumns(2) & " , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameE as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameE as Cm1 ," & _
                           "TAP_GarvoRiaIncom.*, PNT_Person.PersonCode  , PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NName,PNT_Person.PersonID ,PNM_Cmb5_1.Cmb5NameE as Cm_5 ,TAM_JobOT.Cmb5NameE as Job_Name " & LoginTime.sqlForm & "  " & _
                                " INNER JOIN  TAP_GarvoRiaIncom AS TAP_GarvoRiaIncom ON PNT_Person.PersonID = TAP_GarvoRiaIncom.PersonID" & _
                                " LEFT OUTER JOIN  PNM_Cmb5 AS PNM_Cmb5_1 ON TAP_GarvoRiaIncom.Cmb5ID = PNM_Cmb5_1.Cmb5ID" & _
                                " LEFT OUTER JOIN   PNM_Cmb5 as TAM_JobOT ON TAP_GarvoRiaIncom.ID_JobOT = TAM_JobOT.cmb5id "
                End If

                ' This WHERE clause does not use LoginTime.L_Wh, stt or the date pickers. It keeps
                ' only persons with Resignstatus=1 and chkDeletePerson=1 in the login company.
                ' Only code A is left out, so rows coded N appear with their label.
                sqlStr = sqlStr & " where  PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 "
                sqlStr = sqlStr & " and  TAP_GarvoRiaIncom.Approve <> 'A' and  TAP_GarvoRiaIncom.StatusDel =0  and pnt_person.companyid=  " & LoginTime.ID_Company
                sqlStr = sqlStr & " order by  PNT_Person.PersonCode  "
                da_Table.GetDataset(ds_Table, sqlStr, "TAP_GarvoRiaIncom", False)
                comp(0) = ds_Table.Tables("TAP_GarvoRiaIncom").Rows.Count
                xgp1.Visible = True
                xgp2.Visible = True
                Dim ic_xp As Double = 1
                XtraProgressBar1.TextBegin = "เตรียมข้อมูล ยืนยันเวลาการปฏิบัติงาน "
                For Each dRow As DataRow In ds_Table.Tables("TAP_GarvoRiaIncom").Rows
                    If Val(dRow("Approve") & "") > 0 Then
                        ' The approver text comes from TAP_GarvoRiaIncom, called with ID_GarvoRia
                        ' and the numeric level.
                        dRow("UserAPP") = TAP_GarvoRiaIncom(dRow("ID_GarvoRia"), Val(dRow("Approve") & ""))
                    End If
                    Dim atssp = dRow("Approve") & ""
                    If atssp = "1" Then
                        dRow("Approve") = รอคนอนุมัติคนที่1
                    ElseIf atssp = "2" Then
                        dRow("Approve") = รอคนอนุมัติคนที่2
                    ElseIf atssp = "3" Then
                        dRow("Approve") = รอคนอนุมัติคนที่3
                    ElseIf atssp = "4" Then
                        dRow("Approve") = รอคนอนุมัติคนที่4
                    ElseIf atssp = "5" Then
                        dRow("Approve") = รอคนอนุมัติคนที่5
                    ElseIf atssp = "6" Then
                        dRow("Approve") = รอคนอนุมัติคนที่6
                    ElseIf atssp = "A" Then
                        dRow("Approve") = อนุมัติแล้ว
                    ElseIf atssp = "N" Then
                        dRow("Approve") = ไม่อนุมัติ
                    ElseIf atssp = "R" Then
                        dRow("Approve") = รอหัวหน้าอนุมัติ
                    ElseIf atssp = "P" Then
                        dRow("Approve") = รอบุคคลอนุมัติ
                    End If
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        If ic_xp Mod 50 = 0 Then
                            XtraProgressBar1.BarValue = ic_xp / comp(0) * 100
                        End If
                    Else
                        XtraProgressBar1.BarValue = 100
                    End If
                    ic_xp += 1
                    Application.DoEvents()
                Next
                ' GridEX6 shows the "TAP_GarvoRiaIncom" table.
                GridEX6.SetDataBinding(ds_Table, "TAP_GarvoRiaIncom")
            Else
                comp(0) = 0
                comp(1) = 0
                comp(2) = 0

                XtraProgressBar1.BarValue = 0
                Try
                    ' As in the shift-change section, Clear comes before Add, so on the first run
                    ' the failed Clear is swallowed and Add then creates the table.
                    ds_Table.Tables("tap_afterprocess_fn").Clear()
                Catch ex As Exception
                End Try
                Try
                    Dim dTable As New DataTable
                    dTable.TableName = "tap_afterprocess_fn"
                    dTable.Columns.Add(New DataColumn("ckHRApprove", GetType(Boolean)))
                    ds_Table.Tables.Add(dTable)
                Catch ex As Exception
                End Try
                If Lang = "T" Then
                    sqlStr = "Select   0 as ckHRApprove ,' ' as UserAPP , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameT as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameT as Cm1 ," & _
                                "tap_afterprocess_fn.*, PNT_Person.PersonCode  , PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN" & _
                                " tap_afterprocess_fn ON  PNT_Person.PersonID = tap_afterprocess_fn.PersonID "
                Else
                    sqlStr = "Select   0 as ckHRApprove , ' ' as UserAPP , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameE as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameE as Cm1 ," & _
                             "tap_afterprocess_fn.*, PNT_Person.PersonCode  , PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN" & _
                               " tap_afterprocess_fn ON  PNT_Person.PersonID = tap_afterprocess_fn.PersonID "
                End If

                ' The WHERE clause is the same as in the TypeProcess 224 branch, but this one does
                ' not test StatusDel. Only code A is left out.
                sqlStr = sqlStr & " where  PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 "
                sqlStr = sqlStr & " and  tap_afterprocess_fn.Approve <> 'A'  and pnt_person.companyid=  " & LoginTime.ID_Company
                sqlStr = sqlStr & " order by  PNT_Person.PersonCode  "
                da_Table.GetDataset(ds_Table, sqlStr, "tap_afterprocess_fn", False)
                comp(0) = ds_Table.Tables("tap_afterprocess_fn").Rows.Count
                xgp1.Visible = True
                xgp2.Visible = True
                Dim ic_xp As Double = 1
                XtraProgressBar1.TextBegin = "เตรียมข้อมูล ยืนยันเวลาการปฏิบัติงาน "
                For Each dRow As DataRow In ds_Table.Tables("tap_afterprocess_fn").Rows
                    If Val(dRow("Approve") & "") > 0 Then
                        ' This lookup is keyed on PersonID alone, without the approval level.
                        ' Every pending row of the same person therefore gets the same approver
                        ' text.
                        dRow("UserAPP") = tap_afterprocess_fn_ApproveByPerson(dRow("PersonID") & "")
                    End If
                    Dim atssp = dRow("Approve") & ""
                    If atssp = "1" Then
                        dRow("Approve") = รอคนอนุมัติคนที่1
                    ElseIf atssp = "2" Then
                        dRow("Approve") = รอคนอนุมัติคนที่2
                    ElseIf atssp = "3" Then
                        dRow("Approve") = รอคนอนุมัติคนที่3
                    ElseIf atssp = "4" Then
                        dRow("Approve") = รอคนอนุมัติคนที่4
                    ElseIf atssp = "5" Then
                        dRow("Approve") = รอคนอนุมัติคนที่5
                    ElseIf atssp = "6" Then
                        dRow("Approve") = รอคนอนุมัติคนที่6
                    ElseIf atssp = "A" Then
                        dRow("Approve") = อนุมัติแล้ว
                    ElseIf atssp = "N" Then
                        dRow("Approve") = ไม่อนุมัติ
                    ElseIf atssp = "R" Then
                        dRow("Approve") = รอหัวหน้าอนุมัติ
                    ElseIf atssp = "P" Then
                        dRow("Approve") = รอบุคคลอนุมัติ
                    End If
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        If ic_xp Mod 50 = 0 Then
                            XtraProgressBar1.BarValue = ic_xp / comp(0) * 100
                        End If
                    Else
                        XtraProgressBar1.BarValue = 100
                    End If
                    ic_xp += 1
                    Application.DoEvents()
                Next
                ' GridEX4 shows the "tap_afterprocess_fn" table.
                GridEX4.SetDataBinding(ds_Table, "tap_afterprocess_fn")
            End If

        End If
        '- end อนุมัติข้อมูล ยืนยันเวลาการปฏิบัติงาน 
        If CheckBox9.Checked = True Then
            comp(0) = 0
            comp(1) = 0
            comp(2) = 0

            XtraProgressBar1.BarValue = 0

            Try
                Dim dTable As New DataTable
                dTable.TableName = "TAP_IncomeSpecial_YMT"
                dTable.Columns.Add(New DataColumn("ckHRApprove", GetType(Boolean)))
                ds_Table.Tables.Add(dTable)
            Catch ex As Exception
            End Try
            Try
                ds_Table.Tables("TAP_IncomeSpecial_YMT").Clear()
                FileSystem.Reset()
            Catch ex As Exception
            End Try
            ' Special-income rows are filtered on DateS within the range, with A, N and deleted
            ' rows left out. The WHERE clause uses L_Wh and stt like the other sections.
            sqlStr = " and TAP_IncomeSpecial_YMT.StatusDel=0 " & _
                    " and (TAP_IncomeSpecial_YMT.Approve <> 'A' and TAP_IncomeSpecial_YMT.Approve <> 'N' ) and  (TAP_IncomeSpecial_YMT.DateS Between '" & ConvertDate(ccb_S1.Value) & "'  AND  '" & ConvertDate(ccb_S2.Value) & "') "

            If Lang = "T" Then
                ' This query includes groupColumns, so Cm3–Cm6 are present, as in the leave and OT
                ' sections.
                sqlStr = "Select   0 as ckHRApprove ,' ' as UserAPP  " & groupColumns(1) & " , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameT as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameT as Cm1 ," & _
                            "TAP_IncomeSpecial_YMT.*, PNT_Person.PersonCode  , PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN " & _
                             " TAP_IncomeSpecial_YMT ON  PNT_Person.PersonID = TAP_IncomeSpecial_YMT.PersonID  " & _
                             " " & LoginTime.L_Wh & " " & stt & sqlStr & ""
            Else
                sqlStr = "Select    0 as ckHRApprove ,' ' as UserAPP " & groupColumns(2) & " , PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameE as Cm2 , PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameE as Cm1 ," & _
                           "TAP_IncomeSpecial_YMT.*, PNT_Person.PersonCode  , PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NName,PNT_Person.PersonID " & LoginTime.sqlForm & " INNER JOIN " & _
                            " TAP_IncomeSpecial_YMT ON  PNT_Person.PersonID = TAP_IncomeSpecial_YMT.PersonID  " & _
                             " " & LoginTime.L_Wh & " " & stt & sqlStr & ""
            End If


            sqlStr = sqlStr & " order by  PNT_Person.PersonCode  "
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_IncomeSpecial_YMT", False)
            comp(0) = ds_Table.Tables("TAP_IncomeSpecial_YMT").Rows.Count
            xgp1.Visible = True
            xgp2.Visible = True
            Dim ic_xp As Double = 1
            XtraProgressBar1.TextBegin = "เตรียมข้อมูลโอที   "
            For Each dRow As DataRow In ds_Table.Tables("TAP_IncomeSpecial_YMT").Rows
                If Val(dRow("Approve") & "") > 0 Then
                    ' The lookup is keyed on ID_Income together with the numeric level.
                    dRow("UserAPP") = TAP_IncomeSpecial_YMT(dRow("ID_Income"), Val(dRow("Approve") & ""))
                End If
                Dim atssp = dRow("Approve") & ""
                If atssp = "1" Then
                    dRow("Approve") = รอคนอนุมัติคนที่1
                ElseIf atssp = "2" Then
                    dRow("Approve") = รอคนอนุมัติคนที่2
                ElseIf atssp = "3" Then
                    dRow("Approve") = รอคนอนุมัติคนที่3
                ElseIf atssp = "4" Then
                    dRow("Approve") = รอคนอนุมัติคนที่4
                ElseIf atssp = "5" Then
                    dRow("Approve") = รอคนอนุมัติคนที่5
                ElseIf atssp = "6" Then
                    dRow("Approve") = รอคนอนุมัติคนที่6
                ElseIf atssp = "A" Then
                    dRow("Approve") = อนุมัติแล้ว
                ElseIf atssp = "N" Then
                    dRow("Approve") = ไม่อนุมัติ
                ElseIf atssp = "R" Then
                    dRow("Approve") = รอหัวหน้าอนุมัติ
                ElseIf atssp = "P" Then
                    dRow("Approve") = รอบุคคลอนุมัติ
                End If
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If ic_xp Mod 50 = 0 Then
                        XtraProgressBar1.BarValue = ic_xp / comp(0) * 100
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ic_xp += 1
                Application.DoEvents()
            Next
            ' GridEX5 shows the "TAP_IncomeSpecial_YMT" table.
            GridEX5.SetDataBinding(ds_Table, "TAP_IncomeSpecial_YMT")
        End If



        ' The progress panels are hidden once all ticked sections have finished. If no box is
        ' ticked, they were never shown and this leaves them hidden.
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

 End Class
