' Computes, for a chosen year, month and period, a deduction from each person's
' TAM_SETService.Money_Service amount, stores one TAP_DataChie row per person, and shows the
' stored rows in gexPerson. The grid can be filtered to all people, a range of one group level, or
' a range of employee codes. On load the form fills a navigation list of TAM_SetDiligent records
' and the month and group lookup tables in the shared ds_Table, then wires the option buttons and
' range combos so that each change calls Load_DataOption to requery the grid. Button1 validates
' the inputs and runs CallChi, which deletes the period's TAP_DataChie rows and then inserts fresh
' ones inside a single transaction. The toolbar steps through the navigation list and can delete
' the current TAM_SetDiligent record.
Imports System.Data.OleDB
Imports System.Data.SqlClient

Public Class frmDiliGALRAVIO
    ''' <summary>
    ''' Holds the "Navigation" table of TAM_SetDiligent names and IDs that the toolbar moves
    ''' through; its binding position decides which ID CkloadData passes to LoadData.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster

    ''' <summary>
    ''' Shared dataset for every lookup and work table on the form: Person, Rdb_IDEmp, CM1 to CM6,
    ''' Diligent, TAM_Month, TAM_SelectGroup, ckLeave, Resign and "TAP_ TAP_DataChie". Each loader
    ''' clears its own table by name before refilling it.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Edit mode set by the toolbar: "A" after Add, "E" after Edit, and "" after Cancel.
    ''' </summary>
    Dim CkAED As String

    Dim ckEdit, ckAdd As Boolean

    ''' <summary>
    ''' ID of the TAM_SetDiligent record last loaded by LoadData; the Delete button passes it to
    ''' Data_Delete.
    ''' </summary>
    Dim tmpID As String
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Set to True once the employee range combos have been bound, so SetEmp binds them only on the
    ''' first click; reset to False when the form loads.
    ''' </summary>
    Dim ckcomboEmp As Boolean
