Partial Public Class frmDiligent
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        '
        'Label79
        '
        Me.Label79.TabIndex = 21
        Me.Label79.Text = "บาท"
        '
        'S3
        '
        Me.S3.Location = New System.Drawing.Point(223, 124)
        Me.S3.Name = "S3"
        Me.S3.Size = New System.Drawing.Size(39, 20)
        Me.S3.TabIndex = 20
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(266, 180)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(256, 13)
        Me.Label73.TabIndex = 19
        Me.Label73.Text = "วัน และไม่มากกว่า ข้อ 1.3 ต้องมีใบรับรองแพทย์ทุกรณี"
        '
        'S5
        '
        Me.S5.Location = New System.Drawing.Point(223, 173)
        Me.S5.Name = "S5"
        Me.S5.Size = New System.Drawing.Size(39, 20)
        Me.S5.TabIndex = 18
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(41, 180)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(134, 13)
        Me.Label78.TabIndex = 17
        Me.Label78.Text = "2.2 กรณีลาป่วยและลาคลอด"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(265, 100)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(21, 13)
        Me.Label77.TabIndex = 16
        Me.Label77.Text = "วัน"
        '
        'S2
        '
        Me.S2.Location = New System.Drawing.Point(223, 92)
        Me.S2.Name = "S2"
        Me.S2.Size = New System.Drawing.Size(39, 20)
        Me.S2.TabIndex = 15
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(267, 151)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(115, 13)
        Me.Label74.TabIndex = 13
        Me.Label74.Text = "นาที และไม่เกิน ข้อ 1.1"
        '
        'S4
        '
        Me.S4.Location = New System.Drawing.Point(223, 147)
        Me.S4.Name = "S4"
        Me.S4.Size = New System.Drawing.Size(39, 20)
        Me.S4.TabIndex = 12
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(42, 152)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(100, 13)
        Me.Label75.TabIndex = 11
        Me.Label75.Text = "2.1 สายสะสม มากว่า"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(26, 127)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(128, 13)
        Me.Label76.TabIndex = 10
        Me.Label76.Text = "2. กรณีได้รับเงิน เบี้ยขยัน"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(40, 99)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(177, 13)
        Me.Label70.TabIndex = 9
        Me.Label70.Text = "1.3 กรณีลาป่วย และลาคลอดมากกว่า "
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(40, 78)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(161, 13)
        Me.Label72.TabIndex = 8
        Me.Label72.Text = "1.2 มีลาไม่ถูกระเบียบ ทุกประเภท"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(265, 54)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(27, 13)
        Me.Label71.TabIndex = 7
        Me.Label71.Text = "นาที"
        '
        'S1
        '
        Me.S1.Location = New System.Drawing.Point(223, 51)
        Me.S1.Name = "S1"
        Me.S1.Size = New System.Drawing.Size(39, 20)
        Me.S1.TabIndex = 6
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(40, 55)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(161, 13)
        Me.Label69.TabIndex = 3
        Me.Label69.Text = "1.1 สายสะสมเกิน (นาที)  ต่อเดือน"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(24, 31)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(141, 13)
        Me.Label68.TabIndex = 2
        Me.Label68.Text = "1. กรณีไม่ได้รับเงิน เบี้ยขยัน"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label63)
        Me.GroupBox5.Controls.Add(Me.Label62)
        Me.GroupBox5.Controls.Add(Me.Label60)
        Me.GroupBox5.Controls.Add(Me.Label59)
        Me.GroupBox5.Controls.Add(Me.CountAddTimeinout)
        Me.GroupBox5.Controls.Add(Me.SELMEDOR2)
        Me.GroupBox5.Controls.Add(Me.SELMEDOR1)
        Me.GroupBox5.Controls.Add(Me.txttotalLatebreak)
        Me.GroupBox5.Controls.Add(Me.txtLateTotal_B)
        Me.GroupBox5.Controls.Add(Me.txtEarlyBreak_B)
        Me.GroupBox5.Controls.Add(Me.txtEarly_B)
        Me.GroupBox5.Controls.Add(Me.txtLateBreak_B)
        Me.GroupBox5.Controls.Add(Me.ckTotalLateBreak)
        Me.GroupBox5.Controls.Add(Me.ckTotallate)
        Me.GroupBox5.Controls.Add(Me.ckEarlybreak)
        Me.GroupBox5.Controls.Add(Me.CkEarly)
        Me.GroupBox5.Controls.Add(Me.CkLateBreak)
        Me.GroupBox5.Controls.Add(Me.txttotalearyBreak)
        Me.GroupBox5.Controls.Add(Me.txtTotalEarly)
        Me.GroupBox5.Controls.Add(Me.CkTotalEarlyBreak)
        Me.GroupBox5.Controls.Add(Me.CkTotalEarly)
        Me.GroupBox5.Controls.Add(Me.txtNoOT_B)
        Me.GroupBox5.Controls.Add(Me.txtNooutBreak_B)
        Me.GroupBox5.Controls.Add(Me.txtNoOut_B)
        Me.GroupBox5.Controls.Add(Me.txtNoinBreak_B)
        Me.GroupBox5.Controls.Add(Me.txtNoin_B)
        Me.GroupBox5.Controls.Add(Me.txtabsent_B)
        Me.GroupBox5.Controls.Add(Me.txtLate_B)
        Me.GroupBox5.Controls.Add(Me.ckNoOT)
        Me.GroupBox5.Controls.Add(Me.CknoOutBreak)
        Me.GroupBox5.Controls.Add(Me.ckNoOut)
        Me.GroupBox5.Controls.Add(Me.CkNoINBreak)
        Me.GroupBox5.Controls.Add(Me.ckNOIn)
        Me.GroupBox5.Controls.Add(Me.ck_Absent)
        Me.GroupBox5.Controls.Add(Me.CkLate)
        Me.GroupBox5.Controls.Add(Me.txtB15)
        Me.GroupBox5.Controls.Add(Me.txtB16)
        Me.GroupBox5.Controls.Add(Me.txtB17)
        Me.GroupBox5.Controls.Add(Me.txtB18)
        Me.GroupBox5.Controls.Add(Me.txtB19)
        Me.GroupBox5.Controls.Add(Me.txtB20)
        Me.GroupBox5.Controls.Add(Me.CheckBox15)
        Me.GroupBox5.Controls.Add(Me.CheckBox16)
        Me.GroupBox5.Controls.Add(Me.CheckBox17)
        Me.GroupBox5.Controls.Add(Me.CheckBox18)
        Me.GroupBox5.Controls.Add(Me.CheckBox19)
        Me.GroupBox5.Controls.Add(Me.CheckBox20)
        Me.GroupBox5.Controls.Add(Me.txtB8)
        Me.GroupBox5.Controls.Add(Me.txtB9)
        Me.GroupBox5.Controls.Add(Me.txtB10)
        Me.GroupBox5.Controls.Add(Me.txtB11)
        Me.GroupBox5.Controls.Add(Me.txtB12)
        Me.GroupBox5.Controls.Add(Me.txtB13)
        Me.GroupBox5.Controls.Add(Me.txtB14)
        Me.GroupBox5.Controls.Add(Me.Checkbox9)
        Me.GroupBox5.Controls.Add(Me.CheckBox10)
        Me.GroupBox5.Controls.Add(Me.CheckBox11)
        Me.GroupBox5.Controls.Add(Me.CheckBox12)
        Me.GroupBox5.Controls.Add(Me.CheckBox13)
        Me.GroupBox5.Controls.Add(Me.CheckBox14)
        Me.GroupBox5.Controls.Add(Me.txtB7)
        Me.GroupBox5.Controls.Add(Me.txtB6)
        Me.GroupBox5.Controls.Add(Me.txtB5)
        Me.GroupBox5.Controls.Add(Me.txtB4)
        Me.GroupBox5.Controls.Add(Me.txtB3)
        Me.GroupBox5.Controls.Add(Me.txtB2)
        Me.GroupBox5.Controls.Add(Me.txtB1)
        Me.GroupBox5.Controls.Add(Me.CheckBox7)
        Me.GroupBox5.Controls.Add(Me.CheckBox5)
        Me.GroupBox5.Controls.Add(Me.CheckBox6)
        Me.GroupBox5.Controls.Add(Me.CheckBox3)
        Me.GroupBox5.Controls.Add(Me.CheckBox4)
        Me.GroupBox5.Controls.Add(Me.CheckBox2)
        Me.GroupBox5.Controls.Add(Me.CheckBox1)
        Me.GroupBox5.Controls.Add(Me.CheckBox8)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 160)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(584, 232)
        Me.GroupBox5.TabIndex = 41
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "เงื่อนไขเป็นครั้ง (ไม่จ่ายเงินเบี้ยขยัน)"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(287, 67)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(258, 13)
        Me.Label63.TabIndex = 117
        Me.Label63.Text = "กรณีสาย+ออกก่อน เกิน 1 ชม 2 วันจะไมได้รับเบี้ยขยัน"
        Me.Label63.Visible = False
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(288, 115)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(268, 13)
        Me.Label62.TabIndex = 116
        Me.Label62.Text = "ลา+ขาดงาน+(สาย+ออกก่อน) >1 วัน ไม่ได้รับเงินเบี้ยขยัน"
        Me.Label62.Visible = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(288, 93)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(262, 13)
        Me.Label60.TabIndex = 115
        Me.Label60.Text = "ลา+ขาดงาน+(สาย+ออกก่อน) <=1 วันได้เงินกรณีผิดปกติ"
        Me.Label60.Visible = False
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(286, 152)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(98, 30)
        Me.Label59.TabIndex = 114
        Me.Label59.Text = "สถาณะการเพิ่มเวลา(ครั้ง) >="
        '
        'CountAddTimeinout
        '
        Me.CountAddTimeinout.Location = New System.Drawing.Point(384, 162)
        Me.CountAddTimeinout.Name = "CountAddTimeinout"
        Me.CountAddTimeinout.Size = New System.Drawing.Size(24, 20)
        Me.CountAddTimeinout.TabIndex = 113
        '
        'SELMEDOR2
        '
        Me.SELMEDOR2.Location = New System.Drawing.Point(544, 208)
        Me.SELMEDOR2.Name = "SELMEDOR2"
        Me.SELMEDOR2.Size = New System.Drawing.Size(24, 20)
        Me.SELMEDOR2.TabIndex = 111
        Me.SELMEDOR2.Visible = False
        '
        'SELMEDOR1
        '
        Me.SELMEDOR1.Location = New System.Drawing.Point(416, 210)
        Me.SELMEDOR1.Name = "SELMEDOR1"
        Me.SELMEDOR1.Size = New System.Drawing.Size(120, 13)
        Me.SELMEDOR1.TabIndex = 112
        Me.SELMEDOR1.Text = "ลดหย่อนสายครั้งละไม่เกิน"
        Me.SELMEDOR1.Visible = False
        '
        'txttotalLatebreak
        '
        Me.txttotalLatebreak.Location = New System.Drawing.Point(544, 136)
        Me.txttotalLatebreak.Name = "txttotalLatebreak"
        Me.txttotalLatebreak.Size = New System.Drawing.Size(24, 20)
        Me.txttotalLatebreak.TabIndex = 110
        '
        'txtLateTotal_B
        '
        Me.txtLateTotal_B.Location = New System.Drawing.Point(544, 112)
        Me.txtLateTotal_B.Name = "txtLateTotal_B"
        Me.txtLateTotal_B.Size = New System.Drawing.Size(24, 20)
        Me.txtLateTotal_B.TabIndex = 108
        '
        'txtEarlyBreak_B
        '
        Me.txtEarlyBreak_B.Location = New System.Drawing.Point(544, 88)
        Me.txtEarlyBreak_B.Name = "txtEarlyBreak_B"
        Me.txtEarlyBreak_B.Size = New System.Drawing.Size(24, 20)
        Me.txtEarlyBreak_B.TabIndex = 107
        '
        'txtEarly_B
        '
        Me.txtEarly_B.Location = New System.Drawing.Point(544, 64)
        Me.txtEarly_B.Name = "txtEarly_B"
        Me.txtEarly_B.Size = New System.Drawing.Size(24, 20)
        Me.txtEarly_B.TabIndex = 104
        '
        'txtLateBreak_B
        '
        Me.txtLateBreak_B.Location = New System.Drawing.Point(544, 40)
        Me.txtLateBreak_B.Name = "txtLateBreak_B"
        Me.txtLateBreak_B.Size = New System.Drawing.Size(24, 20)
        Me.txtLateBreak_B.TabIndex = 103
        '
        'ckTotalLateBreak
        '
        Me.ckTotalLateBreak.Location = New System.Drawing.Point(424, 128)
        Me.ckTotalLateBreak.Name = "ckTotalLateBreak"
        Me.ckTotalLateBreak.Size = New System.Drawing.Size(120, 32)
        Me.ckTotalLateBreak.TabIndex = 109
        Me.ckTotalLateBreak.Text = "สายเที่ยงรวมนาที"
        '
        'ckTotallate
        '
        Me.ckTotallate.Location = New System.Drawing.Point(424, 104)
        Me.ckTotallate.Name = "ckTotallate"
        Me.ckTotallate.Size = New System.Drawing.Size(120, 32)
        Me.ckTotallate.TabIndex = 106
        Me.ckTotallate.Text = "สายรวมนาที"
        '
        'ckEarlybreak
        '
        Me.ckEarlybreak.Location = New System.Drawing.Point(425, 80)
        Me.ckEarlybreak.Name = "ckEarlybreak"
        Me.ckEarlybreak.Size = New System.Drawing.Size(120, 32)
        Me.ckEarlybreak.TabIndex = 105
        Me.ckEarlybreak.Text = "ออกก่อนเที่ยงครั้ง"
        '
        'CkEarly
        '
        Me.CkEarly.Location = New System.Drawing.Point(424, 56)
        Me.CkEarly.Name = "CkEarly"
        Me.CkEarly.Size = New System.Drawing.Size(120, 32)
        Me.CkEarly.TabIndex = 102
        Me.CkEarly.Text = "ออกก่อน"
        '
        'CkLateBreak
        '
        Me.CkLateBreak.Location = New System.Drawing.Point(424, 32)
        Me.CkLateBreak.Name = "CkLateBreak"
        Me.CkLateBreak.Size = New System.Drawing.Size(120, 32)
        Me.CkLateBreak.TabIndex = 101
        Me.CkLateBreak.Text = "สายเที่ยงครั้ง"
        '
        'txttotalearyBreak
        '
        Me.txttotalearyBreak.Location = New System.Drawing.Point(544, 184)
        Me.txttotalearyBreak.Name = "txttotalearyBreak"
        Me.txttotalearyBreak.Size = New System.Drawing.Size(24, 20)
        Me.txttotalearyBreak.TabIndex = 98
        '
        'txtTotalEarly
        '
        Me.txtTotalEarly.Location = New System.Drawing.Point(544, 160)
        Me.txtTotalEarly.Name = "txtTotalEarly"
        Me.txtTotalEarly.Size = New System.Drawing.Size(24, 20)
        Me.txtTotalEarly.TabIndex = 97
        '
        'CkTotalEarlyBreak
        '
        Me.CkTotalEarlyBreak.Location = New System.Drawing.Point(424, 176)
        Me.CkTotalEarlyBreak.Name = "CkTotalEarlyBreak"
        Me.CkTotalEarlyBreak.Size = New System.Drawing.Size(120, 32)
        Me.CkTotalEarlyBreak.TabIndex = 96
        Me.CkTotalEarlyBreak.Text = "ออกก่อนเที่ยงรวมนาที"
        '
        'CkTotalEarly
        '
        Me.CkTotalEarly.Location = New System.Drawing.Point(424, 152)
        Me.CkTotalEarly.Name = "CkTotalEarly"
        Me.CkTotalEarly.Size = New System.Drawing.Size(120, 32)
        Me.CkTotalEarly.TabIndex = 95
        Me.CkTotalEarly.Text = "ออกก่อนรวมนาที"
        '
        'txtNoOT_B
        '
        Me.txtNoOT_B.Location = New System.Drawing.Point(384, 136)
        Me.txtNoOT_B.Name = "txtNoOT_B"
        Me.txtNoOT_B.Size = New System.Drawing.Size(24, 20)
        Me.txtNoOT_B.TabIndex = 94
        '
        'txtNooutBreak_B
        '
        Me.txtNooutBreak_B.Location = New System.Drawing.Point(384, 112)
        Me.txtNooutBreak_B.Name = "txtNooutBreak_B"
        Me.txtNooutBreak_B.Size = New System.Drawing.Size(24, 20)
        Me.txtNooutBreak_B.TabIndex = 92
        '
        'txtNoOut_B
        '
        Me.txtNoOut_B.Location = New System.Drawing.Point(384, 88)
        Me.txtNoOut_B.Name = "txtNoOut_B"
        Me.txtNoOut_B.Size = New System.Drawing.Size(24, 20)
        Me.txtNoOut_B.TabIndex = 91
        '
        'txtNoinBreak_B
        '
        Me.txtNoinBreak_B.Location = New System.Drawing.Point(384, 64)
        Me.txtNoinBreak_B.Name = "txtNoinBreak_B"
        Me.txtNoinBreak_B.Size = New System.Drawing.Size(24, 20)
        Me.txtNoinBreak_B.TabIndex = 88
        '
        'txtNoin_B
        '
        Me.txtNoin_B.Location = New System.Drawing.Point(384, 40)
        Me.txtNoin_B.Name = "txtNoin_B"
        Me.txtNoin_B.Size = New System.Drawing.Size(24, 20)
        Me.txtNoin_B.TabIndex = 87
        '
        'txtabsent_B
        '
        Me.txtabsent_B.Location = New System.Drawing.Point(384, 16)
        Me.txtabsent_B.Name = "txtabsent_B"
        Me.txtabsent_B.Size = New System.Drawing.Size(24, 20)
        Me.txtabsent_B.TabIndex = 84
        '
        'txtLate_B
        '
        Me.txtLate_B.Location = New System.Drawing.Point(544, 16)
        Me.txtLate_B.Name = "txtLate_B"
        Me.txtLate_B.Size = New System.Drawing.Size(24, 20)
        Me.txtLate_B.TabIndex = 83
        '
        'ckNoOT
        '
        Me.ckNoOT.Location = New System.Drawing.Point(288, 128)
        Me.ckNoOT.Name = "ckNoOT"
        Me.ckNoOT.Size = New System.Drawing.Size(128, 32)
        Me.ckNoOT.TabIndex = 93
        Me.ckNoOT.Text = "ขาดโอที"
        '
        'CknoOutBreak
        '
        Me.CknoOutBreak.Location = New System.Drawing.Point(288, 104)
        Me.CknoOutBreak.Name = "CknoOutBreak"
        Me.CknoOutBreak.Size = New System.Drawing.Size(128, 32)
        Me.CknoOutBreak.TabIndex = 90
        Me.CknoOutBreak.Text = "ลืมรูดออกเที่ยง"
        '
        'ckNoOut
        '
        Me.ckNoOut.Location = New System.Drawing.Point(288, 80)
        Me.ckNoOut.Name = "ckNoOut"
        Me.ckNoOut.Size = New System.Drawing.Size(128, 32)
        Me.ckNoOut.TabIndex = 89
        Me.ckNoOut.Text = "ลืมรูดออก"
        '
        'CkNoINBreak
        '
        Me.CkNoINBreak.Location = New System.Drawing.Point(288, 56)
        Me.CkNoINBreak.Name = "CkNoINBreak"
        Me.CkNoINBreak.Size = New System.Drawing.Size(128, 32)
        Me.CkNoINBreak.TabIndex = 86
        Me.CkNoINBreak.Text = "ลืมรูดเข้าเที่ยง"
        '
        'ckNOIn
        '
        Me.ckNOIn.Location = New System.Drawing.Point(288, 32)
        Me.ckNOIn.Name = "ckNOIn"
        Me.ckNOIn.Size = New System.Drawing.Size(128, 32)
        Me.ckNOIn.TabIndex = 85
        Me.ckNOIn.Text = "ลืมรูดเข้า"
        '
        'ck_Absent
        '
        Me.ck_Absent.Location = New System.Drawing.Point(288, 8)
        Me.ck_Absent.Name = "ck_Absent"
        Me.ck_Absent.Size = New System.Drawing.Size(128, 32)
        Me.ck_Absent.TabIndex = 82
        Me.ck_Absent.Text = "ขาดงาน"
        '
        'CkLate
        '
        Me.CkLate.Location = New System.Drawing.Point(424, 8)
        Me.CkLate.Name = "CkLate"
        Me.CkLate.Size = New System.Drawing.Size(120, 32)
        Me.CkLate.TabIndex = 81
        Me.CkLate.Text = "สายครั้ง"
        '
        'txtB15
        '
        Me.txtB15.Location = New System.Drawing.Point(248, 88)
        Me.txtB15.Name = "txtB15"
        Me.txtB15.Size = New System.Drawing.Size(24, 20)
        Me.txtB15.TabIndex = 80
        '
        'txtB16
        '
        Me.txtB16.Location = New System.Drawing.Point(248, 64)
        Me.txtB16.Name = "txtB16"
        Me.txtB16.Size = New System.Drawing.Size(24, 20)
        Me.txtB16.TabIndex = 78
        '
        'txtB17
        '
        Me.txtB17.Location = New System.Drawing.Point(248, 40)
        Me.txtB17.Name = "txtB17"
        Me.txtB17.Size = New System.Drawing.Size(24, 20)
        Me.txtB17.TabIndex = 77
        '
        'txtB18
        '
        Me.txtB18.Location = New System.Drawing.Point(248, 16)
        Me.txtB18.Name = "txtB18"
        Me.txtB18.Size = New System.Drawing.Size(24, 20)
        Me.txtB18.TabIndex = 74
        '
        'txtB19
        '
        Me.txtB19.Location = New System.Drawing.Point(384, 208)
        Me.txtB19.Name = "txtB19"
        Me.txtB19.Size = New System.Drawing.Size(24, 20)
        Me.txtB19.TabIndex = 73
        '
        'txtB20
        '
        Me.txtB20.Location = New System.Drawing.Point(384, 184)
        Me.txtB20.Name = "txtB20"
        Me.txtB20.Size = New System.Drawing.Size(24, 20)
        Me.txtB20.TabIndex = 70
        '
        'CheckBox15
        '
        Me.CheckBox15.Location = New System.Drawing.Point(152, 80)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox15.TabIndex = 79
        Me.CheckBox15.Text = "CheckBox15"
        '
        'CheckBox16
        '
        Me.CheckBox16.Location = New System.Drawing.Point(152, 56)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox16.TabIndex = 76
        Me.CheckBox16.Text = "CheckBox16"
        '
        'CheckBox17
        '
        Me.CheckBox17.Location = New System.Drawing.Point(152, 32)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox17.TabIndex = 75
        Me.CheckBox17.Text = "CheckBox17"
        '
        'CheckBox18
        '
        Me.CheckBox18.Location = New System.Drawing.Point(152, 8)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox18.TabIndex = 72
        Me.CheckBox18.Text = "CheckBox18"
        '
        'CheckBox19
        '
        Me.CheckBox19.Location = New System.Drawing.Point(288, 200)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox19.TabIndex = 71
        Me.CheckBox19.Text = "CheckBox19"
        '
        'CheckBox20
        '
        Me.CheckBox20.Location = New System.Drawing.Point(288, 176)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox20.TabIndex = 68
        Me.CheckBox20.Text = "CheckBox20"
        '
        'txtB8
        '
        Me.txtB8.Location = New System.Drawing.Point(112, 184)
        Me.txtB8.Name = "txtB8"
        Me.txtB8.Size = New System.Drawing.Size(24, 20)
        Me.txtB8.TabIndex = 66
        '
        'txtB9
        '
        Me.txtB9.Location = New System.Drawing.Point(112, 208)
        Me.txtB9.Name = "txtB9"
        Me.txtB9.Size = New System.Drawing.Size(24, 20)
        Me.txtB9.TabIndex = 64
        '
        'txtB10
        '
        Me.txtB10.Location = New System.Drawing.Point(248, 208)
        Me.txtB10.Name = "txtB10"
        Me.txtB10.Size = New System.Drawing.Size(24, 20)
        Me.txtB10.TabIndex = 63
        '
        'txtB11
        '
        Me.txtB11.Location = New System.Drawing.Point(248, 184)
        Me.txtB11.Name = "txtB11"
        Me.txtB11.Size = New System.Drawing.Size(24, 20)
        Me.txtB11.TabIndex = 60
        '
        'txtB12
        '
        Me.txtB12.Location = New System.Drawing.Point(248, 160)
        Me.txtB12.Name = "txtB12"
        Me.txtB12.Size = New System.Drawing.Size(24, 20)
        Me.txtB12.TabIndex = 59
        '
        'txtB13
        '
        Me.txtB13.Location = New System.Drawing.Point(248, 136)
        Me.txtB13.Name = "txtB13"
        Me.txtB13.Size = New System.Drawing.Size(24, 20)
        Me.txtB13.TabIndex = 56
        '
        'txtB14
        '
        Me.txtB14.Location = New System.Drawing.Point(248, 112)
        Me.txtB14.Name = "txtB14"
        Me.txtB14.Size = New System.Drawing.Size(24, 20)
        Me.txtB14.TabIndex = 55
        '
        'Checkbox9
        '
        Me.Checkbox9.Location = New System.Drawing.Point(16, 200)
        Me.Checkbox9.Name = "Checkbox9"
        Me.Checkbox9.Size = New System.Drawing.Size(128, 32)
        Me.Checkbox9.TabIndex = 62
        Me.Checkbox9.Text = "CheckBox9"
        '
        'CheckBox10
        '
        Me.CheckBox10.Location = New System.Drawing.Point(152, 200)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox10.TabIndex = 61
        Me.CheckBox10.Text = "CheckBox10"
        '
        'CheckBox11
        '
        Me.CheckBox11.Location = New System.Drawing.Point(152, 176)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox11.TabIndex = 58
        Me.CheckBox11.Text = "CheckBox11"
        '
        'CheckBox12
        '
        Me.CheckBox12.Location = New System.Drawing.Point(152, 152)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox12.TabIndex = 57
        Me.CheckBox12.Text = "CheckBox12"
        '
        'CheckBox13
        '
        Me.CheckBox13.Location = New System.Drawing.Point(152, 128)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox13.TabIndex = 54
        Me.CheckBox13.Text = "CheckBox13"
        '
        'CheckBox14
        '
        Me.CheckBox14.Location = New System.Drawing.Point(152, 104)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox14.TabIndex = 53
        Me.CheckBox14.Text = "CheckBox14"
        '
        'txtB7
        '
        Me.txtB7.Location = New System.Drawing.Point(112, 160)
        Me.txtB7.Name = "txtB7"
        Me.txtB7.Size = New System.Drawing.Size(24, 20)
        Me.txtB7.TabIndex = 52
        '
        'txtB6
        '
        Me.txtB6.Location = New System.Drawing.Point(112, 136)
        Me.txtB6.Name = "txtB6"
        Me.txtB6.Size = New System.Drawing.Size(24, 20)
        Me.txtB6.TabIndex = 50
        '
        'txtB5
        '
        Me.txtB5.Location = New System.Drawing.Point(112, 112)
        Me.txtB5.Name = "txtB5"
        Me.txtB5.Size = New System.Drawing.Size(24, 20)
        Me.txtB5.TabIndex = 49
        '
        'txtB4
        '
        Me.txtB4.Location = New System.Drawing.Point(112, 88)
        Me.txtB4.Name = "txtB4"
        Me.txtB4.Size = New System.Drawing.Size(24, 20)
        Me.txtB4.TabIndex = 46
        '
        'txtB3
        '
        Me.txtB3.Location = New System.Drawing.Point(112, 64)
        Me.txtB3.Name = "txtB3"
        Me.txtB3.Size = New System.Drawing.Size(24, 20)
        Me.txtB3.TabIndex = 45
        '
        'txtB2
        '
        Me.txtB2.Location = New System.Drawing.Point(112, 40)
        Me.txtB2.Name = "txtB2"
        Me.txtB2.Size = New System.Drawing.Size(24, 20)
        Me.txtB2.TabIndex = 42
        '
        'txtB1
        '
        Me.txtB1.Location = New System.Drawing.Point(112, 16)
        Me.txtB1.Name = "txtB1"
        Me.txtB1.Size = New System.Drawing.Size(24, 20)
        Me.txtB1.TabIndex = 41
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(16, 152)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox7.TabIndex = 51
        Me.CheckBox7.Text = "CheckBox7"
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(16, 104)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox5.TabIndex = 48
        Me.CheckBox5.Text = "CheckBox5"
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(16, 128)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox6.TabIndex = 47
        Me.CheckBox6.Text = "CheckBox6"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(16, 56)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox3.TabIndex = 44
        Me.CheckBox3.Text = "CheckBox3"
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(16, 80)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox4.TabIndex = 43
        Me.CheckBox4.Text = "CheckBox4"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(16, 32)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox2.TabIndex = 40
        Me.CheckBox2.Text = "CheckBox2"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(16, 8)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox1.TabIndex = 39
        Me.CheckBox1.Text = "CheckBox1"
        '
        'CheckBox8
        '
        Me.CheckBox8.Location = New System.Drawing.Point(16, 176)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox8.TabIndex = 65
        Me.CheckBox8.Text = "CheckBox8"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.grpNisire)
        Me.GroupBox4.Controls.Add(Me.MaskAge)
        Me.GroupBox4.Controls.Add(Me.rdb5)
        Me.GroupBox4.Controls.Add(Me.Label65)
        Me.GroupBox4.Controls.Add(Me.Label64)
        Me.GroupBox4.Controls.Add(Me.GroupBox10)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.rdb4)
        Me.GroupBox4.Controls.Add(Me.rdb3)
        Me.GroupBox4.Controls.Add(Me.D12)
        Me.GroupBox4.Controls.Add(Me.D11)
        Me.GroupBox4.Controls.Add(Me.D10)
        Me.GroupBox4.Controls.Add(Me.D9)
        Me.GroupBox4.Controls.Add(Me.D8)
        Me.GroupBox4.Controls.Add(Me.D7)
        Me.GroupBox4.Controls.Add(Me.D6)
        Me.GroupBox4.Controls.Add(Me.D5)
        Me.GroupBox4.Controls.Add(Me.D1)
        Me.GroupBox4.Controls.Add(Me.D4)
        Me.GroupBox4.Controls.Add(Me.D3)
        Me.GroupBox4.Controls.Add(Me.D2)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.txt_FP1)
        Me.GroupBox4.Controls.Add(Me.txt_F12)
        Me.GroupBox4.Controls.Add(Me.txt_FF1)
        Me.GroupBox4.Controls.Add(Me.txt_F11)
        Me.GroupBox4.Controls.Add(Me.txt_F10)
        Me.GroupBox4.Controls.Add(Me.txt_F9)
        Me.GroupBox4.Controls.Add(Me.txt_F8)
        Me.GroupBox4.Controls.Add(Me.txt_F7)
        Me.GroupBox4.Controls.Add(Me.txt_FFP2)
        Me.GroupBox4.Controls.Add(Me.txt_F6)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.txt_F5)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.txt_F1)
        Me.GroupBox4.Controls.Add(Me.txt_FFP1)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.txt_F4)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.txt_F3)
        Me.GroupBox4.Controls.Add(Me.txt_F2)
        Me.GroupBox4.Controls.Add(Me.rdb1)
        Me.GroupBox4.Controls.Add(Me.rdb2)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(584, 128)
        Me.GroupBox4.TabIndex = 40
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "รูปแบบการได้เงิน"
        '
        'grpNisire
        '
        Me.grpNisire.Controls.Add(Me.MaskAddMoney)
        Me.grpNisire.Controls.Add(Me.Label67)
        Me.grpNisire.Controls.Add(Me.Label66)
        Me.grpNisire.Location = New System.Drawing.Point(361, 12)
        Me.grpNisire.Name = "grpNisire"
        Me.grpNisire.Size = New System.Drawing.Size(195, 44)
        Me.grpNisire.TabIndex = 138
        Me.grpNisire.TabStop = False
        '
        'MaskAddMoney
        '
        Me.MaskAddMoney.BackColor = System.Drawing.Color.Gold
        Me.MaskAddMoney.BeepOnError = True
        Me.MaskAddMoney.Location = New System.Drawing.Point(105, 12)
        Me.MaskAddMoney.Mask = "999"
        Me.MaskAddMoney.Name = "MaskAddMoney"
        Me.MaskAddMoney.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskAddMoney.Size = New System.Drawing.Size(39, 20)
        Me.MaskAddMoney.TabIndex = 123
        Me.MaskAddMoney.Text = "0"
        Me.MaskAddMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(151, 21)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(34, 13)
        Me.Label67.TabIndex = 122
        Me.Label67.Text = "บาท"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(7, 20)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(94, 13)
        Me.Label66.TabIndex = 121
        Me.Label66.Text = "บวกเงินเพิ่มพิเศษ"
        '
        'MaskAge
        '
        Me.MaskAge.BackColor = System.Drawing.Color.Gold
        Me.MaskAge.BeepOnError = True
        Me.MaskAge.Location = New System.Drawing.Point(113, 95)
        Me.MaskAge.Mask = "0"
        Me.MaskAge.Name = "MaskAge"
        Me.MaskAge.Size = New System.Drawing.Size(18, 20)
        Me.MaskAge.TabIndex = 16
        Me.MaskAge.Text = "0"
        '
        'rdb5
        '
        Me.rdb5.BackColor = System.Drawing.Color.Transparent
        Me.rdb5.Location = New System.Drawing.Point(8, 99)
        Me.rdb5.Name = "rdb5"
        Me.rdb5.Size = New System.Drawing.Size(106, 23)
        Me.rdb5.TabIndex = 15
        Me.rdb5.Text = "อัตราอายุงาน (ปี)"
        Me.rdb5.UseVisualStyleBackColor = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.ForeColor = System.Drawing.Color.Red
        Me.Label65.Location = New System.Drawing.Point(222, 32)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(208, 13)
        Me.Label65.TabIndex = 139
        Me.Label65.Text = "ถ้าลา หรือสาย มากกว่า 2 ครั้งจะไม่ได้รับเงิน"
        Me.Label65.Visible = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.ForeColor = System.Drawing.Color.Red
        Me.Label64.Location = New System.Drawing.Point(222, 12)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(187, 13)
        Me.Label64.TabIndex = 138
        Me.Label64.Text = "กรณที่ ลา หรือ สาย 1 ครั้ง จะได้ 1 แรง  "
        Me.Label64.Visible = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.ManchineNopay)
        Me.GroupBox10.Controls.Add(Me.Label61)
        Me.GroupBox10.Location = New System.Drawing.Point(270, 12)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(303, 44)
        Me.GroupBox10.TabIndex = 137
        Me.GroupBox10.TabStop = False
        '
        'ManchineNopay
        '
        Me.ManchineNopay.Location = New System.Drawing.Point(255, 11)
        Me.ManchineNopay.Name = "ManchineNopay"
        Me.ManchineNopay.Size = New System.Drawing.Size(42, 20)
        Me.ManchineNopay.TabIndex = 111
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(-1, 12)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(264, 21)
        Me.Label61.TabIndex = 121
        Me.Label61.Text = "กำหนดหมายเลขเครื่องที่ไม่จ่ายเบี้ยขยัน (เลข/>=ครั้ง)"
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(96, 38)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 16)
        Me.Label17.TabIndex = 136
        Me.Label17.Text = "หักเงินไม่เกิน"
        Me.Label17.Visible = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(82, 107)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(94, 13)
        Me.Label16.TabIndex = 135
        Me.Label16.Text = "ทดลองงาน"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(120, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 13)
        Me.Label15.TabIndex = 134
        Me.Label15.Text = "ครบทดลอง"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdb4
        '
        Me.rdb4.BackColor = System.Drawing.Color.Transparent
        Me.rdb4.Location = New System.Drawing.Point(8, 77)
        Me.rdb4.Name = "rdb4"
        Me.rdb4.Size = New System.Drawing.Size(136, 23)
        Me.rdb4.TabIndex = 14
        Me.rdb4.Text = "อัตราเปลี่ยนแปลง"
        Me.rdb4.UseVisualStyleBackColor = False
        '
        'rdb3
        '
        Me.rdb3.BackColor = System.Drawing.Color.Transparent
        Me.rdb3.Location = New System.Drawing.Point(8, 55)
        Me.rdb3.Name = "rdb3"
        Me.rdb3.Size = New System.Drawing.Size(120, 24)
        Me.rdb3.TabIndex = 4
        Me.rdb3.Text = "อัตราคงที่"
        Me.rdb3.UseVisualStyleBackColor = False
        '
        'D12
        '
        Me.D12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.D12.Location = New System.Drawing.Point(528, 104)
        Me.D12.Name = "D12"
        Me.D12.Size = New System.Drawing.Size(32, 20)
        Me.D12.TabIndex = 133
        '
        'D11
        '
        Me.D11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.D11.Location = New System.Drawing.Point(496, 104)
        Me.D11.Name = "D11"
        Me.D11.Size = New System.Drawing.Size(32, 20)
        Me.D11.TabIndex = 132
        '
        'D10
        '
        Me.D10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.D10.Location = New System.Drawing.Point(464, 104)
        Me.D10.Name = "D10"
        Me.D10.Size = New System.Drawing.Size(32, 20)
        Me.D10.TabIndex = 131
        '
        'D9
        '
        Me.D9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.D9.Location = New System.Drawing.Point(432, 104)
        Me.D9.Name = "D9"
        Me.D9.Size = New System.Drawing.Size(32, 20)
        Me.D9.TabIndex = 130
        '
        'D8
        '
        Me.D8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.D8.Location = New System.Drawing.Point(400, 104)
        Me.D8.Name = "D8"
        Me.D8.Size = New System.Drawing.Size(32, 20)
        Me.D8.TabIndex = 129
        '
        'D7
        '
        Me.D7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.D7.Location = New System.Drawing.Point(368, 104)
        Me.D7.Name = "D7"
        Me.D7.Size = New System.Drawing.Size(32, 20)
        Me.D7.TabIndex = 128
        '
        'D6
        '
        Me.D6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.D6.Location = New System.Drawing.Point(336, 104)
        Me.D6.Name = "D6"
        Me.D6.Size = New System.Drawing.Size(32, 20)
        Me.D6.TabIndex = 127
        '
        'D5
        '
        Me.D5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.D5.Location = New System.Drawing.Point(304, 104)
        Me.D5.Name = "D5"
        Me.D5.Size = New System.Drawing.Size(32, 20)
        Me.D5.TabIndex = 126
        '
        'D1
        '
        Me.D1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.D1.Location = New System.Drawing.Point(176, 104)
        Me.D1.Name = "D1"
        Me.D1.Size = New System.Drawing.Size(32, 20)
        Me.D1.TabIndex = 122
        '
        'D4
        '
        Me.D4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.D4.Location = New System.Drawing.Point(272, 104)
        Me.D4.Name = "D4"
        Me.D4.Size = New System.Drawing.Size(32, 20)
        Me.D4.TabIndex = 125
        '
        'D3
        '
        Me.D3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.D3.Location = New System.Drawing.Point(240, 104)
        Me.D3.Name = "D3"
        Me.D3.Size = New System.Drawing.Size(32, 20)
        Me.D3.TabIndex = 124
        '
        'D2
        '
        Me.D2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.D2.Location = New System.Drawing.Point(208, 104)
        Me.D2.Name = "D2"
        Me.D2.Size = New System.Drawing.Size(32, 20)
        Me.D2.TabIndex = 123
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.L1)
        Me.GroupBox6.Controls.Add(Me.LimitOT5)
        Me.GroupBox6.Controls.Add(Me.L5)
        Me.GroupBox6.Controls.Add(Me.L4)
        Me.GroupBox6.Controls.Add(Me.LimitOT3)
        Me.GroupBox6.Controls.Add(Me.L3)
        Me.GroupBox6.Controls.Add(Me.LimitOT4)
        Me.GroupBox6.Controls.Add(Me.LimitOT2)
        Me.GroupBox6.Controls.Add(Me.L2)
        Me.GroupBox6.Controls.Add(Me.LimitOT1)
        Me.GroupBox6.Location = New System.Drawing.Point(264, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(312, 54)
        Me.GroupBox6.TabIndex = 121
        Me.GroupBox6.TabStop = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(272, 27)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 122
        Me.Label14.Text = "นาที"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(7, 18)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 38)
        Me.Label19.TabIndex = 121
        Me.Label19.Text = "กำหนด ชั่วโมงโอที ขั้นต่ำ"
        '
        'L1
        '
        Me.L1.Location = New System.Drawing.Point(80, 8)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(40, 13)
        Me.L1.TabIndex = 113
        Me.L1.Text = "บาท"
        '
        'LimitOT5
        '
        Me.LimitOT5.Location = New System.Drawing.Point(240, 24)
        Me.LimitOT5.Name = "LimitOT5"
        Me.LimitOT5.Size = New System.Drawing.Size(32, 20)
        Me.LimitOT5.TabIndex = 119
        '
        'L5
        '
        Me.L5.Location = New System.Drawing.Point(240, 8)
        Me.L5.Name = "L5"
        Me.L5.Size = New System.Drawing.Size(40, 13)
        Me.L5.TabIndex = 120
        Me.L5.Text = "บาท"
        '
        'L4
        '
        Me.L4.Location = New System.Drawing.Point(200, 8)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(40, 13)
        Me.L4.TabIndex = 118
        Me.L4.Text = "บาท"
        '
        'LimitOT3
        '
        Me.LimitOT3.Location = New System.Drawing.Point(160, 24)
        Me.LimitOT3.Name = "LimitOT3"
        Me.LimitOT3.Size = New System.Drawing.Size(32, 20)
        Me.LimitOT3.TabIndex = 115
        '
        'L3
        '
        Me.L3.Location = New System.Drawing.Point(160, 8)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(40, 13)
        Me.L3.TabIndex = 117
        Me.L3.Text = "บาท"
        '
        'LimitOT4
        '
        Me.LimitOT4.Location = New System.Drawing.Point(200, 24)
        Me.LimitOT4.Name = "LimitOT4"
        Me.LimitOT4.Size = New System.Drawing.Size(32, 20)
        Me.LimitOT4.TabIndex = 116
        '
        'LimitOT2
        '
        Me.LimitOT2.Location = New System.Drawing.Point(120, 24)
        Me.LimitOT2.Name = "LimitOT2"
        Me.LimitOT2.Size = New System.Drawing.Size(32, 20)
        Me.LimitOT2.TabIndex = 112
        '
        'L2
        '
        Me.L2.Location = New System.Drawing.Point(120, 8)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(40, 13)
        Me.L2.TabIndex = 114
        Me.L2.Text = "บาท"
        '
        'LimitOT1
        '
        Me.LimitOT1.Location = New System.Drawing.Point(80, 24)
        Me.LimitOT1.Name = "LimitOT1"
        Me.LimitOT1.Size = New System.Drawing.Size(32, 20)
        Me.LimitOT1.TabIndex = 111
        '
        'txt_FP1
        '
        Me.txt_FP1.Location = New System.Drawing.Point(176, 35)
        Me.txt_FP1.Name = "txt_FP1"
        Me.txt_FP1.Size = New System.Drawing.Size(40, 20)
        Me.txt_FP1.TabIndex = 7
        '
        'txt_F12
        '
        Me.txt_F12.Location = New System.Drawing.Point(528, 84)
        Me.txt_F12.Name = "txt_F12"
        Me.txt_F12.Size = New System.Drawing.Size(32, 20)
        Me.txt_F12.TabIndex = 37
        '
        'txt_FF1
        '
        Me.txt_FF1.Location = New System.Drawing.Point(176, 11)
        Me.txt_FF1.Name = "txt_FF1"
        Me.txt_FF1.Size = New System.Drawing.Size(40, 20)
        Me.txt_FF1.TabIndex = 3
        '
        'txt_F11
        '
        Me.txt_F11.Location = New System.Drawing.Point(496, 84)
        Me.txt_F11.Name = "txt_F11"
        Me.txt_F11.Size = New System.Drawing.Size(32, 20)
        Me.txt_F11.TabIndex = 35
        '
        'txt_F10
        '
        Me.txt_F10.Location = New System.Drawing.Point(464, 84)
        Me.txt_F10.Name = "txt_F10"
        Me.txt_F10.Size = New System.Drawing.Size(32, 20)
        Me.txt_F10.TabIndex = 33
        '
        'txt_F9
        '
        Me.txt_F9.Location = New System.Drawing.Point(432, 84)
        Me.txt_F9.Name = "txt_F9"
        Me.txt_F9.Size = New System.Drawing.Size(32, 20)
        Me.txt_F9.TabIndex = 31
    End Sub

End Class
