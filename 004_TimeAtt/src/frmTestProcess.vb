' Runs time-attendance processing jobs for one company or for every company, recording progress in
' the TAM_ProcessLog table. main_WebProcess looks at the command line. With no arguments it fills
' the grid and the database list for manual runs. With "All" it processes every company. With any
' other argument it takes the pending log row for that user ID and passes it to On_Process.
' On_Process reads program configuration and then, by the row's TypeProcess, calls ProcessDay,
' ProcessDiligent, ProcessPayroll or the service calculator. These routines share ds_Table, the
' TP_ date range, the employee query in PersonID, ID_CompanyP, UserProcess and Case_. Progress is
' written to the log only when Case_ is 2.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Math
Imports System.Threading
Public Class frmTestProcess



    ''' <summary>
    ''' Connection string to the log database, built in main_WebProcess. Ex_MicrosoftDataBase and
    ''' the final status updates use it, and the service calculator receives a copy of it.
    ''' </summary>
    Dim SQL_Connectionstr As String
    Public Company_NameT As String
    ''' <summary>
    ''' Only indexes 1 and 2 are set here, as the first and last day of the processing range.
    ''' </summary>
    Public TP_(2) As Date
    Public ID_CompanyP As String
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Created in Load_DataOption and reused by ProcessDay for the per-employee transfer query, so
    ''' Load_DataOption must run before that loop.
    ''' </summary>
    Dim da_Table As Mydata
    ''' <summary>
    ''' Holds SQL SELECT text rather than an ID. Load_DataOption runs it into the "Person" table,
    ''' whose rows must supply PersonID and NName.
    ''' </summary>
    Public PersonID As String
    ''' <summary>
    ''' User ID that selects the TAM_ProcessLog row to update. Each query that embeds it doubles any
    ''' single quotes first.
    ''' </summary>
    Dim UserProcess As String
    ''' <summary>
    ''' From On_Process's "DG" branch, _year, _month and _period come from Year2_/Month2_/Period2_,
    ''' and the "1" fields come from Year_/Month_/Period_. ProcessDiligent passes them to index 1
    ''' and index 2 respectively.
    ''' </summary>
    Private _year As Integer = 0
    Private _year1 As Integer = 0
    Private _month As Integer = 0
    Private _month1 As Integer = 0
    Private _period As Integer = 0
    Private _period1 As Integer = 0
    ''' <summary>
    ''' Declared as String but compared with numbers, which Option Strict Off allows.
    ''' main_WebProcess sets 1 for the interactive grid and 2 for a command-line job, and only 2
    ''' lets log updates run.
    ''' </summary>
    Public Case_ As String = 0
    ''' <summary>
    ''' While 0, CallProcessAllcompany ends the application when it finishes. Button1 sets it to 1
    ''' so the form stays open.
    ''' </summary>
    Dim CaseTestProcessAllCompanyinDataBase As Integer = 0
    Private Sub frmTestProcess_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Public Sub main_WebProcess()
        Dim cmd As String() = Nothing
        Dim drConfig As DataRow
        Dim Dsconfig As DataSet
        Dim Da_config As Mydata
        Dim GetRegis As Integer
        ' Registration is loaded from one of two sources, picked by the workplace flag. Any
        ' positive result is treated as failure: the current sqlStr is logged and End stops the
        ' program.
        If M_web.IsWorkplaze = True Then
            GetRegis = M_web.LoadRegisty_TigerCenter()
        Else
            GetRegis = LoadRegisty(M_web.IsWebHRIS)
        End If

        Try
            ' Removes a leftover archive by a path relative to the working directory. Any failure
            ' is ignored.
            If System.IO.File.Exists("../Bin/Reports/ReportTime/script.rar") = True Then
                System.IO.File.Delete("../Bin/Reports/ReportTime/script.rar")
            End If
        Catch ex As Exception

        End Try


        If GetRegis > 0 Then
            Call Even_Log(sqlStr, 0)
            End
        End If
        UserProcess = ""
        Call Even_Log("Reister Success", 0)
        Call Even_Log("Start", 0)


        ' This connection names a fixed database that holds the process log. It is separate from
        ' TDBName, which sqlcon uses for the data being processed.
        SQL_Connectionstr = "server=" & TSVName & ";database=" & " " & "MicrosoftDataBase;uid=" & TUID & ";pwd=" & TPW
        Call Even_Log("Server = " & TSVName, 0)
        Dsconfig = New DataSet
        Da_config = New Mydata(adoConn, SQL_Connectionstr, "")
        Try
            ' The array allocated here is replaced at once. GetCommandLineArgs puts the program
            ' path in element 0, so Length 1 means no arguments were given.
            cmd = New String(10) {}
            cmd = System.Environment.GetCommandLineArgs()
            If cmd.Length = 1 Then
                Try
                    ' Tables("...") returns Nothing before the first load, so Clear is wrapped in
                    ' Try to survive that case.
                    ds_Table.Tables("ConFigMicroTime").Clear()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT top 100 *  FROM TAM_ProcessLog with (nolock)    Order by Time_ Desc "
                Da_config.GetDataset(ds_Table, sqlStr, "ConFigMicroTime", False)
                ' Button3 later reads the current position of this same grid binding to pick the
                ' row to rerun.
                gexStatus.SetDataBinding(ds_Table, "ConFigMicroTime")
                Case_ = 1
                Try
                    ds_Table.Tables("GETDB").Clear()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT name FROM sys.databases order by name"
                Da_config.GetDataset(ds_Table, sqlStr, "GETDB", False)
                CmboDB.Items.Clear()
                For Each drDB As DataRow In ds_Table.Tables("GETDB").Rows()
                    CmboDB.Items.Add(drDB("name") & "")
                Next


            End If
            If cmd.Length > 1 Then
                ' The optional third argument overrides the database name. A missing argument
                ' throws out of range and is ignored. At startup the all-company flag is 0, so
                ' CallProcessAllcompany ends the program and the code after it does not run.
                If cmd(1) = "All" Then
                    Try
                        If cmd(2) <> "" Then TDBName = cmd(2)
                    Catch ex As Exception
                    End Try
                    sqlcon = "Application Name=TigerTimeAtt" & ";server=" & TSVName & ";database=" & TDBName & ";uid=" & TUID & ";pwd=" & TPW & ";connect timeout = 5000"
                    CallProcessAllcompany()
                End If
                Case_ = 2
                Try
                    Dsconfig.Tables("ConFigMicroTime").Clear()
                Catch ex As Exception
                End Try
                Try
                    ' Any other first argument is a user ID. Only rows with Status_=0 are pending.
                    ' If none exist, each Rows(0) read below throws inside its own Try, and the
                    ' throw from On_Process is caught and logged as "main_WebProcess".
                    UserProcess = cmd(1)
                    sqlStr = " SELECT *  FROM TAM_ProcessLog with (nolock)   Where  userID ='" & Replace(UserProcess, "'", "''") & "'  and Status_=0 "

                    Da_config.GetDataset(Dsconfig, sqlStr, "ConFigMicroTime", False)
                    Even_Log("ConFigMicroTime Success  " & sqlStr, 0)
                    Try
                        ' Each optional column is read in its own Try. An empty, missing or null
                        ' value keeps the global default, such as TDBName or the language.
                        If Trim(Dsconfig.Tables("ConFigMicroTime").Rows(0)("TDBName") & "") <> "" Then
                            TDBName = Trim(Dsconfig.Tables("ConFigMicroTime").Rows(0)("TDBName") & "")
                        End If

                    Catch ex As Exception

                    End Try
                    Try
                        If Trim(Dsconfig.Tables("ConFigMicroTime").Rows(0)("Lang_") & "") <> "" Then
                            M_web.ProcessLang = Trim(Dsconfig.Tables("ConFigMicroTime").Rows(0)("Lang_") & "") & ""
                            If M_web.ProcessLang = "E" Then
                                LoginTime.Lang = "E"

                            End If
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        If Trim(Dsconfig.Tables("ConFigMicroTime").Rows(0)("ID_User") & "") <> "" Then
                            LoginTime.L_User = Trim(Dsconfig.Tables("ConFigMicroTime").Rows(0)("ID_User") & "")

                        End If
                    Catch ex As Exception

                    End Try


                    ' Built only after TDBName may have been replaced from the log row, so the job
                    ' runs against the database that row names.
                    sqlcon = "Application Name=TigerTimeAtt" & ";server=" & TSVName & ";database=" & TDBName & ";uid=" & TUID & ";pwd=" & TPW & ";connect timeout = 5000"
                    On_Process(Dsconfig.Tables("ConFigMicroTime").Rows(0))

                Catch ex As Exception
                    Even_Log("main_WebProcess", 0)
                End Try

            Else
                Even_Log("No Process", 0)
            End If
        Catch ex As Exception
            Call Even_Log("GetCommandLineArgs", 0)
        End Try
    End Sub
    Sub ReadConfigProgramTime()
        Try
            ' Adds Ck_EWH if it is missing. WITH VALUES fills existing rows with 0. Errors, such
            ' as a missing table, are ignored.
            cmdsqlStr = "IF not EXISTS ( SELECT  * FROM syscolumns WHERE   id = OBJECT_ID('TAM_ConfigProgramtime') AND name = 'Ck_EWH' ) " &
                     " alter table TAM_ConfigProgramtime add Ck_EWH bit null   DEFAULT 0 WITH VALUES"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Dim ds As New DataSet
        Dim Da_1 As New Mydata(adoConn, "", "")
        Dim dr As DataRow
        Try
            ds.Tables("TAM_ConfigProgramTime").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT  TAM_ConfigProgramTime.*  FROM TAM_ConfigProgramTime "
        Da_1.GetDataset(ds, sqlStr, "TAM_ConfigProgramTime", False)
        ' Only the first configuration row is used. With no rows, none of the LoginTime settings
        ' below change.
        If ds.Tables("TAM_ConfigProgramTime").Rows.Count > 0 Then
            ' TypeProcess must be set before Load_TypeCaseProcess, which is called right after it.
            LoginTime.TypeProcess = ds.Tables("TAM_ConfigProgramTime").Rows(0)("Type_Process")
            LoginTime.C_HR_Openspace.Load_TypeCaseProcess()
            dr = ds.Tables("TAM_ConfigProgramTime").Rows(0)
            ' The web-HRIS branch and the workplace-only branch apply the same four flags. Any
            ' other mode loads CkCountUser instead. Each flag has its own Try, so a missing or
            ' null column leaves that flag at its earlier value.
            If M_web.IsWebHRIS = True Then
                Try
                    If dr("Ck_EWH") = True Then
                        LoginTime.EWH = True
                    Else
                        LoginTime.EWH = False

                    End If
                Catch ex As Exception

                End Try

                Try
                    If dr("Ck_ShowHreal") = True Then
                        LoginTime.Type_ckHreal = 1
                    Else
                        LoginTime.Type_ckHreal = 0

                    End If
                Catch ex As Exception

                End Try
                Try
                    ' Either column sets both Type_OpenOTHoTel and Type_PayselectOT to 1. The Else
                    ' path resets only Type_OpenOTHoTel, so Type_PayselectOT keeps whatever value
                    ' it had.
                    If dr("Ck_ShowTypeLeave21OT") = True OrElse dr("Ck_ShowLeaveNo4CaseHotel") = True Then
                        LoginTime.Type_OpenOTHoTel = 1
                        LoginTime.Type_PayselectOT = 1
                    Else
                        LoginTime.Type_OpenOTHoTel = 0
                    End If
                Catch ex As Exception

                End Try
                Try
                    If dr("Ck_ShowType_SP") = True Then
                        LoginTime.Type_SP = 1
                    Else
                        LoginTime.Type_SP = 0

                    End If
                Catch ex As Exception

                End Try
            Else
                If M_web.IsWorkplaze = True AndAlso M_web.IsWebHRIS = False Then
                    Try
                        If dr("Ck_EWH") = True Then
                            LoginTime.EWH = True
                        Else
                            LoginTime.EWH = False

                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        If dr("Ck_ShowHreal") = True Then
                            LoginTime.Type_ckHreal = 1
                        Else
                            LoginTime.Type_ckHreal = 0

                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        If dr("Ck_ShowTypeLeave21OT") = True OrElse dr("Ck_ShowLeaveNo4CaseHotel") = True Then
                            LoginTime.Type_OpenOTHoTel = 1
                            LoginTime.Type_PayselectOT = 1

                        Else
                            LoginTime.Type_OpenOTHoTel = 0
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        If dr("Ck_ShowType_SP") = True Then
                            LoginTime.Type_SP = 1
                        Else
                            LoginTime.Type_SP = 0

                        End If
                    Catch ex As Exception

                    End Try
                Else
                    CkCountUser_ = New CkCountUser
                    CkCountUser_.cmdConnection()
                    CkCountUser_.Load_Data()
                End If


            End If

        End If
    End Sub
    Sub On_Process(ByVal drConfig As DataRow)
        ' Sets progress to 1 to show the job has started. This is a no-op unless Case_ is 2.
        Call Ex_MicrosoftDataBase("Update TAM_ProcessLog set ProcessPercent=1  Where  userID ='" & Replace(UserProcess, "'", "''") & "' ")
        Call Even_Log("Type Process :" & Trim(drConfig("TypeProcess") & ""), 0)
        ' Configuration is read before dispatch so TypeProcess and the LoginTime flags are current
        ' for whichever process runs.
        Call ReadConfigProgramTime()
        Select Case Trim(drConfig("TypeProcess") & "")

            ' Work-day processing. Wh_ holds the employee SQL, and TS/TE bound the range.
            ' Process_OnWeb loads leave names, company data and OT settings, which ProcessDay
            ' depends on.
            Case "TW"
                Call Even_Log("TypeProcess   Work Day", 0)
                ID_CompanyP = drConfig("CompanyID")
                PersonID = drConfig("Wh_")
                TP_(1) = drConfig("TS")
                TP_(2) = drConfig("TE")
                F_DateTime = GetDateFormat()
                Call Even_Log("Process_OnWeb", 0)
                Call Process_OnWeb(drConfig("CompanyID"))
                Call Even_Log("ProcessDay", 0)
                Call ProcessDay()
            ' Diligence processing uses both the TS/TE range and two year/month/period sets, plus
            ' the leave names that ProcessDiligent counts.
            Case "DG"
                Call Even_Log("TypeProcess   Diligent", 0)
                F_DateTime = GetDateFormat()

                ID_CompanyP = drConfig("CompanyID")
                PersonID = drConfig("Wh_")
                TP_(1) = drConfig("TS")
                TP_(2) = drConfig("TE")
                _year = Val(drConfig("Year2_") & "")
                _month = Val(drConfig("Month2_") & "")
                _period = Val(drConfig("Period2_") & "")
                _year1 = Val(drConfig("Year_") & "")
                _month1 = Val(drConfig("Month_") & "")
                _period1 = Val(drConfig("Period_") & "")
                Call Load_Com(drConfig("CompanyID"))

                Call Load_LeaveName()
                Call ProcessDiligent()


            ' Payroll does not set TP_. ProcessPayroll takes its dates and month, period and year
            ' from the row itself.
            Case "PY"
                ID_CompanyP = drConfig("CompanyID")
                PersonID = drConfig("Wh_")
                F_DateTime = GetDateFormat()

                Call ProcessPayroll(drConfig)

            ' Service calculation. Other TypeProcess values match no case, so after the progress
            ' mark and config read nothing else happens.
            Case "SV"
                Call Even_Log("TypeProcess   Service", 0)
                Try
                    If Not IsNothing(ds_Table.Tables("TAM_SETService")) Then
                        ds_Table.Tables("TAM_SETService").Clear()
                        Reset()
                    End If
                Catch ex As Exception
                End Try

                F_DateTime = GetDateFormat()
                Call Even_Log("Load_Com", 0)
                Call Load_Com(Val(drConfig("CompanyID") & ""))
                ' Wh_ holds the employee SQL. In web-HRIS mode the plain Salary column is swapped
                ' for an expression that decrypts it with DECRYPTBYPASSPHRASE and casts it to
                ' decimal(18,2), so the calculator gets a number.
                sqlStr = drConfig("Wh_") & ""
                If M_web.IsWebHRIS = True Then
                    sqlStr = sqlStr.Replace(",PNT_Person.Salary", ",CONVERT(decimal(18, 2), cast(CONVERT(varchar(200), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', PNT_Person.Salary)) as float)) as Salary")
                End If
                Dim CalServiceHotel As C_ServeceHotel

                CalServiceHotel = New C_ServeceHotel
                CalServiceHotel.SQL_Connectionstr = SQL_Connectionstr
                CalServiceHotel.UserProcess = UserProcess
                ' The calculator always runs in job mode (Case_ 2), whatever this form's own Case_
                ' is.
                CalServiceHotel.Case_ = 2
                CalServiceHotel.TP_(1) = drConfig("TS")
                CalServiceHotel.TP_(2) = drConfig("TE")
                CalServiceHotel.Sql_PersonID = sqlStr
                ' A TEMP_4 value of 0 selects Type_Money False, and any other number selects True.
                ' TEMP_1 to TEMP_3 supply the money amount, day count and LowBath value.
                If Val(drConfig("TEMP_4") & "") = 0 Then
                    CalServiceHotel.Type_Money = False
                Else
                    CalServiceHotel.Type_Money = True
                End If
                CalServiceHotel.Money_Service = Val(drConfig("TEMP_1") & "")
                CalServiceHotel.Count_Day = Val(drConfig("TEMP_2") & "")
                CalServiceHotel.LowBath = Val(drConfig("TEMP_3") & "")
                CalServiceHotel.Y_Service = Val(drConfig("Year_") & "")
                CalServiceHotel.M_Service = Val(drConfig("Month_") & "")
                CalServiceHotel.IDCompany = Val(drConfig("CompanyID") & "")
                CalServiceHotel.CalendarCombo1 = drConfig("TS")
                CalServiceHotel.CalendarCombo2 = drConfig("TE")
                ' Shares this form's DataSet, so tables loaded here are visible to the calculator
                ' and the reverse.
                CalServiceHotel.ds_Table = ds_Table
                Call Even_Log("CalServiceHotel", 0)
                CalServiceHotel.CalServiceHotel()
                Call Even_Log("End", 0)

        End Select
    End Sub
    Sub Ex_MicrosoftDataBase(ByVal SQL_EX As String)
        ' Interactive runs (Case_ 1, or the string default "0") never write to the log.
        If Case_ <> 2 Then Exit Sub

        Try
            ' Opens a new executor on the log database for each call and replaces the shared
            ' cExecute. On failure it only logs; no rollback is attempted here.
            cExecute = New connExecute(SQL_Connectionstr)
            cExecute.BeginTransaction()
            cmdsqlStr = SQL_EX
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            Call Even_Log("Ex_MicrosoftDataBase Success", 0)
        Catch ex As Exception
            Call Even_Log("Ex_MicrosoftDataBase Error", 0)
        End Try
    End Sub
    Sub Process_OnWeb(ByVal IDCompany As Integer)
        Try
            ' MkDir throws when the folder already exists, and that is ignored.
            MkDir(Application.StartupPath & "\TmpFile_ProcessWeb")
        Catch ex As Exception

        End Try

        Dim cultureName As String = Globalization.CultureInfo.CurrentCulture.Name

        ' RegionThread is assigned only for en-US or th-TH. For any other culture it keeps its
        ' previous value.
        If cultureName = "en-US" Then
            RegionThread = New System.Globalization.CultureInfo("en-US")
        End If

        If cultureName = "th-TH" Then
            RegionThread = New System.Globalization.CultureInfo("th-TH")
        End If
        ' Captures the short date pattern before the thread culture is replaced below.
        FormatR = Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern

        ' A newly built CultureInfo is writable, which lets the time patterns be forced to 24-hour
        ' HH:mm:ss for later parsing and formatting.
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(cultureName)
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortTimePattern = "HH:mm:ss"
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.LongTimePattern = "HH:mm:ss"
        Call Even_Log("Load_LeaveName", 0)
        Call Load_LeaveName()
        Call Even_Log("Load_Com", 0)
        Call Load_Com(IDCompany)
        Call Even_Log("LoadOT", 0)
        Call LoadOT(IDCompany)
    End Sub
    Sub Load_DataOption()
        Try
            ' Empties the "Person" table before it is refilled from the SQL in PersonID. The Try
            ' covers the first run, when the table does not exist yet.
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        da_Table = New Mydata(adoConn, "", "")
        da_Table.GetDataset(ds_Table, PersonID, "Person", False)
    End Sub
    Sub ProcessDay()
        Call Even_Log("Start ProcessDay", 0)
        LoginTime.ID_Company = ID_CompanyP
        Call Even_Log("C_ProcessTimeDayNew", 0)
        Dim drEmp As DataRow
        Dim C_ProcTime As C_ProcessTimeDayNew
        Dim DateD(3) As Date
        Dim Count(2) As Long
        ' Each setup step below is wrapped so that a failure closes the processor and exits. The
        ' log row then keeps Status_=0 and is not marked finished.
        C_ProcTime = New C_ProcessTimeDayNew(True)
        Call Even_Log("ckTE", 0)
        Call ckTE()
        Count(0) = 0
        Count(1) = 0
        Count(2) = 0
        Call Even_Log("TAM_Leave", 0)
        C_ProcTime.TAM_Leave()
        C_ProcTime.ckTestProcess = False
        Call Even_Log("Load_Company_Shift", 0)
        Try
            C_ProcTime.Load_Company_Shift(TP_(1), TP_(2))
        Catch ex As Exception
            C_ProcTime._Close()
            Exit Sub
        End Try
        Call Even_Log("TAM_SETUPCompany", 0)
        Try
            Call C_ProcTime.TAM_SETUPCompany()
        Catch ex As Exception
            C_ProcTime._Close()
            Exit Sub
        End Try
        Call Even_Log("TAM_CutTime", 0)
        Try
            C_ProcTime.TAM_CutTime()
        Catch ex As Exception
            C_ProcTime._Close()
            Exit Sub
        End Try
        Call Even_Log("Load_DataOption", 0)
        Try
            Call Load_DataOption()
        Catch ex As Exception
            C_ProcTime._Close()
            Exit Sub
        End Try
        ' Count(2) is the divisor for progress and Count(1) is the running employee index.
        Count(0) = ds_Table.Tables("Person").Rows.Count
        Count(2) = ds_Table.Tables("Person").Rows.Count
        Call Even_Log("จำนวนพนักงาน ทั้งหมด=" & Count(2), 0)

        For Each drEmp In ds_Table.Tables("Person").Rows
            Count(1) += 1
            C_ProcTime.TmpPersonID = drEmp("PersonID")
            C_ProcTime.TmpPersonName = drEmp("NName") & ""
            Call Even_Log(C_ProcTime.TmpPersonName, 0)
            ' The range is reset to the full TP_ span for each employee, because a transfer below
            ' may have narrowed it for the previous one.
            DateD(1) = TP_(1)
            DateD(2) = TP_(2)
            Call Even_Log("LoadDataTime", 0)
            Try
                C_ProcTime.LoadDataTime()
            Catch ex As Exception
                C_ProcTime._Close()
                Exit Sub
            End Try
            Call Even_Log("ตรวจสอบ ในช่วง ว่ามีการ โอนข้อมูลมา หรือไม่ โอนย้ายข้ามบริษัท", 0)
            Try
                ds_Table.Tables("Emp_ckTck").Rows.Clear()
            Catch ex As Exception

            End Try
            ' Finds the latest transfer for this employee in the current company. The TranferHead
            ' code compared is 16 in web-HRIS mode and 12 otherwise.
            If M_web.IsWebHRIS = True Then
                sqlStr = "   SELECT top 1 PNT_TranferPerson.TranferDate as DT   FROM  PNT_Person INNER JOIN " &
                       " PNT_TranferPerson ON  PNT_Person.PersonID =  PNT_TranferPerson.PersonID  " &
                       "  WHERE PNT_Person.PersonID = " & C_ProcTime.TmpPersonID & " and  PNT_TranferPerson.TranferHead = 16 " &
                       " and  PNT_Person.CompanyID =" & LoginTime.ID_Company &
                       " ORDER BY  PNT_TranferPerson.TranferDate DESC "
            Else
                sqlStr = "   SELECT top 1 PNT_TranferPerson.TranferDate as DT   FROM  PNT_Person INNER JOIN " &
                      " PNT_TranferPerson ON  PNT_Person.PersonID =  PNT_TranferPerson.PersonID  " &
                      "  WHERE PNT_Person.PersonID = " & C_ProcTime.TmpPersonID & " and  PNT_TranferPerson.TranferHead = 12 " &
                      " and  PNT_Person.CompanyID =" & LoginTime.ID_Company &
                      " ORDER BY  PNT_TranferPerson.TranferDate DESC "
            End If

            da_Table.GetDataset(ds_Table, sqlStr, "Emp_ckTck", False)
            If ds_Table.Tables("Emp_ckTck").Rows.Count > 0 Then
                Call Even_Log("มีการ โอนย้าย PNT_TranferPerson", 0)
                If ds_Table.Tables("Emp_ckTck").Rows(0)("DT") & "" <> "" Then

                    Try
                        ' When Ck_processTranferCompany is set, the range stays whole and a note
                        ' is written only if the transfer date falls inside it.
                        If C_ProcTime.Ck_processTranferCompany = True Then
                            DateD(1) = TP_(1)
                            DateD(2) = TP_(2)
                            If ds_Table.Tables("Emp_ckTck").Rows(0)("DT") >= TP_(1) And ds_Table.Tables("Emp_ckTck").Rows(0)("DT") <= TP_(2) Then
                                C_ProcTime.W_Text("มีการโอนข้ามบริษัท/Tranfer Company " & Format(ds_Table.Tables("Emp_ckTck").Rows(0)("DT"), "dd-MMM-yyyy"))

                            End If
                        Else
                            If ds_Table.Tables("Emp_ckTck").Rows(0)("DT") & "" <> "" Then
                                ' Otherwise the day before the transfer is compared with the
                                ' range. For example, with a range of 1–31 Jan and a transfer on
                                ' 10 Jan, that day is 9 Jan, so processing starts on 10 Jan. A
                                ' transfer on 1 Feb gives 31 Jan, which is at or past the end, so
                                ' the employee is skipped.
                                DateD(3) = (ds_Table.Tables("Emp_ckTck").Rows(0)("DT"))
                                DateD(3) = DateD(3).AddDays(-1)
                                If DateD(3).Date >= DateD(2).Date Then
                                    C_ProcTime.W_Text("มีการโอนข้ามบริษัท/Tranfer Company " & Format(ds_Table.Tables("Emp_ckTck").Rows(0)("DT"), "dd-MMM-yyyy"))
                                    ' Continue For also skips this employee's progress update
                                    ' below.
                                    Continue For
                                ElseIf DateD(3).Date < DateD(1).Date Then
                                ElseIf DateD(3).Date >= DateD(1).Date Then


                                    DateD(1) = (DateD(3).AddDays(+1)).Date
                                    C_ProcTime.W_Text("มีการโอนข้ามบริษัท/Tranfer Company " & Format(ds_Table.Tables("Emp_ckTck").Rows(0)("DT"), "dd-MMM-yyyy"))

                                End If


                            End If
                        End If
                    Catch ex As Exception

                    End Try

                End If
            End If

            ' In Monitor mode the full range is restored, which overrides any transfer adjustment.
            If LoginTime.TypeProcess = EnumTypeProcess.Monitor Then

                DateD(1) = TP_(1)
                DateD(2) = TP_(2)
            End If
            Call Even_Log("DeleteData_inDataBase", 0)
            ' Stored results for the range are deleted first, so the day-by-day loop rebuilds them
            ' rather than adding to them.
            C_ProcTime.DeleteData_inDataBase(DateD(1).Date, DateD(2).Date)
            While DateD(1).Date <= DateD(2).Date
                Try
                    Call Even_Log("TimeIn_Out" & Format(DateD(1), "dd/MMM/yyyy"), 0)
                    C_ProcTime.TimeIn_Out(DateD(1))
                Catch ex As Exception
                    Dim StrErroe As String
                    StrErroe = ex.Message
                    ' Errors for a missing shift setup, "NoCal", a shift missing from the shift
                    ' settings and "ErrorShift" are passed over silently. Any other error is
                    ' logged. In every case the loop moves on to the next day.
                    If StrErroe = TMsg.ไม่พบการตั้งกะงาน Then
                    ElseIf StrErroe = "NoCal" Then
                    ElseIf StrErroe = TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน Then

                    ElseIf StrErroe = "ErrorShift" Then

                    Else
                        Call Even_Log(ex.Message, 0)

                    End If
                End Try
                DateD(1) = DateD(1).AddDays(1)
                ' Keeps the form responsive during long runs.
                System.Windows.Forms.Application.DoEvents()
            End While
            ' Progress is written every tenth employee. For example, the 20th of 200 writes 10,
            ' formatted with CkDigi.
            If Count(1) Mod 10 = 0 Then
                Ex_MicrosoftDataBase("Update TAM_ProcessLog set ProcessPercent=" & Format((Count(1) / Count(2)) * 100, CkDigi) & "  Where  userID ='" & Replace(UserProcess, "'", "''") & "' ")
            End If

        Next
        If Case_ = 2 Then
            Try
                cExecute = New connExecute(SQL_Connectionstr)
                cExecute.BeginTransaction()
                ' Setting Status_=1 takes the row out of the Status_=0 query in main_WebProcess.
                ' The "?" placeholder receives the text collected in ErrTxt as Memo_.
                cmdsqlStr = "Update TAM_ProcessLog set  Status_=1  ,ProcessPercent=100 , Time_EndProcess=getdate()  , Memo_ = ? Where  userID ='" & Replace(UserProcess, "'", "''") & "'"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NT", C_ProcTime.ErrTxt.ToString())

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                Call Even_Log("Update TAM_ProcessLog Error " & ex.Message, 0)
                cExecute.Rollback()
            End Try
        End If

        ' ckTh runs after the processor is closed and the log row is updated.
        C_ProcTime._Close()
        ckTh()
        Call Even_Log("End Process Work", 0)

    End Sub


    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If MessageBox.Show("คุณต้องการที่จะทำการ ทดสอบการประมวลผลใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Dim ck As Integer

        ' Uses the grid's current row, where -1 means no row. Case_ keeps the value 1 set at
        ' startup, so this rerun does not write progress to the log.
        ck = Me.BindingContext(ds_Table, "ConFigMicroTime").Position
        If ck > -1 Then
            ' A fresh event-log DataSet is bound to grdMemo so that Even_Log messages from the
            ' rerun show on the form.
            With_Events = 1
            Call M_Evenlog.Even_Log_NewDataset()
            grdMemo.SetDataBinding(ds_Evenlog, "Memo")
            UserProcess = ds_Table.Tables("ConFigMicroTime").Rows(ck)("UserID")
            Try
                If Trim(ds_Table.Tables("ConFigMicroTime").Rows(ck)("TDBName") & "") <> "" Then
                    TDBName = Trim(ds_Table.Tables("ConFigMicroTime").Rows(ck)("TDBName") & "")
                End If

            Catch ex As Exception

            End Try
            sqlcon = "Application Name=TigerTimeAtt" & ";server=" & TSVName & ";database=" & TDBName & ";uid=" & TUID & ";pwd=" & TPW & ";connect timeout = 5000"
            Call On_Process(ds_Table.Tables("ConFigMicroTime").Rows(ck))
        End If

    End Sub
    Sub ProcessDiligent()
        Call Even_Log("Start Process Diligent", 0)
        ' Declared as Object, so every member call is resolved at run time, which Option Strict
        ' Off permits.
        Dim C_Diligent As Object
        C_Diligent = New C_ProcessDiligent
        LoginTime.ID_Company = ID_CompanyP
        Dim DateDD(3) As Date
        Dim CountP(2) As Long
        Dim drEmp As DataRow
        CountP(0) = 0
        CountP(1) = 0
        CountP(2) = 0
        Call Even_Log("Load_DataOption", 0)
        Try
            Call Load_DataOption()
        Catch ex As Exception
            C_Diligent._Close()
            Exit Sub
        End Try

        ' CountP(0) is days times employees. For example, 1–31 Jan with 50 employees gives 31 × 50
        ' = 1550. Progress uses CountP(2), the employee count.
        CountP(0) = (DateDiff(DateInterval.Day, TP_(1), TP_(2), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1) * ds_Table.Tables("Person").Rows.Count
        CountP(2) = ds_Table.Tables("Person").Rows.Count
        C_Diligent.TDate(1) = TP_(1)
        C_Diligent.TDate(2) = TP_(2)
        Call Even_Log("LoadTAM_SETDiligent", 0)
        Try
            C_Diligent.LoadTAM_SETDiligent()
        Catch ex As Exception
            C_Diligent._Close()
            Exit Sub
        End Try
        Call Even_Log("ck_countLeave", 0)
        Try
            C_Diligent.ck_countLeave = 0
            ' Counts the leave slots 1 to 20 whose name is not "-".
            For i = 1 To 20
                If Trim(LoginTime.Leave(i) & "") <> "-" Then
                    C_Diligent.ck_countLeave = C_Diligent.ck_countLeave + 1
                End If
            Next
        Catch ex As Exception
            C_Diligent._Close()
            Exit Sub
        End Try
        ' Index 1 receives the Year2_/Month2_/Period2_ values and index 2 the Year_/Month_/Period_
        ' values, as assigned in On_Process.
        C_Diligent._Month(1) = _month
        C_Diligent._Period(1) = _period
        C_Diligent._Month(2) = _month1
        C_Diligent._Period(2) = _period1
        C_Diligent._Year(1) = _year
        C_Diligent._Year(2) = _year1
        Call Even_Log("จำนวนพนักงาน ทั้งหมด=" & CountP(2), 0)

        For Each drEmp In ds_Table.Tables("Person").Rows
            CountP(1) += 1
            DateDD(1) = TP_(1)
            DateDD(2) = TP_(2)
            C_Diligent.TmpPersonID = drEmp("PersonID")
            C_Diligent.TmpPersonName = drEmp("NName")

            Try
                C_Diligent.LoadDataTime()

            Catch ex As Exception
                Call Even_Log("Error LoadDataTime", 0)
                ' A load error is shown in a message box only in interactive mode. Either way the
                ' calculation below still runs for this employee.
                If Case_ = 2 Then
                    Call Even_Log(ex.Message, 0)
                Else
                    MessageBox.Show(ex.Message & " " & ex.Message.GetHashCode, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            End Try


            Select Case LoginTime.TypeProcess
                ' TypeProcess 99999 skips the calculation. Any other value runs C_Cal, and its
                ' errors are logged with the PersonID.
                Case 99999
                Case Else
                    Try
                        C_Diligent.C_Cal()
                    Catch ex As Exception
                        Call Even_Log("Error C_Cal_Server :" & drEmp("PersonID"), 0)
                    End Try

            End Select
            If CountP(1) Mod 10 = 0 Then
                Ex_MicrosoftDataBase("Update TAM_ProcessLog set ProcessPercent=" & Format((CountP(1) / CountP(2)) * 100, CkDigi) & "  Where  userID ='" & Replace(UserProcess, "'", "''") & "' ")
            End If
            System.Windows.Forms.Application.DoEvents()
        Next
        If Case_ = 2 Then
            Try
                cExecute = New connExecute(SQL_Connectionstr)
                cExecute.BeginTransaction()
                cmdsqlStr = "Update TAM_ProcessLog set  Status_=1  ,ProcessPercent=100 , Time_EndProcess=getdate()  , Memo_ = ? Where  userID ='" & Replace(UserProcess, "'", "''") & "'"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NT", "")

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                Call Even_Log("Update TAM_ProcessLog Error " & ex.Message, 0)
                cExecute.Rollback()
            End Try
        End If
        C_Diligent._Close()
        Call Even_Log("End Process Diligent", 0)

    End Sub
    Sub ProcessPayroll(ByVal drConfig As DataRow)
        Dim drEmp As DataRow
        Dim Count(2) As Long
        Dim C_Payroll As C_Process_Month
        C_Payroll = New C_Process_Month
        Call Even_Log("Load_DataOption", 0)
        LoginTime.ID_Company = ID_CompanyP
        Try
            Call Load_DataOption()
        Catch ex As Exception

            ' Setup failures here exit without closing the payroll object and without marking the
            ' log row finished.
            Exit Sub
        End Try

        Count(2) = ds_Table.Tables("Person").Rows.Count
        Call Even_Log("จำนวนพนักงาน ทั้งหมด=" & Count(2), 0)
        ' An empty or null cell, since DBNull & "" yields "", leaves the slot as Nothing, which is
        ' Date's default value.
        If drConfig("ccb_D1") & "" = "" Then
            C_Payroll.DateD(1) = Nothing
        Else
            C_Payroll.DateD(1) = drConfig("ccb_D1")
        End If
        If drConfig("ccb_D2") & "" = "" Then
            C_Payroll.DateD(2) = Nothing
        Else
            C_Payroll.DateD(2) = drConfig("ccb_D2")
        End If
        If drConfig("ccb_D3") & "" = "" Then
            C_Payroll.DateD(3) = Nothing
        Else
            C_Payroll.DateD(3) = drConfig("ccb_D3")
        End If
        If drConfig("ccb_D4") & "" = "" Then
            C_Payroll.DateD(4) = Nothing
        Else
            C_Payroll.DateD(4) = drConfig("ccb_D4")
        End If
        If drConfig("ccb_M1") & "" = "" Then
            C_Payroll.DateM(1) = Nothing
        Else
            C_Payroll.DateM(1) = drConfig("ccb_M1")
        End If
        If drConfig("ccb_M2") & "" = "" Then
            C_Payroll.DateM(2) = Nothing
        Else
            C_Payroll.DateM(2) = drConfig("ccb_M2")
        End If
        If drConfig("ccb_M3") & "" = "" Then
            C_Payroll.DateM(3) = Nothing
        Else
            C_Payroll.DateM(3) = drConfig("ccb_M3")
        End If
        If drConfig("ccb_M4") & "" = "" Then
            C_Payroll.DateM(4) = Nothing
        Else
            C_Payroll.DateM(4) = drConfig("ccb_M4")
        End If

        ' Month, period and year come straight from the row. A null cell would fail the
        ' assignment, and that error would go back to the caller.
        C_Payroll.tmpMoth = drConfig("Month_")
        C_Payroll.tmpPeriod = drConfig("Period_")
        C_Payroll.tmpYear = drConfig("Year_")
        Try
            Call Even_Log("TAM_SETUPCompany", 0)
            Call C_Payroll.TAM_SETUPCompany()
        Catch ex As Exception
            Exit Sub
        End Try
        Try
            Call Even_Log("TAM_CutTime", 0)
            Call C_Payroll.TAM_CutTime()
        Catch ex As Exception
            Exit Sub
        End Try
        C_Payroll.ck_SumAllLeave = False
        C_Payroll.ck_processAllIncombyDateOT = False
        ' Count(1) starts at its default 0. An error from ProcessMonth is not caught here, so it
        ' ends the whole loop.
        For Each drEmp In ds_Table.Tables("Person").Rows
            Count(1) += 1
            C_Payroll.TmpPersonID = drEmp("PersonID")
            Call C_Payroll.ProcessMonth()
            If Count(1) Mod 10 = 0 Then
                Ex_MicrosoftDataBase("Update TAM_ProcessLog set ProcessPercent=" & Format((Count(1) / Count(2)) * 100, CkDigi) & "  Where  userID ='" & Replace(UserProcess, "'", "''") & "' ")

            End If
            System.Windows.Forms.Application.DoEvents()
        Next
        If Case_ = 2 Then
            Try
                cExecute = New connExecute(SQL_Connectionstr)
                cExecute.BeginTransaction()
                cmdsqlStr = "Update TAM_ProcessLog set  Status_=1  ,ProcessPercent=100 , Time_EndProcess=getdate()  , Memo_ = ? Where  userID ='" & Replace(UserProcess, "'", "''") & "'"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NT", "")

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                Call Even_Log("Update TAM_ProcessLog Error " & ex.Message, 0)
                cExecute.Rollback()
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Each company is run through work-day processing over the last CountDay days, using the same
    ''' ProcessDay path as a single job.
    ''' </summary>
    Sub CallProcessAllcompany()
        ReadConfigProgramTime()

        Dim dds As New DataSet
        Dim drEmp As DataRow
        Dim Da_company As Mydata
        Da_company = New Mydata(adoConn, sqlcon, "")
        Dim CountDay As Integer
        CountDay = 1

        Call Even_Log("Process ALL Company", 0)
        Try
            Try
                ds_Table.Tables("TAM_ConfigProcessAuto").Clear()
            Catch ex As Exception

            End Try

            sqlStr = " SELECT  * FROM TAM_ConfigProcessAuto   "
            Da_company.GetDataset(ds_Table, sqlStr, "TAM_ConfigProcessAuto", False)
            ' CountDay stays 1 when the table has no rows and becomes 7 if the query throws. An
            ' empty cell gives Val 0, so the range shrinks to today only.
            If ds_Table.Tables("TAM_ConfigProcessAuto").Rows.Count > 0 Then CountDay = Val(ds_Table.Tables("TAM_ConfigProcessAuto").Rows(0)("CountDay") & "")

        Catch ex As Exception
            CountDay = 7
        End Try
        Try
            ds_Table.Tables("COM_Company").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT  *  FROM COM_Company   "
        Da_company.GetDataset(ds_Table, sqlStr, "COM_Company", False)
        For Each drEmp In ds_Table.Tables("COM_Company").Rows
            Call Even_Log("TypeProcess   Work Day ----->" & drEmp("Company_NameT"), 0)
            ' ID_CompanyP and the employee query are reset for each company before ProcessDay
            ' reads them.
            ID_CompanyP = drEmp("ID_Company")

            ' Selects active employees only, meaning Resignstatus=1 and chkDeletePerson=1. {0}
            ' takes LoginTime.Lang to pick the language-specific name columns.
            If M_web.IsWebHRIS = False Then
                PersonID = String.Format(" Select  PNT_Person.PersonCode + '  ' +  PNM_Initial.Initial{0} + ' ' +  PNT_Person.Fname{0} + ' ' +  PNT_Person.Lname{0} AS NName," &
                                     "PNT_Person.PersonID ,PNT_Person.TypeProcessSalary ,PNT_Person.CompanyID    " &
                                     " FROM    PNT_Person LEFT JOIN PNM_Sex ON  PNT_Person.SexID = PNM_Sex.SexID " &
                                     "INNER JOIN   PNM_Position ON  PNT_Person.PositionID = PNM_Position.PositionID " &
                                       "INNER JOIN  PNM_Cmb1 ON PNT_Person.Cmb1ID  =  PNM_Cmb1.Cmb1ID " &
                  "LEFT JOIN  PNM_Cmb2 ON  PNT_Person.Cmb2ID =  PNM_Cmb2.Cmb2ID " &
                   "LEFT JOIN  PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID " &
                  "LEFT JOIN  PNM_Cmb4 ON PNT_Person.Cmb4ID  =  PNM_Cmb4.Cmb4ID " &
                   "LEFT JOIN  PNM_Cmb5 ON PNT_Person.Cmb5ID  =  PNM_Cmb5.Cmb5ID " &
                   "LEFT JOIN  PNM_Cmb6 ON PNT_Person.cmb6ID  =  PNM_Cmb6.cmb6ID   " &
                  "LEFT JOIN  PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID  " &
                                  "Where  (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1) and PNT_Person.CompanyID = " & drEmp("ID_Company"), LoginTime.Lang)

            End If

            ' The web-HRIS query also joins Cmb7–Cmb10 and keeps only rows whose ImportStatus is
            ' 'A' or null.
            If M_web.IsWebHRIS = True Then
                PersonID = String.Format(" Select  PNT_Person.PersonCode + '  ' +  PNM_Initial.Initial{0} + ' ' +  PNT_Person.Fname{0} + ' ' +  PNT_Person.Lname{0} AS NName," &
                                    "PNT_Person.PersonID ,PNT_Person.TypeProcessSalary ,PNT_Person.CompanyID    " &
                                    " FROM    PNT_Person LEFT JOIN PNM_Sex ON  PNT_Person.SexID = PNM_Sex.SexID " &
                                    "INNER JOIN   PNM_Position ON  PNT_Person.PositionID = PNM_Position.PositionID " &
                                      "INNER JOIN  PNM_Cmb1 ON PNT_Person.Cmb1ID  =  PNM_Cmb1.Cmb1ID " &
                 "LEFT JOIN  PNM_Cmb2 ON  PNT_Person.Cmb2ID =  PNM_Cmb2.Cmb2ID " &
                  "LEFT JOIN  PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID " &
                 "LEFT JOIN  PNM_Cmb4 ON PNT_Person.Cmb4ID  =  PNM_Cmb4.Cmb4ID " &
                  "LEFT JOIN  PNM_Cmb5 ON PNT_Person.Cmb5ID  =  PNM_Cmb5.Cmb5ID " &
                  "LEFT JOIN  PNM_Cmb6 ON PNT_Person.cmb6ID  =  PNM_Cmb6.cmb6ID " &
                  "LEFT JOIN  PNM_Cmb7 ON  PNT_Person.Cmb7ID =  PNM_Cmb7.Cmb7ID " &
                 "LEFT JOIN  PNM_Cmb8 ON PNT_Person.Cmb8ID  =  PNM_Cmb8.Cmb8ID " &
                  "LEFT JOIN  PNM_Cmb9 ON PNT_Person.Cmb9ID  =  PNM_Cmb9.Cmb9ID " &
                  "LEFT JOIN  PNM_Cmb10 ON PNT_Person.cmb10ID  =  PNM_Cmb10.cmb10ID " &
                     "LEFT JOIN  PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID  " &
                                 "Where  " &
                                 " (PNT_Person.ImportStatus = 'A' or PNT_Person.ImportStatus is null or PNT_Person.ImportStatus = null) " &
                                 " and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1) and PNT_Person.CompanyID = " & drEmp("ID_Company"), LoginTime.Lang)
            End If


            ' For example, CountDay 7 run on the 15th gives the range 8th–15th, which is eight
            ' days including today.
            TP_(1) = Now.AddDays(-1 * CountDay).Date
            TP_(2) = Now.Date
            F_DateTime = GetDateFormat()

            Call Even_Log("Process_OnWeb", 0)
            ' Case_ is never 2 on this path, so progress and final status are not written to
            ' TAM_ProcessLog.
            Call Process_OnWeb(drEmp("ID_Company"))
            Call Even_Log("ProcessDay", 0)
            Call ProcessDay()
        Next
        Call Even_Log("Process ALL End", 0)

        If CaseTestProcessAllCompanyinDataBase = 0 Then
            End

        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Set before the checks so the all-company run returns to the form instead of ending the
        ' program.
        CaseTestProcessAllCompanyinDataBase = 1
        If CmboDB.Text.Trim = "" Then Exit Sub
        If MessageBox.Show("คุณต้องการประมวลผลทุกบริษัทใช่หรือไม่", "คำเตือน", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Exit Sub
        TDBName = CmboDB.Text.Trim()
        ' Processing uses the database chosen in CmboDB, which is filled from sys.databases at
        ' startup.
        sqlcon = "Application Name=TigerTimeAtt" & ";server=" & TSVName & ";database=" & TDBName & ";uid=" & TUID & ";pwd=" & TPW & ";connect timeout = 5000"
        With_Events = 1
        Call M_Evenlog.Even_Log_NewDataset()
        grdMemo.SetDataBinding(ds_Evenlog, "Memo")

        CallProcessAllcompany()

    End Sub

    Private Sub XpGradientPanel1_Paint(sender As Object, e As PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If CmboDB.Text = "" Then
            MsgBox("เลือก ฐานข้อมูลก่อน")
            Exit Sub
        End If
        If MessageBox.Show("คุณต้องการ  Update Database " & TSVName & " ใช่หรือไม่", "คำเตือน", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Exit Sub
        TDBName = CmboDB.Text.Trim()
        Dim sql_2 As String
        Dim AA As Object
        sqlcon = "Application Name=TigerTimeAtt" & ";server=" & TSVName & ";database=" & TDBName & ";uid=" & TUID & ";pwd=" & TPW & ";connect timeout = 5000"

        cExecute = New connExecute(sqlcon)
        ' The stored Last_Update value becomes the prompt's default. Cancel or an empty entry
        ' gives 0, which skips the update, but the completion message is shown anyway.
        sqlStr = "SELECT  Last_Update  From  TAM_ConfigProgramTime "
        AA = cExecute.ExecuteScalar(sqlStr, Nothing)
        ckLase_UpdateinDataBase = Val(InputBox("Update ครั้งสุดท้าย ", "Update Database", Val(AA & ""), -1, -1) & "")
        If ckLase_UpdateinDataBase > 0 Then Call UPDataBase_(ckLase_UpdateinDataBase)
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Same as Button2 but without a prompt: it uses the stored Last_Update value on the given
    ''' connection and skips when it is 0 or missing.
    ''' </summary>
    Sub AutoAuDatabase(ByVal Scon As String)
        Dim sql_2 As String
        Dim AA As Object
        cExecute = New connExecute(Scon)
        sqlStr = "SELECT  Last_Update  From  TAM_ConfigProgramTime "
        AA = cExecute.ExecuteScalar(sqlStr, Nothing)
        ckLase_UpdateinDataBase = Val(AA & "")
        If ckLase_UpdateinDataBase > 0 Then Call UPDataBase_(ckLase_UpdateinDataBase)

    End Sub
    ''' <summary>
    ''' Stores the starting point in the shared ckLase_UpdateinDataBase before DB_UpdateDB.UP_DB
    ''' runs.
    ''' </summary>
    Sub UPDataBase_(ByVal Lase_UpdateinDataBase As Integer)
        ckLase_UpdateinDataBase = Lase_UpdateinDataBase
        Dim DBUP As DB_UpdateDB

        DBUP = New DB_UpdateDB
        DBUP.UP_DB()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If CmboDB.Text = "" Then
            MsgBox("เลือก ฐานข้อมูลก่อน")
            Exit Sub
        End If
        If MessageBox.Show("คุณต้องการ  Update Case Database " & TSVName & " ใช่หรือไม่", "คำเตือน", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Exit Sub
        TDBName = CmboDB.Text.Trim()
        Dim sql_2 As String
        Dim AA As Object
        ' sqlcon is rebuilt for the chosen database before frmsetCaseProcess opens as a modal
        ' dialog.
        sqlcon = "Application Name=TigerTimeAtt" & ";server=" & TSVName & ";database=" & TDBName & ";uid=" & TUID & ";pwd=" & TPW & ";connect timeout = 5000"

        Dim SetCase As frmsetCaseProcess
        SetCase = New frmsetCaseProcess
        SetCase.ShowDialog()
    End Sub
End Class
