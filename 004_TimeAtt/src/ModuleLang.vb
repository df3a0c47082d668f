' Sets ModulClass.Lang from the HR registry key, using T when the key or value is missing or
' blank. It then reads ConfigUser.txt so that its first line becomes ckGroupbyCompany and its
' second ck_Pic.
Imports System.IO
Module ModuleLang

    Dim rk As Microsoft.Win32.RegistryKey
    Public ckGroupbyCompany As Integer

    Public ck_Pic As Integer
    Sub LoadLang()
        ModulClass.Lang = ""
        Try
            rk = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Tiger\HR")
            ModulClass.Lang = rk.GetValue("Lang")
            If Trim(ModulClass.Lang + "") = "" Then ModulClass.Lang = "T"
        Catch ex As Exception
            ModulClass.Lang = "T"
        End Try
        load_Eng()
        LoadDatabyuser()
    End Sub

    Sub load_Eng()



    End Sub

    Sub LoadDatabyuser()
        ckGroupbyCompany = 0
        ck_Pic = 0

        ModulClass.F_DateTime = GetDateFormat()
        Dim fs As FileStream
        Dim reader As StreamReader
        Dim ck As Int32
        Dim txtline(40) As String
        Try
            fs = New FileStream(Application.StartupPath & "\ConfigUser.txt", FileMode.Open, FileAccess.Read)
            reader = New StreamReader(fs)
            ck = 1
            ' Lines are stored from index 1. A file longer than 40 lines overruns txtline and
            ' throws before the assignments, and a missing file does the same, so both values stay
            ' 0.
            Do While reader.Peek() > -1
                txtline(ck) = reader.ReadLine()
                ck = ck + 1
            Loop
            ckGroupbyCompany = Val(txtline(1) + "")
            ck_Pic = Val(txtline(2) + "")
            reader.Close()
            fs.Close()
        Catch ex As Exception

        End Try

    End Sub

End Module
