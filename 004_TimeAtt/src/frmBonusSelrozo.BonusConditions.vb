' Computes and stores bonus-deduction settings and results for per-person attendance. All methods
' share the form's cached DataSet ds_Table, which is cleared by table name and refilled through
' da_Table or daPosition. The save handler writes grid tiers into the TAM_ConfigRateBonusSelrozo
' rows as "SDay,EDay,Persent,ConsiderTopic" strings. _CheckConditionBonusSelroZo later splits
' those strings to deduct percentages from 100 and publishes the results in Str_Topic and
' DB_PersentBonus. Person salary type "M" or other selects the LoginTime.HP_M or HP_D divisor.
Partial Public Class frmBonusSelrozo
    Inherits System.Windows.Forms.Form

    Function _ConvertTimeToText(ByVal Personid As Integer, ByVal TotalTime As Integer) As String
        Try
            ' Clear throws when the table is not yet in ds_Table, because the collection returns
            ' Nothing for an unknown name, so the exception is swallowed; clearing first keeps an
            ' earlier person's row from being read.
            ds_Table.Tables("TypeProcessSalary").Clear()
        Catch ex As Exception

        End Try
        Dim dr As DataRow

        sqlStr = "Select TypeProcessSalary From PNT_Person Where Personid = " & Personid & " And Companyid = " & LoginTime.ID_Company & " "
        ds_Table = da_Table.GetDataset(ds_Table, sqlStr, "TypeProcessSalary", False)
        If ds_Table.Tables("TypeProcessSalary").Rows.Count > 0 Then
            dr = ds_Table.Tables("TypeProcessSalary").Rows(0)
            ' Splits TotalTime into whole units of the divisor plus a remainder shown as
            ' hours:minutes, e.g. HP_D = 480 and TotalTime = 1000 give 2 units with remainder 40,
            ' so "2-00:40". With no person row the function falls through and returns Nothing.
            If dr("TypeProcessSalary") = "M" Then
                Return TotalTime \ LoginTime.HP_M & "-" & Format((TotalTime Mod LoginTime.HP_M) \ 60, "00") & ":" & Format(((TotalTime Mod LoginTime.HP_M) Mod 60), "00")
            Else
                Return TotalTime \ LoginTime.HP_D & "-" & Format((TotalTime Mod LoginTime.HP_D) \ 60, "00") & ":" & Format(((TotalTime Mod LoginTime.HP_D) Mod 60), "00")
            End If
        Else

        End If
    End Function

    Private Sub _CheckConditionBonusSelroZo(ByVal Personid As Integer, ByVal Absent As Integer, ByVal Early As Integer, ByVal L1 As Integer, ByVal L2 As Integer, ByVal L3 As Integer, ByVal L4 As Integer, ByVal L5 As Integer)
        Dim shh As Integer
        Dim persentCaltor As Double
        Dim Count As Integer
        Dim strTopic As String = ""
        Dim Check As String()
        Dim Index As Integer
        Dim Sday As Integer
        Dim EDay As Integer
        Dim _Persent As Double
        Dim line As Integer
        'Personid As Integer, Absent, Early, L1, L2, L3, L4, L5
        Dim DB_Total As Double = 100

        Try
            ds_Table.Tables("TypeProcessSalary").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "Select TypeProcessSalary From PNT_Person Where Personid = " & Personid & " And Companyid = " & LoginTime.ID_Company & " "
        ds_Table = da_Table.GetDataset(ds_Table, sqlStr, "TypeProcessSalary", False)

        Try
            ds_Table.Tables("TAM_ConfigRateBonusSelrozo").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "Select * From TAM_ConfigRateBonusSelrozo   Where  Companyid=" & LoginTime.ID_Company
        ds_Table = da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigRateBonusSelrozo", False)
        Dim DR As DataRow
        ' shh stays 0 when the person has no row, so every ratio below divides by zero.
        If ds_Table.Tables("TypeProcessSalary").Rows.Count > 0 Then
            DR = ds_Table.Tables("TypeProcessSalary").Rows(0)
            If DR("TypeProcessSalary") = "M" Then
                shh = LoginTime.HP_M
            Else
                shh = LoginTime.HP_D
            End If
        End If


        line = 0

        Dim DRM As DataRow
        For Each DRM In ds_Table.Tables("TAM_ConfigRateBonusSelrozo").Rows
            ' Config row 4 is skipped. Rows 0–3 use L1–L4 and row 5 uses the late/absent/early
            ' total. Any later row matches no case and reuses the previous ratio.
            If line <> 4 Then
                For Index = 1 To 5
                    Select Case line
                        Case Is = 0
                            persentCaltor = (L1 / shh)
                        Case Is = 1
                            persentCaltor = (L2 / shh)
                        Case Is = 2
                            persentCaltor = (L3 / shh)
                        Case Is = 3
                            persentCaltor = (L4 / shh)

                        Case Is = 5
                            Dim LateV As Integer = L5
                            ' A late count of 15 or more is replaced by (L5 - 14) * 240, e.g. L5 =
                            ' 16 gives 480. Below 15 the raw value is kept. Absent and Early are
                            ' then added before dividing by shh.
                            If LateV >= 15 Then
                                LateV = (L5 - 14) * 4 * 60
                            End If
                            LateV = (LateV + Absent + Early)
                            persentCaltor = (LateV / shh)
                    End Select
                    ' Each of the five C{n}Leave columns holds "start,end,percent,topic" as
                    ' written by btnSaveConfigBonus_Click. A tier with start and end both 0 is
                    ' treated as unused.
                    Check = Split(DRM("C" & Index & "Leave"), ",")
                    Sday = Check(0)
                    EDay = Check(1)
                    _Persent = Check(2)
                    If persentCaltor > 0 Then
                        If Sday <> 0 Or EDay <> 0 Then
                            ' Only the truncated ratio is compared, and Exit For stops at the
                            ' first matching tier, so each config row deducts at most one
                            ' percentage. For example, a ratio of 2.7 matches a "1,3,10,X" tier
                            ' and removes 10 from the 100 total.
                            If Int(persentCaltor) >= Sday And Int(persentCaltor) <= EDay Then
                                strTopic &= Check(3) & ","
                                DB_Total = DB_Total - _Persent
                                Exit For
                            End If
                        End If
                    End If
                Next
            End If
            line += 1
        Next

        Str_Topic = strTopic

        ' Deductions can add up to more than 100, so the result is floored at 0 before it is
        ' published.
        If DB_Total < 0 Then DB_Total = 0

        DB_PersentBonus = DB_Total

    End Sub

    Private Sub btnSaveConfigBonus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfigBonus.Click
        Dim sqlStr As String
        Try
            ds_Table.Tables("TAM_ConfigRateBonusSelrozo").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "Select * From TAM_ConfigRateBonusSelrozo Where Companyid = " & LoginTime.ID_Company & " "
        ds_Table = da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigRateBonusSelrozo", False)
        Dim line As Integer = 0
        Dim linedb As Integer
        Dim lineCol As Integer

        Dim DR As DataRow
        Dim drConfig As DataRow
        Dim strC As String
        lineCol = 1
        ' Grid rows map five per config row, so linedb = line \ 5 and lineCol runs 1–5. For
        ' example, grid row 7 goes to config row 1, column C3Leave. At row 30 no reset happens,
        ' lineCol becomes 6 and the loop stops, so at most 30 rows are stored.
        For Each DR In dt.Rows
            If line >= 0 And line < 5 Then linedb = 0
            If line >= 5 And line < 10 Then linedb = 1
            If line >= 10 And line < 15 Then linedb = 2
            If line >= 15 And line < 20 Then linedb = 3
            If line >= 20 And line < 25 Then linedb = 4
            If line >= 25 And line < 30 Then linedb = 5
            Select Case line
                Case Is = 0
                    lineCol = 1
                Case Is = 5
                    lineCol = 1
                Case Is = 10
                    lineCol = 1
                Case Is = 15
                    lineCol = 1
                Case Is = 20
                    lineCol = 1
                Case Is = 25
                    lineCol = 1
            End Select
            strC = "C" & lineCol & "Leave"
            If lineCol = 6 Then
                Exit For
            End If

            ' Config rows are only updated, never added, so the company must already have a row at
            ' index linedb.
            drConfig = ds_Table.Tables("TAM_ConfigRateBonusSelrozo").Rows(linedb)
            drConfig(strC) = DR("SDay") & "," & DR("EDay") & "," & DR("Persent") & "," & DR("ConsiderTopic")

            line += 1
            lineCol += 1

        Next

        ' A False result from Update is reported as complete, and any other result as not
        ' complete.
        If da_Table.Update(ds_Table, "TAM_ConfigRateBonusSelrozo") = False Then
            MsgBox("TAM_ConfigRateBonusSelrozo Complete", MsgBoxStyle.OkOnly)
        Else
            MsgBox("Not Complete", MsgBoxStyle.OkOnly)
        End If


        sqlStr = "select * From TAM_ConfigBonusSelrozo Where Companyid = " & LoginTime.ID_Company & " "
        ds_Table = da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigBonusSelrozo", False)
        ' One settings row is kept per company. It is inserted on first save and overwritten
        ' afterwards.
        If ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows.Count = 0 Then
            Dim DRB As DataRow = ds_Table.Tables("TAM_ConfigBonusSelrozo").NewRow
            DRB("Companyid") = LoginTime.ID_Company
            DRB("WorkLife") = nudWorkLife.Value
            DRB("PayRateStd") = nudPayRateStd.Value
            DRB("PayRateTemporary") = nudPayRateTemporary.Value
            ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows.Add(DRB)
        Else
            DR = ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows(0)
            DR("WorkLife") = nudWorkLife.Value
            DR("PayRateStd") = nudPayRateStd.Value
            DR("PayRateTemporary") = nudPayRateTemporary.Value
        End If

        If da_Table.Update(ds_Table, "TAM_ConfigBonusSelrozo") = False Then
            MsgBox("TAM_ConfigBonusSelrozo Complete", MsgBoxStyle.OkOnly)
        Else
            MsgBox("Not Complete", MsgBoxStyle.OkOnly)
        End If

        ' Edits made in GridEX_Position, which is bound to PNM_Position in ds_Table, are saved
        ' through the position adapter.
        If daPosition.Update(ds_Table, "PNM_Position") = False Then
            MsgBox("PNM_Position Complete", MsgBoxStyle.OkOnly)
        Else
            MsgBox("Not Complete", MsgBoxStyle.OkOnly)
        End If


        ' Reloading refreshes the grid and spinners from what the database now holds.
        _LoadSettingBonusSelrozo()

    End Sub

    Private Sub _LoadSettingBonusSelrozo()
        _LoadConfigBonusSelrozo()
        Try
            ds_Table.Tables("PNM_Position").Clear()
        Catch ex As Exception

        End Try
        ' Positions are loaded without a company filter, unlike the other queries.
        ds_Table = daPosition.GetDataset(ds_Table, "Select * From PNM_Position", "PNM_Position", False)
        GridEX_Position.SetDataBinding(ds_Table, "PNM_Position")

        Dim DR As DataRow

        Try
            ds_Table.Tables("TAM_ConfigBonusSelrozo").Clear()
        Catch ex As Exception

        End Try
        ds_Table = da_Table.GetDataset(ds_Table, "Select * from TAM_ConfigBonusSelrozo Where Companyid = " & LoginTime.ID_Company & " ", "TAM_ConfigBonusSelrozo", False)
        If ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows.Count <> 0 Then
            DR = ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows(0)
            ' Appending "" turns a DBNull field into an empty string, which Val reads as 0.
            nudPayRateStd.Value = Val(DR("PayRateStd") & "")
            nudWorkLife.Value = Val(DR("WorkLife") & "")
            nudPayRateTemporary.Value = Val(DR("PayRateTemporary") & "")
        End If

    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim dv As New DataView(ds_Table.Tables("TAP_BonusSelrozo"))
        ' Only rows whose Bonus was edited in the grid are written back.
        dv.RowStateFilter = DataViewRowState.ModifiedCurrent
        For Each drv1 As DataRowView In dv
            cExecute = New connExecute("")
            ' Each modified row gets its own connection and transaction and is committed on its
            ' own, so rows committed before a failure stay saved.
            cExecute.BeginTransaction()
            cmdsqlStr = " Update TAP_BonusSelrozo "
            cmdsqlStr &= " Set Bonus = ? "
            cmdsqlStr &= " Where PersonID = ? And Year_ = ? And Month_ = ? And Period_ = ? And Companyid = ? "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' The ? placeholders are positional, so the parameters must be added in the same order
            ' as they appear in the SQL text. Val turns a non-numeric period into 0.
            cExecute.sqlParameter_Value("@p1", "DB", drv1("Bonus"))
            cExecute.sqlParameter_Value("@p2", "NM", drv1("Personid"))
            cExecute.sqlParameter_Value("@p3", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p4", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p5", "I", Val(ccmPeriod.Text & ""))
            cExecute.sqlParameter_Value("@p6", "NM", LoginTime.ID_Company)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        Next
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ds_Table.Tables("TAP_BonusSelrozo") Is Nothing Then Exit Sub
        Dim frm As New frmExportProcess
        ' A DataTable can belong to only one DataSet, so a copy is handed to the export form.
        frm.ds_.Tables.Add(ds_Table.Tables("TAP_BonusSelrozo").Copy)
        frm.gdxExport = gexPerson
        ckTE()
        frm.Old_DaTA_ = "Export Excel"
        frm.New_DaTA_ = Me.Name
        frm.ShowDialog()
        frm.Dispose()
        ckTh()
    End Sub

    Private Sub GridEX_Position_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX_Position.FormattingRow
    End Sub
End Class
