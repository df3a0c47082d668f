Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmreportEvaINK
    Inherits System.Windows.Forms.Form

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim dlg As New FrmReportView
        dlg._ReportFile = New ReportClass
        Me.cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
            If LoginTime.TypeProcess = 143 Then
                Me.cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"
            Else
                If strmal = "Y" Then
                    Me.cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdmal.rpt"
                ElseIf strmal = "quavitix" Then
                    Me.cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kata.rpt"
                ElseIf strmal = "SG" Then
                    Me.cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1SG.rpt"
                ElseIf strmal = "NC" Then
                    Me.cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdNC.rpt"
                ElseIf strmal = "lorlelix" Or strmal = "Misazo" Or strmal = "evveto" Then
                    If strmal = "Misazo" Then
                        Me.cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdACK_1yong.rpt"
                    ElseIf strmal = "evveto" Then
                        Me.cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdAck_1King.rpt"
                        Me.cry1.Formulas(145) = "King1 = 'ครั้งที่1 '&'" & TextBox1.Text & "'& ' %' " 'ครั้งที่1
                        Me.cry1.Formulas(146) = "King2 = 'ครั้งที่2 '&'" & TextBox2.Text & "'& ' %'  " 'ครั้งที่2
                    Else
                        Me.cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdAck_1.rpt"
                    End If
                ElseIf strmal = "SyroTro" Then
                    Me.cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdAck_AF.rpt"
                End If
            End If
        ElseIf RadioButton1.Checked = True Then
            Me.cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"
        ElseIf RadioButton2.Checked = True Then
            Me.cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"
        ElseIf RadioButton3.Checked = True Then
            Me.cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1kataFarm.rpt"
        End If


        Me.cry1.WindowShowGroupTree = False
        Dim sqlstr As String = ""
        If MultiColumnCombo1.Text <> "" And MultiColumnCombo2.Text <> "" Then
            sqlstr = " EVP_MainEvolution.mev_code >= '" & MultiColumnCombo1.Text.Replace("'", "''") & "' " & " and " & " EVP_MainEvolution.mev_code <= '" & MultiColumnCombo2.Text.Replace("'", "''") & "'   " & " "
        Else
            If MultiColumnCombo1.Text <> "" Then
                sqlstr = " EVP_MainEvolution.mev_code  = '" & MultiColumnCombo1.Text.Replace("'", "''") & "'   "
            End If
            If MultiColumnCombo2.Text <> "" Then
                sqlstr = " EVP_MainEvolution.mev_code  = '" & MultiColumnCombo2.Text.Replace("'", "''") & "'   "
            End If
        End If

        If sqlstr <> "" Then
            sqlstr = " Where  " & sqlstr
            If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
                If LoginTime.TypeProcess = 143 Then
                    sqlstr = sqlstr & " and EVM_SetEvolution.set_one <> 1 and EVM_SetEvolution.set_two <> 1 and EVM_SetEvolution.set_three <> 1"
                End If
            ElseIf RadioButton1.Checked = True Then
                sqlstr = sqlstr & " and EVM_SetEvolution.set_one = 1 "
            ElseIf RadioButton2.Checked = True Then
                sqlstr = sqlstr & " and EVM_SetEvolution.set_two = 1 "
            ElseIf RadioButton3.Checked = True Then
                sqlstr = sqlstr & " and EVM_SetEvolution.set_three = 1 "
            End If

        Else
            If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
                If LoginTime.TypeProcess = 143 Then
                    sqlstr = sqlstr & " where EVM_SetEvolution.set_one <> 1 and EVM_SetEvolution.set_two <> 1 and EVM_SetEvolution.set_three <> 1 "
                End If
            ElseIf RadioButton1.Checked = True Then
                sqlstr = sqlstr & " where EVM_SetEvolution.set_one = 1 "
            ElseIf RadioButton2.Checked = True Then
                sqlstr = sqlstr & " where EVM_SetEvolution.set_two = 1 "
            ElseIf RadioButton3.Checked = True Then
                sqlstr = sqlstr & " where EVM_SetEvolution.set_three = 1 "
            End If
        End If

        'ถ้าเลือกฟาร์ม
        If strmal = "SG" Then
            If MultiColumnCombo3.Text <> "" Then
                sqlstr = sqlstr & IIf(sqlstr = "", " where ", " and ") & "PNT_Person_1.CompanyID = " & MultiColumnCombo3.Value & " "
            End If
        Else
            If MultiColumnCombo3.Text <> "" Then
                sqlstr = sqlstr & IIf(sqlstr = "", " where ", " and ") & "PNT_Person_1.Cmb1ID = " & MultiColumnCombo3.Value & " "
            End If
        End If
        Call getmaster.GettblLabel(ds, da)
        For Each row As DataRow In ds.Tables("tblLabel").Rows
            If row("id") = 1 Then
                Me.cry1.Formulas(1) = _
                "MBO1 = '" & row("tblLabelT") & "' "
            End If
            If row("id") = 2 Then
                Me.cry1.Formulas(5) = _
                "MBO2 = '" & row("tblLabelT") & "' "
            End If
            If row("id") = 3 Then
                Me.cry1.Formulas(6) = _
                "MBO3 = '" & row("tblLabelT") & "' "
            End If
        Next
        If LoginTime.TypeProcess = 143 Then 'สำหรับฟาร์ม 
            sqlstr = "FROM    { oj (((((((((((((((((((((((EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
       "       EVP_MainEvolution.mon_id = EVM_Month.mon_id)     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
       "       EVP_MainEvolution.yea_id = EVM_Year.yea_id)     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
       "       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id)     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
       "       EVP_MainEvolution.PersonID = PNT_Person.PersonID)     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
       "       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id)     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
       "       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID)     LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmper EVP_MainEvolutionBySeftFarmper ON " & _
       "       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmper.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmper.yea_id AND    EVP_MainEvolution.mon_id = " & _
       "EVP_MainEvolutionBySeftFarmper.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmper.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmper.set_id)     LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmMA EVP_MainEvolutionBySeftFarmMA ON " & _
       "       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmMA.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmMA.yea_id AND    EVP_MainEvolution.mon_id = " & _
       "EVP_MainEvolutionBySeftFarmMA.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmMA.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmMA.set_id)     LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmpo EVP_MainEvolutionBySeftFarmpo ON " & _
       "       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmpo.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmpo.yea_id AND    EVP_MainEvolution.mon_id = " & _
       "EVP_MainEvolutionBySeftFarmpo.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmpo.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmpo.set_id)     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
       "       EVP_MainEvolution.gde_id = EVM_Grade.gde_id)     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
       "       PNT_Person.InitialID = PNM_Initial.InitialID)     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
       "       PNT_Person.PositionID = PNM_Position.PositionID)     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
       "       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID)     LEFT OUTER JOIN PNM_Position PNM_Position_1 ON " & _
       "       PNT_Person_1.PositionID = PNM_Position_1.PositionID)     LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON " & _
       "       PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID)     LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON " & _
       "       PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID)    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON " & _
       "       PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID)     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
       "       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id)     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON " & _
       "       PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID)     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
       "       PNT_Person_1.InitialID = PNM_Initial_1.InitialID)     LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON " & _
       "       PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID)     LEFT OUTER JOIN COM_Company COM_Company ON " & _
       "       PNT_Person.CompanyID = COM_Company.ID_Company)     LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON " & _
       "       PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID)     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
       "       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id}  " & _
       " " & sqlstr & "  " & _
       " ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC" & _
       ""
        ElseIf sqlstr = "" Then
            'สำหรับบริษัท 
            sqlstr = "FROM    EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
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
       "       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftSUS4.mev_no AND " & _
       "   EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftSUS4.yea_id AND " & _
       "   EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftSUS4.mon_id AND " & _
       "   EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftSUS4.mev_evl AND " & _
       "   EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftSUS4.set_id " & _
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
       "   where EVP_MainEvolution.yea_id = " & cmbYear.Value & " and EVP_MainEvolution.mev_no = " & Val(Txtno.Text) & "  and EVP_MainEvolution.mon_id = " & ccmMonth.Value & "    " & _
       " ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"
        Else
            'กรณีเลือกรายบุคคล
            sqlstr = "FROM    EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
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
        "       EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftSUS4.mev_no AND " & _
        "   EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftSUS4.yea_id AND " & _
        "   EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftSUS4.mon_id AND " & _
        "   EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftSUS4.mev_evl AND " & _
        "   EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftSUS4.set_id " & _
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
        "  " & sqlstr & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & " and EVP_MainEvolution.mev_no = " & Val(Txtno.Text) & "  and EVP_MainEvolution.mon_id = " & ccmMonth.Value & "   " & _
        "ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"
        End If

        cry1.WindowState = Crystal.WindowStateConstants.crptMaximized

        Try
            cry1.SQLQuery = sqlstr
            cry1.Action = 1
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cry1.Reset()
        End Try

    End Sub
    Private Sub getgrade()

        sqlStr = "select * from EVM_Grade"
        Try
            dschk.Tables("EVM_Grade").Clear()
        Catch ex As Exception
        End Try
        dachk.GetDataset(dschk, sqlStr, "EVM_Grade", False)
    End Sub

End Class
