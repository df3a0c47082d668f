Imports System.IO
Public Class frmExportCaldevel
    ''' <summary>
    ''' One DataSet is shared by the whole form. The load handler fills its "SKIM_Branch" table for
    ''' the two branch pickers, and LoadData fills its "Ex" table with the per-branch totals.
    ''' </summary>
    Dim ds_Table As Data.DataSet = New Data.DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The button stays disabled while the export runs. The loop calls Application.DoEvents,
        ' which would otherwise let a second click start another export over the same file.
        Button1.Enabled = False
        Try
            LoadData()
        Finally
            Button1.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Writes a CSV with header lines and one detail line per branch, holding the summed pay for
    ''' the chosen date range. It then shows a finished message and opens the file in Notepad.
    ''' </summary>
    Public Sub LoadData()

        ' Index 0 holds the total row count and index 1 holds the rows written so far. Together
        ' they drive the percentage on the progress bar.
        Dim mBarvalue(2) As Long
        Dim mTotalProgress(2) As Double
        mBarvalue(0) = 0
        mBarvalue(1) = 0
        mBarvalue(2) = 0

        XtraProgressBar1.BarValue = 0
        ' FileMode.Create replaces any earlier export at this path.
        Dim Position As New IO.FileStream("c:\interface_pjc.csv", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        Dim Pos As New IO.StreamWriter(Position)
        Try
            Try
                ' The "Ex" table does not exist on the first run, so the empty Catch absorbs that
                ' failure. On later runs this empties the previous rows.
                ds_Table.Tables("Ex").Clear()
                FileSystem.Reset()
            Catch ex As Exception

            End Try
            Dim mWh As String
            Dim branchWh As String = ""
            ' The branch filter is added only when both pickers have text. The code doubles single
            ' quotes before placing the codes inside the SQL literal.
            If skiCmjob1.Text <> "" And skiCmjob2.Text <> "" Then
                branchWh = "  and  ( SKIM_Branch.BrachCode   BETWEEN  '" & Replace(skiCmjob1.Text, "'", "''") & "' and '" & Replace(skiCmjob2.Text, "'", "''") & "'  )  "
            End If

            ' This text begins with "and", so it extends a condition that comes earlier in the
            ' query. GROUP BY must stay last, after every filter.
            mWh = " and  ( SKIP_JobDay.workDate BETWEEN '" & ConvertDate(ccbStart.Value) & "' AND '" & ConvertDate(CalendarCombo1.Value) & "') " & branchWh & _
              "  GROUP BY SKIM_Branch.BrachCode  "
       
            sqlStr = "SELECT     SKIM_Branch.BrachCode,  " & _
                "SUM(SKIP_JobDay.OT1B + SKIP_JobDay.OT2B + SKIP_JobDay.OT3B + " & _
                "SKIP_JobDay.OT4B + SKIP_JobDay.OT5B + SKIP_JobDay.OT6B + SKIP_JobDay.workdayB   + " & _
                "SKIP_JobDay.PositionB + SKIP_JobDay.MoneyNight + SKIP_JobDay.Distance_Food) AS B " & _
                " FROM  PNT_Person AS PNT_Person INNER JOIN " & _
                " PNM_Cmb4 AS PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN " & _
                "PNM_Cmb2 AS PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID INNER JOIN " & _
                " PNM_Cmb5 AS PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID INNER JOIN " & _
                " PNM_Cmb6 AS PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID INNER JOIN " & _
                "PNM_Initial AS PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID INNER JOIN " & _
                "PNM_Cmb1 AS PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID INNER JOIN " & _
                " PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID INNER JOIN " & _
                " SKIP_JobDay AS SKIP_JobDay ON PNT_Person.PersonID = SKIP_JobDay.PersonID INNER JOIN " & _
                " PNM_Cmb3 AS PNM_Cmb3 ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID INNER JOIN " & _
                " SKIM_Branch AS SKIM_Branch ON SKIP_JobDay.job_ID = SKIM_Branch.BranchID INNER Join TAM_TimeDay AS TAM_TimeDay ON " & _
                "SKIP_JobDay.PersonID = TAM_TimeDay.PersonID AND   SKIP_JobDay.workDate = TAM_TimeDay.WorkDay " & LoginTime.L_Wh_NoResig & " " & mWh
            da_Table.GetDataset(ds_Table, sqlStr, "Ex", False)

            xgp1.Visible = True
            xgp2.Visible = True
            Pos.WriteLine("RECTYPE,SEQ,TIMECARDNO,TRANSDATE,STAFFCODE,DESC,,")
            Pos.WriteLine("RECTYPE,SEQ,LINENO,FMTCONTNO,PROJECT,CATEGORY,DETAILNUM,")
            Pos.WriteLine("RECTYPE,SEQ,LINENO,FMTCONTNO,PROJECT,CATEGORY,DETAILNUM,UNITCOST ")
            ' The month and year come from the start date, and the yyyyMMdd date comes from the
            ' end date. For a start date in March, the third field is "L03001".
            Pos.WriteLine("1,34,L" & Format(ccbStart.Value.Month, "00") & "001," & Format(CalendarCombo1.Value, "yyyyMMdd") & ",EMPLOYEE,ค่าแรงเดือน" & mToText(ccbStart.Value.Month) & " " & ccbStart.Value.Year & ", ,  , ")
            Dim DR As DataRow
            ' With zero rows the loop body never runs, so the percentage division is never
            ' reached.
            mBarvalue(0) = ds_Table.Tables("Ex").Rows.Count
            mTotalProgress(1) = 1
            For Each DR In ds_Table.Tables("Ex").Rows
                ' The line number is the sequence times 100, and the sequence is written again as
                ' its own field. For example, the second branch writes
                ' "3,34,200,<code>,C,LAB,2,<total>".
                Pos.WriteLine("3,34," & mTotalProgress(1) * 100 & "," & DR("BrachCode") & ",C,LAB," & mTotalProgress(1) & "," & Format(Val(DR("B") & ""), CkDigi)) 'ข้อมูลตามค่าตอบแทน
                mTotalProgress(1) = mTotalProgress(1) + 1
                mBarvalue(1) = mBarvalue(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' The bar value is the percentage done, cut down to a whole number. For
                    ' example, with 4 rows, the first row sets 25 and the third sets 75.
                    XtraProgressBar1.BarValue = CInt(Int((mBarvalue(1) / mBarvalue(0)) * 100))
                    XtraProgressBar1.TextBegin = "... "
                    XtraProgressBar1.BarPerformStep(False)
                End If
                Application.DoEvents()
            Next
        Finally
            ' The writer is closed before the stream under it, so buffered lines are flushed. This
            ' also runs when the query or a write fails.
            Pos.Close()
            Position.Close()
        End Try
        xgp1.Visible = False
        xgp2.Visible = False
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK)
        Process.Start("notepad.exe", "c:\interface_pjc.csv")
    End Sub

    Private Sub frmExportCaldevel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both date pickers start at today, which gives a one-day range until the user changes
        ' them.
        CalendarCombo1.Value = Now
        ccbStart.Value = Now
        Try
            ds_Table.Tables("SKIM_Branch").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        ' Each branch row pairs a display text, the code and name joined by a space, with the bare
        ' code. Both pickers are bound to this same table.
        sqlStr = "SELECT  BrachCode + ' ' + BranchName AS P_Name ,BrachCode  FROM SKIM_Branch ORDER BY BrachCode"
        da_Table.GetDataset(ds_Table, sqlStr, "SKIM_Branch", False)
        skiCmjob1.SetDataBinding(ds_Table, "SKIM_Branch")
        skiCmjob2.SetDataBinding(ds_Table, "SKIM_Branch")
    End Sub
    ''' <summary>
    ''' Turns a month number from 1 to 12 into its Thai month name. Any other value matches no case,
    ''' so the function returns Nothing.
    ''' </summary>
    Public Function mToText(ByVal D As Integer) As String
        Select Case D
            Case 1
                mToText = "มกราคม"
            Case 2
                mToText = "กุมภาพันธ์"
            Case 3
                mToText = "มีนาคม"
            Case 4
                mToText = "เมษายน"
            Case 5
                mToText = "พฤษภาคม"
            Case 6
                mToText = "มิถุนายน"
            Case 7
                mToText = "กรกฏาคม"
            Case 8
                mToText = "สิงหาคม"
            Case 9
                mToText = "กันยายน"
            Case 10
                mToText = "ตุลาคม"
            Case 11
                mToText = "พฤศจิกายน"
            Case 12
                mToText = "ธันวาคม"
        End Select
    End Function
End Class
