' Shows the clock-in/out records for one employee's cards (up to three) in a grid, and lets the
' user add a punch or mark one as deleted. On load, the form reads the employee's card numbers
' from Tmp_CarRATE, then loads the newest 200 TAP_TimeInOut rows for those cards and binds them to
' the grid. Button3 opens a new grid row with defaults. When the grid commits it, RecordAdded runs
' SaveData, which moves the time onto the picker's date, logs it, writes to the database and
' reloads. The shared ckA flag marks add mode, so Enter-key saves and add-time status rules act
' only in the right mode.
Imports Janus.Windows.GridEX.EditControls
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports System.ComponentModel

Public Class frmckTimeCar
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Holds the status lookup, the card row and the time rows together, so clearing it in
    ''' loadDataSelect wipes all three.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_TableTmp As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Set by the caller before the form loads; Val turns a non-numeric value into 0, which matches
    ''' no person.
    ''' </summary>
    Public IDEmp As String
    Public NameEmp As String
    ''' <summary>
    ''' True only while a new row is being entered; SaveData and the Enter-key handler branch on it.
    ''' </summary>
    Public ckA As Boolean

    ''' <summary>
    ''' Card numbers from the first Tmp_CarRATE row; they stay empty strings when the person has no
    ''' row, so LoadData then matches ID_Card = ''.
    ''' </summary>
    Dim Car_1 As String
    Dim Car_2 As String
    Dim Car_3 As String
    ''' <summary>
    ''' Both conditions test StatusDel = True, so rows flagged as deleted stay visible but show red,
    ''' bold and struck through; the StatusDel column must already exist in the grid's root table.
    ''' </summary>
    Private Sub AddConditionalFormatting()
        Dim fc As GridEXFormatCondition

        ' First condition.
        fc = New GridEXFormatCondition(gexTimeCard.RootTable.Columns("StatusDel"), ConditionOperator.Equal, True)
        fc.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        fc.FormatStyle.ForeColor = Color.Red
        gexTimeCard.RootTable.FormatConditions.Add(fc)
        ' Second condition.
        fc = New GridEXFormatCondition(gexTimeCard.RootTable.Columns("StatusDel"), ConditionOperator.Equal, True)
        fc.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
        fc.FormatStyle.ForeColor = Color.Red
        gexTimeCard.RootTable.FormatConditions.Add(fc)

        Dim MyCaption() As String

    End Sub
    Sub loadDataSelect()
        ' Clears every table in the shared dataset, which is why the form load calls this before
        ' reading the card row.
        ds_Table.Clear()

        Reset()
        ds_Table = LoadTableMaster.TAM_StatusInout(ds_Table, da_TableTmp)
        gexTimeCard.DropDowns(0).DataSource = ds_Table.Tables("TAM_StatusInout")
        Dim r As Integer

    End Sub
    Sub LoadLang()
        ' Captions are replaced only for language "E"; otherwise the designer captions stay, and
        ' label index 1 goes to grid column 6.
        If Lang = "E" Then
            gexTimeCard.DropDowns(0).DisplayMember = "DetailE"
            gexTimeCard.DropDowns(0).Columns(1).DataMember = "DetailE"
            M_Declared.LoginTime.LoadLabel(Me.Name)

            Label1.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 2)
            Button3.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 3)
            Button1.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 4)
            Button2.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 5)

            gexTimeCard.Tables(0).Columns(0).Caption = M_Declared.LoginTime.Ck_Label(Me.Name, 6)
            gexTimeCard.Tables(0).Columns(1).Caption = M_Declared.LoginTime.Ck_Label(Me.Name, 7)
            gexTimeCard.Tables(0).Columns(2).Caption = M_Declared.LoginTime.Ck_Label(Me.Name, 8)
            gexTimeCard.Tables(0).Columns(3).Caption = M_Declared.LoginTime.Ck_Label(Me.Name, 9)
            gexTimeCard.Tables(0).Columns(6).Caption = M_Declared.LoginTime.Ck_Label(Me.Name, 1)

        End If
    End Sub

    Private Sub frmckTimeCar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ccbDateTime.Value = Now
        LoadLang()

        AddConditionalFormatting()

        ' Must run before the Tmp_CarRATE query, because it clears the dataset that query fills.
        loadDataSelect()
        Try
            ' On first load the table does not exist yet, so the error is swallowed on purpose.
            ds_Table.Tables("Tmp_CarRATE").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT  * from   Tmp_CarRATE  Where  PersonID =" & Val(IDEmp)
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_CarRATE", False)

        ' Only the first matching row is used, even if several exist.
        If ds_Table.Tables("Tmp_CarRATE").Rows.Count > 0 Then
            Car_1 = ds_Table.Tables("Tmp_CarRATE").Rows(0)("Car_1") & ""
            Car_2 = ds_Table.Tables("Tmp_CarRATE").Rows(0)("Car_2") & ""
            Car_3 = ds_Table.Tables("Tmp_CarRATE").Rows(0)("Car_3") & ""
        Else
            Car_1 = ""
            Car_2 = ""
            Car_3 = ""
        End If

        ' Blank card slots are skipped, so with Car_1 = "A12", Car_2 = " " and Car_3 = "" the
        ' combo lists only "A12".
        If Car_1.Trim <> "" Then
            ComboBox1.Items.Add(Car_1)
        End If
        If Car_2.Trim <> "" Then
            ComboBox1.Items.Add(Car_2)
        End If
        If Car_3.Trim <> "" Then
            ComboBox1.Items.Add(Car_3)
        End If


        ' Appends to the current caption, so each card list is added after the existing title.
        Text = Text & " = " & Car_1 & " / " & Car_2 & " / " & Car_3

        LoadData()

        ' Binding must follow LoadData, so the TAP_TimeInOut table exists in the dataset.
        SetDataBindings()
        PictureBox1.Image = EmpPic(IDEmp)
    End Sub
    Sub LoadData()
        Dim da_TableLoad As New Mydata(adoConn, "", "")

        Dim dvSource As New DataView
        Dim t As Integer
        Dim DateInOutO(2) As DateTime
        Try
            ' The first call fails because the table is missing, and that error is ignored.
            ds_Table.Tables("TAP_TimeInOut").Clear()

            Reset()
        Catch ex As Exception

        End Try


        ' Doubling single quotes keeps card numbers that contain an apostrophe inside the SQL
        ' literal; the query does not filter by the picker date and returns the newest 200 rows
        ' across all three cards.
        sqlStr = "select top 200 * from TAP_TimeInOut Where (TAP_TimeInOut.ID_Card ='" & Replace(Car_1, "'", "''") & "' or TAP_TimeInOut.ID_Card ='" & Replace(Car_2, "'", "''") & "' or TAP_TimeInOut.ID_Card ='" & Replace(Car_3, "'", "''") & "'  )  order by TAP_TimeInOut.DateInOut Desc  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimeInOut", False)




    End Sub
    Sub SetDataBindings()
        gexTimeCard.SetDataBinding(ds_Table, "TAP_TimeInOut")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()

    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim datetimeNow As DateTime
        ' A card must be chosen, since it becomes the new row's ID_Card.
        If ComboBox1.Text.Trim = "" Then Exit Sub

        ' Column 2 is locked while adding and unlocked again in SaveData or CancelingRowEdit.
        gexTimeCard.RootTable.Columns(2).EditType = EditType.NoEdit
        ckA = True
        gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexTimeCard.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexTimeCard.MoveToNewRecord()
        gexTimeCard.SetValue("DateI", ccbDateTime.Value.Date)
        gexTimeCard.SetValue("ID_Card", ComboBox1.Text.Trim)
        ' New rows start with status 2; the user still types the time in column 1.
        gexTimeCard.SetValue("ID_SInOut", 2)
        gexTimeCard.SetValue("StatusDel", False)
        gexTimeCard.SetValue("MachineNo", M_Declared.LoginTime.Number_Machine & "")
        gexTimeCard.SetValue("UserChange", M_Declared.LoginTime.L_User & "," & Now)

        gexTimeCard.CurrentColumn = gexTimeCard.RootTable.Columns(1)
        gexTimeCard.Focus()
        gexTimeCard.Tables(0).Columns("DateInOut").EditType = EditType.CalendarCombo

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then

            ' Commits any pending grid edit first, so the bound position points at a real row.
            gexTimeCard.UpdateData()
            If Me.BindingContext(ds_Table, "TAP_TimeInOut").Position < 0 Then Exit Sub
            ' The row is only flagged, not removed, so it stays listed and the format conditions
            ' strike it through.
            ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position())("StatusDel") = True
            ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position())("UserChange") = M_Declared.LoginTime.L_User & "," & Now
            da_Table.Update(ds_Table, "TAP_TimeInOut")

            Dim T() As String
            Old_DaTA = ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position())("DateInOut")
            New_DaTA = NameEmp & ""
            Try
                ' Only the first space-separated word of NameEmp is passed to the log; an empty
                ' name gives one empty token.
                T = New_DaTA.Split(" ")
            Catch ex As Exception

            End Try

            ' The log gets a fixed action label, the row's DateInOut as the old value and the
            ' employee name as the new value.
            UpdateLogfile("ลบเวลา", Old_DaTA, New_DaTA, T(0))

            gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexTimeCard.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        End If
    End Sub
    Private Sub SaveData()
        gexTimeCard.UpdateData()
        Dim dd As DateTime
        Dim T() As String
        ' Keeps the hour and minute the user typed but takes the day from the picker and zeroes
        ' the seconds, e.g. 08:37:45 typed on another day becomes the picker's day at 08:37:00.
        dd = CDate(ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position())("DateInOut"))
        dd = New DateTime(ccbDateTime.Value.Year, ccbDateTime.Value.Month, ccbDateTime.Value.Day, Val(dd.Hour), Val(dd.Minute), 0)
        ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position())("DateInOut") = dd

        ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position())("DateI") = dd.Date
        ' In add mode a status of 1 is forced to 2; And evaluates both sides, so the row lookup
        ' runs even when ckA is False.
        If ckA And ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position())("ID_SInOut") = 1 Then
            ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position())("ID_SInOut") = 2
        End If

        Old_DaTA = dd
        New_DaTA = NameEmp & ""
        Try
            T = New_DaTA.Split(" ")
        Catch ex As Exception

        End Try

        ' The log entry is written before the database update.
        UpdateLogfile("เพิ่มเวลา", Old_DaTA, New_DaTA, T(0))

        da_Table.Update(ds_Table, "TAP_TimeInOut")

        gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexTimeCard.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False

        ' Reloads so the grid shows the saved row in database order, newest first.
        LoadData()
        gexTimeCard.MoveFirst()
        ckA = True
        gexTimeCard.RootTable.Columns(2).EditType = EditType.Default
        ' Ends with add mode off and column 2 editable again.
        ckA = False
    End Sub

    Private Sub gexTimeCard_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexTimeCard.AddingRecord
        ' Cancels the add while DateInOut is blank and returns focus to the time column, so no row
        ' without a time reaches SaveData.
        If Trim(gexTimeCard.GetValue("DateInOut") & "") = "" Then gexTimeCard.CurrentColumn = gexTimeCard.RootTable.Columns(1) : gexTimeCard.Focus() : e.Cancel = True
    End Sub
    Private Sub gexTimeCard_CancelingRowEdit(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionCancelEventArgs) Handles gexTimeCard.CancelingRowEdit
        ' Abandoning a new row restores the same non-add state that SaveData leaves.
        gexTimeCard.MoveFirst()

        gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexTimeCard.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexTimeCard.RootTable.Columns(2).EditType = EditType.Default
        ckA = False
    End Sub

    Private Sub gexTimeCard_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexTimeCard.KeyUp
        ' Pressing Enter on an existing row writes edits straight to the database; in add mode
        ' this is skipped, because RecordAdded saves through SaveData.
        If (e.KeyCode = Keys.Enter Or e.KeyValue = 13) And ckA = False Then
            gexTimeCard.UpdateData()
            da_Table.Update(ds_Table, "TAP_TimeInOut")
        End If
    End Sub
    Private Sub gexTimeCard_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexTimeCard.RecordAdded
        SaveData()
    End Sub

    Private Sub gexTimeCard_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexTimeCard.RecordUpdated
        gexTimeCard.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False

        gexTimeCard.MoveFirst()
    End Sub
    ''' <summary>
    ''' Reloads from the database; since the query ignores the date, the picker date only affects
    ''' how SaveData stamps new rows.
    ''' </summary>
    Private Sub ccbDateTime_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDateTime.CloseUp
        LoadData()
    End Sub
End Class
