' Inserts one new shift row into TAM_Shift from the controls on this form, building all 72 column
' values in column order and sending them through the shared ModulClass.cExecute object. Many
' columns hold comma-joined strings that pack several controls into one value. Which controls feed
' a column depends on rdb_1 and on M_Declared.LoginTime.TypeProcess: a default value is bound
' first, then profile-specific blocks set the same parameter name again, so the order of those
' blocks matters. The executor is used in a fixed order: create it, set the SQL, call
' cmdConnection, declare the parameter types, bind the values, then execute.
Imports Janus.Windows.GridEX
Partial Public Class frmConfigShift
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads only form controls and login settings, and runs a single INSERT. Because Val turns
    ''' non-numeric text into 0 (Val("") = 0, Val("12abc") = 12), most numeric fields store 0
    ''' instead of failing when a box is empty.
    ''' </summary>
    Public Function Data_SaveAdd() As Boolean
        Dim CK_HSun As String = ""
        Dim CK_HAllShift As String = ""
        ' Builds a tail of ten extra comma fields that is appended to the OT_1 value: four Val
        ' numbers, the ckbA and ckbB flags as 1 or 0, three more Val numbers, then the food flag.
        ' For example, OT boxes "2", "", "1.5" and "x" give ",2,0,1.5,0", and the tail always
        ' starts with a comma.
        CK_HSun = "," & Val(txt_OT1.Text) & "," & Val(txt_OT2.Text) & "," & Val(txt_OT3.Text) & "," & Val(txt_OT4.Text) & ""
        If ckbA.Checked = True Then
            CK_HSun = CK_HSun & "," & 1 & ""
        Else
            CK_HSun = CK_HSun & "," & 0 & ""
        End If
        If ckbB.Checked = True Then
            CK_HSun = CK_HSun & "," & 1 & ""
        Else
            CK_HSun = CK_HSun & "," & 0 & ""
        End If
        ' These three numbers sit between the ckbB flag and the food flag, so the field positions
        ' inside OT_1 depend on this order.
        CK_HSun = CK_HSun & "," & Val(txtMAB.Text) & ""
        CK_HSun = CK_HSun & "," & Val(txtMAB1.Text) & ""
        CK_HSun = CK_HSun & "," & Val(TXTMAB2.Text) & ""
        If ckPayholidayShift_Food.Checked = True Then
            CK_HSun = CK_HSun & "," & 1 & ""
        Else
            CK_HSun = CK_HSun & "," & 0 & ""
        End If


        ' Stays empty except for profiles 4 and 34, so OT_2 keeps just its eight base fields for
        ' all other profiles.
        CK_HAllShift = ""
        If M_Declared.LoginTime.TypeProcess = 4 Or M_Declared.LoginTime.TypeProcess = 34 Then
            ' Adds one extra comma field to OT_2 that holds 48 raw texts joined by dashes: six per
            ' row (M1x, M2x, M3x, D1x, D2x, D3x) for x from 1 to 8. These texts are not passed
            ' through Val, so they are stored exactly as typed.
            CK_HAllShift = "," & prirovexM11.Text & "-" & prirovexM21.Text & "-" & prirovexM31.Text & "-" & prirovexD11.Text & "-" & prirovexD21.Text & "-" & prirovexD31.Text & ""
            CK_HAllShift = CK_HAllShift & "-" & prirovexM12.Text & "-" & prirovexM22.Text & "-" & prirovexM32.Text & "-" & prirovexD12.Text & "-" & prirovexD22.Text & "-" & prirovexD32.Text & ""
            CK_HAllShift = CK_HAllShift & "-" & prirovexM13.Text & "-" & prirovexM23.Text & "-" & prirovexM33.Text & "-" & prirovexD13.Text & "-" & prirovexD23.Text & "-" & prirovexD33.Text & ""
            CK_HAllShift = CK_HAllShift & "-" & prirovexM14.Text & "-" & prirovexM24.Text & "-" & prirovexM34.Text & "-" & prirovexD14.Text & "-" & prirovexD24.Text & "-" & prirovexD34.Text & ""
            CK_HAllShift = CK_HAllShift & "-" & prirovexM15.Text & "-" & prirovexM25.Text & "-" & prirovexM35.Text & "-" & prirovexD15.Text & "-" & prirovexD25.Text & "-" & prirovexD35.Text & ""
            CK_HAllShift = CK_HAllShift & "-" & prirovexM16.Text & "-" & prirovexM26.Text & "-" & prirovexM36.Text & "-" & prirovexD16.Text & "-" & prirovexD26.Text & "-" & prirovexD36.Text & ""
            CK_HAllShift = CK_HAllShift & "-" & prirovexM17.Text & "-" & prirovexM27.Text & "-" & prirovexM37.Text & "-" & prirovexD17.Text & "-" & prirovexD27.Text & "-" & prirovexD37.Text & ""
            CK_HAllShift = CK_HAllShift & "-" & prirovexM18.Text & "-" & prirovexM28.Text & "-" & prirovexM38.Text & "-" & prirovexD18.Text & "-" & prirovexD28.Text & "-" & prirovexD38.Text & ""
        End If


        ' Replaces the shared module-level executor, so any state left from an earlier statement
        ' on ModulClass.cExecute is dropped before this insert is prepared.
        ModulClass.cExecute = New connExecute("")
        ' The values use positional placeholders, so the 72 listed columns, the 72 type codes
        ' below and the @p1 to @p72 bindings must all keep the same order. Adding a column means
        ' changing all three together.
        ModulClass.cmdsqlStr = " INSERT INTO TAM_Shift(ID_Company, Shift_Code, Shift_Name, Shift_Type,SinceIn, TimeIn, " & _
        "SinceLate, TimeBreak_S, Ck_BeforceTimebreak, TimeBreak_E, Ck_LateTimeBreak,   Total_break, TimeOut, Time_to_Shift, " & _
        "OT_1, OT_2, OT_3, OT_4, OT_5, OT_6, OT_7, OT_8, CkLate_N, CkBeforce_N, N_FoodD, N_FoodM, N_ShiftD,N_ShiftM , ckLate_OT, " & _
        "ckBeforce_OT, OT_FoodD, OT_FoodM, OT_ShiftD, OT_ShiftM , OverOT_Time,  OverTime_FoodD, OverTime_FoodM, OverTime_ShiftD, OverTime_ShiftM ," & _
        " Special_Minute, OverTimeSpecialD, OverTimeSpecialM,Total_TimeinShift,ckCalOTAutoShift,CkMoveLate,CkMoveBeforce,ckShiftFood_Leave,ckHreal," & _
        "Crotron_Shift,SH_1,SH_2,CK_LimilOTLow ,TShiftRam,CountShift,LateCutShift, " & _
        " CanNotRequestOT ,splitShift,ckShiftkiTo ,LamtanOT ,FoodMMthD ,FoodMMthM ,LateDelinew1, LateDelinew2 ,LateDelinewBD1,LateDelinewBD2,LateDelinew3,CompatrOTBreakToMoney, CkLateOT, CKnotPayOT, BreakOT,ShiftCase,CK_ViCountShift) " & _
        "VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
        " ,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
        ModulClass.cExecute.cmdConnection()
        ' One type code per parameter, in order. For example, the fifth code NV matches @p5
        ' SinceIn and the code B at position 4 matches Shift_Type.
        ModulClass.cExecute.sqlParameter("NM;NV;NV;B;NV;NV;NV;NV;B;NV;B;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;B;B;DO;DO;DO;DO;B;B;NV;NV;NV;NV;I;NV;NV;NV;NV;I;NV;NV;NV;B;NV;NV;B;B;NV;NV;NV;NV;NV;F;I;B;B;B;NV;NV;NV;F;F;F;F;F;NV;B;B;NV;I;B")
        ' The company comes from the login session, not from the form.
        ModulClass.cExecute.parameter("@p1", M_Declared.LoginTime.ID_Company)
        ModulClass.cExecute.parameter("@p2", txt_Shift_Code.Text)
        ModulClass.cExecute.parameter("@p3", txt_Shift_Name.Text)
        ' Shift_Type stores whether rdb_1 is checked. The same flag then decides, for @p5, @p6,
        ' @p7, @p9, @p11 and @p12, whether the msk_/ckb_ controls or the alternate controls are
        ' read.
        ModulClass.cExecute.parameter("@p4", rdb_1.Checked)
        If rdb_1.Checked = True Then
            ModulClass.cExecute.parameter("@p5", Fumction.CkTimeString(msk_SinceIn.Text))
        Else
            ModulClass.cExecute.parameter("@p5", Fumction.CkTimeString(mskTimeF.Text))
        End If

        If rdb_1.Checked = True Then
            ModulClass.cExecute.parameter("@p6", Fumction.CkTimeString(msk_TimeIn.Text))
        Else
            ModulClass.cExecute.parameter("@p6", Fumction.CkTimeString(mskTime_countHour.Text))
        End If
        If rdb_1.Checked = True Then
            ModulClass.cExecute.parameter("@p7", Fumction.CkTimeString(msk_Sine_Late.Text))
        Else
            ModulClass.cExecute.parameter("@p7", Fumction.CkTimeString(mskTimeFin.Text))
        End If
        ' TimeBreak_S is read from msk_TimebreakS for both shift types by default. The blocks
        ' below reset it from StartBreak only when rdb_1 is unchecked and the profile matches.
        ModulClass.cExecute.parameter("@p8", Fumction.CkTimeString(msk_TimebreakS.Text))
        ' Uses sqlParameter_Value, which takes the type code again, to reset @p8. The
        ' rdb_1-checked branch is empty, so the msk_TimebreakS value stays in that case.
        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 5 Or M_Declared.LoginTime.TypeProcess = 144 Or M_Declared.LoginTime.TypeProcess = 250 Or M_Declared.LoginTime.TypeProcess = 333 Or M_Declared.LoginTime.TypeProcess = 262 Then
            If rdb_1.Checked = True Then
            Else
                ModulClass.cExecute.sqlParameter_Value("@p8", "NV", Fumction.CkTimeString(StartBreak.Text))
            End If
        End If
        ' Profile 352 gets the same @p8 reset as the profiles listed above.
        If M_Declared.LoginTime.TypeProcess = 352 Then
            If rdb_1.Checked = True Then
            Else
                ModulClass.cExecute.sqlParameter_Value("@p8", "NV", Fumction.CkTimeString(StartBreak.Text))
            End If
        End If
        If rdb_1.Checked = True Then
            ModulClass.cExecute.parameter("@p9", ckb_BeforeTimeBreak.Checked)
        Else
            ModulClass.cExecute.parameter("@p9", ckbTimeFIN.Checked)
        End If

        ' TimeBreak_E and TimeOut (@p13) have no alternate controls and no profile overrides.
        ModulClass.cExecute.parameter("@p10", Fumction.CkTimeString(msk_TimebreakE.Text))

        If rdb_1.Checked = True Then
            ModulClass.cExecute.parameter("@p11", ckb_LateTimeBreak.Checked)
        Else
            ModulClass.cExecute.parameter("@p11", ckbTimeFOut.Checked)
        End If
        If rdb_1.Checked = True Then
            ModulClass.cExecute.parameter("@p12", Fumction.CkTimeString(msk_Total_Break.Text))
        Else
            ModulClass.cExecute.parameter("@p12", Fumction.CkTimeString(mskTotalTimeF.Text))
        End If

        ModulClass.cExecute.parameter("@p13", Fumction.CkTimeString(msk_TimeOut.Text))
        ' Time_to_Shift is numeric, so an empty or non-numeric box becomes 0.
        ModulClass.cExecute.parameter("@p14", Val(txt_Time_to_Shift.Text))
        ' Each OT_n value is start time, end time, then six Val numbers, all comma-joined. OT_1
        ' also gets the CK_HSun tail, giving 8 + 10 = 18 fields, and OT_2 gets the optional
        ' CK_HAllShift field. OT_3 to OT_8 always have exactly eight fields.
        ModulClass.cExecute.parameter("@p15", Fumction.CkTimeString(msk_Time1S.Text) & "," & Fumction.CkTimeString(msk_Time1E.Text) & "," & Val(txtM_D1.Text) & "," & Val(txtM_H1.Text) & "," & Val(txtM_HD1.Text) & "," & Val(txtD_D1.Text) & "," & Val(txtD_H1.Text) & "," & Val(txtD_HD1.Text) & CK_HSun & "")
        ModulClass.cExecute.parameter("@p16", Fumction.CkTimeString(msk_Time2S.Text) & "," & Fumction.CkTimeString(msk_Time2E.Text) & "," & Val(txtM_D2.Text) & "," & Val(txtM_H2.Text) & "," & Val(txtM_HD2.Text) & "," & Val(txtD_D2.Text) & "," & Val(txtD_H2.Text) & "," & Val(txtD_HD2.Text) & CK_HAllShift & "")
        ModulClass.cExecute.parameter("@p17", Fumction.CkTimeString(msk_Time3S.Text) & "," & Fumction.CkTimeString(msk_Time3E.Text) & "," & Val(txtM_D3.Text) & "," & Val(txtM_H3.Text) & "," & Val(txtM_HD3.Text) & "," & Val(txtD_D3.Text) & "," & Val(txtD_H3.Text) & "," & Val(txtD_HD3.Text) & "")
        ModulClass.cExecute.parameter("@p18", Fumction.CkTimeString(msk_Time4S.Text) & "," & Fumction.CkTimeString(msk_Time4E.Text) & "," & Val(txtM_D4.Text) & "," & Val(txtM_H4.Text) & "," & Val(txtM_HD4.Text) & "," & Val(txtD_D4.Text) & "," & Val(txtD_H4.Text) & "," & Val(txtD_HD4.Text) & "")
        ModulClass.cExecute.parameter("@p19", Fumction.CkTimeString(msk_Time5S.Text) & "," & Fumction.CkTimeString(msk_Time5E.Text) & "," & Val(txtM_D5.Text) & "," & Val(txtM_H5.Text) & "," & Val(txtM_HD5.Text) & "," & Val(txtD_D5.Text) & "," & Val(txtD_H5.Text) & "," & Val(txtD_HD5.Text) & "")
        ModulClass.cExecute.parameter("@p20", Fumction.CkTimeString(msk_Time6S.Text) & "," & Fumction.CkTimeString(msk_Time6E.Text) & "," & Val(txtM_D6.Text) & "," & Val(txtM_H6.Text) & "," & Val(txtM_HD6.Text) & "," & Val(txtD_D6.Text) & "," & Val(txtD_H6.Text) & "," & Val(txtD_HD6.Text) & "")
        ModulClass.cExecute.parameter("@p21", Fumction.CkTimeString(msk_Time7S.Text) & "," & Fumction.CkTimeString(msk_Time7E.Text) & "," & Val(txtM_D7.Text) & "," & Val(txtM_H7.Text) & "," & Val(txtM_HD7.Text) & "," & Val(txtD_D7.Text) & "," & Val(txtD_H7.Text) & "," & Val(txtD_HD7.Text) & "")
        ModulClass.cExecute.parameter("@p22", Fumction.CkTimeString(msk_Time8S.Text) & "," & Fumction.CkTimeString(msk_Time8E.Text) & "," & Val(txtM_D8.Text) & "," & Val(txtM_H8.Text) & "," & Val(txtM_HD8.Text) & "," & Val(txtD_D8.Text) & "," & Val(txtD_H8.Text) & "," & Val(txtD_HD8.Text) & "")
        ModulClass.cExecute.parameter("@p23", ckbLate_N.Checked)
        ModulClass.cExecute.parameter("@p24", ckbBeforce_N.Checked)
        '=====================================
        ModulClass.cExecute.parameter("@p25", Format(Val(txtFoodD.Text), ModulClass.CkDigi))
        ModulClass.cExecute.parameter("@p26", Format(Val(txtFoodM.Text), ModulClass.CkDigi))
        ModulClass.cExecute.parameter("@p27", Format(Val(txtShiftD.Text), ModulClass.CkDigi))
        ModulClass.cExecute.parameter("@p28", Format(Val(txtShiftM.Text), ModulClass.CkDigi))
        '=====================
        ModulClass.cExecute.parameter("@p29", ckbLateOT.Checked)
        ModulClass.cExecute.parameter("@p30", ckbBeforceOT.Checked)
        '=====================================
        ModulClass.cExecute.parameter("@p31", Val(txtD_FoodD.Text) & "," & Val(txtD_FoodH.Text) & "," & Val(txtD_FoodHD.Text) & "")
        ModulClass.cExecute.parameter("@p32", Val(txtM_FoodD.Text) & "," & Val(txtM_FoodH.Text) & "," & Val(txtM_FoodHD.Text) & "")
        ModulClass.cExecute.parameter("@p33", Val(txtD_ShiftD.Text) & "," & Val(txtD_ShiftH.Text) & "," & Val(txtD_ShiftHD.Text) & "")
        ModulClass.cExecute.parameter("@p34", Val(txtM_ShiftD.Text) & "," & Val(txtM_ShiftH.Text) & "," & Val(txtM_ShiftHD.Text) & "")
        '=====================================
        ModulClass.cExecute.parameter("@p35", Val(txt_TimeOverOT.Text))
        ModulClass.cExecute.parameter("@p36", Val(txtD_OverFoodD.Text) & "," & Val(txtD_OverFoodH.Text) & "," & Val(txtD_OverFoodHD.Text) & "")
        ModulClass.cExecute.parameter("@p37", Val(txtM_OverFoodD.Text) & "," & Val(txtM_OverFoodH.Text) & "," & Val(txtM_OverFoodHD.Text) & "")
        ModulClass.cExecute.parameter("@p38", Val(txtD_OverShiftD.Text) & "," & Val(txtD_OverShiftH.Text) & "," & Val(txtD_OverShiftHD.Text) & "")
        ModulClass.cExecute.parameter("@p39", Val(txtM_OverShiftD.Text) & "," & Val(txtM_OverShiftH.Text) & "," & Val(txtM_OverShiftHD.Text) & "")
        '=====================================
        ModulClass.cExecute.parameter("@p40", Val(txt_Timespecial.Text))
        ModulClass.cExecute.parameter("@p41", Val(txtD_SpecialD.Text) & "," & Val(txtD_SpecialH.Text) & "," & Val(txtD_SpecialHD.Text) & "")
        ModulClass.cExecute.parameter("@p42", Val(txtM_SpecialD.Text) & "," & Val(txtM_SpecialH.Text) & "," & Val(txtM_SpecialHD.Text) & "")
        ' Appending "" makes the masked text a string even if Text were Nothing. It is stored
        ' without any time checking.
        ModulClass.cExecute.parameter("@p43", Msk_totalTime.Text & "")
        ' ckCalOTAutoShift is bound as 1 or 0, although its type code is B.
        If ckCalOTAutoShift.Checked = True Then
            ModulClass.cExecute.parameter("@p44", 1)
        Else
            ModulClass.cExecute.parameter("@p44", 0)
        End If
        ' Profile 256 sets @p44 again from ckCalOTAutoShiftB instead of ckCalOTAutoShift.
        If M_Declared.LoginTime.TypeProcess = 256 Then
            If ckCalOTAutoShiftB.Checked = True Then
                ModulClass.cExecute.parameter("@p44", 1)
            Else
                ModulClass.cExecute.parameter("@p44", 0)
            End If
        End If
        ' Profiles 41 and 105 read both move fields from the "2" text boxes. Every other profile
        ' uses the plain ones, and the raw text is stored without Val.
        If M_Declared.LoginTime.TypeProcess = 41 Or M_Declared.LoginTime.TypeProcess = 105 Then
            ModulClass.cExecute.parameter("@p45", txtCkMoveLate2.Text)
            ModulClass.cExecute.parameter("@p46", txtckMoveBeforce2.Text)
        Else
            ModulClass.cExecute.parameter("@p45", txtCkMoveLate.Text)
            ModulClass.cExecute.parameter("@p46", txtckMoveBeforce.Text)
        End If

        ' When rdb_1 is unchecked, these profiles reset only CkMoveBeforce to the "2" box, while
        ' CkMoveLate keeps the value set just above.
        If M_Declared.LoginTime.TypeProcess = 144 Or M_Declared.LoginTime.TypeProcess = 250 Or M_Declared.LoginTime.TypeProcess = 333 Or M_Declared.LoginTime.TypeProcess = 262 Then
            If rdb_1.Checked = True Then
            Else
                ModulClass.cExecute.sqlParameter_Value("@p46", "NV", txtckMoveBeforce2.Text)
            End If
        End If
        If M_Declared.LoginTime.TypeProcess = 352 Then
            If rdb_1.Checked = True Then
            Else
                ModulClass.cExecute.sqlParameter_Value("@p46", "NV", txtckMoveBeforce2.Text)
            End If
        End If
        ' Profile 332 is the mirror case: when rdb_1 is unchecked, only CkMoveLate is reset to its
        ' "2" box.
        If M_Declared.LoginTime.TypeProcess = 332 Then
            If rdb_1.Checked = True Then
            Else
                ModulClass.cExecute.sqlParameter_Value("@p45", "NV", txtCkMoveLate2.Text)
            End If
        End If
        ModulClass.cExecute.parameter("@p47", ckShiftFood_Leave.Checked)
        If ckHreal.Checked = True Then
            ModulClass.cExecute.parameter("@p48", 1)
        Else
            ModulClass.cExecute.parameter("@p48", 0)
        End If
        ' Crotron_Shift stores the six s-box texts as they are, joined with commas, so it always
        ' has six fields, even when they are empty.
        ModulClass.cExecute.parameter("@p49", s1.Text & "," & s2.Text & "," & s3.Text & "," & s4.Text & "," & s5.Text & "," & s6.Text & "")

        ModulClass.cExecute.parameter("@p50", SH_1.Text)
        ModulClass.cExecute.parameter("@p51", SH_2.Text)
        ' The "" on each side makes Val receive a string, so an empty box gives 0. Profile 256
        ' then sets this parameter again from CK_LimilOTLowB.
        ModulClass.cExecute.parameter("@p52", Val("" & CK_LimilOTLow.Text & ""))
        If M_Declared.LoginTime.TypeProcess = 256 Then
            ModulClass.cExecute.parameter("@p52", Val("" & CK_LimilOTLowB.Text & ""))
        End If
        ' For every profile except 304, TShiftRam is stored as raw text with no separators added.
        ModulClass.cExecute.parameter("@p53", TShiftRam.Text)
        ' Profile 304 stores txtPrineno ahead of TShiftRam, so for that profile only, TShiftRam
        ' becomes the second comma field.
        If M_Declared.LoginTime.TypeProcess = 304 Then
            ModulClass.cExecute.parameter("@p53", txtPrineno.Text & "," & TShiftRam.Text)
        End If

        ModulClass.cExecute.parameter("@p54", Val("" & CountShift.Text & ""))
        ModulClass.cExecute.parameter("@p55", Val("" & LateCutShift.Text & ""))
        ModulClass.cExecute.parameter("@p56", CanNotRequestOT.Checked)
        ModulClass.cExecute.parameter("@p57", cksplitShift.Checked)
        ModulClass.cExecute.parameter("@p58", ckShiftkiTo.Checked)
        ' Only these two named profiles fill LamtanOT. Values 3, 6, 7 and 8 go through Val, and
        ' the rest stay raw text.
        If (M_Declared.LoginTime.TypeProcess = EmName_VB.P109_DORLEBEX Or M_Declared.LoginTime.TypeProcess = EmName_VB.P268_RENVIVEX_Endless) Then
            ModulClass.cExecute.parameter("@p59", LamtanOT1.Text & "," & LamtanOT2.Text & "," & Val(LamtanOT3.Text) & "," & LamtanOT4.Text & "," & LamtanOT5.Text & "," & Val(LamtanOT6.Text) & "," & Val(LamtanOT7.Text) & "," & Val(LamtanOT8.Text) & "")
        Else
            ' Seven commas give eight empty fields, the same count as the branch above, so readers
            ' can split LamtanOT the same way for every profile.
            ModulClass.cExecute.parameter("@p59", ",,,,,,,")
        End If
        ModulClass.cExecute.parameter("@p60", Val("" & FoodMMthD.Text & ""))
        ModulClass.cExecute.parameter("@p61", Val("" & FoodMMthM.Text & ""))
        ModulClass.cExecute.parameter("@p62", Val("" & LateDelinew1.Text & ""))
        ModulClass.cExecute.parameter("@p63", Val("" & LateDelinew2.Text & ""))
        ModulClass.cExecute.parameter("@p64", Val("" & LateDelinewBD1.Text & ""))
        ModulClass.cExecute.parameter("@p65", Val("" & LateDelinewBD2.Text & ""))
        ModulClass.cExecute.parameter("@p66", Val("" & LateDelinew3.Text & ""))

        ' The default for CompatrOTBreakToMoney is six trimmed Compart texts for these profiles,
        ' or six empty fields (five commas) for all others.
        If M_Declared.LoginTime.TypeProcess = 26 Or M_Declared.LoginTime.TypeProcess = 322 Or M_Declared.LoginTime.TypeProcess = 219 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P231_ForEdit Then
            ModulClass.cExecute.parameter("@p67", Compart1.Text.Trim & "," & Compart2.Text.Trim & "," & Compart3.Text.Trim & "," & Compart4.Text.Trim & "," & Compart5.Text.Trim & "," & Compart6.Text.Trim)
        Else
            ModulClass.cExecute.parameter("@p67", ",,,,,")
        End If
        ' Profiles 245 and 256 and the Select Case below set @p67 again after the default above.
        ' The number of fields depends on the profile: for example, 16 for 245, 3 for 256 and 2
        ' for 138.
        If M_Declared.LoginTime.TypeProcess = 245 Then
            ModulClass.cExecute.parameter("@p67", ark1.Text.Trim & "," & ark2.Text.Trim & "," & ark3.Text.Trim & "," & ark4.Text.Trim & "," & _
                                          ark5.Text.Trim & "," & ark6.Text.Trim & "," & ark7.Text.Trim & "," & ark8.Text.Trim & "," & ark9.Text.Trim & "," & ark10.Text.Trim & "," & _
                                          ark11.Text.Trim & "," & ark12.Text.Trim & "," & ark13.Text.Trim & "," & ark14.Text.Trim & "," & ark15.Text.Trim & "," & _
                                          ark16.Text.Trim)
        End If

        If M_Declared.LoginTime.TypeProcess = 256 Then
            ModulClass.cExecute.parameter("@p67", CK_LimilOTLowA.Text.Trim & "," & LimitOTA.Text.Trim & "," & LimitOTB.Text.Trim)
        End If

        ' A profile that matches none of these cases keeps the @p67 value set above.
        Select Case M_Declared.LoginTime.TypeProcess
            Case 295
                ModulClass.cExecute.parameter("@p67", TSN1.Text.Trim & "," & TSN2.Text.Trim & "," & TSN3.Text.Trim & "," & TSN4.Text.Trim & "," & _
                                          TSN5.Text.Trim & "," & TSN6.Text.Trim & "," & TFN1.Text.Trim & "," & TFN2.Text.Trim & "," & TFN3.Text.Trim & "," & TFN4.Text.Trim & "," & _
                                          TFN5.Text.Trim & "," & TFN6.Text.Trim & "," & TFN7.Text.Trim & "," & TFN8.Text.Trim & "," & TFN9.Text.Trim & "," & _
                                          TFN10.Text.Trim)
            Case 138
                ModulClass.cExecute.parameter("@p67", Bcar1.Text.Trim & "," & Bcar2.Text.Trim)
            Case EmName_VB.P321_Nortalor
                ModulClass.cExecute.parameter("@p67", Auto_1.Text.Trim & "," & Auto_2.Text.Trim)
            Case 325
                ModulClass.cExecute.parameter("@p67", Auto_1.Text.Trim)
            Case EmName_VB.P176_dranobex
                ModulClass.cExecute.parameter("@p67", Mcar1.Text.Trim & "," & Mcar2.Text.Trim & "," & Mcar3.Text.Trim & "," & Mcar4.Text.Trim & "," & _
                                                      Mcar5.Text.Trim & "," & Mcar6.Text.Trim)
            Case 338
                ModulClass.cExecute.parameter("@p67", TxtS11.Text.Trim & "," & TxtS12.Text.Trim & "," & TxtS13.Text.Trim & "," & TxtS21.Text.Trim & "," & _
                                                      TxtS22.Text.Trim & "," & TxtS23.Text.Trim & "," & TxtSF1.Text.Trim & "," & TxtSF2.Text.Trim & "," & TxtSF3.Text.Trim & "," & TxtSF4.Text.Trim)
            Case 64
                ModulClass.cExecute.parameter("@p67", Auto_1.Text.Trim)
            Case 276
                ModulClass.cExecute.parameter("@p67", txtV1.Text.Trim & "," & txtV2.Text.Trim & "," & txtV3.Text.Trim & "," & txtV4.Text.Trim)
            ' Case Else leaves @p67 unchanged.
            Case Else
        End Select
        If CkLateOT.Checked = True Then
            ModulClass.cExecute.parameter("@p68", 1)
        Else
            ModulClass.cExecute.parameter("@p68", 0)
        End If
        If CKnotPayOT.Checked = True Then
            ModulClass.cExecute.parameter("@p69", 1)
        Else
            ModulClass.cExecute.parameter("@p69", 0)
        End If

        ' The flags before this are bound as 1 or 0, while BreakOT is a Val number that is 0 when
        ' the box is empty.
        ModulClass.cExecute.parameter("@p70", Val("" & BreakOT.Text & ""))
        ' ShiftCase is filled only when Type_CaseProgram is 1. A blank mccDayorNight text stores 1
        ' instead of reading Value, and every other program type stores DBNull.
        If M_Declared.LoginTime.Type_CaseProgram = 1 Then
            ' The control is cast to Control so that its Text can be checked for blank before
            ' Value is read.
            If CType(mccDayorNight, Control).Text.Trim = "" Then
                ModulClass.cExecute.parameter("@p71", 1)
            Else
                ModulClass.cExecute.parameter("@p71", mccDayorNight.Value)
            End If
        Else
            ModulClass.cExecute.parameter("@p71", DBNull.Value)
        End If
        ' Profile P176_dranobex fills ShiftCase with the same blank-means-1 rule, whatever
        ' Type_CaseProgram is.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            If CType(mccDayorNight, Control).Text.Trim = "" Then
                ModulClass.cExecute.parameter("@p71", 1)
            Else
                ModulClass.cExecute.parameter("@p71", mccDayorNight.Value)
            End If
        End If
        ' Profile 256 sets CK_ViCountShift again from ckCalOTAutoShiftA.
        ModulClass.cExecute.parameter("@p72", CK_ViCountShift.Checked)
        If M_Declared.LoginTime.TypeProcess = 256 Then
            ModulClass.cExecute.parameter("@p72", ckCalOTAutoShiftA.Checked)
        End If
        ' Runs only after all 72 parameters are bound. A parameter left unset would break the
        ' positional match with the column list.
        ModulClass.cExecute.ExecuteNonQuery()

        ' No path here returns False.
        Return True

    End Function

End Class
