' Recalculates evaluation scores and grades for one period. The button handler checks that a
' month, year and number are chosen, reloads the grade bands through getgrade, asks for
' confirmation and then loads the matching EVP_MainEvolution rows. For each row it sums the score
' columns, adding Bonuspoint when CheckBox4 is ticked, and scales the total by the percentage in
' TextBox4 when that value is not 100. It then finds the grade band that contains the total and
' writes the score and grade name back, with one committed update per row. TextBox4 stays
' read-only until it is double-clicked, and its key filter accepts only digits, one decimal point
' and backspace.
Imports System.data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validation runs before getgrade, so nothing is loaded while a selection is missing; getgrade
    ''' runs before the confirmation, so the grade table is refreshed even if the user then
    ''' declines.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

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

        getgrade()

        If MessageBox.Show("คุณต้องการคำนวนคะแนนประเมินใหม่ในระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim fdate As Date = ccb1.Value
        Dim tdate As Date = ccb2.Value
        Dim id As Date = fdate
        Dim reccount(2) As Long
        ' Rows are selected by year, evaluation number and month; Val turns non-numeric Txtno text
        ' into 0.
        sql = "SELECT   distinct * FROM         EVP_MainEvolution where yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "    "
        ' Clear throws when Cploop1 does not exist yet on the first run, and the empty Catch lets
        ' GetDataset create the table.
        Try
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception
        End Try
        dac.GetDataset(ds1, sql, "Cploop1", False)
        Dim i As Double = 0
        Dim percentadd As Double
        ' reccount holds, in order, the rows loaded, the rows processed so far and the failed
        ' updates; these feed the progress bar and the final message.
        reccount(0) = 0
        reccount(1) = 0
        reccount(2) = 0
        reccount(0) = ds1.Tables("Cploop1").Rows.Count()

        Me.XtraProgressBar1.Visible = True
        Me.XtraProgressBar1.BarValue = 0
        For Each r1 As DataRow In ds1.Tables("Cploop1").Rows
            Dim j As Double = 0
            Me.XtraProgressBar1.Visible = True
            Me.GroupBox1.Visible = True
            Dim percent1, percent2, percent3, percent4 As Double
            percent1 = 0
            percent2 = 0
            percent3 = 0
            percentadd = 0
            percent4 = 0
            Application.DoEvents()
            reccount(1) = reccount(1) + 1
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
                ' Progress is a whole percent of processed over total, e.g. 3 of 8 rows gives
                ' Int(37.5) = 37; the loop body only runs when rows exist, so reccount(0) is not
                ' zero here.
                Me.XtraProgressBar1.BarValue = Int(reccount(1) / reccount(0) * 100)
                Me.XtraProgressBar1.TextBegin = "คำนวนการประเมิน Garvoria...   "
                Me.XtraProgressBar1.BarPerformStep(False)
            End If
            If r1!Mev_code = "A041" Then
                MsgBox("A041")
            End If
            Dim gdename As String = ""
            Dim gdeid As Double = 0
            ' CheckBox4 decides whether Bonuspoint joins the sum; otherwise both branches follow
            ' the same steps.
            If CheckBox4.Checked = True Then
                ' A weight of exactly 100 keeps the raw sum, and any other value scales it in the
                ' Else branch.
                If TextBox4.Text = 100 Then
                    Try
                        ' If reading any column throws, the score falls back to 0 rather than
                        ' stopping the whole run.
                        r1!FinalPointINK = Val(r1!SETink2) + Val(r1!SETink3) + Val(r1!SETink4) + Val(r1!SETink5) + Val(r1!behaveprofile) + Val(r1!Bonuspoint)
                    Catch ex As Exception
                        r1!FinalPointINK = 0
                    End Try

                    ' Bands are scanned in table order, and the first band whose inclusive
                    ' start-to-end range holds the score wins; band limits are read as Integer, so
                    ' with bands 70–79 and 80–89 a score of 79.5 matches neither and the grade
                    ' name stays empty.
                    For Each rowgrade As DataRow In dschk.Tables("EVM_Grade").Rows
                        Dim pointst As Integer = rowgrade!gde_startpoint
                        Dim pointed As Integer = rowgrade!gde_endpoint
                        If r1!FinalPointINK >= pointst And r1!FinalPointINK <= pointed Then
                            gdeid = rowgrade!gde_id
                            gdename = rowgrade!gde_name
                            Exit For
                        End If
                    Next
                Else
                    Try
                        r1!FinalPointINK = Val(r1!SETink2) + Val(r1!SETink3) + Val(r1!SETink4) + Val(r1!SETink5) + Val(r1!behaveprofile) + Val(r1!Bonuspoint)
                    Catch ex As Exception
                        r1!FinalPointINK = 0
                    End Try
                    Try
                        ' Scaling example: a sum of 80 with TextBox4 at 90 becomes 80 * 90 / 100 =
                        ' 72, and 72 is the value that gets graded.
                        r1!FinalPointINK = Val(r1!FinalPointINK) * Val(TextBox4.Text) / 100
                    Catch ex As Exception
                        r1!FinalPointINK = 0
                    End Try
                End If

                For Each rowgrade As DataRow In dschk.Tables("EVM_Grade").Rows
                    Dim pointst As Integer = rowgrade!gde_startpoint
                    Dim pointed As Integer = rowgrade!gde_endpoint
                    If r1!FinalPointINK >= pointst And r1!FinalPointINK <= pointed Then
                        gdeid = rowgrade!gde_id
                        gdename = rowgrade!gde_name
                        Exit For
                    End If
                Next
            Else
                ' Same steps as the branch above, but Bonuspoint is left out of the sum.
                If TextBox4.Text = 100 Then
                    Try
                        r1!FinalPointINK = Val(r1!SETink2) + Val(r1!SETink3) + Val(r1!SETink4) + Val(r1!SETink5) + Val(r1!behaveprofile)
                    Catch ex As Exception
                        r1!FinalPointINK = 0
                    End Try


                    For Each rowgrade As DataRow In dschk.Tables("EVM_Grade").Rows
                        Dim pointst As Integer = rowgrade!gde_startpoint
                        Dim pointed As Integer = rowgrade!gde_endpoint
                        If r1!FinalPointINK >= pointst And r1!FinalPointINK <= pointed Then
                            gdeid = rowgrade!gde_id
                            gdename = rowgrade!gde_name
                            Exit For
                        End If
                    Next
                Else
                    Try
                        r1!FinalPointINK = Val(r1!SETink2) + Val(r1!SETink3) + Val(r1!SETink4) + Val(r1!SETink5) + Val(r1!behaveprofile)
                    Catch ex As Exception
                        r1!FinalPointINK = 0
                    End Try
                    Try
                        r1!FinalPointINK = Val(r1!FinalPointINK) * Val(TextBox4.Text) / 100
                    Catch ex As Exception
                        r1!FinalPointINK = 0
                    End Try
                End If

                For Each rowgrade As DataRow In dschk.Tables("EVM_Grade").Rows
                    Dim pointst As Integer = rowgrade!gde_startpoint
                    Dim pointed As Integer = rowgrade!gde_endpoint
                    If r1!FinalPointINK >= pointst And r1!FinalPointINK <= pointed Then
                        gdeid = rowgrade!gde_id
                        gdename = rowgrade!gde_name
                        Exit For
                    End If
                Next
            End If

            ' A negative total is stored as 0 with grade name "-", replacing any band matched
            ' above, because the update below writes these final values.
            If Val(r1!FinalPointINK) < 0 Then
                r1!FinalPointINK = 0
                gdename = "-"
            End If

            ' A failed update is counted and skipped so the remaining rows are still processed.
            Try
                ' Quotes in the grade name are doubled so that the name stays a valid SQL string
                ' literal.
                sql = "Update  EVP_MainEvolution set FinalPointINK = " & Val(r1!FinalPointINK) & " , GradenameNewINK = '" & Replace(gdename, "'", "''") & "'    where  Mev_id = " & r1!Mev_id & "   "
                cExecute.sqlStr = sql
                ' Each row gets its own connection, transaction and commit, so rows updated before
                ' a failure stay saved.
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                reccount(2) = reccount(2) + 1

            End Try
        Next
        ' The summary compares failed updates with the total loaded, e.g. 2 of 50.
        If reccount(2) > 0 Then
            MsgBox("บันทึกไม่สำเร็จ " & reccount(2) & " รายการ จาก " & reccount(0) & " รายการ")
        Else
            MsgBox("คำนวนและบันทึกเรียบร้อย")
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking is the only way in this class to make the weight box editable.
    ''' </summary>
    Private Sub TextBox4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.DoubleClick
        TextBox4.ReadOnly = False
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim txt As TextBox = CType(sender, TextBox)
        ' A key is dropped when it is not a digit, a point or backspace (code 8), or when it is a
        ' second point; And binds tighter than Or, so the second-point rule applies on its own.
        If InStr("1234567890.", e.KeyChar) = 0 And Asc(e.KeyChar) <> 8 Or (e.KeyChar = "." And InStr(txt.Text, ".") > 0) Then
            e.KeyChar = Chr(0)
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Reloads every grade band into the EVM_Grade table of dschk, which the scoring loop reads for
    ''' its lookups; on the first call the table does not exist yet, so the empty Catch skips the
    ''' Clear and GetDataset creates it.
    ''' </summary>
    Private Sub getgrade()
        sqlStr = "select * from EVM_Grade"
        Try
            dschk.Tables("EVM_Grade").Clear()
        Catch ex As Exception
        End Try

        dachk.GetDataset(dschk, sqlStr, "EVM_Grade", False)
    End Sub
End Class
