' Shows the PNT_Bus rows in a grid bound to a shared DataSet, lets the user edit them, and writes
' the changes back through Mydata's Update. On load the form fills the table, binds the grid, and
' then adjusts the columns according to LoginTime.TypeProcess. For one process type it also shows
' a text box holding the Machine value of the TAM_ConfigMachineNum row with ID 1. The button saves
' the grid and, for that process type, writes the text box back to the same row inside a
' transaction before closing the form.
Imports System.Data.OleDb
Imports Janus.Windows.GridEX
Public Class frmsetCar
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim da_TableTmp As Mydata = New Mydata(adoConn, "", "")
    Public date_ As Date
    Public Sub LoadLang()

    End Sub

    ''' <summary>
    ''' LoadData fills PNT_Bus before SetDataBindings binds the grid to it, and the column changes
    ''' follow the binding.
    ''' </summary>
    Private Sub frmAddStatusInOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadLang()
        Call LoadData()
        Call SetDataBindings()
        If LoginTime.TypeProcess = 302 Then
            Me.gexStatus.Tables(0).Columns("NoCar").Visible = False
        End If
        If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            Me.gexStatus.Tables(0).Columns("NoCar2").Caption = "รหัสพนักงานขับรถ"
            Me.gexStatus.Tables(0).Columns("NoCar").Caption = "เงินเหมา/เที่ยว (รับ/ส่ง)"

            Me.gexStatus.Tables(0).Columns("Company_Bus").Caption = "ชื่อคนขับ/เลขทะเบียน"
            Me.Text = "ตั้งค่ารถรับส่งพนักงาน"
            Me.GroupBox2.Visible = True
            Me.TextBox1.Text = ""
            Try
                Try
                    ' Clearing first stops a refill from stacking rows on top of old ones; on the
                    ' first load the table does not exist yet, so the error is swallowed.
                    ds_Table.Tables("TAM_ConfigMachineNum").Clear()
                Catch ex As Exception
                End Try
                sqlStr = "SELECT *  FROM   TAM_ConfigMachineNum  Where ID=1"
                da_TableTmp.GetDataset(ds_Table, sqlStr, "TAM_ConfigMachineNum", False)
                If ds_Table.Tables("TAM_ConfigMachineNum").Rows.Count > 0 Then
                    ' Appending "" turns a DBNull Machine value into an empty string.
                    Me.TextBox1.Text = ds_Table.Tables("TAM_ConfigMachineNum").Rows(0).Item("Machine") & ""
                End If
            Catch ex As Exception

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Save calls this again after writing, so the grid shows the rows as they are stored.
    ''' </summary>
    Sub LoadData()
        Try
            ds_Table.Tables("PNT_Bus").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT *  FROM   PNT_Bus  "

        Call da_Table.GetDataset(ds_Table, sqlStr, "PNT_Bus", False)
    End Sub
    Sub SetDataBindings()
        Me.gexStatus.SetDataBinding(ds_Table, "PNT_Bus")


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Call Save()
        If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " Update  TAM_ConfigMachineNum  set Machine=? Where ID=1 "
                cExecute.sqlStr = cmdsqlStr
                Call cExecute.cmdConnection()
                Call cExecute.Transaction()
                ' OleDb fills the ? placeholder by position, so this single parameter supplies
                ' Machine.
                cExecute.sqlParameter_Value("@p1", "NV", Me.TextBox1.Text)
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' When the update fails it is rolled back, and the form still closes with no
                ' message shown.
                cExecute.Rollback()
            End Try
        End If

        Call Me.Close()
    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
            Call Save()
        End If
    End Sub
    Sub Save()

        ' UpdateData commits the grid's pending edit into the DataSet first, so the Update call
        ' below also writes the row that is still being edited.
        Me.gexStatus.UpdateData()
        da_Table.Update(ds_Table, "PNT_Bus")

        Me.gexStatus.AllowAddNew = InheritableBoolean.True
        Me.gexStatus.RootTable.AllowAddNew = InheritableBoolean.True
        Call LoadData()
        Me.gexStatus.MoveFirst()
    End Sub

    Private Sub gexStatus_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexStatus.FormattingRow
    End Sub
End Class
