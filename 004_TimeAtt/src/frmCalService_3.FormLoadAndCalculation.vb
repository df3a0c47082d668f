' Calculates a monthly service allowance from daily work records and shows it in grids. On load
' the form fills the month list, restores grid layouts and sets the captions of the six Cmb name
' columns. Pressing Show rebuilds the tables and then runs Cal, Cal_sum, Cal_sumEmp and SaveToDB
' in that order. Cal turns each person's work records for the chosen month into Service rows,
' giving units per day for each product group, plus one ServicePerson row per person. Cal_sum
' reads those Service rows, totals them per ServiceBranch row and splits each branch's daily
' budget among the people flagged for it. All tables share the ds_Table dataset, and xgp1, xgp2
' and XtraProgressBar1 show progress while the loops run.
Imports Microsoft.Office.Interop
Imports ClosedXML
Imports ClosedXML.Excel
Imports System.Drawing
Partial Public Class frmCalService_3
    Inherits System.Windows.Forms.Form

    Dim LoadTableMaster As ConnLoadTableMaster

    Private Sub frmExportExcel_SolleVik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddConditionalFormatting()

        ckcomboEmp = False

        ' TAM_Month must be in ds_Table before mccMonth is bound to it further down.
        LoadTableMaster.TAM_Month(ds_Table)
        Load_DataSelect()

        grd_Detail.Tables(0).Columns("Cmb1NameT").Caption = M_Declared.LoginTime.L_Cmb1
        grd_Detail.Tables(0).Columns("Cmb2NameT").Caption = M_Declared.LoginTime.L_Cmb2
        grd_Detail.Tables(0).Columns("Cmb3NameT").Caption = M_Declared.LoginTime.L_Cmb3
        grd_Detail.Tables(0).Columns("Cmb4NameT").Caption = M_Declared.LoginTime.L_Cmb4
        grd_Detail.Tables(0).Columns("Cmb5NameT").Caption = M_Declared.LoginTime.L_Cmb5
        grd_Detail.Tables(0).Columns("Cmb6NameT").Caption = M_Declared.LoginTime.L_Cmb6

        ' Only the Year of this picker is used, so it defaults to the current year.
        ccmYear.Value = Now
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")

        EXGrid.LoadSavedLayout(grd_Detail, Me.Name)
        EXGrid.LoadSavedLayout(grdEmp, Me.Name + "_grdEmp")
        LoadGx()
        LoadGxEmp()

        grdEmp.Tables(0).Columns("Cmb1NameT").Caption = M_Declared.LoginTime.L_Cmb1
        grdEmp.Tables(0).Columns("Cmb2NameT").Caption = M_Declared.LoginTime.L_Cmb2
        grdEmp.Tables(0).Columns("Cmb3NameT").Caption = M_Declared.LoginTime.L_Cmb3
        grdEmp.Tables(0).Columns("Cmb4NameT").Caption = M_Declared.LoginTime.L_Cmb4
        grdEmp.Tables(0).Columns("Cmb5NameT").Caption = M_Declared.LoginTime.L_Cmb5
        grdEmp.Tables(0).Columns("Cmb6NameT").Caption = M_Declared.LoginTime.L_Cmb6

    End Sub


    Private ckcomboEmp As Boolean

#Region " Windows Form Designer generated code "

    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel

    Friend WithEvents BtnShow As System.Windows.Forms.Button


