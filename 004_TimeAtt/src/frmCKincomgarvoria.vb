' Shows the rows of the TAP_GarvoRiaIncom table in a Janus GridEX so the user can tick approve or
' reject flags, group rows by one of six columns, export the rows and open attached files. On
' load, the grid and its Type_Incom drop-down are bound to the shared ds_Table, and a base file
' folder is read from a config text file for later use by the link handler. Saving looks only at
' modified rows. It builds one audit stamp and runs one UPDATE for each ticked row, then closes
' the form.
Imports System.Net
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Management
Imports System.Data.OleDb
Public Class frmCKincomgarvoria
    ''' <summary>
    ''' Public and shared by every handler here: the grid, the check-all menus, the save and the
    ''' export all read its TAP_GarvoRiaIncom table.
    ''' </summary>
    Public ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim dr As DataRow
    Dim HP As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim Leave_N(4) As String
    Dim tmpID As String
    Dim LeaveL1 As Double
    Dim LeaveL4 As Double
    Dim GroupBy As String
    Public F_upload As String
    ''' <summary>
    ''' Base folder for attachments, taken from the first line of the config file; it stays empty if
    ''' that read fails.
    ''' </summary>
    Dim Path_incom As String = ""
    Private Sub frmCKincomgarvoria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        MenuItem1.Text = LoginTime.L_Cmb1
        MenuItem2.Text = LoginTime.L_Cmb2
        MenuItem3.Text = LoginTime.L_Cmb3
        MenuItem6.Text = LoginTime.L_Cmb4
        MenuItem7.Text = LoginTime.L_Cmb5
        MenuItem8.Text = LoginTime.L_Cmb6

        LoadLang()

        gexTime.SetDataBinding(ds_Table, "TAP_GarvoRiaIncom")
        ds_Table = LoadTableMaster.TAM_TypeOT(ds_Table)
        gexTime.ContextMenu = ContextMenu2

        LoadTableMaster.Type_Incom(ds_Table)

        ' The first grid drop-down is bound only after Type_Incom has loaded that table into
        ' ds_Table.
        CType(gexTime.DropDowns(0), Janus.Windows.GridEX.GridEXDropDown).SetDataBinding(ds_Table, "Type_Incom")


        LoadConfigPath()

    End Sub

    Sub LoadConfigPath()
        Try
            ' Only the first line of TmpFileTime\ConfigGarvoRiaincom.txt is used; a missing or
            ' locked file shows a warning and leaves Path_incom empty.
            Dim fs As New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\ConfigGarvoRiaincom.txt", IO.FileMode.Open, IO.FileAccess.Read)
            Dim sr As New System.IO.StreamReader(fs)
            Path_incom = sr.ReadLine
            sr.Close()
            fs.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' Removes every grouping that SetGroup has added.
        gexTime.RootTable.Groups.Clear()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' CM1 to CM6 are column keys, each paired with a menu item whose caption was set on load.
        GroupBy = "CM1"
        SetGroup()
    End Sub
    ''' <summary>
    ''' Adds a group without removing existing ones, so picking several menu items nests the groups
    ''' until MenuItem5 clears them; the empty prefix makes headers show only the value.
    ''' </summary>
    Private Sub SetGroup()
        Dim GroupLeave As New Janus.Windows.GridEX.GridEXGroup
        GroupLeave.Column = gexTime.RootTable.Columns(GroupBy)
        GroupLeave.GroupPrefix = ""
        gexTime.RootTable.Groups.Add(GroupLeave)
    End Sub
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        GroupBy = "CM2"
        SetGroup()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        GroupBy = "CM3"
        SetGroup()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        GroupBy = "CM4"
        SetGroup()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        GroupBy = "CM5"
        SetGroup()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        GroupBy = "CM6"
        SetGroup()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' Sets the approve flag on every row in the table, not only on rows the grid shows.
        For Each c As DataRow In ds_Table.Tables("TAP_GarvoRiaIncom").Rows
            c("CkApp") = 1
        Next
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        For Each c As DataRow In ds_Table.Tables("TAP_GarvoRiaIncom").Rows
            c("CkApp") = 0
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Pushes any cell still being edited into its DataRow, so the last tick is present before
        ' the view is filtered.
        gexTime.UpdateData()
        Try

            Dim da As New DataView

            da = New DataView(ds_Table.Tables("TAP_GarvoRiaIncom"))
            ' Keeps only rows whose current values differ from their loaded state; unchanged and
            ' newly added rows are not saved.
            da.RowStateFilter = DataViewRowState.ModifiedCurrent

            Dim ap, HR_Memo As String
            If da.Count > 0 Then
                Dim ciTHCulture As System.Globalization.CultureInfo =
                       New System.Globalization.CultureInfo("en-US")
                Dim tmp As String
                tmp = ""
                For i As Integer = 0 To da.Count - 1
                    ' A row is written only if at least one flag is set; when both are set,
                    ' approve wins because it is tested first.
                    If da.Item(i).Item("CkApp") = True Or da.Item(i).Item("CkNOApp") = True Then
                        HR_Memo = (da.Item(i).Item("User_ApproveHRMemo") & "").Replace("'", "")
                        ' Apostrophes are removed and the memo is cut to 250 characters, so a
                        ' 300-character memo keeps its first 250.
                        If HR_Memo.Length > 250 Then
                            HR_Memo = HR_Memo.Substring(0, 250)
                        End If

                        ' The stamp is built once, at the first ticked row, and reused for every
                        ' later row; its form is user, time in d/MMM/yy HH:mm with en-US month
                        ' names, a {0} slot, then machine(ip).
                        If tmp = "" Then
                            Try
                                tmp = LoginTime.L_User & ","
                                tmp = tmp & Date.Now.ToString("d/MMM/yy HH:mm", ciTHCulture) & ","
                                tmp = tmp & "{0},"
                                Try

                                    Dim Other As System.Net.IPHostEntry
                                    Dim ipadd() As System.Net.IPAddress

                                    Other = System.Net.Dns.GetHostByName(My.Computer.Name)
                                    ipadd = Other.AddressList
                                    tmp = tmp & My.Computer.Name & "(" & ipadd(0).ToString & ")"
                                Catch ex As Exception
                                    ' If the host lookup fails, the user name takes the place of
                                    ' machine and IP.
                                    tmp = tmp & LoginTime.L_User
                                End Try
                                tmp = tmp.Replace("'", "")
                                ' Cut to 100 characters after apostrophes are removed.
                                If tmp.Length > 100 Then
                                    tmp = tmp.Substring(0, 100)
                                End If

                            Catch ex As Exception

                            End Try
                        End If
                        ap = ""

                        ' The {0} slot becomes A or N to match the Approve value, so
                        ' "u,t,{0},PC(ip)" becomes "u,t,A,PC(ip)".
                        If da.Item(i).Item("CkApp") = True Then
                            ap = String.Format(tmp, "A")
                            cmdsqlStr = "Update TAP_GarvoRiaIncom set Approve='A',HR_Memo='" + HR_Memo + "',HR_Approve='" & ap & "'" & _
                        "  Where ID_GarvoRia=" & da.Item(i).Item("ID_GarvoRia")
                        Else
                            ap = String.Format(tmp, "N")
                            cmdsqlStr = "Update TAP_GarvoRiaIncom set Approve='N',HR_Memo='" + HR_Memo + "',HR_Approve='" & ap & "'" & _
                            "  Where ID_GarvoRia=" & da.Item(i).Item("ID_GarvoRia")

                        End If
                        ' Each row runs its own command, so an exception partway leaves earlier
                        ' rows already updated and shows the error message.
                        cExecute = New connExecute("")
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()


                    End If
                Next
                ' Shown only when at least one modified row existed; with none, the form closes
                ' without a message.
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Runs after success or failure alike.
        Me.Close()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        SaveLayout(gexTime, Me.Name)
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Try
            ' Deletes the saved grid layout named after this form; any error, such as a missing
            ' file, is ignored.
            Kill(Application.StartupPath & "\Layout\" & Me.Name)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New frmExportProcess
        ' A copy is passed because a DataTable can belong to only one DataSet, so adding the
        ' original to f.ds_ would throw.
        f.ds_.Tables.Add(ds_Table.Tables("TAP_GarvoRiaIncom").Copy())
        f.gdxExport = gexTime
        f.Old_DaTA_ = "Export Excel"
        f.New_DaTA_ = Me.Name
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub gexTime_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTime.FormattingRow

    End Sub

    Private Sub gexTime_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexTime.LinkClicked
        If e.Column.Key = "File_" Then
            Try
                ' The path is Path_incom\PersonID\File_; for example, "D:\Inc", 1001 and "a.pdf"
                ' give "D:\Inc\1001\a.pdf". TopMost is cleared so the opened program can appear in
                ' front.
                If gexTime.GetValue("File_") & "" <> "" Then
                    Me.TopMost = False
                    Dim personFolder As String = Path_incom & "\" & gexTime.GetValue("PersonID") & "\"
                    Dim filePath As String = personFolder & gexTime.GetValue("File_") & ""
                    ' Both checks must pass: the person folder lies inside the base folder and the
                    ' file lies inside the person folder, so values such as "..\x" open nothing;
                    ' errors are ignored.
                    If IsUnderFolder(Path_incom & "\", personFolder) AndAlso IsUnderFolder(personFolder, filePath) Then
                        Process.Start(filePath)
                    End If
                End If
            Catch ex As Exception


            End Try
        End If
    End Sub

    Private Function IsUnderFolder(ByVal folder As String, ByVal target As String) As Boolean
        ' A trailing separator is added so that "D:\Inc" does not match "D:\Income\x"; both paths
        ' are made absolute and compared without regard to case.
        Dim root As String = System.IO.Path.GetFullPath(folder).TrimEnd(System.IO.Path.DirectorySeparatorChar) & System.IO.Path.DirectorySeparatorChar
        Return System.IO.Path.GetFullPath(target).StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub MenuItem13_Click(sender As Object, e As EventArgs) Handles MenuItem13.Click
        For Each c As DataRow In ds_Table.Tables("TAP_GarvoRiaIncom").Rows
            ' Sets the reject flag on every row, the counterpart of MenuItem9.
            c("CkNoApp") = 1
        Next
    End Sub

    Private Sub MenuItem15_Click(sender As Object, e As EventArgs) Handles MenuItem15.Click
        For Each c As DataRow In ds_Table.Tables("TAP_GarvoRiaIncom").Rows
            c("CkNoApp") = 0
        Next
    End Sub
End Class
