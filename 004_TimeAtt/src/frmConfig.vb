' Loads database connection settings from a registry key into the form, lets the user test a SQL
' Server connection with them, and on save writes them back, optionally registers an ODBC data
' source, and restarts the application. Load and save pick the same key: LocalMachine or
' CurrentUser by ckRegistry.ck_type_Registry, with the Wow6432Node path when Is64Bit() is true.
' The shared adoConn value, set by the two option handlers and again at save, decides which driver
' layout SetODBC writes. Passwords are saved encrypted with a leading "#" under Password2, and
' load falls back to the older Password value.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Public Class frmConfig

    ''' <summary>
    ''' Caption lookups by form name run only when LoginTime.Lang is "E"; any failure there is
    ''' swallowed so the designer text stays, and the CheckBox1 and Button4 captions are set
    ''' afterwards in every case.
    ''' </summary>
    Private Sub LoadLang()
        Try
            If LoginTime.Lang = "E" Then
                LoginTime.LoadLabel(Me.Name)
                ' Ck_Label indexes 1 to 4 feed the form title, then Button3, Button1 and Button2
                ' in that order.
                Me.Text = LoginTime.Ck_Label(Me.Name, 1)
                Button3.Text = LoginTime.Ck_Label(Me.Name, 2)
                Button1.Text = LoginTime.Ck_Label(Me.Name, 3)
                Button2.Text = LoginTime.Ck_Label(Me.Name, 4)
            End If
        Catch ex As Exception

        End Try
        CheckBox1.Text = "Set Program Auto"
        Button4.Text = "Users Concurrence Monitoring"
    End Sub
    ''' <summary>
    ''' The whole body sits in one Try with an empty Catch, so if the key is absent (reg is Nothing)
    ''' the first GetValue throws and the remaining controls keep their designer values; Finally
    ''' closes the key only if it was opened, and LoadLang runs after the Try either way.
    ''' </summary>
    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim reg As RegistryKey = Nothing
        Try
            ' A ck_type_Registry of 0 selects LocalMachine and any other value selects
            ' CurrentUser; OpenSubKey opens read-only and returns Nothing when the key is missing.
            If ckRegistry.ck_type_Registry = 0 Then
                If Is64Bit() = True Then
                    reg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Wow6432Node\Tiger\HR")
                Else
                    reg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Tiger\HR")
                End If
            Else
                If Is64Bit() = True Then
                    reg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Wow6432Node\Tiger\HR")
                Else
                    reg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Tiger\HR")
                End If
            End If
            Dim TSVName As String, DataName As String, TUID As String, PassWrid As String
            Dim TIPAdress As String, TypeDatabase As String
            TSVName = reg.GetValue("ServerName")
            DataName = reg.GetValue("DatabaseName")
            TUID = reg.GetValue("UserID")
            ' Each inner Try gives its own fallback when the read or comparison throws:
            ' TypeDatabase "2", an empty IP, both check boxes unchecked, and ODBC type index 0.
            Try
                TypeDatabase = reg.GetValue("TypeDatabase")
            Catch ex As Exception
                TypeDatabase = "2"
            End Try
            Try
                TIPAdress = reg.GetValue("IPAddress")
            Catch ex As Exception
                TIPAdress = ""
            End Try
            Try
                If reg.GetValue("ckProgramTimeAuto") = "AUTO" Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If
            Catch ex As Exception
                CheckBox1.Checked = False
            End Try
            Try
                ' Button1 stores this as the integer 1 or 0, so any value other than 1 leaves the
                ' box unchecked.
                If reg.GetValue("CkCurrentUser") = 1 Then
                    CkCurrentUser.Checked = True
                Else
                    CkCurrentUser.Checked = False
                End If
            Catch ex As Exception
                CkCurrentUser.Checked = False
            End Try

            Try
                If reg.GetValue("NO_SET_ODBC") = 1 Then
                    Me.CkSETODBC.Checked = True
                Else
                    Me.CkSETODBC.Checked = False
                End If
            Catch ex As Exception
                Me.CkSETODBC.Checked = False
            End Try
            Try
                ' Type_ODBC holds the combo index saved by Button1; 1 and 2 are restored as is,
                ' and anything else, including a missing value, falls back to index 0.
                Select Case reg.GetValue("Type_ODBC")
                    Case 1
                        Me.Cmb_TypeODBC.SelectedIndex = 1
                    Case 2
                        Me.Cmb_TypeODBC.SelectedIndex = 2
                    Case Else
                        Me.Cmb_TypeODBC.SelectedIndex = 0
                End Select
            Catch ex As Exception
                Me.Cmb_TypeODBC.SelectedIndex = 0
            End Try
            txtServer.Text = TSVName
            txtDataBaseName.Text = DataName
            txtUserID.Text = TUID
            ' DecryptText
            Dim PW2 As String, PW As String
            PW = reg.GetValue("Password")
            PW2 = reg.GetValue("Password2")
            ' Password2 wins when non-empty; otherwise the older Password value is used, and a
            ' missing value compares equal to "" so both absent gives an empty password.
            If PW2 <> "" Then
                PassWrid = PW2
            Else
                If PW <> "" Then
                    PassWrid = PW
                Else
                    PassWrid = ""
                End If
            End If

            ' Only values starting with "#" are treated as encrypted; the marker is stripped
            ' before Decrypt, so "#abc" decrypts "abc", while a value without it is shown as plain
            ' text.
            If PassWrid.StartsWith("#") Then
                If PassWrid.Length > 0 Then
                    Dim myCrypt As New MyCrypt()
                    PassWrid = PassWrid.Substring(1)
                    PassWrid = myCrypt.Decrypt(PassWrid, "<decrypt-key>")
                End If
            End If
            txtPassword.Text = PassWrid
            XtxtIP.Text = TIPAdress
            ' TypeDatabase is a String compared with numbers, so "1" or "2" match by conversion;
            ' the two lines after this leave rd2 hidden and rd1 checked whatever was stored.
            If TypeDatabase = 1 Then rd1.Checked = True
            If TypeDatabase = 2 Then rd2.Checked = True
            rd2.Visible = False
            rd1.Checked = True
        Catch ex As Exception
        Finally
            If reg IsNot Nothing Then reg.Close()
        End Try
        LoadLang()
    End Sub


    ''' <summary>
    ''' adoConn is set from the options first because SetODBC reads it. CreateSubKey opens the key
    ''' for writing and creates it if absent, and the same four-way choice as in the load handler
    ''' keeps reads and writes on one location.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If rd2.Checked = True Then
            adoConn = 2
        Else
            adoConn = 1
        End If
        Dim Reg As RegistryKey
        If ckRegistry.ck_type_Registry = 0 Then
            If Is64Bit() = True Then
                Reg = Registry.LocalMachine.CreateSubKey("Software\Wow6432Node\Tiger\HR")
            Else
                Reg = Registry.LocalMachine.CreateSubKey("Software\Tiger\HR")
            End If
        Else
            If Is64Bit() = True Then
                Reg = Registry.CurrentUser.CreateSubKey("Software\Wow6432Node\Tiger\HR")
            Else
                Reg = Registry.CurrentUser.CreateSubKey("Software\Tiger\HR")
            End If
        End If

        Dim TSVName As String, DataName As String, TUID As String, PassWrid As String
        TSVName = Trim(txtServer.Text)
        DataName = Trim(txtDataBaseName.Text)
        TUID = Trim(txtUserID.Text)
        PassWrid = Trim(txtPassword.Text)
        If rd1.Checked = True Then Reg.SetValue("TypeDatabase", "1")
        If rd2.Checked = True Then Reg.SetValue("TypeDatabase", "2")
        ' An empty password is saved empty with no "#", which load then shows as plain text; a
        ' non-empty one becomes "#" plus ciphertext, matching the strip in the load handler.
        If PassWrid.Length > 0 Then
            Dim myCrypt As New MyCrypt()
            PassWrid = myCrypt.Encrypt(PassWrid)
            PassWrid = "#" & PassWrid
        End If
        Reg.SetValue("ServerName", TSVName)
        Reg.SetValue("DatabaseName", DataName)
        Reg.SetValue("UserID", TUID)
        Reg.SetValue("Password2", PassWrid)
        Reg.SetValue("IPAddress", XtxtIP.Text.Trim)
        If CheckBox1.Checked = True Then
            Reg.SetValue("ckProgramTimeAuto", "AUTO")
        Else
            Reg.SetValue("ckProgramTimeAuto", "")
        End If

        If CkCurrentUser.Checked = True Then
            Reg.SetValue("CkCurrentUser", 1)
        Else
            Reg.SetValue("CkCurrentUser", 0)
        End If
        ' A checked CkSETODBC stores NO_SET_ODBC as 1 and skips SetODBC; unchecked stores 0 and
        ' writes the data source now.
        If CkSETODBC.Checked = False Then
            Reg.SetValue("NO_SET_ODBC", 0) ''---not 1 default system set odbc
            SetODBC(txtServer.Text, PassWrid, TUID, txtDataBaseName.Text)
        Else
            Reg.SetValue("NO_SET_ODBC", 1)
        End If
        Reg.SetValue("Type_ODBC", Cmb_TypeODBC.SelectedIndex)
        ' New settings take effect only through a fresh start: Application.Restart launches a new
        ' instance, and End stops this process at once.
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย_เข้าโปรแกรมใหม่, TMsg.การติดตั้งค่า, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Application.Restart()
        End
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes a data source named CPerson. When ck_type_Registry is 0, CkCurrentUser picks
    ''' CurrentUser over LocalMachine; otherwise CurrentUser is always used, and the same choice is
    ''' repeated for the data-source list. Any exception is shown in a message box and not rethrown.
    ''' </summary>
    Public Sub SetODBC(ByVal TSVName As String, ByVal TPW As String, ByVal TUID As String, ByVal DataBaseN As String)
        Dim reg As RegistryKey = Nothing
        Try
            Dim ListPar() As String, Pathfile As String
            If ckRegistry.ck_type_Registry = 0 Then
                If CkCurrentUser.Checked = True Then
                    reg = Registry.CurrentUser.CreateSubKey("Software\ODBC\ODBC.INI\CPerson")
                Else
                    reg = Registry.LocalMachine.CreateSubKey("Software\ODBC\ODBC.INI\CPerson")
                End If
            Else
                reg = Registry.CurrentUser.CreateSubKey("Software\ODBC\ODBC.INI\CPerson")
            End If

            ' With adoConn 1 the SQL Server values are written, the driver path only when rd1 is
            ' checked and Trusted_Connection only when the user ID is blank; any other adoConn
            ' writes the other driver's values, with its DLL taken from the startup folder.
            If adoConn = 1 Then
                Pathfile = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)
                If rd1.Checked = True Then
                    '1 = SQL SERVER NATIVE CLIENT 10.0
                    ' 2 = SQL SERVER NATIVE CLIENT 11.0
                    Select Case Cmb_TypeODBC.SelectedIndex - 1
                        ' The Select offsets SelectedIndex by one: index 1 gives case 0
                        ' (sqlncli10.dll), index 2 gives case 1 (sqlncli11.dll), and index 0 or -1
                        ' falls to sqlsrv32.dll in the unchanged system folder.
                        Case 0
                            ' On 64-bit Windows the path changes to SysWOW64; String.Replace is case-sensitive,
                            ' so only when the system folder appears as lowercase "system32".
                            If Is64Bit() = True Then Pathfile = Pathfile.Replace("system32", "SysWOW64")
                            reg.SetValue("Driver", Pathfile & "\sqlncli10.dll")
                        Case 1
                            If Is64Bit() = True Then Pathfile = Pathfile.Replace("system32", "SysWOW64")
                            reg.SetValue("Driver", Pathfile & "\sqlncli11.dll")
                        Case Else
                            reg.SetValue("Driver", Pathfile & "\sqlsrv32.dll")
                    End Select

                End If
                reg.SetValue("Server", TSVName)
                reg.SetValue("Database", DataBaseN)
                reg.SetValue("LasetUser", "")
                If TUID = "" Then
                    reg.SetValue("Trusted_Connection", "YES")
                End If
            Else
                reg.SetValue("AutoStop", "YES")
                reg.SetValue("Compress", "No")
                reg.SetValue("Driver", Application.StartupPath & "\dbodbc9.dll")
                reg.SetValue("EngineName", TSVName)
                reg.SetValue("DataBaseName", DataBaseN)
                reg.SetValue("Integrated", "NO")
                reg.SetValue("PWD", "")
                reg.SetValue("UID", "")
                ' With text "srv1" this stores "SharedMemory,TCPIP{host = srv1}"; with an empty
                ' box the braces stay empty.
                If XtxtIP.Text.Trim <> "" Then
                    reg.SetValue("CommLinks", "SharedMemory,TCPIP{host = " & XtxtIP.Text.Trim & "}")
                Else
                    reg.SetValue("CommLinks", "SharedMemory,TCPIP{" & XtxtIP.Text.Trim & "}")
                End If
            End If
            ' The first key is closed before reg is reassigned, so Finally only has to close the
            ' second.
            reg.Close()
            If ckRegistry.ck_type_Registry = 0 Then
                If CkCurrentUser.Checked = True Then
                    reg = Registry.CurrentUser.CreateSubKey("Software\ODBC\ODBC.INI\ODBC Data Sources")
                Else
                    reg = Registry.LocalMachine.CreateSubKey("Software\ODBC\ODBC.INI\ODBC Data Sources")
                End If
            Else
                reg = Registry.CurrentUser.CreateSubKey("Software\ODBC\ODBC.INI\ODBC Data Sources")
            End If
            ' CPerson is listed under the driver name "SQL Server" for both branches.
            reg.SetValue("CPerson", "SQL Server")


        Catch ex As Exception
            MessageBox.Show("Can not write ODBC" & vbNewLine & ex.Message, "Error Login", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If reg IsNot Nothing Then reg.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The connection string is built from the boxes as typed, with the plain-text password; only
    ''' the rd1 branch connects, and with rd2 checked the empty branch goes straight to the success
    ''' message.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Dim cnn As SqlConnection
            ' CSTR(7) declares eight slots, indexes 0 to 7, joined in order into one string.
            Dim [CSTR](7) As String
            If rd1.Checked = True Then
                [CSTR](0) = "Application Name=TigerTimeAtt;server="
                [CSTR](1) = txtServer.Text
                [CSTR](2) = ";database="
                [CSTR](3) = txtDataBaseName.Text
                [CSTR](4) = ";uid="
                [CSTR](5) = txtUserID.Text
                [CSTR](6) = ";pwd="
                [CSTR](7) = txtPassword.Text
                sqlcon = [CSTR](0) & [CSTR](1) & [CSTR](2) & [CSTR](3) & [CSTR](4) & [CSTR](5) & [CSTR](6) & [CSTR](7)
                ' A blank user ID, checked after Trim, replaces the whole string with an
                ' integrated-security one, so uid and pwd are dropped.
                If txtUserID.Text.Trim = "" Then
                    sqlcon = "Application Name=TigerTimeAtt;server=" & txtServer.Text & ";database=" & txtDataBaseName.Text & ";Trusted_Connection=true;"
                End If
                ' The 5-second timeout keeps a failed test short; sqlcon is not declared here, so
                ' the last tested string stays assigned after the test.
                sqlcon = sqlcon & ";Connection Timeout=5;"
                cnn = New SqlConnection(sqlcon)
                cnn.Open()
                cnn.Close()
            ElseIf rd2.Checked = True Then
            End If
            MessageBox.Show("Connection Success", "Success", MessageBoxButtons.OK, MessageBoxIcon.None)
        Catch ex As Exception
            ' Every exception, whether server not found, login refused or a malformed string,
            ' gives the same message without details.
            MessageBox.Show("Connect Fail", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' CheckedChanged also fires when an option loses its check, so either handler can set adoConn;
    ''' Button1 sets it again from rd2 before saving.
    ''' </summary>
    Private Sub rd2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd2.CheckedChanged
        adoConn = 2
    End Sub
    Private Sub rd1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd1.CheckedChanged
        adoConn = 1
    End Sub

    ''' <summary>
    ''' &amp; "" turns a Nothing text into an empty string before CkCount; the dialog is disposed
    ''' after ShowDialog because a modal form is not disposed when it closes.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim FC As New frmCkComputerConnecDataBase
        FC.CkCount(txtDataBaseName.Text & "")
        FC.ShowDialog()
        FC.Dispose()
    End Sub
End Class
