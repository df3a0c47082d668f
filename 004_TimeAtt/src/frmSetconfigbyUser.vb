' A settings form for tree grouping, picture display and Thai or English. The first two settings
' live in ConfigUser.txt in the startup folder, and the language lives under the current user's
' registry key. Loading sets the captions, fills the controls from the file, then picks the
' language button from Lang. Saving rewrites the file and updates the shared ckGroupbyCompany and
' ck_Pic values before the language is stored.
Imports System.IO
Imports Microsoft.Win32
Public Class frmSetconfigbyUser

    Public Sub LoadLang()
        ' Only in English mode are the captions fetched from LoginTime, by form name and indexes 1
        ' to 8; otherwise only the two language buttons are relabelled here.
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdoTree1.Text = LoginTime.Ck_Label(Me.Name, 3)
            rdoTree2.Text = LoginTime.Ck_Label(Me.Name, 4)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 5)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 6)
            GroupBox2.Text = LoginTime.Ck_Label(Me.Name, 7)
            ckpic.Text = LoginTime.Ck_Label(Me.Name, 8)
            GroupBox3.Text = "Date Format"
            Rd_T.Text = "Thai"
            RD_E.Text = "English"
        Else
            Rd_T.Text = "ภาษาไทย (Thai)"
            RD_E.Text = "ภาษาอังกฤษ (English)"
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        save()
        Try
            ' The file is saved before this; a registry failure is ignored and leaves Lang
            ' unchanged.
            Using rk As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Tiger\HR")
                If Rd_T.Checked = True Then
                    rk.SetValue("Lang", "T")
                    Lang = "T"
                Else
                    rk.SetValue("Lang", "E")
                    Lang = "E"
                End If
            End Using
        Catch ex As Exception
        End Try
    End Sub
    Public Sub LoadData()
        Try
            ' A missing file or a file of more than 40 lines ends up in the Catch, so the controls
            ' keep their prior state.
            Dim FS As New FileStream(Application.StartupPath & "\ConfigUser.txt", FileMode.Open, FileAccess.Read)
            Dim Sr As New StreamReader(FS)
            ' i starts at 1 so strItem(1) holds the first line; index 0 stays unused.
            Dim i As Integer = 1
            Dim strItem(40) As String
            While Sr.Peek > -1
                strItem(i) = Sr.ReadLine()
                i += 1
            End While
            ' Val("1") gives 1 and selects rdoTree1; any other line, such as "0", selects
            ' rdoTree2.
            If Val(strItem(1)) = 1 Then
                rdoTree1.Checked = True
            Else
                rdoTree2.Checked = True
            End If
            If Val(strItem(2)) = 1 Then
                ckpic.Checked = True
            Else
                ckpic.Checked = False
            End If
            Sr.Close()
            FS.Close()
        Catch ex As Exception
        End Try
        ' This sits outside the Try, so the date format shows even when the file read fails.
        TextBox1.Text = F_DateTime
    End Sub
    Public Sub save()
        Try
            ' Delete errors are ignored, since FileMode.Create below truncates an existing file
            ' anyway.
            If File.Exists(Application.StartupPath & "\ConfigUser.txt") = True Then
                File.Delete(Application.StartupPath & "\ConfigUser.txt")
            End If
        Catch ex As Exception
        End Try
        ' This open is outside any Try, so a failure here escapes and Button2_Click never reaches
        ' the registry write.
        Dim FS As New FileStream(Application.StartupPath & "\ConfigUser.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim Sw As New StreamWriter(FS)
        ' Line order here (tree order, then picture flag) must match what LoadData reads.
        If rdoTree1.Checked = True Then
            Sw.WriteLine("1")
            ' The shared flag is set to the same value as the line written, and ck_Pic follows the
            ' same pattern below.
            ckGroupbyCompany = 1
        Else
            Sw.WriteLine("0")
            ckGroupbyCompany = 0
        End If
        If ckpic.Checked = True Then
            Sw.WriteLine("1")
            ck_Pic = 1
        Else
            Sw.WriteLine("0")
            ck_Pic = 0
        End If

        Sw.Close()
        FS.Close()
        MessageBox.Show(TMsg.การติดตั้งค่า & TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ)
    End Sub
    ''' <summary>
    ''' LoadLang runs before LoadData, and the language button is chosen last from the current Lang.
    ''' </summary>
    Private Sub frmSetconfigbyUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        LoadData()
        ' Any Lang other than "T" checks English.
        If Lang = "T" Then
            Rd_T.Checked = True
        Else
            RD_E.Checked = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
