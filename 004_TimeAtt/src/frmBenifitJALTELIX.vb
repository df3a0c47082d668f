' Computes and saves each employee's OT allowance for a chosen year, month and period in
' TAP_BenifitJALTELIX, and lists the employees in the gexPerson grid. A filter (everyone, a range
' of one grouping code, or a range of person codes) drives Load_DataOption. Load_DataOption fills
' the shared TAM_SETService table with saved rows marked ck=1 and then unsaved people marked ck=0.
' Processing runs _ChekOT, which counts qualifying OT days per shift case from TAM_TimeDay between
' C1 and C2 and prices them with the TAM_BenifitJALTELIX rates. _SaveBenifitJALTELIX then updates
' rows where ck is 1 and inserts the rest. Every table lives in ds_Table, so Load_DataSelect must
' run before the combos bind to it.
Imports GotXtraCC
Imports System.Data
Imports System.Data.SqlClient

Public Class frmBenifitJALTELIX
    ''' <summary>
    ''' Single DataSet shared by every combo, the grid and the calculation; tables inside it are
    ''' found by name, so renaming a table means changing every lookup below.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Loader that runs a SELECT into a named table of ds_Table through adoConn.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster

    Dim L(4) As Double
    Dim ckabs, ckleave, ckLate, ckBeforce, ckprorate As Boolean
    Dim ck_ABTtel_N, ck_ABnoTel_N As Integer
    Dim ck_ABTtel_H, ck_ABnoTel_H As Integer

    Dim St_dec As String
    Dim tStrCk As String
    ''' <summary>
    ''' Becomes True after the first click on an employee combo, so that the one-time work in those
    ''' click handlers is done only once.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    ''' <summary>
    ''' Wires the filter radio buttons and range combos to reload the grid. It is called from Load
    ''' after the combos are bound, so binding does not trigger a load.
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
    ''' Picking a grouping level n rebinds both range combos to table "CMn", for example value 3
    ''' gives "CM3". Load_DataSelect fills CM1 to CM6, so only levels 1 to 6 have data.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            ' Clears the old range text first, so a range from the previous level is not carried
            ' into the new table.
            mccS_Cm1.Text = "" : mccE_Cm1.Text = ""

            mccS_Cm1.DataBindings.Clear() : mccE_Cm1.DataBindings.Clear()

            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub
    ''' <summary>
    ''' Shared CloseUp handler: picking from a range combo also selects its radio button, so the
    ''' reload uses that filter.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tMCC As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)

        Select Case tMCC.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select

        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Defaults the year and the C1/C2 date range to today and the period to 1. It then loads the
    ''' lookup tables before the event handlers are attached.
    ''' </summary>
    Private Sub frmBenifitJALTELIX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccmYear.Value = Now
        C1.Value = Now : C2.Value = Now
        ckcomboEmp = False
        SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")

        ' Month list; Load_DataOption exits while mccMonth has no text.
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")

        cboPeriod.Text = 1

        Load_DataSelect()
        setOptinClick()

        ' Employee range combos bind after Load_DataSelect has created Rdb_IDEmp.
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
    End Sub

    ''' <summary>
    ''' Reloads every lookup table: person codes, the six grouping lists CM1 to CM6, and the group
    ''' selector. Each one is filtered by LoginTime.L_Wh.
    ''' </summary>
    Sub Load_DataSelect()
        ' On first load the table does not exist yet, so Clear throws and the exception is
        ' ignored; later loads empty the table before refilling it.
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " _
                    & LoginTime.sqlForm _
                    & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        'Assign Value To Combobox Cm1 
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)


        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' TAM_SelectGroup supplies the level number that mcc_SelectGroup_CloseUp turns into a CMn
        ' table name.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub

    ''' <summary>
    ''' Rebuilds TAM_SETService for the selected year, month and period. Saved rows come first with
    ''' ck=1 and TAP_BenifitJALTELIX columns; unsaved people follow with ck=0. Only people whose
    ''' TAP_DataTime.Ck_DiligentChi is 0 or null are included. _SaveBenifitJALTELIX uses ck to
    ''' choose between UPDATE and INSERT.
    ''' </summary>
    Sub Load_DataOption()
        ' Without a period and a month no key exists to match TAP_BenifitJALTELIX, so nothing
        ' loads.
        If cboPeriod.Text = "" Then Exit Sub
        If mccMonth.Text = "" Then Exit Sub
        gexPerson.DataBindings.Clear()

        Dim sWhere As String
        ' The "all" filter adds no condition; the other two overwrite sWhere, and the last checked
        ' test wins.
        If rdb_All.Checked = True Then sWhere = ""

        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Value & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                ' Example: level 2 with range values 10 and 25 gives " and (PNT_Person.Cmb2ID
                ' between 10 and 25) ". An empty combo gives Val 0.
                sWhere = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " _
                & Val(mccS_Cm1.Value & "") & " and " _
                & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If

        ' Compares person codes as text, so the range follows string order.
        If rdb_IDEmp.Checked = True Then
            sWhere = " and (PNT_Person.PersonCode between '" _
            & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" _
            & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If

        Try
            ds_Table.Tables("TAM_SETService").Clear()
            Reset()
        Catch ex As Exception

        End Try

        ' First query: people who already have a TAP_BenifitJALTELIX row for this year, period and
        ' month, with all its columns and ck=1.
        sqlStr = LoginTime.sqlPersonName & ",PNT_Person.StartDate, PNT_Person.PassDate,TAP_BenifitJALTELIX.* ,1 as ck " & LoginTime.sqlForm & "   INNER JOIN " & _
                " TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID  " & _
                    "    INNER JOIN  TAP_BenifitJALTELIX ON (PNT_Person.PersonID =  TAP_BenifitJALTELIX.PersonID and " & _
                    "  TAP_BenifitJALTELIX.Y_='" & ccmYear.Value.Year & "' and " & _
                    " TAP_BenifitJALTELIX.P_='" & Replace(cboPeriod.Text, "'", "''") & "' and " & _
                    " TAP_BenifitJALTELIX.M_ ='" & mccMonth.Value & "')" & LoginTime.L_Wh & " " & _
                    " " & sWhere & "  and ( TAP_DataTime.Ck_DiligentChi=0 or  TAP_DataTime.Ck_DiligentChi is null )    " & _
                    " Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)

        gexPerson.SetDataBinding(ds_Table, "TAM_SETService")


        ' Second query: people with no row for the key, ck=0. It goes into the same table name as
        ' the first query, and the grid is bound again afterwards.
        sqlStr = LoginTime.sqlPersonName & " ,0 as ck ,PNT_Person.StartDate, PNT_Person.PassDate " & " " & LoginTime.sqlForm & "   INNER JOIN " & _
                " TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID  " & _
                LoginTime.L_Wh & " " & _
                " " & sWhere & "  and ( TAP_DataTime.Ck_DiligentChi=0 or  TAP_DataTime.Ck_DiligentChi is null )    " & _
                "and PNT_Person.PersonID not in ( Select Personid from  TAP_BenifitJALTELIX  where " & _
                " TAP_BenifitJALTELIX.Y_ ='" & ccmYear.Value.Year & "' and TAP_BenifitJALTELIX.P_ = '" & Replace(cboPeriod.Text, "'", "''") & "' and " & _
                "TAP_BenifitJALTELIX.M_ ='" & mccMonth.Value & "')" & _
                "    Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)
        gexPerson.SetDataBinding(ds_Table, "TAM_SETService")


        ' ChkBackPay keeps a copy of the saved rows for the current year, month and period.
        Try
            ds_Table.Tables("ChkBackPay").Clear()
        Catch ex As Exception

        End Try
        ds_Table = da_Table.GetDataset(ds_Table, "Select * From TAP_BenifitJALTELIX Where  Y_ = '" & ccmYear.Value.Year _
                                       & "' And M_ = '" & mccMonth.Value & "' And P_ = " & Val(cboPeriod.Text) & "", "ChkBackPay", False)
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_DataOption()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim FrmSetServeice As New FrmSetServeice
        FrmSetServeice.ShowDialog()
    End Sub


    ''' <summary>
    ''' Buttons are chosen by Tag: 2 switches the toolbar to edit mode, 5 restores the browse state
    ''' set in Load, and 13 closes the form.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1
                'Add Record
            Case 2
                'Edit Record
                SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, "")
            Case 3
                'Delete Record
            Case 4
                'Save Record
            Case 5
                'Cancel Record
                SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
            Case 6
                'MoveFirst
            Case 7
                'MovePrevious
            Case 8
                'MoveNext
            Case 9
                'MoveLast
            Case 10
                'Find Record
            Case 11

            Case 12
            Case 13
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Full processing run: validate, confirm, optionally clear saved rows, reload rates and
    ''' people, compute, save, then reload to show the stored result.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If mccMonth.Text = "" Then
            MessageBox.Show("เลือกเดือน", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If cboPeriod.Text = "" Then
            MessageBox.Show("เลือกงวด", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Any answer other than No continues.
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.ข้อความ, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Only the "all" filter deletes the existing rows for the year, period and month. Because
        ' of that delete, everyone then reloads with ck=0 and is inserted fresh.
        If rdb_All.Checked = True Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " Delete  TAP_BenifitJALTELIX    where  TAP_BenifitJALTELIX.Y_ ='" _
                            & ccmYear.Value.Year & "' and TAP_BenifitJALTELIX.P_ = '" & Replace(cboPeriod.Text, "'", "''") & "' and TAP_BenifitJALTELIX.M_ = '" & mccMonth.Value & "'"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' On failure the delete is rolled back and processing stops, so no calculation
                ' runs on top of partly deleted data.
                cExecute.Rollback()
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
                cExecute = Nothing
                Exit Sub
            End Try
            cExecute = Nothing
            MsgBox("ลบข้อมูลเสร็จเรียบร้อย", MsgBoxStyle.Information, "Success")
        End If

        Try
            ds_Table.Tables("MasterBenifitJALTELIX").Clear()
        Catch ex As Exception

        End Try
        ' Rate table read by _ChekOT through CheckCase 1, 2 and 3; it is reloaded on each run so
        ' rate changes made in the settings forms take effect.
        ds_Table = da_Table.GetDataset(ds_Table, "Select * From TAM_BenifitJALTELIX  ", "MasterBenifitJALTELIX", False)

        Try
            ' Rows are emptied before Load_DataOption refills the table, so the delete above is
            ' reflected in the ck flags.
            ds_Table.Tables("TAM_SETService").Rows.Clear()
        Catch ex As Exception

        End Try
        Load_DataOption()

        ' Progress panels are shown only while _ChekOT and the save run.
        xgp1.Visible = True : xgp2.Visible = True

        _ChekOT()
        _SaveBenifitJALTELIX()
        ' Second reload shows the stored values with ck=1 after the save.
        Load_DataOption()
        Me.Refresh()
        xgp1.Visible = False : xgp2.Visible = False
    End Sub


    ''' <summary>
    ''' Opens the payroll transfer form for the current year, month and period with Case_ 8; it
    ''' needs rows in the grid and a month.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If gexPerson.RowCount = 0 Then
            MsgBox("ไม่มีข้อมูลในการประมวล กรุณาเลือกข้อมูลก่อน", MsgBoxStyle.Exclamation, "Error") : Exit Sub
        End If
        Dim FrmSenTopayroll As New FrmSenTopayroll
        If mccMonth.Text = "" Then : Exit Sub

        End If
        FrmSenTopayroll.Y_ = ccmYear.Value
        FrmSenTopayroll.M_ = mccMonth.Text
        FrmSenTopayroll.P_ = cboPeriod.Text

        FrmSenTopayroll.Case_ = 8
        FrmSenTopayroll.Wh = ""
        FrmSenTopayroll.ShowDialog()
        FrmSenTopayroll.Dispose()

    End Sub


    ''' <summary>
    ''' Only sets the one-time flag on the first click.
    ''' </summary>
    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        If ckcomboEmp = False Then
            Application.DoEvents()
            ckcomboEmp = True
        End If
    End Sub

    ''' <summary>
    ''' On the first click the employee combos are bound to Rdb_IDEmp again before the flag is set.
    ''' </summary>
    Private Sub mccE_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gexPerson.UpdateData()
        Dim Dv As New DataView(ds_Table.Tables("TAM_SETService"))
        Dv.RowStateFilter = DataViewRowState.ModifiedCurrent
        If Dv.Count = 0 Then Exit Sub


        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = MsgBoxResult.No Then
            Exit Sub
        End If
        For i As Integer = 0 To Dv.Count - 1
            If Dv(i).Item("ck1") = 1 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " Update TMP_Service set Money_Service=" & Dv(i).Item("Money_Service") & "  Where PersonID=" _
                & Dv(i).Item("PersonID") & " and Y_Service='" & Dv(i).Item("Y_Service") & "' and M_Service= '" & Dv(i).Item("M_Service") & "'"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
            End If

            If Dv(i).Item("ck1") = 0 Then
                Try
                    ds_Table.Tables("CkEmp").Rows.Clear()
                Catch ex As Exception

                End Try
                cmdsqlStr = "Select PersonID From  TMP_Service   "
                cmdsqlStr += "Where PersonID=" & Dv(i).Item("PersonID") & " and Y_Service='" & Dv(i).Item("Y_Service") & "' and M_Service= '" & Dv(i).Item("M_Service") & "'"
                da_Table.GetDataset(ds_Table, cmdsqlStr, "CkEmp", False)
                If ds_Table.Tables("CkEmp").Rows.Count > 0 Then
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " Update TMP_Service set Money_Service=" & Dv(i).Item("Money_Service") & "  Where PersonID=" _
                    & Dv(i).Item("PersonID") & " and Y_Service='" & Dv(i).Item("Y_Service") & "' and M_Service= '" & Dv(i).Item("M_Service") & "'"
                    cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    cExecute = Nothing
                Else
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " INSERT INTO TMP_Service" _
                            & "(PersonID,Y_Service,M_Service,Money_Service,DayABS,LeaveD,Late,Beforce,Agework,Note_ )" _
                            & "  VALUES" _
                            & "(" _
                            & Dv(i).Item("PersonID") & ",'" _
                            & ccmYear.Value.Year & "','" _
                            & mccMonth.Value & "'," _
                            & Format(Dv(i).Item("M_Service"), CkDigi) & ",'" _
                            & "" & "','" _
                            & "" & "','" _
                            & "" & "','" _
                            & "" & "' ," _
                            & Format(0, CkDigi) & ",'" _
                            & tStrCk & "'" _
                            & " )"
                    cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    cExecute = Nothing
                End If
                Dv(i).Item("ck1") = 1
            End If
        Next
        ds_Table.Tables("TAM_SETService").AcceptChanges()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' A single pick gives a one-person range. This Handles handler is attached before the one
    ''' added in setOptinClick, so the end value is copied before Load_DataOption runs.
    ''' </summary>
    Private Sub mccS_Emp_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.CloseUp
        mccE_Emp.Value = mccS_Emp.Value
    End Sub

    ''' <summary>
    ''' Same one-value range default for the grouping combos.
    ''' </summary>
    Private Sub mccS_Cm1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Cm1.CloseUp
        mccE_Cm1.Value = mccS_Cm1.Value
    End Sub

    ''' <summary>
    ''' Saves the grid as it is, without running _ChekOT again.
    ''' </summary>
    Private Sub btnSaveBackPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveBackPay.Click
        _SaveBenifitJALTELIX()
    End Sub

    Private Sub btnSetBenifit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetBenifit.Click
        Dim tClass As New frmConditionJALTELIX
        tClass.ShowDialog()
    End Sub
    ''' <summary>
    ''' Every filter radio button reloads the grid for the new filter.
    ''' </summary>
    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Fills the calculated columns of each TAM_SetService row. Working days come from
    ''' ChkPersonWork, OT days per ShiftCase from ChkPersonOT, and money from the
    ''' MasterBenifitJALTELIX rates. OT-hour sums are compared with nudOT, and day counts must be
    ''' greater than nudWorkDay, within C1..C2.
    ''' </summary>
    Private Sub _ChekOT()
        Dim iCount(2) As Long
        XtraProgressBar1.BarValue = 0

        ' iCount(0) is the total row count for the progress bar; if the table is missing, the grid
        ' is loaded once and the run stops when it is still absent.
        Try
            iCount(0) = ds_Table.Tables("TAM_SETService").Rows.Count
        Catch ex As Exception
            Load_DataOption()
            If ds_Table.Tables("TAM_SETService") Is Nothing Then Exit Sub
            iCount(0) = ds_Table.Tables("TAM_SETService").Rows.Count

        End Try

        Try
            ds_Table.Tables("ChkPersonWork").Clear()
        Catch ex As Exception

        End Try
        ' One query per listed person. It counts days with TypeOT 'N' and summed OT hours of at
        ' least nudOT, and keeps the person only when that count is greater than nudWorkDay.
        For Each drw1 As DataRow In ds_Table.Tables("TAM_SetService").Rows
            sqlStr = "SELECT  PersonID, count(workday) as Cc "
            sqlStr += " FROM TAM_TimeDay"
            sqlStr = sqlStr + " WHERE PersonID= " & drw1("PersonID") _
            & "   and   TypeOT='N'  and  OTH1 + OTH2 + OTH3 + OTH4 + OTH5 + OTH6 >= " & nudOT.Value & ""
            sqlStr = sqlStr + " And WorkDay Between  '" & ConvertDate(C1.Value.Date) & "' And  '" & ConvertDate(C2.Value.Date) & "' "
            sqlStr += " GROUP BY PersonID "
            sqlStr = sqlStr + " HAVING  COUNT(WorkDay) > " & nudWorkDay.Value & ""
            da_Table.GetDataset(ds_Table, sqlStr, "ChkPersonWork", False)
        Next
        MsgBox("เช็คข้อมูลวันทำงานเสร็จเรียบร้อย", MsgBoxStyle.Information, "Success")
        Try
            ds_Table.Tables("CDay").Clear()
        Catch ex As Exception

        End Try


        ' CDay lists every PersonID in TAM_TimeDay with more than nudWorkDay days in C1..C2,
        ' whether or not that person is in the grid.
        sqlStr = " SELECT  PersonID "
        sqlStr += " FROM TAM_TimeDay "

        sqlStr = sqlStr + " Where WorkDay Between  '" & ConvertDate(C1.Value.Date) & "' And  '" & ConvertDate(C2.Value.Date) & "' "

        sqlStr += " GROUP BY PersonID"
        sqlStr = sqlStr + " HAVING (COUNT(WorkDay)> " & nudWorkDay.Value & ")"

        da_Table.GetDataset(ds_Table, sqlStr, "CDay", False)

        Try
            ds_Table.Tables("ChkPersonOT").Clear()
        Catch ex As Exception

        End Try
        ' Per CDay person, one ChkPersonOT row per distinct day, shift and OT total that meets
        ' nudOT, carrying ShiftCase from TAM_Shift.
        For Each drw As DataRow In ds_Table.Tables("Cday").Rows
            sqlStr = "SELECT PersonID, (OTH1 + OTH2 + OTH3 + OTH4 + OTH5 + OTH6) AS OT ,workday ,ShiftCode ,TAM_Shift.ShiftCase"
            sqlStr += " FROM TAM_TimeDay"
            sqlStr += " inner join TAM_Shift On TAM_TimeDay.ShiftCode  = TAM_Shift.Shift_Code "
            sqlStr = sqlStr + " WHERE  TypeOT='N'  and   (OTH1 + OTH2 + OTH3 + OTH4 + OTH5 + OTH6 >= " & nudOT.Value & ") "
            sqlStr = sqlStr + " And WorkDay Between  '" & ConvertDate(C1.Value.Date) & "' And  '" & ConvertDate(C2.Value.Date) & "' "
            sqlStr += " and Personid =" & drw("PersonID") & " "
            sqlStr += " GROUP BY PersonID,OTH1 + OTH2 + OTH3 + OTH4 + OTH5 + OTH6 ,workday ,ShiftCode ,TAM_Shift.ShiftCase"
            da_Table.GetDataset(ds_Table, sqlStr, "ChkPersonOT", False)
        Next
        MsgBox("เช็คข้อมูลการทำโอทีเสร็จเรียบร้อย", MsgBoxStyle.Information, "Success")


        ' Reused view; its RowFilter is changed for each person to count ShiftCase 1 and ShiftCase
        ' 2 days.
        Dim Dv As New DataView(ds_Table.Tables("ChkPersonOT"))
        Dim iBC1, iBC2 As Integer
        Dim [dO], dM As Double
        For Each drw As DataRow In ds_Table.Tables("TAM_SetService").Rows
            iBC1 = 0 : iBC2 = 0
            [dO] = 0 : dM = 0
            ' The working-day count for this person; no match means no qualifying days, so counts
            ' and amounts become 0.
            Dim iDrw() As DataRow = ds_Table.Tables("ChkPersonWork").Select("Personid = " & drw("Personid") & "")
            If iDrw.Length > 0 Then
                If iDrw(0)("CC") > nudWorkDay.Value Then
                    iBC1 = 0 : iBC2 = 0
                    ' iBC1 and iBC2 are the counts of the person's ChkPersonOT rows for ShiftCase
                    ' 1 and 2; they stay 0 when none match.
                    For i As Integer = 0 To iDrw.Length - 1
                        Dv.RowFilter = "Personid = " & drw("Personid") & " And ShiftCase = 1"
                        If Dv.Count > 0 Then iBC1 = Dv.Count
                        Dv.RowFilter = "Personid = " & drw("Personid") & " And ShiftCase = 2"
                        If Dv.Count > 0 Then iBC2 = Dv.Count
                    Next
                    drw("TotalDayOT") = Val(iDrw(0)("CC") & "")
                Else
                    drw("BenifitCount1") = 0 : drw("BenifitCount2") = 0
                    drw("Benifit_1") = 0 : drw("Benifit_2") = 0

                    drw("TotalDayOT") = Val(iDrw(0)("CC") & "")
                End If
            Else
                drw("BenifitCount1") = 0 : drw("BenifitCount2") = 0
                drw("Benifit_1") = 0 : drw("Benifit_2") = 0
                drw("TotalDayOT") = 0
            End If
            ' The counts are written for every row, including the zero cases above.
            drw("BenifitCount1") = iBC1 : drw("BenifitCount2") = iBC2
            drw("TotalBenifitCount") = iBC1 + iBC2


            ' With any ShiftCase 2 days, case-1 rates price the iBC1 days and case-2 rates price
            ' the iBC2 days. Example: iBC1=3, iBC2=2, case 1 rates 50/20, case 2 rates 60/30 give
            ' Benifit_1=150+120=270, Benifit_2=60+60=120, TotalBenifit=390.
            If iBC2 <> 0 Then
                ' Rows with CheckCase 1 and 2 must exist in the rate table, because the first
                ' match is read without a count check.
                iDrw = ds_Table.Tables("MasterBenifitJALTELIX").Select("CheckCase = 1")
                drw("Benifit_1") = iBC1 * iDrw(0).Item("Benifit1")
                drw("Benifit_2") = iBC1 * iDrw(0).Item("Benifit2")

                drw("B1") = Val(iDrw(0).Item("Benifit1") & "")
                drw("B2") = Val(iDrw(0).Item("Benifit2") & "")

                iDrw = ds_Table.Tables("MasterBenifitJALTELIX").Select("CheckCase = 2")
                drw("Benifit_1") += iBC2 * iDrw(0).Item("Benifit1")
                drw("Benifit_2") += iBC2 * iDrw(0).Item("Benifit2")
                drw("TotalBenifit") = drw("Benifit_1") + drw("Benifit_2")

                ' B1 and B2 keep the case-1 rates, and B3 keeps the case-2 second rate.
                drw("B3") = Val(iDrw(0).Item("Benifit2") & "")
            End If

            ' Without ShiftCase 2 days, the case-3 rates price the iBC1 days. Example: iBC1=3 at
            ' 40/10 gives 120, 30 and a total of 150, with B3=0.
            If iBC2 = 0 Then
                iDrw = ds_Table.Tables("MasterBenifitJALTELIX").Select("CheckCase = 3")
                drw("Benifit_1") = iBC1 * iDrw(0).Item("Benifit1")
                drw("Benifit_2") = iBC1 * iDrw(0).Item("Benifit2")
                drw("TotalBenifit") = drw("Benifit_1") + drw("Benifit_2")

                drw("B1") = Val(iDrw(0).Item("Benifit1") & "")
                drw("B2") = Val(iDrw(0).Item("Benifit2") & "")
                drw("B3") = 0
            End If

            iCount(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Percentage done, for example 3 of 8 rows gives Int(37.5)=37; the bar stops
                ' updating once it reaches BarMax.
                XtraProgressBar1.BarValue = Int(iCount(1) / iCount(0) * 100)
                XtraProgressBar1.TextBegin = drw("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes each grid row to TAP_BenifitJALTELIX in its own transaction. Rows with ck=1 are
    ''' updated by year, month, period and PersonID; other rows are inserted. A failure shows the
    ''' PersonCode, rolls back that row and continues with the next.
    ''' </summary>
    Private Sub _SaveBenifitJALTELIX()
        If gexPerson.RowCount = 0 Then
            MsgBox("ไม่มีข้อมูลในการประมวล กรุณาเลือกข้อมูลก่อน", MsgBoxStyle.Exclamation, "Error") : Exit Sub
        End If
        ' Commits pending grid edits into TAM_SETService before the rows are read.
        gexPerson.UpdateData()

        Dim bCheck As Boolean = False
        For Each drw As DataRow In ds_Table.Tables("TAM_SETService").Rows

            ' Only rows whose PassDate is on or before the C1 date are written; other rows are
            ' left unsaved.
            If drw("PassDate").date <= C1.Value.Date Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    If drw("ck") = 1 Then
                        ' Positional ? markers: parameters are added in the same order as the SET
                        ' list, so adding a column means adding its parameter at the same
                        ' position.
                        cmdsqlStr = " Update TAP_BenifitJALTELIX Set   BenifitCount1=? ,BenifitCount2=?"
                        cmdsqlStr += " ,TotalBenifitCount=? ,Benifit_1=? ,Benifit_2=? ,TotalBenifit=? ,Remark=? ,Companyid=? ,SDate=? ,EDate=? "
                        cmdsqlStr += " ,TotalDayOT=? ,B1=? ,B2=? ,B3=?" & _
                            "    Where Y_= '" & ccmYear.Value.Year & "' and M_='" & mccMonth.Value & "' and  P_='" & Replace(cboPeriod.Text, "'", "''") & "'  and Personid=" & drw("PersonID")
                        cExecute.sqlStr = cmdsqlStr

                        cExecute.cmdConnection()

                        cExecute.sqlParameter_Value("@p1", "I", drw("BenifitCount1"))
                        cExecute.sqlParameter_Value("@p2", "I", drw("BenifitCount2"))
                        cExecute.sqlParameter_Value("@p3", "I", drw("TotalBenifitCount"))
                        cExecute.sqlParameter_Value("@p4", "f", drw("Benifit_1"))
                        cExecute.sqlParameter_Value("@p5", "f", drw("Benifit_2"))
                        ' TotalBenifit is rounded with CUtB before it is stored, while Benifit_1
                        ' and Benifit_2 are stored unrounded.
                        cExecute.sqlParameter_Value("@p6", "f", CUtB(drw("TotalBenifit")))
                        cExecute.sqlParameter_Value("@p7", "NV", drw("Remark"))
                        cExecute.sqlParameter_Value("@p8", "NM", LoginTime.ID_Company)
                        cExecute.sqlParameter_Value("@p9", "D", C1.Value.Date)
                        cExecute.sqlParameter_Value("@p10", "D", C2.Value.Date)
                        cExecute.sqlParameter_Value("@p11", "F", drw("TotalDayOT"))
                        cExecute.sqlParameter_Value("@p12", "F", drw("B1"))
                        cExecute.sqlParameter_Value("@p13", "F", drw("B2"))
                        cExecute.sqlParameter_Value("@p14", "F", drw("B3"))
                    Else
                        ' Column list, ? markers and the parameters @p1..@p18 below follow the
                        ' same order.
                        cmdsqlStr = " insert into TAP_BenifitJALTELIX (Personid ,Y_ ,M_ ,P_ ,BenifitCount1 ,BenifitCount2 ,TotalBenifitCount ,Benifit_1 ,Benifit_2 ,TotalBenifit ,Remark ,Companyid ,SDate ,EDate,TotalDayOT,B1,B2,B3) "
                        cmdsqlStr += " Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        cExecute.sqlParameter_Value("@p1", "NM", drw("PersonID"))
                        cExecute.sqlParameter_Value("@p2", "NV", ccmYear.Value.Year)
                        cExecute.sqlParameter_Value("@p3", "NM", mccMonth.Value)
                        cExecute.sqlParameter_Value("@p4", "NM", cboPeriod.Text)
                        cExecute.sqlParameter_Value("@p5", "I", drw("BenifitCount1"))
                        cExecute.sqlParameter_Value("@p6", "I", drw("BenifitCount2"))
                        cExecute.sqlParameter_Value("@p7", "I", drw("TotalBenifitCount"))
                        cExecute.sqlParameter_Value("@p8", "f", drw("Benifit_1"))
                        cExecute.sqlParameter_Value("@p9", "f", drw("Benifit_2"))
                        cExecute.sqlParameter_Value("@p10", "f", CUtB(drw("TotalBenifit")))
                        cExecute.sqlParameter_Value("@p11", "NV", drw("Remark"))
                        cExecute.sqlParameter_Value("@p12", "NM", LoginTime.ID_Company)
                        cExecute.sqlParameter_Value("@p13", "D", C1.Value.Date)
                        cExecute.sqlParameter_Value("@p14", "D", C2.Value.Date)
                        cExecute.sqlParameter_Value("@p15", "F", drw("TotalDayOT"))
                        cExecute.sqlParameter_Value("@p16", "F", drw("B1"))
                        cExecute.sqlParameter_Value("@p17", "F", drw("B2"))
                        cExecute.sqlParameter_Value("@p18", "F", drw("B3"))

                    End If

                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    ' After a successful write the row is marked saved, so a later save of the
                    ' same grid updates it instead of inserting it again.
                    drw("ck") = 1
                Catch e As Exception
                    MsgBox(drw("PersonCode") & " : " & e.Message)
                    cExecute.Rollback()
                End Try

            End If
        Next
        ' Clears the row states, so the ck changes are no longer pending edits.
        ds_Table.Tables("TAM_SETService").AcceptChanges()
        MsgBox("Save Complete", MsgBoxStyle.Information, "Success")
    End Sub

    ''' <summary>
    ''' Rounds to a whole number, with a fraction of .50 or more going up. Example: 12.5 gives Int
    ''' 12, a fraction of 0.5 times 100 = 50, so 13; 12.49 gives 12. Int floors, so -2.3 gives -3
    ''' with 70 added back to -2.
    ''' </summary>
    Public Function CUtB(ByVal a As Double) As Double
        Dim b As Double
        b = Int(a)
        a = a - b
        a = a * 100
        If a >= 50 Then
            b = b + 1
        End If
        Return b
    End Function
    Private Sub btnSetShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetShift.Click
        Dim tClass As New frmConfigBenefit
        tClass.ShowDialog()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim tClass As New frmsetSpecial
        tClass.ShowDialog()
    End Sub

    ''' <summary>
    ''' Hands the exporter a copy of the grid table together with the grid itself; the copy keeps
    ''' the exporter's table separate from ds_Table.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If ds_Table.Tables("TAM_SETService") Is Nothing Then Exit Sub
        Dim tfrmExportProcess As New frmExportProcess
        tfrmExportProcess.ds_.Tables.Add(ds_Table.Tables("TAM_SETService").Copy)
        tfrmExportProcess.gdxExport = gexPerson
        ckTE()

        tfrmExportProcess.Old_DaTA_ = "Export Excel"
        tfrmExportProcess.New_DaTA_ = Me.Name

        tfrmExportProcess.ShowDialog()
        tfrmExportProcess.Dispose()
        ckTh()

    End Sub
End Class
