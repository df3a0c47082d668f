''' <summary>
''' The login dialog as CallLoadMain shows it, with the password policy's lock on after 3 wrong
''' passwords: wrong user, wrong password, no right to the company, the lock, a good login, and the
''' window's close box, which ends the program as Cancel does (main_Win ends on No).
''' </summary>
<Collection("db")>
Public Class LoginTests
    Public Sub New(ByVal db As SqlServerFixture)
    End Sub

    ''' <summary>
    ''' Types user and password in the shown dialog and clicks OK, then closes it with the close box
    ''' when it is still open: the dialog's result and the messages it showed, as "No:message".
    ''' </summary>
    Private Shared Function Login(ByVal user As String, ByVal password As String) As String
        Dim result As DialogResult
        Ui.Messages.Clear()
        Using f As New frmLogin_Telrovik
            Ui.WhileShown(Of frmLogin_Telrovik)(Sub() result = f.ShowDialog(),
                                                Sub(d)
                                                    d.txtId_emp.Text = user
                                                    d.txtPass.Text = password
                                                    d.btnOK.PerformClick()
                                                    If d.Visible Then d.Close()
                                                End Sub)
        End Using
        Return result.ToString() & ":" & String.Join("|", Ui.Messages)
    End Function

    <Fact>
    Public Sub Wrong_user_password_company_and_the_lock_are_refused_and_the_right_ones_let_the_user_in()
        SqlServerFixture.Run("insert into ADM_User (UserName, Pwd) values ('somchai', 'pass1')",
                             "insert into ADM_User (UserName, Pwd) values ('suda', 'pass2')",
                             "update TAM_ConfigProgramTime set PasswordLock = 1, PasswordLockTime = 3")
        Try
            Assert.Equal("No:" & TMsg.ผู้ใช้ไม่ถูกต้อง, Login("nobody", "pass1"))
            Assert.Equal("No:" & TMsg.ไม่สามารถเข้าระบบได้Lock & "1" & TMsg.ผิดเกิน_ระบบจะทำการ_lock & "3 " & TMsg.ครั้ง, Login("somchai", "wrong"))
            Assert.Equal("No:" & TMsg.ตรวจสอบเรื่องสิทธิ์, Login("somchai", "pass1"))
            Assert.Equal(0, CInt(SqlServerFixture.Scalar("select CountLock from ADM_User where UserName = 'somchai'")))
            SqlServerFixture.Run("insert into ADM_ckCompany (ID_User, ID_Company) select ID_User, 1 from ADM_User where UserName = 'somchai'")
            Assert.Equal("OK:", Login("somchai", "pass1"))
            Assert.Equal("somchai|1", LoginTime.L_User & "|" & LoginTime.ID_Company)

            Login("suda", "x")
            Login("suda", "y")
            Assert.Equal("No:" & TMsg.ระบจะทำการlockUser, Login("suda", "z"))
            Assert.Equal("No:" & TMsg.userนี้โดนlok & "suda", Login("suda", "pass2"))
        Finally
            SqlServerFixture.Run("update TAM_ConfigProgramTime set PasswordLock = null, PasswordLockTime = null",
                                 "delete from ADM_ckCompany where ID_User in (select ID_User from ADM_User where UserName in ('somchai', 'suda'))",
                                 "delete from ADM_User where UserName in ('somchai', 'suda')")
            SqlServerFixture.Login("admin", "admin")
        End Try
    End Sub
End Class
