' Stands in for the report engine (namespace CrystalDecisions.CrystalReports.Engine): ReportDocument and
' ReportClass with their formula fields, tables and print options. Reports can't be rendered here and
' the .rpt files are not read: the document keeps what the program hands it (the report file name, the
' formula texts, the data tables and their log-on details, the paper) so that the viewer can show it.
Imports System.ComponentModel
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private _fileName As String = ""
        Private ReadOnly _dataDefinition As New DataDefinition
        Private ReadOnly _database As New Database
        Private ReadOnly _printOptions As New PrintOptions

        ''' <summary>Raised when a report file is loaded.</summary>
        Public Event InitReport As EventHandler

        ''' <summary>The report file last loaded.</summary>
        Friend ReadOnly Property FileName As String
            Get
                Return _fileName
            End Get
        End Property

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return _dataDefinition
            End Get
        End Property

        Public ReadOnly Property Database As Database
            Get
                Return _database
            End Get
        End Property

        Public ReadOnly Property PrintOptions As PrintOptions
            Get
                Return _printOptions
            End Get
        End Property

        ''' <summary>Takes the report file name; the file itself is not read.</summary>
        Public Sub Load(ByVal filename As String)
            _fileName = filename
            RaiseEvent InitReport(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Nothing is cached, so there is nothing to discard.</summary>
        Public Sub Refresh()
        End Sub

        ''' <summary>Closes the report: the document holds no report file any more.</summary>
        Public Sub Close()
            _fileName = ""
        End Sub

        ''' <summary>What the document holds, line by line, as the viewer and an export show it.</summary>
        Friend Function Describe() As List(Of String)
            Dim lines As New List(Of String)
            lines.Add("Report: " & If(_fileName = "", "(no report file loaded)", _fileName))
            For Each f As FormulaFieldDefinition In _dataDefinition.FormulaFields
                lines.Add("Formula " & f.Name & " = " & f.Text)
            Next
            If _printOptions.PaperSize <> 0 Then lines.Add("Paper: " & _printOptions.PaperSize.ToString())
            If _printOptions.PaperOrientation <> 0 Then lines.Add("Orientation: " & _printOptions.PaperOrientation.ToString())
            For Each t As Table In _database.Tables
                Dim line As String = "Table " & t.Name & ": " & If(t.DataSource Is Nothing, "no data source", t.DataSource.Rows.Count & " rows")
                If t.LogOnInfo IsNot Nothing Then
                    line &= " (log-on: server " & t.LogOnInfo.ConnectionInfo.ServerName & ", database " & t.LogOnInfo.ConnectionInfo.DatabaseName & ")"
                End If
                lines.Add(line)
            Next
            Return lines
        End Function

        ''' <summary>The report as a PDF: the description lines and the rows of each table, as plain text pages.</summary>
        Public Function ExportToStream(ByVal formatType As ExportFormatType) As IO.Stream
            Dim lines As List(Of String) = Describe()
            For Each t As Table In _database.Tables
                If t.DataSource Is Nothing Then Continue For
                lines.Add("")
                lines.Add(t.Name)
                lines.Add(String.Join(" | ", t.DataSource.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)))
                For Each r As DataRow In t.DataSource.Rows
                    lines.Add(String.Join(" | ", r.ItemArray.Select(Function(v) Convert.ToString(v))))
                Next
            Next
            Return TextPdf.Write(lines)
        End Function
    End Class

    ''' <summary>A report class; the typed report classes derive from it.</summary>
    Public Class ReportClass
        Inherits ReportDocument
    End Class

    Public Class DataDefinition
        Public ReadOnly Property FormulaFields As New FormulaFieldDefinitions
    End Class

    ''' <summary>The formula fields by name. The report file that would list them is not read, so a field
    ''' is added the first time the program names it.</summary>
    Public Class FormulaFieldDefinitions
        Inherits ObjectModel.KeyedCollection(Of String, FormulaFieldDefinition)

        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As FormulaFieldDefinition
            Get
                If Not Contains(name) Then Add(New FormulaFieldDefinition(name))
                Return MyBase.Item(name)
            End Get
        End Property

        Protected Overrides Function GetKeyForItem(ByVal item As FormulaFieldDefinition) As String
            Return item.Name
        End Function
    End Class

    Public Class FormulaFieldDefinition
        Public ReadOnly Property Name As String
        Public Property Text As String = ""

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables
    End Class

    ''' <summary>The report's tables, by position or by name; a table is added the first time the program
    ''' names it, as the report file that would list them is not read.</summary>
    Public Class Tables
        Inherits ObjectModel.KeyedCollection(Of String, Table)

        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Table
            Get
                If Not Contains(name) Then Add(New Table(name))
                Return MyBase.Item(name)
            End Get
        End Property

        Protected Overrides Function GetKeyForItem(ByVal item As Table) As String
            Return item.Name
        End Function
    End Class

    Public Class Table
        Public ReadOnly Property Name As String
        Friend Property DataSource As DataTable
        Friend Property LogOnInfo As TableLogOnInfo

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public Sub SetDataSource(ByVal dataTable As DataTable)
            DataSource = dataTable
        End Sub

        Public Sub ApplyLogOnInfo(ByVal info As TableLogOnInfo)
            LogOnInfo = info
        End Sub
    End Class

    Public Class PrintOptions
        Public Property PaperSize As PaperSize
        Public Property PaperOrientation As PaperOrientation
    End Class

End Namespace
