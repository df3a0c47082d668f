' Shows the timesheet overtime rows for a chosen month, period and year in a grid, and opens a
' payroll-sending dialog for that selection. On load it fills the month list, loads rows through
' LoadData, adds hour:minute columns, captions and binds the grid, then fills the period list from
' the company's time data. LoadData refills the shared "DataLoad" table whenever the month or
' period changes.
Imports Janus.Windows.GridEX
Public Class frmSendOT
    Dim LoadTableMaster As New ConnLoadTableMaster

    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Private Sub frmSendOT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        ccmYear.Value = Now

        ' The period list is still empty here, so this first load filters on whatever text the
        ' period box already holds.
        LoadData()

        ' These columns can only be added once LoadData has created DataLoad with its OT columns.
        ' Each one joins hours, ':' and minutes, so 2 and 30 give "2:30".
        With ds_Table.Tables("DataLoad")
            .Columns.Add(New DataColumn("S_NOT1", GetType(String)))
            .Columns("S_NOT1").Expression = "OT1N_H+ ':'+ OT1N_M"

            .Columns.Add(New DataColumn("S_NOT2", GetType(String)))
            .Columns("S_NOT2").Expression = "OT2N_H+ ':'+ OT2N_M"

            .Columns.Add(New DataColumn("S_NOT3", GetType(String)))
            .Columns("S_NOT3").Expression = "OT3N_H+ ':'+ OT3N_M"

            .Columns.Add(New DataColumn("S_NOT4", GetType(String)))
            .Columns("S_NOT4").Expression = "OT4N_H+ ':'+ OT4N_M"

            .Columns.Add(New DataColumn("S_NOT5", GetType(String)))
            .Columns("S_NOT5").Expression = "OT5N_H+ ':'+ OT5N_M"

        End With

        gexTime.RootTable.Columns("S_NOT1").Caption = TMsg.โอที + LoginTime.OT1
        gexTime.RootTable.Columns("S_NOT2").Caption = TMsg.โอที + LoginTime.OT2
        gexTime.RootTable.Columns("S_NOT3").Caption = TMsg.โอที + LoginTime.OT3
        gexTime.RootTable.Columns("S_NOT4").Caption = TMsg.โอที + LoginTime.OT4
        gexTime.RootTable.Columns("S_NOT5").Caption = TMsg.โอที + LoginTime.OT5

        gexTime.RootTable.Columns("OT1N_B").Caption = TMsg.โอที + LoginTime.OT1 + "(บาท)"
        gexTime.RootTable.Columns("OT2N_B").Caption = TMsg.โอที + LoginTime.OT2 + "(บาท)"
        gexTime.RootTable.Columns("OT3N_B").Caption = TMsg.โอที + LoginTime.OT3 + "(บาท)"
        gexTime.RootTable.Columns("OT4N_B").Caption = TMsg.โอที + LoginTime.OT4 + "(บาท)"
        gexTime.RootTable.Columns("OT5N_B").Caption = TMsg.โอที + LoginTime.OT5 + "(บาท)"
        ' Binding comes after the computed columns are added, so the grid columns captioned above
        ' have data behind them.
        gexTime.SetDataBinding(ds_Table, "DataLoad")

        Try
            ' Clear is wrapped in Try because TAM_SETPayMent does not exist the first time.
            ds_Table.Tables("TAM_SETPayMent").Rows.Clear()
        Catch ex As Exception
        End Try

        sqlStr = " SELECT DISTINCT TAP_DataTime.Period_Spical as P FROM  TAP_DataTime INNER JOIN " & _
          " PNT_Person ON TAP_DataTime.PersonID = PNT_Person.PersonID " & _
          " Where   CompanyID = " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETPayMent", False)
        If ds_Table.Tables("TAM_SETPayMent").Rows.Count > 0 Then
            For Each r As DataRow In ds_Table.Tables("TAM_SETPayMent").Rows
                ' Appending "" turns DBNull into an empty string, so null and blank periods are
                ' both skipped.
                If r("P") & "" <> "" Then
                    ccmPeriod.Items.Add(r("P") & "")
                End If
            Next
        End If
    End Sub
    Sub LoadData()
        Try
            ' Only rows are cleared, so the computed columns added in Load survive each reload.
            ' The Try covers the first call, before DataLoad exists.
            ds_Table.Tables("DataLoad").Rows.Clear()
        Catch ex As Exception
        End Try

        ' The period text has its quotes doubled before it is embedded. The year is compared as a
        ' number, and rows are ordered by person code.
        sqlStr = LoginTime.sqlPersonName & _
        ",PNT_Person.PersonCode ,TAP_TimeSheet.* " & LoginTime.sqlForm & _
         " INNER JOIN    TAP_TimeSheet ON  PNT_Person.PersonID = TAP_TimeSheet.PersonID  " & _
         LoginTime.L_Wh & " and TAP_TimeSheet.TSMonth='" & mccMonth.Value & "' and TAP_TimeSheet.TSPeriod='" & Replace(ccmPeriod.Text, "'", "''") & "'  and TAP_TimeSheet.TSYear='" & ccmYear.Value.Year & "'   order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "DataLoad", False)

    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        LoadData()
    End Sub

    Private Sub ccmPeriod_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedValueChanged
        LoadData()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Using f As New FrmSenTopayroll
            ' Exit Sub inside Using still disposes the dialog.
            If mccMonth.Text = "" Then Exit Sub
            If ccmPeriod.Text = "" Then Exit Sub

            ' The year is passed as the picker's date value, while the month and period are passed
            ' as display text.
            f.Y_ = ccmYear.Value
            f.M_ = mccMonth.Text
            f.P_ = ccmPeriod.Text

            f.GroupBox2.Visible = True
            f.gexIncom.Visible = False
            f.gexDec.Visible = False
            f.Button2.Visible = False
            f.Case_ = 100
            f.ShowDialog()
        End Using
    End Sub
End Class
