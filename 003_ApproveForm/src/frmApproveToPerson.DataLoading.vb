' Loads and shows the approval setup for one group. LoadData fills ds_DataLoad with the group's
' member rows and its group record, picking the table family from m_OtLeave and the query shape
' from iCmb. loadDataSelect binds the member grid to that data, fills ds_Table with persons
' through LoadPerson, binds every person picker to it and offers levels 1 to 7 in
' mcc_approveotgroup, so LoadData must run first. _ClickAdd empties both loaded tables and adds
' one blank group row for a new entry, with SetToolbarADE switching the toolbar state. Option
' Compare Text makes every = test on m_OtLeave and Sys.Lang ignore case, so "OT" matches "ot".
Option Compare Text

Partial Public Class frmApproveToPerson
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the "pnt_person" lookup table that LoadPerson fills and the six person pickers and the
    ''' gexTree dropdown bind to.
    ''' </summary>
    Private ds_Table As DataSet
    Private da_Table As Mydata
    ''' <summary>
    ''' Fills ds_DataLoad with the "TAM_ApprovecmbShow" and "TAM_Approvegroup" tables in LoadData.
    ''' </summary>
    Private da_DataLoad As Mydata
    Public WithEvents tlbMenubar As Tiger.ToolBar
    Friend WithEvents Sta_showcode As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Sta_showrecord As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' Indexed by iCmb and by 1 to 7 in loadDataSelect, so it needs at least eight elements.
    ''' </summary>
    Private strCbmName() As String
    Friend WithEvents sta_status As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mcc_approveotgroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents gexLeaveForm As Janus.Windows.GridEX.GridEX

    ''' <summary>
    ''' A value of 7 selects the person-based member query; any other value is spliced into table
    ''' and column names, so 3 reads PNM_Cmb3 joined on Cmb3ID.
    ''' </summary>
    Public Property iCmb As Integer

    Private Sub LoadData()
        ' While this flag is set the method returns at once and the loaded data is left untouched.
        If chkPos_noEvent Then Exit Sub
        ' Any exception from clearing is swallowed and loading still goes on.
        Try
            ds_DataLoad.Clear()
        Catch ex As Exception
        End Try
        Dim str As String
        ' The same group id filters both the member query and the group query below.
        Dim xGroupID As Decimal = GetGropID
        'Load Combo
        If iCmb = 7 Then
            If m_OtLeave = "ot" Then
                str = String.Format("select TAM_ApproveCmb.*,PNT_Person.personcode as code,isnull(PNM_Initial.Initial{0},'-') + ' ' +  isnull(PNT_Person.Fname{0},'-') + ' ' +  isnull(PNT_Person.Lname{0},'-') AS name,PNT_Person.personid,groupcode from TAM_ApproveCmb left outer join pnt_person on TAM_ApproveCmb.cmbid = pnt_person.personid left outer join PNM_Initial on pnt_person.initialid = PNM_Initial.initialid left outer join TAM_ApproveGroup on TAM_ApproveCmb.groupid = TAM_ApproveGroup.groupid where TAM_ApproveGroup.companyid={1} and TAM_ApproveCmb.groupid = {2} and PNT_Person.ResignStatus = 1 and PNT_Person.chkDeletePerson = 1 ", Sys.Lang, m_CompanyID, xGroupID)
            ElseIf m_OtLeave = "leave" Then
                str = String.Format("select TAM_ApproveLeaveCmb.*,PNT_Person.personcode as code,isnull(PNM_Initial.Initial{0},'-') + ' ' +  isnull(PNT_Person.Fname{0},'-') + ' ' +  isnull(PNT_Person.Lname{0},'-') AS name,PNT_Person.personid,groupcode from TAM_ApproveLeaveCmb left outer join pnt_person on TAM_ApproveLeaveCmb.cmbid = pnt_person.personid left outer join PNM_Initial on pnt_person.initialid = PNM_Initial.initialid left outer join TAM_ApproveLeaveGroup on TAM_ApproveLeaveCmb.groupid = TAM_ApproveLeaveGroup.groupid where TAM_ApproveLeaveGroup.companyid={1} and TAM_ApproveLeaveCmb.groupid = {2}  and PNT_Person.ResignStatus = 1 and PNT_Person.chkDeletePerson = 1 ", Sys.Lang, m_CompanyID, xGroupID)
            ElseIf m_OtLeave = "welfare" Then
                str = String.Format("select TAM_ApproveWelfareCmb.*,PNT_Person.personcode as code,isnull(PNM_Initial.Initial{0},'-') + ' ' +  isnull(PNT_Person.Fname{0},'-') + ' ' +  isnull(PNT_Person.Lname{0},'-') AS name,PNT_Person.personid,groupcode from TAM_ApproveWelfareCmb left outer join pnt_person on TAM_ApproveWelfareCmb.cmbid = pnt_person.personid left outer join PNM_Initial on pnt_person.initialid = PNM_Initial.initialid left outer join TAM_ApproveWelfareGroup on TAM_ApproveWelfareCmb.groupid = TAM_ApproveWelfareGroup.groupid where TAM_ApproveWelfareGroup.companyid={1} and TAM_ApproveWelfareCmb.groupid = {2}  and PNT_Person.ResignStatus = 1 and PNT_Person.chkDeletePerson = 1 ", Sys.Lang, m_CompanyID, xGroupID)
            ElseIf m_OtLeave = "allowance" Then
                str = String.Format("select TAM_ApproveAllowanceCmb.*,PNT_Person.personcode as code,isnull(PNM_Initial.Initial{0},'-') + ' ' +  isnull(PNT_Person.Fname{0},'-') + ' ' +  isnull(PNT_Person.Lname{0},'-') AS name,PNT_Person.personid,groupcode from TAM_ApproveAllowanceCmb left outer join pnt_person on TAM_ApproveAllowanceCmb.cmbid = pnt_person.personid left outer join PNM_Initial on pnt_person.initialid = PNM_Initial.initialid left outer join TAM_ApproveAllowanceGroup on TAM_ApproveAllowanceCmb.groupid = TAM_ApproveAllowanceGroup.groupid where TAM_ApproveAllowanceGroup.companyid={1} and TAM_ApproveAllowanceCmb.groupid = {2}  and PNT_Person.ResignStatus = 1 and PNT_Person.chkDeletePerson = 1 ", Sys.Lang, m_CompanyID, xGroupID)
            ElseIf m_OtLeave = "trainning" Then
                str = String.Format("select TAM_ApproveTrainningCmb.*,PNT_Person.personcode as code,isnull(PNM_Initial.Initial{0},'-') + ' ' +  isnull(PNT_Person.Fname{0},'-') + ' ' +  isnull(PNT_Person.Lname{0},'-') AS name,PNT_Person.personid,groupcode from TAM_ApproveTrainningCmb left outer join pnt_person on TAM_ApproveTrainningCmb.cmbid = pnt_person.personid left outer join PNM_Initial on pnt_person.initialid = PNM_Initial.initialid left outer join TAM_ApproveTrainningGroup on TAM_ApproveTrainningCmb.groupid = TAM_ApproveTrainningGroup.groupid where TAM_ApproveTrainningGroup.companyid={1} and TAM_ApproveTrainningCmb.groupid = {2}  and PNT_Person.ResignStatus = 1 and PNT_Person.chkDeletePerson = 1 ", Sys.Lang, m_CompanyID, xGroupID)
            Else
                ' Any other m_OtLeave value, including an empty one, falls through to the
                ' TimeInout tables.
                str = String.Format("select TAM_ApproveTimeInoutCmb.*,PNT_Person.personcode as code,isnull(PNM_Initial.Initial{0},'-') + ' ' +  isnull(PNT_Person.Fname{0},'-') + ' ' +  isnull(PNT_Person.Lname{0},'-') AS name,PNT_Person.personid,groupcode from TAM_ApproveTimeInoutCmb left outer join pnt_person on TAM_ApproveTimeInoutCmb.cmbid = pnt_person.personid left outer join PNM_Initial on pnt_person.initialid = PNM_Initial.initialid left outer join TAM_ApproveTimeInoutGroup on TAM_ApproveTimeInoutCmb.groupid = TAM_ApproveTimeInoutGroup.groupid where TAM_ApproveTimeInoutGroup.companyid={1} and TAM_ApproveTimeInoutCmb.groupid = {2}  and PNT_Person.ResignStatus = 1 and PNT_Person.chkDeletePerson = 1 ", Sys.Lang, m_CompanyID, xGroupID)
            End If
        Else
            If m_OtLeave = "ot" Then
                ' Here {0} is iCmb and {3} is Sys.Lang, so iCmb 2 with Lang "T" reads
                ' PNM_Cmb2.Cmb2nameT as name and Cmb2Code as code. This branch applies no person
                ' status filter.
                str = String.Format("select TAM_ApproveCmb.*,pnm_cmb{0}.Cmb{0}name{3} as name,pnm_cmb{0}.Cmb{0}Code as code,groupcode from TAM_ApproveCmb left outer join PNM_Cmb{0} on TAM_ApproveCmb.cmbid = PNM_Cmb{0}.Cmb{0}ID left outer join TAM_ApproveGroup on TAM_ApproveCmb.groupid = TAM_ApproveGroup.groupid where TAM_ApproveGroup.companyid={1} and TAM_ApproveCmb.groupid = {2}", iCmb, m_CompanyID, xGroupID, Sys.Lang)
            ElseIf m_OtLeave = "leave" Then
                str = String.Format("select TAM_ApproveLeaveCmb.*,pnm_cmb{0}.Cmb{0}name{3} as name,pnm_cmb{0}.Cmb{0}Code as code,groupcode from TAM_ApproveLeaveCmb left outer join PNM_Cmb{0} on TAM_ApproveLeaveCmb.cmbid = PNM_Cmb{0}.Cmb{0}ID left outer join TAM_ApproveLeaveGroup on TAM_ApproveLeaveCmb.groupid = TAM_ApproveLeaveGroup.groupid where TAM_ApproveLeaveGroup.companyid={1} and TAM_ApproveLeaveCmb.groupid = {2}", iCmb, m_CompanyID, xGroupID, Sys.Lang)
            ElseIf m_OtLeave = "welfare" Then
                str = String.Format("select TAM_ApproveWelfareCmb.*,pnm_cmb{0}.Cmb{0}name{3} as name,pnm_cmb{0}.Cmb{0}Code as code,groupcode from TAM_ApproveWelfareCmb left outer join PNM_Cmb{0} on TAM_ApproveWelfareCmb.cmbid = PNM_Cmb{0}.Cmb{0}ID left outer join TAM_ApproveWelfareGroup on TAM_ApproveWelfareCmb.groupid = TAM_ApproveWelfareGroup.groupid where TAM_ApproveWelfareGroup.companyid={1} and TAM_ApproveWelfareCmb.groupid = {2}", iCmb, m_CompanyID, xGroupID, Sys.Lang)
            ElseIf m_OtLeave = "allowance" Then
                str = String.Format("select TAM_ApproveAllowanceCmb.*,pnm_cmb{0}.Cmb{0}name{3} as name,pnm_cmb{0}.Cmb{0}Code as code,groupcode from TAM_ApproveAllowanceCmb left outer join PNM_Cmb{0} on TAM_ApproveAllowanceCmb.cmbid = PNM_Cmb{0}.Cmb{0}ID left outer join TAM_ApproveAllowanceGroup on TAM_ApproveAllowanceCmb.groupid = TAM_ApproveAllowanceGroup.groupid where TAM_ApproveAllowanceGroup.companyid={1} and TAM_ApproveAllowanceCmb.groupid = {2}", iCmb, m_CompanyID, xGroupID, Sys.Lang)
            ElseIf m_OtLeave = "trainning" Then
                str = String.Format("select TAM_ApproveTrainningCmb.*,pnm_cmb{0}.Cmb{0}name{3} as name,pnm_cmb{0}.Cmb{0}Code as code,groupcode from TAM_ApproveTrainningCmb left outer join PNM_Cmb{0} on TAM_ApproveTrainningCmb.cmbid = PNM_Cmb{0}.Cmb{0}ID left outer join TAM_ApproveTrainningGroup on TAM_ApproveTrainningCmb.groupid = TAM_ApproveTrainningGroup.groupid where TAM_ApproveTrainningGroup.companyid={1} and TAM_ApproveTrainningCmb.groupid = {2}", iCmb, m_CompanyID, xGroupID, Sys.Lang)
            Else
                str = String.Format("select TAM_ApproveTimeInoutCmb.*,pnm_cmb{0}.Cmb{0}name{3} as name,pnm_cmb{0}.Cmb{0}Code as code,groupcode from TAM_ApproveTimeInoutCmb left outer join PNM_Cmb{0} on TAM_ApproveTimeInoutCmb.cmbid = PNM_Cmb{0}.Cmb{0}ID left outer join TAM_ApproveTimeInoutGroup on TAM_ApproveTimeInoutCmb.groupid = TAM_ApproveTimeInoutGroup.groupid where TAM_ApproveTimeInoutGroup.companyid={1} and TAM_ApproveTimeInoutCmb.groupid = {2}", iCmb, m_CompanyID, xGroupID, Sys.Lang)
            End If
        End If

        ' Stored as "TAM_ApprovecmbShow", which loadDataSelect binds to gexLeaveForm and _ClickAdd
        ' clears.
        da_DataLoad.GetDataset(ds_DataLoad, str, "TAM_ApprovecmbShow")

        ' Group header from the same table family as the member query; its first row supplies the
        ' pattern read below.
        If m_OtLeave = "ot" Then
            str = "select * from TAM_ApproveGroup where groupid = " & xGroupID
        ElseIf m_OtLeave = "leave" Then
            str = "select * from TAM_ApproveLeaveGroup where groupid = " & xGroupID
        ElseIf m_OtLeave = "welfare" Then
            str = "select * from TAM_ApproveWelfareGroup where groupid = " & xGroupID
        ElseIf m_OtLeave = "allowance" Then
            str = "select * from TAM_ApproveAllowanceGroup where groupid = " & xGroupID
        ElseIf m_OtLeave = "trainning" Then
            str = "select * from TAM_ApproveTrainningGroup where groupid = " & xGroupID
        Else
            str = "select * from TAM_ApproveTimeInoutGroup where groupid = " & xGroupID
        End If
        da_DataLoad.GetDataset(ds_DataLoad, str, "TAM_Approvegroup")

        Try
            ' Shows the 1-based position of gexTree's current row over its row count, so the third
            ' of ten rows shows 3/10. Any failure here is ignored.
            Sta_showrecord.Text = String.Format("รายการที่ {0:n0}/{1:n0}", gexTree.GetRow.Position + 1, gexTree.RowCount)
            Sta_showcode.Text = GetGropCode
        Catch ex As Exception
        End Try

        ' The pattern boxes apply only to the JALTELIX_30 process with leave groups. Other
        ' combinations leave the boxes as they were.
        If Sys.TypeCaseProcess = TypeCaseProcess.JALTELIX_30 AndAlso m_OtLeave = "leave" Then
            ' All six boxes are emptied first so values from the group shown before do not remain
            ' when the new group has no pattern.
            ComboBox1.Visible = True
            Label4.Visible = True
            Me.txtJALTELIX1.Text = ""
            Me.txtJALTELIX2.Text = ""
            Me.txtJALTELIX3.Text = ""
            Me.txtJALTELIX4.Text = ""
            Me.txtJALTELIX5.Text = ""
            Me.txtJALTELIX6.Text = ""

            Try
                ' Appending "" turns a DBNull column into an empty string; a missing table or
                ' missing row throws and lands in the Catch below.
                Dim JALTELIXApprovePattern As String = ds_DataLoad.Tables("TAM_Approvegroup").Rows(0)("JALTELIXApprovePattern") & ""

                ' An empty pattern leaves all six boxes blank.
                If JALTELIXApprovePattern = "" Then
                    Exit Sub
                End If
                ' The queue hands the boxes out in order, so the pattern "A,B,C" fills boxes 1 to
                ' 3 and leaves 4 to 6 empty.
                Dim queue1 As New Queue(Of System.Windows.Forms.TextBox)
                queue1.Enqueue(txtJALTELIX1)
                queue1.Enqueue(txtJALTELIX2)
                queue1.Enqueue(txtJALTELIX3)
                queue1.Enqueue(txtJALTELIX4)
                queue1.Enqueue(txtJALTELIX5)
                queue1.Enqueue(txtJALTELIX6)

                Dim patterns As String() = JALTELIXApprovePattern.Split(","c)

                For Each pattern As String In patterns
                    ' A seventh part would call Dequeue on an empty queue, which throws and is
                    ' caught below.
                    queue1.Dequeue.Text = pattern
                Next

            Catch ex As Exception
                ' Any failure blanks all six boxes, so a partly filled set is never shown.
                txtJALTELIX1.Text = ""
                txtJALTELIX2.Text = ""
                txtJALTELIX3.Text = ""
                txtJALTELIX4.Text = ""
                txtJALTELIX5.Text = ""
                txtJALTELIX6.Text = ""
            End Try
        End If

    End Sub


    Private Sub loadDataSelect()
        ' Needs the "TAM_ApprovecmbShow" table that LoadData creates.
        gexLeaveForm.SetDataBinding(ds_DataLoad, "TAM_ApprovecmbShow")

        If Sys.Lang = "E" Then
            ' Column captions take the level's name from strCbmName(iCmb): English when Sys.Lang
            ' is "E", Thai for any other value.
            gexLeaveForm.RootTable.Columns("CmbCode").Caption = String.Format("Code {0}", strCbmName(iCmb))
            gexLeaveForm.RootTable.Columns("CmbName").Caption = String.Format("Name {0}", strCbmName(iCmb))
        Else
            gexLeaveForm.RootTable.Columns("CmbCode").Caption = String.Format("รหัส {0}", strCbmName(iCmb))
            gexLeaveForm.RootTable.Columns("CmbName").Caption = String.Format("ชื่อ {0}", strCbmName(iCmb))
        End If

        Dim xChk As Boolean? = False
        ' Any failure reading ShowAllCompany from the config row, such as a missing column or a
        ' value that cannot convert, falls back to False.
        Try
            xChk = CType(TAM_ConfigProgramTime_Row()("ShowAllCompany"), Boolean?)
        Catch ex As Exception
            xChk = False
        End Try

        ' LoadPerson must fill "pnt_person" before the pickers below are bound to it.
        LoadPerson(xChk.Value)
        mcc_PersonID1.SetDataBinding(ds_Table, "pnt_person")
        mcc_PersonID2.SetDataBinding(ds_Table, "pnt_person")
        mcc_PersonID3.SetDataBinding(ds_Table, "pnt_person")
        mcc_PersonID4.SetDataBinding(ds_Table, "pnt_person")
        mcc_PersonID5.SetDataBinding(ds_Table, "pnt_person")
        mcc_PersonID6.SetDataBinding(ds_Table, "pnt_person")

        ' The first dropdown of gexTree shares the same person table as the six pickers.
        CType(gexTree.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "pnt_person")

        Dim dt_OtLeave As New DataTable
        Dim dr_OtLeave As DataRow

        dt_OtLeave.Columns.Add("id", GetType(Integer))
        dt_OtLeave.Columns.Add("name", GetType(String))

        ' One row per level 1 to 7, named from strCbmName, so the picker lists every level and
        ' then selects the current iCmb.
        For i As Integer = 1 To 7
            dr_OtLeave = dt_OtLeave.NewRow
            dr_OtLeave("id") = i
            dr_OtLeave("name") = strCbmName(i)
            dt_OtLeave.Rows.Add(dr_OtLeave)
        Next
        mcc_approveotgroup.DataSource = dt_OtLeave
        mcc_approveotgroup.Value = iCmb

    End Sub

    ''' <summary>
    ''' Fills ds_Table's "pnt_person" with one display string per person; xShowAll switches between
    ''' the current company and every company.
    ''' </summary>
    Private Sub LoadPerson(ByVal xShowAll As Boolean)

        ' The company_code column is shown only when all companies are listed, because only that
        ' query returns it.
        mcc_PersonID1.DropDownList.Columns("company_code").Visible = xShowAll
        mcc_PersonID2.DropDownList.Columns("company_code").Visible = xShowAll
        mcc_PersonID3.DropDownList.Columns("company_code").Visible = xShowAll
        mcc_PersonID4.DropDownList.Columns("company_code").Visible = xShowAll
        mcc_PersonID5.DropDownList.Columns("company_code").Visible = xShowAll
        mcc_PersonID6.DropDownList.Columns("company_code").Visible = xShowAll

        Dim strsql As String
        If Sys.Lang = "E" Then
            ' The personcode column is reused to hold code plus full name, with '-' for any
            ' missing name part.
            strsql = "select PNT_Person.personid,PNT_Person.personcode + ' ' + isnull(PNM_Initial.InitialE,'-') + ' ' +  isnull(PNT_Person.FnameE,'-') + ' ' +  isnull(PNT_Person.LnameE,'-') AS personcode "
        Else
            strsql = "select PNT_Person.personid,PNT_Person.personcode + ' ' + isnull(PNM_Initial.InitialT,'-') + ' ' +  isnull(PNT_Person.FnameT,'-') + ' ' +  isnull(PNT_Person.LnameT,'-') AS personcode "
        End If

        If xShowAll = False Then
            ' Current-company query: it appends Sys.SqlForm and Sys.L_Wh, restricts to m_CompanyID
            ' and sorts by person code.
            strsql = strsql & Sys.SqlForm & Sys.L_Wh & " and PNT_Person.CompanyID=" & m_CompanyID & " Order by PNT_Person.PersonCode"
        Else
            ' All-companies query: it adds company_code through an inner join to com_company and
            ' keeps only persons with ResignStatus = 1 and chkDeletePerson = 1.
            strsql &= ",company_code"
            strsql = strsql & Sys.SqlForm & " inner join com_company on pnt_person.companyid = com_company.id_company "
            strsql &= " where PNT_Person.ResignStatus = 1 and PNT_Person.chkDeletePerson = 1 Order by PNT_Person.PersonCode"
        End If

        Try
            ' Earlier rows are removed so that repeated calls do not pile up rows; an exception
            ' from this step is ignored.
            ds_Table.Tables("pnt_person").Clear()
        Catch ex As Exception
        End Try
        da_Table.GetDataset(ds_Table, strsql, "pnt_person")
    End Sub

    Private Sub SetToolbarADE(Optional ByVal xType As mDBType = mDBType.NORMAL)
        ' A NORMAL request with no rows in the "navigation" binding becomes the NODATA toolbar
        ' state; any other type is passed through unchanged.
        If xType = mDBType.NORMAL AndAlso Me.BindingContext(ds_Navigation, "navigation").Count <= 0 Then
            Sys.ToolsBarADE(tlbMenubar, mDBType.NODATA)
        Else
            Sys.ToolsBarADE(tlbMenubar, xType)
        End If
        ' Button 10 ends up disabled with an empty tooltip after every state change, whatever
        ' ToolsBarADE set.
        tlbMenubar.Buttons(10).Enabled = False
        tlbMenubar.Buttons(10).ToolTipText = ""

    End Sub

#Region "ADD"
    Private Sub _ClickAdd()
        ' The pattern boxes are emptied so a new group starts with no pattern.
        Me.txtJALTELIX1.Text = ""
        Me.txtJALTELIX2.Text = ""
        Me.txtJALTELIX3.Text = ""
        Me.txtJALTELIX4.Text = ""
        Me.txtJALTELIX5.Text = ""
        Me.txtJALTELIX6.Text = ""

        SetToolbarADE(mDBType.Add)
        sta_status.Text = TMsg.สถานะเพิ่ม

        ' Constraint checks are turned off so that the blank row added below is accepted while its
        ' columns are still empty.
        ds_DataLoad.EnforceConstraints = False
        ds_DataLoad.Tables("TAM_Approvegroup").Clear()
        ds_DataLoad.Tables("TAM_ApprovecmbShow").Clear()

        ' A single empty group row is added for the user to fill, and the member table stays
        ' empty.
        Dim dr As DataRow = ds_DataLoad.Tables("TAM_Approvegroup").NewRow
        ds_DataLoad.Tables("TAM_Approvegroup").Rows.Add(dr)
    End Sub
#End Region

End Class
