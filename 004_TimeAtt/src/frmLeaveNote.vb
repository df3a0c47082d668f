Imports System.Data.SqlClient

''' <summary>
''' The note beside the leave form: the name of leave type L and the company's rules for it
''' (TAM_ConfigLeave). While it is shown (CkShow) the leave form calls LHD each time the leave type
''' changes.
''' </summary>
Public Class frmLeaveNote
    Public L As Object
    Dim da As New Mydata(adoConn, "", "")

    Public ReadOnly Property CkShow() As Boolean
        Get
            Return Me.Visible
        End Get
    End Property

    Public Sub LHD()
        Dim ps() As SqlParameter = {New SqlParameter("@l", Val(L & "")), New SqlParameter("@c", LoginTime.ID_Company)}
        Dim dtLeave As DataTable = da.GetDataTable("select Leave_NameT from TAM_Leave where ID_Leave = @l", "TAM_Leave", _
                                                   New SqlParameter() {New SqlParameter("@l", Val(L & ""))})
        lblLeave.Text = If(dtLeave.Rows.Count > 0, dtLeave.Rows(0)("Leave_NameT") & "", "")
        gexConfig.DataSource = da.GetDataTable("select * from TAM_ConfigLeave where ID_Leave = @l and ID_Company = @c order by Leave_Level", "TAM_ConfigLeave", ps)
        gexConfig.RetrieveStructure()
    End Sub
End Class
