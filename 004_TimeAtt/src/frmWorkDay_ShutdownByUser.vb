Imports System.Data.SqlClient

''' <summary>
''' One employee's shutdown days (TAP_Work_Shutdown): the day process treats such a day as a
''' holiday paid at the rate given, a fixed amount (F) or a share of the hourly base (%). Saving
''' replaces the row of the date; the employee's rows are listed below.
''' </summary>
Public Class frmWorkDay_ShutdownByUser
    Public IDEmp As Object
    Dim da As New Mydata(adoConn, "", "")

    Private Sub frmWorkDay_ShutdownByUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If cboType.Items.Count = 0 Then cboType.Items.AddRange(New Object() {"F", "%"})
        cboType.SelectedIndex = 0
    End Sub

    Public Sub LoadOT()
        gexShutdown.DataSource = da.GetDataTable("select Date_, TypeShoutDown, RateShoutDown, Note_ from TAP_Work_Shutdown where PersonID = @p order by Date_ desc", _
                                                 "TAP_Work_Shutdown", New SqlParameter() {New SqlParameter("@p", Val(IDEmp & ""))})
        gexShutdown.RetrieveStructure()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If cboType.SelectedIndex < 0 Then cboType.SelectedIndex = 0
        Try
            SaveShutdown(Val(IDEmp & ""), ccbDate.Value.Date, cboType.Text, numRate.Value, txtNote.Text.Trim)
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        LoadOT()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Call New connExecute(adoConn).ExecuteNonQuery("delete from TAP_Work_Shutdown where PersonID = @p and Date_ = @d", _
            New SqlParameter() {New SqlParameter("@p", Val(IDEmp & "")), New SqlParameter("@d", ccbDate.Value.Date)})
        LoadOT()
    End Sub

    ''' <summary>
    ''' Writes the shutdown day of one employee, replacing any row of that date.
    ''' </summary>
    Public Shared Sub SaveShutdown(ByVal PersonID As Double, ByVal Day As Date, ByVal TypeShutdown As String, ByVal Rate As Decimal, ByVal Note As String)
        Dim c As New connExecute(adoConn)
        c.ExecuteNonQuery("delete from TAP_Work_Shutdown where PersonID = @p and Date_ = @d", _
            New SqlParameter() {New SqlParameter("@p", PersonID), New SqlParameter("@d", Day)})
        c.ExecuteNonQuery("insert into TAP_Work_Shutdown (PersonID, Date_, TypeShoutDown, RateShoutDown, Note_) values (@p, @d, @t, @r, @n)", _
            New SqlParameter() {New SqlParameter("@p", PersonID), New SqlParameter("@d", Day), New SqlParameter("@t", TypeShutdown), _
                                New SqlParameter("@r", CDbl(Rate)), New SqlParameter("@n", Note)})
    End Sub
End Class
