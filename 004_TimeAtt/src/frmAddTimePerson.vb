' Shows and edits one employee's clock-in/out punches for a chosen day in a Janus grid bound to
' the TAP_TimeInOut table of ds_Table. The caller sets IDEmp, NameEmp, IDcard and TDateTime before
' the form loads. The Load handler then fills the status dropdown, loads the punches and binds the
' grid. LoadData reads the card's own punches and appends punches made with spare cards that cover
' the same day. Adding starts in Button3 and is saved by SaveData when the grid raises
' RecordAdded; deleting in Button1 only flags StatusDel; both write a log entry and push changes
' through da_Table.
Imports System.Data.SqlClient
Imports TimeAtt.ModulLogFile
Imports Janus.Windows.GridEX
Public Class frmAddTimePerson
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Adapter for the first TAP_TimeInOut read, the combo data and every Update of TAP_TimeInOut,
    ''' so it carries the grid's edits back to the database.
    ''' </summary>
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Dim da_TableTmp As New Mydata(ModulClass.adoConn, "", "")
    Dim ds_Cm As New DataSet
    ''' <summary>
    ''' IDEmp is the numeric person id used for spare cards and the photo, IDcard is matched against
    ''' TAP_TimeInOut.ID_Card, and TDateTime sets the first day shown.
    ''' </summary>
    Public IDEmp As String
    Public NameEmp As String
    Public IDcard As String
    Public TDateTime As Date
    ''' <summary>
    ''' True while a new row is being added; gexTimeCard_KeyUp skips its save while this is set, and
    ''' SaveData and CancelingRowEdit set it back to False.
    ''' </summary>
    Public ckA As Boolean
    ''' <summary>
    ''' Two conditions test the same StatusDel = True: both paint the row red, one makes it bold and
    ''' the other strikes it out, so soft-deleted punches stay visible but marked.
    ''' </summary>
    Private Sub AddConditionalFormatting()
        Dim fc0 As New GridEXFormatCondition(gexTimeCard.RootTable.Columns("StatusDel"), ConditionOperator.Equal, True)
        fc0.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        fc0.FormatStyle.ForeColor = Color.Red
        gexTimeCard.RootTable.FormatConditions.Add(fc0)
        fc0 = New GridEXFormatCondition(gexTimeCard.RootTable.Columns("StatusDel"), ConditionOperator.Equal, True)
        fc0.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
        fc0.FormatStyle.ForeColor = Color.Red
        gexTimeCard.RootTable.FormatConditions.Add(fc0)
    End Sub
    Sub loadDataSelect()
        ds_Table.Clear()
        Reset()
        ' Status rows come into ds_Table under TAM_StatusInout and feed dropdown 0, which column 2
        ' uses while a row is being added.
        ds_Table = LoadTableMaster.TAM_StatusInout(ds_Table, da_TableTmp)
        gexTimeCard.DropDowns(0).DataSource = ds_Table.Tables("TAM_StatusInout")

    End Sub
    ''' <summary>
    ''' Acts only when Lang is "E": the dropdown shows DetailE and captions are fetched by index
    ''' from the label set loaded for this form's name. Otherwise the designer texts stay.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            gexTimeCard.DropDowns(0).DisplayMember = "DetailE"
            gexTimeCard.DropDowns(0).Columns(1).DataMember = "DetailE"
            LoginTime.LoadLabel(Me.Name)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 2)
            Button3.Text = LoginTime.Ck_Label(Me.Name, 3)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 4)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 5)
            gexTimeCard.Tables(0).Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 6)
            gexTimeCard.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 7)
            gexTimeCard.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 8)
            gexTimeCard.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 9)
            gexTimeCard.Tables(0).Columns(6).Caption = LoginTime.Ck_Label(Me.Name, 1)
        End If
    End Sub

    ''' <summary>
    ''' Loads the choices for the MachineNo custom editor from a table whose name is built from
    ''' LoginTime.iCm_Cost. For example, a value of 3 reads PNM_Cmb3, aliasing Cmb3Code as Code and
    ''' Cmb3NameT as Name_.
    ''' </summary>
    Sub LoadCm()
        Try
            ' On the first call the Data table does not exist yet; the empty Catch lets the load
            ' go on.
            ds_Cm.Tables("Data").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT  *, Cmb" & LoginTime.iCm_Cost & "Code as Code ,Cmb" & LoginTime.iCm_Cost & "NameT as Name_   FROM PNM_Cmb" & LoginTime.iCm_Cost & " Order by Cmb" & LoginTime.iCm_Cost & "Code  "
        ' For P336 the query drops rows whose Show_STI is set and nonzero.
        If LoginTime.TypeProcess = EmName_VB.P336_LandScap Then
            sqlStr = "SELECT  *, Cmb" & LoginTime.iCm_Cost & "Code as Code ,Cmb" & LoginTime.iCm_Cost & "NameT as Name_   FROM PNM_Cmb" & LoginTime.iCm_Cost & "   Where Show_STI is null or Show_STI=0     Order by Cmb" & LoginTime.iCm_Cost & "Code  "
        End If

        da_Table.GetDataset(ds_Cm, sqlStr, "Data", False)
        Mcc_Cm.SetDataBinding(ds_Cm, "Data")
        ' Custom edit type makes the grid raise InitCustomEdit and EndCustomEdit for MachineNo,
        ' where Mcc_Cm is used.
        gexTimeCard.Tables(0).Columns("MachineNo").EditType = Janus.Windows.GridEX.EditType.Custom
    End Sub
    ''' <summary>
    ''' LoadData runs before SetDataBindings so the grid binds to an already filled TAP_TimeInOut
    ''' table.
    ''' </summary>
    Sub frmAddTimePerson_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
            LoadCm()
        End If
        If LoginTime.TypeProcess = EmName_VB.P336_LandScap Then
            LoadCm()
        End If
        LoadLang()
        AddConditionalFormatting()
        ccbDateTime.Value = TDateTime
        Me.Text = NameEmp
        loadDataSelect()
        LoadData()
        SetDataBindings()
        PictureBox1.Image = EmpPic(IDEmp)
        ' With Type_OpenMenu = 1, rights on menu "124" apply: "A" enables adding, "D" enables
        ' deleting, and without "E" column 3 becomes read-only.
        If LoginTime.Type_OpenMenu = 1 Then
            Button3.Enabled = LoginTime.Ck_MENU_VADE("124", "A")
            Button1.Enabled = LoginTime.Ck_MENU_VADE("124", "D")
            If LoginTime.Ck_MENU_VADE("124", "E") = False Then
                gexTimeCard.Tables(0).Columns(3).EditType = Janus.Windows.GridEX.EditType.NoEdit
            End If
        End If

        ' Memo_ is shown only for process 284 and 216; process 216 also renames its caption.
        If LoginTime.TypeProcess = 284 Then
            gexTimeCard.Tables(0).Columns("Memo_").Visible = True
        End If
        If LoginTime.TypeProcess = 216 Then
            gexTimeCard.Tables(0).Columns("Memo_").Visible = True
            gexTimeCard.Tables(0).Columns("Memo_").Caption = "Vender code"
        End If
        If LoginTime.TypeProcess = EmName_VB.P336_LandScap Then
            gexTimeCard.Tables(0).Columns("MachineNo").Caption = "โครงการ"
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds TAP_TimeInOut for the selected day: first the card's own punches, then, for each
    ''' spare card the person held that day, that card's punches appended to the same table.
    ''' </summary>
    Sub LoadData()
        Dim da_Temp As New Mydata(ModulClass.adoConn, "", "")
        Dim dvGet_Tmp As New DataView
        Dim StDateQuery, EdDateQuery As Date

        ' Clearing first makes a reload replace the rows instead of adding to them; the Catch
        ' covers the first call, before the table exists.
        Try
            ds_Table.Tables("TAP_TimeInOut").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' BETWEEN with the next day as the upper bound takes punches from the start of the
        ' selected day through the start of the following day, both ends included.
        sqlStr = "select * from TAP_TimeInOut Where TAP_TimeInOut.ID_Card ='" & (IDcard & "").Replace("'", "''") & "' and (TAP_TimeInOut.DateInOut BETWEEN '" & ConvertDate(ccbDateTime.Value) & "' AND '" & ConvertDate(ccbDateTime.Value.AddDays(1)) & "') order by TAP_TimeInOut.DateInOut "
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimeInOut", False)

        Try
            ds_Table.Tables("TAP_SpareCard").Clear()
        Catch ex As Exception
        End Try

        StDateQuery = ccbDateTime.Value.Date
        EdDateQuery = ccbDateTime.Value.Date
        ' Picks the person's spare cards that are not deleted and whose Spare_DateS..Spare_DateE
        ' range overlaps the selected day.
        sqlStr = "select *  from TAP_SpareCard Where TAP_SpareCard.StatusDel =0 and TAP_SpareCard.PersonID =" & Val(IDEmp) & "  and ((TAP_SpareCard.Spare_DateS  <= '" & ConvertDate(EdDateQuery) & "' AND TAP_SpareCard.Spare_DateE>= '" & ConvertDate(StDateQuery) & "') ) "
        da_Temp.GetDataset(ds_Table, sqlStr, "TAP_SpareCard", False)
        dvGet_Tmp = New DataView(ds_Table.Tables("TAP_SpareCard"))
        ' Each card's window starts at the later of the day and Spare_DateS and ends at the
        ' earlier of the day and Spare_DateE. For example, if Spare_DateS falls at 12:00 on the
        ' selected day, punches are read from 12:00 up to the start of the next day.
        For A As Integer = 0 To dvGet_Tmp.Count - 1
            StDateQuery = ccbDateTime.Value.Date
            EdDateQuery = ccbDateTime.Value.Date
            If dvGet_Tmp(A)("Spare_DateS") > StDateQuery Then
                StDateQuery = dvGet_Tmp(A)("Spare_DateS")
            End If
            If dvGet_Tmp(A)("Spare_DateE") < EdDateQuery Then
                EdDateQuery = dvGet_Tmp(A)("Spare_DateE")
            End If
            sqlStr = "SELECT TAP_TimeInOut.* FROM  TAP_TimeInOut Where TAP_TimeInOut.ID_Card ='" & CStr(dvGet_Tmp(A)("PersonCardID") & "").Replace("'", "''") & "' and  (DateInOut BETWEEN '" & ConvertDate(StDateQuery) & "' AND '" & ConvertDate(EdDateQuery.AddDays(1)) & "')  "
            ' The rows are added to the same TAP_TimeInOut table without clearing it, so
            ' spare-card punches appear in the grid next to the card's own punches.
            da_Temp.GetDataset(ds_Table, sqlStr, "TAP_TimeInOut", False)
        Next
    End Sub
    Sub SetDataBindings()
        gexTimeCard.SetDataBinding(ds_Table, "TAP_TimeInOut")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Puts the grid into add mode. Column 2 turns into a dropdown, and the new row is prefilled
    ''' with the card id, status 2, not deleted, this machine's number and a user,timestamp stamp.
    ''' The cursor then goes to column 1 so the time is entered first.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        gexTimeCard.RootTable.Columns(2).EditType = Janus.Windows.GridEX.EditType.DropDownList
        ckA = True
        gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexTimeCard.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexTimeCard.MoveToNewRecord()
        gexTimeCard.SetValue("ID_Card", IDcard)
        gexTimeCard.SetValue("ID_SInOut", 2)
        gexTimeCard.SetValue("StatusDel", False)
        gexTimeCard.SetValue("MachineNo", LoginTime.Number_Machine & "")
        gexTimeCard.SetValue("UserChange", LoginTime.L_User & "," & Now)
        gexTimeCard.CurrentColumn = gexTimeCard.RootTable.Columns(1)
        gexTimeCard.Focus()
        ' Column 3 becomes editable for the row being added, even where the missing "E" right made
        ' it read-only at load.
        If Button3.Enabled = True Then
            gexTimeCard.Tables(0).Columns(3).EditType = Janus.Windows.GridEX.EditType.TextBox
        End If
    End Sub

    ''' <summary>
    ''' Soft delete after confirmation. UpdateData commits any pending cell edit, then the current
    ''' row is flagged in StatusDel, stamped in UserChange and saved. A position below zero means
    ''' there is no current row, so nothing happens.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            gexTimeCard.UpdateData()
            If Me.BindingContext(ds_Table, "TAP_TimeInOut").Position < 0 Then
                Exit Sub
            End If
            ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position)("StatusDel") = True
            ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position)("UserChange") = LoginTime.L_User & "," & Now
            da_Table.Update(ds_Table, "TAP_TimeInOut")

            ' The log takes the punch time as the old value and the employee name as the new
            ' value, with the name's first space-separated word as the last argument.
            Old_DaTA = ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position)("DateInOut")
            New_DaTA = NameEmp & ""
            Dim Words As String()
            Try
                Words = New_DaTA.Split(" "c)
            Catch ex As Exception

            End Try
            UpdateLogfile("ลบเวลา", Old_DaTA, New_DaTA, Words(0))

            gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexTimeCard.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        End If
    End Sub


    ''' <summary>
    ''' Runs from RecordAdded. Only the hour and minute of the entered time are kept, and they are
    ''' moved onto the selected day. For example, 08:15:40 entered on any day becomes 08:15:00 on
    ''' the day in ccbDateTime.
    ''' </summary>
    Private Sub SaveData()
        Dim Times As Date
        gexTimeCard.UpdateData()
        Times = ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position)("DateInOut")
        Times = New Date(ccbDateTime.Value.Year, ccbDateTime.Value.Month, ccbDateTime.Value.Day, Val(Times.Hour), Val(Times.Minute), 0)
        ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position)("DateInOut") = Times
        ' DateI keeps the date part only, alongside the full DateInOut.
        ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position)("DateI") = Times.Date
        ' During an add, a row left at status 1 is stored as status 2.
        If ckA = True And ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position)("ID_SInOut") = 1 Then
            ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position)("ID_SInOut") = 2
        End If

        Old_DaTA = Times
        New_DaTA = NameEmp & ""
        Dim Words As String()
        Try
            Words = New_DaTA.Split(" "c)
        Catch ex As Exception
        End Try
        ' The log entry is written before the row is sent to the database.
        UpdateLogfile("เพิ่มเวลา", Old_DaTA, New_DaTA, Words(0))
        da_Table.Update(ds_Table, "TAP_TimeInOut")
        gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexTimeCard.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        ' Reloads so the grid shows what is stored, including spare-card punches, then puts back
        ' the read-only state that CancelingRowEdit also restores.
        LoadData()
        gexTimeCard.MoveFirst()
        ckA = True
        gexTimeCard.RootTable.Columns(2).EditType = Janus.Windows.GridEX.EditType.NoEdit
        If LoginTime.Type_OpenMenu = 1 AndAlso LoginTime.Ck_MENU_VADE("124", "E") = False Then
            gexTimeCard.Tables(0).Columns(3).EditType = Janus.Windows.GridEX.EditType.NoEdit
        End If
        ckA = False

    End Sub

    ''' <summary>
    ''' Refuses to add the row while DateInOut is blank and sends focus back to the time column.
    ''' </summary>
    Private Sub gexTimeCard_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexTimeCard.AddingRecord
        If Trim(gexTimeCard.GetValue("DateInOut") & "") = "" Then
            gexTimeCard.CurrentColumn = gexTimeCard.RootTable.Columns(1)
            gexTimeCard.Focus()
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Leaving a new row unsaved ends add mode in the same way as the end of SaveData, and clears
    ''' ckA.
    ''' </summary>
    Private Sub gexTimeCard_CancelingRowEdit(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionCancelEventArgs) Handles gexTimeCard.CancelingRowEdit
        gexTimeCard.MoveFirst()
        gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexTimeCard.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexTimeCard.RootTable.Columns(2).EditType = Janus.Windows.GridEX.EditType.NoEdit
        If LoginTime.Type_OpenMenu = 1 AndAlso LoginTime.Ck_MENU_VADE("124", "E") = False Then
            gexTimeCard.Tables(0).Columns(3).EditType = Janus.Windows.GridEX.EditType.NoEdit
        End If
        ckA = False
    End Sub


    ''' <summary>
    ''' For P275 and P336 alike, a non-empty combo text goes into AddMemo. If the chosen row has
    ''' ManchineNoforWorkCenter, its first comma-separated entry becomes MachineNo (for example
    ''' "M1,M2" gives "M1"); otherwise the combo text is used. An empty combo text leaves the cell
    ''' unchanged.
    ''' </summary>
    Private Sub gexTimeCard_EndCustomEdit(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.EndCustomEditEventArgs) Handles gexTimeCard.EndCustomEdit
        Select Case e.Column.Key
            Case "MachineNo"
                If LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
                    If Mcc_Cm.Text.Trim = "" Then
                        Exit Sub
                    End If
                    gexTimeCard.SetValue("AddMemo", Mcc_Cm.Text.Trim)
                    Try
                        Dim aW As String = (Mcc_Cm.DropDownList.GetValue("ManchineNoforWorkCenter")) & ""
                        If aW = "" Then
                            gexTimeCard.SetValue("MachineNo", Mcc_Cm.Text.Trim)
                        Else
                            Dim Words As String() = Split(aW, ",")
                            gexTimeCard.SetValue("MachineNo", Words(0))
                        End If
                    Catch ex As Exception
                    End Try
                    gexTimeCard.Refresh()
                    ' Clearing the combo keeps the last choice from being written again on the
                    ' next edit.
                    Mcc_Cm.Text = ""
                End If
                If LoginTime.TypeProcess = EmName_VB.P336_LandScap Then
                    If Mcc_Cm.Text.Trim = "" Then
                        Exit Sub
                    End If
                    gexTimeCard.SetValue("AddMemo", Mcc_Cm.Text.Trim)
                    Try
                        Dim aW As String = Mcc_Cm.DropDownList.GetValue("ManchineNoforWorkCenter") & ""
                        If aW = "" Then
                            gexTimeCard.SetValue("MachineNo", Mcc_Cm.Text.Trim)
                        Else
                            Dim Words As String() = Split(aW, ",")
                            gexTimeCard.SetValue("MachineNo", Words(0))
                        End If


                    Catch ex As Exception
                    End Try
                    gexTimeCard.Refresh()
                    Mcc_Cm.Text = ""

                End If

            Case Else
        End Select


    End Sub

    Private Sub gexTimeCard_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTimeCard.FormattingRow


    End Sub

    ''' <summary>
    ''' Mcc_Cm is the editor only for these two process types; for any other process the grid keeps
    ''' its own editor for MachineNo.
    ''' </summary>
    Private Sub gexTimeCard_InitCustomEdit(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.InitCustomEditEventArgs) Handles gexTimeCard.InitCustomEdit
        Select Case e.Column.Key
            Case "MachineNo"
                If LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
                    Mcc_Cm.Visible = True
                    e.EditControl = Mcc_Cm
                End If
                If LoginTime.TypeProcess = EmName_VB.P336_LandScap Then
                    Mcc_Cm.Visible = True
                    e.EditControl = Mcc_Cm
                End If
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Enter commits and saves edits to existing rows. While ckA is set, it does nothing, so new
    ''' rows are saved only through RecordAdded and SaveData.
    ''' </summary>
    Private Sub gexTimeCard_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexTimeCard.KeyUp
        If (e.KeyCode = Keys.Enter Or e.KeyValue = 13) And ckA = False Then
            gexTimeCard.UpdateData()
            da_Table.Update(ds_Table, "TAP_TimeInOut")
        End If
    End Sub

    ''' <summary>
    ''' Only rows that have a Coordinate open the mobile page, with the row id and the company id in
    ''' the query string; Process.Start passes the URL to the system's default handler.
    ''' </summary>
    Private Sub gexTimeCard_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexTimeCard.LinkClicked
        If Trim(gexTimeCard.GetValue("Coordinate") & "") <> "" Then
            Dim MobileUrl As String = LoginTime.Url_Mobile & "?id=" & gexTimeCard.GetValue("ID_TimeInOut") & "&cid=" & LoginTime.ID_Company

            Process.Start(MobileUrl)
        End If


    End Sub

    Private Sub gexTimeCard_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexTimeCard.RecordAdded
        SaveData()
    End Sub

    ''' <summary>
    ''' After any row update, add mode is turned off and the grid goes back to its first row.
    ''' </summary>
    Private Sub gexTimeCard_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexTimeCard.RecordUpdated
        gexTimeCard.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False

        gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexTimeCard.MoveFirst()

    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    Private Sub ccbDateTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccbDateTime.Click

    End Sub

    ''' <summary>
    ''' Choosing a new day reloads the punches, and rows added afterwards take their date from this
    ''' value in SaveData.
    ''' </summary>
    Private Sub ccbDateTime_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccbDateTime.CloseUp
        LoadData()
    End Sub
End Class
