Imports System.Data.SqlClient

''' <summary>
''' The shifts of a year, one row per month with the shift of each day (DS1 to DS31): of shift
''' template Tv (TAM_ShifttemplateDetail), or with ckuser of employee userid (TAM_Work).
''' </summary>
Public Class frmShiftDetail
    Public TY As String
    Public TS As String
    Public Tv As Object
    Public ckuser As Boolean
    Public userid As Integer
    Dim da As New Mydata(adoConn, "", "")

    Private Sub frmShiftDetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim days As String = ""
        For d As Integer = 1 To 31
            days &= ", DS" & d
        Next
        Dim sql As String
        Dim ps As New List(Of SqlParameter)
        ps.Add(New SqlParameter("@y", CInt(Val(TY & ""))))
        If ckuser Then
            sql = "select work_Month" & days & " from TAM_Work where PersonID = @id and Work_Year = @y order by work_Month"
            ps.Add(New SqlParameter("@id", userid))
        Else
            sql = "select work_Month" & days & " from TAM_ShifttemplateDetail where ID_Shifttemplate = @id and Work_Year = @y order by work_Month"
            ps.Add(New SqlParameter("@id", CInt(Val(Tv & ""))))
        End If
        lblTemplate.Text = TS & "  " & TY
        gexDetail.DataSource = da.GetDataTable(sql, "Detail", ps.ToArray())
        gexDetail.RetrieveStructure()
        gexDetail.RootTable.Columns("work_Month").Caption = "เดือน"
        For d As Integer = 1 To 31
            gexDetail.RootTable.Columns("DS" & d).Caption = CStr(d)
        Next
    End Sub
End Class
