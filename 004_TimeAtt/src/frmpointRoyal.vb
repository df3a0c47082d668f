''' <summary>
''' Windows form for one company's leave setup: a grid of level-1 rows from TAM_ConfigLeave, plus
''' the numeric fields L1–L4 and L6 of that company's single TAM_ConfigRoyal row. On load it fills
''' the grid's dropdown source and the grid, then reads the TAM_ConfigRoyal row into the text boxes,
''' or inserts an empty row if none exists. Saving happens in btnexit_Click: it writes the grid's
''' edits through the adapter, then updates the TAM_ConfigRoyal row in its own transaction. ds_table
''' holds both the grid table "tmp" and the dropdown table "TAM_Leave".
''' </summary>
Public Class frmpointRoyal
    Dim da_table As New Mydata(adoConn, "", "")
    Dim ds_table As New DataSet

    Dim da_conFig As New Mydata(adoConn, "", "")
    Dim ds_conFig As New DataSet
    Dim da_ck As New Mydata(adoConn, "", "")

    Public strsqldetail As String
    Public sField, sField1, sField2 As String
    Public MTable As String
    Public strname As String
    Public CheckCMB As Integer = 0
    Public Column1, Column2 As String
    Private LoadTableMaster As New ConnLoadTableMaster()

    Sub LoadLang()

    End Sub


    Sub loaddata()
        Try
            ' On the first call the "tmp" table does not exist yet, so Clear throws and the error
            ' is ignored. On later calls it stops reloaded rows from piling up.
            ds_table.Tables("tmp").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT * FROM TAM_ConfigLeave Where Leave_Level=1 and ID_Company= " & LoginTime.ID_Company & " order by ID_Leave "
        da_table.GetDataset(ds_table, sqlStr, "tmp", False)
        gexLeave.SetDataBinding(ds_table, "tmp")

    End Sub

  
    Private Sub grd_Detail_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub


    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Pushes pending grid edits into ds_table so the adapter Update below can write them to
        ' the database.
        gexLeave.UpdateData()
        da_table.Update(ds_table, "tmp")

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Val turns each box's text into a number, and non-numeric text gives 0 (for example
            ' "12abc" gives 12). L5 is always written as an empty string.
            cmdsqlStr = " update  TAM_ConfigRoyal   set  L6='" & Val(L6.Text) & "',   L5='',    L4='" & Val(L4.Text & "") & "', L1='" & Val(L1.Text & "") & "',L2='" & Val(L2.Text & "") & "',L3='" & Val(L3.Text & "") & "'    Where ID_Company =" & LoginTime.ID_Company & ""
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Exit Sub skips the Close call and the success message, so only the error is shown.
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        cExecute.Close()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
   
    Private Sub frmpoint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FMain.Text = TMsg.ระบบเวลา & "[" & TMsg.ชื่อการลา & "]"
        ' Must run before the next line, which binds the first dropdown to the "TAM_Leave" table
        ' this call puts into ds_table.
        LoadTableMaster.TAM_Leave(ds_table, da_table)
        gexLeave.DropDowns(0).DataSource = ds_table.Tables("TAM_Leave")

        LoadLang()
        loaddata()

        Try
            ' When the table does not exist yet, Clear throws and the Reset call is skipped.
            ds_conFig.Tables("TAM_ConfigRoyal").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT   *  FROM  TAM_ConfigRoyal   Where ID_Company =" & LoginTime.ID_Company & ""
        da_conFig.GetDataset(ds_conFig, sqlStr, "TAM_ConfigRoyal", False)


        If ds_conFig.Tables("TAM_ConfigRoyal").Rows.Count > 0 Then
            Try

                ' Only the first matching row is read. If reading any of the five columns fails,
                ' the catch below sets all five boxes to "0".
                L1.Text = ds_conFig.Tables("TAM_ConfigRoyal").Rows(0)("L1") & ""
                L2.Text = ds_conFig.Tables("TAM_ConfigRoyal").Rows(0)("L2") & ""
                L3.Text = ds_conFig.Tables("TAM_ConfigRoyal").Rows(0)("L3") & ""
                L4.Text = ds_conFig.Tables("TAM_ConfigRoyal").Rows(0)("L4") & ""
                L6.Text = ds_conFig.Tables("TAM_ConfigRoyal").Rows(0)("L6") & ""
            Catch ex As Exception
                L1.Text = "0"
                L3.Text = "0" : L2.Text = "0"
                L4.Text = "0"
                L6.Text = "0"
            End Try

        Else
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates the company's row so that the UPDATE in btnexit_Click has a row to
                ' match.
                cmdsqlStr = " insert into TAM_ConfigRoyal(ID_Company)  Values (" & LoginTime.ID_Company & ") "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            L1.Text = "0"
            L3.Text = "0" : L2.Text = "0"
            L4.Text = "0"
        End If
    End Sub

 
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frm As New FrmSetBehaveNote
        ' ShowDialog blocks until the opened form is closed.
        frm.ShowDialog()

    End Sub
End Class
