' Loads a filtered list of employees, works out per-person figures for a chosen date range, shows
' them in a grid and passes a copy to an export dialog. On load, Load_DataSelect fills the lookup
' tables in ds_Table before any combo is bound to them. Button3 runs Load_DataOption, which builds
' a filter from the checked radio button and the salary-type boxes, loads the Person table and
' calls Cal_Time. Cal_Time adds the computed columns and fills them row by row with extra queries.
' Only after that is the grid bound. Button1 then copies the finished Person table for export.
Option Strict Off
Public Class frmApexExcel
    ''' <summary>
    ''' Single DataSet shared by every method: lookup tables (Rdb_IDEmp, CM1 to CM6, Position,
    ''' TAM_SelectGroup), the Person result and the scratch tables PNT_Education, ckLeave and
    ''' tmpCal. The scratch tables are cleared and refilled for each person.
    ''' </summary>
    Dim ds_Table As DataSet = New DataSet
    ''' <summary>
    ''' Adapter for the lookup queries and the per-person queries in Cal_Time; da_ is used only for
    ''' the main Person query.
    ''' </summary>
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim da_ As Mydata = New Mydata(adoConn, "", "")
    Dim CkAED As String
    Dim LoadTableMaster As ConnLoadTableMaster = New ConnLoadTableMaster
    ''' <summary>
    ''' The employee-code combos are bound lazily on their first click; this flag makes SetEmp bind
    ''' them only once.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    Public case_AddData As Integer
    ''' <summary>
    ''' True only when ADM_CkProgram holds a row for ProCode 'ZVSA' and the current user; while
    ''' False, Cal_Time writes 0 into every Salary cell, and the exported copy carries those zeros.
    ''' </summary>
    Dim CkEditMoney As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Replaces captions only when Lang is "E". The same index numbers are read after two different
    ''' LoadLabel calls, so moving a line across the second call can change which text it receives.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel("G")
            Me.GroupBox2.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)

            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)

            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)

            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)

            Label12.Text = LoginTime.Ck_Label(Me.Name, 4)

            Label13.Text = LoginTime.Ck_Label(Me.Name, 6)

            LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 7)
            gexPerson.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            gexPerson.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 4)

            Button1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 6)
            CheckBox2.Text = "Month"
            CheckBox1.Text = "Day"
        End If
    End Sub

    ''' <summary>
    ''' Order matters: lookup tables are loaded before setOptinClick and before any combo is used,
    ''' then both dates are set to today, so the range starts as a single day.
    ''' </summary>
    Private Sub frmSetGroupDiligent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadLang()

        Call Load_DataSelect()

        Call setOptinClick()
        ckcomboEmp = False
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        ccb_S1.Value = Now
        ccb_S2.Value = Now

        CkEditMoney = False
        Dim ds_tmp As DataSet = New DataSet
        Dim da_tmp As Mydata = New Mydata(adoConn, "", "")
        CkEditMoney = False
        ' The user ID is concatenated straight into the query, and the salary permission is fixed
        ' once here for the life of the form.
        sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE  ProCode='ZVSA'  and  UserID = " & LoginTime.L_IDUser
        da_tmp.GetDataset(ds_tmp, sqlStr, "ADM_CkProgram", False)
        If ds_tmp.Tables("ADM_CkProgram").Rows.Count > 0 Then
            CkEditMoney = True
        End If

    End Sub
    ''' <summary>
    ''' Handlers are attached at run time and called once from Load; each extra call would attach
    ''' another copy and fire each handler again.
    ''' </summary>
    Public Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf Me.rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf Me.rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf Me.rdb_Click

        AddHandler mccE_Cm1.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf Me.mcc_CloseUp

    End Sub

    ''' <summary>
    ''' Closing any range combo checks the matching radio button, so the filter Load_DataOption uses
    ''' follows the last combo the user touched.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        mcc = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub


    ''' <summary>
    ''' Left empty; the radio buttons matter only through their Checked state, which Load_DataOption
    ''' reads.
    ''' </summary>
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' SQL holds an extra WHERE fragment; with rdb_All, or no radio checked, it stays empty and
    ''' every person allowed by LoginTime.L_Wh is returned.
    ''' </summary>
    Sub Load_DataOption()
        Dim SQL As String
        If rdb_All.Checked = True Then
            SQL = ""
        End If

        If rdb_Cm1.Checked = True Then
            ' With no group chosen it leaves before touching the grid, so the previous result
            ' stays on screen.
            If mcc_SelectGroup.Text = "" Then
                Exit Sub
            End If
            ' Groups 1 to 6 filter on the matching CmbnID column, e.g. group 3 with range 10 to 20
            ' gives " and (PNT_Person.Cmb3ID between 10 and 20) "; an empty combo turns into 0
            ' through Val.
            If mcc_SelectGroup.Value > 0 And mcc_SelectGroup.Value < 7 Then
                SQL = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If

            ' Group 7 is the position row added in Load_DataSelect and filters on PositionID
            ' instead.
            If mcc_SelectGroup.Value = 7 Then
                SQL = " and (PNT_Person.PositionID  between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If

        If rdb_IDEmp.Checked = True Then
            ' Codes are compared as text, with single quotes doubled so a code containing ' keeps
            ' the literal intact.
            SQL = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        Try
            ' Removes rows from the previous run before the table is filled again; on the first
            ' run the table does not exist yet and the error is ignored.
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        Dim sType As String = ""
        ' A salary-type filter is added only when exactly one box is checked; both checked or
        ' neither means day and monthly staff are both listed.
        If CheckBox1.Checked <> CheckBox2.Checked Then
            If CheckBox1.Checked = True Then
                sType = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If CheckBox2.Checked = True Then
                sType = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If

        ' The INNER JOIN to PNT_PersonDetail drops anyone without a detail row; rows are ordered
        ' by PersonCode, which is also the grid order.
        sqlStr = LoginTime.sqlPersonName & ",PNT_Person.StartDate,PNT_Person.Salary,PNT_Person.TypeProcessSalary,PNT_Person.BirthDate ,PNM_EmpType.EmpTypeNameT   ,PNT_PersonDetail.ScoreOfEachPart " & _
        LoginTime.sqlForm & _
        "  INNER JOIN PNM_EmpType ON  PNT_Person.EmpTypeID =  PNM_EmpType.EmpTypeID  " & _
        "INNER JOIN  PNT_PersonDetail ON  PNT_Person.PersonID = PNT_PersonDetail.PersonID " & _
        LoginTime.L_Wh & " " & SQL & sType & "    Order by PNT_Person.PersonCode"

        da_.GetDataset(ds_Table, sqlStr, "Person", False)
        ' Must run before SetDataBinding so the computed columns already exist when the grid
        ' binds.
        Call Cal_Time()

        gexPerson.SetDataBinding(ds_Table, "Person")
    End Sub

    ''' <summary>
    ''' Each Try around Columns.Add swallows the duplicate-name error on later runs, so the columns
    ''' are created once and reused. Every value is then recomputed per row.
    ''' </summary>
    Sub Cal_Time()
        Dim dr_Line As DataRow
        Dim i As Integer
        Dim Late_D As String = ""

        ' ck(0) is the total row count and ck(1) the rows done so far; together they drive the
        ' progress bar.
        Dim ck(2) As Long
        ck(0) = 0
        ck(1) = 0
        ck(2) = 0
        Dim dr_tmp As DataRow
        Dim HP As Integer
        Try
            ds_Table.Tables("Person").Columns.Add(New System.Data.DataColumn("Age", GetType(Decimal)))
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("Person").Columns.Add(New System.Data.DataColumn("WorkAge", GetType(Decimal)))
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("Person").Columns.Add(New System.Data.DataColumn("DegreeT", GetType(String)))
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("Person").Columns.Add(New System.Data.DataColumn("MajorT", GetType(String)))
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("Person").Columns.Add(New System.Data.DataColumn("Clate", GetType(Double)))
        Catch ex As Exception
        End Try

        Try
            ds_Table.Tables("Person").Columns.Add(New System.Data.DataColumn("ScoreOfEachPart1", GetType(Double)))
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("Person").Columns.Add(New System.Data.DataColumn("Late", GetType(Decimal)))
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("Person").Columns.Add(New System.Data.DataColumn("Late16", GetType(Decimal)))
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("Person").Columns.Add(New System.Data.DataColumn("AB", GetType(Decimal)))
        Catch ex As Exception
        End Try
        ' L1 to L7 hold leave totals and P1 to P3 hold behaviour-note counts; they are filled
        ' further down.
        For i = 1 To 7
            Try
                ds_Table.Tables("Person").Columns.Add(New System.Data.DataColumn("L" & i, GetType(Decimal)))
            Catch ex As Exception
            End Try
        Next
        For i = 1 To 3
            Try
                ds_Table.Tables("Person").Columns.Add(New System.Data.DataColumn("P" & i, GetType(Double)))
            Catch ex As Exception
            End Try
        Next
        XtraProgressBar1.BarValue = 0
        ck(0) = ds_Table.Tables("Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        For Each dr_Line In ds_Table.Tables("Person").Rows
            ' The divisor HP depends on the person's salary type: LoginTime.HP_M for "M",
            ' LoginTime.HP_D for anything else, including "D".
            If dr_Line("TypeProcessSalary") = "M" Then
                HP = LoginTime.HP_M
            Else
                HP = LoginTime.HP_D
            End If
            If CkEditMoney = False Then
                dr_Line("Salary") = 0
            End If

            ' Val reads the leading number of the stored text, e.g. "12.5x" gives 12.5; if the
            ' assignment fails, the source column is set to 0 instead.
            Try
                dr_Line("ScoreOfEachPart1") = Val(dr_Line("ScoreOfEachPart") & "")
            Catch ex As Exception
                dr_Line("ScoreOfEachPart") = 0
            End Try
            Try
                ' Age is the day count up to the range end date divided by 365, e.g. 10950 days
                ' gives 30.0000. A missing birth date makes CDate throw, and Age becomes 0.
                dr_Line("Age") = DateDiff(DateInterval.Day, CDate(dr_Line("BirthDate")), ccb_S2.Value.Date)
                dr_Line("Age") = Format(Val(dr_Line("Age") / 365), "#.0000")
            Catch ex As Exception
                dr_Line("Age") = 0
            End Try


            Try
                ' Same calculation from StartDate gives years of service at the range end date; a
                ' missing start date yields 0.
                dr_Line("WorkAge") = DateDiff(DateInterval.Day, CDate(dr_Line("StartDate")), ccb_S2.Value.Date)
                dr_Line("WorkAge") = Format(dr_Line("WorkAge") / 365, "#.0000")
            Catch ex As Exception
                dr_Line("WorkAge") = 0
            End Try
            Try
                ds_Table.Tables("PNT_Education").Clear()
            Catch ex As Exception
            End Try
            ' TOP 1 ordered ascending by EducateLevel takes the record with the lowest level
            ' value. With no education row, DegreeT and MajorT stay empty (DBNull).
            sqlStr = "SELECT  top 1   PNM_Degree.DegreeT, PNM_Major.MajorT, PNT_Education.EducateLevel  FROM   PNT_Person INNER JOIN  PNT_Education ON PNT_Person.PersonID = PNT_Education.PersonID INNER JOIN  PNM_Degree ON PNT_Education.DegreeID = PNM_Degree.DegreeID INNER JOIN  PNM_Major ON PNT_Education.MajorID = PNM_Major.MajorID  Where PNT_Person.PersonID =" & dr_Line("PersonID") & " ORDER BY PNT_Education.EducateLevel "
            da_Table.GetDataset(ds_Table, sqlStr, "PNT_Education", False)
            If ds_Table.Tables("PNT_Education").Rows.Count > 0 Then
                dr_Line("DegreeT") = ds_Table.Tables("PNT_Education").Rows(0)("DegreeT") & ""
                dr_Line("MajorT") = ds_Table.Tables("PNT_Education").Rows(0)("MajorT") & ""

            End If

            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' Counts late days of 1 to 15 minutes: CLate gets the number of such days and Late
            ' gets their minutes divided by 60, e.g. lates of 10, 5 and 15 minutes give CLate 3
            ' and Late 0.5000.
            Late_D = " and (C_Late=1  and Late_TimeIn >= 1 and Late_TimeIn <= 15 )  and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "') "
            sqlStr = "SELECT sum(Late_TimeIn) as L1 ,sum(C_Late) as C1 From TAM_TimeDay Where Personid=" & dr_Line("PersonID") & Late_D
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            ' SUM without GROUP BY always returns one row, and with no matching days its values
            ' are NULL; "" & NULL becomes "" and Val of that is 0, so such a person gets 0 rather
            ' than an error.
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                dr_Line("CLate") = Val("" & ds_Table.Tables("ckLeave").Rows(0)("C1"))
                dr_Line("Late") = Format(Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "") / 60, "#.0000")
            End If


            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' Lates of 16 minutes or more are summed and divided by HP, and only that quotient is
            ' stored; their count is not kept.
            Late_D = " and (C_Late=1  and Late_TimeIn >= 16 )  and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "') "
            sqlStr = "SELECT sum(Late_TimeIn) as L1 ,sum(C_Late) as C1 From TAM_TimeDay Where Personid=" & dr_Line("PersonID") & Late_D
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                dr_Line("Late16") = Format(Val("" & ds_Table.Tables("ckLeave").Rows(0)("L1")) / HP, "#.0000")
            End If

            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' Sums C_DayAbs_D over days where it is positive and divides by HP into AB.
            Late_D = " and ( C_DayAbs_D >0 )  and (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "') "
            sqlStr = "SELECT sum(C_DayAbs_D) as C1 From TAM_TimeDay Where Personid=" & dr_Line("PersonID") & Late_D
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                dr_Line("AB") = Format(Val("" & ds_Table.Tables("ckLeave").Rows(0)("C1")) / HP, "#.0000")
            End If

            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try


            ' Each Lx column sums one LeaveIn + LeaveDn pair over the range and divides by HP,
            ' e.g. 960 with HP 480 gives 2.0000. The pairing is not in numeric order (L1 from 11,
            ' L2 from 3, L3 from 2, L4 from 1, L5 from 4, L6 from 6, L7 from 5), so keep it when
            ' changing columns.
            Late_D = " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "') "
            sqlStr = "SELECT sum(LeaveI11 + LeaveD11) as L1  From TAM_TimeDay Where Personid=" & dr_Line("PersonID") & Late_D
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                dr_Line("L1") = Format(Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "") / HP, "#.0000")
            End If
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try


            Late_D = " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "') "
            sqlStr = "SELECT sum(LeaveI3 + LeaveD3) as L1  From TAM_TimeDay Where Personid=" & dr_Line("PersonID") & Late_D
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                dr_Line("L2") = Format(Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "") / HP, "#.0000")
            End If


            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            Late_D = " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "') "
            sqlStr = "SELECT sum(LeaveI2 + LeaveD2) as L1  From TAM_TimeDay Where Personid=" & dr_Line("PersonID") & Late_D
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                dr_Line("L3") = Format(Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "") / HP, "#.0000")
            End If


            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            Late_D = " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "') "
            sqlStr = "SELECT sum(LeaveI1 + LeaveD1) as L1  From TAM_TimeDay Where Personid=" & dr_Line("PersonID") & Late_D
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                dr_Line("L4") = Format(Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "") / HP, "#.0000")
            End If

            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            Late_D = " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "') "
            sqlStr = "SELECT sum(LeaveI4 + LeaveD4) as L1  From TAM_TimeDay Where Personid=" & dr_Line("PersonID") & Late_D
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                dr_Line("L5") = Format(Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "") / HP, "#.0000")
            End If

            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            Late_D = " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "') "
            sqlStr = "SELECT sum(LeaveI6 + LeaveD6) as L1  From TAM_TimeDay Where Personid=" & dr_Line("PersonID") & Late_D
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                dr_Line("L6") = Format(Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "") / HP, "#.0000")
            End If
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            Late_D = " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "') "
            sqlStr = "SELECT sum(LeaveI5 + LeaveD5) as L1  From TAM_TimeDay Where Personid=" & dr_Line("PersonID") & Late_D
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                dr_Line("L7") = Format(Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "") / HP, "#.0000")
            End If

            Try
                ds_Table.Tables("tmpCal").Clear()
            Catch ex As Exception
            End Try
            ' Counts behaviour notes in the range for note IDs 2, 3 and 4 and stores them in P1,
            ' P2 and P3; an ID with no notes leaves its column empty, not 0.
            sqlStr = "SELECT  COUNT(BehaveNoteID) AS tcount, BehaveNoteID  from pnt_Behave where  personid = " & dr_Line("personid") & " and   BehaveDate between '" & M_Num.ConvertDate(ccb_S1.Value.Date) & "' and   '" & M_Num.ConvertDate(ccb_S2.Value.Date) & "' and (BehaveNoteID BETWEEN 2 AND 4) GROUP BY BehaveNoteID "
            da_Table.GetDataset(ds_Table, sqlStr, "tmpCal", False)
            For Each dr_tmp In ds_Table.Tables("tmpCal").Rows
                If dr_tmp("BehaveNoteID") = 2 Then
                    dr_Line("P1") = Val(dr_tmp("tcount") & "")
                End If
                If dr_tmp("BehaveNoteID") = 3 Then
                    dr_Line("P2") = Val(dr_tmp("tcount") & "")
                End If
                If dr_tmp("BehaveNoteID") = 4 Then
                    dr_Line("P3") = Val(dr_tmp("tcount") & "")
                End If
            Next

            ' Percentage is done rows over total, truncated, e.g. 3 of 8 gives 37. DoEvents lets
            ' the bar repaint but also lets other events run inside the loop; Button3 stays
            ' disabled meanwhile, so it cannot start a second run.
            ck(1) = ck(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(ck(1) / ck(0) * 100)
                XtraProgressBar1.TextBegin = dr_Line("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            Else
                XtraProgressBar1.TextBegin = dr_Line("NName") & "... "
            End If
            System.Windows.Forms.Application.DoEvents()
        Next

        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' Binds both employee-code combos to the Rdb_IDEmp table that Load_DataSelect filled; that
    ''' table must already be loaded.
    ''' </summary>
    Public Sub SetEmp()

        If ckcomboEmp = False Then
            System.Windows.Forms.Application.DoEvents()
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
    ''' Fills every lookup table. Rdb_IDEmp feeds the employee combos, CM1 to CM6 and Position feed
    ''' the range combos, and TAM_SelectGroup lists the groups. Each Clear sits in a Try because the
    ''' table does not exist on the first call.
    ''' </summary>
    Sub Load_DataSelect()
        Dim dr As DataRow

        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & _
        LoginTime.sqlForm & _
        LoginTime.L_Wh & _
        "  Order by PNT_Person.PersonCode"


        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        'Cm
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try


        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        ' Only CM1 is bound here as the starting list; mcc_SelectGroup_CloseUp rebinds the range
        ' combos to whichever table matches the chosen group.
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

        Try
            ds_Table.Tables("Position").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = LoginTime.sqlPosition & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "Position", False)

        ' TAM_SelectGroup comes from ConnLoadTableMaster; its IDs 1 to 6 are used as the suffix of
        ' the CMn table names.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")


        ' Adds a position entry with ID 7 after the master rows; Load_DataOption and
        ' mcc_SelectGroup_CloseUp both treat 7 as the position group.
        dr = ds_Table.Tables("TAM_SelectGroup").NewRow
        dr("ID") = 7
        dr("P_Name") = "ตำแหน่ง"
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(dr)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Choosing a group checks rdb_Cm1 and rebinds both range combos to that group's table. Their
    ''' text is cleared first, so a range from the old group is not carried over.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp

        rdb_Cm1.Checked = True

        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 And mcc_SelectGroup.Value < 7 Then

            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()

            ' The group value is used directly in the table name, e.g. 4 binds "CM4"; this only
            ' works for values whose table Load_DataSelect created.
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)

        End If


        If mcc_SelectGroup.Value = 7 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()

            mccS_Cm1.SetDataBinding(ds_Table, "Position")
            mccE_Cm1.SetDataBinding(ds_Table, "Position")

        End If
    End Sub

    ''' <summary>
    ''' Does nothing until a load has created the Person table. The dialog receives a copy of the
    ''' table, so edits there do not change this form's data, and it also gets the grid itself.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ds_Table.Tables("Person") Is Nothing Then Exit Sub
        Dim FE As New frmExportProcess
        FE.ds_.Tables.Add(ds_Table.Tables("Person").Copy())
        FE.gdxExport = gexPerson
        M_Num.ckTE()
        FE.Old_DaTA_ = "Export Excel"
        FE.New_DaTA_ = Me.Name
        FE.ShowDialog()
        FE.Dispose()
        M_Num.ckTh()
    End Sub

    ''' <summary>
    ''' The Finally re-enables the button even when loading throws, so a failed load does not leave
    ''' it disabled.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Button3.Enabled = False
        Try
            Load_DataOption()
        Finally
            Button3.Enabled = True
        End Try
    End Sub
End Class
