''' <summary>
''' Computes a per-person allowance for a chosen year, month and period, writes the results to
''' TAP_DataChie, and shows them in a grid that can be narrowed to all people, a range within one
''' grouping field, or a range of person codes. Load binds the month list, wires the filter handlers
''' and fills the lookup tables, all of them named tables in the one shared DataSet ds_Table.
''' Button1 first deletes every TAP_DataChie row for the chosen year, month and period, then inserts
''' new rows through Cal_Skill when LoginTime.TypeProcess is 14 and through Cal otherwise. Every
''' change of month, period or filter reruns Load_DataOption, which requeries the grid. Button3
''' hands the same year, month and period to the payroll form, and Button4 exports a copy of the
''' grid's table.
''' </summary>
Public Class frmDalbelio
    ''' <summary>
    ''' Holds the "Navigation" table that the toolbar's delete and move cases work on through the
    ''' form's BindingContext.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared store for every lookup list, the grid source and the working tables Person and
    ''' CkSunday; each load clears and refills one named table, so the other tables stay as they
    ''' are.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' "A" after toolbar Add, "E" after Edit and "" after Cancel; the Save case uses it to choose
    ''' between Data_SaveAdd and Data_SaveEdit.
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit, ckAdd As Boolean
    ''' <summary>
    ''' Key passed to Data_Delete and Data_SaveEdit by the toolbar handler.
    ''' </summary>
    Dim tmpID As String
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Becomes True once SetEmp has bound both person-code combos, so the binding is done on the
    ''' first click only; Load resets it to False.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Routes the three filter options and the four range combos to shared handlers, so any change
    ''' of filter requeries the grid. Load calls it once; a second call would attach each handler
    ''' again and make each click reload twice.
    ''' </summary>
    Public Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click

        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp

    End Sub
    ''' <summary>
    ''' The matching option is checked before Load_DataOption runs, so this reload uses the range
    ''' just chosen.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim _mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        _mcc = sender
        ' The case is chosen only by control name, and these four names are the combos wired in
        ' setOptinClick.
        Select Case _mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()
    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Builds an extra condition from the checked filter option and requeries the grid. With the
    ''' group option checked and no group text, it returns before the query, so the grid keeps its
    ''' previous rows.
    ''' </summary>
    Public Sub Load_DataOption()
        ' WH stays Nothing when no branch assigns it, for example when the group value is 0 or
        ' less; VB concatenates Nothing as an empty string, so the query then has no extra filter.
        Dim WH As String
        If rdb_All.Checked = True Then
            WH = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Sub
            End If
            ' For example, group value 3 with a range from 5 to 9 gives " and (PNT_Person.Cmb3ID
            ' between 5 and 9) ". A blank range combo becomes 0 through Val.
            If mcc_SelectGroup.Value > 0 Then
                WH = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Codes are compared as text, and each quote is doubled, so a code O'N becomes 'O''N'
            ' in the condition. Codes A001 and A050 give between 'A001' and 'A050'.
            WH = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ' Clearing a table that is not yet in the DataSet throws; the empty Catch lets the first
        ' load go on.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("TAP_ TAP_DataChie").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' The inner join keeps only people who have a TAP_DataChie row for the chosen period, year
        ' and month. Period text that is not a number gives 0 through Val. WH starts with " and ",
        ' so it is placed after LoginTime.L_Wh and only narrows that condition.
        sqlStr = LoginTime.sqlPersonName & ",PNT_Person.StartDate, PNT_Person.PassDate,TAP_DataChie.* " & LoginTime.sqlForm & "  INNER JOIN  TAP_DataChie ON (PNT_Person.PersonID =  TAP_DataChie.PersonID and   TAP_DataChie.Period_ =" & Val(ccmPeriod.Text & "") & " and   TAP_DataChie.Year_=" & ccmYear.Value.Year & " and TAP_DataChie.Month_ =" & Val(mccMonth.Value & "") & ")   " & LoginTime.L_Wh & "  " & WH & "   Order by PNT_Person.PersonCode "

        ' The table name, including its inner space, is the key shared by the Clear above, the
        ' grid binding and Button4's check and copy; a rename must change all of them.
        da_.GetDataset(ds_Table, sqlStr, "TAP_ TAP_DataChie", False)


        gexPerson.SetDataBinding(ds_Table, "TAP_ TAP_DataChie")
    End Sub
    ''' <summary>
    ''' Fills the lookup lists: person codes for the code range, the distinct values of each of the
    ''' six grouping fields as CM1 to CM6, and the group list. The number n in CMn is the group
    ''' value that mcc_SelectGroup_CloseUp uses to pick which table the range combos show.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        ' Only filled here; SetEmp binds the person-code combos to this table later, on the first
        ' click.
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' The group range combos start on CM1 until a group is picked.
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

        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")


    End Sub
    Public Sub LoadNavigation()
    End Sub
    Public Sub CkloadData()
    End Sub
    Public Sub LoadData(ByVal ID As String)
    End Sub
    ''' <summary>
    ''' Dispatches on the clicked button's Tag. The move cases shift the Navigation position and
    ''' then call CkloadData for the new current row.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case M_Num.mDBType.Add
                ToolsBarADE(Me.tlbMenubar, mDBType.Add, "")
                CkAED = "A"
                ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม
            Case M_Num.mDBType.Edit
                SetToolsBar(Me.tlbMenubar, False, False, False, True, True, True, True, True, True, False, False, False, True, "")
                CkAED = "E"
                ckEdit = False
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
            Case M_Num.mDBType.Deleate
                ' Delete goes ahead only when the Navigation table exists and has rows.
                If ds_Navigation.Tables.Contains("Navigation") AndAlso ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
                    Dim ck As Boolean = True
                    ' Button2 is the default, so pressing Enter answers No and cancels the delete.
                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                    ck = Data_Delete(Me.tmpID)
                    If ck = True Then
                        ' Removes the row at the current binding position; AcceptChanges then
                        ' commits the removal inside the DataSet, so it does not stay as a pending
                        ' deleted row.
                        Me.BindingContext(ds_Navigation, "Navigation").RemoveAt(Me.BindingContext(ds_Navigation, "Navigation").Position)
                        ds_Navigation.AcceptChanges()
                        CkloadData()
                    End If
                End If
            Case M_Num.mDBType.Save
                If CkAED = "A" Then
                    Data_SaveAdd()
                    ckAdd = True
                End If
                If CkAED = "E" Then
                    Data_SaveEdit(Me.tmpID)
                    ckEdit = False
                End If
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Case M_Num.mDBType.Cancel
                SetToolsBar(Me.tlbMenubar, True, True, True, False, False, True, True, True, True, False, False, False, True, "")
                CkAED = ""
                ckEdit = False
                ckAdd = False
                LoadNavigation()
                StatusBarPanel2.Text = TMsg.สถานะปกติ

            Case M_Num.mDBType.MoveFrist
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case M_Num.mDBType.MovePrevious
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case M_Num.mDBType.MoveNext
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case M_Num.mDBType.MoveLast
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case M_Num.mDBType.Search
            Case M_Num.mDBType.Printer
            Case M_Num.mDBType.Print
            Case M_Num.mDBType.Close
                Me.Close()

        End Select
    End Sub
    Public Function Data_Delete(ByVal id As String) As Boolean
        Return Data_Delete
    End Function
    Public Function Data_SaveEdit(ByVal id As String) As Boolean
        Return Data_SaveEdit
    End Function
    Public Function Data_SaveAdd() As Boolean
        Return Data_SaveAdd
    End Function
    ''' <summary>
    ''' Deferred binding of both person-code combos to Rdb_IDEmp, which Load_DataSelect fills during
    ''' Load. DoEvents lets pending window messages run before the binding.
    ''' </summary>
    Public Sub SetEmp()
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
    ''' Order matters: the month list is bound and the default dates are set before the handlers are
    ''' wired and the lookups are loaded.
    ''' </summary>
    Private Sub frmDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        LoadNavigation()
        CkloadData()

        ' Both ends of the processing date range start at today, so Cal and Cal_Skill read a
        ' single day unless the user changes them.
        ccb2.Value = Now()
        ccb1.Value = Now()
        ccmYear.Value = Now()
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        SetToolsBar(Me.tlbMenubar, True, True, True, False, False, True, True, True, True, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        setOptinClick()
        Load_DataSelect()
        ' Skill mode: it hides Button2, hides the avg_ column because Cal_Skill writes 0 there,
        ' and widens Note_. The grid must already have both columns.
        If LoginTime.TypeProcess = 14 Then

            TabPage1.Text = "เงินค่าทักษะ"
            Button2.Visible = False
            gexPerson.Tables(0).Columns("avg_").Visible = False
            gexPerson.Tables(0).Columns("Note_").Width = 500
        End If
    End Sub
    ''' <summary>
    ''' Runs processing after a confirmation, and only when month and period text are filled in. The
    ''' form is disabled during the run, and Finally enables it again even if the calculation
    ''' throws.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        If Me.mccMonth.Text.Trim = "" Then
            Exit Sub
        End If
        If Me.ccmPeriod.Text.Trim = "" Then
            Exit Sub
        End If
        xgp1.Visible = True
        xgp2.Visible = True
        ' Forces the progress panels to paint before the long synchronous run starts.
        Me.Refresh()
        ' Only the non-skill path requeries the grid after processing.
        If LoginTime.TypeProcess = 14 Then
            Me.Enabled = False
            Try
                Call Cal_Skill()
            Finally
                Me.Enabled = True
            End Try
            xgp1.Visible = False
            xgp2.Visible = False
        Else


            Me.Enabled = False
            Try
                Call Cal()
            Finally
                Me.Enabled = True
            End Try
            Load_DataOption()
            xgp1.Visible = False
            xgp2.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Skill allowance. For each active person of the company, it reads the TAM_TimeDay days in the
    ''' ccb1 to ccb2 range that have Special4 above 0. L1 is the number of those days, Money_ is the
    ''' sum of Special4, Avg_ is 0 and Note_ lists the dates as dd/MMM.
    ''' </summary>
    Public Sub Cal_Skill()
        Dim dr, dr_ As DataRow
        Dim tmp As String
        ' Total(0) holds the person count and Total(1) the number processed; Cal(1) and Cal(2)
        ' hold the day count and the amount.
        Dim Total(2) As Long
        Dim tmpDate(2) As Date
        Dim Cal(3) As Double
        tmpDate(1) = Me.ccb1.Value
        tmpDate(2) = Me.ccb2.Value
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' Processing covers every person who matches these flags and the company, not only the
        ' rows the grid filter shows.
        sqlStr = "  Where (PNT_Person.Resignstatus=" & 1 & " and PNT_Person.chkDeletePerson=" & 1 & " and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  "
        sqlStr = LoginTime.sqlPersonName & "  " & LoginTime.sqlForm & " " & sqlStr & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        Total(0) = 0
        Total(1) = 0
        Total(2) = 0
        XtraProgressBar1.BarValue = 0
        Total(0) = ds_Table.Tables("Person").Rows.Count
        cExecute = New connExecute("")
        Try
            ' The delete commits in its own transaction before any insert, so the period stays
            ' empty until rows are inserted again. If the delete fails, it rolls back, shows the
            ' error and returns with nothing inserted.
            cmdsqlStr = "Delete TAP_DataChie  Where  Period_ =" & Val(Me.ccmPeriod.Text & "") & " and   Year_=" & Me.ccmYear.Value.Year
            cmdsqlStr = cmdsqlStr & " and Month_ =" & mccMonth.Value & "  "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        tmp = ""

        For Each dr In ds_Table.Tables("Person").Rows
            Total(1) = Total(1) + 1
            ' The progress value is Int(Total(1) / Total(0) * 100); for example, person 3 of 8
            ' gives Int(37.5) = 37. It is updated only while it is below BarMax. Total(0) cannot
            ' be 0 inside the loop, because the loop runs only when rows exist.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Total(1) / Total(0) * 100)
                XtraProgressBar1.TextBegin = dr.Item("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            Cal(1) = 0
            Cal(2) = 0
            Cal(3) = 0
            tmp = ""

            Try
                ds_Table.Tables("CkSunday").Clear()
                Reset()
            Catch ex As Exception
            End Try
            ' The between test includes both end dates of the range.
            sqlStr = "  select WorkDay,Special4   from TAM_TimeDay   Where PersonID=  " & dr.Item("Personid") & " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(tmpDate(1)) & "' and '" & ConvertDate(tmpDate(2)) & "')   and  Special4 > 0 "
            da_Table.GetDataset(ds_Table, sqlStr, "CkSunday", False)
            If ds_Table.Tables("CkSunday").Rows.Count > 0 Then
                For Each dr_ In ds_Table.Tables("CkSunday").Rows
                    ' For example, days with Special4 of 50 and 30 give L1 = 2, Money_ = 80 and a
                    ' two-date note.
                    Cal(2) = Cal(2) + Val(dr_.Item("Special4") & "")
                    Cal(1) += 1
                    If tmp = "" Then
                        tmp = tmp & Format(dr_.Item("WorkDay"), "dd/MMM")
                    Else
                        tmp = tmp & "," & Format(dr_.Item("WorkDay"), "dd/MMM")
                    End If
                Next
            Else
                ' A person with no qualifying day jumps to Here, so no row is inserted for that
                ' person.
                GoTo Here
            End If

            ' Rounds by formatting with CkDigi and converting the text back to Double.
            Cal(2) = Format(Cal(2), CkDigi)

            ' Each person's insert opens and commits its own transaction.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' The placeholders are positional, so parameters p1 to p8 must be added in this column
            ' order.
            cmdsqlStr = " INSERT INTO TAP_DataChie(PersonID, Year_, Month_, Period_,  L1, Money_, Avg_ ,Note_ )  VALUES(?,?,?,?,?,?,?,?) "

            cExecute.sqlStr = cmdsqlStr

            cExecute.cmdConnection()

            cExecute.sqlParameter_Value("@p1", "NM", dr.Item("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p4", "I", Val(Me.ccmPeriod.Text & ""))
            cExecute.sqlParameter_Value("@p5", "I", Cal(1))
            cExecute.sqlParameter_Value("@p6", "F", Cal(2))
            cExecute.sqlParameter_Value("@p7", "F", 0)
            cExecute.sqlParameter_Value("@p8", "NV", tmp)


            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
Here:       Application.DoEvents()
        Next

        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Sunday allowance. Only people with pay_SundaySolnedex &gt; 0 in TAP_DataTime are read, and
    ''' unlike Cal_Skill each of them gets a row, with L1 = 0 and Money_ = 0 when no Sunday counts.
    ''' </summary>
    Public Sub Cal()
        Dim dr, dr_ As DataRow
        Dim tmp As String
        Dim Total(2) As Long
        Dim tmpDate(2) As Date
        Dim Cal(3) As Double
        tmpDate(1) = Me.ccb1.Value
        tmpDate(2) = Me.ccb2.Value
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' Only people with a Sunday rate above 0 in TAP_DataTime are joined in; the grid filter is
        ' not applied.
        sqlStr = "  Where ( TAP_DataTime.pay_SundaySolnedex >0  )  and    (PNT_Person.Resignstatus=" & 1 & " and PNT_Person.chkDeletePerson=" & 1 & " and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  "
        sqlStr = LoginTime.sqlPersonName & " , PNT_Person.StartDate,TAP_DataTime.pay_SundaySolnedex " & LoginTime.sqlForm & " INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID " & sqlStr & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        Total(0) = 0
        Total(1) = 0
        Total(2) = 0
        XtraProgressBar1.BarValue = 0
        Total(0) = ds_Table.Tables("Person").Rows.Count
        cExecute = New connExecute("")
        Try
            cmdsqlStr = "Delete TAP_DataChie  Where  Period_ =" & Val(Me.ccmPeriod.Text & "") & " and   Year_=" & Me.ccmYear.Value.Year
            cmdsqlStr = cmdsqlStr & " and Month_ =" & mccMonth.Value & "  "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        tmp = ""

        For Each dr In ds_Table.Tables("Person").Rows
            Total(1) = Total(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Total(1) / Total(0) * 100)
                XtraProgressBar1.TextBegin = dr.Item("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            Cal(1) = 0
            Cal(2) = 0
            Cal(3) = 0
            tmp = ""

            Try
                ds_Table.Tables("CkSunday").Clear()
                Reset()
            Catch ex As Exception
            End Try
            ' DATEPART(DW, ...) = 1 picks Sundays under SQL Server's default DATEFIRST of 7;
            ' another DATEFIRST setting would select a different weekday.
            sqlStr = "  select DATEPART(DW ,workday) ,workday ,TimeIN, [TimeOut],[TypeOT],C_DayInc_D from dbo.TAM_TimeDay   Where PersonID=  " & dr.Item("Personid") & " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(tmpDate(1)) & "' and '" & ConvertDate(tmpDate(2)) & "')   and DATEPART(DW ,workday) =1 "
            da_Table.GetDataset(ds_Table, sqlStr, "CkSunday", False)
            If ds_Table.Tables("CkSunday").Rows.Count > 0 Then
                For Each dr_ In ds_Table.Tables("CkSunday").Rows
                    ' sqlStr is reused here as scratch for the "in|out" text of each day.
                    sqlStr = ""
                    ' A Sunday counts only when it has both a time in and a time out and
                    ' C_DayInc_D is above 0.
                    If dr_.Item("TimeIN") & "" <> "" And dr_.Item("TimeOut") & "" <> "" And Val(dr_.Item("C_DayInc_D") & "") > 0 Then

                        Cal(1) = Cal(1) + 1
                        If dr_.Item("TimeIN") & "" = "" Then
                            sqlStr = "-"
                        Else
                            sqlStr = Format(dr_.Item("TimeIN"), "HH:mm")
                        End If
                        sqlStr += "|"
                        If dr_.Item("Timeout") & "" = "" Then
                            sqlStr += "-"
                        Else
                            sqlStr += Format(dr_.Item("Timeout"), "HH:mm")
                        End If
                        If tmp = "" Then
                            ' Each entry is written as dd/MM/yy[HH:mm|HH:mm], and entries are
                            ' joined with commas.
                            tmp = Format(dr_.Item("workday"), "dd/MM/yy") & "[" & sqlStr & "]"
                        Else
                            tmp = tmp & "," & Format(dr_.Item("workday"), "dd/MM/yy") & "[" & sqlStr & "]"
                        End If
                    Else
                        ' Sundays that do not count are still listed in Note_, with "-" for a
                        ' missing time, so the note shows every Sunday in the range.
                        If dr_.Item("TimeIN") & "" = "" Then
                            sqlStr = "-"
                        Else
                            sqlStr = Format(dr_.Item("TimeIN"), "HH:mm")
                        End If
                        sqlStr += "|"
                        If dr_.Item("Timeout") & "" = "" Then
                            sqlStr += "-"
                        Else
                            sqlStr += Format(dr_.Item("Timeout"), "HH:mm")
                        End If
                        If tmp = "" Then
                            tmp = Format(dr_.Item("workday"), "dd/MM/yy") & "[" & sqlStr & "]"
                        Else
                            tmp = tmp & "," & Format(dr_.Item("workday"), "dd/MM/yy") & "[" & sqlStr & "]"
                        End If
                    End If
                Next
            End If
            ' Money is the rate times the counted Sundays; for example, a rate of 300 and 2
            ' counted Sundays give Money_ = 600, with Avg_ = 300.
            Cal(3) = Val(dr.Item("pay_SundaySolnedex") & "")
            Cal(2) = Cal(3) * Cal(1)
            Cal(2) = Format(Cal(2), CkDigi)
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            cmdsqlStr = " INSERT INTO TAP_DataChie(PersonID, Year_, Month_, Period_,  L1, Money_, Avg_ ,Note_ )  VALUES(?,?,?,?,?,?,?,?) "

            cExecute.sqlStr = cmdsqlStr

            cExecute.cmdConnection()

            cExecute.sqlParameter_Value("@p1", "NM", dr.Item("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p4", "I", Val(Me.ccmPeriod.Text & ""))
            cExecute.sqlParameter_Value("@p5", "I", Cal(1))
            cExecute.sqlParameter_Value("@p6", "F", Cal(2))
            ' Avg_ stores the per-Sunday rate, not an average.
            cExecute.sqlParameter_Value("@p7", "F", Cal(3))
            cExecute.sqlParameter_Value("@p8", "NV", tmp)

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing

            Application.DoEvents()
        Next

        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ff As New frmSetGroupDiligent
        ff.ShowDialog()

    End Sub
    Private Sub GridEX1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CkloadData()
    End Sub
    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Builds the same extra condition as Load_DataOption without running a query. When the group
    ''' option is checked and the group text is empty, it exits before assigning a value and returns
    ''' Nothing, which concatenates as empty. Unlike Load_DataOption, it does not trim the group
    ''' text.
    ''' </summary>
    Function WH_() As String 'เงื่อนไข select   
        Dim WH As String = ""
        If rdb_All.Checked = True Then
            WH = ""
        End If
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then
                Exit Function
            End If
            If mcc_SelectGroup.Value > 0 Then
                WH = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then

            WH = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        WH_ = WH
    End Function
    ''' <summary>
    ''' Picking a group checks the group option and rebinds both range combos to "CM" &amp; value;
    ''' for example, value 4 binds CM4. Load_DataSelect fills only CM1 to CM6, so the value must be
    ''' 1 to 6. The grid is not requeried here.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 Then
            ' The old range texts are cleared first so that a range from the previous group is not
            ' kept.
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If


    End Sub
    ''' <summary>
    ''' Both the period click and the period selection change requery the grid for the new period.
    ''' </summary>
    Private Sub ccmPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Opens the payroll form for the chosen year, month and period. Case_ is 22, or 28 in skill
    ''' mode. It does nothing while the month or period text is empty.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim payrollForm As New FrmSenTopayroll
        If mccMonth.Text = "" Then
            Exit Sub
        End If
        If ccmPeriod.Text = "" Then
            Exit Sub
        End If

        payrollForm.Y_ = ccmYear.Value
        payrollForm.M_ = mccMonth.Text
        payrollForm.P_ = ccmPeriod.Text
        payrollForm.Case_ = 22
        If LoginTime.TypeProcess = 14 Then
            payrollForm.Case_ = 28
        End If
        payrollForm.ShowDialog()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Load_DataOption()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As New frmsetSpecialBranelin
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Exports only after the grid table has been loaded at least once.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If Not ds_Table.Tables.Contains("TAP_ TAP_DataChie") Then
            Exit Sub
        End If
        Dim frm As New frmExportProcess
        ' A copy is passed because a DataTable can belong to only one DataSet; adding the grid's
        ' own table would throw, and the copy also keeps the export from changing the grid's rows.
        frm.ds_.Tables.Add(ds_Table.Tables("TAP_ TAP_DataChie").Copy)
        frm.gdxExport = gexPerson
        ' ckTE and ckTh are called around the export dialog, before it opens and after it closes.
        ckTE()
        frm.Old_DaTA_ = "Export Excel"
        frm.New_DaTA_ = Me.Name
        frm.ShowDialog()
        frm.Dispose()
        ckTh()
    End Sub

    Private Sub rdb_All_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_All.CheckedChanged

    End Sub
End Class
