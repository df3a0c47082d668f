' Lists employees with their camera process records for a chosen year, month and period, imports
' day counts from a text file, prices them by grade and saves edits back to the database. All
' lookups and the grid's "Person" table live in the shared ds_Table, filled when the form loads.
' The filter radios and combos all funnel into Load_DataOption, which rebuilds "Person" from rows
' already processed for the period plus people not yet processed. Button3 then fills Money from
' the TAP_TDKCAMERA rates, and Button2 writes the modified rows through SaveEditData. Button5
' hands the same filter, rebuilt by WH_, to the payroll form.
Option Strict Off
Option Explicit On
Imports System.IO
Imports VB = Microsoft.VisualBasic
Public Class frmCamera
    Inherits System.Windows.Forms.Form

    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Holds every table the form binds to: the employee and CM1 to CM6 range lists, the group and
    ''' month lists, the grade rates and the "Person" grid rows.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' da_Table loads the lookups and the ckDUP checks in SaveEditData, while da_ loads only the
    ''' "Person" grid rows.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_ As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Handlers are attached at run time, so a second call would attach them again and every click
    ''' would reload the grid twice; frmCamera_Load calls it once.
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
    ''' Picking a value in a range combo also checks its radio button, so the new range is applied
    ''' without a separate click.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim obj As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case obj.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Group value n rebinds both CM range combos to table "CMn" from Load_DataSelect; for example,
    ''' value 3 binds "CM3". This handler does not reload the grid; that happens when a range combo
    ''' closes or a radio is clicked.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        ' A blank group or a value of 0 or less leaves the old bindings in place.
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            'Link CM
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            Me.mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            Me.mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)

        End If

    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()

    End Sub
    ''' <summary>
    ''' Month and period are both required, because every query below keys the process rows on year,
    ''' period and month.
    ''' </summary>
    Sub Load_DataOption()
        Dim StrWh As String
        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub

        If rdb_All.Checked = True Then
            StrWh = ""
        End If

        ' If the group is 0 or less, StrWh stays Nothing and concatenates as an empty string, so
        ' no range filter applies.
        If rdb_Cm1.Checked = True Then
            If Trim(("" & mcc_SelectGroup.Text)) = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                ' Example: group 2, start 5, end 9 gives " and (PNT_Person.Cmb2ID between 5 and 9)
                ' ". A blank start or end becomes 0 through Val.
                StrWh = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & VB.Val(mccS_Cm1.Value & "") & " and " & VB.Val(mccE_Cm1.Value & "") & ") "
            End If
        End If

        If rdb_IDEmp.Checked = True Then
            ' Employee codes are compared as text, with single quotes doubled so that a code
            ' containing a quote still forms valid SQL.
            StrWh = " and (PNT_Person.PersonCode between '" & Replace(Trim(("" & mccS_Emp.Text)), "'", "''") & "' and '" & Replace(Trim(("" & mccE_Emp.Text)), "'", "''") & "') "
        End If


        ' Before the first load the table does not exist yet, so Clear throws and the empty Catch
        ' ignores it.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("TAP_EmpDiligent").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        ' First set: people who already have a process row for this year, period and month,
        ' flagged ck = 1, with their stored days and money.
        Dim FieldDefault As String = LoginTime.sqlPersonName & ",TAP_TDKCAMERAProcess.* ,1 as ck " & LoginTime.sqlForm & "" & "  INNER JOIN  TAP_TDKCAMERAProcess ON (PNT_Person.PersonID = TAP_TDKCAMERAProcess.PersonID and TAP_TDKCAMERAProcess.Year_="
        sqlStr = FieldDefault & ccmYear.Value.Year & " and TAP_TDKCAMERAProcess.Period_=" & VB.Val(ccmPeriod.Text) & " and TAP_TDKCAMERAProcess.Month_=" & (mccMonth.Value) & ")" & LoginTime.L_Wh & " " & " " & StrWh & "   Order by PNT_Person.PersonCode"

        da_.GetDataset(ds_Table, sqlStr, "Person", False)
        gexPerson.SetDataBinding(ds_Table, "Person")

        ' Second set: people in TAP_DataTime with no process row for the same period, flagged ck =
        ' 0, carrying their CameraGrade. It is loaded into the same "Person" table without
        ' clearing it in between.
        Dim FieldDefault1 As String = LoginTime.sqlPersonName & " ,0 as ck ,TAP_DataTime.CameraGrade " & " " & LoginTime.sqlForm & " INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID " & LoginTime.L_Wh & " " & " " & StrWh & "  and PNT_Person.PersonID not in (Select Personid from TAP_TDKCAMERAProcess where  TAP_TDKCAMERAProcess.Year_ ="
        sqlStr = FieldDefault1 & ccmYear.Value.Year & " and TAP_TDKCAMERAProcess.Period_=" & VB.Val(ccmPeriod.Text) & " and TAP_TDKCAMERAProcess.Month_=" & (mccMonth.Value) & ") Order by PNT_Person.PersonCode"
        da_.GetDataset(ds_Table, sqlStr, "Person", False)
        gexPerson.SetDataBinding(ds_Table, "Person")

    End Sub
    ''' <summary>
    ''' Fills the lookup tables the form depends on. Employee codes and CM1 feed the range combos at
    ''' once, CM2 to CM6 wait for a group selection, and TAP_TDKCAMERA supplies the rates that
    ''' FMoney reads.
    ''' </summary>
    Sub Load_DataSelect()

        'รหัสพนักงาน
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' The group list is bound here, so mcc_SelectGroup values index the "CMn" tables loaded
        ' above.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        Try
            ds_Table.Tables("TAP_TDKCAMERA").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = "Select * From TAP_TDKCAMERA"
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_TDKCAMERA", False)

    End Sub
    ''' <summary>
    ''' Lookups load before the month list is bound and the year is defaulted to today. The grid
    ''' stays empty until a month and period are chosen.
    ''' </summary>
    Private Sub frmCamera_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setOptinClick()

        Call Load_DataSelect()
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        ccmYear.Value = VB.Now
    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Only tags 2 and 5 switch the toolbar and status text between edit and normal mode; tag 4
        ' shows a message and tag 13 closes the form.
        Select Case e.Button.Tag
            Case 1 'เพิ่ม

            Case 2 'แก้ไข
                SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, False, False, False, True, "")
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข

            Case 3 'ลบ
            Case 4 'บันทึก
                System.Windows.Forms.MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Case 5 'ยกเลิก
                SetToolsBar(tlbMenubar, True, True, True, False, False, True, True, True, True, False, False, False, True, "")
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case 6 'แรก
            Case 7 'ก่อน
            Case 8 'ถัดไป
            Case 9 'สุดท้าย
            Case 10
            Case 11
            Case 12
            Case 13 'ออก
                Me.Close()
        End Select

    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim f As New frmSetCamera
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Imports a text file of lines such as "E001,12" (employee code, days). For each line it looks
    ''' up the person, then updates DayProcess on an existing process row for the period or inserts
    ''' a new row carrying the person's grade.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim indexFile As FileStream
        Dim indexLine As StreamWriter
        Dim ingreaFile As FileStream
        Dim ingrealine As StreamReader
        Dim dsTest As New DataSet
        Dim da As New Mydata(adoConn, "", "")
        Dim strDataLine() As String
        Dim EmpID As Integer
        Dim Money As String

        Dim tmp As String
        Dim sta As Integer
        Dim nce As Integer
        Dim c() As Integer = New Integer(2 * 10) {}
        Dim d() As Integer = New Integer(3) {}
        ' The period keys are required because every record written below is tied to them.
        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub

        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            'เปิดไฟล์ข้อมูล
            ingreaFile = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            ingrealine = New StreamReader(ingreaFile)
            'สร้าง Error File-----------------------------------
            indexFile = New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            indexLine = New StreamWriter(indexFile)

            Try
            Do While ingrealine.Peek > -1
                'SQL เพื่อกัน Tranjection ค้าง
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Dim value As String
                value = ingrealine.ReadLine
                ' A line without a comma leaves no days field and is skipped. Val turns non-numeric days into 0.
                strDataLine = Split(value, ",")
                If UBound(strDataLine) < 1 Then GoTo NextRow

                Try
                    dsTest.Tables("ID").Clear()
                    FileSystem.Reset()
                Catch ex As Exception

                End Try

                Try
                    ' The person must also have a TAP_DataTime row, because the grade comes from
                    ' there. A code with no match is skipped silently through the Else branch.
                    Dim s As String = "SELECT PNT_Person.PersoniD,TAP_DataTime.CameraGrade FROM PNT_Person INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID Where PNT_Person.PersonCode='" & Replace(strDataLine(0).Trim, "'", "''") & "'"

                    sqlStr = s
                    da.GetDataset(dsTest, sqlStr, "ID", False)
                    If dsTest.Tables("ID").Rows.Count > 0 Then
                        ' If the code matches several rows, only the first is used.
                        EmpID = dsTest.Tables("ID").Rows(0)("PersoniD")
                        Money = dsTest.Tables("ID").Rows(0)("CameraGrade") & ""
                    Else
                        GoTo NextRow
                    End If

                Catch ex As Exception
                    MsgBox("ไม่พบรหัสพนักงาน" & strDataLine(0))
                    GoTo NextRow

                End Try


                'Check Dup
                Try
                    dsTest.Tables("ckDUP").Clear()
                    FileSystem.Reset()
                Catch ex As Exception

                End Try
                ' The duplicate check uses the same year, period and month keys as
                ' Load_DataOption, so an import re-run for a period updates rows instead of
                ' duplicating them.
                Dim strckDup As String = "SELECT PersoniD FROM TAP_TDKCAMERAProcess Where PersonID= " & EmpID & "  and TAP_TDKCAMERAProcess.Year_='"
                sqlStr = strckDup & ccmYear.Value.Year & "' and TAP_TDKCAMERAProcess.Period_='" & Replace(ccmPeriod.Text, "'", "''") & "' and TAP_TDKCAMERAProcess.Month_='" & mccMonth.Value & "'"
                da.GetDataset(dsTest, sqlStr, "ckDUP", False)
                If dsTest.Tables("ckDUP").Rows.Count > 0 Then
                    ' An existing row only has its day count replaced; its grade and money are
                    ' left unchanged.
                    tmp = " UpDate  TAP_TDKCAMERAProcess set DayProcess =" & Val(strDataLine(1)) & "   Where PersonID= " & EmpID & "  and TAP_TDKCAMERAProcess.Year_='"
                    cmdsqlStr = tmp & ccmYear.Value.Year & "' and TAP_TDKCAMERAProcess.Period_='" & Replace(ccmPeriod.Text, "'", "''") & "' and TAP_TDKCAMERAProcess.Month_='" & mccMonth.Value & "'"
                    'SQL เพื่อดัก Command Error
                    cExecute.sqlStr = cmdsqlStr 'คำสั่งUpdate
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                Else
                    ' A new row takes the grade read from TAP_DataTime above. Money is not set
                    ' here; Button3 and Button2 fill it later.
                    cmdsqlStr = " INSERT INTO TAP_TDKCAMERAProcess( PersonID, Year_, Month_, Period_, DayProcess,CameraGrade) VALUES(?,?,?,?,?,?)"
                    'SQL เพื่อดัก Command Error
                    cExecute.sqlStr = cmdsqlStr 'คำสั่ง Insert
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@p1", "NM", EmpID)
                    cExecute.sqlParameter_Value("@p2", "NV", ccmYear.Value.Year)
                    cExecute.sqlParameter_Value("@p3", "NV", mccMonth.Value)
                    cExecute.sqlParameter_Value("@p4", "NV", ccmPeriod.Text)
                    cExecute.sqlParameter_Value("@p5", "F", Val(strDataLine(1)))
                    cExecute.sqlParameter_Value("@p6", "NV", Money)
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                End If


