' Exports the evaluation results for the month, year and evaluation number chosen on the form into
' a new Excel sheet, using the first open evaluation set whose returnboss flag is 1. The export
' runs in two passes over the same column layout. The first pass writes a title in row 1 and
' headers in row 2: two employee columns, a score and remark pair for each criterion code, then
' eleven summary columns. The second pass fills the sheet one column at a time for every employee
' row. The variables m, index_row, stepindex and ary_pr_row keep the data pass aligned with that
' header layout. Afterwards Excel is left open and unsaved for the user, or closed if an error
' occurs.
Partial Public Class frmImportAllowExp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Errors anywhere in the export reach the outer Catch. GroupBox4 is hidden on both the success
    ''' path and the error path.
    ''' </summary>
    Sub ExportExcelBoss()
        ' Excel is started before the Try so that the outer Catch can still reach xlApp and quit
        ' it.
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application
        Dim md As New Mydata(adoConn, "", "")
        Dim dsTemp As New DataSet
        Dim num_r, row_temp As Integer
        Dim ary_pr_column(2) As Long
        Dim ary_pr_row(10) As Long
        Try

            sql = "select * from EVM_SetEvolution where     returnboss = 1   and  chk_close is null"
            Try
                ' Clearing stops rows from an earlier export mixing with the new ones. On the
                ' first run the table is not yet in the DataSet, so Tables returns Nothing and the
                ' swallowed exception covers that case.
                ds.Tables("setevareturnboss").Clear()
            Catch EX As Exception
            End Try
            da.GetDataset(ds, sql, "setevareturnboss", False)
            Dim setid As Integer
            ' Only the first open set is used. If no set qualifies, Rows(0) throws, and the outer
            ' Catch shows the message and quits Excel.
            setid = ds.Tables("setevareturnboss").Rows(0).Item("set_id")
            Dim xlWB As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Add
            Dim xlWS As Microsoft.Office.Interop.Excel.Worksheet = xlWB.Worksheets("sheet1")


            ' Range.Cells is indexed from the range's top-left cell A1, so the writes below can
            ' reach any row or column. They are not limited to column Z or to num_r rows.
            num_r = ds_table.Tables("Export").Rows.Count
            Dim myrange As Microsoft.Office.Interop.Excel.Range
            myrange = xlWS.Range("A1", "Z" & System.Math.Max(num_r, 1))
            Dim rownum, nn, count_monpro As Integer

            count_monpro = 0
            nn = 2
            row_temp = 1
            ary_pr_column(0) = 0
            ary_pr_column(1) = 0
            ary_pr_column(2) = 0

            ' This value is replaced by the real column count further down before the progress bar
            ' uses it.
            ary_pr_column(0) = ds_table.Tables("Export").Rows.Count
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0
            Dim stepindex As Integer
            stepindex = 0
            ''''''''''''''''''''''''''''''''''''''''''''''สร้างตำแหน่งหัวตารางที่เปลี่ยนไป
            sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code  " & _
                            "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN " & _
                  "EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN " & _
                  "PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN " & _
                  "EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN " & _
                  "EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN " & _
                  "PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN " & _
                  "EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN " & _
                  "EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id     " & _
                       "    where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                          "   and EVP_MainEvolution.mev_no = '" & EscapeSqlText(Txtno.Text) & "' " & _
                          " and EVP_MainEvolution.set_id = " & setid & "    order by  EVM_EvolutionHeader.hev_code"
            Try
                ds_table.Tables("Maxcol").Clear()
            Catch ex As Exception
            End Try
            ' This distinct query still counts a null hev_code as one value. That can make the
            ' column estimate two larger than the number of real criterion codes.
            da.GetDataset(ds_table, sql, "Maxcol", False)
            Dim countColumn As Integer
            countColumn = ds_table.Tables("Maxcol").Rows.Count
            ' Each criterion needs a score column and a remark column. The extra 13 are the two
            ' employee columns plus the eleven summary columns. Example: 4 codes give 4*2+13 = 21
            ' columns.
            countColumn = (countColumn * 2) + 13
            rownum = countColumn
            ' ary_pr_column(0) is the denominator for the progress percentage, one step per
            ' column.
            ary_pr_column(0) = rownum

            sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code  " & _
                            "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN " & _
                  "EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN " & _
                  "PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN " & _
                  "EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN " & _
                  "EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN " & _
                  "PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN " & _
                  "EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN " & _
                  "EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id     " & _
                       "    where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                          "   and EVP_MainEvolution.mev_no = '" & EscapeSqlText(Txtno.Text) & "' and EVM_EvolutionHeader.hev_code is not null   and EVP_MainEvolution.set_id = " & setid & "   order by  EVM_EvolutionHeader.hev_code"
            Try
                ds_table.Tables("col").Clear()
            Catch ex As Exception
            End Try
            ' The "col" table holds only the non-null codes in hev_code order. Both the header
            ' pass and the data pass read criteria from it in that order.
            da.GetDataset(ds_table, sql, "col", False)
            Dim countcol As Integer
            countcol = ds_table.Tables("col").Rows.Count
            ' A VB array bound is the upper index, so ary_code has one slot more than there are
            ' codes. The extra slot stays Nothing.
            Dim ary_code(ds_table.Tables("col").Rows.Count) As String

            Dim check_fix As Boolean
            Dim index_row As Integer


            Dim index_column As Integer
            Dim m As Integer
            index_row = 0
            index_column = 0
            ' Row 1 holds the title. Headers go in row 2, and data starts in row 3.
            myrange.Cells(1, 1).value = StrToHeadFile
            ' Each pass writes the row-2 header for column m+1.
            For m = 0 To rownum - 1 Step 1
                If m = 0 Then
                    myrange.Cells(2, m + 1).value = "รหัสพนักงานที่ถูกประเมิน"
                End If
                If m = 1 Then
                    myrange.Cells(2, m + 1).value = "ชื่อ-นามสกุล"
                End If
                If m = 2 Then
                    ' The code array is filled only at m = 2, and the first code heads column 3.
                    ' index_row then points to the next code, and check_fix = False makes the next
                    ' column a remark.
                    For Each pDr As DataRow In ds_table.Tables("col").Rows()
                        ary_code(index_row) = pDr.Item("hev_code")
                        index_row = index_row + 1
                    Next
                    myrange.Cells(2, m + 1).value = ary_code(0)
                    index_row = 1
                    check_fix = False

                End If
                ' After column 3, check_fix toggles so that headers alternate remark, code,
                ' remark, code. Each code header moves index_row one step forward.
                If m > 2 Then
                    If index_row <= ds_table.Tables("col").Rows.Count Then
                        If check_fix <> True Then
                            myrange.Cells(2, m + 1).value = "หมายเหตุ"
                            check_fix = True
                        Else
                            myrange.Cells(2, m + 1).value = ary_code(index_row)
                            index_row = index_row + 1
                            check_fix = False
                        End If
                    End If
                End If
                ' This block fires on the column after the last remark. There the alternation has
                ' just written the empty extra slot ary_code(N), so the first summary header
                ' overwrites that same cell. Example with 2 codes: the codes head columns 3 and 5,
                ' the remarks head columns 4 and 6, and the summary headers fill columns 7 to 17.
                If index_row > ds_table.Tables("col").Rows.Count Then
                    If index_column = 0 Then
                        myrange.Cells(2, m + 1).value = "รหัสเอกสารการประเมิน"
                    End If
                    If index_column = 1 Then
                        myrange.Cells(2, m + 1).value = "คะแนนได้รวม"
                    End If
                    If index_column = 2 Then
                        myrange.Cells(2, m + 1).value = "คะแนนเต็มรวม"
                    End If
                    If index_column = 3 Then
                        ' CheckBox3 changes only this header's text. The data pass always writes
                        ' Set_code in this column.
                        If Me.CheckBox3.Checked = True Then
                            myrange.Cells(2, m + 1).value = "ข้อเสนอแนะเพิ่มเติม"
                        Else
                            myrange.Cells(2, m + 1).value = "รหัสแบบฟอร์ม"
                        End If

                    End If
                    If index_column = 4 Then
                        myrange.Cells(2, m + 1).value = "จุดแข็งของผู้ถูกประเมิน"
                    End If

                    If index_column = 5 Then
                        myrange.Cells(2, m + 1).value = "เรื่องที่จะประเมินผลงานในครั้งต่อไป"
                    End If
                    If index_column = 6 Then
                        myrange.Cells(2, m + 1).value = "ข้อที่ต้องปรับปรุงในส่วน Competency"
                    End If
                    If index_column = 7 Then
                        myrange.Cells(2, m + 1).value = "ข้อที่ต้องปรับปรุงในส่วน KPI"
                    End If

                    If index_column = 8 Then
                        myrange.Cells(2, m + 1).value = "ความคิดเห็นของผู้ประเมินหรือหมายเหตุ"
                    End If
                    If index_column = 9 Then
                        myrange.Cells(2, m + 1).value = "รหัสผู้ประเมิน"
                    End If

                    If index_column = 10 Then
                        myrange.Cells(2, m + 1).value = "ชื่อผู้ประเมิน"
                    End If
                    index_column = index_column + 1
                End If

            Next
            ' One row per evaluated person and evaluator pair, sorted by employee code. The same
            ' row order is used for every column, so each employee keeps the same sheet row across
            ' all passes.
            sql = "SELECT   distinct   EVP_MainEvolution.mev_remark, EVP_MainEvolution.Kpimemo,EVP_MainEvolution.Competencymemo,EVP_MainEvolution.Nexttimememo,EVP_MainEvolution.Strengthsmemo, " & _
                                       " PNT_Person.PersonID , EVM_SetEvolution.set_CODE, " & _
                         " PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  ,PNT_Person.Personcode, " & _
                         "EVP_MainEvolution.mev_evl ,EVP_MainEvolution.mev_code,EVP_MainEvolution.mev_totalpoint " & _
                         "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN " & _
                         "EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN " & _
                         "PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN " & _
                         "EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN " & _
                         "EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN " & _
                         "PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN " & _
                         "EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN " & _
                         "EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id     " & _
                         "    where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                         "   and EVP_MainEvolution.mev_no = '" & EscapeSqlText(Txtno.Text) & "' " & _
                         " and EVP_MainEvolution.set_id = " & setid & _
                                    "   order by PNT_Person.Personcode"
            Try
                ds_table.Tables("row").Clear()
            Catch ex As Exception
            End Try
            ' The "row" table is reused for every column pass, while separate queries per cell
            ' fetch scores and names.
            da.GetDataset(ds_table, sql, "row", False)
            m = 0
            index_row = 0
            ' Each iteration writes one sheet column, or a score and remark pair, for all
            ' employees. The loop can end early through Err_Exit once m passes countColumn.
            For i As Integer = 1 To countColumn Step 1
                Application.DoEvents()
                ary_pr_column(1) = ary_pr_column(1) + 1
                ' Example: on the 5th of 21 iterations the bar shows Int(5/21*100) = 23.
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int(ary_pr_column(1) / ary_pr_column(0) * 100)
                    XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "
                    XtraProgressBar1.BarPerformStep(False)
                End If
                ' nn starts each column at 2 and is incremented before the first write, so data
                ' always begins in row 3.
                row_temp = 1
                nn = nn + 1


                For Each pDr As DataRow In ds_table.Tables("row").Rows()
                    If m = 0 Then
                        ' The code is trimmed and left-padded with zeros to the width in TextBox8.
                        ' The leading apostrophe makes Excel keep it as text, so the zeros
                        ' survive. Example: width 6 and code "123" give '000123.
                        myrange.Cells(nn, m + 1).value = "'" & CStr(pDr.Item("Personcode").Trim().PadLeft(CInt(TextBox8.Text), "0"))
                    End If
                    If m = 1 Then
                        myrange.Cells(nn, m + 1).value = pDr.Item("fl")
                    End If

                    ' Reset per employee row so that the first criterion column always reads
                    ' ary_code(0). index_row is then advanced only between columns.
                    If m >= 2 Then
                        If m = 2 Then
                            index_row = 0
                        End If
                        ' stepindex equals m only once the last criterion pair is written. From
                        ' then on each summary column is picked by matching m against the offsets
                        ' in ary_pr_row.
                        If stepindex = m Then
                            If ary_pr_row(0) = m Then
                                myrange.Cells(nn, m + 1).value = pDr.Item("mev_code")
                            End If
                            If ary_pr_row(1) = m Then
                                ' Grouping by dev_pointsum yields one sum per distinct score
                                ' value. The loop below adds those group sums back into the
                                ' employee's total.
                                sql = "SELECT    sum(EVP_DetailEvolution.dev_pointsum) as ss     FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN " & _
                       "EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN " & _
                       "PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN " & _
                       "EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN " & _
                       "EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN " & _
                       "PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN " & _
                       "EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN " & _
                       "EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id     " & _
                            "    where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                               "   and EVP_MainEvolution.mev_no = '" & EscapeSqlText(Txtno.Text) & "'" & _
                               " and pnt_person.personcode  =   '" & EscapeSqlText(pDr.Item("personcode")) & "' " & _
                               " and EVM_SetEvolution.set_CODE = '" & EscapeSqlText(pDr.Item("set_code")) & "' " & _
                               " and EVP_MainEvolution.mev_evl = " & pDr.Item("mev_evl") & _
                               " group by EVP_DetailEvolution.dev_pointsum"

                                Try
                                    ds_table.Tables("rowSumpoint").Clear()
                                Catch ex As Exception
                                End Try

                                Try
                                    da.GetDataset(ds_table, sql, "rowSumpoint", False)
                                    Dim scoreSum As Double
                                    scoreSum = 0
                                    ' Null group sums are skipped. Example: detail scores 3, 3 and
                                    ' 5 give the groups 6 and 5, and the cell shows 11.
                                    For Each Kdr As DataRow In ds_table.Tables("rowSumpoint").Rows
                                        If Not IsDBNull(Kdr.Item("ss")) Then scoreSum = Kdr.Item("ss") + scoreSum
                                    Next
                                    ' If the query or the addition fails, the empty Catch leaves
                                    ' this cell blank and the export continues.
                                    myrange.Cells(nn, m + 1).value = scoreSum
                                Catch ex As Exception

                                End Try

                            End If

                            If ary_pr_row(2) = m Then 'mev_totalpoint
                                myrange.Cells(nn, m + 1).value = pDr.Item("mev_totalpoint")
                            End If
                            If ary_pr_row(3) = m Then 'Set_code
                                myrange.Cells(nn, m + 1).value = pDr.Item("Set_code")
                            End If
                            If ary_pr_row(4) = m Then 'Strengthsmemo
                                myrange.Cells(nn, m + 1).value = pDr.Item("Strengthsmemo")
                            End If
                            If ary_pr_row(5) = m Then 'Nexttimememo
                                myrange.Cells(nn, m + 1).value = pDr.Item("Nexttimememo")
                            End If
                            If ary_pr_row(6) = m Then 'Competencymemo
                                myrange.Cells(nn, m + 1).value = pDr.Item("Competencymemo")
                            End If
                            If ary_pr_row(7) = m Then 'Kpimemo
                                myrange.Cells(nn, m + 1).value = pDr.Item("Kpimemo")
                            End If
                            If ary_pr_row(8) = m Then 'mev_remark
                                myrange.Cells(nn, m + 1).value = pDr.Item("mev_remark")
                            End If
                            ' The evaluator's code is padded the same way as the employee code. A
                            ' null mev_evl, or one no person matches, leaves the cell empty.
                            If ary_pr_row(9) = m AndAlso Not IsDBNull(pDr.Item("mev_evl")) Then
                                sql = " SELECT   personcode    as  t" & _
                                    " FROM   pnt_person" & _
                                    "  where personid  = " & pDr.Item("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch ex As Exception

                                End Try
                                ' The EVL table is shared by the evaluator code lookup and the
                                ' evaluator name lookup, so each one clears it first.
                                da.GetDataset(ds_table, sql, "EVL", False)
                                If ds_table.Tables("EVL").Rows.Count <> 0 Then myrange.Cells(nn, m + 1).value = "'" & CStr(ds_table.Tables("EVL").Rows(0).Item("T").Trim().PadLeft(CInt(TextBox8.Text), "0"))
                            End If
                            If ary_pr_row(10) = m AndAlso Not IsDBNull(pDr.Item("mev_evl")) Then
                                sql = " SELECT fnamet +'   '+   lnamet   as  t" & _
                             " FROM   pnt_person " & _
                             " where personid  = " & pDr.Item("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch ex As Exception

                                End Try
                                da.GetDataset(ds_table, sql, "EVL", False)
                                ' With no matching person, the evaluator name cell is left empty.
                                If ds_table.Tables("EVL").Rows.Count <> 0 Then myrange.Cells(nn, m + 1).value = ds_table.Tables("EVL").Rows(0).Item("T")
                            End If


                        Else
                            ' Fetches the score and memo for one criterion code, matched to this
                            ' employee, set and evaluator. When several distinct score and memo
                            ' pairs match, only the first row is written.
                            sql = "SELECT   distinct  EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo     FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN " & _
                       "EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN " & _
                       "PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN " & _
                       "EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN " & _
                       "EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN " & _
                       "PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN " & _
                       "EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN " & _
                       "EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id     " & _
                            "    where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                               "   and EVP_MainEvolution.mev_no = '" & EscapeSqlText(Txtno.Text) & "'" & _
                               " and pnt_person.personcode  =   '" & EscapeSqlText(pDr.Item("personcode")) & "' " & _
                               " and EVM_SetEvolution.set_CODE = '" & EscapeSqlText(pDr.Item("set_code")) & "'" & _
                               " and  EVM_EvolutionHeader.hev_code =      '" & EscapeSqlText(ary_code(index_row)) & "'" & _
                               " and EVP_MainEvolution.mev_evl = " & pDr.Item("mev_evl") & ""
                            Try
                                ds_table.Tables("rowHEV").Clear()
                            Catch ex As Exception

                            End Try
                            da.GetDataset(ds_table, sql, "rowHEV", False)

                            ' The score goes in column m+1 and the memo in column m+2. m is
                            ' restored afterwards so that the per-row checks above still see the
                            ' pair's first column.
                            If ds_table.Tables("rowHEV").Rows.Count <> 0 Then
                                myrange.Cells(nn, m + 1).value = ds_table.Tables("rowHEV").Rows(0).Item("dev_pointsum")
                                Dim keep_m As Integer
                                keep_m = m
                                m = m + 1
                                myrange.Cells(nn, m + 1).value = ds_table.Tables("rowHEV").Rows(0).Item("dev_memo")
                                m = keep_m
                            Else
                                ' When no detail row exists, both cells of the pair are written
                                ' empty.
                                myrange.Cells(nn, m + 1).value = ""
                                Dim keep_m As Integer
                                keep_m = m
                                m = m + 1
                                myrange.Cells(nn, m + 1).value = ""
                                m = keep_m
                            End If

                        End If
                    End If
                    ' Moves to the next employee's sheet row within the same column.
                    nn = nn + 1
                Next
                Try
                    ' When the code just written is the last code, the summary section starts two
                    ' columns on, after its remark column. If index_row runs past the array, or
                    ' there are no codes, the exception is caught and only nn is reset.
                    If m >= 2 AndAlso ary_code(index_row) = ary_code(countcol - 1) Then
                        ' Example with 2 codes: the last pair sits at m = 4, so stepindex = 6. The
                        ' offsets run from ary_pr_row(0) = 6 (mev_code, sheet column 7) to
                        ' ary_pr_row(10) = 16 (evaluator name, sheet column 17).
                        stepindex = m + 2
                        ary_pr_row(0) = stepindex
                        ary_pr_row(1) = ary_pr_row(0) + 1
                        ary_pr_row(2) = ary_pr_row(1) + 1
                        ary_pr_row(3) = ary_pr_row(2) + 1
                        ary_pr_row(4) = ary_pr_row(3) + 1
                        ary_pr_row(5) = ary_pr_row(4) + 1
                        ary_pr_row(6) = ary_pr_row(5) + 1
                        ary_pr_row(7) = ary_pr_row(6) + 1
                        ary_pr_row(8) = ary_pr_row(7) + 1
                        ary_pr_row(9) = ary_pr_row(8) + 1
                        ary_pr_row(10) = ary_pr_row(9) + 1
                        nn = 2
                    Else
                        nn = 2
                    End If

                Catch ex As Exception
                    nn = 2
                End Try
                ' Steps to the next criterion code for the next pair. In the summary section the
                ' index only grows and is not read again.
                index_row = index_row + 1
                ' Pair columns advance m by 2 and summary columns advance it by 1. Keeping
                ' stepindex equal to m keeps the summary branch active for the following columns.
                If m >= 2 Then
                    If stepindex = m Then
                        m = m + 1
                        stepindex = m
                        ' Stops the export once m passes the last column. Example with 2 codes:
                        ' after m = 17, m becomes 18, which exceeds 17.
                        If m > countColumn Then
                            GoTo Err_Exit
                        End If
                    Else
                        m = m + 2
                    End If
                Else
                    m = m + 1
                End If

            Next
' Reached by the jump or after the loop runs all countColumn iterations. Both paths show the
' workbook.
Err_Exit:
            Try
                ' The workbook is shown but not saved, so saving is left to the user in Excel.
                xlApp.Visible = True
            Catch ex As Exception

            End Try
            XtraProgressBar1.Visible = False
        Catch

            MsgBox(Err.Description) ' ในกรณีที่เกิดข้อผิดพลาดขึ้น
            ' On any failure, including no open set or a database error, the message is shown and
            ' Excel is closed without saving.
            QuitUnsaved(xlApp)
        End Try
        GroupBox4.Visible = False

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a single-quoted SQL literal without
    ''' ending it early. Example: O'Neil becomes O''Neil.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
End Class
