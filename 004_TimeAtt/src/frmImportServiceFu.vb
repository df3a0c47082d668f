' Imports per-branch sales figures from an Excel sheet into TAP_ConfigServiceBrilanix and shows
' the stored rows for a chosen year and month in a grid. The import reads the first worksheet into
' a DataTable, using the header row as column names. For each row it looks up the branch in
' PNM_Cmb4 and inserts a computed record in its own transaction, but only when that branch, year
' and month has no record yet. Row failures go to an error text file, which is opened afterwards
' if it is not empty. All queries share ds_Table by table name, and LoadData refreshes the grid
' after loading, picking a month, importing or deleting.
Imports ClosedXML.Excel
Imports System.IO
Public Class frmImportServiceFu
    ''' <summary>
    ''' Shared by every query in the form; each named table is cleared before it is refilled so rows
    ''' from an earlier query do not mix in.
    ''' </summary>
    Private ds_Table As New DataSet
    Private da_Table As New Mydata(adoConn, "", "")
    Private LoadTableMaster As New ConnLoadTableMaster

    Sub LoadData()
        If mccMonth.Text = "" Then Exit Sub
        Try
            ' On first use the table does not exist yet, so Clear throws on the missing table and
            ' the exception is swallowed.
            ds_Table.Tables("TAP_ConfigServiceBrilanix").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT  PNM_Cmb4.Cmb4ID, PNM_Cmb4.Cmb4Code,  PNM_Cmb4.Cmb4NameT,  TAP_ConfigServiceBrilanix.* FROM  PNM_Cmb4 LEFT OUTER JOIN   TAP_ConfigServiceBrilanix ON PNM_Cmb4.Cmb4ID =   TAP_ConfigServiceBrilanix.CMID  Where Id_Company=0 and  Y_=" & ccmYear.Value.Year & "   and  M_=" & mccMonth.Value

        da_Table.GetDataset(ds_Table, sqlStr, "TAP_ConfigServiceBrilanix", False)
        grd_Detail.SetDataBinding(ds_Table, "TAP_ConfigServiceBrilanix")
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Index 0 holds the total data row count and index 1 holds the rows handled so far;
        ' together they drive the progress bar.
        Dim Statistics() As Long = New Long(2) {0, 0, 0}
        XtraProgressBar1.BarValue = 0
        OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"

        If Not OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Exit Sub
        End If

        Dim dt As New DataTable
        Using wbk As New XLWorkbook(OpenFileDialog1.FileName)
            With wbk
                ' ClosedXML numbers worksheets from 1, so this is the first sheet.
                Dim WS = .Worksheet(1)
                Dim xFirst As Boolean = True
                For Each row As IXLRow In WS.Rows
                    ' Header cells become column names, so the sheet needs headers named Branch,
                    ' Year, Month, Budget and % for the row lookups below; a repeated header name
                    ' makes Columns.Add throw.
                    If xFirst Then
                        For Each cel As IXLCell In row.Cells
                            dt.Columns.Add(cel.Value.ToString)


                        Next
                        xFirst = False
                    Else
                        dt.Rows.Add()
                        ' Reads only as many cells as there are headers; the 1-based sheet column
                        ' minus one gives the 0-based DataTable column.
                        For Each cel As IXLCell In row.Cells(1, dt.Columns.Count)
                            dt.Rows(dt.Rows.Count - 1)(cel.Address.ColumnNumber - 1) = cel.Value.ToString

                        Next

                    End If
                    Application.DoEvents()
                Next
            End With
        End Using

        ' FileMode.Create truncates any earlier file, so it holds only this run's errors; the
        ' TmpFileTime folder must already exist.
        Dim FileStreamError As New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)


        Dim MyWriterError As New StreamWriter(FileStreamError)
        ' Includes rows later skipped for a blank branch, since those still pass NextLine and are
        ' counted.
        Statistics(0) = dt.Rows.Count

        xgp1.Visible = True
        xgp2.Visible = True
        Try
        For Each row As DataRow In dt.Rows
            If row("Branch") & "" = "" Then
                GoTo NextLine
            End If
            Dim CmID As Double = 0
            Dim Budget As Double = 0
            Dim Budget_percentage As Double = 0
            Dim CommissionsGroup1 As Double = 0
            Dim CommissionsGroup2 As Double = 0
            Dim Sales As Double = 0
            Dim Sales_Per As Double = 0
            Try
                ds_Table.Tables("CMB").Clear()
            Catch ex As Exception
            End Try
            ' Doubling single quotes keeps a branch code containing an apostrophe inside the SQL
            ' literal.
            sqlStr = "SELECT * FROM  PNM_Cmb4  Where Cmb4Code= '" & Replace(row("Branch") & "", "'", "''") & "'"
            da_Table.GetDataset(ds_Table, sqlStr, "CMB", False)
            ' Master budget and group percentages come from the first matching branch row and
            ' serve as defaults for the insert.
            If ds_Table.Tables("CMB").Rows.Count > 0 Then
                CmID = ds_Table.Tables("CMB").Rows(0)("Cmb4ID")
                Budget = Val(ds_Table.Tables("CMB").Rows(0)("Budget") & "")
                Budget_percentage = Val(ds_Table.Tables("CMB").Rows(0)("Budget_percentage") & "")
                CommissionsGroup1 = Val(ds_Table.Tables("CMB").Rows(0)("percentageGroup1") & "")
                CommissionsGroup2 = Val(ds_Table.Tables("CMB").Rows(0)("percentageGroup2") & "")
            Else
                MyWriterError.WriteLine(row("Branch") & "- ไม่มีข้อมูลสาขานี้ ")
                GoTo NextLine
            End If
            Try
                ds_Table.Tables("Service").Clear()
            Catch ex As Exception
            End Try
            Try

                ' Year and month come from the sheet row, not from the form's pickers.
                sqlStr = "SELECT * FROM  [TAP_ConfigServiceBrilanix]  Where Id_Company= 0 and  CMID=" & CmID & "  and  Y_=" & Val(row("Year") & "") & "   and  M_=" & Val(row("Month") & "")

                da_Table.GetDataset(ds_Table, sqlStr, "Service", False)
                ' Months already stored are left untouched; only missing ones are inserted.
                If ds_Table.Tables("Service").Rows.Count <= 0 Then
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " INSERT INTO [TAP_ConfigServiceBrilanix](Id_Company,CMID,Y_,M_,Sales,Sales_Per,CommissionsGroup1,CommissionsGroup2,Budget,Budget_percentage,percentageGroup1,percentageGroup2,Budget_total) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?)"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    ' The placeholders are positional, so these calls must follow the column
                    ' order. The sheet Budget goes to Sales, the sheet % to Sales_Per, the
                    ' computed amounts to CommissionsGroup1/2, the master values to Budget through
                    ' percentageGroup2, and their sum to Budget_total.
                    cExecute.sqlParameter_Value("@p1", "NM", 0)
                    cExecute.sqlParameter_Value("@p2", "NM", CmID)
                    cExecute.sqlParameter_Value("@p3", "I", Val(row("Year") & ""))
                    cExecute.sqlParameter_Value("@p4", "I", Val(row("Month") & ""))
                    cExecute.sqlParameter_Value("@p5", "F", Val(row("Budget") & ""))
                    cExecute.sqlParameter_Value("@p6", "F", Val(row("%") & ""))

                    ' The amounts are earned only when the sheet budget reaches the master
                    ' percentage of the master budget. For example, with a master budget of 100000
                    ' at 80 the threshold is 80000. A sheet budget of 90000 with % 50 and group
                    ' rates 10 and 5 then gives 4500 and 2250. Below the threshold both stay 0.
                    If Val(row("Budget") & "") >= Budget * (Budget_percentage / 100) Then


                        CommissionsGroup1 = Val(ds_Table.Tables("CMB").Rows(0)("percentageGroup1") & "")
                        CommissionsGroup2 = Val(ds_Table.Tables("CMB").Rows(0)("percentageGroup2") & "")
                        ' Format with CkDigi rounds the figure as text, which is converted back to
                        ' Double on assignment.
                        Sales = Format(Val(row("Budget") & "") * (Val(row("%") & "") / 100) * (CommissionsGroup1 / 100), CkDigi)
                        Sales_Per = Format(Val(row("Budget") & "") * (Val(row("%") & "") / 100) * (CommissionsGroup2 / 100), CkDigi)

                    End If
                    cExecute.sqlParameter_Value("@p7", "F", Sales)
                    cExecute.sqlParameter_Value("@p8", "F", Sales_Per)
                    cExecute.sqlParameter_Value("@p9", "F", Budget)
                    cExecute.sqlParameter_Value("@p10", "F", Budget_percentage)
                    cExecute.sqlParameter_Value("@p11", "F", CommissionsGroup1)
                    cExecute.sqlParameter_Value("@p12", "F", CommissionsGroup2)

                    cExecute.sqlParameter_Value("@p13", "F", Sales + Sales_Per)

                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Else

                End If


            Catch ex As Exception
                ' Rolls back the current row only; the error is logged by branch and the loop
                ' moves on to the next row.
                cExecute.Rollback()

                MyWriterError.WriteLine(row("Branch") & "-Error")
            End Try
