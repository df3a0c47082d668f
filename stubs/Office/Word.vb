' Stands in for Microsoft Word's automation objects (Microsoft.Office.Interop.Word): the application,
' its documents and a document's mail merge. Word is a host program that cannot be had here. A
' document is the bytes of the file it was opened from; SaveAs writes them to the file it is told.
' A mail merge to a new document fills a .docx template's merge fields once
' for each row the data source's query returns, through DocumentFormat.OpenXml.
Imports System.Data.Odbc
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing

Namespace Microsoft.Office.Interop.Word

    Public Enum WdMailMergeDestination
        wdSendToNewDocument = 0
    End Enum

    ''' <summary>The Word application. CreateObject("Word.Application") gives one.</summary>
    <ProgId("Word.Application")>
    Public Class Application

        Private ReadOnly _documents As Documents

        Public Sub New()
            _documents = New Documents(Me)
        End Sub

        ''' <summary>Word shows its window when visible; the stand-in has none.</summary>
        Public Property Visible As Boolean

        Public ReadOnly Property Documents As Documents
            Get
                Return _documents
            End Get
        End Property

        ''' <summary>The document opened or made last and not closed yet.</summary>
        Public ReadOnly Property ActiveDocument As Document
            Get
                Return _documents.Last()
            End Get
        End Property

        ''' <summary>Closes every document. The stand-in never changes a document it opened, so none needs saving.</summary>
        Public Sub Quit(Optional SaveChanges As Object = Nothing)
            _documents.Items.Clear()
        End Sub

    End Class

    ''' <summary>The documents open in one Application.</summary>
    Public Class Documents

        Private ReadOnly _app As Application
        Friend ReadOnly Items As New List(Of Document)

        Friend Sub New(app As Application)
            _app = app
        End Sub

        ''' <summary>Reads the file into a new document.</summary>
        Public Function Open(FileName As Object) As Document
            Return Add(File.ReadAllBytes(CStr(FileName)))
        End Function

        Friend Function Add(content As Byte()) As Document
            Dim doc As New Document(_app, content)
            Items.Add(doc)
            Return doc
        End Function

        Friend Function Last() As Document
            Return If(Items.Count = 0, Nothing, Items(Items.Count - 1))
        End Function

    End Class

    ''' <summary>One document: the bytes of a Word file.</summary>
    Public Class Document

        Private ReadOnly _app As Application
        Private _mailMerge As MailMerge
        Friend ReadOnly Content As Byte()

        Friend Sub New(app As Application, content As Byte())
            _app = app
            Me.Content = content
        End Sub

        Friend ReadOnly Property Application As Application
            Get
                Return _app
            End Get
        End Property

        Public ReadOnly Property MailMerge As MailMerge
            Get
                If _mailMerge Is Nothing Then _mailMerge = New MailMerge(Me)
                Return _mailMerge
            End Get
        End Property

        ''' <summary>Writes the document to FileName.</summary>
        Public Sub SaveAs(FileName As Object)
            File.WriteAllBytes(CStr(FileName), Content)
        End Sub

        ''' <summary>Closes the document. The stand-in never changes a document it opened, so there is nothing to save.</summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing)
            _app.Documents.Items.Remove(Me)
        End Sub

    End Class

    ''' <summary>
    ''' The mail merge of a .docx template. OpenDataSource takes an ODBC connection string and a
    ''' query; Execute runs the query and, for a merge to a new document, makes one document that
    ''' holds the template's body once for each row, each merge field showing that row's value of
    ''' the column it names.
    ''' </summary>
    Public Class MailMerge

        Private ReadOnly _doc As Document
        Private _connection As String
        Private _query As String

        Friend Sub New(doc As Document)
            _doc = doc
        End Sub

        Public Property Destination As WdMailMergeDestination = WdMailMergeDestination.wdSendToNewDocument

        Public Sub OpenDataSource(Name As String, Optional Connection As Object = Nothing, Optional SQLStatement As Object = Nothing)
            _connection = CStr(Connection)
            _query = CStr(SQLStatement)
        End Sub

        Public Sub Execute(Optional Pause As Object = Nothing)
            Dim rows As New DataTable()
            Using conn As New OdbcConnection(_connection), adapter As New OdbcDataAdapter(_query, conn)
                adapter.Fill(rows)
            End Using
            _doc.Application.Documents.Add(Merge(_doc.Content, rows))
        End Sub

        ''' <summary>The template's body repeated for each row, merge fields replaced by the row's values.</summary>
        Friend Shared Function Merge(template As Byte(), rows As DataTable) As Byte()
            Dim output As New MemoryStream()
            output.Write(template, 0, template.Length)
            Using word As WordprocessingDocument = WordprocessingDocument.Open(output, True)
                Dim body As Body = word.MainDocumentPart.Document.Body
                Dim sectionProps As SectionProperties = body.Elements(Of SectionProperties)().LastOrDefault()
                Dim parts As List(Of DocumentFormat.OpenXml.OpenXmlElement) = body.ChildElements.Where(Function(e) e IsNot sectionProps).Select(Function(e) e.CloneNode(True)).ToList()
                body.RemoveAllChildren()
                For i As Integer = 0 To rows.Rows.Count - 1
                    If i > 0 Then body.AppendChild(New Paragraph(New Run(New Break() With {.Type = BreakValues.Page})))
                    For Each part As DocumentFormat.OpenXml.OpenXmlElement In parts
                        Dim copy As DocumentFormat.OpenXml.OpenXmlElement = part.CloneNode(True)
                        FillFields(copy, rows.Rows(i))
                        body.AppendChild(copy)
                    Next
                Next
                If sectionProps IsNot Nothing Then body.AppendChild(sectionProps)
                word.MainDocumentPart.Document.Save()
            End Using
            Return output.ToArray()
        End Function

        ' A merge field is either a SimpleField (w:fldSimple) or a run of field characters:
        ' begin, instruction " MERGEFIELD name ", separate, the shown text, end.
        Private Shared Sub FillFields(element As DocumentFormat.OpenXml.OpenXmlElement, row As DataRow)
            For Each simple As SimpleField In element.Descendants(Of SimpleField)().ToList()
                Dim name As String = FieldName(simple.Instruction?.Value)
                If name Is Nothing Then Continue For
                Dim props As RunProperties = simple.Descendants(Of RunProperties)().FirstOrDefault()
                Dim run As New Run()
                If props IsNot Nothing Then run.AppendChild(props.CloneNode(True))
                run.AppendChild(New Text(FieldValue(row, name)) With {.Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve})
                simple.Parent.ReplaceChild(run, simple)
            Next
            For Each begin As FieldChar In element.Descendants(Of FieldChar)().Where(Function(f) f.FieldCharType?.Value = FieldCharValues.Begin).ToList()
                Dim beginRun As Run = TryCast(begin.Parent, Run)
                If beginRun Is Nothing Then Continue For
                Dim fieldRuns As New List(Of Run) From {beginRun}
                Dim instruction As String = ""
                Dim separated As Boolean = False
                Dim resultRun As Run = Nothing
                Dim node As DocumentFormat.OpenXml.OpenXmlElement = beginRun.NextSibling()
                Dim ended As Boolean = False
                While node IsNot Nothing AndAlso Not ended
                    Dim run As Run = TryCast(node, Run)
                    If run IsNot Nothing Then
                        fieldRuns.Add(run)
                        Dim fc As FieldChar = run.GetFirstChild(Of FieldChar)()
                        If fc IsNot Nothing AndAlso fc.FieldCharType?.Value = FieldCharValues.Separate Then
                            separated = True
                        ElseIf fc IsNot Nothing AndAlso fc.FieldCharType?.Value = FieldCharValues.End Then
                            ended = True
                        ElseIf Not separated Then
                            instruction &= String.Concat(run.Elements(Of FieldCode)().Select(Function(t) t.Text))
                        ElseIf resultRun Is Nothing AndAlso run.GetFirstChild(Of Text)() IsNot Nothing Then
                            resultRun = run
                        End If
                    End If
                    node = node.NextSibling()
                End While
                Dim name As String = FieldName(instruction)
                If Not ended OrElse name Is Nothing Then Continue For
                Dim shown As New Run()
                Dim props As RunProperties = If(resultRun, beginRun).GetFirstChild(Of RunProperties)()
                If props IsNot Nothing Then shown.AppendChild(props.CloneNode(True))
                shown.AppendChild(New Text(FieldValue(row, name)) With {.Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve})
                beginRun.InsertBeforeSelf(shown)
                For Each r As Run In fieldRuns
                    r.Remove()
                Next
            Next
        End Sub

        ' " MERGEFIELD  Name \* MERGEFORMAT " gives Name; other fields give Nothing.
        Private Shared Function FieldName(instruction As String) As String
            If instruction Is Nothing Then Return Nothing
            Dim words As String() = instruction.Trim().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If words.Length < 2 OrElse Not words(0).Equals("MERGEFIELD", StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Return words(1).Trim(""""c)
        End Function

        Private Shared Function FieldValue(row As DataRow, name As String) As String
            If Not row.Table.Columns.Contains(name) Then Return ""
            Return Convert.ToString(row(name))
        End Function

    End Class

    ''' <summary>The insertion point of a document window. The callers declare one and call nothing on it.</summary>
    Public Class Selection
    End Class

End Namespace
