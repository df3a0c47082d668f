' Shows employees' TAP_DataChie rows for a chosen year, month and period, filtered by group range
' or person-code range, and keeps the company's SickRefund and SickRefundYear settings in
' TAM_SETUPCompany_ByCustomer. The load handler runs first. It fills the navigation list and month
' lookups, puts the toolbar in its normal state, wires the filter handlers, loads the lookup
' tables, and reads or creates the company settings row. Radio clicks and combo close-ups all end
' in Load_DataOption, which adds a filter to the base person query and rebinds gexPerson. Toolbar
' buttons are dispatched by Tag: Add and Edit unlock the two settings boxes, Save writes them in a
' transaction, and Normal locks them again. ds_Table holds every lookup and result table, and each
' one is cleared before it is refilled.
#Region " Imports "

Imports System.Data
Imports System.Data.SqlClient
Imports System.IO.StringReader
Imports System.IO.TextReader
Imports System.IO.IOException
Imports System.Security.Permissions
Imports System.Security
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop

#End Region

Partial Public Class frmSickRefund
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#Region " Data table "

#End Region

#End Region

#Region " Option Data "

    ''' <summary>
    ''' Sends every filter radio button and all four range combos to the same reload path. It is
    ''' called once from the load handler; calling it again would attach duplicate handlers, so each
    ''' event would reload the grid twice.
    ''' </summary>
    Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click

        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp

        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    ''' <summary>
    ''' Closing a range combo first checks the radio button that matches it, chosen by the combo's
    ''' Name. Picking a value therefore also switches the filter mode before the reload. The names
    ''' must match the designer names exactly; any other sender only reloads.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As EventArgs)
        Dim Mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender
        Select Case Mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()
    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Builds an extra condition from the checked radio button and appends it to the person query
    ''' for the chosen period. With rdb_Cm1, a group value of 3 and a range of 10 to 20 gives " and
    ''' (PNT_Person.Cmb3ID between 10 and 20) ". A blank group combo exits without reloading. A
    ''' group value of 0 or less leaves Str empty, so no extra filter is added.
    ''' </summary>
    Sub Load_DataOption()
        Dim cYear, cMonth, cPeriod As Integer
        Dim Str As String
        If rdb_All.Checked Then Str = ""
        If rdb_Cm1.Checked Then
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                Str = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked Then
            ' Single quotes are doubled so a code containing an apostrophe stays inside its SQL
            ' literal. The range compares strings, so codes sort as text: "100" falls between "1"
            ' and "2".
            Str = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ' These clears are wrapped because the tables only exist after the first query has created
        ' them, so the first call raises and the exception is swallowed.
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("TAP_ TAP_DataChie").Clear()
        Catch ex As Exception

        End Try

        cYear = ccmYear.Value.Year
        cMonth = mccMonth.Value
        cPeriod = Val(ccmPeriod.Text & "")
        ' When Case_ is 1, the join always uses Month_ 0 and Period_ 0 with the chosen year.
        ' Otherwise, a month or period of 0 stops the method after the clears above, and the grid
        ' shows no rows.
        If Case_ = 1 Then
            cMonth = 0
            cPeriod = 0
        ElseIf cMonth = 0 Or cPeriod = 0 Then
            Exit Sub
        End If
        ' The period conditions sit inside the join, so only persons with a matching TAP_DataChie
        ' row appear. LoginTime.L_Wh supplies the base WHERE clause that Str extends with "and".
        sqlStr = LoginTime.sqlPersonName & ",PNT_Person.StartDate, PNT_Person.PassDate," & "TAP_DataChie.* " & LoginTime.sqlForm & _
                 "  INNER JOIN  TAP_DataChie ON (PNT_Person.PersonID =  TAP_DataChie.PersonID" & _
                 " and   TAP_DataChie.Period_ =" & cPeriod & _
                 " and   TAP_DataChie.Year_=" & cYear & _
                 " and TAP_DataChie.Month_ =" & cMonth & ")  " & _
                 " " & LoginTime.L_Wh & "  " & Str & "   Order by PNT_Person.PersonCode "

        ' The result table name must stay identical here, in the Clear above and in the grid
        ' binding, or old rows would remain or the grid would bind to a different table.
        da_.GetDataset(ds_Table, sqlStr, "TAP_ TAP_DataChie", False)
        gexPerson.SetDataBinding(ds_Table, "TAP_ TAP_DataChie")
    End Sub
    ''' <summary>
    ''' Fills the lookup tables for the filter combos: person codes, six distinct group lists, the
    ''' group selector and the diligent drop-down. Only CM1 is bound to combos here. Rdb_IDEmp is
    ''' bound later by SetEmp, and CM2 to CM6 are only loaded into ds_Table.
    ''' </summary>
    Sub Load_DataSelect()
        '-------------id----------------
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        '----------------CmbID1------------------------
        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        '----------------CmbID2------------------------
        Try
            ds_Table.Tables("CM2").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        '----------------CmbID3------------------------
        Try
            ds_Table.Tables("CM3").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        '----------------CmbID4------------------------
        Try
            ds_Table.Tables("CM4").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        '----------------CmbID5------------------------
        Try
            ds_Table.Tables("CM5").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        '----------------CmbID6------------------------
        Try
            ds_Table.Tables("CM6").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' The Value of the bound group selector is the number Load_DataOption places into the Cmb
        ' column name.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
        Diligent()
    End Sub
    ''' <summary>
    ''' Loads this company's diligent names and IDs, ordered by name, into the first drop-down of
    ''' gexPerson so grid cells can show names for IDs. It expects the grid layout to define at
    ''' least one drop-down.
    ''' </summary>
    Sub Diligent()
        Try
            ds_Table.Tables("Diligent").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT   Diligent_Name,ID_Diligent " & _
                 " FROM TAM_SetDiligent Where ID_Company=" & LoginTime.ID_Company & " Order by Diligent_Name"
        da_Table.GetDataset(ds_Table, sqlStr, "Diligent", False)
        gexPerson.DropDowns(0).SetDataBinding(ds_Table, "Diligent")
    End Sub

#End Region
#Region " Set Navigation (Move,Add,delete.......) "

    ''' <summary>
    ''' Runs the same query as Diligent but into a separate dataset, so moving between records does
    ''' not disturb the grid's drop-down. The record count is shown in StatusBarPanel5.
    ''' </summary>
    Sub LoadNavigation()
        ds_Navigation.Clear()
        sqlStr = "SELECT   Diligent_Name,ID_Diligent " & _
                 " FROM TAM_SetDiligent Where ID_Company=" & LoginTime.ID_Company & " Order by Diligent_Name"
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count
    End Sub

    ''' <summary>
    ''' Loads the record at the current navigation position by reading its ID_Diligent; an empty
    ''' list loads with an empty ID.
    ''' </summary>
    Sub CkloadData()

        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "ID_Diligent", "Navigation") & "")
        Else
            LoadData("")
        End If


    End Sub

    ''' <summary>
    ''' Reloads ds_DataLoad with the TAM_SetDiligent row whose ID equals Val(ID) and remembers the
    ''' ID in tmpID. A non-numeric ID becomes 0 through Val.
    ''' </summary>
    Sub LoadData(ByVal ID As String)
        ds_DataLoad.Clear()

        sqlStr = "SELECT * " & _
                " FROM TAM_SetDiligent Where ID_Diligent=" & Val(ID)

        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)

        If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then

        End If

        tmpID = ID

    End Sub
#Region " Set ToolBar  "

    ''' <summary>
    ''' Dispatches on the button's Tag after Val, so a missing or non-numeric tag becomes 0 and
    ''' matches no case.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case Val(e.Button.Tag & "")
            Case 1  '''''''''''############Add  Click''''''''''##########################

                ' Add and Edit differ only in toolbar layout and the CkAED letter. Both unlock the
                ' same two settings boxes, and Save reads CkAED to set ckAdd or ckEdit.
                ToolsBarADE(tlbMenubar, mDBType.Add, "") '  จัดการ Tools Bar
                CkAED = "A" ' เพิ่ม
                ckAdd = False  ' Check การบันทึก
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม '"สถานะเพิ่ม"
                txtDateRefund.Enabled = True
                txtDateRefundYear.Enabled = True
            Case 2 '''''''''''############Edit  Click''''''''''########################

                SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, False, False, False, True, "") '  จัดการ Tools Bar
                CkAED = "E" ' แก้ไข
                ckEdit = False  ' Check การบันทึก
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข '"สถานะแก้ไข"
                txtDateRefund.Enabled = True
                txtDateRefundYear.Enabled = True
            Case 3 '''''''''''############Del  Click''''''''''##########################

            Case 4 '''''''''''############Save  Click''''''''''##########################
                ' Save always issues an UPDATE for the company row, whether the mode is A or E;
                ' the load handler inserts that row with defaults when it is missing. SickRefund
                ' is concatenated into the SQL as a number, while SickRefundYear goes through the
                ' "?" placeholder as @P1. Val turns "2.5" into 2.5 and non-numeric text into 0.
                If CkAED = "A" Then ckAdd = True
                If CkAED = "E" Then ckEdit = True
                Try

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " Update TAM_SETUPCompany_ByCustomer  set SickRefund =" & Val(txtDateRefund.Text & "") & _
                                " , SickRefundYear = ?" & _
                                "  Where   ID_Company =" & LoginTime.ID_Company
                    '=====================Print Command String==============================

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    ' The parameter is added after cmdConnection and before Transaction and
                    ' ExecuteNonQuery. This is the same order the insert in the load handler uses.
                    cExecute.sqlParameter_Value("@P1", "F", Val(txtDateRefundYear.Text & ""))
                    '=====================End Print Command String==========================
                    cExecute.Transaction()

                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    'If the transaction throws an exception the roll back 
                    cExecute.Rollback()
                    ' After a rollback, Exit Select skips the success message. CkAED keeps its A
                    ' or E value, so the boxes stay unlocked for another Save.
                    MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Select

                End Try


                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Case 5  '''''''''''############Normal Case''''''''''##########################

                ' Returns the toolbar to the same state the load handler sets, clears the mode
                ' flags, reloads the navigation list and locks both settings boxes.
                SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "") '      จัดการ Tools Bar
                CkAED = ""
                ckEdit = False  ' Check การบันทึก
                ckAdd = False  ' Check การบันทึก
                LoadNavigation()
                StatusBarPanel2.Text = TMsg.สถานะปกติ '"สถานะปกติ"
                txtDateRefundYear.Enabled = False
                txtDateRefund.Enabled = False

            ' Each move shifts the position in ds_Navigation, then CkloadData reloads the record
            ' at the new position.
            Case 6  '''''''''''############MoveFist  Click''''''''''##########################
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 7  '''''''''''############MovePrevious  Click''''''''''##########################
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 8  '''''''''''############MoveNext  Click''''''''''##########################
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 9  '''''''''''############Move Last  Click''''''''''##########################
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 10 '''''''''''############Inquiry  Click''''''''''##########################

            Case 11 '''''''''''############Sort  Click''''''''''##########################

            Case 12 '''''''''''############Utility  Click''''''''''##########################

            Case 13 ' EXIT
                Me.Close()
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Deletes the TAM_SetDiligent row with the numeric ID, without a transaction. It returns True
    ''' whenever ExecuteNonQuery does not throw; exceptions pass to the caller.
    ''' </summary>
    Function Data_Delete(ByVal id As String) As Boolean
        cExecute = New connExecute("")
        cmdsqlStr = "Delete From TAM_SetDiligent Where ID_Diligent=" & Val(id)

        '=====================Print Command String==============================
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        '=====================End Print Command String==========================
        cExecute.ExecuteNonQuery()

        Return True
    End Function
