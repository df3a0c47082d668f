' Builds a day-by-day work-time report for each employee, exports each one to a PDF file and mails
' it, with controls for choosing employees, groups and a date range. On load the form fills its
' selection tables and combos, sets both date pickers to now, and copies values from the TN_icom
' table into text boxes and labels. When exactly one TN_icom row has icom 'F&N', it also tries to
' add the extra Hos columns and shows the additional fields. The send step walks the Person table
' in order, writes a PDF named after each person's code into TmpSendMail, calls Send_mail with
' that person's address, and stops at the first failed send. The employee combos are bound once,
' on first use, through SetEmp and the ckcomboEmp flag, while e-mail text boxes are checked on
' Validating and their error cleared on Validated.
Imports System.IO
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports System.Data


Partial Public Class FrmSendmailfnNC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reports failure by throwing, and the caller shows the exception message as the error text.
    ''' Only two checks are made: the box is not empty, and its text holds at least one '.' and one
    ''' '@' anywhere, in any order. For example 'a.b@c' passes, while 'user@host' fails.
    ''' </summary>
    Private Sub ValidateEmailAddress(ByVal txt As TextBox)
        If txt.TextLength = 0 Then
            Throw New Exception("Email address is a required field")
        End If


        If txt.Text.IndexOf(".") = -1 Or txt.Text.IndexOf("@") = -1 Then
            Throw New Exception("E-mail address must be valid e-mail address " & _
                "format." & Microsoft.VisualBasic.vbCr & "For example 'someone@microsoft.com'")
        End If
    End Sub
    ''' <summary>
    ''' Sees every window message. When the title-bar close command arrives, CausesValidation on
    ''' txtFrom is turned off before the default handler runs, so the close is not held up by that
    ''' box's validation rule. All other messages go to the base handler unchanged.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        If m.Msg = WM_SYSCOMMAND Then
            'Intercept System Command  
            If m.WParam.ToInt32 = SC_CLOSE Then
                'Intercept Close button Click  
                txtFrom.CausesValidation = False
            End If
        End If

        'Pass message to default handler  
        MyBase.WndProc(m)

    End Sub
    ''' <summary>
    ''' Lets the user pick one file and appends its full path to lstAttachments. A cancelled dialog
    ''' leaves the list as it was, and no duplicate check is made.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs)
        With odlgAttachment
            .InitialDirectory = "C:\"
            ' Filter entries are pairs of display text and pattern, both separated by '|'.
            .Filter = "All Files (*.*)|*.*|HTML Files (*.htm;*.html)|*.htm|" & _
                 "Microsoft Mail Documents (*.msg)|*.msg|Word Documents (*.doc)|*.doc|" & _
                 "Excel Files(*.xl*)|*.xl*|Excel Worksheets (*.xls)|*.xls|" & _
                 "Excel Charts (*.xlc)|*.xlc|PowerPoint Presentations (*.ppt)|*.ppt|Text Files (*.txt)|*.txt"
            ' FilterIndex is one-based, so 1 selects the first pair, All Files (*.*).
            .FilterIndex = 1

            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                lstAttachments.Items.Add(.FileName)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Validated only fires after Validating finished without cancelling, so the error icon is
    ''' cleared only for a box that passed.
    ''' </summary>
    Private Sub emailAddresses_Validated(ByVal sender As Object, ByVal e As EventArgs)
        erpEmailAddresses.SetError(CType(sender, TextBox), "")
    End Sub
    ''' <summary>
    ''' Shared by the e-mail boxes. The sender is converted to TextBox by plain assignment.
    ''' </summary>
    Private Sub emailAddresses_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim txt As TextBox = sender
        Try
            ValidateEmailAddress(txt)
        Catch ex As Exception
            ' Cancelling keeps focus in the box. The whole text is then selected for retyping, and
            ' the exception message appears beside the box through the error provider.
            e.Cancel = True
            txt.Select(0, txt.Text.Length)
            erpEmailAddresses.SetError(txt, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Order of steps: LoadConfig runs first, and ckcomboEmp is reset so the employee combos bind
    ''' on first use. Load_DataSelect fills Rdb_IDEmp and the CM tables before setOptinClick
    ''' attaches handlers to the combos.
    ''' </summary>
    Private Sub FrmSendmailNC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadConfig()
        ckcomboEmp = False
        ' Both ends of the range start at the current date and time. Only the Date part is used
        ' later, when the report rows are filtered.
        ccb1.Value = Now
        ccb2.Value = Now

        mon()
        year()
        LoadLang()
        txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"
        ' Normal is index 0, so it is the default priority.
        With cboPriority
            .Items.AddRange(New String() {"Normal", "Low", "High"})
            .SelectedIndex = 0
        End With
        Load_DataSelect()
        setOptinClick()
        getmev()

        Me.GetMasterData.GetCmb2(ds, da)
        Me.MultiColumnCombo3.DataSource = ds.Tables("Cmb2")

        ' For the P65_Nortera process type, four check boxes and GroupBox5 are hidden.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
            CheckBox2.Visible = False
            CheckBox3.Visible = False
            CheckBox4.Visible = False
            CheckBox5.Visible = False
            GroupBox5.Visible = False
        End If

        ' Every database step below sits in an empty Catch. A failed query or a missing column
        ' leaves the related control at its designer value instead of stopping the load.
        Try
            sqlStr = " SELECT * from TN_icom   "
            da_Table.GetDataset(ds_Table, sqlStr, "fn", False)
            Try
                ' Only the first TN_icom row is read. With no rows the index throws, and TextBox2
                ' keeps its text.
                Me.TextBox2.Text = ds_Table.Tables("fn").Rows(0)("Hos1")
            Catch ex As Exception

            End Try
            Try
                sqlStr = " SELECT * from TN_icom where icom = 'F&N'   "
                Try
                    ' Earlier casefn rows are cleared before the refill. On the first load the
                    ' table is not in the set yet, so the lookup returns Nothing and the Clear
                    ' call throws into the empty Catch.
                    ds_Table.Tables("casefn").Clear()
                Catch ex As Exception

                End Try

                da_Table.GetDataset(ds_Table, sqlStr, "casefn", False)
                ' The extras apply only when exactly one row matches. Zero or several matching
                ' rows skip the whole block.
                If ds_Table.Tables("casefn").Rows.Count = 1 Then
                    Casefn = "F&N"
                    ' LoadConfig is called a second time, after Casefn has been set.
                    LoadConfig()
                    Me.TextBox3.Visible = True
                    Me.TextBox4.Visible = True
                    Me.TextBox5.Visible = True
                    Me.TextBox6.Visible = True

                    Try
                        ' Each ALTER TABLE is tried on every load in this case. Once a column
                        ' exists, the statement fails and its empty Catch moves on, so each column
                        ' is added only once.
                        cmdsqlStr = " ALTER TABLE  TN_Icom  Add Hos2  varchar (1500)  NULL"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                    Try
                        cmdsqlStr = " ALTER TABLE  TN_Icom  Add Hos3  varchar (1500)  NULL"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                    Try
                        cmdsqlStr = " ALTER TABLE  TN_Icom  Add Hos4  varchar (1500)  NULL"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                    Try
                        cmdsqlStr = " ALTER TABLE  TN_Icom  Add Hos5  varchar (1500)  NULL"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                    Try
                        ' Hos11 to Hos51 are numeric and are matched below against Cmb4ID, while
                        ' Hos2 to Hos5 hold text.
                        cmdsqlStr = " ALTER TABLE  TN_Icom  Add Hos11   numeric(18,2)NULL"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                    Try
                        cmdsqlStr = " ALTER TABLE  TN_Icom  Add Hos21   numeric(18,2)NULL"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                    Try
                        cmdsqlStr = " ALTER TABLE  TN_Icom  Add Hos31   numeric(18,2)NULL"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                    Try
                        cmdsqlStr = " ALTER TABLE  TN_Icom  Add Hos41   numeric(18,2)NULL"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                    Try
                        cmdsqlStr = " ALTER TABLE  TN_Icom  Add Hos51   numeric(18,2)NULL"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try

                    ' Cmb4 is loaded before the id lookups below, because each label's text is
                    ' taken from it.
                    Me.GetMasterData.GetCmb4(ds, da)
                    Me.MultiColumnCombo4.DataSource = ds.Tables("Cmb4")

                    Try

                        Try
                            ' Each field is read in its own Try. A NULL in one column cannot be
                            ' assigned to Text and throws, which skips only that box.
                            Me.TextBox2.Text = ds_Table.Tables("casefn").Rows(0)("Hos1")
                        Catch ex As Exception

                        End Try
                        Try
                            Me.TextBox3.Text = ds_Table.Tables("casefn").Rows(0)("Hos2")
                        Catch ex As Exception

                        End Try
                        Try
                            Me.TextBox4.Text = ds_Table.Tables("casefn").Rows(0)("Hos3")
                        Catch ex As Exception

                        End Try
                        Try
                            Me.TextBox5.Text = ds_Table.Tables("casefn").Rows(0)("Hos4")
                        Catch ex As Exception

                        End Try
                        Try
                            Me.TextBox6.Text = ds_Table.Tables("casefn").Rows(0)("Hos5")
                        Catch ex As Exception

                        End Try


                        Try
                            ' Worked example: a stored 3 filters Cmb4 on Cmb4ID = 3. A matching
                            ' row makes Label22 visible with its Cmb4NameT, and no match leaves
                            ' the label hidden. A NULL throws on assignment, and the Catch sets h1
                            ' to 0.
                            h1 = ds_Table.Tables("casefn").Rows(0)("Hos11")
                            Dim drP() As DataRow

                            drP = ds.Tables("Cmb4").Select("Cmb4ID = " & h1 & "")
                            Dim dr0 As DataRow
                            For Each dr0 In drP
                                Me.Label22.Visible = True
                                Me.Label22.Text = dr0("Cmb4NameT")
                            Next
                        Catch ex As Exception
                            h1 = 0
                        End Try
                        Try
                            ' Same lookup for Hos21 into Label23, and likewise for Hos31, Hos41
                            ' and Hos51 into Label24 to Label26.
                            h2 = ds_Table.Tables("casefn").Rows(0)("Hos21")
                            Dim drP() As DataRow

                            drP = ds.Tables("Cmb4").Select("Cmb4ID = " & h2 & "")
                            Dim dr0 As DataRow
                            For Each dr0 In drP
                                Me.Label23.Visible = True
                                Me.Label23.Text = dr0("Cmb4NameT")
                            Next
                        Catch ex As Exception
                            h2 = 0
                        End Try
                        Try
                            h3 = ds_Table.Tables("casefn").Rows(0)("Hos31")
                            Dim drP() As DataRow

                            drP = ds.Tables("Cmb4").Select("Cmb4ID = " & h3 & "")
                            Dim dr0 As DataRow
                            For Each dr0 In drP
                                Me.Label24.Visible = True
                                Me.Label24.Text = dr0("Cmb4NameT")
                            Next
                        Catch ex As Exception
                            h3 = 0
                        End Try
                        Try
                            h4 = ds_Table.Tables("casefn").Rows(0)("Hos41")
                            Dim drP() As DataRow

                            drP = ds.Tables("Cmb4").Select("Cmb4ID = " & h4 & "")
                            Dim dr0 As DataRow
                            For Each dr0 In drP
                                Me.Label25.Visible = True
                                Me.Label25.Text = dr0("Cmb4NameT")
                            Next
                        Catch ex As Exception
                            h4 = 0
                        End Try
                        Try
                            h5 = ds_Table.Tables("casefn").Rows(0)("Hos51")
                            Dim drP() As DataRow

                            drP = ds.Tables("Cmb4").Select("Cmb4ID = " & h5 & "")
                            Dim dr0 As DataRow
                            For Each dr0 In drP
                                Me.Label26.Visible = True
                                Me.Label26.Text = dr0("Cmb4NameT")
                            Next
                        Catch ex As Exception
                            h5 = 0
                        End Try

                        t0 = ""

                    Catch ex As Exception

                    End Try

                End If
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Handles the Person table rows in order, reading the table after Load_DataOption runs. When a
    ''' send returns False the loop stops: earlier employees have already been mailed and later ones
    ''' are not.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rpt As New ReportClass()
        Try
            ' MkDir throws when the folder already exists, and the empty Catch absorbs it. So the
            ' folder is made once and reused.
            MkDir(Application.StartupPath & "\TmpSendMail")
        Catch ex As Exception

        End Try
        Load_DataOption()
        Dim count(2) As Long
        Dim drI As DataRow
        count(0) = 0
        count(1) = 0
        count(2) = 0

        XtraProgressBar1.BarValue = 0
        ' count(0) holds the total number of rows and count(1) the rows reached so far. With no
        ' rows the loop body never runs, so the division below never sees zero.
        count(0) = ds_Table.Tables("Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True

        XtraProgressBar1.TextBegin = ""
        For Each drI In ds_Table.Tables("Person").Rows
            rpt = New ReportClass
            count(1) = count(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' The percent done is truncated: the 3rd of 8 rows gives Int(3/8*100) = 37. The
                ' bar only moves while it is below BarMax.
                XtraProgressBar1.BarValue = Int(count(1) / count(0) * 100)
                XtraProgressBar1.TextBegin = drI("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If


            ' A new report is loaded from the .rpt file for each person, so every export starts
            ' from the stored layout.
            rpt.Load(Application.StartupPath & "\Reports\ReportTime\rptTimeProcessDayByEmpSendMail.rpt")

            ' Each report table is given by name together with the SQL text for its rows, and
            ' personID is joined straight into that text.
            rpt._Table("PNT_Person", "  SELECT PNT_Person.* From PNT_Person Where Personid=" & drI("personID") & "")
            ' BETWEEN includes both ends of the range. Only the Date part of each picker is used,
            ' formatted by M_Num.ConvertDate.
            rpt._Table("TAM_TimeDay", "  SELECT TAM_TimeDay.* From TAM_TimeDay  Where  ( TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb2.Value.Date) & "' )     and   TAM_TimeDay.Personid=" & drI("personID") & " Order by TAM_TimeDay.WorkDay")

            ' Formula field text is read as a Crystal expression, so string values are wrapped in
            ' single quotes to make them literals.
            rpt.DataDefinition.FormulaFields("TXT_Company").Text = "'" & M_Declared.LoginTime.Company_Name & "'"
            rpt.DataDefinition.FormulaFields("TXT_ReportName").Text = "'" & "รายงานวันทำงาน" & "'"

            ' A checked T1 gives 'T', otherwise 'E'.
            If T1.Checked <> True Then
                rpt.DataDefinition.FormulaFields("Lang").Text = "'" & "E" & "'"
            Else
                rpt.DataDefinition.FormulaFields("Lang").Text = "'" & "T" & "'"
            End If
            ' Process type 89 prints on legal paper in landscape.
            If M_Declared.LoginTime.TypeProcess = 89 Then
                rpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperLegal
                rpt.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape
            End If
            ' The exported PDF stream is copied into a byte array of its exact length and written
            ' to TmpSendMail under the person's code. FileMode.Create overwrites an earlier file
            ' with the same name, and reportFile is set before Send_mail is called.
            Dim stream As MemoryStream = CType(rpt.ExportToStream(ExportFormatType.PortableDocFormat), MemoryStream)
            Dim b As Byte() = New Byte(stream.Length - 1) {}
            stream.Read(b, 0, b.Length)
            reportFile = Application.StartupPath & "\TmpSendMail" & "\" & drI("personCode") & ".pdf"
            Dim fs1 As FileStream = New FileStream(reportFile, FileMode.Create, _
            FileAccess.Write)
            fs1.Write(b, 0, b.Length)
            fs1.Flush()
            fs1.Close()
            ' After a failed send, the progress panels are hidden and the report is disposed. The
            ' method then returns without the completion message.
            If Send_mail(drI("Email")) = False Then
                MessageBox.Show(TMsg.การส่งผิดพลาด, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                xgp1.Visible = False
                xgp2.Visible = False
                rpt.Dispose()
                Exit Sub
            End If

            rpt.Dispose()
        Next
        xgp1.Visible = False
        xgp2.Visible = False
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    ''' <summary>
    ''' Refills Rdb_IDEmp and CM1 to CM6 from SQL built out of LoginTime parts. It binds CM1 to both
    ''' Cm1 combos and TAM_SelectGroup to mcc_SelectGroup, and leaves Rdb_IDEmp unbound for SetEmp.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ' Each table is cleared before its refill. On the first call the table is absent, and
            ' the Catch skips the Clear together with Reset.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()

        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        'ชุดของ Option CM1-CM6
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' CM2 to CM6 are loaded but not bound in this method.
        sqlStr = LoginTime.sqlDistinctCm2 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub

    ''' <summary>
    ''' Binds both employee combos to Rdb_IDEmp only while ckcomboEmp is False, then sets the flag
    ''' to True. The Load handler resets the flag. DoEvents lets pending UI messages run before the
    ''' binding.
    ''' </summary>
    Public Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If

    End Sub

    ''' <summary>
    ''' Both employee combo click handlers lead to the same one-time binding, so whichever combo is
    ''' clicked first triggers it.
    ''' </summary>
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As EventArgs)
        SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As EventArgs)
        SetEmp()
    End Sub


    ''' <summary>
    ''' AddHandler adds another handler on every call, so a second call would make each event run
    ''' its handler twice. Load calls this once.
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


    Private Sub rdb_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub


End Class
