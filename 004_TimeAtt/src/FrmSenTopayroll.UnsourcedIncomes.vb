Partial Public Class FrmSenTopayroll

#Region " Transfers whose source is not in the sources "
    ' The transfer list offers these incomes, but no file tells which table holds their amounts.
    ' Each says so and posts nothing.

    Private Sub NoSource()
        MessageBox.Show(TMsg.ไม่พบข้อมูลที่ค้นหา & " : " & ModulClass.New_DaTA, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub Elvonix()
        NoSource()
    End Sub
    Private Sub _112()
        NoSource()
    End Sub
    Private Sub _113()
        NoSource()
    End Sub
    Private Sub _114()
        NoSource()
    End Sub
    Private Sub _115()
        NoSource()
    End Sub
    Private Sub _116()
        NoSource()
    End Sub
#End Region
End Class