NextLine:


            Statistics(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' For example, 50 of 200 rows gives Int(0.25 * 100) = 25.
                XtraProgressBar1.BarValue = Int(Statistics(1) / Statistics(0) * 100)
                XtraProgressBar1.BarPerformStep(False)
            Else
                XtraProgressBar1.BarValue = 100
            End If
            Application.DoEvents()

        Next
        Finally
        ' Closing the writer here flushes the file, so its length can be checked correctly below
        ' even if the loop threw.
        xgp1.Visible = False
        xgp2.Visible = False
        MyWriterError.Close()
        FileStreamError.Close()
        End Try
        'Update LogFile
        Old_DaTA = "" & ccmYear.Value.Year & "/" & mccMonth.Text
        New_DaTA = ""
        Call UpdateLogfile("Import ยอดขาย", Old_DaTA, New_DaTA, "")
        Dim f As New IO.FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
        ' Notepad opens only when at least one error line was written.
        If f.Length > 0 Then
            Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
        End If

        MessageBox.Show("โอนข้อมูลเสร็จเรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        LoadData()
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub frmImportVelnoRio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
        ccmYear.Value = Now()
        ' Loads the month list into the shared DataSet so the month picker can bind to it.
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
    End Sub

    ''' <summary>
    ''' Choosing a month reloads the grid for the new period.
    ''' </summary>
    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        LoadData()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If mccMonth.Text = "" Then Exit Sub
        ' Nothing is deleted unless the user confirms; the log entry is written before the delete
        ' runs.
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลระบบใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then Exit Sub
        Call UpdateLogfile("Delete Data Service Obmevik", ccmYear.Text & "", mccMonth.Text & "", "")
        cExecute = New connExecute("")
        cExecute.BeginTransaction()

        ' Removes every company-0 record for the form's year and month, across all branches.
        cmdsqlStr = " Delete from  TAP_ConfigServiceBrilanix  Where Id_Company= 0 and  Y_=" & ccmYear.Value.Year & "   and  M_=" & mccMonth.Value
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        cExecute.Close()

        MessageBox.Show(TMsg.ลบ & TMsg.เสร็จเรียบร้อย & " ข้อมูลการใช้ค่าอาหาร  ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
        LoadData()


    End Sub

    ''' <summary>
    ''' Zero values are shown as blank text so that only non-zero figures stand out in the grid.
    ''' </summary>
    Private Sub grd_Detail_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grd_Detail.FormattingRow
        If e.Row.Cells("Budget").Value = 0 Then
            e.Row.Cells("Budget").Text = ""
        End If
        If e.Row.Cells("Budget_percentage").Value = 0 Then
            e.Row.Cells("Budget_percentage").Text = ""
        End If
        If e.Row.Cells("percentageGroup1").Value = 0 Then
            e.Row.Cells("percentageGroup1").Text = ""
        End If
        If e.Row.Cells("percentageGroup2").Value = 0 Then
            e.Row.Cells("percentageGroup2").Text = ""
        End If
        If e.Row.Cells("Sales").Value = 0 Then
            e.Row.Cells("Sales").Text = ""
        End If
        If e.Row.Cells("Sales_Per").Value = 0 Then
            e.Row.Cells("Sales_Per").Text = ""
        End If
        If e.Row.Cells("CommissionsGroup1").Value = 0 Then
            e.Row.Cells("CommissionsGroup1").Text = ""
        End If
        If e.Row.Cells("CommissionsGroup2").Value = 0 Then
            e.Row.Cells("CommissionsGroup2").Text = ""
        End If
        If e.Row.Cells("Budget_total").Value = 0 Then
            e.Row.Cells("Budget_total").Text = ""
        End If
    End Sub
End Class
