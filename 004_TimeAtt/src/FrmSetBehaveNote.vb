''' <summary>
''' Lets the user edit PNM_BehaveNote rows in the gexPerson grid. On load it tries to add a nullable
''' bit column RoyalCk inside a transaction, then fills ds_Table and binds it to the grid. Button2
''' writes the edited rows back and closes the form.
''' </summary>
Public Class FrmSetBehaveNote

    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")

    Public Sub LoadLang()

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Saves through the same da_Table and ds_Table that Load filled, so Load must run before
        ' this.
        da_Table.Update(ds_Table, "PNM_BehaveNote")


        Me.Close()
    End Sub

    Private Sub FrmSetBeh_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE PNM_BehaveNote  Add  RoyalCk   bit  Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Any failure of the ALTER is rolled back and swallowed, so the form still loads its
            ' data.
            cExecute.Rollback()
        End Try


        LoadLang()

        sqlStr = "select * from PNM_BehaveNote"
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_BehaveNote", False)
        gexPerson.SetDataBinding(ds_Table, "PNM_BehaveNote")


    End Sub


End Class
