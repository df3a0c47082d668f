' Partial form that shows a person's processed time-attendance days, a grouped tree of people, and
' summary totals. Selecting a person (click, search box, navigation buttons or search dialog) goes
' through CkloadData, and LoadData_Detail then pushes the current tmpID to each companion form
' that is open. CkLoadCost attaches per-day machine detail rows beneath the DataLoad rows of
' gexTime. Load_TotalTime_60 turns the loaded DataLoad minutes into a text summary. The toolbar
' drives edit mode through CkAED: the add button sets it to "E" and the save button saves only in
' that state.
Partial Public Class frmAfterProcessDay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mode flag shared by the toolbar handler: button 2 sets it to "E" and button 4 calls Save
    ''' only while it holds "E".
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit As Boolean

    ''' <summary>
    ''' Companion forms created with this form; LoadData_Detail refreshes each one that reports
    ''' CkShow, so they follow whichever person is current here.
    ''' </summary>
    Dim frHD As New frmholidaybyEmp
    Dim fR_frmOTbyUser As New frmOTbyUser

    Dim frmM As New frm_Mission1
    Dim frmM1 As New TranferShift
    Dim frmM2 As New frm_Mission2
    ''' <summary>
    ''' Declared without New, unlike the forms above; LoadData_Detail reaches it only for the
    ''' P102_Velranex process type and inside a Try.
    ''' </summary>
    Dim frm_CkJobWork As frmCkJobWork
    Private frm_PayrollSys As frmPayroll_process

    ''' <summary>
    ''' Key of the gexTree column used by SetGroup, set by the MenuItem2 to MenuItem8 handlers just
    ''' before they call SetGroup.
    ''' </summary>
    Dim GroupBy As String
    Dim Ck_codeMenu As String

    Friend WithEvents tlbMenubar As Tiger.ToolBar

    ''' <summary>
    ''' Builds a one-line summary from the DataLoad rows already loaded, so call it after they are
    ''' filled. C_DayInc_D and OTH2 are summed as minutes. The required hours come from TotalH in
    ''' the TAP_TimSheet_LogWork row for the start date's year and month with P_=1.
    ''' </summary>
    Public Function Load_TotalTime_60(ByVal ID As Double) As String
        Dim SumH As Double = 0
        Dim SumTime As Double = 0
        Dim dr As DataRow
        Dim Text1 As String
        ' Rows left from an earlier person are cleared first, so Rows(0) below belongs to this
        ' query; the empty Catch covers the first call, when the table does not exist yet.
        Try
            ds_Table.Tables("TAP_TimSheet_LogWorkOT").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "   Select  PNM_EmpType.EmpTypeCode , TAP_TimSheet_LogWork.TotalH " & _
