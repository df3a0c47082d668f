' Reads the first worksheet of a chosen xlsx file into a DataTable, using the first row as column
' names. It then matches each data row's first column to a person code in the current company and
' writes the next three columns into that person's Shift_SP1 to Shift_SP3 fields. Each update runs
' in its own transaction. Rows that fail are gathered into one message, which is shown after the
' loop. The load handler sets the captions and the example layout by language and process type.
Imports System.IO
Imports System.Runtime.Remoting

Public Class frmImportShifrAero
    Dim ds_Table As New System.Data.DataSet
    ''' <summary>
    ''' Lookup adapter shared with ds_Table; every row's person lookup fills the same "ID" table.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Import()
    End Sub
    Sub Import()
        ' time(0) holds the total row count and time(1) the rows processed so far; together they
        ' drive the progress percentage.
        Dim time(2) As Long
        Dim sFailed As String = ""
        OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim tbRead As DataTable = New DataTable()
            Using xlWb As New ClosedXML.Excel.XLWorkbook(OpenFileDialog1.FileName)
                Dim xlWs As ClosedXML.Excel.IXLWorksheet = xlWb.Worksheet(1)
                Dim IsFirstRow As Boolean = True
                For Each xlRow As ClosedXML.Excel.IXLRow In xlWs.Rows()
                    If IsFirstRow = True Then
                        For Each cell As ClosedXML.Excel.IXLCell In xlRow.Cells()
                            ' Header text becomes the column name. A blank header gets a default
                            ' DataTable name, and a repeated name makes Columns.Add throw outside
                            ' the Try.
                            tbRead.Columns.Add(cell.Value.ToString())
                        Next
                        IsFirstRow = False
                    Else
                        ' An empty row is added first and then filled cell by cell below.
                        tbRead.Rows.Add()
                        For Each cell As ClosedXML.Excel.IXLCell In xlRow.Cells(1, tbRead.Columns.Count)
                            ' Cells are placed by their sheet column, so each value goes to the
                            ' header column above it, an empty cell left empty; cells beyond the
                            ' header columns are not read.
                            tbRead.Rows(tbRead.Rows.Count - 1)(cell.Address.ColumnNumber - 1) = cell.Value.ToString()
                        Next
                    End If
                Next
            End Using
            Try


                time(0) = 0
                time(1) = 0
                time(2) = 0
                time(0) = tbRead.Rows.Count

                xgp1.Visible = True
                xgp2.Visible = True
                XtraProgressBar1.Visible = True
                XtraProgressBar1.BarValue = 0
                Dim a(3) As String
                For Each row0 As DataRow In tbRead.Rows
                    a(1) = ""
                    a(2) = ""
                    a(3) = ""

                    Dim ID_People As Double = 0
                    Try
                        ' Clearing keeps an earlier row's PersoniD from being read. On the first
                        ' pass the "ID" table does not exist yet, so the call fails and is
                        ' ignored.
                        ds_Table.Tables("ID").Rows.Clear()
                    Catch ex As Exception

                    End Try
                    ' The person code is the trimmed first column with quotes doubled. Only
                    ' persons with chkDeletePerson=1 in the logged-in company match.
                    sqlStr = "SELECT PersoniD FROM PNT_Person Where  PNT_Person.PersonCode='" & Replace(Trim(row0.Item(0) & ""), "'", "''") & "'   and  PNT_Person.chkDeletePerson=1  and PNT_Person.CompanyID= " & LoginTime.ID_Company
                    da_Table.GetDataset(ds_Table, sqlStr, "ID", False)
                    If ds_Table.Tables("ID").Rows.Count > 0 Then

                        Try
                            ' A sheet with fewer than four columns makes Item throw here or below.
                            ' The value then stays "", so a file with only code and Shift 1 clears
                            ' Shift 2 and Shift 3.
                            a(1) = Trim(row0.Item(1) & "")
                        Catch ex As Exception

                        End Try
                        Try
                            a(2) = Trim(row0.Item(2) & "")
                        Catch ex As Exception

                        End Try
                        Try
                            a(3) = Trim(row0.Item(3) & "")
                        Catch ex As Exception

                        End Try

                        ' Val turns an empty or non-numeric id into 0, which the next check skips.
                        ID_People = Val(ds_Table.Tables("ID").Rows(0).Item("PersoniD") & "")
                        If ID_People > 0 Then
                            Try
                                ' A fresh connection and transaction for each row means a
                                ' committed row stays written even if a later row fails.
                                cExecute = New connExecute("")
                                cExecute.BeginTransaction()
                                cmdsqlStr = "Update TAP_DataTime set  Shift_SP1='" & Replace(a(1), "'", "''") & "',Shift_SP2='" & Replace(a(2), "'", "''") & "',Shift_SP3='" & Replace(a(3), "'", "''") & "'  Where personID = " & ID_People
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.Transaction()
                                cExecute.ExecuteNonQuery()
                                cExecute.Commit()
                            Catch ex As Exception
                                ' The failure is recorded with the row's person code, and the loop
                                ' continues.
                                sFailed &= Trim(row0.Item(0) & "") & ": " & ex.Message & vbCrLf
                            End Try
                        End If
                    End If
                    ' Lets the form repaint the progress bar while the loop runs.
                    Application.DoEvents()
                    time(1) = time(1) + 1
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        ' For example, with 200 rows, after the 50th row 50/200*100 gives 25; Int
                        ' drops any fraction.
                        XtraProgressBar1.BarValue = Int(((time(1)) / time(0)) * 100)
                        XtraProgressBar1.TextBegin = "Import Excel    "
                        XtraProgressBar1.BarPerformStep(False)
                    End If
                Next
            Catch ex As Exception
                ' An error outside the per-row Try ends the import here, and no summary message is
                ' shown.
                xgp1.Visible = False
                xgp2.Visible = False
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If


        ' Also reached when the file dialog is cancelled; sFailed is then empty, so the completion
        ' message appears.
        xgp1.Visible = False
        xgp2.Visible = False
        If sFailed <> "" Then
            MessageBox.Show(sFailed, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub frmImportShifrAero_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If LoginTime.Lang = "E" Then
            Me.Text = "Import get Shift(Special) xlsx"
            Me.Label1.Text = "Row 1 (Column Name) Employee Code/get Shift 1/get Shift 2/get Shift 3"
            Me.Label2.Text = "Row 2 (Data) 10004/A01,B02/S1,S2/A1"
        End If
        ' Checked after the language test, so for this process type its captions replace the
        ' English ones.
        If LoginTime.TypeProcess = process.TransferTimeSalary Then
            Me.Text = "โอนเงิน ช่วงเวลาค่ากะ  xlsx"
            Me.Label1.Text = "Row 1 (Column Name) Employee Code,ช่วง 1,ช่วง 2,ช่วง 3"
            Me.Label2.Text = "Row 2 (Data) 10004,10,20,30"
        End If
    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
    ''' <summary>
    ''' The process type whose import is the shift-period money transfer. Its stored number is not in
    ''' the sources; the member holds a value no LoginTime.TypeProcess takes until it is written here.
    ''' </summary>
    Private Enum process
        TransferTimeSalary = -121
    End Enum
End Class
