' Exports evaluation results for a chosen month, year and round number, and opens a save-path
' settings dialog whose layout follows a code read from the TN_Icom table. Button7_Click checks
' the three inputs and can narrow the query to one evaluator found by person code. It then fills
' the shared ds_table "Export" table and picks one of several export routines by
' LoginTime.TypeProcess and chkcom. Button8_Click branches on that same chkcom field, which in
' this file is only assigned by Button7_Click, so the dialog it builds depends on the last value
' loaded. getcardid separately reports the most common length of person card IDs.
Imports Janus.Windows.GridEX
Imports System.Globalization
Imports System.Threading
Imports System.Resources
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports System.Object
Imports Microsoft.Office.Interop.Excel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports System.io.StreamWriter
Imports System.Drawing.Color

Imports System.Runtime.InteropServices.Marshal

Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Button18 As System.Windows.Forms.Button

    ''' <summary>
    ''' Person id found from TextBox2's person code in Button7_Click; it becomes the mev_evl filter,
    ''' so only evaluations where that person is the evaluator are exported.
    ''' </summary>
    Dim iper As Integer
    ''' <summary>
    ''' A separate data access object and data set used only by the year-check loop in
    ''' Button8_Click, so its "Server" lookups do not touch the shared ds and ds_table tables.
    ''' </summary>
    Dim da_tmp As New Mydata(ModulClass.adoConn, "", "")
    Dim ds_tmp As New DataSet
    ''' <summary>
    ''' Read from the first row of TN_Icom in Button7_Click; it selects the export routine there and
    ''' the dialog layout in Button8_Click. If the read fails, the previous value is kept, because
    ''' the exception is swallowed.
    ''' </summary>
    Public chkcom As String

    ''' <summary>
    ''' Finds the card ID length used by the most people. The query groups non-null PersonCardID
    ''' values by length and sorts by count descending, so row 0 holds the most common length. For
    ''' example, 200 IDs of 13 characters and 4 of 10 give rows (13,200) and (10,4), and TextBox8
    ''' shows 13. A failed query or an empty result leaves TextBox8 unchanged.
    ''' </summary>
    Private Sub getcardid()
        sql = "select Len (PersonCardID) as digi, COUNT(*) as M from PNT_Person where PersonCardID is not null group by  Len (PersonCardID) order by m desc"
        Try
            ' Clearing is wrapped in Try because the "cardid" table does not exist in ds before
            ' the first fill; every cached table below follows the same pattern.
            ds.Tables("cardid").Clear()
        Catch ex As Exception
        End Try
        Try
            da.GetDataset(ds, sql, "cardid", False)
        Catch ex As Exception
            Exit Sub
        End Try
        If ds.Tables("cardid").Rows.Count = 0 Then Exit Sub
        TextBox8.Text = ds.Tables("cardid").Rows(0).Item("digi")
    End Sub

    ''' <summary>
    ''' Builds the evaluation export: it validates month, year and round number, loads the joined
    ''' evaluation rows into ds_table "Export", then runs one export routine. Each missing input
    ''' shows a message, focuses that control and stops before any query runs.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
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
        ' A person code in TextBox2 narrows the export to that evaluator; an empty box exports
        ' every evaluation of the chosen period and round.
        If TextBox2.Text <> "" Then
            ' Single quotes are doubled so the typed code stays inside the SQL string literal. The
            ' month and year values further down are concatenated without quotes, so they must be
            ' numeric ids.
            sql = "select * from Pnt_person where personcode = '" & Replace(TextBox2.Text, "'", "''") & "'"
            Try
                ds_table.Tables("perExport").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds_table, sql, "perExport", False)
            ' An unknown person code stops here, before iper is set or the main query is built.
            If ds_table.Tables("perExport").Rows.Count = 0 Then
                MsgBox("ไม่มีรหัสพนักงานนี้!!")
                Exit Sub
            End If
            iper = 0
            iper = ds_table.Tables("perExport").Rows(0).Item("personid")
            ' The main row comes from EVP_MainEvolution and every other table is LEFT OUTER
            ' JOINed. An evaluation therefore still appears when its detail, leave or lookup rows
            ' are missing, with nulls in those columns. Joining EVP_DetailEvolution yields one row
            ' per detail item, so one evaluation spans several rows. PNT_Person is the evaluated
            ' person, while PNT_Person_1 with PNM_Initial_1 is the evaluator given by mev_evl.
            ' Ordering by PersonCode then hev_code keeps each person's rows together in header
            ' order.
            sql = "SELECT    EVP_MainEvolution.mev_code, EVP_MainEvolution.mev_sumpoint, " & _
            "EVP_MainEvolution.mev_no, EVP_MainEvolution.yea_id, EVP_MainEvolution.mon_id, " & _
            "EVP_MainEvolution.set_id, EVP_MainEvolution.mev_remark, EVP_MainEvolution.mev_ceoapprove, " & _
            "EVP_MainEvolution.mev_managerapprove, EVP_MainEvolution.mev_ceoremark, EVP_MainEvolution.mev_totalpoint, " & _
            "EVP_MainEvolution.Finalpoint, EVP_MainEvolution.Grade_name, EVP_MainEvolution.s1point, " & _
            "EVP_MainEvolution.s1pointfull, EVP_MainEvolution.Memo_, EVP_MainEvolution.Kpimemo, " & _
            "EVP_MainEvolution.Competencymemo, EVP_MainEvolution.Nexttimememo, EVP_MainEvolution.Strengthsmemo, EVP_MainEvolution.Kpinu, EVP_MainEvolution.compenu, " & _
            "   EVM_Grade.gde_name, " & _
            "   EVM_Month.mon_nameT, " & _
            "   EVM_Year.yea_nameT, " & _
            "   EVP_DetailEvolution.dev_point, EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo, " & _
            "   PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, PNT_Person.StartDate, PNT_Person.PassDate, " & _
            "   EVM_SetEvolution.set_name, EVM_SetEvolution.set_code, EVM_SetEvolution.set_s1, EVM_SetEvolution.set_s2, EVM_SetEvolution.set_s3, " & _
            "   EVP_Leave.lea_late, EVP_Leave.lea_absentee, EVP_Leave.lea_sick, EVP_Leave.lea_errand, EVP_Leave.lea_orther, EVP_Leave.lea_summer, EVP_Leave.Lea_5, EVP_Leave.Lea_6, EVP_Leave.Lea_7, EVP_Leave.Lea_8, EVP_Leave.Lea_9, EVP_Leave.Lea_10, EVP_Leave.Lea_11, EVP_Leave.Lea_12, EVP_Leave.Lea_13, EVP_Leave.Lea_14, EVP_Leave.Lea_15, EVP_Leave.Lea_16, EVP_Leave.Lea_17, EVP_Leave.Lea_18, EVP_Leave.Lea_19, EVP_Leave.Lea_20, EVP_Leave.Lea_21, " & _
            "   PNT_Person_1.FnameT, PNT_Person_1.LnameT, " & _
            "   PNM_Cmb1.Cmb1NameT, " & _
            "   PNM_Position.PositionNameT, " & _
            "   PNM_Initial.InitialT, " & _
            "   PNM_Initial_1.InitialT, " & _
            "   EVP_Header_SetEvolution.hes_no, EVP_Header_SetEvolution.hes_weigth, EVP_Header_SetEvolution.hes_point, EVP_Header_SetEvolution.hev_target, " & _
            "   EVM_EvolutionHeader.hev_code, EVM_EvolutionHeader.hev_name " & _
            "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
            "EVM_Month EVM_Month ON" & _
            "        EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
            "    LEFT OUTER JOIN EVM_Year EVM_Year ON" & _
            "        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
            "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON" & _
            "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
            "    LEFT OUTER JOIN PNT_Person PNT_Person ON" & _
            "        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
            "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" & _
            "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
            "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON" & _
            "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
            "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON" & _
            "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
            "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON" & _
            "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
            "    LEFT OUTER JOIN PNM_Position PNM_Position ON" & _
            "        PNT_Person.PositionID = PNM_Position.PositionID " & _
            "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON" & _
            "        PNT_Person.InitialID = PNM_Initial.InitialID " & _
            "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" & _
            "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
            "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" & _
            "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
            "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" & _
            "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
            "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" & _
            "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
            "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "  " & _
            " and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' " & _
            " and EVP_MainEvolution.mev_evl = " & iper & " order by  " & _
            " PNT_Person.PersonCode, EVM_EvolutionHeader.hev_code"
        Else
            ' Uses the same column list and joins as the filtered query; only the WHERE clause
            ' differs, having no mev_evl condition. Any change to the selected columns has to be
            ' made in both strings.
            sql = "SELECT    EVP_MainEvolution.mev_code, EVP_MainEvolution.mev_sumpoint, " & _
            "EVP_MainEvolution.mev_no, EVP_MainEvolution.yea_id, EVP_MainEvolution.mon_id, " & _
            "EVP_MainEvolution.set_id, EVP_MainEvolution.mev_remark, EVP_MainEvolution.mev_ceoapprove, " & _
            "EVP_MainEvolution.mev_managerapprove, EVP_MainEvolution.mev_ceoremark, EVP_MainEvolution.mev_totalpoint, " & _
            "EVP_MainEvolution.Finalpoint, EVP_MainEvolution.Grade_name, EVP_MainEvolution.s1point, " & _
            "EVP_MainEvolution.s1pointfull, EVP_MainEvolution.Memo_, EVP_MainEvolution.Kpimemo, " & _
            "EVP_MainEvolution.Competencymemo, EVP_MainEvolution.Nexttimememo, EVP_MainEvolution.Strengthsmemo, EVP_MainEvolution.Kpinu, EVP_MainEvolution.compenu, " & _
            "   EVM_Grade.gde_name, " & _
            "   EVM_Month.mon_nameT, " & _
            "   EVM_Year.yea_nameT, " & _
            "   EVP_DetailEvolution.dev_point, EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo, " & _
            "   PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, PNT_Person.StartDate, PNT_Person.PassDate, " & _
            "   EVM_SetEvolution.set_name, EVM_SetEvolution.set_code, EVM_SetEvolution.set_s1, EVM_SetEvolution.set_s2, EVM_SetEvolution.set_s3, " & _
            "   EVP_Leave.lea_late, EVP_Leave.lea_absentee, EVP_Leave.lea_sick, EVP_Leave.lea_errand, EVP_Leave.lea_orther, EVP_Leave.lea_summer, EVP_Leave.Lea_5, EVP_Leave.Lea_6, EVP_Leave.Lea_7, EVP_Leave.Lea_8, EVP_Leave.Lea_9, EVP_Leave.Lea_10, EVP_Leave.Lea_11, EVP_Leave.Lea_12, EVP_Leave.Lea_13, EVP_Leave.Lea_14, EVP_Leave.Lea_15, EVP_Leave.Lea_16, EVP_Leave.Lea_17, EVP_Leave.Lea_18, EVP_Leave.Lea_19, EVP_Leave.Lea_20, EVP_Leave.Lea_21, " & _
            "   PNT_Person_1.FnameT, PNT_Person_1.LnameT, " & _
            "   PNM_Cmb1.Cmb1NameT, " & _
            "   PNM_Position.PositionNameT, " & _
            "   PNM_Initial.InitialT, " & _
            "   PNM_Initial_1.InitialT, " & _
            "   EVP_Header_SetEvolution.hes_no, EVP_Header_SetEvolution.hes_weigth, EVP_Header_SetEvolution.hes_point, EVP_Header_SetEvolution.hev_target, " & _
            "   EVM_EvolutionHeader.hev_code, EVM_EvolutionHeader.hev_name " & _
            "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
            "EVM_Month EVM_Month ON" & _
            "        EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
            "    LEFT OUTER JOIN EVM_Year EVM_Year ON" & _
            "        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
            "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON" & _
            "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
            "    LEFT OUTER JOIN PNT_Person PNT_Person ON" & _
            "        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
            "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" & _
            "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
            "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON" & _
            "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
            "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON" & _
            "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
            "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON" & _
            "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
            "    LEFT OUTER JOIN PNM_Position PNM_Position ON" & _
            "        PNT_Person.PositionID = PNM_Position.PositionID " & _
            "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON" & _
            "        PNT_Person.InitialID = PNM_Initial.InitialID " & _
            "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" & _
            "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
            "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" & _
            "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
            "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" & _
            "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
            "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" & _
            "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
            "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " " & _
            "and EVP_MainEvolution.yea_id = " & cmbYear.Value & "  " & _
            " and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "'" & _
            " order by  " & _
            " PNT_Person.PersonCode, EVM_EvolutionHeader.hev_code"
        End If

        Try
            ' "Export" is emptied before the fill so rows from a previous click are not mixed into
            ' this export.
            ds_table.Tables("Export").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds_table, sql, "Export", False)

        ' Under a th-TH culture the thread switches to en-US for the export and is set back to the
        ' saved culture name afterwards. Other cultures are left as they are, and the reset at the
        ' end just recreates the same culture.
        Dim lang As String = System.Globalization.CultureInfo.CurrentCulture.Name()
        If lang = "th-TH" Then
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        End If

        GroupBox4.Visible = True
        ' TypeProcess 58 takes the ExportExcel path without reading TN_Icom at all, so chkcom is
        ' not refreshed in that case.
        If LoginTime.TypeProcess = 58 Then
            ExportExcel()
        Else
            Try
                ' Only the first row of TN_Icom is read. An empty table makes Rows(0) throw, which
                ' the outer Try swallows, leaving chkcom as it was.
                sql = "SELECT icom FROM TN_Icom  "
                Try
                    ds.Tables("Casecus").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Casecus", False)
                chkcom = ds.Tables("Casecus").Rows(0).Item("Icom")
            Catch ex As Exception
            End Try
            ' The branches are exact string comparisons tested in order. TypeProcess 91 therefore
            ' reaches ExportExcelstd91 only when chkcom matches neither of the first two values,
            ' and anything unmatched falls through to ExportExcelstd.
            If chkcom = "vst" Then
                ExportExcelstdVST()
            ElseIf chkcom = "Nifco" Then
                ExportExcelstdnifco()
            ElseIf LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then
                ExportExcelstd91()
            Else
                ExportExcelstd()
            End If
        End If
        Thread.CurrentThread.CurrentCulture = New CultureInfo(lang)

    End Sub
#Region "20161101 15:42  Save path"
    ''' <summary>
    ''' Opens the FrmSavepath dialog modally, centred on this form, with a layout chosen by chkcom.
    ''' Each branch copies its code into the dialog's chkcom before showing it, except the last,
    ''' which shows the dialog as built.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If chkcom = "AKE" Then
            ' For this code the dialog hides GroupBox1 and GroupBox6 and relabels GroupBox3 to
            ' GroupBox5. It moves GroupBox2, GroupBox4 and GroupBox5 to tops 100, 260 and 380, and
            ' grows to 550 pixels high to fit them.
            Dim Fms As New FrmSavepath
            Fms.GroupBox3.Text = "Management"
            Fms.GroupBox4.Text = "ส่วนผลประกอบการ"
            Fms.GroupBox5.Text = "ส่วนความร่วมมือ"
            Fms.GroupBox1.Visible = False
            Fms.GroupBox2.Top = 100
            Fms.GroupBox4.Top = 260
            Fms.GroupBox5.Top = 380
            Fms.chkcom = "AKE"
            Fms.Height = 550
            Fms.GroupBox6.Visible = False
            Fms.StartPosition = FormStartPosition.CenterParent
            Fms.ShowDialog()
        ElseIf chkcom = "SG" Then
            ' Only the three group box captions change here; the dialog keeps its default layout
            ' and size.
            Dim Fms As New FrmSavepath
            Fms.GroupBox3.Text = "KPI"
            Fms.GroupBox4.Text = "Peer"
            Fms.GroupBox5.Text = "360"
            Fms.StartPosition = FormStartPosition.CenterParent
            Fms.chkcom = "SG"
            Fms.ShowDialog()
        ElseIf chkcom = "JTEKT" Then
            ' This branch shrinks the dialog to 180 pixels, shows Button18 and hides GroupBox2,
            ' GroupBox4 and GroupBox5, then disables the dialog's labels and Txtno. It also
            ' disables this form's own month and year selectors, which nothing in this file
            ' re-enables.
            Dim Fms As New FrmSavepath
            Fms.GroupBox2.Visible = False
            Fms.GroupBox4.Visible = False
            Fms.Button18.Visible = True
            Fms.GroupBox5.Visible = False
            Fms.Height = 180
            Fms.StartPosition = FormStartPosition.CenterParent
            Fms.chkcom = "JTEKT"
            Fms.Label8.Enabled = False
            Fms.Label9.Enabled = False
            Fms.Label7.Enabled = False
            Fms.Txtno.Enabled = False
            ccmMonth.Enabled = False
            cmbYear.Enabled = False

            ' Creates the EVP_JTEKT3Y table with an identity primary key. On later clicks the
            ' table already exists, so the CREATE fails and the empty Catch ignores it; the step
            ' acts as create-if-missing.
            cExecute = New connExecute("")
            Try
                cmdsqlStr = " CREATE TABLE EVP_JTEKT3Y(" & vbTab & _
"JTEKT3Y_id numeric(18, 0) IDENTITY(1,1) NOT NULL," & vbTab & _
"Personid numeric(18, 0) NULL," & vbTab & _
"grade_name varchar(2500) NULL ," & vbTab & _
"Point varchar(2500) NULL, " & _
"yea_id numeric(18, 0) NULL ," & _
"mev_evl numeric(18, 0) NULL " & _
"CONSTRAINT PK_EVP_JTEKT3Y " & _
"PRIMARY KEY CLUSTERED (" & vbTab & _
"JTEKT3Y_id ASC)" & _
"WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, " & _
"ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            ' Makes sure three consecutive EVM_Year rows exist. Year and Heisei count down
            ' together, so the loop checks the pairs 2560/2017, 2559/2016 and 2558/2015, looking
            ' each up by yea_nameT through da_tmp.
            cExecute = New connExecute("")
            Dim Year As Integer = 2560
            Dim Heisei As Integer = 2017
            For k = 0 To 2
                Try
                    sqlStr = "SELECT     *" & _
                    "    FROM         EVM_Year" & _
                    "   WHERE    yea_nameT = '" & Year & "'"
                    Try
                        ds_tmp.Tables("Server").Clear()
                    Catch ex As Exception
                    End Try

                    da_tmp.GetDataset(ds_tmp, sqlStr, "Server", False)
                    ' An existing year leaves cmdsqlStr empty, so the insert below runs only for a
                    ' missing year, with the paired Heisei value stored in yea_nameE.
                    If ds_tmp.Tables("Server").Rows.Count > 0 Then
                        cmdsqlStr = ""
                    Else
                        cmdsqlStr = "insert into EVM_Year(yea_nameT,yea_nameE) " & _
                                     " Values( '" & Year & "','" & Heisei & "') "
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' The command runs in its own Try, so one failing year does not stop the loop
                    ' from moving on to the next pair.
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                Year = Year - 1
                Heisei = Heisei - 1
            Next
            ' The dialog is shown after the table and year setup above, whether or not those steps
            ' succeeded.
            Fms.ShowDialog()
        Else
            ' Any other chkcom value, including an empty one, shows the dialog with its default
            ' layout and without setting its chkcom.
            Dim f As New FrmSavepath
            f.StartPosition = FormStartPosition.CenterParent

            f.ShowDialog()
        End If

    End Sub
#End Region

    Public Sub F_Close(ByVal ID As String)

    End Sub


End Class
