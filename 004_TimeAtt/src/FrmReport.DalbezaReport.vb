' Builds a per-employee daily attendance report in Tmp_Report and manages sent Timeprocess
' documents. TmpReport_Dalbeza reads the filtered employee list into the shared ds_Table
' "Navigation" table and empties this company's Tmp_Report rows. For each employee it runs
' C_Dalbeza.Cal_Dalbeza and inserts one row from that object's tmpDay, Sp1, TotalDec and
' TotalAbsent values. The button handlers share ds_wp, read the first TMP_RptWorkplaze row with
' code Timeprocess and turn the Thai month name in mccMonth into a two-digit month. Button10
' passes it to workplacePDF, and Button11 deletes a sent document for the chosen year, month,
' period and send number in lblNum.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports excel = Microsoft.Office.Interop.Excel
Imports Janus.Windows.GridEX
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Net
Imports System.IO
Imports System.Math
Imports Utility
Imports Newtonsoft.Json
Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills Tmp_Report for the current company with one row per employee matched by the filters:
    ''' day values for days 1 to 31 go in N1..N31 and three totals in S1..S3. Each employee's insert
    ''' runs in its own transaction, so rows already written stay committed if a later insert fails.
    ''' The panels xgp1 and xgp2 that hold the progress bar are shown while the loop runs and hidden
    ''' after it.
    ''' </summary>
    Public Sub TmpReport_Dalbeza()
        Dim dr As DataRow, dt As DataTable, dpbJ As Double
        Dim L_Wh As String
        Dim IDGruop As Integer
        ' When CheckBox10 is ticked the employee filter comes from L_Wh_NoResig instead of L_Wh.
        ' The chosen text is placed directly after LoginTime.sqlForm in the query below.
        If CheckBox10.Checked = True Then
            L_Wh = LoginTime.L_Wh_NoResig
        Else
            L_Wh = LoginTime.L_Wh
        End If
        Dim numdayDec(2) As Integer, TotalDecDay As Integer
        Dim TotalHourOT As Double
        Dim numDay(3) As Integer
        Dim numAll(2) As Long
        Dim numDayCalPosition As Integer
        Dim whStr, whStr2, WH_date As String
        Dim InText As String
        Dim OutText As String, OutTax As Integer, C, D As Double

        ' The date condition and the employee-type condition are joined into one string, which is
        ' appended last to the query.
        WH_date = _Wh()
        WH_date = WH_date & empType()
        Try
            ' Clear throws when the Navigation table does not exist yet, as on the first run. The
            ' empty Catch ignores that error so the run goes on.
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try

        ' The query is the four selected columns, then LoginTime.sqlForm, the filter chosen above
        ' and the date and type text. The only separator is the two spaces before WH_date, so each
        ' part must carry its own keywords and spacing.
        sqlStr = "Select" & _
                 "  PNT_Person.Personid ,PNT_Person.PositionID ,PNT_Person.StartDate  , PNT_Person.TypeProcessSalary " & _
                     LoginTime.sqlForm & _
                     L_Wh & _
                     "  " & _
                     WH_date

        ' The rows loaded here drive the loop below, and their count is the total used for the
        ' progress percentage.
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        ' numAll(1) counts processed employees for the progress bar, and numAll(0) holds the
        ' total. numAll(2) is only set to zero here.
        numAll(1) = 0
        numAll(2) = 0   '// running number
        numAll(0) = ds_Table.Tables("Navigation").Rows.Count    '//count ทั้งหมด

        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        dt = New DataTable
        '•••••••••••••••••••••••••Delete table Tmp_Report••••••••••••••••••••••••••••••
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From Tmp_Report  Where Com = ?"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@P1", "NV", Com_name)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        '•••••••••••LoadTAP_Position•••••••••••••••
        Dim Dalbeza As New C_Dalbeza
        ' Position data is loaded once, and the same C_Dalbeza instance serves every employee. The
        ' values inserted for an employee are whatever the object holds right after that
        ' employee's Cal_Dalbeza call.
        Dalbeza.LoadTAP_Position_Dalbeza()
        '•••••••••••••••••••••••••••••••••••••••••••
        For Each dr In ds_Table.Tables("Navigation").Rows

            ' "D" selects HP_D. Any other TypeProcessSalary value selects HP_M. The chosen value
            ' is passed as the last argument to Cal_Dalbeza.
            If dr("TypeProcessSalary") = "D" Then  'พนักงานประจำ
                dpbJ = LoginTime.HP_D
            Else
                dpbJ = LoginTime.HP_M
            End If
            '---ทั้งเดือนต้องอยู่
            Dalbeza.Cal_Dalbeza(dr("PersonID"), ccb1.Value.Date, ccb2.Value.Date, dr("PositionID"), CDate(dr("StartDate")), dpbJ)
            '--- Tmp_Report  
            Try
                '•••••••••••Insert table Tmp_Report••••••••••••••••
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Thirty-six placeholders follow column order: company, PersonID, N1 to N31 for
                ' days 1 to 31, then S1 to S3. The parameters @P1 to @P36 below are bound in that
                ' same order.
                cmdsqlStr = " insert into  Tmp_Report (Com,PersonID,N1,N2,N3, N4,N5,N6,N7,N8 ," & _
                                 "N9,N10,N11, N12,N13,N14,N15,N16,N17,N18," & _
                                 "N19,N20,N21,N22,N23,N24 ,N25,N26,N27, N28 ,N29,N30,N31 ,S1,S2,S3" & _
                                 ") " & _
                                "values(?,?,?,?,?,?,?,?,?,?," & _
                                       "?,?,?,?,?,?,?,?,?,?," & _
                                       "?,?,?,?,?,?,?,?,?,?," & _
                                       "?,?,? " & _
                                       ",?,?,?" & _
                                        ") "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NM", dr("Personid"))
                For i As Integer = 3 To 33  'วันที่ 01-31
                    ' Parameter @Pi takes day i − 2, so @P3 carries tmpDay(1) into N1 and @P33
                    ' carries tmpDay(31) into N31.
                    cExecute.sqlParameter_Value("@P" & i, "NV", Dalbeza.tmpDay(i - 2))
                Next
                ' S1 receives Sp1, S2 receives TotalDec and S3 receives TotalAbsent, all passed
                ' with type code "F".
                cExecute.sqlParameter_Value("@P34", "F", Dalbeza.Sp1)
                cExecute.sqlParameter_Value("@P35", "F", Dalbeza.TotalDec)
                cExecute.sqlParameter_Value("@P36", "F", Dalbeza.TotalAbsent)
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' A failed insert is rolled back and its error is shown. The loop goes on
                ' with the next employee.
                cExecute.Rollback()
                MessageBox.Show(ex.Message, "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Close is called after both a committed and a rolled-back insert, before the next
            ' employee gets a new connExecute.
            cExecute.Close()
            numAll(1) = numAll(1) + 1
            ' DoEvents lets the form repaint and respond during the long loop, so the progress bar
            ' below is redrawn.
            System.Windows.Forms.Application.DoEvents()
            ' The bar moves only on every 15th employee and only while it is below BarMax. With
            ' 300 employees, the 150th sets it to Int(150 / 300 * 100) = 50. numAll(0) cannot be
            ' zero here because the loop only runs when rows exist.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And numAll(1) Mod 15 = 0 Then
                XtraProgressBar1.BarValue = Int(numAll(1) / numAll(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next
        xgp1.Visible = False
        xgp2.Visible = False

    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged

    End Sub

    Private Sub GroupBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Click

    End Sub

    ''' <summary>
    ''' Opens the latest Timeprocess document. It takes the first TMP_RptWorkplaze row with
    ''' RPT_StatusSend = 1, needs a send number in lblNum, converts the month name to two digits and
    ''' passes both to workplacePDF. Any exception is shown in a message.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Try
            Dim sqlstr, strMonthto_ As String
            Dim num, RPT_ID As Integer
            Dim RPT_Code, WP_path, dest As String
            Try
                ' Clearing the existing chkStatusSend table lets the query below refill it with
                ' current rows only. If the table does not exist yet, the error is ignored.
                ds_wp.Tables("chkStatusSend").Clear()
            Catch ex As Exception

            End Try
            sqlstr = "select * from TMP_RptWorkplaze where RPT_StatusSend = 1 and  rpt_code = 'Timeprocess' "
            da_wp.GetDataset(ds_wp, sqlstr, "chkStatusSend", False)
            If ds_wp.Tables("chkStatusSend").Rows.Count <> 0 Then
                GroupBox26.Visible = True
                ' Appending "" turns a DBNull field into an empty string, so Val gives 0 and Trim
                ' gives "" instead of throwing.
                RPT_ID = Val(ds_wp.Tables("chkStatusSend").Rows(0)("RPT_ID") & "")
                RPT_Code = Trim(ds_wp.Tables("chkStatusSend").Rows(0)("RPT_Code") & "")
                WP_path = Trim(ds_wp.Tables("chkStatusSend").Rows(0)("RPT_PathAttach") & "")
                dest = Trim(ds_wp.Tables("chkStatusSend").Rows(0)("RPT_Spath") & "")
                ' This check comes after GroupBox26 is made visible, so the group stays shown even
                ' when the user is told to run the preview first.
                If lblNum.Text = "" Then
                    MsgBox("กรุณากดปุ่ม ภาพก่อนพิมพ์เพื่อหาข้อมูลเอกสารล่าสุด!!!")
                    Return
                End If
                Select Case mccMonth.Text
                    Case "มกราคม"
                        strMonthto_ = "01"
                    Case "กุมภาพันธ์"
                        strMonthto_ = "02"
                    Case "มีนาคม"
                        strMonthto_ = "03"
                    Case "เมษายน"
                        strMonthto_ = "04"
                    Case "พฤษภาคม"
                        strMonthto_ = "05"
                    Case "มิถุนายน"
                        strMonthto_ = "06"
                    Case "กรกฏาคม"
                        strMonthto_ = "07"
                    Case "สิงหาคม"
                        strMonthto_ = "08"
                    Case "กันยายน"
                        strMonthto_ = "09"
                    Case "ตุลาคม"
                        strMonthto_ = "10"
                    Case "พฤศจิกายน"
                        strMonthto_ = "11"
                    Case "ธันวาคม"
                        strMonthto_ = "12"
                End Select
                ' Only the first matching row is used, and its RPT_Spath value is passed as dest
                ' along with the attachment path.
                workplacePDF(RPT_ID, RPT_Code, WP_path, dest, strMonthto_)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in this order: month, period and year are selected; a Timeprocess entry exists;
    ''' lblNum holds a send number; the user confirms; no unopened ERR row exists; no FINAL row
    ''' exists; an SND row exists. Only when all pass are the SND rows deleted, the attachment
    ''' removed over FTP, lblNum reset to the highest remaining send number and a log line written.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        If mccMonth.Text = "" Then
            If _TorE = "T" Then
                MessageBox.Show("กรุณาเลือก เดือน", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Please select a month", "Warnings", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        ElseIf ccmPeriod.Text = "" Then
            If _TorE = "T" Then
                MessageBox.Show("กรุณาเลือก งวด", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Please select a Period", "Warnings", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        ElseIf ccmYear.Text = "" Then
            If _TorE = "T" Then
                MessageBox.Show("กรุณาเลือก ปี", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Please select a year", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            Try
                Dim sqlstr, strMonthto_ As String
                Dim num, RPT_ID As Integer
                Dim RPT_Code, WP_path As String
                Try
                    ds_wp.Tables("chkStatusSend").Clear()
                Catch ex As Exception

                End Try
                ' This is the same lookup as in Button10. The first row's RPT_ID ties every
                ' TMP_PayrollWorkplaze query below to this report.
                sqlstr = "select * from TMP_RptWorkplaze where RPT_StatusSend = 1 and  rpt_code = 'Timeprocess' "
                da_wp.GetDataset(ds_wp, sqlstr, "chkStatusSend", False)
                ' When no Timeprocess row exists in TMP_RptWorkplaze, the handler ends here with
                ' no message.
                If ds_wp.Tables("chkStatusSend").Rows.Count <> 0 Then
                    GroupBox26.Visible = True
                    RPT_ID = Val(ds_wp.Tables("chkStatusSend").Rows(0)("RPT_ID") & "")
                    RPT_Code = Trim(ds_wp.Tables("chkStatusSend").Rows(0)("RPT_Code") & "")
                    WP_path = Trim(ds_wp.Tables("chkStatusSend").Rows(0)("RPT_PathAttach") & "")

                    Select Case mccMonth.Text
                        Case "มกราคม"
                            strMonthto_ = "01"
                        Case "กุมภาพันธ์"
                            strMonthto_ = "02"
                        Case "มีนาคม"
                            strMonthto_ = "03"
                        Case "เมษายน"
                            strMonthto_ = "04"
                        Case "พฤษภาคม"
                            strMonthto_ = "05"
                        Case "มิถุนายน"
                            strMonthto_ = "06"
                        Case "กรกฏาคม"
                            strMonthto_ = "07"
                        Case "สิงหาคม"
                            strMonthto_ = "08"
                        Case "กันยายน"
                            strMonthto_ = "09"
                        Case "ตุลาคม"
                            strMonthto_ = "10"
                        Case "พฤศจิกายน"
                            strMonthto_ = "11"
                        Case "ธันวาคม"
                            strMonthto_ = "12"
                    End Select
                    ' The send number is checked after the month mapping and before the
                    ' confirmation, so no payroll row is queried or deleted without one.
                    If lblNum.Text = "" Then
                        If _TorE = "T" Then
                            MessageBox.Show("กรุณาเลือก ครั้งที่", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            MessageBox.Show("Please select a year", "Warnings", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return
                    End If
                    ' Answering No ends the handler before any payroll check or delete runs.
                    If MessageBox.Show("ต้องการลบข้อมูลใช่ หรือไม่", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                    '//-- Check chkOpenErorStatus
                    Try
                        ds_wp.Tables("chkOpenErorStatus").Clear()
                    Catch ex As Exception

                    End Try
                    ' The period is padded to two digits before the compare, so "1" matches
                    ' WP_Period "01", and single quotes in year and period are doubled. An ERR row
                    ' whose OpenErorStatus is still 0 blocks the delete.
                    sqlstr = "select  * from TMP_PayrollWorkplaze where  WP_NumSend = " & Val(lblNum.Text) & " and  RPT_ID =" & RPT_ID & " and WP_Status = 'ERR' and WP_Year ='" & ccmYear.Text.Replace("'", "''") & "' and WP_Month='" & strMonthto_ & "' " & _
                    "and WP_Period ='" & Trim(ccmPeriod.Text.PadLeft(2, "0")).Replace("'", "''") & "'  and  OpenErorStatus = 0 and  WP_Company  = " & LoginTime.ID_Company & ""
                    da_wp.GetDataset(ds_wp, sqlstr, "chkOpenErorStatus", False)
                    If ds_wp.Tables("chkOpenErorStatus").Rows.Count <> 0 Then

                        MessageBox.Show("ไม่อนุญาติให้ลบเอกสาร Timeprocess เนื่องจากเอกสาร Timeprocess มีการส่งให้ตรวจสอบจาก Owner กรุณากด เปิดเอกสารที่หน้าจอแจ้งตรวจสอบเอกสาร", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    '//-- End Check chkOpenErorStatus
                    '//--Check case DelFINAL
                    Try
                        ds_wp.Tables("chkDelFINAL").Clear()
                    Catch ex As Exception

                    End Try
                    ' Any FINAL row for the same send number, year, month, period and company
                    ' blocks the delete, whatever its OpenErorStatus.
                    sqlstr = "select * from TMP_PayrollWorkplaze where WP_NumSend = " & Val(lblNum.Text) & " and RPT_ID =" & RPT_ID & " and WP_Status = 'FINAL' and WP_Year ='" & ccmYear.Text.Replace("'", "''") & "' and WP_Month='" & strMonthto_ & "' and WP_Period ='" & Trim(ccmPeriod.Text.PadLeft(2, "0")).Replace("'", "''") & "' and  WP_Company  = " & LoginTime.ID_Company & ""
                    da_wp.GetDataset(ds_wp, sqlstr, "chkDelFINAL", False)
                    If ds_wp.Tables("chkDelFINAL").Rows.Count <> 0 Then
                        MessageBox.Show("ไม่สามารถลบข้อมูลได้ เนื่องจากมีการอนุมัติ เอกสารTimeProcessในงวดนี้เรียบร้อยแล้ว", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    '//--Check case DelSND
                    Try
                        ds_wp.Tables("chkDelSND").Clear()
                    Catch ex As Exception

                    End Try
                    ' The delete needs at least one SND row, and that row's RPT_PathAttach also
                    ' names the file to remove over FTP.
                    sqlstr = "select * from TMP_PayrollWorkplaze where WP_NumSend = " & Val(lblNum.Text) & " and RPT_ID =" & RPT_ID & " and WP_Status = 'SND' and WP_Year ='" & ccmYear.Text.Replace("'", "''") & "' and WP_Month='" & strMonthto_ & "' and WP_Period ='" & Trim(ccmPeriod.Text.PadLeft(2, "0")).Replace("'", "''") & "' and  WP_Company  = " & LoginTime.ID_Company & ""
                    da_wp.GetDataset(ds_wp, sqlstr, "chkDelSND", False)
                    If ds_wp.Tables("chkDelSND").Rows.Count <> 0 Then
                        '//----------------------------------****ลบทั้ง Timeprocess ใน SQL****-------------------------------------------------
                        Try
                            ' The database delete runs before the file delete. If the FTP call
                            ' fails afterwards, the rows are already gone and only a warning is
                            ' shown. If the database delete fails, it is rolled back, the error is
                            ' shown and nothing else is done.
                            cExecute = New connExecute("")
                            cExecute.BeginTransaction()
                            ' The delete uses the same filter as the SND check above, so it
                            ' removes exactly the rows just found.
                            cmdsqlStr = " delete from  TMP_PayrollWorkplaze where WP_NumSend = " & Val(lblNum.Text) & " and RPT_ID =" & RPT_ID & " and WP_Status = 'SND' and WP_Year ='" & ccmYear.Text.Replace("'", "''") & "' and WP_Month='" & strMonthto_ & "' and WP_Period ='" & Trim(ccmPeriod.Text.PadLeft(2, "0")).Replace("'", "''") & "' and  WP_Company  = " & LoginTime.ID_Company & ""
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                            cExecute.Rollback()
                            MessageBox.Show(ex.Message, "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        '//---------------------------------FTP------------------------------------
                        Dim dest As String = "", requestFTP As FtpWebRequest, responseFTP As FtpWebResponse
                        Dim strFTP As String
                        dest = ""
                        dest = Trim(ds_wp.Tables("chkDelSND").Rows(0)("RPT_PathAttach"))
                        dest = dest.Replace("rptwz/", "")
                        dest = dest.Replace("http://", "ftp://")
                        strFTP = dest
                        Try
                            requestFTP = DirectCast(WebRequest.Create(strFTP), FtpWebRequest)
                            ' With Proxy set to Nothing the request goes straight to the server.
                            ' The account comes from the FtpUser and FtpPassword application
                            ' settings.
                            requestFTP.Proxy = Nothing
                            requestFTP.Credentials = New NetworkCredential(My.Settings.FtpUser, My.Settings.FtpPassword)
                            requestFTP.Method = "DELE"
                            responseFTP = DirectCast(requestFTP.GetResponse, FtpWebResponse)
                            responseFTP.Close()
                        Catch exx As Exception
                            MessageBox.Show("ไม่มีไฟล์ใน Ftp", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        '//---------------------------------end-FTP------------------------------------
                        '//---------------------------------Write Log------------------------------------
                        Try
                            ds_wp.Tables("Num").Clear()
                        Catch ex As Exception

                        End Try
                        ' The highest send number left among SND rows for this period becomes the
                        ' new lblNum. If none is left, MAX returns NULL, & "" makes it empty and
                        ' Val gives 0, so lblNum shows "0".
                        sqlstr = "select  max (WP_NumSend) as Num from TMP_PayrollWorkplaze where RPT_ID =" & RPT_ID & " and WP_Status = 'SND' and WP_Year ='" & ccmYear.Text.Replace("'", "''") & "' and WP_Month='" & strMonthto_ & "' and WP_Period ='" & Trim(ccmPeriod.Text.PadLeft(2, "0")).Replace("'", "''") & "' and  WP_Company  = " & LoginTime.ID_Company & ""
                        da_wp.GetDataset(ds_wp, sqlstr, "Num", False)
                        ' num keeps the deleted send number before lblNum is overwritten, because
                        ' the log line below needs it.
                        num = Val(lblNum.Text)
                        lblNum.Text = Val(ds_wp.Tables("Num").Rows(0)("Num") & "")
                        ' The log key is year, two-digit month and two-digit period, then "_" and
                        ' the send number. That number is the one that was deleted.
                        UpdateLogfile("ลบไฟล์ TimeProcess", "", "ปีเดือนงวด_ครั้งที่ : " & ccmYear.Text & "" & strMonthto_ & "" & Trim(ccmPeriod.Text.PadLeft(2, "0")) & "_" & num & "", "")
                        '//-------------------------------end Write Log------------------------------------
                        MessageBox.Show("ลบข้อมูลสำเร็จ", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.None)
                    Else
                        ' Reached when no SND row matches the chosen year, month, period, send
                        ' number and company.
                        MessageBox.Show("ไม่มีประวัติการส่งออก กรุณาเลือก ปี/เดือน/งวด ใหม่ ?", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.None)

                    End If

                End If


            Catch ex As Exception
                MessageBox.Show(ex.Message, "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

End Class
