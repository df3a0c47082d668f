Imports TimeAtt.JrDec.PresentationLayer.BusinessLayer
Imports TimeAtt.M_Declared
Imports TimeAtt.JrDec.PresentationLayer

Partial Public Class frmDiligent
    Inherits Form

#Region "Save - Edit - Delete"
    ''' <summary>
    ''' Writes every setting on the form into the TAM_SetDiligent row with the given id. Which boxes
    ''' feed which columns depends on the checked radio button and on LoginTime.TypeProcess.
    ''' </summary>
    Public Function Data_SaveEdit(ByVal id As String) As Boolean
        Dim Type As String
        ' If none of rdb1-rdb5 is checked, Type stays Nothing and no Case below matches. @p4/@p5
        ' then get a value only from the TypeShift block.
        If rdb1.Checked = True Then Type = "F"
        If rdb2.Checked = True Then Type = "P"
        If rdb3.Checked = True Then Type = "FP"
        If rdb4.Checked = True Then Type = "C"
        If rdb5.Checked = True Then Type = "C1"
        cExecute = New connExecute("")        ' Tạo đối tượng.

        ' The @pN numbers follow the order of the ? marks. @p1-@p3 are company, name and type, and
        ' @p4-@p15 are Diligent_B1-B12. @p16-@p35 are ck_L1-ck_L20, @p36-@p49 the Ck_ flags,
        ' @p50-@p63 the _B amounts and @p64-@p83 L1_B-L20_B. @p84-@p88 are LimitOT1-5, @p89-@p100
        ' are Diligent_B21-B212, and @p101-@p108 are the last eight columns. A new column needs
        ' its ? and its @pN at the same position. Val keeps only the leading number of id, so
        ' "12abc" updates row 12 and a non-numeric id gives ID_Diligent=0.
        cmdsqlStr = " Update TAM_SetDiligent SET ID_Company=?,Diligent_Name=?,Diligent_Type=?  " _
                    & ",Diligent_B1=?,Diligent_B2=?,Diligent_B3=?,Diligent_B4=?,Diligent_B5=?,Diligent_B6=?,Diligent_B7=?,Diligent_B8=?,Diligent_B9=?,Diligent_B10=?,Diligent_B11=?,Diligent_B12=?  " _
                     & ",ck_L1=?,ck_L2=?,ck_L3=?,ck_L4=?,ck_L5=?,ck_L6=?,ck_L7=?,ck_L8=?,ck_L9=?,ck_L10=?,ck_L11=?,ck_L12=?,ck_L13=?,ck_L14=?,ck_L15=?,ck_L16=?,ck_L17=?,ck_L18=?,ck_L19=?,ck_L20=?    " _
                     & ",ck_Absent=? ,Ck_Early=?,Ck_Earlybreak=?,Ck_Late=?,Ck_Latebreak=?,ck_NoIN=?,Ck_NoInBreak=?,CK_NoOT=?,Ck_NoOut=?,Ck_NoOutBreak=?,Ck_Earlytotalminute=?,Ck_EarlyBreakTotalMinute=?,Ck_LatetotalMinute=?,Ck_LateBreaktotalMinute=?  " _
                     & ",Absent_B=?,NoIN_B=?,NoInBreak_B=?,NoOut_B=?,NoOutBreak_B=?,NoOT_B=?,Late_B=?,Latebreak_B=? ,Early_B=?,Earlybreak_B=?,LatetotalMinute_B=?,LateBreaktotalMinute_B=?,Earlytotalminute_B=?,EarlyBreakTotalMinute_B=?  " _
                    & ",L1_B=?,L2_B=?,L3_B=?,L4_B=?,L5_B=?,L6_B=?,L7_B=?,L8_B=?,L9_B=?,L10_B=? ,L11_B=?,L12_B=?,L13_B=?,L14_B=?,L15_B=?,L16_B=?,L17_B=?,L18_B=?,L19_B=?,L20_B=?  " _
                    & ",LimitOT1=?,LimitOT2=?,LimitOT3=?,LimitOT4=?,LimitOT5=?  " _
                    & ",Diligent_B21=?  " _
                    & ",Diligent_B22=?  " _
                    & ",Diligent_B23=?  " _
                    & ",Diligent_B24=?  " _
                    & ",Diligent_B25=?  " _
                    & ",Diligent_B26=?  " _
                     & ",Diligent_B27=?  " _
                    & ",Diligent_B28=?  " _
                    & ",Diligent_B29=?  " _
                    & ",Diligent_B210=?  " _
                    & ",Diligent_B211=? " _
                    & ",Diligent_B212=?,LatespSELMEDOR=?,CountAddTimeinout=? " _
                    & ",ManchineNopay=?,Diligent_Age=?,Diligent_AddMoney=?,CaseZalneTor=? " _
                    & ",CK_reduceLevel=? " _
                    & ",Behave_100Percent =?  " _
                    & "Where ID_Diligent=" & Val(id)
        cExecute.sqlStr = cmdsqlStr                        ' Kết nối.
        cExecute.cmdConnection()
        ' ID_Company is written from the logged-in session on every save, so saving puts the rule
        ' under the current user's company.
        cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company) 'số đồng công ty
        cExecute.sqlParameter_Value("@p2", "NV", TXT_DiligentName.Text) 'Tên đồng công 
        cExecute.sqlParameter_Value("@p3", "NV", Type) 'Pre,fix,preff,Nếu là FIX thì Tiền đi trễ, ngày đi trê, số tiền về sớm, số ngày vê sơm,khi hai loại này đé trống,thì không tính tiền
        ' @p4/@p5 (Diligent_B1/B2) are read from different boxes per type, and F and P always
        ' store 0 in Diligent_B2. C and C1 read the same boxes, so those rows differ only in
        ' Diligent_Type.
        Select Case Type
            Case "F"
                ' Val(... & "") maps an empty or Nothing box to 0. It reads only the leading
                ' number, with "." as the decimal point: "1,5" gives 1 and "12abc" gives 12.
                cExecute.sqlParameter_Value("@p4", "I", Val(txt_FF1.Text & "")) 'Tiền đi trễ
                cExecute.sqlParameter_Value("@p5", "I", 0) 'Tiền về sớm fix
            Case "P"
                cExecute.sqlParameter_Value("@p4", "I", Val(txt_FP1.Text & "")) 'Số ngày đi trễ
                cExecute.sqlParameter_Value("@p5", "I", 0) 'Tiền về sớm
            Case "FP"
                cExecute.sqlParameter_Value("@p4", "I", Val(txt_FFP1.Text & "")) 'Tiền đi trễ
                cExecute.sqlParameter_Value("@p5", "I", Val(txt_FFP2.Text & "")) 'Số ngày đi trễ fix FP
            Case "C"
                cExecute.sqlParameter_Value("@p4", "I", Val(txt_F1.Text & "")) 'Tiền đi trễ
                cExecute.sqlParameter_Value("@p5", "I", Val(txt_F2.Text & "")) 'Số ngày đi trễ (nếu là combi trễ sớm là = 6 bắt đàu đi trễ số tiền, số ngày đi trễ, về sớm)
            Case "C1" ' theo pheoo sinh nhat
                cExecute.sqlParameter_Value("@p4", "I", Val(txt_F1.Text & "")) 'Tiền đi trễ
                cExecute.sqlParameter_Value("@p5", "I", Val(txt_F2.Text & "")) 'Số ngày đi trễ (nếu là combi trễ sớm là = 6 bắt đàu đi trễ số tiền, số ngày đi trễ, về sớm)
        End Select
        ' @p6-@p15 read txt_F3-txt_F12 whatever the type.
        cExecute.sqlParameter_Value("@p6", "I", Val(txt_F3.Text & "")) 'Tiền về sớm
        cExecute.sqlParameter_Value("@p7", "I", Val(txt_F4.Text & "")) 'Số ngày vê sơm
        cExecute.sqlParameter_Value("@p8", "I", Val(txt_F5.Text & "")) 'Số ngày đi trễ cộng dồn về sớm
        cExecute.sqlParameter_Value("@p9", "I", Val(txt_F6.Text & "")) 'Số ngày nghi bệnh
        cExecute.sqlParameter_Value("@p10", "I", Val(txt_F7.Text & "")) 'Số ngày vắng pheps
        cExecute.sqlParameter_Value("@p11", "I", Val(txt_F8.Text & "")) 'Số ngày tai nan lao động
        cExecute.sqlParameter_Value("@p12", "I", Val(txt_F9.Text & "")) 'Ngày đi trễ theo cp
        cExecute.sqlParameter_Value("@p13", "I", Val(txt_F10.Text & "")) 'Tiền trễ theo
        cExecute.sqlParameter_Value("@p14", "I", Val(txt_F11.Text & "")) 'Ngày về sống
        cExecute.sqlParameter_Value("@p15", "I", Val(txt_F12.Text & "")) 'Tiền về sốm
        ' This is placed after @p15 is first set so that, for PresentFixPlus with type F,
        ' Diligent_B12 is set last from txt_FP1 instead of txt_F12.
        If LoginTime.TypeProcess = TypeDiligent.PresentFixPlus And Type = "F" Then cExecute.sqlParameter_Value("@p15", "I", Val(txt_FP1.Text & "")) 'Tiền về sốm
        ' This runs after all type-specific values so that under TypeShift the last values set for
        ' @p4-@p15 are S1-S12, whatever radio button is checked.
        If LoginTime.TypeProcess = TypeDiligent.TypeShift Then
            cExecute.sqlParameter_Value("@p4", "I", Val(S1.Text & "")) 'Ngày vắng
            cExecute.sqlParameter_Value("@p5", "I", Val(S2.Text & "")) 'Ngày nghi phep
            cExecute.sqlParameter_Value("@p6", "I", Val(S3.Text & "")) 'Đi trễ 
            cExecute.sqlParameter_Value("@p7", "I", Val(S4.Text & "")) 'Đi trễ vắng
            cExecute.sqlParameter_Value("@p8", "I", Val(S5.Text & "")) 'Đi trễ nghi phep
            cExecute.sqlParameter_Value("@p9", "I", Val(S6.Text & "")) 'Ve sơm 
            cExecute.sqlParameter_Value("@p10", "I", Val(S7.Text & "")) 'Ve sơm vang mat
            cExecute.sqlParameter_Value("@p11", "I", Val(S8.Text & "")) 've sơm nghi phep
            cExecute.sqlParameter_Value("@p12", "I", Val(S9.Text & "")) 'nghi bệnh
            cExecute.sqlParameter_Value("@p13", "I", Val(S10.Text & "")) 'tai nan lao dong
            cExecute.sqlParameter_Value("@p14", "I", Val(S11.Text & "")) 'tet giuong
            cExecute.sqlParameter_Value("@p15", "I", Val(S12.Text & "")) 'do giay
        End If
        cExecute.sqlParameter_Value("@p16", "B", CheckBox1.Checked)
        cExecute.sqlParameter_Value("@p17", "B", CheckBox2.Checked)
        cExecute.sqlParameter_Value("@p18", "B", CheckBox3.Checked)
        cExecute.sqlParameter_Value("@p19", "B", CheckBox4.Checked)
        cExecute.sqlParameter_Value("@p20", "B", CheckBox5.Checked)
        cExecute.sqlParameter_Value("@p21", "B", CheckBox6.Checked)
        cExecute.sqlParameter_Value("@p22", "B", CheckBox7.Checked)
        cExecute.sqlParameter_Value("@p23", "B", CheckBox8.Checked)
        cExecute.sqlParameter_Value("@p24", "B", Checkbox9.Checked)
        cExecute.sqlParameter_Value("@p25", "B", CheckBox10.Checked)
        cExecute.sqlParameter_Value("@p26", "B", CheckBox11.Checked)
        cExecute.sqlParameter_Value("@p27", "B", CheckBox12.Checked)
        cExecute.sqlParameter_Value("@p28", "B", CheckBox13.Checked)
        cExecute.sqlParameter_Value("@p29", "B", CheckBox14.Checked)
        cExecute.sqlParameter_Value("@p30", "B", CheckBox15.Checked)
        cExecute.sqlParameter_Value("@p31", "B", CheckBox16.Checked)
        cExecute.sqlParameter_Value("@p32", "B", CheckBox17.Checked)
        cExecute.sqlParameter_Value("@p33", "B", CheckBox18.Checked)
        cExecute.sqlParameter_Value("@p34", "B", CheckBox19.Checked)
        cExecute.sqlParameter_Value("@p35", "B", CheckBox20.Checked)

        cExecute.sqlParameter_Value("@p36", "B", ck_Absent.Checked)
        cExecute.sqlParameter_Value("@p37", "B", CkEarly.Checked)
        cExecute.sqlParameter_Value("@p38", "B", ckEarlybreak.Checked)
        cExecute.sqlParameter_Value("@p39", "B", CkLate.Checked)
        cExecute.sqlParameter_Value("@p40", "B", CkLateBreak.Checked)
        cExecute.sqlParameter_Value("@p41", "B", ckNOIn.Checked)
        cExecute.sqlParameter_Value("@p42", "B", CkNoINBreak.Checked)
        cExecute.sqlParameter_Value("@p43", "B", ckNoOT.Checked)
        cExecute.sqlParameter_Value("@p44", "B", ckNoOut.Checked)
        cExecute.sqlParameter_Value("@p45", "B", CknoOutBreak.Checked)
        cExecute.sqlParameter_Value("@p46", "B", CkTotalEarly.Checked)
        cExecute.sqlParameter_Value("@p47", "B", CkTotalEarlyBreak.Checked)
        cExecute.sqlParameter_Value("@p48", "B", ckTotallate.Checked)
        cExecute.sqlParameter_Value("@p49", "B", ckTotalLateBreak.Checked)
        ' Under TypeWithdraw, Absent_B, L1_B-L20_B, @p51-@p54, @p56-@p59 and @p102 are sent with
        ' type code "F" instead of "I".
        Dim TypeValue As String = "I"
        If LoginTime.TypeProcess = TypeDiligent.TypeWithdraw Then TypeValue = "F"
        cExecute.sqlParameter_Value("@p50", TypeValue, Val(txtabsent_B.Text))
        cExecute.sqlParameter_Value("@p51", TypeValue, Val(txtNoin_B.Text))
        cExecute.sqlParameter_Value("@p52", TypeValue, Val(txtNoinBreak_B.Text))
        cExecute.sqlParameter_Value("@p53", TypeValue, Val(txtNoOut_B.Text))
        cExecute.sqlParameter_Value("@p54", TypeValue, Val(txtNooutBreak_B.Text))
        cExecute.sqlParameter_Value("@p55", "I", Val(txtNoOT_B.Text))
        cExecute.sqlParameter_Value("@p56", TypeValue, Val(txtLate_B.Text))
        cExecute.sqlParameter_Value("@p57", TypeValue, Val(txtLateBreak_B.Text))
        cExecute.sqlParameter_Value("@p58", TypeValue, Val(txtEarly_B.Text))
        cExecute.sqlParameter_Value("@p59", TypeValue, Val(txtEarlyBreak_B.Text))
        cExecute.sqlParameter_Value("@p60", "I", Val(txtLateTotal_B.Text))
        cExecute.sqlParameter_Value("@p61", "I", Val(txttotalLatebreak.Text))
        cExecute.sqlParameter_Value("@p62", "I", Val(txtTotalEarly.Text))
        cExecute.sqlParameter_Value("@p63", "I", Val(txttotalearyBreak.Text))
        cExecute.sqlParameter_Value("@p64", TypeValue, Val(txtB1.Text & "")) 'Số tiền đi trễ giảm năo đó (L1 đến L20)
        cExecute.sqlParameter_Value("@p65", TypeValue, Val(txtB2.Text & ""))
        cExecute.sqlParameter_Value("@p66", TypeValue, Val(txtB3.Text & ""))
        cExecute.sqlParameter_Value("@p67", TypeValue, Val(txtB4.Text & ""))
        cExecute.sqlParameter_Value("@p68", TypeValue, Val(txtB5.Text & ""))
        cExecute.sqlParameter_Value("@p69", TypeValue, Val(txtB6.Text & ""))
        cExecute.sqlParameter_Value("@p70", TypeValue, Val(txtB7.Text & ""))
        cExecute.sqlParameter_Value("@p71", TypeValue, Val(txtB8.Text & ""))
        cExecute.sqlParameter_Value("@p72", TypeValue, Val(txtB9.Text & ""))
        cExecute.sqlParameter_Value("@p73", TypeValue, Val(txtB10.Text & ""))
        cExecute.sqlParameter_Value("@p74", TypeValue, Val(txtB11.Text & ""))
        cExecute.sqlParameter_Value("@p75", TypeValue, Val(txtB12.Text & ""))
        cExecute.sqlParameter_Value("@p76", TypeValue, Val(txtB13.Text & "")) '#1 ngày nghi không có lương y.
        cExecute.sqlParameter_Value("@p77", TypeValue, Val(txtB14.Text & "")) '#2.2
        cExecute.sqlParameter_Value("@p78", TypeValue, Val(txtB15.Text & "")) '#2.3
        cExecute.sqlParameter_Value("@p79", TypeValue, Val(txtB16.Text & "")) 'TNLV
        cExecute.sqlParameter_Value("@p80", TypeValue, Val(txtB17.Text & "")) 'ĐỘC HẠI 2
        cExecute.sqlParameter_Value("@p81", TypeValue, Val(txtB18.Text & "")) 'ĐOÀN
        cExecute.sqlParameter_Value("@p82", TypeValue, Val(txtB19.Text & "")) '#2.9
        cExecute.sqlParameter_Value("@p83", TypeValue, Val(txtB20.Text & "")) 'Độc hại 2
        ' OT limits are always sent as "I", even under TypeWithdraw.
        cExecute.sqlParameter_Value("@p84", "I", Val(LimitOT1.Text & "")) 'Định mức OT
        cExecute.sqlParameter_Value("@p85", "I", Val(LimitOT2.Text & ""))
        cExecute.sqlParameter_Value("@p86", "I", Val(LimitOT3.Text & ""))
        cExecute.sqlParameter_Value("@p87", "I", Val(LimitOT4.Text & ""))
        cExecute.sqlParameter_Value("@p88", "I", Val(LimitOT5.Text & ""))
        ' D1-D12 go to Diligent_B21-B29 and then B210, B211, B212, in that order.
        cExecute.sqlParameter_Value("@p89", "I", Val(D1.Text & "")) 'Điểm chuyên cần và điểm tác phong.
        cExecute.sqlParameter_Value("@p90", "I", Val(D2.Text & ""))
        cExecute.sqlParameter_Value("@p91", "I", Val(D3.Text & ""))
        cExecute.sqlParameter_Value("@p92", "I", Val(D4.Text & ""))
        cExecute.sqlParameter_Value("@p93", "I", Val(D5.Text & ""))
        cExecute.sqlParameter_Value("@p94", "I", Val(D6.Text & ""))
        cExecute.sqlParameter_Value("@p95", "I", Val(D7.Text & ""))
        cExecute.sqlParameter_Value("@p96", "I", Val(D8.Text & ""))
        cExecute.sqlParameter_Value("@p97", "I", Val(D9.Text & ""))
        cExecute.sqlParameter_Value("@p98", "I", Val(D10.Text & ""))
        cExecute.sqlParameter_Value("@p99", "I", Val(D11.Text & ""))
        cExecute.sqlParameter_Value("@p100", "I", Val(D12.Text & ""))
        cExecute.sqlParameter_Value("@p101", "I", Val(SELMEDOR2.Text & ""))
        cExecute.sqlParameter_Value("@p102", TypeValue, Val(CountAddTimeinout.Text & ""))
        ' This is saved as typed, not through Val, and & "" turns Nothing into "".
        cExecute.sqlParameter_Value("@p103", "NV", (ManchineNopay.Text & ""))
        cExecute.sqlParameter_Value("@p104", "NM", Val(MaskAge.Text & ""))
        cExecute.sqlParameter_Value("@p105", "NM", Val(MaskAddMoney.Text & ""))

        ' CaseZalneTor holds a "/"-joined list whose fields depend on TypeProcess, and whatever
        ' reads it must split in the same order. An empty box keeps its slot, so Canon with J3
        ' empty gives "1/2//4/5". A "/" typed into a box adds a field and shifts the ones after
        ' it. TypeLion, AllowCatTime and Crown end with "/", so a split yields one extra empty
        ' field. TypeUnizuXY, TypeLion2 and Cash store one value with no separator, and any other
        ' process stores "".
        Select Case LoginTime.TypeProcess
            Case TypeDiligent.TypeAllCompany
                cExecute.sqlParameter_Value("@p106", "NV", txtGarriVex1.Text & "/" & txtGarriVex2.Text & "/" & txtGarriVex3.Text & "")
            Case TypeDiligent.getSchedule
                cExecute.sqlParameter_Value("@p106", "NV", su1.Text & "/" & su2.Text & "/" & su3.Text & "/" & su4.Text & "/" & su5.Text & "/" & su6.Text & "/" & su7.Text & "/" & su8.Text & "/" & SU9.Text & "/" & su10.Text & "/" & su11.Text & "/" & Su12.Text & "/" & Su13.Text & "/" & Su14.Text & "")
            Case TypeDiligent.Canon
                cExecute.sqlParameter_Value("@p106", "NV", txt_J1.Text & "/" & txt_J2.Text & "/" & txt_J3.Text & "/" & txt_J4.Text & "/" & txt_J5.Text & "")
            Case TypeDiligent.TypeCanon
                cExecute.sqlParameter_Value("@p106", "NV", txt_J1.Text & "/" & txt_J2.Text & "/" & txt_J3.Text & "/" & txt_J4.Text & "/" & txt_J5.Text & "/" & txt_J6.Text & "/" & txt_J7.Text & "")
            Case TypeDiligent.TypeUnizuXY
                cExecute.sqlParameter_Value("@p106", "NV", txtGarriVex1.Text & "")
            Case TypeDiligent.TypSelmedor
                cExecute.sqlParameter_Value("@p106", "NV", txt_J1.Text & "/" & txt_J2.Text & "/" & txt_J3.Text & "")
            Case TypeDiligent.TypSelmedor2
                ' TypSelmedor2 reuses txt_J3-txt_J5. txt_J3 is the last field under TypSelmedor
                ' but the first one here.
                cExecute.sqlParameter_Value("@p106", "NV", txt_J3.Text & "/" & txt_J4.Text & "/" & txt_J5.Text & "")
            Case TypeDiligent.TypSelmedor1
                cExecute.sqlParameter_Value("@p106", "NV", txtAuto1.Text & "/" & txtAuto2.Text & "/" & txtAuto3.Text & "/" & txtAuto4.Text & "")
            Case TypeDiligent.TypeBrilanixKuang1
                cExecute.sqlParameter_Value("@p106", "NV", txtBrilanixG1.Text & "/" & txtBrilanixG2.Text)
            Case TypeDiligent.TypeLion
                cExecute.sqlParameter_Value("@p106", "NV", txt_Li1.Text & "/" & txt_Li2.Text & "/")
            Case TypeDiligent.TypeLion2
                cExecute.sqlParameter_Value("@p106", "NV", txt_Li1.Text & "")
            Case TypeDiligent.AllowCatTime
                ' Checked is joined as "True" or "False", for example "True/False/10/20/".
                cExecute.sqlParameter_Value("@p106", "NV", lan1.Checked & "/" & lan2.Checked & "/" & lan3.Text & "/" & lan4.Text & "/")
            Case TypeDiligent.Canon2
                cExecute.sqlParameter_Value("@p106", "NV", txt_J1.Text & "/" & txt_J2.Text & "/" & txt_J3.Text & "/" & txt_J4.Text & "/" & txt_J5.Text & "/" & txt_J6.Text & "/" & txt_J7.Text & "")
            Case TypeDiligent.Crown
                cExecute.sqlParameter_Value("@p106", "NV", txtroyal.Text & "/")
            Case TypeDiligent.Cash
                cExecute.sqlParameter_Value("@p106", "NV", TextBox2.Text)
            Case TypeDiligent.HCISG
                cExecute.sqlParameter_Value("@p106", "NV", txtAuto1.Text & "/" & txtAuto2.Text & "/" & txtAuto3.Text & "/" & txtAuto4.Text)
            Case Else
                cExecute.sqlParameter_Value("@p106", "NV", "")
        End Select
        cExecute.sqlParameter_Value("@p107", "B", CK_reduceLevel.Checked)
        ' This is saved as raw text with no Val, so an empty box stores "".
        cExecute.sqlParameter_Value("@p108", "NV", Behave_100Percent.Text)
        cExecute.ExecuteNonQuery()               ' update.

        ' This returns True whenever ExecuteNonQuery returns. The number of rows updated is not
        ' checked, so an id matching no row also gives True.
        Return True
    End Function

#End Region


End Class
