' Counts, for each employee, the distinct days with an entry scan (ID_SInOut = 1) that match the
' settings on the form, and stores one TAP_BenifitJALTELIX row per person for the chosen year,
' month and period. The row holds the day count, the count times the per-day amount in TextBox1,
' and the list of days. Load fills lookup tables into the shared ds_Table and restores the
' settings from the tmp_ConfigBang row. Load_DataOption then rebuilds the result grid under the
' all, group-range or person-range filter. Button1 runs _CalZalneTor, reloads the grid and saves
' the settings, while btnSaveBackPay writes grid edits back. Most methods share ds_Table, sqlStr
' and cExecute, so each one reassigns them before use rather than relying on earlier contents.
Imports Microsoft.Office.Interop
Public Class frmGarrivex
    ''' <summary>
    ''' One DataSet holds every lookup, result and scan table, addressed by name. Each load clears
    ''' the named table first, so refills replace rows instead of appending to them.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim L(4) As Double
    Dim ckabs, ckleave, ckLate, ckBeforce, ckprorate As Boolean
    Dim ck_ABTtel_N, ck_ABnoTel_N, ck_ABTtel_H, ck_ABnoTel_H As Integer
    Dim St_dec As String
    Dim tStrCk As String


    ''' <summary>
    ''' Set True by the first click on either employee combo. Because of this, the rebinding in
    ''' mccE_Emp_Click happens at most once per form.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Comma-separated Cmb4ID values of the checked gexEmptype rows, stored in tmp_ConfigBang.N3.
    ''' It is refreshed from the checkboxes only in Button1_Click.
    ''' </summary>
    Dim NationalityID As String

    ''' <summary>
    ''' Visibility toggle for gexEmptype: 0 means hidden and 1 means shown.
    ''' </summary>
    Dim ckNation As Integer = 0


    ''' <summary>
    ''' Routes the three radio buttons and the four range combos to shared handlers, so any change
    ''' of filter mode or range reloads the grid. mccS_Cm1 and mccS_Emp also have Handles-wired
    ''' CloseUp handlers. Those were attached before this runs, so they fire first and copy the
    ''' start value into the end value before the reload.
    ''' </summary>
    Public Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click

        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp

    End Sub
    ''' <summary>
    ''' Picking a group switches to group-range mode and rebinds both range combos to the matching
    ''' table. For example, value 3 binds to "CM3", filled in Load_DataSelect. A blank group exits
    ''' after the radio is set, and the grid is not reloaded here.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As EventArgs) Handles mcc_SelectGroup.CloseUp

        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = "" : mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear() : mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If

    End Sub

    ''' <summary>
    ''' Checks the radio that belongs to whichever range combo was closed, so Load_DataOption builds
    ''' the filter for that mode.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As EventArgs)
        Dim ms As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender

        Select Case ms.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True

            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True

        End Select

        Load_DataOption()
    End Sub

    ''' <summary>
    ''' The order matters here. The month table and the Load_DataSelect tables must exist before
    ''' they are bound and before the PNM_Cmb4 checks are restored. Handlers are wired only after
    ''' the data is in place.
    ''' </summary>
    Private Sub FrmCalServiceBrilanix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccmYear.Value = Now
        C1.Value = Now
        C2.Value = Now
        ckcomboEmp = False

        SetToolsBar(Me.tlbMenubar, False, False, False, False, False, False, False, False, _
                            False, False, False, False, True, "")

        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        cboPeriod.Text = 1
        Load_DataSelect()
        setOptinClick()

        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")


        ' Grid column captions for the six grouping columns come from the labels held in
        ' LoginTime.
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        gexPerson.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4
        gexPerson.Tables(0).Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5
        gexPerson.Tables(0).Columns("Cmb6NameT").Caption = LoginTime.L_Cmb6


        ' Default for when no config row exists. It yields a single value 0, so only a Cmb4ID of 0
        ' could be checked.
        NationalityID = "0"
        Try
            ' Tables(name) returns Nothing before the first fill, so Clear throws on first load.
            ' The empty Catch absorbs this, and the same pattern is used throughout.
            ds_Table.Tables("tmp_ConfigBang").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT  * from tmp_ConfigBang"
        da_Table.GetDataset(ds_Table, sqlStr, "tmp_ConfigBang", False)


        ' An empty config table gets one default row. This gives the later UPDATE statements,
        ' which have no WHERE clause, a row to change. The text boxes keep their designer values
        ' on this path.
        If ds_Table.Tables("tmp_ConfigBang").Rows.Count = 0 Then
            cExecute = New connExecute("")
            cExecute.cmdConnection()
            cExecute.sqlStr = "insert into tmp_ConfigBang(N1,N2,N3) Values('0','0','0')  "
            cExecute.cmdTxt()
            cExecute.ExecuteNonQuery()
        Else
            TextBox1.Text = ds_Table.Tables("tmp_ConfigBang").Rows(0)("N1") & ""
            txtMach.Text = ds_Table.Tables("tmp_ConfigBang").Rows(0)("N2") & ""
            NationalityID = ds_Table.Tables("tmp_ConfigBang").Rows(0)("N3") & ""

            ' If the N4 column cannot be read, the shift-code box is left blank instead of
            ' stopping the load.
            Try
                txtN4.Text = ds_Table.Tables("tmp_ConfigBang").Rows(0)("N4") & ""
            Catch ex As Exception
                txtN4.Text = ""
            End Try


            Try
                ' N5 stores the time window as "start|end", for example "11:00:00|13:00:00", which
                ' splits into txtN51 and txtN52. With no "|" present, Str(1) throws and both boxes
                ' are blanked.
                Dim Str() As String = Split(ds_Table.Tables("tmp_ConfigBang").Rows(0)("N5") & "", "|")
                txtN51.Text = Str(0)
                txtN52.Text = Str(1)
            Catch ex As Exception
                txtN51.Text = ""
                txtN52.Text = ""

            End Try

        End If


        ' N3 such as "2,5" marks the PNM_Cmb4 rows with Cmb4ID 2 and 5 as checked. Each part goes
        ' through Val, so it is compared numerically.
        Dim St() As String = NationalityID.Split(",")

        Dim r As DataRow
        Dim i As Integer
        For Each r In ds_Table.Tables("PNM_Cmb4").Rows

            For i = 0 To St.Length - 1
                If r("Cmb4ID") = Val(St(i)) Then r("CK") = True

            Next
        Next

    End Sub

    ''' <summary>
    ''' Fills the lookup tables: person codes for the employee range, distinct CM1 to CM6 values for
    ''' the group range, the group list, and PNM_Cmb4 with its check column. Each table is cleared
    ''' and refilled, so calling this again replaces the data.
    ''' </summary>
    Sub Load_DataSelect()


        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)


        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' Only CM1 is bound at this point. The other CM tables are bound when a group is picked in
        ' mcc_SelectGroup_CloseUp.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)


        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)


        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)


        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)


        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        ' PNM_Cmb4 is created first with a Boolean CK column, so the column exists as Boolean
        ' before rows arrive. On a later call Add throws because the name already exists, and that
        ' is swallowed.
        Try
            Dim adp As New DataTable
            adp.TableName = "PNM_Cmb4"
            adp.Columns.Add(New DataColumn("CK", GetType(System.Boolean)))
            ds_Table.Tables.Add(adp)
        Catch ex As Exception

        End Try

        Try
            ds_Table.Tables("PNM_Cmb4").Clear()
        Catch ex As Exception
        End Try
        ' Every row starts unchecked. Load then sets CK from the saved N3 list, and _CalZalneTor
        ' excludes the checked rows.
        sqlStr = "SELECT 0 as Ck, * from PNM_Cmb4"
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_Cmb4", False)
        gexEmptype.SetDataBinding(ds_Table, "PNM_Cmb4")
    End Sub
    ''' <summary>
    ''' Rebuilds the result grid from TAP_BenifitJALTELIX for the chosen year, period and month.
    ''' ckCsql adds the range filter for the active radio. When no radio applies, or the group value
    ''' is not positive, ckCsql stays Nothing and concatenates as an empty string, so no extra
    ''' filter is added.
    ''' </summary>
    Public Sub Load_DataOption()

        If cboPeriod.Text = "" Then Exit Sub
        If mccMonth.Text = "" Then Exit Sub
        gexPerson.DataBindings.Clear()
        Dim ckCsql As String
        If rdb_All.Checked = True Then
            ckCsql = ""
        End If

        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Value & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                ' Example: group 2, start 10 and end 20 give " and (PNT_Person.Cmb2ID between 10
                ' and 20) ". A blank combo passes through Val as 0.
                ckCsql = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If

        If rdb_IDEmp.Checked = True Then
            ' Person codes are compared as strings, and single quotes are doubled so the text
            ' stays inside the SQL literal.
            ckCsql = " and (PNT_Person.PersonCode between '" & Trim(Replace(mccS_Emp.Text & "", "'", "''")) & "' and '" & Trim(Replace(mccE_Emp.Text & "", "'", "''")) & "') "
        End If

        Try
            ds_Table.Tables("TAM_SETService").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' The join on Y_, P_ and M_ uses the same key that _CalZalneTor deletes and inserts under.
        ' This means the grid shows exactly the rows of the last run for that key.
        sqlStr = LoginTime.sqlPersonName & ",PNT_Person.StartDate, PNT_Person.PassDate," & _
                 "TAP_BenifitJALTELIX.Y_,  TAP_BenifitJALTELIX.id,  TAP_BenifitJALTELIX.Personid," & _
                 "  TAP_BenifitJALTELIX.M_,  TAP_BenifitJALTELIX.Benifit_1, TAP_BenifitJALTELIX.P_,  TAP_BenifitJALTELIX.TotalBenifitCount," & _
                 "  TAP_BenifitJALTELIX.Remark  ,1 as ck " & LoginTime.sqlForm & _
                 "   INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID   " & _
                 "   INNER JOIN  TAP_BenifitJALTELIX ON (PNT_Person.PersonID =  TAP_BenifitJALTELIX.PersonID and   TAP_BenifitJALTELIX.Y_='" & ccmYear.Value.Year & _
                 "' and  TAP_BenifitJALTELIX.P_='" & Replace(cboPeriod.Text, "'", "''") & "' and  TAP_BenifitJALTELIX.M_ ='" & mccMonth.Value & "')"

        ' Only persons with a positive Benifit_1, chkDeletePerson = 1, Resignstatus = 1 and the
        ' logged-in company are listed. Rows inserted with a zero per-day amount therefore do not
        ' appear.
        sqlStr = sqlStr & " Where TAP_BenifitJALTELIX.Benifit_1 >0 and  PNT_Person.chkDeletePerson=1 and PNT_Person.Resignstatus=1  and PNT_Person.CompanyID= " & LoginTime.ID_Company & " " & ckCsql & "  Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)
        gexPerson.SetDataBinding(ds_Table, "TAM_SETService")

    End Sub


    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_DataOption()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim fm As New FrmSetServeice
        fm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Load enables only the thirteenth toolbar flag, and only Tag 13 does anything here: it closes
    ''' the form.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1
            Case 2
            Case 3
            Case 4
            Case 5
            Case 6
            Case 7
            Case 8
            Case 9
            Case 10
            Case 11
            Case 12
            Case 13
                Me.Close()
        End Select
    End Sub


    ''' <summary>
    ''' Runs the count in three steps. It first builds the shift-code and machine filters and the
    ''' person list. It then deletes every stored row for the year, period and month in its own
    ''' transaction. Finally, for each person, it groups matching entry scans by day and inserts one
    ''' row when at least one day counts. The form is disabled by the caller, and DoEvents keeps the
    ''' progress bar painting.
    ''' </summary>
    Private Sub _CalZalneTor()
        Dim ckTime(2) As Long, i, j As Integer
        Dim ckTimeDay(11) As Integer
        ckTime(0) = 0 : ckTime(1) = 0 : ckTime(2) = 0
        Dim Mystr, ck_ShiftCode, Str As String


        ' txtN4 "A,B" becomes 'A','B' for the IN list that limits scans to days with those shift
        ' codes.
        Dim St() As String = txtN4.Text.Split(",")

        ck_ShiftCode = ""
        Try
            ck_ShiftCode = "'" & Replace(St(0), "'", "''") & "'"
            For j = 1 To St.Length - 1
                ck_ShiftCode = ck_ShiftCode & ",'" & Replace(St(j), "'", "''") & "'"
            Next
        Catch ex As Exception

        End Try

        Mystr = ""
        ' Each machine value is matched against both AddMemo and MachineNo. For example, "1,2"
        ' gives AddMemo='1' or AddMemo='2' or MachineNo='1' or MachineNo='2'. An empty txtMach
        ' still splits into one empty item, giving AddMemo='' or MachineNo=''.
        Dim Machine() As String = txtMach.Text.Split(",")

        For i = 0 To Machine.Length - 1
            If Mystr = "" Then
                Mystr = "AddMemo='" & Replace(Machine(i), "'", "''") & "'"
            Else
                Mystr = Mystr & " or AddMemo='" & Replace(Machine(i), "'", "''") & "'"
            End If
        Next
        For i = 0 To Machine.Length - 1
            If Mystr = "" Then
                Mystr = "MachineNo='" & Replace(Machine(i), "'", "''") & "'"
            Else
                Mystr = Mystr & " or MachineNo='" & Replace(Machine(i), "'", "''") & "'"
            End If
        Next

        If Mystr <> "" Then Mystr = " (" & Mystr & ") and "

        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        sqlStr = ""
        Dim Rowds As DataRow


        ' sqlStr is reused as scratch space here. Each checked PNM_Cmb4 row adds an exclusion; for
        ' example, checked 2 and 5 give "(PNT_Person.Cmb4ID <> 2 and PNT_Person.Cmb4ID <> 5) and
        ' ".
        For Each Rowds In ds_Table.Tables("PNM_Cmb4").Rows
            If Rowds("Ck") = True Then
                If sqlStr = "" Then
                    sqlStr = " PNT_Person.Cmb4ID <> " & Rowds("Cmb4ID")
                Else
                    sqlStr = sqlStr & " and PNT_Person.Cmb4ID <> " & Rowds("Cmb4ID")
                End If
            End If
        Next
        If sqlStr <> "" Then sqlStr = "(" & sqlStr & ") and "
        ' The person list ignores Resignstatus and the grid's range filter. It covers every
        ' undeleted person of the company apart from the excluded Cmb4 groups.
        sqlStr = "  Where " & sqlStr & " ( PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  "
        sqlStr = " select  PNT_Person.PersonCode ,PNT_Person.PersonID,PNT_Person.PersonCardID  from PNT_Person  " & _
            sqlStr & "  Order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        XtraProgressBar1.BarValue = 0
        ' The total person count is the divisor for the progress percentage.
        ckTime(0) = ds_Table.Tables("Person").Rows.Count

        ' Clearing the year, period and month first makes a rerun replace the earlier results
        ' instead of duplicating them. If the delete fails, it is rolled back and the method
        ' returns before any insert.
        cExecute = New connExecute("")
        Try
            cExecute.BeginTransaction()
            cmdsqlStr = " Delete  TAP_BenifitJALTELIX    where  TAP_BenifitJALTELIX.Y_ ='" & ccmYear.Value.Year & "' and TAP_BenifitJALTELIX.P_ = '" & Replace(cboPeriod.Text, "'", "''") & "' and TAP_BenifitJALTELIX.M_ = '" & mccMonth.Value & "'"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Exit Sub
        End Try

        cExecute = New connExecute("")
        Dim Rowp As DataRow

        For Each Rowp In ds_Table.Tables("Person").Rows
            ckTimeDay(1) = 0
            Str = ""

            Try
                ds_Table.Tables("Time").Clear()
            Catch ex As Exception
            End Try
            ' Scans must be entries from the configured machines, for this card and person, and
            ' between C1 and the day after C2. Their time of day, as hh:mi:ss text from style 8,
            ' must fall between txtN51 and txtN52, and their day's shift must be in the list.
            ' GROUP BY DateI leaves one row per day, however many scans it has.
            sqlStr = "  Where  " & Mystr & "  (TAP_TimeInOut.ID_SInOut = 1) and TAP_TimeInOut.ID_Card='" & Rowp("PersonCardID") & "' and PNT_Person.PersonID=" & Rowp("PersonID") & _
            "  and TAP_TimeInOut.DateInOut between '" & ConvertDate(C1.Value.Date) & _
            "' and '" & ConvertDate(C2.Value.Date.AddDays(1)) & "' and ( convert(varchar(20),TAP_TimeInOut.DateInOut,8)  >= '" & Replace(txtN51.Text, "'", "''") & "' and convert(varchar(20),TAP_TimeInOut.DateInOut,8)  <= '" & Replace(txtN52.Text, "'", "''") & "'  )  and TAM_TimeDay.ShiftCode IN (" & ck_ShiftCode & ") "
            sqlStr = "SELECT TAP_TimeInOut.DateI  FROM  TAP_TimeInOut INNER JOIN TAM_TimeDay ON  TAP_TimeInOut.DateI =  TAM_TimeDay.WorkDay INNER JOIN PNT_Person ON  TAM_TimeDay.PersonID =  PNT_Person.PersonID  " & _
                                sqlStr & "   GROUP BY TAP_TimeInOut.DateI ORDER BY TAP_TimeInOut.DateI  "

            da_Table.GetDataset(ds_Table, sqlStr, "Time", False)
            ckTimeDay(1) = 0

            Dim Rowtm As DataRow
            ' TextBox5 lists days to skip, matched by InStr on the two-digit day. For example,
            ' TextBox5 "05,12" drops day 12 but keeps day 13.
            For Each Rowtm In ds_Table.Tables("Time").Rows
                If TextBox5.Text & "" = "" Then
                    If Str = "" Then
                        ' The day list becomes the Remark, for example " 03,04,12", with a leading
                        ' space before the first day.
                        Str = " " & Format(Rowtm("DateI"), "dd")
                    Else
                        Str = Str & "," & Format(Rowtm("DateI"), "dd")
                    End If
                    ckTimeDay(1) = ckTimeDay(1) + 1
                Else
                    If InStr(TextBox5.Text, Format(Rowtm("DateI"), "dd")) = 0 Then
                        If Str = "" Then
                            Str = " " & Format(Rowtm("DateI"), "dd")
                        Else
                            Str = Str & "," & Format(Rowtm("DateI"), "dd")
                        End If
                        ckTimeDay(1) = ckTimeDay(1) + 1
                    End If
                End If

                Application.DoEvents()
            Next

            ' Only persons with at least one counted day get a row. With 4 days and TextBox1 = 50,
            ' Benifit_1 is 200 and TotalBenifitCount is 4. A blank TextBox1 gives Val 0, so the
            ' row stores 0.
            If ckTimeDay(1) > 0 Then
                cExecute.BeginTransaction()
                cmdsqlStr = " INSERT INTO TAP_BenifitJALTELIX (PersonID,Y_,M_,P_,Benifit_1,TotalBenifitCount,Remark) VALUES(?,?,?,?,?,?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", Rowp("Personid"))
                cExecute.sqlParameter_Value("@p2", "NV", ccmYear.Value.Year)
                cExecute.sqlParameter_Value("@p3", "NV", mccMonth.Value)
                cExecute.sqlParameter_Value("@p4", "NV", Val(cboPeriod.Text & ""))
                cExecute.sqlParameter_Value("@p5", "F", ckTimeDay(1) * Val(TextBox1.Text & ""))
                cExecute.sqlParameter_Value("@p6", "I", ckTimeDay(1))
                cExecute.sqlParameter_Value("@p7", "NV", Str)
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            End If
            Application.DoEvents()

            ckTime(1) = ckTime(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Progress is shown as a percentage, for example the 3rd of 12 persons gives Int(3
                ' / 12 * 100) = 25.
                XtraProgressBar1.BarValue = Int(ckTime(1) / ckTime(0) * 100)
                XtraProgressBar1.TextBegin = Rowp("PersonCode") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next

        cExecute = Nothing


        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Grid checkbox edits must be pushed into PNM_Cmb4 before the run, because _CalZalneTor reads
    ''' the Ck column.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        gexEmptype.UpdateData()

        ' Month and period are part of the row key, so the run refuses to start without them.
        If mccMonth.Text = "" Then
            MessageBox.Show("เลือกเดือน", TMsg.ข้อความ, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Exit Sub

        ElseIf cboPeriod.Text = "" Then
            MessageBox.Show("เลือกงวด", TMsg.ข้อความ, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Exit Sub
        End If

        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.ข้อความ, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The Finally block re-enables the form even when _CalZalneTor throws. In that case the
        ' exception still skips the reload and the settings save below.
        xgp1.Visible = True : xgp2.Visible = True
        Me.Enabled = False
        Try
            _CalZalneTor()
        Finally
            Me.Enabled = True
        End Try
        Load_DataOption()
        Me.Refresh()
        xgp1.Visible = False : xgp2.Visible = False
        Try

            Dim rs As DataRow

            ' NationalityID is rebuilt from the current checks, and all settings are written to
            ' tmp_ConfigBang. _CalZalneTor returns normally when its delete fails, so the settings
            ' are saved on that path too. Errors in this save are swallowed.
            NationalityID = ""
            For Each rs In ds_Table.Tables("PNM_Cmb4").Rows
                If rs("Ck") = True Then

                    If NationalityID = "" Then
                        NationalityID = rs("Cmb4ID")
                    Else
                        NationalityID = NationalityID & "," & rs("Cmb4ID")
                    End If

                End If
            Next

            cExecute = New connExecute("")
            cExecute.cmdConnection()
            cExecute.sqlStr = "Update  tmp_ConfigBang set N1='" & Replace(TextBox1.Text, "'", "''") & "',N2='" & Replace(txtMach.Text, "'", "''") & "',N3='" & NationalityID & "',N4='" & Replace(txtN4.Text, "'", "''") & "',N5='" & Replace(txtN51.Text, "'", "''") & "|" & Replace(txtN52.Text, "'", "''") & "'"
            cExecute.cmdTxt()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Hands the year, month text and period to the payroll transfer form with Case_ 101. It
    ''' requires rows in the grid and a chosen month.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If gexPerson.RowCount = 0 Then
            MsgBox("ไม่มีข้อมูลในการประมวล กรุณาเลือกข้อมูลก่อน", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If
        Dim fm As New FrmSenTopayroll

        If mccMonth.Text = "" Then Exit Sub

        fm.Y_ = ccmYear.Value
        fm.M_ = mccMonth.Text

        fm.P_ = cboPeriod.Text
        fm.Case_ = 101
        fm.Wh = ""

        fm.ShowDialog()

    End Sub

    ''' <summary>
    ''' A click on the start combo only sets the flag. If it is clicked first, the end combo's
    ''' one-time rebinding is skipped.
    ''' </summary>
    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        If ckcomboEmp = False Then
            Application.DoEvents()
            ckcomboEmp = True
        End If
    End Sub

    ''' <summary>
    ''' The first click on the end combo rebinds both employee combos to Rdb_IDEmp. The flag
    ''' prevents this from repeating.
    ''' </summary>
    Private Sub mccE_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    ''' <summary>
    ''' Copying start into end makes the default range a single person. This runs before mcc_CloseUp
    ''' reloads the grid.
    ''' </summary>
    Private Sub mccS_Emp_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.CloseUp
        mccE_Emp.Value = mccS_Emp.Value
    End Sub

    ''' <summary>
    ''' Same as for the employee range: the group range defaults to a single value.
    ''' </summary>
    Private Sub mccS_Cm1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Cm1.CloseUp
        mccE_Cm1.Value = mccS_Cm1.Value
    End Sub
    Private Sub btnSaveBackPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveBackPay.Click
        _SaveBenifitJALTELIX()
    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Writes the grid's TotalBenifitCount, Benifit_1 and Remark back to TAP_BenifitJALTELIX. Every
    ''' loaded row is written, changed or not, keyed by year, month, period and PersonID, which is
    ''' the same key the run inserts under.
    ''' </summary>
    Private Sub _SaveBenifitJALTELIX()

        If gexPerson.RowCount = 0 Then
            MsgBox("ไม่มีข้อมูลในการประมวล กรุณาเลือกข้อมูลก่อน", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If

        ' UpdateData pushes a cell still being edited into TAM_SETService, so the loop reads the
        ' edited value.
        gexPerson.UpdateData()

        Dim ck As Boolean = False
        Dim Rowp As DataRow
        For Each Rowp In ds_Table.Tables("TAM_SETService").Rows
            Try
                cExecute = New connExecute("")
                ' Each person is committed on their own; a failed row is rolled back and skipped,
                ' and after the loop a message is shown and AcceptChanges does not run.
                cExecute.BeginTransaction()
                cmdsqlStr = "  Update TAP_BenifitJALTELIX Set   "
                cmdsqlStr = cmdsqlStr & " TotalBenifitCount=? ,Benifit_1=?   ,Remark=?  "
                cmdsqlStr = cmdsqlStr & " Where Y_= '" & ccmYear.Value.Year & "' and M_='" & mccMonth.Value & "' and  P_='" & Replace(cboPeriod.Text, "'", "''") & "'  and Personid=" & Rowp("PersonID")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.sqlParameter_Value("@p1", "I", Rowp("TotalBenifitCount"))
                cExecute.sqlParameter_Value("@p2", "f", Rowp("Benifit_1"))
                cExecute.sqlParameter_Value("@p3", "NV", Rowp("Remark"))

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                ck = True
            End Try
        Next
        If ck Then
            MsgBox("บันทึกไม่สำเร็จบางรายการ", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If
        ' AcceptChanges runs only when every row saved, so a partial failure leaves the row states
        ' as they were.
        ds_Table.Tables("TAM_SETService").AcceptChanges()

        MsgBox("บันทึกเสร็จเรียบร้อย", vbInformation, "คำเตือน")


    End Sub


    ''' <summary>
    ''' Shows the raw scans behind the clicked row. The filter must stay the same as in _CalZalneTor,
    ''' except that every scan is returned rather than one per day.
    ''' </summary>
    Private Sub gexPerson_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexPerson.LinkClicked

        Dim Machine() As String
        Dim i As Integer
        Dim Mystr As String = ""
        Dim ck_ShiftCode As String

        Machine = txtMach.Text.Split(",")


        For i = 0 To Machine.Length - 1
            If Mystr = "" Then
                Mystr = "AddMemo='" & Replace(Machine(i), "'", "''") & "'"
            Else
                Mystr = Mystr & " or AddMemo='" & Replace(Machine(i), "'", "''") & "'"
            End If
        Next
        For i = 0 To Machine.Length - 1
            If Mystr = "" Then
                Mystr = "MachineNo='" & Replace(Machine(i), "'", "''") & "'"
            Else
                Mystr = Mystr & " or MachineNo='" & Replace(Machine(i), "'", "''") & "'"
            End If
        Next
        If Mystr <> "" Then Mystr = " (" & Mystr & ") and "


        Try
            ds_Table.Tables("Time").Clear()
        Catch ex As Exception
        End Try

        ck_ShiftCode = ""
        Dim St() As String = txtN4.Text.Split(",")

        Try
            ck_ShiftCode = "'" & Replace(St(0), "'", "''") & "'"
            For i = 1 To St.Length - 1
                ck_ShiftCode = ck_ShiftCode & ",'" & Replace(St(i), "'", "''") & "'"
            Next
        Catch ex As Exception

        End Try


        ' The person comes from the current grid row. Unlike the run, this query applies no
        ' TextBox5 day exclusion.
        sqlStr = "  Where  " & Mystr & "  (TAP_TimeInOut.ID_SInOut = 1) and TAP_TimeInOut.ID_Card='" & gexPerson.GetValue("PersonCardID") & "' and PNT_Person.PersonID=" & gexPerson.GetValue("PersonID") & _
        "  and TAP_TimeInOut.DateInOut between '" & ConvertDate(C1.Value.Date) & _
        "' and '" & ConvertDate(C2.Value.Date.AddDays(1)) & "' and ( convert(varchar(20),TAP_TimeInOut.DateInOut,8)  >= '" & Replace(txtN51.Text, "'", "''") & "' and convert(varchar(20),TAP_TimeInOut.DateInOut,8)  <= '" & Replace(txtN52.Text, "'", "''") & "'  )  and TAM_TimeDay.ShiftCode IN (" & ck_ShiftCode & ") "


        sqlStr = "SELECT TAP_TimeInOut.* FROM  TAP_TimeInOut INNER JOIN TAM_TimeDay ON  TAP_TimeInOut.DateI =  TAM_TimeDay.WorkDay INNER JOIN PNT_Person ON  TAM_TimeDay.PersonID =  PNT_Person.PersonID  " & _
                                sqlStr & "  ORDER BY TAP_TimeInOut.DateI  "
        ' The "Time" table in the shared DataSet is refilled here and is the data passed to
        ' frmTimeInoutZalneTor.
        da_Table.GetDataset(ds_Table, sqlStr, "Time", False)

        Dim fm As New frmTimeInoutZalneTor
        fm.Show(ds_Table)
        fm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Opens the report form by its report name.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim fm As New FrmReport
        fm.rpt_Name = "รายงาน อาหารกลางวัน "

        fm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Shows or hides the grid whose checkboxes choose the Cmb4 groups left out of the run.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ckNation = 0 Then
            ckNation = 1
            gexEmptype.Visible = True

        Else
            ckNation = 0
            gexEmptype.Visible = False

        End If

    End Sub

    Private Sub gexPerson_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexPerson.FormattingRow

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' If Load_DataOption has never filled the grid table, it does not exist yet, so there is
        ' nothing to export.
        If Not ds_Table.Tables.Contains("TAM_SETService") Then Exit Sub
        Dim frm As New frmExportProcess
        ' The export form receives a copy of the table, so changes made there do not reach
        ' ds_Table.
        frm.ds_.Tables.Add(ds_Table.Tables("TAM_SETService").Copy)
        frm.gdxExport = gexPerson
        ckTE()
        frm.Old_DaTA_ = "Export Excel"
        frm.New_DaTA_ = Me.Name
        frm.ShowDialog()
        frm.Dispose()
        ckTh()

    End Sub

    ''' <summary>
    ''' Saves the settings without running the count. N3 is written from NationalityID, which only
    ''' Button1_Click refreshes from the checkboxes, so checkbox changes made since the last run are
    ''' not stored here.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        cExecute = New connExecute("")
        cExecute.cmdConnection()
        cExecute.sqlStr = "Update  tmp_ConfigBang set N1='" & Replace(TextBox1.Text, "'", "''") & "',N2='" & Replace(txtMach.Text, "'", "''") & "',N3='" & NationalityID & "',N4='" & Replace(txtN4.Text, "'", "''") & "',N5='" & Replace(txtN51.Text, "'", "''") & "|" & Replace(txtN52.Text, "'", "''") & "'"
        cExecute.cmdTxt()
        cExecute.ExecuteNonQuery()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, System.Windows.Forms.MessageBoxButtons.OK)
    End Sub

    Private Sub cboPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriod.SelectedIndexChanged

    End Sub
End Class
