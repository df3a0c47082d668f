' Sets up the display and lookup data of a day-by-day attendance grid. AddConditionalFormatting
' registers colour rules on gexTime so that second shifts, lateness, early leave, OT, allowances,
' edited rows, H and HD day types and cells backed by a separate time record stand out. LoadLang
' changes column captions, labels and menu texts to English, but only when Lang is "E".
' Load_DataSelect empties and refills seven tables in ds_Table, one employee list and six lookup
' tables, using SQL built from LoginTime strings. All three methods work on controls and tables
' named by string, so renaming a grid column or a dataset table means updating these names too.
Imports Janus.Windows.GridEX

Partial Public Class frmShowDatabyday
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the conditions one after another to the root table's FormatConditions. A condition with
    ''' no TargetColumn formats the whole row, and a condition with a TargetColumn formats only that
    ''' cell. A row can match several conditions at once.
    ''' </summary>
    Private Sub AddConditionalFormatting()
        Dim fc As GridEXFormatCondition
        ' Has no TargetColumn, so every row whose No_ofShift equals the integer 2 is painted red
        ' across all its cells.
        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("No_ofShift"), ConditionOperator.Equal, 2)
        fc.FormatStyle.BackColor = Color.FromArgb(255, 50, 50)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        ' The lateness and early-leave columns are compared as text with "0:0", so any other
        ' string counts as nonzero. For example, "0:15" paints the cell cyan, while "0:0" leaves
        ' it plain. A zero written in another form, such as "00:00", would not equal "0:0" and
        ' would also be painted.
        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("S_Late_TimeIn"), ConditionOperator.NotEqual, "0:0")
        fc.TargetColumn = Me.gexTime.RootTable.Columns("S_Late_TimeIn")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 255, 255)
        Me.gexTime.RootTable.FormatConditions.Add(fc)
        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("S_Beforce_TimeOut_Break"), ConditionOperator.NotEqual, "0:0")
        fc.TargetColumn = Me.gexTime.RootTable.Columns("S_Beforce_TimeOut_Break")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 255, 255)
        Me.gexTime.RootTable.FormatConditions.Add(fc)
        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("S_Late_TimeIn_Break"), ConditionOperator.NotEqual, "0:0")
        fc.TargetColumn = Me.gexTime.RootTable.Columns("S_Late_TimeIn_Break")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 255, 255)
        Me.gexTime.RootTable.FormatConditions.Add(fc)
        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("S_Beforce_TimeOut"), ConditionOperator.NotEqual, "0:0")
        fc.TargetColumn = Me.gexTime.RootTable.Columns("S_Beforce_TimeOut")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 255, 255)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        ' OT
        '-------------------------------------------------
        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("S_OTH1"), ConditionOperator.NotEqual, "0:0")
        ' The six overtime columns, S_OTH1 to S_OTH6, use the same "0:0" text test as the lateness
        ' columns but are painted green. Each condition targets its own column, so only the cells
        ' holding overtime are coloured.
        fc.TargetColumn = Me.gexTime.RootTable.Columns("S_OTH1")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("S_OTH2"), ConditionOperator.NotEqual, "0:0")
        fc.TargetColumn = Me.gexTime.RootTable.Columns("S_OTH2")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("S_OTH3"), ConditionOperator.NotEqual, "0:0")
        fc.TargetColumn = Me.gexTime.RootTable.Columns("S_OTH3")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("S_OTH4"), ConditionOperator.NotEqual, "0:0")
        fc.TargetColumn = Me.gexTime.RootTable.Columns("S_OTH4")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        Me.gexTime.RootTable.FormatConditions.Add(fc)


        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("S_OTH5"), ConditionOperator.NotEqual, "0:0")
        fc.TargetColumn = Me.gexTime.RootTable.Columns("S_OTH5")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("S_OTH6"), ConditionOperator.NotEqual, "0:0")
        fc.TargetColumn = Me.gexTime.RootTable.Columns("S_OTH6")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        'Allw
        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("Day_Wages"), ConditionOperator.NotEqual, 0)
        ' The allowance and special columns are compared with the number 0 instead of the "0:0"
        ' string, so these conditions expect numeric values. Any nonzero amount, for example 120,
        ' paints that cell purple.
        fc.TargetColumn = Me.gexTime.RootTable.Columns("Day_Wages")
        fc.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("Day_WagesOT"), ConditionOperator.NotEqual, 0)
        fc.TargetColumn = Me.gexTime.RootTable.Columns("Day_WagesOT")
        fc.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("Day_WagesOverOT"), ConditionOperator.NotEqual, 0)
        fc.TargetColumn = Me.gexTime.RootTable.Columns("Day_WagesOverOT")
        fc.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("Day_Food"), ConditionOperator.NotEqual, 0)
        fc.TargetColumn = Me.gexTime.RootTable.Columns("Day_Food")
        fc.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("Day_FoodOT"), ConditionOperator.NotEqual, 0)
        fc.TargetColumn = Me.gexTime.RootTable.Columns("Day_FoodOT")
        fc.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        Me.gexTime.RootTable.FormatConditions.Add(fc)
        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("Day_FoodOverOT"), ConditionOperator.NotEqual, 0)
        fc.TargetColumn = Me.gexTime.RootTable.Columns("Day_FoodOverOT")
        fc.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        Me.gexTime.RootTable.FormatConditions.Add(fc)


        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("Day_Special"), ConditionOperator.NotEqual, 0)
        fc.TargetColumn = Me.gexTime.RootTable.Columns("Day_Special")
        fc.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("Special1"), ConditionOperator.NotEqual, 0)
        fc.TargetColumn = Me.gexTime.RootTable.Columns("Special1")
        fc.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("Special2"), ConditionOperator.NotEqual, 0)
        fc.TargetColumn = Me.gexTime.RootTable.Columns("Special2")
        fc.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("Special3"), ConditionOperator.NotEqual, 0)
        fc.TargetColumn = Me.gexTime.RootTable.Columns("Special3")
        fc.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("Special4"), ConditionOperator.NotEqual, 0)
        fc.TargetColumn = Me.gexTime.RootTable.Columns("Special4")
        fc.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        ' Has no TargetColumn, so a row whose Ck_EditRecord is True is painted cyan across the
        ' whole row.
        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("Ck_EditRecord"), ConditionOperator.Equal, True)
        fc.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        ' One condition compares a single value, so each day-type code gets its own Equal
        ' condition and its own grey whole-row style. The loop bound 1 matches the two entries in
        ' sTmp, so adding a code means raising the bound as well.
        Dim sTmp() As String = {"H", "HD"}
        For i As Integer = 0 To 1
            fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("TypeOT"), ConditionOperator.Equal, sTmp(i))
            fc.FormatStyle.BackColor = Color.FromArgb(124, 124, 124)
            Me.gexTime.RootTable.FormatConditions.Add(fc)
        Next
        ' Here the tested column and the painted column differ. A nonzero TimeInsID colours the
        ' TimeIN cell, while the ID column itself stays plain. The next three conditions pair the
        ' other ID columns with their times in the same way: TimeoutsID with TimeOut, TimeBInsID
        ' with TimeIn_Break and TimeBoutsID with TimeOut_Break.
        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("TimeInsID"), ConditionOperator.NotEqual, 0)
        fc.TargetColumn = Me.gexTime.RootTable.Columns("TimeIN")
        fc.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("TimeoutsID"), ConditionOperator.NotEqual, 0)
        fc.TargetColumn = Me.gexTime.RootTable.Columns("TimeOut")
        fc.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("TimeBInsID"), ConditionOperator.NotEqual, 0)
        fc.TargetColumn = Me.gexTime.RootTable.Columns("TimeIn_Break")
        fc.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
        Me.gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(Me.gexTime.RootTable.Columns("TimeBoutsID"), ConditionOperator.NotEqual, 0)
        fc.TargetColumn = Me.gexTime.RootTable.Columns("TimeOut_Break")
        fc.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
        Me.gexTime.RootTable.FormatConditions.Add(fc)
    End Sub
    ''' <summary>
    ''' Does nothing unless Lang is "E", so in any other case the captions and texts stay as they
    ''' were set elsewhere. Each LoadLabel call comes before the LoginTime reads that follow it. The
    ''' first call is given the name "frmAfterProcessDay", and the second is given this form's name
    ''' just before the Ck_Label lookups, so keep that order when moving lines.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel("frmAfterProcessDay")
            gexTime.Tables(0).Columns("WorkDay").Caption = "Date"
            ' The six Cmb caption texts come from LoginTime properties rather than literals, so
            ' their wording is controlled outside this method.
            gexTime.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1E
            gexTime.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2E
            gexTime.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3E
            gexTime.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4E
            gexTime.Tables(0).Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5E
            gexTime.Tables(0).Columns("Cmb6NameT").Caption = LoginTime.L_Cmb6E

            gexTime.Tables(0).Columns("PersonCode").Caption = "Emp.No"
            gexTime.Tables(0).Columns("NName").Caption = "Name"
            gexTime.Tables(0).Columns("LnameT").Caption = "Surname"
            gexTime.Tables(0).Columns("No_ofShift").Caption = "No."
            gexTime.Tables(0).Columns("ShiftCode").Caption = "Shift Code"
            gexTime.Tables(0).Columns("TimeIN").Caption = "Time IN"
            gexTime.Tables(0).Columns("TimeOut_Break").Caption = "Timebreak-Out"
            gexTime.Tables(0).Columns("TimeIn_Break").Caption = "Timebreak-In"
            gexTime.Tables(0).Columns("Timeout").Caption = "Time Out"
            gexTime.Tables(0).Columns("S_Late_TimeIn").Caption = "Late"
            gexTime.Tables(0).Columns("S_Beforce_TimeOut_Break").Caption = "Early-break"
            gexTime.Tables(0).Columns("S_Late_TimeIn_Break").Caption = "Late-break"
            gexTime.Tables(0).Columns("S_Beforce_TimeOut").Caption = "Early"
            gexTime.Tables(0).Columns("C_DayABS_S").Caption = "Absent"
            gexTime.Tables(0).Columns("C_DayInc_S").Caption = "WorkDay"
            gexTime.Tables(0).Columns("S_OTH6").Caption = "OT6"
            gexTime.Tables(0).Columns("OTH6B").Caption = "OT-Baht"
            gexTime.Tables(0).Columns("OTHB").Caption = "OT-Baht"
            gexTime.Tables(0).Columns("Day_Wages").Caption = "Shift Allw."
            gexTime.Tables(0).Columns("Day_WagesOT").Caption = "Shift OT Allw."
            gexTime.Tables(0).Columns("Day_WagesOverOT").Caption = "Shift Over OT Allw."
            gexTime.Tables(0).Columns("Day_Food").Caption = "Food Allw."
            gexTime.Tables(0).Columns("Day_FoodOT").Caption = "Food OT Allw."
            gexTime.Tables(0).Columns("Day_FoodOverOT").Caption = "Food Over OT Allw."
            gexTime.Tables(0).Columns("Day_Memo").Caption = "Note"
            LoginTime.LoadLabel(Me.Name)
            ' Ck_Label is called with this form's name and the indexes 1 to 4, and the results
            ' fill two labels and two buttons in that order.
            Label9.Text = LoginTime.Ck_Label(Me.Name, 1)
            Label10.Text = LoginTime.Ck_Label(Me.Name, 2)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 3)
            Button3.Text = LoginTime.Ck_Label(Me.Name, 4)
            ' Several captions in this block are taken from TMsg members instead of English
            ' literals.
            gexTime.Tables(0).Columns("Day_Special").Caption = TMsg.เงินพิเศษเกินโอที
            gexTime.Tables(0).Columns("Special1").Caption = "Special"
            gexTime.Tables(0).Columns("CkpayOT").Caption = TMsg.จ่ายโอที
            gexTime.Tables(0).Columns("UserObmevik").Caption = TMsg.ผู้ประมวล
            gexTime.Tables(0).Columns("TypeOT").Caption = TMsg.ชนิดวัน
            gexTime.Tables(0).Columns("PositionNameT").Caption = "Position"
            gexTime.Tables(0).Columns("TLeaveI").Caption = "Leave"
            gexTime.Tables(0).Columns("TLeaveD").Caption = "Leave Without pay"
            gexTime.Tables(0).Columns("STin_OUT").Caption = "In/Out"
            ' The menu items, buttons and check box are renamed here as well, so LoadLang covers
            ' more than the grid's column captions.
            MenuItem13.Text = "Add Time"
            MenuItem15.Text = "Regular OT asking"
            MenuItem18.Text = "Spical OT asking"
            MenuItem16.Text = "Print Table"
            MenuItem1.Text = "Record for Leave"
            MenuItem5.Text = "Individual shiftwork setting"
            MenuItem12.Text = "Save Preview Config"
            MenuItem19.Text = "Delete Privew Config"
            MenuItem3.Text = "Preview Config"
            Button5.Text = "Preview"
            Button4.Text = "Cancel"
            CheckBox10.Text = "Show employee resigned "
            Button6.Text = "Delete"
            G1.Text = ""
            ' gexLoanDetail uses generic column keys, Column1 to Column5, and only these captions
            ' give them meaning. Column2 is set last and receives "and/or".
            gexLoanDetail.Tables(0).Columns("Column1").Caption = "Condition"
            gexLoanDetail.Tables(0).Columns("Column3").Caption = "Case"
            gexLoanDetail.Tables(0).Columns("Column4").Caption = "From"
            gexLoanDetail.Tables(0).Columns("Column5").Caption = "to"
            gexLoanDetail.Tables(0).Columns("Column2").Caption = "and/or"
        End If
    End Sub

    ''' <summary>
    ''' Runs the same two steps for each table: first it clears the table, then it refills the table
    ''' through da_Table.GetDataset. DataTableCollection returns Nothing for a table name it does
    ''' not have, so on the first call Clear throws. The empty Catch ignores that error and the fill
    ''' goes ahead.
    ''' </summary>
    Private Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception

        End Try
        ' The query is the select clause followed by LoginTime.sqlForm, then the LoginTime.L_Wh
        ' filter, then the ordering. The leading spaces in "  Order by" keep that clause apart
        ' from the end of the filter text.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & _
                                          LoginTime.sqlForm & _
                                          LoginTime.L_Wh & _
                                          "  Order by PNT_Person.PersonCode"

        ' Fills the "Rdb_IDEmp" table with PersonID and PersonCode pairs, sorted by PersonCode.
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception

        End Try
        ' Each of the lookup queries, CM1 to CM6, gets the same L_Wh suffix as the employee query,
        ' so one filter applies to all seven tables.
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)

        Try
            ds_Table.Tables("CM2").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
        Catch ex As Exception

        End Try
        ' sqlStr is not declared in this method and is overwritten at every step, so after the
        ' method returns it holds the CM6 query.
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

    End Sub

End Class