#Region "method "
    ''' <summary>
    ''' Must run after the form's controls exist; it is called from the load handler. Without it,
    ''' choosing an option button or closing a range combo would not refresh the grid.
    ''' </summary>
    Public Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_click
        AddHandler rdb_Cm1.Click, AddressOf rdb_click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_click
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp


    End Sub
    ''' <summary>
    ''' Closing either end of a range combo also selects that range's option button, so the new
    ''' bound takes effect in the requery that follows.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tmp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        tmp = sender
        Select Case tmp.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Call Load_DataOption()
    End Sub

    Private Sub rdb_click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub


    ''' <summary>
    ''' Builds an extra filter from the selected option and reloads the period's TAP_DataChie rows.
    ''' For the group option with group 3 and bounds 10 and 20, Wh becomes " and (PNT_Person.Cmb3ID
    ''' between 10 and 20) ". If no group is chosen, the method exits and leaves the grid unchanged.
    ''' If the group value is 0 or less, Wh stays Nothing, which concatenates as an empty string.
    ''' </summary>
    Public Sub Load_DataOption()
        Dim Wh As String
        If rdb_All.Checked Then
            Wh = ""
        End If
        If rdb_Cm1.Checked Then
            'ถ้าไม่เลือกกลุ่มข้อมูล
            If Trim("" & mcc_SelectGroup.Text & "") = "" Then Exit Sub


            'แบบเลือกกลุ่ม
            If mcc_SelectGroup.Value > 0 Then
                Wh = (" and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val("" & mccS_Cm1.Value & "") & " and " & Val("" & mccE_Cm1.Value & "")) & ") "
            End If
        End If
        If rdb_IDEmp.Checked Then
            ' Single quotes in the typed codes are doubled so that they stay inside the SQL string
            ' literals.
            Wh = " and (PNT_Person.PersonCode between '" & Trim("" & mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim("" & mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        Try
            ' DataTableCollection returns Nothing for a table name it does not have, so the Try
            ' absorbs the error raised on the first call, before the table exists.
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("TAP_ TAP_DataChie").Clear()
        Catch ex As Exception

        End Try
        ' The period, year and month are part of the join condition, so only rows for the selected
        ' period appear. Wh begins with " and", so it is appended after the L_Wh filter.
        sqlStr = M_Declared.LoginTime.sqlPersonName & ",PNT_Person.StartDate, PNT_Person.PassDate,TAP_DataChie.* " & M_Declared.LoginTime.sqlForm & _
            "  INNER JOIN  TAP_DataChie ON (PNT_Person.PersonID =  TAP_DataChie.PersonID and   TAP_DataChie.Period_ =" & Val("" & ccmPeriod.Text & "") & _
            " and   TAP_DataChie.Year_=" & ccmYear.Value.Year & " and TAP_DataChie.Month_ =" & Val("" & mccMonth.Value & "") & ")   " & M_Declared.LoginTime.L_Wh & "  " & Wh & "   Order by PNT_Person.PersonCode "
        Call da_.GetDataset(ds_Table, sqlStr, "TAP_ TAP_DataChie", False)


        ' The grid binds to the same table name that CallChi's final refresh reloads.
        gexPerson.SetDataBinding(ds_Table, "TAP_ TAP_DataChie")

    End Sub

    ''' <summary>
    ''' Loads the employee list and one table per group level (CM1 to CM6). The start and end group
    ''' combos are bound to CM1 at first and are rebound to CMn when a group is chosen. The employee
    ''' combos are not bound here; SetEmp does that lazily.
    ''' </summary>
    Public Sub Load_DataSelect()


        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception

        End Try
        'Rdb_IDEmp
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & M_Declared.LoginTime.sqlForm & M_Declared.LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        Call da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        'cm1
        Try
            ds_Table.Tables("CM1").Clear()

        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm1 & M_Declared.LoginTime.L_Wh
        Call da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()

        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm2 & M_Declared.LoginTime.L_Wh
        Call da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        Try
            ds_Table.Tables("CM3").Clear()
        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm3 & M_Declared.LoginTime.L_Wh
        Call da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        Try
            ds_Table.Tables("CM4").Clear()
        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm4 & M_Declared.LoginTime.L_Wh
        Call da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm5 & M_Declared.LoginTime.L_Wh
        Call da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()

        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm6 & M_Declared.LoginTime.L_Wh
        Call da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        'tam_selectgroup
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
        ' Diligent must run after this point because it binds the grid's dropdown, which the grid
        ' needs before it can show names.
        Call Diligent()

    End Sub
    ''' <summary>
    ''' Binds the grid's first dropdown column to the company's TAM_SetDiligent names, ordered by
    ''' name.
    ''' </summary>
    Public Sub Diligent()
        Try
            ds_Table.Tables("Diligent").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT   Diligent_Name,ID_Diligent  FROM TAM_SetDiligent Where ID_Company=" & M_Declared.LoginTime.ID_Company & " Order by Diligent_Name"
        Call da_Table.GetDataset(ds_Table, sqlStr, "Diligent", False)
        gexPerson.DropDowns(0).SetDataBinding(ds_Table, "Diligent")
    End Sub
    ''' <summary>
    ''' Runs the same query as Diligent, but into the navigation dataset, and shows the record count
    ''' in StatusBarPanel5.
    ''' </summary>
    Public Sub LoadNavigation()
        ds_Navigation.Clear()
        sqlStr = "SELECT   Diligent_Name,ID_Diligent  FROM TAM_SetDiligent Where ID_Company=" & M_Declared.LoginTime.ID_Company & " Order by Diligent_Name"
        Call da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count
    End Sub
    ''' <summary>
    ''' With an empty navigation list, LoadData receives "", and Val turns that into ID 0.
    ''' </summary>
    Public Sub CkloadData()
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "ID_Diligent", "Navigation") & "")
        Else
            LoadData("")
        End If
    End Sub
    ''' <summary>
    ''' Reads the TAM_SetDiligent row for the given ID and remembers the ID in tmpID for Delete. A
    ''' non-numeric ID becomes 0 through Val.
    ''' </summary>
    Public Sub LoadData(ByVal ID As String)
        ds_DataLoad.Clear()
        sqlStr = "SELECT * " & _
                "FROM TAM_SetDiligent Where ID_Diligent=" & Val(ID) & ""
        Call da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)

        If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then

        End If
        tmpID = ID

    End Sub
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Each button's Tag holds its TButton code, and Val turns an empty Tag into 0.
        Select Case Val(e.Button.Tag & "")
            Case TButton.ButtonAdd
                Call ToolsBarADE(tlbMenubar, mDBType.Add, "")
                CkAED = "A"
                ckAdd = False

                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม

            Case TButton.ButtonEdit
                Call SetToolsBar(tlbMenubar, vbFalse, vbFalse, vbFalse, _
                vbTrue, vbTrue, vbTrue, vbTrue, vbTrue, vbTrue, _
                 vbFalse, vbFalse, vbFalse, vbTrue, "")
                CkAED = "E"
                ckEdit = False
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
            Case TButton.ButtonDelete
                ' Nothing happens unless the navigation list has rows. The default answer in the
                ' confirmation box is No.
                If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then

                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
                    If Data_Delete(tmpID) Then
                        ' RemoveAt marks the current row as deleted, and AcceptChanges drops it,
                        ' so the row count falls. CkloadData then loads whichever row is now
                        ' current.
                        Me.BindingContext(ds_Navigation, "Navigation").RemoveAt(Me.BindingContext(ds_Navigation, "Navigation").Position)
                        ds_Navigation.AcceptChanges()
                        Call CkloadData()
                    End If
                End If
            ' Only the mode flags change here before the completion message is shown; this branch
            ' issues no database call.
            Case TButton.ButtonUpdate
                If CkAED = "A" Then ckAdd = True
                If CkAED = "E" Then ckEdit = False
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Restores the idle toolbar layout, clears the mode flags and reloads the navigation
            ' list from the database.
            Case TButton.ButtonCancel
                Call SetToolsBar(tlbMenubar, vbTrue, vbTrue, vbTrue, vbFalse, _
                 vbFalse, vbTrue, vbTrue, vbTrue, vbTrue, _
                 vbFalse, vbFalse, vbFalse, vbTrue, "")
                CkAED = ""
                ckEdit = False
                ckAdd = False
                Call LoadNavigation()
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case TButton.Trans_First
                Call da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
                Call CkloadData()

            Case TButton.Trans_Back
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case TButton.Trans_Next
                Call da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
                CkloadData()

            Case TButton.Trans_Last
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case TButton.ButtonFind
            Case TButton.ButtonPrint
            Case 12
            Case TButton.ButtonExit
                Me.Close()


        End Select


    End Sub
    ''' <summary>
    ''' Deletes the TAM_SetDiligent row whose ID is Val(id). It returns True once ExecuteNonQuery
    ''' returns; if the command throws, the exception reaches the caller instead of a False result.
    ''' </summary>
    Function Data_Delete(ByVal id As String) As Boolean
        cExecute = New connExecute("")

        cmdsqlStr = "Delete From TAM_SetDiligent Where ID_Diligent=" & Val(id)
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()

        cExecute.ExecuteNonQuery()

        Return True
    End Function


#End Region

    ''' <summary>
    ''' Binding is deferred until a user first clicks an employee combo, which keeps the full
    ''' employee list out of the form's load time.
    ''' </summary>
    Public Sub SetEmp()
        If Not ckcomboEmp Then

            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True

        End If
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        Call SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        Call SetEmp()
    End Sub

    ''' <summary>
    ''' Order matters here: the navigation list loads first, the date pickers default to today, and
    ''' the months table is bound. Handlers are wired before Load_DataSelect fills the combos they
    ''' react to.
    ''' </summary>
    Private Sub frmDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        Call LoadNavigation()
        Call CkloadData()
        ccb2.Value = Now()
        ccb1.Value = Now()

        ccmYear.Value = Now()
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")

        Call SetToolsBar(tlbMenubar, vbTrue, vbTrue, vbTrue, vbFalse, _
            vbFalse, vbTrue, vbTrue, vbTrue, vbTrue, _
            vbFalse, vbFalse, vbFalse, vbTrue, "")

        StatusBarPanel2.Text = TMsg.สถานะปกติ

        Call setOptinClick()

        Call Load_DataSelect()


    End Sub




    ''' <summary>
    ''' Month, period and a non-zero day count are required. The day count becomes the divisor for
    ''' the daily rate in CallChi, so a value of 0 would divide by zero.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If mccMonth.Text.Trim = "" Then
            MsgBox("กรุณาเลือกเดือน", MsgBoxStyle.Exclamation)
            mccMonth.DroppedDown = True
            Exit Sub
        End If

        If ccmPeriod.Text.Trim = "" Then
            MsgBox("กรุณาเลือกงวด", MsgBoxStyle.Exclamation)
            ccmPeriod.DroppedDown = True
            Exit Sub
        End If
        If Val(txtDayInPeriod.Text) = 0 Then
            MsgBox("กรุณาใส่จำนวนวันในงวดนี้", MsgBoxStyle.Exclamation)
            txtDayInPeriod.Focus()
            Exit Sub
        End If

        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        xgp1.Visible = True
        xgp2.Visible = True
        ' Refresh paints the progress panels before the form is disabled. The Finally block
        ' re-enables the form even when CallChi rethrows after a rollback.
        Me.Refresh()
        Me.Enabled = False
        Try
            Call CallChi()
        Finally
            Me.Enabled = True
        End Try
        xgp1.Visible = False
        xgp2.Visible = False

    End Sub

    ''' <summary>
    ''' Processes every eligible person: people with a positive Money_Service, a TAP_DataTime row
    ''' whose Ck_DiligentChi is 0 or null, and the status and company filter on PNT_Person. For each
    ''' of them it counts days between ccb1 and ccb2 and inserts one TAP_DataChie row. Only indexes
    ''' 1 and 2 of strDate are used; count_sum holds the total rows, the rows processed so far, and
    ''' a third counter.
    ''' </summary>
    Public Sub CallChi()
        Dim strDate(2) As Date, count_sum(2) As Long, Wh As String, ck As Double, ck_ As Double
        strDate(1) = ccb1.Value
        strDate(2) = ccb2.Value

        Try
            ds_Table.Tables("Person").Clear()

        Catch ex As Exception

        End Try


        sqlStr = "  Where TAM_SETService.Money_Service > 0 and  ( TAP_DataTime.Ck_DiligentChi=0 or  TAP_DataTime.Ck_DiligentChi is null    )  and    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & M_Declared.LoginTime.ID_Company & ")  "
        sqlStr = M_Declared.LoginTime.sqlPersonName & " , PNT_Person.StartDate,TAM_SETService.Money_Service" & M_Declared.LoginTime.sqlForm & _
            " INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID INNER JOIN  TAM_SETService on PNT_Person.PersonID =  TAM_SETService.PersonID " & sqlStr & "  Order by PNT_Person.PersonCode "
        Call da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        count_sum(0) = 0
        count_sum(1) = 0
        count_sum(2) = 0
        XtraProgressBar1.BarValue = 0
        count_sum(0) = ds_Table.Tables("Person").Rows.Count

        Dim dr As DataRow, AbI, AbS, AbTL, Late As Integer

        cExecute = New connExecute("")

        Try
            ' Removes every TAP_DataChie row for the selected period, year and month. It is not
            ' limited by person or by the grid filter.
            cmdsqlStr = "Delete TAP_DataChie " & " Where " & _
            " Period_ =" & Val("" & ccmPeriod.Text & "") & " and   Year_=" & ccmYear.Value.Year & " and Month_ =" & mccMonth.Value & "  "

            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception

            ' A failed delete is rolled back, its error shown, and the run stops before any
            ' insert.
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End Try

        ' Uses a new connExecute for the insert transaction. The delete above was committed
        ' separately, so a rollback of the inserts does not bring back the rows it removed.
        cExecute = New connExecute("")


        cExecute.BeginTransaction()

        ' The 22 positional placeholders are filled by the @p1 to @p22 calls below, in the same
        ' order as the column list.
        cmdsqlStr = " INSERT INTO TAP_DataChie(PersonID, Year_, Month_, Period_, " & _
        " ABsent, Not_inOUT, Late, Early, L1, L2, L3, L4, L5, L6, Total_Cout, DisCount_total, De_Money, Money_, Avg_, Top_,Total_ ,Cout_TotalSP) " & _
        " VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()


        Try
            For Each dr In ds_Table.Tables("Person").Rows

                count_sum(1) += 1

                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' Progress is a percentage, for example 30 of 120 rows gives Int(25.0) = 25.
                    ' When the query returns no rows the loop body never runs, so the count of 0
                    ' is never a divisor.
                    XtraProgressBar1.BarValue = Int(count_sum(1) / count_sum(0) * 100)
                    XtraProgressBar1.TextBegin = dr.Item("NName") & "... "
                    XtraProgressBar1.BarPerformStep(False)

                End If
                ' Lets the progress panel repaint. The form is disabled while CallChi runs, so no
                ' click reaches another handler here.
                Application.DoEvents()

                ' Si is an Integer, so a fractional Money_Service is rounded. A value that rounds
                ' to 0 skips the person even though the query required it to be greater than 0.
                Dim Si As Integer = Val("" & dr.Item("Money_Service") & "")

                If Si <= 0 Then Continue For

                AbI = 0
                AbS = 0
                AbTL = 0
                Late = 0
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try

                ' AbI counts the person's TAM_TimeDay days in the range where C_DayAbs_D is
                ' greater than 0. The ckLeave table is reused for each count and cleared between
                ' counts.
                Wh = " and (C_DayAbs_D>0 ) and  (TAM_TimeDay.WorkDay between '" & ConvertDate(strDate(1)) & "' and '" & ConvertDate(strDate(2)) & "') "

                sqlStr = "SELECT  Count(WorkDay) as C1 From TAM_TimeDay Where Personid=" & dr.Item("personID") & "" & Wh & ""
                Call da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then

                    If Val("" & ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") > 0 Then

                        AbI = Val("" & ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "")
                    End If

                End If


                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try

                ' AbS counts the days in the same range where tleaved is greater than 0.
                Wh = " and (tleaved > 0 ) and  (TAM_TimeDay.WorkDay between '" & ConvertDate(strDate(1)) & "' and '" & ConvertDate(strDate(2)) & "')   "

                sqlStr = "SELECT  Count(*) as C1 From TAM_TimeDay Where Personid=" & dr.Item("personID") & "" & Wh & ""
                Call da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then


                    If Val("" & ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") > 0 Then

                        AbS = Val("" & ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "")
                    End If

                End If

                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try

                ' AbTL counts the days where OTH6B is not 0. These days are weighted at a quarter
                ' of the daily rate in De_Money.
                Wh = " and (OTH6B  <> 0)  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(strDate(1)) & "' and '" & ConvertDate(strDate(2)) & "') "

                sqlStr = "SELECT count(*) as C1 From TAM_TimeDay Where Personid=" & dr.Item("personID") & "" & Wh & ""
                Call da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then

                    If Val("" & ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") > 0 Then
                        AbTL = Val("" & ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "")
                    End If
                End If

                Try
                    If (dr.Item("StartDate") > ccb1.Value) And (dr.Item("StartDate") <= ccb2.Value) Then
                        ' A start date after the first day of the range counts every day from the
                        ' range start up to the day before the start date. Example: range from the 1st,
                        ' started on the 4th, gives 3 days. A null StartDate throws in the
                        ' comparison and leaves Late at 0.
                        Late = DateDiff(DateInterval.Day, ccb1.Value.Date, dr.Item("StartDate"))
                    End If
                Catch ex As Exception

                End Try
                Try
                    ds_Table.Tables("Resign").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                ' Only rows with ResignStatus 0 and a resign date inside the selected range are
                ' returned.
                sqlStr = " Select  Resigndate  FROM  PNT_Resign  Where  ResignStatus=0 and  PersonID=" & dr.Item("PersonID") & " and  (Resigndate   between '" & ConvertDate(ccb1.Value.Date) & "' and '" & ConvertDate(ccb2.Value.Date) & "')"
                Call da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
                If ds_Table.Tables("Resign").Rows.Count > 0 Then
                    ' Adds the days from the resign date through the range end, inclusive; for
                    ' example, a range ending on the 30th and a resign date on the 28th adds 30 -
                    ' 28 + 1 = 3. Only the first returned row is used.
                    Late += DateDiff(DateInterval.Day, ds_Table.Tables("Resign").Rows(0).Item("Resigndate"), ccb2.Value) + 1

                End If


                cExecute.sqlParameter_Value("@p1", "NM", dr.Item("Personid"))
                'ปี
                cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
                ''''''Month_()
                cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
                'Period_()
                cExecute.sqlParameter_Value("@p4", "I", Val("" & ccmPeriod.Text & ""))
                'Absent()
                cExecute.sqlParameter_Value("@p5", "I", AbI)
                ' Not_inOUT()
                cExecute.sqlParameter_Value("@p6", "I", 0)
                ' Late_()
                cExecute.sqlParameter_Value("@p7", "I", 0)
                ' Early()
                cExecute.sqlParameter_Value("@p8", "I", 0)
                '' L1()
                cExecute.sqlParameter_Value("@p9", "I", AbS)
                ' L2()
                cExecute.sqlParameter_Value("@p10", "I", AbTL)
                ' L3()
                cExecute.sqlParameter_Value("@p11", "I", Late)
                ' L4()
                cExecute.sqlParameter_Value("@p12", "I", 0)
                ' L5()
                cExecute.sqlParameter_Value("@p13", "I", 0)
                ''L6()
                cExecute.sqlParameter_Value("@p14", "I", 0)
                'Total_Cout()
                cExecute.sqlParameter_Value("@p15", "I", AbI + AbS + AbTL + Late)
                'DisCount_total()

                cExecute.sqlParameter_Value("@p16", "I", 0)
                'De_Money()
                ck = Si / Val(txtDayInPeriod.Text)
                ' Daily rate ck = Si / day count. For example, with Si 3000 and 15 days, ck is
                ' 200. With AbI 1, AbS 1, Late 0 and AbTL 2, the deduction is 2*200 + 2*200*0.25 =
                ' 500, and Total_ becomes 3000 - 500 = 2500.
                ck_ = (AbI + AbS + Late) * ck
                ck_ += (AbTL * ck * 0.25)
                ' Formatting to "0.00" and assigning the string back to the Double rounds the
                ' deduction to two decimals before it is stored and subtracted.
                ck_ = ck_.ToString("0.00")
                cExecute.sqlParameter_Value("@p17", "F", ck_)
                'Money_()
                cExecute.sqlParameter_Value("@p18", "F", Si)
                ' Avg_()
                cExecute.sqlParameter_Value("@p19", "F", 0)
                ' Top_()
                cExecute.sqlParameter_Value("@p20", "I", 0)


                cExecute.sqlParameter_Value("@p21", "F", Si - ck_)
                'Cout_TotalSP()
                cExecute.sqlParameter_Value("@p22", "I", 0)

                cExecute.ExecuteNonQuery()


            Next
            ' All inserts commit together. Any exception rolls back every insert made in this run
            ' and is rethrown to Button1_Click, which skips the refresh and the completion
            ' message.
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            Throw
        End Try
        ' Reloads the grid so that it shows the rows just inserted for the selected period.
        Call Load_DataOption()
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Opens frmSetGroupDiligent as a modal dialog.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tmp As New frmSetGroupDiligent

        tmp.ShowDialog()
    End Sub

    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call CkloadData()
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Builds the same filter as Load_DataOption, but returns it instead of querying, and returns
    ''' "" when no group is chosen. Wh starts as "", so a group value of 0 or less also yields "".
    ''' </summary>
    Function WH_() As String
        Dim Wh As String = ""

        If rdb_All.Checked Then
            Wh = ""
        End If
        If rdb_Cm1.Checked Then
            'ถ้าไม่เลือกกลุ่มข้อมูล
            If mcc_SelectGroup.Text = "" Then Return ""


            'แบบเลือกกลุ่ม
            If mcc_SelectGroup.Value > 0 Then
                Wh = (" and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val("" & mccS_Cm1.Value & "") & " and " & Val("" & mccE_Cm1.Value & "")) & ") "
            End If
        End If
        If rdb_IDEmp.Checked Then
            Wh = " and (PNT_Person.PersonCode between '" & Trim("" & mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim("" & mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        Return Wh
    End Function

    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        ' Choosing a group also selects the group-range option, even when the method exits next
        ' because no group text is present.
        rdb_Cm1.Checked = True

        'ถ้าไม่เลือกกลุ่มข้อมูล
        If mcc_SelectGroup.Text = "" Then Exit Sub


        'แบบเลือกกลุ่ม
        If mcc_SelectGroup.Value > 0 Then
            ' The range texts and bindings are cleared before rebinding, so a bound from the
            ' previous group level does not carry over. Group 2, for example, rebinds both combos
            ' to table "CM2"; only CM1 to CM6 are loaded.
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If

    End Sub

    Private Sub ccmPeriod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Call Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Passes the selected year, the month's display text, the period text and case code 24 to
    ''' FrmSenTopayroll, and only when both a month and a period are selected.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim tmp As New FrmSenTopayroll

        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub
        tmp.Y_ = ccmYear.Value

        tmp.M_ = mccMonth.Text
        tmp.P_ = ccmPeriod.Text
        tmp.Case_ = 24
        tmp.ShowDialog()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Opens FrmSetServeice as a modal dialog.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim tmp As New FrmSetServeice
        tmp.ShowDialog()
    End Sub
End Class
