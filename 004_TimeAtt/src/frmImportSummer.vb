' A form that loads annual-leave figures from a comma-separated text file into TAP_DataTime, and
' can also zero those figures for the whole current company. The import reads each line, looks up
' the employee code in PNT_Person, and parses two "day-hour-minute" fields. It then issues one
' UPDATE per matched employee, all inside a single connExecute transaction. Lines whose employee
' is not found are written to importError.txt, which is opened in Notepad afterwards. Both actions
' need a value in TextBox1, which is stored as Year_Annal.
Imports System.IO
Public Class frmImportSummer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


    ''' <summary>
    ''' Labels are replaced only when Lang is "E"; otherwise the designer texts stay. Ck_Label is
    ''' read by position 1 to 11 after LoadLabel has loaded this form's entries.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 2)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 3)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label4.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label5.Text = LoginTime.Ck_Label(Me.Name, 6)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 7)
            cbbDelete.Text = LoginTime.Ck_Label(Me.Name, 8)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 9)
            CheckBox2.Text = LoginTime.Ck_Label(Me.Name, 10)
            CheckBox1.Text = LoginTime.Ck_Label(Me.Name, 11)
            ' These two boxes show the expected column layout of an import line.
            TextBox3.Text = "Emp.code,New Annual,Old Annual(Tranfer)"
            TextBox2.Text = "Emp.Code,Day-Hour-Minute,Day-Hour-Minute"
        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Without a year value neither action runs, because the year is written into every updated
        ' row.
        If TextBox1.Text.Trim = "" Then
            Exit Sub
        End If
        Dim DtSet As New DataSet()

        Dim DBManage As New Mydata(adoConn)
        Dim num As Integer
        Dim PersonID As Integer
        ' Only indexes 1 to 6 are used: 1 to 3 are the new annual day/hour/minute, and 4 to 6 are
        ' the transferred ones.
        Dim nTime(40) As Integer
        Dim nAnnal(6) As Integer

        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            Old_DaTA = ""
            New_DaTA = OpenFileDialog1.FileName
            UpdateLogfile("Import Summer", Old_DaTA, New_DaTA)
            Dim sio As StreamReader, sw As StreamWriter
            Dim Fs As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            sio = New StreamReader(Fs)
            ' FileMode.Create empties the error file on each import, so it only ever holds this
            ' run's rejected lines.
            Dim Fs1 As New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            sw = New StreamWriter(Fs1)
            Dim strTmp As String
            Dim strS() As String

            cExecute = New connExecute
            cExecute.BeginTransaction()

            Try
            Do While sio.Peek > -1
                strTmp = sio.ReadLine()
                strS = Split(strTmp, ",")
                Try
                    ' On the first line the "ID" table does not exist yet, so this throws and the
                    ' empty Catch swallows it. On later lines it clears the previous lookup.
                    DtSet.Tables("ID").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                Try
                    ' Only employees with ResignStatus 1 in the logged-in company match. Single
                    ' quotes in the code are doubled.
                    sqlStr = "SELECT PersoniD FROM PNT_Person Where PersonCode='" & Replace(strS(0).Trim, "'", "''") & "' and ResignStatus=1  and  PNT_Person.CompanyID = " & LoginTime.ID_Company
                    DBManage.GetDataset(DtSet, sqlStr, "ID", False)
                    If DtSet.Tables("ID").Rows.Count > 0 Then
                        PersonID = DtSet.Tables("ID").Rows(0)!PersoniD
                    Else
                        ' Unmatched lines are copied unchanged to the error file, and the jump to
                        ' LL skips the update.
                        sw.WriteLine(strTmp)
                        GoTo LL
                    End If
                Catch ex As Exception
                    ' A lookup failure, such as a line with no fields, shows a message and skips
                    ' the line without writing it to the error file.
                    MsgBox(strS(0).Trim & "      หารหัสพนักงานนี้ไม่เจอ ในบริษัทนี้ ")
                    GoTo LL
                End Try
                Try
                    Dim strT() As String
                    strT = Nothing
                    ' For "2-4-30", nTime(1)=2, nTime(2)=4 and nTime(3)=30. A missing part such as
                    ' "2-4" raises an index error, and all three become 0. Non-numeric text gives
                    ' 0 through Val.
                    strT = Split(strS(1), "-")
                    nTime(1) = Val(strT(0) & "")
                    nTime(2) = Val(strT(1) & "")
                    nTime(3) = Val(strT(2) & "")
                Catch ex As Exception
                    nTime(1) = 0
                    nTime(2) = 0
                    nTime(3) = 0
                End Try
                Try
                    Dim strT() As String
                    strT = Nothing
                    strT = Split(strS(2), "-")
                    nTime(4) = Val(strT(0) & "")
                    nTime(5) = Val(strT(1) & "")
                    nTime(6) = Val(strT(2) & "")
                Catch ex As Exception
                    nTime(4) = 0
                    nTime(5) = 0
                    nTime(6) = 0
                End Try
                cmdsqlStr = " "

                ' The checkboxes pick which column groups are written. With neither checked, only
                ' Year_Annal is updated.
                If CheckBox1.Checked Then
                    cmdsqlStr = ", New_Annal_D= " & Val(nTime(1)) & " , New_Annal_H =" & Val(nTime(2)) & ", New_Annal_M=" & Val(nTime(3)) & " "
                End If
                If CheckBox2.Checked = True Then
                    cmdsqlStr = cmdsqlStr & ",  Move_Annal_D=" & Val(nTime(4)) & " , Move_Annal_H=" & Val(nTime(5)) & ", Move_Annal_M=" & Val(nTime(6)) & " "
                End If

                ' With both boxes checked, a line "E01,2-4-30,1-0-0" ends up setting Year_Annal,
                ' New_Annal_D=2, H=4, M=30 and Move_Annal_D=1, H=0, M=0 for that PersonID.
                cmdsqlStr = " Update   TAP_DataTime  set   Year_Annal=? " & cmdsqlStr & "    Where PersonID= " & PersonID

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' This parameter fills the ? placeholder for Year_Annal with TextBox1.
                cExecute.sqlParameter_Value("@p1", "NV", TextBox1.Text & "")
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

LL:
            Loop

            ' Commit happens only after every line is processed. Any exception escaping the
            ' per-line handlers rolls back all updates from this file.
            cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MsgBox(ex.Message)
                Exit Sub
            Finally
                ' The Finally block closes the file streams even when the Catch exits the Sub.
                sw.Close()
                Fs1.Close()
                sio.Close()
                Fs.Close()
            End Try

            Dim Rfile As New FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
            If Rfile.Length > 0 Then
                Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
            End If
            MsgBox(" โอนข้อมูลเสร็จเรียบร้อย  ")
        End If

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub cbbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbDelete.Click
        If TextBox1.Text.Trim = "" Then
            Exit Sub
        End If
        ' Answering No cancels before anything is logged or changed.
        If MsgBox(" ต้องการลบข้อมูลสิทธิ์การลาพักร้อนสะสมกับยอดยกมาหรือไม่  ", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Try
            Old_DaTA = "" & TextBox1.Text.Trim & ""
            New_DaTA = ""
            UpdateLogfile("Delete Summer", Old_DaTA, New_DaTA)
            cExecute = New connExecute
            cExecute.BeginTransaction()
            ' Every TAP_DataTime row joined to a person in the current company gets the new year
            ' and all six counters set to 0, whether or not the employee has resigned.
            cmdsqlStr = "   UPDATE    TAP_DataTime  SET   Year_Annal='" & Replace(TextBox1.Text.Trim, "'", "''") & "'  , New_Annal_D=0 , New_Annal_H =0 , New_Annal_M=0 ,  Move_Annal_D=0,  Move_Annal_H=0 , Move_Annal_M=0   FROM  PNT_Person INNER JOIN  TAP_DataTime ON   PNT_Person.PersonID = TAP_DataTime.PersonID    Where  PNT_Person.CompanyID = " & LoginTime.ID_Company
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' Close runs only on the success path; the Catch exits before reaching it.
        cExecute.Close()
        MsgBox(" ลบข้อมูลเสร็จเรียบร้อย ")
    End Sub

    Private Sub frmImportSummer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
    End Sub
End Class
