' Lets a user review special overtime requests shown in a grid bound to the "OTwebsp" table, tick
' rows as approved or not approved, and write those decisions to TAP_OTSpecial. Both date pickers
' start empty, and closing either one reloads the rows through CkAlert.CkWEBOTSP only once both
' dates are set. Each reload rebinds the grid to the dataset that CkAlert fills and sets ckxMain.
' Saving runs one UPDATE per ticked row inside a single transaction, then either closes the form
' or reloads it, depending on ckxMain. Menu items group the grid by CM1 to CM6, tick or untick
' every row, save or delete the grid layout, and export a copy of the table.
#Region "Imports"

Imports System.Data
Imports System.Data.DataView
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports Microsoft.Office.Interop
#End Region

Public Class frm_ApproveOTSPWeb
    Public ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim dr As DataRow

    Dim HP As Integer

    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim Leave_N(4) As String
    Dim tmpID As String
    Dim LeaveL1, LeaveL4 As Double
    Dim GroupBy As String
    ''' <summary>
    ''' Stays 0 until LoadR or LoadRL rebinds the grid; Button2 reads it to choose between closing
    ''' the form and reloading it.
    ''' </summary>
    Public ckxMain As Integer = 0
    ''' <summary>
    ''' Colours each OT1 to OT6 cell red when its value equals "00:00". Load calls it before the
    ''' grid is bound, so those columns must already exist in the grid's root table.
    ''' </summary>
    Private Sub AddConditionalFormatting()
        For x As Integer = 1 To 6
            Dim f As New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("OT" & x), ConditionOperator.Equal, "00:00")
            f.TargetColumn = gexTime.RootTable.Columns("OT" & x)
            f.FormatStyle.BackColor = Color.Red
            gexTime.RootTable.FormatConditions.Add(f)
        Next
    End Sub
    Private Sub frm_ApproveOTSPWeb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ccbDateS.Value = Now
        ccbDateE.Value = Now
        ' Setting IsNullDate after Value leaves both pickers empty, so getdate returns an empty
        ' filter until the user picks both dates.
        ccbDateS.IsNullDate = True
        ccbDateE.IsNullDate = True
        AddConditionalFormatting()
        MenuItem1.Text = LoginTime.L_Cmb1
        MenuItem2.Text = LoginTime.L_Cmb2
        MenuItem3.Text = LoginTime.L_Cmb3
        MenuItem6.Text = LoginTime.L_Cmb4
        MenuItem7.Text = LoginTime.L_Cmb5
        MenuItem8.Text = LoginTime.L_Cmb6
        ModuleLang.LoadLang()
        gexTime.SetDataBinding(ds_Table, "OTwebsp")

        ds_Table = LoadTableMaster.TAM_TypeOT(ds_Table)
        gexTime.Tables(0).Columns("CM1").Caption = LoginTime.L_Cmb1
        gexTime.Tables(0).Columns("CM2").Caption = LoginTime.L_Cmb2
        gexTime.Tables(0).Columns("CM3").Caption = LoginTime.L_Cmb3
        gexTime.Tables(0).Columns("CM4").Caption = LoginTime.L_Cmb4
        gexTime.Tables(0).Columns("CM5").Caption = LoginTime.L_Cmb5
        gexTime.Tables(0).Columns("CM6").Caption = LoginTime.L_Cmb6
        gexTime.Tables(0).Columns("OT1").Caption = "OT " + LoginTime.OT1
        gexTime.Tables(0).Columns("OT2").Caption = "OT " + LoginTime.OT2
        gexTime.Tables(0).Columns("OT3").Caption = "OT " + LoginTime.OT3
        gexTime.Tables(0).Columns("OT4").Caption = "OT " + LoginTime.OT4
        gexTime.Tables(0).Columns("OT5").Caption = "OT " + LoginTime.OT5

        ' For database case 22, OT4 and OT6 are hidden and Note_Time is shown.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 22 Then
            gexTime.Tables(0).Columns("OT4").Visible = False
            gexTime.Tables(0).Columns("OT6").Visible = False
            gexTime.Tables(0).Columns("Note_Time").Visible = True
        End If


    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        gexTime.RootTable.Groups.Clear()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        GroupBy = "CM1"
        SetGroup()
    End Sub

    ''' <summary>
    ''' Each call adds one more group without removing earlier ones, so choosing CM1 and then CM2
    ''' nests CM2 inside CM1. Only MenuItem5 clears the groups.
    ''' </summary>
    Private Sub SetGroup()
        Dim gdx As New Janus.Windows.GridEX.GridEXGroup

        gdx.Column = gexTime.RootTable.Columns(GroupBy)
        gdx.GroupPrefix = ""
        gexTime.RootTable.Groups.Add(gdx)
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

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim dr As DataRow

        ' Ticks every row in the table, including rows inside collapsed groups. Rows changed this
        ' way count as modified when Button2 saves.
        For Each dr In ds_Table.Tables("OTwebsp").Rows

            dr("CkApp") = 1

        Next
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim dr As DataRow

        For Each dr In ds_Table.Tables("OTwebsp").Rows

            ' Clearing CkApp leaves CkNOApp untouched, so a row with both flags false is skipped
            ' when saving.
            dr("CkApp") = 0

        Next

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Pushes pending grid edits into the DataTable first, so a checkbox the user just clicked
        ' is included in the save.
        gexTime.UpdateData()
        Try
            Dim dr As DataRow
            Dim dv As New DataView
            dv = New DataView(ds_Table.Tables("OTwebsp"))
            ' Only rows edited since the last load are visited, and rows with neither flag set are
            ' skipped.
            dv.RowStateFilter = DataViewRowState.ModifiedCurrent
            If dv.Count > 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                For i As Integer = 0 To dv.Count - 1

                    ' CkApp wins when both flags are ticked: CkApp=True and CkNOApp=True writes
                    ' Approve='A'.
                    If dv(i)("CkApp") = True Or dv(i)("CkNOApp") = True Then

                        If dv(i)("CkApp") = True Then

                            ' HR_Approve stores the user name, three spaces and the current date
                            ' and time as text. Single quotes in the user name are doubled so they
                            ' don't break the SQL string.
                            cmdsqlStr = "Update TAP_OTSpecial set  HR_Approve='" & LoginTime.L_User.Replace("'", "''") & "   " & Now & "', Approve='A'  Where ID_OTSpecial=" & dv(i)("ID_OTSpecial")


                        Else

                            cmdsqlStr = "Update TAP_OTSpecial set  HR_Approve='" & LoginTime.L_User.Replace("'", "''") & "   " & Now & "', Approve='N'  Where ID_OTSpecial=" & dv(i)("ID_OTSpecial")


                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()

                    End If

                Next
                cExecute.Commit()
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' Any exception undoes every update already run in this save.
            If cExecute IsNot Nothing Then cExecute.Rollback()
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        ' This runs after success, failure, or when there were no modified rows. Reloading
        ' discards any ticks that were not saved.
        If ckxMain = 0 Then
            Me.Close()
        Else
            LoadRL()
        End If

    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        EXGrid.SaveLayout(gexTime, Me.Name)
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Try
            ' Deletes the layout file stored under the form's name. Errors, such as a missing
            ' file, are ignored.
            Kill(Application.StartupPath & "\" & "Layout\" & Me.Name)

        Catch ex As Exception
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim a As New frmExportProcess
        ' The export receives a copy of the table, so frmExportProcess never works on the bound
        ' table itself.
        a.ds_.Tables.Add(ds_Table.Tables("OTwebsp").Copy)
        a.gdxExport = gexTime
        a.Old_DaTA_ = "Export Excel"
        a.New_DaTA_ = Me.Name
        a.ShowDialog()
    End Sub
    ''' <summary>
    ''' Returns a BETWEEN condition on Date_OTSpecial only when both dates are set. If just one date
    ''' is set, it returns an empty string.
    ''' </summary>
    Function getdate() As String

        getdate = ""

        If ccbDateS.IsNullDate = False Or ccbDateE.IsNullDate = False Then

            If ccbDateS.IsNullDate = False And ccbDateE.IsNullDate = False Then

                getdate = " and ( TAP_OTSpecial.Date_OTSpecial between '" & M_Num.ConvertDate(ccbDateS.Value) & "' AND  '" & M_Num.ConvertDate(ccbDateE.Value) & "' )  "

            Else

            End If

        End If
    End Function
    ''' <summary>
    ''' Does nothing unless both dates are set, so closing one picker while the other is still empty
    ''' leaves the grid as it is.
    ''' </summary>
    Sub LoadR()
        Dim getdata As String
        getdata = getdate()

        If getdata <> "" Then

            Me.gexTime.DataSource = Nothing
            CkAlert.CkWEBOTSP(False, getdata, 1, 0)
            ds_Table = CkAlert.ds_TabletmpOTSP
            gexTime.SetDataBinding(ds_Table, "OTwebsp")
            ckxMain = 1
        End If
    End Sub
    Sub LoadRL()
        Me.gexTime.DataSource = Nothing
        Dim getdata As String = getdate()

        ' Uses a string of spaces when no date range is chosen, so the reload still runs.
        If getdata = "" Then getdata = "   "

        CkAlert.CkWEBOTSP(False, getdata, 1, 0)
        ds_Table = CkAlert.ds_TabletmpOTSP
        gexTime.SetDataBinding(ds_Table, "OTwebsp")
        ckxMain = 1

    End Sub

    ''' <summary>
    ''' Closing either picker triggers LoadR.
    ''' </summary>
    Private Sub ccbDateS_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccbDateS.CloseUp
        LoadR()
    End Sub

    Private Sub ccbDateE_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccbDateE.CloseUp
        LoadR()
    End Sub
End Class
