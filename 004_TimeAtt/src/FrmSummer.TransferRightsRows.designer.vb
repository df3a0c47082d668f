Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSummer))
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.XpGradientPanel3.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel3.Name = "XpGradientPanel3"
        Me.XpGradientPanel3.Size = New System.Drawing.Size(776, 407)
        Me.XpGradientPanel3.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel3.TabIndex = 1
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.Label67)
        Me.GroupBox13.Controls.Add(Me.Label68)
        Me.GroupBox13.Controls.Add(Me.Label69)
        Me.GroupBox13.Controls.Add(Me.Label70)
        Me.GroupBox13.Controls.Add(Me.txN12)
        Me.GroupBox13.Controls.Add(Me.Txt_12_12)
        Me.GroupBox13.Controls.Add(Me.Txt_12_11)
        Me.GroupBox13.Controls.Add(Me.Txt_12_10)
        Me.GroupBox13.Controls.Add(Me.Txt_12_9)
        Me.GroupBox13.Controls.Add(Me.Txt_12_8)
        Me.GroupBox13.Controls.Add(Me.Txt_12_7)
        Me.GroupBox13.Controls.Add(Me.Txt_12_6)
        Me.GroupBox13.Controls.Add(Me.Txt_12_5)
        Me.GroupBox13.Controls.Add(Me.Txt_12_4)
        Me.GroupBox13.Controls.Add(Me.Txt_12_3)
        Me.GroupBox13.Controls.Add(Me.Txt_12_2)
        Me.GroupBox13.Controls.Add(Me.Label71)
        Me.GroupBox13.Controls.Add(Me.Txt_12_1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT12_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT12_D1)
        Me.GroupBox13.Controls.Add(Me.Label72)
        Me.GroupBox13.Controls.Add(Me.Label73)
        Me.GroupBox13.Controls.Add(Me.Label74)
        Me.GroupBox13.Controls.Add(Me.Label75)
        Me.GroupBox13.Controls.Add(Me.txN11)
        Me.GroupBox13.Controls.Add(Me.Txt_11_12)
        Me.GroupBox13.Controls.Add(Me.Txt_11_11)
        Me.GroupBox13.Controls.Add(Me.Txt_11_10)
        Me.GroupBox13.Controls.Add(Me.Txt_11_9)
        Me.GroupBox13.Controls.Add(Me.Txt_11_8)
        Me.GroupBox13.Controls.Add(Me.Txt_11_7)
        Me.GroupBox13.Controls.Add(Me.Txt_11_6)
        Me.GroupBox13.Controls.Add(Me.Txt_11_5)
        Me.GroupBox13.Controls.Add(Me.Txt_11_4)
        Me.GroupBox13.Controls.Add(Me.Txt_11_3)
        Me.GroupBox13.Controls.Add(Me.Txt_11_2)
        Me.GroupBox13.Controls.Add(Me.Label76)
        Me.GroupBox13.Controls.Add(Me.Txt_11_1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT11_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT11_D1)
        Me.GroupBox13.Controls.Add(Me.Label62)
        Me.GroupBox13.Controls.Add(Me.Label63)
        Me.GroupBox13.Controls.Add(Me.Label64)
        Me.GroupBox13.Controls.Add(Me.Label65)
        Me.GroupBox13.Controls.Add(Me.txN10)
        Me.GroupBox13.Controls.Add(Me.Txt_1012)
        Me.GroupBox13.Controls.Add(Me.Txt_1011)
        Me.GroupBox13.Controls.Add(Me.Txt_1010)
        Me.GroupBox13.Controls.Add(Me.Txt_109)
        Me.GroupBox13.Controls.Add(Me.Txt_108)
        Me.GroupBox13.Controls.Add(Me.Txt_107)
        Me.GroupBox13.Controls.Add(Me.Txt_106)
        Me.GroupBox13.Controls.Add(Me.Txt_105)
        Me.GroupBox13.Controls.Add(Me.Txt_104)
        Me.GroupBox13.Controls.Add(Me.Txt_103)
        Me.GroupBox13.Controls.Add(Me.Txt_102)
        Me.GroupBox13.Controls.Add(Me.Label66)
        Me.GroupBox13.Controls.Add(Me.Txt_101)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT10_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT10_D1)
        Me.GroupBox13.Controls.Add(Me.Label59)
        Me.GroupBox13.Controls.Add(Me.mccMonth)
        Me.GroupBox13.Controls.Add(Me.Label50)
        Me.GroupBox13.Controls.Add(Me.Label51)
        Me.GroupBox13.Controls.Add(Me.Label52)
        Me.GroupBox13.Controls.Add(Me.Label53)
        Me.GroupBox13.Controls.Add(Me.Label54)
        Me.GroupBox13.Controls.Add(Me.Label55)
        Me.GroupBox13.Controls.Add(Me.Label56)
        Me.GroupBox13.Controls.Add(Me.Label57)
        Me.GroupBox13.Controls.Add(Me.Label58)
        Me.GroupBox13.Controls.Add(Me.Label41)
        Me.GroupBox13.Controls.Add(Me.Label42)
        Me.GroupBox13.Controls.Add(Me.Label43)
        Me.GroupBox13.Controls.Add(Me.Label44)
        Me.GroupBox13.Controls.Add(Me.Label45)
        Me.GroupBox13.Controls.Add(Me.Label46)
        Me.GroupBox13.Controls.Add(Me.Label47)
        Me.GroupBox13.Controls.Add(Me.Label48)
        Me.GroupBox13.Controls.Add(Me.Label49)
        Me.GroupBox13.Controls.Add(Me.Label31)
        Me.GroupBox13.Controls.Add(Me.Label32)
        Me.GroupBox13.Controls.Add(Me.Label33)
        Me.GroupBox13.Controls.Add(Me.Label34)
        Me.GroupBox13.Controls.Add(Me.Label35)
        Me.GroupBox13.Controls.Add(Me.Label36)
        Me.GroupBox13.Controls.Add(Me.Label37)
        Me.GroupBox13.Controls.Add(Me.Label38)
        Me.GroupBox13.Controls.Add(Me.Label39)
        Me.GroupBox13.Controls.Add(Me.RadioButton2)
        Me.GroupBox13.Controls.Add(Me.RDStart)
        Me.GroupBox13.Controls.Add(Me.Label30)
        Me.GroupBox13.Controls.Add(Me.Label21)
        Me.GroupBox13.Controls.Add(Me.Label22)
        Me.GroupBox13.Controls.Add(Me.Label23)
        Me.GroupBox13.Controls.Add(Me.Label24)
        Me.GroupBox13.Controls.Add(Me.Label25)
        Me.GroupBox13.Controls.Add(Me.Label26)
        Me.GroupBox13.Controls.Add(Me.Label27)
        Me.GroupBox13.Controls.Add(Me.Label28)
        Me.GroupBox13.Controls.Add(Me.Label29)
        Me.GroupBox13.Controls.Add(Me.Label20)
        Me.GroupBox13.Controls.Add(Me.txN9)
        Me.GroupBox13.Controls.Add(Me.txN8)
        Me.GroupBox13.Controls.Add(Me.txN7)
        Me.GroupBox13.Controls.Add(Me.txN6)
        Me.GroupBox13.Controls.Add(Me.txN5)
        Me.GroupBox13.Controls.Add(Me.txN4)
        Me.GroupBox13.Controls.Add(Me.txN3)
        Me.GroupBox13.Controls.Add(Me.txN2)
        Me.GroupBox13.Controls.Add(Me.txN1)
        Me.GroupBox13.Controls.Add(Me.M12)
        Me.GroupBox13.Controls.Add(Me.Txt_912)
        Me.GroupBox13.Controls.Add(Me.Txt_812)
        Me.GroupBox13.Controls.Add(Me.Txt_712)
        Me.GroupBox13.Controls.Add(Me.Txt_612)
        Me.GroupBox13.Controls.Add(Me.Txt_512)
        Me.GroupBox13.Controls.Add(Me.Txt_412)
        Me.GroupBox13.Controls.Add(Me.Txt_312)
        Me.GroupBox13.Controls.Add(Me.Txt_212)
        Me.GroupBox13.Controls.Add(Me.Txt_112)
        Me.GroupBox13.Controls.Add(Me.M11)
        Me.GroupBox13.Controls.Add(Me.Txt_911)
        Me.GroupBox13.Controls.Add(Me.Txt_811)
        Me.GroupBox13.Controls.Add(Me.Txt_711)
        Me.GroupBox13.Controls.Add(Me.Txt_611)
        Me.GroupBox13.Controls.Add(Me.Txt_511)
        Me.GroupBox13.Controls.Add(Me.Txt_411)
        Me.GroupBox13.Controls.Add(Me.Txt_311)
        Me.GroupBox13.Controls.Add(Me.Txt_211)
        Me.GroupBox13.Controls.Add(Me.Txt_111)
        Me.GroupBox13.Controls.Add(Me.M10)
        Me.GroupBox13.Controls.Add(Me.Txt_910)
        Me.GroupBox13.Controls.Add(Me.Txt_810)
        Me.GroupBox13.Controls.Add(Me.Txt_710)
        Me.GroupBox13.Controls.Add(Me.Txt_610)
        Me.GroupBox13.Controls.Add(Me.Txt_510)
        Me.GroupBox13.Controls.Add(Me.Txt_410)
        Me.GroupBox13.Controls.Add(Me.Txt_310)
        Me.GroupBox13.Controls.Add(Me.Txt_210)
        Me.GroupBox13.Controls.Add(Me.Txt_110)
        Me.GroupBox13.Controls.Add(Me.M9)
        Me.GroupBox13.Controls.Add(Me.Txt_99)
        Me.GroupBox13.Controls.Add(Me.Txt_89)
        Me.GroupBox13.Controls.Add(Me.Txt_79)
        Me.GroupBox13.Controls.Add(Me.Txt_69)
        Me.GroupBox13.Controls.Add(Me.Txt_59)
        Me.GroupBox13.Controls.Add(Me.Txt_49)
        Me.GroupBox13.Controls.Add(Me.Txt_39)
        Me.GroupBox13.Controls.Add(Me.Txt_29)
        Me.GroupBox13.Controls.Add(Me.Txt_19)
        Me.GroupBox13.Controls.Add(Me.M8)
        Me.GroupBox13.Controls.Add(Me.Txt_98)
        Me.GroupBox13.Controls.Add(Me.Txt_88)
        Me.GroupBox13.Controls.Add(Me.Txt_78)
        Me.GroupBox13.Controls.Add(Me.Txt_68)
        Me.GroupBox13.Controls.Add(Me.Txt_58)
        Me.GroupBox13.Controls.Add(Me.Txt_48)
        Me.GroupBox13.Controls.Add(Me.Txt_38)
        Me.GroupBox13.Controls.Add(Me.Txt_28)
        Me.GroupBox13.Controls.Add(Me.Txt_18)
        Me.GroupBox13.Controls.Add(Me.M7)
        Me.GroupBox13.Controls.Add(Me.Txt_97)
        Me.GroupBox13.Controls.Add(Me.Txt_87)
        Me.GroupBox13.Controls.Add(Me.Txt_77)
        Me.GroupBox13.Controls.Add(Me.Txt_67)
        Me.GroupBox13.Controls.Add(Me.Txt_57)
        Me.GroupBox13.Controls.Add(Me.Txt_47)
        Me.GroupBox13.Controls.Add(Me.Txt_37)
        Me.GroupBox13.Controls.Add(Me.Txt_27)
        Me.GroupBox13.Controls.Add(Me.Txt_17)
        Me.GroupBox13.Controls.Add(Me.M6)
        Me.GroupBox13.Controls.Add(Me.Txt_96)
        Me.GroupBox13.Controls.Add(Me.Txt_86)
        Me.GroupBox13.Controls.Add(Me.Txt_76)
        Me.GroupBox13.Controls.Add(Me.Txt_66)
        Me.GroupBox13.Controls.Add(Me.Txt_56)
        Me.GroupBox13.Controls.Add(Me.Txt_46)
        Me.GroupBox13.Controls.Add(Me.Txt_36)
        Me.GroupBox13.Controls.Add(Me.Txt_26)
        Me.GroupBox13.Controls.Add(Me.Txt_16)
        Me.GroupBox13.Controls.Add(Me.M5)
        Me.GroupBox13.Controls.Add(Me.Txt_95)
        Me.GroupBox13.Controls.Add(Me.Txt_85)
        Me.GroupBox13.Controls.Add(Me.Txt_75)
        Me.GroupBox13.Controls.Add(Me.Txt_65)
        Me.GroupBox13.Controls.Add(Me.Txt_55)
        Me.GroupBox13.Controls.Add(Me.Txt_45)
        Me.GroupBox13.Controls.Add(Me.Txt_35)
        Me.GroupBox13.Controls.Add(Me.Txt_25)
        Me.GroupBox13.Controls.Add(Me.Txt_15)
        Me.GroupBox13.Controls.Add(Me.M4)
        Me.GroupBox13.Controls.Add(Me.Txt_94)
        Me.GroupBox13.Controls.Add(Me.Txt_84)
        Me.GroupBox13.Controls.Add(Me.Txt_74)
        Me.GroupBox13.Controls.Add(Me.Txt_64)
        Me.GroupBox13.Controls.Add(Me.Txt_54)
        Me.GroupBox13.Controls.Add(Me.Txt_44)
        Me.GroupBox13.Controls.Add(Me.Txt_34)
        Me.GroupBox13.Controls.Add(Me.Txt_24)
        Me.GroupBox13.Controls.Add(Me.Txt_14)
        Me.GroupBox13.Controls.Add(Me.M3)
        Me.GroupBox13.Controls.Add(Me.Txt_93)
        Me.GroupBox13.Controls.Add(Me.Txt_83)
        Me.GroupBox13.Controls.Add(Me.Txt_73)
        Me.GroupBox13.Controls.Add(Me.Txt_63)
        Me.GroupBox13.Controls.Add(Me.Txt_53)
        Me.GroupBox13.Controls.Add(Me.Txt_43)
        Me.GroupBox13.Controls.Add(Me.Txt_33)
        Me.GroupBox13.Controls.Add(Me.Txt_23)
        Me.GroupBox13.Controls.Add(Me.Txt_13)
        Me.GroupBox13.Controls.Add(Me.M2)
        Me.GroupBox13.Controls.Add(Me.Txt_92)
        Me.GroupBox13.Controls.Add(Me.Txt_82)
        Me.GroupBox13.Controls.Add(Me.Txt_72)
        Me.GroupBox13.Controls.Add(Me.Txt_62)
        Me.GroupBox13.Controls.Add(Me.Txt_52)
        Me.GroupBox13.Controls.Add(Me.Txt_42)
        Me.GroupBox13.Controls.Add(Me.Txt_32)
        Me.GroupBox13.Controls.Add(Me.Txt_22)
        Me.GroupBox13.Controls.Add(Me.Txt_12)
        Me.GroupBox13.Controls.Add(Me.M1)
        Me.GroupBox13.Controls.Add(Me.Label7)
        Me.GroupBox13.Controls.Add(Me.Label6)
        Me.GroupBox13.Controls.Add(Me.Label5)
        Me.GroupBox13.Controls.Add(Me.Label4)
        Me.GroupBox13.Controls.Add(Me.Txt_91)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT9_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT9_D1)
        Me.GroupBox13.Controls.Add(Me.Label106)
        Me.GroupBox13.Controls.Add(Me.Label107)
        Me.GroupBox13.Controls.Add(Me.Label108)
        Me.GroupBox13.Controls.Add(Me.Label109)
        Me.GroupBox13.Controls.Add(Me.Label110)
        Me.GroupBox13.Controls.Add(Me.Label111)
        Me.GroupBox13.Controls.Add(Me.Label112)
        Me.GroupBox13.Controls.Add(Me.Label113)
        Me.GroupBox13.Controls.Add(Me.Txt_81)
        Me.GroupBox13.Controls.Add(Me.Txt_71)
        Me.GroupBox13.Controls.Add(Me.Txt_61)
        Me.GroupBox13.Controls.Add(Me.Txt_51)
        Me.GroupBox13.Controls.Add(Me.Txt_41)
        Me.GroupBox13.Controls.Add(Me.Txt_31)
        Me.GroupBox13.Controls.Add(Me.Txt_21)
        Me.GroupBox13.Controls.Add(Me.Txt_11)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT8_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT7_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT6_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT5_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT4_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT3_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT2_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT1_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT8_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT7_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT6_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT5_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT4_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT3_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT2_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT1_D1)
        Me.GroupBox13.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(752, 384)
        Me.GroupBox13.TabIndex = 2
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "สิทธิ์การโอนพักผ่อน"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label67.Location = New System.Drawing.Point(16, 359)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(27, 16)
        Me.Label67.TabIndex = 385
        Me.Label67.Text = "เริ่ม"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label68.Location = New System.Drawing.Point(56, 359)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(16, 16)
        Me.Label68.TabIndex = 384
        Me.Label68.Text = "="
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label69.Location = New System.Drawing.Point(128, 358)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(16, 16)
        Me.Label69.TabIndex = 383
        Me.Label69.Text = "<"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label70.Location = New System.Drawing.Point(624, 358)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(16, 16)
        Me.Label70.TabIndex = 382
        Me.Label70.Text = "="
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txN12
        '
        Me.txN12.BackColor = System.Drawing.Color.White
        Me.txN12.Location = New System.Drawing.Point(648, 358)
        Me.txN12.Name = "txN12"
        Me.txN12.Size = New System.Drawing.Size(40, 20)
        Me.txN12.TabIndex = 381
        Me.txN12.Text = "0"
        '
        'Txt_12_12
        '
        Me.Txt_12_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_12_12.Location = New System.Drawing.Point(576, 358)
        Me.Txt_12_12.Name = "Txt_12_12"
        Me.Txt_12_12.Size = New System.Drawing.Size(24, 20)
        Me.Txt_12_12.TabIndex = 380
        Me.Txt_12_12.Text = "0"
        '
        'Txt_12_11
        '
        Me.Txt_12_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_12_11.Location = New System.Drawing.Point(544, 358)
        Me.Txt_12_11.Name = "Txt_12_11"
        Me.Txt_12_11.Size = New System.Drawing.Size(24, 20)
        Me.Txt_12_11.TabIndex = 379
        Me.Txt_12_11.Text = "0"
        '
        'Txt_12_10
        '
        Me.Txt_12_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_12_10.Location = New System.Drawing.Point(512, 358)
        Me.Txt_12_10.Name = "Txt_12_10"
        Me.Txt_12_10.Size = New System.Drawing.Size(24, 20)
        Me.Txt_12_10.TabIndex = 378
        Me.Txt_12_10.Text = "0"
        '
        'Txt_12_9
        '
        Me.Txt_12_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_12_9.Location = New System.Drawing.Point(480, 358)
        Me.Txt_12_9.Name = "Txt_12_9"
        Me.Txt_12_9.Size = New System.Drawing.Size(24, 20)
        Me.Txt_12_9.TabIndex = 377
        Me.Txt_12_9.Text = "0"
        '
        'Txt_12_8
        '
        Me.Txt_12_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_12_8.Location = New System.Drawing.Point(448, 358)
        Me.Txt_12_8.Name = "Txt_12_8"
        Me.Txt_12_8.Size = New System.Drawing.Size(24, 20)
        Me.Txt_12_8.TabIndex = 376
        Me.Txt_12_8.Text = "0"
        '
        'Txt_12_7
        '
        Me.Txt_12_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_12_7.Location = New System.Drawing.Point(416, 358)
        Me.Txt_12_7.Name = "Txt_12_7"
        Me.Txt_12_7.Size = New System.Drawing.Size(24, 20)
        Me.Txt_12_7.TabIndex = 375
        Me.Txt_12_7.Text = "0"
        '
        'Txt_12_6
        '
        Me.Txt_12_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_12_6.Location = New System.Drawing.Point(384, 358)
        Me.Txt_12_6.Name = "Txt_12_6"
        Me.Txt_12_6.Size = New System.Drawing.Size(24, 20)
        Me.Txt_12_6.TabIndex = 374
        Me.Txt_12_6.Text = "0"
        '
        'Txt_12_5
        '
        Me.Txt_12_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_12_5.Location = New System.Drawing.Point(352, 358)
        Me.Txt_12_5.Name = "Txt_12_5"
        Me.Txt_12_5.Size = New System.Drawing.Size(24, 20)
        Me.Txt_12_5.TabIndex = 373
        Me.Txt_12_5.Text = "0"
        '
        'Txt_12_4
        '
        Me.Txt_12_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_12_4.Location = New System.Drawing.Point(320, 358)
        Me.Txt_12_4.Name = "Txt_12_4"
        Me.Txt_12_4.Size = New System.Drawing.Size(24, 20)
        Me.Txt_12_4.TabIndex = 372
        Me.Txt_12_4.Text = "0"
        '
        'Txt_12_3
        '
        Me.Txt_12_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_12_3.Location = New System.Drawing.Point(288, 358)
        Me.Txt_12_3.Name = "Txt_12_3"
        Me.Txt_12_3.Size = New System.Drawing.Size(24, 20)
        Me.Txt_12_3.TabIndex = 371
        Me.Txt_12_3.Text = "0"
        '
        'Txt_12_2
        '
        Me.Txt_12_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_12_2.Location = New System.Drawing.Point(256, 358)
        Me.Txt_12_2.Name = "Txt_12_2"
        Me.Txt_12_2.Size = New System.Drawing.Size(24, 20)
        Me.Txt_12_2.TabIndex = 370
        Me.Txt_12_2.Text = "0"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label71.Location = New System.Drawing.Point(200, 358)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(16, 16)
        Me.Label71.TabIndex = 369
        Me.Label71.Text = "="
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Txt_12_1
        '
        Me.Txt_12_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_12_1.Location = New System.Drawing.Point(224, 358)
        Me.Txt_12_1.Name = "Txt_12_1"
        Me.Txt_12_1.Size = New System.Drawing.Size(24, 20)
        Me.Txt_12_1.TabIndex = 368
        Me.Txt_12_1.Text = "0"
        '
        'txt_CutOT12_D2
        '
        Me.txt_CutOT12_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT12_D2.Location = New System.Drawing.Point(152, 358)
        Me.txt_CutOT12_D2.Name = "txt_CutOT12_D2"
        Me.txt_CutOT12_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT12_D2.TabIndex = 367
        Me.txt_CutOT12_D2.Text = "0"
        '
        'txt_CutOT12_D1
        '
        Me.txt_CutOT12_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT12_D1.Location = New System.Drawing.Point(72, 358)
        Me.txt_CutOT12_D1.Name = "txt_CutOT12_D1"
        Me.txt_CutOT12_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT12_D1.TabIndex = 366
        Me.txt_CutOT12_D1.Text = "0"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label72.Location = New System.Drawing.Point(16, 336)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(27, 16)
        Me.Label72.TabIndex = 365
        Me.Label72.Text = "เริ่ม"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label73.Location = New System.Drawing.Point(56, 336)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(16, 16)
        Me.Label73.TabIndex = 364
        Me.Label73.Text = "="
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label74.Location = New System.Drawing.Point(128, 335)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(16, 16)
        Me.Label74.TabIndex = 363
        Me.Label74.Text = "<"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label75.Location = New System.Drawing.Point(624, 335)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(16, 16)
        Me.Label75.TabIndex = 362
        Me.Label75.Text = "="
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txN11
        '
        Me.txN11.BackColor = System.Drawing.Color.White
        Me.txN11.Location = New System.Drawing.Point(648, 335)
        Me.txN11.Name = "txN11"
        Me.txN11.Size = New System.Drawing.Size(40, 20)
        Me.txN11.TabIndex = 361
        Me.txN11.Text = "0"
        '
        'Txt_11_12
        '
        Me.Txt_11_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_11_12.Location = New System.Drawing.Point(576, 335)
        Me.Txt_11_12.Name = "Txt_11_12"
        Me.Txt_11_12.Size = New System.Drawing.Size(24, 20)
        Me.Txt_11_12.TabIndex = 360
        Me.Txt_11_12.Text = "0"
        '
        'Txt_11_11
        '
        Me.Txt_11_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_11_11.Location = New System.Drawing.Point(544, 335)
        Me.Txt_11_11.Name = "Txt_11_11"
        Me.Txt_11_11.Size = New System.Drawing.Size(24, 20)
        Me.Txt_11_11.TabIndex = 359
        Me.Txt_11_11.Text = "0"
        '
        'Txt_11_10
        '
        Me.Txt_11_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_11_10.Location = New System.Drawing.Point(512, 335)
        Me.Txt_11_10.Name = "Txt_11_10"
        Me.Txt_11_10.Size = New System.Drawing.Size(24, 20)
        Me.Txt_11_10.TabIndex = 358
        Me.Txt_11_10.Text = "0"
        '
        'Txt_11_9
        '
        Me.Txt_11_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_11_9.Location = New System.Drawing.Point(480, 335)
        Me.Txt_11_9.Name = "Txt_11_9"
        Me.Txt_11_9.Size = New System.Drawing.Size(24, 20)
        Me.Txt_11_9.TabIndex = 357
        Me.Txt_11_9.Text = "0"
        '
        'Txt_11_8
        '
        Me.Txt_11_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_11_8.Location = New System.Drawing.Point(448, 335)
        Me.Txt_11_8.Name = "Txt_11_8"
        Me.Txt_11_8.Size = New System.Drawing.Size(24, 20)
        Me.Txt_11_8.TabIndex = 356
        Me.Txt_11_8.Text = "0"
        '
        'Txt_11_7
        '
        Me.Txt_11_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_11_7.Location = New System.Drawing.Point(416, 335)
        Me.Txt_11_7.Name = "Txt_11_7"
        Me.Txt_11_7.Size = New System.Drawing.Size(24, 20)
        Me.Txt_11_7.TabIndex = 355
        Me.Txt_11_7.Text = "0"
        '
        'Txt_11_6
        '
        Me.Txt_11_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_11_6.Location = New System.Drawing.Point(384, 335)
        Me.Txt_11_6.Name = "Txt_11_6"
        Me.Txt_11_6.Size = New System.Drawing.Size(24, 20)
        Me.Txt_11_6.TabIndex = 354
        Me.Txt_11_6.Text = "0"
        '
        'Txt_11_5
        '
        Me.Txt_11_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_11_5.Location = New System.Drawing.Point(352, 335)
        Me.Txt_11_5.Name = "Txt_11_5"
        Me.Txt_11_5.Size = New System.Drawing.Size(24, 20)
        Me.Txt_11_5.TabIndex = 353
        Me.Txt_11_5.Text = "0"
        '
        'Txt_11_4
        '
        Me.Txt_11_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_11_4.Location = New System.Drawing.Point(320, 335)
        Me.Txt_11_4.Name = "Txt_11_4"
        Me.Txt_11_4.Size = New System.Drawing.Size(24, 20)
        Me.Txt_11_4.TabIndex = 352
        Me.Txt_11_4.Text = "0"
        '
        'Txt_11_3
        '
        Me.Txt_11_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_11_3.Location = New System.Drawing.Point(288, 335)
        Me.Txt_11_3.Name = "Txt_11_3"
        Me.Txt_11_3.Size = New System.Drawing.Size(24, 20)
        Me.Txt_11_3.TabIndex = 351
        Me.Txt_11_3.Text = "0"
        '
        'Txt_11_2
        '
        Me.Txt_11_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_11_2.Location = New System.Drawing.Point(256, 335)
        Me.Txt_11_2.Name = "Txt_11_2"
        Me.Txt_11_2.Size = New System.Drawing.Size(24, 20)
        Me.Txt_11_2.TabIndex = 350
        Me.Txt_11_2.Text = "0"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label76.Location = New System.Drawing.Point(200, 335)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(16, 16)
        Me.Label76.TabIndex = 349
        Me.Label76.Text = "="
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Txt_11_1
        '
        Me.Txt_11_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_11_1.Location = New System.Drawing.Point(224, 335)
        Me.Txt_11_1.Name = "Txt_11_1"
        Me.Txt_11_1.Size = New System.Drawing.Size(24, 20)
        Me.Txt_11_1.TabIndex = 348
        Me.Txt_11_1.Text = "0"
        '
        'txt_CutOT11_D2
        '
        Me.txt_CutOT11_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT11_D2.Location = New System.Drawing.Point(152, 335)
        Me.txt_CutOT11_D2.Name = "txt_CutOT11_D2"
        Me.txt_CutOT11_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT11_D2.TabIndex = 347
        Me.txt_CutOT11_D2.Text = "0"
        '
        'txt_CutOT11_D1
        '
        Me.txt_CutOT11_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT11_D1.Location = New System.Drawing.Point(72, 335)
        Me.txt_CutOT11_D1.Name = "txt_CutOT11_D1"
        Me.txt_CutOT11_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT11_D1.TabIndex = 346
        Me.txt_CutOT11_D1.Text = "0"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label62.Location = New System.Drawing.Point(16, 312)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(27, 16)
        Me.Label62.TabIndex = 345
        Me.Label62.Text = "เริ่ม"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label63.Location = New System.Drawing.Point(56, 312)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(16, 16)
        Me.Label63.TabIndex = 344
        Me.Label63.Text = "="
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label64.Location = New System.Drawing.Point(128, 311)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(16, 16)
        Me.Label64.TabIndex = 343
        Me.Label64.Text = "<"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label65.Location = New System.Drawing.Point(624, 311)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(16, 16)
        Me.Label65.TabIndex = 342
        Me.Label65.Text = "="
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txN10
        '
        Me.txN10.BackColor = System.Drawing.Color.White
        Me.txN10.Location = New System.Drawing.Point(648, 311)
        Me.txN10.Name = "txN10"
        Me.txN10.Size = New System.Drawing.Size(40, 20)
        Me.txN10.TabIndex = 341
        Me.txN10.Text = "0"
        '
        'Txt_1012
        '
        Me.Txt_1012.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_1012.Location = New System.Drawing.Point(576, 311)
        Me.Txt_1012.Name = "Txt_1012"
        Me.Txt_1012.Size = New System.Drawing.Size(24, 20)
        Me.Txt_1012.TabIndex = 340
        Me.Txt_1012.Text = "0"
        '
        'Txt_1011
        '
        Me.Txt_1011.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_1011.Location = New System.Drawing.Point(544, 311)
        Me.Txt_1011.Name = "Txt_1011"
        Me.Txt_1011.Size = New System.Drawing.Size(24, 20)
        Me.Txt_1011.TabIndex = 339
        Me.Txt_1011.Text = "0"
        '
        'Txt_1010
        '
        Me.Txt_1010.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_1010.Location = New System.Drawing.Point(512, 311)
        Me.Txt_1010.Name = "Txt_1010"
        Me.Txt_1010.Size = New System.Drawing.Size(24, 20)
        Me.Txt_1010.TabIndex = 338
        Me.Txt_1010.Text = "0"
        '
        'Txt_109
        '
        Me.Txt_109.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_109.Location = New System.Drawing.Point(480, 311)
        Me.Txt_109.Name = "Txt_109"
        Me.Txt_109.Size = New System.Drawing.Size(24, 20)
        Me.Txt_109.TabIndex = 337
        Me.Txt_109.Text = "0"
        '
        'Txt_108
        '
        Me.Txt_108.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_108.Location = New System.Drawing.Point(448, 311)
        Me.Txt_108.Name = "Txt_108"
        Me.Txt_108.Size = New System.Drawing.Size(24, 20)
        Me.Txt_108.TabIndex = 336
        Me.Txt_108.Text = "0"
        '
        'Txt_107
        '
        Me.Txt_107.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_107.Location = New System.Drawing.Point(416, 311)
        Me.Txt_107.Name = "Txt_107"
        Me.Txt_107.Size = New System.Drawing.Size(24, 20)
        Me.Txt_107.TabIndex = 335
        Me.Txt_107.Text = "0"
        '
        'Txt_106
        '
        Me.Txt_106.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_106.Location = New System.Drawing.Point(384, 311)
        Me.Txt_106.Name = "Txt_106"
        Me.Txt_106.Size = New System.Drawing.Size(24, 20)
        Me.Txt_106.TabIndex = 334
        Me.Txt_106.Text = "0"
        '
        'Txt_105
        '
        Me.Txt_105.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_105.Location = New System.Drawing.Point(352, 311)
        Me.Txt_105.Name = "Txt_105"
        Me.Txt_105.Size = New System.Drawing.Size(24, 20)
        Me.Txt_105.TabIndex = 333
        Me.Txt_105.Text = "0"
        '
        'Txt_104
        '
        Me.Txt_104.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_104.Location = New System.Drawing.Point(320, 311)
        Me.Txt_104.Name = "Txt_104"
        Me.Txt_104.Size = New System.Drawing.Size(24, 20)
        Me.Txt_104.TabIndex = 332
        Me.Txt_104.Text = "0"
        '
        'Txt_103
        '
        Me.Txt_103.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_103.Location = New System.Drawing.Point(288, 311)
        Me.Txt_103.Name = "Txt_103"
        Me.Txt_103.Size = New System.Drawing.Size(24, 20)
        Me.Txt_103.TabIndex = 331
        Me.Txt_103.Text = "0"
        '
        'Txt_102
        '
        Me.Txt_102.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_102.Location = New System.Drawing.Point(256, 311)
        Me.Txt_102.Name = "Txt_102"
        Me.Txt_102.Size = New System.Drawing.Size(24, 20)
        Me.Txt_102.TabIndex = 330
        Me.Txt_102.Text = "0"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label66.Location = New System.Drawing.Point(200, 311)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(16, 16)
        Me.Label66.TabIndex = 329
        Me.Label66.Text = "="
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Txt_101
        '
        Me.Txt_101.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_101.Location = New System.Drawing.Point(224, 311)
        Me.Txt_101.Name = "Txt_101"
        Me.Txt_101.Size = New System.Drawing.Size(24, 20)
        Me.Txt_101.TabIndex = 328
        Me.Txt_101.Text = "0"
        '
        'txt_CutOT10_D2
        '
        Me.txt_CutOT10_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT10_D2.Location = New System.Drawing.Point(152, 311)
        Me.txt_CutOT10_D2.Name = "txt_CutOT10_D2"
        Me.txt_CutOT10_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT10_D2.TabIndex = 327
        Me.txt_CutOT10_D2.Text = "0"
        '
        'txt_CutOT10_D1
        '
        Me.txt_CutOT10_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT10_D1.Location = New System.Drawing.Point(72, 311)
        Me.txt_CutOT10_D1.Name = "txt_CutOT10_D1"
        Me.txt_CutOT10_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT10_D1.TabIndex = 326
        Me.txt_CutOT10_D1.Text = "0"
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(216, 16)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(104, 16)
        Me.Label59.TabIndex = 325
        Me.Label59.Text = "รอบตัดพักร้อน"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mccMonth
        '
        Me.mccMonth.BackColor = System.Drawing.SystemColors.Window
        Me.mccMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.mccMonth.DesignTimeLayout = GridEXLayout7
        Me.mccMonth.DisplayMember = "M_Name"
        Me.mccMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccMonth.Location = New System.Drawing.Point(336, 16)
        Me.mccMonth.Name = "mccMonth"
        Me.mccMonth.Size = New System.Drawing.Size(112, 20)
        Me.mccMonth.TabIndex = 324
        Me.mccMonth.ValueMember = "ID"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label50.Location = New System.Drawing.Point(16, 289)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(27, 16)
        Me.Label50.TabIndex = 323
        Me.Label50.Text = "เริ่ม"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label51.Location = New System.Drawing.Point(16, 265)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(27, 16)
        Me.Label51.TabIndex = 322
        Me.Label51.Text = "เริ่ม"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label52.Location = New System.Drawing.Point(16, 241)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(27, 16)
        Me.Label52.TabIndex = 321
        Me.Label52.Text = "เริ่ม"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label53.Location = New System.Drawing.Point(16, 217)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(27, 16)
        Me.Label53.TabIndex = 320
        Me.Label53.Text = "เริ่ม"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label54.Location = New System.Drawing.Point(16, 193)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(27, 16)
        Me.Label54.TabIndex = 319
        Me.Label54.Text = "เริ่ม"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label55.Location = New System.Drawing.Point(16, 169)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(27, 16)
        Me.Label55.TabIndex = 318
        Me.Label55.Text = "เริ่ม"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label56.Location = New System.Drawing.Point(16, 145)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(27, 16)
        Me.Label56.TabIndex = 317
        Me.Label56.Text = "เริ่ม"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label57.Location = New System.Drawing.Point(16, 121)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(27, 16)
        Me.Label57.TabIndex = 316
        Me.Label57.Text = "เริ่ม"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label58.Location = New System.Drawing.Point(16, 97)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(27, 16)
        Me.Label58.TabIndex = 315
        Me.Label58.Text = "เริ่ม"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label41.Location = New System.Drawing.Point(56, 289)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(16, 16)
        Me.Label41.TabIndex = 314
        Me.Label41.Text = "="
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label42.Location = New System.Drawing.Point(56, 265)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(16, 16)
        Me.Label42.TabIndex = 313
        Me.Label42.Text = "="
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label43.Location = New System.Drawing.Point(56, 241)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(16, 16)
        Me.Label43.TabIndex = 312
        Me.Label43.Text = "="
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label44.Location = New System.Drawing.Point(56, 217)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(16, 16)
        Me.Label44.TabIndex = 311
        Me.Label44.Text = "="
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label45.Location = New System.Drawing.Point(56, 193)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(16, 16)
        Me.Label45.TabIndex = 310
        Me.Label45.Text = "="
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label46.Location = New System.Drawing.Point(56, 169)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(16, 16)
        Me.Label46.TabIndex = 309
        Me.Label46.Text = "="
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label47.Location = New System.Drawing.Point(56, 145)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(16, 16)
        Me.Label47.TabIndex = 308
        Me.Label47.Text = "="
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label48.Location = New System.Drawing.Point(56, 121)
        Me.Label48.Name = "Label48"
    End Sub
End Class
