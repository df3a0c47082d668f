' Recalculates evaluation scores from four percentage weights and then opens a Crystal report of
' the results, all from the Button3 click handler of the FrmreportEva form. It first tries to add
' the weight and score columns to the database. It then checks that the four weight boxes add up
' to 100, saves the weights to TN_Icom, and rewrites the weighted scores of each EVP_MainEvolution
' row for the chosen year, month and number. It finishes by building the report query from the
' form's filter controls and running the report. The steps share the form-level fields cmdsqlStr,
' cExecute, ds1 and cry1, and the order matters because the updates write to the columns that the
' first step adds.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Partial Public Class FrmreportEva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs schema setup, validation, saving the weights, the per-row recalculation and then the
    ''' report, in that fixed order. Any check that fails leaves through Exit Sub, so later steps
    ''' run only after the earlier ones succeed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Each ALTER TABLE sits in its own Try with an empty Catch, so an error such as the column
        ' already existing is ignored and the remaining statements still run. Each statement is
        ' sent the same way: set cExecute.sqlStr, call cmdConnection, then ExecuteNonQuery.
        Try
            cmdsqlStr = " ALTER TABLE  TN_Icom Add per1per    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  TN_Icom Add per2per    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  TN_Icom Add per3per    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  TN_Icom Add per4per    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' These statements add the EVP_MainEvolution columns that the loop below fills: tmf1 to
        ' tmf4 for the four weighted parts, pertmf4 for their sum, and memotmf for a text summary
        ' of the weights used.
        Try
            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add TMF1    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add TMF2    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add TMF3    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add TMF4    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add TMF1    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add TMF2    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add TMF3    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add perTMF4    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add memotmf   varchar (250)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' EVM_PersonEvaluation gets the same four weight columns as TN_Icom, so a person can have
        ' weights of their own. The loop reads them per person before falling back to the form's
        ' weights.
        Try
            cmdsqlStr = " ALTER TABLE  EVM_PersonEvaluation Add per1per    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_PersonEvaluation Add per2per    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_PersonEvaluation Add per3per    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_PersonEvaluation Add per4per    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' The total is computed before the empty-box checks, and Val turns an empty box into 0.
        ' The sum goes through CInt, so totals that round to 100 pass; for example 40 + 30 + 20 +
        ' 9.6 = 99.6 becomes 100.
        Dim tol As Integer = 0
        tol = CInt(Val(TextBox1.Text) + Val(TextBox2.Text) + Val(TextBox4.Text) + Val(TextBox5.Text))
        ' All four boxes must contain text, and 0 counts as valid input. The first empty box gets
        ' a message and the focus, and the handler stops without saving anything.
        If TextBox1.Text = "" Then
            MsgBox("ไม่อนุญาติให้ว่าง หากไม่มีค่าให้ระบุ0")
            TextBox1.Focus()
            Exit Sub
        End If
        If TextBox2.Text = "" Then
            MsgBox("ไม่อนุญาติให้ว่าง หากไม่มีค่าให้ระบุ0")
            TextBox2.Focus()
            Exit Sub
        End If
        If TextBox4.Text = "" Then
            MsgBox("ไม่อนุญาติให้ว่าง หากไม่มีค่าให้ระบุ0")
            TextBox4.Focus()
            Exit Sub
        End If
        If TextBox5.Text = "" Then
            MsgBox("ไม่อนุญาติให้ว่าง หากไม่มีค่าให้ระบุ0")
            TextBox5.Focus()
            Exit Sub
        End If
        ' The weights are shares of 100. For example 40, 30, 20 and 10 pass, while 40, 30, 20 and
        ' 20 (total 110) stop the handler here.
        If Val(tol) <> 100 Then
            MsgBox("เปอร์เซ็นรวมไม่เท่ากัน 100 กรุณาระบุใหม่")
            Exit Sub
        End If

        ' This UPDATE has no WHERE clause, so every row of TN_Icom receives the four weights. The
        ' values come from Val, so non-numeric text is written as 0.
        Try
            cmdsqlStr = "update  TN_Icom  set per1per = " & Val(TextBox1.Text) & ",per2per = " & Val(TextBox2.Text) & ",per3per = " & Val(TextBox4.Text) & ",per4per = " & Val(TextBox5.Text) & "  "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' The weights are already saved at this point, so a missing month, year or number below
        ' stops only the recalculation and the report.
        MsgBox("บันทึกสำเร็จ")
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

        Dim dtstart As Double
        Dim convert(2) As Long
        Dim strSQL As String

        ' Selects the evaluation rows to recalculate by year, evaluation number and month, using
        ' the combo box values and Val of Txtno.
        strSQL = "select *   from  EVP_MainEvolution where  EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                    "  and  EVP_MainEvolution.mev_no = " & Val(Txtno.Text) & _
                    "  and EVP_MainEvolution.mon_id = " & ccmMonth.Value & ""

        ' The Clear call sits in a Try because Tables("Cploop1") returns Nothing before the table
        ' has ever been filled. The NullReferenceException raised on that first run is ignored.
        Try
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception
        End Try
        dac.GetDataset(ds1, strSQL, "Cploop1", False)
        dtstart = 0
        convert(0) = 0
        convert(1) = 0
        convert(2) = 0
        ' convert(0) holds the row total and convert(1) counts processed rows; together they give
        ' the progress percentage.
        convert(0) = ds1.Tables("Cploop1").Rows.Count
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0
        Dim loopValue As Double
        ' Each EVP_MainEvolution row gets four weighted parts and their sum, all written back to
        ' that same row identified by mev_id. The part variables are reset to 0 for every row, so
        ' a row whose points cannot be read never inherits values from the previous row.
        For Each drd As DataRow In ds1.Tables("Cploop1").Rows
            Dim drda As DataRow = drd
            loopValue = 0

            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True
            Dim tmf1 As Double = 0
            Dim pertmf4 As Double = 0
            Dim tmf2 As Double = 0
            Dim perp1 As Double = 0
            Dim sumtmf As Double
            ' DoEvents lets the form repaint the progress bar and group box while this long loop
            ' runs on the UI thread.
            Application.DoEvents()
            convert(1) = convert(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' The percentage is truncated with Int. For example, after 3 of 12 rows the bar is
                ' set to Int(3 / 12 * 100) = 25.
                XtraProgressBar1.BarValue = CInt(Int((convert(1) / convert(0)) * 100))

                XtraProgressBar1.TextBegin = "คำนวนการประเมินทั้งปีและส่วนโบนัส...   "

                XtraProgressBar1.BarPerformStep(False)

            End If

            ' Looks for weights stored for this person, keeping only rows where all four are
            ' filled in. When such a row exists, it overrides the weights typed on the form.
            strSQL = "SELECT   *  from EVM_PersonEvaluation  where Personid = " & drda("personid") & " and" & _
            "  Per1per is not null and  Per2per is not null and  Per3per is not null and  Per4per is not null "
            Try
                ds1.Tables("update4per").Clear()
            Catch ex As Exception
            End Try
            Try
                dac.GetDataset(ds1, strSQL, "update4per", False)
                ' Only the first matching row is used, and any further rows for the same person
                ' are ignored.
                If ds1.Tables("update4per").Rows.Count <> 0 Then
                    Dim per1per As Double
                    Dim per3per As Double
                    Dim per4per As Double
                    Dim per2per As Double
                    ' Each stored weight is read in its own Try. A value that cannot be converted
                    ' to Double becomes 0, which the checks below treat as "no contribution from
                    ' this part".
                    Try
                        per1per = ds1.Tables("update4per").Rows(0)("Per1per")
                    Catch ex As Exception
                        per1per = 0
                    End Try

                    Try
                        per2per = ds1.Tables("update4per").Rows(0)("Per2per")
                    Catch ex As Exception
                        per2per = 0
                    End Try
                    Try
                        per3per = ds1.Tables("update4per").Rows(0)("Per3per")
                    Catch ex As Exception
                        per3per = 0
                    End Try

                    Try
                        per4per = ds1.Tables("update4per").Rows(0)("Per4per")
                    Catch ex As Exception
                        per4per = 0
                    End Try

                    ' Each part is weight times final points divided by 100. For example, per1per
                    ' = 40 and Finalpointp1 = 80 give tmf1 = 40 * 80 / 100 = 32. A weight of 0
                    ' skips the multiplication, and a point column that is missing or cannot be
                    ' read also yields 0.
                    If per1per = 0 Then
                        tmf1 = 0
                    Else
                        Try
                            tmf1 = ((per1per * (drda("Finalpointp1"))) / 100)
                        Catch ex As Exception
                            tmf1 = 0
                        End Try
                    End If

                    If per2per = 0 Then
                        tmf2 = 0
                    Else
                        Try
                            tmf2 = ((per2per * ((drda("Finalpointp2")))) / 100)
                        Catch ex As Exception
                            tmf2 = 0
                        End Try
                    End If

                    If per3per = 0 Then
                        perp1 = 0
                    Else
                        Try
                            perp1 = ((per3per * (drda("Finalpointp3"))) / 100)
                        Catch ex As Exception

                            perp1 = 0
                        End Try
                    End If
                    If per4per = 0 Then
                        pertmf4 = 0
                    Else
                        Try
                            pertmf4 = ((per4per * (drda("Finalpoint"))) / 100)
                        Catch ex As Exception
                            pertmf4 = 0
                        End Try
                    End If

                    ' The sum of the four parts is the total score. Continuing the example, 32 +
                    ' 24 + 15 + 7 = 78 is stored in the pertmf4 column.
                    sumtmf = tmf1 + tmf2 + perp1 + pertmf4
                    Dim memo1 As String
                    ' The memo records which source supplied the weights: this branch uses the
                    ' person's stored weights, and the other branch prefixes the form's weights.
                    ' Both list the four percentages in order.
                    memo1 = "รายบุคคล " & " 1. " & per1per & " % 2. " & per2per & " % " & " 3. " & per3per & " % " & " 4. " & per4per & " %"
                    Try
                        ' The names do not line up with the columns: perp1 is written to tmf3,
                        ' pertmf4 to tmf4, and the sum sumtmf to the pertmf4 column.
                        cmdsqlStr = "update  EVP_MainEvolution  set tmf1 = " & tmf1 & ",tmf2 = " & tmf2 & ",tmf3 = " & perp1 & ",tmf4 = " & pertmf4 & " , pertmf4 = " & sumtmf & _
                            " , memoTMF = '" & memo1 & "'  where mev_id = " & drda("mev_id") & "  "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception
                        ' A failed update shows the error, hides the progress controls and stops
                        ' the handler at this row, so the rows after it are left unprocessed.
                        MsgBox(ex.Message)
                        GroupBox1.Visible = False
                        XtraProgressBar1.Visible = False
                        Exit Sub
                    End Try
                Else
                    ' Without stored weights, the person's parts use the form's weights with the
                    ' same formula. For example, TextBox2 = 30 and Finalpointp2 = 80 give tmf2 =
                    ' 24.
                    If Val(TextBox1.Text) = 0 Then
                        tmf1 = 0
                    Else
                        Try
                            tmf1 = ((Val(TextBox1.Text) * (drda("Finalpointp1"))) / 100)
                        Catch ex As Exception
                            tmf1 = 0
                        End Try
                    End If
                    If Val(TextBox2.Text) = 0 Then
                        tmf2 = 0
                    Else
                        Try
                            tmf2 = ((Val(TextBox2.Text) * ((drda("Finalpointp2")))) / 100)
                        Catch ex As Exception
                            tmf2 = 0
                        End Try
                    End If
                    If Val(TextBox4.Text) = 0 Then
                        perp1 = 0
                    Else
                        Try
                            perp1 = ((Val(TextBox4.Text) * (drda("Finalpointp3"))) / 100)
                        Catch ex As Exception
                            perp1 = 0
                        End Try
                    End If

                    If Val(TextBox5.Text) = 0 Then
                        pertmf4 = 0
                    Else
                        Try
                            pertmf4 = ((Val(TextBox5.Text) * (drda("Finalpoint"))) / 100)
                        Catch ex As Exception
                            pertmf4 = 0
                        End Try
                    End If
                    sumtmf = tmf1 + tmf2 + perp1 + pertmf4
                    Dim memo1 As String
                    ' This memo takes the raw text of the boxes rather than their Val values, so
                    ' the text appears exactly as it was typed.
                    memo1 = "ระบบ " & " 1. " & TextBox1.Text & " % 2. " & TextBox2.Text & " % " & " 3. " & TextBox4.Text & " % " & " 4. " & TextBox5.Text & " %"

                    Try
                        ' Single quotes in the memo are doubled so the SQL string literal stays
                        ' closed.
                        cmdsqlStr = "update  EVP_MainEvolution  set tmf1 = " & tmf1 & ",tmf2 = " & tmf2 & ",tmf3 = " & perp1 & ",tmf4 = " & pertmf4 & " , pertmf4 = " & sumtmf & _
                            " , memotmf = '" & Replace(memo1, "'", "''") & "'  where mev_id = " & drda("mev_id") & "  "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        GroupBox1.Visible = False
                        XtraProgressBar1.Visible = False
                        Exit Sub
                    End Try
                End If
            Catch ex As Exception
                ' This outer Catch covers the lookup of per-person weights and anything else in
                ' the row that has no Catch of its own. It ends the handler in the same way as a
                ' failed update.
                MsgBox(ex.Message)
                GroupBox1.Visible = False
                XtraProgressBar1.Visible = False
                Exit Sub
            End Try

        Next

        ' The completion message is reached only when every row was processed without an exception
        ' escaping to the handlers above.
        MsgBox("คำนวนเรียบร้อย")

        GroupBox1.Visible = False

        XtraProgressBar1.Visible = False
        ' Button11 is enabled only after a successful recalculation.
        Button11.Enabled = True

        Dim frm As New FrmReportView
        frm._ReportFile = New ReportClass
        ' The legacy Crystal control connects through the ODBC DSN cperson, using the stored user
        ' id and password. The report file is loaded from the Reports folder under the
        ' application's startup directory.
        cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW & ""
        cry1.ReportFileName = Application.StartupPath & "\Reports\reporttime\Report_EvaluationDetail1stdTMF.rpt"

        cry1.WindowShowGroupTree = False
        Dim strPrompt, strwhere As String
        strPrompt = ""
        strwhere = ""
        ' The mev_code filter is an inclusive range when both combo boxes are filled. When only
        ' one is filled, it is an equality test on that code. The quotes in the codes are doubled
        ' before they go into the literals. This report filter does not reuse the year, month and
        ' number chosen for the recalculation.
        If MultiColumnCombo1.Text <> "" And MultiColumnCombo2.Text <> "" Then
            strPrompt = " EVP_MainEvolution.mev_code >= '" & Replace(MultiColumnCombo1.Text, "'", "''") & "'  and  EVP_MainEvolution.mev_code <= '" & Replace(MultiColumnCombo2.Text, "'", "''") & "'    "
        Else
            If MultiColumnCombo1.Text <> "" Then
                strPrompt = " EVP_MainEvolution.mev_code  = '" & Replace(MultiColumnCombo1.Text, "'", "''") & "'   "
            End If
            If MultiColumnCombo2.Text <> "" Then
                strPrompt = " EVP_MainEvolution.mev_code  = '" & Replace(MultiColumnCombo2.Text, "'", "''") & "'   "
            End If
        End If


        ' When a code filter exists, the clause already starts with Where, so the set conditions
        ' are appended with "and". Otherwise the first condition has to open the clause with
        ' "where".
        If strPrompt <> "" Then
            strwhere = " Where  " & strPrompt
            ' A checked radio button keeps only the sets whose matching flag (set_one, set_two or
            ' set_three) equals 1. With none checked and TypeProcess equal to 143, all three
            ' flagged kinds are excluded. With any other TypeProcess, no set condition is added.
            If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
                If LoginTime.TypeProcess = 143 Then
                    strwhere = strwhere & " and EVM_SetEvolution.set_one <> 1 and EVM_SetEvolution.set_two <> 1 and EVM_SetEvolution.set_three <> 1"
                Else
                End If
            Else
                If RadioButton1.Checked = True Then
                    strwhere = strwhere & " and EVM_SetEvolution.set_one = 1 "
                ElseIf RadioButton2.Checked = True Then
                    strwhere = strwhere & " and EVM_SetEvolution.set_two = 1 "
                ElseIf RadioButton3.Checked = True Then
                    strwhere = strwhere & " and EVM_SetEvolution.set_three = 1 "
                End If
            End If
        Else
            ' This branch uses the same radio-button rules but starts the clause itself. With no
            ' code filter, no radio button checked and a TypeProcess other than 143, strwhere
            ' stays empty and the report is not filtered here.
            If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False Then
                If LoginTime.TypeProcess = 143 Then
                    strwhere = strwhere & " where EVM_SetEvolution.set_one <> 1 and EVM_SetEvolution.set_two <> 1 and EVM_SetEvolution.set_three <> 1 "
                Else
                End If
            Else
                If RadioButton1.Checked = True Then
                    strwhere = strwhere & " where EVM_SetEvolution.set_one = 1 "
                ElseIf RadioButton2.Checked = True Then
                    strwhere = strwhere & " where EVM_SetEvolution.set_two = 1 "
                ElseIf RadioButton3.Checked = True Then
                    strwhere = strwhere & " where EVM_SetEvolution.set_three = 1 "
                End If
            End If

        End If

        ' The MultiColumnCombo3 value filters on the evaluator's person row, PNT_Person_1, which
        ' is joined on mev_evl. When strMal is "SG" the filter uses CompanyID; otherwise it uses
        ' Cmb1ID. Checking whether strwhere is empty decides between "and" and "where".
        If strMal = "SG" Then
            If MultiColumnCombo3.Text <> "" Then
                If strwhere <> "" Then
                    strwhere = strwhere & " and PNT_Person_1.CompanyID = " & MultiColumnCombo3.Value & " "
                Else
                    strwhere = strwhere & " where PNT_Person_1.CompanyID = " & MultiColumnCombo3.Value & " "
                End If
            End If
        Else
            If MultiColumnCombo3.Text <> "" Then
                If strwhere <> "" Then
                    strwhere = strwhere & " and PNT_Person_1.Cmb1ID = " & MultiColumnCombo3.Value & " "
                Else
                    strwhere = strwhere & " where PNT_Person_1.Cmb1ID = " & MultiColumnCombo3.Value & " "
                End If
            End If
        End If


        ' After GettblLabel, the tblLabel rows with id 1, 2 and 3 supply the texts of the report
        ' formulas MBO1, MBO2 and MBO3, at formula slots 1, 5 and 6. Any error while reading them
        ' is ignored and the report runs without these formulas.
        getmaster.GettblLabel(ds, da)
        Try
            For Each drv As DataRow In ds.Tables("tblLabel").Rows
                If drv("id") = 1 Then
                    cry1.Formulas(1) = "MBO1 = '" & drv("tblLabelT") & "' "
                End If
                If drv("id") = 2 Then
                    cry1.Formulas(5) = "MBO2 = '" & drv("tblLabelT") & "' "
                End If
                If drv("id") = 3 Then
                    cry1.Formulas(6) = "MBO3 = '" & drv("tblLabelT") & "' "
                End If
            Next
        Catch ex As Exception

        End Try


        ' strwhere is reused to hold the whole query tail: FROM, then the WHERE text built above,
        ' then ORDER BY set name and evaluation code. For TypeProcess 143 the joins use the ODBC
        ' outer-join escape { oj ... } with nested parentheses, and they bring in the SeftFarm
        ' tables.
        If LoginTime.TypeProcess = 143 Then
            strwhere = "FROM    { oj (((((((((((((((((((((((EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id)     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id)     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id)     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID)     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id)     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID)     LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmper EVP_MainEvolutionBySeftFarmper ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmper.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmper.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmper.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmper.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmper.set_id)     LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmMA EVP_MainEvolutionBySeftFarmMA ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmMA.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmMA.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmMA.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmMA.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmMA.set_id)     LEFT OUTER JOIN EVP_MainEvolutionBySeftFarmpo EVP_MainEvolutionBySeftFarmpo ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftFarmpo.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftFarmpo.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftFarmpo.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftFarmpo.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftFarmpo.set_id)     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id)     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID)     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID)     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID)     LEFT OUTER JOIN PNM_Position PNM_Position_1 ON        PNT_Person_1.PositionID = PNM_Position_1.PositionID)     LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON        PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID)     LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON        PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID)    LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON        PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID)     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id)     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON        PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID)     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID)     LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON        PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID)     LEFT OUTER JOIN COM_Company COM_Company ON        PNT_Person.CompanyID = COM_Company.ID_Company)     LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON        PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID)     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id}   " & _
        strwhere & "   ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"
        Else
            ' For other process types the joins are written without the escape. They add
            ' EVP_Leave, EVP_MainEvolutionBySeftSUS4 and PNT_Behave instead of the SeftFarm
            ' tables, and use the same WHERE text and ordering.
            strwhere = "FROM    EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON       EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id    LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVP_MainEvolutionBySeftSUS4 EVP_MainEvolutionBySeftSUS4 ON        EVP_MainEvolution.mev_no = EVP_MainEvolutionBySeftSUS4.mev_no AND    EVP_MainEvolution.yea_id = EVP_MainEvolutionBySeftSUS4.yea_id AND    EVP_MainEvolution.mon_id = EVP_MainEvolutionBySeftSUS4.mon_id AND    EVP_MainEvolution.mev_evl = EVP_MainEvolutionBySeftSUS4.mev_evl AND    EVP_MainEvolution.set_id = EVP_MainEvolutionBySeftSUS4.set_id     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN COM_Company COM_Company ON        PNT_Person.CompanyID = COM_Company.ID_Company     LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2 ON        PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID     LEFT OUTER JOIN PNM_Position PNM_Position_1 ON        PNT_Person_1.PositionID = PNM_Position_1.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON       PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNT_Behave PNT_Behave ON        PNT_Person.PersonID = PNT_Behave.PersonID     LEFT OUTER JOIN PNM_Cmb2 PNM_Cmb2_1 ON        PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID     LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3 ON        PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID     LEFT OUTER JOIN PNM_Cmb3 PNM_Cmb3_1 ON        PNT_Person_1.Cmb3ID = PNM_Cmb3_1.Cmb3ID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1_1 ON        PNT_Person_1.Cmb1ID = PNM_Cmb1_1.Cmb1ID     LEFT OUTER JOIN EVP_MainEvolutionBySeft EVP_MainEvolutionBySeft ON        PNT_Person.PersonID = EVP_MainEvolutionBySeft.PersonID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id   " & _
    strwhere & "   ORDER BY    EVM_SetEvolution.set_name ASC,    EVP_MainEvolution.mev_code ASC"
        End If

        cry1.WindowState = Crystal.WindowStateConstants.crptMaximized

        ' Setting Action to 1 runs the report with the query, formulas and window settings
        ' assigned above. Reset then clears the control's settings before the next run.
        cry1.SQLQuery = strwhere
        cry1.Action = 1
        cry1.Reset()
    End Sub
End Class
