''' <summary>
''' Lets the user view and edit the settings row of tmpConfigReportOTsiamI: twenty T text columns
''' shown in boxes t1–t20 and twenty L columns shown in s1–s20. On load the table is read into the
''' "Navigation" table of ds_Table. If it has no rows, a seed row is inserted and the read is
''' repeated, so Rows(0) exists before the boxes are filled. Saving writes all forty boxes back in
''' one UPDATE with no WHERE clause, so every row in the table receives the same values.
''' </summary>
Public Class frmSetReport
    ''' <summary>
    ''' Kept for the form's life; LoadNavigation clears it before each fill so a reload does not
    ''' append to rows from an earlier read.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Doubles each single quote, so text like O'Neil becomes O''Neil and stays inside the quoted
    ''' SQL literal that Button10_Click builds.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        cExecute = New connExecute("")
        ' Built in the same column order, T1 to T20 then L1 to L20, that the Load handler reads;
        ' the L values also go in as quoted text, whatever the boxes hold.
        cmdsqlStr = " Update tmpConfigReportOTsiamI set T1='" & SqlText(t1.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T2='" & SqlText(t2.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T3='" & SqlText(t3.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T4='" & SqlText(t4.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T5='" & SqlText(t5.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T6='" & SqlText(t6.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T7='" & SqlText(t7.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T8='" & SqlText(t8.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T9='" & SqlText(t9.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T10='" & SqlText(t10.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T11='" & SqlText(t11.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T12='" & SqlText(t12.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T13='" & SqlText(t13.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T14='" & SqlText(t14.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T15='" & SqlText(t15.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T16='" & SqlText(t16.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T17='" & SqlText(t17.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T18='" & SqlText(t18.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T19='" & SqlText(t19.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",T20='" & SqlText(t20.Text) & "'"

        cmdsqlStr = cmdsqlStr & ",L1='" & SqlText(s1.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L2='" & SqlText(s2.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L3='" & SqlText(s3.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L4='" & SqlText(s4.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L5='" & SqlText(s5.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L6='" & SqlText(s6.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L7='" & SqlText(s7.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L8='" & SqlText(s8.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L9='" & SqlText(s9.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L10='" & SqlText(s10.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L11='" & SqlText(s11.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L12='" & SqlText(s12.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L13='" & SqlText(s13.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L14='" & SqlText(s14.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L15='" & SqlText(s15.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L16='" & SqlText(s16.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L17='" & SqlText(s17.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L18='" & SqlText(s18.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L19='" & SqlText(s19.Text) & "'"
        cmdsqlStr = cmdsqlStr & ",L20='" & SqlText(s20.Text) & "'"

        ' The statement runs only after all forty assignments are appended; the message below
        ' shows once ExecuteNonQuery returns.
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()

        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย)

    End Sub
    ''' <summary>
    ''' Seeds the table with one row whose T1 is '0 Hrs'; the other columns are left to the table's
    ''' defaults.
    ''' </summary>
    Sub Add_CutTimeData()

        cExecute = New connExecute("")
        cmdsqlStr = " INSERT INTO tmpConfigReportOTsiamI(T1) VALUES('0 Hrs')"

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()

    End Sub
    Private Sub frmSetReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadNavigation()
        ' Runs at most one insert; if the second read still returns no rows, Rows(0) below raises
        ' an exception.
        If ds_Table.Tables("Navigation").Rows.Count <= 0 Then
            Add_CutTimeData()
            LoadNavigation()
        End If
        Dim Mrow As DataRow

        Mrow = ds_Table.Tables("Navigation").Rows(0)
        ' Appending "" turns a DBNull column into an empty string, so the assignment to Text does
        ' not fail.
        t1.Text = Mrow("T1") & ""
        t2.Text = Mrow("T2") & ""
        t3.Text = Mrow("T3") & ""
        t4.Text = Mrow("T4") & ""
        t5.Text = Mrow("T5") & ""
        t6.Text = Mrow("T6") & ""
        t7.Text = Mrow("T7") & ""
        t8.Text = Mrow("T8") & ""
        t9.Text = Mrow("T9") & ""
        t10.Text = Mrow("T10") & ""
        t11.Text = Mrow("T11") & ""
        t12.Text = Mrow("T12") & ""
        t13.Text = Mrow("T13") & ""
        t14.Text = Mrow("T14") & ""
        t15.Text = Mrow("T15") & ""
        t16.Text = Mrow("T16") & ""
        t17.Text = Mrow("T17") & ""
        t18.Text = Mrow("T18") & ""
        t19.Text = Mrow("T19") & ""
        t20.Text = Mrow("T20") & ""


        ' Val reads the leading number of the text, so an empty or null L column shows 0 and
        ' "7.5x" shows 7.5.
        s1.Text = Val(Mrow("L1") & "")
        s2.Text = Val(Mrow("L2") & "")
        s3.Text = Val(Mrow("L3") & "")
        s4.Text = Val(Mrow("L4") & "")
        s5.Text = Val(Mrow("L5") & "")
        s6.Text = Val(Mrow("L6") & "")
        s7.Text = Val(Mrow("L7") & "")
        s8.Text = Val(Mrow("L8") & "")
        s9.Text = Val(Mrow("L9") & "")
        s10.Text = Val(Mrow("L10") & "")
        s11.Text = Val(Mrow("L11") & "")
        s12.Text = Val(Mrow("L12") & "")
        s13.Text = Val(Mrow("L13") & "")
        s14.Text = Val(Mrow("L14") & "")
        s15.Text = Val(Mrow("L15") & "")
        s16.Text = Val(Mrow("L16") & "")
        s17.Text = Val(Mrow("L17") & "")
        s18.Text = Val(Mrow("L18") & "")
        s19.Text = Val(Mrow("L19") & "")
        s20.Text = Val(Mrow("L20") & "")
    End Sub
    Sub LoadNavigation()

        ' Clearing first matters because the Load handler calls this twice when the table starts
        ' empty.
        ds_Table.Clear()
        Reset()
        sqlStr = "SELECT *  FROM  tmpConfigReportOTsiamI"
        ' Reads every row of the table into the "Navigation" DataTable; the form only ever uses
        ' the first one.
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
End Class
