' Builds an Excel workbook of evaluation results for the month, year and evaluation number chosen
' on the form. ExportExcel first queries the distinct header codes. It uses them to size the sheet
' and to write the caption row, filling ArrHevCode along the way, and the data pass that follows
' depends on that array. It then fills the sheet one column at a time, walking every person row
' for each column. For those columns it runs a further query per cell for each header-code group
' and for the summed points. SqlLiteralText quotes row values for those SQL strings, while the
' form's shared ds_table, da and sql carry each query's text and results.
Partial Public Class frmImportAllowExpBELLAVIK
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Column layout, traced for two codes: A is the person code and B the name. C to F hold the
  ''' first code's group (points, memo, two training lists) and G to J the second group. K to N hold
  ''' the evaluation code, summed points, total points and set code. An error anywhere in the body
  ''' shows a message box, and GroupBox4 is hidden either way.
  ''' </summary>
  Public Sub ExportExcel()
    ' An Excel instance created through automation starts hidden and is only made visible once
    ' every cell is written; the workbook is not saved here.
    Dim app As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
    Dim colsource As Microsoft.Office.Interop.Excel.Range
    Dim dt As New Mydata(adoConn, "", "")
    Dim a, b, c, d As Integer
    Dim book As Microsoft.Office.Interop.Excel.Workbook
    Dim sheet1 As Microsoft.Office.Interop.Excel.Worksheet
    Dim countall(2) As Long
    Dim row As DataRow
    Dim stre As String
    Dim value1 As String

    Dim ds As New DataSet
    Dim countEval As Integer
    Dim dv As DataView
    Dim margin As Integer
    Dim totalrow, totalcol, px As Integer
    Dim i, k, valpoint As Integer

    Dim maxcol, MaxRow As Integer
    Dim now As Date
    Dim Sumpoint As Double
    Dim StrSumpoint As Double
    Dim CurColEvl As Double = 0
    Dim cuttd As Integer
    Dim StrTRN As String
    Dim ArrHevCode() As String
    Dim StrHevCode As String
    Dim Posvalue1 As Integer
    Dim SwallFirstLoop As Boolean = False
    Dim StrMemo As Integer
    Dim ArrAllowCell(3) As Long
    Dim ArrSetCode As String
    Dim j As Integer
    Try
      book = app.Workbooks.Add
      sheet1 = book.Worksheets("sheet1")
      a = ds_table.Tables("Export").Rows.Count
      ' Cells on this range counts from A1 and can address cells beyond column Z or row a, so the
      ' range bounds do not limit what is written; every write below goes through colsource.
      colsource = sheet1.Range("A1", "Z" & a)
      Dim xr As Integer = 0
      ' margin is the sheet row being written; the data pass resets it to 2 and increments it
      ' before the first person, so people start on row 3 under the caption row 2.
      margin = 2
      c = 1
      countall(0) = 0
      countall(1) = 0
      countall(2) = 0
      countall(0) = ds_table.Tables("Export").Rows.Count

      XtraProgressBar1.Visible = True
      XtraProgressBar1.BarValue = 0
      countEval = 0
      ' Distinct header codes for the chosen month, year and evaluation number; because every join
      ' is outer, details without a header yield a null code, and this count includes it.
      sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code " _
      & " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN" _
      & " EVM_Month EVM_Month ON" _
      & "        EVP_MainEvolution.mon_id = EVM_Month.mon_id" _
      & "     LEFT OUTER JOIN EVM_Year EVM_Year ON" _
      & "        EVP_MainEvolution.yea_id = EVM_Year.yea_id" _
      & "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON" _
      & "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" _
      & "     LEFT OUTER JOIN PNT_Person PNT_Person ON" _
      & "        EVP_MainEvolution.PersonID = PNT_Person.PersonID" _
      & "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" _
      & "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" _
      & "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON" _
      & "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" _
      & "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON" _
      & "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" _
      & "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON" _
      & "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" _
      & "     LEFT OUTER JOIN PNM_Position PNM_Position ON" _
      & "        PNT_Person.PositionID = PNM_Position.PositionID" _
      & "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON" _
      & "        PNT_Person.InitialID = PNM_Initial.InitialID" _
      & "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" _
      & "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" _
      & "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" _
      & "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" _
      & "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" _
      & "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" _
      & "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" _
      & "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " _
      & "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' " _
      & " order by  EVM_EvolutionHeader.hev_code"
      ' Clearing throws when the table is not yet in ds_table, as on the first export; the empty
      ' Catch ignores that and the query below fills the table.
      Try
        ds_table.Tables("Maxcol").Clear()
      Catch ex As Exception

      End Try

      da.GetDataset(ds_table, sql, "Maxcol", False)
      maxcol = ds_table.Tables("Maxcol").Rows.Count
      ' Two leading columns, four per code and four summary columns: 3 codes give 3*4+6 = 18. A
      ' null code counted above adds one more group of four columns, and nothing is written to
      ' them.
      maxcol = (maxcol * 4) + 6
      b = maxcol
      ' b bounds the caption loop, and countall(0) becomes the progress-bar denominator, replacing
      ' the row count stored earlier.
      countall(0) = b

      ' Same query without null codes; its rows give the codes written as group captions and used
      ' to query each group's cells.
      sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code " _
      & " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN" _
      & " EVM_Month EVM_Month ON" _
      & "        EVP_MainEvolution.mon_id = EVM_Month.mon_id" _
      & "     LEFT OUTER JOIN EVM_Year EVM_Year ON" _
      & "        EVP_MainEvolution.yea_id = EVM_Year.yea_id" _
      & "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON" _
      & "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" _
      & "     LEFT OUTER JOIN PNT_Person PNT_Person ON" _
      & "        EVP_MainEvolution.PersonID = PNT_Person.PersonID" _
      & "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" _
      & "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" _
      & "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON" _
      & "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" _
      & "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON" _
      & "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" _
      & "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON" _
      & "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" _
      & "     LEFT OUTER JOIN PNM_Position PNM_Position ON" _
      & "        PNT_Person.PositionID = PNM_Position.PositionID" _
      & "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON" _
      & "        PNT_Person.InitialID = PNM_Initial.InitialID" _
      & "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" _
      & "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" _
      & "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" _
      & "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" _
      & "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" _
      & "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" _
      & "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" _
      & "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " _
      & "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and EVM_EvolutionHeader.hev_code  is not  null " _
      & " order by  EVM_EvolutionHeader.hev_code"
      Try
        ds_table.Tables("col").Clear()
      Catch ex As Exception

      End Try

      da.GetDataset(ds_table, sql, "col", False)
      d = ds_table.Tables("col").Rows.Count
      ' ReDim takes the upper bound, so the array has one slot more than there are codes, and that
      ' last slot stays Nothing.
      ReDim ArrHevCode(ds_table.Tables("col").Rows.Count)
      Dim px2 As Integer = 0
      Dim DevCode As String
      Dim col, MaxCcl As Integer
      MaxCcl = 0

      colsource.Cells(1, 1).value = StrToHeadFile

      ' Caption row: columns 1 and 2 get fixed captions, and each code takes one column followed
      ' by three fixed captions. After the last code come the four summary captions counted by
      ' countEval.
      For j = 0 To b - 1 Step 1
        If j = 0 Then
          colsource.Cells(2, j + 1).value = "รหัสพนักงานที่ถูกประเมิน"
        End If
        If j = 1 Then
          colsource.Cells(2, j + 1).value = "ชื่อ-นามสกุล"
        End If

        If j = 2 Then
          ' ArrHevCode is filled here, inside the caption pass, and the data pass reads it, so
          ' this loop must run before that pass.
          For Each colRow As DataRow In ds_table.Tables("col").Rows
            ArrHevCode(px2) = CStr(colRow("hev_code"))
            px2 += 1
          Next
          colsource.Cells(2, j + 1).value = ArrHevCode(0)
          ' px2 now points at the next code to caption; SwallFirstLoop False makes the next three
          ' columns take the fixed captions before another code is written.
          px2 = 1
          SwallFirstLoop = False
        End If
        If j > 2 Then
          If px2 <= ds_table.Tables("col").Rows.Count Then
            If SwallFirstLoop = False Then
              ' CurColEvl cycles 0, 1, 2 over the three columns after each code; on 2 it resets to
              ' 0 and sets SwallFirstLoop so the next column takes a code.
              If CurColEvl = 2 Then
                colsource.Cells(2, j + 1).value = "หัวข้ออบรมประเมินตัวเอง"
                CurColEvl = 0
                SwallFirstLoop = True
              ElseIf CurColEvl = 1 Then
                colsource.Cells(2, j + 1).value = "หัวข้ออบรมหัวหน้าประเมิน"
                CurColEvl = 2
              ElseIf CurColEvl = 0 Then
                colsource.Cells(2, j + 1).value = "หมายเหตุ"
                CurColEvl = 1
              End If
            Else
              ' When px2 equals the code count this reads the spare Nothing slot and leaves the
              ' cell empty; the check below runs in the same pass and writes the first summary
              ' caption there.
              colsource.Cells(2, j + 1).value = ArrHevCode(px2)
              px2 += 1
              SwallFirstLoop = False
            End If
          End If
        End If
        ' With two codes, the pass at j=10 writes the empty ArrHevCode(2) and moves px2 to 3. This
        ' block then puts the first summary caption in column 11, and columns 12 to 14 take the
        ' rest. With no codes, px2 is already 1 after j=2, so the summaries start at column 3.
        If px2 > ds_table.Tables("col").Rows.Count Then
          If countEval = 0 Then
            colsource.Cells(2, j + 1).value = "รหัสเอกสารการประเมิน"
          End If
          If countEval = 1 Then
            colsource.Cells(2, j + 1).value = "คะแนนได้รวม"
          End If
          If countEval = 2 Then
            colsource.Cells(2, j + 1).value = "คะแนนเต็มรวม"
          End If
          If countEval = 3 Then
            colsource.Cells(2, j + 1).value = "รหัสแบบฟอร์ม"
          End If
          countEval += 1
        End If
      Next

      ' One row per distinct combination that includes the evaluator and evaluation code, ordered
      ' by person code; a person with two evaluators therefore fills two sheet rows.
      sql = "SELECT   distinct   PNT_Person.PersonID , EVM_SetEvolution.set_CODE,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl ,EVP_MainEvolution.mev_code,EVP_MainEvolution.mev_totalpoint" _
      & " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN" _
      & " EVM_Month EVM_Month ON" _
      & "        EVP_MainEvolution.mon_id = EVM_Month.mon_id" _
      & "     LEFT OUTER JOIN EVM_Year EVM_Year ON" _
      & "        EVP_MainEvolution.yea_id = EVM_Year.yea_id" _
      & "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON" _
      & "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" _
      & "     LEFT OUTER JOIN PNT_Person PNT_Person ON" _
      & "        EVP_MainEvolution.PersonID = PNT_Person.PersonID" _
      & "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" _
      & "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" _
      & "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON" _
      & "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" _
      & "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON" _
      & "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" _
      & "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON" _
      & "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" _
      & "     LEFT OUTER JOIN PNM_Position PNM_Position ON" _
      & "        PNT_Person.PositionID = PNM_Position.PositionID" _
      & "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON" _
      & "        PNT_Person.InitialID = PNM_Initial.InitialID" _
      & "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" _
      & "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" _
      & "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" _
      & "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" _
      & "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" _
      & "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" _
      & "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" _
      & "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " _
      & "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' " _
      & " order by PNT_Person.Personcode"

      Try
        ds_table.Tables("row").Clear()
      Catch ex As Exception

      End Try
      da.GetDataset(ds_table, sql, "row", False)

      ' Data pass: each outer iteration writes one sheet column, index j counted from 0, for every
      ' person row. j does not follow px: it jumps by four over a code group and by one elsewhere,
      ' and the loop exits once j passes maxcol.
      j = 0
      px2 = 0
      For px = 1 To maxcol Step 1
        ' Lets the form repaint the progress bar between the many queries.
        System.Windows.Forms.Application.DoEvents()
        countall(1) += 1
        If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
          ' countall(1) counts outer passes; with maxcol 14 the fifth pass shows Int(5/14*100) =
          ' 35.
          XtraProgressBar1.BarValue = Int((countall(1) / countall(0)) * 100)
          XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "
          XtraProgressBar1.BarPerformStep(False)
        End If
        c = 1
        ' Moves from 2 to 3, the first person's row; margin is put back to 2 after each column.
        margin += 1
        For Each row In ds_table.Tables("row").Rows
          If j = 0 Then
            ' The leading apostrophe makes Excel keep the code as text, so the zeros PadLeft adds
            ' up to the width in TextBox8 survive: width 6 turns 123 into 000123. A non-numeric
            ' TextBox8 makes CInt throw, which ends the export in the outer Catch.
            colsource.Cells(margin, j + 1).value = "'" + row("Personcode").Trim.PadLeft(CInt(TextBox8.Text), "0")
          End If
          If j = 1 Then
            colsource.Cells(margin, j + 1).value = row("fl")
          End If

          If j >= 2 Then
            If j = 2 Then
              ' The first group pass starts px2 at the first code; it then rises by one per outer
              ' pass, not per row, because this reset repeats for every row of the j=2 pass.
              px2 = 0
            End If
            ' MaxCcl equals j only on summary columns: it is set to the first summary column after
            ' the last group's pass and then follows j one column at a time.
            If MaxCcl = j Then
              If ArrAllowCell(0) = j Then
                colsource.Cells(margin, j + 1).value = row("mev_code")
              End If
              If ArrAllowCell(1) = j Then
                ' Sums this person's detail points for the same set code and evaluator. Grouping
                ' by dev_pointsum returns one row per distinct point value, and the loop adds
                ' them. Null sums are skipped, and a failing query leaves the cell unwritten.
                sql = "SELECT    sum(EVP_DetailEvolution.dev_pointsum) as ss " _
                    & "    FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN" _
                    & " EVM_Month EVM_Month ON" _
                      & "        EVP_MainEvolution.mon_id = EVM_Month.mon_id" _
                      & "     LEFT OUTER JOIN EVM_Year EVM_Year ON" _
                      & "        EVP_MainEvolution.yea_id = EVM_Year.yea_id" _
                      & "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON" _
                      & "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" _
                      & "     LEFT OUTER JOIN PNT_Person PNT_Person ON" _
                      & "        EVP_MainEvolution.PersonID = PNT_Person.PersonID" _
                      & "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" _
                      & "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" _
                      & "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON" _
                      & "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" _
                      & "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON" _
                      & "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" _
                      & "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON" _
                      & "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" _
                      & "     LEFT OUTER JOIN PNM_Position PNM_Position ON" _
                      & "        PNT_Person.PositionID = PNM_Position.PositionID" _
                      & "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON" _
                      & "        PNT_Person.InitialID = PNM_Initial.InitialID" _
                      & "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" _
                      & "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" _
                      & "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" _
                      & "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" _
                      & "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" _
                      & "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" _
                      & "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" _
                      & "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " _
                      & "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & SqlLiteralText(row("personcode")) & "'  and EVM_SetEvolution.set_CODE = '" & SqlLiteralText(row("set_code")) & "'  and EVP_MainEvolution.mev_evl = " & row("mev_evl") & " group by EVP_DetailEvolution.dev_pointsum"
                Try
                  ds_table.Tables("rowSumpoint").Clear()
                Catch ex As Exception

                End Try
                Try
                  da.GetDataset(ds_table, sql, "rowSumpoint", False)
                  StrSumpoint = 0
                  For Each sumRow As DataRow In ds_table.Tables("rowSumpoint").Rows
                    If Not IsDBNull(sumRow("ss")) Then StrSumpoint += sumRow("ss")
                  Next
                  colsource.Cells(margin, j + 1).value = StrSumpoint
                Catch ex As Exception

                End Try
              End If
              If ArrAllowCell(2) = j Then
                colsource.Cells(margin, j + 1).value = row("mev_totalpoint")
              End If
              If ArrAllowCell(3) = j Then
                colsource.Cells(margin, j + 1).value = row("Set_code")
              End If
            Else
              ' Fetches this person's detail for the current code with the names of the trainings
              ' in dev_tr1 to dev_tr3 and in dev_tr1seft to dev_tr3seft; only the first returned
              ' row is used.
              sql = "SELECT DISTINCT                       EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo, EVP_DetailEvolution.dev_tr1, EVP_DetailEvolution.dev_tr2," _
                  & "                      EVP_DetailEvolution.dev_tr3, EVP_DetailEvolution.dev_tr1seft, EVP_DetailEvolution.dev_tr2seft, EVP_DetailEvolution.dev_tr3seft, EVM_Train.trid," _
                  & "                      EVM_Train.trname AS trname1, EVM_Train_1.trname AS trname2, EVM_Train_2.trname AS trname3, EVM_Train_3.trname AS trnames1," _
                  & "                       EVM_Train_4.trname AS trnames2, EVM_Train_5.trname AS trnames3 FROM         EVM_Train AS EVM_Train_1 RIGHT OUTER JOIN" _
                  & "                      EVM_Train AS EVM_Train_2 RIGHT OUTER JOIN" _
                  & "                      EVM_Train AS EVM_Train_3 RIGHT OUTER JOIN" _
                  & "                      EVM_Train AS EVM_Train_4 RIGHT OUTER JOIN" _
                  & "                      EVM_Train AS EVM_Train_5 RIGHT OUTER JOIN" _
                  & "                      EVP_DetailEvolution AS EVP_DetailEvolution ON EVM_Train_5.trid = EVP_DetailEvolution.dev_tr3seft ON" _
                  & "                       EVM_Train_4.trid = EVP_DetailEvolution.dev_tr2seft ON EVM_Train_3.trid = EVP_DetailEvolution.dev_tr1seft ON" _
                  & "                       EVM_Train_2.trid = EVP_DetailEvolution.dev_tr3 ON EVM_Train_1.trid = EVP_DetailEvolution.dev_tr2 LEFT OUTER JOIN" _
                  & "                      EVM_Train ON EVP_DetailEvolution.dev_tr1 = EVM_Train.trid RIGHT OUTER JOIN" _
                  & "                      EVP_MainEvolution AS EVP_MainEvolution LEFT OUTER JOIN" _
                  & "                      EVM_Month AS EVM_Month ON EVP_MainEvolution.mon_id = EVM_Month.mon_id LEFT OUTER JOIN" _
                  & "                      EVM_Year AS EVM_Year ON EVP_MainEvolution.yea_id = EVM_Year.yea_id ON" _
                  & "                       EVP_DetailEvolution.mev_id = EVP_MainEvolution.mev_id LEFT OUTER JOIN" _
                  & "                      PNT_Person AS PNT_Person ON EVP_MainEvolution.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" _
                  & "                      EVM_SetEvolution AS EVM_SetEvolution ON EVP_MainEvolution.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN" _
                  & "                      EVP_Leave AS EVP_Leave ON EVP_MainEvolution.mev_id = EVP_Leave.mev_id LEFT OUTER JOIN" _
                  & "                      PNT_Person AS PNT_Person_1 ON EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID LEFT OUTER JOIN" _
                  & "                      EVM_Grade AS EVM_Grade ON EVP_MainEvolution.gde_id = EVM_Grade.gde_id LEFT OUTER JOIN" _
                  & "                      PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN" _
                  & "                      PNM_Initial AS PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID LEFT OUTER JOIN" _
                  & "                      PNM_Initial AS PNM_Initial_1 ON PNT_Person_1.InitialID = PNM_Initial_1.InitialID LEFT OUTER JOIN" _
                  & "                      EVP_Header_SetEvolution AS EVP_Header_SetEvolution ON EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id LEFT OUTER JOIN" _
                  & "                      PNM_Cmb1 AS PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN" _
                  & "                      EVM_EvolutionHeader AS EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & SqlLiteralText(row("personcode")) & "'  and EVM_SetEvolution.set_CODE = '" & SqlLiteralText(row("set_code")) & "' and  EVM_EvolutionHeader.hev_code =      '" & SqlLiteralText(ArrHevCode(px2)) & "' and EVP_MainEvolution.mev_evl = " & row("mev_evl") & ""
              Try
                ds_table.Tables("rowHEV").Clear()
              Catch ex As Exception

              End Try
              da.GetDataset(ds_table, sql, "rowHEV", False)
              ' A group spans four columns from j: points, memo, the first three training names,
              ' then the other three, each joined as 1.…***2.…***3.…. j is stepped to write them
              ' and restored from StrMemo, because the step after the row loop picks the next
              ' column from j.
              If ds_table.Tables("rowHEV").Rows.Count <> 0 Then
                colsource.Cells(margin, j + 1).value = ds_table.Tables("rowHEV").Rows(0).Item("dev_pointsum")
                StrMemo = j
                j += 1
                colsource.Cells(margin, j + 1).value = ds_table.Tables("rowHEV").Rows(0).Item("dev_memo")
                j += 1
                colsource.Cells(margin, j + 1).value = "1." & ds_table.Tables("rowHEV").Rows(0).Item("trname1") & " ***2." & ds_table.Tables("rowHEV").Rows(0).Item("trname2") & "***3." & ds_table.Tables("rowHEV").Rows(0).Item("trname3") & ""
                j += 1
                colsource.Cells(margin, j + 1).value = "1." & ds_table.Tables("rowHEV").Rows(0).Item("trnames1") & "***2." & ds_table.Tables("rowHEV").Rows(0).Item("trnames2") & "***3." & ds_table.Tables("rowHEV").Rows(0).Item("trnames3") & ""
                j = StrMemo
              Else
                ' With no detail the group gets two empty cells and 0 in both training columns.
                colsource.Cells(margin, j + 1).value = ""
                StrMemo = j
                j += 1
                colsource.Cells(margin, j + 1).value = ""
                j += 1
                colsource.Cells(margin, j + 1).value = "0"
                j += 1
                colsource.Cells(margin, j + 1).value = "0"
                j += 1
                j = StrMemo
              End If
            End If

          End If
          margin += 1
        Next
        ' After the last code's pass, MaxCcl becomes j + 4, the column right after that group, and
        ' ArrAllowCell maps the four summary columns: with two codes the last group starts at j=6,
        ' so the summaries use j 10 to 13. The same test on the passes for j 0 and 1 can set
        ' MaxCcl to 4 or 5, which no group start (2, 6, 10…) matches. The last group replaces that
        ' value.
        Try
          If ArrHevCode(px2) = ArrHevCode(d - 1) Then
            MaxCcl = j + 4
            ArrAllowCell(0) = MaxCcl
            ArrAllowCell(1) = ArrAllowCell(0) + 1
            ArrAllowCell(2) = ArrAllowCell(1) + 1
            ArrAllowCell(3) = ArrAllowCell(2) + 1
            ' Puts margin back so the next column starts again at the first person's row; once px2
            ' runs past the array end the lookup throws and the Catch does the same.
            margin = 2
          Else
            margin = 2
          End If
        Catch ex As Exception
          margin = 2
        End Try
        px2 += 1
        ' Summary columns advance one at a time with MaxCcl kept equal to j, group columns jump by
        ' four to the next group start, and columns 0 and 1 step by one.
        If j >= 2 Then
          If MaxCcl = j Then
            j += 1
            MaxCcl = j
            ' With two codes, columns 10 to 13 are written, the pass at j=14 writes nothing, and
            ' the loop ends when j reaches 15.
            If j > maxcol Then
              Exit For
            End If
          Else
            j += 4
          End If
        Else
          j += 1
        End If
      Next
      Try
        ' Shows the filled workbook; a failure to show it is ignored.
        app.Visible = True
      Catch ex As Exception
      End Try

      XtraProgressBar1.Visible = False
    Catch ex As Exception
      ' Err.Description holds the message of the exception caught here.
      MsgBox(Err.Description)
    End Try
    ' Runs after success and after failure alike.
    GroupBox4.Visible = False
  End Sub

  ''' <summary>
  ''' Turns a data-row value into text for a quoted SQL literal: Nothing and DBNull give an empty
  ''' string, and each single quote is doubled, so ab'c becomes ab''c.
  ''' </summary>
  Private Shared Function SqlLiteralText(ByVal value As Object) As String
    If value Is Nothing OrElse IsDBNull(value) Then
      Return ""
    End If
    Return value.ToString().Replace("'", "''")
  End Function

End Class
