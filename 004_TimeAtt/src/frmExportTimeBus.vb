' Exports clock punches that carry a WorkCode between two chosen dates into a form-level DataSet
' and shows them modally in frmShowExcelandSave. Each Button3 click clears the same Export table
' and refills it.
Imports System.IO.File
Imports System.Data.OleDb.OleDbConnection
Imports System.Data.OleDb
Imports System.IO.StreamReader
Imports ClosedXML.Excel

Public Class frmExportTimeBus
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn)

    Private Sub frmExportTimeBus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ccb1.Value = Now
        ccb2.Value = Now
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim FrmShowExcel As frmShowExcelandSave
        Try
            ' Clearing stops a repeated export from adding to the previous rows. On the first
            ' click the table does not exist yet, and that error is ignored.
            ds_Table.Tables("Export").Clear()
        Catch ex As Exception

        End Try
        ' The end date gets one extra day so that punches made later on that day still fall inside
        ' the BETWEEN range.
        sqlStr = "  Select   " & _
                 " CAST(PersonCardID AS varchar)   as 'รหัสบัตร' ,  CONVERT(VARCHAR(20), TimeInout, 120)  as 'วันที่เวลา' , WorkCode  as 'ผู้บันทึก' " & _
                 " FROM   TigerWebServerPlus.dbo.ZFP_TimeInOut" & _
                 " Where  TigerWebServerPlus.dbo.ZFP_TimeInOut.WorkCode is not null  " & _
                 " and (TigerWebServerPlus.dbo.ZFP_TimeInOut.TimeInout  BETWEEN '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb2.Value.AddDays(1)) & "')  " & _
                 " order by TigerWebServerPlus.dbo.ZFP_TimeInOut.TimeInout   "
        da_Table.GetDataset(ds_Table, sqlStr, "Export")

        FrmShowExcel = New frmShowExcelandSave
        FrmShowExcel.Ck_load = 1
        FrmShowExcel.Show_3D = True
        FrmShowExcel.ds_table = ds_Table
        FrmShowExcel.ShowDialog()
        FrmShowExcel.Dispose()

    End Sub

End Class
