' Imports monthly shift schedules from one or more CSV files and hands each person's month to
' TAM_Work2.Data_SaveTime. Each file's first line holds the year and its second line holds either
' the month alone or the month followed by day numbers. Every later line is a person code followed
' by one shift per day. The year and month are kept in the TYear and TMonth fields, which CkShift
' reads later, so they are set before any save happens. Rows that fail or report a problem go to
' an error log, which is opened in Notepad when it is not empty.
Option Compare Text
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports System.IO 'Create File
Imports System.Text 'Create File
Public Class frmLoadShiftformTextVI
    ''' <summary>
    ''' TYear and TMonth hold the year and month of the file being imported. CkShift depends on
    ''' them, so they are only meaningful after Button1_Click has read them.
    ''' </summary>
    Private TYear As String
    Private TMonth As String

    ''' <summary>
    ''' Replaces the captions only when Lang is "E", and otherwise leaves the designer text as it
    ''' is. Any failure while loading a label is swallowed, so the form still opens.
    ''' </summary>
    Sub LoadLang()
        Try
            If Lang = "E" Then
                LoginTime.LoadLabel(Me.Name)
                Me.Text = LoginTime.Ck_Label(Me.Name, 1)
                Me.Button1.Text = LoginTime.Ck_Label(Me.Name, 2)
                Me.TextBox1.Text = LoginTime.Ck_Label(Me.Name, 3)
                Me.TextBox2.Text = LoginTime.Ck_Label(Me.Name, 4)
                Me.TextBox3.Text = LoginTime.Ck_Label(Me.Name, 5)
                Me.TextBox4.Text = "line3 Shift1,Shift2,.....,Shift31 "
                Me.Button2.Text = "Close"


            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds a DataTable for each selected file. Row 0 holds the year, row 1 holds the month and
    ''' day numbers, and rows 2 onward hold the person lines. Columns are PersonCode plus c1..cN.
    ''' Each person row is then rebuilt as a 34-field line indexed by day and saved.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim TypeExcel As String = ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"
        Dim i As Integer
        Call ckTE()
        OpenFileDialog1.Filter = "Text File|*.CSV|All File|*.*"
        OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        OpenFileDialog1.Multiselect = True
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim aExcelFile() As String = OpenFileDialog1.FileNames 'ใช้ มัลติ ไฟล์ ดีกว่า ดีไฟล์ แยก 

            ' The error log is recreated empty on each click and shared by all selected files,
            ' with each file's section starting with its path.
            Dim fs As FileStream = New FileStream(Application.StartupPath & "\TmpFileTime\importExcelError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim sw As StreamWriter = New StreamWriter(fs)
            Try
            For i = 0 To aExcelFile.Length - 1
                Dim reader As New System.IO.StreamReader(aExcelFile(i), System.Text.Encoding.Default)
                sw.WriteLine(aExcelFile(i) & "==========================")
                Dim strContent As String = reader.ReadToEnd
                reader.Close()
                ' Lines are split on CR LF, CR or LF, so any of these line endings is accepted.
                Dim strline() As String = strContent.Split(New String() {Microsoft.VisualBasic.vbCrLf, Microsoft.VisualBasic.vbCr, Microsoft.VisualBasic.vbLf}, StringSplitOptions.None)
                ' A file needs the year line and the header line, so a file with fewer than two
                ' lines is skipped.
                If strline.Length < 2 Then Continue For
                strline(0) = strline(0).Replace("""", "")
                Dim straData() As String = strline(0).Split(",")  'รับข้อมูลลง object
                Dim TblTmp As New DataTable
                TblTmp.Columns.Add("PersonCode", GetType(String))
                Dim rowTM As DataRow = TblTmp.NewRow
                rowTM("PersonCode") = straData(0) & ""
                TblTmp.Rows.Add(rowTM)
                TYear = Val(straData(0) & "")
                If TYear < 2012 Or TYear > 2500 Then
                    If Lang = "E" Then
                        MessageBox.Show("Invalid year", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show("ใส่ปีผิด ต้องเป็นปี คศ เช่น 2013", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    ' Jumping to PP1 leaves the loop over files, so the remaining selected files
                    ' are not imported either.
                    GoTo PP1
                End If
                strline(1) = strline(1).Replace("""", "")
                straData = strline(1).Split(",")
                ' When the header line has only a month, one column is made per day of that month.
                ' For example, month 2 in 2013 gives c1..c28, filled with 1..28.
                If (straData(1) & "").Trim() = "" Then
                    Dim Tday = Date.DaysInMonth(TYear, (straData(0) & "").Trim())
                    For j = 1 To Tday
                        TblTmp.Columns.Add("c" & j, GetType(String))
                    Next
                    rowTM = TblTmp.NewRow
                    rowTM("PersonCode") = (straData(0) & "").Trim()
                    For J = 1 To Tday
                        rowTM("C" & J) = J
                    Next
                    TblTmp.Rows.Add(rowTM)
                Else
                    ' Otherwise one column is added per header field up to the first blank one, so
                    ' the header decides how many day columns every person row gets.
                    For j = 1 To straData.Length - 1
                        If (straData(j) & "").Trim() = "" Then
                            Exit For
                        Else
                            TblTmp.Columns.Add("c" & j, GetType(String))
                        End If
                    Next
                    rowTM = TblTmp.NewRow()
                    rowTM("PersonCode") = (straData(0) & "").Trim()
                    For j = 1 To TblTmp.Columns.Count - 1
                        rowTM("C" & j) = (straData(j) & "").Trim()
                    Next
                    TblTmp.Rows.Add(rowTM)
                End If
                ' The month is read back from the first cell of the header row, which is the month
                ' field in both header forms.
                TMonth = Val(TblTmp.Rows(1).Item(0) & "")
                If TMonth < 1 Or TMonth > 12 Then
                    If Lang = "E" Then
                        MessageBox.Show("Invalid month", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show("ใส่เดือนผิด ต้องเป็น ตัวเลข 1-12", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    GoTo PP1
                End If
                ' Person lines are read until the first blank line. Fields missing from a short
                ' line throw on straData(j) and are stored as "".
                For k = 2 To strline.Length - 1
                    If (strline(k) & "").Trim() = "" Then
                        Exit For
                    Else
                        strline(k) = strline(k).Replace("""", "")
                        straData = strline(k).Split(",")
                        rowTM = TblTmp.NewRow()
                        For j = 1 To TblTmp.Columns.Count - 1
                            Try
                                rowTM("C" & j) = (straData(j) & "").Trim()
                            Catch ex As Exception
                                rowTM("C" & j) = ""
                            End Try
                        Next
                        rowTM("PersonCode") = (straData(0) & "").Trim()
                        TblTmp.Rows.Add(rowTM)
                    End If
                Next
                ' AryDay maps each column position to the day number written in the header, so
                ' shifts are placed by the stated day rather than by column order.
                Dim nLine As Integer = 0
                Dim AryDay(32) As Integer
                While True
                    nLine += 1
                    Try
                        ' DataRow.Item throws IndexOutOfRangeException once nLine passes the last
                        ' column, and that exception is what ends this loop.
                        Dim Tday As Integer = Val(TblTmp.Rows(1).Item(nLine))
                        If nLine < 32 Then
                            If Tday < 1 Or Tday > 31 Then
                                If Lang = "E" Then
                                    MessageBox.Show("Invalid day", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Else
                                    MessageBox.Show("ใส่วันผิด ต้องอยู่ในระหว่าง 1-31", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                                GoTo PP1
                            Else
                                AryDay(nLine) = Tday
                            End If
                        ElseIf (nLine = 32) Then
                            ' The 32nd column is always mapped to slot 32, whatever its header
                            ' holds. Columns after it are read but never mapped.
                            AryDay(nLine) = 32
                        End If
                    Catch ex4 As IndexOutOfRangeException
                        Exit While
                    Catch ExUP As Exception
                        MessageBox.Show("Error load day : " & ExUP.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GoTo PP1
                    End Try
                End While
                ' nLine ends one past the last column, so it is reduced to the column count and
                ' capped at 32. For example, 30 day columns stop the loop at nLine 31, which gives
                ' 30.
                nLine = Math.Min(nLine - 1, 32)
                Dim lngSaveRowanCount(2) As Long

                ' Slot 0 holds the last row index and is used as the progress total. Slot 1 holds
                ' the current row index.
                lngSaveRowanCount(0) = TblTmp.Rows.Count - 1
                lngSaveRowanCount(1) = 0
                lngSaveRowanCount(2) = 0

                Me.XtraProgressBar1.BarValue = 0
                xgp1.Visible = True

                xgp2.Visible = True
                Dim myShift As New TAM_Work2(TYear, TMonth, "")
                For J = 2 To TblTmp.Rows.Count - 1
                    Dim row As Integer
                    Try
                        ' After the inner loop, row equals Columns.Count only when every cell of
                        ' the row is empty. Such a row ends the import of this file.
                        For row = 0 To TblTmp.Columns.Count - 1
                            If TblTmp.Rows(J).Item(row) & "" <> "" Then Exit For
                        Next
                    Catch ex As Exception
                    End Try
                    If row = TblTmp.Columns.Count Then Exit For

                    Dim myDay(33) As String
                    myDay(0) = TblTmp.Rows(J).Item(0) & ""
                    ' myDay has slots 0..33. Slot 0 is the person code and slot d is the shift for
                    ' day d, so days without a column stay empty and the joined line always has 34
                    ' fields.
                    For k = 1 To nLine
                        myDay(AryDay(k)) = TblTmp.Rows(J).Item(k) & ""
                    Next

                    Dim MyLine As String = String.Join(",", myDay)
                    Dim TLine As String = "Row ที่ " & J
                    Try
                        If MyLine.Trim() <> "" Then
                            ' Only rows for which Data_SaveTime returns True are logged, together
                            ' with its TEmpSt status text. An exception is logged with its message
                            ' instead.
                            If myShift.Data_SaveTime(MyLine, "") = True Then
                                sw.WriteLine("บรรทัดที่ " & TLine & " " & myShift.TEmpSt & " " & MyLine & "")
                            End If
                        End If

                    Catch ex As Exception
                        sw.WriteLine("บรรทัดที่ " & TLine & " " & myShift.TEmpSt & " " & ex.Message & " " & MyLine)
                    End Try
                    lngSaveRowanCount(1) = J
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        ' The bar shows how far the current file has got. For example, with 12
                        ' rows the total is 11, so row 2 shows 18 and row 11 shows 100.
                        XtraProgressBar1.BarValue = Int((lngSaveRowanCount(1) / lngSaveRowanCount(0) * 100))  'ใส่หลอดเอง สวย ดีกว่า
                        XtraProgressBar1.BarPerformStep(False)
                    Else
                        XtraProgressBar1.BarValue = 100
                    End If
                    ' DoEvents lets the progress bar repaint during a long import.
                    Application.DoEvents()
                Next
            Next
' PP1 is reached both after a normal finish and after a validation failure, so the completion
' message and hiding the progress panels happen in either case.
PP1:
            Call ckTh()
            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            xgp1.Visible = False
            xgp2.Visible = False
            Finally
            sw.Close()
            fs.Close()
            End Try
            ' Notepad opens only if some file path or row result was written to the log.
            Dim FileErr As New FileInfo(Application.StartupPath & "\TmpFileTime\importExcelError.txt")
            If FileErr.Length > 0 Then
                System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importExcelError.txt")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Finds the person's TAM_Work row for the month before TYear/TMonth. It returns the first
    ''' non-empty DS column from that month's last day back through four more days, and falls back
    ''' to a1 otherwise.
    ''' </summary>
    Function CkShift(ByVal tmpID As Double, ByVal a1 As String) As String
        Dim DsTmp As New DataSet
        Dim objData = New Mydata(adoConn, "", "")
        ' Going back one day from the 1st gives the previous month's last day across year ends.
        ' For example, TYear 2013 and TMonth 1 give 31 December 2012, so DS31 through DS27 of
        ' month 12, year 2012 are checked.
        Dim workDate As New DateTime(TYear, TMonth, 1)
        workDate = workDate.AddDays(-1)
        sqlStr = " SELECT * FROM  TAM_Work Where  PersonID=" & Val(tmpID) & " and  work_Month= " & workDate.Month & "  and  Work_Year=" & workDate.Year
        objData.GetDataset(DsTmp, sqlStr, "DS", False)
        ' Only the first matching row is used, and a1 is returned when the person has no row for
        ' that month.
        If DsTmp.Tables("DS").Rows.Count > 0 Then
            Dim rowDs = DsTmp.Tables("DS").Rows(0)
            If rowDs("DS" & workDate.Day) <> "" Then
                Return rowDs("DS" & workDate.Day)
            Else
                If rowDs("DS" & workDate.AddDays(-1).Day) <> "" Then
                    Return rowDs("DS" & workDate.AddDays(-1).Day)
                Else
                    If rowDs("DS" & workDate.AddDays(-2).Day) <> "" Then
                        Return rowDs("DS" & workDate.AddDays(-2).Day)
                    Else
                        If rowDs("DS" & workDate.AddDays(-3).Day) <> "" Then
                            Return rowDs("DS" & workDate.AddDays(-3).Day)
                        Else
                            If rowDs("DS" & workDate.AddDays(-4).Day) <> "" Then
                                Return rowDs("DS" & workDate.AddDays(-4).Day)
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' a1 is returned when no row exists or all five checked days are empty.
        Return a1
    End Function

    ''' <summary>
    ''' The captions are applied when the form loads, before the user can start an import.
    ''' </summary>
    Private Sub frmLoadShiftformText_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadLang()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
