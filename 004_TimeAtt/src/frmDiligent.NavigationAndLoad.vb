' Loads the diligence rules of the logged-in company from TAM_SetDiligent into this form: a list
' of rule names sorted by name fills the grid, and one full rule row is copied into the entry
' controls. On form load the month list and year are set up first. Then LoadNavigation fills
' ds_Navigation, and CkloadData takes an ID from that list and hands it to LoadData. LoadData
' queries the matching row and passes it to ConVText_Shift. The shared sqlStr field is overwritten
' by each query. Controls whose column is missing from the row, or left alone because no row came
' back, keep what they showed before.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class frmDiligent
    Inherits System.Windows.Forms.Form

    Public Sub LoadNavigation()
        ' Rows from an earlier call are dropped before the table is filled again, so calling this
        ' a second time replaces the list instead of adding to it.
        ds_Navigation.Clear()
        ' The company ID is joined straight into the SQL text. Only the name and ID are fetched;
        ' ID_Diligent is the column CkloadData later reads back.
        sqlStr = "SELECT   Diligent_Name,ID_Diligent  FROM TAM_SetDiligent Where ID_Company=" & LoginTime.ID_Company & " Order by Diligent_Name"
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        ' The row count is shown as text through implicit conversion under Option Strict Off;
        ' seven rules show "7".
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count
        GridEX1.SetDataBinding(ds_Navigation, "Navigation")
    End Sub

    Public Sub CkloadData()
        ' When the list has rows, the ID_Diligent value that DS_GetColum returns is loaded.
        ' Wrapping it in "" & ... & "" makes it a String, and a Nothing result becomes an empty
        ' string.
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "ID_Diligent", "Navigation") & "")
        Else
            ' An empty list still calls LoadData, so tmpID is reset to an empty string and the
            ' boxes keep their old contents.
            LoadData("")
        End If
    End Sub
    Public Sub LoadData(ByVal ID As String)
        ds_DataLoad.Clear()
        ' Val reads leading digits only, so "15" and "15x" both give 15 and non-numeric text gives
        ' 0. The WHERE clause therefore always holds a number.
        sqlStr = "SELECT * FROM TAM_SetDiligent Where ID_Diligent=" & Val(ID)
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
        If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
            ' Controls are refreshed only when a row came back. The row used is the one at the
            ' form's BindingContext position for DataLoad, which for a one-row result is row 0.
            ConVText_Shift(ds_DataLoad.Tables("DataLoad").Rows(BindingContext(ds_DataLoad, "DataLoad").Position))
        End If
        ' tmpID keeps the ID text exactly as passed, not the Val result. It is set even when no
        ' row matched.
        tmpID = ID
    End Sub

    ''' <summary>
    ''' Shows one TAM_SetDiligent row in the boxes that Data_SaveEdit writes it from, column by
    ''' column (for a column some types fill from another box, the first box written is used).
    ''' </summary>
    Public Sub ConVText_Shift(ByVal dr As DataRow)
        ' Diligent_Type is read without a Contains check, so the row must have that column. A null
        ' becomes an empty string through the concatenation, and that or any code other than the
        ' five listed leaves the radio buttons as they were.
        Select Case dr("Diligent_Type") & ""
            Case "F" : rdb1.Checked = True
            Case "P" : rdb2.Checked = True
            Case "FP" : rdb3.Checked = True
            Case "C" : rdb4.Checked = True
            Case "C1" : rdb5.Checked = True
        End Select
        ' Each box is written only if its column exists. The & "" turns DBNull into an empty
        ' string, so a null column clears the box instead of raising an error.
        If dr.Table.Columns.Contains("Diligent_Name") Then TXT_DiligentName.Text = dr("Diligent_Name") & ""
        If dr.Table.Columns.Contains("Diligent_B1") Then txt_FF1.Text = dr("Diligent_B1") & ""
        If dr.Table.Columns.Contains("Diligent_B2") Then txt_FFP2.Text = dr("Diligent_B2") & ""
        If dr.Table.Columns.Contains("Diligent_B3") Then txt_F3.Text = dr("Diligent_B3") & ""
        If dr.Table.Columns.Contains("Diligent_B4") Then txt_F4.Text = dr("Diligent_B4") & ""
        If dr.Table.Columns.Contains("Diligent_B5") Then txt_F5.Text = dr("Diligent_B5") & ""
        If dr.Table.Columns.Contains("Diligent_B6") Then txt_F6.Text = dr("Diligent_B6") & ""
        If dr.Table.Columns.Contains("Diligent_B7") Then txt_F7.Text = dr("Diligent_B7") & ""
        If dr.Table.Columns.Contains("Diligent_B8") Then txt_F8.Text = dr("Diligent_B8") & ""
        If dr.Table.Columns.Contains("Diligent_B9") Then txt_F9.Text = dr("Diligent_B9") & ""
        If dr.Table.Columns.Contains("Diligent_B10") Then txt_F10.Text = dr("Diligent_B10") & ""
        If dr.Table.Columns.Contains("Diligent_B11") Then txt_F11.Text = dr("Diligent_B11") & ""
        If dr.Table.Columns.Contains("Diligent_B12") Then txt_F12.Text = dr("Diligent_B12") & ""
        ' A null flag shows unchecked, because AndAlso stops before CBool, which would fail on
        ' DBNull. CBool maps 0 to False and any other number to True, so 1 and -1 both tick the
        ' box.
        If dr.Table.Columns.Contains("ck_L1") Then CheckBox1.Checked = Not IsDBNull(dr("ck_L1")) AndAlso CBool(dr("ck_L1"))
        If dr.Table.Columns.Contains("ck_L2") Then CheckBox2.Checked = Not IsDBNull(dr("ck_L2")) AndAlso CBool(dr("ck_L2"))
        If dr.Table.Columns.Contains("ck_L3") Then CheckBox3.Checked = Not IsDBNull(dr("ck_L3")) AndAlso CBool(dr("ck_L3"))
        If dr.Table.Columns.Contains("ck_L4") Then CheckBox4.Checked = Not IsDBNull(dr("ck_L4")) AndAlso CBool(dr("ck_L4"))
        If dr.Table.Columns.Contains("ck_L5") Then CheckBox5.Checked = Not IsDBNull(dr("ck_L5")) AndAlso CBool(dr("ck_L5"))
        If dr.Table.Columns.Contains("ck_L6") Then CheckBox6.Checked = Not IsDBNull(dr("ck_L6")) AndAlso CBool(dr("ck_L6"))
        If dr.Table.Columns.Contains("ck_L7") Then CheckBox7.Checked = Not IsDBNull(dr("ck_L7")) AndAlso CBool(dr("ck_L7"))
        If dr.Table.Columns.Contains("ck_L8") Then CheckBox8.Checked = Not IsDBNull(dr("ck_L8")) AndAlso CBool(dr("ck_L8"))
        If dr.Table.Columns.Contains("ck_L9") Then Checkbox9.Checked = Not IsDBNull(dr("ck_L9")) AndAlso CBool(dr("ck_L9"))
        If dr.Table.Columns.Contains("ck_L10") Then CheckBox10.Checked = Not IsDBNull(dr("ck_L10")) AndAlso CBool(dr("ck_L10"))
        If dr.Table.Columns.Contains("ck_L11") Then CheckBox11.Checked = Not IsDBNull(dr("ck_L11")) AndAlso CBool(dr("ck_L11"))
        If dr.Table.Columns.Contains("ck_L12") Then CheckBox12.Checked = Not IsDBNull(dr("ck_L12")) AndAlso CBool(dr("ck_L12"))
        If dr.Table.Columns.Contains("ck_L13") Then CheckBox13.Checked = Not IsDBNull(dr("ck_L13")) AndAlso CBool(dr("ck_L13"))
        If dr.Table.Columns.Contains("ck_L14") Then CheckBox14.Checked = Not IsDBNull(dr("ck_L14")) AndAlso CBool(dr("ck_L14"))
        If dr.Table.Columns.Contains("ck_L15") Then CheckBox15.Checked = Not IsDBNull(dr("ck_L15")) AndAlso CBool(dr("ck_L15"))
        If dr.Table.Columns.Contains("ck_L16") Then CheckBox16.Checked = Not IsDBNull(dr("ck_L16")) AndAlso CBool(dr("ck_L16"))
        If dr.Table.Columns.Contains("ck_L17") Then CheckBox17.Checked = Not IsDBNull(dr("ck_L17")) AndAlso CBool(dr("ck_L17"))
        If dr.Table.Columns.Contains("ck_L18") Then CheckBox18.Checked = Not IsDBNull(dr("ck_L18")) AndAlso CBool(dr("ck_L18"))
        If dr.Table.Columns.Contains("ck_L19") Then CheckBox19.Checked = Not IsDBNull(dr("ck_L19")) AndAlso CBool(dr("ck_L19"))
        If dr.Table.Columns.Contains("ck_L20") Then CheckBox20.Checked = Not IsDBNull(dr("ck_L20")) AndAlso CBool(dr("ck_L20"))
        ' The absence, early, late, no-scan and total-minute flags follow the same rule: null or 0
        ' unchecked, anything else checked.
        If dr.Table.Columns.Contains("ck_Absent") Then ck_Absent.Checked = Not IsDBNull(dr("ck_Absent")) AndAlso CBool(dr("ck_Absent"))
        If dr.Table.Columns.Contains("Ck_Early") Then CkEarly.Checked = Not IsDBNull(dr("Ck_Early")) AndAlso CBool(dr("Ck_Early"))
        If dr.Table.Columns.Contains("Ck_Earlybreak") Then ckEarlybreak.Checked = Not IsDBNull(dr("Ck_Earlybreak")) AndAlso CBool(dr("Ck_Earlybreak"))
        If dr.Table.Columns.Contains("Ck_Late") Then CkLate.Checked = Not IsDBNull(dr("Ck_Late")) AndAlso CBool(dr("Ck_Late"))
        If dr.Table.Columns.Contains("Ck_Latebreak") Then CkLateBreak.Checked = Not IsDBNull(dr("Ck_Latebreak")) AndAlso CBool(dr("Ck_Latebreak"))
        If dr.Table.Columns.Contains("ck_NoIN") Then ckNOIn.Checked = Not IsDBNull(dr("ck_NoIN")) AndAlso CBool(dr("ck_NoIN"))
        If dr.Table.Columns.Contains("Ck_NoInBreak") Then CkNoINBreak.Checked = Not IsDBNull(dr("Ck_NoInBreak")) AndAlso CBool(dr("Ck_NoInBreak"))
        If dr.Table.Columns.Contains("CK_NoOT") Then ckNoOT.Checked = Not IsDBNull(dr("CK_NoOT")) AndAlso CBool(dr("CK_NoOT"))
        If dr.Table.Columns.Contains("Ck_NoOut") Then ckNoOut.Checked = Not IsDBNull(dr("Ck_NoOut")) AndAlso CBool(dr("Ck_NoOut"))
        If dr.Table.Columns.Contains("Ck_NoOutBreak") Then CknoOutBreak.Checked = Not IsDBNull(dr("Ck_NoOutBreak")) AndAlso CBool(dr("Ck_NoOutBreak"))
        If dr.Table.Columns.Contains("Ck_Earlytotalminute") Then CkTotalEarly.Checked = Not IsDBNull(dr("Ck_Earlytotalminute")) AndAlso CBool(dr("Ck_Earlytotalminute"))
        If dr.Table.Columns.Contains("Ck_EarlyBreakTotalMinute") Then CkTotalEarlyBreak.Checked = Not IsDBNull(dr("Ck_EarlyBreakTotalMinute")) AndAlso CBool(dr("Ck_EarlyBreakTotalMinute"))
        If dr.Table.Columns.Contains("Ck_LatetotalMinute") Then ckTotallate.Checked = Not IsDBNull(dr("Ck_LatetotalMinute")) AndAlso CBool(dr("Ck_LatetotalMinute"))
        If dr.Table.Columns.Contains("Ck_LateBreaktotalMinute") Then ckTotalLateBreak.Checked = Not IsDBNull(dr("Ck_LateBreaktotalMinute")) AndAlso CBool(dr("Ck_LateBreaktotalMinute"))
        ' These amounts are copied as the value's default text with no formatting. The text box
        ' then holds exactly what the column returned, and a null gives an empty box.
        If dr.Table.Columns.Contains("Absent_B") Then txtabsent_B.Text = dr("Absent_B") & ""
        If dr.Table.Columns.Contains("NoIN_B") Then txtNoin_B.Text = dr("NoIN_B") & ""
        If dr.Table.Columns.Contains("NoInBreak_B") Then txtNoinBreak_B.Text = dr("NoInBreak_B") & ""
        If dr.Table.Columns.Contains("NoOut_B") Then txtNoOut_B.Text = dr("NoOut_B") & ""
        If dr.Table.Columns.Contains("NoOutBreak_B") Then txtNooutBreak_B.Text = dr("NoOutBreak_B") & ""
        If dr.Table.Columns.Contains("NoOT_B") Then txtNoOT_B.Text = dr("NoOT_B") & ""
        If dr.Table.Columns.Contains("Late_B") Then txtLate_B.Text = dr("Late_B") & ""
        If dr.Table.Columns.Contains("Latebreak_B") Then txtLateBreak_B.Text = dr("Latebreak_B") & ""
        If dr.Table.Columns.Contains("Early_B") Then txtEarly_B.Text = dr("Early_B") & ""
        If dr.Table.Columns.Contains("Earlybreak_B") Then txtEarlyBreak_B.Text = dr("Earlybreak_B") & ""
        If dr.Table.Columns.Contains("LatetotalMinute_B") Then txtLateTotal_B.Text = dr("LatetotalMinute_B") & ""
        If dr.Table.Columns.Contains("LateBreaktotalMinute_B") Then txttotalLatebreak.Text = dr("LateBreaktotalMinute_B") & ""
        If dr.Table.Columns.Contains("Earlytotalminute_B") Then txtTotalEarly.Text = dr("Earlytotalminute_B") & ""
        If dr.Table.Columns.Contains("EarlyBreakTotalMinute_B") Then txttotalearyBreak.Text = dr("EarlyBreakTotalMinute_B") & ""
        ' L1_B to L20_B fill txtB1 to txtB20 in order, pairing with the ck_L1 to ck_L20 flags set
        ' above.
        If dr.Table.Columns.Contains("L1_B") Then txtB1.Text = dr("L1_B") & ""
        If dr.Table.Columns.Contains("L2_B") Then txtB2.Text = dr("L2_B") & ""
        If dr.Table.Columns.Contains("L3_B") Then txtB3.Text = dr("L3_B") & ""
        If dr.Table.Columns.Contains("L4_B") Then txtB4.Text = dr("L4_B") & ""
        If dr.Table.Columns.Contains("L5_B") Then txtB5.Text = dr("L5_B") & ""
        If dr.Table.Columns.Contains("L6_B") Then txtB6.Text = dr("L6_B") & ""
        If dr.Table.Columns.Contains("L7_B") Then txtB7.Text = dr("L7_B") & ""
        If dr.Table.Columns.Contains("L8_B") Then txtB8.Text = dr("L8_B") & ""
        If dr.Table.Columns.Contains("L9_B") Then txtB9.Text = dr("L9_B") & ""
        If dr.Table.Columns.Contains("L10_B") Then txtB10.Text = dr("L10_B") & ""
        If dr.Table.Columns.Contains("L11_B") Then txtB11.Text = dr("L11_B") & ""
        If dr.Table.Columns.Contains("L12_B") Then txtB12.Text = dr("L12_B") & ""
        If dr.Table.Columns.Contains("L13_B") Then txtB13.Text = dr("L13_B") & ""
        If dr.Table.Columns.Contains("L14_B") Then txtB14.Text = dr("L14_B") & ""
        If dr.Table.Columns.Contains("L15_B") Then txtB15.Text = dr("L15_B") & ""
        If dr.Table.Columns.Contains("L16_B") Then txtB16.Text = dr("L16_B") & ""
        If dr.Table.Columns.Contains("L17_B") Then txtB17.Text = dr("L17_B") & ""
        If dr.Table.Columns.Contains("L18_B") Then txtB18.Text = dr("L18_B") & ""
        If dr.Table.Columns.Contains("L19_B") Then txtB19.Text = dr("L19_B") & ""
        If dr.Table.Columns.Contains("L20_B") Then txtB20.Text = dr("L20_B") & ""
        If dr.Table.Columns.Contains("LimitOT1") Then LimitOT1.Text = dr("LimitOT1") & ""
        If dr.Table.Columns.Contains("LimitOT2") Then LimitOT2.Text = dr("LimitOT2") & ""
        If dr.Table.Columns.Contains("LimitOT3") Then LimitOT3.Text = dr("LimitOT3") & ""
        If dr.Table.Columns.Contains("LimitOT4") Then LimitOT4.Text = dr("LimitOT4") & ""
        If dr.Table.Columns.Contains("LimitOT5") Then LimitOT5.Text = dr("LimitOT5") & ""
        ' Diligent_B21 to Diligent_B212 fill D1 to D12 in order. The last three columns are named
        ' Diligent_B210, Diligent_B211 and Diligent_B212, so D10 reads Diligent_B210.
        If dr.Table.Columns.Contains("Diligent_B21") Then D1.Text = dr("Diligent_B21") & ""
        If dr.Table.Columns.Contains("Diligent_B22") Then D2.Text = dr("Diligent_B22") & ""
        If dr.Table.Columns.Contains("Diligent_B23") Then D3.Text = dr("Diligent_B23") & ""
        If dr.Table.Columns.Contains("Diligent_B24") Then D4.Text = dr("Diligent_B24") & ""
        If dr.Table.Columns.Contains("Diligent_B25") Then D5.Text = dr("Diligent_B25") & ""
        If dr.Table.Columns.Contains("Diligent_B26") Then D6.Text = dr("Diligent_B26") & ""
        If dr.Table.Columns.Contains("Diligent_B27") Then D7.Text = dr("Diligent_B27") & ""
        If dr.Table.Columns.Contains("Diligent_B28") Then D8.Text = dr("Diligent_B28") & ""
        If dr.Table.Columns.Contains("Diligent_B29") Then D9.Text = dr("Diligent_B29") & ""
        If dr.Table.Columns.Contains("Diligent_B210") Then D10.Text = dr("Diligent_B210") & ""
        If dr.Table.Columns.Contains("Diligent_B211") Then D11.Text = dr("Diligent_B211") & ""
        If dr.Table.Columns.Contains("Diligent_B212") Then D12.Text = dr("Diligent_B212") & ""
        If dr.Table.Columns.Contains("LatespSELMEDOR") Then SELMEDOR2.Text = dr("LatespSELMEDOR") & ""
        If dr.Table.Columns.Contains("CountAddTimeinout") Then CountAddTimeinout.Text = dr("CountAddTimeinout") & ""
        If dr.Table.Columns.Contains("ManchineNopay") Then ManchineNopay.Text = dr("ManchineNopay") & ""
        If dr.Table.Columns.Contains("Diligent_Age") Then MaskAge.Text = dr("Diligent_Age") & ""
        If dr.Table.Columns.Contains("Diligent_AddMoney") Then MaskAddMoney.Text = dr("Diligent_AddMoney") & ""
        If dr.Table.Columns.Contains("CaseZalneTor") Then txtGarriVex1.Text = dr("CaseZalneTor") & ""
        ' CK_reduceLevel sits among the text fields but uses the flag rule, so a null leaves it
        ' unchecked.
        If dr.Table.Columns.Contains("CK_reduceLevel") Then CK_reduceLevel.Checked = Not IsDBNull(dr("CK_reduceLevel")) AndAlso CBool(dr("CK_reduceLevel"))
        ' This is the last field copied. Any column the row lacks leaves its control untouched, so
        ' a row missing Behave_100Percent keeps the previous rule's value there.
        If dr.Table.Columns.Contains("Behave_100Percent") Then Behave_100Percent.Text = dr("Behave_100Percent") & ""
    End Sub

    ''' <summary>
    ''' Opens on the company's diligence rules with the first rule shown and the entry boxes
    ''' locked until Add or Edit; the result list starts at the current month.
    ''' </summary>
    Private Sub frmDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        ' loadPosition runs before any data is fetched, with ckcomboEmp already cleared.
        loadPosition()
        LoadTableMaster.TAM_Month(ds_Table)
        ' The month table is filled and bound before mccMonth.Value is set, so the current month
        ' number, for example 3 in March, has a bound list to pick from.
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        ccmYear.Value = Now
        mccMonth.Value = Now.Month
        ' LoadNavigation must run before CkloadData, which reads the Navigation table's row count
        ' and takes its ID from that table.
        LoadNavigation()
        CkloadData()
        ' The group is disabled only after CkloadData has filled its controls. CkAED is then
        ' emptied before the toolbar is set.
        GroupBox2.Enabled = False
        CkAED = ""
        ' SetToolsBar receives the menubar, thirteen Boolean flags and Ck_codeMenu.
        Call SetToolsBar(Me.tlbMenubar, True, True, True, False, False, True, True, True, True, True, False, False, True, Ck_codeMenu)
        ' The status text is set last, so it is reached only after every load above has run
        ' without raising an error.
        StatusBarPanel2.Text = TMsg.สถานะปกติ
    End Sub
End Class
