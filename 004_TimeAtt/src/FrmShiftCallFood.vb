' Works out a monthly meal allowance for each person and stores it in tmp_ZenvolorFood, one row
' per person and month number. Button1_Click loads the person list and clears the month's rows.
' For each person it loads the shift template and the personal schedule, then Ck_Data merges them
' into the form-level D/H/OT day arrays. It counts the days that have a shift and no H flag, and
' SaveData writes the row. ShowData reloads the saved rows into the grid, Button5 totals them and
' Button6 exports them to a fixed-width text file.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Public Class FrmShiftCallFood

    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Holds the named tables DataTime, ShiftEmp, Shifttemplate, Show and Ck. Each loader clears
    ''' its own table before refilling it, so every table only ever reflects the latest query.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ShiftEmp As DataRow
    Dim Shifttemplate As DataRow
    ''' <summary>
    ''' Count of eligible days for the person being processed. SaveData stores it as Cout_ and
    ''' multiplies it by the rate in TextBox1 to get Food_.
    ''' </summary>
    Dim tmpFood As Double
    ''' <summary>
    ''' D, H and OT are indexed by day of month, 1 to 31. Every loop in the form uses slots 1 to 31,
    ''' and the arrays are shared by Ck_Data, Ck_Data2 and SaveData for one person at a time.
    ''' </summary>
    Dim D(31) As String
    Dim H(31) As Boolean
    Dim OT(31) As Integer
    ''' <summary>
    ''' Built up by Ck_Data2 from the DB columns and reset to empty before each person.
    ''' </summary>
    Dim ck As String
    ''' <summary>
    ''' For English the labels are swapped. Whatever the language, it then adds 31 grid format
    ''' conditions, one per day.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel("G")
            LoginTime.LoadLabel(Me.Name)
            Button1.Text = "Prepare the data"
            Button2.Text = "Preview"
        End If
        Dim i As Integer
        Dim _GridEXFormatCondition As Janus.Windows.GridEX.GridEXFormatCondition
        For i = 1 To 31
            ' Each condition tests the hidden-style H column of a day against False but colours
            ' that day's D cell, so days not flagged in H are highlighted.
            _GridEXFormatCondition = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("H" & i), Janus.Windows.GridEX.ConditionOperator.Equal, False)
            _GridEXFormatCondition.TargetColumn = gexTime.RootTable.Columns("D" & i)
            _GridEXFormatCondition.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
            gexTime.RootTable.FormatConditions.Add(_GridEXFormatCondition)
        Next
    End Sub
    ''' <summary>
    ''' Runs the whole calculation: load the people, clear the month, then build and save one row
    ''' per person, and finally show the result.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LoadData()
        Dim ro_Person As DataRow
        Dim i As Integer
        ' count(0) holds the total number of people and count(1) the number processed so far;
        ' together they give the progress percentage.
        Dim count(2) As Long
        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.Visible = True
        Me.Refresh()
        Try
            cExecute = New connExecute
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
            ' Lets the form repaint and the progress bar move while this long loop runs on the UI
            ' thread.
            Application.DoEvents()
            ' The arrays must be reset for each person because Ck_Data only overwrites days whose
            ' shift value is non-empty. Without this reset, a previous person's days would carry
            ' into the next row.
            For i = 1 To 31
                D(i) = ""
                H(i) = False
                OT(i) = 0
            Next
            ck = ""
            LoadShiftEmp(ro_Person("personid"))
            ' Appending an empty string before Val makes a null template id become 0 instead of
            ' raising an error. Loadplate then queries template 0.
            Loadplate(Val(ro_Person("ID_Shifttemplate") & ""))
            Ck_Data()
            tmpFood = 0
            ' A day counts only if it has a shift code and is not flagged. For example, 22 days
            ' with codes, 2 of them flagged, gives tmpFood = 20.
            For i = 1 To 31
                If D(i) <> "" And H(i) = False Then
                    tmpFood = tmpFood + 1
                End If
            Next
            ' OrderShift is always passed as 1 here, which becomes the string "1" inside SaveData.
            SaveData(ro_Person("personid"), 1)

            count(1) = count(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' The bar is set to a percentage of people done. For example, 37 of 150 gives
                ' Int(24.66) = 24. Updates stop once BarValue reaches BarMax.
                XtraProgressBar1.BarValue = Int(count(1) / count(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep()
            End If
        Next

        xgp1.Visible = False
        xgp2.Visible = False
        ShowData()
    End Sub
    ''' <summary>
    ''' Rebinds the grid to the saved rows of the selected month. It is reused by Button4 to view
    ''' the rows without recalculating.
    ''' </summary>
    Sub ShowData()
        gexTime.DataBindings.Clear()
        Try
            ' On the first call the Show table does not exist yet, so Tables("Show") returns
            ' Nothing. The resulting exception is deliberately swallowed.
            ds_Table.Tables("Show").Clear()
        Catch ex As Exception

        End Try
        ' Rows are matched on M_ alone because the month number is the only period column SaveData
        ' writes. The join adds the code and names needed for the grid and the export.
        sqlStr = "  SELECT    tmp_ZenvolorFood.*, PNT_Person.PersonCode, PNT_Person.PersonID, PNT_Person.FnameT, PNT_Person.LnameT    FROM         PNT_Person INNER JOIN  tmp_ZenvolorFood ON PNT_Person.PersonID = tmp_ZenvolorFood.PersonID Where M_ = " & CCmMonth.Value.Month

        da_Table.GetDataset(ds_Table, sqlStr, "Show")
        gexTime.SetDataBinding(ds_Table, "Show")

    End Sub

    ''' <summary>
    ''' Fills D and H for the selected month, template first and then the person's own schedule.
    ''' Wherever the personal DS value is non-empty, it replaces the template's value for that day.
    ''' </summary>
    Sub Ck_Data()

        Dim D2 As Date
        D2 = New Date(ccmYear.Value.Year, CCmMonth.Value.Month, 1)
        ' First day of the next month minus one day gives the month's last day. For example,
        ' February 2024 gives 29, so days 30 and 31 keep their reset values of "" and False and
        ' are not counted.
        D2 = D2.AddMonths(1).AddDays(-1)

        Dim i As Integer
        If ds_Table.Tables("Shifttemplate").Rows.Count > 0 Then

            ' Only the first template row is read; any further rows for the same template and
            ' month are ignored.
            Shifttemplate = ds_Table.Tables("Shifttemplate").Rows(0)

            For i = 1 To D2.Day
                If Shifttemplate("DS" & i) & "" <> "" Then
                    D(i) = Shifttemplate("DS" & i)
                    H(i) = Shifttemplate("CKH" & i)
                End If

            Next
        End If

        If ds_Table.Tables("ShiftEmp").Rows.Count > 0 Then

            ShiftEmp = ds_Table.Tables("ShiftEmp").Rows(0)

            ' Runs after the template loop, which is what gives the personal schedule priority.
            For i = 1 To D2.Day
                If ShiftEmp("DS" & i) & "" <> "" Then
                    D(i) = ShiftEmp("DS" & i)
                    H(i) = ShiftEmp("CKH" & i)
                End If

            Next
        End If

    End Sub

    ''' <summary>
    ''' Same layering as Ck_Data but reads the DB columns over all 31 days. It also appends every
    ''' value taken to ck, so a day present in both sources is appended twice.
    ''' </summary>
    Sub Ck_Data2()
        Dim i As Integer

        If ds_Table.Tables("Shifttemplate").Rows.Count > 0 Then

            Shifttemplate = ds_Table.Tables("Shifttemplate").Rows(0)

            For i = 1 To 31
                If Shifttemplate("DB" & i) & "" <> "" Then
                    D(i) = Shifttemplate("DB" & i)
                    ck = ck & D(i)
                End If

            Next
        End If

        If ds_Table.Tables("ShiftEmp").Rows.Count > 0 Then

            ShiftEmp = ds_Table.Tables("ShiftEmp").Rows(0)

            For i = 1 To 31
                If ShiftEmp("DB" & i) & "" <> "" Then
                    D(i) = ShiftEmp("DB" & i)
                    ck = ck & D(i)
                End If

            Next
        End If


    End Sub
    ''' <summary>
    ''' Upsert keyed by person, OrderShift and month number. If no row exists, a blank keyed row is
    ''' inserted, and the update then always fills every day, flag and amount column.
    ''' </summary>
    Sub SaveData(ByVal id As Integer, ByVal OrderShift As String)
        Try
            ' The Ck table only exists after the first SaveData call, so a failed Clear on the
            ' first call is ignored.
            ds_Table.Tables("Ck").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT  tmp_ZenvolorFood.personid from tmp_ZenvolorFood  Where personid=" & id & " and OrderShift='" & Replace(OrderShift, "'", "''") & "' and  M_= " & CCmMonth.Value.Month
        ' The table is filled under the name CK and read as Ck. DataSet table lookup falls back to
        ' a case-insensitive match, so both names reach the same table.
        da_Table.GetDataset(ds_Table, sqlStr, "CK")
        If ds_Table.Tables("Ck").Rows.Count <= 0 Then
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into   tmp_ZenvolorFood(personID,OrderShift,M_) values( " & id & ",'" & Replace(OrderShift, "'", "''") & "'," & CCmMonth.Value.Month & ")"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                ' The insert is rolled back and the error rethrown to Button1_Click, so no update
                ' is attempted for that person.
                Throw
            End Try
        End If
        cExecute = New connExecute
        cExecute.BeginTransaction()
        ' The ? marks are filled in the order the parameters are added below: D1 to D31, then H1
        ' to H31, then OT1 to OT31, then Food_ and Cout_. Any change to this column list must keep
        ' the two orders aligned.
        cmdsqlStr = " Update  tmp_ZenvolorFood  set D1=?,D2=?,D3=?,D4=?,D5=?,D6=?,D7=?,D8=?,D9=?,D10=?,D11=?,D12=?,D13=?,D14=?,D15=?,D16=?,D17=?,D18=?,D19=?,D20=?,D21=?,D22=?,D23=?,D24=?,D25=?,D26=?,D27=?,D28=?,D29=?,D30=?,D31=?  ,H1=?,H2=?,H3=?,H4=? ,H5=?,H6=?,H7=?,H8=?,H9=?,H10=?,H11=?,H12=?,H13=?,H14=?,H15=?,H16=?,H17=?,H18=?,H19=?,H20=?,H21=?,H22=?,H23=?,H24=?,H25=?,H26=?,H27=?,H28=?,H29=?,H30=?,H31=? ,OT1=?,OT2=?,OT3=?,OT4=?,OT5=?,OT6=?,OT7=?,OT8=?,OT9=?,OT10=?,OT11=?,OT12=?,OT13=?,OT14=?,OT15=?,OT16=?,OT17=?,OT18=?,OT19=?,OT20=?,OT21=?,OT22=?,OT23=?,OT24=?,OT25=?,OT26=?,OT27=?,OT28=?,OT29=?,OT30=?,OT31=?  ,Food_=?, Cout_=?  Where personID= " & id & " and OrderShift='" & Replace(OrderShift, "'", "''") & "' and  M_= " & CCmMonth.Value.Month

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NV", D(1) & "")
        cExecute.sqlParameter_Value("@p2", "NV", D(2))
        cExecute.sqlParameter_Value("@p3", "NV", D(3))
        cExecute.sqlParameter_Value("@p4", "NV", D(4))
        cExecute.sqlParameter_Value("@p5", "NV", D(5))
        cExecute.sqlParameter_Value("@p6", "NV", D(6))
        cExecute.sqlParameter_Value("@p7", "NV", D(7))
        cExecute.sqlParameter_Value("@p8", "NV", D(8))
        cExecute.sqlParameter_Value("@p9", "NV", D(9))
        cExecute.sqlParameter_Value("@p10", "NV", D(10))
        cExecute.sqlParameter_Value("@p11", "NV", D(11))
        cExecute.sqlParameter_Value("@p12", "NV", D(12))
        cExecute.sqlParameter_Value("@p13", "NV", D(13))
        cExecute.sqlParameter_Value("@p14", "NV", D(14))
        cExecute.sqlParameter_Value("@p15", "NV", D(15))
        cExecute.sqlParameter_Value("@p16", "NV", D(16))
        cExecute.sqlParameter_Value("@p17", "NV", D(17))
        cExecute.sqlParameter_Value("@p18", "NV", D(18))
        cExecute.sqlParameter_Value("@p19", "NV", D(19))
        cExecute.sqlParameter_Value("@p20", "NV", D(20))
        cExecute.sqlParameter_Value("@p21", "NV", D(21))
        cExecute.sqlParameter_Value("@p22", "NV", D(22))
        cExecute.sqlParameter_Value("@p23", "NV", D(23))
        cExecute.sqlParameter_Value("@p24", "NV", D(24))
        cExecute.sqlParameter_Value("@p25", "NV", D(25))
        cExecute.sqlParameter_Value("@p26", "NV", D(26))
        cExecute.sqlParameter_Value("@p27", "NV", D(27))
        cExecute.sqlParameter_Value("@p28", "NV", D(28))
        cExecute.sqlParameter_Value("@p29", "NV", D(29))
        cExecute.sqlParameter_Value("@p30", "NV", D(30))
        cExecute.sqlParameter_Value("@p31", "NV", D(31))

        ' The H flags are sent as booleans. They are the same values that excluded a day from
        ' tmpFood.
        cExecute.sqlParameter_Value("@p32", "B", H(1))
        cExecute.sqlParameter_Value("@p33", "B", H(2))
        cExecute.sqlParameter_Value("@p34", "B", H(3))
        cExecute.sqlParameter_Value("@p35", "B", H(4))
        cExecute.sqlParameter_Value("@p36", "B", H(5))
        cExecute.sqlParameter_Value("@p37", "B", H(6))
        cExecute.sqlParameter_Value("@p38", "B", H(7))
        cExecute.sqlParameter_Value("@p39", "B", H(8))
        cExecute.sqlParameter_Value("@p40", "B", H(9))
        cExecute.sqlParameter_Value("@p41", "B", H(10))
        cExecute.sqlParameter_Value("@p42", "B", H(11))
        cExecute.sqlParameter_Value("@p43", "B", H(12))
        cExecute.sqlParameter_Value("@p44", "B", H(13))
        cExecute.sqlParameter_Value("@p45", "B", H(14))
        cExecute.sqlParameter_Value("@p46", "B", H(15))
        cExecute.sqlParameter_Value("@p47", "B", H(16))
        cExecute.sqlParameter_Value("@p48", "B", H(17))
        cExecute.sqlParameter_Value("@p49", "B", H(18))
        cExecute.sqlParameter_Value("@p50", "B", H(19))
        cExecute.sqlParameter_Value("@p51", "B", H(20))
        cExecute.sqlParameter_Value("@p52", "B", H(21))
        cExecute.sqlParameter_Value("@p53", "B", H(22))
        cExecute.sqlParameter_Value("@p54", "B", H(23))
        cExecute.sqlParameter_Value("@p55", "B", H(24))
        cExecute.sqlParameter_Value("@p56", "B", H(25))
        cExecute.sqlParameter_Value("@p57", "B", H(26))
        cExecute.sqlParameter_Value("@p58", "B", H(27))
        cExecute.sqlParameter_Value("@p59", "B", H(28))
        cExecute.sqlParameter_Value("@p60", "B", H(29))
        cExecute.sqlParameter_Value("@p61", "B", H(30))
        cExecute.sqlParameter_Value("@p62", "B", H(31))

        ' OT values are sent as integers; Button1_Click resets them to 0 for each person.
        cExecute.sqlParameter_Value("@p63", "I", OT(1))
        cExecute.sqlParameter_Value("@p64", "I", OT(2))
        cExecute.sqlParameter_Value("@p65", "I", OT(3))
        cExecute.sqlParameter_Value("@p66", "I", OT(4))
        cExecute.sqlParameter_Value("@p67", "I", OT(5))
        cExecute.sqlParameter_Value("@p68", "I", OT(6))
        cExecute.sqlParameter_Value("@p69", "I", OT(7))
        cExecute.sqlParameter_Value("@p70", "I", OT(8))
        cExecute.sqlParameter_Value("@p71", "I", OT(9))
        cExecute.sqlParameter_Value("@p72", "I", OT(10))
        cExecute.sqlParameter_Value("@p73", "I", OT(11))
        cExecute.sqlParameter_Value("@p74", "I", OT(12))
        cExecute.sqlParameter_Value("@p75", "I", OT(13))
        cExecute.sqlParameter_Value("@p76", "I", OT(14))
        cExecute.sqlParameter_Value("@p77", "I", OT(15))
        cExecute.sqlParameter_Value("@p78", "I", OT(16))
        cExecute.sqlParameter_Value("@p79", "I", OT(17))
        cExecute.sqlParameter_Value("@p80", "I", OT(18))
        cExecute.sqlParameter_Value("@p81", "I", OT(19))
        cExecute.sqlParameter_Value("@p82", "I", OT(20))
        cExecute.sqlParameter_Value("@p83", "I", OT(21))
        cExecute.sqlParameter_Value("@p84", "I", OT(22))
        cExecute.sqlParameter_Value("@p85", "I", OT(23))
        cExecute.sqlParameter_Value("@p86", "I", OT(24))
        cExecute.sqlParameter_Value("@p87", "I", OT(25))
        cExecute.sqlParameter_Value("@p88", "I", OT(26))
        cExecute.sqlParameter_Value("@p89", "I", OT(27))
        cExecute.sqlParameter_Value("@p90", "I", OT(28))
        cExecute.sqlParameter_Value("@p91", "I", OT(29))
        cExecute.sqlParameter_Value("@p92", "I", OT(30))
        cExecute.sqlParameter_Value("@p93", "I", OT(31))

        ' Food_ is the day count times the rate typed in TextBox1. For example, 20 days at "45"
        ' gives 900. Val reads leading digits only, so text with no leading number gives 0.
        cExecute.sqlParameter_Value("@p94", "F", tmpFood * Val(TextBox1.Text))
        cExecute.sqlParameter_Value("@p95", "F", tmpFood)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
    End Sub


    ''' <summary>
    ''' Fills DataTime with each person and their ID_Shifttemplate, ordered by PersonCode.
    ''' LoginTime.sqlForm and LoginTime.L_Wh are placed between the select list and the join, and
    ''' after the join.
    ''' </summary>
    Sub LoadData()
        Try
            ds_Table.Tables("DataTime").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT PNT_Person.PersonID,  TAP_DataTime.ID_Shifttemplate " & LoginTime.sqlForm & "    INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " & LoginTime.L_Wh & " order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "DataTime")
    End Sub



    ''' <summary>
    ''' Loads the person's own TAM_Work row for the selected year and month, which Ck_Data reads as
    ''' ShiftEmp.
    ''' </summary>
    Sub LoadShiftEmp(ByVal id As Integer)
        Try
            ds_Table.Tables("ShiftEmp").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT   TAM_Work.* FROM TAM_Work Where   personid=" & id & " and  Work_Year = " & ccmYear.Value.Year & " and work_Month= " & CCmMonth.Value.Month
        da_Table.GetDataset(ds_Table, sqlStr, "ShiftEmp")

    End Sub
    ''' <summary>
    ''' Loads the template detail for the selected year and month. When a person has no template, id
    ''' is 0.
    ''' </summary>
    Sub Loadplate(ByVal id As Integer)
        Try
            ds_Table.Tables("Shifttemplate").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT   TAM_ShifttemplateDetail.* FROM TAM_ShifttemplateDetail Where  ID_Shifttemplate= " & id & " and  Work_Year = " & ccmYear.Value.Year & " and work_Month= " & CCmMonth.Value.Month
        da_Table.GetDataset(ds_Table, sqlStr, "Shifttemplate")

    End Sub
    ''' <summary>
    ''' LoadLang runs first so the day format conditions are in place before any data is bound. All
    ''' three pickers then start at today.
    ''' </summary>
    Private Sub FrmShiftReportHospital_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        ccmYear.Value = Now
        CCmMonth.Value = Now
        ccbDate_Save.Value = Now
    End Sub

    ''' <summary>
    ''' Opens the payroll transfer form in mode 17 with the selected year and month, which moves the
    ''' saved food amounts into payroll.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As New FrmSenTopayroll
        frm.Case_ = 17
        frm.Mtxt = "โอนค่าอาหารเข้าระบบเงินเดือน"
        frm.Y_ = ccmYear.Value
        frm.M_ = CCmMonth.Value.Month
        frm.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ShowData()
    End Sub

    ''' <summary>
    ''' Shows the export panel with the number of rows in Show and the sum of Food_, so ShowData
    ''' must have run first.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        GroupBox1.Visible = True
        Button5.Visible = False
        Label5.Text = "รวมคน= " & ds_Table.Tables("Show").Rows.Count
        Label6.Text = "รวมเงิน= " & ds_Table.Tables("Show").Compute("SUM(Food_)", "")

    End Sub

    ''' <summary>
    ''' Writes one line per person with a positive Food_ to a file on the root of C: named after
    ''' today's date as yyyyMMdd.txt. FileMode.Create overwrites an earlier export made on the same
    ''' day.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ccbDate_Save.Value = Now
        GroupBox1.Visible = False
        Dim path As String = "c:\"
        Dim row_time As DataRow
        Dim file As System.IO.FileStream = New System.IO.FileStream(path & Format(ccbDate_Save.Value.Date, "yyyyMMdd") & ".txt", System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read)
        Dim file2 As System.IO.StreamWriter = New System.IO.StreamWriter(file)
        For Each row_time In ds_Table.Tables("Show").Rows
            If row_time("Food_") > 0 Then
                ' Layout: PersonCode padded with spaces or cut to exactly 17 characters, then the
                ' date as dd/MM/yyyy, a space and the amount. For example, code E001 takes 4
                ' characters plus 13 spaces.
                file2.WriteLine(Mid(row_time("PersonCode") & Space(17), 1, 17) & Format(ccbDate_Save.Value.Date, "dd/MM/yyyy") & " " & row_time("Food_"))
            End If
        Next
        ' The writer is closed before the stream so its buffered lines are flushed to the file.
        file2.Close()
        file.Close()

        Button5.Visible = True
        MessageBox.Show("บันทึกเสร็จเรียบร้อย")
    End Sub

    ''' <summary>
    ''' Cancels the export panel and brings back Button5, returning to the state before Button5 was
    ''' pressed.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        GroupBox1.Visible = False
        Button5.Visible = True
    End Sub
End Class
