' Imports remaining OT hours from one or more CSV files into TAP_OT_Old_Period. The first three
' lines of each file set the shared fields TYear, TMonth and TP, and every later non-blank line
' goes to Data_SaveTime, which reads those fields. Data_SaveTime finds the employee by code within
' the login company and inserts a row only if that person has none for the same year, month and
' period. Lines that return True or throw are written to one error file, which opens in Notepad
' afterwards if it is not empty.
Imports System.IO

Public Class frmLoadOTPeriod
    Dim ds_Tmp As New System.Data.DataSet
    Dim da_Tmp As New Mydata(adoConn, "", "")
    Dim TYear As String
    Dim TMonth As String
    Dim TP As String

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only replaces captions when Lang is "E"; otherwise the designer text stays. It is called
    ''' from the form's Load handler.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            Button1.Text = "Import File"
            TextBox1.Text = "Format Text.Csv"
            TextBox2.Text = "Line 1 :    Year (yyyy)"
            TextBox3.Text = "Line 2 :    Month (mm)"
            TextBox5.Text = "Line 3 :    Period"
            TextBox4.Text = "Next Line :  Emp.Code,00:00(OT1),00:00(OT2),00:00(OT3),00:00(OT4),00:00(OT5)"
            Me.Text = "Entry remaining OT to the system (Text File)"
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call ckTE()
        OpenFileDialog1.Filter = "Text File|*.CSV|All File|*.*"
        OpenFileDialog1.InitialDirectory = "c:\"
        OpenFileDialog1.Multiselect = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim fileNamw() As String = OpenFileDialog1.FileNames
            Dim fs2 As FileStream = Nothing
            Dim srfile As StreamReader = Nothing

            ' FileMode.Create empties the previous run's log. The one log covers every selected
            ' file, and line numbers restart at 1 for each file, so the log does not say which
            ' file a line came from.
            Dim fsError As New FileStream(Application.StartupPath & "\TmpFileTime\importExcelError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim ErrStreamWriter As New StreamWriter(fsError)
            Dim i As Integer

            For i = 0 To (fileNamw.Length - 1)

                fs2 = New FileStream(fileNamw(i), FileMode.Open, FileAccess.Read)
                srfile = New StreamReader(fs2)
                Dim strWork As String

                Dim last(2) As Long
                last(0) = 0
                last(1) = 0
                last(2) = 0
                XtraProgressBar1.BarValue = 0
                ' Counts data lines only, so the first line after the three header lines is
                ' numbered 1.
                Dim line As Double = 1
                ' The progress estimate starts from the byte length and takes 2 off for each line
                ' read while adding that line's characters. Example: 1000 bytes, 10 lines
                ' totalling 300 characters gives Int(300/980*100) = 30.
                last(0) = srfile.BaseStream.Length
                xgp1.Visible = True
                xgp2.Visible = True
                TYear = srfile.ReadLine()
                TMonth = srfile.ReadLine()
                TP = srfile.ReadLine()

                ' Commas become spaces and the result is trimmed, so a header exported as "12,,"
                ' becomes "12".
                TYear = Trim((TYear & "").Replace(",", " "))
                TMonth = Trim((TMonth & "").Replace(",", " ")) & ""
                ' Val drops leading zeros, so "07" is stored as "7". This exact text is later
                ' matched against M_.
                TMonth = Val(TMonth) & ""
                ' TP skips the comma step because Val stops at the first non-numeric character:
                ' "3,," gives 3, and an empty line gives 0.
                TP = Val(TP) & ""
                Do While srfile.Peek > -1
                    strWork = srfile.ReadLine()
                    Try
                        If Not strWork.Trim = "" Then
                            If Data_SaveTime(strWork) = True Then
                                ErrStreamWriter.WriteLine(line & " " & strWork)
                            End If
                        End If
                    Catch ex As Exception
                        ErrStreamWriter.WriteLine(line & " " & strWork)
                    End Try
                    line = line + 1
                    last(1) = last(1) + strWork.Length
                    last(0) = last(0) - 2
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        XtraProgressBar1.BarValue = Int((last(1) / last(0)) * 100)
                        XtraProgressBar1.BarPerformStep(False)
                    Else
                        XtraProgressBar1.BarValue = 100
                    End If
                    ' Lets the form repaint the progress bar while the loop runs on the UI thread.
                    Application.DoEvents()
                Loop
                srfile.Close()
                fs2.Close()
            Next
            Call ckTh()
            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            xgp1.Visible = False
            xgp2.Visible = False
            ' The writer is closed before the file length is read, so buffered error lines are
            ' counted.
            ErrStreamWriter.Close()
            fsError.Close()
            Dim objFile As FileInfo
            objFile = New FileInfo(Application.StartupPath & "\TmpFileTime\importExcelError.txt")

            If objFile.Length > 0 Then
                System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importExcelError.txt")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the employee code is not found. An existing row for the same period
    ''' is skipped silently with False. Exceptions from the insert reach the caller, which logs the
    ''' line.
    ''' </summary>
    Function Data_SaveTime(ByVal txtStr As String) As Boolean
        Dim txpids, sarr() As String
        sarr = Split(txtStr, ",")

        Try
            ' Clears the previous line's lookup. The Try covers the first call, when the table
            ' does not exist yet.
            ds_Tmp.Tables("CkData").Clear()
        Catch ex As Exception

        End Try
        Try
            ds_Tmp.Tables("CkOT").Clear()
        Catch ex As Exception

        End Try

        Dim i As Integer

        ' Pads the array to six elements so OT1 to OT5 can be indexed even on short lines.
        If UBound(sarr) < 5 Then
            ReDim Preserve sarr(5)
        End If

        ' Any OT field without a colon becomes "00:00". Example: "E01,1:30" gives OT1 1:30 and OT2
        ' to OT5 00:00.
        For i = 1 To 5
            Try
                If InStr(sarr(i), ":") > 0 Then
                Else
                    sarr(i) = "00:00"
                End If
            Catch ex As Exception
                sarr(i) = "00:00"
            End Try
        Next
        Dim cut As Boolean = False
        Try
            sqlStr = " SELECT   PersonID  FROM PNT_Person   where  PersonCode ='" & sarr(0).Replace("'", "''") & "' and CompanyID= " & LoginTime.ID_Company
            da_Tmp.GetDataset(ds_Tmp, sqlStr, "CkData", False)
            If ds_Tmp.Tables("CkData").Rows.Count > 0 Then
                txpids = ds_Tmp.Tables("CkData").Rows(0)("PersonID")
            Else
                cut = True
                Return cut
            End If
        Catch ex As Exception

        End Try

        cExecute = New connExecute("")
        Dim ds_Ck As New System.Data.DataSet
        Dim da_Ck As New Mydata(adoConn, "", "")

        ds_Ck.Clear()
        FileSystem.Reset()
        sqlStr = " SELECT * FROM  TAP_OT_Old_Period  Where  PersonID=" & Val(txpids) & " and  M_= '" & TMonth & "'  and  Y_='" & TYear.Replace("'", "''") & "'  and  Period_='" & TP & "'"
        da_Ck.GetDataset(ds_Ck, sqlStr, "DS", False)
        If ds_Ck.Tables("DS").Rows.Count <= 0 Then
            ' The ? placeholders are positional, so the parameters below must be added in column
            ' order. BackPay is the literal 0.
            cmdsqlStr = " INSERT INTO TAP_OT_Old_Period( personID, Y_, M_, Period_, OT1, OT2, OT3, OT4, OT5, OT6, Note_ ,Shift_B ,Shift_D,SP2,SP3,SP4, BackPay) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,0)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            '-------------------
            cExecute.sqlParameter_Value("@p1", "NM", txpids)
            cExecute.sqlParameter_Value("@p2", "NV", TYear)
            cExecute.sqlParameter_Value("@p3", "NV", TMonth)
            cExecute.sqlParameter_Value("@p4", "NV", TP)
            cExecute.sqlParameter_Value("@p5", "NV", CkTimeString1(sarr(1)))
            cExecute.sqlParameter_Value("@p6", "NV", CkTimeString1(sarr(2)))
            cExecute.sqlParameter_Value("@p7", "NV", CkTimeString1(sarr(3)))
            cExecute.sqlParameter_Value("@p8", "NV", CkTimeString1(sarr(4)))
            cExecute.sqlParameter_Value("@p9", "NV", CkTimeString1(sarr(5)))
            ' OT6 and Note_ are not read from the file. They get fixed values, as do the shift and
            ' SP columns after them.
            cExecute.sqlParameter_Value("@p10", "NV", "00:00")
            cExecute.sqlParameter_Value("@p11", "NV", "")
            cExecute.sqlParameter_Value("@p12", "F", 0)
            cExecute.sqlParameter_Value("@p13", "F", 0)
            cExecute.sqlParameter_Value("@p14", "F", 0)
            cExecute.sqlParameter_Value("@p15", "F", 0)
            cExecute.sqlParameter_Value("@p16", "F", 0)
            cExecute.ExecuteNonQuery()

        End If
        Return cut
    End Function

    Private Sub frmLoadShiftformText_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadLang()
    End Sub

End Class
