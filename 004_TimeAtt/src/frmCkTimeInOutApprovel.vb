' Lists time-in/out records waiting for approval in a grid and saves each user's approve or reject
' choice to the database. The two date pickers feed getdate, which builds a date-range filter.
' LoadR and LoadRL pass that filter to CkAlert.WelnoVioTimeInOut and bind the dataset it exposes,
' as table "OTwebsp", to gexTime. Menu items set the CkApp and CkNOApp flags for every row or
' group the grid by a CM column. Button2 writes only the modified rows inside one transaction,
' then either closes the form or reloads it, depending on ckxMain.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Globalization
Public Class frmCkTimeInOutApprovel
    ''' <summary>
    ''' Holds the "OTwebsp" table that the grid shows and that Button2 saves; each load replaces it
    ''' with a new dataset.
    ''' </summary>
    Public ds_Table As New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim dr As DataRow
    Dim HP As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim Leave_N(4) As String
    Dim tmpID As String
    Dim LeaveL1 As Double, LeaveL4 As Double
    Dim GroupBy As String
    ''' <summary>
    ''' Stays 0 until a date-based load runs. While it is 0, a successful save closes the form; once
    ''' it is 1, a save reloads the grid through LoadRL instead.
    ''' </summary>
    Public ckxMain As Integer = 0

    Private Sub AddConditionalFormatting()

    End Sub

    Private Sub frm_ApproveOTSPWeb_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The pickers start with today's date as their value, but IsNullDate shows them as empty,
        ' so getdate returns no filter until the user picks both dates.
        ccbDateS.Value = Now
        ccbDateE.Value = Now

        ccbDateS.IsNullDate = True
        ccbDateE.IsNullDate = True

        gexTime.Tables(0).Columns("CM1").Caption = LoginTime.L_Cmb1
        gexTime.Tables(0).Columns("CM2").Caption = LoginTime.L_Cmb2
        gexTime.Tables(0).Columns("CM3").Caption = LoginTime.L_Cmb3
        gexTime.Tables(0).Columns("CM4").Caption = LoginTime.L_Cmb4
        gexTime.Tables(0).Columns("CM5").Caption = LoginTime.L_Cmb5
        gexTime.Tables(0).Columns("CM6").Caption = LoginTime.L_Cmb6


        MenuItem4.Text = LoginTime.L_Cmb1
        MenuItem5.Text = LoginTime.L_Cmb2
        MenuItem6.Text = LoginTime.L_Cmb3
        MenuItem7.Text = LoginTime.L_Cmb4
        MenuItem8.Text = LoginTime.L_Cmb5
        MenuItem12.Text = LoginTime.L_Cmb6


        LoadLang()

        ' The grid is bound first; the dataset is then passed to TAM_TypeOT, and its return value
        ' replaces ds_Table.
        gexTime.SetDataBinding(ds_Table, "OTwebsp")
        ds_Table = LoadTableMaster.TAM_TypeOT(ds_Table)

        If LoginTime.TypeProcess = 284 Then
            gexTime.Tables(0).Columns("Memo_").Visible = True
        End If


    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gexTime.RootTable.Groups.Clear()
    End Sub

    Private Sub SetGroup()
        ' Each call adds another group without clearing the old ones, so choosing several CM menu
        ' items nests the groups in the order they were chosen. The empty GroupPrefix shows group
        ' headers with the value alone.
        Dim gridEXGroup1 As New GridEXGroup
        gridEXGroup1.Column = gexTime.RootTable.Columns(GroupBy)
        gridEXGroup1.GroupPrefix = ""
        gexTime.RootTable.Groups.Add(gridEXGroup1)
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' Approves every row and clears its reject flag, so the two flags never both end up set.
        For Each R As DataRow In ds_Table.Tables("OTwebsp").Rows
            R("CkApp") = 1
            R("CkNOApp") = 0
        Next
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' Clears only the approve flag and leaves any reject flag as it was.
        For Each R As DataRow In ds_Table.Tables("OTwebsp").Rows
            R("CkApp") = 0
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Commits the grid's pending cell edit into the DataTable first, so the last change is
        ' seen as a modified row.
        gexTime.UpdateData()
        Try
            Dim dataview As New DataView
            dataview = New DataView(ds_Table.Tables("OTwebsp"))
            ' Only rows changed since the data was loaded are visited; unchanged rows are never
            ' written.
            dataview.RowStateFilter = DataViewRowState.ModifiedCurrent
            If dataview.Count > 0 Then
                Dim i As Integer
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cExecute.sqlStr = ""
                cExecute.cmdConnection()
                cExecute.Transaction()
                For i = 0 To dataview.Count - 1


                    Dim MyCulture As New CultureInfo("en-US")


                    Dim tx_Str_w As String = ""

                    ' A row with neither flag set is skipped even if it was edited. CkApp is
                    ' tested first, so a row with both flags set is saved as approved ('A').
                    If dataview(i)("CkApp") = True Or dataview(i)("CkNOApp") = True Then
                        Dim User_ApproveHR As String
                        User_ApproveHR = dataview(i)("User_ApproveHRMemo") & ""

                        ' The memo is cut to 250 characters first, and then its single quotes are
                        ' doubled so the text stays inside the SQL string literal.
                        If User_ApproveHR.Length > 250 Then
                            User_ApproveHR = User_ApproveHR.Substring(0, 250)
                        End If
                        User_ApproveHR = User_ApproveHR.Replace("'", "''")

                        Dim tmpId_ As String = ""
                        ' Records who decided and when, as the login name, two spaces, then Now in
                        ' the current culture's format.
                        tmpId_ = (LoginTime.L_User & "  " & Now).Replace("'", "''")

                        If dataview(i)("CkApp") = True Then
                            cmdsqlStr = "Update TAP_TimeInOut_Approve set Approve='A',User_ApproveHRMemo='" & User_ApproveHR & "',User_ApproveHR='" & tmpId_ & "'  Where ID_TimeInOut=" & dataview(i)("ID_TimeInOut")
                        Else
                            cmdsqlStr = "Update TAP_TimeInOut_Approve set Approve='N',User_ApproveHRMemo='" & User_ApproveHR & "',User_ApproveHR='" & tmpId_ & "'  Where ID_TimeInOut=" & dataview(i)("ID_TimeInOut")
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdTxt()
                        cExecute.ExecuteNonQuery()

                        If dataview(i)("CkApp") = True Then

                            ' Only approved rows are copied from the approval table into
                            ' TAP_TimeInOut, carrying the approval row's ID in
                            ' ID_TimeInOut_Approve. Both statements run in the same transaction,
                            ' so a failure on any row undoes every row.
                            cExecute.sqlStr = "INSERT INTO TAP_TimeInOut([id_card],[DateI],[DateInOut],[ID_SInOut],[UserChange],[MachineNo],addmemo,statusdel,ID_TimeInOut_Approve,Memo_) SELECT [id_card],[DateI],[DateInOut],[ID_SInOut],[UserChange],[MachineNo],addmemo,statusdel,ID_TimeInOut, Memo_  FROM TAP_TimeInOut_Approve  WHERE ID_TimeInOut=" & dataview(i)("ID_TimeInOut")
                            cExecute.cmdTxt()
                            cExecute.ExecuteNonQuery()

                        End If

                    End If

                Next
                ' The commit and the success message happen only when at least one row was
                ' modified; with no changes, the code goes straight to the close-or-reload step.
                cExecute.Commit()
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' After a rollback, the sub exits, so the form stays open and the user's unsaved flags
            ' remain in the grid.
            cExecute.Rollback()
            Exit Sub
        End Try

        If ckxMain = 0 Then
            Me.Close()
        Else
            LoadRL()
        End If
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        EXGrid.SaveLayout(gexTime, Me.Name)
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Kill(Application.StartupPath + "\Layout\" + Me.Name)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New frmExportProcess
        ' The export form gets a copy of the table, so nothing it does changes the rows bound
        ' here.
        f.ds_.Tables.Add(ds_Table.Tables("OTwebsp").Copy)
        f.gdxExport = gexTime
        f.Old_DaTA_ = "Export Excel"
        f.New_DaTA_ = Me.Name
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        For Each R As DataRow In ds_Table.Tables("OTwebsp").Rows
            ' Rejects every row and clears its approve flag, the mirror of MenuItem9.
            R("CkNOApp") = 1
            R("CkApp") = 0
        Next
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        For Each R As DataRow In ds_Table.Tables("OTwebsp").Rows
            ' Clears only the reject flag and leaves any approve flag as it was.
            R("CkNOApp") = 0
        Next
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        GroupBy = "CM1"
        SetGroup()
    End Sub

    Private Sub MenuItem5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        GroupBy = "CM2"
        SetGroup()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        GroupBy = "CM3"
        SetGroup()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        GroupBy = "CM4"
        SetGroup()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        GroupBy = "CM5"
        SetGroup()
    End Sub

    Private Sub MenuItem12_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        GroupBy = "CM6"
        SetGroup()
    End Sub


    Public Function getdate() As String

        Dim tmpSW As String
        tmpSW = ""
        ' A filter is produced only when both dates are set; a single date returns "". For
        ' example, with both set it returns " and ( TAP_TimeInOut_Approve.DateI between 'start'
        ' AND 'end' )", and BETWEEN includes both end dates.
        If ccbDateS.IsNullDate <> True Or ccbDateE.IsNullDate <> True Then
            If ccbDateS.IsNullDate <> True And ccbDateE.IsNullDate <> True Then

                tmpSW = " and ( TAP_TimeInOut_Approve.DateI between '" & ConvertDate(ccbDateS.Value) & "' AND  '" & ConvertDate(ccbDateE.Value) & "' )  "

            Else

            End If
        End If
        Return tmpSW

    End Function


    Sub LoadR()
        ' The old binding is cleared first. When no complete date range exists, the grid is left
        ' empty and ckxMain stays unchanged.
        gexTime.DataSource = Nothing

        Dim tmpSQL As String = getdate()
        If tmpSQL <> "" Then

            CkAlert.WelnoVioTimeInOut(False, tmpSQL, 1, False)
            ds_Table = CkAlert.ds_TabletmpTimeinout
            gexTime.SetDataBinding(ds_Table, "OTwebsp")
            ckxMain = 1
        End If

    End Sub

    Sub LoadRL()
        gexTime.DataSource = Nothing

        Dim tmpSQL As String = getdate()
        ' Unlike LoadR, this substitutes a string of spaces, so the load runs even without a date
        ' range. This keeps the reload after a save working.
        If tmpSQL = "" Then
            tmpSQL = "  "
        End If
        CkAlert.WelnoVioTimeInOut(False, tmpSQL, 1, False)
        ds_Table = CkAlert.ds_TabletmpTimeinout
        gexTime.SetDataBinding(ds_Table, "OTwebsp")
        ckxMain = 1
    End Sub


    Private Sub ccbDateS_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDateS.CloseUp
        ' Closing either picker's dropdown reloads the grid, but data appears only once both dates
        ' are set.
        LoadR()
    End Sub

    Private Sub ccbDateE_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDateE.CloseUp
        LoadR()
    End Sub
End Class
