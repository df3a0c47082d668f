''' <summary>
''' Moves an employee's card scans (TAP_TimeInOut) of a period from the old employee code to the
''' new one (โอนข้อมูล Time จากรหัสเดิม), for an employee who came back under a new code or card:
''' scans the new card already has are not repeated, and the old card's scans stay.
''' </summary>
Public Class frmMetFormOldEmp
    Inherits System.Windows.Forms.Form

    Private txtOld As New TextBox
    Private txtNew As New TextBox
    Private dtpStart As New DateTimePicker
    Private dtpEnd As New DateTimePicker
    Private WithEvents btnMove As New Button
    Private WithEvents btnClose As New Button
    Private da As New Mydata(adoConn, "", "")

    Public Sub New()
        MyBase.New()
        Me.Text = "โอนข้อมูล Time จากรหัสเดิม"
        Me.ClientSize = New Size(360, 170)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        AddLabel("รหัสเดิม", 15)
        AddLabel("รหัสใหม่", 45)
        AddLabel("ตั้งแต่วันที่", 75)
        AddLabel("ถึงวันที่", 105)
        txtOld.SetBounds(110, 12, 120, 20)
        txtNew.SetBounds(110, 42, 120, 20)
        dtpStart.Format = DateTimePickerFormat.Short
        dtpStart.SetBounds(110, 72, 120, 20)
        dtpStart.Value = New Date(Today.Year, Today.Month, 1)
        dtpEnd.Format = DateTimePickerFormat.Short
        dtpEnd.SetBounds(110, 102, 120, 20)
        btnMove.SetBounds(160, 135, 90, 26)
        btnMove.Text = "โอนข้อมูล"
        btnClose.SetBounds(260, 135, 90, 26)
        btnClose.Text = "ปิด"
        Me.Controls.AddRange(New Control() {txtOld, txtNew, dtpStart, dtpEnd, btnMove, btnClose})
    End Sub

    Private Sub AddLabel(ByVal text As String, ByVal top As Integer)
        Dim l As New Label
        l.Text = text
        l.AutoSize = True
        l.Location = New Point(15, top)
        Me.Controls.Add(l)
    End Sub

    ' The card of an employee code, resigned or not, or "" when there is none.
    Private Function CardOf(ByVal code As String) As String
        Dim dt As DataTable = da.GetDataTable("SELECT PersonCardID FROM PNT_Person WHERE PersonCode = @c", "Card", New SqlParameter() {New SqlParameter("@c", code.Trim)})
        If dt.Rows.Count = 0 Then Return ""
        Return (dt.Rows(0)("PersonCardID") & "").Trim
    End Function

    Private Sub btnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMove.Click
        Dim oldCard As String = CardOf(txtOld.Text)
        Dim newCard As String = CardOf(txtNew.Text)
        If oldCard = "" Or newCard = "" Or oldCard = newCard Then
            MessageBox.Show("ไม่พบรหัสพนักงาน", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim c As New connExecute("")
        Dim n As Integer
        c.BeginTransaction()
        Try
            n = c.ExecuteNonQuery("INSERT INTO TAP_TimeInOut (ID_Card, DateInOut, ID_SInOut, MachineNo, AddMemo, StatusDel, DateI, UserChange) " & _
                "SELECT @new, o.DateInOut, o.ID_SInOut, o.MachineNo, o.AddMemo, o.StatusDel, o.DateI, @u FROM TAP_TimeInOut o " & _
                "WHERE o.ID_Card = @old AND o.DateInOut >= @s AND o.DateInOut < @e " & _
                "AND NOT EXISTS (SELECT * FROM TAP_TimeInOut n WHERE n.ID_Card = @new AND n.DateInOut = o.DateInOut)", _
                New SqlParameter() {New SqlParameter("@new", newCard), New SqlParameter("@old", oldCard), New SqlParameter("@u", LoginTime.L_User), _
                New SqlParameter("@s", dtpStart.Value.Date), New SqlParameter("@e", dtpEnd.Value.Date.AddDays(1))})
            c.Commit()
        Catch ex As Exception
            c.Rollback()
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้ & " " & ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย & " (" & n & ")", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
