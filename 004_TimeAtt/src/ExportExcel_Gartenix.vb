' Turns one DataRow into a single SpreadsheetML (Excel 2003 XML) worksheet row, copying named
' columns into cells in a fixed left-to-right order, each with a fixed style ID and cell type. The
' nested class h declares a set of public string, namespace and attribute-list fields, but fx
' reads only its DataRow argument and uses none of them. The caller supplies each row and decides
' where the returned element is placed.
Imports Excel = Microsoft.Office.Interop.Excel
Imports ClosedXML.Excel
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Partial Public Class ExportExcel_Gartenix

    Friend Partial Class h


        Public eq As String()
        Public er As XNamespace()
        Public es As String()
        Public et As XNamespace()
        Public eu As String()
        Public ev As XNamespace()
        Public ew As String()
        Public ex As XNamespace()
        Public ey As String()
        Public ez As XNamespace()
        Public fa As String()
        Public fb As String()
        Public fd As XNamespace()
        Public fe As String()
        Public ff As XNamespace()
        Public fg As String()
        Public fh As XNamespace()
        Public fi As String()
        Public fj As XNamespace()
        Public fk As String()
        Public fl As XNamespace()
        Public fm As XNamespace()
        Public fn As String()
        Public fo As XNamespace()
        Public fp As String()
        Public fq As XNamespace()
        Public fs As String()
        Public ft As XNamespace()
        Public fu As String()
        Public fv As XNamespace()
        Public fw As System.Collections.Generic.List(Of XAttribute)

        ''' <summary>
        ''' The row must hold every column named below: the DataRow indexer throws ArgumentException
        ''' for an unknown column name, so one missing column fails the whole row rather than
        ''' leaving a cell blank.
        ''' </summary>
        Public Function fx( _
         ByVal x As DataRow) As XElement


            ' Each embedded value becomes the text of its Data element. A DBNull field gives an
            ' empty element because its string form is empty, and a DateTime value is written by
            ' LINQ to XML in ISO 8601 form, the form the DateTime cell type reads. The eighteen
            ' cells match columns by position only: the fifth and sixth are blank string cells and
            ' the last has just style s96. The "total" cell is typed Number, so its text must read
            ' as a number.
            Return <Row ss:AutoFitHeight="0" xmlns:ss="urn:schemas-microsoft-com:office:spreadsheet" xmlns="urn:schemas-microsoft-com:office:spreadsheet">
                       <Cell ss:StyleID="s87">
                           <Data ss:Type="String"><%= x("PersonCardID") %></Data>
                       </Cell>
                       <Cell ss:StyleID="s88">
                           <Data ss:Type="String"><%= x("PersonCode") %></Data>
                       </Cell>
                       <Cell ss:StyleID="s89">
                           <Data ss:Type="String"><%= x("NameE") %></Data>
                       </Cell>
                       <Cell ss:StyleID="s90">
                           <Data ss:Type="String"><%= x("Cmb2NameE") %></Data>
                       </Cell>
                       <Cell ss:StyleID="s88">
                           <Data ss:Type="String"></Data>
                       </Cell>
                       <Cell ss:StyleID="s90">
                           <Data ss:Type="String"></Data>
                       </Cell>
                       <Cell ss:StyleID="s91">
                           <Data ss:Type="DateTime"><%= x("StartDate") %></Data>
                       </Cell>
                       <Cell ss:StyleID="s88">
                           <Data ss:Type="String"><%= x("Formula") %></Data>
                       </Cell>
                       <Cell ss:StyleID="s92">
                           <Data ss:Type="DateTime"><%= x("Data_Save") %></Data>
                       </Cell>
                       <Cell ss:StyleID="s88">
                           <Data ss:Type="String"><%= x("Leave_NameE") %></Data>
                       </Cell>
                       <Cell ss:StyleID="s91">
                           <Data ss:Type="DateTime"><%= x("Leave_DateS") %></Data>
                       </Cell>
                       <Cell ss:StyleID="s91">
                           <Data ss:Type="DateTime"><%= x("Leave_DateE") %></Data>
                       </Cell>
                       <Cell ss:StyleID="s93">
                           <Data ss:Type="String"><%= x("Leave_TimeS") %></Data>
                       </Cell>
                       <Cell ss:StyleID="s93">
                           <Data ss:Type="String"><%= x("Leave_TimeE") %></Data>
                       </Cell>
                       <Cell ss:StyleID="s94">
                           <Data ss:Type="Number"><%= x("total") %></Data>
                       </Cell>
                       <Cell ss:StyleID="s95">
                           <Data ss:Type="String"><%= x("leave_memo") %></Data>
                       </Cell>
                       <Cell ss:StyleID="s95">
                           <Data ss:Type="String"><%= x("approve") %></Data>
                       </Cell>
                       <Cell ss:StyleID="s96"/>
                   </Row>

        End Function
    End Class
End Class
