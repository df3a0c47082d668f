' Lets a user pick an Excel workbook and loads its first sheet into an in-memory table, using the
' first row as column names. Each later row is read as a Thai label text followed by Lao, Myanmar
' and Cambodian translations. Each row then runs one update against TAP_Label, matched on the Thai
' text. Clicking Button2 starts the import, which ends with a completion message.
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports ClosedXML
Imports ClosedXML.Excel
Public Class frmImportLang
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Import()
    End Sub

    Sub Import()

        Dim sSite As String = ""
        Dim Rr(2) As Long
        Dim t As Double
        Dim dr As DataRow
        OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim ExcelTable As New DataTable
            Using workbook = New XLWorkbook(OpenFileDialog1.FileName)
                Dim worksheet = workbook.Worksheet(1)
                Dim firstRow As Boolean = True
                For Each row In worksheet.Rows
                    If firstRow Then '..recupera o titulo das colunas
                        For Each cell In row.Cells
                            ExcelTable.Columns.Add(cell.Value.ToString)
                        Next
                        firstRow = False
                    Else
                        ExcelTable.Rows.Add()
                        ' Only cells from column 1 up to the header width are copied, so data to
                        ' the right of the last heading is dropped.
                        For Each cell In row.Cells(1, ExcelTable.Columns.Count)
                            ' Excel columns are 1-based and DataTable columns 0-based, so column C
                            ' (3) lands at index 2.
                            ExcelTable.Rows(ExcelTable.Rows.Count - 1)(cell.Address.ColumnNumber - 1) = cell.Value.ToString
                        Next
                    End If
                Next
            End Using


            Dim Stg(3) As String
            For Each dr In ExcelTable.Rows
                Stg(0) = ""
                Stg(1) = ""
                Stg(2) = ""
                Stg(3) = ""
                ' On a sheet with fewer than four columns the index throws, and the catch leaves
                ' that value empty. A two-column sheet therefore writes empty Myanmar and Cambodia
                ' texts.
                Try
                    Stg(0) = Trim(CStr((dr(0) & "")))
                Catch ex As Exception

                End Try
                Try
                    Stg(1) = Trim(CStr((dr(1) & "")))
                Catch ex As Exception

                End Try
                Try
                    Stg(2) = Trim(CStr((dr(2) & "")))
                Catch ex As Exception

                End Try
                Try
                    Stg(3) = Trim(CStr((dr(3) & "")))
                Catch ex As Exception

                End Try
                ' Each row gets its own executor and transaction and is committed alone, so rows
                ' updated before a failure stay saved.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Update TAP_Label set  Text_Laos=?,Text_Myanmar=?,Text_Cambodia=? " & _
                        " Where Text_Thai =?"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                ' Values are added in the order of the ? placeholders: the three translations
                ' first, then the Thai key for the Where clause.
                cExecute.sqlParameter_Value("@p1", "NV", Stg(1))
                cExecute.sqlParameter_Value("@p2", "NV", Stg(2))
                cExecute.sqlParameter_Value("@p3", "NV", Stg(3))
                cExecute.sqlParameter_Value("@p4", "NV", Stg(0))
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                ' Lets the form repaint between rows of a long import.
                Application.DoEvents()
            Next

            MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    


    Private Sub frmImportLang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
