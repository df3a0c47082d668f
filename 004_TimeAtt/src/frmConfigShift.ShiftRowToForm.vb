' Loads one shift record, passed in as a DataRow, into the controls of the shift configuration
' form. The Shift_Type flag is applied first. It decides which of two sets of time boxes receives
' the shared time columns, and the radio button it checks is tested again by several later
' branches, so it must stay ahead of them. Several columns hold comma-separated lists that are
' split and copied by position into rows of text boxes, and a stored "0" is shown as an empty box.
' Process codes held on LoginTime decide which extra columns are read and how a shared column such
' as CompatrOTBreakToMoney is laid out. Core columns are read without guards, while most later
' reads sit in Try blocks that fall back to fixed defaults.
Imports System.Data.SqlClient
Imports TimeAtt.clsDataConnect
Imports Microsoft.Office.Interop.Excel
Imports DataTable = System.Data.DataTable
Partial Public Class frmConfigShift
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns read outside a Try must exist in dr and, where no &amp; "" is applied, must not be
    ''' DBNull. DataRow raises ArgumentException for an unknown column name, and VB raises
    ''' InvalidCastException when DBNull is converted to String or Boolean. Either one ends the
    ''' method with the form only partly filled. There is no return value; the result is the state
    ''' of the controls.
    ''' </summary>
    Public Sub ConVText_Shift(ByVal dr As DataRow)
        ' Jagged array in which slots 1 to 8 receive the split OT_1 to OT_8 lists, so a slot
        ' number matches its OT column number. Slots 0 and 9 are left Nothing.
        Dim SubOT(9)() As String
        ' These arrays each receive a three-field list from one of the OT_ or OverTime_ columns
        ' further down. Several names do not match the column they are split from, so follow the
        ' dr(...) argument, not the variable name.
        Dim OTShiftM(), OTFoodM(), OTShift(), OTFood(), OThlOTD(), OThlOTM(), OTShiftD(), OTShiftM01(), OTFoodD() As String
        Dim OTFoodDO() As String
        ' Shift_code and Shift_Name are copied without & "", so a DBNull in either raises
        ' InvalidCastException and nothing after this point is loaded.
        txt_Shift_Code.Text = dr("Shift_code")
        txt_Shift_Name.Text = dr("Shift_Name")
        ' CBool on a DBNull throws, so Shift_Type must hold a value. True sends SinceIn, TimeIn
        ' and Total_Break to the msk_ boxes and shows the rdb_1 group. False sends the same
        ' columns, plus SinceLate, to the rdb_2 boxes and shows gbCHR instead.
        If CBool(dr("Shift_Type")) = True Then
            rdb_1.Checked = True
            ' Appending & "" turns a DBNull into an empty string, so these boxes accept a null
            ' column. A column missing from the row still throws.
            msk_SinceIn.Text = dr("SinceIn") & ""
            msk_TimeIn.Text = dr("TimeIn") & ""
            msk_Total_Break.Text = dr("Total_Break") & ""
            ' The four check boxes and GroupBox15 are shown here and hidden in the other branch,
            ' so their visibility always follows Shift_Type after this call.
            ckbLate_N.Visible = True
            ckbBeforce_N.Visible = True
            ckbLateOT.Visible = True
            ckbBeforceOT.Visible = True
            GroupBox15.Visible = True
            gbCHR.Visible = False
            ' The two break flags feed ckb_BeforeTimeBreak and ckb_LateTimeBreak here, but
            ' ckbTimeFIN and ckbTimeFOut in the other branch. The boxes of the layout not chosen
            ' keep their earlier state.
            If CBool(dr("Ck_BeforceTimebreak")) = True Then
                ckb_BeforeTimeBreak.Checked = True
            Else
                ckb_BeforeTimeBreak.Checked = False
            End If
            If CBool(dr("Ck_LateTimeBreak")) = True Then
                ckb_LateTimeBreak.Checked = True
            Else
                ckb_LateTimeBreak.Checked = False
            End If
            ' GroupBox28 is only ever shown in this branch, never hidden. For process codes other
            ' than 256 it keeps whatever visibility it had before the call, while the other branch
            ' always hides it.
            If LoginTime.TypeProcess = 256 Then
                GroupBox28.Visible = True
            End If
        Else
            ' Later tests of rdb_1.Checked treat False as this layout. That holds only while rdb_1
            ' and rdb_2 share a container, so that checking one radio button unchecks the other.
            rdb_2.Checked = True
            mskTimeF.Text = dr("SinceIn") & ""
            mskTimeFin.Text = dr("SinceLate") & ""
            mskTime_countHour.Text = dr("TimeIn") & ""
            mskTotalTimeF.Text = dr("Total_Break") & ""
            ' These are the same controls the rdb_1 branch shows. Their Checked values are still
            ' loaded further down even though they stay hidden in this layout.
            ckbLate_N.Visible = False
            ckbBeforce_N.Visible = False
            ckbLateOT.Visible = False
            ckbBeforceOT.Visible = False
            GroupBox15.Visible = False
            GroupBox28.Visible = False
            gbCHR.Visible = True
            If CBool(dr("Ck_BeforceTimebreak")) = True Then
                ckbTimeFIN.Checked = True
            Else
                ckbTimeFIN.Checked = False
            End If
            If CBool(dr("Ck_LateTimeBreak")) = True Then
                ckbTimeFOut.Checked = True
            Else
                ckbTimeFOut.Checked = False
            End If
        End If

        ' Runs for both layouts, so msk_Sine_Late always receives SinceLate. In the rdb_2 layout
        ' SinceLate therefore appears in two boxes.
        msk_Sine_Late.Text = dr("SinceLate") & ""
        msk_TimebreakS.Text = dr("Timebreak_S") & ""
        ' Or evaluates every comparison. StartBreak is filled from Timebreak_S only when rdb_1 is
        ' unchecked and the E_Tiger case is 5 or the process code is 144, 250, 333 or 262. In the
        ' rdb_1 layout StartBreak keeps its previous text.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 5 Or LoginTime.TypeProcess = 144 Or LoginTime.TypeProcess = 250 Or LoginTime.TypeProcess = 333 Or LoginTime.TypeProcess = 262 Then
            If rdb_1.Checked = True Then
            Else
                StartBreak.Text = dr("Timebreak_S") & ""
            End If
        End If
        '*******************END***************************
        If LoginTime.TypeProcess = 352 Then
            ' Process 352 follows the same rule as the codes above and fills StartBreak only in
            ' the rdb_2 layout.
            If rdb_1.Checked = True Then
            Else
                StartBreak.Text = dr("Timebreak_S") & ""
            End If
        End If
        msk_TimebreakE.Text = dr("Timebreak_E") & ""
        ' msk_Total_Break is written again after the branch above. In the rdb_2 layout it
        ' therefore also holds Total_Break, alongside mskTotalTimeF.
        msk_Total_Break.Text = dr("Total_Break") & ""
        msk_TimeOut.Text = dr("TimeOut") & ""
        txt_Time_to_Shift.Text = dr("Time_to_Shift") & ""

        '2.TIMESHIFT
        SubOT(1) = Split(dr("OT_1") & "", ",")
        ' Each OT_k list, together with OT_1 on the line above, is read by position. Fields 0 and
        ' 1 fill msk_TimekS and msk_TimekE, and fields 2 to 7 fill the six rate boxes of row k:
        ' txtM_D, txtM_H, txtM_HD, txtD_D, txtD_H and txtD_HD. OT_1 also carries positions 8 to
        ' 17, and OT_2 carries position 8.
        SubOT(2) = Split(dr("OT_2") & "", ",")
        SubOT(3) = Split(dr("OT_3") & "", ",")
        SubOT(4) = Split(dr("OT_4") & "", ",")
        SubOT(5) = Split(dr("OT_5") & "", ",")
        SubOT(6) = Split(dr("OT_6") & "", ",")
        SubOT(7) = Split(dr("OT_7") & "", ",")
        SubOT(8) = Split(dr("OT_8") & "", ",")

        ' Split of an empty string gives a one-element array. An OT_k column with fewer than eight
        ' comma fields therefore throws IndexOutOfRangeException somewhere in this section, and
        ' none of these reads is inside a Try. Example: OT_3 = "08:00" fills msk_Time3S, then
        ' SubOT(3)(1) throws.
        msk_Time1S.Text = SubOT(1)(0)
        msk_Time1E.Text = SubOT(1)(1)
        msk_Time2S.Text = SubOT(2)(0)
        msk_Time2E.Text = SubOT(2)(1)
        msk_Time3S.Text = SubOT(3)(0)
        msk_Time3E.Text = SubOT(3)(1)
        msk_Time4S.Text = SubOT(4)(0)
        msk_Time4E.Text = SubOT(4)(1)
        msk_Time5S.Text = SubOT(5)(0)
        msk_Time5E.Text = SubOT(5)(1)
        msk_Time6S.Text = SubOT(6)(0)
        msk_Time6E.Text = SubOT(6)(1)
        msk_Time7S.Text = SubOT(7)(0)
        msk_Time7E.Text = SubOT(7)(1)
        msk_Time8S.Text = SubOT(8)(0)
        msk_Time8E.Text = SubOT(8)(1)

        ' A stored "0" is shown as an empty box, and any other text is copied verbatim. The
        ' comparison is on text, so "0.0" or " 0" would be displayed as it is. Position 2 of each
        ' OT_k list fills txtM_Dk.
        If SubOT(1)(2) <> "0" Then
            txtM_D1.Text = SubOT(1)(2)
        Else
            txtM_D1.Text = ""
        End If
        If SubOT(2)(2) <> "0" Then
            txtM_D2.Text = SubOT(2)(2)
        Else
            txtM_D2.Text = ""
        End If
        If SubOT(3)(2) <> "0" Then
            txtM_D3.Text = SubOT(3)(2)
        Else
            txtM_D3.Text = ""
        End If
        If SubOT(4)(2) <> "0" Then
            txtM_D4.Text = SubOT(4)(2)
        Else
            txtM_D4.Text = ""
        End If
        If SubOT(5)(2) <> "0" Then
            txtM_D5.Text = SubOT(5)(2)
        Else
            txtM_D5.Text = ""
        End If
        If SubOT(6)(2) <> "0" Then
            txtM_D6.Text = SubOT(6)(2)
        Else
            txtM_D6.Text = ""
        End If
        If SubOT(7)(2) <> "0" Then
            txtM_D7.Text = SubOT(7)(2)
        Else
            txtM_D7.Text = ""
        End If
        If SubOT(8)(2) <> "0" Then
            txtM_D8.Text = SubOT(8)(2)
        Else
            txtM_D8.Text = ""
        End If
        ''M_H
        If SubOT(1)(3) <> "0" Then
            txtM_H1.Text = SubOT(1)(3)
        Else
            txtM_H1.Text = ""
        End If
        If SubOT(2)(3) <> "0" Then
            txtM_H2.Text = SubOT(2)(3)
        Else
            txtM_H2.Text = ""
        End If
        If SubOT(3)(3) <> "0" Then
            txtM_H3.Text = SubOT(3)(3)
        Else
            txtM_H3.Text = ""
        End If
        If SubOT(4)(3) <> "0" Then
            txtM_H4.Text = SubOT(4)(3)
        Else
            txtM_H4.Text = ""
        End If
        If SubOT(5)(3) <> "0" Then
            txtM_H5.Text = SubOT(5)(3)
        Else
            txtM_H5.Text = ""
        End If
        If SubOT(6)(3) <> "0" Then
            txtM_H6.Text = SubOT(6)(3)
        Else
            txtM_H6.Text = ""
        End If
        If SubOT(7)(3) <> "0" Then
            txtM_H7.Text = SubOT(7)(3)
        Else
            txtM_H7.Text = ""
        End If
        If SubOT(8)(3) <> "0" Then
            txtM_H8.Text = SubOT(8)(3)
        Else
            txtM_H8.Text = ""
        End If
        ''M_HD
        If SubOT(1)(4) <> "0" Then
            txtM_HD1.Text = SubOT(1)(4)
        Else
            txtM_HD1.Text = ""
        End If
        If SubOT(2)(4) <> "0" Then
            txtM_HD2.Text = SubOT(2)(4)
        Else
            txtM_HD2.Text = ""
        End If
        If SubOT(3)(4) <> "0" Then
            txtM_HD3.Text = SubOT(3)(4)
        Else
            txtM_HD3.Text = ""
        End If
        If SubOT(4)(4) <> "0" Then
            txtM_HD4.Text = SubOT(4)(4)
        Else
            txtM_HD4.Text = ""
        End If
        If SubOT(5)(4) <> "0" Then
            txtM_HD5.Text = SubOT(5)(4)
        Else
            txtM_HD5.Text = ""
        End If
        If SubOT(6)(4) <> "0" Then
            txtM_HD6.Text = SubOT(6)(4)
        Else
            txtM_HD6.Text = ""
        End If
        If SubOT(7)(4) <> "0" Then
            txtM_HD7.Text = SubOT(7)(4)
        Else
            txtM_HD7.Text = ""
        End If
        If SubOT(8)(4) <> "0" Then
            txtM_HD8.Text = SubOT(8)(4)
        Else
            txtM_HD8.Text = ""
        End If
        ''D_D
        If SubOT(1)(5) <> "0" Then
            txtD_D1.Text = SubOT(1)(5)
        Else
            txtD_D1.Text = ""
        End If
        If SubOT(2)(5) <> "0" Then
            txtD_D2.Text = SubOT(2)(5)
        Else
            txtD_D2.Text = ""
        End If
        If SubOT(3)(5) <> "0" Then
            txtD_D3.Text = SubOT(3)(5)
        Else
            txtD_D3.Text = ""
        End If
        If SubOT(4)(5) <> "0" Then
            txtD_D4.Text = SubOT(4)(5)
        Else
            txtD_D4.Text = ""
        End If
        If SubOT(5)(5) <> "0" Then
            txtD_D5.Text = SubOT(5)(5)
        Else
            txtD_D5.Text = ""
        End If
        If SubOT(6)(5) <> "0" Then
            txtD_D6.Text = SubOT(6)(5)
        Else
            txtD_D6.Text = ""
        End If
        If SubOT(7)(5) <> "0" Then
            txtD_D7.Text = SubOT(7)(5)
        Else
            txtD_D7.Text = ""
        End If
        If SubOT(8)(5) <> "0" Then
            txtD_D8.Text = SubOT(8)(5)
        Else
            txtD_D8.Text = ""
        End If
        ''D_H
        If SubOT(1)(6) <> "0" Then
            txtD_H1.Text = SubOT(1)(6)
        Else
            txtD_H1.Text = ""
        End If
        If SubOT(2)(6) <> "0" Then
            txtD_H2.Text = SubOT(2)(6)
        Else
            txtD_H2.Text = ""
        End If
        If SubOT(3)(6) <> "0" Then
            txtD_H3.Text = SubOT(3)(6)
        Else
            txtD_H3.Text = ""
        End If
        If SubOT(4)(6) <> "0" Then
            txtD_H4.Text = SubOT(4)(6)
        Else
            txtD_H4.Text = ""
        End If
        If SubOT(5)(6) <> "0" Then
            txtD_H5.Text = SubOT(5)(6)
        Else
            txtD_H5.Text = ""
        End If
        If SubOT(6)(6) <> "0" Then
            txtD_H6.Text = SubOT(6)(6)
        Else
            txtD_H6.Text = ""
        End If
        If SubOT(7)(6) <> "0" Then
            txtD_H7.Text = SubOT(7)(6)
        Else
            txtD_H7.Text = ""
        End If
        If SubOT(8)(6) <> "0" Then
            txtD_H8.Text = SubOT(8)(6)
        Else
            txtD_H8.Text = ""
        End If
        ''D_HD
        If SubOT(1)(7) <> "0" Then
            txtD_HD1.Text = SubOT(1)(7)
        Else
            txtD_HD1.Text = ""
        End If
        If SubOT(2)(7) <> "0" Then
            txtD_HD2.Text = SubOT(2)(7)
        Else
            txtD_HD2.Text = ""
        End If
        If SubOT(3)(7) <> "0" Then
            txtD_HD3.Text = SubOT(3)(7)
        Else
            txtD_HD3.Text = ""
        End If
        If SubOT(4)(7) <> "0" Then
            txtD_HD4.Text = SubOT(4)(7)
        Else
            txtD_HD4.Text = ""
        End If
        If SubOT(5)(7) <> "0" Then
            txtD_HD5.Text = SubOT(5)(7)
        Else
            txtD_HD5.Text = ""
        End If
        If SubOT(6)(7) <> "0" Then
            txtD_HD6.Text = SubOT(6)(7)
        Else
            txtD_HD6.Text = ""
        End If
        If SubOT(7)(7) <> "0" Then
            txtD_HD7.Text = SubOT(7)(7)
        Else
            txtD_HD7.Text = ""
        End If
        If SubOT(8)(7) <> "0" Then
            txtD_HD8.Text = SubOT(8)(7)
        Else
            txtD_HD8.Text = ""
        End If
        ' rdb_1.Checked still reflects Shift_Type here. In the rdb_2 layout, OT_1 positions 8 to
        ' 11 fill txt_OT1 to txt_OT4. In the rdb_1 layout, positions 12 to 16 fill ckbA, ckbB and
        ' the three txtMAB boxes instead.
        If rdb_1.Checked = False Then
            ' If OT_1 ends early, the Catch blanks all four boxes, including those already filled.
            ' Example: an OT_1 with 10 fields fills txt_OT1 and txt_OT2 from positions 8 and 9,
            ' index 10 throws, and all four boxes end empty.
            Try
                If SubOT(1)(8) <> "0" Then
                    txt_OT1.Text = SubOT(1)(8)
                Else
                    txt_OT1.Text = ""
                End If
                If SubOT(1)(9) <> "0" Then
                    txt_OT2.Text = SubOT(1)(9)
                Else
                    txt_OT2.Text = ""
                End If
                If SubOT(1)(10) <> "0" Then
                    txt_OT3.Text = SubOT(1)(10)
                Else
                    txt_OT3.Text = ""
                End If
                If SubOT(1)(11) <> "0" Then
                    txt_OT4.Text = SubOT(1)(11)
                Else
                    txt_OT4.Text = ""
                End If
            Catch ex As Exception
                txt_OT1.Text = ""
                txt_OT2.Text = ""
                txt_OT3.Text = ""
                txt_OT4.Text = ""
            End Try
        Else
            Try
                ' Only the exact text "1" checks ckbA or ckbB. A "0", "True" or any other value
                ' leaves them unchecked.
                If SubOT(1)(12) = "1" Then
                    ckbA.Checked = True
                Else
                    ckbA.Checked = False
                End If
                If SubOT(1)(13) = "1" Then
                    ckbB.Checked = True
                Else
                    ckbB.Checked = False
                End If
                If SubOT(1)(14) <> "0" Then
                    txtMAB.Text = SubOT(1)(14)
                Else
                    txtMAB.Text = ""
                End If
                If SubOT(1)(15) <> "0" Then
                    txtMAB1.Text = SubOT(1)(15)
                Else
                    txtMAB1.Text = ""
                End If
                If SubOT(1)(16) <> "0" Then
                    TXTMAB2.Text = SubOT(1)(16)
                Else
                    TXTMAB2.Text = ""
                End If
            Catch ex As Exception
                ' As above, a short OT_1 clears all five controls, including any that were set
                ' before the failing index.
                ckbA.Checked = False
                ckbB.Checked = False
                txtMAB.Text = ""
                txtMAB1.Text = ""
                TXTMAB2.Text = ""
            End Try

        End If
        ' Process 198 reads positions 12 to 16 again whatever the layout. In the rdb_2 layout it
        ' therefore loads both sets from OT_1, and in the rdb_1 layout it repeats the reads above
        ' with the same result.
        If LoginTime.TypeProcess = 198 Then
            Try
                If SubOT(1)(12) = "1" Then
                    ckbA.Checked = True
                Else
                    ckbA.Checked = False
                End If
                If SubOT(1)(13) = "1" Then
                    ckbB.Checked = True
                Else
                    ckbB.Checked = False
                End If
                If SubOT(1)(14) <> "0" Then
                    txtMAB.Text = SubOT(1)(14)
                Else
                    txtMAB.Text = ""
                End If
                If SubOT(1)(15) <> "0" Then
                    txtMAB1.Text = SubOT(1)(15)
                Else
                    txtMAB1.Text = ""
                End If
                If SubOT(1)(16) <> "0" Then
                    TXTMAB2.Text = SubOT(1)(16)
                Else
                    TXTMAB2.Text = ""
                End If
            Catch ex As Exception
                ckbA.Checked = False
                ckbB.Checked = False
                txtMAB.Text = ""
                txtMAB1.Text = ""
                TXTMAB2.Text = ""
            End Try
        End If

        Try
            ' Position 17 is the last OT_1 field read. Only "1" checks the box, and an OT_1 with
            ' 17 or fewer fields leaves it unchecked through the Catch.
            If SubOT(1)(17) = "1" Then
                ckPayholidayShift_Food.Checked = True
            Else
                ckPayholidayShift_Food.Checked = False
            End If
        Catch ex As Exception
            ckPayholidayShift_Food.Checked = False
        End Try
        ' These two flags go through CBool outside any Try, so a DBNull in ckBeforce_OT or
        ' ckLate_OT raises InvalidCastException and stops loading here. Their targets are hidden
        ' in the rdb_2 layout but are still set.
        If CBool(dr("ckBeforce_OT")) = True Then
            ckbBeforceOT.Checked = True
        Else
            ckbBeforceOT.Checked = False
        End If
        If CBool(dr("ckLate_OT")) = True Then
            ckbLateOT.Checked = True
        Else
            ckbLateOT.Checked = False
        End If

        ' These Split calls receive the raw column value without & "", so a DBNull fails the
        ' conversion to String and throws. Each list needs at least three comma fields, which fill
        ' the D, H and HD boxes of one group from positions 0, 1 and 2.
        OTShiftM = Split(dr("OT_ShiftM"), ",")
        OTFoodM = Split(dr("OT_FoodM"), ",")
        OTShiftD = Split(dr("OT_ShiftD"), ",")
        OTFoodD = Split(dr("OT_FoodD"), ",")
        ' Variables and columns are crossed here. OverTime_FoodD, via OThlOTD, goes to the
        ' txtD_OverFood boxes, and OverTime_FoodM goes to the txtM_OverFood boxes.
        ' OverTime_ShiftD, held in OTFoodDO, goes to the txtD_OverShift boxes, and
        ' OverTime_ShiftM, held in OTShiftM01, goes to the txtM_OverShift boxes.
        OThlOTD = Split(dr("OverTime_FoodD"), ",")       'luu y
        OThlOTM = Split(dr("OverTime_FoodM"), ",")       'luu y
        OTFoodDO = Split(dr("OverTime_ShiftD"), ",")    'luu y
        OTShiftM01 = Split(dr("OverTime_ShiftM"), ",")    'luu y
        txtM_ShiftD.Text = OTShiftM(0)
        txtM_ShiftH.Text = OTShiftM(1)
        txtM_ShiftHD.Text = OTShiftM(2)
        txtM_FoodD.Text = OTFoodM(0)
        txtM_FoodH.Text = OTFoodM(1)
        txtM_FoodHD.Text = OTFoodM(2)
        txtM_OverShiftD.Text = OTShiftM01(0)
        txtM_OverShiftH.Text = OTShiftM01(1)
        txtM_OverShiftHD.Text = OTShiftM01(2)


        txtM_OverFoodD.Text = OThlOTM(0)
        txtM_OverFoodH.Text = OThlOTM(1)
        txtM_OverFoodHD.Text = OThlOTM(2)
        txtD_ShiftD.Text = OTShiftD(0)
        txtD_ShiftH.Text = OTShiftD(1)
        txtD_ShiftHD.Text = OTShiftD(2)
        txtD_FoodD.Text = OTFoodD(0)
        txtD_FoodH.Text = OTFoodD(1)
        txtD_FoodHD.Text = OTFoodD(2)
        txtD_OverShiftD.Text = OTFoodDO(0)
        txtD_OverShiftH.Text = OTFoodDO(1)
        txtD_OverShiftHD.Text = OTFoodDO(2)
        ''****************End****************
        txtD_OverFoodD.Text = OThlOTD(0)
        txtD_OverFoodH.Text = OThlOTD(1)
        txtD_OverFoodHD.Text = OThlOTD(2)
        '**************CK OT lien
        If CBool(dr("CkLate_N")) = True Then
            ' CkLate_N is converted with CBool outside a Try, so a DBNull stops the method. The
            ' box it sets is hidden in the rdb_2 layout.
            ckbLate_N.Checked = True
        Else
            ckbLate_N.Checked = False
        End If
        ' Like CkLate_N just above, this flag is read with CBool outside a Try, and its target is
        ' another box the rdb_2 layout hides.
        If CBool(dr("CkBeforce_N")) = True Then
            ckbBeforce_N.Checked = True
        Else
            ckbBeforce_N.Checked = False
        End If
        ' N_ShiftD, N_ShiftM, N_FoodD, N_FoodM, OverOT_Time and Special_Minute are assigned
        ' without & "". Each must be non-null, or the method stops with InvalidCastException.
        txtShiftD.Text = dr("N_ShiftD")
        txtShiftM.Text = dr("N_ShiftM")
        txtFoodD.Text = dr("N_FoodD")
        txtFoodM.Text = dr("N_FoodM")
        ''-----------------
        txt_TimeOverOT.Text = dr("OverOT_Time")
        ''tgian gio lam them dac biet
        txt_Timespecial.Text = dr("Special_Minute")

        Dim OTShiftMDacBIET() As String
        Dim OTFoodMDacBIET() As String
        ' Names are crossed again. OverTimeSpecialD, held in OTShiftMDacBIET, fills the
        ' txtD_Special boxes, and OverTimeSpecialM, held in OTFoodMDacBIET, fills the txtM_Special
        ' boxes. Each column needs at least three comma fields.
        OTShiftMDacBIET = Split(dr("OverTimeSpecialD"), ",") 'luu y
        OTFoodMDacBIET = Split(dr("OverTimeSpecialM"), ",") 'luu y
        txtM_SpecialD.Text = OTFoodMDacBIET(0)
        txtM_SpecialH.Text = OTFoodMDacBIET(1)
        txtM_SpecialHD.Text = OTFoodMDacBIET(2)
        txtD_SpecialD.Text = OTShiftMDacBIET(0)
        txtD_SpecialH.Text = OTShiftMDacBIET(1)
        txtD_SpecialHD.Text = OTShiftMDacBIET(2)
        ' Only for TypeProcess 4 and 34. Position 8 of OT_2 holds a second list split on "-"
        ' rather than ",", so it survives the comma split as one field. It must carry 48 values,
        ' read in groups of six for each row k from 1 to 8: prirovexM1k, prirovexM2k, prirovexM3k, prirovexD1k,
        ' prirovexD2k, prirovexD3k. Index 20 is 6*3+2, so it lands in prirovexM34. Two cases end in CLSTDK: a
        ' shorter list, or an OT_2 with no position 8. By then the boxes read before the failure
        ' have already been filled.
        If LoginTime.TypeProcess = 4 Or LoginTime.TypeProcess = 34 Then
            Try
                Dim Subtdk() As String
                Subtdk = Split(SubOT(2)(8), "-")
                ' Each of the 48 values follows the same rule as the OT rate boxes above: a "0"
                ' becomes an empty box and anything else is copied as it stands.
                If Subtdk(0) <> "0" Then
                    prirovexM11.Text = Subtdk(0)
                Else
                    prirovexM11.Text = ""
                End If
                If Subtdk(1) <> "0" Then
                    prirovexM21.Text = Subtdk(1)
                Else
                    prirovexM21.Text = ""
                End If
                If Subtdk(2) <> "0" Then
                    prirovexM31.Text = Subtdk(2)
                Else
                    prirovexM31.Text = ""
                End If
                If Subtdk(3) <> "0" Then
                    prirovexD11.Text = Subtdk(3)
                Else
                    prirovexD11.Text = ""
                End If
                If Subtdk(4) <> "0" Then
                    prirovexD21.Text = Subtdk(4)
                Else
                    prirovexD21.Text = ""
                End If
                If Subtdk(5) <> "0" Then
                    prirovexD31.Text = Subtdk(5)
                Else
                    prirovexD31.Text = ""
                End If
                If Subtdk(6) <> "0" Then
                    prirovexM12.Text = Subtdk(6)
                Else
                    prirovexM12.Text = ""
                End If
                If Subtdk(7) <> "0" Then
                    prirovexM22.Text = Subtdk(7)
                Else
                    prirovexM22.Text = ""
                End If
                If Subtdk(8) <> "0" Then
                    prirovexM32.Text = Subtdk(8)
                Else
                    prirovexM32.Text = ""
                End If
                If Subtdk(9) <> "0" Then
                    prirovexD12.Text = Subtdk(9)
                Else
                    prirovexD12.Text = ""
                End If
                If Subtdk(10) <> "0" Then
                    prirovexD22.Text = Subtdk(10)
                Else
                    prirovexD22.Text = ""
                End If
                If Subtdk(11) <> "0" Then
                    prirovexD32.Text = Subtdk(11)
                Else
                    prirovexD32.Text = ""
                End If
                If Subtdk(12) <> "0" Then
                    prirovexM13.Text = Subtdk(12)
                Else
                    prirovexM13.Text = ""
                End If
                If Subtdk(13) <> "0" Then
                    prirovexM23.Text = Subtdk(13)
                Else
                    prirovexM23.Text = ""
                End If
                If Subtdk(14) <> "0" Then
                    prirovexM33.Text = Subtdk(14)
                Else
                    prirovexM33.Text = ""
                End If
                If Subtdk(15) <> "0" Then
                    prirovexD13.Text = Subtdk(15)
                Else
                    prirovexD13.Text = ""
                End If
                If Subtdk(16) <> "0" Then
                    prirovexD23.Text = Subtdk(16)
                Else
                    prirovexD23.Text = ""
                End If
                If Subtdk(17) <> "0" Then
                    prirovexD33.Text = Subtdk(17)
                Else
                    prirovexD33.Text = ""
                End If
                If Subtdk(18) <> "0" Then
                    prirovexM14.Text = Subtdk(18)
                Else
                    prirovexM14.Text = ""
                End If
                If Subtdk(19) <> "0" Then
                    prirovexM24.Text = Subtdk(19)
                Else
                    prirovexM24.Text = ""
                End If
                If Subtdk(20) <> "0" Then
                    prirovexM34.Text = Subtdk(20)
                Else
                    prirovexM34.Text = ""
                End If
                If Subtdk(21) <> "0" Then
                    prirovexD14.Text = Subtdk(21)
                Else
                    prirovexD14.Text = ""
                End If
                If Subtdk(22) <> "0" Then
                    prirovexD24.Text = Subtdk(22)
                Else
                    prirovexD24.Text = ""
                End If
                If Subtdk(23) <> "0" Then
                    prirovexD34.Text = Subtdk(23)
                Else
                    prirovexD34.Text = ""
                End If
                If Subtdk(24) <> "0" Then
                    prirovexM15.Text = Subtdk(24)
                Else
                    prirovexM15.Text = ""
                End If
                If Subtdk(25) <> "0" Then
                    prirovexM25.Text = Subtdk(25)
                Else
                    prirovexM25.Text = ""
                End If
                If Subtdk(26) <> "0" Then
                    prirovexM35.Text = Subtdk(26)
                Else
                    prirovexM35.Text = ""
                End If
                If Subtdk(27) <> "0" Then
                    prirovexD15.Text = Subtdk(27)
                Else
                    prirovexD15.Text = ""
                End If
                If Subtdk(28) <> "0" Then
                    prirovexD25.Text = Subtdk(28)
                Else
                    prirovexD25.Text = ""
                End If
                If Subtdk(29) <> "0" Then
                    prirovexD35.Text = Subtdk(29)
                Else
                    prirovexD35.Text = ""
                End If
                If Subtdk(30) <> "0" Then
                    prirovexM16.Text = Subtdk(30)
                Else
                    prirovexM16.Text = ""
                End If
                If Subtdk(31) <> "0" Then
                    prirovexM26.Text = Subtdk(31)
                Else
                    prirovexM26.Text = ""
                End If
                If Subtdk(32) <> "0" Then
                    prirovexM36.Text = Subtdk(32)
                Else
                    prirovexM36.Text = ""
                End If
                If Subtdk(33) <> "0" Then
                    prirovexD16.Text = Subtdk(33)
                Else
                    prirovexD16.Text = ""
                End If
                If Subtdk(34) <> "0" Then
                    prirovexD26.Text = Subtdk(34)
                Else
                    prirovexD26.Text = ""
                End If
                If Subtdk(35) <> "0" Then
                    prirovexD36.Text = Subtdk(35)
                Else
                    prirovexD36.Text = ""
                End If
                If Subtdk(36) <> "0" Then
                    prirovexM17.Text = Subtdk(36)
                Else
                    prirovexM17.Text = ""
                End If
                If Subtdk(37) <> "0" Then
                    prirovexM27.Text = Subtdk(37)
                Else
                    prirovexM27.Text = ""
                End If
                If Subtdk(38) <> "0" Then
                    prirovexM37.Text = Subtdk(38)
                Else
                    prirovexM37.Text = ""
                End If
                If Subtdk(39) <> "0" Then
                    prirovexD17.Text = Subtdk(39)
                Else
                    prirovexD17.Text = ""
                End If
                If Subtdk(40) <> "0" Then
                    prirovexD27.Text = Subtdk(40)
                Else
                    prirovexD27.Text = ""
                End If
                If Subtdk(41) <> "0" Then
                    prirovexD37.Text = Subtdk(41)
                Else
                    prirovexD37.Text = ""
                End If
                If Subtdk(42) <> "0" Then
                    prirovexM18.Text = Subtdk(42)
                Else
                    prirovexM18.Text = ""
                End If
                If Subtdk(43) <> "0" Then
                    prirovexM28.Text = Subtdk(43)
                Else
                    prirovexM28.Text = ""
                End If
                If Subtdk(44) <> "0" Then
                    prirovexM38.Text = Subtdk(44)
                Else
                    prirovexM38.Text = ""
                End If
                If Subtdk(45) <> "0" Then
                    prirovexD18.Text = Subtdk(45)
                Else
                    prirovexD18.Text = ""
                End If
                If Subtdk(46) <> "0" Then
                    prirovexD28.Text = Subtdk(46)
                Else
                    prirovexD28.Text = ""
                End If
                If Subtdk(47) <> "0" Then
                    prirovexD38.Text = Subtdk(47)
                Else
                    prirovexD38.Text = ""
                End If
            Catch ex As Exception
                CLSTDK()
            End Try
        End If
        ''***************************Tinh tong tgian lam trong ngay*********************
        Msk_totalTime.Text = dr("Total_TimeinShift") & ""
        'ckCalOTAuto
        Try
            ' Assigning the column object to Checked converts it to Boolean. A DBNull, text that
            ' is neither boolean nor numeric, or a missing column throws, and the Catch then
            ' unchecks the box.
            ckCalOTAutoShift.Checked = dr("ckCalOTAutoShift")
        Catch ex As Exception
            ckCalOTAutoShift.Checked = False
        End Try
        Try
            ' With & "", a DBNull already becomes empty text, so this Catch is reached only when
            ' the column is missing. The Catch is empty, so CK_LimilOTLow then keeps whatever text
            ' it had.
            CK_LimilOTLow.Text = dr("CK_LimilOTLow") & ""
        Catch ex As Exception
        End Try
        Try
            ' All four move boxes are cleared first, so each ends empty unless a branch below
            ' fills it. Processes 41 and 105 and the enumerated P176 type use the boxes ending in
            ' 2, and every other code uses the plain ones.
            txtCkMoveLate2.Text = ""
            txtckMoveBeforce2.Text = ""
            txtCkMoveLate.Text = ""
            txtckMoveBeforce.Text = ""
            If LoginTime.TypeProcess = 41 Or LoginTime.TypeProcess = 105 Or LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
                txtCkMoveLate2.Text = dr("CkMoveLate") & ""
                txtckMoveBeforce2.Text = dr("CkMoveBeforce") & ""
            Else
                txtCkMoveLate.Text = dr("CkMoveLate") & ""
                txtckMoveBeforce.Text = dr("CkMoveBeforce") & ""
            End If
            ' For 144, 250, 333, 262 and 352 in the rdb_2 layout, CkMoveBeforce is also copied
            ' into txtckMoveBeforce2, so both before-boxes show the same value. Process 332 in
            ' that layout does the same with CkMoveLate into txtCkMoveLate2.
            If LoginTime.TypeProcess = 144 Or LoginTime.TypeProcess = 250 Or LoginTime.TypeProcess = 333 Or LoginTime.TypeProcess = 262 Then
                If rdb_1.Checked = True Then
                Else
                    txtckMoveBeforce2.Text = dr("CkMoveBeforce") & ""
                End If
            End If
            If LoginTime.TypeProcess = 352 Then
                If rdb_1.Checked = True Then
                Else
                    txtckMoveBeforce2.Text = dr("CkMoveBeforce") & ""
                End If
            End If
            If LoginTime.TypeProcess = 332 Then  '14/02/2018
                If rdb_1.Checked = True Then
                Else
                    txtCkMoveLate2.Text = dr("CkMoveLate") & ""
                End If
            End If
        Catch ex As Exception
            ' A failure here, which with & "" means a missing CkMoveLate or CkMoveBeforce column,
            ' sets all four boxes to "0" rather than empty. This includes boxes no branch would
            ' have filled.
            txtCkMoveLate.Text = "0"
            txtckMoveBeforce.Text = "0"
            txtCkMoveLate2.Text = "0"
            txtckMoveBeforce2.Text = "0"
        End Try

        Try
            ' Same Boolean conversion as ckCalOTAutoShift: a DBNull, a non-boolean value or a
            ' missing column unchecks the box. ckHreal below follows the same pattern.
            ckShiftFood_Leave.Checked = dr("ckShiftFood_Leave")
        Catch ex As Exception
            ckShiftFood_Leave.Checked = False
        End Try
        Try
            ckHreal.Checked = dr("ckHreal")
        Catch ex As Exception
            ckHreal.Checked = False
        End Try
        Try
            Dim OTS1() As String
            ' Crotron_Shift must hold at least six comma fields for s1 to s6. With fewer fields,
            ' or a DBNull that Split cannot take, the Catch empties all six and discards any
            ' filled before the failure.
            OTS1 = Split(dr("Crotron_Shift"), ",")
            s1.Text = OTS1(0)
            s2.Text = OTS1(1)
            s3.Text = OTS1(2)
            s4.Text = OTS1(3)
            s5.Text = OTS1(4)
            s6.Text = OTS1(5)
        Catch ex As Exception
            s1.Text = ""
            s2.Text = ""
            s3.Text = ""
            s4.Text = ""
            s5.Text = ""
            s6.Text = ""
        End Try
        Try
            ' SH_1 and SH_2 share one Try, so a missing SH_2 column also empties SH_1 after it was
            ' filled.
            SH_1.Text = dr("SH_1") & ""
            SH_2.Text = dr("SH_2") & ""
        Catch ex As Exception
            SH_1.Text = ""
            SH_2.Text = ""
        End Try
        Try
            TShiftRam.Text = dr("TShiftRam") & ""

        Catch ex As Exception
            TShiftRam.Text = ""
        End Try
        ' For 304 and the enumerated P311 type, TShiftRam is split on commas. Field 0 goes to the
        ' separate box on the next line, and field 1 overwrites the TShiftRam text loaded just
        ' above. Example: "A,B" gives "A" and "B". A single field "A" fills the first box, index 1
        ' throws, and the Catch empties both.
        If LoginTime.TypeProcess = 304 Or LoginTime.TypeProcess = EmName_VB.P311_TorneRel Then
            Try
                Dim OTS1() As String
                OTS1 = Split(dr("TShiftRam"), ",")
                txtFurukawa.Text = OTS1(0) & ""
                TShiftRam.Text = OTS1(1) & ""
            Catch ex As Exception
                txtFurukawa.Text = ""
                TShiftRam.Text = ""
            End Try
        End If
        Try
            ' CountShift and LateCutShift each sit in their own Try, so a missing column affects
            ' only its own box, which falls back to empty text.
            CountShift.Text = dr("CountShift") & ""
        Catch ex As Exception
            CountShift.Text = ""
        End Try
        '152
        Try
            LateCutShift.Text = dr("LateCutShift") & ""
        Catch ex As Exception
            LateCutShift.Text = ""
        End Try
        tmpData()
        Try
            ' Same Boolean load as the check boxes above: a DBNull, a non-boolean value or a
            ' missing column leaves CanNotRequestOT unchecked. The splitShift and ckShiftkiTo
            ' reads below repeat the pattern, and splitShift feeds cksplitShift.
            CanNotRequestOT.Checked = dr("CanNotRequestOT") 'ma 152 khong dung nhan den moi OT dan co ham tiep nho
        Catch ex As Exception
            CanNotRequestOT.Checked = False
        End Try
        Try
            cksplitShift.Checked = dr("splitShift")
        Catch ex As Exception
            cksplitShift.Checked = False
        End Try
        Try
            ckShiftkiTo.Checked = dr("ckShiftkiTo")
        Catch ex As Exception
            ckShiftkiTo.Checked = False
        End Try
        ' For these two enumerated process types, LamtanOT must hold eight comma fields. On any
        ' failure the Catch resets all eight boxes, putting ":" in boxes 1, 2, 4 and 5 and empty
        ' text in 3, 6, 7 and 8, regardless of what was already read.
        If LoginTime.TypeProcess = EmName_VB.P109_DORLEBEX Or LoginTime.TypeProcess = EmName_VB.P268_RENVIVEX_Endless Then '21/11/2017
            Try
                Dim OTLamtanOT() As String
                OTLamtanOT = Split(dr("LamtanOT"), ",")
                LamtanOT1.Text = OTLamtanOT(0)
                LamtanOT2.Text = OTLamtanOT(1)
                LamtanOT3.Text = OTLamtanOT(2)
                LamtanOT4.Text = OTLamtanOT(3)
                LamtanOT5.Text = OTLamtanOT(4)
                LamtanOT6.Text = OTLamtanOT(5)
                LamtanOT7.Text = OTLamtanOT(6)
                LamtanOT8.Text = OTLamtanOT(7)
            Catch ex As Exception
                LamtanOT1.Text = ":"
                LamtanOT2.Text = ":"
                LamtanOT3.Text = ""
                LamtanOT4.Text = ":"
                LamtanOT5.Text = ":"
                LamtanOT6.Text = ""
                LamtanOT7.Text = ""
                LamtanOT8.Text = ""

            End Try
        End If
        ' The P113 and P233 types, and case 319 in the Select below, all load FoodMMthD and
        ' FoodMMthM the same way into the same two boxes.
        If LoginTime.TypeProcess = EmName_VB.P113_Food_51 Then
            Try
                FoodMMthD.Text = dr("FoodMMthD") & ""
                FoodMMthM.Text = dr("FoodMMthM") & ""
            Catch ex As Exception
                FoodMMthD.Text = ""
                FoodMMthM.Text = ""
            End Try
        End If
        If LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            Try
                FoodMMthD.Text = dr("FoodMMthD") & ""
                FoodMMthM.Text = dr("FoodMMthM") & ""
            Catch ex As Exception
                FoodMMthD.Text = ""
                FoodMMthM.Text = ""
            End Try
        End If
        Try
            ' The five LateDelinew columns each have their own Try. Each falls back to "0", not
            ' empty, when its column is missing.
            LateDelinew1.Text = dr("LateDelinew1") & ""
        Catch ex As Exception
            LateDelinew1.Text = "0"
        End Try
        Try
            LateDelinew2.Text = dr("LateDelinew2") & ""
        Catch ex As Exception
            LateDelinew2.Text = "0"
        End Try
        Try
            LateDelinewBD1.Text = dr("LateDelinewBD1") & ""
        Catch ex As Exception
            LateDelinewBD1.Text = "0"
        End Try
        Try
            LateDelinewBD2.Text = dr("LateDelinewBD2") & ""
        Catch ex As Exception
            LateDelinewBD2.Text = "0"
        End Try
        Try
            LateDelinew3.Text = dr("LateDelinew3") & ""
        Catch ex As Exception
            LateDelinew3.Text = "0"
        End Try
        ' Processes 26 and 219, the P231 type and process 322 below treat CompatrOTBreakToMoney as
        ' a six-field list for Compart1 to Compart6. A short list or a DBNull resets the first box
        ' to ":" and the other five to "0". Other process codes read this column with different
        ' layouts.
        If LoginTime.TypeProcess = 26 Or LoginTime.TypeProcess = 219 Or LoginTime.TypeProcess = EmName_VB.P231_ForEdit Then
            Try
                Dim OTA() As String
                OTA = Split(dr("CompatrOTBreakToMoney"), ",")
                Compart1.Text = OTA(0)
                Compart2.Text = OTA(1)
                Compart3.Text = OTA(2)
                Compart4.Text = OTA(3)
                Compart5.Text = OTA(4)
                Compart6.Text = OTA(5)
            Catch ex As Exception
                Compart1.Text = ":"
                Compart2.Text = "0"
                Compart3.Text = "0"
                Compart4.Text = "0"
                Compart5.Text = "0"
                Compart6.Text = "0"
            End Try
        End If
        ' Same six-field load as the block above, written as a separate If for process 322.
        If LoginTime.TypeProcess = 322 Then
            Try
                Dim OTA() As String
                OTA = Split(dr("CompatrOTBreakToMoney"), ",")
                Compart1.Text = OTA(0)
                Compart2.Text = OTA(1)
                Compart3.Text = OTA(2)
                Compart4.Text = OTA(3)
                Compart5.Text = OTA(4)
                Compart6.Text = OTA(5)
            Catch ex As Exception
                Compart1.Text = ":"
                Compart2.Text = "0"
                Compart3.Text = "0"
                Compart4.Text = "0"
                Compart5.Text = "0"
                Compart6.Text = "0"
            End Try
        End If
        Try
            ' CkLateOT is a different control from ckbLateOT, which was set from ckLate_OT above.
            ' This one reads the CkLateOT column and unchecks on any conversion failure.
            CkLateOT.Checked = dr("CkLateOT") 'check food
        Catch ex As Exception
            CkLateOT.Checked = False
        End Try
        Try
            CKnotPayOT.Checked = dr("CKnotPayOT") 'check food
        Catch ex As Exception
            CKnotPayOT.Checked = False
        End Try
        Try
            ' BreakOT is read with & "", so it falls back to empty only when the column is
            ' missing.
            BreakOT.Text = dr("BreakOT") & ""
        Catch ex As Exception
            BreakOT.Text = ""
        End Try

        ' When Type_CaseProgram is 1, ShiftCase is assigned to mccDayorNight.Value. If that fails,
        ' the control is cast to Control so its Text can be cleared. The P176 case in the Select
        ' below repeats this read, so with both conditions true ShiftCase is loaded twice.
        If LoginTime.Type_CaseProgram = 1 Then
            Try
                mccDayorNight.Value = dr("ShiftCase")
            Catch ex As Exception
                CType(mccDayorNight, Control).Text = ""
            End Try
        End If
        ' Process 245 reads CompatrOTBreakToMoney as 16 fields into ark1 to ark16. Any failure
        ' resets all sixteen boxes to a fixed mix of "0" and ":" defaults, discarding what was
        ' read.
        If LoginTime.TypeProcess = 245 Then
            Try
                Dim OTS1() As String
                OTS1 = Split(dr("CompatrOTBreakToMoney"), ",")
                ark1.Text = OTS1(0)
                ark2.Text = OTS1(1)
                ark3.Text = OTS1(2)
                ark4.Text = OTS1(3)
                ark5.Text = OTS1(4)
                ark6.Text = OTS1(5)
                ark7.Text = OTS1(6)
                ark8.Text = OTS1(7)
                ark9.Text = OTS1(8)
                ark10.Text = OTS1(9)
                ark11.Text = OTS1(10)
                ark12.Text = OTS1(11)
                ark13.Text = OTS1(12)
                ark14.Text = OTS1(13)
                ark15.Text = OTS1(14)
                ark16.Text = OTS1(15)
            Catch ex As Exception
                ark1.Text = "0"
                ark2.Text = "0"
                ark3.Text = ":"
                ark4.Text = ":"
                ark5.Text = ":"
                ark6.Text = "0"
                ark7.Text = ":"
                ark8.Text = ":"
                ark9.Text = ":"
                ark10.Text = "0"
                ark11.Text = "0"
                ark12.Text = ":"
                ark13.Text = ":"
                ark14.Text = ":"
                ark15.Text = "0"
                ark16.Text = "0"
            End Try
        End If
        If LoginTime.TypeProcess = 240 Then
            Try
                ' Only process 240 loads the CK_ViCountShift column into the check box of the same
                ' name. A conversion failure or a missing column unchecks it.
                CK_ViCountShift.Checked = dr("CK_ViCountShift")
            Catch ex As Exception
                CK_ViCountShift.Checked = False
            End Try
        End If
        ' For 256, ckCalOTAutoShiftB repeats the ckCalOTAutoShift column. ckCalOTAutoShiftA reads
        ' the CK_ViCountShift column, the same one that feeds CK_ViCountShift for 240. The last
        ' Try blanks its three boxes and then reads three fields; its Catch is empty, so any box
        ' it did not reach stays empty.
        If LoginTime.TypeProcess = 256 Then '8/7/2019
            Try
                ckCalOTAutoShiftB.Checked = dr("ckCalOTAutoShift")
            Catch ex As Exception
                ckCalOTAutoShiftB.Checked = False
            End Try
            Try
                ' The empty Catch leaves CK_LimilOTLowB unchanged when the column is missing,
                ' matching CK_LimilOTLow above.
                CK_LimilOTLowB.Text = dr("CK_LimilOTLow") & ""
            Catch ex As Exception
            End Try
            Try
                ckCalOTAutoShiftA.Checked = dr("CK_ViCountShift")
            Catch ex As Exception
                ckCalOTAutoShiftA.Checked = False
            End Try
            Try
                Dim OTS1() As String
                CK_LimilOTLowA.Text = ""
                LimitOTA.Text = ""
                LimitOTB.Text = ""
                OTS1 = Split(dr("CompatrOTBreakToMoney"), ",")
                ' Fields 0, 1 and 2 form the 256 layout of CompatrOTBreakToMoney. A DBNull value
                ' fails inside Split before any field is reached.
                CK_LimilOTLowA.Text = OTS1(0)
                LimitOTA.Text = OTS1(1)
                LimitOTB.Text = OTS1(2)
            Catch ex As Exception

            End Try
        End If
        ' Each case reads only the columns its process code needs, and the first matching case
        ' wins. CompatrOTBreakToMoney is parsed differently in each case, so its field layout
        ' depends entirely on the active process code.
        Select Case LoginTime.TypeProcess
            Case 295
                ' Process 295 requires at least 12 fields for TSN1 to TSN6 and TFN1 to TFN6. A
                ' list with 11 fields or fewer makes the outer Catch blank all sixteen boxes.
                Try
                    Dim OTS1() As String
                    OTS1 = Split(dr("CompatrOTBreakToMoney"), ",")
                    TSN1.Text = OTS1(0)
                    TSN2.Text = OTS1(1)
                    TSN3.Text = OTS1(2)
                    TSN4.Text = OTS1(3)
                    TSN5.Text = OTS1(4)
                    TSN6.Text = OTS1(5)
                    TFN1.Text = OTS1(6)
                    TFN2.Text = OTS1(7)
                    TFN3.Text = OTS1(8)
                    TFN4.Text = OTS1(9)
                    TFN5.Text = OTS1(10)
                    TFN6.Text = OTS1(11)
                    ' Fields 12 to 15 are optional. Example: a 12-field value fills the twelve
                    ' required boxes, index 12 throws, and only TFN7 to TFN10 are blanked by the
                    ' inner Catch.
                    Try
                        TFN7.Text = OTS1(12)
                        TFN8.Text = OTS1(13)
                        TFN9.Text = OTS1(14)
                        TFN10.Text = OTS1(15)
                    Catch ex As Exception
                        TFN7.Text = ""
                        TFN8.Text = ""
                        TFN9.Text = ""
                        TFN10.Text = ""
                    End Try
                Catch ex As Exception
                    TSN1.Text = ""
                    TSN2.Text = ""
                    TSN3.Text = ""
                    TSN4.Text = ""
                    TSN5.Text = ""
                    TSN6.Text = ""
                    TFN1.Text = ""
                    TFN2.Text = ""
                    TFN3.Text = ""
                    TFN4.Text = ""
                    TFN5.Text = ""
                    TFN6.Text = ""
                    TFN7.Text = ""
                    TFN8.Text = ""
                    TFN9.Text = ""
                    TFN10.Text = ""
                End Try
            ' The Catch is empty. With a one-field value, Bcar1 is updated and Bcar2 is left
            ' empty.
            Case 138
                Try
                    Dim OTS1() As String
                    ' Both boxes are cleared before Split runs, so a DBNull, which makes Split
                    ' throw, leaves both empty rather than holding older text.
                    Bcar1.Text = ""
                    Bcar2.Text = ""
                    OTS1 = Split(dr("CompatrOTBreakToMoney"), ",")
                    Bcar1.Text = OTS1(0)
                    Bcar2.Text = OTS1(1)
                Catch ex As Exception
                End Try
            Case 319
                Try
                    FoodMMthD.Text = dr("FoodMMthD") & ""
                    FoodMMthM.Text = dr("FoodMMthM") & ""
                Catch ex As Exception
                    FoodMMthD.Text = ""
                    FoodMMthM.Text = ""
                End Try
            Case EmName_VB.P321_Nortalor
                ' The P321 type takes two fields into Auto_1 and Auto_2. A single-field value
                ' fills Auto_1, throws on index 1, and the Catch then empties both.
                Try
                    Dim OTS1() As String
                    OTS1 = Split(dr("CompatrOTBreakToMoney"), ",")
                    Auto_1.Text = OTS1(0) & ""
                    Auto_2.Text = OTS1(1) & ""
                Catch ex As Exception
                    Auto_1.Text = ""
                    Auto_2.Text = ""
                End Try
            Case 325
                Try
                    ' Process 325, like 64 further down, puts the whole column into Auto_1 without
                    ' splitting, so commas stay in the text. Appending & "" turns a DBNull into
                    ' empty.
                    Auto_1.Text = dr("CompatrOTBreakToMoney") & ""
                Catch ex As Exception
                    Auto_1.Text = ""
                End Try
            Case EmName_VB.P176_dranobex
                ' The P176 type reads six fields into Mcar1 to Mcar6, resetting all of them to ":"
                ' on failure. It then loads ShiftCase the same way the Type_CaseProgram block
                ' above does.
                Try
                    Dim OTS1() As String
                    OTS1 = Split(dr("CompatrOTBreakToMoney"), ",")
                    Mcar1.Text = OTS1(0)
                    Mcar2.Text = OTS1(1)
                    Mcar3.Text = OTS1(2)
                    Mcar4.Text = OTS1(3)
                    Mcar5.Text = OTS1(4)
                    Mcar6.Text = OTS1(5)
                Catch ex As Exception
                    Mcar1.Text = ":"
                    Mcar2.Text = ":" '' tan dung cho ngay thuong phieu to lam trong le chu nhat 19/11/2017
                    Mcar3.Text = ":"
                    Mcar4.Text = ":"
                    Mcar5.Text = ":"
                    Mcar6.Text = ":"
                End Try
                Try
                    mccDayorNight.Value = dr("ShiftCase")
                Catch ex As Exception
                    CType(mccDayorNight, Control).Text = ""
                End Try
            Case 338
                ' Process 338 needs ten fields: 0 to 2 go to TxtS11 to TxtS13, 3 to 5 go to TxtS21
                ' to TxtS23, and 6 to 9 go to TxtSF1 to TxtSF4. A shorter list empties all ten
                ' boxes.
                Try
                    Dim OTS1() As String
                    OTS1 = Split(dr("CompatrOTBreakToMoney"), ",")
                    TxtS11.Text = OTS1(0) & ""
                    TxtS12.Text = OTS1(1) & ""
                    TxtS13.Text = OTS1(2) & ""
                    TxtS21.Text = OTS1(3) & ""
                    TxtS22.Text = OTS1(4) & ""
                    TxtS23.Text = OTS1(5) & ""
                    TxtSF1.Text = OTS1(6) & ""
                    TxtSF2.Text = OTS1(7) & ""
                    TxtSF3.Text = OTS1(8) & ""
                    TxtSF4.Text = OTS1(9) & ""
                Catch ex As Exception
                    TxtS11.Text = "" 'tuy theo pho thco khach hang
                    TxtS12.Text = "" 'tan dung cho ngay thuong phieu to lam trong le chu nhat 19/11/2017
                    TxtS13.Text = ""
                    TxtS21.Text = ""
                    TxtS22.Text = ""
                    TxtS23.Text = ""
                    TxtSF1.Text = "" 'tan dung cho ngay thuong phieu to lam trong le chu nhat 19/11/2017
                    TxtSF2.Text = ""
                    TxtSF3.Text = ""
                    TxtSF4.Text = ""
                End Try
            Case 64
                Try
                    Auto_1.Text = dr("CompatrOTBreakToMoney") & ""
                Catch ex As Exception
                    Auto_1.Text = ""
                End Try
            Case 276
                ' Process 276 needs four fields. On failure, txtV1 and txtV2 get ":" and txtV3 and
                ' txtV4 get empty text.
                Try
                    Dim OTS1() As String
                    OTS1 = Split(dr("CompatrOTBreakToMoney"), ",")
                    txtV1.Text = OTS1(0) & ""
                    txtV2.Text = OTS1(1) & ""
                    txtV3.Text = OTS1(2) & ""
                    txtV4.Text = OTS1(3) & ""
                Catch ex As Exception

                    txtV1.Text = ":" 'tuy theo pho thco khach hang

                    txtV2.Text = ":"
                    txtV3.Text = ""
                    txtV4.Text = ""
                End Try
            ' Any other process code loads nothing more here, and the controls used by the cases
            ' above keep their prior contents.
            Case Else

        End Select

    End Sub

End Class
