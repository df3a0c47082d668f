' Loads and sets up the form's approved leave-form grid from SQL Server, and adjusts which tabs
' and controls show depending on login settings. frmWelnovioOTLeave_Load sets the date pickers to
' today, copies the group-level labels from M_Declared.LoginTime into checkbox texts and grid
' column captions, and then calls Load_DataSelect and LoadLang. It then hides or adds tabs
' according to case_, Ck_TypeProgram_Telrovik_Hotel and LoginTime.TypeProcess.
' Load_DataOptionCase1 turns the radio-button choice into a SQL filter and queries approved leave
' forms whose HR memo contains the date picked in ccb_S2. It then rewrites status and leave-type
' codes into display text and binds the shared ds_Table "Person" table to gexLeaveForm.
' LoadConfigPath and LoadImgStatus are helpers that the load handler and the loader call.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing.Printing
Imports Excel = Microsoft.Office.Interop.Excel
Imports Janus.Windows.Common
Imports Janus.Windows.GridEX
Imports Newtonsoft.Json
Partial Public Class frmWelnovioOTLeave
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The approval-status pictures of gexLeaveForm, one per status code; the original pictures are
    ''' not part of the sources, so each is a blank placeholder.
    ''' </summary>
    Sub LoadImgStatus()
        Dim il As New ImageList
        ' The image keys are the same ten Approve codes that Load_DataOptionCase1 matches when it
        ' sets each row's status text.
        For Each code As String In New String() {"1", "2", "3", "4", "5", "6", "A", "N", "R", "P"}
            il.Images.Add(code, New Bitmap(16, 16))
        Next
        ' A new ImageList is built and assigned on every call, so each reload replaces the one the
        ' grid held before.
        gexLeaveForm.ExternalImageList = il
    End Sub

    ''' <summary>
    ''' Builds one SQL statement from the filter controls, fills ds_Table's "Person" table,
    ''' post-processes each row, and binds the result to gexLeaveForm while showing progress in
    ''' XtraProgressBar1.
    ''' </summary>
    Sub Load_DataOptionCase1() 'ตัวแปรตัวแรก
        Dim strSQL_Grp As String
        Dim dr As DataRow
        Dim n As Double
        ' Only index 0 is read later, and it holds the fetched row count that the progress
        ' percentage divides by.
        Dim arrayNumber(2) As Long

        LoadImgStatus()
        ' With "all" selected the group filter adds nothing, so only the status and memo-date
        ' conditions limit the rows.
        If rdb_All.Checked = True Then strSQL_Grp = ""

        If rdb_Cm1.Checked = True Then 'ล๊อคตำแหน่ง
            'ใส่เครื่องหมายคอมม่าด้วยเดี๋ยวจะ error
            If mcc_SelectGroup.Value > 0 Then 'เลือกกลุ่ม 1-6
                ' The value 101 selects the position table; any other positive value n selects
                ' table PNM_Cmbn and column CmbnCode. For example, value 3 with equal start and
                ' end gives " and (PNM_Cmb3.Cmb3Code = '...')".
                If mcc_SelectGroup.Value = 101 Then
                    ' The two ends are compared by their displayed Text, and a match produces an
                    ' equality test instead of a BETWEEN range.
                    If Me.mccS_Cm1.Text = Me.mccE_Cm1.Text Then
                        strSQL_Grp = " and (PNM_Position.PositionCode  =  '" & Replace(mccS_Cm1.Value & "", "'", "''") & "" & "'   ) "
                    Else
                        strSQL_Grp = " and (PNM_Position.PositionCode   between '" & Replace(mccS_Cm1.Value & "", "'", "''") & "" & "' and '" & Replace(mccE_Cm1.Value & "", "'", "''") & "" & "') "
                    End If
                Else
                    If Me.mccS_Cm1.Text = Me.mccE_Cm1.Text Then
                        strSQL_Grp = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & Replace(mccS_Cm1.Value & "", "'", "''") & "" & "'   ) "
                    Else
                        strSQL_Grp = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & Replace(mccS_Cm1.Value & "", "'", "''") & "" & "' and '" & Replace(mccE_Cm1.Value & "", "'", "''") & "" & "') "
                    End If
                End If

            End If
        End If


        If rdb_IDEmp.Checked = True Then
            If txtEmp.Text <> "" Then
                Dim strNewQuery As String = ""
                Dim arr() As String
                ' The comma list is split without trimming, so "E01, E02" yields 'E01',' E02' and
                ' the second code keeps its leading space. Each quote is doubled before the code
                ' is wrapped in quotes.
                arr = txtEmp.Text.Split(",")
                For i As Integer = 0 To arr.Length - 1
                    If strNewQuery = "" Then
                        strNewQuery = "'" + arr(i).Replace("'", "''") + "'"
                    Else
                        strNewQuery = strNewQuery + ",'" + arr(i).Replace("'", "''") + "'"
                    End If

                Next
                strSQL_Grp = " and (PNT_Person.PersonCode in (" + strNewQuery + "))"
            Else
                ' A blank end code means a single employee, so the start code is matched exactly.
                ' Otherwise the start and end codes form an inclusive range.
                If Trim(mccE_Emp.Text & "") <> "" Then
                    strSQL_Grp = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
                Else
                    strSQL_Grp = " and (PNT_Person.PersonCode = '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "')  "
                End If
            End If
        End If

        Dim arrayName(2) As String '------------ชื่อกลุ่ม
        arrayName(1) = " ,PNM_Cmb3.Cmb3Code + ' ' + PNM_Cmb3.Cmb3NameT as Cm3" _
                & " ,PNM_Cmb4.Cmb4Code + ' ' + PNM_Cmb4.Cmb4NameT as Cm4" _
                & " ,PNM_Cmb5.Cmb5Code + ' ' + PNM_Cmb5.Cmb5NameT as Cm5" _
                & " ,PNM_Cmb6.Cmb6Code + ' ' + PNM_Cmb6.Cmb6NameT as Cm6 "
        arrayName(2) = " ,PNM_Cmb3.Cmb3Code + ' ' + PNM_Cmb3.Cmb3NameE as Cm3" _
                & " ,PNM_Cmb4.Cmb4Code + ' ' + PNM_Cmb4.Cmb4NameE as Cm4" _
                & " ,PNM_Cmb5.Cmb5Code + ' ' + PNM_Cmb5.Cmb5NameE as Cm5" _
                & " ,PNM_Cmb6.Cmb6Code + ' ' + PNM_Cmb6.Cmb6NameE as Cm6 "

        arrayNumber(0) = 0
        arrayNumber(1) = 0
        arrayNumber(2) = 0
        XtraProgressBar1.BarValue = 0

        ' On the first call this creates the "Person" table with ckHRApprove typed as Boolean
        ' before any query fills it, while the query itself only supplies 0. On later calls adding
        ' the table again throws because it already exists, and the empty Catch swallows that.
        Try
            Dim dt As New DataTable : dt.TableName = "Person"
            dt.Columns.Add(New DataColumn("ckHRApprove", GetType(Boolean)))
            ds_Table.Tables.Add(dt)
        Catch ex As Exception

        End Try

        Try
            ' Clearing removes the rows from the previous load so that the fill below does not add
            ' to them; any error here is ignored.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try

        ' sqlStr first holds only the trailing conditions (not deleted, Approve = 'A', and the HR
        ' memo containing the date) and is then rebuilt as the full statement with this tail
        ' appended.
        sqlStr = " and TAP_LeaveForm.StatusDel=0 and (TAP_LeaveForm.Approve = 'A' )" _
                + " and  (TAP_LeaveForm.Meno_AppHR1  Like '%" & ConvertDate(ccb_S2.Value) & "%') "
        If Lang = "T" Then
            ' The Thai branch selects the *T name columns and the other branch selects the *E
            ' columns. LoginTime.sqlForm must end with the FROM source that the INNER JOINs
            ' extend, and L_Wh supplies the WHERE that the " and ..." fragments follow.
            sqlStr = "Select  0 as ckHRApprove , '' as TypeL, ' ' as UserAPP " & arrayName(1) _
                             & " ,  PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameT as Cm2 " _
                            & ", PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameT as Cm1 " _
                            & ",TAP_LeaveForm.*, TAM_Leave.Leave_NameT as Leave_Name " _
                              & ",   PNT_Person.PersonCode  , PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName" _
                            & ",PNT_Person.PersonID " & M_Declared.LoginTime.sqlForm _
                            & " INNER JOIN  TAP_LeaveForm ON  PNT_Person.PersonID = TAP_LeaveForm.PersonID" _
                            & " INNER JOIN  TAM_Leave ON  TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave  " + M_Declared.LoginTime.L_Wh + " " _
                            & strSQL_Grp + sqlStr
        Else
            sqlStr = "Select  0 as ckHRApprove , '' as TypeL, ' ' as UserAPP " & arrayName(2) _
                           & " ,  PNM_Cmb2.Cmb2Code + ' '+ PNM_Cmb2.Cmb2NameE as Cm2 " _
                            & ", PNM_Cmb1.Cmb1Code + ' '+ PNM_Cmb1.Cmb1NameE as Cm1 " _
                            & ",TAP_LeaveForm.*, TAM_Leave.Leave_NameE  as Leave_Name  " _
                              & ",   PNT_Person.PersonCode  , PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NName" _
                            & ",PNT_Person.PersonID " & M_Declared.LoginTime.sqlForm _
                            & " INNER JOIN  TAP_LeaveForm ON  PNT_Person.PersonID = TAP_LeaveForm.PersonID" _
                            & " INNER JOIN  TAM_Leave ON  TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave  " + M_Declared.LoginTime.L_Wh + " " _
                            & strSQL_Grp + sqlStr
        End If
        sqlStr = sqlStr + " order by  PNT_Person.PersonCode  "

        ' The row count is taken right after the fill and is used as the denominator for the
        ' progress bar.
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        arrayNumber(0) = ds_Table.Tables("Person").Rows.Count

        xgp1.Visible = True
        xgp2.Visible = True
        n = 1
        XtraProgressBar1.TextBegin = "เตรียมข้อมูลใบลา   "
        For Each dr In ds_Table.Tables("Person").Rows
            ' Val returns 0 for the letter codes A, N, R and P, so only numeric codes 1 to 6 look
            ' up the approver for that level of the leave form.
            If Val(dr.Item("Approve") & "") > 0 Then
                dr.Item("UserAPP") = TAP_LeaveFormByIdLeave(CStr(dr.Item("ID_LeaveForm")), CInt(Val(dr.Item("Approve") & "")))
            End If

            '======ใส่สถานะเอกสาร
            Select Case dr.Item("Approve") & ""
                ' Each known code is replaced by its display constant, and codes not listed here
                ' keep their raw value.
                Case "1" : dr.Item("Approve") = รอคนอนุมัติคนที่1
                Case "2" : dr.Item("Approve") = รอคนอนุมัติคนที่2
                Case "3" : dr.Item("Approve") = รอคนอนุมัติคนที่3
                Case "4" : dr.Item("Approve") = รอคนอนุมัติคนที่4
                Case "5" : dr.Item("Approve") = รอคนอนุมัติคนที่5
                Case "6" : dr.Item("Approve") = รอคนอนุมัติคนที่6
                Case "A" : dr.Item("Approve") = อนุมัติแล้ว
                Case "N" : dr.Item("Approve") = ไม่อนุมัติ
                Case "R" : dr.Item("Approve") = รอหัวหน้าอนุมัติ
                Case "P" : dr.Item("Approve") = รอบุคคลอนุมัติ
            End Select

            If Lang = "T" Then
                ' A Leave_type outside 1 to 4 leaves TypeL as the empty string that the query
                ' selected.
                If Val(dr.Item("Leave_type") & "") = 1 Then dr.Item("TypeL") = "ลาเต็มวัน"
                If Val(dr.Item("Leave_type") & "") = 2 Then dr.Item("TypeL") = "ลาช่วงเวลา"
                If Val(dr.Item("Leave_type") & "") = 3 Then dr.Item("TypeL") = "ลาครึ่งวันแรก"
                If Val(dr.Item("Leave_type") & "") = 4 Then dr.Item("TypeL") = "ลาครึ่่งวันหลัง"
            Else
                If Val(dr.Item("Leave_type") & "") = 1 Then dr.Item("TypeL") = "Full-day leave"
                If Val(dr.Item("Leave_type") & "") = 2 Then dr.Item("TypeL") = "Part-time leave"
                If Val(dr.Item("Leave_type") & "") = 3 Then dr.Item("TypeL") = "First-half day leave"
                If Val(dr.Item("Leave_type") & "") = 4 Then dr.Item("TypeL") = "Second-half day leave"
            End If

            ' The bar is updated every 50 rows. For example, with 200 rows it becomes 25 at n = 50
            ' and 100 at n = 200. With zero rows the loop body never runs, so no division by zero
            ' happens.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If n Mod 50 = 0 Then XtraProgressBar1.BarValue = CInt((n / arrayNumber(0)) * 100)
            Else
                XtraProgressBar1.BarValue = 100
            End If
            ' DoEvents lets the form repaint the progress bar while the loop runs on the UI
            ' thread.
            n += 1 : Application.DoEvents()
        Next
        ' Binding happens only after every row has been rewritten, so the grid shows the final
        ' display texts.
        gexLeaveForm.SetDataBinding(ds_Table, "Person")
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub



    Private Sub frmWelnovioOTLeave_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both date pickers start at the current date and time; ccb_S2 is the date that
        ' Load_DataOptionCase1 searches for in the HR memo.
        ccb_S1.Value = Now

        ccb_S2.Value = Now '-----แต่ละ CASE ต่างกัน ห้ามเอามา Merge กัน


        ' The six group-level labels come from the login settings, so checkbox texts and every
        ' grid's CM1 to CM6 captions follow the names set up for the organisation.
        CM1.Text = M_Declared.LoginTime.L_Cmb1
        CM2.Text = M_Declared.LoginTime.L_Cmb2
        CM3.Text = M_Declared.LoginTime.L_Cmb3
        CM4.Text = M_Declared.LoginTime.L_Cmb4
        CM5.Text = M_Declared.LoginTime.L_Cmb5
        CM6.Text = M_Declared.LoginTime.L_Cmb6


        GridEX4.Tables(0).Columns("CM1").Caption = M_Declared.LoginTime.L_Cmb1
        GridEX4.Tables(0).Columns("CM2").Caption = M_Declared.LoginTime.L_Cmb2

        gexLeaveForm.Tables(0).Columns("CM1").Caption = M_Declared.LoginTime.L_Cmb1
        gexLeaveForm.Tables(0).Columns("CM2").Caption = M_Declared.LoginTime.L_Cmb2
        gexLeaveForm.Tables(0).Columns("CM3").Caption = M_Declared.LoginTime.L_Cmb3
        gexLeaveForm.Tables(0).Columns("CM4").Caption = M_Declared.LoginTime.L_Cmb4
        gexLeaveForm.Tables(0).Columns("CM5").Caption = M_Declared.LoginTime.L_Cmb5
        gexLeaveForm.Tables(0).Columns("CM6").Caption = M_Declared.LoginTime.L_Cmb6

        GridEX1.Tables(0).Columns("CM1").Caption = M_Declared.LoginTime.L_Cmb1
        GridEX1.Tables(0).Columns("CM2").Caption = M_Declared.LoginTime.L_Cmb2
        GridEX1.Tables(0).Columns("CM3").Caption = M_Declared.LoginTime.L_Cmb3
        GridEX1.Tables(0).Columns("CM4").Caption = M_Declared.LoginTime.L_Cmb4
        GridEX1.Tables(0).Columns("CM5").Caption = M_Declared.LoginTime.L_Cmb5
        GridEX1.Tables(0).Columns("CM6").Caption = M_Declared.LoginTime.L_Cmb6

        GridEX2.Tables(0).Columns("CM1").Caption = M_Declared.LoginTime.L_Cmb1
        GridEX2.Tables(0).Columns("CM2").Caption = M_Declared.LoginTime.L_Cmb2
        GridEX2.Tables(0).Columns("CM3").Caption = M_Declared.LoginTime.L_Cmb3
        GridEX2.Tables(0).Columns("CM4").Caption = M_Declared.LoginTime.L_Cmb4
        GridEX2.Tables(0).Columns("CM5").Caption = M_Declared.LoginTime.L_Cmb5
        GridEX2.Tables(0).Columns("CM6").Caption = M_Declared.LoginTime.L_Cmb6


        GridEX3.Tables(0).Columns("CM1").Caption = M_Declared.LoginTime.L_Cmb1
        GridEX3.Tables(0).Columns("CM2").Caption = M_Declared.LoginTime.L_Cmb2
        GridEX3.Tables(0).Columns("CM3").Caption = M_Declared.LoginTime.L_Cmb3
        GridEX3.Tables(0).Columns("CM4").Caption = M_Declared.LoginTime.L_Cmb4
        GridEX3.Tables(0).Columns("CM5").Caption = M_Declared.LoginTime.L_Cmb5
        GridEX3.Tables(0).Columns("CM6").Caption = M_Declared.LoginTime.L_Cmb6

        gexHolidayYear.Tables(0).Columns("CM1").Caption = M_Declared.LoginTime.L_Cmb1
        gexHolidayYear.Tables(0).Columns("CM2").Caption = M_Declared.LoginTime.L_Cmb2

        gexChangeHoliday.Tables(0).Columns("CM1").Caption = M_Declared.LoginTime.L_Cmb1
        gexChangeHoliday.Tables(0).Columns("CM2").Caption = M_Declared.LoginTime.L_Cmb2


        gexTAP_ObmevikShift_Approve.Tables(0).Columns("CM1").Caption = M_Declared.LoginTime.L_Cmb1
        gexTAP_ObmevikShift_Approve.Tables(0).Columns("CM2").Caption = M_Declared.LoginTime.L_Cmb2

        ckcomboEmp = False

        Load_DataSelect() '--------------เรียกข้อมูล
        AddConditionalFormatting() '------------เรียก loadสีskin
        LoadLang()
        ' The handlers are attached only after the data and language are loaded, so they run only
        ' for checkbox changes made from this point on.
        AddHandler CM6.CheckedChanged, AddressOf CM6_CheckedChanged '===ตั้งvisibleติดกัน
        AddHandler CM5.CheckedChanged, AddressOf CM5_CheckedChanged
        AddHandler CM4.CheckedChanged, AddressOf CM4_CheckedChanged
        AddHandler CM3.CheckedChanged, AddressOf CM3_CheckedChanged
        AddHandler CM2.CheckedChanged, AddressOf CM2_CheckedChanged
        AddHandler CM1.CheckedChanged, AddressOf CM1_CheckedChanged


        ' In case 1 the form shrinks to the leave-form tab with only the second date. Label4 is
        ' retitled to approval date, and Column12 is rebound to Meno_AppHR1, the same field the
        ' query searches.
        If case_ = 1 Then
            GroupBox2.Visible = False
            Button4.Visible = False
            CM1.Visible = False
            CM2.Visible = False
            CM3.Visible = False
            ccb_S1.Visible = False

            Label4.Left = Label4.Left - 50
            Label4.AutoSize = True
            Label4.Text = "วันที่อนุมัติ"
            CM4.Visible = False
            CM5.Visible = False
            CM6.Visible = False
            TabControl1.Controls.Remove(TabPage2)
            TabControl1.Controls.Remove(TabPage3)
            TabControl1.Controls.Remove(TabPage4)
            TabControl1.Controls.Remove(TabPage5)
            TabControl1.Controls.Remove(TabPage6)
            TabControl1.Controls.Remove(TabPage7)

            gexLeaveForm.Tables(0).Columns("ckHRApprove").Visible = False
            gexLeaveForm.Tables(0).Columns("Column12").DataMember = "Meno_AppHR1"

        End If
        ' TabPage10 is always removed here and is only added back in the TypeProcess 224 branch
        ' below.
        TabControl1.Controls.Remove(TabPage10)
        ' Removing a tab that case 1 already removed does nothing, because
        ' ControlCollection.Remove ignores controls that are not in the collection.
        If Module_Telrovik.Ck_TypeProgram_Telrovik_Hotel = 3 Then
            CheckBox5.Visible = False
            CheckBox6.Visible = False
            CheckBox7.Visible = False
            CheckBox4.Visible = False
            CheckBox2.Visible = False
            CheckBox3.Visible = False
            CheckBox1.Enabled = False
            CheckBox1.Checked = True
            TabControl1.Controls.Remove(TabPage2)
            TabControl1.Controls.Remove(TabPage3)
            TabControl1.Controls.Remove(TabPage4)
            TabControl1.Controls.Remove(TabPage5)
            TabControl1.Controls.Remove(TabPage6)
            TabControl1.Controls.Remove(TabPage7)
            ' CheckBox3 moves up into the slot of the now-hidden CheckBox5.
            CheckBox3.Top = CheckBox5.Top


            gexLeaveForm.Tables(0).Columns("Column4").Visible = False
            gexLeaveForm.Tables(0).Columns("Column5").Visible = False
            gexLeaveForm.Tables(0).Columns("Column6").Visible = False
            gexLeaveForm.Tables(0).Columns("Column7").Visible = False
        End If
        '''''----------- แสดงสายการบิน-----------
        TabControl1.Controls.Remove(TabPage8)
        ' Tabs 8 and 9 and their checkboxes start hidden and are restored only by the matching
        ' TypeProcess branch below.
        CheckBox8.Visible = False

        TabControl1.Controls.Remove(TabPage9)
        CheckBox9.Visible = False
        CheckBox9.Checked = False

        Select Case M_Declared.LoginTime.TypeProcess
            Case 51
                CheckBox8.Visible = True ''สายการบิน
                TabControl1.Controls.Add(TabPage8) '===สายการบิน
            ' This branch and case 64 both show tab 9 and bind GridEX5's first dropdown to
            ' TAM_ZalviTorName. Case 64 also hides Code_, moves CheckBox9 and renames it from
            ' Name_Special2.
            Case EmName_VB.P313_ALDELIA
                CheckBox9.Visible = True
                CheckBox9.Checked = True
                TabControl1.Controls.Add(TabPage9)

                GridEX5.Tables(0).Columns("CM1").Caption = M_Declared.LoginTime.L_Cmb1
                GridEX5.Tables(0).Columns("CM2").Caption = M_Declared.LoginTime.L_Cmb2
                GridEX5.Tables(0).Columns("CM3").Caption = M_Declared.LoginTime.L_Cmb3
                GridEX5.Tables(0).Columns("CM4").Caption = M_Declared.LoginTime.L_Cmb4
                GridEX5.Tables(0).Columns("CM5").Caption = M_Declared.LoginTime.L_Cmb5
                GridEX5.Tables(0).Columns("CM6").Caption = M_Declared.LoginTime.L_Cmb6

                Try
                    ' On first use the table does not exist yet, and the error from Clear is
                    ' swallowed. On later calls the old rows are cleared so the refill does not
                    ' duplicate them.
                    ds_Table.Tables("TAM_ZalviTorName").Clear()
                Catch ex As Exception
                End Try

                sqlStr = " SELECT * From TAM_ZalviTorName    "
                da_Table.GetDataset(ds_Table, sqlStr, "TAM_ZalviTorName", False)
                CType(GridEX5.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "TAM_ZalviTorName")
            Case 64
                CheckBox9.Visible = True
                CheckBox9.Checked = True
                TabControl1.Controls.Add(TabPage9)
                GridEX5.Tables(0).Columns("CM1").Caption = M_Declared.LoginTime.L_Cmb1
                GridEX5.Tables(0).Columns("CM2").Caption = M_Declared.LoginTime.L_Cmb2
                GridEX5.Tables(0).Columns("CM3").Caption = M_Declared.LoginTime.L_Cmb3
                GridEX5.Tables(0).Columns("CM4").Caption = M_Declared.LoginTime.L_Cmb4
                GridEX5.Tables(0).Columns("CM5").Caption = M_Declared.LoginTime.L_Cmb5
                GridEX5.Tables(0).Columns("CM6").Caption = M_Declared.LoginTime.L_Cmb6
                GridEX5.Tables(0).Columns("Code_").Visible = False

                CheckBox9.Left = CheckBox8.Left
                TabPage9.Text = M_Declared.LoginTime.Name_Special2
                CheckBox9.Text = M_Declared.LoginTime.Name_Special2
                Try
                    ds_Table.Tables("TAM_ZalviTorName").Clear()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT * From TAM_ZalviTorName    "
                da_Table.GetDataset(ds_Table, sqlStr, "TAM_ZalviTorName", False)
                CType(GridEX5.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "TAM_ZalviTorName")
            ' This branch repurposes CheckBox8 with a new caption, adds TabPage10, binds GridEX6's
            ' dropdown to the Type_Incom table, and then reads the configured path.
            Case 224
                CheckBox8.Visible = True
                CheckBox8.Checked = True
                CheckBox8.Text = "เบิกค่าเบี้ยเลี้ยงเเละค่าที่พัก"

                TabControl1.Controls.Add(TabPage10)
                GridEX6.Tables(0).Columns("CM1").Caption = M_Declared.LoginTime.L_Cmb1
                GridEX6.Tables(0).Columns("CM2").Caption = M_Declared.LoginTime.L_Cmb2
                GridEX6.Tables(0).Columns("CM3").Caption = M_Declared.LoginTime.L_Cmb3
                GridEX6.Tables(0).Columns("CM4").Caption = M_Declared.LoginTime.L_Cmb4
                GridEX6.Tables(0).Columns("CM5").Caption = M_Declared.LoginTime.L_Cmb5
                GridEX6.Tables(0).Columns("CM6").Caption = M_Declared.LoginTime.L_Cmb6

                LoadTableMaster.Type_Incom(ds_Table)
                CType(GridEX6.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "Type_Incom")
                LoadConfigPath()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Reads the first line of ConfigGarvoRiaincom.txt into Path_incom. If the file is missing or
    ''' cannot be read, the error is shown and Path_incom is left unchanged. If the file is empty,
    ''' ReadLine returns Nothing.
    ''' </summary>
    Sub LoadConfigPath()
        Try
            ' The file is expected in a TmpFileTime folder under the application's startup folder.
            Dim fs As New FileStream(Application.StartupPath & "\TmpFileTime\ConfigGarvoRiaincom.txt", _
                            FileMode.Open, FileAccess.Read)
            Dim sr As New StreamReader(fs)


            Path_incom = sr.ReadLine()
            sr.Close()
            fs.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Class
