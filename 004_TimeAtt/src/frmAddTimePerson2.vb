Imports System.Data
Imports STD_1
Imports System.Data.SqlClient
Imports MoveOne
Imports Janus.Windows.GridEX

Public Class frmAddTimePerson2

    ''' <summary>
    ''' Shared by every load in the form; loadDataSelect and the status combo in the Load handler
    ''' read from it through different table names.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Holds every table the form uses: TAM_StatusInout, TAM_StatusInoutM, TAP_TimeInOut and
    ''' TAP_SpareCard. The grid binds to TAP_TimeInOut in this set, so clearing or refilling it
    ''' changes what the grid shows.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Only loadDataSelect uses this field, because LoadData declares its own local adapter with
    ''' the same name.
    ''' </summary>
    Dim da_TableTmp As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' The caller sets these before the form is shown. Load reads IDEmp, NameEmp and TDateTime, and
    ''' LoadData queries by IDcard.
    ''' </summary>
    Public IDEmp, NameEmp, IDcard As String
    Public TDateTime As Date
    ''' <summary>
    ''' When True, an Enter edit on a row whose ID_SInOut is 1 changes it to 2. It is set to True
    ''' after the first save from the grid.
    ''' </summary>
    Public ckA As Boolean
    ''' <summary>
    ''' Adds two conditions on the same StatusDel = True test, so rows flagged as deleted show bold,
    ''' red and struck through.
    ''' </summary>
    Private Sub AddConditionalFormatting()
        Dim StatusDel As GridEXFormatCondition = New GridEXFormatCondition(Me.gexTimeCard.RootTable.Columns("StatusDel"), ConditionOperator.Equal, True)
        StatusDel.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        StatusDel.FormatStyle.ForeColor = Color.Red
        gexTimeCard.RootTable.FormatConditions.Add(StatusDel)

        Dim StatusDel2 As GridEXFormatCondition = New GridEXFormatCondition(Me.gexTimeCard.RootTable.Columns("StatusDel"), ConditionOperator.Equal, True)
        StatusDel2.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
        StatusDel2.FormatStyle.ForeColor = Color.Red
        gexTimeCard.RootTable.FormatConditions.Add(StatusDel2)
    End Sub
    Public Sub loadDataSelect()
        ' Clearing the whole DataSet empties every table in it, so this must run before LoadData,
        ' as in the Load handler, or it would wipe the punches just loaded.
        ds_Table.Clear()

        Reset()
        ds_Table = LoadTableMaster.TAM_StatusInout(ds_Table, da_TableTmp)
        gexTimeCard.DropDowns(0).DataSource = ds_Table.Tables("TAM_StatusInout")

    End Sub
    Sub LoadLang()
        ' Only English switches the captions and the dropdown display column. Any other value
        ' keeps the designer defaults.
        If Lang = "E" Then
            'doc lang file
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
    Private Sub frmAddTimePerson2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadLang()

        AddConditionalFormatting()
        ' Must be set before LoadData, because LoadData builds its date window from
        ' ccbDateTime.Value.
        ccbDateTime.Value = TDateTime
        Me.Text = NameEmp
        Call loadDataSelect()
        Call LoadData()

        Call SetDataBindings()
        PictureBox1.Image = EmpPic(IDEmp)

        ' Permission checks apply only in this menu mode. The A, D and E flags for menu 124 gate
        ' adding, deleting and editing column 3.
        If LoginTime.Type_OpenMenu = 1 Then
            Button3.Enabled = LoginTime.Ck_MENU_VADE("124", "A")
            Button1.Enabled = LoginTime.Ck_MENU_VADE("124", "D")
            If LoginTime.Ck_MENU_VADE("124", "E") = False Then
                gexTimeCard.Tables(0).Columns(3).EditType = Janus.Windows.GridEX.EditType.NoEdit
            End If
        End If

        ' On first load the table does not exist yet, so Tables returns Nothing and the Clear
        ' fails. The empty Catch lets the load go on.
        Try
            ds_Table.Tables("TAM_StatusInoutM").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Statuses 1 and 2 are kept out of the manual-entry combo whose value Data_SaveTime
        ' stores.
        sqlStr = "select *  from TAM_StatusInout   Where TAM_StatusInout.ID_SInout not in (1,2)"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_StatusInoutM", False)

        Me.mcc_StatusInout.SetDataBinding(ds_Table, "TAM_StatusInoutM")
    End Sub
    Public Sub LoadData()
        Dim dtp(2) As Date
        Dim da_TableTmp As New Mydata(adoConn, "", "")
        Dim dv As New DataView

        Try
            ds_Table.Tables("TAP_TimeInOut").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' Quotes in the card ID are doubled before being joined into the SQL. The window runs from
        ' the selected value to one day later.
        sqlStr = "select * from TAP_TimeInOut Where TAP_TimeInOut.ID_Card ='" & Replace(IDcard & "", "'", "''") & "' and (TAP_TimeInOut.DateInOut BETWEEN '" & ConvertDate(ccbDateTime.Value) & "' AND '" & ConvertDate(ccbDateTime.Value.AddDays(1)) & "') order by TAP_TimeInOut.DateInOut "
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimeInOut", False)


        Try
            ds_Table.Tables("TAP_SpareCard").Clear()
        Catch ex As Exception
        End Try
        dtp(1) = ccbDateTime.Value.Date
        dtp(2) = ccbDateTime.Value.Date
        ' Finds active spare cards for this person whose date range overlaps the selected day.
        sqlStr = "select *  from TAP_SpareCard Where TAP_SpareCard.StatusDel =0 and TAP_SpareCard.PersonID =" & Val(IDEmp) & "  and ((TAP_SpareCard.Spare_DateS  <= '" & ConvertDate(dtp(2)) & "' AND TAP_SpareCard.Spare_DateE>= '" & ConvertDate(dtp(1)) & "') ) "
        da_TableTmp.GetDataset(ds_Table, sqlStr, "TAP_SpareCard", False)


        dv = New DataView(ds_Table.Tables("TAP_SpareCard"))

        ' For each spare card, narrows the window to where the card's range and the selected day
        ' overlap. Example: the selected day is the 10th and the card runs from the 5th to the
        ' 20th, so both bounds stay on the 10th and the query covers the 10th to the 11th.
        For I As Integer = 0 To dv.Count - 1

            dtp(1) = ccbDateTime.Value.Date
            dtp(2) = ccbDateTime.Value.Date

            If dv.Item(I).Item("Spare_DateS") > dtp(1) Then
                dtp(1) = dv.Item(I).Item("Spare_DateS")
            End If
            If dv.Item(I).Item("Spare_DateE") < dtp(2) Then
                dtp(2) = dv.Item(I).Item("Spare_DateE")
            End If


            sqlStr = "SELECT TAP_TimeInOut.* FROM  TAP_TimeInOut Where TAP_TimeInOut.ID_Card ='" & Replace(dv.Item(I).Item("PersonCardID") & "", "'", "''") & "' and  (DateInOut BETWEEN '" & ConvertDate(dtp(1)) & "' AND '" & ConvertDate(dtp(2).AddDays(1)) & "')  "
            ' Appends the spare card's punches to the same TAP_TimeInOut table, so the grid lists
            ' them with the employee's own card punches.
            da_TableTmp.GetDataset(ds_Table, sqlStr, "TAP_TimeInOut", False)
        Next

    End Sub
    Public Sub SetDataBindings()
        Me.gexTimeCard.SetDataBinding(ds_Table, "TAP_TimeInOut")
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns False after a successful insert and True after an error has been shown. An empty
    ''' card exits at once with the default False, and nothing is written.
    ''' </summary>
    Public Function Data_SaveTime(ByVal dT As Date, ByVal Id_Card As String) As Boolean
        If Id_Card = "" Then Exit Function
        Try

            cExecute = New connExecute("")


            ' DateInOut and DateI are stored encrypted by SQL Server's ENCRYPTBYPASSPHRASE on
            ' their text form, so they are written as formatted strings rather than dates.
            cmdsqlStr = " INSERT INTO TAP_TimeINOut_spa(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,UserChange,DateI) VALUES(?,cast(encryptByPassPhrase('YOUR_PASSPHRASE',cast(? as nvarchar(100))) as varbinary(4000)),?,?,?,?,?,cast(encryptByPassPhrase('YOUR_PASSPHRASE',cast(? as nvarchar(100))) as varbinary(4000)))"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            ' One type code for each of the eight placeholders, in order, matching the @p1 to @p8
            ' values below.
            cExecute.sqlParameter("NV;NV;I;NV;NV;B;NV;NV")
            cExecute.parameter("@p1", Id_Card)
            cExecute.parameter("@p2", Format(dT, "dd/MM/yyyy HH:mm:00"))
            cExecute.parameter("@p3", Val(mcc_StatusInout.Value & ""))
            cExecute.parameter("@p4", LoginTime.Number_Machine & "")
            cExecute.parameter("@p5", Trim(txtNote.Text))
            cExecute.parameter("@p6", 0)
            ' UserChange records the user and the current time as one comma-joined string.
            cExecute.parameter("@p7", LoginTime.L_User & "," & Now)
            cExecute.parameter("@p8", Format(dT, "dd/MM/yyyy"))
            cExecute.ExecuteNonQuery()

            Return False

        Catch ex As Exception
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return True

        End Try

    End Function
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim dT As Date
        Dim ar() As String
        ' A masked box left blank reads as ":" or empty, and both count as no time entered.
        If Trim(mkeTime.Text) = ":" Or Trim(mkeTime.Text) = "" Then
            MessageBox.Show(TMsg.ยังไม่ได้ใส่เวลา, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If mkeTime.Text = "" Then mkeTime.Text = " :"


        ' Example: "08:30" splits into "08" and "30" and becomes 08:30 on the date picked in
        ' ccbDateTime. Hours over 23 or minutes over 59 are rejected.
        ar = Split(mkeTime.Text, ":")
        If Val(ar(1)) > 59 Or Val(ar(0)) > 23 Then
            MessageBox.Show(TMsg.ยังไม่ได้ใส่เวลา, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        dT = New Date(ccbDateTime.Value.Year, ccbDateTime.Value.Month, ccbDateTime.Value.Day, Val(ar(0)), Val(ar(1)), 0)
        ' The second time is checked before the first punch is saved, so an invalid second time
        ' leaves nothing stored.
        If Trim(mkeTime2.Text) <> ":" And Trim(mkeTime2.Text) <> "" Then
            ar = Split(mkeTime2.Text, ":")
            If Val(ar(1)) > 59 Or Val(ar(0)) > 23 Then
                MessageBox.Show(TMsg.ยังไม่ได้ใส่เวลา, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' The Boolean result is ignored here, since Data_SaveTime already shows its own error
        ' message.
        Data_SaveTime(dT, IDcard)

        If Trim(mkeTime2.Text) <> ":" And Trim(mkeTime2.Text) <> "" Then
            ' ar still holds the mkeTime2 parts from the check above, so the second punch uses
            ' that time on the same date.
            dT = New Date(ccbDateTime.Value.Year, ccbDateTime.Value.Month, ccbDateTime.Value.Day, Val(ar(0)), Val(ar(1)), 0)
            Data_SaveTime(dT, IDcard)
        End If


        Call LoadData()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Acts on the grid's current row only after the user confirms.
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            Try

                cExecute = New connExecute("")


                ' Only flags the row as deleted. Val turns an empty ID into 0. Errors are shown
                ' and the grid reloads either way.
                cmdsqlStr = " Update TAP_TimeINOut_spa  set StatusDel=1 where ID_TimeInOut= " & Val(gexTimeCard.GetValue("ID_TimeInOut") & "")


                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
            Call LoadData()
        End If

    End Sub
    Private Sub gexTimeCard_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexTimeCard.KeyUp
        ' Enter commits the edit, forces the row onto the selected day, saves it through the
        ' adapter and reloads the grid.
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
            Dim dT As Date
            Dim A() As String = Nothing
            gexTimeCard.UpdateData()
            ' A position below zero means there is no current row to save.
            If Me.BindingContext(ds_Table, "TAP_TimeInOut").Position < 0 Then Exit Sub

            dT = ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position).Item("DateInOut")
            ' Keeps only the hour and minute and moves them onto the selected day with zero
            ' seconds. Example: a row typed as the 11th at 02:15 while the 10th is selected is
            ' saved as the 10th at 02:15.
            dT = New Date(ccbDateTime.Value.Year, ccbDateTime.Value.Month, ccbDateTime.Value.Day, Val(dT.Hour), Val(dT.Minute), 0)

            ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position).Item("DateInOut") = dT
            ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position).Item("DateI") = dT.Date

            ' After the first save, a new row entered with status 1 is stored as status 2.
            If ckA And ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position).Item("ID_SInOut") = 1 Then
                ds_Table.Tables("TAP_TimeInOut").Rows(Me.BindingContext(ds_Table, "TAP_TimeInOut").Position).Item("ID_SInOut") = 2
            End If

            Old_DaTA = dT
            New_DaTA = NameEmp & ""

            Try
                ' The log's last argument is the first space-separated word of NameEmp.
                A = New_DaTA.Split(" ")
            Catch ex As Exception

            End Try
            UpdateLogfile("เพิ่มเวลา", Old_DaTA, New_DaTA, A(0))


            ' Writes added and changed TAP_TimeInOut rows back through da_Table before the reload
            ' replaces them.
            da_Table.Update(ds_Table, "TAP_TimeInOut")

            gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexTimeCard.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            LoadData()
            gexTimeCard.MoveFirst()

            ckA = True
            ' Column 2 is locked after a save. Column 3 is locked again unless the E permission is
            ' held, matching the rule applied on load.
            gexTimeCard.RootTable.Columns(2).EditType = Janus.Windows.GridEX.EditType.NoEdit

            If LoginTime.Ck_MENU_VADE("124", "E") = False Then
                gexTimeCard.Tables(0).Columns(3).EditType = Janus.Windows.GridEX.EditType.NoEdit
            End If
        End If
    End Sub

    Private Sub gexTimeCard_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexTimeCard.AddingRecord
        ' Cancels a new row that has no DateInOut and puts focus back on column 1, so the user can
        ' enter the time there.
        If Trim(gexTimeCard.GetValue("DateInOut") & "") = "" Then
            e.Cancel = True
            gexTimeCard.CurrentColumn = gexTimeCard.RootTable.Columns(1)
            gexTimeCard.Focus()
            Exit Sub
        End If
    End Sub
End Class
