Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports System.Math
Imports VB = Microsoft.VisualBasic
Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form


#Region "Export Data Excel2007"

    ''' <summary>
    ''' Reads ds_table's "Export" table and fills the "Maxcol", "col", "row" and lookup tables
    ''' through da.GetDataset. Cells are addressed as oSheet.Cells(row, C + 1), so C is zero-based
    ''' while Excel columns start at 1. Errors not caught inside end the export in the outer Catch.
    ''' </summary>
    Public Sub ExportExcelstd()
        ' C is the zero-based column of the current pass, sumrow2 the sheet row being written,
        ' mocol the column budget, fieldcolumn the count of non-null heading codes, and k the
        ' index of the next trailing heading.
        Dim fieldcolumn, mocol, sumrow2, Endrow, FOLDER, I, IR, C, k, no, rr, cc, rowmov, Rowno As Integer
        Dim mark, mark2, recal, mark3, mark4, mark5, fix As Boolean
        Dim C1Excel As New Excel.Application
        ' Sets en-US on the current thread before any cell is written, so number and text
        ' conversions follow one culture whatever the machine setting. The setting stays on the
        ' thread after the method returns.
        System.Threading.Thread.CurrentThread.CurrentCulture = _
    System.Globalization.CultureInfo.CreateSpecificCulture("en-US")
        Dim Mydata1 As Mydata

        Dim Rowim As DataRow
        Dim rowcol As DataRow
        Mydata1 = New Mydata(adoConn, "", "")
        Dim ds As DataSet = New DataSet
        Endrow = 1
        Dim arr(2) As Long
        Dim rowm As DataRow
        Dim dt1 As DataTable
        Dim setfield() As Long = _
        New Long(10) {}
        Dim dtView As DataView
        Dim pdef As String
        Dim Arr1() As String
        Dim Arr2() As String
        Dim Max As Long
        Try
            Dim oBook As Excel.Workbook
            Dim oSheet As Excel.Worksheet
            Dim oSheet1 As Excel.Worksheet
            oBook = C1Excel.Workbooks.Add
            oSheet = CType(oBook.Worksheets("sheet1"), _
Microsoft.Office.Interop.Excel.Worksheet)
            ' Max and Endrow start as the row count of the "Export" table. Max is replaced further
            ' down by the column budget.
            Max = ds_table.Tables("Export").Rows.Count
            Endrow = ds_table.Tables("Export").Rows.Count
            Dim oRange As Excel.Range
            ' Endrow only sizes this range, which serves as the With target; every write goes
            ' through oSheet.Cells.
            oRange = oSheet.Range("A1", "Z" & System.Math.Max(Endrow, 1))

            Dim Srow, Scol As Integer
            Srow = 0
            sumrow2 = 2
            cc = 1
            arr(0) = 0
            arr(1) = 0
            arr(2) = 0

            ' arr(0) is the progress denominator and arr(1) counts passes. arr(0) is overwritten
            ' with the column budget once that is known.
            arr(0) = ds_table.Tables("Export").Rows.Count

            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0
            k = 0
            'Column header
            'Add ชื่อหัวตาราง

            sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code  " & _
"FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
"EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN " & _
"EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN " & _
"EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN " & _
 "PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN " & _
 "EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN " & _
 "EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN " & _
 "PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN " & _
  "EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN " & _
  "PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN " & _
  "PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN " & _
  "PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN " & _
  "EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN " & _
"PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN " & _
"EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
"        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "  " & _
" and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "'  " & _
"  order by  EVM_EvolutionHeader.hev_code"
            ' The query above lists the distinct heading codes for the chosen month, year and
            ' number. It has no null filter, so a null code produced by the outer joins counts as
            ' one more row. The Clear sits in a Try because on the first run the table is not yet
            ' in ds_table, so the lookup gives Nothing and Clear throws.
            Try
                ds_table.Tables("Maxcol").Clear()
            Catch ex As Exception

            End Try
            da.GetDataset(ds_table, sql, "Maxcol")
            mocol = ds_table.Tables("Maxcol").Rows.Count
            ' Sets the column budget to five columns per code plus thirteen. With 3 codes and no
            ' null, 3 * 5 + 13 = 28. The budget bounds both the header loop and the passes below.
            mocol = mocol * 5 + 13
            Max = mocol
            arr(0) = Max
            ' This is the same query with null codes left out. These codes, in code order, give
            ' the score headings and the lookup keys for scores.
            sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code  " & _
"FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
"EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN " & _
"EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN " & _
"EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN " & _
 "PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN " & _
 "EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN " & _
 "EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN " & _
 "PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN " & _
  "EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN " & _
  "PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN " & _
  "PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN " & _
  "PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN " & _
  "EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN " & _
"PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN " & _
"EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
"        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "  " & _
" and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and EVM_EvolutionHeader.hev_code is not null   " & _
  " order by  EVM_EvolutionHeader.hev_code"
            Try
                ds_table.Tables("col").Clear()
            Catch ex As Exception

            End Try
            da.GetDataset(ds_table, sql, "col")
            fieldcolumn = ds_table.Tables("col").Rows.Count
            ' The upper bound is the code count, so the array has one slot more than there are
            ' codes, and that last slot stays Nothing.
            Dim hevcode(ds_table.Tables("col").Rows.Count) As String

            ' During the header loop, eok indexes the next code in hevcode. Later it indexes the
            ' code whose column the current pass writes.
            Dim eok As Integer = 0
            I = 0
            With oRange
                ' Row 1 gets the title text and row 2 the headings, so data starts on row 3.
                oSheet.Cells(1, 1).value = StrToHeadFile
                ' Columns 0 to 4 get fixed person headings: evaluated employee code, name,
                ' division, department and position.
                For C = 0 To Max - 1
                    If C = 0 Then
                        oSheet.Cells(2, C + 1).value = "รหัสพนักงานที่ถูกประเมิน"
                    End If
                    If C = 1 Then
                        oSheet.Cells(2, C + 1).value = "ชื่อ-นามสกุล"
                    End If
                    If C = 2 Then
                        oSheet.Cells(2, C + 1).value = "ฝ่าย"
                    End If
                    If C = 3 Then
                        oSheet.Cells(2, C + 1).value = "แผนก"
                    End If
                    If C = 4 Then
                        oSheet.Cells(2, C + 1).value = "ตำแหน่ง"
                    End If

                    If C = 5 Then
                        ' hevcode is filled here, once, from the non-null codes.
                        For Each row As DataRow In ds_table.Tables("col").Rows
                            hevcode(eok) = row("hev_code")
                            eok = eok + 1
                        Next

                        oSheet.Cells(2, C + 1).value = hevcode(0)
                        ' eok is 1 because code 0 is already written. mark False means the next
                        ' column is that code's note column.
                        eok = 1
                        mark = False
                    End If
                    ' Columns after 5 alternate a note heading with the next code. With 3 codes, 6
                    ' is a note, 7 is code 1, 8 a note, 9 code 2 and 10 a note. At 11 the spare
                    ' slot hevcode(3) is written and eok becomes 4.
                    If C > 5 Then
                        If eok <= ds_table.Tables("col").Rows.Count Then
                            If mark = False Then
                                oSheet.Cells(2, C + 1).value = "หมายเหตุ"
                                mark = True
                            Else
                                oSheet.Cells(2, C + 1).value = hevcode(eok)
                                eok = eok + 1
                                mark = False
                            End If

                        End If
                    End If
                    ' Once eok passes the code count, each further column takes the next trailing
                    ' heading in k order. In the 3-code case this overwrites the spare slot's
                    ' empty value at 11, and headings run to 21. Columns after k = 10 get no
                    ' heading. With no codes, eok is already 1 at C = 5, so the trailing headings
                    ' start there.
                    If eok > ds_table.Tables("col").Rows.Count Then
                        If k = 0 Then
                            oSheet.Cells(2, C + 1).value = "รหัสเอกสารการประเมิน"
                        End If
                        If k = 1 Then
                            oSheet.Cells(2, C + 1).value = "คะแนนได้รวม"
                        End If
                        If k = 2 Then
                            oSheet.Cells(2, C + 1).value = "คะแนนเต็มรวม"
                        End If

                        If k = 3 Then
                            oSheet.Cells(2, C + 1).value = "รหัสแบบฟอรม์"
                        End If

                        If k = 4 Then
                            oSheet.Cells(2, C + 1).value = "จุดแข็งของผู้ถูกประเมิน"
                        End If

                        If k = 5 Then
                            oSheet.Cells(2, C + 1).value = "เรื่องที่จะประเมินผลงานในครั้งต่อไป"
                        End If

                        If k = 6 Then
                            oSheet.Cells(2, C + 1).value = "ข้อที่ต้องปรับปรุงในส่วน Competency"
                        End If

                        If k = 7 Then
                            oSheet.Cells(2, C + 1).value = "ข้อที่ต้องปรับปรุงในส่วน KPI"
                        End If


                        If k = 8 Then
                            oSheet.Cells(2, C + 1).value = "ความคิดเห็นของผู้ประเมินหรือหมายเหตุ"
                        End If

                        If k = 9 Then
                            oSheet.Cells(2, C + 1).value = "รหัสผู้ประเมิน"
                        End If

                        If k = 10 Then
                            oSheet.Cells(2, C + 1).value = "ชื่อผู้ประเมิน"
                        End If

                        k = k + 1
                    End If
                Next C
            End With
            'Add ข้อมูลในรายงาน-
            sql = "SELECT DISTINCT           EVP_MainEvolution.mev_remark, EVP_MainEvolution.Kpimemo, EVP_MainEvolution.Competencymemo, EVP_MainEvolution.Nexttimememo, EVP_MainEvolution.Strengthsmemo, PNT_Person.PersonID, " & _
        "                         EVM_SetEvolution.set_code, PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS fl, PNT_Person.PersonCode, EVP_MainEvolution.mev_evl, EVP_MainEvolution.mev_code, EVP_MainEvolution.mev_totalpoint, " & _
        "                         EVP_MainEvolution.mev_sumpoint, PNM_Cmb1.Cmb1NameT, PNM_Position.PositionNameT,  PNM_Cmb2.Cmb2NameT" & _
        " FROM             PNM_Cmb2 RIGHT OUTER JOIN " & _
                         "                         PNT_Person AS PNT_Person ON  PNM_Cmb2.Cmb2ID = PNT_Person.Cmb2ID RIGHT OUTER JOIN " & _
                         "                         EVP_MainEvolution AS EVP_MainEvolution LEFT OUTER JOIN " & _
                         "                         EVM_Month AS EVM_Month ON EVP_MainEvolution.mon_id = EVM_Month.mon_id LEFT OUTER JOIN " & _
                         "                         EVM_Year AS EVM_Year ON EVP_MainEvolution.yea_id = EVM_Year.yea_id LEFT OUTER JOIN " & _
                         "                         EVP_DetailEvolution AS EVP_DetailEvolution ON EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id ON PNT_Person.PersonID = EVP_MainEvolution.PersonID LEFT OUTER JOIN " & _
                         "                         EVM_SetEvolution AS EVM_SetEvolution ON EVP_MainEvolution.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                         "                         EVP_Leave AS EVP_Leave ON EVP_MainEvolution.mev_id = EVP_Leave.mev_id LEFT OUTER JOIN " & _
                         "                         PNT_Person AS PNT_Person_1 ON EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID LEFT OUTER JOIN " & _
                         "                         EVM_Grade AS EVM_Grade ON EVP_MainEvolution.gde_id = EVM_Grade.gde_id LEFT OUTER JOIN " & _
                        "                        PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN " & _
                         "                         PNM_Initial AS PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID LEFT OUTER JOIN " & _
                         "                         PNM_Initial AS PNM_Initial_1 ON PNT_Person_1.InitialID = PNM_Initial_1.InitialID LEFT OUTER JOIN " & _
                         "                         EVP_Header_SetEvolution AS EVP_Header_SetEvolution ON EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id LEFT OUTER JOIN " & _
             "                         PNM_Cmb1 AS PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
                         "                         EVM_EvolutionHeader AS EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
            "    where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & " " & _
            "  and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "'     order by PNT_Person.Personcode"
            ' The query above returns one row per distinct evaluation for the chosen month, year
            ' and number. Each row holds the person, form code, evaluator id and memo fields,
            ' ordered by person code. That order sets the sheet row order on every pass.
            Try
                ds_table.Tables("row").Clear()
            Catch ex As Exception

            End Try

            da.GetDataset(ds_table, sql, "row")
            ' The passes start at the first column and the first code.
            C = 0
            eok = 0

            ' Each pass writes one column, or for a code its score and memo pair, for every data
            ' row. The pass that moves C past mocol leaves through halt2: with 3 codes, pass 26
            ' moves C from 28 to 29 and jumps.
            For IR = 1 To mocol
                ' Lets the form repaint and the progress bar move during the long run of queries
                ' and interop calls. Other form events can also run in the middle of the export.
                System.Windows.Forms.Application.DoEvents()

                arr(1) = arr(1) + 1
                GroupBox4.Visible = True
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then

                    ' Shows the percentage of passes done. Pass 7 of a 28-column budget gives
                    ' Int(7 / 28 * 100) = 25. Updates stop once BarValue reaches BarMax.
                    XtraProgressBar1.BarValue = Int(arr(1) / arr(0) * 100)

                    XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "
                    XtraProgressBar1.BarPerformStep()
                End If
                cc = 1

                ' sumrow2 comes in as 2, so the first data row lands on sheet row 3. It rises by
                ' one per data row and is set back to 2 after the pass.
                sumrow2 = sumrow2 + 1

                For Each Rowim In ds_table.Tables("row").Rows

                    If C = 0 Then
                        ' The leading apostrophe makes Excel store the code as text, so leading
                        ' zeros are kept.
                        oSheet.Cells(sumrow2, C + 1).value = "'" & Rowim("Personcode")
                    End If
                    If C = 1 Then
                        oSheet.Cells(sumrow2, C + 1).value = Rowim("fl")
                    End If
                    If C = 2 Then
                        oSheet.Cells(sumrow2, C + 1).value = Rowim("Cmb1NameT")
                    End If
                    If C = 3 Then
                        oSheet.Cells(sumrow2, C + 1).value = Rowim("Cmb2NameT")
                    End If
                    If C = 4 Then
                        oSheet.Cells(sumrow2, C + 1).value = Rowim("PositionNameT")
                    End If
                    If C >= 5 Then

                        If C = 5 Then
                            ' eok was advanced once for each pass over columns 0 to 4 and is 5
                            ' here, so the first score column points it back at code 0. After
                            ' that, the end of each pass moves it to the next code.
                            eok = 0
                        End If


                        If I = C Then
                            If setfield(0) = C Then
                                oSheet.Cells(sumrow2, C + 1).value = Rowim("mev_code")
                            End If
                            If setfield(1) = C Then
                                ' Adds up the detail points of this person, form code and
                                ' evaluator. Grouping by dev_pointsum returns one sum per distinct
                                ' point value, and the loop adds these. Points 3, 3 and 4 give
                                ' rows 6 and 4 and a total of 10.
                                sql = "SELECT     sum(EVP_DetailEvolution.dev_pointsum) as ss " & _
"    FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
"EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN " & _
"EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN " & _
"EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN " & _
 "PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN " & _
 "EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN " & _
 "EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN " & _
 "PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN " & _
  "EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN " & _
  "PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN " & _
  "PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN " & _
  "PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN " & _
  "EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN " & _
"PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN " & _
"EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
"        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "  " & _
" and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & QuoteSqlText(Rowim("personcode")) & "'  and EVM_SetEvolution.set_CODE = '" & QuoteSqlText(Rowim("set_code")) & "'  and EVP_MainEvolution.mev_evl = " & Rowim("mev_evl") & " group by EVP_DetailEvolution.dev_pointsum"
                                Try
                                    ds_table.Tables("rowSumpoint").Clear()
                                Catch
                                End Try

                                ' Any failure in this lookup is swallowed, so the pass goes on to
                                ' the next field.
                                Try
                                    da.GetDataset(ds_table, sql, "rowSumpoint")
                                    Dim sum As Double = 0
                                    For Each rowSumpoint As DataRow In ds_table.Tables("rowSumpoint").Rows
                                        sum = rowSumpoint("ss") + sum
                                    Next
                                    oSheet.Cells(sumrow2, C + 1).value = da
                                Catch ex As Exception
                                End Try

                            End If
                            ' This runs after the block above for the same column, so the cell
                            ' keeps mev_sumpoint from the data row.
                            If setfield(1) = C Then
                                oSheet.Cells(sumrow2, C + 1).value = Rowim("mev_sumpoint")
                            End If

                            ' The remaining fields up to the evaluator are copied straight from
                            ' the data row, one per consecutive column.
                            If setfield(2) = C Then
                                oSheet.Cells(sumrow2, C + 1).value = Rowim("mev_totalpoint")
                            End If
                            If setfield(3) = C Then
                                oSheet.Cells(sumrow2, C + 1).value = Rowim("Set_code")
                            End If

                            If setfield(4) = C Then
                                oSheet.Cells(sumrow2, C + 1).value = Rowim("Strengthsmemo")

                            End If

                            If setfield(5) = C Then
                                oSheet.Cells(sumrow2, C + 1).value = Rowim("Nexttimememo")

                            End If

                            If setfield(6) = C Then
                                oSheet.Cells(sumrow2, C + 1).value = Rowim("Competencymemo")

                            End If

                            If setfield(7) = C Then
                                oSheet.Cells(sumrow2, C + 1).value = Rowim("Kpimemo")

                            End If
                            If setfield(8) = C Then
                                oSheet.Cells(sumrow2, C + 1).value = Rowim("mev_remark")

                            End If


                            ' The lookup runs only when the evaluator id is not null, so a null id
                            ' leaves the cell empty instead of building a query with no value.
                            If setfield(9) = C AndAlso Not IsDBNull(Rowim("mev_evl")) Then
                                ' With TextBox8 at 6, person code 123 is written as '000123. A
                                ' code already as long as the width is written unchanged.
                                sql = " SELECT   personcode    as  t FROM   pnt_person  where personid  = " & Rowim("mev_evl") & ""
                                Try

                                    ds_table.Tables("EVL").Clear()
                                Catch

                                End Try

                                da.GetDataset(ds_table, sql, "EVL")
                                ' The cell stays empty when no person matches mev_evl. CInt throws
                                ' when TextBox8 is not numeric, which ends the whole export in the
                                ' outer Catch.
                                If ds_table.Tables("EVL").Rows.Count <> 0 Then oSheet.Cells(sumrow2, C + 1).value = "'" & ds_table.Tables("EVL").Rows(0)("T").Trim.PadLeft(CInt(TextBox8.Text), "0")

                            End If

                            ' Writes the evaluator's first and last names, joined by spaces, for
                            ' the same mev_evl. No match leaves the cell empty.
                            If setfield(10) = C AndAlso Not IsDBNull(Rowim("mev_evl")) Then
                                sql = " SELECT fnamet +'   '+   lnamet   as  t FROM   pnt_person  where personid  = " & Rowim("mev_evl") & ""
                                Try

                                    ds_table.Tables("EVL").Clear()
                                Catch

                                End Try

                                da.GetDataset(ds_table, sql, "EVL")
                                If ds_table.Tables("EVL").Rows.Count <> 0 Then oSheet.Cells(sumrow2, C + 1).value = ds_table.Tables("EVL").Rows(0)("T")

                            End If

                        Else

                            ' This is the score branch. It fetches the point and memo recorded for
                            ' this person, form and evaluator under the code at hevcode(eok).
                            sql = "SELECT   distinct  EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo     FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
"EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN " & _
"EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN " & _
"EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN " & _
 "PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN " & _
 "EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN " & _
 "EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN " & _
 "PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN " & _
  "EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN " & _
  "PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN " & _
  "PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN " & _
  "PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN " & _
  "EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN " & _
"PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN " & _
"EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
"        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "  " & _
" and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & QuoteSqlText(Rowim("personcode")) & "'  and EVM_SetEvolution.set_CODE = '" & QuoteSqlText(Rowim("set_code")) & "' and  EVM_EvolutionHeader.hev_code =      '" & QuoteSqlText(hevcode(eok)) & "' and EVP_MainEvolution.mev_evl = " & Rowim("mev_evl") & ""

                            Try
                                ds_table.Tables("rowHEV").Clear()
                            Catch
                            End Try


                            da.GetDataset(ds_table, sql, "rowHEV")
                            ' Only the first returned row is used. The score goes in column C + 1
                            ' and the memo in the next column. C is raised by one and restored
                            ' through Rowno because the cell address is built from C, and the pass
                            ' needs C unchanged for the next row.
                            If ds_table.Tables("rowHEV").Rows.Count <> 0 Then
                                oSheet.Cells(sumrow2, C + 1).value = ds_table.Tables("rowHEV").Rows(0)("dev_pointsum")
                                Rowno = C
                                C = C + 1
                                oSheet.Cells(sumrow2, C + 1).value = ds_table.Tables("rowHEV").Rows(0)("dev_memo")
                                C = Rowno
                            Else
                                ' With no detail row for this code, both cells are set to empty
                                ' text.
                                oSheet.Cells(sumrow2, C + 1).value = ""
                                Rowno = C
                                C = C + 1
                                oSheet.Cells(sumrow2, C + 1).value = ""
                                C = Rowno
                            End If

                        End If



                    End If ' <- C >= x

                    ' The next data row goes one sheet row down.
                    sumrow2 = sumrow2 + 1
                Next
                'กลับไปไม่ให้เกิน fieldcolumn
                Try


                    ' When the heading just written is the last code, the trailing fields are laid
                    ' out in consecutive columns. They start two columns on, past that heading's
                    ' note column. For example, 3 codes put the scores at C = 5, 7 and 9, and the
                    ' trailing fields at 11 through 21. Until this point setfield stays all zero.
                    ' With no codes the fields are set on the pass at C = 3, so they start at 5.
                    If (fieldcolumn = 0 AndAlso C = 3) OrElse (C >= 5 AndAlso hevcode(eok) = hevcode(fieldcolumn - 1)) Then
                        mark2 = True
                        I = C + 2

                        ' Each trailing field takes the next column, so setfield(k) = I + k for k
                        ' from 0 to 10. This matches the order of the trailing headings written in
                        ' the header loop.
                        setfield(0) = I
                        setfield(1) = setfield(0) + 1
                        setfield(2) = setfield(1) + 1
                        setfield(3) = setfield(2) + 1
                        setfield(4) = setfield(3) + 1
                        setfield(5) = setfield(4) + 1
                        setfield(6) = setfield(5) + 1
                        setfield(7) = setfield(6) + 1
                        setfield(8) = setfield(7) + 1
                        setfield(9) = setfield(8) + 1
                        setfield(10) = setfield(9) + 1
                        sumrow2 = 2

                    Else
                        sumrow2 = 2

                    End If
                Catch ex As Exception
                    ' Reading hevcode outside its bounds lands here. This happens, for example,
                    ' once eok passes the spare slot, or with no codes and C at 5 or more. The row
                    ' is still reset for the next pass.
                    sumrow2 = 2
                End Try
                ' eok moves to the next code after every pass, so on score passes it follows C:
                ' code j sits at C = 5 + 2j.
                eok = eok + 1
                If C >= 5 Then
                    If I = C Then

                        C = C + 1
                        I = C
                        If C > mocol Then
                            GoTo halt2
                        End If
                    Else
                        C = C + 2
                    End If
                Else
                    C = C + 1
                End If

            Next

' Reached either from the stop above or when the pass loop ends. Showing Excel hands the unsaved
' workbook to the user. A failure to show it is ignored, and the progress bar is still hidden.
halt2:
            Try
                C1Excel.Visible = True
            Catch ex As Exception
            End Try

            XtraProgressBar1.Visible = False

        Catch ex As Exception
            ' Any error in the export ends it here with a message. The progress bar is hidden only
            ' on the success path above, while GroupBox4 is hidden on both paths. The unseen Excel
            ' is closed without saving.
            MsgBox(Err.Description)
            frmImportAllowExp.QuitUnsaved(C1Excel)
        End Try
        GroupBox4.Visible = False
    End Sub

    ''' <summary>
    ''' Turns any value into text and doubles each single quote, so the text can sit inside a quoted
    ''' SQL literal: it's becomes it''s. Convert.ToString gives an empty string for Nothing and
    ''' DBNull, so those become an empty literal.
    ''' </summary>
    Private Function QuoteSqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
#End Region

End Class
