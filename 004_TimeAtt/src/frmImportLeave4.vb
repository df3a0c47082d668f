' Imports a comma-separated text file of per-employee values into the Year_Leave4 column of
' TAP_DataTime, gated by a confirmation prompt and a password check. Each line is matched to a
' person in the current company, and that person's row is updated in its own transaction. Every
' line's outcome goes to a log file under TmpFileTime, which is opened in Notepad afterwards if it
' has content.
Imports System.IO
Public Class frmImportLeave4

    Sub LoadLang()
        If Lang = "E" Then
            Label1.Text = ("Empolyee,dd-hh:mm")
            ' LoginTime.Leave(4) supplies the display name of this leave type, so the caption
            ' follows whatever that entry holds.
            Me.Text = "Transfer " & LoginTime.Leave(4) & " into the system "
        Else
            Me.Text = "โอนสิทธิ์  " & LoginTime.Leave(4) & " เข้าระบบ "
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If MessageBox.Show(TMsg.การโอนข้อมูลสิทธิ์ประจำปีเข้าระบบจะไปลงเป็นค่าเริ่มต้นในหน้าประวัติพนักงาน & vbCr & TMsg.กรณีโอนซ้ำจะไปทับของเดิม, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then Exit Sub
        Dim frm As New frmShowInpout
        frm.Text = TMsg.ข้อความ & "......."
        frm.lblDefal.Text = TMsg.รหัสผ่าน & "......."
        frm.ShowDialog()
        ' Cancelling the dialog or typing anything other than LoginTime.L_Pwd ends the import
        ' silently before any file is opened.
        If frm.txtInput.Text <> LoginTime.L_Pwd Then
            Exit Sub
        End If
        Dim ds As New DataSet
        Dim DbConn As New Mydata(ModulClass.adoConn, "", "")
        Dim Code() As String = New String(2) {}
        Dim Format() As String = New String(2) {}
        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim fsr As New FileStream(OpenFileDialog1.FileName, IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim reader As New StreamReader(fsr, System.Text.Encoding.Default)

            ' FileMode.Create truncates the log on every run, so it only ever holds results from
            ' the latest import.
            Dim fswError As New FileStream(Application.StartupPath & "\TmpFileTime\importSpError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim swError As New StreamWriter(fswError)
            Call UpdateLogfile("Import Leave 4", "", "", "")
            Dim BufferStr As String
            Dim StArrayName() As String


            While reader.Peek <> -1
                BufferStr = ""
                BufferStr = reader.ReadLine()
                ' Field 0 is the employee code and field 1 is the value stored; a line with fewer
                ' than two fields fails inside a Try and is logged as an error.
                StArrayName = Split(BufferStr, ",")
                Try
                    ' On the first line the ID table does not exist yet, so the resulting
                    ' exception is swallowed and the lookup simply fills it.
                    ds.Tables("ID").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                Dim IDPerson As Integer
                Try
                    ' Only persons of the logged-in company with ResignStatus=1 and
                    ' ChkDeletePerson=1 match; doubling apostrophes keeps a code like O'Neil a
                    ' valid literal.
                    sqlStr = "SELECT PersoniD FROM PNT_Person Where PersonCode='" & StArrayName(0).Trim.Replace("'", "''") & "'" _
                             & "  and   ResignStatus=1" _
                              & "  and ChkDeletePerson=1" _
                             & "  and CompanyID=" & LoginTime.ID_Company _
                             & "  "
                    DbConn.GetDataset(ds, sqlStr, "ID", False)
                    If ds.Tables("ID").Rows.Count > 0 Then
                        IDPerson = ds.Tables("ID").Rows(0).Item("PersoniD")
                    Else
                        swError.WriteLine("ไม่พบรหัสพนักงาน= " & BufferStr)
                        ' Jumping to ErrLine skips the update and moves on to the next input line.
                        GoTo ErrLine
                    End If
                Catch ex As Exception
                    swError.WriteLine("Error = " & BufferStr)
                    GoTo ErrLine
                End Try

                Try
                    cExecute = New connExecute("")
                    Call cExecute.BeginTransaction()

                    ' The field is written as text and replaces any earlier value, so re-importing
                    ' the same file overwrites rather than adds.
                    cmdsqlStr = "update TAP_DataTime set Year_Leave4='" & StArrayName(1).Trim.Replace("'", "''") & "'  Where PersonID=" & IDPerson
                    cExecute.sqlStr = cmdsqlStr
                    Call cExecute.cmdConnection()

                    Call cExecute.Transaction()
                    Call cExecute.ExecuteNonQuery()
                    Call cExecute.Commit()
                    swError.WriteLine("Pass = " & BufferStr)
                Catch ex As Exception
                    swError.WriteLine("Error = " & BufferStr)
                End Try
ErrLine:
            End While
            swError.Close()
            fswError.Close()
            reader.Close()
            fsr.Close()

            MessageBox.Show("โอนข้อมูลเสร็จเรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim MyfileProcess As New IO.FileInfo(Application.StartupPath & "\TmpFileTime\importSpError.txt")
            ' Successful lines are logged as "Pass" too, so the log opens whenever at least one
            ' line was read.
            If MyfileProcess.Length > 0 Then
                System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importSpError.txt")
            End If
        End If

    End Sub

    Private Sub frmImportLeave4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call LoadLang()
    End Sub

End Class
