' Builds a per-employee export of warnings, leave, absences and lateness over a chosen evaluation
' period and writes it into a copy of an Excel template. Load_DataOption fills the Navigation
' table with people matching the filter controls, and Button1 (current row) or Button6 (every row)
' turns people into comma-separated lines in DTShow. Each line is built from the person's own
' fields plus the text returned by BehaveStr and then ck_Late. Button10 copies the chosen
' template, recreates an ImportData sheet through OLE DB and inserts one row per DTShow line,
' splitting it on commas. The line must therefore hold exactly 18 comma-separated values, to which
' Button10 adds the row number.
Imports System.Data
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic
Imports Janus.Windows.GridEX.EditControls
Imports System.Data.OleDb
Imports Janus.Windows

Public Class frmExport_ExcelTime
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Person list shown in grd_Detail; its "Navigation" table is cleared and refilled by every
    ''' Load_DataOption call.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn)
    Dim sql_ As String
    Dim dr As DataRow
    ''' <summary>
    ''' Rows waiting to be exported: "Person" is the display name and "Data" is the comma-separated
    ''' record that Button10 splits into sheet columns.
    ''' </summary>
    Dim DTShow As DataTable
    ''' <summary>
    ''' Shared scratch dataset for lookup tables and per-person query results; each named table is
    ''' cleared before reuse so that results do not pile up.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn)
    Dim CkAED As String
    Dim c_money As New CMoney
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim S_ckMoney As Boolean

    Dim file1 As FileStream

    Dim _salary, _salaryText As String
    Dim ds_conFig As New DataSet
    Dim da_conFig As New Mydata(adoConn)
    ''' <summary>
    ''' Slots 1 to 3 hold the BehaveNoteID 2, 3 and 4 counts from the latest BehaveStr call; slot 0
    ''' is not used.
    ''' </summary>
    Private Tmpbehave(3) As Integer

    ''' <summary>
    ''' Only English needs work here; labels come from two label sets ("G" first, then
    ''' "frmDBF_Word"), and the name columns are rebound to the English name fields.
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
            grd_Detail.Tables(0).Columns(2).DataMember = "FnameE"
            grd_Detail.Tables(0).Columns(3).DataMember = "LnameE"
            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)
            mcc_GroupReport.DropDownList.Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 4)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 6)
            Button4.Text = LoginTime.Ck_Label(Me.Name, 7)
            Me.Text = LoginTime.Ck_Label(Me.Name, 11)
            Me.Label6.Text = TMsg.วันที่
            Me.Button9.Text = "Delete List Name"

        End If

    End Sub
    ''' <summary>
    ''' Adds the person at the grid's current row to DTShow, using the same record layout as
    ''' Button6.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Both calendars start at today's date, so this blocks export until the user sets a real
        ' period.
        If CalendarCombo1.Value.Date = CalendarCombo2.Value.Date Then
            MessageBox.Show(TMsg.กรุณาระบุวันที่ตรวจสอบก่อน, TMsg.ข้อความ, MessageBoxButtons.OK)
            Exit Sub
        End If
        ' grd_Detail is bound to the same ds_Navigation/"Navigation" pair, so this currency
        ' position is the row selected in the grid.
        Dim curRow As Integer = Me.BindingContext(ds_Navigation, "Navigation").Position
        If curRow < 0 Then Exit Sub
        Dim Str(1) As String

        If Lang = "T" Then
            Str(0) = ds_Navigation.Tables("Navigation").Rows(curRow).Item("FnameT") & " " & ds_Navigation.Tables("Navigation").Rows(curRow).Item("LnameT")
        Else
            Str(0) = ds_Navigation.Tables("Navigation").Rows(curRow).Item("FnameE") & " " & ds_Navigation.Tables("Navigation").Rows(curRow).Item("LnameE")
        End If

        ' The exported name is always the Thai one; only the display column in Str(0) follows
        ' Lang.
        sqlStr = ds_Navigation.Tables("Navigation").Rows(curRow).Item("FnameT") & " " & ds_Navigation.Tables("Navigation").Rows(curRow).Item("LnameT")
        sqlStr &= "," & ds_Navigation.Tables("Navigation").Rows(curRow).Item("PersonCode")
        ' Commas inside text fields are replaced with spaces because a comma is the column
        ' separator Button10 splits on.
        sqlStr &= "," & Replace(ds_Navigation.Tables("Navigation").Rows(curRow).Item("PositionNameT"), ",", " ")
        sqlStr &= "," & Replace(ds_Navigation.Tables("Navigation").Rows(curRow).Item("Cmb2NameT"), ",", " ") & " / "
        sqlStr &= Replace(ds_Navigation.Tables("Navigation").Rows(curRow).Item("Cmb1NameT"), ",", " ")

        ' dd/MMM/yyyy gives a text month abbreviation in the current culture, and the result
        ' contains no comma.
        sqlStr &= "," & Format(ds_Navigation.Tables("Navigation").Rows(curRow).Item("StartDate"), "dd/MMM/yyyy")
        sqlStr &= "," & Format(ds_Navigation.Tables("Navigation").Rows(curRow).Item("PassDate"), "dd/MMM/yyyy")

        sqlStr &= "," & Format(CalendarCombo1.Value.Date, "dd/MMM/yyyy")
        sqlStr &= "," & Format(CalendarCombo2.Value.Date, "dd/MMM/yyyy")


        ' BehaveStr and ck_Late both reassign sqlStr internally. The record survives only because
        ' &= reads sqlStr before making the call, so a call result must not be stored first and
        ' appended afterwards.
        sqlStr &= BehaveStr(ds_Navigation.Tables("Navigation").Rows(curRow).Item("PersonID"))

        If ds_Navigation.Tables("Navigation").Rows(curRow).Item("TypeProcessSalary") = "M" Then

            sqlStr &= ck_Late(ds_Navigation.Tables("Navigation").Rows(curRow).Item("PersonID"), LoginTime.HP_M, CalendarCombo1.Value.Date, CalendarCombo2.Value.Date)
        Else
            sqlStr &= ck_Late(ds_Navigation.Tables("Navigation").Rows(curRow).Item("PersonID"), LoginTime.HP_M, CalendarCombo1.Value.Date, CalendarCombo2.Value.Date)
        End If

        Str(1) = sqlStr


        DTShow.Rows.Add(Str)
        ' Advancing the grid lets repeated clicks add successive people.
        grd_Detail.MoveNext()
    End Sub
    ''' <summary>
    ''' Sets up the export table, the person list, the list of templates and the filter lookups
    ''' before the filter event handlers are wired.
    ''' </summary>
    Private Sub frmDBF_LUW_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DTShow = New DataTable
        DTShow.Columns.Add("Person", GetType(String))
        DTShow.Columns.Add("Data", GetType(String))
        GridEX2.DataSource = DTShow

        LoadLang()
        ' This runs before setOptinClick, so it uses whatever radio and checkbox states the
        ' designer set.
        Load_DataOption()
        grd_Detail.SetDataBinding(ds_Navigation, "Navigation")

        Dim folderpath As String
        folderpath = System.IO.Path.Combine(Application.StartupPath, "Templete")

        ' The *.xls* pattern lists .xls, .xlsx and other names whose extension starts with .xls;
        ' Button10 later accepts only .xls and .xlsx.
        Dim files As String() = System.IO.Directory.GetFiles(folderpath, "*.xls*")

        Dim TB_Word As DataTable
        TB_Word = New DataTable
        TB_Word.Columns.Add("Report", GetType(String))
        TB_Word.Columns.Add("Path", GetType(String))

        For Each s As String In files
            TB_Word.Rows.Add(System.IO.Path.GetFileName(s), s)

        Next
        mcc_GroupReport.DataSource = TB_Word

        Load_DataSelect()

        ' Handlers are attached only after the combos are bound, so loading the data does not
        ' trigger a reload of the filter.
        setOptinClick()
        ' Equal start and end dates make Button1 and Button6 refuse to run until the period is
        ' changed.
        CalendarCombo1.Value = Now()
        CalendarCombo2.Value = Now()
        Pass1.Value = Now()
        Pass2.Value = Now.AddDays(30)
        ' Both pass dates start as null, so Load_DataOption applies no PassDate filter until the
        ' user sets both.
        Pass1.IsNullDate = True
        Pass2.IsNullDate = True
    End Sub
    ''' <summary>
    ''' Returns ",a,b,c", the counts of behaviour notes with IDs 2, 3 and 4 inside the calendar
    ''' period, which fill the Verbal_warning, WarningLetter and Suspend columns. An ID with no rows
    ''' stays 0; for example, two notes with ID 3 and nothing else give ",0,2,0".
    ''' </summary>
    Public Function BehaveStr(ByVal personID As Double) As String
        Tmpbehave(1) = 0
        Tmpbehave(2) = 0
        Tmpbehave(3) = 0
        Dim dr As DataRow
        ' On the first call the tmpCal table does not exist yet, so the Clear fails and is
        ' ignored.
        Try
            ds_Table.Tables("tmpCal").Clear()
        Catch ex As Exception

        End Try
        ' GROUP BY yields at most one row per note ID, so each slot below is set at most once.
        sqlStr = "SELECT  COUNT(BehaveNoteID) AS tcount, BehaveNoteID  from pnt_Behave where  personid = " & personID & " and   BehaveDate between '" & ConvertDate(CalendarCombo1.Value.Date) & "' and   '" & ConvertDate(CalendarCombo2.Value.Date) & "' and (BehaveNoteID BETWEEN 2 AND 4) GROUP BY BehaveNoteID "
        da_Table.GetDataset(ds_Table, sqlStr, "tmpCal", False)

        For Each dr In ds_Table.Tables("tmpCal").Rows
            If dr.Item("BehaveNoteID") = 2 Then Tmpbehave(1) = Val(dr.Item("tcount") & "")
            If dr.Item("BehaveNoteID") = 3 Then Tmpbehave(2) = Val(dr.Item("tcount") & "")
            If dr.Item("BehaveNoteID") = 4 Then Tmpbehave(3) = Val(dr.Item("tcount") & "")
        Next

        Return "," & Tmpbehave(1) & "," & Tmpbehave(2) & "," & Tmpbehave(3)
    End Function

    ''' <summary>
    ''' Returns seven values: casual, sick and other leave and absent amounts, each divided by HD,
    ''' then the absent dates, then the C_Late and Late_TimeIn sums. The date window comes from
    ''' CalendarCombo1 and CalendarCombo2.
    ''' </summary>
    Public Function ck_Late(ByVal TmpPersonID As String, ByVal HD As Integer, ByVal DST As Date, ByVal DPT As Date) As String

        Dim A(5) As Integer
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        ' Sums over all TAM_TimeDay rows of the person in the window; with no matching rows SUM
        ' gives NULL, which the Val calls and the Catch below turn into zeros.
        Dim E As String = " SUM(LeaveI3+LeaveD3) AS L3 , SUM(LeaveI2+LeaveD2) AS L4 ,  SUM(LeaveI11+LeaveD11) AS LO "
        E &= ",sum(C_DayAbs_D) as ABs ,sum(Late_TimeIn) as Late1 , sum(C_Late) as C1 "
        Dim W As String
        W = " and (TAM_TimeDay.WorkDay between '" & ConvertDate(CalendarCombo1.Value) & "' and '" & ConvertDate(CalendarCombo2.Value) & "') "

        sqlStr = "SELECT " & E & " From TAM_TimeDay Where Personid=" & TmpPersonID & W

        Dim Str As String

        Dim dr As DataRow

        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        Try
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                dr = ds_Table.Tables("ckLeave").Rows(0)

                ' A is Integer, so the summed value is rounded to a whole number before the
                ' division.
                A(1) = Val(dr.Item("L3"))
                If A(1) > 0 Then
                    ' "#.0000" drops the leading zero: L3 = 24 with HD = 8 gives "3.0000", but L3
                    ' = 4 gives ".5000"; zero and negative sums are written as "0".
                    Str &= "," & Format(A(1) / HD, "#.0000")
                Else
                    Str &= ",0"
                End If


                A(1) = Val(dr.Item("L4"))
                If A(1) > 0 Then
                    Str &= "," & Format(A(1) / HD, "#.0000")
                Else
                    Str &= ",0"
                End If


                A(1) = Val(dr.Item("LO"))
                If A(1) > 0 Then
                    Str &= "," & Format(A(1) / HD, "#.0000")
                Else
                    Str &= ",0"
                End If

                A(1) = Val(dr.Item("ABs") & "")
                If A(1) > 0 Then
                    Str &= "," & Format(A(1) / HD, "#.0000")
                Else
                    Str &= ",0"
                End If

                Try
                    ds_Table.Tables("ckLeaveA").Clear()
                Catch ex As Exception

                End Try
                ' A second query lists the individual days that count as absent, for the ABSDate
                ' column.
                W = " and TAM_TimeDay.C_DayAbs_D > 0  and (TAM_TimeDay.WorkDay between '" & ConvertDate(CalendarCombo1.Value) & "' and '" & ConvertDate(CalendarCombo2.Value) & "') "
                sqlStr = "SELECT  TAM_TimeDay.WorkDay From TAM_TimeDay Where Personid=" & TmpPersonID & W

                da_Table.GetDataset(ds_Table, sqlStr, "ckLeaveA", False)
                If ds_Table.Tables("ckLeaveA").Rows.Count > 0 Then
                    sqlStr = ""
                    For Each drA As DataRow In ds_Table.Tables("ckLeaveA").Rows
                        If sqlStr = "" Then
                            ' Dates are joined with spaces, not commas, so the whole list stays
                            ' one column: for example, "03/05 17/05".
                            sqlStr &= "" & Format(drA.Item("WorkDay"), "dd/MM")
                        Else
                            sqlStr &= " " & Format(drA.Item("WorkDay"), "dd/MM")
                        End If
                    Next
                Else
                    sqlStr = ""
                End If

                Str &= "," & sqlStr

                ' The aggregate row is read again for the last two columns: C1 goes to Late1 and
                ' Late1 goes to Late2.
                A(1) = Val(dr.Item("c1") & "")
                A(4) = Val(dr.Item("Late1") & "")

                Str &= "," & A(1) & "," & A(4)
            Else
                ' The fallback still has seven comma-separated values so the column count in
                ' Button10 stays right.
                Str = ",0 ,0 ,0 ,0 ,0 ,0 ,0 "
            End If

        Catch ex As Exception

            Str = ",0 ,0 ,0 ,0 ,0 ,0 ,0 "

        End Try
        Return Str
    End Function


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the template folder in the shell so the user can add or edit templates.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim folderpath As String
        folderpath = System.IO.Path.Combine(Application.StartupPath, "Templete")

        System.Diagnostics.Process.Start(folderpath)

    End Sub

    ''' <summary>
    ''' Routes every filter radio button and range combo to a reload of the person list.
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
    ''' Choosing a value in a range combo also selects the radio button for that filter, so the new
    ''' range takes effect at once.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As EventArgs)
        Dim multCCName As MultiColumnCombo = sender
        Select Case multCCName.Name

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
    ''' Rebuilds the Navigation person list from the company ID and the active filters, ordered by
    ''' PersonCode.
    ''' </summary>
    Public Sub Load_DataOption()
        Dim _where As String
        Dim _whereBehave As String
        If rdb_All.Checked Then
            _where = ""
        End If
        _whereBehave = ""
        ' The salary-type filter applies only when exactly one box is ticked: CheckBox1 alone
        ' gives 'D', CheckBox2 alone gives 'M', and both or neither give no filter.
        If CheckBox1.Checked <> CheckBox2.Checked Then
            If CheckBox1.Checked Then _whereBehave = "  and PNT_Person.TypeProcessSalary='D'  "
            If CheckBox2.Checked Then _whereBehave = "  and PNT_Person.TypeProcessSalary='M'  "
        End If

        If rdb_Cm1.Checked Then
            ' With no group chosen the method returns before clearing, so the earlier list stays
            ' on screen.
            If Trim(mcc_SelectGroup.Text & "") = "" Then Return
            If mcc_SelectGroup.Value > 0 Then
                ' The group value picks the column: value 3 filters PNT_Person.Cmb3ID between the
                ' start and end combo values, and blank combos become 0.
                _where = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If

        If rdb_IDEmp.Checked Then
            ' Single quotes are doubled so the typed codes stay inside the SQL string literals;
            ' the range is compared as text.
            _where = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Try
            ' Fails harmlessly on the first call, when the table does not exist yet.
            ds_Navigation.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try

        ' The PassDate range applies only when both pass dates are set.
        If Pass1.IsNullDate = False And Pass2.IsNullDate = False Then
            _where &= "  and ( PNT_Person.PassDate  between '" & ConvertDate(Pass1.Value.Date) & "' and '" & ConvertDate(Pass2.Value.Date) & "') "
        End If

        sqlStr = " SELECT  PNT_Person.StartDate, PNT_Person.PassDate, PNT_Person.PersonID, PNM_Initial.InitialT,  PNM_Position.PositionNameT,PNM_Position.PositionNameE, PNM_Cmb1.Cmb1NameT, PNM_Cmb2.Cmb2NameT," & _
       "PNM_Cmb3.Cmb3NameT,  PNM_Cmb4.Cmb4NameT,PNM_Cmb1.Cmb1NameE, PNM_Cmb2.Cmb2NameE," & _
       "PNM_Cmb3.Cmb3NameE,  PNM_Cmb4.Cmb4NameE,  PNM_Cmb5.Cmb5NameT,  PNM_Cmb6.Cmb6NameT, " & _
       "PNT_Person.PersonCode, PNT_Person.PersonCardID , PNT_Person.FnameT,  PNT_Person.LnameT,  " & _
       "PNT_Person.FnameE,  PNT_Person.LnameE,PNT_Person.TypeProcessSalary ,PNT_Person.Salary  " & _
       "FROM  PNT_Person INNER JOIN  PNM_Position ON PNT_Person.PositionID =  PNM_Position.PositionID INNER JOIN PNM_Cmb1 ON PNT_Person.Cmb1ID =  " & _
       "PNM_Cmb1.Cmb1ID INNER JOIN PNM_Cmb2 ON  PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
       "INNER JOIN PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID INNER JOIN " & _
       " PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID " & _
       "INNER JOIN PNM_Cmb5 ON  PNT_Person.Cmb5ID =  PNM_Cmb5.Cmb5ID INNER JOIN " & _
       "PNM_Cmb6 ON  PNT_Person.cmb6ID =  PNM_Cmb6.cmb6ID " & _
       "INNER JOIN PNM_Initial ON  PNT_Person.InitialID =  PNM_Initial.InitialID   " & _
       "Where PNT_Person.CompanyID=" & LoginTime.ID_Company & " " & _
       _where & _whereBehave & " order by PNT_Person.PersonCode"

        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)

    End Sub

    ''' <summary>
    ''' Fills the lookup tables: person codes for the employee range combos, the Cm1 to Cm6 distinct
    ''' lists, and the group choices that decide which Cmb column Load_DataOption filters.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ' Each table is cleared before refilling so a second load does not append duplicates;
            ' on the first load the table is missing and the error is ignored.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try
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

        ' LoadTableMaster adds the TAM_SelectGroup table to ds_Table, which must exist before it
        ' is bound.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

    ''' <summary>
    ''' Adds every person now in the Navigation list to DTShow. Existing rows are kept, so clicking
    ''' twice adds each person twice.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        If CalendarCombo1.Value.Date = CalendarCombo2.Value.Date Then
            MessageBox.Show(TMsg.กรุณาระบุวันที่ตรวจสอบก่อน, TMsg.ข้อความ, MessageBoxButtons.OK)
            Exit Sub
        End If

        ' Each row is built the same way as in Button1, and the same rule about sqlStr and &=
        ' holds here.
        For Each dr As DataRow In ds_Navigation.Tables("Navigation").Rows

            Dim Str(1) As String

            If Lang = "T" Then
                Str(0) = dr.Item("FnameT") & " " & dr.Item("LnameT")
            Else
                Str(0) = dr.Item("FnameE") & " " & dr.Item("LnameE")
            End If

            sqlStr = dr.Item("FnameT") & " " & dr.Item("LnameT")
            sqlStr &= "," & dr.Item("PersonCode")
            sqlStr &= "," & Replace(dr.Item("PositionNameT"), ",", " ")
            sqlStr &= "," & Replace(dr.Item("Cmb2NameT"), ",", " ") & " / "
            sqlStr &= Replace(dr.Item("Cmb1NameT"), ",", " ")

            sqlStr &= "," & Format(dr.Item("StartDate"), "dd/MMM/yyyy")
            sqlStr &= "," & Format(dr.Item("PassDate"), "dd/MMM/yyyy")


            sqlStr &= "," & Format(CalendarCombo1.Value.Date, "dd/MMM/yyyy")
            sqlStr &= "," & Format(CalendarCombo2.Value.Date, "dd/MMM/yyyy")

            sqlStr &= BehaveStr(dr.Item("PersonID"))

            If dr.Item("TypeProcessSalary") = "M" Then

                sqlStr &= ck_Late(dr.Item("PersonID"), LoginTime.HP_M, CalendarCombo1.Value.Date, CalendarCombo2.Value.Date)
            Else
                sqlStr &= ck_Late(dr.Item("PersonID"), LoginTime.HP_M, CalendarCombo1.Value.Date, CalendarCombo2.Value.Date)
            End If

            Str(1) = sqlStr

            DTShow.Rows.Add(Str)
        Next
    End Sub
    ''' <summary>
    ''' Empties the export list; Refetch makes the grid show the empty table.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        DTShow.Clear()
        GridEX2.Refetch()
    End Sub

    ''' <summary>
    ''' Exports DTShow into a copy of the chosen template and opens the copy.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        If mcc_GroupReport.Text = "" Then
            MsgBox("กรุณาเลือกรายงาน", MsgBoxStyle.Exclamation)
            mcc_GroupReport.DroppedDown = True
            Exit Sub
        End If

        Dim pathR As String

        pathR = System.IO.Path.Combine(Application.StartupPath, "Templete")
        pathR = System.IO.Path.Combine(pathR, mcc_GroupReport.Text)
        If Not System.IO.File.Exists(pathR) Then
            MsgBox("ไม่พบ File รายงานที่เลือก", MsgBoxStyle.Exclamation)
            mcc_GroupReport.DroppedDown = True
            Exit Sub
        End If

        If DTShow.Rows.Count = 0 Then

            MsgBox("กรุณาเลือกพนักงาน", MsgBoxStyle.Exclamation)

            Exit Sub
        End If

        ' The comparison is case-sensitive, so ".XLSX" counts as not Excel.
        If System.IO.Path.GetExtension(pathR) = ".xls" Then

        ElseIf System.IO.Path.GetExtension(pathR) = ".xlsx" Then

        Else
            If LoginTime.Lang = "E" Then
                MsgBox("Excel only", MsgBoxStyle.Exclamation)
            Else
                MsgBox("ต้องเป็น file excel เท่านั้น", MsgBoxStyle.Exclamation)
            End If

            Exit Sub
        End If

        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        SaveFileDialog1.DefaultExt = System.IO.Path.GetExtension(pathR)
        SaveFileDialog1.FileName = System.IO.Path.GetFileName(pathR)

        If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' The template is copied over the chosen path, so any file already there is deleted first;
        ' if that fails, nothing is written.
        If System.IO.File.Exists(SaveFileDialog1.FileName) Then
            Try
                System.IO.File.Delete(SaveFileDialog1.FileName)
            Catch ex As Exception
                MsgBox("Can not delete." & vbCrLf & ex.Message)
                Exit Sub
            End Try
        End If
        My.Computer.FileSystem.CopyFile(pathR, SaveFileDialog1.FileName)
        pathR = SaveFileDialog1.FileName

        ' The ACE OLE DB provider treats the workbook as a database; HDR=YES makes the first sheet
        ' row the column names.
        Dim sConnString As [String] = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
        Dim connection As New OleDbConnection(String.Format(sConnString, pathR))
        Dim com As OleDbCommand
        Dim TableName As String = ""
        Try

            connection.Open()
            TableName = connection.GetSchema("Tables").Rows(0)("TABLE_NAME")

        Catch ex As Exception
            ' A failure after a successful open, such as a workbook with no tables, is ignored and
            ' the export goes on.
            If connection.State <> ConnectionState.Open Then
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End Try
        ' The drop fails when the template has no ImportData sheet yet, and that error is ignored
        ' so the create always starts from an empty sheet.
        com = New OleDbCommand("drop table [ImportData]", connection)
        Try
            com.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            ' Every column is text; the order here must match the order of values in the DTShow
            ' record, with NO first.
            com = New OleDbCommand("create table ImportData([NO] varchar(250),[Name] varchar(250),PersonCode varchar(250),[Position] varchar(250),[Section] varchar(250),Sdate varchar(250),Edate varchar(250),EVSdate varchar(250),EVEdate varchar(250),[Verbal_warning] varchar(250),[WarningLetter] varchar(250),[Suspend] varchar(250),[Casual_Leave] varchar(250),[Sick_Leave] varchar(250),[Other_Leave] varchar(250), [Absent] varchar(250),ABSDate varchar(250),Late1 varchar(250),Late2 varchar(250) ) ", connection)
            com.ExecuteNonQuery()

            ' OLE DB parameters are positional (?), so they are filled by index below, and the
            ' names given when adding them are not used for matching.
            com.CommandText = "INSERT INTO ImportData([NO] ,[Name] ,PersonCode ,[Position] ,[Section] ,Sdate ,Edate ,EVSdate ,EVEdate ,[Verbal_warning] ,[WarningLetter] ,[Suspend] ,[Casual_Leave] ,[Sick_Leave] ,[Other_Leave] , [Absent] ,ABSDate ,Late1 ,Late2 ) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

            Dim _FieldName As String
            _FieldName = "[NO] ,[Name] ,PersonCode ,[Position] ,[Section] ,Sdate ,Edate ,EVSdate ,EVEdate ,[Verbal_warning] ,[WarningLetter] ,[Suspend] ,[Casual_Leave] ,[Sick_Leave] ,[Other_Leave] , [Absent] ,ABSDate ,Late1 ,Late2 "
            Dim fields() As String = _FieldName.Split(",")
            For Each Str As String In fields
                com.Parameters.Add(Str, OleDbType.VarChar)
            Next
            Dim i As Integer = 0

            For Each dr As DataRow In DTShow.Rows

                i += 1

                ' The row number becomes the NO column: for example, the third row gives "3,"
                ' followed by its 18 values, 19 pieces in all.
                Dim Namedata As String = ((i) & "," & dr.Item("data") & "")
                Dim ckStr() As String = Namedata.Split(",")

                ' A stray comma, such as one inside a name, changes the count; the export stops
                ' here, but rows already inserted stay in the file and the Finally still closes
                ' the connection.
                If fields.Length <> ckStr.Length Then
                    MsgBox("Error : ข้อมูลมีตัว , ", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                For _i As Integer = 0 To fields.Length() - 1
                    com.Parameters(_i).Value = ckStr(_i)
                Next
                com.ExecuteNonQuery()

            Next

        Finally
            ' Closing releases the workbook, so the shell can open it next.
            connection.Close()
        End Try
        System.Diagnostics.Process.Start(pathR)
    End Sub

    ''' <summary>
    ''' Ticking either salary-type box reloads the person list, using the rule in Load_DataOption.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Load_DataOption()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Load_DataOption()

    End Sub
End Class
