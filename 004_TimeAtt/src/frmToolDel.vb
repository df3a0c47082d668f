''' <summary>
''' Deletes chosen kinds of time-attendance data from the database, by date range or by year, and
''' can copy raw punches and daily results back from the matching tables with a "1" suffix. Button2
''' asks for confirmation and a password that is compared with My.Settings.ToolDelPassword, then
''' runs each checked section in a fixed order. The date-range sections walk the range one day at a
''' time; each day gets its own connExecute transaction, an XtraProgressBar1 update and a DoEvents
''' call. All sections share the module-level cExecute and cmdsqlStr, and the PageS/Page counters,
''' which each section resets before use. Button3 performs the copy-back for two sections, Button4
''' opens a database-check form behind the same password, and LoadLang swaps in English captions
''' when Lang is "E".
''' </summary>
Public Class frmToolDel
    Sub LoadLang()
        ' Captions change only in English mode; in any other mode the designer captions stay as
        ' they are.
        If Lang = "E" Then
            ' LoadLabel is called with the form's name before the five Ck_Label lookups, which are
            ' keyed by that same name and an index from 1 to 5.
            LoginTime.LoadLabel(Me.Name)

            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            GroupBox2.Text = LoginTime.Ck_Label(Me.Name, 2)
            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 3)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 4)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 5)
            ' The remaining group boxes and Label1 get fixed English text rather than a Ck_Label
            ' lookup.
            GroupBox8.Text = "Choose year for Diligent"
            GroupBox7.Text = "Choose year for setting Shift work(Master/person)"
            GroupBox6.Text = "Choose year for send data to payroll system"
            GroupBox3.Text = "Choose date for row data (Time in/out)"
            GroupBox4.Text = "Choose date for Request normal Overtime"
            GroupBox5.Text = "Choose date for Request Spceial Overtime"
            Label1.Text = "Delte data get validation data beforce delete data because data can not restored"

        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' PageS(0) holds the number of days in the range, PageS(1) the days handled so far and
        ' PageS(2) the days that failed. Page(1) is the current day and Page(2) the last day;
        ' Page(0) is not used.
        Dim PageS(2) As Long
        Dim Page(2) As Date
        ' Answering No ends the handler before the password is asked for and before anything is
        ' logged or deleted.
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลระบบใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The input form is shown modally, so txtInput is read only after the user closes it.
        Dim F As New frmShowInpout
        F.Text = TMsg.ข้อความ + "......."
        F.lblDefal.Text = TMsg.รหัสผ่าน + "......."
        F.ShowDialog()
        ' A wrong entry stops every section. String.Concat(..., "") turns a Nothing text into a
        ' string, so a blank entry exits silently and only a non-blank wrong entry shows the error
        ' box.
        If F.txtInput.Text <> My.Settings.ToolDelPassword Then
            If String.Concat(F.txtInput.Text, "") = "" Then
            Else
                MessageBox.Show(TMsg.รหัสผ่านไม่ถูกต้อง, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If

        ' Each checked section runs on its own, in this order: raw time, normal OT, daily results,
        ' leave forms, special OT, timesheet year, shift-work year, diligent year, SAP temp. A
        ' failure in one section does not skip the sections after it.
        If ChekTimeDip.Checked = True Then
            ' The log entry, with the start and end dates, is written before any row is deleted.
            UpdateLogfile("Delete Data Time In OUT", TimeDip1.Value.Date & "", TimeDip2.Value.Date & "", "")
            Dim errText As String = ""

            PageS(0) = 0
            PageS(1) = 0
            PageS(2) = 0
            XtraProgressBar1.BarValue = 0
            Page(1) = TimeDip1.Value.Date
            Page(2) = TimeDip2.Value.Date
            ' The count is inclusive. For example, a range from the 1st to the 5th gives DateDiff
            ' 4, plus 1, so 5 days. If the end date is before the start date, the While loop below
            ' never runs.
            PageS(0) = (DateDiff(DateInterval.Day, Page(1), Page(2))) + 1
            xgp1.Visible = True
            xgp2.Visible = True
            ' Refresh paints the newly shown progress panels before the loop keeps the UI thread
            ' busy.
            Me.Refresh()
            While Page(1).Date <= Page(2).Date
                PageS(1) = PageS(1) + 1

                ' Once BarValue reaches BarMax, the bar and its text stop updating for the rest of
                ' the range.
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' The bar shows the percentage of days handled so far. For example, day 2 of 5
                    ' gives Int(0.4 * 100) = 40.
                    XtraProgressBar1.BarValue = Int((PageS(1) / PageS(0)) * 100)
                    XtraProgressBar1.TextBegin = " ข้อมูลดิบ  " + Format(Page(1), "dd/MM/yyyy") + "... "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                ' Every day opens a new connExecute with its own transaction. Days already
                ' committed stay deleted even if a later day fails.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' ConvertDate turns the day into the text literal that is matched for equality
                    ' against DateI.
                    cmdsqlStr = "  DELETE FROM TAP_TimeInOut  WHERE  (TAP_TimeInOut.DateI   =  '" & ConvertDate(Page(1).Date) & "'    )  "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' A failed day is rolled back and counted. errText is overwritten each time,
                    ' so only the last failure's message is shown.
                    cExecute.Rollback()
                    PageS(2) = PageS(2) + 1
                    errText = ex.Message
                End Try

                Page(1) = Page(1).AddDays(1)
                ' DoEvents handles queued window messages between days, so the bar repaints;
                ' clicks and other input are also processed while the loop runs.
                Application.DoEvents()
            End While
            ' Close acts on the connExecute object created in the last iteration.
            cExecute.Close()

            ' If even one day failed, the last error message is shown instead of the completion
            ' message.
            If PageS(2) > 0 Then
                MessageBox.Show(errText, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show(TMsg.ลบ + TMsg.เสร็จเรียบร้อย + " ข้อมูลดิบ  ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        ' Normal OT uses the same day-by-day loop on TAP_OTNormal.OT_Date. Failed days are rolled
        ' back without counting, and the completion message is always shown.
        If ChkOT.Checked = True Then
            UpdateLogfile("Delete Data OT", Tot1.Value.Date & "", Tot2.Value.Date & "", "")

            PageS(0) = 0
            PageS(1) = 0
            PageS(2) = 0
            XtraProgressBar1.BarValue = 0
            Page(1) = Tot1.Value.Date
            Page(2) = Tot2.Value.Date
            PageS(0) = (DateDiff(DateInterval.Day, Page(1), Page(2))) + 1
            xgp1.Visible = True
            xgp2.Visible = True
            Me.Refresh()
            While Page(1).Date <= Page(2).Date
                PageS(1) = PageS(1) + 1

                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int((PageS(1) / PageS(0)) * 100)
                    XtraProgressBar1.TextBegin = " ข้อมูลโอทีปกติ   " + Format(Page(1), "dd/MM/yyyy") + "... "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "  DELETE   FROM  TAP_OTNormal WHERE   (TAP_OTNormal.OT_Date  =  '" & ConvertDate(Page(1).Date) & "'    )  "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                Page(1) = Page(1).AddDays(1)
                Application.DoEvents()
            End While
            cExecute.Close()

            MessageBox.Show(TMsg.ลบ + TMsg.เสร็จเรียบร้อย + " ข้อมูลโอทีปกติ  ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Daily results are deleted day by day, but only for people of the logged-in company,
        ' through the join with PNT_Person.
        If ckdel1.Checked = True Then
            UpdateLogfile("Delete Data After Process Day", ccb1.Value.Date & "", ccb2.Value.Date & "", "")

            PageS(0) = 0
            PageS(1) = 0
            PageS(2) = 0
            XtraProgressBar1.BarValue = 0
            Page(1) = ccb1.Value.Date
            Page(2) = ccb2.Value.Date
            PageS(0) = (DateDiff(DateInterval.Day, Page(1), Page(2))) + 1
            xgp1.Visible = True
            xgp2.Visible = True
            Me.Refresh()
            While Page(1).Date <= Page(2).Date
                PageS(1) = PageS(1) + 1

                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int((PageS(1) / PageS(0)) * 100)
                    XtraProgressBar1.TextBegin = " หลังการประมวล   " + Format(Page(1), "dd/MM/yyyy") + "... "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The DELETE names TAM_TimeDay as its target, so only rows of that table are
                    ' removed; PNT_Person serves only as a filter. ID_Company is added without
                    ' quotes and is compared as a number.
                    cmdsqlStr = " DELETE TAM_TimeDay FROM TAM_TimeDay INNER JOIN PNT_Person ON  TAM_TimeDay.PersonID = PNT_Person.PersonID  WHERE  (TAM_TimeDay.workday = '" & ConvertDate(Page(1).Date) & "'  ) and PNT_Person.CompanyID = " & LoginTime.ID_Company & ""
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                Page(1) = Page(1).AddDays(1)
                Application.DoEvents()
            End While
            cExecute.Close()

            MessageBox.Show(TMsg.ลบ + TMsg.เสร็จเรียบร้อย + " หลังการประมวล  ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Leave forms are not removed. StatusDel is set to 1 in a single statement and transaction
        ' for the whole range, limited to the logged-in company.
        If ckl.Checked = True Then
            UpdateLogfile("Delete Data TAP_LeaveForm", L1.Value.Date & "", L2.Value.Date & "", "")

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The statement is built from six pieces joined by String.Concat: the fixed text,
                ' the start date, a separator, the end date, a closing part and the company ID.
                ' BETWEEN includes both end dates.
                Dim ss(5) As String
                ss(0) = "  Update TAP_LeaveForm   set TAP_LeaveForm.StatusDel = 1  FROM TAP_LeaveForm  INNER JOIN PNT_Person ON  TAP_LeaveForm.PersonID = PNT_Person.PersonID  WHERE  (" & _
                    "TAP_LeaveForm.Leave_DateS between  '"
                ss(1) = ConvertDate(L1.Value.Date)
                ss(2) = "'  and  '"
                ss(3) = ConvertDate(L2.Value.Date)
                ss(4) = "' ) and PNT_Person.CompanyID = "
                ss(5) = LoginTime.ID_Company

                cmdsqlStr = String.Concat(ss)
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                ' Success is reported only after the commit. Any exception rolls back the whole
                ' range and shows its message.
                MessageBox.Show(TMsg.ลบ + TMsg.เสร็จเรียบร้อย + " ใบลา  ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            cExecute.Close()
        End If

        ' Special OT is deleted across the whole range in one statement, with no company filter.
        ' The completion message below is shown even after a rollback.
        If ckOTS.Checked = True Then
            UpdateLogfile("Delete Data OT พิเศษ", OTs1.Value.Date & "", OTS2.Value.Date & "", "")

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "  DELETE   FROM  TAP_OTSpecial WHERE   (TAP_OTSpecial.Date_OTSpecial   between  '" & ConvertDate(OTs1.Value.Date) & "'  and  '" & ConvertDate(OTS2.Value.Date) & "' )  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            MessageBox.Show(TMsg.ลบ + TMsg.เสร็จเรียบร้อย + " ข้อมูลโอทีปกติพิเศษ  ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        If ckTimeTopay.Checked = True Then
            UpdateLogfile("Delete Data  TimeSheet", String.Concat(txt_TimeSheet.Text, ""), "", "")

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The year text is compared as a quoted string, with single quotes doubled. For
                ' example, txt_TimeSheet "12" produces TSYear='12'.
                cmdsqlStr = "  DELETE   FROM  TAP_TimeSheet  WHERE   TAP_TimeSheet.TSYear=" & "'" + txt_TimeSheet.Text.Replace("'", "''") + "'"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            MessageBox.Show(TMsg.ลบ + TMsg.เสร็จเรียบร้อย + " ข้อมูลส่งระบบเงินเดือน  ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' The shift-work year goes through Val, so leading digits are used and any other text
        ' counts as 0. For example, Val("12ab") gives 12.
        If ckWork.Checked = True Then
            UpdateLogfile("Delete Data  TAM_Work", String.Concat(txtWork.Text, ""), "", "")
            ' workFailed decides whether the shift template delete runs and whether the success
            ' message appears.
            Dim workFailed As Boolean = False

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "  DELETE   FROM  TAM_Work  WHERE   TAM_Work.Work_Year=" & Val(txtWork.Text) & ""
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                workFailed = True
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            cExecute.Close()

            ' The shift template details use a second, separate transaction, run only when the
            ' TAM_Work delete succeeded. TAM_Work rows stay deleted even if this part rolls back.
            If Not workFailed Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "  DELETE   FROM  TAM_ShifttemplateDetail  WHERE   TAM_ShifttemplateDetail.Work_Year=" & Val(txtWork.Text) & ""
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    workFailed = True
                    MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                cExecute.Close()
            End If

            ' The success message appears only when both the TAM_Work delete and the template
            ' delete committed; each failure has already shown its own error.
            If Not workFailed Then MessageBox.Show(TMsg.ลบ + TMsg.เสร็จเรียบร้อย + " ข้อมูลการตั้งกะงาน (แม่แบบ/แต่ละคน)  ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Diligent data is deleted by the number Val gives for TxtDiligent. The completion message
        ' is shown whether or not the delete committed.
        If ckDiligent.Checked = True Then
            UpdateLogfile("Delete Data  TAP_Diligent", String.Concat(TxtDiligent.Text, ""), "", "")

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "  DELETE   FROM  TAP_Diligent  WHERE   TAP_Diligent.Diligent_Year=" & Val(TxtDiligent.Text) & ""
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            MessageBox.Show(TMsg.ลบ + TMsg.เสร็จเรียบร้อย + "  การคิดเบี้ยขยัน  ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Temporary SAP export rows are deleted day by day on Date_. Failures are rolled back
        ' without being reported.
        If CheckBox1.Checked = True Then
            UpdateLogfile("Delete Data Temp Time To SAP", BT1.Value.Date & "", BT2.Value.Date & "", "")

            PageS(0) = 0
            PageS(1) = 0
            PageS(2) = 0
            XtraProgressBar1.BarValue = 0
            Page(1) = BT1.Value.Date
            Page(2) = BT2.Value.Date
            PageS(0) = (DateDiff(DateInterval.Day, Page(1), Page(2))) + 1
            xgp1.Visible = True
            xgp2.Visible = True
            Me.Refresh()
            While Page(1).Date <= Page(2).Date
                PageS(1) = PageS(1) + 1

                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int((PageS(1) / PageS(0)) * 100)
                    XtraProgressBar1.TextBegin = " ข้อมูลที่ส่งไป SAP " + Format(Page(1), "dd/MM/yyyy") + "... "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "  DELETE FROM TMP_TmpBKK_to_Sap  WHERE  Date_  =  '" & ConvertDate(Page(1).Date) & "'"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                Page(1) = Page(1).AddDays(1)
                Application.DoEvents()
            End While
            cExecute.Close()

            MessageBox.Show(TMsg.ลบ + TMsg.เสร็จเรียบร้อย + " ข้อมูลที่ส่งไป SAP  ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The progress panels are hidden after all sections, including when nothing was checked.
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' Closes the form without deleting anything.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every date picker starts on today, so each range covers one day until the user changes it.
    ''' </summary>
    Private Sub frmToolDel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        ccb1.Value = Now
        ccb2.Value = Now
        L1.Value = Now
        L2.Value = Now
        TimeDip1.Value = Now
        TimeDip2.Value = Now
        Tot1.Value = Now
        Tot2.Value = Now
        OTs1.Value = Now
        OTS2.Value = Now
        ' BT1 and BT2 are set to today only when LoginTime.TypeProcess is 49. Otherwise GroupBox9
        ' is hidden and the form height is set to 361.
        If LoginTime.TypeProcess = 49 Then
            BT1.Value = Now
            BT2.Value = Now
        Else
            GroupBox9.Visible = False
            Me.Height = 361
        End If
        ' In English mode Button4 takes its caption from TMsg. All other captions come from
        ' LoadLang.
        If Lang = "E" Then
            Button4.Text = TMsg.ตรวจสอบฐานข้อมูล
        End If

    End Sub

    ''' <summary>
    ''' Copies rows back for each day of the range, from TAP_TimeInOut1 into TAP_TimeInOut and from
    ''' TAM_TimeDay1 into TAM_TimeDay. Only these two sections are handled here. No confirmation or
    ''' password is asked for, unlike Button2.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim PageS(2) As Long
        Dim Page(2) As Date
        ' The raw-time copy writes no log entry and reports no failures. Failed days are rolled
        ' back and skipped.
        If ChekTimeDip.Checked = True Then
            PageS(0) = 0
            PageS(1) = 0
            PageS(2) = 0
            XtraProgressBar1.BarValue = 0
            Page(1) = TimeDip1.Value.Date
            Page(2) = TimeDip2.Value.Date
            PageS(0) = (DateDiff(DateInterval.Day, Page(1), Page(2))) + 1
            xgp1.Visible = True
            xgp2.Visible = True
            Me.Refresh()
            While Page(1).Date <= Page(2).Date
                PageS(1) = PageS(1) + 1

                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int((PageS(1) / PageS(0)) * 100)
                    XtraProgressBar1.TextBegin = " ข้อมูลดิบ  " + Format(Page(1), "dd/MM/yyyy") + "... "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' INSERT ... SELECT lists the same eight columns on both sides, so the values
                    ' go across column for column.
                    cmdsqlStr = " INSERT INTO TAP_TimeInOut (ID_Card, DateI, DateInOut, ID_SInOut, UserChange, MachineNo, AddMemo, StatusDel) " & _
                     " SELECT     ID_Card, DateI, DateInOut, ID_SInOut, UserChange, MachineNo, AddMemo, StatusDel " & _
                     " FROM   TAP_TimeInOut1 " & _
                     " WHERE     (DateI = '" & ConvertDate(Page(1).Date) & "') "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                Page(1) = Page(1).AddDays(1)
                Application.DoEvents()
            End While
            cExecute.Close()

            MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย + " ข้อมูลดิบ  ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The daily-results copy is logged and counts its failures the same way as Button2's
        ' raw-time section.
        If ckdel1.Checked = True Then
            UpdateLogfile("Restore Data After Process Day", ccb1.Value.Date & "", ccb2.Value.Date & "", "")
            Dim errText As String = ""

            PageS(0) = 0
            PageS(1) = 0
            PageS(2) = 0
            XtraProgressBar1.BarValue = 0
            Page(1) = ccb1.Value.Date
            Page(2) = ccb2.Value.Date
            PageS(0) = (DateDiff(DateInterval.Day, Page(1), Page(2))) + 1
            xgp1.Visible = True
            xgp2.Visible = True
            Me.Refresh()
            While Page(1).Date <= Page(2).Date
                PageS(1) = PageS(1) + 1

                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int((PageS(1) / PageS(0)) * 100)
                    XtraProgressBar1.TextBegin = " หลังการประมวล   " + Format(Page(1), "dd/MM/yyyy") + "... "
                    XtraProgressBar1.BarPerformStep(False)
                End If
                ' The same column list serves as both the INSERT target list and the SELECT list,
                ' so the columns match by position. It is set again at the start of each day,
                ' which keeps it intact even if cmdsqlStr and ModulClass.cmdsqlStr are the same
                ' shared field.
                ModulClass.cmdsqlStr = "PersonID, WorkDay, No_ofShift, ShiftCode, TimeIn_Break, TimeOut, Late_TimeIn, Late_TimeIn_Break, Beforce_TimeOut_Break, Beforce_TimeOut, TimeIN, TimeOut_Break, Late_TimeIn_Cut, Beforce_TimeOut_Cut, ckNo_TimeBreakS, ckNo_TimeBreakE, ckNo_TimeIn, TypeOT, OTH1, OTH2, ckNo_TimeOut, OTH3, OTH4, OTH5, OTH6, OTHB, OTH6B, OTHA1, OTHA2, OTHA3, OTHA4, OTHA5, OTHA6, OTHAB, OTHB1, OTHB2, OTHB4, OTHB5, OTHB6, OTHBB, OTHH2, OTHH3, OTHH4, OTHH5, OTHH6, OTHHB, LeaveI1, LeaveI2, LeaveI3, LeaveI4, LeaveI5, LeaveI7, LeaveI8, LeaveI9, LeaveI10, LeaveI12, LeaveI13, LeaveI15, LeaveI16, LeaveI17, LeaveI19, LeaveI20, LeaveD1, LeaveD2, LeaveD3, LeaveD4, LeaveD6, LeaveD7, LeaveD8,  LeaveD10, LeaveD11, LeaveD12, LeaveD13, LeaveD15, LeaveD16, LeaveD17, LeaveD18, LeaveD19, TLeaveD, TLeaveI, ETLeaveD, ETLeaveI, " & _
