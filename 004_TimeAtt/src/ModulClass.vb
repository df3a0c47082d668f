Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Program-wide state: the connection settings read at start, the language, the message texts, the
''' shared SQL text and command objects the forms reuse, and the before/after values written to
''' the user log.
''' </summary>
Module ModulClass
    ''' <summary>
    ''' 1 for SQL Server (sqlcon), 2 for the ODBC database (sycon); 0 until LoadRegisty succeeds.
    ''' </summary>
    Public adoConn As Integer
    Public adoConnSysAdmin As String = ""
    Public sqlcon As String = ""
    Public sycon As String = ""
    Public TSVName As String = ""
    Public TDBName As String = ""
    Public TUID As String = ""
    Public TPW As String = ""
    ''' <summary>
    ''' "T" or "E", set by ModuleLang.LoadLang.
    ''' </summary>
    Public Lang As String = "T"
    Public TMsg As New Msg
    Public TMsg2 As New Msg2
    Public TMsgMenu As New MsgMenu
    Public EmpIm As Image
    ''' <summary>
    ''' "AUTO" when frmConfig's "Set Program Auto" was saved; read by LoadRegisty.
    ''' </summary>
    Public ckProgramTimeAuto As String = ""

    Public sqlStr As String
    Public cmdsqlStr As String
    Public cExecute As connExecute
    Public New_DaTA As String = ""
    Public Old_DaTA As String = ""

    ''' <summary>
    ''' Format for money amounts written back to the database.
    ''' </summary>
    Public CkDigi As String = "0.00"
    ''' <summary>
    ''' Tag of this computer's rows in the shared report tables.
    ''' </summary>
    Public Com_name As String = Environment.MachineName
    ''' <summary>
    ''' Document numbers of the report last looked up by LoginTime.Ck_ReportISO.
    ''' </summary>
    Public T_TigerNo As String = ""
    Public T_ISONo As String = ""

    ''' <summary>
    ''' Date pattern for SQL literals; the value lives in M_Num so ConvertDate uses it.
    ''' </summary>
    Public Property F_DateTime As String
        Get
            Return M_Num.SqlDateFormat
        End Get
        Set(ByVal value As String)
            M_Num.SqlDateFormat = value
        End Set
    End Property

    Public Enum STypeProcess
        ป2 = 2
        ป3 = 3
        ป7 = 7
        ป15 = 15
    End Enum

    ''' <summary>
    ''' Process types named after the company they were made for; the number is the TypeProcess.
    ''' </summary>
    Public Enum EmName_VB
        P15_CYTATRA = 15
        P18_BELMETEC = 18
        P21_Brilanix_Food_Product = 21
        P24_Brilanix_Zenranix = 24
        P33_Pigeon = 33
        P37_Galmeno_Over_Night = 37
        P38_TORRONEX = 38
        P59_Mission = 59
        P62_Financial = 62
        P65_Nortera = 65
        P82_Telnenex = 82
        P85_Galmeno = 85
        P86_ALLALIO = 86
        P102_Velranex = 102
        P109_DORLEBEX = 109
        P113_Food_51 = 113
        P118_J8 = 118
        P120_DRABEMEX = 120
        P126_IXLEDOR = 126
        P128_Apex = 128
        P133_TorroNex = 133
        P135_Selnovia = 135
        P137_Wing = 137
        P149_GardaDex = 149
        P150_DorviTra = 150
        P153_SelriZa = 153
        P164_RaldaVan = 164
        P166_Welbezo = 166
        P176_dranobex = 176
        P194_Sino = 194
        P202_DRAVIVIO = 202
        P204_Soltazo = 204
        P209_FenviVik = 209
        P230_ZALRORO = 230
        P231_ForEdit = 231
        P233_New_work_Out = 233
        P241_Jobbyproject = 241
        P242_BinBin = 242
        P244_TELTEZO = 244
        P252_SYRILIN = 252
        P264_RENRAVEL = 264
        P268_RENVIVEX_Endless = 268
        P275_LANLENEX_OTON = 275
        P280_Bus = 280
        P281_NORLETOR = 281
        P290_Food_ZendeZa = 290
        P311_TorneRel = 311
        P313_ALDELIA = 313
        P316_ZalmeVo = 316
        P321_Nortalor = 321
        P336_LandScap = 336
        P370_Allerio = 370
        P373_CYNENOR = 373
        P378_Zenmetra = 378
        P379_BRARITIX = 379
    End Enum

    ''' <summary>The connectors a selection grid's Select1 may hold between two rows (SqlWord).</summary>
    Public ReadOnly SqlConnectors() As String = {"AND", "OR", "AND NOT", "OR NOT"}
    ''' <summary>The comparison operators a selection grid's Select2 may hold (SqlWord).</summary>
    Public ReadOnly SqlOperators() As String = {"=", "<>", "!=", "<", ">", "<=", ">=", "!<", "!>", "LIKE", "NOT LIKE"}
    ''' <summary>
    ''' A selection grid's cell that goes into the SQL as a word of it (Select1 joins two rows, Select2 compares a
    ''' column with its value), upper-cased with single spaces: "" for a blank cell, else one of allowed;
    ''' any other text is an error.
    ''' </summary>
    Public Function SqlWord(ByVal dr As DataRow, ByVal field As String, ByVal ParamArray allowed() As String) As String
        Dim w As String = dr(field) & ""
        w = String.Join(" ", w.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)).ToUpperInvariant()
        If w <> "" And Array.IndexOf(allowed, w) < 0 Then Throw New ArgumentException(field & ": " & dr(field))
        Return w
    End Function
    ''' <summary>
    ''' A selection grid's value for an unquoted (numeric) column, written as a number: "" and the True and
    ''' False that Ckcol writes as 1 and 0 stay as they are; other text is an error.
    ''' </summary>
    Public Function SqlUnquoted(ByVal v As String) As String
        If v = "" Or v = "True" Or v = "False" Then Return v
        Return CDbl(v).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Whether this is the 32-bit program on 64-bit Windows, which sees its settings under Wow6432Node
    ''' (one key with Software\Tiger\HR there; a 64-bit process such as Mono's has no such view).
    ''' </summary>
    Public Function Is64Bit() As Boolean
        Return Environment.Is64BitOperatingSystem AndAlso Not Environment.Is64BitProcess
    End Function

    ''' <summary>
    ''' The key frmConfig writes: LocalMachine when Registry.tg gives 0, CurrentUser otherwise.
    ''' </summary>
    Private Function OpenSettingsKey() As RegistryKey
        Dim Path As String = If(Is64Bit(), "Software\Wow6432Node\Tiger\HR", "Software\Tiger\HR")
        If ckRegistry.ck_type_Registry = 0 Then
            Return Registry.LocalMachine.OpenSubKey(Path)
        End If
        Return Registry.CurrentUser.OpenSubKey(Path)
    End Function

    ''' <summary>
    ''' Reads the connection settings and builds sqlcon and sycon. FromText reads ConnectionStr.txt
    ''' (connection string, server, database, user, password); otherwise the settings frmConfig
    ''' saved are read, and ConnectionStr.txt is the fallback when there are none. Returns 0 when
    ''' settings were found; otherwise 1, with the reason in sqlStr.
    ''' </summary>
    Public Function LoadRegisty(ByVal FromText As Boolean) As Integer
        Dim Found As Boolean = False
        If Not FromText Then
            ckRegistry.Load_File_ckRegistry()
            Found = ReadSettingsKey()
        End If
        If Not Found Then
            Found = ReadConnectionText()
        End If
        If Not Found Then
            adoConn = 0
            sqlStr = "ไม่พบการตั้งค่าการติดต่อฐานข้อมูล (Database connection is not set)"
            Return 1
        End If
        adoConnSysAdmin = sqlcon
        ApproveForm.Sys.adoConn = adoConn
        ApproveForm.Sys.sqlcon = sqlcon
        ApproveForm.Sys.sycon = sycon
        Return 0
    End Function

    Private Function ReadSettingsKey() As Boolean
        Dim Reg As RegistryKey
        Try
            Reg = OpenSettingsKey()
        Catch ex As Exception
            Return False
        End Try
        If Reg Is Nothing Then Return False
        Using Reg
            TSVName = Reg.GetValue("ServerName", "") & ""
            TDBName = Reg.GetValue("DatabaseName", "") & ""
            If TSVName.Trim = "" Or TDBName.Trim = "" Then Return False
            TUID = Reg.GetValue("UserID", "") & ""
            ' Password2 wins over Password; a leading "#" marks text frmConfig encrypted.
            Dim PW As String = Reg.GetValue("Password2", "") & ""
            If PW = "" Then PW = Reg.GetValue("Password", "") & ""
            If PW.StartsWith("#") Then
                PW = New MyCrypt().Decrypt(PW.Substring(1), "<decrypt-key>")
            End If
            TPW = PW
            ckProgramTimeAuto = Reg.GetValue("ckProgramTimeAuto", "") & ""
            adoConn = If(Reg.GetValue("TypeDatabase", "1") & "" = "2", 2, 1)
        End Using
        BuildConnection()
        Return True
    End Function

    Private Function ReadConnectionText() As Boolean
        Dim FileName As String = Path.Combine(Application.StartupPath, "ConnectionStr.txt")
        If Not File.Exists(FileName) Then Return False
        Using Reader As New StreamReader(FileName)
            sqlcon = Reader.ReadLine() & ""
            TSVName = Reader.ReadLine() & ""
            TDBName = Reader.ReadLine() & ""
            TUID = Reader.ReadLine() & ""
            TPW = Reader.ReadLine() & ""
        End Using
        If sqlcon.Trim = "" Then Return False
        adoConn = 1
        Return True
    End Function

    ''' <summary>
    ''' A blank user means Windows authentication, as SetODBC's Trusted_Connection.
    ''' </summary>
    Private Sub BuildConnection()
        Dim B As New System.Data.SqlClient.SqlConnectionStringBuilder
        B.DataSource = TSVName
        B.InitialCatalog = TDBName
        If TUID.Trim = "" Then
            B.IntegratedSecurity = True
        Else
            B.UserID = TUID
            B.Password = TPW
        End If
        sqlcon = B.ConnectionString
        sycon = "DSN=CPerson;UID=" & TUID & ";PWD=" & TPW
    End Sub

End Module
