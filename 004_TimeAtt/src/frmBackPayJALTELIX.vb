' Lets the user pick a year, month and period, and a group-code or employee-code range, then lists
' employees with their back-pay data and computes, edits and saves back pay in TAP_OT_Old_Period.
' All data lives in the shared ds_Table as named tables. Load fills the lookup tables through
' Load_DataSelect. Load_DataOption then builds TAM_SETService, which the grid shows, and
' ChkBackPay, which _CalBackPay reads to choose between UPDATE and INSERT. Because of this,
' Load_DataOption must run before _CalBackPay; _CalBackPay calls it itself if TAM_SETService is
' missing. Each database write goes through a new connExecute in a fixed sequence:
' BeginTransaction, set sqlStr, cmdConnection, add parameters, Transaction, ExecuteNonQuery,
' Commit.
Imports System.Data.OleDb
Imports Tiger


Public Class frmBackPayJALTELIX
    ''' <summary>
    ''' Holds every named table the form binds or queries: Rdb_IDEmp, CM1 to CM6, TAM_Month,
    ''' TAM_SelectGroup, TAM_SETService, ChkBackPay and CkEmp.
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
    ''' One-time flag for the employee combos: the first click on either combo sets it, so the
    ''' rebinding in mccE_Emp_Click runs at most once and never after mccS_Emp was clicked first.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    Public Sub setOptinClick()


    End Sub

    ''' <summary>
    ''' Rebinds the group-code range combos to the table for the chosen group. For example, group
    ''' value 3 binds both to "CM3", which Load_DataSelect filled. An empty or non-positive
    ''' selection leaves the current binding alone.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()

            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If

    End Sub
    ''' <summary>
    ''' Selecting in a start or end combo switches to the matching filter option, so Load_DataOption
    ''' builds its WHERE clause from that combo pair.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim combo As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender
        Select Case combo.Name


            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()

    End Sub
    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)



    End Sub
    ''' <summary>
    ''' Defaults to the current year, month 1 and period 1. The month table must be loaded before
    ''' mccMonth is bound. Load_DataSelect runs before the employee combos are bound to Rdb_IDEmp,
    ''' because that table does not exist until then.
    ''' </summary>
    Private Sub FrmCalServiceBrilanix_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccmYear.Value = Now

        ckcomboEmp = False
        SetToolsBar(tlbMenubar, _
False, _
True, _
False, _
False, _
False, _
False, _
False, _
False, _
False, _
False, _
False, _
False, _
True, _
"")

        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        cboPeriod.Text = 1

        mccMonth.Value = 1

        Load_DataSelect()
        setOptinClick()

        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
    End Sub
    ''' <summary>
    ''' Reloads the employee-code list and the six group-code tables CM1 to CM6, all restricted by
    ''' LoginTime.L_Wh, plus the group selector list.
    ''' </summary>
    Sub Load_DataSelect()
        ' Clear throws when the table has not been loaded yet; the empty Catch lets the first load
        ' go ahead.
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        '=============================IDEMP
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        '=================CODE

        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try


        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh


        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' CM1 is the default binding for the range combos; mcc_SelectGroup_CloseUp switches them
        ' to another CMn table.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        '=================

        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try


        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh


        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        '=================

        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try


        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh


        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        '=================

        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try


        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh


        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        '=================

        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try


        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh


        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        '=================

        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try


        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh


        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub
    ''' <summary>
    ''' Builds the filter from the checked option and reloads TAM_SETService and ChkBackPay for the
    ''' selected year, period and month.
    ''' </summary>
    Sub Load_DataOption()
        Dim Wh$
        ' If no option is checked, Wh stays Nothing and concatenates as an empty string, so the
        ' result is the same as "all".
        If rdb_All.Checked Then
            Wh = ""
        End If
        If rdb_Cm1.Checked Then
            ' With the group option checked but no group chosen, nothing is reloaded and the grid
            ' keeps its previous rows.
            If (Trim(mcc_SelectGroup.Value & "") = "") Then Exit Sub
            If (mcc_SelectGroup.Value > 0) Then
                ' The range is numeric, for example group 2, start 5 and end 9 give " and
                ' (PNT_Person.Cmb2ID between 5 and 9) ". Val turns an empty combo into 0.
                Wh = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked Then
            ' Codes are compared as text, with single quotes doubled so a code containing a quote
            ' does not end the literal.
            Wh = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "


        End If

        Try
            ds_Table.Tables("TAM_SETService").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        ' These are persons who already have a TAP_OT_Old_Period row for the year, period and
        ' month. They are flagged ck = 1 and carry all of that row's columns, including Shift_D,
        ' BackPay and Y_.
        sqlStr = LoginTime.sqlPersonName & ", PNT_Person.TypeProcessSalary,  PNT_Person.Salary, PNT_Person.StartDate, PNT_Person.PassDate,TAP_OT_Old_Period.* ,1 as ck " & LoginTime.sqlForm & "  INNER JOIN  TAP_OT_Old_Period ON (PNT_Person.PersonID =  TAP_OT_Old_Period.PersonID and   TAP_OT_Old_Period.Y_='" & ccmYear.Value.Year & "' and  TAP_OT_Old_Period.Period_='" & Val(cboPeriod.Text) & "' and  TAP_OT_Old_Period.M_ ='" & mccMonth.Value & "')" & LoginTime.L_Wh & " " & " " & Wh & "   Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)
        gexPerson.SetDataBinding(ds_Table, "TAM_SETService")

        ' These are persons with no such row, flagged ck = 0. The NOT IN subquery excludes
        ' everyone found by the first query, so each person appears in at most one of the two
        ' results.
        sqlStr = LoginTime.sqlPersonName & " ,0 as ck, PNT_Person.TypeProcessSalary,  PNT_Person.Salary ,PNT_Person.StartDate, PNT_Person.PassDate " & " " & LoginTime.sqlForm & LoginTime.L_Wh & " " & " " & Wh & "  and PNT_Person.PersonID not in ( Select Personid from   TAP_OT_Old_Period  where   TAP_OT_Old_Period.Y_ ='" & ccmYear.Value.Year & "' and  TAP_OT_Old_Period.Period_= '" & Val(cboPeriod.Text) & "' and TAP_OT_Old_Period.M_ ='" & mccMonth.Value & "')    Order by PNT_Person.PersonCode"


        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)
        gexPerson.SetDataBinding(ds_Table, "TAM_SETService")

        Try
            ds_Table.Tables("ChkBackPay").Clear()
        Catch ex As Exception

        End Try
        ' ChkBackPay holds the existing rows for the selected year, month and period. _CalBackPay
        ' searches it per person to decide between UPDATE and INSERT.
        ds_Table = da_Table.GetDataset(ds_Table, "Select * From TAP_OT_Old_Period Where  TAP_OT_Old_Period.Y_ = '" & ccmYear.Value.Year & "' And TAP_OT_Old_Period.M_ = '" & mccMonth.Value & "' And TAP_OT_Old_Period.Period_ = " & Val(cboPeriod.Text) & "", "ChkBackPay", False)
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As New FrmSetServeice
        frm.ShowDialog()

    End Sub
    ''' <summary>
    ''' Toolbar buttons are identified by Tag. Only tags 2 and 5 change the toolbar's enabled state,
    ''' 13 closes the form, and the other tags do nothing.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1
            Case 2
                SetToolsBar(tlbMenubar, _
False, _
False, _
 False, _
True, _
True, _
False, _
False, _
False, _
False, _
False, _
False, _
False, _
True, _
"")
            Case 3
            Case 4
            Case 5
                SetToolsBar(tlbMenubar, _
             False, _
             True, _
             False, _
             False, _
             False, _
             False, _
             False, _
             False, _
             False, _
             False, _
             False, _
             False, _
            True, _
            "")

                Exit Select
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
    ''' After confirmation, shows the xgp1 and xgp2 panels while processing runs. Me.Refresh paints
    ''' them before the loop blocks the UI thread. The first Load_DataOption gives _CalBackPay
    ''' current data; the second shows the stored results.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.ข้อความ, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub
        xgp1.Visible = True
        xgp2.Visible = True
        Me.Refresh()
        Load_DataOption()
        _CalBackPay()
        Load_DataOption()
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Computes back pay for every row in TAM_SETService and writes it to TAP_OT_Old_Period. Each
    ''' person gets its own transaction, so a failure rolls back only that person and the loop
    ''' continues.
    ''' </summary>
    Private Sub _CalBackPay()
        Dim foundRows() As System.Data.DataRow
        Dim tBackPay As Double
        Dim nCount(2) As Long

        nCount(0) = 0 : nCount(1) = 0 : nCount(2) = 0

        XtraProgressBar1.BarValue = 0
        ' If TAM_SETService has never been loaded, Rows throws. The Catch loads it and exits if it
        ' is still missing.
        Try
            nCount(0) = ds_Table.Tables("TAM_SETService").Rows.Count
        Catch ex As Exception
            Load_DataOption()
            If ds_Table.Tables("TAM_SETService") Is Nothing Then Exit Sub
            nCount(0) = ds_Table.Tables("TAM_SETService").Rows.Count

        End Try

        For Each nRow As DataRow In ds_Table.Tables("TAM_SETService").Rows
            tBackPay = 0
            Try
                ' For "M", back pay is Shift_D times Salary divided by LoginTime.D_PM; Shift_D 3,
                ' Salary 15000 and D_PM 30 give 1500. For "D", it is Shift_D times Salary; 3 times
                ' 500 gives 1500. Any other type, or a null value that makes the arithmetic throw,
                ' leaves 0.
                Select Case nRow("TypeProcessSalary")
                    Case "M"
                        tBackPay = ((nRow("Shift_D") * nRow("Salary")) / LoginTime.D_PM)

                    Case "D"
                        tBackPay = (nRow("Shift_D") * nRow("Salary"))
                End Select

            Catch ex As Exception
                tBackPay = 0
            End Try
            ' Matches the person against the preloaded ChkBackPay rows rather than querying the
            ' database per person.
            foundRows = ds_Table.Tables("ChkBackPay").Select("PersonId = " & nRow("PersonID") & " And Y_ = '" & ccmYear.Value.Year & "' And M_ = '" & mccMonth.Value & "' And Period_ = " & Val(cboPeriod.Text) & " ")
            cExecute = New connExecute("")

            cExecute.BeginTransaction()

            If foundRows.Length > 0 Then
                ' Existing row: overwrites Shift_D and the rounded BackPay. The ? placeholders are
                ' positional, so parameters must be added in this order.
                cmdsqlStr = "Update TAP_OT_Old_Period Set Shift_D = ? ,BackPay = ? "
                cmdsqlStr += "  Where  PersonID=" & nRow("PersonID") & " and   Y_='" & ccmYear.Value.Year & "' and  M_='" & mccMonth.Value & "' And Period_ = " & Val(cboPeriod.Text) & " "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "F", nRow!Shift_D)
                cExecute.sqlParameter_Value("@p2", "F", CUtB(tBackPay))
            Else
                ' A person without a row is inserted only when Shift_D is non-zero. The six OT
                ' columns start at "00:00" and the other numeric columns at 0.
                If Val(nRow("Shift_D") & "") <> 0 Then
                    cmdsqlStr = " INSERT INTO TAP_OT_Old_Period( personID, Y_, M_, Period_, OT1, OT2, OT3, OT4, OT5, OT6, BackPayRemark,Shift_B ,Shift_D,SP2,SP3,SP4,BackPay) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()

                    cExecute.sqlParameter_Value("@p1", "NM", nRow("PersonID"))
                    cExecute.sqlParameter_Value("@p2", "NV", ccmYear.Value.Year)
                    cExecute.sqlParameter_Value("@p3", "NV", mccMonth.Value)
                    cExecute.sqlParameter_Value("@p4", "NV", cboPeriod.Text)

                    cExecute.sqlParameter_Value("@p5", "NV", "00:00")
                    cExecute.sqlParameter_Value("@p6", "NV", "00:00")
                    cExecute.sqlParameter_Value("@p7", "NV", "00:00")
                    cExecute.sqlParameter_Value("@p8", "NV", "00:00")
                    cExecute.sqlParameter_Value("@p9", "NV", "00:00")
                    cExecute.sqlParameter_Value("@p10", "NV", "00:00")
                    cExecute.sqlParameter_Value("@p11", "NV", nRow("BackPayRemark"))
                    cExecute.sqlParameter_Value("@p12", "F", 0)
                    cExecute.sqlParameter_Value("@p13", "F", nRow("Shift_D"))
                    cExecute.sqlParameter_Value("@p14", "F", 0)
                    cExecute.sqlParameter_Value("@p15", "F", 0)
                    cExecute.sqlParameter_Value("@p16", "F", 0)
                    cExecute.sqlParameter_Value("@p17", "F", CUtB(tBackPay))

                End If
            End If
            Try


                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()

            End Try
            ' Progress is the percentage of rows processed, truncated: row 25 of 200 gives
            ' Int(12.5) = 12. Updates stop once the bar reaches BarMax.
            nCount(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(nCount(1) / nCount(0) * 100)
                XtraProgressBar1.TextBegin = nRow("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Rounds to the nearest whole number, with halves rounding up. The fraction is scaled by 100
    ''' and compared with 50. For example, 123.49 gives 123 and 123.5 gives 124. For negatives Int
    ''' floors, so -2.3 gives N = -3 and fraction 0.7, which rounds to -2.
    ''' </summary>
    Public Function CUtB(ByVal Amount As Double) As Double
        Dim N As Double
        N = Int(Amount)
        Amount = Amount - Int(Amount)
        Amount = Amount * 100
        If (Amount >= 50) Then
            N = N + 1
        End If
        Return N
    End Function
    ''' <summary>
    ''' Passes the selected year, month text and period to FrmSenTopayroll with Case_ = 7. Nothing
    ''' opens until a month is chosen.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New FrmSenTopayroll

        If mccMonth.Text = "" Then
            Exit Sub
        Else
            frm.Y_ = ccmYear.Value
            frm.M_ = mccMonth.Text
            frm.P_ = cboPeriod.Text
            frm.Case_ = 7
            frm.Wh = ""
            frm.ShowDialog()
            frm.Dispose()
        End If

    End Sub
    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click

        If ckcomboEmp = False Then
            Application.DoEvents()

            ckcomboEmp = True

        End If
    End Sub

    ''' <summary>
    ''' Rebinds both employee combos to Rdb_IDEmp on first use only; ckcomboEmp then blocks further
    ''' rebinding.
    ''' </summary>
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        If ckcomboEmp = False Then
            Application.DoEvents()

            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True


        End If
    End Sub
    ''' <summary>
    ''' Saves edited Money_Service values to TMP_Service. gexPerson.UpdateData pushes pending grid
    ''' edits into the table first, so the ModifiedCurrent filter sees them.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        gexPerson.UpdateData()
        Dim dw As New DataView(ds_Table.Tables("TAM_SETService"))
        dw.RowStateFilter = DataViewRowState.ModifiedCurrent
        If dw.Count = 0 Then Exit Sub


        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        For i As Integer = 0 To dw.Count - 1
            ' ck1 = 1 means a TMP_Service row already exists and is updated. ck1 = 0 inserts one
            ' and sets ck1 to 1, so a later save updates instead of inserting twice.
            If dw(i)!ck1 = 1 Then

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " Update TMP_Service set Money_Service= ?  Where PersonID=" & dw(i)!PersonID & " and Y_Service= ? and M_Service= ?"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "F", dw(i)!Money_Service)
                cExecute.sqlParameter_Value("@p2", "NV", dw(i)!Y_Service)
                cExecute.sqlParameter_Value("@p3", "NV", dw(i)!M_Service)
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()

                cExecute.Commit()
                cExecute = Nothing
            End If
            If dw(i)!ck1 = 0 Then


                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " INSERT INTO TMP_Service(PersonID,Y_Service,M_Service,Money_Service,DayABS,LeaveD,Late,Beforce,Agework,Note_ ) " & " VALUES(" & dw(i)!PersonID & ",'" & ccmYear.Value.Year & "','" & mccMonth.Value & "',?,'" & "" & "','" & "" & "','" & "" & "','" & "" & "' ," & Format(0, CkDigi) & ",'" & tStrCk & "'" & " )"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "F", Format(dw(i)!Money_Service, CkDigi))
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()

                cExecute.Commit()
                cExecute = Nothing
                dw(i)!ck1 = 1

            End If
        Next
        ' Marks all rows unchanged so the next save only picks up new edits.
        ds_Table.Tables("TAM_SETService").AcceptChanges()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Load_DataOption()

    End Sub

    ''' <summary>
    ''' Copies the start employee into the end combo, making a single-person range the default.
    ''' </summary>
    Private Sub mccS_Emp_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.CloseUp
        mccE_Emp.Value = mccS_Emp.Value

    End Sub

    Private Sub mccS_Cm1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Cm1.CloseUp
        mccE_Cm1.Value = mccS_Cm1.Value

    End Sub

    ''' <summary>
    ''' Saves edited Shift_D and BackPay values from the grid to TAP_OT_Old_Period. Only rows
    ''' changed since the last AcceptChanges are processed.
    ''' </summary>
    Private Sub btnSaveBackPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveBackPay.Click
        gexPerson.UpdateData()

        Dim dr As New DataView

        dr = New DataView(ds_Table.Tables("TAM_SETService"))
        dr.RowStateFilter = DataViewRowState.ModifiedCurrent
        If dr.Count > 0 Then
            For i As Integer = 0 To dr.Count - 1
                ' A y_ value above 0 means the row came from the joined query and already has a
                ' database row. Such rows are updated only when ck = 1.
                If Val(dr(i)!y_ & "") > 0 Then
                    If Val(dr(i)!ck & "") = 1 Then
                        Try

                            cExecute = New connExecute("")


                            cExecute.BeginTransaction()
                            cmdsqlStr = "Update TAP_OT_Old_Period Set Shift_D = ? ,BackPay = ? "

                            cmdsqlStr += "  Where  PersonID=" & dr(i)!PersonID & " and   Y_='" & ccmYear.Value.Year & "' and  M_='" & mccMonth.Value & "' And Period_ = " & Val(cboPeriod.Text) & " "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.sqlParameter_Value("@p1", "F", dr(i)!Shift_D)
                            cExecute.sqlParameter_Value("@p2", "F", dr(i)!BackPay)
                            cExecute.Transaction()

                            cExecute.ExecuteNonQuery()

                            cExecute.Commit()
                        Catch ex As Exception
                            cExecute.Rollback()
                            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        cExecute = Nothing
                    End If
                Else
                    ' Rows from the second query have no y_. The database is checked again through
                    ' CkEmp, because an earlier save may already have inserted the row.
                    If Val(dr(i)!ck & "") = 0 Then



                        Try
                            ds_Table.Tables("CkEmp").Rows.Clear()
                        Catch ex As Exception

                        End Try

                        cmdsqlStr = "Select PersonID From  TAP_OT_Old_Period  "
                        cmdsqlStr += "  Where  PersonID=" & dr(i)!PersonID & " and   Y_='" & ccmYear.Value.Year & "' and  M_='" & mccMonth.Value & "' And Period_ = " & Val(cboPeriod.Text) & " "
                        da_Table.GetDataset(ds_Table, cmdsqlStr, "CkEmp", False)

                        If ds_Table.Tables("CkEmp").Rows.Count > 0 Then
                            Try
                                cExecute = New connExecute("")


                                cExecute.BeginTransaction()
                                cmdsqlStr = "Update TAP_OT_Old_Period Set Shift_D = ? ,BackPay = ? "

                                cmdsqlStr += "  Where  PersonID=" & dr(i)!PersonID & " and   Y_='" & ccmYear.Value.Year & "' and  M_='" & mccMonth.Value & "' And Period_ = " & Val(cboPeriod.Text) & " "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.sqlParameter_Value("@p1", "F", dr(i)!Shift_D)
                                cExecute.sqlParameter_Value("@p2", "F", dr(i)!BackPay)
                                cExecute.Transaction()

                                cExecute.ExecuteNonQuery()

                                cExecute.Commit()
                            Catch ex As Exception
                                cExecute.Rollback()
                                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            cExecute = Nothing
                        Else

                            Try
                                cExecute = New connExecute("")
                                cExecute.BeginTransaction()
                                cmdsqlStr = " INSERT INTO TAP_OT_Old_Period( personID, Y_, M_, Period_, OT1, OT2, OT3, OT4, OT5, OT6, Note_ ,Shift_B ,Shift_D,SP2,SP3,SP4,BackPay) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.sqlParameter_Value("@p1", "NM", dr(i)!PersonID)
                                cExecute.sqlParameter_Value("@p2", "NV", ccmYear.Value.Year)
                                cExecute.sqlParameter_Value("@p3", "NV", mccMonth.Value)
                                cExecute.sqlParameter_Value("@p4", "NV", cboPeriod.Text)

                                cExecute.sqlParameter_Value("@p5", "NV", "00:00")
                                cExecute.sqlParameter_Value("@p6", "NV", "00:00")
                                cExecute.sqlParameter_Value("@p7", "NV", "00:00")
                                cExecute.sqlParameter_Value("@p8", "NV", "00:00")
                                cExecute.sqlParameter_Value("@p9", "NV", "00:00")
                                cExecute.sqlParameter_Value("@p10", "NV", "00:00")
                                cExecute.sqlParameter_Value("@p11", "NV", "")
                                cExecute.sqlParameter_Value("@p12", "F", 0)
                                cExecute.sqlParameter_Value("@p13", "F", Val(dr(i)!Shift_D & ""))
                                cExecute.sqlParameter_Value("@p14", "F", 0)
                                cExecute.sqlParameter_Value("@p15", "F", 0)
                                cExecute.sqlParameter_Value("@p16", "F", 0)
                                cExecute.sqlParameter_Value("@p17", "F", Val(dr(i)!BackPay & ""))
                                cExecute.Transaction()

                                cExecute.ExecuteNonQuery()

                                cExecute.Commit()
                                ' After a successful insert, the grid row gets y_, M_ and ck = 1
                                ' so it is treated as an existing row from then on.
                                dr(i)("y_") = ccmYear.Value.Year
                                dr(i)("M_") = mccMonth.Value
                                dr(i)("ck") = 1
                            Catch ex As Exception
                                ' On any failure, the current row is rolled back and the loop
                                ' stops. AcceptChanges is skipped, so the unsaved rows stay
                                ' modified and are retried on the next save.
                                cExecute.Rollback()
                                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            cExecute = Nothing
                        End If
                    End If
                End If
            Next

        End If
        ds_Table.Tables("TAM_SETService").AcceptChanges()
        MsgBox("Save Complete", MsgBoxStyle.Information, "Success")

    End Sub


    ''' <summary>
    ''' Exports a copy of TAM_SETService. A DataTable can belong to only one DataSet, so adding the
    ''' form's own table to frm.ds_ would throw.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If ds_Table.Tables("TAM_SETService") Is Nothing Then Exit Sub
        Dim frm As New frmExportProcess
        frm.ds_.Tables.Add(ds_Table.Tables("TAM_SETService").Copy)
        frm.gdxExport = gexPerson
        ckTE()
        frm.Old_DaTA_ = "Export Excel"
        frm.New_DaTA_ = Me.Name
        frm.ShowDialog()
        frm.Dispose()
        ckTh()
    End Sub
End Class
