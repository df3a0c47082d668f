Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class ExportExcel_Gartenix

    ''' <summary>
    ''' Writes the leave list as a SpreadsheetML workbook: a heading row, one row per leave form
    ''' (h.fx) and, from the closing totals row (the one with no PersonCode), the hours per leave
    ''' group anl, sld, slo, upl1 and upl2. The styles are the ones h.fx names.
    ''' </summary>
    Public Sub Excel_RptLeaveForm_Gartenix2(ByVal tb As DataTable, ByVal writer As System.IO.TextWriter)
        Dim rowMaker As New h
        Dim rows As New List(Of XElement)
        Dim totals As DataRow = Nothing
        For Each r As DataRow In tb.Rows
            If IsDBNull(r("PersonCode")) Then
                totals = r
            Else
                rows.Add(rowMaker.fx(r))
            End If
        Next
        Dim heads() As String = {"Card ID", "Code", "Name", "Department", "Dept. Code", "Department", "Start Date", "Formula", "Date Save", "Leave", "From", "To", "Time From", "Time To", "Hours", "Memo", "Approve", "Remark"}
        Dim sums As New List(Of XElement)
        If totals IsNot Nothing Then
            For Each k As String In New String() {"anl", "sld", "slo", "upl1", "upl2"}
                sums.Add(<Row xmlns="urn:schemas-microsoft-com:office:spreadsheet" xmlns:ss="urn:schemas-microsoft-com:office:spreadsheet">
                             <Cell ss:Index="14" ss:StyleID="s86"><Data ss:Type="String"><%= k.ToUpper %></Data></Cell>
                             <Cell ss:StyleID="s94"><Data ss:Type="Number"><%= Val(totals(k) & "") %></Data></Cell>
                         </Row>)
            Next
        End If
        Dim doc = <?xml version="1.0"?>
                  <?mso-application progid="Excel.Sheet"?>
                  <Workbook xmlns="urn:schemas-microsoft-com:office:spreadsheet" xmlns:ss="urn:schemas-microsoft-com:office:spreadsheet">
                      <Styles>
                          <Style ss:ID="s86"><Font ss:Bold="1"/><Borders><Border ss:Position="Bottom" ss:LineStyle="Continuous" ss:Weight="1"/></Borders></Style>
                          <Style ss:ID="s87"><Alignment ss:Horizontal="Center"/></Style>
                          <Style ss:ID="s88"><Alignment ss:Horizontal="Left"/></Style>
                          <Style ss:ID="s89"><Alignment ss:Horizontal="Left"/></Style>
                          <Style ss:ID="s90"><Alignment ss:Horizontal="Left"/></Style>
                          <Style ss:ID="s91"><NumberFormat ss:Format="dd/mm/yyyy"/></Style>
                          <Style ss:ID="s92"><NumberFormat ss:Format="dd/mm/yyyy hh:mm"/></Style>
                          <Style ss:ID="s93"><Alignment ss:Horizontal="Center"/></Style>
                          <Style ss:ID="s94"><NumberFormat ss:Format="0.00"/></Style>
                          <Style ss:ID="s95"><Alignment ss:Horizontal="Left"/></Style>
                          <Style ss:ID="s96"/>
                      </Styles>
                      <Worksheet ss:Name="SummaryLeave">
                          <Table>
                              <Row>
                                  <%= From t In heads Select <Cell xmlns="urn:schemas-microsoft-com:office:spreadsheet" xmlns:ss="urn:schemas-microsoft-com:office:spreadsheet" ss:StyleID="s86"><Data ss:Type="String"><%= t %></Data></Cell> %>
                              </Row>
                              <%= rows %>
                              <%= sums %>
                          </Table>
                      </Worksheet>
                  </Workbook>
        doc.Save(writer)
    End Sub

End Class
