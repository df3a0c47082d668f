Imports System.Data.SqlClient

''' <summary>
''' The annual leave each employee brings over from the old year (TAP_DataTime.Move_Annal_D, _H
''' and _M: days, hours and minutes), the right the leave-year import names old rights, beside
''' the leave year (Year_Annal) it belongs to. Changed rows are written back with Save.
''' </summary>
Public Class frmSummerOld
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Private Sub frmSummerOld_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub LoadData()
        Dim sql As String = LoginTime.sqlPersonName_Only & ", TAP_DataTime.Year_Annal, TAP_DataTime.Move_Annal_D, TAP_DataTime.Move_Annal_H, TAP_DataTime.Move_Annal_M " & LoginTime.sqlForm & _
            " INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " & LoginTime.L_Wh & " Order by PNT_Person.PersonCode"
        If ds_Table.Tables.Contains("Person") Then ds_Table.Tables.Remove("Person")
        Dim dt As DataTable = da_Table.GetDataTable(sql, "Person")
        ds_Table.Tables.Add(dt)
        dt.AcceptChanges()
        gexPerson.SetDataBinding(ds_Table, "Person")
        gexPerson.RetrieveStructure()
        For Each c As Janus.Windows.GridEX.GridEXColumn In gexPerson.RootTable.Columns
            Select Case c.Key
                Case "PersonID", "PersonCode" : c.Visible = False
                Case "NName" : c.Caption = "ชื่อ - สกุล" : c.EditType = Janus.Windows.GridEX.EditType.NoEdit
                Case "Year_Annal" : c.Caption = "ปีพักร้อน" : c.EditType = Janus.Windows.GridEX.EditType.NoEdit
                Case "Move_Annal_D" : c.Caption = "วัน"
                Case "Move_Annal_H" : c.Caption = "ชั่วโมง"
                Case "Move_Annal_M" : c.Caption = "นาที"
            End Select
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim err As String = SaveRows()
        If err <> "" Then
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้ & vbCrLf & err, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>Writes the changed rows in one transaction and reloads; returns "" or the error.</summary>
    Friend Function SaveRows() As String
        gexPerson.UpdateData()
        Dim cExec As New connExecute("")
        Try
            cExec.BeginTransaction()
            For Each dr As DataRow In ds_Table.Tables("Person").Rows
                If dr.RowState <> DataRowState.Modified Then Continue For
                cExec.ExecuteNonQuery("update TAP_DataTime set Move_Annal_D = @d, Move_Annal_H = @h, Move_Annal_M = @m where PersonID = @id", New SqlParameter() { _
                    New SqlParameter("@d", Val(dr("Move_Annal_D") & "")), New SqlParameter("@h", Val(dr("Move_Annal_H") & "")), _
                    New SqlParameter("@m", Val(dr("Move_Annal_M") & "")), New SqlParameter("@id", dr("PersonID"))})
            Next
            cExec.Commit()
        Catch ex As Exception
            cExec.Rollback()
            Return ex.Message
        End Try
        LoadData()
        Return ""
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
