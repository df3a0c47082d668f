' Totals each selected employee's leave usage over a chosen date range, stores one row per
' employee for a year, month and period, and shows the stored rows in a grid. Processing runs from
' the show button in three steps. Load_person fills the person list. Load_ConfigLeave sums each
' person's daily leave columns, divides them by the per-day divisor HP and replaces that person's
' stored row. Load_Afterprocess reads the stored rows back for display. The filter string Wh, the
' period fields and the shared DataSet ds_Table carry state between these steps, while changing
' the month, period, options or list selections only re-runs the display step.
Imports System.Data.SqlClient
Imports ShareFunction
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Public Class frmCkLeaveAll_NewMic

    ''' <summary>
    ''' Holds every in-memory table the form uses: the month, leave-name, person-code, CM1 to CM6
    ''' and select-group lists, the per-run person list Load_ConfigLeave and the result table Leave.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim ds_L As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Set once SetEmp has bound the person-code combos, so later clicks skip the rebinding.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim CKSumOT_LeaveOT As Boolean
    ''' <summary>
    ''' Scratch DataSet for the one-row leave sums that Load_ConfigLeave queries for each person.
    ''' </summary>
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    Public dr1 As DataRow
    Dim drI(21) As Integer
    Dim drD(21) As Integer
    ''' <summary>
    ''' Divisor that turns summed leave into the stored figure. Load_ConfigLeave overwrites it for
    ''' every person before use, so the initial 480 only holds until the first row.
    ''' </summary>
    Public HP As Integer = 480
    Public DateE As Date
    ''' <summary>
    ''' Filter fragment appended to the person queries. As a field it outlives each call, so a path
    ''' in Load_person or Load_Afterprocess that assigns nothing keeps the previous filter.
    ''' </summary>
    Dim Wh As String
    Dim dr As DataRow
    Dim ds_ As New DataSet
    Dim da_ As New Mydata(adoConn, "", "")
    Dim Year_SumHistory As String = ""
    Dim SumLeave1, SumleaveOther As Date
    Dim SumLeave1_Tmp, SumleaveOther_Tpm As Date
    Dim DateLeave1_M, DateLeaveOther_M As Date
    Dim DV As DataView
    ''' <summary>
    ''' Year, two-digit month and two-digit period that key the stored rows. Button1_Click sets them
    ''' from the controls, and Load_Afterprocess sets them again.
    ''' </summary>
    Public tmpYear, tmpPeriod, tmpMoth As String

    ''' <summary>
    ''' Sets captions only when Lang is "E"; otherwise the designer captions stay. Most labels come
    ''' from LoginTime.Ck_Label, looked up by form name and index.
    ''' </summary>
    Public Sub Lang_()
        If Lang = "E" Then
            LoginTime.LoadLabel("G")
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 6)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label4.Text = "End date range"
            CheckBox2.Text = "Monthly"
            CheckBox1.Text = "Daily"
            GroupBox3.Text = LoginTime.Ck_Label(Me.Name, 1)
            Button1.Text = "Show data"
            gexPerson.Tables(0).Columns("PersonCode").Caption = "Person Code"
            gexPerson.Tables(0).Columns("Name").Caption = "Name Surname"
            gexPerson.Tables(0).Columns("StartDate").Caption = "Start Date"
            gexPerson.Tables(0).Columns("WorkLife").Caption = "Yr.Service"
            gexPerson.Tables(0).Columns("LeaveLevel").Caption = "Leave Lavel"
            gexPerson.Tables(0).Columns("HP").Caption = "Hour/day"
            Dim K As Integer = 1
            ' Covers the Status, Used and Remain columns for leave types 1 to 20.
            Do While K <= 20
                gexPerson.Tables(0).Columns("L" & K & "_Permissions").Caption = "Status"
                gexPerson.Tables(0).Columns("L" & K & "_Use").Caption = "Used"
                gexPerson.Tables(0).Columns("L" & K & "_Remain").Caption = "Remain"
                K += 1
            Loop
            gexEmptype.Tables(0).Columns("Column2").Caption = "Emp.Type"
        End If
    End Sub

    Private Sub frmOTTranfer_New_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
        Lang_()
        ' Both ends of the date range and the year start at today.
        TDate1.Value = Now
        TDate2.Value = Now
        ccmYear.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        ' The lists are loaded before setOptinClick attaches the reload handlers.
        Load_DataSelect()
        setOptinClick()
        Try
            ' On first load the table does not exist, so the collection returns Nothing and the
            ' Clear raises an error that the empty Catch swallows; later loads just empty the
            ' table.
            ds_Table.Tables("Load_TAM_Leave").Clear()
            FileSystem.Reset()
        Catch

        End Try

        sqlStr = "select * from TAM_Leave"
        da_Table.GetDataset(ds_Table, sqlStr, "Load_TAM_Leave", False)
        Dim i As Integer = 1
        ' Captions each Used column from the TAM_Leave row at the same position, using Leave_NameE
        ' when Lang is "E" and Leave_NameT otherwise. The caption is blanked first, so a missing
        ' row leaves it empty after the swallowed error. For example, with 15 leave rows, columns
        ' L16 to L21 get no caption.
        Do While i <= 21
            Try
                gexPerson.Tables(0).Columns("L" & i & "_Use").Caption = ""
                If Lang = "E" Then
                    gexPerson.Tables(0).Columns("L" & i & "_Use").Caption = ds_Table.Tables("Load_TAM_Leave").Rows(i - 1)("Leave_NameE") & ""
                Else
                    gexPerson.Tables(0).Columns("L" & i & "_Use").Caption = ds_Table.Tables("Load_TAM_Leave").Rows(i - 1)("Leave_NameT") & ""
                End If
            Catch ex As Exception
            End Try

            i += 1
        Loop
        ' The grouping columns keep their NameT names in both languages because the English
        ' queries alias the NameE columns to them.
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        gexPerson.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4
        gexPerson.Tables(0).Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5
        gexPerson.Tables(0).Columns("Cmb6NameT").Caption = LoginTime.L_Cmb6
        ' The PNM_EmpType table in ds_ that the grid binds to is the one empType reads its CK
        ' flags from.
        LoadTableMaster.PNM_EmpType(ds_, da_Table)
        gexEmptype.SetDataBinding(ds_, "PNM_EmpType")

    End Sub

    ''' <summary>
    ''' Builds an OR list of the checked employee types, wrapped as an extra AND clause. With types
    ''' 2 and 5 checked it returns " and (  PNT_Person.EmpTypeID= 2 or PNT_Person.EmpTypeID= 5) ".
    ''' With none checked it returns an empty string, so no type filter applies.
    ''' </summary>
    Function empType() As String
        Dim Wh As String = ""
        Dim dtrow As DataRow
        For Each dtrow In ds_.Tables("PNM_EmpType").Rows
            If dtrow("CK") = True Then
                If Wh = "" Then
                    Wh = " PNT_Person.EmpTypeID= " & dtrow("EmpTypeID")
                Else
                    Wh = Wh & " or PNT_Person.EmpTypeID= " & dtrow("EmpTypeID")
                End If


            End If
        Next
        If Wh <> "" Then Wh = " and ( " & Wh & ") "
        Return Wh
    End Function
    ''' <summary>
    ''' Fills Load_ConfigLeave with the people to process. Each person is joined to TAP_DataTime,
    ''' filtered by LoginTime.L_Wh, the option filter Wh, the salary type and the employee type, and
    ''' ordered by person code.
    ''' </summary>
    Sub Load_person()
        Try
            ds_Table.Tables("Load_ConfigLeave").Clear()
        Catch
        End Try

        If rdb_All.Checked = True Then
            Wh = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' With no group chosen the sub returns before the query, so the table cleared above is
            ' not refilled.
            If mcc_SelectGroup.Text = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                ' Equal start and end text gives an exact match; otherwise a BETWEEN range is
                ' used. Table and column names are built from the group number, so group 3 gives
                ' PNM_Cmb3.Cmb3Code.
                If mccE_Cm1.Text = mccS_Cm1.Text Then
                    Wh = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "'   ) "
                Else
                    Wh = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "' and '" & mccE_Cm1.DropDownList.GetValue("cmCode") & "') "
                End If
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Quotes in the typed codes are doubled, so A'1 becomes 'A''1' inside the literal.
            Wh = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Try
            ds_Table.Tables("Load_ConfigLeave").Clear()
        Catch
        End Try
        Dim Typesalary As String = ""
        ' A salary-type filter applies only when exactly one box is checked: CheckBox1 gives 'D'
        ' and CheckBox2 gives 'M'. With both or neither checked the filter stays empty and every
        ' type passes.
        If Not CheckBox1.Checked = CheckBox2.Checked Then
            If CheckBox1.Checked = True Then Typesalary = "  and PNT_Person.TypeProcessSalary='D'  "
            If CheckBox2.Checked = True Then Typesalary = "  and PNT_Person.TypeProcessSalary='M'  "

        End If
        If Lang = "E" Then
            ' WorkLife is computed by the database function dbo.date1 from the start date to the
            ' range end, TDate2. The English branch aliases the NameE group columns to the NameT
            ' names, so later code reads the same columns.
            sqlStr = "SELECT  PNT_Person.TypeProcessSalary, PNT_Person.StartDate,PNT_Person.PassDate , " &
            "dbo.date1(PNT_Person.StartDate, '" & ConvertDate(TDate2.Value) & "') AS WorkLife , " &
            "TAP_DataTime.* , PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameE + '   ' + PNT_Person.LnameE AS  Name" &
            ",PNM_Cmb1.Cmb1NameE as Cmb1NameT  ,PNM_Cmb2.Cmb2NameE as Cmb2NameT ,PNM_Cmb3.Cmb3NameE as Cmb3NameT ,PNM_Cmb4.Cmb4NameE as Cmb4NameT ,PNM_Cmb5.Cmb5NameE as Cmb5NameT ,PNM_Cmb6.Cmb6NameE as Cmb6NameT  " &
            LoginTime.sqlForm & " INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  " & LoginTime.L_Wh & Wh & Typesalary & empType() & " Order by PNT_Person.PersonCode"

        Else
            sqlStr = "SELECT  PNT_Person.TypeProcessSalary, PNT_Person.StartDate,PNT_Person.PassDate , " &
          "dbo.date1(PNT_Person.StartDate, '" & ConvertDate(TDate2.Value) & "') AS WorkLife , " &
          "TAP_DataTime.* , PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name" &
          ",PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT  " &
          LoginTime.sqlForm & " INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  " & LoginTime.L_Wh & Wh & Typesalary & empType() & " Order by PNT_Person.PersonCode"

        End If

        da_Table.GetDataset(ds_Table, sqlStr, "Load_ConfigLeave", False)
    End Sub
    ''' <summary>
    ''' Reloads the stored totals for the period currently selected in the controls and binds the
    ''' grid to them. It never recomputes, which is why it can run on every selection change.
    ''' </summary>
    Sub Load_Afterprocess()
        tmpYear = ccmYear.Value.Year
        ' Month and period are zero-padded to two digits: month 3 gives "03", period text "2"
        ' gives "02", and empty period text gives "00" through Val.
        tmpMoth = Format(mccMonth.Value, "00")
        tmpPeriod = Format(Val(ccmPeriod.Text & ""), "00")
        Try
            ds_Table.Tables("Leave").Clear()
        Catch
        End Try
        If rdb_All.Checked = True Then
            Wh = ""
        End If
        ' Uses the same option filter as Load_person, so the display covers the same people a run
        ' would process.
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                If mccE_Cm1.Text = mccS_Cm1.Text Then
                    Wh = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "'   ) "
                Else
                    Wh = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "' and '" & mccE_Cm1.DropDownList.GetValue("cmCode") & "') "
                End If
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            Wh = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Dim Typesalary As String = ""
        If Not CheckBox1.Checked = CheckBox2.Checked Then
            If CheckBox1.Checked = True Then Typesalary = "  and PNT_Person.TypeProcessSalary='D'  "
            If CheckBox2.Checked = True Then Typesalary = "  and PNT_Person.TypeProcessSalary='M'  "

        End If
        ' Restricts the stored rows to the year, month and period key that Load_ConfigLeave
        ' writes.
        Dim DateTmp As String = "  and TAP_MicroTotalLeave.TSYear='" & tmpYear & "' and TAP_MicroTotalLeave.TSMonth='" & tmpMoth & "' and TAP_MicroTotalLeave.TSPeriod='" & tmpPeriod & "' "
        If Lang = "E" Then
            sqlStr = "SELECT TAP_MicroTotalLeave.* ,  PNT_Person.TypeProcessSalary, PNT_Person.StartDate,PNT_Person.PassDate ,    " &
            "PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameE + '   ' + PNT_Person.LnameE AS  Name" &
            ",PNM_Cmb1.Cmb1NameE as Cmb1NameT  ,PNM_Cmb2.Cmb2NameE as Cmb2NameT ,PNM_Cmb3.Cmb3NameE as Cmb3NameT ,PNM_Cmb4.Cmb4NameE as Cmb4NameT ,PNM_Cmb5.Cmb5NameE as Cmb5NameT ,PNM_Cmb6.Cmb6NameE as Cmb6NameT  " &
            LoginTime.sqlForm & "  INNER Join TAP_MicroTotalLeave ON PNT_Person.PersonID = TAP_MicroTotalLeave.PersonID  " & LoginTime.L_Wh & Wh & Typesalary & empType() & DateTmp & " Order by PNT_Person.PersonCode"
        Else
            sqlStr = "SELECT  TAP_MicroTotalLeave.* , PNT_Person.TypeProcessSalary, PNT_Person.StartDate,PNT_Person.PassDate ,    " &
          "PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name" &
          ",PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT  " &
          LoginTime.sqlForm & "  INNER Join TAP_MicroTotalLeave ON PNT_Person.PersonID = TAP_MicroTotalLeave.PersonID  " & LoginTime.L_Wh & Wh & Typesalary & empType() & DateTmp & " Order by PNT_Person.PersonCode"

        End If

        ' Reuses the Leave table name, so after processing the grid shows the rows as read from
        ' the database.
        da_Table.GetDataset(ds_Table, sqlStr, "Leave", False)
        gexPerson.SetDataBinding(ds_Table, "Leave")
    End Sub
    ''' <summary>
    ''' Processes every row of Load_ConfigLeave, so Load_person must run first and tmpYear, tmpMoth
    ''' and tmpPeriod must already be set. For each person it sums TAM_TimeDay leave over the date
    ''' range, divides by HP, and replaces the stored row for the period.
    ''' </summary>
    Sub Load_ConfigLeave()
        ckTE()
        Dim i As Integer
        ' Tbar(0) holds the person count and Tbar(1) the number processed so far, for the progress
        ' bar.
        Dim Tbar(2) As Long
        Tbar(0) = 0
        Tbar(1) = 0
        Tbar(2) = 0
        XtraProgressBar1.BarValue = 0
        Tbar(0) = ds_Table.Tables("Load_ConfigLeave").Rows.Count
        xgp1.Visible = True : xgp2.Visible = True
        Try
            ' GetDT adds a "Leave" table to ds_Table. When that name is already taken the add
            ' throws, which is why the call is wrapped in Try.
            GetDT()
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("Leave").Clear()
        Catch
        End Try
        cExecute = New connExecute("")
        Me.Enabled = False
        Try
            For Each dtRow As DataRow In ds_Table.Tables("Load_ConfigLeave").Rows
                dr = ds_Table.Tables("Leave").NewRow
                ' HP defaults by salary type: HP_D for 'D' and HP_M for any other value.
                If dtRow("TypeProcessSalary") = "D" Then
                    HP = LoginTime.HP_D
                Else
                    HP = LoginTime.HP_M
                End If
                Try
                    ' A per-person "h:m" value overrides the default, in minutes: "7:30" gives
                    ' 7*60+30 = 450. A value without a colon fails on s(1) before the assignment,
                    ' so the default stays.
                    If dtRow("HperUser") & "" <> "" Then
                        Dim s() As String = Split(dtRow("HperUser"), ":")
                        HP = (CDbl(Val(s(0))) * 60) + CDbl(Val(s(1)))
                    End If
                Catch ex As Exception
                End Try
                dr("Name") = dtRow("Name")
                dr("Personcode") = dtRow("Personcode")
                dr("PersonID") = dtRow("PersonID")
                dr("Cmb1NameT") = dtRow("Cmb1NameT")
                dr("Cmb2NameT") = dtRow("Cmb2NameT")
                dr("Cmb3NameT") = dtRow("Cmb3NameT")
                dr("Cmb4NameT") = dtRow("Cmb4NameT")
                dr("Cmb5NameT") = dtRow("Cmb5NameT")
                dr("Cmb6NameT") = dtRow("Cmb6NameT")

                dr("StartDate") = dtRow("StartDate")
                dr("WorkLife") = dtRow("WorkLife")

                Try
                    ds_DataLoad.Tables("Leave_Process").Clear()
                Catch
                End Try
                ' Adds up all 21 LeaveI and LeaveD columns for this person from TDate1 to TDate2
                ' inclusive. An aggregate without GROUP BY returns one row even when no days
                ' match; the sums are then NULL, and Val turns them into 0.
                sqlStr = "SELECT sum(LeaveI1) as L1,sum(LeaveD1) as D1,sum(LeaveI2) as L2,sum(LeaveD2) as D2,sum(LeaveI3) as L3,sum(LeaveD3) as D3" &
                " ,sum(LeaveI4) as L4,sum(LeaveD4) as D4,sum(LeaveI5) as L5,sum(LeaveD5) as D5,sum(LeaveI6) as L6,sum(LeaveD6) as D6,sum(LeaveI7) as L7,sum(LeaveD7) as D7,sum(LeaveI8) as L8,sum(LeaveD8) as D8,sum(LeaveI9) as L9,sum(LeaveD9) as D9,sum(LeaveI10) as L10,sum(LeaveD10) as D10" &
                ",sum(LeaveI11) as L11,sum(LeaveD11) as D11,sum(LeaveI12) as L12,sum(LeaveD12) as D12,sum(LeaveI13) as L13,sum(LeaveD13) as D13,sum(LeaveI14) as L14,sum(LeaveD14) as D14,sum(LeaveI15) as L15,sum(LeaveD15) as D15,sum(LeaveI16) as L16,sum(LeaveD16) as D16,sum(LeaveI17) as L17,sum(LeaveD17) as D17,sum(LeaveI18) as L18,sum(LeaveD18) as D18,sum(LeaveI19) as L19,sum(LeaveD19) as D19,sum(LeaveI20) as L20,sum(LeaveD20) as D20 ,sum(LeaveI21) as L21,sum(LeaveD21) as D21 " &
                ",sum(Beforce_TimeOut) as BF  " &
                " FROM TAM_TimeDay Where WorkDay>='" & ConvertDate(TDate1.Value.Date) & "' and WorkDay<='" & ConvertDate(TDate2.Value.Date) & "' and  PersonID =" & dtRow("PersonID")
                da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Leave_Process", False)
                If ds_DataLoad.Tables("Leave_Process").Rows.Count > 0 Then
                    i = 1
                    Do While i <= 21
                        ' Each type's figure is LeaveI plus LeaveD, divided by HP and formatted
                        ' with CkDigi. For example, L3 = 600 and D3 = 120 with HP = 480 gives 720
                        ' / 480 = 1.5.
                        dr("Leave" & i & "I") = CDbl(Val(ds_DataLoad.Tables("Leave_Process").Rows(0)("L" & i) & "") + Val(ds_DataLoad.Tables("Leave_Process").Rows(0)("D" & i) & ""))
                        dr("Leave" & i & "I") = Format(dr("Leave" & i & "I") / HP, CkDigi)
                        i += 1
                    Loop
                End If
                ' Deleting the person's row for the same year, month and period first means a
                ' rerun replaces it instead of adding a duplicate. The delete commits in its own
                ' transaction, so if the insert then fails the person has no row for that period.
                cExecute.BeginTransaction()
                cmdsqlStr = "Delete From TAP_MicroTotalLeave Where TAP_MicroTotalLeave.PersonID=" & dtRow("PersonID") & "  and TAP_MicroTotalLeave.TSYear='" & tmpYear & "' and TAP_MicroTotalLeave.TSMonth='" & tmpMoth & "' and TAP_MicroTotalLeave.TSPeriod='" & tmpPeriod & "' "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                cExecute.BeginTransaction()
                ' The 28 positional markers are filled in the order of the parameter calls below:
                ' PersonID, year, month, period, WorkLife, the 21 leave figures, then the range
                ' start and end.
                cmdsqlStr = " insert into TAP_MicroTotalLeave (PersonID ,TSYear ,TSMonth ,TSPeriod,WorkLife, Leave1I, Leave2I, Leave3I, Leave4I, Leave5I, Leave6I," &
                " Leave7I, Leave8I, Leave9I, Leave10I, Leave11I, Leave12I, Leave13I, Leave14I, Leave15I, Leave16I, Leave17I, Leave18I, Leave19I, Leave20I, Leave21I, SDate, EDate ) " &
                "  values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.sqlParameter_Value("@P1", "NM", dtRow("PersonID"))
                cExecute.sqlParameter_Value("@P2", "NV", tmpYear)
                cExecute.sqlParameter_Value("@P3", "NV", tmpMoth)
                cExecute.sqlParameter_Value("@P4", "NV", tmpPeriod)
                cExecute.sqlParameter_Value("@P5", "NV", dtRow("WorkLife") & "")
                i = 1
                Do While i <= 21
                    ' Leave i goes to @P(5+i), so leave 1 is @P6 and leave 21 is @P26.
                    cExecute.sqlParameter_Value("@P" & 5 + i, "F", dr("Leave" & i & "I") & "")
                    i += 1

                Loop
                cExecute.sqlParameter_Value("@P27", "DT", TDate1.Value.Date)
                cExecute.sqlParameter_Value("@P28", "DT", TDate2.Value.Date)
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                ' The row is also kept in the in-memory Leave table, although Load_Afterprocess
                ' reloads that table afterwards.
                ds_Table.Tables("Leave").Rows.Add(dr)
                Tbar(1) += 1
                ' The bar shows percent done on each row except every tenth; for example, 25 of
                ' 200 gives Int(12.5) = 12.
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If Tbar(1) Mod 10 <> 0 Then
                        XtraProgressBar1.BarValue = Int((Tbar(1) / Tbar(0)) * 100)
                    End If
                End If
                ' DoEvents lets the form repaint during the loop. The form is disabled meanwhile, so
                ' other clicks on the form do not run before processing finishes.
                System.Windows.Forms.Application.DoEvents()
            Next
        Finally
            ' Runs even when a row fails, closing the executor and re-enabling the form. The error
            ' still propagates, and the progress panels stay visible because the line after the
            ' Try is skipped.
            cExecute.Close()
            Me.Enabled = True
        End Try
        xgp1.Visible = False : xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Builds the empty Leave result table and adds it to ds_Table, with P_ID auto-numbering 1, 2,
    ''' 3 as rows are added. A second add under the same name raises an error, which
    ''' Load_ConfigLeave catches.
    ''' </summary>
    Sub GetDT()
        Dim dtCol As New DataTable

        dtCol.TableName = "Leave"
        dtCol.Columns.Add(New DataColumn("P_ID", GetType(System.Int64)))
        dtCol.Columns(0).AutoIncrement = True
        dtCol.Columns(0).AutoIncrementStep = 1
        dtCol.Columns(0).AutoIncrementSeed = 1

        dtCol.Columns.Add(New DataColumn("PersonCode", GetType(System.String)))
        dtCol.Columns.Add(New DataColumn("Name", GetType(System.String)))
        dtCol.Columns.Add(New DataColumn("PersonID", GetType(System.Double)))
        For A As Integer = 1 To 21
            dtCol.Columns.Add(New DataColumn("Leave" & A & "I", GetType(System.Double)))
        Next
        dtCol.Columns.Add(New DataColumn("Cmb1NameT", GetType(System.String)))
        dtCol.Columns.Add(New DataColumn("Cmb2NameT", GetType(System.String)))
        dtCol.Columns.Add(New DataColumn("Cmb3NameT", GetType(System.String)))
        dtCol.Columns.Add(New DataColumn("Cmb4NameT", GetType(System.String)))

        dtCol.Columns.Add(New DataColumn("Cmb5NameT", GetType(System.String)))
        dtCol.Columns.Add(New DataColumn("Cmb6NameT", GetType(System.String)))

        dtCol.Columns.Add(New DataColumn("StartDate", GetType(System.DateTime)))

        dtCol.Columns.Add(New DataColumn("WorkLife", GetType(System.String)))
        dtCol.Columns.Add(New DataColumn("HP", GetType(System.String)))

        ds_Table.Tables.Add(dtCol)

    End Sub
    ''' <summary>
    ''' Binds both person-code combos to Rdb_IDEmp on the first click only, so the binding waits
    ''' until a combo is used.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = True Then Exit Sub
        Application.DoEvents()
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        ckcomboEmp = True

    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click

        SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub

    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender

        ' The reload runs after the matching option is checked. It therefore filters by the
        ' option that belongs to the list that closed.
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                If rdb_Cm1.Checked = False Then rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                If rdb_IDEmp.Checked = False Then rdb_IDEmp.Checked = True
        End Select
        Load_Afterprocess()
    End Sub
    ''' <summary>
    ''' Any option click reloads the display with the newly chosen filter.
    ''' </summary>
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_Afterprocess()
    End Sub
    ''' <summary>
    ''' Choosing a group checks the group option and rebinds both code combos to that group's list,
    ''' so group 4 binds them to CM4. The texts are emptied first so codes from the previous group
    ''' do not enter the filter. The grid is not reloaded here.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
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
    ''' <summary>
    ''' Loads the selection lists: person codes, then distinct codes for the six groupings CM1 to
    ''' CM6, each limited by LoginTime.L_Wh, then the group list. The code combos start bound to CM1
    ''' until a group is chosen.
    ''' </summary>
    Sub Load_DataSelect()
        '-----------------------------------------------Rdb_IDEmp-------------------------------
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & _
                    LoginTime.sqlForm & LoginTime.L_Wh & _
                             "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        '-----------------------------------------------CM1-------------------------------
        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & " order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        '-----------------------------------------------CM2-------------------------------

        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        '-----------------------------------------------CM3-------------------------------
        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        '-----------------------------------------------CM4-------------------------------
        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        '-----------------------------------------------CM5-------------------------------
        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        '-----------------------------------------------CM6-------------------------------
        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        '-------------------------------------------------SelectGroup-----------------
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

    ''' <summary>
    ''' Attaches the reload handlers at run time; it runs once from Load, and a second call would
    ''' make each event reload twice.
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
    ''' Exports a copy of the Leave table, so the export dialog cannot change the grid's data.
    ''' Before any Leave table exists there is nothing to export.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        If ds_Table.Tables("Leave") Is Nothing Then Exit Sub
        Dim f As New frmExportProcess
        f.ds_.Tables.Add(ds_Table.Tables("Leave").Copy)
        f.gdxExport = gexPerson
        f.StrToHeadFile = " สรุปการลางาน   " & ccmYear.Value.Year & "  / " & mccMonth.Text & " / " & ccmPeriod.Text
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Stops with a warning at the first empty year, month or period, then asks for confirmation.
    ''' The period key is set before the three steps because Load_ConfigLeave writes with it, and
    ''' Load_Afterprocess reads back the same key.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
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
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Exit Sub
        tmpYear = ccmYear.Value.Year
        tmpMoth = Format(mccMonth.Value, "00")
        tmpPeriod = Format(Val(ccmPeriod.Text & ""), "00")
        Load_person()
        Load_ConfigLeave()
        Load_Afterprocess()
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
   Handles tlbMenubar.ButtonClick

        ' Only button tag 13 acts, closing the form; the other tags do nothing.
        Select Case e.Button.Tag
            Case 1
            Case 2
            Case 3
            Case 4
            Case 5
            Case 6
            Case 7
            Case 8
            Case 9
            Case 10
            Case 11
            Case 12
            Case 13
                Me.Close()
        End Select
    End Sub

    Private Sub mccMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.Click

    End Sub

    ''' <summary>
    ''' Picking a month shows the stored totals for that month without reprocessing.
    ''' </summary>
    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_Afterprocess()
    End Sub


    ''' <summary>
    ''' Picking a period shows the stored totals for that period without reprocessing.
    ''' </summary>
    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Load_Afterprocess()
    End Sub
End Class
