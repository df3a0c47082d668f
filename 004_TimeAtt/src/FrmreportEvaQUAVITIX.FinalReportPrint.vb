' Prints an evaluation report through the Crystal Reports control cry1 after checking that a
' month, a year and a round number have been chosen. The shared string strmal picks one of two
' flows, "akorat" or "INK". Each flow first tries to add score and grade columns to
' EVP_MainEvolution through cExecute and ignores any failure; the "akorat" flow then also calls
' processAck. Each flow next picks a .rpt layout and builds a WHERE fragment in sqlfil from the
' code range, the three radio buttons, LoginTime.TypeProcess, MultiColumnCombo3 and the period. It
' fills three label formulas from the tblLabel table and appends sqlfil to a FROM ... ORDER BY
' text, which goes to cry1.SQLQuery before the report runs with Action = 1 and Reset clears the
' control.
Imports System.Data.SqlClient
Imports ShareFunction
Imports Janus.Windows.GridEX
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handler that does all the work in one pass: validate, change the schema, build the
    ''' filter, build the query, run the report. Both Case branches repeat the same steps with small
    ''' differences, so a change to the filter or join text usually has to be made in both branches,
    ''' and in both the TypeProcess 143 and flat SQL forms inside each branch.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Receives the full FROM ... ORDER BY text near the end of whichever branch runs; it is
        ' only assigned inside the two Case branches.
        Dim sql As String
        ' The checks run in the order month, year, round number. The first empty control gets a
        ' message and the focus, and the handler returns before any schema change or report work.
        ' Later code relies on this: it appends the year, month and round conditions without
        ' rechecking them.
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
            Exit Sub
        End If
        ' The year must be present because both branches put cmbYear.Value into the filter. The
        ' INK branch also depends on it so that sqlfil is never empty when the round condition is
        ' appended with a leading " and".
        If cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
            Exit Sub
        End If
        ' Txtno is free text for the round number. It is later quoted with its single quotes
        ' doubled, so an entry such as 1'A becomes '1''A' in the SQL.
        If Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
            Exit Sub
        End If
        ' Only "akorat" and "INK" lead to a report. Any other value of strmal falls into the empty
        ' Case Else, so the click ends after validation with no output and no schema change.
        Select Case strmal
            Case "akorat"
                ' Each schema step sets cExecute.sqlStr, calls cmdConnection, then calls
                ' ExecuteNonQuery, in that order. The empty Catch lets the handler go on when the
                ' ALTER fails, for example when the column was added on an earlier click, because
                ' SQL Server refuses a duplicate column name.
                Try
                    cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalPointAck1   float  NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                Try
                    ' Second nullable float column; it is attempted even if the previous ALTER
                    ' failed, because each step has its own Try.
                    cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalPointAck   float  NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                Try
                    ' Third column, a nullable varchar(50). With this, all three akorat columns
                    ' have been attempted before processAck runs.
                    cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add GradeAck   varchar(50)  NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                ' Runs only in the akorat flow, after the three column steps and before any report
                ' setup. The INK flow has no matching call.
                processAck()

                Dim objForm As New FrmReportView
                Dim myReport As New ReportClass
                objForm._ReportFile = myReport

                ' The connection string names the ODBC data source cperson and takes the user and
                ' password from TUID and TPW. It is set before the layout and query so the report
                ' runs against that source.
                cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
                ' With no radio button checked, the layout comes from the TypeProcess and strmal
                ' chain below. With any radio button checked, the layout is fixed and the choice
                ' moves into the set_one, set_two or set_three filter.
                If Not RadioButton1.Checked And Not RadioButton2.Checked And Not RadioButton3.Checked Then
                    ' TypeProcess 143 is tested before strmal, so it overrides every
                    ' strmal-specific layout.
                    If LoginTime.TypeProcess = 143 Then      'ฟาร์ม
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"
                    ElseIf strmal = "Y" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdmal.rpt"
                    ElseIf strmal = "quavitix" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kata.rpt"
                    ElseIf strmal = "SG" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1SG.rpt"
                    ElseIf strmal = "NC" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdNC.rpt"
                    ElseIf strmal = "akorat" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdACK.rpt"
                    ElseIf strmal = "INK" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdINK.rpt"
                    Else
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1std.rpt"
                    End If
                Else
                    ' All three radio buttons load the same layout file. What separates them is
                    ' the EVM_SetEvolution flag added to the filter further down.
                    If RadioButton1.Checked = True Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"
                    ElseIf RadioButton2.Checked = True Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"
                    ElseIf RadioButton3.Checked = True Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"
                    End If
                End If
                ' Hides the group tree pane in the report window.
                cry1.WindowShowGroupTree = False
                Dim sqlfil As String
                ' sqlfil starts empty, and whether it is still empty decides later whether a
                ' condition opens with " where" or joins with " and".
                sqlfil = ""
                ' When both code combos are filled, the filter is an inclusive string range on
                ' mev_code. For example, A001 and A010 give mev_code >= 'A001' and mev_code <=
                ' 'A010', compared as text, not as numbers.
                If MultiColumnCombo1.Text <> "" And MultiColumnCombo2.Text <> "" Then
                    sqlfil = " EVP_MainEvolution.mev_code >= " & "'" & Replace(MultiColumnCombo1.Text, "'", "''") & "'" & "  and  " & " EVP_MainEvolution.mev_code <= " & "'" & Replace(MultiColumnCombo2.Text, "'", "''") & "'" & "    "
                Else
                    ' Here at most one combo has text, so the filter is an exact match on that
                    ' code. If neither has text, sqlfil stays empty.
                    If MultiColumnCombo1.Text <> "" Then
                        sqlfil = " EVP_MainEvolution.mev_code  = " & "'" & Replace(MultiColumnCombo1.Text, "'", "''") & "'" & "   "
                    End If
                    If MultiColumnCombo2.Text <> "" Then
                        sqlfil = " EVP_MainEvolution.mev_code  = " & "'" & Replace(MultiColumnCombo2.Text, "'", "''") & "'" & "   "
                    End If
                End If
                ' A code filter exists, so the keyword is put in front of it and every set
                ' condition below joins with " and".
                If sqlfil <> "" Then
                    sqlfil = " Where  " & sqlfil
                    ' With no radio button, TypeProcess 143 keeps only sets whose three flags are
                    ' all different from 1; otherwise no set condition is added. A NULL flag fails
                    ' the <> 1 test in SQL, so such rows drop out as well.
                    If Not RadioButton1.Checked And Not RadioButton2.Checked And Not RadioButton3.Checked Then
                        If LoginTime.TypeProcess = 143 Then      'ฟาร์ม
                            sqlfil = sqlfil & " and EVM_SetEvolution.set_one <> 1 and EVM_SetEvolution.set_two <> 1 and EVM_SetEvolution.set_three <> 1"
                        Else

                        End If
                    Else
                        ' One checked radio button keeps only the sets whose matching flag equals
                        ' 1. Because of ElseIf, only the first checked button in the order 1, 2, 3
                        ' counts.
                        If RadioButton1.Checked = True Then
                            sqlfil = sqlfil & " and EVM_SetEvolution.set_one = 1 "
                        ElseIf RadioButton2.Checked = True Then
                            sqlfil = sqlfil & " and EVM_SetEvolution.set_two = 1 "
                        ElseIf RadioButton3.Checked = True Then
                            sqlfil = sqlfil & " and EVM_SetEvolution.set_three = 1 "
                        End If
                    End If
                Else
                    ' Same set rules as above, but no code filter exists, so each condition must
                    ' open the clause with " where" itself. With no radio button and TypeProcess
                    ' not 143, sqlfil is still empty after this block.
                    If Not RadioButton1.Checked And Not RadioButton2.Checked And Not RadioButton3.Checked Then
                        If LoginTime.TypeProcess = 143 Then      'ฟาร์ม
                            sqlfil = sqlfil & " where EVM_SetEvolution.set_one <> 1 and EVM_SetEvolution.set_two <> 1 and EVM_SetEvolution.set_three <> 1 "
                        Else
                        End If
                    Else
                        If RadioButton1.Checked = True Then
                            sqlfil = sqlfil & " where EVM_SetEvolution.set_one = 1 "
                        ElseIf RadioButton2.Checked = True Then
                            sqlfil = sqlfil & " where EVM_SetEvolution.set_two = 1 "
                        ElseIf RadioButton3.Checked = True Then
                            sqlfil = sqlfil & " where EVM_SetEvolution.set_three = 1 "
                        End If
                    End If
                End If
                ' Within this branch strmal is "akorat", so the Cmb1ID form is used.
                ' MultiColumnCombo3.Value is placed in the SQL without quotes, and IIf picks "
                ' where" only when nothing has been built yet.
                If strmal = "SG" Then
                    If MultiColumnCombo3.Text <> "" Then
                        ' The condition is on PNT_Person_1, which the joins below tie to
                        ' EVP_MainEvolution.mev_evl, not to the row's PersonID.
                        sqlfil = sqlfil & IIf(sqlfil = "", " where", " and") & " PNT_Person_1.CompanyID = " & MultiColumnCombo3.Value & " "
                    End If
                Else
                    If MultiColumnCombo3.Text <> "" Then
                        ' Same keyword choice as the SG form, matching Cmb1ID on the mev_evl
                        ' person.
                        sqlfil = sqlfil & IIf(sqlfil = "", " where", " and") & " PNT_Person_1.Cmb1ID = " & MultiColumnCombo3.Value & " "
                    End If
                End If
                ' Always runs, since validation made all three values present. For example, with
                ' year value 5, round "2" and month value 3 on an otherwise empty filter, this
                ' gives " where EVP_MainEvolution.yea_id = 5 and EVP_MainEvolution.mev_no = '2'
                ' and EVP_MainEvolution.mon_id = 3 ".
                sqlfil = sqlfil & IIf(sqlfil = "", " where", " and") & " EVP_MainEvolution.yea_id = " & cmbYear.Value & " and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and EVP_MainEvolution.mon_id = " & ccmMonth.Value & " "
                ' GettblLabel is given the form's ds and da, and the loop then reads the table
                ' named tblLabel from ds.
                getmaster.GettblLabel(ds, da)
                ' Rows with id 1, 2 and 3 fill formula slots 1, 5 and 6 as MBO1, MBO2 and MBO3,
                ' each holding the row's tblLabelT text in single quotes. Other ids are ignored,
                ' and if an id appears twice the later row wins.
                For Each ro As DataRow In ds.Tables("tblLabel").Rows
                    If ro("id") = 1 Then
                        cry1.Formulas(1) = "MBO1 = '" & ro("tblLabelT") & "' "
                    End If
                    If ro("id") = 2 Then
                        cry1.Formulas(5) = "MBO2 = '" & ro("tblLabelT") & "' "
                    End If
                    If ro("id") = 3 Then
                        cry1.Formulas(6) = "MBO3 = '" & ro("tblLabelT") & "' "
                    End If
                Next
                ' For TypeProcess 143 the joins use the ODBC { oj } outer-join escape. The three
                ' EVP_MainEvolutionBySeftFarm tables join on the five columns mev_no, yea_id,
                ' mon_id, mev_evl and set_id, so each matches only the same round, period, mev_evl
                ' person and set. Rows come out ordered by set name, then by code.
                If LoginTime.TypeProcess = 143 Then      'ฟาร์ม
                    sql = "" & _
               "FROM" & _
               "    { oj (((((((((((((((((((((((EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
               "       EVP_MainEvolution.mon_id = EVM_Month.mon_id) " & _
               "    LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
               "       EVP_MainEvolution.yea_id = EVM_Year.yea_id) " & _
               "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
               "       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id) " & _
               "    LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
               "       EVP_MainEvolution.PersonID = PNT_Person.PersonID) " & _
               "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
               "       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id) " & _
               "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
               "       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID) " & _
               "    LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmper EVP_MainEvolutionBySeftFarmper ON " & _
               "       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmper.mev_no AND" & _
               "    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmper.yea_id AND" & _
               "    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmper.mon_id AND" & _
               "    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmper.mev_evl AND" & _
               "    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmper.set_id) " & _
               "    LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmMA EVP_MainEvolutionBySeftFarmMA ON " & _
               "       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmMA.mev_no AND" & _
               "    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmMA.yea_id AND" & _
               "    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmMA.mon_id AND" & _
               "    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmMA.mev_evl AND" & _
               "    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmMA.set_id) " & _
               "    LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmpo EVP_MainEvolutionBySeftFarmpo ON " & _
               "       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmpo.mev_no AND" & _
               "    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmpo.yea_id AND" & _
               "    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmpo.mon_id AND" & _
               "    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmpo.mev_evl AND" & _
               "    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmpo.set_id) " & _
               "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
               "       EVP_MainEvolution.gde_id = EVM_Grade.gde_id) " & _
               "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
               "       PNT_Person.InitialID = PNM_Initial.InitialID) " & _
               "    LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
               "       PNT_Person.PositionID = PNM_Position.PositionID) " & _
               "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
               "       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID) " & _
               "    LEFT OUTER JOIN PNM_Position PNM_Position_1 ON " & _
               "       PNT_Person_1.PositionID = PNM_Position_1.PositionID) " & _
               "    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON " & _
               "       PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID) " & _
               "    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON " & _
               "       PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID) " & _
               "   LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON " & _
               "       PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID) " & _
               "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
               "       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id) " & _
               "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON " & _
               "       PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID) " & _
               "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
               "       PNT_Person_1.InitialID = PNM_Initial_1.InitialID) " & _
               "    LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON " & _
               "       PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID) " & _
               "    LEFT OUTER JOIN COM_Company COM_Company ON " & _
               "       PNT_Person.CompanyID = COM_Company.ID_Company) " & _
               "    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON " & _
               "       PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID) " & _
               "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
               "       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
               "} " & _
               "  " & sqlfil & " " & _
               "  ORDER BY" & _
               "    EVM_SetEvolution.set_name ASC," & _
               "    EVP_MainEvolution.mev_code ASC"
                Else
                    ' Flat LEFT OUTER JOIN chain for every other TypeProcess. It adds EVP_Leave,
                    ' EVP_MainEvolutionBySeftSUS4 and PNT_Behave in place of the farm tables. A
                    ' main row repeats once per matching row in any one-to-many join, such as
                    ' EVP_DetailEvolution, and appears once with nulls when nothing matches.
                    sql = "" & _
"FROM" & _
"    EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
"    LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
"    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
"    LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"      EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
"    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
"    LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
"       EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
"    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
"    LEFT OUTER JOIN EVP_MainEvolutionBySeftSUS4 EVP_MainEvolutionBySeftSUS4 ON " & _
"       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftSUS4.mev_no AND" & _
"    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftSUS4.yea_id AND" & _
"    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftSUS4.mon_id AND" & _
"    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftSUS4.mev_evl AND" & _
"    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftSUS4.set_id " & _
"    LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
"    LEFT OUTER JOIN COM_Company COM_Company ON " & _
"       PNT_Person.CompanyID = COM_Company.ID_Company " & _
"    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON " & _
"       PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
"    LEFT OUTER JOIN PNM_Position PNM_Position_1 ON " & _
"       PNT_Person_1.PositionID = PNM_Position_1.PositionID " & _
"    LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"      PNT_Person.InitialID = PNM_Initial.InitialID " & _
"    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
"    LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID " & _
"    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
"    LEFT OUTER JOIN PNT_Behave PNT_Behave ON " & _
"       PNT_Person.PersonID = PNT_Behave.PersonID " & _
"    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON " & _
"       PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID " & _
"    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON " & _
"       PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID " & _
"    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON " & _
"       PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID " & _
"    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
"    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON " & _
"       PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID " & _
"    LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON " & _
"       PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID " & _
"    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
"  " & sqlfil & " " & _
"  ORDER BY" & _
"    EVM_SetEvolution.set_name ASC," & _
"    EVP_MainEvolution.mev_code ASC"
                End If

                ' Opens the report window maximized.
                cry1.WindowState = Crystal.WindowStateConstants.crptMaximized
                ' The assembled text, starting at FROM and carrying sqlfil and the ORDER BY, is
                ' handed to the control as its query.
                cry1.SQLQuery = sql

                ' Setting Action to 1 runs the report with the connection, layout, formulas and
                ' query set above, so all of them must be assigned before this line.
                cry1.Action = 1
                ' Reset returns the control's properties to their defaults, so formulas and the
                ' query from this run do not carry into the next click.
                cry1.Reset()

            ' The INK flow adds two columns, does not call processAck, and adds the year, month
            ' and round conditions in separate steps after the labels are loaded.
            Case "INK"
                Try
                    ' Same pattern as the akorat column steps: text, connection, execute, with any
                    ' failure ignored so a column that already exists does not stop the report.
                    cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalPointINK   float  NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                Try
                    ' Nullable varchar(50) column, attempted whatever the result of the float
                    ' column above.
                    cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add GradeINK  varchar(50)  NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                End Try

                Dim objForm As New FrmReportView
                Dim myReport As New ReportClass
                objForm._ReportFile = myReport

                ' Same ODBC connection string as in the akorat flow.
                cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
                ' Same layout rules as the akorat flow. Here strmal equals "INK", so without
                ' TypeProcess 143 or a radio button the INK layout is chosen.
                If Not RadioButton1.Checked And Not RadioButton2.Checked And Not RadioButton3.Checked Then
                    If LoginTime.TypeProcess = 143 Then      'ฟาร์ม
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"
                    ElseIf strmal = "Y" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdmal.rpt"
                    ElseIf strmal = "quavitix" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kata.rpt"
                    ElseIf strmal = "SG" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1SG.rpt"
                    ElseIf strmal = "NC" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdNC.rpt"
                    ElseIf strmal = "akorat" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdAck.rpt"
                    ElseIf strmal = "INK" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdINK.rpt"
                    Else
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1std.rpt"
                    End If
                Else
                    If RadioButton1.Checked = True Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"
                    ElseIf RadioButton2.Checked = True Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"
                    ElseIf RadioButton3.Checked = True Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"
                    End If
                End If
                ' Group tree pane hidden, as in the other branch.
                cry1.WindowShowGroupTree = False
                Dim sqlfil As String
                sqlfil = ""
                ' Code range or single code, built exactly as in the akorat flow, with single
                ' quotes doubled.
                If MultiColumnCombo1.Text <> "" And MultiColumnCombo2.Text <> "" Then
                    sqlfil = " EVP_MainEvolution.mev_code >= " & "'" & Replace(MultiColumnCombo1.Text, "'", "''") & "'" & "  and  " & " EVP_MainEvolution.mev_code <= " & "'" & Replace(MultiColumnCombo2.Text, "'", "''") & "'" & "    "
                Else
                    If MultiColumnCombo1.Text <> "" Then
                        sqlfil = " EVP_MainEvolution.mev_code  = " & "'" & Replace(MultiColumnCombo1.Text, "'", "''") & "'" & "   "
                    End If
                    If MultiColumnCombo2.Text <> "" Then
                        sqlfil = " EVP_MainEvolution.mev_code  = " & "'" & Replace(MultiColumnCombo2.Text, "'", "''") & "'" & "   "
                    End If
                End If
                ' Same keyword and set-flag rules as the akorat flow. The year, month and round
                ' conditions are not added yet.
                If sqlfil <> "" Then
                    sqlfil = " Where  " & sqlfil
                    If Not RadioButton1.Checked And Not RadioButton2.Checked And Not RadioButton3.Checked Then
                        If LoginTime.TypeProcess = 143 Then      'ฟาร์ม
                            sqlfil = sqlfil & " and EVM_SetEvolution.set_one <> 1 and EVM_SetEvolution.set_two <> 1 and EVM_SetEvolution.set_three <> 1"
                        Else

                        End If
                    Else
                        If RadioButton1.Checked = True Then
                            sqlfil = sqlfil & " and EVM_SetEvolution.set_one = 1 "
                        ElseIf RadioButton2.Checked = True Then
                            sqlfil = sqlfil & " and EVM_SetEvolution.set_two = 1 "
                        ElseIf RadioButton3.Checked = True Then
                            sqlfil = sqlfil & " and EVM_SetEvolution.set_three = 1 "
                        End If
                    End If
                Else
                    ' No code filter: each set condition opens with " where". With no radio button
                    ' and TypeProcess not 143, sqlfil stays empty here.
                    If Not RadioButton1.Checked And Not RadioButton2.Checked And Not RadioButton3.Checked Then
                        If LoginTime.TypeProcess = 143 Then      'ฟาร์ม
                            sqlfil = sqlfil & " where EVM_SetEvolution.set_one <> 1 and EVM_SetEvolution.set_two <> 1 and EVM_SetEvolution.set_three <> 1 "
                        Else
                        End If
                    Else
                        If RadioButton1.Checked = True Then
                            sqlfil = sqlfil & " where EVM_SetEvolution.set_one = 1 "
                        ElseIf RadioButton2.Checked = True Then
                            sqlfil = sqlfil & " where EVM_SetEvolution.set_two = 1 "
                        ElseIf RadioButton3.Checked = True Then
                            sqlfil = sqlfil & " where EVM_SetEvolution.set_three = 1 "
                        End If
                    End If
                End If
                ' strmal is "INK" in this branch, so MultiColumnCombo3 filters
                ' PNT_Person_1.Cmb1ID, unquoted, after " where" or " and" depending on whether
                ' sqlfil is empty.
                If strmal = "SG" Then
                    If MultiColumnCombo3.Text <> "" Then
                        sqlfil = sqlfil & IIf(sqlfil = "", " where", " and") & " PNT_Person_1.CompanyID = " & MultiColumnCombo3.Value & " "
                    End If
                Else
                    If MultiColumnCombo3.Text <> "" Then
                        sqlfil = sqlfil & IIf(sqlfil = "", " where", " and") & " PNT_Person_1.Cmb1ID = " & MultiColumnCombo3.Value & " "
                    End If
                End If
                ' Fills MBO1, MBO2 and MBO3 into formula slots 1, 5 and 6 from tblLabel rows with
                ' ids 1, 2 and 3, as in the akorat flow.
                getmaster.GettblLabel(ds, da)
                For Each ro As DataRow In ds.Tables("tblLabel").Rows
                    If ro("id") = 1 Then
                        cry1.Formulas(1) = "MBO1 = '" & ro("tblLabelT") & "' "
                    End If
                    If ro("id") = 2 Then
                        cry1.Formulas(5) = "MBO2 = '" & ro("tblLabelT") & "' "
                    End If
                    If ro("id") = 3 Then
                        cry1.Formulas(6) = "MBO3 = '" & ro("tblLabelT") & "' "
                    End If
                Next
                ' The year is checked again here although validation already required it. Its
                ' condition opens the clause when nothing else has been built, so from here on
                ' sqlfil is not empty.
                If cmbYear.Text <> "" Then
                    If sqlfil = "" Then
                        sqlfil = sqlfil & "  where EVP_MainEvolution.yea_id = " & cmbYear.Value & ""
                    Else
                        sqlfil = sqlfil & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & ""
                    End If
                Else

                End If
                ' Month condition, joined with " And" because the year condition already exists.
                ' SQL keywords are case-insensitive, so the capital A changes nothing.
                If ccmMonth.Text <> "" Then
                    If sqlfil = "" Then
                        sqlfil = sqlfil & " where EVP_MainEvolution.mon_id = " & ccmMonth.Value & ""
                    Else
                        sqlfil = sqlfil & " And EVP_MainEvolution.mon_id = " & ccmMonth.Value & ""
                    End If
                Else

                End If
                ' Appended with a leading " and" and no emptiness check. This is valid only
                ' because the year condition above has always been added by this point.
                sqlfil = sqlfil & " and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' "
                ' The same TypeProcess 143 test used for the layout chooses between the nested
                ' ODBC join text and the flat chain.
                If LoginTime.TypeProcess = 143 Then      'ฟาร์ม
                    ' This uses the same nested { oj } form as the akorat branch, so the rule that
                    ' each join but the last closes one leading parenthesis applies here too. The
                    ' filter now carries the year, month and round conditions.
                    sql = "" & _
"FROM" & _
"    { oj (((((((((((((((((((((((EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id) " & _
"    LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id) " & _
"    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id) " & _
"    LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"       EVP_MainEvolution.PersonID = PNT_Person.PersonID) " & _
"    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id) " & _
"    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID) " & _
"    LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmper EVP_MainEvolutionBySeftFarmper ON " & _
"       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmper.mev_no AND" & _
"    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmper.yea_id AND" & _
"    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmper.mon_id AND" & _
"    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmper.mev_evl AND" & _
"    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmper.set_id) " & _
"    LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmMA EVP_MainEvolutionBySeftFarmMA ON " & _
"       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmMA.mev_no AND" & _
"    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmMA.yea_id AND" & _
"    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmMA.mon_id AND" & _
"    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmMA.mev_evl AND" & _
"    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmMA.set_id) " & _
"    LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmpo EVP_MainEvolutionBySeftFarmpo ON " & _
"       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmpo.mev_no AND" & _
"    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmpo.yea_id AND" & _
"    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmpo.mon_id AND" & _
"    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmpo.mev_evl AND" & _
"    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmpo.set_id) " & _
"    LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id) " & _
"    LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"       PNT_Person.InitialID = PNM_Initial.InitialID) " & _
"    LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID) " & _
"    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID) " & _
"    LEFT OUTER JOIN PNM_Position PNM_Position_1 ON " & _
"       PNT_Person_1.PositionID = PNM_Position_1.PositionID) " & _
"    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON " & _
"       PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID) " & _
"    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON " & _
"       PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID) " & _
"   LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON " & _
"       PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID) " & _
"    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id) " & _
"    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON " & _
"       PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID) " & _
"    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID) " & _
"    LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON " & _
"       PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID) " & _
"    LEFT OUTER JOIN COM_Company COM_Company ON " & _
"       PNT_Person.CompanyID = COM_Company.ID_Company) " & _
"    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON " & _
"       PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID) " & _
"    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
"} " & _
"  " & sqlfil & " " & _
"  ORDER BY" & _
"    EVM_SetEvolution.set_name ASC," & _
"    EVP_MainEvolution.mev_code ASC"
                Else
                    If sqlfil = "" Then
                        ' This form writes its own where clause from cmbYear, Txtno and ccmMonth
                        ' instead of using sqlfil. The round number passes through Val, so it is
                        ' sent as a number rather than a quoted string.
                        sql = "" & _
"FROM" & _
"    EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
"    LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
"    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
"    LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"      EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
"    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
"    LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
"       EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
"    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
"    LEFT OUTER JOIN EVP_MainEvolutionBySeftSUS4 EVP_MainEvolutionBySeftSUS4 ON " & _
"       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftSUS4.mev_no AND" & _
"    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftSUS4.yea_id AND" & _
"    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftSUS4.mon_id AND" & _
"    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftSUS4.mev_evl AND" & _
"    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftSUS4.set_id " & _
"    LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
"    LEFT OUTER JOIN COM_Company COM_Company ON " & _
"       PNT_Person.CompanyID = COM_Company.ID_Company " & _
"    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON " & _
"       PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
"    LEFT OUTER JOIN PNM_Position PNM_Position_1 ON " & _
"       PNT_Person_1.PositionID = PNM_Position_1.PositionID " & _
"    LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"      PNT_Person.InitialID = PNM_Initial.InitialID " & _
"    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
"    LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID " & _
"    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
"    LEFT OUTER JOIN PNT_Behave PNT_Behave ON " & _
"       PNT_Person.PersonID = PNT_Behave.PersonID " & _
"    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON " & _
"       PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID " & _
"    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON " & _
"       PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID " & _
"    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON " & _
"       PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID " & _
"    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
"    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON " & _
"       PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID " & _
"    LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON " & _
"       PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID " & _
"    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
"  where(EVP_MainEvolution.yea_id = " & cmbYear.Value & " And EVP_MainEvolution.mev_no = " & Val(Txtno.Text) & " And EVP_MainEvolution.mon_id = " & ccmMonth.Value & ")" & _
"   ORDER BY" & _
"    EVM_SetEvolution.set_name ASC," & _
"    EVP_MainEvolution.mev_code ASC"
                    Else
                        ' Flat join chain identical to the akorat one, ending with the accumulated
                        ' sqlfil, which holds the code, set, combo3, year, month and round
                        ' conditions in that order.
                        sql = "" & _
"FROM" & _
"    EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
"    LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
"    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
"    LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"      EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
"    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
"    LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
"       EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
"    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
"    LEFT OUTER JOIN EVP_MainEvolutionBySeftSUS4 EVP_MainEvolutionBySeftSUS4 ON " & _
"       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftSUS4.mev_no AND" & _
"    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftSUS4.yea_id AND" & _
"    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftSUS4.mon_id AND" & _
"    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftSUS4.mev_evl AND" & _
"    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftSUS4.set_id " & _
"    LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
"    LEFT OUTER JOIN COM_Company COM_Company ON " & _
"       PNT_Person.CompanyID = COM_Company.ID_Company " & _
"    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON " & _
"       PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
"    LEFT OUTER JOIN PNM_Position PNM_Position_1 ON " & _
"       PNT_Person_1.PositionID = PNM_Position_1.PositionID " & _
"    LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"      PNT_Person.InitialID = PNM_Initial.InitialID " & _
"    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
"    LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID " & _
"    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
"    LEFT OUTER JOIN PNT_Behave PNT_Behave ON " & _
"       PNT_Person.PersonID = PNT_Behave.PersonID " & _
"    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON " & _
"       PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID " & _
"    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON " & _
"       PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID " & _
"    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON " & _
"       PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID " & _
"    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
"    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON " & _
"       PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID " & _
"    LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON " & _
"       PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID " & _
"    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
"  " & sqlfil & "  " & _
"  ORDER BY" & _
"    EVM_SetEvolution.set_name ASC," & _
"    EVP_MainEvolution.mev_code ASC"
                    End If
                End If

                ' Same run sequence as the akorat flow: maximize, set the query, run with Action =
                ' 1, then Reset.
                cry1.WindowState = Crystal.WindowStateConstants.crptMaximized
                cry1.SQLQuery = sql

                ' Runs the report. The query and formulas must already be set, because Reset on
                ' the next line clears them.
                cry1.Action = 1
                cry1.Reset()
            ' No action for any other strmal value; validation messages are the only visible
            ' effect.
            Case Else

        End Select
    End Sub

End Class
