' Lets a user browse runs stored in TAP_DiligentEvtelor, filter the person grid, save edits and
' open a payroll transfer. LoadNavigation fills GridEX1 with the company's distinct year, month
' and period runs. Picking a run goes through CkloadData, which copies it into ccmYear, mccMonth
' and ccmPeriod and then calls Load_DataOption to refill gexPerson. The radio buttons and range
' combos add a group-column or person-code range to that query, and setOptinClick must run once to
' attach their shared handlers. Button4 writes edited B_Diligent values back row by row, and
' Button3 opens FrmSenTopayroll for the chosen run.
Imports System.Data.SqlClient

Partial Public Class frmDiliEvtelor
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frmSetGroupDiligent
        frm.ShowDialog()
    End Sub

    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call CkloadData()
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Builds the same range clause as Load_DataOption, starting with " and " so it can be appended
    ''' to a WHERE. With the All option it returns an empty string, and with a blank group it leaves
    ''' the function early and returns Nothing.
    ''' </summary>
    Public Function WH_() As String
        Dim strWH As String = ""
        If rdb_All.Checked = True Then
            strWH = ""
        End If
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then Exit Function
            If mcc_SelectGroup.Value > 0 Then
                ' Val turns a blank combo into 0; for example, group 3 with range 10 to 25 gives "
                ' and (PNT_Person.Cmb3ID between 10 and 25) ".
                strWH = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If

        End If
        If rdb_IDEmp.Checked = True Then
            ' Apostrophes are doubled so that a code like O'Neil becomes O''Neil and stays inside
            ' the SQL literal.
            strWH = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If

        Return strWH
    End Function

    ''' <summary>
    ''' Picking a group switches to the group filter and rebinds both range combos to the ds_Table
    ''' table "CM" plus the group number, such as "CM2". The old text and bindings are cleared first
    ''' so no value from the previous list remains. It does not reload the grid.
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
    Public Sub LoadConfig()


    End Sub

    Private Sub ccmPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Call Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Call Load_DataOption()
    End Sub
    Public Function Cal_Sp(ByVal C_No As Integer) As Integer

    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New FrmSenTopayroll
        ' The month and period must both be set, and the year is always taken from ccmYear.
        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub
        frm.Y_ = ccmYear.Value
        frm.M_ = mccMonth.Text
        frm.P_ = ccmPeriod.Text


        frm.Case_ = 12
        frm.ShowDialog()

    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Call Load_DataOption()
    End Sub

    Private Sub GridEX1_SelectionChanged1(ByVal sender As Object, ByVal e As EventArgs) Handles GridEX1.SelectionChanged
        Call CkloadData()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Dim frm As New frmSetGroupDiligent
        frm.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Save Data
        Dim iCount As Integer
        ' Pushes any pending grid edit into ds_Table so the modified-row view below can see it.
        gexPerson.UpdateData()
        Dim dv As New DataView(ds_Table.Tables("TAP_DiligentEvtelor"))
        ' Only rows changed since the last AcceptChanges are counted, so with no edits the method
        ' returns without prompting.
        dv.RowStateFilter = DataViewRowState.ModifiedCurrent
        If dv.Count = 0 Then Exit Sub
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub


        For iCount = 0 To dv.Count - 1
            ' Only rows with ck = 1 are written, and the load query sets ck to 1 for every row.
            If dv.Item(iCount)("ck") = 1 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The new value goes in through the ? placeholder, while the key columns are
                ' concatenated in from the row as numbers.
                cmdsqlStr = " Update TAP_DiligentEvtelor  set   B_Diligent=?  " _
                            & " Where    Y_ =" & dv.Item(iCount)("Y_") _
                            & "  and    P_  =" & dv.Item(iCount)("P_") _
                            & "  and    M_  =" & dv.Item(iCount)("M_") _
                            & "   and      PersonID=" & dv.Item(iCount)("PersonID")

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' Binds the row's B_Diligent to the placeholder under the name "@p1" with type
                ' code "I".
                cExecute.sqlParameter_Value("@p1", "I", dv.Item(iCount)("B_Diligent"))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                ' Each row is committed on its own before the next one starts, so rows already
                ' written stay written if a later row stops the loop.
                cExecute.Commit()
                cExecute = Nothing
            End If
        Next

        ' Resets the row states so that the next save sees only new edits.
        ds_Table.Tables("TAP_DiligentEvtelor").AcceptChanges()

        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' The shared handlers are attached only here, and calling this again would attach them again,
    ''' so each click would reload once more.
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

    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        ' Uses the control's Name to tell which range changed and selects its radio button, so the
        ' reload uses that filter.
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()
    End Sub

    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Reloads the stored results (TAP_DiligentEvtelor) of the chosen year, month and period for
    ''' the people in scope, as on the sibling allowance screen.
    ''' </summary>
    Sub Load_DataOption()
        Dim stt As String = ""
        If rdb_Cm1.Checked Then
            ' Unlike WH_, it trims the group text first and leaves without reloading when it is
            ' blank.
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                stt = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            stt = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ' Tables returns Nothing if the table is not loaded yet, and the Catch swallows the
        ' resulting error on the first load.
        Try
            ds_Table.Tables("TAP_DiligentEvtelor").Clear()
            ' Closes any files opened through the VB FileOpen functions.
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' Joins each person to their stored result for one run and adds a constant ck column for
        ' the save check. For example, period "2", month 5 and a date in ccmYear give P_ = 2, M_ =
        ' 5 and Y_ equal to that date's year. The login's base WHERE is followed by the range
        ' clause.
        sqlStr = M_Declared.LoginTime.sqlPersonName & ",PNT_Person.StartDate, PNT_Person.PassDate,TAP_DiligentEvtelor.*  ,1 as ck  " & _
                 M_Declared.LoginTime.sqlForm & _
                 "  INNER JOIN  TAP_DiligentEvtelor ON (PNT_Person.PersonID =  TAP_DiligentEvtelor.PersonID and   TAP_DiligentEvtelor.P_ =" & Val(ccmPeriod.Text & "") & " and   TAP_DiligentEvtelor.Y_=" & ccmYear.Value.Year & " and TAP_DiligentEvtelor.M_ =" & Val(mccMonth.Value & "") & ")   " & _
                 M_Declared.LoginTime.L_Wh & "  " & stt & "  Order by PNT_Person.PersonCode "
        da_.GetDataset(ds_Table, sqlStr, "TAP_DiligentEvtelor", False)
        gexPerson.SetDataBinding(ds_Table, "TAP_DiligentEvtelor")
    End Sub

    ''' <summary>
    ''' Lists the year, month and period runs that have stored results, latest year first.
    ''' </summary>
    Sub LoadNavigation()
        GridEX1.DataSource = Nothing
        ds_Navigation.Clear()
        FileSystem.Reset()
        ' Lists each distinct run only once, limited to people in the logged-in company, with the
        ' latest year first and then month and period in ascending order.
        sqlStr = "SELECT DISTINCT TAP_DiligentEvtelor.Y_, TAP_DiligentEvtelor.M_, TAP_DiligentEvtelor.P_ FROM TAP_DiligentEvtelor INNER JOIN PNT_Person ON PNT_Person.PersonID = TAP_DiligentEvtelor.PersonID Where PNT_Person.CompanyID=" & M_Declared.LoginTime.ID_Company & "  order by Y_ Desc, M_ , P_  "
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        ' Shows how many runs were found in the status bar.
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count
        GridEX1.SetDataBinding(ds_Navigation, "Navigation")
    End Sub

    ''' <summary>
    ''' Puts the picked run into the year, month and period boxes and shows its results.
    ''' </summary>
    Sub CkloadData()
        ' Without this guard, Current would fail when there are no runs to read.
        If ds_Navigation.Tables("Navigation") Is Nothing OrElse ds_Navigation.Tables("Navigation").Rows.Count = 0 Then Exit Sub
        ' Reads the row that the navigation grid has selected through the form's binding for the
        ' same table.
        Dim drv As DataRowView = BindingContext(ds_Navigation, "Navigation").Current
        ' Y_ is stored as a number, but ccmYear holds a date, so it is wrapped as January 1 of
        ' that year.
        ccmYear.Value = New Date(CInt(drv("Y_")), 1, 1)
        mccMonth.Value = drv("M_")
        ccmPeriod.Text = drv("P_") & ""
        ' Reloads once all three run values are set.
        Load_DataOption()
    End Sub
End Class
