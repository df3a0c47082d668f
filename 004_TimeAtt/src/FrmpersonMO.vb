Imports System.Data.SqlClient

''' <summary>
''' Picks one person when an import meets an employee code that more than one person holds. The
''' caller puts the code in TextBox1 and itself in frm_Find; a double click on a row (or closing on
''' a selected row) writes that row's PersonID into frm_Find.TextBox11, where the caller reads it.
''' </summary>
Public Class FrmpersonMO
    Public frm_Find As Object
    Dim da As New Mydata(adoConn, "", "")
    Dim dtPerson As DataTable

    Private Sub FrmpersonMO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadPerson()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then LoadPerson()
    End Sub

    Sub LoadPerson()
        dtPerson = da.GetDataTable("select PersonID, PersonCode, FnameT, LnameT, ResignStatus from PNT_Person where PersonCode = @code order by PersonID", "Person", _
                                   New SqlParameter() {New SqlParameter("@code", TextBox1.Text.Trim)})
        GridEX1.DataSource = dtPerson
        GridEX1.RetrieveStructure()
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        If PickRow() Then Me.Close()
    End Sub

    Private Function PickRow() As Boolean
        If dtPerson Is Nothing OrElse dtPerson.Rows.Count = 0 Then Return False
        Dim id As Object = GridEX1.GetValue("PersonID")
        If id Is Nothing OrElse IsDBNull(id) Then Return False
        If frm_Find IsNot Nothing Then frm_Find.TextBox11.Text = id & ""
        Return True
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        PickRow()
        Me.Close()
    End Sub
End Class
