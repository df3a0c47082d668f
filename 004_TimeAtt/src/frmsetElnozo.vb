Imports System.Data.SqlClient
Public Class frmsetElnozo
    ''' <summary>
    ''' Shared by both methods: it holds the "FU" list table and the "TMP_TmpElnozo" settings table,
    ''' and each call reloads them.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Private Sub Button1_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Button1.Click
        ' Clearing throws when the table has not been loaded yet, for example on the first call,
        ' so the error is ignored.
        Try
            ds_Table.Tables("TMP_TmpElnozo").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT     *  FROM  TAM_TmpSETElnozo Where IDCompany =" & LoginTime.ID_Company

        da_Table.GetDataset(ds_Table, sqlStr, "TMP_TmpElnozo", False)

        ' The choice depends on whether the company already has a settings row. For example, with
        ' no row for company 5, the insert writes (Fu1, Fu2, 5).
        If ds_Table.Tables("TMP_TmpElnozo").Rows.Count > 0 Then
            cmdsqlStr = " update  TAM_TmpSETElnozo" & _
                   "   set V1=" & Fu1.Value & _
                   "     ,V2=" & Fu2.Value & _
                   "    Where IDCompany =" & LoginTime.ID_Company
        Else
            cmdsqlStr = " insert into  " & _
                   " TAM_TmpSETElnozo " & _
                   "( V1  ,V2 , IDCompany)  values ( " & Fu1.Value & "  , " & Fu2.Value & "   ,  " & LoginTime.ID_Company & " )"
        End If
        ' The commit happens only after the statement runs. On failure the change is rolled back,
        ' the message is shown, and the form stays open.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch tx As Exception
            cExecute.Rollback()
            MsgBox(tx.Message)
            Exit Sub
        End Try
        cExecute.Close()
        ' The form closes only after the save committed.
        Me.Close()
    End Sub
    Sub LoadFu()
        Try
            ds_Table.Tables("FU").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT     *  FROM  PNM_BehaveDetail "
        da_Table.GetDataset(ds_Table, sqlStr, "FU", False)
        ' Both selectors list the same rows, so V1 and V2 are chosen from one set.
        Me.Fu1.SetDataBinding(ds_Table, "FU")
        Me.Fu2.SetDataBinding(ds_Table, "FU")

        Try
            ds_Table.Tables("TMP_TmpElnozo").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT     *  FROM  TAM_TmpSETElnozo Where IDCompany =" & LoginTime.ID_Company

        da_Table.GetDataset(ds_Table, sqlStr, "TMP_TmpElnozo", False)

        If ds_Table.Tables("TMP_TmpElnozo").Rows.Count > 0 Then
            ' Only the first row is used. Any failure here leaves the selectors as they were.
            Try
                Fu1.Value = ds_Table.Tables("TMP_TmpElnozo").Rows(0).Item("V1")
                Fu2.Value = ds_Table.Tables("TMP_TmpElnozo").Rows(0).Item("V2")
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub frmsetElnozo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The lists must be bound before the saved values are applied to them.
        LoadFu()
    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
