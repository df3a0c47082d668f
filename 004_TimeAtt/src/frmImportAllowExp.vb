' Exports one evaluation round, chosen by the month, year and document number on the form, into a
' new Excel sheet that is filled one column per loop pass. Three lookups first load shared
' ds_table tables. "Maxcol" sets how many columns there are, "col" gives the ordered topic codes
' kept in str1, and "row" gives one line per person. Row 1 gets the title and row 2 a header built
' from str1. The main loop then walks idxCol from left to right and, for every person row, writes
' the code, the name, a point and memo pair per topic, and four summary columns whose places are
' kept in j and check. Points and point sums are fetched by small queries per cell, and Excel is
' left visible with the workbook unsaved.
Imports TigerLibrary
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Partial Public Class frmImportAllowExp
    Inherits Form

    ''' <summary>
    ''' Sheet layout for n topics, by zero-based idxCol: 0 person code, 1 name, then a point and
    ''' memo pair per topic at 2, 4, ... 2n, and four summary columns from 2n+2 on. Excel columns
    ''' are idxCol + 1, and person data starts on sheet row 3.
    ''' </summary>
    Public Sub ExportExcelpnm1()
        ' Excel is started before the Try, so the Catch at the end can still reach obj_app and
        ' quit it if any later step fails.
        Dim obj_app As Excel.Application = New Excel.ApplicationClass
        Dim mydb As Mydata = New Mydata(adoConn, "", "")
        Dim ds As New Data.DataSet
        Dim Rangedata As Excel.Range

        Dim idxCol As Integer
        Dim idxRow As Integer
        Dim i As Integer
        Dim rowcount1 As Integer
        Dim colCount As Integer
        Dim colH As Integer 'นับจำนวน Header
        ' Only the first two slots are read by the progress bar: hd(0) is the number of passes
        ' planned and hd(1) the number of passes done so far.
        Dim hd(2) As Long
        ' Zero-based idxCol positions of the four summary columns: document code, summed points,
        ' total points and form code. They stay 0 until the last topic column has been written,
        ' and the idxCol >= 2 guard keeps them from matching before then.
        Dim check(3) As Long
        Dim rowcount As Integer

        Try
            Dim objbook As Excel.Workbook = obj_app.Workbooks.Add
            Dim objSheet As Excel.Worksheet = objbook.Worksheets("sheet1")
            rowcount = ds_table.Tables("Export").Rows.Count
            ' All writes go through Rangedata.Cells, which counts from A1. Cells past column Z or
            ' past the Export row count still land on the sheet. An Export count of 0 keeps the
            ' address at Z1, as Excel rejects Z0.
            Rangedata = objSheet.Range("A1", "Z" & CStr(System.Math.Max(rowcount, 1)))
            colH = 0
            rowcount1 = 2
            i = 1
            'รวมผลคะนนรวม
            hd(0) = 0
            hd(1) = 0
            hd(2) = 0
            ' This row count is replaced by colCount further down, before the progress bar first
            ' reads hd(0).
            hd(0) = ds_table.Tables("Export").Rows.Count
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0


            Dim CountHev As Integer = 0
            Dim str As Boolean
            Dim j As Integer

            ' With CheckBox7 ticked, only topic codes from entries whose joined
            ' PNT_Person.PersonCode is null are counted. The other query counts every entry of the
            ' round. Quotes typed in Txtno are doubled before the text is put into the SQL.
            If CheckBox7.Checked = True Then
                sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code  " & _
            "FROM      EVP_MainEvolution EVP_MainEvolution" & _
            " LEFT OUTER JOIN EVM_Month EVM_Month ON" & _
            "        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
            "     LEFT OUTER JOIN EVM_Year EVM_Year ON" & _
            "        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
            "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON" & _
            "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
            "     LEFT OUTER JOIN PNT_Person PNT_Person ON" & _
            "        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
            "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" & _
            "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
            "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON" & _
            "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
            "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON" & _
            "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
            "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON" & _
            "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
            "     LEFT OUTER JOIN PNM_Position PNM_Position ON" & _
            "        PNT_Person.PositionID = PNM_Position.PositionID" & _
            "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON" & _
            "        PNT_Person.InitialID = PNM_Initial.InitialID" & _
            "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" & _
            "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
            "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" & _
            "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
            "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" & _
            "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
            "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" & _
            "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
            "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and PNT_Person.PersonCode is null  " & _
            "     order by  EVM_EvolutionHeader.hev_code"
            Else
                sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code  " & _
           "FROM      EVP_MainEvolution EVP_MainEvolution" & _
           " LEFT OUTER JOIN EVM_Month EVM_Month ON" & _
           "        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
           "     LEFT OUTER JOIN EVM_Year EVM_Year ON" & _
           "        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
           "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON" & _
           "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
           "     LEFT OUTER JOIN PNT_Person PNT_Person ON" & _
           "        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
           "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" & _
           "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
           "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON" & _
           "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
           "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON" & _
           "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
           "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON" & _
           "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
           "     LEFT OUTER JOIN PNM_Position PNM_Position ON" & _
           "        PNT_Person.PositionID = PNM_Position.PositionID" & _
           "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON" & _
           "        PNT_Person.InitialID = PNM_Initial.InitialID" & _
           "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" & _
           "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
           "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" & _
           "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
           "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" & _
           "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
           "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" & _
           "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
           "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "'" & _
           "   order by  EVM_EvolutionHeader.hev_code"
            End If
            ' Clear is wrapped because the "Maxcol" table does not exist on the first run. The
            ' DataSet then returns Nothing, and the exception is swallowed. The same pattern
            ' guards every later Clear.
            Try
                ds_table.Tables("Maxcol").Clear()
            Catch ex As Exception

            End Try

            da.GetDataset(ds_table, sql, "Maxcol", False)
            CountHev = ds_table.Tables("Maxcol").Rows.Count
            ' Each topic takes two columns (point and memo), plus 6 for code, name and the four
            ' summary columns. For example, 3 distinct codes give 3*2+6 = 12 columns. DISTINCT
            ' also keeps a NULL code as a row, so this count can be one higher than the "col"
            ' count.
            CountHev = CountHev * 2 + 6
            colCount = CountHev
            ' From here on progress is measured in columns, because the main loop runs once per
            ' column.
            hd(0) = colCount

            'รวม Rank

            sql = "SELECT   distinct   EVM_EvolutionHeader.hev_code  " & _
        "FROM      EVP_MainEvolution EVP_MainEvolution" & _
        " LEFT OUTER JOIN EVM_Month EVM_Month ON" & _
        "        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
        "     LEFT OUTER JOIN EVM_Year EVM_Year ON" & _
        "        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
        "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON" & _
        "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
        "     LEFT OUTER JOIN PNT_Person PNT_Person ON" & _
        "        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
        "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" & _
        "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
        "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON" & _
        "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
        "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON" & _
        "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
        "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON" & _
        "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
        "     LEFT OUTER JOIN PNM_Position PNM_Position ON" & _
        "        PNT_Person.PositionID = PNM_Position.PositionID" & _
        "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON" & _
        "        PNT_Person.InitialID = PNM_Initial.InitialID" & _
        "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" & _
        "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
        "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" & _
        "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
        "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" & _
        "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
        "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" & _
        "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
        "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and EVM_EvolutionHeader.hev_code is not null " & _
        "  order by  EVM_EvolutionHeader.hev_code"
            Try
                ds_table.Tables("col").Clear()
            Catch ex As Exception

            End Try

            ' "col" holds only non-null topic codes in hev_code order. colH is its row count, and
            ' the last-topic test in the main loop uses it through str1(colH - 1).
            da.GetDataset(ds_table, sql, "col", False)
            colH = ds_table.Tables("col").Rows.Count


            ' A VB array bound is the upper index, so str1 has Rows.Count + 1 slots. The extra
            ' last slot stays Nothing, and the header loop reads it once.
            Dim str1(ds_table.Tables("col").Rows.Count) As String
            Dim HEVPoint As Integer = 0
            Dim Posno As Integer = 0

            j = 0
            'ทำหัว
            Rangedata.Cells(1, 1).value = StrToHeadFile
            ' Header trace for topics A and B (colCount 10): A, remark, B, remark in columns 3 to
            ' 6. Columns 7 to 10 get document code, points got, full points and form code. At
            ' column 7 the empty str1(2) is written first and then overwritten by the trailing
            ' header in the same pass.
            For idxRow = 0 To colCount - 1
                If idxRow = 0 Then
                    Rangedata.Cells(2, idxRow + 1).value = "รหัสพนักงานที่ถูกประเมิน"
                End If
                If idxRow = 1 Then
                    Rangedata.Cells(2, idxRow + 1).value = "ชื่อ-นามสกุล"
                End If
                If idxRow = 2 Then
                    ' str1 is filled only here, while the header row is built. The data loop later
                    ' reads topic codes from it by Posno, so the header loop must run first.
                    For Each rowc As DataRow In ds_table.Tables("col").Rows
                        str1(HEVPoint) = rowc("hev_code")
                        HEVPoint = HEVPoint + 1
                    Next
                    Rangedata.Cells(2, idxRow + 1).value = str1(0)
                    ' HEVPoint now points at the next topic code to place. str = False makes the
                    ' next column a remark column.
                    HEVPoint = 1
                    str = False
                End If
                If idxRow > 2 Then

                    ' Columns after the first topic alternate between a remark header and the next
                    ' topic code. HEVPoint advances only on the code columns, and it goes one past
                    ' the last code, up to Rows.Count + 1.
                    If HEVPoint <=
                        ds_table.Tables("col").Rows.Count Then
                        If str = False Then
                            Rangedata.Cells(2, idxRow + 1).value = "หมายเหตุ"
                            str = True
                        Else
                            Rangedata.Cells(2, idxRow + 1).value = str1(HEVPoint)
                            HEVPoint = HEVPoint + 1
                            str = False
                        End If
                    End If

                End If
                ' Once every topic code is placed, Posno 0 to 3 give the four summary headers. If
                ' colCount is larger because "Maxcol" counted a NULL code, the extra Posno values
                ' write nothing. With no topics at all, this starts at column 3.
                If HEVPoint > ds_table.Tables("col").Rows.Count Then
                    If Posno = 0 Then
                        Rangedata.Cells(2, idxRow + 1).value = "รหัสเอกสารการประเมิน"
                    End If
                    If Posno = 1 Then
                        Rangedata.Cells(2, idxRow + 1).value = "คะแนนได้รวม"
                    End If
                    If Posno = 2 Then
                        Rangedata.Cells(2, idxRow + 1).value = "คะแนนเต็มรวม"
                    End If
                    If Posno = 3 Then
                        Rangedata.Cells(2, idxRow + 1).value = "รหัสแบบฟอร์ม"
                    End If

                    Posno = Posno + 1
                End If


            Next

            ' Person rows for the round: one per distinct evaluated person, form code, evaluator
            ' and document. They are ordered by person code, and that order sets the sheet row
            ' order.
            sql = "SELECT   distinct   PNT_Person.PersonID " & _
       ", EVM_SetEvolution.set_CODE" & _
       ",  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  " & _
       ",PNT_Person.Personcode" & _
        ", EVP_MainEvolution.mev_evl" & _
        " ,EVP_MainEvolution.mev_code" & _
        ",EVP_MainEvolution.mev_totalpoint " & _
        "FROM      EVP_MainEvolution EVP_MainEvolution" & _
        " LEFT OUTER JOIN EVM_Month EVM_Month ON" & _
        "        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
        "     LEFT OUTER JOIN EVM_Year EVM_Year ON" & _
        "        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
        "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON" & _
        "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
        "     LEFT OUTER JOIN PNT_Person PNT_Person ON" & _
        "        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
        "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" & _
        "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
        "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON" & _
        "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
        "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON" & _
        "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
        "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON" & _
        "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
        "     LEFT OUTER JOIN PNM_Position PNM_Position ON" & _
        "        PNT_Person.PositionID = PNM_Position.PositionID" & _
        "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON" & _
        "        PNT_Person.InitialID = PNM_Initial.InitialID" & _
        "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" & _
        "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
        "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" & _
        "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
        "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" & _
        "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
        "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" & _
        "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
        "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "'    order by PNT_Person.Personcode"
            Try
                ds_table.Tables("row").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds_table, sql, "row", False)
            ' A second set of rows for entries with no joined evaluated person and no education
            ' level. Its name and code come from the evaluator (mev_evl). It also carries the
            ' extra fields written when CheckBox7 is ticked.
            sql = "SELECT DISTINCT " & _
                 "                      PNT_Person_1.PersonID, EVM_SetEvolution.set_code, PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS fl, PNT_Person_1.PersonCode, " & _
                 "                      EVP_MainEvolution.mev_evl, EVP_MainEvolution.mev_code, EVP_MainEvolution.mev_totalpoint, PNM_Cmb2.Cmb2NameT, " & _
                 "                      PNM_Position_1.PositionNameT, PNM_Sex.SexT,dbo.date1(PNT_Person_1.BirthDate, GETDATE()) AS Age, PNT_Person_1.StartDate, PNT_Person_1.PassDate, " & _
                 "                      PNM_Degree.DegreeT, dbo.date1(PNT_Person_1.StartDate, GETDATE()) AS workold ,EVP_MainEvolution.Finalpoint " & _
                 "   FROM         PNM_Degree RIGHT OUTER JOIN" & _
                 "                      PNT_Education ON PNM_Degree.DegreeID = PNT_Education.DegreeID RIGHT OUTER JOIN" & _
                 "                      PNM_Sex RIGHT OUTER JOIN" & _
                 "                      PNT_Person AS PNT_Person_1 ON PNM_Sex.SexID = PNT_Person_1.SexID LEFT OUTER JOIN" & _
                 "                      PNM_Position AS PNM_Position_1 ON PNT_Person_1.PositionID = PNM_Position_1.PositionID LEFT OUTER JOIN" & _
                 "                      PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID RIGHT OUTER JOIN" & _
                 "                      EVP_MainEvolution AS EVP_MainEvolution LEFT OUTER JOIN" & _
                 "                      EVM_Month AS EVM_Month ON EVP_MainEvolution.mon_id = EVM_Month.mon_id LEFT OUTER JOIN" & _
                 "                      EVM_Year AS EVM_Year ON EVP_MainEvolution.yea_id = EVM_Year.yea_id LEFT OUTER JOIN" & _
                 "                      EVP_DetailEvolution AS EVP_DetailEvolution ON EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id LEFT OUTER JOIN" & _
                 "                      PNT_Person AS PNT_Person ON EVP_MainEvolution.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" & _
                 "                      EVM_SetEvolution AS EVM_SetEvolution ON EVP_MainEvolution.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN" & _
                 "                      EVP_Leave AS EVP_Leave ON EVP_MainEvolution.mev_id = EVP_Leave.mev_id ON " & _
                 "                      PNT_Person_1.PersonID = EVP_MainEvolution.mev_evl LEFT OUTER JOIN" & _
                 "                      EVM_Grade AS EVM_Grade ON EVP_MainEvolution.gde_id = EVM_Grade.gde_id LEFT OUTER JOIN" & _
                 "                      PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN" & _
                 "                      PNM_Initial AS PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID LEFT OUTER JOIN" & _
                 "                      PNM_Initial AS PNM_Initial_1 ON PNT_Person_1.InitialID = PNM_Initial_1.InitialID LEFT OUTER JOIN" & _
                 "                      EVP_Header_SetEvolution AS EVP_Header_SetEvolution ON EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id LEFT OUTER JOIN" & _
                 "                      PNM_Cmb1 AS PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN" & _
                 "                      EVM_EvolutionHeader AS EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id ON " & _
                 "                      PNT_Education.PersonID = PNT_Person_1.PersonID  " & _
                  "    where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and PNT_Person.PersonCode is null  and PNT_Education.EducateLevel IS NULL    " & _
                        " order by PNT_Person_1.Personcode"
            ' Loaded into the same "row" table without clearing it after the first load.
            da.GetDataset(ds_table, sql, "row", False)
            idxCol = 0
            ' Posno will index str1. Passes at columns 0 and 1 also advance it, so it is set back
            ' to 0 when column 2 starts.
            Posno = 0
            ' One pass writes one column downward for every person row. idxCol only moves at the
            ' end of the pass, by 1 or by 2, so the loop can end early through Exit For.
            For intRow1 As Integer = 1 To CountHev
                ' Lets the form repaint and the progress bar move during the long, query-heavy
                ' export.
                System.Windows.Forms.Application.DoEvents()
                hd(1) = hd(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then

                    ' Percent of passes done. For example, pass 3 of 10 columns gives Int(3 / 10 *
                    ' 100) = 30.
                    XtraProgressBar1.BarValue = Int(hd(1) / hd(0) * 100)
                    XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel" & "   "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                i = 1
                ' rowcount1 is reset to 2 after every pass, so each column starts on sheet row 3.
                rowcount1 = rowcount1 + 1
                For Each row As Data.DataRow In ds_table.Tables("row").Rows
                    If idxCol = 0 Then
                        Try
                            ' The apostrophe makes Excel keep the code as text so leading zeros
                            ' survive. PadLeft fills with zeros to the width typed in TextBox8, so
                            ' "123" with width 5 becomes "00123".
                            Rangedata.Cells(rowcount1, idxCol + 1).value() = "'" & row("Personcode").Trim.PadLeft(CType(TextBox8.Text, Integer), "0")
                        Catch ex As Exception
                            ' Reached when the code is DBNull or TextBox8 is not a number. A width
                            ' of 5 gives "0000-".
                            Rangedata.Cells(rowcount1, idxCol + 1).value = "'" & "-".Trim.PadLeft(CType(TextBox8.Text, Integer), "0")
                        End Try

                    End If
                    If idxCol = 1 Then
                        Rangedata.Cells(rowcount1, idxCol + 1).value = row("fl")
                    End If

                    ' The detail fields go to columns 3 to 10. The topic block below runs in the
                    ' same pass for idxCol >= 2 and writes the same cell after this one.
                    If CheckBox7.Checked = True Then
                        If idxCol = 2 Then
                            Rangedata.Cells(rowcount1, idxCol + 1).value = row("Cmb2NameT")
                        End If
                        If idxCol = 3 Then
                            Rangedata.Cells(rowcount1, idxCol + 1).value = row("PositionNameT")
                        End If
                        If idxCol = 4 Then
                            Rangedata.Cells(rowcount1, idxCol + 1).value = row("SexT")
                        End If
                        If idxCol = 5 Then
                            Rangedata.Cells(rowcount1, idxCol + 1).value = "'" & row("Age")
                        End If
                        If idxCol = 6 Then
                            Rangedata.Cells(rowcount1, idxCol + 1).value = row("StartDate")
                        End If
                        If idxCol = 7 Then
                            Rangedata.Cells(rowcount1, idxCol + 1).value = row("PassDate")
                        End If
                        If idxCol = 8 Then
                            Rangedata.Cells(rowcount1, idxCol + 1).value = "'" & row("workold")
                        End If
                        If idxCol = 9 Then
                            Rangedata.Cells(rowcount1, idxCol + 1).value = row("DegreeT")
                        End If
                    End If
                    If idxCol >= 2 Then
                        ' Column 2 is always the first topic, so Posno is reset here to point at
                        ' str1(0). The reset is inside the row loop, so it only happens when "row"
                        ' has at least one row.
                        If idxCol = 2 Then
                            Posno = 0
                        End If

                        ' j equals idxCol only in the summary columns. Before the last topic, j is
                        ' 0 and every column from 2 on is treated as a topic column.
                        If j = idxCol Then
                            If check(0) = idxCol Then
                                Rangedata.Cells(rowcount1, idxCol + 1).value = row("mev_code")
                            End If

                            If check(1) = idxCol Then
                                ' Points summed per distinct dev_pointsum value and then added up
                                ' below, giving the total of the person's detail points for this
                                ' form and evaluator. The person code, form code and evaluator
                                ' come from the current row.
                                sql = "SELECT    sum(EVP_DetailEvolution.dev_pointsum) as ss " & _
      "    FROM      EVP_MainEvolution EVP_MainEvolution" & _
       " LEFT OUTER JOIN EVM_Month EVM_Month ON" & _
       "        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
       "     LEFT OUTER JOIN EVM_Year EVM_Year ON" & _
      "        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
       "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON" & _
       "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
       "     LEFT OUTER JOIN PNT_Person PNT_Person ON" & _
        "        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
        "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" & _
       "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
       "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON" & _
       "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
       "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON" & _
       "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
       "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON" & _
       "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
       "     LEFT OUTER JOIN PNM_Position PNM_Position ON" & _
       "        PNT_Person.PositionID = PNM_Position.PositionID" & _
       "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON" & _
       "        PNT_Person.InitialID = PNM_Initial.InitialID" & _
       "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" & _
       "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
       "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" & _
       "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
       "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" & _
       "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
       "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" & _
       "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
       "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and pnt_person.personcode  =   '" & Replace(row("personcode").ToString(), "'", "''") & "'  and EVM_SetEvolution.set_CODE = '" & Replace(row("set_code").ToString(), "'", "''") & "' " & _
       " and EVP_MainEvolution.mev_evl = " & row("mev_evl") & _
       " group by EVP_DetailEvolution.dev_pointsum"
                                Try
                                    ds_table.Tables("rowSumpoint").Clear()
                                Catch ex As Exception
                                End Try
                                ' If the sum comes back as DBNull, the addition throws. The cell
                                ' is then left empty and the export goes on.
                                Try
                                    da.GetDataset(ds_table, sql, "rowSumpoint", False)
                                    Dim cpp As Double = 0
                                    For Each rowsum As DataRow In ds_table.Tables("rowSumpoint").Rows
                                        cpp = rowsum("ss") + cpp
                                    Next
                                    Rangedata.Cells(rowcount1, idxCol + 1).value = cpp
                                Catch ex As Exception

                                End Try
                            End If

                            If check(2) = idxCol Then
                                Rangedata.Cells(rowcount1, idxCol + 1).value = row("mev_totalpoint")
                            End If

                            If check(3) = idxCol Then
                                Rangedata.Cells(rowcount1, idxCol + 1).value = row("Set_code")
                            End If

                        Else
                            ' Looks up the point and memo for one person, form and evaluator under
                            ' topic str1(Posno). The same Posno serves every row in this pass.
                            sql = "SELECT   distinct  EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo " & _
 "    FROM      EVP_MainEvolution EVP_MainEvolution" & _
 " LEFT OUTER JOIN EVM_Month EVM_Month ON" & _
  "        EVP_MainEvolution.mon_id = EVM_Month.mon_id" & _
  "     LEFT OUTER JOIN EVM_Year EVM_Year ON" & _
 "        EVP_MainEvolution.yea_id = EVM_Year.yea_id" & _
   "     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON" & _
  "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id" & _
  "     LEFT OUTER JOIN PNT_Person PNT_Person ON" & _
        "        EVP_MainEvolution.PersonID = PNT_Person.PersonID" & _
   "     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON" & _
        "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
   "     LEFT OUTER JOIN EVP_Leave EVP_Leave ON" & _
        "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id" & _
   "     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON" & _
       "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID" & _
   "     LEFT OUTER JOIN EVM_Grade EVM_Grade ON" & _
        "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id" & _
    "     LEFT OUTER JOIN PNM_Position PNM_Position ON" & _
       "        PNT_Person.PositionID = PNM_Position.PositionID" & _
  "     LEFT OUTER JOIN PNM_Initial PNM_Initial ON" & _
        "        PNT_Person.InitialID = PNM_Initial.InitialID" & _
    "     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON" & _
            "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID" & _
   "     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON" & _
      "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id" & _
     "     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON" & _
            "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
   "     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON" & _
     "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id " & _
          "        where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and pnt_person.personcode  =   '" & Replace(row("personcode").ToString(), "'", "''") & "'  and EVM_SetEvolution.set_CODE = '" & Replace(row("set_code").ToString(), "'", "''") & "' and  EVM_EvolutionHeader.hev_code =      '" & Replace(str1(Posno), "'", "''") & "' and EVP_MainEvolution.mev_evl = " & row("mev_evl") & ""
                            Try
                                ds_table.Tables("rowHEV").Clear()
                            Catch ex As Exception
                            End Try
                            da.GetDataset(ds_table, sql, "rowHEV", False)

                            ' Only the first matching detail is used. The point goes to this
                            ' column and the memo to the next one. idxCol is moved for the memo
                            ' write and then put back, so the pass stays on its own column.
                            If ds_table.Tables("rowHEV").Rows.Count <> 0 Then
                                Rangedata.Cells(rowcount1, idxCol + 1).value = ds_table.Tables("rowHEV").Rows(0).Item("dev_pointsum")
                                Dim Countautocre As Integer = idxCol
                                idxCol = idxCol + 1
                                Rangedata.Cells(rowcount1, idxCol + 1).value = ds_table.Tables("rowHEV").Rows(0).Item("dev_memo")
                                idxCol = Countautocre
                            Else

                                ' With no detail for this topic, both the point cell and the memo
                                ' cell are written as empty strings.
                                Rangedata.Cells(rowcount1, idxCol + 1).value = ""
                                Dim Countautocre As Integer = idxCol
                                idxCol = idxCol + 1
                                Rangedata.Cells(rowcount1, idxCol + 1).value = ""
                                idxCol = Countautocre
                            End If
                        End If
                    End If
                    ' Each person row moves one sheet row down in the same column.
                    rowcount1 = rowcount1 + 1
                Next

                Try
                    ' When the current topic code equals the last one, j and the four trailing
                    ' columns are fixed two columns ahead. With colH = 0 on a topic pass, str1(-1)
                    ' throws, and the Catch still resets the row pointer.
                    If idxCol >= 2 AndAlso str1(Posno) = str1(colH - 1) Then
                        ' The last topic's point and memo fill idxCol and idxCol + 1, so the
                        ' summary columns begin two further on. For example, with topics at
                        ' columns 2 and 4, j is 6 and check becomes 6, 7, 8, 9.
                        j = idxCol + 2
                        check(0) = j
                        check(1) = check(0) + 1
                        check(2) = check(1) + 1
                        check(3) = check(2) + 1
                        ' Every branch, including the Catch, sets the row pointer back to 2 so the
                        ' next column starts on sheet row 3 again.
                        rowcount1 = 2
                    Else
                        rowcount1 = 2

                    End If

                Catch ex As Exception
                    rowcount1 = 2
                End Try
                ' Moves to the next topic code. In the summary passes Posno runs past the end of
                ' str1, and the Catch above absorbs the index error.
                Posno = Posno + 1

                ' Topic columns skip by 2 over their memo column. Summary columns step by 1 and
                ' keep j equal to idxCol so the summary branch stays active. The first two columns
                ' step by 1.
                If idxCol >= 2 Then
                    If j = idxCol Then
                        idxCol = idxCol + 1
                        j = idxCol

                        ' Trace with two topics and CountHev 10: passes run at idxCol 0, 1, 2, 4,
                        ' 6, 7, 8, 9. The pass at 9 writes set_code, and the pass after it moves
                        ' idxCol to 11 and stops. So 9 of the 10 planned passes run.
                        If idxCol > CountHev Then
                            Exit For
                        End If

                    Else
                        idxCol = idxCol + 2

                    End If
                Else
                    idxCol = idxCol + 1
                End If

            Next
            Try
                ' Shows Excel with the workbook open and unsaved, and passes it to the user.
                ' Nothing here saves or releases it.
                obj_app.Visible = True
            Catch ex As Exception
            End Try
            XtraProgressBar1.Visible = False

        Catch ex As Exception
            ' Any uncaught error in the export lands here. The message is shown, and the Excel
            ' instance started above is closed.
            MsgBox(Err.Description)
            Try
                ' Alerts are turned off first so that Quit does not stop on a save prompt for the
                ' unsaved workbook.
                obj_app.DisplayAlerts = False
                obj_app.Quit()
            Catch
            End Try
        End Try
        ' Runs whether the export worked or failed, so the group box is hidden after every
        ' attempt.
        GroupBox4.Visible = False

    End Sub

End Class
