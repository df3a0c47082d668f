' Shows one day's V_Food rows: the caller sets T_ before the form loads, LHD adds that date to the
' title and queries the day's range, and the grid is bound after the fill.
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb
Imports System.text
Public Class frmViewTime

    Dim ds_Table As New DataSet, da_Table As New Mydata(adoConn)
    Public T_ As Date

    Public Sub LHD()
        Me.Text = Me.Text & " วันที่  " & Format(T_, "dd/MMM/yyyy")
        Try
            ' Before the first fill V_Food is not in the DataSet, so Clear throws and the empty
            ' Catch skips it.
            ds_Table.Tables("V_Food").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT * From V_Food    "
        ' Whatever T_'s time, e.g. 14:30, the range runs from that day's 00:00 up to, but not
        ' including, the next day's 00:00.
        sqlStr = sqlStr & "  Where   TimeInout >=   '" & ConvertDate(T_.Date) & "' and  TimeInout <  '" & ConvertDate(T_.AddDays(1).Date) & "' Order by TimeInout "
        da_Table.GetDataset(ds_Table, sqlStr, "V_Food")
    End Sub

    Private Sub frmSetHolidayYear_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LHD()
        gexStatus.SetDataBinding(ds_Table, "V_Food")
    End Sub

End Class
