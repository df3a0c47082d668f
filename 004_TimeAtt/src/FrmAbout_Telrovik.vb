Imports System.Data.SqlClient

''' <summary>
''' The program's name, version and copyright, and the company now logged in.
''' </summary>
Public Class FrmAbout_Telrovik
    Private Sub FrmAbout_Telrovik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblProduct.Text = Application.ProductName
        lblVersion.Text = "Version " & Application.ProductVersion
        Dim a() As Object = GetType(FrmAbout_Telrovik).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyCopyrightAttribute), False)
        If a.Length > 0 Then lblCopyright.Text = DirectCast(a(0), Reflection.AssemblyCopyrightAttribute).Copyright
        Try
            Dim dt As DataTable = New Mydata(adoConn, "", "").GetDataTable("select Company_NameT from COM_Company where ID_Company = @c", "COM_Company", _
                                                                           New SqlParameter() {New SqlParameter("@c", LoginTime.ID_Company)})
            If dt.Rows.Count > 0 Then lblCompany.Text = dt.Rows(0)("Company_NameT") & ""
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
