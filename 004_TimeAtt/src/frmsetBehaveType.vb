' Lets the user pick three values from the PNM_BehaveType list and saves them as the current
' company's row in Tmp_reportCh_Behave. On load, LoadFu fills the lookup table "FU", binds it to
' all three pickers, then preselects any saved V1 to V3. The save button re-reads that row to
' choose between update and insert, runs the statement in a transaction, and closes the form only
' on success.
Imports System
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX

Public Class frmsetBehaveType
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Clearing stops a repeated fill from appending rows; the empty Catch covers the first
            ' run, when the table is not yet in the dataset.
            ds_Table.Tables("Tmp_reportCh_Behave").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT     *  FROM  Tmp_reportCh_Behave Where IDCompany =" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_reportCh_Behave", False)
        ' With a row already present for the company, V1 to V3 are overwritten; with none, a row
        ' is inserted, so saving twice updates rather than adds.
        If ds_Table.Tables("Tmp_reportCh_Behave").Rows.Count > 0 Then
            cmdsqlStr = " update  Tmp_reportCh_Behave   set V1=" & Fu1.Value & "     ,V2=" & Fu2.Value &
                        "   ,V3=" & Fu3.Value & "   Where IDCompany =" & LoginTime.ID_Company
        Else
            cmdsqlStr = " insert into   Tmp_reportCh_Behave ( V1  ,V2 ,V3 , IDCompany)  values ( " & Fu1.Value & "  , " &
                        Fu2.Value & "  , " & Fu3.Value & " ,  " & LoginTime.ID_Company & " )"

        End If
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Any failure rolls back and is reported, and the dialog stays open.
            cExecute.Rollback()
            MsgBox(ex.Message)
            Exit Sub

        End Try
        ' Reached only after a commit, since the Catch exits the method.
        cExecute.Close()
        Me.Close()
    End Sub
    Sub LoadFu()
        Try
            ds_Table.Tables("FU").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT     *  FROM  PNM_BehaveType "
        da_Table.GetDataset(ds_Table, sqlStr, "FU", False)
        ' All three pickers draw their lists from the same "FU" table.
        Fu1.SetDataBinding(ds_Table, "FU")
        Fu2.SetDataBinding(ds_Table, "FU")
        Fu3.SetDataBinding(ds_Table, "FU")


        Try
            ds_Table.Tables("Tmp_reportCh_Behave").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT     *  FROM  Tmp_reportCh_Behave Where IDCompany =" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_reportCh_Behave", False)
        If ds_Table.Tables("Tmp_reportCh_Behave").Rows.Count > 0 Then
            Try
                ' If reading or assigning a saved value fails, the Catch leaves this picker and
                ' the ones after it unchanged.
                Fu1.Value = ds_Table.Tables("Tmp_reportCh_Behave").Rows(0)("V1")
                Fu2.Value = ds_Table.Tables("Tmp_reportCh_Behave").Rows(0)("V2")
                Fu3.Value = ds_Table.Tables("Tmp_reportCh_Behave").Rows(0)("V3")
            Catch ex As Exception

            End Try

        End If
    End Sub
    Private Sub frmsetElnozo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFu()
    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
