' Imports time-in/out punches from the first worksheet of an Excel workbook into TAP_TimeInOut.
' Import copies the sheet into an untyped DataTable, using the first row as column names. For each
' data row it looks up the person by code, builds a timestamp from the date and time text, and
' skips punches already stored. New punches go into a keyed staging table, and rejected rows are
' logged to importError.txt. The staged rows are bulk-copied into TAP_TimeInOutTemp, and one
' INSERT...SELECT moves the ones not yet present into TAP_TimeInOut.
Imports System
Imports System.Data
Imports System.IO
Imports System.Data.SqlClient
Imports System.EventArgs
Imports System.Object
Imports System.Math
Imports ClosedXML.Excel

Public Class frmImportTimeinoutx
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared by every person lookup; its "ID" table is cleared before each query so a row from the
    ''' previous person cannot be read again.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Fills ds_Table's "ID" table through GetDataset for each workbook row.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Public Sub Import()
        Dim fs As FileStream

        Dim a As Integer = 0
        ' TotalRow(0) holds the data-row count and TotalRow(1) the rows processed so far; together
        ' they drive the progress percentage.
        Dim TotalRow(2) As Int64

        OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then

            Dim dt As DataTable
            dt = New DataTable
            Using wb As New ClosedXML.Excel.XLWorkbook(OpenFileDialog1.FileName)
                Dim ws As IXLWorksheet
                ws = wb.Worksheet(1)
                Dim firstRow As Boolean = True

                ' The first row only supplies column names, and repeated header text makes
                ' Columns.Add throw. Each later row becomes one DataTable row of text values.
                For Each row As IXLRow In ws.Rows
                    If firstRow Then
                        For Each cell As IXLCell In row.Cells
                            dt.Columns.Add(cell.Value.ToString)
                        Next
                        firstRow = False
                    Else

                        dt.Rows.Add()
                        ' Only as many cells as there are header columns are read. Cell indexes
                        ' are 1-based, so DataTable column 0 reads sheet column 1.
                        For a = 0 To dt.Columns.Count - 1
                            dt.Rows(dt.Rows.Count - 1)(a) = row.Cell(a + 1).Value.ToString
                        Next
                    End If
                Next
            End Using

            ' FileMode.Create overwrites the previous import's log. The TmpFileTime folder must
            ' already exist under the startup path, or this throws before any row is processed.
            fs = New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim writer As StreamWriter = New StreamWriter(fs)

            TotalRow(0) = 0
            TotalRow(1) = 0
            TotalRow(2) = 0

            TotalRow(0) = dt.Rows.Count

            xgp1.Visible = True
            xgp2.Visible = True
            a = 0

            XtraProgressBar1.Visible = True

            XtraProgressBar1.BarValue = 0
            Dim xTable As DataTable = New DataTable


            Try
                xTable.Columns.Add("ID_Card", GetType(String))
                xTable.Columns.Add("DateInOut", GetType(Date))
                xTable.Columns.Add("MachineNo", GetType(String))
                xTable.Columns.Add("AddMemo", GetType(String))
                xTable.Columns.Add("DateI", GetType(Date))
                ' The key on card and timestamp means a second workbook row for the same card and
                ' minute fails in Rows.Add and is logged as "Error", even if its machine number
                ' differs.
                Dim PK(1) As DataColumn
                PK(0) = xTable.Columns("ID_Card")
                PK(1) = xTable.Columns("DateInOut")
                xTable.PrimaryKey = PK

                Dim dw As DataRow

                For Each dw In dt.Rows
                    a = a + 1

                    Dim xId As Double = 0
                    Try
                        ds_Table.Tables("ID").Rows.Clear()
                    Catch ex As Exception
                    End Try
                    Dim xPCard As String
                    ' Column 0 is the person code. It matches only persons with chkDeletePerson=1
                    ' in the logged-in company, and quotes are doubled so the code stays inside
                    ' the string literal.
                    sqlStr = "SELECT PersoniD  ,PersonCardID   FROM PNT_Person Where  PNT_Person.PersonCode='" & Trim(dw(0) & "").Replace("'", "''") & "'   and  PNT_Person.chkDeletePerson=1  and PNT_Person.CompanyID= " & LoginTime.ID_Company
                    da_Table.GetDataset(ds_Table, sqlStr, "ID", False)
                    If ds_Table.Tables("ID").Rows.Count > 0 Then
                        xId = Val(ds_Table.Tables("ID").Rows(0).Item("PersoniD") & "")
                        xPCard = ds_Table.Tables("ID").Rows(0).Item("PersonCardID") & ""
                        ' A found person whose ID is not positive is skipped without any log
                        ' entry.
                        If xId > 0 Then
                            Try
                                ' Column 3 must be a positive number; otherwise the row is skipped
                                ' silently.
                                If Val(dw(3) & "") > 0 Then
                                    cExecute = New connExecute("")
                                    Dim DD As String = Trim(dw(1) & "")
                                    ' Column 1 is split on "/" into day, month and year, in that
                                    ' order, and column 2 on ":" into hour and minute. Seconds are
                                    ' always 0. Missing parts or impossible values throw, and the
                                    ' Catch below logs the row as "Error".
                                    Dim sDate As String() = DD.Split("/")
                                    DD = Trim(dw(2) & "")
                                    Dim t() As String = DD.Split(":")

                                    Dim dt1 As New DateTime(CInt(Val(sDate(2) & "")), CInt(Val(sDate(1) & "")), CInt(Val(sDate(0) & "")), CInt(Val(t(0) & "")), CInt(Val(t(1) & "")), 0)

                                    DD = ""
                                    ' The existence check also filters on ID_SInOut equal to
                                    ' column 3. The final INSERT compares only card and timestamp.
                                    sqlStr = "SELECt  ID_Card  FROM TAP_TimeInOut  Where  ID_Card='" & xPCard.Replace("'", "''") & "' and ID_SInOut =" & Val(dw(3) & "") & "  and  DateInOut ='" & ConvertDateTime(dt1) & "' "
                                    DD = cExecute.ExecuteScalar(sqlStr, Nothing) & ""
                                    If DD = "" Then
                                        Dim dr As DataRow = xTable.NewRow
                                        dr("ID_Card") = xPCard
                                        dr("DateInOut") = dt1
                                        dr("MachineNo") = Val(dw(3) & "")
                                        dr("AddMemo") = ""
                                        dr("DateI") = dt1.Date
                                        Try
                                            xTable.Rows.Add(dr)

                                        Catch ex As Exception
                                            writer.WriteLine("Error - " & a & "  = " & dw(0) & "")
                                        End Try
                                    Else
                                        ' Logs the row number and person code of a punch that is
                                        ' already stored.
                                        writer.WriteLine("มีข้อมูลแล้ว - " & a & "  = " & dw(0) & "")
                                    End If
                                End If
                            Catch ex As Exception
                                writer.WriteLine("Error - " & a & "  = " & dw(0) & "")
                            End Try
                        End If
                    Else
                        ' Logs person codes that have no matching person.
                        writer.WriteLine("ไม่พบรหัสพนักงาน - " & Trim(dw(0) & ""))
                    End If
                    ' Lets the form repaint the progress bar and respond to input during the loop.
                    Application.DoEvents()
                    TotalRow(1) = TotalRow(1) + 1

                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        ' For example, after 50 of 200 rows the bar shows Int(50 / 200 * 100) =
                        ' 25.
                        XtraProgressBar1.BarValue = CInt(Int(TotalRow(1) / TotalRow(0) * 100))
                        XtraProgressBar1.TextBegin = "Import Excel    "
                        XtraProgressBar1.BarPerformStep(False)

                    End If

                Next

            Catch ex As Exception
                ' Reached only by errors outside the per-row Try blocks, such as a failed lookup
                ' query. It closes the log and stops before anything is written to the database.
                xgp1.Visible = False
                xgp2.Visible = False
                writer.Close()
                fs.Close()
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try


            xgp1.Visible = False
            xgp2.Visible = False

            writer.Close()
            fs.Close()

            ' Truncating first ensures the staging table holds only this import's rows.
            Using cnSQL1 As New SqlConnection(sqlcon)
            cnSQL1.Open()
            Dim cmd As New SqlClient.SqlCommand("truncate table TAP_TimeInOutTemp", cnSQL1)
            cmd.ExecuteNonQuery()

            Dim bulk As New SqlBulkCopy(cnSQL1)
            ' Rows are sent to the server in batches of 1000.
            bulk.BatchSize = 1000
            bulk.NotifyAfter = 10000

            bulk.DestinationTableName = "TAP_TimeInOutTemp"
            bulk.ColumnMappings.Add("ID_Card", "ID_Card")
            bulk.ColumnMappings.Add("DateInOut", "DateInOut")
            bulk.ColumnMappings.Add("MachineNo", "MachineNo")
            bulk.ColumnMappings.Add("AddMemo", "AddMemo")
            bulk.ColumnMappings.Add("DateI", "DateI")

            bulk.WriteToServer(xTable)

            bulk.Close()


            ' The audit text combines the login user with the current time and is passed as a
            ' parameter.
            Dim xt As String = "Import-" & LoginTime.L_User & "," & Now
            ' The staged MachineNo, which holds column 3's value, is inserted into ID_SInOut,
            ' while MachineNo receives "-". NOT EXISTS drops rows whose card and timestamp are
            ' already in TAP_TimeInOut.
            cmd.CommandText = "INSERT into TAP_TimeInOut(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,DateI,UserChange) " & _
            "SELECT ID_Card,DateInOut,MachineNo,'-',AddMemo,0,DateI  , @UserChange as UserChange    FROM TAP_TimeInOutTemp WHERE not exists (select * from TAP_TimeInOut where TAP_TimeInOutTemp.ID_Card=TAP_TimeInOut.ID_Card and TAP_TimeInOutTemp.DateInOut = TAP_TimeInOut.DateInOut )"
            cmd.Parameters.AddWithValue("@UserChange", xt)

            cmd.ExecuteNonQuery()
            cnSQL1.Close()
            End Using

            MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Dim F_infoError As New FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
            ' Notepad opens only when at least one row was logged.
            If F_infoError.Length > 0 Then
                Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
            End If

        End If

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Runs the whole import, from file selection to database insert.
        Import()

        Return

    End Sub

    Private Sub frmImportSP1_3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Return

    End Sub

End Class
