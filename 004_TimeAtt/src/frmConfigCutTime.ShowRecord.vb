' Loads one stored rule row into this form's controls. Flag columns become check box and radio
' button states. Comma-separated columns are split, and their parts go into numbered text boxes
' for late arrival, early leave and overtime deduction steps, plus the day and night shift time
' tables. ConVText_Show reads the row column by column and writes straight into the controls, so
' the DataRow must be fetched first and the form's controls must already exist. Some columns are
' read directly and must be present and non-null, while many others sit in Try blocks that fall
' back to False, "0" or "0,0,0".
Imports Tiger.ConvertToText
Imports System.IO.File
Imports System.Data.SqlClient
Imports ClosedXML.Excel
Partial Public Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the controls from dr and returns nothing. Within each numbered row, stored text
    ''' "a,b,c" puts part 0, 1 and 2 into the boxes ending in 1, 2 and 3 (or _1, _2, _3). For
    ''' example, CutLate3_D = "10,15,20" puts 10 in txtCutLate3_D1, 15 in txtCutLate3_D2 and 20 in
    ''' txtCutLate3_D3.
    ''' </summary>
    Public Sub ConVText_Show(ByVal dr As DataRow)
        Dim A()() As String
        Dim B()() As String
        Dim i()() As String
        Dim j()() As String
        Dim k()() As String
        Dim B1()() As String
        Dim L2()() As String
        Dim C2()() As String
        Dim p As Integer
        Dim Ck As Boolean
        ' Arrays are sized 0 to 8 and only slots 1 to 8 are filled, so each slot number matches
        ' the column and control number; slot 0 stays Nothing throughout.
        ReDim i(8), j(8), B(8), L2(8)


        ''Đi trễ về :
        ckb_ckFirstLate.Checked = dr("Ck_FirstLate")
        ' These columns are read with no fallback, so the row must contain them with convertible
        ' non-null values. Otherwise the conversion error leaves the method here and every later
        ' control keeps its previous state.
        ckb_ckOverLateTime.Checked = dr("ckOverLateTime")
        txt_OverLateTime.Text = dr("OverLateTime")
        ' A missing or unconvertible OverLateTimeM leaves the box with the text it already had,
        ' because the Catch sets nothing.
        Try
            txt_OverLateTimeM.Text = dr("OverLateTimeM")
        Catch ex As Exception
        End Try
        ckb_ck_NoCountLate.Checked = dr("ck_NoCountLate")
        ' Ck picks which of the two radio buttons is turned on; only the chosen one is assigned
        ' here, the other is not explicitly cleared.
        Ck = dr("CkLate_To_Abs")
        If Ck = True Then
            rdb_ckLate_To_Abs.Checked = True
        Else
            rdb_ckLate_To_Abs2.Checked = True
        End If
        txt_Late_absHour.Text = dr("Late_absHour")
        ' Unlike the pair above, both buttons are assigned in each branch, so the result never
        ' depends on their earlier states.
        If dr("ck_CutLateD") = True Then
            rdb_ck_CutLateD.Checked = True
            rdb_ck_CutLateD2.Checked = False
        Else
            rdb_ck_CutLateD.Checked = False
            rdb_ck_CutLateD2.Checked = True
        End If
        ' Each CutLateN_D column holds comma-separated parts that Split turns into a String array;
        ' a null value does not convert to String, so all eight columns must hold text.
        i(1) = Split(dr("CutLate1_D"), ",") : i(2) = Split(dr("CutLate2_D"), ",")
        i(3) = Split(dr("CutLate3_D"), ",") : i(4) = Split(dr("CutLate4_D"), ",")
        i(5) = Split(dr("CutLate5_D"), ",") : i(6) = Split(dr("CutLate6_D"), ",")
        i(7) = Split(dr("CutLate7_D"), ",") : i(8) = Split(dr("CutLate8_D"), ",")
        ' These reads are outside any Try. A stored value with fewer than three parts, such as
        ' "10,15", throws IndexOutOfRangeException on part 2 and aborts the whole method. Parts
        ' beyond the third are ignored.
        txtCutLate1_D1.Text = i(1)(0) : txtCutLate1_D2.Text = i(1)(1) : txtCutLate1_D3.Text = i(1)(2)
        txtCutLate2_D1.Text = i(2)(0) : txtCutLate2_D2.Text = i(2)(1) : txtCutLate2_D3.Text = i(2)(2)
        txtCutLate3_D1.Text = i(3)(0) : txtCutLate3_D2.Text = i(3)(1) : txtCutLate3_D3.Text = i(3)(2)
        txtCutLate4_D1.Text = i(4)(0) : txtCutLate4_D2.Text = i(4)(1) : txtCutLate4_D3.Text = i(4)(2)
        txtCutLate5_D1.Text = i(5)(0) : txtCutLate5_D2.Text = i(5)(1) : txtCutLate5_D3.Text = i(5)(2)
        txtCutLate6_D1.Text = i(6)(0) : txtCutLate6_D2.Text = i(6)(1) : txtCutLate6_D3.Text = i(6)(2)
        txtCutLate7_D1.Text = i(7)(0) : txtCutLate7_D2.Text = i(7)(1) : txtCutLate7_D3.Text = i(7)(2)
        txtCutLate8_D1.Text = i(8)(0) : txtCutLate8_D2.Text = i(8)(1) : txtCutLate8_D3.Text = i(8)(2)

        'For ĐI TRỄ PHẦN TRĂM
        If dr("Ck_CutLateP") = True Then
            ' Exactly one button of the pair is left checked, chosen by Ck_CutLateP.
            rdb_ck_CutLateP.Checked = True : rdb_ck_CutLateP2.Checked = False
        Else
            rdb_ck_CutLateP.Checked = False : rdb_ck_CutLateP2.Checked = True
        End If
        ' Same three-part layout as the CutLate_D rows, read from the CutLateN_P columns into j.
        j(1) = Split(dr("CutLate1_P"), ",") : j(2) = Split(dr("CutLate2_P"), ",")
        j(3) = Split(dr("CutLate3_P"), ",") : j(4) = Split(dr("CutLate4_P"), ",")
        j(5) = Split(dr("CutLate5_P"), ",") : j(6) = Split(dr("CutLate6_P"), ",")
        j(7) = Split(dr("CutLate7_P"), ",") : j(8) = Split(dr("CutLate8_P"), ",")
        ' Also unguarded, so every CutLateN_P value needs at least three parts or the method stops
        ' here.
        txtCutLate1_P1.Text = j(1)(0) : txtCutLate1_P2.Text = j(1)(1) : txtCutLate1_P3.Text = j(1)(2)
        txtCutLate2_P1.Text = j(2)(0) : txtCutLate2_P2.Text = j(2)(1) : txtCutLate2_P3.Text = j(2)(2)
        txtCutLate3_P1.Text = j(3)(0) : txtCutLate3_P2.Text = j(3)(1) : txtCutLate3_P3.Text = j(3)(2)
        txtCutLate4_P1.Text = j(4)(0) : txtCutLate4_P2.Text = j(4)(1) : txtCutLate4_P3.Text = j(4)(2)
        txtCutLate5_P1.Text = j(5)(0) : txtCutLate5_P2.Text = j(5)(1) : txtCutLate5_P3.Text = j(5)(2)
        txtCutLate6_P1.Text = j(6)(0) : txtCutLate6_P2.Text = j(6)(1) : txtCutLate6_P3.Text = j(6)(2)
        txtCutLate7_P1.Text = j(7)(0) : txtCutLate7_P2.Text = j(7)(1) : txtCutLate7_P3.Text = j(7)(2)
        txtCutLate8_P1.Text = j(8)(0) : txtCutLate8_P2.Text = j(8)(1) : txtCutLate8_P3.Text = j(8)(2)

        ' Direct read: the row must carry CkCountLate_P as a convertible value.
        ckbCountLateP.Checked = dr("CkCountLate_P")
        If dr("Cklate_TimeorMoney") = True Then
            ' Cklate_TimeorMoney True checks the first button and False the second; both are set
            ' explicitly.
            rdbLate_TimeorMoney.Checked = True
            rdbLate_TimeorMoney2.Checked = False
        Else
            rdbLate_TimeorMoney.Checked = False
            rdbLate_TimeorMoney2.Checked = True
        End If
        ' B holds the CountLateN_P rows, under the same at-least-three-parts rule as the blocks
        ' above.
        B(1) = Split(dr("CountLate1_P"), ",") : B(2) = Split(dr("CountLate2_P"), ",")
        B(3) = Split(dr("CountLate3_P"), ",") : B(4) = Split(dr("CountLate4_P"), ",")
        B(5) = Split(dr("CountLate5_P"), ",") : B(6) = Split(dr("CountLate6_P"), ",")
        B(7) = Split(dr("CountLate7_P"), ",") : B(8) = Split(dr("CountLate8_P"), ",")
        txtCountLate1_P1.Text = B(1)(0) : txtCountLate1_P2.Text = B(1)(1) : txtCountLate1_P3.Text = B(1)(2)
        txtCountLate2_P1.Text = B(2)(0) : txtCountLate2_P2.Text = B(2)(1) : txtCountLate2_P3.Text = B(2)(2)
        txtCountLate3_P1.Text = B(3)(0) : txtCountLate3_P2.Text = B(3)(1) : txtCountLate3_P3.Text = B(3)(2)
        txtCountLate4_P1.Text = B(4)(0) : txtCountLate4_P2.Text = B(4)(1) : txtCountLate4_P3.Text = B(4)(2)
        txtCountLate5_P1.Text = B(5)(0) : txtCountLate5_P2.Text = B(5)(1) : txtCountLate5_P3.Text = B(5)(2)
        txtCountLate6_P1.Text = B(6)(0) : txtCountLate6_P2.Text = B(6)(1) : txtCountLate6_P3.Text = B(6)(2)
        txtCountLate7_P1.Text = B(7)(0) : txtCountLate7_P2.Text = B(7)(1) : txtCountLate7_P3.Text = B(7)(2)
        txtCountLate8_P1.Text = B(8)(0) : txtCountLate8_P2.Text = B(8)(1) : txtCountLate8_P3.Text = B(8)(2)

        ''về sớm
        ReDim i(8), j(8), A(8)
        ' The overtime arrays get slots 1 to 12 because overtime has twelve numbered rows instead
        ' of eight.
        ReDim B1(12), C2(12), k(12)
        ckbOverBeforce.Checked = dr("ckOverBeforce")
        ' Appending "" turns a null OverBeforce into an empty string, so the box shows blank
        ' instead of the method failing.
        txtOverBeforceTime.Text = dr("OverBeforce") & ""

        ' Same single-button rule as CkLate_To_Abs: only the chosen button is set.
        Ck = dr("ckBeforce_To_Abs")
        If Ck = True Then
            rdb_CkBeforce_To_Abs.Checked = True
        Else
            rdb_CkBeforce_To_Abs2.Checked = True
        End If
        ' A null Beforce_AbsHour shows as an empty box thanks to the appended "".
        txt_Beforce_AbsHour.Text = dr("Beforce_AbsHour") & ""

        ckb_NoCountBeforce.Checked = dr("ck_NoCountBeforce")
        ' ck_CutBeforceD chooses between the two deduction modes; both buttons are assigned.
        If dr("ck_CutBeforceD") = True Then
            rdb_ck_CutbeforceD.Checked = True : rdb_ck_CutbeforceD2.Checked = False
        Else
            rdb_ck_CutbeforceD.Checked = False : rdb_ck_CutbeforceD2.Checked = True
        End If
        ' The splits run unguarded and need non-null text, but the display below is inside a Try.
        i(1) = Split(dr("CutBeforce1_D"), ",") : i(2) = Split(dr("CutBeforce2_D"), ",")
        i(3) = Split(dr("CutBeforce3_D"), ",") : i(4) = Split(dr("CutBeforce4_D"), ",")
        i(5) = Split(dr("CutBeforce5_D"), ",") : i(6) = Split(dr("CutBeforce6_D"), ",")
        i(7) = Split(dr("CutBeforce7_D"), ",") : i(8) = Split(dr("CutBeforce8_D"), ",")
        Try
            ' If any row has fewer than three parts, assignment stops at that element; the boxes
            ' from there on keep their previous text, and no error reaches the caller.
            txt_Cut_Beforce1_D1.Text = i(1)(0) : txt_Cut_Beforce1_D2.Text = i(1)(1) : txt_Cut_Beforce1_D3.Text = i(1)(2)
            txt_Cut_Beforce2_D1.Text = i(2)(0) : txt_Cut_Beforce2_D2.Text = i(2)(1) : txt_Cut_Beforce2_D3.Text = i(2)(2)
            txt_Cut_Beforce3_D1.Text = i(3)(0) : txt_Cut_Beforce3_D2.Text = i(3)(1) : txt_Cut_Beforce3_D3.Text = i(3)(2)
            txt_Cut_Beforce4_D1.Text = i(4)(0) : txt_Cut_Beforce4_D2.Text = i(4)(1) : txt_Cut_Beforce4_D3.Text = i(4)(2)
            txt_Cut_Beforce5_D1.Text = i(5)(0) : txt_Cut_Beforce5_D2.Text = i(5)(1) : txt_Cut_Beforce5_D3.Text = i(5)(2)
            txt_Cut_Beforce6_D1.Text = i(6)(0) : txt_Cut_Beforce6_D2.Text = i(6)(1) : txt_Cut_Beforce6_D3.Text = i(6)(2)
            txt_Cut_Beforce7_D1.Text = i(7)(0) : txt_Cut_Beforce7_D2.Text = i(7)(1) : txt_Cut_Beforce7_D3.Text = i(7)(2)
            txt_Cut_Beforce8_D1.Text = i(8)(0) : txt_Cut_Beforce8_D2.Text = i(8)(1) : txt_Cut_Beforce8_D3.Text = i(8)(2)
        Catch ex As Exception
        End Try

        ' Ck_CutBeforceP selects one of the pair, both set explicitly.
        If dr("Ck_CutBeforceP") = True Then
            rdbCk_CutBeforceP.Checked = True : rdbCk_CutBeforceP2.Checked = False
        Else
            rdbCk_CutBeforceP.Checked = False : rdbCk_CutBeforceP2.Checked = True
        End If
        ' Reuses j, which was re-dimensioned above, for the CutBeforceN_P rows.
        j(1) = Split(dr("CutBeforce1_P"), ",") : j(2) = Split(dr("CutBeforce2_P"), ",")
        j(3) = Split(dr("CutBeforce3_P"), ",") : j(4) = Split(dr("CutBeforce4_P"), ",")
        j(5) = Split(dr("CutBeforce5_P"), ",") : j(6) = Split(dr("CutBeforce6_P"), ",")
        j(7) = Split(dr("CutBeforce7_P"), ",") : j(8) = Split(dr("CutBeforce8_P"), ",")
        Try
            ' Same partial-fill behaviour as the early-leave D rows when a value is short.
            txt_CutBeforce1_P1.Text = j(1)(0) : txt_CutBeforce1_P2.Text = j(1)(1) : txt_CutBeforce1_P3.Text = j(1)(2)
            txt_CutBeforce2_P1.Text = j(2)(0) : txt_CutBeforce2_P2.Text = j(2)(1) : txt_CutBeforce2_P3.Text = j(2)(2)
            txt_CutBeforce3_P1.Text = j(3)(0) : txt_CutBeforce3_P2.Text = j(3)(1) : txt_CutBeforce3_P3.Text = j(3)(2)
            txt_CutBeforce4_P1.Text = j(4)(0) : txt_CutBeforce4_P2.Text = j(4)(1) : txt_CutBeforce4_P3.Text = j(4)(2)
            txt_CutBeforce5_P1.Text = j(5)(0) : txt_CutBeforce5_P2.Text = j(5)(1) : txt_CutBeforce5_P3.Text = j(5)(2)
            txt_CutBeforce6_P1.Text = j(6)(0) : txt_CutBeforce6_P2.Text = j(6)(1) : txt_CutBeforce6_P3.Text = j(6)(2)
            txt_CutBeforce7_P1.Text = j(7)(0) : txt_CutBeforce7_P2.Text = j(7)(1) : txt_CutBeforce7_P3.Text = j(7)(2)
            txt_CutBeforce8_P1.Text = j(8)(0) : txt_CutBeforce8_P2.Text = j(8)(1) : txt_CutBeforce8_P3.Text = j(8)(2)
        Catch ex As Exception
        End Try

        ' The value is concatenated with "" before the Boolean conversion. Stored True or False
        ' converts, but a null becomes "", which does not convert and ends the method with an
        ' error.
        ckb_ckCountBeforceP.Checked = dr("ckCountBeforceP") & ""
        If dr("ckBeforce_TimeorMoney") = True Then
            ' RadioButton7 is the counterpart of rdb_Ckbforce_TimeorMoney; exactly one of the two
            ' ends up checked.
            rdb_Ckbforce_TimeorMoney.Checked = True : RadioButton7.Checked = False
        Else
            rdb_Ckbforce_TimeorMoney.Checked = False : RadioButton7.Checked = True
        End If
        ' A carries the CountBeforceN_P rows; the splits need non-null text.
        A(1) = Split(dr("CountBeforce1_P"), ",") : A(2) = Split(dr("CountBeforce2_P"), ",")
        A(3) = Split(dr("CountBeforce3_P"), ",") : A(4) = Split(dr("CountBeforce4_P"), ",")
        A(5) = Split(dr("CountBeforce5_P"), ",") : A(6) = Split(dr("CountBeforce6_P"), ",")
        A(7) = Split(dr("CountBeforce7_P"), ",") : A(8) = Split(dr("CountBeforce8_P"), ",")
        Try
            ' A short row stops the fill here, leaving the later count boxes unchanged.
            txt_Countbeforce1_P1.Text = A(1)(0) : txt_Countbeforce1_P2.Text = A(1)(1) : txt_Countbeforce1_P3.Text = A(1)(2)
            txt_Countbeforce2_P1.Text = A(2)(0) : txt_Countbeforce2_P2.Text = A(2)(1) : txt_Countbeforce2_P3.Text = A(2)(2)
            txt_Countbeforce3_P1.Text = A(3)(0) : txt_Countbeforce3_P2.Text = A(3)(1) : txt_Countbeforce3_P3.Text = A(3)(2)
            txt_Countbeforce4_P1.Text = A(4)(0) : txt_Countbeforce4_P2.Text = A(4)(1) : txt_Countbeforce4_P3.Text = A(4)(2)
            txt_Countbeforce5_P1.Text = A(5)(0) : txt_Countbeforce5_P2.Text = A(5)(1) : txt_Countbeforce5_P3.Text = A(5)(2)
            txt_Countbeforce6_P1.Text = A(6)(0) : txt_Countbeforce6_P2.Text = A(6)(1) : txt_Countbeforce6_P3.Text = A(6)(2)
            txt_Countbeforce7_P1.Text = A(7)(0) : txt_Countbeforce7_P2.Text = A(7)(1) : txt_Countbeforce7_P3.Text = A(7)(2)
            txt_Countbeforce8_P1.Text = A(8)(0) : txt_Countbeforce8_P2.Text = A(8)(1) : txt_Countbeforce8_P3.Text = A(8)(2)
        Catch ex As Exception
        End Try

        ''tăng ca
        ckb_ck_CutOT.Checked = dr("Ck_CutOT")
        ' Ck_CutAllTimeOT is read directly, so it must be present; both buttons are assigned.
        If dr("Ck_CutAllTimeOT") = True Then
            rdb_Ck_CutAllTimeOT.Checked = True : rdb_Ck_CutAllTimeOT2.Checked = False
        Else
            rdb_Ck_CutAllTimeOT.Checked = False : rdb_Ck_CutAllTimeOT2.Checked = True
        End If
        ' Rows 1 to 8 of CutOT_D are read directly and must exist with text. Rows 9 to 12 below
        ' fall back to "0,0,0", which shows zeros in those boxes, when their column is missing or
        ' null.
        B1(1) = Split(dr("CutOT1_D"), ",") : B1(2) = Split(dr("CutOT2_D"), ",")
        B1(3) = Split(dr("CutOT3_D"), ",") : B1(4) = Split(dr("CutOT4_D"), ",")
        B1(5) = Split(dr("CutOT5_D"), ",") : B1(6) = Split(dr("CutOT6_D"), ",")
        B1(7) = Split(dr("CutOT7_D"), ",") : B1(8) = Split(dr("CutOT8_D"), ",")
        Try
            B1(9) = Split(dr("CutOT9_D"), ",")
        Catch ex As Exception
            ' The fallback string always splits into exactly three "0" parts, so the display block
            ' never fails on this row.
            B1(9) = Split("0,0,0", ",")
        End Try
        Try
            B1(10) = Split(dr("CutOT10_D"), ",")
        Catch ex As Exception
            B1(10) = Split("0,0,0", ",")
        End Try
        Try
            B1(11) = Split(dr("CutOT11_D"), ",")
        Catch ex As Exception
            B1(11) = Split("0,0,0", ",")
        End Try
        Try
            B1(12) = Split(dr("CutOT12_D"), ",")
        Catch ex As Exception
            B1(12) = Split("0,0,0", ",")
        End Try
        ' One Try covers all twelve rows, so an error in row N leaves rows N to 12 unchanged from
        ' that point.
        Try
            txt_CutOT1_D1.Text = B1(1)(0) : txt_CutOT1_D2.Text = B1(1)(1) : txt_CutOT1_D3.Text = B1(1)(2)
            txt_CutOT2_D1.Text = B1(2)(0) : txt_CutOT2_D2.Text = B1(2)(1) : txt_CutOT2_D3.Text = B1(2)(2)
            txt_CutOT3_D1.Text = B1(3)(0) : txt_CutOT3_D2.Text = B1(3)(1) : txt_CutOT3_D3.Text = B1(3)(2)
            txt_CutOT4_D1.Text = B1(4)(0) : txt_CutOT4_D2.Text = B1(4)(1) : txt_CutOT4_D3.Text = B1(4)(2)
            txt_CutOT5_D1.Text = B1(5)(0) : txt_CutOT5_D2.Text = B1(5)(1) : txt_CutOT5_D3.Text = B1(5)(2)
            txt_CutOT6_D1.Text = B1(6)(0) : txt_CutOT6_D2.Text = B1(6)(1) : txt_CutOT6_D3.Text = B1(6)(2)
            txt_CutOT7_D1.Text = B1(7)(0) : txt_CutOT7_D2.Text = B1(7)(1) : txt_CutOT7_D3.Text = B1(7)(2)
            txt_CutOT8_D1.Text = B1(8)(0) : txt_CutOT8_D2.Text = B1(8)(1) : txt_CutOT8_D3.Text = B1(8)(2)
            txt_CutOT9_D1.Text = B1(9)(0) : txt_CutOT9_D2.Text = B1(9)(1) : txt_CutOT9_D3.Text = B1(9)(2)
            txt_CutOT10_D1.Text = B1(10)(0) : txt_CutOT10_D2.Text = B1(10)(1) : txt_CutOT10_D3.Text = B1(10)(2)
            txt_CutOT11_D1.Text = B1(11)(0) : txt_CutOT11_D2.Text = B1(11)(1) : txt_CutOT11_D3.Text = B1(11)(2)
            txt_CutOT12_D1.Text = B1(12)(0) : txt_CutOT12_D2.Text = B1(12)(1) : txt_CutOT12_D3.Text = B1(12)(2)
        Catch ex As Exception

        End Try
        Try
            ' The first CutOT row may carry a fourth part for txtOTOver. "30,60,1,120" fills the
            ' row 1 boxes with 30, 60 and 1 and txtOTOver with 120, while "30,60,1" raises
            ' IndexOutOfRangeException and the box shows "0".
            txtOTOver.Text = B1(1)(3)
        Catch ex As Exception
            txtOTOver.Text = "0"
        End Try
        Try
            ' This flag and the four after it fall back to unchecked when the column is missing or
            ' null.
            ck_LateToPayroll.Checked = dr("CkLateToPayroll")
        Catch ex As Exception
            ck_LateToPayroll.Checked = False
        End Try
        Try
            ck_BeforceToPayroll.Checked = dr("CkBeforceToPayroll")
        Catch ex As Exception
            ck_BeforceToPayroll.Checked = False
        End Try
        Try
            ck_ProcessOTAll.Checked = dr("ck_ProcessOTAll")
        Catch ex As Exception
            ck_ProcessOTAll.Checked = False
        End Try
        Try
            ckb_ck_CUTLate.Checked = dr("ck_CUTLate")
        Catch ex As Exception
            ckb_ck_CUTLate.Checked = False
        End Try
        Try
            ckb_CK_CUTBeforce.Checked = dr("CK_CUTBeforce")
        Catch ex As Exception
            ckb_CK_CUTBeforce.Checked = False
        End Try
        ' Builds the names CutOT1_P through CutOT12_P. Each missing or null one becomes three
        ' zeros, so k always has twelve filled slots before the display.
        For p = 1 To 12
            Try
                k(p) = Split(dr("CutOT" & p & "_P"), ",")
            Catch ex As Exception
                k(p) = Split("0,0,0", ",")
            End Try
        Next
        Try
            ' A stored row with fewer than three parts stops the fill at that point; later
            ' overtime P boxes keep their text.
            txt_CutOT1_P1.Text = k(1)(0) : txt_CutOT1_P2.Text = k(1)(1) : txt_CutOT1_P3.Text = k(1)(2)
            txt_CutOT2_P1.Text = k(2)(0) : txt_CutOT2_P2.Text = k(2)(1) : txt_CutOT2_P3.Text = k(2)(2)
            txt_CutOT3_P1.Text = k(3)(0) : txt_CutOT3_P2.Text = k(3)(1) : txt_CutOT3_P3.Text = k(3)(2)
            txt_CutOT4_P1.Text = k(4)(0) : txt_CutOT4_P2.Text = k(4)(1) : txt_CutOT4_P3.Text = k(4)(2)
            txt_CutOT5_P1.Text = k(5)(0) : txt_CutOT5_P2.Text = k(5)(1) : txt_CutOT5_P3.Text = k(5)(2)
            txt_CutOT6_P1.Text = k(6)(0) : txt_CutOT6_P2.Text = k(6)(1) : txt_CutOT6_P3.Text = k(6)(2)
            txt_CutOT7_P1.Text = k(7)(0) : txt_CutOT7_P2.Text = k(7)(1) : txt_CutOT7_P3.Text = k(7)(2)
            txt_CutOT8_P1.Text = k(8)(0) : txt_CutOT8_P2.Text = k(8)(1) : txt_CutOT8_P3.Text = k(8)(2)
            txt_CutOT9_P1.Text = k(9)(0) : txt_CutOT9_P2.Text = k(9)(1) : txt_CutOT9_P3.Text = k(9)(2)
            txt_CutOT10_P1.Text = k(10)(0) : txt_CutOT10_P2.Text = k(10)(1) : txt_CutOT10_P3.Text = k(10)(2)
            txt_CutOT11_P1.Text = k(11)(0) : txt_CutOT11_P2.Text = k(11)(1) : txt_CutOT11_P3.Text = k(11)(2)
            txt_CutOT12_P1.Text = k(12)(0) : txt_CutOT12_P2.Text = k(12)(1) : txt_CutOT12_P3.Text = k(12)(2)
        Catch ex As Exception

        End Try
        Try

            ' If ck_cutAlltimeOTP is missing or null, the second button is chosen, the same
            ' outcome as a False value.
            If dr("ck_cutAlltimeOTP") = True Then
                rdb_Ck_CutAllTimeOTP.Checked = True
                rdb_Ck_CutAllTimeOTP2.Checked = False
            Else
                rdb_Ck_CutAllTimeOTP.Checked = False
                rdb_Ck_CutAllTimeOTP2.Checked = True
            End If
        Catch ex As Exception
            rdb_Ck_CutAllTimeOTP.Checked = False
            rdb_Ck_CutAllTimeOTP2.Checked = True
        End Try
        Try
            ' Missing, null or False all leave the box unchecked.
            If dr("ck_Late_All_Beforce") = True Then
                ck_Late_All_Beforce.Checked = True
            Else
                ck_Late_All_Beforce.Checked = False
            End If
        Catch ex As Exception
            ck_Late_All_Beforce.Checked = False
        End Try
        ' Column names are "CutLate2" followed by the row number, so p = 1 to 8 reads CutLate21_D
        ' to CutLate28_D; for example, p = 3 reads CutLate23_D. L2 keeps its size from the start
        ' of the method, slots 1 to 8.
        For p = 1 To 8
            Try
                L2(p) = Split(dr("CutLate2" & p & "_D"), ",")
            Catch ex As Exception
                L2(p) = Split("0,0,0", ",")
            End Try
        Next
        Try
            ' The CutLate2N_D columns fill the txtCut2LateN_P boxes, three parts per row.
            txtCut2Late1_P1.Text = L2(1)(0) : txtCut2Late1_P2.Text = L2(1)(1) : txtCut2Late1_P3.Text = L2(1)(2)
            txtCut2Late2_P1.Text = L2(2)(0) : txtCut2Late2_P2.Text = L2(2)(1) : txtCut2Late2_P3.Text = L2(2)(2)
            txtCut2Late3_P1.Text = L2(3)(0) : txtCut2Late3_P2.Text = L2(3)(1) : txtCut2Late3_P3.Text = L2(3)(2)
            txtCut2Late4_P1.Text = L2(4)(0) : txtCut2Late4_P2.Text = L2(4)(1) : txtCut2Late4_P3.Text = L2(4)(2)
            txtCut2Late5_P1.Text = L2(5)(0) : txtCut2Late5_P2.Text = L2(5)(1) : txtCut2Late5_P3.Text = L2(5)(2)
            txtCut2Late6_P1.Text = L2(6)(0) : txtCut2Late6_P2.Text = L2(6)(1) : txtCut2Late6_P3.Text = L2(6)(2)
            txtCut2Late7_P1.Text = L2(7)(0) : txtCut2Late7_P2.Text = L2(7)(1) : txtCut2Late7_P3.Text = L2(7)(2)
            txtCut2Late8_P1.Text = L2(8)(0) : txtCut2Late8_P2.Text = L2(8)(1) : txtCut2Late8_P3.Text = L2(8)(2)
        Catch ex As Exception

        End Try
        ' Reads Cut2OT1_D to Cut2OT12_D into C2, with "0,0,0" for any missing or null column.
        For p = 1 To 12
            Try
                C2(p) = Split(dr("Cut2OT" & p & "_D"), ",")
            Catch ex As Exception
                C2(p) = Split("0,0,0", ",")
            End Try
        Next
        Try
            ' One Try for all twelve rows: a short stored value halts the fill there.
            txt_2CutOT1_D1.Text = C2(1)(0) : txt_2CutOT1_D2.Text = C2(1)(1) : txt_2CutOT1_D3.Text = C2(1)(2)
            txt_2CutOT2_D1.Text = C2(2)(0) : txt_2CutOT2_D2.Text = C2(2)(1) : txt_2CutOT2_D3.Text = C2(2)(2)
            txt_2CutOT3_D1.Text = C2(3)(0) : txt_2CutOT3_D2.Text = C2(3)(1) : txt_2CutOT3_D3.Text = C2(3)(2)
            txt_2CutOT4_D1.Text = C2(4)(0) : txt_2CutOT4_D2.Text = C2(4)(1) : txt_2CutOT4_D3.Text = C2(4)(2)
            txt_2CutOT5_D1.Text = C2(5)(0) : txt_2CutOT5_D2.Text = C2(5)(1) : txt_2CutOT5_D3.Text = C2(5)(2)
            txt_2CutOT6_D1.Text = C2(6)(0) : txt_2CutOT6_D2.Text = C2(6)(1) : txt_2CutOT6_D3.Text = C2(6)(2)
            txt_2CutOT7_D1.Text = C2(7)(0) : txt_2CutOT7_D2.Text = C2(7)(1) : txt_2CutOT7_D3.Text = C2(7)(2)
            txt_2CutOT8_D1.Text = C2(8)(0) : txt_2CutOT8_D2.Text = C2(8)(1) : txt_2CutOT8_D3.Text = C2(8)(2)
            txt_2CutOT9_D1.Text = C2(9)(0) : txt_2CutOT9_D2.Text = C2(9)(1) : txt_2CutOT9_D3.Text = C2(9)(2)
            txt_2CutOT10_D1.Text = C2(10)(0) : txt_2CutOT10_D2.Text = C2(10)(1) : txt_2CutOT10_D3.Text = C2(10)(2)
            txt_2CutOT11_D1.Text = C2(11)(0) : txt_2CutOT11_D2.Text = C2(11)(1) : txt_2CutOT11_D3.Text = C2(11)(2)
            txt_2CutOT12_D1.Text = C2(12)(0) : txt_2CutOT12_D2.Text = C2(12)(1) : txt_2CutOT12_D3.Text = C2(12)(2)
        Catch ex As Exception

        End Try

        Try
            ' This flag and the three CKNoCut boxes below each fall back to unchecked
            ' independently.
            ck_SumBreakLate.Checked = dr("ck_SumBreakLate")
        Catch ex As Exception
            ck_SumBreakLate.Checked = False
        End Try
        Try
            CKNoCut_N.Checked = dr("CKNoCut_N")
        Catch ex As Exception
            CKNoCut_N.Checked = False
        End Try
        Try
            CKNoCut_H.Checked = dr("CKNoCut_H")
        Catch ex As Exception
            CKNoCut_H.Checked = False
        End Try
        Try
            CKNoCut_HD.Checked = dr("CKNoCut_HD")
        Catch ex As Exception
            CKNoCut_HD.Checked = False
        End Try

        ''Ca Thuong
        Try
            ' SP1 packs five groups of three parts into one string, 15 parts in all. Group g uses
            ' parts 3(g-1), 3(g-1)+1 and 3(g-1)+2, so group 4 reads s(9), s(10) and s(11) into
            ' CTS14, CTE14 and CTB14. Fewer than 15 parts stops the fill at the first missing
            ' index, and a missing or null SP1 changes nothing.
            Dim s() As String = Split(dr("SP1"), ",")
            CTS11.Text = s(0) : CTE11.Text = s(1) : CTB11.Text = s(2)
            CTS12.Text = s(3) : CTE12.Text = s(4) : CTB12.Text = s(5)
            CTS13.Text = s(6) : CTE13.Text = s(7) : CTB13.Text = s(8)
            CTS14.Text = s(9) : CTE14.Text = s(10) : CTB14.Text = s(11)
            CTS15.Text = s(12) : CTE15.Text = s(13) : CTB15.Text = s(14)
        Catch ex As Exception

        End Try
        Try
            ' SP2 follows the same 15-part layout, filling the boxes whose first digit is 2.
            Dim s() As String = Split(dr("SP2"), ",")
            CTS21.Text = s(0) : CTE21.Text = s(1) : CTB21.Text = s(2)
            CTS22.Text = s(3) : CTE22.Text = s(4) : CTB22.Text = s(5)
            CTS23.Text = s(6) : CTE23.Text = s(7) : CTB23.Text = s(8)
            CTS24.Text = s(9) : CTE24.Text = s(10) : CTB24.Text = s(11)
            CTS25.Text = s(12) : CTE25.Text = s(13) : CTB25.Text = s(14)
        Catch ex As Exception

        End Try
        Try
            ' SP3 fills the boxes whose first digit is 3, same layout.
            Dim s() As String = Split(dr("SP3"), ",")
            CTS31.Text = s(0) : CTE31.Text = s(1) : CTB31.Text = s(2)
            CTS32.Text = s(3) : CTE32.Text = s(4) : CTB32.Text = s(5)
            CTS33.Text = s(6) : CTE33.Text = s(7) : CTB33.Text = s(8)
            CTS34.Text = s(9) : CTE34.Text = s(10) : CTB34.Text = s(11)
            CTS35.Text = s(12) : CTE35.Text = s(13) : CTB35.Text = s(14)
        Catch ex As Exception

        End Try
        Try
            ' SP4 fills the boxes whose first digit is 4, same layout.
            Dim s() As String = Split(dr("SP4"), ",")
            CTS41.Text = s(0) : CTE41.Text = s(1) : CTB41.Text = s(2)
            CTS42.Text = s(3) : CTE42.Text = s(4) : CTB42.Text = s(5)
            CTS43.Text = s(6) : CTE43.Text = s(7) : CTB43.Text = s(8)
            CTS44.Text = s(9) : CTE44.Text = s(10) : CTB44.Text = s(11)
            CTS45.Text = s(12) : CTE45.Text = s(13) : CTB45.Text = s(14)
        Catch ex As Exception

        End Try

        ''Ca đêm
        Try
            ' The SB columns use the same 15-part, five-group layout for the DCT, DCE and DCB
            ' boxes; SB1 fills the boxes whose first digit is 1.
            Dim s() As String = Split(dr("SB1"), ",")
            DCT11.Text = s(0) : DCE11.Text = s(1) : DCB11.Text = s(2)
            DCT12.Text = s(3) : DCE12.Text = s(4) : DCB12.Text = s(5)
            DCT13.Text = s(6) : DCE13.Text = s(7) : DCB13.Text = s(8)
            DCT14.Text = s(9) : DCE14.Text = s(10) : DCB14.Text = s(11)
            DCT15.Text = s(12) : DCE15.Text = s(13) : DCB15.Text = s(14)
        Catch ex As Exception

        End Try
        Try
            ' SB2 fills the DC boxes whose first digit is 2.
            Dim s() As String = Split(dr("SB2"), ",")
            DCT21.Text = s(0) : DCE21.Text = s(1) : DCB21.Text = s(2)
            DCT22.Text = s(3) : DCE22.Text = s(4) : DCB22.Text = s(5)
            DCT23.Text = s(6) : DCE23.Text = s(7) : DCB23.Text = s(8)
            DCT24.Text = s(9) : DCE24.Text = s(10) : DCB24.Text = s(11)
            DCT25.Text = s(12) : DCE25.Text = s(13) : DCB25.Text = s(14)
        Catch ex As Exception

        End Try
        Try
            ' SB3 fills the DC boxes whose first digit is 3.
            Dim s() As String = Split(dr("SB3"), ",")
            DCT31.Text = s(0) : DCE31.Text = s(1) : DCB31.Text = s(2)
            DCT32.Text = s(3) : DCE32.Text = s(4) : DCB32.Text = s(5)
            DCT33.Text = s(6) : DCE33.Text = s(7) : DCB33.Text = s(8)
            DCT34.Text = s(9) : DCE34.Text = s(10) : DCB34.Text = s(11)
            DCT35.Text = s(12) : DCE35.Text = s(13) : DCB35.Text = s(14)
        Catch ex As Exception

        End Try
        Try
            ' SB4 fills the DC boxes whose first digit is 4.
            Dim s() As String = Split(dr("SB4"), ",")
            DCT41.Text = s(0) : DCE41.Text = s(1) : DCB41.Text = s(2)
            DCT42.Text = s(3) : DCE42.Text = s(4) : DCB42.Text = s(5)
            DCT43.Text = s(6) : DCE43.Text = s(7) : DCB43.Text = s(8)
            DCT44.Text = s(9) : DCE44.Text = s(10) : DCB44.Text = s(11)
            DCT45.Text = s(12) : DCE45.Text = s(13) : DCB45.Text = s(14)
        Catch ex As Exception

        End Try


        ''Đoạn code mới:
        Dim tA(12)() As String, tB(12)() As String
        ' These column names have no underscore before the number: CutOT_A1 to CutOT_A12 and
        ' CutOT_B1 to CutOT_B12. Each missing or null one becomes "0,0,0", and the A and B reads
        ' fail independently.
        For p = 1 To 12
            Try
                tB(p) = Split(dr("CutOT_B" & p), ",")
            Catch ex As Exception
                tB(p) = Split("0,0,0", ",")
            End Try
            Try
                tA(p) = Split(dr("CutOT_A" & p), ",")
            Catch ex As Exception
                tA(p) = Split("0,0,0", ",")
            End Try
        Next
        ' Not wrapped in Try. The fallback guarantees three parts only for missing or null
        ' columns, so a stored value with fewer than three parts still throws out of the method.
        TxtCUTOTA1_1.Text = tA(1)(0) : TxtCUTOTA1_2.Text = tA(1)(1) : TxtCUTOTA1_3.Text = tA(1)(2)
        TxtCUTOTA2_1.Text = tA(2)(0) : TxtCUTOTA2_2.Text = tA(2)(1) : TxtCUTOTA2_3.Text = tA(2)(2)
        TxtCUTOTA3_1.Text = tA(3)(0) : TxtCUTOTA3_2.Text = tA(3)(1) : TxtCUTOTA3_3.Text = tA(3)(2)
        TxtCUTOTA4_1.Text = tA(4)(0) : TxtCUTOTA4_2.Text = tA(4)(1) : TxtCUTOTA4_3.Text = tA(4)(2)
        TxtCUTOTA5_1.Text = tA(5)(0) : TxtCUTOTA5_2.Text = tA(5)(1) : TxtCUTOTA5_3.Text = tA(5)(2)
        TxtCUTOTA6_1.Text = tA(6)(0) : TxtCUTOTA6_2.Text = tA(6)(1) : TxtCUTOTA6_3.Text = tA(6)(2)
        TxtCUTOTA7_1.Text = tA(7)(0) : TxtCUTOTA7_2.Text = tA(7)(1) : TxtCUTOTA7_3.Text = tA(7)(2)
        TxtCUTOTA8_1.Text = tA(8)(0) : TxtCUTOTA8_2.Text = tA(8)(1) : TxtCUTOTA8_3.Text = tA(8)(2)
        TxtCUTOTA9_1.Text = tA(9)(0) : TxtCUTOTA9_2.Text = tA(9)(1) : TxtCUTOTA9_3.Text = tA(9)(2)
        TxtCUTOTA10_1.Text = tA(10)(0) : TxtCUTOTA10_2.Text = tA(10)(1) : TxtCUTOTA10_3.Text = tA(10)(2)
        TxtCUTOTA11_1.Text = tA(11)(0) : TxtCUTOTA11_2.Text = tA(11)(1) : TxtCUTOTA11_3.Text = tA(11)(2)
        TxtCUTOTA12_1.Text = tA(12)(0) : TxtCUTOTA12_2.Text = tA(12)(1) : TxtCUTOTA12_3.Text = tA(12)(2)

        ' The B rows are filled only after all A rows succeed, so an error in an A row leaves
        ' every B box unchanged.
        TxtCUTOTB1_1.Text = tB(1)(0) : TxtCUTOTB1_2.Text = tB(1)(1) : TxtCUTOTB1_3.Text = tB(1)(2)
        TxtCUTOTB2_1.Text = tB(2)(0) : TxtCUTOTB2_2.Text = tB(2)(1) : TxtCUTOTB2_3.Text = tB(2)(2)
        TxtCUTOTB3_1.Text = tB(3)(0) : TxtCUTOTB3_2.Text = tB(3)(1) : TxtCUTOTB3_3.Text = tB(3)(2)
        TxtCUTOTB4_1.Text = tB(4)(0) : TxtCUTOTB4_2.Text = tB(4)(1) : TxtCUTOTB4_3.Text = tB(4)(2)
        TxtCUTOTB5_1.Text = tB(5)(0) : TxtCUTOTB5_2.Text = tB(5)(1) : TxtCUTOTB5_3.Text = tB(5)(2)
        TxtCUTOTB6_1.Text = tB(6)(0) : TxtCUTOTB6_2.Text = tB(6)(1) : TxtCUTOTB6_3.Text = tB(6)(2)
        TxtCUTOTB7_1.Text = tB(7)(0) : TxtCUTOTB7_2.Text = tB(7)(1) : TxtCUTOTB7_3.Text = tB(7)(2)
        TxtCUTOTB8_1.Text = tB(8)(0) : TxtCUTOTB8_2.Text = tB(8)(1) : TxtCUTOTB8_3.Text = tB(8)(2)
        TxtCUTOTB9_1.Text = tB(9)(0) : TxtCUTOTB9_2.Text = tB(9)(1) : TxtCUTOTB9_3.Text = tB(9)(2)
        TxtCUTOTB10_1.Text = tB(10)(0) : TxtCUTOTB10_2.Text = tB(10)(1) : TxtCUTOTB10_3.Text = tB(10)(2)
        TxtCUTOTB11_1.Text = tB(11)(0) : TxtCUTOTB11_2.Text = tB(11)(1) : TxtCUTOTB11_3.Text = tB(11)(2)
        TxtCUTOTB12_1.Text = tB(12)(0) : TxtCUTOTB12_2.Text = tB(12)(1) : TxtCUTOTB12_3.Text = tB(12)(2)

        ''Đi trễ dec
        Try
            ' Val reads the leading number from the text, so "2.5" shows 2.5 and a null value,
            ' turned into "", shows 0. The Catch covers a missing column.
            Dec_Late.Text = Val(dr("Dec_Late") & "")
        Catch ex As Exception
            Dec_Late.Text = "0"
        End Try
        Try
            ' Missing or null leaves the box unchecked.
            ck_notCalOTH_HD.Checked = dr("ck_notCalOTH_HD")
        Catch ex As Exception
            ck_notCalOTH_HD.Checked = False
        End Try
        ' These two boxes are loaded only when LoginTime.TypeProcess equals 262; in every other
        ' case they keep their current state.
        If LoginTime.TypeProcess = 262 Then
            Try
                ' Each of the two flags falls back to unchecked on its own when its column is
                ' missing or null.
                HCKElary.Checked = dr("HCKElary")
            Catch ex As Exception
                HCKElary.Checked = False
            End Try
            Try
                HCKLate.Checked = dr("HCKLate")
            Catch ex As Exception
                HCKLate.Checked = False
            End Try
        End If

    End Sub

End Class
