''' <summary>
''' Calculates each active employee's prorated summer-leave entitlement for a chosen month, shows it
''' in a grid, exports it, and posts it to TAP_DataTime. Button2 fills the "tmp" table in ds_ with
''' people and computed leave columns, and Button6 and MovData then read that same table. MovData
''' writes a company-month row to Tmp_SummerObririo, which CkTran checks to lock or unlock the
''' buttons. Calculation must therefore run before transfer, and changing the month clears "tmp", so
''' results from one month are never posted for another.
''' </summary>
Public Class frmCalSummerProrateObririo
#Region "define variable for show dynamic table"
    ''' <summary>
    ''' Used only by CkTran to look up the transfer marker for the selected company and month.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
#End Region

    ''' <summary>
    ''' ds_ holds the shared "tmp" result table that is filled here and read by export and transfer.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    Dim ds_ As New DataSet

    ''' <summary>
    ''' Closes the form; CkTran also disables this button once the month is transferred.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Counter(0) holds the total row count and Counter(1) the rows done so far, which drive
        ' the progress percentage.
        Dim Counter() As Long = {0, 0, 0}
        Dim Dr As DataRow
        Dim HP As Integer
        Dim passDate As Date
        ListBox1.Items.Clear()
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        Try
            ' On a second click the table already exists, so the Add throws, the error is
            ' swallowed, and the existing schema is kept.
            Dim m_Table As New DataTable
            m_Table.TableName = "tmp"
            m_Table.Columns.Add(New DataColumn("Age_", GetType(System.Double)))
            m_Table.Columns.Add(New DataColumn("MONTH_", GetType(System.Double)))
            m_Table.Columns.Add(New DataColumn("New_", GetType(System.Double)))
            m_Table.Columns.Add(New DataColumn("New_D", GetType(System.Double)))
            m_Table.Columns.Add(New DataColumn("New_H", GetType(System.Double)))
            m_Table.Columns.Add(New DataColumn("New_M", GetType(System.Double)))
            ds_.Tables.Add(m_Table)
        Catch ex As Exception

        End Try
        Try
            ' Discards rows from a previous run before the query fills the table again.
            ds_.Tables("tmp").Clear()
        Catch ex As Exception

        End Try

        Dim tmp_Person As String = ""
        If TextBox1.Text <> "" Then
            ' Apostrophes are doubled so a typed code stays inside the SQL string literal.
            tmp_Person = " PNT_Person.PersonCode ='" & TextBox1.Text.Replace("'", "''") & "'  and "
        End If
        ' Only people with Resignstatus=1 and chkDeletePerson=1 in the logged-in company who also
        ' have a TAP_DataTime row are selected, in start-date order.
        sqlStr = " SELECT   PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.FnameT + ' ' + PNT_Person.LnameT as Name , 0 AS MONTH_ ,PNT_Person.StartDate  ,PNT_Person.TypeProcessSalary ,  PNT_Person.PassDate ,PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID,PNT_Person.EmpTypeID,PNT_Person.LevelID,PNT_Person.PositionID " & LoginTime.sqlForm & "  INNER JOIN  TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID   WHERE  " & tmp_Person & "  (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  Order by PNT_Person.StartDate  "
        da_.GetDataset(ds_, sqlStr, "tmp", False)
        Dim myfunc As New lorbetor_SummeObririo

        Dim Date1, Date2, Date3, Date4 As Date
        ' Date4 becomes the last day of the selected month: the first of the month plus one month,
        ' minus one day.
        Date1 = ccbDate.Value
        Date2 = New Date(Date1.Year, ccbDate.Value.Month, 1)
        Date3 = Date2.AddMonths(1)
        Date4 = Date3.AddDays(-1)
        If Date4.Month = 1 Then
            Date4.AddMonths(-1)
        End If
        Counter(0) = ds_.Tables("tmp").Rows.Count
        ' The form is disabled so DoEvents inside the loop cannot start another click, and Finally
        ' re-enables it even if a row throws.
        Me.Enabled = False
        Try
            For Each Dr In ds_.Tables("tmp").Rows
                Application.DoEvents()
                Counter(1) = Counter(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' For example, row 3 of 8 gives Int(37.5) = 37 percent.
                    XtraProgressBar1.BarValue = Int((Counter(1) / Counter(0)) * 100)
                    XtraProgressBar1.TextBegin = TMsg.กำลังส่งข้อมูลออก_Excel & "   "
                    XtraProgressBar1.BarPerformStep(False)
                End If
                Date1 = Dr("StartDate")
                ' A start on day 15 or later counts from the first of the next month, and an
                ' earlier start counts from the first of its own month.
                If Date1.Day >= 15 Then
                    Date1 = New Date(Date1.Year, Date1.Month, 1)
                    Date1 = Date1.AddMonths(1)
                Else
                    Date1 = New Date(Date1.Year, Date1.Month, 1)
                    Date1 = Date1.AddMonths(0)
                End If

                passDate = Dr("PassDate")
                ' TypeProcessSalary "M" takes HP_M and any other value takes HP_D. HP is then used
                ' as minutes per day below.
                If Dr("TypeProcessSalary") = "M" Then
                    HP = LoginTime.HP_M
                Else
                    HP = LoginTime.HP_D
                End If

                ' DateDiff counts month boundaries from the rounded start to month end, and the
                ' result is split into years and months. For example, 27 gives Age_ 2 and MONTH_
                ' 3. A start after Date4 gives a negative count.
                Dim sum As Double = DateDiff(DateInterval.Month, Date1, Date4)
                Dr("Age_") = sum \ 12
                Dr("MONTH_") = sum Mod 12
                ' The entitlement in days comes from the helper, which also receives the row
                ' itself.
                Dr("New_") = myfunc.CalSummer_LORBETOR(Dr("PersonID"), Date1, passDate, Date4, Dr)
                ' The days are converted to minutes and split into days, hours and minutes. For
                ' example, with HP 480 and New_ 2.75, 1320 minutes gives 2 days, then 360 minutes
                ' left gives 6 hours and 0 minutes.
                Dim entitledMinutes As Double = Dr("New_") * HP

                Dr("New_D") = Math.Truncate(entitledMinutes / HP)
                entitledMinutes = entitledMinutes Mod HP
                Dr("New_H") = Math.Truncate(entitledMinutes / 60)
                Dr("New_M") = entitledMinutes Mod 60
                Application.DoEvents()
            Next
        Finally
            Me.Enabled = True
        End Try
        ' The grid is bound only after all computed columns are filled.
        GridEX1.SetDataBinding(ds_, "tmp")
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    Private Sub frmCalSummerProrateObririo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opens on the current month and immediately checks whether it was already transferred.
        ccbDate.Value = Now
        CkTran()

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Nothing is exported before the first calculation. The dialog gets a copy, so its changes
        ' do not reach ds_.
        If ds_.Tables("tmp") Is Nothing Then Exit Sub
        Dim f As New frmExportProcess
        f.ds_.Tables.Add(ds_.Tables("tmp").Copy)
        f.gdxExport = Me.GridEX1
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' A month that already has a Tmp_SummerObririo row for this company is treated as transferred.
    ''' For such a month, calculate, transfer and close are all disabled.
    ''' </summary>
    Sub CkTran()
        Dim Dr_Co As DataRow
        Me.Text = "การคำนวณพักร้อนประจำเดือน  " & ccbDate.Value.ToString("MMMM", M_Declared.CITH)
        Try
            ' Clears the previous marker rows so the count below reflects only the current query.
            ds_Table.Tables("Tmp_SummerObririo").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT   *  FROM Tmp_SummerObririo Where IDcomnpany=" & LoginTime.ID_Company & " and Year=" & ccbDate.Value.Year & "  and Month=" & ccbDate.Value.Month & " "
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_SummerObririo", False)
        If ds_Table.Tables("Tmp_SummerObririo").Rows.Count > 0 Then
            Button2.Enabled = False
            Button4.Enabled = False
            Button3.Enabled = False
            Label1.Text = "มีการโอนสิทธิ์พักร้อนประจำเดือน " & ccbDate.Value.ToString("MMMM", M_Declared.CITH) & "  แล้ว"
            Label1.ForeColor = Color.Blue
            Exit Sub
        End If
        Button2.Enabled = True
        Button4.Enabled = True
        Button3.Enabled = True
        Label1.Text = "ยัง ไม่มีการโอน สิทธิ์พักร้อนประจำเดือน" & ccbDate.Value.ToString("MMMM", M_Declared.CITH)
        Label1.ForeColor = Color.Red

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Answering No aborts. After MovData, CkTran re-reads the marker so the buttons lock once
        ' the month is recorded.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอนสิทธิ์พักร้อนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        MovData()
        CkTran()

    End Sub

    ''' <summary>
    ''' Posts the rows from the last calculation. Each update and each log insert runs in its own
    ''' transaction. A failure rolls back only that statement, and the loop carries on; failed
    ''' updates are listed at the end instead of the success message.
    ''' </summary>
    Sub MovData()
        Dim Dr As DataRow
        Dim Counter() As Long = {0, 0, 0}
        Dim errMsg As String = ""
        ' Nothing is posted unless a calculation has produced rows.
        If ds_.Tables("tmp") Is Nothing OrElse ds_.Tables("tmp").Rows.Count = 0 Then Exit Sub
        ' The log entry records the current clock month, not the selected month.
        Old_DaTA = "" & Format(Now, "yyyy/MMM") & ""
        New_DaTA = ""
        UpdateLogfile("โอนพักร้อน เพิ่มประจำเดือน", Old_DaTA, New_DaTA, "")
        For Each Dr In ds_.Tables("tmp").Rows
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The computed day, hour and minute values overwrite New_Annal_D/H/M for that
                ' person.
                cmdsqlStr = "Update  TAP_DataTime  set  New_Annal_D =" & Dr("New_D") & " , New_Annal_H =" & Dr("New_H") & " ,New_Annal_M =" & Dr("New_M") & "     Where PersonID =" & Dr("PersonID")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                errMsg &= Dr("PersonCode").ToString & " : " & ex.Message & vbCrLf
            End Try
            ' Builds a summary such as "2/3(2.75) [2-6-0]": years/months, (entitled days) and
            ' [days-hours-minutes]. It is stored in the detail row's UserTranfer column.
            New_DaTA = "" & Dr("Age_") & "/" & Dr("MONTH_") & "(" & Dr("New_") & ") [" & Dr("New_D") & "-" & Dr("New_H") & "-" & Dr("New_M") & "]"
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Insert into Tmp_SummerObririoDetial(PersonID,Year,Month,UserTranfer,Date_)  values(" & Dr("PersonID") & "," & ccbDate.Value.Year & "," & ccbDate.Value.Month & ",'" & New_DaTA & "',getdate()) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' A failed detail insert is rolled back without being added to errMsg.
                cExecute.Rollback()
            End Try
            Application.DoEvents()
        Next
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The company-month marker is written even when some person updates failed, so CkTran
            ' will still lock the month afterwards.
            cmdsqlStr = "Insert into Tmp_SummerObririo(IDcomnpany,Year,Month,UserTranfer,Date_)  values(" & LoginTime.ID_Company & "," & ccbDate.Value.Year & "," & ccbDate.Value.Month & ",'" & Replace(LoginTime.L_User, "'", "''") & "',getdate()) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            errMsg &= ex.Message & vbCrLf
        End Try
        ' Any collected errors are shown instead of the success message.
        If errMsg <> "" Then
            MessageBox.Show(errMsg, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub ccbDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDate.CloseUp
        Try
            ' Dropping old results means a transfer for the newly picked month needs a fresh
            ' calculation.
            ds_.Tables("tmp").Clear()
        Catch ex As Exception
        End Try
        CkTran()

    End Sub

    Private Sub ccbDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDate.Click

    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
