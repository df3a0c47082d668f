' Builds a per-day attendance export for the chosen employees and date range, shows it in
' grd_Detail and can pass it to frmExportProcess. At load, Load_DataSelect fills ds_Table with the
' pick lists for employees and the six group levels. BtnShow runs Cal, which calls Load_person to
' select the filtered people and CrateTable to get an empty tmpExport. Cal then reads each
' person's TAM_TimeDay rows and turns minute counts into hour columns. Every step shares ds_Table
' and the global sqlStr, so Load_person and CrateTable must run before the per-person loop.
Imports FileHelpers
Public Class frmExportExcel_Su
    ''' <summary>
    ''' Holds every table the form uses: the pick lists, the person result "PNT_Person", the
    ''' per-person "TAM_TimeDay" rows and the built "tmpExport".
    ''' </summary>
    Public ds_Table As New DataSet
    Dim LoadTableMaster As New ConnLoadTableMaster 'ใช้ Table Master
    ''' <summary>
    ''' Stays False until SetEmp has bound the two employee combos, so that binding happens only on
    ''' the first click.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    Dim da_Table As New Mydata(adoConn, "", "") 'ใช้ Table transaction

    Dim dr As DataRow

    ''' <summary>
    ''' Builds the filter from the selected radio mode. rdb_All adds nothing. Group mode filters the
    ''' PNM_CmbN table for the chosen level N, and only when N is above 0. Equal start and end text
    ''' gives an equality test; otherwise it is a range, so level 2 from A1 to A5 becomes " and
    ''' (PNM_Cmb2.Cmb2Code between 'A1' and 'A5') ".
    ''' </summary>
    Sub Load_person()
        Dim StrSql, str_where As String
        str_where = ""
        If rdb_All.Checked = True Then
            str_where = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Me.mcc_SelectGroup.Value > 0 Then
                If mccS_Cm1.Text = mccE_Cm1.Text Then
                    str_where = " and (PNM_Cmb" & Me.mcc_SelectGroup.Value & ".Cmb" & Me.mcc_SelectGroup.Value & "Code    =  '" & Me.mccS_Cm1.DropDownList.GetValue("cmCode") & "" & "'   ) "
                Else
                    str_where = " and (PNM_Cmb" & Me.mcc_SelectGroup.Value & ".Cmb" & Me.mcc_SelectGroup.Value & "Code    between '" & Me.mccS_Cm1.DropDownList.GetValue("cmCode") & "" & "' and '" & Me.mccE_Cm1.DropDownList.GetValue("cmCode") & "" & "') "
                End If
            End If
        End If

        ' In employee mode a typed list in txtEmp takes precedence over the combos. Without it, a
        ' filled end combo gives a between range, otherwise an equality on the start combo's code.
        If rdb_IDEmp.Checked = True Then
            If txtEmp.Text <> "" Then
                Dim txt As String
                txt = ""
                ' Typed codes are comma separated and trimmed, so "1234, 456" becomes
                ' '1234','456' with any quote doubled.
                Dim aStr() As String = txtEmp.Text.Split(","c)
                For i As Integer = 0 To aStr.Length - 1
                    If txt = "" Then
                        txt = "'" & Replace(Trim(aStr(i)), "'", "''") & "'"
                    Else
                        txt = txt & ",'" & Replace(Trim(aStr(i)), "'", "''") & "'"
                    End If
                Next

                str_where = " and (PNT_Person.PersonCode in (" & txt & "))"
            Else

                If Trim(Me.mccE_Emp.Text & "") <> "" Then

                    str_where = " and (PNT_Person.PersonCode between '" & Replace(Trim(Me.mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(Me.mccE_Emp.Text & ""), "'", "''") & "') "
                Else

                    str_where = " and (PNT_Person.PersonCode = '" & Replace(Trim(Me.mccS_Emp.Text & ""), "'", "''") & "')  "
                End If
            End If
        End If
        ' Empties the previous result if the table already exists; on the first run it does not,
        ' and the exception is ignored.
        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception
        End Try

        Dim StrSc As String
        StrSc = ""
        ' The salary-type filter applies only when exactly one box is checked: CheckBox1 keeps 'D'
        ' people and CheckBox2 keeps 'M' people. Both or neither checked gives no filter.
        If Me.CheckBox1.Checked <> Me.CheckBox2.Checked Then
            If Me.CheckBox1.Checked = True Then
                StrSc = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If Me.CheckBox2.Checked = True Then
                StrSc = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If

        ' Joins the person source from LoginTime.sqlForm with TAP_DataTime and the shift template
        ' name, then sorts by PersonCode. The appended fragments begin with " and", so they rely
        ' on LoginTime.L_Wh already holding the WHERE clause.
        StrSql = "SELECT " & _
               " TAP_DataTime.*,TAM_Shifttemplate.Shifttemplate_Name,   " & _
               " PNT_Person.TypeProcessSalary,  PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameT , PNT_Person.LnameT ,PNM_Initial.InitialT,PNM_Cmb1.Cmb1NameE ,PNM_Cmb2.Cmb2Code  ,PNM_Cmb2.Cmb2NameE ,PNM_Cmb3.Cmb3NameE ,PNM_Cmb4.Cmb4NameE ,PNM_Cmb5.Cmb5NameE ,PNM_Cmb6.Cmb6NameE ," & _
               "PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name_SurnameT,PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2Code  ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT   " & _
               LoginTime.sqlForm & _
               "  INNER JOIN  TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " & _
               "LEFT OUTER JOIN  TAM_Shifttemplate ON  TAP_DataTime.ID_Shifttemplate = TAM_Shifttemplate.ID_Shifttemplate   " & _
              LoginTime.L_Wh & str_where & StrSc & " Order by PNT_Person.PersonCode"

        sqlStr = StrSql
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)

    End Sub

    ''' <summary>
    ''' On the first call this adds tmpExport with 21 columns in export order. On later calls
    ''' Tables.Add throws because the name exists, the exception is ignored, and the second block
    ''' only clears the rows.
    ''' </summary>
    Sub CrateTable()
        Try
            Dim dt As New DataTable
            dt.TableName = "tmpExport"


            dt.Columns.Add(New DataColumn("PersonId", GetType(Double))) 'รหัส
            dt.Columns.Add(New DataColumn("PersonCode", GetType(String))) 'รหัส
            dt.Columns.Add(New DataColumn("InitialT", GetType(String))) 'คำนำหน้า
            dt.Columns.Add(New DataColumn("FnameT", GetType(String)))
            dt.Columns.Add(New DataColumn("LnameT", GetType(String)))
            dt.Columns.Add(New DataColumn("Date", GetType(String)))
            dt.Columns.Add(New DataColumn("In", GetType(String)))
            dt.Columns.Add(New DataColumn("out", GetType(String)))
            dt.Columns.Add(New DataColumn("ShiftCode", GetType(String)))
            dt.Columns.Add(New DataColumn("HperDay", GetType(String)))
            dt.Columns.Add(New DataColumn("STin", GetType(String)))
            dt.Columns.Add(New DataColumn("Late", GetType(String)))
            dt.Columns.Add(New DataColumn("TimeOT", GetType(String)))
            dt.Columns.Add(New DataColumn("TotalTime", GetType(Double)))
            dt.Columns.Add(New DataColumn("OTRequest", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT1", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT2", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT3", GetType(Double)))
            dt.Columns.Add(New DataColumn("OTAll", GetType(Double)))
            dt.Columns.Add(New DataColumn("TotalAll", GetType(Double)))
            dt.Columns.Add(New DataColumn("Remark", GetType(String)))

            ds_Table.Tables.Add(dt)
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("tmpExport").Rows.Clear()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Drives the whole build. aNum(0) holds the number of selected people and aNum(1) counts the
    ''' people processed, and together they feed the progress bar.
    ''' </summary>
    Sub Cal()
        Load_person()

        CrateTable()
        Dim aNum(2) As Long

        ckTE()
        aNum(0) = 0
        aNum(1) = 0
        aNum(2) = 0


        Me.XtraProgressBar1.BarValue = 0

        aNum(0) = ds_Table.Tables("PNT_Person").Rows.Count


        xgp1.Visible = True
        xgp2.Visible = True
        ' Working minutes per day, 480 by default. Each person replaces it with the salary-type
        ' value from LoginTime, or with their own HperUser value.
        Dim HpDay As Integer = 480
        For Each TPnt_Person As DataRow In ds_Table.Tables("PNT_Person").Rows
            aNum(1) = aNum(1) + 1
            ' Shows the percentage of people processed, so 25 of 200 gives Int(12.5) = 12. The
            ' update is skipped when the counter is a multiple of 10. DoEvents keeps the form
            ' painting during the loop.
            If Me.XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If aNum(1) Mod 10 <> 0 Then
                    Me.XtraProgressBar1.BarValue = Int(aNum(1) / aNum(0) * 100)
                End If
            End If
            Application.DoEvents()
            If TPnt_Person("TypeProcessSalary") = "M" Then
                HpDay = LoginTime.HP_M
            Else
                HpDay = LoginTime.HP_D
            End If

            Try
                ' Converts an "h:mm" value to minutes, so "8:30" gives 8*60+30 = 510. A value with
                ' no colon makes aStr(1) out of range, and a missing column also throws. Both are
                ' caught and leave the salary-type value in place.
                If TPnt_Person("HperUser") & "" <> "" Then
                    Dim aStr() As String = Split(TPnt_Person("HperUser"), ":")
                    HpDay = Val(aStr(0)) * 60 + Val(aStr(1))
                End If
            Catch ex As Exception

            End Try


            Try
                ds_Table.Tables("TAM_TimeDay").Clear()
            Catch ex As Exception
            End Try

            ' Loads this person's day rows from the first picker's date to the second, both
            ' inclusive, keeping only rows with Ck_Day_Dec = 0.
            sqlStr = "SELECT   * FROM TAM_TimeDay Where WorkDay>='" & ConvertDate(Me.ccb1.Value.Date) & "' and WorkDay<='" & ConvertDate(Me.ccb2.Value.Date) & "' and  PersonID =" & TPnt_Person("Personid") & " and Ck_Day_Dec =0   "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_TimeDay", False)

            For Each TTam_TimeDay As DataRow In ds_Table.Tables("TAM_TimeDay").Rows
                Dim nRow As DataRow = ds_Table.Tables("tmpExport").NewRow
                nRow("PersonId") = TPnt_Person("PersonId")
                nRow("PersonCode") = TPnt_Person("PersonCode")
                nRow("InitialT") = TPnt_Person("InitialT")
                nRow("FnameT") = TPnt_Person("FnameT")
                nRow("LnameT") = TPnt_Person("LnameT")

                ' The month abbreviation comes from the CIEn culture. The times use 24-hour HH:mm,
                ' and each stays empty when the source value is null.
                nRow("Date") = CType(TTam_TimeDay("WorkDay"), Date).ToString("dd-MMM-yy", CIEn)
                If TTam_TimeDay("TimeIN") & "" <> "" Then
                    nRow("In") = CType(TTam_TimeDay("TimeIN"), DateTime).ToString("HH:mm")
                End If
                If TTam_TimeDay("TimeOut") & "" <> "" Then
                    nRow("out") = CType(TTam_TimeDay("TimeOut"), DateTime).ToString("HH:mm")
                End If

                nRow("ShiftCode") = TTam_TimeDay("ShiftCode") & ""

                ' Shows the daily hours with two decimals: 510 minutes gives "8.50". The "#.00"
                ' pattern drops the leading zero, so 30 minutes shows as ".50".
                nRow("HperDay") = Format(HpDay / 60, "#.00")

                nRow("STin") = TTam_TimeDay("STin") & " - " & TTam_TimeDay("STout") & ""
                nRow("Late") = Format(Val(TTam_TimeDay("Late_TimeIn") & ""), "#.00")
                nRow("TotalTime") = Format(Val(TTam_TimeDay("tmp_2") & ""), "#.00")

                ' Sums the six OTHH minute fields and divides by 60. Assigning the result to an
                ' Integer rounds it half to even, so 90 minutes gives 2 hours and 150 minutes also
                ' gives 2.
                Dim thisOtH As Integer = ((Val(TTam_TimeDay("OTHH1") & "") + Val(TTam_TimeDay("OTHH2") & "") + Val(TTam_TimeDay("OTHH3") & "") + Val(TTam_TimeDay("OTHH4") & "") + Val(TTam_TimeDay("OTHH5") & "") + Val(TTam_TimeDay("OTHH6") & "")) / 60)

                ' Adds the rounded hours to tmp_3. The formatted text is converted back to Double
                ' for the column.
                nRow("OTRequest") = Format(Val(TTam_TimeDay("tmp_3") & "") + thisOtH, "#.00")
                nRow("TimeOT") = TTam_TimeDay("Unfinish_Work") & ""

                ' The cell first receives the raw minute total of OTH1–OTH6 and is then
                ' overwritten with hours, so 135 minutes becomes 2.25.
                nRow("OTAll") = Val(TTam_TimeDay("OTH1") & "") + Val(TTam_TimeDay("OTH2") & "") + Val(TTam_TimeDay("OTH3") & "") + Val(TTam_TimeDay("OTH4") & "") + Val(TTam_TimeDay("OTH5") & "") + Val(TTam_TimeDay("OTH6") & "")
                nRow("OTAll") = Format(nRow("OTAll") / 60, "#.00")

                ' OT1 and OT2 convert the OTHA and OTHH minute sums to hours in the same way as
                ' OTAll.
                nRow("OT1") = Val(TTam_TimeDay("OTHA1") & "") + Val(TTam_TimeDay("OTHA2") & "") + Val(TTam_TimeDay("OTHA3") & "") + Val(TTam_TimeDay("OTHA4") & "") + Val(TTam_TimeDay("OTHA5") & "") + Val(TTam_TimeDay("OTHA6") & "")
                nRow("OT1") = Format(nRow("OT1") / 60, "#.00")
                nRow("OT2") = Val(TTam_TimeDay("OTHH1") & "") + Val(TTam_TimeDay("OTHH2") & "") + Val(TTam_TimeDay("OTHH3") & "") + Val(TTam_TimeDay("OTHH4") & "") + Val(TTam_TimeDay("OTHH5") & "") + Val(TTam_TimeDay("OTHH6") & "")
                nRow("OT2") = Format(nRow("OT2") / 60, "#.00")



                ' OT3 is whatever part of OTAll is not in OT1 or OT2, taken from the rounded hour
                ' values: 3.00 - 1.00 - 1.50 = 0.50. TotalAll adds the raw tmp_2 value to the
                ' OTAll hours.
                nRow("OT3") = nRow("OTAll") - nRow("OT1") - nRow("OT2")
                nRow("TotalAll") = Val(TTam_TimeDay("tmp_2") & "") + nRow("OTAll")
                nRow("Remark") = TTam_TimeDay("Day_Memo") & ""

                ds_Table.Tables("tmpExport").Rows.Add(nRow)

            Next

        Next


        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' Sets both date pickers to the current time, loads the month master and fills the pick lists.
    ''' The employee combos are bound later, on first use, by SetEmp.
    ''' </summary>
    Private Sub frmExportExcel_SolleVik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccb1.Value = Now
        ccb2.Value = Now

        ckcomboEmp = False
        LoadTableMaster.TAM_Month(ds_Table)

        Load_DataSelect()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Does nothing until a Show has created tmpExport. The dialog gets a copy because a
        ' DataTable can belong to only one DataSet, and the copy also keeps the form's table apart
        ' from the dialog.
        If ds_Table.Tables("tmpExport") Is Nothing Then Exit Sub
        Dim fExportProcess As New frmExportProcess
        fExportProcess.ds_.Tables.Add(ds_Table.Tables("tmpExport").Copy)
        fExportProcess.gdxExport = Me.grd_Detail
        fExportProcess.Old_DaTA_ = "Export Excel"
        fExportProcess.New_DaTA_ = Me.Name
        fExportProcess.ShowDialog()
        fExportProcess.Dispose()
    End Sub


    ''' <summary>
    ''' Disabling the button keeps a second click from starting Cal again while its DoEvents calls
    ''' let events run. Finally re-enables it even if Cal throws. The grid is unbound first so it
    ''' does not follow tmpExport while the table is cleared and refilled.
    ''' </summary>
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        BtnShow.Enabled = False
        Try
            Me.grd_Detail.DataSource = Nothing
            Cal()
            Me.grd_Detail.SetDataBinding(ds_Table, "tmpExport")
        Finally
            BtnShow.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the employee list and the CM1–CM6 code tables, each limited by LoginTime.L_Wh and
    ''' sorted by code. Only CM1 is bound to the range combos here; the other levels are bound when
    ''' the group selection changes.
    ''' </summary>
    Sub Load_DataSelect()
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

        Me.mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub
    ''' <summary>
    ''' Routes the CloseUp event of the four range combos to mcc_CloseUp. Picking a value there then
    ''' selects the matching filter mode.
    ''' </summary>
    Sub setOptinClick()
        AddHandler mccE_Cm1.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf Me.mcc_CloseUp
    End Sub
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim thisGrid As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case thisGrid.Name
            Case "mccE_Cm1", "mccS_Cm1"
                Me.rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                Me.rdb_IDEmp.Checked = True
        End Select

    End Sub



    ''' <summary>
    ''' Group value 101 switches both range combos to the "Position" table, and any other positive
    ''' value N binds them to CMN, so 3 uses CM3. The old texts are cleared so codes from the
    ''' previous level are not kept. Load_person builds its filter from the same value.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As EventArgs) Handles mcc_SelectGroup.CloseUp
        Me.rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If Me.mcc_SelectGroup.Value > 0 Then


            If mcc_SelectGroup.Value = 101 Then

                Me.mccS_Cm1.Text = ""
                Me.mccE_Cm1.Text = ""
                Me.mccS_Cm1.DataBindings.Clear()
                Me.mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "Position")
                mccE_Cm1.SetDataBinding(ds_Table, "Position")

            Else
                Me.mccS_Cm1.Text = ""
                Me.mccE_Cm1.Text = ""
                Me.mccS_Cm1.DataBindings.Clear()
                Me.mccE_Cm1.DataBindings.Clear()

                mccS_Cm1.SetDataBinding(ds_Table, "CM" & Me.mcc_SelectGroup.Value)
                mccE_Cm1.SetDataBinding(ds_Table, "CM" & Me.mcc_SelectGroup.Value)

            End If
        End If
    End Sub

    Private Sub txtEmp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmp.Click
        SetEmp()

        Me.rdb_IDEmp.Checked = True
    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()

        Me.rdb_IDEmp.Checked = True
    End Sub

    ''' <summary>
    ''' Binds both employee combos to Rdb_IDEmp on the first click only.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            System.Windows.Forms.Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub


    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
        Me.rdb_IDEmp.Checked = True
    End Sub


    ''' <summary>
    ''' Closes the form without exporting.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
