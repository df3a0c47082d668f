' Totals each active employee's unfinished-work time and used time over a chosen date range, shows
' the remaining balance in a grid, and can carry positive balances forward as new
' TAP_Unfinish_Work rows. On load, LoadDate reads the company's TAP_Unfinish_WorkTRDate row,
' creating it if absent, to prefill the transfer date and count date. Cal21 fills the "Data" table
' in the shared ds_Table. Button2 writes its T2 values back, Button4 exports it, and both need
' Cal21 to have run first. Button3 saves Date_Count on its own.
Imports System.IO
Public Class frmUnfinish
    ''' <summary>
    ''' Shared by Cal21, Button2 and Button4. It holds the person list "CalL21", the per-person
    ''' detail tables and the result table "Data".
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ckcomboEmp As Boolean
    Private LoadTableMaster As New ConnLoadTableMaster
    Dim CKSumOT_LeaveOT As Boolean
    Private Sub frmOTTranfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ccbDateS.Value = Now

        ccbDateE.Value = Now
        DateTr.Value = Now
        Call LoadDate()
        ' Grid column captions come from the login's labels for the six grouping columns that
        ' Cal21 copies into each "Data" row.
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        gexPerson.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4
        gexPerson.Tables(0).Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5
        gexPerson.Tables(0).Columns("Cmb6NameT").Caption = LoginTime.L_Cmb6

        Call SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")

    End Sub
    ''' <summary>
    ''' Prefills DateTr and CalendarCombo1 from the company's settings row, or creates that row so
    ''' the later Updates in Button2 and Button3 have a row to change.
    ''' </summary>
    Sub LoadDate()
        Dim ds As New DataSet
        Dim da As New Mydata(adoConn, "", "")

        ds.Clear()
        Reset()
        sqlStr = " SELECT * FROM   TAP_Unfinish_WorkTRDate" & _
                 "  Where ID_Company=" & LoginTime.ID_Company
        da.GetDataset(ds, sqlStr, "TAP_Unfinish_WorkTRDate", False)
        If ds.Tables("TAP_Unfinish_WorkTRDate").Rows.Count > 0 Then
            Try
                ' An empty or unconvertible Date_S is ignored, leaving DateTr at Now as set in
                ' Load.
                DateTr.Value = CDate(ds.Tables("TAP_Unfinish_WorkTRDate").Rows(0)("Date_S"))
            Catch ex As Exception
            End Try
            Try
                ' A missing Date_Count shows the calendar as empty instead of a date.
                CalendarCombo1.Value = CDate(ds.Tables("TAP_Unfinish_WorkTRDate").Rows(0)("Date_Count"))
            Catch ex As Exception
                CalendarCombo1.IsNullDate = True
            End Try

        Else
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Only ID_Company is written. Date_S and Date_Count are filled later by Button2
                ' and Button3.
                cmdsqlStr = " insert into TAP_Unfinish_WorkTRDate(ID_Company) " & _
                            " Values (" & LoginTime.ID_Company & " ) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Cal21()
    End Sub
    ''' <summary>
    ''' Runs one pair of queries per listed person and adds a "Data" row only when either query
    ''' returns rows. Progress and UI repaint happen after each person.
    ''' </summary>
    Sub Cal21()
        Dim str(10) As String
        Dim dr, dr_Cal21, dr_L As DataRow

        Dim TTr(2) As Date
        Dim Nstr As Double
        Dim RESULT() As Long
        Dim dStart, dEnd As Date


        ' Only the date part is used, so the range covers whole days from dStart to dEnd.
        dStart = ccbDateS.Value.Date
        dEnd = ccbDateE.Value.Date
        Try
            ds_Table.Tables("Age").Clear()
            Reset()

        Catch ex As Exception

        End Try
        Dim sDate As String
        sDate = ""
        ' On the first run "CalL21" does not exist yet, so Clear throws and the error is ignored.
        ' Later runs empty it before refilling.
        Try
            ds_Table.Tables("CalL21").Clear()

        Catch ex As Exception

        End Try
        ' Lists active, non-deleted people of the login company joined to TAP_DataTime, ordered by
        ' person code.
        sqlStr = LoginTime.sqlPersonName & LoginTime.sqlForm & _
                 " INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  " & _
                 "Where   PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 " & _
                 " and PNT_Person.CompanyID= " & LoginTime.ID_Company & _
                 " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "CalL21", False)

        RESULT = New Long(2) {}
        Call ckTE()
        RESULT(0) = 0
        RESULT(1) = 0
        RESULT(2) = 0
        XtraProgressBar1.BarValue = 0
        RESULT(0) = ds_Table.Tables("CalL21").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        ' On later runs, adding a second table named "Data" throws and the error is swallowed, so
        ' the existing table is kept and emptied below.
        Try
            Dim dtd As New DataTable
            dtd.TableName = "Data"
            dtd.Columns.Add(New DataColumn("PersonID", GetType(Double)))
            dtd.Columns.Add(New DataColumn("Personcode", GetType(String)))
            dtd.Columns.Add(New DataColumn("Name", GetType(String)))
            dtd.Columns.Add(New DataColumn("T0", GetType(String)))
            dtd.Columns.Add(New DataColumn("T1", GetType(String)))
            dtd.Columns.Add(New DataColumn("T2", GetType(String)))

            dtd.Columns.Add(New DataColumn("Cmb1NameT", GetType(String)))
            dtd.Columns.Add(New DataColumn("Cmb2NameT", GetType(String)))
            dtd.Columns.Add(New DataColumn("Cmb3NameT", GetType(String)))
            dtd.Columns.Add(New DataColumn("Cmb4NameT", GetType(String)))
            dtd.Columns.Add(New DataColumn("Cmb5NameT", GetType(String)))
            dtd.Columns.Add(New DataColumn("Cmb6NameT", GetType(String)))


            ds_Table.Tables.Add(dtd)
        Catch ex As Exception

        End Try

        Try
            ds_Table.Tables("Data").Clear()

        Catch ex As Exception

        End Try
        gexPerson.DataBindings.Clear()

        For Each dr_L In ds_Table.Tables("CalL21").Rows
            Try
                ds_Table.Tables("TAP_Unfinish_Work").Clear()
            Catch ex As Exception

            End Try
            ' BETWEEN includes both end dates.
            sqlStr = " Select  * From TAP_Unfinish_Work " & _
            " Where PersonID= " & dr_L("PersonID") & _
            " and Date_  between '" & ConvertDate(dStart) & "' and '" & ConvertDate(dEnd) & "'"
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_Unfinish_Work", False)

            'Use
            Try
                ds_Table.Tables("TAP_Unfinish_Work_Use").Clear()
            Catch ex As Exception

            End Try
            sqlStr = " Select   * From TAP_Unfinish_Work_Use " & _
            " Where PersonID= " & dr_L("PersonID") & _
            "    and Date_  between '" & ConvertDate(dStart) & "' and '" & ConvertDate(dEnd) & "'"
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_Unfinish_Work_Use", False)

            If (ds_Table.Tables("TAP_Unfinish_Work").Rows.Count > 0) Or _
               (ds_Table.Tables("TAP_Unfinish_Work_Use").Rows.Count > 0) Then
                dr_Cal21 = ds_Table.Tables("Data").NewRow()
                dr_Cal21("PersonID") = dr_L("PersonID")
                dr_Cal21("Personcode") = dr_L("PersonCode")
                dr_Cal21("Name") = dr_L("NName")

                dr_Cal21("Cmb1NameT") = dr_L("Cmb1NameT")
                dr_Cal21("Cmb2NameT") = dr_L("Cmb2NameT")
                dr_Cal21("Cmb3NameT") = dr_L("Cmb3NameT")
                dr_Cal21("Cmb4NameT") = dr_L("Cmb4NameT")
                dr_Cal21("Cmb5NameT") = dr_L("Cmb5NameT")
                dr_Cal21("Cmb6NameT") = dr_L("Cmb6NameT")

                ' All three totals are in minutes. Option inference makes them integers, so \ and
                ' Mod give whole hours and remaining minutes.
                Dim Sum = 0
                Dim SumU = 0
                Dim SumR = 0
                For Each dr In ds_Table.Tables("TAP_Unfinish_Work").Rows
                    Try
                        ' Time_ is read as "hours:minutes". For "1:30" and "0:45", Sum becomes 90
                        ' + 45 = 135 and T0 becomes "2:15". A value without a colon still adds its
                        ' hours before str(1) throws, and the catch then skips only the minutes.
                        str = Split(dr("Time_"), ":")
                        Sum = Sum + Val(str(0) & "") * 60
                        Sum = Sum + Val(str(1) & "")
                    Catch ex As Exception

                    End Try

                Next
                If Sum > 0 Then
                    ' Format pads minutes to two digits, so 125 minutes shows as "2:05". A zero
                    ' total leaves T0 null.
                    dr_Cal21("T0") = Sum \ 60 & ":" & Format(Sum Mod 60, "00")
                End If

                For Each dr In ds_Table.Tables("TAP_Unfinish_Work_Use").Rows

                    Try
                        ' Used time comes from the Shift_ column of TAP_Unfinish_Work_Use, not
                        ' Time_.
                        str = Split(dr("Shift_"), ":")
                        SumU = SumU + Val(str(0) & "") * 60
                        SumU = SumU + Val(str(1) & "")

                    Catch ex As Exception

                    End Try

                Next
                If SumU > 0 Then
                    dr_Cal21("T1") = SumU \ 60 & ":" & Format(SumU Mod 60, "00")
                End If
                ' The remaining balance is the worked total minus the used total. With Sum = 135
                ' and SumU = 60, SumR = 75 and T2 becomes "1:15". A zero or negative balance
                ' leaves T2 null, so Button2 skips that person.
                SumR = Sum - SumU
                If SumR > 0 Then
                    dr_Cal21("T2") = SumR \ 60 & ":" & Format(SumR Mod 60, "00")
                End If

                ds_Table.Tables("Data").Rows.Add(dr_Cal21)
            End If

            RESULT(1) = RESULT(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' For example, 25 of 200 persons sets the bar to Int(12.5) = 12.
                If RESULT(1) Mod 10 <> 0 Then XtraProgressBar1.BarValue = Int(RESULT(1) / RESULT(0) * 100)
            End If
            ' Lets the form repaint the progress bar between per-person queries.
            System.Windows.Forms.Application.DoEvents()
        Next
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False
        gexPerson.SetDataBinding(ds_Table, "Data")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' "Data" exists only after Cal21 has run at least once.
        If ds_Table.Tables("Data") Is Nothing Then Exit Sub
        If MessageBox.Show("คุณต้องการที่จะทำการโอนข้อมูลคงเหลือใช่หรือไม่", "คำเตือน", MessageBoxButtons.YesNo, MessageBoxIcon.Stop) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim RESULT(2) As Long
        RESULT(0) = 0
        RESULT(1) = 0
        RESULT(2) = 0
        XtraProgressBar1.BarValue = 0
        RESULT(0) = ds_Table.Tables("Data").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        ' FileMode.Create empties the log each run, so it holds only this transfer's per-row
        ' errors.
        Dim FS As New FileStream(Application.StartupPath & "\TmpFileTime\TAP_Unfinish_Work.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim SW As New StreamWriter(FS)

        Dim ErrMSg As String = ""

        For Each dr As DataRow In ds_Table.Tables("Data").Rows
            ' Only rows with a positive remaining balance are carried forward.
            If dr("T2") & "" <> "" Then
                Try

                    ' Each person is inserted and committed separately, so one failure rolls back
                    ' only that row and is logged with code, name and message.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " insert into TAP_Unfinish_Work (PersonID,Date_,Note_,Time_,Type_ ,Shift_,NoLate)" & _
                                "Values (?,?,?,?,?,?,?) "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@P1", "NM", dr("personid"))
                    ' The carried balance is dated on DateTr, with a note naming the source date
                    ' range.
                    cExecute.sqlParameter_Value("@P2", "D", DateTr.Value.Date)
                    cExecute.sqlParameter_Value("@P3", "NV", "ยกยอดค้างเวร คงเหลือ ระหวางวันที่  " & Format(ccbDateS.Value.Date, "dd/MM/yy") & "-" & Format(ccbDateE.Value.Date, "dd/MM/yy"))
                    ' T2 is already in "hours:minutes" form. When the new row's date falls inside
                    ' a later Cal21 range, it adds to that person's T0 like any other Time_ value.
                    cExecute.sqlParameter_Value("@P4", "NV", (dr("T2") & ""))
                    cExecute.sqlParameter_Value("@P5", "B", False)
                    cExecute.sqlParameter_Value("@P6", "NV", "0")
                    cExecute.sqlParameter_Value("@P7", "B", False)

                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    SW.WriteLine("Error = " & dr("Personcode") & "-" & dr("Name") & "-" & ex.Message)
                End Try

                cExecute.Close()
            End If
            RESULT(1) = RESULT(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If RESULT(1) Mod 10 <> 0 Then XtraProgressBar1.BarValue = Int(RESULT(1) / RESULT(0) * 100)
            End If
        Next
        SW.Close()
        FS.Close()
        ' The transfer date is stamped even if some rows failed. ErrMSg only reports a failure of
        ' this update, while row failures go to the log file.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "Update TAP_Unfinish_WorkTRDate  set Date_S=? , TrDate = getdate() " & _
                        " Where ID_Company = " & LoginTime.ID_Company

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter_Value("@P1", "D", DateTr.Value.Date)
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()
            ErrMSg = ex.Message
        End Try

        If ErrMSg = "" Then
            MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(ErrMSg, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        xgp1.Visible = False
        xgp2.Visible = False
        ' The log is opened in Notepad only when at least one row failed and wrote a line.
        Dim info1 As New IO.FileInfo(Application.StartupPath & "\TmpFileTime\TAP_Unfinish_Work.txt")
        If info1.Length > 0 Then
            System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\TAP_Unfinish_Work.txt")
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim langSwitched As Boolean = False
        Try
            Dim F As New frmExportProcess
            ' If Cal21 has not run, "Data" is Nothing and the Copy call throws into the catch
            ' below.
            F.ds_.Tables.Add(ds_Table.Tables("Data").Copy())
            F.gdxExport = gexPerson
            Call ckTE()
            ' Set only after ckTE returns, so the Finally calls ckTh only when ckTE has actually
            ' run.
            langSwitched = True
            F.Old_DaTA_ = "Export Excel"
            F.New_DaTA_ = Me.Name
            F.ShowDialog()
            F.Dispose()


        Catch ex As Exception
            ' Style 48 shows the message with the exclamation icon.
            MsgBox(ex.Message, 48)
        Finally
            If langSwitched Then Call ckTh()
        End Try
    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            ' Only the button tagged 13 is handled, and it closes the form.
            Case 13
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Saves the chosen Date_Count into the company's row that LoadDate ensures exists.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "Update TAP_Unfinish_WorkTRDate  set Date_Count=?  " & _
                        " Where ID_Company = " & LoginTime.ID_Company

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter_Value("@P1", "D", CalendarCombo1.Value.Date)
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
