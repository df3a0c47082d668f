' Exports appraisal results to Excel and imports appraisal rows from a comma-separated text file,
' both for a chosen month, year and evaluation number. Button7_Click checks the three selections,
' picks one of several joined queries or goes straight to ExportExceldepar, fills the Export table
' of ds_table, and runs ExportExcelBoss or ExportExcel with the thread culture moved off th-TH.
' Button8_Click reads the file line by line and resolves the person, form set and evaluator codes
' through lookups into the shared ds dataset. It then calls GetEVP_Header_SetEvolutionseftSUS4,
' which leaves its query in the shared sql field for the Amount load that follows. The order
' person, set, evaluator, lookup, load must therefore stay intact.
Imports System.Data
Imports System.Globalization
Imports System.Threading
Imports Janus.Windows.GridEX

Imports excel = Microsoft.Office.Interop.Excel
Imports ClosedXML.Excel
Imports System.Runtime.InteropServices
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports System.Drawing.Printing
Imports System.Web

Partial Public Class frmImportAllowExp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the Export table that Button7_Click fills just before the chosen Excel export runs; it
    ''' is public, so it outlives each click and is cleared before every refill.
    ''' </summary>
    Public ds_table As New DataSet
    ''' <summary>
    ''' Runs the card-length query, the export queries and the person and set lookups of the import.
    ''' </summary>
    Dim da As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' A second instance used only for the Amount table, both to load it and to write it back with
    ''' Update.
    ''' </summary>
    Dim daAmount As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' Scratch dataset shared by the cardid, Person, setid, Person5 and Amount tables; each table
    ''' is emptied before it is refilled, so only the latest lookup's rows remain.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Shared row variable; in the import it ends up pointing at the Amount row being updated or
    ''' added.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' Shared query text: GetEVP_Header_SetEvolutionseftSUS4 writes its lookup here, and
    ''' Button8_Click then loads Amount from whatever this holds.
    ''' </summary>
    Public sql As String
    Public StrToHeadFile As String

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Evaluation number; it is quoted into every query and, in the import, stored as mev_no of new
    ''' rows.
    ''' </summary>
    Friend WithEvents Txtno As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Its Value is concatenated unquoted into the queries as yea_id, so it must be numeric.
    ''' </summary>
    Friend WithEvents cmbYear As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    ''' <summary>
    ''' Its Value is concatenated unquoted into the queries as mon_id.
    ''' </summary>
    Friend WithEvents ccmMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Receives the most common person card ID length from getcardid.
    ''' </summary>
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' When checked, the data is exported with ExportExcelBoss instead of ExportExcel.
    ''' </summary>
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' When checked, the export query is narrowed to one fixed form set and to evaluations with no
    ''' matching person.
    ''' </summary>
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' When checked, Button7_Click skips the query and hands the whole export to ExportExceldepar.
    ''' </summary>
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Prefix for mev_code in the code-filtered export query.
    ''' </summary>
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Groups people by the length of PersonCardID and orders the groups by head count, so row 0
    ''' holds the most frequent length. For example, 900 IDs of length 13 and 50 of length 10 give
    ''' rows (13, 900) and (10, 50), and TextBox8 shows 13.
    ''' </summary>
    Private Sub getcardid()
        sql = "select Len (PersonCardID) as digi, COUNT(*) as M from PNT_Person  group by  Len (PersonCardID) order by m desc"
        Try
            ' On the first call the cardid table does not exist yet, so Tables returns Nothing and
            ' the resulting error is swallowed; on later calls this drops the previous result.
            ds.Tables("cardid").Clear()
        Catch ex As Exception
        End Try
        Try
            da.GetDataset(ds, sql, "cardid", False)
        Catch ex As Exception
            ' If the query fails, TextBox8 keeps its old value and nothing else happens.
            Exit Sub
        End Try
        TextBox8.Text = ds.Tables("cardid").Rows(0).Item("digi")
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Validation runs in the order month, year, number; the first empty one gets a message and
        ' focus, and no query runs.
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!", MsgBoxStyle.OkOnly)
            ccmMonth.Focus()
            Exit Sub
        ElseIf cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!", MsgBoxStyle.OkOnly)
            cmbYear.Focus()
            Exit Sub
        ElseIf Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!", MsgBoxStyle.OkOnly)
            Txtno.Focus()
            Exit Sub
        ElseIf CheckBox7.Checked = True Then
            ExportExceldepar()
            Exit Sub
        ElseIf CheckBox3.Checked = True Then
            ' The nested joins link each detail row to its header set and evaluation header, then
            ' to the main evaluation row. The closing ON joins the header set to the detail row.
            ' The filter keeps one fixed set_id and only rows whose PersonID finds no person,
            ' which are the rows left without a PersonCode. Text from Txtno has each quote
            ' doubled, so it stays inside its literal.
            sql = "SELECT   EVP_MainEvolution.mev_code, EVP_MainEvolution.mev_sumpoint, EVP_MainEvolution.mev_no, EVP_MainEvolution.yea_id, " & _
                  "                     EVP_MainEvolution.mon_id, EVP_MainEvolution.set_id, EVP_MainEvolution.mev_remark, EVP_MainEvolution.mev_ceoapprove, " & _
                  "                     EVP_MainEvolution.mev_managerapprove, EVP_MainEvolution.mev_ceoremark, EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.Finalpoint, " & _
                  "                     EVP_MainEvolution.Grade_name, EVP_MainEvolution.s1point, EVP_MainEvolution.s1pointfull, EVP_MainEvolution.Memo_, EVP_MainEvolution.Kpimemo, " & _
                  "                     EVP_MainEvolution.Competencymemo, EVP_MainEvolution.Nexttimememo, EVP_MainEvolution.Strengthsmemo, EVP_MainEvolution.Kpinu, " & _
                  "                     EVP_MainEvolution.compenu, dbo.EVM_Grade.gde_name, EVM_Month.mon_nameT, EVM_Year.yea_nameT, dbo.EVP_DetailEvolution.dev_point," & _
                  "                   EVP_DetailEvolution.dev_pointsum, dbo.EVP_DetailEvolution.dev_memo, dbo.PNT_Person.PersonCode, dbo.PNT_Person.FnameT, dbo.PNT_Person.LnameT, " & _
                  "                   PNT_Person.StartDate, dbo.PNT_Person.PassDate, dbo.EVM_SetEvolution.set_name, dbo.EVM_SetEvolution.set_code, dbo.EVM_SetEvolution.set_s1, " & _
                  "                   EVM_SetEvolution.set_s2, dbo.EVM_SetEvolution.set_s3, PNM_Initial.InitialT, EVP_Header_SetEvolution.hes_no, EVP_Header_SetEvolution.hes_weigth, " & _
                  "                      EVP_Header_SetEvolution.hes_point, EVP_Header_SetEvolution.hev_target, dbo.EVM_EvolutionHeader.hev_code, dbo.EVM_EvolutionHeader.hev_name " & _
                  "FROM       EVP_Header_SetEvolution AS EVP_Header_SetEvolution WITH (nolock) LEFT OUTER JOIN " & _
                  "                   EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = dbo.EVM_EvolutionHeader.hev_id RIGHT OUTER JOIN " & _
                  "                   EVP_MainEvolution AS EVP_MainEvolution WITH (nolock) LEFT OUTER JOIN " & _
                  "                  EVM_SetEvolution ON EVP_MainEvolution.set_id = dbo.EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                  "                  EVM_Month AS EVM_Month WITH (nolock) ON EVP_MainEvolution.mon_id = EVM_Month.mon_id LEFT OUTER JOIN " & _
                  "                  EVM_Year AS EVM_Year WITH (nolock) ON EVP_MainEvolution.yea_id = EVM_Year.yea_id LEFT OUTER JOIN " & _
                  "                  EVP_DetailEvolution WITH (nolock) ON EVP_MainEvolution.mev_id = dbo.EVP_DetailEvolution.mev_id LEFT OUTER JOIN " & _
                  "                  PNT_Person WITH (nolock) ON EVP_MainEvolution.PersonID = dbo.PNT_Person.PersonID LEFT OUTER JOIN " & _
                  "                  EVM_Grade WITH (nolock) ON EVP_MainEvolution.gde_id = dbo.EVM_Grade.gde_id LEFT OUTER JOIN " & _
                  "                  PNM_Position AS PNM_Position WITH (nolock) ON dbo.PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN " & _
                  "                  PNM_Initial AS PNM_Initial ON dbo.PNT_Person.InitialID = PNM_Initial.InitialID ON EVP_Header_SetEvolution.hes_id = dbo.EVP_DetailEvolution.hes_id " & _
                  " where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                  "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and PNT_Person.PersonCode is null  " & _
                    " and EVP_MainEvolution.set_id = 612   " & _
                  " order by   PNT_Person.PersonCode, EVM_EvolutionHeader.hev_code"
        ElseIf CheckBox7.Checked = True Then
            ' This is the full query plus a mev_code prefix taken from TextBox5; an empty TextBox5
            ' gives the pattern '%', which matches every non-null code.
            sql = "SELECT    EVP_MainEvolution.mev_code, EVP_MainEvolution.mev_sumpoint, EVP_MainEvolution.mev_no, EVP_MainEvolution.yea_id, EVP_MainEvolution.mon_id, EVP_MainEvolution.set_id, EVP_MainEvolution.mev_remark, EVP_MainEvolution.mev_ceoapprove, EVP_MainEvolution.mev_managerapprove, " & _
                  "              EVP_MainEvolution.mev_ceoremark, EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.Finalpoint, EVP_MainEvolution.Grade_name, EVP_MainEvolution.s1point, EVP_MainEvolution.s1pointfull, " & _
                  "              EVP_MainEvolution.Memo_, EVP_MainEvolution.Kpimemo, EVP_MainEvolution.Competencymemo, EVP_MainEvolution.Nexttimememo, EVP_MainEvolution.Strengthsmemo, EVP_MainEvolution.Kpinu, EVP_MainEvolution.compenu, " & _
                  "   EVM_Grade.gde_name, " & _
                  "   EVM_Month.mon_nameT, " & _
                  "   EVM_Year.yea_nameT, " & _
                  "   EVP_DetailEvolution.dev_point, EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo, " & _
                  "   PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, PNT_Person.StartDate, PNT_Person.PassDate, " & _
                  "   EVM_SetEvolution.set_name, EVM_SetEvolution.set_code, EVM_SetEvolution.set_s1, EVM_SetEvolution.set_s2, EVM_SetEvolution.set_s3, " & _
                  "   EVP_Leave.lea_late, EVP_Leave.lea_absentee, EVP_Leave.lea_sick, EVP_Leave.lea_errand, EVP_Leave.lea_orther, EVP_Leave.lea_summer, " & _
                  "   EVP_Leave.Lea_5, EVP_Leave.Lea_6, EVP_Leave.Lea_7, EVP_Leave.Lea_8, EVP_Leave.Lea_9, EVP_Leave.Lea_10, EVP_Leave.Lea_11, EVP_Leave.Lea_12, EVP_Leave.Lea_13, EVP_Leave.Lea_14, EVP_Leave.Lea_15, EVP_Leave.Lea_16, EVP_Leave.Lea_17, EVP_Leave.Lea_18, EVP_Leave.Lea_19, EVP_Leave.Lea_20, EVP_Leave.Lea_21, " & _
                  "   PNT_Person_1.FnameT, PNT_Person_1.LnameT, " & _
                  "   PNM_Cmb1.Cmb1NameT, " & _
                  "   PNM_Position.PositionNameT, " & _
                  "   PNM_Initial.InitialT, " & _
                  "   PNM_Initial_1.InitialT, " & _
                  "   EVP_Header_SetEvolution.hes_no, EVP_Header_SetEvolution.hes_weigth, EVP_Header_SetEvolution.hes_point, EVP_Header_SetEvolution.hev_target, " & _
                  "   EVM_EvolutionHeader.hev_code, EVM_EvolutionHeader.hev_name " & _
                  "FROM      EVP_MainEvolution EVP_MainEvolution with (nolock) " & _
                  "LEFT  JOIN EVM_Month EVM_Month with (nolock)  ON    " & _
                  "    EVP_MainEvolution.mon_id = EVM_Month.mon_id    " & _
                  " LEFT JOIN EVM_Year EVM_Year with (nolock) ON    " & _
                  "    EVP_MainEvolution.yea_id = EVM_Year.yea_id    " & _
                  " LEFT JOIN EVP_DetailEvolution with (nolock) ON    " & _
                  "    EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id    " & _
                  " LEFT JOIN PNT_Person with (nolock) ON    " & _
                  "    EVP_MainEvolution.PersonID = PNT_Person.PersonID    " & _
                  " LEFT JOIN EVM_SetEvolution with (nolock) ON    " & _
                  "    EVP_MainEvolution.set_id = EVM_SetEvolution.set_id    " & _
                  " LEFT JOIN EVP_Leave with (nolock) ON    " & _
                  "    EVP_MainEvolution.mev_id = EVP_Leave.mev_id    " & _
                  " LEFT JOIN PNT_Person   PNT_Person_1 with (nolock) ON    " & _
                  "    EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID    " & _
                  " LEFT  JOIN EVM_Grade with (nolock) ON    " & _
                  "    EVP_MainEvolution.gde_id = EVM_Grade.gde_id    " & _
                  " LEFT  JOIN PNM_Position PNM_Position with (nolock) ON    " & _
                  "    PNT_Person.PositionID = PNM_Position.PositionID    " & _
                  " LEFT OUTER JOIN PNM_Initial PNM_Initial ON    " & _
                  "    PNT_Person.InitialID = PNM_Initial.InitialID    " & _
                  " LEFT  JOIN PNM_Initial PNM_Initial_1 with (nolock) ON    " & _
                  "    PNT_Person_1.InitialID = PNM_Initial_1.InitialID    " & _
                  " LEFT  JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution with (nolock) ON    " & _
                  "    EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id    " & _
                  " LEFT  JOIN PNM_Cmb1 PNM_Cmb1 with (nolock) ON    " & _
                  "    PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID    " & _
                  " LEFT  JOIN EVM_EvolutionHeader EVM_EvolutionHeader with (nolock) ON    " & _
                  "    EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id    " & _
                  " where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                  "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and   EVP_MainEvolution.mev_code like '" _
                  & Replace(TextBox5.Text, "'", "''") & "%' order by   PNT_Person.PersonCode, EVM_EvolutionHeader.hev_code"
        Else
            ' This is the default query: every evaluation for the month, year and number, with
            ' detail points, leave counts, the evaluator (PNT_Person_1 through mev_evl), initials,
            ' position and Cmb1. Ordering by PersonCode and then hev_code keeps each person's
            ' detail rows together in header order, and LEFT JOINs keep main rows that lack any of
            ' these.
            sql = "SELECT    EVP_MainEvolution.mev_code, EVP_MainEvolution.mev_sumpoint, EVP_MainEvolution.mev_no, EVP_MainEvolution.yea_id, EVP_MainEvolution.mon_id, EVP_MainEvolution.set_id, EVP_MainEvolution.mev_remark, EVP_MainEvolution.mev_ceoapprove, EVP_MainEvolution.mev_managerapprove, " & _
                  "              EVP_MainEvolution.mev_ceoremark, EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.Finalpoint, EVP_MainEvolution.Grade_name, EVP_MainEvolution.s1point, EVP_MainEvolution.s1pointfull, " & _
                  "              EVP_MainEvolution.Memo_, EVP_MainEvolution.Kpimemo, EVP_MainEvolution.Competencymemo, EVP_MainEvolution.Nexttimememo, EVP_MainEvolution.Strengthsmemo, EVP_MainEvolution.Kpinu, EVP_MainEvolution.compenu, " & _
                  "   EVM_Grade.gde_name, " & _
                  "   EVM_Month.mon_nameT, " & _
                  "   EVM_Year.yea_nameT, " & _
                  "   EVP_DetailEvolution.dev_point, EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo, " & _
                  "   PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, PNT_Person.StartDate, PNT_Person.PassDate, " & _
                  "   EVM_SetEvolution.set_name, EVM_SetEvolution.set_code, EVM_SetEvolution.set_s1, EVM_SetEvolution.set_s2, EVM_SetEvolution.set_s3, " & _
                  "   EVP_Leave.lea_late, EVP_Leave.lea_absentee, EVP_Leave.lea_sick, EVP_Leave.lea_errand, EVP_Leave.lea_orther, EVP_Leave.lea_summer, " & _
                  "   EVP_Leave.Lea_5, EVP_Leave.Lea_6, EVP_Leave.Lea_7, EVP_Leave.Lea_8, EVP_Leave.Lea_9, EVP_Leave.Lea_10, EVP_Leave.Lea_11, EVP_Leave.Lea_12, EVP_Leave.Lea_13, EVP_Leave.Lea_14, EVP_Leave.Lea_15, EVP_Leave.Lea_16, EVP_Leave.Lea_17, EVP_Leave.Lea_18, EVP_Leave.Lea_19, EVP_Leave.Lea_20, EVP_Leave.Lea_21, " & _
                  "   PNT_Person_1.FnameT, PNT_Person_1.LnameT, " & _
                  "   PNM_Cmb1.Cmb1NameT, " & _
                  "   PNM_Position.PositionNameT, " & _
                  "   PNM_Initial.InitialT, " & _
                  "   PNM_Initial_1.InitialT, " & _
                  "   EVP_Header_SetEvolution.hes_no, EVP_Header_SetEvolution.hes_weigth, EVP_Header_SetEvolution.hes_point, EVP_Header_SetEvolution.hev_target, " & _
                  "   EVM_EvolutionHeader.hev_code, EVM_EvolutionHeader.hev_name " & _
                  "FROM      EVP_MainEvolution EVP_MainEvolution with (nolock) " & _
                  "LEFT  JOIN EVM_Month EVM_Month with (nolock)  ON    " & _
                  "    EVP_MainEvolution.mon_id = EVM_Month.mon_id    " & _
                  " LEFT JOIN EVM_Year EVM_Year with (nolock) ON    " & _
                  "    EVP_MainEvolution.yea_id = EVM_Year.yea_id    " & _
                  " LEFT JOIN EVP_DetailEvolution with (nolock) ON    " & _
                  "    EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id    " & _
                  " LEFT JOIN PNT_Person with (nolock) ON    " & _
                  "    EVP_MainEvolution.PersonID = PNT_Person.PersonID    " & _
                  " LEFT JOIN EVM_SetEvolution with (nolock) ON    " & _
                  "    EVP_MainEvolution.set_id = EVM_SetEvolution.set_id    " & _
                  " LEFT JOIN EVP_Leave with (nolock) ON    " & _
                  "    EVP_MainEvolution.mev_id = EVP_Leave.mev_id    " & _
                  " LEFT JOIN PNT_Person   PNT_Person_1 with (nolock) ON    " & _
                  "    EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID    " & _
                  " LEFT  JOIN EVM_Grade with (nolock) ON    " & _
                  "    EVP_MainEvolution.gde_id = EVM_Grade.gde_id    " & _
                  " LEFT  JOIN PNM_Position PNM_Position with (nolock) ON    " & _
                  "    PNT_Person.PositionID = PNM_Position.PositionID    " & _
                  " LEFT OUTER JOIN PNM_Initial PNM_Initial ON    " & _
                  "    PNT_Person.InitialID = PNM_Initial.InitialID    " & _
                  " LEFT  JOIN PNM_Initial PNM_Initial_1 with (nolock) ON    " & _
                  "    PNT_Person_1.InitialID = PNM_Initial_1.InitialID    " & _
                  " LEFT  JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution with (nolock) ON    " & _
                  "    EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id    " & _
                  " LEFT  JOIN PNM_Cmb1 PNM_Cmb1 with (nolock) ON    " & _
                  "    PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID    " & _
                  " LEFT  JOIN EVM_EvolutionHeader EVM_EvolutionHeader with (nolock) ON    " & _
                  "    EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id     " & _
                  " where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                  "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "'  order by   PNT_Person.PersonCode, EVM_EvolutionHeader.hev_code"
        End If
        ' Clearing in a Try covers the first run, when the Export table does not exist yet.
        Try
            ds_table.Tables("Export").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds_table, sql, "Export", False)
        ' An empty result stops the export only in CheckBox3 mode; in the other modes the export
        ' runs on the empty table.
        If ds_table.Tables("Export").Rows.Count = 0 Then
            If CheckBox3.Checked = True Then
                MsgBox("ไม่มีข้อมูลการประเมินบริษัท!!!", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
        End If
        ' Only an exact th-TH culture is swapped for en-US during the export, and the saved name
        ' is used to restore it afterwards. th-TH defaults to the Thai Buddhist calendar, so dates
        ' would otherwise be formatted with Buddhist-era years.
        Dim cu As String
        cu = CultureInfo.CurrentCulture.Name
        If cu = "th-TH" Then
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        End If
        ' GroupBox4 is shown before the export starts and is not hidden again here.
        GroupBox4.Visible = True
        If CheckBox2.Checked = True Then
            ExportExcelBoss()
        Else
            ExportExcel()
        End If
        Thread.CurrentThread.CurrentCulture = New CultureInfo(cu)
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

        ' Same three checks as Button7_Click, written as ElseIf branches so that only a fully
        ' filled form reaches the file dialog.
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!", MsgBoxStyle.OkOnly)
            ccmMonth.Focus()
        ElseIf cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!", MsgBoxStyle.OkOnly)
            cmbYear.Focus()
        ElseIf Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!", MsgBoxStyle.OkOnly)
            Txtno.Focus()
        Else

            OpenFileDialog1.InitialDirectory = "c:\"
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then


                Dim FILE_NAME As String = OpenFileDialog1.FileName
                Dim myFile As New FileStream(FILE_NAME, FileMode.Open, FileAccess.Read)
                ' The file is decoded with the system default encoding; a file saved in another
                ' encoding may read non-ASCII text wrongly.
                Dim sr As New StreamReader(myFile, System.Text.Encoding.Default)

                Dim record As String
                Dim fields() As String
                ' A plain split with no quote handling, so a comma inside a value shifts every
                ' later field. Each line needs at least 12 fields, indexed 0 to 11; a shorter line
                ' raises an index error that ends the whole import.
                Dim delimiter As Char = ","

                ' Set id of the current line; it is filled before it is used, because a line whose
                ' set code is unknown is skipped.
                Dim formSetID As Double
                Dim pid As Long
                Dim pidS As Long
                Try
                    ' Answering No skips the loop, so the file is only closed.
                    If MsgBox("ต้องการนำข้อมูลเข้าระบบ ?", vbYesNo, "") = vbYes Then
                        '' Read one line at a time until the end of the file.
                        Do While sr.Peek() > -1

                            record = sr.ReadLine()

                            '' Separate the fields.
                            fields = record.Split(delimiter)

                            ' Field 0 is the code of the person being appraised, looked up only
                            ' within the logged-in company; a code that is not found skips the
                            ' line at the Continue Do below.
                            sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(fields(0), "'", "''") & "' and CompanyID='" & LoginTime.ID_Company & "'"
                            Try
                                ds.Tables("Person").Clear()
                            Catch ex As Exception
                            End Try
                            da.GetDataset(ds, sql, "Person", False)

                            If ds.Tables("Person").Rows.Count <> 0 Then
                                dr = ds.Tables("Person").Rows(0)
                                pid = ds.Tables("Person").Rows(0)("PersonID")

                                ' Field 2 is the form set code; only sets whose chk_close is null
                                ' qualify, and the first match is taken.
                                sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(fields(2), "'", "''") & "' and chk_close is null "
                                Try
                                    ds.Tables("setid").Clear()
                                Catch ex As Exception
                                End Try
                                da.GetDataset(ds, sql, "setid", False)

                                If ds.Tables("setid").Rows.Count <> 0 Then
                                    formSetID = ds.Tables("setid").Rows(0)("set_id")
                                Else
                                    ' An unknown or closed set skips the line without writing
                                    ' anything.
                                    Continue Do
                                End If

                                'ผู้ประเมิน
                                pidS = 0
                                ' Field 1 is the evaluator's code. pidS is reset to 0 just above,
                                ' so an unmatched evaluator is stored and matched as 0 instead of
                                ' reusing the previous line's evaluator.
                                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(fields(1), "'", "''") & "' and CompanyID='" & LoginTime.ID_Company & "'"
                                Try
                                    ds.Tables("Person5").Clear()
                                Catch ex As Exception
                                End Try
                                da.GetDataset(ds, sql, "Person5", False)

                                If ds.Tables("Person5").Rows.Count <> 0 Then
                                    pidS = ds.Tables("Person5").Rows(0)("PersonID")

                                End If
                                ' The returned value is not used; the call is made for the query
                                ' it leaves in sql. Field 3 is the evaluation code. Txtno.Text is
                                ' converted to the Double parameter, so non-numeric text raises an
                                ' error caught by the outer handler.
                                GetEVP_Header_SetEvolutionseftSUS4(formSetID, pid, Txtno.Text, cmbYear.Value, ccmMonth.Value, pidS, fields(3))
                            Else
                                Continue Do
                            End If



                            ' Every path that reaches this point went through the lookup call, so
                            ' sql now holds the EVP_MainEvolutionBySeftSUS4 query rather than the
                            ' evaluator lookup.
                            Try
                                ds.Tables("Amount").Clear()
                            Catch ex As Exception
                            End Try
                            daAmount.GetDataset(ds, sql, "Amount", False)
                            ' When a row already matches the full key, only its code, header and
                            ' score columns 3 to 11 are overwritten, and only the first matching
                            ' row is changed.
                            If ds.Tables("Amount").Rows.Count <> 0 Then


                                dr = ds.Tables("Amount").Rows(0)


                                dr("mev_code") = fields(3)
                                dr("headname") = fields(4)
                                dr("hes_point") = fields(5)
                                dr("hes_weigth") = fields(6)
                                dr("hev_Target") = fields(7)
                                dr("mev_sumpoint") = fields(8)
                                dr("Mev_remark") = fields(9)
                                dr("Tarmemo") = fields(10)
                                dr("Ckmemo") = fields(11)


                                ' Commits any pending edit on the Amount binding before the row is
                                ' written back.
                                Me.BindingContext(ds, "Amount").EndCurrentEdit()
                                daAmount.Update(ds, "Amount")


                            Else

                                ' Key columns for a new row come from the form and from the
                                ' lookups just made. Approvals start at 0, and mev_evl is 0 when
                                ' no evaluator was found. These are the same values the lookup
                                ' filters on, so importing the same line again updates this row
                                ' instead of adding another.
                                dr = ds.Tables("Amount").NewRow
                                dr("PersonID") = pid
                                dr("mev_no") = Txtno.Text
                                dr("yea_id") = cmbYear.Value
                                dr("mon_id") = ccmMonth.Value
                                dr("ID_Company") = LoginTime.ID_Company
                                dr("mev_ceoapprove") = 0
                                dr("mev_managerapprove") = 0
                                dr("Set_id") = formSetID
                                dr("mev_evl") = pidS
                                dr("mev_code") = fields(3)
                                dr("headname") = fields(4)
                                dr("hes_point") = fields(5)
                                dr("hes_weigth") = fields(6)
                                dr("hev_Target") = fields(7)
                                dr("mev_sumpoint") = fields(8)
                                dr("Mev_remark") = fields(9)
                                dr("Tarmemo") = fields(10)
                                dr("Ckmemo") = fields(11)


                                ds.Tables("Amount").Rows.Add(dr)
                                Me.BindingContext(ds, "Amount").EndCurrentEdit()
                                daAmount.Update(ds, "Amount")
                            End If


                        Loop
                        ' Reached only after every line has been processed; lines skipped by
                        ' Continue Do are not reported.
                        System.Windows.Forms.MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
                    End If
                    sr.Close()
                    myFile.Close()
                Catch ex As Exception
                    ' Lines before the failing one have already been written back, so a failure
                    ' leaves the import partly applied. The message shows up to the first three
                    ' fields of the line that failed.
                    sr.Close()
                    myFile.Close()
                    System.Windows.Forms.MessageBox.Show("ไม่สามารถบันทึกได้   " & String.Join("   ", fields, 0, Math.Min(3, fields.Length)) & "", "ผลการทำงาน")
                End Try

            End If
        End If

    End Sub
    ''' <summary>
    ''' Opens FrmGsetEvaluation as a modal dialog centred on this form.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim FG As New FrmGsetEvaluation
        FG.StartPosition = FormStartPosition.CenterParent
        FG.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens FGsetRatio as a modal dialog centred on this form.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim FG As New FGsetRatio
        FG.StartPosition = FormStartPosition.CenterParent
        FG.ShowDialog()
    End Sub


    ''' <summary>Like its siblings in FrmSavepath, these only build the lookup into sql; the caller reads it.</summary>
    Public Function GetEVP_Header_SetEvolutionseftSUS4(ByVal _setID As Double, ByVal _PersonID As Double, ByVal mev_no As Double, ByVal yea_id As Double, ByVal mon_id As Double, ByVal _Evl_id As Double, ByVal lcode As String) As DataTable
        ' Matches on set, person, month, year, evaluator, evaluation number and evaluation code,
        ' which are all the key columns the import writes into a new row. For example, the line
        ' "E01,B02,S1,K1,..." gives the id of E01, the set id of S1, the id of B02 (or 0 if B02 is
        ' not found) and the code K1. The numeric values are concatenated unquoted, while mev_no
        ' and the code are quoted.
        sql = "SELECT  *" _
            & " FROM         EVP_MainEvolutionBySeftSUS4 where EVP_MainEvolutionBySeftSUS4.set_id = " & _setID & " " _
            & " and EVP_MainEvolutionBySeftSUS4.personid =  " & _PersonID & " and EVP_MainEvolutionBySeftSUS4.mon_id = " & mon_id & "" _
            & " and EVP_MainEvolutionBySeftSUS4.yea_id = " & yea_id & " and " _
            & " EVP_MainEvolutionBySeftSUS4.mev_evl = " & _Evl_id & "  and EVP_MainEvolutionBySeftSUS4.mev_no = '" & mev_no & "'and Mev_code  = '" & Replace(lcode, "'", "''") & "' "
    End Function
End Class
