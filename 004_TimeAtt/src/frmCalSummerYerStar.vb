' A Windows Forms screen that works out each active employee's monthly annual-leave entitlement
' from length of service, shows it in GridEX1, and can export it or post it to TAP_DataTime. It
' also edits a per-company table of extra days by service year (TAM_ConfigSummerBang) in gex.
' ds_Table holds that table and the month marker table Tmp_SummerObririo; ds_ holds the calculated
' "tmp" table and the "ckTran" lookup. Load runs LoadData, then CkTran. Button2 fills "tmp", and
' Button4 and Button6 then post or export whatever "tmp" holds. CkTran locks the calculate and
' post buttons once the marker for the chosen month exists.
Imports System.ComponentModel

Imports Microsoft.Office.Interop

Imports mdobler.XPCommonControls
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.GridEX

Public Class frmCalSummerYerStar
    Private ds_Table As New DataSet
    ''' <summary>
    ''' da_Table fills ds_Table, and Save writes ds_Table's config table back through it.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_ As New Mydata(adoConn, "", "")
    Dim ds_ As New DataSet
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' LenValue(0) holds the row total and LenValue(1) the rows done; together they drive the
        ' progress bar.
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        Dim LenValue(2) As Long

        LenValue(0) = 0
        LenValue(1) = 0
        LenValue(2) = 0


        Try

            ' The first click adds the table schema. On later clicks ds_.Tables.Add throws on the
            ' duplicate "tmp" name and the empty Catch ignores it, so the schema is built only
            ' once.
            Dim tmp As New DataTable
            tmp.TableName = "tmp"
            tmp.Columns.Add(New DataColumn("Age_", GetType(Double)))
            tmp.Columns.Add(New DataColumn("MONTH_", GetType(Double)))

            tmp.Columns.Add(New DataColumn("New_", GetType(Double)))
            tmp.Columns.Add(New DataColumn("New_D", GetType(Double)))
            tmp.Columns.Add(New DataColumn("New_H", GetType(Double)))
            tmp.Columns.Add(New DataColumn("New_M", GetType(Double)))
            ds_.Tables.Add(tmp)

        Catch ex As Exception

        End Try

        Try
            ' Old rows are removed, so GetDataset below refills "tmp" from scratch and adds the
            ' query columns next to the computed ones.
            ds_.Tables("tmp").Clear()
        Catch ex As Exception

        End Try

        '***********************************************
        Dim sqlAddW1 As String = ""
        If TextBox1.Text <> "" Then
            sqlAddW1 = " PNT_Person.PersonCode ='" & Replace(TextBox1.Text, "'", "''") & "'  and "
        End If
        ' The text from LoginTime.sqlForm goes just before the join. The INNER JOIN keeps only
        ' persons with a TAP_DataTime row, and the query's 0 AS MONTH_ lands in the existing
        ' Double column.
        ModulClass.sqlStr = " SELECT   PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.FnameT + ' ' + PNT_Person.LnameT as Name , 0 AS MONTH_ " & _
            ",PNT_Person.StartDate  ,PNT_Person.TypeProcessSalary , " & _
            " PNT_Person.PassDate ,PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID,PNT_Person.EmpTypeID,PNT_Person.LevelID,PNT_Person.PositionID " & _
            LoginTime.sqlForm & "  INNER JOIN  TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID   WHERE  " & sqlAddW1 & "  (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  Order by PNT_Person.StartDate  "

        da_.GetDataset(ds_, ModulClass.sqlStr, "tmp", False)
        Dim xValue As New lorbetor_SummeStar

        ' endLastDay is the last day of the chosen month. For February 2024: 2024-02-01, plus one
        ' month is 2024-03-01, minus one day is 2024-02-29.
        Dim startLastDay As New DateTime(ccbDate.Value.Year, ccbDate.Value.Month, 1)
        Dim endLastDay As DateTime = startLastDay.AddMonths(1).AddDays(-1)


        Dim Pass_ As DateTime
        Dim Start_ As DateTime
        ' Uses the config table that LoadData fills; without it the filter below has nothing to
        ' search.
        Dim dvS As New DataView(ds_Table.Tables("TAM_ConfigSummerBang"))

        LenValue(0) = ds_.Tables("tmp").Rows.Count
        Dim row As DataRow
        Me.Enabled = False
        Try
            For Each row In ds_.Tables("tmp").Rows
                Application.DoEvents()
                LenValue(1) += 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' For example, the 3rd of 12 rows gives Int(0.25 * 100) = 25.
                    XtraProgressBar1.BarValue = Int((LenValue(1) / LenValue(0)) * 100)
                    XtraProgressBar1.TextBegin = TMsg.กำลังส่งข้อมูลออก_Excel & "   "
                    XtraProgressBar1.BarPerformStep(False)
                End If
                Start_ = row("StartDate")
                ' A DBNull PassDate becomes "" when joined with "", and Pass_ then becomes
                ' Nothing, the DateTime default.
                If row("PassDate") & "" <> "" Then Pass_ = row("PassDate") Else Pass_ = Nothing
                Dim New_H As Integer
                ' Salary type "M" takes the monthly per-day figure and any other type takes the
                ' daily one. The split below uses it as minutes per day.
                If row("TypeProcessSalary") = "M" Then
                    New_H = LoginTime.HP_M
                Else
                    New_H = LoginTime.HP_D
                End If

                ' DateDiff counts month boundaries, and the +1 counts the start month as a full
                ' month. Start 2020-03-15 to 2024-02-29 gives 47 + 1 = 48.
                Dim ServiceMonths As Double = DateDiff(DateInterval.Month, Start_, endLastDay) + 1

                ' Integer division and Mod split the months: 48 gives Age_ 4 and MONTH_ 0, while
                ' 50 gives 4 and 2.
                row("Age_") = ServiceMonths \ 12
                row("MONTH_") = ServiceMonths Mod 12
                ' The calculator receives the whole row as well as the dates, and its return value
                ' is the base entitlement.
                row("New_") = xValue.CalSummer_LORBETOR(row("PersonID"), Start_, Pass_, endLastDay, row)
                'เพิ่มีป 2555 กับ 4 เดือน 
                If row("Age_") > 1 And row("MONTH_") <> 0 Then

                    ' Finds the config row whose Y_ equals the completed years. Its Count is added
                    ' only past the first year and only when the year is not exact (MONTH_ <> 0).
                    dvS.RowFilter = "Y_='" & Val(row("Age_") & "") & "'"
                    If dvS.Count > 0 Then
                        row("New_") += Val(dvS(0)("Count") & "")
                    End If

                End If
                ' New_ is in days. Multiplying by minutes per day and splitting back gives days,
                ' hours and minutes. With 6.5 and 480: 3120, so D = 6, the remainder 240 gives H =
                ' 4 and M = 0.
                Dim totalTime As Double = row("New_") * New_H

                row("New_D") = Math.Truncate(totalTime / New_H) 'วัน 
                totalTime = totalTime Mod New_H
                row("New_H") = Math.Truncate(totalTime / 60) 'ชั่วโมง 
                row("New_M") = totalTime Mod 60 ' นาที 

                Application.DoEvents()
            Next
        Finally
            ' The form is re-enabled even if a row throws; the exception still leaves the handler.
            Me.Enabled = True
        End Try

        GridEX1.SetDataBinding(ds_, "tmp")
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    Private Sub frmCalSummerYer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()

        ' Setting the date before CkTran makes the title and the marker lookup use the current
        ' month.
        ccbDate.Value = Now
        CkTran()
    End Sub
    Sub LoadData()
        Try
            ' The table is absent on the first call, so Clear throws and the empty Catch ignores
            ' it.
            ds_Table.Tables("TAM_ConfigSummerBang").Clear()
        Catch ex As Exception

        End Try

        ModulClass.sqlStr = "SELECT  * from TAM_ConfigSummerBang    Where IDcompany= " & LoginTime.ID_Company & "   Order by  Y_ "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "TAM_ConfigSummerBang", False)
        gex.SetDataBinding(ds_Table, "TAM_ConfigSummerBang")
    End Sub
    Sub Save()
        ' Pending grid edits are pushed into the DataTable first; without that, Update would miss
        ' the row still being edited.
        gex.UpdateData()

        da_Table.Update(ds_Table, "TAM_ConfigSummerBang")
        ' The new-row line is hidden again, and the reload re-reads only this company's rows.
        gex.AllowAddNew = InheritableBoolean.False
        gex.RootTable.AllowAddNew = InheritableBoolean.False
        LoadData()
        gex.MoveFirst()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Button5 opens the new-row line and puts the cursor in the second column for typing.
        gex.AllowAddNew = InheritableBoolean.True
        gex.RootTable.AllowAddNew = InheritableBoolean.True

        gex.MoveToNewRecord()
        gex.CurrentColumn = gex.RootTable.Columns.Item(1)
        gex.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Save()
        LoadData()
    End Sub

    Private Sub gex_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gex.AddingRecord
        ' Stamps the company on each new config row; LoadData filters on IDcompany, so a row
        ' without it would not come back.
        gex.SetValue("IDcompany", LoginTime.ID_Company)
    End Sub

    Private Sub gex_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gex.FormattingRow

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' "tmp" exists only after Button2 has run once.
        If ds_.Tables("tmp") Is Nothing Then Exit Sub
        Dim xExport As New frmExportProcess

        ' A DataTable can belong to only one DataSet, so the export gets a copy and "tmp" stays
        ' bound to GridEX1.
        xExport.ds_.Tables.Add(ds_.Tables("tmp").Copy())
        xExport.gdxExport = GridEX1
        xExport.Old_DaTA_ = "Export Excel"
        xExport.New_DaTA_ = "พักร้อนครบอายุงานตามปีที่กำหนด"
        xExport.ShowDialog()
        xExport.Dispose()
    End Sub
    Sub CkTran()
        Me.Text = "การคำนวณพักร้อนประจำเดือน  " & ccbDate.Value.ToString("MMMM", CITH)
        Try
            ds_Table.Tables("Tmp_SummerObririo").Clear()

        Catch ex As Exception

        End Try

        ' The column name IDcomnpany is matched as spelled. Any row for this company, year and
        ' month counts as already posted.
        ModulClass.sqlStr = "SELECT   *  FROM Tmp_SummerObririo Where IDcomnpany=" & LoginTime.ID_Company & " and Year=" & ccbDate.Value.Year & "  and Month=" & ccbDate.Value.Month & " "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Tmp_SummerObririo", False)
        If ds_Table.Tables("Tmp_SummerObririo").Rows.Count > 0 Then
            ' When posted, Button2 (calculate), Button4 (post) and Button3 are disabled. The label
            ' turns blue when posted and red when not.
            Button2.Enabled = False
            Button4.Enabled = False
            Button3.Enabled = False
            Label1.Text = "มีการโอนสิทธิ์พักร้อนประจำเดือน " & ccbDate.Value.ToString("MMMM", CITH) & "  แล้ว"
            Label1.ForeColor = Color.Blue
        Else
            Button2.Enabled = True
            Button4.Enabled = True
            Button3.Enabled = True
            Label1.Text = "ยัง ไม่มีการโอน สิทธิ์พักร้อนประจำเดือน" & ccbDate.Value.ToString("MMMM", CITH)
            Label1.ForeColor = Color.Red

        End If
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim xResult As Short
        xResult = MessageBox.Show(TMsg.คุณต้องการที่จะโอนสิทธิ์พักร้อนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop)
        ' Any answer other than No runs the post. CkTran afterwards finds the new marker and locks
        ' the buttons.
        If xResult <> Windows.Forms.DialogResult.No Then

            MovData()
            CkTran()

        End If

    End Sub

    ''' <summary>
    ''' This posts the rows from the last Calculate run. Each person's update and log row commits on
    ''' its own, so a failed statement rolls back only that statement and the loop goes on; failed
    ''' updates and log rows are listed at the end instead of the success message. The month marker is
    ''' written all the same: a second post would meet the detail rows' key for everyone already posted.
    ''' </summary>
    Sub MovData()
        Dim ValueLen(2) As Long '0 -> Total , 1-> Loop , 2 -> Old 
        Dim errMsg As String = ""
        If ds_.Tables("tmp") Is Nothing Then Exit Sub
        ' One log entry per post, stamped with the current year and month, is written before any
        ' row is touched.
        Old_DaTA = "" & Format(Now, "yyyy/MMM") & ""
        New_DaTA = ""
        UpdateLogfile("โอนพักร้อน เพิ่มประจำเดือน", Old_DaTA, New_DaTA, "")
        For Each dtRow As DataRow In ds_.Tables("tmp").Rows
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Writes the calculated day, hour and minute parts over the person's TAP_DataTime
                ' row.
                cmdsqlStr = "Update  TAP_DataTime  set  New_Annal_D =" & dtRow("New_D") & " , New_Annal_H =" & dtRow("New_H") & " ,New_Annal_M =" & dtRow("New_M") & "     Where PersonID =" & dtRow("PersonID")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                errMsg &= dtRow("PersonCode").ToString & " : " & ex.Message & vbCrLf
            End Try
            ' สิทธิ์พักร้อน 
            New_DaTA = "" & dtRow("Age_") & "/" & dtRow("MONTH_") & "(" & dtRow("New_") & ") [" & dtRow("New_D") & "-" & dtRow("New_H") & "-" & dtRow("New_M") & "]"
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Insert into Tmp_SummerObririoDetial(PersonID,Year,Month,UserTranfer,Date_)  values(" & dtRow("PersonID") & "," & ccbDate.Value.Year & "," & ccbDate.Value.Month & ",'" & New_DaTA & "',getdate()) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                errMsg &= dtRow("PersonCode").ToString & " : " & ex.Message & vbCrLf
            End Try
            Application.DoEvents()
        Next

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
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
        If errMsg <> "" Then
            MessageBox.Show(errMsg, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Returns 1 when a transfer is due and 0 otherwise. It reads this company's latest
    ''' tmpTranferSummerDate row along with the server's clock. With no row at all the result is 1,
    ''' and any error in the outer block leaves the initial 0.
    ''' </summary>
    Public Function ckTranAuto() As Integer
        ckTranAuto = 0
        Try

            Try
                ds_.Tables("ckTran".ToString).Clear()
            Catch ex As Exception

            End Try

            ModulClass.sqlStr = "  select Top 1 *  , getdate() as NowServer  from  tmpTranferSummerDate   Where ID_Company = " & LoginTime.ID_Company & " Order by  Now_ Desc  "
            da_.GetDataset(ds_, ModulClass.sqlStr, "ckTran", False)

            If ds_.Tables("ckTran").Rows.Count > 0 Then
                Dim startLastDay As DateTime
                Try
                    ' Year_, Month_ and Day_ rebuild the last transfer date; if they do not form a
                    ' valid date, Now is used instead.
                    startLastDay = New DateTime(ds_.Tables("ckTran").Rows(0)("Year_"), ds_.Tables("ckTran").Rows(0)("Month_"), ds_.Tables("ckTran").Rows(0)("Day_"))
                Catch ex As Exception
                    startLastDay = Now
                End Try
                Dim endLastDay As DateTime
                Try
                    endLastDay = ds_.Tables("ckTran").Rows(0)("NowServer")
                Catch ex As Exception
                    endLastDay = Now.Date
                End Try

                ' Only the date parts are compared: a stored 2024-05-31 against server time
                ' 2024-06-01 09:00 gives 1, and the same day gives 0.
                If (startLastDay.Date < endLastDay.Date) Then
                    ckTranAuto = 1
                Else
                    ckTranAuto = 0
                End If
            Else
                ckTranAuto = 1
            End If
        Catch ex As Exception

        End Try
    End Function


    Private Sub ccbDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDate.Click

    End Sub

    Private Sub ccbDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDate.CloseUp
        ' Picking another month re-checks its marker, so the title and the button lock follow the
        ' chosen month.
        CkTran()
    End Sub
End Class
