' Edits one of two tables in a Janus GridEX grid, chosen by the public Case_ value set before the
' form loads. With Case_ 0 the grid shows all of TAM_ConfigOT. With Case_ 1 it shows the
' TAM_Leave_SetTime rows for the logged-in company and ID_Leave, and a text box holds one remark
' from TAM_LeaveRemark. Load, save and delete share ds_Note and da_Note, so each loader clears and
' refills its table and then rebinds the grid. Load also sets captions, layout and visibility from
' Lang and LoginTime.TypeProcess.
Imports Janus.Windows.GridEX

Public Class frmsetOTSelect
    ''' <summary>
    ''' Both loaders fill ds_Note under the table's own name, and save and delete update through
    ''' da_Note using that same name.
    ''' </summary>
    Dim da_Note As Mydata = New Mydata(adoConn, "", "")
    Dim ds_Note As New DataSet
    ''' <summary>
    ''' Becomes True only after the remark row has been read or created; while it is False, Button4
    ''' skips the remark UPDATE.
    ''' </summary>
    Dim remarkLoaded As Boolean = False
    ''' <summary>
    ''' The caller sets Case_ and ID_Leave before showing the form; Case_ 2 is handled only in Load.
    ''' </summary>
    Public Case_ As Integer = 0
    Public ID_Leave As Integer = 0

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Public Sub getNoteLeave()
        ' Unbinding here and rebinding at the end lets the grid pick up the refilled table.
        gexStatus.DataBindings.Clear()
        Try
            ' On the first call the table does not exist yet, so Tables(...) returns Nothing and
            ' Clear throws; the empty Catch absorbs that.
            ds_Note.Tables("TAM_ConfigOT").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT TAM_ConfigOT.* FROM  TAM_ConfigOT  "
        da_Note.GetDataset(ds_Note, sqlStr, "TAM_ConfigOT", False)
        gexStatus.SetDataBinding(ds_Note, "TAM_ConfigOT")
    End Sub
    Public Sub TAM_Leave_SetTime()
        gexStatus.DataBindings.Clear()
        Try
            ds_Note.Tables("TAM_Leave_SetTime").Clear()
        Catch ex As Exception
        End Try
        ' The company and ID_Leave values are numbers joined into the SQL without quotes.
        sqlStr = "SELECT TAM_Leave_SetTime.* FROM  TAM_Leave_SetTime  Where  ID_Company=" & LoginTime.ID_Company & "  and ID_Leave=" & ID_Leave
        da_Note.GetDataset(ds_Note, sqlStr, "TAM_Leave_SetTime", False)
        gexStatus.SetDataBinding(ds_Note, "TAM_Leave_SetTime")

        Try
            remarkLoaded = False
            ' A separate adapter and dataset keep the remark out of ds_Note, so ds_Note holds only
            ' the grid's table.
            Dim da = New Mydata(adoConn, "", "")
            Dim ds As New DataSet
            Try
                ds.Tables("TAM_LeaveRemark").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT TAM_LeaveRemark.* FROM   TAM_LeaveRemark Where  ID_Company=" & LoginTime.ID_Company & "  and ID_Leave=" & ID_Leave
            da.GetDataset(ds, sqlStr, "TAM_LeaveRemark", False)

            TextBox1.Text = ""
            ' Only the first row's Remark is used, and the & "" turns DBNull into an empty string.
            If ds.Tables("TAM_LeaveRemark").Rows.Count > 0 Then
                TextBox1.Text = ds.Tables("TAM_LeaveRemark").Rows(0).Item("Remark") & ""
            Else
                ' With no remark row yet, a row with an empty Remark is inserted so the later
                ' UPDATE in Button4 has a row to change.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " insert into TAM_LeaveRemark(ID_Company,ID_Leave,Remark) " & _
                    " Values (" & LoginTime.ID_Company & "," & ID_Leave & ",'') "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    ' The rethrow reaches the outer Catch, which shows the message and leaves
                    ' remarkLoaded False.
                    Throw
                End Try
            End If
            remarkLoaded = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If Case_ = 0 Then
            ' UpdateData commits the cell being edited to its bound row before the adapter writes
            ' the table.
            gexStatus.UpdateData()
            da_Note.Update(ds_Note, "TAM_ConfigOT")
            getNoteLeave()
        End If
        If Case_ = 1 Then
            If remarkLoaded Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Single quotes are doubled and the text is trimmed, so a remark of  O'Neil  is
                ' stored from 'O''Neil'.
                cmdsqlStr = " Update   TAM_LeaveRemark  set Remark ='" & TextBox1.Text.Trim.Replace("'", "''") & "'" & _
                " Where  ID_Company=" & LoginTime.ID_Company & "  and ID_Leave=" & ID_Leave
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message)
                ' Leaving here means the grid rows are not saved either when the remark update
                ' fails.
                Exit Sub
            End Try
            End If

            gexStatus.UpdateData()
            For Each rowp As DataRow In ds_Note.Tables("TAM_Leave_SetTime").Rows
                ' Rows added in the grid have DBNull keys, and DBNull & "" gives "", so only those
                ' rows get the current ID_Leave and company.
                If rowp("ID_Leave") & "" = "" Then rowp("ID_Leave") = ID_Leave
                If rowp("ID_Company") & "" = "" Then rowp("ID_Company") = LoginTime.ID_Company
            Next
            da_Note.Update(ds_Note, "TAM_Leave_SetTime")
            TAM_Leave_SetTime()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย)
        End If
    End Sub

    Private Sub frmsetOTSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Lang = "E" Then
            gexStatus.Tables(0).Columns(0).Caption = TMsg.เริ่มเวลา
            gexStatus.Tables(0).Columns(1).Caption = TMsg.ถึงเวลา
            gexStatus.Tables(0).Columns(2).Caption = TMsg.รวมเวลา
            gexStatus.Tables(0).Columns(3).Caption = TMsg.หมายเหตุ
            Me.Text = "Setting"
            Button3.Text = TMsg.ลบ
            Button4.Text = TMsg.บันทึก
            Button2.Text = TMsg.ออก
            Label1.Text = "Ex  08:00 , 17:00 , hh:mm  (Time)"
        End If
        If Case_ = 0 Then getNoteLeave()

        If Case_ = 1 Then
            TAM_Leave_SetTime()
            ' DataMember points the four grid columns at the TimeS, TimeE, TotalTime and Note_
            ' fields.
            gexStatus.Tables(0).Columns(0).DataMember = "TimeS"
            gexStatus.Tables(0).Columns(1).DataMember = "TimeE"
            gexStatus.Tables(0).Columns(2).DataMember = "TotalTime"
            gexStatus.Tables(0).Columns(3).DataMember = "Note_"
            Me.Width = 847

            GroupBox1.Visible = True

            Me.Left = Me.Left - 200
        End If
        ' For this process the grid is hidden and only the remark group shows, in a narrower form.
        If LoginTime.TypeProcess = 151 Then
            gexStatus.Visible = False
            Label1.Visible = False
            Button3.Visible = False
            GroupBox1.Visible = True
            GroupBox1.Left = 5
            Me.Width = 426
        End If

        ' Case_ is set to 0 here, so Button4 and Button3 then treat the grid as TAM_ConfigOT.
        If LoginTime.TypeProcess = 324 And Case_ = 2 Then
            Case_ = 0
            getNoteLeave()
            Dim colN As String = "OrderNo"
            Try
                ' If the OrderNo column is absent, this lookup throws and the Catch adds the
                ' column bound to the OrderNo field; if it is present, nothing happens.
                If gexStatus.Tables(0).Columns(colN).Key <> colN Then

                End If
            Catch ex As Exception
                gexStatus.Tables(0).Columns.Add(colN)
                gexStatus.Tables(0).Columns(colN).Caption = "ลำดับ"
                gexStatus.Tables(0).Columns(colN).DataMember = colN
                gexStatus.Tables(0).Columns(colN).Width = 80
                gexStatus.Tables(0).Columns(colN).CellStyle.BackColor = Color.Linen
            End Try

        End If

        If LoginTime.TypeProcess = EmName_VB.P37_Galmeno_Over_Night Then
            If Case_ = 1 Then
                GroupBox1.Visible = False
                GroupBox1.Left = 5
                Me.Width = 426
            End If
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' Deleting is allowed only for the Delete call and switched off right after it.
            gexStatus.AllowDelete = InheritableBoolean.True    '   <-- 3a. Allow delete rows
            gexStatus.RootTable.AllowDelete = InheritableBoolean.True  '   <-- 3b. Allow delete rows
            gexStatus.RootTable.AllowAddNew = InheritableBoolean.True
            gexStatus.Delete()
            gexStatus.RootTable.AllowAddNew = InheritableBoolean.False
            gexStatus.AllowDelete = InheritableBoolean.False
            gexStatus.RootTable.AllowDelete = InheritableBoolean.False
            ' The deletion is written straight away to the table selected by Case_.
            If Case_ = 0 Then da_Note.UpdateNoTry(ds_Note, "TAM_ConfigOT")
            If Case_ = 1 Then da_Note.UpdateNoTry(ds_Note, "TAM_Leave_SetTime")
            gexStatus.RootTable.AllowDelete = InheritableBoolean.False

            ' Afterwards the grid moves to its new-record row, ready for input.
            gexStatus.AllowAddNew = InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = InheritableBoolean.True
            gexStatus.MoveToNewRecord()

        End If
    End Sub


End Class
