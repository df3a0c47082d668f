Public Class frmImportLeave

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Each line holds an employee code in column 0, a leave code in column 2, start and end dates
    ''' in columns 6 and 7, days in column 8, times in columns 9 and 10, and a time total in column
    ''' 11. A row is inserted only if no matching row is already recorded.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ds As New DataSet
        Dim DbConn As New Mydata(ModulClass.adoConn, "", "")
        Dim time() As String = New String(2) {}
        Dim Total() As String = New String(2) {}
        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim fsr As New System.IO.FileStream(OpenFileDialog1.FileName, IO.FileMode.Open, System.IO.FileAccess.Read)

            Dim reader As New System.IO.StreamReader(fsr)

            Dim fswError As New IO.FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read)
            Dim swError As New IO.StreamWriter(fswError)

            Dim BufferStr As String
            Dim StArrayName() As String
            Dim StartDate As DateTime

            Dim EndDate As DateTime
            While reader.Peek <> -1
                BufferStr = reader.ReadLine()
                StArrayName = Split(BufferStr, ",")
                Try
                    ' Clearing keeps the previous line's rows from being counted. On the first
                    ' line the table does not exist yet, so the lookup gives Nothing and the empty
                    ' catch absorbs the exception.
                    ds.Tables("ID").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                Dim IDPerson As Integer
                Try
                    ' Doubling the quote keeps a code that contains an apostrophe inside the SQL
                    ' literal.
                    sqlStr = "SELECT PersoniD FROM PNT_Person Where PersonCode='" & StArrayName(0).Trim.Replace("'", "''") & "'"
                    DbConn.GetDataset(ds, sqlStr, "ID", False)
                    If ds.Tables("ID").Rows.Count > 0 Then
                        IDPerson = ds.Tables("ID").Rows(0).Item("PersoniD")
                    Else
                        ' An employee code with no match skips the line without inserting
                        ' anything.
                        GoTo ErrLine
                    End If
                Catch ex As Exception
                    GoTo ErrLine
                End Try
                Try
                    ds.Tables("ckleave").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                Dim IDLeave As Integer
                Try
                    ' The file's leave codes do not equal ID_Leave. For example, file code 6 is
                    ' stored as ID_Leave 1 and file code 2 as ID_Leave 12. Val gives 0 for text
                    ' that is not a number.
                    Select Case Val(StArrayName(2))
                        Case 6
                            IDLeave = 1
                        Case 1 'ลาสะสม
                            IDLeave = 2
                        Case 3 ' ลาคลอด
                            IDLeave = 3
                        Case 4 'อุปสมบท
                            IDLeave = 4
                        Case 5 ' บาตหมาย
                            IDLeave = 5
                        Case 7 ' ลาสะสม
                            IDLeave = 6
                        Case 8 ' เข้ารับราชการทหาร
                            IDLeave = 7
                        Case 9 ' ฝึกอบรม
                            IDLeave = 8
                        Case 10 'สมรส
                            IDLeave = 9
                        Case 11 'ขาดงาน
                            IDLeave = 10
                        Case 12 ' สอบสวน
                            IDLeave = 11
                        Case 2 ' ป่วย
                            IDLeave = 12
                        Case 13 ' ฝากครรภ์
                            IDLeave = 13
                        Case 14 ' ตรวจเด็ก
                            IDLeave = 14
                        Case 15 ' ใช้สิทธิ์เบิกเงินอบรม
                            IDLeave = 15
                        Case Else
                            IDLeave = CInt(StArrayName(9))
                    End Select

                    ' Dates must be year-month-day, split by hyphens. Fewer than three parts or an
                    ' invalid day throws, and the line is not inserted.
                    Dim BDates2() As String = Split(StArrayName(6), "-")
                    StartDate = New Date(CInt(BDates2(0)), CInt(BDates2(1)), CInt(BDates2(2)))
                    BDates2 = Split(StArrayName(7), "-")
                    EndDate = New Date(CInt(BDates2(0)), CInt(BDates2(1)), CInt(BDates2(2)))

                    time(1) = StArrayName(9).Trim
                    time(2) = StArrayName(10).Trim
                    Total(1) = StArrayName(11).Trim
                    ' Total(0) holds the day count and Total(2) holds Leave_type. For example, "3"
                    ' stores 3 days with type 1, while "0" or a negative value stores 0 days with
                    ' type 2.
                    If Val(StArrayName(8)) <= 0 Then
                        Total(0) = "0"
                        Total(2) = "2"
                    Else
                        Total(0) = StArrayName(8)
                        Total(2) = "1"
                    End If


                    ' Only person, leave, dates and both times are compared. A line that differs
                    ' only in its day or time totals counts as already recorded, so re-importing a
                    ' file adds nothing new.
                    sqlStr = "SELECT * FROM  TAP_LeaveForm Where PersonID= " & IDPerson & "  and ID_Leave=" & IDLeave & "  and Leave_DateS='" & ConvertDate(StartDate) & "' and  Leave_DateE='" & ConvertDate(EndDate) & "'and  Leave_TimeS='" & time(1).Replace("'", "''") & "' and  Leave_TimeE ='" & time(2).Replace("'", "''") & "'"
                    DbConn.GetDataset(ds, sqlStr, "ckleave", False)
                    If ds.Tables("ckleave").Rows.Count <= 0 Then

                        cExecute = New connExecute("")
                        Call cExecute.BeginTransaction()

                        ' The positional ? markers take parameters in the order they are added, so
                        ' @p1 to @p9 must follow the column list. Type_Money, StatusDel and
                        ' Approve are fixed for every imported row.
                        cmdsqlStr = " INSERT INTO TAP_LeaveForm(PersonID, ID_Leave, Leave_type, Leave_DateS, Leave_DateE, Leave_DateTotal, Leave_TimeS, Leave_TimeE, Leave_TimeTotal, Type_Money,StatusDel,Approve,Leave_Memo) VALUES(?,?,?,?,?,?,?,?,?,1,0,'A','')"

                        cExecute.sqlStr = cmdsqlStr
                        Call cExecute.cmdConnection()
                        Call cExecute.sqlParameter_Value("@p1", "NM", IDPerson)
                        Call cExecute.sqlParameter_Value("@p2", "NM", IDLeave)
                        Call cExecute.sqlParameter_Value("@p3", "I", Val(Total(2)))
                        Call cExecute.sqlParameter_Value("@p4", "D", StartDate)
                        Call cExecute.sqlParameter_Value("@p5", "D", EndDate)
                        Call cExecute.sqlParameter_Value("@p6", "I", Val(Total(0)))
                        Call cExecute.sqlParameter_Value("@p7", "NV", time(1))
                        Call cExecute.sqlParameter_Value("@p8", "NV", time(2))
                        Call cExecute.sqlParameter_Value("@p9", "NV", Total(1))
                        Call cExecute.Transaction()
                        Call cExecute.ExecuteNonQuery()
                        Call cExecute.Commit()

                    End If

                Catch ex As Exception
                    MsgBox("T(0)")
                End Try
ErrLine:
            End While
            swError.Close()
            fswError.Close()
            reader.Close()
            fsr.Close()
        End If
        MessageBox.Show("โอนข้อมูลเสร็จเรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
