' Exports the rows of a Janus GridEX grid to a spreadsheet through one of several writers: Excel
' COM interop, ClosedXML workbook files, or a Calc document driven through late-bound COM. The
' Activated handler picks the writer once per form instance, using Excel_, whether an Excel
' application object can be created, and Case_ to choose between the two ClosedXML variants. The
' writers share one pattern: put captions of visible grid columns on a header row, then call
' MoveFirst and write one sheet row per record, calling MoveNext after each. Most of them also
' replace drop-down column values with display text looked up in the drop-down's DataTable.
' Callers set gdxExport, StrToHeadFile, txt_File, Excel_ and Case_ before the form is activated.
' The interactive writers close the form when done, while ExportExcel_ToFile and ExportExcel_XLS
' save to a path the caller gives and leave the form open.
Imports System.Globalization
Imports Microsoft.Office.Interop
Imports System.IO

Public Class frmExportProcess

    ''' <summary>
    ''' The grid being exported. Every writer moves its current record with MoveFirst and MoveNext,
    ''' so the grid is left positioned past its last record after an export.
    ''' </summary>
    Public gdxExport As Janus.Windows.GridEX.GridEX
    Public ds_ As New DataSet()
    ''' <summary>
    ''' Load sets this to False and the first Activated sets it to True. The export therefore runs
    ''' only once, even though Activated fires again whenever the form regains focus.
    ''' </summary>
    Dim ck_ As Boolean
    ''' <summary>
    ''' Written to cell A1 as the sheet title. It is also compared with "ValteRen", "Valleno",
    ''' "Valleno1", "STO" and "STO-PAYROLL" to choose an extra first-row layout, which can overwrite
    ''' A1.
    ''' </summary>
    Public StrToHeadFile As String
    ''' <summary>
    ''' Read only in the STO-PAYROLL layout, where it becomes the second title line and part of the
    ''' saved file name.
    ''' </summary>
    Public txt_File As String = ""

    ''' <summary>
    ''' When Lang is "E", the caption is replaced by TMsg.กำลังส่งข้อมูลออก_Excel; for any other
    ''' value the designer caption stays.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            Me.Text = TMsg.กำลังส่งข้อมูลออก_Excel
        End If
    End Sub
    ''' <summary>
    ''' Builds the sheet inside a live Excel instance and leaves Excel visible with an unsaved
    ''' workbook, rather than writing a file. If any exception reaches the outer Catch, the caller's
    ''' culture is restored and the whole export is redone by the ClosedXML writer selected by
    ''' Case_. The form is closed on both paths.
    ''' </summary>
    Public Sub ExportExcel()
        ' Constructing ApplicationClass launches an Excel process. This line is outside the Try,
        ' so a failure here goes back to the caller; Activated probes for Excel before calling
        ' this method.
        Dim oExcel As New Microsoft.Office.Interop.Excel.ApplicationClass

        Dim obook As Microsoft.Office.Interop.Excel.Workbook
        Dim osheet As Microsoft.Office.Interop.Excel.Worksheet

        Dim rg As Microsoft.Office.Interop.Excel.Range
        Dim cultureinfo_ As System.Globalization.CultureInfo

        Dim cnt, co As Integer

        Dim DataTmp As DataTable
        Dim DrArr() As DataRow
        Dim DatarowTmp As DataRow
        Dim datagr As New Mydata(adoConn, "", "")
        Dim DataNameTmp As DataRow
        Dim DatasetNameTmp As DataSet = New DataSet
        Dim DataviewTmp As DataView

        Dim cstrexec, findtext As String
        Dim i_ As Integer

        Dim row_, column_, ttt As Integer
        Dim Excel_text As String
        ' Index 0 holds the total record count and index 1 the number of records written so far;
        ' index 2 is only set to zero.
        Dim progress_total(2) As Long

        ' The caller's culture is saved so it can be restored both in the Catch and after the Try.
        cultureinfo_ = System.Threading.Thread.CurrentThread.CurrentCulture

        ' Interop calls made from this point run under en-US rather than the user's culture, so
        ' values handed to Excel are formatted under one fixed culture.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        Try
            '-- initial Excel
            obook = oExcel.Workbooks.Add
            ' Looks the first sheet up by its name, so this depends on a new workbook naming its
            ' sheet "sheet1" (Excel matches sheet names without regard to case).
            osheet = obook.Worksheets.Item("sheet1")

            cnt = gdxExport.RecordCount
            ' Every later write goes through rg.Cells(row, col), which counts from A1 and can
            ' address cells outside A1:Z{cnt}; the range size therefore does not limit the columns
            ' written. With zero records the address "Z0" is not a valid cell, so this throws and
            ' control goes to the ClosedXML fallback in the Catch.
            rg = osheet.Range("A1", "Z" & cnt)

            row_ = 0
            ' Despite its name, column_ holds the sheet row: the header goes on row 2, and the
            ' counter is incremented before each record is written.
            column_ = 2
            co = 1

            progress_total(0) = 0
            progress_total(1) = 0
            progress_total(2) = 0

            progress_total(0) = gdxExport.RecordCount
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0

            Dim ColSpan As Integer = gdxExport.RootTable.Columns.Count

            ' The title goes to A1 first; the layouts below may overwrite it.
            rg.Cells(1, 1).value = StrToHeadFile

            ' In the ValteRen layout, A1 is overwritten with a single double-quote character,
            ' because the literal """" is one quote. The 20 LoginTime.Leave entries go three
            ' columns apart, at 6, 9, 12 … 63. After the loop ttt is 6 + 20×3 = 66, so the
            ' optional Type_LeaveOT heading lands in column 66.
            If StrToHeadFile = "ValteRen" Then
                rg.Cells(1, 1).value = """"
                ttt = 6
                For i_ = 1 To 20
                    ' Each heading is written in its own Try, so an entry that throws leaves only
                    ' its own cell empty and the loop continues.
                    Try
                        rg.Cells(1, ttt).value = "" & LoginTime.Leave(i_) & ""
                    Catch ex As Exception

                    End Try
                    ttt = ttt + 3
                Next
                If LoginTime.Type_LeaveOT = 1 Then
                    rg.Cells(1, ttt).value = "การลาโอทีสะสม"
                End If
            End If

            ' Writes group captions taken from the grid's ColumnSets onto row 1, above the
            ' per-column header row. ColumnSets.Item throws when a named set is missing, and that
            ' exception reaches the outer Catch and its fallback.
            Select Case StrToHeadFile
                ' Valleno layout: E1 overwrites the title in column 1, E2 goes to 8 and E3 to 10.
                ' M1 to M16 take odd columns from 11 to 41, two apart, and E4 goes to 43; Valleno1
                ' adds E31 at 45, E32 at 48 and E5 at 51.
                Case "Valleno", "Valleno1"
                    rg.Cell(1, 1).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E1").Caption & ""))
                    rg.Cell(1, 8).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E2").Caption & ""))
                    rg.Cell(1, 10).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E3").Caption & ""))

                    rg.Cell(1, 11).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M1").Caption & ""))
                    rg.Cell(1, 13).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M2").Caption & ""))
                    rg.Cell(1, 15).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M3").Caption & ""))
                    rg.Cell(1, 17).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M4").Caption & ""))
                    rg.Cell(1, 19).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M5").Caption & ""))
                    rg.Cell(1, 21).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M6").Caption & ""))
                    rg.Cell(1, 23).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M7").Caption & ""))
                    rg.Cell(1, 25).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M8").Caption & ""))
                    rg.Cell(1, 27).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M9").Caption & ""))
                    rg.Cell(1, 29).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M10").Caption & ""))
                    rg.Cell(1, 31).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M11").Caption & ""))
                    rg.Cell(1, 33).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M12").Caption & ""))
                    rg.Cell(1, 35).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M13").Caption & ""))
                    rg.Cell(1, 37).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M14").Caption & ""))
                    rg.Cell(1, 39).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M15").Caption & ""))
                    rg.Cell(1, 41).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M16").Caption & ""))

                    rg.Cell(1, 43).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E4").Caption & ""))

                    If StrToHeadFile = "Valleno1" Then
                        rg.Cell(1, 45).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E31").Caption & ""))

                        rg.Cell(1, 48).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E32").Caption & ""))

                        rg.Cell(1, 51).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E5").Caption & ""))

                    End If
                ' STO layout, with every position shifted right by the offset of 6. L1 to L20 fall
                ' on columns 23, 26 … 80, three apart, and Late-1 to Late-4 on 82 to 85. LateTotal
                ' goes to 86, Early1 to Early4 to 87 to 90, and EarlyTotal to 94.
                Case "STO"
                    ttt = 6
                    rg.Cell(1, 17 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L1").Caption & ""))
                    rg.Cell(1, 20 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L2").Caption & ""))
                    rg.Cell(1, 23 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L3").Caption & ""))
                    rg.Cell(1, 26 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L4").Caption & ""))
                    rg.Cell(1, 29 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L5").Caption & ""))
                    rg.Cell(1, 32 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L6").Caption & ""))
                    rg.Cell(1, 35 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L7").Caption & ""))
                    rg.Cell(1, 38 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L8").Caption & ""))
                    rg.Cell(1, 41 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L9").Caption & ""))
                    rg.Cell(1, 44 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L10").Caption & ""))
                    rg.Cell(1, 47 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L11").Caption & ""))
                    rg.Cell(1, 50 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L12").Caption & ""))
                    rg.Cell(1, 53 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L13").Caption & ""))
                    rg.Cell(1, 56 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L14").Caption & ""))
                    rg.Cell(1, 59 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L15").Caption & ""))
                    rg.Cell(1, 62 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L16").Caption & ""))
                    rg.Cell(1, 65 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L17").Caption & ""))
                    rg.Cell(1, 68 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L18").Caption & ""))
                    rg.Cell(1, 71 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L19").Caption & ""))
                    rg.Cell(1, 74 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L20").Caption & ""))

                    rg.Cell(1, 76 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Late-1").Caption & ""))

                    rg.Cell(1, 77 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Late-2").Caption & ""))

                    rg.Cell(1, 78 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Late-3").Caption & ""))

                    rg.Cell(1, 79 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Late-4").Caption & ""))

                    rg.Cell(1, 80 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("LateTotal").Caption & ""))

                    rg.Cell(1, 81 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Early1").Caption & ""))

                    rg.Cell(1, 82 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Early2").Caption & ""))

                    rg.Cell(1, 83 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Early3").Caption & ""))

                    rg.Cell(1, 84 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Early4").Caption & ""))

                    rg.Cell(1, 88 + (ttt)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("EarlyTotal").Caption & ""))

                ' STO-PAYROLL puts three title lines in column A, with the timestamp formatted
                ' under the CITH culture. Setting column_ to 5 moves the header row to 5, so data
                ' starts on row 6.
                Case "STO-PAYROLL"
                    rg.Cell(1, 1).SetValue("รายงานสรุปค่าแรงแยกตามโครงการ")

                    rg.Cell(2, 1).SetValue(txt_File)

                    rg.Cell(3, 1).SetValue("ออกรายงาน ณ วันที่ " & Date.Now.ToString("dd MMMM yyyy HH:mm:ss", CITH))

                    column_ = 5
                Case Else

            End Select

            ' ttt counts only visible columns, so hidden grid columns leave no gap: the nth
            ' visible column goes to sheet column n on the header row.
            ttt = 0
            For i_ = 0 To ColSpan - 1
                If gdxExport.RootTable.Columns(i_).Visible = True Then
                    ttt = ttt + 1

                    rg.Cells(column_, ttt).value = gdxExport.RootTable.Columns(i_).Caption

                    ' Interior.Color takes an OLE colour value, so the RGB colour is converted
                    ' with ColorTranslator.ToOle before it is assigned.
                    rg.Cells(column_, ttt).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(252, 213, 180))

                    rg.Cells(column_, ttt).Font.Size = 12

                    rg.Cells(column_, ttt).Font.Bold = True

                End If
            Next i_

            ' GetValue reads from the grid's current record, so the cursor must start at the first
            ' record before the data loop.
            gdxExport.MoveFirst()


            ' Runs once per record and calls MoveNext at the end of each pass. With zero records
            ' the body never runs, so the progress division below never sees a zero total.
            For i_ = 1 To gdxExport.RecordCount
                ' Lets the form repaint the progress bar during the long COM loop; it also lets
                ' other queued UI events run mid-export.
                System.Windows.Forms.Application.DoEvents()
                progress_total(1) = progress_total(1) + 1
                ' The bar is updated only until it reaches BarMax. For example, record 37 of 200
                ' gives Int(37 / 200 × 100) = 18.
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int(CDbl(progress_total(1)) / CDbl(progress_total(0)) * 100)

                    XtraProgressBar1.TextBegin = "" & TMsg.กำลังส่งข้อมูลออก_Excel & "   "
                    XtraProgressBar1.BarPerformStep(False)
                End If


                co = 1
                ' The row advances before writing, so the first record lands directly under the
                ' header, on row 3 or on row 6 for STO-PAYROLL.
                column_ = column_ + 1

                ttt = 0
                ' cnt now serves as the grid column index; it held the record count only for the
                ' range address.
                For cnt = 0 To ColSpan - 1
                    If gdxExport.RootTable.Columns(cnt).Visible = True Then
                        ttt = ttt + 1
                        ' For a drop-down column, the stored key is looked up in the drop-down's
                        ' table and the DisplayMember text is written instead of the raw key.
                        If Not gdxExport.RootTable.Columns(cnt).DropDown Is Nothing Then

                            With gdxExport.RootTable.Columns(cnt).DropDown

                                ' DataTmp is declared outside the loops and is assigned only for a
                                ' DataSet or DataTable source. For any other source type it keeps
                                ' the table from the last drop-down column handled, or Nothing, in
                                ' which case Select throws into the Catch.
                                If TypeOf .DataSource Is DataSet Then
                                    DataTmp = CType(CType(.DataSource, DataSet).Tables(.DataMember), DataTable)
                                ElseIf TypeOf .DataSource Is DataTable Then
                                    DataTmp = CType(.DataSource, DataTable)
                                End If

                                Try
                                    ' The filter is built as ValueMember='value'; a ValueMember of
                                    ' Code with value 42 gives Code='42'. Only the first matching
                                    ' row is used, and no match leaves the cell empty. A filter
                                    ' that throws, for example on a value containing a quote,
                                    ' falls to the Catch, which writes the raw value.
                                    DrArr = DataTmp.Select("" & .ValueMember & "='" & gdxExport.GetValue(cnt) & "'")
                                    If DrArr.Length > 0 Then

                                        ' The leading apostrophe makes Excel keep the content as
                                        ' text, so codes such as 001 keep their leading zeros;
                                        ' Excel does not display the apostrophe.
                                        rg.Cells(column_, ttt).value = "'" & DrArr(0).Item(.DisplayMember & "")
                                    End If
                                Catch EX As Exception
                                    rg.Cells(column_, ttt).value = "'" & gdxExport.GetValue(cnt)
                                End Try
                            End With

                        Else
                            ' Strings get the apostrophe prefix; every other value is passed as
                            ' is, so Excel can store numbers and dates as native values.
                            If TypeOf gdxExport.GetValue(cnt) Is String Then
                                rg.Cells(column_, ttt).value = "'" & gdxExport.GetValue(cnt)
                            Else
                                rg.Cells(column_, ttt).value = gdxExport.GetValue(cnt)
                            End If
                        End If

                    End If
                Next cnt
                row_ = row_ + 1
                gdxExport.MoveNext()
            Next i_

            ' Column widths are fitted once, after all data is in place, so they reflect the
            ' longest value in each column.
            osheet.Columns.AutoFit()

            Try
                ' Kept in its own Try, so a failure to show Excel does not trigger the fallback
                ' after all the data has been written.
                oExcel.Visible = True ' Excel Visible
            Catch ex As Exception
            End Try

            XtraProgressBar1.Visible = False
        Catch exx As Exception
            System.Threading.Thread.CurrentThread.CurrentCulture = cultureinfo_
            If Case_ = 1 Then
                ExportExcel_NEW1()
            End If
            If Case_ = 0 Then
                ExportExcel_NEW()
            End If

            Me.Close()

        End Try

        ' Restores the culture on the success path; the Catch did the same on the failure path.
        System.Threading.Thread.CurrentThread.CurrentCulture = cultureinfo_

        Me.Close()
    End Sub

    ''' <summary>
    ''' Selects the ClosedXML writer used when Excel is unavailable or fails: 0 runs ExportExcel_NEW
    ''' and 1 runs ExportExcel_NEW1.
    ''' </summary>
    Public Case_ As Integer = 0
    ''' <summary>
    ''' A value of 1 sends the export to ExportOpenOffice; any other value takes the Excel or
    ''' ClosedXML route.
    ''' </summary>
    Public Excel_ As Byte
    ''' <summary>
    ''' Resets ck_ so that the first Activated after loading performs the export.
    ''' </summary>
    Private Sub frmExportProcess_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadLang()
        ck_ = False
    End Sub
    ''' <summary>
    ''' Old_DaTA_ and New_DaTA_ are copied to ModulClass and passed to UpdateLogfile after the
    ''' export attempt.
    ''' </summary>
    Public Old_DaTA_ As String = ""
    Public New_DaTA_ As String = ""
    ''' <summary>
    ''' The export starts from Activated rather than Load, so the form is already shown and its
    ''' progress bar can paint. The logging lines sit outside the ck_ guard, so UpdateLogfile runs
    ''' on every activation, not only the first.
    ''' </summary>
    Private Sub frmExportProcess_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim tmprs As Boolean
        If Excel_ = 1 Then
            If ck_ = False Then
                ck_ = True
                ExportOpenOffice()
            End If

        Else
            If ck_ = False Then
                ck_ = True
                tmprs = False
                ' Probe step: creating an Excel application object succeeds only where Excel's COM
                ' server can be started. Any exception sets tmprs, which routes the export to a
                ' ClosedXML writer instead of ExportExcel.
                Dim oExcel As Excel.Application
                Try
                    oExcel = New Excel.ApplicationClass
                Catch ex As Exception
                    tmprs = True
                End Try
                If tmprs = False Then
                    ' ExportExcel creates its own Excel instance; the probe object is not passed
                    ' to it.
                    ExportExcel()
                End If
                If tmprs = True Then
                    If Case_ = 0 Then
                        ExportExcel_NEW()
                    End If
                    If Case_ = 1 Then
                        ExportExcel_NEW1()
                    End If
                End If

            End If
        End If
        ModulClass.Old_DaTA = Old_DaTA_
        ModulClass.New_DaTA = New_DaTA_
        ModulLogFile.UpdateLogfile("Export Data", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
    End Sub


    ''' <summary>
    ''' A ClosedXML writer that builds the workbook in memory, saves it under the application's
    ''' tmpExcel folder and opens it with the shell. It has no ValteRen heading block. Otherwise it
    ''' produces the same layout as ExportExcel_NEW, with header and data on the same rows and
    ''' columns.
    ''' </summary>
    Public Sub ExportExcel_NEW1()
        Dim DataTmp As DataTable
        Dim DrArr() As DataRow
        Dim DataviewTmp As DataView

        Dim cstrexec, findtext, DrpDataSoure As String
        Dim i_, r, C As Integer

        Dim row_, Rowx As Integer
        Dim progress_total(2) As Long


        Dim workbook As New ClosedXML.Excel.XLWorkbook
        progress_total(0) = 0
        progress_total(1) = 0
        progress_total(2) = 0
        Dim H_D As Integer = 0
        Try

            '-- initial Excel
            Dim sheet_ As ClosedXML.Excel.IXLWorksheet
            ' The sheet is created by name, so the first-row layout and cell addresses below refer
            ' to this one sheet.
            sheet_ = workbook.Worksheets.Add("sheet1")

            r = gdxExport.RecordCount
            row_ = 0
            ' Rowx is the sheet row: the header goes on row 2 and each record on the next row.
            Rowx = 2
            C = 1
            progress_total(0) = gdxExport.RecordCount
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0

            Dim ColSpan As Integer = gdxExport.RootTable.Columns.Count

            ' Concatenating with "" turns a Nothing title into an empty string before SetValue.
            sheet_.Cell(1, 1).SetValue("" & StrToHeadFile & "")
            Select Case StrToHeadFile
                ' Same Valleno and Valleno1 column positions as the interop writer: E1 in 1, E2 in
                ' 8, E3 in 10, M1 to M16 in odd columns 11 to 41, E4 in 43, plus E31, E32 and E5
                ' in 45, 48 and 51.
                Case "Valleno", "Valleno1"
                    sheet_.Cell(1, 1).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E1").Caption & ""))
                    sheet_.Cell(1, 8).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E2").Caption & ""))
                    sheet_.Cell(1, 10).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E3").Caption & ""))

                    sheet_.Cell(1, 11).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M1").Caption & ""))
                    sheet_.Cell(1, 13).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M2").Caption & ""))
                    sheet_.Cell(1, 15).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M3").Caption & ""))
                    sheet_.Cell(1, 17).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M4").Caption & ""))
                    sheet_.Cell(1, 19).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M5").Caption & ""))
                    sheet_.Cell(1, 21).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M6").Caption & ""))
                    sheet_.Cell(1, 23).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M7").Caption & ""))
                    sheet_.Cell(1, 25).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M8").Caption & ""))
                    sheet_.Cell(1, 27).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M9").Caption & ""))
                    sheet_.Cell(1, 29).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M10").Caption & ""))
                    sheet_.Cell(1, 31).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M11").Caption & ""))
                    sheet_.Cell(1, 33).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M12").Caption & ""))
                    sheet_.Cell(1, 35).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M13").Caption & ""))
                    sheet_.Cell(1, 37).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M14").Caption & ""))
                    sheet_.Cell(1, 39).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M15").Caption & ""))
                    sheet_.Cell(1, 41).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M16").Caption & ""))
                    sheet_.Cell(1, 43).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E4").Caption & ""))

                    If StrToHeadFile = "Valleno1" Then
                        sheet_.Cell(1, 45).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E31").Caption & ""))
                        sheet_.Cell(1, 48).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E32").Caption & ""))
                        sheet_.Cell(1, 51).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E5").Caption & ""))
                    End If

                Case "STO"
                    ' STO offset of 6: L1 to L20 land on 23 to 80, three apart. The Late sets land
                    ' on 82 to 86, the Early sets on 87 to 90, and EarlyTotal on 94.
                    H_D = 6
                    sheet_.Cell(1, 17 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L1").Caption & ""))
                    sheet_.Cell(1, 20 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L2").Caption & ""))
                    sheet_.Cell(1, 23 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L3").Caption & ""))
                    sheet_.Cell(1, 26 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L4").Caption & ""))
                    sheet_.Cell(1, 29 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L5").Caption & ""))
                    sheet_.Cell(1, 32 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L6").Caption & ""))
                    sheet_.Cell(1, 35 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L7").Caption & ""))
                    sheet_.Cell(1, 38 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L8").Caption & ""))
                    sheet_.Cell(1, 41 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L9").Caption & ""))
                    sheet_.Cell(1, 44 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L10").Caption & ""))
                    sheet_.Cell(1, 47 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L11").Caption & ""))
                    sheet_.Cell(1, 50 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L12").Caption & ""))
                    sheet_.Cell(1, 53 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L13").Caption & ""))
                    sheet_.Cell(1, 56 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L14").Caption & ""))
                    sheet_.Cell(1, 59 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L15").Caption & ""))
                    sheet_.Cell(1, 62 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L16").Caption & ""))
                    sheet_.Cell(1, 65 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L17").Caption & ""))
                    sheet_.Cell(1, 68 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L18").Caption & ""))
                    sheet_.Cell(1, 71 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L19").Caption & ""))
                    sheet_.Cell(1, 74 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L20").Caption & ""))

                    sheet_.Cell(1, 76 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Late-1").Caption & ""))
                    sheet_.Cell(1, 77 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Late-2").Caption & ""))
                    sheet_.Cell(1, 78 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Late-3").Caption & ""))
                    sheet_.Cell(1, 79 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Late-4").Caption & ""))
                    sheet_.Cell(1, 80 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("LateTotal").Caption & ""))

                    sheet_.Cell(1, 81 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Early1").Caption & ""))
                    sheet_.Cell(1, 82 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Early2").Caption & ""))
                    sheet_.Cell(1, 83 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Early3").Caption & ""))
                    sheet_.Cell(1, 84 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Early4").Caption & ""))

                    sheet_.Cell(1, 88 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("EarlyTotal").Caption & ""))

                Case "STO-PAYROLL"
                    sheet_.Cell(1, 1).SetValue("รายงานสรุปค่าแรงแยกตามโครงการ")
                    sheet_.Cell(2, 1).SetValue(txt_File)
                    sheet_.Cell(3, 1).SetValue("ออกรายงาน ณ วันที่ " & Date.Now.ToString("dd MMMM yyyy HH:mm:ss", CITH))
                    ' Moves the header to row 5 below the three title lines, so the first record
                    ' goes on row 6.
                    Rowx = 5


                Case Else


            End Select

            H_D = 0
            ' H_D is a zero-based count of visible columns, so the sheet column is H_D + 1. The
            ' counter is bumped after writing, which keeps hidden grid columns from leaving gaps.
            For i_ = 0 To ColSpan - 1
                If gdxExport.RootTable.Columns(i_).Visible = True Then
                    sheet_.Cell(Rowx, (H_D + 1)).SetValue("" & (gdxExport.RootTable.Columns(i_).Caption & ""))
                    sheet_.Cell(Rowx, (H_D + 1)).Style.Font.FontSize = 12
                    ' ClosedXML takes the RGB colour directly, without the OLE conversion the
                    ' interop writer needs.
                    sheet_.Cell(Rowx, (H_D + 1)).Style.Fill.BackgroundColor = ClosedXML.Excel.XLColor.FromArgb(252, 213, 180)
                    sheet_.Cell(Rowx, (H_D + 1)).Style.Font.Bold = True

                    H_D = H_D + 1
                End If
            Next i_


            gdxExport.MoveFirst()

            For i_ = 1 To gdxExport.RecordCount
                System.Windows.Forms.Application.DoEvents()
                progress_total(1) = progress_total(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' Same percentage as the interop writer: record 50 of 400 gives Int(12.5) =
                    ' 12.
                    XtraProgressBar1.BarValue = Int(CDbl(progress_total(1)) / CDbl(progress_total(0)) * 100)

                    XtraProgressBar1.TextBegin = TMsg.กำลังส่งข้อมูลออก_Excel & "   "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                C = 1
                ' Advances to the next sheet row before writing this record.
                Rowx = Rowx + 1

                '-- ClosedXML
                H_D = 0

                For r = 0 To ColSpan - 1
                    If gdxExport.RootTable.Columns(r).Visible = True Then
                        If Not gdxExport.RootTable.Columns(r).DropDown Is Nothing Then

                            With gdxExport.RootTable.Columns(r).DropDown

                                If TypeOf .DataSource Is DataSet Then
                                    DataTmp = CType(CType(.DataSource, DataSet).Tables(.DataMember), DataTable)
                                ElseIf TypeOf .DataSource Is DataTable Then
                                    DataTmp = CType(.DataSource, DataTable)
                                End If

                                Try
                                    ' Same lookup filter, ValueMember='value', taking the first
                                    ' match's DisplayMember. ClosedXML stores strings as text
                                    ' cells, so no apostrophe prefix is needed here.
                                    DrArr = DataTmp.Select("" & .ValueMember & "='" & gdxExport.GetValue(r) & "'")
                                    If DrArr.Length > 0 Then

                                        sheet_.Cell(Rowx, (H_D + 1)).SetValue("" & DrArr(0).Item(.DisplayMember & ""))
                                    End If
                                Catch
                                    sheet_.Cell(Rowx, (H_D + 1)).SetValue("" & gdxExport.GetValue(r))
                                End Try

                            End With

                        Else

                            If TypeOf gdxExport.GetValue(r) Is String Then
                                sheet_.Cell(Rowx, (H_D + 1)).SetValue("" & gdxExport.GetValue(r))
                            Else
                                ' FromObject picks the cell type from the .NET value, so numbers,
                                ' dates and booleans are stored as typed cells rather than text.
                                sheet_.Cell(Rowx, (H_D + 1)).SetValue(ClosedXML.Excel.XLCellValue.FromObject(gdxExport.GetValue(r)))
                            End If

                        End If
                        ' Incremented after the cell is written, and even when a lookup finds no
                        ' row, so column positions stay aligned with the header.
                        H_D = H_D + 1
                    End If
                Next r


                row_ = row_ + 1
                gdxExport.MoveNext()
            Next i_

            ' Fits only as many columns as there are visible grid columns, numbered 1 to n to
            ' match the header.
            Dim cnt As Integer = 1
            For r = 0 To ColSpan - 1
                If gdxExport.RootTable.Columns(r).Visible = True Then
                    sheet_.Column(cnt).AdjustToContents()
                    cnt = cnt + 1
                End If
            Next r

            ' The default name carries the current time, so an export at 14:05:09 is saved as
            ' TmpData140509.xlsx. STO-PAYROLL instead uses a fixed prefix followed by txt_File.
            Dim openDir As String = "TmpData" & Date.Now.ToString("HHmmss") & ".xlsx"
            If StrToHeadFile = "STO-PAYROLL" Then
                openDir = "รายงานสรุปค่าแรง" & txt_File & ".xlsx"
            End If

            Dim FolderPath As String = ""
            FolderPath = System.Windows.Forms.Application.StartupPath
            Try
                ' MkDir throws when the folder already exists; the exception is ignored, so an
                ' existing tmpExcel folder is simply reused.
                MkDir(FolderPath & "\tmpExcel")
            Catch ex As Exception

            End Try
            Dim RemoveFileCase() As String
            ' Every .xlsx file already in tmpExcel is deleted before saving, so the folder keeps
            ' only the newest export. A file that cannot be deleted, such as one still open
            ' elsewhere, is skipped silently.
            RemoveFileCase = System.IO.Directory.GetFiles(FolderPath & "\tmpExcel", "*.xlsx")
            For Each CaseList As String In RemoveFileCase
                Try
                    File.Delete(CaseList)
                Catch ex As Exception

                End Try
            Next
            ' Writes the in-memory workbook to disk. A txt_File value containing characters not
            ' allowed in a path makes this throw, and the Catch then shows the message.
            workbook.SaveAs(FolderPath & "\tmpExcel\" & openDir)
            Try
                ' Opens the saved file with whatever program the shell associates with .xlsx. A
                ' failure here is ignored, and the saved file stays in place.
                System.Diagnostics.Process.Start(FolderPath & "\tmpExcel\" & openDir)
            Catch ex As Exception
            End Try


        Catch ex As Exception
            ' The VB Err object reflects the exception just caught, so this shows its message.
            MsgBox(Err.Description)
        End Try

        ' The form closes whether or not the export succeeded.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Creates a new Calc document through late-bound UNO COM objects and writes every value with
    ''' setString, so numbers and dates end up as text and drop-down keys are not resolved. There is
    ''' no Try here, so a failure to create the service manager propagates to Activated. The
    ''' document is left open and unsaved.
    ''' </summary>
    Public Sub ExportOpenOffice()
        Dim m_ As Object
        Dim fs As Object

        Dim args() As Object
        Dim oDoc As Object
        Dim obj_Sheet As Object
        Dim DataSetTmp As DataSet = New DataSet()
        Dim Datar As New Mydata(adoConn, "", "")
        Dim ceX, ceY, row, col As Integer
        Dim cnt As Integer


        Dim DataNameTmp As DataRow
        Dim DataviewTmp As DataView

        Dim cstrexec, findtext, DrpDataSoure As String
        Dim i_, r, C, co As Integer

        Dim row_ As Integer
        Dim progress_total(2) As Long

        Dim FilePath As String

        ' Produces an empty array, which loadComponentFromURL takes as an empty list of load
        ' properties.
        ReDim args(-1)

        ' Start Construct COM'S API from OpenOffice.Org
        fs = CreateObject("com.sun.star.ServiceManager")
        ' Create the desktop object
        m_ = fs.createInstance("com.sun.star.frame.Desktop")
        ' "private:factory/scalc" asks for a new empty spreadsheet, and "_blank" opens it in a new
        ' frame.
        oDoc = m_.loadComponentFromURL("private:factory/scalc", "_blank", 0, args)

        '---------------------------------------------------------------------------
        ' Main Process
        obj_Sheet = oDoc.getSheets().getByIndex(0)


        r = gdxExport.RecordCount
        ceX = 0
        ceY = 2
        co = 1
        progress_total(0) = 0
        progress_total(1) = 0
        progress_total(2) = 0

        progress_total(0) = gdxExport.RecordCount
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0
        C = gdxExport.RootTable.Columns.Count


        ' getCellByPosition takes (column, row) counting from zero, so the title goes to B2.
        obj_Sheet.getCellByPosition(1, 1).setString(StrToHeadFile)

        For i_ = 0 To C - 1
            If gdxExport.RootTable.Columns(i_).Visible = True Then

                ' The header sits on zero-based row 2, which is sheet row 3. The column index
                ' follows the grid column index plus one, so hidden grid columns leave empty sheet
                ' columns, unlike the Excel and ClosedXML writers.
                obj_Sheet.getCellByPosition(i_ + 1, 2).setString(gdxExport.RootTable.Columns(i_).Caption)

            End If
        Next i_

        gdxExport.MoveFirst()

        For cnt = 1 To gdxExport.RecordCount
            System.Windows.Forms.Application.DoEvents()
            progress_total(1) = progress_total(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(CDbl(progress_total(1)) / CDbl(progress_total(0)) * 100)

                XtraProgressBar1.TextBegin = TMsg.กำลังส่งข้อมูลออก_Excel & "   "
                XtraProgressBar1.BarPerformStep(False)
            End If


            co = 1
            ' ceY is the zero-based sheet row, so the first record lands on zero-based row 3,
            ' directly under the header.
            ceY = ceY + 1

            For i_ = 0 To C - 1
                If gdxExport.RootTable.Columns(i_).Visible = True Then
                    If TypeOf gdxExport.GetValue(i_) Is String Then
                        ' Both branches end up writing a string; concatenating with "" turns a
                        ' Nothing or other value into text first.
                        obj_Sheet.getCellByPosition(i_ + 1, ceY).setString("" & gdxExport.GetValue(i_))
                    Else
                        obj_Sheet.getCellByPosition(i_ + 1, ceY).setString(gdxExport.GetValue(i_) & "")
                    End If
                End If
            Next i_

            ceX = ceX + 1
            ' Moves to the next record so the next pass of GetValue reads it.
            gdxExport.MoveNext()
        Next cnt

        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds a five-row DataTable in memory and writes it with Worksheets.Add(DataTable), which
    ''' creates a sheet whose header and rows come from the table. The relative file name is
    ''' resolved against the process's current directory.
    ''' </summary>
    Public Sub TEST()

        Dim workbook As New ClosedXML.Excel.XLWorkbook

        Dim table As DataTable = New DataTable

        Dim Dosage As Object = table.Columns.Add("Dosage", GetType(Int32))
        table.Columns.Add("Drug", GetType(String))
        table.Columns.Add("Patient", GetType(String))
        table.Columns.Add("Date", GetType(DateTime))

        ' Here we add five DataRows.
        table.Rows.Add(25, "Indocin", "David", DateTime.Now)
        table.Rows.Add(50, "Enebrel", "Sam", DateTime.Now)
        table.Rows.Add(10, "Hydralazine", "Christoff", DateTime.Now)
        table.Rows.Add(21, "001.0", "Janet", DateTime.Now)
        table.Rows.Add(100, "Dilantin", "Melanie", DateTime.Now)

        Dim ds As DataSet = New DataSet()
        ds.Tables.Add(table)
        workbook.Worksheets.Add(table)
        workbook.SaveAs("AddingDataTableAsWorksheet.xlsx")

    End Sub

    ''' <summary>
    ''' The ClosedXML writer for Case_ = 0. It saves to the tmpExcel folder and opens the file like
    ''' ExportExcel_NEW1, and it also supports the ValteRen layout.
    ''' </summary>
    Public Sub ExportExcel_NEW()
        Dim DataTmp As DataTable
        Dim DrArr() As DataRow
        Dim DataviewTmp As DataView

        Dim cstrexec, findtext, DrpDataSoure As String
        Dim i_, r, C As Integer

        Dim row_, Rowx As Integer
        Dim progress_total(2) As Long


        Dim workbook As New ClosedXML.Excel.XLWorkbook
        progress_total(0) = 0
        progress_total(1) = 0
        progress_total(2) = 0
        Dim H_D As Integer = 0
        Try

            '-- initial Excel
            Dim sheet_ As ClosedXML.Excel.IXLWorksheet
            sheet_ = workbook.Worksheets.Add("sheet1")

            r = gdxExport.RecordCount
            row_ = 0
            ' Header on row 2 unless a layout below moves it; each record is written one row
            ' further down.
            Rowx = 2
            C = 1
            progress_total(0) = gdxExport.RecordCount
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0

            Dim ColSpan As Integer = gdxExport.RootTable.Columns.Count

            sheet_.Cell(1, 1).SetValue("" & StrToHeadFile & "")
            ' In the ValteRen layout, A1 is cleared and the 20 LoginTime.Leave headings go to
            ' columns 6, 9 … 63. Each heading sits in its own Try, so a failing entry leaves only
            ' its own cell empty. After the loop H_D is 66, where the optional Type_LeaveOT
            ' heading goes.
            If StrToHeadFile = "ValteRen" Then
                sheet_.Cell(1, 1).SetValue("")

                H_D = 6
                For i_ = 1 To 20
                    Try
                        sheet_.Cell(1, H_D).SetValue("" & LoginTime.Leave(i_) & "")
                    Catch ex As Exception

                    End Try
                    H_D = H_D + 3
                Next
                If LoginTime.Type_LeaveOT = 1 Then
                    sheet_.Cell(1, H_D).SetValue("การลาโอทีสะสม")
                End If

            End If

            Select Case StrToHeadFile
                Case "Valleno", "Valleno1"
                    sheet_.Cell(1, 1).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E1").Caption & ""))
                    sheet_.Cell(1, 8).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E2").Caption & ""))
                    sheet_.Cell(1, 10).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E3").Caption & ""))

                    sheet_.Cell(1, 11).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M1").Caption & ""))
                    sheet_.Cell(1, 13).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M2").Caption & ""))
                    sheet_.Cell(1, 15).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M3").Caption & ""))
                    sheet_.Cell(1, 17).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M4").Caption & ""))
                    sheet_.Cell(1, 19).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M5").Caption & ""))
                    sheet_.Cell(1, 21).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M6").Caption & ""))
                    sheet_.Cell(1, 23).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M7").Caption & ""))
                    sheet_.Cell(1, 25).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M8").Caption & ""))
                    sheet_.Cell(1, 27).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M9").Caption & ""))
                    sheet_.Cell(1, 29).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M10").Caption & ""))
                    sheet_.Cell(1, 31).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M11").Caption & ""))
                    sheet_.Cell(1, 33).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M12").Caption & ""))
                    sheet_.Cell(1, 35).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M13").Caption & ""))
                    sheet_.Cell(1, 37).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M14").Caption & ""))
                    sheet_.Cell(1, 39).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M15").Caption & ""))
                    sheet_.Cell(1, 41).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M16").Caption & ""))

                    sheet_.Cell(1, 41).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("M16").Caption & ""))

                    sheet_.Cell(1, 43).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E4").Caption & ""))

                    If StrToHeadFile = "Valleno1" Then
                        sheet_.Cell(1, 45).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E31").Caption & ""))
                        sheet_.Cell(1, 48).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E32").Caption & ""))
                        sheet_.Cell(1, 51).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("E5").Caption & ""))
                    End If

                Case "STO"
                    ' Setting H_D here replaces the value left by the ValteRen block; it is reset
                    ' to 0 before the header loop.
                    H_D = 6
                    sheet_.Cell(1, 17 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L1").Caption & ""))
                    sheet_.Cell(1, 20 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L2").Caption & ""))
                    sheet_.Cell(1, 23 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L3").Caption & ""))
                    sheet_.Cell(1, 26 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L4").Caption & ""))
                    sheet_.Cell(1, 29 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L5").Caption & ""))
                    sheet_.Cell(1, 32 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L6").Caption & ""))
                    sheet_.Cell(1, 35 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L7").Caption & ""))
                    sheet_.Cell(1, 38 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L8").Caption & ""))
                    sheet_.Cell(1, 41 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L9").Caption & ""))
                    sheet_.Cell(1, 44 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L10").Caption & ""))
                    sheet_.Cell(1, 47 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L11").Caption & ""))
                    sheet_.Cell(1, 50 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L12").Caption & ""))
                    sheet_.Cell(1, 53 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L13").Caption & ""))
                    sheet_.Cell(1, 56 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L14").Caption & ""))
                    sheet_.Cell(1, 59 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L15").Caption & ""))
                    sheet_.Cell(1, 62 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L16").Caption & ""))
                    sheet_.Cell(1, 65 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L17").Caption & ""))
                    sheet_.Cell(1, 68 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L18").Caption & ""))
                    sheet_.Cell(1, 71 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L19").Caption & ""))
                    sheet_.Cell(1, 74 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("L20").Caption & ""))

                    sheet_.Cell(1, 76 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Late-1").Caption & ""))
                    sheet_.Cell(1, 77 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Late-2").Caption & ""))
                    sheet_.Cell(1, 78 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Late-3").Caption & ""))
                    sheet_.Cell(1, 79 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Late-4").Caption & ""))
                    sheet_.Cell(1, 80 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("LateTotal").Caption & ""))

                    sheet_.Cell(1, 81 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Early1").Caption & ""))
                    sheet_.Cell(1, 82 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Early2").Caption & ""))
                    sheet_.Cell(1, 83 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Early3").Caption & ""))
                    sheet_.Cell(1, 84 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("Early4").Caption & ""))

                    sheet_.Cell(1, 88 + (H_D)).SetValue("" & (gdxExport.RootTable.ColumnSets.Item("EarlyTotal").Caption & ""))

                Case "STO-PAYROLL"
                    sheet_.Cell(1, 1).SetValue("รายงานสรุปค่าแรงแยกตามโครงการ")
                    sheet_.Cell(2, 1).SetValue(txt_File)
                    sheet_.Cell(3, 1).SetValue("ออกรายงาน ณ วันที่ " & Date.Now.ToString("dd MMMM yyyy HH:mm:ss", CITH))
                    ' STO-PAYROLL header row 5, data from row 6.
                    Rowx = 5


                Case Else


            End Select

            H_D = 0
            For i_ = 0 To ColSpan - 1
                If gdxExport.RootTable.Columns(i_).Visible = True Then
                    ' Here H_D is incremented before writing, so it is already the one-based
                    ' column number; the header positions match those produced by
                    ' ExportExcel_NEW1.
                    H_D = H_D + 1
                    sheet_.Cell(Rowx, H_D).SetValue("" & (gdxExport.RootTable.Columns(i_).Caption & ""))
                    sheet_.Cell(Rowx, H_D).Style.Font.FontSize = 12
                    sheet_.Cell(Rowx, H_D).Style.Fill.BackgroundColor = ClosedXML.Excel.XLColor.FromArgb(252, 213, 180)
                    sheet_.Cell(Rowx, H_D).Style.Font.Bold = True
                End If
            Next i_


            gdxExport.MoveFirst()


            For i_ = 1 To gdxExport.RecordCount
                System.Windows.Forms.Application.DoEvents()
                progress_total(1) = progress_total(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int(CDbl(progress_total(1)) / CDbl(progress_total(0)) * 100)

                    XtraProgressBar1.TextBegin = TMsg.กำลังส่งข้อมูลออก_Excel & "   "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                C = 1
                Rowx = Rowx + 1

                '-- ClosedXML
                H_D = 0

                For r = 0 To ColSpan - 1
                    If gdxExport.RootTable.Columns(r).Visible = True Then
                        ' Incremented for every visible column before its value is resolved, so a
                        ' lookup that writes nothing still leaves that column's cell empty and
                        ' does not shift later cells.
                        H_D = H_D + 1
                        If Not gdxExport.RootTable.Columns(r).DropDown Is Nothing Then

                            With gdxExport.RootTable.Columns(r).DropDown

                                If TypeOf .DataSource Is DataSet Then
                                    DataTmp = CType(CType(.DataSource, DataSet).Tables(.DataMember), DataTable)
                                ElseIf TypeOf .DataSource Is DataTable Then
                                    DataTmp = CType(.DataSource, DataTable)
                                End If

                                Try
                                    ' First row matching ValueMember='value' supplies the
                                    ' DisplayMember text. A Select that throws falls to the Catch,
                                    ' which writes the raw value as text.
                                    DrArr = DataTmp.Select("" & .ValueMember & "='" & gdxExport.GetValue(r) & "'")
                                    If DrArr.Length > 0 Then

                                        sheet_.Cell(Rowx, H_D).SetValue("" & DrArr(0).Item(.DisplayMember & ""))
                                    End If
                                Catch
                                    sheet_.Cell(Rowx, H_D).SetValue("" & gdxExport.GetValue(r))
                                End Try

                            End With

                        Else

                            If TypeOf gdxExport.GetValue(r) Is String Then
                                sheet_.Cell(Rowx, H_D).SetValue("" & gdxExport.GetValue(r))
                            Else
                                ' Non-string values keep their type through
                                ' XLCellValue.FromObject.
                                sheet_.Cell(Rowx, H_D).SetValue(ClosedXML.Excel.XLCellValue.FromObject(gdxExport.GetValue(r)))
                            End If

                        End If
                    End If
                Next r


                row_ = row_ + 1
                gdxExport.MoveNext()
            Next i_

            Dim cnt As Integer = 1
            For r = 0 To ColSpan - 1
                If gdxExport.RootTable.Columns(r).Visible = True Then
                    sheet_.Column(cnt).AdjustToContents()
                    cnt = cnt + 1
                End If
            Next r

            ' Same naming as ExportExcel_NEW1: TmpData plus HHmmss, or the fixed STO-PAYROLL
            ' prefix followed by txt_File.
            Dim openDir As String = "TmpData" & Date.Now.ToString("HHmmss") & ".xlsx"
            If StrToHeadFile = "STO-PAYROLL" Then
                openDir = "รายงานสรุปค่าแรง" & txt_File & ".xlsx"
            End If

            Dim FolderPath As String = ""
            FolderPath = System.Windows.Forms.Application.StartupPath
            Try
                MkDir(FolderPath & "\tmpExcel")
            Catch ex As Exception

            End Try
            Dim RemoveFileCase() As String
            ' Clears old .xlsx exports before saving the new one; locked files are skipped
            ' silently.
            RemoveFileCase = System.IO.Directory.GetFiles(FolderPath & "\tmpExcel", "*.xlsx")
            For Each CaseList As String In RemoveFileCase
                Try
                    File.Delete(CaseList)
                Catch ex As Exception

                End Try
            Next
            workbook.SaveAs(FolderPath & "\tmpExcel\" & openDir)
            Try
                ' Opens the saved workbook with the shell's .xlsx association; a failure to launch
                ' is ignored.
                System.Diagnostics.Process.Start(FolderPath & "\tmpExcel\" & openDir)
            Catch ex As Exception
            End Try

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes the grid to the ClosedXML workbook saved at F_name, with no title or layout rows:
    ''' captions go on row 1 and data from row 2. Column positions follow grid column indexes plus
    ''' one, so hidden columns leave empty sheet columns. The form stays open and the progress bar
    ''' stays visible afterwards.
    ''' </summary>
    Public Sub ExportExcel_ToFile(ByVal F_name As String)

        Dim workbook As New ClosedXML.Excel.XLWorkbook
        Dim progress_total(2) As Long

        Dim cnt, row_ As Integer
        Dim DrpDataSoure As System.Data.DataTable

        Dim cnt_ As Integer
        Dim row As Integer
        Dim Colsx As Integer
        Dim co As Integer
        ' Declared as Object, so the Cell and SetValue calls are bound at run time.
        Dim oSheet As Object
        Try
            oSheet = workbook.Worksheets.Add("sheet1")
            cnt_ = gdxExport.RecordCount
            row_ = 0
            Colsx = 1
            co = 1
            progress_total(0) = 0
            progress_total(1) = 0
            progress_total(2) = 0
            progress_total(0) = gdxExport.RecordCount
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0

            Dim ColSpan As Integer = gdxExport.RootTable.Columns.Count

            For cnt = 0 To ColSpan - 1
                If gdxExport.RootTable.Columns(cnt).Visible = True Then
                    ' Uses the grid column index cnt + 1 rather than a visible-column count, which
                    ' matches the data columns written below.
                    oSheet.Cell(1, cnt + 1).SetValue("" & gdxExport.RootTable.Columns(cnt).Caption & "")
                End If
            Next cnt


            gdxExport.MoveFirst()

            For cnt = 1 To gdxExport.RecordCount

                System.Windows.Forms.Application.DoEvents()
                progress_total(1) = progress_total(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int(CDbl(progress_total(1)) / CDbl(progress_total(0)) * 100)

                    XtraProgressBar1.TextBegin = TMsg.กำลังส่งข้อมูลออก_Excel & "   "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                co = 1
                ' Despite its name, Colsx is the sheet row; it starts at 1, so the first record
                ' goes on row 2.
                Colsx = Colsx + 1

                '-- ClosedXML
                For row = 0 To ColSpan - 1
                    If gdxExport.RootTable.Columns(row).Visible = True Then
                        If Not gdxExport.RootTable.Columns(row).DropDown Is Nothing Then

                            With gdxExport.RootTable.Columns(row).DropDown

                                If TypeOf .DataSource Is DataSet Then
                                    DrpDataSoure = CType(CType(.DataSource, DataSet).Tables(.DataMember), DataTable)
                                ElseIf TypeOf .DataSource Is DataTable Then
                                    DrpDataSoure = CType(.DataSource, DataTable)
                                End If

                                Try
                                    Dim DrArr As System.Data.DataRow()
                                    ' Same lookup filter as the other writers,
                                    ' ValueMember='value'. A match writes the first row's
                                    ' DisplayMember text, and a Select that throws writes the raw
                                    ' value in the Catch.
                                    DrArr = DrpDataSoure.Select("" & .ValueMember & "='" & gdxExport.GetValue(row) & "'")
                                    If DrArr.Length > 0 Then
                                        oSheet.Cell(Colsx, (row + 1)).SetValue("" & DrArr(0).Item(.DisplayMember & ""))
                                    End If
                                Catch

                                    oSheet.Cell(Colsx, (row + 1)).SetValue("" & gdxExport.GetValue(row))
                                End Try


                            End With

                        Else

                            If TypeOf gdxExport.GetValue(row) Is String Then
                                oSheet.Cell(Colsx, (row + 1)).SetValue("" & gdxExport.GetValue(row))
                            Else
                                ' The raw object is passed straight to SetValue, which is resolved
                                ' at run time against the value's type.
                                oSheet.Cell(Colsx, (row + 1)).SetValue((gdxExport.GetValue(row)))
                            End If

                        End If
                    End If
                Next row
                row_ = row_ + 1
                gdxExport.MoveNext()
            Next cnt
            ' The file is written only after every record has been placed. An exception anywhere
            ' above skips the save and shows its message instead.
            workbook.SaveAs(F_name)
        Catch ex As Exception
            MsgBox(Err.Description)

        End Try

    End Sub
    ''' <summary>
    ''' Fills a new Excel workbook through interop and saves it to F_File, then closes the workbook,
    ''' quits Excel and releases the COM objects. Captions go on row 1 and data from row 2, with
    ''' string cells prefixed by an apostrophe so they stay text. Both Catch blocks ignore failures
    ''' without showing anything, so the caller gets no error signal.
    ''' </summary>
    Public Sub ExportExcel_XLS(ByVal F_File As String)

        Dim DataNameTmp As DataRow
        Dim DataviewTmp As DataView

        Dim cstrexec, findtext As String
        Dim DrpDataSoure As DataTable
        Dim i_, r, C, cnt As Integer

        Dim row_, Rowx As Integer
        Dim progress_total(2) As Long

        Dim oIns As Excel.Range
        Dim owb As Microsoft.Office.Interop.Excel.Workbook
        Dim osheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim oExcel As New Microsoft.Office.Interop.Excel.ApplicationClass

        Dim cultureinfo_ As System.Globalization.CultureInfo

        Dim datagr As New Mydata(adoConn, "", "")
        Dim DatasetTmp As DataSet = New DataSet()

        cultureinfo_ = System.Threading.Thread.CurrentThread.CurrentCulture

        ' Fixed en-US culture for the interop calls, as in ExportExcel. The saved culture is
        ' restored after the Try on every path, because the outer Catch swallows exceptions.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        Try
            '-- initial Excel
            owb = oExcel.Workbooks.Add
            osheet = owb.Worksheets.Item("sheet1")

            r = gdxExport.RecordCount
            ' All writes go through oIns.Cells, which counts from A1 and is not bounded by the
            ' range. With zero records "Z0" is not a valid address, so this throws into the silent
            ' outer Catch.
            oIns = osheet.Range("A1", "Z" & r)
            row_ = 0
            Rowx = 1
            C = 1
            progress_total(0) = 0
            progress_total(1) = 0
            progress_total(2) = 0
            progress_total(0) = gdxExport.RecordCount
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0

            Dim ColSpan As Integer = gdxExport.RootTable.Columns.Count

            For i_ = 0 To ColSpan - 1
                If gdxExport.RootTable.Columns(i_).Visible = True Then
                    ' The header column is the grid index plus one, so hidden grid columns leave
                    ' empty sheet columns.
                    oIns.Cells(1, i_ + 1).value = gdxExport.RootTable.Columns(i_).Caption
                End If
            Next i_


            gdxExport.MoveFirst()


            For cnt = 1 To gdxExport.RecordCount

                System.Windows.Forms.Application.DoEvents()
                progress_total(1) = progress_total(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int(CDbl(progress_total(1)) / CDbl(progress_total(0)) * 100)

                    XtraProgressBar1.TextBegin = TMsg.กำลังส่งข้อมูลออก_Excel & "   "
                    XtraProgressBar1.BarPerformStep(False)

                End If
                C = 1
                ' Rowx starts at 1 and is incremented before each record, so data begins on row 2.
                Rowx = Rowx + 1

                For i_ = 0 To ColSpan - 1
                    If gdxExport.RootTable.Columns(i_).Visible = True Then


                        If Not gdxExport.RootTable.Columns(i_).DropDown Is Nothing Then

                            With gdxExport.RootTable.Columns(i_).DropDown

                                If TypeOf .DataSource Is DataSet Then
                                    DrpDataSoure = CType(CType(.DataSource, DataSet).Tables(.DataMember), DataTable)
                                ElseIf TypeOf .DataSource Is DataTable Then
                                    DrpDataSoure = CType(.DataSource, DataTable)
                                End If

                                Try
                                    Dim DrArr As System.Data.DataRow()
                                    DrArr = DrpDataSoure.Select("" & .ValueMember & "='" & gdxExport.GetValue(i_) & "'")
                                    If DrArr.Length > 0 Then
                                        ' The apostrophe prefix stores the display text as text,
                                        ' keeping leading zeros.
                                        oIns.Cells(Rowx, (i_ + 1)).value = "'" & DrArr(0).Item(.DisplayMember & "")
                                    End If
                                Catch

                                    oIns.Cells(Rowx, (i_ + 1)).value = "'" & gdxExport.GetValue(i_)
                                End Try


                            End With

                        Else

                            If TypeOf gdxExport.GetValue(i_) Is String Then
                                oIns.Cells(Rowx, (i_ + 1)).value = "'" & gdxExport.GetValue(i_)
                            Else
                                ' Non-string values are passed as they are, so numbers and dates
                                ' stay typed in the sheet.
                                oIns.Cells(Rowx, (i_ + 1)).value = (gdxExport.GetValue(i_))
                            End If

                        End If
                    End If
                Next i_

                row_ = row_ + 1
                gdxExport.MoveNext()
            Next cnt

            Try
                ' The save comes first in this block; if it throws, the close and release steps
                ' after it in the same Try are skipped.
                owb.SaveAs(F_File)
                oExcel.Visible = True ' Excel Visible
                ' Clear Memory

                owb.Close()
                oExcel.Workbooks.Close()
                oExcel.Quit()
                ' Each ReleaseComObject call drops the .NET wrapper's hold on a COM object, which
                ' lets the Excel process end after Quit once no other wrappers keep it alive.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(oIns)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(oExcel)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(osheet)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(owb)
                osheet = Nothing
                owb = Nothing
                oExcel = Nothing

                oExcel.SaveWorkspace()
            Catch ex As Exception
            End Try

            ' The progress bar is hidden only when the loop completes; after an exception in the
            ' data loop it stays visible.
            XtraProgressBar1.Visible = False
        Catch exx As Exception
        End Try

        System.Threading.Thread.CurrentThread.CurrentCulture = cultureinfo_

    End Sub

End Class
