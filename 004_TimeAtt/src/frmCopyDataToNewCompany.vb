' Copies employees, with their payroll and time-attendance data, from a source company to a target
' company in the same database, using the company pair stored in TAM_ConfigProgramTime. A Button1
' click reads that pair and, for a whole-company run, first copies the source company's
' configuration (PayrollConfig, UpdateConfig). It then walks the selected employees. For each one,
' Person_ID creates or refreshes the target employee and returns its PersonID, Time copies
' punches, OT, leave, shift cells and holidays within the ccb_S1–ccb_S2 range, and payroll_ copies
' amounts mapped through the target's income codes. Most copies load source rows, load matching
' target rows into ds_Update, then insert an imported row or overwrite the existing one while
' keeping its key columns.
Imports System.Windows.Forms
Imports Janus.Windows.GridEX

Public Class frmCopyDataToNewCompany
    ''' <summary>
    ''' Class-level pair used by Person_ID for the schema probe and source person rows, and by Time
    ''' for the TAM_TimeDay lists. getCompanyNum declares locals with the same names, so it never
    ''' touches these.
    ''' </summary>
    Dim ds_ As New DataSet
    Dim da_ As New Mydata(adoConn)
    ''' <summary>
    ''' Holds the target-company side of each copy, usually under ck-prefixed table names. Every
    ''' Rows(0) write-back assumes the table was emptied and refilled just before, so it holds only
    ''' the current lookup. Time declares loop-local variables with these same names, and these
    ''' fields are not used there.
    ''' </summary>
    Dim ds_Update As New DataSet
    Dim da_Update As New Mydata(adoConn)
    ''' <summary>
    ''' Holds source-company rows plus the Emp and ConFig lists built in Button1_Click. ConFig must
    ''' stay loaded for the whole run because payroll_ filters a DataView over it for every
    ''' employee.
    ''' </summary>
    Dim ds_LoadData As New DataSet
    Dim da_LoadData As New Mydata(adoConn)
    ''' <summary>
    ''' Source (mccCompany) and target (To_MccCompany) company IDs. They stay 0 until getCompanyNum
    ''' parses them, and they are concatenated into almost every query below.
    ''' </summary>
    Dim mccCompany As Integer = 0
    Dim To_MccCompany As Integer = 0
    ''' <summary>
    ''' Compared directly with Date.DayOfWeek, where DayOfWeek.Saturday has the value 6. Every "=
    ''' Holiday" test in Time therefore means the day is a Saturday.
    ''' </summary>
    Dim Holiday As Integer = 6
    Dim LoadTableMaster As New ConnLoadTableMaster

    ''' <summary>
    ''' Reads transferCompany from the first TAM_ConfigProgramTime row as "source,target" and stores
    ''' both IDs in the class fields. A missing row or an empty value leaves both fields as they
    ''' were.
    ''' </summary>
    Public Sub getCompanyNum()
        Dim ds_ As New DataSet
        Dim da_ As New Mydata(adoConn)
        ' The local DataSet is new, so the table never exists yet. Clear throws here every time
        ' and the error is swallowed.
        Try
            ds_.Tables("TAM_ConfigProgramTime").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT transferCompany  FROM TAM_ConfigProgramTime "
        da_.GetDataset(ds_, sqlStr, "TAM_ConfigProgramTime")

        If ds_.Tables("TAM_ConfigProgramTime").Rows.Count > 0 Then
            ' Appending "" turns DBNull into an empty string, so a null value and an empty value
            ' both skip the parse.
            If ds_.Tables("TAM_ConfigProgramTime").Rows(0)("transferCompany") & "" <> "" Then

                Try
                    Dim Chk_ As String()

                    ' For the text "12,34", Chk_ becomes {"12", "34"}, which gives mccCompany = 12
                    ' and To_MccCompany = 34.
                    Chk_ = Split(ds_.Tables("TAM_ConfigProgramTime").Rows(0)("transferCompany") & "", ",")

                    ' Val reads only the leading number, so "12x" still gives 12. The second part
                    ' goes through CDec alone and throws on text that is not a number. That
                    ' failure, or a value without a comma (Chk_(1) out of range), is swallowed
                    ' after mccCompany is already set, leaving To_MccCompany unchanged.
                    mccCompany = CInt(CDec(Val(Chk_(0) & "")))
                    To_MccCompany = CInt(CDec(Chk_(1) & ""))


                Catch ex As Exception

                End Try

            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs the whole transfer. It reads the company pair, copies configuration when no PersonCode
    ''' is given, loads the employees to move, and then calls Person_ID, Time and payroll_ for each
    ''' one in that order.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The loop calls Application.DoEvents, so the button is disabled to stop a second click
        ' from starting a nested run. Finally re-enables it even when the loop throws.
        Button1.Enabled = False
        Try
            ' The company pair is read again on every click, so a changed TAM_ConfigProgramTime
            ' setting applies to the next run without reopening the form.
            getCompanyNum()

            xgp1.Visible = True
            xgp2.Visible = True
            Dim sWhere As String = ""
            ' A typed PersonCode limits the run to that one employee and skips PayrollConfig. The
            ' target company's PR_ConfigIncome must then already be in place, or payroll_ finds no
            ' matching income codes.
            If Not (TextBox1.Text.Trim = "") Then

                ' Single quotes are doubled so the code stays inside the SQL string literal, so
                ' O'Neil becomes O''Neil.
                sWhere = "  and PNT_Person.PersonCode ='" & Replace(TextBox1.Text.Trim, "'", "''") & "'"
            Else
                PayrollConfig()
            End If
            Try
                ds_LoadData.Tables("Emp").Clear()
            Catch ex As Exception

            End Try
            ' Only source-company persons that have a TAP_DataTime row with ck3G2S = 1 are
            ' selected. Because of the inner join, a person with no TAP_DataTime row is never
            ' transferred, and a person with several matching rows appears once per row.
            sqlStr = " SELECT  PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.PersonCardID, PNT_Person.FnameT, PNT_Person.LnameT " & _
                        " FROM    PNT_Person INNER JOIN " & _
                        " TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " & _
                          "  Where   PNT_Person.CompanyID = " & mccCompany & _
                          "and TAP_DataTime.ck3G2S = 1  " & sWhere

            da_LoadData.GetDataset(ds_LoadData, sqlStr, "Emp")
            Try
                ds_LoadData.Tables("ConFig").Clear()
            Catch ex As Exception

            End Try
            ' This is the target company's income configuration, loaded after PayrollConfig has
            ' already copied the source's codes into it. payroll_ uses it to turn a source
            ' IncomeCode and IncomeType into the target's IncomeAuto.
            sqlStr = " select * from PR_ConfigIncome where    [ID_Company]=" & To_MccCompany & "  "
            da_LoadData.GetDataset(ds_LoadData, sqlStr, "ConFig")

            ' TimeCal(0) holds the number of employees and TimeCal(1) the number processed so far.
            ' With no employees the loop body never runs, so the division below cannot see a zero
            ' count.
            Dim TimeCal(2) As Long
            Dim MId As Double
            TimeCal(0) = 0
            TimeCal(1) = 0
            TimeCal(2) = 0
            XtraProgressBar1.BarValue = 0
            TimeCal(0) = ds_LoadData.Tables("Emp").Rows.Count
            For Each Dr As DataRow In ds_LoadData.Tables("Emp").Rows
                TimeCal(1) = TimeCal(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' The percentage is truncated. For the 3rd of 8 employees, 3 / 8 * 100 = 37.5,
                    ' and Int gives 37.
                    XtraProgressBar1.BarValue = CInt(Int((TimeCal(1) / TimeCal(0)) * 100))
                    XtraProgressBar1.TextBegin = Dr("PersonCode") & "   " & "... "

                    XtraProgressBar1.BarPerformStep()
                Else
                    XtraProgressBar1.TextBegin = Dr("PersonCode") & "   " & "... "
                End If
                ' MId is the source company's PersonID.
                MId = Dr("personid")
                ' Person_ID must run first. It creates or refreshes the employee in the target
                ' company and returns the target PersonID, which Time and payroll_ receive as
                ' their second argument and write under.
                Dim PersonOldID As Double = Person_ID(MId)
                ' Time takes the source ID first, the target ID second, and the source card ID. It
                ' writes punches under that card with "_1" appended.
                Time(MId, PersonOldID, Dr("PersonCardID"))
                payroll_(MId, PersonOldID)
                ' Lets the form repaint the progress bar between employees.
                Application.DoEvents()
            Next
            xgp1.Visible = False
            xgp2.Visible = False
        Finally
            Button1.Enabled = True
        End Try
        ' Runs only when the loop finishes. An exception leaves through Finally, which re-enables
        ' the button, but this message is not shown.
        MessageBox.Show("โอนข้อมูลเสร็จเรียบร้อย ", TMsg.ข้อความ, MessageBoxButtons.OK)
    End Sub
    ''' <summary>
    ''' Copies the source company's configuration into the target company. It covers income codes in
    ''' two passes, nine single-row tables, the selected period's settings, rounding rules, payment
    ''' settings, shifts and holidays. Every overwrite keeps the target row's ID_Company and P_ID.
    ''' </summary>
    Public Sub PayrollConfig()
        Try
            ds_LoadData.Tables("PR_ConfigIncome").Clear()
        Catch ex As Exception

        End Try
        ' First pass: only incomes whose IncomeAuto is numeric. They are matched to the target by
        ' IncomeCode, and a missing code is inserted.
        sqlStr = " select * from PR_ConfigIncome where  [ID_Company]=" & mccCompany & " and  ISNUMERIC(IncomeAuto) > 0 "
        da_LoadData.GetDataset(ds_LoadData, sqlStr, "PR_ConfigIncome")


        For Each dr As DataRow In ds_LoadData.Tables("PR_ConfigIncome").Rows
            '---------------ค้นหา
            Try
                ' The Rows(0) writes below rely on this table holding only the current lookup. The
                ' first time, the table does not exist, Clear throws, and the error is swallowed.
                ds_Update.Tables("ckPR_ConfigIncome").Clear()
            Catch ex As Exception

            End Try
            sqlStr = " select * from PR_ConfigIncome where  [ID_Company]=" & To_MccCompany & _
                                " and  IncomeCode ='" & Replace(dr("IncomeCode") & "", "'", "''") & "'  and  ISNUMERIC(IncomeAuto) > 0 "
            da_Update.GetDataset(ds_Update, sqlStr, "ckPR_ConfigIncome")

            If ds_Update.Tables("ckPR_ConfigIncome").Rows.Count = 0 Then
                ' A row imported as loaded keeps its unchanged state. SetAdded gives it the Added
                ' state, which makes the save write it as a new row, and ID_Company is switched to
                ' the target before saving.
                ds_Update.Tables("ckPR_ConfigIncome").ImportRow(dr)
                ds_Update.Tables("ckPR_ConfigIncome").Rows(0).SetAdded()
                Dim dr_Update As DataRow = ds_Update.Tables("ckPR_ConfigIncome").Rows(0)
                dr_Update("ID_Company") = To_MccCompany
                da_Update.UpdateNoTry(ds_Update, "ckPR_ConfigIncome")
            Else
                ' An existing target income takes every source column except ID_Company and P_ID.
                ' Only the first matching target row is changed.
                For Each R_ As DataColumn In ds_Update.Tables("ckPR_ConfigIncome").Columns
                    If Not R_.ColumnName.ToLower = "id_company" AndAlso Not R_.ColumnName.ToLower = "p_id" Then
                        ds_Update.Tables("ckPR_ConfigIncome").Rows(0)(R_.ColumnName) = dr(R_.ColumnName)
                    End If
                Next
                da_Update.UpdateNoTry(ds_Update, "ckPR_ConfigIncome")
            End If

        Next

        ' Runs once, in its own committed transaction. Every target income whose IncomeAuto is
        ' still null takes its ConfigIncomeID as IncomeAuto.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "  Update PR_ConfigIncome set IncomeAuto=ConfigIncomeID where  [ID_Company]=" & To_MccCompany & _
                                 " and IncomeAuto is null  "

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        Try
            ds_LoadData.Tables("PR_ConfigIncome").Clear()
        Catch ex As Exception

        End Try
        ' Second pass: incomes whose IncomeAuto is not numeric, which includes null. They are
        ' matched by the IncomeAuto text itself, so a null source value searches for ''. This pass
        ' only updates matches and never inserts.
        sqlStr = " select * from PR_ConfigIncome Where [ID_Company]=" & mccCompany & " and  ISNUMERIC(IncomeAuto) = 0 "
        da_LoadData.GetDataset(ds_LoadData, sqlStr, "PR_ConfigIncome")


        For Each dr As DataRow In ds_LoadData.Tables("PR_ConfigIncome").Rows
            '---------------ค้นหา
            Try
                ds_Update.Tables("ckPR_ConfigIncome").Clear()
            Catch ex As Exception

            End Try
            sqlStr = " select * from PR_ConfigIncome where  [ID_Company]=" & To_MccCompany & _
                               " and  IncomeAuto ='" & Replace(dr("IncomeAuto") & "", "'", "''") & "'  and  ISNUMERIC(IncomeAuto) = 0 "
            da_Update.GetDataset(ds_Update, sqlStr, "ckPR_ConfigIncome")

            If ds_Update.Tables("ckPR_ConfigIncome").Rows.Count > 0 Then
                For Each R_ As DataColumn In ds_Update.Tables("ckPR_ConfigIncome").Columns
                    If Not R_.ColumnName.ToLower = "id_company" AndAlso Not R_.ColumnName.ToLower = "p_id" Then
                        ds_Update.Tables("ckPR_ConfigIncome").Rows(0)(R_.ColumnName) = dr(R_.ColumnName)
                    End If
                Next
                da_Update.UpdateNoTry(ds_Update, "ckPR_ConfigIncome")
            End If

        Next

        ' Each call overwrites the target's first row of that table from the source's first row. A
        ' table with no target row is left without one.
        UpdateConfig("PR_ConfigCompany")
        UpdateConfig("PR_ConfigPayroll")
        UpdateConfig("PR_ConfigTax")
        UpdateConfig("PR_ConfigReduce")
        UpdateConfig("PR_ConfigReduceFestival")
        UpdateConfig("PR_ConfigContribution")
        UpdateConfig("PR_ConfigProvidentFund")
        UpdateConfig("TAM_SETUPCompany")
        UpdateConfig("TAM_CutTime")


        Try
            ds_LoadData.Tables("PR_ConfigSetPeriod").Clear()
        Catch ex As Exception

        End Try
        ' The keys are text here: the year as yyyy, and month and period as two digits, so period
        ' "3" and month 7 give '03' and '07'. When the source has no row for this period, nothing
        ' is written.
        sqlStr = " select * from PR_ConfigSetPeriod where  [ID_Company]=" & mccCompany & _
                       " and  SetPeriodYear= '" & Format(ccmYear.Value, "yyyy") & "' and SetPeriodMonth = '" & _
                       Format(mccMonth.Value, "00") & "'  and   SetPeriodPeriod  = '" & Format(Val(ccmPeriod.Text & ""), "00") & "'"
        da_LoadData.GetDataset(ds_LoadData, sqlStr, "PR_ConfigSetPeriod")
        Try
            ds_Update.Tables("ckPR_ConfigSetPeriod").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " select * from PR_ConfigSetPeriod where  [ID_Company]=" & To_MccCompany & _
                             " and  SetPeriodYear= '" & Format(ccmYear.Value, "yyyy") & "' and SetPeriodMonth = '" & _
                            Format(mccMonth.Value, "00") & "'  and   SetPeriodPeriod  = '" & Format(Val(ccmPeriod.Text & ""), "00") & "'"

        da_Update.GetDataset(ds_Update, sqlStr, "ckPR_ConfigSetPeriod")
        ' If the source has no row for this period, nothing is written. If the target has none,
        ' the source row is inserted under the target company. Otherwise the target row is
        ' overwritten apart from ID_Company and P_ID.
        If ds_LoadData.Tables("PR_ConfigSetPeriod").Rows.Count = 0 Then
        ElseIf ds_Update.Tables("ckPR_ConfigSetPeriod").Rows.Count = 0 Then
            ds_Update.Tables("ckPR_ConfigSetPeriod").ImportRow(ds_LoadData.Tables("PR_ConfigSetPeriod").Rows(0))
            ds_Update.Tables("ckPR_ConfigSetPeriod").Rows(0).SetAdded()
            Dim dr_Update As DataRow = ds_Update.Tables("ckPR_ConfigSetPeriod").Rows(0)
            dr_Update("ID_Company") = To_MccCompany

            da_Update.UpdateNoTry(ds_Update, "ckPR_ConfigSetPeriod")
        Else
            For Each R_ As DataColumn In ds_Update.Tables("ckPR_ConfigSetPeriod").Columns
                If Not R_.ColumnName.ToLower = "id_company" AndAlso Not R_.ColumnName.ToLower = "p_id" Then
                    ds_Update.Tables("ckPR_ConfigSetPeriod").Rows(0)(R_.ColumnName) = ds_LoadData.Tables("PR_ConfigSetPeriod").Rows(0)(R_.ColumnName)
                End If
            Next
            da_Update.UpdateNoTry(ds_Update, "ckPR_ConfigSetPeriod")
        End If

        Try
            ds_LoadData.Tables("PR_ConfigRound").Clear()
        Catch ex As Exception

        End Try
        ' Rounding rules are copied one per RoundType. A missing type is inserted and an existing
        ' one overwritten, the same way as the income codes.
        sqlStr = " select * from PR_ConfigRound where  [ID_Company]=" & mccCompany
        da_LoadData.GetDataset(ds_LoadData, sqlStr, "PR_ConfigRound")


        For Each dr As DataRow In ds_LoadData.Tables("PR_ConfigRound").Rows
            '---------------ค้นหา
            Try
                ds_Update.Tables("ckPR_ConfigRound").Clear()
            Catch ex As Exception

            End Try
            sqlStr = " select * from PR_ConfigRound where  [ID_Company]=" & To_MccCompany & _
                                " and  RoundType ='" & Replace(dr("RoundType") & "", "'", "''") & "' "
            da_Update.GetDataset(ds_Update, sqlStr, "ckPR_ConfigRound")

            If ds_Update.Tables("ckPR_ConfigRound").Rows.Count = 0 Then
                ds_Update.Tables("ckPR_ConfigRound").ImportRow(dr)
                ds_Update.Tables("ckPR_ConfigRound").Rows(0).SetAdded()
                Dim dr_Update As DataRow = ds_Update.Tables("ckPR_ConfigRound").Rows(0)
                dr_Update("ID_Company") = To_MccCompany
                da_Update.UpdateNoTry(ds_Update, "ckPR_ConfigRound")
            Else
                For Each R_ As DataColumn In ds_Update.Tables("ckPR_ConfigRound").Columns
                    If Not R_.ColumnName.ToLower = "id_company" AndAlso Not R_.ColumnName.ToLower = "p_id" Then
                        ds_Update.Tables("ckPR_ConfigRound").Rows(0)(R_.ColumnName) = dr(R_.ColumnName)
                    End If
                Next
                da_Update.UpdateNoTry(ds_Update, "ckPR_ConfigRound")
            End If
        Next

        Try
            ds_LoadData.Tables("TAM_SETPayMent").Clear()
        Catch ex As Exception

        End Try
        ' Unlike PR_ConfigSetPeriod, these keys are compared as numbers. Pay_Period uses Val of
        ' the period text, so empty or non-numeric text becomes 0.
        sqlStr = " select * from TAM_SETPayMent where  [ID_Company]=" & mccCompany & _
                            " and  Pay_Year= " & ccmYear.Value.Year & " and Pay_Month = " & mccMonth.Value & " and Pay_Period  = " & Val(ccmPeriod.Text & "") & ""
        da_LoadData.GetDataset(ds_LoadData, sqlStr, "TAM_SETPayMent")


        Try
            ds_Update.Tables("ckTAM_SETPayMent").Clear()
        Catch ex As Exception

        End Try

        sqlStr = " select * from TAM_SETPayMent where  [ID_Company]=" & To_MccCompany & _
                               " and  Pay_Year= " & ccmYear.Value.Year & " and Pay_Month = " & mccMonth.Value & " and Pay_Period  = " & Val(ccmPeriod.Text & "") & ""
        da_Update.GetDataset(ds_Update, sqlStr, "ckTAM_SETPayMent")


        ' If the source has no payment row for the period, nothing changes. Otherwise the row is
        ' inserted or overwritten in the target, keeping ID_Company and P_ID.
        If ds_Update.Tables("ckTAM_SETPayMent").Rows.Count = 0 Then
            If ds_LoadData.Tables("TAM_SETPayMent").Rows.Count > 0 Then
                ds_Update.Tables("ckTAM_SETPayMent").ImportRow(ds_LoadData.Tables("TAM_SETPayMent").Rows(0))
                ds_Update.Tables("ckTAM_SETPayMent").Rows(0).SetAdded()
                Dim dr_Update As DataRow = ds_Update.Tables("ckTAM_SETPayMent").Rows(0)
                dr_Update("ID_Company") = To_MccCompany
                da_Update.UpdateNoTry(ds_Update, "ckTAM_SETPayMent")
            End If
        Else
            If ds_LoadData.Tables("TAM_SETPayMent").Rows.Count > 0 Then
                For Each R_ As DataColumn In ds_Update.Tables("ckTAM_SETPayMent").Columns
                    If Not R_.ColumnName.ToLower = "id_company" AndAlso Not R_.ColumnName.ToLower = "p_id" Then
                        ds_Update.Tables("ckTAM_SETPayMent").Rows(0)(R_.ColumnName) = ds_LoadData.Tables("TAM_SETPayMent").Rows(0)(R_.ColumnName)
                    End If
                Next
                da_Update.UpdateNoTry(ds_Update, "ckTAM_SETPayMent")
            End If
        End If

        Try
            ds_LoadData.Tables("TAM_Shift").Clear()
        Catch ex As Exception

        End Try
        ' Shifts are upserted per Shift_Code, so a target shift with a code the source lacks is
        ' kept untouched.
        sqlStr = " select * from TAM_Shift where  [ID_Company]=" & mccCompany
        da_LoadData.GetDataset(ds_LoadData, sqlStr, "TAM_Shift")


        For Each dr As DataRow In ds_LoadData.Tables("TAM_Shift").Rows
            '---------------ค้นหา
            Try
                ds_Update.Tables("ckTAM_Shift").Clear()
            Catch ex As Exception

            End Try
            sqlStr = " select * from TAM_Shift where  [ID_Company]=" & To_MccCompany & _
                                " and  Shift_Code ='" & Replace(dr("Shift_Code") & "", "'", "''") & "' "
            da_Update.GetDataset(ds_Update, sqlStr, "ckTAM_Shift")

            If ds_Update.Tables("ckTAM_Shift").Rows.Count = 0 Then
                ds_Update.Tables("ckTAM_Shift").ImportRow(dr)
                ds_Update.Tables("ckTAM_Shift").Rows(0).SetAdded()
                Dim dr_Update As DataRow = ds_Update.Tables("ckTAM_Shift").Rows(0)
                dr_Update("ID_Company") = To_MccCompany
                da_Update.UpdateNoTry(ds_Update, "ckTAM_Shift")
            Else
                For Each R_ As DataColumn In ds_Update.Tables("ckTAM_Shift").Columns
                    If Not R_.ColumnName.ToLower = "id_company" AndAlso Not R_.ColumnName.ToLower = "p_id" Then
                        ds_Update.Tables("ckTAM_Shift").Rows(0)(R_.ColumnName) = dr(R_.ColumnName)
                    End If
                Next
                da_Update.UpdateNoTry(ds_Update, "ckTAM_Shift")
            End If
        Next
        '----------------------TAM_Holiday-------
        Try
            ds_LoadData.Tables("TAM_Holiday").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " select * from TAM_Holiday where  [ID_Company]=" & mccCompany
        da_LoadData.GetDataset(ds_LoadData, sqlStr, "TAM_Holiday")


        For Each dr As DataRow In ds_LoadData.Tables("TAM_Holiday").Rows
            ' Holidays without a date are skipped, because the date is part of the lookup key
            ' below.
            If dr("Holiday_Date") & "" <> "" Then
                '---------------ค้นหา
                Try
                    ds_Update.Tables("ckTAM_Holiday").Clear()
                Catch ex As Exception

                End Try

                ' A target holiday counts as the same when both ID_PlateHoliday and the date,
                ' formatted by M_Num.ConvertDate, match. A change to either in the source produces
                ' a new row rather than an update.
                sqlStr = " select * from TAM_Holiday where  [ID_Company]=" & To_MccCompany & _
                        " and  ID_PlateHoliday =" & dr("ID_PlateHoliday") & "  and Holiday_Date ='" & M_Num.ConvertDate(dr("Holiday_Date")) & "' "

                da_Update.GetDataset(ds_Update, sqlStr, "ckTAM_Holiday")
                If ds_Update.Tables("ckTAM_Holiday").Rows.Count = 0 Then
                    ds_Update.Tables("ckTAM_Holiday").ImportRow(dr)
                    ds_Update.Tables("ckTAM_Holiday").Rows(0).SetAdded()
                    ds_Update.Tables("ckTAM_Holiday").Rows(0)("ID_Company") = To_MccCompany
                    da_Update.UpdateNoTry(ds_Update, "ckTAM_Holiday")
                Else
                    For Each R_ As DataColumn In ds_Update.Tables("ckTAM_Holiday").Columns
                        If Not R_.ColumnName.ToLower = "id_company" AndAlso Not R_.ColumnName.ToLower = "p_id" Then
                            ds_Update.Tables("ckTAM_Holiday").Rows(0)(R_.ColumnName) = dr(R_.ColumnName)
                        End If
                    Next
                    da_Update.UpdateNoTry(ds_Update, "ckTAM_Holiday")
                End If
            End If
        Next

    End Sub



    ''' <summary>
    ''' Overwrites the target company's first row of TableName with the source company's first row,
    ''' keeping ID_Company and P_ID. It inserts nothing: when the target has no row, the table is
    ''' left alone.
    ''' </summary>
    Public Sub UpdateConfig(ByVal TableName As String)
        Try
            ds_LoadData.Tables(TableName).Clear()
        Catch ex As Exception

        End Try
        ' TableName is concatenated straight into the SQL, so it must be one of the fixed names
        ' passed by PayrollConfig.
        sqlStr = " select * from " & TableName & " Where [ID_Company]=" & mccCompany & " "
        da_LoadData.GetDataset(ds_LoadData, sqlStr, TableName)
        Try
            ds_Update.Tables(TableName).Clear()
        Catch ex As Exception

        End Try
        sqlStr = " select * from " & TableName & " where  [ID_Company]=" & To_MccCompany & "  "
        da_Update.GetDataset(ds_Update, sqlStr, TableName)
        ' When the target has a row but the source has none, Rows(0) on the source table throws.
        ' Only the first row of each side takes part, so other rows stay as they are.
        If ds_Update.Tables(TableName).Rows.Count > 0 Then
            For Each R_ As DataColumn In ds_Update.Tables(TableName).Columns
                If Not R_.ColumnName.ToLower = "id_company" AndAlso Not R_.ColumnName.ToLower = "p_id" Then
                    ds_Update.Tables(TableName).Rows(0)(R_.ColumnName) = ds_LoadData.Tables(TableName).Rows(0)(R_.ColumnName)
                End If
            Next
            da_Update.UpdateNoTry(ds_Update, TableName)
        End If
    End Sub


    ''' <summary>
    ''' Copies one employee's fixed amounts and their amounts for the selected period from the
    ''' source PersonID to the target PersonID. Each amount's IncomeAuto is translated through
    ''' ConFig by IncomeCode and IncomeType, and amounts with no matching target income are skipped.
    ''' </summary>
    Public Sub payroll_(ByVal PersonOldID As Double, ByVal PersonNewID As Double)
        ' TSS filters ConFig, the target company's PR_ConfigIncome loaded in Button1_Click, so
        ' this method must run after that load.
        Dim TSS As New DataView(ds_LoadData.Tables("ConFig"))

        Try
            ds_LoadData.Tables("PRT_AmountFix").Clear()
        Catch ex As Exception

        End Try
        ' The join adds each amount's IncomeCode and IncomeType, which are the keys that link the
        ' source income to the target income. No company filter is applied here, so the match goes
        ' only by IncomeAuto.
        sqlStr = "Select PRT_AmountFix.*,PR_ConfigIncome.IncomeCode,PR_ConfigIncome.IncomeType" & _
                            " FROM PRT_AmountFix INNER JOIN" & _
                            " PR_ConfigIncome ON  PRT_AmountFix.IncomeAuto =  PR_ConfigIncome.IncomeAuto  " & _
                            " Where personID = " & PersonOldID
        da_LoadData.GetDataset(ds_LoadData, sqlStr, "PRT_AmountFix")


        For Each dr As DataRow In ds_LoadData.Tables("PRT_AmountFix").Rows

            ' If the source amount carries IncomeCode A01 with IncomeAuto 15, and the target's A01
            ' row of the same IncomeType has IncomeAuto 42, then TSS(0) gives 42. The copy is
            ' saved under 42.
            TSS.RowFilter = " IncomeCode = '" & Replace(dr("IncomeCode") & "", "'", "''") & "' and IncomeType='" & Replace(dr("IncomeType") & "", "'", "''") & "'"
            If TSS.Count > 0 Then
                Try
                    ds_Update.Tables("PRT_AmountFix").Clear()
                Catch ex As Exception

                End Try
                ' The target employee's fixed amount is looked up by the translated IncomeAuto. At
                ' most one row per income is expected.
                sqlStr = " Select PRT_AmountFix.*  FROM PRT_AmountFix  " & "  Where personID = " & PersonNewID & " and  IncomeAuto = '" & Replace(TSS(0)("IncomeAuto") & "", "'", "''") & "' "
                da_Update.GetDataset(ds_Update, sqlStr, "PRT_AmountFix")
                ' A new fixed amount is inserted under the target PersonID and the target
                ' IncomeAuto. The source row's own PersonID and IncomeAuto are replaced before
                ' saving.
                If ds_Update.Tables("PRT_AmountFix").Rows.Count = 0 Then
                    ds_Update.Tables("PRT_AmountFix").ImportRow(dr)
                    ds_Update.Tables("PRT_AmountFix").Rows(0).SetAdded()
                    Dim dr_Update As DataRow = ds_Update.Tables("PRT_AmountFix").Rows(0)
                    dr_Update("personID") = PersonNewID
                    dr_Update("IncomeAuto") = TSS(0)("IncomeAuto")
                    da_Update.UpdateNoTry(ds_Update, "PRT_AmountFix")
                Else
                    For Each R_ As DataColumn In ds_Update.Tables("PRT_AmountFix").Columns
                        ' PersonID, P_ID and the target IncomeAuto are kept; all other columns
                        ' come from the source row.
                        If Not R_.ColumnName.ToLower = "personid" AndAlso Not R_.ColumnName.ToLower = "p_id" AndAlso Not R_.ColumnName.ToLower = "incomeauto" Then

                            ds_Update.Tables("PRT_AmountFix").Rows(0)(R_.ColumnName) = dr(R_.ColumnName)
                        End If
                    Next
                    da_Update.UpdateNoTry(ds_Update, "PRT_AmountFix")
                End If

            End If

        Next

        Try
            ds_LoadData.Tables("PRT_Amount").Clear()
        Catch ex As Exception

        End Try
        ' Period keys are text with fixed widths. Period "3" becomes '03' and month 7 becomes
        ' '07', while the year is four digits. The source side is limited to incomes configured
        ' for the source company.
        sqlStr = " Select PRT_Amount.*,PR_ConfigIncome.IncomeCode,PR_ConfigIncome.IncomeType" & _
                          " FROM PRT_Amount INNER JOIN" & _
                          " PR_ConfigIncome ON  PRT_Amount.IncomeAuto =  PR_ConfigIncome.IncomeAuto" & _
                          "  Where personID = " & PersonOldID & _
                          " and AmountPeriod='" & Format(Val(ccmPeriod.Text & ""), "00") & "' " & _
                          " and AmountMonth='" & Format(Val(mccMonth.Value & ""), "00") & "'" & _
                          " and AmountYear='" & Format(Val(ccmYear.Value.Year & ""), "0000") & "' " & _
                          " and PR_ConfigIncome.ID_Company =  " & mccCompany

        da_LoadData.GetDataset(ds_LoadData, sqlStr, "PRT_Amount")

        For Each dr As DataRow In ds_LoadData.Tables("PRT_Amount").Rows

            TSS.RowFilter = " IncomeCode = '" & Replace(dr("IncomeCode") & "", "'", "''") & "' and IncomeType='" & Replace(dr("IncomeType") & "", "'", "''") & "'"
            If TSS.Count > 0 Then
                Try
                    ds_Update.Tables("PRT_Amount").Clear()
                Catch ex As Exception

                End Try
                ' The target amount is matched on the same period, month and year text. A rerun
                ' therefore updates the same row instead of duplicating it.
                sqlStr = " Select PRT_Amount.*  FROM PRT_Amount  " & "  Where personID = " & PersonNewID & " and  IncomeAuto = '" & Replace(TSS(0)("IncomeAuto") & "", "'", "''") & "' " & _
                          " and AmountPeriod='" & Format(Val(ccmPeriod.Text & ""), "00") & "' " & _
                          " and AmountMonth='" & Format(Val(mccMonth.Value & ""), "00") & "'" & _
                          " and AmountYear='" & Format(Val(ccmYear.Value.Year & ""), "0000") & "' "
                da_Update.GetDataset(ds_Update, sqlStr, "PRT_Amount")
                If ds_Update.Tables("PRT_Amount").Rows.Count = 0 Then
                    ds_Update.Tables("PRT_Amount").ImportRow(dr)
                    ds_Update.Tables("PRT_Amount").Rows(0).SetAdded()
                    Dim dr_Update As DataRow = ds_Update.Tables("PRT_Amount").Rows(0)
                    dr_Update("personID") = PersonNewID
                    dr_Update("IncomeAuto") = TSS(0)("IncomeAuto")
                    da_Update.UpdateNoTry(ds_Update, "PRT_Amount")
                Else
                    For Each R_ As DataColumn In ds_Update.Tables("PRT_Amount").Columns
                        If Not R_.ColumnName.ToLower = "personid" AndAlso Not R_.ColumnName.ToLower = "p_id" AndAlso Not R_.ColumnName.ToLower = "incomeauto" Then

                            ds_Update.Tables("PRT_Amount").Rows(0)(R_.ColumnName) = dr(R_.ColumnName)
                        End If
                    Next
                    da_Update.UpdateNoTry(ds_Update, "PRT_Amount")
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies one employee's time data inside the ccb_S1–ccb_S2 range from the source to the target
    ''' employee. It covers punches, OT, leave, the TAM_Work shift grid, and holidays for HD
    ''' Saturdays. Saturday records move to the following Sunday, and Sunday OT is dropped, apart
    ''' from leave of types other than 1 that starts on a Sunday.
    ''' </summary>
    Public Sub Time(ByVal PersonOldID As Double, ByVal PersonNewID As Double, ByVal PersonOldCard As String)

        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' One INSERT…SELECT copies the active punches into the same table under the card ID plus
        ' "_1". That is the card ID Person_ID gives a newly created target employee, so the
        ' punches follow that employee.
        cmdsqlStr = " INSERT INTO [TAP_TimeInOut] ([ID_Card],[DateI],[DateInOut],[ID_SInOut]" & _
                            ",[UserChange],[MachineNo],[AddMemo],[StatusDel],[ID_TimeInOut_Approve]" & _
                            ",[SyncStatus] ,[Memo_] )  " & _
                             "Select '" & Replace(PersonOldCard & "", "'", "''") & "_1' as [ID_Card],[DateI],[DateInOut],[ID_SInOut] " & _
                            ",[UserChange],[MachineNo],[AddMemo],[StatusDel],[ID_TimeInOut_Approve]" & _
                            ",[SyncStatus] ,[Memo_]  from  [TAP_TimeInOut]    " & _
                            " Where  ID_Card='" & Replace(PersonOldCard & "", "'", "''") & "' and StatusDel=0  " & _
                            " and  DateI  Between '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "'  " & _
                            " and not exists ( Select * from  [TAP_TimeInOut] as b   " & _
                            " Where  ID_Card='" & Replace(PersonOldCard & "", "'", "''") & "_1' and StatusDel=0  " & _
                            " and  DateI  Between '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "'  and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "'  " & _
                            " and  [TAP_TimeInOut].DateInOut=b.DateInOut ) "

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        '-------------------------------ot-------------1--------------
        Try
            ds_LoadData.Tables("TAP_OTNormal").Clear()
        Catch ex As Exception

        End Try

        ' Active OT of the source employee whose OT_Date falls in the range. Each row is copied
        ' through InsertOT, which skips duplicates.
        sqlStr = " select * from  TAP_OTNormal" & _
                    " Where   PersonID =" & PersonOldID & _
                    " and StatusDel=0  " & _
                    " and  OT_Date Between   '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "' "

        da_LoadData.GetDataset(ds_LoadData, sqlStr, "TAP_OTNormal")

        For Each dr As DataRow In ds_LoadData.Tables("TAP_OTNormal").Rows
            Dim DS As Date = dr("OT_Date")
            ' OT on a Saturday is written on the next day, so a Saturday OT lands on Sunday. OT on
            ' a Sunday is not copied, and every other day keeps its date.
            If DS.DayOfWeek = Holiday Then
                DS = DS.AddDays(1)
                InsertOT(dr, DS, PersonNewID)
            ElseIf DS.DayOfWeek = DayOfWeek.Sunday Then

            Else
                InsertOT(dr, DS, PersonNewID)
            End If
        Next
        '------------------------------ลา-
        Try
            ds_LoadData.Tables("TAP_LeaveForm").Clear()
        Catch ex As Exception

        End Try

        sqlStr = " select * from  TAP_LeaveForm" & _
                    " Where   PersonID =" & PersonOldID & _
                    " and StatusDel=0  " & _
                    " and  Leave_DateS Between   '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "' "

        da_LoadData.GetDataset(ds_LoadData, sqlStr, "TAP_LeaveForm")

        For Each dr As DataRow In ds_LoadData.Tables("TAP_LeaveForm").Rows
            Dim DS As Date = dr("Leave_DateS")
            ' Type-1 leave is copied as one single-day record per date from Leave_DateS to
            ' Leave_DateE. For a Friday–Monday leave, Friday is written, Saturday becomes Sunday
            ' and is written, the step then lands on Monday, and Monday is written. The result is
            ' Friday, Sunday and Monday.
            If dr("Leave_type") = 1 Then
                Do While DS.Date <= dr("Leave_DateE").date
                    ' Sets the in-memory source row's total to 1, so that each single-day record
                    ' InsertLeave writes counts as one day. The database row is not saved here.
                    dr("Leave_DateTotal") = 1
                    If DS.DayOfWeek = Holiday Then
                        DS = DS.AddDays(1)
                        InsertLeave(dr, DS, DS, PersonNewID)
                    ElseIf DS.DayOfWeek = DayOfWeek.Sunday Then

                    Else
                        InsertLeave(dr, DS, DS, PersonNewID)
                    End If
                    DS = DS.AddDays(1)
                Loop
            Else
                ' Other leave types produce one record that starts and ends on the start date,
                ' moved to Sunday when that date is a Saturday. The source's Leave_DateTotal and
                ' times are kept.
                If DS.DayOfWeek = Holiday Then
                    DS = DS.AddDays(1)
                    InsertLeave(dr, DS, DS, PersonNewID)
                Else
                    InsertLeave(dr, DS, DS, PersonNewID)
                End If

            End If

        Next
        '-----------------
        Try
            ' Uses the class-level ds_, which Person_ID also uses. Person_ID's tables have
            ' different names, so the two do not clear each other.
            ds_.Tables("TAM_TimeDay").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "  Select   WorkDay, ShiftCode  from  TAM_TimeDay" & _
                           "  Where  PersonID = " & PersonOldID & " and  WorkDay Between '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "'  "

        da_.GetDataset(ds_, sqlStr, "TAM_TimeDay")

        For Each Dr As DataRow In ds_.Tables("TAM_TimeDay").Rows

            ' Each work day gets a new connExecute and its own local DataSet. These locals hide
            ' the ds_Update and da_Update fields inside this loop only.
            cExecute = New connExecute("")
            Dim ds_Update As New DataSet
            Dim da_Update As New Mydata(adoConn)

            Try
                ds_Update.Tables("DS").Clear()
            Catch ex As Exception

            End Try

            Dim mDate As Date = Dr("WorkDay")
            ' TAM_Work holds one row per employee per month, with numbered columns for days 1 to
            ' 31. The row for the target employee and this day's month is looked up.
            sqlStr = " SELECT * FROM  TAM_Work Where  PersonID=" & Val(PersonNewID) & " and  work_Month= " & mDate.Month & "  and  Work_Year=" & mDate.Year
            da_Update.GetDataset(ds_Update, sqlStr, "DS")
            ' A missing month row is created first, with every DS and DB cell empty and every CKH,
            ' CKOTDS and CKOTDB flag false. The UPDATE below then has a row to change.
            If ds_Update.Tables("DS").Rows.Count <= 0 Then

                cmdsqlStr = " INSERT INTO TAM_Work( Work_Year, work_Month, PersonID, DS1, DS2, DS3, DS4, DS5, DS6, DS7, DS8, DS9, DS10, DS11, " & _
                                                 "DS12, DS13, DS14, DS15, DS16, DS17, DS18, DS19, DS20, DS21, " & _
                                                 "DS22, DS23, DS24,DS25, DS26, DS27, DS28, DS29, DS30, DS31  ,DB1, DB2,DB3,DB4, DB5, DB6, DB7, " & _
                                                 "DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20, DB21," & _
                                                " DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31 " & _
                                                 " ,  CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, CKH11, CKH12, CKH13," & _
                                                " CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20, " & _
                                                " CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, CKH31 " & _
                                                   "  , CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10, " & _
                                                "CKOTDS11, CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15, CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20, " & _
                                               "CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30, " & _
                                                 "CKOTDS31 , CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, CKOTDB8, CKOTDB9, CKOTDB10, " & _
                                                 "CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15, CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20, " & _
                                                 "CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30, " & _
                                                 "CKOTDB31) " & _
                                                 "VALUES(" & mDate.Year & "," & mDate.Month & "," & PersonNewID & "," & _
                                                 "?,?,?,?,?,?,?,?,?,?," & "?,?,?,?,?,?,?,?,?,?," & "?,?,?,?,?,?,?,?,?,?," & "?," & _
                                                 "?,?,?,?,?,?,?,?,?,?," & "?,?,?,?,?,?,?,?,?,?," & "?,?,?,?,?,?,?,?,?,?," & "?," & _
                                                 "?,?,?,?,?,?,?,?,?,?," & "?,?,?,?,?,?,?,?,?,?," & "?,?,?,?,?,?,?,?,?,?," & "?," & _
                                                 "?,?,?,?,?,?,?,?,?,?," & "?,?,?,?,?,?,?,?,?,?," & "?,?,?,?,?,?,?,?,?,?," & "?," & _
                                                 "?,?,?,?,?,?,?,?,?,?," & "?,?,?,?,?,?,?,?,?,?," & "?,?,?,?,?,?,?,?,?,?," & "?)"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")
                For i As Integer = 1 To 31
                    If i = mDate.Day Then
                        ' & binds looser than +, so "@p" & i + 31 gives "@p32" for i = 1. The five
                        ' groups fill @p1–@p31, @p32–@p62, @p63–@p93, @p94–@p124 and @p125–@p155
                        ' in column order.
                        cExecute.parameter("@p" & i, "")
                        cExecute.parameter("@p" & i + 31, "")
                    Else
                        cExecute.parameter("@p" & i, "")
                        cExecute.parameter("@p" & i + 31, "")
                    End If
                    cExecute.parameter("@p" & i + 62, False)
                    cExecute.sqlParameter_Value("@p" & i + 93, "B", False)
                    cExecute.sqlParameter_Value("@p" & i + 124, "B", False)
                Next
                cExecute.ExecuteNonQuery()
            End If

            mDate = CType(Dr("WorkDay"), Date)
            ' Only the cell for this day changes. A Saturday sets CKH to 1, and any other day sets
            ' it to 0; DS takes the source day's shift code.
            If mDate.DayOfWeek = Holiday Then
                cmdsqlStr = " CKH" & mDate.Day & " = 1 , DS" & mDate.Day & " = '" & Replace(Dr("ShiftCode") & "", "'", "''") & "' "
            Else
                cmdsqlStr = " CKH" & mDate.Day & " = 0  , DS" & mDate.Day & " = '" & Replace(Dr("ShiftCode") & "", "'", "''") & "' "
            End If

            If mDate.DayOfWeek = DayOfWeek.Sunday Then
                Try
                    ds_Update.Tables("xMon").Clear()
                Catch ex As Exception

                End Try
                ' For a Sunday, the source employee's shift on the Monday after is read to decide
                ' which shift the Sunday cell shows.
                sqlStr = "  Select  ShiftCode  from  TAM_TimeDay" & _
                                  "  Where  PersonID = " & PersonOldID & " and  WorkDay  = '" & M_Num.ConvertDate(mDate.AddDays(1).Date) & "'  "

                da_Update.GetDataset(ds_Update, sqlStr, "xMon")
                If ds_Update.Tables("xMon").Rows.Count > 0 Then
                    If Not ds_Update.Tables("xMon").Rows(0)("ShiftCode") & "" = "" Then
                        ' When the old person's Sunday shift starts with N and Monday's starts
                        ' with D, the Sunday cell takes Monday's shift code with CKH 0.
                        ' An empty Sunday shift code does not match.
                        If Dr("ShiftCode").ToString.StartsWith("N", StringComparison.Ordinal) And ds_Update.Tables("xMon").Rows(0)("ShiftCode").ToString.Substring(0, 1) = "D" Then
                            cmdsqlStr = " CKH" & mDate.Day & " = 0  , DS" & mDate.Day & " = '" & Replace(ds_Update.Tables("xMon").Rows(0)("ShiftCode") & "", "'", "''") & "' "
                        End If

                    End If
                End If
            End If

            ' Written without a transaction, so each day's cell is saved on its own. The month row
            ' is found by year, month and the target PersonID.
            cmdsqlStr = " Update TAM_Work set " & cmdsqlStr & " Where  Work_Year=" & mDate.Year & " and work_Month=" & mDate.Month & " and PersonID=" & PersonNewID

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Next

        Try
            ds_.Tables("TAM_TimeDay").Clear()
        Catch ex As Exception

        End Try
        ' A second pass over the range that picks only the source employee's days marked TypeOT
        ' 'HD'.
        sqlStr = "  Select   WorkDay from  TAM_TimeDay" & _
                           "  Where  PersonID = " & PersonOldID & " and  WorkDay Between '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "' " & _
                           " and TypeOT ='HD' "

        da_.GetDataset(ds_, sqlStr, "TAM_TimeDay")

        For Each Dr As DataRow In ds_.Tables("TAM_TimeDay").Rows
            Dim DS As Date = Dr("WorkDay")
            ' Only HD days that fall on Saturday (Holiday = 6) are handled. Each one writes two
            ' holiday rows for the new person, each unless already present: one for the Saturday
            ' itself and one for the next day, with different notes and Type_Holiday values.
            If DS.DayOfWeek = Holiday Then
                If Not HolidayExists(PersonNewID, DS.Date) Then
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " insert into   TAP_HolidayYear_Emp(PersonID,DateH_,Note_,CKDel,UserAddDatd,Type_Holiday) values(?,?,?,?,?,?) "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@P1", "NM", PersonNewID)
                    cExecute.sqlParameter_Value("@P2", "D", DS.Date)
                    cExecute.sqlParameter_Value("@P3", "NV", "-")
                    cExecute.sqlParameter_Value("@P4", "B", 0)
                    cExecute.sqlParameter_Value("@P5", "NV", LoginTime.L_User)
                    cExecute.sqlParameter_Value("@P6", "NV", "N")
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                End If

                If Not HolidayExists(PersonNewID, DS.AddDays(1).Date) Then
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " insert into   TAP_HolidayYear_Emp(PersonID,DateH_,Note_,CKDel,UserAddDatd,Type_Holiday) values(?,?,?,?,?,?) "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@P1", "NM", PersonNewID)
                    cExecute.sqlParameter_Value("@P2", "D", DS.AddDays(1).Date)
                    cExecute.sqlParameter_Value("@P3", "NV", "ชดเชย")
                    cExecute.sqlParameter_Value("@P4", "B", 0)
                    cExecute.sqlParameter_Value("@P5", "NV", LoginTime.L_User)
                    cExecute.sqlParameter_Value("@P6", "NV", "")
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                End If


                ' The next day's leave and OT rows of the target employee are then deleted. These
                ' include the Sunday rows made from Saturday records earlier in this method, so
                ' these deletes must run after the OT and leave copies. The delete does not filter
                ' on StatusDel.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Delete from  TAP_LeaveForm  Where PersonID =" & PersonNewID & " and  Leave_DateS ='" & M_Num.ConvertDate(DS.AddDays(1).Date) & "' "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Delete from  TAP_OTNormal  Where PersonID =" & PersonNewID & " and  OT_Date ='" & M_Num.ConvertDate(DS.AddDays(1).Date) & "' "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            End If
        Next

    End Sub

    ''' <summary>
    ''' True when the employee already has any TAP_HolidayYear_Emp row on that date, whatever its
    ''' CKDel value. It is checked before each holiday insert so that a rerun adds nothing twice.
    ''' </summary>
    Private Function HolidayExists(ByVal PersonNewID As Double, ByVal DH As Date) As Boolean
        sqlStr = " select * from  TAP_HolidayYear_Emp Where PersonID = @p1 and DateH_ = @p2 "
        Return da_LoadData.GetDataTable(sqlStr, "xH", New SqlParameter() {New SqlParameter("@p1", PersonNewID), New SqlParameter("@p2", DH.Date)}).Rows.Count > 0
    End Function

    ''' <summary>
    ''' Inserts one OT row for the new person on DS unless an active one with the same type and
    ''' start time already exists. Type, times, total and approval come from the
    ''' source row. StatusDel 0, TypeOTBreak 1, OT_Money 0, an empty User_Approve, ID_JobOT 0 and
    ''' Type_OT 0 are fixed.
    ''' </summary>
    Public Sub InsertOT(ByVal dr As DataRow, ByVal DS As Date, ByVal PersonNewID As Double)
        ' The duplicate check ignores OT_TimeE, so a copy with the same type and start but a
        ' different end is also skipped.
        sqlStr = " select * from  TAP_OTNormal Where PersonID = @p1 and StatusDel=0 and OT_Date = @p2 and TypeOT = @p3 and OT_TimeS = @p4 "
        If da_LoadData.GetDataTable(sqlStr, "xOT", New SqlParameter() {New SqlParameter("@p1", PersonNewID), New SqlParameter("@p2", DS.Date), _
                New SqlParameter("@p3", dr("TypeOT")), New SqlParameter("@p4", dr("OT_TimeS"))}).Rows.Count > 0 Then
            Exit Sub
        End If


        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = " INSERT INTO TAP_OTNormal( PersonID,TypeOT,OT_Date," & _
                            " OT_TimeS, OT_TimeE,OT_TotalTime," & _
                            " Approve, StatusDel, TypeOTBreak, " & _
                            " OT_Money, User_Approve, ID_JobOT, Type_OT ) " & _
                            "VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?)"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.sqlParameter("NV;NV;D;NV;NV;" & _
                    "NV;NV;B;NV;I;NV;NM;B")
        cExecute.parameter("@p1", PersonNewID)
        cExecute.parameter("@p2", dr("TypeOT"))
        cExecute.parameter("@p3", DS.Date)
        cExecute.parameter("@p4", dr("OT_TimeS"))
        cExecute.parameter("@p5", dr("OT_TimeE"))
        cExecute.parameter("@p6", dr("OT_TotalTime"))
        cExecute.parameter("@p7", dr("Approve"))
        cExecute.parameter("@p8", 0)
        cExecute.parameter("@p9", 1)
        cExecute.parameter("@p10", 0)
        cExecute.parameter("@p11", "")
        cExecute.parameter("@p12", 0)
        cExecute.parameter("@p13", 0)

        cExecute.ExecuteNonQuery()
        cExecute.Commit()

    End Sub
    ''' <summary>
    ''' Inserts a leave record for the target employee dated DS to DE, taking every other field from
    ''' the source row. It is skipped when an active record with the same start, end and Leave_type
    ''' already exists. The insert runs without an explicit transaction.
    ''' </summary>
    Public Sub InsertLeave(ByVal dr As DataRow, ByVal DS As Date, ByVal DE As Date, ByVal PersonNewID As Double)

        Try
            ds_LoadData.Tables("x").Clear()
        Catch ex As Exception

        End Try

        ' The duplicate check compares dates only. Two source leaves of the same type on the same
        ' day produce a single copy.
        sqlStr = " select * from  TAP_LeaveForm" & _
                   " Where   PersonID =" & PersonNewID & _
                   " and StatusDel=0  " & _
                   " and  Leave_DateS = '" & M_Num.ConvertDate(DS.Date) & "'" & _
                   " and Leave_DateE = '" & M_Num.ConvertDate(DE.Date) & "' " & _
                   " and Leave_type = " & dr("Leave_type")

        da_LoadData.GetDataset(ds_LoadData, sqlStr, "x")

        If ds_LoadData.Tables("x").Rows.Count = 0 Then

            cExecute = New connExecute("")
            cmdsqlStr = " INSERT INTO TAP_LeaveForm(PersonID,Document_No,ID_Leave, Data_Save, Leave_Memo, Leave_type, Leave_DateS, Leave_DateE, Leave_DateTotal, Leave_TimeS," & _
                                                     " Leave_TimeE, Leave_TimeTotal, Type_Money, Approve, User_Approve,StatusDel ,Shift_Order" & _
                                                      ",Doc_Sick,ck_Leaveregulations,doc_sick_filename,ckType1,ckType2,TAM_GroupSick1ID,TAM_GroupSick2ID) " & _
                                            " VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()


            ' Twenty-four values are bound in column order. Only PersonID and the two dates differ
            ' from the source row, and StatusDel is copied as-is, which is 0 because Time loads
            ' only active leave.
            cExecute.sqlParameter("NM;NV;NM;D;NT;I;D;D;I;NV;" & _
                                  "NV;NV;B;NV;NV;B;B;B;B;NV;B;B;NM;NM")
            cExecute.parameter("@p1", PersonNewID)
            cExecute.parameter("@p2", dr("Document_No"))
            cExecute.parameter("@p3", dr("ID_Leave"))
            cExecute.parameter("@p4", dr("Data_Save"))
            cExecute.parameter("@p5", dr("Leave_Memo"))
            cExecute.parameter("@p6", dr("Leave_type"))
            cExecute.parameter("@p7", DS.Date)
            cExecute.parameter("@p8", DE.Date)
            cExecute.parameter("@p9", dr("Leave_DateTotal"))
            cExecute.parameter("@p10", dr("Leave_TimeS"))
            cExecute.parameter("@p11", dr("Leave_TimeE"))
            cExecute.parameter("@p12", dr("Leave_TimeTotal"))
            cExecute.parameter("@p13", dr("Type_Money"))
            cExecute.parameter("@p14", dr("Approve"))
            cExecute.parameter("@p15", dr("User_Approve"))
            cExecute.parameter("@p16", dr("StatusDel"))
            cExecute.parameter("@p17", dr("Shift_Order"))
            cExecute.parameter("@p18", dr("Doc_Sick"))
            cExecute.parameter("@p19", dr("ck_Leaveregulations"))
            cExecute.parameter("@p20", dr("doc_sick_filename"))

            cExecute.parameter("@p21", dr("ckType1"))
            cExecute.parameter("@p22", dr("ckType2"))
            cExecute.parameter("@p23", dr("TAM_GroupSick1ID"))
            cExecute.parameter("@p24", dr("TAM_GroupSick2ID"))
            cExecute.ExecuteNonQuery()
        End If


    End Sub
    ''' <summary>
    ''' Returns the target company's PersonID for a source PersonID, creating the employee if
    ''' needed. The link is SSFID, which stores the source PersonID as text in the target row. The
    ''' first call creates the person and copies the four detail rows, and later calls overwrite
    ''' them from the source.
    ''' </summary>
    Public Function Person_ID(ByVal PersonID_ As Double) As Double

        ' personid = -1 returns no rows and serves only to read the PNT_Person column list. Using
        ' that list keeps ZodiacYear, DDays, P_ID and Zodiac out of the copy.
        da_Update.GetDataset(ds_, "select * from pnt_person where personid=-1", "col")
        Dim dt As DataTable = ds_.Tables("col")
        Dim Str As String = ""
        For Each R_ As DataColumn In dt.Columns
            If Not R_.ColumnName.ToLower = "zodiacyear" AndAlso _
                        Not R_.ColumnName.ToLower = "ddays" AndAlso _
                                Not R_.ColumnName.ToLower = "p_id" AndAlso Not R_.ColumnName.ToLower = "zodiac" Then
                If Not Str = "" Then
                    Str = Str & ","
                End If
                ' Names are lowercased and comma-joined, for example "personid,personcode,fnamet".
                Str = Str & "" & R_.ColumnName.ToLower
            End If
        Next
        '-----------------------person--------
        Try
            ds_Update.Tables("PNT_Person").Clear()
        Catch ex As Exception

        End Try

        ' A source PersonID of 123 is looked up as SSFID = '123' within the target company.
        sqlStr = "SELECT " & Str & "  FROM PNT_Person    Where  SSFID='" & PersonID_ & "' and  CompanyID = " & To_MccCompany
        da_Update.GetDataset(ds_Update, sqlStr, "PNT_Person")
        If ds_Update.Tables("PNT_Person").Rows.Count = 0 Then
            Try
                ds_.Tables("PNT_Person").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT " & Str & "  FROM PNT_Person    Where personID = " & PersonID_
            da_.GetDataset(ds_, sqlStr, "PNT_Person")
            ' The source person has to exist, since Rows(0) of an empty result throws.
            ds_Update.Tables("PNT_Person").ImportRow(ds_.Tables("PNT_Person").Rows(0))
            ds_Update.Tables("PNT_Person").Rows(0).SetAdded()
            Dim dr_Update As DataRow = ds_Update.Tables("PNT_Person").Rows(0)
            dr_Update("SSFID") = PersonID_ & ""
            dr_Update("CompanyID") = To_MccCompany
            ' The "_1" suffix gives the target employee a distinct card ID. Time uses the same
            ' suffix when it copies punches.
            dr_Update("PersonCardID") = dr_Update("PersonCardID") & "_1"
            da_Update.UpdateNoTry(ds_Update, "PNT_Person")

            Try
                ds_.Tables("PNT_Person").Clear()
            Catch ex As Exception

            End Try
            ' The target row is read again by SSFID and company to get the PersonID stored for the
            ' inserted row. The detail copies and the return value both use it.
            sqlStr = "SELECT PersonID FROM PNT_Person    Where  SSFID='" & PersonID_ & "' and  CompanyID = " & To_MccCompany
            da_.GetDataset(ds_, sqlStr, "PNT_Person")
            Person_ID = ds_.Tables("PNT_Person").Rows(0)("PersonID")


            '------------------------------
            Try
                ds_.Tables("PNT_PersonDetail").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "SELECT  *  FROM  PNT_PersonDetail    Where  PersonID=" & PersonID_ & " "
            da_.GetDataset(ds_, sqlStr, "PNT_PersonDetail")

            Try
                ds_Update.Tables("PNT_PersonDetail").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT  *  FROM  PNT_PersonDetail    Where  PersonID=" & Person_ID & " "
            da_Update.GetDataset(ds_Update, sqlStr, "PNT_PersonDetail")
            ' Each detail table is copied only if the target employee has no row yet, and it needs
            ' a source row, because Rows(0) of an empty source table throws. The same applies to
            ' PNT_PersonOther, TAP_DataTime and PRT_DataPay below.
            If ds_Update.Tables("PNT_PersonDetail").Rows.Count = 0 Then
                ds_Update.Tables("PNT_PersonDetail").ImportRow(ds_.Tables("PNT_PersonDetail").Rows(0))
                ds_Update.Tables("PNT_PersonDetail").Rows(0).SetAdded()
                dr_Update = ds_Update.Tables("PNT_PersonDetail").Rows(0)
                dr_Update("PersonID") = Person_ID
                da_Update.UpdateNoTry(ds_Update, "PNT_PersonDetail")
            End If


            '------------------------------
            Try
                ds_.Tables("PNT_PersonOther").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "SELECT  *  FROM  PNT_PersonOther    Where  PersonID=" & PersonID_ & " "
            da_.GetDataset(ds_, sqlStr, "PNT_PersonOther")

            Try
                ds_Update.Tables("PNT_PersonOther").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT  *  FROM  PNT_PersonOther    Where  PersonID=" & Person_ID & " "
            da_Update.GetDataset(ds_Update, sqlStr, "PNT_PersonOther")
            If ds_Update.Tables("PNT_PersonOther").Rows.Count = 0 Then
                ds_Update.Tables("PNT_PersonOther").ImportRow(ds_.Tables("PNT_PersonOther").Rows(0))
                ds_Update.Tables("PNT_PersonOther").Rows(0).SetAdded()
                dr_Update = ds_Update.Tables("PNT_PersonOther").Rows(0)
                dr_Update("PersonID") = Person_ID
                da_Update.UpdateNoTry(ds_Update, "PNT_PersonOther")
            End If

            '------------------------------
            Try
                ds_.Tables("TAP_DataTime").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "SELECT  *  FROM  TAP_DataTime    Where  PersonID=" & PersonID_ & " "
            da_.GetDataset(ds_, sqlStr, "TAP_DataTime")

            Try
                ds_Update.Tables("TAP_DataTime").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT  *  FROM  TAP_DataTime    Where  PersonID=" & Person_ID & " "
            da_Update.GetDataset(ds_Update, sqlStr, "TAP_DataTime")
            If ds_Update.Tables("TAP_DataTime").Rows.Count = 0 Then
                ds_Update.Tables("TAP_DataTime").ImportRow(ds_.Tables("TAP_DataTime").Rows(0))
                ds_Update.Tables("TAP_DataTime").Rows(0).SetAdded()
                dr_Update = ds_Update.Tables("TAP_DataTime").Rows(0)
                dr_Update("PersonID") = Person_ID
                da_Update.UpdateNoTry(ds_Update, "TAP_DataTime")
            End If

            '---------------------------PRT_DataPay----------------
            Try
                ds_.Tables("PRT_DataPay").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "SELECT  *  FROM  PRT_DataPay    Where  PersonID=" & PersonID_ & " "
            da_.GetDataset(ds_, sqlStr, "PRT_DataPay")

            Try
                ds_Update.Tables("PRT_DataPay").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT  *  FROM  PRT_DataPay    Where  PersonID=" & Person_ID & " "
            da_Update.GetDataset(ds_Update, sqlStr, "PRT_DataPay")
            If ds_Update.Tables("PRT_DataPay").Rows.Count = 0 Then
                ds_Update.Tables("PRT_DataPay").ImportRow(ds_.Tables("PRT_DataPay").Rows(0))
                ds_Update.Tables("PRT_DataPay").Rows(0).SetAdded()
                dr_Update = ds_Update.Tables("PRT_DataPay").Rows(0)
                dr_Update("PersonID") = Person_ID
                da_Update.UpdateNoTry(ds_Update, "PRT_DataPay")
            End If

        Else

            ' Existing employee: the target PersonID is taken from the matched row, and the
            ' source's current data is then written over it.
            Person_ID = ds_Update.Tables("PNT_Person").Rows(0)("PersonID")

            Try
                ds_.Tables("PNT_Person").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT " & Str & "  FROM PNT_Person    Where personID = " & PersonID_
            da_.GetDataset(ds_, sqlStr, "PNT_Person")
            Dim dr_Update As DataRow = ds_Update.Tables("PNT_Person").Rows(0)
            For Each R_ As DataColumn In ds_Update.Tables("PNT_Person").Columns
                ' Besides the columns excluded from the select list, SSFID, PersonCardID,
                ' CompanyID and PersonID are kept. The link, the "_1" card and the target identity
                ' therefore survive every refresh.
                If Not R_.ColumnName.ToLower = "ssfid" AndAlso _
                                Not R_.ColumnName.ToLower = "personcardid" AndAlso _
                                        Not R_.ColumnName.ToLower = "companyid" AndAlso _
                                        Not R_.ColumnName.ToLower = "personid" AndAlso Not R_.ColumnName.ToLower = "zodiacyear" AndAlso _
                        Not R_.ColumnName.ToLower = "ddays" AndAlso _
                                Not R_.ColumnName.ToLower = "p_id" AndAlso Not R_.ColumnName.ToLower = "zodiac" Then
                    dr_Update(R_.ColumnName) = ds_.Tables("PNT_Person").Rows(0)(R_.ColumnName)
                End If
            Next
            da_Update.UpdateNoTry(ds_Update, "PNT_Person")
            '------------------------------
            Try
                ds_.Tables("PNT_PersonDetail").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "SELECT  *  FROM  PNT_PersonDetail    Where  PersonID=" & PersonID_ & " "
            da_.GetDataset(ds_, sqlStr, "PNT_PersonDetail")

            Try
                ds_Update.Tables("PNT_PersonDetail").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT  *  FROM  PNT_PersonDetail    Where  PersonID=" & Person_ID & " "
            da_Update.GetDataset(ds_Update, sqlStr, "PNT_PersonDetail")
            ' This branch expects the target to already have a row in each detail table, since
            ' Rows(0) of an empty table throws. Each copy keeps only PersonID and P_ID.
            dr_Update = ds_Update.Tables("PNT_PersonDetail").Rows(0)
            For Each R_ As DataColumn In ds_Update.Tables("PNT_PersonDetail").Columns
                If Not R_.ColumnName.ToLower = "personid" AndAlso Not R_.ColumnName.ToLower = "p_id" Then
                    dr_Update(R_.ColumnName) = ds_.Tables("PNT_PersonDetail").Rows(0)(R_.ColumnName)
                End If
            Next
            da_Update.UpdateNoTry(ds_Update, "PNT_PersonDetail")

            '------------------------------
            Try
                ds_.Tables("PNT_PersonOther").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "SELECT  *  FROM  PNT_PersonOther    Where  PersonID=" & PersonID_ & " "
            da_.GetDataset(ds_, sqlStr, "PNT_PersonOther")

            Try
                ds_Update.Tables("PNT_PersonOther").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT  *  FROM  PNT_PersonOther    Where  PersonID=" & Person_ID & " "
            da_Update.GetDataset(ds_Update, sqlStr, "PNT_PersonOther")
            dr_Update = ds_Update.Tables("PNT_PersonOther").Rows(0)
            For Each R_ As DataColumn In ds_Update.Tables("PNT_PersonOther").Columns
                If Not R_.ColumnName.ToLower = "personid" AndAlso Not R_.ColumnName.ToLower = "p_id" Then
                    dr_Update(R_.ColumnName) = ds_.Tables("PNT_PersonOther").Rows(0)(R_.ColumnName)
                End If
            Next
            da_Update.UpdateNoTry(ds_Update, "PNT_PersonOther")
            Try
                ds_.Tables("TAP_DataTime").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "SELECT  *  FROM  TAP_DataTime    Where  PersonID=" & PersonID_ & " "
            da_.GetDataset(ds_, sqlStr, "TAP_DataTime")

            Try
                ds_Update.Tables("TAP_DataTime").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT  *  FROM  TAP_DataTime    Where  PersonID=" & Person_ID & " "
            da_Update.GetDataset(ds_Update, sqlStr, "TAP_DataTime")
            dr_Update = ds_Update.Tables("TAP_DataTime").Rows(0)
            For Each R_ As DataColumn In ds_Update.Tables("TAP_DataTime").Columns
                If Not R_.ColumnName.ToLower = "personid" AndAlso Not R_.ColumnName.ToLower = "p_id" Then
                    dr_Update(R_.ColumnName) = ds_.Tables("TAP_DataTime").Rows(0)(R_.ColumnName)
                End If
            Next
            ' A refreshed time profile has ID_Shifttemplate set to 0. The create branch above
            ' copies the source's value instead.
            dr_Update("ID_Shifttemplate") = 0
            da_Update.UpdateNoTry(ds_Update, "TAP_DataTime")

            '-------------
            Try
                ds_.Tables("PRT_DataPay").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "SELECT  *  FROM  PRT_DataPay    Where  PersonID=" & PersonID_ & " "
            da_.GetDataset(ds_, sqlStr, "PRT_DataPay")

            Try
                ds_Update.Tables("PRT_DataPay").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT  *  FROM  PRT_DataPay    Where  PersonID=" & Person_ID & " "
            da_Update.GetDataset(ds_Update, sqlStr, "PRT_DataPay")
            dr_Update = ds_Update.Tables("PRT_DataPay").Rows(0)
            For Each R_ As DataColumn In ds_Update.Tables("PRT_DataPay").Columns
                If Not R_.ColumnName.ToLower = "personid" AndAlso Not R_.ColumnName.ToLower = "p_id" Then
                    dr_Update(R_.ColumnName) = ds_.Tables("PRT_DataPay").Rows(0)(R_.ColumnName)
                End If
            Next
            da_Update.UpdateNoTry(ds_Update, "PRT_DataPay")
        End If

    End Function

    ''' <summary>
    ''' All three date pickers start at now. The month list loaded by LoadTableMaster is bound to
    ''' mccMonth, whose Value supplies the month number in the period keys.
    ''' </summary>
    Private Sub frmCopyDataToNewCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccb_S1.Value = Now
        ccb_S2.Value = Now
        ccmYear.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
    End Sub

    ''' <summary>
    ''' Holds the TAM_Month list bound to mccMonth. It is initialised before Load runs, so the
    ''' binding finds it.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn)
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Opens frmsetSpecial modally with case_AddData set to 4.
        Dim frm As New frmsetSpecial
        frm.case_AddData = 4
        frm.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Opens frmSetTranFCompany modally. The company pair in TAM_ConfigProgramTime is reread on
        ' the next Button1 click.
        Dim frm As New frmSetTranFCompany
        frm.ShowDialog()
    End Sub
End Class
