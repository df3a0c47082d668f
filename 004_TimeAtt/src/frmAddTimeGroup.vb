''' <summary>
''' Adds one swipe (date, time, in/out status and note) for every ticked employee at once, into
''' TAP_TimeInOut on each employee's card, as the single-person add-time screen does for one. An
''' employee with no card gets nothing.
''' </summary>
Public Class frmAddTimeGroup
    Dim da As New Mydata(adoConn, "", "")
    Dim cExecute As connExecute

    Private Sub frmAddTimeGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccbDate.Value = Now.Date
        txtTime.Text = "08:00"
        cboStatus.DisplayMember = "DetailT"
        cboStatus.ValueMember = "ID_SInout"
        cboStatus.DataSource = da.GetDataTable("select ID_SInout, DetailT from TAM_StatusInout order by ID_SInout", "TAM_StatusInout")
        lstPerson.DisplayMember = "NName"
        lstPerson.ValueMember = "PersonID"
        lstPerson.DataSource = da.GetDataTable(LoginTime.sqlPersonName & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode", "Person")
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        For i As Integer = 0 To lstPerson.Items.Count - 1
            lstPerson.SetItemChecked(i, chkAll.Checked)
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim t As Date
        If Not Date.TryParseExact(txtTime.Text.Trim, "H:mm", CIEn, Globalization.DateTimeStyles.None, t) Then
            MessageBox.Show(TMsg.ยังไม่ได้ใส่เวลา, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If lstPerson.CheckedItems.Count = 0 Then Exit Sub
        Dim dT As Date = ccbDate.Value.Date.Add(t.TimeOfDay)
        Dim failed As Boolean = False
        For Each item As DataRowView In lstPerson.CheckedItems
            If item("PersonCardID") & "" = "" Then Continue For
            Try
                cExecute = New connExecute("")
                cExecute.sqlStr = " INSERT INTO TAP_TimeInOut(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,UserChange,DateI) VALUES(?,?,?,?,?,?,?,?)"
                cExecute.cmdConnection()
                cExecute.sqlParameter("NV;D;I;NV;NV;B;NV;D")
                cExecute.parameter("@p1", item("PersonCardID") & "")
                cExecute.parameter("@p2", dT)
                cExecute.parameter("@p3", CInt(Val(cboStatus.SelectedValue & "")))
                cExecute.parameter("@p4", LoginTime.Number_Machine & "")
                cExecute.parameter("@p5", txtNote.Text.Trim)
                cExecute.parameter("@p6", 0)
                cExecute.parameter("@p7", LoginTime.L_User & "," & CStr(Now))
                cExecute.parameter("@p8", dT.Date)
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                failed = True
            End Try
        Next
        If failed Then
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
