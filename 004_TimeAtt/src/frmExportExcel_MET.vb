' Builds a per-employee attendance summary for a date range, shows it in a grid and passes it to
' an export dialog. BtnShow_Click drives the flow. Cal calls Load_person to query the selected
' employees into PNT_Person, then CrateTable to prepare tmpExport and the matching grid columns.
' It then reads each person's TAM_TimeDay rows and totals leave, absence, overtime, lateness, pay
' items and day or night shifts into one tmpExport row. Every table lives in the shared ds_Table
' DataSet, filled through da_Table and cleared before each reload. Load_DataSelect fills the
' filter controls on form load, and the group picker rebinds the code combos to the chosen lookup
' table.
Option Explicit On
Imports TimeAtt.ModulClass
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX

Public Class frmExportExcel_MET
    ''' <summary>
    ''' Shared DataSet for every table this form uses: PNT_Person, tmpExport, Leave_Process,
    ''' Rdb_IDEmp, CM1 to CM6 and TAM_SelectGroup. It is public, and Button3_Click hands a copy of
    ''' tmpExport to the export form.
    ''' </summary>
    Public ds_Table As New DataSet
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Set once SetEmp has bound the two employee combos, so they are bound only on first use; the
    ''' form Load handler resets it to False.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    ''' <summary>
    ''' Query helper on the shared connection; each GetDataset call here fills a named table of
    ''' ds_Table from a SQL string.
    ''' </summary>
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Dim dr As DataRow

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills ds_Table's PNT_Person table with one row per matching employee and time record. The
    ''' person, position, type and level names come in both English (E) and Thai (T) forms so Cal
    ''' can choose between them.
    ''' </summary>
    Sub Load_person()
        ' Each filter fragment starts with " and" because it is appended after LoginTime.L_Wh in
        ' the final query.
        Dim Where_Str As String = ""


        If rdb_All.Checked = True Then
            Where_Str = ""
        End If

        If rdb_Cm1.Checked = True Then

            ' The group value picks the Cmb table, e.g. 3 filters on PNM_Cmb3.Cmb3Code; 101 is the
            ' position, PNM_Position.PositionCode. When start and end show the same text, an
            ' equality test is used instead of BETWEEN.
            If mcc_SelectGroup.Value > 0 Then
                Dim col As String = "PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code"
                If mcc_SelectGroup.Value = 101 Then col = "PNM_Position.PositionCode"
                If mccS_Cm1.Text = mccE_Cm1.Text Then
                    Where_Str = " and (" & col & "    =  '" & Replace(CType(mccS_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "", "'", "''") & "'   ) "
                Else
                    Where_Str = " and (" & col & "    between '" & Replace(CType(mccS_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "", "'", "''") & "' and '" & Replace(CType(mccE_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "", "'", "''") & "') "
                End If

            End If
        End If

        ' Three cases: a comma list in txtEmp, a start-to-end range when the end combo has text,
        ' or an exact match on the start code alone. Single quotes are doubled in every case
        ' before the value goes into the SQL.
        If rdb_IDEmp.Checked = True Then
            If txtEmp.Text <> "" Then
                Dim ckstr As String = ""
                ' txtEmp takes comma-separated codes, e.g. "1234, 456" gives IN ('1234','456').
                ' Each part is trimmed.
                Dim Data_() As String = txtEmp.Text.Split(",")
                For i As Integer = 0 To Data_.Length - 1
                    If ckstr = "" Then
                        ckstr = "'" & Replace(Trim(Data_(i)), "'", "''") & "'"
                    Else
                        ckstr = ckstr & ",'" & Replace(Trim(Data_(i)), "'", "''") & "'"
                    End If

                Next
                Where_Str = " and (PNT_Person.PersonCode in (" & ckstr & "))"
            ElseIf Trim(mccE_Emp.Text & "") <> "" Then
                ' Range example: start "1000" and end "1050" gives PersonCode between '1000' and
                ' '1050', compared as text.
                Where_Str = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "

            Else
                Where_Str = " and (PNT_Person.PersonCode = '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "')  "

            End If
        End If


        ' Empties the previous result before reloading. On the first run the table does not exist
        ' yet, Tables returns Nothing, and the empty Catch absorbs the resulting error.
        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception

        End Try

        Dim Str_Type As String = ""
        ' The salary-type filter applies only when exactly one box is ticked (D with CheckBox1, M
        ' with CheckBox2); ticking both or neither leaves every type in.
        If CheckBox1.Checked <> CheckBox2.Checked Then
            If CheckBox1.Checked = True Then
                Str_Type = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If CheckBox2.Checked = True Then
                Str_Type = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If
        ' Joins the person source from LoginTime.sqlForm to the time, employment type and level
        ' tables, then adds the login-scope condition, the user filters and ordering by
        ' PersonCode. AgeStart comes from dbo.date1 between StartDate and today.
        sqlStr = "SELECT  TAP_DataTime.*,    dbo.date1(dbo.PNT_Person.StartDate, GETDATE()) AS AgeStart , " & _
            " PNM_Position.PositionNameE,PNM_EmpType.EmpTypeNameE, PNM_EmpType.EmpTypeNameT," & _
            " PNM_Level.LevelT, PNM_Level.LevelE , PNT_Person.TypeProcessSalary, PNT_Person.StartDate, " & _
            "  PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameE + '   ' + PNT_Person.LnameE AS  Name_Surname" & _
            ",PNM_Cmb1.Cmb1NameE ,PNM_Cmb2.Cmb2Code  ,PNM_Cmb2.Cmb2NameE ,PNM_Cmb3.Cmb3NameE ,PNM_Cmb4.Cmb4NameE ,PNM_Cmb5.Cmb5NameE ,PNM_Cmb6.Cmb6NameE " & _
            ",PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name_SurnameT" & _
            ",PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2Code  ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT   " & LoginTime.sqlForm & _
            "  INNER JOIN  TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  " & _
            " INNER JOIN  PNM_EmpType ON PNT_Person.EmpTypeID = PNM_EmpType.EmpTypeID" & _
            " INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID  " & LoginTime.L_Wh & Where_Str & Str_Type & " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)

    End Sub


    ''' <summary>
    ''' Builds the tmpExport output table and makes sure the grid has the Absent, L1 to L10 and Late
    ''' columns with their captions. Cal fills the rows, and the grid binds to this table by name.
    ''' </summary>
    Sub CrateTable()
        Try
            Dim new_table As New DataTable

            new_table.TableName = "tmpExport"

            ' Columns named ...NameT hold English or Thai text depending on RE1, as Cal decides;
            ' the names do not change with the language.
            new_table.Columns.Add(New DataColumn("PersonId", GetType(Double)))
            new_table.Columns.Add(New DataColumn("PersonCode", GetType(String)))
            new_table.Columns.Add(New DataColumn("Name_Surname", GetType(String)))
            new_table.Columns.Add(New DataColumn("Cmb1NameT", GetType(String)))
            new_table.Columns.Add(New DataColumn("Cmb2NameT", GetType(String)))
            new_table.Columns.Add(New DataColumn("Cmb2Code", GetType(String)))
            new_table.Columns.Add(New DataColumn("Cmb3NameT", GetType(String)))
            new_table.Columns.Add(New DataColumn("Cmb4NameT", GetType(String)))
            new_table.Columns.Add(New DataColumn("Cmb5NameT", GetType(String)))
            new_table.Columns.Add(New DataColumn("Cmb6NameT", GetType(String)))
            new_table.Columns.Add(New DataColumn("Age_", GetType(String)))
            new_table.Columns.Add(New DataColumn("EmpTypeNameT", GetType(String)))
            new_table.Columns.Add(New DataColumn("LevelT", GetType(String)))
            new_table.Columns.Add(New DataColumn("StartDate", GetType(Date)))
            new_table.Columns.Add(New DataColumn("annal", GetType(Double)))
            new_table.Columns.Add(New DataColumn("Day", GetType(Double)))
            new_table.Columns.Add(New DataColumn("Night", GetType(Double)))
            new_table.Columns.Add(New DataColumn("OT1", GetType(Double)))
            new_table.Columns.Add(New DataColumn("OT2", GetType(Double)))
            new_table.Columns.Add(New DataColumn("OT4", GetType(Double)))
            new_table.Columns.Add(New DataColumn("OT5", GetType(Double)))
            new_table.Columns.Add(New DataColumn("wage", GetType(Double)))
            new_table.Columns.Add(New DataColumn("food", GetType(Double)))
            new_table.Columns.Add(New DataColumn("Day_Food_OverOT", GetType(Double)))
            new_table.Columns.Add(New DataColumn("Special2", GetType(Double)))
            new_table.Columns.Add(New DataColumn("Special3", GetType(Double)))
            new_table.Columns.Add(New DataColumn("Special4", GetType(Double)))
            new_table.Columns.Add(New DataColumn("Absent", GetType(Double)))
            Try
                ' Probes for the grid column. If the lookup fails, the Catch creates the column,
                ' binds it to the same-named DataColumn and right-aligns it. An existing column is
                ' left alone, so repeated runs do not duplicate it.
                If grd_Detail.Tables(0).Columns("Absent").Key <> "Absent" Then

                End If
            Catch ex As Exception
                grd_Detail.Tables(0).Columns.Add("Absent")
                grd_Detail.Tables(0).Columns("Absent").Caption = "AB"
                grd_Detail.Tables(0).Columns("Absent").DataMember = "Absent"
                grd_Detail.Tables(0).Columns("Absent").Width = 80
                grd_Detail.Tables(0).Columns("Absent").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            End Try


            ' The grid columns are added in this order: Absent, L1 to L5, Late, then L6 to L10.
            ' That order sets how the columns first appear.
            For cc As Integer = 1 To 5
                new_table.Columns.Add(New DataColumn("L" & cc, GetType(Double)))

                Try
                    If grd_Detail.Tables(0).Columns("L" & cc).Key <> "L" & cc Then

                    End If
                Catch ex As Exception
                    grd_Detail.Tables(0).Columns.Add("L" & cc)
                    grd_Detail.Tables(0).Columns("L" & cc).Caption = ""
                    grd_Detail.Tables(0).Columns("L" & cc).DataMember = "L" & cc
                    grd_Detail.Tables(0).Columns("L" & cc).Width = 80
                    grd_Detail.Tables(0).Columns("L" & cc).TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                End Try

            Next

            ' Captions are reapplied on every run, including to columns that already existed,
            ' which overrides the blank caption given at creation.
            grd_Detail.Tables(0).Columns("L1").Caption = "Sick with Cer"
            grd_Detail.Tables(0).Columns("L2").Caption = "Sick without Cer"
            grd_Detail.Tables(0).Columns("L3").Caption = "PL"
            grd_Detail.Tables(0).Columns("L4").Caption = "PL-Regulation"
            grd_Detail.Tables(0).Columns("L5").Caption = "PL-Legal"


            new_table.Columns.Add(New DataColumn("Late", GetType(Double)))
            Try
                If grd_Detail.Tables(0).Columns("Late").Key <> "Late" Then

                End If
            Catch ex As Exception
                grd_Detail.Tables(0).Columns.Add("Late")
                grd_Detail.Tables(0).Columns("Late").Caption = "Late"
                grd_Detail.Tables(0).Columns("Late").DataMember = "Late"
                grd_Detail.Tables(0).Columns("Late").Width = 80
                grd_Detail.Tables(0).Columns("Late").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            End Try

            For cc As Integer = 6 To 10
                new_table.Columns.Add(New DataColumn("L" & cc, GetType(Double)))
                Try
                    If grd_Detail.Tables(0).Columns("L" & cc).Key <> "L" & cc Then

                    End If
                Catch ex As Exception
                    grd_Detail.Tables(0).Columns.Add("L" & cc)
                    grd_Detail.Tables(0).Columns("L" & cc).Caption = ""
                    grd_Detail.Tables(0).Columns("L" & cc).DataMember = "L" & cc
                    grd_Detail.Tables(0).Columns("L" & cc).Width = 80
                    grd_Detail.Tables(0).Columns("L" & cc).TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                End Try
            Next

            grd_Detail.Tables(0).Columns("L6").Caption = "Maternity"
            grd_Detail.Tables(0).Columns("L7").Caption = "Ordination"
            grd_Detail.Tables(0).Columns("L8").Caption = "Other"
            grd_Detail.Tables(0).Columns("L9").Caption = "AL"
            grd_Detail.Tables(0).Columns("L10").Caption = "Suspended Job"


            ' On a second run a table named tmpExport already exists, so Add throws. The outer
            ' Catch then skips it and the existing table and its columns are kept.
            ds_Table.Tables.Add(new_table)



        Catch ex As Exception

        End Try


        Try
            ' Only the rows are cleared, so the grid's column set and the table schema stay in
            ' place between runs.
            ds_Table.Tables("tmpExport").Rows.Clear()
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Computes tmpExport for the current filters and date range. Each employee row from
    ''' Load_person becomes one output row, with leave and absence in days and overtime in hours.
    ''' The day length used is in minutes, taken from the salary type or the person's own HperUser
    ''' setting.
    ''' </summary>
    Sub Cal()
        ' tmpExport
        Load_person()
        CrateTable()
        ' ckCt(0) holds the total number of persons and ckCt(1) the running count, both used for
        ' the progress bar.
        Dim ckCt(2) As Long, dr_tmp As DataRow
        Dim CkDt() As String
        M_Num.ckTE()
        Dim HperDay As Integer = 480
        ckCt(0) = 0
        ckCt(1) = 0
        ckCt(2) = 0

        XtraProgressBar1.BarValue = 0

        ckCt(0) = ds_Table.Tables("PNT_Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        For Each dr_Select As DataRow In ds_Table.Tables("PNT_Person").Rows
            ckCt(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If ckCt(1) Mod 10 <> 0 Then
                    ' Example: row 25 of 200 gives Int(0.125 * 100) = 12. The bar is not updated
                    ' on every tenth row, and never once it reaches BarMax.
                    XtraProgressBar1.BarValue = Int(ckCt(1) / ckCt(0) * 100)
                End If

            End If
            ' Lets the form repaint and the progress bar move during the long per-person loop.
            Application.DoEvents()
            Dim dr_tmpExport As DataRow = ds_Table.Tables("tmpExport").NewRow
            dr_tmpExport("PersonId") = dr_Select("PersonId")
            dr_tmpExport("PersonCode") = dr_Select("PersonCode")
            ' RE1 picks the English name columns; otherwise the Thai ones are used. Both go into
            ' the same ...NameT output columns.
            If RE1.Checked = True Then
                dr_tmpExport("Name_Surname") = dr_Select("Name_Surname")
                dr_tmpExport("Cmb1NameT") = dr_Select("Cmb1NameE")
                dr_tmpExport("Cmb2NameT") = dr_Select("Cmb2NameE")
                dr_tmpExport("Cmb3NameT") = dr_Select("Cmb3NameE")
                dr_tmpExport("Cmb4NameT") = dr_Select("Cmb4NameE")
                dr_tmpExport("Cmb5NameT") = dr_Select("Cmb5NameE")
                dr_tmpExport("Cmb6NameT") = dr_Select("Cmb6NameE")
                dr_tmpExport("EmpTypeNameT") = dr_Select("EmpTypeNameE")
                dr_tmpExport("LevelT") = dr_Select("LevelE")

            Else
                dr_tmpExport("Name_Surname") = dr_Select("Name_SurnameT")
                dr_tmpExport("Cmb1NameT") = dr_Select("Cmb1NameT")
                dr_tmpExport("Cmb2NameT") = dr_Select("Cmb2NameT")
                dr_tmpExport("Cmb3NameT") = dr_Select("Cmb3NameT")
                dr_tmpExport("Cmb4NameT") = dr_Select("Cmb4NameT")
                dr_tmpExport("Cmb5NameT") = dr_Select("Cmb5NameT")
                dr_tmpExport("Cmb6NameT") = dr_Select("Cmb6NameT")
                dr_tmpExport("EmpTypeNameT") = dr_Select("EmpTypeNameT")
                dr_tmpExport("LevelT") = dr_Select("LevelT")
            End If

            Try
                ' AgeStart is expected as "years/months". For example "5/3" becomes "5.03". Text
                ' without a slash (an empty value included) fails on CkDt(1), and the raw text is
                ' stored instead.
                CkDt = Split(dr_Select("AgeStart") & "", "/")
                dr_tmpExport("Age_") = CkDt(0) & "." & Format(Val(CkDt(1) & ""), "00")
            Catch ex As Exception
                dr_tmpExport("Age_") = dr_Select("AgeStart") & ""
            End Try


            dr_tmpExport("Cmb2Code") = dr_Select("Cmb2Code")

            dr_tmpExport("StartDate") = dr_Select("StartDate")

            ' Day length in minutes per salary type, starting at 480 before the loop. It is
            ' recomputed for every person, so one person's HperUser value does not carry over to
            ' the next.
            If dr_Select("TypeProcessSalary") = "M" Then
                HperDay = LoginTime.HP_M
            Else
                HperDay = LoginTime.HP_D
            End If
            Try
                ' A per-person "hours:minutes" value overrides the default. For example "08:30"
                ' gives 8*60+30 = 510. A malformed value is ignored and the type default stays.
                If dr_Select("HperUser") & "" <> "" Then
                    CkDt = Split(dr_Select("HperUser"), ":")
                    HperDay = (Val(CkDt(0)) * 60) + Val(CkDt(1))
                End If
            Catch ex As Exception

            End Try

            dr_tmpExport("annal") = Val(dr_Select("New_Annal_D") & "") + Val(dr_Select("Move_Annal_D") & "")
            ' dr_tmp refers to the same DataRow object as dr_tmpExport, so += through dr_tmp
            ' changes the output row directly.
            dr_tmp = dr_tmpExport
            ' Annual leave in days: whole days plus (hours*60 + minutes) / day length. For example
            ' D=2+1 and H=4+0, M=0 with HperDay 480 gives 3 + 240/480 = 3.5.
            dr_tmp("annal") += ((Val(dr_Select("New_Annal_H") & "") + Val(dr_Select("Move_Annal_H") & "")) * 60 + Val(dr_Select("New_Annal_M") & "") + Val(dr_Select("Move_Annal_M") & "")) / HperDay
            dr_tmpExport("annal") = Format(dr_tmpExport("annal"), CkDigi)


            ' Every total starts at zero, so += below has a number to add to. A person with no
            ' TAM_TimeDay rows keeps these zeros.
            For cc As Integer = 1 To 10
                dr_tmpExport("L" & cc) = 0
            Next

            dr_tmpExport("wage") = 0
            dr_tmpExport("Food") = 0
            dr_tmpExport("Day_Food_OverOT") = 0
            dr_tmpExport("Special2") = 0
            dr_tmpExport("Special3") = 0
            dr_tmpExport("Special4") = 0
            dr_tmpExport("OT1") = 0
            dr_tmpExport("OT2") = 0
            dr_tmpExport("OT4") = 0
            dr_tmpExport("OT5") = 0
            dr_tmpExport("Late") = 0
            dr_tmpExport("Day") = 0
            dr_tmpExport("Night") = 0
            dr_tmpExport("Absent") = 0

            Try
                ds_Table.Tables("Leave_Process").Clear()
            Catch ex As Exception

            End Try

            ' One query per person reads their daily records, with WorkDay between the two picker
            ' dates, both ends included.
            sqlStr = "SELECT   * FROM TAM_TimeDay Where " & _
            "WorkDay>='" & ConvertDate(ccb1.Value.Date) & "' and WorkDay<='" & ConvertDate(ccb2.Value.Date) & "' and  PersonID =" & dr_Select("Personid")

            da_Table.GetDataset(ds_Table, sqlStr, "Leave_Process", False)


            If ds_Table.Tables("Leave_Process").Rows.Count > 0 Then
                For Each dr_VL As DataRow In ds_Table.Tables("Leave_Process").Rows

                    If dr_VL("Doc_Sick") Then
                        dr_tmp = dr_tmpExport
                        dr_tmp("L1") += (Val(dr_VL("LeaveI2") & "") + Val(dr_VL("LeaveD2") & ""))
                        dr_tmp = dr_tmpExport
                        dr_tmp("L1") += (Val(dr_VL("LeaveI11") & "") + Val(dr_VL("LeaveD11") & ""))
                    Else
                        dr_tmp = dr_tmpExport
                        dr_tmp("L2") += (Val(dr_VL("LeaveI2") & "") + Val(dr_VL("LeaveD2") & ""))
                        dr_tmp = dr_tmpExport
                        dr_tmp("L2") += (Val(dr_VL("LeaveI11") & "") + Val(dr_VL("LeaveD11") & ""))
                    End If


                    dr_tmp = dr_tmpExport
                    dr_tmp("L3") += (Val(dr_VL("LeaveI5") & "") + Val(dr_VL("LeaveD5") & ""))

                    dr_tmp = dr_tmpExport
                    dr_tmp("L4") += (Val(dr_VL("LeaveI4") & "") + Val(dr_VL("LeaveD4") & ""))

                    dr_tmp = dr_tmpExport
                    dr_tmp("L5") += (Val(dr_VL("LeaveI3") & "") + Val(dr_VL("LeaveD3") & ""))

                    dr_tmp = dr_tmpExport
                    ' Several leave columns pool two source kinds. L6 sums kinds 9 and 12, L8 sums
                    ' kinds 6 and 8, and L1 or L2 sums kinds 2 and 11.
                    dr_tmp("L6") += (Val(dr_VL("LeaveI9") & "") + Val(dr_VL("LeaveD9") & ""))
                    dr_tmp = dr_tmpExport
                    dr_tmp("L6") += (Val(dr_VL("LeaveI12") & "") + Val(dr_VL("LeaveD12") & ""))

                    dr_tmp = dr_tmpExport
                    dr_tmp("L7") += (Val(dr_VL("LeaveI7") & "") + Val(dr_VL("LeaveD7") & ""))

                    dr_tmp = dr_tmpExport
                    dr_tmp("L8") += (Val(dr_VL("LeaveI6") & "") + Val(dr_VL("LeaveD6") & ""))
                    dr_tmp = dr_tmpExport
                    dr_tmp("L8") += (Val(dr_VL("LeaveI8") & "") + Val(dr_VL("LeaveD8") & ""))

                    dr_tmp = dr_tmpExport
                    dr_tmp("L9") += (Val(dr_VL("LeaveI1") & "") + Val(dr_VL("LeaveD1") & ""))

                    dr_tmp = dr_tmpExport
                    dr_tmp("L10") += (Val(dr_VL("LeaveI10") & "") + Val(dr_VL("LeaveD10") & ""))


                    dr_tmp = dr_tmpExport
                    dr_tmp("Absent") += Val(dr_VL("C_DayAbs_D") & "")

                    dr_tmp = dr_tmpExport
                    dr_tmp("wage") += Val(dr_VL("Day_Wages") & "")

                    dr_tmp = dr_tmpExport
                    dr_tmp("Food") += Val(dr_VL("Day_Food") & "")

                    dr_tmp = dr_tmpExport
                    dr_tmp("Day_Food_OverOT") += Val(dr_VL("Day_Food_OverOT") & "")


                    dr_tmp = dr_tmpExport
                    dr_tmp("Special2") += Val(dr_VL("Special2") & "")

                    dr_tmp = dr_tmpExport
                    dr_tmp("Special3") += Val(dr_VL("Special3") & "")

                    dr_tmp = dr_tmpExport
                    dr_tmp("Special4") += Val(dr_VL("Special4") & "")

                    dr_tmp = dr_tmpExport
                    ' OT1 combines OTH1 and OTH3. These values stay in minutes until they are
                    ' turned into hours after the loop.
                    dr_tmp("OT1") += (Val(dr_VL("OTH1") & "") + Val(dr_VL("OTH3") & ""))

                    dr_tmp = dr_tmpExport
                    dr_tmp("OT2") += Val(dr_VL("OTH2") & "")

                    dr_tmp = dr_tmpExport
                    dr_tmp("OT4") += Val(dr_VL("OTH4") & "")

                    dr_tmp = dr_tmpExport
                    dr_tmp("OT5") += Val(dr_VL("OTH5") & "")

                    ' Late counts occurrences, not minutes. A day with both a late arrival and a
                    ' late return from break adds 2.
                    If Val(dr_VL("Late_TimeIn") & "") > 0 Then

                        dr_tmp = dr_tmpExport
                        dr_tmp("Late") += 1
                    End If

                    If Val(dr_VL("Late_TimeIn_Break") & "") > 0 Then

                        dr_tmp = dr_tmpExport
                        dr_tmp("Late") += 1
                    End If

                    ' A day counts as a shift only if it has at least 300 minutes of work. For a
                    ' normal day ("N"), that is BaseHPD minus late, leave and absence. For example
                    ' 480 - (30 + 120 + 0) = 330, which counts. For any other TypeOT value it is
                    ' the sum of OTH1 to OTH5. tmp_1 = 1 puts the shift under Day; any other value
                    ' puts it under Night.
                    If dr_VL("TypeOT") = "N" Then

                        If Val(dr_VL("BaseHPD") & "") - (Val(dr_VL("Late_TimeIn") & "") + Val(dr_VL("TLeaveD") & "") + Val(dr_VL("TLeaveI") & "") + Val(dr_VL("C_DayAbs_D") & "")) >= 300 Then

                            If Val(dr_VL("tmp_1") & "") = 1 Then
                                dr_tmp = dr_tmpExport
                                dr_tmp("Day") += 1
                            Else
                                dr_tmp = dr_tmpExport
                                dr_tmp("Night") += 1
                            End If
                        End If
                    Else
                        If Val(dr_VL("OTH1") & "") + Val(dr_VL("OTH2") & "") + Val(dr_VL("OTH3") & "") + Val(dr_VL("OTH4") & "") + Val(dr_VL("OTH5") & "") >= 300 Then
                            If Val(dr_VL("tmp_1") & "") = 1 Then
                                dr_tmp = dr_tmpExport
                                dr_tmp("Day") += 1
                            Else
                                dr_tmp = dr_tmpExport
                                dr_tmp("Night") += 1
                            End If
                        End If

                    End If
                Next

                ' Absence and leave totals are turned from minutes into days with the person's day
                ' length. For example 960 minutes at 480 per day gives 2. This happens only when
                ' the person had rows.
                dr_tmpExport("Absent") = (Val(dr_tmpExport("Absent") & "") / HperDay)

                For cc As Integer = 1 To 10
                    dr_tmpExport("L" & cc) = Val(dr_tmpExport("L" & cc) & "") / HperDay
                Next

                ' Overtime minutes become hours, for example 90 gives 1.5, formatted with the
                ' CkDigi format string.
                dr_tmpExport("OT1") = Format(Val(dr_tmpExport("OT1") & "") / 60, CkDigi)
                dr_tmpExport("OT2") = Format(Val(dr_tmpExport("OT2") & "") / 60, CkDigi)
                dr_tmpExport("OT4") = Format(Val(dr_tmpExport("OT4") & "") / 60, CkDigi)
                dr_tmpExport("OT5") = Format(Val(dr_tmpExport("OT5") & "") / 60, CkDigi)
            End If
            ' The row is added only after all totals are set. Every selected person gets a row,
            ' even with no daily records.
            ds_Table.Tables("tmpExport").Rows.Add(dr_tmpExport)
        Next
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' Sets both date pickers to today, so the default range is a single day. Then it loads the
    ''' month and selection lookup data.
    ''' </summary>
    Private Sub frmExportExcel_SolleVik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ccb1.Value = Now
        Me.ccb2.Value = Now
        ckcomboEmp = False
        LoadTableMaster.TAM_Month(ds_Table)
        Load_DataSelect()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Nothing is exported until BtnShow has created tmpExport at least once.
        If ds_Table.Tables("tmpExport") Is Nothing Then
            Exit Sub
        End If
        Dim fx_Export As New frmExportProcess
        ' A copy is passed because a DataTable can belong to only one DataSet. The export form
        ' also gets the grid, which carries the column captions and layout.
        fx_Export.ds_.Tables.Add(ds_Table.Tables("tmpExport").Copy)
        fx_Export.gdxExport = grd_Detail
        fx_Export.Old_DaTA_ = "Export Excel"
        fx_Export.New_DaTA_ = Me.Name
        fx_Export.ShowDialog()
        fx_Export.Dispose()
    End Sub

    ''' <summary>
    ''' Disables the button during the long calculation. Finally re-enables it even if Cal throws.
    ''' </summary>
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        BtnShow.Enabled = False
        Try
            ' Unbinds the grid while tmpExport is cleared and refilled, then binds it again to the
            ' rebuilt table.
            grd_Detail.DataSource = Nothing
            Cal()
            grd_Detail.SetDataBinding(ds_Table, "tmpExport")
        Finally
            BtnShow.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Loads the data behind the filter controls, each table cleared first and limited by
    ''' LoginTime.L_Wh. The employee codes go into Rdb_IDEmp, which SetEmp binds later. CM1 to CM6
    ''' hold the six grouping code lists, and TAM_SelectGroup lists the choices for the group
    ''' picker.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & _
     LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & " order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' The start and end combos show CM1 by default; mcc_SelectGroup_CloseUp rebinds them when
        ' another group is picked.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)


        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub

    ''' <summary>
    ''' Attaches one shared CloseUp handler to the four range combos, so choosing a value in any of
    ''' them selects the matching filter radio button.
    ''' </summary>
    Sub setOptinClick()

        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp


    End Sub
    ''' <summary>
    ''' Tells the combos apart by control Name, so renaming one of these controls would break the
    ''' match silently.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ck As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case ck.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select

    End Sub
    ''' <summary>
    ''' Picking a group always selects the group filter. A blank pick leaves the combos as they are.
    ''' A positive value clears both code combos, so a code from the old list cannot reach
    ''' Load_person's filter. It then rebinds them to CM&lt;value&gt;, or to the Position table for
    ''' 101.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 Then
            If mcc_SelectGroup.Value = 101 Then 'ตำแหน่งจะไม่ใช้เพราะมีหลาย Code ใน SelectGroup
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "Position")
                mccE_Cm1.SetDataBinding(ds_Table, "Position")
                Exit Sub
            End If
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub

    Private Sub txtEmp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True

    End Sub

    ''' <summary>
    ''' The employee list can be long, so both combos are bound on first use only. The ckcomboEmp
    ''' flag prevents rebinding on later clicks.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
End Class
