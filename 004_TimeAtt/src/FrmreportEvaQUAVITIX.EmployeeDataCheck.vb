' Looks up one employee's evaluation records for a chosen month, year and number, and shows them
' in GridEX1 with colour cues for missing data. Button5 first turns the typed employee code into a
' personid among rows with Resignstatus = 1. It then unions three evaluation tables, filtered by
' period, number and code prefix, and binds the result to the grid inside GroupBox7. The two
' queries pass state through the class-level sql, ds_table, perid and chksetnamet, so perid must
' be set before the second query is built. Button14 unbinds the grid and hides the group again,
' and CheckBox3 toggles a separate set of filter controls.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports Janus.Windows

Imports Microsoft.Office.Interop.Word

Imports Janus.Windows.CalendarCombo
Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes CheckBox3 exclusive with CheckBox1 and CheckBox2, and shows the two combos, both
    ''' labels, TextBox1 and Button11 only while it is checked; unchecking hides them all again.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            CheckBox1.Checked = False
            CheckBox2.Checked = False
            MultiColumnCombo1.Visible = True
            MultiColumnCombo2.Visible = True
            Label8.Visible = True
            Label7.Visible = True
            TextBox1.Visible = True
            Button11.Visible = True
        Else
            MultiColumnCombo1.Visible = False
            MultiColumnCombo2.Visible = False
            Label8.Visible = False
            Label7.Visible = False
            TextBox1.Visible = False
            Button11.Visible = False
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Inputs are checked in order and only the first empty one is reported; the employee code
        ' check moves no focus, while the other three move focus to the empty control.
        If TextBox2.Text = "" Then
            MsgBox("กรุณาระบุรหัสพนักงาน")
        ElseIf ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
        ElseIf cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
        ElseIf Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
        Else

            ' Single quotes in the code are doubled so the value stays inside the SQL string
            ' literal.
            sql = "SELECT personid from Pnt_person where personcode = '" + TextBox2.Text.Replace("'", "''") + "' and Resignstatus = 1  "
            Try
                ' Clearing is wrapped because on the first run the table does not exist yet, so
                ' Tables returns Nothing and Clear throws; that error is ignored.
                ds_table.Tables("perCol4_5row").Clear()
            Catch ex As Exception

            End Try
            Try
                da.GetDataset(ds_table, sql, "perCol4_5row", False)


                ' Only the first matching row is used; if none matches, Rows(0) throws and perid
                ' becomes Nothing, and the query below is still built and run with it.
                perid = ds_table.Tables("perCol4_5row").Rows(0).Item("personid")

            Catch ex As Exception
                perid = Nothing
            End Try


            ' Three SELECTs of the same shape, one per evaluation table, each limited to its own
            ' mev_code prefix (CORP, PER, MAN) plus the chosen month, year, number and perid.
            ' Month and year values are inserted unquoted, while the number and perid are quoted.
            ' UNION also drops rows repeated across the three parts, and each part puts the
            ' evaluator's PersonCode and the EVM_SetEvolution form name in front of its own
            ' columns.
            sql = "SELECT distinct PNT_Person_1.PersonCode as รหัสหัวหน้า , EVM_SetEvolution.set_name as ชื่อแบบฟอร์ม,    EVP_MainEvolutionBySeftFarmper.*        FROM            EVP_MainEvolutionBySeftFarmper LEFT OUTER JOIN                         PNT_Person AS PNT_Person_1 ON EVP_MainEvolutionBySeftFarmper.mev_evl = PNT_Person_1.PersonID LEFT OUTER JOIN                         PNT_Person ON EVP_MainEvolutionBySeftFarmper.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         EVM_SetEvolution ON EVP_MainEvolutionBySeftFarmper.set_id = EVM_SetEvolution.set_id   where   EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & "   and EVP_MainEvolutionBySeftFarmper.mev_no = '" & Txtno.Text.Replace("'", "''") & "'  " & _
              "and          EVP_MainEvolutionBySeftFarmper.mev_code LIKE 'CORP%' and  EVP_MainEvolutionBySeftFarmper.personid = '" & perid & "' " & _
              "union SELECT distinct PNT_Person_1.PersonCode as รหัสหัวหน้า , EVM_SetEvolution.set_name as ชื่อแบบฟอร์ม,    EVP_MainEvolutionBySeftFarmMA.*        FROM            EVP_MainEvolutionBySeftFarmMA LEFT OUTER JOIN                         PNT_Person AS PNT_Person_1 ON EVP_MainEvolutionBySeftFarmMA.mev_evl = PNT_Person_1.PersonID LEFT OUTER JOIN                         PNT_Person ON EVP_MainEvolutionBySeftFarmMA.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         EVM_SetEvolution ON EVP_MainEvolutionBySeftFarmMA.set_id = EVM_SetEvolution.set_id   where   EVP_MainEvolutionBySeftFarmMA.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmMA.yea_id = " & cmbYear.Value & "   and EVP_MainEvolutionBySeftFarmMA.mev_no = '" & Txtno.Text.Replace("'", "''") & "'  " & _
              "and          EVP_MainEvolutionBySeftFarmMA.mev_code LIKE 'PER%' and  EVP_MainEvolutionBySeftFarmMA.personid = '" & perid & "' " & _
              "Union  SELECT distinct PNT_Person_1.PersonCode as รหัสหัวหน้า , EVM_SetEvolution.set_name as ชื่อแบบฟอร์ม,    EVP_MainEvolutionBySeftFarmPO.*        FROM            EVP_MainEvolutionBySeftFarmPO LEFT OUTER JOIN                         PNT_Person AS PNT_Person_1 ON EVP_MainEvolutionBySeftFarmPO.mev_evl = PNT_Person_1.PersonID LEFT OUTER JOIN                         PNT_Person ON EVP_MainEvolutionBySeftFarmPO.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         EVM_SetEvolution ON EVP_MainEvolutionBySeftFarmPO.set_id = EVM_SetEvolution.set_id   where   EVP_MainEvolutionBySeftFarmPO.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmPO.yea_id = " & cmbYear.Value & "   and EVP_MainEvolutionBySeftFarmPO.mev_no = '" & Txtno.Text.Replace("'", "''") & "'  " & _
              "and          EVP_MainEvolutionBySeftFarmPO.mev_code LIKE 'MAN%' and  EVP_MainEvolutionBySeftFarmPO.personid = '" & perid & "'"


            Try
                ds_table.Tables("Col4_5row").Clear()
            Catch ex As Exception

            End Try
            ' Records whether the load itself succeeded, so only a failed load shows an error; a
            ' later failure, such as reading row 0 of an empty result, is swallowed after the grid
            ' is already bound.
            Dim queryLoaded As Boolean = False
            Try
                chksetnamet = ""
                da.GetDataset(ds_table, sql, "Col4_5row", False)
                queryLoaded = True
                GroupBox7.Visible = True
                GridEX1.DataSource = ds_table.Tables("Col4_5row")
                TextBox3.Text = ""
                TextBox29.Text = ""
                GridEX1.RetrieveStructure()

                ' Keeps the first row's form name for the bold red rule below; with no rows this
                ' throws, leaving chksetnamet as the empty string set above.
                chksetnamet = ds_table.Tables("Col4_5row").Rows(0).Item("ชื่อแบบฟอร์ม")

            Catch ex As Exception
                If Not queryLoaded Then
                    MsgBox(ex.Message)
                End If
            End Try


            Try
                ' Each rule styles one column: an empty form name turns yellow, an empty
                ' mev_sumpoint blue, and an empty mev_evl or set_id red with black text; any
                ' exception in this block is ignored.
                Dim ctre As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns("ชื่อแบบฟอร์ม"), ConditionOperator.IsEmpty, Nothing)
                ctre.FormatStyle.BackColor = Color.Yellow
                ctre.TargetColumn = GridEX1.RootTable.Columns("ชื่อแบบฟอร์ม")
                GridEX1.RootTable.FormatConditions.Add(ctre)
                GridEX1.Refresh()


                ' Rows whose form name equals the first row's value go bold red; unlike the other
                ' rules, this one sets no TargetColumn.
                ctre = New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns("ชื่อแบบฟอร์ม"), ConditionOperator.Equal, chksetnamet)
                ctre.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
                ctre.FormatStyle.ForeColor = Color.Red
                GridEX1.RootTable.FormatConditions.Add(ctre)



                ctre = New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns("mev_sumpoint"), ConditionOperator.IsEmpty, Nothing)
                ctre.FormatStyle.BackColor = Color.Blue
                ctre.TargetColumn = GridEX1.RootTable.Columns("mev_sumpoint")
                GridEX1.RootTable.FormatConditions.Add(ctre)
                GridEX1.Refresh()


                ctre = New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns("mev_evl"), ConditionOperator.IsEmpty, Nothing)
                ctre.FormatStyle.BackColor = Color.Red
                ctre.FormatStyle.ForeColor = Color.Black
                ctre.TargetColumn = GridEX1.RootTable.Columns("mev_evl")
                GridEX1.RootTable.FormatConditions.Add(ctre)
                GridEX1.Refresh()

                ctre = New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns("set_id"), ConditionOperator.IsEmpty, Nothing)
                ctre.FormatStyle.BackColor = Color.Red
                ctre.FormatStyle.ForeColor = Color.Black
                ctre.TargetColumn = GridEX1.RootTable.Columns("set_id")
                GridEX1.RootTable.FormatConditions.Add(ctre)
                GridEX1.Refresh()


                GridEX1.Refresh()
            Catch ex As Exception

            End Try
        End If


    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        ' Undoes what Button5 shows; ds_table keeps its rows until the next lookup clears them.
        GridEX1.DataSource = Nothing

        GroupBox7.Visible = False

    End Sub


    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.SelectionChanged
        ' Repaints the grid on every selection change.
        GridEX1.Refresh()
    End Sub


End Class
