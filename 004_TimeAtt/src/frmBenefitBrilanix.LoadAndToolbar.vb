' Builds and drives a form that shows per-period bonus data, loaded from XML snapshots stored in
' TAP_BonusBrilanix, in a Janus grid. On load, Form Load builds the tables, binds the month list
' and filter combos, and wires the radio and combo events. Those events call Load_DataOption,
' which calls CkloadData. CkloadData merges each stored XML snapshot into the shared DsTmp "Data"
' table and hides company columns whose totals are not positive. Toolbar tag 4 writes "Data" back
' as XML with its schema, so a later reload can rebuild the same columns.
Imports TimeAtt.ModulClass
Imports TimeAtt.M_Declared
Imports TimeAtt.M_Num.mDBType
Imports TimeAtt.ModuleConnect
Imports System.Math
Imports TimeAtt.ModuleObject

Partial Public Class frmBenefitBrilanix
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Points the three radios at one click handler and the four range combos at one CloseUp
    ''' handler, so any filter change ends in Load_DataOption.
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
    ''' Checks the radio that matches the combo pair just closed, so the selected mode follows the
    ''' combo the user touched, then reloads.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim But As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)

        Select Case But.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Call Load_DataOption()
    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Returns without loading while month or period is still blank. Otherwise the period text goes
    ''' through Val, so "3" becomes period 3.
    ''' </summary>
    Sub Load_DataOption()


        If mccMonth.Text = "" Then
            Exit Sub
        End If
        If ccmPeriod.Text = "" Then
            Exit Sub
        End If
        Call CkloadData(ccmYear.Value.Year, mccMonth.Value, Val(ccmPeriod.Text))

    End Sub
  
    ''' <summary>
    ''' Fills the lookup tables in ds_Table. Each is cleared first, because GetDataset runs against
    ''' an existing dataset. On the first call a table is not there yet, the DataTableCollection
    ''' indexer returns Nothing, and the empty Catch absorbs the resulting exception.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try

        ' Person IDs and codes, filtered by the login's shared FROM and WHERE parts and sorted by
        ' code. SetEmp binds them later.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & _
                LoginTime.sqlForm & LoginTime.L_Wh & _
                "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)


        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Only CM1 is bound here, to both ends of the Cm1 range. CM2 to CM6 are loaded into the
        ' dataset without being bound in this method.
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)

        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")


       
        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
       
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' TAM_SelectGroup is filled by LoadTableMaster before mcc_SelectGroup is bound to it.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")


    End Sub
    ''' <summary>
    ''' Reads every stored snapshot for year Y_2, month M_2 and period P_2. When CheckBox1 is
    ''' checked, the company filter is dropped and snapshots of all companies are merged into one
    ''' view. The "Data" table must already exist, which is why Form Load runs CrateTable before the
    ''' first call.
    ''' </summary>
    Sub CkloadData(ByVal Y_2 As Integer, ByVal M_2 As Integer, ByVal P_2 As Integer)
        
        Try
            DsTmp.Tables("TAP_BonusBrilanix").Clear()
        Catch ex As Exception

        End Try
        If CheckBox1.Checked = True Then
            sqlStr = "SELECT Data_ from TAP_BonusBrilanix Where Y_=" & Y_2 & " and M_= " & M_2 & " and P_= " & P_2 & " "
        Else
            sqlStr = "SELECT Data_ from TAP_BonusBrilanix Where Y_=" & Y_2 & " and M_= " & M_2 & " and P_= " & P_2 & " and IDcompany=" & LoginTime.ID_Company
        End If
        da_Table.GetDataset(DsTmp, sqlStr, "TAP_BonusBrilanix", False)

        Try
            DsTmp.Tables("Data").Rows.Clear()
        Catch ex As Exception

        End Try

        ' Each Data_ value is XML text. It is written through a StreamWriter, flushed and rewound
        ' to the start so that ReadXml reads it from the first byte. Without the Seek, the read
        ' would begin at the end of the stream.
        For Each Dr As DataRow In DsTmp.Tables("TAP_BonusBrilanix").Rows
            Dim dtz As DataTable = New DataTable ' create you datatable
            Dim ms As New System.IO.MemoryStream()
            Dim sw As New System.IO.StreamWriter(ms)

            sw.Write(Dr("Data_")) 'is you string

            sw.Flush()
            ms.Seek(0, IO.SeekOrigin.Begin)
            dtz.ReadXml(ms)
            sw.Close()
            ms.Close()

            ' MissingSchemaAction.Add lets a snapshot bring in columns that "Data" lacks, such as
            ' another company's columns. preserveChanges True keeps pending edits on rows that
            ' match by key.
            DsTmp.Tables("Data").Merge(dtz, True, MissingSchemaAction.Add)
        Next

        gexPerson.DataBindings.Clear()
        gexPerson.SetDataBinding(DsTmp, "Data")
        ' For each company, the grid has a code column and a code plus "_M" column. For code "A",
        ' columns "A" and "A_M" are first shown, then each is hidden if its Sum total over the
        ' grid is 0 or less.
        For Each Dr As DataRow In ds_Table.Tables("COM_Company").Rows
            gexPerson.Tables(0).Columns(Dr("Company_Code") & "").Visible = True
            gexPerson.Tables(0).Columns(Dr("Company_Code") & "_M").Visible = True
            If gexPerson.GetTotal(gexPerson.RootTable.Columns(Dr("Company_Code") & ""), Janus.Windows.GridEX.AggregateFunction.Sum) <= 0 Then
                gexPerson.Tables(0).Columns(Dr("Company_Code") & "").Visible = False
            End If
            If gexPerson.GetTotal(gexPerson.RootTable.Columns(Dr("Company_Code") & "_M"), Janus.Windows.GridEX.AggregateFunction.Sum) <= 0 Then
                gexPerson.Tables(0).Columns(Dr("Company_Code") & "_M").Visible = False
            End If

        Next

    End Sub
    ''' <summary>
    ''' Replaces the rows of "Data" with the TAM_SetDiligent row or rows whose ID_Diligent equals
    ''' Val(ID).
    ''' </summary>
    Sub LoadData(ByVal ID As String)

        Try
            DsTmp.Tables("Data").Rows.Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT * FROM TAM_SetDiligent Where ID_Diligent=" & Val(ID)
        da_DataLoad.GetDataset(DsTmp, sqlStr, "Data", False)


    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Dispatches on the button Tag. CkAED records the mode as "A" (add), "E" (edit) or ""
        ' (normal), and the status bar shows the matching message.
        Select Case e.Button.Tag
            Case 1
                Call ToolsBarADE(tlbMenubar, M_Num.mDBType.Add, "")
                CkAED = "A"
                ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม

            Case 2
                Call SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, "")
                CkAED = "E"
                ckEdit = False
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
                ' In edit mode, the eleven attendance columns are switched to the Text column
                ' type. Tag 5 switches the same list back, so a column added here must be added
                ' there as well.
                gexPerson.Tables(0).Columns("Late").ColumnType = Janus.Windows.GridEX.ColumnType.Text
                gexPerson.Tables(0).Columns("ABS").ColumnType = Janus.Windows.GridEX.ColumnType.Text
                gexPerson.Tables(0).Columns("Stop").ColumnType = Janus.Windows.GridEX.ColumnType.Text
                gexPerson.Tables(0).Columns("W/O").ColumnType = Janus.Windows.GridEX.ColumnType.Text
                gexPerson.Tables(0).Columns("Mill").ColumnType = Janus.Windows.GridEX.ColumnType.Text
                gexPerson.Tables(0).Columns("OFF").ColumnType = Janus.Windows.GridEX.ColumnType.Text
                gexPerson.Tables(0).Columns("Forg").ColumnType = Janus.Windows.GridEX.ColumnType.Text
                gexPerson.Tables(0).Columns("Vac").ColumnType = Janus.Windows.GridEX.ColumnType.Text
                gexPerson.Tables(0).Columns("Sick").ColumnType = Janus.Windows.GridEX.ColumnType.Text
                gexPerson.Tables(0).Columns("Extra").ColumnType = Janus.Windows.GridEX.ColumnType.Text
                gexPerson.Tables(0).Columns("Behave").ColumnType = Janus.Windows.GridEX.ColumnType.Text

            Case 3

            Case 4
                ' The merged all-company view cannot be stored under a single company's ID.
                If CheckBox1.Checked = True Then Exit Select
                ' WriteSchema embeds column definitions in the XML, which CkloadData's
                ' DataTable.ReadXml needs to rebuild the table. The bytes are decoded as UTF-8,
                ' matching what WriteXml emits by default, and stored under the chosen year,
                ' month, period and the login's company.
                Dim stream As New System.IO.MemoryStream()
                DsTmp.Tables("Data").WriteXml(stream, System.Data.XmlWriteMode.WriteSchema)
                SaveData_inDataBase(System.Text.Encoding.UTF8.GetString(stream.ToArray()), ccmYear.Value.Year, mccMonth.Value, Val(ccmPeriod.Text.Trim()), LoginTime.ID_Company)
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 5
                ' Returns to normal mode: both flags are cleared and the same eleven columns get
                ' the type given by CType(5, ColumnType).
                Call SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
                CkAED = ""
                ckEdit = False
                ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะปกติ
                gexPerson.Tables(0).Columns("Late").ColumnType = CType(5, Janus.Windows.GridEX.ColumnType)
                gexPerson.Tables(0).Columns("ABS").ColumnType = CType(5, Janus.Windows.GridEX.ColumnType)
                gexPerson.Tables(0).Columns("Stop").ColumnType = CType(5, Janus.Windows.GridEX.ColumnType)
                gexPerson.Tables(0).Columns("W/O").ColumnType = CType(5, Janus.Windows.GridEX.ColumnType)
                gexPerson.Tables(0).Columns("Mill").ColumnType = CType(5, Janus.Windows.GridEX.ColumnType)
                gexPerson.Tables(0).Columns("OFF").ColumnType = CType(5, Janus.Windows.GridEX.ColumnType)
                gexPerson.Tables(0).Columns("Forg").ColumnType = CType(5, Janus.Windows.GridEX.ColumnType)
                gexPerson.Tables(0).Columns("Vac").ColumnType = CType(5, Janus.Windows.GridEX.ColumnType)
                gexPerson.Tables(0).Columns("Sick").ColumnType = CType(5, Janus.Windows.GridEX.ColumnType)
                gexPerson.Tables(0).Columns("Extra").ColumnType = CType(5, Janus.Windows.GridEX.ColumnType)
                gexPerson.Tables(0).Columns("Behave").ColumnType = CType(5, Janus.Windows.GridEX.ColumnType)

            Case 6

            Case 7

            Case 8

            Case 9

            Case 10

            Case 11

            Case 12

            Case 13
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Deletes every TAM_SetDiligent row with ID_Diligent equal to Val(id). It returns True
    ''' whatever the command affects.
    ''' </summary>
    Function Data_Delete(ByVal id As String) As Boolean

        cExecute = New connExecute("")
        cmdsqlStr = "Delete From TAM_SetDiligent Where ID_Diligent=" & Val(id)
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>
    ''' Binds the employee range combos on the first click only. The ckcomboEmp flag prevents
    ''' rebinding, and Form Load resets it to False. DoEvents lets pending window messages run
    ''' before the binding.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()

            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If

    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        Call SetEmp()
    End Sub
    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        Call SetEmp()
    End Sub
    Private Sub frmDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the "admin" login is prompted. If the entered text matches the expected code,
        ' CheckBox1 appears and the all-company view becomes possible. Pressing Enter leaves the
        ' form in normal single-company mode.
        If LoginTime.L_User = "admin" Then
            If InputBox(TMsg.ป้อนรหัส & ".......(กรณีที่ต้องการให้แสดงข้อมูลทุกบริษัท หรือกด Enter เข้าระบบปกติ)", TMsg.รหัสผ่าน & ".......", "") = "ADMIN_PASSWORD_PLACEHOLDER" Then
                CheckBox1.Visible = True
            End If
        End If

        Call CrateTable()

        ckcomboEmp = False
        ' Runs with year, month and period 0 to bind the grid to "Data" before the date controls
        ' hold real values. setOptinClick is attached only afterwards, so the initial setup does
        ' not fire reloads.
        Call CkloadData(0, 0, 0)
        ccmYear.Value = Now
        Ts.Value = Now
        TE.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")

        SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        Call setOptinClick()
        Call Load_DataSelect()

        ccb2.Value = Now.Date

    End Sub

End Class
