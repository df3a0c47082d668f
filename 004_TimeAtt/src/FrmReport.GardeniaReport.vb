' Builds report data for FrmReport from the form's filter, grouping, language and date controls.
' OpenReport_GARDENIA turns those controls into SQL filter and ORDER BY strings, loads a Crystal
' Reports file, sets its formula fields, binds each report table to a SQL query and shows the
' result in a FrmReportView. Ch_tmpreportSHA and TMP_ReportAgility_CostCenter share one pattern:
' delete this computer's rows (keyed by Com_name) from a temporary table, list the filtered
' persons, run one aggregate query per person and insert one row per person while a progress bar
' advances. RadioButton2_CheckedChanged switches the report title between two languages. The
' builders all reuse the form's ds_Table, da_Table, sqlStr and cExecute fields and overwrite them.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and shows the chosen report. The group, sort and new-page flags are all set before
    ''' _GGroup_AEC is called.
    ''' </summary>
    Public Sub OpenReport_GARDENIA()
        ' Set to 1 when ck_Detail is checked and 2 otherwise; it goes into the S_Detail formula
        ' without quotes, so the report reads it as a number.
        Dim s_Detail As Integer

        Dim _Report As New FrmReportView
        _Report._ReportFile = New ReportClass
        ' Only indexes 1 to 4 are used: index 1 ends up as the full " Order by ..." clause and
        ' index 4 keeps the bare column list.
        Dim c_Order(4) As String
        Dim Wh_NoResig As String

        ' CheckBox10 chooses which prebuilt clause from LoginTime is placed before wh in every
        ' person query below.
        If Me.CheckBox10.Checked = True Then
            Wh_NoResig = LoginTime.L_Wh_NoResig
        Else
            Wh_NoResig = LoginTime.L_Wh
        End If

        Dim wh As String
        ' wh starts as the form filter from _Wh followed by empType; case 1 adds time and date
        ' conditions to it, and later both cases replace it with ordering only.
        wh = _Wh()
        wh += empType()
        If ck_Detail.Checked = True Then
            s_Detail = 1
        Else
            s_Detail = 2
        End If

        If ckEmp.Checked = True Then
            NEmp = 2
        Else
            NEmp = 1
        End If
        ' _TorE is passed to _getGroupFomulareport just below: "T" when rdoTorE is checked,
        ' otherwise "E".
        If rdoTorE.Checked = True Then
            _TorE = "T"
        Else
            _TorE = "E"
        End If
        '*********** กรณี เลือกมากกว่า 1 กลุ่ม ********
        _Group(1) = _getGroupFomulareport(mcc_GroupReport.DropDownList.GetValue("Group1"), _TorE)
        ' Each group dropdown is turned into a report group formula; the "" tests below treat an
        ' empty result as an unused group level.
        _Group(2) = _getGroupFomulareport(mcc_GroupReport.DropDownList.GetValue("Group2"), _TorE)
        _Group(3) = _getGroupFomulareport(mcc_GroupReport.DropDownList.GetValue("Group3"), _TorE)
        ' Each _NGroup entry is 2 when its new-page box is checked and 1 otherwise.
        If cknewp1.Checked = True Then
            _NGroup(1) = 2
        Else
            _NGroup(1) = 1
        End If

        If cknewp2.Checked = True Then
            _NGroup(2) = 2
        Else
            _NGroup(2) = 1
        End If

        If cknewp3.Checked = True Then
            _NGroup(3) = 2
        Else
            _NGroup(3) = 1
        End If

        ' _SGroup(2) and _SGroup(3) are 2 when that group level has no formula and 1 when it has
        ' one; _SGroup(1) is not set here.
        If _Group(2) = "" Then
            _SGroup(2) = 2
        Else
            _SGroup(2) = 1
        End If

        If _Group(3) = "" Then
            _SGroup(3) = 2
        Else
            _SGroup(3) = 1
        End If

        '--**********  fixed order ***********
        c_Order(1) = _getGroupOrderby(mcc_GroupReport.DropDownList.GetValue("Group1"))
        c_Order(2) = _getGroupOrderby(mcc_GroupReport.DropDownList.GetValue("Group2"))
        c_Order(3) = _getGroupOrderby(mcc_GroupReport.DropDownList.GetValue("Group3"))
        If c_Order(2) <> "" Then
            c_Order(1) = c_Order(1) & "," & c_Order(2)
        End If
        If c_Order(3) <> "" Then
            c_Order(1) = c_Order(1) & "," & c_Order(3)
        End If
        c_Order(4) = c_Order(1)
        c_Order(1) = " Order by  " & c_Order(1)


        ' Inner joins to the six PNM_Cmb tables and PNM_Initial mean that a person missing any of
        ' these IDs drops out of every query built from s_tableP.
        Dim s_tableP As String = " PNT_Person INNER JOIN PNM_Cmb1 ON  PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID INNER JOIN PNM_Cmb2 ON  PNT_Person.Cmb2ID =  PNM_Cmb2.Cmb2ID INNER JOIN  PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID INNER JOIN PNM_Cmb4 ON  PNT_Person.Cmb4ID =  PNM_Cmb4.Cmb4ID INNER JOIN  PNM_Cmb5 ON PNT_Person.Cmb5ID =  PNM_Cmb5.Cmb5ID INNER JOIN  PNM_Cmb6 ON  PNT_Person.cmb6ID =  PNM_Cmb6.cmb6ID INNER JOIN PNM_Initial ON  PNT_Person.InitialID = PNM_Initial.InitialID "

        LoginTime.Ck_ReportISO(Code_Report & "")

        Dim C_name As New C_ReportName
        Dim Msg As New Msg

        ' C_TorE is called on both objects only when RadioButton2 is checked, and before C_name's
        ' report name is read for the case 1 title.
        If RadioButton2.Checked = True Then

            C_name.C_TorE()

            Msg.C_TorE()
        End If
        ' Only the raw-data report with Case_ 1 and the shift and overtime planning report build
        ' and show a view; every other value leaves _Report unshown.
        Select Case rpt_Name
            Case ModulBut.Report_Name.รายงานข้อมูลดิบ
                Select Case Case_
                    Case 1

                        ' The .rpt file is loaded from the Reports folder under the application
                        ' start path and refreshed before its formula fields are set.
                        _Report._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\rptTimeInOut.rpt")
                        _Report._ReportFile.Refresh()
                        ' Text values are wrapped in single quotes so that the Crystal formula
                        ' reads them as string literals.
                        _Report._ReportFile.DataDefinition.FormulaFields("TigerNo").Text = "'" & T_TigerNo & "'"
                        _Report._ReportFile.DataDefinition.FormulaFields("ISONo").Text = "'" & T_ISONo & "'"
                        _Report._ReportFile.DataDefinition.FormulaFields("S_Detail").Text = "" & s_Detail & ""
                        'ฟิวสูตร CrystalReports
                        _Report._ReportFile.DataDefinition.FormulaFields("TXT_ReportName").Text = "'" & C_name.รายงานข้อมูลดิบ & "  " & Format(ccb1.Value, "dd/MMM/yyyy") & " - " & Format(ccb2.Value, "dd/MMM/yyyy") & "'"
                        ' Called after the formula fields are set and before any table is bound.
                        Call _GGroup_AEC(_Report)
                        'end
                        If TimeOut1.Text.Trim <> ":" And TimeOut1.Text.Trim <> "" Then
                            '****** กรอกเวลา timein
                            Dim s() As String
                            ' A time typed as "hh:mm" becomes hhmm and is compared with
                            ' HOUR*100+MINUTE of DateINOUT. For example, 08:30 to 09:15 gives
                            ' "between 830 and 915". Without TimeOut2 the test is an exact match
                            ' on 830.
                            s = Split(TimeOut1.Text, ":")
                            wh &= "and  "
                            If TimeOut2.Text.Trim <> ":" And TimeOut2.Text.Trim <> "" Then
                                Dim s1() As String
                                s1 = Split(TimeOut2.Text, ":")
                                wh &= "  ( ( { fn HOUR(TAP_TimeInOut.DateINOUT) } * 100 )+ { fn MINUTE(TAP_TimeInOut.DateINOUT) }   between  " & Val(s(0)) * 100 + Val(s(1)) & "  and   " & Val(s1(0)) * 100 + Val(s1(1)) & ")  "
                            Else
                                wh &= "  (  ({ fn HOUR(TAP_TimeInOut.DateINOUT) } * 100)+ { fn MINUTE(TAP_TimeInOut.DateINOUT) }  = " & Val(s(0)) * 100 + Val(s(1)) & " )  "

                            End If

                        End If
                        ' The upper bound is the day after ccb2, so punches made during the last
                        ' chosen day are included. Only rows with StatusDel=0 are kept. The ORDER
                        ' BY is appended here inside wh and sorts by group columns, then person
                        ' code, then punch time.
                        wh &= " and (TAP_TimeInOut.DateInOut BETWEEN '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb2.Value.AddDays(1)) & "') and TAP_TimeInOut.StatusDel=0 " & c_Order(1) & ",PNT_Person.PersonCode,TAP_TimeInOut.DateInOut "

                        Dim s_Table As String
                        ' Only TAP_TimeInOut columns are returned, but person, status and position
                        ' are joined so that Wh_NoResig and wh can refer to those tables.
                        s_Table = "SELECT TAP_TimeInOut.*   FROM  " & s_tableP & " INNER JOIN TAP_TimeInOut TAP_TimeInOut ON PNT_Person.PersonCardID = TAP_TimeInOut.ID_Card INNER JOIN TAM_StatusInout TAM_StatusInout ON TAP_TimeInOut.ID_SInOut = TAM_StatusInout.ID_SInout  INNER JOIN  PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID  " & Wh_NoResig & " " & wh
                        ' _Table binds a report table name to a SQL query. Lookup tables get their
                        ' full contents; TAP_TimeInOut and PNT_Person get filtered queries.
                        _Report._ReportFile._Table("PNM_Cmb1", "SELECT   *   FROM    PNM_Cmb1 ")
                        _Report._ReportFile._Table("PNM_Cmb2", "SELECT   *   FROM    PNM_Cmb2 ")
                        _Report._ReportFile._Table("PNM_Cmb3", "SELECT   *   FROM    PNM_Cmb3 ")
                        _Report._ReportFile._Table("PNM_Cmb4", "SELECT   *   FROM    PNM_Cmb4 ")
                        _Report._ReportFile._Table("PNM_Cmb5", "SELECT   *   FROM    PNM_Cmb5 ")
                        _Report._ReportFile._Table("PNM_Cmb6", "SELECT   *   FROM    PNM_Cmb6 ")
                        _Report._ReportFile._Table("PNM_Initial", "SELECT   *   FROM    PNM_Initial ")
                        _Report._ReportFile._Table("TAM_StatusInout", "SELECT   *   FROM    TAM_StatusInout ")
                        _Report._ReportFile._Table("PNM_Position", "SELECT   *   FROM    PNM_Position ")
                        _Report._ReportFile._Table("TAP_TimeInOut", s_Table)

                        ' wh is replaced with ordering only, so the person query is filtered just
                        ' by Wh_NoResig and does not use the _Wh, empType, time or date
                        ' conditions.
                        wh = "  " & c_Order(1) & ",PNT_Person.PersonCode "


                        Dim s_Tableper As String
                        s_Tableper = "SELECT PNT_Person.*   FROM  " & s_tableP & "  INNER JOIN  PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID  " & Wh_NoResig & " " & wh

                        _Report._ReportFile._Table("PNT_Person", s_Tableper)


                        _Report.DisplayTree = False
                        _Report.Show()

                    Case 2

                    Case 3

                    Case Else

                End Select
            Case "Shift and Overtime Planning Report"
                ' Loads a report file from the ByCustomer subfolder; this case uses no time filter
                ' and never sets S_Detail.
                _Report._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\ByCustomer\VelnoRio\rptTimeProcessDayByDayOT.rpt")
                _Report._ReportFile.Refresh()
                _Report._ReportFile.DataDefinition.FormulaFields("TigerNo").Text = "'" & T_TigerNo & "'"
                _Report._ReportFile.DataDefinition.FormulaFields("ISONo").Text = "'" & T_ISONo & "'"
                'ฟิวสูตร CrystalReports
                _Report._ReportFile.DataDefinition.FormulaFields("TXT_ReportName").Text = "'Shift and Overtime Planning Report  " & Format(ccb1.Value, "dd/MMM/yyyy") & " - " & Format(ccb2.Value, "dd/MMM/yyyy") & "'"
                Call _GGroup_AEC(_Report)
                'end
                _Report._ReportFile._Table("PNM_Cmb1", "SELECT   *   FROM    PNM_Cmb1 ")
                _Report._ReportFile._Table("PNM_Cmb2", "SELECT   *   FROM    PNM_Cmb2 ")
                _Report._ReportFile._Table("PNM_Cmb3", "SELECT   *   FROM    PNM_Cmb3 ")
                _Report._ReportFile._Table("PNM_Cmb4", "SELECT   *   FROM    PNM_Cmb4 ")
                _Report._ReportFile._Table("PNM_Cmb5", "SELECT   *   FROM    PNM_Cmb5 ")
                _Report._ReportFile._Table("PNM_Cmb6", "SELECT   *   FROM    PNM_Cmb6 ")
                _Report._ReportFile._Table("PNM_Initial", "SELECT   *   FROM    PNM_Initial ")
                _Report._ReportFile._Table("PNM_Position", "SELECT   *   FROM    PNM_Position ")
                ' These three tables are bound with TOP 10 and no filter, so the report gets at
                ' most ten rows from each.
                _Report._ReportFile._Table("TAP_Signature", "SELECT top 10  *   FROM    TAP_Signature ")
                _Report._ReportFile._Table("TAP_OTNormal", "SELECT  top 10 *   FROM    TAP_OTNormal ")
                _Report._ReportFile._Table("TAM_TimeDay", "SELECT  top 10 *   FROM    TAM_TimeDay ")
                wh = "  " & c_Order(1) & ",PNT_Person.PersonCode "
                Dim s_Tableper As String
                ' TOP 1 combined with the group-then-person-code ordering means only the first
                ' person in that order is bound, with six columns.
                s_Tableper = "SELECT  top 1 PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, PNT_Person.FnameE, PNT_Person.LnameE, PNT_Person.PersonID  FROM  " & s_tableP & "  INNER JOIN  PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID  " & Wh_NoResig & " " & wh

                _Report._ReportFile._Table("PNT_Person", s_Tableper)


                _Report.DisplayTree = False
                _Report.Show()


            Case Else

        End Select

    End Sub
    ''' <summary>
    ''' For four report kinds, sets txtReportName to the English title when RadioButton2 is checked
    ''' and to the Thai title otherwise; any other rpt_Name leaves the title unchanged.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If rpt_Name = ModulBut.Report_Name.รายงานตรวจสอบสิทธ์การงางาน Then
            If RadioButton2.Checked = True Then
                txtReportName.Text = "Report for accumulative leaves"
            Else
                txtReportName.Text = "รายงานการลาสะสม"
            End If
        End If
        ' The accumulated-leave title changes only when Case_ is 1 or 3.
        If rpt_Name = ModulBut.Report_Name.รายงานการลาสะสม And (Case_ = 1 Or Case_ = 3) Then
            If RadioButton2.Checked = True Then
                txtReportName.Text = "Report for accumulative leaves"
            Else
                txtReportName.Text = "รายงานการลาสะสม"
            End If
        End If
        If rpt_Name = ModulBut.Report_Name.รายงานManHour Then
            If RadioButton2.Checked = True Then
                txtReportName.Text = "ManHour Report"
            Else
                txtReportName.Text = "รายงาน ManHour"
            End If
        End If
        If rpt_Name = ModulBut.Report_Name.รายงานผิดปกติ Then
            ' Only Case_ values 1, 2, 11 and 211 change this report's title.
            If Case_ = 11 Or Case_ = 2 Or Case_ = 211 Or Case_ = 1 Then
                txtReportName.Text = ModulBut.Report_Name.รายงานผิดปกติ
                If RadioButton2.Checked = True Then
                    txtReportName.Text = "Irregular Report"
                Else
                    txtReportName.Text = "รายงานผิดปกติ"

                End If
            End If
        End If

    End Sub

    Public Sub Ch_tmpreportSHA()
        Dim Wh_NoResig As String
        If Me.CheckBox10.Checked = True Then
            Wh_NoResig = LoginTime.L_Wh_NoResig
        Else
            Wh_NoResig = LoginTime.L_Wh
        End If
        ' Removes every Tmp_Report row for Com_name in its own transaction, so each run replaces
        ' this computer's earlier rows; @P names fill the "?" placeholders in order.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From Tmp_Report  Where Com = ?"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@P1", "NV", Com_name)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        Dim _NGroup(2), _SGroup(3) As Integer
        Dim _TotalCount(2) As Long
        Dim _TotalH(5) As Double
        Dim wh As String

        wh = _Wh()
        wh &= empType()
        Try
            ' If the table does not exist yet, the lookup returns Nothing, and the exception from
            ' Clear is caught and ignored.
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try
        ' LoginTime.sqlForm supplies the FROM part; the result is one Personid per row, filtered
        ' by Wh_NoResig and wh.
        sqlStr = "Select  PNT_Person.Personid  " & LoginTime.sqlForm & Wh_NoResig & "  " & wh
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        _TotalCount(1) = 0 : _TotalCount(2) = 0
        ' Index 0 holds the total person count and index 1 the number processed, which together
        ' drive the progress percentage.
        _TotalCount(0) = ds_Table.Tables("Navigation").Rows.Count
        Me.XtraProgressBar1.BarValue = 0
        Me.xgp1.Visible = True : Me.xgp2.Visible = True
        For Each Dr As DataRow In ds_Table.Tables("Navigation").Rows
            _TotalH(1) = 0 : _TotalH(2) = 0 : _TotalH(3) = 0 : _TotalH(4) = 0

            Try
                ds_Table.Tables("N5").Clear()
            Catch ex As Exception

            End Try

            ' Sums four leave-column pairs (I+D for 1, 2, 3 and 6) from CalendarCombo2 up to, but
            ' not including, the day after CalendarCombo1, so the CalendarCombo1 day itself is
            ' included.
            sqlStr = "SELECT    sum(LeaveI1 + LeaveD1) AS L1, sum(LeaveI2 + LeaveD2) AS L2, sum(LeaveI3 + LeaveD3) AS L3, sum(LeaveI6 + LeaveD6) AS L6  " _
                & "FROM   TAM_TimeDay Where  PersonID  =" & Dr.Item("personid") & " and   WorkDay   >= '" & ConvertDate(CalendarCombo2.Value) & "' AND   WorkDay   <  '" & ConvertDate(CalendarCombo1.Value.AddDays(1)) & "'   "
            da_Table.GetDataset(ds_Table, sqlStr, "N5", False)
            ' With no matching rows, SUM returns NULL; & "" turns it into "" and Val turns that
            ' into 0.
            _TotalH(1) = Val(ds_Table.Tables("N5").Rows(0).Item("L1") & "")
            _TotalH(2) = Val(ds_Table.Tables("N5").Rows(0).Item("L2") & "")
            _TotalH(3) = Val(ds_Table.Tables("N5").Rows(0).Item("L3") & "")
            _TotalH(4) = Val(ds_Table.Tables("N5").Rows(0).Item("L6") & "")

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  Tmp_Report (Com,PersonID,N1,N2,N3, N4,N5,N6,N7) values(?,?,?,?,?,?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NM", Dr.Item("Personid"))
                ' N1 to N4 receive the four sums, and N5 to N7 are set to empty strings.
                cExecute.sqlParameter_Value("@P3", "NV", _TotalH(1))
                cExecute.sqlParameter_Value("@P4", "NV", _TotalH(2))
                cExecute.sqlParameter_Value("@P5", "NV", _TotalH(3))
                cExecute.sqlParameter_Value("@P6", "NV", _TotalH(4))
                cExecute.sqlParameter_Value("@P7", "NV", "")
                cExecute.sqlParameter_Value("@P8", "NV", "")
                cExecute.sqlParameter_Value("@P9", "NV", "")

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

                ' A failed insert is rolled back and that person is skipped; the loop continues
                ' and the connection is closed after each person.
                cExecute.Rollback()
            End Try
            cExecute.Close()

            _TotalCount(1) += 1
            ' DoEvents keeps the form responsive during the loop.
            System.Windows.Forms.Application.DoEvents()
            ' Updated every 15 persons while below BarMax. For example, 45 of 300 processed gives
            ' Int(45/300*100) = 15. With no persons the loop body never runs, so there is no
            ' division by zero.
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax And _TotalCount(1) Mod 15 = 0 Then
                Me.XtraProgressBar1.BarValue = (Int((_TotalCount(1) / _TotalCount(0)) * 100))
                Me.XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                Me.XtraProgressBar1.BarPerformStep(False)
            End If
        Next
        Me.xgp1.Visible = False : Me.xgp2.Visible = False
    End Sub
    Public Sub TMP_ReportAgility_CostCenter()
        Dim Wh_NoResig As String
        If Me.CheckBox10.Checked = True Then
            Wh_NoResig = LoginTime.L_Wh_NoResig
        Else
            Wh_NoResig = LoginTime.L_Wh
        End If
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' Same reset as Ch_tmpreportSHA, but on TMP_ReportAgility.
        cmdsqlStr = "Delete From TMP_ReportAgility  Where Com = ?"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@P1", "NV", Com_name)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        Dim _NGroup(2), _SGroup(2) As Integer
        Dim _TotalCount(2) As Long
        Dim _TotalH(5) As Double
        Dim wh As String

        wh = _Wh()
        wh &= empType()
        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try
        ' The inner join to TAP_DataTime returns a person once per matching TAP_DataTime row, and
        ' the loop inserts one row for each.
        sqlStr = "Select PNT_Person.Personid  " & LoginTime.sqlForm & " INNER JOIN   TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " & Wh_NoResig & "  " & wh
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        _TotalCount(1) = 0 : _TotalCount(2) = 0
        _TotalCount(0) = ds_Table.Tables("Navigation").Rows.Count
        Me.XtraProgressBar1.BarValue = 0
        Me.xgp1.Visible = True : Me.xgp2.Visible = True
        For Each Dr As DataRow In ds_Table.Tables("Navigation").Rows
            _TotalH(1) = 0 : _TotalH(2) = 0
            Try
                ds_Table.Tables("N5").Clear()
            Catch ex As Exception

            End Try
            ' Counts the distinct WorkDay values with TypeOT 'N' from ccb1 through ccb2 inclusive;
            ' that count is stored in S.
            sqlStr = "SELECT  Distinct WorkDay     FROM   TAM_TimeDay Where  TypeOT='N' and PersonID  =" & Dr.Item("personid") & " and   WorkDay   >= '" & ConvertDate(ccb1.Value) & "' AND   WorkDay   <=  '" & ConvertDate(ccb2.Value) & "'   "
            da_Table.GetDataset(ds_Table, sqlStr, "N5", False)
            _TotalH(1) = ds_Table.Tables("N5").Rows.Count
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  TMP_ReportAgility (Com,PersonID,S,B ) values(?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NM", Dr.Item("Personid"))
                cExecute.sqlParameter_Value("@P3", "I", _TotalH(1))
                ' _TotalH(2) is reset to 0 on each pass and never assigned, so B is written as 0.
                cExecute.sqlParameter_Value("@P4", "I", _TotalH(2))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

                cExecute.Rollback()
            End Try
            cExecute.Close()

            _TotalCount(1) += 1
            System.Windows.Forms.Application.DoEvents()
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax And _TotalCount(1) Mod 15 = 0 Then
                Me.XtraProgressBar1.BarValue = (Int((_TotalCount(1) / _TotalCount(0)) * 100))
                Me.XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                Me.XtraProgressBar1.BarPerformStep(False)
            End If
        Next
        Me.xgp1.Visible = False : Me.xgp2.Visible = False
    End Sub

End Class
