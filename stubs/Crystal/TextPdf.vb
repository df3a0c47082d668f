' Part of the report engine stand-in (see Engine.vb): writes lines of text as a plain PDF, for
' ReportDocument.ExportToStream. Text is set in the PDF's built-in Courier font, which holds Latin
' characters only; any other character is written as "?".
Imports System.IO
Imports System.Text

Namespace CrystalDecisions.CrystalReports.Engine

    Friend Module TextPdf
        Private Const LinesPerPage As Integer = 60

        Public Function Write(ByVal lines As List(Of String)) As MemoryStream
            Dim pages As New List(Of String)
            For start As Integer = 0 To Math.Max(lines.Count - 1, 0) Step LinesPerPage
                Dim sb As New StringBuilder("BT /F1 9 Tf 30 810 Td 12 TL" & vbLf)
                For i As Integer = start To Math.Min(start + LinesPerPage, lines.Count) - 1
                    sb.Append("(" & Escape(lines(i)) & ") Tj T*" & vbLf)
                Next
                sb.Append("ET")
                pages.Add(sb.ToString())
            Next
            ' Objects: 1 catalog, 2 page tree, 3 font, then a page and its content for each page.
            Dim objects As New List(Of String)
            objects.Add("<< /Type /Catalog /Pages 2 0 R >>")
            Dim kids As New StringBuilder
            For p As Integer = 0 To pages.Count - 1
                kids.Append((4 + 2 * p) & " 0 R ")
            Next
            objects.Add("<< /Type /Pages /Kids [" & kids.ToString() & "] /Count " & pages.Count & " >>")
            objects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>")
            For p As Integer = 0 To pages.Count - 1
                objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + 2 * p) & " 0 R >>")
                objects.Add("<< /Length " & pages(p).Length & " >>" & vbLf & "stream" & vbLf & pages(p) & vbLf & "endstream")
            Next
            Dim latin As Encoding = Encoding.GetEncoding(1252)
            Dim ms As New MemoryStream
            Dim offsets As New List(Of Long)
            Dim put = Sub(s As String)
                          Dim b As Byte() = latin.GetBytes(s)
                          ms.Write(b, 0, b.Length)
                      End Sub
            put("%PDF-1.4" & vbLf)
            For i As Integer = 0 To objects.Count - 1
                offsets.Add(ms.Position)
                put((i + 1) & " 0 obj" & vbLf & objects(i) & vbLf & "endobj" & vbLf)
            Next
            Dim xref As Long = ms.Position
            put("xref" & vbLf & "0 " & (objects.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each o As Long In offsets
                put(o.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            put("trailer" & vbLf & "<< /Size " & (objects.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            ms.Position = 0
            Return ms
        End Function

        Private Function Escape(ByVal s As String) As String
            Dim sb As New StringBuilder
            For Each c As Char In If(s, "")
                If c = "\"c OrElse c = "("c OrElse c = ")"c Then
                    sb.Append("\"c).Append(c)
                ElseIf AscW(c) < 32 OrElse AscW(c) > 126 Then
                    sb.Append("?"c)
                Else
                    sb.Append(c)
                End If
            Next
            Return sb.ToString()
        End Function
    End Module

End Namespace
