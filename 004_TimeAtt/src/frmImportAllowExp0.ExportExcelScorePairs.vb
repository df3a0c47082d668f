' Builds a new, unsaved Excel workbook through Office interop that lists evaluation results for
' one month, year and evaluation number, with one sheet row per distinct evaluation record. Its
' columns are employee code, name, a score and memo pair for each evaluation topic code, then
' eleven trailing columns of totals, memos and evaluator details. The single method first queries
' the topic codes to size the sheet and write the header row. It then loads the records and fills
' the sheet one column at a time, running extra per-record queries for topic scores, score totals
' and evaluator code and name. Every query goes through the shared sql field and a named table of
' the form's ds_table, which is cleared and refilled before it is read, while the progress bar and
' GroupBox4 track the column loop.
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Security.Permissions
Imports System.Math
Imports ClosedXML.Excel
Imports System.Globalization
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Takes no arguments. The filters come from ccmMonth, cmbYear, Txtno, TextBox2 and iper, the
    ''' code width comes from TextBox8, and the sheet title comes from StrToHeadFile; the result is
    ''' left open in Excel for the user.
    ''' </summary>
    Sub ExportExcelstd91()
        ' Each call starts its own Excel instance. It is shown to the user only at the end and is
        ' never saved here; it is closed only when the export fails.
        Dim oExcel As New Excel.Application
        Dim oBook As Excel.Workbook
        Dim oSheet As Excel.Worksheet
        ' Switches the UI thread's culture to en-US before any workbook call. It is not restored,
        ' so anything that runs later on this thread also formats and parses numbers and dates as
        ' en-US.
        Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("en-US")

        Dim dtrow As Integer
        ' Total number of sheet columns; it is set equal to lcol once the topic codes are counted.
        Dim dtcol As Integer
        ' In the fill loop, row is the zero-based sheet column being written (sheet column row +
        ' 1), not a sheet row; the sheet row is i.
        Dim row As Integer
        Dim col As Integer
        'ส่วนพิเศษของใบงาน
        Dim NCol As Integer
        'จำนวนคอลัมน์ของพนักงาน
        Dim dataHelper As New Mydata(adoConn, "", "")
        Dim ds As New DataSet
        Dim rm As DataRow
        Dim range As Excel.Range
        Dim n0 As Integer
        Dim j As Integer
        Dim lcol As Integer
        ' arr(0) holds the column count and arr(1) the columns processed, giving the progress
        ' percentage; arr(2) is only zeroed.
        Dim arr(2) As Long
        ' Zero-based column indexes of the eleven trailing fields, in the same order as their
        ' headers. They stay zero until the pass that writes the last topic pair sets them, and
        ' they are only consulted once j equals row.
        Dim arr2(10) As Long

        Try
            oBook = oExcel.Workbooks.Add
            'Add table headers going cell by cell
            oSheet = oBook.Worksheets("sheet1")
            ' ds_table.Tables("Export") must already exist here. With no rows the second address
            ' is kept at Z1, as Z0 is not a valid cell.
            dtrow = ds_table.Tables("Export").Rows.Count
            ' Cells(r, c) on this range is addressed relative to A1, so writes past column Z or
            ' past the range's last row still land on the sheet; only the top-left corner matters.
            range = oSheet.Range("A1", "Z" & System.Math.Max(dtrow, 1))
            Dim i0 As Integer = 0
            ' Sheet row counter for records. It is bumped before each column pass, so records
            ' start on sheet row 3, below the title in row 1 and the headers in row 2.
            Dim i As Integer = 2
            Dim i1 As Integer = 1
            arr(0) = 0
            arr(1) = 0
            arr(2) = 0
            arr(0) = ds_table.Tables("Export").Rows.Count
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0


            ' A non-empty TextBox2 adds the condition mev_evl = iper, limiting the export to one
            ' evaluator's records; the same switch is repeated for the code list and the records
            ' query below.
            If TextBox2.Text <> "" Then
                ' Distinct topic codes for the chosen month, year and number. The outer joins can
                ' produce a null code, which is counted here but dropped by the second code query.
                sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code " & _
                             " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
                             "EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
                             "     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
                             "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
                             "     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
                             "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                             "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
                             "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
                             "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
                             "     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID" & _
                             "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID" & _
                             "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
                             "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
                             "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
                             "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id  " & _
                             "       where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   " & _
                             "and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "'  and EVP_MainEvolution.mev_evl = " & iper & "   order by  EVM_EvolutionHeader.hev_code"
            Else


                sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code " & _
                             " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
                             "EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
                             "     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
                             "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
                             "     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
                             "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                             "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
                             "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
                             "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
                             "     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID" & _
                             "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID" & _
                             "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
                             "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
                             "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
                             "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id  " & _
                             "       where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   " & _
                             "and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "'    order by  EVM_EvolutionHeader.hev_code"
            End If
            ' Clear removes rows left from an earlier call before the refill. When the table does
            ' not exist yet, Tables returns Nothing and the call throws, which the empty Catch
            ' ignores; the same pattern precedes every fill below.
            Try
                ds_table.Tables("Maxcol").Clear()
            Catch ex As Exception

            End Try
            da.GetDataset(ds_table, sql, "Maxcol", False)

            lcol = ds_table.Tables("Maxcol").Rows.Count
            ' Each topic code takes two columns (score, then memo), plus employee code, name and
            ' the eleven trailing fields: 3 codes give 3 × 2 + 13 = 19. A null code in this count
            ' adds two columns that receive no header.
            lcol = lcol * 2 + 13
            dtcol = lcol
            ' Alternates the header pattern: False means the next column gets the remark header,
            ' True means it gets the next topic code.
            Dim levt As Boolean

            ' The progress denominator becomes the column count, replacing the record count stored
            ' earlier. lcol is at least 13, so the division below never divides by zero.
            arr(0) = dtcol
            If TextBox2.Text <> "" Then
                sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code " & _
                             " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
                             "EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
                             "     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
                             "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
                             "     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
                             "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                             "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
                             "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
                             "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
                             "     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID" & _
                             "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID" & _
                             "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
                             "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
                             "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
                             "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id  " & _
                             "       where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   " & _
                             "and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and EVM_EvolutionHeader.hev_code is not null  and EVP_MainEvolution.mev_evl = " & iper & _
                             "  order by  EVM_EvolutionHeader.hev_code"
            Else


                ' Same code list without the null code. Its order by hev_code fixes the order of
                ' the topic columns and the order in which topic passes look up scores.
                sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code " & _
                             " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
                             "EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
                             "     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
                             "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
                             "     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
                             "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                             "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
                             "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
                             "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
                             "     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID" & _
                             "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID" & _
                             "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
                             "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
                             "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
                             "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id  " & _
                             "       where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   " & _
                             "and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and EVM_EvolutionHeader.hev_code is not null    order by  EVM_EvolutionHeader.hev_code"

            End If
            Try
                ds_table.Tables("col").Clear()
            Catch ex As Exception

            End Try

            da.GetDataset(ds_table, sql, "col", False)

            ' NCol is the number of real topic codes. It decides where the topic pairs end and the
            ' trailing columns begin, in both the header loop and the fill loop.
            NCol = ds_table.Tables("col").Rows.Count
            ' Declared with upper bound NCol, so the array has NCol + 1 slots. The extra slot
            ' stays Nothing, and the header loop and the end-of-pass check both reach it.
            Dim arrRate(ds_table.Tables("col").Rows.Count) As String
            Dim Mrate As Integer = 0
            j = 0
            '----------------------------
            'Add the headers---- ข้างบน
            '----------------------------
            range.Cells(1, 1).value = StrToHeadFile
            ' Fills sheet row 2, one header per zero-based column index: employee code, name, then
            ' a topic code and a remark header for each code, then the trailing headers. Row 1
            ' holds only the title in A1.
            For row = 0 To dtcol - 1

                If row = 0 Then
                    range.Cells(2, row + 1).value = "รหัสพนักงานที่ถูกประเมิน"

                End If
                If row = 1 Then
                    range.Cells(2, row + 1).value = "ชื่อ-นามสกุล"

                End If
                If row = 2 Then


                    ' Copies the codes into arrRate in query order, once, when the loop reaches
                    ' column 2; both loops later index topics through this array.
                    For Each rm In ds_table.Tables("col").Rows

                        arrRate(Mrate) = rm("hev_code")
                        Mrate = Mrate + 1
                    Next

                    ' With no topic codes, arrRate(0) is Nothing and this cell is overwritten in
                    ' the same iteration by the first trailing header, because Mrate (1) already
                    ' exceeds the count (0).
                    range.Cells(2, row + 1).value = arrRate(0)

                    Mrate = 1
                    levt = False


                ElseIf row > 2 Then
                    ' Trace with 3 codes A, B, C: indexes 2 to 7 get A, remark, B, remark, C,
                    ' remark. At index 8 levt is True, so the empty arrRate(3) is written and
                    ' Mrate becomes 4.
                    If Mrate <= ds_table.Tables("col").Rows.Count Then
                        If levt = False Then

                            range.Cells(2, row + 1).value = "หมายเหตุ"
                            levt = True
                        Else
                            range.Cells(2, row + 1).value = arrRate(Mrate)
                            Mrate = Mrate + 1
                            levt = False
                        End If
                    End If

                End If
                ' Once Mrate passes the code count, trailing headers begin; with 3 codes that
                ' happens at index 8, replacing the empty code just written there. i0 counts
                ' trailing columns, so header i0 = k sits over the column arr2(k) later fills, and
                ' columns past the eleventh get no header.
                If Mrate > ds_table.Tables("col").Rows.Count Then
                    If i0 = 0 Then
                        range.Cells(2, row + 1).value = "รหัสเอกสารการประเมิน"

                    End If

                    If i0 = 1 Then
                        range.Cells(2, row + 1).value = "คะแนนได้รวม"

                    End If
                    If i0 = 2 Then
                        range.Cells(2, row + 1).value = "คะแนนเต็มรวม"

                    End If
                    If i0 = 3 Then
                        ' Header of the set-code column that arr2(3) fills.
                        range.Cells(2, row + 1).value = "รหัสแบบฟอร" & ChrW(129) & "E"

                    End If
                    If i0 = 4 Then
                        range.Cells(2, row + 1).value = "จุดแข็งของผู้ถูกประเมิน"

                    End If
                    If i0 = 5 Then
                        range.Cells(2, row + 1).value = "เรื่องที่จะประเมินผลงานในครั้งต่อไป"

                    End If
                    If i0 = 6 Then
                        range.Cells(2, row + 1).value = "ข้อที่ต้องปรับปรุงในส่วน Competency"

                    End If
                    If i0 = 7 Then
                        range.Cells(2, row + 1).value = "ข้อที่ต้องปรับปรุงในส่วน KPI"

                    End If
                    If i0 = 8 Then
                        range.Cells(2, row + 1).value = "ความคิดเห็นของผู้ประเมินหรือหมายเหตุ"

                    End If
                    If i0 = 9 Then
                        range.Cells(2, row + 1).value = "รหัสผู้ประเมิน"

                    End If
                    If i0 = 10 Then
                        range.Cells(2, row + 1).value = "ชื่อผู้ประเมิน"

                    End If
                    '-----------------------
                    'ใส่หัวของหัวข้อประเมิน
                    '------------------------
                    i0 = i0 + 1
                End If

            Next
            'Copy the DataTable to Excel 
            '------------------------------------------------
            'ข้อมูลพนักงาน และ รายการ โดยใส่หัว ทุก column
            '------------------------------------------------
            If TextBox2.Text <> "" Then
                ' One row per distinct combination of the selected fields, ordered by employee
                ' code. fl joins first and last name with two spaces. Every column pass walks this
                ' same table in the same order, which keeps each record on one sheet row across
                ' all passes.
                sql = "SELECT   distinct   EVP_MainEvolution.mev_remark, EVP_MainEvolution.Kpimemo,EVP_MainEvolution.Competencymemo,EVP_MainEvolution.Nexttimememo,EVP_MainEvolution.Strengthsmemo, " & _
                        " PNT_Person.PersonID , EVM_SetEvolution.set_CODE,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl " & _
                       " ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl ,EVP_MainEvolution.mev_code,EVP_MainEvolution.mev_totalpoint, " & _
                       "EVP_MainEvolution.mev_sumpoint" & _
                                     " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
                                     "EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
                                     "     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
                                     "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
                                     "     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
                                     "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                                     "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
                                     "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
                                     "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
                                     "     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID" & _
                                     "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID" & _
                                     "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
                                     "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
                                     "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
                                     "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id  " & _
                                     "       where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   " & _
                                     "and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and EVP_MainEvolution.mev_evl = " & iper & "    order by PNT_Person.Personcode"
            Else


                sql = "SELECT   distinct   EVP_MainEvolution.mev_remark, EVP_MainEvolution.Kpimemo,EVP_MainEvolution.Competencymemo,EVP_MainEvolution.Nexttimememo,EVP_MainEvolution.Strengthsmemo, " & _
                       " PNT_Person.PersonID , EVM_SetEvolution.set_CODE,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl " & _
                      " ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl ,EVP_MainEvolution.mev_code,EVP_MainEvolution.mev_totalpoint, " & _
                      "EVP_MainEvolution.mev_sumpoint" & _
                                    " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
                                    "EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
                                    "     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
                                    "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
                                    "     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
                                    "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                                    "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
                                    "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
                                    "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
                                    "     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID" & _
                                    "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID" & _
                                    "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
                                    "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
                                    "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
                                    "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id  " & _
                                    "       where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   " & _
                                    "and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "'     order by PNT_Person.Personcode"
            End If
            Try
                ds_table.Tables("row").Clear()
            Catch ex As Exception

            End Try


            da.GetDataset(ds_table, sql, "row", False)

            'ดึงข้อมูลของพนักงาน และรหัสประเมิน ประเมินกี่ครั้ง
            Dim clsno As Integer
            Dim sumrowpoint As Double
            Dim sumrowpointt As Double

            ' row restarts at column 0 for the fill. clsno, the topic index, is realigned to 0
            ' when column 2 is written.
            row = 0
            clsno = 0
            Dim val As Integer
            ' One pass per sheet column, but topic passes advance row by two because each writes a
            ' score and a memo cell. With 3 codes, only 17 of the 19 passes run and the loop ends
            ' through Exit For.
            For col = 1 To lcol
                ' Lets the form repaint the progress bar and handle input between passes, since
                ' the whole export runs on the UI thread.
                Application.DoEvents()
                arr(1) = arr(1) + 1
                GroupBox4.Visible = True
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' Percentage of columns processed: at pass 5 of 19, Int(5 / 19 × 100) = 26. It
                    ' stops updating once BarValue reaches BarMax.
                    XtraProgressBar1.BarValue = Int(arr(1) / arr(0) * 100)
                    XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                i1 = 1
                ' Together with i being reset to 2 after each pass, this makes every pass start on
                ' sheet row 3, so a record's cells line up across columns.
                i = i + 1
                For Each rm In ds_table.Tables("row").Rows

                    If row = 0 Then
                        ' The leading apostrophe keeps Excel from turning the code into a number
                        ' and dropping zeros. Personcode "123" with a width of 6 becomes '000123.
                        ' A non-numeric TextBox8 makes CInt throw, which ends the export in the
                        ' outer Catch.
                        range.Cells(i, row + 1).value = "'" & rm("Personcode").Trim.PadLeft(CInt(TextBox8.Text), "0")
                    End If
                    If row = 1 Then


                        range.Cells(i, row + 1).value = rm("fl")
                    End If

                    If row >= 2 Then
                        ' clsno was already bumped by the passes for columns 0 and 1. Resetting it
                        ' while writing column 2 points it at arrRate(0) for the first topic; this
                        ' happens only if there is at least one record.
                        If row = 2 Then
                            clsno = 0

                        End If

                        ' j equals row only after the last topic pair has been written, so this
                        ' branch fills the trailing fields and the Else branch fills topic pairs.
                        If j = row Then


                            If arr2(0) = row Then


                                range.Cells(i, row + 1).value = rm("mev_code")
                            End If

                            ' Groups the record's detail rows by dev_pointsum, filtered by person,
                            ' set code and evaluator, giving partial sums of dev_point (ss) and
                            ' hes_point (TT). Adding up the groups gives the totals: groups (10,
                            ' 15) and (5, 10) give 15 and 25.
                            If arr2(1) = row Then
                                sql = "SELECT     sum(EVP_DetailEvolution.dev_point) as ss , sum(EVP_Header_SetEvolution.hes_point) as TT " & _
                                             "   FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
                                             "EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
                                             "     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
                                             "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
                                             "     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
                                             "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                                             "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
                                             "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
                                             "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
                                             "     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID" & _
                                             "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID" & _
                                             "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
                                             "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
                                             "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
                                             "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id  " & _
                                             "       where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   " & _
                                             "and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & rm("personcode").ToString.Replace("'", "''") & "' " & _
                                             " and EVM_SetEvolution.set_CODE = '" & rm("set_code").ToString.Replace("'", "''") & "' " & _
                                             " and EVP_MainEvolution.mev_evl = " & rm("mev_evl") & _
                                             "  and EVP_DetailEvolution.dev_point is not null group by EVP_DetailEvolution.dev_pointsum"
                                Try
                                    ds_table.Tables("rowSumpoint").Clear()
                                Catch Xp As Exception

                                End Try
                                ' The sums are zeroed before the fill. If the query or an addition
                                ' throws, the empty Catch keeps whatever was summed so far, which
                                ' is 0 when the fill itself failed.
                                Try
                                    sumrowpoint = 0
                                    sumrowpointt = 0
                                    da.GetDataset(ds_table, sql, "rowSumpoint", False)
                                    For Each rm2 As DataRow In ds_table.Tables("rowSumpoint").Rows
                                        sumrowpoint = rm2("ss") + sumrowpoint
                                        sumrowpointt = rm2("tt") + sumrowpointt
                                    Next

                                    range.Cells(i, row + 1).value = sumrowpoint

                                Catch Kp As Exception

                                End Try


                            End If

                            ' Writes the obtained total again outside the Try, so the cell gets
                            ' the value reached even when the query step threw.
                            If arr2(1) = row Then
                                range.Cells(i, row + 1).value = sumrowpoint

                            End If
                            ' Same query as the obtained total, but this column takes the summed
                            ' hes_point (TT), the full-score total; the cell is again rewritten
                            ' outside the Try.
                            If arr2(2) = row Then

                                sql = "SELECT     sum(EVP_DetailEvolution.dev_point) as ss , sum(EVP_Header_SetEvolution.hes_point) as TT " & _
                                             "   FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
                                             "EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
                                             "     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
                                             "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
                                             "     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
                                             "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                                             "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
                                             "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
                                             "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
                                             "     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID" & _
                                             "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID" & _
                                             "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
                                             "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
                                             "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
                                             "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id  " & _
                                             "       where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   " & _
                                             "and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & rm("personcode").ToString.Replace("'", "''") & "' " & _
                                             " and EVM_SetEvolution.set_CODE = '" & rm("set_code").ToString.Replace("'", "''") & "' " & _
                                             " and EVP_MainEvolution.mev_evl = " & rm("mev_evl") & _
                                             "  and EVP_DetailEvolution.dev_point is not null group by EVP_DetailEvolution.dev_pointsum"
                                Try
                                    ds_table.Tables("rowSumpoint").Clear()
                                Catch Xp As Exception

                                End Try
                                Try
                                    sumrowpoint = 0
                                    sumrowpointt = 0
                                    da.GetDataset(ds_table, sql, "rowSumpoint", False)
                                    For Each rm2 As DataRow In ds_table.Tables("rowSumpoint").Rows
                                        sumrowpoint = rm2("ss") + sumrowpoint
                                        sumrowpointt = rm2("tt") + sumrowpointt
                                    Next

                                    range.Cells(i, row + 1).value = sumrowpointt

                                Catch Kp As Exception

                                End Try
                                range.Cells(i, row + 1).value = sumrowpointt
                            End If

                            ' Columns arr2(3) to arr2(8) copy fields of the record as they are,
                            ' under the headers for set code, strengths, next evaluation topics,
                            ' competency, KPI and remark.
                            If arr2(3) = row Then

                                range.Cells(i, row + 1).value = rm("Set_code")
                            End If
                            If arr2(4) = row Then

                                range.Cells(i, row + 1).value = rm("Strengthsmemo")
                            End If
                            If arr2(5) = row Then

                                range.Cells(i, row + 1).value = rm("Nexttimememo")
                            End If
                            If arr2(6) = row Then

                                range.Cells(i, row + 1).value = rm("Competencymemo")
                            End If
                            If arr2(7) = row Then

                                range.Cells(i, row + 1).value = rm("Kpimemo")
                            End If
                            If arr2(8) = row Then

                                range.Cells(i, row + 1).value = rm("mev_remark")
                            End If
                            ' mev_evl is a PersonID. A DBNull evaluator skips the lookup and
                            ' leaves the evaluator code cell empty.
                            If arr2(9) = row AndAlso Not IsDBNull(rm("mev_evl")) Then
                                sql = " SELECT   personcode    as  t FROM   pnt_person  where personid  = " & rm("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch ex As Exception

                                End Try
                                da.GetDataset(ds_table, sql, "EVL", False)
                                ' If no person has that id, the cell stays empty. The evaluator
                                ' code is padded the same way as the employee code.
                                If ds_table.Tables("EVL").Rows.Count <> 0 Then range.Cells(i, row + 1).value = "'" & ds_table.Tables("EVL").Rows(0)("T").Trim.PadLeft(CInt(TextBox8.Text), "0")
                            End If
                            If arr2(10) = row AndAlso Not IsDBNull(rm("mev_evl")) Then
                                ' Evaluator name from the same lookup pattern, with three spaces
                                ' between first and last name, unlike the two used for the
                                ' employee name.
                                sql = " SELECT fnamet +'   '+   lnamet   as  t FROM   pnt_person  where personid  = " & rm("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch ex As Exception

                                End Try
                                da.GetDataset(ds_table, sql, "EVL", False)
                                If ds_table.Tables("EVL").Rows.Count <> 0 Then range.Cells(i, row + 1).value = ds_table.Tables("EVL").Rows(0)("T")

                            End If

                        Else

                            ' Score and memo for one topic of this record, matched on person, set
                            ' code, evaluator and the topic code arrRate(clsno).
                            sql = "SELECT   distinct  EVP_DetailEvolution.dev_point, EVP_DetailEvolution.dev_memo " & _
                                        "    FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
                                        "EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
                                        "     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
                                        "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
                                        "     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
                                        "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                                        "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
                                        "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
                                        "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
                                        "     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID" & _
                                        "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID" & _
                                        "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
                                        "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
                                        "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
                                        "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id  " & _
                                        "       where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   " & _
                                        "and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & rm("personcode").ToString.Replace("'", "''") & "' " & _
                                        " and EVM_SetEvolution.set_CODE = '" & rm("set_code").ToString.Replace("'", "''") & "' and  EVM_EvolutionHeader.hev_code =      '" & Replace(arrRate(clsno), "'", "''") & "' and EVP_MainEvolution.mev_evl = " & rm("mev_evl") & ""
                            Try
                                ds_table.Tables("rowHEV").Clear()
                            Catch ex As Exception

                            End Try
                            da.GetDataset(ds_table, sql, "rowHEV", False)
                            ' Only the first returned row is used. The memo goes into the next
                            ' column by briefly raising row, which is restored because row drives
                            ' the column advance after the pass. With no match, both cells are set
                            ' to empty.
                            If ds_table.Tables("rowHEV").Rows.Count <> 0 Then

                                range.Cells(i, row + 1).value = ds_table.Tables("rowHEV").Rows(0)("dev_point")
                                Dim ii As Integer
                                ii = row
                                row = row + 1
                                range.Cells(i, row + 1).value = ds_table.Tables("rowHEV").Rows(0)("dev_memo")
                                row = ii
                            Else


                                range.Cells(i, row + 1).value = ""
                                Dim ii As Integer
                                ii = row
                                row = row + 1
                                range.Cells(i, row + 1).value = ""
                                row = ii
                            End If

                        End If

                    End If

                    ' Each record moves to the next sheet row; i is reset after the loop, so the
                    ' next column starts again at row 3.
                    i = i + 1

                Next
                Try
                    ' Compares codes, not indexes. The pass that wrote the last topic sets j to
                    ' the first trailing column and arr2 to the next 11 indexes. Once the topics
                    ' are done, clsno soon runs past the array and throws here; every path sets i
                    ' back to 2. With no topics j is set on the first pass, so the trailing
                    ' columns start at column 2.
                    If (NCol = 0 AndAlso row = 0) OrElse (row >= 2 AndAlso arrRate(clsno) = arrRate(NCol - 1)) Then

                        ' Trace with 3 codes: the pass at column 6 writes topic C, so j = 8 and
                        ' arr2 runs from 8 to 18. These are the same columns whose headers i0 0 to
                        ' 10 filled, so each trailing value sits under its header.
                        j = row + 2
                        arr2(0) = j
                        arr2(1) = arr2(0) + 1
                        arr2(2) = arr2(1) + 1
                        arr2(3) = arr2(2) + 1
                        arr2(4) = arr2(3) + 1
                        arr2(5) = arr2(4) + 1
                        arr2(6) = arr2(5) + 1
                        arr2(7) = arr2(6) + 1
                        arr2(8) = arr2(7) + 1
                        arr2(9) = arr2(8) + 1
                        arr2(10) = arr2(9) + 1
                        i = 2
                    Else

                        i = 2
                    End If
                Catch ex As Exception
                    i = 2

                End Try


                ' The column advance: columns 0 and 1 move by one, and topic passes move by two
                ' (2, 4, 6, 8 with 3 codes). In the trailing area each pass moves by one and
                ' carries j along, so j equals row holds until row passes lcol.
                clsno = clsno + 1
                If row >= 2 Then
                    If j = row Then
                        row = row + 1
                        j = row
                        If row > lcol Then

                            Exit For

                        End If
                    Else
                        row = row + 2

                    End If
                Else
                    row = row + 1
                End If


            Next col
            Try
                ' Showing Excel is attempted in its own Try, so a failure to display does not
                ' reach the outer Catch and its cleanup.
                oExcel.Visible = True
            Catch Hg As Exception

            End Try
            ' Reached only when nothing escaped the export; the Catch below leaves the progress
            ' bar as it is.
            XtraProgressBar1.Visible = False
        Catch ex As Exception
            ' Any exception in the export lands here, and the unseen Excel instance is closed
            ' without saving.
            MsgBox(Err.Description)
            frmImportAllowExp.QuitUnsaved(oExcel)
        End Try

        ' Runs after either outcome, hiding the group that every column pass made visible.
        GroupBox4.Visible = False
    End Sub

End Class