#End Region
    Sub Cal()

        Try
            ' Each clear is wrapped so that a table not yet present in ds_Table does not stop the
            ' run. BtnShow_Click also clears the same three tables just before calling Cal.
            ds_Table.Tables("Service").Rows.Clear()
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("ServicePerson").Rows.Clear()
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("ServiceBranch").Rows.Clear()
        Catch ex As Exception

        End Try

        ' The loop below reads PNT_Person, so it must be filled by this point. Its row count sets
        ' the progress total.
        Load_personProcess()  '*โหลด Person
        LoadTAP_ConfigServiceBrilanix()


        
        Dim lngRecNo(2) As Long
        Dim adoR, adoR1, newRow As DataRow
        Dim dv As DataView
        Dim dt As DataTable
        Dim ab As Integer


        Call M_Num.ckTE()

        lngRecNo(0) = 0
        lngRecNo(1) = 0
        lngRecNo(2) = 0
        XtraProgressBar1.BarValue = 0


        lngRecNo(0) = ds_Table.Tables("PNT_Person").Rows.Count

        xgp1.Visible = True
        xgp2.Visible = True
        dv = New DataView

        Dim dStartDate, dnextDate As Date

        ' The range runs from the first to the last day of the chosen month, inclusive. For month
        ' 2 of a leap year it ends on the 29th.
        dStartDate = New Date(ccmYear.Value.Year, mccMonth.Value, 1)
        dnextDate = dStartDate.AddMonths(1).AddDays(-1)

        For Each adoR In ds_Table.Tables("PNT_Person").Rows
            lngRecNo(1) = lngRecNo(1) + 1
            ' The percentage is the current person's position over the total. For the 25th of 200
            ' persons it is Int(12.5) = 12. Persons whose position is a multiple of 10 skip the
            ' update.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If lngRecNo(1) Mod 10 <> 0 Then
                    XtraProgressBar1.BarValue = Int(lngRecNo(1) / lngRecNo(0) * 100)
                End If
            End If

            ' DoEvents lets the form repaint the progress bar between persons. The caller disables
            ' BtnShow so that it cannot start a second run meanwhile.
            Application.DoEvents()
            Try
                ' The table is cleared for each person so that rows from the previous person
                ' cannot remain in the table that is grouped below.
                ds_Table.Tables("TAP_WorkPigeon").Clear()
            Catch ex As Exception

            End Try

            ' Only days with S1 > 0 inside the month are fetched. The join supplies the group name
            ' Cmb4NameT for each record.
            sqlStr = "select TAP_WorkPigeon.*,PNM_Cmb4.Cmb4NameT " & " " & _
            " FROM  TAP_WorkPigeon INNER JOIN PNM_Cmb4 ON TAP_WorkPigeon.TAM_GroupProduct1ID =  PNM_Cmb4.Cmb4ID " & _
            " Where  TAP_WorkPigeon.S1>0 " & _
                        " and  TAP_WorkPigeon.work_Date>='" & M_Num.ConvertDate(dStartDate) & "' and TAP_WorkPigeon.work_Date<='" & M_Num.ConvertDate(dnextDate) & "' and  TAP_WorkPigeon.PersonID =" & adoR.Item("Personid")
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_WorkPigeon", False)
            If ds_Table.Tables("TAP_WorkPigeon").Rows.Count > 0 Then
                dv = New DataView(ds_Table.Tables("TAP_WorkPigeon"))
                ' Taking distinct TAM_GroupProduct1ID values gives one Service row per product
                ' group the person worked in. Two groups give two rows.
                dt = dv.ToTable(True, "TAM_GroupProduct1ID")
                For Each adoR1 In dt.Rows
                    newRow = ds_Table.Tables("Service").NewRow
                    newRow.Item("PersonId") = adoR("PersonId")
                    newRow.Item("PersonCode") = adoR("PersonCode")

                    newRow.Item("Name_Surname") = adoR("Name_Surname")
                    newRow("Cmb1NameT") = adoR("Cmb1NameT")
                    newRow("Cmb2NameT") = adoR("Cmb2NameT")
                    newRow("Cmb3NameT") = adoR("Cmb3NameT")
                    newRow("Cmb4NameT") = adoR("Cmb4NameT")
                    newRow("Cmb5NameT") = adoR("Cmb5NameT")
                    newRow("Cmb6NameT") = adoR("Cmb6NameT")
                    newRow("EmpTypeNameT") = adoR("EmpTypeNameT")
                    newRow("LevelT") = adoR("LevelT")
                    newRow.Item("Y_") = ccmYear.Value.Year
                    newRow.Item("M_") = mccMonth.Value
                    newRow.Item("JG") = adoR("JG")
                    ' Appending "" lets a null JG compare as an empty string, so it falls to Case
                    ' Else with GroupID 0. Cal_sum matches GroupID against the branch rows.
                    Select Case adoR.Item("JG") & ""
                        Case "Service(ตำแหน่งเล็ก)"
                            newRow.Item("GroupID") = 1
                        Case "Service(ตำแหน่งใหญ่)"
                            newRow.Item("GroupID") = 2
                        Case Else
                            newRow.Item("GroupID") = 0
                    End Select

                    newRow.Item("CMBID") = adoR1("TAM_GroupProduct1ID")
                    ' The view is refiltered to this one group. Item(0) always exists because the
                    ' id was taken from the same table.
                    dv.RowFilter = "TAM_GroupProduct1ID=" & adoR1("TAM_GroupProduct1ID")


                    newRow.Item("CMBName") = dv.Item(0).Item("Cmb4NameT")

                    For ab = 0 To dv.Count - 1
                        ' The day of the month picks the column. A record on the 15th writes S1
                        ' into D15 and S2 into CkService15. If a group has two records on the same
                        ' day, the later one overwrites the earlier.
                        newRow.Item("D" & dv.Item(ab).Item("work_Date").day) = dv.Item(ab).Item("S1")
                        newRow.Item("CkService" & dv.Item(ab).Item("work_Date").day) = dv.Item(ab).Item("S2")

                    Next

                    newRow.Item("TotalBudgetLorbetor") = 0
                    newRow.Item("CompanyId") = 0
                    ds_Table.Tables("Service").Rows.Add(newRow)
                Next
            Else
                ' With no qualifying records the person still gets one placeholder row, with CMBID
                ' 0 and no day values.
                newRow = ds_Table.Tables("Service").NewRow
                newRow.Item("PersonId") = adoR("PersonId")
                newRow.Item("PersonCode") = adoR("PersonCode")

                newRow.Item("Name_Surname") = adoR("Name_Surname")
                newRow("Cmb1NameT") = adoR("Cmb1NameT")
                newRow("Cmb2NameT") = adoR("Cmb2NameT")
                newRow("Cmb3NameT") = adoR("Cmb3NameT")
                newRow("Cmb4NameT") = adoR("Cmb4NameT")
                newRow("Cmb5NameT") = adoR("Cmb5NameT")
                newRow("Cmb6NameT") = adoR("Cmb6NameT")
                newRow("EmpTypeNameT") = adoR("EmpTypeNameT")
                newRow("LevelT") = adoR("LevelT")
                newRow.Item("Y_") = ccmYear.Value.Year
                newRow.Item("M_") = mccMonth.Value
                newRow.Item("JG") = adoR("JG")
                Select Case adoR.Item("JG") & ""
                    Case "Service(ตำแหน่งเล็ก)"
                        newRow.Item("GroupID") = 1
                    Case "Service(ตำแหน่งใหญ่)"
                        newRow.Item("GroupID") = 2
                    Case Else
                        newRow.Item("GroupID") = 0
                End Select
                newRow.Item("TotalBudgetLorbetor") = 0

                newRow.Item("CompanyId") = 0
                newRow.Item("CMBID") = 0
                ds_Table.Tables("Service").Rows.Add(newRow)
            End If

            ' Every person gets exactly one ServicePerson row, however many groups they have.
            newRow = ds_Table.Tables("ServicePerson").NewRow
            newRow.Item("PersonId") = adoR("PersonId")
            newRow.Item("PersonCode") = adoR("PersonCode")

            newRow.Item("Name_Surname") = adoR("Name_Surname")
            newRow.Item("CompanyId") = 0
            newRow.Item("Y_") = ccmYear.Value.Year
            newRow.Item("M_") = mccMonth.Value
            newRow("Cmb1NameT") = adoR("Cmb1NameT")
            newRow("Cmb2NameT") = adoR("Cmb2NameT")
            newRow("Cmb3NameT") = adoR("Cmb3NameT")
            newRow("Cmb4NameT") = adoR("Cmb4NameT")
            newRow("Cmb5NameT") = adoR("Cmb5NameT")
            newRow("Cmb6NameT") = adoR("Cmb6NameT")
            newRow("EmpTypeNameT") = adoR("EmpTypeNameT")
            newRow("LevelT") = adoR("LevelT")
            newRow.Item("JG") = adoR("JG")
            Select Case adoR.Item("JG") & ""
                Case "Service(ตำแหน่งเล็ก)"
                    newRow.Item("GroupID") = 1
                Case "Service(ตำแหน่งใหญ่)"
                    newRow.Item("GroupID") = 2
                Case Else
                    newRow.Item("GroupID") = 0
            End Select
            newRow.Item("TotalBudgetLorbetor") = 0
            ds_Table.Tables("ServicePerson").Rows.Add(newRow)

        Next
        xgp1.Visible = False
        xgp2.Visible = False

        ' The grid is bound only after the loop has filled Service.
        Me.grd_Detail.SetDataBinding(ds_Table, "Service")  'Show Filed ใน Gride
    End Sub
    Sub Cal_sum()
        Dim lngRecNo(2) As Long
        Dim adoR As DataRow
        Dim dv As DataView
        Dim x, Y As Integer

        Call M_Num.ckTE()

        lngRecNo(0) = 0
        lngRecNo(1) = 0
        lngRecNo(2) = 0
        XtraProgressBar1.BarValue = 0

        xgp1.Visible = True
        xgp2.Visible = True

        Dim strdate As New Date(ccmYear.Value.Year, mccMonth.Value, 1)
        Dim NEXTEdate As Date = strdate.AddMonths(1)
        ' tDay is the number of days in the month, for example 28 in a non-leap February. The
        ' daily budget below is TotalBudget / tDay, so 9000 over 30 days gives DayLorbetor 300,
        ' formatted with CkDigi.
        Dim tDay As Double = DateDiff(DateInterval.Day, strdate, NEXTEdate)

        ' Each ServiceBranch row must already carry GroupID, CMBID and TotalBudget, which the
        ' filter and the division use.
        lngRecNo(0) = ds_Table.Tables("ServiceBranch").Rows.Count
        For Each adoR In ds_Table.Tables("ServiceBranch").Rows
            lngRecNo(1) = lngRecNo(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then

                If lngRecNo(1) Mod 10 <> 0 Then

                    XtraProgressBar1.BarValue = Int(lngRecNo(1) / lngRecNo(0) * 100)

                End If

            End If
            Application.DoEvents()
            adoR.Item("TotalDay") = tDay
            adoR.Item("DayLorbetor") = Format((adoR.Item("TotalBudget")) / tDay, CkDigi)
            adoR.Item("TotalBudgetLorbetor") = 0

            ' The loop always runs to 31. In a shorter month no Service row has a positive value
            ' for the missing days, so those days stay 0 and end up blank.
            For Y = 1 To 31

                adoR.Item("D" & Y) = 0
                adoR.Item("B" & Y) = 0
                Dim budgetSum As Double = 0

                Try

                    dv = New DataView(ds_Table.Tables("Service"))
                    ' For a branch with GroupID 1 and CMBID 5, the filter for day 15 is GroupID=1
                    ' and CMBID=5 and D15>0. A null GroupID or CMBID breaks the filter text, and
                    ' the exception is swallowed, leaving the day at 0.
                    dv.RowFilter = "GroupID=" & adoR.Item("GroupID") & " and CMBID=" & adoR.Item("CMBID") & " and D" & Y & ">0 "

                    For x = 0 To dv.Count - 1
                        budgetSum += dv(x)("D" & Y)

                    Next
                    adoR.Item("D" & Y) = budgetSum
                    ' Nothing is shared out on a day when nobody in the group worked, or when the
                    ' daily budget is not positive.
                    If budgetSum > 0 And adoR.Item("DayLorbetor") > 0 Then

                        For x = 0 To dv.Count - 1
                            Dim ckSer As Boolean = Val(dv(x)("CkService" & Y) & "") > 0

                            If ckSer Then

                                ' Each qualifying person's share of the day budget is DayLorbetor
                                ' divided by the group's total units that day, times the person's
                                ' own units. For example, with DayLorbetor 300, a day total of 6 and a
                                ' person with 2, the share is 100. Only rows with CkService > 0
                                ' get a share, but every row with units counts in the total, so
                                ' the B sum can be less than DayLorbetor.
                                dv(x)("B" & Y) = Format((adoR.Item("DayLorbetor") / adoR.Item("D" & Y)) * dv(x)("D" & Y), "#.0000")
                                ' The branch's B column for the day accumulates the shares written
                                ' into the person rows.
                                adoR.Item("B" & Y) += dv(x)("B" & Y)
                            End If
                     
                        Next
                    End If
                Catch ex As Exception


                End Try


                ' The day's amount is added before zeros are replaced by DBNull, because adding a
                ' DBNull value would fail.
                adoR.Item("TotalBudgetLorbetor") += adoR.Item("B" & Y)


                ' Zero days are set to DBNull so that the grid shows them as blank cells.
                If adoR.Item("D" & Y) = 0 Then adoR.Item("D" & Y) = DBNull.Value
                If adoR.Item("B" & Y) = 0 Then adoR.Item("B" & Y) = DBNull.Value
            Next

        Next

        xgp1.Visible = False
        xgp2.Visible = False

        Me.grdBranch.SetDataBinding(ds_Table, "ServiceBranch")  'Show Filed ใน Gride
    End Sub


    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        ' The calculation needs a chosen month, because Cal and Cal_sum build the date range from
        ' mccMonth.Value.
        If mccMonth.Text = "" Then
            MessageBox.Show("กรุณาเลือกเดือน", TMsg.คำเตือน, MessageBoxButtons.OK)
        Else
            ' The button stays disabled for the whole run. The Finally block re-enables it and
            ' hides the progress panels even if a step throws.
            BtnShow.Enabled = False
            Try
            CrateTable()
            ' The grids are unbound before their tables are cleared and refilled. Cal and Cal_sum
            ' rebind grd_Detail and grdBranch when they finish.
            grd_Detail.DataSource = Nothing
            grdBranch.DataSource = Nothing
            grdEmp.DataSource = Nothing
            Try
                ds_Table.Tables("Service").Rows.Clear()
            Catch ex As Exception

            End Try
            Try
                ds_Table.Tables("ServicePerson").Rows.Clear()
            Catch ex As Exception

            End Try
            Try
                ds_Table.Tables("ServiceBranch").Rows.Clear()
            Catch ex As Exception

            End Try
            ' The order is required: Cal fills Service, which Cal_sum reads to fill ServiceBranch,
            ' and the results are then passed to Cal_sumEmp and SaveToDB.
            Call Cal()
            Call Cal_sum()
            Call Cal_sumEmp()

            Call SaveToDB()
            Finally
                xgp1.Visible = False
                xgp2.Visible = False
                BtnShow.Enabled = True
            End Try
            ' This line and the log entry run only if the calculation completed, because an
            ' exception leaves through the Finally block without reaching here.
            Load_person_Show()

            ' The log entry records the calculated year and month text as the old value, with an
            ' empty new value.
            Old_DaTA = " " & ccmYear.Value.Year & "/" & mccMonth.Text
            New_DaTA = ""
            Call UpdateLogfile("คำนวน Service", Old_DaTA, New_DaTA, "")

        End If
    End Sub

End Class
