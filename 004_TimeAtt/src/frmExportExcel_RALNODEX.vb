''' <summary>
''' Builds a per-employee report of approved special-income entries in a date range, marks whether
''' each one was actually paid by checking that day's time record, and hands the result to an export
''' dialog. Load_DataSelect fills the lookup tables for the filter combos on load. BtnShow runs Cal,
''' which calls Load_person to fill tmpExport and then writes a note into each row. Every query goes
''' through da_Table into the shared ds_Table, so table names are reused and cleared before each
''' refill. The employee combos are bound only on first click, guarded by ckcomboEmp.
''' </summary>
Public Class frmExportExcel_RALNODEX

    ''' <summary>
    ''' Holds every table the form uses. The export button copies tmpExport from here, so Show must
    ''' have run first; otherwise the copy fails into the message box.
    ''' </summary>
    Public ds_Table As New DataSet
    Private LoadTableMaster As New ConnLoadTableMaster


    ''' <summary>
    ''' Set once the employee combos are bound to Rdb_IDEmp, so SetEmp binds them only once. Reset
    ''' to False on load.
    ''' </summary>
    Private ckcomboEmp As Boolean

    Dim da_Table As New Mydata(adoConn, "", "")

    Dim dr As DataRow

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

#Region "Load Data"
    ''' <summary>
    ''' Builds the filter Str from whichever radio button is checked and appends it, plus a
    ''' salary-type filter, to a fixed join query. Each branch overwrites Str, so only one filter
    ''' applies. The result replaces the rows of tmpExport.
    ''' </summary>
    Sub Load_person()

        Dim Str As String = ""

        If rdb_All.Checked = True Then

            Str = ""

        End If


        If rdb_Cm1.Checked = True Then
            ' The group value picks the PNM_CmbN table and code column to filter on; for example,
            ' value 3 gives PNM_Cmb3.Cmb3Code. A value of zero or less adds no filter.
            If mcc_SelectGroup.Value > 0 Then

                If mccS_Cm1.Text = mccE_Cm1.Text Then ' ถ้าตัวแรก = ตัว ท้าย

                    Str = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & (Me.mccS_Cm1.DropDownList.GetValue("cmCode") & "").Replace("'", "''") & "'   ) "
                Else

                    ' Between is inclusive at both ends, so codes A01 to A05 include both A01 and
                    ' A05. Single quotes are doubled in every code put into the SQL.
                    Str = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & (Me.mccS_Cm1.DropDownList.GetValue("cmCode") & "").Replace("'", "''") & "' and '" & (Me.mccE_Cm1.DropDownList.GetValue("cmCode") & "").Replace("'", "''") & "') "

                End If


            End If

        End If

        If rdb_IDEmp.Checked = True Then

            ' A typed list in txtEmp takes priority over the start and end employee combos.
            If txtEmp.Text <> "" Then
                Dim strEmp As String = ""

                ' Each comma-separated entry is trimmed and quoted, with single quotes doubled. For
                ' example, 1234, 456 becomes '1234','456'.
                Dim word() As String = txtEmp.Text.Split(",")
                Dim i As Integer

                For i = 0 To word.Length - 1

                    If strEmp = "" Then
                        strEmp = "'" & word(i).Trim().Replace("'", "''") & "'"
                    Else
                        strEmp += ",'" & word(i).Trim().Replace("'", "''") & "'"
                    End If

                Next

                Str = " and (PNT_Person.PersonCode in (" & strEmp & "))"

            Else

                If Trim$(mccE_Emp.Text & "") <> "" Then  ' ถ้ากำหนดรหัสทั้ง สองตัว
                    Str = " and (PNT_Person.PersonCode between '" & Trim$(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
                Else
                    ' With no end code, only the start code is matched exactly.
                    Str = " and (PNT_Person.PersonCode = '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "')  "
                End If
            End If
        End If

        ' Clearing first stops rows from an earlier run from piling up. The Try absorbs the error
        ' on the first run, when tmpExport does not exist yet.
        Try : ds_Table.Tables("tmpExport").Clear() : Catch ex As Exception : End Try


        Dim Str_Open As String = ""

        ' Both boxes checked, or both unchecked, means no salary-type filter. Only one checked box
        ' restricts the rows to type D or type M.
        If CheckBox1.Checked = CheckBox2.Checked Then

        Else
            If CheckBox1.Checked = True Then
                Str_Open = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If CheckBox2.Checked = True Then
                Str_Open = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If


        ' Note_ is an empty placeholder that Cal fills for each row. FROM and the base WHERE come
        ' from LoginTime.sqlForm and L_Wh, so every added filter starts with "and".
        sqlStr = "SELECT  TAP_IncomeSpecial_FENVEBEX.* ,'' as Note_  , PNT_Person.PersonCardID,  PNM_Position.PositionNameT,PNM_EmpType.EmpTypeNameT,  PNM_Level.LevelT , PNT_Person.TypeProcessSalary, PNT_Person.StartDate,   PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name_Surname,PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT ,TAM_ZalviTorName.Name "
        sqlStr += LoginTime.sqlForm
        sqlStr += "  INNER JOIN  TAP_IncomeSpecial_FENVEBEX ON PNT_Person.PersonID = TAP_IncomeSpecial_FENVEBEX.PersonID  "
        sqlStr += " INNER JOIN  PNM_EmpType ON PNT_Person.EmpTypeID = PNM_EmpType.EmpTypeID"
        sqlStr += " INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID "
        sqlStr += " INNER JOIN TAM_ZalviTorName ON  TAP_IncomeSpecial_FENVEBEX.Code_ =  TAM_ZalviTorName.Code_  "
        sqlStr += LoginTime.L_Wh
        sqlStr += Str

        sqlStr += Str_Open

        ' Keeps only approved rows (Approve = 'A') whose DateS lies in the inclusive range from
        ' ccb1 to ccb2, with time parts dropped, ordered by person code.
        sqlStr += "and  TAP_IncomeSpecial_FENVEBEX.DateS  Between '" & M_Num.ConvertDate(ccb1.Value.Date) & "' and  '" & M_Num.ConvertDate(ccb2.Value.Date) & "' and TAP_IncomeSpecial_FENVEBEX.Approve='A' Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "tmpExport", False)

    End Sub

#End Region

    ''' <summary>
    ''' Loads tmpExport, then for each row looks up that person's TAM_TimeDay record for the row's
    ''' DateS and sets Note_ to paid, not received, or no processed work day. Cls(0) holds the row
    ''' total and Cls(1) the running count, and both feed the progress bar.
    ''' </summary>
    Sub Cal()
        Load_person()

        Dim Cls(2) As Long
        Dim dr_Student As DataRow

        Call M_Num.ckTE()

        Cls(0) = 0
        Cls(1) = 0
        Cls(2) = 0

        XtraProgressBar1.BarValue = 0
        Cls(0) = ds_Table.Tables("tmpExport").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        For Each dr_Student In ds_Table.Tables("tmpExport").Rows
            Cls(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Percent is count over total times 100, truncated; row 7 of 40 gives Int(17.5) =
                ' 17. Rows whose count is a multiple of 10 leave the bar as it was. With no rows
                ' the loop never runs, so there is no division by zero.
                If Cls(1) Mod 10 <> 0 Then XtraProgressBar1.BarValue = Int(((Cls(1) / Cls(0))) * 100)
            End If


            ' Lets the form repaint the progress bar during the loop. BtnShow stays disabled
            ' meanwhile, so a second click cannot start another run.
            Application.DoEvents()
            Try : ds_Table.Tables("TAM_TimeDay").Clear() : Catch ex As Exception : End Try


            ' The TAM_TimeDay table is cleared just above, so each row sees only its own day
            ' record.
            sqlStr = "SELECT  tmp_1,tmp_2,tmp_3,tmp_4,tmp_5,tmp_6,tmp_7,tmp_8  ,Special1   FROM   TAM_TimeDay  Where TAM_TimeDay.PersonID ='" & (dr_Student("PersonID") & "").Replace("'", "''") & "' and  TAM_TimeDay.WorkDay = '" & M_Num.ConvertDateTime(dr_Student("DateS")) & "' "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_TimeDay", False)

            Dim dr_tam_BreakTime1 As Double = 0

            If ds_Table.Tables("TAM_TimeDay").Rows.Count > 0 Then
                ' Code_ picks the column to read: 9 reads Special1, and any other code N reads
                ' tmp_N, so Code_ 3 reads tmp_3. Only tmp_1 to tmp_8 are selected.
                If dr_Student("Code_") = 9 Then
                    dr_tam_BreakTime1 = Val(ds_Table.Tables("TAM_TimeDay").Rows(0)("Special1") & "")
                Else
                    dr_tam_BreakTime1 = Val(ds_Table.Tables("TAM_TimeDay").Rows(0).Item("tmp_" & dr_Student("Code_")) & "")
                End If
                ' A positive amount marks the row as paid. Zero, a negative value or non-numeric
                ' text (which Val turns into 0) marks it as not received.
                If dr_tam_BreakTime1 > 0 Then
                    dr_Student("Note_") = "ได้รับเงิน"
                Else
                    dr_Student("Note_") = "ไม่ได้รับ"
                End If

            Else
                'ประมวลผลการทำงาน
                dr_Student("Note_") = "ไม่มีการประมวลผลวันทำงาน"
            End If



        Next
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub


    Private Sub frmExportExcel_RALNODEX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Rows whose Note_ equals the not-received text are drawn in red, so this literal must
        ' match the one Cal writes.
        Dim Format_Add As New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("Note_"), Janus.Windows.GridEX.ConditionOperator.Equal, "ไม่ได้รับ")
        Format_Add.TargetColumn = grd_Detail.RootTable.Columns("Note_")
        Format_Add.FormatStyle.ForeColor = Color.Red

        grd_Detail.RootTable.FormatConditions.Add(Format_Add)

        ' Both dates default to today, so the first Show covers a single day.
        Me.ccb1.Value = Now
        Me.ccb2.Value = Now
        ckcomboEmp = False

        Call LoadTableMaster.TAM_Month(ds_Table)
        Call Load_DataSelect()


        ' The six group columns take their captions from LoginTime.L_Cmb1 to L_Cmb6 rather than
        ' fixed text.
        grd_Detail.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        grd_Detail.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        grd_Detail.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        grd_Detail.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4
        grd_Detail.Tables(0).Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5
        grd_Detail.Tables(0).Columns("Cmb6NameT").Caption = LoginTime.L_Cmb6

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Dim Export_Dialog As New frmExportProcess

            ' The dialog gets its own copy of tmpExport plus the grid itself.
            Export_Dialog.ds_.Tables.Add(ds_Table.Tables("tmpExport").Copy)
            Export_Dialog.gdxExport = grd_Detail

            Export_Dialog.Old_DaTA_ = "Export Excel"
            Export_Dialog.New_DaTA_ = Me.Name
            Export_Dialog.ShowDialog()
            ' ShowDialog blocks until the dialog closes, so Dispose runs only after the export is
            ' finished.
            Export_Dialog.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        BtnShow.Enabled = False
        Try
            ' The grid is unbound while tmpExport is cleared and refilled, then rebound. The
            ' Finally re-enables the button even if the load throws.
            grd_Detail.DataSource = Nothing
            Call Cal()
            grd_Detail.SetDataBinding(ds_Table, "tmpExport")
        Finally
            BtnShow.Enabled = True
        End Try
    End Sub



    ''' <summary>
    ''' Fills Rdb_IDEmp for the employee combos, CM1 to CM6 for the group code combos and
    ''' TAM_SelectGroup for the group selector. Each is cleared first so a reload does not duplicate
    ''' rows. Only CM1 is bound here; the selector rebinds the code combos later.
    ''' </summary>
    Sub Load_DataSelect()

        '======== รหัสพนักงาน
        Try : ds_Table.Tables("Rdb_IDEmp").Clear() : Catch ex As Exception : End Try

        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " + LoginTime.sqlForm + LoginTime.L_Wh + " order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        '======== CM1
        Try : ds_Table.Tables("CM1").Clear() : Catch ex As Exception : End Try

        sqlStr = LoginTime.sqlDistinctCm1 + LoginTime.L_Wh + " order by PNM_Cmb1.Cmb1Code "

        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        '========= CM2
        Try : ds_Table.Tables("CM2").Clear() : Catch ex As Exception : End Try
        sqlStr = LoginTime.sqlDistinctCm2 + LoginTime.L_Wh + " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        '========= CM3
        Try : ds_Table.Tables("CM3").Clear() : Catch ex As Exception : End Try
        sqlStr = LoginTime.sqlDistinctCm3 + LoginTime.L_Wh + " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        '========= CM4
        Try : ds_Table.Tables("CM4").Clear() : Catch ex As Exception : End Try
        sqlStr = LoginTime.sqlDistinctCm4 + LoginTime.L_Wh + " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        '========= CM5
        Try : ds_Table.Tables("CM5").Clear() : Catch ex As Exception : End Try
        sqlStr = LoginTime.sqlDistinctCm5 + LoginTime.L_Wh + " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        '========= CM6
        Try : ds_Table.Tables("CM6").Clear() : Catch ex As Exception : End Try
        sqlStr = LoginTime.sqlDistinctCm6 + LoginTime.L_Wh + " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        Call LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

    ''' <summary>
    ''' Routes CloseUp from the four range combos to mcc_CloseUp, so choosing a value selects the
    ''' matching radio button.
    ''' </summary>
    Sub setOptinClick()

        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp

    End Sub

    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender

        ' The combo is identified by its control name, so renaming a control breaks this match.
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub

    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp



        ' Choosing a group always checks the group radio, even when the text is empty.
        rdb_Cm1.Checked = True


        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If

        If mcc_SelectGroup.Value > 0 Then
            ' Value 101 binds both code combos to the Position table. Any other positive value N
            ' binds them to CMN, so 4 uses CM4. Text is blanked and old bindings cleared so a code
            ' from the previous group is not kept.
            If mcc_SelectGroup.Value = 101 Then

                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                Call mccS_Cm1.SetDataBinding(ds_Table, "Position")
                Call mccE_Cm1.SetDataBinding(ds_Table, "Position")
            Else
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                Call mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value & "")
                Call mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value & "")
            End If
        End If
    End Sub

    Private Sub txtEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    ''' <summary>
    ''' DoEvents lets the click finish painting before the two combos are bound. The bind then
    ''' happens only on the first call.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            Call mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            Call mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
End Class
