''' <summary>Lists the approval groups whose approvers left or were removed, one button per group.</summary>
Public Class frmShowLostApprovePerson
    Inherits Form

    Friend WithEvents FlowLayoutPanel1 As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False}

    Public Sub New()
        Controls.Add(FlowLayoutPanel1)
        ClientSize = New Size(430, 300)
        Text = If(Sys.Lang = "E", "Groups with a missing approver", "กลุ่มที่ผู้อนุมัติลาออกหรือถูกลบ")
        StartPosition = FormStartPosition.CenterScreen
    End Sub
End Class
