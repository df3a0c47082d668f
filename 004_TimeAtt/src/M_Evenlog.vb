' Keeps an in-memory log of memo lines in the Memo table of ds_Evenlog, and writes to it only
' while With_Events equals 1. Even_Log_NewDataset must run before Even_Log can add rows, because
' it creates the table. Calling it again empties the table and restarts the row numbering.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient

Module M_Evenlog
    Public With_Events As Integer = 0
    Public ds_Evenlog As New DataSet
    Sub Even_Log(ByVal Memo As String, Optional ByVal ckTypeColor As Integer = 0)
        If With_Events = 1 Then
            ' This needs the Memo table created by Even_Log_NewDataset; otherwise Tables("Memo")
            ' is Nothing here.
            Dim datrow As DataRow = ds_Evenlog.Tables("Memo").NewRow

            datrow.Item("Memo_") = Memo & ""
            ' With zero or a negative value the column stays DBNull.
            If ckTypeColor > 0 Then datrow.Item("ckTypeColor") = ckTypeColor
            ds_Evenlog.Tables("Memo").Rows.Add(datrow)

        End If
    End Sub
    Sub Even_Log_NewDataset()
        Try
            Dim dtbMemo As New DataTable
            dtbMemo.TableName = "Memo"
            dtbMemo.Columns.Add(New DataColumn("P_ID", GetType(System.Int64)))
            dtbMemo.Columns.Item(0).AutoIncrement = True
            dtbMemo.Columns.Item(0).AutoIncrementStep = 1
            dtbMemo.Columns.Item(0).AutoIncrementSeed = 1
            dtbMemo.Columns.Add(New DataColumn("Memo_", GetType(System.String)))
            dtbMemo.Columns.Add(New DataColumn("ckTypeColor", GetType(System.Int32)))
            ' On repeat calls the table name already exists, Add throws, and the existing table is
            ' kept.
            ds_Evenlog.Tables.Add(dtbMemo)
        Catch ex As Exception

        End Try
        Try
            ds_Evenlog.Tables("Memo").Clear()
        Catch ex As Exception

        End Try
        Try
            ' Moving the step and seed to -1 and then back to 1 makes the column restart its
            ' counter. The first row logged after the clear then gets P_ID 1 again instead of
            ' continuing the old count.
            ds_Evenlog.Tables("Memo").Columns.Item("P_ID").AutoIncrementStep = -1
            ds_Evenlog.Tables("Memo").Columns.Item("P_ID").AutoIncrementSeed = -1
            ds_Evenlog.Tables("Memo").Columns.Item("P_ID").AutoIncrementStep = 1
            ds_Evenlog.Tables("Memo").Columns.Item("P_ID").AutoIncrementSeed = 1
        Catch ex As Exception

        End Try
    End Sub

End Module
