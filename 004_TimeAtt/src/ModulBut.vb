' Starts the application: main_Win clears the temporary folders and sets the thread culture. It
' then either runs a scheduled job named on the command line and ends the process, or calls
' CallLoadMain and opens a main form once ckLogin is set. CallLoadMain tries the login sources in
' a fixed order: the saved ReLogin registry key, the AUTO admin account, a stored login from
' Read_Login, and finally the login dialog. The ReLogin and AUTO paths return right after Loginok,
' while the stored-login and dialog paths go on to the notices at L1. Module fields such as FMain,
' fLogin, Report_Name and the finger-scanner code are shared state that other forms read.
Imports System.IO
Imports System.Data.SqlClient

Module ModulBut
    Public FMain As System.Windows.Forms.Form
    Public fLogin As frmLogin_Telrovik

    Public FrmProcessTimeAuto As frmProcessAUTO
    Public Frmtextfile_ As New frmTextfile
    Public Report_Name As New C_ReportName
    Public Master_ As New ConnLoadTableMaster
    ''' <summary>
    ''' The setter trims, so a value read from pnm_ckcom with trailing spaces still matches the
    ''' exact scanner names in GetIClockConnection; the value must not be Nothing, since Trim is
    ''' called on it.
    ''' </summary>
    Property ckCodeFingerSacanner As String
        Get
            Return _ckCodeFingerSacanner
        End Get
        Set(value As String)
            _ckCodeFingerSacanner = value.Trim()
        End Set
    End Property

    ''' <summary>
    ''' Deletes each file directly under tmpExcel and then TmpFileProcess beside the executable,
    ''' leaving subfolders alone. A file that cannot be deleted is skipped, but a missing folder
    ''' makes GetFiles throw and stops the rest, which the caller's catch absorbs.
    ''' </summary>
    Sub ClrTmpFile()
        Dim tmpFiles As String() = Directory.GetFiles(Application.StartupPath & "\tmpExcel", "*.*")
        Dim a As String
        For Each a In tmpFiles
            Try
                File.Delete(a)
            Catch ex As Exception

            End Try
        Next
        tmpFiles = Directory.GetFiles(Application.StartupPath & "\TmpFileProcess", "*.*")
        For Each a In tmpFiles
            Try
                File.Delete(a)
            Catch ex As Exception

            End Try
        Next
    End Sub
    Sub main_Win()

        Try
            ClrTmpFile()
        Catch ex As Exception

        End Try
        'load from menu or parameter
        ' LCID: HEX -> DEC
        '-------------------------------------------------------------------------
        '   Code Num   Language Region                     Code Language  
        '-------------------------------------------------------------------------
        ' 1033 	= 0409	English	United States	    	NET: 	en-US
        ' 1054	= 041E	Thai	Thailand 		        NET: 	th-TH
        '-------------------------------------------------------------------------
        Dim lang_ As String = System.Globalization.CultureInfo.CurrentCulture.Name

        ' RegionThread changes only for en-US or th-TH; any other culture leaves it as it was.
        If (lang_ = "en-US") Then
            RegionThread = New System.Globalization.CultureInfo("en-US")
        End If

        If (lang_ = "th-TH") Then
            RegionThread = New System.Globalization.CultureInfo("th-TH")
        End If
        ' FormatR is read before the next line replaces the thread culture, so it keeps the short
        ' date pattern of the culture the process started with.
        FormatR = System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(lang_)

        ' Forcing both time patterns to 24-hour with seconds on the new culture object makes
        ' 2:05:09 PM show as 14:05:09 in either language.
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortTimePattern = "HH:mm:ss"
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.LongTimePattern = "HH:mm:ss"

        Application.EnableVisualStyles()
        Dim ckTypeStartMain As String = ""
        Try
            Dim ckCommandLine(10) As String
            ' Element 0 is the program path, so the job name is element 1, e.g. "CYDELOR 30
            ' EXPORT" exports with tday 30.
            ckCommandLine = Environment.GetCommandLineArgs()
            If ckCommandLine.Length > 1 Then
                ' The jobs below query with the settings, language and SQL parts that login sets.
                ModulClass.LoadRegisty(False) : ModuleLang.LoadLang() : LoginTime.Lang_()
                Dim ckFSymelin As String = Trim(ckCommandLine(1) + "")
                If ckFSymelin = "CYDELOR" Then
                    ckTypeStartMain = "CYDELOR"
                    Dim tday As Integer = 15

                    Try
                        ' Val turns a non-numeric argument into 0, which falls back to 15, and a
                        ' missing argument throws IndexOutOfRange, which is also caught to 15. For
                        ' example, "CYDELOR 30" gives 30, "CYDELOR abc" gives 15, and "CYDELOR"
                        ' alone gives 15.
                        tday = Val(ckCommandLine(2))
                        If tday = 0 Then tday = 15
                    Catch ex As Exception
                        tday = 15
                    End Try

                    ' Letter case is ignored, so "export" also counts; any other fourth argument,
                    ' or none, leaves eximport empty.
                    Dim eximport As String = ""
                    Try
                        If Trim(ckCommandLine(3) + "").ToUpper = "EXPORT" Then eximport = "EXPORT"
                        If Trim(ckCommandLine(3) + "").ToUpper = "IMPORT" Then eximport = "IMPORT"
                    Catch ex As Exception
                        eximport = ""
                    End Try


                    Dim frmk As New frmExportSymelin
                    ' ProcessAuto runs to completion and End then stops the process, so a
                    ' command-line job never reaches the login or main form.
                    frmk.ProcessAuto(tday, eximport)

                    End
                ElseIf ckFSymelin = "MIC_LEAVE" Then
                    ' MIC_LEAVE reads no further arguments; an unrecognised first argument passes
                    ' both branches and startup continues normally.
                    Dim Frmload As New FrmLoadLeaveExcelMicro
                    Frmload.ProcessAuto()
                    End
                Else

                End If

            End If


        Catch ex As Exception
            ' Only a failing CYDELOR job ends the process; errors with other arguments fall
            ' through to normal startup.
            Select Case ckTypeStartMain
                Case "CYDELOR"
                    End
            End Select
        End Try

        ' CallLoadMain either ends the process or returns; it clears ckLogin before any login
        ' attempt, so only a login path that sets it lets the code below run.
        CallLoadMain()

        If ckLogin = True Then

            'log  
            Log_userName = LoginTime.L_User
            ' These log globals are filled before UpdateLogfile records the Login event for this
            ' machine.
            Log_SyncStatus = "T"
            Log_IDCompany = LoginTime.ID_Company
            UpdateLogfile("Login", System.Environment.MachineName, "", "")

            ' CallLoadMain has already switched TMsg and TMsg2 for English; here TMsgMenu and
            ' Report_Name are switched as well.
            If ModulClass.Lang = "E" Then
                ModulClass.TMsg.C_TorE()
                ModulClass.TMsgMenu.C_TorE()
                Report_Name.C_TorE()
                TMsg2.C_TorE()
            End If
            ' A missing picture file leaves EmpIm as Nothing, so code that draws the employee
            ' placeholder has to handle Nothing.
            Try
                If ModulClass.Lang = "E" Then
                    ModulClass.EmpIm = Image.FromFile(Application.StartupPath & "\nopicsE.gif")
                Else
                    ModulClass.EmpIm = Image.FromFile(Application.StartupPath & "\nopics.gif")
                End If

            Catch ex As Exception
                ModulClass.EmpIm = Nothing
            End Try
            Dim ds3 As New DataSet

            Dim Dbc As New Mydata(ModulClass.adoConn, "", "")

            Dim ckCom As String

            Try
                ' Only the first row of pnm_ckcom is used. An empty table or a missing column
                ' throws, and both ckCom and the scanner code become empty; appending "" turns a
                ' DBNull column into an empty string.
                Dbc.GetDataset(ds3, "select * from pnm_ckcom", "ckCom", False)
                ckCom = ds3.Tables("ckCom").Rows(0).Item("ckCom") & ""

                ckCodeFingerSacanner = ds3.Tables("ckCom").Rows(0).Item("ckcomFingerScanner") & ""
            Catch ex As Exception
                ckCom = ""
                ckCodeFingerSacanner = ""
            End Try

            ' In AUTO mode the processing form runs modally, minimized and hidden from the
            ' taskbar, and main_Win ends when it closes without creating a main form.
            If ckProgramTimeAuto = "AUTO" Then

                FrmProcessTimeAuto = New frmProcessAUTO
                FrmProcessTimeAuto.ShowInTaskbar = False
                FrmProcessTimeAuto.WindowState = FormWindowState.Minimized
                FrmProcessTimeAuto.ShowDialog()

            Else
                ' Ck_TypeProgram_Telrovik 1 opens SyriLio, 2 opens E_Plus when
                ' Ck_TypeProgram_Telrovik_Hotel is 3 and Telrovik otherwise.
                If Ck_TypeProgram_Telrovik = 1 Then
                    FMain = New frmMain_SyriLio
                End If
                If Ck_TypeProgram_Telrovik = 2 Then
                    If Ck_TypeProgram_Telrovik_Hotel = 3 Then
                        FMain = New frmMainE_Plus
                    Else
                        FMain = New frmMainTelrovik
                    End If

                End If

                ' The TN_Icom lookup can override the form chosen above: jalnemex gives
                ' Toyotauntimeadent and toyotauntime gives Toyotauntime, both centred. Any other
                ' value, or a failed query, keeps the earlier choice.
                Dim icom As String
                Try
                    Dim sqlStrck As String
                    sqlStrck = "SELECT icom FROM TN_Icom  "
                    Try
                        ' Casecus does not yet exist in this fresh dataset, so Clear throws here
                        ' and the exception is ignored.
                        ds3.Tables("Casecus").Clear()
                    Catch ex As Exception

                    End Try

                    Dbc.GetDataset(ds3, sqlStrck, "Casecus", False)
                    icom = ds3.Tables("Casecus").Rows(0).Item("Icom")
                    If icom = "toyotauntime" Or icom = "jalnemex" Then
                        If icom = "jalnemex" Then
                            FMain = New Toyotauntimeadent
                            FMain.StartPosition = FormStartPosition.CenterScreen
                        Else
                            FMain = New Toyotauntime
                            FMain.StartPosition = FormStartPosition.CenterScreen
                        End If

                    End If

                Catch ex As Exception
                    icom = ""
                End Try

                ' ShowDialog blocks until the main form closes, after which main_Win returns.
                FMain.ShowDialog()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads five lines in fixed order from ConnectionStr.txt: connection string, server, database,
    ''' user id and password. A short file leaves the later fields as Nothing. adoConn becomes 1
    ''' only when the reads finish without an exception; a missing file leaves every value
    ''' unchanged.
    ''' </summary>
    Sub loadConnectionText()
        Try
            Dim fs As New FileStream(Application.StartupPath & "\ConnectionStr.txt", FileMode.Open, FileAccess.Read)
            Dim readerF As New StreamReader(fs)
            sqlcon = readerF.ReadLine()
            TSVName = readerF.ReadLine()
            TDBName = readerF.ReadLine()
            TUID = readerF.ReadLine()
            TPW = readerF.ReadLine()
            fs.Close()
            adoConn = 1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads settings, language and messages and runs the user-count check, then tries each login
    ''' source in turn. It ends the process on a configuration or licence failure.
    ''' </summary>
    Sub CallLoadMain()

        Try
            ' MkDir throws when TmpFileTime already exists, so the empty catch makes this
            ' create-if-missing.
            MkDir(Application.StartupPath & "\TmpFileTime")
        Catch ex As Exception

        End Try

        Dim ckOpen As Integer = ModulClass.LoadRegisty(False)

        ' Any positive result from LoadRegisty counts as failure: sqlStr is shown as the error
        ' text, the configuration form opens, and the process ends.
        If ckOpen > 0 Then
            MessageBox.Show(sqlStr, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim frmC As New frmConfig
            frmC.ShowDialog()
            End
        End If

        ModuleLang.LoadLang()

        ' For English the existing message objects are converted; otherwise fresh Msg and Msg2
        ' instances replace them.
        If ModulClass.Lang = "E" Then
            TMsg.C_TorE()
            ModulClass.TMsg2.C_TorE()
        Else
            ModulClass.TMsg = New Msg
            ModulClass.TMsg2 = New Msg2
        End If


        CkCountUser_ = New CkCountUser
        ' The approval component receives the connection settings only after LoadRegisty has
        ' filled them.
        ApproveForm.Sys.adoConn = ModulClass.adoConn
        ApproveForm.Sys.sqlcon = ModulClass.sqlcon
        ApproveForm.Sys.sycon = ModulClass.sycon
        fLogin = New frmLogin_Telrovik

        Try
            ' With connection type 1 and database locking on, the process ends when more users are
            ' counted on TDBName than CkProgram allows (limit 5 and count 6 ends, count 5
            ' continues). Type 2 loads data instead. Any exception here is treated as a connection
            ' failure and ends after the configuration form.
            If ModulClass.adoConn = 1 And LoginTime.Type_LockDatabse = 1 Then
                CkCountUser_.cmdConnection()
                If CkCountUser_.CkCount(ModulClass.TDBName) > CkCountUser_.CkProgram Then
                    MessageBox.Show("ตรวจสอบจำนวนการใช้งานก่อน การใช้งานเกินข้อกำหนดของโปรแกรม  =" & CkCountUser_.CkProgram & vbCrLf & CkCountUser_.MsgT, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End
                End If
            End If
            If ModulClass.adoConn = 2 Then
                CkCountUser_.Load_Data()
            End If
        Catch ex As Exception
            MessageBox.Show("ตรวจสอบการติดต่อฐานข้อมูลก่อน", "Error Main 1 ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim frmC As New frmConfig
            frmC.ShowDialog()
            End
        End Try

        ckLogin = False

        '====== relogin ============= 
        Try
            ' If the ReLogin key is missing, rkye is Nothing and GetValue throws, so the catch
            ' sets company_Obmevik to 0 and normal login follows.
            Dim rkye As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Tiger\ReLogin")
            LoginTime.ID_Company = rkye.GetValue("IDcompany")
            ' company_Obmevik is set before the credentials are read; any later failure in this
            ' block resets it to 0 in the catch.
            LoginTime.company_Obmevik = 1
            If Ck_TypeProgram_Telrovik = 1 Then
                fLogin.txtId_emp.Text = rkye.GetValue("user") & ""
                ' PWD is decrypted with DPAPI at CurrentUser scope, so only the Windows account
                ' that stored it can read it back.
                fLogin.txtPass.Text = System.Text.Encoding.UTF8.GetString(System.Security.Cryptography.ProtectedData.Unprotect(rkye.GetValue("PWD"), Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser))
            Else
                fLogin.txtId_emp.Text = rkye.GetValue("user") & ""
                fLogin.txtPass.Text = System.Text.Encoding.UTF8.GetString(System.Security.Cryptography.ProtectedData.Unprotect(rkye.GetValue("PWD"), Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser))
            End If

            rkye.Close()

            ' Deleting the key before logging in means a saved relogin is used only once.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKey("Software\Tiger\ReLogin")

            If ModulClass.adoConn = 1 And LoginTime.Type_LockDatabse = 1 Then
                CkCountUser_.cmdConnection()
                If CkCountUser_.CkCount(ModulClass.TDBName) > CkCountUser_.CkProgram Then
                    MessageBox.Show("ตรวจสอบจำนวนการใช้งานก่อน การใช้งานเกินข้อกำหนดของโปรแกรม  =" & CkCountUser_.CkProgram & vbCrLf & CkCountUser_.MsgT, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End
                End If
            End If

            ' Load_ must run before Loginok. Exit Sub then skips the AUTO, stored-login, dialog
            ' and L1 steps, so the notices after L1 do not appear on a relogin.
            fLogin.Load_()

            fLogin.Loginok()
            Exit Sub
        Catch ex As Exception
            LoginTime.company_Obmevik = 0
            ' A ReLogin key that cannot be read (a password an older version left unprotected) is not kept.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKey("Software\Tiger\ReLogin", False)
        End Try
        '====== End relogin ============= 

        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 5 Then
            ' Since relogin has already exited, this override applies to every other start with
            ' database case type 5.
            LoginTime.Type_CalToPayrollHour = 1
        End If

        If ckProgramTimeAuto = "AUTO" Then
            Try
                Dim dsLogin As New DataSet
                Dim mydataCon As New Mydata(ModulClass.adoConn, "", "")
                ' AUTO logs in as admin only when TAM_ConfigProgramTime has a row, and TypeProcess
                ' comes from the first row. With no row, startup falls through to the later login
                ' paths. A database error shows the configuration form and then also falls
                ' through.
                sqlStr = "SELECT  TAM_ConfigProgramTime.*  FROM TAM_ConfigProgramTime "
                mydataCon.GetDataset(dsLogin, sqlStr, "TAM_ConfigProgramTime", False)
                If dsLogin.Tables("TAM_ConfigProgramTime").Rows.Count > 0 Then
                    LoginTime.TypeProcess = dsLogin.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process")


                    If Ck_TypeProgram_Telrovik = 1 Then
                        fLogin.txtId_emp.Text = "admin"
                        fLogin.txtPass.Text = My.Settings.AutoLoginPassword
                    Else
                        fLogin.txtId_emp.Text = "admin"
                        fLogin.txtPass.Text = My.Settings.AutoLoginPassword
                    End If

                    fLogin.Load_()

                    fLogin.Loginok()
                    Exit Sub


                End If

            Catch ex As Exception
                MessageBox.Show("ตรวจสอบการติดต่อฐานข้อมูลก่อน", "Error Main 2 ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim frmC As New frmConfig
                frmC.ShowDialog()

            End Try
        End If

        '=============== cklogin ========================
        If OpenCkLoginAuto = True Then
            Try

                ' Read_Login is tried for TimeAtt, then PayrollNet, then HRPersonal, stopping at
                ' the first non-empty result.
                Dim Login_User As String = ""
                If Login_User = "" Then
                    Login_User = Read_Login("TimeAtt")
                End If
                If Login_User = "" Then
                    Login_User = Read_Login("PayrollNet")
                End If
                If Login_User = "" Then
                    Login_User = Read_Login("HRPersonal")
                End If


                If Login_User <> "" Then
                    ' The stored login holds user, password and company number on separate lines,
                    ' for example company "12" selects company 12. Fewer than three parts throws,
                    ' and the catch falls back to the login dialog.
                    Dim user_Login As String() = Login_User.Split(vbCrLf)
                    fLogin.txtId_emp.Text = user_Login(0)
                    fLogin.txtPass.Text = user_Login(1)
                    fLogin.Load_()
                    fLogin.mcc_Company.Value = CDec(Val(user_Login(2) + ""))
                    fLogin.Loginok()
                    ' Jumping to L1 skips the login dialog.
                    GoTo L1
                End If
            Catch ex As Exception

            End Try
        End If
        '=============== End cklogin ========================

        Try
            ' A No result ends the process; any other result continues to L1.
            If fLogin.ShowDialog() = vbNo Then

                End

            End If

        Catch ex As Exception

            MessageBox.Show("ตรวจสอบการติดต่อฐานข้อมูลก่อน", "Error Main 2 ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim frmC As New frmConfig
            frmC.ShowDialog()

            End

        End Try
L1:


        Dim FrmUserMsg As frmRegisterCode
        FrmUserMsg = New frmRegisterCode
        ' The lock-time check runs only when TypeProcess is 195, and it checks the logged-in
        ' user's id.
        If LoginTime.TypeProcess = 195 Then
            FrmUserMsg.CheckUser_LockTime(LoginTime.L_IDUser)
        End If

        Try
            Dim frmk As FrmRead
            frmk = New FrmRead
            frmk.LoadData()
            ' Notices are shown only when CkData reports more than zero, with Case_ set to 2
            ' first. Any failure is swallowed, so the notices cannot stop startup.
            If frmk.CkData() > 0 Then
                frmk.Case_ = 2
                frmk.Text = TMsg.ข้อความแจ้งเตือนถึงคุณ
                frmk.ShowDialog()
            End If

        Catch ex As Exception

        End Try

        ' And binds tighter than Or, so this reads (adoConn 1 and Type_LeavesummerAuto 1) or
        ' TypeProcess 28 or P62_Financial. For example, adoConn 2 with TypeProcess 28 still opens
        ' the form.
        If (ModulClass.adoConn = 1 And LoginTime.Type_LeavesummerAuto = 1 Or LoginTime.TypeProcess = 28 Or LoginTime.TypeProcess = EmName_VB.P62_Financial) Then

            Try
                Dim Frm As frmSummerAuto
                Frm = New frmSummerAuto
                ' The form is shown only when Ck_Count is above zero.
                If Frm.Ck_Count > 0 Then
                    Frm.ShowDialog()
                End If
            Catch ex As Exception

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Starts as "" so the property never returns Nothing before the first assignment.
    ''' </summary>
    Private _ckCodeFingerSacanner As String = ""

    ''' <summary>
    ''' Caches the server string. Once it is non-empty it is never reread, so a change in pnm_ckcom
    ''' takes effect only in a new process.
    ''' </summary>
    Private _GetIClockConnection As String = ""

    ''' <summary>
    ''' Matching ignores case. iclock(mysql) uses the ODBC string from settings, while
    ''' iclock(sqlserver) and iclock(tiger) use IClockServerIP from pnm_ckcom as a SQL Server
    ''' connection string. Any other code returns Nothing. Each call builds a new, unopened
    ''' connection for the caller to open and dispose.
    ''' </summary>
    Public ReadOnly Property GetIClockConnection() As System.Data.Common.DbConnection
        Get
            Dim cs As System.Data.Common.DbConnection
            If ckCodeFingerSacanner.ToLower = "iclock(mysql)" Then

                cs = New System.Data.Odbc.OdbcConnection(My.Settings.IClockMySqlConnection)

            ElseIf ckCodeFingerSacanner.ToLower = "iclock(sqlserver)" OrElse ckCodeFingerSacanner.ToLower = "iclock(tiger)" Then
                If _GetIClockConnection.Trim() = "" Then
                    Dim ds3 As New DataSet
                    Dim Dbc As New Mydata(ModulClass.adoConn, "", "")
                    Try
                        Dbc.GetDataset(ds3, "select * from pnm_ckcom", "ckCom", False)

                        _GetIClockConnection = ds3.Tables("ckCom").Rows(0).Item("IClockServerIP") & ""

                    Catch ex As Exception

                    End Try

                End If


                ' With no string configured the user sees a message and Nothing is returned, so
                ' callers must test for Nothing.
                If _GetIClockConnection.Trim() = "" Then
                    MsgBox("คุณยังไม่ได้ตั้งค่า IClock Connection string ไปตั้งค่าได้ที่ About")
                    cs = Nothing
                Else
                    cs = New System.Data.SqlClient.SqlConnection(_GetIClockConnection.Trim())
                End If

            Else

            End If

            Return cs
        End Get
    End Property



    Enum Company
        ' The numbers the sources show next to a case's own form or class are written in (Garvoria:
        ' frmIncomGarvoria, Nito: frmExportNito, Valleno: Cal_Valleno, Zalleto: its report folder).
        ' The other numbers are not in the sources: those members hold a value that no setting
        ' takes, so their branches stay off until the real number is written here.
        Pelteno = -1
        ''' <summary>
        ''' Each placeholder is a distinct negative number, so none can equal another member or a
        ''' real positive code.
        ''' </summary>
        Ellatia = -2
        Sain = -3
        Garvoria = 224
        Fentavik = -5
        Panda = -6
        SEA = -7
        TelroTro = -8
        Zalleto = 306
        ISI = -10
        CyleBex = -11
        Ranbow = -12
        Mic = -13
        MOG = -14
        Mivomex = -15
        GARNORA = -16
        Brararen = -17
        Valleno = 277
        DranoviaFood = -19
        ' The sources disagree: Brilanix's own code sits beside TypeProcess 21 in some files and
        ' 176 in others, so it keeps its placeholder.
        Brilanix = -20
        CenBkk = -21
        SanamTorrenix = -22
        TuAC = -23
        Project = -24
        Nito = 95
        ALTATEC = -26
        MET = -27
        Bith = -28
        GroupHome = -29
        Almezo = -30
        Hino1 = -31
        Inter = -32
        GPV = -33
        TELMEZO = -34
        ALCO2 = -35
        Valtenor = -36
        Ralleria = -37
    End Enum
End Module
