' Spreads each TypeEmp 'D' person's unworked pay over that person's tmp_CostJob rows for the
' chosen year and month. Cal_Payroll_TypeEMP_D first totals SHP, OTP, SH1+SH2 and SO1+SO2 per
' person into ds_Table. For each person whose paid total exceeds the worked total, it reloads that
' person's rows into ds_A, writes each row's share to AVGWork or AVGOT, and saves them through
' da_A. Button6 runs this for the code in TextBox1, or for everyone when that box is empty.
' Button4 sets the C1 to C6 half-month bounds and opens frmCheckPi.
Imports ClosedXML.Excel
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls

Partial Public Class frm_Payroll
    Inherits System.Windows.Forms.Form

    Sub Cal_Payroll_TypeEMP_D(ByVal PersonID As String)
        Dim ds_A As New DataSet
        '############### Add AVG 
        '  Calculate OverTime  TypeEMP_D
        Dim da_A As Mydata = New Mydata(adoConn, "", "")
        Dim dr_A1 As DataRow, dr_A2 As DataRow

        XtraProgressBar1.BarValue = 0

        xgp1.Visible = True : xgp2.Visible = True
        ' PgBar(1) must restart at zero, or the percentage of a second run would start where the
        ' last one ended.
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0
        Dim X As Double
        Dim tY As String
        Dim tM As String
        Dim tWork As Double, tws As Double
        Dim tOT As Double, tOT1 As Double
        Dim Y As Double, Y2 As Double, W2 As Double, tws11 As Double, tws12 As Double
        Dim OT1 As Double, OT2 As Double, OT3 As Double, OT4 As Double, OT5 As Double
        Dim t_in As Date, t_out As Date

        Dim i As Long
        Dim yearValue As Integer, monthValue As Integer
        tY = MccYear.Text
        tM = mccMonth.Value
        ' A year or month that is not a number hides the progress panels and stops before any SQL
        ' is built.
        If Not Integer.TryParse(tY, yearValue) OrElse Not Integer.TryParse(tM, monthValue) Then
            xgp1.Visible = False : xgp2.Visible = False
            Exit Sub
        End If
        ' Writing the numbers with the invariant culture keeps them plain digits when they are
        ' joined into the SQL.
        tY = yearValue.ToString(System.Globalization.CultureInfo.InvariantCulture)
        tM = monthValue.ToString(System.Globalization.CultureInfo.InvariantCulture)

        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT PersonID, TypeEmp AS TypeProcessSalary, SUM(SHP) AS SP, " & _
         "SUM(OTP) AS OP, SUM(SH1 + SH2) AS W1, SUM(SO1 + SO2) AS O1 " & _
          " FROM  tmp_CostJob  Where   tmp_CostJob.Y_ = " & tY & _
        "  and  tmp_CostJob.M_ = " & tM & _
        " and TypeEmp= 'D'     GROUP BY PersonID, TypeEmp "
        ' The argument is matched against PersonCode, so this form joins PNT_Person and qualifies
        ' every column.
        If PersonID <> "" Then
            sqlStr = "SELECT tmp_CostJob.PersonID, tmp_CostJob.TypeEmp AS TypeProcessSalary, SUM(tmp_CostJob.SHP) AS SP, " & _
             "SUM(tmp_CostJob.OTP) AS OP, SUM(tmp_CostJob.SH1 + tmp_CostJob.SH2) AS W1, SUM(tmp_CostJob.SO1 + tmp_CostJob.SO2) AS O1 " & _
              " FROM  tmp_CostJob  INNER JOIN PNT_Person ON  tmp_CostJob.PersonID =  PNT_Person.PersonID " & _
            " Where PNT_Person.PersonCode='" & PersonID.Replace("'", "''") & "'" & _
            "  and   tmp_CostJob.Y_ = " & tY & _
            "  and  tmp_CostJob.M_ = " & tM & _
            " and tmp_CostJob.TypeEmp= 'D'     GROUP BY tmp_CostJob.PersonID, tmp_CostJob.TypeEmp "

        End If
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)
        Try
            PgBar(0) = ds_Table.Tables("PNT_Person").Rows.Count
            ' With zero rows the loop never runs, so the division by PgBar(0) is never reached.
            For Each dr_A1 In ds_Table.Tables("PNT_Person").Rows

                ' DoEvents lets the form repaint and the bar advance during a long loop.
                Application.DoEvents()
                PgBar(1) += 1

                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int(PgBar(1) / PgBar(0) * 100)
                    XtraProgressBar1.TextBegin = "Payroll AVG....    "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                If PersonID <> "" Then
                    ' Shows the paid and worked totals only when a single person is processed.
                    MsgBox(Val(dr_A1("SP") & "") & "  , " & Val(dr_A1("W1") & ""))
                End If
                ' Requiring W1 > 0 keeps the division below from dividing by zero.
                If Val(dr_A1("SP") & "") > Val(dr_A1("W1") & "") And Val(dr_A1("W1") & "") > 0 Then
                    W2 = Val(dr_A1("SP") & "") - Val(dr_A1("W1") & "")

                    Try
                        ds_A.Tables("tmp_CostJob").Clear()
                    Catch ex As Exception
                    End Try
                    ' The PersonID here is the number from the grouped row, so it goes into the
                    ' SQL without quotes.
                    sqlStr = "SELECT  *  FROM  tmp_CostJob  Where   personID=" & dr_A1("PersonID") & _
                    " and   ( SH1 >0 or SH2>0 ) and    tmp_CostJob.Y_ = " & tY & _
                    "  and  tmp_CostJob.M_ = " & tM & " and TypeEmp= 'D'   "
                    da_A.GetDataset(ds_A, sqlStr, "tmp_CostJob", False)

                    For Each dr_A2 In ds_A.Tables("tmp_CostJob").Rows
                        Y = Val(dr_A2("SH1") & "") + Val(dr_A2("SH2") & "")
                        If Y > 0 Then
                            ' Each row gets a share of W2 in proportion to its hours. For example,
                            ' with SP=100 and W1=80, W2 is 20, and a row with 20 hours gets
                            ' 20/80*20 = 5. The shares add up to W2 before rounding.
                            Y = Y / Val(dr_A1("W1") & "")
                            Y = Y * W2
                            ' CkDigi supplies the format pattern, so the stored share is rounded
                            ' to it.
                            dr_A2("AVGWork") = Format(Y, CkDigi)
                        End If
                    Next
                    ' Only the rows whose AVGWork changed are written back.
                    da_A.Update(ds_A, "tmp_CostJob")
                End If

                If PersonID <> "" Then
                    MsgBox(Val(dr_A1("OP") & "") & "  , " & Val(dr_A1("O1") & ""))
                End If

                ' The same proportional spread as above, using OP minus O1 across the rows that
                ' have overtime.
                If Val(dr_A1("OP") & "") > Val(dr_A1("O1") & "") Then
                    OT5 = Val(dr_A1("OP") & "") - Val(dr_A1("O1") & "")

                    Try
                        ds_A.Tables("tmp_CostJob").Clear()
                    Catch ex As Exception
                    End Try
                    sqlStr = "SELECT  *  FROM  tmp_CostJob  Where   personID=" & dr_A1("PersonID") & _
                    " and   ( SO1 > 0 or SO2 > 0 ) and    tmp_CostJob.Y_ = " & tY & _
                    "  and  tmp_CostJob.M_ = " & tM & " and TypeEmp= 'D'   "
                    da_A.GetDataset(ds_A, sqlStr, "tmp_CostJob", False)

                    For Each dr_A2 In ds_A.Tables("tmp_CostJob").Rows
                        Y = Val(dr_A2("SO1") & "") + Val(dr_A2("SO2") & "")
                        If Y > 0 Then
                            Y = Y / Val(dr_A1("O1") & "")  '  O2 =คูณ 2 
                            Y = Y * OT5
                            dr_A2("AVGOT") = Format(Y, CkDigi)
                        End If
                    Next
                    da_A.Update(ds_A, "tmp_CostJob")
                End If

            Next
        Catch ex As Exception
            ' Any error stops the loop for everyone left; people already updated stay saved.
            MsgBox("error:" & ex.Message)
        End Try
        ' Reached after both success and a caught error, so the panels are always hidden again.
        xgp1.Visible = False : xgp2.Visible = False
    End Sub

    Private Sub Button3_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        G1.Visible = False
        G2.Visible = False : Button1.Enabled = True
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If mccMonth.Text = "" Then Exit Sub
        Dim fp As frmCheckPi
        ' Each bound below is counted from the 1st of the chosen month.
        Dim dtStart As DateTime = New DateTime(MccYear.Text, mccMonth.Value, 1)
        ' C1 is the 16th of the previous month, C2 its last day, C3 and C4 the 1st to 15th, and C5
        ' and C6 the 16th to the month's last day.
        C1.Value = dtStart.AddMonths(-1).AddDays(15)
        C2.Value = dtStart.AddDays(-1)
        C3.Value = dtStart
        C4.Value = dtStart.AddDays(14)
        C5.Value = dtStart.AddDays(15)
        C6.Value = dtStart.AddMonths(1).AddDays(-1)

        fp = New frmCheckPi
        ' Only C1 and C4 are passed, so frmCheckPi searches from the previous month's 16th to this
        ' month's 15th.
        fp.C1.Value = C1.Value : fp.C4.Value = C4.Value
        fp.ShowDialog()

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles Button6.Click
        ' Trimming lets a blank box select the query that covers every person.
        Cal_Payroll_TypeEMP_D(TextBox1.Text.Trim)
    End Sub

End Class
