' Inserts one new diligence-setting row into TAM_SetDiligent from the values on the frmDiligent
' form. Data_SaveAdd reads the radio buttons to pick a type code and builds a 108-column
' parameterized INSERT. It then fills the parameters @p1 to @p108 from text boxes, check boxes and
' the shared LoginTime values, and runs the statement once through a connExecute instance held in
' the form's cExecute field. LoginTime.TypeProcess steers several steps: it can resupply the first
' twelve amounts, switch the type code of some amount parameters, and choose which controls are
' joined into the text column CaseZalneTor. Text entries become numbers through Val, so blank or
' non-numeric input is stored as zero rather than rejected.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class frmDiligent
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Works in a fixed sequence: type code, SQL text, cmdConnection, parameters in ascending name
    ''' order (some given a second time by later calls), then ExecuteNonQuery. Nothing here catches
    ''' exceptions, so a failing database call leaves by throwing, and the only value the function
    ''' itself returns is True.
    ''' </summary>
    Public Function Data_SaveAdd() As Boolean
        ' Each checked radio button overwrites W, so rdb5 is tested last and wins over earlier
        ' ones. If none is checked, W keeps its default Nothing and no branch of the Select Case
        ' below sets @p4 or @p5.
        Dim W As String
        If rdb1.Checked = True Then W = "F"
        If rdb2.Checked = True Then W = "P"
        If rdb3.Checked = True Then W = "FP"
        If rdb4.Checked = True Then W = "C"
        If rdb5.Checked = True Then W = "C1"


        ' A fresh connExecute is created for each save; its SQL text is assigned and cmdConnection
        ' is called before any parameter value is supplied.
        cExecute = New connExecute("")
        ' The 108 columns are listed in the same order as the names @p1 to @p108 given below, e.g.
        ' @p50 is Absent_B and @p106 is CaseZalneTor. Keep both lists in step when adding a
        ' column.
        cmdsqlStr = " INSERT INTO TAM_SetDiligent(ID_Company,Diligent_Name,Diligent_Type " & " " & _
                                                 ",Diligent_B1,Diligent_B2,Diligent_B3,Diligent_B4,Diligent_B5,Diligent_B6,Diligent_B7,Diligent_B8,Diligent_B9,Diligent_B10,Diligent_B11,Diligent_B12 " & " " & _
                                                 ",ck_L1,ck_L2,ck_L3,ck_L4,ck_L5,ck_L6,ck_L7,ck_L8,ck_L9,ck_L10,ck_L11,ck_L12,ck_L13,ck_L14,ck_L15,ck_L16,ck_L17,ck_L18,ck_L19,ck_L20    " & "" & _
                                                 ",ck_Absent" & _
                                                 " ,Ck_Early,Ck_Earlybreak,Ck_Late,Ck_Latebreak,ck_NoIN,Ck_NoInBreak,CK_NoOT,Ck_NoOut,Ck_NoOutBreak,Ck_Earlytotalminute,Ck_EarlyBreakTotalMinute,Ck_LatetotalMinute,Ck_LateBreaktotalMinute " & " " & _
                                                 ",Absent_B,NoIN_B,NoInBreak_B,NoOut_B,NoOutBreak_B,NoOT_B,Late_B,Latebreak_B" & _
                                                 " ,Early_B,Earlybreak_B,LatetotalMinute_B,LateBreaktotalMinute_B,Earlytotalminute_B,EarlyBreakTotalMinute_B " & " " & _
                                                 ",L1_B,L2_B,L3_B,L4_B,L5_B,L6_B,L7_B,L8_B,L9_B,L10_B" & _
                                                 " ,L11_B,L12_B,L13_B,L14_B,L15_B,L16_B,L17_B,L18_B,L19_B,L20_B" & _
                                                 " ,LimitOT1,LimitOT2,LimitOT3,LimitOT4,LimitOT5" & _
                                                  " ,Diligent_B21,Diligent_B22,Diligent_B23,Diligent_B24,Diligent_B25,Diligent_B26,Diligent_B27,Diligent_B28,Diligent_B29,Diligent_B210,Diligent_B211,Diligent_B212" & _
                                                 ",LatespSELMEDOR" & _
                                                 " ,CountAddTimeinout,ManchineNopay,Diligent_Age,Diligent_AddMoney" & _
                                                 " ,CaseZalneTor,CK_reduceLevel,Behave_100Percent" & _
                                              " ) Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
                                                                   ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"


        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()

        cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
        cExecute.sqlParameter_Value("@p2", "NV", TXT_DiligentName.Text)
        cExecute.sqlParameter_Value("@p3", "NV", W)
        ' W decides which boxes feed Diligent_B1 and Diligent_B2: F and P read a single box and
        ' send 0 for @p5, FP reads txt_FFP1/txt_FFP2, and C and C1 share txt_F1/txt_F2. Appending
        ' "" turns a Nothing text into an empty string, and Val gives 0 for it, so "" yields 0 and
        ' "15x" yields 15.
        Select Case W
            Case "F"
                cExecute.sqlParameter_Value("@p4", "I", Val(txt_FF1.Text & ""))
                cExecute.sqlParameter_Value("@p5", "I", 0)
            Case "P"
                cExecute.sqlParameter_Value("@p4", "I", Val(txt_FP1.Text & ""))
                cExecute.sqlParameter_Value("@p5", "I", 0)
            Case "FP"
                cExecute.sqlParameter_Value("@p4", "I", Val(txt_FFP1.Text & ""))
                cExecute.sqlParameter_Value("@p5", "I", Val(txt_FFP2.Text & ""))

            Case "C"
                cExecute.sqlParameter_Value("@p4", "I", Val(txt_F1.Text & ""))
                cExecute.sqlParameter_Value("@p5", "I", Val(txt_F2.Text & ""))

            Case "C1"
                cExecute.sqlParameter_Value("@p4", "I", Val(txt_F1.Text & ""))
                cExecute.sqlParameter_Value("@p5", "I", Val(txt_F2.Text & ""))
        End Select
        
        ' Diligent_B3 to Diligent_B12 come from txt_F3 to txt_F12 whatever W is; only the first
        ' two amounts depend on the radio choice.
        cExecute.sqlParameter_Value("@p6", "I", Val(txt_F3.Text & ""))
        cExecute.sqlParameter_Value("@p7", "I", Val(txt_F4.Text & ""))
        cExecute.sqlParameter_Value("@p8", "I", Val(txt_F5.Text & ""))
        cExecute.sqlParameter_Value("@p9", "I", Val(txt_F6.Text & ""))
        cExecute.sqlParameter_Value("@p10", "I", Val(txt_F7.Text & ""))
        cExecute.sqlParameter_Value("@p11", "I", Val(txt_F8.Text & ""))
        cExecute.sqlParameter_Value("@p12", "I", Val(txt_F9.Text & ""))
        cExecute.sqlParameter_Value("@p13", "I", Val(txt_F10.Text & ""))
        cExecute.sqlParameter_Value("@p14", "I", Val(txt_F11.Text & ""))
        cExecute.sqlParameter_Value("@p15", "I", Val(txt_F12.Text & ""))
        ' For process 141 with type F, @p15 is passed a second time, now with txt_FP1, after
        ' txt_F12 was already given for it above.
        If LoginTime.TypeProcess = 141 And W = "F" Then
            cExecute.sqlParameter_Value("@p15", "I", Val(txt_FP1.Text & ""))
        End If
        ' For process 132, the S1 to S12 boxes are passed for @p4 to @p15, after the W-dependent
        ' and txt_F values were already given for those same names.
        If LoginTime.TypeProcess = 132 Then
            cExecute.sqlParameter_Value("@p4", "I", Val(S1.Text & ""))
            cExecute.sqlParameter_Value("@p5", "I", Val(S2.Text & ""))
            cExecute.sqlParameter_Value("@p6", "I", Val(S3.Text & ""))
            cExecute.sqlParameter_Value("@p7", "I", Val(S4.Text & ""))
            cExecute.sqlParameter_Value("@p8", "I", Val(S5.Text & ""))
            cExecute.sqlParameter_Value("@p9", "I", Val(S6.Text & ""))
            cExecute.sqlParameter_Value("@p10", "I", Val(S7.Text & ""))
            cExecute.sqlParameter_Value("@p11", "I", Val(S8.Text & ""))
            cExecute.sqlParameter_Value("@p12", "I", Val(S9.Text & ""))
            cExecute.sqlParameter_Value("@p13", "I", Val(S10.Text & ""))
            cExecute.sqlParameter_Value("@p14", "I", Val(S11.Text & ""))
            cExecute.sqlParameter_Value("@p15", "I", Val(S12.Text & ""))

        End If
        
        ' CheckBox1 to CheckBox20 map one to one onto ck_L1 to ck_L20. The matching amounts L1_B
        ' to L20_B come later, from txtB1 to txtB20 at @p64 to @p83.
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

        ' @p36 to @p49 are the on/off switches for the absent, early, late, missing-scan and
        ' total-minute rules, in the same order as the ck_/Ck_ columns in the INSERT.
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

        ' s_DiligentType is the type code used for Absent_B and for L1_B to L20_B. It is "I" by
        ' default and "F" only when TypeProcess is 222; every other amount in this method keeps
        ' "I".
        Dim s_DiligentType = "I"
        If LoginTime.TypeProcess = 222 Then
            s_DiligentType = "F"
        End If
        cExecute.sqlParameter_Value("@p50", s_DiligentType, Val(txtabsent_B.Text))

        ' @p51 to @p63 carry the amounts that go with the switches above. For example, txtLate_B
        ' fills Late_B and txtTotalEarly fills Earlytotalminute_B.
        cExecute.sqlParameter_Value("@p51", "I", Val(txtNoin_B.Text))
        cExecute.sqlParameter_Value("@p52", "I", Val(txtNoinBreak_B.Text))
        cExecute.sqlParameter_Value("@p53", "I", Val(txtNoOut_B.Text))
        cExecute.sqlParameter_Value("@p54", "I", Val(txtNooutBreak_B.Text))
        cExecute.sqlParameter_Value("@p55", "I", Val(txtNoOT_B.Text))
        cExecute.sqlParameter_Value("@p56", "I", Val(txtLate_B.Text))
        cExecute.sqlParameter_Value("@p57", "I", Val(txtLateBreak_B.Text))
        cExecute.sqlParameter_Value("@p58", "I", Val(txtEarly_B.Text))
        cExecute.sqlParameter_Value("@p59", "I", Val(txtEarlyBreak_B.Text))
        cExecute.sqlParameter_Value("@p60", "I", Val(txtLateTotal_B.Text))
        cExecute.sqlParameter_Value("@p61", "I", Val(txttotalLatebreak.Text))
        cExecute.sqlParameter_Value("@p62", "I", Val(txtTotalEarly.Text))
        cExecute.sqlParameter_Value("@p63", "I", Val(txttotalearyBreak.Text))

        cExecute.sqlParameter_Value("@p64", s_DiligentType, Val(txtB1.Text & ""))
        cExecute.sqlParameter_Value("@p65", s_DiligentType, Val(txtB2.Text & ""))
        cExecute.sqlParameter_Value("@p66", s_DiligentType, Val(txtB3.Text & ""))
        cExecute.sqlParameter_Value("@p67", s_DiligentType, Val(txtB4.Text & ""))
        cExecute.sqlParameter_Value("@p68", s_DiligentType, Val(txtB5.Text & ""))
        cExecute.sqlParameter_Value("@p69", s_DiligentType, Val(txtB6.Text & ""))
        cExecute.sqlParameter_Value("@p70", s_DiligentType, Val(txtB7.Text & ""))
        cExecute.sqlParameter_Value("@p71", s_DiligentType, Val(txtB8.Text & ""))
        cExecute.sqlParameter_Value("@p72", s_DiligentType, Val(txtB9.Text & ""))
        cExecute.sqlParameter_Value("@p73", s_DiligentType, Val(txtB10.Text & ""))
        cExecute.sqlParameter_Value("@p74", s_DiligentType, Val(txtB11.Text & ""))
        cExecute.sqlParameter_Value("@p75", s_DiligentType, Val(txtB12.Text & ""))
        cExecute.sqlParameter_Value("@p76", s_DiligentType, Val(txtB13.Text & ""))
        cExecute.sqlParameter_Value("@p77", s_DiligentType, Val(txtB14.Text & ""))
        cExecute.sqlParameter_Value("@p78", s_DiligentType, Val(txtB15.Text & ""))
        cExecute.sqlParameter_Value("@p79", s_DiligentType, Val(txtB16.Text & ""))
        cExecute.sqlParameter_Value("@p80", s_DiligentType, Val(txtB17.Text & ""))
        cExecute.sqlParameter_Value("@p81", s_DiligentType, Val(txtB18.Text & ""))
        cExecute.sqlParameter_Value("@p82", s_DiligentType, Val(txtB19.Text & ""))
        cExecute.sqlParameter_Value("@p83", s_DiligentType, Val(txtB20.Text & ""))


        ' LimitOT1 to LimitOT5 fill the columns of the same names.
        cExecute.sqlParameter_Value("@p84", "I", Val(LimitOT1.Text & ""))
        cExecute.sqlParameter_Value("@p85", "I", Val(LimitOT2.Text & ""))
        cExecute.sqlParameter_Value("@p86", "I", Val(LimitOT3.Text & ""))
        cExecute.sqlParameter_Value("@p87", "I", Val(LimitOT4.Text & ""))
        cExecute.sqlParameter_Value("@p88", "I", Val(LimitOT5.Text & ""))

        ' D1 to D12 fill Diligent_B21 to Diligent_B212, a second twelve-amount series. It always
        ' uses type code I, and no TypeProcess value resupplies it.
        cExecute.sqlParameter_Value("@p89", "I", Val(D1.Text & ""))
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
        cExecute.sqlParameter_Value("@p102", "I", Val(CountAddTimeinout.Text & ""))
        ' ManchineNopay is passed as its raw text rather than through Val, so letters typed there
        ' reach the column unchanged.
        cExecute.sqlParameter_Value("@p103", "NV", ManchineNopay.Text & "")
        ' Val keeps decimals, so "12.5" is sent as 12.5, while "12,5" stops parsing at the comma
        ' and gives 12.
        cExecute.sqlParameter_Value("@p104", "NM", Val(MaskAge.Text & ""))
        cExecute.sqlParameter_Value("@p105", "NM", Val(MaskAddMoney.Text & ""))

        ' CaseZalneTor holds a slash-joined list whose boxes depend on TypeProcess, and any
        ' process not listed stores an empty string. Each box keeps a fixed slot even when empty.
        ' For example, for 282 with J1 to J5 = "3", "", "5", "1", "2" the value is "3//5/1/2".
        Select Case LoginTime.TypeProcess
            Case 138
                cExecute.sqlParameter_Value("@p106", "NV", txtGarriVex1.Text & "/" & txtGarriVex2.Text & "/" & txtGarriVex3.Text)
            Case EmName_VB.P242_BinBin
                cExecute.sqlParameter_Value("@p106", "NV", su1.Text & "/" & su2.Text & "/" & su3.Text & "/" & su4.Text & "/" & su5.Text & "/" & su6.Text & "/" & su7.Text & "/" & su8.Text & "/" & SU9.Text & "/" & su10.Text & "/" & su11.Text & "/" & Su12.Text & "/" & Su13.Text & "/" & Su14.Text)
            Case 282
                cExecute.sqlParameter_Value("@p106", "NV", txt_J1.Text & "/" & txt_J2.Text & "/" & txt_J3.Text & "/" & txt_J4.Text & "/" & txt_J5.Text)
            Case 291
                cExecute.sqlParameter_Value("@p106", "NV", txt_J1.Text & "/" & txt_J2.Text & "/" & txt_J3.Text & "/" & txt_J4.Text & "/" & txt_J5.Text & "/" & txt_J6.Text & "/" & txt_J7.Text)
            Case 301
                cExecute.sqlParameter_Value("@p106", "NV", txtGarriVex1.Text & "")
            Case 256
                cExecute.sqlParameter_Value("@p106", "NV", txt_J3.Text & "/" & txt_J4.Text & "/" & txt_J5.Text)
            Case EmName_VB.P321_Nortalor
                cExecute.sqlParameter_Value("@p106", "NV", txtAuto1.Text & "/" & txtAuto2.Text & "/" & txtAuto3.Text & "/" & txtAuto4.Text)
            Case 327
                ' Cases 327, 337 and 354 end with a trailing slash, so the two boxes "4" and "6"
                ' give "4/6/", and the single box "9" gives "9/".
                cExecute.sqlParameter_Value("@p106", "NV", txtBrilanixG1.Text & "/" & txtBrilanixG2.Text & "/")
            Case 337
                cExecute.sqlParameter_Value("@p106", "NV", txt_Li1.Text & "/" & txt_Li2.Text & "/")
            Case 343
                cExecute.sqlParameter_Value("@p106", "NV", txt_Li1.Text & "")
            Case 273
                ' lan1 and lan2 contribute their Checked state, which & turns into text. Checked,
                ' unchecked, "2" and "5" therefore give "True/False/2/5/".
                cExecute.sqlParameter_Value("@p106", "NV", lan1.Checked & "/" & lan2.Checked & "/" & lan3.Text & "/" & lan4.Text & "/")
            Case 347
                ' Process 347 builds the same seven-box string as 291, and 372 builds the same
                ' four-box string as EmName_VB.P321_Nortalor.
                cExecute.sqlParameter_Value("@p106", "NV", txt_J1.Text & "/" & txt_J2.Text & "/" & txt_J3.Text & "/" & txt_J4.Text & "/" & txt_J5.Text & "/" & txt_J6.Text & "/" & txt_J7.Text)
            Case 354
                cExecute.sqlParameter_Value("@p106", "NV", txtroyal.Text & "/")
            Case 367
                cExecute.sqlParameter_Value("@p106", "NV", TextBox2.Text)
            Case 372
                cExecute.sqlParameter_Value("@p106", "NV", txtAuto1.Text & "/" & txtAuto2.Text & "/" & txtAuto3.Text & "/" & txtAuto4.Text)
            Case Else
                cExecute.sqlParameter_Value("@p106", "NV", "")
        End Select

        ' CK_reduceLevel and Behave_100Percent fill the last two columns. Behave_100Percent is
        ' passed as raw text, like ManchineNopay.
        cExecute.sqlParameter_Value("@p107", "B", CK_reduceLevel.Checked)
        cExecute.sqlParameter_Value("@p108", "NV", Behave_100Percent.Text)

        ' The row is written only here, after every parameter has been given, and True is returned
        ' once ExecuteNonQuery comes back without an exception.
        cExecute.ExecuteNonQuery()
        Return True
    End Function


End Class
