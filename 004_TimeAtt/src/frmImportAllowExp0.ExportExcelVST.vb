' Builds an Excel workbook through Office interop from the evaluations of one month, year and
' round number chosen on the form, and then shows it to the user without saving it. The method
' first reads the distinct criteria codes and optional header texts. It writes a title in row 1
' and column headers in row 2, then fills the sheet one column per pass, writing that column for
' every evaluation row from row 3 down. Columns run as twelve fixed person and form fields, then a
' score and note pair per criterion, then a trailing block of sixteen summary and memo fields
' whose start is recorded once the last criterion is written. It shares ds_table, da, sql and the
' form's controls with the rest of the class, and reuses fixed table names in ds_table, so each
' query clears its table before filling it.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.Data
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Globalization
Imports System.Data.SqlClient
Imports System.IO.Ports '''''''''' IS USE FOR COMMPort
Imports ClosedXML.Excel ''https://closedxml.codeplex.com/releases
Imports Sys
Imports System.Threading


Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form


#Region "Eva Import"

    ''' <summary>
    ''' The filters come from ccmMonth, cmbYear and Txtno, CheckBox4 picks raw points over point
    ''' sums, and TextBox8 gives the padding width for evaluator codes. Header row 2 and the data
    ''' columns are built by two separate loops, so their column layouts are kept in step only by
    ''' hand, and a change to one needs the same change in the other. Failures not caught locally
    ''' end in the outer Catch.
    ''' </summary>
    Public Sub ExportExcelstdVST() ''' EXPORT FOR EXCEL




        Dim appexcel As Microsoft.Office.Interop.Excel.Application
        Dim rgData As Microsoft.Office.Interop.Excel.Range
        Dim wbWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim Row1 As Integer
        Dim Row2 As Integer
        Dim kcolCount As Integer
        Dim p As Integer
        Dim strName As String
        ' Excel is started before the Try, so a failure to start it is not handled in this method
        ' and reaches the caller.
        appexcel = New Microsoft.Office.Interop.Excel.Application()
        ' The thread culture is set to en-US and stays so after the method returns. It governs how
        ' dates and numbers become text when they are joined into strings below, such as the date
        ' range in column 7.
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("en-US")

        Dim dtRows As New Mydata(adoConn, "", "")
        Dim i As Integer
        Dim rowCount1 As Long
        Dim BarComplet1 As Long
        Dim ds As New DataSet
        Dim n As Integer
        Dim n2 As Integer
        Dim BarComplet As Long
        Dim barfullstep As Integer
        Dim cTarGetSheet As String
        Dim f As Integer
        Dim ts As Integer
        Dim Rootdata As String
        Dim Range As String
        Dim col123 As Integer
        Dim col As Integer
        Dim n1 As Integer
        Dim j As Integer
        Dim barStep(0 To 2) As Long
        Dim starCol(0 To 15) As Long
        Dim indexstarcol As Long
        Dim nRepeat As Integer
        Dim intRepeat As Integer
        Dim iCollEv As Integer
        Dim iTem As Integer
        Dim iTemHead As Integer
        Dim iColT As Integer
        Dim iColT2 As Integer




        Dim rngMaster As Microsoft.Office.Interop.Excel.Range


        Dim wksMaster As Microsoft.Office.Interop.Excel.Worksheet


        Dim intLastrowMaster As Integer


        Dim Maxcol As Integer


        Dim datebuddhist As Integer
        Dim setdate As String
        Try

            wbWorkBook = appexcel.Workbooks.Add

            wksMaster = wbWorkBook.Worksheets("sheet1")

            ' Here intLastrowMaster holds the Export row count only to size rngMaster. It is
            ' reassigned from the criteria count before the fill loop uses it.
            intLastrowMaster = ds_table.Tables("Export").Rows.Count

            ' Math.Max keeps the range at least one row tall when the Export table is empty.
            rngMaster = wksMaster.Range("A1", "Z" & System.Math.Max(intLastrowMaster, 1)) ''' SHEET BHENCH MARK

            '''''''''''' CHECK VST
            Row2 = 0
            ' Row1 is raised by one before a pass writes, so starting at 2 puts the first
            ' evaluation in row 3, under the headers.
            Row1 = 2
            col123 = 1
            ts = 0
            barStep(0) = 0
            barStep(1) = 0
            barStep(2) = 0
            ' barStep(0) is the progress denominator. This Export count is replaced by Maxcol once
            ' the criteria are counted, and barStep(1) counts finished column passes.
            barStep(0) = ds_table.Tables("Export").Rows.Count

            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0

            Dim ChkRepeat As Integer
            ChkRepeat = 0
            ' This query does not exclude a null hev_code, so when a left join yields a null code
            ' its count is one more than the criteria list read later into col.
            sql = "SELECT   distinct       EVM_EvolutionHeader.hev_code " & _
           " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "'    order by  EVM_EvolutionHeader.hev_code"


            Try
                ' The Try covers the first run, when ds_table has no table of that name yet, the
                ' lookup returns Nothing and Clear throws. The same guard comes before every query
                ' below.
                ds_table.Tables("Maxcol").Clear()
            Catch ex As Exception
            End Try

            da.GetDataset(ds_table, sql, "Maxcol", False)


            intLastrowMaster = ds_table.Tables("Maxcol").Rows.Count ''''CHECK REPEAT
            ' Each criterion is allowed 12 columns plus 18 more, and this value bounds both the
            ' header loop and the number of column passes. For example, 2 criteria give 2 * 12 +
            ' 18 = 42. With at least one criterion it is never less than 2 * count + 28, the
            ' column of the last trailing header.
            intLastrowMaster = intLastrowMaster * 12 + 18

            Maxcol = intLastrowMaster  ''''CHECK REPEAT

            barStep(0) = Maxcol

            ''''''''' LINK TO DETAIL COLUMN

            sql = "SELECT   distinct    EVP_MainEvolution.Evavst1T , EVP_MainEvolution.Evavst2T , EVP_MainEvolution.Evavst3T , EVP_MainEvolution.Evavst4T , EVP_MainEvolution.Evavst5T   " & _
            " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and  EVP_MainEvolution.Evavst1T is not null    "
            Try
                ds_table.Tables("VST").Clear()
            Catch ex As Exception
            End Try
            ' Only the first VST row is read. Its five Evavst texts become the labels of the two
            ' memo groups in the trailing headers, each with a suffix naming who fills it in.
            ' Built-in defaults are used when the round has no row with a non-null Evavst1T.
            da.GetDataset(ds_table, sql, "VST", False)

            ' These are the same criteria as the count above, minus a null code, in hev_code
            ' order. That order fixes both the criterion header columns and the col index used
            ' when scores are looked up.
            sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code " & _
           " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and EVM_EvolutionHeader.hev_code is not null    order by  EVM_EvolutionHeader.hev_code"

            Try
                ds_table.Tables("col").Clear()
            Catch ex As Exception
            End Try

            da.GetDataset(ds_table, sql, "col", False)

            ' hevCode has one slot more than there are criteria. The extra last slot stays Nothing
            ' and is written to one header cell, which the first trailing label overwrites in the
            ' same iteration.
            Dim hevCode(0 To ds_table.Tables("col").Rows.Count) As String
            Dim hevRow As Integer
            hevRow = 0 ''''''''CHECK REPEAT
            col = 0

            ' kcolCount keeps the criteria count for the fill loop, where hevCode(kcolCount - 1)
            ' marks the last criterion.
            kcolCount = ds_table.Tables("col").Rows.Count
            wksMaster.Cells(1, 1).value = StrToHeadFile
            ' Header column i + 1 follows the same layout as data column f + 1 in the fill loop.
            ' Columns 1 to 12 hold fixed labels, criteria begin at column 13, and the trailing
            ' labels follow.
            For i = 0 To Maxcol - 1
                If i = 0 Then
                    wksMaster.Cells(2, i + 1).value = "รหัสการประเมิน"
                End If
                If i = 1 Then
                    wksMaster.Cells(2, i + 1).value = "รหัสแบบฟอร์ม"
                End If
                If i = 2 Then
                    wksMaster.Cells(2, i + 1).value = "ชื่อแบบฟอร์ม"
                End If
                If i = 3 Then
                    wksMaster.Cells(2, i + 1).value = "ครั้งที่ประเมิน"
                End If
                If i = 4 Then
                    wksMaster.Cells(2, i + 1).value = "ปีที่ประเมิน"
                End If
                If i = 5 Then
                    wksMaster.Cells(2, i + 1).value = "เดือนที่ประเมิน"
                End If
                If i = 6 Then
                    wksMaster.Cells(2, i + 1).value = "ช่วงวันที่ประเมิน"
                End If
                If i = 7 Then
                    wksMaster.Cells(2, i + 1).value = "รหัสพนักงาน"
                End If
                If i = 8 Then
                    wksMaster.Cells(2, i + 1).value = "ชื่อพนักงาน"
                End If
                If i = 9 Then
                    wksMaster.Cells(2, i + 1).value = "ตำแหน่ง"
                End If
                If i = 10 Then
                    wksMaster.Cells(2, i + 1).value = "ฝ่าย"
                End If

                If i = 11 Then
                    wksMaster.Cells(2, i + 1).value = "วันเริ่มงาน"
                End If

                If i = 12 Then

                    ' The array is filled on reaching column 13, and col ends equal to the
                    ' criteria count. col is then set to 1 because hevCode(0) is written at once.
                    For Each dr In ds_table.Tables("col").Rows
                        hevCode(col) = dr("hev_code")
                        col = col + 1
                    Next


                    wksMaster.Cells(2, i + 1).value = hevCode(0)
                    col = 1
                    ' nRepeat is an Integer, so False and True store 0 and -1. Here it only
                    ' alternates between a note header and a criterion header.
                    nRepeat = False ''''''''CHECK REPEAT
                End If

                ' After the first criterion, passes alternate a note header and the next code.
                ' With two criteria, column 13 gets hevCode(0), 14 a note, 15 hevCode(1) and 16 a
                ' note. At 17 col equals 2, so the empty hevCode(2) is written and col becomes 3.
                If i > 12 Then
                    If col <= ds_table.Tables("col").Rows.Count Then
                        If nRepeat = False Then ''''''''CHECK REPEAT
                            wksMaster.Cells(2, i + 1).value = "หมายเหตุ"
                            nRepeat = True
                        Else
                            wksMaster.Cells(2, i + 1).value = hevCode(col)
                            col = col + 1
                            nRepeat = False
                        End If
                    End If
                End If

                ' Once col is past the criteria count, hevRow numbers the trailing headers. The
                ' first one lands in the same iteration as the empty slot and overwrites it, so
                ' with two criteria the block runs from column 17 to 32. With no criteria, col is
                ' already past zero at column 13, so the block starts there.
                If col > ds_table.Tables("col").Rows.Count Then
                    If hevRow = 0 Then
                        wksMaster.Cells(2, i + 1).value = "รหัสเอกสารการประเมิน"
                    End If

                    If hevRow = 1 Then
                        wksMaster.Cells(2, i + 1).value = "คะแนนได้รวม"
                    End If

                    If hevRow = 2 Then
                        wksMaster.Cells(2, i + 1).value = "คะแนนเต็มรวม"
                    End If

                    If hevRow = 3 Then
                        wksMaster.Cells(2, i + 1).value = "รหัสแบบฟอร์ม"
                    End If

                    If hevRow = 4 Then
                        ' hevRow 4 to 8 are the self-entered group, matched in the fill loop to
                        ' the memo fields ending in self, in the same order.
                        If ds_table.Tables("VST").Rows.Count > 0 Then
                            wksMaster.Cells(2, i + 1).value = ds_table.Tables("VST").Rows(0)("Evavst1T") & "(ผู้ถูกประเมินกรอก)"
                        Else
                            wksMaster.Cells(2, i + 1).value = "จุดแข็งของผู้ถูกประเมิน(ผู้ถูกประเมินกรอก)"
                        End If
                    End If

                    If hevRow = 5 Then
                        If ds_table.Tables("VST").Rows.Count > 0 Then
                            wksMaster.Cells(2, i + 1).value = ds_table.Tables("VST").Rows(0)("Evavst2T") & "(ผู้ถูกประเมินกรอก)"
                        Else
                            wksMaster.Cells(2, i + 1).value = "เรื่องที่จะประเมินผลงานในครั้งต่อไป(ผู้ถูกประเมินกรอก)"
                        End If
                    End If


                    If hevRow = 6 Then
                        If ds_table.Tables("VST").Rows.Count > 0 Then
                            wksMaster.Cells(2, i + 1).value = ds_table.Tables("VST").Rows(0)("Evavst3T") & "(ผู้ถูกประเมินกรอก)"
                        Else
                            wksMaster.Cells(2, i + 1).value = "ข้อที่ต้องปรับปรุงในส่วน Competency(ผู้ถูกประเมินกรอก)"
                        End If
                    End If

                    If hevRow = 7 Then
                        If ds_table.Tables("VST").Rows.Count > 0 Then
                            wksMaster.Cells(2, i + 1).value = ds_table.Tables("VST").Rows(0)("Evavst4T") & "(ผู้ถูกประเมินกรอก)"
                        Else
                            wksMaster.Cells(2, i + 1).value = "ข้อที่ต้องปรับปรุงในส่วน KPI(ผู้ถูกประเมินกรอก)"
                        End If
                    End If

                    If hevRow = 8 Then
                        If ds_table.Tables("VST").Rows.Count > 0 Then
                            wksMaster.Cells(2, i + 1).value = ds_table.Tables("VST").Rows(0)("Evavst5T") & "(ผู้ถูกประเมินกรอก)"
                        Else
                            wksMaster.Cells(2, i + 1).value = "ความคิดเห็นของผู้ประเมินหรือหมายเหตุ(ผู้ถูกประเมินกรอก)"
                        End If
                    End If


                    ' hevRow 9 and 10 label the evaluator code and name, which the fill loop looks
                    ' up by mev_evl.
                    If hevRow = 9 Then
                        wksMaster.Cells(2, i + 1).value = "รหัสผู้ประเมิน"
                    End If

                    If hevRow = 10 Then
                        wksMaster.Cells(2, i + 1).value = "ชื่อผู้ประเมิน"
                    End If

                    If hevRow = 11 Then
                        ' hevRow 11 to 15 repeat the five texts with the other suffix, matched to
                        ' the memo fields without self.
                        If ds_table.Tables("VST").Rows.Count > 0 Then
                            wksMaster.Cells(2, i + 1).value = ds_table.Tables("VST").Rows(0)("Evavst1T") & "(ผู้บังคับบัญชา)"
                        Else
                            wksMaster.Cells(2, i + 1).value = "จุดแข็งของผู้ถูกประเมิน(ผู้บังคับบัญชา)"
                        End If
                    End If

                    If hevRow = 12 Then
                        If ds_table.Tables("VST").Rows.Count > 0 Then
                            wksMaster.Cells(2, i + 1).value = ds_table.Tables("VST").Rows(0)("Evavst2T") & "(ผู้บังคับบัญชา)"
                        Else
                            wksMaster.Cells(2, i + 1).value = "เรื่องที่จะประเมินผลงานในครั้งต่อไป(ผู้บังคับบัญชา)"
                        End If
                    End If


                    If hevRow = 13 Then
                        If ds_table.Tables("VST").Rows.Count > 0 Then
                            wksMaster.Cells(2, i + 1).value = ds_table.Tables("VST").Rows(0)("Evavst3T") & "(ผู้บังคับบัญชา)"
                        Else
                            wksMaster.Cells(2, i + 1).value = "ข้อที่ต้องปรับปรุงในส่วน Competency(ผู้บังคับบัญชา)"
                        End If
                    End If

                    If hevRow = 14 Then
                        If ds_table.Tables("VST").Rows.Count > 0 Then
                            wksMaster.Cells(2, i + 1).value = ds_table.Tables("VST").Rows(0)("Evavst4T") & "(ผู้บังคับบัญชา)"
                        Else
                            wksMaster.Cells(2, i + 1).value = "ข้อที่ต้องปรับปรุงในส่วน KPI(ผู้บังคับบัญชา)"
                        End If
                    End If

                    If hevRow = 15 Then
                        If ds_table.Tables("VST").Rows.Count > 0 Then
                            wksMaster.Cells(2, i + 1).value = ds_table.Tables("VST").Rows(0)("Evavst5T") & "(ผู้บังคับบัญชา)"
                        Else
                            wksMaster.Cells(2, i + 1).value = "ความคิดเห็นของผู้ประเมินหรือหมายเหตุ(ผู้บังคับบัญชา)"
                        End If
                    End If

                    ' hevRow rises only on trailing iterations, so it counts trailing columns from
                    ' 0. Past 15 no label matches and those cells stay blank.
                    hevRow = hevRow + 1
                End If

            Next


            ' Each row of this result becomes one sheet row, ordered by person code. Every column
            ' pass walks it in the same order, so a sheet row always holds the same result row.
            ' mev_evl from here keys every per-criterion and evaluator lookup.
            sql = "SELECT DISTINCT  EVP_MainEvolution.mev_no, EVM_SetEvolution.set_name, " & _
            " EVP_MainEvolution.mev_remark, EVP_MainEvolution.Kpimemo, EVP_MainEvolution.Competencymemo, EVP_MainEvolution.Nexttimememo, EVP_MainEvolution.Strengthsmemo," & _
            "EVP_MainEvolution.mev_remarkself, EVP_MainEvolution.Kpimemoself, EVP_MainEvolution.Competencymemoself, EVP_MainEvolution.Nexttimememoself, EVP_MainEvolution.Strengthsmemoself, " & _
            " PNT_Person.PersonID, " & _
            "                        EVM_SetEvolution.set_code, PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS fl, PNT_Person.PersonCode, EVP_MainEvolution.mev_evl, EVP_MainEvolution.mev_code, EVP_MainEvolution.mev_totalpoint, " & _
            "                         EVP_MainEvolution.mev_sumpoint, PNM_Cmb1.Cmb1NameT, PNM_Position.PositionNameT, dbo.PNM_Cmb2.Cmb2NameT, EVM_Month.mon_nameT, EVM_Year.yea_nameT, EVM_SetEvolution.DateF, EVM_SetEvolution.DateE, " & _
            "                         PNT_Person.StartDate" & _
" FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
"                         PNT_Person AS PNT_Person ON  PNM_Cmb2.Cmb2ID = PNT_Person.Cmb2ID RIGHT OUTER JOIN " & _
                        "                         EVP_MainEvolution AS EVP_MainEvolution LEFT OUTER JOIN" & _
    "                          EVM_Month AS EVM_Month ON EVP_MainEvolution.mon_id = EVM_Month.mon_id LEFT OUTER JOIN" & _
    "                          EVM_Year AS EVM_Year ON EVP_MainEvolution.yea_id = EVM_Year.yea_id LEFT OUTER JOIN" & _
    "                          EVP_DetailEvolution AS EVP_DetailEvolution ON EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id ON PNT_Person.PersonID = EVP_MainEvolution.PersonID LEFT OUTER JOIN" & _
    "                          EVM_SetEvolution AS EVM_SetEvolution ON EVP_MainEvolution.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN" & _
    "                          EVP_Leave AS EVP_Leave ON EVP_MainEvolution.mev_id = EVP_Leave.mev_id LEFT OUTER JOIN" & _
    "                          PNT_Person AS PNT_Person_1 ON EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID LEFT OUTER JOIN" & _
    "                          EVM_Grade AS EVM_Grade ON EVP_MainEvolution.gde_id = EVM_Grade.gde_id LEFT OUTER JOIN" & _
    "                         PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN" & _
    "                          PNM_Initial AS PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID LEFT OUTER JOIN" & _
    "                          PNM_Initial AS PNM_Initial_1 ON PNT_Person_1.InitialID = PNM_Initial_1.InitialID LEFT OUTER JOIN" & _
    "                          EVP_Header_SetEvolution AS EVP_Header_SetEvolution ON EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id LEFT OUTER JOIN" & _
    "                          PNM_Cmb1 AS PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN" & _
    "                          EVM_EvolutionHeader AS EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id    where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "'     order by PNT_Person.Personcode"

            Try
                ds_table.Tables("row").Clear()
            Catch ex As Exception
            End Try

            da.GetDataset(ds_table, sql, "row", False)


            ' f is the zero-based sheet column that the current pass fills, and col is the
            ' criterion index. Each pass of the n loop fills one column for every row.
            f = 0
            col = 0
            For n = 1 To intLastrowMaster
                ' DoEvents lets the form repaint the progress bar between passes.
                System.Windows.Forms.Application.DoEvents()
                barStep(1) = barStep(1) + 1
                GroupBox4.Visible = True

                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' For example, with Maxcol 42 the bar reads Int(21 / 42 * 100) = 50 after pass
                    ' 21. Updates stop once the bar reaches BarMax.
                    XtraProgressBar1.BarValue = Int(barStep(1) / barStep(0) * 100)
                    XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                col123 = 1
                Row1 = Row1 + 1

                For Each dr_row In ds_table.Tables("row").Rows
                    If f = 0 Then
                        ' The leading apostrophe makes Excel store the code as text, so leading
                        ' zeros survive.
                        wksMaster.Cells(Row1, f + 1).value = "'" & dr_row("mev_code")
                    End If
                    If f = 1 Then
                        wksMaster.Cells(Row1, f + 1).value = dr_row("set_code")
                    End If

                    If f = 2 Then
                        wksMaster.Cells(Row1, f + 1).value = dr_row("set_name")
                    End If
                    If f = 3 Then
                        wksMaster.Cells(Row1, f + 1).value = dr_row("mev_no")
                    End If
                    If f = 4 Then
                        wksMaster.Cells(Row1, f + 1).value = dr_row("yea_nameT")
                    End If

                    If f = 5 Then
                        wksMaster.Cells(Row1, f + 1).value = dr_row("mon_nameT")
                    End If
                    If f = 6 Then

                        ' Both dates become text under the en-US culture set at the start.
                        wksMaster.Cells(Row1, f + 1).value = "" & dr_row("DateF") & " ถึง " & dr_row("DateE") & ""
                    End If


                    If f = 7 Then
                        wksMaster.Cells(Row1, f + 1).value = dr_row("PersonCode")
                    End If
                    If f = 8 Then
                        wksMaster.Cells(Row1, f + 1).value = dr_row("fl")
                    End If
                    If f = 9 Then
                        wksMaster.Cells(Row1, f + 1).value = dr_row("PositionNameT")
                    End If


                    If f = 10 Then
                        wksMaster.Cells(Row1, f + 1).value = dr_row("Cmb1NameT")
                    End If

                    If f = 11 Then
                        wksMaster.Cells(Row1, f + 1).value = dr_row("StartDate")
                    End If

                    ' From column 13 a pass either writes a criterion's score and note, or, once
                    ' iCollEv equals f, writes whichever starCol field equals f. Until the
                    ' trailing block is set iCollEv is 0, so every column from 13 takes the
                    ' criterion branch.
                    If f >= 12 Then
                        If f = 12 Then
                            ' col is reset to 0 on the first criterion column because each of the
                            ' twelve fixed-column passes raised it.
                            col = 0
                        End If

                        If iCollEv = f Then
                            If starCol(0) = f Then
                                wksMaster.Cells(Row1, f + 1).value = dr_row("mev_code")
                            End If
                            If starCol(1) = f Then
                                ' mev_sumpoint is written first and then replaced by the summed
                                ' detail points. If the sum query or the loop throws, the Catch
                                ' leaves mev_sumpoint in the cell.
                                wksMaster.Cells(Row1, f + 1).value = dr_row("mev_sumpoint")
                                If CheckBox4.Checked = True Then  '''' REPORT BY POINT
                                    ' Both sum queries filter on this row's person code, set code
                                    ' and evaluator, and group by dev_pointsum. The loop below
                                    ' adds the group sums back into one total, so groups summing
                                    ' to 6 and 4 give 10, stored as the text '10.
                                    sql = "SELECT     sum(EVP_DetailEvolution.dev_point) as ss     FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and pnt_person.personcode  =   '" & Replace(dr_row("personcode").ToString(), "'", "''") & "'  and EVM_SetEvolution.set_CODE = '" & Replace(dr_row("set_code").ToString(), "'", "''") & "'  and EVP_MainEvolution.mev_evl = " & dr_row("mev_evl") & " group by EVP_DetailEvolution.dev_pointsum"
                                Else  '''' REPORT BY PERCENT
                                    sql = "SELECT     sum(EVP_DetailEvolution.dev_pointsum) as ss     FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and pnt_person.personcode  =   '" & Replace(dr_row("personcode").ToString(), "'", "''") & "'  and EVM_SetEvolution.set_CODE = '" & Replace(dr_row("set_code").ToString(), "'", "''") & "'  and EVP_MainEvolution.mev_evl = " & dr_row("mev_evl") & " group by EVP_DetailEvolution.dev_pointsum"
                                End If

                                Try
                                    ds_table.Tables("rowSumpoint").Clear()
                                Catch ex As Exception
                                End Try

                                Try
                                    da.GetDataset(ds_table, sql, "rowSumpoint", False)
                                    Dim countAll As Double
                                    countAll = 0
                                    For Each dr3 In ds_table.Tables("rowSumpoint").Rows
                                        countAll = dr3("ss") + countAll
                                    Next

                                    wksMaster.Cells(Row1, f + 1).value = "'" & countAll
                                Catch ex As Exception
                                End Try

                            End If
                            ' starCol(2) and (3) hold the total points and set code, under
                            ' trailing headers 2 and 3.
                            If starCol(2) = f Then
                                wksMaster.Cells(Row1, f + 1).value = dr_row("mev_totalpoint")
                            End If
                            If starCol(3) = f Then
                                wksMaster.Cells(Row1, f + 1).value = dr_row("Set_code")
                            End If
                            If starCol(4) = f Then
                                ' starCol(4) to (8) take the self memo fields in the order of
                                ' trailing headers 4 to 8.
                                wksMaster.Cells(Row1, f + 1).value = dr_row("Strengthsmemoself") ''' IS SELF STRENGTHSMEMO
                            End If
                            If starCol(5) = f Then
                                wksMaster.Cells(Row1, f + 1).value = dr_row("Nexttimememoself") ''' SELF NEXTTIMEMEMO
                            End If
                            If starCol(6) = f Then
                                wksMaster.Cells(Row1, f + 1).value = dr_row("Competencymemoself") ''' SELF COMPETENCYMEMO
                            End If
                            If starCol(7) = f Then
                                wksMaster.Cells(Row1, f + 1).value = dr_row("Kpimemoself") ''' SELF KPIMEMO
                            End If
                            If starCol(8) = f Then
                                wksMaster.Cells(Row1, f + 1).value = dr_row("mev_remarkself") ''' SELF mev_remark
                            End If
                            If starCol(9) = f AndAlso Not IsDBNull(dr_row("mev_evl")) Then
                                ' The evaluator's code and name are looked up by mev_evl for every
                                ' row. A null evaluator, or one no person matches, leaves the cell
                                ' empty.
                                sql = " SELECT   personcode    as  t FROM   pnt_person  where personid  = " & dr_row("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch ex As Exception
                                End Try
                                da.GetDataset(ds_table, sql, "EVL", False)

                                ' The evaluator code is padded with zeros to the width typed in
                                ' TextBox8, and the leading apostrophe keeps Excel from dropping
                                ' those zeros. A non-numeric width throws into the outer Catch,
                                ' which ends the export.
                                If ds_table.Tables("EVL").Rows.Count <> 0 Then wksMaster.Cells(Row1, f + 1).value = "'" & ds_table.Tables("EVL").Rows(0)("T").Trim.PadLeft(CInt(TextBox8.Text), "0")
                            End If
                            If starCol(10) = f AndAlso Not IsDBNull(dr_row("mev_evl")) Then
                                ' The name is looked up by the same key as the code, and the EVL
                                ' table is reused for it.
                                sql = " SELECT fnamet +'   '+   lnamet   as  t FROM   pnt_person  where personid  = " & dr_row("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch ex As Exception
                                End Try
                                da.GetDataset(ds_table, sql, "EVL", False)
                                If ds_table.Tables("EVL").Rows.Count <> 0 Then wksMaster.Cells(Row1, f + 1).value = ds_table.Tables("EVL").Rows(0)("T")

                            End If
                            ' starCol(11) to (15) take the memo fields without self, in the order
                            ' of trailing headers 11 to 15.
                            If starCol(11) = f Then
                                wksMaster.Cells(Row1, f + 1).value = dr_row("Strengthsmemo")
                            End If
                            If starCol(12) = f Then
                                wksMaster.Cells(Row1, f + 1).value = dr_row("Nexttimememo")
                            End If
                            If starCol(13) = f Then
                                wksMaster.Cells(Row1, f + 1).value = dr_row("Competencymemo")
                            End If
                            If starCol(14) = f Then
                                wksMaster.Cells(Row1, f + 1).value = dr_row("Kpimemo")
                            End If
                            If starCol(15) = f Then
                                wksMaster.Cells(Row1, f + 1).value = dr_row("mev_remark")
                            End If
                        Else
                            If CheckBox4.Checked = True Then  '''' REPORT BY POINT
                                ' A criterion pass reads the detail for hevCode(col), filtered by
                                ' this row's person code, set code and evaluator. It reads
                                ' dev_point when CheckBox4 is checked and dev_pointsum otherwise,
                                ' together with dev_memo.
                                sql = "SELECT   distinct  EVP_DetailEvolution.dev_point, EVP_DetailEvolution.dev_memo    " & _
                                " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and pnt_person.personcode  =   '" & Replace(dr_row("personcode").ToString(), "'", "''") & "'  and EVM_SetEvolution.set_CODE = '" & Replace(dr_row("set_code").ToString(), "'", "''") & "' and  EVM_EvolutionHeader.hev_code =      '" & Replace(hevCode(col), "'", "''") & "' and EVP_MainEvolution.mev_evl = " & dr_row("mev_evl") & ""
                            Else
                                sql = "SELECT   distinct  EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo    " & _
                                " FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and pnt_person.personcode  =   '" & Replace(dr_row("personcode").ToString(), "'", "''") & "'  and EVM_SetEvolution.set_CODE = '" & Replace(dr_row("set_code").ToString(), "'", "''") & "' and  EVM_EvolutionHeader.hev_code =      '" & Replace(hevCode(col), "'", "''") & "' and EVP_MainEvolution.mev_evl = " & dr_row("mev_evl") & ""
                            End If

                            Try
                                ds_table.Tables("rowHEV").Clear()
                            Catch ex As Exception
                            End Try
                            da.GetDataset(ds_table, sql, "rowHEV", False)


                            ' Only the first matching detail row is used. The note goes one column
                            ' to the right, and f is raised and then restored so the pass's column
                            ' does not shift. With no match, both cells are set empty.
                            If ds_table.Tables("rowHEV").Rows.Count <> 0 Then
                                If CheckBox4.Checked = True Then  '''' REPORT BY POINT
                                    wksMaster.Cells(Row1, f + 1).value = ds_table.Tables("rowHEV").Rows(0)("dev_point")
                                Else
                                    wksMaster.Cells(Row1, f + 1).value = ds_table.Tables("rowHEV").Rows(0)("dev_pointsum")
                                End If

                                iTemHead = f
                                f = f + 1
                                wksMaster.Cells(Row1, f + 1).value = ds_table.Tables("rowHEV").Rows(0)("dev_memo")
                                f = iTemHead
                            Else
                                wksMaster.Cells(Row1, f + 1).value = ""
                                iColT = f
                                f = f + 1
                                wksMaster.Cells(Row1, f + 1).value = ""
                                f = iColT

                            End If
                        End If
                    End If
                    ' Row1 moves down one sheet row per evaluation and is reset to 2 after the
                    ' pass.
                    Row1 = Row1 + 1
                Next

                Try
                    ' Once the last criterion's score and note are written, the trailing block
                    ' starts two columns later. starCol(0..15) are consecutive, so their order
                    ' must match the trailing headers hevRow 0..15. Whenever col is beyond the
                    ' array, the index throws and the Catch still resets Row1. With no criteria,
                    ' the block is set on the pass at column 10, so it starts at column 12.
                    If (kcolCount = 0 AndAlso f = 10) OrElse (f >= 12 AndAlso hevCode(col) = hevCode(kcolCount - 1)) Then ''''''CHECK REPEAT header and detail
                        iCollEv = f + 2
                        starCol(0) = iCollEv  ''''''CHECK REPEAT header and detail
                        starCol(1) = starCol(0) + 1
                        starCol(2) = starCol(1) + 1
                        starCol(3) = starCol(2) + 1
                        starCol(4) = starCol(3) + 1
                        starCol(5) = starCol(4) + 1
                        starCol(6) = starCol(5) + 1
                        starCol(7) = starCol(6) + 1
                        starCol(8) = starCol(7) + 1
                        starCol(9) = starCol(8) + 1
                        starCol(10) = starCol(9) + 1
                        ''''''''''''''' Last TEM
                        starCol(11) = starCol(10) + 1
                        starCol(12) = starCol(11) + 1
                        starCol(13) = starCol(12) + 1
                        starCol(14) = starCol(13) + 1
                        starCol(15) = starCol(14) + 1
                        Row1 = 2
                    Else
                        Row1 = 2
                    End If
                Catch ex As Exception
                    Row1 = 2
                End Try

                ' col advances once per pass, and a criterion pass moves f by 2 to skip its note
                ' column, so col stays matched to the criterion of column f. For example, f 12
                ' pairs with col 0 and f 14 with col 1.
                col = col + 1
                If f >= 12 Then
                    ' In the trailing block f moves one column per pass and iCollEv follows it, so
                    ' every later pass stays in the trailing branch. The loop ends early once f
                    ' passes Maxcol, and columns beyond starCol(15) are left empty.
                    If iCollEv = f Then
                        f = f + 1
                        iCollEv = f
                        If f > Maxcol Then Exit For
                    Else
                        ' With two criteria, the pass at f 14 finds that hevCode(1) is the last
                        ' code and sets iCollEv to 16. f then steps from 14 to 16, and the next
                        ' pass writes starCol(0) there, in sheet column 17 under the first
                        ' trailing header.
                        f = f + 2
                    End If
                Else
                    f = f + 1
                End If
            Next

            Try
                ' Excel is shown with the workbook still unsaved, and the Try keeps a failure here
                ' from reaching the outer handler.
                appexcel.Visible = True
            Catch ex As Exception
            End Try

            XtraProgressBar1.Visible = False
        Catch ex As Exception
            ' On failure the message is shown and the progress bar is left visible. GroupBox4 is
            ' hidden on both paths. The unseen Excel is closed without saving.
            MsgBox(Err.Description)
            frmImportAllowExp.QuitUnsaved(appexcel)
        End Try
        GroupBox4.Visible = False

    End Sub

#End Region



End Class
