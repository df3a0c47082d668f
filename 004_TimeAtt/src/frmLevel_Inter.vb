' Sets up per-company values Incom_1 to Incom_3 for each PNM_Level row and saves the edits back to
' TAM_ConFigGarvoRia. On load, LoadConfig fills txtPathFile from a text file. LoadData then
' inserts a config row for each level that has none for the logged-in company, and binds the
' joined rows to the grid. Saving writes only the edited rows in one transaction and logs each
' change. It then writes the path file and calls LoadData again.
Imports Janus.Windows.GridEX

Public Class frmLevel_Inter

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Kept for the life of the form and holds the "tmp" and "TAM_ConFigGarvoRia" tables, so each
    ''' reload clears them before refilling.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Sub LoadData()
        Dim dr As DataRow
        Try
            ' On the first load the table does not exist yet, so Clear throws and the error is
            ' ignored.
            ds_Table.Tables("tmp").Clear()
        Catch ex As Exception

        End Try
        ' Finds levels with no config row for the current company yet.
        sqlStr = " SELECT       *  FROM    PNM_Level  WHERE  (LevelID NOT IN    (SELECT  LevelID FROM  TAM_ConFigGarvoRia   Where ID_Company =" & LoginTime.ID_Company & "   ))  "
        da_Table.GetDataset(ds_Table, sqlStr, "tmp", False)
        Try
            cExecute = New connExecute("")
            ' All inserts share one transaction, so a failure rolls back every insert from this
            ' pass and the grid shows only the rows that already existed.
            cExecute.BeginTransaction()

            For Each dr In ds_Table.Tables("tmp").Rows
                cmdsqlStr = "insert into  [TAM_ConFigGarvoRia]( [ID_Company] ,[LevelID] ) values(" & LoginTime.ID_Company & "," & dr("LevelID") & ") "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
            Next
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.คำเตือน)
        End Try
        Try
            ds_Table.Tables("TAM_ConFigGarvoRia").Clear()
        Catch ex As Exception
        End Try

        ' tmp1 to tmp3 are copies of Incom_1 to Incom_3 as loaded, and saving compares against
        ' them to find edited rows.
        sqlStr = " SELECT        PNM_Level.LevelCode, PNM_Level.LevelT, TAM_ConFigGarvoRia.*  , TAM_ConFigGarvoRia.Incom_1 AS tmp1,  TAM_ConFigGarvoRia.Incom_2 AS tmp2, dbo.TAM_ConFigGarvoRia.Incom_3 AS tmp3  FROM  TAM_ConFigGarvoRia INNER JOIN    PNM_Level ON TAM_ConFigGarvoRia.LevelID = PNM_Level.LevelID   Where ID_Company =" & LoginTime.ID_Company

        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConFigGarvoRia", False)


        grd_Detail.SetDataBinding(ds_Table, "TAM_ConFigGarvoRia")
    End Sub

    Private Sub frmLevel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadConfig()
        LoadData()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show("คุณต้องการที่จะบันทึกการตั้งค่าใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim dr As DataRow
        grd_Detail.UpdateData()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            For Each dr In ds_Table.Tables("TAM_ConFigGarvoRia").Rows
                ' Val of the value joined with "" turns null or blank into 0. For example, tmp1
                ' null and Incom_1 0 count as unchanged.
                If Val(dr("Incom_1") & "") <> Val(dr("tmp1") & "") Or Val(dr("Incom_2") & "") <> Val(dr("tmp2") & "") Or Val(dr("Incom_3") & "") <> Val(dr("tmp3") & "") Then
                    cmdsqlStr = " update [TAM_ConFigGarvoRia] set  Incom_1=" & Val(dr("Incom_1") & "") & ",Incom_2=" & Val(dr("Incom_2") & "") & " ,Incom_3=" & Val(dr("Incom_3") & "") & "   Where ID_= " & dr("ID_")
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    ' Old and new values are joined with slashes for the log, for example
                    ' "100/50/0".
                    Old_DaTA = Val(dr("tmp1") & "") & "/" & Val(dr("tmp2") & "") & "/" & Val(dr("tmp3") & "")
                    New_DaTA = Val(dr("Incom_1") & "") & "/" & Val(dr("Incom_2") & "") & "/" & Val(dr("Incom_3") & "")
                    ModulLogFile.UpdateLogfile("ตั้งค่าเบี้ยเลี้ยง", Old_DaTA, New_DaTA, dr("LevelT") & "")
                End If
            Next

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.คำเตือน)
            ' Leaving here skips the path file and the reload, so the grid keeps the unsaved
            ' edits.
            Exit Sub
        End Try
        SaveFile()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.คำเตือน)
        ' Reloading refreshes tmp1 to tmp3, so the next save compares against the values just
        ' written.
        LoadData()
    End Sub
    Sub SaveFile()
        Try
            If IO.File.Exists(Application.StartupPath & "\TmpFileTime\ConfigGarvoRiaincom.txt") Then
                IO.File.Delete(Application.StartupPath & "\TmpFileTime\ConfigGarvoRiaincom.txt")
            End If
        Catch ex As Exception

        End Try
        ' Create truncates or makes the file. If the TmpFileTime folder is absent, the exception
        ' leaves SaveFile uncaught.
        Dim FS As New IO.FileStream(Application.StartupPath & "\TmpFileTime\ConfigGarvoRiaincom.txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        Dim SW As New IO.StreamWriter(FS)
        SW.WriteLine(txtPathFile.Text & "")
        SW.Close()
        FS.Close()
    End Sub
    Sub LoadConfig()
        Try
            ' Only the first line is read. If the file is missing, txtPathFile keeps its designer
            ' value.
            Dim FS As New IO.FileStream(Application.StartupPath & "\TmpFileTime\ConfigGarvoRiaincom.txt", IO.FileMode.Open, IO.FileAccess.Read)
            Dim SW As New IO.StreamReader(FS)
            txtPathFile.Text = SW.ReadLine()
            SW.Close()
            FS.Close()
        Catch ex As Exception

        End Try
    End Sub
End Class
