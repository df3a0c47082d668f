' Lets a user pick a person, list that person's leave forms, edit or delete the form at the grid
' position, and see how much of a leave kind's entitlement is already used. On load, company
' switches and combo lists are read first, then the person list. CkloadData then fills tmpID,
' T_PassDate, TSD and LeaveDataTime for the chosen person and calls LoadData, after which
' SetDataBindings ties the entry boxes to the DataLoad table. Picking a leave kind runs Cal_N,
' which calls Load_Leav to fill tmpL, tmpL2 and Tmp_TotalLeave before CkSummer warns and the
' paid/unpaid choice is set. The shared mode string CkAED ("" view, "A" add, "E" edit) gates which
' handlers recompute or flag unsaved changes through ckAdd_Save and ckEdit.
Partial Public Class frmLeaveForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Switches the date and time boxes to the day/time mode in mccType_Leave. Mode 1 is a date
    ''' range with whole days; mode 2 is one day with typed times; modes 3 and 4 set the same state,
    ''' one day with no time entry. Any other value changes nothing, so the boxes keep the previous
    ''' mode's state. Each listed mode copies the start date into the end date, so a later switch to
    ''' mode 1 starts as a one-day range.
    ''' </summary>
    Sub rdo3()
        Select Case mccType_Leave.Value
            Case 1
                ccbLeave_DateE.Enabled = True
                ' Both dates are made non-null here because mode 2 may have left the end date
                ' null.
                ccbLeave_DateS.IsNullDate = False
                ccbLeave_DateE.IsNullDate = False
                ccbLeave_DateE.Visible = True
                ccbLeave_DateE.Value = ccbLeave_DateS.Value
                txt_Leave_DateTotal.Text = "1"
                ' ":" is the empty-time placeholder; LeaveSpan splits it into two empty parts,
                ' which Val turns into 0 hours and 0 minutes.
                txt_leave_TimeTotal.Text = ":"
                txt_leave_TimeE.Text = ":"
                txt_leave_TimeS.Text = ":"
                txt_leave_TimeTotal.Enabled = False
                txt_leave_TimeE.Enabled = False
                txt_leave_TimeS.Enabled = False
            Case 2
                ccbLeave_DateE.Value = ccbLeave_DateS.Value
                ccbLeave_DateE.Enabled = True
                ' Only mode 2 nulls the end date; modes 3 and 4 leave its null flag as it was and
                ' disable the box instead.
                ccbLeave_DateE.IsNullDate = True
                ccbLeave_DateE.Visible = False

                txt_Leave_DateTotal.Text = "0"
                txt_leave_TimeTotal.Text = ":"
                txt_leave_TimeE.Text = ":"
                txt_leave_TimeS.Text = ":"
                ' Mode 2 is the only mode that opens the time boxes, so CalLeaveTime only gets
                ' typed times here.
                txt_leave_TimeTotal.Enabled = True
                txt_leave_TimeE.Enabled = True
                txt_leave_TimeS.Enabled = True
            Case 3
                ccbLeave_DateE.Value = ccbLeave_DateS.Value
                ccbLeave_DateE.Enabled = False
                ccbLeave_DateE.Visible = False
                txt_Leave_DateTotal.Text = "0"
                txt_leave_TimeTotal.Text = ":"
                txt_leave_TimeE.Text = ":"
                txt_leave_TimeS.Text = ":"
                txt_leave_TimeTotal.Enabled = False
                txt_leave_TimeE.Enabled = False
                txt_leave_TimeS.Enabled = False
            Case 4
                ccbLeave_DateE.Value = ccbLeave_DateS.Value
                ccbLeave_DateE.Enabled = False
                ccbLeave_DateE.Visible = False
                txt_Leave_DateTotal.Text = "0"
                txt_leave_TimeTotal.Text = ":"
                txt_leave_TimeE.Text = ":"
                txt_leave_TimeS.Text = ":"
                txt_leave_TimeTotal.Enabled = False
                txt_leave_TimeE.Enabled = False
                txt_leave_TimeS.Enabled = False
            ' No action, so an unknown mode leaves the boxes exactly as the last mode set them.
            Case Else


        End Select
    End Sub

    ''' <summary>
    ''' Only shows warnings; it returns nothing and sets no field, so Cal_N goes on whatever is
    ''' shown. Branches are checked in order by leave kind and LoginTime.TypeProcess, and the first
    ''' matching branch decides which test runs. The probation test needs T_PassDate and the service
    ''' test needs TSD, both filled by CkloadData.
    ''' </summary>
    Sub CkSummer()

        ' Leave kind 1 under TypeProcess 83 gets no check at all; the empty branch stops the later
        ' tests from running.
        If mcc_Type_Leave.Value = 1 And LoginTime.TypeProcess = 83 Then '83 ฝ่ายไอที

        ElseIf mcc_Type_Leave.Value = 1 And (LoginTime.TypeProcess = 215 Or LoginTime.TypeProcess = 235 Or LoginTime.TypeProcess = 236 Or LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Or LoginTime.TypeProcess = 359) Then
            ' Warns only while adding and while the pass date is still in the future; a pass date
            ' of today gives no warning.
            If (CkAED = "A") And (T_PassDate.Date > Now.Date) Then
                Dim str() As String = {ModulClass.TMsg.ยังไม่ครบทดลองงาน, " " & Chr(13), ModulClass.TMsg.ครบทดลองงาน, "  ", Format(T_PassDate.Date, "dd/MMM/yyyy")}
                MessageBox.Show(String.Concat(str), ModulClass.TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            ' This probation warning is not tied to leave kind 1, so it fires for any kind under
            ' this TypeProcess.
            If LoginTime.TypeProcess = EmName_VB.P33_Pigeon Then
                If (CkAED = "A") And (T_PassDate.Date > Now.Date) Then
                    Dim str() As String = {ModulClass.TMsg.ยังไม่ครบทดลองงานไม่มีสิทธิ์ลาทุกชนิด, Chr(13), ModulClass.TMsg.ครบทดลองงาน, "  ", Format(T_PassDate.Date, "dd/MMM/yyyy")}
                    MessageBox.Show(String.Concat(str), ModulClass.TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

            If LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Then
                ' DateDiff by month counts calendar month boundaries, not full months: a start on
                ' 31 Jan and a leave on 1 Feb count as 1. Here the limit is 3 months, not the 12
                ' used further down.
                If mcc_Type_Leave.Value = 1 And CkAED = "A" And DateDiff(DateInterval.Month, TSD, ccbLeave_DateS.Value.Date) <= 3 Then MessageBox.Show(ModulClass.TMsg.ทำงานยังไม่ถึงปี_ไม่มีสิทธิ์ลาพักร้อน & Chr(13) & Format(TSD, "dd/MMM/yyyy"), ModulClass.TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf LoginTime.TypeProcess = 48 Or LoginTime.TypeProcess = 41 Or LoginTime.TypeProcess = EmName_VB.P128_Apex Then
                ' This branch tests the probation pass date instead of months of service.
                If mcc_Type_Leave.Value = 1 And CkAED = "A" And T_PassDate.Date > Now.Date Then MessageBox.Show("ยังไม่ครบทดลองงานไม่มีสิทธิ์ลาพักร้อน" & Chr(13) & ModulClass.TMsg.ครบทดลองงาน & "  " & Format(T_PassDate.Date, "dd/MMM/yyyy"), ModulClass.TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf mcc_Type_Leave.Value = 1 And CkAED = "A" And DateDiff(DateInterval.Month, TSD, ccbLeave_DateS.Value.Date) <= 12 Then '  ๑๒เดือน
                ' For TypeProcess 61 and 138 the empty branch suppresses the under-12-months
                ' warning.
                If LoginTime.TypeProcess = 61 Or LoginTime.TypeProcess = 138 Then  ' ไม่ต้องเตือน กรณีไม่ถึง 12 เดือน
                Else
                    ' The message shows the start date and the month count, e.g. a start in March
                    ' and leave in the following January give "=10".
                    Dim str() As String = {ModulClass.TMsg.ทำงานยังไม่ถึงปี_ไม่มีสิทธิ์ลาพักร้อน, Chr(13), Format(TSD, "dd/MMM/yyyy"), "=", DateDiff(DateInterval.Month, TSD, ccbLeave_DateS.Value.Date), " ", ModulClass.TMsg.เดือน}
                    MessageBox.Show(String.Concat(str), ModulClass.TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Works out rights for the picked leave kind and, in add mode, sets the paid/unpaid choice.
    ''' Load_Leav must run first because the comparison below reads the tmpL and tmpL2 it fills,
    ''' using the leave level CkloadData loaded into LeaveDataTime.
    ''' </summary>
    Sub Cal_N()

        Load_Leav(mcc_Type_Leave.Value, LeaveDataTime)
        CkSummer()

        ' Outside add mode nothing below runs, so opening an existing form never changes its
        ' stored paid flag.
        If CkAED = "A" Then
            ckAdd_Save = True
            ' Use at or above the right counts as over. With no TAM_ConfigLeave row the right is
            ' 0, so 0 >= 0 already selects the over-right choice.
            If tmpL2 >= tmpL Then
                ' RadioButton4 is the alternative to rdoType_Money; checking it clears the paid
                ' choice.
                RadioButton4.Checked = True
                If LoginTime.TypeProcess = 42 Then
                    MessageBox.Show("ลาเกินสิทธิ์", ModulClass.TMsg.ข้อความ, MessageBoxButtons.OK)
                Else
                    ' Whether to warn is decided per leave kind by LoginTime.LeaveMsg; TypeProcess
                    ' 42 always warns.
                    If LoginTime.LeaveMsg(mcc_Type_Leave.Value) = True Then
                        If LoginTime.TypeProcess = EmName_VB.P128_Apex And mcc_Type_Leave.Value = 1 And ckApece_caseleave_1 = True Then
                        Else
                            MessageBox.Show("ลาเกินสิทธิ์ กรุณาตรวจสอบข้อมูลก่อน", ModulClass.TMsg.ข้อความ, MessageBoxButtons.OK)
                        End If
                    End If
                End If

            Else
                ' Within the right the form defaults to paid.
                rdoType_Money.Checked = True
            End If
            ' CkpayLeave can only force paid here: inside the If its result is True. If the call
            ' throws, paid is chosen.
            Try
                If LoginTime.CkpayLeave(mcc_Type_Leave.Value) = True Then
                    rdoType_Money.Checked = LoginTime.CkpayLeave(mcc_Type_Leave.Value)
                End If
            Catch ex As Exception
                rdoType_Money.Checked = True
            End Try
            ' Runs last, so a kind marked as unpaid overrides both the over-right result and
            ' CkpayLeave.
            If LoginTime.CkNopayLeave(mcc_Type_Leave.Value) = True Then rdoType_Money.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Recomputes rights on each pick and, if the note window is open, refreshes it for the new
    ''' kind.
    ''' </summary>
    Private Sub mcc_Type_Leave_CloseUp(sender As Object, e As EventArgs) Handles mcc_Type_Leave.CloseUp
        Cal_N()
        If frLeaveNote.CkShow Then
            frLeaveNote.L = mcc_Type_Leave.Value
            frLeaveNote.LHD()
        End If

    End Sub



