''' <summary>
''' The form splits each employee's stored payroll amounts for one pay period across the work groups
''' where that employee logged hours. The user picks a year, month and period, and Load_DATA fills
''' four date pickers with the period's daily and monthly date ranges. Button1_Click first calls
''' CrateTable to prepare the result table and the grid columns. It then queries each person's
''' payments and the minutes they logged per group in the matching date range, prorates each amount
''' by the person's share of hours, and adds income, deduction and net totals. The date pickers must
''' be filled before processing, because they bound the hours query. CheckBox1 shows or hides the
''' helper columns, and Button2 exports a copy of the results.
''' </summary>
Public Class frmPayroll_processSOLVOFEN
    ''' <summary>
    ''' Navigation data set and adapter that _Find and the toolbar move buttons share under the
    ''' table name "Navigation".
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")

    Dim LoadTableMaster As New ConnLoadTableMaster

    ''' <summary>
    ''' Holds the "TAM_Month" list bound to the month combo and the "tmpPayroll" result table bound
    ''' to gexTime.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Scratch data set for every working query table (Income, Payroll, tmpPayrollIncome,
    ''' tmpPayrollDeduct, Cost, IncomeI, IncomeD). Each table's rows are cleared before it is
    ''' refilled, so results from one person or run do not pile into the next.
    ''' </summary>
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")

    Dim CkAED As String
    Dim GNode As TreeNode
    Public tmpID As String

    Dim GroupBy As String
    Dim dr As DataRow
    Dim ck_Loaddata As Integer
    Dim ck_loadFirst As Boolean

    Dim LabelTime(40) As String
    Dim InComeAutoTime(40) As String
    Dim i As Integer

    Public CkShow As Boolean
    Public CaseShow As Boolean

    ''' <summary>
    ''' Text forms of the selected year, month and period, set at the start of Button1_Click and
    ''' used in its payment queries.
    ''' </summary>
    Dim TSYear, TSMonth, TSPeriod As String

#Region "เชดตาราง ตามเวลา"
    Public Sub AddLabelTime()

    End Sub
    Private Sub AddConditionalFormatting()
        Dim fc As Color = Color.Red
        Dim fmtCondition As Janus.Windows.GridEX.GridEXFormatCondition
        Dim idx As Integer
        Dim names As String()
    End Sub
#End Region
    ''' <summary>
    ''' Reads the single TAM_SETPayMent row for the company and the chosen year, month and period,
    ''' and copies its four date bounds into the pickers. Button1_Click later uses the D pickers for
    ''' persons whose TypeProcessSalary is "D" and the M pickers for everyone else.
    ''' </summary>
    Public Sub Load_DATA()

        Dim ds As New DataSet
        Dim da As New Mydata(adoConn, "", "")
        ds.Clear()
        Reset()
        sqlStr = "SELECT * FROM TAM_SETPayMent Where  ID_Company= " & LoginTime.ID_Company & "  and  TAM_SETPayMent.Pay_Year=" & ccmYear.Value.Year & " and TAM_SETPayMent.Pay_Month= " & mccMonth.Value & " and TAM_SETPayMent.Pay_Period = " & Val(ccmPeriod.Text)
        da.GetDataset(ds, sqlStr, "TAM_SETPayMent", False)

        Dim dr As DataRow

        If ds.Tables("TAM_SETPayMent").Rows.Count > 0 Then
            dr = ds.Tables("TAM_SETPayMent").Rows(0)

            ' Clears the null flags first so that the assignments below show a date; each bound
            ' that is blank in the row switches its picker back to null.
            ccb_D1.IsNullDate = False
            ccb_D2.IsNullDate = False
            ccb_M1.IsNullDate = False
            ccb_M2.IsNullDate = False

            ' Appending "" turns a DBNull field into an empty string, so this one check covers
            ' both null and blank columns.
            If Trim(dr.Item("Start_Date_D") & "") <> "" Then
                ccb_D1.Value = dr.Item("Start_Date_D")
            Else
                ccb_D1.IsNullDate = True
            End If

            If Trim(dr.Item("End_Date_D") & "") <> "" Then
                ccb_D2.Value = dr.Item("End_Date_D")
            Else
                ccb_D2.IsNullDate = True
            End If

            If Trim(dr.Item("Start_Date_M") & "") <> "" Then
                ccb_M1.Value = dr.Item("Start_Date_M")
            Else
                ccb_M1.IsNullDate = True
            End If

            If Trim(dr.Item("End_Date_M") & "") <> "" Then
                ccb_M2.Value = dr.Item("End_Date_M")
            Else
                ccb_M2.IsNullDate = True
            End If

        Else
            ' When no setup row exists for the period, all four pickers are left empty.
            ccb_D1.IsNullDate = True
            ccb_D2.IsNullDate = True
            ccb_M1.IsNullDate = True
            ccb_M2.IsNullDate = True
        End If

    End Sub
    Public Sub LoadLang()

    End Sub
    ''' <summary>
    ''' Sets the default year and dates, binds the month combo to the TAM_Month list, and puts the
    ''' period name into the main window caption, which the Closed handler restores.
    ''' </summary>
    Private Sub frmPayroll_process_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccmYear.Value = Now
        ccb_D1.Value = Now
        ccb_M1.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")

        ' The pickers start empty until a period is chosen and Load_DATA fills them.
        ccb_D1.IsNullDate = True
        ccb_D2.IsNullDate = True
        ccb_M1.IsNullDate = True
        ccb_M2.IsNullDate = True

        LoadLang()
        ck_Loaddata = 1
        ck_loadFirst = False
        ModulBut.FMain.Text = TMsg.ระบบเวลา & "[" & TMsg.ตรวจสอบข้อมูลดิบ & "]"
        LoadNavigation()
        ' Every toolbar flag is passed as False except the last one.
        SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
        AddConditionalFormatting()
        GroupBy = "Cmb1NameT"
        ck_Loaddata = 2
        ' The OT column captions take their labels from LoginTime, so the grid headers follow the
        ' company's own overtime names.
        gexTime.Tables(0).Columns("OT1").Caption = "โอที " & LoginTime.OT1
        gexTime.Tables(0).Columns("OT2").Caption = "โอที " & LoginTime.OT2
        gexTime.Tables(0).Columns("OT3").Caption = "โอที " & LoginTime.OT3
        gexTime.Tables(0).Columns("OT4").Caption = "โอที " & LoginTime.OT4
        gexTime.Tables(0).Columns("OT5").Caption = "โอที " & LoginTime.OT5
    End Sub
    Public Sub LoadNavigation()
        ds_Navigation.Clear()

    End Sub
    ''' <summary>
    ''' Looks up the given ID in the navigation data set through the shared adapter, keyed on the
    ''' PersonID column.
    ''' </summary>
    Public Sub _Find(ByVal ID As String)

        da_Navigation.FindNavigation(Me, ID, "PersonID", "Navigation", ds_Navigation, False)


    End Sub
    Public Sub LoadData(ByVal ID As String)

    End Sub
    ''' <summary>
    ''' Tags 6 to 9 move through the navigation records and tag 13 closes the form. Tags 1 to 5, 10
    ''' and 11 return at once, and tag 12 does nothing.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick

        Select Case e.Button.Tag
            Case 1
                Exit Sub
            Case 2
                Exit Sub
            Case 3
                Exit Sub
            Case 4
                Exit Sub
            Case 5
                Exit Sub
            Case 6 ' First 
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
            Case 7 ' previous
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
            Case 8 'next
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
            Case 9 ' last
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
            Case 10 'find
                Exit Sub
            Case 11
                Exit Sub
            Case 12
            Case 13
                Me.Close()

        End Select
    End Sub
    ''' <summary>
    ''' Puts the main window caption back to the plain system title set before the bracketed part
    ''' was added in Load.
    ''' </summary>
    Private Sub frmBeforeProcess_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ModulBut.FMain.Text = TMsg.ระบบเวลา

    End Sub
    ''' <summary>
    ''' Reloads the period dates when the month list closes, but only if a period has already been
    ''' chosen.
    ''' </summary>
    Private Sub mccMonth_CloseUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp

        If ccmPeriod.Text = "" Then
            Exit Sub
        End If

        Call Load_DATA()

    End Sub
    ''' <summary>
    ''' Both a month and a period must be set before Load_DATA can form its query.
    ''' </summary>
    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged

        If (mccMonth.Text = "") Then
            Exit Sub
        End If

        If ccmPeriod.Text = "" Then
            Exit Sub
        End If


        Call Load_DATA()

    End Sub
    ''' <summary>
    ''' Builds the in-memory tmpPayroll table. It has fixed columns for hours and OT1-OT5 (value,
    ''' total and share), then one Double column for each configured income code of type 'A', then
    ''' one for each deduction code of type 'E', then A0 and the two totals. Grid columns are added
    ''' only for codes the grid does not yet have.
    ''' </summary>
    Public Sub CrateTable()
        Dim dr As DataRow
        Dim dt As DataTable
        ' On a second call, ds_Table.Tables.Add throws because a table named tmpPayroll already
        ' exists. The catch discards the new dt, so the column set stays the one built on the
        ' first call within this form instance.
        Try
            dt = New DataTable
            dt.TableName = "tmpPayroll"
            dt.Columns.Add(New DataColumn("Work_Project", GetType(String)))
            dt.Columns.Add(New DataColumn("PersonCode", GetType(String)))
            dt.Columns.Add(New DataColumn("Name_Surname", GetType(String)))
            dt.Columns.Add(New DataColumn("Working_Hour", GetType(Double)))
            dt.Columns.Add(New DataColumn("Working_HourTotal", GetType(Double)))
            dt.Columns.Add(New DataColumn("Working_HourPer", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT1", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT2", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT3", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT4", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT5", GetType(Double)))

            dt.Columns.Add(New DataColumn("OT1_Total", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT2_Total", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT3_Total", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT4_Total", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT5_Total", GetType(Double)))


            dt.Columns.Add(New DataColumn("OT1_HourPer", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT2_HourPer", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT3_HourPer", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT4_HourPer", GetType(Double)))
            dt.Columns.Add(New DataColumn("OT5_HourPer", GetType(Double)))

            Try
                ' Wrapped in Try because the Income table does not exist in ds_DataLoad until the
                ' first query creates it.
                ds_DataLoad.Tables("Income").Rows.Clear()
            Catch ex As Exception

            End Try


            sqlStr = " SELECT IncomeType, IncomeCode, IncomeNameT, IncomeNameE, IncomeAuto  " & _
                     " FROM   PR_ConfigIncome    " & _
                     "Where  ID_Company = " & LoginTime.ID_Company & " AND  IncomeType = 'A' "

            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Income", False)

            For Each dr In ds_DataLoad.Tables("Income").Rows


                ' The column name is the IncomeAuto code itself. That same code later selects the
                ' cell for an amount in Button1_Click and its totals loop.
                dt.Columns.Add(New DataColumn(dr.Item("IncomeAuto"), GetType(Double)))

                Try
                    ' The If body is empty; the column lookup is the real existence test. An
                    ' unknown key throws, and the catch then creates and styles the grid column.
                    If gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).Key <> dr.Item("IncomeAuto") Then

                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add(dr.Item("IncomeAuto"))
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).Caption = dr.Item("IncomeNameT")
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).DataMember = dr.Item("IncomeAuto")
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).width = 80
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                    ' FormatString is set twice, and the later "#,###,##0.00" assignment is the
                    ' one that remains. Income columns are tinted PaleTurquoise, while deduction
                    ' columns below use MistyRose.
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).FormatString = "#.00"
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).CellStyle.BackColor = Color.PaleTurquoise
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).FormatString = "#,###,##0.00"
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).TotalFormatString = "#,###,##0.00"
                End Try
            Next

            Try
                ds_DataLoad.Tables("Income").Rows.Clear()
            Catch ex As Exception

            End Try


            sqlStr = " SELECT IncomeType, IncomeCode, IncomeNameT, IncomeNameE, IncomeAuto  " & _
                     " FROM   PR_ConfigIncome    " & _
                     "Where  ID_Company = " & LoginTime.ID_Company & " AND  IncomeType = 'E' "

            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Income", False)

            For Each dr In ds_DataLoad.Tables("Income").Rows


                dt.Columns.Add(New DataColumn(dr.Item("IncomeAuto"), GetType(Double)))

                Try
                    If gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).Key <> dr.Item("IncomeAuto") Then

                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add(dr.Item("IncomeAuto"))
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).Caption = dr.Item("IncomeNameT")
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).DataMember = dr.Item("IncomeAuto")
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).width = 80
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).FormatString = "#.00"
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).CellStyle.BackColor = Color.MistyRose
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).FormatString = "#,###,##0.00"
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum
                    gexTime.Tables(0).Columns(dr.Item("IncomeAuto")).TotalFormatString = "#,###,##0.00"

                End Try

            Next

            ' A0 holds the net amount, filled at the end of Button1_Click as total income minus
            ' total deductions.
            dt.Columns.Add(New DataColumn("A0", GetType(Double)))

            Try
                If gexTime.Tables(0).Columns("A0").Key <> "A0" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("A0")
                gexTime.Tables(0).Columns("A0").Caption = "สุทธิ"
                gexTime.Tables(0).Columns("A0").DataMember = "A0"
                gexTime.Tables(0).Columns("A0").Width = 80
                gexTime.Tables(0).Columns("A0").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                gexTime.Tables(0).Columns("A0").FormatString = "#,###,##0.00"
                gexTime.Tables(0).Columns("A0").AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum
                gexTime.Tables(0).Columns("A0").TotalFormatString = "#,###,##0.0"
            End Try

            dt.Columns.Add(New DataColumn("TotalIncom", GetType(Double)))
            dt.Columns.Add(New DataColumn("TotalDEC", GetType(Double)))

            ds_Table.Tables.Add(dt)

        Catch e As Exception
        End Try

        Try
            ' Empties the result rows so that each processing run starts from a blank table,
            ' whether or not the table was just created.
            ds_Table.Tables("tmpPayroll").Rows.Clear()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Runs the proration. It lists every person with a payment in the chosen period, then loads
    ''' each person's income and deduction amounts and sums their logged minutes per work group in
    ''' the matching date range. It writes one tmpPayroll row per group with the amounts scaled by
    ''' that group's share of hours. If the person has no hours in range, it writes a single row
    ''' with the full amounts. At the end it totals each row and binds the grid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        CrateTable()

        Dim Da1, D1, D2 As Date
        Dim dr, drC, drI, drD As DataRow
        Dim dv As DataView
        Dim ck As Integer

        If Val(ccmYear.Value.Year) > 0 Then
            ' Falls back to "0000", "00" and "00" when no year, month or period is set. The month
            ' is zero-padded, so 3 becomes "03".
            TSYear = ccmYear.Value.Year & ""
        Else
            TSYear = "0000"
        End If

        If mccMonth.Text <> "" Then
            TSMonth = Format(mccMonth.Value, "00")
        Else
            TSMonth = "00"
        End If

        If Val(ccmPeriod.Text) > 0 Then
            TSPeriod = ccmPeriod.Text
        Else
            TSPeriod = "00"
        End If

        Try
            ds_DataLoad.Tables("Payroll").Rows.Clear()
        Catch ex As Exception

        End Try

        ' A person code in TextBox1 narrows the run to that one person, and any single quote in it
        ' is doubled. DISTINCT gives one row per person, however many payment lines they have in
        ' the period.
        If TextBox1.Text.Trim <> "" Then

            sqlStr = " SELECT  distinct  PRT_Payment.PersonID  " & _
                             ",PNT_Person.PersonCode, PNT_Person.FnameT, " & _
                             " PNT_Person.LnameT ,PNM_Cmb3.Cmb3NameT " & _
                             ",PNT_Person.Cmb3ID  ,PNT_Person.TypeProcessSalary " & _
                             "  FROM    PNT_Person " & _
                             "INNER JOIN  PRT_Payment ON PNT_Person.PersonID = PRT_Payment.PersonID  " & _
                             " INNER JOIN PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID  " & _
                             "Where PNT_Person.PersonCode='" & Replace(Me.TextBox1.Text, "'", "''") & "' " & _
                             " and    PNT_Person.CompanyID = " & LoginTime.ID_Company & _
                             " and  (PRT_Payment.PayMonth = '" & Format(Val(TSMonth), "00") & "')" & _
                             " AND (PRT_Payment.payPeriod = '" & Format(Val(TSPeriod), "00") & "')" & _
                             " AND  (PRT_Payment.payYear = '" & Format(Val(TSYear), "00") & "') " & _
                             " "

        Else
            sqlStr = " SELECT  distinct  PRT_Payment.PersonID  " & _
                            ",PNT_Person.PersonCode, PNT_Person.FnameT, " & _
                            " PNT_Person.LnameT ,PNM_Cmb3.Cmb3NameT " & _
                            ",PNT_Person.Cmb3ID  ,PNT_Person.TypeProcessSalary " & _
                            "  FROM    PNT_Person " & _
                            "INNER JOIN  PRT_Payment ON PNT_Person.PersonID = PRT_Payment.PersonID  " & _
                            " INNER JOIN PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID  " & _
                            "Where   PNT_Person.CompanyID = " & LoginTime.ID_Company & _
                            " and  (PRT_Payment.PayMonth = '" & Format(Val(TSMonth), "00") & "')" & _
                            " AND (PRT_Payment.payPeriod = '" & Format(Val(TSPeriod), "00") & "')" & _
                            " AND  (PRT_Payment.payYear = '" & Format(Val(TSYear), "00") & "') " & _
                            " "

        End If


        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Payroll", False)

        ' MaxRecord(0) holds the person count and MaxRecord(1) holds the running position, used
        ' for the progress bar percentage.
        Dim MaxRecord(2) As Long
        MaxRecord(0) = 0
        MaxRecord(1) = 0
        MaxRecord(2) = 0

        XtraProgressBar1.BarValue = 0

        MaxRecord(0) = ds_DataLoad.Tables("Payroll").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True

        For Each drC In ds_DataLoad.Tables("Payroll").Rows

            MaxRecord(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' For example, the 3rd of 12 persons gives Int(3 / 12 * 100) = 25.
                XtraProgressBar1.BarValue = Int((MaxRecord(1) / MaxRecord(0)) * 100)
                XtraProgressBar1.TextBegin = drC.Item("FnameT") & " " & drC.Item("LnameT") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If

            Try
                ds_DataLoad.Tables("tmpPayrollIncome").Rows.Clear()
            Catch ex As Exception

            End Try

            ' Loads the person's positive income amounts of type 'A' for the period into
            ' tmpPayrollIncome.
            sqlStr = " SELECT  PRT_Payment.Amount, " & _
                     " PR_ConfigIncome.IncomeCode, " & _
                     " PR_ConfigIncome.IncomeType, " & _
                     " PR_ConfigIncome.IncomeID, " & _
                     " PRT_Payment.IncomeAuto, PR_ConfigIncome.IncomeNameT, PR_ConfigIncome.IncomeNameE " & _
                     " FROM    PRT_Payment INNER JOIN  PR_ConfigIncome ON  PRT_Payment.IncomeAuto =  PR_ConfigIncome.IncomeAuto " & _
                     " Where   PRT_Payment.Amount > 0  " & _
                     " and PR_ConfigIncome.IncomeType = 'A' " & _
                     " and (PR_ConfigIncome.ID_Company = " & LoginTime.ID_Company & " )" & _
                     " AND (PRT_Payment.PersonID = " & drC.Item("PersonID") & ")" & _
                     " AND (PRT_Payment.PayMonth = '" & Format(Val(TSMonth), "00") & "')" & _
                     " AND (PRT_Payment.payPeriod = '" & Format(Val(TSPeriod), "00") & "')" & _
                     " AND  (PRT_Payment.payYear = '" & Format(Val(TSYear), "0000") & "') " & _
                     " "

            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "tmpPayrollIncome", False)


            ' Appends any A0 payment line to the same table with its Amount forced to 0. The
            ' income loop therefore writes 0 into A0, and the totals step overwrites it with the
            ' net amount.
            sqlStr = " SELECT   0 as Amount, " & _
                     " PR_ConfigIncome.IncomeCode, " & _
                     " PR_ConfigIncome.IncomeType, " & _
                     " PR_ConfigIncome.IncomeID, " & _
                     " PRT_Payment.IncomeAuto, PR_ConfigIncome.IncomeNameT, PR_ConfigIncome.IncomeNameE " & _
                     " FROM    PRT_Payment INNER JOIN  PR_ConfigIncome ON  PRT_Payment.IncomeAuto =  PR_ConfigIncome.IncomeAuto " & _
                     " Where    PRT_Payment.IncomeAuto = 'A0' " & _
                     " and (PR_ConfigIncome.ID_Company = " & LoginTime.ID_Company & " )" & _
                     " AND (PRT_Payment.PersonID = " & drC.Item("PersonID") & ")" & _
                     " AND (PRT_Payment.PayMonth = '" & Format(Val(TSMonth), "00") & "')" & _
                     " AND (PRT_Payment.payPeriod = '" & Format(Val(TSPeriod), "00") & "')" & _
                     " AND  (PRT_Payment.payYear = '" & Format(Val(TSYear), "0000") & "') " & _
                     " "

            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "tmpPayrollIncome", False)

            Try
                ds_DataLoad.Tables("tmpPayrollDeduct").Rows.Clear()
            Catch ex As Exception

            End Try

            ' Loads the person's positive deduction amounts of type 'E' for the period into
            ' tmpPayrollDeduct.
            sqlStr = " SELECT  PRT_Payment.Amount, " & _
                     " PR_ConfigIncome.IncomeCode, " & _
                     " PR_ConfigIncome.IncomeType, " & _
                     " PR_ConfigIncome.IncomeID, " & _
                     " PRT_Payment.IncomeAuto, PR_ConfigIncome.IncomeNameT, PR_ConfigIncome.IncomeNameE " & _
                     " FROM    PRT_Payment INNER JOIN  PR_ConfigIncome ON  PRT_Payment.IncomeAuto =  PR_ConfigIncome.IncomeAuto " & _
                     " Where   PRT_Payment.Amount > 0  " & _
                     " and PR_ConfigIncome.IncomeType = 'E' " & _
                     " and (PR_ConfigIncome.ID_Company = " & LoginTime.ID_Company & " )" & _
                     " AND (PRT_Payment.PersonID = " & drC.Item("PersonID") & ")" & _
                     " AND (PRT_Payment.PayMonth = '" & Format(Val(TSMonth), "00") & "')" & _
                     " AND (PRT_Payment.payPeriod = '" & Format(Val(TSPeriod), "00") & "')" & _
                     " AND  (PRT_Payment.payYear = '" & Format(Val(TSYear), "0000") & "') " & _
                     " "

            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "tmpPayrollDeduct", False)


            ' Persons paid daily ("D") use the daily date range from Load_DATA, and all others use
            ' the monthly range.
            If drC.Item("TypeProcessSalary") = "D" Then
                D1 = (ccb_D1.Value)
                D2 = (ccb_D2.Value)
            Else
                D1 = (ccb_M1.Value)
                D2 = (ccb_M2.Value)
            End If

            Try
                ds_DataLoad.Tables("Cost").Rows.Clear()
            Catch ex As Exception

            End Try

            ' Sums the person's work minutes and OT1-OT5 minutes for each work group in the range.
            ' Each Cost row is one group, named through PNM_Cmb3.
            sqlStr = " SELECT  TAP_WorkPigeon.TAM_GroupProduct1ID, SUM(TAP_WorkPigeon.WorkH) AS WH, " & _
                                               "SUM(TAP_WorkPigeon.OT1H) AS O1, SUM(TAP_WorkPigeon.OT2H) AS O2, SUM(TAP_WorkPigeon.OT3H) AS O3,  " & _
                                               "SUM(TAP_WorkPigeon.OT4H) AS o4, SUM(TAP_WorkPigeon.OT5H) AS o5, PNM_Cmb3.Cmb3NameT  " & _
                                               "FROM    TAP_WorkPigeon INNER JOIN   PNM_Cmb3 ON TAP_WorkPigeon.TAM_GroupProduct1ID = PNM_Cmb3.Cmb3ID   " & _
                                               "Where   TAP_WorkPigeon.PersonID=" & drC.Item("PersonID") & " and  TAP_WorkPigeon.work_Date between '" & ConvertDate(D1) & "' and '" & ConvertDate(D2) & "'" & _
                                               "   " & _
                                               "GROUP BY TAP_WorkPigeon.TAM_GroupProduct1ID, PNM_Cmb3.Cmb3NameT "


            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Cost", False)

            ' If the person logged any hours, the amounts are split per group; otherwise the Else
            ' branch keeps them whole in one row.
            If ds_DataLoad.Tables("Cost").Rows.Count > 0 Then

                Dim TotalWH As Double = 0
                Dim Total01 As Double = 0
                Dim Total02 As Double = 0
                Dim Total03 As Double = 0
                Dim Total04 As Double = 0
                Dim Total05 As Double = 0

                For Each dr In ds_DataLoad.Tables("Cost").Rows
                    ' Each total is in hours: the minutes are divided by 60, rounded through
                    ' Format with CkDigi, and added back as a number. For example, 90 minutes adds
                    ' 1.5.
                    TotalWH += Format((Val(dr.Item("WH") & "") / 60), CkDigi)
                    Total01 += Format((Val(dr.Item("O1") & "") / 60), CkDigi)
                    Total02 += Format((Val(dr.Item("O2") & "") / 60), CkDigi)
                    Total03 += Format((Val(dr.Item("O3") & "") / 60), CkDigi)
                    Total04 += Format((Val(dr.Item("O4") & "") / 60), CkDigi)
                    Total05 += Format((Val(dr.Item("O5") & "") / 60), CkDigi)
                Next

                Try

                    ' Looks for the person's own group (Cmb3ID) among the groups where they logged
                    ' hours. Any exception in this block is swallowed, leaving the Cost rows and
                    ' totals as summed.
                    Dim DtlCost As DataRow() = ds_DataLoad.Tables("Cost").Select("TAM_GroupProduct1ID=" & drC.Item("Cmb3ID") & "")

                    ' The person's own group has no logged hours. A row for it is built, and every
                    ' column whose overall total is zero gets -1 while its total becomes 1. The
                    ' row is added only if at least one total was zero.
                    If DtlCost.Count = 0 Then
                        drD = ds_DataLoad.Tables("Cost").NewRow
                        drD.Item("TAM_GroupProduct1ID") = drC.Item("Cmb3ID")
                        drD.Item("Cmb3NameT") = drC.Item("Cmb3NameT")
                        ck = 0
                        If TotalWH = 0 Then
                            drD.Item("WH") = -1
                            ' Setting a zero total to 1 makes the share divisions in the loop
                            ' below divide by 1 instead of 0. With no OT1 anywhere, OT1_Total
                            ' becomes 1 and each group's OT1 share is 0 / 1 = 0.
                            TotalWH = 1
                            ck = 1
                        End If
                        If Total01 = 0 Then
                            drD.Item("O1") = -1
                            Total01 = 1
                            ck = 1
                        End If

                        If Total02 = 0 Then
                            drD.Item("O2") = -1
                            Total02 = 1
                            ck = 1
                        End If

                        If Total03 = 0 Then
                            drD.Item("O3") = -1
                            Total03 = 1
                            ck = 1
                        End If

                        If Total04 = 0 Then
                            drD.Item("O4") = -1
                            Total04 = 1
                            ck = 1
                        End If

                        If Total05 = 0 Then
                            drD.Item("O5") = -1
                            Total05 = 1
                            ck = 1
                        End If

                        If ck = 1 Then
                            ds_DataLoad.Tables("Cost").Rows.Add(drD)
                        End If

                    Else
                        ' The person's own group is among the logged groups, so the same -1 marker
                        ' and total of 1 are applied to that existing row.
                        If TotalWH = 0 Then
                            DtlCost(0).Item("WH") = -1
                            TotalWH = 1
                        End If

                        If Total01 = 0 Then
                            DtlCost(0).Item("O1") = -1
                            Total01 = 1
                        End If

                        If Total02 = 0 Then
                            DtlCost(0).Item("O2") = -1
                            Total02 = 1
                        End If

                        If Total03 = 0 Then
                            DtlCost(0).Item("O3") = -1
                            Total03 = 1
                        End If

                        If Total04 = 0 Then
                            DtlCost(0).Item("O4") = -1
                            Total04 = 1
                        End If

                        If Total05 = 0 Then
                            DtlCost(0).Item("O5") = -1
                            Total05 = 1
                        End If
                        ' AcceptChanges only commits the edit inside the in-memory Cost table.
                        DtlCost(0).AcceptChanges()
                    End If
                Catch ex As Exception

                End Try

                ' Writes one result row per Cost row, including any marker row added above.
                For Each dr In ds_DataLoad.Tables("Cost").Rows

                    drD = ds_Table.Tables("tmpPayroll").NewRow

                    drD.Item("PersonCode") = drC.Item("PersonCode")
                    drD.Item("Name_Surname") = drC.Item("FnameT") & " " & drC.Item("LnameT")

                    drD.Item("Work_Project") = dr.Item("Cmb3NameT")

                    If Val(dr.Item("WH") & "") > 0 Then
                        ' Only positive minutes are converted, so zero and -1 marker values leave
                        ' the hour cell empty. For example, 300 minutes becomes 5.
                        drD.Item("Working_Hour") = Format((Val(dr.Item("WH") & "") / 60), CkDigi)
                    End If

                    If Val(dr.Item("O1") & "") > 0 Then
                        drD.Item("OT1") = Format((Val(dr.Item("O1") & "") / 60), CkDigi)
                    End If

                    If Val(dr.Item("O2") & "") > 0 Then
                        drD.Item("OT2") = Format((Val(dr.Item("O2") & "") / 60), CkDigi)
                    End If

                    If Val(dr.Item("O3") & "") > 0 Then
                        drD.Item("OT3") = Format((Val(dr.Item("O3") & "") / 60), CkDigi)
                    End If

                    If Val(dr.Item("O4") & "") > 0 Then
                        drD.Item("OT4") = Format((Val(dr.Item("O4") & "") / 60), CkDigi)
                    End If

                    If Val(dr.Item("O5") & "") > 0 Then
                        drD.Item("OT5") = Format((Val(dr.Item("O5") & "") / 60), CkDigi)
                    End If

                    drD.Item("Working_HourTotal") = TotalWH
                    ' The working-hour share is this group's hours divided by the person's total.
                    ' For example, 5 of 8 hours gives 0.625. An empty hour cell reads as 0 through
                    ' Val, so it gives a share of 0.
                    drD.Item("Working_HourPer") = Val(Val(drD.Item("Working_Hour") & "") / TotalWH & "")

                    drD.Item("OT1_Total") = Total01
                    drD.Item("OT2_Total") = Total02
                    drD.Item("OT3_Total") = Total03
                    drD.Item("OT4_Total") = Total04
                    drD.Item("OT5_Total") = Total05


                    drD.Item("OT1_HourPer") = Val(Val(drD.Item("OT1") & "") / Total01 & "")
                    drD.Item("OT2_HourPer") = Val(Val(drD.Item("OT2") & "") / Total02 & "")
                    drD.Item("OT3_HourPer") = Val(Val(drD.Item("OT3") & "") / Total03 & "")
                    drD.Item("OT4_HourPer") = Val(Val(drD.Item("OT4") & "") / Total04 & "")
                    drD.Item("OT5_HourPer") = Val(Val(drD.Item("OT5") & "") / Total05 & "")

                    ' A -1 marker in the Cost row forces that OT share to 0 and blanks the OT
                    ' cell, so no OT amount is given to that group.
                    If (Val(dr.Item("O1") & "") < 0) Then
                        drD.Item("OT1_HourPer") = 0
                        drD.Item("OT1") = DBNull.Value
                    End If

                    If (Val(dr.Item("O2") & "") < 0) Then
                        drD.Item("OT2_HourPer") = 0
                        drD.Item("OT2") = DBNull.Value
                    End If

                    If (Val(dr.Item("O3") & "") < 0) Then
                        drD.Item("OT3_HourPer") = 0
                        drD.Item("OT3") = DBNull.Value
                    End If

                    If (Val(dr.Item("O4") & "") < 0) Then
                        drD.Item("OT4_HourPer") = 0
                        drD.Item("OT4") = DBNull.Value
                    End If

                    If (Val(dr.Item("O5") & "") < 0) Then
                        drD.Item("OT5_HourPer") = 0
                        drD.Item("OT5") = DBNull.Value
                    End If


                    ' Codes A2 to A6 are scaled by the OT1 to OT5 shares, and every other income
                    ' code by the working-hour share. For example, A2 = 1000 with an OT1 share of
                    ' 0.25 puts 250 in this row.
                    For Each drI In ds_DataLoad.Tables("tmpPayrollIncome").Rows

                        Select Case drI.Item("IncomeAuto")

                            Case "A2"
                                drD.Item(drI.Item("IncomeAuto")) = Format((Val(drI.Item("Amount") & "") * Val(drD.Item("OT1_HourPer") & "")), CkDigi)
                            Case "A3"
                                drD.Item(drI.Item("IncomeAuto")) = Format((Val(drI.Item("Amount") & "") * Val(drD.Item("OT2_HourPer") & "")), CkDigi)
                            Case "A4"
                                drD.Item(drI.Item("IncomeAuto")) = Format((Val(drI.Item("Amount") & "") * Val(drD.Item("OT3_HourPer") & "")), CkDigi)
                            Case "A5"
                                drD.Item(drI.Item("IncomeAuto")) = Format((Val(drI.Item("Amount") & "") * Val(drD.Item("OT4_HourPer") & "")), CkDigi)
                            Case "A6"
                                drD.Item(drI.Item("IncomeAuto")) = Format((Val(drI.Item("Amount") & "") * Val(drD.Item("OT5_HourPer") & "")), CkDigi)

                            Case Else
                                drD.Item(drI.Item("IncomeAuto")) = Format((Val(drI.Item("Amount") & "") * drD.Item("Working_HourPer")), CkDigi)

                        End Select

                    Next

                    ' Deductions are always scaled by the working-hour share.
                    For Each drI In ds_DataLoad.Tables("tmpPayrollDeduct").Rows

                        drD.Item(drI.Item("IncomeAuto")) = Format((Val(drI.Item("Amount") & "") * drD.Item("Working_HourPer")), CkDigi)

                    Next

                    ds_Table.Tables("tmpPayroll").Rows.Add(drD)

                Next

            Else

                ' With no hours in range, a single row under the person's own group keeps the full
                ' amounts: every share is 1 and every total is 0.
                drD = ds_Table.Tables("tmpPayroll").NewRow

                drD.Item("PersonCode") = drC.Item("PersonCode")
                drD.Item("Name_Surname") = drC.Item("FnameT") & " " & drC.Item("LnameT")
                drD.Item("Work_Project") = drC.Item("Cmb3NameT")

                drD.Item("Working_HourTotal") = 0
                drD.Item("Working_HourPer") = 1

                drD.Item("OT1_Total") = 0
                drD.Item("OT2_Total") = 0
                drD.Item("OT3_Total") = 0
                drD.Item("OT4_Total") = 0
                drD.Item("OT5_Total") = 0

                drD.Item("OT1_HourPer") = 1
                drD.Item("OT2_HourPer") = 1
                drD.Item("OT3_HourPer") = 1
                drD.Item("OT4_HourPer") = 1
                drD.Item("OT5_HourPer") = 1

                For Each drI In ds_DataLoad.Tables("tmpPayrollIncome").Rows
                    drD.Item(drI.Item("IncomeAuto")) = Format((Val(drI.Item("Amount") & "") * drD.Item("Working_HourPer")), CkDigi)
                Next

                For Each drI In ds_DataLoad.Tables("tmpPayrollDeduct").Rows
                    drD.Item(drI.Item("IncomeAuto")) = Format((Val(drI.Item("Amount") & "") * drD.Item("Working_HourPer")), CkDigi)
                Next

                ds_Table.Tables("tmpPayroll").Rows.Add(drD)

            End If
            ' Lets the form repaint the progress bar and the current name between persons.
            Application.DoEvents()
        Next

        Try
            ds_DataLoad.Tables("IncomeI").Rows.Clear()
        Catch ex As Exception

        End Try

        ' Reloads the configured income ('A') and deduction ('E') code lists, which decide which
        ' columns are summed into each row's totals.
        sqlStr = " SELECT IncomeType, IncomeCode, IncomeNameT, IncomeNameE, IncomeAuto  " & _
                        " FROM   PR_ConfigIncome    " & _
                        "Where  ID_Company = " & LoginTime.ID_Company & " AND  IncomeType = 'A' "

        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "IncomeI", False)

        Try
            ds_DataLoad.Tables("IncomeD").Rows.Clear()
        Catch ex As Exception

        End Try

        sqlStr = " SELECT IncomeType, IncomeCode, IncomeNameT, IncomeNameE, IncomeAuto  " & _
                        " FROM   PR_ConfigIncome    " & _
                        "Where  ID_Company = " & LoginTime.ID_Company & " AND  IncomeType = 'E' "
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "IncomeD", False)

        ' Sums each result row across the columns named by the income codes and by the deduction
        ' codes; empty cells count as 0 through Val. For example, income of 12000 with deductions
        ' of 750 gives A0 = 11250.
        For Each drC In ds_Table.Tables("tmpPayroll").Rows
            Dim INC As Double = 0
            Dim DED As Double = 0

            For Each drI In ds_DataLoad.Tables("IncomeI").Rows
                INC += Val(drC.Item(drI.Item("IncomeAuto")) & "")
            Next

            For Each drI In ds_DataLoad.Tables("IncomeD").Rows
                DED += Val(drC.Item(drI.Item("IncomeAuto")) & "")
            Next

            drC.Item("TotalIncom") = INC
            drC.Item("TotalDEC") = DED
            drC.Item("A0") = INC - DED

        Next

        xgp1.Visible = False
        xgp2.Visible = False
        ' Binding happens only after all rows and totals are filled, so the grid sums show the
        ' finished figures.
        gexTime.SetDataBinding(ds_Table, "tmpPayroll")

        MessageBox.Show(TMsg.ประมวลผลวันทำงานสรุปต่องวดเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Shows or hides the hour-total and share columns for normal work time and for OT1 to OT5
    ''' together, based on the check box.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Dim i As Integer

        If CheckBox1.Checked = True Then

            gexTime.Tables(0).Columns("Working_HourTotal").Visible = True
            gexTime.Tables(0).Columns("Working_HourPer").Visible = True

            For i = 1 To 5
                gexTime.Tables(0).Columns("OT" & CType(i, String) & "_Total").Visible = True
                gexTime.Tables(0).Columns("OT" & CType(i, String) & "_HourPer").Visible = True
            Next
        Else

            gexTime.Tables(0).Columns("Working_HourTotal").Visible = False
            gexTime.Tables(0).Columns("Working_HourPer").Visible = False

            For i = 1 To 5
                gexTime.Tables(0).Columns("OT" & CType(i, String) & "_Total").Visible = False
                gexTime.Tables(0).Columns("OT" & CType(i, String) & "_HourPer").Visible = False
            Next
        End If

    End Sub

    ''' <summary>
    ''' Does nothing until a processing run has created tmpPayroll. The export form gets a copy of
    ''' the table plus a reference to the grid. It is shown modally and disposed once it is closed.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ds_Table.Tables("tmpPayroll") Is Nothing Then Exit Sub
        Dim exportForm As New frmExportProcess

        exportForm.ds_.Tables.Add(ds_Table.Tables("tmpPayroll").Copy)
        exportForm.gdxExport = gexTime

        exportForm.Case_ = 1

        exportForm.Old_DaTA_ = "Export Excel"
        exportForm.New_DaTA_ = Me.Name

        exportForm.ShowDialog()
        exportForm.Dispose()


    End Sub
End Class
