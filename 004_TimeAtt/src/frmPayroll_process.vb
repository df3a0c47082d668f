' Shows and edits one person's payroll figures for a chosen year, month and period. A person list
' (gexTree) is filled by LoadNavigation. Selecting a person runs CkloadData, which calls LoadData
' to rebuild the in-memory tmpPayroll table and bind it to grd_Detail. LoadData takes the note
' from tmp_sysReport (LoadTxtMemo), the PRT_TimeSheet row (Load_PRT_TimeSheet) and the saved
' PRT_Payment amounts (Load_PayrollProcess). Button2_Click saves the note through SaveEditData,
' writes changed Payment_TotalTime amounts through SavePayment, logs them through SavePaymentTmp
' and stores a recomputed A0 net total. Load and save share form fields: the person in tmpID, the
' keys in YLoad, MLoad and PLoad, the counter i and the scratch tables in ds_DataLoad, so LoadData
' must run before any save.
Imports TimeAtt.ModulClass
Imports TimeAtt.ModuleLang
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' State lives in form-level fields that several methods read and write in turn, rather than in
''' arguments, so the order in which the methods run matters.
''' </summary>
Public Class frmPayroll_process


    'Data Navigatin Person
    Dim ds_Navigation As New DataSet
    ''' <summary>
    ''' Adapter for ds_Navigation; it also carries out the toolbar moves and the lookup by PersonID
    ''' in _Find.
    ''' </summary>
    Dim da_Navigation As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Used only to fill the TAM_Month table for the month combo at the end of Load.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Holds tmpPayroll built by CrateTable, the TAM_Month list and the Ck lookup of ShowData;
    ''' tmpPayroll is emptied and refilled on every LoadData.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Scratch dataset shared by the loaders and savers (Payroll, PRT_TimeSheet, ck,
    ''' PRT_Payment_Temp, tmp_sysReport). Each method clears its own table before refilling it.
    ''' SaveEditData relies on the tmp_sysReport rows that LoadTxtMemo left here.
    ''' </summary>
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Dim GNode As TreeNode
    ''' <summary>
    ''' PersonID of the person last loaded by CkloadData. It is the key for every save and, when
    ''' CaseShow is True, the only person LoadNavigation lists.
    ''' </summary>
    Public tmpID As String
    ''' <summary>
    ''' Navigation column that SetGroup groups gexTree by; it is one of the computed NameT columns
    ''' built in LoadNavigation.
    ''' </summary>
    Dim GroupBy As String
    ''' <summary>
    ''' Row being built by Load_PRT_TimeSheet; the For Each loops elsewhere declare their own dr and
    ''' leave this field alone.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' Load sets it to 1 at the start and to 2 at the end; while it is 1, gexTree_SelectionChanged
    ''' loads data only on its first call.
    ''' </summary>
    Dim ck_Loaddata As Integer 'ck_Loaddata=2 witout checking gexTree_SelectionChanged

    ''' <summary>
    ''' Turns True after that first selection-driven load while ck_Loaddata is 1.
    ''' </summary>
    Dim ck_loadFirst As Boolean

    ''' <summary>
    ''' Captions and row codes for tmpPayroll rows 1 to 25, indexed by the row number and filled by
    ''' LoadLang. Entries LoadLang doesn't set stay Nothing, and a code read with &amp; "" then
    ''' becomes an empty string.
    ''' </summary>
    Dim LabelTime(40) As String
    Dim InComeAutoTime(40) As String
    ''' <summary>
    ''' Counter shared by LoadLang, Load_PRT_TimeSheet, Load_PayrollProcess and Load_PayrollIncome.
    ''' Each sets it before use, and Load_PayrollProcess also turns its final value into the
    ''' LineDATA of the summary row.
    ''' </summary>
    Dim i As Integer
    Public CkShow As Boolean = False
    ''' <summary>
    ''' When True, LoadNavigation lists only the person whose PersonID is in tmpID.
    ''' </summary>
    Public CaseShow As Boolean = False
    ''' <summary>
    ''' Year, month and period keys as zero-padded text, set by LoadData ("0000" and "00" when a box
    ''' is empty). The save methods reuse them, so they always describe the last load.
    ''' </summary>
    Dim YLoad As String
    Dim MLoad As String
    Dim PLoad As String

    ''' <summary>
    ''' Note text as last loaded by LoadTxtMemo or saved by SaveEditData; Button2_Click compares
    ''' TextBox1 with it to tell whether the note changed and whether its save went through.
    ''' </summary>
    Dim TmpTxt As String = ""

    Public Sub AddLabelTime()



    End Sub

    ''' <summary>
    ''' Adds format conditions keyed on the row code in InComeAuto_Time, so the grid marks the same
    ''' codes that the totals treat as deductions. The conditions refer to grd_Detail columns by
    ''' key; Load calls this only after CkloadData has bound grd_Detail to tmpPayroll. Each call
    ''' appends another full set of conditions.
    ''' </summary>
    Private Sub AddConditionalFormatting()
        Dim fc As Janus.Windows.GridEX.GridEXFormatCondition
        Dim Red As Color = Color.Red
        'Add a format condition
        For i As Integer = 1 To 4
            fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
              Janus.Windows.GridEX.ConditionOperator.Equal, "E" & i)
            fc.TargetColumn = grd_Detail.RootTable.Columns("Payment_TotalTime")
            fc.FormatStyle.ForeColor = Red
            grd_Detail.RootTable.FormatConditions.Add(fc)

            fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
              Janus.Windows.GridEX.ConditionOperator.Equal, "E" & i)
            fc.TargetColumn = grd_Detail.RootTable.Columns("Time_Name")
            fc.FormatStyle.ForeColor = Red
            grd_Detail.RootTable.FormatConditions.Add(fc)


            fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
              Janus.Windows.GridEX.ConditionOperator.Equal, "E" & i)
            fc.TargetColumn = grd_Detail.RootTable.Columns("Time_Data_N")
            fc.FormatStyle.ForeColor = Red
            grd_Detail.RootTable.FormatConditions.Add(fc)

            fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
              Janus.Windows.GridEX.ConditionOperator.Equal, "E" & i)
            fc.TargetColumn = grd_Detail.RootTable.Columns("Time_Money_N")
            fc.FormatStyle.ForeColor = Red
            grd_Detail.RootTable.FormatConditions.Add(fc)

            fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
              Janus.Windows.GridEX.ConditionOperator.Equal, "E" & i)
            fc.TargetColumn = grd_Detail.RootTable.Columns("Time_Data_P")
            fc.FormatStyle.ForeColor = Red
            grd_Detail.RootTable.FormatConditions.Add(fc)

            fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
                Janus.Windows.GridEX.ConditionOperator.Equal, "E" & i)
            fc.TargetColumn = grd_Detail.RootTable.Columns("Time_Money_P")
            fc.FormatStyle.ForeColor = Red
            grd_Detail.RootTable.FormatConditions.Add(fc)
        Next

        ' Code 64 (row 25) gets the same red marking. These five codes are the ones LoadData and
        ' Button2_Click sum into SumOT and that Load_PayrollProcess adds to the deduction total.
        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
                         Janus.Windows.GridEX.ConditionOperator.Equal, "64")
        fc.TargetColumn = grd_Detail.RootTable.Columns("Payment_TotalTime")
        fc.FormatStyle.ForeColor = Red
        grd_Detail.RootTable.FormatConditions.Add(fc)


        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
          Janus.Windows.GridEX.ConditionOperator.Equal, "64")
        fc.TargetColumn = grd_Detail.RootTable.Columns("Time_Name")
        fc.FormatStyle.ForeColor = Red
        grd_Detail.RootTable.FormatConditions.Add(fc)


        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
          Janus.Windows.GridEX.ConditionOperator.Equal, "64")
        fc.TargetColumn = grd_Detail.RootTable.Columns("Time_Data_N")
        fc.FormatStyle.ForeColor = Red
        grd_Detail.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
          Janus.Windows.GridEX.ConditionOperator.Equal, "64")
        fc.TargetColumn = grd_Detail.RootTable.Columns("Time_Money_N")
        fc.FormatStyle.ForeColor = Red
        grd_Detail.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
          Janus.Windows.GridEX.ConditionOperator.Equal, "64")
        fc.TargetColumn = grd_Detail.RootTable.Columns("Time_Data_P")
        fc.FormatStyle.ForeColor = Red
        grd_Detail.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
            Janus.Windows.GridEX.ConditionOperator.Equal, "64")
        fc.TargetColumn = grd_Detail.RootTable.Columns("Time_Money_P")
        fc.FormatStyle.ForeColor = Red
        grd_Detail.RootTable.FormatConditions.Add(fc)

        ' Rows coded A20 get indigo text on white in the income, deduction, item name, caption and
        ' total columns.
        Dim Indig As Color = Color.Indigo
        'Add a format condition

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
         Janus.Windows.GridEX.ConditionOperator.Equal, "A20")
        fc.TargetColumn = grd_Detail.RootTable.Columns("Payment_Income")
        fc.FormatStyle.ForeColor = Indig
        fc.FormatStyle.BackColor = Color.White
        grd_Detail.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
          Janus.Windows.GridEX.ConditionOperator.Equal, "A20")
        fc.TargetColumn = grd_Detail.RootTable.Columns("Payment_Deduct")
        fc.FormatStyle.ForeColor = Indig
        fc.FormatStyle.BackColor = Color.White
        grd_Detail.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
        Janus.Windows.GridEX.ConditionOperator.Equal, "A20")
        fc.TargetColumn = grd_Detail.RootTable.Columns("PR_ConfigIncome_Name_I")
        fc.FormatStyle.ForeColor = Indig
        fc.FormatStyle.BackColor = Color.White
        grd_Detail.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
            Janus.Windows.GridEX.ConditionOperator.Equal, "A20")
        fc.TargetColumn = grd_Detail.RootTable.Columns("PR_ConfigIncome_Name_D")
        fc.FormatStyle.ForeColor = Indig
        fc.FormatStyle.BackColor = Color.White
        grd_Detail.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
                                Janus.Windows.GridEX.ConditionOperator.Equal, "A20")
        fc.TargetColumn = grd_Detail.RootTable.Columns("Time_Name")
        fc.FormatStyle.ForeColor = Indig
        fc.FormatStyle.BackColor = Color.White
        grd_Detail.RootTable.FormatConditions.Add(fc)


        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
                                       Janus.Windows.GridEX.ConditionOperator.Equal, "A20")
        fc.TargetColumn = grd_Detail.RootTable.Columns("Payment_TotalTime")
        fc.FormatStyle.ForeColor = Indig
        fc.FormatStyle.BackColor = Color.White
        grd_Detail.RootTable.FormatConditions.Add(fc)

        ' AO
        'Add a format condition

        Dim blue As Color = Color.Blue
        ' A0 is the code of the summary row that Load_PayrollProcess appends; its total and
        ' caption are shown in bold blue.
        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
         Janus.Windows.GridEX.ConditionOperator.Equal, "A0")
        fc.TargetColumn = grd_Detail.RootTable.Columns("Payment_TotalTime")
        fc.FormatStyle.ForeColor = blue
        fc.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        fc.FormatStyle.BackColor = Color.White
        grd_Detail.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_Time"), _
          Janus.Windows.GridEX.ConditionOperator.Equal, "A0")
        fc.TargetColumn = grd_Detail.RootTable.Columns("Time_Name")
        fc.FormatStyle.ForeColor = blue
        fc.FormatStyle.BackColor = Color.White
        fc.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        grd_Detail.RootTable.FormatConditions.Add(fc)

        ' A row with an empty income code gets a white background in Payment_Income and its item
        ' name, and below, an empty deduction code does the same for the deduction side.
        ' Load_PRT_TimeSheet writes "" into both code columns for this reason.
        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_I"), _
            Janus.Windows.GridEX.ConditionOperator.Equal, "")
        fc.TargetColumn = grd_Detail.RootTable.Columns("Payment_Income")
        fc.FormatStyle.BackColor = Color.White

        grd_Detail.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_D"), _
            Janus.Windows.GridEX.ConditionOperator.Equal, "")
        fc.TargetColumn = grd_Detail.RootTable.Columns("Payment_Deduct")
        fc.FormatStyle.BackColor = Color.White

        grd_Detail.RootTable.FormatConditions.Add(fc)



        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_I"), _
                         Janus.Windows.GridEX.ConditionOperator.Equal, "")
        fc.TargetColumn = grd_Detail.RootTable.Columns("PR_ConfigIncome_Name_I")
        fc.FormatStyle.BackColor = Color.White
        grd_Detail.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("InComeAuto_D"), _
            Janus.Windows.GridEX.ConditionOperator.Equal, "")
        fc.TargetColumn = grd_Detail.RootTable.Columns("PR_ConfigIncome_Name_D")
        fc.FormatStyle.BackColor = Color.White

        grd_Detail.RootTable.FormatConditions.Add(fc)


    End Sub

    ''' <summary>
    ''' Fills the group-by menu captions and the caption and code arrays. Load calls it first,
    ''' because Load_PRT_TimeSheet reads LabelTime and InComeAutoTime for every row it builds.
    ''' </summary>
    Public Sub LoadLang()
        Dim ds_Label As New DataSet
        Dim da_Label As New Mydata(adoConn, "", "")
        Dim TxtShift(6) As String
        ' Uses the field i as the loop counter. Each pass reads the ADM_tblLabel row named
        ' PNM_Cmb1 to PNM_Cmb6 and takes the Thai or the English column by LoginTime.Lang; a
        ' missing row gives an empty caption.
        For i = 1 To 6
            Try
                ' The Label table doesn't exist before the first query, so the error from this
                ' Clear is swallowed.
                ds_Label.Tables("Label").Clear()
            Catch er As Exception
            End Try
            sqlStr = "SELECT  ADM_tblLabel.*   FROM ADM_tblLabel Where tblName='PNM_Cmb" & i & "'"
            da_Label.GetDataset(ds_Label, sqlStr, "Label", False)
            If ds_Label.Tables("Label").Rows.Count > 0 Then
                If LoginTime.Lang = "T" Then
                    TxtShift(i) = da_Label.DS_GetColum(Me, ds_Label, "tblLabelT", "Label") & ""
                Else
                    TxtShift(i) = da_Label.DS_GetColum(Me, ds_Label, "tblLabelE", "Label") & ""
                End If
            Else
                TxtShift(i) = ""
            End If

        Next
        ' MenuItem3 to MenuItem8 group by Cmb1NameT to Cmb6NameT, so they take the labels of the
        ' matching combo fields.
        MenuItem3.Text = TxtShift(1)
        MenuItem4.Text = TxtShift(2)
        MenuItem5.Text = TxtShift(3)
        MenuItem6.Text = TxtShift(4)
        MenuItem7.Text = TxtShift(5)
        MenuItem8.Text = TxtShift(6)


        Try
            ds_Label.Tables("PR_Configcompany").Clear()
        Catch er As Exception
        End Try
        ' Reads the five OT names configured for the logged-in company; only the first returned
        ' row is used.
        sqlStr = " SELECT OT1,OT2,OT3,OT4,OT5 FROM   PR_Configcompany  Where ID_Company=" & LoginTime.ID_Company
        da_Label.GetDataset(ds_Label, sqlStr, "PR_Configcompany", False)
        If ds_Label.Tables("PR_Configcompany").Rows.Count > 0 Then
            TxtShift(1) = ds_Label.Tables("PR_Configcompany").Rows(0).Item("OT1") & ""
            TxtShift(2) = ds_Label.Tables("PR_Configcompany").Rows(0).Item("OT2") & ""
            TxtShift(3) = ds_Label.Tables("PR_Configcompany").Rows(0).Item("OT3") & ""
            TxtShift(4) = ds_Label.Tables("PR_Configcompany").Rows(0).Item("OT4") & ""
            TxtShift(5) = ds_Label.Tables("PR_Configcompany").Rows(0).Item("OT5") & ""
        Else
            ' Without a company row the OT names fall back to numbered text, so the caption of row
            ' 11 ends in " 1" and that of row 15 in " 5".
            TxtShift(1) = " 1"
            TxtShift(2) = " 2"
            TxtShift(3) = " 3"
            TxtShift(4) = " 4"
            TxtShift(5) = " 5"
        End If

        ' Captions and codes are set only when Lang is "T"; otherwise both arrays keep what they
        ' held. Rows 2 to 5 and 7 never get a code, which keeps them out of the totals and out of
        ' the rows Button2_Click saves.
        If Lang = "T" Then
            LabelTime(1) = "วันทำงาน"
            InComeAutoTime(1) = "A1"

            LabelTime(2) = "วันหยุดปกติ"

            LabelTime(3) = "วันนับหัก"

            LabelTime(4) = "ประจำปีไม่จ่าย"

            LabelTime(5) = "ประจำปีจ่าย"

            LabelTime(6) = "ขาดงาน"

            LabelTime(7) = "ลาไม่หักเงิน"

            LabelTime(8) = "ลาหักเงิน"

            LabelTime(9) = "สาย"

            LabelTime(10) = "ออกก่อน"
            ' E1 to E4 mark rows 6, 8, 9 and 10, the rows LoadData, Load_PayrollProcess and
            ' Button2_Click count as deductions.
            InComeAutoTime(6) = "E1"
            InComeAutoTime(8) = "E2"
            InComeAutoTime(9) = "E3"
            InComeAutoTime(10) = "E4"


            ' Rows 11 to 15 join a fixed prefix with the company OT names read above; row 16 has a
            ' fixed caption.
            LabelTime(11) = "โอที " & TxtShift(1)
            LabelTime(12) = "โอที " & TxtShift(2)
            LabelTime(13) = "โอที " & TxtShift(3)
            LabelTime(14) = "โอที " & TxtShift(4)
            LabelTime(15) = "โอที " & TxtShift(5)
            LabelTime(16) = "OT-SYS"

            InComeAutoTime(11) = "A2"
            InComeAutoTime(12) = "A3"
            InComeAutoTime(13) = "A4"
            InComeAutoTime(14) = "A5"
            InComeAutoTime(15) = "A6"
            InComeAutoTime(16) = "A7"


            LabelTime(17) = "ค่ากะปกติ"
            LabelTime(18) = "ค่ากะโอที"
            LabelTime(19) = "ค่ากะเกินโอที"

            InComeAutoTime(17) = "A8"
            InComeAutoTime(18) = "A9"
            InComeAutoTime(19) = "A10"

            LabelTime(20) = "งินพิเศษ 1"
            LabelTime(21) = "งินพิเศษ 2"
            LabelTime(22) = "งินพิเศษ 3"
            LabelTime(23) = "งินพิเศษ 4"

            InComeAutoTime(20) = "A14"
            InComeAutoTime(21) = "A15"
            InComeAutoTime(22) = "A16"
            InComeAutoTime(23) = "A17"


            LabelTime(24) = "เพิ่มค่าจ้าง"
            LabelTime(25) = "ลดค่าจ้าง"
            ' Rows 24 and 25 use plain numeric codes. grd_Detail_EditingCell allows
            ' Payment_TotalTime edits only where Val of the code is 63 or 64, which is these two
            ' rows. Code 64 counts as a deduction and 63 does not.
            InComeAutoTime(24) = "63"
            InComeAutoTime(25) = "64"
        End If


    End Sub

    ''' <summary>
    ''' The order of the steps matters. LoadLang fills the arrays the row builder reads, CrateTable
    ''' creates tmpPayroll before LoadData fills it, and LoadNavigation binds gexTree before
    ''' CkloadData reads the current person from it.
    ''' </summary>
    Private Sub frmPayroll_process_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        ' Offers the current year and the two before it, with the current year selected.
        MccYear.Items.Clear()
        MccYear.Items.Add(Now.Year)
        MccYear.Items.Add(Now.AddYears(-1).Year)
        MccYear.Items.Add(Now.AddYears(-2).Year)
        MccYear.Text = Now.Year

        ' With ck_Loaddata at 1, gexTree_SelectionChanged loads data at most once during the steps
        ' that follow.
        ck_Loaddata = 1
        ck_loadFirst = False

        FMain.Text = TMsg.ระบบเวลา & "[" & TMsg.ตรวจสอบข้อมูลดิบ & "]"
        ' Moves gexTree into the first button-bar group and docks it to fill the group.
        ButtonBar1.Groups(0).ContainerControl.Controls.Add(gexTree)
        gexTree.Dock = DockStyle.Fill

        CrateTable()

        LoadNavigation()

        CkloadData()

        SetToolsBar(tlbMenubar, False, False, False, False, False, True, True, True, True, True, False, False, True, "")
        AddConditionalFormatting()

        GroupBy = "Cmb1NameT"
        ' Default grouping by Cmb1NameT is applied only when ckGroupbyCompany is 0.
        If ckGroupbyCompany = 0 Then SetGroup()

        ' From here on every selection change in gexTree reloads the selected person.
        ck_Loaddata = 2

        ' The month list is bound last, so the loads above run first; if mccMonth has no text at
        ' that point, LoadData uses month "00".
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")


    End Sub

    ''' <summary>
    ''' Builds the tmpPayroll table that grd_Detail shows. LineDATA numbers the rows, the Time_
    ''' columns hold time sheet values, InComeAuto_Time and Payment_TotalTime hold each row's code
    ''' and payment, and the _I and _D groups hold income and deduction items. A second call fails,
    ''' because ds_Table can't hold two tables with the same name.
    ''' </summary>
    Public Sub CrateTable()

        Dim tableTmp As New DataTable

        tableTmp.TableName = "tmpPayroll"

        tableTmp.Columns.Add(New DataColumn("LineDATA", GetType(Integer)))
        tableTmp.Columns.Add(New DataColumn("Time_Name", GetType(String)))
        tableTmp.Columns.Add(New DataColumn("Time_Data_N", GetType(String)))
        tableTmp.Columns.Add(New DataColumn("Time_Money_N", GetType(Double)))
        tableTmp.Columns.Add(New DataColumn("Time_Data_P", GetType(String)))
        tableTmp.Columns.Add(New DataColumn("Time_Money_P", GetType(Double)))


        tableTmp.Columns.Add(New DataColumn("InComeAuto_Time", GetType(String)))
        tableTmp.Columns.Add(New DataColumn("Payment_TotalTime", GetType(Double)))

        tableTmp.Columns.Add(New DataColumn("InComeAuto_I", GetType(String)))
        tableTmp.Columns.Add(New DataColumn("PR_ConfigIncome_Name_I", GetType(String)))
        tableTmp.Columns.Add(New DataColumn("PRT_AmountFix_I", GetType(Double)))
        tableTmp.Columns.Add(New DataColumn("PRT_Amount_I", GetType(Double)))
        tableTmp.Columns.Add(New DataColumn("Payment_Income", GetType(Double)))
        tableTmp.Columns.Add(New DataColumn("Payment_Income_Old", GetType(Double)))
        tableTmp.Columns.Add(New DataColumn("Payment_Income_New", GetType(Double)))

        tableTmp.Columns.Add(New DataColumn("InComeAuto_D", GetType(String)))
        tableTmp.Columns.Add(New DataColumn("PR_ConfigIncome_Name_D", GetType(String)))
        tableTmp.Columns.Add(New DataColumn("PRT_AmountFix_D", GetType(Double)))
        tableTmp.Columns.Add(New DataColumn("PRT_Amount_D", GetType(Double)))
        tableTmp.Columns.Add(New DataColumn("Payment_Deduct", GetType(Double)))
        tableTmp.Columns.Add(New DataColumn("Payment_Deduct_Old", GetType(Double)))
        tableTmp.Columns.Add(New DataColumn("Payment_Deduct_New", GetType(Double)))


        ds_Table.Tables.Add(tableTmp)

    End Sub
    ''' <summary>
    ''' Reloads the person list that gexTree shows and that each load takes its current person from.
    ''' </summary>
    Public Sub LoadNavigation()

        ds_Navigation.Clear()
        Dim sqlStrInital As String
        ' Besides the person fields, the query builds display columns such as Cmb1NameT from a
        ' code followed by its name. SetGroup groups by these columns, and gexTree_FormattingRow
        ' reads SexID for the icon.
        sqlStrInital = " SELECT   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID, PNT_Person.PersonCode,PNT_Person.PersonCardID, " & _
                                " PNT_Person.InitialID,  PNM_Initial.InitialCode,PNM_Initial.InitialT, " & _
                                " PNM_Initial.InitialE, PNT_Person.FnameT, PNT_Person.LnameT, " & _
                                " PNM_Sex.SexT, PNM_Position.PositionCode, PNM_Position.PositionCode +''+ " & _
                                " PNM_Position.PositionNameT as PositionNameT, " & _
                                " PNM_Cmb1.Cmb1Code, PNM_Cmb1.Cmb1Code +''+ " & _
                                " PNM_Cmb1.Cmb1NameT as Cmb1NameT, " & _
                                " PNM_Cmb6.Cmb6Code, PNM_Cmb6.Cmb6Code  + ''+ PNM_Cmb6.Cmb6NameT as Cmb6NameT, " & _
                                "PNM_Cmb4.Cmb4Code,PNM_Cmb4.Cmb4Code +''+ PNM_Cmb4.Cmb4NameT as Cmb4NameT," & _
                                " PNM_Cmb3.Cmb3Code," & _
                                "PNM_Cmb3.Cmb3Code +''+ PNM_Cmb3.Cmb3NameT as Cmb3NameT, " & _
                                " PNM_Cmb2.Cmb2Code,PNM_Cmb2.Cmb2Code+ '' + PNM_Cmb2.Cmb2NameT as Cmb2NameT , PNM_Cmb5.Cmb5Code , PNM_Cmb5.Cmb5Code +''+ PNM_Cmb5.Cmb5NameT as Cmb5NameT,PNT_Person.SexID  "

        ' The normal list appends LoginTime.sqlForm and LoginTime.L_Wh. With CaseShow set, it
        ' keeps only PersonID equal to tmpID, which is concatenated into the query and so must
        ' hold a number.
        If CaseShow = False Then
            sqlStr = sqlStrInital & _
            ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID  " & _
              LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "

        Else
            sqlStr = sqlStrInital & _
           ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID  " & _
             LoginTime.sqlForm & " Where PNT_Person.PersonID=" & tmpID & " order by PNT_Person.PersonCode "
        End If
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        gexTree.SetDataBinding(ds_Navigation, "Navigation")

    End Sub
    ''' <summary>
    ''' Moves the navigation to the person with the given PersonID through FindNavigation; it loads
    ''' no data itself.
    ''' </summary>
    Public Sub _Find(ByVal ID As String)
        da_Navigation.FindNavigation(Me, ID, "PersonID", "Navigation", ds_Navigation, False)
    End Sub
    ''' <summary>
    ''' Loads the person at the current navigation position, or person "" (treated as 0) when the
    ''' list is empty, and shows the name. The PersonID is kept in tmpID for the save methods; on an
    ''' empty list tmpID is left as it was.
    ''' </summary>
    Public Sub CkloadData()
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then

            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "PersonID", "Navigation") & "")
            tmpID = da_Navigation.DS_GetColum(Me, ds_Navigation, "PersonID", "Navigation") & ""
            lblName.Text = da_Navigation.DS_GetColum(Me, ds_Navigation, "NName", "Navigation") & ""
        Else
            LoadData("")
            lblName.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds tmpPayroll for one person. It works out the year, month and period keys, then loads
    ''' the note, the time sheet rows and the payment amounts in that order, marks every row
    ''' unchanged and fills the three total boxes.
    ''' </summary>
    Public Sub LoadData(ByVal ID As String)

        Try
            ' Old rows go first, so Load_PRT_TimeSheet starts from an empty table and each
            ' LineDATA appears only once.
            ds_Table.Tables("tmpPayroll").Rows.Clear()
        Catch ex As Exception

        End Try

        ' An empty ID becomes "0" so that it still converts to the Double PersonID parameters of
        ' the loaders.
        If ID = "" Then ID = "0"

        ' Each key is zero-padded text, and an empty or non-numeric entry gives all zeros.
        ' Example: year 2024, month 3 and period 1 give "2024", "03" and "01".
        If Val(MccYear.Text) > 0 Then
            YLoad = Format(Val(MccYear.Text), "0000")
        Else
            YLoad = "0000"
        End If
        If mccMonth.Text <> "" Then
            MLoad = Format(mccMonth.Value, "00")
        Else
            MLoad = "00"
        End If
        If Val(ccmPeriod.Text) > 0 Then
            PLoad = Format(Val(ccmPeriod.Text), "00")
        Else
            PLoad = "00"
        End If

        ' LoadTxtMemo must run after the keys above are set, because it reads YLoad, MLoad and
        ' PLoad rather than taking them as arguments.
        LoadTxtMemo(ID)

        ' The time sheet rows must exist before Load_PayrollProcess, which writes amounts into
        ' them by code and then appends the summary row.
        Load_PRT_TimeSheet(ID, YLoad, MLoad, PLoad)

        Load_PayrollProcess(ID, YLoad, MLoad, PLoad)

        Try
            ' Accepting makes the loaded values the Original version of every row; Button2_Click
            ' compares that version with the current value to find edited amounts.
            ds_Table.Tables("tmpPayroll").AcceptChanges()
        Catch ex As Exception

        End Try

        ' SumMain adds Payment_TotalTime of every coded row except the A0 summary, and SumOT adds
        ' the E1 to E4 and 64 rows. Example: A1 15000, A2 2000, E1 500 and 64 300 give T1
        ' 17,000.00, T2 800.00 and T3 16,200.00.
        Dim SumMain As Double = 0
        Dim SumOT As Double = 0
        For Each drtmp As DataRow In ds_Table.Tables("tmpPayroll").Rows
            If (drtmp("InComeAuto_Time") & "") <> "" And (drtmp("InComeAuto_Time") & "") <> "A0" Then
                If (drtmp("InComeAuto_Time") = "E1" Or drtmp("InComeAuto_Time") = "E2") Or drtmp("InComeAuto_Time") = "E3" Or drtmp("InComeAuto_Time") = "E4" Or drtmp("InComeAuto_Time") = "64" Then
                    SumOT = SumOT + Val(drtmp("Payment_TotalTime") & "")
                Else
                    SumMain = SumMain + Val(drtmp("Payment_TotalTime") & "")
                End If

            End If
        Next

        T1.Text = Format(SumMain, "#,#.00")
        T2.Text = Format(SumOT, "#,#.00")
        T3.Text = Format(SumMain - SumOT, "#,#.00")
        grd_Detail.SetDataBinding(ds_Table, "tmpPayroll")


    End Sub

    ''' <summary>
    ''' Copies the saved PRT_Payment amounts of one person and period into tmpPayroll and appends a
    ''' summary row. It needs the rows from Load_PRT_TimeSheet. With no payment rows nothing changes
    ''' and no summary row is added.
    ''' </summary>
    Public Sub Load_PayrollProcess(ByVal PersonID As Double, ByVal TSYear As String, ByVal TSMonth As String, ByVal TSPeriod As String)
        Try
            ds_DataLoad.Tables("Payroll").Rows.Clear()
        Catch ex As Exception
        End Try
        ' Month, period and year are re-padded with Val and "00", so "3" and "03" query the same
        ' row, and a four-digit year stays four digits.
        sqlStr = " SELECT   PRT_Payment.Amount, " & _
                 " PR_ConfigIncome.IncomeCode, " & _
                 " PR_ConfigIncome.IncomeType, " & _
                 " PR_ConfigIncome.IncomeID, " & _
                 " PRT_Payment.IncomeAuto, PR_ConfigIncome.IncomeNameT, PR_ConfigIncome.IncomeNameE " & _
                 " FROM    PRT_Payment INNER JOIN " & _
                 " PR_ConfigIncome ON " & _
                 " PRT_Payment.IncomeAuto =  PR_ConfigIncome.IncomeAuto " & _
                 " Where (PR_ConfigIncome.ID_Company = " & LoginTime.ID_Company & " ) AND " & _
                 "(PRT_Payment.PersonID = " & PersonID & ") AND (PRT_Payment.PayMonth = '" & Format(Val(TSMonth), "00") & "')" & _
                 " AND (PRT_Payment.payPeriod = '" & Format(Val(TSPeriod), "00") & "') AND " & _
                 " (PRT_Payment.payYear = '" & Format(Val(TSYear), "00") & "')  "
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Payroll", False)
        If ds_DataLoad.Tables("Payroll").Rows.Count > 0 Then
            Dim drr As DataRow
            ' One view over tmpPayroll is re-sorted before each lookup, because DataView.Find
            ' searches only the current sort column.
            Dim dv As New DataView(ds_Table.Tables("tmpPayroll"))
            ' Each payment is matched by IncomeAuto first against the row codes, then the income
            ' codes, then the deduction codes. The first match takes the amount into
            ' Payment_TotalTime, Payment_Income or Payment_Deduct. Zero amounts aren't written,
            ' unmatched payments are dropped, and Find returns a single row even if several share
            ' a code.
            For Each dr As DataRow In ds_DataLoad.Tables("Payroll").Rows
                dv.Sort = "InComeAuto_Time"
                Dim Ix As Integer = dv.Find(dr("IncomeAuto"))
                If Ix >= 0 Then
                    If Val(dr("Amount") & "") <> 0 Then
                        dv.Item(Ix)("Payment_TotalTime") = Val(dr("Amount") & "")
                    End If
                Else 'InComeAuto_I
                    dv.Sort = "InComeAuto_I"
                    Ix = dv.Find(dr("IncomeAuto"))
                    If Ix >= 0 Then
                        If Val(dr("Amount") & "") <> 0 Then
                            dv.Item(Ix)("Payment_Income") = Val(dr("Amount") & "")
                        End If
                    Else
                        dv.Sort = "InComeAuto_D"
                        Ix = dv.Find(dr("IncomeAuto"))
                        If Ix >= 0 Then
                            If Val(dr("Amount") & "") <> 0 Then
                                dv.Item(Ix)("Payment_Deduct") = Val(dr("Amount") & "")
                            End If
                        End If

                    End If


                End If


            Next
            ' Counts the rows that carry an income or deduction name, starting from 1. Above 26
            ' the grid gets a vertical scroll bar and the summary row takes the next number;
            ' otherwise it is numbered 27. Example: 3 named rows give i = 4, so LineDATA 27; 30
            ' named rows give 31.
            i = 1
            For Each dr As DataRow In ds_Table.Tables("tmpPayroll").Rows 'Get Inome auto
                If (dr("PR_ConfigIncome_Name_I") & "") <> "" Or (dr("PR_ConfigIncome_Name_D") & "") <> "" Then
                    i = i + 1
                End If
            Next
            If i > 26 Then
                grd_Detail.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
            Else
                i = 27 : grd_Detail.ScrollBars = Janus.Windows.GridEX.ScrollBars.None
            End If

            ' The summary row takes its total from the A0 payment, but only when that payment
            ' exists and is nonzero.
            dv = New DataView(ds_DataLoad.Tables("Payroll"))

            ' The new row stays detached until the end, so the sums below don't include it.
            drr = ds_Table.Tables("tmpPayroll").NewRow
            drr("LineDATA") = i
            drr("Time_Name") = "สุทธิ"
            drr("InComeAuto_Time") = "A0"
            dv.Sort = "InComeAuto"
            Dim II2 As Integer = dv.Find(drr("InComeAuto_Time"))
            If II2 >= 0 Then
                If Val(dv.Item(II2)("Amount") & "") <> 0 Then
                    drr("Payment_TotalTime") = Val(dv.Item(II2)("Amount") & "")
                End If

            End If




            ' PI sums every row's Payment_Income. PD sums Payment_Deduct plus the
            ' Payment_TotalTime of the E1 to E4 and 64 rows. Example: deductions of 200 plus an E1
            ' amount of 500 give PD 700.
            Dim PI As Double = 0
            Dim PD As Double = 0

            For Each dr As DataRow In ds_Table.Tables("tmpPayroll").Rows
                PI = PI + Val(dr("Payment_Income") & "")
                PD = PD + Val(dr("Payment_Deduct") & "")

                If dr("InComeAuto_Time") = "E1" Or dr("InComeAuto_Time") = "E2" Or dr("InComeAuto_Time") = "E3" Or dr("InComeAuto_Time") = "E4" Or dr("InComeAuto_Time") = "64" Then
                    PD = PD + Val(dr("Payment_TotalTime") & "")
                End If
            Next
            ' The two totals are stored next to captions in the item name columns of the summary
            ' row.
            drr("PR_ConfigIncome_Name_I") = "รวมเงินได้" : drr("Payment_Income") = PI
            drr("PR_ConfigIncome_Name_D") = "รวมเงินหัก" : drr("Payment_Deduct") = PD


            ds_Table.Tables("tmpPayroll").Rows.Add(drr)
        End If
    End Sub

    ''' <summary>
    ''' Fills the income and deduction columns of the existing rows in two passes. The first pass
    ''' covers type A items whose code doesn't start with A, the second type E items whose code
    ''' doesn't start with E. The nth result goes to the row whose LineDATA is n, up to 26, and
    ''' results with no such row are skipped. Both queries are fixed to ID_Company 1.
    ''' </summary>
    Public Sub Load_PayrollIncome(ByVal PersonID As Double, ByVal TSYear As String, ByVal TSMonth As String, ByVal TSPeriod As String)
        Try
            ds_DataLoad.Tables("Payroll").Rows.Clear()
        Catch ex As Exception
        End Try
        ' The left joins keep every configured item and add the person's fixed amount from
        ' PRT_AmountFix and the period amount from PRT_Amount where either exists.
        sqlStr = " SELECT f.PersonID, PR_ConfigIncome.IncomeType, f.AmountMoney as AmountMoneyFIX , PR_ConfigIncome.IncomeCode, PR_ConfigIncome.IncomeNameT, " & _
                 " PR_ConfigIncome.IncomeNameE " & _
                 " , PR_ConfigIncome.IncomeAuto  ,b.*" & vbTab & _
                 " FROM     PR_ConfigIncome LEFT JOIN " & _
                 " (select * from  PRT_AmountFix  where PRT_AmountFix.PersonID = " & PersonID & " ) as f ON " & _
                 " PR_ConfigIncome.IncomeAuto =  f.IncomeAuto  Left join " & _
                                  "(SELECT  PR_ConfigIncome.IncomeAuto , " & _
                                 " PRT_Amount.AmountMoney AS AmountMoneyP " & _
                                 " FROM    PR_ConfigIncome INNER JOIN " & _
                                " PRT_Amount ON " & _
                                " PR_ConfigIncome.IncomeAuto =  PRT_Amount.IncomeAuto " & _
                                "WHERE   (PR_ConfigIncome.ID_Company = 1) AND (PRT_Amount.PersonID = " & PersonID & ") AND (PRT_Amount.AmountMonth = '" & Format(Val(TSMonth), "00") & "')" & _
                                " AND (PRT_Amount.AmountPeriod = '" & Format(Val(TSPeriod), "00") & "') AND " & _
                                " PRT_Amount.AmountYear = '" & Format(Val(TSYear), "00") & "') as b  ON " & _
                                 " PR_ConfigIncome.IncomeAuto = b.IncomeAuto     " & _
                                "WHERE  PR_ConfigIncome.ID_Company = 1 and " & _
                                "PR_ConfigIncome.IncomeType='A'   and " & _
                                "PR_ConfigIncome.IncomeAuto Not like  'A%' "


        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Payroll", False)
        ' i numbers the result rows from 1 and advances even when a row is skipped, so the
        ' positions follow the query order; amounts are written only when nonzero.
        i = 1
        If ds_DataLoad.Tables("Payroll").Rows.Count > 0 Then
            Dim dv As New DataView(ds_Table.Tables("tmpPayroll"))
            For Each dr As DataRow In ds_DataLoad.Tables("Payroll").Rows 'Get Inome auto
                If i <= 26 Then
                    dv.Sort = "LineDATA"
                    Dim Ix As Integer = dv.Find(i)
                    If Ix >= 0 Then
                        dv.Item(Ix)("InComeAuto_I") = dr("IncomeAuto") & ""
                        dv.Item(Ix)("PR_ConfigIncome_Name_I") = dr("IncomeNameT") & ""
                        If Val(dr("AmountMoneyFIX") & "") <> 0 Then dv.Item(Ix)("PRT_AmountFix_I") = Val(dr("AmountMoneyFIX") & "")
                        If Val(dr("AmountMoneyP") & "") <> 0 Then dv.Item(Ix)("PRT_Amount_I") = Val(dr("AmountMoneyP") & "")
                    End If

                End If
                i = i + 1

            Next
        End If
        Try
            ds_DataLoad.Tables("Payroll").Rows.Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT f.PersonID, PR_ConfigIncome.IncomeType, f.AmountMoney as AmountMoneyFIX , PR_ConfigIncome.IncomeCode, PR_ConfigIncome.IncomeNameT, " & _
                 " PR_ConfigIncome.IncomeNameE " & _
                 " , PR_ConfigIncome.IncomeAuto  ,b.*" & vbTab & _
                 " FROM     PR_ConfigIncome LEFT JOIN " & _
                 " (select * from  PRT_AmountFix  where PRT_AmountFix.PersonID = " & PersonID & " ) as f ON " & _
                 " PR_ConfigIncome.IncomeAuto =  f.IncomeAuto  Left join " & _
                                  "(SELECT  PR_ConfigIncome.IncomeAuto , " & _
                                 " PRT_Amount.AmountMoney AS AmountMoneyP " & _
                                 " FROM    PR_ConfigIncome INNER JOIN " & _
                                " PRT_Amount ON " & _
                                " PR_ConfigIncome.IncomeAuto =  PRT_Amount.IncomeAuto " & _
                                "WHERE   (PR_ConfigIncome.ID_Company = 1) AND (PRT_Amount.PersonID = " & PersonID & ") AND (PRT_Amount.AmountMonth = '" & Format(Val(TSMonth), "00") & "')" & _
                                " AND (PRT_Amount.AmountPeriod = '" & Format(Val(TSPeriod), "00") & "') AND " & _
                                " PRT_Amount.AmountYear = '" & Format(Val(TSYear), "00") & "') as b  ON " & _
                                 " PR_ConfigIncome.IncomeAuto = b.IncomeAuto     " & _
                                "WHERE  PR_ConfigIncome.ID_Company = 1 and " & _
                                "PR_ConfigIncome.IncomeType='E'   and " & _
                                "PR_ConfigIncome.IncomeAuto Not like  'E%' "


        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Payroll", False)
        ' The count restarts at 1, so deduction n shares row n with income n.
        i = 1
        If ds_DataLoad.Tables("Payroll").Rows.Count > 0 Then
            Dim dv As New DataView(ds_Table.Tables("tmpPayroll"))
            For Each dr As DataRow In ds_DataLoad.Tables("Payroll").Rows 'Get Inome auto
                If i <= 26 Then
                    dv.Sort = "LineDATA"
                    Dim Ix As Integer = dv.Find(i)
                    If Ix >= 0 Then
                        dv.Item(Ix)("InComeAuto_D") = dr("IncomeAuto") & ""
                        dv.Item(Ix)("PR_ConfigIncome_Name_D") = dr("IncomeNameT") & ""
                        If Val(dr("AmountMoneyFIX") & "") <> 0 Then dv.Item(Ix)("PRT_AmountFix_D") = Val(dr("AmountMoneyFIX") & "")
                        If Val(dr("AmountMoneyP") & "") <> 0 Then dv.Item(Ix)("PRT_Amount_D") = Val(dr("AmountMoneyP") & "")
                    End If

                End If
                i = i + 1

            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds tmpPayroll rows 1 to 25 from the person's PRT_TimeSheet row with StatusType N. Only
    ''' the first matching row is read, and with none no rows are added. Each row takes its caption
    ''' and code from LabelTime and InComeAutoTime by its number.
    ''' </summary>
    Public Sub Load_PRT_TimeSheet(ByVal PersonID As Double, ByVal TSYear As String, ByVal TSMonth As String, ByVal TSPeriod As String)
        Try
            ds_DataLoad.Tables("PRT_TimeSheet").Rows.Clear()
        Catch ex As Exception
        End Try
        ' Unlike the payment query, the keys are used exactly as LoadData formatted them.
        sqlStr = "Select  * from PRT_TimeSheet Where  StatusType='N' and PersonID=" & PersonID & " and TSYear = '" & TSYear & "'  and TSMonth ='" & TSMonth & "' and  TSPeriod='" & TSPeriod & "' "
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "PRT_TimeSheet", False)
        If ds_DataLoad.Tables("PRT_TimeSheet").Rows.Count > 0 Then
            Dim drr As DataRow = ds_DataLoad.Tables("PRT_TimeSheet").Rows(0)
            i = 1
            Do While i <= 25
                ' NewRow fills the shared dr field; the row stays detached until Rows.Add at the
                ' end of the loop.
                dr = ds_Table.Tables("tmpPayroll").NewRow
                dr("LineDATA") = i
                dr("Time_Name") = LabelTime(i)

                dr("InComeAuto_Time") = InComeAutoTime(i) & "" 'AOT
                ' Empty strings rather than DBNull, so the format conditions that compare
                ' InComeAuto_I and InComeAuto_D with "" can match these rows.
                dr("InComeAuto_I") = ""
                dr("InComeAuto_d") = ""
                Select Case i
                    Case 1 'WorkingHours
                        ' Day-hour:minute text with the minutes padded. Example: WorkD 22, WorkH 3
                        ' and WorkM 5 give "22-3:05". grd_Detail_InitCustomEdit splits this form
                        ' at the dash and the colon.
                        dr("Time_Data_N") = Val(drr("WorkD") & "") & "-" & Val(drr("WorkH") & "") & ":" & Format(Val(drr("WorkM") & ""), "00")
                        ' Money cells hold an amount only when it is positive; zero or a negative
                        ' value leaves DBNull, so the cell stays blank.
                        If Val(drr("WorkB") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("WorkB") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If

                    Case 2 'Holyday
                        ' Rows 2 to 5 show a plain count, or empty text when it is zero.
                        If Val(drr("WorkHoliday") & "") > 0 Then
                            dr("Time_Data_N") = Val(drr("WorkHoliday") & "")
                        Else
                            dr("Time_Data_N") = ""
                        End If
                        dr("Time_Money_N") = DBNull.Value
                    Case 3 'Dock
                        If Val(drr("WorkDec") & "") > 0 Then
                            dr("Time_Data_N") = Val(drr("WorkDec") & "")
                        Else
                            dr("Time_Data_N") = ""
                        End If
                        dr("Time_Money_N") = DBNull.Value
                    Case 4 'HoliDayNoPay
                        If Val(drr("HoliDayNoPay") & "") > 0 Then
                            dr("Time_Data_N") = Val(drr("HoliDayNoPay") & "")
                        Else
                            dr("Time_Data_N") = ""
                        End If
                        dr("Time_Money_N") = DBNull.Value
                    Case 5 'HoliDayPay
                        If Val(drr("HoliDayPay") & "") > 0 Then
                            dr("Time_Data_N") = Val(drr("HoliDayPay") & "")
                        Else
                            dr("Time_Data_N") = ""
                        End If
                        dr("Time_Money_N") = DBNull.Value
                    Case 6 'Absent
                        dr("Time_Data_N") = Val(drr("AbsentD") & "") & "-" & Val(drr("AbsentH") & "") & ":" & Format(Val(drr("AbsentM") & ""), "00")
                        If Val(drr("AbsentB") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("AbsentB") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 7 'LeavePay
                        dr("Time_Data_N") = Val(drr("LeaveID") & "") & "-" & Val(drr("LeaveIH") & "") & ":" & Format(Val(drr("LeaveIM") & ""), "00")
                        If Val(drr("LeaveIB") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("LeaveIB") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 8 'LeaveNoPay
                        dr("Time_Data_N") = Val(drr("LeaveDD") & "") & "-" & Val(drr("LeaveDH") & "") & ":" & Format(Val(drr("LeaveDM") & ""), "00")
                        If Val(drr("LeaveDB") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("LeaveDB") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 9 'Late
                        ' Late, early and OT rows use hour:minute text; LateH 1 and LateM 7 give
                        ' "1:07".
                        dr("Time_Data_N") = Val(drr("LateH") & "") & ":" & Format(Val(drr("LateM") & ""), "00")
                        If Val(drr("LateB") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("LateB") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 10 'Early
                        dr("Time_Data_N") = Val(drr("EarlyH") & "") & ":" & Format(Val(drr("EarlyM") & ""), "00")
                        If Val(drr("EarlyB") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("EarlyB") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 11 'OT1
                        dr("Time_Data_N") = Val(drr("OT1H") & "") & ":" & Format(Val(drr("OT1M") & ""), "00")
                        If Val(drr("OT1B") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("OT1B") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 12 'OT2
                        dr("Time_Data_N") = Val(drr("OT2H") & "") & ":" & Format(Val(drr("OT2M") & ""), "00")
                        If Val(drr("OT2B") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("OT2B") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 13 'OT3
                        dr("Time_Data_N") = Val(drr("OT3H") & "") & ":" & Format(Val(drr("OT3M") & ""), "00")
                        If Val(drr("OT3B") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("OT3B") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 14 'OT4
                        dr("Time_Data_N") = Val(drr("OT4H") & "") & ":" & Format(Val(drr("OT4M") & ""), "00")
                        If Val(drr("OT4B") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("OT4B") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 15 'OT5
                        dr("Time_Data_N") = Val(drr("OT5H") & "") & ":" & Format(Val(drr("OT5M") & ""), "00")
                        If Val(drr("OT5B") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("OT5B") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 16
                        dr("Time_Data_N") = Val(drr("OT6H") & "") & ":" & Format(Val(drr("OT6M") & ""), "00")
                        If Val(drr("OT6B") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("OT6B") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    ' Rows 17 to 23 carry only a money value; their Time_Data_N is left unset.
                    Case 17
                        If Val(drr("ShiftN") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("ShiftN") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 18
                        If Val(drr("ShiftOT") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("ShiftOT") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 19
                        If Val(drr("ShiftOVOT") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("ShiftOVOT") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 20
                        If Val(drr("Special1") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("Special1") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 21
                        If Val(drr("Special2") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("Special2") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 22
                        If Val(drr("Special3") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("Special3") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    Case 23
                        If Val(drr("Special4") & "") > 0 Then
                            dr("Time_Money_N") = Val(drr("Special4") & "")
                        Else
                            dr("Time_Money_N") = DBNull.Value
                        End If
                    ' Rows 24 and 25 get empty text and no money here; their amounts come only
                    ' from PRT_Payment.
                    Case Else
                        dr("Time_Data_N") = ""
                End Select
                ds_Table.Tables("tmpPayroll").Rows.Add(dr)
                i = i + 1
            Loop

        End If
    End Sub

    ''' <summary>
    ''' For Time_Data_N on rows 9 to 16, copies the masked hour:minute text from mskOT into the cell
    ''' and then clears mskOT. An empty entry, or one holding only the separator, returns early and
    ''' leaves the cell unchanged. Row 1 and the other rows aren't written by this handler.
    ''' </summary>
    Private Sub grd_Detail_EndCustomEdit(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.EndCustomEditEventArgs) Handles grd_Detail.EndCustomEdit
        If e.Column.Key = "Time_Data_N" Then
            Dim EventType As Object = grd_Detail.GetValue("LineDATA")
            If EventType = 1 Then

            ElseIf (EventType = 9 Or EventType = 10 Or EventType = 11 Or EventType = 12 Or EventType = 13 Or EventType = 14 Or EventType = 15 Or EventType = 16) Then
                If mskOT.Text.Trim = ":" Or mskOT.Text.Trim = "" Then
                    Exit Sub
                End If

                grd_Detail.SetValue("Time_Data_N", mskOT.Text.Trim)
                mskOT.Text = ""
                grd_Detail.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the editor for Time_Data_N by row number: mskDay for rows 1 and 6 to 8, txtEdit for
    ''' rows 2 to 5, and mskOT with mask ##:## for rows 9 to 16. Other rows and columns keep the
    ''' grid's own editor.
    ''' </summary>
    Private Sub grd_Detail_InitCustomEdit(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.InitCustomEditEventArgs) Handles grd_Detail.InitCustomEdit
        If e.Column.Key = "Time_Data_N" Then
            Dim EventType As Object = grd_Detail.GetValue("LineDATA")
            If (EventType = 1 Or EventType = 6 Or EventType = 7 Or EventType = 8) = False Then

            Else
                mskDay.ReadOnly = False
                mskDay.Visible = True

                ' Reformats the stored text to two-digit parts, for example "22-3:05" to
                ' "22-03:05"; a non-empty value must contain both a dash and a colon.
                If Trim((e.Value & "")) <> "" Then
                    Dim UFtxt() As String = Split(e.Value, "-")
                    Dim UFtxt1() As String = Split(UFtxt(1), ":")
                    mskDay.Text = Format(Val(UFtxt(0) & ""), "00") & "-" & Format(Val(UFtxt1(0) & ""), "00") & ":" & Format(Val(UFtxt1(1) & ""), "00")
                End If

                e.EditControl = mskDay
                mskDay.SelectAll()

                Exit Sub
            End If

            If (EventType = 2 Or EventType = 3 Or EventType = 4 Or EventType = 5) = False Then

            Else
                txtEdit.Visible = True
                txtEdit.Text = e.Value
                e.EditControl = txtEdit
                txtEdit.SelectAll()
                Exit Sub
            End If

            If (EventType = 9 Or EventType = 10 Or EventType = 11 Or EventType = 12 Or EventType = 13 Or EventType = 14 Or EventType = 15 Or EventType = 16) = False Then

            Else

                mskOT.ReadOnly = False
                mskOT.Visible = True
                mskOT.Mask = "##:##"
                ' "3:05" is shown as "03:05" to fit the mask; a non-empty value must contain a
                ' colon.
                If Trim((e.Value & "")) <> "" Then
                    Dim UFtxt() As String = Split(e.Value, ":")
                    mskOT.Text = Format(Val(UFtxt(0) & ""), "00") & ":" & Format(Val(UFtxt(1) & ""), "00")
                End If
                e.EditControl = mskOT
                mskOT.SelectAll()
                Exit Sub
            End If

        End If
    End Sub


    Public Sub loadDataSelect()


    End Sub

    ''' <summary>
    ''' Adds one grouping level on the GroupBy column. Existing groups aren't cleared, so each menu
    ''' choice nests under the earlier ones until MenuItem1 clears them.
    ''' </summary>
    Private Sub SetGroup()
        Dim GroupCol As Janus.Windows.GridEX.GridEXGroup
        GroupCol = New Janus.Windows.GridEX.GridEXGroup()
        GroupCol.Column = gexTree.RootTable.Columns(GroupBy)
        GroupCol.GroupPrefix = ""
        gexTree.RootTable.Groups.Add(GroupCol)

    End Sub
    Private Sub FillterGroup()
        Dim FC As Janus.Windows.GridEX.GridEXFilterCondition
        FC = New Janus.Windows.GridEX.GridEXFilterCondition
        FC.Column = gexTree.RootTable.Columns(GroupBy)
    End Sub
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        gexTree.RootTable.Groups.Clear()
    End Sub
    ''' <summary>
    ''' MenuItem2 to MenuItem8 each set a column and add a group; MenuItem3 to MenuItem8 carry the
    ''' captions that LoadLang read.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        GroupBy = "PositionNameT"
        SetGroup()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        GroupBy = "Cmb1NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click

        GroupBy = "Cmb2NameT"

        SetGroup()

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

        GroupBy = "Cmb3NameT"

        SetGroup()

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        GroupBy = "Cmb4NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        GroupBy = "Cmb5NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        GroupBy = "Cmb6NameT"
        SetGroup()
    End Sub

    ''' <summary>
    ''' Group headers get the group's record count and the TMsg.คน text appended. Record rows show
    ''' image 2 when SexID is 1 and image 4 otherwise, using the SexID column selected in
    ''' LoadNavigation.
    ''' </summary>
    Private Sub gexTree_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTree.FormattingRow

        If e.Row.RowType = Janus.Windows.GridEX.RowType.GroupHeader Then     ' Check the row type
            Dim gr As Janus.Windows.GridEX.GridEXRow

            gr = e.Row
            gr.GroupCaption = gr.GroupCaption & " (" & e.Row.GetRecordCount(e.Row.Table) & " " & TMsg.คน & ")"

        ElseIf e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            If e.Row.Cells("SexID").Value = 1 Then
                e.Row.Cells("Icon").ImageIndex = 2
            Else
                e.Row.Cells("Icon").ImageIndex = 4
            End If
        End If
    End Sub
    Public Function Data_SaveTime() As Boolean
    End Function

    ''' <summary>
    ''' Dispatches on the button Tag: 6 to 9 move through the navigation table, 10 opens the person
    ''' search and 13 closes the form. The other tags do nothing.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1 'Add
            Case 2 'Edit
            Case 3 'Delete
            Case 4 'Save
            Case 5 'Cancer
            Case 6 'First
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
            Case 7 'Pervious
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
            Case 8 'Next
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
            Case 9 'Last
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
            Case 10 'Search
                ' The search form gets this form through fMe and is shown modally, then disposed.
                Dim frmSerch As New frmSearchPerson
                frmSerch.Case_ = "frmBeforeProcess"
                frmSerch.fMe = Me
                frmSerch.ShowDialog()
                frmSerch.Dispose()

            Case 11 ' Copy
            Case 12 'Paste
            Case 13 'Close Windows
                Me.Close()


        End Select


    End Sub

    ''' <summary>
    ''' Restores the main window title that Load extended with this screen's caption.
    ''' </summary>
    Private Sub frmBeforeProcess_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    ''' <summary>
    ''' While ck_Loaddata is 1 (during Load), only the first change loads data; after that, every
    ''' change reloads the selected person.
    ''' </summary>
    Private Sub gexTree_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexTree.SelectionChanged

        If ck_Loaddata = 1 Then 'Connect Data Year and Period

            If ck_loadFirst = False Then
                CkloadData()
                ck_loadFirst = True
            End If

        Else 'Not Connect
            CkloadData()
        End If
    End Sub

    ''' <summary>
    ''' Toggles the column headers of the first gexTree table.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        If gexTree.Tables(0).ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.True Then
            gexTree.Tables(0).ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.False
        Else
            gexTree.Tables(0).ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.True
        End If

    End Sub

    ''' <summary>
    ''' Payment_TotalTime is editable only where Val of the row code is 63 or 64. Codes such as A2,
    ''' E1 or A0 give Val 0 and are cancelled, so the summary row can't be edited either.
    ''' </summary>
    Private Sub grd_Detail_EditingCell(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.EditingCellEventArgs) Handles grd_Detail.EditingCell
        If e.Column.Key = "Payment_TotalTime" Then
            If (Val(grd_Detail.GetValue("InComeAuto_Time") & "") = 63) Or (Val(grd_Detail.GetValue("InComeAuto_Time") & "") = 64) Then

            Else
                e.Cancel = True
            End If
        End If


    End Sub
    ''' <summary>
    ''' Runs when the month or the period changes. If TMP_ClosePeriod has an undeleted row for this
    ''' user, company, year, month and period, Button2 is disabled, otherwise it is enabled. The
    ''' current person is then reloaded. With no month chosen it does nothing.
    ''' </summary>
    Private Sub ShowData()
        If mccMonth.Text = "" Then Exit Sub
        Try
            ' On the first call ds_Table has no Ck table yet, and the error from Clear is ignored.
            ds_Table.Tables("Ck").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " select * from  TMP_ClosePeriod  Where statusDel = 0 and  ID_User =" & LoginTime.L_IDUser & "  and   ID_Company= " & LoginTime.ID_Company & " and  Y_ = " & _
                     Val(MccYear.Text) & "  and  M_ = " & mccMonth.Value & "   and P_  = " & Val(ccmPeriod.Text) & _
                     ""
        da_Table.GetDataset(ds_Table, sqlStr, "Ck", False)
        If ds_Table.Tables("Ck").Rows.Count > 0 Then
            Button2.Enabled = False
        Else
            Button2.Enabled = True
        End If
        CkloadData()

    End Sub
    ''' <summary>
    ''' Saves the screen: first the note, then every changed Payment_TotalTime, then a recomputed A0
    ''' net total, and finally it reloads. The confirmation box defaults to No.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show("คุณต้องการบันทึกการแก้ไขใช่หรือไม่", "ตำเตือน", MessageBoxButtons.YesNo, _
           MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        ' TmpTxt changes only when SaveEditData commits, so a second mismatch means the note
        ' wasn't saved and nothing else is written.
        If TmpTxt <> TextBox1.Text Then
            SaveEditData()
            If TmpTxt <> TextBox1.Text Then Exit Sub
        End If

        ' Update commits any pending cell edit, so its value is in tmpPayroll before the
        ' comparison below.
        grd_Detail.Update()
        Dim dv As New DataView(ds_Table.Tables("tmpPayroll"))
        If dv.Count = 0 Then
        Else

            For i As Integer = 0 To dv.Count - 1

                ' A row is saved when it has a code and its current Payment_TotalTime differs from
                ' the Original version set by AcceptChanges in LoadData. Blank and zero count as
                ' equal through Val.
                If (dv(i).Row("InComeAuto_Time") & "") <> "" And (Val(dv(i).Row("Payment_TotalTime", DataRowVersion.Original) & "") = Val(dv(i).Row("Payment_TotalTime") & "")) = False Then
                    ' A failed payment write stops the loop. Rows saved before it stay saved, and
                    ' the A0 total and the reload are skipped.
                    If SavePayment(tmpID, YLoad, MLoad, PLoad, dv(i).Row("InComeAuto_Time"), Val(dv(i).Row("Payment_TotalTime") & "")) = False Then Exit Sub
                    ' The log gets both the new and the Original amount; its result isn't checked.
                    SavePaymentTmp(tmpID, YLoad, MLoad, PLoad, dv(i).Row("InComeAuto_Time"), Val(dv(i).Row("Payment_TotalTime") & ""), Val(dv(i).Row("Payment_TotalTime", DataRowVersion.Original) & ""))

                End If

            Next
            ' Accepting makes the saved values the new baseline before the totals are taken again.
            ds_Table.Tables("tmpPayroll").AcceptChanges()
            ' Same SumMain and SumOT rule as LoadData, with the A0 summary row itself left out.
            Dim SumMain As Double = 0
            Dim SumOT As Double = 0
            For Each drtmp As DataRow In ds_Table.Tables("tmpPayroll").Rows
                If (drtmp("InComeAuto_Time") & "") <> "" And (drtmp("InComeAuto_Time") & "") <> "A0" Then
                    If (drtmp("InComeAuto_Time") = "E1" Or drtmp("InComeAuto_Time") = "E2") Or drtmp("InComeAuto_Time") = "E3" Or drtmp("InComeAuto_Time") = "E4" Or drtmp("InComeAuto_Time") = "64" Then
                        SumOT = SumOT + Val(drtmp("Payment_TotalTime") & "")
                    Else
                        SumMain = SumMain + Val(drtmp("Payment_TotalTime") & "")
                    End If

                End If
            Next

            ' Stores the net under code A0, which Load_PayrollProcess reads back into the summary
            ' row; SumMain 17000 and SumOT 800 store 16200.
            If SavePayment(tmpID, YLoad, MLoad, PLoad, "A0", (SumMain - SumOT)) = False Then Exit Sub

            ' Reloading rebuilds tmpPayroll from the database, so the grid then shows what was
            ' stored.
            CkloadData()
        End If
        ' Also shown when tmpPayroll has no rows and only the note, if anything, was written.
        MessageBox.Show(ModulClass.TMsg.บันทึกเสร็จเรียบร้อย, ModulClass.TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Writes one amount per person, year, month, period and IncomeAuto: an update when a row
    ''' exists, an insert otherwise. Each write runs in its own transaction. On failure it is rolled
    ''' back, the error is shown and False is returned, so Button2_Click stops without its completion
    ''' message.
    ''' </summary>
    Public Function SavePayment(ByVal V_PersonID As Double, ByVal V_Year As String, ByVal V_Month As String, ByVal V_Period As String, ByVal IncomeAuto As String, ByVal Amount As Double)


        Try
            ds_DataLoad.Tables("ck").Rows.Clear()
        Catch err As Exception
        End Try
        ' An existing row with the same person, period, month, year and code decides between
        ' update and insert.
        sqlStr = "Select  * from PRT_Payment Where PersonID=" & V_PersonID & " and PayPeriod='" & V_Period & "' and PayMonth ='" & V_Month & "'  and PayYear='" & V_Year & "'   and IncomeAuto='" & IncomeAuto & "'  "
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "ck", False)
        If ds_DataLoad.Tables("ck").Rows.Count = 0 Then

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            Try

                cmdsqlStr = " Insert into PRT_Payment(Amount ,PersonID,PayPeriod,PayMonth,PayYear,IncomeAuto) Values(?,?,?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                ' Values are added in the order of the ? placeholders. The amount goes as text
                ' with two decimals, so 1234.567 becomes "1234.57".
                cExecute.sqlParameter_Value("@p1", "DO", Format(Amount, "0.00"))
                cExecute.sqlParameter_Value("@p2", "NM", Trim(V_PersonID))
                cExecute.sqlParameter_Value("@p3", "NV", Trim(V_Period))
                cExecute.sqlParameter_Value("@p4", "NV", Trim(V_Month))
                cExecute.sqlParameter_Value("@p5", "NV", Trim(V_Year))
                cExecute.sqlParameter_Value("@p6", "NV", IncomeAuto)

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, ModulClass.TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try


        Else
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            Try
                cmdsqlStr = "update  PRT_Payment set Amount= ? Where PersonID=? and PayPeriod=? and PayMonth =? and PayYear=?  and IncomeAuto=? "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                ' Same order as the update's placeholders: the amount first, then the five key
                ' columns.
                cExecute.sqlParameter_Value("@p1", "DO", Format(Amount, "0.00"))
                cExecute.sqlParameter_Value("@p2", "NM", Trim(V_PersonID))
                cExecute.sqlParameter_Value("@p3", "NV", Trim(V_Period))
                cExecute.sqlParameter_Value("@p4", "NV", Trim(V_Month))
                cExecute.sqlParameter_Value("@p5", "NV", Trim(V_Year))
                cExecute.sqlParameter_Value("@p6", "NV", IncomeAuto)

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, ModulClass.TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try

        End If
        Return True

    End Function

    ''' <summary>
    ''' Logs an amount change in PRT_Payment_Temp, one row per person, period, month, year and code.
    ''' The row holds the new amount, the amount before, the edit time from SQL Server's getdate(),
    ''' the user and Com_name. Errors are rolled back without a message, and no value is returned.
    ''' </summary>
    Public Function SavePaymentTmp(ByVal V_PersonID As Double, ByVal V_Year As String, ByVal V_Month As String, ByVal V_Period As String, ByVal IncomeAuto As String, ByVal Amount As Double, ByVal Amountbefore As Double)

        Try
            ds_DataLoad.Tables("PRT_Payment_Temp").Rows.Clear()
        Catch err As Exception
        End Try
        sqlStr = "Select  * from PRT_Payment_Temp Where PersonID=" & V_PersonID & " and PayPeriod='" & V_Period & "' and PayMonth ='" & V_Month & "'  and PayYear='" & V_Year & "'   and IncomeAuto='" & IncomeAuto & "'  "
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "PRT_Payment_Temp", False)
        If ds_DataLoad.Tables("PRT_Payment_Temp").Rows.Count > 0 Then

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            Try
                ' The update binds new amount, old amount, user and computer name first, then the
                ' keys. The insert below places the keys before user and computer name, each
                ' matching its own placeholder order.
                cmdsqlStr = "update  PRT_Payment_Temp set Amount= ?,Amountbefore=? ,EditDate = getdate() ,PersonEdit=?,ComName=?  Where PersonID=? and PayPeriod=? and PayMonth =? and PayYear=?    and IncomeAuto=? "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.sqlParameter_Value("@p1", "DO", Format(Amount, "0.00"))
                cExecute.sqlParameter_Value("@p2", "DO", Format(Amountbefore, "0.00"))
                cExecute.sqlParameter_Value("@p3", "NV", M_Declared.LoginTime.L_User)
                cExecute.sqlParameter_Value("@p4", "NV", ModulClass.Com_name)
                cExecute.sqlParameter_Value("@p5", "NM", Trim(V_PersonID))
                cExecute.sqlParameter_Value("@p6", "NV", Trim(V_Period))
                cExecute.sqlParameter_Value("@p7", "NV", Trim(V_Month))
                cExecute.sqlParameter_Value("@p8", "NV", Trim(V_Year))
                cExecute.sqlParameter_Value("@p9", "NV", IncomeAuto)

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        Else

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            Try
                cmdsqlStr = "insert into PRT_Payment_Temp (Amount,Amountbefore,PersonID,PayPeriod,PayMonth,PayYear,IncomeAuto,EditDate,PersonEdit,ComName) Values(?,?,?,?,?,?,?,getdate(),?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.sqlParameter_Value("@p1", "DO", Format(Amount, "0.00"))
                cExecute.sqlParameter_Value("@p2", "DO", Format(Amountbefore, "0.00"))
                cExecute.sqlParameter_Value("@p3", "NM", Trim(V_PersonID))
                cExecute.sqlParameter_Value("@p4", "NV", Trim(V_Period))
                cExecute.sqlParameter_Value("@p5", "NV", Trim(V_Month))
                cExecute.sqlParameter_Value("@p6", "NV", Trim(V_Year))
                cExecute.sqlParameter_Value("@p7", "NV", IncomeAuto)
                cExecute.sqlParameter_Value("@p8", "NV", M_Declared.LoginTime.L_User)
                cExecute.sqlParameter_Value("@p9", "NV", ModulClass.Com_name)

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

    End Function

    Private Sub ccmPeriod_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.DropDownClosed
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        ShowData()
    End Sub

    Private Sub ccmPeriod_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedValueChanged
        ShowData()
    End Sub
    ''' <summary>
    ''' The period key maps 1 and 2 to themselves and 3 or higher to 0, the same as LoadTxtMemo.
    ''' Example: PLoad "04" is stored as P_ 0. Insert or update depends on what LoadTxtMemo loaded,
    ''' so it must have run for the same person and period. Errors are rolled back and shown.
    ''' </summary>
    Public Sub SaveEditData()
        Dim p1 As Integer = Val(PLoad)
        If p1 >= 3 Then
            p1 = 0
        End If
        Try
            Dim dv As New DataView

            dv = New DataView(ds_Table.Tables("Person"))
            dv.RowStateFilter = DataViewRowState.ModifiedCurrent

            ' The note is written in its own transaction through a new connExecute.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' Insert or update follows the tmp_sysReport rows LoadTxtMemo left in ds_DataLoad; the
            ' keys are concatenated into the SQL and only Note_ is a parameter.
            If ds_DataLoad.Tables("tmp_sysReport").Rows.Count = 0 Then
                cmdsqlStr = "insert into tmp_sysReport ( Note_,Y_,M_,P_,Personid) values(?," & Val(YLoad) & "," & Val(MLoad) & "," & Val(p1) & "," & tmpID & ")"
            Else
                cmdsqlStr = "Update tmp_sysReport set Note_=?  Where PersonID=" & tmpID & " and Y_ =" & Val(YLoad) & _
                "  and  M_ =" & Val(MLoad) & " and   P_   = " & Val(p1)
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NV", TextBox1.Text)

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            ' Marks the note as saved, so a later Button2_Click writes it again only if TextBox1
            ' changes.
            TmpTxt = TextBox1.Text

        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, ModulClass.TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the note for the person and the current YLoad, MLoad and PLoad into TextBox1 and
    ''' records it in TmpTxt; with no row both end up empty. LoadData calls it after setting those
    ''' keys.
    ''' </summary>
    Public Sub LoadTxtMemo(ByVal PersonID As Double)
        TmpTxt = ""
        Try
            ds_DataLoad.Tables("tmp_sysReport").Clear()
        Catch ex As Exception
        End Try

        ' Periods 1 and 2 keep their number and 3 or more become 0, as in SaveEditData; period
        ' "00" stays 0.
        Dim p1 As Integer = Val(PLoad)
        If p1 >= 3 Then
            p1 = 0
        End If

        sqlStr = "Select  tmp_sysReport.*  from tmp_sysReport   Where  PersonID =" & PersonID & _
                  "  and tmp_sysReport.Y_ =" & Val(YLoad) & "  and  tmp_sysReport.M_ =" & Val(MLoad) & " and   tmp_sysReport.P_   = " & Val(p1)

        ' The loaded rows stay in ds_DataLoad so that SaveEditData can choose between insert and
        ' update.
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "tmp_sysReport", False)
        TextBox1.Text = ""
        If ds_DataLoad.Tables("tmp_sysReport").Rows.Count > 0 Then

            TextBox1.Text = ds_DataLoad.Tables("tmp_sysReport").Rows(0).Item("Note_") & ""
            TmpTxt = TextBox1.Text
        End If
    End Sub

    Private Sub ButtonBarContainerControl1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonBarContainerControl1.Paint

    End Sub

    Private Sub mccMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.Click

    End Sub

    Private Sub mccMonth_ContextMenuChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.ContextMenuChanged

    End Sub

    Private Sub grd_Detail_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grd_Detail.FormattingRow

    End Sub
End Class
