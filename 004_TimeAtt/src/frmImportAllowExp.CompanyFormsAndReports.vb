' Handles a set of buttons for the evaluation data: a month's evaluation results go out to Excel,
' the person list of the single open evaluation set is rebuilt, two other forms are opened, and
' three Crystal reports run over the evaluation groups. Reads go through the shared sql string and
' the da helper into the ds or ds_table dataset, and each named table is cleared first so repeated
' clicks do not stack rows. Writes go through one connExecute transaction that commits only after
' the whole person list is inserted. The report buttons share the cry1 control, set its
' connection, file and query each time, and reset it afterward. A group of check boxes keeps
' CheckBox4, 5 and 6 exclusive while forcing CheckBox1 on.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Partial Public Class frmImportAllowExp
    Inherits System.Windows.Forms.Form

#Region "Declare"
#End Region

    ''' <summary>
    ''' ActiveX Crystal report control shared by the three report buttons; each one fills in the
    ''' connection, file and query before running and calls Reset afterward, so no setting carries
    ''' over from one report to the next.
    ''' </summary>
    Public WithEvents cry1 As AxCrystal.AxCrystalReport
    ''' <summary>
    ''' Turned on whenever CheckBox4, 5, 6 or 7 is checked, and turned off only when CheckBox7 is
    ''' unchecked.
    ''' </summary>
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Its text is compared with a value from the application settings to enable Button13 and
    ''' Button15.
    ''' </summary>
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Its text becomes the mev_code prefix that Button21 uses to exclude pairs already evaluated.
    ''' </summary>
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Validates the month, year and number, then loads the matching evaluation rows into ds_table
    ''' "Export" and hands them to ExportExcelBoss. The three checks run in order and stop at the
    ''' first empty one, moving focus to that control, so only one message appears per click.
    ''' </summary>
    Private Sub Button16_Click(sender As System.Object, e As System.EventArgs)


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

            ' Returns one row per detail line of each evaluation in the chosen month, year and
            ' mev_no, with person, evaluator, grade, leave and header data joined in. All joins
            ' are LEFT OUTER, so an evaluation with no details, leave row or grade still appears
            ' with nulls. The month and year values go into the text unquoted, while the typed
            ' number is quoted with single quotes doubled, so O'1 becomes 'O''1'. Ordering by
            ' PersonCode then hev_code keeps each person's header lines together.
            sql = "SELECT    EVP_MainEvolution.mev_code, EVP_MainEvolution.mev_sumpoint, EVP_MainEvolution.mev_no, EVP_MainEvolution.yea_id, " & _
                       "EVP_MainEvolution.mon_id, EVP_MainEvolution.set_id, EVP_MainEvolution.mev_remark, EVP_MainEvolution.mev_ceoapprove, " & _
                       "EVP_MainEvolution.mev_managerapprove, EVP_MainEvolution.mev_ceoremark, EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.Finalpoint, " & _
                       "EVP_MainEvolution.Grade_name, EVP_MainEvolution.s1point, EVP_MainEvolution.s1pointfull, EVP_MainEvolution.Memo_, EVP_MainEvolution.Kpimemo, " & _
                       "EVP_MainEvolution.Competencymemo, EVP_MainEvolution.Nexttimememo, EVP_MainEvolution.Strengthsmemo, EVP_MainEvolution.Kpinu, EVP_MainEvolution.compenu, " & _
                      "   EVM_Grade.gde_name,  " & _
                       "  EVM_Month.mon_nameT,  " & _
                       "  EVM_Year.yea_nameT,  " & _
                       "  EVP_DetailEvolution.dev_point, EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo,  " & _
                       "  PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, PNT_Person.StartDate, PNT_Person.PassDate,  " & _
                       "  EVM_SetEvolution.set_name, EVM_SetEvolution.set_code, EVM_SetEvolution.set_s1, EVM_SetEvolution.set_s2, EVM_SetEvolution.set_s3,  " & _
                      "  EVP_Leave.lea_late, EVP_Leave.lea_absentee, EVP_Leave.lea_sick, EVP_Leave.lea_errand, EVP_Leave.lea_orther, EVP_Leave.lea_summer, EVP_Leave.Lea_5, " & _
                       "EVP_Leave.Lea_6, EVP_Leave.Lea_7, EVP_Leave.Lea_8, EVP_Leave.Lea_9, EVP_Leave.Lea_10, EVP_Leave.Lea_11, EVP_Leave.Lea_12, EVP_Leave.Lea_13, " & _
                      "EVP_Leave.Lea_14, EVP_Leave.Lea_15, EVP_Leave.Lea_16, EVP_Leave.Lea_17, EVP_Leave.Lea_18, EVP_Leave.Lea_19, EVP_Leave.Lea_20, EVP_Leave.Lea_21,  " & _
                      "  PNT_Person_1.FnameT, PNT_Person_1.LnameT,  " & _
                       "  PNM_Cmb1.Cmb1NameT,  " & _
                       "  PNM_Position.PositionNameT,  " & _
                       "  PNM_Initial.InitialT,  " & _
                       "  PNM_Initial_1.InitialT,  " & _
                       "  EVP_Header_SetEvolution.hes_no, EVP_Header_SetEvolution.hes_weigth, EVP_Header_SetEvolution.hes_point, EVP_Header_SetEvolution.hev_target,  " & _
                       "  EVM_EvolutionHeader.hev_code, EVM_EvolutionHeader.hev_name " & _
           "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON" & _
                      "        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
                   "     LEFT OUTER JOIN EVM_Year EVM_Year ON" & _
                      "        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
                   "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON" & _
                      "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
                   "     LEFT OUTER JOIN PNT_Person PNT_Person ON" & _
                      "        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
                   "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" & _
                      "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                  "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON" & _
                    "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
                   "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON" & _
                      "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
                   "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON" & _
                      "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
                   "     LEFT OUTER JOIN PNM_Position PNM_Position ON" & _
                     "        PNT_Person.PositionID = PNM_Position.PositionID" & _
                   "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON" & _
                      "        PNT_Person.InitialID = PNM_Initial.InitialID" & _
                   "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" & _
                      "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
                   "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" & _
                     "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
                  "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" & _
                      "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
                  "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" & _
                  "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
               "         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                 "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' order by " & _
                   "  PNT_Person.PersonCode, EVM_EvolutionHeader.hev_code"



        ' On the first run the table does not exist yet, so Clear fails; the error is ignored and
        ' GetDataset creates the table.
        Try
            ds_table.Tables("Export").Clear()
        Catch ex As Exception
        End Try

        da.GetDataset(ds_table, sql, "Export", False)
        ' The current thread culture is captured by name so it can be put back after the export.
        Dim co As System.Globalization.CultureInfo = _
    System.Globalization.CultureInfo.CurrentCulture
        Dim culturename As String = co.Name
        ' Under th-TH the export runs as en-US, so dates and numbers written by ExportExcelBoss
        ' use the Gregorian calendar and en-US formats instead of the Thai Buddhist calendar;
        ' other cultures are left as they are.
        If culturename = "th-TH" Then
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        End If
        GroupBox4.Visible = True
        ExportExcelBoss()
        ' Restores the culture from the saved name, whether or not it was switched.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(culturename)
    End Sub


    ''' <summary>
    ''' After the user confirms, replaces the person list of the one open evaluation set (satify =
    ''' 1, chk_close null) with every person flagged ChkDeletePerson = 1 and ResignStatus = 1, each
    ''' inserted with grd_no 1. The update is refused when zero or several sets are open, or when
    ''' any evaluation already exists for the set. Label14 is visible while the work runs.
    ''' </summary>
    Private Sub Button16_Click_1(sender As System.Object, e As System.EventArgs) Handles Button16.Click
        Dim Str_set_id As Double
        Dim Str_grd_id As Double
        Dim i As Double
        If MsgBox("ต้องการ Update ข้อมูลเข้าระบบ ?", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
            Me.Label14.Visible = True
            sql = "select * from EVM_SetEvolution where" & _
                                      "     satify = 1" & _
                                       "   and  chk_close is null"
            Try
                ds.Tables("setevareturnboss").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "setevareturnboss", False)
            ' Exactly one open set is required. With zero rows, Rows(0) below would fail, and with
            ' several rows the set to rebuild would be ambiguous.
            If ds.Tables("setevareturnboss").Rows.Count > 1 Or ds.Tables("setevareturnboss").Rows.Count = 0 Then
                MsgBox("ระบบกำหนดให้มี 1 แบบฟอร์ม!!!หากมากกว่า1หรือไม่มีแบบฟอร์มที่เลือกไว้" & _
                       "     ควรเลือกให้มีเพียง 1 แบบฟอร์ม")
                Exit Sub
            End If
            ' Str_set_id is placed into the later SQL text as a number, so it needs no quoting.
            Str_set_id = ds.Tables("setevareturnboss").Rows(0)("set_id")

            ' Reads the set's first grd_id. When the set has no group rows, Rows(0) throws, the
            ' error is swallowed, and Str_grd_id stays 0.
            Try
                sql = "select * from EVM_GroupDetail where" & _
                                     "     set_id = " & Str_set_id & ""
                Try
                    ds.Tables("9chksetevareturnboss").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "9chksetevareturnboss", False)
                Str_grd_id = ds.Tables("9chksetevareturnboss").Rows(0)("grd_id")
            Catch ex As Exception
            End Try

            ' Any evaluation row already recorded for the set blocks the update, so the delete and
            ' inserts below run only for a set in which nobody has been evaluated.
            sql = "select * from EVP_MainEvolution where set_id = " & Str_set_id & ""
            Try
                ds.Tables("EVP_MainEvolutionsetid").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "EVP_MainEvolutionsetid", False)
            If ds.Tables("EVP_MainEvolutionsetid").Rows.Count > 0 Then
                MsgBox("ไม่สามารถUpdateได้เนื่องจากมีการประเมินแล้ว!!!")
                Exit Sub
            End If

            ' Existing group rows for the set are removed before they are re-inserted from the
            ' person list, in the one transaction the inserts below share. A failing delete stops
            ' the update before any insert runs.
            cExecute = New connExecute(adoConn)
            Try
                cmdsqlStr = " delete    FROM EVM_GroupDetail where set_id = " & Str_set_id & ""
                cExecute.BeginTransaction()
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
                MsgBox(ex.Message)
                Me.Label14.Visible = False
                Exit Sub
            End Try

            ' Selects the person ids to insert. An empty result still reaches the commit, which
            ' leaves the set with no group rows at all.
            sql = "select personid  from  Pnt_person where ChkDeletePerson = 1 and ResignStatus = 1   "
            Try
                ds.Tables("bossbackdown").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "bossbackdown", False)

            ' Every person is inserted in the delete's transaction, committed after the last one.
            ' A failed insert rolls back the delete and all the rows before it and exits, so the
            ' group keeps its old rows and the success message is never shown.
            For Each _ds1 As DataRow In ds.Tables("bossbackdown").Rows

                i = _ds1("personid")

                ' The ? markers are positional, so the three parameter calls below must stay in
                ' the column order PersonID, set_id, grd_no.
                cmdsqlStr = "INSERT INTO  EVM_GroupDetail(PersonID,set_id,grd_no)Values(?,?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                Try
                    cExecute.sqlParameter_Value("@p1", "NM", _ds1("personid"))
                    cExecute.sqlParameter_Value("@p2", "NM", Str_set_id)
                    ' grd_no is 1 for every inserted row.
                    cExecute.sqlParameter_Value("@p3", "NM", 1)
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                    cExecute.Rollback()
                    MsgBox(ex.Message)
                    Me.Label14.Visible = False
                    Exit Sub
                End Try
            Next
            ' This is the only commit point for the delete and all the inserts.
            cExecute.Commit()
            MsgBox("จัดการข้อมูลเรียบร้อย")
        End If
        Me.Label14.Visible = False
    End Sub

    ''' <summary>
    ''' Opens FrmTraintype modally, centred on this form.
    ''' </summary>
    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs) Handles Button17.Click
        Dim f As New FrmTraintype
        f.StartPosition = FormStartPosition.CenterParent
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Checking CheckBox4 clears CheckBox5 and CheckBox6 and forces CheckBox1 on. Clearing the
    ''' other boxes re-enters their handlers, but those take the empty Else branch, so the changes
    ''' go no further. Unchecking changes nothing else, so all three boxes can end up off.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            CheckBox1.Checked = True
            CheckBox5.Checked = False
            CheckBox6.Checked = False
        Else

        End If
    End Sub

    ''' <summary>
    ''' Applies the same rule to CheckBox5. For example, checking 5 while 4 is on clears 4 and keeps
    ''' 1 on.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            CheckBox1.Checked = True
            CheckBox4.Checked = False
            CheckBox6.Checked = False
        Else

        End If
    End Sub

    ''' <summary>
    ''' Applies the same rule to CheckBox6, clearing 4 and 5 and forcing 1 on.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox6.CheckedChanged
        If CheckBox6.Checked = True Then
            CheckBox1.Checked = True
            CheckBox4.Checked = False
            CheckBox5.Checked = False
        Else

        End If
    End Sub

    ''' <summary>
    ''' The two buttons are enabled only when the text exactly matches the AllowExpUnlockText
    ''' setting. Nothing here disables them again if the text changes afterward.
    ''' </summary>
    Private Sub TextBox4_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox4.TextChanged
        If TextBox4.Text = My.Settings.AllowExpUnlockText Then
            Button13.Enabled = True
            Button15.Enabled = True
        Else

        End If
    End Sub

    ''' <summary>
    ''' Shows TextBox5 and moves CheckBox1 together with this box. Unchecking clears CheckBox1 even
    ''' when CheckBox4, 5 or 6 set it: check 4, check 7, then uncheck 7, and CheckBox1 is off while
    ''' 4 stays on.
    ''' </summary>
    Private Sub CheckBox7_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox7.CheckedChanged
        If CheckBox7.Checked = True Then
            TextBox5.Visible = True
            CheckBox1.Checked = True
        Else
            TextBox5.Visible = False
            CheckBox1.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Opens FrmSendmailRB modally, centred on this form.
    ''' </summary>
    Private Sub Button18_Click(sender As System.Object, e As System.EventArgs) Handles Button18.Click
        Dim f As New FrmSendmailRB
        f.StartPosition = FormStartPosition.CenterParent
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs Report_EVMPerEvo1.rpt through the ODBC DSN cperson, using the TUID and TPW credentials.
    ''' </summary>
    Private Sub Button19_Click(sender As System.Object, e As System.EventArgs) Handles Button19.Click
        Dim _rpt As New FrmReportView
        _rpt._ReportFile = New ReportClass

        cry1.Connect = "dsn=cperson" & _
                 ";uid=" & TUID & _
                 ";pwd=" & TPW

        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EVMPerEvo1.rpt"
        cry1.WindowShowGroupTree = False

        ' The query text starts at FROM with no select list and is passed to the control's
        ' SQLQuery. All joins are INNER, so a group row appears only when its person, set,
        ' evaluation assignment, position, initial, Cmb1 and the evaluator's position all match.
        ' Rows are ordered by set name, then pev_no.
        sql = "FROM    EVM_GroupDetail EVM_GroupDetail INNER JOIN PNT_Person PNT_Person ON" & _
           "        EVM_GroupDetail.PersonID = PNT_Person.PersonID" & _
           "     INNER JOIN EVM_SetEvolution EVM_SetEvolution ON" & _
           "        EVM_GroupDetail.set_id = EVM_SetEvolution.set_id" & _
           "     INNER JOIN EVM_PersonEvaluation EVM_PersonEvaluation ON" & _
           "        EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id" & _
           "     INNER JOIN PNM_Position PNM_Position ON" & _
           "        PNT_Person.PositionID = PNM_Position.PositionID" & _
           "     INNER JOIN PNT_Person PNT_Person_1 ON" & _
           "        EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID" & _
           "     INNER JOIN PNM_Initial PNM_Initial ON" & _
           "        PNT_Person.InitialID = PNM_Initial.InitialID" & _
           "     INNER JOIN PNM_Cmb1 PNM_Cmb1 ON" & _
           "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
           "     INNER JOIN PNM_Position PNM_Position_1 ON" & _
           "        PNT_Person_1.PositionID = PNM_Position_1.PositionID" & _
           " ORDER BY    EVM_SetEvolution.set_name ASC," & _
           "    EVM_PersonEvaluation.pev_no ASC"

        cry1.WindowState = Crystal.WindowStateConstants.crptMaximized
        cry1.SQLQuery = sql
        ' Setting Action to 1 runs the report in the maximized window set above. Reset then
        ' returns the control to its defaults for the next button.
        cry1.Action = 1
        cry1.Reset()
    End Sub

    ''' <summary>
    ''' Runs Report_EVMPerEvo1dep.rpt over the group rows that have a Cmb2_id and a set.
    ''' </summary>
    Private Sub Button20_Click(sender As System.Object, e As System.EventArgs) Handles Button20.Click
        Dim _rpt As New FrmReportView
        _rpt._ReportFile = New ReportClass

        cry1.Connect = "dsn=cperson" & _
                 ";uid=" & TUID & _
                 ";pwd=" & TPW

        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EVMPerEvo1dep.rpt"
        cry1.WindowShowGroupTree = False
        ' The braces are the ODBC outer-join escape. They keep every group row even when its
        ' person, initial, Cmb1 or position is missing, and the WHERE then drops rows with no
        ' Cmb2_id or no matching set. PNM_Cmb1_1 is joined on Cmb2_id, separately from the
        ' person's own Cmb1 row. Rows sort by set name, grd_no, then the person's Cmb1ID.
        sql = "FROM{ oj ((((( EVM_GroupDetail EVM_GroupDetail LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON" & _
           "        EVM_GroupDetail.Cmb2_id = PNM_Cmb1_1.Cmb1ID)" & _
           "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" & _
           "        EVM_GroupDetail.set_id = EVM_SetEvolution.set_id)" & _
           "     LEFT OUTER JOIN PNT_Person PNT_Person ON" & _
           "        EVM_GroupDetail.PersonID = PNT_Person.PersonID)" & _
           "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON" & _
           "        PNT_Person.InitialID = PNM_Initial.InitialID)" & _
           "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" & _
           "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID)" & _
           "     LEFT OUTER JOIN PNM_Position PNM_Position ON" & _
           "        PNT_Person.PositionID = PNM_Position.PositionID}" & _
           " where EVM_GroupDetail.Cmb2_id is not null and " & _
           " EVM_SetEvolution.set_id is not null  " & _
            " ORDER BY    EVM_SetEvolution.set_name ASC," & _
           "    EVM_GroupDetail.grd_no ASC," & _
           "    PNM_Cmb1.Cmb1ID ASC"

        cry1.WindowState = Crystal.WindowStateConstants.crptMaximized
        cry1.SQLQuery = sql
        cry1.Action = 1
        cry1.Reset()
    End Sub

    ''' <summary>
    ''' Uses the same report and joins as Button20, limited to the pairs not yet evaluated under the
    ''' code prefix typed in TextBox6.
    ''' </summary>
    Private Sub Button21_Click(sender As System.Object, e As System.EventArgs) Handles Button21.Click
        Dim _rpt As New FrmReportView
        _rpt._ReportFile = New ReportClass

        cry1.Connect = "dsn=cperson" & _
                 ";uid=" & TUID & _
                 ";pwd=" & TPW

        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EVMPerEvo1dep.rpt"
        cry1.WindowShowGroupTree = False
        ' The NOT EXISTS removes a group row when an EVP_MainEvolution row whose mev_code starts
        ' with the TextBox6 text has the group person as mev_evl and the group's Cmb2_id as
        ' PersonID. Typing AB gives LIKE 'AB%', and a quote is doubled, so O'B becomes 'O''B%'.
        sql = " FROM{ oj ((((( EVM_GroupDetail EVM_GroupDetail LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON" & _
         "        EVM_GroupDetail.Cmb2_id = PNM_Cmb1_1.Cmb1ID)" & _
         "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" & _
         "        EVM_GroupDetail.set_id = EVM_SetEvolution.set_id)" & _
         "     LEFT OUTER JOIN PNT_Person PNT_Person ON" & _
         "        EVM_GroupDetail.PersonID = PNT_Person.PersonID)" & _
         "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON" & _
         "        PNT_Person.InitialID = PNM_Initial.InitialID)" & _
         "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" & _
         "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID)" & _
         "     LEFT OUTER JOIN PNM_Position PNM_Position ON" & _
         "        PNT_Person.PositionID = PNM_Position.PositionID}" & _
         " where EVM_GroupDetail.Cmb2_id is not null and " & _
         " EVM_SetEvolution.set_id is not null " & _
         " and " & _
         " not exists  (select mev_evl, PersonID " & _
         " from EVP_MainEvolution l where " & _
         "mev_code like '" & TextBox6.Text.Replace("'", "''") & "%' " & _
         " and  EVM_GroupDetail.PersonID= l.mev_evl " & _
         " and  EVM_GroupDetail.Cmb2_id  =l.PersonID)" & _
         " ORDER BY    EVM_SetEvolution.set_name ASC," & _
         "    EVM_GroupDetail.grd_no ASC," & _
         "    PNM_Cmb1.Cmb1ID ASC"

        cry1.WindowState = Crystal.WindowStateConstants.crptMaximized
        cry1.SQLQuery = sql
        cry1.Action = 1
        cry1.Reset()
    End Sub

End Class
