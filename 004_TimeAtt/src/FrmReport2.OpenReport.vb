Imports System.Data.SqlClient

Partial Public Class FrmReport2
    Inherits System.Windows.Forms.Form

    ''' <summary>The first and last day the report reads (@d1 and @d2; @d3 is the day after @d2).</summary>
    Dim rD1, rD2 As Date
    Dim _Group(3) As String
    Dim _SGroup(3) As Integer
    Dim _NGroup(3) As Integer

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            OpenReport()
        Catch ex As Exception
            MessageBox.Show("" & TMsg.ไม่สามารถเปิดรายงานได้ & Chr(13) & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>The report groupings, as on FrmReport; the list is read again when the dialog closes.</summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New FrmGroupReport
        f.ShowDialog()
        LoadGroups()
    End Sub

    Private Sub LoadGroups()
        LoadTableMaster.TAM_GroupReport(ds_Table, da_Table)
        mcc_GroupReport.SetDataBinding(ds_Table, "TAM_GroupReport")
        If mcc_GroupReport.Text = "" AndAlso ds_Table.Tables("TAM_GroupReport").Rows.Count > 0 Then
            mcc_GroupReport.Value = ds_Table.Tables("TAM_GroupReport").Rows(0).Item("P_Name")
        End If
    End Sub

    ''' <summary>
    ''' Shows the report the menu chose (rpt_Name, Case_, Code_Report) as FrmReport.OpenReport does: its
    ''' layout under Reports\ReportTime, its formula fields and the tables it reads for the people chosen
    ''' on the form and the days ccb1 to ccb2. The leave-form layouts (Case_ 1 and 2) read the leave
    ''' forms; the web time-entry check and the check-ins (VSTCS) read the time entries made on the web
    ''' (TAP_TimeInOut_Approve), the check-ins with the pictures Cal_Pic gathers. A report name that no
    ''' case names opens nothing.
    ''' </summary>
    Public Sub OpenReport()
        Dim R As C_ReportName = ModulBut.Report_Name
        Dim rpt As String = "", table As String = "", source As String = "", sourceWh As String = "", sortBy As String = ""
        Select Case rpt_Name
            Case R.รายงานรูปแบบใบลา
                rpt = "rptLeaveFormat_" & Case_ & ".rpt"
                table = "TAP_LeaveForm"
                source = " INNER JOIN TAP_LeaveForm ON PNT_Person.PersonID = TAP_LeaveForm.PersonID "
                sourceWh = " and TAP_LeaveForm.Leave_DateS <= @d2 and TAP_LeaveForm.Leave_DateE >= @d1 " & ApproveWhere("TAP_LeaveForm")
                sortBy = "TAP_LeaveForm.Leave_DateS"
            Case "รายงานตรวจสอบข้อมูลการลงเวลา (Web)", "VSTCS"
                rpt = If(rpt_Name = "VSTCS", "rptCheckinPicture.rpt", "rptTimeInOutWeb_" & Code_Report & ".rpt")
                table = "TAP_TimeInOut_Approve"
                source = " INNER JOIN TAP_TimeInOut_Approve ON PNT_Person.PersonCardID = TAP_TimeInOut_Approve.ID_Card "
                sourceWh = " and TAP_TimeInOut_Approve.DateInOut >= @d1 and TAP_TimeInOut_Approve.DateInOut < @d3 and TAP_TimeInOut_Approve.StatusDel = 0 "
                sortBy = "TAP_TimeInOut_Approve.DateInOut"
        End Select
        If rpt = "" Then Exit Sub
        rpt = rpt.Replace("_.rpt", ".rpt")

        LoginTime.Ck_ReportISO(Code_Report & "")
        Dim Wh_NoResig As String = If(CheckBox10.Checked, LoginTime.L_Wh_NoResig, LoginTime.L_Wh)
        Dim wh As String = _Wh() & empType()
        Dim order As String = ReportOrder()
        rD1 = ccb1.Value.Date
        rD2 = ccb2.Value.Date
        Dim title As String = txtReportName.Text.Trim

        Dim _Report As New FrmReportView
        _Report._ReportFile = New ReportClass
        _Report._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\" & rpt)
        _Report._ReportFile.Refresh()
        Dim f As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinitions = _Report._ReportFile.DataDefinition.FormulaFields
        f("TigerNo").Text = "'" & T_TigerNo & "'"
        f("ISONo").Text = "'" & T_ISONo & "'"
        f("S_Detail").Text = If(ck_Detail.Checked, "1", "2")
        f("TXT_ReportName").Text = "'" & title & "  " & Format(rD1, "dd/MMM/yyyy") & " - " & Format(rD2, "dd/MMM/yyyy") & "'"
        f("TXT_Company").Text = "'" & If(RadioButton2.Checked, LoginTime.CompanyE, LoginTime.Company_Name) & "'"
        For i As Integer = 1 To 3
            ' A missing group level repeats the nearest level above it, as on FrmReport.
            Dim g As Integer = i
            Do While g > 1 AndAlso _Group(g) = ""
                g -= 1
            Loop
            f("_Group" & i).Text = "'' & " & _Group(g)
            f("_NGroup" & i).Text = _NGroup(i) & ""
            If i > 1 Then f("_SGroup" & i).Text = _SGroup(i) & ""
        Next

        _Report._ReportFile._Master_Table("PNM_Cmb1,PNM_Cmb2,PNM_Cmb3,PNM_Cmb4,PNM_Cmb5,PNM_Cmb6,PNM_Initial,PNM_Position,TAM_Leave")
        Dim s_From As String = " FROM PNT_Person INNER JOIN PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID INNER JOIN PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID INNER JOIN PNM_Cmb3 ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID " &
            "INNER JOIN PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID INNER JOIN PNM_Cmb6 ON PNT_Person.Cmb6ID = PNM_Cmb6.Cmb6ID " &
            "INNER JOIN PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID INNER JOIN PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID "
        ReportRows(_Report, "PNT_Person", "SELECT PNT_Person.* " & s_From & Wh_NoResig & " " & wh & order & "PNT_Person.PersonCode")
        Dim rows As DataTable = ReportRows(_Report, table, "SELECT " & table & ".* " & s_From & source & Wh_NoResig & " " & wh & sourceWh & order & "PNT_Person.PersonCode, " & sortBy)
        If rpt_Name = "VSTCS" Then
            ' Cal_Pic reads the pictures of the report's own check-ins, named by the query it is handed.
            Dim ids As String = String.Join(",", rows.Rows.Cast(Of DataRow).Select(Function(x) CDec(x("ID_TimeInOut")).ToString()))
            cry1.SQLQuery = " FROM TAP_TimeInOut_Approve WHERE ID_TimeInOut IN (" & If(ids = "", "0", ids) & ")"
            Cal_Pic()
            ReportRows(_Report, "Tmp_PicCheckinout", "SELECT * FROM Tmp_PicCheckinout")
        End If

        _Report.DisplayTree = False
        _Report.Show()
    End Sub

    ''' <summary>
    ''' Reads the group, new-page, language and employee choices into _Group, _NGroup and _SGroup and
    ''' gives back the ORDER BY of the chosen groups, level by level, ending in a comma.
    ''' </summary>
    Private Function ReportOrder() As String
        Dim torE As String = If(rdoTorE.Checked, "T", "E")
        Dim newPage() As CheckBox = {Nothing, cknewp1, cknewp2, cknewp3}
        Dim order As String = ""
        For i As Integer = 1 To 3
            Dim g As String = mcc_GroupReport.DropDownList.GetValue("Group" & i) & ""
            _Group(i) = _getGroupFomulareport(g, torE)
            _NGroup(i) = If(newPage(i).Checked, 2, 1)
            _SGroup(i) = If(_Group(i) = "", 2, 1)
            If _getGroupOrderby(g) <> "" Then order &= _getGroupOrderby(g) & ","
        Next
        Return " Order by " & order
    End Function

    ''' <summary>
    ''' Gives the report table name the rows of sql, run with the report's days (@d1, @d2 and @d3 the
    ''' day after @d2).
    ''' </summary>
    Private Function ReportRows(ByVal r As FrmReportView, ByVal name As String, ByVal sql As String) As DataTable
        Dim p() As SqlParameter = {New SqlParameter("@d1", rD1), New SqlParameter("@d2", rD2), New SqlParameter("@d3", rD2.AddDays(1))}
        Dim t As DataTable = da_Table.GetDataTable(sql, name, p)
        r._ReportFile._SetTable(name, t)
        Return t
    End Function

    ''' <summary>
    ''' The form status boxes as a condition on table: approved (A), not approved (N), waiting (P and the
    ''' approval steps), and deleted forms only when CheckBox9 is ticked.
    ''' </summary>
    Private Function ApproveWhere(ByVal table As String) As String
        Return FrmReport.ApproveWhere(table, ckL1.Checked, ckL2.Checked, ckL3.Checked, CheckBox9.Checked)
    End Function
End Class
