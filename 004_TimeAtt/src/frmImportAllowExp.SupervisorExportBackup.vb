' Exports the results of one evaluation set to a new Excel sheet, with one row per evaluated
' employee. The set is the one flagged returnboss = 1 and not closed, filtered by the selected
' month, year and document number. ExportExcelBossbk first finds that set and counts its distinct
' header codes to size the sheet. It then writes the row 2 captions: employee code, name, a score
' and remark pair for each header code, and nine summary columns. The grid is filled one column at
' a time: each outer pass walks every employee row and writes one column or a score/memo pair. On
' success Excel is shown with the unsaved workbook; on any error Excel is quit without saving.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic
Imports Prilano
Imports TimeAtt.ModulClass
Imports Janus.Windows.GridEX
Imports TimeAtt.clsUpdatePerid

Partial Public Class frmImportAllowExp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs ccmMonth, cmbYear, Txtno and a numeric TextBox8 to be set, and ds_table must already
    ''' hold an Export table. Any exception inside the outer Try, including a bad TextBox8 value,
    ''' ends up in the message-and-quit path.
    ''' </summary>
    Public Sub ExportExcelBossbk()
        Dim objExcel = New Excel.Application()
        Dim daExport = New Mydata(ModulClass.adoConn, "", "")
        Dim dsExport As New DataSet
        ' vincel(0) holds the number of progress steps and vincel(1) the steps taken so far; their
        ' ratio drives the progress bar.
        Dim vincel() As Long = New Long(2) {}
        ' Holds the 0-based column indexes of the nine trailing summary columns. They stay zero
        ' until the pass that writes the last header code fills them with consecutive values.
        Dim grouppoint() As Long = New Long(8) {}
        Try
            Dim num As Integer

            Dim num2 As Integer
            Dim colmax As Integer
            Dim colcount As Integer

            ' ireset starts at 0, so the ireset = mid test fails for every score column and only
            ' matches after the summary block start has been assigned.
            Dim ireset As Integer
            Dim j As Integer
            Dim row As Integer
            Dim col As Integer



            ' Looks up the open evaluation set whose id filters every later query.
            sql = "select * from EVM_SetEvolution where     returnboss = 1   and  chk_close is null"
            Try
                ' On the first run the table may not exist yet, so Tables(...) returns Nothing and
                ' the Clear error is swallowed; later runs empty the old rows before reloading.
                ds.Tables("setevareturnboss").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "setevareturnboss", False)
            ' If no open set exists, Rows(0) throws and the outer Catch reports it and quits
            ' Excel. If several sets match, the first row returned wins.
            Dim setreturn As Integer = CInt(ds.Tables("setevareturnboss").Rows(0).Item("set_id"))


            Dim xlWB As Excel.Workbook            'visual basic work book
            Dim xlWS As Excel.Worksheet
            xlWB = objExcel.Workbooks.Add                    'Create a new workbook
            xlWS = xlWB.Worksheets("sheet1")


            Dim xlRg As Excel.Range
            num = ds_table.Tables("Export").Rows.Count
            ' Cells(r, c) on this range counts from A1, so the indexes used below are the sheet's
            ' own row and column numbers.
            xlRg = xlWS.Range("A1", "Z" & CStr(System.Math.Max(num, 1)))
            num = 0
            ' num2 is the sheet row cursor. Row 2 holds the captions, so each data pass starts by
            ' stepping it to row 3.
            num2 = 2

            col = 1
            vincel(0) = 0
            vincel(1) = 0
            vincel(2) = 0
            vincel(0) = ds_table.Tables("Export").Rows.Count

            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0
            Dim pointsum As Integer = 0

            ' Counts distinct header codes for the set. The LEFT JOINs can produce a null code,
            ' which this query also counts; it is used only for the sheet width.
            sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code  " & _
"FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"       EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
"       EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"       PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where " & _
"EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & " " & _
"  and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' " & _
 " and EVP_MainEvolution.set_id = " & setreturn & "    order by  EVM_EvolutionHeader.hev_code"
            Try
                ds_table.Tables("Maxcol").Clear()
            Catch ex As Exception

            End Try

            da.GetDataset(ds_table, sql, "Maxcol", False)
            pointsum = ds_table.Tables("Maxcol").Rows.Count  'จำนวนหัวข้อ




            ' Each header code takes two columns (score and remark), plus 2 leading and 9 trailing
            ' columns. Example: 3 codes give 3*2+11 = 17 columns, A through Q. If a null code is
            ' also counted, the width grows by 2 and the extra passes write nothing.
            pointsum = (pointsum * 2) + 11

            colmax = pointsum
            ' The progress denominator becomes the column count, because the fill loop below
            ' advances per column, not per row.
            vincel(0) = colmax


            ' Same query without null codes. It gives the header codes in hev_code order, which
            ' fixes the left-to-right order of the score columns.
            sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code  " & _
"FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"       EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
"       EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"       PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where " & _
"EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & " " & _
"  and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and EVM_EvolutionHeader.hev_code is not null  " & _
" and EVP_MainEvolution.set_id = " & setreturn & "   order by  EVM_EvolutionHeader.hev_code"
            Try
                ds_table.Tables("col").Clear()
            Catch ex As Exception

            End Try

            da.GetDataset(ds_table, sql, "col", False)
            colcount = CInt(ds_table.Tables("col").Rows.Count())

            ' The upper bound equals the code count, so the array has one slot more than there are
            ' codes. That extra slot stays Nothing, and reading it at isum = count does not go out
            ' of range.
            Dim arrsum(CInt(ds_table.Tables("col").Rows.Count())) As String
            Dim isum As Integer = 0

            Dim rehead As Boolean = False

            j = 0

            ' Row 1 column A gets the heading text; the column captions go on row 2.
            xlRg.Cells(1, 1).value = StrToHeadFile

            ' Caption loop over 0-based column positions. With codes A, B, C it writes: code,
            ' name, A, remark, B, remark, C, remark, then the nine summary captions in columns 9
            ' to 17.
            For row = 0 To colmax - 1

                If row = 0 Then
                    xlRg.Cells(2, row + 1).value = "รหัสพนักงานที่ถูกประเมิน"
                End If
                If row = 1 Then
                    xlRg.Cells(2, row + 1).value = "ชื่อ-นามสกุล"
                End If

                If row = 2 Then

                    For Each drm As DataRow In ds_table.Tables("col").Rows
                        arrsum(isum) = CStr(drm("hev_code"))
                        isum = isum + 1
                    Next

                    ' The first code is placed here, so isum restarts at 1 and rehead False makes
                    ' the next column a remark column.
                    xlRg.Cells(2, row + 1).value = (arrsum(0))
                    isum = 1
                    rehead = False
                End If

                If row > 2 Then

                    ' Alternates remark caption and next code until every code is placed. On the
                    ' step where isum equals the count, it reads the empty extra slot.
                    If (isum <= CInt(ds_table.Tables("col").Rows.Count())) Then
                        If rehead = False Then
                            xlRg.Cells(2, (row + 1)).value = "หมายเหตุ"
                            rehead = True
                        Else
                            xlRg.Cells(2, (row + 1)).value = (arrsum(isum))
                            isum = isum + 1
                            rehead = False
                        End If

                    End If


                End If

                ' This becomes true in the same pass that read the extra slot. The j = 0 caption
                ' therefore overwrites that empty cell, and j then walks the nine summary
                ' captions.
                If isum > CInt(ds_table.Tables("col").Rows.Count()) Then


                    If j = 0 Then
                        xlRg.Cells(2, row + 1).value = "รหัสเอกสารการประเมิน"
                    End If

                    If j = 1 Then
                        xlRg.Cells(2, row + 1).value = "คะแนนได้รวม"
                    End If

                    If j = 2 Then
                        xlRg.Cells(2, row + 1).value = "คะแนนเต็มรวม"
                    End If
                    If j = 3 Then

                        ' The checkbox changes only the caption. The data pass always writes
                        ' Set_code into this column.
                        If CheckBox3.Checked = True Then
                            xlRg.Cells(2, row + 1).value = "ข้อเสนอแนะเพิ่มเติม"
                        Else
                            xlRg.Cells(2, row + 1).value = "รหัสแบบฟอร์ม"
                        End If

                    End If
                    If j = 4 Then
                        xlRg.Cells(2, row + 1).value = "จุดแข็งของผู้ถูกประเมิน"
                    End If

                    If j = 5 Then
                        xlRg.Cells(2, row + 1).value = "เรื่องที่จะประเมินผลงานในครั้งต่อไป"
                    End If

                    If j = 6 Then
                        xlRg.Cells(2, row + 1).value = "ข้อที่ต้องปรับปรุงในส่วน Competency"

                    End If

                    If j = 7 Then
                        xlRg.Cells(2, row + 1).value = "ข้อที่ต้องปรับปรุงในส่วน KPI"
                    End If
                    If j = 8 Then
                        xlRg.Cells(2, row + 1).value = "ความคิดเห็นของผู้ประเมินหรือหมายเหตุ"
                    End If

                    j = j + 1

                End If

            Next


            ' One row per evaluated person and evaluator. DISTINCT collapses the duplicates that
            ' the joins to detail and leave rows create. The Personcode order fixes the row order,
            ' and every column pass writes over the same row sequence from row 3 down.
            sql = "SELECT   distinct   EVP_MainEvolution.mev_remark, EVP_MainEvolution.Kpimemo,EVP_MainEvolution.Competencymemo,EVP_MainEvolution.Nexttimememo,EVP_MainEvolution.Strengthsmemo,  " & _
"PNT_Person.PersonID , EVM_SetEvolution.set_CODE, " & _
" PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl ," & _
"EVP_MainEvolution.mev_code,EVP_MainEvolution.mev_totalpoint " & _
"FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"       EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
"       EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"       PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where " & _
"EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & " " & _
"  and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "'  and EVP_MainEvolution.set_id = " & setreturn & _
"   order by PNT_Person.Personcode"

            Try
                ds_table.Tables("row").Clear()
            Catch ex As Exception

            End Try

            da.GetDataset(ds_table, sql, "row", False)


            ' mid is the 0-based column being filled by the current pass. gharn indexes arrsum for
            ' the header code of that column.
            Dim mid As Integer = 0
            Dim gharn As Integer = 0

            ' Runs at most pointsum passes. mid may advance by 2 per pass and the loop exits early
            ' once mid passes pointsum, so the pass count is not the column count.
            For row = 1 To pointsum

                ' Lets the form repaint the progress bar during the long run of per-row queries.
                Application.DoEvents()
                vincel(1) = vincel(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then

                    ' Example: on step 4 of 17, Int(4/17*100) gives 23.
                    XtraProgressBar1.BarValue = Int(vincel(1) / vincel(0) * 100)
                    XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "
                    XtraProgressBar1.BarPerformStep(False)
                End If


                col = 1
                ' Moves from the caption row to the first data row, row 3.
                num2 = num2 + 1
                For Each drw As DataRow In ds_table.Tables("row").Rows

                    If mid = 0 Then
                        ' The leading apostrophe makes Excel store text, so the zero padding
                        ' survives. Example: "123" padded to width 6 becomes "000123".
                        xlRg.Cells(num2, mid + 1).value = "'" & CStr((drw("Personcode")).Trim.PadLeft(CInt(TextBox8.Text), "0"))
                    End If
                    If mid = 1 Then
                        xlRg.Cells(num2, mid + 1).value = (drw("fl"))
                    End If

                    If mid >= 2 Then
                        If mid = 2 Then
                            ' gharn was already raised once each for the code and name passes, so
                            ' it is set back to 0 when the first score column starts.
                            gharn = 0

                        End If
                        ' True only inside the summary block, where ireset follows mid. Before
                        ' that, every mid >= 2 pass is a score/memo pair.
                        If ireset = mid Then

                            If grouppoint(0) = mid Then
                                xlRg.Cells(num2, mid + 1).value = (drw("mev_code"))
                            End If
                            If grouppoint(1) = mid Then

                                ' The GROUP BY on the summed column returns one subtotal per
                                ' distinct point value, and the loop adds those subtotals.
                                ' Example: points 2, 2 and 3 give rows 4 and 3, so the total is 7.
                                ' Null subtotals are skipped.
                                sql = "SELECT    sum(EVP_DetailEvolution.dev_pointsum) as ss     FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"       EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
"       EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"       PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where " & _
"EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & " " & _
"  and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & drw("personcode").ToString().Replace("'", "''") & "' " & _
" and EVM_SetEvolution.set_CODE = '" & drw("set_code").ToString().Replace("'", "''") & "' " & _
" and EVP_MainEvolution.mev_evl = " & drw("mev_evl") & " group by EVP_DetailEvolution.dev_pointsum"

                                Try


                                    ds_table.Tables("rowSumpoint").Clear()
                                Catch ex As Exception

                                End Try
                                da.GetDataset(ds_table, sql, "rowSumpoint", False)
                                Dim sums As Double = 0
                                For Each drwSumpoint As DataRow In ds_table.Tables("rowSumpoint").Rows
                                    If Not IsDBNull(drwSumpoint("ss")) Then sums = drwSumpoint("ss") + sums
                                Next

                                xlRg.Cells(num2, mid + 1).value = sums
                            End If
                            If grouppoint(2) = mid Then
                                xlRg.Cells(num2, mid + 1).value = (drw("mev_totalpoint"))
                            End If

                            If grouppoint(3) = mid Then
                                xlRg.Cells(num2, mid + 1).value = (drw("Set_code"))

                            End If

                            If grouppoint(4) = mid Then
                                xlRg.Cells(num2, mid + 1).value = (drw("Strengthsmemo"))

                            End If

                            If grouppoint(5) = mid Then
                                xlRg.Cells(num2, mid + 1).value = (drw("Nexttimememo"))

                            End If
                            If grouppoint(6) = mid Then
                                xlRg.Cells(num2, mid + 1).value = (drw("Competencymemo"))
                            End If
                            If grouppoint(7) = mid Then

                                xlRg.Cells(num2, mid + 1).value = (drw("Kpimemo"))
                            End If

                            If grouppoint(8) = mid Then
                                xlRg.Cells(num2, mid + 1).value = (drw("mev_remark"))

                            End If

                        Else

                            ' Fetches the score and memo for this person, set, evaluator and the
                            ' current header code. Only the first returned row is used.
                            sql = "SELECT   distinct  EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo     FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"       EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
"       EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"       PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where " & _
"EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & " " & _
"  and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & drw("personcode").ToString().Replace("'", "''") & "' " & _
" and EVM_SetEvolution.set_CODE = '" & drw("set_code").ToString().Replace("'", "''") & "' and  EVM_EvolutionHeader.hev_code =      '" & arrsum(gharn) & "'" & _
" and EVP_MainEvolution.mev_evl = " & drw("mev_evl") & ""

                            Try

                                ds_table.Tables("rowHEV").Clear()
                            Catch ex As Exception

                            End Try
                            da.GetDataset(ds_table, sql, "rowHEV", False)
                            If ds_table.Tables("rowHEV").Rows.Count <> 0 Then

                                xlRg.Cells(num2, mid + 1).value = (ds_table.Tables("rowHEV").Rows(0).Item("dev_pointsum"))
                                ' mid is saved and restored so the memo can go one column to the
                                ' right without moving the cursor. The pass-end step later adds 2
                                ' to cover both columns.
                                Dim reco As Integer = mid
                                mid = mid + 1
                                xlRg.Cells(num2, mid + 1).value = (ds_table.Tables("rowHEV").Rows(0).Item("dev_memo"))
                                mid = reco
                            Else

                                ' Without a detail row, both cells of the pair are written blank,
                                ' so the pair is still filled.
                                xlRg.Cells(num2, mid + 1).value = ""
                                Dim reco As Integer = mid
                                mid = mid + 1
                                xlRg.Cells(num2, mid + 1).value = ""
                                mid = reco
                            End If


                        End If

                    End If
                    ' Each evaluation row gets its own sheet row under the same column.
                    num2 = num2 + 1


                Next

                Try
                    ' The codes are distinct, so this matches only on the last code; the summary
                    ' block then starts right after its memo column. Once gharn passes the array
                    ' end, the IndexOutOfRange is caught here and num2 is still reset.
                    If (arrsum(gharn) = arrsum(colcount - 1)) Then
                        ireset = mid + 2
                        grouppoint(0) = ireset
                        grouppoint(1) = grouppoint(0) + 1
                        grouppoint(2) = grouppoint(1) + 1
                        grouppoint(3) = grouppoint(2) + 1
                        grouppoint(4) = grouppoint(3) + 1
                        grouppoint(5) = grouppoint(4) + 1
                        grouppoint(6) = grouppoint(5) + 1
                        grouppoint(7) = grouppoint(6) + 1
                        grouppoint(8) = grouppoint(7) + 1
                        ' Puts the cursor back so the next column pass writes from row 3 again.
                        num2 = 2
                    Else
                        num2 = 2
                    End If

                Catch ex As Exception
                    num2 = 2
                End Try


                ' After the third score pair the check above fails until gharn runs past the array
                ' and the error is caught.
                gharn = gharn + 1
                If mid >= 2 Then

                    ' Code and name columns step by 1, and score/memo pairs step by 2. In the
                    ' summary block ireset follows mid by 1 per pass. Example with 3 codes: mid
                    ' goes 0, 1, 2, 4, 6, then 8 through 16.
                    If ireset = mid Then
                        mid = mid + 1
                        ireset = mid
                        ' Ends the fill once mid passes the computed width. Remaining passes would
                        ' find no grouppoint match.
                        If mid > pointsum Then
                            Exit For
                        End If
                    Else
                        mid = mid + 2
                    End If

                Else
                    mid = mid + 1
                End If

            Next

            Try

                ' The workbook is shown unsaved and left open for the user. An error here is
                ' ignored so the cleanup lines still run.
                objExcel.Visible = True
            Catch ex As Exception

            End Try


            XtraProgressBar1.Visible = False

        Catch ex As Exception
            ' Any failure shows the message and quits Excel without saving, so no half-filled
            ' workbook is left open.
            MsgBox(Err.Description)
            QuitUnsaved(objExcel)
        End Try
        ' Runs on both the success and the error path.
        GroupBox4.Visible = False
    End Sub

End Class