"   From PNT_Person LEFT OUTER JOIN  TAP_TimSheet_LogWorkOT  ON PNT_Person.PersonID = TAP_TimSheet_LogWorkOT.PersonID  " & _
" LEFT OUTER JOIN  TAP_TimSheet_LogWork  ON PNT_Person.PersonID = TAP_TimSheet_LogWork.PersonID     " & _
" and  (  TAP_TimSheet_LogWork.Y_=" & Me.ccbStart.Value.Year & " and TAP_TimSheet_LogWork.M_=" & ccbStart.Value.Month & " and TAP_TimSheet_LogWork.P_=1  )  " & _
" INNER JOIN PNM_EmpType ON  PNT_Person.EmpTypeID =  PNM_EmpType.EmpTypeID " & _
" Where PNT_Person.PersonID = " & ID
        ' The outer joins return a row for the person even with no log entry, and then TotalH is
        ' null. Val of the empty string makes SumH 0 in that case.
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimSheet_LogWorkOT", False)
        If ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows.Count > 0 Then
            SumH = Val(ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows(0)("TotalH") & "")
        End If
        Dim CK_OT As Double = 0
        For Each dr In ds_DataLoad.Tables("DataLoad").Rows
            SumTime = SumTime + Val(dr("C_DayInc_D") & "")
            CK_OT += Val(dr("OTH2") & "")
        Next
        Dim Text3 As String = ""
        ' Employee type code "07" gets only the total worked time. All other types also get the
        ' comparison with the required hours and the OT total.
        If (ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows(0)("EmpTypeCode") & "") = "07" Then
            ' Converts minutes to hh:mm, e.g. 500 minutes gives 500 \ 60 = 8 and 500 Mod 60 = 20,
            ' so "08:20".
            Text3 = Format((SumTime \ 60), "00") & ":" & Format((SumTime Mod 60), "00")
            Text1 = " PART TIME ชั่วโมงการทำงานรวม  = " & Text3
        Else
            Text3 = Format((SumTime \ 60), "00") & ":" & Format((SumTime Mod 60), "00")
            Text1 = "ชั่วโมงการทำงานปกติที่กำหนด = " & SumH & "   ชั่วโมงการทำงานรวม = " & Text3

            Text3 = ""

            ' TotalH is read as hours.minutes, not as decimal hours. For example, 8.3 formats as
            ' "8.30", which gives 8 hours and 30 minutes, so SumH becomes 510 minutes; 7.5 becomes
            ' "7.50", which gives 7*60+50 = 470.
            Dim hmParts As String() = SumH.ToString("0.00").Split(".")
            Dim hours As Integer = hmParts(0)
            Dim minutes As Integer = hmParts(1)
            SumH = hours * 60 + minutes
            ' Only one of the two branches is shown. With 540 worked and 510 required, the excess
            ' is 30, shown as "00:30" and labelled as hours over the requirement. With 480 worked,
            ' the shortfall of 30 is labelled as hours missing.
            If SumTime >= SumH Then
                SumTime = SumTime - SumH
                Text3 = Format((SumTime \ 60), "00") & ":" & Format((SumTime Mod 60), "00")
                Text1 = Text1 & "   ชั่วโมงทำงานเกินกว่าที่กำหนด = " & Text3
            Else
                SumTime = SumH - SumTime
                Text3 = Format((SumTime \ 60), "00") & ":" & Format((SumTime Mod 60), "00")
                Text1 = Text1 & "   ชั่วโมงทำงานขาด = " & Text3
            End If
            ' OTH2 minutes are added under the "OT 1.5" label only when their sum is positive.
            If CK_OT > 0 Then
                Text3 = Format((CK_OT \ 60), "00") & ":" & Format((CK_OT Mod 60), "00")
                Text1 = Text1 & "   OT 1.5 = " & Text3
            End If
        End If
        Return Text1
    End Function

    ''' <summary>
    ''' Does anything only for the P118_J8, P241_Jobbyproject and P244_TELTEZO process types. For
    ''' these it reloads TAP_TimeMachine with the person's TAP_WorkPigeon rows and nests them under
    ''' the DataLoad days in gexTime.
    ''' </summary>
    Public Sub CkLoadCost(ByVal ID As Double)
        If LoginTime.TypeProcess = EmName_VB.P118_J8 Or LoginTime.TypeProcess = EmName_VB.P241_Jobbyproject Or LoginTime.TypeProcess = EmName_VB.P244_TELTEZO Then
            Try
                ds_DataLoad.Tables("TAP_TimeMachine").Clear()
            Catch ex As Exception
            End Try
            Try
                ' The old relation has to go before the table is refilled and the relation is
                ' added again under the same name; adding a second relation named TAP_TimeMachine1
                ' would throw.
                ds_DataLoad.Relations.Remove("TAP_TimeMachine1")
            Catch ex As Exception
            End Try

            ' Shared column list, with the SQL CTime function applied to the hour columns. The
            ' SELECT and WHERE parts are added below depending on the case.
            sqlStr = "PersonID, work_Date, TAM_GroupProduct1ID, TAM_GroupProduct2ID, Work_TimeE, Work_TimeS, Work_TimeTotal,dbo.CTime(WorkH) AS WorkH, dbo.CTime(OT1H) AS OT1H, dbo.CTime(OT2H) AS OT2H, dbo.CTime(OT3H) AS OT3H, dbo.CTime(OT4H) AS OT4H, dbo.CTime(OT5H) AS OT5H  " & _
                ",dbo.CTime(LeaveI) AS LeaveI, dbo.CTime(LeaveD) AS LeaveD, dbo.CTime(Absent) AS Absent, dbo.CTime(Late) AS Late, dbo.CTime(Beforce) AS Beforce  " & _
                ",TAP_WorkPigeon.S1,TAP_WorkPigeon.S2   ,TAP_WorkPigeon.InCom1,TAP_WorkPigeon.InCom2  "
            ' The real person ID is queried only when the work-center box is checked and DataLoad
            ' has rows. Otherwise the query filters on PersonID 0 instead. Either way it is
            ' limited to days that have a tam_timeday entry between ccbStart and ccbEnd.
            If CkworkCenter.Checked Then
                If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
                    sqlStr = "SELECT " & sqlStr & "  FROM TAP_WorkPigeon  Where  TAP_WorkPigeon.PersonID=" & Val(ID) & " and  exists (select * from tam_timeday where tam_timeday.PersonID=" & Val(ID) & " and tam_timeday.workday=TAP_WorkPigeon.work_date and tam_timeday.workday between '" & ConvertDate(ccbStart.Value) & "' and '" & ConvertDate(ccbEnd.Value) & "') order by work_Date ,Work_TimeS "
                Else
                    sqlStr = "SELECT " & sqlStr & "  FROM TAP_WorkPigeon  Where TAP_WorkPigeon.PersonID=0  and  exists (select * from tam_timeday where tam_timeday.PersonID=0 and tam_timeday.workday=TAP_WorkPigeon.work_date and tam_timeday.workday between '" & ConvertDate(ccbStart.Value) & "' and '" & ConvertDate(ccbEnd.Value) & "') order by work_Date ,Work_TimeS "
                End If
            Else
                sqlStr = "SELECT " & sqlStr & "  FROM TAP_WorkPigeon  Where TAP_WorkPigeon.PersonID=0  and  exists (select * from tam_timeday where tam_timeday.PersonID=0 and tam_timeday.workday=TAP_WorkPigeon.work_date and tam_timeday.workday between '" & ConvertDate(ccbStart.Value) & "' and '" & ConvertDate(ccbEnd.Value) & "') order by work_Date ,Work_TimeS "
            End If
            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "TAP_TimeMachine", False)

            Try
                ' Links each DataLoad WorkDay to the TAP_TimeMachine rows with the same work_Date
                ' and shows them as gexTime's first child table. Adding the relation throws if a
                ' detail row has no matching WorkDay parent; the empty Catch then leaves the child
                ' table unlinked.
                ds_DataLoad.Relations.Add("TAP_TimeMachine1", ds_DataLoad.Tables("DataLoad").Columns("WorkDay"), ds_DataLoad.Tables("TAP_TimeMachine").Columns("work_Date"))
                gexTime.RootTable.ChildTables(0).DataMember = "TAP_TimeMachine1"
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the companion forms for the current person, and several of them read the tmpID
    ''' field rather than the ID argument. ID is used only in the P21 rate query. The P21 block also
    ''' reads DataLoad, so DataLoad should be loaded before this call.
    ''' </summary>
    Public Sub LoadData_Detail(ByVal ID As String)
        If frHD.CkShow Then
            frHD.Label1.Text = " " & lblName.Text
            frHD.IDEmp = tmpID
            frHD.LHD()
        End If
        If fR_frmOTbyUser.CkShow Then
            fR_frmOTbyUser.TextBox1.Text = " " & lblName.Text
            fR_frmOTbyUser.IDEmp = tmpID
            fR_frmOTbyUser.LoadOT()
        End If
        If frmM1.CkShow Then
            frmM1._Find(tmpID)
        End If

        If frmM.CkShow Then
            frmM._Find(tmpID)
        End If
        If frmM2.CkShow Then
            frmM2._Find(tmpID)
        End If

        ' Process type 195 drives the payroll form: it reloads its navigation and then its data
        ' for tmpID.
        If LoginTime.TypeProcess = 195 Then
            If frm_PayrollSys.CkShow Then
                frm_PayrollSys.lblName.Text = " " & lblName.Text
                frm_PayrollSys.tmpID = tmpID
                frm_PayrollSys.LoadNavigation()
                frm_PayrollSys.LoadData(tmpID)
            End If
        End If

        If LoginTime.TypeProcess = EmName_VB.P102_Velranex Then
            Try
                If frm_CkJobWork.CkShow Then
                    frm_CkJobWork.PersonID = tmpID
                    frm_CkJobWork.loadData()
                End If
            Catch ex As Exception

            End Try
        End If


        ' For the P21_Brilanix_Food_Product process type, the four summary labels are shown only
        ' when the person's RatOT6_SP1, SP2 and SP3 rates are all above zero; otherwise they are
        ' hidden.
        If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            Try
                ds_Table.Tables("CkT").Rows.Clear()
            Catch
            End Try
            sqlStr = "SELECT RatOT6_SP1 , RatOT6_SP2 , RatOT6_SP3  FROM TAP_DataTime   Where   PersonID=" & Val(ID)
            da_DataLoad.GetDataset(ds_Table, sqlStr, "CKT", False)
            If ds_Table.Tables("CkT").Rows.Count > 0 AndAlso Val(ds_Table.Tables("CkT").Rows(0)("RatOT6_SP1") & "") > 0 AndAlso Val(ds_Table.Tables("CkT").Rows(0)("RatOT6_SP2") & "") > 0 AndAlso Val(ds_Table.Tables("CkT").Rows(0)("RatOT6_SP3") & "") > 0 Then
                Try
                    Me.T1.Visible = True
                    Me.T2.Visible = True
                    Me.T3.Visible = True
                    Me.T4.Visible = True
                    ' An empty filter sums every DataLoad row. If the sum is null, the text
                    ' becomes "" and Val gives 0, so the time shows "00:00". For example, 615
                    ' minutes shows as "10:15", followed by the OTHB money total.
                    Me.T1.Text = "รวม ชมทำงาน = " & Format((Val(ds_DataLoad.Tables("DataLoad").Compute("SUM(C_DayInc_D)", "") & "") \ 60), "00") & ":" & Format((Val(ds_DataLoad.Tables("DataLoad").Compute("SUM(C_DayInc_D)", "") & "") Mod 60), "00")
                    T1.Text &= "       รวม เงิน = " & Val(ds_DataLoad.Tables("DataLoad").Compute("SUM(OTHB)", "") & "")

                    Me.T1.ForeColor = Color.Red

                    ' Same totals restricted to one TypeOT value: T2 gets 'N', T3 gets 'H' and T4
                    ' gets 'HD'.
                    Me.T2.Text = "รวม ชมทำงาน(N) = " & Format((Val(ds_DataLoad.Tables("DataLoad").Compute("SUM(C_DayInc_D)", "TypeOT='N'") & "") \ 60), "00") & ":" & Format((Val(ds_DataLoad.Tables("DataLoad").Compute("SUM(C_DayInc_D)", "TypeOT='N'") & "") Mod 60), "00")
                    T2.Text &= "       รวม เงิน = " & Val(ds_DataLoad.Tables("DataLoad").Compute("SUM(OTHB)", "TypeOT='N'") & "")

                    Me.T2.ForeColor = Color.Blue

                    Me.T3.Text = "รวม ชมทำงาน(H) = " & Format((Val(ds_DataLoad.Tables("DataLoad").Compute("SUM(C_DayInc_D)", "TypeOT='H'") & "") \ 60), "00") & ":" & Format((Val(ds_DataLoad.Tables("DataLoad").Compute("SUM(C_DayInc_D)", "TypeOT='H'") & "") Mod 60), "00")
                    T3.Text &= "       รวม เงิน = " & Val(ds_DataLoad.Tables("DataLoad").Compute("SUM(OTHB)", "TypeOT='H'") & "")
                    Me.T3.ForeColor = Color.Blue

                    Me.T4.Text = "รวม ชมทำงาน(HD) = " & Format((Val(ds_DataLoad.Tables("DataLoad").Compute("SUM(C_DayInc_D)", "TypeOT='HD'") & "") \ 60), "00") & ":" & Format((Val(ds_DataLoad.Tables("DataLoad").Compute("SUM(C_DayInc_D)", "TypeOT='HD'") & "") Mod 60), "00")
                    T4.Text &= "       รวม เงิน = " & Val(ds_DataLoad.Tables("DataLoad").Compute("SUM(OTHB)", "TypeOT='HD'") & "")
                    Me.T4.ForeColor = Color.Blue

                Catch EX As Exception

                End Try


            Else
                Me.T1.Visible = False
                Me.T2.Visible = False
                Me.T3.Visible = False
                Me.T4.Visible = False
            End If
        End If

        ' Process type 213 writes tmp_8 minutes into tmp_8X as h:mm, e.g. 125 gives "2:05". The
        ' hours are not zero-padded here, and rows with 0 or less are left unchanged.
        If LoginTime.TypeProcess = 213 Then
            Try
                For Each dr As DataRow In ds_DataLoad.Tables("DataLoad").Rows
                    If Val(dr("tmp_8") & "") > 0 Then
                        dr("tmp_8X") = Val(dr("tmp_8") & "") \ 60 & ":" & Format((Val(dr("tmp_8") & "") Mod 60), "00")

                    End If
                Next
            Catch
            End Try

        End If

    End Sub

    Public Sub loadDataSelect()
        ' DataSet.Clear empties every table in ds_Table but keeps their columns, then Reset runs.
        ds_Table.Clear()
        Reset()
    End Sub

    ''' <summary>
    ''' Groups.Add appends, so picking another grouping menu item nests a new level under the
    ''' existing ones. Only MenuItem1 removes them.
    ''' </summary>
    Private Sub SetGroup()
        Dim ggColumm As Janus.Windows.GridEX.GridEXColumn
        Dim ggGroup As New Janus.Windows.GridEX.GridEXGroup
        ggColumm = gexTree.RootTable.Columns(GroupBy)
        ggGroup.Column = ggColumm
        With ggGroup
            .GroupPrefix = ""
        End With
        gexTree.RootTable.Groups.Add(ggGroup)
    End Sub
    Private Sub FillterGroup()
        Dim ggColumm As Janus.Windows.GridEX.GridEXColumn
        Dim ggGroup As New Janus.Windows.GridEX.GridEXFilterCondition
        ggColumm = gexTree.RootTable.Columns(GroupBy)
        ggGroup.Column = ggColumm
    End Sub


    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        gexTree.RootTable.Groups.Clear()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Each of these menu handlers only chooses the gexTree column key for SetGroup; the column
        ' names must exist in gexTree's root table.
        GroupBy = "PositionNameT"
        SetGroup()
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        GroupBy = "Cmb1NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click

        GroupBy = "Cmb2NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

        GroupBy = "Cmb3NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        GroupBy = "Cmb4NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        GroupBy = "Cmb5NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        GroupBy = "Cmb6NameT"
        SetGroup()
    End Sub

    Private Sub gexTree_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTree.FormattingRow
        Dim GRow As Janus.Windows.GridEX.GridEXRow
        If e.Row.RowType = Janus.Windows.GridEX.RowType.GroupHeader Then
            GRow = e.Row
            ' Group headers get the number of records under the group added to their caption,
            ' followed by the TMsg.คน text.
            GRow.GroupCaption = e.Row.GroupCaption & " (" & e.Row.GetRecordCount(e.Row.Table) & " " & TMsg.คน & ")"
        ElseIf e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            ' A SexID of 1 selects image 2, any other number image 4.
            If Val(e.Row.Cells("SexID").Value & "") = 1 Then
                e.Row.Cells("Icon").ImageIndex = 2
            Else
                e.Row.Cells("Icon").ImageIndex = 4
            End If
        End If
    End Sub


    ''' <summary>
    ''' Loads the clicked person's data, then empties the search box so it does not hold an older
    ''' code.
    ''' </summary>
    Private Sub gexTree_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexTree.Click
        CkloadData()
        mcc_PersonID.Text = ""
    End Sub
    Public Sub FindPersonID()
        Dim _Find As Boolean
        ' Looks up the trimmed code in the PersonCode column of the Navigation table; _Find is
        ' passed by reference and reports whether a match was found.
        da_Navigation.FindNavigation(Me, Trim(mcc_PersonID.Text), "PersonCode", "Navigation", ds_Navigation, _Find)
        If _Find = True Then
            CkloadData()

        Else
            MessageBox.Show(TMsg.ไม่พบข้อมูลที่ค้นหา, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    Private Sub mcc_PersonID_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_PersonID.CloseUp
        ' Searches gexTree's third root column for the exact text chosen in the box and loads data
        ' only when a row is found.
        If gexTree.Find(gexTree.RootTable.Columns(2), Janus.Windows.GridEX.ConditionOperator.Equal, mcc_PersonID.Text, -1, 1) Then
            CkloadData()
        End If
    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Dispatches on the button Tag. Tags 1, 3, 11 and 12 do nothing.
        Select Case e.Button.Tag
            Case 1  'รายการ
                Exit Sub
            Case 2  'เพิ่ม
                ModuleToolBar.SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, True, False, False, True, Ck_codeMenu)
                CkAED = "E"
                ckEdit = False

                ' Only P126_IXLEDOR unlocks these three gexTime columns for editing; button 5
                ' locks them again.
                If LoginTime.TypeProcess = EmName_VB.P126_IXLEDOR Then
                    gexTime.Tables(0).Columns("Ck_payHoliday").EditType = Janus.Windows.GridEX.EditType.Combo
                    gexTime.Tables(0).Columns("Ck_TypeOT").EditType = Janus.Windows.GridEX.EditType.Combo
                    gexTime.Tables(0).Columns("C_DayInc_S").EditType = Janus.Windows.GridEX.EditType.NumericEdit
                End If
            Case 3  'แก้ไข
                Exit Sub
            Case 4  'บันทึก
                If CkAED = "E" Then
                    Save()
                    MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' The grid is unbound while RejectChanges rolls DataLoad back to its last accepted
                ' state, then bound again so it shows the reverted rows. This runs after a save as
                ' well as without one.
                gexTime.DataSource = Nothing
                ds_DataLoad.Tables("DataLoad").RejectChanges()
                gexTime.SetDataBinding(ds_DataLoad, "DataLoad")
            Case 5  'ยกเลิก
                ModuleToolBar.SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, True, False, False, True, Ck_codeMenu)

                If LoginTime.TypeProcess = EmName_VB.P126_IXLEDOR Then
                    gexTime.Tables(0).Columns("Ck_payHoliday").EditType = Janus.Windows.GridEX.EditType.NoEdit
                    gexTime.Tables(0).Columns("Ck_TypeOT").EditType = Janus.Windows.GridEX.EditType.NoEdit
                    gexTime.Tables(0).Columns("C_DayInc_S").EditType = Janus.Windows.GridEX.EditType.NoEdit
                End If


                gexTime.DataSource = Nothing
                ds_DataLoad.Tables("DataLoad").RejectChanges()
                gexTime.SetDataBinding(ds_DataLoad, "DataLoad")
            Case 6  'ย้อนหลังทั้งหมด
                ' Each navigation button moves the Navigation position and then reloads the detail
                ' for the new current person.
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 7  'ย้อนหลัง
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 8  'ถัดไป
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 9  'ถัดไปทั้งหมด
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 10  'ค้นหา
                Dim fb As New frmSearchPerson
                ' The search dialog receives this form and a case name, so it can call back into
                ' it; it is disposed once ShowDialog returns.
                fb.Case_ = "frmAfterProcessDay"
                fb.fMe = Me
                fb.ShowDialog()
                fb.Dispose()
            Case 11  'พิมพ์
                Exit Sub
            Case 12  'วัสดุอุปกรณ์
                Exit Sub
            Case 13  'ปิด
                Me.Close()
        End Select
    End Sub
End Class
