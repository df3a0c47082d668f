''' <summary>
''' Holds label strings as public fields, mostly Thai at construction; C_TorE overwrites some with
''' English in place, so readers see English only after calling it.
''' </summary>
Public Class Msg2
    Public กำหนด_โอที่_ไม่เกิน_ใน_1_งวด As String = "กำหนด โอที่ ไม่เกิน (ชม) ใน 1 งวด"
    Public รับโอทีต่องวดเข้าระบบจากTextFile_โอทีตกเบิก As String = "Entry remaining OT to the sysytem (Text File)"
    Public การกำหนดกลุ่มการอนุมัติโอที_Web As String = "การกำหนดกลุ่มการอนุมัติโอที  (web)"
    Public ข้อมูลแกน_X_เลือกได้อันเดียว As String = "ข้อมูลแกน X เลือกได้อันเดียว"
    Public ข้อมูลแกน_Y As String = "ข้อมูลแกน Y"
    Public วิเคราะห์การมาทำงานสาย As String = "วิเคราะห์การมาทำงานสาย"
    ''' <summary>
    ''' Only four fields change; the first two keep their initial text.
    ''' </summary>
    Public Sub C_TorE()

        การกำหนดกลุ่มการอนุมัติโอที_Web = "Setting Approval Group OT web e-HR "
        ข้อมูลแกน_X_เลือกได้อันเดียว = " X "
        ข้อมูลแกน_Y = "Y"
        วิเคราะห์การมาทำงานสาย = "Late Statistics"


    End Sub

End Class
