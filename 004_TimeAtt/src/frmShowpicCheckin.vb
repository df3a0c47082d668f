Imports System.Data.SqlClient

''' <summary>
''' The check-ins of a day (TAP_TimeInOut, not deleted) with the employee each card belongs to;
''' the picture of the employee on the selected row shows beside the list.
''' </summary>
Public Class frmShowpicCheckin
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Private Sub frmShowpicCheckin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccb1.Value = Now.Date
        LoadData()
    End Sub

    Private Sub LoadData()
        Dim sql As String = LoginTime.sqlPersonName_Only & ", TAP_TimeInOut.DateInOut, TAP_TimeInOut.MachineNo, TAP_TimeInOut.AddMemo " & LoginTime.sqlForm & _
            " INNER JOIN TAP_TimeInOut ON PNT_Person.PersonCardID = TAP_TimeInOut.ID_Card " & LoginTime.L_Wh_NoResig & _
            " and TAP_TimeInOut.DateInOut >= @d1 and TAP_TimeInOut.DateInOut < @d2 and isnull(TAP_TimeInOut.StatusDel, 0) = 0 Order by PNT_Person.PersonCode, TAP_TimeInOut.DateInOut"
        If ds_Table.Tables.Contains("TimeInOut") Then ds_Table.Tables.Remove("TimeInOut")
        ds_Table.Tables.Add(da_Table.GetDataTable(sql, "TimeInOut", New SqlParameter() {New SqlParameter("@d1", ccb1.Value.Date), New SqlParameter("@d2", ccb1.Value.Date.AddDays(1))}))
        gexTime.SetDataBinding(ds_Table, "TimeInOut")
        gexTime.RetrieveStructure()
        For Each c As Janus.Windows.GridEX.GridEXColumn In gexTime.RootTable.Columns
            Select Case c.Key
                Case "PersonID", "PersonCode" : c.Visible = False
                Case "NName" : c.Caption = "ชื่อ - สกุล"
                Case "DateInOut" : c.Caption = "เวลา"
                Case "MachineNo" : c.Caption = "เครื่อง"
                Case "AddMemo" : c.Caption = "หมายเหตุ"
            End Select
        Next
        ShowPic()
    End Sub

    Private Sub ShowPic()
        Dim r As Janus.Windows.GridEX.GridEXRow = gexTime.GetRow()
        PictureBox1.Image = If(r Is Nothing, Nothing, EmpPic(CType(r.DataRow, DataRowView)("PersonID") & ""))
    End Sub

    Private Sub gexTime_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexTime.SelectionChanged
        ShowPic()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LoadData()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
