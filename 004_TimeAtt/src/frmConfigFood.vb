' Loads every TAM_ConfigFood row into a DataSet through Mydata and binds it to the gexStatus grid
' on load; Button2 pushes grid edits into the DataSet, writes them back with the same adapter,
' then closes.
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb
Imports System.text
Public Class frmConfigFood

    Dim ds_Table As New DataSet, da_Table As New Mydata(adoConn)
    Public L As Integer, CkShow As Boolean = False, FRL

    Public Sub LHD()
        Try
            ' The table is absent from the DataSet before the first fill, so Clear throws and the
            ' empty Catch lets loading continue.
            ds_Table.Tables("TAM_ConfigFood").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT * From TAM_ConfigFood    "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigFood")
    End Sub

    Private Sub frmSetHolidayYear_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LHD()
        gexStatus.SetDataBinding(ds_Table, "TAM_ConfigFood")
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        gexStatus.UpdateData()
        da_Table.Update(ds_Table, "TAM_ConfigFood")
        Me.Close()
    End Sub
End Class
