' Exports attendance punches for a chosen date range to a tab-separated text file whose path is
' kept as a single line in ConfigSAP.txt beside the executable. On load the form reads that path
' into TextBox1 and sets both date pickers to now. The save button runs LoadData, which queries
' time records joined to persons, then writes a header and one line per clock-in and one per
' clock-out while advancing a progress bar. Closing writes TextBox1 back to the config file first.
Imports System
Imports System.Data
Imports AxCrystal
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmTextfile
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_TableTmp As New Mydata(adoConn, "", "")
    Public PathFile_ As String
    Private Sub frmTextfile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim Fs As FileStream
            Dim Sr As StreamReader
            ' If the config file is missing or unreadable, the empty Catch leaves TextBox1 with
            ' its designer value.
            Fs = New FileStream(Application.StartupPath & "\ConfigSAP.txt", FileMode.Open, FileAccess.Read)
            Sr = New System.IO.StreamReader(Fs)
            TextBox1.Text = Sr.ReadLine()
            Fs.Close()
        Catch ex As Exception

        End Try
        CalStartdate.Value = Now

        CalEnddate.Value = Now
    End Sub

    Sub LoadData()
        Dim _count As Long() = {0, 0, 0}, objFs As FileStream, objR As StreamWriter
        XtraProgressBar1.BarValue = 0
        Try
            ' The same DataSet and table name are reused on every export, so old rows are cleared
            ' first; on the first run the table does not exist yet and the resulting error is
            ' ignored.
            ds_Table.Tables("DOC_DocumentName").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        Try

            ' Rows are ordered by workday so both the output file and the progress text advance in
            ' date order.
            sqlStr = " SELECT  TAM_TimeDay.workDay, TAM_TimeDay.TimeIN,  TAM_TimeDay.TimeOut, PNT_Person.PersonCardID, PNT_Person.PersonCode ,TAM_TimeDay.Machine_In  ,TAM_TimeDay.Machine_Out " & _
                 "FROM       TAM_TimeDay inner JOIN  PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID  " &
                 "where Tam_timeday.workday between    '" & M_Num.ConvertDate(CalStartdate.Value) & "' and '" & M_Num.ConvertDate(CalEnddate.Value) & "'  " & _
                "order by tam_timeday.workday "

            da_Table.GetDataset(ds_Table, sqlStr, "DOC_DocumentName", False)
            ' FileMode.Create overwrites any existing file at the path typed in TextBox1.
            objFs = New FileStream(TextBox1.Text, FileMode.Create, FileAccess.Write, FileShare.Read)
            objR = New StreamWriter(objFs)
            Dim Data(10) As String
            objR.WriteLine("PERNR" & vbTab & "LDATE" & vbTab & "LTIME" & vbTab & "SATZA" & vbTab & "DALLF" & vbTab & "TERID")
            Dim dr As DataRow
            _count(0) = ds_Table.Tables("DOC_DocumentName").Rows.Count
            xgp1.Visible = True
            xgp2.Visible = True
            For Each dr In ds_Table.Tables("DOC_DocumentName").Rows
                ' Data(1) is shared by the in and out lines of a row, while Data(2) to Data(6) are
                ' rebuilt for each line written.
                Data(1) = dr("PersonCode") & Chr(9)
                ' Appending "" turns a DBNull into an empty string, so a row with no TimeIN writes
                ' no clock-in line.
                If Trim(dr("TimeIN") & "") <> "" Then
                    Data(2) = Format(dr("TimeIN"), "ddMMyyyy") & Chr(9)
                    Data(3) = Format(dr("TimeIN"), "HHmm") & Chr(9)
                    Data(4) = "P10" & Chr(9)
                    ' Data(5) is empty when the punch falls on the workday, "+" when the punch
                    ' date is earlier than the workday, and "-" when it is later, e.g. workday the
                    ' 1st with TimeIN on the 2nd gives "-".
                    If dr("workday").date = dr("TimeIN").date Then
                        Data(5) = Chr(9)
                    End If
                    If dr("workday").date > dr("TimeIN").date Then
                        Data(5) = "+" & Chr(9)
                    End If
                    If dr("workday").date < dr("TimeIN").date Then
                        Data(5) = "-" & Chr(9)
                    End If
                    Data(6) = dr("Machine_In") & Chr(9)
                    objR.WriteLine(Data(1) & Data(2) & Data(3) & Data(4) & Data(5) & Data(6))
                End If

                If Trim(dr("TimeOut") & "") <> "" Then

                    Data(2) = Format(dr("TimeOUT"), "ddMMyyyy") & Chr(9)
                    Data(3) = Format(dr("TimeOUT"), "HHmm") & Chr(9)
                    ' P20 marks a clock-out line where P10 marks a clock-in, with the same column
                    ' layout.
                    Data(4) = "P20" & Chr(9)
                    If dr("workday").date = dr("TimeOUT").date Then
                        Data(5) = Chr(9)
                    End If
                    If dr("workday").date > dr("TimeOUT").date Then
                        Data(5) = "+" & Chr(9)
                    End If
                    If dr("workday").date < dr("TimeOUT").date Then
                        Data(5) = "-" & Chr(9)
                    End If
                    Data(6) = dr("Machine_Out") & Chr(9)
                    objR.WriteLine(Data(1) & Data(2) & Data(3) & Data(4) & Data(5) & Data(6))

                End If
                _count(1) = _count(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' Progress is rows done over total rows as a percentage, e.g. 3 of 12 gives
                    ' 25.
                    XtraProgressBar1.BarValue = Int(_count(1) / _count(0) * 100)
                    XtraProgressBar1.TextBegin = "   " & dr("workday") & "... "
                    XtraProgressBar1.BarPerformStep(False)
                End If
                ' DoEvents lets the form repaint and the bar update during a long export.
                Application.DoEvents()
            Next
            objR.Close()
            objFs.Close()

        Catch ex As Exception
            xgp1.Visible = False
            xgp2.Visible = False
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Leaving here skips the completion message, but Finally still closes the writer and
            ' stream.
            Exit Sub
        Finally
            If objR IsNot Nothing Then objR.Close()
            If objFs IsNot Nothing Then objFs.Close()
        End Try
        xgp1.Visible = False
        xgp2.Visible = False
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK)

    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        ' The path is saved before closing so the next load reads it back.
        save()
        Me.Close()
    End Sub

    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        LoadData()
    End Sub
    Sub save()
        Try
            If File.Exists(Application.StartupPath & "\ConfigSAP.txt") Then
                File.Delete(Application.StartupPath & "\ConfigSAP.txt")
            End If
        Catch ex As Exception

        End Try


        Dim Fs As FileStream
        Dim sw As StreamWriter
        ' The file holds only the one line read by frmTextfile_Load. Errors here are not caught,
        ' so they propagate to Btnclose_Click and the form stays open.
        Fs = New FileStream(Application.StartupPath & "\ConfigSAP.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        sw = New StreamWriter(Fs)
        sw.WriteLine(TextBox1.Text)
        sw.Close()
        Fs.Close()

    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
