' Builds an Excel sheet that lists departments against evaluation codes for the month, year and
' number chosen on the form. Every query unions three evaluation tables, each limited to one
' mev_code prefix (CORP, PER or MAN), and is rebuilt by string concatenation from the same form
' values. Row 2 gets the headers: department, head count, then one column per distinct code. Each
' department row then gets its name, the number of distinct people, and per code the summed
' difference between mev_sumpoint and hev_target. On a failure Excel is closed and the exception
' rethrown; on success the workbook is shown to the user.
Imports Utility
Imports System.Data.SqlClient
Imports System.Globalization
Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form

    Public Sub ExportExcelCMB2()
        Dim ObjRange As Microsoft.Office.Interop.Excel.Range
        Dim i, num_col, as_mevnoPer, as_mevnoCorp, as_mevnoMa As Integer
        Dim extra_colup As Boolean

        Dim grid_point_max As Boolean
        Dim ab As Integer
        Dim tginic As Double
        Dim Db_title(), seriesname As String
        Dim num_title As Integer
        Dim dataHelper As Mydata
        Dim dr, dr1 As DataRow
        Dim ds As DataSet
        Dim sqlb As DataView
        Dim sqll, rterm As String

        Dim b() As Long
        Dim r, RS, grid_col, grid_col2, col_corpout, cl As Integer
        Dim mev_codecorp_out, mev_code_out As String
        Dim count_spe As Integer
        Dim max_col As Integer
        Dim resulrt As Microsoft.Office.Interop.Excel.Workbook
        Dim objsheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim a() As Long
        Dim b1, count_r, col_cmb2 As Integer
        Dim mev_codecorp, mev_code As String
        Dim count_per As Integer
        Dim sqlrowcmb2 As String
        Dim mevNoSql As String

        ' Excel is started before the Try so that the outer Catch can quit it. The instance stays
        ' hidden while cells are filled and is only shown at the end.
        Dim objApp As New Microsoft.Office.Interop.Excel.Application
        Try
        ' Sets the culture of the current thread before any number is concatenated into SQL or
        ' written to a cell, so decimals use en-US formatting. The setting is not restored, so it
        ' stays on this thread after the method returns.
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")

        dataHelper = New Mydata(adoConn, "", "")
        ds = New DataSet
        ReDim a(2)
        ReDim b(10)
        ' The group box and progress bar stay visible until the final lines hide them. Those lines
        ' run only on success, because the outer Catch rethrows.
        GroupBox1.Visible = True

        XtraProgressBar1.Visible = True
        ' Single quotes in Txtno are doubled so the text can sit inside the quoted mev_no literal
        ' of every query below. ccmMonth and cmbYear are concatenated without quotes, so they must
        ' hold numeric values.
        mevNoSql = Replace(Txtno.Text, "'", "''")
        ' UNION removes duplicates, so a department found in more than one of the three tables
        ' appears once. The rows are sorted by Thai department name.
        sqlrowcmb2 = "SELECT DISTINCT PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT , PNM_Cmb2.Cmb2id  FROM            EVP_MainEvolutionBySeftFarmper LEFT OUTER JOIN                         " & _
                                "PNT_Person ON EVP_MainEvolutionBySeftFarmper.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         " & _
                                "PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN                         " & _
                                "PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID WHERE     EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & _
                                "   and EVP_MainEvolutionBySeftFarmper.mev_no = '" & mevNoSql & _
                                "'  and        (EVP_MainEvolutionBySeftFarmper.mev_code LIKE 'CORP%') Union(SELECT DISTINCT PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT , PNM_Cmb2.Cmb2id FROM            EVP_MainEvolutionBySeftFarmMA LEFT OUTER JOIN                         PNT_Person ON EVP_MainEvolutionBySeftFarmMA.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID WHERE    EVP_MainEvolutionBySeftFarmMA.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmMA.yea_id = " & cmbYear.Value & _
                                "   and EVP_MainEvolutionBySeftFarmMA.mev_no = '" & mevNoSql & _
                                "' and     (EVP_MainEvolutionBySeftFarmMA.mev_code LIKE 'PER%')) union ( SELECT DISTINCT PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT , PNM_Cmb2.Cmb2id FROM            EVP_MainEvolutionBySeftFarmpo LEFT OUTER JOIN                         PNT_Person ON EVP_MainEvolutionBySeftFarmpo.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID WHERE    EVP_MainEvolutionBySeftFarmpo.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmpo.yea_id = " & cmbYear.Value & _
                                "   and EVP_MainEvolutionBySeftFarmpo.mev_no = '" & mevNoSql & _
                                "' and     (EVP_MainEvolutionBySeftFarmpo.mev_code LIKE 'MAN%'))  order by Cmb2NameT"


        ' The Try covers the first call, when no "Export" table exists yet: the
        ' DataTableCollection indexer then returns Nothing and Clear throws. Clearing stops rows
        ' from an earlier export from piling up.
        Try
            ds_table.Tables("Export").Clear()
        Catch ex As Exception

        End Try
        Try
            da.GetDataset(ds_table, sqlrowcmb2, "Export", False)
        Catch ex As Exception

        End Try


        ' Gives the distinct evaluation codes across the three tables in mev_code order. That
        ' order decides both the header order and the column order of the sums.
        sqll = "SELECT DISTINCT EVP_MainEvolutionBySeftFarmper.mev_code FROM            dbo.EVP_MainEvolutionBySeftFarmper WHERE  EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & _
                                "   and EVP_MainEvolutionBySeftFarmper.mev_no = '" & mevNoSql & _
                               "'     and      (EVP_MainEvolutionBySeftFarmper.mev_code LIKE 'CORP%') Union SELECT DISTINCT EVP_MainEvolutionBySeftFarmMA.mev_code FROM            dbo.EVP_MainEvolutionBySeftFarmMA WHERE  EVP_MainEvolutionBySeftFarmMA.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmMA.yea_id = " & cmbYear.Value & _
                                "   and EVP_MainEvolutionBySeftFarmMA.mev_no = '" & mevNoSql & _
                               "'   and     (EVP_MainEvolutionBySeftFarmMA.mev_code LIKE 'PER%') Union SELECT DISTINCT EVP_MainEvolutionBySeftFarmpo.mev_code FROM            dbo.EVP_MainEvolutionBySeftFarmpo WHERE  EVP_MainEvolutionBySeftFarmpo.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmpo.yea_id = " & cmbYear.Value & _
                                "   and EVP_MainEvolutionBySeftFarmpo.mev_no = '" & mevNoSql & _
                               "'   and     (EVP_MainEvolutionBySeftFarmpo.mev_code LIKE 'MAN%')  Order by mev_code"
        Try
            ds_table.Tables("col").Clear()
        Catch ex As Exception

        End Try
        ' This fill has no local Try. A failure reaches the outer Catch, which quits Excel and
        ' rethrows.
        da.GetDataset(ds_table, sqll, "col", False)

        as_mevnoCorp = Convert.ToInt32(Me.ds_table.Tables("col").Rows.Count)

        ' ReDim takes an upper bound, so the count minus one gives one slot per code. With 3
        ' codes it has indices 0 to 2.
        ReDim Db_title(Convert.ToInt32(Me.ds_table.Tables("col").Rows.Count) - 1)
        Try
            '****************จำนวนคอลัมน์สุงสุด***********************
            '-------------------------------------------------------------------------
            resulrt = objApp.Workbooks.Add

            objsheet = resulrt.Worksheets("sheet1")

            Dim rowcount2 As Integer = ds_table.Tables("Export").Rows.Count
            ' Cells are addressed by sheet row and column counted from A1, the range's top-left
            ' cell. Writes past column Z or past the range's last row still land on the sheet. The
            ' range bound uses the "Export" row count.
            ObjRange = CType(objsheet.Range("A1", "Z" & rowcount2), Microsoft.Office.Interop.Excel.Range)


            count_r = 0
            cl = 2
            i = 1


            a(0) = 0
            a(1) = 0
            a(2) = 0
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0
            RS = 0
            sqll = "SELECT DISTINCT EVP_MainEvolutionBySeftFarmper.mev_code FROM            dbo.EVP_MainEvolutionBySeftFarmper WHERE  EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & _
                                "   and EVP_MainEvolutionBySeftFarmper.mev_no = '" & mevNoSql & _
                               "'     and      (EVP_MainEvolutionBySeftFarmper.mev_code LIKE 'CORP%') Union SELECT DISTINCT EVP_MainEvolutionBySeftFarmMA.mev_code FROM            dbo.EVP_MainEvolutionBySeftFarmMA WHERE  EVP_MainEvolutionBySeftFarmMA.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmMA.yea_id = " & cmbYear.Value & _
                                "   and EVP_MainEvolutionBySeftFarmMA.mev_no = '" & mevNoSql & _
                               "'   and     (EVP_MainEvolutionBySeftFarmMA.mev_code LIKE 'PER%') Union SELECT DISTINCT EVP_MainEvolutionBySeftFarmpo.mev_code FROM            dbo.EVP_MainEvolutionBySeftFarmpo WHERE  EVP_MainEvolutionBySeftFarmpo.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmpo.yea_id = " & cmbYear.Value & _
                                "   and EVP_MainEvolutionBySeftFarmpo.mev_no = '" & mevNoSql & _
                               "'   and     (EVP_MainEvolutionBySeftFarmpo.mev_code LIKE 'MAN%')  Order by mev_code"

            '-------------------------max_col----------------------------
            Try
                ds_table.Tables("Maxcol").Clear()
            Catch ex As Exception

            End Try

            ' "Maxcol" is filled from the same code query as "col". Its row count therefore equals
            ' Db_title.Length, which keeps the header loop and the title array in step.
            da.GetDataset(ds_table, sqll, "Maxcol", False)
            max_col = ds_table.Tables("Maxcol").Rows.Count
            ' Two is added for the fixed Dept. and Manpower columns. Example: 3 codes give max_col
            ' 5, so headers fill columns 1 to 5.
            max_col = max_col + 2


            b1 = max_col
            a(0) = b1

            a(0) = Me.ds_table.Tables("Export").Rows.Count
            count_per = 0
            count_spe = 0

            ' Row 1 holds only the report heading in A1. The headers go on row 2 and data starts
            ' on row 3.
            ObjRange.Cells(1, 1).value = StrToHeadFile

            For r = 0 To b1 - 1

                If r = 0 Then

                    ObjRange.Cells(2, r + 1).value = "Dept."

                End If
                If r = 1 Then

                    ObjRange.Cells(2, r + 1).value = "Manpower"

                End If
                If r > 1 Then

                    ' The test is true only while count_per is 0, so the first code column both
                    ' loads Db_title from "col" and writes its first entry.
                    If Not (count_per = 1) And count_per < 1 Then

                        Try

                            ' Fills Db_title in query order. Each code increments count_per, so
                            ' count_per equals the number of codes when the loop ends.
                            For Each col_detail As DataRow In Me.ds_table.Tables("col").Rows
                                Db_title(count_per) = col_detail("mev_code")
                                count_per = count_per + 1
                            Next
                        Catch ex As Exception

                        End Try
                        ObjRange.Cells(2, r + 1).value = Db_title(0)
                        ' count_per is reset to 1 so that the next column reads Db_title(1).
                        ' Column r+1 therefore always pairs with Db_title(r-2).
                        count_per = 1
                        extra_colup = False
                    Else

                        Try

                            ' Example with 3 codes: r = 3 writes Db_title(1) into column 4, and r
                            ' = 4 writes Db_title(2) into column 5.
                            ObjRange.Cells(2, r + 1).value = Db_title(count_per)
                        Catch ex As Exception

                        End Try
                        count_per = count_per + 1
                        extra_colup = False
                    End If
                End If

            Next

            ' After the For loop ends, r equals b1, one column past the last code. count_per is
            ' then past the last slot of Db_title, so nothing is written there.
            If count_per < Db_title.Length Then ObjRange.Cells(2, r + 1).value = Db_title(count_per)
        Catch ex As Exception

        End Try

        '*******************************************************************************

        sqlrowcmb2 = "SELECT DISTINCT PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT , PNM_Cmb2.Cmb2id  FROM            EVP_MainEvolutionBySeftFarmper LEFT OUTER JOIN                         " & _
                                "PNT_Person ON EVP_MainEvolutionBySeftFarmper.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         " & _
                                "PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN                         " & _
                                "PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID WHERE     EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & _
                                "   and EVP_MainEvolutionBySeftFarmper.mev_no = '" & mevNoSql & _
                                "'  and        (EVP_MainEvolutionBySeftFarmper.mev_code LIKE 'CORP%') Union(SELECT DISTINCT PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT , PNM_Cmb2.Cmb2id FROM            EVP_MainEvolutionBySeftFarmMA LEFT OUTER JOIN                         PNT_Person ON EVP_MainEvolutionBySeftFarmMA.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID WHERE    EVP_MainEvolutionBySeftFarmMA.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmMA.yea_id = " & cmbYear.Value & _
                                "   and EVP_MainEvolutionBySeftFarmMA.mev_no = '" & mevNoSql & _
                                "' and     (EVP_MainEvolutionBySeftFarmMA.mev_code LIKE 'PER%')) union ( SELECT DISTINCT PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT , PNM_Cmb2.Cmb2id FROM            EVP_MainEvolutionBySeftFarmpo LEFT OUTER JOIN                         PNT_Person ON EVP_MainEvolutionBySeftFarmpo.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID WHERE    EVP_MainEvolutionBySeftFarmpo.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmpo.yea_id = " & cmbYear.Value & _
                                "   and EVP_MainEvolutionBySeftFarmpo.mev_no = '" & mevNoSql & _
                                "' and     (EVP_MainEvolutionBySeftFarmpo.mev_code LIKE 'MAN%'))  order by Cmb2NameT"
        Try
            ds_table.Tables("row").Clear()
        Catch ex As Exception

        End Try

        ' The department list is queried again into "row", which drives the data loop. A failure
        ' here reaches the outer Catch.
        da.GetDataset(ds_table, sqlrowcmb2, "row", False)
        r = 0
        count_per = 0
        i = 1

        ' cl goes from 2 to 3, so the first department lands on the row under the headers. cl is
        ' then the sheet row, moving down by one per department.
        cl = cl + 1
        a(0) = Me.ds_table.Tables("row").Rows.Count
        XtraProgressBar1.BarMax = Me.ds_table.Tables("row").Rows.Count

        '---------------/////////////////////
        'start export file-------------------
        '////////begin loop//////////////////////////////////////////////////////

        For Each row_detail As DataRow In ds_table.Tables("row").Rows
            ' DoEvents lets the form repaint the progress bar during the long run of queries, one
            ' or more per cell.
            System.Windows.Forms.Application.DoEvents()
            a(1) = a(1) + 1
            ' The guard keeps BarValue from being pushed past BarMax, which was set to the
            ' department count.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Example: after 10 of 40 departments this sets 10, against a maximum of 40. a(0) is
                ' never 0 here, because the loop only runs when "row" has rows.
                XtraProgressBar1.BarValue = a(1)
                XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "
                XtraProgressBar1.BarPerformStep(False)

            End If

            ' Within one department, r is the zero-based column index. It goes 0 for the name, 1
            ' for the head count, then 2 onward for the codes, and is reset to 0 after the code
            ' columns.
            If r = 0 Then
                ' The leading apostrophe makes Excel store the name as text, so a name that looks
                ' like a number or date is kept as typed.
                ObjRange.Cells(cl, r + 1).value = "'" & CStr(row_detail("Cmb2NameT"))
                r = r + 1
            End If


            ''------------------------


            If r = 1 Then
                ' Counts distinct PersonIDs in this department across the three tables. Because
                ' UNION removes repeats, someone found in two tables is counted once. Example:
                ' persons 5 and 7 in the CORP table and person 7 in the PER table give 2. Cmb2id
                ' is concatenated unquoted, so it must be numeric.
                sqlrowcmb2 = "SELECT DISTINCT PNT_Person.personid  FROM            EVP_MainEvolutionBySeftFarmper LEFT OUTER JOIN                         " & _
                   "PNT_Person ON EVP_MainEvolutionBySeftFarmper.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         " & _
                   "PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN                         " & _
                   "PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID WHERE     EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & _
                   "   and EVP_MainEvolutionBySeftFarmper.mev_no = '" & mevNoSql & _
                   "'    and PNM_Cmb2.Cmb2id  = " & row_detail("Cmb2id") & _
                   " and         (EVP_MainEvolutionBySeftFarmper.mev_code LIKE 'CORP%') Union(SELECT DISTINCT PNT_Person.personid FROM            EVP_MainEvolutionBySeftFarmMA LEFT OUTER JOIN                         PNT_Person ON EVP_MainEvolutionBySeftFarmMA.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID WHERE    EVP_MainEvolutionBySeftFarmMA.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmMA.yea_id = " & cmbYear.Value & _
                   "   and EVP_MainEvolutionBySeftFarmMA.mev_no = '" & mevNoSql & "' and PNM_Cmb2.Cmb2id  = " & row_detail("Cmb2id") & _
                   " and     (EVP_MainEvolutionBySeftFarmMA.mev_code LIKE 'PER%'))   Union(SELECT DISTINCT PNT_Person.personid FROM            EVP_MainEvolutionBySeftFarmpo LEFT OUTER JOIN                         PNT_Person ON EVP_MainEvolutionBySeftFarmpo.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID WHERE    EVP_MainEvolutionBySeftFarmpo.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmpo.yea_id = " & cmbYear.Value & _
                   "   and EVP_MainEvolutionBySeftFarmpo.mev_no = '" & mevNoSql & "' and PNM_Cmb2.Cmb2id  = " & row_detail("Cmb2id") & _
                   " and     (EVP_MainEvolutionBySeftFarmpo.mev_code LIKE 'MAN%'))  "

                Try
                    ds_table.Tables("Cmb2row").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds_table, sqlrowcmb2, "Cmb2row", False)

                ' The head count goes in column 2, under the "Manpower" header.
                ObjRange.Cells(cl, r + 1).value = Me.ds_table.Tables("Cmb2row").Rows.Count
                ''--------------fill data-------------
                r = r + 1
            End If

            ' Reached in the same pass as the head count, so all columns of one department are
            ' written within a single iteration.
            If r >= 2 Then
                count_per = 0

                ' Runs Db_title.Length times, once per code. With 3 codes it
                ' fills columns 3 to 5.
                For colum As Integer = 0 To Val(Db_title.Length) - 1
                    ' Each branch of the union returns one row even when no record matches,
                    ' because a SUM without GROUP BY always yields a row, with a null value when
                    ' nothing matched. The code itself is the LIKE pattern, so without wildcards
                    ' it matches that exact mev_code. UNION also merges branches that give equal
                    ' sums.
                    sqll = "SELECT DISTINCT sum(EVP_MainEvolutionBySeftFarmper.mev_sumpoint - EVP_MainEvolutionBySeftFarmper.hev_target ) as s  FROM            EVP_MainEvolutionBySeftFarmper LEFT OUTER JOIN                         " & _
                    "PNT_Person ON EVP_MainEvolutionBySeftFarmper.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         " & _
                    "PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN                         " & _
                    "PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID WHERE     EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & _
                      "   and EVP_MainEvolutionBySeftFarmper.mev_no = '" & mevNoSql & _
                       "'    and PNM_Cmb2.Cmb2id  = " & row_detail("Cmb2id") & _
                      " and         (EVP_MainEvolutionBySeftFarmper.mev_code LIKE '" & Replace(Db_title(count_per), "'", "''") & _
                      "') Union(SELECT DISTINCT sum(EVP_MainEvolutionBySeftFarmMA.mev_sumpoint - EVP_MainEvolutionBySeftFarmMA.hev_target ) as s FROM            EVP_MainEvolutionBySeftFarmMA LEFT OUTER JOIN                         PNT_Person ON EVP_MainEvolutionBySeftFarmMA.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID WHERE    EVP_MainEvolutionBySeftFarmMA.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmMA.yea_id = " & cmbYear.Value & _
                      "   and EVP_MainEvolutionBySeftFarmMA.mev_no = '" & mevNoSql & "' and PNM_Cmb2.Cmb2id  = " & row_detail("Cmb2id") & _
                       " and     (EVP_MainEvolutionBySeftFarmMA.mev_code LIKE '" & Replace(Db_title(count_per), "'", "''") & _
                      "'))   Union(SELECT DISTINCT sum(EVP_MainEvolutionBySeftFarmpo.mev_sumpoint - EVP_MainEvolutionBySeftFarmpo.hev_target ) as s FROM            EVP_MainEvolutionBySeftFarmpo LEFT OUTER JOIN                         PNT_Person ON EVP_MainEvolutionBySeftFarmpo.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID LEFT OUTER JOIN                         PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID WHERE    EVP_MainEvolutionBySeftFarmpo.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmpo.yea_id = " & cmbYear.Value & _
                      "   and EVP_MainEvolutionBySeftFarmpo.mev_no = '" & mevNoSql & "' and PNM_Cmb2.Cmb2id  = " & row_detail("Cmb2id") & _
                       " and     (EVP_MainEvolutionBySeftFarmpo.mev_code LIKE '" & Replace(Db_title(count_per), "'", "''") & _
                      "'))  "

                    Try
                        ds_table.Tables("Col4_5row").Clear()
                    Catch ex As Exception

                    End Try
                    ' tginic is reset per code, so each cell holds only the sums for that code and
                    ' department.
                    tginic = 0
                    ' A failed query is passed on to the caller, so no value is written
                    ' for it.
                    da.GetDataset(ds_table, sqll, "Col4_5row", False)
                    For Each row_sum As DataRow In ds_table.Tables("Col4_5row").Rows
                        Try
                            ' The empty Catch skips any row whose s cannot be added, such as a
                            ' null sum, so tginic keeps only the usable sums. Example: 12.5 from
                            ' one table and null from the other two gives 12.5.
                            tginic = tginic + row_sum("s")
                        Catch ex As Exception

                        End Try
                    Next

                    ''--------------fill data-------------
                    ObjRange.Cells(cl, r + 1).value = tginic


                    ' r moves to the next column and count_per to the next code, keeping column
                    ' r+1 paired with Db_title(r-2) as in the header row.
                    r = r + 1
                    count_per = count_per + 1
                Next
                ' r must go back to 0 so the next department starts with its name in column 1.
                r = 0
            End If
            cl = cl + 1
        Next

        Catch
            ' DisplayAlerts is turned off so Quit does not stop on a save prompt for the unsaved
            ' workbook. Throw then passes the original exception to the caller.
            objApp.DisplayAlerts = False
            objApp.Quit()
            Throw
        End Try
        '-------///////////////////////////////////////////////////////////////////////////////////////////////////

        Try
            ' Showing Excel hands the filled, unsaved workbook to the user. A failure to show it
            ' is ignored, so the form is still tidied up below.
            objApp.Visible = True
        Catch ex As Exception

        End Try
        ' The progress UI is hidden only on this success path.
        XtraProgressBar1.Visible = False
        GroupBox1.Visible = False
    End Sub

End Class
