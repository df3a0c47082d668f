Imports System.IO
Imports System
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Public Class frmImportProfitSharing
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Sub Import()
        Dim C As String = ""
        Dim fs As FileStream
        Dim C_Nu(2) As Long
        Dim importFailed As Boolean = False
        OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"

        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Dim dt As New DataTable
            Using workbook = New ClosedXML.Excel.XLWorkbook(OpenFileDialog1.FileName)
                Dim worksheet = workbook.Worksheet(1)
                Dim firstRow As Boolean = True
                For Each row As ClosedXML.Excel.IXLRow In worksheet.Rows()
                    ' The first row supplies only the column names. Later rows are read by
                    ' position, so columns 0 to 4 must follow the sample layout shown on the form.
                    If firstRow Then
                        For Each cell As ClosedXML.Excel.IXLCell In row.Cells
                            dt.Columns.Add(cell.Value.ToString())
                        Next
                        firstRow = False
                    Else
                        dt.Rows.Add()
                        For Each cell As ClosedXML.Excel.IXLCell In row.Cells(1, dt.Columns.Count)
                            dt.Rows(dt.Rows.Count - 1)(cell.Address.ColumnNumber - 1) = cell.Value.ToString()
                        Next
                    End If

                Next
            End Using

            ' FileMode.Create empties the error file on every import, so its length afterwards
            ' reflects only this run.
            fs = New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read)
            Dim fs1 As New System.IO.StreamWriter(fs)

            Try

                C_Nu(0) = 0 : C_Nu(1) = 0 : C_Nu(2) = 0
                C_Nu(0) = dt.Rows.Count
                xgp1.Visible = True : xgp2.Visible = True
                XtraProgressBar1.Visible = True : XtraProgressBar1.BarValue = 0
                For Each row2 As DataRow In dt.Rows
                    ' Val returns 0 for blank or non-numeric text, so those rows are skipped along
                    ' with zero and negative amounts. They still count toward progress.
                    If Val(Trim(row2(4) & "")) > 0 Then


                        Try
                            ' The previous row's lookup must be cleared so the count below covers
                            ' this row only. On the first pass the "ID" table does not exist yet,
                            ' and the Catch absorbs that.
                            ds_Table.Tables("ID").Rows.Clear()
                        Catch ex As Exception

                        End Try


                        sqlStr = " SELECT * from  TAM_Profit_Sharing     "
                        sqlStr &= " Where Y_=" & Val(row2(0) & "") & " and M_  =  " & Val(row2(1) & "") & " and Code_  =  '" & Replace(Trim(row2(2) & ""), "'", "''") & "'"
                        sqlStr &= " Order by  Code_  "
                        da_Table.GetDataset(ds_Table, sqlStr, "ID", False)
                        ' A row with the same Y_, M_ and Code_ already exists. The sheet row is
                        ' logged as a duplicate instead of being inserted.
                        If ds_Table.Tables("ID").Rows.Count = 0 Then

                            Try
                                cExecute = New connExecute("")
                                cExecute.BeginTransaction()
                                cmdsqlStr = "Insert into TAM_Profit_Sharing  (Y_, M_, Code_, Name_, Money_, User_) "
                                cmdsqlStr &= " Values (" & Val(row2(0) & "") & ", " & Val(row2(1) & "") & ", '" & Replace(Trim(row2(2) & ""), "'", "''") & "', '" & Replace(Trim(row2(3) & ""), "'", "''") & "', " & Val(row2(4) & "") & ", '" & Replace(LoginTime.L_User & "", "'", "''") & "') "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.Transaction()
                                cExecute.ExecuteNonQuery()
                                cExecute.Commit()
                            Catch ex As Exception
                                fs1.WriteLine("Error - " & Trim(row2(0) & "") & Trim(row2(1) & "") & Trim(row2(2) & "") & Trim(row2(3) & "") & Trim(row2(4) & ""))
                            End Try
                        Else
                            fs1.WriteLine("ข้อมูลซ้ำ - " & Trim(row2(0) & "") & Trim(row2(1) & "") & Trim(row2(2) & "") & Trim(row2(3) & "") & Trim(row2(4) & ""))
                        End If


                    End If

                    Application.DoEvents()
                    C_Nu(1) = C_Nu(1) + 1
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        ' Percentage of rows processed, e.g. 10 of 50 rows gives Int(10 / 50 *
                        ' 100) = 20. C_Nu(0) is never zero here, because the loop body only runs
                        ' when dt has rows.
                        XtraProgressBar1.BarValue = CInt(Int(C_Nu(1) / C_Nu(0) * 100)) : XtraProgressBar1.TextBegin = "Import Excel    " : XtraProgressBar1.BarPerformStep(False)
                    End If
                Next
            Catch ex As Exception
                importFailed = True
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            xgp1.Visible = False : xgp2.Visible = False
            fs1.Close()
            fs.Close()
            If Not importFailed Then
                MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Dim fi As New FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
            ' Notepad opens only when at least one duplicate or error line was written.
            If fi.Length > 0 Then
                Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")

            End If

            Old_DaTA = "" & Format(Now, "yyyy/MMM") & "" : New_DaTA = "" : UpdateLogfile("import  Profit Sharing", Old_DaTA, New_DaTA, "")

        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Import()
    End Sub

    Private Sub frmImportSP1_3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
