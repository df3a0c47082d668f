' Shows special requests from the TAP_Request_Special table of ds_Table in the gexTime grid and
' lets the user mark each row as approved (CkApp) or rejected (CkNOApp), singly or in bulk. Menu
' items group the grid by the CM1–CM6 columns, save or delete the grid layout, and Button3 exports
' a copy of the table. Button2 pushes grid edits into the DataSet and writes one UPDATE per
' flagged, modified row inside a single transaction, stamping each row with the user, time and
' decision. The form closes after the save whether or not it succeeded.
Imports common_form
Imports Janus.Windows.GridEX
Imports System.Globalization
Public Class frmCkRequest_Special
    ''' <summary>
    ''' Public so a caller can reach the DataSet whose TAP_Request_Special table feeds the grid and
    ''' the save.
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
    ''' <summary>
    ''' Column key that SetGroup reads, so each grouping menu handler must set it before calling
    ''' SetGroup.
    ''' </summary>
    Dim GroupBy As String

    ''' <summary>
    ''' Adds one condition for each of OT1 to OT6, six in all, that paints a cell red when its value
    ''' equals the text "00:00".
    ''' </summary>
    Private Sub AddConditionalFormatting()
        'Create a format condition and define it as an "Equal To" condition
        Dim O As Janus.Windows.GridEX.GridEXFormatCondition
        For i As Integer = 1 To 6
            O = New Janus.Windows.GridEX.GridEXFormatCondition(Me.gexTime.RootTable.Columns("OT" & i), ConditionOperator.Equal, "00:00")

            ' Specify the column to be formatted
            O.TargetColumn = Me.gexTime.RootTable.Columns("OT" & i)

            ' Specify the format to apply when the condition is TRUE.
            O.FormatStyle.BackColor = Color.Red
            ' Add the format condition to the collection.
            Me.gexTime.RootTable.FormatConditions.Add(O)
        Next
    End Sub

    Private Sub frmCkRequest_Special_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MenuItem1.Text = LoginTime.L_Cmb1
        MenuItem2.Text = LoginTime.L_Cmb2
        MenuItem3.Text = LoginTime.L_Cmb3
        MenuItem6.Text = LoginTime.L_Cmb4
        MenuItem7.Text = LoginTime.L_Cmb5
        MenuItem8.Text = LoginTime.L_Cmb6
        'load ภาษา
        LoadLang()
        ' The binding points at the DataSet object that ds_Table holds at this moment, before the
        ' TAM_TypeOT result is assigned back to the field.
        gexTime.SetDataBinding(ds_Table, "TAP_Request_Special")
        'Load table TAM_TypeOT
        ds_Table = LoadTableMaster.TAM_TypeOT(ds_Table)
        ' In process mode 198, columns Column11 to Column22 and the grouping, clear-grouping and
        ' layout menu items are hidden.
        If LoginTime.TypeProcess = 198 Then
            gexTime.Tables(0).Columns("Column11").Visible = False
            gexTime.Tables(0).Columns("Column12").Visible = False
            gexTime.Tables(0).Columns("Column13").Visible = False
            gexTime.Tables(0).Columns("Column14").Visible = False
            gexTime.Tables(0).Columns("Column15").Visible = False
            gexTime.Tables(0).Columns("Column16").Visible = False
            gexTime.Tables(0).Columns("Column17").Visible = False
            gexTime.Tables(0).Columns("Column18").Visible = False
            gexTime.Tables(0).Columns("Column19").Visible = False
            gexTime.Tables(0).Columns("Column20").Visible = False
            gexTime.Tables(0).Columns("Column21").Visible = False
            gexTime.Tables(0).Columns("Column22").Visible = False

            MenuItem1.Visible = False
            MenuItem2.Visible = False
            MenuItem3.Visible = False
            MenuItem4.Visible = False
            MenuItem5.Visible = False
            MenuItem6.Visible = False
            MenuItem7.Visible = False
            MenuItem8.Visible = False
            MenuItem11.Visible = False
            MenuItem12.Visible = False
            MenuItem19.Visible = False
        End If



    End Sub

   
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Me.gexTime.RootTable.Groups.Clear()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        GroupBy = "CM1"
        Call SetGroup()
    End Sub
    ''' <summary>
    ''' Adds a group and leaves existing groups in place, so clicking several CM items nests groups
    ''' in click order until MenuItem5 clears them.
    ''' </summary>
    Private Sub SetGroup()
        Dim GEG As New Janus.Windows.GridEX.GridEXGroup
        GEG.Column = Me.gexTime.RootTable.Columns(GroupBy)
        GEG.GroupPrefix = ""
        Me.gexTime.RootTable.Groups.Add(GEG)
    End Sub
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        GroupBy = "CM2"
        Call SetGroup()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        GroupBy = "CM3"
        Call SetGroup()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        GroupBy = "CM4"
        Call SetGroup()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        GroupBy = "CM5"
        Call SetGroup()
    End Sub


    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        GroupBy = "CM6"
        Call SetGroup()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' Sets CkApp on every row of the table, including rows hidden by grid grouping; CkNOApp is
        ' left unchanged.
        For Each dr As DataRow In ds_Table.Tables("TAP_Request_Special").Rows
            dr!CkApp = 1
        Next
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        For Each dr As DataRow In ds_Table.Tables("TAP_Request_Special").Rows
            dr!CkApp = 0
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Commits any cell still being edited into the DataRow so it counts as modified in the
        ' view below.
        gexTime.UpdateData()
        Try
            Dim mv_L1_ As New DataView
            mv_L1_ = New DataView(ds_Table.Tables("TAP_Request_Special"))
            ' Only rows changed since the last AcceptChanges are kept; added or deleted rows are
            ' excluded.
            mv_L1_.RowStateFilter = DataViewRowState.ModifiedCurrent
            ' With no modified rows, nothing is written and no message appears, but the form still
            ' closes.
            If mv_L1_.Count > 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cExecute.sqlStr = ""
                cExecute.cmdConnection()
                cExecute.Transaction()
                Dim enUS As New CultureInfo("en-US")
                Dim User_App_ApproveLeaveHRMemo As String = ""
                For I As Integer = 0 To mv_L1_.Count - 1
                    ' Modified rows with neither flag set are skipped.
                    If mv_L1_(I).Item("CkApp") = True Or mv_L1_(I).Item("CkNOApp") = True Then
                        Dim Memo As String = mv_L1_(I).Item("User_ApproveHRMemo") & ""
                        ' Truncation happens before the quote doubling, so the stored text can be
                        ' longer than 250 characters when it contains apostrophes.
                        If (Memo.Length > 250) Then
                            Memo = Memo.Substring(0, 250)
                        End If
                        Memo = Memo.Replace("'", "''")

                        ' The audit prefix is built once per save and reused for every row, so all
                        ' rows share the same timestamp.
                        If User_App_ApproveLeaveHRMemo = "" Then
                            Try

                                User_App_ApproveLeaveHRMemo = LoginTime.L_User & ","
                                ' Produces the user name, then a time in d/MMM/yy HH:mm with
                                ' English month names, each followed by a comma, then a {0}
                                ' placeholder for the decision letter.
                                User_App_ApproveLeaveHRMemo = User_App_ApproveLeaveHRMemo & DateTime.Now.ToString("d/MMM/yy HH:mm", enUS) & ","
                                User_App_ApproveLeaveHRMemo = User_App_ApproveLeaveHRMemo & "{0},"
                                User_App_ApproveLeaveHRMemo = User_App_ApproveLeaveHRMemo.Replace("'", "")
                                ' The cut to 100 characters happens before String.Format; if it
                                ' removes the {0} placeholder, no decision letter is added.
                                If User_App_ApproveLeaveHRMemo.Length > 100 Then
                                    User_App_ApproveLeaveHRMemo = User_App_ApproveLeaveHRMemo.Substring(0, 100)
                                End If
                            Catch ex As Exception


                            End Try

                        End If
                        Dim str As String = ""
                        ' When both flags are set, CkApp wins and the row is written with status
                        ' A.
                        If mv_L1_(I).Item("CkApp") = True Then
                            ' For example, the prefix "U01,<time>,{0}," becomes "U01,<time>,A,".
                            str = String.Format(User_App_ApproveLeaveHRMemo, "A")
                            ' The row is found by PersonID, Work_ in ConvertDate form and S_Date
                            ' in ConvertDateTime form, so these three values must identify a
                            ' single request.
                            cmdsqlStr = "Update TAP_Request_Special set Status='A',User_ApproveHRMemo='" & Memo & "',User_ApproveHR='" & str & "' " & " Where PersonID=" & mv_L1_(I).Item("PersonID") & " and Work_='" & ConvertDate(mv_L1_(I).Item("Work_")) & "' " & " and  S_Date ='" & ConvertDateTime(mv_L1_(I).Item("S_Date")) & "' "

                        Else
                            str = String.Format(User_App_ApproveLeaveHRMemo, "N")
                            cmdsqlStr = "Update TAP_Request_Special set Status='N',User_ApproveHRMemo='" & Memo & "',User_ApproveHR='" & str & "' " & " Where PersonID=" & mv_L1_(I).Item("PersonID") & " and Work_='" & ConvertDate(mv_L1_(I).Item("Work_")) & "' " & " and  S_Date ='" & ConvertDateTime(mv_L1_(I).Item("S_Date")) & "' "

                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdTxt()
                        cExecute.ExecuteNonQuery()

                    End If

                Next

                ' The commit runs only after every row has been sent, so an exception on any row
                ' rolls back the whole batch.
                cExecute.Commit()
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            If cExecute IsNot Nothing Then cExecute.Rollback()
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Runs after both success and failure, so the user cannot retry a failed save on this
        ' form.
        Me.Close()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' The layout is saved under the form's name, the same name that MenuItem19 deletes.
        SaveLayout(Me.gexTime, Me.Name)
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Try
            ' Errors such as a missing layout file are ignored.
            Kill(Application.StartupPath & "\Layout\" & Me.Name)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frmE As New frmExportProcess
        ' Adds a copy of the table, so the export form does not hold or change the bound grid
        ' data.
        frmE.ds_.Tables.Add(ds_Table.Tables("TAP_Request_Special").Copy)
        frmE.gdxExport = gexTime
        frmE.Old_DaTA_ = "Export Excel"
        frmE.New_DaTA_ = Me.Name
        frmE.ShowDialog()
        ' Disposed after the modal dialog returns, because ShowDialog does not dispose the form
        ' itself.
        frmE.Dispose()
    End Sub
End Class
