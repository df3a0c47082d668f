' Drives the payroll time form: on load it highlights grid rows, fills the month and year pickers
' and binds the cost-job grid for the chosen period. LoadNavigation queries tmp_CostJob joined to
' product groups and persons for the selected year and month, then rebinds gexTime. Button1 fills
' six date pickers with half-month boundaries around the chosen month, and the toolbar only closes
' the form.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Windows.Forms
Imports Utility
Imports PELNONO_Payroll

Partial Public Class frm_Payroll
    Inherits System.Windows.Forms.Form

    Sub LoadLang()


    End Sub
    Private Sub frm_Payroll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim gdv As Janus.Windows.GridEX.GridEXFormatCondition
        ' Rows whose TypeID equals "Direct" get a LavenderBlush background.
        gdv = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("TypeID"), Janus.Windows.GridEX.ConditionOperator.Equal, "Direct")
        gdv.FormatStyle.BackColor = System.Drawing.Color.LavenderBlush
        gexTime.RootTable.FormatConditions.Add(gdv)
        LoadLang()

        ' Runs before mccMonth is bound, so it returns early while the month text is still empty.
        LoadNavigation()
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")

        ' The year list holds the current year and the two before it, with the current year
        ' selected.
        MccYear.Items.Clear()
        MccYear.Items.Add(Now.Year)
        MccYear.Items.Add(Now.AddYears(-1).Year)
        MccYear.Items.Add(Now.AddYears(-2).Year)
        MccYear.Text = Now.Year

        SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")

    End Sub
    Sub LoadNavigation()
        If (mccMonth.Text = "") Then Exit Sub

        Try
            ' Clear throws if the table is not in ds yet, and the exception is swallowed.
            ds.Tables("tmp_CostJob").Clear()
        Catch ex As Exception
        End Try

        sqlStr = " SELECT tmp_CostJob.*, TAM_GroupProduct1.NameProduct, TAM_GroupProduct2.Name_,  " & _
        "  PNT_Person.PersonCode , PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName  " & _
        "  FROM  tmp_CostJob INNER JOIN  TAM_GroupProduct2 ON tmp_CostJob.TAM_GroupProduct2ID = TAM_GroupProduct2.TAM_GroupProduct2ID " & _
        "  INNER JOIN PNT_Person ON tmp_CostJob.PersonID = PNT_Person.PersonID " & _
        "  INNER JOIN  TAM_GroupProduct1 ON TAM_GroupProduct2.TAM_GroupProduct1ID = TAM_GroupProduct1.TAM_GroupProduct1ID    " & _
        "  Where   tmp_CostJob.Y_ = " & Val(MccYear.Text) & "  and  tmp_CostJob.M_ = " & mccMonth.Value & "   "

        ' Refills tmp_CostJob in ds, and gexTime is then rebound to it.
        da_Navigation.GetDataset(ds, sqlStr, "tmp_CostJob", False)
        gexTime.SetDataBinding(ds, "tmp_CostJob")
    End Sub

    Sub CkloadData()

    End Sub
    Sub LoadData(ByVal ID As String)

    End Sub


    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Only tag 13 does anything; it closes the form.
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

    Private Sub frm_Payroll_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' CInt below would fail on an empty month.
        If (mccMonth.Text = "") Then Exit Sub

        G1.Visible = True
        G2.Visible = True
        ' For example, March 2024 gives C1 16 Feb, C2 29 Feb, C3 1 Mar, C4 15 Mar, C5 16 Mar and
        ' C6 31 Mar.
        Dim ckdate As New DateTime(CInt(MccYear.Text), CInt(mccMonth.Value), 1)
        C1.Value = ckdate.AddMonths(-1).AddDays(15)
        C2.Value = ckdate.AddDays(-1)
        C3.Value = ckdate
        C4.Value = ckdate.AddDays(14)
        C5.Value = ckdate.AddDays(15)
        C6.Value = ckdate.AddMonths(1).AddDays(-1)

        ' Disabled afterwards, so the ranges are filled only once per form instance.
        Button1.Enabled = False

    End Sub

End Class
