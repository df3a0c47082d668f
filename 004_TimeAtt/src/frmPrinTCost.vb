' Builds and launches cost reports for one month of job-cost rows in tmp_CostJob, where the year
' and month come from Y_ and M_. On load the form fills an employee picker and a first-level
' product group picker from that month's rows. Closing the group picker fills the second-level
' product picker for the chosen group. The print button turns the pickers and check boxes into
' extra WHERE clauses, chooses a report file from the checked R option, passes period labels and
' flags as report formulas, and hands the FROM/WHERE/ORDER BY text to cry1. Y_, M_ and TName must
' be set before the form loads, because every query and period date uses them.
Imports Janus.Windows.GridEX
Imports System.Data.OleDb.OleDbConnection
Imports System.Data.OleDb.OleDbDataAdapter
Public Class frmPrinTCost
    ''' <summary>
    ''' Set by the caller before the form loads. M_ must be 1 to 12 and Y_ a valid year, or building
    ''' the month's first day in the print handler throws.
    ''' </summary>
    Public Y_, M_ As Integer
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Fills named tables of ds_Table through GetDataset, using the shared adoConn connection.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Hold the picker values as Doubles, which are then concatenated straight into the filter SQL.
    ''' </summary>
    Dim section, Job As Double
    ''' <summary>
    ''' Appended to the report title formula.
    ''' </summary>
    Public TName As String
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim Group, sqlOrderBy, sqlDate As String
        Group = ""
        sqlOrderBy = ""
        sqlDate = ""
        Dim T1, T2, T3, T4, T5 As String
        T1 = ""
        T2 = ""
        T3 = ""
        T4 = ""
        T5 = ""
        ' First day of the chosen month; the three periods below are offsets from it.
        Dim m1 As New Date(Y_, M_, 1)
        Dim Sday1, EDay2, SDay2, EDay2_1, SDay3, EDay3 As Date
        'p1
        Sday1 = m1.AddMonths(-1).AddDays(15)
        EDay2_1 = m1.AddDays(-1)
        'p2
        SDay2 = m1
        EDay2 = m1.AddDays(14)
        'p3
        SDay3 = m1.AddDays(15)
        EDay3 = m1.AddMonths(1).AddDays(-1)
        'p1
        T1 = Format(Sday1, "dd/MM/yyyy") & " - " & Format(EDay2_1, "dd/MM/yyyy")
        'p2
        T2 = Format(SDay2, "dd/MM/yyyy") & " - " & Format(EDay2, "dd/MM/yyyy")
        'p3
        T3 = Format(SDay3, "dd/MM/yyyy") & " - " & Format(EDay3, "dd/MM/yyyy")
        'p4
        T4 = "เงินเดือน  " & Y_ & "/" & M_
        'p5
        T5 = "ค่าแรง " & Format(SDay3, "dd/MM/yyyy") & " - " & Format(EDay3, "dd/MM/yyyy")
        ' Value is read even when a picker is empty; the filter is added only when the picker's
        ' Text is non-empty.
        section = Me.mcc_Group.Value
        Job = Me.Mcc_Product.Value
        ' Group collects clauses that each begin with " and", so they can be appended after the
        ' Y_/M_ condition in any order. In the If/Else forms below, both branches yield the same
        ' text.
        If Not Me.mcc_Group.Text = "" Then Group = " and  tmp_CostJob.TAM_GroupProduct1ID=  " & section
        If Not Me.Mcc_Product.Text = "" Then
            If Group = "" Then
                Group = " and  tmp_CostJob.TAM_GroupProduct2ID=  " & Job
            Else
                Group = Group & " and  tmp_CostJob.TAM_GroupProduct2ID=  " & Job
            End If
        End If
        ' The TypeID filter applies only when exactly one box is ticked. Ticking both or neither
        ' shows both types.
        If Me.CheckBox1.Checked <> Me.CheckBox2.Checked Then
            If CheckBox1.Checked = True Then
                If Group = "" Then Group = " and  tmp_CostJob.TypeID= 'In Direct' " Else Group = Group & " and  tmp_CostJob.TypeID= 'In Direct' "
            End If
            If Me.CheckBox2.Checked = True Then
                If Group = "" Then Group = " and  tmp_CostJob.TypeID= 'Direct' " Else Group = Group & " and  tmp_CostJob.TypeID= 'Direct' "
            End If
        End If
        If Not Me.mccS_Emp.Text = "" Then
            If Group = "" Then Group = " and  tmp_CostJob.PersonID=  " & mccS_Emp.Value Else Group = Group & " and  tmp_CostJob.PersonID=  " & mccS_Emp.Value
        End If
        ' The report connects through the cperson DSN with the logged-in user's ID and password.
        cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
        ' R1, R2 and R4 differ only in report file and share the same ordering; they then fall to
        ' the Else branch below.
        If R1.Checked = True Then
            cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\Syvotor\rptTimeCost.rpt"
            sqlOrderBy = "Order by  TAM_GroupProduct1.NameProduct "
        End If
        If R2.Checked = True Then
            cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\Syvotor\rptTimeCost2.rpt"
            sqlOrderBy = "Order by  TAM_GroupProduct1.NameProduct "
        End If
        If R4.Checked = True Then
            cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\Syvotor\rptTimeCost3.rpt"
            sqlOrderBy = "Order by  TAM_GroupProduct1.NameProduct "
        End If
        ' R6 also joins PNM_Cmb2 through the person, sorts by its name first and keeps only rows
        ' that have a first-level group.
        If R6.Checked = True Then
            cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\Syvotor\rptTimeCost3Non.rpt"
            sqlOrderBy = "Order by   PNM_Cmb2.Cmb2NameT,TAM_GroupProduct1.NameProduct "
            If Group = "" Then Group = " and  tmp_CostJob.TAM_GroupProduct1ID >0  " Else Group = Group & " and  tmp_CostJob.TAM_GroupProduct1ID >0  "
            ' Clears the S_DI flag so a value from an earlier R3/R5 run is not carried into this
            ' report.
            cry1.Formulas(100) = ""

            cry1.Formulas(1) = "TXT_Company =  ' " & M_Declared.LoginTime.Company_Name & " '"
            cry1.Formulas(2) = "TXT_ReportName =  'รายงานสรุปต้นทุน ประจำเดือน " & TName & "'"
            ' The report formulas get 1 when the box is ticked, else 2.
            If C1.Checked = True Then cry1.Formulas(6) = "S_Detail = 1" Else cry1.Formulas(6) = "S_Detail = 2"
            If C2.Checked = True Then cry1.Formulas(7) = "S_Job = 1" Else cry1.Formulas(7) = "S_Job = 2"
            cry1.Formulas(8) = "T1 = '" & T1 & "'"
            cry1.Formulas(9) = "T2 = '" & T2 & "'"
            cry1.Formulas(10) = "T3 = '" & T3 & "'"
            cry1.Formulas(11) = "T4 = '" & T4 & "'"
            cry1.Formulas(12) = "T5 = '" & T5 & "'"
            ' Only the text from FROM onward is built. sqlDate is always empty here, so rows are
            ' limited by Y_, M_ and the Group clauses.
            sqlStr = "    FROM   tmp_CostJob LEFT OUTER JOIN  TAM_GroupProduct1 ON tmp_CostJob.TAM_GroupProduct1ID = TAM_GroupProduct1.TAM_GroupProduct1ID LEFT OUTER JOIN TAM_GroupProduct2 ON tmp_CostJob.TAM_GroupProduct2ID = TAM_GroupProduct2.TAM_GroupProduct2ID INNER JOIN  PNT_Person ON tmp_CostJob.PersonID = PNT_Person.PersonID   INNER Join PNM_Cmb2 AS PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID   Where   tmp_CostJob.Y_ = " & Y_ & "  and  tmp_CostJob.M_ = " & M_ & "   " & Group & sqlDate & sqlOrderBy
            cry1.SQLQuery = sqlStr
            ' Setting Action to 1 runs the report with the file, formulas and query set above.
            cry1.Action = 1
        Else
            cry1.Formulas(100) = ""
            ' R3 and R5 are per-employee reports that take the S_DI flag from CheckBox3 and no
            ' group restriction; any other option limits rows to those with a first-level group.
            If R3.Checked = True Or R5.Checked = True Then
                If R3.Checked = True Then
                    cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\Syvotor\rptTimeCostEmp.rpt"
                End If
                If R5.Checked = True Then
                    cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\Syvotor\rptTimeCostEmp3.rpt"
                End If
                If CheckBox3.Checked = True Then cry1.Formulas(100) = "S_DI = 1" Else cry1.Formulas(100) = "S_DI = 2"
            Else
                If Group = "" Then Group = " and  tmp_CostJob.TAM_GroupProduct1ID >0  " Else Group = Group & " and  tmp_CostJob.TAM_GroupProduct1ID >0  "
            End If

            cry1.Formulas(1) = "TXT_Company =  ' " & M_Declared.LoginTime.Company_Name & " '"
            cry1.Formulas(2) = "TXT_ReportName =  'รายงานสรุปต้นทุน ประจำเดือน " & TName & "'"
            If C1.Checked = True Then cry1.Formulas(6) = "S_Detail = 1" Else cry1.Formulas(6) = "S_Detail = 2"
            If C2.Checked = True Then cry1.Formulas(7) = "S_Job = 1" Else cry1.Formulas(7) = "S_Job = 2"
            cry1.Formulas(8) = "T1 = '" & T1 & "'"
            cry1.Formulas(9) = "T2 = '" & T2 & "'"
            cry1.Formulas(10) = "T3 = '" & T3 & "'"
            cry1.Formulas(11) = "T4 = '" & T4 & "'"
            cry1.Formulas(12) = "T5 = '" & T5 & "'"
            ' Same query as the R6 branch, but without the PNM_Cmb2 join.
            sqlStr = "    FROM   tmp_CostJob LEFT OUTER JOIN  TAM_GroupProduct1 ON tmp_CostJob.TAM_GroupProduct1ID = TAM_GroupProduct1.TAM_GroupProduct1ID LEFT OUTER JOIN TAM_GroupProduct2 ON tmp_CostJob.TAM_GroupProduct2ID = TAM_GroupProduct2.TAM_GroupProduct2ID INNER JOIN  PNT_Person ON tmp_CostJob.PersonID = PNT_Person.PersonID    Where   tmp_CostJob.Y_ = " & Y_ & "  and  tmp_CostJob.M_ = " & M_ & "   " & Group & sqlDate & sqlOrderBy
            cry1.SQLQuery = sqlStr
            cry1.Action = 1
        End If
    End Sub
    Private Sub frmPrinTCost_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Clears earlier rows before refilling; the empty Catch swallows the error raised when
            ' the table does not yet exist on first load.
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception
        End Try
        ' Lists each employee with cost rows in the month once, showing first and last name joined
        ' as NName.
        sqlStr = " SELECT  Distinct PNT_Person.PersonCode, PNT_Person.FnameT + ' ' + PNT_Person.LnameT AS NName, PNT_Person.PersonID  FROM   tmp_CostJob INNER JOIN    PNT_Person ON tmp_CostJob.PersonID = PNT_Person.PersonID    Where   tmp_CostJob.Y_ = " & Y_ & "  and  tmp_CostJob.M_ = " & M_ & " order by PNT_Person.PersonCode  "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        LoadGroup()
    End Sub
    Private Sub LoadGroup()
        Try
            ds_Table.Tables("TAM_GroupProduct1").Clear()
        Catch ex As Exception
        End Try
        ' Offers only groups that occur in the month's cost rows, ordered by code.
        sqlStr = " SELECT distinct  TAM_GroupProduct1.TAM_GroupProduct1ID,TAM_GroupProduct1.Code_,TAM_GroupProduct1.NameProduct,Code_ + ' ' + NameProduct as P_Name   FROM   tmp_CostJob INNER JOIN  TAM_GroupProduct1 ON tmp_CostJob.TAM_GroupProduct1ID = TAM_GroupProduct1.TAM_GroupProduct1ID    Where   tmp_CostJob.Y_ = " & Y_ & "  and  tmp_CostJob.M_ = " & M_ & " order by TAM_GroupProduct1.Code_  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_GroupProduct1", False)
        mcc_Group.SetDataBinding(ds_Table, "TAM_GroupProduct1")
    End Sub
    Private Sub mcc_Group_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_Group.CloseUp
        ' Refreshes the product list each time the group drop-down closes.
        LoadGroup2()
    End Sub
    Private Sub LoadGroup2()
        ' With no group chosen, the product list is left as it was.
        If Me.mcc_Group.Text = "" Then Exit Sub
        ' Clears the product choice so a product from the previous group is not used as a filter.
        Me.Mcc_Product.Text = ""
        Try
            ds_Table.Tables("TAM_GroupProduct2").Clear()
        Catch ex As Exception
        End Try
        ' Lists the second-level products that appear with the chosen group in that month.
        sqlStr = " SELECT Distinct TAM_GroupProduct2.TAM_GroupProduct2ID , TAM_GroupProduct2.Code_ ,  TAM_GroupProduct2.Name_,Code_ + ' ' +  Name_ as P_Name   FROM   tmp_CostJob INNER JOIN TAM_GroupProduct2 ON tmp_CostJob.TAM_GroupProduct2ID = TAM_GroupProduct2.TAM_GroupProduct2ID  Where  tmp_CostJob.Y_ = " & Y_ & "  and  tmp_CostJob.M_ = " & M_ & " and tmp_CostJob.TAM_GroupProduct1ID=" & mcc_Group.Value & " order by  TAM_GroupProduct2.Code_ "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_GroupProduct2", False)
        Mcc_Product.SetDataBinding(ds_Table, "TAM_GroupProduct2")
    End Sub

    Private Sub R4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R4.CheckedChanged

    End Sub
End Class
