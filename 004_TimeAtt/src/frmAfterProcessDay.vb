' Sets up the gexTime Janus grid for a view of processed day records, chiefly by attaching
' conditional formats and, for some processing types, extra columns. AddConditionalFormatting
' first adds a fixed set of row-wide and single-cell format conditions on time, wage, edit-flag,
' OT-type, record-ID and leave columns. It then branches on M_Declared.LoginTime.TypeProcess to
' add type-specific columns, captions and conditions. Each condition looks its column up by key
' when it is constructed, so a column must exist before any condition that names it is built.
' Optional columns go through a probe-and-catch guard, which leaves a column that already exists
' untouched.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports System.Threading

Partial Public Class frmAfterProcessDay
    Inherits System.Windows.Forms.Form

#Region " Cond Condfrom"
    ''' <summary>
    ''' Appends format conditions to gexTime.RootTable.FormatConditions and never removes any, so
    ''' every call adds another copy of the whole set. It reads the grid's current columns and the
    ''' login's TypeProcess and Name_Special4 to Name_Special10 values. For some types it also adds
    ''' grid columns, renames captions and shows MenuItem48.
    ''' </summary>
    Private Sub AddConditionalFormatting()
        ' One variable is reused for every condition. Each block assigns a New instance before
        ' setting its style, so conditions already added are not changed by later blocks. A style
        ' line moved below the next New would land on the wrong condition.
        Dim FormatCondLess As Janus.Windows.GridEX.GridEXFormatCondition
        ''Condition with no target column.

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("No_ofShift"), ConditionOperator.Equal, 2)
        ' With no TargetColumn set, this style covers the whole row, so any row whose No_ofShift
        ' equals 2 gets a strong red background (255, 50, 50).
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(255, 50, 50)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)


        ' A row with ckMoveOTTDK True gets a yellow row background (255, 255, 50) here, and red
        ' struck-out text from the next block. These are two separate conditions on the same
        ' column, and both cover the whole row.
        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("ckMoveOTTDK"), ConditionOperator.Equal, True)
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(255, 255, 50)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        ' This second ckMoveOTTDK condition sets only the font and text colour, so it adds to the
        ' yellow background rather than replacing it.
        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("ckMoveOTTDK"), ConditionOperator.Equal, True)
        FormatCondLess.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
        FormatCondLess.FormatStyle.ForeColor = Color.Red
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        'Condition For Backgroup Color
        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_Late_TimeIn"), ConditionOperator.NotEqual, "0:0")
        ' The comparison value is the string "0:0", so these time columns are matched as text. A
        ' cell holding "0:0" stays plain, while "0:15" or "1:0" gets the near-cyan background (10,
        ' 255, 255). TargetColumn limits the style to that one cell. A zero written another way,
        ' such as "00:00", is not equal to "0:0" and would be coloured.
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("S_Late_TimeIn")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(10, 255, 255)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        'S_Late_TimeIn_Cut
        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_Late_TimeIn_Cut"), ConditionOperator.NotEqual, "0:0")
        ' The cut variant of the late-in column uses the same "0:0" text test and the same colour
        ' as S_Late_TimeIn, on its own cell.
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("S_Late_TimeIn_Cut")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(10, 255, 255)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)


        ' The break early-out and break late-in columns repeat the same text test and near-cyan
        ' colour, each on its own cell.
        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_Beforce_TimeOut_Break"), ConditionOperator.NotEqual, "0:0")
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("S_Beforce_TimeOut_Break")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(10, 255, 255)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)


        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_Late_TimeIn_Break"), ConditionOperator.NotEqual, "0:0")
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("S_Late_TimeIn_Break")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(10, 255, 255)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_Beforce_TimeOut"), ConditionOperator.NotEqual, "0:0")
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("S_Beforce_TimeOut")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(10, 255, 255)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        ' The cut variant of the early-out column gets a magenta background (255, 10, 255) with
        ' red text. The other late and early columns use near-cyan instead.
        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_Beforce_TimeOut_cut"), ConditionOperator.NotEqual, "0:0")
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("S_Beforce_TimeOut_Cut")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(255, 10, 255)
        FormatCondLess.FormatStyle.ForeColor = Color.Red
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        '------------------สายย---------------
        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_OTH1"), ConditionOperator.NotEqual, "0:0")
        ' S_OTH1 to S_OTH6 each get the same green background (10, 192, 128) on their own cell
        ' whenever their text differs from "0:0".
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("S_OTH1")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_OTH2"), ConditionOperator.NotEqual, "0:0")
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("S_OTH2")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)

        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_OTH3"), ConditionOperator.NotEqual, "0:0")
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("S_OTH3")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)


        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_OTH4"), ConditionOperator.NotEqual, "0:0")
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("S_OTH4")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_OTH5"), ConditionOperator.NotEqual, "0:0")
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("S_OTH5")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)
        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_OTH6"), ConditionOperator.NotEqual, "0:0")
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("S_OTH6")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)
        '------------------สายย---------------

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Day_Wages"), ConditionOperator.NotEqual, 0)
        ' From here the test switches from text to the number 0. Day_Wages, the OT and over-OT
        ' wage columns, the food columns, Day_Special and Special1 to Special4 each colour only
        ' their own cell violet-blue (100, 10, 250) when the value is not 0.
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("Day_Wages")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Day_WagesOT"), ConditionOperator.NotEqual, 0)
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("Day_WagesOT")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Day_WagesOverOT"), ConditionOperator.NotEqual, 0)
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("Day_WagesOverOT")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Day_Food"), ConditionOperator.NotEqual, 0)
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("Day_Food")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Day_FoodOT"), ConditionOperator.NotEqual, 0)
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("Day_FoodOT")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Day_FoodOverOT"), ConditionOperator.NotEqual, 0)
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("Day_FoodOverOT")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Day_Special"), ConditionOperator.NotEqual, 0)
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("Day_Special")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)


        ' Special1 is renamed further down for TypeProcess 215, but it keeps its key, so this
        ' condition still applies under the new caption.
        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Special1"), ConditionOperator.NotEqual, 0)
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("Special1")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)


        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Special2"), ConditionOperator.NotEqual, 0)
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("Special2")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)


        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Special3"), ConditionOperator.NotEqual, 0)
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("Special3")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Special4"), ConditionOperator.NotEqual, 0)
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("Special4")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)
        '-------------------------------

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Ck_EditRecord"), ConditionOperator.Equal, True)
        ' No TargetColumn is set, so a row with Ck_EditRecord True is coloured near-cyan (5, 255,
        ' 255) across the whole row.
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        ' TypeOT is matched exactly against literal codes. "H" gives a grey row (124, 124, 124),
        ' while "HD" and the Thai code two blocks down share dark green (16, 121, 4). Any other
        ' value, including one of these codes with padding spaces, leaves the row unformatted by
        ' these three conditions.
        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("TypeOT"), ConditionOperator.Equal, "H")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(124, 124, 124)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("TypeOT"), ConditionOperator.Equal, "HD")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(16, 121, 4)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("TypeOT"), ConditionOperator.Equal, "น")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(16, 121, 4)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        ' Here the tested column and the coloured column differ. A non-zero TimeInsID colours the
        ' TimeIN cell, and a zero ID leaves it plain. The next three blocks pair TimeoutsID with
        ' TimeOut, TimeBInsID with TimeIn_Break and TimeBoutsID with TimeOut_Break in the same
        ' way.
        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("TimeInsID"), ConditionOperator.NotEqual, 0)
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("TimeIN")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("TimeoutsID"), ConditionOperator.NotEqual, 0)
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("TimeOut")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        ' The break-time pairs follow the same rule: the ID column is tested and only the matching
        ' break time cell is coloured.
        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("TimeBInsID"), ConditionOperator.NotEqual, 0)
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("TimeIn_Break")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("TimeBoutsID"), ConditionOperator.NotEqual, 0)
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("TimeOut_Break")
        FormatCondLess.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        '------------------------
        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_Late_TimeIn"), ConditionOperator.NotEqual, "0:0")
        ' These four conditions add red text on top of the backgrounds set above. A late check-in
        ' turns both TimeIn and S_Late_TimeIn red, and an early check-out does the same for
        ' TimeOut and S_Beforce_TimeOut. They use the same "0:0" text test as before.
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("TimeIn")
        FormatCondLess.FormatStyle.ForeColor = Color.Red
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_Beforce_TimeOut"), ConditionOperator.NotEqual, "0:0")
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("TimeOut")
        FormatCondLess.FormatStyle.ForeColor = Color.Red
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        ' S_Late_TimeIn already has a near-cyan background condition above; this one adds red text
        ' to it, so a late cell shows red on near-cyan.
        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_Late_TimeIn"), ConditionOperator.NotEqual, "0:0")
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("S_Late_TimeIn")
        FormatCondLess.FormatStyle.ForeColor = Color.Red
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("S_Beforce_TimeOut"), ConditionOperator.NotEqual, "0:0")
        FormatCondLess.TargetColumn = gexTime.RootTable.Columns("S_Beforce_TimeOut")
        FormatCondLess.FormatStyle.ForeColor = Color.Red
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)
        '-----------------
        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("TLeaveD"), ConditionOperator.NotEqual, "")
        ' A non-empty TLeaveD or TLeaveI marks the whole row yellow. The test is against the empty
        ' string, so a value made only of spaces still counts as non-empty.
        FormatCondLess.FormatStyle.BackColor = Color.Yellow
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("TLeaveI"), ConditionOperator.NotEqual, "")
        FormatCondLess.FormatStyle.BackColor = Color.Yellow
        gexTime.RootTable.FormatConditions.Add(FormatCondLess)

        ' The branches below are separate If blocks followed by a Select Case, and each one
        ' compares TypeProcess independently on every call.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then

            ' ADD_Raldavan runs before the tmp_1 to tmp_6 conditions are built, and those
            ' conditions look the columns up by key at that moment.
            ADD_Raldavan()


            ' For this type, a tmp_1 to tmp_6 cell equal to the string "0" gets white text in that
            ' cell only, and each of the six blocks targets its own column.
            FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("tmp_1"), ConditionOperator.Equal, "0")
            FormatCondLess.TargetColumn = gexTime.RootTable.Columns("tmp_1")
            FormatCondLess.FormatStyle.ForeColor = Color.White
            gexTime.RootTable.FormatConditions.Add(FormatCondLess)

            FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("tmp_2"), ConditionOperator.Equal, "0")
            FormatCondLess.TargetColumn = gexTime.RootTable.Columns("tmp_2")
            FormatCondLess.FormatStyle.ForeColor = Color.White
            gexTime.RootTable.FormatConditions.Add(FormatCondLess)

            FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("tmp_3"), ConditionOperator.Equal, "0")
            FormatCondLess.TargetColumn = gexTime.RootTable.Columns("tmp_3")
            FormatCondLess.FormatStyle.ForeColor = Color.White
            gexTime.RootTable.FormatConditions.Add(FormatCondLess)

            FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("tmp_4"), ConditionOperator.Equal, "0")
            FormatCondLess.TargetColumn = gexTime.RootTable.Columns("tmp_4")
            FormatCondLess.FormatStyle.ForeColor = Color.White
            gexTime.RootTable.FormatConditions.Add(FormatCondLess)

            FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("tmp_5"), ConditionOperator.Equal, "0")
            FormatCondLess.TargetColumn = gexTime.RootTable.Columns("tmp_5")
            FormatCondLess.FormatStyle.ForeColor = Color.White
            gexTime.RootTable.FormatConditions.Add(FormatCondLess)

            FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("tmp_6"), ConditionOperator.Equal, "0")
            FormatCondLess.TargetColumn = gexTime.RootTable.Columns("tmp_6")
            FormatCondLess.FormatStyle.ForeColor = Color.White
            gexTime.RootTable.FormatConditions.Add(FormatCondLess)


        End If
        '------------------------------------
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            ' Rows whose ShiftCode is exactly "ERR" are struck out in red across the whole row.
            FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("ShiftCode"), ConditionOperator.Equal, "ERR")
            FormatCondLess.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
            FormatCondLess.FormatStyle.ForeColor = Color.Red
            gexTime.RootTable.FormatConditions.Add(FormatCondLess)
        End If
        '---------------------------------
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            ' For this type, tmp_1 to tmp_3 and the two Machine break columns are added with a
            ' plain Columns.Add and no existence probe. All five are read-only (NoEdit), 60 wide
            ' and cyan.
            gexTime.Tables(0).Columns.Add("tmp_1")
            gexTime.Tables(0).Columns("tmp_1").Caption = "1.5(2)"
            ' The key is tmp_1 but the bound field is tmp_1T, and the same holds for tmp_2T and
            ' tmp_3T below. The data source therefore has to supply the T-suffixed fields, while
            ' conditions and other code refer to the columns by their tmp_ keys.
            gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1T"
            gexTime.Tables(0).Columns("tmp_1").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("tmp_1").Width = 60
            gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.Cyan


            gexTime.Tables(0).Columns.Add("tmp_2")
            gexTime.Tables(0).Columns("tmp_2").Caption = "1.5(>2)"
            gexTime.Tables(0).Columns("tmp_2").DataMember = "tmp_2T"
            gexTime.Tables(0).Columns("tmp_2").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("tmp_2").Width = 60
            gexTime.Tables(0).Columns("tmp_2").CellStyle.BackColor = Color.Cyan

            gexTime.Tables(0).Columns.Add("tmp_3")
            gexTime.Tables(0).Columns("tmp_3").Caption = "1.5(>4)"
            gexTime.Tables(0).Columns("tmp_3").DataMember = "tmp_3T"
            gexTime.Tables(0).Columns("tmp_3").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("tmp_3").Width = 60
            gexTime.Tables(0).Columns("tmp_3").CellStyle.BackColor = Color.Cyan

            ' Machine_OutBreak and Machine_inBreak use their own keys as DataMember, so they bind
            ' to fields with the same names. Only their captions differ from the key.
            gexTime.Tables(0).Columns.Add("Machine_OutBreak")
            gexTime.Tables(0).Columns("Machine_OutBreak").Caption = " TimeIN"
            gexTime.Tables(0).Columns("Machine_OutBreak").DataMember = "Machine_OutBreak"
            gexTime.Tables(0).Columns("Machine_OutBreak").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("Machine_OutBreak").Width = 60
            gexTime.Tables(0).Columns("Machine_OutBreak").CellStyle.BackColor = Color.Cyan

            gexTime.Tables(0).Columns.Add("Machine_inBreak")
            gexTime.Tables(0).Columns("Machine_inBreak").Caption = "Timeout"
            gexTime.Tables(0).Columns("Machine_inBreak").DataMember = "Machine_inBreak"
            gexTime.Tables(0).Columns("Machine_inBreak").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("Machine_inBreak").Width = 60
            gexTime.Tables(0).Columns("Machine_inBreak").CellStyle.BackColor = Color.Cyan

            ' MenuItem48 gets a Thai caption and is shown for this type. The 215 branch also shows
            ' it but leaves its text as it already is.
            MenuItem48.Text = "ข้อมูลรถรับส่งพนักงาน"
            MenuItem48.Visible = True
            Try
                ' This is the probe. Looking up a key that is not in the collection and reading
                ' .Key raises an exception, and the Catch then adds and styles the column. When
                ' the column exists, the empty If does nothing. The same guard is used for every
                ' remaining column in this branch and in the 239, 341, 365 and P24 branches, so a
                ' column that is already present keeps its own settings.
                If gexTime.Tables(0).Columns("Unfinish_Work").Key <> "Unfinish_Work" Then

                End If
            Catch ex As Exception
                ' Unfinish_Work is shown 200 wide on white with a Thai caption. The P24 branch
                ' uses the same key with a different caption.
                gexTime.Tables(0).Columns.Add("Unfinish_Work")
                gexTime.Tables(0).Columns("Unfinish_Work").Caption = "รถรับส่ง"
                gexTime.Tables(0).Columns("Unfinish_Work").DataMember = "Unfinish_Work"
                gexTime.Tables(0).Columns("Unfinish_Work").EditType = EditType.NoEdit

                gexTime.Tables(0).Columns("Unfinish_Work").Width = 200
                gexTime.Tables(0).Columns("Unfinish_Work").CellStyle.BackColor = Color.White
            End Try
            Try
                If gexTime.Tables(0).Columns("ShiftInDay_TimeIN").Key <> "ShiftInDay_TimeIN" Then

                End If
            Catch ex As Exception
                ' The ShiftInDay time columns use the format dd/MM/yy HH:mm: a two-digit day,
                ' month and year, followed by 24-hour hours and minutes.
                gexTime.Tables(0).Columns.Add("ShiftInDay_TimeIN")
                gexTime.Tables(0).Columns("ShiftInDay_TimeIN").Caption = "เวลา (ถึงโรงงาน)"
                gexTime.Tables(0).Columns("ShiftInDay_TimeIN").DataMember = "ShiftInDay_TimeIN"
                gexTime.Tables(0).Columns("ShiftInDay_TimeIN").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("ShiftInDay_TimeIN").Width = 100
                gexTime.Tables(0).Columns("ShiftInDay_TimeIN").FormatString = "dd/MM/yy HH:mm"
                gexTime.Tables(0).Columns("ShiftInDay_TimeIN").CellStyle.BackColor = Color.Linen
            End Try
            Try
                If gexTime.Tables(0).Columns("tmp_5").Key <> "tmp_5" Then

                End If
            Catch ex As Exception
                ' tmp_5 and tmp_6 are each added right after a ShiftInDay time column. Unlike
                ' tmp_1 to tmp_3 above, they bind to fields named exactly like their keys.
                gexTime.Tables(0).Columns.Add("tmp_5")
                gexTime.Tables(0).Columns("tmp_5").Caption = "เงิน (ถึงโรงงาน)"
                gexTime.Tables(0).Columns("tmp_5").DataMember = "tmp_5"
                gexTime.Tables(0).Columns("tmp_5").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("tmp_5").Width = 80
                gexTime.Tables(0).Columns("tmp_5").CellStyle.BackColor = Color.White
            End Try
            Try
                If gexTime.Tables(0).Columns("ShiftInDay_TimeOut").Key <> "ShiftInDay_TimeOut" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("ShiftInDay_TimeOut")
                gexTime.Tables(0).Columns("ShiftInDay_TimeOut").Caption = "เวลา (ขึ้นรถปกติ)"
                gexTime.Tables(0).Columns("ShiftInDay_TimeOut").DataMember = "ShiftInDay_TimeOut"
                gexTime.Tables(0).Columns("ShiftInDay_TimeOut").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("ShiftInDay_TimeOut").Width = 100
                gexTime.Tables(0).Columns("ShiftInDay_TimeOut").FormatString = "dd/MM/yy HH:mm"
                gexTime.Tables(0).Columns("ShiftInDay_TimeOut").CellStyle.BackColor = Color.Linen
            End Try
            Try
                If gexTime.Tables(0).Columns("tmp_6").Key <> "tmp_6" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("tmp_6")
                gexTime.Tables(0).Columns("tmp_6").Caption = "เงิน (ขึ้นรถปกติ)"
                gexTime.Tables(0).Columns("tmp_6").DataMember = "tmp_6"
                gexTime.Tables(0).Columns("tmp_6").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("tmp_6").Width = 80
                gexTime.Tables(0).Columns("tmp_6").CellStyle.BackColor = Color.White

            End Try

            Try
                ' TimeOut_BreakOT and tmp_7 form a third time-and-value pair after the two above,
                ' using the same date format on the time column.
                If gexTime.Tables(0).Columns("TimeOut_BreakOT").Key <> "TimeOut_BreakOT" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("TimeOut_BreakOT")
                gexTime.Tables(0).Columns("TimeOut_BreakOT").Caption = "เวลา (ขึ้นรถโอที)"
                gexTime.Tables(0).Columns("TimeOut_BreakOT").DataMember = "TimeOut_BreakOT"
                gexTime.Tables(0).Columns("TimeOut_BreakOT").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("TimeOut_BreakOT").Width = 100
                gexTime.Tables(0).Columns("TimeOut_BreakOT").FormatString = "dd/MM/yy HH:mm"
                gexTime.Tables(0).Columns("TimeOut_BreakOT").CellStyle.BackColor = Color.Linen
            End Try
            Try
                If gexTime.Tables(0).Columns("tmp_7").Key <> "tmp_7" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("tmp_7")
                gexTime.Tables(0).Columns("tmp_7").Caption = "เงิน (ขึ้นรถโอที)"
                gexTime.Tables(0).Columns("tmp_7").DataMember = "tmp_7"
                ' tmp_7 is the only column in this branch given EditType.TextBox, so its cells can
                ' be typed into while the others stay read-only.
                gexTime.Tables(0).Columns("tmp_7").EditType = EditType.TextBox
                gexTime.Tables(0).Columns("tmp_7").Width = 80
                gexTime.Tables(0).Columns("tmp_7").CellStyle.BackColor = Color.White

            End Try
            ' This condition is built after the guarded block so that tmp_7 is found by key. When
            ' Ck_EditRecord is True, the tmp_7 cell gets the near-cyan background, on top of the
            ' row-wide Ck_EditRecord condition added earlier.
            FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Ck_EditRecord"), ConditionOperator.Equal, True)
            FormatCondLess.TargetColumn = gexTime.RootTable.Columns("tmp_7")
            FormatCondLess.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
            gexTime.RootTable.FormatConditions.Add(FormatCondLess)
        End If

        ' For TypeProcess 215, each of Name_Special4 to Name_Special10 that is not blank after
        ' Trim adds one column, in fixed pairs from Name_Special4 with tmp_1 up to Name_Special10
        ' with tmp_7. Trim is called on each name directly, so none of them may be Nothing.
        If M_Declared.LoginTime.TypeProcess = 215 Then


            ' sqlStr, a member declared outside this method, is reused to hold the column key, so
            ' after this branch it holds "tmp_8". For example, with Name_Special4 "Bonus" and
            ' Name_Special5 "   ", tmp_1 appears captioned "Bonus" and tmp_2 is not added.
            ' Name_Special6 still maps to tmp_3, because keys are tied to position rather than
            ' renumbered.
            If M_Declared.LoginTime.Name_Special4.Trim <> "" Then
                sqlStr = "tmp_1"
                gexTime.Tables(0).Columns.Add(sqlStr)
                ' The caption is the untrimmed name, so leading or trailing spaces in the setting
                ' appear in the header.
                gexTime.Tables(0).Columns(sqlStr).Caption = M_Declared.LoginTime.Name_Special4
                gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
                gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
                gexTime.Tables(0).Columns(sqlStr).Width = 60
                gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.Cyan

            End If
            '----------------------------------------------------
            If M_Declared.LoginTime.Name_Special5.Trim <> "" Then
                sqlStr = "tmp_2"
                gexTime.Tables(0).Columns.Add(sqlStr)
                gexTime.Tables(0).Columns(sqlStr).Caption = M_Declared.LoginTime.Name_Special5
                gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
                gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
                gexTime.Tables(0).Columns(sqlStr).Width = 60
                gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.Cyan

            End If
            '----------------------------------------------------
            If M_Declared.LoginTime.Name_Special6.Trim <> "" Then
                sqlStr = "tmp_3"
                gexTime.Tables(0).Columns.Add(sqlStr)
                gexTime.Tables(0).Columns(sqlStr).Caption = M_Declared.LoginTime.Name_Special6
                gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
                gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
                gexTime.Tables(0).Columns(sqlStr).Width = 60
                gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.Cyan

            End If
            '----------------------------------------------------
            If M_Declared.LoginTime.Name_Special7.Trim <> "" Then
                sqlStr = "tmp_4"
                gexTime.Tables(0).Columns.Add(sqlStr)
                gexTime.Tables(0).Columns(sqlStr).Caption = M_Declared.LoginTime.Name_Special7
                gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
                gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
                gexTime.Tables(0).Columns(sqlStr).Width = 60
                gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.Cyan

            End If
            '----------------------------------------------------
            If M_Declared.LoginTime.Name_Special8.Trim <> "" Then
                sqlStr = "tmp_5"
                gexTime.Tables(0).Columns.Add(sqlStr)
                gexTime.Tables(0).Columns(sqlStr).Caption = M_Declared.LoginTime.Name_Special8
                gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
                gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
                gexTime.Tables(0).Columns(sqlStr).Width = 60
                gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.Cyan

            End If
            '----------------------------------------------------
            If M_Declared.LoginTime.Name_Special9.Trim <> "" Then
                sqlStr = "tmp_6"
                gexTime.Tables(0).Columns.Add(sqlStr)
                gexTime.Tables(0).Columns(sqlStr).Caption = M_Declared.LoginTime.Name_Special9
                gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
                gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
                gexTime.Tables(0).Columns(sqlStr).Width = 60
                gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.Cyan

            End If
            '----------------------------------------------------
            If M_Declared.LoginTime.Name_Special10.Trim <> "" Then
                sqlStr = "tmp_7"
                gexTime.Tables(0).Columns.Add(sqlStr)
                gexTime.Tables(0).Columns(sqlStr).Caption = M_Declared.LoginTime.Name_Special10
                gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
                gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
                gexTime.Tables(0).Columns(sqlStr).Width = 60
                gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.Cyan

            End If
            '-------------------------------------------------------
            sqlStr = "tmp_8"
            ' tmp_8 is added for this type whatever the names are, with a Thai caption, a
            ' LemonChiffon background and Visible set explicitly.
            gexTime.Tables(0).Columns.Add(sqlStr)
            gexTime.Tables(0).Columns(sqlStr).Caption = "เบี้ยเลี้ยงวันหยุด"
            gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
            gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
            gexTime.Tables(0).Columns(sqlStr).Width = 60
            gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.LemonChiffon
            gexTime.Tables(0).Columns(sqlStr).Visible = True
            MenuItem48.Visible = True
            ' The existing Special1 column is relabelled Acting. Its key is unchanged, so the
            ' non-zero violet-blue condition added earlier still applies to it.
            gexTime.Tables(0).Columns("Special1").Caption = "Acting"
        End If
        '-------------------------------------------------------
        '------------------------------------
        If M_Declared.LoginTime.TypeProcess = 239 Then
            ' For TypeProcess 239, tmp_1 and tmp_2 are added only if missing, with Thai captions,
            ' width 80 and a Linen background. Their conditions come after both guards so that the
            ' lookups find the columns.
            Try
                If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("tmp_1")
                gexTime.Tables(0).Columns("tmp_1").Caption = "สายวันหยุด"
                gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                gexTime.Tables(0).Columns("tmp_1").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("tmp_1").Width = 80
                gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.Linen

            End Try

            Try
                If gexTime.Tables(0).Columns("tmp_2").Key <> "tmp_2" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("tmp_2")
                gexTime.Tables(0).Columns("tmp_2").Caption = "ออกก่อนวันหยุด"
                gexTime.Tables(0).Columns("tmp_2").DataMember = "tmp_2"
                gexTime.Tables(0).Columns("tmp_2").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("tmp_2").Width = 80
                gexTime.Tables(0).Columns("tmp_2").CellStyle.BackColor = Color.Linen

            End Try

            ' Unlike the Raldavan test against the string "0", these conditions compare against
            ' the number 0, so a non-zero value colours its own cell near-cyan.
            FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("tmp_1"), ConditionOperator.NotEqual, 0)
            FormatCondLess.TargetColumn = gexTime.RootTable.Columns("tmp_1")
            FormatCondLess.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
            gexTime.RootTable.FormatConditions.Add(FormatCondLess)

            FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("tmp_2"), ConditionOperator.NotEqual, 0)
            FormatCondLess.TargetColumn = gexTime.RootTable.Columns("tmp_2")
            FormatCondLess.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
            gexTime.RootTable.FormatConditions.Add(FormatCondLess)
        End If
        '------------------------------------
        Select Case M_Declared.LoginTime.TypeProcess

            ' Type 341 appends tmp_2 (caption AL) before tmp_1 (caption SHD), both 50 wide on
            ' LavenderBlush, each through the same existence guard.
            Case 341
                Try
                    If gexTime.Tables(0).Columns("tmp_2").Key <> "tmp_2" Then

                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_2")
                    gexTime.Tables(0).Columns("tmp_2").DataMember = "tmp_2"
                    gexTime.Tables(0).Columns("tmp_2").Caption = "AL"
                    gexTime.Tables(0).Columns("tmp_2").EditType = EditType.NoEdit
                    gexTime.Tables(0).Columns("tmp_2").Width = 50
                    gexTime.Tables(0).Columns("tmp_2").CellStyle.BackColor = Color.LavenderBlush

                End Try
                Try
                    If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then

                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_1")
                    gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                    gexTime.Tables(0).Columns("tmp_1").Caption = "SHD"
                    gexTime.Tables(0).Columns("tmp_1").EditType = EditType.NoEdit
                    gexTime.Tables(0).Columns("tmp_1").Width = 50
                    gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.LavenderBlush

                End Try

                ' These use the same non-zero numeric test and near-cyan colour as the 239 branch,
                ' one condition per cell.
                FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("tmp_1"), ConditionOperator.NotEqual, 0)
                FormatCondLess.TargetColumn = gexTime.RootTable.Columns("tmp_1")
                FormatCondLess.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
                gexTime.RootTable.FormatConditions.Add(FormatCondLess)

                FormatCondLess = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("tmp_2"), ConditionOperator.NotEqual, 0)
                FormatCondLess.TargetColumn = gexTime.RootTable.Columns("tmp_2")
                FormatCondLess.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
                gexTime.RootTable.FormatConditions.Add(FormatCondLess)

            ' Type 365 adds tmp_1 and tmp_2 with Thai captions, width 80 and LavenderBlush
            ' backgrounds. Unlike 239 and 341, it attaches no format conditions to them.
            Case 365
                Try
                    If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then

                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_1")
                    gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                    gexTime.Tables(0).Columns("tmp_1").Caption = "หักเงิน (เพิ่มเวลา)"
                    gexTime.Tables(0).Columns("tmp_1").EditType = EditType.NoEdit
                    gexTime.Tables(0).Columns("tmp_1").Width = 80
                    gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.LavenderBlush

                End Try
                Try
                    If gexTime.Tables(0).Columns("tmp_2").Key <> "tmp_2" Then

                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_2")
                    gexTime.Tables(0).Columns("tmp_2").DataMember = "tmp_2"
                    gexTime.Tables(0).Columns("tmp_2").Caption = "หักเงิน (พัก)"
                    gexTime.Tables(0).Columns("tmp_2").EditType = EditType.NoEdit
                    gexTime.Tables(0).Columns("tmp_2").Width = 80
                    gexTime.Tables(0).Columns("tmp_2").CellStyle.BackColor = Color.LavenderBlush

                End Try
            ' The P24 type reuses the Unfinish_Work key with a different Thai caption from the
            ' dranobex branch. The guard keeps an existing column, so if it is already present,
            ' this caption and styling are not applied.
            Case EmName_VB.P24_Brilanix_Zenranix
                Try
                    If gexTime.Tables(0).Columns("Unfinish_Work").Key <> "Unfinish_Work" Then

                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("Unfinish_Work")
                    gexTime.Tables(0).Columns("Unfinish_Work").Caption = "ประเภทงาน"
                    gexTime.Tables(0).Columns("Unfinish_Work").DataMember = "Unfinish_Work"
                    gexTime.Tables(0).Columns("Unfinish_Work").EditType = EditType.NoEdit
                    gexTime.Tables(0).Columns("Unfinish_Work").Width = 200
                    gexTime.Tables(0).Columns("Unfinish_Work").CellStyle.BackColor = Color.White
                End Try
            ' Any other TypeProcess adds nothing here; the general conditions and the If blocks
            ' above have already been handled for it.
            Case Else

        End Select

    End Sub


#End Region
End Class
