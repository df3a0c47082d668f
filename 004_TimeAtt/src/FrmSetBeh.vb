' Sets up an editing grid for the PNM_BehaveType table. On load, when LoginTime.TypeProcess is
' 327, it tries to add a Code_ column to the table. It then reads every row into the class-level
' ds_Table and binds gexPerson to it. For 327 it also locks the first two grid columns and adds an
' editable Code_ grid column if the grid has none. Closing through Button2 writes ds_Table back
' through da_Table for that same case, so the load must have run first.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.OleDb
Public Class FrmSetBeh


    Sub LoadLang()
        ' Only "E" sets English captions; any other Lang value keeps the designer text.
        If Lang = "E" Then
            Me.Text = "Behavior type"
            Button2.Text = "Close"
        Else

        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Select Case LoginTime.TypeProcess
            Case 327
                ' Saves only in case 327, the same case in which the load adds Code_; in any other
                ' case the form closes and edits are discarded.
                da_Table.Update(ds_Table, "PNM_BehaveType")
            Case Else
        End Select
        Me.Close()

    End Sub

    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Private Sub FrmSetBeh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call LoadLang()

        If LoginTime.TypeProcess = 327 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' SQL Server rejects this when Code_ already exists; the Catch rolls back, so
                ' opening the form again only repeats a failed ALTER.
                cmdsqlStr = " ALTER TABLE PNM_BehaveType  Add  Code_   varchar(2)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        ' The table is filled after the ALTER above, so the DataSet includes Code_ when it exists.
        sqlStr = "select * from PNM_BehaveType"
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_BehaveType", False)

        gexPerson.SetDataBinding(ds_Table, "PNM_BehaveType")

        Select Case LoginTime.TypeProcess
            Case 327

                ' Columns are locked by position, so this depends on the column order that select
                ' * returns.
                gexPerson.Tables(0).Columns(0).EditType = Janus.Windows.GridEX.EditType.NoEdit
                gexPerson.Tables(0).Columns(1).EditType = Janus.Windows.GridEX.EditType.NoEdit

                Try
                    ' The If body is empty; the lookup throws when the grid has no Code_ column,
                    ' and the Catch is what builds the column.
                    If gexPerson.Tables(0).Columns("Code_").Key <> "Code_" Then
                    End If
                Catch ex As Exception
                    gexPerson.Tables(0).Columns.Add("Code_")
                    gexPerson.Tables(0).Columns("Code_").Caption = "Code"
                    gexPerson.Tables(0).Columns("Code_").DataMember = "Code_"
                    gexPerson.Tables(0).Columns("Code_").EditType = Janus.Windows.GridEX.EditType.TextBox
                    gexPerson.Tables(0).Columns("Code_").Width = 100
                    gexPerson.Tables(0).Columns("Code_").CellStyle.BackColor = Color.Linen
                End Try

            Case Else

        End Select

    End Sub
End Class
