''' <summary>
''' Shows the current company's rows of TAM_ConFigEvteLorBonus in a grid for editing and saves them
''' back. On load, LoadNavigation reads the company's rows, ordered by LCode, into the shared
''' dataset ds_Navigation. If there are none, it first inserts 24 default rows: codes 1 to 21 are
''' named from LoginTime.Leave and codes 22 to 24 have fixed names, all with CK set to 0. It then
''' reads the rows again and binds the grid. Button1 writes grid edits through da_Navigation, so the
''' load must run first, and Button2 closes the form.
''' </summary>
Public Class frmEvteLorBonus 'frmEvteLorBonus ตั้งค่าเงื่อนไขโบนัส ที่ไม่จ่ายโบนัส
   
    ''' <summary>
    ''' The "Navigation" table in this dataset is both the grid's data source and what Button1
    ''' writes back.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Private Sub frmEvteLorBonus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadNavigation()
    End Sub

    Sub LoadNavigation()
        ' Reloads after seeding so the grid binds to the rows just inserted; the loop exits once
        ' the query returns at least one row for this company, or after one seeding attempt.
        Dim seeded As Boolean = False
        Do
            ' Empties the dataset before each fill, so the second pass after seeding does not
            ' append duplicate rows.
            ds_Navigation.Clear()
            Reset()
            sqlStr = "SELECT  *  FROM  TAM_ConFigEvteLorBonus  Where ID_Company=" & LoginTime.ID_Company & "  order by Lcode  "
            da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
            ' The seeded flag makes the second pass bind even when every insert failed and the
            ' table is still empty.
            If ds_Navigation.Tables("Navigation").Rows.Count > 0 OrElse seeded Then
                grd_Detail.SetDataBinding(ds_Navigation, "Navigation")
                Exit Do

            Else
                ' Each row goes in its own transaction, and a failure rolls back only that row, so
                ' seeding can be partial. For i = 3, LCode 3 gets LoginTime.Leave(3) as its name,
                ' with quotes doubled so O'Neil becomes O''Neil in the SQL literal.
                For i As Integer = 1 To 21
                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " insert into  TAM_ConFigEvteLorBonus (ID_Company,LCode ,  LName ,CK)" & _
                            " Values( " & LoginTime.ID_Company & "," & i & ",'" & Replace(LoginTime.Leave(i), "'", "''") & "',0)   "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        cExecute.Rollback()
                    End Try
                    ' Runs after either Commit or Rollback, so the connection is closed for every
                    ' row.
                    cExecute.Close()
                Next


                ' Codes 22 to 24 follow the same one-row, one-transaction pattern with fixed
                ' names.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " insert into  TAM_ConFigEvteLorBonus (ID_Company,LCode ,  LName ,CK)" & _
                        " Values( " & LoginTime.ID_Company & ",22,'สาย',0)   "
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
                    cmdsqlStr = " insert into  TAM_ConFigEvteLorBonus (ID_Company,LCode ,  LName ,CK)" & _
                        " Values( " & LoginTime.ID_Company & ",23,'ออกก่อน',0)   "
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
                    cmdsqlStr = " insert into  TAM_ConFigEvteLorBonus (ID_Company,LCode ,  LName ,CK)" & _
                        " Values( " & LoginTime.ID_Company & ",24,'วันหยุด ไม่มาทำโอที',0)   "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                cExecute.Close()
                ' Set only after all 24 inserts have been tried, so the next pass binds whatever
                ' the query then returns.
                seeded = True

            End If
        Loop
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Pushes any cell still being edited into the dataset first; otherwise that pending edit
        ' would be missing from the Update.
        grd_Detail.UpdateData()
        da_Navigation.Update(ds_Navigation, "Navigation")
        ' Reached only if Update returns without throwing.
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
