' Writes the edited settings of one shift back to its existing TAM_Shift row. Data_SaveEdit builds
' a single UPDATE with positional ? placeholders, binds values @p1 through @p70 in the same order
' as the SET columns, and binds @p71 and @p72 for some setups. Many settings are packed into
' comma-separated strings built from form controls. Values in M_Declared.LoginTime (TypeProcess,
' Type_CaseProgram and E_Tiger) choose which controls feed some slots, which extra columns are
' appended and which packed layout is written. The statement is run once, through a new
' connExecute, at the end.
Option Strict On
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Partial Public Class frmConfigShift
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Only the leading numeric part of id reaches the WHERE clause, through Val. So "15" targets
    ''' ID_Shift=15, and an id with no leading digits becomes 0.
    ''' </summary>
    Public Function Data_SaveEdit(ByVal id As String) As Boolean
        ' Runs before any control is read, so every value bound below is taken after it returns.
        Call CkEditData()
        Dim Str_parameter11 As String
        ' Builds a tail that is later appended to the OT_1 value. Empty or non-numeric boxes give
        ' 0 through Val, so OT1..OT4 of "1.5", "2", "" and "3" yield ",1.5,2,0,3".
        Str_parameter11 = "," & Val(txt_OT1.Text) & "," & Val(txt_OT2.Text) & "," & Val(txt_OT3.Text) & "," & Val(txt_OT4.Text)
        ' Check boxes are written as 1 or 0 fields rather than True or False, so the packed string
        ' stays numeric.
        If ckbA.Checked = True Then
            Str_parameter11 = Str_parameter11 & "," & 1
        Else
            Str_parameter11 = Str_parameter11 & "," & 0
        End If
        If ckbB.Checked = True Then
            Str_parameter11 = Str_parameter11 & "," & 1
        Else
            Str_parameter11 = Str_parameter11 & "," & 0
        End If
        ' Three MAB values follow the two flags. Val keeps only the leading number, so "30min"
        ' gives 30.
        Str_parameter11 = Str_parameter11 & "," & Val(txtMAB.Text)
        Str_parameter11 = Str_parameter11 & "," & Val(txtMAB1.Text)
        Str_parameter11 = Str_parameter11 & "," & Val(TXTMAB2.Text)
        ' The food flag is the last of ten comma-led fields. The full tail looks like
        ' ",1.5,2,0,3,1,0,30,0,0,1".
        If ckPayholidayShift_Food.Checked = True Then
            Str_parameter11 = Str_parameter11 & "," & 1
        Else
            Str_parameter11 = Str_parameter11 & "," & 0
        End If

        ' Stays empty for other process types, so the OT_2 value then ends after its eight
        ' standard fields.
        Dim mmtemp As String = ""
        ' For process 4 or 34, 48 texts (eight groups of M1..M3 and D1..D3) are joined with "-"
        ' behind one leading comma. The whole run is one extra comma field of OT_2. Text is used
        ' as typed, so an empty box leaves two dashes in a row.
        If M_Declared.LoginTime.TypeProcess = 4 Or M_Declared.LoginTime.TypeProcess = 34 Then
            mmtemp = "," & prirovexM11.Text & "-" & prirovexM21.Text & "-" & prirovexM31.Text & "-" & prirovexD11.Text & "-" & prirovexD21.Text & "-" & prirovexD31.Text
            mmtemp = mmtemp & "-" & prirovexM12.Text & "-" & prirovexM22.Text & "-" & prirovexM32.Text & "-" & prirovexD12.Text & "-" & prirovexD22.Text & "-" & prirovexD32.Text
            mmtemp = mmtemp & "-" & prirovexM13.Text & "-" & prirovexM23.Text & "-" & prirovexM33.Text & "-" & prirovexD13.Text & "-" & prirovexD23.Text & "-" & prirovexD33.Text
            mmtemp = mmtemp & "-" & prirovexM14.Text & "-" & prirovexM24.Text & "-" & prirovexM34.Text & "-" & prirovexD14.Text & "-" & prirovexD24.Text & "-" & prirovexD34.Text
            mmtemp = mmtemp & "-" & prirovexM15.Text & "-" & prirovexM25.Text & "-" & prirovexM35.Text & "-" & prirovexD15.Text & "-" & prirovexD25.Text & "-" & prirovexD35.Text
            mmtemp = mmtemp & "-" & prirovexM16.Text & "-" & prirovexM26.Text & "-" & prirovexM36.Text & "-" & prirovexD16.Text & "-" & prirovexD26.Text & "-" & prirovexD36.Text
            mmtemp = mmtemp & "-" & prirovexM17.Text & "-" & prirovexM27.Text & "-" & prirovexM37.Text & "-" & prirovexD17.Text & "-" & prirovexD27.Text & "-" & prirovexD37.Text
            mmtemp = mmtemp & "-" & prirovexM18.Text & "-" & prirovexM28.Text & "-" & prirovexM38.Text & "-" & prirovexD18.Text & "-" & prirovexD28.Text & "-" & prirovexD38.Text
        End If
        ' A fresh connExecute is created for each save. sqlStr must be set on it before
        ' cmdConnection and the parameter calls.
        cExecute = New connExecute
        cmdsqlStr = ""

        ' Picks extra SET columns that are added after BreakOT. The Ifs run in order and each
        ' assignment replaces the last one. With Type_CaseProgram=1 and TypeProcess=256, only "
        ' ,CK_ViCountShift=? " is left.
        If M_Declared.LoginTime.Type_CaseProgram = 1 Then
            cmdsqlStr = " ,ShiftCase=? ,CK_ViCountShift=? "
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            cmdsqlStr = " ,ShiftCase=? "
        End If
        If M_Declared.LoginTime.TypeProcess = 256 Then
            cmdsqlStr = " ,CK_ViCountShift=? "
        End If

        ' The base list has 70 placeholders, and the extra clause is spliced in just before WHERE.
        ' Because ? markers are matched by position, the order of the first-time parameter adds
        ' below must match this column order exactly. A new column needs its value added at the
        ' same place.
        cmdsqlStr = " Update  TAM_Shift set ID_Company=?, Shift_Code=?, Shift_Name=?," _
                & " Shift_Type=?,SinceIn=?, TimeIn=?, SinceLate=?, TimeBreak_S=?," _
                & " Ck_BeforceTimebreak=?, TimeBreak_E=?, Ck_LateTimeBreak=?," _
                & "   Total_break=?, " _
                 & "TimeOut=?, Time_to_Shift=?, OT_1=?, OT_2=?, OT_3=?, OT_4=?, " _
                & "OT_5=?, OT_6=?, OT_7=?, OT_8=?, CkLate_N=?, CkBeforce_N=?, N_FoodD=?, " _
                & "N_FoodM=?, N_ShiftD=?,N_ShiftM=? , ckLate_OT=?, ckBeforce_OT=?, " _
                & "OT_FoodD=?, OT_FoodM=?, OT_ShiftD=?, OT_ShiftM =?, OverOT_Time=?, " _
                & " OverTime_FoodD=?, OverTime_FoodM=?, OverTime_ShiftD=?, OverTime_ShiftM=? , " _
                & "Special_Minute=?, OverTimeSpecialD=?, OverTimeSpecialM=? ,Total_TimeinShift=?,ckCalOTAutoShift=? ,CkMoveLate=?,CkMoveBeforce =? ,ckShiftFood_Leave=?,ckHreal=?,Crotron_Shift =?  ,SH_1=? ,SH_2=?,CK_LimilOTLow=?,TShiftRam=? ,CountShift =?,LateCutShift=?,CanNotRequestOT=? ,splitShift=? ,ckShiftkiTo=? ,LamtanOT=? ,FoodMMthD=?,FoodMMthM=?,LateDelinew1=?,LateDelinew2=? ,LateDelinewBD1=?, LateDelinewBD2=? ,LateDelinew3=? ,CompatrOTBreakToMoney=?  , CkLateOT=?, CKnotPayOT=?, BreakOT=? " & cmdsqlStr & "  Where ID_Shift=" & Val(id)

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        ' The @pN names mirror the placeholder positions. The first call for each name follows the
        ' SET order.
        cExecute.sqlParameter_Value("@p1", "NM", M_Declared.LoginTime.ID_Company)
        cExecute.sqlParameter_Value("@p2", "NV", txt_Shift_Code.Text)
        cExecute.sqlParameter_Value("@p3", "NV", txt_Shift_Name.Text)
        ' Shift_Type stores the rdb_1 choice. The same choice decides whether @p5, @p6, @p7, @p9,
        ' @p11 and @p12 come from the first set of controls or from the alternate time controls.
        cExecute.sqlParameter_Value("@p4", "B", rdb_1.Checked)
        If rdb_1.Checked = True Then
            cExecute.sqlParameter_Value("@p5", "NV", CkTimeString(msk_SinceIn.Text))
        Else
            cExecute.sqlParameter_Value("@p5", "NV", CkTimeString(mskTimeF.Text))
        End If
        If rdb_1.Checked = True Then
            cExecute.sqlParameter_Value("@p6", "NV", CkTimeString(msk_TimeIn.Text))
        Else
            cExecute.sqlParameter_Value("@p6", "NV", CkTimeString(mskTime_countHour.Text))
        End If
        If rdb_1.Checked = True Then
            cExecute.sqlParameter_Value("@p7", "NV", CkTimeString(msk_Sine_Late.Text))
        Else
            cExecute.sqlParameter_Value("@p7", "NV", CkTimeString(mskTimeFin.Text))
        End If
        ' Start of break defaults to msk_TimebreakS.
        cExecute.sqlParameter_Value("@p8", "NV", CkTimeString(msk_TimebreakS.Text))
        ' For these process ids, or E_Tiger database case 5, with rdb_1 unchecked, @p8 is given
        ' again from StartBreak. The empty Then branch keeps the default.
        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 5 Or M_Declared.LoginTime.TypeProcess = 144 Or M_Declared.LoginTime.TypeProcess = 250 Or M_Declared.LoginTime.TypeProcess = 333 Or M_Declared.LoginTime.TypeProcess = 262 Then
            If rdb_1.Checked = True Then
            Else
                cExecute.sqlParameter_Value("@p8", "NV", CkTimeString(StartBreak.Text))
            End If
        End If

        ' Process 352 follows the same StartBreak rule for @p8.
        If M_Declared.LoginTime.TypeProcess = 352 Then
            If rdb_1.Checked = True Then
            Else
                cExecute.sqlParameter_Value("@p8", "NV", CkTimeString(StartBreak.Text))
            End If
        End If
        If rdb_1.Checked = True Then
            cExecute.sqlParameter_Value("@p9", "B", ckb_BeforeTimeBreak.Checked)
        Else
            cExecute.sqlParameter_Value("@p9", "B", ckbTimeFIN.Checked)
        End If
        cExecute.sqlParameter_Value("@p10", "NV", CkTimeString(msk_TimebreakE.Text))
        If rdb_1.Checked = True Then
            cExecute.sqlParameter_Value("@p11", "B", ckb_LateTimeBreak.Checked)
        Else
            cExecute.sqlParameter_Value("@p11", "B", ckbTimeFOut.Checked)
        End If

        If rdb_1.Checked = True Then
            cExecute.sqlParameter_Value("@p12", "NV", CkTimeString(msk_Total_Break.Text))
        Else
            cExecute.sqlParameter_Value("@p12", "NV", CkTimeString(mskTotalTimeF.Text))
        End If
        cExecute.sqlParameter_Value("@p13", "NV", CkTimeString(msk_TimeOut.Text))
        ' Time_to_Shift is passed through Val but sent with type NV.
        cExecute.sqlParameter_Value("@p14", "NV", Val(txt_Time_to_Shift.Text))
        ' @p15 to @p22 each pack one OT band as its start and end times followed by six numbers.
        ' @p15 also carries Str_parameter11, so it holds 8 + 10 = 18 fields, and @p16 carries
        ' mmtemp when that was built.
        cExecute.sqlParameter_Value("@p15", "NV", CkTimeString(msk_Time1S.Text) & "," & CkTimeString(msk_Time1E.Text) & "," & Val(txtM_D1.Text) & "," & Val(txtM_H1.Text) & "," _
                                    & Val(txtM_HD1.Text) & "," & Val(txtD_D1.Text) & "," & Val(txtD_H1.Text) & "," & Val(txtD_HD1.Text) & Str_parameter11)
        cExecute.sqlParameter_Value("@p16", "NV", CkTimeString(msk_Time2S.Text) & "," & CkTimeString(msk_Time2E.Text) & "," & Val(txtM_D2.Text) & "," & Val(txtM_H2.Text) & "," _
                                   & Val(txtM_HD2.Text) & "," & Val(txtD_D2.Text) & "," & Val(txtD_H2.Text) & "," & Val(txtD_HD2.Text) & mmtemp)

        cExecute.sqlParameter_Value("@p17", "NV", CkTimeString(msk_Time3S.Text) & "," & CkTimeString(msk_Time3E.Text) & "," & Val(txtM_D3.Text) & "," & Val(txtM_H3.Text) & "," _
                                   & Val(txtM_HD3.Text) & "," & Val(txtD_D3.Text) & "," & Val(txtD_H3.Text) & "," & Val(txtD_HD3.Text))
        cExecute.sqlParameter_Value("@p18", "NV", CkTimeString(msk_Time4S.Text) & "," & CkTimeString(msk_Time4E.Text) & "," & Val(txtM_D4.Text) & "," & Val(txtM_H4.Text) & "," _
                                   & Val(txtM_HD4.Text) & "," & Val(txtD_D4.Text) & "," & Val(txtD_H4.Text) & "," & Val(txtD_HD4.Text))
        cExecute.sqlParameter_Value("@p19", "NV", CkTimeString(msk_Time5S.Text) & "," & CkTimeString(msk_Time5E.Text) & "," & Val(txtM_D5.Text) & "," & Val(txtM_H5.Text) & "," _
                                  & Val(txtM_HD5.Text) & "," & Val(txtD_D5.Text) & "," & Val(txtD_H5.Text) & "," & Val(txtD_HD5.Text))
        cExecute.sqlParameter_Value("@p20", "NV", CkTimeString(msk_Time6S.Text) & "," & CkTimeString(msk_Time6E.Text) & "," & Val(txtM_D6.Text) & "," & Val(txtM_H6.Text) & "," _
                                   & Val(txtM_HD6.Text) & "," & Val(txtD_D6.Text) & "," & Val(txtD_H6.Text) & "," & Val(txtD_HD6.Text))
        cExecute.sqlParameter_Value("@p21", "NV", CkTimeString(msk_Time7S.Text) & "," & CkTimeString(msk_Time7E.Text) & "," & Val(txtM_D7.Text) & "," & Val(txtM_H7.Text) & "," _
                                   & Val(txtM_HD7.Text) & "," & Val(txtD_D7.Text) & "," & Val(txtD_H7.Text) & "," & Val(txtD_HD7.Text))
        cExecute.sqlParameter_Value("@p22", "NV", CkTimeString(msk_Time8S.Text) & "," & CkTimeString(msk_Time8E.Text) & "," & Val(txtM_D8.Text) & "," & Val(txtM_H8.Text) & "," _
                                   & Val(txtM_HD8.Text) & "," & Val(txtD_D8.Text) & "," & Val(txtD_H8.Text) & "," & Val(txtD_HD8.Text))

        cExecute.sqlParameter_Value("@p23", "B", ckbLate_N.Checked)
        cExecute.sqlParameter_Value("@p24", "B", ckbBeforce_N.Checked)
        ' Money amounts are formatted with the CkDigi format string before being sent as DO. An
        ' empty box formats 0.
        cExecute.sqlParameter_Value("@p25", "DO", Format(Val(txtFoodD.Text), CkDigi))
        cExecute.sqlParameter_Value("@p26", "DO", Format(Val(txtFoodM.Text), CkDigi))
        cExecute.sqlParameter_Value("@p27", "DO", Format(Val(txtShiftD.Text), CkDigi))
        cExecute.sqlParameter_Value("@p28", "DO", Format(Val(txtShiftM.Text), CkDigi))
        cExecute.sqlParameter_Value("@p29", "B", ckbLateOT.Checked)
        cExecute.sqlParameter_Value("@p30", "B", ckbBeforceOT.Checked)
        ' Each food, shift, over-time and special allowance is packed as three Val numbers in D,
        ' H, HD order, for example "0,50,0".
        cExecute.sqlParameter_Value("@p31", "NV", Val(txtD_FoodD.Text) & "," & Val(txtD_FoodH.Text) & "," & Val(txtD_FoodHD.Text))
        cExecute.sqlParameter_Value("@p32", "NV", Val(txtM_FoodD.Text) & "," & Val(txtM_FoodH.Text) & "," & Val(txtM_FoodHD.Text))
        cExecute.sqlParameter_Value("@p33", "NV", Val(txtD_ShiftD.Text) & "," & Val(txtD_ShiftH.Text) & "," & Val(txtD_ShiftHD.Text))
        cExecute.sqlParameter_Value("@p34", "NV", Val(txtM_ShiftD.Text) & "," & Val(txtM_ShiftH.Text) & "," & Val(txtM_ShiftHD.Text))

        ' The over-OT threshold goes in as an integer, and its three allowances follow in @p36 to
        ' @p39.
        cExecute.sqlParameter_Value("@p35", "I", Val(txt_TimeOverOT.Text))
        cExecute.sqlParameter_Value("@p36", "NV", Val(txtD_OverFoodD.Text) & "," & Val(txtD_OverFoodH.Text) & "," & Val(txtD_OverFoodHD.Text))
        cExecute.sqlParameter_Value("@p37", "NV", Val(txtM_OverFoodD.Text) & "," & Val(txtM_OverFoodH.Text) & "," & Val(txtM_OverFoodHD.Text))
        cExecute.sqlParameter_Value("@p38", "NV", Val(txtD_OverShiftD.Text) & "," & Val(txtD_OverShiftH.Text) & "," & Val(txtD_OverShiftHD.Text))
        cExecute.sqlParameter_Value("@p39", "NV", Val(txtM_OverShiftD.Text) & "," & Val(txtM_OverShiftH.Text) & "," & Val(txtM_OverShiftHD.Text))

        cExecute.sqlParameter_Value("@p40", "I", Val(txt_Timespecial.Text))
        cExecute.sqlParameter_Value("@p41", "NV", Val(txtD_SpecialD.Text) & "," & Val(txtD_SpecialH.Text) & "," & Val(txtD_SpecialHD.Text))
        cExecute.sqlParameter_Value("@p42", "NV", Val(txtM_SpecialD.Text) & "," & Val(txtM_SpecialH.Text) & "," & Val(txtM_SpecialHD.Text))
        ' Appending "" keeps a plain string. The masked text is stored unconverted.
        cExecute.sqlParameter_Value("@p43", "NV", Msk_totalTime.Text & "")

        ' The auto-OT flag is written as 1 or 0 with type NV.
        If ckCalOTAutoShift.Checked = True Then
            cExecute.sqlParameter_Value("@p44", "NV", 1)
        Else
            cExecute.sqlParameter_Value("@p44", "NV", 0)
        End If
        ' For process 256, parameter is called on the @p44 name that has already been added, so
        ' the value meant for this slot comes from ckCalOTAutoShiftB. The same pattern is used
        ' below for @p52, @p53 and @p67.
        If M_Declared.LoginTime.TypeProcess = 256 Then
            If ckCalOTAutoShiftB.Checked = True Then
                cExecute.parameter("@p44", 1)
            Else
                cExecute.parameter("@p44", 0)
            End If
        End If
        ' Processes 41 and 105 take both move-late and move-early values from the alternate text
        ' boxes.
        If M_Declared.LoginTime.TypeProcess = 41 Or M_Declared.LoginTime.TypeProcess = 105 Then
            cExecute.sqlParameter_Value("@p45", "NV", txtCkMoveLate2.Text)
            cExecute.sqlParameter_Value("@p46", "NV", txtckMoveBeforce2.Text)
        Else
            cExecute.sqlParameter_Value("@p45", "NV", txtCkMoveLate.Text)
            cExecute.sqlParameter_Value("@p46", "NV", txtckMoveBeforce.Text)
        End If
        ' For these ids, only @p46 is given again from the alternate box, and only when rdb_1 is
        ' unchecked.
        If M_Declared.LoginTime.TypeProcess = 144 Or M_Declared.LoginTime.TypeProcess = 250 Or M_Declared.LoginTime.TypeProcess = 333 Or M_Declared.LoginTime.TypeProcess = 262 Then
            If rdb_1.Checked = True Then
            Else
                cExecute.sqlParameter_Value("@p46", "NV", txtckMoveBeforce2.Text)
            End If
        End If

        If M_Declared.LoginTime.TypeProcess = 352 Then
            If rdb_1.Checked = True Then
            Else
                cExecute.sqlParameter_Value("@p46", "NV", txtckMoveBeforce2.Text)
            End If
        End If
        ' Process 332 does the reverse and gives @p45 again from the alternate box when rdb_1 is
        ' unchecked.
        If M_Declared.LoginTime.TypeProcess = 332 Then
            If rdb_1.Checked = True Then
            Else
                cExecute.sqlParameter_Value("@p45", "NV", txtCkMoveLate2.Text)
            End If
        End If

        cExecute.sqlParameter_Value("@p47", "B", ckShiftFood_Leave.Checked)
        cExecute.sqlParameter_Value("@p48", "B", ckHreal.Checked)
        ' Crotron_Shift packs the six s boxes as raw text, so it always has six fields even when
        ' some are empty.
        cExecute.sqlParameter_Value("@p49", "NV", s1.Text & "," & s2.Text & "," & s3.Text & "," & s4.Text & "," & s5.Text & "," & s6.Text)
        cExecute.sqlParameter_Value("@p50", "NV", SH_1.Text)
        cExecute.sqlParameter_Value("@p51", "NV", SH_2.Text)
        ' Appending "" before Val turns the text into a number, and an empty box gives 0.
        cExecute.sqlParameter_Value("@p52", "NV", Val(CK_LimilOTLow.Text & ""))
        If M_Declared.LoginTime.TypeProcess = 256 Then
            cExecute.parameter("@p52", Val(CK_LimilOTLowB.Text & ""))
        End If
        cExecute.sqlParameter_Value("@p53", "NV", TShiftRam.Text)
        If M_Declared.LoginTime.TypeProcess = 304 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P311_TorneRel Then
            ' For 304 and 311, txtPrineno becomes the first field, which moves TShiftRam to the
            ' second comma-separated field.
            cExecute.parameter("@p53", txtPrineno.Text & "," & TShiftRam.Text)
        End If
        ' CountShift is sent as type F, so fractional counts such as 0.5 are kept.
        cExecute.sqlParameter_Value("@p54", "F", Val(CountShift.Text & ""))
        cExecute.sqlParameter_Value("@p55", "I", Val(LateCutShift.Text & ""))
        cExecute.sqlParameter_Value("@p56", "B", CanNotRequestOT.Checked)
        cExecute.sqlParameter_Value("@p57", "B", cksplitShift.Checked)
        cExecute.sqlParameter_Value("@p58", "B", ckShiftkiTo.Checked)
        ' Only P109 and P268 fill LamtanOT. Fields 3, 6, 7 and 8 are numeric through Val, and the
        ' rest are raw text.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P109_DORLEBEX Or M_Declared.LoginTime.TypeProcess = EmName_VB.P268_RENVIVEX_Endless Then
            cExecute.sqlParameter_Value("@p59", "NV", LamtanOT1.Text & "," & LamtanOT2.Text & "," & Val(LamtanOT3.Text) & "," & LamtanOT4.Text & "," & LamtanOT5.Text & "," & Val(LamtanOT6.Text) & "," & Val(LamtanOT7.Text) & "," & Val(LamtanOT8.Text) & "")
        Else
            ' Seven commas make eight empty fields, so the stored layout keeps the same eight
            ' positions as the filled case.
            cExecute.sqlParameter_Value("@p59", "NV", ",,,,,,,")
        End If
        cExecute.sqlParameter_Value("@p60", "NV", Val(FoodMMthD.Text & ""))
        cExecute.sqlParameter_Value("@p61", "NV", Val(FoodMMthM.Text & ""))
        cExecute.sqlParameter_Value("@p62", "F", Val(LateDelinew1.Text & ""))
        cExecute.sqlParameter_Value("@p63", "F", Val(LateDelinew2.Text & ""))
        cExecute.sqlParameter_Value("@p64", "F", Val(LateDelinewBD1.Text & ""))
        cExecute.sqlParameter_Value("@p65", "F", Val(LateDelinewBD2.Text & ""))
        cExecute.sqlParameter_Value("@p66", "F", Val(LateDelinew3.Text & ""))
        ' CompatrOTBreakToMoney gets six trimmed fields for these ids. Otherwise five commas store
        ' six empty fields.
        If M_Declared.LoginTime.TypeProcess = 26 Or M_Declared.LoginTime.TypeProcess = 322 Or M_Declared.LoginTime.TypeProcess = 219 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P231_ForEdit Then
            cExecute.sqlParameter_Value("@p67", "NV", Compart1.Text.Trim & "," & Compart2.Text.Trim & "," & Compart3.Text.Trim & "," & Compart4.Text.Trim & "," & Compart5.Text.Trim & "," & Compart6.Text.Trim)
        Else
            cExecute.sqlParameter_Value("@p67", "NV", ",,,,,")
        End If
        ' The process-specific layouts below are set after the default @p67, so for their ids they
        ' decide what is stored. Process 245 packs sixteen ark fields.
        If M_Declared.LoginTime.TypeProcess = 245 Then

            cExecute.parameter("@p67", ark1.Text.Trim & "," & ark2.Text.Trim & "," & ark3.Text.Trim & "," & ark4.Text.Trim & "," & ark5.Text.Trim & "," & ark6.Text.Trim & "," _
                               & ark7.Text.Trim & "," & ark8.Text.Trim & "," & ark9.Text.Trim & "," & ark10.Text.Trim & "," _
                               & ark11.Text.Trim & "," & ark12.Text.Trim & "," & ark13.Text.Trim & "," & ark14.Text.Trim & "," & ark15.Text.Trim & "," & ark16.Text.Trim)
        End If
        ' Process 256 reuses @p67 for three low-OT limit values.
        If M_Declared.LoginTime.TypeProcess = 256 Then
            cExecute.parameter("@p67", CK_LimilOTLowA.Text.Trim & "," & LimitOTA.Text.Trim & "," & LimitOTB.Text.Trim)
        End If
        ' Each case writes its own field count into @p67: 16 for 295, 2 for 138, 6 for P176 and 4
        ' for 276.
        Select Case M_Declared.LoginTime.TypeProcess
            Case 295
                cExecute.parameter("@p67", TSN1.Text.Trim & "," & TSN2.Text.Trim & "," & TSN3.Text.Trim & "," & TSN4.Text.Trim & "," & TSN5.Text.Trim & "," & TSN6.Text.Trim _
                                & "," & TFN1.Text.Trim & "," & TFN2.Text.Trim & "," & TFN3.Text.Trim & "," & TFN4.Text.Trim & "," & TFN5.Text.Trim & "," & TFN6.Text.Trim _
                                  & "," & TFN7.Text.Trim & "," & TFN8.Text.Trim & "," & TFN9.Text.Trim & "," & TFN10.Text.Trim)

            Case 138
                cExecute.parameter("@p67", Bcar1.Text.Trim & "," & Bcar2.Text.Trim)
            Case EmName_VB.P176_dranobex
                cExecute.parameter("@p67", Mcar1.Text.Trim & "," & Mcar2.Text.Trim & "," & Mcar3.Text.Trim & "," & Mcar4.Text.Trim & "," & Mcar5.Text.Trim & "," & Mcar6.Text.Trim)
            Case 276
                cExecute.parameter("@p67", txtV1.Text.Trim & "," & txtV2.Text.Trim & "," & txtV3.Text.Trim & "," & txtV4.Text.Trim)
            Case Else
        End Select

        ' The OT flags are sent as 1 or 0 with type B.
        If CkLateOT.Checked = True Then
            cExecute.sqlParameter_Value("@p68", "B", 1)
        Else
            cExecute.sqlParameter_Value("@p68", "B", 0)
        End If
        If CKnotPayOT.Checked = True Then
            cExecute.sqlParameter_Value("@p69", "B", 1)
        Else
            cExecute.sqlParameter_Value("@p69", "B", 0)
        End If
        ' BreakOT is Val-converted but sent as NV.
        cExecute.sqlParameter_Value("@p70", "NV", Val(BreakOT.Text & ""))
        ' This condition mirrors the clause chosen above. Two extra values are bound only when
        ' Type_CaseProgram=1 has left both ShiftCase and CK_ViCountShift in the SQL, that is when
        ' neither P176 nor 256 replaced the clause.
        If M_Declared.LoginTime.Type_CaseProgram = 1 AndAlso M_Declared.LoginTime.TypeProcess <> EmName_VB.P176_dranobex AndAlso M_Declared.LoginTime.TypeProcess <> 256 Then

            ' An empty mccDayorNight stores ShiftCase as 1. Otherwise its Value is used.
            If mccDayorNight.Text.Trim = "" Then
                cExecute.sqlParameter_Value("@p71", "I", 1)
            Else
                cExecute.sqlParameter_Value("@p71", "I", mccDayorNight.Value)
            End If
            cExecute.sqlParameter_Value("@p72", "B", CK_ViCountShift.Checked)
        End If
        ' With P176 the clause holds only ShiftCase, so only @p71 is bound here, using the same
        ' rule for an empty box.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then

            If mccDayorNight.Text.Trim = "" Then
                cExecute.sqlParameter_Value("@p71", "I", 1)
            Else
                cExecute.sqlParameter_Value("@p71", "I", mccDayorNight.Value)
            End If
        End If
        ' With 256 the clause holds only CK_ViCountShift, so @p71 carries the ckCalOTAutoShiftA
        ' check state.
        If M_Declared.LoginTime.TypeProcess = 256 Then

            cExecute.sqlParameter_Value("@p71", "B", ckCalOTAutoShiftA.Checked)

        End If
        ' This second Select runs after all other @p67 assignments. For 321, 325, 338 and 64 its
        ' value is therefore the one in place at execution: 2, 1, 10 and 1 fields respectively.
        Select Case M_Declared.LoginTime.TypeProcess
            Case EmName_VB.P321_Nortalor
                cExecute.parameter("@p67", Auto_1.Text.Trim & "," & Auto_2.Text.Trim)
            Case 325
                cExecute.parameter("@p67", Auto_1.Text.Trim)
            Case 338
                cExecute.parameter("@p67", TxtS11.Text.Trim & "," & TxtS12.Text.Trim & "," & TxtS13.Text.Trim & "," & TxtS21.Text.Trim & "," & TxtS22.Text.Trim & "," & TxtS23.Text.Trim _
                                            & "," & TxtSF1.Text.Trim & "," & TxtSF2.Text.Trim & "," & TxtSF3.Text.Trim & "," & TxtSF4.Text.Trim)
            Case 64
                cExecute.parameter("@p67", Auto_1.Text.Trim)
            Case Else
        End Select
        ' The UPDATE runs once, with every bound parameter in positional order.
        cExecute.ExecuteNonQuery()
    End Function
End Class
