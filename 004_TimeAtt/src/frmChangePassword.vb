' Lets the user shown in txtUser change their password: clicking Button1 loads their ADM_User row,
' checks the old password, the confirmation and an optional strength policy, then writes the new
' password back. When the table has a Pwd2 column, the password goes encrypted into Pwd2 and Pwd
' is blanked; otherwise it goes as plain text into Pwd. The form-level ds and dr hold the loaded
' row between the checks and the update.
Imports System.Windows.Forms
Public Class frmChangePassword
    Dim daUser As New Mydata(adoConn, "", "")
    Dim da As New Mydata(adoConn, "", "")
    Dim ds As New DataSet
    Dim dr As DataRow
    Dim sql As String
    Dim policy As New ApproveForm.PasswordPolicy

    ''' <summary>
    ''' Label text is swapped only when Lang is "E"; otherwise the designer text stays. LoadLabel
    ''' runs first, then the Ck_Label indexes 1 to 7 map to the caption, labels and buttons.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 2)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 3)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label4.Text = LoginTime.Ck_Label(Me.Name, 5)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 6)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 7)
        End If
    End Sub

    Private Sub frmChangePassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        txtUser.Text = LoginTime.L_User
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Quotes are doubled so a name containing an apostrophe stays inside the SQL literal.
        sql = "select * from ADM_User where Username='" & Trim(txtUser.Text).Replace("'", "''") & "'"
        daUser.GetDataset(ds, sql, "User", False)
        If ds.Tables("User").Rows.Count = 0 Then
            MessageBox.Show(TMsg.ผู้ใช้ไม่ถูกต้อง, TMsg.ผลการทำงาน)
        Else
            dr = ds.Tables("User").Rows(0)
            ' The encrypted path is used only when the column exists and holds a value; a user
            ' with an empty Pwd2 is still checked against Pwd.
            If ds.Tables("User").Columns.Contains("Pwd2") AndAlso dr("Pwd2") & "" <> "" Then
                Dim MyCrypt As New MyCrypt
                Dim m As String = dr("Pwd2") & ""
                Try
                    ' If decryption throws, m keeps the stored text unchanged.
                    If m <> "" Then m = MyCrypt.Decrypt(m)
                Catch ex As Exception
                End Try
                ' Trimming and stripping apostrophes here mirrors how new passwords are stored, so
                ' "ab'c" set earlier matches "ab'c" typed now.
                If txtOldPassword.Text.Trim.Replace("'", "") <> m Then
                    MessageBox.Show(TMsg.รหัสผ่านไม่ถูกต้อง, TMsg.ผลการทำงาน)
                    Exit Sub
                End If
            Else
                If dr("Pwd") <> Trim(txtOldPassword.Text) Then
                    MessageBox.Show(TMsg.รหัสผ่านไม่ถูกต้อง, TMsg.ผลการทำงาน)
                    Exit Sub
                End If
            End If
            ' Both sides are trimmed, so "abc " and "abc" count as equal.
            If Trim(txtNewPassword.Text) <> Trim(txtComfirmPassword.Text) Then
                MessageBox.Show(TMsg.ยืนยันรหัสผ่านไม่ถูกต้อง, TMsg.ผลการทำงาน)
                Exit Sub
            End If
            If policy.PasswordStrong Then
                If ApproveForm.PasswordPolicy.IsStrongPassword(Trim(txtNewPassword.Text)) = False Then
                    MessageBox.Show("ต้องมี อักษรพิเศษอย่างน้อย " & policy.PasswordStrongSpecialChar & " ตัว", TMsg.ผลการทำงาน)
                    Exit Sub
                End If
            Else
            End If

            dr = ds.Tables("User").Rows(0)
            If ds.Tables("User").Columns.Contains("Pwd2") Then
                Dim MyCrypt As New MyCrypt
                Dim p As String = txtNewPassword.Text.Trim.Replace("'", "")
                Try
                    ' An empty new password is stored as empty, and if encryption throws, p stays
                    ' as plain text.
                    If p <> "" Then p = MyCrypt.Encrypt(p)
                Catch ex As Exception
                End Try
                dr("Pwd2") = p
                dr("Pwd") = ""
            Else
                dr("Pwd") = txtNewPassword.Text.Trim.Replace("'", "")
            End If

            ' Commits pending row edits before Update writes the table back.
            BindingContext(ds, "User").EndCurrentEdit()
            daUser.Update(ds, "User")
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If

    End Sub

    Private Sub txtOldPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOldPassword.KeyPress
        ' Enter (code 13) moves focus along old, new, confirm, then Button1.
        If Asc(e.KeyChar) = 13 Then Me.txtNewPassword.Focus()
    End Sub

    Private Sub txtNewPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNewPassword.KeyPress
        If Asc(e.KeyChar) = 13 Then Me.txtComfirmPassword.Focus()
    End Sub

    Private Sub txtComfirmPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComfirmPassword.KeyPress
        If Asc(e.KeyChar) = 13 Then Me.Button1.Focus()
    End Sub
End Class
