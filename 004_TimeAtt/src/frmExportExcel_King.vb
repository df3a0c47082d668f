' Builds a day-by-day attendance export for the employees chosen on the form. Load_person turns
' the radio options and salary-type checkboxes into a WHERE fragment and loads PNT_Person. Cal
' then fetches each person's TAM_TimeDay rows between ccb1 and ccb2 and flattens them into
' tmpExport as text, with minutes shown as H:MM. BtnShow binds that table to grd_Detail, and
' Button3 passes a copy of it to frmExportProcess. All tables live in the shared ds_Table DataSet,
' and each loader clears its table before refilling it.
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.GridEX
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop


Imports Utility
Imports ClosedXML.Excel
Imports ClosedXML

Public Class frmExportExcel_King
    ''' <summary>
    ''' Shared by every loader on the form: PNT_Person, TAM_TimeDay, tmpExport, Rdb_IDEmp and CM1 to
    ''' CM6 are filled here, along with whatever tables LoadTableMaster adds.
    ''' </summary>
    Public ds_Table As New DataSet
    Dim LoadTableMaster As New ConnLoadTableMaster()
    ''' <summary>
    ''' Stays False until SetEmp first binds the two employee combos, so that binding happens only
    ''' once per form instance.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    Private da_Table As New Mydata(adoConn, "", "")
    Private dr As DataRow
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The result goes into strWhrsCmb, which is appended after LoginTime.L_Wh in the final query.
    ''' That is why every fragment starts with " and". If no option applies, the fragment stays
    ''' empty and every person matched by L_Wh is loaded.
    ''' </summary>
    Public Sub Load_person()
        Dim strWhrsCmb As String
        Dim ItmS() As String
        Dim Sitem As String
        Dim i As Integer

        strWhrsCmb = ""

        If rdb_All.Checked = True Then
            strWhrsCmb = ""
        End If

        If rdb_Cm1.Checked = True Then   '//ใช้กลุ่ม
            ' The group filter is used only when a group above zero is selected. The column name
            ' is built from the group number, so group 3 filters on PNM_Cmb3.Cmb3Code.
            If mcc_SelectGroup.Value > 0 Then
                ' When both combos show the same text, an equality test is used. Otherwise BETWEEN
                ' takes the cmCode of the start and end selections, so the range is inclusive at
                ' both ends.
                If mccS_Cm1.Text = mccE_Cm1.Text Then   '//กรณ๊ไม่ใส่ค่า
                    strWhrsCmb = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "'" & "   ) "
                Else
                    strWhrsCmb = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "'" & " and '" & Replace(mccE_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "'" & ") "
                End If
            End If

        End If

        ' A non-empty txtEmp list takes precedence over the two employee combos. Single quotes in
        ' each code are doubled so the value stays inside its SQL literal.
        If rdb_IDEmp.Checked = True Then
            '//บอกรหัสเดียว
            If txtEmp.Text <> "" Then
                Sitem = ""
                ' Each comma-separated entry is trimmed, so "1234, 456" lists '1234' and '456'.
                ItmS = txtEmp.Text.Split(",")
                ' Empty entries are kept as well. For example, "A1,,B2" produces 'A1','','B2'.
                For i = 0 To ItmS.Length - 1
                    If Sitem = "" Then
                        Sitem = "'" & Replace(Trim(ItmS(i)), "'", "''") & "'"
                    Else
                        Sitem = Sitem & ",'" & Replace(Trim(ItmS(i)), "'", "''") & "'"
                    End If
                Next
                strWhrsCmb = " and (PNT_Person.PersonCode in (" & Sitem & "))"
            Else
                ' Only the end combo decides between range and single match. If it is blank, only
                ' the start code is matched by equality.
                If Trim(Me.mccE_Emp.Text & "") <> "" Then
                    strWhrsCmb = " and (PNT_Person.PersonCode between '" & Replace(Trim(Me.mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(Me.mccE_Emp.Text & ""), "'", "''") & "') "
                Else
                    strWhrsCmb = " and (PNT_Person.PersonCode = '" & Replace(Trim(Me.mccS_Emp.Text & ""), "'", "''") & "')  "
                End If

            End If

        End If

        ' The indexer returns Nothing before the first load, so Clear throws on that call. The
        ' exception is swallowed, and later calls simply empty the old rows.
        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception

        End Try
        Dim strChktypeSalary As String
        strChktypeSalary = ""
        ' The salary-type filter applies only when exactly one box is ticked. Ticking only
        ' CheckBox1 restricts to 'D', ticking only CheckBox2 restricts to 'M', and ticking both or
        ' neither adds no filter.
        If CheckBox1.Checked <> CheckBox2.Checked Then
            If CheckBox1.Checked = True Then
                strChktypeSalary = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If CheckBox2.Checked = True Then
                strChktypeSalary = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If


        ' The INNER JOIN on TAP_DataTime drops persons without a TAP_DataTime row and yields one
        ' result row for each matching row. The LEFT JOIN keeps persons without a shift template,
        ' whose Shifttemplate_Name is then null.
        sqlStr = "SELECT  TAP_DataTime.*,TAM_Shifttemplate.Shifttemplate_Name,    PNT_Person.TypeProcessSalary,  PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameE + '   ' + PNT_Person.LnameE AS  Name_Surname,PNM_Cmb1.Cmb1NameE ,PNM_Cmb2.Cmb2Code  ,PNM_Cmb2.Cmb2NameE ,PNM_Cmb3.Cmb3NameE ,PNM_Cmb4.Cmb4NameE ,PNM_Cmb5.Cmb5NameE ,PNM_Cmb6.Cmb6NameE ,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name_SurnameT,PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2Code  ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT   " & LoginTime.sqlForm & "  INNER JOIN  TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID LEFT OUTER JOIN  TAM_Shifttemplate ON  TAP_DataTime.ID_Shifttemplate = TAM_Shifttemplate.ID_Shifttemplate   " & LoginTime.L_Wh & strWhrsCmb & strChktypeSalary & " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)

    End Sub
    ''' <summary>
    ''' The first call creates tmpExport. On later calls Tables.Add throws because the name already
    ''' exists, the exception is swallowed, and the existing schema is reused.
    ''' </summary>
    Public Sub CrateTable()

        Try
            Dim cls As New DataTable()
            cls.TableName = "tmpExport"
            ' Every column except PersonId is a string, because Cal writes preformatted text such
            ' as "2:15" and "HH:mm" times.
            cls.Columns.Add(New DataColumn("PersonId", GetType(System.Double)))
            cls.Columns.Add(New DataColumn("PersonCode", GetType(System.String)))
            cls.Columns.Add(New DataColumn("Name_Surname", GetType(System.String)))
            cls.Columns.Add(New DataColumn("Cmb1NameT", GetType(System.String)))
            cls.Columns.Add(New DataColumn("Cmb2NameT", GetType(System.String)))
            cls.Columns.Add(New DataColumn("WorkType", GetType(System.String)))

            cls.Columns.Add(New DataColumn("Date", GetType(System.String)))
            cls.Columns.Add(New DataColumn("In", GetType(System.String)))
            cls.Columns.Add(New DataColumn("out", GetType(System.String)))
            cls.Columns.Add(New DataColumn("WorkTotal", GetType(System.String)))


            cls.Columns.Add(New DataColumn("L1", GetType(System.String)))
            cls.Columns.Add(New DataColumn("L2", GetType(System.String)))
            cls.Columns.Add(New DataColumn("L3", GetType(System.String)))
            cls.Columns.Add(New DataColumn("L4", GetType(System.String)))
            cls.Columns.Add(New DataColumn("L5", GetType(System.String)))

            cls.Columns.Add(New DataColumn("Late", GetType(System.String)))
            cls.Columns.Add(New DataColumn("Early", GetType(System.String)))
            cls.Columns.Add(New DataColumn("Absent", GetType(System.String)))
            cls.Columns.Add(New DataColumn("OT1", GetType(System.String)))
            cls.Columns.Add(New DataColumn("OT2", GetType(System.String)))
            cls.Columns.Add(New DataColumn("OT3", GetType(System.String)))
            cls.Columns.Add(New DataColumn("OT4", GetType(System.String)))
            cls.Columns.Add(New DataColumn("OT5", GetType(System.String)))

            ds_Table.Tables.Add(cls)

        Catch ex As Exception

        End Try

        ' Emptying the rows means each Show rebuilds the export from nothing instead of appending
        ' to the last run.
        Try
            ds_Table.Tables("tmpExport").Rows.Clear()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The call order matters: Load_person must fill PNT_Person and CrateTable must prepare
    ''' tmpExport before the loop reads and writes them. Inside the loop, CountWork is reused both
    ''' as a loop counter and as a minute total.
    ''' </summary>
    Public Sub Cal()
        Dim ItmS() As String

        Dim num(2) As Long
        Dim drPerson, drTimeTemp, drTimeTempEmp As Data.DataRow
        Dim intWorkHHMM, CountWork As Integer
        Call Load_person()
        Call CrateTable()
        Call ckTE()

        num(0) = 0
        num(1) = 0
        num(2) = 0

        Me.XtraProgressBar1.BarValue = 0
        ' num(0) holds the person count and num(1) holds the current position, and both feed the
        ' progress percentage.
        num(0) = ds_Table.Tables("PNT_Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        intWorkHHMM = 480

        For Each drPerson In ds_Table.Tables("PNT_Person").Rows
            num(1) = num(1) + 1
            ' The bar moves only while below BarMax and on counts that are not multiples of 10.
            ' For example, person 25 of 200 sets Int(12.5) = 12.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If num(1) Mod 10 <> 0 Then
                    Me.XtraProgressBar1.BarValue = Int((num(1) / num(0)) * 100)
                End If

            End If
            ' The loop runs on the UI thread, so DoEvents lets the progress bar repaint. It also
            ' lets clicks through, which is why BtnShow disables itself first.
            Application.DoEvents()  '//อนุญาติให้เกิด Event  End Event
            ' The daily minutes default by salary type and are then replaced by a per-person
            ' HperUser "H:MM" value, so "7:30" gives 7*60+30 = 450. If the value lacks a colon,
            ' the resulting error is swallowed and the salary-type value is kept.
            If drPerson.Item("TypeProcessSalary") = "M" Then
                intWorkHHMM = LoginTime.HP_M
            Else
                intWorkHHMM = LoginTime.HP_D
            End If
            Try
                If drPerson.Item("HperUser") & "" <> "" Then
                    ItmS = Split(drPerson.Item("HperUser"), ":")
                    intWorkHHMM = (Val(ItmS(0)) * 60) + Val(ItmS(1))
                End If
            Catch ex1 As Exception

            End Try
            Try
                ' Clearing per person keeps TAM_TimeDay holding only the current employee's days
                ' before the inner loop reads it.
                ds_Table.Tables("TAM_TimeDay").Clear()
            Catch ex As Exception

            End Try

            ' Both date bounds are inclusive, the range is limited to this PersonID, and only rows
            ' with Ck_Day_Dec = 0 are taken.
            sqlStr = "SELECT   * FROM TAM_TimeDay Where WorkDay>='" & ConvertDate(Me.ccb1.Value.Date) & "' and WorkDay<='" & ConvertDate(Me.ccb2.Value.Date) & "' and  PersonID =" & drPerson.Item("Personid") & " and Ck_Day_Dec =0   "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_TimeDay", False)
            For Each drTimeTemp In ds_Table.Tables("TAM_TimeDay").Rows
                ' One export row is added per day row. The Cmb1NameT and Cmb2NameT columns receive
                ' the English (…NameE) names, and appending "" turns a null shift name into an
                ' empty string.
                drTimeTempEmp = ds_Table.Tables("tmpExport").NewRow
                drTimeTempEmp.Item("PersonId") = drPerson.Item("PersonId")
                drTimeTempEmp.Item("PersonCode") = drPerson.Item("PersonCode")
                drTimeTempEmp.Item("Name_Surname") = drPerson.Item("Name_Surname")
                drTimeTempEmp.Item("Cmb1NameT") = drPerson.Item("Cmb1NameE")
                drTimeTempEmp.Item("Cmb2NameT") = drPerson.Item("Cmb2NameE")
                drTimeTempEmp.Item("WorkType") = drPerson.Item("Shifttemplate_Name") & ""

                ' The date uses the CIEn culture, so the abbreviated month name does not depend on
                ' the machine's regional settings.
                drTimeTempEmp.Item("Date") = CDate(drTimeTemp.Item("WorkDay")).ToString("dd-MMM-yy", CIEn)

                ' In and out times are written only when present, using a 24-hour format.
                ' Otherwise the cell stays DBNull.
                If (drTimeTemp.Item("TimeIN") & "") <> "" Then drTimeTempEmp.Item("In") = CDate(drTimeTemp.Item("TimeIN")).ToString("HH:mm")
                If (drTimeTemp.Item("TimeOut") & "") <> "" Then drTimeTempEmp.Item("out") = CDate(drTimeTemp.Item("TimeOut")).ToString("HH:mm")

                '//OT 
                For CountWork = 1 To 5
                    ' Minutes are converted with integer division and a two-digit remainder. For
                    ' example, 135 becomes 135\60 = 2 and 135 Mod 60 = 15, giving "2:15". Zero or
                    ' negative values leave the cell empty.
                    If Val(drTimeTemp.Item("OTH" & CountWork) & "") > 0 Then drTimeTempEmp.Item("OT" & CountWork) = Val(drTimeTemp.Item("OTH" & CountWork) & "") \ 60 & ":" & Format(Val(drTimeTemp.Item("OTH" & CountWork) & "") Mod 60, "00")
                Next

                '//ขาด
                If Val(drTimeTemp.Item("C_DayAbs_D") & "") > 0 Then drTimeTempEmp.Item("Absent") = Val(drTimeTemp.Item("C_DayAbs_D") & "") \ 60 & ":" & Format(Val(drTimeTemp.Item("C_DayAbs_D") & "") Mod 60, "00")
                ' Late arrival and early leaving use the same minutes-to-H:MM conversion, and each
                ' is filled only when above zero.
                If Val(drTimeTemp.Item("Late_TimeIn") & "") > 0 Then drTimeTempEmp.Item("Late") = Val(drTimeTemp.Item("Late_TimeIn") & "") \ 60 & ":" & Format(Val(drTimeTemp.Item("Late_TimeIn") & "") Mod 60, "00")
                If Val(drTimeTemp.Item("Beforce_TimeOut") & "") > 0 Then drTimeTempEmp.Item("Early") = Val(drTimeTemp.Item("Beforce_TimeOut") & "") \ 60 & ":" & Format(Val(drTimeTemp.Item("Beforce_TimeOut") & "") Mod 60, "00")


                ' Val returns a Double, and assigning it to the Integer CountWork rounds away any
                ' fractional minutes. Int(CountWork / 60) then gives whole hours, so 90 becomes
                ' "1:30".
                CountWork = Val(drTimeTemp.Item("LeaveI11") & "") + Val(drTimeTemp.Item("LeaveD11") & "")  '//ชั่วโมงป่วย
                If CountWork > 0 Then drTimeTempEmp.Item("L1") = Int(CountWork / 60) & ":" & Format(CountWork Mod 60, "00")

                CountWork = Val(drTimeTemp.Item("LeaveI12") & "") + Val(drTimeTemp.Item("LeaveD12") & "")  '//ชั่วโมงลา
                If CountWork > 0 Then drTimeTempEmp.Item("L2") = Int(CountWork / 60) & ":" & Format(CountWork Mod 60, "00")

                Dim strL3 As String
                strL3 = ""
                ' L3 is a comma-joined list of LoginTime.CLeave names for leave types 2 to 10 that
                ' have any minutes on this day. Unlike the other columns, it is always set, and it
                ' is an empty string when no such leave exists.
                For CountWork = 2 To 10
                    If Val(drTimeTemp.Item("LeaveI" & CountWork) & "") + Val(drTimeTemp.Item("LeaveD" & CountWork) & "") > 0 Then
                        If strL3 = "" Then
                            strL3 = strL3 & "" & LoginTime.CLeave(CountWork) & ""
                        Else
                            strL3 = strL3 & "," & LoginTime.CLeave(CountWork) & ""
                        End If

                    End If
                Next

                drTimeTempEmp.Item("L3") = strL3

                ' L4 totals the minutes of the same types 2 to 10 whose names appear in L3.
                CountWork = Val(drTimeTemp.Item("LeaveI2") & "") + Val(drTimeTemp.Item("LeaveD2") & "") '//ขาด
                CountWork += Val(drTimeTemp.Item("LeaveI3") & "") + Val(drTimeTemp.Item("LeaveD3") & "") '//ขาด
                CountWork += Val(drTimeTemp.Item("LeaveI4") & "") + Val(drTimeTemp.Item("LeaveD4") & "") '//ขาด
                CountWork += Val(drTimeTemp.Item("LeaveI5") & "") + Val(drTimeTemp.Item("LeaveD5") & "") '//ขาด
                CountWork += Val(drTimeTemp.Item("LeaveI6") & "") + Val(drTimeTemp.Item("LeaveD6") & "") '//ขาด
                CountWork += Val(drTimeTemp.Item("LeaveI7") & "") + Val(drTimeTemp.Item("LeaveD7") & "") '//ขาด
                CountWork += Val(drTimeTemp.Item("LeaveI8") & "") + Val(drTimeTemp.Item("LeaveD8") & "") '//ขาด
                CountWork += Val(drTimeTemp.Item("LeaveI9") & "") + Val(drTimeTemp.Item("LeaveD9") & "") '//ขาด
                CountWork += Val(drTimeTemp.Item("LeaveI10") & "") + Val(drTimeTemp.Item("LeaveD10") & "") '//ขาด

                If CountWork > 0 Then drTimeTempEmp.Item("L4") = Int(CountWork / 60) & ":" & Format(CountWork Mod 60, "00")

                '//Leave1 นาทีทำ
                CountWork = Val(drTimeTemp.Item("LeaveI1") & "") + Val(drTimeTemp.Item("LeaveD1") & "") '//ขาด
                If CountWork > 0 Then drTimeTempEmp.Item("L5") = Int(CountWork / 60) & ":" & Format(CountWork Mod 60, "00")

                '//ชรั่วโมงทำงชน
                CountWork = Val(drTimeTemp.Item("C_DayInc_D") & "") - (Val(drTimeTemp.Item("TLeaveI") & "") + Val(drTimeTemp.Item("Late_TimeIn") & "") + Val(drTimeTemp.Item("Beforce_TimeOut") & ""))
                If CountWork > 0 Then drTimeTempEmp.Item("WorkTotal") = Int(CountWork / 60) & ":" & Format(CountWork Mod 60, "00")

                ds_Table.Tables("tmpExport").Rows.Add(drTimeTempEmp)
            Next

        Next
        ' The progress groups are hidden only after a normal finish, because this step is not
        ' inside a Finally block.
        xgp1.Visible = False
        xgp2.Visible = False

    End Sub
    ''' <summary>
    ''' Both date pickers start at the current date and time, but Cal uses only their Date part. The
    ''' combo sources are then loaded, and grid captions are set from LoginTime labels, with OT
    ''' columns prefixed "OT".
    ''' </summary>
    Private Sub frmExportExcel_SolleVik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.ccb1.Value = Now
        Me.ccb2.Value = Now
        ckcomboEmp = False

        LoadTableMaster.TAM_Month(ds_Table)

        Call Load_DataSelect()
        Me.grd_Detail.Tables(0).Columns("Cmb1NameE").Caption = LoginTime.L_Cmb1E
        Me.grd_Detail.Tables(0).Columns("Cmb2NameE").Caption = LoginTime.L_Cmb2E


        Me.grd_Detail.Tables(0).Columns("OT1").Caption = "OT" & LoginTime.OT1
        Me.grd_Detail.Tables(0).Columns("OT2").Caption = "OT" & LoginTime.OT2
        Me.grd_Detail.Tables(0).Columns("OT3").Caption = "OT" & LoginTime.OT3
        Me.grd_Detail.Tables(0).Columns("OT4").Caption = "OT" & LoginTime.OT4
        Me.grd_Detail.Tables(0).Columns("OT5").Caption = "OT" & LoginTime.OT5

    End Sub

    ''' <summary>
    ''' Button3 exits if Show has never built tmpExport. The export form receives a copy, so later
    ''' rebuilds here do not change the table it holds, and it also gets the grid for its layout.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ds_Table.Tables("tmpExport") Is Nothing Then Exit Sub
        Dim frmE As New frmExportProcess
        frmE.ds_.Tables.Add(ds_Table.Tables("tmpExport").Copy())
        frmE.gdxExport = Me.grd_Detail
        frmE.Old_DaTA_ = "Export Excel"
        frmE.New_DaTA_ = Me.Name
        frmE.ShowDialog()
        frmE.Dispose()

    End Sub

    ''' <summary>
    ''' Disabling the button blocks a second click arriving through DoEvents inside Cal, and Finally
    ''' re-enables it even if Cal throws. Unbinding first keeps the grid from tracking tmpExport
    ''' while rows are cleared and added.
    ''' </summary>
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        BtnShow.Enabled = False
        Try
            Me.grd_Detail.DataSource = Nothing
            Call Cal()
            Me.grd_Detail.SetDataBinding(ds_Table, "tmpExport")
        Finally
            BtnShow.Enabled = True
        End Try


    End Sub

    ''' <summary>
    ''' Rdb_IDEmp is only loaded here and is bound later by SetEmp. CM1 is bound to the range combos
    ''' at once, while CM2 to CM6 wait until mcc_SelectGroup_CloseUp chooses them.
    ''' </summary>
    Public Sub Load_DataSelect()

        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)


        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & " order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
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
    ''' Each call adds another subscription through AddHandler, so calling this more than once would
    ''' run mcc_CloseUp repeatedly for one close.
    ''' </summary>
    Public Sub setOptinClick()
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    ''' <summary>
    ''' The handler works out which radio option to select from the closing combo's control name, so
    ''' renaming a control breaks the match.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As MultiColumnCombo
        mcc = CType(sender, MultiColumnCombo)
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Choosing a group switches the data source of the range combos. Value 101 binds the
    ''' "Position" table, and any other positive value binds "CM" plus that number, so 4 binds CM4.
    ''' Their text is cleared so a code from the previous group never reaches Load_person.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 Then
            If mcc_SelectGroup.Value = 101 Then   '//ตำแหน่ง
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "Position")
                mccE_Cm1.SetDataBinding(ds_Table, "Position")
            Else
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
                mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            End If

        End If
    End Sub

    Private Sub txtEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmp.Click
        Call SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        Call SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
    ''' <summary>
    ''' Binding is deferred until one of the employee inputs is first clicked, and the flag makes
    ''' sure it happens only once.
    ''' </summary>
    Public Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        Call SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
End Class
