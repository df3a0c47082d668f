''' <summary>
''' Lists people whose start date falls between cS and cE and whose TAP_DataTime.Year_Annal is null
''' or empty, computes a prorated summer-leave entitlement for each, and can write it back. CkLoad
''' fills in default dates and calls CkTran, which shows the last transfer. Button2 runs getPerson
''' and then Cal_, which share the "tmp" table in ds_ and show it in GridEX1. Button4 runs MovData
''' to update TAP_DataTime and record the transfer, then calls CkTran again to refresh Label1. ds_
''' also holds the "ckTran" table and is copied for export.
''' </summary>
Public Class frmCalSummerProrate_Sup
    ''' <summary>
    ''' Holds the company setup row that CkLoad reads into cS.
    ''' </summary>
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Fills both the "tmp" and "ckTran" tables of ds_.
    ''' </summary>
    Dim da_ As Mydata = New Mydata(adoConn, "", "")
    Public ds_ As DataSet = New DataSet

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Sub getPerson()
        Try
            ' On the first call this creates "tmp" with the computed columns. On later calls
            ' Tables.Add throws for the duplicate name, the Catch ignores it, and the existing
            ' table is reused.
            Dim datemp As DataTable = New DataTable
            datemp.TableName = "tmp"
            datemp.Columns.Add(New DataColumn("MONTH_", GetType(Double)))
            datemp.Columns.Add(New DataColumn("New_", GetType(Double)))
            datemp.Columns.Add(New DataColumn("New_D", GetType(Double)))
            datemp.Columns.Add(New DataColumn("New_H", GetType(Double)))
            datemp.Columns.Add(New DataColumn("New_M", GetType(Double)))
            ds_.Tables.Add(datemp)

        Catch ex As Exception

        End Try
        Try
            ' Removes the previous run's rows so the refill below does not add to them.
            ds_.Tables("tmp").Clear()
        Catch ex As Exception

        End Try
        ' MONTH_ starts at 0 and Cal_ overwrites it. LoginTime.sqlForm is inserted between the
        ' column list and the TAP_DataTime join.
        sqlStr = " SELECT   PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.FnameT + ' ' + PNT_Person.LnameT as Name , 0 AS MONTH_ " & _
                 ",PNT_Person.StartDate  ,PNT_Person.TypeProcessSalary" & _
                " ,  PNT_Person.PassDate " & _
               ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID,PNT_Person.EmpTypeID,PNT_Person.LevelID,PNT_Person.PositionID " & _
            LoginTime.sqlForm & _
               "  INNER JOIN  TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID   WHERE  " & _
            "(PNT_Person.StartDate  between '" & ConvertDate(cS.Value.Date) & "' and '" & ConvertDate(cE.Value.Date) & "')  " & _
            "And   (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  " & _
              "And   (TAP_DataTime.Year_Annal is  null  or TAP_DataTime.Year_Annal = '')  Order by PNT_Person.StartDate  "

        ' The query rows go into "tmp" beside the New_ columns added above.
        da_.GetDataset(ds_, sqlStr, "tmp", False)
    End Sub
    Sub Cal_()
        Dim rowh As New lorbetor_Summer
        Dim start As Date
        For Each dr As DataRow In ds_.Tables("tmp").Rows
            ' If PassDate falls inside the range, MONTH_ counts the days from StartDate through 31
            ' December, both ends included. For example, a StartDate of 1 Oct gives 91 + 1 = 92.
            If dr("PassDate") >= cS.Value.Date And dr("PassDate") <= cE.Value.Date Then
                start = dr("StartDate")
                dr("MONTH_") = DateDiff(DateInterval.Day, start.Date, New Date(start.Year, 12, 31)) + 1
            Else
                dr("MONTH_") = 0
                '  end 12  and month  first
                If cE.Value.Month = 12 Then
                    If dr("PassDate") > cE.Value.Date Then
                        start = dr("StartDate")

                        dr("MONTH_") = DateDiff(DateInterval.Day, start.Date, New Date(start.Year, 12, 31)) + 1
                    End If
                Else
                    dr("New_") = 0
                    dr("New_D") = 0
                    dr("New_H") = 0
                    dr("New_M") = 0
                    Continue For
                End If

            End If

            Dim HP As Integer
            ' HP depends on the salary type: "M" uses LoginTime.HP_M and any other value uses
            ' HP_D.
            If dr("TypeProcessSalary") = "M" Then
                HP = LoginTime.HP_M
            Else
                HP = LoginTime.HP_D
            End If
            ' The method also receives the row itself. Its result is treated as a number of days
            ' in the conversion below.
            dr("New_") = rowh.CalSummer_LORBETOR(dr("PersonID"), start, dr("PassDate"), cE.Value.Date, dr("MONTH_"), dr)

            ' New_ is converted to days, hours and minutes, with the remainder after whole days
            ' treated as minutes. For example, New_ = 2.5 and HP = 480 gives entitledMinutes = 1200, then D =
            ' 2, H = 4 and M = 0.
            Dim entitledMinutes As Double = dr("New_") * HP

            dr("New_D") = Math.Truncate(entitledMinutes / HP)
            entitledMinutes = entitledMinutes Mod HP
            dr("New_H") = Math.Truncate(entitledMinutes / 60)
            dr("New_M") = entitledMinutes Mod 60
        Next

        ' Binding happens after the loop, so the grid shows the computed columns.
        GridEX1.SetDataBinding(ds_, "tmp")
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        getPerson()
        Cal_()
    End Sub
    ''' <summary>
    ''' Sets the default range. cS comes from the company's SumLeave1 when a setup row exists. cE is
    ''' the last day of the current month: in February 2024, 1 Feb plus one month is 1 Mar, minus
    ''' one day is 29 Feb.
    ''' </summary>
    Sub CkLoad()
        Try
            ' Clear sits inside a Try because the table does not exist on the first call.
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "SELECT    SumLeave1  FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
        If ds_Table.Tables("TAM_SETUPCompany").Rows.Count > 0 Then
            cS.Value = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("SumLeave1")

        End If
        Dim GetDate As Date = New Date(Now.Year, Now.Month, 1)

        cE.Value = GetDate.AddMonths(1).AddDays(-1)

        CkTran()
    End Sub
    Private Sub frmCalSummerProrate_Sup_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        ' Export is possible only after a calculation has created "tmp". The export form gets a
        ' copy of the table.
        If ds_.Tables("tmp") Is Nothing Then
            Exit Sub
        End If
        Dim FrmEx As New frmExportProcess
        FrmEx.ds_.Tables.Add(ds_.Tables("tmp").Copy)
        FrmEx.gdxExport = GridEX1
        FrmEx.ShowDialog()
        FrmEx.Dispose()
    End Sub
    Sub CkTran()
        Try
            ds_.Tables("ckTran").Clear()
        Catch ex As Exception

        End Try
        ' Reads the most recent transfer for the company, ordered by Now_, and shows its
        ' Year_/Month_/Day_ in Label1.
        sqlStr = "  select Top 1 * from  tmpTranferSummerDate  " & _
                " Where ID_Company = " & LoginTime.ID_Company & _
                "  Order by  Now_ Desc "
        da_.GetDataset(ds_, sqlStr, "ckTran", False)
        If ds_.Tables("ckTran").Rows.Count > 0 Then
            Label1.Text = "วันที่ โอนครั้งล่าสุด  " & ds_.Tables("ckTran").Rows(0)("Year_") & " / " & ds_.Tables("ckTran").Rows(0)("Month_") & " / " & ds_.Tables("ckTran").Rows(0)("Day_") & " "

        Else
            Label1.Text = "ยังไม่มีการโอนข้อมูล"
        End If

    End Sub
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอนสิทธิ์พักร้อนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        MovData()
        CkTran()
    End Sub
    Sub MovData()
        Dim errMsg As String = ""
        If ds_.Tables("tmp") Is Nothing Then Exit Sub
        ' One log entry is written for the whole transfer before any rows are updated.
        Old_DaTA = "" & Format(Now, "yyyy/MMM") & ""
        New_DaTA = ""
        UpdateLogfile("โอนพักร้อน เพิ่มประจำเดือน", Old_DaTA, New_DaTA, "")
        For Each dr As DataRow In ds_.Tables("tmp").Rows
            ' Rows whose days, hours and minutes are all zero are skipped.
            If dr("New_D") = 0 And dr("New_H") = 0 And dr("New_M") = 0 Then
            Else
                Try
                    ' Each person is updated in a separate transaction, so a failure rolls back
                    ' only that person. Their PersonCode and the error are collected and the loop
                    ' continues. Setting Year_Annal to '0' means getPerson's null-or-empty filter
                    ' no longer returns that person.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "Update  TAP_DataTime  set  New_Annal_D =" & dr("New_D") & " , New_Annal_H =" & dr("New_H") & " ,New_Annal_M =" & dr("New_M") & " ,Year_Annal='0'    Where PersonID =" & dr("PersonID")
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()
                    errMsg &= dr("PersonCode").ToString & " : " & ex.Message & vbCrLf
                End Try
            End If
            ' Lets the UI process messages during a long loop.
            Application.DoEvents()
        Next
        ' The transfer record is inserted even if some people failed. Its date fields come from
        ' cE, and Memo_ holds the user name with quotes doubled, plus a timestamp.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "Insert into tmpTranferSummerDate(ID_Company,Year_,Month_,Memo_,Day_,Now_) " & _
                        " values(" & LoginTime.ID_Company & "," & cE.Value.Year & "," & cE.Value.Month & ",'" & Replace(LoginTime.L_User, "'", "''") & "/" & Format(Now, "dd/MMM/yyyy hh:mm:ss") & "'," & cE.Value.Day & ",getdate()) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            errMsg &= ex.Message & vbCrLf
        End Try
        ' All collected errors appear in one message. Otherwise, a single success message is
        ' shown.
        If errMsg <> "" Then
            MessageBox.Show(errMsg, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


End Class
