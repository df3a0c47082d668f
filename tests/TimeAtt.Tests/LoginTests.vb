''' <summary>
''' The login rules against the ADM tables: the password lock of the policy is on with 3 tries.
''' </summary>
<Collection("db")>
Public Class LoginTests
    Public Sub New(ByVal db As SqlServerFixture)
    End Sub

    Private Shared Function Fails(ByVal ID_User As Integer) As Integer
        Return CInt(SqlServerFixture.Scalar("select CountLock from ADM_User where ID_User = " & ID_User))
    End Function

    <Fact>
    Public Sub Wrong_user_password_or_company_is_refused_and_the_right_ones_let_the_user_in()
        Using f As New frmLogin_Telrovik
            Assert.Equal(TMsg.ผู้ใช้ไม่ถูกต้อง, f.CheckUser("nobody", "pass1"))
            Assert.Equal(TMsg.ไม่สามารถเข้าระบบได้Lock & "1" & TMsg.ผิดเกิน_ระบบจะทำการ_lock & "3 " & TMsg.ครั้ง, f.CheckUser("somchai", "wrong"))
            Assert.Equal(1, Fails(1))

            Assert.Equal("", f.CheckUser("somchai", "pass1"))
            Assert.Equal(1, LoginTime.L_IDUser)
            Assert.Equal(0, Fails(1))
            Assert.Equal(TMsg.ตรวจสอบเรื่องสิทธิ์, f.CheckCompany(2))
            Assert.Equal("", f.CheckCompany(1))
        End Using
    End Sub

    <Fact>
    Public Sub The_user_is_locked_after_the_set_number_of_wrong_passwords()
        Using f As New frmLogin_Telrovik
            f.CheckUser("suda", "x")
            f.CheckUser("suda", "y")
            Assert.Equal(TMsg.ระบจะทำการlockUser, f.CheckUser("suda", "z"))
            Assert.Equal(TMsg.userนี้โดนlok & "suda", f.CheckUser("suda", "pass2"))
            Assert.Equal(3, Fails(2))
        End Using
    End Sub
End Class
