' Exports the competency evaluation results for the month, year and document number chosen on the
' form to a new Excel workbook. ExportExcelstdcompe first reads the distinct topic codes for that
' evaluation, sizes the sheet from them and writes a header row. It then reads one row per
' evaluated person and fills the sheet one column at a time, so each pass over the person rows
' writes a single column. Topic columns are filled by a query per cell, and the eleven trailing
' columns come from the person row or from person lookups. The method shares the form's ds_table,
' da and sql members and updates the form's progress bar as each column is finished.
Imports System.Data.OleDb
Imports System.Data
Imports System.io
Imports Microsoft.office.Interop
Imports System.Globalization
Imports System.Threading
Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

#Region "Export Excel stdcompe"
    ''' <summary>
    ''' Needs ccmMonth, cmbYear, Txtno and TextBox8 to hold values. A non-numeric TextBox8 makes
    ''' CInt throw inside the Try, which shows the error and closes the Excel instance that was
    ''' never shown.
    ''' </summary>
    Public Sub ExportExcelstdcompe()
        ' A new Excel instance starts hidden and is shown only after every column has been
        ' written.
        Dim objExcel As New Microsoft.Office.Interop.Excel.Application
        Dim Book As Excel.Workbook
        Dim Sheet As Microsoft.Office.Interop.Excel.Worksheet
        ' Excel automation calls can fail when the thread culture does not match the installed
        ' Excel language, so the export runs under en-US. The previous culture is restored when
        ' the method ends.
        Dim oldCulture As CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")

        Dim d_data As New Mydata(AdoConn, "", "")
        Dim t As Integer, i As Integer
        Try
            Dim ds As New DataSet
            ' The workbook is never saved here; it is left open in Excel for the user.
            Book = objExcel.Workbooks.Add
            Sheet = Book.Worksheets("sheet1")

            Dim Rng As Microsoft.Office.Interop.Excel.Range
            t = ds_table.Tables("Export").Rows.Count
            Rng = Sheet.Range("A1", "Z" & System.Math.Max(t, 1))


            Dim rowi As Integer, colj As Integer, excelrow As Integer, excelcol As Integer, maxcolnu As Integer
            ' g holds the progress counts. m(0) to m(10) get the zero-based column indices of the
            ' eleven trailing columns once the last topic column is known.
            Dim g(2) As Int64, m(10) As Int64, maxrowi As Integer, collemp As Integer
            g(0) = 0
            g(1) = 0
            g(2) = 0
            Dim maxcol As Integer = 0

            excelcol = 0
            ' Row 1 holds the title and row 2 the headers. Data rows start at 3 because excelrow
            ' is raised by one before each column pass.
            excelrow = 2
            colj = 1

            g(0) = ds_table.Tables("Export").Rows.Count
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0


            Dim setEvo() As String, i_nu As Integer
            Dim jjr As Boolean

            i_nu = 0
            ' Lists the distinct non-null topic codes for the chosen month, year and document
            ' number, ordered by code. Month and year are inserted as numbers, and the document
            ' number is quoted with any single quotes doubled.
            sql = " SELECT   distinct   EVM_EvolutionHeader.hev_code " & _
                  " FROM      EVP_MainEvolution EVP_MainEvolution " & _
                  " LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                  "        LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
                  "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                  "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "  " & _
                   " and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and EVM_EvolutionHeader.hev_code is not null   " & _
                   " order by  EVM_EvolutionHeader.hev_code"

            ' Clear throws when the table has not been created by an earlier run, because the
            ' DataTableCollection indexer returns Nothing for an unknown name. The empty Catch
            ' lets the first export go on.
            Try
                ds_table.Tables("Maxcol").Clear()
            Catch ex As Exception

            End Try

            da.GetDataset(ds_table, sql, "Maxcol", False)
            ' Only the row count of this result is used, to size the sheet.
            maxcol = ds_table.Tables("Maxcol").Rows.Count
            ' Each topic takes a score column and a note column, and the two leading and eleven
            ' trailing columns are added. Example: 7 topics give 27 columns.
            If maxcol > 0 Then
                maxcol = maxcol * 2 + 13
            End If

            ' g(0) becomes the progress denominator and g(1) counts the column passes, so the bar
            ' moves in steps of one column.
            g(0) = maxcol


            ' The same query again, kept in table col. Its rows supply the topic codes in the
            ' order used for both the headers and the data columns.
            sql = " SELECT   distinct   EVM_EvolutionHeader.hev_code " & _
                  " FROM      EVP_MainEvolution EVP_MainEvolution " & _
                  " LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                  "        LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
                  "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                  "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "  " & _
                  " and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and EVM_EvolutionHeader.hev_code is not null   " & _
                  " order by  EVM_EvolutionHeader.hev_code"


            Try
                ds_table.Tables("col").Clear()
            Catch ex As Exception

            End Try
            da.GetDataset(ds_table, sql, "col", False)

            ' maxrowi is the topic count N, used later to recognise the last topic column.
            maxrowi = ds_table.Tables("col").Rows.Count

            ' ReDim gives Count+1 slots. The spare slot setEvo(N) is read at header index 2N+2
            ' before that cell is overwritten by the first trailing header, so the read stays in
            ' range.
            ReDim setEvo(ds_table.Tables("col").Rows.Count)
            Dim setEvo_nu As Integer = 0

            Dim rr As DataRow
            maxcolnu = 0
            ' The title goes in A1. Headers are written to row 2, and the cell column is always
            ' the zero-based index i plus one.
            Sheet.Cells(1, 1).value = StrToHeadFile
            ' With N topics, topic k's code goes in column index 2+2k and its note header in the
            ' next column. The trailing headers start at index 2+2N. Only headers below maxcol are
            ' written, and maxcol is 2N+13, so all eleven fit.
            For i = 0 To maxcol - 1

                If i = 0 Then
                    Sheet.Cells(2, i + 1).value = "รหัสพนักงานที่ถูกประเมิน"
                End If
                If i = 1 Then
                    Sheet.Cells(2, i + 1).value = "ชื่อ-นามสกุล"
                End If
                ' At index 2 the topic codes are copied into setEvo and the first one is written.
                ' setEvo_nu then points at the next topic, and jjr is false so that a note header
                ' comes next.
                If i = 2 Then
                    For Each rr In ds_table.Tables("col").Rows
                        setEvo(setEvo_nu) = rr("hev_code")
                        setEvo_nu = setEvo_nu + 1
                    Next

                    Sheet.Cells(2, i + 1).value = setEvo(0)
                    setEvo_nu = 1
                    jjr = False
                End If
                ' jjr alternates: when false a note header follows the previous topic, and when
                ' true the next topic code is written. Example with N=2: index 3 is a note header,
                ' 4 the second code and 5 a note header.
                If i > 2 Then
                    If setEvo_nu <= ds_table.Tables("col").Rows.Count Then
                        If jjr = False Then
                            Sheet.Cells(2, i + 1).value = "หมายเหตุ"
                            jjr = True
                        Else
                            Sheet.Cells(2, i + 1).value = setEvo(setEvo_nu)
                            setEvo_nu = setEvo_nu + 1
                            jjr = False
                        End If

                    End If
                End If
                ' Once setEvo_nu passes N, i_nu counts the trailing headers 0 to 10. These line up
                ' with m(0) to m(10) in the data pass: evaluation code, point sum, point total,
                ' set code, four memo fields, remark, evaluator code and evaluator name.
                If setEvo_nu > ds_table.Tables("col").Rows.Count Then
                    If i_nu = 0 Then
                        Sheet.Cells(2, i + 1).value = "รหัสเอกสารการประเมิน"
                    End If
                    If i_nu = 1 Then
                        Sheet.Cells(2, i + 1).value = "คะแนนได้รวม"
                    End If
                    If i_nu = 2 Then
                        Sheet.Cells(2, i + 1).value = "คะแนนเต็มรวม"
                    End If

                    If i_nu = 3 Then
                        Sheet.Cells(2, i + 1).value = "รหัสแบบฟอร" & ChrW(&H81) & "E"
                    End If

                    If i_nu = 4 Then
                        Sheet.Cells(2, i + 1).value = "จุดแข็งของผู้ถูกประเมิน"
                    End If

                    If i_nu = 5 Then
                        Sheet.Cells(2, i + 1).value = "เรื่องที่จะประเมินผลงานในครั้งต่อไป"
                    End If
                    If i_nu = 6 Then
                        Sheet.Cells(2, i + 1).value = "ข้อที่ต้องปรับปรุงในส่วน Competency"
                    End If
                    If i_nu = 7 Then
                        Sheet.Cells(2, i + 1).value = "ข้อที่ต้องปรับปรุงในส่วน KPI"
                    End If

                    If i_nu = 8 Then
                        Sheet.Cells(2, i + 1).value = "ความคิดเห็นของผู้ประเมินหรือหมายเหตุ"
                    End If

                    If i_nu = 9 Then
                        Sheet.Cells(2, i + 1).value = "รหัสผู้ประเมิน"
                    End If
                    If i_nu = 10 Then
                        Sheet.Cells(2, i + 1).value = "ชื่อผู้ประเมิน"
                    End If

                    i_nu = i_nu + 1
                End If
            Next


            ' One row per distinct combination of these person, set and evaluator fields, ordered
            ' by person code. Every column pass walks the rows in this order, so a person's values
            ' stay on one sheet row.
            sql = " SELECT   distinct   EVP_MainEvolution.mev_remark, EVP_MainEvolution.Kpimemo,EVP_MainEvolution.Competencymemo,EVP_MainEvolution.Nexttimememo,EVP_MainEvolution.Strengthsmemo, " & _
                 " PNT_Person.PersonID , EVM_SetEvolution.set_CODE,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl ," & _
                  "EVP_MainEvolution.mev_code,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.mev_sumpoint" & _
                  " FROM      EVP_MainEvolution EVP_MainEvolution " & _
                  " LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                  "        LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
                  "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                  "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "  " & _
                   " and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' " & _
                  "    order by PNT_Person.Personcode"

            Try
                ds_table.Tables("row").Clear()
            Catch ex As Exception

            End Try
            da.GetDataset(ds_table, sql, "row", False)

            Dim rw As DataRow
            'Set start columns
            i = 0
            ' i is the zero-based sheet column being filled, and setEvo_nu is the topic pointer.
            setEvo_nu = 0
            ' Each pass fills one column for every person row. Topic columns advance two at a
            ' time, so fewer than maxcol passes are needed and the loop normally leaves through
            ' the Exit For near its end.
            For rowi = 1 To maxcol
                ' Lets the form repaint the progress bar and group box during the long loop.
                System.Windows.Forms.Application.DoEvents()
                g(1) = g(1) + 1
                GroupBox4.Visible = True

                ' Once BarValue reaches BarMax no further updates are made. Example with 17
                ' columns: after the 5th pass the value is Int(5/17*100), which is 29.
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int(g(1) / g(0) * 100)
                    XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "
                    XtraProgressBar1.BarPerformStep(False)

                End If
                colj = 1
                ' excelrow was reset to 2 at the end of the previous pass, so this puts each
                ' column's first person on row 3.
                excelrow = excelrow + 1

                For Each rw In ds_table.Tables("row").Rows

                    If i = 0 Then
                        ' The leading apostrophe makes Excel keep the code as text, so the zero
                        ' padding survives. Example: " 123 " with TextBox8 set to 6 becomes
                        ' '000123.
                        Sheet.Cells(excelrow, i + 1).value = "'" & rw("Personcode").Trim.PadLeft(CInt(TextBox8.Text), "0")
                    End If
                    If i = 1 Then
                        Sheet.Cells(excelrow, i + 1).value = rw("fl")
                    End If
                    If i >= 2 Then

                        If i = 2 Then
                            ' Starts the topic pointer at the first code for the first topic
                            ' column. By this point it has been raised once each in the i=0 and
                            ' i=1 passes.
                            setEvo_nu = 0
                        End If
                        ' maxcolnu stays 0 until the last topic's pass sets it, so before then
                        ' every pass with i of 2 or more takes the topic branch. After that,
                        ' maxcolnu follows i through the trailing columns, and the m entry equal
                        ' to i picks the field.
                        If maxcolnu = i Then
                            If m(0) = i Then
                                Sheet.Cells(excelrow, i + 1).value = rw("mev_code")
                            End If
                            If m(1) = i Then
                                sql = " SELECT     sum(EVP_DetailEvolution.dev_pointsum) as ss " & _
              "     FROM      EVP_MainEvolution EVP_MainEvolution " & _
              " LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
              "        LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
              "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
              "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "  " & _
                  " and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and pnt_person.personcode  =   '" & Replace(rw("personcode") & "", "'", "''") & "'  and EVM_SetEvolution.set_CODE = '" & Replace(rw("set_code") & "", "'", "''") & "'  and EVP_MainEvolution.mev_evl = " & rw("mev_evl") & "" & _
                  " group by EVP_DetailEvolution.dev_pointsum"
                                Try
                                    ds_table.Tables("rowSumpoint").Clear()
                                Catch ex As Exception

                                End Try
                                Try
                                    da.GetDataset(ds_table, sql, "rowSumpoint", False)
                                    Dim nusss As Double = 0
                                    For Each rwss As DataRow In ds_table.Tables("rowSumpoint").Rows
                                        nusss = rwss("ss") + nusss
                                    Next
                                    Sheet.Cells(excelrow, i + 1).value = da

                                Catch ex As Exception

                                End Try

                            End If
                            If m(1) = i Then
                                Sheet.Cells(excelrow, i + 1).value = rw("mev_sumpoint")
                            End If
                            If m(2) = i Then
                                Sheet.Cells(excelrow, i + 1).value = rw("mev_totalpoint")
                            End If
                            If m(3) = i Then
                                Sheet.Cells(excelrow, i + 1).value = rw("Set_code")
                            End If
                            If m(4) = i Then
                                Sheet.Cells(excelrow, i + 1).value = rw("Strengthsmemo")
                            End If
                            If m(5) = i Then
                                Sheet.Cells(excelrow, i + 1).value = rw("Nexttimememo")
                            End If
                            If m(6) = i Then
                                Sheet.Cells(excelrow, i + 1).value = rw("Competencymemo")
                            End If
                            If m(7) = i Then
                                Sheet.Cells(excelrow, i + 1).value = rw("Kpimemo")
                            End If
                            If m(8) = i Then
                                Sheet.Cells(excelrow, i + 1).value = rw("mev_remark")
                            End If
                            ' The evaluator lookups run only when mev_evl is set; otherwise the
                            ' cell stays empty.
                            If m(9) = i AndAlso Not IsDBNull(rw("mev_evl")) Then
                                sql = " SELECT   personcode    as  t " & _
             "FROM   pnt_person  where personid  = " & rw("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch ex As Exception

                                End Try
                                da.GetDataset(ds_table, sql, "EVL", False)

                                ' The evaluator code is padded to the same width as the employee
                                ' code. An evaluator no person matches leaves the cell empty.
                                If ds_table.Tables("EVL").Rows.Count <> 0 Then Sheet.Cells(excelrow, i + 1).value = "'" & ds_table.Tables("EVL").Rows(0).Item("T").Trim.PadLeft(CInt(TextBox8.Text), "0")

                            End If
                            If m(10) = i AndAlso Not IsDBNull(rw("mev_evl")) Then
                                sql = " SELECT fnamet +'   '+   lnamet   as  t " & _
                               "FROM   pnt_person  where personid  = " & rw("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch ex As Exception

                                End Try
                                da.GetDataset(ds_table, sql, "EVL", False)

                                ' Writes the evaluator's full name. An evaluator no person matches
                                ' leaves the cell empty.
                                If ds_table.Tables("EVL").Rows.Count <> 0 Then Sheet.Cells(excelrow, i + 1).value = ds_table.Tables("EVL").Rows(0).Item("T")

                            End If

                        Else
                            ' Looks up the detail for this person, set, topic and evaluator. Only
                            ' the first returned row's score and memo are written.
                            sql = " SELECT   distinct  EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo   " & _
                  "  FROM      EVP_MainEvolution EVP_MainEvolution " & _
                  " LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
                  "        LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
                  "    LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
                  "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "  " & _
                  " and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and pnt_person.personcode  =   '" & Replace(rw("personcode") & "", "'", "''") & "'  and EVM_SetEvolution.set_CODE = '" & Replace(rw("set_code") & "", "'", "''") & "' and  EVM_EvolutionHeader.hev_code =      '" & Replace(setEvo(setEvo_nu), "'", "''") & "'" & _
                  " and EVP_MainEvolution.mev_evl = " & rw("mev_evl") & ""
                            ' Same first-run guard as for the other tables.
                            Try
                                ds_table.Tables("rowHEV").Clear()
                            Catch ex As Exception

                            End Try
                            da.GetDataset(ds_table, sql, "rowHEV", False)
                            ' The score goes into column i and the memo into column i+1 by raising
                            ' i and then restoring it, so the column pointer is unchanged for the
                            ' next person row. With no detail row, both cells are blanked.
                            If ds_table.Tables("rowHEV").Rows.Count <> 0 Then
                                Sheet.Cells(excelrow, i + 1).value = ds_table.Tables("rowHEV").Rows(0)("dev_pointsum")
                                Dim cc_col As Integer = i
                                i = i + 1
                                Sheet.Cells(excelrow, i + 1).value = ds_table.Tables("rowHEV").Rows(0)("dev_memo")
                                i = cc_col
                            Else
                                Sheet.Cells(excelrow, i + 1).value = ""
                                Dim cc_col As Integer = i
                                i = i + 1
                                Sheet.Cells(excelrow, i + 1).value = ""
                                i = cc_col
                            End If
                        End If

                    End If

                    ' Moves to the next person's row; the whole block runs once for each person
                    ' row.
                    excelrow = excelrow + 1

                Next


                ' Here setEvo_nu is the topic just written. When it matches the last topic, the
                ' trailing block is placed two columns on, after that topic's memo column. Example
                ' with N=2: the last topic is at index 4, so maxcolnu and m(0) become 6 and m(10)
                ' becomes 16.
                Try
                    If i >= 2 AndAlso setEvo(setEvo_nu) = setEvo(maxrowi - 1) Then
                        maxcolnu = i + 2
                        m(0) = maxcolnu
                        m(1) = m(0) + 1
                        m(2) = m(1) + 1
                        m(3) = m(2) + 1
                        m(4) = m(3) + 1
                        m(5) = m(4) + 1
                        m(6) = m(5) + 1
                        m(7) = m(6) + 1
                        m(8) = m(7) + 1
                        m(9) = m(8) + 1
                        m(10) = m(9) + 1
                        excelrow = 2

                    Else
                        excelrow = 2

                    End If
                Catch ex As Exception
                    ' During the trailing passes setEvo_nu runs past the end of setEvo and the
                    ' index throws. The Catch only resets excelrow, just as the other branches do.
                    excelrow = 2

                End Try

                ' Moves the topic pointer on for the next topic pass; it is reset to 0 at i=2.
                setEvo_nu = setEvo_nu + 1
                If i >= 2 Then
                    ' In the trailing block maxcolnu moves with i one column at a time. The pass
                    ' at i equal to maxcol writes nothing because no m entry matches it, and the
                    ' step after that exits. Example with N=2: maxcol is 17, and the loop exits
                    ' when i reaches 18.
                    If maxcolnu = i Then
                        i = i + 1
                        maxcolnu = i
                        If i > maxcol Then
                            Exit For
                        End If
                    Else
                        ' Topic columns step by two, one column for the score and one for the
                        ' memo.
                        i = i + 2

                    End If
                Else
                    ' The code and name columns step by one.
                    i = i + 1
                End If

            Next

            Try
                ' Showing the finished workbook is the last Excel step. A failure to show it is
                ' ignored, so the progress bar is still hidden.
                objExcel.Visible = True
            Catch ex As Exception

            End Try
            XtraProgressBar1.Visible = False
        Catch exp As Exception
            ' After the message, an Excel instance that never became visible is closed without
            ' prompts, and its COM reference is released so no hidden Excel process is left
            ' running.
            MsgBox(Err.Description)
            Try
                If Not objExcel.Visible Then
                    objExcel.DisplayAlerts = False
                    objExcel.Quit()
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(objExcel)
                End If
            Catch ex As Exception

            End Try
        End Try

        ' Runs after both success and a handled error, so the progress group box is hidden and the
        ' culture is restored on either path.
        GroupBox4.Visible = False
        Threading.Thread.CurrentThread.CurrentCulture = oldCulture

    End Sub
#End Region
End Class
