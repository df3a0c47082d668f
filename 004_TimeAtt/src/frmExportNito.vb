' Builds a per-employee attendance summary for the date range in ccb1 to ccb2 and passes it to an
' export dialog. Button1 runs Process_. Process_ loads the person list into ds_Table's
' "PNT_Person" table, runs two aggregate queries per person against TAM_TimeDay into the scratch
' table "ck", and fills one row of the "Export" table for that person. Leave totals become day
' counts by dividing by a per-day figure chosen by salary type, then rounding down to half days
' with Cut_SBVelvevex. Button3 copies "Export" into frmExportProcess, so it does nothing until
' Process_ has created that table.
#Region "Imports"
Imports System.Windows.Forms
Imports System.Data.SqlClient
#End Region


Public Class frmExportNito
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region
#Region " Dataset "
    Dim ds_Navigation As DataSet = New DataSet
    Dim da_Navigation As New Mydata(ModulClass.adoConn, "", "")
#End Region
#Region " Declare Load Master "
    Private LoadTableMaster As New ConnLoadTableMaster
    Private ds_Table As New DataSet
    Private da_Table As New Mydata(ModulClass.adoConn, "", "")
#End Region
    '###########################################################################################
    Dim ds As New DataSet
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(ModulClass.adoConn, "", "")

    '############### Public
    Dim CkAED As String
    Dim GNode As TreeNode
    Public tmpID As String
    Private GroupBy As String
    Private dr As DataRow
    Dim ck_Loaddata As Integer
#Region " Combo Date Time "
    Private ck_loadFirst As Boolean
#End Region
    '############### Declare Label Time
    Dim LabelTime(40) As String
    Dim InComeAutoTime(40) As String
    Dim i As Integer
    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False


    ''' <summary>
    ''' Both pickers start at the current moment, so the default range is today only, because
    ''' Process_ reads only the .Date part.
    ''' </summary>
    Private Sub frmExportNito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        ModuleLang.LoadLang()
        ccb2.Value = Now
        ccb1.Value = Now
        ccb1.Value = Now
        ccb2.Value = Now

    End Sub
    '###########################################################################################
    Private Sub frmExportNito_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ModulBut.FMain.Text = TMsg.ระบบเวลา
    End Sub
