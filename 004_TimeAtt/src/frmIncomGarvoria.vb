' Records per-date allowance and accommodation claims for one employee and lists that employee's
' claims for the month picked in ccbDate. The employee is chosen by typing a code and pressing
' Enter (Load_Emp) or through the search dialog (_Find). Either path sets IDEmp and the two level
' rates Incom_1 and Incom_2, then reloads the grid through LoadOT. Button1 checks both province
' combos and rejects a second live row for the same date. It then inserts the claim and copies any
' chosen attachment into a per-employee folder under the path read by LoadConfigPath. Grid cells
' are edited through frmUpdategarvoria, and deletes only set StatusDel to 1.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Data.OleDb
Imports System.Data
Imports Microsoft.VisualBasic

Public Class frmIncomGarvoria
    ''' <summary>
    ''' Shared DataSet that holds every table this form loads, each under its own name: CM5,
    ''' Type_Incom, Cmb5ID, Person, TAP_GarvoRiaIncom, ckOT and ckTimeinout.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Used only by LoadOT to fill the grid's table; every other query goes through da_Table.
    ''' </summary>
    Dim da_OT As New Mydata(adoConn, "", "")
    Dim CkAED As String
    ''' <summary>
    ''' Current employee's PersonID. Load_Emp and _Find set it to 0 when no person row is found.
    ''' Inserts, deletes, file folders and the memo lookup are all keyed on it.
    ''' </summary>
    Public IDEmp As Integer
    Private LoadTableMaster As New ConnLoadTableMaster
    Private tmpPersonCode() As String
    ''' <summary>
    ''' Level rates from TAM_ConFigGarvoRia: Incom_1 fills txtAllowance when R1 is checked, Incom_2
    ''' when R2 is.
    ''' </summary>
    Dim Incom_1 As Double = 0
    Dim Incom_2 As Double = 0
    ''' <summary>
    ''' Full source path of the attachment picked in Button6; an empty value means Button1 copies
    ''' nothing.
    ''' </summary>
    Public F_upload As String
    ''' <summary>
    ''' Root folder for attachments; each employee's files sit in a subfolder named by IDEmp.
    ''' </summary>
    Dim Path_incom As String = ""
    Public Sub LoadLang()
        If Lang = "E" Then

        End If
    End Sub
    Private Sub frmOTbyUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        Try
            ' Tables(name) returns Nothing for a table not yet loaded, so Clear throws and the
            ' Catch exits the Try. Reset() then runs only when CM5 already exists.
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
            Exit Try
        End Try
        ' The province list (PNM_Cmb5) is the source for both combos and for two of the grid's
        ' dropdowns.
        sqlStr = " SELECT   " & _
           "PNM_Cmb5.Cmb5ID as ID, PNM_Cmb5.Cmb5Code as cmCode, PNM_Cmb5.Cmb5NameT as cmName , PNM_Cmb5.Cmb5Code + ' ' +  PNM_Cmb5.Cmb5NameT as CmCode_Name  " & _
           "From PNM_Cmb5  order by PNM_Cmb5.Cmb5Code   "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        mccS_Cm5.SetDataBinding(ds_Table, "CM5")
        mcc_Job.SetDataBinding(ds_Table, "CM5")

        LoadTableMaster.Type_Incom(ds_Table)
        ' Dropdowns 0 and 1 show provinces and dropdown 2 shows the Type_Incom rows that
        ' LoadTableMaster loads into ds_Table.
        gexTime.DropDowns(1).SetDataBinding(ds_Table, "CM5")
        gexTime.DropDowns(0).SetDataBinding(ds_Table, "CM5")
        gexTime.DropDowns(2).SetDataBinding(ds_Table, "Type_Incom")

        Call LoadConfigPath()
        ' LoadTime uses IDEmp and ccbDate as they stand when the form opens, so IDEmp must be set
        ' before the form is shown.
        LoadTime()

        Try
            ds_Table.Tables("Cmb5ID").Clear()
        Catch ex As Exception
        End Try
        ' The person's own Cmb5ID becomes the default work province in mcc_Job.
        sqlStr = " SELECT    Cmb5ID  From PNT_Person   Where  PersonID=" & IDEmp
        da_Table.GetDataset(ds_Table, sqlStr, "Cmb5ID", False)

        mcc_Job.Value = ds_Table.Tables("Cmb5ID").Rows(0).Item("Cmb5ID")

    End Sub


    Public Sub LoadOT()
        Try
            ds_Table.Tables("TAP_GarvoRiaIncom").Clear()
        Catch ex As Exception
        End Try
        ' If ccbDate has no value, both ends stay at today, so only today's claims are listed.
        Dim DateLast, DateStart As Date
        DateLast = Date.Today
        DateStart = Date.Today
        Try
            If Not ccbDate.Value = Nothing Then
                ' The range covers the whole month of the picked day. For example, any day in
                ' February of a leap year gives day 1 to day 29, using Date.DaysInMonth.
                DateStart = New Date(ccbDate.Value.Year, ccbDate.Value.Month, 1)
                DateLast = New Date(ccbDate.Value.Year, ccbDate.Value.Month, Date.DaysInMonth(ccbDate.Value.Year, ccbDate.Value.Month))
            End If
        Catch ex As Exception
        End Try
        ' Only live rows (StatusDel=0) are listed, newest first, and at most 60 of them.
        sqlStr = "Select top 60 TAP_GarvoRiaIncom.* From TAP_GarvoRiaIncom Where " & _
                " TAP_GarvoRiaIncom.PersonID=" & IDEmp & "  and TAP_GarvoRiaIncom.StatusDel=0  "
        sqlStr += " and date_ between '" & ConvertDate(DateStart) & "' and '" & ConvertDate(DateLast) & "' "
        sqlStr += " Order by TAP_GarvoRiaIncom.Date_ Desc "
        da_OT.GetDataset(ds_Table, sqlStr, "TAP_GarvoRiaIncom", False)
        gexTime.SetDataBinding(ds_Table, "TAP_GarvoRiaIncom")

    End Sub

    Public Sub Load_Emp(ByVal Code_ As String)
        Incom_1 = 0
        Incom_2 = 0
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        ' The LEFT OUTER JOIN keeps a person whose level has no TAM_ConFigGarvoRia row. Incom_1
        ' and Incom_2 then come back empty and Val turns them into 0. Single quotes in the code
        ' are doubled for the SQL literal.
        sqlStr = LoginTime.sqlPerson & "   , TAM_ConFigGarvoRia.Incom_1, TAM_ConFigGarvoRia.Incom_2   " & LoginTime.sqlForm & "  LEFT OUTER JOIN   TAM_ConFigGarvoRia ON PNT_Person.LevelID = TAM_ConFigGarvoRia.LevelID " & _
                    LoginTime.L_Wh & " and PNT_Person.PersonCode='" & Replace(Code_, "'", "''") & "'  and PNT_Person.CompanyID=" & LoginTime.ID_Company & "   order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        If ds_Table.Tables("Person").Rows.Count > 0 Then
            ' DS_GetColum's value is turned into a string and then converted to the Integer field.
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""

            Incom_1 = Val(da_Table.DS_GetColum(Me, ds_Table, "Incom_1", "Person") & "")
            Incom_2 = Val(da_Table.DS_GetColum(Me, ds_Table, "Incom_2", "Person") & "")

        Else
            IDEmp = 0
            TextBox1.Text = ""
            Incom_1 = 0
            Incom_2 = 0
        End If

        ' The same rule is repeated in _Find, R1_CheckedChanged and CheckBox1_CheckedChanged. If
        ' CheckBox1 is off, the allowance is 0; otherwise R1 selects Incom_1 and R2 selects
        ' Incom_2.
        If Not CheckBox1.Checked Then
            txtAllowance.Text = 0
        Else
            If R1.Checked Then
                txtAllowance.Text = Incom_1
            Else
                txtAllowance.Text = Incom_2
            End If
        End If
        ' Only the grid is refreshed here; txtNmemo changes only on form load and on ccbDate
        ' close-up.
        LoadOT()
    End Sub

    Private Sub txtEmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmp.KeyPress
        ' Keys.Enter is 13, the character code of the Enter key.
        If Asc(e.KeyChar) = Keys.Enter Then
            Load_Emp(txtEmp.Text)
        End If
    End Sub
    ''' <summary>
    ''' Runs a frmProcessDay without showing it, for one employee code (the same start and end) over
    ''' d1 to d2. The form is disposed once Process_ returns.
    ''' </summary>
    Sub CalProcess(d1 As Date, d2 As Date, ByVal IDT As String)
        Dim FromP As New frmProcessDay
        FromP.ccb_S1.Value = d1
        FromP.ccb_S2.Value = d2
        FromP.rdb_IDEmp.Checked = True
        FromP.ckShowMsg = 1
        FromP.mccS_Emp.Text = IDT
        FromP.mccE_Emp.Text = FromP.mccS_Emp.Text

        FromP.Process_()
        FromP.Dispose()

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' A claim must be for a province other than the work province. Equal values in the two
        ' combos stop the save here, before either combo is validated.
        If mcc_Job.Value = mccS_Cm5.Value Then
            MessageBox.Show("ไม่สามารถเบิกได้ ในจังหวัดที่ปฏิบัติงาน", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If Not ChkJCombo(mcc_Job, False) = Enm_JCombo.Complete Then
            MessageBox.Show("กรุณาเลือก จังหวัดที่ปฏิบัติงาน", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not ChkJCombo(mccS_Cm5, False) = Enm_JCombo.Complete Then
            MessageBox.Show("กรุณาเลือก จังหวัดที่เบิกเบี้ยเลี้ยง", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Only the date part is kept, so the duplicate check and the insert both compare whole
        ' days.
        Dim DateStart As Date = ccbDate.Value.Date
        Try
            ds_Table.Tables("ckOT").Clear()
        Catch ex As Exception
        End Try
        ' One live claim per person per date; rows with StatusDel=1 do not block a new one.
        sqlStr = "Select   TAP_GarvoRiaIncom.* From TAP_GarvoRiaIncom Where TAP_GarvoRiaIncom.PersonID=" & IDEmp & "  " & _
        "and TAP_GarvoRiaIncom.StatusDel=0 and   TAP_GarvoRiaIncom.Date_='" & ConvertDate(DateStart.Date) & "' " & _
        "Order by TAP_GarvoRiaIncom.Date_ Desc "

        da_Table.GetDataset(ds_Table, sqlStr, "ckOT", False)
        If ds_Table.Tables("ckOT").Rows.Count > 0 Then
            MessageBox.Show(TMsg.มีข้อมูลซ้ำ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        cExecute = New connExecute("")
        ' The placeholders bind by position. Approve is the literal 'A' between them, so @p7 goes
        ' to Type_, and the last placeholder (@p11) receives the claim province for Cmb5ID. The
        ' work province from mcc_Job goes into ID_JobOT.
        cmdsqlStr = " INSERT INTO TAP_GarvoRiaIncom(PersonID,Date_ ,StatusDel,UserObmevik,Nmemo ,ID_JobOT ,Approve  ,Type_,Allowance,Accommodation_cost,File_ ,Cmb5ID ) " & _
                    "VALUES(?,?,?,?,?,? ,'A' ,  ?,?,?,?  ,? )"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NM", IDEmp)
        cExecute.sqlParameter_Value("@p2", "D", DateStart.Date)
        cExecute.sqlParameter_Value("@p3", "B", 0)
        ' UserObmevik stores "user,timestamp". Date.Today carries no time, so the HH:mm:ss part is
        ' always 00:00:00.
        cExecute.sqlParameter_Value("@p4", "NV", LoginTime.L_User & "," & Date.Today.ToString("dd/MMM/yyyy HH:mm:ss", CIEn))
        cExecute.sqlParameter_Value("@p5", "NV", txtNmemo.Text & "")

        Try
            If mcc_Job.Text = "" Then
                cExecute.sqlParameter_Value("@p6", "NM", DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p6", "NM", Val(mcc_Job.Value & ""))
            End If
        Catch ex As Exception
            cExecute.sqlParameter_Value("@p6", "NM", DBNull.Value)
        End Try

        ' Type_ is 0 for R1 and 1 for R2. The grid's Type_ edit maps 0 back to R1 and any other
        ' value to R2.
        If R1.Checked Then
            cExecute.sqlParameter_Value("@p7", "B", 0)
        Else
            cExecute.sqlParameter_Value("@p7", "B", 1)
        End If

        ' Val reads up to the first character it cannot parse, so "350.5x" is stored as 350.5, and
        ' text with no leading number is stored as 0.
        If CheckBox1.Checked Then
            cExecute.sqlParameter_Value("@p8", "F", Val(txtAllowance.Text & ""))
        Else
            cExecute.sqlParameter_Value("@p8", "F", 0)
        End If
        If CheckBox2.Checked Then
            cExecute.sqlParameter_Value("@p9", "F", Val(txtAccommodation_cost.Text & ""))
        Else
            cExecute.sqlParameter_Value("@p9", "F", 0)
        End If

        ' File_ holds only the bare file name. The file itself is found under Path_incom\IDEmp.
        cExecute.sqlParameter_Value("@p10", "NV", txtFile_.Text & "")

        Try

            If mccS_Cm5.Text = "" Then
                cExecute.sqlParameter_Value("@p11", "NM", DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p11", "NM", Val(mccS_Cm5.Value & ""))
            End If
        Catch ex As Exception
            cExecute.sqlParameter_Value("@p11", "NM", DBNull.Value)
        End Try

        cExecute.ExecuteNonQuery()

        ' This runs after the insert, so the saved row keeps its File_ name even when the folder
        ' or the copy fails; a failed copy is reported in place of the success message. File.Copy
        ' does not overwrite, so a name already in the employee's folder is not replaced.
        If Not F_upload = "" Then
            Try
                If Not System.IO.Directory.Exists(Path_incom & "\" & IDEmp) Then

                    MkDir(Path_incom & "\" & IDEmp)
                End If
            Catch ex As Exception
            End Try

            Try

                File.Copy(F_upload, Path_incom & "\" & IDEmp & "\" & System.IO.Path.GetFileName(txtFile_.Text.Trim))
            Catch ex As Exception
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                LoadOT()
                Exit Sub
            End Try

        End If

        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        LoadOT()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.tmpPersonCode = TextBox1.Text.Split(" ")
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' The update runs only when the grid's table has rows. LoadOT runs afterwards whether
            ' or not the delete was confirmed.
            If ds_Table.Tables("TAP_GarvoRiaIncom").Rows.Count > 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Marks as deleted the ID_GarvoRia that DS_GetColum reads from the bound
                ' TAP_GarvoRiaIncom table; the row stays in the database.
                cmdsqlStr = "Update  TAP_GarvoRiaIncom set StatusDel=1 Where TAP_GarvoRiaIncom.ID_GarvoRia=" & da_Table.DS_GetColum(Me, ds_Table, "ID_GarvoRia", "TAP_GarvoRiaIncom") & ""
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing


            End If
        End If
        LoadOT()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Opens the search dialog modally with this form passed as fMe. The dialog is disposed as
        ' soon as it closes.
        Dim FromSE As New frmSearchPerson
        FromSE.Case_ = "frmOTbyUser"
        FromSE.fMe = Me
        FromSE.ShowDialog()
        FromSE.Dispose()

    End Sub
    Public Sub _Find(ByVal ID As String)
        Incom_1 = 0
        Incom_2 = 0
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        ' The ID_Company test on TAM_ConFigGarvoRia sits in the WHERE clause, so unlike Load_Emp
        ' a person with no config row for their level returns no row here.
        sqlStr = LoginTime.sqlPerson & "   , TAM_ConFigGarvoRia.Incom_1, TAM_ConFigGarvoRia.Incom_2   " & LoginTime.sqlForm & "  LEFT OUTER JOIN   TAM_ConFigGarvoRia ON PNT_Person.LevelID = TAM_ConFigGarvoRia.LevelID " & _
                    " Where PNT_Person.PersonID=" & Val(ID) & " and PNT_Person.CompanyID=" & LoginTime.ID_Company & " and TAM_ConFigGarvoRia.ID_Company=" & LoginTime.ID_Company & "   order by PNT_Person.PersonCode "
        ' Val(ID) turns an ID that is not a number into 0.
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
            ' Unlike Load_Emp, this also writes the found PersonCode back into txtEmp.
            txtEmp.Text = da_Table.DS_GetColum(Me, ds_Table, "PersonCode", "Person") & ""

            Incom_1 = Val(da_Table.DS_GetColum(Me, ds_Table, "Incom_1", "Person") & "")
            Incom_2 = Val(da_Table.DS_GetColum(Me, ds_Table, "Incom_2", "Person") & "")
        Else
            IDEmp = 0
            TextBox1.Text = ""
            txtEmp.Text = ""
            Incom_1 = 0
            Incom_2 = 0
        End If

        If Not CheckBox1.Checked Then
            txtAllowance.Text = 0
        Else
            If R1.Checked Then
                txtAllowance.Text = Incom_1
            Else
                txtAllowance.Text = Incom_2
            End If

        End If

        LoadOT()

    End Sub

    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = Keys.Enter Then
            LoadOT()
        End If
    End Sub


    Private Sub Button5_Click_1(sender As Object, e As EventArgs)
        ' Opens the shift template form modally with case "3", then reloads the TAM_JobOT master
        ' table into ds_Table.
        Dim FromW As New frmShifttemplate
        FromW._Case = "3"
        FromW.TopMost = True
        FromW.ShowDialog()
        LoadTableMaster.TAM_JobOT(ds_Table, da_Table)
    End Sub
    ''' <summary>
    ''' Path_incom is the first line of the config file. A missing or unreadable file is shown as a
    ''' warning and leaves it "", and then Directory.Exists is false, so Button6 opens no picker.
    ''' </summary>
    Sub LoadConfigPath()
        Try
            ' The config file sits in the TmpFileTime folder under the program's startup folder.
            Dim fs As New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\ConfigGarvoRiaincom.txt", System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim sr As New System.IO.StreamReader(fs)
            ' An empty file makes ReadLine return Nothing, and Directory.Exists is false for
            ' Nothing as well.
            Path_incom = sr.ReadLine()
            sr.Close()
            fs.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' The earlier choice is dropped before the check, so an invalid Path_incom leaves no file
        ' to upload.
        F_upload = ""
        If System.IO.Directory.Exists(Path_incom) Then

            OpenFileDialog1.Filter = "All File|*.*"
            ' If the dialog is cancelled, F_upload stays empty and txtFile_ keeps its earlier
            ' text.
            If OpenFileDialog1.ShowDialog = DialogResult.OK Then
                F_upload = OpenFileDialog1.FileName
                txtFile_.Text = System.IO.Path.GetFileName(OpenFileDialog1.FileName)
            End If
        Else
            Exit Sub
        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Clears both the source path and the stored name, so the next save has no attachment.
        F_upload = ""
        txtFile_.Text = ""
    End Sub

    ''' <summary>
    ''' Switching between R1 and R2 replaces any typed allowance with the matching level rate.
    ''' </summary>
    Private Sub R1_CheckedChanged(sender As Object, e As EventArgs) Handles R1.CheckedChanged
        If Not CheckBox1.Checked Then
            txtAllowance.Text = 0
        Else
            If R1.Checked Then
                txtAllowance.Text = Incom_1
            Else
                txtAllowance.Text = Incom_2
            End If

        End If

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If Not CheckBox1.Checked Then
            ' The radios are locked while the allowance is off, because their choice has no effect
            ' then.
            R1.Enabled = False
            R2.Enabled = False
            txtAllowance.Text = 0
        Else
            R1.Enabled = True
            R2.Enabled = True
            If R1.Checked Then
                txtAllowance.Text = Incom_1
            Else
                txtAllowance.Text = Incom_2
            End If

        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged

        If Not CheckBox2.Checked Then
            txtAccommodation_cost.Enabled = False
            txtAccommodation_cost.Text = 0
        Else
            txtAccommodation_cost.Enabled = True
            ' The field is emptied so a cost must be typed. An empty field saves as 0 through Val.
            txtAccommodation_cost.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' ckcase picks the field frmUpdategarvoria edits: 1 accommodation, 2 allowance, 3 type. The
    ''' list reloads only when that form reports cksave.
    ''' </summary>
    Private Sub gexTime_ColumnButtonClick(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexTime.ColumnButtonClick
        Dim FromW As New frmUpdategarvoria
        If e.Column.Key = "Accommodation_cost" Then
            FromW.Text = "ค่าที่พัก"
            FromW.ID_GarvoRia = gexTime.GetValue("ID_GarvoRia")
            FromW.txtAllowance.Text = gexTime.GetValue("Accommodation_cost")
            FromW.ckcase = 1
            FromW.ShowDialog()
            If FromW.cksave = True Then
                LoadOT()
            End If
        End If
        If e.Column.Key = "Allowance" Then
            FromW.Text = "ค่าเบี้ยเลี้ยง"
            FromW.ID_GarvoRia = gexTime.GetValue("ID_GarvoRia")
            FromW.txtAllowance.Text = gexTime.GetValue("Allowance")
            FromW.ckcase = 2
            FromW.ShowDialog()
            If FromW.cksave = True Then
                LoadOT()
            End If
        End If

        If e.Column.Key = "Type_" Then
            FromW.Text = "ประเภท"
            FromW.ID_GarvoRia = gexTime.GetValue("ID_GarvoRia")
            ' The type editor also receives the row's Allowance, and R1/R2 follow the stored
            ' Type_: 0 selects R1 and any other value selects R2.
            FromW.txtAllowance.Text = gexTime.GetValue("Allowance")
            If Val(gexTime.GetValue("Type_") & "") = 0 Then
                FromW.R1.Checked = True
            Else
                FromW.R2.Checked = True
            End If

            FromW.ckcase = 3
            FromW.ShowDialog()
            If FromW.cksave = True Then
                LoadOT()
            End If
        End If


    End Sub

    Private Sub gexTime_LinkClicked(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexTime.LinkClicked
        Try
            If gexTime.GetValue("File_") & "" <> "" Then
                Dim FileName_ As String = gexTime.GetValue("File_") & ""
                ' Opens only a bare file name with no folder part and not "." or "..". Only files
                ' directly inside Path_incom\IDEmp can open.
                If FileName_ = System.IO.Path.GetFileName(FileName_) AndAlso FileName_ <> "." AndAlso FileName_ <> ".." Then
                    ' Process.Start opens the file with the program registered for its type. Any
                    ' error is swallowed by the empty Catch.
                    System.Diagnostics.Process.Start(Path_incom & "\" & CStr(IDEmp) & "\" & FileName_)
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ccbDate_CloseUp(sender As Object, e As EventArgs) Handles ccbDate.CloseUp
        ' Memo first, then the month list, because both depend on the newly picked date.
        LoadTime()
        LoadOT()
    End Sub
    Sub LoadTime()
        Try
            ds_Table.Tables("ckTimeinout").Clear()
        Catch ex As Exception
        End Try
        ' Links the person to the day's time records through PersonCardID = ID_Card and keeps each
        ' distinct live AddMemo once.
        sqlStr = "SELECT  distinct AddMemo   FROM   PNT_Person INNER JOIN   TAP_TimeInOut ON PNT_Person.PersonCardID = TAP_TimeInOut.ID_Card  Where PNT_Person.PersonID=" & IDEmp & "  and TAP_TimeInOut.StatusDel=0 and   TAP_TimeInOut.DateI='" & ConvertDate(ccbDate.Value.Date) & "'"

        da_Table.GetDataset(ds_Table, sqlStr, "ckTimeinout", False)
        Dim Da As DataTable
        Da = ds_Table.Tables("ckTimeinout")
        sqlStr = ""
        Dim Dr As DataRow
        ' The memos are joined with single spaces and the trailing space is trimmed. For example,
        ' memos "A" and "B" give "A B". The shared sqlStr serves as the buffer.
        For Each Dr In Da.Rows
            sqlStr += Dr("AddMemo") & " "
        Next
        sqlStr = sqlStr.Trim
        If sqlStr = "" Then
            ' "-" marks a day with no memo, so txtNmemo is never saved empty by default.
            sqlStr = "-"
        End If
        Me.txtNmemo.Text = sqlStr
    End Sub
    ''' <summary>
    ''' Empty when nothing is typed, NotList when the text matches no row of the list, Complete when
    ''' a row is picked; with allowEmpty an empty combo also counts as Complete.
    ''' </summary>
    Private Function ChkJCombo(ByVal mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo, ByVal allowEmpty As Boolean) As Enm_JCombo
        If Trim(mcc.Text & "") = "" Then
            If allowEmpty Then Return Enm_JCombo.Complete
            Return Enm_JCombo.Empty
        End If
        ' Text is typed but no list row is selected, so the Value is Nothing or DBNull.
        If mcc.Value Is Nothing OrElse IsDBNull(mcc.Value) Then Return Enm_JCombo.NotList
        Return Enm_JCombo.Complete
    End Function
End Class
