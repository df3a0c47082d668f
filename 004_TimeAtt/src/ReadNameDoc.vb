' Caches the DOC_DocumentNametr table in memory and looks up a document name by its code, so
' LoadData must run before Name_Doc.
Imports System.Data
Imports System.Data.SqlClient
Public Class ReadNameDoc
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Public Sub LoadData()
        Try
            ' On the first call the table doesn't exist yet, so this throws and the empty Catch
            ' skips it.
            ds_Table.Tables("DOC_DocumentNametr").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "select * from DOC_DocumentNametr "
        da_Table.GetDataset(ds_Table, sqlStr, "DOC_DocumentNametr", False)
    End Sub
    Public Function Name_Doc(ByVal DocCode As String) As String
        Dim Name As String = ""
        Dim dv As New DataView(ds_Table.Tables("DOC_DocumentNametr"))
        ' Doubling single quotes keeps a code such as O'B a literal inside the filter.
        dv.RowFilter = "DOCCode='" & Replace(DocCode, "'", "''") & "'"
        If dv.Count > 0 Then
            ' Appending an empty string turns a null DocName into "", just as a missing code does.
            Name = dv(0)("DocName") & ""
        End If
        Return Name

    End Function

End Class
