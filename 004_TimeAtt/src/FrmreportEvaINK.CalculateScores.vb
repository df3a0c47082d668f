' Runs an evaluation-processing step chosen by the value of strmal, once the month, year and round
' number have been filled in. Before most processing routines run, the matching branch adds score
' and grade columns to EVP_MainEvolution through cExecute and ignores any error, so the columns
' exist by the time the routine reads or writes them. The "Yong" branch also prints a report with
' cry1. It picks the report file, builds a filter string Wh from the code range, the three radio
' buttons, TypeProcess and a third combo, and sets label formulas. It then joins the FROM and
' ORDER BY text with Wh, runs the report and resets cry1.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Math

Partial Public Class FrmreportEvaINK
    Inherits System.Windows.Forms.Form


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The month, year and round number are checked in that order, and the handler stops at the
        ' first empty one after focusing it. Only one missing field is reported per click, and no
        ' table is changed until all three are filled.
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
        ' Each branch matches one exact value of strmal, and case matters. A value that matches no
        ' Case does nothing after validation, and only "AfterU" calls its processing routine
        ' without adding columns first.
        Select Case strmal
            Case "AfterU"
                processAfteru()
            Case "kingstella"
                '=====สำหรับสัดส่วนคน
                Try
                    ' Each ALTER TABLE runs in its own Try with an empty Catch. When a column
                    ' already exists the statement fails and the error is dropped, so later clicks
                    ' still reach the next statement and processking. Every statement keeps the
                    ' same order: set cExecute.sqlStr, call cmdConnection, then ExecuteNonQuery.
                    cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add yongpoints1 Numeric (18, 2)  NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception

                End Try
                Try
                    cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add KingPoint1     float  NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception

                End Try
                Try
                    cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add KingPoint2  float  NULL"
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
                Try
                    cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalPointAck   float  NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception

                End Try
                ' The two proportions must add up to exactly 100 before processing. For example,
                ' 60 and 40 pass, while 60 and 30 show the message and exit, and Val turns an
                ' empty box into 0. The columns above have already been added by this point, so
                ' exiting here leaves them in place.
                If Val(TextBox1.Text) + Val(TextBox2.Text) <> 100 Then MsgBox("สัดส่วนรวมไม่เท่ากับ 100 กรุณาตรวจสอบสัดส่วน!!!") : Exit Sub
                ' processking runs only after both the schema step and the proportion check have
                ' passed.
                processking()

            Case "Yong"
                Try
                    ' These three columns are added before processAckMisazo runs, so they exist by
                    ' the time it is called.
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
                ' Of all the branches, only this one goes on to show a report in the same click.
                ' The report reads EVP_MainEvolution right after processAckMisazo has finished.
                processAckMisazo()
                Dim _FrmReportView As New FrmReportView
                _FrmReportView._ReportFile = New ReportClass
                ' The connect string names the cperson data source and adds TUID and TPW as the
                ' user and password.
                cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
                ' With no radio button checked, the file depends on TypeProcess first and then on
                ' strmal. Here strmal equals "Yong", so when TypeProcess is not 143 the chain
                ' reaches the ACK_1yong file.
                If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
                    If LoginTime.TypeProcess = 143 Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"

                    ElseIf strmal = "Y" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdmal.rpt"

                    ElseIf strmal = "quavitix" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kata.rpt"

                    ElseIf strmal = "SG" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1SG.rpt"

                    ElseIf strmal = "NC" Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdNC.rpt"
                    ElseIf strmal = "akorat" Or strmal = "Yong" Then

                        If strmal = "Yong" Then
                            cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdACK_1yong.rpt"
                        Else
                            cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdACK_1.rpt"
                        End If

                    Else
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1std.rpt"

                    End If
                Else
                    ' When any radio button is checked, its file is used instead of the strmal
                    ' chain, and the first checked button in the order 1, 2, 3 decides.
                    If RadioButton1.Checked = True Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"

                    ElseIf RadioButton2.Checked = True Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"

                    ElseIf RadioButton3.Checked = True Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"

                    End If
                End If
                ' Turns off the group tree in the report window.
                cry1.WindowShowGroupTree = False
                ' Wh is built in three stages: a code condition, then a set condition from the
                ' radio buttons or TypeProcess, then an optional condition from the third combo.
                ' Later it is joined after the FROM clause.
                Dim Wh As String = ""
                Dim SelectStr As String

                ' Both combos filled give an inclusive code range, and one filled gives an exact
                ' match. Apostrophes are doubled so they stay inside the quoted value. For
                ' example, "A001" and "A050" give mev_code >= 'A001' and mev_code <= 'A050'.
                If MultiColumnCombo1.Text <> "" And MultiColumnCombo2.Text <> "" Then
                    Wh = " EVP_MainEvolution.mev_code >= '" & Replace(MultiColumnCombo1.Text, "'", "''") & "'  and  EVP_MainEvolution.mev_code <= '" & Replace(MultiColumnCombo2.Text, "'", "''") & "'    "
                Else
                    If MultiColumnCombo1.Text <> "" Then
                        Wh = " EVP_MainEvolution.mev_code  = '" & Replace(MultiColumnCombo1.Text, "'", "''") & "'   "
                    End If
                    If MultiColumnCombo2.Text <> "" Then
                        Wh = " EVP_MainEvolution.mev_code  = '" & Replace(MultiColumnCombo2.Text, "'", "''") & "'   "
                    End If
                End If

                ' When a code condition exists, it gets the " Where " prefix and the later
                ' conditions start with " and ". For example, a range with RadioButton2 checked
                ' ends with " and EVM_SetEvolution.set_two = 1 ".
                If Wh <> "" Then
                    Wh = " Where  " & Wh

                    ' With no radio button checked and TypeProcess 143, rows are kept only when
                    ' none of set_one, set_two and set_three is 1. For other TypeProcess values no
                    ' set condition is added.
                    If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
                        If LoginTime.TypeProcess = 143 Then
                            Wh = Wh & " and EVM_SetEvolution.set_one <> 1 and EVM_SetEvolution.set_two <> 1 and EVM_SetEvolution.set_three <> 1"
                        Else

                        End If
                    Else
                        If RadioButton1.Checked = True Then
                            Wh = Wh & " and EVM_SetEvolution.set_one = 1 "
                        ElseIf RadioButton2.Checked = True Then
                            Wh = Wh & " and EVM_SetEvolution.set_two = 1 "
                        ElseIf RadioButton3.Checked = True Then
                            Wh = Wh & " and EVM_SetEvolution.set_three = 1 "
                        End If
                    End If
                Else
                    ' With no code condition, the set condition has to open the WHERE itself. When
                    ' no radio button is checked and TypeProcess is not 143, Wh stays empty, which
                    ' picks the Wh = "" query below.
                    If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
                        If LoginTime.TypeProcess = 143 Then
                            Wh = Wh & " where EVM_SetEvolution.set_one <> 1 and EVM_SetEvolution.set_two <> 1 and EVM_SetEvolution.set_three <> 1 "
                        Else

                        End If
                    Else
                        If RadioButton1.Checked = True Then
                            Wh = Wh & " where EVM_SetEvolution.set_one = 1 "
                        ElseIf RadioButton2.Checked = True Then
                            Wh = Wh & " where EVM_SetEvolution.set_two = 1 "
                        ElseIf RadioButton3.Checked = True Then
                            Wh = Wh & " where EVM_SetEvolution.set_three = 1 "
                        End If
                    End If

                End If

                ' IIf picks " where " when nothing has been added yet and " and " otherwise. "SG"
                ' filters the evaluator row PNT_Person_1 by CompanyID, and every other value
                ' filters it by Cmb1ID, using the combo's Value without quotes.
                If strmal = "SG" Then
                    If MultiColumnCombo3.Text <> "" Then Wh = Wh & IIf(Wh = "", " where ", " and ") & "PNT_Person_1.CompanyID = " & MultiColumnCombo3.Value & " "
                Else
                    If MultiColumnCombo3.Text <> "" Then Wh = Wh & IIf(Wh = "", " where ", " and ") & "PNT_Person_1.Cmb1ID = " & MultiColumnCombo3.Value & " "

                End If

                ' GettblLabel fills the "tblLabel" table. Rows with id 1, 2 and 3 set formula
                ' slots 1, 5 and 6 to MBO1, MBO2 and MBO3, with the label text in single quotes,
                ' and any other id is skipped.
                GetMaster.GettblLabel(ds, da)
                For Each dd As DataRow In ds.Tables("tblLabel").Rows
                    If dd("id") = 1 Then
                        cry1.Formulas(1) = "MBO1 = '" & dd("tblLabelT") & "' "
                    End If
                    If dd("id") = 2 Then
                        cry1.Formulas(5) = "MBO2 = '" & dd("tblLabelT") & "' "
                    End If
                    If dd("id") = 3 Then
                        cry1.Formulas(6) = "MBO3 = '" & dd("tblLabelT") & "' "
                    End If
                Next

                ' TypeProcess 143 uses the ODBC outer-join escape with nested parentheses and
                ' joins the three Farm per, MA and po tables. Wh is added as it stands, with no
                ' year, month or round condition, so the rows depend only on Wh.
                If LoginTime.TypeProcess = 143 Then
                    SelectStr = "FROM    { oj (((((((((((((((((((((((EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id)     " & _
                                "LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id)     " & _
                                "LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id)     " & _
                                "LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID)     " & _
                                "LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id)     " & _
                                "LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID)     " & _
                                "LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmper EVP_MainEvolutionBySeftFarmper ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmper.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmper.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmper.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmper.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmper.set_id)     " & _
                                "LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmMA EVP_MainEvolutionBySeftFarmMA ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmMA.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmMA.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmMA.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmMA.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmMA.set_id)     " & _
                                "LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmpo EVP_MainEvolutionBySeftFarmpo ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmpo.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmpo.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmpo.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmpo.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmpo.set_id)     " & _
                                "LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id)     " & _
                                "LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID)     " & _
                                "LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID)     " & _
                                "LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID)     " & _
                                "LEFT OUTER JOIN PNM_Position PNM_Position_1 ON        PNT_Person_1.PositionID = PNM_Position_1.PositionID)     " & _
                                "LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON        PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID)     " & _
                                "LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON        PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID)    " & _
                                "LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON        PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID)     " & _
                                "LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id)     " & _
                                "LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON        PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID)     " & _
                                "LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID)     " & _
                                "LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON        PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID)     " & _
                                "LEFT OUTER JOIN COM_Company COM_Company ON        PNT_Person.CompanyID = COM_Company.ID_Company)     " & _
                                "LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON        PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID)     " & _
                                "LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id}   " & _
                                Wh & "   ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"
                ElseIf Wh = "" Then
                    ' With Wh empty, this query adds its own WHERE on year, round number and
                    ' month. Val reads the leading number of Txtno, so "3a" gives 3, and text with
                    ' no leading digits gives 0.
                    SelectStr = "FROM    EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     " & _
                                "LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     " & _
                                "LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     " & _
                                "LEFT OUTER JOIN PNT_Person PNT_Person ON       EVP_MainEvolution.PersonID = PNT_Person.PersonID     " & _
                                "LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id    " & _
                                "LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     " & _
                                "LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     " & _
                                "LEFT OUTER JOIN EVP_MainEvolutionBySeftSUS4 EVP_MainEvolutionBySeftSUS4 ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftSUS4.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftSUS4.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftSUS4.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftSUS4.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftSUS4.set_id     " & _
                                "LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     " & _
                                "LEFT OUTER JOIN COM_Company COM_Company ON        PNT_Person.CompanyID = COM_Company.ID_Company     " & _
                                "LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON        PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID     " & _
                                "LEFT OUTER JOIN PNM_Position PNM_Position_1 ON        PNT_Person_1.PositionID = PNM_Position_1.PositionID     " & _
                                "LEFT OUTER JOIN PNM_Initial PNM_Initial ON       PNT_Person.InitialID = PNM_Initial.InitialID     " & _
                                "LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     " & _
                                "LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     " & _
                                "LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     " & _
                                "LEFT OUTER JOIN PNT_Behave PNT_Behave ON        PNT_Person.PersonID = PNT_Behave.PersonID     " & _
                                "LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON        PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID     " & _
                                "LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON        PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID     " & _
                                "LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON        PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID     " & _
                                "LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     " & _
                                "LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON        PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID     " & _
                                "LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON        PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID     " & _
                                "LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id    " & _
                    "where EVP_MainEvolution.yea_id = " & cmbYear.Value & " and EVP_MainEvolution.mev_no = " & Val(Txtno.Text) & "  and EVP_MainEvolution.mon_id = " & ccmMonth.Value & "     ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"
                Else


                    ' When Wh is not empty, the rows come from Wh and are also limited to the
                    ' year, month and round number on screen.
                    SelectStr = "FROM    EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     " & _
                               "LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     " & _
                               "LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     " & _
                               "LEFT OUTER JOIN PNT_Person PNT_Person ON       EVP_MainEvolution.PersonID = PNT_Person.PersonID     " & _
                               "LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id    " & _
                               "LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     " & _
                               "LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     " & _
                               "LEFT OUTER JOIN EVP_MainEvolutionBySeftSUS4 EVP_MainEvolutionBySeftSUS4 ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftSUS4.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftSUS4.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftSUS4.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftSUS4.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftSUS4.set_id     " & _
                               "LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     " & _
                               "LEFT OUTER JOIN COM_Company COM_Company ON        PNT_Person.CompanyID = COM_Company.ID_Company     " & _
                               "LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON        PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID     " & _
                               "LEFT OUTER JOIN PNM_Position PNM_Position_1 ON        PNT_Person_1.PositionID = PNM_Position_1.PositionID     " & _
                               "LEFT OUTER JOIN PNM_Initial PNM_Initial ON       PNT_Person.InitialID = PNM_Initial.InitialID     " & _
                               "LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     " & _
                               "LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     " & _
                               "LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     " & _
                               "LEFT OUTER JOIN PNT_Behave PNT_Behave ON        PNT_Person.PersonID = PNT_Behave.PersonID     " & _
                               "LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON        PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID     " & _
                               "LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON        PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID     " & _
                               "LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON        PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID     " & _
                               "LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     " & _
                               "LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON        PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID     " & _
                               "LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON        PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID     " & _
                               "LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id   " & _
                               Wh & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & " and EVP_MainEvolution.mev_no = " & Val(Txtno.Text) & "  and EVP_MainEvolution.mon_id = " & ccmMonth.Value & "   ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"
                End If

                ' Opens the report window maximised.
                cry1.WindowState = Crystal.WindowStateConstants.crptMaximized

                ' SQLQuery supplies the FROM, WHERE and ORDER BY part of the report query, and
                ' Action = 1 runs the report. Reset then clears the query and formulas so they do
                ' not carry into the next run, also after a failed run, whose error is shown.
                Try
                    cry1.SQLQuery = SelectStr
                    cry1.Action = 1
                Catch eX As Exception
                    MsgBox(eX.Message)
                Finally
                    cry1.Reset()
                End Try
            ' Adds the same three columns as the "Yong" branch and then runs processAck. This
            ' branch does not print a report.
            Case "akorat"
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
                processAck()

                ' Leaves the handler at once. No code runs after End Select, so the result is the
                ' same as reaching the end of the branch.
                Exit Sub
            ' Adds only the INK score and grade columns, each in its own Try so that a column that
            ' already exists does not stop processink.
            Case "INK"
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
                ' Runs after both column additions have been tried, whether or not either of them
                ' failed.
                processink()
        End Select

    End Sub
End Class
