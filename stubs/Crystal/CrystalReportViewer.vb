' Stands in for the report viewer control CrystalDecisions.Windows.Forms.CrystalReportViewer.
' Reports can't be rendered here: the viewer shows what it was handed, the report's name, its formula
' fields and selection formula, and the rows of each data table, one tab a table.
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly _details As New TextBox
        Private ReadOnly _tabs As New TabControl
        Private _reportSource As Object
        Private _selectionFormula As String = ""
        Private _viewTimeSelectionFormula As String = ""

        Public Sub New()
            _details.Multiline = True
            _details.ReadOnly = True
            _details.ScrollBars = ScrollBars.Vertical
            _details.Dock = DockStyle.Top
            _details.Height = 120
            _tabs.Dock = DockStyle.Fill
            Controls.Add(_tabs)
            Controls.Add(_details)
        End Sub

        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean = True

        ''' <summary>The ReportDocument to show.</summary>
        Public Property ReportSource As Object
            Get
                Return _reportSource
            End Get
            Set(ByVal value As Object)
                _reportSource = value
                ShowReport()
            End Set
        End Property

        Public Property SelectionFormula As String
            Get
                Return _selectionFormula
            End Get
            Set(ByVal value As String)
                _selectionFormula = If(value, "")
                ShowReport()
            End Set
        End Property

        Public Property ViewTimeSelectionFormula As String
            Get
                Return _viewTimeSelectionFormula
            End Get
            Set(ByVal value As String)
                _viewTimeSelectionFormula = If(value, "")
                ShowReport()
            End Set
        End Property

        Private Sub ShowReport()
            Dim lines As New List(Of String)
            Dim tables As New List(Of KeyValuePair(Of String, DataTable))
            Dim doc As ReportDocument = TryCast(_reportSource, ReportDocument)
            If doc IsNot Nothing Then
                lines.AddRange(doc.Describe())
                For Each t As Table In doc.Database.Tables
                    If t.DataSource IsNot Nothing Then tables.Add(New KeyValuePair(Of String, DataTable)(t.Name, t.DataSource))
                Next
            ElseIf _reportSource IsNot Nothing Then
                lines.Add("Report: " & _reportSource.ToString())
            End If
            ShowContent(lines, tables)
        End Sub

        ''' <summary>Shows the lines above and a grid of rows for each table.</summary>
        Friend Sub ShowContent(ByVal lines As List(Of String), ByVal tables As List(Of KeyValuePair(Of String, DataTable)))
            If _selectionFormula <> "" Then lines.Add("Selection formula: " & _selectionFormula)
            If _viewTimeSelectionFormula <> "" Then lines.Add("View-time selection formula: " & _viewTimeSelectionFormula)
            _details.Lines = lines.ToArray()
            _tabs.TabPages.Clear()
            For Each t As KeyValuePair(Of String, DataTable) In tables
                Dim page As New TabPage(t.Key & " (" & t.Value.Rows.Count & ")")
                Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .DataSource = t.Value}
                page.Controls.Add(grid)
                _tabs.TabPages.Add(page)
            Next
        End Sub
    End Class

End Namespace
