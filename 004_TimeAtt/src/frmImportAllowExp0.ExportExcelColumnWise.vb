' Exports one evaluation batch to a new Excel workbook that is left open for the user: one row per
' evaluation, and a score-and-note column pair for each evaluation header code. The month, year
' and document number on the form choose the batch. bk220362ExportExcelstd first reads the
' distinct header codes to size the sheet, then writes a title and a label row. It then reads the
' evaluation rows ordered by person code and fills the sheet one column at a time, running further
' queries per row for a header code's score and note or for the evaluator's code and name. All
' query results pass through the form's ds_table via da.GetDataset, and the workbook is shown but
' never saved.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Net.Mail
Imports FileHelpers
Imports VB = Microsoft.VisualBasic
Imports System.Globalization

Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns, counted from zero: 0 is the person code, 1 the name, then a score and a note column
    ''' for each header code, then eleven trailing fields. With three codes that is 2 + 6 + 11 = 19
    ''' columns, matching coll = 3 * 2 + 13. Excel row 1 holds the title, row 2 the labels, and data
    ''' starts at row 3.
    ''' </summary>
    Public Sub bk220362ExportExcelstd()
        Dim Typeid As Boolean
        ' Starts Excel through COM interop; the same instance is made visible at the end, in both
        ' the normal and the error path.
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application
        Dim Fnamet, Lnamet As String
        Dim j2, j3 As Integer
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim xlRange As Microsoft.Office.Interop.Excel.Range
        Dim i, j, k, rowCount, colCount, i2, endj As Integer
        Dim Wage As Double
        Dim tmp_ssoempe2, tmp_ssoempr2, tmp_ssoempe, tmp_ssoempr As Double
        Dim Columnm, xtrrr As Char
        Dim corr As Boolean
        ' The UI thread switches to en-US before any Excel call, so numbers passed through interop
        ' use that culture; the setting is not restored when the method returns.
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("en-US")
        Dim ds_im As DataSet
        Dim dt_data, dt_row, dt_colmax As DataTable
        Dim dr_data, dr_row, dr_colmax As DataRow
        Dim sumValue As Double
        Dim namedata As Integer
        Dim da_Im As New Mydata(adoConn, "", "")
        Dim namelast As String
        Dim ds_im1 As New DataSet
        Dim rowSumpoint As DataRow
        ' k is the zero-based sheet column the current outer pass writes, cmayy the Excel row
        ' being written, and n the column that the trailing-field positions are counted from once
        ' it is set (0 before then).
        Dim cas, cmayy, n, jid, coll As Integer
        Dim temp As String
        Dim Row_cou As Integer
        ' row_int(0) is the total number of progress steps and row_int(1) the steps done; they
        ' feed only the progress bar percentage.
        Dim row_int(2) As Int64
        ' cellIndex(0) to cellIndex(10) receive consecutive zero-based columns for the eleven
        ' trailing fields, from document code to evaluator name.
        Dim cellIndex(10) As Int64
        Dim j4, j5 As Integer
        Dim A As String
        ' column_hev holds the non-null header codes in query order; it is sized one past the last
        ' code, so its last slot stays empty.
        Dim column_hev() As String
        Dim count_so_emp, count_so_hev, rsql As Integer
        Dim dr_hev As DataRow
        ' ser_cha alternates the label loop between writing a note label and writing the next
        ' header code.
        Dim ser_cha As Boolean
        ' col_hev1 indexes column_hev. In the label loop it counts the codes already written; in
        ' the data loop it selects the code whose pair the current pass fills.
        Dim col_hev1, col_hev2 As Integer

        Try
            xlWorkBook = xlApp.Workbooks.Add
            xlWorkSheet = xlWorkBook.Worksheets("sheet1")
            ' The range only anchors A1: Cells(row, col) counts from its top-left corner, so the
            ' row and column numbers used below address the sheet directly, even past column Z.
            xlRange = xlWorkSheet.Range("A1", "Z" & ds_table.Tables("Export").Rows.Count)
            i = 0
            cmayy = 2
            endj = 1
            row_int(0) = 0
            row_int(1) = 0
            row_int(2) = 0
            ' This Export row count is replaced by the column count once the first query returns,
            ' so the progress bar measures column passes.
            row_int(0) = ds_table.Tables("Export").Rows.Count
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0

            jid = 0
            ' Gets the distinct header codes for the selected month, year and document number. The
            ' left joins can produce a null code, which this query keeps, so its count can exceed
            ' the non-null list read next. Single quotes in Txtno are doubled so the text stays
            ' inside the SQL literal.
            sql = "  SELECT   distinct   EVM_EvolutionHeader.hev_code " & _
                    "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
                    "        EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
                    "    LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
                    "        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                    "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
                    "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
                    "    LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
                    "        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
                    "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
                    "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
                    "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
                    "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
                    "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
                    "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
                    "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
                    "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
                    "    LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
                    "        PNT_Person.PositionID = PNM_Position.PositionID " & _
                    "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
                    "        PNT_Person.InitialID = PNM_Initial.InitialID " & _
                    "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
                    "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
                    "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
                    "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
                    "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
                    "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
                    "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
                    "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                    "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                     "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' " & _
                    "   order by  EVM_EvolutionHeader.hev_code"

            ' On the first run the table may not exist in ds_table yet; Tables then returns
            ' Nothing and the failed Clear is ignored. Otherwise the old rows are removed before
            ' refilling.
            Try
                ds_table.Tables("Maxcol").Clear()
            Catch Ex As Exception
            End Try
            da.GetDataset(ds_table, sql, "Maxcol", False)

            ' Two columns per header code plus two leading and eleven trailing columns: four codes
            ' give 4 * 2 + 13 = 21.
            coll = ds_table.Tables("Maxcol").Rows.Count
            coll = coll * 2
            coll = coll + 13
            colCount = coll
            row_int(0) = colCount
            ' The same query without null codes; these rows become column_hev and decide where the
            ' trailing columns start.
            sql = "  SELECT   distinct   EVM_EvolutionHeader.hev_code " & _
                        "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
                        "        EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
                        "    LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
                        "        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                        "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
                        "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
                        "    LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
                        "        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
                        "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
                        "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
                        "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
                        "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
                        "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
                        "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
                        "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
                        "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
                        "    LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
                        "        PNT_Person.PositionID = PNM_Position.PositionID " & _
                        "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
                        "        PNT_Person.InitialID = PNM_Initial.InitialID " & _
                        "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
                        "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
                        "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
                        "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
                        "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
                        "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
                        "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
                        "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                        "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                     "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and EVM_EvolutionHeader.hev_code is not null" & _
                        "    order by  EVM_EvolutionHeader.hev_code"

            Try
                ds_table.Tables("col").Clear()
            Catch Ex As Exception
            End Try
            da.GetDataset(ds_table, sql, "col", False)

            ' New String(n) {} creates indexes 0 to n, one slot more than there are codes.
            column_hev = New String(Convert.ToInt32(ds_table.Tables("col").Rows.Count)) {}
            col_hev1 = 0
            k = 0

            ' StrToHeadFile goes into A1 as the sheet title; the labels go on row 2.
            xlRange.Cells(1, 1).value = StrToHeadFile
            ' Trace with two codes X and Y: columns 0 and 1 get the fixed labels, 2 gets X, 3 a
            ' note label, 4 gets Y and 5 a note label. At 6 the empty last slot of column_hev is
            ' written and col_hev1 becomes 3. The trailing-label block then overwrites that same
            ' cell with the document-code label and continues to column 16.
            For j = 0 To colCount - 1

                If j = 0 Then xlRange.Cells(2, j + 1).value = "รหัสพนักงานที่ถูกประเมิน"
                If j = 1 Then xlRange.Cells(2, j + 1).value = "ชื่อ-นามสกุล"
                If j = 2 Then
                    ' The codes are copied into column_hev once, on the pass for column 2.
                    For Each dr_hev In ds_table.Tables("col").Rows
                        column_hev(col_hev1) = dr_hev("hev_code")
                        col_hev1 += 1
                    Next
                    xlRange.Cells(2, j + 1).value = column_hev(0)
                    col_hev1 = 1
                    ser_cha = False

                ElseIf j > 2 Then

                    ' After every code and its note column are labelled, col_hev1 exceeds the code
                    ' count and the trailing block below takes over.
                    If col_hev1 <= ds_table.Tables("col").Rows.Count Then
                        If ser_cha = False Then
                            xlRange.Cells(2, j + 1).value = "หมายเหตุ"
                            ser_cha = True

                        Else
                            xlRange.Cells(2, j + 1).value = column_hev(col_hev1)
                            col_hev1 += 1
                            ser_cha = False
                        End If
                    End If

                End If
                ' k counts the trailing labels written, 0 to 10. When a null-code row made coll
                ' larger, the extra passes reach k above 10 and write nothing. With no header
                ' codes this block starts at column 2, right after the name.
                If col_hev1 > ds_table.Tables("col").Rows.Count Then
                    If k = 0 Then xlRange.Cells(2, j + 1).value = "รหัสเอกสารการประเมิน"

                    If k = 1 Then xlRange.Cells(2, j + 1).value = "คะแนนได้รวม"

                    If k = 2 Then xlRange.Cells(2, j + 1).value = "คะแนนเต็มรวม"

                    If k = 3 Then xlRange.Cells(2, j + 1).value = "รหัสแบบฟอร" & ChrW(&H81) & "E"

                    If k = 4 Then xlRange.Cells(2, j + 1).value = "จุดแข็งของผู้ถูกประเมิน"

                    If k = 5 Then xlRange.Cells(2, j + 1).value = "เรื่องที่จะประเมินผลงานในครั้งต่อไป"

                    If k = 6 Then xlRange.Cells(2, j + 1).value = "ข้อที่ต้องปรับปรุงในส่วน Competency"

                    If k = 7 Then xlRange.Cells(2, j + 1).value = "ข้อที่ต้องปรับปรุงในส่วน KPI"

                    If k = 8 Then xlRange.Cells(2, j + 1).value = "ความคิดเห็นของผู้ประเมินหรือหมายเหตุ"

                    If k = 9 Then xlRange.Cells(2, j + 1).value = "รหัสผู้ประเมิน"
                    If k = 10 Then xlRange.Cells(2, j + 1).value = "ชื่อผู้ประเมิน"
                    k += 1

                End If

            Next
            ' Reads one row per distinct evaluation of the batch, carrying the fields of the
            ' trailing columns. They are ordered by person code, so every column pass walks the
            ' rows in the same order and each evaluation stays on one Excel row.
            sql = "  SELECT   distinct   EVP_MainEvolution.mev_remark, EVP_MainEvolution.Kpimemo,EVP_MainEvolution.Competencymemo,EVP_MainEvolution.Nexttimememo,EVP_MainEvolution.Strengthsmemo,  PNT_Person.PersonID " & _
                      ", EVM_SetEvolution.set_CODE,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl " & _
                      ",EVP_MainEvolution.mev_code,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.mev_sumpoint FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
                      "        EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
                    "    LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
                      "        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                    "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
                      "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
                    "    LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
                      "        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
                    "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
                      "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
                    "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
                      "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
                    "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
                      "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
                    "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
                      "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
                    "    LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
                      "        PNT_Person.PositionID = PNM_Position.PositionID " & _
                    "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
                      "        PNT_Person.InitialID = PNM_Initial.InitialID " & _
                    "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
                      "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
                    "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
                      "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
                    "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
                      "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
                    "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
                      "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                      "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                     "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' " & _
                      "    order by PNT_Person.Personcode"

            Try
                ds_table.Tables("row").Clear()
            Catch Ex As Exception
            End Try

            da.GetDataset(ds_table, sql, "row", False)

            ' The data passes start again from column 0 with col_hev1 at 0.
            k = 0
            col_hev1 = 0


            ' Each pass writes one column, or one score-and-note pair, for every row. With two
            ' codes the passes cover columns 0, 1, 2, 4 and 6 to 16, fifteen in all, while coll is
            ' 17; the spare passes match no field.
            For j2 = 1 To coll

                ' DoEvents lets the form repaint the progress bar while this long loop runs on the
                ' UI thread.
                System.Windows.Forms.Application.DoEvents()
                row_int(1) += 1
                GroupBox4.Visible = True

                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then

                    ' Percentage of passes done: 6 of 21 gives Int(28.57) = 28.
                    XtraProgressBar1.BarValue = Int((row_int(1) / row_int(0)) * 100)
                    XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "
                    XtraProgressBar1.BarPerformStep(False)
                End If
                endj = 1
                ' cmayy is reset to 2 after every pass, so this puts each column's first value on
                ' Excel row 3.
                cmayy = cmayy + 1
                For Each dr_row In ds_table.Tables("row").Rows

                    ' The leading apostrophe makes Excel store the code as text, so leading zeros
                    ' are kept.
                    If k = 0 Then xlRange.Cells(cmayy, k + 1).value = "'" & dr_row("Personcode")
                    If k = 1 Then xlRange.Cells(cmayy, k + 1).value = dr_row("fl")

                    If k >= 2 Then
                        ' Resetting here makes the first code pass use column_hev(0), whatever
                        ' col_hev1 reached during the two leading passes.
                        If k = 2 Then col_hev1 = 0
                        ' When n matches k, the pass writes whichever trailing field cellIndex
                        ' places at k. Otherwise it writes the score and note of the header code
                        ' column_hev(col_hev1).
                        If n = k Then

                            If cellIndex(0) = k Then
                                xlRange.Cells(cmayy, k + 1).value = dr_row("mev_code")
                            End If


                            ' Totals this person's point sums for the same form set and evaluator
                            ' into sumValue; any query or conversion error here is swallowed.
                            If cellIndex(1) = k Then
                                sql = "  SELECT     sum(EVP_DetailEvolution.dev_pointsum) as ss " & _
                                            "    FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
                                            "        EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
                                            "    LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
                                            "        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                                            "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
                                            "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
                                            "    LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
                                            "        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
                                            "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
                                            "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
                                            "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
                                            "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
                                            "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
                                            "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
                                            "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
                                            "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
                                            "    LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
                                            "        PNT_Person.PositionID = PNM_Position.PositionID " & _
                                            "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
                                            "        PNT_Person.InitialID = PNM_Initial.InitialID " & _
                                            "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
                                            "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
                                            "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
                                            "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
                                            "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
                                            "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
                                            "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
                                            "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                                            "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                                            "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & dr_row("personcode").ToString.Replace("'", "''") & "' " & _
                                            " and EVM_SetEvolution.set_CODE = '" & dr_row("set_code").ToString.Replace("'", "''") & "' " & _
                                             " and EVP_MainEvolution.mev_evl = " & dr_row("mev_evl") & " group by EVP_DetailEvolution.dev_pointsum"

                                Try
                                    ds_table.Tables("rowSumpoint").Clear()
                                Catch Ex As Exception
                                End Try
                                Try

                                    da.GetDataset(ds_table, sql, "rowSumpoint", False)
                                    sumValue = 0.0
                                    For Each rowSumpoint In ds_table.Tables("rowSumpoint").Rows
                                        sumValue = rowSumpoint("ss") + sumValue
                                    Next

                                    xlRange.Cells(cmayy, k + 1).value = da


                                Catch ex As Exception

                                End Try

                            End If


                            ' This runs after the block above for the same column, so that cell
                            ' ends up holding mev_sumpoint from the row query.
                            If cellIndex(1) = k Then xlRange.Cells(cmayy, k + 1).value = dr_row("mev_sumpoint")
                            If cellIndex(2) = k Then xlRange.Cells(cmayy, k + 1).value = dr_row("mev_totalpoint")
                            If cellIndex(3) = k Then xlRange.Cells(cmayy, k + 1).value = dr_row("Set_code")
                            If cellIndex(4) = k Then xlRange.Cells(cmayy, k + 1).value = dr_row("Strengthsmemo")
                            If cellIndex(5) = k Then xlRange.Cells(cmayy, k + 1).value = dr_row("Nexttimememo")
                            If cellIndex(6) = k Then xlRange.Cells(cmayy, k + 1).value = dr_row("Competencymemo")
                            If cellIndex(7) = k Then xlRange.Cells(cmayy, k + 1).value = dr_row("Kpimemo")
                            If cellIndex(8) = k Then xlRange.Cells(cmayy, k + 1).value = dr_row("mev_remark")

                            ' Looks up the evaluator's person code through mev_evl; Rows(0)
                            ' requires that person to exist. The code is padded with zeros to the
                            ' width typed in TextBox8 and given an apostrophe, so 123 with width 6
                            ' becomes '000123.
                            If cellIndex(9) = k Then
                                sql = " SELECT   personcode    as  t " & _
                                      " FROM   pnt_person  where personid  = " & dr_row("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch Ex As Exception
                                End Try
                                da.GetDataset(ds_table, sql, "EVL", False)
                                xlRange.Cells(cmayy, k + 1).value = "'" & ds_table.Tables("EVL").Rows(0).Item("T").Trim.PadLeft(CInt(TextBox8.Text), "0")
                            End If

                            ' The evaluator's first and last name are looked up the same way,
                            ' reusing the EVL table after clearing it.
                            If cellIndex(10) = k Then
                                sql = " SELECT fnamet +'   '+   lnamet   as  t " & _
                                      " FROM   pnt_person  where personid  = " & dr_row("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch Ex As Exception
                                End Try
                                da.GetDataset(ds_table, sql, "EVL", False)
                                xlRange.Cells(cmayy, k + 1).value = ds_table.Tables("EVL").Rows(0).Item("T")
                            End If

                        Else

                            ' Fetches the score and note for one person, form set, evaluator and
                            ' header code column_hev(col_hev1); only the first returned row is
                            ' used.
                            sql = "  SELECT   distinct  EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo " & _
                                      "    FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
                                      "        EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
                                      "    LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
                                      "        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                                      "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
                                      "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
                                      "    LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
                                      "        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
                                      "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
                                      "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
                                      "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
                                      "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
                                      "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
                                      "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
                                      "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
                                      "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
                                      "    LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
                                      "        PNT_Person.PositionID = PNM_Position.PositionID " & _
                                      "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
                                      "        PNT_Person.InitialID = PNM_Initial.InitialID " & _
                                      "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
                                      "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
                                      "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
                                      "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
                                      "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
                                      "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
                                      "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
                                      "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                                      "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                                            "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & dr_row("personcode").ToString.Replace("'", "''") & "' " & _
                                         " and EVM_SetEvolution.set_CODE = '" & dr_row("set_code").ToString.Replace("'", "''") & "'" & _
                                     " and  EVM_EvolutionHeader.hev_code =      '" & Replace(column_hev(col_hev1), "'", "''") & "'" & _
                                     " and EVP_MainEvolution.mev_evl = " & dr_row("mev_evl") & ""

                            Try
                                ds_table.Tables("rowHEV").Clear()
                            Catch Ex As Exception
                            End Try


                            da.GetDataset(ds_table, sql, "rowHEV", False)

                            If ds_table.Tables("rowHEV").Rows.Count <> 0 Then

                                xlRange.Cells(cmayy, k + 1).value = ds_table.Tables("rowHEV").Rows(0).Item("dev_pointsum")

                                ' k moves to the note column and is then restored, so the outer
                                ' pass still sees its own column.
                                namedata = k
                                k = k + 1

                                xlRange.Cells(cmayy, k + 1).value = ds_table.Tables("rowHEV").Rows(0).Item("dev_memo")
                                k = namedata

                            Else

                                ' Without a matching detail row, both cells are set to empty
                                ' strings.
                                xlRange.Cells(cmayy, k + 1).value = ""

                                namedata = k
                                k = k + 1
                                xlRange.Cells(cmayy, k + 1).value = ""
                                k = namedata
                            End If


                        End If

                    End If
                    ' The next evaluation row goes one Excel row down in the same column.
                    cmayy = cmayy + 1
                Next


                Try
                    ' Runs after every pass and is true whenever col_hev1 points at the last code.
                    ' With two codes that happens after the pass for column 1, setting n to 3,
                    ' which is never reached because k then goes 2 and 4. It happens again after
                    ' the pass for the code at column 4, setting n and cellIndex(0) to 6 and
                    ' cellIndex(10) to 16. Once col_hev1 passes the end of column_hev the indexing
                    ' throws, and the Catch still resets cmayy.
                    If column_hev(col_hev1) = column_hev(ds_table.Tables("col").Rows.Count - 1) Then
                        n = k + 2

                        cellIndex(0) = n

                        cellIndex(1) = cellIndex(0) + 1

                        cellIndex(2) = cellIndex(1) + 1

                        cellIndex(3) = cellIndex(2) + 1

                        cellIndex(4) = cellIndex(3) + 1

                        cellIndex(5) = cellIndex(4) + 1

                        cellIndex(6) = cellIndex(5) + 1

                        cellIndex(7) = cellIndex(6) + 1

                        cellIndex(8) = cellIndex(7) + 1

                        cellIndex(9) = cellIndex(8) + 1
                        cellIndex(10) = cellIndex(9) + 1

                        cmayy = 2
                    Else
                        cmayy = 2
                    End If
                Catch ex As Exception
                    cmayy = 2
                End Try

                ' col_hev1 advances once per pass; on code passes this selects the next code.
                col_hev1 = col_hev1 + 1
                ' The leading columns advance by one and code passes by two, skipping the note
                ' column. Trailing passes advance by one and keep n equal to k, so the next
                ' cellIndex entry matches; once k passes coll the loop ends.
                If k >= 2 Then

                    If n = k Then
                        k = k + 1
                        n = k
                        If k > coll Then

                            Exit For
                        End If
                    Else
                        k = k + 2
                    End If
                Else
                    k = k + 1
                End If

            Next


            Try
                ' Excel is shown rather than saved, leaving the workbook to the user; a failure to
                ' show it is ignored.
                xlApp.Visible = True
            Catch ex As Exception

            End Try

            XtraProgressBar1.Visible = False
        Catch ex As Exception
            ' Any failure during the export shows the error description, and Excel is still made
            ' visible with whatever was already written.
            MsgBox(Err.Description)
            Try
                xlApp.Visible = True
            Catch ex2 As Exception
            End Try
        End Try

        ' The progress group box is hidden after both success and failure.
        GroupBox4.Visible = False
    End Sub


End Class
