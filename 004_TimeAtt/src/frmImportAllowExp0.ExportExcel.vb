' Builds an Excel sheet of evaluation results for the month, year and document number chosen on
' the form, then shows it to the user. Row 2 holds the headers: employee code, name, four columns
' for each distinct evaluation header code (score, note, supervisor training, self training), and
' four summary columns. The sheet is filled column by column, not row by row: each pass of the
' outer loop walks every person row from row 3 down and fills one column, or one four-column block
' for a header code, running one detail query per person per code. Rowindex holds the current
' zero-based column, Col the current header code, and Cal with MaxColIndex marks the summary
' columns that follow the last code.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Imports System.Globalization
Imports System.Threading

Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    Public Sub ExportExcel()
        Dim Ootemp As Boolean
        ' A new Excel instance starts hidden, so the user sees nothing until it is made visible
        ' after the sheet is filled.
        Dim xlapp As New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim xltempl As Microsoft.Office.Interop.Excel.Range
        Dim xlbook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlsheet As Microsoft.Office.Interop.Excel.Worksheet

        ' Switches this thread to en-US before any Excel call, so interop and number-to-text
        ' conversions don't depend on the user's regional settings. The previous culture is
        ' restored when the method ends.
        Dim oldCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("en-US")

        Dim Data As New Mydata(ModulClass.adoConn, "", "")
        Dim Row As DataRow
        Dim i As Integer

        Dim Maxcol As Integer
        ' Only index 0 is read: it is the progress denominator, the number of sheet columns.
        Dim MaxcolValue() As Long = {0, 0, 0}
        Dim n As Integer
        Dim MaxRow As Integer
        Dim Rowindex As Integer
        ' Despite its name, this is a 0/1/2 counter that picks which of the three sub-headers
        ' follows a header code; it is not a total.
        Dim TotalTrain As Double = 0

        Dim Cal As Integer
        Dim Col As Integer
        Dim CountCol As Integer
        ' Zero-based column indices of the four summary columns: document code, summed score,
        ' total point and form code. They stay 0 until the last code block is filled, and data
        ' columns start at 2, so none of them matches any column before then.
        Dim MaxColIndex() As Long = {0, 0, 0, 0}
        ' Index of the last header code in DetailCol. It is used to detect when the block just
        ' filled belongs to the last code.
        Dim tlPERSONCODE As Integer
        Try

            xlbook = xlapp.Workbooks.Add
            xlsheet = xlbook.Worksheets("sheet1")

            CountCol = ds_table.Tables("Export").Rows.Count

            ' The range starts at A1, so its Cells(1, 1) is A1, where the title goes above the
            ' header row.
            xltempl = xlsheet.Range("A" & 1, "Z" & CountCol)

            Rowindex = 0
            ' MaxRow is the sheet row being written. Row 1 holds the title and row 2 the headers;
            ' MaxRow is incremented before each pass, so data starts at row 3.
            MaxRow = 2

            Maxcol = 1  '****จำนวน column

            MaxcolValue(0) = 0
            MaxcolValue(1) = 0
            MaxcolValue(2) = 0
            MaxcolValue(0) = ds_table.Tables("Export").Rows.Count
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0

            'หัวผล
            Dim CountH As Integer = 0
            'Check หัวที่ใบประเมินมี ไม่ก็ ดึงหัวมากเกิน===================================================================
            Sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code " & _
            " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
            "       EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
            "    LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
            "       EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
            "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
            "       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
            "    LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
            "       EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
            "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
            "       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
            "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
            "       EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
            "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
            "       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
            "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
            "       EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
            "    LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
            "       PNT_Person.PositionID = PNM_Position.PositionID " & _
            "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
            "       PNT_Person.InitialID = PNM_Initial.InitialID " & _
            "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
            "       PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
            "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
            "       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
            "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
            "       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
            "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
            "       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
            "         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
            "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "'  order by  EVM_EvolutionHeader.hev_code"
            Try
                ' Clears rows left from an earlier export. On the first run the table is not yet
                ' in the DataSet, so the indexer gives Nothing, and the resulting exception is
                ' ignored.
                ds_table.Tables("Maxcol").Clear()
            Catch fr1 As Exception

            End Try
            ' This query does not drop a null hev_code, which the outer joins can produce, so a
            ' null counts here as one more code. The "col" query below drops it.
            da.GetDataset(ds_table, Sql, "Maxcol", False)
            Dim columnCount As Integer = 0
            columnCount = ds_table.Tables("Maxcol").Rows.Count '/cls ย้ายข้างบน

            'แบบให้แสดงหัว 4 หัวตลอด ไม่งั้นพังแน่
            columnCount = (columnCount * 4) + 6


            Maxcol = columnCount
            MaxcolValue(0) = Maxcol

            'บวกหัวข้อ Date________________________
            Sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code " & _
             " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
             "       EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
             "    LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
             "       EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
             "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
             "       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
             "    LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
             "       EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
             "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
             "       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
             "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
             "       EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
             "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
             "       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
             "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
             "       EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
             "    LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
             "       PNT_Person.PositionID = PNM_Position.PositionID " & _
             "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
             "       PNT_Person.InitialID = PNM_Initial.InitialID " & _
             "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
             "       PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
             "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
             "       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
             "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
             "       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
             "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
             "       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
             "         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
             "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and EVM_EvolutionHeader.hev_code  is not  null  order by  EVM_EvolutionHeader.hev_code"
            Try
                ds_table.Tables("col").Clear()
            Catch fr As Exception

            End Try
            ' Same codes without the null, in hev_code order. They supply the header text and the
            ' per-code filter of the detail query, so their order sets the left-to-right order of
            ' the blocks.
            da.GetDataset(ds_table, Sql, "col", False)

            ' Dim with upper bound n gives n+1 slots, so there is one slot past the last code. It
            ' stays Nothing and is read once when the header loop steps past the last code.
            Dim DetailCol((ds_table.Tables("col").Rows.Count - 1 + 1)) As String

            tlPERSONCODE = ds_table.Tables("col").Rows.Count - 1 '/ plus 1 จากในจอจริงๆ เพราะเป็น 0 เวลาใส่ค่า

            Col = 0
            Cal = 0
            ''Start new
            xltempl.Cells(1, 1).value = StrToHeadFile

            ' Each header yields its code, then note, supervisor training and self training.
            ' TotalTrain cycles 0, 1, 2 and Ootemp marks that the next column takes the next code.
            For i = 0 To Maxcol - 1

                ' Header index i goes to sheet column i+1, since Excel columns start at 1. The
                ' data loop uses Rowindex+1 the same way.
                If i = 0 Then
                    xlsheet.Cells(2, i + 1).value = "รหัสพนักงานที่ถูกประเมิน"

                ElseIf i = 1 Then
                    xlsheet.Cells(2, i + 1).value = "ชื่อ-นามสกุล"

                ElseIf i = 2 Then

                    ' Copies the codes into DetailCol so that later steps can address them by Col.
                    For Each Row In ds_table.Tables("col").Rows
                        DetailCol(Col) = Row.Item("hev_code")
                        Col = Col + 1
                    Next
                    xlsheet.Cells(2, i + 1).value = DetailCol(0)

                    ' The first code already sits in column 3, so Col points at the second code.
                    Col = 1   '/เพื่อให้เริ่มใส่ค่าหัวข้ออบรม 2 หลัง detailcol 0
                    Ootemp = False
                ElseIf i > 2 Then
                    ' Trace with codes A and B: i=2 writes A; i=3 to 5 write note, supervisor and
                    ' self training; i=6 writes B; i=7 to 9 repeat the three; i=10 writes
                    ' DetailCol(2), which is Nothing, and moves Col to 3.
                    If Col <= ds_table.Tables("col").Rows.Count Then

                        If Ootemp = False Then '/Check เพื่อไล่ค่าออก

                            ' After the self-training header, Ootemp is set so the next column
                            ' takes the next code.
                            If TotalTrain = 2 Then
                                xlsheet.Cells(2, i + 1).value = "หัวข้ออบรมประเมินตัวเอง"
                                TotalTrain = 0
                                Ootemp = True

                            ElseIf TotalTrain = 1 Then
                                xlsheet.Cells(2, i + 1).value = "หัวข้ออบรมหัวหน้าประเมิน"
                                TotalTrain = 2

                            ElseIf TotalTrain = 0 Then '/new
                                xlsheet.Cells(2, i + 1).value = "หมายเหตุ"
                                TotalTrain = 1


                            End If

                        Else
                            xlsheet.Cells(2, i + 1).value = DetailCol(Col) '/หัวข้ออบรม
                            Col = Col + 1
                            Ootemp = False

                        End If

                    End If

                End If

                ' Once Col passes the code count, this pass and the next three write the four
                ' summary headers. In the two-code example these are columns 10 to 13, and the
                ' first overwrites the empty cell just written. Columns after CountH 3 get no
                ' header text.
                If Col > ds_table.Tables("col").Rows.Count Then

                    If CountH = 0 Then xlsheet.Cells(2, i + 1).value = "รหัสเอกสารการประเมิน"
                    If CountH = 1 Then xlsheet.Cells(2, i + 1).value = "คะแนนได้รวม"
                    If CountH = 2 Then xlsheet.Cells(2, i + 1).value = "คะแนนเต็มรวม"
                    If CountH = 3 Then xlsheet.Cells(2, i + 1).value = "รหัสแบบฟอร" & ChrW(&H81) & "E"

                    CountH = CountH + 1
                End If

            Next

            ''End new
            Sql = "SELECT   distinct   PNT_Person.PersonID , EVM_SetEvolution.set_CODE,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl ,EVP_MainEvolution.mev_code,EVP_MainEvolution.mev_totalpoint FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
           "       EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
           "    LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
           "       EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
           "    LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
           "       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
           "    LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
           "       EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
           "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
           "       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
           "    LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
           "       EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
           "    LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
           "       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
           "    LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
           "       EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
           "    LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
           "       PNT_Person.PositionID = PNM_Position.PositionID " & _
           "    LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
           "       PNT_Person.InitialID = PNM_Initial.InitialID " & _
           "    LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
           "       PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
           "    LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
           "       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
           "    LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
           "       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
           "    LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
           "       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
           "         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
           "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "'  order by PNT_Person.Personcode"

            Try
                ds_table.Tables("row").Clear()
            Catch fr As Exception

            End Try
            ' One row per distinct combination of person, evaluator, document and form, ordered by
            ' person code. Each becomes one sheet row. Every column pass walks this same table
            ' from row 3, so a given person keeps the same row in every column.
            da.GetDataset(ds_table, Sql, "row", False)
            Rowindex = 0
            Col = 0


            ' Each pass fills one column, or a four-column code block, for all persons; Rowindex,
            ' not n, decides which. n only caps the passes at Maxcol, which is more than the 2 +
            ' codes + 4 (+1) passes the example needs.
            For n = 1 To Maxcol

                ' DoEvents handles pending window messages, so the form and progress bar repaint
                ' during the long export.
                System.Windows.Forms.Application.DoEvents()
                GroupBox4.Visible = True

                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' The percentage is the current sheet column over Maxcol, truncated. For
                    ' example, column 13 of 26 gives 50.
                    XtraProgressBar1.BarValue = Int(Rowindex / MaxcolValue(0) * 100)

                    XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel" & "   "

                    XtraProgressBar1.BarPerformStep(False)
                End If

                ' Moves from the header row 2 to the first data row 3. The check after the row
                ' loop resets MaxRow to 2 for the next pass.
                MaxRow = MaxRow + 1

                For Each Row In ds_table.Tables("row").Rows

                    If Rowindex = 0 Then '/เริ่ม 0
                        ' The leading apostrophe makes Excel store the code as text, so leading
                        ' zeros stay. PadLeft pads with zeros to the width in TextBox8 and never
                        ' shortens a longer code; for example, "123" with width 6 gives "000123".
                        ' A non-numeric width makes CInt throw, which ends the export.
                        xlsheet.Cells(MaxRow, Rowindex + 1).value = "'" & CStr(Row("Personcode").Trim.PadLeft(CInt(TextBox8.Text), CType("0", Char)))

                    End If

                    If Rowindex = 1 Then '/เริ่ม 0
                        xlsheet.Cells(MaxRow, Rowindex + 1).value = Row("fl")

                    End If

                    If Rowindex >= 2 Then

                        ' At column 2, Col is set back to the first code so that the first block
                        ' queries it.
                        If Rowindex = 2 Then Col = 0
                        'new column
                        If Cal = Rowindex Then

                            ' Each summary column is chosen by matching Rowindex against
                            ' MaxColIndex. In the two-code example, 10 gets mev_code, 11 the
                            ' summed points, 12 mev_totalpoint and 13 set_code.
                            If MaxColIndex(0) = Rowindex Then xlsheet.Cells(MaxRow, Rowindex + 1).value = Row("mev_code") '/รหัสเอกสาร
                            If MaxColIndex(1) = Rowindex Then

                                'รห้สกันเอง 
                                Sql = "SELECT     SUM(EVP_DetailEvolution.dev_pointsum) AS ss " & _
                                "FROM         EVP_DetailEvolution LEFT OUTER JOIN " & _
                                "                      EVP_MainEvolution ON EVP_DetailEvolution.mev_id = EVP_MainEvolution.mev_id where EVP_MainEvolution.mev_code = '" & Row("Mev_code").ToString.Replace("'", "''") & "'"
                                Try
                                    ds_table.Tables("rowSumpoint").Clear()
                                Catch ex As Exception

                                End Try
                                ' Sums dev_pointsum over every detail of this row's document. If
                                ' the query fails, or the sum is null because the document has no
                                ' details, the exception is swallowed and the cell is left
                                ' unwritten.
                                Try
                                    da.GetDataset(ds_table, Sql, "rowSumpoint", False)
                                    Dim rr As Double = 0
                                    For Each rowa As DataRow In ds_table.Tables("rowSumpoint").Rows
                                        rr = rr + rowa("ss")
                                    Next
                                    xlsheet.Cells(MaxRow, Rowindex + 1).value = rr
                                Catch ex As Exception

                                End Try

                            End If

                            If MaxColIndex(2) = Rowindex Then xlsheet.Cells(MaxRow, Rowindex + 1).value = Row("mev_totalpoint") '/ คะแนนได้รวม
                            If MaxColIndex(3) = Rowindex Then xlsheet.Cells(MaxRow, Rowindex + 1).value = Row("Set_code") '/ รหัสแบบฟอร์ม                       
                        Else

                            ' One query per person per code. It filters by month, year, document
                            ' number, person code, form code, the current header code
                            ' DetailCol(Col) and the evaluator. mev_evl is inserted unquoted as a
                            ' number. A code that the person's form lacks returns no rows.
                            Sql = "SELECT DISTINCT " & _
                          "                      EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo, EVP_DetailEvolution.dev_tr1, EVP_DetailEvolution.dev_tr2, " & _
                          "                      EVP_DetailEvolution.dev_tr3, EVP_DetailEvolution.dev_tr1seft, EVP_DetailEvolution.dev_tr2seft, EVP_DetailEvolution.dev_tr3seft, EVM_Train.trid, " & _
                          "                     EVM_Train.trname AS trname1, EVM_Train_1.trname AS trname2, EVM_Train_2.trname AS trname3, EVM_Train_3.trname AS trnames1, " & _
                          "                      EVM_Train_4.trname AS trnames2, EVM_Train_5.trname AS trnames3 " & _
                          "FROM         EVM_Train AS EVM_Train_1 RIGHT OUTER JOIN " & _
                          "                      EVM_Train AS EVM_Train_2 RIGHT OUTER JOIN " & _
                          "                      EVM_Train AS EVM_Train_3 RIGHT OUTER JOIN " & _
                          "                      EVM_Train AS EVM_Train_4 RIGHT OUTER JOIN " & _
                          "                      EVM_Train AS EVM_Train_5 RIGHT OUTER JOIN " & _
                          "                      EVP_DetailEvolution AS EVP_DetailEvolution ON EVM_Train_5.trid = EVP_DetailEvolution.dev_tr3seft ON " & _
                          "                       EVM_Train_4.trid = EVP_DetailEvolution.dev_tr2seft ON EVM_Train_3.trid = EVP_DetailEvolution.dev_tr1seft ON " & _
                          "                       EVM_Train_2.trid = EVP_DetailEvolution.dev_tr3 ON EVM_Train_1.trid = EVP_DetailEvolution.dev_tr2 LEFT OUTER JOIN " & _
                          "                      EVM_Train ON EVP_DetailEvolution.dev_tr1 = EVM_Train.trid RIGHT OUTER JOIN " & _
                          "                      EVP_MainEvolution AS EVP_MainEvolution LEFT OUTER JOIN " & _
                          "                      EVM_Month AS EVM_Month ON EVP_MainEvolution.mon_id = EVM_Month.mon_id LEFT OUTER JOIN " & _
                          "                      EVM_Year AS EVM_Year ON EVP_MainEvolution.yea_id = EVM_Year.yea_id ON " & _
                          "                       EVP_DetailEvolution.mev_id = EVP_MainEvolution.mev_id LEFT OUTER JOIN " & _
                          "                      PNT_Person AS PNT_Person ON EVP_MainEvolution.PersonID = PNT_Person.PersonID LEFT OUTER JOIN " & _
                          "                      EVM_SetEvolution AS EVM_SetEvolution ON EVP_MainEvolution.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                          "                      EVP_Leave AS EVP_Leave ON EVP_MainEvolution.mev_id = EVP_Leave.mev_id LEFT OUTER JOIN " & _
                          "                      PNT_Person AS PNT_Person_1 ON EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID LEFT OUTER JOIN " & _
                          "                      EVM_Grade AS EVM_Grade ON EVP_MainEvolution.gde_id = EVM_Grade.gde_id LEFT OUTER JOIN " & _
                          "                      PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN " & _
                          "                      PNM_Initial AS PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID LEFT OUTER JOIN " & _
                          "                      PNM_Initial AS PNM_Initial_1 ON PNT_Person_1.InitialID = PNM_Initial_1.InitialID LEFT OUTER JOIN " & _
                          "                      EVP_Header_SetEvolution AS EVP_Header_SetEvolution ON EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id LEFT OUTER JOIN " & _
                          "                      PNM_Cmb1 AS PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
                          "                      EVM_EvolutionHeader AS EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                          "       where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                          "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & Row("personcode").ToString.Replace("'", "''") & "'  and EVM_SetEvolution.set_CODE = '" & Row("set_code").ToString.Replace("'", "''") & "' and  EVM_EvolutionHeader.hev_code =      '" & Replace(DetailCol(Col), "'", "''") & "' and EVP_MainEvolution.mev_evl = " & Row("mev_evl") & ""
                            Try
                                ds_table.Tables("rowHEV").Clear()
                            Catch ex As Exception

                            End Try
                            da.GetDataset(ds_table, Sql, "rowHEV", False)

                            ' Only the first returned row is used. It fills four consecutive
                            ' columns: score, memo, supervisor trainings and self trainings, for
                            ' example columns 2 to 5 when Rowindex is 2. The training names are
                            ' joined as "1.x ***2.y***3.z".
                            If ds_table.Tables("rowHEV").Rows.Count <> 0 Then
                                xlsheet.Cells(MaxRow, Rowindex + 1).value = ds_table.Tables("rowHEV").Rows(0).Item("dev_pointsum") '/คะแนนได้
                                Dim rindex As Integer = Rowindex
                                Rowindex = Rowindex + 1
                                xlsheet.Cells(MaxRow, Rowindex + 1).value = ds_table.Tables("rowHEV").Rows(0).Item("dev_memo") '/รายการที่เพิ่มเติม
                                Rowindex = Rowindex + 1
                                xlsheet.Cells(MaxRow, Rowindex + 1).value = "1." & ds_table.Tables("rowHEV").Rows(0).Item("trname1") & " ***2." & ds_table.Tables("rowHEV").Rows(0).Item("trname2") & "***3." & ds_table.Tables("rowHEV").Rows(0).Item("trname3") & ""
                                Rowindex = Rowindex + 1
                                xlsheet.Cells(MaxRow, Rowindex + 1).value = "1." & ds_table.Tables("rowHEV").Rows(0).Item("trnames1") & "***2." & ds_table.Tables("rowHEV").Rows(0).Item("trnames2") & "***3." & ds_table.Tables("rowHEV").Rows(0).Item("trnames3") & ""

                                ' Restores Rowindex so that the next person row starts again at
                                ' the block's first column. The step of 4 after the row loop then
                                ' moves on to the next block.
                                Rowindex = rindex
                            Else

                                ' With no matching detail, score and memo are left blank and both
                                ' training columns get "0".
                                xlsheet.Cells(MaxRow, Rowindex + 1).value = "" '/คะแนนได้
                                Dim rindex As Integer = Rowindex
                                Rowindex = Rowindex + 1
                                xlsheet.Cells(MaxRow, Rowindex + 1).value = "" '/รายการที่เพิ่มเติม
                                Rowindex = Rowindex + 1
                                xlsheet.Cells(MaxRow, Rowindex + 1).value = "0" 'สำหรับอนาคต
                                Rowindex = Rowindex + 1
                                xlsheet.Cells(MaxRow, Rowindex + 1).value = "0" ' สำหรับอนาคต
                                Rowindex = Rowindex + 1

                                Rowindex = rindex


                            End If

                        End If

                    End If

                    ' Next person goes on the next sheet row.
                    MaxRow = MaxRow + 1

                Next

                Try
                    ''ตรวจคอบับ
                    If DetailCol(Col) = DetailCol(tlPERSONCODE) Then '/เช็คค่าสุดท้ายของ head ถ้าค่าสุดท้าย

                        Cal = Rowindex + 1 + 3 '/หัว head สุดท้าย + 4 = เท่ากับ นับที่ 0 เริ่มที่ 134
                        MaxColIndex(0) = Cal
                        MaxColIndex(1) = MaxColIndex(0) + 1
                        MaxColIndex(2) = MaxColIndex(1) + 1
                        MaxColIndex(3) = MaxColIndex(2) + 1

                        MaxRow = 2
                    Else

                        MaxRow = 2

                    End If

                Catch ex As Exception
                    MaxRow = 2
                End Try

                ' Moves to the next code for the next block.
                Col = Col + 1

                ' Rowindex steps by 1 in the fixed and summary columns, where Cal follows it, and
                ' by 4 after a code block. In the example it goes 0, 1, 2, 6, 10, 11, 12, 13, 14,
                ' then 15, which is past 14 and ends the loop.
                If Rowindex >= 2 Then
                    If Cal = Rowindex Then '/ kแถวหัวที่ 139, 142
                        Rowindex = Rowindex + 1
                        Cal = Rowindex

                        ' The pass at Rowindex equal to columnCount matches no MaxColIndex and
                        ' writes nothing; the next step ends the loop.
                        If Rowindex > columnCount Then Exit For '///  ************************
                    Else

                        Rowindex = Rowindex + 4

                    End If
                Else
                    ' Columns 0 and 1 hold one value each, so they step by one.
                    Rowindex = Rowindex + 1
                End If

            Next

            Try
                ' Excel is shown with the workbook still unsaved and open for the user. A failure
                ' to show it is ignored.
                xlapp.Visible = True
            Catch ex As Exception

            End Try

            XtraProgressBar1.Visible = False

        Catch ex As Exception
            ' Any failure ends the export at that point, and the unseen Excel is closed without
            ' saving.
            MsgBox(Err.Description)
            frmImportAllowExp.QuitUnsaved(xlapp)
        End Try
        ' The handler does not rethrow, so this line and the culture restore run after both
        ' success and failure.
        GroupBox4.Visible = False
        Thread.CurrentThread.CurrentCulture = oldCulture
    End Sub

 
End Class
