' Drives the diligence-allowance screen of this form. Before calculating, it finds active people
' in the login company whose diligence group in TAP_DataTime is missing or not one of the
' company's groups, and can assign them one chosen group. It saves grid edits back to
' TAP_Diligent, and builds an SQL filter for the payroll-send dialog from the group or
' employee-code radio buttons. The handlers share ds_Table, with its "CkDiligen" and "Person"
' tables, plus sqlStr and cExecute. Load_DataOption rebuilds "Person" whenever the year, month or
' period changes and after each calculation.
Imports System.Data
Imports excel = Microsoft.Office.Interop.Excel
Imports Excel_ = Microsoft.Office.Interop.Excel

Partial Public Class frmDiligent
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' On the first click "CkDiligen" may not yet be in ds_Table, so Tables returns Nothing
            ' and Clear throws; the empty Catch lets the fill below go ahead.
            ds_Table.Tables("CkDiligen").Clear()
        Catch ex As Exception

        End Try

        ' Selects people with ResignStatus=1 in the login company whose ID_Diligent is NULL or not
        ' among the company's TAM_SetDiligent groups.
        sqlStr = "SELECT   TAP_DataTime.PersonID, " & _
                 "TAP_DataTime.ID_Diligent  " & _
                 "FROM  TAP_DataTime INNER JOIN " & _
                 " PNT_Person ON TAP_DataTime.PersonID = PNT_Person.PersonID " & _
                 " WHERE  ( PNT_Person.ResignStatus=1 and (TAP_DataTime.ID_Diligent IS NULL OR " & _
                 "TAP_DataTime.ID_Diligent NOT IN  " & _
                 "  (SELECT     ID_Diligent  " & _
                 "FROM    TAM_SetDiligent   " & _
                 " WHERE   (ID_Company = " & LoginTime.ID_Company & ")))) AND " & _
                 "(PNT_Person.CompanyID =  " & LoginTime.ID_Company & " ) "

        da_Table.GetDataset(ds_Table, sqlStr, "CkDiligen", False)

        If ds_Table.Tables("CkDiligen").Rows.Count > 0 Then
            If MessageBox.Show("มีข้อมูลการตั้งกลุ่มเบี้ยขยันไม่ถูกต้องจำนวน  " & ds_Table.Tables("CkDiligen").Rows.Count & " คน คุณต้องการกำหนดให้เป็นกลุ่ม  ข้อมูลเพื่อเป็นค่าเริ่มต้น หรือไม่ ", TMsg.ข้อความ, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim fd As New frmselectDiligent
                fd.ShowDialog()
                ' Only a positive group id from the selection dialog is written; zero or less
                ' skips the update.
                If fd.idDiligent > 0 Then
                    If ds_Table.Tables("CkDiligen").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        Dim row_ As DataRow
                        ' One transaction covers every person's update and is committed once after
                        ' the loop. Each statement follows the order used throughout this class:
                        ' set sqlStr, cmdConnection, Transaction, then execute.
                        cExecute.BeginTransaction()
                        For Each row_ In ds_Table.Tables("CkDiligen").Rows
                            ' Keyed on PersonID alone, so every TAP_DataTime row of that person
                            ' receives the new group.
                            cmdsqlStr = " Update TAP_DataTime  set ID_Diligent=" & fd.idDiligent & _
                                        "  Where PersonID= " & row_("PersonID")
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                        Next
                        cExecute.Commit()

                    End If
                End If

            End If
        End If

        ' The calculation dialog opens whether or not the check found rows or the user answered
        ' No; the grid is reloaded afterwards.
        Dim F As New frmCalDiligent
        F.ShowDialog()
        'สืบค้นข้อมูล หลัก
        Load_DataOption()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Process type 359 opens the alternative group-setting form.
        If LoginTime.TypeProcess = 359 Then 'ตรวจสอบ
            Dim f As New frmSetGroupDiligent2
            f.ShowDialog()
        Else
            Dim f As New frmSetGroupDiligent
            f.ShowDialog()
        End If

    End Sub

    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.SelectionChanged
        CkloadData()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Pushes pending grid edits into the "Person" DataTable so the row-state filter below can
        ' see them.
        gexPerson.UpdateData()

        Dim view As New DataView(ds_Table.Tables("Person"))
        ' ModifiedCurrent lists only rows edited since the table was built or last accepted. For
        ' example, editing three rows gives view.Count = 3, and zero edits ends the save without
        ' asking.
        view.RowStateFilter = DataViewRowState.ModifiedCurrent

        If view.Count = 0 Then Exit Sub
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, _
                MessageBoxButtons.YesNo, MessageBoxIcon.Stop, _
               MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' ck chooses between an update (1) and an insert (0). Each row gets its own connExecute
        ' and commit, so a failure on a later row leaves earlier rows saved.
        For i As Integer = 0 To view.Count - 1
            If view.Item(i).Item("ck") = 1 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' @p1 to @p4 fill the four ? markers in order. ID_DiligentCal comes from the row
                ' loaded by Load_DataOption.
                cmdsqlStr = " Update TAP_Diligent set   B_Diligent=?,B_Level=?,ElnoZo_Sp1=?,ElnoZo_Sp2=?  Where ID_DiligentCal=" & view.Item(i).Item("ID_DiligentCal")

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "I", view.Item(i).Item("B_Diligent"))
                cExecute.sqlParameter_Value("@p2", "I", view.Item(i).Item("B_Level"))
                ' Val(x & "") turns DBNull or blank into 0; for example, "2.5" gives 2.5 and ""
                ' gives 0.
                cExecute.sqlParameter_Value("@p3", "F", Val(view.Item(i).Item("ElnoZo_Sp1") & ""))
                cExecute.sqlParameter_Value("@p4", "F", Val(view.Item(i).Item("ElnoZo_Sp2") & ""))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
            End If
            If view.Item(i).Item("ck") = 0 Then '=0
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " INSERT INTO TAP_Diligent(PersonID,Diligent_Year,Diligent_Month,Diligent_Period,ID_Diligent,B_Diligent,B_Level,Note1,Note2, ElnoZo_Sp1 , ElnoZo_Sp2 )  VALUES(?,?,?,?,?,?,?,?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' A new result is keyed by person, year, month and period. The year comes from
                ' ccmYear.Value.Year, the month from mccMonth.Value, and the period text is sent
                ' as an integer.
                cExecute.sqlParameter_Value("@p1", "NM", view.Item(i).Item("Personid"))
                cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
                cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
                cExecute.sqlParameter_Value("@p4", "I", ccmPeriod.Text)
                cExecute.sqlParameter_Value("@p5", "NM", view.Item(i).Item("ID_diligent"))
                cExecute.sqlParameter_Value("@p6", "I", view.Item(i).Item("B_Diligent"))
                cExecute.sqlParameter_Value("@p7", "I", view.Item(i).Item("B_Level"))
                ' Note1 and Note2 are stored as empty text.
                cExecute.sqlParameter_Value("@p8", "T", "")
                cExecute.sqlParameter_Value("@p9", "T", "")
                cExecute.sqlParameter_Value("@p10", "F", Val(view.Item(i).Item("ElnoZo_Sp1") & ""))
                cExecute.sqlParameter_Value("@p11", "F", Val(view.Item(i).Item("ElnoZo_Sp2") & ""))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                ' The database numbers the new row's ID_DiligentCal, which the update above keys on;
                ' the four ? marks take the first four parameters: person, year, month and period.
                view.Item(i).Item("ID_DiligentCal") = cExecute.ExecuteScalar("SELECT ID_DiligentCal FROM TAP_Diligent WHERE PersonID=? and Diligent_Year=? and Diligent_Month=? and Diligent_Period=?")
                cExecute.Commit()
                cExecute = Nothing
                ' Marking the row as stored makes a second save in the same load update it rather
                ' than insert it again.
                view.Item(i).Item("ck") = 1
            End If

        Next

        ' Resets every row to Unchanged so the next save only sees new edits.
        ds_Table.Tables("Person").AcceptChanges()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        ' Changing the month reloads the grid for the new selection; the period handler below does
        ' the same.
        Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Year, month and period must all be chosen before the payroll-send dialog opens with Case_ 1
    ''' and the filter from WH_.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ccmYear.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.ปี, TMsg.คำเตือน)
            Exit Sub
        End If
        If mccMonth.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.เดือน, TMsg.คำเตือน)
            Exit Sub
        End If
        If ccmPeriod.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.งวด, TMsg.คำเตือน)
            Exit Sub
        End If
        Dim fm As New FrmSenTopayroll
        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub

        ' The year is passed as the combo's Value, while month and period are passed as their
        ' text.
        fm.Y_ = ccmYear.Value
        fm.M_ = mccMonth.Text
        fm.P_ = ccmPeriod.Text
        fm.Case_ = 1

        fm.Wh = WH_()
        fm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns an SQL fragment beginning with " and " for the payroll-send dialog; "" means no
    ''' filter. The employee-code check runs last, so it overrides a group filter. With the group
    ''' option chosen and no group text, Exit Function returns Nothing.
    ''' </summary>
    Function WH_() As String
        Dim strWh As String = ""
        If rdb_All.Checked = True Then
            strWh = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Function
            End If
            ' Group values 7, 8 and 9 map to the position, level and employee-type code columns.
            ' Any other positive value n builds PNM_Cmbn.CmbnCode; for example, 3 gives
            ' PNM_Cmb3.Cmb3Code. Codes come from the cmCode column of each combo's selected row.
            If mcc_SelectGroup.Value > 0 Then
                Select Case mcc_SelectGroup.Value
                    Case 7  'PNM_Position.PositionCode
                        strWh = " and (PNM_Position.PositionCode between '" & CodeLiteral(mccS_Cm1.DropDownList.GetValue("cmCode")) & "' and '" & CodeLiteral(mccE_Cm1.DropDownList.GetValue("cmCode")) & "') "
                    Case 8 'PNM_Level.LevelCode
                        strWh = " and (PNM_Level.LevelCode between '" & CodeLiteral(mccS_Cm1.DropDownList.GetValue("cmCode")) & "' and '" & CodeLiteral(mccE_Cm1.DropDownList.GetValue("cmCode")) & "') "
                    Case 9 'PNM_EmpType.EmpTypeCode
                        strWh = " and (PNM_EmpType.EmpTypeCode  between '" & CodeLiteral(mccS_Cm1.DropDownList.GetValue("cmCode")) & "' and '" & CodeLiteral(mccE_Cm1.DropDownList.GetValue("cmCode")) & "') "
                    Case Else
                        ' Equal start and end text gives an equality test instead of a range.
                        If mccS_Cm1.Text = mccE_Cm1.Text Then
                            strWh = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & CodeLiteral(mccS_Cm1.DropDownList.GetValue("cmCode")) & "'   ) "
                        Else
                            strWh = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & CodeLiteral(mccS_Cm1.DropDownList.GetValue("cmCode")) & "' and '" & CodeLiteral(mccE_Cm1.DropDownList.GetValue("cmCode")) & "') "
                        End If
                End Select


            End If
        End If
        If rdb_IDEmp.Checked Then
            ' The employee range uses the typed text of both combos, with quotes doubled.
            strWh = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If

        Return strWh
    End Function

    ''' <summary>
    ''' Doubles single quotes so a code can sit inside a quoted SQL literal; for example, O'B
    ''' becomes O''B. Nothing or DBNull joined with "" becomes "".
    ''' </summary>
    Private Function CodeLiteral(ByVal value As Object) As String
        Return Replace(value & "", "'", "''")
    End Function

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Hides the two date-check panels; MenuItem2 shows them again.
        XpGradientPanel3.Visible = False
        XpGradientPanel4.Visible = False
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        XpGradientPanel3.Visible = True
        XpGradientPanel4.Visible = True
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Equal start and end dates are taken as no range chosen; the panels are shown again so
        ' the user can pick one.
        If CalendarCombo1.Value.Date = CalendarCombo2.Value.Date Then
            XpGradientPanel3.Visible = True
            XpGradientPanel4.Visible = True
            MessageBox.Show(TMsg.กรุณาระบุวันที่ตรวจสอบก่อน, TMsg.ข้อความ, MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim F As New frmCkDataProcessDay
        Try
            ' Column 0 of the current grid row is passed as the person id and column 2 as the
            ' dialog title. Any error while opening the dialog is swallowed.
            If ds_Table.Tables("Person").Rows.Count <= 0 Then Exit Sub
            F.tmpID = gexPerson.GetValue(0) & ""
            F.Ts = CalendarCombo1.Value.Date
            F.Text = gexPerson.GetValue(2) & ""
            F.TE = CalendarCombo2.Value.Date
            F.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        ' Closing the group picker selects the group option, then clears and rebinds both range
        ' combos. They are bound to the ds_Table table for that group: Position, PNM_Level,
        ' PNM_EmpType or "CM" plus the value.
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
        Else
            If mcc_SelectGroup.Value = 7 Then
                mccS_Cm1.Text = ""  'PNM_Position
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "Position")
                mccE_Cm1.SetDataBinding(ds_Table, "Position")
            ElseIf mcc_SelectGroup.Value = 8 Then  'PNM_Level
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "PNM_Level")
                mccE_Cm1.SetDataBinding(ds_Table, "PNM_Level")
            ElseIf mcc_SelectGroup.Value = 9 Then  'PNM_EmpType
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "PNM_EmpType")
                mccE_Cm1.SetDataBinding(ds_Table, "PNM_EmpType")
            ElseIf mcc_SelectGroup.Value > 0 Then
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
                mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            End If
        End If
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub

    Sub SetEmp()
        ' ckcomboEmp makes the employee list bind only once, on the first click of either employee
        ' combo. DoEvents lets pending UI messages run before the binding.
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

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If ccmYear.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.ปี, TMsg.คำเตือน)
            Exit Sub
        End If
        If mccMonth.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.เดือน, TMsg.คำเตือน)
            Exit Sub
        End If
        If ccmPeriod.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.งวด, TMsg.คำเตือน)
            Exit Sub
        End If
        ' Same checks as Button3, but Case_ is 11, or 23 when the process type is P15_CYTATRA.
        Dim fm As New FrmSenTopayroll
        fm.Y_ = ccmYear.Value
        fm.M_ = mccMonth.Text
        fm.P_ = ccmPeriod.Text
        fm.Case_ = 11
        If LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Then
            fm.Case_ = 23
        End If
        fm.Wh = WH_()

        fm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Lists the people with their diligence result (TAP_Diligent) for the chosen year, month and
    ''' period. ck is 1 where a result is stored and 0 where it is still to be inserted, as the save
    ''' button expects. CKMD1 keeps daily-paid and CKMD2 monthly-paid staff; with neither or both
    ''' ticked everyone is listed.
    ''' </summary>
    Sub Load_DataOption()
        ' Leaves the current grid in place unless year, month and period are all filled.
        If ccmYear.Text.Trim = "" Or mccMonth.Text.Trim = "" Or ccmPeriod.Text.Trim = "" Then Exit Sub
        Dim W_Else As String = ""
        If CKMD1.Checked And Not CKMD2.Checked Then W_Else = " and PNT_Person.TypeProcessSalary='D' "
        If CKMD2.Checked And Not CKMD1.Checked Then W_Else = " and PNT_Person.TypeProcessSalary='M' "
        ' The year, month and period parameters sit in the LEFT JOIN condition, so people without
        ' a result still appear with a NULL ID_DiligentCal. Their group then falls back to the
        ' first TAP_DataTime row, and their amounts to 0.
        sqlStr = LoginTime.sqlPersonName & ", TAP_Diligent.ID_DiligentCal," & _
                 " ISNULL(TAP_Diligent.ID_Diligent, (SELECT TOP 1 TAP_DataTime.ID_Diligent FROM TAP_DataTime Where TAP_DataTime.PersonID = PNT_Person.PersonID)) AS ID_Diligent," & _
                 " ISNULL(TAP_Diligent.B_Diligent, 0) AS B_Diligent, ISNULL(TAP_Diligent.B_Level, 0) AS B_Level, TAP_Diligent.ElnoZo_Sp1, TAP_Diligent.ElnoZo_Sp2," & _
                 " CASE WHEN TAP_Diligent.ID_DiligentCal IS NULL THEN 0 ELSE 1 END AS ck " & LoginTime.sqlForm & _
                 " LEFT OUTER JOIN TAP_Diligent ON (TAP_Diligent.PersonID = PNT_Person.PersonID and TAP_Diligent.Diligent_Year=@p1 and TAP_Diligent.Diligent_Month=@p2 and TAP_Diligent.Diligent_Period=@p3) " & _
                 LoginTime.L_Wh & W_Else & " Order by PNT_Person.PersonCode "
        ' Month and period go through Val; for example, a period text of "2" becomes 2, and blank
        ' becomes 0.
        Dim dt As DataTable = da_Table.GetDataTable(sqlStr, "Person", New SqlClient.SqlParameter() { _
                New SqlClient.SqlParameter("@p1", ccmYear.Value.Year), _
                New SqlClient.SqlParameter("@p2", CInt(Val(mccMonth.Value & ""))), _
                New SqlClient.SqlParameter("@p3", CInt(Val(ccmPeriod.Text & "")))})
        ' The old table is replaced rather than refilled, which drops stale rows and row states.
        ' The grid must then be rebound to the new table object.
        If ds_Table.Tables.Contains("Person") Then ds_Table.Tables.Remove("Person")
        ds_Table.Tables.Add(dt)
        gexPerson.SetDataBinding(ds_Table, "Person")
    End Sub
End Class
