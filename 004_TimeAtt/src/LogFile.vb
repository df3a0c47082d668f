''' <summary>
''' Shows rows of TAP_LogFile for the logged-in company within a chosen date range, newest first, in
''' the gexStatus grid. Loading sets the range and captions, then LoadLog fills ds_Table and binds
''' it; the show button reruns LoadLog, and the export button hands a copy of that table to an
''' export dialog.
''' </summary>
Public Class LogFile

    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Sub TorE()
        Label6.Text = TMsg.วันที่
        Button5.Text = "Show Data"
        Button2.Text = "Close"
        '--gexStatus
        gexStatus.Tables(0).Columns("Column6").Caption = "Date/Time"
        gexStatus.Tables(0).Columns("Column1").Caption = "Edit"
        gexStatus.Tables(0).Columns("Column5").Caption = "Emp.code"
        gexStatus.Tables(0).Columns("Column2").Caption = "Old Data"
        gexStatus.Tables(0).Columns("Column3").Caption = "New Data"
    End Sub

    Private Sub LogFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CalendarCombo1.Value = Now
        ' The range defaults to now through tomorrow, so entries made today fall inside the
        ' BETWEEN filter.
        CalendarCombo2.Value = Now.AddDays(1)
        Call TorE()
        Call LoadLog()

    End Sub
    Sub LoadLog()
        Try
            ' On the first load the LogFile table doesn't exist yet, so Clear throws, the error is
            ' ignored and Reset is skipped.
            ds_Table.Tables("LogFile").Clear()
            Reset()
        Catch ex As Exception

        End Try
        Try

            sqlStr = "SELECT  *  From  TAP_LogFile   where LUP between  '" & ConvertDate(CalendarCombo1.Value) & "'  and '" & ConvertDate(CalendarCombo2.Value) & "'  and  IdCompany=" & LoginTime.ID_Company & " Order by LUP desc"
            da_Table.GetDataset(ds_Table, sqlStr, "LogFile", False)
            gexStatus.SetDataBinding(ds_Table, "LogFile")

        Catch ex As Exception
            MsgBox(ex.Message)


        End Try

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Call LoadLog()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Child As New frmExportProcess()
        ' A copy is added because a DataTable can belong to only one DataSet, and adding the bound
        ' table itself would throw.
        Child.ds_.Tables.Add(ds_Table.Tables("LogFile").Copy)
        Child.gdxExport = gexStatus
        Call ckTE()
        Child.Old_DaTA_ = "Export Excel"
        Child.New_DaTA_ = Me.Name
        Child.ShowDialog()
        Child.Dispose()
        Call ckTh()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()

    End Sub
End Class
