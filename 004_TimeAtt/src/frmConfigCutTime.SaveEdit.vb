' Saves the settings shown on this form into one TAM_CutTime row, picked by ID_CutTime, by running
' eight UPDATE statements in a row, plus a ninth when LoginTime.TypeProcess matches the process
' enum member. All of them go through a single connExecute helper. Checkbox and radio states go in
' as Boolean values, single number boxes go through Val, and each multi-box setting is joined into
' one comma-separated string per column. Every statement follows the same sequence on the shared
' cExecute object: set sqlStr, call cmdConnection, bind @p1 upward in the order of the ?
' placeholders, then ExecuteNonQuery. Each UPDATE rewrites only the columns it names, so a column
' left out of every statement keeps the value it already had in the row.
Partial Public Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

    Function Data_SaveEdit(ByVal id As String) As Boolean
        'table config time
        cExecute = New connExecute("")
        '@p1 Ck_FirstLate,@p2 ckOverLateTime,@p3 OverLateTime,@p4 CkLate_To_Abs,@p5 Late_absHour,@p6 ck_NoCountLate,
        '@p7 ck_CutLateD ,@p8 CutLate1_D ,@p9 CutLate2_D, @p10 CutLate3_D, @p11 CutLate4_D, @p12 CutLate5_D, @p13 CutLate6_D, 
        '@p14 CutLate7_D, @p15 CutLate8_D, @p16 Ck_CutLateP, @p17 CutLate1_P, @p18 CutLate2_P, @p19 CutLate3_P, @p20 CutLate4_P, 
        '@p21 CutLate5_P, @p22 CutLate6_P, @p23 CutLate7_P, @p24 CutLate8_P ,@p25 CkCountLate_P, @p26 Cklate_TimeorMoney , 
        '@p27 CountLate1_P, @p28 CountLate2_P, @p29 CountLate3_P, @p30 CountLate4_P,@p31 CountLate5_P, @p32 CountLate6_P, 
        '@p33 CountLate7_P, @p34 CountLate8_P, @p35CkLateToPayroll,@p36 ck_CutLate,@p37 ck_CutBeforce ,@p38 ck_SumBreakLate ,@p39 OverLateTimeM
        cmdsqlStr = " Update  TAM_CutTime set    Ck_FirstLate=?, ckOverLateTime=?, OverLateTime=?, CkLate_To_Abs=?, Late_absHour=?, ck_NoCountLate=? " & _
                    " ,ck_CutLateD=?,CutLate1_D=? , CutLate2_D=?, CutLate3_D=?,  CutLate4_D=?, CutLate5_D=?, CutLate6_D=?, CutLate7_D=?, CutLate8_D=? " & _
                    " ,Ck_CutLateP=?,CutLate1_P=? , CutLate2_P=?, CutLate3_P=?, CutLate4_P=?, CutLate5_P=?, CutLate6_P=?, CutLate7_P=?, CutLate8_P=? " & _
                    " ,CkCountLate_P=?, Cklate_TimeorMoney=?  , CountLate1_P=?, CountLate2_P=?, CountLate3_P=?, CountLate4_P=?,CountLate5_P=?, CountLate6_P=?, CountLate7_P=?, CountLate8_P=? " & _
                    " ,CkLateToPayroll=?,ck_CutLate=?,ck_CutBeforce=? ,ck_SumBreakLate =? , OverLateTimeM =?  " & _
                    " Where  ID_CutTime=" & Val(id)
        ' The first statement holds the Late settings, with 39 ? placeholders. These markers carry
        ' no names in the SQL text, so @p1 to @p39 must be bound in exactly the order the columns
        ' appear in the SET list.
        cExecute.sqlStr = cmdsqlStr
        ' cmdConnection is called after sqlStr is set and before any parameter is added; every
        ' block in this method keeps that order.
        cExecute.cmdConnection()
        cExecute.sqlParameter("B;B;I;B;I;B;B;NV;NV;NV;NV;NV;NV;NV;NV;B;NV;NV;NV;NV;NV;NV;NV;NV;B;B;NV;NV;NV;NV;NV;NV;NV;NV;B;B;B;B;I") ' NV

        ' Checkbox and radio states are passed as Boolean values, matching the B codes in the type
        ' list.
        cExecute.parameter("@p1", (ckb_ckFirstLate.Checked)) ' 'ck_FirstLate
        cExecute.parameter("@p2", (ckb_ckOverLateTime.Checked)) 'ckOverLateTime
        ' Val reads the leading number of the text: "15" gives 15, "15 min" gives 15, and an empty
        ' or non-numeric box gives 0, so a blank field saves 0 instead of failing.
        cExecute.parameter("@p3", Val(txt_OverLateTime.Text)) 'OverLateTime
        cExecute.parameter("@p4", (rdb_ckLate_To_Abs.Checked)) 'CkLate_To_Abs
        cExecute.parameter("@p5", Val(txt_Late_absHour.Text)) 'Late_absHour
        cExecute.parameter("@p6", ckb_ck_NoCountLate.Checked) 'ck_NoCountLate
        cExecute.parameter("@p7", rdb_ck_CutLateD.Checked)
        ' Each CutLate row is three text boxes joined into one string: boxes "10", "30" and ""
        ' give "10,30,". Both commas are written even when every box is empty (",,"). The stored
        ' value therefore splits into three fields as long as no box itself contains a comma.
        cExecute.parameter("@p8", Trim(txtCutLate1_D1.Text) & "," & Trim(txtCutLate1_D2.Text) & "," & Trim(txtCutLate1_D3.Text)) 'CutLate1_D
        cExecute.parameter("@p9", Trim(txtCutLate2_D1.Text) & "," & Trim(txtCutLate2_D2.Text) & "," & Trim(txtCutLate2_D3.Text)) 'CutLate2_D
        cExecute.parameter("@p10", Trim(txtCutLate3_D1.Text) & "," & Trim(txtCutLate3_D2.Text) & "," & Trim(txtCutLate3_D3.Text)) 'CutLate3_D
        cExecute.parameter("@p11", Trim(txtCutLate4_D1.Text) & "," & Trim(txtCutLate4_D2.Text) & "," & Trim(txtCutLate4_D3.Text)) 'CutLate4_D
        cExecute.parameter("@p12", Trim(txtCutLate5_D1.Text) & "," & Trim(txtCutLate5_D2.Text) & "," & Trim(txtCutLate5_D3.Text)) 'CutLate5_D
        cExecute.parameter("@p13", Trim(txtCutLate6_D1.Text) & "," & Trim(txtCutLate6_D2.Text) & "," & Trim(txtCutLate6_D3.Text)) 'CutLate6_D
        cExecute.parameter("@p14", Trim(txtCutLate7_D1.Text) & "," & Trim(txtCutLate7_D2.Text) & "," & Trim(txtCutLate7_D3.Text)) 'CutLate7_D
        cExecute.parameter("@p15", Trim(txtCutLate8_D1.Text) & "," & Trim(txtCutLate8_D2.Text) & "," & Trim(txtCutLate8_D3.Text)) 'CutLate8_D
        ' @p16 opens the P group, which fills CutLate1_P to CutLate8_P with the same three-field
        ' join from the txtCutLate*_P boxes.
        cExecute.parameter("@p16", rdb_ck_CutLateP.Checked)
        cExecute.parameter("@p17", Trim(txtCutLate1_P1.Text) & "," & Trim(txtCutLate1_P2.Text) & "," & Trim(txtCutLate1_P3.Text)) 'CutLate1_P
        cExecute.parameter("@p18", Trim(txtCutLate2_P1.Text) & "," & Trim(txtCutLate2_P2.Text) & "," & Trim(txtCutLate2_P3.Text)) 'CutLate2_P
        cExecute.parameter("@p19", Trim(txtCutLate3_P1.Text) & "," & Trim(txtCutLate3_P2.Text) & "," & Trim(txtCutLate3_P3.Text)) 'CutLate3_P
        cExecute.parameter("@p20", Trim(txtCutLate4_P1.Text) & "," & Trim(txtCutLate4_P2.Text) & "," & Trim(txtCutLate4_P3.Text)) 'CutLate4_P
        cExecute.parameter("@p21", Trim(txtCutLate5_P1.Text) & "," & Trim(txtCutLate5_P2.Text) & "," & Trim(txtCutLate5_P3.Text)) 'CutLate5_P
        cExecute.parameter("@p22", Trim(txtCutLate6_P1.Text) & "," & Trim(txtCutLate6_P2.Text) & "," & Trim(txtCutLate6_P3.Text)) 'CutLate6_P
        cExecute.parameter("@p23", Trim(txtCutLate7_P1.Text) & "," & Trim(txtCutLate7_P2.Text) & "," & Trim(txtCutLate7_P3.Text)) 'CutLate7_P
        cExecute.parameter("@p24", Trim(txtCutLate8_P1.Text) & "," & Trim(txtCutLate8_P2.Text) & "," & Trim(txtCutLate8_P3.Text)) 'CutLate8_P
        cExecute.parameter("@p25", ckbCountLateP.Checked) '  CkCountLate_P
        cExecute.parameter("@p26", rdbLate_TimeorMoney.Checked) ' Cklate_TimeorMoney
        ' CountLate1_P to CountLate8_P are joined the same way, after the two Booleans @p25 and
        ' @p26.
        cExecute.parameter("@p27", Trim(txtCountLate1_P1.Text) & "," & Trim(txtCountLate1_P2.Text) & "," & Trim(txtCountLate1_P3.Text)) 'CountLate1_P
        cExecute.parameter("@p28", Trim(txtCountLate2_P1.Text) & "," & Trim(txtCountLate2_P2.Text) & "," & Trim(txtCountLate2_P3.Text)) 'CountLate2_P
        cExecute.parameter("@p29", Trim(txtCountLate3_P1.Text) & "," & Trim(txtCountLate3_P2.Text) & "," & Trim(txtCountLate3_P3.Text)) 'CountLate3_P
        cExecute.parameter("@p30", Trim(txtCountLate4_P1.Text) & "," & Trim(txtCountLate4_P2.Text) & "," & Trim(txtCountLate4_P3.Text)) 'CountLate4_P
        cExecute.parameter("@p31", Trim(txtCountLate5_P1.Text) & "," & Trim(txtCountLate5_P2.Text) & "," & Trim(txtCountLate5_P3.Text)) 'CountLate5_P
        cExecute.parameter("@p32", Trim(txtCountLate6_P1.Text) & "," & Trim(txtCountLate6_P2.Text) & "," & Trim(txtCountLate6_P3.Text)) 'CountLate6_P
        cExecute.parameter("@p33", Trim(txtCountLate7_P1.Text) & "," & Trim(txtCountLate7_P2.Text) & "," & Trim(txtCountLate7_P3.Text)) 'CountLate7_P
        cExecute.parameter("@p34", Trim(txtCountLate8_P1.Text) & "," & Trim(txtCountLate8_P2.Text) & "," & Trim(txtCountLate8_P3.Text)) 'CountLate8_P
        ' The If/Else binds exactly ck_LateToPayroll.Checked; passing Checked directly, as for
        ' @p36 and @p37, would bind the same value.
        If ck_LateToPayroll.Checked = True Then
            cExecute.parameter("@p35", True)
        Else
            cExecute.parameter("@p35", False)
        End If
        cExecute.parameter("@p36", ckb_ck_CUTLate.Checked) '  ck_CutLate
        cExecute.parameter("@p37", ckb_CK_CUTBeforce.Checked) ' ck_CutBeforce
        If ck_SumBreakLate.Checked = True Then
            cExecute.parameter("@p38", True)
        Else
            cExecute.parameter("@p38", False)
        End If
        ' Only this conversion is guarded. If reading txt_OverLateTimeM or converting its text
        ' throws, 0 is bound for @p39, so the first statement still runs with all 39 parameters.
        Try
            cExecute.parameter("@p39", Val(txt_OverLateTimeM.Text))
        Catch ex As Exception
            cExecute.parameter("@p39", 0)
        End Try

        ' Runs the first statement; it must be executed here, before sqlStr is replaced by the
        ' next statement's text.
        cExecute.ExecuteNonQuery()

        ' beforce
        cmdsqlStr = " Update  TAM_CutTime set  ckOverBeforce=?, OverBeforce=?, ckBeforce_To_Abs=?, Beforce_AbsHour=?, ck_NoCountBeforce=? " & _
                    "  ,ck_CutBeforceD=?, CutBeforce1_D=?, CutBeforce2_D=?, CutBeforce3_D=?, CutBeforce4_D=?, CutBeforce5_D=?, CutBeforce6_D=?, CutBeforce7_D=?, " & _
                    " CutBeforce8_D=? " & _
                    "  ,Ck_CutBeforceP=?, CutBeforce1_P=?, CutBeforce2_P=?, CutBeforce3_P=?, CutBeforce4_P=?, CutBeforce5_P=?, CutBeforce6_P=?, CutBeforce7_P=?, CutBeforce8_P=? " & _
                    " ,ckCountBeforceP=?, ckBeforce_TimeorMoney=?, CountBeforce1_P=?, CountBeforce2_P=?, CountBeforce3_P=?, CountBeforce4_P=?, CountBeforce5_P=?, CountBeforce6_P=?, CountBeforce7_P=?, CountBeforce8_P=? " & _
                    " , Ck_CutOT=?, Ck_CutAllTimeOT=?, CutOT1_D=?, CutOT2_D=?, CutOT3_D=?, CutOT4_D=?, CutOT5_D=?, CutOT6_D=?, CutOT7_D=?, CutOT8_D=? " & _
                    "  ,CkBeforceToPayroll=?,ck_ProcessOTAll=?  , CutOT9_D=?, CutOT10_D=?, CutOT11_D=?, CutOT12_D=? " & _
                    " Where  ID_CutTime=" & Val(id)
        ' The second statement holds the Beforce settings and the CutOT_D rows, 49 placeholders in
        ' total, again bound strictly by position.
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()

        cExecute.sqlParameter("B;I;B;I;B;B;NV;NV;NV;NV;NV;NV;NV;NV;B;NV;NV;NV;NV;NV;NV;NV;NV;B;B;NV;NV;NV;NV;NV;NV;NV;NV;B;B;NV;NV;NV;NV;NV;NV;NV;NV;B;B;NV;NV;NV;NV ")
        cExecute.parameter("@p1", (ckbOverBeforce.Checked)) ' ckOverBeforce
        cExecute.parameter("@p2", Val(txtOverBeforceTime.Text)) 'OverBeforce
        cExecute.parameter("@p3", (rdb_CkBeforce_To_Abs.Checked)) 'ckBeforce_To_Abs
        cExecute.parameter("@p4", Val(txt_Beforce_AbsHour.Text)) 'Beforce_AbsHour
        cExecute.parameter("@p5", ckb_NoCountBeforce.Checked) 'ck_NoCountBeforce
        cExecute.parameter("@p6", rdb_ck_CutbeforceD.Checked) 'ck_CutBeforceD

        ' The Beforce D rows, the P rows and the Count rows repeat the three-field trimmed join.
        ' Their box prefixes differ (txt_Cut_Beforce, txt_CutBeforce and txt_Countbeforce), so a
        ' renamed control must be matched by its exact name here.
        cExecute.parameter("@p7", Trim(txt_Cut_Beforce1_D1.Text) & "," & Trim(txt_Cut_Beforce1_D2.Text) & "," & Trim(txt_Cut_Beforce1_D3.Text)) 'CutBeforce1_D
        cExecute.parameter("@p8", Trim(txt_Cut_Beforce2_D1.Text) & "," & Trim(txt_Cut_Beforce2_D2.Text) & "," & Trim(txt_Cut_Beforce2_D3.Text)) 'CutBeforce2_D
        cExecute.parameter("@p9", Trim(txt_Cut_Beforce3_D1.Text) & "," & Trim(txt_Cut_Beforce3_D2.Text) & "," & Trim(txt_Cut_Beforce3_D3.Text)) 'CutBeforce3_D
        cExecute.parameter("@p10", Trim(txt_Cut_Beforce4_D1.Text) & "," & Trim(txt_Cut_Beforce4_D2.Text) & "," & Trim(txt_Cut_Beforce4_D3.Text)) 'CutBeforce4_D
        cExecute.parameter("@p11", Trim(txt_Cut_Beforce5_D1.Text) & "," & Trim(txt_Cut_Beforce5_D2.Text) & "," & Trim(txt_Cut_Beforce5_D3.Text)) 'CutBeforce5_D
        cExecute.parameter("@p12", Trim(txt_Cut_Beforce6_D1.Text) & "," & Trim(txt_Cut_Beforce6_D2.Text) & "," & Trim(txt_Cut_Beforce6_D3.Text)) 'CutBeforce6_D
        cExecute.parameter("@p13", Trim(txt_Cut_Beforce7_D1.Text) & "," & Trim(txt_Cut_Beforce7_D2.Text) & "," & Trim(txt_Cut_Beforce7_D3.Text)) 'CutBeforce7_D
        cExecute.parameter("@p14", Trim(txt_Cut_Beforce8_D1.Text) & "," & Trim(txt_Cut_Beforce8_D2.Text) & "," & Trim(txt_Cut_Beforce8_D3.Text)) 'CutBeforce8_D
        cExecute.parameter("@p15", rdbCk_CutBeforceP.Checked)
        cExecute.parameter("@p16", Trim(txt_CutBeforce1_P1.Text) & "," & Trim(txt_CutBeforce1_P2.Text) & "," & Trim(txt_CutBeforce1_P3.Text)) 'CutBeforce1_P
        cExecute.parameter("@p17", Trim(txt_CutBeforce2_P1.Text) & "," & Trim(txt_CutBeforce2_P2.Text) & "," & Trim(txt_CutBeforce2_P3.Text)) 'CutBeforce2_P
        cExecute.parameter("@p18", Trim(txt_CutBeforce3_P1.Text) & "," & Trim(txt_CutBeforce3_P2.Text) & "," & Trim(txt_CutBeforce3_P3.Text)) 'CutBeforce3_P
        cExecute.parameter("@p19", Trim(txt_CutBeforce4_P1.Text) & "," & Trim(txt_CutBeforce4_P2.Text) & "," & Trim(txt_CutBeforce4_P3.Text)) 'CutBeforce4_P
        cExecute.parameter("@p20", Trim(txt_CutBeforce5_P1.Text) & "," & Trim(txt_CutBeforce5_P2.Text) & "," & Trim(txt_CutBeforce5_P3.Text)) 'CutBeforce5_P
        cExecute.parameter("@p21", Trim(txt_CutBeforce6_P1.Text) & "," & Trim(txt_CutBeforce6_P2.Text) & "," & Trim(txt_CutBeforce6_P3.Text)) 'CutBeforce6_P
        cExecute.parameter("@p22", Trim(txt_CutBeforce7_P1.Text) & "," & Trim(txt_CutBeforce7_P2.Text) & "," & Trim(txt_CutBeforce7_P3.Text)) 'CutBeforce7_P
        cExecute.parameter("@p23", Trim(txt_CutBeforce8_P1.Text) & "," & Trim(txt_CutBeforce8_P2.Text) & "," & Trim(txt_CutBeforce8_P3.Text)) 'CutBeforce8_P
        cExecute.parameter("@p24", ckb_ckCountBeforceP.Checked) '  ckCountBeforceP
        cExecute.parameter("@p25", rdb_Ckbforce_TimeorMoney.Checked) '  ckBeforce_TimeorMoney
        cExecute.parameter("@p26", Trim(txt_Countbeforce1_P1.Text) & "," & Trim(txt_Countbeforce1_P2.Text) & "," & Trim(txt_Countbeforce1_P3.Text)) 'CountBeforce1_P
        cExecute.parameter("@p27", Trim(txt_Countbeforce2_P1.Text) & "," & Trim(txt_Countbeforce2_P2.Text) & "," & Trim(txt_Countbeforce2_P3.Text)) 'CountBeforce2_P
        cExecute.parameter("@p28", Trim(txt_Countbeforce3_P1.Text) & "," & Trim(txt_Countbeforce3_P2.Text) & "," & Trim(txt_Countbeforce3_P3.Text)) 'CountBeforce3_P
        cExecute.parameter("@p29", Trim(txt_Countbeforce4_P1.Text) & "," & Trim(txt_Countbeforce4_P2.Text) & "," & Trim(txt_Countbeforce4_P3.Text)) 'CountBeforce4_P
        cExecute.parameter("@p30", Trim(txt_Countbeforce5_P1.Text) & "," & Trim(txt_Countbeforce5_P2.Text) & "," & Trim(txt_Countbeforce5_P3.Text)) 'CountBeforce5_P
        cExecute.parameter("@p31", Trim(txt_Countbeforce6_P1.Text) & "," & Trim(txt_Countbeforce6_P2.Text) & "," & Trim(txt_Countbeforce6_P3.Text)) 'CountBeforce6_P
        cExecute.parameter("@p32", Trim(txt_Countbeforce7_P1.Text) & "," & Trim(txt_Countbeforce7_P2.Text) & "," & Trim(txt_Countbeforce7_P3.Text)) 'CountBeforce7_P
        cExecute.parameter("@p33", Trim(txt_Countbeforce8_P1.Text) & "," & Trim(txt_Countbeforce8_P2.Text) & "," & Trim(txt_Countbeforce8_P3.Text)) 'CountBeforce8_P

        cExecute.parameter("@p34", ckb_ck_CutOT.Checked) ' Ck_CutOT
        cExecute.parameter("@p35", rdb_Ck_CutAllTimeOT.Checked) ' Ck_CutAllTimeOT
        ' CutOT1_D is the only CutOT row with a fourth field, txtOTOver, appended after its three
        ' boxes. Boxes "1", "2", "0.5" and "3" give "1,2,0.5,3", while CutOT2_D to CutOT12_D hold
        ' three fields each.
        cExecute.parameter("@p36", Trim(txt_CutOT1_D1.Text) & "," & Trim(txt_CutOT1_D2.Text) & "," & Trim(txt_CutOT1_D3.Text) & "," & Trim(txtOTOver.Text)) 'CutOT1_D
        cExecute.parameter("@p37", Trim(txt_CutOT2_D1.Text) & "," & Trim(txt_CutOT2_D2.Text) & "," & Trim(txt_CutOT2_D3.Text)) 'CutOT2_D
        cExecute.parameter("@p38", Trim(txt_CutOT3_D1.Text) & "," & Trim(txt_CutOT3_D2.Text) & "," & Trim(txt_CutOT3_D3.Text)) 'CutOT3_D
        cExecute.parameter("@p39", Trim(txt_CutOT4_D1.Text) & "," & Trim(txt_CutOT4_D2.Text) & "," & Trim(txt_CutOT4_D3.Text)) 'CutOT4_D
        cExecute.parameter("@p40", Trim(txt_CutOT5_D1.Text) & "," & Trim(txt_CutOT5_D2.Text) & "," & Trim(txt_CutOT5_D3.Text)) 'CutOT5_D
        cExecute.parameter("@p41", Trim(txt_CutOT6_D1.Text) & "," & Trim(txt_CutOT6_D2.Text) & "," & Trim(txt_CutOT6_D3.Text)) 'CutOT6_D
        cExecute.parameter("@p42", Trim(txt_CutOT7_D1.Text) & "," & Trim(txt_CutOT7_D2.Text) & "," & Trim(txt_CutOT7_D3.Text)) 'CutOT7_D
        cExecute.parameter("@p43", Trim(txt_CutOT8_D1.Text) & "," & Trim(txt_CutOT8_D2.Text) & "," & Trim(txt_CutOT8_D3.Text)) 'CutOT8_D
        ' @p44 and @p45 take the checkbox states through If/Else; the bound value equals Checked
        ' in both branches.
        If ck_BeforceToPayroll.Checked = True Then
            cExecute.parameter("@p44", True)
        Else
            cExecute.parameter("@p44", False)
        End If
        If ck_ProcessOTAll.Checked = True Then
            cExecute.parameter("@p45", True)
        Else
            cExecute.parameter("@p45", False)
        End If
        ' ngay 16/12
        cExecute.parameter("@p46", Trim(txt_CutOT9_D1.Text) & "," & Trim(txt_CutOT9_D2.Text) & "," & Trim(txt_CutOT9_D3.Text)) ' cutot9
        ' @p46 to @p49 fill CutOT9_D to CutOT12_D. They come after the two Booleans because those
        ' columns are the last four in the SET list, even though they continue the CutOT rows.
        cExecute.parameter("@p47", Trim(txt_CutOT10_D1.Text) & "," & Trim(txt_CutOT10_D2.Text) & "," & Trim(txt_CutOT10_D3.Text)) ' cutot10
        cExecute.parameter("@p48", Trim(txt_CutOT11_D1.Text) & "," & Trim(txt_CutOT11_D2.Text) & "," & Trim(txt_CutOT11_D3.Text)) ' cutot11
        cExecute.parameter("@p49", Trim(txt_CutOT12_D1.Text) & "," & Trim(txt_CutOT12_D2.Text) & "," & Trim(txt_CutOT12_D3.Text)) ' cutot12
        cExecute.ExecuteNonQuery()
        ' ngày 25/12/2010
        cmdsqlStr = " Update  TAM_CutTime set     Ck_CutAllTimeOTP=?, CutOT1_P=?, CutOT2_P=?, CutOT3_P=?, CutOT4_P=?, CutOT5_P=?, CutOT6_P=?, CutOT7_P=?, CutOT8_P=? " & _
                     " , CutOT9_P=?, CutOT10_P=?, CutOT11_P=?, CutOT12_P=? " & _
                    " ,ck_Late_All_Beforce=?  " & _
                  " Where  ID_CutTime=" & Val(id)
        ' The third statement stores the P variant of the twelve CutOT rows plus
        ' ck_Late_All_Beforce, 14 placeholders.
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        ' From here on parameters are added with sqlParameter_Value, which takes name, type code
        ' and value in one call, so no separate type list is built.
        If rdb_Ck_CutAllTimeOTP.Checked = True Then
            cExecute.sqlParameter_Value("@p1", "B", True)
        Else
            cExecute.sqlParameter_Value("@p1", "B", False)
        End If
        ' CutOT1_P has three fields only; unlike CutOT1_D it gets no txtOTOver value.
        cExecute.sqlParameter_Value("@p2", "NV", Trim(txt_CutOT1_P1.Text) & "," & Trim(txt_CutOT1_P2.Text) & "," & Trim(txt_CutOT1_P3.Text))
        cExecute.sqlParameter_Value("@p3", "NV", Trim(txt_CutOT2_P1.Text) & "," & Trim(txt_CutOT2_P2.Text) & "," & Trim(txt_CutOT2_P3.Text))
        cExecute.sqlParameter_Value("@p4", "NV", Trim(txt_CutOT3_P1.Text) & "," & Trim(txt_CutOT3_P2.Text) & "," & Trim(txt_CutOT3_P3.Text))
        cExecute.sqlParameter_Value("@p5", "NV", Trim(txt_CutOT4_P1.Text) & "," & Trim(txt_CutOT4_P2.Text) & "," & Trim(txt_CutOT4_P3.Text))
        cExecute.sqlParameter_Value("@p6", "NV", Trim(txt_CutOT5_P1.Text) & "," & Trim(txt_CutOT5_P2.Text) & "," & Trim(txt_CutOT5_P3.Text))
        cExecute.sqlParameter_Value("@p7", "NV", Trim(txt_CutOT6_P1.Text) & "," & Trim(txt_CutOT6_P2.Text) & "," & Trim(txt_CutOT6_P3.Text))
        cExecute.sqlParameter_Value("@p8", "NV", Trim(txt_CutOT7_P1.Text) & "," & Trim(txt_CutOT7_P2.Text) & "," & Trim(txt_CutOT7_P3.Text))
        cExecute.sqlParameter_Value("@p9", "NV", Trim(txt_CutOT8_P1.Text) & "," & Trim(txt_CutOT8_P2.Text) & "," & Trim(txt_CutOT8_P3.Text))

        ' 16/12
        cExecute.sqlParameter_Value("@p10", "NV", Trim(txt_CutOT9_P1.Text) & "," & Trim(txt_CutOT9_P2.Text) & "," & Trim(txt_CutOT9_P3.Text))
        cExecute.sqlParameter_Value("@p11", "NV", Trim(txt_CutOT10_P1.Text) & "," & Trim(txt_CutOT10_P2.Text) & "," & Trim(txt_CutOT10_P3.Text))
        cExecute.sqlParameter_Value("@p12", "NV", Trim(txt_CutOT11_P1.Text) & "," & Trim(txt_CutOT11_P2.Text) & "," & Trim(txt_CutOT11_P3.Text))
        cExecute.sqlParameter_Value("@p13", "NV", Trim(txt_CutOT12_P1.Text) & "," & Trim(txt_CutOT12_P2.Text) & "," & Trim(txt_CutOT12_P3.Text))

        ' ck_Late_All_Beforce is bound last as @p14 because its column comes last in the SET list.
        If ck_Late_All_Beforce.Checked Then
            cExecute.sqlParameter_Value("@p14", "B", True)
        Else
            cExecute.sqlParameter_Value("@p14", "B", False)
        End If

        cExecute.ExecuteNonQuery()

        'so lan tre 24/12/2012
        cmdsqlStr = " Update  TAM_CutTime set CutLate21_D=?,CutLate22_D=?,CutLate23_D=?,CutLate24_D=?,CutLate25_D=?,CutLate26_D=?,CutLate27_D=?,CutLate28_D=? " & _
             " Where  ID_CutTime=" & Val(id)
        ' The fourth statement writes CutLate21_D to CutLate28_D from the txtCut2Late boxes. The
        ' columns end in _D while the boxes end in _P1 to _P3, so rows are matched by their number
        ' 1 to 8, not by suffix.
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NV", Trim(txtCut2Late1_P1.Text) & "," & Trim(txtCut2Late1_P2.Text) & "," & Trim(txtCut2Late1_P3.Text))
        cExecute.sqlParameter_Value("@p2", "NV", Trim(txtCut2Late2_P1.Text) & "," & Trim(txtCut2Late2_P2.Text) & "," & Trim(txtCut2Late2_P3.Text))
        cExecute.sqlParameter_Value("@p3", "NV", Trim(txtCut2Late3_P1.Text) & "," & Trim(txtCut2Late3_P2.Text) & "," & Trim(txtCut2Late3_P3.Text))
        cExecute.sqlParameter_Value("@p4", "NV", Trim(txtCut2Late4_P1.Text) & "," & Trim(txtCut2Late4_P2.Text) & "," & Trim(txtCut2Late4_P3.Text))
        cExecute.sqlParameter_Value("@p5", "NV", Trim(txtCut2Late5_P1.Text) & "," & Trim(txtCut2Late5_P2.Text) & "," & Trim(txtCut2Late5_P3.Text))
        cExecute.sqlParameter_Value("@p6", "NV", Trim(txtCut2Late6_P1.Text) & "," & Trim(txtCut2Late6_P2.Text) & "," & Trim(txtCut2Late6_P3.Text))
        cExecute.sqlParameter_Value("@p7", "NV", Trim(txtCut2Late7_P1.Text) & "," & Trim(txtCut2Late7_P2.Text) & "," & Trim(txtCut2Late7_P3.Text))
        cExecute.sqlParameter_Value("@p8", "NV", Trim(txtCut2Late8_P1.Text) & "," & Trim(txtCut2Late8_P2.Text) & "," & Trim(txtCut2Late8_P3.Text))
        cExecute.ExecuteNonQuery()

        'so luong OT sau khi cut
        cmdsqlStr = " Update  TAM_CutTime set Cut2OT1_D=?,Cut2OT2_D=?,Cut2OT3_D=?,Cut2OT4_D=?,Cut2OT5_D=?,Cut2OT6_D=?,Cut2OT7_D=?,Cut2OT8_D=?,Cut2OT9_D=?,Cut2OT10_D=?,Cut2OT11_D=?,Cut2OT12_D=?  " & _
                     " Where  ID_CutTime=" & Val(id)
        ' The fifth statement writes Cut2OT1_D to Cut2OT12_D, with @pN taking the three trimmed
        ' txt_2CutOT boxes of row N.
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()

        cExecute.sqlParameter_Value("@p1", "NV", Trim(txt_2CutOT1_D1.Text) & "," & Trim(txt_2CutOT1_D2.Text) & "," & Trim(txt_2CutOT1_D3.Text))
        cExecute.sqlParameter_Value("@p2", "NV", Trim(txt_2CutOT2_D1.Text) & "," & Trim(txt_2CutOT2_D2.Text) & "," & Trim(txt_2CutOT2_D3.Text))
        cExecute.sqlParameter_Value("@p3", "NV", Trim(txt_2CutOT3_D1.Text) & "," & Trim(txt_2CutOT3_D2.Text) & "," & Trim(txt_2CutOT3_D3.Text))
        cExecute.sqlParameter_Value("@p4", "NV", Trim(txt_2CutOT4_D1.Text) & "," & Trim(txt_2CutOT4_D2.Text) & "," & Trim(txt_2CutOT4_D3.Text))
        cExecute.sqlParameter_Value("@p5", "NV", Trim(txt_2CutOT5_D1.Text) & "," & Trim(txt_2CutOT5_D2.Text) & "," & Trim(txt_2CutOT5_D3.Text))
        cExecute.sqlParameter_Value("@p6", "NV", Trim(txt_2CutOT6_D1.Text) & "," & Trim(txt_2CutOT6_D2.Text) & "," & Trim(txt_2CutOT6_D3.Text))
        cExecute.sqlParameter_Value("@p7", "NV", Trim(txt_2CutOT7_D1.Text) & "," & Trim(txt_2CutOT7_D2.Text) & "," & Trim(txt_2CutOT7_D3.Text))
        cExecute.sqlParameter_Value("@p8", "NV", Trim(txt_2CutOT8_D1.Text) & "," & Trim(txt_2CutOT8_D2.Text) & "," & Trim(txt_2CutOT8_D3.Text))
        cExecute.sqlParameter_Value("@p9", "NV", Trim(txt_2CutOT9_D1.Text) & "," & Trim(txt_2CutOT9_D2.Text) & "," & Trim(txt_2CutOT9_D3.Text))
        cExecute.sqlParameter_Value("@p10", "NV", Trim(txt_2CutOT10_D1.Text) & "," & Trim(txt_2CutOT10_D2.Text) & "," & Trim(txt_2CutOT10_D3.Text))
        cExecute.sqlParameter_Value("@p11", "NV", Trim(txt_2CutOT11_D1.Text) & "," & Trim(txt_2CutOT11_D2.Text) & "," & Trim(txt_2CutOT11_D3.Text))
        cExecute.sqlParameter_Value("@p12", "NV", Trim(txt_2CutOT12_D1.Text) & "," & Trim(txt_2CutOT12_D2.Text) & "," & Trim(txt_2CutOT12_D3.Text))
        cExecute.ExecuteNonQuery()


        'ngay 25/02/2013
        cmdsqlStr = " Update  TAM_CutTime set  CKNoCut_N=?  ,CKNoCut_H=?  ,CKNoCut_HD=?  , SP1=?, SP2=?, SP3=? , SP4=?  , SB1=?, SB2=?, SB3=? , SB4=?  " & _
             "     Where  ID_CutTime=" & Val(id)
        ' The sixth statement sets the three CKNoCut flags and the eight packed strings SP1 to SP4
        ' and SB1 to SB4.
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()

        ' Trim applied to a Boolean converts it to its text "True" or "False", so these three
        ' flags reach their B-typed parameters as strings, unlike the Boolean values passed in the
        ' other blocks.
        cExecute.sqlParameter_Value("@p1", "B", Trim(CKNoCut_N.Checked))
        cExecute.sqlParameter_Value("@p2", "B", Trim(CKNoCut_H.Checked))
        cExecute.sqlParameter_Value("@p3", "B", Trim(CKNoCut_HD.Checked))

        ' 13/1/2014
        cExecute.sqlParameter_Value("@p4", "NV", CTS11.Text & "," & CTE11.Text & "," & CTB11.Text & "," & CTS12.Text & "," & CTE12.Text & "," & _
                                    CTB12.Text & "," & CTS13.Text & "," & CTE13.Text & "," & CTB13.Text & "," & CTS14.Text & "," & CTE14.Text & "," & CTB14.Text & "," & CTS15.Text & "," & CTE15.Text & "," & CTB15.Text)
        ' SP1 (@p4, just above) to SP4 each pack five groups of three boxes, CTS, CTE and CTB,
        ' giving 15 fields and 14 commas. The first digit of each box name matches the column
        ' number and the second its group position, so CTS23 lands in SP2 as its seventh field.
        ' These boxes are joined without Trim, so spaces typed in them are saved.
        cExecute.sqlParameter_Value("@p5", "NV", CTS21.Text & "," & CTE21.Text & "," & CTB21.Text & "," & CTS22.Text & "," & CTE22.Text & "," & _
                                    CTB22.Text & "," & CTS23.Text & "," & CTE23.Text & "," & CTB23.Text & "," & CTS24.Text & "," & CTE24.Text & "," & CTB24.Text & "," & CTS25.Text & "," & CTE25.Text & "," & CTB25.Text)
        cExecute.sqlParameter_Value("@p6", "NV", CTS31.Text & "," & CTE31.Text & "," & CTB31.Text & "," & CTS32.Text & "," & CTE32.Text & "," & _
                                    CTB32.Text & "," & CTS33.Text & "," & CTE33.Text & "," & CTB33.Text & "," & CTS34.Text & "," & CTE34.Text & "," & CTB34.Text & "," & CTS35.Text & "," & CTE35.Text & "," & CTB35.Text)
        cExecute.sqlParameter_Value("@p7", "NV", CTS41.Text & "," & CTE41.Text & "," & CTB41.Text & "," & CTS42.Text & "," & CTE42.Text & "," & _
                                    CTB42.Text & "," & CTS43.Text & "," & CTE43.Text & "," & CTB43.Text & "," & CTS44.Text & "," & CTE44.Text & "," & CTB44.Text & "," & CTS45.Text & "," & CTE45.Text & "," & CTB45.Text)
        ' SB1 to SB4 follow the SP layout, with DCT, DCE and DCB in place of CTS, CTE and CTB.
        cExecute.sqlParameter_Value("@p8", "NV", DCT11.Text & "," & DCE11.Text & "," & DCB11.Text & "," & DCT12.Text & "," & DCE12.Text & "," & _
                                    DCB12.Text & "," & DCT13.Text & "," & DCE13.Text & "," & DCB13.Text & "," & DCT14.Text & "," & DCE14.Text & "," & DCB14.Text & "," & DCT15.Text & "," & DCE15.Text & "," & DCB15.Text)
        cExecute.sqlParameter_Value("@p9", "NV", DCT21.Text & "," & DCE21.Text & "," & DCB21.Text & "," & DCT22.Text & "," & DCE22.Text & "," & _
                                      DCB22.Text & "," & DCT23.Text & "," & DCE23.Text & "," & DCB23.Text & "," & DCT24.Text & "," & DCE24.Text & "," & DCB24.Text & "," & DCT25.Text & "," & DCE25.Text & "," & DCB25.Text)
        cExecute.sqlParameter_Value("@p10", "NV", DCT31.Text & "," & DCE31.Text & "," & DCB31.Text & "," & DCT32.Text & "," & DCE32.Text & "," & _
                                      DCB32.Text & "," & DCT33.Text & "," & DCE33.Text & "," & DCB33.Text & "," & DCT34.Text & "," & DCE34.Text & "," & DCB34.Text & "," & DCT35.Text & "," & DCE35.Text & "," & DCB35.Text)
        cExecute.sqlParameter_Value("@p11", "NV", DCT41.Text & "," & DCE41.Text & "," & DCB41.Text & "," & DCT42.Text & "," & DCE42.Text & "," & _
                                      DCB42.Text & "," & DCT43.Text & "," & DCE43.Text & "," & DCB43.Text & "," & DCT44.Text & "," & DCE44.Text & "," & DCB44.Text & "," & DCT45.Text & "," & DCE45.Text & "," & DCB45.Text)

        cExecute.ExecuteNonQuery()

        ' The seventh statement writes 24 CutOT_A and CutOT_B strings plus Dec_Late. @p1 to @p12
        ' map to CutOT_A1 to CutOT_A12, and @p13 to @p24 to CutOT_B1 to CutOT_B12.
        cmdsqlStr = " Update  TAM_CutTime set CutOT_A1=? , CutOT_A2=? ,CutOT_A3=?,CutOT_A4=?,CutOT_A5=?,CutOT_A6=? ,CutOT_A7=?,CutOT_A8=?,CutOT_A9=?,CutOT_A10=?,CutOT_A11=?,CutOT_A12=?,CutOT_B1=?,CutOT_B2=?,CutOT_B3=?,CutOT_B4=?,CutOT_B5=?,CutOT_B6=?,CutOT_B7=?,CutOT_B8=?,CutOT_B9=?,CutOT_B10=?,CutOT_B11=?,CutOT_B12=?, Dec_Late=? " & _
                     " Where  ID_CutTime=" & Val(id)
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()

        ' These joins use no Trim, so boxes "1 ", "2" and "3" are saved as "1 ,2,3" with the space
        ' kept, unlike the trimmed CutOT_D rows.
        cExecute.sqlParameter_Value("@p1", "NV", TxtCUTOTA1_1.Text & "," & TxtCUTOTA1_2.Text & "," & TxtCUTOTA1_3.Text)
        cExecute.sqlParameter_Value("@p2", "NV", TxtCUTOTA2_1.Text & "," & TxtCUTOTA2_2.Text & "," & TxtCUTOTA2_3.Text)
        cExecute.sqlParameter_Value("@p3", "NV", TxtCUTOTA3_1.Text & "," & TxtCUTOTA3_2.Text & "," & TxtCUTOTA3_3.Text)
        cExecute.sqlParameter_Value("@p4", "NV", TxtCUTOTA4_1.Text & "," & TxtCUTOTA4_2.Text & "," & TxtCUTOTA4_3.Text)
        cExecute.sqlParameter_Value("@p5", "NV", TxtCUTOTA5_1.Text & "," & TxtCUTOTA5_2.Text & "," & TxtCUTOTA5_3.Text)
        cExecute.sqlParameter_Value("@p6", "NV", TxtCUTOTA6_1.Text & "," & TxtCUTOTA6_2.Text & "," & TxtCUTOTA6_3.Text)
        cExecute.sqlParameter_Value("@p7", "NV", TxtCUTOTA7_1.Text & "," & TxtCUTOTA7_2.Text & "," & TxtCUTOTA7_3.Text)
        cExecute.sqlParameter_Value("@p8", "NV", TxtCUTOTA8_1.Text & "," & TxtCUTOTA8_2.Text & "," & TxtCUTOTA8_3.Text)
        cExecute.sqlParameter_Value("@p9", "NV", TxtCUTOTA9_1.Text & "," & TxtCUTOTA9_2.Text & "," & TxtCUTOTA9_3.Text)
        cExecute.sqlParameter_Value("@p10", "NV", TxtCUTOTA10_1.Text & "," & TxtCUTOTA10_2.Text & "," & TxtCUTOTA10_3.Text)
        cExecute.sqlParameter_Value("@p11", "NV", TxtCUTOTA11_1.Text & "," & TxtCUTOTA11_2.Text & "," & TxtCUTOTA11_3.Text)
        cExecute.sqlParameter_Value("@p12", "NV", TxtCUTOTA12_1.Text & "," & TxtCUTOTA12_2.Text & "," & TxtCUTOTA12_3.Text)

        cExecute.sqlParameter_Value("@p13", "NV", TxtCUTOTB1_1.Text & "," & TxtCUTOTB1_2.Text & "," & TxtCUTOTB1_3.Text)
        cExecute.sqlParameter_Value("@p14", "NV", TxtCUTOTB2_1.Text & "," & TxtCUTOTB2_2.Text & "," & TxtCUTOTB2_3.Text)
        cExecute.sqlParameter_Value("@p15", "NV", TxtCUTOTB3_1.Text & "," & TxtCUTOTB3_2.Text & "," & TxtCUTOTB3_3.Text)
        cExecute.sqlParameter_Value("@p16", "NV", TxtCUTOTB4_1.Text & "," & TxtCUTOTB4_2.Text & "," & TxtCUTOTB4_3.Text)
        cExecute.sqlParameter_Value("@p17", "NV", TxtCUTOTB5_1.Text & "," & TxtCUTOTB5_2.Text & "," & TxtCUTOTB5_3.Text)
        cExecute.sqlParameter_Value("@p18", "NV", TxtCUTOTB6_1.Text & "," & TxtCUTOTB6_2.Text & "," & TxtCUTOTB6_3.Text)
        cExecute.sqlParameter_Value("@p19", "NV", TxtCUTOTB7_1.Text & "," & TxtCUTOTB7_2.Text & "," & TxtCUTOTB7_3.Text)
        cExecute.sqlParameter_Value("@p20", "NV", TxtCUTOTB8_1.Text & "," & TxtCUTOTB8_2.Text & "," & TxtCUTOTB8_3.Text)
        cExecute.sqlParameter_Value("@p21", "NV", TxtCUTOTB9_1.Text & "," & TxtCUTOTB9_2.Text & "," & TxtCUTOTB9_3.Text)
        cExecute.sqlParameter_Value("@p22", "NV", TxtCUTOTB10_1.Text & "," & TxtCUTOTB10_2.Text & "," & TxtCUTOTB10_3.Text)
        cExecute.sqlParameter_Value("@p23", "NV", TxtCUTOTB11_1.Text & "," & TxtCUTOTB11_2.Text & "," & TxtCUTOTB11_3.Text)
        cExecute.sqlParameter_Value("@p24", "NV", TxtCUTOTB12_1.Text & "," & TxtCUTOTB12_2.Text & "," & TxtCUTOTB12_3.Text)
        ' lam tren o duoi met cut lai
        cExecute.sqlParameter_Value("@p25", "NV", Val(Dec_Late.Text & "") & "")
        ' Dec_Late (@p25, just above) is bound as text after going through Val. "1.5" saves as
        ' "1.5", while "abc" or an empty box saves as "0", so letters typed in the box never reach
        ' the column.
        cExecute.ExecuteNonQuery()
        ' ngay 26/01/2016
        cmdsqlStr = " Update  TAM_CutTime set  ck_notCalOTH_HD=?   " & _
                    " Where  ID_CutTime=" & Val(id)
        ' The eighth statement stores the single flag ck_notCalOTH_HD.
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "B", ck_notCalOTH_HD.Checked)
        cExecute.ExecuteNonQuery()
        ' HCKElary and HCKLate are written only when LoginTime.TypeProcess equals
        ' process.K_FP6000. For any other process type this statement is skipped and the two
        ' columns keep whatever the row already held.
        If LoginTime.TypeProcess = process.K_FP6000 Then
            cmdsqlStr = " Update  TAM_CutTime set  HCKElary=? ,  HCKLate=?   " & _
                    " Where  ID_CutTime=" & Val(id)
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "B", HCKElary.Checked)
            cExecute.sqlParameter_Value("@p2", "B", HCKLate.Checked)
            cExecute.ExecuteNonQuery()
        End If

    End Function


    ''' <summary>
    ''' Process types (LoginTime.TypeProcess) this screen treats apart.
    ''' </summary>
    Private Enum process
        ' The number the installations store for this case is not in the sources. The member holds
        ' a value that no LoginTime.TypeProcess setting takes, so its branch stays off until the
        ' real number is written here.
        K_FP6000 = -901
    End Enum
End Class
