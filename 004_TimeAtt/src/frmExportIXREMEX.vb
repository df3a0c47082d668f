' Builds a one-day attendance export with one row per active employee, shows it in a grid and
' hands a copy to an export dialog. On load the form defines the "Export" table, fills the lookup
' tables behind the filter combos and reads the user's extra WH_Person condition. Button1 calls
' ExportData, which calls Load_DataOption to fill "Person" from the radio-button filter, the
' company and that condition. ExportData then queries each person's nationality and TAM_TimeDay
' row for the date in ccb_D1, and adds a computed row to "Export". Every table lives by name in
' the shared ds_Table, so the Load handler must have run before ExportData.
Imports Janus.Windows.CalendarCombo
Imports Janus.Windows.GridEX
Imports Microsoft.Office.Interop
Imports System.Data
Imports System.Data.OleDb

Public Class frmExportIXREMEX
    ''' <summary>
    ''' Used only to fill the TAM_SelectGroup table that feeds mcc_SelectGroup.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared DataSet holding every table the form reads or builds: Person, Export, N, W, Wh,
    ''' Rdb_IDEmp, CM1 to CM6, TAM_SelectGroup and COM_Company.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Every query in this form goes through this object's GetDataset, which fills a named table of
    ''' ds_Table.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Either empty or " and " followed by the user's WH_Person text. It is set in the Load handler
    ''' and appended to the Person query.
    ''' </summary>
    Dim IDUserWh As String
    Dim Mmonth As Integer
    ''' <summary>
    ''' RetrieveStructure rebuilds the grid columns from the Export table, so the OT column names
    ''' chosen at load time appear as headers.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ExportData()
        gexPerson.DataSource = ds_Table
        gexPerson.DataMember = "Export"
        gexPerson.RetrieveStructure()
    End Sub
#Region "parameter"
#Region "OptionData"
    ''' <summary>
    ''' SqlOption starts as two spaces, which adds no condition when no radio button is checked.
    ''' Each later checked branch overwrites it, so the employee filter wins over the group filter.
    ''' </summary>
    Sub Load_DataOption()
        Dim i As Integer
        Dim Sql, SqlOption As String
        SqlOption = "  "
        If rdb_All.Checked = True Then
            SqlOption = ""
        End If
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value > 0 Then
                    ' With equal start and end text an equality test is used, otherwise BETWEEN on
                    ' the codes. For example, group value 2 targets column PNM_Cmb2.Cmb2Code.
                    ' Codes come from each combo's cmCode column with single quotes doubled.
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        SqlOption = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "'   ) "
                    Else
                        SqlOption = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "' and '" & Replace(mccE_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "') "
                    End If

                End If
            End If

        End If
        If rdb_IDEmp.Checked = True Then
            If txtEmp.Text <> "" Then
                Sql = ""
                ' Typed codes become an IN list, so "A01,B'2" gives 'A01','B''2'. Items are used
                ' exactly as typed, without trimming.
                Dim asCodeEmp() As String = txtEmp.Text.Split(",")
                For i = 0 To asCodeEmp.Length - 1
                    If Sql = "" Then
                        Sql = "'" & Replace(asCodeEmp(i), "'", "''") & "'"
                    Else
                        Sql = Sql & ",'" & Replace(asCodeEmp(i), "'", "''") & "'"
                    End If
                Next
                SqlOption = " and (PNT_Person.PersonCode in (" & Sql & "))"
            Else
                ' An empty end combo means a single code match on the start combo; otherwise the
                ' two combo texts bound a range.
                If Trim(mccE_Emp.Text & "") <> "" Then
                    SqlOption = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
                Else
                    SqlOption = " and (PNT_Person.PersonCode = '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "')  "
                End If
            End If
        End If
        ' On the first run the Person table does not exist yet, so Clear throws and the empty
        ' Catch lets the query below create the table.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        Dim sqlCompany As String = ""
        ' An empty company combo adds no company condition; otherwise the combo's Value must equal
        ' COM_Company.ID_Company.
        If mcc_Company.Text & "" = "" Then
        Else
            sqlCompany = " and COM_Company.ID_Company = " & mcc_Company.Value
        End If
        ' The select list and FROM come from LoginTime.sqlPersonName and sqlForm. ExportData reads
        ' PersonCode, PersonID, NName, Company_NameT, PositionNameT and Cmb1 to Cmb6 name columns
        ' from these rows. Only persons with Resignstatus=1 and chkDeletePerson=1 are kept,
        ' ordered by PersonCode.
        sqlStr = LoginTime.sqlPersonName & " ,PNT_Person.StartDate, COM_Company.Company_NameT , PNT_Person.personId  " & LoginTime.sqlForm & "  INNER Join COM_Company ON  PNT_Person.CompanyID =  COM_Company.ID_Company  Where  PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1    " & SqlOption & sqlCompany & IDUserWh & "  Order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

    End Sub
#End Region
#Region "Loop Data"
    ''' <summary>
    ''' Builds one Export row per Person row. Rows with no TAM_TimeDay record for the chosen date
    ''' still carry identity columns and the date, but no time figures.
    ''' </summary>
    Sub ExportData()
        Dim xrow As Integer
        Dim Ra, nRrowP, dRow As DataRow
        ' Index 0 holds the person count and index 1 the rows done so far; together they drive the
        ' progress bar.
        Dim Amount_Max(2) As Long
        Dim RealDay As Double
        Dim T1 As Date = Now
        Load_DataOption()
        ckTE()
        Amount_Max(0) = 0
        Amount_Max(1) = 0
        Amount_Max(2) = 0
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True

        ' The loop below runs only when this count is above zero, so the progress division never
        ' divides by zero.
        Amount_Max(0) = ds_Table.Tables("Person").Rows.Count
        ckTE()
        ds_Table.Tables("Export").Clear()
        Try
            ds_Table.Tables("Export").Rows.Clear()
        Catch ex As Exception
        End Try
        ' xrow starts at 0 by default, so the sequence column numbers rows from 1.
        For Each Ra In ds_Table.Tables("Person").Rows
            xrow = xrow + 1
            nRrowP = ds_Table.Tables("Export").NewRow()
            nRrowP("ลำดับ") = xrow
            nRrowP("รหัสพนักงาน") = Ra("PersonCode")
            nRrowP("บริษัท") = Ra("Company_NameT")
            nRrowP("โครงการ") = Ra("Cmb1NameT")
            nRrowP("รายชื่อ") = Ra("NName")
            ' The N table is emptied before each refill so Rows(0) is read from this person's
            ' query; the Catch covers the first pass, when N does not exist.
            Try
                ds_Table.Tables("N").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT PNM_Nationality.NationalityNameT  FROM   PNT_PersonDetail INNER JOIN  PNM_Nationality ON PNT_PersonDetail.NationalityID = PNM_Nationality.NationalityID  Where PNT_PersonDetail.PersonID =" & Ra("PersonID")
            da_Table.GetDataset(ds_Table, sqlStr, "N", False)
            If ds_Table.Tables("N").Rows.Count > 0 Then
                nRrowP("สัญชาติ") = Trim(ds_Table.Tables("N").Rows(0)("NationalityNameT") & "")
            Else
                nRrowP("สัญชาติ") = ""
            End If
            nRrowP("แผนก") = Ra("Cmb2NameT")
            nRrowP("Work Package") = Ra("Cmb4NameT")
            nRrowP("ตำแหน่ง") = Ra("PositionNameT")
            nRrowP("ประเภทการจ้าง") = Ra("Cmb3NameT")
            nRrowP("Labour Cost") = Ra("Cmb6NameT")
            ' Every row carries the same chosen date as dd/MM/yyyy text, matching the WorkDay
            ' filter used just below.
            nRrowP("วันที่") = Format(ccb_D1.Value, "dd/MM/yyyy")
            Try
                ds_Table.Tables("W").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT  *  FROM  TAM_TimeDay Where PersonID =" & Ra("PersonID") & " and  WorkDay ='" & ConvertDate(ccb_D1.Value) & "' "

            da_Table.GetDataset(ds_Table, sqlStr, "W", False)
            ' Only the first TAM_TimeDay row for the person and day is used.
            If ds_Table.Tables("W").Rows.Count > 0 Then
                dRow = ds_Table.Tables("W").Rows(0)
                ' DBNull & "" gives "", so the attendance flag is 0 only when all four scan fields
                ' are empty. It is stored as text in a String column.
                If dRow("TimeIN") & "" = "" And dRow("TimeOut_Break") & "" = "" And dRow("TimeIn_Break") & "" = "" And dRow("TimeOut") & "" = "" Then
                    nRrowP("มาทำงาน [MD]") = 0
                Else
                    nRrowP("มาทำงาน [MD]") = 1
                End If
                RealDay = 0
                ' Net work is C_DayInc_D minus late, early-leave and TLeaveI values, with Val
                ' turning blanks into 0. The result is divided by 60 below, so 540 - 15 - 0 - 60 =
                ' 465 becomes 7.75. The text formatted with CkDigi is then converted into the
                ' Double column.
                RealDay = Val(dRow("C_DayInc_D") & "") - Val(dRow("Late_TimeIn") & "") - Val(dRow("Beforce_TimeOut") & "") - Val(dRow("TLeaveI") & "")
                nRrowP("[ชม] ทำงาน") = Format(RealDay / 60, CkDigi)
                ' Scan times are written as HH.mm, so 08:05 becomes "08.05". An empty scan leaves
                ' its column DBNull.
                If dRow("TimeIN") & "" <> "" Then
                    nRrowP("สแกนเช้า") = Format(dRow("TimeIN"), "HH.mm")
                End If
                If dRow("TimeOut_Break") & "" <> "" Then
                    nRrowP("สแกนออกพัก") = Format(dRow("TimeOut_Break"), "HH.mm")
                End If
                If dRow("TimeIn_Break") & "" <> "" Then
                    nRrowP("สแกนเข้าพัก") = Format(dRow("TimeIn_Break"), "HH.mm")
                End If
                If dRow("TimeOut") & "" <> "" Then
                    nRrowP("สแกนออกเลิกงาน") = Format(dRow("TimeOut"), "HH.mm")
                End If
                ' Each OTH value is divided by 60, so 90 becomes 1.5. The column names are rebuilt
                ' from LoginTime.OT1 to OT5 and must match the names created in the Load handler.
                nRrowP("โอที " & LoginTime.OT1) = Val(dRow("OTH1") & "") / 60
                nRrowP("โอที " & LoginTime.OT2) = Val(dRow("OTH2") & "") / 60
                nRrowP("โอที " & LoginTime.OT3) = Val(dRow("OTH3") & "") / 60
                nRrowP("โอที " & LoginTime.OT4) = Val(dRow("OTH4") & "") / 60
                nRrowP("โอที " & LoginTime.OT5) = Val(dRow("OTH5") & "") / 60
                ' The sum reads the five Double values back out of the row, so 1.5 + 0.5 gives 2.
                ' The next line adds work hours, so 2 + 7.75 gives 9.75.
                nRrowP("โอที [ชม]รวม") = nRrowP("โอที " & LoginTime.OT1) + nRrowP("โอที " & LoginTime.OT2) + nRrowP("โอที " & LoginTime.OT3) + nRrowP("โอที " & LoginTime.OT4) + nRrowP("โอที " & LoginTime.OT5)
                nRrowP("ชั่วโมงทำงาน + โอที") = nRrowP("โอที [ชม]รวม") + nRrowP("[ชม] ทำงาน")

                nRrowP("หมายเหตุ") = dRow("Day_Memo") & ""

            End If

            ' The row is added whether or not a TAM_TimeDay record was found.
            ds_Table.Tables("Export").Rows.Add(nRrowP)
            Amount_Max(1) = Amount_Max(1) + 1
            ' The bar value is the whole percent done, so 3 of 8 gives Int(37.5) = 37. Once BarMax
            ' is reached, only the name text keeps changing.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = CInt(Int((Amount_Max(1) / Amount_Max(0)) * 100))
                XtraProgressBar1.TextBegin = Ra("NName") & "   " & "... "
                XtraProgressBar1.BarPerformStep(False)
            Else
                XtraProgressBar1.TextBegin = Ra("NName") & "   " & "... "
            End If
            ' Lets the form repaint and show progress while the loop runs on the UI thread.
            Application.DoEvents()
        Next
        ' The message appears only after every person is processed; the progress groups are then
        ' hidden again.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ckTh()
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
#End Region
#Region "Export Excel"
    ''' <summary>
    ''' A copy of the Export table is handed over, so the dialog works on a snapshot that later
    ''' exports do not change. The grid and two strings are passed too, and the dialog is disposed
    ''' once its modal run ends.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim frmExport As New frmExportProcess
        frmExport.ds_.Tables.Add(ds_Table.Tables("Export").Copy)
        frmExport.gdxExport = gexPerson
        frmExport.Old_DaTA_ = "Export Excel"
        frmExport.New_DaTA_ = Me.Name
        frmExport.ShowDialog()
        frmExport.Dispose()

    End Sub
#End Region
#End Region
#Region "Load"
    ''' <summary>
    ''' Sets today's date and defines the Export columns in the order the grid shows them. The OT
    ''' column names depend on LoginTime.OT1 to OT5 when the form opens.
    ''' </summary>
    Private Sub frmExportBratazo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccb_D1.Value = Now

        Dim t As New DataTable
        t.TableName = "Export"
        t.Columns.Add(New DataColumn("ลำดับ", GetType(Int32)))
        t.Columns.Add(New DataColumn("รหัสพนักงาน", GetType(String)))
        t.Columns.Add(New DataColumn("บริษัท", GetType(String)))
        t.Columns.Add(New DataColumn("โครงการ", GetType(String)))
        t.Columns.Add(New DataColumn("รายชื่อ", GetType(String)))
        t.Columns.Add(New DataColumn("สัญชาติ", GetType(String)))
        t.Columns.Add(New DataColumn("แผนก", GetType(String)))
        t.Columns.Add(New DataColumn("Work Package", GetType(String)))
        t.Columns.Add(New DataColumn("ตำแหน่ง", GetType(String)))
        t.Columns.Add(New DataColumn("ประเภทการจ้าง", GetType(String)))
        t.Columns.Add(New DataColumn("Labour Cost", GetType(String)))
        t.Columns.Add(New DataColumn("วันที่", GetType(String)))
        ' The attendance flag column is String, while the hour columns are Double so they can be
        ' summed.
        t.Columns.Add(New DataColumn("มาทำงาน [MD]", GetType(String)))
        t.Columns.Add(New DataColumn("[ชม] ทำงาน", GetType(Double)))

        t.Columns.Add(New DataColumn("สแกนเช้า", GetType(String)))
        t.Columns.Add(New DataColumn("สแกนออกพัก", GetType(String)))
        t.Columns.Add(New DataColumn("สแกนเข้าพัก", GetType(String)))
        t.Columns.Add(New DataColumn("สแกนออกเลิกงาน", GetType(String)))

        t.Columns.Add(New DataColumn("โอที " & LoginTime.OT1, GetType(Double)))
        t.Columns.Add(New DataColumn("โอที " & LoginTime.OT2, GetType(Double)))
        t.Columns.Add(New DataColumn("โอที " & LoginTime.OT3, GetType(Double)))
        t.Columns.Add(New DataColumn("โอที " & LoginTime.OT4, GetType(Double)))
        t.Columns.Add(New DataColumn("โอที " & LoginTime.OT5, GetType(Double)))
        t.Columns.Add(New DataColumn("โอที [ชม]รวม", GetType(Double)))
        t.Columns.Add(New DataColumn("ชั่วโมงทำงาน + โอที", GetType(Double)))
        t.Columns.Add(New DataColumn("หมายเหตุ", GetType(String)))
        ds_Table.Tables.Add(t)

        ' The employee combos are bound lazily by SetEmp on their first click.
        ckcomboEmp = False
        Load_DataSelect()

        setOptinClick()
        Try
            ds_Table.Tables("Wh").Clear()
        Catch ex As Exception
        End Try
        ' A non-blank WH_Person of the logged-in user becomes an extra " and ..." condition on the
        ' Person query, so it must hold valid SQL condition text.
        sqlStr = "SELECT WH_Person    FROM  ADM_User Where  ID_User=  " & LoginTime.L_IDUser

        da_Table.GetDataset(ds_Table, sqlStr, "Wh", False)
        IDUserWh = ""
        If ds_Table.Tables("Wh").Rows.Count > 0 Then
            If Trim(ds_Table.Tables("Wh").Rows(0)("WH_Person") & "") <> "" Then
                IDUserWh = " and " & Trim(ds_Table.Tables("Wh").Rows(0)("WH_Person") & "")
            End If
        End If
    End Sub
#End Region
#Region "Cm "
    ''' <summary>
    ''' Loads the active-employee code list and the CM1 to CM6 lookup tables under the same
    ''' active-person filter. Only CM1 is bound to the range combos at first; the other tables are
    ''' bound when a group is chosen.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT   PNT_Person.PersonID ,PNT_Person.PersonCode   FROM   PNT_Person   Where PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1     order by PNT_Person.PersonCode  "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & "  Where PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1    order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & "  Where PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1    order by PNM_Cmb2.Cmb2Code "

        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & "  Where PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1     order by PNM_Cmb3.Cmb3Code "

        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & "  Where PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1     order by PNM_Cmb4.Cmb4Code "

        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & "  Where PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1   order by PNM_Cmb5.Cmb5Code "

        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & " Where PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1    order by PNM_Cmb6.Cmb6Code "

        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
        Try
            ds_Table.Tables("COM_Company").Clear()
        Catch ex As Exception
        End Try
        ' The company list holds only companies linked to the current user in ADM_ckCompany.
        sqlStr = "SELECT  ADM_ckCompany.ID_Company, ADM_ckCompany.ID_User,  COM_Company.Company_NameT, COM_Company.Company_NameE, COM_Company.Company_Code    "
        sqlStr = sqlStr & " FROM  ADM_ckCompany INNER JOIN  COM_Company ON ADM_ckCompany.ID_Company = COM_Company.ID_Company WHERE        (ADM_ckCompany.ID_User = " & LoginTime.L_IDUser & ")  "

        da_Table.GetDataset(ds_Table, sqlStr, "COM_Company", False)
        mcc_Company.SetDataBinding(ds_Table, "COM_Company")

    End Sub
    ''' <summary>
    ''' The radio Click handler is empty. The CloseUp handlers tick the radio button that matches
    ''' the combo just used, so picking a code also selects its filter mode.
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

    '' ถ้าคลิก Code Cm ให้เลือก Rdb อื่นๆด้วย
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The cast needs sender to be a MultiColumnCombo, and the radio button is chosen by
        ' control name.
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)

        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub
    Dim ckcomboEmp As Boolean = False
    ''' <summary>
    ''' Rebinds both range combos to the table "CM" plus the group value, so value 3 uses CM3, and
    ''' clears the old picks. Load_DataOption uses the same value to name the PNM_Cmb columns, so it
    ''' is expected to be between 1 and 6.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)

        End If
    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Binds the employee combos on first use, then switches to the employee filter.
    ''' </summary>
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()

        rdb_IDEmp.Checked = True
    End Sub
    ''' <summary>
    ''' ckcomboEmp makes the binding happen at most once per form instance.
    ''' </summary>
    Sub SetEmp()
        If Not ckcomboEmp Then
            Application.DoEvents()

            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub
    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True

    End Sub

#End Region

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
