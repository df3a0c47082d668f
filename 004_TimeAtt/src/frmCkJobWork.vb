' Lists the jobs or branch work entries of the person in PersonID whose dates fall between the
' ccb1 and ccb2 pickers, in the gexMach grid. Closing either date picker and changing either radio
' button all call loadData. loadData picks one of two queries by RadioButton1, refills the
' "DataLoad" table of ds_Table and rebinds the grid to it. CkShow is True only between the form's
' Load and FormClosed events.
Imports Microsoft.Office.Interop
Public Class frmCkJobWork
    Public PersonID As Double
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Public CkShow As Boolean = False
    Sub loadData()
        ' Nothing is reloaded unless LoginTime.TypeProcess equals EmName_VB.P102_Velranex, so the
        ' grid keeps its old rows.
        If LoginTime.TypeProcess <> EmName_VB.P102_Velranex Then Exit Sub

        ' Rows are cleared so a refill does not add to the previous results; on the first call
        ' "DataLoad" does not exist yet, and the exception this raises is swallowed.
        Try
            ds_Table.Tables("DataLoad").Rows.Clear()
        Catch ex As Exception

        End Try


        If RadioButton1.Checked = True Then
            ' DISTINCT collapses the repeats that the join to SKIP_Job_Work gives when a job has
            ' several work rows. The person matches as car-out driver, car-in driver or worker,
            ' and both range ends are inclusive.
            sqlStr = " SELECT  DISTINCT   SKIP_Job.DateStart, SKIP_Job.DateEnd, SKIM_Branch.BranchName, SKIM_Branch.BrachCode, SKIP_Job.TimeStart,SKIP_Job.TimeEnd " _
                    & " FROM SKIP_Job_Work INNER JOIN   SKIP_Job ON SKIP_Job_Work.JobID = SKIP_Job.JobID INNER JOIN SKIM_Branch ON  SKIP_Job.BranchID =  SKIM_Branch.BranchID " _
                    & " Where (SKIP_Job.PersonID_CarOut=" & Val(PersonID) & "  or SKIP_Job.PersonID_CarIn =" & Val(PersonID) & "  or   SKIP_Job_Work.PersonID =" & Val(PersonID) & ")" _
                    & " and SKIP_Job.DateStart  Between  '" & ConvertDate(ccb1.Value) & "' and '" & ConvertDate(ccb2.Value) & "'"

        Else
            ' Columns are aliased to the first query's names so the grid binds the same fields in
            ' either mode; the single Date_ fills both DateStart and DateEnd.
            sqlStr = " SELECT  SKIM_Branch.BranchName, SKIM_Branch.BrachCode , SKIP_Job_ByEmp.Date_  as DateStart, SKIP_Job_ByEmp.Date_  as DateEnd, SKIP_Job_ByEmp.Time_Start as TimeStart, " _
          & " SKIP_Job_ByEmp.Memo, SKIP_Job_ByEmp.Time_End as TimeEnd " _
          & " FROM    SKIM_Branch INNER JOIN  SKIP_Job_ByEmp ON SKIM_Branch.BranchID = SKIP_Job_ByEmp.BranchID   " _
          & " Where  SKIP_Job_ByEmp.PersonID=" & Val(PersonID) & "  and  SKIP_Job_ByEmp.Date_  Between  '" & ConvertDate(ccb1.Value) & "' and '" & ConvertDate(ccb2.Value) & "'"
        End If

        da_Table.GetDataset(ds_Table, sqlStr, "DataLoad", False)
        gexMach.SetDataBinding(ds_Table, "DataLoad")
    End Sub

    Private Sub ccb2_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccb2.CloseUp
        loadData()
    End Sub

    Private Sub ccb1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccb1.CloseUp
        loadData()
    End Sub

    Private Sub frmCkJobWork_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CkShow = False
    End Sub

    Private Sub frmCkJobWork_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both pickers start at today, so the first range covers one day.
        ccb1.Value = Now
        ccb2.Value = Now
        CkShow = True
    End Sub

    Private Sub ccb2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccb2.Click

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        loadData()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        loadData()
    End Sub

    Private Sub gexMach_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexMach.FormattingRow

    End Sub
End Class