#End Region

    ''' <summary>
    ''' Binds both employee combos to the person-code table on first click only. The load handler
    ''' resets ckcomboEmp, so this happens once per form instance. DoEvents lets pending UI messages
    ''' run before the binding.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
    End Sub
    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub
    ''' <summary>
    ''' Order on load: navigation list and first record, date defaults, the TAM_Month table shared
    ''' by three month combos, normal toolbar, filter handlers, lookup tables, grid column captions
    ''' from LoginTime labels, then the company settings.
    ''' </summary>
    Private Sub frmDiligent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        LoadNavigation()
        CkloadData()
        ccb2.Value = Now()
        ccb1.Value = Now()
        ccmYear.Value = Now()
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        CCMN1.Value = Now()
        CCMN2.SetDataBinding(ds_Table, "TAM_Month")
        CCMo1.Value = Now()
        CCMo2.SetDataBinding(ds_Table, "TAM_Month")

        SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "") '  จัดการ Tools Bar
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        setOptinClick()
        Load_DataSelect()

        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        gexPerson.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4
        gexPerson.Tables(0).Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5
        gexPerson.Tables(0).Columns("Cmb6NameT").Caption = LoginTime.L_Cmb6
        '---------------------------------------------------------------------------------------------

        sqlStr = " SELECT  * " & _
               " FROM   TAM_SETUPCompany_ByCustomer  Where ID_Company=" & LoginTime.ID_Company
        ' If the company row exists, both boxes show its values through Val. If it is absent, the
        ' defaults 2.5 and 30 are inserted and shown. A failed insert is rolled back silently, and
        ' the boxes still show the defaults.
        da_.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany_ByCustomer", False)
        If ds_Table.Tables("TAM_SETUPCompany_ByCustomer").Rows.Count > 0 Then

            txtDateRefund.Text = Val(ds_Table.Tables("TAM_SETUPCompany_ByCustomer").Rows(0)("SickRefund") & "")

            txtDateRefundYear.Text = Val(ds_Table.Tables("TAM_SETUPCompany_ByCustomer").Rows(0)("SickRefundYear") & "")
        Else

            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into TAM_SETUPCompany_ByCustomer(ID_Company,SickRefund , SickRefundYear )  " _
                            & "   Values (" & LoginTime.ID_Company & ",2.5 , 30) "
                '=====================Print Command String==============================

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                '=====================End Print Command String==========================
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception
                'If the transaction throws an exception the roll back 
                cExecute.Rollback()

            End Try

            txtDateRefund.Text = "2.5"
            txtDateRefundYear.Text = "30"

        End If
        ' When Case_ is 1, the form switches to a yearly layout. It hides the month and period
        ' selectors, which Load_DataOption then ignores by forcing 0, and hides columns fL1 and
        ' fL4 and Button2.
        If Case_ = 1 Then
            TabPage1.Text = "สวัสดิการเงินจูงใจไม่ลาป่วย (ประจำปี)"
            ccmPeriod.Visible = False
            mccMonth.Visible = False
            Label10.Visible = False
            Label5.Visible = False
            CmmRefynY.Value = Now
            CmmRefynM1.Value = Now
            CmmRefynM2.Value = Now
            gexPerson.Tables(0).Columns("fL1").Visible = False
            gexPerson.Tables(0).Columns("fL4").Visible = False
            Button2.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Opens the GroupBox2 panel prefilled with the current year, month and period, and hides the
    ''' action buttons. When Case_ is 1, GroupBox4 takes GroupBox2's position instead and the year
    ''' picker is hidden. This method does not make the buttons visible again.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        GroupBox2.Visible = True
        XpGradientPanel2.Visible = True
        CCMN1.Value = ccmYear.Value
        CCMN2.Value = mccMonth.Value
        CCMN3.Text = Val(ccmPeriod.Text & "")
        Button1.Visible = False
        Button2.Visible = False
        Button3.Visible = False
        Button4.Visible = False
        Button6.Visible = False
        If Case_ = 1 Then
            GroupBox2.Visible = False
            GroupBox4.Visible = True
            GroupBox4.Top = GroupBox2.Top
            GroupBox4.Left = GroupBox2.Left
            GroupBox4.BringToFront()
            ccmYear.Visible = False
            Label11.Visible = False
        End If
    End Sub

End Class
