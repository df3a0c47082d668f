' Works out a prorated summer leave value for staff whose start date falls between the date
' pickers cS and cE, shows it in a grid, and can write it to each person's time record. Loading
' the form fills cS from the company setup and cE with the end of the current month, then CkTran
' shows the latest transfer. Button2 must run first, because it fills the shared "tmp" table in
' ds_ that the export (Button6) and the transfer (Button4 through MovData) read. Each transfer
' appends a row to tmpTranferSummerDate, which CkTran reads back.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Public Class frmCalSummerProrate
    '== ปี ใช้ วันที่ เริ่มงาน  ถึง โอนสิทธิิ
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Shared by Button2, Button6, MovData and CkTran, and holds the computed "tmp" table and the
    ''' one-row "ckTran" lookup.
    ''' </summary>
    Dim ds_ As New DataSet
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'ตารางชั่คคราว
        Try
            ' The table is built on the first click only. On later clicks Tables.Add throws
            ' because "tmp" already exists, the empty Catch swallows it, and the existing table is
            ' reused.
            Dim dtTam As New DataTable
            dtTam.TableName = "tmp"
            dtTam.Columns.Add(New DataColumn("MONTH_", GetType(Double)))
            dtTam.Columns.Add(New DataColumn("New_", GetType(Double)))
            dtTam.Columns.Add(New DataColumn("New_D", GetType(Double)))
            dtTam.Columns.Add(New DataColumn("New_H", GetType(Double)))
            dtTam.Columns.Add(New DataColumn("New_M", GetType(Double)))
            ds_.Tables.Add(dtTam)
        Catch ex As Exception
        End Try
        Try
            ' Empties rows from an earlier run so the grid shows only the new query result.
            ds_.Tables("tmp").Clear()
        Catch ex As Exception
        End Try
        Dim GP_Where As String
        Dim sDay_Start, eDay_Start As Date
        ' Picks people whose StartDate lies in cS to cE, filtered on Resignstatus, chkDeletePerson
        ' and the login company, joined to TAP_DataTime. MONTH_ starts at 0 and is set in the
        ' loop.
        sqlStr = " SELECT   PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.FnameT + ' ' + PNT_Person.LnameT as Name " _
        & ", 0 AS MONTH_ " _
        & ",PNT_Person.StartDate  ,PNT_Person.TypeProcessSalary ,  PNT_Person.PassDate" _
        & " ,PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID,PNT_Person.EmpTypeID,PNT_Person.LevelID,PNT_Person.PositionID " _
        & LoginTime.sqlForm _
        & "  INNER JOIN  TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " _
        & "  WHERE  (PNT_Person.StartDate  between '" & ConvertDate(cS.Value.Date) & "'" _
        & " and '" & ConvertDate(cE.Value.Date) & "')  And  " _
        & " (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ") " _
        & GP_Where _
        & " Order by PNT_Person.StartDate  "
        da_.GetDataset(ds_, sqlStr, "tmp", False)
        Dim clsClassVac As New lorbetor_SummerSup
        For Each ro As DataRow In ds_.Tables("tmp").Rows
            ' When PassDate lies inside cS to cE, months are counted from the start month.
            ' Otherwise MONTH_ stays 0 unless the case below applies.
            If ro("PassDate") >= cS.Value.Date And ro("PassDate") <= cE.Value.Date Then
                sDay_Start = ro("StartDate")
                ' Counts months inclusively from the start month to the month of cE, across a year
                ' end too. A March start with cE in June gives 4, a November start with cE in March
                ' of the next year 5.
                ro("MONTH_") = DateDiff(DateInterval.Month, sDay_Start, cE.Value.Date) + 1
            Else

                ro("MONTH_") = 0
                ' True when the day before cS falls in the same calendar month as cE, as when cS
                ' is the first of a month and cE ends the month before it. Only month numbers are
                ' compared, not years.
                If cS.Value.AddDays(-1).Month = cE.Value.Month Then
                    If ro("PassDate") > cE.Value.Date Then
                        sDay_Start = ro("StartDate")
                        ro("MONTH_") = DateDiff(DateInterval.Month, sDay_Start, cE.Value.Date) + 1
                    End If
                End If
            End If
            Dim Mulity_ As Integer

            ' Staff with TypeProcessSalary "M" use HP_M as the day length, and all others use
            ' HP_D.
            If ro("TypeProcessSalary") = "M" Then
                Mulity_ = LoginTime.HP_M
            Else
                Mulity_ = LoginTime.HP_D
            End If
            ' CalSummer_LORBETOR receives the person, start and pass dates, the range end, the
            ' month count and the row itself. Its result becomes New_, which is split into days,
            ' hours and minutes below.
            ro("New_") = clsClassVac.CalSummer_LORBETOR(ro("PersonID"), sDay_Start, ro("PassDate"), cE.Value.Date, ro("MONTH_"), ro)
            Dim tsum As Double = ro("New_") * Mulity_
            ' Mulity_ is treated as minutes per day, since the remainder is split by 60. Example:
            ' New_ 2.5 with Mulity_ 480 gives tsum 1200, so 2 days, 240 left, 4 hours, 0 minutes.
            ' Whole days and hours are truncated, so any fraction stays in the minutes.
            ro("New_D") = Math.Truncate(tsum / Mulity_)
            tsum = tsum Mod Mulity_
            ro("New_H") = Math.Truncate(tsum / 60)
            ro("New_M") = tsum Mod 60

        Next
        ' Binding happens after the loop, so the grid shows the finished values.
        GridEX1.SetDataBinding(ds_, "tmp")
    End Sub

    Private Sub frmCalSummerYer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim F_MonthResign As New Date
        Try
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT    SumLeave1  FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
        If ds_Table.Tables("TAM_SETUPCompany").Rows.Count > 0 Then
            ' SumLeave1 from the company setup becomes the default range start. With no setup row,
            ' cS keeps its current value.
            cS.Value = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("SumLeave1")
        End If
        ' Takes the first of this month, adds a month and steps back a day, so the first of April
        ' becomes 30 April.
        F_MonthResign = New Date(Now.Year, Now.Month, 1)
        cE.Value = F_MonthResign.AddMonths(1).AddDays(-1)
        CkTran()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' There is nothing to export until Button2 has built tmp.
        If ds_.Tables("tmp") Is Nothing Then Exit Sub
        Dim dr As New frmExportProcess
        ' A copy is added because a DataTable can belong to only one DataSet, and adding the table
        ' itself would throw.
        dr.ds_.Tables.Add(ds_.Tables("tmp").Copy)
        dr.gdxExport = GridEX1
        dr.ShowDialog()
        dr.Dispose()
    End Sub
    Public Sub CkTran()
        Try
            ' This fails harmlessly on the first call, before ckTran exists.
            ds_.Tables("ckTran").Clear()
        Catch ex As Exception

        End Try
        ' Takes the newest transfer for the company by Now_, which MovData sets from the server
        ' clock.
        sqlStr = "  select Top 1 * from  tmpTranferSummerDate  " _
        & " Where ID_Company = " & LoginTime.ID_Company & "  Order by  Now_ Desc "
        da_.GetDataset(ds_, sqlStr, "ckTran", False)
        If ds_.Tables("ckTran").Rows.Count > 0 Then
            Label1.Text = "วันที่ โอนครั้งล่าสุด  " & ds_.Tables("ckTran").Rows(0)("Year_") & " / " _
            & ds_.Tables("ckTran").Rows(0)("Month_") & " / " & ds_.Tables("ckTran").Rows(0)("Day_") & " "

        Else
            Label1.Text = "ยังไม่มีการโอนข้อมูล"
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Answering No leaves the data untouched.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอนสิทธิ์พักร้อนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        MovData()
        CkTran()
    End Sub
    Public Sub MovData()
        Dim dw(2) As Long
        Dim errMsg As String = ""
        ' Without a calculated tmp table there is nothing to transfer.
        If ds_.Tables("tmp") Is Nothing Then Exit Sub
        ' Logs the transfer with the current year and month before any rows change.
        Old_DaTA = "" & Format(Now, "yyyy/MMM") & ""
        New_DaTA = ""
        UpdateLogfile("โอนพักร้อน เพิ่มประจำเดือน", Old_DaTA, New_DaTA, "")

        ' Each person is updated in a separate transaction. A failing row is rolled back, noted for
        ' the closing message, and the loop moves on, so rows already done stay committed.
        For Each ro As DataRow In ds_.Tables("tmp").Rows
            Try
                cExecute = New connExecute("")

                cExecute.BeginTransaction()
                cmdsqlStr = "Update  TAP_DataTime  set  New_Annal_D =" & ro("New_D") _
                & " , New_Annal_H =" & ro("New_H") & " ,New_Annal_M =" & ro("New_M") _
                & "     Where PersonID =" & ro("PersonID")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                errMsg &= ro("PersonCode").ToString & " : " & ex.Message & vbCrLf
            End Try
            Application.DoEvents()
        Next
        ' Records the transfer with cE's year, month and day, plus the user name, with quotes
        ' doubled, and a timestamp. This runs even when some person updates failed.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "Insert into tmpTranferSummerDate(ID_Company,Year_,Month_,Memo_,Day_,Now_) "
            cmdsqlStr = cmdsqlStr & " values(" & LoginTime.ID_Company & "," & cE.Value.Year & "," & cE.Value.Month & ",'" & Replace(LoginTime.L_User, "'", "''") & "/" & Format(Now, "dd/MMM/yyyy hh:mm:ss") & "'," & cE.Value.Day & ",getdate()) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            errMsg &= ex.Message & vbCrLf
        End Try
        ' Any collected failures are shown together, and the success message appears only when
        ' none occurred.
        If errMsg <> "" Then
            MessageBox.Show(errMsg, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

End Class
