' Builds and runs a Crystal Reports print job for evaluation detail records when Button11 is
' clicked. The handler first picks an .rpt layout from the three set-option radio buttons,
' LoginTime.TypeProcess, the shared strmal code and a few check boxes. It then collects a filter
' in strText from the form's combo boxes and options. That filter is wrapped in one of five FROM
' clauses, each with its join tree and ORDER BY, and handed to cry1 as its query before the job
' runs. The F&N query depends on comchk, a company ID list that is refreshed only during layout
' selection when no set option is chosen; otherwise the query reuses whatever comchk already held.
Imports System.Data.SqlClient

Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmreportEva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each click rebuilds the layout choice and the query text from the current control values.
    ''' strText starts empty every time, so filters never pile up across clicks; comchk and the
    ''' dataset tables are the state that outlives a click.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim wf1 As New FrmReportView
        wf1._ReportFile = New ReportClass
        ' The report engine logs on through the cperson ODBC data source with the TUID and TPW
        ' values held for the session. This must be set before Action starts the job at the end of
        ' the handler.
        cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW

        ' With no set option chosen, the layout follows TypeProcess 143 first, then strmal.
        ' Choosing any of the three set options always uses the quavitixFarm layout, whatever strmal
        ' holds.
        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
            ' TypeProcess 143 overrides strmal entirely. For example, strmal = "SG" with
            ' TypeProcess 143 still gets the kataFarm layout, the same file that the three set
            ' options use.
            If LoginTime.TypeProcess = 143 Then
                cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"
            Else
                ' The strmal tests run in order and the first match wins. CheckBox2 is tested
                ' before "F&N", "AKE", "PHL", "PIGEON" and "WL", so with CheckBox2 ticked any of
                ' those codes gets the TMFpoint layout, and for "F&N" the company list in comchk
                ' is then not rebuilt.
                If strmal = "Y" Then
                    cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdmal.rpt"
                ElseIf strmal = "quavitix" Then
                    cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kata.rpt"
                ElseIf strmal = "SG" Then
                    cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1SG.rpt"
                ElseIf strmal = "NC" Then
                    cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdNC.rpt"
                ElseIf CheckBox2.Checked Then
                    cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdTMFpoint.rpt"
                ElseIf strmal = "F&N" Then
                    Try
                        ' Clearing first keeps rows from an earlier click from piling up in the
                        ' table. If the table is not yet in ds_TableGALRAVIO, Tables returns Nothing
                        ' and Clear throws; the empty Catch absorbs that.
                        ds_TableGALRAVIO.Tables("COM_Company").Clear()
                    Catch ex As Exception

                    End Try

                    ' Lists the companies linked to the logged-in user through ADM_ckCompany.
                    ' L_IDUser is concatenated without quotes, so the SQL reads it as a numeric
                    ' value.
                    sqlStr = " SELECT     COM_Company.ID_Company, COM_Company.Company_Code, COM_Company.Company_NameT, COM_Company.Company_NameE, ADM_ckCompany.ID_User " & _
                                   " FROM   COM_Company INNER JOIN  ADM_ckCompany ON COM_Company.ID_Company = ADM_ckCompany.ID_Company " & _
                                   " Where ADM_ckCompany.ID_User = " & LoginTime.L_IDUser
                    ' GetDataset fills the COM_Company table of ds_TableGALRAVIO. The row-count
                    ' check and the loop below read that table by the same name, so the name
                    ' passed here must match them.
                    da_TableGALRAVIO.GetDataset(ds_TableGALRAVIO, sqlStr, "COM_Company", False)
                    ' comchk is reset only inside this If. When the user has no linked companies,
                    ' it keeps whatever list it held before, and the F&N query further down uses
                    ' that list.
                    If ds_TableGALRAVIO.Tables("COM_Company").Rows.Count >= 1 Then
                        Dim dr As DataRow
                        comchk = ""
                        For Each dr In ds_TableGALRAVIO.Tables("COM_Company").Rows
                            ' The first ID is taken bare, and each later one wraps the list so far
                            ' in spaces. For IDs 3, 7 and 9 the steps give "3", then " 3 , 7 ",
                            ' then "  3 , 7  , 9 ". The extra spaces do no harm inside the IN (
                            ' ... ) list that the F&N queries build.
                            If comchk = "" Then
                                comchk = dr("ID_Company")
                            Else
                                comchk = " " & comchk & " , " & dr("ID_Company") & " "
                            End If
                        Next
                    End If
                    ' The F&N layout is set after the company list is built. The list itself is
                    ' read only later, when the F&N FROM clause is assembled.
                    cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdfn11.rpt"
                ElseIf strmal = "AKE" Then
                    cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdAKE.rpt"
                ElseIf strmal = "PHL" Then
                    cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdAckPHL.rpt"
                ElseIf strmal = "PHL" Then
                    cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdPig.rpt"
                ElseIf strmal = "PIGEON" Then
                    cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdPig.rpt"
                ElseIf strmal = "WL" Then
                    If CheckBox5.Checked Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdwl.rpt"
                    Else
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1std.rpt"
                    End If
                Else
                    ' Any strmal value not matched above ends here, including an empty one.
                    If CheckBox5.Checked Then
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdwl.rpt"
                    Else
                        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1std.rpt"
                    End If

                End If

            End If
        ElseIf RadioButton1.Checked = True Then
            ' Each set option uses the kataFarm layout. The option chosen changes only which set
            ' flag the filter tests further down.
            cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"

        ElseIf RadioButton2.Checked = True Then
            cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"

        ElseIf RadioButton3.Checked = True Then
            cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"
        End If
        ' Hides the group tree pane in the report window.
        cry1.WindowShowGroupTree = False


        ' strText gathers the filter conditions. Whether it is still empty decides, at each later
        ' step, whether the next condition starts with where or with and.
        Dim strText As String
        strText = ""
        ' With both code boxes filled, the filter is an inclusive string range on mev_code, and
        ' single quotes in the entered text are doubled so they stay inside the SQL literal. For
        ' example, A01 and A09 give mev_code >= 'A01' and mev_code <= 'A09'. The comparison is by
        ' string, so A1 falls outside that range.
        If MultiColumnCombo1.Text <> "" And MultiColumnCombo2.Text <> "" Then
            strText = " EVP_MainEvolution.mev_code >= '" & Replace(MultiColumnCombo1.Text, "'", "''") & "'  and  EVP_MainEvolution.mev_code <= '" & Replace(MultiColumnCombo2.Text, "'", "''") & "'    "

        Else
            ' With one box filled, the filter becomes an exact match on that code. Only one of
            ' these two Ifs can be true here, because the case with both boxes filled is handled
            ' above.
            If MultiColumnCombo1.Text <> "" Then
                strText = " EVP_MainEvolution.mev_code  = '" & Replace(MultiColumnCombo1.Text, "'", "''") & "'   "
            End If
            If MultiColumnCombo2.Text <> "" Then
                strText = " EVP_MainEvolution.mev_code  = '" & Replace(MultiColumnCombo2.Text, "'", "''") & "'   "
            End If
        End If

        ' Once a code filter exists, it is prefixed with Where, so each set-option condition after
        ' it joins with and.
        If strText <> "" Then
            strText = " Where  " & strText


            If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
                If LoginTime.TypeProcess = 143 Then
                    ' With TypeProcess 143 and no set option, rows whose set is flagged in any of
                    ' the three sets are left out. Other process types add no set condition here.
                    strText = strText & " and EVM_SetEvolution.set_one <> 1 and EVM_SetEvolution.set_two <> 1 and EVM_SetEvolution.set_three <> 1"
                Else

                End If
            ElseIf RadioButton1.Checked = True Then
                ' Each set option keeps only rows whose matching flag on EVM_SetEvolution equals
                ' 1.
                strText &= " and EVM_SetEvolution.set_one = 1 "
            ElseIf RadioButton2.Checked = True Then
                strText &= " and EVM_SetEvolution.set_two = 1 "
            ElseIf RadioButton3.Checked = True Then
                strText &= " and EVM_SetEvolution.set_three = 1 "
            End If

        Else
            ' Here strText is still empty, so each set condition starts with its own where instead
            ' of and.
            If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
                If LoginTime.TypeProcess = 143 Then
                    strText = strText & " where EVM_SetEvolution.set_one <> 1 and EVM_SetEvolution.set_two <> 1 and EVM_SetEvolution.set_three <> 1 "
                Else

                End If
            ElseIf RadioButton1.Checked = True Then
                strText &= " where EVM_SetEvolution.set_one = 1 "
            ElseIf RadioButton2.Checked = True Then
                strText &= " where EVM_SetEvolution.set_two = 1 "
            ElseIf RadioButton3.Checked = True Then
                strText &= " where EVM_SetEvolution.set_three = 1 "
            End If

        End If

        ' MultiColumnCombo3 filters the PNT_Person_1 alias by CompanyID when strmal is "SG" and by
        ' Cmb1ID otherwise. Text is tested only for emptiness, while Value is inserted unquoted as
        ' a number. The choice between where and and follows whether any earlier condition exists.
        If strmal = "SG" Then
            If MultiColumnCombo3.Text <> "" Then
                If strText <> "" Then
                    strText = strText & " and PNT_Person_1.CompanyID = " & MultiColumnCombo3.Value & " "
                Else
                    strText = strText & " where PNT_Person_1.CompanyID = " & MultiColumnCombo3.Value & " "
                End If
            Else
            End If
        Else
            If MultiColumnCombo3.Text <> "" Then
                If strText <> "" Then
                    strText = strText & " and PNT_Person_1.Cmb1ID = " & MultiColumnCombo3.Value & " "
                Else
                    strText = strText & " where PNT_Person_1.Cmb1ID = " & MultiColumnCombo3.Value & " "
                End If
            End If
        End If

        ' GettblLabel loads the label table into ds through da. Rows with id 1, 2 and 3 set the
        ' report formulas MBO1, MBO2 and MBO3 to the row's tblLabelT text as a quoted string
        ' constant, in formula slots 1, 5 and 6. Rows with other ids are ignored.
        getmaster.GettblLabel(ds, da)
        ' The empty Catch lets the report run without these label formulas when the table is
        ' missing or a row cannot be read. An exception on one row also skips every row after it.
        Try
            For Each dr As DataRow In ds.Tables("tblLabel").Rows
                If dr("id") = 1 Then
                    Me.cry1.Formulas(1) = "MBO1 = '" & dr("tblLabelT") & "' "
                End If
                If dr("id") = 2 Then
                    Me.cry1.Formulas(5) = "MBO2 = '" & dr("tblLabelT") & "' "
                End If
                If dr("id") = 3 Then
                    Me.cry1.Formulas(6) = "MBO3 = '" & dr("tblLabelT") & "' "
                End If
            Next
        Catch ex As Exception

        End Try

        ' Year and month filters insert the combo boxes' Value unquoted. Each joins with where or
        ' and depending on whether anything came before, so with no earlier filter the text
        ' becomes " where EVP_MainEvolution.yea_id = " followed by the year value.
        If Me.cmbYear.Text <> "" Then
            If strText = "" Then
                strText = strText & "  where EVP_MainEvolution.yea_id = " & Me.cmbYear.Value
            Else
                strText = strText & " and EVP_MainEvolution.yea_id = " & Me.cmbYear.Value
            End If
        Else

        End If

        ' Month works the same way as year and can follow it, giving a tail such as "and
        ' EVP_MainEvolution.yea_id = Y And EVP_MainEvolution.mon_id = M".
        If Me.ccmMonth.Text <> "" Then
            If strText = "" Then
                strText = strText & " where EVP_MainEvolution.mon_id = " & Me.ccmMonth.Value
            Else
                strText = strText & " And EVP_MainEvolution.mon_id = " & Me.ccmMonth.Value
            End If
        Else

        End If
        ' CheckBox3 limits the report to rows with lBlockOutPL = 1. First the column is added to
        ' EVP_MainEvolution. If the column already exists, the ALTER fails and the empty Catch
        ' absorbs the error, so the filter below can still name the column.
        If Me.CheckBox3.Checked = True Then
            Try
                cmdsqlStr = " ALTER TABLE EVP_MainEvolution  " & _
                            " Add lBlockOutPL  bit  default 0 "
                ' The statement is assigned to sqlStr before cmdConnection and ExecuteNonQuery are
                ' called, so the command carries this ALTER text.
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            If strText = "" Then
                strText = strText & " where EVP_MainEvolution.lBlockOutPL = 1"
            Else
                strText = strText & " and EVP_MainEvolution.lBlockOutPL = 1"
            End If
        End If
        ' From here, strText is replaced by the whole FROM, WHERE and ORDER BY text. TypeProcess
        ' 143 is tested before strmal, so it wins even when strmal is "F&N". This branch uses the
        ' ODBC { oj ... } outer-join escape, where each nested opening parenthesis is closed after
        ' one join and the last join, to EVM_EvolutionHeader, closes with the brace. Adding or
        ' removing a join therefore means adjusting both ends. An empty filter leaves no WHERE,
        ' and ORDER BY follows directly.
        If LoginTime.TypeProcess = 143 Then
            strText = "FROM    { oj (((((((((((((((((((((((EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
        "       EVP_MainEvolution.mon_id = EVM_Month.mon_id) " & _
        " LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
        "       EVP_MainEvolution.yea_id = EVM_Year.yea_id) " & _
        " LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
        "       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id) " & _
        " LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
        "       EVP_MainEvolution.PersonID = PNT_Person.PersonID) " & _
        " LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
        "       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id) " & _
        " LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
        "       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID) " & _
        " LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmper EVP_MainEvolutionBySeftFarmper ON " & _
        "       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmper.mev_no AND " & _
        "   EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmper.yea_id AND " & _
        "   EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmper.mon_id AND " & _
        "   EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmper.mev_evl AND " & _
        "   EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmper.set_id) " & _
        " LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmMA EVP_MainEvolutionBySeftFarmMA ON " & _
        "       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmMA.mev_no AND " & _
        "   EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmMA.yea_id AND " & _
        "   EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmMA.mon_id AND " & _
        "   EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmMA.mev_evl AND " & _
        "   EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmMA.set_id) " & _
        " LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmpo EVP_MainEvolutionBySeftFarmpo ON " & _
        "       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmpo.mev_no AND " & _
        "   EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmpo.yea_id AND " & _
        "   EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmpo.mon_id AND " & _
        "   EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmpo.mev_evl AND " & _
        "   EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmpo.set_id) " & _
        " LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
        "       EVP_MainEvolution.gde_id = EVM_Grade.gde_id) " & _
        " LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
        "       PNT_Person.InitialID = PNM_Initial.InitialID) " & _
        " LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
        "       PNT_Person.PositionID = PNM_Position.PositionID) " & _
        " LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
        "       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID) " & _
        " LEFT OUTER JOIN PNM_Position PNM_Position_1 ON " & _
        "       PNT_Person_1.PositionID = PNM_Position_1.PositionID) " & _
        " LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON " & _
        "       PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID) " & _
        " LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON " & _
        "       PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID) " & _
         "LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON " & _
            "   PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID) " & _
        " LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
        "       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id) " & _
        " LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON " & _
        "       PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID) " & _
        " LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
        "       PNT_Person_1.InitialID = PNM_Initial_1.InitialID) " & _
        " LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON " & _
        "       PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID) " & _
        " LEFT OUTER JOIN COM_Company COM_Company ON  PNT_Person.CompanyID = COM_Company.ID_Company)" & _
        " LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID) " & _
        " LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
        "       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id}  " & _
        "   " & strText & "   ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"
        ElseIf strmal = "F&N" Then
            ' The F&N queries always append and conditions after the filter, so an empty filter is
            ' replaced by where 1 = 1. With no other filter and companies 3 and 7, the tail reads,
            ' spacing aside, where 1 = 1 and PNT_Person.Companyid in ( 3 , 7 ).
            If strText = "" Then strText = " where 1 = 1 "
            ' CheckBox4 adds ResignStatus = 1 and chkDeletePerson = 1 on PNT_Person to the company
            ' restriction. In both F&N queries, PNT_Person_1 is joined through
            ' EVP_MainEvolution.per1 rather than mev_evl, and WhereUser is appended verbatim after
            ' the company list.
            If CheckBox4.Checked = True Then

                strText = " FROM  EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
                "       EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
                "    LEFT OUTER JOIN EVM_Year EVM_Year ON" & _
                "       EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
                "       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
                "    LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
                "       EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
                "   LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" & _
                "       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON" & _
                "       EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
                "    LEFT OUTER JOIN EVP_MainEvolutionBySeftSUS4 EVP_MainEvolutionBySeftSUS4 ON" & _
                "       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftSUS4.mev_no AND " & _
                "   EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftSUS4.yea_id AND " & _
                "   EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftSUS4.mon_id AND " & _
                "   EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftSUS4.set_id " & _
                "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
                "       EVP_MainEvolution.per1 = PNT_Person_1.PersonID" & _
                "   LEFT OUTER JOIN EVM_Grade EVM_Grade ON" & _
                "       EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
                "    LEFT OUTER JOIN COM_Company COM_Company ON" & _
                "       PNT_Person.CompanyID = COM_Company.ID_Company " & _
                "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
                "       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
                "    LEFT OUTER JOIN PNM_Position PNM_Position ON" & _
                "       PNT_Person.PositionID = PNM_Position.PositionID " & _
                "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON" & _
                "       PNT_Person.InitialID = PNM_Initial.InitialID " & _
                "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" & _
                "       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
                "    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON" & _
                "       PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
                "    LEFT OUTER JOIN PNM_Position PNM_Position_1 ON" & _
                "       PNT_Person_1.PositionID = PNM_Position_1.PositionID " & _
                "    LEFT OUTER JOIN PNT_Behave PNT_Behave ON" & _
                "       PNT_Person.PersonID = PNT_Behave.PersonID " & _
                "    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON" & _
                "       PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID " & _
                "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" & _
                "       PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
                "    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON" & _
                "       PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID " & _
                "   LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON" & _
                "       PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID " & _
                "   LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON" & _
                "       PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID " & _
                "    LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON" & _
                "       PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID " & _
                "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" & _
                "       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                "  " & strText & _
                "  and  PNT_Person.ResignStatus  = 1 and PNT_Person.chkDeletePerson = 1   and  PNT_Person.Companyid  in  ( " & comchk & " ) " & WhereUser & _
                " ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"


            Else
                ' This query uses the same joins as the one above but restricts people only by the
                ' company list and WhereUser. comchk is inserted as-is between the parentheses, so
                ' its content alone decides which companies appear.
                strText = " FROM  EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
                "       EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
                "    LEFT OUTER JOIN EVM_Year EVM_Year ON" & _
                "       EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
                "       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
                "    LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
                "       EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
                "   LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" & _
                "       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON" & _
                "       EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
                "    LEFT OUTER JOIN EVP_MainEvolutionBySeftSUS4 EVP_MainEvolutionBySeftSUS4 ON" & _
                "       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftSUS4.mev_no AND " & _
                "   EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftSUS4.yea_id AND " & _
                "   EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftSUS4.mon_id AND " & _
                "   EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftSUS4.set_id " & _
                "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
                "       EVP_MainEvolution.per1 = PNT_Person_1.PersonID" & _
                "   LEFT OUTER JOIN EVM_Grade EVM_Grade ON" & _
                "       EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
                "    LEFT OUTER JOIN COM_Company COM_Company ON" & _
                "       PNT_Person.CompanyID = COM_Company.ID_Company " & _
                "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
                "       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
                "    LEFT OUTER JOIN PNM_Position PNM_Position ON" & _
                "       PNT_Person.PositionID = PNM_Position.PositionID " & _
                "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON" & _
                "       PNT_Person.InitialID = PNM_Initial.InitialID " & _
                "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" & _
                "       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
                "    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON" & _
                "       PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
                "    LEFT OUTER JOIN PNM_Position PNM_Position_1 ON" & _
                "       PNT_Person_1.PositionID = PNM_Position_1.PositionID " & _
                "    LEFT OUTER JOIN PNT_Behave PNT_Behave ON" & _
                "       PNT_Person.PersonID = PNT_Behave.PersonID " & _
                "    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON" & _
                "       PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID " & _
                "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" & _
                "       PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
                "    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON" & _
                "       PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID " & _
                "   LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON" & _
                "       PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID " & _
                "   LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON" & _
                "       PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID " & _
                "    LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON" & _
                "       PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID " & _
                "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" & _
                "       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id  " & _
                "  " & strText & "  and  PNT_Person.Companyid  in  ( " & comchk & " ) " & WhereUser & _
                " ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"


            End If

        Else
            If CheckBox4.Checked = True Then
                ' Only the CheckBox4 query in this branch appends and after the filter, so the
                ' where 1 = 1 guard is set only here. This query reaches PNT_Person_1 through
                ' EVM_PersonEvaluation.per1 instead of a column on EVP_MainEvolution. It limits
                ' PNT_Person to ResignStatus = 1 and chkDeletePerson = 1 and applies no company
                ' list.
                If strText = "" Then strText = " where 1 = 1 "
                strText = "FROM   EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON  " & _
                "      EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
                "    LEFT OUTER JOIN EVM_Year EVM_Year ON  " & _
                "      EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON  " & _
                "      EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
                "    LEFT OUTER JOIN PNT_Person PNT_Person ON  " & _
                "      EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
                "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON  " & _
                "      EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
                "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON  " & _
                "      EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
                "  LEFT OUTER JOIN EVP_MainEvolutionBySeftSUS4 EVP_MainEvolutionBySeftSUS4 ON " & _
                "   EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftSUS4.mev_no AND " & _
                "    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftSUS4.yea_id AND " & _
                "    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftSUS4.mon_id AND " & _
                "    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftSUS4.set_id " & _
                "    LEFT OUTER JOIN EVM_PersonEvaluation EVM_PersonEvaluation ON  " & _
                "      EVP_MainEvolution.PersonID = EVM_PersonEvaluation.PersonID " & _
                "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON  " & _
                "      EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
                "    LEFT OUTER JOIN COM_Company COM_Company ON " & _
                "      PNT_Person.CompanyID = COM_Company.ID_Company " & _
                "    LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
                "      PNT_Person.PositionID = PNM_Position.PositionID " & _
                "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON  " & _
                "      PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
                "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON  " & _
                "      PNT_Person.InitialID = PNM_Initial.InitialID " & _
                "    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON  " & _
                "      PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
                "    LEFT OUTER JOIN PNT_Behave PNT_Behave ON  " & _
                "      PNT_Person.PersonID = PNT_Behave.PersonID " & _
                "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON  " & _
                "      EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
                "    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON  " & _
                "      PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID " & _
                "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON  " & _
                "      EVM_PersonEvaluation.per1 = PNT_Person_1.PersonID " & _
                "    LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON  " & _
                "      PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID " & _
                "    LEFT OUTER JOIN PNM_Position PNM_Position_1 ON  " & _
                "      PNT_Person_1.PositionID = PNM_Position_1.PositionID " & _
                "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON  " & _
                "      EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                "    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON  " & _
                "      PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID " & _
                "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON  " & _
                "      PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID " & _
                "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON  " & _
                "      PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
                "    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON  " & _
                "      PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID " & _
                "   " & strText & " and  PNT_Person.ResignStatus  = 1 and PNT_Person.chkDeletePerson = 1    " & _
                "    ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"


            Else
                ' The default query joins PNT_Person_1 through mev_evl. It matches
                ' EVP_MainEvolutionBySeftSUS4 on mev_evl as well as on mev_no, year, month and
                ' set. The filter is inserted unchanged, so an empty one leaves no WHERE before
                ' ORDER BY.
                strText = "FROM    EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
                           "       EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
                           "    LEFT OUTER JOIN EVM_Year EVM_Year ON" & _
                           "       EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
                           "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON" & _
                           "       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
                           "    LEFT OUTER JOIN PNT_Person PNT_Person ON" & _
                           "       EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
                           "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" & _
                           "       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                           "   LEFT OUTER JOIN EVP_Leave EVP_Leave ON" & _
                           "       EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
                           "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON" & _
                           "       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
                           "   LEFT OUTER JOIN EVP_MainEvolutionBySeftSUS4 EVP_MainEvolutionBySeftSUS4 ON" & _
                           "       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftSUS4.mev_no AND" & _
                           "   EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftSUS4.yea_id AND" & _
                           "   EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftSUS4.mon_id AND" & _
                           "   EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftSUS4.mev_evl AND" & _
                           "   EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftSUS4.set_id" & _
                           "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON" & _
                           "       EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
                           "    LEFT OUTER JOIN COM_Company COM_Company ON" & _
                           "       PNT_Person.CompanyID = COM_Company.ID_Company" & _
                           "    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON" & _
                           "       PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID" & _
                           "    LEFT OUTER JOIN PNM_Position PNM_Position_1 ON" & _
                           "       PNT_Person_1.PositionID = PNM_Position_1.PositionID" & _
                           "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON" & _
                           "       PNT_Person.InitialID = PNM_Initial.InitialID" & _
                           "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" & _
                           "       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
                           "    LEFT OUTER JOIN PNM_Position PNM_Position ON" & _
                           "       PNT_Person.PositionID = PNM_Position.PositionID" & _
                           "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" & _
                           "       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
                           "    LEFT OUTER JOIN PNT_Behave PNT_Behave ON" & _
                           "       PNT_Person.PersonID = PNT_Behave.PersonID" & _
                           "    LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON" & _
                           "       PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID" & _
                           "    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON" & _
                           "       PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID" & _
                           "   LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON" & _
                           "       PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID" & _
                           "   LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" & _
                           "       PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
                           "  LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON" & _
                           "    PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID" & _
                           "    LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON" & _
                           "       PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID" & _
                           "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" & _
                           "       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                           "   " & strText & "   ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"

            End If
        End If

        ' Opens the report window maximized when the job runs.
        cry1.WindowState = Crystal.WindowStateConstants.crptMaximized

        ' strText now holds only the FROM, WHERE and ORDER BY parts, and it is handed to the
        ' control as the report's query. The table aliases in the chosen join tree must therefore
        ' match the tables that the selected .rpt reads.
        cry1.SQLQuery = strText
        ' Setting Action to 1 starts the job with the file name, formulas, connection and query
        ' set above.
        cry1.Action = 1
        ' Reset returns the control's properties to their defaults, so the formulas, file name and
        ' query from this run do not carry into the next click.
        cry1.Reset()


    End Sub
End Class