#Region "Loading"
    ''' <summary>
    ''' Company switches the leave screen follows (TAM_SETUPCompany), read when the form opens.
    ''' </summary>
    Private Sub LoadCompanySetup()
        ' Reads the company switches once per form load. With no row every switch keeps its
        ' current value. A column missing from the table also leaves its field untouched, and a
        ' DBNull flag reads as False.
        Dim dt As DataTable = da_Table.GetDataTable("SELECT * FROM TAM_SETUPCompany Where ID_Company=@p1", "Setup", _
            New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@p1", Val(LoginTime.ID_Company & ""))})
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        If dt.Columns.Contains("ck_processLeavSave") Then ck_processLeavSave = Not IsDBNull(r("ck_processLeavSave")) AndAlso CBool(r("ck_processLeavSave"))
        If dt.Columns.Contains("Ck_LeaveTotalNoHoliday") Then Ck_LeaveTotalNoHoliday = Not IsDBNull(r("Ck_LeaveTotalNoHoliday")) AndAlso CBool(r("Ck_LeaveTotalNoHoliday"))
        If dt.Columns.Contains("CKSumOT_LeaveOT") Then CKSumOT_LeaveOT = Not IsDBNull(r("CKSumOT_LeaveOT")) AndAlso CBool(r("CKSumOT_LeaveOT"))
        ' Text values go through & "" so a null column becomes an empty string; an empty
        ' P_LeavePath turns off certificate copying and opening.
        If dt.Columns.Contains("Year_SumHistory") Then Y_SumHistory = r("Year_SumHistory") & ""
        If dt.Columns.Contains("UploadPath") Then P_LeavePath = r("UploadPath") & ""
    End Sub

    ''' <summary>
    ''' The person list: everyone the login may see, or only tmpID when the form is opened for one
    ''' person (ck_show = 1).
    ''' </summary>
    Sub LoadNavigation()
        ' Clears the list before refilling it so a reload never keeps people from the previous
        ' query.
        ds_Navigation.Clear()
        Reset()
        ' When pictures are off, a null PersonPic column is still selected so the list always has
        ' the same columns.
        Dim Pic As String = If(ck_Pic = 0, "  null as PersonPic ", " PNT_Person.PersonPic ")
        ' ck_show = 1 adds a PersonID filter, giving a one-person list; Val turns a non-numeric
        ' tmpID into 0.
        If ck_show = 1 Then
            sqlStr = LoginTime.sqlPerson & ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID,  " & Pic & "   " & LoginTime.sqlForm & LoginTime.L_Wh & "  and  PNT_Person.PersonID=" & Val(tmpID) & "   order by PNT_Person.PersonCode "
        Else
            sqlStr = LoginTime.sqlPerson & ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID,  " & Pic & "   " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "
        End If
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        gexTree.SetDataBinding(ds_Navigation, "Navigation")
        ' The status bar shows the number of people loaded.
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count
    End Sub

    ''' <summary>
    ''' Leave kinds, day/time modes and sick-leave groups for the combos.
    ''' </summary>
    Sub Load_DataSelect()
        ' Leave kinds feed mcc_Type_Leave and the day/time modes feed mccType_Leave, which rdo3
        ' and LeaveSpan read.
        LoadTableMaster.TAM_Leave(ds_Table, da_Table)
        mcc_Type_Leave.SetDataBinding(ds_Table, "TAM_Leave")
        LoadTableMaster.TAM_TypeLeave(ds_Table)
        mccType_Leave.SetDataBinding(ds_Table, "TAM_TypeLeave")
        ' Each sick-group table is cleared and reloaded on its own; errors are swallowed so a
        ' failed load only leaves its combo unbound. Rows with Status 0 or null are the ones
        ' offered.
        For Each g As String In {"TAM_GroupSick1", "TAM_GroupSick2"}
            Try
                ds_Table.Tables(g).Clear()
            Catch ex As Exception
            End Try
            Try
                da_Table.GetDataset(ds_Table, "SELECT * From " & g & " WHERE (Status = 0) OR (Status IS NULL) order by Name_", g, False)
            Catch ex As Exception
            End Try
        Next
        ' Binding only when the table exists, so a failed load above does not stop the form from
        ' opening.
        If ds_Table.Tables.Contains("TAM_GroupSick1") Then Mcctype1.SetDataBinding(ds_Table, "TAM_GroupSick1")
        If ds_Table.Tables.Contains("TAM_GroupSick2") Then Mcctype2.SetDataBinding(ds_Table, "TAM_GroupSick2")
    End Sub

    ''' <summary>
    ''' Shows the person at the navigation position: name, probation and start dates, leave level,
    ''' holiday plate and leave forms.
    ''' </summary>
    Sub CkloadData()
        ' A newly shown person starts with no pending edit flag.
        ckEdit = False
        If ds_Navigation.Tables("Navigation") IsNot Nothing AndAlso ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            ' Values come from the current row of the Navigation table, i.e. the person at the
            ' list position.
            tmpID = da_Navigation.DS_GetColum(Me, ds_Navigation, "PersonID", "Navigation") & ""
            tmpIDCard = da_Navigation.DS_GetColum(Me, ds_Navigation, "PersonCardID", "Navigation") & ""
            lblName.Text = da_Navigation.DS_GetColum(Me, ds_Navigation, "PersonCode", "Navigation") & " " & da_Navigation.DS_GetColum(Me, ds_Navigation, "NName", "Navigation")
            StatusBarPanel3.Text = lblName.Text
            ' Left joins keep the person's row even with no TAP_DataTime or holiday plate;
            ' LeaveLevel then becomes 0 through Val.
            Dim dt As DataTable = da_Table.GetDataTable("SELECT PNT_Person.StartDate, PNT_Person.PassDate, TAP_DataTime.LeaveLevel, TAM_PlateHoliday.NamePlateHoliday " & _
                " FROM PNT_Person LEFT OUTER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " & _
                " LEFT OUTER JOIN TAM_PlateHoliday ON TAP_DataTime.ID_PlateHoliday = TAM_PlateHoliday.ID_PlateHoliday Where PNT_Person.PersonID=@p1", "Person", _
                New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@p1", Val(tmpID))})
            If dt.Rows.Count > 0 Then
                ' A null PassDate or StartDate leaves T_PassDate or TSD as it was.
                If Not IsDBNull(dt.Rows(0)("PassDate")) Then T_PassDate = dt.Rows(0)("PassDate")
                If Not IsDBNull(dt.Rows(0)("StartDate")) Then TSD = dt.Rows(0)("StartDate")
                LeaveDataTime = Val(dt.Rows(0)("LeaveLevel") & "")
                NamePlateHoliday = dt.Rows(0)("NamePlateHoliday") & ""
            End If
        Else
            ' With an empty list tmpID becomes "", and LoadData below queries PersonID 0.
            tmpID = ""
            lblName.Text = ""
        End If
        ' Always reloads the leave forms so the grid matches the shown person.
        LoadData(tmpID)
    End Sub

    ''' <summary>
    ''' Leave forms of person ID, newest first. Deleted forms are left out while ckShow is ticked;
    ''' rejected ones are shown only while CheckBox1 (all statuses) is ticked.
    ''' </summary>
    Sub LoadData(ByVal ID As String)
        ' The first call comes before the DataLoad table exists, so the clear error is ignored.
        Try
            ds_DataLoad.Tables("DataLoad").Clear()
        Catch ex As Exception
        End Try
        Dim Wh As String = ""
        ' With ckShow ticked and CheckBox1 unticked the filter reads " and StatusDel=0  and
        ' Approve<>'N' ". In SQL a null Approve does not pass <>'N', so such rows are left out
        ' unless CheckBox1 is ticked.
        If ckShow.Checked Then Wh &= " and StatusDel=0 "
        If Not CheckBox1.Checked Then Wh &= " and Approve<>'N' "
        sqlStr = "SELECT TAP_LeaveForm.* FROM TAP_LeaveForm Where PersonID=" & Val(ID) & Wh & " Order by Leave_DateS Desc"
        ' Rows come newest start date first, so the grid position after a reload is the latest
        ' form.
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
        gexLeaveForm.SetDataBinding(ds_DataLoad, "DataLoad")
    End Sub
#End Region

#Region "Binding"
    ''' <summary>
    ''' Must list every control SetDataBindings binds: ClearBinding clears exactly these. A control
    ''' left out would be bound twice on the same property, which WinForms rejects with an
    ''' exception.
    ''' </summary>
    Private Function BoundControls() As Control()
        Return New Control() {txt_Document_No, mcc_Type_Leave, ccbDate_Save, txtLeaveMemo, mccType_Leave, ccbLeave_DateS, ccbLeave_DateE, _
            txt_Leave_DateTotal, txt_leave_TimeS, txt_leave_TimeE, txt_leave_TimeTotal, rdoType_Money, CkShiftOrder1, ckDoc_Sick, _
            ck_Leaveregulations, doc_sick_filename, ckType1, ckType2, Mcctype1, Mcctype2}
    End Function

    ''' <summary>
    ''' Ties the entry boxes to the leave form at the grid position (the TAP_LeaveForm columns
    ''' Data_SaveAdd writes).
    ''' </summary>
    Sub SetDataBindings()
        ' Old bindings are removed first so this can run again after the DataLoad table is
        ' reloaded.
        ClearBinding()
        If ds_DataLoad.Tables("DataLoad") Is Nothing Then Exit Sub
        ' The helper binds only when the column exists. Formatting is on and
        ' DataSourceUpdateMode.Never keeps edits out of the dataset; saving goes only through
        ' Data_SaveEdit's UPDATE. nullValue is what the control shows for a DBNull cell.
        Dim b = Sub(c As Control, prop As String, col As String, nullValue As Object)
                    If ds_DataLoad.Tables("DataLoad").Columns.Contains(col) Then c.DataBindings.Add(prop, ds_DataLoad, "DataLoad." & col, True, DataSourceUpdateMode.Never, nullValue)
                End Sub
        b(txt_Document_No, "Text", "Document_No", "")
        b(mcc_Type_Leave, "Value", "ID_Leave", Nothing)
        ' Date boxes bind through BindableValue rather than Value, so a null date is passed to the
        ' control instead of failing the binding.
        b(ccbDate_Save, "BindableValue", "Data_Save", Nothing)
        b(txtLeaveMemo, "Text", "Leave_Memo", "")
        b(mccType_Leave, "Value", "Leave_type", Nothing)
        b(ccbLeave_DateS, "BindableValue", "Leave_DateS", Nothing)
        b(ccbLeave_DateE, "BindableValue", "Leave_DateE", Nothing)
        b(txt_Leave_DateTotal, "Text", "Leave_DateTotal", "")
        b(txt_leave_TimeS, "Text", "Leave_TimeS", "")
        b(txt_leave_TimeE, "Text", "Leave_TimeE", "")
        b(txt_leave_TimeTotal, "Text", "Leave_TimeTotal", "")
        b(rdoType_Money, "Checked", "Type_Money", False)
        b(CkShiftOrder1, "Checked", "Shift_Order", False)
        b(ckDoc_Sick, "Checked", "Doc_Sick", False)
        b(ck_Leaveregulations, "Checked", "ck_Leaveregulations", False)
        b(doc_sick_filename, "Text", "doc_sick_filename", "")
        b(ckType1, "Checked", "ckType1", False)
        b(ckType2, "Checked", "ckType2", False)
        b(Mcctype1, "Value", "TAM_GroupSick1ID", Nothing)
        b(Mcctype2, "Value", "TAM_GroupSick2ID", Nothing)
    End Sub

    ''' <summary>
    ''' Removes the bindings of the BoundControls list so typed values are not overwritten by the
    ''' grid position.
    ''' </summary>
    Sub ClearBinding()
        For Each c As Control In BoundControls()
            c.DataBindings.Clear()
        Next
    End Sub

    ''' <summary>
    ''' Empties the entry boxes for a new leave form.
    ''' </summary>
    Sub ClearTextBox()
        ' Resets entry values for a new form. Date boxes and the day/time mode are not touched, so
        ' they keep the last shown values. CkShiftOrder1 starts ticked, and ckAdd_Save is reset so
        ' the blank form does not count as changed.
        txt_Document_No.Text = ""
        mcc_Type_Leave.Text = ""
        txtLeaveMemo.Text = ""
        txt_Leave_DateTotal.Text = "0"
        txt_leave_TimeS.Text = ":"
        txt_leave_TimeE.Text = ":"
        txt_leave_TimeTotal.Text = ":"
        ckDoc_Sick.Checked = False
        ck_Leaveregulations.Checked = False
        doc_sick_filename.Text = ""
        ckType1.Checked = False
        ckType2.Checked = False
        Mcctype1.Text = ""
        Mcctype2.Text = ""
        CkShiftOrder1.Checked = True
        ckAdd_Save = False
    End Sub
