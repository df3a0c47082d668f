Partial Class FrmSummer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponentPart3()
        Me.Label48.Size = New System.Drawing.Size(16, 16)
        Me.Label48.TabIndex = 307
        Me.Label48.Text = "="
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label49.Location = New System.Drawing.Point(56, 97)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(16, 16)
        Me.Label49.TabIndex = 306
        Me.Label49.Text = "="
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label31.Location = New System.Drawing.Point(128, 288)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(16, 16)
        Me.Label31.TabIndex = 305
        Me.Label31.Text = "<"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label32.Location = New System.Drawing.Point(128, 264)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(16, 16)
        Me.Label32.TabIndex = 304
        Me.Label32.Text = "<"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label33.Location = New System.Drawing.Point(128, 240)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(16, 16)
        Me.Label33.TabIndex = 303
        Me.Label33.Text = "<"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label34.Location = New System.Drawing.Point(128, 216)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(16, 16)
        Me.Label34.TabIndex = 302
        Me.Label34.Text = "<"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label35.Location = New System.Drawing.Point(128, 192)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(16, 16)
        Me.Label35.TabIndex = 301
        Me.Label35.Text = "<"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label36.Location = New System.Drawing.Point(128, 168)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(16, 16)
        Me.Label36.TabIndex = 300
        Me.Label36.Text = "<"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label37.Location = New System.Drawing.Point(128, 144)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(16, 16)
        Me.Label37.TabIndex = 299
        Me.Label37.Text = "<"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label38.Location = New System.Drawing.Point(128, 120)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(16, 16)
        Me.Label38.TabIndex = 298
        Me.Label38.Text = "<"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label39.Location = New System.Drawing.Point(128, 96)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(16, 16)
        Me.Label39.TabIndex = 297
        Me.Label39.Text = "<"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(72, 40)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(144, 24)
        Me.RadioButton2.TabIndex = 296
        Me.RadioButton2.Text = "วันครบทดลองงาน"
        '
        'RDStart
        '
        Me.RDStart.Checked = True
        Me.RDStart.Location = New System.Drawing.Point(72, 16)
        Me.RDStart.Name = "RDStart"
        Me.RDStart.Size = New System.Drawing.Size(136, 24)
        Me.RDStart.TabIndex = 295
        Me.RDStart.TabStop = True
        Me.RDStart.Text = "วันเริ่มงาน"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label30.Location = New System.Drawing.Point(224, 48)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(376, 20)
        Me.Label30.TabIndex = 294
        Me.Label30.Text = "สิทธิ์ใหม่ที่จะได้"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label21.Location = New System.Drawing.Point(624, 288)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 16)
        Me.Label21.TabIndex = 293
        Me.Label21.Text = "="
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label22.Location = New System.Drawing.Point(624, 264)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(16, 16)
        Me.Label22.TabIndex = 292
        Me.Label22.Text = "="
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label23.Location = New System.Drawing.Point(624, 240)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 16)
        Me.Label23.TabIndex = 291
        Me.Label23.Text = "="
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label24.Location = New System.Drawing.Point(624, 216)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 16)
        Me.Label24.TabIndex = 290
        Me.Label24.Text = "="
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label25.Location = New System.Drawing.Point(624, 192)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 16)
        Me.Label25.TabIndex = 289
        Me.Label25.Text = "="
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label26.Location = New System.Drawing.Point(624, 168)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(16, 16)
        Me.Label26.TabIndex = 288
        Me.Label26.Text = "="
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label27.Location = New System.Drawing.Point(624, 144)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(16, 16)
        Me.Label27.TabIndex = 287
        Me.Label27.Text = "="
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label28.Location = New System.Drawing.Point(624, 120)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(16, 16)
        Me.Label28.TabIndex = 286
        Me.Label28.Text = "="
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label29.Location = New System.Drawing.Point(624, 96)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(16, 16)
        Me.Label29.TabIndex = 285
        Me.Label29.Text = "="
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(624, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(112, 40)
        Me.Label20.TabIndex = 284
        Me.Label20.Text = "สิทธิ์เก่าสะสมได้ไม่เกิน"
        '
        'txN9
        '
        Me.txN9.BackColor = System.Drawing.Color.White
        Me.txN9.Location = New System.Drawing.Point(648, 288)
        Me.txN9.Name = "txN9"
        Me.txN9.Size = New System.Drawing.Size(40, 20)
        Me.txN9.TabIndex = 283
        Me.txN9.Text = "0"
        '
        'txN8
        '
        Me.txN8.BackColor = System.Drawing.Color.White
        Me.txN8.Location = New System.Drawing.Point(648, 264)
        Me.txN8.Name = "txN8"
        Me.txN8.Size = New System.Drawing.Size(40, 20)
        Me.txN8.TabIndex = 282
        Me.txN8.Text = "0"
        '
        'txN7
        '
        Me.txN7.BackColor = System.Drawing.Color.White
        Me.txN7.Location = New System.Drawing.Point(648, 240)
        Me.txN7.Name = "txN7"
        Me.txN7.Size = New System.Drawing.Size(40, 20)
        Me.txN7.TabIndex = 281
        Me.txN7.Text = "0"
        '
        'txN6
        '
        Me.txN6.BackColor = System.Drawing.Color.White
        Me.txN6.Location = New System.Drawing.Point(648, 216)
        Me.txN6.Name = "txN6"
        Me.txN6.Size = New System.Drawing.Size(40, 20)
        Me.txN6.TabIndex = 280
        Me.txN6.Text = "0"
        '
        'txN5
        '
        Me.txN5.BackColor = System.Drawing.Color.White
        Me.txN5.Location = New System.Drawing.Point(648, 192)
        Me.txN5.Name = "txN5"
        Me.txN5.Size = New System.Drawing.Size(40, 20)
        Me.txN5.TabIndex = 279
        Me.txN5.Text = "0"
        '
        'txN4
        '
        Me.txN4.BackColor = System.Drawing.Color.White
        Me.txN4.Location = New System.Drawing.Point(648, 168)
        Me.txN4.Name = "txN4"
        Me.txN4.Size = New System.Drawing.Size(40, 20)
        Me.txN4.TabIndex = 278
        Me.txN4.Text = "0"
        '
        'txN3
        '
        Me.txN3.BackColor = System.Drawing.Color.White
        Me.txN3.Location = New System.Drawing.Point(648, 144)
        Me.txN3.Name = "txN3"
        Me.txN3.Size = New System.Drawing.Size(40, 20)
        Me.txN3.TabIndex = 277
        Me.txN3.Text = "0"
        '
        'txN2
        '
        Me.txN2.BackColor = System.Drawing.Color.White
        Me.txN2.Location = New System.Drawing.Point(648, 120)
        Me.txN2.Name = "txN2"
        Me.txN2.Size = New System.Drawing.Size(40, 20)
        Me.txN2.TabIndex = 276
        Me.txN2.Text = "0"
        '
        'txN1
        '
        Me.txN1.BackColor = System.Drawing.Color.White
        Me.txN1.Location = New System.Drawing.Point(648, 96)
        Me.txN1.Name = "txN1"
        Me.txN1.Size = New System.Drawing.Size(40, 20)
        Me.txN1.TabIndex = 275
        Me.txN1.Text = "0"
        '
        'M12
        '
        Me.M12.Location = New System.Drawing.Point(576, 72)
        Me.M12.Name = "M12"
        Me.M12.Size = New System.Drawing.Size(32, 20)
        Me.M12.TabIndex = 274
        Me.M12.Text = "12."
        '
        'Txt_912
        '
        Me.Txt_912.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_912.Location = New System.Drawing.Point(576, 288)
        Me.Txt_912.Name = "Txt_912"
        Me.Txt_912.Size = New System.Drawing.Size(24, 20)
        Me.Txt_912.TabIndex = 273
        Me.Txt_912.Text = "0"
        '
        'Txt_812
        '
        Me.Txt_812.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_812.Location = New System.Drawing.Point(576, 264)
        Me.Txt_812.Name = "Txt_812"
        Me.Txt_812.Size = New System.Drawing.Size(24, 20)
        Me.Txt_812.TabIndex = 272
        Me.Txt_812.Text = "0"
        '
        'Txt_712
        '
        Me.Txt_712.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_712.Location = New System.Drawing.Point(576, 240)
        Me.Txt_712.Name = "Txt_712"
        Me.Txt_712.Size = New System.Drawing.Size(24, 20)
        Me.Txt_712.TabIndex = 271
        Me.Txt_712.Text = "0"
        '
        'Txt_612
        '
        Me.Txt_612.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_612.Location = New System.Drawing.Point(576, 216)
        Me.Txt_612.Name = "Txt_612"
        Me.Txt_612.Size = New System.Drawing.Size(24, 20)
        Me.Txt_612.TabIndex = 270
        Me.Txt_612.Text = "0"
        '
        'Txt_512
        '
        Me.Txt_512.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_512.Location = New System.Drawing.Point(576, 192)
        Me.Txt_512.Name = "Txt_512"
        Me.Txt_512.Size = New System.Drawing.Size(24, 20)
        Me.Txt_512.TabIndex = 269
        Me.Txt_512.Text = "0"
        '
        'Txt_412
        '
        Me.Txt_412.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_412.Location = New System.Drawing.Point(576, 168)
        Me.Txt_412.Name = "Txt_412"
        Me.Txt_412.Size = New System.Drawing.Size(24, 20)
        Me.Txt_412.TabIndex = 268
        Me.Txt_412.Text = "0"
        '
        'Txt_312
        '
        Me.Txt_312.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_312.Location = New System.Drawing.Point(576, 144)
        Me.Txt_312.Name = "Txt_312"
        Me.Txt_312.Size = New System.Drawing.Size(24, 20)
        Me.Txt_312.TabIndex = 267
        Me.Txt_312.Text = "0"
        '
        'Txt_212
        '
        Me.Txt_212.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_212.Location = New System.Drawing.Point(576, 120)
        Me.Txt_212.Name = "Txt_212"
        Me.Txt_212.Size = New System.Drawing.Size(24, 20)
        Me.Txt_212.TabIndex = 266
        Me.Txt_212.Text = "0"
        '
        'Txt_112
        '
        Me.Txt_112.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_112.Location = New System.Drawing.Point(576, 96)
        Me.Txt_112.Name = "Txt_112"
        Me.Txt_112.Size = New System.Drawing.Size(24, 20)
        Me.Txt_112.TabIndex = 265
        Me.Txt_112.Text = "0"
        '
        'M11
        '
        Me.M11.Location = New System.Drawing.Point(544, 72)
        Me.M11.Name = "M11"
        Me.M11.Size = New System.Drawing.Size(32, 20)
        Me.M11.TabIndex = 264
        Me.M11.Text = "11."
        '
        'Txt_911
        '
        Me.Txt_911.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_911.Location = New System.Drawing.Point(544, 288)
        Me.Txt_911.Name = "Txt_911"
        Me.Txt_911.Size = New System.Drawing.Size(24, 20)
        Me.Txt_911.TabIndex = 263
        Me.Txt_911.Text = "0"
        '
        'Txt_811
        '
        Me.Txt_811.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_811.Location = New System.Drawing.Point(544, 264)
        Me.Txt_811.Name = "Txt_811"
        Me.Txt_811.Size = New System.Drawing.Size(24, 20)
        Me.Txt_811.TabIndex = 262
        Me.Txt_811.Text = "0"
        '
        'Txt_711
        '
        Me.Txt_711.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_711.Location = New System.Drawing.Point(544, 240)
        Me.Txt_711.Name = "Txt_711"
        Me.Txt_711.Size = New System.Drawing.Size(24, 20)
        Me.Txt_711.TabIndex = 261
        Me.Txt_711.Text = "0"
        '
        'Txt_611
        '
        Me.Txt_611.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_611.Location = New System.Drawing.Point(544, 216)
        Me.Txt_611.Name = "Txt_611"
        Me.Txt_611.Size = New System.Drawing.Size(24, 20)
        Me.Txt_611.TabIndex = 260
        Me.Txt_611.Text = "0"
        '
        'Txt_511
        '
        Me.Txt_511.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_511.Location = New System.Drawing.Point(544, 192)
        Me.Txt_511.Name = "Txt_511"
        Me.Txt_511.Size = New System.Drawing.Size(24, 20)
        Me.Txt_511.TabIndex = 259
        Me.Txt_511.Text = "0"
        '
        'Txt_411
        '
        Me.Txt_411.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_411.Location = New System.Drawing.Point(544, 168)
        Me.Txt_411.Name = "Txt_411"
        Me.Txt_411.Size = New System.Drawing.Size(24, 20)
        Me.Txt_411.TabIndex = 258
        Me.Txt_411.Text = "0"
        '
        'Txt_311
        '
        Me.Txt_311.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_311.Location = New System.Drawing.Point(544, 144)
        Me.Txt_311.Name = "Txt_311"
        Me.Txt_311.Size = New System.Drawing.Size(24, 20)
        Me.Txt_311.TabIndex = 257
        Me.Txt_311.Text = "0"
        '
        'Txt_211
        '
        Me.Txt_211.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_211.Location = New System.Drawing.Point(544, 120)
        Me.Txt_211.Name = "Txt_211"
        Me.Txt_211.Size = New System.Drawing.Size(24, 20)
        Me.Txt_211.TabIndex = 256
        Me.Txt_211.Text = "0"
        '
        'Txt_111
        '
        Me.Txt_111.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_111.Location = New System.Drawing.Point(544, 96)
        Me.Txt_111.Name = "Txt_111"
        Me.Txt_111.Size = New System.Drawing.Size(24, 20)
        Me.Txt_111.TabIndex = 255
        Me.Txt_111.Text = "0"
        '
        'M10
        '
        Me.M10.Location = New System.Drawing.Point(512, 72)
        Me.M10.Name = "M10"
        Me.M10.Size = New System.Drawing.Size(32, 20)
        Me.M10.TabIndex = 254
        Me.M10.Text = "10."
        '
        'Txt_910
        '
        Me.Txt_910.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_910.Location = New System.Drawing.Point(512, 288)
        Me.Txt_910.Name = "Txt_910"
        Me.Txt_910.Size = New System.Drawing.Size(24, 20)
        Me.Txt_910.TabIndex = 253
        Me.Txt_910.Text = "0"
        '
        'Txt_810
        '
        Me.Txt_810.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_810.Location = New System.Drawing.Point(512, 264)
        Me.Txt_810.Name = "Txt_810"
        Me.Txt_810.Size = New System.Drawing.Size(24, 20)
        Me.Txt_810.TabIndex = 252
        Me.Txt_810.Text = "0"
        '
        'Txt_710
        '
        Me.Txt_710.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_710.Location = New System.Drawing.Point(512, 240)
        Me.Txt_710.Name = "Txt_710"
        Me.Txt_710.Size = New System.Drawing.Size(24, 20)
        Me.Txt_710.TabIndex = 251
        Me.Txt_710.Text = "0"
        '
        'Txt_610
        '
        Me.Txt_610.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_610.Location = New System.Drawing.Point(512, 216)
        Me.Txt_610.Name = "Txt_610"
        Me.Txt_610.Size = New System.Drawing.Size(24, 20)
        Me.Txt_610.TabIndex = 250
        Me.Txt_610.Text = "0"
        '
        'Txt_510
        '
        Me.Txt_510.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_510.Location = New System.Drawing.Point(512, 192)
        Me.Txt_510.Name = "Txt_510"
        Me.Txt_510.Size = New System.Drawing.Size(24, 20)
        Me.Txt_510.TabIndex = 249
        Me.Txt_510.Text = "0"
        '
        'Txt_410
        '
        Me.Txt_410.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_410.Location = New System.Drawing.Point(512, 168)
        Me.Txt_410.Name = "Txt_410"
        Me.Txt_410.Size = New System.Drawing.Size(24, 20)
        Me.Txt_410.TabIndex = 248
        Me.Txt_410.Text = "0"
        '
        'Txt_310
        '
        Me.Txt_310.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_310.Location = New System.Drawing.Point(512, 144)
        Me.Txt_310.Name = "Txt_310"
        Me.Txt_310.Size = New System.Drawing.Size(24, 20)
        Me.Txt_310.TabIndex = 247
        Me.Txt_310.Text = "0"
        '
        'Txt_210
        '
        Me.Txt_210.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_210.Location = New System.Drawing.Point(512, 120)
        Me.Txt_210.Name = "Txt_210"
        Me.Txt_210.Size = New System.Drawing.Size(24, 20)
        Me.Txt_210.TabIndex = 246
        Me.Txt_210.Text = "0"
        '
        'Txt_110
        '
        Me.Txt_110.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_110.Location = New System.Drawing.Point(512, 96)
        Me.Txt_110.Name = "Txt_110"
        Me.Txt_110.Size = New System.Drawing.Size(24, 20)
        Me.Txt_110.TabIndex = 245
        Me.Txt_110.Text = "0"
        '
        'M9
        '
        Me.M9.Location = New System.Drawing.Point(480, 72)
        Me.M9.Name = "M9"
        Me.M9.Size = New System.Drawing.Size(32, 20)
        Me.M9.TabIndex = 244
        Me.M9.Text = "9."
        '
        'Txt_99
        '
        Me.Txt_99.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_99.Location = New System.Drawing.Point(480, 288)
        Me.Txt_99.Name = "Txt_99"
        Me.Txt_99.Size = New System.Drawing.Size(24, 20)
        Me.Txt_99.TabIndex = 243
        Me.Txt_99.Text = "0"
        '
        'Txt_89
        '
        Me.Txt_89.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_89.Location = New System.Drawing.Point(480, 264)
        Me.Txt_89.Name = "Txt_89"
        Me.Txt_89.Size = New System.Drawing.Size(24, 20)
        Me.Txt_89.TabIndex = 242
        Me.Txt_89.Text = "0"
        '
        'Txt_79
        '
        Me.Txt_79.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_79.Location = New System.Drawing.Point(480, 240)
        Me.Txt_79.Name = "Txt_79"
        Me.Txt_79.Size = New System.Drawing.Size(24, 20)
        Me.Txt_79.TabIndex = 241
        Me.Txt_79.Text = "0"
        '
        'Txt_69
        '
        Me.Txt_69.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_69.Location = New System.Drawing.Point(480, 216)
        Me.Txt_69.Name = "Txt_69"
        Me.Txt_69.Size = New System.Drawing.Size(24, 20)
        Me.Txt_69.TabIndex = 240
        Me.Txt_69.Text = "0"
        '
        'Txt_59
        '
        Me.Txt_59.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_59.Location = New System.Drawing.Point(480, 192)
        Me.Txt_59.Name = "Txt_59"
        Me.Txt_59.Size = New System.Drawing.Size(24, 20)
        Me.Txt_59.TabIndex = 239
        Me.Txt_59.Text = "0"
        '
        'Txt_49
        '
        Me.Txt_49.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_49.Location = New System.Drawing.Point(480, 168)
        Me.Txt_49.Name = "Txt_49"
        Me.Txt_49.Size = New System.Drawing.Size(24, 20)
        Me.Txt_49.TabIndex = 238
        Me.Txt_49.Text = "0"
        '
        'Txt_39
        '
        Me.Txt_39.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_39.Location = New System.Drawing.Point(480, 144)
        Me.Txt_39.Name = "Txt_39"
        Me.Txt_39.Size = New System.Drawing.Size(24, 20)
        Me.Txt_39.TabIndex = 237
        Me.Txt_39.Text = "0"
        '
        'Txt_29
        '
        Me.Txt_29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_29.Location = New System.Drawing.Point(480, 120)
        Me.Txt_29.Name = "Txt_29"
        Me.Txt_29.Size = New System.Drawing.Size(24, 20)
        Me.Txt_29.TabIndex = 236
        Me.Txt_29.Text = "0"
        '
        'Txt_19
        '
        Me.Txt_19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_19.Location = New System.Drawing.Point(480, 96)
        Me.Txt_19.Name = "Txt_19"
        Me.Txt_19.Size = New System.Drawing.Size(24, 20)
        Me.Txt_19.TabIndex = 235
        Me.Txt_19.Text = "0"
        '
        'M8
        '
        Me.M8.Location = New System.Drawing.Point(448, 72)
        Me.M8.Name = "M8"
        Me.M8.Size = New System.Drawing.Size(32, 20)
        Me.M8.TabIndex = 234
        Me.M8.Text = "8."
        '
        'Txt_98
        '
        Me.Txt_98.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_98.Location = New System.Drawing.Point(448, 288)
        Me.Txt_98.Name = "Txt_98"
        Me.Txt_98.Size = New System.Drawing.Size(24, 20)
        Me.Txt_98.TabIndex = 233
        Me.Txt_98.Text = "0"
        '
        'Txt_88
        '
        Me.Txt_88.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_88.Location = New System.Drawing.Point(448, 264)
        Me.Txt_88.Name = "Txt_88"
        Me.Txt_88.Size = New System.Drawing.Size(24, 20)
        Me.Txt_88.TabIndex = 232
        Me.Txt_88.Text = "0"
        '
        'Txt_78
        '
        Me.Txt_78.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_78.Location = New System.Drawing.Point(448, 240)
        Me.Txt_78.Name = "Txt_78"
        Me.Txt_78.Size = New System.Drawing.Size(24, 20)
        Me.Txt_78.TabIndex = 231
        Me.Txt_78.Text = "0"
        '
        'Txt_68
        '
        Me.Txt_68.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_68.Location = New System.Drawing.Point(448, 216)
        Me.Txt_68.Name = "Txt_68"
        Me.Txt_68.Size = New System.Drawing.Size(24, 20)
        Me.Txt_68.TabIndex = 230
        Me.Txt_68.Text = "0"
        '
        'Txt_58
        '
        Me.Txt_58.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_58.Location = New System.Drawing.Point(448, 192)
        Me.Txt_58.Name = "Txt_58"
        Me.Txt_58.Size = New System.Drawing.Size(24, 20)
        Me.Txt_58.TabIndex = 229
        Me.Txt_58.Text = "0"
        '
        'Txt_48
        '
        Me.Txt_48.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_48.Location = New System.Drawing.Point(448, 168)
        Me.Txt_48.Name = "Txt_48"
        Me.Txt_48.Size = New System.Drawing.Size(24, 20)
        Me.Txt_48.TabIndex = 228
        Me.Txt_48.Text = "0"
        '
        'Txt_38
        '
        Me.Txt_38.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_38.Location = New System.Drawing.Point(448, 144)
        Me.Txt_38.Name = "Txt_38"
        Me.Txt_38.Size = New System.Drawing.Size(24, 20)
        Me.Txt_38.TabIndex = 227
        Me.Txt_38.Text = "0"
        '
        'Txt_28
        '
        Me.Txt_28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_28.Location = New System.Drawing.Point(448, 120)
        Me.Txt_28.Name = "Txt_28"
        Me.Txt_28.Size = New System.Drawing.Size(24, 20)
        Me.Txt_28.TabIndex = 226
        Me.Txt_28.Text = "0"
        '
        'Txt_18
        '
        Me.Txt_18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_18.Location = New System.Drawing.Point(448, 96)
        Me.Txt_18.Name = "Txt_18"
        Me.Txt_18.Size = New System.Drawing.Size(24, 20)
        Me.Txt_18.TabIndex = 225
        Me.Txt_18.Text = "0"
        '
        'M7
        '
        Me.M7.Location = New System.Drawing.Point(416, 72)
        Me.M7.Name = "M7"
        Me.M7.Size = New System.Drawing.Size(32, 20)
        Me.M7.TabIndex = 224
        Me.M7.Text = "7."
        '
        'Txt_97
        '
        Me.Txt_97.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_97.Location = New System.Drawing.Point(416, 288)
        Me.Txt_97.Name = "Txt_97"
        Me.Txt_97.Size = New System.Drawing.Size(24, 20)
        Me.Txt_97.TabIndex = 223
        Me.Txt_97.Text = "0"
        '
        'Txt_87
        '
        Me.Txt_87.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_87.Location = New System.Drawing.Point(416, 264)
        Me.Txt_87.Name = "Txt_87"
        Me.Txt_87.Size = New System.Drawing.Size(24, 20)
        Me.Txt_87.TabIndex = 222
        Me.Txt_87.Text = "0"
        '
        'Txt_77
        '
        Me.Txt_77.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_77.Location = New System.Drawing.Point(416, 240)
        Me.Txt_77.Name = "Txt_77"
        Me.Txt_77.Size = New System.Drawing.Size(24, 20)
        Me.Txt_77.TabIndex = 221
        Me.Txt_77.Text = "0"
        '
        'Txt_67
        '
        Me.Txt_67.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_67.Location = New System.Drawing.Point(416, 216)
        Me.Txt_67.Name = "Txt_67"
        Me.Txt_67.Size = New System.Drawing.Size(24, 20)
        Me.Txt_67.TabIndex = 220
        Me.Txt_67.Text = "0"
        '
        'Txt_57
        '
        Me.Txt_57.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_57.Location = New System.Drawing.Point(416, 192)
        Me.Txt_57.Name = "Txt_57"
        Me.Txt_57.Size = New System.Drawing.Size(24, 20)
        Me.Txt_57.TabIndex = 219
        Me.Txt_57.Text = "0"
        '
        'Txt_47
        '
        Me.Txt_47.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_47.Location = New System.Drawing.Point(416, 168)
        Me.Txt_47.Name = "Txt_47"
        Me.Txt_47.Size = New System.Drawing.Size(24, 20)
        Me.Txt_47.TabIndex = 218
        Me.Txt_47.Text = "0"
        '
        'Txt_37
        '
        Me.Txt_37.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_37.Location = New System.Drawing.Point(416, 144)
        Me.Txt_37.Name = "Txt_37"
        Me.Txt_37.Size = New System.Drawing.Size(24, 20)
        Me.Txt_37.TabIndex = 217
        Me.Txt_37.Text = "0"
        '
        'Txt_27
        '
        Me.Txt_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_27.Location = New System.Drawing.Point(416, 120)
        Me.Txt_27.Name = "Txt_27"
        Me.Txt_27.Size = New System.Drawing.Size(24, 20)
        Me.Txt_27.TabIndex = 216
        Me.Txt_27.Text = "0"
        '
        'Txt_17
        '
        Me.Txt_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_17.Location = New System.Drawing.Point(416, 96)
        Me.Txt_17.Name = "Txt_17"
        Me.Txt_17.Size = New System.Drawing.Size(24, 20)
        Me.Txt_17.TabIndex = 215
        Me.Txt_17.Text = "0"
        '
        'M6
        '
        Me.M6.Location = New System.Drawing.Point(384, 72)
        Me.M6.Name = "M6"
        Me.M6.Size = New System.Drawing.Size(32, 20)
        Me.M6.TabIndex = 214
        Me.M6.Text = "6."
        '
        'Txt_96
        '
        Me.Txt_96.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_96.Location = New System.Drawing.Point(384, 288)
        Me.Txt_96.Name = "Txt_96"
        Me.Txt_96.Size = New System.Drawing.Size(24, 20)
        Me.Txt_96.TabIndex = 213
        Me.Txt_96.Text = "0"
        '
        'Txt_86
        '
        Me.Txt_86.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_86.Location = New System.Drawing.Point(384, 264)
        Me.Txt_86.Name = "Txt_86"
        Me.Txt_86.Size = New System.Drawing.Size(24, 20)
        Me.Txt_86.TabIndex = 212
        Me.Txt_86.Text = "0"
        '
        'Txt_76
        '
        Me.Txt_76.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_76.Location = New System.Drawing.Point(384, 240)
        Me.Txt_76.Name = "Txt_76"
        Me.Txt_76.Size = New System.Drawing.Size(24, 20)
        Me.Txt_76.TabIndex = 211
        Me.Txt_76.Text = "0"
        '
        'Txt_66
        '
        Me.Txt_66.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_66.Location = New System.Drawing.Point(384, 216)
        Me.Txt_66.Name = "Txt_66"
        Me.Txt_66.Size = New System.Drawing.Size(24, 20)
        Me.Txt_66.TabIndex = 210
        Me.Txt_66.Text = "0"
        '
        'Txt_56
        '
        Me.Txt_56.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_56.Location = New System.Drawing.Point(384, 192)
        Me.Txt_56.Name = "Txt_56"
        Me.Txt_56.Size = New System.Drawing.Size(24, 20)
        Me.Txt_56.TabIndex = 209
        Me.Txt_56.Text = "0"
        '
        'Txt_46
        '
        Me.Txt_46.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_46.Location = New System.Drawing.Point(384, 168)
        Me.Txt_46.Name = "Txt_46"
        Me.Txt_46.Size = New System.Drawing.Size(24, 20)
        Me.Txt_46.TabIndex = 208
        Me.Txt_46.Text = "0"
        '
        'Txt_36
        '
        Me.Txt_36.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_36.Location = New System.Drawing.Point(384, 144)
        Me.Txt_36.Name = "Txt_36"
        Me.Txt_36.Size = New System.Drawing.Size(24, 20)
        Me.Txt_36.TabIndex = 207
        Me.Txt_36.Text = "0"
        '
        'Txt_26
        '
        Me.Txt_26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_26.Location = New System.Drawing.Point(384, 120)
        Me.Txt_26.Name = "Txt_26"
        Me.Txt_26.Size = New System.Drawing.Size(24, 20)
        Me.Txt_26.TabIndex = 206
        Me.Txt_26.Text = "0"
        '
        'Txt_16
        '
        Me.Txt_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_16.Location = New System.Drawing.Point(384, 96)
        Me.Txt_16.Name = "Txt_16"
        Me.Txt_16.Size = New System.Drawing.Size(24, 20)
        Me.Txt_16.TabIndex = 205
        Me.Txt_16.Text = "0"
        '
        'M5
        '
        Me.M5.Location = New System.Drawing.Point(352, 72)
        Me.M5.Name = "M5"
        Me.M5.Size = New System.Drawing.Size(32, 20)
        Me.M5.TabIndex = 204
        Me.M5.Text = "5."
        '
        'Txt_95
        '
        Me.Txt_95.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_95.Location = New System.Drawing.Point(352, 288)
        Me.Txt_95.Name = "Txt_95"
        Me.Txt_95.Size = New System.Drawing.Size(24, 20)
        Me.Txt_95.TabIndex = 203
        Me.Txt_95.Text = "0"
        '
        'Txt_85
        '
        Me.Txt_85.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_85.Location = New System.Drawing.Point(352, 264)
        Me.Txt_85.Name = "Txt_85"
        Me.Txt_85.Size = New System.Drawing.Size(24, 20)
        Me.Txt_85.TabIndex = 202
        Me.Txt_85.Text = "0"
        '
        'Txt_75
        '
        Me.Txt_75.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_75.Location = New System.Drawing.Point(352, 240)
        Me.Txt_75.Name = "Txt_75"
        Me.Txt_75.Size = New System.Drawing.Size(24, 20)
        Me.Txt_75.TabIndex = 201
        Me.Txt_75.Text = "0"
        '
        'Txt_65
        '
        Me.Txt_65.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_65.Location = New System.Drawing.Point(352, 216)
        Me.Txt_65.Name = "Txt_65"
        Me.Txt_65.Size = New System.Drawing.Size(24, 20)
        Me.Txt_65.TabIndex = 200
        Me.Txt_65.Text = "0"
        '
        'Txt_55
        '
        Me.Txt_55.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_55.Location = New System.Drawing.Point(352, 192)
        Me.Txt_55.Name = "Txt_55"
        Me.Txt_55.Size = New System.Drawing.Size(24, 20)
        Me.Txt_55.TabIndex = 199
        Me.Txt_55.Text = "0"
        '
        'Txt_45
        '
        Me.Txt_45.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_45.Location = New System.Drawing.Point(352, 168)
        Me.Txt_45.Name = "Txt_45"
        Me.Txt_45.Size = New System.Drawing.Size(24, 20)
        Me.Txt_45.TabIndex = 198
        Me.Txt_45.Text = "0"
        '
        'Txt_35
        '
        Me.Txt_35.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_35.Location = New System.Drawing.Point(352, 144)
        Me.Txt_35.Name = "Txt_35"
        Me.Txt_35.Size = New System.Drawing.Size(24, 20)
        Me.Txt_35.TabIndex = 197
        Me.Txt_35.Text = "0"
        '
        'Txt_25
        '
        Me.Txt_25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_25.Location = New System.Drawing.Point(352, 120)
        Me.Txt_25.Name = "Txt_25"
        Me.Txt_25.Size = New System.Drawing.Size(24, 20)
        Me.Txt_25.TabIndex = 196
        Me.Txt_25.Text = "0"
        '
        'Txt_15
        '
        Me.Txt_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_15.Location = New System.Drawing.Point(352, 96)
        Me.Txt_15.Name = "Txt_15"
        Me.Txt_15.Size = New System.Drawing.Size(24, 20)
        Me.Txt_15.TabIndex = 195
        Me.Txt_15.Text = "0"
        '
        'M4
        '
        Me.M4.Location = New System.Drawing.Point(320, 72)
        Me.M4.Name = "M4"
        Me.M4.Size = New System.Drawing.Size(32, 20)
        Me.M4.TabIndex = 194
        Me.M4.Text = "4."
        '
        'Txt_94
        '
        Me.Txt_94.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_94.Location = New System.Drawing.Point(320, 288)
        Me.Txt_94.Name = "Txt_94"
        Me.Txt_94.Size = New System.Drawing.Size(24, 20)
        Me.Txt_94.TabIndex = 193
        Me.Txt_94.Text = "0"
        '
        'Txt_84
        '
        Me.Txt_84.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_84.Location = New System.Drawing.Point(320, 264)
        Me.Txt_84.Name = "Txt_84"
        Me.Txt_84.Size = New System.Drawing.Size(24, 20)
        Me.Txt_84.TabIndex = 192
        Me.Txt_84.Text = "0"
        '
        'Txt_74
        '
        Me.Txt_74.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_74.Location = New System.Drawing.Point(320, 240)
        Me.Txt_74.Name = "Txt_74"
        Me.Txt_74.Size = New System.Drawing.Size(24, 20)
        Me.Txt_74.TabIndex = 191
        Me.Txt_74.Text = "0"
        '
        'Txt_64
        '
        Me.Txt_64.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_64.Location = New System.Drawing.Point(320, 216)
        Me.Txt_64.Name = "Txt_64"
        Me.Txt_64.Size = New System.Drawing.Size(24, 20)
        Me.Txt_64.TabIndex = 190
        Me.Txt_64.Text = "0"
        '
        'Txt_54
        '
        Me.Txt_54.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_54.Location = New System.Drawing.Point(320, 192)
        Me.Txt_54.Name = "Txt_54"
        Me.Txt_54.Size = New System.Drawing.Size(24, 20)
        Me.Txt_54.TabIndex = 189
        Me.Txt_54.Text = "0"
        '
        'Txt_44
        '
        Me.Txt_44.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_44.Location = New System.Drawing.Point(320, 168)
        Me.Txt_44.Name = "Txt_44"
        Me.Txt_44.Size = New System.Drawing.Size(24, 20)
        Me.Txt_44.TabIndex = 188
        Me.Txt_44.Text = "0"
        '
        'Txt_34
        '
        Me.Txt_34.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_34.Location = New System.Drawing.Point(320, 144)
        Me.Txt_34.Name = "Txt_34"
        Me.Txt_34.Size = New System.Drawing.Size(24, 20)
        Me.Txt_34.TabIndex = 187
        Me.Txt_34.Text = "0"
        '
        'Txt_24
        '
        Me.Txt_24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_24.Location = New System.Drawing.Point(320, 120)
        Me.Txt_24.Name = "Txt_24"
        Me.Txt_24.Size = New System.Drawing.Size(24, 20)
        Me.Txt_24.TabIndex = 186
        Me.Txt_24.Text = "0"
        '
        'Txt_14
        '
        Me.Txt_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_14.Location = New System.Drawing.Point(320, 96)
        Me.Txt_14.Name = "Txt_14"
        Me.Txt_14.Size = New System.Drawing.Size(24, 20)
        Me.Txt_14.TabIndex = 185
        Me.Txt_14.Text = "0"
        '
        'M3
        '
        Me.M3.Location = New System.Drawing.Point(288, 72)
        Me.M3.Name = "M3"
        Me.M3.Size = New System.Drawing.Size(32, 20)
        Me.M3.TabIndex = 184
        Me.M3.Text = "3."
        '
        'Txt_93
        '
        Me.Txt_93.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_93.Location = New System.Drawing.Point(288, 288)
        Me.Txt_93.Name = "Txt_93"
        Me.Txt_93.Size = New System.Drawing.Size(24, 20)
        Me.Txt_93.TabIndex = 183
        Me.Txt_93.Text = "0"
        '
        'Txt_83
        '
        Me.Txt_83.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_83.Location = New System.Drawing.Point(288, 264)
        Me.Txt_83.Name = "Txt_83"
        Me.Txt_83.Size = New System.Drawing.Size(24, 20)
        Me.Txt_83.TabIndex = 182
        Me.Txt_83.Text = "0"
        '
        'Txt_73
        '
        Me.Txt_73.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_73.Location = New System.Drawing.Point(288, 240)
        Me.Txt_73.Name = "Txt_73"
        Me.Txt_73.Size = New System.Drawing.Size(24, 20)
        Me.Txt_73.TabIndex = 181
        Me.Txt_73.Text = "0"
        '
        'Txt_63
        '
        Me.Txt_63.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_63.Location = New System.Drawing.Point(288, 216)
        Me.Txt_63.Name = "Txt_63"
        Me.Txt_63.Size = New System.Drawing.Size(24, 20)
        Me.Txt_63.TabIndex = 180
        Me.Txt_63.Text = "0"
        '
        'Txt_53
        '
        Me.Txt_53.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_53.Location = New System.Drawing.Point(288, 192)
        Me.Txt_53.Name = "Txt_53"
        Me.Txt_53.Size = New System.Drawing.Size(24, 20)
        Me.Txt_53.TabIndex = 179
        Me.Txt_53.Text = "0"
        '
        'Txt_43
        '
        Me.Txt_43.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_43.Location = New System.Drawing.Point(288, 168)
        Me.Txt_43.Name = "Txt_43"
        Me.Txt_43.Size = New System.Drawing.Size(24, 20)
        Me.Txt_43.TabIndex = 178
        Me.Txt_43.Text = "0"
        '
        'Txt_33
        '
        Me.Txt_33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_33.Location = New System.Drawing.Point(288, 144)
        Me.Txt_33.Name = "Txt_33"
        Me.Txt_33.Size = New System.Drawing.Size(24, 20)
        Me.Txt_33.TabIndex = 177
        Me.Txt_33.Text = "0"
        '
        'Txt_23
        '
        Me.Txt_23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_23.Location = New System.Drawing.Point(288, 120)
        Me.Txt_23.Name = "Txt_23"
        Me.Txt_23.Size = New System.Drawing.Size(24, 20)
        Me.Txt_23.TabIndex = 176
        Me.Txt_23.Text = "0"
        '
        'Txt_13
        '
        Me.Txt_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_13.Location = New System.Drawing.Point(288, 96)
        Me.Txt_13.Name = "Txt_13"
        Me.Txt_13.Size = New System.Drawing.Size(24, 20)
        Me.Txt_13.TabIndex = 175
        Me.Txt_13.Text = "0"
        '
        'M2
        '
        Me.M2.Location = New System.Drawing.Point(256, 72)
        Me.M2.Name = "M2"
        Me.M2.Size = New System.Drawing.Size(32, 20)
        Me.M2.TabIndex = 174
        Me.M2.Text = "2."
        '
        'Txt_92
        '
        Me.Txt_92.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_92.Location = New System.Drawing.Point(256, 288)
        Me.Txt_92.Name = "Txt_92"
        Me.Txt_92.Size = New System.Drawing.Size(24, 20)
        Me.Txt_92.TabIndex = 173
        Me.Txt_92.Text = "0"
        '
        'Txt_82
        '
        Me.Txt_82.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_82.Location = New System.Drawing.Point(256, 264)
        Me.Txt_82.Name = "Txt_82"
        Me.Txt_82.Size = New System.Drawing.Size(24, 20)
        Me.Txt_82.TabIndex = 172
        Me.Txt_82.Text = "0"
        '
        'Txt_72
        '
        Me.Txt_72.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_72.Location = New System.Drawing.Point(256, 240)
        Me.Txt_72.Name = "Txt_72"
        Me.Txt_72.Size = New System.Drawing.Size(24, 20)
        Me.Txt_72.TabIndex = 171
        Me.Txt_72.Text = "0"
        '
        'Txt_62
        '
        Me.Txt_62.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_62.Location = New System.Drawing.Point(256, 216)
        Me.Txt_62.Name = "Txt_62"
        Me.Txt_62.Size = New System.Drawing.Size(24, 20)
    End Sub

End Class
