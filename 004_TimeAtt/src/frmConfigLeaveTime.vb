''' <summary>
''' Edits a company's leave configuration: six levels of leave-entitlement rows from
''' TAM_ConfigLeave, the company-wide leave fields in TAM_SETUPCompany, a grid of blocked leave
''' dates, and a path kept in a local text file. On load it first makes sure every level has its
''' ID_Leave rows, reads the company row into the controls, loads the six level tables into
''' ds_DataLoad with one adapter each, and takes text snapshots of the values in TmpEditData and
''' TmpEditLeave. The toolbar drives a small state machine: button 2 sets CkAED to "E" and enables
''' GroupBox1, button 4 saves only in that state, and button 5 leaves it. A save pushes grid edits
''' through the six adapters, updates the company row in a transaction, then compares current values
''' with the snapshots to write one log entry per change and refreshes the snapshots. Buttons 1–6
''' rebind the single grid to the chosen level table.
''' </summary>
Public Class frmConfigLeaveTime
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds two tables: "Navigation", the company setup row read in Load, and
    ''' "TAM_LeaveBlockDate", the blocked dates bound to GridEX1.
    ''' </summary>
    Dim ds_Navigation As New DataSet '//เก็บข้อมูล ลูกจ้าง
    ''' <summary>
    ''' Fills only the "Navigation" table; the blocked-date table has its own adapter, da_Dateblock,
    ''' because that table is written back through Update.
    ''' </summary>
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    '=============================================================
    Dim ds_Table As New DataSet '//เก็บข้อมูล ตารางที่ใช้ร่วมกันแต่ละหน้า
    ''' <summary>
    ''' Filled by LoadTableMaster.TAM_Leave with the leave-type list that feeds the grid's
    ''' drop-down.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Receives the six tables Leave_Level1 to Leave_Level6, one per leave level.
    ''' </summary>
    Dim ds_DataLoad As New DataSet '//เก็บข้อมูล ตารางที่ใช้ร่วมกันแต่ละหน้า

    ''' <summary>
    ''' One adapter per level table, kept for the form's lifetime because Data_SaveEdit must call
    ''' Update on the same adapter that filled each table (da_DataLoad1 with Leave_Level1, up to
    ''' da_DataLoad6 with Leave_Level6).
    ''' </summary>
    Dim da_DataLoad1 As New Mydata(adoConn, "", "")
    Dim da_DataLoad2 As New Mydata(adoConn, "", "")
    Dim da_DataLoad3 As New Mydata(adoConn, "", "")
    Dim da_DataLoad4 As New Mydata(adoConn, "", "")
    Dim da_DataLoad5 As New Mydata(adoConn, "", "")
    Dim da_DataLoad6 As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' "E" while the form is in edit mode (toolbar button 2) and "" after cancel; saving and the
    ''' key-press flag only act when it is "E".
    ''' </summary>
    Dim CkAED As String
    ''' <summary>
    ''' Set to True by key presses while in edit mode and cleared after a save or cancel;
    ''' ckEditData_FormTextBox reads it to offer a save.
    ''' </summary>
    Dim ckEdit As Boolean
    Dim ckAdd As Boolean
    Dim tmpID As String
    ''' <summary>
    ''' The tools form whose GroupBox1 is disabled while this form is open; it must be assigned
    ''' before the form loads, since Load and Closed both use it.
    ''' </summary>
    Public FRTool As frmtoolsconfig

    ''' <summary>
    ''' Fills, and writes back, the TAM_LeaveBlockDate table inside ds_Navigation.
    ''' </summary>
    Dim da_Dateblock As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Text snapshot per level (first index, 1 to 6) and row position (second index, from 1) of
    ''' each leave row as loaded; index 0 in both dimensions is unused. Ck_LeaveData creates
    ''' ID_Leave 2 to 20, so a level normally has at least 19 rows; a level with more than 22 rows
    ''' would run past the second bound.
    ''' </summary>
    Dim TmpEditLeave(6, 22) As String

    ''' <summary>
    ''' Only the English setting changes anything: labels are looked up by form name and index 1 to
    ''' 15 after LoadLabel; otherwise the texts set at design time stay.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 1)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 2)
            Button3.Text = LoginTime.Ck_Label(Me.Name, 3)
            Button4.Text = LoginTime.Ck_Label(Me.Name, 4)
            Button5.Text = LoginTime.Ck_Label(Me.Name, 5)
            Button6.Text = LoginTime.Ck_Label(Me.Name, 6)
            ' Grid columns 1 to 5 take label numbers 7 to 11; column 0 keeps its caption.
            gexLeave.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 7)
            gexLeave.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 8)
            gexLeave.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 9)
            gexLeave.Tables(0).Columns(4).Caption = LoginTime.Ck_Label(Me.Name, 10)
            gexLeave.Tables(0).Columns(5).Caption = LoginTime.Ck_Label(Me.Name, 11)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 12)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 13)
            Label4.Text = LoginTime.Ck_Label(Me.Name, 14)
            Label5.Text = LoginTime.Ck_Label(Me.Name, 15)
            ' Makes the leave-type drop-down show the English name column of the TAM_Leave table.
            gexLeave.DropDowns(0).DisplayMember = "Leave_NameE"
            TabPage1.Text = "Setting"
            Label6.Text = "Cumulative years"
            Label33.Text = "Path File (Leave Certificate) for web olny"
            CKSumOT_LeaveOT.Text = "Compansate (Leave) OT Working Hour X OT Rate"
            ckIncYearsummer.Text = "+1 (year summer employee page)"
            ' Load sets Label1 again after calling this method, so this text is replaced there.
            If Ck_TypeProgram_Telrovik_Hotel = 3 Then
                Label1.Text = "Leave Type Setup"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the block-date table and refills it with the current company's rows. On the first
    ''' call the table does not exist yet, so the Clear throws and is ignored. The query also stays
    ''' in the shared sqlStr, which GridEX1_KeyUp passes to the same fill.
    ''' </summary>
    Sub loadLeaveBlock()
        Try
            ds_Navigation.Tables("TAM_LeaveBlockDate").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT   * FROM  TAM_LeaveBlockDate Where CompanyID=" & LoginTime.ID_Company & "  "
        da_Dateblock.GetDataset(ds_Navigation, sqlStr, "TAM_LeaveBlockDate", False)
    End Sub
    ''' <summary>
    ''' Order matters: Ck_LeaveData creates missing level rows before CkloadData reads them,
    ''' loadDataSelect fills the drop-down before the grid is bound, and tmpData runs only after
    ''' every control holds its loaded value, so the snapshot matches what the user starts from.
    ''' </summary>
    Private Sub frmConfigLeaveTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------Language
        LoadConfig()
        LoadLang()
        FMain.Text = TMsg.ระบบเวลา & "[" & TMsg.การตั้งค่าระดับการลา & "]"
        ' Locks the tools panel while this form is open; frmConfigLeaveTime_Closed unlocks it.
        FRTool.GroupBox1.Enabled = False
        '-------

        Ck_LeaveData()

        '_____________________
        Year_SumHistory.Text = ""
        Try

            ' Reads the single setup row of the logged-in company; the fields below copy its
            ' columns into the controls.
            sqlStr = "SELECT  * FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
            da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
            If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
                ' These two reads have no Try of their own, so a DBNull here jumps to the outer
                ' Catch, which nulls both controls and skips every later read in this block,
                ' including the GroupBox2 check.
                ccbSumLeave1.Value = ds_Navigation.Tables("Navigation").Rows(0).Item("SumLeave1")
                ccbSumLeaveOther.Value = ds_Navigation.Tables("Navigation").Rows(0).Item("SumleaveOther")
                Year_SumHistory.Text = ds_Navigation.Tables("Navigation").Rows(0).Item("Year_SumHistory") & ""
                Try
                    ' Each optional column gets its own Try, so a null or missing value only
                    ' clears that control and loading goes on.
                    DateLeave1_M.Value = ds_Navigation.Tables("Navigation").Rows(0).Item("DateLeave1_M")
                Catch ex As Exception
                    DateLeave1_M.IsNullDate = True
                End Try
                Try
                    DateLeaveOther_M.Value = ds_Navigation.Tables("Navigation").Rows(0).Item("DateLeaveOther_M")
                Catch ex As Exception
                    DateLeaveOther_M.IsNullDate = True
                End Try
                Try
                    ckLORBETOR_Summer.Checked = ds_Navigation.Tables("Navigation").Rows(0).Item("ckLORBETOR_Summer")
                Catch ex As Exception
                    ckLORBETOR_Summer.Checked = False
                End Try
            End If

            ' These reads sit outside the row-count check; with no company row, Rows(0) throws and
            ' each Catch leaves its control null or unchecked.
            Try
                ShowStartLeave.Value = ds_Navigation.Tables("Navigation").Rows(0).Item("ShowStartLeave")
            Catch ex As Exception
                ShowStartLeave.IsNullDate = True
            End Try
            Try
                ShowStartLeaveM.Value = ds_Navigation.Tables("Navigation").Rows(0).Item("ShowStartLeaveM")
            Catch ex As Exception
                ShowStartLeaveM.IsNullDate = True
            End Try
            Try
                CKSumOT_LeaveOT.Checked = ds_Navigation.Tables("Navigation").Rows(0).Item("CKSumOT_LeaveOT")
            Catch ex As Exception
                CKSumOT_LeaveOT.Checked = False
            End Try

            Try
                ckIncYearsummer.Checked = ds_Navigation.Tables("Navigation").Rows(0).Item("ckIncYearsummer")
            Catch ex As Exception
                ckIncYearsummer.Checked = False
            End Try

            ' Hides the OT compensation group when leave-OT is off; the Telrovik and TypeProcess
            ' checks further down can show or hide it again, and the last one to run wins.
            If LoginTime.Type_LeaveOT = 0 Then
                GroupBox2.Visible = False
            End If


        Catch ex As Exception
            ' Reached on any failure of the first two reads or the dataset fill; both controls are
            ' left empty.
            ccbSumLeave1.IsNullDate = True
            ccbSumLeaveOther.IsNullDate = True
        End Try

        loadDataSelect() ' โหลดข้อมูลตารางที่ใช้ร่วมกัน
        CkloadData()
        SetDataBindings()
        settxtAllkeyPass()
        'Set toolbar
        SetToolsBar(tlbMenubar, _
                      False, True, False, False, _
                      False, False, False, False, _
                      False, False, False, False, _
                      True, "1563")
        '------------
        StatusBarPanel3.Text = TMsgMenu.หน้าจอการ & TMsgMenu.ตั้งระดับการลา
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        ' The settings group stays read-only until toolbar button 2 enters edit mode.
        GroupBox1.Enabled = False
        Label1.Text = TMsg.ระดับการลา & " 1."

        ' FT2 is hidden but its value is still snapshotted by tmpData and compared in CkEditData.
        FT1.Visible = False
        FT2.Visible = False
        ' Loads the blocked dates and binds them, so GridEX1 edits go straight into ds_Navigation.
        loadLeaveBlock()
        GridEX1.SetDataBinding(ds_Navigation, "TAM_LeaveBlockDate")
        ' The blocked-date tab exists only for TypeProcess 66.
        If LoginTime.TypeProcess <> 66 Then
            TabControl1.Controls.Remove(TabPage2)
        End If
        tmpData()
        ' For Telrovik type 2 the group is shown only for hotel type 1 or when the OT-hotel flag
        ' is 1, overriding the Type_LeaveOT check above.
        If Ck_TypeProgram_Telrovik = 2 Then
            GroupBox2.Visible = False
            If Ck_TypeProgram_Telrovik_Hotel = 1 Or LoginTime.Type_OpenOTHoTel = 1 Then
                GroupBox2.Visible = True
            End If
        End If
        ' The monthly date fields are shown only for TypeProcess 144; Data_SaveEdit still saves
        ' whatever they hold, or DBNull when empty.
        If LoginTime.TypeProcess <> 144 Then
            DateLeave1_M.Visible = False
            DateLeaveOther_M.Visible = False
            Label8.Visible = False
            Label9.Visible = False
            Label10.Visible = False
            Label11.Visible = False
            ShowStartLeaveM.Visible = False
        End If
        ' For hotel type 3 the level buttons are hidden, so only level 1, bound in CkloadData, can
        ' be edited.
        If Ck_TypeProgram_Telrovik_Hotel = 3 Then
            Label33.Visible = False
            txtPathFile.Visible = False
            ckIncYearsummer.Visible = False
            Button1.Visible = False
            Button2.Visible = False
            Button3.Visible = False
            Button4.Visible = False
            Button5.Visible = False
            Button6.Visible = False
            gexLeave.Tables(0).Columns("Column4").Visible = False
            gexLeave.Tables(0).Columns("Column5").Visible = False
            gexLeave.Tables(0).Columns("Column2").Width = 150
            gexLeave.Tables(0).Columns("Column6").Width = 100
            Label1.Text = "ตั้งสิทธิ์ การลา"
        End If
        ' Runs last in Load, so for TypeProcess 319 GroupBox2 stays hidden whatever the checks
        ' above decided.
        Select Case LoginTime.TypeProcess
            Case 319
                GroupBox2.Visible = False
            Case Else
        End Select
    End Sub


    ''' <summary>
    ''' Offers to save pending edits when in edit mode with key presses recorded; ckEdit is cleared
    ''' whether the answer is Yes or No.
    ''' </summary>
    Public Sub ckEditData_FormTextBox()
        If ckEdit = True And CkAED = "E" Then
            Dim result As DialogResult
            result = MessageBox.Show("", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.Yes Then
                Data_SaveEdit(tmpID)
            End If
            ckEdit = False
        End If
    End Sub
    Sub LoadNavigation()

    End Sub
    ''' <summary>
    ''' Reloads all six level tables and rebuilds the TmpEditLeave snapshot that CkEditData compares
    ''' against after a save.
    ''' </summary>
    Sub CkloadData()
        Dim Rw As DataRow

        ' Empties every level table first so that refilling does not duplicate rows.
        ds_DataLoad.Clear()
        Reset()
        ' Each level is read ordered by ID_Leave; CkEditData pairs rows by position, so both loops
        ' must see the same order.
        sqlStr = "SELECT * FROM TAM_ConfigLeave Where Leave_Level=1 and ID_Company= " & LoginTime.ID_Company & " order by ID_Leave "
        da_DataLoad1.GetDataset(ds_DataLoad, sqlStr, "Leave_Level1", False)
        sqlStr = "SELECT * FROM TAM_ConfigLeave Where Leave_Level=2 and ID_Company= " & LoginTime.ID_Company & " order by ID_Leave "
        da_DataLoad2.GetDataset(ds_DataLoad, sqlStr, "Leave_Level2", False)
        sqlStr = "SELECT * FROM TAM_ConfigLeave Where Leave_Level=3 and ID_Company= " & LoginTime.ID_Company & " order by ID_Leave "
        da_DataLoad3.GetDataset(ds_DataLoad, sqlStr, "Leave_Level3", False)
        sqlStr = "SELECT * FROM TAM_ConfigLeave Where Leave_Level=4 and ID_Company= " & LoginTime.ID_Company & " order by ID_Leave "
        da_DataLoad4.GetDataset(ds_DataLoad, sqlStr, "Leave_Level4", False)
        sqlStr = "SELECT * FROM TAM_ConfigLeave Where Leave_Level=5 and ID_Company= " & LoginTime.ID_Company & " order by ID_Leave "
        da_DataLoad5.GetDataset(ds_DataLoad, sqlStr, "Leave_Level5", False)
        sqlStr = "SELECT * FROM TAM_ConfigLeave Where Leave_Level=6 and ID_Company= " & LoginTime.ID_Company & " order by ID_Leave "
        da_DataLoad6.GetDataset(ds_DataLoad, sqlStr, "Leave_Level6", False)
        Dim a, b As Integer
        a = 1
        ' Builds one snapshot string per row. For example, a level-2 row with ID_Leave 3, LeaveD
        ' 10, LeaveH 4, LeaveM 30 and Ck_onlyLeave v becomes the Thai prefix followed by
        ' "3,10-4-30,v", stored at TmpEditLeave(2, position). A null column adds nothing, because
        ' of the & "".
        For a = 1 To 6
            b = 1
            For Each Rw In ds_DataLoad.Tables("Leave_Level" & a).Rows
                Me.TmpEditLeave(a, b) = "ลาตัวที่ " & Rw.Item("ID_Leave") & ""
                Me.TmpEditLeave(a, b) &= "," & Rw.Item("LeaveD") & ""
                Me.TmpEditLeave(a, b) &= "-" & Rw.Item("LeaveH") & ""
                Me.TmpEditLeave(a, b) &= "-" & Rw.Item("LeaveM") & ""
                Me.TmpEditLeave(a, b) &= "," & Rw.Item("Ck_onlyLeave") & ""
                b = b + 1
            Next
        Next
        ' The grid always starts on level 1; Load sets Label1 to match.
        gexLeave.SetDataBinding(ds_DataLoad, "Leave_Level1")

    End Sub

    Sub LoadData(ByVal ID As String)
    End Sub


    Function Data_Delete(ByVal id As String) As Boolean

    End Function

    Function Data_SaveAdd() As Boolean

    End Function


    ''' <summary>
    ''' Calls UpdateData first so the cell being edited is pushed into the bound table before the
    ''' adapters write. The six level tables are written through their own adapters outside the
    ''' transaction; only the company-row update below runs inside it. The id argument is not read.
    ''' </summary>
    Function Data_SaveEdit(ByVal id As String) As Boolean
        gexLeave.UpdateData()
        '_________________
        da_DataLoad1.Update(ds_DataLoad, "Leave_Level1")
        da_DataLoad2.Update(ds_DataLoad, "Leave_Level2")
        da_DataLoad3.Update(ds_DataLoad, "Leave_Level3")
        da_DataLoad4.Update(ds_DataLoad, "Leave_Level4")
        da_DataLoad5.Update(ds_DataLoad, "Leave_Level5")
        da_DataLoad6.Update(ds_DataLoad, "Leave_Level6")

        '_______________
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' The ? placeholders are positional, so the sqlParameter_Value calls below must follow the
        ' column order of the SET list: p1 is Sumleave1, up to p10 for ckLORBETOR_Summer.
        cmdsqlStr = " Update  TAM_SETUPCompany  set Sumleave1=?,SumleaveOther=? ,ShowStartLeave =? ,Year_SumHistory=? ,CKSumOT_LeaveOT=?  ,DateLeave1_M =? ,DateLeaveOther_M=? ,ShowStartLeaveM=?  ,ckIncYearsummer=? ,ckLORBETOR_Summer=? Where  ID_Company=" & LoginTime.ID_Company & ""
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.sqlParameter_Value("@p1", "D", ccbSumLeave1.Value)
        cExecute.sqlParameter_Value("@p2", "D", ccbSumLeaveOther.Value)
        cExecute.sqlParameter_Value("@p3", "D", ShowStartLeave.Value)
        cExecute.sqlParameter_Value("@p4", "NV", Year_SumHistory.Text)
        cExecute.sqlParameter_Value("@p5", "B", CKSumOT_LeaveOT.Checked)
        ' A date control left empty is saved as DBNull rather than its Value.
        If DateLeave1_M.IsNullDate = False Then
            cExecute.sqlParameter_Value("@p6", "D", DateLeave1_M.Value)
        Else
            cExecute.sqlParameter_Value("@p6", "D", DBNull.Value)
        End If
        If DateLeaveOther_M.IsNullDate = False Then
            cExecute.sqlParameter_Value("@p7", "D", DateLeaveOther_M.Value)
        Else
            cExecute.sqlParameter_Value("@p7", "D", DBNull.Value)
        End If
        If ShowStartLeaveM.IsNullDate = False Then
            cExecute.sqlParameter_Value("@p8", "D", ShowStartLeaveM.Value)
        Else
            cExecute.sqlParameter_Value("@p8", "D", DBNull.Value)
        End If
        ' The two checkboxes are stored as 1 or 0.
        If ckIncYearsummer.Checked = True Then
            cExecute.sqlParameter_Value("@p9", "B", 1)
        Else
            cExecute.sqlParameter_Value("@p9", "B", 0)
        End If
        If ckLORBETOR_Summer.Checked = True Then
            cExecute.sqlParameter_Value("@p10", "B", 1)
        Else
            cExecute.sqlParameter_Value("@p10", "B", 0)
        End If

        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        ' Logging runs only after the commit and compares against the snapshots taken at load or
        ' at the previous save.
        CkEditData()
    End Function
    ''' <summary>
    ''' Snapshots the five header values as strings; CkEditData compares against them and calls this
    ''' again to refresh them.
    ''' </summary>
    Sub tmpData()
        TmpEditData(0) = CStr(ccbSumLeave1.Value)
        TmpEditData(1) = CStr(ccbSumLeaveOther.Value)
        TmpEditData(2) = Year_SumHistory.Text
        TmpEditData(3) = CStr(ShowStartLeave.Value)
        TmpEditData(4) = CStr(FT2.Value)
    End Sub
    ''' <summary>
    ''' Writes one "Save Leave setup" log entry for each header value and each leave row that
    ''' differs from its snapshot, then updates the snapshots so the next save logs only newer
    ''' changes.
    ''' </summary>
    Sub CkEditData()
        Dim Rw As DataRow
        ' Each header field is checked on its own; the log text pairs a Thai label with the old
        ' and new value.
        If TmpEditData(0) <> ccbSumLeave1.Value Then
            Old_DaTA = "การลาพักร้อน=" & TmpEditData(0)
            New_DaTA = "การลาพักร้อน=" & CStr(ccbSumLeave1.Value)
            UpdateLogfile("Save Leave setup", Old_DaTA, New_DaTA, "")
        End If
        If TmpEditData(1) <> ccbSumLeaveOther.Value Then
            Old_DaTA = "การลาอื่น=" & TmpEditData(1)
            New_DaTA = "การลาอื่น=" & CStr(ccbSumLeaveOther.Value)
            UpdateLogfile("Save Leave setup", Old_DaTA, New_DaTA, "")
        End If
        If TmpEditData(2) <> Year_SumHistory.Text Then
            Old_DaTA = "ปีลาสะสม ค.ศ=" & TmpEditData(2)
            New_DaTA = "ปีลาสะสม ค.ศ=" & Year_SumHistory.Text
            UpdateLogfile("Save Leave setup", Old_DaTA, New_DaTA, "")
        End If
        If TmpEditData(3) <> ShowStartLeave.Value Then
            Old_DaTA = "กำหนดวันที่เริ่มแสดงใบลา=" & TmpEditData(3)
            New_DaTA = "กำหนดวันที่เริ่มแสดงใบลา=" & CStr(ShowStartLeave.Value)
            UpdateLogfile("Save Leave setup", Old_DaTA, New_DaTA, "")
        End If
        If TmpEditData(4) <> FT2.Value Then
            Old_DaTA = "วันตัดอายุลาพักร้อนที่โอนมาได้=" & TmpEditData(4)
            New_DaTA = "วันตัดอายุลาพักร้อนที่โอนมาได้=" & CStr(FT2.Value)
            UpdateLogfile("Save Leave setup", Old_DaTA, New_DaTA, "")
        End If
        ' Walks the level tables in the same order CkloadData used (tables are not reloaded after
        ' a save), so position b still matches the snapshot. For example, if row 1 of level 2
        ' changes LeaveD from 5 to 7, the log gets old "...,5-..." and new "...,7-..." tagged
        ' "Level 2", and TmpEditLeave(2, 1) takes the new text.
        Dim a, b As Integer
        a = 1
        For a = 1 To 6
            b = 1
            For Each Rw In ds_DataLoad.Tables("Leave_Level" & a).Rows
                New_DaTA = "ลาตัวที่ " & Rw.Item("ID_Leave") & ""
                New_DaTA &= "," & Rw.Item("LeaveD") & ""
                New_DaTA &= "-" & Rw.Item("LeaveH") & ""
                New_DaTA &= "-" & Rw.Item("LeaveM") & ""
                New_DaTA &= "," & Rw.Item("Ck_onlyLeave") & ""
                If TmpEditLeave(a, b) <> New_DaTA Then
                    Old_DaTA = TmpEditLeave(a, b)
                    UpdateLogfile("Save Leave setup", Old_DaTA, New_DaTA, "Level " & a)
                    TmpEditLeave(a, b) = New_DaTA
                End If
                b = b + 1
            Next
        Next
        ' Refreshes the header snapshot after the row comparisons.
        tmpData()
    End Sub

    ''' <summary>
    ''' Marks unsaved edits, but only while the form is in edit mode.
    ''' </summary>
    Private Sub txtAllkeyPass(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CkAED = "E" Then
            ckEdit = True
        End If
    End Sub
    Sub settxtAllkeyPass()

    End Sub

    Sub SetDataBindings()

    End Sub

    Sub ClearBinding()

    End Sub

    Sub ClearTextBox()

    End Sub

    ''' <summary>
    ''' Fills the leave-type list and makes it the source of the grid's first drop-down; this must
    ''' run before the grid is bound.
    ''' </summary>
    Sub loadDataSelect()
        ds_Table.Clear()
        Reset()
        LoadTableMaster.TAM_Leave(ds_Table, da_Table)
        gexLeave.DropDowns(0).DataSource = ds_Table.Tables("TAM_Leave")
    End Sub
    Sub ConVText_Show(ByVal dr As DataRow)

    End Sub
    ''' <summary>
    ''' Makes sure every level from 1 to 6 has a row for each ID_Leave from 2 to 20, which is 114
    ''' lookups per load. A missing pair is inserted with Ck_onlyLeave 0 in its own transaction; for
    ''' example, if level 3 lacks ID_Leave 7, the row (3, company, 7, 0) is added. ID_Leave 1 is not
    ''' created here.
    ''' </summary>
    Sub Ck_LeaveData()
        Dim ds_ckData As New DataSet
        Dim da_ckData As New Mydata(adoConn, "", "")
        Dim a, b As Integer
        For a = 1 To 6
            For b = 2 To 20
                Try
                    ' The lookup table is reused across iterations; on the first pass it does not
                    ' exist yet, so the error is ignored.
                    ds_ckData.Tables("ckData").Clear()
                Catch ex As Exception
                End Try

                sqlStr = "SELECT * FROM TAM_ConfigLeave Where Leave_Level=" & a & " and ID_Leave=" & b & " and ID_Company=" & Val(LoginTime.ID_Company)
                da_ckData.GetDataset(ds_ckData, sqlStr, "ckData", False)
                If ds_ckData.Tables("ckData").Rows.Count <= 0 Then
                    '----------------
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " INSERT INTO TAM_ConfigLeave(Leave_Level,ID_Company,ID_Leave,Ck_onlyLeave) VALUES(?,?,?,0)"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    ' One type code per placeholder, in the same order as the parameters added
                    ' below.
                    cExecute.sqlParameter("I;NM;NM")
                    cExecute.parameter("@p1", a)
                    cExecute.parameter("@p2", LoginTime.ID_Company)
                    cExecute.parameter("@p3", b)
                    cExecute.ExecuteNonQuery()
                    '----------
                    cExecute.Commit()
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Restores the main title and unlocks the tools panel that Load disabled.
    ''' </summary>
    Private Sub frmConfigLeaveTime_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FMain.Text = TMsg.ระบบเวลา
        '-------
        FRTool.GroupBox1.Enabled = True
    End Sub
    ''' <summary>
    ''' The button Tag selects the action; only 2 (edit), 4 (save), 5 (cancel) and 13 (close) do
    ''' anything here.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Dim i As Object = e.Button.Tag
        Select Case i
            Case 1

            Case 2
                SetToolsBar(tlbMenubar, _
                      False, False, False, True, _
                      True, False, False, False, _
                      False, False, False, False, _
                      True, "1563")
                ' Entering edit mode clears ckEdit, so only key presses made from now on count as
                ' pending edits.
                CkAED = "E"
                ckEdit = False
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
                GroupBox1.Enabled = True
            Case 3

            ' Saves only in edit mode, then writes the path file and confirms; the form stays in
            ' edit mode afterwards.
            Case 4
                If CkAED = "E" Then
                    Data_SaveEdit(tmpID)
                    SaveFile()
                    ckEdit = False
                    MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, _
                     TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ' Cancel leaves edit mode and locks the group, but reloads nothing, so values already
            ' typed remain in the controls and datasets.
            Case 5 'ยกเลิก
                SetToolsBar(tlbMenubar, _
                      False, True, False, False, _
                      False, False, False, False, _
                      False, False, False, False, _
                       True, "1563")
                CkAED = ""
                ckEdit = False
                ckAdd = False ' ใส่เพื่อเก็บการเพิ่มข้อมูล
                GroupBox1.Enabled = False
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case 6 'แรก


            Case 7 'ก่อน

            Case 8 'ต่อไป


            Case 9 'สุดท้าย

            Case 10 'ค้นหา

            Case 11

            Case 12

            Case 13
                Me.Close()

            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' UpdateData pushes the pending cell edit into the current level table before the grid is
    ''' rebound, so switching levels keeps it in ds_DataLoad until the next save.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        gexLeave.UpdateData()
        gexLeave.DataBindings.Clear()
        gexLeave.SetDataBinding(ds_DataLoad, "Leave_Level1")
        Label1.Text = TMsg.ระดับการลา & " 1."
    End Sub

    ''' <summary>
    ''' Same rebinding as Button1, for level 2; Buttons 3 to 6 repeat it for levels 3 to 6.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        gexLeave.UpdateData()
        gexLeave.DataBindings.Clear()
        gexLeave.SetDataBinding(ds_DataLoad, "Leave_Level2")
        Label1.Text = TMsg.ระดับการลา & " 2."
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        gexLeave.UpdateData()
        gexLeave.DataBindings.Clear()
        gexLeave.SetDataBinding(ds_DataLoad, "Leave_Level3")
        Label1.Text = TMsg.ระดับการลา & " 3."
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        gexLeave.UpdateData()
        gexLeave.DataBindings.Clear()
        gexLeave.SetDataBinding(ds_DataLoad, "Leave_Level4")
        Label1.Text = TMsg.ระดับการลา & " 4."
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        gexLeave.UpdateData()
        gexLeave.DataBindings.Clear()
        gexLeave.SetDataBinding(ds_DataLoad, "Leave_Level5")
        Label1.Text = TMsg.ระดับการลา & " 5."
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        gexLeave.UpdateData()
        gexLeave.DataBindings.Clear()
        gexLeave.SetDataBinding(ds_DataLoad, "Leave_Level6")
        Label1.Text = TMsg.ระดับการลา & " 6."
    End Sub

    ''' <summary>
    ''' Enter saves the blocked-date grid: it commits the edit, stamps the current row with the
    ''' company, writes through da_Dateblock and reloads.
    ''' </summary>
    Private Sub GridEX1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyUp
        If e.KeyCode = Keys.Enter Or e.KeyValue = Keys.Enter Then
            da_Dateblock.GetDataset(ds_Navigation, sqlStr, "TAM_LeaveBlockDate", False)
            Me.GridEX1.UpdateData()
            ' The current row comes from the form's BindingContext position; CompanyID must be
            ' set, or loadLeaveBlock's company filter would not return a newly added row.
            ds_Navigation.Tables("TAM_LeaveBlockDate").Rows(Me.BindingContext(ds_Navigation, "TAM_LeaveBlockDate").Position).Item("CompanyID") = LoginTime.ID_Company
            da_Dateblock.Update(ds_Navigation, "TAM_LeaveBlockDate")
            loadLeaveBlock()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the blocked date at the current grid position, matched by its date and the company.
    ''' Any failure rolls back (a failing rollback is ignored) and is shown to the user, and the
    ''' list is reloaded in both cases.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If ds_Navigation.Tables("TAM_LeaveBlockDate").Rows.Count > 0 Then
            If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.ข้อความ, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "Delete From TAM_LeaveBlockDate Where date=? and  CompanyID=? "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@P1", "DT", ds_Navigation.Tables("TAM_LeaveBlockDate").Rows(Me.BindingContext(ds_Navigation, "TAM_LeaveBlockDate").Position).Item("Date"))
                    cExecute.sqlParameter_Value("@P2", "NM", LoginTime.ID_Company)
                    '------------
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    Try
                        cExecute.Rollback()
                    Catch
                    End Try
                    MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                loadLeaveBlock()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Replaces ConfigLeave.txt under the TmpFileTime folder with a single line holding
    ''' txtPathFile. Only the delete is guarded; if the folder is missing, the FileStream call
    ''' throws to the caller, which happens after Data_SaveEdit has already saved.
    ''' </summary>
    Sub SaveFile()
        Dim Rw As DataRow
        Dim fs As IO.FileStream
        Dim w As IO.StreamWriter
        Try
            If IO.File.Exists(Application.StartupPath & "\TmpFileTime\ConfigLeave.txt") Then
                IO.File.Delete(Application.StartupPath & "\TmpFileTime\ConfigLeave.txt")
            End If
        Catch ex As Exception

        End Try
        fs = New IO.FileStream(Application.StartupPath & "\TmpFileTime\ConfigLeave.txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        w = New IO.StreamWriter(fs)
        w.WriteLine(txtPathFile.Text & "")
        w.Close()
        fs.Close()
    End Sub
    ''' <summary>
    ''' Reads the first line of ConfigLeave.txt into txtPathFile; a missing or unreadable file is
    ''' ignored and the text box keeps its current value.
    ''' </summary>
    Sub LoadConfig()
        Try
            Dim fs As IO.FileStream
            Dim r As IO.StreamReader
            fs = New IO.FileStream(Application.StartupPath & "\TmpFileTime\ConfigLeave.txt", System.IO.FileMode.Open, System.IO.FileAccess.Read)
            r = New IO.StreamReader(fs)
            txtPathFile.Text = r.ReadLine
            r.Close()
            fs.Close()
        Catch ex As Exception

        End Try

    End Sub
End Class
