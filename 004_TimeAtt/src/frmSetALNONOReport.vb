''' <summary>
''' Edits a single settings row per company in TAP_ALNONOReport, holding M, P, O, S, V and
''' Shift_Nigh. On load, the logged-in company's row is read into table "N" of a form-level dataset
''' and shown in text boxes. The save button uses that table's row count, set at load, to choose
''' between UPDATE and INSERT. A successful save closes the form; on error the message is shown and
''' the form stays open.
''' </summary>
Public Class frmSetALNONOReport
    Dim ds_Table As New DataSet

    Dim da_Table As New Mydata(adoConn, "", "")
    Dim dr As DataRow

    Private Sub frmSetALNONOReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Clearing throws and is ignored when table "N" does not exist yet, as on the first
            ' load.
            ds_Table.Tables("N").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT  * from TAP_ALNONOReport Where IDCompany=   " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "N", False)

        If ds_Table.Tables("N").Rows.Count > 0 Then
            Try
                dr = ds_Table.Tables("N").Rows(0)
                ' Appending "" turns a DBNull into an empty string, which Val turns into 0, so a
                ' null column shows as 0; Val("12abc") gives 12.
                TM.Text = Val(dr.Item("M") & "")
                tP.Text = Val(dr.Item("P") & "")
                Too.Text = Val(dr.Item("O") & "")
                TS.Text = Val(dr.Item("s") & "")
                TV.Text = Val(dr.Item("v") & "")
                ' Shift_Nigh is kept as text and is not passed through Val.
                TShift.Text = dr.Item("Shift_Nigh") & ""
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' A company with no row found at load gets an INSERT; otherwise its existing row is
        ' updated.
        If ds_Table.Tables("N").Rows.Count > 0 Then
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "update   TAP_ALNONOReport set  Shift_Nigh=?,P=?,S=?,V=?,O=?,M=? " _
                            & " Where IDCompany=?"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' Parameters are added in the same order as the ? placeholders: Shift_Nigh, P, S,
                ' V, O, M, then IDCompany.
                cExecute.sqlParameter_Value("@p1", "NV", TShift.Text)
                cExecute.sqlParameter_Value("@p2", "I", Val(tP.Text))
                cExecute.sqlParameter_Value("@p3", "I", Val(TS.Text))
                cExecute.sqlParameter_Value("@p4", "I", Val(TV.Text))
                cExecute.sqlParameter_Value("@p5", "I", Val(Too.Text))
                cExecute.sqlParameter_Value("@p6", "I", Val(TM.Text))
                cExecute.sqlParameter_Value("@p7", "NM", LoginTime.ID_Company)

                cExecute.ExecuteNonQuery()


            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        Else
            Try
                cExecute = New connExecute("")
                cmdsqlStr = " INSERT INTO  TAP_ALNONOReport (IDCompany,Shift_Nigh,P,S,V,O,M)" _
                            & " VALUES(?,?,?,?,?,?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' Here IDCompany comes first, matching the INSERT column list.
                cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                cExecute.sqlParameter_Value("@p2", "NV", TShift.Text)
                cExecute.sqlParameter_Value("@p3", "I", Val(tP.Text))
                cExecute.sqlParameter_Value("@p4", "I", Val(TS.Text))
                cExecute.sqlParameter_Value("@p5", "I", Val(TV.Text))
                cExecute.sqlParameter_Value("@p6", "I", Val(Too.Text))
                cExecute.sqlParameter_Value("@p7", "I", Val(TM.Text))
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End If

        ' Reached after either branch, only when the save succeeded.
        Me.Close()


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Closes without saving any edits.
        Me.Close()
    End Sub
End Class
