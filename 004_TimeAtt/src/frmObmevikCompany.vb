' Lets the logged-in user choose one of the companies linked to their ID and then restarts the
' application. Load reads the companies joined through ADM_ckCompany for LoginTime.L_IDUser and
' binds them to the grid, and TorE relabels the form in English. Selecting saves the company ID,
' user name and encrypted password under a current-user registry key, sets
' MClsCklogin.btObmevikCompany, and restarts.
Imports Microsoft.Win32

Public Class frmObmevikCompany
    Dim ds_conCompany As New DataSet
    Dim da_conCompany As New Mydata(adoConn, "", "")
    Sub TorE()
        If LoginTime.Lang = "E" Then
            Me.Text = "Obmevik Company"
            grd_Detail.Tables(0).Columns(0).Caption = "Code"
            grd_Detail.Tables(0).Columns(1).Caption = "Company Name"
            Button1.Text = "Select"
            Button2.Text = "Close"
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmObmevikCompany_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Clearing stops a reload from appending duplicate rows; the exception thrown when the
            ' table doesn't exist yet on first load is ignored.
            ds_conCompany.Tables("COM_Company").Clear()
        Catch ex As Exception

        End Try

        sqlStr = " SELECT" & _
                  "     COM_Company.ID_Company, COM_Company.Company_Code, COM_Company.Company_NameT, COM_Company.Company_NameE, ADM_ckCompany.ID_User " & _
                  " FROM" & _
                  "   COM_Company INNER JOIN " & _
                  " ADM_ckCompany ON COM_Company.ID_Company = ADM_ckCompany.ID_Company" & _
                  " Where ADM_ckCompany.ID_User = " & LoginTime.L_IDUser
        da_conCompany.GetDataset(ds_conCompany, sqlStr, "COM_Company", False)
        ' With zero or one linked company there is nothing to switch to, so the user is warned and
        ' the form closes.
        If ds_conCompany.Tables("COM_Company").Rows.Count <= 1 Then
            MessageBox.Show(TMsg.คุณสามารถเข้าใช้งานข้มูลได้บริษัทเดียว, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If
        grd_Detail.SetDataBinding(ds_conCompany, "COM_Company")
        TorE()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MClsCklogin.btObmevikCompany = True
        Dim key As RegistryKey
        key = Registry.CurrentUser.CreateSubKey("Software\Tiger\ReLogin")

        key.SetValue("IDcompany", da_conCompany.DS_GetColum(Me, ds_conCompany, "ID_Company", "COM_Company"))
        key.SetValue("user", LoginTime.L_User)
        ' Appending "" turns a Nothing password into an empty string before UTF-8 encoding, and
        ' DPAPI ties the bytes to the current Windows user.
        key.SetValue("PWD", System.Security.Cryptography.ProtectedData.Protect(System.Text.Encoding.UTF8.GetBytes(LoginTime.L_Pwd & ""), Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser))

        Application.Restart()
    End Sub
End Class
