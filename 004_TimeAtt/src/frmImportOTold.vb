' Imports overtime figures from the first worksheet of a chosen .xlsx workbook into
' TAP_OT_Old_Period. Import first copies the sheet into an in-memory DataTable, using the first
' row as column names. For each later row it looks up the employee code in column 0 within the
' logged-in company, and when found inserts one record in its own transaction. Codes that are not
' found, and rows whose insert throws, are written to importError.txt under the startup folder,
' which opens in Notepad afterwards if it is not empty. ds_Table and da_Table are form-level and
' reused for every lookup.
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic
Public Class frmImportOTold
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Public Sub Import()
        Dim sqlText As String = ""

        ' Slot 0 holds the total row count and slot 1 the rows processed so far; together they
        ' drive the progress percentage.
        Dim arrFoodCalc(2) As Long
        OpenFileDialog1.Filter = ("Text File|*.xlsx|All File|*.*")
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim table As New DataTable
            Using wb As New ClosedXML.Excel.XLWorkbook(OpenFileDialog1.FileName)


                Dim ws1 = wb.Worksheet(1)


                Dim flag As Boolean = True

                ' The first row builds the columns. Columns.Add throws on a repeated header name,
                ' and gives an empty header a default name.
                For Each row As ClosedXML.Excel.IXLRow In ws1.Rows()

                    If flag Then
                        For Each cell As ClosedXML.Excel.IXLCell In row.Cells()
                            table.Columns.Add(cell.Value.ToString)
                        Next
                        flag = False
                    Else
                        ' An empty row is added first so each cell below can be written by index
                        ' into the last row.
                        table.Rows.Add()
                        ' Only the cells within the header's width are read, and ColumnNumber is
                        ' one-based, so column A goes to index 0.
                        For Each cell As ClosedXML.Excel.IXLCell In row.Cells(1, table.Columns.Count)
                            table.Rows(table.Rows.Count - 1)(cell.Address.ColumnNumber - 1) = cell.Value.ToString
                        Next

                    End If
                Next
            End Using

            ' FileMode.Create empties the log each run, so the Length check below reflects only
            ' this import.
            Dim fsef As New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim sr As New StreamWriter(fsef)

            Dim importFailed As Boolean = False
            Try

                arrFoodCalc(0) = 0
                arrFoodCalc(1) = 0
                arrFoodCalc(2) = 0

                arrFoodCalc(0) = table.Rows.Count
                xgp1.Visible = True
                xgp2.Visible = True
                XtraProgressBar1.Visible = True
                XtraProgressBar1.BarValue = 0
                Dim arrF_OT(4) As Double
                For Each dr As DataRow In table.Rows
                    Try
                        ' Before the first lookup there is no "DS" table, so Clear throws and the
                        ' exception is swallowed.
                        ds_Table.Tables("DS").Clear()
                    Catch ex As Exception

                    End Try
                    ' Single quotes in the code are doubled so a code such as O'Neil stays inside
                    ' the SQL literal.
                    sqlStr = "SELECT PersoniD FROM PNT_Person Where  PNT_Person.PersonCode='" & Trim(dr(0) & "").Replace("'", "''") & "'   and  PNT_Person.chkDeletePerson=1  and PNT_Person.CompanyID= " & LoginTime.ID_Company
                    da_Table.GetDataset(ds_Table, sqlStr, "DS", False)
                    ' If several people match, only the first row's PersoniD is used.
                    If ds_Table.Tables("DS").Rows.Count > 0 Then

                        Try
                            Dim txtOT As String = ""
                            cExecute = New connExecute("")
                            cExecute.BeginTransaction()

                            ' BackPay is fixed at 0 in the statement. The ? placeholders are
                            ' positional, so the sqlParameter_Value calls follow the column order.
                            cmdsqlStr = " INSERT INTO TAP_OT_Old_Period( personID, Y_, M_, Period_, OT1, OT2, OT3, OT4, OT5, OT6, Note_ ,Shift_B ,Shift_D,SP2,SP3,SP4, BackPay,Food_P)" _
                              & " VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,0,?)"
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()

                            cExecute.sqlParameter_Value("@p1", "NM", ds_Table.Tables("DS").Rows(0)("PersoniD"))
                            cExecute.sqlParameter_Value("@p2", "NV", "2019")
                            cExecute.sqlParameter_Value("@p3", "NV", "1")
                            cExecute.sqlParameter_Value("@p4", "NV", "1")

                            cExecute.sqlParameter_Value("@p5", "NV", "00:00")


                            ' Hours are turned into an "hh:mm" text. For example, 2.5 becomes 150
                            ' minutes, and 150\60=2 and 150 Mod 60=30 give "02:30". Val gives 0
                            ' for blank or non-numeric text, so those cells become "00:00".
                            Dim x As Double = Val(dr(1) & "")
                            x *= 60
                            txtOT = Format(x \ 60, "00") & ":" & Format(x Mod 60, "00")
                            cExecute.sqlParameter_Value("@p6", "NV", txtOT)


                            Dim x1 As Double = Val(dr(2) & "")
                            x1 *= 60
                            txtOT = Format(x1 \ 60, "00") & ":" & Format(x1 Mod 60, "00")
                            cExecute.sqlParameter_Value("@p7", "NV", txtOT)

                            cExecute.sqlParameter_Value("@p8", "NV", "00:00")

                            Dim x3 As Double = Val(dr(3) & "")
                            x3 *= 60
                            txtOT = Format(x3 \ 60, "00") & ":" & Format(x3 Mod 60, "00")
                            cExecute.sqlParameter_Value("@p9", "NV", txtOT)

                            cExecute.sqlParameter_Value("@p10", "NV", "00:00")
                            cExecute.sqlParameter_Value("@p11", "NV", "")

                            ' Shift_B takes column 5, while Food_P further down takes column 4.
                            cExecute.sqlParameter_Value("@p12", "F", Val(dr(5) & ""))

                            cExecute.sqlParameter_Value("@p13", "F", 0)
                            cExecute.sqlParameter_Value("@p14", "F", 0)
                            cExecute.sqlParameter_Value("@p15", "F", 0)
                            cExecute.sqlParameter_Value("@p16", "F", 0)

                            cExecute.sqlParameter_Value("@p17", "F", Val(dr(4) & ""))

                            cExecute.ExecuteNonQuery()

                            cExecute.Commit()
                        Catch ex As Exception
                            ' An exception skips Commit, and only the employee code is logged, so
                            ' the message text is lost.
                            sr.WriteLine("Error " & Trim(dr(0) & ""))
                        End Try
                    Else

                        sr.WriteLine("ไม่พบรหัสพนักงาน - " & Trim(dr(0) & ""))
                    End If
                    Application.DoEvents()

                    ' For example, after 3 of 12 rows the bar is set to Int(25) = 25. It stops
                    ' updating once BarValue reaches BarMax.
                    arrFoodCalc(1) += 1
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        XtraProgressBar1.BarValue = Int((arrFoodCalc(1) / arrFoodCalc(0)) * 100)
                        XtraProgressBar1.TextBegin = "Import Excel" & "    "
                        XtraProgressBar1.BarPerformStep(False)
                    End If
                Next
            Catch ex As Exception
                ' An exception here ends the loop early, and the flag suppresses the success
                ' message. Rows already committed stay committed.
                importFailed = True
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            xgp1.Visible = False
            xgp2.Visible = False

            sr.Close()
            fsef.Close()

            If Not importFailed Then
                MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Dim f3 As New System.IO.FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
            ' The log is checked only after the writer is closed, so the length includes
            ' everything that was written.
            If f3.Length > 0 Then
                Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
            End If

        End If

    End Sub


    ''' <summary>
    ''' The import runs only from this button.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Import()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Process.Start(Application.StartupPath & "\Reports\ReportTime\ByCustomer\Eltezo\Test.xlsx")
    End Sub

    Private Sub XpGradientPanel1_Paint(sender As Object, e As PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
