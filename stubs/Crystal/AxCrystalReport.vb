' Stands in for the older report ActiveX control (AxCrystal.AxCrystalReport, with its type library's
' Crystal.WindowStateConstants). Reports can't be rendered here: setting Action opens a window that shows
' what the control was handed, the report file, the formulas, the SQL query and the rows that query
' returns from the Connect data source (opened through ODBC, as the control does), or why it could not.
Imports System.ComponentModel
Imports System.Data.Odbc
Imports CrystalDecisions.Windows.Forms

Namespace Crystal

    Public Enum WindowStateConstants
        crptMaximized = 2
    End Enum

End Namespace

Namespace AxCrystal

    Public Class AxCrystalReport
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _formulas As New FormulaList

        Public Sub New()
            ' The control has no face while the program runs.
            Visible = False
        End Sub

        Public Property OcxState As AxHost.State
        Public Property ContainingControl As ContainerControl
        Public Property ReportFileName As String = ""
        Public Property Connect As String = ""
        Public Property SQLQuery As String = ""
        Public Property WindowState As Crystal.WindowStateConstants
        Public Property WindowShowGroupTree As Boolean = True

        ''' <summary>Formula texts by number, each "name = value".</summary>
        Public ReadOnly Property Formulas As FormulaList
            Get
                Return _formulas
            End Get
        End Property

        Public Sub set_Formulas(ByVal index As Short, ByVal value As String)
            _formulas(index) = value
        End Sub

        ''' <summary>Setting it runs the report: a window opens showing what the control was handed.</summary>
        Public Property Action As Integer
            Get
                Return 0
            End Get
            Set(ByVal value As Integer)
                RunReport()
            End Set
        End Property

        ''' <summary>Clears the report file, connection, query and formulas, so each run sets them afresh.</summary>
        Public Sub Reset()
            ReportFileName = ""
            Connect = ""
            SQLQuery = ""
            WindowState = 0
            WindowShowGroupTree = True
            _formulas.Clear()
        End Sub

        Private Sub RunReport()
            Dim lines As New List(Of String)
            lines.Add("Report: " & If(ReportFileName = "", "(no report file)", ReportFileName))
            For Each f As KeyValuePair(Of Short, String) In _formulas
                If f.Value <> "" Then lines.Add("Formula " & f.Key & ": " & f.Value)
            Next
            Dim tables As New List(Of KeyValuePair(Of String, DataTable))
            If SQLQuery = "" Then
                lines.Add("SQL query: none handed (the report file's own query is not read)")
            Else
                lines.Add("SQL query: " & SQLQuery)
                Try
                    ' A query that starts at FROM keeps the report file's own column list, which is not
                    ' read here: it reads every column.
                    Dim query As String = SQLQuery
                    If query.TrimStart().StartsWith("FROM", StringComparison.OrdinalIgnoreCase) Then query = "SELECT * " & query
                    Dim rows As New DataTable
                    Using adapter As New OdbcDataAdapter(query, Connect)
                        adapter.Fill(rows)
                    End Using
                    tables.Add(New KeyValuePair(Of String, DataTable)("SQLQuery", rows))
                Catch ex As Exception
                    lines.Add("Data source " & DataSourceName() & " could not be read: " & ex.Message)
                End Try
            End If
            Dim viewer As New CrystalReportViewer With {.Dock = DockStyle.Fill, .DisplayGroupTree = WindowShowGroupTree}
            viewer.ShowContent(lines, tables)
            Dim window As New Form With {.Text = IO.Path.GetFileName(ReportFileName.Replace("\"c, "/"c)), .Size = New Size(800, 600)}
            If WindowState = Crystal.WindowStateConstants.crptMaximized Then window.WindowState = FormWindowState.Maximized
            window.Controls.Add(viewer)
            window.Show(FindForm())
        End Sub

        ''' <summary>The Connect string without its password.</summary>
        Private Function DataSourceName() As String
            Return String.Join(";", Connect.Split(";"c).Where(Function(p) Not p.Trim().StartsWith("pwd", StringComparison.OrdinalIgnoreCase)))
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The control's numbered formula texts.</summary>
    Public Class FormulaList
        Inherits SortedDictionary(Of Short, String)

        Default Public Overloads Property Item(ByVal index As Short) As String
            Get
                Dim value As String = Nothing
                Return If(TryGetValue(index, value), value, "")
            End Get
            Set(ByVal value As String)
                MyBase.Item(index) = value
            End Set
        End Property
    End Class

End Namespace
