Partial Public Class frmShiftSummer
    Inherits System.Windows.Forms.Form

    Private Sub frmShiftClass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadLang()

        ' M gets twelve month names in the login language. Any value other than "T" uses the
        ' English names.
        If LoginTime.Lang = "T" Then
            Dim mTh() As String = _
            {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
            M = mTh

        Else
            Dim mEn() As String = _
            {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
            M = mEn
        End If

        Call LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        Call AddGB()
        ' TAM_SeleClass has to be loaded before mmcSelec.Value is set and before LoadData, which
        ' selects from it.
        Call LoadTableMaster.TAM_SeleClass(ds_Table)
        mmcSelec.SetDataBinding(ds_Table, "TAM_SeleClass")
        Try
            ds_Table.Tables("ShiftClass").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = "Select  summerClass  FROM    TAM_SETUPCompany  Where   ID_Company= " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "ShiftClass", False)
        If ds_Table.Tables("ShiftClass").Rows.Count > 0 Then
            ' Appending "" turns a DBNull summerClass into an empty string, so a null or blank
            ' value selects entry 0.
            If ds_Table.Tables("ShiftClass").Rows(0)("summerClass") & "" = "" Then
                mmcSelec.Value = 0
            Else
                mmcSelec.Value = ds_Table.Tables("ShiftClass").Rows(0)("summerClass")
            End If

            ' The class list is loaded only when the company has a setup row. Otherwise the grid
            ' stays unbound and ShowData falls through to Clr.
            Call LoadData()
        End If
        ' "165" is the same menu code used for the edit-rights check below.
        Call SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "165")

        ' The ckSummer table is filled by one of two loaders depending on TypeProcess. Both fill
        ' the table bound to MccCkSum on the next line.
        If LoginTime.TypeProcess = 172 Then
            Call LoadTableMaster.ckSummerDalvato(ds_Table)
        Else
            Call LoadTableMaster.ckSummer(ds_Table)
        End If
        MccCkSum.SetDataBinding(ds_Table, "ckSummer")
        ' Rights are checked only when Type_OpenMenu is 1. In every other case the buttons keep
        ' their designer state.
        If LoginTime.Type_OpenMenu = 1 Then
            Button1.Enabled = LoginTime.Ck_MENU_VADE("165", "E")
            Button2.Enabled = LoginTime.Ck_MENU_VADE("165", "E")
        End If
        ' ShowData runs last because it reads the current row of "Data", which LoadData has just
        ' bound.
        Call ShowData()
    End Sub
    ''' <summary>
    ''' Reloads the class list for the selection in mmcSelec into the "Data" table and the grid.
    ''' </summary>
    Public Sub LoadData()
        Dim r() As DataRow
        Try
            ' Clear throws when the table does not exist yet, for example on the first load. The
            ' empty Catch lets that first call go on.
            ds_Table.Tables("Data").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' mmcSelec.Value must match an ID row in TAM_SeleClass, because r(0) is read without a
        ' count check.
        r = ds_Table.Tables("TAM_SeleClass").Select("ID=" & mmcSelec.Value)
        ' P_Value holds the query text that lists the classes. When it is empty the grid is not
        ' rebound and keeps its old source.
        sqlStr = r(0)("P_Value")
        If sqlStr <> "" Then
            da_Table.GetDataset(ds_Table, sqlStr, "Data", False)
            gexPerson.SetDataBinding(ds_Table, "Data")
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call LoadData()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The default button is No, so pressing Enter does not delete anything.
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่ & "........!!!!", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        Try

            cExecute = New connExecute("")
            ' The delete runs inside a transaction. A failure rolls it back, and the grid is
            ' reloaded either way.
            cExecute.BeginTransaction()
            ' This removes the stored settings of every class in the company, not only the
            ' selected one.
            cmdsqlStr = "Delete From  TAM_ConfigSummerClass  Where  ID_Company =" & LoginTime.ID_Company

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            Try
                If cExecute IsNot Nothing Then cExecute.Rollback()
            Catch
            End Try
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Call LoadData()
    End Sub

    Private Sub gexPerson_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gexPerson.SelectionChanged
        Call ShowData()
    End Sub

    ''' <summary>
    ''' Shows the stored settings of the class selected in the grid. It runs again on every
    ''' selection change.
    ''' </summary>
    Public Sub ShowData()

        ' ckOldData becomes True only after a stored row is found. Both Clr paths below leave it
        ' False.
        ckOldData = False
        Try
            ds_Table.Tables("summer").Clear()
            Reset()
        Catch ex As Exception
        End Try
        Dim r As DataRow

        Try
            ' The class ID comes from the "ID" column of the current row in the bound "Data"
            ' table, so the grid must be bound before this runs.
            sqlStr = " SELECT  * From TAM_ConfigSummerClass " & _
                               " Where  TAM_ConfigSummerClass.ID_Company=" & LoginTime.ID_Company & " and TAM_ConfigSummerClass.ID_Class=" & da_Table.DS_GetColum(Me, ds_Table, "ID", "Data")

            da_Load.GetDataset(ds_Table, sqlStr, "summer", False)
            ' No stored row for this class means the screen shows all zeros. Clr resets the bands
            ' and the day-type radio but not the month or MccCkSum.
            If ds_Table.Tables("summer").Rows.Count <= 0 Then Call Clr() : Exit Sub
        Catch ex As Exception
            Call Clr()
            Exit Sub
        End Try
        ckOldData = True
        ' Slots 1 to 12 are used and slot 0 stays empty, so vSum(n) lines up with column "Sum" & n
        ' and with the band-n text boxes.
        Dim vSum(12)() As String
        Dim i As Integer
        r = ds_Table.Tables("summer").Rows(0)
        Call Clr()

        Try
            ' Val of an empty or non-numeric value is 0, so a null, blank or zero start month all
            ' show month 1.
            If Val(r("M_StartSummer") & "") = 0 Then mccMonth.Value = 1 Else mccMonth.Value = r("M_StartSummer")
        Catch ex As Exception
            mccMonth.Value = 1
        End Try

        ' Only Sum1 to Sum10 are split here. Sum11 and Sum12 are split later inside their own Try
        ' blocks, so a record without those columns still fills bands 1 to 10.
        For i = 1 To 10
            vSum(i) = Split(r("Sum" & i) & "", ",")
        Next


        Try
            ' A null ckTypeDay makes the comparison throw. The empty Catch then leaves both radio
            ' buttons as they were.
            If r("ckTypeDay") = True Then
                RDStart.Checked = True
            Else
                RadioButton2.Checked = True
            End If
        Catch ex As Exception
        End Try

        '---------------------------------------------------------
        If Not (Trim(r("Sum1") & "") = "") Then
            txt_CutOT1_D1.Text = vSum(1)(0)
            txt_CutOT1_D2.Text = vSum(1)(1)
            Txt_11.Text = vSum(1)(2)
            Txt_12.Text = vSum(1)(3)
            Txt_13.Text = vSum(1)(4)
            Txt_14.Text = vSum(1)(5)
            Txt_15.Text = vSum(1)(6)
            Txt_16.Text = vSum(1)(7)
            Txt_17.Text = vSum(1)(8)
            Txt_18.Text = vSum(1)(9)
            Txt_19.Text = vSum(1)(10)
            Txt_110.Text = vSum(1)(11)
            Txt_111.Text = vSum(1)(12)
            Txt_112.Text = vSum(1)(13)
            txN1.Text = vSum(1)(14)
        End If
        '--------------------------------------------------------------
        If Not (Trim(r("Sum2") & "") = "") Then

            txt_CutOT2_D1.Text = vSum(2)(0)
            txt_CutOT2_D2.Text = vSum(2)(1)
            Txt_21.Text = vSum(2)(2)
            Txt_22.Text = vSum(2)(3)
            Txt_23.Text = vSum(2)(4)
            Txt_24.Text = vSum(2)(5)
            Txt_25.Text = vSum(2)(6)
            Txt_26.Text = vSum(2)(7)
            Txt_27.Text = vSum(2)(8)
            Txt_28.Text = vSum(2)(9)
            Txt_29.Text = vSum(2)(10)
            Txt_210.Text = vSum(2)(11)
            Txt_211.Text = vSum(2)(12)
            Txt_212.Text = vSum(2)(13)
            txN2.Text = vSum(2)(14)
        End If
        '------------------------------------------------------------------
        If Not (Trim(r("Sum3") & "") = "") Then

            txt_CutOT3_D1.Text = vSum(3)(0)
            txt_CutOT3_D2.Text = vSum(3)(1)
            Txt_31.Text = vSum(3)(2)
            Txt_32.Text = vSum(3)(3)
            Txt_33.Text = vSum(3)(4)
            Txt_34.Text = vSum(3)(5)
            Txt_35.Text = vSum(3)(6)
            Txt_36.Text = vSum(3)(7)
            Txt_37.Text = vSum(3)(8)
            Txt_38.Text = vSum(3)(9)
            Txt_39.Text = vSum(3)(10)
            Txt_310.Text = vSum(3)(11)
            Txt_311.Text = vSum(3)(12)
            Txt_312.Text = vSum(3)(13)
            txN3.Text = vSum(3)(14)
        End If

        '-----------------------------------------------------------------

        If Not (Trim(r("Sum4") & "") = "") Then
            txt_CutOT4_D1.Text = vSum(4)(0)
            txt_CutOT4_D2.Text = vSum(4)(1)
            Txt_41.Text = vSum(4)(2)
            Txt_42.Text = vSum(4)(3)
            Txt_43.Text = vSum(4)(4)
            Txt_44.Text = vSum(4)(5)
            Txt_45.Text = vSum(4)(6)
            Txt_46.Text = vSum(4)(7)
            Txt_47.Text = vSum(4)(8)
            Txt_48.Text = vSum(4)(9)
            Txt_49.Text = vSum(4)(10)
            Txt_410.Text = vSum(4)(11)
            Txt_411.Text = vSum(4)(12)
            Txt_412.Text = vSum(4)(13)
            txN4.Text = vSum(4)(14)
        End If

        '----------------------------------------------------------------
        If Not (Trim(r("Sum5") & "") = "") Then

            txt_CutOT5_D1.Text = vSum(5)(0)
            txt_CutOT5_D2.Text = vSum(5)(1)
            Txt_51.Text = vSum(5)(2)
            Txt_52.Text = vSum(5)(3)
            Txt_53.Text = vSum(5)(4)
            Txt_54.Text = vSum(5)(5)
            Txt_55.Text = vSum(5)(6)
            Txt_56.Text = vSum(5)(7)
            Txt_57.Text = vSum(5)(8)
            Txt_58.Text = vSum(5)(9)
            Txt_59.Text = vSum(5)(10)
            Txt_510.Text = vSum(5)(11)
            Txt_511.Text = vSum(5)(12)
            Txt_512.Text = vSum(5)(13)
            txN5.Text = vSum(5)(14)
        End If
        '-----------------------------------------------------------------

        If Not (Trim(r("Sum6") & "") = "") Then

            txt_CutOT6_D1.Text = vSum(6)(0)
            txt_CutOT6_D2.Text = vSum(6)(1)
            Txt_61.Text = vSum(6)(2)
            Txt_62.Text = vSum(6)(3)
            Txt_63.Text = vSum(6)(4)
            Txt_64.Text = vSum(6)(5)
            Txt_65.Text = vSum(6)(6)
            Txt_66.Text = vSum(6)(7)
            Txt_67.Text = vSum(6)(8)
            Txt_68.Text = vSum(6)(9)
            Txt_69.Text = vSum(6)(10)
            Txt_610.Text = vSum(6)(11)
            Txt_611.Text = vSum(6)(12)
            Txt_612.Text = vSum(6)(13)
            txN6.Text = vSum(6)(14)
        End If

        '------------------------------------------------------------------

        If Not (Trim(r("Sum7") & "") = "") Then

            txt_CutOT7_D1.Text = vSum(7)(0)
            txt_CutOT7_D2.Text = vSum(7)(1)
            Txt_71.Text = vSum(7)(2)
            Txt_72.Text = vSum(7)(3)
            Txt_73.Text = vSum(7)(4)
            Txt_74.Text = vSum(7)(5)
            Txt_75.Text = vSum(7)(6)
            Txt_76.Text = vSum(7)(7)
            Txt_77.Text = vSum(7)(8)
            Txt_78.Text = vSum(7)(9)
            Txt_79.Text = vSum(7)(10)
            Txt_710.Text = vSum(7)(11)
            Txt_711.Text = vSum(7)(12)
            Txt_712.Text = vSum(7)(13)
            txN7.Text = vSum(7)(14)
        End If
        '-----------------------------------------------------------------
        If Not (Trim(r("Sum8") & "") = "") Then

            txt_CutOT8_D1.Text = vSum(8)(0)
            txt_CutOT8_D2.Text = vSum(8)(1)
            Txt_81.Text = vSum(8)(2)
            Txt_82.Text = vSum(8)(3)
            Txt_83.Text = vSum(8)(4)
            Txt_84.Text = vSum(8)(5)
            Txt_85.Text = vSum(8)(6)
            Txt_86.Text = vSum(8)(7)
            Txt_87.Text = vSum(8)(8)
            Txt_88.Text = vSum(8)(9)
            Txt_89.Text = vSum(8)(10)
            Txt_810.Text = vSum(8)(11)
            Txt_811.Text = vSum(8)(12)
            Txt_812.Text = vSum(8)(13)
            txN8.Text = vSum(8)(14)
        End If
        '------------------------------------------------------
        If Not (Trim(r("Sum9") & "") = "") Then

            txt_CutOT9_D1.Text = vSum(9)(0)
            txt_CutOT9_D2.Text = vSum(9)(1)
            Txt_91.Text = vSum(9)(2)
            Txt_92.Text = vSum(9)(3)
            Txt_93.Text = vSum(9)(4)
            Txt_94.Text = vSum(9)(5)
            Txt_95.Text = vSum(9)(6)
            Txt_96.Text = vSum(9)(7)
            Txt_97.Text = vSum(9)(8)
            Txt_98.Text = vSum(9)(9)
            Txt_99.Text = vSum(9)(10)
            Txt_910.Text = vSum(9)(11)
            Txt_911.Text = vSum(9)(12)
            Txt_912.Text = vSum(9)(13)
            txN9.Text = vSum(9)(14)
        End If
        '----------------------------------------------------------------------------

        If Not (Trim(r("Sum10") & "") = "") Then

            txt_CutOT10_D1.Text = vSum(10)(0)
            txt_CutOT10_D2.Text = vSum(10)(1)
            Txt_101.Text = vSum(10)(2)
            Txt_102.Text = vSum(10)(3)
            Txt_103.Text = vSum(10)(4)
            Txt_104.Text = vSum(10)(5)
            Txt_105.Text = vSum(10)(6)
            Txt_106.Text = vSum(10)(7)
            Txt_107.Text = vSum(10)(8)
            Txt_108.Text = vSum(10)(9)
            Txt_109.Text = vSum(10)(10)
            Txt_1010.Text = vSum(10)(11)
            Txt_1011.Text = vSum(10)(12)
            Txt_1012.Text = vSum(10)(13)
            txN10.Text = vSum(10)(14)
        Else
            txt_CutOT10_D1.Text = "0"
            txt_CutOT10_D2.Text = "0"
            Txt_101.Text = "0"
            Txt_102.Text = "0"
            Txt_103.Text = "0"
            Txt_104.Text = "0"
            Txt_105.Text = "0"
            Txt_106.Text = "0"
            Txt_107.Text = "0"
            Txt_108.Text = "0"
            Txt_109.Text = "0"
            Txt_1010.Text = "0"
            Txt_1011.Text = "0"
            Txt_1012.Text = "0"
            txN10.Text = "0"
        End If
        '------------------------------------------------------------------
        Try
            ' This block is wrapped in Try, so a missing Sum11 column or a list with fewer than 15
            ' values stops filling partway and leaves the remaining band-11 boxes as they were.
            If Not (Trim(r("Sum11") & "") = "") Then

                vSum(11) = Split(r("Sum11") & "", ",")
                txt_CutOT11_D1.Text = vSum(11)(0)
                txt_CutOT11_D2.Text = vSum(11)(1)
                T11_1.Text = vSum(11)(2)
                T11_2.Text = vSum(11)(3)
                T11_3.Text = vSum(11)(4)
                T11_4.Text = vSum(11)(5)
                T11_5.Text = vSum(11)(6)
                T11_6.Text = vSum(11)(7)
                T11_7.Text = vSum(11)(8)
                T11_8.Text = vSum(11)(9)
                T11_9.Text = vSum(11)(10)
                T11_10.Text = vSum(11)(11)
                T11_11.Text = vSum(11)(12)
                T11_12.Text = vSum(11)(13)
                T11_13.Text = vSum(11)(14)
            Else
                txt_CutOT11_D1.Text = "0"
                txt_CutOT11_D2.Text = "0"
                T11_1.Text = "0"
                T11_2.Text = "0"
                T11_3.Text = "0"
                T11_4.Text = "0"
                T11_5.Text = "0"
                T11_6.Text = "0"
                T11_7.Text = "0"
                T11_8.Text = "0"
                T11_9.Text = "0"
                T11_10.Text = "0"
                T11_11.Text = "0"
                T11_12.Text = "0"
                T11_13.Text = "0"
            End If
        Catch ex As Exception
        End Try

        '---------------------------------------------------------------------------
        Try
            ' Band 12 uses the same 15-value layout as band 11. A failure here does not affect
            ' bands 1 to 11, which are already filled.
            If Not (Trim(r("Sum12") & "") = "") Then
                vSum(12) = Split(r("Sum12") & "", ",")
                txt_CutOT12_D1.Text = vSum(12)(0)
                txt_CutOT12_D2.Text = vSum(12)(1)
                T12_1.Text = vSum(12)(2)
                T12_2.Text = vSum(12)(3)
                T12_3.Text = vSum(12)(4)
                T12_4.Text = vSum(12)(5)
                T12_5.Text = vSum(12)(6)
                T12_6.Text = vSum(12)(7)
                T12_7.Text = vSum(12)(8)
                T12_8.Text = vSum(12)(9)
                T12_9.Text = vSum(12)(10)
                T12_10.Text = vSum(12)(11)
                T12_11.Text = vSum(12)(12)
                T12_12.Text = vSum(12)(13)
                T12_13.Text = vSum(12)(14)
            Else
                txt_CutOT12_D1.Text = "0"
                txt_CutOT12_D2.Text = "0"
                T12_1.Text = "0"
                T12_2.Text = "0"
                T12_3.Text = "0"
                T12_4.Text = "0"
                T12_5.Text = "0"
                T12_6.Text = "0"
                T12_7.Text = "0"
                T12_8.Text = "0"
                T12_9.Text = "0"
                T12_10.Text = "0"
                T12_11.Text = "0"
                T12_12.Text = "0"
                T12_13.Text = "0"
            End If
        Catch ex As Exception
        End Try

        '-------------------------------------------------------------

        Try
            ' A missing or null CkAddSummer falls back to option 1.
            MccCkSum.Value = r("CkAddSummer")
        Catch ex As Exception
            MccCkSum.Value = 1
        End Try
    End Sub
    ''' <summary>
    ''' Sets every band field, including the cut-off days, to "0" and selects RDStart. It does not
    ''' touch mccMonth, MccCkSum or ckOldData.
    ''' </summary>
    Public Sub Clr()
        Dim Vl As String = "0"
        RDStart.Checked = True
        txt_CutOT1_D1.Text = Vl
        txt_CutOT1_D2.Text = Vl
        Txt_11.Text = Vl
        Txt_12.Text = Vl
        Txt_13.Text = Vl
        Txt_14.Text = Vl
        Txt_15.Text = Vl
        Txt_16.Text = Vl
        Txt_17.Text = Vl
        Txt_18.Text = Vl
        Txt_19.Text = Vl
        Txt_110.Text = Vl
        Txt_111.Text = Vl
        Txt_112.Text = Vl
        txN1.Text = Vl
        txt_CutOT2_D1.Text = Vl
        txt_CutOT2_D2.Text = Vl
        Txt_21.Text = Vl
        Txt_22.Text = Vl
        Txt_23.Text = Vl
        Txt_24.Text = Vl
        Txt_25.Text = Vl
        Txt_26.Text = Vl
        Txt_27.Text = Vl
        Txt_28.Text = Vl
        Txt_29.Text = Vl
        Txt_210.Text = Vl
        Txt_211.Text = Vl
        Txt_212.Text = Vl
        txN2.Text = Vl
        txt_CutOT3_D1.Text = Vl
        txt_CutOT3_D2.Text = Vl
        Txt_31.Text = Vl
        Txt_32.Text = Vl
        Txt_33.Text = Vl
        Txt_34.Text = Vl
        Txt_35.Text = Vl
        Txt_36.Text = Vl
        Txt_37.Text = Vl
        Txt_38.Text = Vl
        Txt_39.Text = Vl
        Txt_310.Text = Vl
        Txt_311.Text = Vl
        Txt_312.Text = Vl
        txN3.Text = Vl
        txt_CutOT4_D1.Text = Vl
        txt_CutOT4_D2.Text = Vl
        Txt_41.Text = Vl
        Txt_42.Text = Vl
        Txt_43.Text = Vl
        Txt_44.Text = Vl
        Txt_45.Text = Vl
        Txt_46.Text = Vl
        Txt_47.Text = Vl
        Txt_48.Text = Vl
        Txt_49.Text = Vl
        Txt_410.Text = Vl
        Txt_411.Text = Vl
        Txt_412.Text = Vl
        txN4.Text = Vl

        txt_CutOT5_D1.Text = Vl
        txt_CutOT5_D2.Text = Vl
        Txt_51.Text = Vl
        Txt_52.Text = Vl
        Txt_53.Text = Vl
        Txt_54.Text = Vl
        Txt_55.Text = Vl
        Txt_56.Text = Vl
        Txt_57.Text = Vl
        Txt_58.Text = Vl
        Txt_59.Text = Vl
        Txt_510.Text = Vl
        Txt_511.Text = Vl
        Txt_512.Text = Vl
        txN5.Text = Vl

        txt_CutOT6_D1.Text = Vl
        txt_CutOT6_D2.Text = Vl
        Txt_61.Text = Vl
        Txt_62.Text = Vl
        Txt_63.Text = Vl
        Txt_64.Text = Vl
        Txt_65.Text = Vl
        Txt_66.Text = Vl
        Txt_67.Text = Vl
        Txt_68.Text = Vl
        Txt_69.Text = Vl
        Txt_610.Text = Vl
        Txt_611.Text = Vl
        Txt_612.Text = Vl
        txN6.Text = Vl

        txt_CutOT7_D1.Text = Vl
        txt_CutOT7_D2.Text = Vl
        Txt_71.Text = Vl
        Txt_72.Text = Vl
        Txt_73.Text = Vl
        Txt_74.Text = Vl
        Txt_75.Text = Vl
        Txt_76.Text = Vl
        Txt_77.Text = Vl
        Txt_78.Text = Vl
        Txt_79.Text = Vl
        Txt_710.Text = Vl
        Txt_711.Text = Vl
        Txt_712.Text = Vl
        txN7.Text = Vl
        txt_CutOT8_D1.Text = Vl
        txt_CutOT8_D2.Text = Vl
        Txt_81.Text = Vl
        Txt_82.Text = Vl
        Txt_83.Text = Vl
        Txt_84.Text = Vl
        Txt_85.Text = Vl
        Txt_86.Text = Vl
        Txt_87.Text = Vl
        Txt_88.Text = Vl
        Txt_89.Text = Vl
        Txt_810.Text = Vl
        Txt_811.Text = Vl
        Txt_812.Text = Vl
        txN8.Text = Vl

        txt_CutOT9_D1.Text = Vl
        txt_CutOT9_D2.Text = Vl
        Txt_91.Text = Vl
        Txt_92.Text = Vl
        Txt_93.Text = Vl
        Txt_94.Text = Vl
        Txt_95.Text = Vl
        Txt_96.Text = Vl
        Txt_97.Text = Vl
        Txt_98.Text = Vl
        Txt_99.Text = Vl
        Txt_910.Text = Vl
        Txt_911.Text = Vl
        Txt_912.Text = Vl
        txN9.Text = Vl

        txt_CutOT10_D1.Text = Vl
        txt_CutOT10_D2.Text = Vl
        Txt_101.Text = Vl
        Txt_102.Text = Vl
        Txt_103.Text = Vl
        Txt_104.Text = Vl
        Txt_105.Text = Vl
        Txt_106.Text = Vl
        Txt_107.Text = Vl
        Txt_108.Text = Vl
        Txt_109.Text = Vl
        Txt_1010.Text = Vl
        Txt_1011.Text = Vl
        Txt_1012.Text = Vl
        txN10.Text = Vl

        txt_CutOT11_D1.Text = Vl
        txt_CutOT11_D2.Text = Vl
        T11_1.Text = Vl
        T11_2.Text = Vl
        T11_3.Text = Vl
        T11_4.Text = Vl
        T11_5.Text = Vl
        T11_6.Text = Vl
        T11_7.Text = Vl
        T11_8.Text = Vl
        T11_9.Text = Vl
        T11_10.Text = Vl
        T11_11.Text = Vl
        T11_12.Text = Vl
        T11_13.Text = Vl


        txt_CutOT12_D1.Text = Vl
        txt_CutOT12_D2.Text = Vl
        T12_1.Text = "0"
        T12_2.Text = "0"
        T12_3.Text = "0"
        T12_4.Text = "0"
        T12_5.Text = "0"
        T12_6.Text = "0"
        T12_7.Text = "0"
        T12_8.Text = "0"
        T12_9.Text = "0"
        T12_10.Text = "0"
        T12_11.Text = "0"
        T12_12.Text = "0"
        T12_13.Text = "0"
    End Sub

    ''' <summary>
    ''' Stores the bands on screen for the class picked in the grid (TAM_ConfigSummerClass), in
    ''' the comma lists ShowData reads back: Sum1 to Sum12, the day type, the start month and the
    ''' add option. A class with no stored row yet gets one.
    ''' </summary>
    Public Sub SaveEdit()
        Dim IDClass As Object = da_Table.DS_GetColum(Me, ds_Table, "ID", "Data")
        If IDClass Is Nothing OrElse IDClass Is DBNull.Value Then Exit Sub
        Dim Sums(12) As String
        Sums(1) = txt_CutOT1_D1.Text & "," & txt_CutOT1_D2.Text & "," & Txt_11.Text & "," & Txt_12.Text & "," & Txt_13.Text & "," & Txt_14.Text & "," & Txt_15.Text & "," & Txt_16.Text & "," & Txt_17.Text & "," & Txt_18.Text & "," & Txt_19.Text & "," & Txt_110.Text & "," & Txt_111.Text & "," & Txt_112.Text & "," & txN1.Text
        Sums(2) = txt_CutOT2_D1.Text & "," & txt_CutOT2_D2.Text & "," & Txt_21.Text & "," & Txt_22.Text & "," & Txt_23.Text & "," & Txt_24.Text & "," & Txt_25.Text & "," & Txt_26.Text & "," & Txt_27.Text & "," & Txt_28.Text & "," & Txt_29.Text & "," & Txt_210.Text & "," & Txt_211.Text & "," & Txt_212.Text & "," & txN2.Text
        Sums(3) = txt_CutOT3_D1.Text & "," & txt_CutOT3_D2.Text & "," & Txt_31.Text & "," & Txt_32.Text & "," & Txt_33.Text & "," & Txt_34.Text & "," & Txt_35.Text & "," & Txt_36.Text & "," & Txt_37.Text & "," & Txt_38.Text & "," & Txt_39.Text & "," & Txt_310.Text & "," & Txt_311.Text & "," & Txt_312.Text & "," & txN3.Text
        Sums(4) = txt_CutOT4_D1.Text & "," & txt_CutOT4_D2.Text & "," & Txt_41.Text & "," & Txt_42.Text & "," & Txt_43.Text & "," & Txt_44.Text & "," & Txt_45.Text & "," & Txt_46.Text & "," & Txt_47.Text & "," & Txt_48.Text & "," & Txt_49.Text & "," & Txt_410.Text & "," & Txt_411.Text & "," & Txt_412.Text & "," & txN4.Text
        Sums(5) = txt_CutOT5_D1.Text & "," & txt_CutOT5_D2.Text & "," & Txt_51.Text & "," & Txt_52.Text & "," & Txt_53.Text & "," & Txt_54.Text & "," & Txt_55.Text & "," & Txt_56.Text & "," & Txt_57.Text & "," & Txt_58.Text & "," & Txt_59.Text & "," & Txt_510.Text & "," & Txt_511.Text & "," & Txt_512.Text & "," & txN5.Text
        Sums(6) = txt_CutOT6_D1.Text & "," & txt_CutOT6_D2.Text & "," & Txt_61.Text & "," & Txt_62.Text & "," & Txt_63.Text & "," & Txt_64.Text & "," & Txt_65.Text & "," & Txt_66.Text & "," & Txt_67.Text & "," & Txt_68.Text & "," & Txt_69.Text & "," & Txt_610.Text & "," & Txt_611.Text & "," & Txt_612.Text & "," & txN6.Text
        Sums(7) = txt_CutOT7_D1.Text & "," & txt_CutOT7_D2.Text & "," & Txt_71.Text & "," & Txt_72.Text & "," & Txt_73.Text & "," & Txt_74.Text & "," & Txt_75.Text & "," & Txt_76.Text & "," & Txt_77.Text & "," & Txt_78.Text & "," & Txt_79.Text & "," & Txt_710.Text & "," & Txt_711.Text & "," & Txt_712.Text & "," & txN7.Text
        Sums(8) = txt_CutOT8_D1.Text & "," & txt_CutOT8_D2.Text & "," & Txt_81.Text & "," & Txt_82.Text & "," & Txt_83.Text & "," & Txt_84.Text & "," & Txt_85.Text & "," & Txt_86.Text & "," & Txt_87.Text & "," & Txt_88.Text & "," & Txt_89.Text & "," & Txt_810.Text & "," & Txt_811.Text & "," & Txt_812.Text & "," & txN8.Text
        Sums(9) = txt_CutOT9_D1.Text & "," & txt_CutOT9_D2.Text & "," & Txt_91.Text & "," & Txt_92.Text & "," & Txt_93.Text & "," & Txt_94.Text & "," & Txt_95.Text & "," & Txt_96.Text & "," & Txt_97.Text & "," & Txt_98.Text & "," & Txt_99.Text & "," & Txt_910.Text & "," & Txt_911.Text & "," & Txt_912.Text & "," & txN9.Text
        Sums(10) = txt_CutOT10_D1.Text & "," & txt_CutOT10_D2.Text & "," & Txt_101.Text & "," & Txt_102.Text & "," & Txt_103.Text & "," & Txt_104.Text & "," & Txt_105.Text & "," & Txt_106.Text & "," & Txt_107.Text & "," & Txt_108.Text & "," & Txt_109.Text & "," & Txt_1010.Text & "," & Txt_1011.Text & "," & Txt_1012.Text & "," & txN10.Text
        Sums(11) = txt_CutOT11_D1.Text & "," & txt_CutOT11_D2.Text & "," & T11_1.Text & "," & T11_2.Text & "," & T11_3.Text & "," & T11_4.Text & "," & T11_5.Text & "," & T11_6.Text & "," & T11_7.Text & "," & T11_8.Text & "," & T11_9.Text & "," & T11_10.Text & "," & T11_11.Text & "," & T11_12.Text & "," & T11_13.Text
        Sums(12) = txt_CutOT12_D1.Text & "," & txt_CutOT12_D2.Text & "," & T12_1.Text & "," & T12_2.Text & "," & T12_3.Text & "," & T12_4.Text & "," & T12_5.Text & "," & T12_6.Text & "," & T12_7.Text & "," & T12_8.Text & "," & T12_9.Text & "," & T12_10.Text & "," & T12_11.Text & "," & T12_12.Text & "," & T12_13.Text
        cExecute = New connExecute("")
        If ckOldData Then
            cExecute.sqlStr = "Update TAM_ConfigSummerClass set Sum1=@p1,Sum2=@p2,Sum3=@p3,Sum4=@p4,Sum5=@p5,Sum6=@p6,Sum7=@p7,Sum8=@p8,Sum9=@p9,Sum10=@p10,Sum11=@p11,Sum12=@p12,ckTypeDay=@p13,M_StartSummer=@p14,CkAddSummer=@p15 Where ID_Company=@p16 and ID_Class=@p17"
        Else
            cExecute.sqlStr = "INSERT INTO TAM_ConfigSummerClass(Sum1,Sum2,Sum3,Sum4,Sum5,Sum6,Sum7,Sum8,Sum9,Sum10,Sum11,Sum12,ckTypeDay,M_StartSummer,CkAddSummer,ID_Company,ID_Class) VALUES(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17)"
        End If
        cExecute.cmdConnection()
        For i As Integer = 1 To 12
            cExecute.sqlParameter_Value("@p" & i, "NV", Sums(i) & "")
        Next
        cExecute.sqlParameter_Value("@p13", "B", RDStart.Checked)
        cExecute.sqlParameter_Value("@p14", "I", Val(mccMonth.Value & ""))
        cExecute.sqlParameter_Value("@p15", "I", Val(MccCkSum.Value & ""))
        cExecute.sqlParameter_Value("@p16", "I", Val(LoginTime.ID_Company & ""))
        cExecute.sqlParameter_Value("@p17", "I", Val(IDClass & ""))
        cExecute.ExecuteNonQuery()
        ckOldData = True
    End Sub
End Class
