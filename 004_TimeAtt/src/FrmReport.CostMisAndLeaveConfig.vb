' Prepares data and Crystal Report formula values for FrmReport's reports. _GGroup writes company,
' grouping, language and employee-count formulas onto cry1, and ckEmp_CheckedChanged passes the
' employee checkbox state on to three more boxes. Tmp_ReportCostMis and process_LeaveConfig each
' first delete the temp-table rows tagged with Com_name and commit, then rebuild them with one
' committed insert per row, which keeps one computer's rows apart from another's. process_Garvator
' runs a query supplied by the caller and writes a computed total for each person back into
' Tap_datatime.
Imports System.Data.SqlClient
Imports TimeAtt.Report
Imports CrystalDecisions.CrystalReports.Engine
Imports TimeAtt.CSDBNumeric
Imports Microsoft.Office.Interop
Imports TimeAtt.OTshiftTime
Imports Janus.Windows.GridEX
Imports Newtonsoft.Json

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Group levels fall back to the level before them when blank: if _Group(2) is empty, both
    ''' _Group2 and _Group3 take _Group(1); if only _Group(3) is empty, _Group3 takes _Group(2).
    ''' Formula slots are set by fixed index, so the report's formula order has to match these
    ''' positions.
    ''' </summary>
    Public Sub _GGroup()
        ' RadioButton2 picks CompanyE over Company_Name for the heading, and the name is wrapped
        ' in single quotes so the formula treats it as text.
        If Me.RadioButton2.Checked Then
            Me.cry1.Formulas(2) = "TXT_Company = '" & M_Declared.LoginTime.CompanyE & "'"
        Else
            Me.cry1.Formulas(2) = "TXT_Company = '" & M_Declared.LoginTime.Company_Name & "'"
        End If
        Me.cry1.Formulas(3) = "_Group1 ='' & " & _Group.GetValue(1)
        Me.cry1.Formulas(4) = "_SGroup2=" & _SGroup(2)
        If _Group(2) = "" Then
            Me.cry1.Formulas(4) = "_Group2 ='' & " & _Group.GetValue(1)
            Me.cry1.Formulas(5) = "_Group3 ='' & " & _Group.GetValue(1)
        Else
            Me.cry1.Formulas(4) = "_Group2 ='' & " & _Group.GetValue(2)
            If _Group(3) = "" Then
                Me.cry1.Formulas(5) = "_Group3 ='' & " & _Group.GetValue(2)

            Else
                Me.cry1.Formulas(5) = "_Group3 ='' & " & _Group.GetValue(3)
            End If
        End If
        Me.cry1.Formulas(6) = "_SGroup2=" & _SGroup(2)
        Me.cry1.Formulas(7) = "_SGroup3 =" & _SGroup(3)
        Me.cry1.Formulas(8) = "_NGroup1 =" & _NGroup(1)
        Me.cry1.Formulas(9) = "_NGroup2 =" & _NGroup(2)
        Me.cry1.Formulas(10) = "_NGroup3 =" & _NGroup(3)
        ' _TorE goes in quoted as text, while NEmp goes in as a bare value.
        Me.cry1.Formulas(11) = "Lang= '" & _TorE & "'"
        Me.cry1.Formulas(12) = "NEmp= " & NEmp & ""
    End Sub
    ''' <summary>
    ''' Opens FrmAddMemo in mode 3 with year, month and period when the process type is ป3, and
    ''' otherwise in mode 1 with none of those values. In the ป3 mode both pickers must be filled;
    ''' if either is blank, the user is asked to choose year/month and no form opens.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BttMemo.Click
        Dim fm As New FrmAddMemo
        If M_Declared.LoginTime.TypeProcess = ModulClass.STypeProcess.ป3 Then
            If MccMonthI1.Text.Trim = "" Or ccI1.Text = "" Then
                MessageBox.Show("กรุณาเลือก  ปี/เดือน")
                Exit Sub
            End If
            fm.Y_ = ccI1.Value.Year
            fm.M_ = MccMonthI1.Value
            ' Val gives 0 for an empty or non-numeric period box, so the period passed is then 0.
            fm.P_ = Val(cbI1.Text & "")
            ' The form is widened only in the period-based mode.
            fm.Width += 300
            fm._Case = 3
            fm.ShowDialog()
        Else
            fm._Case = 1
            fm.ShowDialog()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Deletes the row at the current position of the TmpSelect binding in ds_. Position is -1 when
    ''' there is no current row, and the check keeps that case from indexing the table. Delete here
    ''' only marks the row in the DataSet.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim currentRow As Integer = BindingContext.Item(ds_, "TmpSelect").Position
        If currentRow > -1 Then
            ds_.Tables("TmpSelect").Rows(currentRow).Delete()
        End If

    End Sub


    ''' <summary>
    ''' Copies ckEmp's state to cknewp1 to cknewp3 unless the report name or case matches one of the
    ''' exit checks below. For some report and case pairs, the three boxes are then forced back to
    ''' unchecked whichever way ckEmp went.
    ''' </summary>
    Private Sub ckEmp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckEmp.CheckedChanged
        If rpt_Name = "WorkCenterByProject" Or rpt_Name = "WorkCenterProjectByEmp" _
           Or rpt_Name = "WorkCenterByDay" Or rpt_Name = "WorkCenterProjectByEmp_9" _
           Or rpt_Name = "WorkCenterProjectByEmp_9P" Or rpt_Name = "WorkCenterByProject_9" Then Exit Sub
        If rpt_Name = "DallaRex" Or rpt_Name = "DallaRex2" Or rpt_Name = "DallaRex3" Then Exit Sub

        ' For this OT report in case 2, whether to exit depends also on the database type code
        ' being 37.
        If Case_ = 2 And rpt_Name = "รายงานการทำโอทีแยกตามพนักงาน" Then
            If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 37 Then Exit Sub
        End If

        If rpt_Name = "รายงาน เงินโอที" Or rpt_Name = "MJ5" Then Exit Sub
        If rpt_Name = "WorkCenterF1" Or rpt_Name = "WorkCenterEmpF2" Or rpt_Name = "Audit4F3" Then Exit Sub
        If M_Declared.LoginTime.TypeProcess = ModulClass.STypeProcess.ป2 And rpt_Name = "P1" Then Exit Sub
        If rpt_Name = "Norrarix" Then Exit Sub
        If rpt_Name = "Mog2" Then Exit Sub
        If rpt_Name = "Soltazo1" Or rpt_Name = "Audit4" Or rpt_Name = "Audit5" Or rpt_Name = "Audit6" Then Exit Sub
        If rpt_Name = "PTA1" Or rpt_Name = "PTA2" Or rpt_Name = "Pigeon2" _
            Or rpt_Name = "Pigeon1" Or rpt_Name = "Pigeon4" Or rpt_Name = "garsalioJob" Or rpt_Name = "SUS1" Then Exit Sub

        If rpt_Name = "mimetix1" Then Exit Sub

        If rpt_Name = ModulBut.Report_Name.รายงานการทำโอทีแยกตามรหัส Then
            If Case_ = 8 Then
                If M_Declared.LoginTime.TypeProcess = ModulClass.STypeProcess.ป7 Then Exit Sub
            End If
        End If
        If rpt_Name = ModulBut.Report_Name.รายงานแยกตามวันที่ _
         Or rpt_Name = ModulBut.Report_Name.รายงานการทำงานแยกตามหน่วยงาน _
          Or rpt_Name = ModulBut.Report_Name.รายงานแยกตามพนักงาน Then Exit Sub

        'ck Emp รายงาน ลาป่วย
        If rpt_Name = ModulBut.Report_Name.รายงานการลาสะสม And M_Declared.LoginTime.TypeProcess = ModulClass.STypeProcess.ป15 And Case_ = 21 Then Exit Sub

        ' The state is mirrored first, and the checks after it can only turn the boxes off, so
        ' they must stay after this step.
        If ckEmp.Checked = True Then
            cknewp1.Checked = True : cknewp2.Checked = True : cknewp3.Checked = True
        Else
            cknewp1.Checked = False : cknewp2.Checked = False : cknewp3.Checked = False
        End If
        If Case_ = 4 And rpt_Name = ModulBut.Report_Name.รายงานการลาสะสม Then
            cknewp1.Checked = False : cknewp2.Checked = False : cknewp3.Checked = False
        End If
        If Case_ = 10001 And rpt_Name = ModulBut.Report_Name.รายงานการทำโอทีแยกตามรหัส Then
            cknewp1.Checked = False : cknewp2.Checked = False : cknewp3.Checked = False
        End If

        If (Case_ = 10002 Or Case_ = 10003 Or Case_ = 10004) And rpt_Name = ModulBut.Report_Name.รายงานการทำโอทีแยกตามรหัส Then
            cknewp1.Checked = False : cknewp2.Checked = False : cknewp3.Checked = False
        End If
        If Case_ = 41112 Then
            cknewp1.Checked = False : cknewp2.Checked = False : cknewp3.Checked = False
        End If

    End Sub


    ''' <summary>
    ''' Deletes the rows in Tmp_ReportCostMis for Com_name only, and commits that before
    ''' the new totals are read.
    ''' </summary>
    Public Sub Tmp_ReportCostMis()
        cExecute = New connExecute
        ' The delete is committed before the totals are read, so this computer's old rows are gone
        ' even if a later insert stops.
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From Tmp_ReportCostMis Where Computer_Name=?"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NV", Com_name)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        Dim Mydata As Mydata
        Dim dsCostMis As DataSet = New DataSet
        Dim RtnRows As DataRow

        Mydata = New Mydata(adoConn)
        Try
            dsCostMis.Tables("Tmp_ReportCostMis").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Sums TimeTotal per CMDID for the logged-in company's people whose WorkDate lies between
        ' ccb1 and ccb2, both ends included, with the dates formatted by ConvertDate.
        sqlStr = "  SELECT     SUM(TAP_CostCenter.TimeTotal) AS T, TAP_CostCenter.CMDID " & _
         " FROM    TAP_CostCenter INNER JOIN PNT_Person ON TAP_CostCenter.personID = PNT_Person.PersonID" & _
         "    Where PNT_Person.CompanyID =" & M_Declared.LoginTime.ID_Company & " and  TAP_CostCenter.WorkDate BETWEEN  '" & _
        ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb2.Value) & "' " & _
         "   GROUP BY TAP_CostCenter.CMDID"
        Mydata.GetDataset(dsCostMis, sqlStr, "Tmp_ReportCostMis")
        ' Each cost-center total becomes one row tagged with this computer's name, and each insert
        ' is committed on its own.
        For Each RtnRows In dsCostMis.Tables("Tmp_ReportCostMis").Rows
            cExecute = New connExecute
            cExecute.BeginTransaction()
            cmdsqlStr = "insert into  Tmp_ReportCostMis(Computer_Name, Cmid,total )" & _
                       "values(?,?,?)   "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NV", Com_name)
            cExecute.sqlParameter_Value("@p2", "NM", RtnRows("CMDID"))
            ' The parameters fill the three ? placeholders by position, so their order must follow
            ' the column list.
            cExecute.sqlParameter_Value("@p3", "F", Val(RtnRows("T")))


            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Next
    End Sub

    ''' <summary>
    ''' Runs the SQL in s and handles every returned person. HP_M is used when TypeProcessSalary is
    ''' M and HP_D otherwise, and CalSummerGarvator gets New_Annal_D, those hours, the person ID and
    ''' the start date. Its result is stored in old_annal_d for that person. The query must return
    ''' TypeProcessSalary, New_Annal_D, Personid and StartDate columns.
    ''' </summary>
    Public Sub process_Garvator(ByVal s As String)
        Dim Mydata As Mydata
        Dim ts_Name As DataSet = New DataSet
        Dim RtnRows As DataRow
        Mydata = New Mydata(adoConn)

        Try
            ts_Name.Tables(0).Rows.Clear()
        Catch ex As Exception
        End Try
        Mydata.GetDataset(ts_Name, s, "P")


        For Each RtnRows In ts_Name.Tables(0).Rows
            Dim HP As Integer
            If RtnRows("TypeProcessSalary") & "" = "M" Then
                HP = M_Declared.LoginTime.HP_M
            Else
                HP = M_Declared.LoginTime.HP_D
            End If

            ' Appending "" turns a null New_Annal_D into empty text, so Val passes 0 for it.
            Dim total As Integer = CalSummerGarvator(Val(RtnRows("New_Annal_D") & ""), HP, RtnRows("Personid"), RtnRows("StartDate"))
            cExecute = New connExecute
            cExecute.BeginTransaction()
            cmdsqlStr = "update Tap_datatime set old_annal_d=" & total & "  where personID= " & RtnRows("Personid")
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Next
    End Sub
    Dim cb_Month, cb_Year, cb_Period As Integer

    ''' <summary>
    ''' Builds one TAP_tmpLeaveConfig row for each leave level from 1 to 6, holding each leave
    ''' type's allowance in minutes. For every level, types 2 to 20 are read from TAM_ConfigLeave.
    ''' LM converts days with HP_M and LD with HP_D, and both add hours times 60 plus minutes. For
    ''' example, 2 days, 3 hours and 30 minutes with HP_M of 480 gives 2*480 + 180 + 30 = 1170 for
    ''' LM.
    ''' </summary>
    Public Sub process_LeaveConfig()
        '**************ล้าง Tmp ก่อน
        cExecute = New connExecute
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From TAP_tmpLeaveConfig Where Computer_Name=?"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NV", Com_name)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        Dim Mydata As Mydata
        Dim leaveSet As DataSet = New DataSet
        Dim i, j, leaveType, k As Integer
        ' Only indexes 2 to 21 of LM and LD are sent to the insert.
        Dim LM(21), LD(21) As Integer
        Mydata = New Mydata(adoConn)

        For j = 1 To 6
            For leaveType = 2 To 20
                Try
                    leaveSet.Tables("TAM_Leave").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                Try 'ระดับ ประเภท
                    sqlStr = "SELECT TAM_ConfigLeave.* " & _
                       " FROM TAM_ConfigLeave" & _
                       " Where ID_company= " & M_Declared.LoginTime.ID_Company & " and ID_Leave=" & leaveType & " and  Leave_Level = " & j

                    Mydata.GetDataset(leaveSet, sqlStr, "TAM_Leave")
                    ' Only the first matching config row is used. No row, or any exception while
                    ' querying or converting, gives zero in both arrays for that type.
                    If leaveSet.Tables("TAM_Leave").Rows.Count > 0 Then
                        'M ทำงาน
                        LM(leaveType) = (Val(leaveSet.Tables("TAM_Leave").Rows(0)("LeaveD") & "") * M_Declared.LoginTime.HP_M _
                                         + Val(leaveSet.Tables("TAM_Leave").Rows(0)("LeaveH") & "") * 60 _
                                         + Val(leaveSet.Tables("TAM_Leave").Rows(0)("LeaveM") & ""))
                        'D ทำงาน
                        LD(leaveType) = (Val(leaveSet.Tables("TAM_Leave").Rows(0)("LeaveD") & "") * M_Declared.LoginTime.HP_D _
                                         + Val(leaveSet.Tables("TAM_Leave").Rows(0)("LeaveH") & "") * 60 _
                                         + Val(leaveSet.Tables("TAM_Leave").Rows(0)("LeaveM") & ""))
                    Else
                        LM(leaveType) = 0
                        LD(leaveType) = 0
                    End If
                Catch ex As Exception
                    LM(leaveType) = 0
                    LD(leaveType) = 0
                End Try
            Next
            ' Type 21 has no lookup and is stored as zero in both columns for every level.
            LM(21) = 0
            LD(21) = 0
            cExecute = New connExecute
            cExecute.BeginTransaction()
            ' There are 42 placeholders: computer name, level, then an LM/LD pair for each type
            ' from 2 to 21 in column order.
            cmdsqlStr = "insert into  TAP_tmpLeaveConfig(Computer_Name, Leave_Level, LM2, LD2, LM3, LD3, LM4, LD4, LM5, LD5, LM6, LD6, LM7, LD7, LM8, LD8, LM9, LD9, LM10, LD10, LM11, LD11, LM12, LD12, LM13, LD13, LM14, LD14, LM15, LD15, LM16, LD16, LM17, LD17, LM18, LD18, LM19, LD19, LM20, LD20 , LM21, LD21    )" & _
                    "values(?,?,?,?,?,?,?,? ,?,? ,?,? ,?,? ,?,? ,?,? ,?,? ,?,? ,?,? ,?,? ,?,? ,?,? ,?,? ,?,? ,?,? ,?,? ,?,?  ,?,?  )   "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NV", Com_name)
            cExecute.sqlParameter_Value("@p2", "NM", j)
            cExecute.sqlParameter_Value("@p3", "NM", LM(2))
            cExecute.sqlParameter_Value("@p4", "NM", LD(2))
            cExecute.sqlParameter_Value("@p5", "NM", LM(3))
            cExecute.sqlParameter_Value("@p6", "NM", LD(3))
            ' @p3 to @p6 cover types 2 and 3, and the loop goes on from @p7 with LM then LD for
            ' each type, so type 21 ends at @p42.
            k = 7
            For i = 4 To 21
                cExecute.sqlParameter_Value("@p" & k, "NM", LM(i))
                k = k + 1
                cExecute.sqlParameter_Value("@p" & k, "NM", LD(i))
                k = k + 1
            Next i
            ' Each level's row is committed separately, giving six inserts after the delete.
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Next

    End Sub

End Class
