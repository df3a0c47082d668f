' Prints an evaluation detail report through the cry1 Crystal Reports control when Button11 is
' clicked. The handler first checks that month, year and number are filled in. It then builds a
' WHERE clause from those values and from optional code range, person code and company filters. It
' wraps that clause in a fixed FROM clause of joins and runs the report with the resulting query.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports CrystalDecisions.Shared
Imports Janus.Windows.Common
Imports Janus.Windows.GridEX
Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form


    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim reportfrom As New FrmReportView

        reportfrom._ReportFile = New ReportClass

        ' The ODBC connection string is built from the module-level TUID and TPW values, so the
        ' report runs with whatever credentials those hold when the button is clicked.
        cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW & ""
        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetailkata2018.rpt"
        cry1.WindowShowGroupTree = True

        Dim str As String
        str = ""

        ' Each of the three required fields shows the same message, focuses the empty control and
        ' exits before any query is built.
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
            Exit Sub
        End If

        If cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
            Exit Sub
        End If

        If Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
            Exit Sub
        End If

        Dim str2 As String
        str2 = ""
        ' The year value is shifted by 543 and only its last two digits go to formula 6. For
        ' example, 2018 becomes 2561, which yields '61'.
        str2 = (Val(cmbYear.Text) + 543)
        cry1.Formulas(6) = "ykata = '" & Microsoft.VisualBasic.Right(str2, 2) & "' "


        ' Quotes in the number are doubled so it stays a valid SQL string literal. Month and year
        ' are inserted as unquoted numeric values.
        str = " Where   EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "'       " & str

        ' With both codes given the filter is an inclusive range. With only one given it becomes
        ' an exact match on that code.
        If MultiColumnCombo1.Text <> "" And MultiColumnCombo2.Text <> "" Then
            str = str & " and  EVP_MainEvolution.mev_code >= '" & Replace(MultiColumnCombo1.Text, "'", "''") & "'  and  EVP_MainEvolution.mev_code <= '" & Replace(MultiColumnCombo2.Text, "'", "''") & "'    "
        Else
            If MultiColumnCombo1.Text <> "" Then
                str = str & " and EVP_MainEvolution.mev_code  = '" & Replace(MultiColumnCombo1.Text, "'", "''") & "'   "
            End If
            If MultiColumnCombo2.Text <> "" Then
                str = str & " and EVP_MainEvolution.mev_code  = '" & Replace(MultiColumnCombo2.Text, "'", "''") & "'   "
            End If
        End If

        If str <> "" Then
            If TextBox1.Text <> "" Then
                str = str & " and PNT_Person.PersonCode = '" & Replace(TextBox1.Text, "'", "''") & "'"
            End If
        End If

        ' The company filter applies only when strmal is "SG", and it tests the person joined
        ' through mev_evl (PNT_Person_1), not the evaluated person.
        If strmal = "SG" Then
            If MultiColumnCombo3.Text <> "" Then
                str = str & " and PNT_Person_1.CompanyID = " & MultiColumnCombo3.Value & " "
            End If
        End If

        ' This adds the person code condition, or starts a WHERE clause if none exists yet.
        If TextBox1.Text <> "" Then
            If str <> "" Then
                str = str & " and PNT_Person.PersonCode = '" & Replace(TextBox1.Text, "'", "''") & "'"
            Else
                str = "where  PNT_Person.PersonCode = '" & Replace(TextBox1.Text, "'", "''") & "'"
            End If


        End If

        ' The joins use the ODBC outer-join escape syntax. The single INNER JOIN to PNM_Cmb2 drops
        ' any person whose Cmb2ID has no matching row.
        str = "FROM    { oj (((((((((((((EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id)     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id)     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID)     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id)     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id)     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID)     LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id)     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID)     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id)     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID)     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID)     INNER JOIN PNM_Cmb2 PNM_Cmb2 ON        PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID)     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID)     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id} " & str & " "


        cry1.WindowState = Crystal.WindowStateConstants.crptMaximized
        cry1.SQLQuery = str
        ' Setting Action to 1 runs the report with the query assigned just above. Reset afterwards
        ' clears the control's settings before the next click.
        cry1.Action = 1
        cry1.Reset()

    End Sub

End Class
