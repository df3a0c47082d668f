Namespace My

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>The admin password the AUTO start logs in with.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("<auto-login-password>")> _
        Public ReadOnly Property AutoLoginPassword() As String
            Get
                Return CType(Me("AutoLoginPassword"), String)
            End Get
        End Property

        ''' <summary>The password of the bulk delete and the database check on frmToolDel.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("YOUR_ADMIN_PASSWORD")> _
        Public ReadOnly Property ToolDelPassword() As String
            Get
                Return CType(Me("ToolDelPassword"), String)
            End Get
        End Property

        ''' <summary>The password of frmUpdateDataBase's hidden commands and of ClearMenu.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("setupadmin")> _
        Public ReadOnly Property UpdateDataBasePassword() As String
            Get
                Return CType(Me("UpdateDataBasePassword"), String)
            End Get
        End Property

        ''' <summary>The password of frmUpdateDataBase's command 4, which clears the time data.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1234")> _
        Public ReadOnly Property ClearTimeDataPassword() As String
            Get
                Return CType(Me("ClearTimeDataPassword"), String)
            End Get
        End Property

        ''' <summary>The password of the iClock delete screen (frmDeleteIClock).</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("cybertime")> _
        Public ReadOnly Property DeleteIClockPassword() As String
            Get
                Return CType(Me("DeleteIClockPassword"), String)
            End Get
        End Property

        ''' <summary>The text that unlocks frmImportAllowExp's Button13 and Button15.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("tiger")> _
        Public ReadOnly Property AllowExpUnlockText() As String
            Get
                Return CType(Me("AllowExpUnlockText"), String)
            End Get
        End Property

        ''' <summary>The ODBC connection of the iclock(mysql) scanner database.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("dsn=adms_db;uid=root;pwd=<password>;")> _
        Public ReadOnly Property IClockMySqlConnection() As String
            Get
                Return CType(Me("IClockMySqlConnection"), String)
            End Get
        End Property

        ''' <summary>The FTP account that deletes a sent Timeprocess document.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("FTP_USER")> _
        Public ReadOnly Property FtpUser() As String
            Get
                Return CType(Me("FtpUser"), String)
            End Get
        End Property

        ''' <summary>The password of that FTP account.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("FTP_PASSWORD")> _
        Public ReadOnly Property FtpPassword() As String
            Get
                Return CType(Me("FtpPassword"), String)
            End Get
        End Property

        ''' <summary>The passphrase the time import (frmImportTime) encrypts TAP_TimeINOut_spa's times with.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("LanvaVia")> _
        Public ReadOnly Property TimeRecordPassPhrase() As String
            Get
                Return CType(Me("TimeRecordPassPhrase"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.TimeAtt.My.MySettings
            Get
                Return Global.TimeAtt.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
