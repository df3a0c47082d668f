' Builds an Excel sheet of evaluation gaps for the month, year and round chosen on the form, with
' one row per person, four identity columns, one column per evaluation code and a closing Total.
' It first deletes some MAN codes for that period. It then reads the period's codes from three
' tables to lay out the header: CORP% from the per table, PER% from the MA table and MAN% from the
' po table. Then, person by person, it queries that person's gap for each code and the sum of the
' gaps. The header stores the codes in mev_code order in tempStr, plus "Total", and the row loop
' walks the same array to place each gap under its code, so both parts depend on the codes being
' sorted the same way. DataTables in ds_table are cleared and refilled by name on each run, and
' XtraProgressBar1 and GroupBox1 show progress while rows are written.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole export on the calling thread and fills the sheet cell by cell. If something
    ''' throws past the inner Try blocks, Excel is quit and released and the exception is rethrown.
    ''' On success, Excel is left open and visible with the filled workbook, which is not saved
    ''' here.
    ''' </summary>
    Public Sub ExportExcel()
        ' Created before the Try so that the Catch at the end can still quit and release this
        ' Excel instance.
        Dim exApp As New Excel.Application
        Try
        ' Switches the current thread to en-US for the rest of its life, since it is not restored
        ' here. Numbers turned into text, such as the month and year joined into the SQL below,
        ' and values passed to Excel then use en-US formatting.
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")
        Dim exBook As Excel.Workbook
        Dim exsheet As Excel.Worksheet
        Dim clRange As Excel.Range
        Dim tempStr() As String
        Dim mcnt As Integer
        Dim rs As New DataSet
        Dim obj As New Mydata(ModulClass.adoConn, "", "")
        Dim chkkey(2) As Long
        Dim ar(10) As Long
        Dim row() As DataRow
        Dim strSql As String

        Dim maxcol As Integer
        Dim rowid As Integer
        Dim colsheet As Integer
        Dim j As Integer
        Dim l As Integer
        Dim k As Integer
        Dim m As Integer
        'ck grouppbox1
        GroupBox1.Visible = True

        'chck progressbar
        XtraProgressBar1.Visible = True

        ' Before anything is read, this deletes the rows in EVP_MainEvolutionBySeftFarmpo of the
        ' chosen month, year and round whose mev_code is MAN001 through MAN007; other periods keep
        ' theirs. Those codes then never reach the MAN% part of the export. 'MAN00' & s only
        ' gives three-digit codes while s stays at or below 9; s = 10 would give MAN0010. A failed
        ' delete is swallowed and the loop goes on to the next code.
        For s = 1 To 7
            Try
                ' Only the code literal is built into the text; month, year and round number come
                ' from the @p1, @p2 and @p3 values set below, in the same order as the three ?
                ' markers.
                strSql = "delete  EVP_MainEvolutionBySeftFarmpo where mon_id = ? and yea_id = ? and mev_no = ? and mev_code = 'MAN00" & s & "'"
                cExecute.sqlStr = strSql
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", ccmMonth.Value)
                cExecute.sqlParameter_Value("@p2", "NM", cmbYear.Value)
                cExecute.sqlParameter_Value("@p3", "NV", Txtno.Text)
                ' Each code's delete gets its own transaction and is committed before the next
                ' code starts, so a failure on one code does not touch the deletes already
                ' committed.
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception

            End Try

        Next

        'select หัวข้อ คอลัมน์ 
        strSql = "SELECT DISTINCT PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT,PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl , PNM_Position.PositionNameT, PNM_Position.PositionCode, PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT " & _
                    "FROM            EVP_MainEvolutionBySeftFarmper LEFT OUTER JOIN " & _
                    "                         PNT_Person ON EVP_MainEvolutionBySeftFarmper.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" & _
                    "                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN" & _
                    "                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
                    "WHERE     EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & _
                    "   and EVP_MainEvolutionBySeftFarmper.mev_no = '" & Txtno.Text.Replace("'", "''") & "' " & _
                    " and        (EVP_MainEvolutionBySeftFarmper.mev_code LIKE 'CORP%') " & _
                    "Union(SELECT DISTINCT PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT,PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl , PNM_Position.PositionNameT, PNM_Position.PositionCode, PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT " & _
                    "FROM            EVP_MainEvolutionBySeftFarmMA LEFT OUTER JOIN " & _
                    "                         PNT_Person ON EVP_MainEvolutionBySeftFarmMA.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" & _
                    "                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN" & _
                    "                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
                    "WHERE    EVP_MainEvolutionBySeftFarmMA.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmMA.yea_id = " & cmbYear.Value & _
                    "   and EVP_MainEvolutionBySeftFarmMA.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & _
                    " and     (EVP_MainEvolutionBySeftFarmMA.mev_code LIKE 'PER%'))      " & _
                     "Union(SELECT DISTINCT PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT,PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl , PNM_Position.PositionNameT, PNM_Position.PositionCode, PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT " & _
                    "FROM            EVP_MainEvolutionBySeftFarmpo LEFT OUTER JOIN " & _
                    "                         PNT_Person ON EVP_MainEvolutionBySeftFarmpo.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" & _
                    "                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN" & _
                    "                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
                    "WHERE    EVP_MainEvolutionBySeftFarmpo.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmpo.yea_id = " & cmbYear.Value & _
                    "   and EVP_MainEvolutionBySeftFarmpo.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & _
                    " and     (EVP_MainEvolutionBySeftFarmpo.mev_code LIKE 'MAN%'))  " & _
                    "            order by PositionNameT ,Cmb2NameT"
        Try
            ' Tables(name) gives Nothing for a table that was never filled, so Clear throws on the
            ' first run and the empty Catch lets that pass. On later runs it removes the old rows
            ' before the refill, since the same ds_table is reused.
            ds_table.Tables("Export").Clear()
        Catch ex As Exception

        End Try

        Try
            ' Export only supplies the person count, mcnt, used below to size clRange.
            da.GetDataset(ds_table, strSql, "Export", False)
        Catch ex As Exception

        End Try


        ' Lists each distinct code of the period across the three tables, sorted by mev_code. This
        ' order becomes the column order of the header and of every person's row.
        strSql = "SELECT DISTINCT EVP_MainEvolutionBySeftFarmper.mev_code FROM            dbo.EVP_MainEvolutionBySeftFarmper " & _
                        "WHERE  EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & _
                        "   and EVP_MainEvolutionBySeftFarmper.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & _
                        "    and      (EVP_MainEvolutionBySeftFarmper.mev_code LIKE 'CORP%') " & _
                        "Union SELECT DISTINCT EVP_MainEvolutionBySeftFarmMA.mev_code FROM            dbo.EVP_MainEvolutionBySeftFarmMA " & _
                        "WHERE  EVP_MainEvolutionBySeftFarmMA.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmMA.yea_id = " & cmbYear.Value & _
                        "   and EVP_MainEvolutionBySeftFarmMA.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & _
                        "  and     (EVP_MainEvolutionBySeftFarmMA.mev_code LIKE 'PER%') " & _
                    "Union SELECT DISTINCT EVP_MainEvolutionBySeftFarmpo.mev_code FROM            dbo.EVP_MainEvolutionBySeftFarmpo " & _
                        "WHERE  EVP_MainEvolutionBySeftFarmpo.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmpo.yea_id = " & cmbYear.Value & _
                        "   and EVP_MainEvolutionBySeftFarmpo.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & _
                        "  and     (EVP_MainEvolutionBySeftFarmpo.mev_code LIKE 'MAN%')  Order by mev_code"
        Try
            ds_table.Tables("col").Clear()
        Catch ex As Exception

        End Try

        ' Unlike most fills here, this one has no Try of its own, so a failure reaches the outer
        ' Catch and closes Excel.
        da.GetDataset(ds_table, strSql, "col", False)
        maxcol = CInt(ds_table.Tables("col").Rows.Count)

        ' ReDim gives indexes 0 to the code count, one more slot than there are codes, and the
        ' extra last slot holds "Total". With 3 codes, tempStr has slots 0 to 3 and
        ' UBound(tempStr) is 3.
        ReDim tempStr(CInt(ds_table.Tables("col").Rows.Count))

        Try

            exBook = exApp.Workbooks.Add
            ' Looks the sheet up by the name sheet1; Excel matches sheet names without regard to
            ' case, so the new workbook's default Sheet1 is found.
            exsheet = exBook.Worksheets.Item("sheet1")


            mcnt = ds_table.Tables("Export").Rows.Count

            ' Cells(row, col) on this range counts from A1, so every write below lands at that
            ' sheet row and column, even beyond column Z or below row mcnt.
            clRange = exsheet.Range("A1", "Z" & CStr(mcnt)) 'กำหนดช่วง Excel

            colsheet = 0


            ' rowid starts at 2, the header row, and is raised to 3 before the first person row.
            rowid = 2
            j = 1
            chkkey(0) = 0
            chkkey(1) = 0
            chkkey(2) = 0
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0

            ' Reads the same code list as the col query; its count sets how many columns the
            ' header loop visits.
            strSql = "SELECT DISTINCT EVP_MainEvolutionBySeftFarmper.mev_code FROM            dbo.EVP_MainEvolutionBySeftFarmper " & _
              "WHERE  EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & _
              "   and EVP_MainEvolutionBySeftFarmper.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & _
              "    and      (EVP_MainEvolutionBySeftFarmper.mev_code LIKE 'CORP%') " & _
              "Union SELECT DISTINCT EVP_MainEvolutionBySeftFarmMA.mev_code FROM            EVP_MainEvolutionBySeftFarmMA " & _
              "WHERE  EVP_MainEvolutionBySeftFarmMA.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmMA.yea_id = " & cmbYear.Value & _
              "   and EVP_MainEvolutionBySeftFarmMA.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & _
              "  and     (EVP_MainEvolutionBySeftFarmMA.mev_code LIKE 'PER%') union SELECT DISTINCT EVP_MainEvolutionBySeftFarmpo.mev_code FROM            dbo.EVP_MainEvolutionBySeftFarmpo " & _
              "WHERE  EVP_MainEvolutionBySeftFarmpo.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmpo.yea_id = " & cmbYear.Value & _
              "   and EVP_MainEvolutionBySeftFarmpo.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & _
              "  and     (EVP_MainEvolutionBySeftFarmpo.mev_code LIKE 'MAN%')  Order by mev_code"

            Try
                ds_table.Tables("Maxcol").Clear()
            Catch ex As Exception

            End Try

            da.GetDataset(ds_table, strSql, "Maxcol", False)
            ' Four fixed columns come before the codes. With 3 codes, maxcol is 7, so the loop
            ' visits l = 0 to 6 and writes columns 1 to 7.
            maxcol = ds_table.Tables("Maxcol").Rows.Count + 4
            chkkey(0) = maxcol
            chkkey(0) = ds_table.Tables("Export").Rows.Count

            k = 0
            m = 0
            ' Row 1 holds only the title in A1; every header caption goes into row 2.
            clRange.Cells(1, 1).Value = StrToHeadFile 'หัวข้อ
            ' Columns 1 to 4 get fixed Thai captions over the person code, full name, position
            ' name and Cmb2NameT that each person row writes later. The codes follow from column
            ' 5.
            For l = 0 To maxcol - 1
                If l = 0 Then
                    clRange.Cells(2, l + 1).Value = "รหัสพนักงานที่ถูกประเมิน"
                End If
                If l = 1 Then
                    clRange.Cells(2, l + 1).Value = "ชื่อ-นามสกุล"
                End If
                If l = 2 Then
                    clRange.Cells(2, l + 1).Value = "ตำแหน่ง"
                End If
                If l = 3 Then
                    clRange.Cells(2, l + 1).Value = "แผนก"
                End If

                If l > 3 Then 'สร้างคอลัมน์รายการ 
                    ' The condition is true only while k is 0, that is, on the first code column
                    ' (l = 4). There tempStr is filled from col, "Total" is put in the last slot,
                    ' and column 5 gets tempStr(0). k is then set to 1, so the later columns take
                    ' tempStr(1), tempStr(2) and so on.
                    If k <> 1 And k < 1 Then
                        Try
                            For Each dr As DataRow In ds_table.Tables("col").Rows

                                tempStr(k) = dr("mev_code")
                                k = k + 1
                            Next
                            tempStr(k) = "Total" ' ส่วน Total
                            k = k + 1
                        Catch ex As Exception

                        End Try

                        clRange.Cells(2, l + 1).Value = tempStr(0)
                        k = 1
                    Else
                        Try
                            clRange.Cells(2, l + 1).Value = tempStr(k)
                        Catch ex As Exception

                        End Try
                        k = k + 1

                    End If

                End If

            Next
            ' After Next, l equals maxcol and k equals the code count, so this puts "Total" one
            ' column past the last code: Cells(2, 8) with 3 codes. With no codes the loop never
            ' reaches l = 4, k stays 0, and this writes the still empty tempStr(0) to column 5.
            clRange.Cells(2, l + 1).Value = tempStr(k)
        Catch ex As Exception

        End Try

        ' Same person list as Export, plus personid, which the per-person queries below filter on.
        ' The order by position name and Cmb2 name sets the row order of the sheet.
        strSql = "SELECT DISTINCT PNT_Person.personid ,PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT,PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl , PNM_Position.PositionNameT, PNM_Position.PositionCode, PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT " & _
                     "FROM            EVP_MainEvolutionBySeftFarmper LEFT OUTER JOIN " & _
                     "                         PNT_Person ON EVP_MainEvolutionBySeftFarmper.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" & _
                     "                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN" & _
                     "                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
                     "WHERE     EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & _
                     "   and EVP_MainEvolutionBySeftFarmper.mev_no = '" & Txtno.Text.Replace("'", "''") & "' " & _
                     " and        (EVP_MainEvolutionBySeftFarmper.mev_code LIKE 'CORP%') " & _
                     "Union(SELECT DISTINCT  pnt_person.Personid,PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT,PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl , PNM_Position.PositionNameT, PNM_Position.PositionCode, PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT " & _
                     "FROM            EVP_MainEvolutionBySeftFarmMA LEFT OUTER JOIN " & _
                     "                         PNT_Person ON EVP_MainEvolutionBySeftFarmMA.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" & _
                     "                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN" & _
                     "                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
                     "WHERE    EVP_MainEvolutionBySeftFarmMA.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmMA.yea_id = " & cmbYear.Value & _
                     "   and EVP_MainEvolutionBySeftFarmMA.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & _
                     " and     (EVP_MainEvolutionBySeftFarmMA.mev_code LIKE 'PER%')) " & _
                       "Union (SELECT DISTINCT  pnt_person.Personid,PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT,PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl , PNM_Position.PositionNameT, PNM_Position.PositionCode, PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT " & _
                     "FROM            EVP_MainEvolutionBySeftFarmpo LEFT OUTER JOIN " & _
                     "                         PNT_Person ON EVP_MainEvolutionBySeftFarmpo.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" & _
                     "                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN" & _
                     "                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
                     "WHERE    EVP_MainEvolutionBySeftFarmpo.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmpo.yea_id = " & cmbYear.Value & _
                     "   and EVP_MainEvolutionBySeftFarmpo.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & _
                     " and     (EVP_MainEvolutionBySeftFarmpo.mev_code LIKE 'MAN%'))   order by PositionNameT ,Cmb2NameT"


        Try
            ds_table.Tables("row").Clear()
        Catch ex As Exception

        End Try


        da.GetDataset(ds_table, strSql, "row", False) 'ข้อมูลตำแหน่ง

        l = 0
        k = 0
        j = 1

        ' The first person row is 3, right under the header row.
        rowid = rowid + 1
        chkkey(0) = ds_table.Tables("row").Rows.Count
        XtraProgressBar1.BarMax = 1000
        ' Each person becomes one sheet row. Two more queries run for each person: one for the gap
        ' per code and one for the summed gap.
        For Each dr As DataRow In ds_table.Tables("row").Rows
            If dr("personid") = 300 Then

            End If
            ' Lets the form repaint the bar and handle its messages between persons, because
            ' otherwise the loop holds the thread until it ends.
            System.Windows.Forms.Application.DoEvents()
            chkkey(1) = chkkey(1) + 1
            ' The check comes before the update, so the bar stops changing once 1000 has been set.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then


                ' chkkey(0) holds the person count and chkkey(1) the persons handled so far, on a
                ' 0 to 1000 scale. With 40 persons, the 10th sets Int(10 / 40 * 1000) = 250.
                XtraProgressBar1.BarValue = Int((chkkey(1) / chkkey(0)) * 1000)

                XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "

                XtraProgressBar1.BarPerformStep(False)

            End If
            ' l is 0 when each person starts, because it is set before the loop and reset at the
            ' end of each pass. The four Ifs therefore run in turn and leave l at 4 for the code
            ' columns.
            If l = 0 Then

                ' The leading apostrophe makes Excel store the code as text, so leading zeros stay
                ' and it is not turned into a number.
                clRange.Cells(rowid, l + 1).Value = "'" & CStr(dr("Personcode"))
                l = l + 1
            End If
            If l = 1 Then

                clRange.Cells(rowid, l + 1).Value = dr("fl")
                l = l + 1
            End If
            If l = 2 Then

                clRange.Cells(rowid, l + 1).Value = dr("PositionNameT")
                l = l + 1
            End If
            If l = 3 Then

                clRange.Cells(rowid, l + 1).Value = dr("Cmb2NameT")
                l = l + 1
            End If
            ' Always true at this point, since the four Ifs above have raised l to 4.
            If l >= 4 Then 'สร้างคอลัมน์รายการ 

                ' Returns one row per evaluation code for this person, with gap = mev_sumpoint -
                ' hev_target. Example: sumpoint 8 and target 10 give gap -2. The ORDER BY ends
                ' with mev_code, so the codes come back in header order.
                strSql = "SELECT DISTINCT PNT_Person.personid ,"
                strSql = strSql & "PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT,PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl"
                strSql = strSql & " , PNM_Position.PositionNameT, PNM_Position.PositionCode, PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT,"
                strSql = strSql & "EVP_MainEvolutionBySeftFarmper.mev_code ,EVP_MainEvolutionBySeftFarmper.mev_sumpoint  , EVP_MainEvolutionBySeftFarmper.hev_target,"
                strSql = strSql & "EVP_MainEvolutionBySeftFarmper.mev_sumpoint - EVP_MainEvolutionBySeftFarmper.hev_target  as gap "
                strSql = strSql & "FROM            EVP_MainEvolutionBySeftFarmper LEFT OUTER JOIN "
                strSql = strSql & "                         PNT_Person ON EVP_MainEvolutionBySeftFarmper.PersonID = PNT_Person.PersonID LEFT OUTER JOIN"
                strSql = strSql & "                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN"
                strSql = strSql & "                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID "
                strSql = strSql & "WHERE     EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value
                ' personid is joined straight from the current row, and it limits all three parts
                ' of the union to this person.
                strSql = strSql & "   and EVP_MainEvolutionBySeftFarmper.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & "  and    EVP_MainEvolutionBySeftFarmper.personid = " & dr("personid")
                strSql = strSql & " and     (EVP_MainEvolutionBySeftFarmper.mev_code LIKE 'CORP%') "
                strSql = strSql & "Union(SELECT DISTINCT  pnt_person.Personid,PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT,PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl"
                strSql = strSql & " , PNM_Position.PositionNameT, PNM_Position.PositionCode, PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT ,"
                strSql = strSql & "EVP_MainEvolutionBySeftFarmMA.mev_code ,EVP_MainEvolutionBySeftFarmMA.mev_sumpoint,EVP_MainEvolutionBySeftFarmMA.hev_target ,"
                strSql = strSql & "EVP_MainEvolutionBySeftFarmMA.mev_sumpoint-EVP_MainEvolutionBySeftFarmMA.hev_target  as gap  "
                strSql = strSql & "            FROM            EVP_MainEvolutionBySeftFarmMA LEFT OUTER JOIN "
                strSql = strSql & "                         PNT_Person ON EVP_MainEvolutionBySeftFarmMA.PersonID = PNT_Person.PersonID LEFT OUTER JOIN"
                strSql = strSql & "                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN"
                strSql = strSql & "                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID "
                strSql = strSql & "WHERE    EVP_MainEvolutionBySeftFarmMA.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmMA.yea_id = " & cmbYear.Value
                strSql = strSql & "   and EVP_MainEvolutionBySeftFarmMA.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & " and   EVP_MainEvolutionBySeftFarmMA.personid = " & dr("personid")
                strSql = strSql & "     and    (EVP_MainEvolutionBySeftFarmMA.mev_code LIKE 'PER%')) "
                strSql = strSql & " Union (SELECT DISTINCT  pnt_person.Personid,PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT,PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl"
                strSql = strSql & " , PNM_Position.PositionNameT, PNM_Position.PositionCode, PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT ,"
                strSql = strSql & "EVP_MainEvolutionBySeftFarmpo.mev_code ,EVP_MainEvolutionBySeftFarmpo.mev_sumpoint,EVP_MainEvolutionBySeftFarmpo.hev_target ,"
                strSql = strSql & "EVP_MainEvolutionBySeftFarmpo.mev_sumpoint-EVP_MainEvolutionBySeftFarmpo.hev_target  as gap  "
                strSql = strSql & "    FROM            EVP_MainEvolutionBySeftFarmpo LEFT OUTER JOIN "
                strSql = strSql & "                         PNT_Person ON EVP_MainEvolutionBySeftFarmpo.PersonID = PNT_Person.PersonID LEFT OUTER JOIN"
                strSql = strSql & "                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN"
                strSql = strSql & "                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID "
                strSql = strSql & "WHERE    EVP_MainEvolutionBySeftFarmpo.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmpo.yea_id = " & cmbYear.Value
                strSql = strSql & "   and EVP_MainEvolutionBySeftFarmpo.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & " and     (EVP_MainEvolutionBySeftFarmpo.mev_code LIKE 'MAN%') and   EVP_MainEvolutionBySeftFarmpo.personid = " & dr("personid")
                strSql = strSql & "     )     order by PositionNameT ,Cmb2NameT, mev_code"
                Try
                    ds_table.Tables("Col4_5row").Clear()
                Catch ex As Exception

                End Try

                da.GetDataset(ds_table, strSql, "Col4_5row", False)
                ' k restarts at the first header code for each person while l is 4, so the first
                ' cell written is column 5, under tempStr(0).
                k = 0
                ' k walks tempStr in header order while l tracks the Excel column. A fetched row
                ' is written only when its mev_code equals tempStr(k). If tempStr(k) is absent for
                ' this person, "ไม่มี" is written and k moves to the next code. Every missing
                ' code before the fetched row's code is passed over. A fetched row that matches neither
                ' code writes nothing and leaves k and l unchanged.
                For Each drcol As DataRow In ds_table.Tables("Col4_5row").Rows
                    Try
                        ' row gets this person's fetched rows whose code equals the header code at
                        ' k. A non-empty result means the person has a value for that column.
                        row = ds_table.Tables("Col4_5row").Select("mev_code ='" & tempStr(k) & "'")
                    Catch ex As Exception

                    End Try

                    If row.Length > 0 Then

                        ' Writes only when the current fetched row is that very code. Both lists
                        ' follow mev_code order, and every fetched code is also in the header, so
                        ' each fetched row meets its own header code in turn.
                        If drcol("mev_code") = tempStr(k) Then
                            Try
                                clRange.Cells(rowid, l + 1).Value = drcol("gap")
                                l = l + 1
                                k = k + 1
                            Catch ex As Exception

                            End Try

                        End If
                    Else
                        Try
                            ' Do ... Loop While runs the body before testing, so the code at k,
                            ' already known to be missing, always gets ไม่มี. The test stops at
                            ' UBound(tempStr), the Total slot, or at the next code this person
                            ' has. Example: with codes A, B, C and a person who has only B, the
                            ' row for B finds A missing, writes ไม่มี in column 5, stops at B, and
                            ' then writes B's gap in column 6.
                            Do
                                clRange.Cells(rowid, l + 1).Value = "ไม่มี"
                                l = l + 1
                                k = k + 1
                            Loop While k < UBound(tempStr) AndAlso ds_table.Tables("Col4_5row").Select("mev_code ='" & tempStr(k) & "'").Length = 0
                            ' After the skip, k points at the next code this person has, or at the
                            ' Total slot. The current fetched row is written only if it is that
                            ' code.
                            If drcol("mev_code") = tempStr(k) Then
                                Try
                                    clRange.Cells(rowid, l + 1).Value = drcol("gap")
                                    l = l + 1
                                    k = k + 1
                                Catch ex As Exception

                                End Try

                            End If

                        Catch ex As Exception

                        End Try

                    End If
                Next
                Try
                    ' Fills the codes after the person's last fetched one, stopping before
                    ' UBound(tempStr) so that the Total column is left for the sum. In the A, B, C
                    ' example, C gets ไม่มี in column 7, and the loop ends with k = 3 and l = 7.
                    Do While k < UBound(tempStr)
                        clRange.Cells(rowid, l + 1).Value = "ไม่มี"
                        l = l + 1
                        k = k + 1
                    Loop
                Catch ex As Exception

                End Try

                ' Each of the three parts is an aggregate with no GROUP BY, so it returns exactly
                ' one row even when the person has no rows in that table; that row's sum is then
                ' NULL. UNION ALL keeps all three rows, whereas a plain UNION would merge two
                ' parts whose sums happen to be equal and lose one of them.
                strSql = "SELECT DISTINCT sum(EVP_MainEvolutionBySeftFarmper.mev_sumpoint - EVP_MainEvolutionBySeftFarmper.hev_target ) as s " & _
              " FROM            EVP_MainEvolutionBySeftFarmper LEFT OUTER JOIN " & _
              "                         PNT_Person ON EVP_MainEvolutionBySeftFarmper.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" & _
              "                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN" & _
              "                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
              "WHERE     EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & _
              "   and EVP_MainEvolutionBySeftFarmper.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & "  and    EVP_MainEvolutionBySeftFarmper.personid = " & dr("personid") & _
              " and     (EVP_MainEvolutionBySeftFarmper.mev_code LIKE 'CORP%') " & _
              "Union All(SELECT DISTINCT Sum(EVP_MainEvolutionBySeftFarmMA.mev_sumpoint-EVP_MainEvolutionBySeftFarmMA.hev_target )     as s        " & _
              "FROM            EVP_MainEvolutionBySeftFarmMA LEFT OUTER JOIN " & _
              "                         PNT_Person ON EVP_MainEvolutionBySeftFarmMA.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" & _
              "                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN" & _
              "                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
              "WHERE    EVP_MainEvolutionBySeftFarmMA.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmMA.yea_id = " & cmbYear.Value & _
              "   and EVP_MainEvolutionBySeftFarmMA.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & " and   EVP_MainEvolutionBySeftFarmMA.personid = " & dr("personid") & _
              "     and    (EVP_MainEvolutionBySeftFarmMA.mev_code LIKE 'PER%'))  " & _
               "Union All(SELECT DISTINCT Sum(EVP_MainEvolutionBySeftFarmpo.mev_sumpoint-EVP_MainEvolutionBySeftFarmpo.hev_target )     as s        " & _
              "FROM            EVP_MainEvolutionBySeftFarmpo LEFT OUTER JOIN " & _
              "                         PNT_Person ON EVP_MainEvolutionBySeftFarmpo.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" & _
              "                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN" & _
              "                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
              "WHERE    EVP_MainEvolutionBySeftFarmpo.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmpo.yea_id = " & cmbYear.Value & _
              "   and EVP_MainEvolutionBySeftFarmpo.mev_no = '" & Txtno.Text.Replace("'", "''") & "'" & " and   EVP_MainEvolutionBySeftFarmpo.personid = " & dr("personid") & _
              "     and    (EVP_MainEvolutionBySeftFarmpo.mev_code LIKE 'MAN%'))  "
                Try
                    ds_table.Tables("TotalCol4_5row").Clear()
                Catch ex As Exception

                End Try

                Try
                    da.GetDataset(ds_table, strSql, "TotalCol4_5row", False)
                Catch ex As Exception

                End Try


                ' Adds up the three part sums. For example, part sums of -2, 0 and 3 give a total
                ' of 1.
                Dim sum As Double = 0
                Try
                    For Each drtt As DataRow In ds_table.Tables("TotalCol4_5row").Rows
                        Try
                            ' Each add has its own Try, so a value that cannot be added, such as
                            ' the NULL from a part with no rows, is skipped and the other parts
                            ' still count.
                            sum += drtt("s")
                        Catch ex As Exception

                        End Try

                    Next
                Catch ex As Exception

                End Try
                Try
                    ' l now points just past the last code, so the sum lands in the Total column:
                    ' column 8 with 3 codes.
                    clRange.Cells(rowid, l + 1).Value = sum
                Catch ex As Exception

                End Try

                ' Resets l so that the next person starts again at column 1.
                l = 0
            End If
            rowid = rowid + 1
        Next

        Try
            ' Shows Excel with the filled workbook and leaves both the workbook and the Excel
            ' instance open for the user.
            exApp.Visible = True

        Catch ex As Exception

        End Try

        ' Reached only when nothing above has thrown past its inner Try. Otherwise the outer Catch
        ' runs instead, and the bar and GroupBox1 stay shown.
        XtraProgressBar1.Visible = False
        GroupBox1.Visible = False
        Catch ex As Exception
            ' Closes and releases the Excel instance created at the start. Throw then passes the
            ' same exception, with its original stack, on to the caller.
            exApp.Quit()
            System.Runtime.InteropServices.Marshal.ReleaseComObject(exApp)
            Throw
        End Try

    End Sub

End Class