#Region "Process"
    ''' <summary>
    ''' The button stays disabled while the loop pumps messages through DoEvents, so a second click
    ''' cannot start an overlapping run. Finally re-enables it even if Process_ throws.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button1.Enabled = False
        Try
            Process_()
        Finally
            Button1.Enabled = True
        End Try
    End Sub
    Dim PgBar(2) As Long
    Public Sub Process_()

        Dim eRow As DataRow
        Try
            ' The table is added only on the first run. On later runs, adding a second table named
            ' "Export" throws, the empty Catch swallows it, and the existing table and schema are
            ' reused.
            Dim tableexport As New DataTable
            tableexport.TableName = "Export"
            tableexport.Columns.Add(New DataColumn("No", GetType(Integer)))
            tableexport.Columns.Add(New DataColumn("EmpID", GetType(String)))
            tableexport.Columns.Add(New DataColumn("Name", GetType(String)))
            tableexport.Columns.Add(New DataColumn("Surname", GetType(String)))
            tableexport.Columns.Add(New DataColumn("Position", GetType(String)))
            tableexport.Columns.Add(New DataColumn("Section", GetType(String)))
            tableexport.Columns.Add(New DataColumn("Division", GetType(String)))
            tableexport.Columns.Add(New DataColumn("Normal", GetType(Double)))
            tableexport.Columns.Add(New DataColumn("SickLeave", GetType(Double)))
            tableexport.Columns.Add(New DataColumn("PrivateLeave", GetType(Double)))
            tableexport.Columns.Add(New DataColumn("AnnalLeave", GetType(Double)))
            tableexport.Columns.Add(New DataColumn("OrdinationLeave", GetType(Double)))
            tableexport.Columns.Add(New DataColumn("MatenityLeave", GetType(Double)))
            tableexport.Columns.Add(New DataColumn("ContactGovernmentLeave", GetType(Double)))
            tableexport.Columns.Add(New DataColumn("MarryLeave", GetType(Double)))
            tableexport.Columns.Add(New DataColumn("FuneralLeave", GetType(Double)))
            tableexport.Columns.Add(New DataColumn("TakeCareofThewifeforMaternity", GetType(Double)))
            tableexport.Columns.Add(New DataColumn("SpecialLeaveforJapaness", GetType(Double)))
            tableexport.Columns.Add(New DataColumn("Early", GetType(Double)))
            tableexport.Columns.Add(New DataColumn("Late", GetType(Double)))
            ds_Table.Tables.Add(tableexport)
        Catch ex As Exception
        End Try

        Try
            ' Clearing drops the previous run's rows so the new rows are not appended after them.
            ds_Table.Tables("Export").Clear()
        Catch ex As Exception
        End Try

        '----------------
        Try
            ' The person table is emptied before reloading so the loop sees only this run's
            ' people. The error raised when the table does not exist yet is ignored.
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception
        End Try

        ' The select list, FROM clause and filter come from LoginTime, with salary type and dates
        ' added. Sorting by PersonCode makes "No" follow code order.
        sqlStr = LoginTime.sqlPersonName & "  ,PNT_Person.TypeProcessSalary " & _
                   "  ,PNT_Person.StartDate, PNT_Person.PassDate " & _
               LoginTime.sqlForm & LoginTime.L_Wh & _
               "   Order by PNT_Person.PersonCode"



        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)
        Dim i As Integer
        '----------------------------
        Dim PgBar(2) As Long

        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0

        XtraProgressBar1.BarValue = 0
        ' The total drives the percentage: with 200 people, the 50th gives Int(50 / 200 * 100) =
        ' 25. With zero rows the loop never runs, so nothing divides by zero.
        PgBar(0) = ds_Table.Tables("PNT_Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        i = 1
        For Each dr As DataRow In ds_Table.Tables("PNT_Person").Rows
            PgBar(1) = PgBar(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((PgBar(1) / PgBar(0)) * 100)
                XtraProgressBar1.TextBegin = dr("NName") & "..."
                XtraProgressBar1.BarPerformStep(False)
            End If

            eRow = ds_Table.Tables("Export").NewRow
            eRow("No") = i
            ' Appending "" turns DBNull into an empty string, so missing person fields do not
            ' throw.
            eRow("EmpID") = dr("PersonCode") & ""
            eRow("Name") = dr("FnameT") & ""
            eRow("Surname") = dr("LnameT") & ""
            eRow("Section") = dr("Cmb1NameT") & ""
            eRow("Division") = dr("Cmb2NameT") & ""
            eRow("Position") = dr("PositionNameT") & ""
            eRow("Surname") = dr("LnameT") & ""

            Try
                ds_Table.Tables("ck").Clear()
            Catch ex As Exception
            End Try
            Dim WH As String
            Dim HP_D As Double

            ' BETWEEN includes both ends of the picked date range.
            WH = " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(ccb1.Value.Date) & "' and '" & ConvertDate(ccb2.Value.Date) & "')  "

            sqlStr = "SELECT  sum(LeaveI1+LeaveD1) as L1,sum(LeaveI2+LeaveD2) as L2,sum(LeaveI3+LeaveD3) as L3,sum(LeaveI4+LeaveD4) as L4,sum(LeaveI5+LeaveD5) as L5,sum(LeaveI6+LeaveD6) as L6,sum(LeaveI7+LeaveD7) as L7,sum(LeaveI8+LeaveD8) as L8 ,sum(LeaveI9+LeaveD9) as L9 ,sum(LeaveI10+LeaveD10) as L10 , Sum(C_Late) As LE  ,Sum(C_Beforce) as BF  , sum(C_DayAbs_D) as AB   From TAM_TimeDay Where Personid=" & dr("Personid") & WH
            da_Table.GetDataset(ds_Table, sqlStr, "ck", False)


            ' The divisor converts summed leave into days; type "M" uses HP_M. For example, L1 =
            ' 720 with a divisor of 480 gives 1.5 days.
            If dr("TypeProcessSalary") & "" = "M" Then
                HP_D = LoginTime.HP_M
            Else
                HP_D = LoginTime.HP_D
            End If




            eRow("AnnalLeave") = Cut_SBVelvevex(Val(ds_Table.Tables("ck").Rows(0)("L1") & "") / HP_D)
            eRow("SickLeave") = Cut_SBVelvevex(Val(ds_Table.Tables("ck").Rows(0)("L2") & "") / HP_D)
            ' Absence (AB) is counted as private leave.
            eRow("PrivateLeave") = Cut_SBVelvevex((Val(ds_Table.Tables("ck").Rows(0)("L3") & "") + Val(ds_Table.Tables("ck").Rows(0)("AB") & "")) / HP_D)
            eRow("ContactGovernmentLeave") = Cut_SBVelvevex(Val(ds_Table.Tables("ck").Rows(0)("L4") & "") / HP_D)
            eRow("MatenityLeave") = Cut_SBVelvevex(Val(ds_Table.Tables("ck").Rows(0)("L5") & "") / HP_D)
            eRow("OrdinationLeave") = Cut_SBVelvevex(Val(ds_Table.Tables("ck").Rows(0)("L6") & "") / HP_D)
            eRow("MarryLeave") = Cut_SBVelvevex(Val(ds_Table.Tables("ck").Rows(0)("L7") & "") / HP_D)
            eRow("FuneralLeave") = Cut_SBVelvevex(Val(ds_Table.Tables("ck").Rows(0)("L8") & "") / HP_D)
            eRow("TakeCareofThewifeforMaternity") = Cut_SBVelvevex(Val(ds_Table.Tables("ck").Rows(0)("L9") & "") / HP_D)
            eRow("SpecialLeaveforJapaness") = Cut_SBVelvevex(Val(ds_Table.Tables("ck").Rows(0)("L10") & "") / HP_D)
            ' Early and late totals are copied as summed, without the day conversion or rounding.
            eRow("Early") = Val(ds_Table.Tables("ck").Rows(0)("BF") & "")
            eRow("Late") = Val(ds_Table.Tables("ck").Rows(0)("LE") & "")
            Try
                ds_Table.Tables("ck").Clear()
            Catch ex As Exception
            End Try

            WH = " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(ccb1.Value.Date) & "' and '" & ConvertDate(ccb2.Value.Date) & "')  "

            ' N counts the person's days with TypeOT 'N' in the range, and L5 here sums only over
            ' those days.
            sqlStr = "SELECT  Count(*) as N   , sum(LeaveI5+LeaveD5) as L5     From TAM_TimeDay Where TAM_TimeDay.TypeOT = 'N' and  Personid=" & dr("Personid") & WH
            da_Table.GetDataset(ds_Table, sqlStr, "ck", False)


            ' Maternity leave is subtracted only for its part on 'N' days. The other leave columns
            ' below are subtracted in full, and MatenityLeave itself is not subtracted again.
            eRow("Normal") = Val(ds_Table.Tables("ck").Rows(0)("N") & "") - Cut_SBVelvevex(Val(ds_Table.Tables("ck").Rows(0)("L5") & "") / HP_D)


            ' Example: N = 22, annual 1.5, sick 0.5 and all else 0 gives Normal = 20.
            eRow("Normal") = eRow("Normal") - eRow("AnnalLeave") - eRow("SickLeave") - eRow("PrivateLeave") - eRow("ContactGovernmentLeave")
            eRow("Normal") = eRow("Normal") - eRow("OrdinationLeave") - eRow("MarryLeave") - eRow("FuneralLeave") - eRow("TakeCareofThewifeforMaternity") - eRow("SpecialLeaveforJapaness")
            ' Leave spread over non-'N' days can push the result below zero, so it is clamped.
            If eRow("Normal") < 0 Then eRow("Normal") = 0
            ds_Table.Tables("Export").Rows.Add(eRow)

            ' DoEvents lets the progress bar and label repaint during the long loop.
            System.Windows.Forms.Application.DoEvents()
            i = i + 1
        Next


        ' Binding happens after the loop, so the grid shows the finished table.
        gexTime.SetDataBinding(ds_Table, "Export")

        MessageBox.Show("เตรียมข้อมูลเสร็จเรียบร้อย", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Keeps the whole part and reduces the fraction to .0 or .5 by its first two decimals: 1.73
    ''' gives CaseC = 173 \ 100 = 1 and CaseZ = 73, so 1.5; 1.2 gives CaseZ = 20, so 1. A value too
    ''' large for Long, such as an infinite quotient from a zero divisor, makes CLng throw and the
    ''' function returns 0.
    ''' </summary>
    Function Cut_SBVelvevex(ByVal caseB As Double) As Double
        Dim CaseC As Double
        Dim CaseZ As Double
        Dim CaseZC As Double
        Try

            CaseC = (CLng(Fix(caseB * 100))) \ 100
            CaseZ = ((caseB * 100) Mod 100)
            If (CaseZ >= 0 And CaseZ < 50) Then
                CaseZC = CaseC
            Else
                CaseZC = CaseC + 0.5
            End If
        Catch ex As Exception
            CaseZC = CaseZC
        End Try
        Cut_SBVelvevex = CaseZC
    End Function
#End Region

    Private ckcomboEmp As Boolean

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Before the first Process_ run there is no "Export" table, so nothing is exported.
        If ds_Table.Tables("Export") Is Nothing Then Exit Sub
        Dim f As New frmExportProcess
        ' The dialog gets a copy, so changes it makes do not touch the table bound to gexTime.
        f.ds_.Tables.Add(ds_Table.Tables("Export").Copy)
        f.gdxExport = gexTime
        f.Old_DaTA_ = "Export Excel"
        f.New_DaTA_ = Me.Name
        f.ShowDialog()
        ' ShowDialog does not dispose the form, so it is disposed here after the dialog closes.
        f.Dispose()
    End Sub
End Class
