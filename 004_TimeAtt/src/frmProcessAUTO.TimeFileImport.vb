Imports System.IO
Imports System.Data.SqlClient

Partial Public Class frmProcessAUTO

    ''' <summary>
    ''' Imports the time files in txtDir matching txtSur, read with the layout of the machine named
    ''' in TextBox4 (TAM_Machine), the way frmImportTime imports a file by hand. Each punch goes once
    ''' into TAP_TimeInOut (Data_SaveTime); a file read is moved to txtDir\BkupData. The timer starts again after.
    ''' </summary>
    Public Sub LoadTime_Auto()
        Dim Directory As New DirectoryInfo(txtDir.Text)
        Try
            MkDir(txtDir.Text & "\BkupData")
        Catch ex As Exception
        End Try
        If Directory.Exists = False Then
            ListBox1.Items.Add("อ่าน " & txtDir.Text & " ไม่เจอ    ")
        ElseIf Not LoadMachineLayout() Then
            ListBox1.Items.Add(TMsg.ตรวจสอบการตั้งค่าตำแหน่งของข้อมูลก่อน & " [" & TextBox4.Text & "]")
        Else
            For Each file As FileSystemInfo In Directory.GetFileSystemInfos(txtSur.Text)
                ListBox1.Items.Add("อ่านไฟล์ " & file.Name)
                Dim nSave As Integer = 0, nErr As Integer = 0
                For Each StrTmp As String In System.IO.File.ReadAllLines(file.FullName)
                    If StrTmp.Trim = "" Then Continue For
                    If ConVTime(StrTmp) OrElse Data_SaveTime() Then
                        nErr += 1
                    Else
                        nSave += 1
                    End If
                Next
                ListBox1.Items.Add(file.Name & " : " & nSave & " / Error " & nErr)
                Try
                    System.IO.File.Copy(file.FullName, txtDir.Text & "\BkupData\" & file.Name, True)
                    Kill(file.FullName)
                Catch ex As Exception
                    ListBox1.Items.Add("ไม่สามารถลบ " & file.Name & "  ได้")
                End Try
            Next
        End If
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' The import run every Wingspan minutes instead of at the listed times: the same file import.
    ''' </summary>
    Public Sub LoadTime_AutoWingSpan()
        LoadTime_Auto()
    End Sub

    ''' <summary>
    ''' Character positions of the machine's text layout, as frmImportTime's CkPosition reads them
    ''' from its TAM_Machine row. False when the card, date, month, hour or minute is not set.
    ''' </summary>
    Private Function LoadMachineLayout() As Boolean
        Dim dt As DataTable = da_Tmp.GetDataTable("SELECT * FROM TAM_Machine WHERE Name_Machine=@Name", "TAM_Machine", _
                                                  New SqlParameter() {New SqlParameter("@Name", TextBox4.Text.Trim)})
        If dt.Rows.Count = 0 Then Return False
        Dim r As DataRow = dt.Rows(0)
        For Each c As String In New String() {"S_IDCard", "E_IDCard", "S_Date", "E_Date", "S_Month", "E_Month", "S_Hour", "E_Hour", "S_Minute", "E_Minute"}
            If Val(r(c) & "") = 0 Then Return False
        Next
        t1 = Val(r("S_IDCard") & "") : l1 = Val(r("E_IDCard") & "")
        t4 = Val(r("S_Date") & "") - 1 : l4 = Val(r("E_Date") & "") - t4
        t3 = Val(r("S_Month") & "") - 1 : l3 = Val(r("E_Month") & "") - t3
        t2 = 0 : l2 = 0
        If Val(r("S_Year") & "") > 0 And Val(r("E_Year") & "") > 0 Then
            t2 = Val(r("S_Year") & "") - 1 : l2 = Val(r("E_Year") & "") - t2
        End If
        t5 = Val(r("S_Hour") & "") - 1 : l5 = Val(r("E_Hour") & "") - t5
        t6 = Val(r("S_Minute") & "") - 1 : l6 = Val(r("E_Minute") & "") - t6
        t8 = 0 : l8 = 0 : t9 = 0 : l9 = 0
        If Val(r("S_MavhineNo") & "") > 0 And Val(r("E_MavhineNo") & "") > 0 Then
            t8 = Val(r("S_MavhineNo") & "") - 1 : l8 = Val(r("E_MavhineNo") & "") - t8
        End If
        If Val(r("S_AddMemo") & "") > 0 And Val(r("E_AddMemo") & "") > 0 Then
            t9 = Val(r("S_AddMemo") & "") - 1 : l9 = Val(r("E_AddMemo") & "") - t9
        End If
        Return True
    End Function

    ''' <summary>
    ''' Reads one line at the layout's positions, as frmImportTime.ConVTime. True when the line
    ''' cannot be read.
    ''' </summary>
    Private Function ConVTime(ByVal str As String) As Boolean
        Try
            TmpIC_Cadr = Mid(str, t1, l1 - t1 + 1).Trim
            Tdate(1) = If(l2 > 0, str.Substring(t2, l2).Trim, "")
            Tdate(2) = str.Substring(t3, l3).Trim
            ckMonth()
            Tdate(3) = str.Substring(t4, l4).Trim
            Tdate(4) = str.Substring(t5, l5).Trim
            Tdate(5) = str.Substring(t6, l6).Trim
            TmpManchineNo = If(l8 > 0, str.Substring(t8, l8).Trim, "")
            TmpMemo = If(l9 > 0, str.Substring(t9, l9).Trim, "")
            TmpDateTime = New DateTime(ckYear(Tdate(1)), CInt(Tdate(2)), CInt(Tdate(3)), CInt(Tdate(4)), CInt(Tdate(5)), 0)
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Empty gives this year; Buddhist years (over 2500, or two digits over 40) become Christian.
    ''' </summary>
    Private Function ckYear(ByVal xYear As String) As Integer
        If xYear = "" Then Return Now.Year
        ckYear = CInt(xYear)
        If xYear.Length > 2 Then
            If ckYear > 2500 Then Return ckYear - 543
        ElseIf ckYear > 40 Then
            Return ckYear - 43 + 2000
        Else
            Return ckYear + 2000
        End If
    End Function

    ''' <summary>
    ''' A three-letter English month becomes its number; any other text but two digits clears it.
    ''' </summary>
    Private Sub ckMonth()
        If Tdate(2) = "" Or Len(Tdate(2)) = 2 Then Exit Sub
        Dim i As Integer = Array.IndexOf(New String() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"}, Tdate(2).ToUpper)
        Tdate(2) = If(Len(Tdate(2)) = 3 And i >= 0, (i + 1).ToString("00"), "")
    End Sub


#Region " Steps whose rules are not in the sources "
    ' The timer and the buttons call these site steps, but no file holds their file layouts or
    ' exports. Each reports that it did nothing, so the run log shows it, and lets the run go on.

    Sub Import_Vi()
        ListBox1.Items.Add("Import_Vi : -")
    End Sub
    Sub SaveDRADEZA()
        ListBox1.Items.Add("SaveDRADEZA : -")
    End Sub
    Sub ExportCSV()
        ListBox1.Items.Add("ExportCSV : -")
    End Sub
    Sub Autoload_DorvoVel()
        ListBox1.Items.Add("Autoload_DorvoVel : -")
    End Sub
    Sub LoadTimeRaldavan(ByVal FileName As String)
        ListBox1.Items.Add("LoadTimeRaldavan : - " & FileName)
    End Sub
#End Region
End Class
