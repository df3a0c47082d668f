' Copies recent attendance rows into a working table for every person, then sets two database
' flags. On click, it loads all persons ordered by code and calls CkPerson for each one while a
' progress bar advances. CkPerson copies any TAM_TimeDay row from the first of last month through
' today that TAM_TimeDay_tmp lacks. Both methods share one dataset and adapter, and each query
' clears and refills a table by name. The two closing updates run in separate transactions.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmCk_DBCost
    Dim ds_conFig As New DataSet
    Dim da_conFig As New Mydata(adoConn, "", "")
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Bar(2) As Long
        ' For TypeProcess 223 or 211 the per-person copy is skipped, but the two updates after the
        ' If still run.
        If LoginTime.TypeProcess = 223 Or LoginTime.TypeProcess = 211 Then
        Else
            Me.xgp1.Visible = True
            Me.xgp2.Visible = True
            Bar(0) = 0
            Bar(1) = 0
            Bar(2) = 0
            Me.XtraProgressBar1.BarValue = 0

            Try
                ' On the first click the table is not yet in the dataset, so Clear throws; the
                ' empty Catch lets the fill go ahead.
                ds_conFig.Tables("PNT_Person").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "SELECT PersonID,  PersonCode, Cmb2ID  FROM   PNT_Person " & _
                        "  order by  PersonCode  "
            da_conFig.GetDataset(ds_conFig, sqlStr, "PNT_Person", False)
            ' Bar(0) holds the person total and Bar(1) counts persons handled so far.
            Bar(0) = ds_conFig.Tables("PNT_Person").Rows.Count
            For Each tsp As DataRow In ds_conFig.Tables("PNT_Person").Rows
                Bar(1) = Bar(1) + 1
                If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
                    ' Example: 3 of 8 persons gives Int(37.5), which is 37. With no persons the
                    ' loop never runs, so Bar(0) is never a divisor.
                    Me.XtraProgressBar1.BarValue = CInt(Int((Bar(1) / Bar(0)) * 100))
                    Me.XtraProgressBar1.TextBegin = tsp("PersonCode") & "   "
                    Me.XtraProgressBar1.BarPerformStep(False)
                Else
                    Me.XtraProgressBar1.TextBegin = tsp("PersonCode") & "   "
                End If
                CkPerson(tsp("PersonID"), tsp("Cmb2ID"))
                ' Lets the form repaint and take input between persons during a long run.
                System.Windows.Forms.Application.DoEvents()
            Next
        End If
        Me.xgp1.Visible = False
        Me.xgp2.Visible = False
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "Update TAM_ConfigProgramTime set Ck_updateTAM_TimeDay_tmp=1 "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            Try
                ' The inner Try keeps a failed rollback from hiding the original error message.
                cExecute.Rollback()
            Catch
            End Try
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "Update TAM_Shift set  ShiftCase=1  Where ShiftCase is null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' A failure here is rolled back without any message to the user.
            cExecute.Rollback()

        End Try

    End Sub
    Public Sub CkPerson(ByVal id As Double, ByVal Cm As Double)
        ' Taking both year and month from AddMonths(-1) makes a January run start on 1 December of
        ' the prior year.
        Dim yr As Integer = Now.AddMonths(-1).Year
        Dim pi As New DateTime(yr, Now.AddMonths(-1).Month, 1)

        Try
            ds_conFig.Tables("TAM_TimeDay").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "SELECT   PersonID, WorkDay, No_ofShift   FROM   TAM_TimeDay " & _
                      "  Where  WorkDay  between  '" & ConvertDate(pi.Date) & "' and  '" & ConvertDate(Now.Date) & "'" & _
                      "  and  PersonID= " & id
        da_conFig.GetDataset(ds_conFig, sqlStr, "TAM_TimeDay", False)
        For Each tsp As DataRow In ds_conFig.Tables("TAM_TimeDay").Rows
            Try
                ds_conFig.Tables("TAM_TimeDay_tmp").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "SELECT   PersonID, WorkDay, No_ofShift   FROM   TAM_TimeDay_tmp " & _
                          "  Where WorkDay='" & ConvertDate(tsp("WorkDay")) & "'" & _
                          "  and   No_ofShift='" & Replace(tsp("No_ofShift").ToString(), "'", "''") & "' and    PersonID= " & id
            da_conFig.GetDataset(ds_conFig, sqlStr, "TAM_TimeDay_tmp", False)
            ' Inserting only when person, day and shift have no match means reruns add no
            ' duplicates.
            If ds_conFig.Tables("TAM_TimeDay_tmp").Rows.Count = 0 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The placeholders are positional, so the parameter calls must follow column
                    ' order: Cm goes to CM2_User and 0 goes to Doc_Cm2_Dep_Manager.
                    cmdsqlStr = "insert into  TAM_TimeDay_tmp(PersonID,WorkDay,No_ofShift,CM2_User,Doc_Cm2_Dep_Manager)  Values(?,?,?,?,?)   "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@p1", "NM", id)
                    cExecute.sqlParameter_Value("@p2", "D", tsp("WorkDay"))
                    cExecute.sqlParameter_Value("@p3", "NV", tsp("No_ofShift"))
                    cExecute.sqlParameter_Value("@p4", "NM", Cm)
                    cExecute.sqlParameter_Value("@p5", "I", 0)

                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' Each insert has its own transaction, so a failed row is rolled back and the
                    ' loop moves on.
                    cExecute.Rollback()
                End Try

            End If
        Next
    End Sub
End Class
