''' <summary>
''' Dialog that stores which of its five buttons was pressed as a number in ck_case and then closes.
''' The caller reads ck_case after the form closes to decide how to handle a copy that would
''' overwrite existing data.
''' </summary>
Public Class FrmShitCopyYN

    ''' <summary>
    ''' Set to 1 through 5 by the buttons below; if the form closes any other way it keeps its
    ''' earlier value, which is 0 unless the caller set it.
    ''' </summary>
    Public ck_case As Integer

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click ' ยกเลิก
        ck_case = 5
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click 'ทับ
        ck_case = 1
        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click 'ทับทั้งหมด
        ck_case = 2
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click 'ไม่ทับ
        ck_case = 3
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click 'ไม่ทับทั้งหมด
        ck_case = 4
        Me.Close()
    End Sub
End Class
