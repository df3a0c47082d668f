' Builds and runs a Crystal report of evaluation records for a chosen month, year and evaluation
' number. The path depends on the shared value strmal. Each path first tries to add score and
' grade columns to EVP_MainEvolution and ignores any failure, and the "akorat" path then calls
' processAck. Next it picks an .rpt layout from the radio buttons, TypeProcess and strmal, builds
' a WHERE clause from the form's filters, and loads label captions from tblLabel into report
' formulas. It wraps that clause in one of two FROM/ORDER BY join texts, hands the result to Cry1
' as its query, runs it and resets Cry1.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form

#Region "Operation"

    ''' <summary>
    ''' Runs on each click and does nothing past validation unless strmal is "akorat" or "INK".
    ''' Month, year and evaluation number must all be filled. Otherwise the first empty one, checked
    ''' in that order, gets a message box and the focus, and no SQL runs.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '********การแสดงผล 
        Dim wstr As String
        ' In the "INK" path this first collects the WHERE conditions and is later overwritten with
        ' the full FROM, WHERE and ORDER BY text. It is only set by the INK-layout branch, so in
        ' other branches it starts as Nothing, which compares equal to "" in the checks below.
        Dim MainStr As String
        Dim stst As String
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
        ElseIf cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
        ElseIf Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
        Else

            ' strmal is shared state read from outside this method. Its value alone decides which
            ' of the two paths runs.
            stst = strmal
            Select Case stst
                Case "akorat"
                    ' Each ALTER TABLE sits in its own Try with an empty Catch. Once a column
                    ' exists, a later run fails on that statement and goes on to the next one and
                    ' to the report. The three blocks are independent, so one failure does not
                    ' stop the others. Each block sets cExecute.sqlStr before calling
                    ' cmdConnection and ExecuteNonQuery.
                    Try
                        cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalPointAck1   float  NULL"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try

                    Try
                        cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalPointAck   float  NULL"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try

                    Try
                        cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add GradeAck   varchar(50)  NULL"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try


                    ' processAck runs after the column additions and before the report, so any
                    ' columns it relies on have already had their chance to be created.
                    processAck()

                    ' A new FrmReportView gets a fresh ReportClass as _ReportFile. All report
                    ' settings below go to Cry1, which is referenced without the With prefix.
                    With New FrmReportView
                        ._ReportFile = New ReportClass

                        ' Cry1 reaches the database through the "cperson" ODBC data source, using
                        ' the shared TUID and TPW values as user and password.
                        Cry1.Connect = "dsn=" & "cperson" & ";" & "uid=" & TUID & ";" & "pwd=" & TPW


                        ' The radio buttons take precedence: any checked one selects the kataFarm
                        ' layout. TypeProcess is only consulted when none is checked. For example,
                        ' with no radio checked, TypeProcess other than 143, and strmal "akorat"
                        ' as this case guarantees, the file becomes
                        ' Report_EvaluationDetail1stdACK.rpt.
                        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then

                            If M_Declared.LoginTime.TypeProcess = 143 Then
                                Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1kataFarm.rpt"
                            Else

                                ' The layout file is picked by comparing strmal to fixed values,
                                ' with Report_EvaluationDetail1std.rpt for any other value. All
                                ' files are read from Reports\reporttime under the application's
                                ' startup folder.
                                If strmal = "Y" Then
                                    Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1stdmal.rpt"
                                ElseIf strmal = "quavitix" Then
                                    Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1kata.rpt"
                                ElseIf strmal = "SG" Then
                                    Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1SG.rpt"
                                ElseIf strmal = "NC" Then
                                    Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1stdNC.rpt"
                                ElseIf strmal = "akorat" Then

                                    Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1stdACK.rpt"

                                ElseIf strmal = "INK" Then

                                    Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1stdINK.rpt"

                                Else
                                    Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1std.rpt"
                                End If

                            End If

                        ElseIf RadioButton1.Checked = True Then
                            ' Each of the three radio buttons uses the same layout. Only the set
                            ' filter added further down differs between them.
                            Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1kataFarm.rpt"

                        ElseIf RadioButton2.Checked = True Then
                            Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1kataFarm.rpt"

                        ElseIf RadioButton3.Checked = True Then
                            Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1kataFarm.rpt"

                        End If


                        Cry1.WindowShowGroupTree = False
                        ' Month and year are inserted as bare numbers from the combo Value, and
                        ' the evaluation number as a quoted string with single quotes doubled. For
                        ' example, Value 3, Value 5 and text A'1 give mon_id = 3 and yea_id = 5
                        ' and mev_no = 'A''1'.
                        Dim wEmpno As String = " EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "'    "

                        ' Filters by employee code. With both combos filled, the range is
                        ' inclusive on both ends, so E001 to E050 gives mev_code >= 'E001' and
                        ' mev_code <= 'E050'. With only one filled, that code alone is matched by
                        ' equality.
                        If MultiColumnCombo1.Text <> "" And MultiColumnCombo2.Text <> "" Then

                            wEmpno = wEmpno & " and EVP_MainEvolution.mev_code >= '" & MultiColumnCombo1.Text.Replace("'", "''") & "'  and  EVP_MainEvolution.mev_code <= '" & MultiColumnCombo2.Text.Replace("'", "''") & "'    "


                        ElseIf MultiColumnCombo1.Text <> "" Then


                            wEmpno = wEmpno & " and EVP_MainEvolution.mev_code  = '" & MultiColumnCombo1.Text.Replace("'", "''") & "'   "

                        ElseIf MultiColumnCombo2.Text <> "" Then


                            wEmpno = wEmpno & " and EVP_MainEvolution.mev_code  = '" & MultiColumnCombo2.Text.Replace("'", "''") & "'   "

                        End If

                        ' The period filter, with any code filter, gets the Where keyword and any
                        ' set condition is joined with "and".
                        wEmpno = " Where  " & wEmpno


                        ' Adds the set condition with a leading "and", which is valid because the
                        ' period filter has already supplied the Where. With no radio checked, a
                        ' condition is only added when TypeProcess is 143, and it excludes records
                        ' whose set has any of its three flags equal to 1.
                        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
                            If M_Declared.LoginTime.TypeProcess = 143 Then
                                wEmpno = wEmpno & " and EVM_SetEvolution.set_one <> 1 and EVM_SetEvolution.set_two <> 1 and EVM_SetEvolution.set_three <> 1"
                            Else

                            End If

                        ElseIf RadioButton1.Checked = True Then
                            ' RadioButton1, 2 and 3 keep only sets whose set_one, set_two or
                            ' set_three flag is 1. The checks are exclusive, so exactly one flag
                            ' is tested.
                            wEmpno = wEmpno & " and EVM_SetEvolution.set_one = 1 "
                        ElseIf RadioButton2.Checked = True Then
                            wEmpno = wEmpno & " and EVM_SetEvolution.set_two = 1 "
                        ElseIf RadioButton3.Checked = True Then
                            wEmpno = wEmpno & " and EVM_SetEvolution.set_three = 1 "
                        End If


                        ' MultiColumnCombo3 filters on the evaluator row aliased PNT_Person_1. For
                        ' "SG" it filters by CompanyID, otherwise by Cmb1ID. The test is on the
                        ' combo's Text, but the unquoted Value is what goes into the SQL, so it
                        ' must be numeric.
                        If strmal = "SG" Then

                            If MultiColumnCombo3.Text <> "" Then
                                wEmpno = wEmpno & " and PNT_Person_1.CompanyID = " & MultiColumnCombo3.Value & " "
                            End If


                        Else

                            If MultiColumnCombo3.Text <> "" Then
                                wEmpno = wEmpno & " and PNT_Person_1.Cmb1ID = " & MultiColumnCombo3.Value & " "
                            End If
                        End If

                        ' GettblLabel fills the shared ds through da with a table named tblLabel.
                        ' That table must exist after the call, or the loop lookup fails.
                        getmaster.GettblLabel(ds, da)
                        ' Rows with id 1, 2 and 3 become the formulas MBO1, MBO2 and MBO3 in Cry1
                        ' formula slots 1, 5 and 6. The label text is placed between single
                        ' quotes. Rows with any other id are skipped, and a missing id leaves its
                        ' slot untouched.
                        For Each dr As DataRow In ds.Tables("tblLabel").Rows

                            If dr!id = 1 Then

                                Cry1.Formulas(1) = "MBO1 = '" & dr!tblLabelT & "' "
                            End If

                            If dr!id = 2 Then

                                Cry1.Formulas(5) = "MBO2 = '" & dr!tblLabelT & "' "
                            End If

                            If dr!id = 3 Then

                                Cry1.Formulas(6) = "MBO3 = '" & dr!tblLabelT & "' "
                            End If

                        Next dr

                        ' The two join texts differ in form and content but both declare the
                        ' aliases the filters use: EVP_MainEvolution, EVM_SetEvolution and
                        ' PNT_Person_1. Renaming an alias here means changing the filter text too.
                        ' Both end by ordering on set name, then employee code.
                        If M_Declared.LoginTime.TypeProcess = 143 Then
                            ' Uses the ODBC outer-join escape { oj ... } with nested parentheses.
                            ' Every join but the last closes one of the leading parentheses.
                            ' Adding a join therefore needs one more "(" at the front and a ")"
                            ' after the join before it. The WHERE text is placed after the closing
                            ' brace.
                            wstr = "FROM    { oj (((((((((((((((((((((((EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id)     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id)     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id)     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID)     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id)     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID)     LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmper EVP_MainEvolutionBySeftFarmper ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmper.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmper.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmper.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmper.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmper.set_id)     LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmMA EVP_MainEvolutionBySeftFarmMA ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmMA.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmMA.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmMA.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmMA.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmMA.set_id)     LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmpo EVP_MainEvolutionBySeftFarmpo ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmpo.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmpo.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmpo.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmpo.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmpo.set_id)     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id)     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID)     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID)     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID)     LEFT OUTER JOIN PNM_Position PNM_Position_1 ON        PNT_Person_1.PositionID = PNM_Position_1.PositionID)     LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON        PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID)     LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON        PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID)    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON        PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID)     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id)     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON        PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID)     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID)     LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON        PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID)     LEFT OUTER JOIN COM_Company COM_Company ON        PNT_Person.CompanyID = COM_Company.ID_Company)     LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON        PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID)     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id}   " & wEmpno & "   ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"

                        Else
                            ' Plain LEFT OUTER JOIN list. Unlike the 143 text it joins EVP_Leave,
                            ' EVP_MainEvolutionBySeftSUS4 and PNT_Behave instead of the three farm
                            ' tables. Because every join is a left join, each matching
                            ' EVP_MainEvolution row is kept even when the joined tables have no
                            ' match.
                            wstr = "FROM    EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON       EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id    LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVP_MainEvolutionBySeftSUS4 EVP_MainEvolutionBySeftSUS4 ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftSUS4.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftSUS4.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftSUS4.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftSUS4.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftSUS4.set_id     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN COM_Company COM_Company ON        PNT_Person.CompanyID = COM_Company.ID_Company     LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON        PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID     LEFT OUTER JOIN PNM_Position PNM_Position_1 ON        PNT_Person_1.PositionID = PNM_Position_1.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON       PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNT_Behave PNT_Behave ON        PNT_Person.PersonID = PNT_Behave.PersonID     LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON        PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID     LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON        PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID     LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON        PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON        PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID     LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON        PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id   " & wEmpno & "   ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"

                        End If

                        Cry1.WindowState = Crystal.WindowStateConstants.crptMaximized

                        ' The query text starts at FROM; it carries no SELECT list.
                        Cry1.SQLQuery = wstr

                        ' Setting Action to 1 runs the report with the connection, file, formulas
                        ' and query set above. All of them must be assigned before this line.
                        Cry1.Action = 1
                        ' Resetting after the run keeps this report's file, formulas and query
                        ' from carrying into the next use of Cry1.
                        Cry1.Reset()

                    End With


                ' Same flow as the "akorat" path but for the INK columns, with no processAck call.
                ' The WHERE clause is built in MainStr, and it only starts with the period filter
                ' when the INK layout branch is taken.
                Case "INK"
                    ' As above, an existing column makes the ALTER fail, and the empty Catch lets
                    ' the click continue to the report.
                    Try
                        cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalPointINK   float  NULL"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try

                    Try
                        cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add GradeINK  varchar(50)  NULL"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try

                    With New FrmReportView
                        ._ReportFile = New ReportClass

                        ' Same ODBC data source and credentials as the other path.
                        Cry1.Connect = "dsn=" & "cperson" & ";" & "uid=" & TUID & ";" & "pwd=" & TPW

                        ' Layout precedence is the same as in the "akorat" path. Only the INK
                        ' branch also seeds MainStr.
                        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then

                            If M_Declared.LoginTime.TypeProcess = 143 Then
                                Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1kataFarm.rpt"
                            Else

                                If strmal = "Y" Then
                                    Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1stdmal.rpt"
                                ElseIf strmal = "quavitix" Then
                                    Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1kata.rpt"
                                ElseIf strmal = "SG" Then
                                    Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1SG.rpt"
                                ElseIf strmal = "NC" Then
                                    Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1stdNC.rpt"
                                ElseIf strmal = "akorat" Then

                                    Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1stdAck.rpt"

                                ElseIf strmal = "INK" Then
                                    ' With no radio checked, TypeProcess not 143 and strmal "INK",
                                    ' as this case guarantees, this leave layout is used. It is
                                    ' the only branch that starts MainStr with the month, year and
                                    ' number filter. Every other branch leaves MainStr empty, so
                                    ' the report is then filtered only by codes, set flags or
                                    ' MultiColumnCombo3.
                                    Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1stdINKLeave.rpt"
                                    ' Uses the same bare-number and doubled-quote insertion as the
                                    ' period filter in the other path, but without the Where,
                                    ' which is added later only if some condition exists.
                                    MainStr = "     EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "'    "


                                Else
                                    Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1std.rpt"
                                End If

                            End If

                        ElseIf RadioButton1.Checked = True Then
                            Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1kataFarm.rpt"

                        ElseIf RadioButton2.Checked = True Then
                            Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1kataFarm.rpt"

                        ElseIf RadioButton3.Checked = True Then
                            Cry1.ReportFileName = Application.StartupPath & "\Reports\" & "reporttime\" & "Report_EvaluationDetail1kataFarm.rpt"

                        End If


                        Cry1.WindowShowGroupTree = False

                        ' A code filter is joined with "and" to any period and round clause set
                        ' above for the INK layout.
                        If MultiColumnCombo1.Text <> "" And MultiColumnCombo2.Text <> "" Then

                            ' The If(...) inserts " and " only when a period filter is already
                            ' present. With MainStr empty and E001 to E050 chosen, the text
                            ' becomes just the mev_code range.
                            MainStr = MainStr & If(MainStr <> "", " and ", "") & " EVP_MainEvolution.mev_code >= '" & MultiColumnCombo1.Text.Replace("'", "''") & "'  and  EVP_MainEvolution.mev_code <= '" & MultiColumnCombo2.Text.Replace("'", "''") & "'    "


                        ElseIf MultiColumnCombo1.Text <> "" Then


                            MainStr = MainStr & If(MainStr <> "", " and ", "") & " EVP_MainEvolution.mev_code  = '" & MultiColumnCombo1.Text.Replace("'", "''") & "'   "

                        ElseIf MultiColumnCombo2.Text <> "" Then


                            MainStr = MainStr & If(MainStr <> "", " and ", "") & " EVP_MainEvolution.mev_code  = '" & MultiColumnCombo2.Text.Replace("'", "''") & "'   "

                        End If

                        ' The Where keyword is added only when at least one condition has been
                        ' collected. The set condition then follows with "and".
                        If MainStr <> "" Then

                            ' For example, the INK layout with code E001 alone gives " Where
                            ' EVP_MainEvolution.mon_id = ... and EVP_MainEvolution.mev_code =
                            ' 'E001'".
                            MainStr = " Where " & MainStr


                            If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
                                If M_Declared.LoginTime.TypeProcess = 143 Then
                                    MainStr = MainStr & " and EVM_SetEvolution.set_one <> 1 and EVM_SetEvolution.set_two <> 1 and EVM_SetEvolution.set_three <> 1"
                                Else

                                End If

                            ElseIf RadioButton1.Checked = True Then
                                MainStr = MainStr & " and EVM_SetEvolution.set_one = 1 "
                            ElseIf RadioButton2.Checked = True Then
                                MainStr = MainStr & " and EVM_SetEvolution.set_two = 1 "
                            ElseIf RadioButton3.Checked = True Then
                                MainStr = MainStr & " and EVM_SetEvolution.set_three = 1 "
                            End If


                        Else

                            ' With no period or code condition, the set condition itself opens the
                            ' clause with "where". When no radio is checked and TypeProcess is not
                            ' 143, MainStr stays empty here.
                            If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
                                If M_Declared.LoginTime.TypeProcess = 143 Then
                                    ' Excludes records whose set has any of the three flags equal
                                    ' to 1, matching the 143 rule in the other path.
                                    MainStr = MainStr & " where EVM_SetEvolution.set_one <> 1 and EVM_SetEvolution.set_two <> 1 and EVM_SetEvolution.set_three <> 1 "
                                Else

                                End If
                            ElseIf RadioButton1.Checked = True Then
                                MainStr = MainStr & " where EVM_SetEvolution.set_one = 1 "
                            ElseIf RadioButton2.Checked = True Then
                                MainStr = MainStr & " where EVM_SetEvolution.set_two = 1 "
                            ElseIf RadioButton3.Checked = True Then
                                MainStr = MainStr & " where EVM_SetEvolution.set_three = 1 "
                            End If

                        End If


                        ' Same evaluator filter as the other path: CompanyID for "SG", Cmb1ID
                        ' otherwise. It is always joined with " and ", whatever MainStr already
                        ' holds.
                        If strmal = "SG" Then

                            If MultiColumnCombo3.Text <> "" Then
                                MainStr = MainStr & " and PNT_Person_1.CompanyID = " & MultiColumnCombo3.Value & " "
                            End If


                        Else

                            If MultiColumnCombo3.Text <> "" Then
                                MainStr = MainStr & " and PNT_Person_1.Cmb1ID = " & MultiColumnCombo3.Value & " "
                            End If
                        End If

                        ' Label captions fill formula slots 1, 5 and 6 exactly as in the other
                        ' path, and again only ids 1 to 3 are used.
                        getmaster.GettblLabel(ds, da)
                        For Each dr As DataRow In ds.Tables("tblLabel").Rows

                            If dr!id = 1 Then

                                Cry1.Formulas(1) = "MBO1 = '" & dr!tblLabelT & "' "
                            End If

                            If dr!id = 2 Then

                                Cry1.Formulas(5) = "MBO2 = '" & dr!tblLabelT & "' "
                            End If

                            If dr!id = 3 Then

                                Cry1.Formulas(6) = "MBO3 = '" & dr!tblLabelT & "' "
                            End If

                        Next dr

                        ' MainStr is read on the right-hand side before being replaced, so the
                        ' WHERE text built above ends up between the join text and the ORDER BY.
                        If M_Declared.LoginTime.TypeProcess = 143 Then
                            ' Same { oj } join text and parenthesis rule as the other path's 143
                            ' query.
                            MainStr = "FROM    { oj (((((((((((((((((((((((EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id)     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id)     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id)     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID)     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id)     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID)     LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmper EVP_MainEvolutionBySeftFarmper ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmper.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmper.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmper.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmper.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmper.set_id)     LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmMA EVP_MainEvolutionBySeftFarmMA ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmMA.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmMA.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmMA.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmMA.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmMA.set_id)     LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmpo EVP_MainEvolutionBySeftFarmpo ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmpo.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmpo.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmpo.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmpo.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmpo.set_id)     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id)     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID)     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID)     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID)     LEFT OUTER JOIN PNM_Position PNM_Position_1 ON        PNT_Person_1.PositionID = PNM_Position_1.PositionID)     LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON        PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID)     LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON        PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID)    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON        PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID)     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id)     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON        PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID)     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID)     LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON        PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID)     LEFT OUTER JOIN COM_Company COM_Company ON        PNT_Person.CompanyID = COM_Company.ID_Company)     LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON        PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID)     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id}   " & MainStr & "   ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"

                        Else
                            ' Same plain join list as the other path, including EVP_Leave, SUS4
                            ' and PNT_Behave.
                            MainStr = "FROM    EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON       EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id    LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVP_MainEvolutionBySeftSUS4 EVP_MainEvolutionBySeftSUS4 ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftSUS4.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftSUS4.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftSUS4.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftSUS4.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftSUS4.set_id     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN COM_Company COM_Company ON        PNT_Person.CompanyID = COM_Company.ID_Company     LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON        PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID     LEFT OUTER JOIN PNM_Position PNM_Position_1 ON        PNT_Person_1.PositionID = PNM_Position_1.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON       PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNT_Behave PNT_Behave ON        PNT_Person.PersonID = PNT_Behave.PersonID     LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON        PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID     LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON        PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID     LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON        PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON        PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID     LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON        PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id   " & MainStr & "   ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"

                        End If

                        Cry1.WindowState = Crystal.WindowStateConstants.crptMaximized

                        ' From here MainStr holds the complete FROM, WHERE and ORDER BY text
                        ' rather than just the conditions.
                        Cry1.SQLQuery = MainStr

                        ' Runs the report with everything set above, then Reset clears Cry1 for
                        ' its next use.
                        Cry1.Action = 1
                        Cry1.Reset()

                    End With

                ' Any other strmal value ends the click with no schema change, no message and no
                ' report.
                Case Else

            End Select


        End If

    End Sub


#End Region
End Class
