' Shows leave requests in a grid so they can be approved, rejected or cancelled in bulk. The
' form's caller must first fill the public ds_Table with a "Leave" table. On Load the form sets
' captions and colour rules, then load_Data copies each Leave row into an in-memory "TmpTime"
' table and binds the grid to it. While copying, load_Data sets a CL flag per row by comparing
' LeaveL1 with LeaveL4, which Load_Leav fills. Red marks a request that is already over the limit,
' and cyan marks one that this request pushes over. After that, Load binds the two grid dropdowns
' and reads the company's ck_processLeavSave setting.
Partial Public Class frmckLeaveWEB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared DataSet that holds the source "Leave" table, the built "TmpTime" table, "TAM_Leave"
    ''' for dropdown 0 and the scratch "Nc" table used to read the company setting.
    ''' </summary>
    Public ds_Table As DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Public ds_T As New DataSet
    Dim dr As DataRow
    ''' <summary>
    ''' Multiplier used in load_Data to turn a day-based leave into the same unit as a time leave.
    ''' Type 2 adds minutes, so HP acts as the per-day amount: 2 days with HP=480 adds 960.
    ''' </summary>
    Private HP As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Indices 1 to 4 hold the Leave_N1..Leave_N4 texts of the current row; index 0 is not used.
    ''' load_Data clears them before each row.
    ''' </summary>
    Dim Leave_N(4) As String
    Dim tmpID As String
    ''' <summary>
    ''' For each row, load_Data resets both to 0 and compares them to decide the CL colour flag. The
    ''' row is flagged when LeaveL4 exceeds LeaveL1.
    ''' </summary>
    Private LeaveL1, LeaveL4 As Double
    ''' <summary>
    ''' Company-level flag read in Load from TAM_SETUPCompany. It stays False if no row is found and
    ''' is forced to True if the query or conversion fails.
    ''' </summary>
    Dim ck_processLeavSave As Boolean

    Friend WithEvents grd_Detail As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button

    ''' <summary>
    ''' Only acts when Lang is "E"; in any other case the designer captions stay. LoadLabel must run
    ''' before the Ck_Label lookups, which fetch texts for this form by numeric index.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            grd_Detail.RootTable.Columns("personCode").Caption = LoginTime.Ck_Label(Me.Name, 22)
            grd_Detail.RootTable.Columns("TypeMD").Caption = LoginTime.Ck_Label(Me.Name, 2)
            grd_Detail.RootTable.Columns("NName").Caption = LoginTime.Ck_Label(Me.Name, 21)
            grd_Detail.RootTable.Columns("Type_Money").Caption = LoginTime.Ck_Label(Me.Name, 3)
            grd_Detail.RootTable.Columns("CkApp").Caption = LoginTime.Ck_Label(Me.Name, 4)
            grd_Detail.RootTable.Columns("CkNoApp").Caption = LoginTime.Ck_Label(Me.Name, 5)
            grd_Detail.RootTable.Columns("Doc").Caption = "Doctor guarantee"
            grd_Detail.RootTable.Columns("doc_sick_filename").Caption = "File"
            grd_Detail.RootTable.Columns("ReMak_").Caption = "Remark for HR"
            grd_Detail.RootTable.Columns("ID_Leave").Caption = LoginTime.Ck_Label(Me.Name, 6)
            grd_Detail.RootTable.Columns("Leave_N1").Caption = LoginTime.Ck_Label(Me.Name, 7)
            grd_Detail.RootTable.Columns("Leave_N2").Caption = LoginTime.Ck_Label(Me.Name, 8)
            grd_Detail.RootTable.Columns("Leave_N3").Caption = LoginTime.Ck_Label(Me.Name, 9)
            grd_Detail.RootTable.Columns("Leave_N4").Caption = LoginTime.Ck_Label(Me.Name, 24)
            grd_Detail.RootTable.Columns("Data_Save").Caption = "Date of Leave record"
            grd_Detail.RootTable.Columns("Leave_DateS").Caption = LoginTime.Ck_Label(Me.Name, 10)
            grd_Detail.RootTable.Columns("Leave_DateE").Caption = LoginTime.Ck_Label(Me.Name, 11)
            grd_Detail.RootTable.Columns("Leave_DateTotal").Caption = LoginTime.Ck_Label(Me.Name, 12)
            grd_Detail.RootTable.Columns("Leave_TimeS").Caption = LoginTime.Ck_Label(Me.Name, 13)
            grd_Detail.RootTable.Columns("Leave_TimeE").Caption = LoginTime.Ck_Label(Me.Name, 14)
            grd_Detail.RootTable.Columns("Leave_TimeTotal").Caption = "Total Time"

            Label1.Text = LoginTime.Ck_Label(Me.Name, 18)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 19)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 20)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 23)
            grd_Detail.DropDowns(0).DisplayMember = "Leave_NameE"

            grd_Detail.RootTable.Columns("Leave_Memo").Caption = "Remark"
            grd_Detail.RootTable.Columns("Approve_MeMO").Caption = "Note(Approve 1)"
            grd_Detail.RootTable.Columns("User_Approve").Caption = "Approve 1"
            grd_Detail.RootTable.Columns("HR_MEMO").Caption = "Note(Approve 2)"
            grd_Detail.RootTable.Columns("HR_Approve").Caption = "Approve 2"
            grd_Detail.RootTable.Columns("User_Approve3Memo").Caption = "Note(Approve 3)"
            grd_Detail.RootTable.Columns("User_Approve3").Caption = "Approve 3"

            ' Only CM1 to CM3 get English captions here; CM4 to CM6 keep the captions Load
            ' assigned before calling LoadLang.
            grd_Detail.RootTable.Columns("CM1").Caption = LoginTime.L_Cmb1E
            grd_Detail.RootTable.Columns("CM2").Caption = LoginTime.L_Cmb2E
            grd_Detail.RootTable.Columns("CM3").Caption = LoginTime.L_Cmb3E
            MenuItem5.Text = "Cancel"
            MenuItem12.Text = "Save Preview Config"
            MenuItem19.Text = "Delete Preview Config"

            MenuItem9.Text = "set Approve All"
            MenuItem10.Text = "Cancel Approve All"
            MenuItem14.Text = "set Not Approve All"
            MenuItem15.Text = "Cancel Not Approve All"

            ' Label3 describes the two colours that the CL format conditions apply: "1" is red and
            ' "2" is cyan.
            Label5.Text = "** Click the right mouse at the group table."
            Label3.Text = "Red = not eligible for leave or over   Blue color = this leave And that will be far more than"

            grd_Detail.RootTable.Columns("Leave_type").Caption = "Type Leave"
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Order matters: default captions, then the language override, then the saved layout, then
    ''' data. load_Data runs before TAM_Leave is loaded into ds_Table, so the caller must already
    ''' have assigned ds_Table.
    ''' </summary>
    Private Sub frmckLeaveWEB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The value is set first and then IsNullDate is turned on, so both pickers open empty but
        ' fall back to today when a date is picked.
        ccbDateS.Value = Now
        ccbDateE.Value = Now
        ccbDateS.IsNullDate = True
        ccbDateE.IsNullDate = True
        ' CL is written by load_Data: "1" paints a row red (already over the allowance) and "2"
        ' paints it cyan (this request goes over). Any other value, or no value, leaves the row
        ' uncoloured.
        Dim fc1 As Janus.Windows.GridEX.GridEXFormatCondition = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("CL"), Janus.Windows.GridEX.ConditionOperator.Equal, "1")
        fc1.FormatStyle.BackColor = Color.FromArgb(255, 50, 50)
        grd_Detail.RootTable.FormatConditions.Add(fc1)
        fc1 = New Janus.Windows.GridEX.GridEXFormatCondition(grd_Detail.RootTable.Columns("CL"), Janus.Windows.GridEX.ConditionOperator.Equal, "2")
        fc1.FormatStyle.BackColor = Color.FromArgb(10, 255, 255)
        grd_Detail.RootTable.FormatConditions.Add(fc1)
        grd_Detail.RootTable.Columns("CM1").Caption = LoginTime.L_Cmb1
        grd_Detail.RootTable.Columns("CM2").Caption = LoginTime.L_Cmb2
        grd_Detail.RootTable.Columns("CM3").Caption = LoginTime.L_Cmb3
        grd_Detail.RootTable.Columns("CM4").Caption = LoginTime.L_Cmb4
        grd_Detail.RootTable.Columns("CM5").Caption = LoginTime.L_Cmb5
        grd_Detail.RootTable.Columns("CM6").Caption = LoginTime.L_Cmb6
        MenuItem1.Text = LoginTime.L_Cmb1
        MenuItem2.Text = LoginTime.L_Cmb2
        MenuItem3.Text = LoginTime.L_Cmb3
        MenuItem6.Text = LoginTime.L_Cmb4
        MenuItem7.Text = LoginTime.L_Cmb5
        MenuItem8.Text = LoginTime.L_Cmb6
        ' Called after the CM captions above, so in English mode CM1 to CM3 are overwritten.
        LoadLang()
        ' A missing or unreadable saved layout is ignored, and the grid keeps its designer layout.
        Try
            LoadSavedLayout(grd_Detail, Me.Name)
        Catch ex As Exception
        End Try
        load_Data()
        ds_Table = LoadTableMaster.TAM_Leave(ds_Table, da_Table)
        CType(grd_Detail.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "TAM_Leave")
        TextBox1.Focus()
        ' Only for the P62_Financial process type, Column4 gets a calendar editor.
        If LoginTime.TypeProcess = EmName_VB.P62_Financial Then
            grd_Detail.RootTable.Columns("Column4").EditType = Janus.Windows.GridEX.EditType.CalendarCombo
        End If

        ' The sixth-approver columns and Button4 only apply to P65_Nortera, and only that type
        ' loads its extra config. load_Data fills User6 under the same condition.
        If LoginTime.TypeProcess <> EmName_VB.P65_Nortera Then
            grd_Detail.RootTable.Columns("ckUser6").Visible = False
            grd_Detail.RootTable.Columns("User6").Visible = False
            Button4.Visible = False
        Else
            LoadConfig()
        End If
        ' Reads one value into the "Nc" table and clears its rows afterwards, so a later read of
        ' "Nc" in ds_Table starts empty.
        Try
            sqlStr = "SELECT ck_processLeavSave FROM TAM_SETUPCompany  Where ID_Company=" & LoginTime.ID_Company & "  "
            da_Table.GetDataset(ds_Table, sqlStr, "Nc", False)
            If ds_Table.Tables("Nc").Rows.Count > 0 Then
                ck_processLeavSave = ds_Table.Tables("Nc").Rows(0).Item("ck_processLeavSave")
            End If
            ds_Table.Tables("Nc").Rows.Clear()
        Catch ex As Exception
            ck_processLeavSave = True
        End Try
        LoadConfigPath()
        ' When Ck_TypeProgram_Telrovik_Hotel is 3, the file column and the approval 2 and 3
        ' columns are hidden, leaving only the first approval level visible.
        If Ck_TypeProgram_Telrovik_Hotel = 3 Then
            grd_Detail.RootTable.Columns("doc_sick_filename").Visible = False
            grd_Detail.RootTable.Columns("HR_MEMO").Visible = False
            grd_Detail.RootTable.Columns("HR_Approve").Visible = False
            grd_Detail.RootTable.Columns("User_Approve3Memo").Visible = False
            grd_Detail.RootTable.Columns("User_Approve3").Visible = False
        End If
        ' Dropdown 1 draws from the separate ds_T DataSet, not from ds_Table.
        ds_T = LoadTableMaster.TAM_TypeLeave(ds_T)
        CType(grd_Detail.DropDowns(1), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_T, "TAM_TypeLeave")
    End Sub
    ''' <summary>
    ''' Rebuilds "TmpTime" from ds_Table.Tables("Leave") and binds the grid to it. The rows start
    ''' with no approval ticks and carry a CL flag computed from the leave balance.
    ''' </summary>
    Sub load_Data()

        Dim da1 As DataTable
        da1 = New DataTable
        ' On a second call Tables.Add throws because "TmpTime" already exists. The exception is
        ' swallowed, so the existing table and its schema are reused, and the Clear below empties
        ' it.
        Try

            ' P_ID numbers rows 1, 2, 3… within the table. After a Clear the numbering continues
            ' rather than restarting, because the seed only applies to a new table.
            da1.TableName = "TmpTime"
            da1.Columns.Add(New DataColumn("P_ID", GetType(Long)))
            da1.Columns(0).AutoIncrement = True
            da1.Columns(0).AutoIncrementStep = 1
            da1.Columns(0).AutoIncrementSeed = 1
            da1.Columns.Add(New DataColumn("PersonID", GetType(Long)))
            da1.Columns.Add(New DataColumn("PersonCode", GetType(String)))
            da1.Columns.Add(New DataColumn("NName", GetType(String)))
            da1.Columns.Add(New DataColumn("TypeMD", GetType(String)))
            da1.Columns.Add(New DataColumn("ID_LeaveForm", GetType(Long)))
            da1.Columns.Add(New DataColumn("CkApp", GetType(Boolean)))
            da1.Columns.Add(New DataColumn("CkNOApp", GetType(Boolean)))
            da1.Columns.Add(New DataColumn("ID_Leave", GetType(Decimal)))
            da1.Columns.Add(New DataColumn("Leave_N1", GetType(String)))
            da1.Columns.Add(New DataColumn("Leave_N2", GetType(String)))
            da1.Columns.Add(New DataColumn("Leave_N3", GetType(String)))
            da1.Columns.Add(New DataColumn("Leave_N4", GetType(String)))
            da1.Columns.Add(New DataColumn("Leave_DateS", GetType(Date)))
            da1.Columns.Add(New DataColumn("Leave_DateE", GetType(Date)))
            da1.Columns.Add(New DataColumn("Leave_DateTotal", GetType(Integer)))
            da1.Columns.Add(New DataColumn("Leave_TimeS", GetType(String)))
            da1.Columns.Add(New DataColumn("Leave_TimeE", GetType(String)))
            da1.Columns.Add(New DataColumn("Leave_TimeTotal", GetType(String)))
            da1.Columns.Add(New DataColumn("Leave_Memo", GetType(String)))
            da1.Columns.Add(New DataColumn("User_Approve", GetType(String)))
            da1.Columns.Add(New DataColumn("HR_MEMO", GetType(String)))
            da1.Columns.Add(New DataColumn("Approve_MeMO", GetType(String)))
            da1.Columns.Add(New DataColumn("HR_Approve", GetType(String)))
            da1.Columns.Add(New DataColumn("User_Approve3Memo", GetType(String)))
            da1.Columns.Add(New DataColumn("User_Approve3", GetType(String)))

            da1.Columns.Add(New DataColumn("Type_Money", GetType(Boolean)))

            da1.Columns.Add(New DataColumn("CM1", GetType(String)))
            da1.Columns.Add(New DataColumn("CM2", GetType(String)))
            da1.Columns.Add(New DataColumn("CM3", GetType(String)))
            da1.Columns.Add(New DataColumn("CM4", GetType(String)))
            da1.Columns.Add(New DataColumn("CM5", GetType(String)))
            da1.Columns.Add(New DataColumn("CM6", GetType(String)))
            da1.Columns.Add(New DataColumn("CL", GetType(String)))
            da1.Columns.Add(New DataColumn("ReMak_", GetType(String)))
            da1.Columns.Add(New DataColumn("Doc", GetType(Boolean)))
            da1.Columns.Add(New DataColumn("Data_Save", GetType(Date)))

            da1.Columns.Add(New DataColumn("Leave_type", GetType(Integer)))
            da1.Columns.Add(New DataColumn("CkUser6", GetType(Boolean)))
            da1.Columns.Add(New DataColumn("User6", GetType(String)))
            da1.Columns.Add(New DataColumn("doc_sick_filename", GetType(String)))
            ds_Table.Tables.Add(da1)

        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("TmpTime").Clear()
        Catch ex As Exception
        End Try
        ' The loop variable is the form-level dr, so after the loop it still refers to the last
        ' Leave row.
        For Each dr In ds_Table.Tables("Leave").Rows

            Dim DR5 As DataRow

            tmpID = ""
            DR5 = ds_Table.Tables("TmpTime").NewRow
            DR5("PersonID") = dr("PersonID")
            tmpID = dr("PersonID")
            DR5("PersonCode") = dr("PersonCode")
            DR5("NName") = dr("NName")
            DR5("ID_LeaveForm") = dr("ID_LeaveForm")
            DR5("ID_Leave") = dr("ID_Leave")
            ' These are reset for every row so that values from the previous row cannot carry over
            ' when Load_Leav is skipped.
            Leave_N(1) = ""
            Leave_N(2) = ""
            Leave_N(3) = ""
            Leave_N(4) = ""
            LeaveL1 = 0
            LeaveL4 = 0
            ' Load_Leav fills Leave_N, LeaveL1 and LeaveL4 for this request. When TypeProcess is
            ' 69 it is skipped, so both totals stay 0 and any positive leave in the branch below
            ' yields CL "2".
            If LoginTime.TypeProcess <> 69 Then Call Load_Leav(dr("ID_Leave"), dr("LeaveLevel"), dr("TypeProcessSalary"))

            ' Approval and rejection ticks always start cleared, whatever the stored state.
            DR5("CkApp") = 0
            DR5("CkNoApp") = 0

            DR5("Leave_N1") = Leave_N(1)
            DR5("Leave_N2") = Leave_N(2)
            DR5("Leave_N3") = Leave_N(3)
            DR5("Leave_N4") = Leave_N(4)

            DR5("Type_Money") = dr("Type_Money")
            DR5("Doc") = dr("Doc_sick")

            ' If the recorded total already exceeds LeaveL1, the row is flagged "1" without adding
            ' this request. Otherwise this request's amount is added and then checked. Example:
            ' LeaveL1=960, LeaveL4=600, type 1 with 1 day and HP=480 gives 1080 > 960, so CL is
            ' "2". If the result is not over, CL stays empty.
            If LeaveL1 < LeaveL4 Then
                DR5("CL") = "1"
            Else
                If dr("Leave_type") = 1 Then
                    LeaveL4 += dr("Leave_DateTotal") * HP
                End If
                If dr("Leave_type") = 2 Then
                    Try
                        ' Leave_TimeTotal is split as "H:MM", so "1:30" adds 90. A value without
                        ' ":" makes HMin(1) fail, and the exception means nothing is added. Val of
                        ' an empty part gives 0.
                        Dim HMin() As String = Split(dr("Leave_TimeTotal"), ":")
                        LeaveL4 += (Val(HMin(0) & "")) * 60 + Val(HMin(1) & "")
                    Catch ex As Exception

                    End Try

                End If
                ' Types 3 and 4 each count as half of HP: with HP=480 one request adds 240.
                If dr("Leave_type") = 3 Or dr("Leave_type") = 4 Then
                    LeaveL4 += HP / 2
                End If
                If LeaveL1 < LeaveL4 Then
                    DR5("CL") = "2"
                End If

            End If
            DR5("Data_Save") = dr("Data_Save")
            DR5("Leave_DateS") = dr("Leave_DateS")
            DR5("Leave_DateE") = dr("Leave_DateE")
            DR5("Leave_DateTotal") = dr("Leave_DateTotal")
            DR5("Leave_TimeS") = dr("Leave_TimeS")
            DR5("Leave_TimeE") = dr("Leave_TimeE")
            DR5("Leave_TimeTotal") = dr("Leave_TimeTotal")

            DR5("Leave_Memo") = dr("Leave_Memo")
            DR5("Leave_type") = dr("Leave_type")
            ' Appending "" turns DBNull into an empty string. If one of these columns is missing,
            ' the exception skips the remaining assignments in this block.
            Try
                DR5("User_Approve") = dr("User_Approve") & ""
                DR5("HR_MEMO") = dr("HR_MEMO") & ""
                DR5("Approve_MeMO") = dr("Approve_MeMO") & ""
                DR5("HR_Approve") = dr("HR_Approve") & ""
                DR5("User_Approve3Memo") = dr("User_Approve3Memo") & ""
                DR5("User_Approve3") = dr("User_Approve3") & ""
            Catch ex As Exception

            End Try

            ' "M" selects one TMsg label; any other TypeProcessSalary value, including a blank
            ' one, selects the other.
            If dr("TypeProcessSalary") = "M" Then
                DR5("TypeMD") = TMsg.รายเดือน
            Else
                DR5("TypeMD") = TMsg.รายวัน
            End If
            ' In English mode CM4 to CM6 still read the ...NameT columns, because only CM1 to CM3
            ' have ...NameE sources here.
            Try
                If Lang = "E" Then
                    DR5("CM1") = dr("Cmb1NameE")
                    DR5("CM2") = dr("Cmb2NameE")
                    DR5("CM3") = dr("Cmb3NameE")
                    DR5("CM4") = dr("Cmb4NameT")
                    DR5("CM5") = dr("Cmb5NameT")
                    DR5("CM6") = dr("Cmb6NameT")
                Else
                    DR5("CM1") = dr("Cmb1NameT")
                    DR5("CM2") = dr("Cmb2NameT")
                    DR5("CM3") = dr("Cmb3NameT")
                    DR5("CM4") = dr("Cmb4NameT")
                    DR5("CM5") = dr("Cmb5NameT")
                    DR5("CM6") = dr("Cmb6NameT")
                End If
            Catch ex As Exception

            End Try
            ' The sixth-approver text comes from TAP_LeaveFormByIdLeave using the form id and
            ' level 6; its tick starts cleared.
            If LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
                DR5("ckUser6") = 0
                DR5("User6") = TAP_LeaveFormByIdLeave(dr("ID_LeaveForm"), 6)
            End If
            Try
                DR5("doc_sick_filename") = dr("doc_sick_filename") & ""
            Catch ex As Exception

            End Try

            ds_Table.Tables("TmpTime").Rows.Add(DR5)
        Next
        ' Accepting changes marks every built row as Unchanged, so only edits made later in the
        ' grid show up as modified rows.
        ds_Table.Tables("TmpTime").AcceptChanges()

        ' The grid is rebound to the rebuilt table each time load_Data runs.
        grd_Detail.SetDataBinding(ds_Table, "TmpTime")

    End Sub


End Class
