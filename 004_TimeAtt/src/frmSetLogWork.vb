Imports System.Data.SqlClient

''' <summary>
''' The hours each employee works in a month's period (TAP_TimSheet_LogWork: TotalH and Note_ by
''' Y_, M_ and P_) and the employee's OT setting (TAP_TimSheet_LogWorkOT.OT). The month
''' processing takes TotalH in place of the counted time when OT is above 0, and puts the
''' overtime into the OT slot that OT names.
''' </summary>
Public Class frmSetLogWork
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim Loading As Boolean = True

    Private Sub frmSetLogWork_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nudYear.Value = Now.Year
        cboMonth.SelectedIndex = Now.Month - 1
        cboPeriod.SelectedIndex = 0
        Loading = False
        LoadData()
    End Sub

    Private Function Params() As SqlParameter()
        Return New SqlParameter() {New SqlParameter("@y", CInt(nudYear.Value)), New SqlParameter("@m", cboMonth.SelectedIndex + 1), New SqlParameter("@p", cboPeriod.SelectedIndex + 1)}
    End Function

    Private Sub LoadData()
        If Loading Then Exit Sub
        Dim sql As String = LoginTime.sqlPersonName_Only & ", TAP_TimSheet_LogWork.TotalH, TAP_TimSheet_LogWorkOT.OT, TAP_TimSheet_LogWork.Note_ " & LoginTime.sqlForm & _
            " LEFT OUTER JOIN TAP_TimSheet_LogWork ON PNT_Person.PersonID = TAP_TimSheet_LogWork.PersonID and TAP_TimSheet_LogWork.Y_ = @y and TAP_TimSheet_LogWork.M_ = @m and TAP_TimSheet_LogWork.P_ = @p " & _
            " LEFT OUTER JOIN TAP_TimSheet_LogWorkOT ON PNT_Person.PersonID = TAP_TimSheet_LogWorkOT.PersonID " & LoginTime.L_Wh & " Order by PNT_Person.PersonCode"
        If ds_Table.Tables.Contains("Person") Then ds_Table.Tables.Remove("Person")
        Dim dt As DataTable = da_Table.GetDataTable(sql, "Person", Params())
        ds_Table.Tables.Add(dt)
        dt.AcceptChanges()
        gexPerson.SetDataBinding(ds_Table, "Person")
        gexPerson.RetrieveStructure()
        For Each c As Janus.Windows.GridEX.GridEXColumn In gexPerson.RootTable.Columns
            Select Case c.Key
                Case "PersonID", "PersonCode" : c.Visible = False
                Case "NName" : c.Caption = "ชื่อ - สกุล" : c.EditType = Janus.Windows.GridEX.EditType.NoEdit
                Case "TotalH" : c.Caption = "ชั่วโมง"
                Case "OT" : c.Caption = "OT"
                Case "Note_" : c.Caption = "หมายเหตุ"
            End Select
        Next
    End Sub

    Private Sub Period_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudYear.ValueChanged, cboMonth.SelectedIndexChanged, cboPeriod.SelectedIndexChanged
        LoadData()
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
                Dim p As New List(Of SqlParameter)(Params())
                p.Add(New SqlParameter("@id", dr("PersonID")))
                cExec.ExecuteNonQuery("delete from TAP_TimSheet_LogWork where PersonID = @id and Y_ = @y and M_ = @m and P_ = @p", p.ToArray())
                If Not IsDBNull(dr("TotalH")) Or (dr("Note_") & "") <> "" Then
                    p = New List(Of SqlParameter)(Params())
                    p.Add(New SqlParameter("@id", dr("PersonID")))
                    p.Add(New SqlParameter("@h", If(IsDBNull(dr("TotalH")), CObj(DBNull.Value), dr("TotalH"))))
                    p.Add(New SqlParameter("@note", dr("Note_") & ""))
                    cExec.ExecuteNonQuery("insert into TAP_TimSheet_LogWork(PersonID, Y_, M_, P_, TotalH, Note_) values(@id, @y, @m, @p, @h, @note)", p.ToArray())
                End If
                Dim pOT() As SqlParameter = {New SqlParameter("@id", dr("PersonID")), New SqlParameter("@ot", dr("OT") & "")}
                If cExec.ExecuteNonQuery("update TAP_TimSheet_LogWorkOT set OT = @ot where PersonID = @id", pOT) = 0 Then
                    pOT = New SqlParameter() {New SqlParameter("@id", dr("PersonID")), New SqlParameter("@ot", dr("OT") & "")}
                    cExec.ExecuteNonQuery("insert into TAP_TimSheet_LogWorkOT(PersonID, OT) values(@id, @ot)", pOT)
                End If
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