' Skipped lines still reach this label, so the transaction opened for that line is always
' committed before the next one starts.
NextRow:
                cExecute.Commit()
            Loop
            Catch
                ' Only the current line's transaction is rolled back. The Finally block closes all
                ' four streams before the error propagates.
                cExecute.Rollback()
                Throw
            Finally
            indexLine.Close()
            indexFile.Close()
            ingrealine.Close()
            ingreaFile.Close()
            End Try
            MsgBox(TMsg.เสร็จเรียบร้อย)
        End If
        ' The grid reloads after the dialog closes, whether or not a file was chosen.
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Computes Money as days × grade rate for each grid row. For example, DayProcess 10 and a
    ''' grade whose rate is 150 give 1500. Rows with a blank grade keep their previous Money.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim dr_Row As DataRow
        If ds_Table.Tables("Person") Is Nothing Then Exit Sub
        For Each dr_Row In ds_Table.Tables("Person").Rows
            If Trim(dr_Row("CameraGrade") & "") <> "" Then
                ' Writing the cell marks the row as modified, which is what lets SaveEditData pick
                ' it up.
                dr_Row("Money") = Val(dr_Row("DayProcess") & "") * FMoney(Trim(dr_Row("CameraGrade") & ""))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns the Money of the first TAP_TDKCAMERA row whose CarGrade equals the grade, converted
    ''' to Integer, or 0 when no rate row matches.
    ''' </summary>
    Function FMoney(ByVal Grade As String) As Integer

        Dim dv_Grade As New DataView(ds_Table.Tables("TAP_TDKCAMERA"))
        dv_Grade.RowFilter = "CarGrade='" & Grade & "'"
        Dim Money_ As Integer = 0
        If dv_Grade.Count > 0 Then Money_ = dv_Grade(0)("Money")
        Return (Money_)
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Both calls push any cell still being edited into the DataTable first; otherwise that
        ' row's RowState would not be Modified and it would not be saved.
        gexPerson.UpdateData()
        BindingContext(ds_Table, "Person").EndCurrentEdit()
        SaveEditData()
    End Sub
    ''' <summary>
    ''' Writes every modified grid row in two steps. First the grade goes back to TAP_DataTime, then
    ''' the process row for the period is updated or inserted. Each statement commits separately, so
    ''' an error stops the loop and leaves earlier rows saved.
    ''' </summary>
    Sub SaveEditData()
        Try
            Dim dv As New DataView
            Dim i As Integer
            dv = New DataView(ds_Table.Tables("Person"))
            dv.RowStateFilter = DataViewRowState.ModifiedCurrent
            For i = 0 To dv.Count - 1
                'SQL เพื่อกัน Tranjection ค้าง
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' This grade update commits before the duplicate check, so it stays saved even if
                ' the process write for the row fails.
                cmdsqlStr = "Update TAP_DataTime set CameraGrade='" & Replace(dv(i)("CameraGrade") & "", "'", "''") & "'  Where PersonID=" & dv(i)("Personid")

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                Try
                    ds_Table.Tables("ckDUP").Clear()
                    FileSystem.Reset()
                Catch ex As Exception

                End Try
                Dim strckDup As Object = "SELECT PersoniD FROM TAP_TDKCAMERAProcess Where PersonID= " & dv(i)("PersonID") & "  and TAP_TDKCAMERAProcess.Year_='"
                sqlStr = strckDup & ccmYear.Value.Year & "' and TAP_TDKCAMERAProcess.Period_='" & Replace(ccmPeriod.Text, "'", "''") & "' and TAP_TDKCAMERAProcess.Month_='" & mccMonth.Value & "'"

                da_Table.GetDataset(ds_Table, sqlStr, "ckDUP", False)
                ' An existing row gets the new days and money. Otherwise a row is inserted with
                ' the grade as well, which is how ck = 0 people gain their first record.
                If ds_Table.Tables("ckDUP").Rows.Count > 0 Then
                    'SQL เพื่อกัน Tranjection ค้าง
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    Dim tmp As Object = " UpDate  TAP_TDKCAMERAProcess set DayProcess =" & Val(dv(i)("DayProcess") & "") & ",Money =" & Val(dv(i)("Money") & "") & "  Where PersonID= " & dv(i)("PersonID") & "  and TAP_TDKCAMERAProcess.Year_='"
                    cmdsqlStr = tmp & ccmYear.Value.Year & "' and TAP_TDKCAMERAProcess.Period_='" & Replace(ccmPeriod.Text, "'", "''") & "' and TAP_TDKCAMERAProcess.Month_='" & mccMonth.Value & "'"
                    cExecute.sqlStr = cmdsqlStr 'คำสั่งUpdate
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Else
                    'SQL เพื่อกัน Tranjection ค้าง
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = " INSERT INTO TAP_TDKCAMERAProcess( PersonID, Year_, Month_, Period_, DayProcess,CameraGrade,Money) VALUES(?,?,?,?,?,?,?)"
                    'SQL เพื่อดัก Command Error
                    cExecute.sqlStr = cmdsqlStr 'คำสั่ง Insert
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@p1", "NM", dv(i)("PersonID"))
                    cExecute.sqlParameter_Value("@p2", "NV", ccmYear.Value.Year)
                    cExecute.sqlParameter_Value("@p3", "NV", mccMonth.Value)
                    cExecute.sqlParameter_Value("@p4", "NV", ccmPeriod.Text)
                    cExecute.sqlParameter_Value("@p5", "F", dv(i)("DayProcess"))
                    cExecute.sqlParameter_Value("@p6", "NV", dv(i)("CameraGrade"))
                    cExecute.sqlParameter_Value("@p7", "F", Val(dv(i)("Money") & ""))
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                End If
            Next
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same filter as Load_DataOption for use outside the grid. With the group radio
    ''' checked and a blank group, Exit Function returns Nothing, which callers concatenate as an
    ''' empty string.
    ''' </summary>
    Function WH_() As String
        Dim StrWh As String = ""

        If rdb_All.Checked = True Then
            StrWh = ""
        End If

        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then Exit Function
            If mcc_SelectGroup.Value > 0 Then
                StrWh = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & VB.Val(mccS_Cm1.Value & "") & " and " & VB.Val(mccE_Cm1.Value & "") & ") "
            End If
        End If

        If rdb_IDEmp.Checked = True Then
            StrWh = " and (PNT_Person.PersonCode between '" & Replace(Trim(("" & mccS_Emp.Text)), "'", "''") & "' and '" & Replace(Trim(("" & mccE_Emp.Text)), "'", "''") & "') "
        End If
        Return (StrWh)
    End Function
    ''' <summary>
    ''' Opens the payroll transfer for the chosen period and filter. Month and period must be chosen
    ''' first; the month goes as its display text, not its value.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim f As New FrmSenTopayroll
        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub
        f.Y_ = ccmYear.Value
        f.M_ = mccMonth.Text
        f.P_ = ccmPeriod.Text
        f.Case_ = 2
        f.Wh = WH_()
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Changing the month or the period reloads the grid for the new keys.
    ''' </summary>
    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Load_DataOption()
    End Sub
End Class
