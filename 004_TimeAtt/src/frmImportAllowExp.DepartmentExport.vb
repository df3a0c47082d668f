' Exports one evaluation round to a new Excel sheet, one sheet row per evaluation record, and
' shows the sheet when it is done. The round is picked by the form's month, year and
' document-number fields. ExportExceldepar first collects the ids of the qualifying evaluation
' sets, then reads the distinct header codes to size and title the columns, then loads the records
' ordered by person code. The sheet is filled column by column: each pass of the main loop walks
' every record and writes one column, running further queries per cell for departments, scores,
' memos and evaluator details. The form-level tables in ds and ds_table are cleared and refilled
' on every run, and SqlTextLiteral escapes the text values placed into those queries.
Imports System.Data.SqlClient
Imports Microsoft
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Janus.Windows.GridEX

Partial Public Class frmImportAllowExp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in three stages that share local state. allG limits every later query to the
    ''' qualifying sets. colNumkey and MaxCol fix the column layout. The main loop then uses row as
    ''' the zero-based column index, istart as the sheet row, and n together with inrowl to find the
    ''' seven trailing columns. Any exception that reaches the outer Catch shows its message and
    ''' passes the Excel instance to QuitUnsaved. GroupBox4 is hidden on both paths.
    ''' </summary>
    Sub ExportExceldepar()
        Dim n, col, row As Integer
        Dim mydata As Mydata
        Dim ds2 As DataSet
        ' Excel is started here, outside the Try, so the error path below has an instance to pass
        ' to QuitUnsaved.
        Dim objexcel As New Microsoft.Office.Interop.Excel.Application
        Dim TotalCountAll As Integer = 0
        ' inrowr(0) ends up holding the column count and inrowr(1) counts the columns written so
        ' far; together they drive the progress percentage.
        Dim inrowr() As Int64 = New Int64(2) {}
        ' inrowl holds the zero-based column indexes of the seven trailing columns, from document
        ' code to evaluator name. They stay 0 until the last header code's pair is written, and
        ' the n = row test keeps them from being read before then.
        Dim inrowl() As Int64 = New Int64(6) {}
        mydata = New Mydata(adoConn)
        ds2 = New DataSet
        Dim str As String
        Dim usegroup1 As String
        Dim allG As String
        '====GET SET ID ============
        Try
            ' A set takes part only if set_unup is not 1 and it is flagged for at least one of the
            ' monthly, six-month or three-month cycles.
            sql = "select * from EVM_SetEvolution where    set_unup <> 1 and ( everMonth = 1 or Month6_ = 1 or Month3_ = 1) and set_id is not null "
            Try
                ' Tables(name) gives Nothing when the table was never filled, so Clear throws on
                ' the first run; the empty Catch lets the fill below create the table instead.
                ' Every fill in this method is preceded by the same pattern.
                ds.Tables("setevareturnboss").Clear()
            Catch ex As Exception

            End Try
            da.GetDataset(ds, sql, "setevareturnboss", False)
            str = ""
            usegroup1 = ""
            allG = ""
            Dim c5 As Integer = 1
            ' Joins the set ids with commas and leaves the comma off the last one by comparing the
            ' counter c5 with the row count, so ids 4, 7 and 9 give "4,7,9".
            For Each row1 As DataRow In ds.Tables("setevareturnboss").Rows
                str = ""
                If c5 = ds.Tables("setevareturnboss").Rows.Count Then
                    str = "" & row1.Item("set_id") & ""
                    allG = allG & str
                Else
                    str = "" & row1.Item("set_id") & "" & ","
                    allG = allG & str
                End If
                c5 = c5 + 1
            Next
            ' With no qualifying set the list becomes NULL, so the IN (NULL) filters below stay
            ' valid SQL and match no rows; the sheet then gets only captions.
            If allG = "" Then allG = "NULL"
            '=============================

            Dim wBook As Microsoft.Office.Interop.Excel.Workbook
            Dim wSheet As Microsoft.Office.Interop.Excel.Worksheet
            wBook = objexcel.Workbooks.Add
            wSheet = wBook.Worksheets("sheet1")
            TotalCountAll = ds_table.Tables("Export").Rows.Count
            ' Cells is indexed from hRange's top-left cell A1, so Cells(r, c) means sheet row r,
            ' column c. Excel allows Cells to reach outside the A to Z block, so the range size
            ' does not limit the output. Max(…, 1) keeps the address valid when Export is empty.
            Dim hRange As Microsoft.Office.Interop.Excel.Range = wSheet.Range("A1", "Z" & System.Math.Max(TotalCountAll, 1))
            Dim TotalCount1 As Integer = 0
            Dim istart As Integer = 2
            Dim MaxCol As Integer = 1
            inrowr(0) = 0
            inrowr(1) = 0
            inrowr(2) = 0
            ' MaxCol replaces this value below, so the progress bar counts columns, not records.
            inrowr(0) = ds_table.Tables("Export").Rows.Count
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0
            Dim jj As Integer = 0
            '=== RUN COL HEARDER =================

            sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code " & _
                 " FROM      EVP_MainEvolution EVP_MainEvolution " & _
                 " LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
                 "    LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                 "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
                 "    LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
                 "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
                 "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
                 "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
                 "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
                 "    LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID " & _
                 "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID " & _
                 "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
                 "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
                 "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
                 "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                 "        where EVP_MainEvolution.mon_id = " & Me.ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & Me.cmbYear.Value & "  " & _
                 " and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' " & _
                 " and EVP_MainEvolution.set_id in   (" & allG & ")  " & _
                 "  order by  EVM_EvolutionHeader.hev_code"

            Try
                ds_table.Tables("Maxcol").Clear()

            Catch ex As Exception

            End Try
            da.GetDataset(ds_table, sql, "Maxcol", False)
            Dim dsCount, maxcolAll As Integer
            dsCount = ds_table.Tables("Maxcol").Rows.Count
            ' Each header code gets a score column and a remark column. Two department columns and
            ' seven trailing columns are added, so 3 codes give 3 * 2 + 9 = 15 columns.
            maxcolAll = (dsCount * 2) + 9
            MaxCol = maxcolAll
            inrowr(0) = MaxCol
            '====================RUN COL HEARDER===============

            sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code " & _
                  " FROM      EVP_MainEvolution EVP_MainEvolution " & _
                  " LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
                  "    LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                  "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
                  "    LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
                  "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
                  "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
                  "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
                  "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
                  "    LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID " & _
                  "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID " & _
                  "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
                  "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
                  "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
                  "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                  "        where EVP_MainEvolution.mon_id = " & Me.ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & Me.cmbYear.Value & "  " & _
                  " and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and EVM_EvolutionHeader.hev_code is not null  " & _
                  " and EVP_MainEvolution.set_id  in   (" & allG & ")  " & _
                  "   order by  EVM_EvolutionHeader.hev_code"

            Try
                ds_table.Tables("col").Clear()
            Catch ex As Exception

            End Try
            da.GetDataset(ds_table, sql, "col", False)
            ' jcol is used after each pass to find out whether the last code's pair has just been
            ' written.
            Dim jcol As Integer = Convert.ToInt32(ds_table.Tables("col").Rows.Count)
            ' The upper bound equals the code count, which leaves one spare element after the last
            ' code. The header loop writes that spare slot once, and a trailing caption then
            ' overwrites its cell.
            Dim colNumkey(Convert.ToInt32(ds_table.Tables("col").Rows.Count)) As String
            Dim checkFocus As Boolean
            '=====================================================
            Dim indexH As Integer = 0
            n = 0
            ' Row 1 holds the report title in A1, row 2 holds the column captions, and records
            ' start on row 3.
            hRange.Cells(1, 1).value = StrToHeadFile
            ' Trace with codes C0, C1 and C2. Columns 1 and 2 get the two department captions and
            ' column 3 gets C0. After that the captions alternate: remark, C1, remark, C2, remark.
            ' At column 9 indexH passes the code count, so jj 0 to 6 write the seven trailing
            ' captions into columns 9 to 15.
            For col = 0 To MaxCol - 1
                If col = 0 Then
                    ' Caption for the evaluated person's department; column 2 gets the evaluator's
                    ' department.
                    hRange.Cells(2, col + 1).value = "ฝ่ายที่รับการประเมิน"
                End If
                If col = 1 Then
                    hRange.Cells(2, col + 1).value = "ฝ่ายที่ประเมิน"
                End If
                If col = 2 Then
                    ' colNumkey is filled once, at col = 2, in the order of the col query. The
                    ' data loop later uses the same indexes to match score columns to codes.
                    For Each rowT As DataRow In ds_table.Tables("col").Rows
                        colNumkey(indexH) = rowT.Item("hev_code")
                        indexH = indexH + 1
                    Next
                    hRange.Cells(2, col + 1).value = colNumkey(0)
                    indexH = 1
                    checkFocus = False
                End If

                ' checkFocus alternates so that each code column is followed by its remark column;
                ' indexH moves on only after a code is written.
                If col > 2 Then
                    If indexH <= ds_table.Tables("col").Rows.Count Then
                        If checkFocus = False Then
                            hRange.Cells(2, col + 1).value = "หมายเหตุ"
                            checkFocus = True
                        Else
                            hRange.Cells(2, col + 1).value = colNumkey(indexH)
                            indexH = indexH + 1
                            checkFocus = False
                        End If
                    End If
                End If
                ' Once every code is placed, each further column takes the next trailing caption.
                ' At the first such column this overwrites the spare colNumkey entry written just
                ' above.
                If indexH > ds_table.Tables("col").Rows.Count Then
                    If jj = 0 Then
                        hRange.Cells(2, col + 1).value = "รหัสเอกสารการประเมิน"
                    End If
                    If jj = 1 Then
                        hRange.Cells(2, col + 1).value = "คะแนนได้รวม"
                    End If
                    If jj = 2 Then
                        hRange.Cells(2, col + 1).value = "คะแนนเต็มรวม"
                    End If
                    If jj = 3 Then
                        hRange.Cells(2, col + 1).value = "รหัสแบบฟอร์ม"
                    End If
                    If jj = 4 Then
                        hRange.Cells(2, col + 1).value = "ประเภทการประเมิน"
                    End If
                    If jj = 5 Then
                        hRange.Cells(2, col + 1).value = "รหัสผู้ประเมิน"
                    End If
                    If jj = 6 Then
                        hRange.Cells(2, col + 1).value = "ชื่อผู้ประเมิน"
                    End If
                    jj = jj + 1
                End If
            Next
            '============= LAST RUN ===============

            sql = "SELECT   distinct   EVP_MainEvolution.mev_remark, EVP_MainEvolution.Kpimemo,EVP_MainEvolution.Competencymemo,EVP_MainEvolution.Nexttimememo,EVP_MainEvolution.Strengthsmemo, " & _
             " PNT_Person.PersonID , EVM_SetEvolution.set_CODE, " & _
             " PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl ,EVP_MainEvolution.mev_code,EVP_MainEvolution.mev_totalpoint " & _
 "FROM      EVP_MainEvolution EVP_MainEvolution " & _
 "LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
 "    LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
 "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
 "    LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
 "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
 "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
 "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
 "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
 "    LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID " & _
 "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID " & _
 "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
 "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
 "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
 "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
 "        where EVP_MainEvolution.mon_id = " & Me.ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & Me.cmbYear.Value & "  " & _
 " and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' " & _
 " and EVP_MainEvolution.set_id in   (" & allG & ")  " & _
 "  order by PNT_Person.Personcode"
            Try
                ds_table.Tables("row").Clear()

            Catch ex As Exception

            End Try
            da.GetDataset(ds_table, sql, "row", False)
            ' From here on row is the zero-based column being written, not a sheet row; istart is
            ' the sheet row.
            row = 0
            indexH = 0
            ' Each pass writes one whole column for every record. row advances by 1 for single
            ' columns and by 2 after a score/memo pair, so fewer than MaxCol passes do useful
            ' work. In the trailing region the Exit For ends the loop once row passes MaxCol.
            For jRow As Integer = 1 To MaxCol
                ' Lets the form repaint the progress bar while the long run of queries and cell
                ' writes holds the UI thread.
                System.Windows.Forms.Application.DoEvents()
                inrowr(1) = inrowr(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' With 15 columns, the bar shows Int(3 / 15 * 100) = 20 after the third pass.
                    XtraProgressBar1.BarValue = Int(inrowr(1) / inrowr(0) * 100)
                    XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "
                    XtraProgressBar1.BarPerformStep()
                End If

                TotalCount1 = 1
                ' istart is 2 at the start of every pass, so each column's first record lands on
                ' sheet row 3, under the caption row.
                istart = istart + 1
                For Each c As DataRow In ds_table.Tables("row").Rows

                    ' Column A holds the evaluated person's department, with a leading apostrophe
                    ' so Excel keeps it as text. If the lookup returns no row, Rows(0) throws into
                    ' the outer Catch and the export stops.
                    If row = 0 Then
                        sql = "SELECT  PNM_Cmb1.Cmb1NameT  FROM   PNM_Cmb1 RIGHT OUTER JOIN PNT_Person ON PNM_Cmb1.Cmb1ID = PNT_Person.Cmb1ID " & _
                                  "where PNT_Person.PersonID =  '" & SqlTextLiteral(c("Personid")) & "' "
                        Try
                            ds_table.Tables("cmb1sus").Clear()

                        Catch ex As Exception

                        End Try
                        Try
                            da.GetDataset(ds_table, sql, "cmb1sus", False)
                        Catch ex As Exception

                        End Try

                        hRange.Cells(istart, row + 1).value = "'" & ds_table.Tables("cmb1sus").Rows(0)("Cmb1NameT")
                    End If
                    '=======================================================
                    If row = 1 Then
                        ' Column B holds the evaluator's (mev_evl) department. The join to
                        ' EVP_MainEvolution can repeat the person, and only the first row is used;
                        ' an empty result throws into the outer Catch as in column A.
                        sql = "SELECT     PNM_Cmb1.Cmb1NameT, PNT_Person.PersonID " & _
                       "FROM         PNM_Cmb1 RIGHT OUTER JOIN " & _
                       "                      PNT_Person ON PNM_Cmb1.Cmb1ID = PNT_Person.Cmb1ID LEFT OUTER JOIN " & _
                       "                      EVP_MainEvolution ON PNT_Person.PersonID = EVP_MainEvolution.mev_evl " & _
                       "where PNT_Person.PersonID =  '" & SqlTextLiteral(c("Mev_evl")) & "' "
                        Try
                            ds_table.Tables("cmb1sus").Clear()

                        Catch ex As Exception

                        End Try
                        Try
                            da.GetDataset(ds_table, sql, "cmb1sus", False)
                        Catch ex As Exception

                        End Try

                        hRange.Cells(istart, row + 1).value = ds_table.Tables("cmb1sus").Rows(0)("Cmb1NameT")
                    End If

                    If row >= 2 Then
                        ' The two department passes have already advanced indexH, so it is set
                        ' back to the first header code when the first score column starts.
                        If row = 2 Then indexH = 0
                        ' n equals row only after the last score/memo pair has been written (see
                        ' below). This branch fills the trailing columns and the Else fills
                        ' score/memo pairs.
                        If n = row Then
                            If inrowl(0) = row Then
                                ' Evaluation document code, under the first trailing caption.
                                hRange.Cells(istart, row + 1).value = c("mev_code")
                            End If
                            If inrowl(1) = row Then
                                ' Total dev_pointsum for this person, set and evaluator. The query
                                ' groups by dev_pointsum, so it returns one sum per distinct point
                                ' value. The loop adds those sums back into a single total and
                                ' skips a NULL group. Any failure leaves the cell empty.
                                sql = "SELECT      sum(EVP_DetailEvolution.dev_pointsum) as ss " & _
                "    FROM      EVP_MainEvolution EVP_MainEvolution " & _
                "    LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
                "        LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                "        LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
                "        LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
                "        LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
                "        LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
                "        LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
                "        LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
                "        LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID " & _
                "        LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID " & _
                "        LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
                "        LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
                "        LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
                "        LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                "            where EVP_MainEvolution.mon_id = " & Me.ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & Me.cmbYear.Value & "  " & _
                "        and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & SqlTextLiteral(c("personcode")) & "'  " & _
                "        and EVM_SetEvolution.set_CODE = '" & SqlTextLiteral(c("set_code")) & "'   and EVP_MainEvolution.mev_evl = " & c("mev_evl") & " group by EVP_DetailEvolution.dev_pointsum"

                                Try
                                    ds_table.Tables("rowSumpoint").Clear()

                                Catch ex As Exception

                                End Try
                                Try
                                    da.GetDataset(ds_table, sql, "rowSumpoint", False)
                                    Dim ii As Double = 0
                                    For Each rowSumpoint As DataRow In ds_table.Tables("rowSumpoint").Rows
                                        If Not IsDBNull(rowSumpoint.Item("ss")) Then ii = rowSumpoint.Item("ss") + ii
                                    Next
                                    hRange.Cells(istart, row + 1).value = ii
                                Catch ex As Exception

                                End Try
                            End If
                            If inrowl(2) = row Then
                                ' Full score as stored on the evaluation record.
                                hRange.Cells(istart, row + 1).value = c("mev_totalpoint")
                            End If

                            If inrowl(3) = row Then
                                ' Set code of the record, under the form-code caption.
                                hRange.Cells(istart, row + 1).value = c("Set_code")
                            End If
                            If inrowl(4) = row Then
                                sql = "SELECT   *  FROM   EVM_SetEvolution " & _
                                "      where  set_code     ='" & SqlTextLiteral(c("set_code")) & "'                  "
                                Try
                                    ds_table.Tables("ichk36").Clear()

                                Catch ex As Exception

                                End Try
                                Try
                                    da.GetDataset(ds_table, sql, "ichk36", False)
                                Catch ex As Exception

                                End Try
                                Dim stryear As String = ""
                                ' The three flags are tested in turn and a later match overwrites
                                ' an earlier one, so a set flagged both monthly and six-monthly is
                                ' labelled a six-month evaluation. An unknown set_code leaves
                                ' ichk36 empty, and Rows(0) then throws into the outer Catch.
                                If ds_table.Tables("ichk36").Rows(0)("everMonth") = 1 Then stryear = "ประเมินแบบ 1 เดือน"
                                If ds_table.Tables("ichk36").Rows(0)("Month3_") = 1 Then stryear = "ประเมินแบบ 3 เดือน"
                                If ds_table.Tables("ichk36").Rows(0)("Month6_") = 1 Then stryear = "ประเมินแบบ 6 เดือน"
                                hRange.Cells(istart, row + 1).value = stryear
                            End If
                            ' Evaluator code; the cell is skipped for records without an
                            ' evaluator.
                            If inrowl(5) = row AndAlso Not IsDBNull(c("mev_evl")) Then
                                sql = " SELECT   personcode    as  t FROM   pnt_person " & _
                                  " where personid  = " & c("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()

                                Catch ex As Exception

                                End Try
                                da.GetDataset(ds_table, sql, "EVL", False)

                                ' Pads the evaluator code with zeros to the width in TextBox8, so
                                ' "123" with width 6 becomes "000123". A longer code is left as
                                ' is. The apostrophe keeps the leading zeros as text. Non-numeric
                                ' TextBox8 text makes CInt throw into the outer Catch. An evaluator
                                ' no person matches leaves the cell empty.
                                If ds_table.Tables("EVL").Rows.Count <> 0 Then hRange.Cells(istart, row + 1).value = "'" & ds_table.Tables("EVL").Rows(0)("T").Trim.PadLeft(CInt(TextBox8.Text), "0")
                            End If
                            ' Evaluator's first and last name; left empty when the record has no
                            ' evaluator or no person matches.
                            If inrowl(6) = row AndAlso Not IsDBNull(c("mev_evl")) Then
                                sql = " SELECT fnamet +'   '+   lnamet   as  t FROM   pnt_person " & _
                                  " where personid  = " & c("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()

                                Catch ex As Exception

                                End Try
                                da.GetDataset(ds_table, sql, "EVL", False)

                                If ds_table.Tables("EVL").Rows.Count <> 0 Then hRange.Cells(istart, row + 1).value = ds_table.Tables("EVL").Rows(0)("T")
                            End If

                        Else
                            ' Score/memo pair for header code colNumkey(indexH). The score goes
                            ' into this column and the memo into the next one. If several detail
                            ' rows match, only the first is used.
                            sql = "SELECT   distinct  EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo " & _
                          "    FROM      EVP_MainEvolution EVP_MainEvolution " & _
                          "    LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
                          "        LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                          "        LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
                          "        LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
                          "        LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
                          "        LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
                          "        LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
                          "        LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
                          "        LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID " & _
                          "        LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID " & _
                          "        LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
                          "        LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
                          "        LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
                          "        LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                          "            where EVP_MainEvolution.mon_id = " & Me.ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & Me.cmbYear.Value & "  " & _
                          "        and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & SqlTextLiteral(c("personcode")) & "'  " & _
                          "        and EVM_SetEvolution.set_CODE = '" & SqlTextLiteral(c("set_code")) & "' and  " & _
                          "        EVM_EvolutionHeader.hev_code =      '" & SqlTextLiteral(colNumkey(indexH)) & "' and EVP_MainEvolution.mev_evl = " & c("mev_evl") & ""

                            Try
                                ds_table.Tables("rowHEV").Clear()

                            Catch ex As Exception

                            End Try
                            da.GetDataset(ds_table, sql, "rowHEV", False)

                            If (ds_table.Tables("rowHEV").Rows.Count) <> 0 Then
                                hRange.Cells(istart, row + 1).value = ds_table.Tables("rowHEV").Rows(0)("dev_pointsum")
                                ' row is raised only to address the memo column and is then
                                ' restored, so the stepping logic after the record loop still sees
                                ' the score column's index.
                                Dim i8 As Integer = row
                                row = row + 1
                                hRange.Cells(istart, row + 1).value = ds_table.Tables("rowHEV").Rows(0)("dev_memo")
                                row = i8
                            Else
                                ' No matching detail leaves both cells of the pair blank.
                                hRange.Cells(istart, row + 1).value = ""
                                Dim i8 As Integer = row
                                row = row + 1
                                hRange.Cells(istart, row + 1).value = ""
                                row = i8
                            End If

                        End If

                    End If

                    ' Next record goes on the next sheet row.
                    istart = istart + 1
                Next
                Try
                    ' When this pass wrote the last code's pair, the trailing columns start just
                    ' after its memo. With the last score at index 6, n becomes 8 and inrowl holds
                    ' 8 to 14. Every branch resets istart for the next column; the Catch, reached
                    ' when an index falls outside colNumkey, only resets istart.
                    If row >= 2 AndAlso colNumkey(indexH) = colNumkey(jcol - 1) Then
                        n = row + 2
                        inrowl(0) = n
                        inrowl(1) = inrowl(0) + 1
                        inrowl(2) = inrowl(1) + 1
                        inrowl(3) = inrowl(2) + 1
                        inrowl(4) = inrowl(3) + 1
                        inrowl(5) = inrowl(4) + 1
                        inrowl(6) = inrowl(5) + 1
                        istart = 2
                    Else
                        istart = 2
                    End If
                Catch ex As Exception
                    istart = 2
                End Try

                ' indexH moves to the next header code for the next pass.
                indexH = indexH + 1
                ' Before the score columns row grows by 1. Across the pairs it grows by 2,
                ' skipping the memo column already written. In the trailing region it grows by 1
                ' and n follows it, so the trailing branch stays active. In the 3-code example the
                ' passes cover indexes 0, 1, 2, 4, 6, then 8 to 15, and Exit For ends the loop
                ' when row reaches 16.
                If row >= 2 Then
                    If n = row Then

                        row = row + 1
                        n = row
                        If row > MaxCol Then Exit For
                    Else
                        row = row + 2
                    End If
                Else
                    row = row + 1
                End If
            Next 'for
            Try
                ' Excel is shown only after every column has been written; an error while showing
                ' it is ignored.
                objexcel.Visible = True
            Catch ex As Exception

            End Try
            XtraProgressBar1.Visible = False
        Catch ex As Exception
            ' Err.Description carries the message of the exception caught here. The Excel instance
            ' started at the top is then handed to QuitUnsaved.
            MsgBox(Err.Description)
            QuitUnsaved(objexcel)
        End Try
        ' Runs after both the success path and the error path.
        GroupBox4.Visible = False
    End Sub

    ''' <summary>
    ''' Turns any value into text for a single-quoted SQL literal by doubling apostrophes, so O'Neil
    ''' becomes O''Neil; callers supply the surrounding quotes. Convert.ToString returns an empty
    ''' string for Nothing and DBNull, so such a value becomes ''.
    ''' </summary>
    Private Function SqlTextLiteral(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
End Class
