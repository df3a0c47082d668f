''' <summary>
''' The automatic annual-leave check (อัตโนมัติ), also run at login when the company works out
''' annual leave automatically: Ck_Count lists the working employees who have no annual-leave row
''' yet (TAP_SUMMER) and returns how many; the dialog is shown only when there are some, and its
''' button opens the annual-leave calculation (FrmSummer) for them, then checks again.
''' </summary>
Public Class frmSummerAuto
    Inherits System.Windows.Forms.Form

    Private gexPerson As New Janus.Windows.GridEX.GridEX
    Private lblCount As New Label
    Private WithEvents btnCal As New Button
    Private WithEvents btnClose As New Button
    Private da As New Mydata(adoConn, "", "")
    Private ds As New DataSet

    Public Sub New()
        MyBase.New()
        Me.Text = "คำนวณพักร้อนอัตโนมัติ"
        Me.ClientSize = New Size(600, 400)
        Me.StartPosition = FormStartPosition.CenterScreen
        Dim top As New Panel
        top.Dock = DockStyle.Top
        top.Height = 40
        lblCount.SetBounds(10, 13, 300, 20)
        btnCal.SetBounds(320, 7, 150, 26)
        btnCal.Text = "คำนวณพักร้อน"
        btnClose.SetBounds(480, 7, 90, 26)
        btnClose.Text = "ปิด"
        top.Controls.AddRange(New Control() {lblCount, btnCal, btnClose})
        gexPerson.Dock = DockStyle.Fill
        gexPerson.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.Controls.Add(gexPerson)
        Me.Controls.Add(top)
    End Sub

    ''' <summary>Lists the working employees without annual leave worked out and returns how many.</summary>
    Public Function Ck_Count() As Integer
        If ds.Tables.Contains("Person") Then ds.Tables.Remove("Person")
        Dim dt As DataTable = da.GetDataTable(LoginTime.sqlPersonName_Only & LoginTime.sqlForm & LoginTime.L_Wh_NoResig & _
            " and NOT EXISTS (SELECT * FROM TAP_SUMMER WHERE TAP_SUMMER.PersonID = PNT_Person.PersonID) order by PNT_Person.PersonCode", "Person")
        ds.Tables.Add(dt)
        gexPerson.SetDataBinding(ds, "Person")
        gexPerson.RetrieveStructure()
        lblCount.Text = "พนักงานที่ยังไม่คำนวณพักร้อน " & dt.Rows.Count & " คน"
        Return dt.Rows.Count
    End Function

    Private Sub btnCal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCal.Click
        Dim f As New FrmSummer
        f.StartPosition = FormStartPosition.CenterScreen
        f.ShowDialog()
        Ck_Count()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
