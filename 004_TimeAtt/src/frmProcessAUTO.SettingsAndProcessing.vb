' Reads the automatic-processing settings from ConfigProcessAuto.txt into the form at load, shows
' or hides controls by the login's process type, and prepares a check-in/out data adapter when a
' finger-scanner code is set. P_Process picks the companies to run, either all of them or those
' whose codes are listed in txtComCode, stores each one's ID in ID_CompanyP and then calls
' ProcessDay. ProcessDay loads that company's persons through Load_DataOption, then for each
' person and each day deletes and recomputes the time records through one C_ProcessTimeDayNew
' instance. These methods pass data through the shared ds_Table, sqlStr and ID_CompanyP, so
' ID_CompanyP must be set before ProcessDay runs. The first error raised by any company is written
' to a dated file under the Error log folder.
Imports System.IO
Imports System.Threading

Partial Public Class frmProcessAUTO
    Inherits System.Windows.Forms.Form

    Private Sub frmProcessAUTO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LastTime = Now
        ' MkDir throws when the folder already exists, so the empty Catch lets every later load
        ' pass. The parent folder is created first because the Error subfolder is made inside it.
        Try

            MkDir(Application.StartupPath & "\LogFileBTProcessAuto")
        Catch ex As Exception

        End Try

        Try
            MkDir(Application.StartupPath & "\LogFileBTProcessAuto\Error")
        Catch ex As Exception

        End Try

        ' Slots 1 to 40 take the file's lines and slot 0 is never used. A 41st line throws inside
        ' the loop, so the outer Catch skips every assignment below.
        Dim infoReadB(40) As String
        Dim fs As FileStream = Nothing
        Try
            ' When the file is missing, the exception is caught below and every control keeps its
            ' designer value.
            fs = New FileStream(Application.StartupPath & "\ConfigProcessAuto.txt", FileMode.Open, FileAccess.Read)
            Dim sr As New StreamReader(fs)
            Dim i As Integer
            i = 1
            Do While sr.Peek() > -1
                infoReadB(i) = (sr.ReadLine())
                i += 1
            Loop
            TextBox1.Text = infoReadB(1)
            TextBox2.Text = infoReadB(2)
            ' Flags are saved as "1" or "0" and read back with Val. A missing line reads as 0,
            ' which leaves the box unchecked.
            If Val(infoReadB(3)) <> 0 Then
                ck1.Checked = True
            Else : ck1.Checked = False
            End If
            If Val(infoReadB(4)) <> 0 Then
                ck2.Checked = True
            Else : ck2.Checked = False
            End If

            txtDir.Text = infoReadB(5)
            txtSur.Text = infoReadB(6)
            TextBox4.Text = infoReadB(7)
            If Val(infoReadB(8)) <> 0 Then
                CheckBox1.Checked = True
            Else : CheckBox1.Checked = False
            End If
            Try
                ' The ninth line holds the comma-separated company codes that P_Process uses to
                ' filter companies.
                txtComCode.Text = infoReadB(9)
            Catch ex As Exception

            End Try
            fs.Close()
        Catch ex As Exception
            If fs IsNot Nothing Then fs.Close()
        End Try
        NotifyIcon1.Visible = True
        Timer1.Start()
        StatusBarPanel1.Text = Format(Now, "HH:mm:ss")
        CKp = False
        ' Label7, TextBox3 and CheckBox1 are hidden here for the other types. The blocks for types
        ' 51 and 240 further down show TextBox3 and Label7 again, so they must stay after this
        ' one.
        If M_Declared.LoginTime.TypeProcess = 49 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            Call loadBT()
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
                Label7.Text = "ConnectionStrig"
                Button7.Visible = True
                CheckBox1.Visible = True
            Else : CheckBox1.Visible = False
            End If
        Else
            Label7.Visible = False
            TextBox3.Visible = False
            CheckBox1.Visible = False
        End If

        ' The adapter depends on the lower-cased scanner code. One code gets an ODBC adapter and
        ' the others get SQL Client adapters, each with a different table, and all of them use the
        ' connection from GetIClockConnection.
        If ModulBut.ckCodeFingerSacanner <> "" Then
            Dim myConnection As Common.DbConnection = ModulBut.GetIClockConnection
            If ModulBut.ckCodeFingerSacanner.ToLower = "iclock(mysql)" Then
                daCheckInOut = New Odbc.OdbcDataAdapter("SELECT * FROM adms_db.checkinout", myConnection)
            ElseIf ModulBut.ckCodeFingerSacanner.ToLower = "iclock(tiger)" Then
                daCheckInOut = New SqlClient.SqlDataAdapter("SELECT * FROM ZFP_TimeInOut", myConnection)
            Else : daCheckInOut = New SqlClient.SqlDataAdapter("SELECT * FROM checkinout", myConnection)
            End If
            ' The registry hive is chosen by ck_type_Registry: 0 reads LocalMachine, and any other
            ' value reads CurrentUser.
            If ckRegistry.ck_type_Registry = 0 Then
                rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Tiger\HR")
            Else : rk = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Tiger\HR")
            End If
            Tmpiclock = rk.GetValue("ckProgramIclock")
            Tmpiclockfreq = rk.GetValue("ckProgramIclockfreq")
            Tmpiclockfreq1 = rk.GetValue("ckProgramIclockfreq1")
            ' The upload runs at load only when the stored value is exactly "AUTO".
            If Tmpiclock = "AUTO" Then
                Call upMysql_Auto()
            End If
        End If

        ' For type 198, Button8 becomes the mail button. It moves up by its own height plus 5
        ' pixels and right by 15.
        If M_Declared.LoginTime.TypeProcess = 198 Then
            Button8.Visible = True
            Button8.Text = "ส่ง E-mail"
            Button8.Left += 15
            Button8.Top = Button8.Top - (Button8.Height + 5)

        End If
        ' Types 51 and 240 reuse TextBox3, Label7 and Button8 for an import folder and an import
        ' button, and both call loadBT.
        If M_Declared.LoginTime.TypeProcess = 51 Then
            TextBox3.Visible = True
            Label7.Visible = True
            Label7.Text = "ที่เก็บไฟล์ txt Import ค่าอาหาร"
            Label7.AutoSize = True
            Call loadBT()
            Button8.Visible = True
            Button8.Text = "Import Food"
        End If
        If M_Declared.LoginTime.TypeProcess = 240 Then
            TextBox3.Visible = True
            Label7.Visible = True
            Label7.Text = "ที่เก็บไฟล์ txt Import Shift"
            Label7.AutoSize = True
            Call loadBT()
            Button8.Visible = True
            Button8.Text = "Import Shift"
        End If
        ' This type overwrites iCm_Cost and Ck_Costcenter on the shared login state, so later
        ' processing for the session sees these values.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
            M_Declared.LoginTime.iCm_Cost = 3
            M_Declared.LoginTime.Ck_Costcenter = 1
        End If

    End Sub

    Private Sub frmProcessAUTO_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub frmProcessAUTO_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Hiding the tray icon on close stops it from lingering in the notification area after the
        ' form is gone.
        NotifyIcon1.Visible = False
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Restores the form held in ModulBut.FrmProcessTimeAuto and puts this form near the
        ' top-left corner of the screen.
        ModulBut.FrmProcessTimeAuto.WindowState = FormWindowState.Normal
        Me.Top = 5
        Me.Left = 10
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the settings to ConfigProcessAuto.txt, one a line in the order the Load reads them
    ''' back: times, days back, import, process, folder, file pattern, TextBox4, CheckBox1, company
    ''' codes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Passing False overwrites the file instead of appending to it, so the line positions
        ' always match what the load reads.
        Using sw As New StreamWriter(Application.StartupPath & "\ConfigProcessAuto.txt", False)
            sw.WriteLine(TextBox1.Text)
            sw.WriteLine(TextBox2.Text)
            sw.WriteLine(If(ck1.Checked, "1", "0"))
            sw.WriteLine(If(ck2.Checked, "1", "0"))
            sw.WriteLine(txtDir.Text)
            sw.WriteLine(txtSur.Text)
            sw.WriteLine(TextBox4.Text)
            sw.WriteLine(If(CheckBox1.Checked, "1", "0"))
            sw.WriteLine(txtComCode.Text)
        End Using
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    ''' <summary>
    ''' Picks the folder the time files are read from.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Using fb As New FolderBrowserDialog
            ' Browsing starts at the current folder. Cancelling leaves txtDir unchanged.
            fb.SelectedPath = txtDir.Text
            If fb.ShowDialog() = DialogResult.OK Then txtDir.Text = fb.SelectedPath
        End Using
    End Sub

    ''' <summary>
    ''' Processes the company whose ID is in ID_CompanyP, from TextBox2 days back up to now. Every
    ''' failed setup step logs a message, closes con and ends the whole company run.
    ''' </summary>
    Sub ProcessDay()
        Dim con As New C_ProcessTimeDayNew(True)

        Dim WorkDate_(3) As Date
        Dim SensorCount(2) As Long
        Dim WorkDate(2) As Date
        ' Val of TextBox2 gives the days back: "7" starts seven days before now, and a blank box
        ' gives 0, which means today only. Both dates keep their time of day, and the day loop
        ' later compares only .Date.
        WorkDate(1) = Now.AddDays(-1 * Val(TextBox2.Text))
        WorkDate(2) = Now
        Try
            ds_Table.Tables("TAM_ConFigProcessTime").Rows.Clear()
        Catch ex As Exception

        End Try
        sqlStr = " select top 1 * from  TAM_ConFigProcessTime  Where  ID_Company= " & ID_CompanyP & "   order by ID_ DESC "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConFigProcessTime", False)
        If ds_Table.Tables("TAM_ConFigProcessTime").Rows.Count > 0 Then
            ' The lock date comes from the newest configuration row, the one with the highest ID_.
            ' If the start is on or before it, the start moves to the next day: with a lock on the
            ' 10th and a start on the 5th, processing begins on the 11th.
            If Not IsDBNull(ds_Table.Tables("TAM_ConFigProcessTime").Rows(0)("Date_LockProcess")) AndAlso WorkDate(1) <= ds_Table.Tables("TAM_ConFigProcessTime").Rows(0)("Date_LockProcess") Then
                ListBox1.Items.Add(TMsg.วันที่ห้ามประมวลมากกว่าวันที่เริ่มประมวล & "  " & Format(ds_Table.Tables("TAM_ConFigProcessTime").Rows(0)("Date_LockProcess"), "dd/MMM/yyyy"))
                WorkDate(1) = CDate(ds_Table.Tables("TAM_ConFigProcessTime").Rows(0)("Date_LockProcess"))
                WorkDate(1) = WorkDate(1).AddDays(1)
            End If
        End If
        ' When the lock date pushes the start past now, nothing is processed.
        If WorkDate(1) > WorkDate(2) Then
            ListBox1.Items.Add(TMsg.วันที่เริ่มประมวลน้อยกว่าวันที่สิ้นสุด)
            Exit Sub
        End If
        Dim TimeProcess As Date = Now
        ' ckTE runs before processing and ckTh after it. ckTh is reached only when the run ends
        ' normally, not through an early Exit Sub or an exception.
        Call ckTE() '//////////// check 

        SensorCount(0) = 0
        SensorCount(1) = 0
        SensorCount(2) = 0

        M_Declared.LoginTime.ID_Company = CInt(ID_CompanyP)
        XtraProgressBar1.BarValue = 0
        ' The setup calls run in this order before any person is handled.
        con.TAM_Leave()
        con.ckTestProcess = False
        Try
            con.Load_Company_Shift(WorkDate(1), WorkDate(2))
        Catch ex As Exception
            ListBox1.Items.Add(TMsg.ไม่มีการตั้งค่าบริษัท_เรื่องกะงาน)
            con._Close()
            Exit Sub
        End Try
        Try
            con.TAM_SETUPCompany()
        Catch ex As Exception
            ListBox1.Items.Add(TMsg.ไม่มีการตั้งค่าบริษัท)
            con._Close()
            Exit Sub
        End Try
        Try
            con.TAM_CutTime()
        Catch ex As Exception
            ListBox1.Items.Add(TMsg.ไม่มีการตั้งค่าบริษัท_เรื่องการปัดเศษ)
            con._Close()
            Exit Sub
        End Try
        Try
            Call Load_DataOption()
        Catch ex As Exception
            ListBox1.Items.Add(TMsg.ตรวจสอบการเลือกเงื่อนไข)
            con._Close()
            Exit Sub
        End Try
        ' The total person-days drives the progress bar and the time estimate. For example, 3 days
        ' times 100 persons gives 300, which the message reports as 300/230 to 300/200, about 1.3
        ' to 1.5 minutes.
        SensorCount(0) = ((DateDiff(DateInterval.Day, WorkDate(1), WorkDate(2)) + 1) * ds_Table.Tables("Person").Rows.Count)

        xgp1.Visible = True
        xgp2.Visible = True
        Me.Refresh()

        sqlStr = "จำนวนพนักงาน ทั้งหมด " & ds_Table.Tables("Person").Rows.Count & " คน " & vbCr & "ระหว่างวันที่   " & WorkDate(1).Date & " - " & WorkDate(2).Date & " =" & DateDiff(DateInterval.Day, WorkDate(1), WorkDate(2)) + 1 & " วัน " & vbCr & "จำนวนคน * จำนวนวัน  = " & SensorCount(0) & "  จะใช้เวลาในการประมวลผล ประมาณ  " & SensorCount(0) / 230 & "  -  " & SensorCount(0) / 200 & " นาที "

        ListBox1.Items.Add(sqlStr)

        For Each dr In ds_Table.Tables("Person").Rows

            con.TmpPersonID = dr("PersonID")
            con.TmpPersonName = dr("NName")

            ' The range is reset from the company range for each person, because a transfer can
            ' shorten it for one person only.
            WorkDate_(1) = WorkDate(1)
            WorkDate_(2) = WorkDate(2)

            Try
                ' A failure here ends the whole company run, not just this person.
                con.LoadDataTime()
            Catch ex As Exception
                ListBox1.Items.Add(TMsg.ไม่มีการตั้งค่าใน_DataTime)
                con._Close()
                Exit Sub
            End Try

            Try
                ds_Table.Tables("Emp_ckTck").Rows.Clear()
            Catch ex As Exception
            End Try
            ' Fetches the person's latest transfer date with TranferHead 12, if there is one.
            sqlStr = "   SELECT top 1 PNT_TranferPerson.TranferDate as DT " & _
               "  FROM  PNT_Person INNER JOIN " & _
               " PNT_TranferPerson ON  PNT_Person.PersonID =  PNT_TranferPerson.PersonID  " & _
               "  WHERE PNT_Person.PersonID = " & con.TmpPersonID & " and  PNT_TranferPerson.TranferHead = 12  and  PNT_Person.CompanyID =" & M_Declared.LoginTime.ID_Company & " ORDER BY  PNT_TranferPerson.TranferDate DESC "
            da_Table.GetDataset(ds_Table, sqlStr, "Emp_ckTck", False)

            ' WorkDate_(3) is the day before the transfer. If it falls on or after the end date,
            ' the person is logged and skipped. If it falls before the start, the range is
            ' unchanged. Otherwise the range starts on the transfer date itself: with a range of
            ' the 1st to the 10th and a transfer on the 5th, the 5th to the 10th are processed.
            If ds_Table.Tables("Emp_ckTck").Rows.Count > 0 Then
                If ds_Table.Tables("Emp_ckTck").Rows(0)("DT") & "" <> "" Then
                    WorkDate_(3) = CDate(ds_Table.Tables("Emp_ckTck").Rows(0)("DT"))
                    WorkDate_(3) = WorkDate_(3).AddDays(-1)
                    If WorkDate_(3).Date >= WorkDate_(2).Date Then
                        con.W_Text("มีการโอนข้ามบริษัท/Tranfer Company " & Format(ds_Table.Tables("Emp_ckTck").Rows(0)("DT"), "dd-MMM-yyyy"))
                        Continue For
                    ElseIf WorkDate_(3).Date < WorkDate_(1).Date Then

                    ElseIf WorkDate_(3).Date >= WorkDate_(1).Date Then
                        WorkDate_(1) = WorkDate_(3).AddDays(1).Date
                        con.W_Text("มีการโอนข้ามบริษัท/Tranfer Company " & Format(ds_Table.Tables("Emp_ckTck").Rows(0)("DT"), "dd-MMM-yyyy"))
                    End If
                End If
            End If

            ' Type 64 puts back the full company range after a transfer shortened it. A person
            ' skipped by Continue For stays skipped.
            If M_Declared.LoginTime.TypeProcess = 64 Then
                WorkDate_(1) = WorkDate(1)
                WorkDate_(2) = WorkDate(2)
            End If

            ' The existing records in the person's range are deleted first, so the loop below
            ' rebuilds every day.
            con.DeleteData_inDataBase(WorkDate_(1).Date, WorkDate_(2).Date)
            Do While WorkDate_(1).Date <= WorkDate_(2).Date
                SensorCount(1) += 1
                ' The bar shows processed person-days as a percentage of the total, for example
                ' 150 of 300 gives 50. It stops updating once it reaches BarMax.
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int((SensorCount(1) / SensorCount(0)) * 100)
                    XtraProgressBar1.TextBegin = dr("NName") & "   " & Format(WorkDate_(1), "dd/MM/yyyy") & "... "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                Try
                    con.TimeIn_Out(WorkDate_(1))
                Catch ex As Exception
                    Dim Ts As String = ex.Message

                    ' Three known messages, "NoCal" and two TMsg members, are dropped without
                    ' being listed. Any other error is shown, and the loop goes on to the next day
                    ' either way.
                    If Ts = TMsg.ไม่พบการตั้งกะงาน Then
                    ElseIf Ts = "NoCal" Then
                    ElseIf Ts = TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน Then
                    Else
                        ListBox1.Items.Add(ex.Message)
                    End If
                End Try
                WorkDate_(1) = WorkDate_(1).AddDays(1)
                ' DoEvents lets the form repaint the progress bar and status during this long
                ' loop.
                Application.DoEvents()
            Loop
        Next

        xgp1.Visible = False
        xgp2.Visible = False
        con._Close()
        Call ckTh()
    End Sub

    ''' <summary>
    ''' Refills the "Person" table with the current company's persons whose Resignstatus and
    ''' chkDeletePerson are both 1, sorted by PersonCode. NName joins the code, initial, first name
    ''' and last name, and the FROM and join part comes from sqlForm.
    ''' </summary>
    Sub Load_DataOption()
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        Dim sWhere As String = "  Where (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & ID_CompanyP & ") "
        '===========================================================ข้อมูลพนักงาน
        sqlStr = "Select  PNT_Person.PersonCode + '  ' +  PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID" & M_Declared.LoginTime.sqlForm & sWhere
        sqlStr &= " order by  PNT_Person.PersonCode  "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

    End Sub

    ''' <summary>
    ''' Runs ProcessDay once per selected company and then starts Timer1 again.
    ''' </summary>
    Private Sub P_Process()
        Try
            ds_Table.Tables("COM_Company").Clear()

        Catch ex As Exception

        End Try
        If txtComCode.Text & "" <> "" Then
            Dim tmpComCode As String()
            Dim i As Integer
            Dim sWhere As String = ""
            ' Codes are split on commas, trimmed and quoted with doubled apostrophes. For
            ' example, "A01, B02" becomes 'A01','B02'.
            tmpComCode = txtComCode.Text.Split(",")
            For i = 0 To tmpComCode.Length - 1
                If sWhere = "" Then
                    sWhere = "'" & tmpComCode(i).Trim.Replace("'", "''") & "'"
                Else
                    sWhere = sWhere & ",'" & tmpComCode(i).Trim.Replace("'", "''") & "'"
                End If
            Next
            sqlStr = "SELECT ID_Company,Company_NameT FROM COM_Company Where Company_Code in (" & sWhere & ")"
        Else
            sqlStr = "SELECT ID_Company,Company_NameT FROM COM_Company "
        End If
        da_Table.GetDataset(ds_Table, sqlStr, "COM_Company", False)
        Dim errStack As String = ""
        ' An exception in one company does not stop the rest. Only the first error is kept, with
        ' the last sqlStr and, when cExecute exists, its sqlStr too.
        For Each drCompany As DataRow In ds_Table.Tables("COM_Company").Rows
            ListBox1.Items.Add(drCompany("Company_NameT") & "")
            ID_CompanyP = drCompany("ID_Company")
            Try
                Call ProcessDay()
            Catch ex As Exception
                If errStack = "" Then
                    If cExecute Is Nothing Then
                        errStack = ex.Message & vbCrLf & _
                             drCompany("company_namet") & _
                             ex.StackTrace & vbCrLf & _
                             sqlStr & vbCrLf
                    Else
                        errStack = ex.Message & vbCrLf & _
                             drCompany("company_namet") & _
                             ex.StackTrace & vbCrLf & _
                             sqlStr & vbCrLf & _
                             cExecute.sqlStr
                    End If
                End If
            End Try
            ' For type 198, each company's mail covers yesterday to now and is sent on its own
            ' thread. SendEmail_Thread is overwritten for each company, so afterwards it refers
            ' only to the last thread started. Errors while starting the thread are ignored.
            If M_Declared.LoginTime.TypeProcess = 198 Then

                Dim S As New sendEmail_Ralvebex

                Try
                    S.CompanyID = CInt(drCompany("ID_Company"))
                    S.S_Date = (Now).AddDays(-1)
                    S.E_Date = Now
                    ListBox1.Items.Add("ส่ง เมล์")
                    Dim myThread As New frmProcessAUTO.SendMailJob With {.Mail = S}
                    SendEmail_Thread = New Threading.Thread(AddressOf myThread.Run)
                    SendEmail_Thread.Start()
                Catch ex As Exception

                End Try

            End If

        Next
        If errStack <> "" Then

            ' The file is named by date in the CIEn culture, for example 2024-03-05.txt. It is
            ' written only when it does not exist yet, so later errors on the same day are not
            ' recorded.
            Dim tmpPathError As String = System.Windows.Forms.Application.StartupPath + "\LogFileBTProcessAuto\Error\" + Now.ToString("yyyy-MM-dd", CIEn) & ".txt"
            If Not (System.IO.File.Exists(tmpPathError)) Then
                My.Computer.FileSystem.WriteAllText(tmpPathError, errStack, False)
            End If

        End If

        Timer1.Start()

    End Sub

End Class
