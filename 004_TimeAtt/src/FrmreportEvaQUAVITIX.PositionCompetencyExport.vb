' Builds an Excel worksheet that compares each competency's target with the scores of every
' evaluated employee, for one position, evaluation month, year and number. Row 2 holds four fixed
' headings, then one column per employee ordered by first name, then a Total column. Each
' competency, ordered by code, fills one worksheet row with its code, name, target and reason,
' then each employee's gap (dev_point minus hev_target), then the sum of those gaps. The employee
' names stored in arrayPositionh while the header is built are the key that the data loop matches
' query rows against, so the column query and the per-competency query must sort the same way. The
' Ds_table tables are cleared and refilled through da on every call. On success Excel is left open
' and visible; if an exception escapes, Excel is quit and released.
Imports Microsoft.Office.Interop
Imports Utility

Partial Public Class FrmreportEvaQUAVITIX
    Inherits Form

    Public Sub ExportExcelpositionfunction()
        ' Excel is started before the Try, so the Catch below handles only failures that happen
        ' after an Excel instance exists.
        Dim objExcel As New Excel.Application
        ' Excel interop calls can fail when the thread culture differs from Excel's language; the
        ' previous culture is restored when the method ends.
        Dim oldCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")
        Try
        Dim MyData1 As New Mydata(adoConn, "", "")
        Dim rs As New DataSet
        Dim IntColMax, ColName, CountRow As Integer
        ' Index 0 holds the total number of competency rows and index 1 the number processed so
        ' far; together they drive the progress bar percentage.
        Dim ExportCheck(2) As Long

        Dim OK1 As Boolean
        Dim hdloop() As DataRow
        GroupBox1.Visible = True
        XtraProgressBar1.Visible = True

        Dim strSQL As String
        Dim t, EmpIndex As Integer
        Dim INTColMaxrow As Integer
        Dim h As Integer
        strSQL = ("SELECT DISTINCT     EVM_EvolutionHeader.hev_code,EVM_EvolutionHeader.hev_name,EVP_Header_SetEvolution.hes_weigth,EVP_Header_SetEvolution.hes_point,EVP_Header_SetEvolution.hev_target, " & _
                  "                        EVP_DetailEvolution.dev_point ,EVP_Header_SetEvolution.hev_reason " & _
                  "FROM           EVP_DetailEvolution RIGHT OUTER JOIN " & _
                  "                       EVM_EvolutionHeader RIGHT OUTER JOIN " & _
                  "                       EVP_Header_SetEvolution RIGHT OUTER JOIN " & _
                  "                       EVP_MainEvolution ON EVP_Header_SetEvolution.set_id =EVP_MainEvolution.set_id ON EVM_EvolutionHeader.hev_id =EVP_Header_SetEvolution.hev_id LEFT OUTER JOIN " & _
                  "                       PNT_Person ON EVP_MainEvolution.PersonID =PNT_Person.PersonID ON EVP_DetailEvolution.hes_id =EVP_Header_SetEvolution.hes_id AND " & _
                  "                        EVP_DetailEvolution.mev_id =EVP_MainEvolution.mev_id" & _
                  " WHERE    EVP_MainEvolution.mon_id = " & CcmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(txtNo.Text, "'", "''") & "' and Pnt_person.positionid = " & MCCPosition.Value & " order by   EVM_EvolutionHeader.hev_code")
        ' When a table does not exist yet (first run), the DataTableCollection indexer returns
        ' Nothing, so Clear throws; the empty Catch just lets the fill below create the table.
        Try
            Ds_table.Tables("Export").Clear()
        Catch ex1 As Exception

        End Try
        Try
            ' The rows of this table are used only for CountRow, which sizes oRng below.
            da.GetDataset(Ds_table, strSQL, "Export", False)
        Catch ex1 As Exception

        End Try

        ' Column order is by FnameT, then fl for namesakes; the per-competency query uses the same
        ' ordering so each gap lines up with its header.
        strSQL = ("SELECT      distinct    PNT_Person.PersonCode + '  ' +  PNT_Person.FnameT + ' ' +  " & _
                  "PNT_Person.LnameT AS fl,  " & _
                  "PNT_Person.PersonID ,PNT_Person.FnameT " & _
                  "FROM             PNT_Person RIGHT OUTER JOIN  " & _
                  "                        EVP_MainEvolution ON  " & _
                  "PNT_Person.PersonID =  " & _
                  "EVP_MainEvolution.PersonID LEFT OUTER JOIN  " & _
                  "                        PNM_Position ON  " & _
                  "PNT_Person.PositionID =  " & _
                  "PNM_Position.PositionID where  " & _
                  "Pnt_person.positionid = " & MCCPosition.Value & _
                  "  and    EVP_MainEvolution.mon_id = " & CcmMonth.Value & _
                  " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                  "   and EVP_MainEvolution.mev_no = '" & Replace(txtNo.Text, "'", "''") & "'      " & _
                  "order by   PNT_Person.FnameT, fl ")
        Try
            Ds_table.Tables("col").Clear()
        Catch ex1 As Exception

        End Try
        ' This fill is not wrapped in a Try, so a failure here goes to the outer Catch, which
        ' quits Excel and rethrows.
        da.GetDataset(Ds_table, strSQL, "col", False)
        ColName = Ds_table.Tables("col").Rows.Count()
        ' The upper bound equals the employee count, so each array has one more slot than there
        ' are employees; arrayPositionh uses that extra slot for "Total".
        Dim arrayLevelh(Ds_table.Tables("col").Rows.Count()) As String
        Dim arrayPositionh(Ds_table.Tables("col").Rows.Count()) As String
        Dim Diff1 As Integer
        Dim objBook As Excel.Workbook
        Dim objSheet As Excel.Worksheet
        Dim oRng As Excel.Range
        Dim rowIndex As Integer
        Dim ColIndex As Integer
        Dim lngRowIndex As Integer
        Dim wei As Integer
        Try
            objBook = objExcel.Workbooks.Add 'Add เพื่อสร้าง Bookใหม่
            objSheet = objBook.Worksheets("sheet1")

            CountRow = ds_table.Tables("Export").Rows.Count
            ' Cells are addressed relative to A1, so Cells(r, c) is sheet row r, column c. Excel
            ' resolves indexes beyond the range's own bounds, so writes past column Z or past
            ' CountRow still land on the sheet.
            oRng = objSheet.Range("A1", "Z" & CountRow)

            rowIndex = 0
            ColIndex = 2
            lngRowIndex = 1
            ExportCheck(0) = 0
            ExportCheck(1) = 0
            ExportCheck(2) = 0

            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0
            wei = 0
            ' Only the row count of this query is used. It gives the number of employee columns,
            ' and adding 4 for the fixed columns gives IntColMax (for example, 3 employees give
            ' 7).
            strSQL = ("SELECT      distinct    PNT_Person.PersonCode + '  ' +  PNT_Person.FnameT + ' ' +  " & _
                      "PNT_Person.LnameT AS fl,  " & _
                      "PNT_Person.PersonID ,PNT_Person.FnameT " & _
                      "FROM             PNT_Person RIGHT OUTER JOIN  " & _
                      "                        EVP_MainEvolution ON  " & _
                      "PNT_Person.PersonID =  " & _
                      "EVP_MainEvolution.PersonID LEFT OUTER JOIN  " & _
                      "                        PNM_Position ON  " & _
                      "PNT_Person.PositionID =  " & _
                      "PNM_Position.PositionID where  " & _
                      "Pnt_person.positionid = " & MCCPosition.Value & _
                      "  and    EVP_MainEvolution.mon_id = " & CcmMonth.Value & _
                      " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                      "   and EVP_MainEvolution.mev_no = '" & Replace(txtNo.Text, "'", "''") & "'      " & _
                      "order by   PNT_Person.FnameT ")
            Try
                Ds_table.Tables("Maxcol").Clear()
            Catch ex1 As Exception

            End Try

            ' Errors anywhere in this header-building Try are swallowed by its empty Catch, so the
            ' data loop below still runs with whatever oRng and arrayPositionh hold at that point.
            da.GetDataset(Ds_table, strSQL, "Maxcol", False)
            INTColMaxrow = Ds_table.Tables("Maxcol").Rows.Count()
            INTColMaxrow = INTColMaxrow + 4
            IntColMax = INTColMaxrow
            ExportCheck(0) = IntColMax
            ExportCheck(0) = ds_table.Tables("Export").Rows.Count
            EmpIndex = 0
            h = 0
            '--- Pattern name
            oRng.Cells(1, 1).value = StrToHeadFile
            ' Columns 1 to 4 get fixed labels. From column 5 on, each iteration writes the next
            ' employee name in the order of the "col" query.
            For t = 0 To IntColMax - 1
                If t = 0 Then
                    oRng.Cells(2, t + 1).value = "Competencies Code"
                End If
                If t = 1 Then
                    oRng.Cells(2, t + 1).value = "Competencies"
                End If
                If t = 2 Then
                    oRng.Cells(2, t + 1).value = "Expected Level"
                End If
                If t = 3 Then
                    oRng.Cells(2, t + 1).value = "ระดับความสำคัญ"
                End If
                If t > 3 Then
                    ' This is true only while EmpIndex is 0, which means only at the first
                    ' employee column, so the names are loaded once.
                    If EmpIndex <> 1 And EmpIndex < 1 Then
                        Try
                            For Each drMain As DataRow In Ds_table.Tables("col").Rows
                                arrayPositionh(EmpIndex) = drMain("fl")
                                arrayLevelh(EmpIndex) = drMain("personid")
                                EmpIndex = EmpIndex + 1
                            Next
                            ' "Total" sits at index n, right after the n employee names. The gap
                            ' loop can therefore reach it after the last employee without going
                            ' out of bounds.
                            arrayPositionh(EmpIndex) = "Total"

                            EmpIndex = EmpIndex + 1
                        Catch ex As Exception

                        End Try

                        ' The first employee name goes into column 5. Setting EmpIndex to 1 makes
                        ' the following iterations write index 1, 2 and so on.
                        oRng.Cells(2, t + 1).value = arrayPositionh(0)
                        EmpIndex = 1
                        OK1 = False
                    Else
                        Try
                            oRng.Cells(2, t + 1).value = arrayPositionh(EmpIndex)

                        Catch ex As Exception

                        End Try

                        EmpIndex = EmpIndex + 1

                        OK1 = False

                    End If
                End If

            Next
            ' After the For loop t equals IntColMax and EmpIndex equals the employee count, so this
            ' writes "Total" one column past the last employee; with 3 employees IntColMax is 7
            ' and Total lands in column 8.
            oRng.Cells(2, t + 1).value = arrayPositionh(EmpIndex)
        Catch ex As Exception

        End Try

        ' This is the same query as "Export". Each result row becomes one worksheet row, in order
        ' of hev_code.
        strSQL = ("SELECT DISTINCT     EVM_EvolutionHeader.hev_code,EVM_EvolutionHeader.hev_name,EVP_Header_SetEvolution.hes_weigth,EVP_Header_SetEvolution.hes_point,EVP_Header_SetEvolution.hev_target, " & _
                  "                        EVP_DetailEvolution.dev_point ,EVP_Header_SetEvolution.hev_reason " & _
                  "FROM           EVP_DetailEvolution RIGHT OUTER JOIN " & _
                  "                       EVM_EvolutionHeader RIGHT OUTER JOIN " & _
                  "                       EVP_Header_SetEvolution RIGHT OUTER JOIN " & _
                  "                       EVP_MainEvolution ON EVP_Header_SetEvolution.set_id =EVP_MainEvolution.set_id ON EVM_EvolutionHeader.hev_id =EVP_Header_SetEvolution.hev_id LEFT OUTER JOIN " & _
                  "                       PNT_Person ON EVP_MainEvolution.PersonID =PNT_Person.PersonID ON EVP_DetailEvolution.hes_id =EVP_Header_SetEvolution.hes_id AND " & _
                  "                        EVP_DetailEvolution.mev_id =EVP_MainEvolution.mev_id" & _
                  " WHERE    EVP_MainEvolution.mon_id = " & CcmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(txtNo.Text, "'", "''") & "' and Pnt_person.positionid = " & MCCPosition.Value & " order by   EVM_EvolutionHeader.hev_code")
        Try
            Ds_table.Tables("row").Clear()
        Catch ex1 As Exception

        End Try
        da.GetDataset(Ds_table, strSQL, "row", False)
        rowIndex = 0
        EmpIndex = 0
        lngRowIndex = 1
        ' ColIndex is used as the worksheet row and rowIndex as the column (Cells(ColIndex,
        ' rowIndex + 1)). Data therefore starts in row 3, under the heading row 2.
        ColIndex = ColIndex + 1
        ExportCheck(0) = ds_table.Tables("row").Rows.Count
        XtraProgressBar1.BarMax = 100

        For Each drHeader As DataRow In ds_table.Tables("row").Rows

            ' Lets the form repaint the progress bar during the loop, which runs on the UI thread.
            Application.DoEvents()
            ExportCheck(1) = ExportCheck(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' This gives the integer percentage of competencies done; for example, with 4
                ' competencies it goes 25, 50, 75, 100. Once BarValue reaches BarMax, the bar is
                ' no longer updated.
                XtraProgressBar1.BarValue = Int(ExportCheck(1) / ExportCheck(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "
                Me.XtraProgressBar1.BarPerformStep(False)
            End If
            If rowIndex = 0 Then
                ' The leading apostrophe makes Excel store the code as text, so a code such as 007
                ' keeps its leading zeros.
                oRng.Cells(ColIndex, rowIndex + 1).value = "'" & CStr(drHeader.Item(("hev_code")))
                rowIndex = rowIndex + 1
            End If

            If rowIndex = 1 Then
                oRng.Cells(ColIndex, rowIndex + 1).value = drHeader.Item(("hev_name"))
                rowIndex = rowIndex + 1
            End If
            If rowIndex = 2 Then
                oRng.Cells(ColIndex, rowIndex + 1).value = drHeader.Item(("hev_target"))
                rowIndex = rowIndex + 1
            End If
            If rowIndex = 3 Then
                oRng.Cells(ColIndex, rowIndex + 1).value = drHeader.Item(("hev_reason"))
                rowIndex = rowIndex + 1
            End If


            ' The four blocks above always advance rowIndex from 0 to 4, so this branch runs for
            ' every competency, starting at column 5.
            If rowIndex >= 4 Then
                ' EmpIndex indexes arrayPositionh and marks the employee expected at the next column.
                EmpIndex = 0

                ' Returns one row per employee for this competency, with the gap already computed.
                ' It is sorted by FnameT then fl, like the "col" query, so rows arrive in header
                ' column order.
                strSQL = ("SELECT DISTINCT  " & _
                          " EVP_DetailEvolution.dev_point - EVP_Header_SetEvolution.hev_target     as  gap " & _
                          ",     EVP_MainEvolution.PersonID     " & _
                          ",     PNT_Person.PersonCode + '  ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS fl  " & _
                          ",  EVM_EvolutionHeader.hev_code,EVM_EvolutionHeader.hev_name,EVP_Header_SetEvolution.hes_weigth,EVP_Header_SetEvolution.hes_point,EVP_Header_SetEvolution.hev_target, " & _
                          "                        EVP_DetailEvolution.dev_point ,EVP_Header_SetEvolution.hev_reason ,PNT_Person.FnameT " & _
                          "FROM           EVP_DetailEvolution RIGHT OUTER JOIN " & _
                          "                       EVM_EvolutionHeader RIGHT OUTER JOIN " & _
                          "                       EVP_Header_SetEvolution RIGHT OUTER JOIN " & _
                          "                       EVP_MainEvolution ON EVP_Header_SetEvolution.set_id =EVP_MainEvolution.set_id ON EVM_EvolutionHeader.hev_id =EVP_Header_SetEvolution.hev_id LEFT OUTER JOIN " & _
                          "                       PNT_Person ON EVP_MainEvolution.PersonID =PNT_Person.PersonID ON EVP_DetailEvolution.hes_id =EVP_Header_SetEvolution.hes_id AND " & _
                          "                        EVP_DetailEvolution.mev_id =EVP_MainEvolution.mev_id" & _
                          " WHERE    EVP_MainEvolution.mon_id = " & CcmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(txtNo.Text, "'", "''") & "' and Pnt_person.positionid = " & MCCPosition.Value & " and EVM_EvolutionHeader.hev_code= '" & Replace(drHeader.Item(("hev_code")).ToString(), "'", "''") & "' order by   EVM_EvolutionHeader.hev_code  ,PNT_Person.FnameT, fl ")

                Try
                    Ds_table.Tables("Col4_5row").Clear()
                Catch ex1 As Exception

                End Try
                da.GetDataset(Ds_table, strSQL, "Col4_5row", False)
                ' This walk fills employee columns left to right. EmpIndex points at the employee
                ' whose column is next, and it only moves forward.
                For Each drProgram As DataRow In ds_table.Tables("Col4_5row").Rows


                    Try
                        ' Checks whether the expected employee has any row at all for this
                        ' competency, which decides between writing a gap and writing the no-data
                        ' marker.
                        hdloop = ds_table.Tables("Col4_5row").Select("fl ='" & Replace(arrayPositionh(EmpIndex), "'", "''") & "'")
                    Catch ex As Exception

                    End Try


                    If hdloop.Length > 0 Then
                        ' If the expected employee exists but the current row belongs to someone
                        ' else, the row is skipped without advancing. For example, a second row
                        ' for an employee already written no longer matches the next expected
                        ' name.
                        If drProgram.Item("fl") = arrayPositionh(EmpIndex) Then
                            Try
                                oRng.Cells(ColIndex, rowIndex + 1).value = (drProgram("gap"))

                                rowIndex = rowIndex + 1
                                EmpIndex = EmpIndex + 1

                            Catch ex As Exception

                            End Try
                        End If
                    Else
                        ' The expected employee has no row, so their column gets the marker. The
                        ' current row is then tried against the next employee. For example, with
                        ' headers A, B, C and rows for B and C only, row B writes the marker in
                        ' column 5 and B's gap in column 6.
                        oRng.Cells(ColIndex, rowIndex + 1).value = "ไม่มีข้อมูล"

                        rowIndex = rowIndex + 1
                        EmpIndex = EmpIndex + 1

                        If drProgram.Item("fl") = arrayPositionh(EmpIndex) Then
                            Try
                                oRng.Cells(ColIndex, rowIndex + 1).value = (drProgram("gap"))

                                rowIndex = rowIndex + 1
                                EmpIndex = EmpIndex + 1

                            Catch ex As Exception

                            End Try
                        End If
                    End If
                Next

                Diff1 = 0
                ' arrayPositionh.Length is employees plus one, so Diff1 = employees - EmpIndex - 1 and
                ' the loop writes a marker for each employee column not yet filled; when every
                ' employee column is filled nothing is written.
                If EmpIndex < arrayPositionh.Length() - 1 Then
                    ' For example, with 3 employees and EmpIndex 1, Diff1 is 1 and the loop runs
                    ' twice, filling the columns of the second and third employees.
                    Diff1 = arrayPositionh.Length() - 2 - EmpIndex

                    For MaxcolEx As Integer = 0 To Diff1
                        oRng.Cells(ColIndex, rowIndex + 1).value = "ไม่มีข้อมูล"
                        rowIndex = rowIndex + 1
                        EmpIndex = EmpIndex + 1
                    Next
                End If


                ' Sums the gaps of all employees at this position for the current competency. The
                ' result goes in the column after the last employee: with n employees rowIndex is
                ' n + 4 here, so it lands in column n + 5, under the "Total" heading.
                strSQL = ("SELECT DISTINCT    sum(EVP_DetailEvolution.dev_point -  EVP_Header_SetEvolution.hev_target  )  as  s " & _
                          " FROM           EVP_DetailEvolution RIGHT OUTER JOIN " & _
                          "                       EVM_EvolutionHeader RIGHT OUTER JOIN " & _
                          "                       EVP_Header_SetEvolution RIGHT OUTER JOIN " & _
                          "                       EVP_MainEvolution ON EVP_Header_SetEvolution.set_id =EVP_MainEvolution.set_id ON EVM_EvolutionHeader.hev_id =EVP_Header_SetEvolution.hev_id LEFT OUTER JOIN " & _
                          "                       PNT_Person ON EVP_MainEvolution.PersonID =PNT_Person.PersonID ON EVP_DetailEvolution.hes_id =EVP_Header_SetEvolution.hes_id AND " & _
                          "                        EVP_DetailEvolution.mev_id =EVP_MainEvolution.mev_id" & _
                          " WHERE    EVP_MainEvolution.mon_id = " & CcmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(txtNo.Text, "'", "''") & "' and Pnt_person.positionid = " & MCCPosition.Value & " and EVM_EvolutionHeader.hev_code= '" & Replace(drHeader.Item(("hev_code")).ToString(), "'", "''") & "'  ")

                Try
                    Ds_table.Tables("TotalCol4_5row").Clear()
                Catch ex1 As Exception

                End Try
                Try
                    da.GetDataset(Ds_table, strSQL, "TotalCol4_5row", False)
                Catch ex As Exception

                End Try
                ' When the competency has no detail rows, SUM returns NULL. Adding the resulting
                ' DBNull throws, the inner Catch ignores it, and 0 is written.
                Dim totalsum_col4_5row As Double = 0
                Try
                    For Each dr1 As DataRow In ds_table.Tables("TotalCol4_5row").Rows
                        Try
                            totalsum_col4_5row = totalsum_col4_5row + dr1.Item("s")
                        Catch ex As Exception

                        End Try
                    Next
                Catch ex As Exception

                End Try
                Try
                    oRng.Cells(ColIndex, rowIndex + 1).value = totalsum_col4_5row
                Catch ex As Exception

                End Try

                ' Resetting rowIndex makes the next competency start again at column 1. ColIndex
                ' then moves to the next worksheet row.
                rowIndex = 0
            End If
            ColIndex = ColIndex + 1

        Next

        Try
            ' Excel is made visible and left running with the unsaved workbook for the user;
            ' nothing on this path calls Quit or releases the COM object.
            objExcel.Visible = True
        Catch ex As Exception

        End Try


        XtraProgressBar1.Visible = False
        GroupBox1.Visible = False

        Catch
            ' Runs only when an exception escapes. It closes the hidden Excel instance and
            ' releases the COM reference, then Throw without an argument rethrows with the
            ' original stack trace.
            objExcel.Quit()
            System.Runtime.InteropServices.Marshal.ReleaseComObject(objExcel)
            Throw
        Finally
            ' Runs on both success and failure, so the caller's culture is restored even when the
            ' export throws.
            System.Threading.Thread.CurrentThread.CurrentCulture = oldCulture
        End Try
    End Sub

End Class
