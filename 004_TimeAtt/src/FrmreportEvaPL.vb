''' <summary>
''' Runs an evaluation report and recalculates stored grades for one evaluation round, chosen by
''' month, year and round number. Button11 checks the inputs and builds a filter from the optional
''' unit and set pickers. It then hands the report file, formulas and an SQL FROM…ORDER BY text to
''' the cry1 report control. Buttons 1 to 4 each load the round's EVP_MainEvolution rows, map one
''' score column onto the EVM_Grade bands and write the matching grade name back row by row. The
''' load handler fills the pickers first, and the grade routines share ds1 and dschk, which they
''' clear and refill on each call.
''' </summary>
Public Class FrmreportEvaPL
    ''' <summary>
    ''' Holds the Cploop1 table read by all four grade routines; each routine clears and refills it,
    ''' so only the latest run's rows are kept.
    ''' </summary>
    Dim ds1 As New DataSet
    Dim dsmy As New DataSet
    ''' <summary>
    ''' Shared by the load-time lookups: the Cmb1, Cmb2, mon, year1 and sett tables sit side by side
    ''' here and back the pickers.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Three readers on the same connection: da fills the lookups, dac loads the round rows into
    ''' ds1, and dachk loads the grade bands into dschk.
    ''' </summary>
    Dim da As New Mydata(adoConn, "", "")
    Dim getmaster As New GetMasterData
    Dim GetMasterData As New GetMasterData
    Dim dac As New Mydata(adoConn, "", "")
    Dim dachk As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Holds the EVM_Grade bands; getgrade reloads it at the start of every grade routine, so band
    ''' changes in the database apply on the next click.
    ''' </summary>
    Dim dschk As New DataSet
    ''' <summary>
    ''' When this equals "NC", Button11 switches to the NC report file and sets formula 3 from
    ''' NCpmc1; nothing in this class assigns either field.
    ''' </summary>
    Public ncscase As String
    Public NCpmc1 As String


    ''' <summary>
    ''' Month, year and round number are required. Each range pair (combos 1–2, combos 3–4) must be
    ''' filled at both ends or left empty. A failed check shows a message, focuses the missing
    ''' control and stops before cry1 is touched.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
            Exit Sub
        End If

        If cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
            Exit Sub
        End If
        If Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
            Exit Sub
        End If


        If MultiColumnCombo1.Text <> "" And MultiColumnCombo2.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            MultiColumnCombo2.Focus()
            Exit Sub
        End If
        If MultiColumnCombo2.Text <> "" And MultiColumnCombo1.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            MultiColumnCombo1.Focus()
            Exit Sub
        End If

        If MultiColumnCombo3.Text <> "" And MultiColumnCombo4.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            MultiColumnCombo4.Focus()
            Exit Sub
        End If
        If MultiColumnCombo4.Text <> "" And MultiColumnCombo3.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            MultiColumnCombo3.Focus()
            Exit Sub
        End If

        Dim frm As New FrmReportView
        frm._ReportFile = New ReportClass
        ' Connects through the cperson data source with the current TUID and TPW values.
        cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW


        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_PerEvoPL.rpt"
        ' For the NC case only the report file changes and formula 3 is added; formulas 0–2 and 4
        ' are set the same way for both files.
        If ncscase = "NC" Then
            cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_PerEvoPLNC.rpt"
            cry1.Formulas(3) = "Pnm1 = '" & NCpmc1 & "'   "
        End If

        cry1.Formulas(4) = "txt_Company = '" & LoginTime.Company_Name & "'   "
        ' Month and year go in unquoted as numbers, while the round number NO1 is quoted as text;
        ' e.g. month 3, year 5 and round "2" give Mon1 = 3, yea1 = 5, NO1 = '2'.
        cry1.Formulas(0) = "Mon1 = " & ccmMonth.Value & "   "
        cry1.Formulas(1) = "yea1 = " & cmbYear.Value & "  "
        cry1.Formulas(2) = "NO1 =  '" & Txtno.Text & "'   "

        ' mywhere collects optional AND clauses that land inside the first bracket of the WHERE;
        ' empty pickers add nothing.
        Dim mywhere As String = ""
        If MultiColumnCombo2.Text <> "" And MultiColumnCombo1.Text <> "" Then
            ' Inclusive range on the evaluated person's Cmb1ID; e.g. values 3 and 7 append AND
            ' PNT_Person_1.Cmb1ID >= 3 AND PNT_Person_1.Cmb1ID <= 7, and a reversed pair such as 7
            ' and 3 matches no rows.
            mywhere += " AND PNT_Person_1.Cmb1ID >= " & MultiColumnCombo1.Value & " AND PNT_Person_1.Cmb1ID <= " & MultiColumnCombo2.Value & " "
        End If
     
        If MultiColumnCombo4.Text <> "" And MultiColumnCombo3.Text <> "" Then
            mywhere += " AND PNT_Person_1.Cmb2ID >= " & MultiColumnCombo3.Value & " AND PNT_Person_1.Cmb2ID <= " & MultiColumnCombo4.Value & " "
        End If


        If MultiColumnCombo5.Text <> "" Then
            ' Narrows the report to one evaluation set; with MultiColumnCombo5 empty every set
            ' appears, grouped by set_name through the ORDER BY.
            mywhere += " AND EVM_SetEvolution.set_ID = " & MultiColumnCombo5.Value & " "
        End If

        ' PNT_Person is joined twice: PNT_Person through EVM_GroupDetail and PNT_Person_1 through
        ' EVM_PersonEvaluation, and the filters apply to PNT_Person_1. The per1–per3 slots use
        ' LEFT joins, so an empty slot keeps the row. Kept rows need ResignStatus = 1,
        ' ChkDeletePerson = 1 and BlockOutPL of 0 or NULL.
        Dim sqlso As String = "FROM    EVM_GroupDetail EVM_GroupDetail INNER JOIN EVM_PersonEvaluation EVM_PersonEvaluation ON " & _
                         "  EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id " & _
                         "    INNER JOIN PNT_Person PNT_Person ON " & _
                         "  EVM_GroupDetail.PersonID = PNT_Person.PersonID " & _
                         "    INNER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
                         "  EVM_GroupDetail.set_id = EVM_SetEvolution.set_id " & _
                         "    INNER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
                         "  PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
                         "    INNER JOIN PNM_Position PNM_Position ON " & _
                         "  PNT_Person.PositionID = PNM_Position.PositionID " & _
                         "    INNER JOIN PNT_Person PNT_Person_1 ON " & _
                         "  EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID " & _
                         "    INNER JOIN PNM_Initial PNM_Initial ON " & _
                         "  PNT_Person.InitialID = PNM_Initial.InitialID " & _
                         "    LEFT OUTER JOIN PNT_Person PNT_Person_12 ON " & _
                         "  EVM_PersonEvaluation.per2 = PNT_Person_12.PersonID " & _
                         "    LEFT OUTER JOIN PNT_Person PNT_Person_13 ON " & _
                         "  EVM_PersonEvaluation.per3 = PNT_Person_13.PersonID " & _
                         "    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON " & _
                         "  PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID " & _
                         "    LEFT OUTER JOIN PNM_Cmb4 PNM_Cmb4 ON " & _
                         "  PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID " & _
                         "    LEFT OUTER JOIN PNT_Person PNT_Person_11 ON " & _
                         "  EVM_PersonEvaluation.per1 = PNT_Person_11.PersonID " & _
                         "    INNER JOIN PNM_Position PNM_Position_1 ON " & _
                         "  PNT_Person_1.PositionID = PNM_Position_1.PositionID " & _
                         " LEFT OUTER JOIN PNM_Cmb4 PNM_Cmb4_1 ON " & _
                         "  PNT_Person_11.Cmb4ID = PNM_Cmb4_1.Cmb4ID " & _
                         "    INNER JOIN PNM_Initial PNM_Initial_1 ON " & _
                         "  PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
                         "    INNER JOIN PNM_Cmb1 PNM_Cmb1_1 ON " & _
                         "  PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID " & _
                         "    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_2 ON " & _
                         "  PNT_Person_12.Cmb3ID = PNM_Cmb3_2.Cmb3ID " & _
                         "    LEFT OUTER JOIN PNM_Cmb4 PNM_Cmb4_2 ON " & _
                         "  PNT_Person_12.Cmb4ID = PNM_Cmb4_2.Cmb4ID " & _
                         "    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_3 ON " & _
                         "  PNT_Person_13.Cmb3ID = PNM_Cmb3_3.Cmb3ID " & _
                         "    LEFT OUTER JOIN PNM_Cmb4 PNM_Cmb4_3 ON " & _
                         "  PNT_Person_13.Cmb4ID = PNM_Cmb4_3.Cmb4ID " & _
                         "    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON " & _
                         "  PNT_Person_11.Cmb3ID = PNM_Cmb3_1.Cmb3ID " & _
                         " where ( PNT_Person_1.ResignStatus = 1 " & _
                         " and PNT_Person_1.ChkDeletePerson = 1 " & _
                         "  " & mywhere & "   ) and  (EVM_PersonEvaluation.BlockOutPL = 0  " & _
                         "  or EVM_PersonEvaluation.BlockOutPL is null ) ORDER BY " & _
                         "  EVM_SetEvolution.set_name ASC, " & _
                         "  PNM_Cmb1_1.Cmb1NameT ASC, " & _
                         "  EVM_GroupDetail.grd_id ASC"

        cry1.FindForm()
        cry1.WindowState = Crystal.WindowStateConstants.crptMaximized
        cry1.SQLQuery = sqlso
        ' Action = 1 runs the report with the settings above; Reset follows so values from this
        ' run, such as the NC formula, don't carry into the next one.
        cry1.Action = 1
        cry1.Reset()
    End Sub

    ''' <summary>
    ''' Loads distinct years into the year1 table of the shared ds; cmbYear.Value later feeds both
    ''' the yea1 formula and the yea_id filter of the grade routines.
    ''' </summary>
    Private Sub year()
        sqlStr = "select distinct yea_id ,yea_nameT from EVM_Year order by yea_nameT desc "
        da.GetDataset(ds, sqlStr, "year1", False)
        Me.cmbYear.SetDataBinding(ds, "year1")

    End Sub
    ''' <summary>
    ''' Same pattern for months; ccmMonth.Value feeds the Mon1 formula and the mon_id filter.
    ''' </summary>
    Private Sub mon()
        sqlStr = "select distinct mon_id ,mon_nameT from EVM_month order by mon_nameT desc "
        da.GetDataset(ds, sqlStr, "mon", False)
        Me.ccmMonth.SetDataBinding(ds, "mon")
    End Sub
    ''' <summary>
    ''' Lists evaluation sets for MultiColumnCombo5, the optional set_ID filter used in Button11.
    ''' </summary>
    Private Sub setEVM()
        sqlStr = "select distinct set_id ,set_name from EVM_SetEvolution order by set_name desc "
        da.GetDataset(ds, sqlStr, "sett", False)
        Me.MultiColumnCombo5.SetDataBinding(ds, "sett")
    End Sub
    ''' <summary>
    ''' Both ends of each range pair bind to one shared table, so the lower and upper pickers offer
    ''' the same list. Labels 15 and 5 take their captions from LoginTime to name the Cmb1 and Cmb2
    ''' ranges.
    ''' </summary>
    Private Sub FrmreportEvaPL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.GetMasterData.GetCmb1(ds, da)
        MultiColumnCombo1.DataSource = ds.Tables("Cmb1")
        MultiColumnCombo2.DataSource = ds.Tables("Cmb1")

        Me.GetMasterData.GetCmb2(ds, da)
        MultiColumnCombo3.DataSource = ds.Tables("Cmb2")
        MultiColumnCombo4.DataSource = ds.Tables("Cmb2")

        mon()
        year()
        Label15.Text = LoginTime.L_Cmb1
        Label5.Text = LoginTime.L_Cmb2
        setEVM()
    End Sub
    ''' <summary>
    ''' On the first call dschk has no EVM_Grade table, so Clear throws and the empty Catch lets the
    ''' load go ahead; later calls empty the old rows before the reload.
    ''' </summary>
    Private Sub getgrade()
        sqlStr = "select * from EVM_Grade"
        Try
            dschk.Tables("EVM_Grade").Clear()
        Catch ex As Exception
        End Try
        dachk.GetDataset(dschk, sqlStr, "EVM_Grade", False)
    End Sub
    ''' <summary>
    ''' Regrades the chosen round from its Finalpoint column and writes both Grade_Name and gde_id.
    ''' The round number is read with Val, so "12a" becomes 12 and non-numeric text becomes 0.
    ''' </summary>
    Private Sub processAck()
        getgrade()
        Dim val1 As Double
        Dim val2 As Double
        ' Record(0) is the row total and Record(1) the count of rows done so far; Record(2) is
        ' only zeroed.
        Dim Record(2) As Int64

        Dim errMsg As String = ""
        Dim sqlStr As String = "SELECT   distinct mev_evl,PersonID ,mev_code, Finalpoint" & _
                " ,set_id ,yea_id,mev_no,mon_id,mev_id " & _
                "FROM         EVP_MainEvolution " & _
                " where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & " " & _
                " and mon_id = " & ccmMonth.Value & " " & _
                "  order by mev_code  "
        Try
            ' Same first-call guard as getgrade: Clear fails while Cploop1 does not exist yet.
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception

        End Try
        dac.GetDataset(ds1, sqlStr, "Cploop1", False)
        val2 = 0
        Record(0) = 0
        Record(1) = 0
        Record(2) = 0
        Record(0) = ds1.Tables("Cploop1").Rows.Count
        Dim forperson As Double
        Dim pos As Double
        Dim ohpos As Double
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0
        ' Each row is graded and saved on its own; a failed update records its message and the
        ' loop moves on to the next row.
        For Each row1 As DataRow In ds1.Tables("Cploop1").Rows
            val1 = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True


            pos = 0
            forperson = 0
            ohpos = 0
            Dim tnet As Double = 0
            ' DoEvents lets the form repaint the progress bar and group box between rows, since
            ' this loop runs on the UI thread.
            Application.DoEvents()
            Record(1) = Record(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Percentage of rows done, truncated; e.g. 3 of 8 rows gives Int(37.5) = 37.
                ' Record(0) cannot be zero here because the loop only runs when rows exist. Once
                ' BarValue reaches BarMax, later updates are skipped.
                XtraProgressBar1.BarValue = Int(Record(1) / Record(0) * 100)
                XtraProgressBar1.TextBegin = "คำนวนการประเมินApprisal...   "
                XtraProgressBar1.BarPerformStep(False)
            End If

            Dim tolnetshow2 As Double = 0
            Dim gde_id As Integer

            Try
                ' If Val cannot convert the stored score it throws, and the score falls back to 0,
                ' which is then graded like any other value.
                ohpos = Val(row1("Finalpoint"))

            Catch ex As Exception
                ohpos = 0
            End Try
            Dim arr_tchbwd As New ArrayList
            Dim gde_name As String = ""
            ' Bands are checked in table order, and the first one whose inclusive start–end range
            ' holds the score wins, so overlapping bands resolve to the earlier row. With no
            ' match, gde_name stays empty and gde_id stays 0; e.g. a score of 79.5 between bands
            ' 70–79 and 80–89 fits neither and saves a blank grade.
            For Each row2 As DataRow In dschk.Tables("EVM_Grade").Rows
                gde_id = 0
                ' Band edges are converted to Integer, so a fractional edge stored in the table is
                ' rounded before the comparison.
                Dim bandStart As Integer = row2("gde_startpoint")
                Dim bandEnd As Integer = row2("gde_endpoint")
                If ohpos >= bandStart And ohpos <= bandEnd Then

                    gde_id = row2("gde_id")
                    gde_name = row2("gde_name")
                    Exit For
                End If
            Next


            Try

                ' Single quotes in the grade name are doubled so the name stays inside the SQL
                ' literal; the row is addressed by its mev_id from the loaded data.
                sqlStr = "Update  EVP_MainEvolution set Grade_Name   = '" & Replace(gde_name, "'", "''") & "' , gde_id = " & CStr(gde_id)
                sqlStr = sqlStr + "  where mev_id = " & row1("mev_id") & " "

                ' Each row gets its own transaction and commit, so rows saved before a later
                ' failure stay saved.
                cExecute.sqlStr = sqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch exx As Exception
                ' Only the last error message survives; earlier ones are overwritten.
                errMsg = exx.Message


            End Try


        Next
       

        ' The completion message appears only when every update succeeded; otherwise only the last
        ' error is shown.
        If errMsg <> "" Then MsgBox(errMsg) Else MsgBox("คำนวนเรียบร้อย")

        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False
        Button11.Enabled = True

    End Sub
    ''' <summary>
    ''' Buttons 1 to 4 each start one grade routine, for Finalpoint, FinalpointP1, Finalpointp2 and
    ''' Finalpointp3 in that order.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        processAck()
    End Sub

    ''' <summary>
    ''' Same flow as processAck, but it grades FinalpointP1 and writes only Grade_Namep1.
    ''' </summary>
    Private Sub processAck1()
        getgrade()
        Dim val1 As Double
        Dim val2 As Double
        Dim Record(2) As Int64

        Dim errMsg As String = ""
        Dim sqlStr As String = "SELECT   distinct mev_evl,PersonID ,mev_code, FinalpointP1" & _
                " ,set_id ,yea_id,mev_no,mon_id,mev_id " & _
                "FROM         EVP_MainEvolution " & _
                " where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & " " & _
                " and mon_id = " & ccmMonth.Value & " " & _
                "  order by mev_code  "

        Try
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception

        End Try
        ' Reuses the Cploop1 table, so the rows from a previous grade routine are cleared first.
        dac.GetDataset(ds1, sqlStr, "Cploop1", False)
        val2 = 0
        Record(0) = 0
        Record(1) = 0
        Record(2) = 0
        Record(0) = ds1.Tables("Cploop1").Rows.Count
        Dim forperson As Double
        Dim pos As Double
        Dim ohpos As Double
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0
        For Each row1 As DataRow In ds1.Tables("Cploop1").Rows
            val1 = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True


            pos = 0
            forperson = 0
            ohpos = 0
            Dim tnet As Double = 0
            Application.DoEvents()
            Record(1) = Record(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Record(1) / Record(0) * 100)
                XtraProgressBar1.TextBegin = "คำนวนการประเมินApprisal...   "
                XtraProgressBar1.BarPerformStep(False)
            End If

            Dim tolnetshow2 As Double = 0

            Try
                ' A score that Val cannot convert throws and is graded as 0.
                ohpos = Val(row1("FinalpointP1"))

            Catch ex As Exception
                ohpos = 0
            End Try

            Dim arr_tchbwd As New ArrayList
            Dim gde_name As String = ""
            Dim gde_id As Integer
            ' First inclusive band in table order wins; no match saves an empty name.
            For Each row2 As DataRow In dschk.Tables("EVM_Grade").Rows
                gde_id = 0
                Dim bandStart As Integer = row2("gde_startpoint")
                Dim bandEnd As Integer = row2("gde_endpoint")
                If ohpos >= bandStart And ohpos <= bandEnd Then

                    gde_id = row2("gde_id")
                    gde_name = row2("gde_name")
                    Exit For
                End If
            Next
            Try

                ' Writes only the name column; gde_id on the row is left as it was.
                sqlStr = "Update  EVP_MainEvolution set Grade_Namep1   = '" & Replace(gde_name, "'", "''") & "' "
                sqlStr = sqlStr + "  where mev_id = " & row1("mev_id") & " "

                cExecute.sqlStr = sqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch exx As Exception
                errMsg = exx.Message


            End Try

        Next
        If errMsg <> "" Then MsgBox(errMsg) Else MsgBox("คำนวนเรียบร้อย")
      
        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False
        Button11.Enabled = True
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        processAck1()
    End Sub
    ''' <summary>
    ''' Grades Finalpointp2 into Grade_Namep2 with the same band lookup and per-row commit as
    ''' processAck1.
    ''' </summary>
    Private Sub processAck2()
        getgrade()
        Dim val1 As Double
        Dim val2 As Double
        Dim Record(2) As Int64
        Dim errMsg As String = ""
        Dim sqlStr As String = "SELECT   distinct mev_evl,PersonID ,mev_code, Finalpointp2" & _
               " ,set_id ,yea_id,mev_no,mon_id,mev_id " & _
               "FROM         EVP_MainEvolution " & _
               " where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & " " & _
               " and mon_id = " & ccmMonth.Value & " " & _
               "  order by mev_code  "
        Try
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception

        End Try
        dac.GetDataset(ds1, sqlStr, "Cploop1", False)
        val2 = 0
        Record(0) = 0
        Record(1) = 0
        Record(2) = 0
        Record(0) = ds1.Tables("Cploop1").Rows.Count
        Dim forperson As Double
        Dim pos As Double
        Dim ohpos As Double
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0
        For Each row1 As DataRow In ds1.Tables("Cploop1").Rows
            val1 = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True


            pos = 0
            forperson = 0
            ohpos = 0
            Dim tnet As Double = 0
            Application.DoEvents()
            Record(1) = Record(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Record(1) / Record(0) * 100)
                XtraProgressBar1.TextBegin = "คำนวนการประเมินApprisal...   "
                XtraProgressBar1.BarPerformStep(False)
            End If

            Dim tolnetshow2 As Double = 0

            Try
                ' A score that Val cannot convert throws and is graded as 0.
                ohpos = Val(row1("Finalpointp2"))

            Catch ex As Exception
                ohpos = 0
            End Try
            Dim arr_tchbwd As New ArrayList
            Dim gde_name As String = ""
            Dim gde_id As Integer
            For Each row2 As DataRow In dschk.Tables("EVM_Grade").Rows
                gde_id = 0
                Dim bandStart As Integer = row2("gde_startpoint")
                Dim bandEnd As Integer = row2("gde_endpoint")
                If ohpos >= bandStart And ohpos <= bandEnd Then

                    gde_id = row2("gde_id")
                    gde_name = row2("gde_name")
                    Exit For
                End If
            Next
            Try

                ' Quotes are doubled as in the other routines, and only Grade_Namep2 is written.
                sqlStr = "Update  EVP_MainEvolution set Grade_Namep2   = '" & Replace(gde_name, "'", "''") & "' "
                sqlStr = sqlStr + " where mev_id = " & row1("mev_id") & " "
                cExecute.sqlStr = sqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch exx As Exception
                errMsg = exx.Message

            End Try
        Next
        
        ' Shows the last error if any update failed, else the completion message.
        If errMsg <> "" Then MsgBox(errMsg) Else MsgBox("คำนวนเรียบร้อย")
        
        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False
        Button11.Enabled = True
    End Sub
    ''' <summary>
    ''' Grades Finalpointp3 into Grade_Namep3 with the same steps as processAck2.
    ''' </summary>
    Private Sub processAck3()
        getgrade()
        Dim val1 As Double
        Dim val2 As Double
        Dim Record(2) As Int64
        Dim errMsg As String = ""
        Dim sqlStr As String = "SELECT   distinct mev_evl,PersonID ,mev_code, Finalpointp3" & _
              " ,set_id ,yea_id,mev_no,mon_id,mev_id " & _
              "FROM         EVP_MainEvolution " & _
              " where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & " " & _
              " and mon_id = " & ccmMonth.Value & " " & _
              "  order by mev_code  "
        Try
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception

        End Try
        dac.GetDataset(ds1, sqlStr, "Cploop1", False)
        val2 = 0
        Record(0) = 0
        Record(1) = 0
        Record(2) = 0
        Record(0) = ds1.Tables("Cploop1").Rows.Count
        Dim forperson As Double
        Dim pos As Double
        Dim ohpos As Double
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0
        For Each row1 As DataRow In ds1.Tables("Cploop1").Rows
            val1 = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True


            pos = 0
            forperson = 0
            ohpos = 0
            Dim tnet As Double = 0
            Application.DoEvents()
            Record(1) = Record(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Record(1) / Record(0) * 100)
                XtraProgressBar1.TextBegin = "คำนวนการประเมินApprisal...   "
                XtraProgressBar1.BarPerformStep(False)
            End If

            Dim tolnetshow2 As Double = 0

            Try
                ' A score that Val cannot convert throws and is graded as 0.
                ohpos = Val(row1("Finalpointp3"))

            Catch ex As Exception
                ohpos = 0
            End Try
            Dim arr_tchbwd As New ArrayList
            Dim gde_name As String = ""
            Dim gde_id As Integer
            For Each row2 As DataRow In dschk.Tables("EVM_Grade").Rows
                gde_id = 0
                Dim bandStart As Integer = row2("gde_startpoint")
                Dim bandEnd As Integer = row2("gde_endpoint")
                If ohpos >= bandStart And ohpos <= bandEnd Then

                    gde_id = row2("gde_id")
                    gde_name = row2("gde_name")
                    Exit For
                End If
            Next
            Try

                ' Only Grade_Namep3 is written, with doubled quotes keeping the name inside the
                ' literal.
                sqlStr = "Update  EVP_MainEvolution set Grade_Namep3   = '" & Replace(gde_name, "'", "''") & "' "
                sqlStr = sqlStr + " where mev_id = " & row1("mev_id") & " "

                cExecute.sqlStr = sqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch exx As Exception
                errMsg = exx.Message
            End Try
        Next
        ' Shows the last error if any update failed, else the completion message.
        If errMsg <> "" Then MsgBox(errMsg) Else MsgBox("คำนวนเรียบร้อย")

        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False
        Button11.Enabled = True
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        processAck2()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        processAck3()
    End Sub

    ''' <summary>
    ''' Opens FrmreportEva as a modal dialog centred on this form, which waits until it closes.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim ch As New FrmreportEva
        ch.StartPosition = FormStartPosition.CenterParent
        ch.ShowDialog()
    End Sub
End Class
