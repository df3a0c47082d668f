' Reads a comma-separated file the user picks and updates rows in TAP_TmpSummer for year 2011. For
' each line whose first field is not blank, it finds the row by PersonID and sets L3D, L3H and L3M
' from the second to fourth fields. Each line runs in its own transaction. A failed line is rolled
' back and written to TmpFileTime\importError.txt with its error, and the remaining lines still
' run.
Imports System.IO
Imports System.Data.SqlClient

Public Class FrmMoveSummerKE

    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim ds_Table As New DataSet
        Dim da_Table As New Mydata(adoConn, "", "")
        'หาที่อยู่ไฟล์ที่จะ Import เข้า Table SQL
        Dim ag As Integer() = New Integer(40) {}
        Dim lv As Integer() = New Integer(6) {}

        Me.OpenFileDialog1.Filter = "Text File|*.CSV|All File|*.*"
        If (Me.OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
            Dim tam_file As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)

            Dim sr As New StreamReader(tam_file)
            Try
            Dim fs As System.IO.FileStream = New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", _
                System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read)
            Dim mystr As StreamWriter
            Dim lineStr As String
            Dim myCase() As String
            mystr = New StreamWriter(fs)

            Do While sr.Peek() > -1
                lineStr = sr.ReadLine()
                ' Fields are split on every comma, with no quote handling, so "1005,3,4,30" gives
                ' PersonID 1005, L3D 3, L3H 4 and L3M 30.
                myCase = Split(lineStr, ",")
                If Trim(myCase(0) & "") <> "" Then
                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()

                        ' Val turns non-numeric text into 0. CDec throws on a bad PersonID, and a
                        ' line with fewer than four fields fails on indexing; both end in the
                        ' Catch.
                        cmdsqlStr = " Update TAP_TmpSummer set L3D=" & Val(myCase(1) & "") & " ,L3H=" & Val(myCase(2) & "") & _
                           ", L3M=" & Val(myCase(3) & "") & _
                           "   Where Y_Summer='2011' and PersonID=" & CDec(myCase(0))
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()

                    Catch ex As Exception

                        ' Only this line's update is undone; lines committed earlier stay.
                        cExecute.Rollback()
                        mystr.WriteLine(lineStr & " : " & ex.Message)

                    End Try
                End If

            Loop
            mystr.Close()
            fs.Close()
            Finally
                ' Runs even if the error log cannot be created, so the input file is always
                ' closed.
                sr.Close()
                tam_file.Close()
            End Try
            MsgBox(" โอนข้อมูลเสร็จเรียบร้อย  ")
        End If

    End Sub



    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub
End Class
