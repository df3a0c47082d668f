''' <summary>
''' The common body of the small import screens: a file picked (an Excel workbook's first sheet,
''' or a text file with its fields split by comma or tab), its rows shown in a grid with the first
''' row as the column names, and each row saved by the screen (SaveRow). Rows that fail are listed
''' in a log file in tmpImport beside the program, as the other imports do.
''' </summary>
Public Class frmImportFile
    Inherits System.Windows.Forms.Form

    Protected WithEvents Panel1 As New Panel
    Protected txtFile As New TextBox
    Protected WithEvents btnOpen As New Button
    Protected WithEvents btnImport As New Button
    Protected WithEvents btnClose As New Button
    Protected lblNote As New Label
    Protected gexData As New Janus.Windows.GridEX.GridEX
    Protected da As New Mydata(adoConn, "", "")
    Protected Data As DataTable

    Public Sub New()
        MyBase.New()
        txtFile.SetBounds(10, 10, 300, 20)
        txtFile.ReadOnly = True
        btnOpen.SetBounds(320, 7, 80, 26)
        btnOpen.Text = "เลือกไฟล์"
        btnImport.SetBounds(410, 7, 90, 26)
        btnImport.Text = "นำเข้า"
        btnClose.SetBounds(510, 7, 80, 26)
        btnClose.Text = "ปิด"
        lblNote.SetBounds(10, 40, 740, 20)
        Panel1.Dock = DockStyle.Top
        Panel1.Height = 64
        Panel1.Controls.AddRange(New Control() {txtFile, btnOpen, btnImport, btnClose, lblNote})
        gexData.Dock = DockStyle.Fill
        gexData.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.ClientSize = New Size(760, 450)
        Me.Controls.Add(gexData)
        Me.Controls.Add(Panel1)
    End Sub

    ''' <summary>Saves one row of the file; returns the reason when it cannot, else "".</summary>
    Protected Overridable Function SaveRow(ByVal r As DataRow) As String
        Return ""
    End Function

    ''' <summary>The PersonID of a working employee's code or card, or -1.</summary>
    Protected Function FindPerson(ByVal code As String) As Double
        Dim dt As DataTable = da.GetDataTable("SELECT PersonID FROM PNT_Person WHERE (PersonCode = @c OR PersonCardID = @c) AND Resignstatus = 1 AND chkDeletePerson = 1", "ID", _
            New SqlParameter() {New SqlParameter("@c", code.Trim)})
        If dt.Rows.Count = 0 Then Return -1
        Return CDbl(dt.Rows(0)("PersonID"))
    End Function

    ''' <summary>The file's rows; the first row names the columns.</summary>
    Public Shared Function ReadFile(ByVal fileName As String) As DataTable
        Dim dt As New DataTable("Data")
        Dim rows As New List(Of String())
        If fileName.EndsWith(".xlsx", StringComparison.OrdinalIgnoreCase) Or fileName.EndsWith(".xlsm", StringComparison.OrdinalIgnoreCase) Then
            Using wb As New ClosedXML.Excel.XLWorkbook(fileName)
                For Each row As ClosedXML.Excel.IXLRow In wb.Worksheet(1).RowsUsed()
                    Dim cells As New List(Of String)
                    For c As Integer = 1 To row.LastCellUsed().Address.ColumnNumber
                        cells.Add(row.Cell(c).GetFormattedString())
                    Next
                    rows.Add(cells.ToArray)
                Next
            End Using
        Else
            For Each line As String In System.IO.File.ReadAllLines(fileName, System.Text.Encoding.Default)
                If line.Trim = "" Then Continue For
                rows.Add(line.Split(If(line.Contains(vbTab), CChar(vbTab), ","c)))
            Next
        End If
        If rows.Count = 0 Then Return dt
        Dim width As Integer = 0
        For Each r As String() In rows
            width = Math.Max(width, r.Length)
        Next
        For i As Integer = 0 To width - 1
            Dim name As String = If(i < rows(0).Length, rows(0)(i).Trim, "")
            If name = "" Or dt.Columns.Contains(name) Then name = "F" & (i + 1)
            dt.Columns.Add(name, GetType(String))
        Next
        For k As Integer = 1 To rows.Count - 1
            Dim dr As DataRow = dt.NewRow
            For i As Integer = 0 To rows(k).Length - 1
                dr(i) = rows(k)(i).Trim
            Next
            dt.Rows.Add(dr)
        Next
        Return dt
    End Function

    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Excel, Text (*.xlsx;*.csv;*.txt)|*.xlsx;*.xlsm;*.csv;*.txt|All files (*.*)|*.*"
        If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
        txtFile.Text = ofd.FileName
        Data = ReadFile(ofd.FileName)
        gexData.SetDataBinding(Data, "")
        gexData.RetrieveStructure()
    End Sub

    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.Click
        If Data Is Nothing OrElse Data.Rows.Count = 0 Then Exit Sub
        Dim errs As New List(Of String)
        Dim ok As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        For i As Integer = 0 To Data.Rows.Count - 1
            Dim msg As String
            Try
                msg = SaveRow(Data.Rows(i))
            Catch ex As Exception
                msg = ex.Message
            End Try
            If msg = "" Then ok += 1 Else errs.Add((i + 2) & ": " & msg)
        Next
        Me.Cursor = Cursors.Default
        If errs.Count > 0 Then
            Dim folder As String = System.IO.Path.Combine(Application.StartupPath, "tmpImport")
            System.IO.Directory.CreateDirectory(folder)
            Dim logFile As String = System.IO.Path.Combine(folder, Format(Now, "ddMMyyyy-HHmmss") & ".txt")
            System.IO.File.WriteAllLines(logFile, errs.ToArray)
            lblNote.Text = logFile
        End If
        MessageBox.Show(ok & " / " & Data.Rows.Count, TMsg.ข้อความ, MessageBoxButtons.OK, If(errs.Count = 0, MessageBoxIcon.Information, MessageBoxIcon.Warning))
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
