Imports System.Data.SqlClient
Public Class frmConfigProcessTime
    Dim ds_Table As New DataSet
    Dim ds As New DataSet
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim da_Table As New Mydata(adoConn, "", "")
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Sub GetData()
        ds_Table = New DataSet()
        ' Fetches the 50 newest settings rows for the logged-in company, ordered by ID_
        ' descending, so row 0 is the most recently saved setting.
        sqlStr = " select top 50 * from  TAM_ConFigProcessTime  Where ID_Company= " & LoginTime.ID_Company & "  order by ID_ DESC "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConFigProcessTime", False)
        gex.SetDataBinding(ds_Table, "TAM_ConFigProcessTime")
        ' The pickers are overwritten only when a row exists; with no rows they keep their current
        ' value, which is Now on first load.
        If ds_Table.Tables("TAM_ConFigProcessTime").Rows.Count > 0 Then

            ' A null or non-date value makes CDate throw, so the picker falls back to the current
            ' time.
            Try
                ccbStart.Value = CDate(ds_Table.Tables("TAM_ConFigProcessTime").Rows(0).Item("Date_LockProcess"))
            Catch ex As Exception
                ccbStart.Value = Now
            End Try
            Try
                CalendarCombo1.Value = CDate(ds_Table.Tables("TAM_ConFigProcessTime").Rows(0).Item("LockDateMonth"))
            Catch ex As Exception
                CalendarCombo1.Value = Now
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Each save inserts a new row instead of updating one, so past settings stay in the grid and
    ''' GetData picks up the newest.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " insert into TAM_ConFigProcessTime (Date_LockProcess,UserSave,ID_Company ,LockDateMonth) values(?,?,?,? ) "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            ' Values are added in the same order as the four ? placeholders, and only the date
            ' part of each picker is stored.
            cExecute.sqlParameter_Value("@P1", "D", ccbStart.Value.Date)
            ' The user name and the save time go into UserSave as one text value.
            cExecute.sqlParameter_Value("@P2", "NV", LoginTime.L_User & " " & Now())
            cExecute.sqlParameter_Value("@P3", "NM", LoginTime.ID_Company)
            cExecute.sqlParameter_Value("@P4", "D", CalendarCombo1.Value.Date)

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        MessageBox.Show("บันทึกเสร็จเรียบร้อย")
        ' Reloading puts the new row at the top of the grid and copies its dates back into the
        ' pickers.
        GetData()
    End Sub
    Private Sub AddConditionalFormatting()
        ' Rows whose P_ID equals 1 are drawn in red with strikethrough.
        Dim PIDfc As Janus.Windows.GridEX.GridEXFormatCondition = New Janus.Windows.GridEX.GridEXFormatCondition(gex.RootTable.Columns("P_ID"), Janus.Windows.GridEX.ConditionOperator.Equal, 1)
        PIDfc.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
        PIDfc.FormatStyle.ForeColor = Color.Red
        gex.RootTable.FormatConditions.Add(PIDfc)
    End Sub
    Private Sub frmConfigProcessTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Lang = "E" Then
            Me.Text = TMsg.ตั้งค่า
            gex.Tables(0).Columns(2).Caption = TMsg.ผู้บันทึก
            Button1.Text = TMsg.บันทึก : Button2.Text = TMsg.ออก
        End If
        ' These defaults are set before GetData so they remain when the company has no saved rows.
        ccbStart.Value = Now
        CalendarCombo1.Value = Now
        AddConditionalFormatting()
        GetData()
        ' With CaseLockprocessDM equal to 1 both dates are shown; otherwise the second date's grid
        ' column, picker and label are hidden, yet Button1 still saves that picker's value.
        If LoginTime.CaseLockprocessDM = 1 Then
            Me.Text = "กำหนดวันที่ห้ามประมวลผลย้อนหลัง" : Label1.Text = "รายวัน"
            gex.Tables(0).Columns(0).Caption = "รายวัน"
        Else
            gex.Tables(0).Columns(1).Visible = False
            CalendarCombo1.Visible = False
            Label4.Visible = False
        End If

    End Sub

    Private Sub gex_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gex.FormattingRow

    End Sub
End Class
