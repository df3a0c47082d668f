' Exports the evaluation results for the month, year and evaluation number chosen on the form into
' a new Excel workbook, which is left open and unsaved. Two queries on the header codes set the
' column layout, and a header row is written from them. A third query gives one record per
' evaluated person, ordered by person code. The sheet is then filled one column at a time: each
' pass walks every record and writes that column's cell, running further queries per cell for code
' scores, summed points and evaluator details. intRow (the column cursor), sRow, kn, startrow and
' ar are shared across the passes and must advance in step.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports System.Globalization
Imports Utility

Partial Public Class frmImportAllowExpBELLAVIK
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. It reads ccmMonth, cmbYear, Txtno and TextBox8 from
    ''' the form, and reuses the form-level sql, da and ds_table. The result is the visible Excel
    ''' window itself. Any failure that is not caught locally goes to the outer Catch, which closes
    ''' Excel and discards the workbook.
    ''' </summary>
    Public Sub ExportExcelstd()
        Dim xlApp As Excel.Application
        Dim xlBook As Excel.Workbook
        Dim xlSheet As Excel.Worksheet
        Dim rng As Excel.Range
        ' myMaxCol is the number of sheet columns the layout spans. myMaxRow is used only to size
        ' rng.
        Dim myMaxRow, myMaxCol, maxpoint As Integer
        ' intRow is a zero-based column cursor, not a row index: sheet column = intRow + 1. sRow
        ' is the sheet row being written. myCurCol is the number of non-null header codes.
        Dim intRow, sRow, cRow, myCurCol As Integer
        ' Holds the last error from the point-sum block, so only the first such error is shown in
        ' a message box.
        Dim sumError As String = ""
        ' Each call starts its own Excel instance. It is closed only on the failure path.
        xlApp = New Excel.ApplicationClass
        ' Excel interop calls are known to fail with a format error when the thread culture
        ' differs from Excel's language, and en-US avoids that. The previous culture is put
        ' back on this thread at the end of the method.
        Dim oldCulture As CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")
        Dim vsys As New Mydata(adoConn, "", "")
        Dim dss As New DataSet
        Dim hour As Integer
        Dim forecount, sumcol As Long
        ' startcopy(0) is the total number of passes for the progress bar, and startcopy(1) counts
        ' passes done. startcopy(2) is never read.
        Dim startcopy(2), count, mysum As Long
        ' ar(0) to ar(10) hold the intRow values of the 11 trailing columns, in the order of the
        ' trailing captions. They stay 0 until the last code column has been filled.
        Dim ar(10) As Long
        Dim sum As Integer = 0
        ' tesths and startcell save the column cursor while the memo cell beside a score is
        ' written, so it can be restored.
        Dim tesths, startcell, overcell As Integer
        ' startrow stays 0 during the code columns. Once the last code is done it equals intRow,
        ' which marks the trailing phase.
        Dim startrow As Integer
        ' exist alternates the header between a code caption and the note caption that follows it.
        Dim exist As Boolean

        Try
            xlBook = xlApp.Workbooks.Add
            xlSheet = xlBook.Worksheets("sheet1")

            myMaxRow = ds_table.Tables("Export").Rows.Count
            ' Cells on a Range are addressed from its top-left cell and may lie outside it. Every
            ' write below therefore lands relative to A1, whatever the A:Z size of the range.
            rng = xlSheet.Range("A1", "Z" & CStr(System.Math.Max(myMaxRow, 1)))

            intRow = 0
            ' Row 1 holds the title and row 2 the captions. Each pass adds 1 before its first
            ' record, so data starts at row 3.
            sRow = 2

            cRow = 1

            startcopy(0) = 0
            startcopy(1) = 0
            startcopy(2) = 0
            startcopy(0) = ds_table.Tables("Export").Rows.Count

            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0

            sumcol = 0
            Dim i As Integer


            ' Counts distinct header codes for the selection, null included. A person whose detail
            ' has no header adds one null code, which widens the layout by two columns.
            sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code  FROM      " & _
                  "EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     " & _
                  "LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     " & _
                  "LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     " & _
                  "LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     " & _
                  "LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     " & _
                  "LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     " & _
                  "LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     " & _
                  "LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     " & _
                  "LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     " & _
                  "LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     " & _
                  "LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     " & _
                  "LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     " & _
                  "LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     " & _
                  "LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         " & _
                  "where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "'    order by  EVM_EvolutionHeader.hev_code"

            ' Tables("Maxcol") returns Nothing before the table has ever been loaded. The Try
            ' absorbs the resulting exception on a first run, and later runs empty the old rows
            ' before reloading.
            Try
                ds_table.Tables("Maxcol").Clear()
            Catch er As Exception
                Debug.Print(er.Message)
            End Try

            da.GetDataset(ds_table, sql, "Maxcol", False)

            ' Number of distinct header codes returned by the query, a null code included.
            myMaxCol = ds_table.Tables("Maxcol").Rows.Count

            ' Two columns per code (score and note), plus the two identity columns, plus the 11
            ' trailing columns. Example: 3 codes give 3 * 2 + 13 = 19 columns.
            myMaxCol = (myMaxCol * 2) + 13

            myMaxCol = myMaxCol

            ' The progress bar divides by the column count, because the main loop runs one pass
            ' per column.
            startcopy(0) = myMaxCol


            ' Same as the query above but without null codes. The cl array and every later
            ' per-code query come from this ordered list, so the header columns and the data
            ' columns follow the same code order.
            sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code  FROM      " & _
                  "EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     " & _
                  "LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     " & _
                  "LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     " & _
                  "LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     " & _
                  "LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     " & _
                  "LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     " & _
                  "LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     " & _
                  "LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     " & _
                  "LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     " & _
                  "LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     " & _
                  "LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     " & _
                  "LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     " & _
                  "LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     " & _
                  "LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         " & _
                  "where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and EVM_EvolutionHeader.hev_code is not null    order by  EVM_EvolutionHeader.hev_code"

            Try
                ds_table.Tables("col").Clear()
            Catch er As Exception
                Debug.Print(er.Message)
            End Try

            da.GetDataset(ds_table, sql, "col", False)


            myCurCol = ds_table.Tables("col").Rows.Count

            ' The upper bound equals the row count, so cl has one slot more than there are codes.
            ' That last slot stays Nothing.
            Dim cl(ds_table.Tables("col").Rows.Count) As String
            Dim kn As Integer = 0
            Dim cn As Integer = 0
            rng.Cells(1, 1).value = StrToHeadFile

            ' Builds the caption row. With codes A and B the columns run: identity 1, identity 2,
            ' A, note, B, note, and then the 11 trailing captions from column 7. That totals 2 * 2
            ' + 13 = 17.
            For ii As Integer = 0 To myMaxCol - 1
                If ii = 0 Then
                    rng.Cells(2, ii + 1).value = "รหัสพนักงานที่ถูกประเมิน"
                End If
                If ii = 1 Then
                    rng.Cells(2, ii + 1).value = "ชื่อ-นามสกุล"
                End If
                If ii = 2 Then

                    ' cl is filled only here, when ii = 2, so it must run before any code caption
                    ' after column 3 and before the data passes read cl.
                    For Each wrow As DataRow In ds_table.Tables("col").Rows
                        cl(kn) = wrow("hev_code")
                        kn = kn + 1

                    Next
                    rng.Cells(2, ii + 1).value = cl(0)
                    ' cl(0) has already been written to column 3, so the next code to be written
                    ' is cl(1). exist = False makes the following column a note caption.
                    kn = 1
                    exist = False
                End If
                If ii > 2 Then
                    ' While codes remain, columns alternate between a note caption and the next
                    ' code. After the last note, the step that writes cl(count), the empty extra
                    ' slot, also moves kn past the count.
                    If kn <= ds_table.Tables("col").Rows.Count Then

                        If exist = False Then
                            rng.Cells(2, ii + 1).value = "หมายเหตุ"
                            exist = True
                        Else
                            rng.Cells(2, ii + 1).value = cl(kn)
                            kn = kn + 1
                            exist = False
                        End If
                    End If
                End If
                ' Runs first in that same column, so the empty cl(count) written there is replaced
                ' by trailing caption 0. cn then selects one caption per column; values above 10,
                ' which occur when a null code widened myMaxCol, write nothing.
                If kn > ds_table.Tables("col").Rows.Count Then
                    If cn = 0 Then
                        rng.Cells(2, ii + 1).value = "รหัสเอกสารการประเมิน"
                    End If
                    If cn = 1 Then
                        rng.Cells(2, ii + 1).value = "คะแนนได้รวม"
                    End If
                    If cn = 2 Then
                        rng.Cells(2, ii + 1).value = "คะแนนเต็มรวม"
                    End If
                    If cn = 3 Then
                        rng.Cells(2, ii + 1).value = "รหัสแบบฟอร์ม"
                    End If
                    If cn = 4 Then
                        rng.Cells(2, ii + 1).value = "จุดแข็งของผู้ถูกประเมิน"
                    End If
                    If cn = 5 Then
                        rng.Cells(2, ii + 1).value = "เรื่องที่จะประเมินผลงานในครั้งต่อไป"
                    End If
                    If cn = 6 Then
                        rng.Cells(2, ii + 1).value = "ข้อที่ต้องปรับปรุงในส่วน Competency"
                    End If
                    If cn = 7 Then
                        rng.Cells(2, ii + 1).value = "ข้อที่ต้องปรับปรุงในส่วน KPI"
                    End If
                    If cn = 8 Then
                        rng.Cells(2, ii + 1).value = "ความคิดเห็นของผู้ประเมินหรือหมายเหตุ"
                    End If
                    If cn = 9 Then
                        rng.Cells(2, ii + 1).value = "รหัสผู้ประเมิน"
                    End If
                    If cn = 10 Then
                        rng.Cells(2, ii + 1).value = "ชื่อผู้ประเมิน"
                    End If
                    cn = cn + 1
                End If

            Next

            ' One record per distinct combination of these fields, ordered by person code. Every
            ' pass walks this same table in the same order, so the cells a record gets in
            ' different columns land on the same sheet row.
            sql = "SELECT   distinct   EVP_MainEvolution.mev_remark, EVP_MainEvolution.Kpimemo,EVP_MainEvolution.Competencymemo,EVP_MainEvolution.Nexttimememo,EVP_MainEvolution.Strengthsmemo,  PNT_Person.PersonID , EVM_SetEvolution.set_CODE,  " & _
                  "PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl ,EVP_MainEvolution.mev_code,EVP_MainEvolution.mev_totalpoint FROM      " & _
                  "EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     " & _
                  "LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     " & _
                  "LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     " & _
                  "LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     " & _
                  "LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     " & _
                  "LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     " & _
                  "LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     " & _
                  "LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     " & _
                  "LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     " & _
                  "LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     " & _
                  "LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     " & _
                  "LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     " & _
                  "LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     " & _
                  "LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         " & _
                  "where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' " & _
                  "    order by PNT_Person.Personcode"

            Try
                ds_table.Tables("row").Clear()
            Catch er As Exception
                Debug.Print(er.Message)
            End Try


            da.GetDataset(ds_table, sql, "row", False)

            intRow = 0
            kn = 0

            ' III only bounds the loop. The column actually written is given by intRow, and the
            ' loop can end early through Exit For once the trailing columns are done.
            For III As Integer = 1 To myMaxCol


                ' Lets the form repaint and the progress bar update during the long run of queries
                ' and COM calls.
                System.Windows.Forms.Application.DoEvents()

                startcopy(1) = startcopy(1) + 1

                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' Percentage of passes done. Example: the 5th of 17 passes gives Int(5 / 17 *
                    ' 100) = 29. Because of the Exit For, the bar need not reach 100.
                    XtraProgressBar1.BarValue = VB.Int((startcopy(1) / startcopy(0)) * 100)
                    XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                cRow = 1
                ' Moves from the caption row (sRow reset to 2 after each pass) to row 3 for the
                ' first record.
                sRow = sRow + 1

                For Each row As DataRow In ds_table.Tables("row").Rows
                    If intRow = 0 Then
                        ' Pads the person code with zeros to the width in TextBox8; for example
                        ' "123" with width 6 gives "000123". The leading apostrophe makes Excel
                        ' store it as text, which keeps the zeros. A non-numeric TextBox8 makes
                        ' CInt throw into the outer Catch.
                        rng.Cells(sRow, intRow + 1).value = "'" & row("Personcode").Trim.PadLeft(CInt(TextBox8.Text), "0")
                    End If

                    If intRow = 1 Then
                        rng.Cells(sRow, intRow + 1).value = row("fl")
                    End If


                    ' Both the code columns and the trailing columns start at intRow 2. startrow
                    ' tells the two apart.
                    If intRow >= 2 Then
                        If intRow = 2 Then
                            ' On the first code pass kn is set back to 0 for each record. kn only
                            ' advances after a pass, so every record in one pass queries the same
                            ' code cl(kn).
                            kn = 0
                        End If
                        ' True only in the trailing phase, where startrow is kept equal to intRow.
                        ' Each ar entry then matches exactly one pass.
                        If startrow = intRow Then
                            If ar(0) = intRow Then
                                rng.Cells(sRow, intRow + 1).value = row("mev_code")
                            End If

                            If ar(1) = intRow Then
                                ' Grouping by dev_pointsum returns one partial sum per
                                ' distinct score, and the loop below adds them back into one
                                ' total. Example: scores 3, 3 and 5 give rows 6 and 5, so the
                                ' cell gets 11. Null partial sums are skipped; any other
                                ' failure in this block leaves the cell empty and is reported
                                ' once per export.
                                sql = "SELECT     sum(EVP_DetailEvolution.dev_pointsum) as ss     FROM      " & _
                                      "EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     " & _
                                      "LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     " & _
                                      "LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     " & _
                                      "LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     " & _
                                      "LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     " & _
                                      "LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     " & _
                                      "LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     " & _
                                      "LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     " & _
                                      "LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     " & _
                                      "LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     " & _
                                      "LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     " & _
                                      "LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     " & _
                                      "LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     " & _
                                      "LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         " & _
                                      "where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & row("personcode").ToString.Replace("'", "''") & "'  and EVM_SetEvolution.set_CODE = '" & row("set_code").ToString.Replace("'", "''") & "'  and EVP_MainEvolution.mev_evl = " & row("mev_evl") & " group by EVP_DetailEvolution.dev_pointsum"

                                Try
                                    ds_table.Tables("rowSumpoint").Clear()
                                Catch er As Exception
                                    Debug.Print(er.Message)
                                End Try
                                Try
                                    da.GetDataset(ds_table, sql, "rowSumpoint", False)
                                    Dim sumpoint As Double = 0
                                    If row("personcode") = "123456789" Then

                                    End If
                                    ' The total starts at 0, so a person with no matching detail
                                    ' rows gets 0 rather than an empty cell.
                                    For Each row2 As DataRow In ds_table.Tables("rowSumpoint").Rows

                                        If Not IsDBNull(row2("ss")) Then sumpoint = row2("ss") + sumpoint

                                    Next
                                    rng.Cells(sRow, intRow + 1).value = sumpoint

                                Catch ex As Exception
                                    If sumError = "" Then MsgBox(ex.Message)
                                    sumError = ex.Message
                                End Try

                            End If

                            ' The stored total for the evaluation, written as is. The column
                            ' before it holds the total computed from the details.
                            If ar(2) = intRow Then
                                rng.Cells(sRow, intRow + 1).value = row("mev_totalpoint")
                            End If


                            If ar(3) = intRow Then
                                rng.Cells(sRow, intRow + 1).value = row("Set_code")
                            End If
                            If ar(4) = intRow Then
                                rng.Cells(sRow, intRow + 1).value = row("Strengthsmemo")
                            End If

                            If ar(5) = intRow Then
                                rng.Cells(sRow, intRow + 1).value = row("Nexttimememo")
                            End If

                            If ar(6) = intRow Then
                                rng.Cells(sRow, intRow + 1).value = row("Competencymemo")
                            End If

                            If ar(7) = intRow Then
                                rng.Cells(sRow, intRow + 1).value = row("Kpimemo")
                            End If

                            If ar(8) = intRow Then
                                rng.Cells(sRow, intRow + 1).value = row("mev_remark")
                            End If


                            If ar(9) = intRow Then
                                ' Looks up the evaluator's person code by mev_evl. Rows(0) needs a
                                ' match; with none, the exception reaches the outer Catch and
                                ' Excel is closed.
                                sql = " SELECT   personcode    as  t FROM   pnt_person  where personid  = " & row("mev_evl") & ""

                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch er As Exception
                                    Debug.Print(er.Message)
                                End Try

                                da.GetDataset(ds_table, sql, "EVL", False)
                                ' Padded and prefixed like the employee code in column 1, so
                                ' leading zeros survive in Excel.
                                rng.Cells(sRow, intRow + 1).value = "'" & ds_table.Tables("EVL").Rows(0).Item("T").Trim.PadLeft(CInt(TextBox8.Text), "0")
                            End If
                            If ar(10) = intRow Then
                                ' The evaluator's name, joined with three spaces, whereas the
                                ' evaluated person's name (fl) uses two.
                                sql = " SELECT fnamet +'   '+   lnamet   as  t FROM   pnt_person  where personid  = " & row("mev_evl") & ""

                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch er As Exception
                                    Debug.Print(er.Message)
                                End Try

                                da.GetDataset(ds_table, sql, "EVL", False)
                                rng.Cells(sRow, intRow + 1).value = ds_table.Tables("EVL").Rows(0).Item("T")
                            End If


                        Else
                            ' Score and memo of the current code for this record. DISTINCT may
                            ' still return several score and memo pairs, and only the first row is
                            ' used.
                            sql = "SELECT   distinct  EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo     FROM      " & _
                                  "EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     " & _
                                  "LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     " & _
                                  "LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     " & _
                                  "LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     " & _
                                  "LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     " & _
                                  "LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     " & _
                                  "LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     " & _
                                  "LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     " & _
                                  "LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     " & _
                                  "LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     " & _
                                  "LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     " & _
                                  "LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     " & _
                                  "LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     " & _
                                  "LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         " & _
                                  "where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & row("personcode").ToString.Replace("'", "''") & "'  and EVM_SetEvolution.set_CODE = '" & row("set_code").ToString.Replace("'", "''") & "' and  EVM_EvolutionHeader.hev_code =      '" & Replace(cl(kn), "'", "''") & "' and EVP_MainEvolution.mev_evl = " & row("mev_evl") & ""
                            Try
                                ds_table.Tables("rowHEV").Clear()
                            Catch er As Exception
                                Debug.Print(er.Message)
                            End Try

                            da.GetDataset(ds_table, sql, "rowHEV", False)
                            If ds_table.Tables("rowHEV").Rows.Count <> 0 Then
                                ' Score goes in column intRow + 1 and memo in the next column.
                                ' intRow is bumped to reach the memo cell and restored afterwards,
                                ' because every later record in this pass must write to the same
                                ' two columns.
                                rng.Cells(sRow, intRow + 1).value = ds_table.Tables("rowHEV").Rows(0).Item("dev_pointsum")
                                tesths = intRow
                                intRow = intRow + 1
                                rng.Cells(sRow, intRow + 1).value = ds_table.Tables("rowHEV").Rows(0).Item("dev_memo")
                                intRow = tesths
                            Else
                                ' When there is no detail row for this code, both cells are
                                ' written as empty strings, and the cursor is restored the same
                                ' way.
                                rng.Cells(sRow, intRow + 1).value = ""
                                startcell = intRow
                                intRow = intRow + 1
                                rng.Cells(sRow, intRow + 1).value = ""
                                intRow = startcell
                            End If
                        End If
                    End If
                    ' Each record takes the next sheet row within a pass.
                    sRow = sRow + 1
                Next

                Try
                    ' When the code just filled is the last one in cl, the trailing columns start
                    ' two columns later, after its note column. Example: with codes A and B, B
                    ' fills intRow 4 and 5, so startrow = 6 and ar runs 6 to 16. Once kn passes
                    ' the end of cl the comparison throws, and the Catch only resets sRow.
                    If intRow >= 2 AndAlso cl(kn) = cl(myCurCol - 1) Then

                        startrow = intRow + 2

                        ar(0) = startrow
                        ar(1) = ar(0) + 1
                        ar(2) = ar(1) + 1
                        ar(3) = ar(2) + 1
                        ar(4) = ar(3) + 1
                        ar(5) = ar(4) + 1
                        ar(6) = ar(5) + 1
                        ar(7) = ar(6) + 1
                        ar(8) = ar(7) + 1
                        ar(9) = ar(8) + 1
                        ar(10) = ar(9) + 1
                        ' Every path resets sRow to 2, so the next pass starts again at row 3 for
                        ' the first record.
                        sRow = 2
                    Else
                        sRow = 2
                    End If
                Catch ex As Exception
                    sRow = 2

                End Try
                ' Moves to the next code. In the trailing phase kn keeps rising but is no longer
                ' read for queries.
                kn = kn + 1
                If intRow >= 2 Then
                    ' Trailing columns are one wide, so intRow and startrow advance together by 1.
                    ' Code columns are two wide (score and note), so intRow advances by 2. Columns
                    ' 0 and 1 advance by 1.
                    If startrow = intRow Then
                        intRow = intRow + 1
                        startrow = intRow

                        ' Stops once the cursor has passed the last layout column. The passes left
                        ' after the last ar column write nothing, because no ar entry matches.
                        If intRow > myMaxCol Then
                            Exit For
                        End If
                    Else
                        intRow = intRow + 2
                    End If
                Else
                    intRow = intRow + 1
                End If

            Next

            Try
                ' The workbook is shown to the user unsaved. A failure to show it is ignored.
                xlApp.Visible = True
            Catch EX As Exception

            End Try

            XtraProgressBar1.Visible = False

        Catch ex As Exception
            ' Shows the error, then quits Excel with alerts off, so the unsaved workbook is
            ' dropped without a prompt.
            MsgBox(Err.Description)
            Try
                xlApp.DisplayAlerts = False
                xlApp.Quit()
            Catch er As Exception
                Debug.Print(er.Message)
            End Try
        End Try
        ' Runs on both the success path and after the outer Catch, as does the culture restore
        ' below.
        GroupBox4.Visible = False
        System.Threading.Thread.CurrentThread.CurrentCulture = oldCulture

    End Sub


End Class
