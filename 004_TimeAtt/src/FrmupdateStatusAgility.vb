' Imports a CSV of code and shift pairs into the database. Rows are grouped by their first column,
' and a blank first column continues the current group. The second-column values of each group are
' joined with commas and written to PNM_Cmb3.Shift_Web for that code, with each group in its own
' transaction. Failed groups are logged to TmpFileTime\importError.txt and counted, and that count
' decides which closing message is shown.
Imports System.Data.SqlClient
Imports System.IO

Public Class FrmupdateStatusAgility

    Private Sub FrmupdateStatusAgility_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

 
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ds As New DataSet
        Dim odc As Mydata = New Mydata(adoConn, "", "")

        Dim ROW As Integer = 0

        Dim aaa As Double

        Dim H_strArray() As String
        Dim DAIn, DayOfWorks As Date

        Dim strArray(2), strArray1(2) As String
        Dim i As Integer

        Dim fsTMP, fs As FileStream
        Dim srd As StreamReader

        Dim buffer As String
        Dim arr() As String

        Dim bCnt As Integer


        OpenFileDialog1.Filter = "Text File|*.Csv|All File|*.*"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            fs = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            srd = New StreamReader(fs)
            Try

            fsTMP = New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim swTMP As New StreamWriter(fsTMP)

            Dim cmb3Code As String = ""
            Dim shiftCodes As String = ""

            Do While srd.Peek > -1

                buffer = srd.ReadLine
                arr = Split(buffer, ",")
                ' Pads a single-column line so arr(1) exists; the added element is Nothing, and
                ' appending "" turns it into an empty string.
                If arr.Length < 2 Then ReDim Preserve arr(1)

                ' Lines with both columns blank are skipped and do not end the current group.
                If Trim(arr(1) & "") <> "" Or Trim(arr(0) & "") <> "" Then
                    ' Example: "A,1", ",2", "A,3", "B,4" builds shiftCodes "1,2,3" for A, which is
                    ' written when B arrives.
                    If Trim(arr(0) & "") = "" Or Trim(arr(0) & "") = cmb3Code Then
                        shiftCodes = shiftCodes & "," & Trim(arr(1) & "")
                    Else
                        ' The first code starts a group without writing anything. Continuation
                        ' lines seen before any code are discarded here.
                        If cmb3Code = "" Then
                            cmb3Code = Trim(arr(0) & "")
                            shiftCodes = Trim(arr(1) & "")
                        Else
                            ' to Database
                            Try
                                cExecute = New connExecute("")
                                cExecute.BeginTransaction()

                                ' Single quotes are doubled so the values can sit inside the SQL
                                ' string literals.
                                cmdsqlStr = " update PNM_Cmb3 set  Shift_Web='" & Replace(shiftCodes, "'", "''") & "' where Cmb3Code= '" & Replace(cmb3Code, "'", "''") & "'"
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.Transaction()
                                cExecute.ExecuteNonQuery()
                                cExecute.Commit()
                            Catch ex As Exception
                                ' A failed group is logged and counted, and the import moves on to
                                ' the next group.
                                swTMP.WriteLine(cmb3Code & " : " & ex.Message)
                                bCnt += 1
                            End Try

                            ' A code that reappears later starts a new group, and its update
                            ' replaces the value written earlier.
                            cmb3Code = Trim(arr(0) & "")
                            shiftCodes = Trim(arr(1) & "")
                        End If
                    End If
                End If


            Loop


            ' The loop only writes a group when the next code appears, so the last group is
            ' written here after end of file.
            If cmb3Code <> "" Then
                ' to Database
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = " update PNM_Cmb3 set  Shift_Web='" & Replace(shiftCodes, "'", "''") & "' where Cmb3Code= '" & Replace(cmb3Code, "'", "''") & "'"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ec As Exception
                    swTMP.WriteLine(cmb3Code & " : " & ec.Message)
                    bCnt += 1
                End Try
            End If
         
            swTMP.Close()
            fsTMP.Close()

            Finally
            srd.Close()
            fs.Close()
            End Try

            ' Any failed group switches the result to a warning that points to the error file.
            If bCnt > 0 Then
                MessageBox.Show(bCnt & " group(s) could not be updated. See TmpFileTime\importError.txt", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("โอนข้อมูลเสร็จเรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub
End Class