" Day_Wages, Day_FoodOT, Day_WagesOT, Day_Food_OverOT, Day_Wages_OverOT, Special1, Special2, Special3, Special4, C_DayInc_S, C_DayAbs_D, C_DayAbs_S, Ck_Day_Dec, C_Late, C_Beforce, Day_MemoE, Type_OT, CKRequestOT, ckMoveOTTDK, NoPayDiligentI, LeaveI21, LeaveD21, UserObmevik, ckpayOT, StatusinOut, H_real, STin, STBin, STBout, Machine_Out, Machine_OutBreak, Machine_inBreak, Ck_EditRecord, TimeInsID, TimeoutsID, TimeBInsID, TotalTimeOutnoOT, TimeBoutsID, OTP1, BaseHPD, OTP3, OTP4, OTP2, OTP5, OTP6, Machine_In, STout, NoPayDiligentO, ID_JobOT, C_DayInc_D, C_DayH_D, Day_Memo, Day_Special, Day_Food, LeaveD20, LeaveD14, LeaveD9, LeaveD5, LeaveI18, LeaveI14," & _
"LeaveI11, LeaveI6, OTHH1, OTHB3"

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The right-hand side reads the column list before cmdsqlStr is assigned, so
                    ' the statement is always built from the full list.
                    cmdsqlStr = " INSERT INTO  TAM_TimeDay (" & ModulClass.cmdsqlStr & ") " & _
                     " SELECT " & ModulClass.cmdsqlStr & _
                     " FROM   TAM_TimeDay1 " & _
                     " WHERE     (WorkDay = '" & ConvertDate(Page(1).Date) & "') "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    PageS(2) = PageS(2) + 1
                    errText = ex.Message
                End Try

                Page(1) = Page(1).AddDays(1)
                Application.DoEvents()
            End While
            cExecute.Close()

            If PageS(2) > 0 Then
                MessageBox.Show(errText, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' If no day failed, a completion message built from TMsg.ลบ and
                ' TMsg.เสร็จเรียบร้อย is shown, the same text that Button2 uses after deleting
                ' daily results.
                MessageBox.Show(TMsg.ลบ + TMsg.เสร็จเรียบร้อย + " หลังการประมวล  ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The same ToolDelPassword guards the database-check form. A wrong entry simply does nothing,
    ''' with no error shown.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If InputBox(TMsg.ป้อนรหัส + ".......", TMsg.รหัสผ่าน + ".......") = My.Settings.ToolDelPassword Then
            ' frmCheackDataSQL is shown modally, so this form waits until it is closed.
            Dim f As New frmCheackDataSQL
            f.ShowDialog()
        End If
    End Sub
End Class
