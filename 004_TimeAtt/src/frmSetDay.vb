' Lets the user view and maintain, per day, the TAP_ConfigMachineToProject rows for one SN within
' the current company. On load, a lookup list from a PNM_Cmb table is bound to a combo and a grid
' drop-down, and LoadData fills the grid for a date window. Button1 reveals panels for a S1 to S2
' range. Button4 inserts a row with the combo's value for each day in that range that has no row
' yet, then reloads. All controls share ds_Table, so SN must be set before the form loads.
Imports Janus.Windows.GridEX

Public Class frmSetDay
    ''' <summary>
    ''' Filters every query and insert, and is appended to the caption.
    ''' </summary>
    Public SN As String
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Private Sub frmSetDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Me.Text & "  " & SN
        ' The default window runs from 30 days back to 15 days ahead of today.
        CalendarCombo1.Value = Now.AddDays(-30)
        CalendarCombo2.Value = Now.AddDays(+15)
        Try
            ' On the first load the table is not yet in the DataSet, so the lookup gives Nothing
            ' and the ignored exception skips the clear.
            ds_Table.Tables("PNM_Cmb").Clear()
        Catch ex As Exception
        End Try
        ' LoginTime.iCm_Cost picks the table and columns, e.g. 2 reads Cmb2ID, Cmb2NameT and
        ' Cmb2Code from PNM_Cmb2, aliased to ID, P_Name and Code.
        da_Table.GetDataset(ds_Table, "select Cmb" & LoginTime.iCm_Cost & "ID as ID ,Cmb" & LoginTime.iCm_Cost & "NameT as P_Name    ,Cmb" & LoginTime.iCm_Cost & "Code as Code from PNM_Cmb" & LoginTime.iCm_Cost, "PNM_Cmb", False)

        mccS_Cm1.SetDataBinding(ds_Table, "PNM_Cmb")
        gexStatus.DropDowns(0).SetDataBinding(ds_Table, "PNM_Cmb")
        LoadData()
        S1.Value = Now
        S2.Value = Now
        ' Bound only after LoadData has created and filled the table.
        gexStatus.SetDataBinding(ds_Table, "TAP_ConfigMachineToProject")
    End Sub
    Sub LoadData()
        Try
            ds_Table.Tables("TAP_ConfigMachineToProject").Clear()
        Catch ex As Exception
        End Try
        ' BETWEEN includes both end dates. Quotes in SN are doubled so the literal stays intact.
        sqlStr = "select * from TAP_ConfigMachineToProject Where  ID_Company= " & LoginTime.ID_Company & "  and SN= '" & Replace(SN, "'", "''") & "' and  Date_    between '" & ConvertDate(CalendarCombo1.Value.Date) & "'  and '" & ConvertDate(CalendarCombo2.Value.Date) & "' Order by Date_  asc  "

        da_Table.GetDataset(ds_Table, sqlStr, "TAP_ConfigMachineToProject", False)

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        XpGradientPanel3.Visible = False : XpGradientPanel4.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        XpGradientPanel3.Visible = True : XpGradientPanel4.Visible = True
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.ข้อความ, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim D As Date = S1.Value.Date
        Dim cnn1 As New connExecute("")
        Dim cm1 As Integer = 0
        Dim errMsg As String = ""
        cnn1.Open()
        ' Both ends are included, e.g. S1 on the 1st and S2 on the 3rd checks three days. If S1 is
        ' after S2, no day is checked.
        Do Until D > S2.Value.Date
            sqlStr = "select count(*) as C  from TAP_ConfigMachineToProject Where  ID_Company= " & LoginTime.ID_Company & "  and SN= '" & Replace(SN, "'", "''") & "' and  Date_    = '" & ConvertDate(D.Date) & "'  "
            cm1 = cnn1.ExecuteScalar(sqlStr, Nothing)
            cnn1.SqlParameterClear()

            ' Days that already have a row are skipped, so running the same range again neither
            ' duplicates nor overwrites rows.
            If cm1 = 0 Then
                Try
                    cnn1.sqlStr = "insert into TAP_ConfigMachineToProject (ID_Company,Date_,SN,ID_Project)   Values(?,?,?,?)"
                    cnn1.cmdTxt()
                    cnn1.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                    cnn1.sqlParameter_Value("@p2", "D", D)
                    cnn1.sqlParameter_Value("@p3", "NV", SN)
                    cnn1.sqlParameter_Value("@p4", "NV", mccS_Cm1.Value)

                    cnn1.ExecuteNonQuery()
                Catch ex As Exception
                    ' Only the last failure message is kept, and the loop goes on with the
                    ' remaining days.
                    errMsg = ex.Message
                End Try
            End If

            D = D.AddDays(1)
        Loop

        cnn1.Close()
        If errMsg <> "" Then
            MessageBox.Show(errMsg, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' The view moves to the range just written so the new rows show.
        CalendarCombo1.Value = S1.Value.Date
        CalendarCombo2.Value = S2.Value.Date
        LoadData()
        XpGradientPanel3.Visible = False : XpGradientPanel4.Visible = False
    End Sub

    Private Sub CalendarCombo2_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalendarCombo2.CloseUp
        LoadData()
    End Sub

    Private Sub CalendarCombo1_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalendarCombo1.CloseUp
        LoadData()
    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
            ' Commits the pending grid edit into the DataSet before the adapter writes the changes
            ' back and the grid reloads.
            gexStatus.UpdateData()
            da_Table.Update(ds_Table, "TAP_ConfigMachineToProject")
            LoadData()

        End If
    End Sub

    Private Sub gexStatus_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexStatus.FormattingRow

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
