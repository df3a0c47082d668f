' Maintains OT settings for each pair of department and position in the company. On load it fills
' the department and position lookups into ds_Table and binds them to the dropdowns of
' gexposition. LoadG1 then inserts a TAM_HPosition header row for each distinct pair found in
' PNT_Person and binds the company's headers to gexposition. Selecting a header runs getDetial,
' which loads that header's TAM_HPositiondetial rows into GridEX1; Button1 saves them, Button2
' deletes one and Button3 exports a joined listing. Every table lives in the shared ds_Table, so
' each load first clears its named table.
Imports System.Data.SqlClient
Public Class frm_Set_ShiftL
    Dim Ckadd As String
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' da_G1 handles only the detail table: getDetial fills it through this adapter and
    ''' Button1_Click saves it through the same one, while da_Table loads every other table.
    ''' </summary>
    Dim da_G1 As New Mydata(adoConn, "", "")
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim tmpID As Double
    Dim LoadTableMaster As New ConnLoadTableMaster
    Private Sub frm_Set_ShiftL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tmpID = 0
        gexposition.Tables(0).Columns("CM2").Caption = LoginTime.L_Cmb2
        gexposition.Tables(0).Columns("PositionID").Caption = "ตำแหน่ง"
        Dim Cmb2 As Integer = 2
        ' On the first load the table does not exist yet, so Tables returns Nothing and Clear
        ' throws; the empty Catch lets that case pass.
        Try
            ds_Table.Tables("CM2").Clear()
        Catch ex As Exception
        End Try
        ' With Cmb2 = 2 this reads PNM_Cmb2.Cmb2ID as ID, Cmb2Code as cmCode and Cmb2NameT as
        ' cmName, and joins code, a space and name into CmCode_Name.
        sqlStr = " SELECT   PNM_Cmb" & Cmb2 & ".Cmb" & Cmb2 & "ID as ID, PNM_Cmb" & Cmb2 & ".Cmb" & Cmb2 & "Code as cmCode, PNM_Cmb" & Cmb2 & ".Cmb" & Cmb2 & "NameT as cmName , PNM_Cmb" & Cmb2 & ".Cmb" & Cmb2 & "Code + ' ' +  PNM_Cmb" & Cmb2 & ".Cmb" & Cmb2 & "NameT as CmCode_Name   from PNM_Cmb" & Cmb2
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        Try
            ds_Table.Tables("PNM_Position").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from PNM_Position"
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_Position", False)

        ' DropDowns(0) gets the departments and DropDowns(1) the positions, so both lookups must
        ' be loaded before this binding.
        CType(gexposition.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "CM2")
        CType(gexposition.DropDowns(1), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "PNM_Position")
        Call LoadG1()
    End Sub
    Private Sub LoadG1()
        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception
        End Try
        ' LoginTime.sqlForm and LoginTime.L_Wh supply the FROM and WHERE text, and Distinct yields
        ' one row per department and position pair.
        sqlStr = " select Distinct   PNT_Person.Cmb2ID ,PNT_Person.PositionID " & LoginTime.sqlForm & LoginTime.L_Wh & "   "
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)


        ' Each pair gets a new GUID as its header ID and its own transaction. An insert that fails
        ' is rolled back without a message, and the loop moves on to the next pair.
        For Each R As DataRow In ds_Table.Tables("PNT_Person").Rows
            Dim tmId As String = System.Guid.NewGuid.ToString
            cExecute = New connExecute("")
            Try
                cExecute.BeginTransaction()
                ' Cmb2ID, PositionID and ID_Company are placed unquoted as numbers, while the GUID
                ' is quoted as text.
                cmdsqlStr = "insert into  TAM_HPosition(CM2,PositionID,ID,ID_Company) values(" & R("Cmb2ID") & "," & R("PositionID") & ",'" & tmId & "'  ," & LoginTime.ID_Company & " )"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
        Next
        Try
            ds_Table.Tables("TAM_HPosition").Clear()
        Catch ex As Exception
        End Try
        ' Only headers for the logged-in company are shown, whether they were inserted just now or
        ' already existed.
        sqlStr = " SELECT  * From TAM_HPosition   Where ID_Company=" & LoginTime.ID_Company & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_HPosition", False)
        gexposition.SetDataBinding(ds_Table, "TAM_HPosition")
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' UpdateData pushes any cell still being edited into the bound table, so the save that
        ' follows includes it.
        GridEX1.UpdateData()
        da_G1.Update(ds_Table, "TAM_HPositiondetial")
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK)
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New frmExportProcess
        Try
            ds_Table.Tables("EX").Clear()
        Catch ex As Exception
        End Try
        ' Inner joins link each header to its detail rows and to the department and position
        ' names, so headers with no detail rows are left out of the export.
        sqlStr = " SELECT        PNM_Cmb2.Cmb2NameT, PNM_Position.PositionNameT, TAM_HPositiondetial.AgeS, TAM_HPositiondetial.AgeE, TAM_HPositiondetial.F1, TAM_HPositiondetial.F2, TAM_HPositiondetial.F3," & _
                 "    TAM_HPositiondetial.F4, TAM_HPositiondetial.Note "
        sqlStr = sqlStr & "       FROM            TAM_HPosition INNER JOIN     TAM_HPositiondetial ON TAM_HPosition.ID = TAM_HPositiondetial.ID INNER JOIN " & _
                 "  PNM_Cmb2 ON TAM_HPosition.CM2 = PNM_Cmb2.Cmb2ID INNER JOIN     " & _
                 " PNM_Position ON TAM_HPosition.PositionID = PNM_Position.PositionID "
        sqlStr = sqlStr & "    Where ID_Company=" & LoginTime.ID_Company & "  Order by PNM_Cmb2.Cmb2NameT, PNM_Position.PositionNameT, TAM_HPositiondetial.AgeS  "
        da_Table.GetDataset(ds_Table, sqlStr, "EX", False)
        Me.GridEX2.SetDataBinding(ds_Table, "EX")
        ' A copy is handed over so the export form keeps its own table even after "EX" is cleared
        ' again.
        f.ds_.Tables.Add(ds_Table.Tables("EX").Copy)
        f.gdxExport = Me.GridEX2
        f.Old_DaTA_ = "Export Excel"
        f.New_DaTA_ = Me.Name
        f.ShowDialog()
    End Sub
    Private Sub G1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexposition.FormattingRow
    End Sub
    Private Sub G1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexposition.SelectionChanged
        getDetial()
    End Sub
    Public Sub getDetial()
        Try
            ' Appending "" turns a missing value into an empty string, and doubled quotes keep the
            ' ID inside the SQL literal.
            Dim soID As String = gexposition.GetValue("ID") & ""
            Try
                ds_Table.Tables("TAM_HPositiondetial").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "select * from TAM_HPositiondetial  Where ID='" & soID.Replace("'", "''") & "'  Order by AgeS "
            da_G1.GetDataset(ds_Table, sqlStr, "TAM_HPositiondetial", False)
            GridEX1.SetDataBinding(ds_Table, "TAM_HPositiondetial")
        Catch ex As Exception
        End Try
        ' Label1 is reset before each lookup. If a lookup fails, for example because no header is
        ' current and the filter is left as " ID = ", the label keeps only what was set so far.
        Try
            Label1.Text = "แผนก   "
            Dim dv As New DataView(ds_Table.Tables("CM2"))
            ' For a header with CM2 = 5 the filter is " ID = 5", which matches the ID alias from
            ' the department query.
            dv.RowFilter = " ID = " & gexposition.GetValue("CM2")
            If dv.Count > 0 Then
                Label1.Text = "แผนก  " & dv.Item(0)("cmName")
            End If
            dv = New DataView(ds_Table.Tables("PNM_Position"))
            dv.RowFilter = " PositionID = " & gexposition.GetValue("PositionID")
            If dv.Count > 0 Then
                Label1.Text = Label1.Text & " \ ตำแหน่ง  " & dv.Item(0)("PositionNameT")
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub GridEX1_AddingRecord(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridEX1.AddingRecord
        ' A new detail row takes the selected header's ID, which links it to that header.
        GridEX1.SetValue("ID", gexposition.GetValue("ID"))
    End Sub

    Private Sub GridEX1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Old_DaTA = "การตั้งค่า OT ตามตำแหน่ง"
        ' The log entry is a comma-joined list of the current detail row's values.
        New_DaTA = GridEX1.GetValue("ID") & "," & GridEX1.GetValue("ID") & "," & GridEX1.GetValue("ageS") & "," & GridEX1.GetValue("ageE") & "," & GridEX1.GetValue("F1") & "," & GridEX1.GetValue("F2") & "," & GridEX1.GetValue("F3") & "," & GridEX1.GetValue("F4") & "," & GridEX1.GetValue("Note")
        UpdateLogfile("DEL OT by Position", Old_DaTA, New_DaTA, "")
        ' The row is removed by its IDR key. The log above is written first, so it is recorded
        ' even if the delete fails.
        Dim strID As String = GridEX1.GetValue("IDR")
        cExecute = New connExecute("")
        Try
            cExecute.BeginTransaction()
            cmdsqlStr = " Delete  TAM_HPositiondetial Where IDR= " & strID
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

        cExecute.Close()
        ' The detail grid is reloaded so that it shows the table after the delete.
        Call getDetial()
    End Sub
End Class
