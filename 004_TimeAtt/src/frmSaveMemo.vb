' Records, lists and deletes dated memo notes for one person identified by tmpID, where each note
' has a memo type from the TAM_memoName lookup. On load, the lookup is filled into ds_Table1 and
' bound to the combo and the grid dropdown, and LoadData fills ds_Table with the person's notes,
' newest first, and binds the grid. Button1 inserts a note, Button2 deletes the selected one, and
' Enter in the grid writes grid edits back through da_Table; each of these then reloads through
' LoadData. tmpID and tmpName must be set before the form is shown, because Load and LoadLang read
' them.
Imports Janus.Windows.GridEX

Public Class frmSaveMemo
    ''' <summary>
    ''' ds_Table holds the person's notes as table TAP_NoteMemo, while ds_Table1 holds the memo-type
    ''' lookup.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim ds_Table1 As New DataSet
    ''' <summary>
    ''' This one adapter serves both fills and the write-back on Enter.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Public tmpID As String
    Public tmpName As String

    Public Sub LoadLang()
        ' Captions are replaced only when Lang is "E"; otherwise the designer text stays.
        If Lang = "E" Then

            '##### LoadLang #####
            LoginTime.LoadLabel(Me.Name)

            gex.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 6)
            gex.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 1)
            gex.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 3)

            mccS_Nmemo.DropDownList.Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 6)

            Label3.Text = LoginTime.Ck_Label(Me.Name, 1)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 2)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 3)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 4)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 5)
            Me.Text = LoginTime.Ck_Label(Me.Name, 6) & "    " & tmpName
            ''#1/05/2553

        End If
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim myFrm As New frmSetMemo

        myFrm.ShowDialog()

        ' The lookup is reloaded after the setup dialog closes, so memo types added there appear
        ' in the combo.
        TAM_memoName()
    End Sub
    Sub TAM_memoName()
        Try
            ' Old rows are cleared before refilling; on the first call the table does not exist
            ' yet, and the Catch absorbs that error.
            ds_Table1.Tables("TAM_memoName").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        sqlStr = "select *  from TAM_memoName"
        da_Table.GetDataset(ds_Table1, sqlStr, "TAM_memoName", False)

    End Sub
    Private Sub frmSaveMemo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadLang()
        TAM_memoName()
        ' Binding comes after TAM_memoName so that the bound table already exists.
        mccS_Nmemo.SetDataBinding(ds_Table1, "TAM_memoName")

        gex.DropDowns.Item(0).SetDataBinding(ds_Table1, "TAM_memoName")

        CalendarCombo1.Value = Now
        Call LoadData()
        PictureBox1.Image = EmpPic(tmpID)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' No note is saved without a memo type.
        If mccS_Nmemo.Text = "" Then Exit Sub
        cExecute = New connExecute("")
        cExecute.BeginTransaction()

        cmdsqlStr = "insert into  TAP_NoteMemo (SaveMemoID, PersonID, Date_Save, Note_) " & _
                    " values(?,?,?,?) "

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        ' The placeholders are positional, so these calls must keep the order of the column list.
        cExecute.sqlParameter_Value("@p1", "NM", mccS_Nmemo.Value)
        cExecute.sqlParameter_Value("@p2", "NM", tmpID)
        ' Only the date part is stored, and the time is dropped.
        cExecute.sqlParameter_Value("@p3", "D", CalendarCombo1.Value.Date)
        cExecute.sqlParameter_Value("@p4", "NV", TextBox1.Text)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Call LoadData()
        TextBox1.Text = ""
    End Sub

    Sub LoadData()
        Try
            ds_Table.Tables("TAP_NoteMemo").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' Val turns tmpID into a number, so "0012" becomes 12 and a non-numeric ID becomes 0.
        sqlStr = "Select * from  TAP_NoteMemo  Where  personID=" & Val(tmpID) & " order by Date_Save Desc"

        da_Table.GetDataset(ds_Table, sqlStr, "TAP_NoteMemo", False)

        gex.SetDataBinding(ds_Table, "TAP_NoteMemo")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            cmdsqlStr = "Delete   TAP_NoteMemo  Where  DataMemoID=?"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' Grid column 4 of the current row is taken as the DataMemoID key.
            cExecute.sqlParameter_Value("@p1", "NM", gex.GetValue(4))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            Call LoadData()
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถลบได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub gex_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gex.KeyUp
        If (e.KeyCode = Keys.Enter Or e.KeyValue = 13) Then
            gex.UpdateData()
            ' Grid edits are sent to the database before LoadData clears and refills the table.
            da_Table.Update(ds_Table, "TAP_NoteMemo")
            Me.BindingContext(ds_Table).EndCurrentEdit()
            ' Adding new rows is switched back on for the grid after each save.
            gex.AllowAddNew = InheritableBoolean.True
            gex.RootTable.AllowAddNew = InheritableBoolean.True
            LoadData()
        End If
    End Sub

End Class
