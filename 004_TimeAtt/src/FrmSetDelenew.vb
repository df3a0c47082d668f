''' <summary>
''' Shows nine numeric columns from the TAM_Shift row that matches the caller-supplied shift code
''' and the logged-in company, and writes them back when the user saves. The caller must set Shifr_
''' before the form loads, because both the load query and the update filter on it. Loading fills
''' the nine text boxes from the first returned row. Saving turns each box into a Double and sends
''' the values as positional parameters. The remaining button closes the form.
''' </summary>
Public Class FrmSetDelenew
    ''' <summary>
    ''' Shift code set by the caller; single quotes are doubled before it is put into both WHERE
    ''' clauses.
    ''' </summary>
    Public Shifr_ As String
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")


    Private Sub FrmSetDelenew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On first load the "Shift" table does not exist yet, so Clear throws and the error is
        ' ignored; on later loads it empties the old rows.
        Try
            ds_Table.Tables("Shift").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT   LateDelinew1 , " & _
        " LateDelinew2 , " & _
        " LateDelinew3 , " & _
        " LateDelinewBD1 , " & _
        " LateDelinewBD2 , " & _
        " LateDelinewBD3 , " & _
           " LateDelinewBM1 , LateDelinewBM2, " & _
        "  LateDelinewBM3 " & _
        "     FROM       TAM_Shift  " & _
           "   Where   Shift_Code ='" & Replace(Shifr_, "'", "''") & "' " & _
        "     and     ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "Shift", False)
        ' When no row matches, the text boxes keep whatever text they already had.
        If ds_Table.Tables("Shift").Rows.Count > 0 Then
            ' Appending "" turns a DBNull column into an empty string rather than failing.
            L1.Text = ds_Table.Tables("Shift").Rows(0).Item("LateDelinew1") & ""
            L2.Text = ds_Table.Tables("Shift").Rows(0).Item("LateDelinew2") & ""
            L3.Text = ds_Table.Tables("Shift").Rows(0).Item("LateDelinew3") & ""

            D1.Text = ds_Table.Tables("Shift").Rows(0).Item("LateDelinewBD1") & ""
            D2.Text = ds_Table.Tables("Shift").Rows(0).Item("LateDelinewBD2") & ""
            D3.Text = ds_Table.Tables("Shift").Rows(0).Item("LateDelinewBD3") & ""
            M1.Text = ds_Table.Tables("Shift").Rows(0).Item("LateDelinewBM1") & ""
            M2.Text = ds_Table.Tables("Shift").Rows(0).Item("LateDelinewBM2") & ""
            M3.Text = ds_Table.Tables("Shift").Rows(0).Item("LateDelinewBM3") & ""

        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        cExecute = New connExecute("")
        ' The placeholders are positional, so the parameters below must be added in this column
        ' order.
        cmdsqlStr = " Update  TAM_Shift   Set     LateDelinew1=? , " & _
                            " LateDelinew2=? , " & _
                            " LateDelinew3=? , " & _
                           " LateDelinewBD1 =?, " & _
                            " LateDelinewBD2=? , " & _
                            " LateDelinewBD3=? , " & _
                            " LateDelinewBM1=? ," & _
                            " LateDelinewBM2=?, " & _
                            "  LateDelinewBM3=?" & _
                            "  Where   Shift_Code ='" & Replace(Shifr_, "'", "''") & "' " & _
                            "     and     ID_Company=" & LoginTime.ID_Company
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        Dim p1, p2, p3, p4, p5, p6, p7, p8, p9 As Double
        ' Val reads only the leading number, so "12abc" gives 12 and an empty box gives 0, which
        ' is then saved.
        p1 = Val(L1.Text.Trim & "")
        p2 = Val(L2.Text.Trim & "")
        p3 = Val(L3.Text.Trim & "")
        p4 = Val(D1.Text.Trim & "")
        p5 = Val(D2.Text.Trim & "")
        p6 = Val(D3.Text.Trim & "")
        p7 = Val(M1.Text.Trim & "")
        p8 = Val(M2.Text.Trim & "")
        p9 = Val(M3.Text.Trim & "")
        ' The nine parameters are added in the same order as the SET columns they fill.
        cExecute.sqlParameter_Value("@p1", "F", p1)
        cExecute.sqlParameter_Value("@p2", "F", p2)
        cExecute.sqlParameter_Value("@p3", "F", p3)
        cExecute.sqlParameter_Value("@p4", "F", p4)
        cExecute.sqlParameter_Value("@p5", "F", p5)
        cExecute.sqlParameter_Value("@p6", "F", p6)
        cExecute.sqlParameter_Value("@p7", "F", p7)
        cExecute.sqlParameter_Value("@p8", "F", p8)
        cExecute.sqlParameter_Value("@p9", "F", p9)
        ' Nothing is shown after the update and the form stays open.
        cExecute.ExecuteNonQuery()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closes without saving any edits.
        Me.Close()
    End Sub
End Class
