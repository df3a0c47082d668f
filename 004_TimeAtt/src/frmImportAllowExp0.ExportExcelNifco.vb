' Exports the evaluation results for one month, year and evaluation number to a new Excel workbook
' that is left open and visible. ExportExcelstdnifco writes a title from StrToHeadFile into A1 and
' thirteen column labels into row 2. It then loads the matching evaluations into ds_table's "row"
' table and fills the sheet one column per pass, walking every loaded row in each pass from sheet
' row 3 down. The evaluator's code and name are fetched with one more query per row.
' XtraProgressBar1 and GroupBox4 show progress while Application.DoEvents lets the form repaint,
' and any failure ends in a message box.
Imports System.EventArgs
Imports System.Object
Imports Microsoft.Office.Interop

Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Made visible inside the column loop and hidden again when the export ends, on both the
    ''' success and the failure path.
    ''' </summary>
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    ''' <summary>
    ''' Its text is parsed with CInt as the width to which person and evaluator codes are
    ''' left-padded with zeros. A non-numeric value throws and ends the export through the outer
    ''' Catch.
    ''' </summary>
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Title text written on its own into cell A1, above the label row.
    ''' </summary>
    Public StrToHeadFile As String

    ''' <summary>
    ''' Before this is called, ds_table must already hold an "Export" table, because its row count
    ''' is read without a guard. Txtno, ccmMonth and cmbYear choose the evaluations to export.
    ''' </summary>
    Sub ExportExcelstdnifco()

        ' Created outside the Try so the Catch can still pass this instance on when the export
        ' fails.
        Dim myExcel As New Excel.Application
        ' Set before the first workbook call so Excel interop runs under en-US. The UI thread
        ' gets its previous culture back from Button7 after the export returns.
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")
        Dim dbLocal As New Mydata(adoConn, "", ""), ds As New DataSet
        Dim I As Integer, J As Integer, EndTstd As Integer, StddCode As String, Tt As Integer
        Dim AlCellcount(2) As Long, NumCol() As Long

        ReDim NumCol(10)
        Dim AlCellcolumn As Long
        Dim Rsd As Integer
        Try
            'add new wbs
            Dim MyWorkBook As Excel.Workbook
            Dim MyWorkSheet As Excel.Worksheet
            Dim MyRange As Excel.Range
            MyWorkBook = myExcel.Workbooks().Add()
            MyWorkSheet = MyWorkBook.Worksheets("sheet1")
            EndTstd = ds_table.Tables("Export").Rows.Count
            ' The Export row count only sizes this range. Range.Cells(row, col) counts from the
            ' range's top-left cell A1 and may reach past its last row, so every write below is in
            ' effect an absolute sheet address.
            MyRange = MyWorkSheet.Range("A1", "Z" & System.Math.Max(EndTstd, 1))
            EndTstd = 0
            Rsd = 2
            Dim NT, Pre As Integer

            Tt = 1
            AlCellcount(0) = 0
            AlCellcount(1) = 0
            AlCellcount(2) = 0
            AlCellcount(0) = ds_table.Tables("Export").Rows.Count
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0
            Dim N As Integer = 0
            ' t_col fixes the sheet at 13 columns, A to M. It is both the bound of the header loop
            ' and, through AlCellcount(0), the denominator of the progress percentage.
            Dim t_col As Integer = 13
            EndTstd = t_col
            AlCellcount(0) = EndTstd
            Dim NN As Integer = 0
            Dim HED(0) As String
            Dim M As Integer = 0

            J = 0

            MyRange.Cells(1, 1).value = StrToHeadFile
            ' Columns 1 and 2 get fixed labels. From column 3 on, N runs 0 to 10 in step with I -
            ' 2, so the eleven remaining labels land in columns C to M.
            For I = 0 To EndTstd - 1
                If I = 0 Then
                    MyRange.Cells(2, I + 1).value = "รหัสพนักงานที่ถูกประเมิน"
                End If
                If I = 1 Then
                    MyRange.Cells(2, I + 1).value = "ชื่อ-นามสกุล"
                End If
                If I >= 2 Then

                    If N = 0 Then MyRange.Cells(2, I + 1).value = "รหัสเอกสารการประเมิน"
                    If N = 1 Then MyRange.Cells(2, I + 1).value = "คะแนนได้รวม"
                    If N = 2 Then MyRange.Cells(2, I + 1).value = "คะแนนเต็มรวม"
                    If N = 3 Then MyRange.Cells(2, I + 1).value = "รหัสแบบฟอร" & ChrW(&H81) & "E"
                    If N = 4 Then MyRange.Cells(2, I + 1).value = "จุดแข็งของผู้ถูกประเมิน"
                    If N = 5 Then MyRange.Cells(2, I + 1).value = "เรื่องที่จะประเมินผลงานในครั้งต่อไป"
                    If N = 6 Then MyRange.Cells(2, I + 1).value = "ข้อที่ต้องปรับปรุงในส่วน Competency"
                    If N = 7 Then MyRange.Cells(2, I + 1).value = "ข้อที่ต้องปรับปรุงในส่วน KPI"
                    If N = 8 Then MyRange.Cells(2, I + 1).value = "ความคิดเห็นของผู้ประเมินหรือหมายเหตุ"
                    If N = 9 Then MyRange.Cells(2, I + 1).value = "รหัสผู้ประเมิน"
                    If N = 10 Then MyRange.Cells(2, I + 1).value = "ชื่อผู้ประเมิน"

                    N += 1

                End If
            Next
            ' Month and year ids are joined into the SQL unquoted, as numbers, while the
            ' evaluation number has its quotes doubled. DISTINCT keeps one row per distinct
            ' combination of the selected columns, so joined detail or leave rows that add no
            ' selected column do not repeat an evaluation.
            sql = "SELECT   distinct   EVP_MainEvolution.mev_remark, EVP_MainEvolution.Kpimemo,EVP_MainEvolution.Competencymemo,EVP_MainEvolution.Nexttimememo,EVP_MainEvolution.Strengthsmemo,  PNT_Person.PersonID , EVM_SetEvolution.set_CODE, " & _
              " PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl " & _
   " ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl ,EVP_MainEvolution.mev_code,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.mev_sumpoint " & _
" FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
           "EVM_Month EVM_Month ON " & _
           "  EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
        " LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
          "  EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
        " LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
          "  EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
        " LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
          "  EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
        " LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
          "  EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
        " LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
          "  EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
        " LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
          "  EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
        " LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
          "  EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
        " LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
          "  PNT_Person.PositionID = PNM_Position.PositionID " & _
        " LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
          "  PNT_Person.InitialID = PNM_Initial.InitialID " & _
        " LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
          "  PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
        " LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
          "  EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
        " LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
         " PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
        " LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
          "  EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id  " & _
        "   where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "'     order by PNT_Person.Personcode"


            Try
                ' Tables("row") is Nothing until the table has been loaded once, and calling Clear
                ' on Nothing throws. The empty Catch lets that case pass.
                ds_table.Tables("row").Clear()
            Catch ex As Exception
            End Try

            ' Every later pass reads these same rows, so all 13 columns share one row order,
            ' sorted by Personcode.
            da.GetDataset(ds_table, sql, "row", False)
            M = 0
            Dim rs As Integer = 0
            Dim TRowCount As Integer = t_col
            ' Each pass writes one sheet column, M + 1, for every loaded row, so the result set is
            ' walked 13 times rather than once.
            For Trg As Integer = 1 To TRowCount
                Windows.Forms.Application.DoEvents()
                AlCellcount(1) = AlCellcount(1) + 1
                GroupBox4.Visible = True
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' AlCellcount(1) counts the passes begun so far. On the fourth pass the bar
                    ' therefore shows Int(4 / 13 * 100) = 30.
                    XtraProgressBar1.BarValue = Int(AlCellcount(1) / AlCellcount(0) * 100)
                    XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                Tt = 1
                ' Rsd is 2 on entry to every pass, so data always starts on sheet row 3. Result
                ' row r, counted from 0, lands on sheet row 3 + r in every column.
                Rsd = Rsd + 1

                For Each rows As DataRow In ds_table.Tables("row").Rows
                    ' The leading apostrophe makes Excel store the code as text, so the padding
                    ' zeros survive. With TextBox8 at 6, code "123" is written as "'000123".
                    If M = 0 Then MyRange.Cells(Rsd, M + 1).value = "'" & rows("Personcode").Trim.PadLeft(CInt(TextBox8.Text), "0")
                    If M = 1 Then MyRange.Cells(Rsd, M + 1).value = rows("fl")


                    If M >= 2 Then
                        If M = 2 Then rs = 0
                        If J = M Then
                            ' NumCol(k) holds k + 2 from the end of the first pass on, before M
                            ' reaches 2, so the field written is number M - 2. For example, M = 2
                            ' writes mev_code into column C, and M = 12 writes the evaluator name
                            ' into column M.
                            If NumCol(0) = M Then MyRange.Cells(Rsd, M + 1).value = rows("mev_code")
                            If NumCol(1) = M Then MyRange.Cells(Rsd, M + 1).value = rows("mev_sumpoint")
                            If NumCol(2) = M Then MyRange.Cells(Rsd, M + 1).value = rows("mev_totalpoint")
                            If NumCol(3) = M Then MyRange.Cells(Rsd, M + 1).value = rows("Set_code")
                            If NumCol(4) = M Then MyRange.Cells(Rsd, M + 1).value = rows("Strengthsmemo")
                            If NumCol(5) = M Then MyRange.Cells(Rsd, M + 1).value = rows("Nexttimememo")

                            If NumCol(6) = M Then MyRange.Cells(Rsd, M + 1).value = rows("Competencymemo")
                            If NumCol(7) = M Then MyRange.Cells(Rsd, M + 1).value = rows("Kpimemo")
                            If NumCol(8) = M Then MyRange.Cells(Rsd, M + 1).value = rows("mev_remark")

                            If NumCol(9) = M AndAlso Not IsDBNull(rows("mev_evl")) Then
                                ' The evaluator's code and name are looked up per row by mev_evl.
                                ' A null evaluator, or one missing from pnt_person, leaves the
                                ' cell empty.
                                sql = " " + "SELECT   personcode    as  t FROM   pnt_person  where personid  = " & rows("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch ex As Exception
                                End Try

                                da.GetDataset(ds_table, sql, "EVL", False)
                                ' The evaluator code gets the same apostrophe and zero padding as
                                ' the person code in column A.
                                If ds_table.Tables("EVL").Rows.Count <> 0 Then MyRange.Cells(Rsd, M + 1).value = "'" & ds_table.Tables("EVL").Rows(0).Item("T").Trim.PadLeft(CInt(TextBox8.Text), "0")
                            End If

                            If NumCol(10) = M AndAlso Not IsDBNull(rows("mev_evl")) Then
                                ' This is the same lookup as column L but returns first and last
                                ' name joined by spaces. It reloads the EVL table, replacing the
                                ' code result from the earlier pass.
                                sql = " " + "SELECT fnamet +'   '+   lnamet   as  t FROM   pnt_person  where personid  = " & rows("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch ex As Exception
                                End Try

                                da.GetDataset(ds_table, sql, "EVL", False)
                                If ds_table.Tables("EVL").Rows.Count <> 0 Then MyRange.Cells(Rsd, M + 1).value = ds_table.Tables("EVL").Rows(0).Item("T")
                            End If

                        Else


                            sql = "SELECT   distinct  EVP_DetailEvolution.dev_pointsum, EVP_DetailEvolution.dev_memo  " & _
                   "  FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN " & _
           "EVM_Month EVM_Month ON " & _
           "  EVP_MainEvolution.mon_id = EVM_Month.mon_id " & _
        " LEFT OUTER JOIN EVM_Year EVM_Year ON " & _
          "  EVP_MainEvolution.yea_id = EVM_Year.yea_id " & _
        " LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " & _
          "  EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
        " LEFT OUTER JOIN PNT_Person PNT_Person ON " & _
          "  EVP_MainEvolution.PersonID = PNT_Person.PersonID " & _
        " LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " & _
          "  EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
        " LEFT OUTER JOIN EVP_Leave EVP_Leave ON " & _
          "  EVP_MainEvolution.mev_id = EVP_Leave.mev_id " & _
        " LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " & _
          "  EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID " & _
        " LEFT OUTER JOIN EVM_Grade EVM_Grade ON " & _
          "  EVP_MainEvolution.gde_id = EVM_Grade.gde_id " & _
        " LEFT OUTER JOIN PNM_Position PNM_Position ON " & _
          "  PNT_Person.PositionID = PNM_Position.PositionID " & _
        " LEFT OUTER JOIN PNM_Initial PNM_Initial ON " & _
          "  PNT_Person.InitialID = PNM_Initial.InitialID " & _
        " LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " & _
          "  PNT_Person_1.InitialID = PNM_Initial_1.InitialID " & _
        " LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " & _
          "  EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id " & _
        " LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " & _
         " PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID " & _
        " LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " & _
          "  EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id  " & _
        "   where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & rows("personcode").ToString().Replace("'", "''") & "'" & "  and EVM_SetEvolution.set_CODE = '" & rows("set_code").ToString().Replace("'", "''") & "'" & _
      " and  EVM_EvolutionHeader.hev_code =      '" & HED(rs) & "' and EVP_MainEvolution.mev_evl = " & rows("mev_evl") & ""


                            Try
                                ds_table.Tables("rowHEV").Clear()
                            Catch ex As Exception
                            End Try

                            da.GetDataset(ds_table, sql, "rowHEV", False)

                            If ds_table.Tables("rowHEV").Rows.Count <> 0 Then
                                MyRange.Cells(Rsd, M + 1).value = ds_table.Tables("rowHEV").Rows(0).Item("dev_pointsum")
                                Dim pp As Integer
                                pp = M
                                M = M + 1
                                MyRange.Cells(Rsd, M + 1).value = ds_table.Tables("rowHEV").Rows(0).Item("dev_memo")
                                M = pp
                            Else

                                MyRange.Cells(Rsd, M + 1).value = ""
                                Dim pp As Integer
                                pp = M
                                M = M + 1
                                MyRange.Cells(Rsd, M + 1).value = ""
                                M = pp
                            End If
                        End If

                    End If
                    Rsd = Rsd + 1
                Next
                Try
                    ' J is set one past the column just written, so it equals M when the next pass
                    ' begins. With the fixed NumCol values, this routes columns C to M through the
                    ' field mapping above.
                    J = M + 1
                    NumCol(0) = 2
                    NumCol(1) = 3
                    NumCol(2) = 4
                    NumCol(3) = 5
                    NumCol(4) = 6
                    NumCol(5) = 7
                    NumCol(6) = 8
                    NumCol(7) = 9
                    NumCol(8) = 10
                    NumCol(9) = 11
                    NumCol(10) = 12
                    ' Rewinding Rsd to 2 lets the next column start again at sheet row 3.
                    Rsd = 2
                Catch ex As Exception
                    Rsd = 2
                End Try

                rs = rs + 1

                ' Since J was just set to M + 1, every pass moves M on by exactly one. The 13
                ' passes thus cover M = 0 through 12, columns A to M, matching the labels in row
                ' 2.
                If M >= 2 Then
                    If J = M Then
                        M = M + 1
                        J = M
                        If M > t_col Then
                            Exit For
                        End If
                    Else
                        M = M + 1
                    End If
                Else
                    M = M + 1
                End If
            Next
            Try
                ' The workbook is handed to the user unsaved. Excel is not closed here, so it
                ' stays open after the method returns.
                myExcel.Visible = True
            Catch ex As Exception
            End Try
            XtraProgressBar1.Visible = False
        Catch ex As Exception
            ' Any exception inside the Try lands here, including a missing Export table or a
            ' non-numeric TextBox8. The running Excel instance is then passed to
            ' frmImportAllowExp.QuitUnsaved.
            MsgBox(Err.Description)
            frmImportAllowExp.QuitUnsaved(myExcel)
        End Try
        ' Runs after both the success path and the Catch, so the group box never stays on screen.
        GroupBox4.Visible = False
    End Sub

End Class
