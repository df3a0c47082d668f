' Lets the user pick a date range and a folder, hands both to C_Export.ExpotData, and stores the
' folder path in exportCSV.txt beside the executable. Load reads that path back when the form
' opens, and Save rewrites it after each export.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.IO
Public Class frmExportCSV

    Private Sub frmProcessAUTO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        S1.Value = Now
        S2.Value = Now
        Load()
    End Sub

    Sub Load()
        Try
            ' Any failure, such as the file not existing yet, is swallowed and the path box keeps
            ' its designer value.
            Dim fs As New FileStream(Application.StartupPath & "\exportCSV.txt", FileMode.Open, FileAccess.Read)
            Dim sr As New StreamReader(fs)
            Me.TextBox1.Text = sr.ReadLine
            fs.Close()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim export As New C_Export

        Dim PathName As String

        PathName = TextBox1.Text
        Try
            ' MkDir throws if the folder already exists; that is ignored so the export still runs.
            MkDir(PathName)
        Catch ex As Exception

        End Try
        export.ExpotData(S1.Value.Date, S2.Value.Date, PathName)
        MessageBox.Show("ส่งออกข้อมูลเรียบร้อย", "ผลการทำงาน")
        ' The path is saved only when ExpotData returns without throwing.
        Save()
    End Sub

    Sub Save()
        Try
            If System.IO.File.Exists(Application.StartupPath & "\exportCSV.txt") = True Then
                System.IO.File.Delete(Application.StartupPath & "\exportCSV.txt")
            End If
        Catch ex As Exception

        End Try
        Dim fs As New FileStream(Application.StartupPath & "\exportCSV.txt", FileMode.Create, FileAccess.Write, FileShare.Read)

        Dim sw As New StreamWriter(fs)

        sw.WriteLine(TextBox1.Text)


        sw.Close()
        fs.Close()

    End Sub

End Class
