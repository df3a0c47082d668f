' Exports evaluation results for the month, year and document number chosen on the form into a new
' Excel workbook, with one sheet row per row of the row query and one score/remark column pair per
' evaluation header code. ExportExcel first counts the distinct header codes to size the sheet,
' then loads those codes into st and writes a title row and a header row. It then queries the
' result rows and fills the sheet one column at a time, going through every row before moving to
' the next column. CheckBox3 switches both the queries and the layout between ten fixed leading
' columns and two. The header loop must run before the data loop, because st is filled there and
' the data loop looks up scores by st(i1); QuitUnsaved closes Excel when the export fails, and
' SqlText prepares values embedded in the SQL text.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class frmImportAllowExp
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs the whole export on the UI thread. It starts Excel hidden, writes every cell through
    ''' COM one value at a time, and shows Excel only at the end. ototal and Myarr(0) are each
    ''' assigned twice; the loops use the values derived from wdate further down.
    ''' </summary>
    Sub ExportExcel()
        ' A new Excel instance is started for every export. On success it is left open and visible
        ' for the user; it is closed only on the failure path.
        Dim Oexcel As New Microsoft.Office.Interop.Excel.Application
        Dim obook As Microsoft.Office.Interop.Excel.Workbook
        Dim osheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim ototal, countcol, countrow, nstep As Integer
        Dim myrange As Microsoft.Office.Interop.Excel.Range
        Dim myDTPro As New Mydata(adoConn, "", "")
        Dim ds_view As New System.Data.DataSet
        Dim wdate As Integer
        Dim checkin As Integer
        ' Myarr(0) holds the number of column passes the progress bar divides by, and Myarr(1)
        ' counts the passes done so far.
        Dim Myarr(2) As Long
        Dim comname As String

        ' arr holds the zero-based sheet columns of the four summary fields, in header order. Like
        ' j, they stay 0 until the last header code has been written, and no data column at index
        ' 2 or above equals 0, so no summary value is written before then.
        Dim arr(3) As Long
        ' i is the zero-based sheet column being filled and i1 is the index into st of that
        ' column's header code. j marks where summary output has reached; when j equals i, the
        ' current column is a summary column rather than a code pair.
        Dim arrind, i, j As Integer
        Dim remarkWritten As Boolean

        Dim dc As Integer
        ' st keeps the distinct non-null header codes in the order of the query's ORDER BY
        ' hev_code. It is sized one slot past the code count, so its last slot stays Nothing.
        Dim st As String()
        Try

            ' The first sheet is looked up by the name sheet1. If no sheet has that name, the call
            ' throws and the outer handler closes Excel unsaved.
            obook = Oexcel.Workbooks.Add
            osheet = obook.Worksheets("sheet1")
            ototal = ds_table.Tables("Export").Rows.Count
            ' Cells are later written as myrange.Cells(row, column). Because the range starts at
            ' A1, those indices are plain sheet coordinates. Excel lets them run past column Z and
            ' past the range's last row, so the size taken from the Export table does not limit
            ' the output.
            myrange = osheet.Range("A1", "Z" & System.Math.Max(ototal, 1))

            nstep = 0
            ' checkin is the sheet row of the next data cell. Rows 1 and 2 hold the title and the
            ' column headers, and the data loop adds one before its first row, so data starts on
            ' row 3.
            checkin = 2
            countcol = 1
            Myarr(0) = 0
            Myarr(1) = 0
            Myarr(2) = 0
            Myarr(0) = ds_table.Tables("Export").Rows.Count
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0
            ' namest counts the summary header labels written so far in the header loop.
            Dim namest As Integer = 0

            ' Both variants list the distinct header codes for the chosen month, year and document
            ' number. The CheckBox3 variant keeps only results whose PNT_Person join found no
            ' person. Month and year values are joined into the text unquoted; the document number
            ' is quoted, with its apostrophes doubled. This count only sizes the sheet, and unlike
            ' the second query it does not exclude a null hev_code.
            If CheckBox3.Checked = True Then
                sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code  " & _
"FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
"     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
"     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
"     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"       EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
"     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
"     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
"       EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
"     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
"     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
"     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID" & _
"     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"       PNT_Person.InitialID = PNM_Initial.InitialID" & _
"     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
"     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
"     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
"     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
"         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "" & _
"   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and PNT_Person.PersonCode is null       order by  EVM_EvolutionHeader.hev_code"
            Else

                sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code  " & _
"FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
"     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
"     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
"     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"       EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
"     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
"     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
"       EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
"     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
"     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
"     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID" & _
"     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"       PNT_Person.InitialID = PNM_Initial.InitialID" & _
"     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
"     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
"     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
"     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
"         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "" & _
"   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "'   order by  EVM_EvolutionHeader.hev_code"
            End If

            ' On the first export Tables("Maxcol") is Nothing, so Clear throws and the empty catch
            ' lets that pass. On later exports it empties the table before it is reloaded.
            Try
                ds_table.Tables("Maxcol").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds_table, sql, "Maxcol", False)
            ' Only the row count of Maxcol is used; the sql text is replaced right after.
            wdate = ds_table.Tables("Maxcol").Rows.Count

            ' The sheet width is two columns per header code (score and remark) plus the fixed and
            ' summary columns. That is 10 fixed + 4 summary = 14 with CheckBox3, and 2 + 4 = 6
            ' without. For example, three codes unchecked give 3 * 2 + 6 = 12 columns, zero-based
            ' 0 to 11; two codes checked give 2 * 2 + 14 = 18.
            If CheckBox3.Checked = True Then
                wdate = wdate * 2 + 14
            Else
                wdate = wdate * 2 + 6
            End If

            ' The progress bar divides by this width, because the data loop makes at most wdate
            ' passes, one per column step.
            ototal = wdate
            Myarr(0) = ototal
            ' This query differs from the first only by requiring a non-null hev_code. Its rows
            ' become the header codes written on row 2 and the codes each score lookup filters on.
            If CheckBox3.Checked = True Then
                sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code  " & _
"FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
"     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
"     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
"     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"       EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
"     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
"     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
"       EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
"     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
"     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
"     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID" & _
"     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"       PNT_Person.InitialID = PNM_Initial.InitialID" & _
"     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
"     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
"     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
"     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
"         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "" & _
"   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and EVM_EvolutionHeader.hev_code is not null  and PNT_Person.PersonCode is null   order by  EVM_EvolutionHeader.hev_code"

            Else

                sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code  " & _
"FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
"     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
"     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
"     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"       EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
"     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
"     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
"       EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
"     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
"     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
"     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID" & _
"     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"       PNT_Person.InitialID = PNM_Initial.InitialID" & _
"     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
"     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
"     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
"     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
"         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "" & _
"   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and EVM_EvolutionHeader.hev_code is not null   order by  EVM_EvolutionHeader.hev_code"
            End If

            ' A missing col table on the first export is tolerated in the same way as Maxcol.
            Try
                ds_table.Tables("col").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds_table, sql, "col", False)

            ' dc is the number of codes, so st(dc - 1) is the last code; the data loop watches for
            ' it to place the summary columns.
            dc = CInt(ds_table.Tables("col").Rows.Count)
            ' ReDim st(n) makes n + 1 slots, indices 0 to n. Slot n is never filled; the header
            ' loop reads it once as Nothing, and the first summary header overwrites that cell in
            ' the same pass.
            ReDim st(ds_table.Tables("col").Rows.Count)

            Dim i1 As Integer = 0

            j = 0
            ' Row 1, column A receives the title from StrToHeadFile; all column headers go on row
            ' 2.
            myrange.Cells(1, 1).value = StrToHeadFile

            ' Visits each column index 0 to wdate - 1 once, writing the fixed labels, then the
            ' code/remark pairs, then the summary labels.
            For i = 0 To wdate - 1
                ' With CheckBox3 the fixed labels take columns 0 to 9; without it, only columns 0
                ' and 1.
                If CheckBox3.Checked = True Then
                    If i = 0 Then
                        myrange.Cells(2, i + 1).value = "รหัสพนักงานที่ถูกประเมิน"
                    End If
                    If i = 1 Then
                        myrange.Cells(2, i + 1).value = "ชื่อ-นามสกุล"
                    End If
                    If i = 2 Then
                        myrange.Cells(2, i + 1).value = "แผนก"
                    End If

                    If i = 3 Then
                        myrange.Cells(2, i + 1).value = "ตำแหน่ง"
                    End If
                    If i = 4 Then
                        myrange.Cells(2, i + 1).value = "เพศ"
                    End If
                    If i = 5 Then
                        myrange.Cells(2, i + 1).value = "อายุ"
                    End If
                    If i = 6 Then
                        myrange.Cells(2, i + 1).value = "วันเริ่มงาน"
                    End If
                    If i = 7 Then
                        myrange.Cells(2, i + 1).value = "วันที่ผ่านทดลองงาน"
                    End If
                    If i = 8 Then
                        myrange.Cells(2, i + 1).value = "อายุงาน"
                    End If
                    If i = 9 Then
                        myrange.Cells(2, i + 1).value = "ระดับการศึกษา"
                    End If
                Else
                    If i = 0 Then
                        myrange.Cells(2, i + 1).value = "รหัสพนักงานที่ถูกประเมิน"
                    End If
                    If i = 1 Then
                        myrange.Cells(2, i + 1).value = "ชื่อ-นามสกุล"
                    End If
                End If

                ' The first code column is 10 with CheckBox3 and 2 without. At that column st is
                ' filled from the col table and its first code is written.
                If CheckBox3.Checked = True Then
                    If i = 10 Then
                        For Each row As DataRow In ds_table.Tables("col").Rows
                            st(i1) = row("hev_code")
                            i1 += 1
                        Next
                        ' If col has no rows, st(0) is Nothing, and this same cell then receives
                        ' the first summary label, because the count check below sees 0 < 1.
                        myrange.Cells(2, i + 1).value = st(0)
                        ' From here i1 indexes the next code still to be written. remarkWritten
                        ' being False means the next column is the remark for st(0).
                        i1 = 1
                        remarkWritten = False
                    ElseIf (i > 10) Then
                        ' After the first code, header columns alternate. First comes a remark
                        ' header for the code just written, then the next code. remarkWritten records which
                        ' of the two is due. For example, with codes A and B starting at column K:
                        ' K = A, L = remark, M = B, N = remark.
                        If i1 <= ds_table.Tables("col").Rows.Count Then
                            If remarkWritten = False Then
                                myrange.Cells(2, i + 1).value = "หมายเหตุ"
                                remarkWritten = True
                            Else
                                myrange.Cells(2, i + 1).value = st(i1)
                                i1 = i1 + 1
                                remarkWritten = False
                            End If
                        End If
                       
                    End If
                Else
                    ' This is the same fill and alternation as the CheckBox3 branch, shifted to
                    ' start at column 2.
                    If i = 2 Then
                        For Each row As DataRow In ds_table.Tables("col").Rows
                            st(i1) = row("hev_code")
                            i1 += 1
                        Next
                        myrange.Cells(2, i + 1).value = st(0)
                        i1 = 1

                        remarkWritten = False
                    ElseIf (i > 2) Then
                        ' i1 can equal the row count here. In that case the last remark has
                        ' already been written, so this pass writes the empty slot st(count).
                        ' Because i1 then exceeds the count, the summary check below overwrites
                        ' that cell in the same iteration.
                        If i1 <= ds_table.Tables("col").Rows.Count Then
                            If remarkWritten = False Then
                                myrange.Cells(2, i + 1).value = "หมายเหตุ"
                                remarkWritten = True
                            Else
                                myrange.Cells(2, i + 1).value = st(i1)
                                i1 = i1 + 1
                                remarkWritten = False
                            End If
                        End If
                       
                    End If
                End If

                ' Once i1 passes the number of codes, that column and the following ones get the four summary
                ' headers in order: document code, total score earned, total full score, form
                ' code. namest counts through them, and later steps add no header.
                If ds_table.Tables("col").Rows.Count < i1 Then
                    ' For example, unchecked with codes A and B (wdate 10), columns 2 to 5 get A,
                    ' remark, B, remark. At column 6 i1 becomes 3, so columns 6 to 9 take the four
                    ' summary labels as namest runs from 0 to 3.
                    If namest = 0 Then
                        myrange.Cells(2, i + 1).value = "รหัสเอกสารการประเมิน"
                    End If
                    If namest = 1 Then
                        myrange.Cells(2, i + 1).value = "คะแนนได้รวม"
                    End If
                    If namest = 2 Then
                        myrange.Cells(2, i + 1).value = "คะแนนเต็มรวม"
                    End If
                    If namest = 3 Then
                        myrange.Cells(2, i + 1).value = "รหัสแบบฟอร์ม"
                    End If
                    namest = namest + 1
                End If

            Next
            ' With CheckBox3, this query returns people joined through mev_evl as PNT_Person_1,
            ' with the extra fields for columns 2 to 9. It is limited to the set_id in the query
            ' and to education rows whose EducateLevel is 1. Without CheckBox3 it returns the
            ' evaluated person from PNT_Person with code, name, set code, mev_evl, document code
            ' and total point. Both are ordered by person code, which fixes the order of sheet
            ' rows.
            If CheckBox3.Checked = True Then
                sql = "SELECT DISTINCT                     PNT_Person_1.PersonID, EVM_SetEvolution.set_code, PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS fl, PNT_Person_1.PersonCode,                       EVP_MainEvolution.mev_evl, EVP_MainEvolution.mev_code, EVP_MainEvolution.mev_totalpoint, PNM_Cmb2.Cmb2NameT, PNM_Position_1.PositionNameT,                       PNM_Sex.SexT, dbo.date1(PNT_Person_1.BirthDate, GETDATE()) AS Age, PNT_Person_1.StartDate, PNT_Person_1.PassDate, PNM_Degree.DegreeT,                       dbo.date1(PNT_Person_1.StartDate, GETDATE()) AS workold, EVP_MainEvolution.Finalpoint, EVP_MainEvolution.Strengthsmemo FROM         PNM_Sex RIGHT OUTER JOIN                      PNT_Person AS PNT_Person_1 ON PNM_Sex.SexID = PNT_Person_1.SexID LEFT OUTER JOIN                     PNM_Position AS PNM_Position_1 ON PNT_Person_1.PositionID = PNM_Position_1.PositionID LEFT OUTER JOIN                      PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID RIGHT OUTER JOIN                      EVP_MainEvolution AS EVP_MainEvolution LEFT OUTER JOIN                      EVM_Month AS EVM_Month ON EVP_MainEvolution.mon_id = EVM_Month.mon_id LEFT OUTER JOIN                      EVM_Year AS EVM_Year ON EVP_MainEvolution.yea_id = EVM_Year.yea_id LEFT OUTER JOIN                      EVP_DetailEvolution AS EVP_DetailEvolution ON EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id LEFT OUTER JOIN                      EVM_SetEvolution AS EVM_SetEvolution ON EVP_MainEvolution.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN                      EVP_Leave AS EVP_Leave ON EVP_MainEvolution.mev_id = EVP_Leave.mev_id ON PNT_Person_1.PersonID = EVP_MainEvolution.mev_evl LEFT OUTER JOIN                      EVM_Grade AS EVM_Grade ON EVP_MainEvolution.gde_id = EVM_Grade.gde_id LEFT OUTER JOIN                      PNM_Initial AS PNM_Initial_1 ON PNT_Person_1.InitialID = PNM_Initial_1.InitialID LEFT OUTER JOIN                      EVP_Header_SetEvolution AS EVP_Header_SetEvolution ON EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id LEFT OUTER JOIN                      EVM_EvolutionHeader AS EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id LEFT OUTER JOIN                      PNM_Degree RIGHT OUTER JOIN                     PNT_Education ON PNM_Degree.DegreeID = PNT_Education.DegreeID ON PNT_Person_1.PersonID = PNT_Education.PersonID     where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "" & _
"   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "'  " & _
"and  EVP_MainEvolution.set_id = 612  and PNT_Education.EducateLevel = 1    " & _
"order by PNT_Person_1.Personcode"

            Else
                sql = "SELECT   distinct   PNT_Person.PersonID , EVM_SetEvolution.set_CODE,  " & _
"PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  " & _
",PNT_Person.Personcode, EVP_MainEvolution.mev_evl ," & _
"EVP_MainEvolution.mev_code,EVP_MainEvolution.mev_totalpoint" & _
" FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
"     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
"     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
"     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"       EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
"     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
"     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
"       EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
"     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
"     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
"     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID" & _
"     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"       PNT_Person.InitialID = PNM_Initial.InitialID" & _
"     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
"     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
"     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
"     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
"         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "" & _
"   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "'    order by PNT_Person.Personcode"
            End If

            ' A missing row table on the first export is tolerated in the same way as the others.
            Try
                ds_table.Tables("row").Clear()
            Catch ex As Exception
            End Try

            da.GetDataset(ds_table, sql, "row", False)

            ' The count message appears only in CheckBox3 mode and only when rows were found.
            If CheckBox3.Checked = True Then
                If ds_table.Tables("row").Rows.Count <> 0 Then
                    If CheckBox3.Checked = True Then
                        MsgBox("จำนวนการประเมินบริษัท " & ds_table.Tables("row").Rows.Count & "ข้อมูล")
                    End If
                End If
            End If

            ' The data loop restarts column and code tracking from zero. j and arr keep the zeros
            ' they held since declaration.
            i = 0
            i1 = 0

            ' Fills the sheet column by column. Each pass writes one column index i, or one
            ' score/remark pair, for every row of the row table; the block after the row loop then
            ' picks the next i. wdate is an upper bound, because the loop normally leaves through
            ' Exit For once i passes wdate. For example, unchecked with codes A and B (wdate 10),
            ' passes handle i = 0, 1, 2 (A plus remark 3), 4 (B plus remark 5), then 6, 7, 8, 9
            ' for the summary, then i = 10, which writes nothing before i becomes 11 and the loop
            ' exits.
            For i2 = 1 To wdate

                ' DoEvents lets the form repaint and the progress bar redraw between passes, since
                ' the export runs on the UI thread.
                System.Windows.Forms.Application.DoEvents()
                Myarr(1) = Myarr(1) + 1
                ' Shows the percentage of passes done out of wdate, truncated. For wdate 12, after
                ' the third pass the bar shows Int(3 / 12 * 100) = 25. The bar is updated only
                ' while it is below its maximum.
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = CInt(Int((Myarr(1) / Myarr(0)) * 100))
                    XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel" & "   "
                    XtraProgressBar1.BarPerformStep(False)
                End If
                countcol = 1
                ' checkin returns to 2 after every pass, so each pass starts writing on row 3 and
                ' values line up across columns.
                checkin = checkin + 1
                For Each row As DataRow In ds_table.Tables("row").Rows

                    ' The person code is written as text: the leading apostrophe makes Excel keep
                    ' the zero padding, and the width is the number in TextBox8. For example, code
                    ' 42 with width 5 becomes '00042.
                    If i = 0 Then
                        Try
                            myrange.Cells(checkin, i + 1).value = "'" & row("Personcode").Trim.PadLeft(CInt(TextBox8.Text), "0")
                        Catch ex As Exception
                            myrange.Cells(checkin, i + 1).value = "'" & "-".Trim.PadLeft(CInt(TextBox8.Text), "0")

                        End Try
                    End If
                    If i = 1 Then
                        myrange.Cells(checkin, i + 1).value = row("fl")
                    End If
                    ' CheckBox3 adds columns 2 to 9 from the extra fields of its row query. Age
                    ' and workold get a leading apostrophe so that Excel stores them as text.
                    If CheckBox3.Checked = True Then
                        If i = 2 Then
                            myrange.Cells(checkin, i + 1).value = row("Cmb2NameT")
                        End If
                        If i = 3 Then
                            myrange.Cells(checkin, i + 1).value = row("PositionNameT")
                        End If
                        If i = 4 Then
                            myrange.Cells(checkin, i + 1).value = row("SexT")
                        End If
                        If i = 5 Then
                            myrange.Cells(checkin, i + 1).value = "'" & row("Age")
                        End If
                        If i = 6 Then
                            myrange.Cells(checkin, i + 1).value = row("StartDate")
                        End If
                        If i = 7 Then
                            myrange.Cells(checkin, i + 1).value = row("PassDate")
                        End If
                        If i = 8 Then
                            myrange.Cells(checkin, i + 1).value = "'" & row("workold")
                        End If
                        If i = 9 Then
                            myrange.Cells(checkin, i + 1).value = row("DegreeT")
                        End If
                    End If
                    ' From column 10 (CheckBox3) or 2 (otherwise), each column is either a code
                    ' pair or a summary column. i1 is reset to 0 at the first code column because
                    ' the fixed-column passes also incremented it. After the reset, i1 advances
                    ' once per pass, so st(i1) is the code of the current pair.
                    If CheckBox3.Checked = True Then
                        If i >= 10 Then
                            If i = 10 Then
                                i1 = 0
                            End If
                            ' j equals i only after the last code pair has been passed. arr then
                            ' tells which summary field, if any, belongs to this column.
                            If j = i Then
                                ' In CheckBox3 mode the four summary columns take mev_code,
                                ' Finalpoint, mev_totalpoint and Strengthsmemo straight from the
                                ' row query, with no extra lookup.
                                If arr(0) = i Then
                                    myrange.Cells(checkin, i + 1).value = row("mev_code")
                                End If
                                If arr(1) = i Then
                                    If CheckBox3.Checked = True Then
                                        myrange.Cells(checkin, i + 1).value = row("Finalpoint")
                                    Else
                                        sql = "SELECT    distinct  sum(EVP_DetailEvolution.dev_pointsum) as ss     FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
        "       EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
        "     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
        "       EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
        "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
        "       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
        "     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
        "       EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
        "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
        "       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
        "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
        "       EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
        "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
        "       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
        "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
        "       EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
        "     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
        "       PNT_Person.PositionID = PNM_Position.PositionID" & _
        "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
        "       PNT_Person.InitialID = PNM_Initial.InitialID" & _
        "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
        "       PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
        "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
        "       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
        "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
        "       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
        "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
        "       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
        "         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "" & _
        "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & SqlText(row("personcode")) & "'  and EVM_SetEvolution.set_CODE = '" & SqlText(row("set_code")) & "'  and EVP_MainEvolution.mev_evl = " & row("mev_evl") & " group by EVP_DetailEvolution.dev_pointsum"
                                        Try
                                            ds_table.Tables("rowSumpoint").Clear()
                                        Catch ex As Exception

                                        End Try
                                        Try
                                            da.GetDataset(ds_table, sql, "rowSumpoint", False)
                                            Dim Suma As Double = 0
                                            For Each row3 As DataRow In ds_table.Tables("rowSumpoint").Rows

                                                Suma = row3("ss") + Suma
                                            Next
                                            myrange.Cells(checkin, i + 1).value = Suma
                                        Catch ex As Exception
                                        End Try

                                    End If

                                End If
                                If arr(2) = i Then
                                    myrange.Cells(checkin, i + 1).value = row("mev_totalpoint")
                                End If
                                If arr(3) = i Then
                                    If CheckBox3.Checked = True Then
                                        myrange.Cells(checkin, i + 1).value = row("Strengthsmemo")
                                    Else
                                        myrange.Cells(checkin, i + 1).value = row("Set_code")
                                    End If
                                End If
                            Else
                                ' For a code pair, the score and memo for st(i1) are looked up for
                                ' each row. This CheckBox3 query matches on set code, header code
                                ' and mev_evl, and leaves out the person-code filter that the
                                ' other mode adds. SqlText doubles the apostrophes in the embedded
                                ' values.
                                If CheckBox3.Checked = True Then
                                    sql = "SELECT   distinct  EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo     FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
"     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
"     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
"     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"       EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
"     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
"     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
"       EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
"     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
"     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
"     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID" & _
"     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"       PNT_Person.InitialID = PNM_Initial.InitialID" & _
"     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
"     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
"     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
"     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
"         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "" & _
"   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and EVM_SetEvolution.set_CODE = '" & SqlText(row("set_code")) & "' and  " & _
"EVM_EvolutionHeader.hev_code =      '" & SqlText(st(i1)) & "' and EVP_MainEvolution.mev_evl = " & row("mev_evl") & "   "
                                Else
                                    sql = "SELECT   distinct  EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo     FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
            "       EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
            "     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
            "       EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
            "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
            "       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
            "     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
            "       EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
            "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
            "       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
            "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
            "       EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
            "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
            "       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
            "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
            "       EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
            "     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
            "       PNT_Person.PositionID = PNM_Position.PositionID" & _
            "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
            "       PNT_Person.InitialID = PNM_Initial.InitialID" & _
            "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
            "       PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
            "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
            "       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
            "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
            "       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
            "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
            "       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
            "         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "" & _
            "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & SqlText(row("personcode")) & "'  and EVM_SetEvolution.set_CODE = '" & SqlText(row("set_code")) & "' and  " & _
            "EVM_EvolutionHeader.hev_code =      '" & SqlText(st(i1)) & "' and EVP_MainEvolution.mev_evl = " & row("mev_evl") & ""
                                End If

                                Try
                                    ds_table.Tables("rowHEV").Clear()
                                Catch ex As Exception
                                End Try
                                da.GetDataset(ds_table, sql, "rowHEV", False)
                                ' Only the first matching row is used: dev_pointsum goes to column
                                ' i and dev_memo to the remark column i + 1. i is moved and then
                                ' put back because it is the pass's column index, read by the
                                ' following rows and by the stepping block after the row loop.
                                ' Left at i + 1, later rows would land one column to the right.
                                If ds_table.Tables("rowHEV").Rows.Count <> 0 Then

                                    myrange.Cells(checkin, i + 1).value = ds_table.Tables("rowHEV").Rows(0)("dev_pointsum")
                                    Dim savedColumn As Integer = i
                                    i = i + 1
                                    myrange.Cells(checkin, i + 1).value = ds_table.Tables("rowHEV").Rows(0)("dev_memo")
                                    i = savedColumn

                                Else
                                    ' With no match, both cells of the pair are set to empty
                                    ' strings.
                                    myrange.Cells(checkin, i + 1).value = ""
                                    Dim savedColumn As Integer = i
                                    i = i + 1
                                    myrange.Cells(checkin, i + 1).value = ""
                                    i = savedColumn
                                End If

                            End If
                        End If
                    Else
                        ' This branch uses the same scheme starting at column 2. Its summary
                        ' values are mev_code, a score summed from the detail rows, mev_totalpoint
                        ' and set_code.
                        If i >= 2 Then
                            If i = 2 Then
                                i1 = 0
                            End If
                            If j = i Then
                                If arr(0) = i Then
                                    myrange.Cells(checkin, i + 1).value = row("mev_code")

                                End If

                                If arr(1) = i Then
                                    ' The earned score is summed in two steps. The query groups by
                                    ' dev_pointsum, so it returns one row per distinct point value
                                    ' holding that value times its count; the loop then adds those
                                    ' rows. For example, detail points 5, 5 and 3 give rows 10 and
                                    ' 3, written as 13. Null sums are skipped, and any error
                                    ' leaves the cell empty.
                                    sql = "SELECT    sum(EVP_DetailEvolution.dev_pointsum) as ss     FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
    "       EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
    "     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
    "       EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
    "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
    "       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
    "     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
    "       EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
    "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
    "       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
    "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
    "       EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
    "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
    "       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
    "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
    "       EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
    "     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
    "       PNT_Person.PositionID = PNM_Position.PositionID" & _
    "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
    "       PNT_Person.InitialID = PNM_Initial.InitialID" & _
    "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
    "       PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
    "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
    "       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
    "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
    "       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
    "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
    "       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
    "         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "" & _
    "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & SqlText(row("personcode")) & "'  and EVM_SetEvolution.set_CODE = '" & SqlText(row("set_code")) & "'  and EVP_MainEvolution.mev_evl = " & row("mev_evl") & " group by EVP_DetailEvolution.dev_pointsum"
                                    Try
                                        ds_table.Tables("rowSumpoint").Clear()
                                    Catch ex As Exception

                                    End Try
                                    Try
                                        da.GetDataset(ds_table, sql, "rowSumpoint", False)
                                        Dim Suma As Double = 0
                                        For Each row3 As DataRow In ds_table.Tables("rowSumpoint").Rows

                                            If Not IsDBNull(row3("ss")) Then Suma = row3("ss") + Suma
                                        Next
                                        myrange.Cells(checkin, i + 1).value = Suma
                                    Catch ex As Exception
                                    End Try


                                End If
                                If arr(2) = i Then
                                    myrange.Cells(checkin, i + 1).value = row("mev_totalpoint")

                                End If
                                If arr(3) = i Then
                                    myrange.Cells(checkin, i + 1).value = row("Set_code")

                                End If

                            Else
                                If CheckBox3.Checked = True Then
                                    sql = "SELECT   distinct  EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo     FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
"       EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
"     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
"       EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
"     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
"       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
"     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
"       EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
"     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
"       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
"     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
"       EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
"     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
"       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
"     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
"       EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
"     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
"       PNT_Person.PositionID = PNM_Position.PositionID" & _
"     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
"       PNT_Person.InitialID = PNM_Initial.InitialID" & _
"     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
"       PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
"     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
"       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
"     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
"       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
"     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
"       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
"         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "" & _
"   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and EVM_SetEvolution.set_CODE = '" & SqlText(row("set_code")) & "' and  " & _
"EVM_EvolutionHeader.hev_code =      '" & SqlText(st(i1)) & "' and EVP_MainEvolution.mev_evl = " & row("mev_evl") & ""
                                Else
                                    ' Without CheckBox3, the lookup also filters on the row's
                                    ' person code as well as set code, header code and mev_evl.
                                    sql = "SELECT   distinct  EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo     FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " & _
    "       EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
    "     LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
    "       EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
    "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
    "       EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
    "     LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
    "       EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
    "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
    "       EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
    "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
    "       EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
    "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
    "       EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
    "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
    "       EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
    "     LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
    "       PNT_Person.PositionID = PNM_Position.PositionID" & _
    "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
    "       PNT_Person.InitialID = PNM_Initial.InitialID" & _
    "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
    "       PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
    "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
    "       EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
    "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
    "       PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
    "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
    "       EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
    "         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "" & _
    "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & SqlText(row("personcode")) & "'  and EVM_SetEvolution.set_CODE = '" & SqlText(row("set_code")) & "' and  " & _
    "EVM_EvolutionHeader.hev_code =      '" & SqlText(st(i1)) & "' and EVP_MainEvolution.mev_evl = " & row("mev_evl") & ""
                                End If
                                Try
                                    ds_table.Tables("rowHEV").Clear()
                                Catch ex As Exception
                                End Try
                                da.GetDataset(ds_table, sql, "rowHEV", False)
                                ' The pair is written the same way as in the CheckBox3 branch:
                                ' first matching row only, with i restored afterwards.
                                If ds_table.Tables("rowHEV").Rows.Count <> 0 Then

                                    myrange.Cells(checkin, i + 1).value = ds_table.Tables("rowHEV").Rows(0)("dev_pointsum")
                                    Dim savedColumn As Integer = i
                                    i = i + 1
                                    myrange.Cells(checkin, i + 1).value = ds_table.Tables("rowHEV").Rows(0)("dev_memo")
                                    i = savedColumn

                                Else
                                    myrange.Cells(checkin, i + 1).value = ""
                                    Dim savedColumn As Integer = i
                                    i = i + 1
                                    myrange.Cells(checkin, i + 1).value = ""
                                    i = savedColumn
                                End If

                            End If
                        End If
                    End If
                    ' Moves to the next sheet row for the next row of the row table.
                    checkin = checkin + 1
                Next

                ' After each pass, if the column just filled held the last header code st(dc - 1),
                ' the summary columns are placed past its remark column: j and arr(0) to arr(3)
                ' become i + 2 to i + 5. For example, unchecked with codes A and B, B sits at
                ' column 4, so arr becomes 6, 7, 8, 9. In every case checkin returns to 2. The
                ' catch handles st(i1) or st(dc - 1) falling outside st, as happens once the codes
                ' run out, and still resets checkin.
                Try
                    If (i >= 10 OrElse (i >= 2 AndAlso CheckBox3.Checked = False)) AndAlso st(i1) = st(dc - 1) Then
                        j = i + 2
                        arr(0) = j
                        arr(1) = arr(0) + 1
                        arr(2) = arr(1) + 1
                        arr(3) = arr(2) + 1
                        checkin = 2
                    Else
                        checkin = 2
                    End If
                Catch ex As Exception
                    checkin = 2
                End Try

                ' i1 advances after every pass, including fixed and summary passes.
                i1 = i1 + 1
                ' Sets the next column. Fixed columns advance by one and code columns by two,
                ' skipping their remark column. Summary columns (j = i) advance by one, with j
                ' following i so that every later column is treated as summary. Once i passes
                ' wdate the loop ends; otherwise it stops after wdate passes.
                If CheckBox3.Checked = True Then
                    If i >= 10 Then
                        If j = i Then
                            i = i + 1
                            j = i
                            If i > wdate Then
                                Exit For
                            End If
                        Else
                            i = i + 2
                        End If
                    Else
                        i = i + 1
                    End If
                Else
                    If i >= 2 Then
                        If j = i Then
                            i = i + 1
                            j = i
                            If i > wdate Then
                                Exit For
                            End If
                        Else
                            i = i + 2
                        End If
                    Else
                        i = i + 1
                    End If
                End If
            Next

            Try
                ' Excel is shown only after all cells are written; an error while showing it is
                ' ignored.
                Oexcel.Visible = True
            Catch ex As Exception

            End Try
            XtraProgressBar1.Visible = False
        Catch ex As Exception
            ' Reports the message of the exception that stopped the export. The hidden Excel
            ' instance is then closed without saving.
            MsgBox(Err.Description)
            QuitUnsaved(Oexcel)
        End Try
        ' GroupBox4 is hidden after both the normal path and the failure path.
        GroupBox4.Visible = False
    End Sub

    ''' <summary>
    ''' Closes the hidden Excel of an export that failed, without a save prompt, and releases it.
    ''' An error while closing is ignored.
    ''' </summary>
    Friend Shared Sub QuitUnsaved(ByVal app As Microsoft.Office.Interop.Excel.Application)
        Try
            ' Alerts are turned off before Quit, so the unsaved new workbook does not make Excel
            ' ask whether to save.
            app.DisplayAlerts = False
            app.Quit()
            ' Drops the .NET wrapper's hold on the Excel application object after it has quit.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(app)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Turns a field value into text for a single-quoted SQL literal. Convert.ToString gives an
    ''' empty string for DBNull or Nothing, and each apostrophe is doubled, so it's becomes it''s.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function


End Class
