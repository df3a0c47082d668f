' Builds a per-person monthly meal allowance table in tmp_ZenvolorFood and shows it in the gexTime
' grid. Button1_Click clears the chosen month's rows and then handles each person from LoadData in
' turn. For each one it loads that person's TAM_Work row and shift template row, merges their day
' values into the shared D, H and OT arrays through Ck_Data, counts qualifying days into tmpFood
' and writes one row through SaveData(id, OrderShift). The arrays and totals are form fields reset
' for each person, so the load, merge, count and save steps must run in that order. ShowData then
' binds the month's rows to the grid, from which the user can export them, open a payroll transfer
' or write a dated text file.
Imports System.Math
Imports System.Drawing
Imports System.Data.SqlClient
Imports Janus
Imports Janus.Windows
Imports Janus.Windows.GridEX
Public Class FrmShiftCallFood2
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Holds the Show, Ck, DataTime, ShiftEmp and Shifttemplate tables. Each loader clears its own
    ''' table before filling it, so a repeated call replaces the rows instead of appending to them.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ShiftEmp As DataRow
    Dim Shifttemplate As DataRow
    ''' <summary>
    ''' Number of qualifying days for the current person. Button1_Click sets it and SaveData reads
    ''' it, so it only ever holds whole numbers.
    ''' </summary>
    Dim tmpFood As Double
    ''' <summary>
    ''' Per-day arrays indexed 1 to 31; slot 0 is never read or written. D takes text from the DS or
    ''' DB columns, H takes values from the CKH columns, and OT is only reset to 0 before it is
    ''' saved.
    ''' </summary>
    Dim D(31) As String
    Dim H(31) As Boolean
    Dim OT(31) As Integer
    Private Food_OVOT As Integer
    Private Count_OVOT As Integer
    ''' <summary>
    ''' Ck_Data2 appends each DB day value to this string, and Button1_Click resets it to empty for
    ''' each person.
    ''' </summary>
    Private ck As String

    Public Sub New()
        InitializeComponent()
        ' Button1_Click and gexTime_LinkClicked have no Handles clause, so they are wired only
        ' here; adding Handles as well would run each of them twice per event.
        AddHandler Button1.Click, AddressOf Button1_Click
        AddHandler gexTime.LinkClicked, AddressOf gexTime_LinkClicked
    End Sub

    ''' <summary>
    ''' Must run after the Load handler has added the OT1-OT31 columns, because the format
    ''' conditions below look those columns up by key.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel("G")
            LoginTime.LoadLabel(Me.Name)
            Button1.Text = "Prepare the data"
            Button2.Text = "Preview"
        End If
        Dim xFormatCondition As GridEXFormatCondition
        For i As Integer = 1 To 31
            ' Colours day i's D cell when its H column is False, which marks the same days that
            ' Button1_Click counts when D is also filled.
            xFormatCondition = New GridEXFormatCondition(gexTime.RootTable.Columns("H" & i), ConditionOperator.Equal, False)
            xFormatCondition.TargetColumn = gexTime.RootTable.Columns("D" & i)
            xFormatCondition.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)

            gexTime.RootTable.FormatConditions.Add(xFormatCondition)

            xFormatCondition = New GridEXFormatCondition(gexTime.RootTable.Columns("OT" & i), ConditionOperator.Equal, 0)
            xFormatCondition.TargetColumn = gexTime.RootTable.Columns("OT" & i)
            xFormatCondition.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)

            gexTime.RootTable.FormatConditions.Add(xFormatCondition)
        Next
        ' Food_ cells equal to 0 get a separate colour, which shows people who earned no allowance
        ' when all rows are listed.
        xFormatCondition = New GridEXFormatCondition(gexTime.RootTable.Columns("Food_"), ConditionOperator.Equal, 0)
        xFormatCondition.TargetColumn = gexTime.RootTable.Columns("Food_")
        xFormatCondition.FormatStyle.BackColor = Color.FromArgb(128, 192, 0)

        gexTime.RootTable.FormatConditions.Add(xFormatCondition)

    End Sub
    Sub ShowData()
        gexTime.DataBindings.Clear()

        Try
            ds_Table.Tables("Show").Clear()
        Catch ex As Exception
        End Try

        ' RadioButton1 lists every row for the month, and the other choice keeps only rows with
        ' Food_ above 0.
        If RadioButton1.Checked = True Then
            ' Rows are matched only on M_, the month number, so the same month in different years
            ' reads the same rows.
            sqlStr = "  SELECT    tmp_ZenvolorFood.*, PNT_Person.PersonCode ,  PNT_Person.PersonID, PNT_Person.FnameT, PNT_Person.LnameT " & _
           "   FROM         PNT_Person INNER JOIN  tmp_ZenvolorFood ON PNT_Person.PersonID = tmp_ZenvolorFood.PersonID Where M_ = " & CCmMonth.Value.Month
        Else
            sqlStr = "  SELECT    tmp_ZenvolorFood.*, PNT_Person.PersonCode ,  PNT_Person.PersonID, PNT_Person.FnameT, PNT_Person.LnameT " & _
           "   FROM         PNT_Person INNER JOIN  tmp_ZenvolorFood ON PNT_Person.PersonID = tmp_ZenvolorFood.PersonID Where Food_ > 0 and M_ = " & CCmMonth.Value.Month
        End If
        da_Table.GetDataset(ds_Table, sqlStr, "Show", False)
        gexTime.SetDataBinding(ds_Table, "Show")

    End Sub
    ''' <summary>
    ''' Fills D and H from the template row first and then from the person's own TAM_Work row. Any
    ''' day filled in the person's row therefore overrides the template, and days empty in both keep
    ''' the values Button1_Click reset. Only row 0 of each table is used.
    ''' </summary>
    Sub Ck_Data()
        Dim Time As Date

        Time = New Date(ccmYear.Value.Year, CCmMonth.Value.Month, 1)
        ' Day 1 of the next month minus one day gives the last day of the chosen month. For
        ' February 2024 that is 29, so DS30 and DS31 are never read.
        Time = Time.AddMonths(1).AddDays(-1)
        If ds_Table.Tables("Shifttemplate").Rows.Count > 0 Then
            Shifttemplate = ds_Table.Tables("Shifttemplate").Rows(0)
            For n As Integer = 1 To Time.Day
                ' Appending "" turns a DBNull into an empty string, so a null column counts as
                ' unset and does not overwrite D.
                If Shifttemplate("DS" & n) & "" <> "" Then
                    Me.D(n) = Shifttemplate("DS" & n)
                    Me.H(n) = Shifttemplate("CKH" & n)
                End If
            Next

        End If
        If ds_Table.Tables("ShiftEmp").Rows.Count > 0 Then
            ShiftEmp = ds_Table.Tables("ShiftEmp").Rows(0)
            For n As Integer = 1 To Time.Day
                If ShiftEmp("DS" & n) & "" <> "" Then
                    Me.D(n) = ShiftEmp("DS" & n)
                    Me.H(n) = ShiftEmp("CKH" & n)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Uses the same template-then-person override as Ck_Data but reads DB1-DB31 for all 31 days
    ''' and leaves H unchanged. Each value read is appended to ck, so a day filled in both rows
    ''' appears twice in ck.
    ''' </summary>
    Sub Ck_Data2()
        If ds_Table.Tables("Shifttemplate").Rows.Count > 0 Then
            Shifttemplate = ds_Table.Tables("Shifttemplate").Rows(0)
            For n As Integer = 1 To 31
                If Shifttemplate("DB" & n) & "" <> "" Then
                    Me.D(n) = Shifttemplate("DB" & n)
                    ck = ck & Me.D(n)
                End If
            Next

        End If
        If ds_Table.Tables("ShiftEmp").Rows.Count > 0 Then
            ShiftEmp = ds_Table.Tables("ShiftEmp").Rows(0)
            For n As Integer = 1 To 31
                If ShiftEmp("DB" & n) & "" <> "" Then
                    Me.D(n) = ShiftEmp("DB" & n)
                    ck = ck & Me.D(n)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Upserts one tmp_ZenvolorFood row keyed by person, OrderShift and month. If no row exists it
    ''' inserts a bare key row, then it overwrites every day column and total from the form fields.
    ''' </summary>
    Sub SaveData(ByVal id As Integer, ByVal OrderShift As String)
        Try
            ds_Table.Tables("Ck").Clear()
        Catch ex As Exception
        End Try

        ' Single quotes in OrderShift are doubled so the value stays inside its SQL string
        ' literal.
        sqlStr = "SELECT  tmp_ZenvolorFood.personid from tmp_ZenvolorFood  Where personid=" & id & " and OrderShift='" & Replace(OrderShift, "'", "''") & "' and  M_= " & CCmMonth.Value.Month
        da_Table.GetDataset(ds_Table, sqlStr, "CK", False)
        ' If the insert fails it is rolled back and the error is passed on to the caller.
        If ds_Table.Tables("Ck").Rows.Count <= 0 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into   tmp_ZenvolorFood(personID,OrderShift,M_) values( ?,?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "I", id)
                cExecute.sqlParameter_Value("@p2", "NV", OrderShift)
                cExecute.sqlParameter_Value("@p3", "I", CCmMonth.Value.Month)
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch Ex As Exception
                cExecute.Rollback()
                Throw
            End Try

        End If


        ' The update runs in its own transaction, which starts only after any insert above has
        ' committed.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()


        ' The ? marks run D1-D31, H1-H31, OT1-OT31, then the five money fields, then the three
        ' WHERE keys, 101 in all.
        cmdsqlStr = " Update  tmp_ZenvolorFood  set D1=?,D2=?,D3=?,D4=?,D5=?,D6=?,D7=?,D8=?,D9=?,D10=?,D11=?,D12=?,D13=?,D14=?,D15=?,D16=?,D17=?,D18=?,D19=?,D20=?,D21=?,D22=?,D23=?,D24=?,D25=?,D26=?,D27=?,D28=?,D29=?,D30=?,D31=? " & _
        " ,H1=?,H2=?,H3=?,H4=? ,H5=?,H6=?,H7=?,H8=?,H9=?,H10=?,H11=?,H12=?,H13=?,H14=?,H15=?,H16=?,H17=?,H18=?,H19=?,H20=?,H21=?,H22=?,H23=?,H24=?,H25=?,H26=?,H27=?,H28=?,H29=?,H30=?,H31=?" & _
        " ,OT1=?,OT2=?,OT3=?,OT4=?,OT5=?,OT6=?,OT7=?,OT8=?,OT9=?,OT10=?,OT11=?,OT12=?,OT13=?,OT14=?,OT15=?,OT16=?,OT17=?,OT18=?,OT19=?,OT20=?,OT21=?,OT22=?,OT23=?,OT24=?,OT25=?,OT26=?,OT27=?,OT28=?,OT29=?,OT30=?,OT31=? " & _
        " ,Food_=?, Cout_=? , Food_Day= ? , Food_OVOT=? , Count_OVOT=? Where personID= ? and OrderShift=? and  M_= ?"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        ' Parameters bind by position, so these calls must keep the order of the ? marks in the
        ' statement above.
        cExecute.sqlParameter_Value("@p1", "NV", Me.D(1))
        cExecute.sqlParameter_Value("@p2", "NV", Me.D(2))
        cExecute.sqlParameter_Value("@p3", "NV", Me.D(3))
        cExecute.sqlParameter_Value("@p4", "NV", Me.D(4))
        cExecute.sqlParameter_Value("@p5", "NV", Me.D(5))
        cExecute.sqlParameter_Value("@p6", "NV", Me.D(6))
        cExecute.sqlParameter_Value("@p7", "NV", Me.D(7))
        cExecute.sqlParameter_Value("@p8", "NV", Me.D(8))
        cExecute.sqlParameter_Value("@p9", "NV", Me.D(9))
        cExecute.sqlParameter_Value("@p10", "NV", Me.D(10))
        cExecute.sqlParameter_Value("@p11", "NV", Me.D(11))
        cExecute.sqlParameter_Value("@p12", "NV", Me.D(12))
        cExecute.sqlParameter_Value("@p13", "NV", Me.D(13))
        cExecute.sqlParameter_Value("@p14", "NV", Me.D(14))
        cExecute.sqlParameter_Value("@p15", "NV", Me.D(15))
        cExecute.sqlParameter_Value("@p16", "NV", Me.D(16))
        cExecute.sqlParameter_Value("@p17", "NV", Me.D(17))
        cExecute.sqlParameter_Value("@p18", "NV", Me.D(18))
        cExecute.sqlParameter_Value("@p19", "NV", Me.D(19))
        cExecute.sqlParameter_Value("@p20", "NV", Me.D(20))
        cExecute.sqlParameter_Value("@p21", "NV", Me.D(21))
        cExecute.sqlParameter_Value("@p22", "NV", Me.D(22))
        cExecute.sqlParameter_Value("@p23", "NV", Me.D(23))
        cExecute.sqlParameter_Value("@p24", "NV", Me.D(24))
        cExecute.sqlParameter_Value("@p25", "NV", Me.D(25))
        cExecute.sqlParameter_Value("@p26", "NV", Me.D(26))
        cExecute.sqlParameter_Value("@p27", "NV", Me.D(27))
        cExecute.sqlParameter_Value("@p28", "NV", Me.D(28))
        cExecute.sqlParameter_Value("@p29", "NV", Me.D(29))
        cExecute.sqlParameter_Value("@p30", "NV", Me.D(30))
        cExecute.sqlParameter_Value("@p31", "NV", Me.D(31))
        cExecute.sqlParameter_Value("@p32", "B", Me.H(1))
        cExecute.sqlParameter_Value("@p33", "B", Me.H(2))
        cExecute.sqlParameter_Value("@p34", "B", Me.H(3))
        cExecute.sqlParameter_Value("@p35", "B", Me.H(4))
        cExecute.sqlParameter_Value("@p36", "B", Me.H(5))
        cExecute.sqlParameter_Value("@p37", "B", Me.H(6))
        cExecute.sqlParameter_Value("@p38", "B", Me.H(7))
        cExecute.sqlParameter_Value("@p39", "B", Me.H(8))
        cExecute.sqlParameter_Value("@p40", "B", Me.H(9))
        cExecute.sqlParameter_Value("@p41", "B", Me.H(10))
        cExecute.sqlParameter_Value("@p42", "B", Me.H(11))
        cExecute.sqlParameter_Value("@p43", "B", Me.H(12))
        cExecute.sqlParameter_Value("@p44", "B", Me.H(13))
        cExecute.sqlParameter_Value("@p45", "B", Me.H(14))
        cExecute.sqlParameter_Value("@p46", "B", Me.H(15))
        cExecute.sqlParameter_Value("@p47", "B", Me.H(16))
        cExecute.sqlParameter_Value("@p48", "B", Me.H(17))
        cExecute.sqlParameter_Value("@p49", "B", Me.H(18))
        cExecute.sqlParameter_Value("@p50", "B", Me.H(19))
        cExecute.sqlParameter_Value("@p51", "B", Me.H(20))
        cExecute.sqlParameter_Value("@p52", "B", Me.H(21))
        cExecute.sqlParameter_Value("@p53", "B", Me.H(22))
        cExecute.sqlParameter_Value("@p54", "B", Me.H(23))
        cExecute.sqlParameter_Value("@p55", "B", Me.H(24))
        cExecute.sqlParameter_Value("@p56", "B", Me.H(25))
        cExecute.sqlParameter_Value("@p57", "B", Me.H(26))
        cExecute.sqlParameter_Value("@p58", "B", Me.H(27))
        cExecute.sqlParameter_Value("@p59", "B", Me.H(28))
        cExecute.sqlParameter_Value("@p60", "B", Me.H(29))
        cExecute.sqlParameter_Value("@p61", "B", Me.H(30))
        cExecute.sqlParameter_Value("@p62", "B", Me.H(31))
        cExecute.sqlParameter_Value("@p63", "I", Me.OT(1))
        cExecute.sqlParameter_Value("@p64", "I", Me.OT(2))
        cExecute.sqlParameter_Value("@p65", "I", Me.OT(3))
        cExecute.sqlParameter_Value("@p66", "I", Me.OT(4))
        cExecute.sqlParameter_Value("@p67", "I", Me.OT(5))
        cExecute.sqlParameter_Value("@p68", "I", Me.OT(6))
        cExecute.sqlParameter_Value("@p69", "I", Me.OT(7))
        cExecute.sqlParameter_Value("@p70", "I", Me.OT(8))
        cExecute.sqlParameter_Value("@p71", "I", Me.OT(9))
        cExecute.sqlParameter_Value("@p72", "I", Me.OT(10))
        cExecute.sqlParameter_Value("@p73", "I", Me.OT(11))
        cExecute.sqlParameter_Value("@p74", "I", Me.OT(12))
        cExecute.sqlParameter_Value("@p75", "I", Me.OT(13))
        cExecute.sqlParameter_Value("@p76", "I", Me.OT(14))
        cExecute.sqlParameter_Value("@p77", "I", Me.OT(15))
        cExecute.sqlParameter_Value("@p78", "I", Me.OT(16))
        cExecute.sqlParameter_Value("@p79", "I", Me.OT(17))
        cExecute.sqlParameter_Value("@p80", "I", Me.OT(18))
        cExecute.sqlParameter_Value("@p81", "I", Me.OT(19))
        cExecute.sqlParameter_Value("@p82", "I", Me.OT(20))
        cExecute.sqlParameter_Value("@p83", "I", Me.OT(21))
        cExecute.sqlParameter_Value("@p84", "I", Me.OT(22))
        cExecute.sqlParameter_Value("@p85", "I", Me.OT(23))
        cExecute.sqlParameter_Value("@p86", "I", Me.OT(24))
        cExecute.sqlParameter_Value("@p87", "I", Me.OT(25))
        cExecute.sqlParameter_Value("@p88", "I", Me.OT(26))
        cExecute.sqlParameter_Value("@p89", "I", Me.OT(27))
        cExecute.sqlParameter_Value("@p90", "I", Me.OT(28))
        cExecute.sqlParameter_Value("@p91", "I", Me.OT(29))
        cExecute.sqlParameter_Value("@p92", "I", Me.OT(30))
        cExecute.sqlParameter_Value("@p93", "I", Me.OT(31))
        ' Food_ is days times the daily rate plus Food_OVOT. For example, 22 days at a rate of 40
        ' gives 880, and adding 0 keeps 880. Val reads the leading number in TextBox1, so empty or
        ' non-numeric text gives 0.
        cExecute.sqlParameter_Value("@p94", "F", tmpFood * Val(TextBox1.Text) + Food_OVOT)
        ' Cout_ stores the day count itself, not a money value.
        cExecute.sqlParameter_Value("@p95", "F", tmpFood)
        cExecute.sqlParameter_Value("@p96", "F", tmpFood * Val(TextBox1.Text))
        cExecute.sqlParameter_Value("@p97", "F", Food_OVOT)
        cExecute.sqlParameter_Value("@p98", "F", Count_OVOT)
        ' These three keys match the ones the existence check and the insert used, so the update
        ' hits the row ensured above.
        cExecute.sqlParameter_Value("@p99", "I", id)
        cExecute.sqlParameter_Value("@p100", "NV", OrderShift)
        cExecute.sqlParameter_Value("@p101", "I", CCmMonth.Value.Month)

        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
    End Sub
    Sub LoadData()

        Try
            ds_Table.Tables("DataTime").Clear()
        Catch ex As Exception
        End Try

        ' The FROM and WHERE text come from LoginTime.sqlForm and LoginTime.L_Wh, so that filter
        ' decides which people are recalculated. The PersonCode order sets the order of the loop
        ' in Button1_Click.
        sqlStr = "SELECT PNT_Person.PersonID, " & _
                  " TAP_DataTime.ID_Shifttemplate " & LoginTime.sqlForm & _
                  "    INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " & LoginTime.L_Wh & _
                  " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "DataTime", False)

    End Sub

    ''' <summary>
    ''' Loads the person's TAM_Work row for the chosen year and month into ShiftEmp; Ck_Data reads
    ''' only the first row.
    ''' </summary>
    Sub LoadShiftEmp(ByVal id As Integer)

        Try
            ds_Table.Tables("ShiftEmp").Clear()
        Catch ex As Exception
        End Try

        sqlStr = " SELECT   TAM_Work.* " & _
                 "FROM TAM_Work Where   personid=" & id & " and  Work_Year = " & ccmYear.Value.Year & " and work_Month= " & CCmMonth.Value.Month
        da_Table.GetDataset(ds_Table, sqlStr, "ShiftEmp", False)

    End Sub
    ''' <summary>
    ''' Loads the template detail for the chosen year and month into Shifttemplate; Ck_Data applies
    ''' it before the person's own row.
    ''' </summary>
    Sub Loadplate(ByVal id As Integer)

        Try
            ds_Table.Tables("Shifttemplate").Clear()
        Catch ex As Exception
        End Try

        sqlStr = " SELECT   TAM_ShifttemplateDetail.* " & _
                 "FROM TAM_ShifttemplateDetail Where  ID_Shifttemplate= " & id & " and  Work_Year = " & ccmYear.Value.Year & " and work_Month= " & CCmMonth.Value.Month
        da_Table.GetDataset(ds_Table, sqlStr, "Shifttemplate", False)

    End Sub

    Private Sub FrmShiftReportHospital_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 1 To 31
            ' These columns are created at run time, before LoadLang runs, because LoadLang's
            ' format conditions need them to exist.
            gexTime.Tables(0).Columns.Add("OT" & i)
            gexTime.Tables(0).Columns("OT" & i).Caption = "OT(" & i & ")"
            gexTime.Tables(0).Columns("OT" & i).DataMember = "OT" & i
            gexTime.Tables(0).Columns("OT" & i).Width = 40
            gexTime.Tables(0).Columns("OT" & i).EditType = EditType.NoEdit
        Next
        LoadLang()
        ' The year and month pickers start at today, and load_Data then sets the rates before
        ' ShowData runs its first query.
        Me.ccmYear.Value = Now
        Me.CCmMonth.Value = Now
        Me.ccbDate_Save.Value = Now

        ' Saved rates from Pelratec.txt replace the designer defaults before the first query.
        load_Data()
        ShowData()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmUP As New FrmSenTopayroll
        ' Passes the chosen year and month so the transfer form works on the same month the grid
        ' shows.
        frmUP.Case_ = 17
        frmUP.Mtxt = "โอนค่าอาหารเข้าระบบเงินเดือน"
        frmUP.Y_ = ccmYear.Value
        frmUP.M_ = CCmMonth.Value.Month
        frmUP.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the save panel with the person count and the Food_ total of the rows now listed in the
    ''' grid.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.GroupBox1.Visible = True
        Me.XpGradientPanel2.Visible = True
        Me.Button5.Visible = False

        Try
            Me.Label5.Text = "รวมคน= " & ds_Table.Tables("Show").Rows.Count
            ' SUM over an empty table gives DBNull, which joins as empty text. A missing Show
            ' table throws instead, and the catch shows the bare labels.
            Me.Label6.Text = "รวมเงิน= " & ds_Table.Tables("Show").Compute("SUM(Food_)", "")
        Catch ex As Exception
            Me.Label5.Text = "รวมคน= "
            Me.Label6.Text = "รวมเงิน= "
        End Try
    End Sub

    ''' <summary>
    ''' Writes the listed rows with Food_ above 0 to a text file on drive C named after today's
    ''' date, then restores the panels.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ccbDate_Save.Value = Now
        Me.GroupBox1.Visible = False
        Dim R As DataRow
        Try
            If System.IO.File.Exists("c:\" & Format(ccbDate_Save.Value.Date, "yyyyMMdd") & ".txt") = True Then
                System.IO.File.Delete("c:\" & Format(ccbDate_Save.Value.Date, "yyyyMMdd") & ".txt")
            End If
        Catch ex As Exception
        End Try
        Dim filestr As New System.IO.FileStream("c:\" & Format(ccbDate_Save.Value.Date, "yyyyMMdd") & ".txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        Dim strm As New System.IO.StreamWriter(filestr)
        For Each R In ds_Table.Tables("Show").Rows
            If R("Food_") > 0 Then
                ' Each line pads or cuts PersonCode to 17 characters and adds the date and the
                ' amount. For example, code A123 with 880 gives A123 plus 13 spaces, then
                ' 15/03/2024 880.
                strm.WriteLine(Mid(R("PersonCode") & Space(17), 1, 17) & Format(ccbDate_Save.Value.Date, "dd/MM/yyyy") & " " & R("Food_"))
            End If
        Next
        strm.Close()
        filestr.Close()
        Button5.Visible = True
        XpGradientPanel2.Visible = False
        MessageBox.Show("บันทึกเสร็จเรียบร้อย")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.GroupBox1.Visible = False
        Me.Button5.Visible = True
        Me.XpGradientPanel2.Visible = False
    End Sub

    Private Sub gexTime_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTime.FormattingRow
    End Sub

    ''' <summary>
    ''' Exports a copy of the Show table through frmExportProcess with the grid layout. ckTE runs
    ''' before the dialog opens and ckTh after it closes.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim langSwitched As Boolean = False
        Try
            Dim objForm As New frmExportProcess
            ' Copy gives the export form its own table, since a DataTable can belong to only one
            ' DataSet.
            objForm.ds_.Tables.Add(ds_Table.Tables("Show").Copy)
            objForm.gdxExport = gexTime
            ckTE()
            ' Set only after ckTE returns, so the Finally block calls ckTh only when ckTE has run.
            langSwitched = True
            objForm.Old_DaTA_ = "Export Excel"
            objForm.New_DaTA_ = Me.Name
            objForm.ShowDialog()
            objForm.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message, 48)
        Finally
            If langSwitched Then ckTh()
        End Try

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        GroupBox2.Visible = True
        ' Opens GroupBox2 lined up under Button10; Button9 hides it again.
        GroupBox2.Left = Button10.Left
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        GroupBox2.Visible = False
    End Sub

    ''' <summary>
    ''' Line order in Pelratec.txt is the daily rate, then T1 to T4, then B1 to B4, and it must match
    ''' SaveData(). If the file is missing, the designer values stay. If the file is short, the
    ''' remaining boxes get empty text.
    ''' </summary>
    Sub load_Data()
        Try
            Dim f As New System.IO.FileStream(Application.StartupPath & "\Pelratec.txt", System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim str As New System.IO.StreamReader(f)
            TextBox1.Text = str.ReadLine
            T1.Text = str.ReadLine
            T2.Text = str.ReadLine
            T3.Text = str.ReadLine
            T4.Text = str.ReadLine
            B1.Text = str.ReadLine
            B2.Text = str.ReadLine
            B3.Text = str.ReadLine
            B4.Text = str.ReadLine
            f.Close()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' This overload saves the rate settings to Pelratec.txt and shares its name with the per-person
    ''' SaveData(id, OrderShift).
    ''' </summary>
    Sub SaveData()

        ' Writes the nine lines in the same order load_Data reads them, and the file holds only
        ' these lines after each save.
        Try
            If System.IO.File.Exists(Application.StartupPath & "\Pelratec.txt") = True Then
                System.IO.File.Delete(Application.StartupPath & "\Pelratec.txt")
            End If
        Catch ex As Exception
        End Try

        Dim filestr As New System.IO.FileStream(Application.StartupPath & "\Pelratec.txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        Dim strm As New System.IO.StreamWriter(filestr)
        strm.WriteLine(TextBox1.Text)
        strm.WriteLine(T1.Text)
        strm.WriteLine(T2.Text)
        strm.WriteLine(T3.Text)
        strm.WriteLine(T4.Text)
        strm.WriteLine(B1.Text)
        strm.WriteLine(B2.Text)
        strm.WriteLine(B3.Text)
        strm.WriteLine(B4.Text)
        strm.Close()
        filestr.Close()

    End Sub

    ''' <summary>
    ''' Each radio handler reloads only when its own button becomes checked, so switching between
    ''' them runs one query rather than two.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            Call ShowData()
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            Call ShowData()
        End If
    End Sub

    ''' <summary>
    ''' Recalculates the month as FrmShiftCallFood does: one row per person with the day codes,
    ''' holiday flags and the count of working days that earn the daily meal rate. The overtime
    ''' meal money (Food_OVOT, Count_OVOT) stays 0, as the overtime figures are not read here.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' LoadData must run first, because the loop below reads the DataTime table it fills.
        LoadData()
        Dim ro_Person As DataRow
        Dim i As Integer
        ' count(0) holds the total number of people and count(1) the number done; count(2) is only
        ' zeroed.
        Dim count(2) As Long
        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.Visible = True
        Me.Refresh()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Clears the month's rows before recalculating. If this fails it is rolled back, the
            ' error is shown and no rows are recalculated.
            cmdsqlStr = " delete  tmp_ZenvolorFood Where M_= " & CCmMonth.Value.Month
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            xgp1.Visible = False
            xgp2.Visible = False
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        count(0) = 0
        count(1) = 0
        count(2) = 0
        count(0) = ds_Table.Tables("DataTime").Rows.Count
        XtraProgressBar1.BarValue = 0
        For Each ro_Person In ds_Table.Tables("DataTime").Rows
            ' Lets the form repaint the progress bar between people during a long run.
            Application.DoEvents()
            ' Clears every day slot so no value from the previous person carries over into this
            ' person's row.
            For i = 1 To 31
                D(i) = ""
                H(i) = False
                OT(i) = 0
            Next
            ck = ""
            Food_OVOT = 0
            Count_OVOT = 0
            LoadShiftEmp(ro_Person("personid"))
            ' Appending "" before Val turns a null template id into 0.
            Loadplate(Val(ro_Person("ID_Shifttemplate") & ""))
            Ck_Data()
            tmpFood = 0
            For i = 1 To 31
                ' A day counts when its D text is filled and its H value is False. A day with
                ' empty D, or with H set to True, adds nothing.
                If D(i) <> "" And H(i) = False Then
                    tmpFood = tmpFood + 1
                End If
            Next
            ' The 1 passed as OrderShift becomes the text "1", so every row written here has
            ' OrderShift 1.
            SaveData(ro_Person("personid"), 1)

            count(1) = count(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Sets the bar to the percentage done, rounded down; 3 of 8 people gives 37.5,
                ' which becomes 37.
                XtraProgressBar1.BarValue = Int(count(1) / count(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep()
            End If
        Next

        xgp1.Visible = False
        xgp2.Visible = False
        ' Reloads the grid so it shows the rows just written for the month.
        ShowData()
    End Sub

    ''' <summary>
    ''' Opens the food-time view for the day of the clicked day column (D1-D31 or OT1-OT31) in the
    ''' chosen month.
    ''' </summary>
    Private Sub gexTime_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs)
        Dim n As Integer
        ' Takes the day number from the column key, so OT12 gives 12 and D5 gives 5. Keys that
        ' start with neither prefix, or have no number after it, leave n at 0.
        If e.Column.Key.StartsWith("OT") Then
            n = Val(Mid(e.Column.Key, 3))
        ElseIf e.Column.Key.StartsWith("D") Then
            n = Val(Mid(e.Column.Key, 2))
        End If
        ' Rejects 0 and days past the end of the month, such as D30 in February, before the date
        ' is built.
        If n < 1 Or n > Date.DaysInMonth(ccmYear.Value.Year, CCmMonth.Value.Month) Then Exit Sub
        Dim view As New frmViewTime
        view.T_ = New Date(ccmYear.Value.Year, CCmMonth.Value.Month, n)
        view.ShowDialog()
    End Sub
End Class
