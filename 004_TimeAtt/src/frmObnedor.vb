' Edits one company's allowance settings, picked by LoginTime.ID_Company, using two tables kept in
' one shared DataSet. On load, LoadData fills the shift list and the single settings row, spreads
' the comma-separated Cut_config value over 24 text boxes and picks a radio button from SP_ConFig;
' the grid is then bound to the shift table. Shift rows are written back through da_Table when
' Enter is pressed in the grid or a row is deleted. Button3 writes the text boxes and the radio
' choice back with one parameterized update.
Imports Janus.Windows.GridEX
''' <summary>
''' Edits one company's allowance settings: a TAM_ObnedorCutTime row holding the rounding grid and
''' special column, plus the TAM_Obnedor_Sp123 list of paid shifts.
''' </summary>
Public Class frmObnedor
    ''' <summary>
    ''' Holds both TAM_Obnedor_Sp123, which is bound to the grid, and TAM_ObnedorCutTime, which is
    ''' read by LoadData.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Fills and updates the shift table; the TAM_ObnedorCutTime fill goes through da_ instead.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn)
    Dim da_ As New Mydata(adoConn)
    Dim da_TableTmp As New Mydata(adoConn)


    ''' <summary>
    ''' Starts a new shift row that belongs to the current company by presetting IDCompany, then
    ''' puts the cursor on Shift; the row reaches the database only when Enter is pressed in the
    ''' grid.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.RootTable.AllowAddNew = InheritableBoolean.True
        gexStatus.MoveToNewRecord()
        gexStatus.SetValue("IDCompany", LoginTime.ID_Company)
        gexStatus.CurrentColumn = gexStatus.RootTable.Columns("Shift")
        gexStatus.Focus()
    End Sub


    ''' <summary>
    ''' Delete and add-new are allowed on both the grid and its root table just long enough for
    ''' Delete to act, then switched off again.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.RootTable.AllowDelete = InheritableBoolean.True
        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.RootTable.AllowAddNew = InheritableBoolean.True

        gexStatus.Delete()
        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexStatus.RootTable.AllowAddNew = InheritableBoolean.False
        gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        gexStatus.RootTable.AllowDelete = InheritableBoolean.False
        ' The removed row stays only in ds_Table until this call sends the deletion to the
        ' database.
        da_Table.UpdateNoTry(ds_Table, "TAM_Obnedor_Sp123")
        gexStatus.RootTable.AllowDelete = InheritableBoolean.False
    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp
        ' UpdateData must run first so the cell still being edited is copied into ds_Table before
        ' da_Table.Update writes it; the reload then brings back rows as the database stores them.
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
            gexStatus.UpdateData()
            da_Table.Update(ds_Table, "TAM_Obnedor_Sp123")
            Me.BindingContext(ds_Table).EndCurrentEdit()
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowAddNew = InheritableBoolean.False
            LoadData()
            gexStatus.MoveFirst()
        End If
    End Sub


    ''' <summary>
    ''' Clears and refills both tables in ds_Table for the logged-in company, and also refreshes the
    ''' text boxes and radio buttons.
    ''' </summary>
    Sub LoadData()

        ' On the first call the tables are not yet in ds_Table, so the lookup gives Nothing and
        ' the Clear exception is swallowed here.
        Try
            ds_Table.Tables("TAM_Obnedor_Sp123").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = "select * from TAM_Obnedor_Sp123 Where IDCompany= " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Obnedor_Sp123")

        Try
            ds_Table.Tables("TAM_ObnedorCutTime").Clear()
            Reset()
        Catch ex As Exception
        End Try


        ' Runs until a TAM_ObnedorCutTime row exists for the company or the insert fails. When none is found, a row
        ' with only ID_Company is inserted and the select runs again.
        Do
            sqlStr = "select * from  TAM_ObnedorCutTime  Where Id_Company= " & LoginTime.ID_Company
            da_.GetDataset(ds_Table, sqlStr, "TAM_ObnedorCutTime")
            If ds_Table.Tables("TAM_ObnedorCutTime").Rows.Count > 0 Then
                Try
                    ' Appending "" turns a DBNull Cut_config into an empty string. Parts go three
                    ' per row in order, so part 3k-3 goes to txtCutLate k P1; for example, parts
                    ' 3, 4 and 5 fill row 2. With fewer than 24 parts, as on a freshly inserted
                    ' row, the index error is caught after the available boxes are set, and the
                    ' radio buttons are left as they were.
                    Dim s() As String = Split(ds_Table.Tables("TAM_ObnedorCutTime").Rows(0)("Cut_config") & "", ",")
                    txtCutLate1_P1.Text = s(0)
                    txtCutLate1_P2.Text = s(1)
                    txtCutLate1_P3.Text = s(2)
                    txtCutLate2_P1.Text = s(3)
                    txtCutLate2_P2.Text = s(4)
                    txtCutLate2_P3.Text = s(5)
                    txtCutLate3_P1.Text = s(6)
                    txtCutLate3_P2.Text = s(7)
                    txtCutLate3_P3.Text = s(8)
                    txtCutLate4_P1.Text = s(9)
                    txtCutLate4_P2.Text = s(10)
                    txtCutLate4_P3.Text = s(11)
                    txtCutLate5_P1.Text = s(12)
                    txtCutLate5_P2.Text = s(13)
                    txtCutLate5_P3.Text = s(14)
                    txtCutLate6_P1.Text = s(15)
                    txtCutLate6_P2.Text = s(16)
                    txtCutLate6_P3.Text = s(17)
                    txtCutLate7_P1.Text = s(18)
                    txtCutLate7_P2.Text = s(19)
                    txtCutLate7_P3.Text = s(20)
                    txtCutLate8_P1.Text = s(21)
                    txtCutLate8_P2.Text = s(22)
                    txtCutLate8_P3.Text = s(23)
                    ' Only the values 1, 2 and 3 select a button; any other value leaves the radio
                    ' buttons as they were.
                    If ds_Table.Tables("TAM_ObnedorCutTime").Rows(0)("SP_ConFig") = 1 Then RadioButton1.Checked = True
                    If ds_Table.Tables("TAM_ObnedorCutTime").Rows(0)("SP_ConFig") = 2 Then RadioButton2.Checked = True
                    If ds_Table.Tables("TAM_ObnedorCutTime").Rows(0)("SP_ConFig") = 3 Then RadioButton3.Checked = True
                Catch ex As Exception
                End Try
                ' Leaves the loop once a row exists, even when parsing failed.
                Exit Do
            End If
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into TAM_ObnedorCutTime (ID_Company ) values(" & LoginTime.ID_Company & ") "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Leaving here keeps a failing insert from repeating forever.
                Exit Do
            End Try
            cExecute.Close()

        Loop

    End Sub

    ''' <summary>
    ''' Must follow LoadData, since the shift table exists in ds_Table only after its first fill.
    ''' </summary>
    Sub SetDataBindings()
        gexStatus.SetDataBinding(ds_Table, "TAM_Obnedor_Sp123")
    End Sub

    Private Sub frmObnedor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
        SetDataBindings()

    End Sub

    Private Sub frmObnedor_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then


            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' Only the company ID is concatenated into the SQL; the two ? markers take the
                ' parameters added below, in the same order: Cut_config first, then SP_ConFig.
                cmdsqlStr = " update TAM_ObnedorCutTime set " _
                & " Cut_config=?, SP_ConFig=?" _
                & " Where   ID_Company =" & LoginTime.ID_Company

                cExecute.sqlStr = cmdsqlStr

                cExecute.cmdConnection()
                ' Joins the 24 boxes with commas in exactly the order LoadData splits them, so a
                ' saved value loads back into the same boxes.
                cExecute.sqlParameter_Value("@P1", "NV", txtCutLate1_P1.Text & "," & txtCutLate1_P2.Text & "," & txtCutLate1_P3.Text & "," & txtCutLate2_P1.Text & "," & txtCutLate2_P2.Text & "," & txtCutLate2_P3.Text & "," & txtCutLate3_P1.Text & "," & txtCutLate3_P2.Text & "," & txtCutLate3_P3.Text & "," & txtCutLate4_P1.Text & "," & txtCutLate4_P2.Text & "," & txtCutLate4_P3.Text & "," & txtCutLate5_P1.Text & "," & txtCutLate5_P2.Text & "," & txtCutLate5_P3.Text & "," & txtCutLate6_P1.Text & "," & txtCutLate6_P2.Text & "," & txtCutLate6_P3.Text & "," & txtCutLate7_P1.Text & "," & txtCutLate7_P2.Text & "," & txtCutLate7_P3.Text & "," & txtCutLate8_P1.Text & "," & txtCutLate8_P2.Text & "," & txtCutLate8_P3.Text)
                ' Mirrors LoadData's mapping: the checked button's number becomes SP_ConFig.
                If RadioButton1.Checked = True Then cExecute.sqlParameter_Value("@P2", "I", 1)
                If RadioButton2.Checked = True Then cExecute.sqlParameter_Value("@P2", "I", 2)
                If RadioButton3.Checked = True Then cExecute.sqlParameter_Value("@P2", "I", 3)
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Exiting here skips Me.Close, so the form stays open with the user's edits intact
                ' after a failed save.
                Exit Sub
            End Try
            cExecute.Close()
        End If
        ' The form closes on both answers unless the save fails; No discards the grid and radio edits. Shift rows are
        ' saved on their own, on Enter or delete.
        Me.Close()
    End Sub
End Class
