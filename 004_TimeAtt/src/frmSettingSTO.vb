''' <summary>
''' Maintains per-company export settings in TAM_ConFigExportSTO, grouped by Type 'A' and 'D' and
''' numbered by No. On load, Add makes sure the table and its ckSum column exist and seeds numbers 1
''' to 20 for both types. The 'A' rows are then loaded into "Incom" bound to gIn, and the 'D' rows
''' into "Dec" bound to gDe, both ordered by No. The save button writes both grids back through the
''' adapters that filled them, and the close button discards unsaved edits.
''' </summary>
Public Class frmSettingSTO
    ''' <summary>
    ''' One DataSet holds "Incom", "Dec" and the scratch table "ck" used by Add.
    ''' </summary>
    Dim ds_Table As DataSet = New DataSet
    ''' <summary>
    ''' da_Table serves only the "ck" lookups. The separate In and De adapters let each Update write
    ''' through the same query that filled its table.
    ''' </summary>
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim da_TableIn As Mydata = New Mydata(adoConn, "", "")
    Dim da_TableDe As Mydata = New Mydata(adoConn, "", "")

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    Private Sub frmSettingSTO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Add()
        Try
            ' On the first load "Incom" does not exist yet, and the resulting exception is
            ' deliberately swallowed.
            ds_Table.Tables("Incom").Rows.Clear()

        Catch ex As Exception

        End Try

        sqlStr = " SELECT  *  FROM   TAM_ConFigExportSTO   " & _
                       " Where  ID_Company = " & LoginTime.ID_Company & _
                      " AND  Type ='A'   order by No"

        da_TableIn.GetDataset(ds_Table, sqlStr, "Incom", False)
        gIn.SetDataBinding(ds_Table, "Incom")


        Try
            ' Same as above for "Dec": the catch covers the case where the table has not been
            ' created yet.
            ds_Table.Tables("Dec").Rows.Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT  *  FROM   TAM_ConFigExportSTO   " & _
                       " Where  ID_Company = " & LoginTime.ID_Company & _
                      " AND  Type ='D'   order by No"
        da_TableDe.GetDataset(ds_Table, sqlStr, "Dec", False)
        gDe.SetDataBinding(ds_Table, "Dec")


    End Sub
    ''' <summary>
    ''' Can be run repeatedly. CREATE TABLE fails once the table exists, and ALTER fails once ckSum
    ''' exists; both failures are rolled back and ignored, so execution always reaches the seeding
    ''' loop. The key is ID_Company, No and Type together.
    ''' </summary>
    Sub Add()
        cExecute = New connExecute("")
        Try
            cExecute.BeginTransaction()

            cmdsqlStr = "CREATE TABLE  [TAM_ConFigExportSTO](" & _
                        "[ID_Company] [int] NOT NULL," & _
                        "[No] [int] NOT NULL," & _
                         "[Type] [nvarchar](1) NOT NULL," & _
                        "[Name_] [nvarchar](250) NULL," & _
                          "[Code_] [nvarchar](250) NULL," & _
                        " CONSTRAINT [PK_TAM_ConFigExportSTO_1] PRIMARY KEY CLUSTERED " & _
                        "(" & _
                               "[ID_Company] ASC," & _
                               "[No] ASC," & _
                               "[Type] ASC" & _
                        ")" & _
                        "  ) ON [PRIMARY] "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            cmdsqlStr = "ALTER TABLE  TAM_ConFigExportSTO  " & _
                        " Add ckSum  bit   null"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' For each No from 1 to 20, any missing 'A' or 'D' row is inserted with only its key
        ' columns filled, leaving Name_, Code_ and ckSum null. For example, a company that already
        ' has 'A' rows 1 to 5 gets 'A' rows 6 to 20 inserted.
        For i As Integer = 1 To 20
            Try
                ' "ck" is cleared before each lookup, so Rows.Count reflects only the current Type
                ' and No.
                ds_Table.Tables("ck").Rows.Clear()

            Catch ex As Exception

            End Try

            sqlStr = " SELECT  *  FROM   TAM_ConFigExportSTO   " & _
                           " Where  ID_Company = " & LoginTime.ID_Company & _
                          " AND  Type ='A'  " & _
                          " and  No= " & i
            da_Table.GetDataset(ds_Table, sqlStr, "ck", False)

            If ds_Table.Tables("ck").Rows.Count = 0 Then
                cExecute = New connExecute("")
                Try
                    cExecute.BeginTransaction()
                    ' A failed insert is rolled back and ignored, and the loop goes on to the next
                    ' number.
                    cmdsqlStr = "insert into TAM_ConFigExportSTO (ID_Company,Type,No ) values(" & LoginTime.ID_Company & ",'A'," & i & ")  "

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()

                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            End If


            Try
                ds_Table.Tables("ck").Rows.Clear()

            Catch ex As Exception

            End Try

            sqlStr = " SELECT  *  FROM   TAM_ConFigExportSTO   " & _
                           " Where  ID_Company = " & LoginTime.ID_Company & _
                          " AND  Type ='D'  " & _
                          " and  No= " & i
            da_Table.GetDataset(ds_Table, sqlStr, "ck", False)

            If ds_Table.Tables("ck").Rows.Count = 0 Then
                cExecute = New connExecute("")
                Try
                    cExecute.BeginTransaction()
                    cmdsqlStr = "insert into TAM_ConFigExportSTO (ID_Company,Type,No ) values(" & LoginTime.ID_Company & ",'D'," & i & ")  "

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()

                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            End If
        Next

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' UpdateData pushes edits still pending in each grid into ds_Table, so the adapters'
        ' Update calls include them.
        gIn.UpdateData()
        gDe.UpdateData()
        da_TableIn.Update(ds_Table, "Incom")
        da_TableDe.Update(ds_Table, "Dec")
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.คำเตือน, MessageBoxButtons.OK)
    End Sub
End Class
