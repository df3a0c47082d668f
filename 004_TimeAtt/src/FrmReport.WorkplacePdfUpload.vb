' Builds a Crystal Reports monthly time-process PDF for the selected year, month and period,
' uploads it over FTP into a per-company, per-report folder, and records the send as a 'SND' row
' in TMP_PayrollWorkplaze. The send counter is held in lblNum. Both workplace and workplacePDF set
' it to the highest 'SND' WP_NumSend for the current report, year, month, period and company. The
' next upload uses that value plus one, both in the file name and in the inserted row. A send is
' refused when an unopened 'ERR' row exists for the current count, or when a row already carries
' the next number.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System
Imports Excel = Microsoft.Office.Interop.Excel
Imports VB = Microsoft.VisualBasic
Imports System.Net
Imports System.Net.Mail

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

#Region "Folder PDF Workplaze"
    ''' <summary>
    ''' txtRPT_PathAttach is the FTP base used for creating folders and uploading, while txtSpath is
    ''' the base written into RPT_PathAttach, so both point at the same relative path. The outcome
    ''' is reported only through message boxes.
    ''' </summary>
    Public Sub workplacePDF(ByVal txtRPT_ID As Integer, ByVal txtRPT_Code As String, ByVal txtRPT_PathAttach As String, ByVal txtSpath As String, ByVal txtmonth As String)
        Dim newDocumentID As Guid
        Dim mRpt As New ReportClass
        Dim Creq As FtpWebRequest
        Dim pathServer As String
        Dim pathServer1 As String
        Dim myStream As Stream
        Dim C_Name As New C_ReportName
        Dim msg As New Msg
        Dim DirectorySub As String
        Dim bytes() As Byte
        Dim Cms_ As IO.MemoryStream
        Dim sqlStr As String

#Region "lang"
        If RadioButton2.Checked = True Then
            C_Name.C_TorE()
            msg.C_TorE()
        End If
#End Region
        ' Tables("name") returns Nothing before the table has first been filled, so Clear throws
        ' and is ignored. On later calls, clearing keeps rows from an earlier query out of the
        ' reused table.
        Try
            ds_wp.Tables("chkOpenErorStatus").Clear()
        Catch ex As Exception

        End Try

        ' The block applies only to 'ERR' rows still marked OpenErorStatus = 0 for the send number
        ' lblNum holds on entry. The month comes from txtmonth, and the period is padded to two
        ' digits before the Trim, so "1" becomes "01".
        sqlStr = "select  * from TMP_PayrollWorkplaze where  WP_NumSend = " & Val(lblNum.Text) & " and  RPT_ID =" & txtRPT_ID & " and WP_Status = 'ERR' and WP_Year ='" & Replace(ccmYear.Text, "'", "''") & "' and WP_Month='" & Replace(txtmonth, "'", "''") & "' and WP_Period ='" & Replace(Trim(ccmPeriod.Text.PadLeft(2, "0")), "'", "''") & "'  and  OpenErorStatus = 0 and  WP_Company  = " & LoginTime.ID_Company & ""
        da_wp.GetDataset(ds_wp, sqlStr, "chkOpenErorStatus", False)
        If ds_wp.Tables("chkOpenErorStatus").Rows.Count <> 0 Then
            MessageBox.Show("ไม่อนุญาติให้ส่งเอกสาร Timeprocess เนื่องจากเอกสาร Timeprocess มีการส่งให้ตรวจสอบจาก Owner กรุณากด เปิดเอกสารที่หน้าจอแจ้งตรวจสอบเอกสาร", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Try
                ds_wp.Tables("Num").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "select  max (WP_NumSend) as Num from TMP_PayrollWorkplaze where RPT_ID =" & txtRPT_ID & " and WP_Status = 'SND' and WP_Year ='" & Replace(ccmYear.Text, "'", "''") & "' and WP_Month='" & Replace(txtmonth, "'", "''") & "' and WP_Period ='" & Replace(Trim(ccmPeriod.Text.PadLeft(2, "0")), "'", "''") & "' and  WP_Company  = " & LoginTime.ID_Company & ""
            da_wp.GetDataset(ds_wp, sqlStr, "Num", False)

            ' MAX over no matching rows yields NULL, which & "" turns into "" and Val turns into
            ' 0. In that case the first upload below is numbered 1.
            lblNum.Text = Val(ds_wp.Tables("Num").Rows(0).Item("Num") & "")

            Try
                ds_wp.Tables("COM_Company").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "SELECT * FROM  COM_Company WHERE    ID_Company = " & LoginTime.ID_Company
            da_wp.GetDataset(ds_wp, sqlStr, "COM_Company", False)

            Dim DirectoryCom As String = ""
            If ds_wp.Tables("COM_Company").Rows.Count <> 0 Then
                DirectoryCom = ""
                ' Code and English name are joined with no separator: code "C01" and name "ABC"
                ' give the folder "C01ABC". The folder name stays empty when the company row is
                ' missing.
                DirectoryCom = Trim(ds_wp.Tables("COM_Company").Rows(0).Item("Company_Code") & "") & Trim(ds_wp.Tables("COM_Company").Rows(0).Item("Company_NameE") & "")
            End If

            DirectorySub = "" & txtRPT_PathAttach & DirectoryCom

            ' Any MakeDirectory failure, such as the folder already existing, is swallowed so that
            ' the upload can still go ahead.
            Try
                Creq = FtpWebRequest.Create(DirectorySub)
                Creq.Proxy = Nothing
                Creq.Method = WebRequestMethods.Ftp.MakeDirectory
                Dim FtpsResp As FtpWebResponse = Creq.GetResponse
                FtpsResp.Close()
            Catch ex As Exception

            End Try

            ' The report-code folder is nested inside the company folder, so it is created only
            ' after the company folder request.
            DirectorySub = "" & txtRPT_PathAttach & DirectoryCom & "/" & txtRPT_Code
            Try
                Creq = FtpWebRequest.Create(DirectorySub)
                Creq.Proxy = Nothing
                Creq.Method = WebRequestMethods.Ftp.MakeDirectory
                Dim FtpsResp As FtpWebResponse = Creq.GetResponse
                FtpsResp.Close()
            Catch ex As Exception

            End Try


            ' TypeProcess 287 selects a separate layout file. Every other value uses the Plus
            ' layout, and both files share the same formula field names.
            Select Case LoginTime.TypeProcess
                Case 287
                    mRpt.Load(Application.StartupPath & "\Reports\ReportTime\ByCustomer\CalteVia\rptProcessMonthbyMonth2.rpt")
                Case Else
                    mRpt.Load(Application.StartupPath & "\Reports\ReportTime\Plus\rptProcessMonthbyMonth2.rpt")
            End Select

            mRpt.Refresh()
            mRpt.DataDefinition.FormulaFields("CkMoney").Text = 1

            ' Text formula values are wrapped in single quotes so that Crystal reads them as
            ' string literals and not as expressions.
            mRpt.DataDefinition.FormulaFields("TXT_ReportName").Text = "'" & C_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน & "  " & ccmYear.Value.Year & "/" & mccMonth.Text & "/ " & ccmPeriod.Text & "'"

            ' Load_DATA is expected to return two parts joined by "|". Part 0 goes to STX1 and
            ' part 1 to STX2, and an empty result leaves both formulas blank.
            ModulClass.sqlStr = Load_DATA(ccmYear.Value.Year, mccMonth.Value, ccmPeriod.Text)
            If ModulClass.sqlStr <> "" Then
                Dim A() As String
                A = Split(ModulClass.sqlStr, "|")
                mRpt.DataDefinition.FormulaFields("STX1").Text = "'" & A(0) & "'"
                mRpt.DataDefinition.FormulaFields("STX2").Text = "'" & A(1) & "'"
            Else
                mRpt.DataDefinition.FormulaFields("STX1").Text = ""
                mRpt.DataDefinition.FormulaFields("STX2").Text = ""
            End If
            Dim sql As String = " PNT_Person" & _
                                  " INNER JOIN PNM_Cmb1 ON " & _
                                  " PNT_Person.Cmb1ID = " & _
                                  " PNM_Cmb1.Cmb1ID INNER JOIN PNM_Cmb2 ON " & _
                                  " PNT_Person.Cmb2ID = " & _
                                  " PNM_Cmb2.Cmb2ID INNER JOIN " & _
                                  " PNM_Cmb3 ON " & _
                                  " PNT_Person.Cmb3ID = " & _
                                  " PNM_Cmb3.Cmb3ID INNER JOIN PNM_Cmb4 ON " & _
                                  " PNT_Person.Cmb4ID = " & _
                                  " PNM_Cmb4.Cmb4ID INNER JOIN " & _
                                  " PNM_Cmb5 ON PNT_Person.Cmb5ID = " & _
                                  " PNM_Cmb5.Cmb5ID INNER JOIN " & _
                                  " PNM_Cmb6 ON " & _
                                  " PNT_Person.cmb6ID = " & _
                                  " PNM_Cmb6.cmb6ID INNER JOIN PNM_Initial ON " & _
                                  " PNT_Person.InitialID = PNM_Initial.InitialID "

            If RadioButton2.Checked = True Then
                mRpt.DataDefinition.FormulaFields("TXT_Company").Text = "'" & LoginTime.CompanyE & "'"
            Else
                mRpt.DataDefinition.FormulaFields("TXT_Company").Text = "'" & LoginTime.Company_Name & "'"
            End If

            ' Group formulas fall back level by level. With no second group, levels 2 and 3 both
            ' repeat group 1. With a second group but no third, level 3 repeats group 2.
            mRpt.DataDefinition.FormulaFields("_Group1").Text = "'' & " & _Group(1) & ""
            If _Group(2) = "" Then
                mRpt.DataDefinition.FormulaFields("_Group2").Text = "'' & " & _Group(1) & ""
                mRpt.DataDefinition.FormulaFields("_Group3").Text = "'' & " & _Group(1) & ""
            Else
                mRpt.DataDefinition.FormulaFields("_Group2").Text = "'' & " & _Group(2) & ""
                If _Group(3) = "" Then
                    mRpt.DataDefinition.FormulaFields("_Group3").Text = "'' & " & _Group(2) & ""
                Else
                    mRpt.DataDefinition.FormulaFields("_Group3").Text = "'' & " & _Group(3) & ""
                End If
            End If

            ' These values have no quotes, so they are inserted into the formulas as raw
            ' expressions.
            mRpt.DataDefinition.FormulaFields("_SGroup2").Text = "" & _SGroup(2) & ""
            mRpt.DataDefinition.FormulaFields("_SGroup3").Text = "" & _SGroup(3) & ""
            mRpt.DataDefinition.FormulaFields("_NGroup1").Text = "" & _NGroup(1) & ""
            mRpt.DataDefinition.FormulaFields("_NGroup2").Text = "" & _NGroup(2) & ""
            mRpt.DataDefinition.FormulaFields("_NGroup3").Text = "" & _NGroup(3) & ""
            mRpt.DataDefinition.FormulaFields("Lang").Text = "'" & _TorE & "'"
            mRpt.DataDefinition.FormulaFields("NEmp").Text = "" & NEmp & ""

            Dim data_Str(2) As Integer
            data_Str(1) = (ccmYear.Value.Year + mccMonth.Value + Val(ccmPeriod.Text))
            mRpt.DataDefinition.FormulaFields("T26").Text = "'" & LoginTime.Name_Special1 & "'"
            mRpt.DataDefinition.FormulaFields("T27").Text = "'" & LoginTime.Name_Special2 & "'"
            mRpt.DataDefinition.FormulaFields("T28").Text = "'" & LoginTime.Name_Special3 & "'"

            mRpt.DataDefinition.FormulaFields("T_OT1").Text = "'" & LoginTime.OT1 & "'"
            mRpt.DataDefinition.FormulaFields("T_OT2").Text = "'" & LoginTime.OT2 & "'"
            mRpt.DataDefinition.FormulaFields("T_OT3").Text = "'" & LoginTime.OT3 & "'"
            mRpt.DataDefinition.FormulaFields("T_OT4").Text = "'" & LoginTime.OT4 & "'"
            mRpt.DataDefinition.FormulaFields("T_OT5").Text = "'" & LoginTime.OT5 & "'"

            ' The master tables are registered before the TAP_TimeSheet source, which is bound to
            ' the same year, month and period as the report title.
            mRpt._Master_Table("PNM_Cmb1,PNM_Cmb2,PNM_Cmb3,PNM_Cmb4,PNM_Cmb5,PNM_Cmb6,PNM_Initial,PNM_Position,PNT_Person")
            Dim wh_OT As String = _Wh()
            If CheckBox10.Checked = True Then
                pathServer = LoginTime.L_Wh_NoResig
            Else
                pathServer = LoginTime.L_Wh
            End If

            sql = "SELECT top 10 *  FROM TAP_TimeSheet where TAP_TimeSheet.TSYear='" & ccmYear.Value.Year & "' and TAP_TimeSheet.TSMonth='" & mccMonth.Value & "' and TAP_TimeSheet.TSPeriod='" & Replace(ccmPeriod.Text, "'", "''") & "' "

            mRpt._Table("TAP_TimeSheet", sql)

            ' The PDF is exported to memory, and the report is closed and disposed before any
            ' network I/O starts. Only the byte array is uploaded.
            Cms_ = mRpt.ExportToStream(ExportFormatType.PortableDocFormat)
            bytes = Cms_.ToArray
            mRpt.Close()
            mRpt.Dispose()

            Dim D As String = ""
            ' An upper-cased GUID is appended so that repeated uploads for the same period and
            ' count never share a file name.
            newDocumentID = Guid.NewGuid
            D = "" & D & newDocumentID.ToString.ToUpper & ""

            ' File name = year text + month + padded period + (lblNum + 1) + "_" + GUID + ".pdf".
            ' With month "05", period "1" and lblNum "2", it becomes "<year>05013_<GUID>.pdf"
            ' under DirectorySub.
            pathServer = "" & DirectorySub & "/" & ccmYear.Text & txtmonth & Trim(ccmPeriod.Text.PadLeft(2, "0")) & (CDbl(lblNum.Text) + 1) & "_" & D & ".pdf"
            pathServer1 = "" & txtSpath & "" & DirectoryCom & "/" & txtRPT_Code & "/" & ccmYear.Text & txtmonth & Trim(ccmPeriod.Text.PadLeft(2, "0")) & (CDbl(lblNum.Text) + 1) & "_" & D & ".pdf"

            ' The FTP upload uses binary mode, active data connection and no keep-alive. Fetching
            ' and closing the response is what completes the transfer.
            Creq = FtpWebRequest.Create(pathServer)
            Creq.Proxy = Nothing
            Creq.UseBinary = True
            Creq.UsePassive = False
            Creq.KeepAlive = False
            Creq.Method = WebRequestMethods.Ftp.UploadFile
            myStream = Creq.GetRequestStream
            myStream.Write(bytes, 0, bytes.Length)
            myStream.Close()
            Creq.GetResponse.Close()

            Try
                ds_wp.Tables("chkNum").Clear()
            Catch ex As Exception

            End Try

            ' The next send number is checked for an existing 'SND' row. A duplicate leads
            ' straight to the refusal message, and no row is inserted.
            sqlStr = "select * from TMP_PayrollWorkplaze where WP_NumSend = " & Val(lblNum.Text & "") + 1 & " and RPT_ID =" & txtRPT_ID & " and WP_Status = 'SND' and WP_Year ='" & Replace(ccmYear.Text, "'", "''") & "' and WP_Month='" & Replace(txtmonth, "'", "''") & "' and WP_Period ='" & Replace(Trim(ccmPeriod.Text.PadLeft(2, "0")), "'", "''") & "'  and  WP_Company  = " & LoginTime.ID_Company & ""
            da_wp.GetDataset(ds_wp, sqlStr, "chkNum", False)

            If ds_wp.Tables("chkNum").Rows.Count = 0 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' The ? placeholders are positional, so the ten parameters below must be added
                    ' in the same order as the column list.
                    cmdsqlStr = " Insert into TMP_PayrollWorkplaze (RPT_ID,Send_Date,RPT_PathAttach,WP_Year,WP_Month,WP_Period,WP_NumSend,WP_Company,WP_UserSend,WP_Status) values(?,?,?,?,?,?,?,?,?,?)  "

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.sqlParameter_Value("@P1", "NM", Trim("" & txtRPT_ID & ""))
                    cExecute.sqlParameter_Value("@P2", "D", Date.Now)
                    ' pathServer1 is stored, not the FTP upload URL. It is built from txtSpath
                    ' plus the same company, report and file name segments.
                    cExecute.sqlParameter_Value("@P3", "NV", pathServer1)
                    cExecute.sqlParameter_Value("@P4", "NV", Trim(ccmYear.Text & ""))
                    cExecute.sqlParameter_Value("@P5", "NV", Trim(txtmonth & ""))
                    cExecute.sqlParameter_Value("@P6", "NV", Trim(ccmPeriod.Text.PadLeft(2, "0")))
                    ' The stored WP_NumSend is lblNum + 1, the same number used in the uploaded
                    ' file name.
                    cExecute.sqlParameter_Value("@P7", "NM", Val((CDbl(lblNum.Text & "") + 1) & ""))
                    cExecute.sqlParameter_Value("@P8", "NM", LoginTime.ID_Company)
                    cExecute.sqlParameter_Value("@P9", "NV", LoginTime.L_IDUser)
                    cExecute.sqlParameter_Value("@P10", "NV", "SND")
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                    Try
                        ds_wp.Tables("Num").Clear()
                    Catch ex As Exception

                    End Try

                    ' After the commit, lblNum is re-read from the table, so it now holds the
                    ' number just inserted. That value is used in the log entry and in the next
                    ' call's 'ERR' check.
                    sqlStr = "select  max (WP_NumSend) as Num from TMP_PayrollWorkplaze where RPT_ID =" & txtRPT_ID & " and WP_Status = 'SND' and WP_Year ='" & Replace(ccmYear.Text, "'", "''") & "' and WP_Month='" & Replace(txtmonth, "'", "''") & "' and WP_Period ='" & Replace(Trim(ccmPeriod.Text.PadLeft(2, "0")), "'", "''") & "' and  WP_Company  = " & LoginTime.ID_Company & ""
                    da_wp.GetDataset(ds_wp, sqlStr, "Num", False)

                    lblNum.Text = Val(ds_wp.Tables("Num").Rows(0).Item("Num") & "")

                    ' The log detail joins year text, month value and period text without padding,
                    ' followed by "_" and the new send count.
                    UpdateLogfile("ส่งออก PDF Timeprocess", "", "ปีเดือนงวด_ครั้งที่ : " & ccmYear.Text & mccMonth.Value & ccmPeriod.Text & "_" & CDbl(lblNum.Text), "")

                    MessageBox.Show("ส่งออก PDF Timeprocess เรียบร้อย ", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.None)
                Catch ex As Exception
                    ' Any exception in the insert, the re-read, the log or the message rolls back
                    ' cExecute and is otherwise silent.
                    cExecute.Rollback()

                End Try
            Else
                ' Reached when a 'SND' row with the next number already exists for this period.
                MessageBox.Show("ไม่สามารถส่งออกได้ เนื่องจากมีประวัติการส่งออกในปีเดือนงวด นี้แล้ว", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub
#End Region

#Region "Folder workplace"
    ''' <summary>
    ''' Only refreshes lblNum with the current highest 'SND' send number, with 0 when none exists.
    ''' It does not create, upload or insert anything.
    ''' </summary>
    Public Sub workplace(ByVal txtRPT_ID As Integer, ByVal txtRPT_Code As String, ByVal txtRPT_PathAttach As String, ByVal txtmonth As String)
        Dim sqlStr As String

        Try
            ds_wp.Tables("Num").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "select  max (WP_NumSend) as Num from TMP_PayrollWorkplaze where RPT_ID =" & txtRPT_ID & " and WP_Status = 'SND' and WP_Year ='" & Replace(ccmYear.Text, "'", "''") & "' and WP_Month='" & Replace(txtmonth, "'", "''") & "' and WP_Period ='" & Replace(Trim(ccmPeriod.Text.PadLeft(2, "0")), "'", "''") & "' and  WP_Company  = " & LoginTime.ID_Company & ""
        da_wp.GetDataset(ds_wp, sqlStr, "Num", False)

        ' This sets the count that workplacePDF's 'ERR' check reads on entry.
        lblNum.Text = Val(ds_wp.Tables("Num").Rows(0).Item("Num") & "")

    End Sub
#End Region

    ''' <summary>
    ''' A double-click on GroupBox26 reveals Button11, and nothing in this class hides it again.
    ''' </summary>
    Private Sub GroupBox26_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles GroupBox26.DoubleClick

        Button11.Visible = True

    End Sub

End Class
