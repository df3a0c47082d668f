''' <summary>
''' Lets the user filter employees, collect chosen ones into a list, and mail-merge their details
''' into a Word document. Each pick runs AddPerson, which reads the person's record and writes one
''' row to TMP_Doc_MailMerge tagged with Com_name. Button10 then merges every row with that tag into
''' a Word template and opens the result, saved as foo.docx. The public case_ field must be set
''' before the form loads: with 1, Load and AddPerson prepare contract fields, and with 2,
''' attendance summaries for days 0–29 and 30–89 after the start date. Load clears old rows for
''' Com_name, and Button9 clears them again along with ListBox1, so the list and the table stay in
''' step.
''' </summary>
Public Class frmDBFWordTime
    ''' <summary>
    ''' Holds the "Navigation" table, the filtered employee list bound to grd_Detail; Button1 reads
    ''' its current row and Button6 reads all of its rows.
    ''' </summary>
    Private ds_Navigation As New DataSet
    Private da_Navigation As New Mydata(ModulClass.adoConn, "", "")
    Dim sql_ As String
    Dim dr As DataRow
    ''' <summary>
    ''' Holds the combo sources (Rdb_IDEmp, CM1–CM6, TAM_SelectGroup), ck_Late's "ckLeave" table and
    ''' the TMP_Doc_MailMerge check in Button10; each table is cleared before it is refilled, so
    ''' rows from an earlier query don't stay behind.
    ''' </summary>
    Private ds_Table As New DataSet
    Private da_Table As New Mydata(ModulClass.adoConn, "", "")
    Private CkAED As String
    Private c_money As New CMoney
    Private LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Set by CkEditMoney during Load; AddPerson reads it to choose between the real salary and an
    ''' empty value for the merge row.
    ''' </summary>
    Private S_ckMoney As Boolean


    Private file1 As System.IO.FileStream
    Private W1 As System.IO.StreamWriter
    Dim _salary As String
    Dim _salaryText As String
    ''' <summary>
    ''' Used only inside Button10_Click; its Finally block quits Word and sets both fields to
    ''' Nothing.
    ''' </summary>
    Dim oApp As Microsoft.Office.Interop.Word.Application
    Dim oMainDoc As Microsoft.Office.Interop.Word.Document
    ''' <summary>
    ''' Opens a file with the program registered for its type; Button10 uses it once, with
    ''' SW_SHOWMAXIMIZED, to show the merged foo.docx.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Private Const SW_HIDE As Short = 0
    Private Const SW_MAXIMIZE As Short = 3
    Private Const SW_MINIMIZE As Short = 6
    Private Const SW_RESTORE As Short = 9
    Private Const SW_SHOW As Short = 5
    Private Const SW_SHOWDEFAULT As Short = 10
    Private Const SW_SHOWMAXIMIZED As Short = 3
    Private Const SW_SHOWMINIMIZED As Short = 2
    Private Const SW_SHOWMINNOACTIVE As Short = 7
    Private Const SW_SHOWNA As Short = 8
    Private Const SW_SHOWNOACTIVATE As Short = 4
    Private Const SW_SHOWNORMAL As Short = 1
    Private Const ERROR_FILE_NOT_FOUND As Short = 2
    Private Const ERROR_PATH_NOT_FOUND As Short = 3
    Private Const ERROR_BAD_FORMAT As Short = 11
    Private Const SE_ERR_ACCESSDENIED As Short = 5
    Private Const SE_ERR_ASSOCINCOMPLETE As Short = 27
    Private Const SE_ERR_DDEBUSY As Short = 30
    Private Const SE_ERR_DDEFAIL As Short = 29
    Private Const SE_ERR_DDETIMEOUT As Short = 28
    Private Const SE_ERR_DLLNOTFOUND As Short = 32
    Private Const SE_ERR_NOASSOC As Short = 31
    Private Const SE_ERR_OOM As Short = 8
    Private Const SE_ERR_SHARE As Short = 26
    Private Const STYLE_NORMAL As Short = 11
    ''' <summary>
    ''' Holds the per-person tables "P" and "Time", which every AddPerson call clears and fills
    ''' again.
    ''' </summary>
    Private ds_conFig As New DataSet
    Private da_conFig As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' Chooses the document kind: AddPerson writes a row only for 1 or 2, and Load and Button10
    ''' change titles and the template only for those values, so callers must set it before showing
    ''' the form.
    ''' </summary>
    Public case_ As Integer
    ''' <summary>
    ''' Acts only when Lang is "E"; otherwise the designer texts stay. Each Ck_Label call sits after
    ''' the LoadLabel call for its label group, first "G" for the filter controls and then
    ''' "frmDBF_Word" for the grid and title, so a new label belongs in the block for its group.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel("G")
            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label5.Text = LoginTime.Ck_Label(Me.Name, 6)

            Label3.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label4.Text = LoginTime.Ck_Label(Me.Name, 7)
            LoginTime.LoadLabel("frmDBF_Word")

            grd_Detail.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 1)
            grd_Detail.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 2)
            grd_Detail.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 3)
            ' Binds grid columns 2 and 3 to the English name fields, so the grid shows the same
            ' names that Button1 puts in ListBox1 when Lang is not "T".
            grd_Detail.Tables(0).Columns(2).DataMember = "FnameE"
            grd_Detail.Tables(0).Columns(3).DataMember = "LnameE"

            Text = LoginTime.Ck_Label(Me.Name, 11)
            Button9.Text = "Delete List Name"
        End If
    End Sub

    ''' <summary>
    ''' Adds the grid's current employee twice: the name to ListBox1 for display only, and a merge
    ''' row through AddPerson, which is what Button10 prints.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Position is the grid's current row. With an empty Navigation table it is -1, and nothing
        ' is added.
        Dim Row As Integer = Me.BindingContext(ds_Navigation, "Navigation").Position
        If Row < 0 Then Exit Sub
        If Lang = "T" Then
            ListBox1.Items.Add(ds_Navigation.Tables("Navigation").Rows(Row).Item("FnameT") & " " & ds_Navigation.Tables("Navigation").Rows(Row).Item("LnameT"))
        Else
            ListBox1.Items.Add(ds_Navigation.Tables("Navigation").Rows(Row).Item("FnameE") & " " & ds_Navigation.Tables("Navigation").Rows(Row).Item("LnameE"))
        End If
        ' PersonID goes in as a String; AddPerson converts it back with Val for its query.
        AddPerson(ds_Navigation.Tables("Navigation").Rows(Row).Item("PersonID"))
    End Sub

    ''' <summary>
    ''' Removes the merged output on close; errors are ignored, for example when the file was never
    ''' made or Word still has it open.
    ''' </summary>
    Private Sub frmDBFWordTime_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            System.IO.File.Delete(My.Application.Info.DirectoryPath & "\solrimex\foo.docx")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The order matters here: CkEditMoney sets S_ckMoney before any AddPerson call,
    ''' Load_DataOption creates the "Navigation" table before the grid binds to it, and
    ''' setOptinClick wires handlers only after the combos are filled.
    ''' </summary>
    Private Sub frmDBF_LUW_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        Create()
        CkEditMoney()
        SubDri()
        Try
            ' MkDir throws when the folder already exists, and that error is ignored; Button6 uses
            ' this folder for Emp.CSV.
            MkDir("c:\Lanvavia")
        Catch ex As Exception

        End Try
        Try
            ' Removes any old Emp.CSV, so Button6 appends to a fresh file.
            System.IO.File.Delete("c:\Lanvavia\Emp.CSV")
        Catch ex As Exception

        End Try

        Load_DataOption()
        grd_Detail.SetDataBinding(ds_Navigation, "Navigation")
        Load_DataSelect()
        setOptinClick()
        CalendarCombo1.Value = Now
        CalendarCombo2.Value = Now
        Button10.Visible = True
        ' Removes merge rows left under this Com_name from an earlier session, so the table starts
        ' as empty as ListBox1.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " DELETE TMP_Doc_MailMerge  Where ComName = ? "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NV", Com_name & "")
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        ' Only CalendarCombo1 is used for a contract; AddPerson formats it as the contract date,
        ' so the end date is hidden.
        If case_ = 1 Then
            CalendarCombo2.Visible = False
            Text = "สัญญาจ้าง"
            Label6.Text = "วันที่ทำสัญญา"
            Button10.Text = "พิมพ์สัญญาจ้าง"
        End If

        ' The evaluation periods come from each person's StartDate, so all date pickers are
        ' hidden.
        If case_ = 2 Then
            Text = "แบบประเมิน"
            Button10.Text = "พิมพ์แบบประเมิน"
            Label6.Visible = False
            CalendarCombo1.Visible = False
            CalendarCombo2.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Builds a comma-joined summary for one person over the CalendarCombo1–CalendarCombo2 range:
    ''' twenty leave totals, late count and time, early-leave count and time, DST, DPT, then
    ''' absence. Leave and absence minutes become "dd-hh:mm", with HD as minutes per day. Because
    ''' Totalcm starts as Nothing, the result begins with a comma, and it stays Nothing when the
    ''' query returns no row.
    ''' </summary>
    Public Function ck_Late(ByVal TmpPersonID As String, ByVal HD As Integer, ByVal DST As Date, ByVal DPT As Date) As String
        Dim Row() As DataRow
        Dim dr As DataRow
        Dim Val_(5) As Integer
        Dim str As String
        Dim Totalcm As String
        Try
            ' The first call finds no "ckLeave" table, so Clear throws and the error is ignored;
            ' later calls drop the previous person's sums.
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        Dim sqlF As String
        Dim sqlW As String
        ' Makes aggregate columns I1 to I20, each summing LeaveIk plus LeaveDk, which the k loop
        ' below reads back by the same names.
        sqlF = "SUM(LeaveI1+LeaveD1) AS I1 "
        For i As Integer = 2 To 20 Step 1
            sqlF &= ",SUM(LeaveI" & i & "+LeaveD" & i & " ) AS I" & i
        Next
        sqlF &= ",sum(C_DayAbs_D) as ABs ,sum(Late_TimeIn) as Late1 ,sum(C_Late) as C1, sum(Beforce_TimeOut) as Beforce1 ,sum(C_Beforce) as E1 "

        sqlW = " and (TAM_TimeDay.WorkDay between '" & ConvertDate(CalendarCombo1.Value) & "' and '" & ConvertDate(CalendarCombo2.Value) & "') "

        sqlStr = "SELECT " & sqlF & " From TAM_TimeDay Where Personid=" & Val(TmpPersonID) & sqlW

        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            dr = ds_Table.Tables("ckLeave").Rows(0)
            For k As Integer = 1 To 20

                ' A null sum becomes "" and Val turns it into 0, which takes the "00-00:00"
                ' branch.
                Val_(1) = Val(dr("I" & k) & "")
                If Val_(1) > 0 Then
                    ' With HD 480 and 1530 minutes: 1530 \ 480 = 3 days, remainder 90 gives 1 hour
                    ' and 30 minutes, so "03-01:30" is appended.
                    Val_(2) = Val_(1) \ HD
                    Val_(1) = Val_(1) Mod HD

                    Val_(3) = Val_(1) \ 60
                    Val_(4) = Val_(1) Mod 60
                    str = Totalcm & "," & Format(Val_(2), "00") & "-" & Format(Val_(3), "00") & ":" & Format(Val_(4), "00")
                Else
                    str = Totalcm & "," & "00-00:00"
                End If
                Totalcm = str
            Next

            ' The count and minutes are not split into days: with C1 = 3 and Late1 = 75,
            ' "03-01:15" is appended.
            Val_(1) = Val(dr("c1") & "")
            Val_(4) = Val(dr("Late1") & "")
            Val_(2) = Val_(4) \ 60
            Val_(3) = Val_(4) Mod 60
            str = Totalcm & "," & Format(Val_(1), "00") & "-" & Format(Val_(2), "00") & ":" & Format(Val_(3), "00")
            Totalcm = str

            Val_(1) = Val(dr("E1") & "")
            Val_(4) = Val(dr("Beforce1") & "")
            Val_(2) = Val_(4) \ 60
            Val_(3) = Val_(4) Mod 60
            str = Totalcm & "," & Format(Val_(1), "00") & "-" & Format(Val_(2), "00") & ":" & Format(Val_(3), "00")
            Totalcm = str

            ' For the P176_dranobex process type, dates are written as dd-MM-yyyy through CITH;
            ' all other types use ConvertDate.
            If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
                str = Totalcm & "," & DST.ToString("dd-MM-yyyy", CITH)
            Else
                str = Totalcm & "," & ConvertDate(DST)
            End If
            Totalcm = str
            If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
                str = Totalcm & "," & DPT.ToString("dd-MM-yyyy", CITH)
            Else
                str = Totalcm & "," & ConvertDate(DPT)
            End If
            Totalcm = str

            ' Absence minutes go through the same day, hour and minute split as the leave totals.
            Val_(1) = Val(dr("ABs") & "")

            If Val_(1) > 0 Then
                Val_(2) = Val_(1) \ HD
                Val_(1) = Val_(1) Mod HD
                Val_(3) = Val_(1) \ 60
                Val_(4) = Val_(1) Mod 60
                str = Totalcm & "," & Format(Val_(2), "00") & "-" & Format(Val_(3), "00") & ":" & Format(Val_(4), "00")
            Else
                str = Totalcm & "," & "00-00:00"
            End If
            Totalcm = str
        End If

        Return Totalcm
    End Function



    ''' <summary>
    ''' Closes the form first; any error from deleting foo.docx, for example while Word holds it
    ''' open, is ignored.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        Try
            System.IO.File.Delete(My.Application.Info.DirectoryPath & "\solrimex\foo.docx")
        Catch ex As Exception

        End Try

    End Sub
    Sub Create()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
    End Sub
    ''' <summary>
    ''' Any radio click or range-combo close-up reloads the grid; mcc_SelectGroup is wired
    ''' separately through its Handles clause.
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
    ''' Checks the radio button that matches the combo just closed, so the range just picked is the
    ''' filter applied. Matching is by control name, so renaming a combo leaves switch at 0: no
    ''' radio changes, but the grid still reloads.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender
        Dim switch As Integer
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                switch = 1
            Case "mccE_Emp", "mccS_Emp"
                switch = 2
            Case Else
                switch = 0
        End Select

        Select Case switch

            Case 1
                rdb_Cm1.Checked = True
            Case 2
                rdb_IDEmp.Checked = True

        End Select
        Load_DataOption()
    End Sub

    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Builds the filter from whichever radio is checked: none for rdb_All, a Cmb-ID range for
    ''' rdb_Cm1, a PersonCode range for rdb_IDEmp. The filter and the CompanyID clause both start
    ''' with "and", so L_Wh has to end in a WHERE condition for the SQL to be valid.
    ''' </summary>
    Sub Load_DataOption()

        Dim strwrkgrp As String

        If rdb_All.Checked = True Then
            strwrkgrp = ""
        End If

        If rdb_Cm1.Checked = True Then

            ' With no group chosen it returns before any query, so the grid keeps its earlier
            ' rows.
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Sub
            End If
            ' The group value picks the column: value 3 with combo values 5 and 9 gives
            ' "PNT_Person.Cmb3ID between 5 and 9"; an empty combo becomes 0 through Val. A value
            ' of 0 or less leaves strwrkgrp empty, so no range is applied.
            If mcc_SelectGroup.Value > 0 Then
                strwrkgrp = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "

            End If

        End If
        If rdb_IDEmp.Checked = True Then

            ' Single quotes in the typed codes are doubled, so they stay inside the SQL string
            ' literals.
            strwrkgrp = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Try
            ' The first load finds no table yet and the error is ignored; later loads empty it, so
            ' the new results replace the old ones.
            ds_Navigation.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try

        ' Every join here is an inner join, so an employee missing a position, any of the six Cmb
        ' links or an initial is left out of the grid.
        sqlStr = " SELECT  PNT_Person.StartDate, PNT_Person.PassDate, PNT_Person.PersonID, PNM_Initial.InitialT ,PNM_Initial.InitialE, " & _
       "  PNM_Position.PositionNameT,PNM_Position.PositionNameE, PNM_Cmb1.Cmb1NameT, PNM_Cmb2.Cmb2NameT,PNM_Cmb3.Cmb3NameT, " & _
       " PNM_Cmb4.Cmb4NameT,PNM_Cmb1.Cmb1NameE, PNM_Cmb2.Cmb2NameE,PNM_Cmb3.Cmb3NameE, " & _
       " PNM_Cmb4.Cmb4NameE, " & _
       " PNM_Cmb5.Cmb5NameT, " & _
       " PNM_Cmb6.Cmb6NameT, PNT_Person.PersonCode, PNT_Person.PersonCardID , PNT_Person.FnameT, " & _
       " PNT_Person.LnameT, " & _
       " PNT_Person.FnameE, " & _
       " PNT_Person.LnameE,PNT_Person.TypeProcessSalary ,PNT_Person.Salary " & _
       " FROM  PNT_Person INNER JOIN  PNM_Position ON PNT_Person.PositionID =  PNM_Position.PositionID" & _
       " INNER JOIN PNM_Cmb1 ON PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID" & _
       " INNER JOIN PNM_Cmb2 ON  PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID" & _
       " INNER JOIN PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID INNER JOIN " & _
         " PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN PNM_Cmb5 ON " & _
         " PNT_Person.Cmb5ID =  PNM_Cmb5.Cmb5ID INNER JOIN PNM_Cmb6 ON " & _
         " PNT_Person.cmb6ID =  PNM_Cmb6.cmb6ID" & _
         " INNER JOIN PNM_Initial ON " & _
          " PNT_Person.InitialID =  PNM_Initial.InitialID " & _
       " " & L_Wh & strwrkgrp & " and  PNT_Person.CompanyID=" & ID_Company & "  order by PNT_Person.PersonCode"
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
    End Sub
    ''' <summary>
    ''' Fills the employee-code combos and CM1–CM6. Only CM1 is bound at first;
    ''' mcc_SelectGroup_CloseUp later binds the range combos to whichever CM table matches the
    ''' chosen group.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & sqlForm & L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")


        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = sqlDistinctCm1 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")


        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = sqlDistinctCm2 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)


        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = sqlDistinctCm3 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = sqlDistinctCm4 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = sqlDistinctCm5 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)


        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = sqlDistinctCm6 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' TAM_SelectGroup becomes the source for the group picker that drives the CM table choice.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

    ''' <summary>
    ''' S_ckMoney becomes True only when ADM_CkProgram has a 'ZVSA' row for the logged-in user, and
    ''' it is reset to False first, so each call reflects the current data.
    ''' </summary>
    Sub CkEditMoney()
        Dim da As New Mydata(ModulClass.adoConn, "", "")
        Dim ds As New DataSet
        S_ckMoney = False
        sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE ( ProCode='ZVSA'  )  and  UserID = " & LoginTime.L_IDUser
        da.GetDataset(ds, sqlStr, "A", False)
        If ds.Tables("A").Rows.Count > 0 Then
            S_ckMoney = True
        End If

    End Sub

    ''' <summary>
    ''' Adds every row in the current grid, in its PersonCode order, in the same way Button1 adds
    ''' one. The Finally block closes the writer and then the stream, even if AddPerson throws
    ''' partway.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim dr As DataRow
        Dim i As Integer = 0
        file1 = New System.IO.FileStream("c:\Lanvavia\Emp.CSV", System.IO.FileMode.Append, IO.FileAccess.Write, IO.FileShare.Write)
        W1 = New System.IO.StreamWriter(file1)
        Try

            For Each dr In ds_Navigation.Tables("Navigation").Rows
                If Lang = "T" Then
                    ListBox1.Items.Add(dr("FnameT") & " " & dr("LnameT"))
                Else
                    ListBox1.Items.Add(dr("FnameE") & " " & dr("LnameE"))
                End If

                AddPerson(dr("PersonID"))
                i = i + 1

            Next

        Finally
            W1.Close()
            file1.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads one employee's full record into "P" and, for case_ 1 or 2, inserts one
    ''' TMP_Doc_MailMerge row tagged with Com_name. Nothing checks for an existing row, so adding
    ''' the same person twice gives two rows and two merged records. Each insert commits on its own,
    ''' and a failed insert is rolled back and skipped without a message.
    ''' </summary>
    Sub AddPerson(ByVal Personid As String)
        Dim dr, drD As DataRow
        Dim Total, decP As String
        Dim Tmp As Double

        Dim d As Date
        Dim minutesPerDay As Double
        Try
            ds_conFig.Tables("P").Clear()
        Catch ex As Exception

        End Try
        Dim str_ck As String
        ' Without permission the query returns an empty literal in place of the salary, which Val
        ' later turns into 0 for the salary column.
        If S_ckMoney = False Then
            str_ck = " '' as ShowSalary "
        Else
            str_ck = " PNT_Person.Salary as ShowSalary "
        End If

        ' The address joins are left outer joins, so missing district, amphur or province links
        ' come back as nulls; the address builder below skips these as empty.
        sqlStr = " SELECT  " & str_ck & ",PNT_Person.TypeProcessSalary,PNT_Person.CardPostID ,dbo.date1(PNT_Person.BirthDate,getdate()) as Age,PNT_Person.StartDate, " & _
                    "PNT_Person.numProof, PNT_Person.PassDate  , " & _
                    " PNM_Initial.InitialT,  PNM_Position.PositionNameT, PNM_Cmb1.Cmb1NameT, PNM_Cmb2.Cmb2NameT,PNM_Cmb3.Cmb3NameT,  PNM_Cmb4.Cmb4NameT,  PNM_Cmb5.Cmb5NameT,  PNM_Cmb6.Cmb6NameT, PNT_Person.PersonCode," & _
                    " PNT_Person.PersonCardID ," & _
                    " PNT_Person.FnameT, " & _
                    " PNT_Person.LnameT, " & _
                    " PNT_Person.FnameE, " & _
                    " PNT_Person.LnameE,PNT_Person.Salary ," & _
                    " PNT_Person.CurrentAddress, PNT_Person.CurrentBuilding, PNT_Person.CurrentSoi, PNT_Person.CurrentRoad,  " & _
                    " PNM_District_2.DistrictT, PNM_District_2.DistrictE, PNM_Amphur_2.AmphurT, PNM_Amphur_2.AmphurE, PNM_Province_2.ProveNameT, " & _
                    "  PNM_Province_2.ProveNameE, PNT_Person.CardAddress, PNT_Person.CardBuilding, PNT_Person.CardSoi, PNT_Person.CardRoad,  " & _
                    " PNM_District_1.DistrictT AS CardDistrictT, PNM_District_1.DistrictE AS CardDistrictE, PNM_Amphur_1.AmphurT AS CardAmphurT,  " & _
                    " PNM_Amphur_1.AmphurE AS CardAmphurE, PNM_Province_1.ProveNameT AS CardProveNameT, PNM_Province_1.ProveNameE AS CardProveNameE   " & _
                      " FROM  PNT_Person INNER JOIN  PNM_Position ON PNT_Person.PositionID =  PNM_Position.PositionID" & _
                    " INNER JOIN PNM_Cmb1 ON PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID" & _
                    " INNER JOIN PNM_Cmb2 ON  PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID" & _
                    " INNER JOIN PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID INNER JOIN " & _
                      " PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN PNM_Cmb5 ON " & _
                      " PNT_Person.Cmb5ID =  PNM_Cmb5.Cmb5ID INNER JOIN PNM_Cmb6 ON " & _
                      " PNT_Person.cmb6ID =  PNM_Cmb6.cmb6ID" & _
                      " INNER JOIN PNM_Initial ON " & _
                       " PNT_Person.InitialID =  PNM_Initial.InitialID  " & _
                       " LEFT OUTER JOIN PNM_Amphur PNM_Amphur_1 ON PNT_Person.CardAmphur = PNM_Amphur_1.AmphurID" & _
                       " LEFT OUTER JOIN   PNM_Province PNM_Province_1 ON PNT_Person.CardProvince = PNM_Province_1.ProvID " & _
                        " LEFT OUTER JOIN  PNM_District PNM_District_1 ON PNT_Person.CardDistric = PNM_District_1.DistrictID" & _
                        " LEFT OUTER JOIN   PNM_Amphur PNM_Amphur_2 ON PNT_Person.CurrentAmphur = PNM_Amphur_2.AmphurID" & _
                        " LEFT OUTER JOIN   PNM_District PNM_District_2 ON PNT_Person.CurrentDistric = PNM_District_2.DistrictID" & _
                        " LEFT OUTER JOIN     PNM_Province PNM_Province_2 ON PNT_Person.CurrentProvince = PNM_Province_2.ProvID " & _
                    "   Where Pnt_person.personid = " & Val(Personid)

        da_conFig.GetDataset(ds_conFig, sqlStr, "P", False)
        If ds_conFig.Tables("P").Rows.Count > 0 Then
            ' New String(40) gives 41 slots, 0 to 40. Slot numbers are working positions only; the
            ' insert's parameter order decides which N column gets each slot.
            Dim val_() As String = New String(40) {}
            dr = ds_conFig.Tables("P").Rows(0)
            If case_ = 1 Then
                val_(1) = ""
                val_(1) = CalendarCombo1.Value.Date.ToString("dd MMMM yyyy", CITH)
                ' These dates are formatted through CITH; a null StartDate or PassDate makes CDate
                ' throw here, outside any Try, so AddPerson stops for that person.
                val_(2) = CDate(dr("StartDate")).Date.ToString("dd MMMM yyyy", CITH)
                val_(3) = CDate(dr("PassDate")).Date.ToString("dd MMMM yyyy", CITH)

                ' Only the part of Age before the first "/" is stored; the Try around TmpAge(0)
                ' below stores an empty string if that element can't be read.
                Dim TmpAge() As String = Split(dr("Age") & "", "/")

                val_(4) = ""

                ' Each non-empty card-address part is added with a trailing space, so parts "12",
                ' "Road A" and "Province B" give "12 Road A Province B ".
                If dr("CardAddress") & "" <> "" Then
                    val_(4) &= dr("CardAddress") & " "
                End If

                If dr("CardBuilding") & "" <> "" Then
                    val_(4) &= dr("CardBuilding") & " "
                End If


                If dr("CardSoi") & "" <> "" Then
                    val_(4) &= dr("CardSoi") & " "
                End If

                If dr("CardRoad") & "" <> "" Then
                    val_(4) &= dr("CardRoad") & " "
                End If


                If dr("CardDistrictT") & "" <> "" Then
                    val_(4) &= dr("CardDistrictT") & " "
                End If

                If dr("CardAmphurT") & "" <> "" Then
                    val_(4) &= dr("CardAmphurT") & " "
                End If

                If dr("CardProveNameT") & "" <> "" Then
                    val_(4) &= dr("CardProveNameT") & " "
                End If

                If dr("CardPostID") & "" <> "" Then
                    val_(4) &= dr("CardPostID") & " "
                End If

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' There are thirteen columns and thirteen ? placeholders. The ? placeholders
                    ' are filled by position, so the order of the sqlParameter_Value calls must
                    ' match this column list: @p4 goes to N11 (contract date), @p5 to N2 (age) and
                    ' @p13 to N3 (address).
                    cmdsqlStr = " Insert into TMP_Doc_MailMerge(PersonCode ,ComName,N1,N11,N2,N4," & _
                    "N5,N6,N9 " & _
                    ",N7,N8,N10 ,N3 ) values(?,?,?,?,?,?,?,?,?,?,?,?,?  )"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@p1", "NV", dr("PersonCode") & "")
                    cExecute.sqlParameter_Value("@p2", "NV", Com_name & "")
                    cExecute.sqlParameter_Value("@p3", "NV", dr("InitialT") & " " & dr("FnameT") & " " & dr("LnameT"))
                    cExecute.sqlParameter_Value("@p4", "NV", val_(1) & "")
                    Try
                        cExecute.sqlParameter_Value("@p5", "NV", TmpAge(0) & "")
                    Catch ex As Exception
                        cExecute.sqlParameter_Value("@p5", "NV", "")
                    End Try

                    cExecute.sqlParameter_Value("@p6", "NV", dr("PositionNameT") & "")
                    cExecute.sqlParameter_Value("@p7", "NV", dr("Cmb2NameT") & "")
                    cExecute.sqlParameter_Value("@p8", "NV", dr("Cmb1NameT") & "")
                    cExecute.sqlParameter_Value("@p9", "NV", dr("numProof") & "")
                    cExecute.sqlParameter_Value("@p10", "NV", val_(2) & "")
                    cExecute.sqlParameter_Value("@p11", "NV", val_(3) & "")
                    ' The salary goes in as the Val result, so an empty or non-numeric value is
                    ' stored as 0.
                    cExecute.sqlParameter_Value("@p12", "NV", Val(dr("ShowSalary") & ""))
                    cExecute.sqlParameter_Value("@p13", "NV", val_(4) & "")

                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

            End If

            ' Covers two windows counted from StartDate: days 0 to 29 and days 30 to 89. val_(4)
            ' and val_(6) hold the last day of each window for the form.
            If case_ = 2 Then
                val_(1) = ""

                val_(2) = CDate(dr("StartDate")).Date.ToString("dd MMMM yyyy", CITH)
                val_(3) = CDate(dr("PassDate")).Date.ToString("dd MMMM yyyy", CITH)


                ' For a StartDate of 1 January in a non-leap year, val_(4) is 30 January and
                ' val_(6) is 31 March.
                val_(4) = CDate(dr("StartDate")).AddDays(29).Date.ToString("dd MMMM yyyy", CITH)
                val_(5) = ""
                val_(6) = CDate(dr("StartDate")).AddDays(89).Date.ToString("dd MMMM yyyy", CITH)
                val_(7) = ""


                Dim d2 As Date = CDate(dr("StartDate"))

                Try
                    ds_conFig.Tables("Time").Clear()
                Catch ex As Exception

                End Try

                ' A SUM query with no GROUP BY returns one row even when there are no matching
                ' days; its nulls become 0 through Val below.
                sqlStr = " SELECT   SUM(Late_TimeIn) AS BL, SUM(Beforce_TimeOut) AS BF, SUM(C_Late) AS CL, SUM(C_Beforce) AS CF, SUM(LeaveI4 + LeaveD4) AS L4 ," & _
                         " SUM(LeaveI2 + LeaveD2) AS L2, SUM(LeaveI3 + LeaveD3) AS L3 , sum( C_DayAbs_D) as ABS " & _
                         " FROM     TAM_TimeDay  Where TAM_TimeDay.personid = " & Val(Personid) & _
                         "   and TAM_TimeDay.WorkDay  Between '" & ConvertDate(d2) & _
                         "' and '" & ConvertDate(d2.AddDays(29)) & "'"

                da_conFig.GetDataset(ds_conFig, sqlStr, "Time", False)
                val_(20) = ""
                val_(21) = ""
                val_(22) = ""
                val_(23) = ""
                val_(24) = ""
                If ds_conFig.Tables("Time").Rows.Count > 0 Then
                    drD = ds_conFig.Tables("Time").Rows(0)
                    ' Gives "count(h:mm)" for lateness, then "/" and the same for early leaving:
                    ' CL 2, BL 95, CF 1 and BF 20 give "2(1:35)/1(0:20)".
                    val_(20) = Val(drD("CL") & "") & "(" & Format(Val(drD("BL") & "") \ 60, "0") & ":" & Format(Val(drD("BL") & "") Mod 60, "00") & ")"
                    val_(20) &= "/" & Val(drD("CF") & "") & "(" & Format(Val(drD("BF") & "") \ 60, "0") & ":" & Format(Val(drD("BF") & "") Mod 60, "00") & ")"

                    ' minutesPerDay is the minutes of one working day, taken from HP_M for monthly-paid staff ("M")
                    ' and from HP_D otherwise. It must be nonzero, or the day split throws.
                    If dr("TypeProcessSalary") = "M" Then
                        minutesPerDay = LoginTime.HP_M
                    Else
                        minutesPerDay = LoginTime.HP_D
                    End If

                    Tmp = Val(drD("L2") & "")
                    ' Leave minutes become "days-h:mm": with minutesPerDay 480, 1000 minutes gives "2-0:40".
                    val_(21) = Tmp \ minutesPerDay & "-" & (Tmp Mod minutesPerDay) \ 60 & ":" & Format(Tmp Mod minutesPerDay Mod 60, "00")

                    Tmp = Val(drD("L3") & "")
                    val_(22) = Tmp \ minutesPerDay & "-" & (Tmp Mod minutesPerDay) \ 60 & ":" & Format(Tmp Mod minutesPerDay Mod 60, "00")


                    Tmp = Val(drD("L4") & "")
                    val_(23) = Tmp \ minutesPerDay & "-" & (Tmp Mod minutesPerDay) \ 60 & ":" & Format(Tmp Mod minutesPerDay Mod 60, "00")

                    Tmp = Val(drD("ABS") & "")
                    val_(24) = Tmp \ minutesPerDay & "-" & (Tmp Mod minutesPerDay) \ 60 & ":" & Format(Tmp Mod minutesPerDay Mod 60, "00")

                End If
                ' Slots 25–29 stay empty but are still bound below, so their merge columns exist
                ' and print blank.
                val_(25) = ""
                val_(26) = ""
                val_(27) = ""
                val_(28) = ""
                val_(29) = ""
                ' Clears the first window's row, so the second query's result is not read
                ' alongside it.
                Try
                    ds_conFig.Tables("Time").Clear()
                Catch ex As Exception

                End Try

                ' Same sums as the first window, over days 30 to 89 after StartDate.
                sqlStr = " SELECT   SUM(Late_TimeIn) AS BL, SUM(Beforce_TimeOut) AS BF, SUM(C_Late) AS CL, SUM(C_Beforce) AS CF, SUM(LeaveI4 + LeaveD4) AS L4 ," & _
                        " SUM(LeaveI2 + LeaveD2) AS L2, SUM(LeaveI3 + LeaveD3) AS L3 , sum( C_DayAbs_D) as ABS " & _
                        " FROM     TAM_TimeDay  Where TAM_TimeDay.personid = " & Val(Personid) & _
                        "   and TAM_TimeDay.WorkDay  Between '" & ConvertDate(d2.AddDays(30)) & _
                        "' and '" & ConvertDate(d2.AddDays(89)) & "'"

                da_conFig.GetDataset(ds_conFig, sqlStr, "Time", False)
                val_(30) = ""
                val_(31) = ""
                val_(32) = ""
                val_(33) = ""
                val_(34) = ""
                If ds_conFig.Tables("Time").Rows.Count > 0 Then
                    drD = ds_conFig.Tables("Time").Rows(0)
                    val_(30) = Val(drD("CL") & "") & "(" & Format(Val(drD("BL") & "") \ 60, "0") & ":" & Format(Val(drD("BL") & "") Mod 60, "00") & ")"
                    val_(30) &= "/" & Val(drD("CF") & "") & "(" & Format(Val(drD("BF") & "") \ 60, "0") & ":" & Format(Val(drD("BF") & "") Mod 60, "00") & ")"

                    If dr("TypeProcessSalary") = "M" Then
                        minutesPerDay = LoginTime.HP_M
                    Else
                        minutesPerDay = LoginTime.HP_D
                    End If

                    Tmp = Val(drD("L2") & "")
                    val_(31) = Tmp \ minutesPerDay & "-" & (Tmp Mod minutesPerDay) \ 60 & ":" & Format(Tmp Mod minutesPerDay Mod 60, "00")

                    Tmp = Val(drD("L3") & "")
                    val_(32) = Tmp \ minutesPerDay & "-" & (Tmp Mod minutesPerDay) \ 60 & ":" & Format(Tmp Mod minutesPerDay Mod 60, "00")


                    Tmp = Val(drD("L4") & "")
                    val_(33) = Tmp \ minutesPerDay & "-" & (Tmp Mod minutesPerDay) \ 60 & ":" & Format(Tmp Mod minutesPerDay Mod 60, "00")

                    Tmp = Val(drD("ABS") & "")
                    val_(34) = Tmp \ minutesPerDay & "-" & (Tmp Mod minutesPerDay) \ 60 & ":" & Format(Tmp Mod minutesPerDay Mod 60, "00")
                End If
                ' Slots 35–39 are bound below as blank columns.
                val_(35) = ""
                val_(36) = ""
                val_(37) = ""
                val_(38) = ""
                val_(39) = ""
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' There are 33 columns and 33 placeholders, filled by position. PersonCode
                    ' goes to both PersonCode and N2. The leave slots are not bound in number
                    ' order: N10 gets the late/early text (slot 20), N11 slot 22 (L3), N12 slot 21
                    ' (L2), N13 slot 24 (ABS) and N14 slot 23 (L4), and the second window repeats
                    ' this pattern. Changing the column list means moving the matching call with
                    ' it.
                    cmdsqlStr = " Insert into TMP_Doc_MailMerge(PersonCode,N2,ComName,N1,N3,N4," & _
                    "N5,N6,N7,N8,N9,N20,N21,N10,N11,N12,N13,N14 " & _
                    ",N15,N16,N17,N18,N19 ,N22,N23,N24,N25,N26  ,N27,N28,N29,N30,N31 ) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,? ,?,?,?,?,? ,?,?,?,?,? )"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@p1", "NV", dr("PersonCode") & "")
                    cExecute.sqlParameter_Value("@p2", "NV", dr("PersonCode") & "")
                    cExecute.sqlParameter_Value("@p3", "NV", Com_name & "")
                    cExecute.sqlParameter_Value("@p4", "NV", dr("InitialT") & " " & dr("FnameT") & " " & dr("LnameT"))
                    cExecute.sqlParameter_Value("@p5", "NV", dr("PositionNameT") & "")
                    cExecute.sqlParameter_Value("@p6", "NV", dr("Cmb2NameT") & "")
                    cExecute.sqlParameter_Value("@p7", "NV", dr("Cmb1NameT") & "")

                    cExecute.sqlParameter_Value("@p8", "NV", val_(2) & "")
                    cExecute.sqlParameter_Value("@p9", "NV", val_(3) & "")
                    cExecute.sqlParameter_Value("@p10", "NV", val_(4) & "")
                    cExecute.sqlParameter_Value("@p11", "NV", val_(5) & "")
                    cExecute.sqlParameter_Value("@p12", "NV", val_(6) & "")
                    cExecute.sqlParameter_Value("@p13", "NV", val_(7) & "")
                    cExecute.sqlParameter_Value("@p14", "NV", val_(20) & "")
                    cExecute.sqlParameter_Value("@p15", "NV", val_(22) & "")
                    cExecute.sqlParameter_Value("@p16", "NV", val_(21) & "")
                    cExecute.sqlParameter_Value("@p17", "NV", val_(24) & "")
                    cExecute.sqlParameter_Value("@p18", "NV", val_(23) & "")
                    cExecute.sqlParameter_Value("@p19", "NV", val_(25) & "")

                    cExecute.sqlParameter_Value("@p20", "NV", val_(27) & "")
                    cExecute.sqlParameter_Value("@p21", "NV", val_(26) & "")
                    cExecute.sqlParameter_Value("@p22", "NV", val_(29) & "")
                    cExecute.sqlParameter_Value("@p23", "NV", val_(28) & "")
                    cExecute.sqlParameter_Value("@p24", "NV", val_(30) & "")

                    cExecute.sqlParameter_Value("@p25", "NV", val_(32) & "")
                    cExecute.sqlParameter_Value("@p26", "NV", val_(31) & "")
                    cExecute.sqlParameter_Value("@p27", "NV", val_(34) & "")
                    cExecute.sqlParameter_Value("@p28", "NV", val_(33) & "")
                    cExecute.sqlParameter_Value("@p29", "NV", val_(35) & "")
                    cExecute.sqlParameter_Value("@p30", "NV", val_(37) & "")
                    cExecute.sqlParameter_Value("@p31", "NV", val_(36) & "")
                    cExecute.sqlParameter_Value("@p32", "NV", val_(39) & "")
                    cExecute.sqlParameter_Value("@p33", "NV", val_(38) & "")
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears ListBox1 and every merge row for Com_name together; Button10 then finds no rows and
    ''' shows its warning until people are added again.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ListBox1.Items.Clear()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " DELETE TMP_Doc_MailMerge  Where ComName = ? "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NV", Com_name & "")
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

    End Sub

    ''' <summary>
    ''' Makes the TmpPic folder under the startup path; the error when it already exists is ignored.
    ''' </summary>
    Sub SubDri()
        Try
            MkDir(Application.StartupPath & "\TmpPic")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks that merge rows exist, opens the case_ template in a hidden Word, merges from the
    ''' same rows into a new document, saves that document as foo.docx and opens it. If any Word
    ''' step throws, the Finally block still quits Word, the error goes to the caller and
    ''' ShellExecute is not reached.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim dr As DataRow
        Dim fileName As String

        Dim returncode As Object
        Dim mySelection As Microsoft.Office.Interop.Word.Selection
        Try
            ds_Table.Tables("TMP_Doc_MailMerge").Clear()
        Catch ex As Exception

        End Try

        ' Uses the same ComName filter as the merge source below, so the warning appears exactly
        ' when the merge would find no records.
        sqlStr = "SELECT  *   FROM TMP_Doc_MailMerge  Where ComName ='" & Replace(Com_name & "", "'", "''") & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "TMP_Doc_MailMerge", False)

        If ds_Table.Tables("TMP_Doc_MailMerge").Rows.Count <= 0 Then
            MessageBox.Show("ไม่พบข้อมูลสำหรับออกรายงาน", TMsg.คำเตือน, MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim ckStr(32) As String


        oApp = CreateObject("Word.Application")
        Try
            oApp.Visible = False

            If case_ = 1 Then
                fileName = My.Application.Info.DirectoryPath & "\solrimex\สัญญาจ้าง.docx"
            End If
            If case_ = 2 Then
                fileName = My.Application.Info.DirectoryPath & "\solrimex\ประเมินทดลองงาน.doc"
            End If
            oMainDoc = oApp.Documents.Open(FileName:=fileName)

            Dim Source As String = "SELECT  *   FROM TMP_Doc_MailMerge  Where ComName ='" & Replace(Com_name & "", "'", "''") & "' "

            ' Word reads the records itself through the CPerson ODBC DSN with TUID and TPW, not
            ' from ds_Table, so only committed rows reach the document.
            oMainDoc.MailMerge.OpenDataSource(Name:="", _
                                              Connection:="DSN=CPerson;uid=" & TUID & ";pwd=" & TPW, _
                                              SQLStatement:=Source)

            ' The merge goes to a new document; the template is closed unsaved, so the merged
            ' document becomes ActiveDocument and is saved over any earlier foo.docx.
            oMainDoc.MailMerge.Destination = Microsoft.Office.Interop.Word.WdMailMergeDestination.wdSendToNewDocument
            oMainDoc.MailMerge.Execute(Pause:=False)
            oMainDoc.Close(SaveChanges:=False)
            oApp.ActiveDocument.SaveAs(FileName:=My.Application.Info.DirectoryPath & "\solrimex\foo.docx")
        Finally
            ' Word is quit before the file is shown, so ShellExecute opens foo.docx in a new
            ' instance of its registered program.
            oApp.Quit(SaveChanges:=False)
            oMainDoc = Nothing
            oApp = Nothing
        End Try
        returncode = ShellExecute(Me.Handle.ToInt32, "open", My.Application.Info.DirectoryPath & "\solrimex\foo.docx", "", "", SW_SHOWMAXIMIZED)

    End Sub

    ''' <summary>
    ''' Checks rdb_Cm1, then, for a group value n above 0, clears both range combos and rebinds them
    ''' to table "CM" &amp; n, one of CM1–CM6 from Load_DataSelect. It does not reload the grid
    ''' itself; that happens when a range combo closes and mcc_CloseUp runs Load_DataOption.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub
End Class
