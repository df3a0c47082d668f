' Imports shift allowance values from the first sheet of a chosen Excel workbook into the
' time-attendance table. The import reads the whole sheet into an in-memory DataTable, using the
' first row as column names. For each data row it looks up the person by the code in the first
' column, then writes the next four columns onto every TAP_DataTime row for that person, one
' transaction per person. Rows that fail, or whose codes are not found, are logged to a text file,
' which opens in Notepad afterwards if anything was written.
Imports DBManager
Imports System.IO
Imports System.Data
Imports ClosedXML
Imports ClosedXML.Excel

Public Class frmImportShiftAllow
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the "ID" lookup table and is refilled for each sheet row.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Public Sub Import()
        Dim textError As String = ""
        Dim fsFilehistory As FileStream
        Dim longValue(2) As Long
        OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' FileMode.Create empties any log left by an earlier import, so the size check at the
            ' end only sees this run's entries.
            fsFilehistory = New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim sw As New StreamWriter(fsFilehistory)
            Dim dt1 As New DataTable
            Try
            Using doc As New ClosedXML.Excel.XLWorkbook(OpenFileDialog1.FileName)
                With doc.Worksheet(1)

                    Dim first As Boolean = True
                    For Each dr As ClosedXML.Excel.IXLRow In .Rows
                        If first Then
                            For Each c As ClosedXML.Excel.IXLCell In dr.Cells
                                ' The header row only names the columns. A repeated header text
                                ' makes Columns.Add throw, which the Catch below reports and then
                                ' stops the import.
                                dt1.Columns.Add(c.Value.ToString)
                            Next
                            first = False
                        Else
                            dt1.Rows.Add()
                            ' Only cells up to the header's width are read. Each value goes to the
                            ' column matching its sheet position, so the header is expected to
                            ' start in column A.
                            For Each c As ClosedXML.Excel.IXLCell In dr.Cells(1, dt1.Columns.Count)
                                dt1.Rows(dt1.Rows.Count - 1)(c.Address.ColumnNumber - 1) = c.Value.ToString
                            Next
                        End If
                    Next

                End With
            End Using
            Catch ex As Exception
                ' On a read failure the log is closed still empty and no rows are processed.
                sw.Close()
                fsFilehistory.Close()
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            Try
                longValue(0) = 0
                longValue(1) = 0
                longValue(2) = 0
                ' longValue(0) is the total row count and longValue(1) the processed count; an
                ' empty sheet skips the loop, so the division below never sees zero.
                longValue(0) = dt1.Rows.Count
                '-----
                xgp1.Visible = True
                xgp2.Visible = True
                XtraProgressBar1.Visible = True
                XtraProgressBar1.BarValue = 0
                Dim varValue(4) As String
                For Each dr As DataRow In dt1.Rows
                    varValue(1) = ""
                    varValue(2) = ""
                    varValue(3) = ""
                    varValue(4) = ""
                    Dim intID As Double = 0
                    Try
                        ' Empties the previous row's lookup. On the first row the "ID" table does
                        ' not exist yet, and that error is ignored.
                        ds_Table.Tables("ID").Rows.Clear()
                    Catch ex As Exception

                    End Try
                    ' Matches the code from sheet column 0 within the logged-in company, limited
                    ' to persons with chkDeletePerson = 1. Single quotes are doubled to keep the
                    ' literal intact.
                    sqlStr = "SELECT PersoniD FROM PNT_Person Where  PNT_Person.PersonCode='" & Replace(Trim(dr(0) & ""), "'", "''") & "'   and  PNT_Person.chkDeletePerson=1  and PNT_Person.CompanyID= " & LoginTime.ID_Company
                    da_Table.GetDataset(ds_Table, sqlStr, "ID", False)
                    If ds_Table.Tables("ID").Rows.Count > 0 Then
                        Try
                            ' Each read is wrapped so a sheet with fewer than five columns leaves
                            ' the missing values as empty strings instead of aborting the row.
                            varValue(1) = Trim(dr(1) & "")
                        Catch ex As Exception
                        End Try

                        Try
                            varValue(2) = Trim(dr(2) & "")
                        Catch ex As Exception
                        End Try

                        Try
                            varValue(3) = Trim(dr(3) & "")
                        Catch ex As Exception
                        End Try
                        Try
                            varValue(4) = Trim(dr(4) & "")
                        Catch ex As Exception
                        End Try
                        ' Val gives 0 for a non-numeric id, and such persons are skipped without a
                        ' log entry.
                        intID = Val(ds_Table.Tables("ID").Rows(0)("PersoniD") & "")
                        If intID > 0 Then
                            Try
                                cExecute = New connExecute("")
                                cExecute.BeginTransaction()

                                ' Sheet column 1 goes to ShiftperDayRalmerex and column 2 to
                                ' B_MoneyShiftFix, so the sheet's column order differs from the
                                ' field pairs. Every TAP_DataTime row for the person is updated.
                                cmdsqlStr = "Update TAP_DataTime set  B_MoneyShiftFix='" & Replace(varValue(2), "'", "''") & "',ShiftperDayRalmerex='" & Replace(varValue(1), "'", "''") & "',ShiftperDayRalmerex2='" & Replace(varValue(3), "'", "''") & "',B_MoneyShiftFix2 ='" & Replace(varValue(4), "'", "''") & "'" & _
                                  "    Where personID = " & intID


                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.Transaction()
                                cExecute.ExecuteNonQuery()
                                cExecute.Commit()
                            Catch ex As Exception
                                ' A failed update logs the person code, and the loop carries on
                                ' with the next row.
                                sw.WriteLine("Error - " & Trim(dr(0) & ""))
                            End Try
                        End If
                    Else
                        ' Codes with no matching person are logged and skipped.
                        sw.WriteLine("ไม่พบรหัสพนักงาน - " & Trim(dr(0) & ""))
                    End If
                    ' Lets the form repaint the progress bar during the long loop.
                    Application.DoEvents()
                    longValue(1) += 1
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        ' Shown as a percentage: after 50 of 200 rows, Int(50 / 200 * 100) gives
                        ' 25.
                        XtraProgressBar1.BarValue = Int(longValue(1) / longValue(0) * 100)
                        XtraProgressBar1.TextBegin = "Import Excel    "
                        XtraProgressBar1.BarPerformStep(False)
                    End If
                Next
            Catch ex As Exception
                ' An unexpected error stops the remaining rows, and its message replaces the
                ' success message.
                textError = ex.Message
                sw.WriteLine("Error - " & ex.Message)
            End Try
            xgp1.Visible = False
            xgp2.Visible = False
            '---------

            sw.Close()
            fsFilehistory.Close()
            If textError = "" Then
                MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(textError, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Dim ifo As New System.IO.FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
            ' Notepad opens only when at least one row was logged.
            If ifo.Length > 0 Then
                System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
            End If
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Starts the whole import from the button.
        Import()
    End Sub
End Class