#End Region

#Region "Save"
    ''' <summary>
    ''' Reads the key through the same BindingContext position the bound boxes use, so it is the
    ''' form the boxes show. It returns Nothing for an empty or missing table and may return DBNull
    ''' for a row with no key.
    ''' </summary>
    Private Function CurrentLeaveFormID() As Object
        If ds_DataLoad.Tables("DataLoad") Is Nothing OrElse ds_DataLoad.Tables("DataLoad").Rows.Count = 0 Then Return Nothing
        Return CType(BindingContext(ds_DataLoad, "DataLoad").Current, DataRowView)("ID_LeaveForm")
    End Function

    ''' <summary>
    ''' Start and end of the request as stored: whole days for a full-day leave, the typed times
    ''' on the start date otherwise.
    ''' </summary>
    Private Sub LeaveSpan(ByRef DS As Object, ByRef DE As Object)
        ' Any mode other than 1 stores start and end on the start date with the typed times. For
        ' example "08:30" splits into "08" and "30", giving the start date plus 8 h 30 min. Empty
        ' text becomes " :" so there are always two parts; typed text must hold a colon because
        ' the second part is read.
        If mccType_Leave.Value <> 1 Then
            Dim s() As String = Split(If(txt_leave_TimeS.Text = "", " :", txt_leave_TimeS.Text), ":")
            Dim e() As String = Split(If(txt_leave_TimeE.Text = "", " :", txt_leave_TimeE.Text), ":")
            Dim d As Date = ccbLeave_DateS.Value.Date
            ' A null start date makes both values DBNull, whatever times were typed.
            DS = If(ccbLeave_DateS.IsNullDate, DBNull.Value, CObj(d.AddHours(Val(s(0))).AddMinutes(Val(s(1)))))
            DE = If(ccbLeave_DateS.IsNullDate, DBNull.Value, CObj(d.AddHours(Val(e(0))).AddMinutes(Val(e(1)))))
        Else
            ' Mode 1 stores whole dates with the time part dropped; start and end nulls are
            ' handled separately.
            DS = If(ccbLeave_DateS.IsNullDate, DBNull.Value, CObj(ccbLeave_DateS.Value.Date))
            DE = If(ccbLeave_DateE.IsNullDate, DBNull.Value, CObj(ccbLeave_DateE.Value.Date))
        End If
    End Sub

    ''' <summary>
    ''' Writes the boxes back into the leave form at the grid position. True when nothing was
    ''' saved (no form, or the database refused it).
    ''' </summary>
    Public Function Data_SaveEdit() As Boolean
        ' Returns True when nothing was saved, False on success. With no current form it returns
        ' True before touching the database.
        Dim id As Object = CurrentLeaveFormID()
        If id Is Nothing OrElse IsDBNull(id) Then Return True
        Dim DS As Object = Nothing, DE As Object = Nothing
        LeaveSpan(DS, DE)
        Try
            ' The 21 "?" placeholders take @p1 to @p21 in order, and the type list below has one
            ' code per placeholder in the same order. Adding or moving a column means changing the
            ' SQL, the type list and the parameter calls together.
            cExecute = New connExecute("")
            cExecute.sqlStr = "UPDATE TAP_LeaveForm SET Document_No=?, ID_Leave=?, Data_Save=?, Leave_Memo=?, Leave_type=?, Leave_DateS=?, Leave_DateE=?, " & _
                "Leave_DateTotal=?, Leave_TimeS=?, Leave_TimeE=?, Leave_TimeTotal=?, Type_Money=?, Shift_Order=?, Doc_Sick=?, ck_Leaveregulations=?, " & _
                "doc_sick_filename=?, ckType1=?, ckType2=?, TAM_GroupSick1ID=?, TAM_GroupSick2ID=? Where ID_LeaveForm=?"
            cExecute.cmdConnection()
            cExecute.sqlParameter("NV;NM;D;NT;I;D;D;I;NV;NV;NV;B;B;B;B;NV;B;B;NM;NM;NM")
            cExecute.parameter("@p1", Trim(txt_Document_No.Text & ""))
            cExecute.parameter("@p2", mcc_Type_Leave.Value)
            ' An empty save date is stored as today.
            cExecute.parameter("@p3", If(ccbDate_Save.IsNullDate, CObj(Now.Date), CObj(ccbDate_Save.Value)))
            cExecute.parameter("@p4", txtLeaveMemo.Text)
            cExecute.parameter("@p5", mccType_Leave.Value)
            cExecute.parameter("@p6", DS)
            cExecute.parameter("@p7", DE)
            ' Val turns an empty or non-numeric total into 0.
            cExecute.parameter("@p8", Val(txt_Leave_DateTotal.Text & ""))
            cExecute.parameter("@p9", txt_leave_TimeS.Text)
            cExecute.parameter("@p10", txt_leave_TimeE.Text)
            cExecute.parameter("@p11", txt_leave_TimeTotal.Text)
            cExecute.parameter("@p12", rdoType_Money.Checked)
            cExecute.parameter("@p13", CkShiftOrder1.Checked)
            cExecute.parameter("@p14", ckDoc_Sick.Checked)
            cExecute.parameter("@p15", ck_Leaveregulations.Checked)
            cExecute.parameter("@p16", doc_sick_filename.Text.Trim & "")
            cExecute.parameter("@p17", ckType1.Checked)
            cExecute.parameter("@p18", ckType2.Checked)
            ' An empty combo text stores DBNull rather than whatever Value the combo still holds.
            cExecute.parameter("@p19", If(Mcctype1.Text & "" = "", DBNull.Value, Mcctype1.Value))
            cExecute.parameter("@p20", If(Mcctype2.Text & "" = "", DBNull.Value, Mcctype2.Value))
            cExecute.parameter("@p21", id)
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
            ' A database error is shown and True is returned, so the file copy and the reload
            ' below are skipped.
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End Try
        ' The certificate is copied only after the row is saved, into P_LeavePath\tmpID\filename,
        ' overwriting a file of that name. gexLeaveForm_LinkClicked opens from the same path
        ' shape. A copy error only warns; the save still counts as done.
        If F_upload <> "" And P_LeavePath <> "" Then
            Try
                IO.Directory.CreateDirectory(P_LeavePath & "\" & tmpID)
                IO.File.Copy(F_upload, P_LeavePath & "\" & tmpID & "\" & doc_sick_filename.Text.Trim(), True)
            Catch ex As Exception
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
        ' Reloading moves the grid to the newest form and rebinds the boxes to it.
        LoadData(tmpID)
        Return False
    End Function

    ''' <summary>
    ''' Marks the leave form at the grid position deleted (StatusDel = 1) and reloads the list.
    ''' False when there was nothing to delete.
    ''' </summary>
    Public Function Data_Delete() As Boolean
        ' Marks the form deleted rather than removing the row; StatusDel = 1 lets LoadData hide it
        ' and the grid strike it out. Returns False only when there is no current form.
        Dim id As Object = CurrentLeaveFormID()
        If id Is Nothing OrElse IsDBNull(id) Then Return False
        cExecute = New connExecute("")
        cExecute.sqlStr = "UPDATE TAP_LeaveForm SET StatusDel=1 Where ID_LeaveForm=?"
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NM", id)
        cExecute.ExecuteNonQuery()
        ' Logged before LoadData because the reload moves the bound date box to another form;
        ' logging here records the deleted form's start date.
        UpdateLogfile("Leave form", "ลบใบลา-" & lblName.Text, Format(ccbLeave_DateS.Value, "dd/MM/yy"), "")
        LoadData(tmpID)
        Return True
    End Function

    ''' <summary>
    ''' True (and a message) when the requested days touch a date the company blocked for leave
    ''' (TAM_LeaveBlockDate).
    ''' </summary>
    Function CkLeaveBlock() As Boolean
        ' Re-reads every blocked date of the company on each call and keeps the rows in
        ' TAM_LeaveBlockDate.
        Dim dt As DataTable = da_Table.GetDataTable("SELECT * FROM TAM_LeaveBlockDate Where CompanyID=@p1", "TAM_LeaveBlockDate", _
            New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@p1", Val(LoginTime.ID_Company & ""))})
        TAM_LeaveBlockDate = dt.Select()
        Dim dS As Date = ccbLeave_DateS.Value.Date
        ' Only mode 1 with an end date checks a range; other modes check the start day alone.
        ' Start 10th, end 12th and a blocked 11th give 11 >= 10 and 11 <= 12, so True.
        Dim dE As Date = If(mccType_Leave.Value = 1 AndAlso Not ccbLeave_DateE.IsNullDate, ccbLeave_DateE.Value.Date, dS)
        For Each r As DataRow In TAM_LeaveBlockDate
            Dim d As Date = CDate(r("Date")).Date
            If d >= dS And d <= dE Then
                ' Stops at the first blocked date found, so only one message is shown.
                MessageBox.Show(TMsg.คำเตือน & " : " & Format(d, "dd/MMM/yyyy") & "  " & r("Remark") & "", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return True
            End If
        Next
        Return False
    End Function
#End Region

#Region "Leave rights"
    ''' <summary>
    ''' Leave days from S to E for person ID, leaving out the days the person's schedule marks as
    ''' holidays (TAM_Work CKH, or the shift template when the month has no schedule). Holiday
    ''' dates found are listed in Holidays.
    ''' </summary>
    Function Calวันลาหักวันหยุด(ByVal ID As String, ByVal S As Date, ByVal E As Date, ByRef Holidays As String) As Integer
        ' Counts days from S to E inclusive, one database query per day. For S = 1st and E = 3rd
        ' with the 2nd marked holiday, n = 2 and Holidays holds that date followed by a space. E
        ' before S returns 0 with an empty list.
        Dim n As Integer = 0
        Holidays = ""
        Dim d As Date = S.Date
        Do While d <= E.Date
            ' The CKH column is picked by day number, e.g. the 7th reads CKH7. The shift template
            ' is queried only when the person's month schedule left @c null, through a missing row
            ' or a null flag.
            Dim ckh As Object = New connExecute("").ExecuteScalar(String.Format( _
                "declare @c bit; SELECT @c=CKH{1} FROM TAM_Work Where PersonID={0} and work_Month={2} and Work_Year={3}; " & _
                "if @c is null SELECT @c=CKH{1} FROM TAM_ShifttemplateDetail Where ID_Shifttemplate=(SELECT ID_Shifttemplate FROM TAP_DataTime Where PersonID={0}) and work_Month={2} and Work_Year={3}; " & _
                "select @c", CLng(Val(ID)), d.Day, d.Month, d.Year), Nothing)
            ' A null or missing flag counts as a working day, so a person with no schedule at all
            ' gets every day counted.
            If Not IsDBNull(ckh) AndAlso ckh IsNot Nothing AndAlso CBool(ckh) Then
                Holidays &= Format(d, "dd/MM/yy") & " "
            Else
                n += 1
            End If
            d = d.AddDays(1)
        Loop
        Return n
    End Function

    ''' <summary>
    ''' Right (tmpL) and use this year (tmpL2) of leave kind ID_Leave for the person, in minutes;
    ''' Tmp_TotalLeave is what is left. The right comes from the company's rule for the person's
    ''' leave level (TAM_ConfigLeave); annual leave (1) uses the person's own balance.
    ''' </summary>
    Sub Load_Leav(ByVal ID_Leave As Object, ByVal Level As Object)
        ' All three results are reset first so an early exit leaves zeros rather than the previous
        ' kind's values.
        tmpL = 0
        tmpL2 = 0
        Tmp_TotalLeave = 0
        ' No leave kind or no person gives zero rights and zero use.
        If Trim(ID_Leave & "") = "" OrElse Val(tmpID) = 0 Then Exit Sub
        Dim p As New SqlClient.SqlParameter("@p1", Val(tmpID))
        Dim t As DataTable = da_Table.GetDataTable("SELECT PNT_Person.TypeProcessSalary, TAP_DataTime.* FROM PNT_Person INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID Where PNT_Person.PersonID=@p1", "T", New SqlClient.SqlParameter() {p})
        ' HP is minutes per leave day: the monthly rate when TypeProcessSalary is "M", else the
        ' daily rate. A person's HperUser in H:MM form overrides it, e.g. "7:30" gives 7 * 60 + 30
        ' = 450.
        HP = If(t.Rows.Count > 0 AndAlso t.Rows(0)("TypeProcessSalary") & "" = "M", LoginTime.HP_M, LoginTime.HP_D)
        If t.Rows.Count > 0 AndAlso t.Columns.Contains("HperUser") AndAlso t.Rows(0)("HperUser") & "" <> "" Then
            Dim h() As String = Split(t.Rows(0)("HperUser") & "", ":")
            ' A value without a colon keeps the salary-type default.
            If h.Length > 1 Then HP = Val(h(0)) * 60 + Val(h(1))
        End If
        If Val(ID_Leave) = 1 And t.Rows.Count > 0 Then
            Dim r As DataRow = t.Rows(0)
            ' Annual right is the new plus moved balance in minutes. With HP 480, 10 + 2 days, 3 +
            ' 0 hours and 30 + 0 minutes give 12 * 480 + 3 * 60 + 30 = 5970.
            tmpL = (Val(r("New_Annal_D") & "") + Val(r("Move_Annal_D") & "")) * HP + (Val(r("New_Annal_H") & "") + Val(r("Move_Annal_H") & "")) * 60 + Val(r("New_Annal_M") & "") + Val(r("Move_Annal_M") & "")
        Else
            Dim c As DataTable = da_Table.GetDataTable("SELECT LeaveD, LeaveH, LeaveM FROM TAM_ConfigLeave Where Leave_Level=@p1 and ID_Company=@p2 and ID_Leave=@p3", "C", _
                New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@p1", Val(Level & "")), New SqlClient.SqlParameter("@p2", Val(LoginTime.ID_Company & "")), New SqlClient.SqlParameter("@p3", Val(ID_Leave & ""))})
            ' Other kinds use the company rule for the leave level; with no matching rule tmpL
            ' stays 0.
            If c.Rows.Count > 0 Then tmpL = Val(c.Rows(0)("LeaveD") & "") * HP + Val(c.Rows(0)("LeaveH") & "") * 60 + Val(c.Rows(0)("LeaveM") & "")
        End If
        Dim i As Integer = CInt(Val(ID_Leave))
        ' Use is summed only for kinds 1 to 21, each from its own LeaveI/LeaveD column pair, e.g.
        ' kind 5 sums LeaveI5 + LeaveD5. It covers the calendar year of the start date, or the
        ' current year when the date is null. Other kinds keep tmpL2 at 0.
        If i >= 1 And i <= 21 Then
            Dim y As Integer = If(ccbLeave_DateS.IsNullDate, Now.Year, ccbLeave_DateS.Value.Year)
            Dim u As Object = New connExecute("").ExecuteScalar(String.Format("SELECT SUM(LeaveI{0} + LeaveD{0}) FROM TAM_TimeDay Where PersonID={1} and YEAR(WorkDay)={2}", i, CLng(Val(tmpID)), y), Nothing)
            tmpL2 = Val(u & "")
        End If
        ' A negative remainder means the use has passed the right.
        Tmp_TotalLeave = CInt(tmpL - tmpL2)
    End Sub
#End Region

#Region "Handlers"
    ''' <summary>
    ''' Order matters: company switches come first for P_LeavePath, combos before any binding, and
    ''' CkloadData before SetDataBindings because the bindings need the DataLoad table LoadData
    ''' creates.
    ''' </summary>
    Private Sub frmLeaveForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FMain.Text = TMsg.ระบบเวลา
        LoadCompanySetup()
        ButtonBar1.Groups(0).ContainerControl.Controls.Add(gexTree)
        gexTree.Dock = DockStyle.Fill
        MenuItem3.Text = LoginTime.L_Cmb1
        MenuItem4.Text = LoginTime.L_Cmb2
        MenuItem5.Text = LoginTime.L_Cmb3
        MenuItem6.Text = LoginTime.L_Cmb4
        MenuItem7.Text = LoginTime.L_Cmb5
        MenuItem8.Text = LoginTime.L_Cmb6
        Load_DataSelect()
        LoadNavigation()
        CkloadData()
        SetDataBindings()
        ModuleToolBar.ToolsBarADE(tlbMenubar, M_Num.mDBType.NORMAL, Ck_codeMenu)
        ' The form opens in view mode: entry groups and certificate buttons are off and CkAED is
        ' empty.
        GroupBox1.Enabled = False
        GroupBox3.Enabled = False
        GroupBox4.Enabled = False
        GroupBox5.Enabled = False
        ckDoc_Sick.Enabled = False
        Button4.Enabled = False
        Button5.Enabled = False
        CkAED = ""
        StatusBarPanel2.Text = TMsg.สถานะปกติ
    End Sub

    ''' <summary>
    ''' Adds a group level on column GroupBy of the person list.
    ''' </summary>
    Private Sub SetGroup()
        ' Each call adds one more group level, so two menu picks nest groups; MenuItem1 clears
        ' them. GroupBy must name a column of the person grid.
        Dim GroupEx As New Janus.Windows.GridEX.GridEXGroup
        GroupEx.Column = gexTree.RootTable.Columns(GroupBy)
        GroupEx.GroupPrefix = ""
        gexTree.RootTable.Groups.Add(GroupEx)
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        gexTree.RootTable.Groups.Clear()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        GroupBy = "PositionNameT"
        SetGroup()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        GroupBy = "Cmb1NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        GroupBy = "Cmb2NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        GroupBy = "Cmb3NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        GroupBy = "Cmb4NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        GroupBy = "Cmb5NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        GroupBy = "Cmb6NameT"
        SetGroup()
    End Sub

    ''' <summary>
    ''' Runs the day process over the requested days of this person.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Needs a chosen person; the reload afterwards shows what CalProcess changed.
        If tmpID = "" Then Exit Sub
        CalProcess()
        LoadData(tmpID)
    End Sub

    ''' <summary>
    ''' Shows the company's rules for the chosen leave kind beside the form.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Sends the picked leave kind to the note window before showing it, so the note matches
        ' the combo.
        frLeaveNote.L = mcc_Type_Leave.Value
        frLeaveNote.LHD()
        frLeaveNote.Show()
    End Sub

    ''' <summary>
    ''' Attaches a medical certificate; the file is copied under P_LeavePath when the form is saved.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Only remembers the file; Data_SaveEdit copies it. Cancelling keeps any earlier choice.
        Using dlg As New OpenFileDialog
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            F_upload = dlg.FileName
            doc_sick_filename.Text = IO.Path.GetFileName(dlg.FileName)
            ckDoc_Sick.Checked = True
        End Using
    End Sub

    ''' <summary>
    ''' With F_upload empty, Data_SaveEdit skips the copy, and the stored filename becomes empty.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        F_upload = ""
        doc_sick_filename.Text = ""
    End Sub

    ''' <summary>
    ''' Both tickboxes only change LoadData's filter, so a reload is enough.
    ''' </summary>
    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        LoadData(tmpID)
    End Sub

    Private Sub ckShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckShow.Click
        LoadData(tmpID)
    End Sub

    ''' <summary>
    ''' Only the second-level sick groups under the chosen first-level group are offered.
    ''' </summary>
    Private Sub Mcctype2_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mcctype2.DropDown
        ' With no first-level group chosen the filter is empty and every second-level group is
        ' offered; a chosen value of 3 gives "TAM_GroupSick1ID=3". The filter stays on the shared
        ' view after closing.
        If Not ds_Table.Tables.Contains("TAM_GroupSick2") Then Exit Sub
        Dim dv As DataView = ds_Table.Tables("TAM_GroupSick2").DefaultView
        dv.RowFilter = If(Mcctype1.Text & "" = "", "", "TAM_GroupSick1ID=" & Val(Mcctype1.Value & ""))
    End Sub

    ''' <summary>
    ''' A picked second-level group also sets its first-level group.
    ''' </summary>
    Private Sub Mcctype2_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mcctype2.CloseUp
        ' Looks the picked group up in the loaded table and copies its parent, unless that parent
        ' is null.
        If Not ds_Table.Tables.Contains("TAM_GroupSick2") OrElse Mcctype2.Text & "" = "" Then Exit Sub
        Dim r() As DataRow = ds_Table.Tables("TAM_GroupSick2").Select("TAM_GroupSick2ID=" & Val(Mcctype2.Value & ""))
        If r.Length > 0 AndAlso Not IsDBNull(r(0)("TAM_GroupSick1ID")) Then Mcctype1.Value = r(0)("TAM_GroupSick1ID")
    End Sub

    ''' <summary>
    ''' In add mode, touching a date marks the new form as changed.
    ''' </summary>
    Private Sub ccbLeave_DateS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbLeave_DateS.Click
        If CkAED = "A" Then ckAdd_Save = True
    End Sub

    Private Sub ccbLeave_DateE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbLeave_DateE.Click
        If CkAED = "A" Then ckAdd_Save = True
    End Sub

    ''' <summary>
    ''' A new end date recounts the leave days, as leaving the box does.
    ''' </summary>
    Private Sub ccbLeave_DateE_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbLeave_DateE.CloseUp
        ' Reuses ccbLeave_DateE_LostFocus so picking a date and leaving the box recount the same
        ' way.
        ccbLeave_DateE_LostFocus(sender, e)
    End Sub

    ''' <summary>
    ''' Deleted forms are struck out in red, rejected ones grey.
    ''' </summary>
    Private Sub gexLeaveForm_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexLeaveForm.FormattingRow
        ' Only record rows are styled; a missing StatusDel or Approve column is caught and leaves
        ' the row plain. Deletion is tested first, so a deleted and rejected form shows as
        ' deleted.
        If e.Row.RowType <> Janus.Windows.GridEX.RowType.Record Then Exit Sub
        Try
            Dim st As New Janus.Windows.GridEX.GridEXFormatStyle
            If Val(e.Row.Cells("StatusDel").Value & "") = 1 Then
                st.ForeColor = Color.Red
                st.FontStrikeout = Janus.Windows.GridEX.TriState.True
                e.Row.RowStyle = st
            ElseIf e.Row.Cells("Approve").Value & "" = "N" Then
                st.ForeColor = Color.Gray
                e.Row.RowStyle = st
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the medical certificate of the form.
    ''' </summary>
    Private Sub gexLeaveForm_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexLeaveForm.LinkClicked
        ' Builds P_LeavePath\PersonID\filename, the shape Data_SaveEdit copies to, and opens it
        ' with its associated program only if it exists.
        Dim f As String = gexLeaveForm.GetValue("doc_sick_filename") & ""
        If f = "" OrElse P_LeavePath = "" Then Exit Sub
        Dim p As String = P_LeavePath & "\" & gexLeaveForm.GetValue("PersonID") & "\" & f
        If IO.File.Exists(p) Then Process.Start(p)
    End Sub

    ''' <summary>
    ''' Another form picked outside edit mode shows its leave kind's rights.
    ''' </summary>
    Private Sub gexLeaveForm_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexLeaveForm.SelectionChanged
        ' Only in view mode; in add or edit mode Cal_N works out the rights instead.
        If CkAED <> "" Then Exit Sub
        ckEdit = False
        Load_Leav(mcc_Type_Leave.Value, LeaveDataTime)
    End Sub

    Private Sub gexTree_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexTree.Click
        CkloadData()
    End Sub

    ''' <summary>
    ''' Group headers show how many people they hold.
    ''' </summary>
    Private Sub gexTree_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTree.FormattingRow
        ' Adds the group's record count to its caption.
        If e.Row.RowType = Janus.Windows.GridEX.RowType.GroupHeader Then
            e.Row.GroupCaption = e.Row.GroupCaption & " (" & e.Row.GetRecordCount(e.Row.Table) & " " & TMsg.คน & ")"
        End If
    End Sub

    Private Sub mccType_Leave_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccType_Leave.CloseUp
        rdo3()
    End Sub

    ''' <summary>
    ''' Moves the person list to the typed code and shows that person; CK reports whether a match
    ''' was found.
    ''' </summary>
    Sub FindPersonID()
        Dim CK As Boolean
        da_Navigation.FindNavigation(Me, Trim(mcc_PersonID.Text), "PersonCode", "Navigation", ds_Navigation, CK)
        If CK = True Then
            CkloadData()
        Else
            MessageBox.Show(TMsg.ไม่พบข้อมูลที่ค้นหา, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub mcc_PersonID_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_PersonID.CloseUp
        If mcc_PersonID.Text = "" Then Exit Sub
        FindPersonID()
        ' The box is emptied after each search so the next pick starts fresh.
        mcc_PersonID.Text = ""
    End Sub

    Private Sub mcc_PersonID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mcc_PersonID.KeyPress
        ' Handled stops the Enter key from reaching the box after the search has run.
        If e.KeyChar = vbCr AndAlso mcc_PersonID.Text <> "" Then
            FindPersonID()
            e.Handled = True
        End If
    End Sub

    Private Sub mcc_Type_Leave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_Type_Leave.Click
        If CkAED = "A" Then ckAdd_Save = True
    End Sub

    Private Sub mcc_Type_Leave_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mcc_Type_Leave.KeyPress
        If CkAED = "A" Then ckAdd_Save = True
    End Sub

    ''' <summary>
    ''' Enter on a typed leave kind works out its rights as picking it does.
    ''' </summary>
    Private Sub mcc_Type_Leave_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mcc_Type_Leave.KeyUp
        If e.KeyCode = Keys.Enter Then Cal_N()
    End Sub

    Private Sub rdoType_Money_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoType_Money.CheckedChanged
        ' In edit mode any change to the paid choice marks the form as changed.
        If CkAED = "E" Then ckEdit = True
    End Sub

    ''' <summary>
    ''' Total of a time leave: end less start, less the shift break that falls inside (see
    ''' M_CalLeavBreak.getTotalTime), once both times are complete.
    ''' </summary>
    Private Sub CalLeaveTime()
        ' Recomputes only when both times parse as TimeSpan, so partial text such as "08:" skips
        ' the work. Any error from getTotalTime leaves the previous total in place.
        Dim tS, tE As TimeSpan
        If Not TimeSpan.TryParse(txt_leave_TimeS.Text.Trim, tS) OrElse Not TimeSpan.TryParse(txt_leave_TimeE.Text.Trim, tE) Then Exit Sub
        Try
            txt_leave_TimeTotal.Text = getTotalTime(CInt(Val(tmpID)), ccbLeave_DateS.Value.Date, txt_leave_TimeS.Text.Trim, txt_leave_TimeE.Text.Trim)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txt_leave_TimeS_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_leave_TimeS.KeyUp
        CalLeaveTime()
    End Sub

    Private Sub txt_leave_TimeS_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_leave_TimeS.TextChanged
        ' TextChanged recomputes only in add or edit mode, so values set by binding in view mode
        ' are not recalculated; KeyUp recomputes on every key.
        If CkAED <> "" Then CalLeaveTime()
    End Sub

    Private Sub txt_leave_TimeE_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_leave_TimeE.KeyUp
        CalLeaveTime()
    End Sub

    Private Sub txt_leave_TimeE_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_leave_TimeE.TextChanged
        If CkAED <> "" Then CalLeaveTime()
    End Sub
#End Region
End Class
