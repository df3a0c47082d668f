''' <summary>
''' Shows in a grid one person's TAM_TimeDay rows between two dates, joined with any matching
''' TAP_WorkPigeon rows and their PNM_Cmb4 names. The caller sets tmpID, Ts and TE before the form
''' loads, because the Load handler runs LoadData with them.
''' </summary>
Public Class frmCk_Time
    Private ds_Navigation As New DataSet
    Private da_Navigation As New Mydata(adoConn, "", "")
    Private LoadTableMaster As New ConnLoadTableMaster()

    Private ds_Table As New DataSet
    Private da_Table As New Mydata(adoConn, "", "")
    Private ds_DataLoad As New DataSet
    Private da_DataLoad As New Mydata(adoConn, "", "")
    Private ds_TmpTime As New DataSet
    Public tmpID As String
    Public Ts, TE As Date
    Private Sub frmCkDataProcessDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Public Sub LoadData()
        Try
            ' On the first call the table does not exist yet, so the error is swallowed; later
            ' calls empty it so old rows do not stay.
            ds_DataLoad.Tables("DataLoad").Clear()
        Catch ex As Exception

        End Try

        ' The right outer joins keep every day row in range even with no work row, leaving nulls.
        ' Val turns "12a" into 12.
        sqlStr = "SELECT TAM_TimeDay.WorkDay, PNM_Cmb4.Cmb4NameT, TAP_WorkPigeon.Work_TimeS, TAP_WorkPigeon.Work_TimeE, " & _
        "TAP_WorkPigeon.S1 " & _
        "FROM   PNM_Cmb4 RIGHT OUTER JOIN " & _
        " TAP_WorkPigeon ON PNM_Cmb4.Cmb4ID = TAP_WorkPigeon.TAM_GroupProduct1ID RIGHT OUTER JOIN " & _
        " TAM_TimeDay ON TAP_WorkPigeon.PersonID = TAM_TimeDay.PersonID AND TAP_WorkPigeon.work_Date = TAM_TimeDay.WorkDay" &
        " Where  TAM_TimeDay.PersonID=" & Val(tmpID) & "  and TAM_TimeDay.WorkDay between '" & ConvertDate(Ts.Date) & "' and '" & ConvertDate(TE.Date) & "' " & _
        "  order by TAM_TimeDay.WorkDay, TAP_WorkPigeon.Work_TimeS "

        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
        gexTime.SetDataBinding(ds_DataLoad, "DataLoad")

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

End Class
