Imports System.Data.SqlClient

''' <summary>
''' The company's six special codes (TAM_ConfigHospital: CodeFood1-6, NameFood1-6 and whether each
''' counts as a day, Ck_CoutdaySp1-6), one row per company. Saving writes the row and reloads the
''' codes the program keeps (Load_Hospital). While it is open the tools screen's buttons are
''' disabled, as for the other setting screens.
''' </summary>
Public Class frmSethospital
    Public FRTool As frmtoolsconfig
    Dim da As New Mydata(adoConn, "", "")

    Private Function Box(ByVal Name As String) As Control
        Return Panel1.Controls(Name)
    End Function

    Private Sub frmSethospital_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FRTool IsNot Nothing Then FRTool.GroupBox1.Enabled = False
        Dim dt As DataTable = da.GetDataTable("select * from TAM_ConfigHospital where ID_Company = @c", "TAM_ConfigHospital", _
                                              New SqlParameter() {New SqlParameter("@c", LoginTime.ID_Company)})
        If dt.Rows.Count = 0 Then Exit Sub
        For i As Integer = 1 To 6
            Box("txtCode" & i).Text = dt.Rows(0)("CodeFood" & i) & ""
            Box("txtName" & i).Text = dt.Rows(0)("NameFood" & i) & ""
            DirectCast(Box("chkCount" & i), CheckBox).Checked = (dt.Rows(0)("Ck_CoutdaySp" & i) & "").ToLower = "true"
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim c As New connExecute(adoConn)
        Dim sets As String = ""
        For i As Integer = 1 To 6
            sets &= If(i > 1, ", ", "") & "CodeFood" & i & " = @code" & i & ", NameFood" & i & " = @name" & i & ", Ck_CoutdaySp" & i & " = @ck" & i
        Next
        Dim ps As New List(Of SqlParameter)
        ps.Add(New SqlParameter("@c", LoginTime.ID_Company))
        For i As Integer = 1 To 6
            ps.Add(New SqlParameter("@code" & i, Box("txtCode" & i).Text.Trim))
            ps.Add(New SqlParameter("@name" & i, Box("txtName" & i).Text.Trim))
            ps.Add(New SqlParameter("@ck" & i, DirectCast(Box("chkCount" & i), CheckBox).Checked))
        Next
        Try
            If c.ExecuteNonQuery("update TAM_ConfigHospital set " & sets & " where ID_Company = @c", ps.ToArray()) = 0 Then
                Dim cols As String = "", vals As String = ""
                For i As Integer = 1 To 6
                    cols &= ", CodeFood" & i & ", NameFood" & i & ", Ck_CoutdaySp" & i
                    vals &= ", @code" & i & ", @name" & i & ", @ck" & i
                Next
                For i As Integer = 0 To ps.Count - 1
                    ps(i) = New SqlParameter(ps(i).ParameterName, ps(i).Value)
                Next
                c.ExecuteNonQuery("insert into TAM_ConfigHospital (ID_Company" & cols & ") values (@c" & vals & ")", ps.ToArray())
            End If
            Load_Hospital(LoginTime.ID_Company)
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSethospital_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If FRTool IsNot Nothing Then FRTool.GroupBox1.Enabled = True
    End Sub
End Class
