Imports Microsoft.Win32

''' <summary>
''' Shared login between the Tiger programs (TimeAtt, PayrollNet, HRPersonal): a program that has
''' logged in publishes its user, password and company under Software\Tiger\Login\&lt;program&gt;,
''' and with OpenCkLoginAuto on (process type 195) the next program logs in with them.
''' </summary>
Module MClsCklogin
    Public OpenCkLoginAuto As Boolean = False
    ''' <summary>
    ''' Set while the user switches company (frmObmevikCompany restarts the program with ReLogin).
    ''' </summary>
    Public btObmevikCompany As Boolean = False

    Private Const LoginKey As String = "Software\Tiger\Login\"

    ''' <summary>
    ''' The login Prog published: user, password and company separated by carriage returns
    ''' (ModulBut splits on it); "" when none.
    ''' </summary>
    Public Function Read_Login(ByVal Prog As String) As String
        Try
            Using Key As RegistryKey = Registry.CurrentUser.OpenSubKey(LoginKey & Prog)
                If Key Is Nothing Then Return ""
                Return Key.GetValue("Login", "") & ""
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Publishes this program's login for the other programs.
    ''' </summary>
    Public Sub StartServiceLogin()
        Try
            Using Key As RegistryKey = Registry.CurrentUser.CreateSubKey(LoginKey & "TimeAtt")
                Key.SetValue("Login", LoginTime.L_User & vbCr & LoginTime.L_Pwd & vbCr & LoginTime.ID_Company)
            End Using
        Catch ex As Exception
        End Try
    End Sub
End Module
