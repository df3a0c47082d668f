' Shows and edits one card's punch records from ZFP_TimeInOut, limited to a set of machines and to
' a date range. On load it reads the Machine value of config row ID=1 as a list of serial numbers,
' turns those into MachID values through ZFM_Machine, and keeps them in MachineCAR, which LoadData
' then splices into its IN filter. ds_Table holds both tables the grid uses. A new row from
' Button3 is saved through SaveData when the grid raises RecordAdded, while Button1 deletes the
' current punch in a transaction and writes a log entry.
Imports System.Data.SqlClient
Public Class frmAddTimePersonBus
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_TableTmp As New Mydata(adoConn, "", "")
    Public IDEmp, NameEmp, IDcard As String
    Public TDateTime As Date
    Public ckA As Boolean
    ''' <summary>
    ''' Holds the raw serial list from the config row first, and after Load the comma-joined MachID
    ''' list, so Load must run before LoadData or Button3.
    ''' </summary>
    Dim MachineCAR As String = ""

    Private Sub frmAddTimePerson_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dr As DataRow
        Try
            ' On the first load the table is not in the DataSet yet, so this call throws and the
            ' empty Catch lets loading go on.
            ds_Table.Tables("TAM_ConfigMachineNum").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT  * FROM   TAM_ConfigMachineNum  Where ID=1"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigMachineNum", False)
        If ds_Table.Tables("TAM_ConfigMachineNum").Rows.Count > 0 Then
            MachineCAR = ds_Table.Tables("TAM_ConfigMachineNum").Rows(0).Item("Machine") & ""
        End If

        Try
            ds_Table.Tables("ZFM_Machine").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "  SELECT  MachID,SN   "
        ' An empty config value becomes IN (NULL), which matches no row, so the query stays valid
        ' and returns an empty machine table.
        sqlStr &= " FROM TigerWebServerPlus.dbo.ZFM_Machine  WHERE (TigerWebServerPlus.dbo.ZFM_Machine.SN IN (" & If(MachineCAR = "", "NULL", MachineCAR) & ")) "
        da_Table.GetDataset(ds_Table, sqlStr, "ZFM_Machine", False)
        CType(gexTimeCard.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "ZFM_Machine")
        ' Rebuilt as MachIDs, so rows with MachID 3 and 7 give "3,7", and no rows leave it empty.
        MachineCAR = ""
        For Each dr In ds_Table.Tables("ZFM_Machine").Rows
            If MachineCAR = "" Then
                MachineCAR = dr("MachID")
            Else
                MachineCAR &= "," & dr("MachID")
            End If
        Next

        ccbDateTime.Value = TDateTime
        ' The end date defaults to 15 days after the start date.
        CalendarCombo1.Value = ccbDateTime.Value.AddDays(15)
        Me.Text = NameEmp
        LoadData()
        SetDataBindings()
        PictureBox1.Image = EmpPic(IDEmp)
    End Sub
    Sub LoadData()
        Dim da As New Mydata(adoConn, "", "")
        Dim dv As New DataView(), n, c As Integer
        Dim YValue(2) As Date
        Dim YString() As String
        Try
            ds_Table.Tables("TAP_TimeInOut").Clear()
            ' Inside the same Try, so when Clear throws on the first call, Reset is skipped.
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        ' The upper bound is the end date plus one day, so punches on the end day are included.
        ' Quotes in IDcard are doubled, and rows come back in time order.
        sqlStr = "  Select TigerWebServerPlus.dbo.ZFP_TimeInOut.* FROM   TigerWebServerPlus.dbo.ZFP_TimeInOut Where  TigerWebServerPlus.dbo.ZFP_TimeInOut.PersonCardID='" & Replace(IDcard, "'", "''") & "' and (TigerWebServerPlus.dbo.ZFP_TimeInOut.TimeInout  BETWEEN '" & ConvertDate(ccbDateTime.Value) & "' AND '" & ConvertDate(CalendarCombo1.Value.AddDays(1)) & "')   and  TigerWebServerPlus.dbo.ZFP_TimeInOut.MachID IN (" & If(MachineCAR = "", "NULL", MachineCAR) & ")   order by TigerWebServerPlus.dbo.ZFP_TimeInOut.TimeInout "
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimeInOut", False)
    End Sub
    Sub SetDataBindings()
        ' Called once from Load, after the first fill.
        gexTimeCard.SetDataBinding(ds_Table, "TAP_TimeInOut")
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim MachineCARA() As String
        ' Marks add mode until SaveData sets it back to False.
        ckA = True
        gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        gexTimeCard.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        gexTimeCard.MoveToNewRecord()
        gexTimeCard.SetValue("PersonCardID", IDcard)
        gexTimeCard.SetValue("TimeInout", ccbDateTime.Value.Date)
        ' With an empty list, Split returns one empty string, so MachID is set to "".
        MachineCARA = MachineCAR.Split(",")
        gexTimeCard.SetValue("MachID", MachineCARA(0))
        ' Stamps the new row with the user and the time it was created.
        gexTimeCard.SetValue("WorkCode", LoginTime.L_User & "," & Now)

        gexTimeCard.CurrentColumn = gexTimeCard.RootTable.Columns(1)
        gexTimeCard.Focus()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' Read before the delete so the log entry keeps the removed time and stamp.
            Old_DaTA = gexTimeCard.GetValue("TimeInout") & ""
            New_DaTA = gexTimeCard.GetValue("WorkCode") & ""

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Matches on card and exact timestamp only, so every row of this card at that
                ' moment is removed, whatever its machine.
                cmdsqlStr = " Delete TigerWebServerPlus.dbo.ZFP_TimeInOut  Where  TigerWebServerPlus.dbo.ZFP_TimeInOut.PersonCardID='" & Replace(IDcard, "'", "''") & "' and TigerWebServerPlus.dbo.ZFP_TimeInOut.TimeInout  = '" & ConvertDateTime(CDate(gexTimeCard.GetValue("TimeInout"))) & "'  "
                cExecute.sqlStr = cmdsqlStr

                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()
                UpdateLogfile("ลบเวลารถรับส่ง", Old_DaTA, New_DaTA, IDcard)
            Catch ex As Exception
                ' On failure the delete is undone and the grid is not reloaded.
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            LoadData()
        End If

    End Sub
    Private Sub SaveData()
        ' Pushes pending grid edits into the DataTable before the adapter writes them out.
        gexTimeCard.UpdateData()
        da_Table.Update(ds_Table, "TAP_TimeInOut")
        gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexTimeCard.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        ' Reloading refetches the rows, so the grid shows what the database now holds.
        LoadData()
        gexTimeCard.MoveFirst()
        ckA = False
    End Sub
    Private Sub gexTimeCard_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexTimeCard.AddingRecord

    End Sub
    Private Sub gexTimeCard_CancelingRowEdit(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionCancelEventArgs) Handles gexTimeCard.CancelingRowEdit
        ' Leaves the abandoned new row and turns off adding on the grid.
        gexTimeCard.MoveFirst()
        gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
    End Sub
    Private Sub gexTimeCard_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexTimeCard.RecordAdded
        SaveData()

    End Sub
    Private Sub gexTimeCard_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexTimeCard.RecordUpdated
        ' Turns off add-new at both the grid and table levels and goes back to the first row.
        gexTimeCard.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexTimeCard.MoveFirst()
    End Sub
    Private Sub ccbDateTime_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccbDateTime.CloseUp
        ' Changing the start date refetches the range.
        LoadData()
    End Sub

    Private Sub CalendarCombo1_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalendarCombo1.CloseUp
        ' Changing the end date refetches the range as well.
        LoadData()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub gexTimeCard_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTimeCard.FormattingRow
    End Sub
End Class
