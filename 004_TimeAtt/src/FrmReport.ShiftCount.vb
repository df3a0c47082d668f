' Builds a per-shift, per-day headcount summary for the shift report. CountShift first clears this
' computer's rows in Tmp_SumShift. It then flags the Tmp_Shift rows of people who match the form's
' filters and gathers every distinct shift code found in the day columns D1 to D31. For each code
' it counts the flagged people holding it on each day, and writes one summary row if any count is
' non-zero. Each write runs in its own connExecute transaction, and SqlText escapes text spliced
' into the SQL.
Imports System.Threading
Imports System.Management

Imports Microsoft.Office.Interop
Imports Janus.Windows.GridEX
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D
Imports Janus.Windows.GridEX.EditControls


Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    Sub CountShift()
        Dim vWh As String
        Dim drR As DataRow
        Dim R As Integer
        Dim D1 As String
        Dim D() As String
        Dim CountD(2) As Long
        ' Every join is INNER, so a person lacking a matching row in any of these lookup tables is
        ' never flagged or counted.
        Dim Strfrom As String = " PNT_Person INNER JOIN PNM_Cmb1 ON  PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID INNER JOIN PNM_Cmb2 ON  PNT_Person.Cmb2ID =  PNM_Cmb2.Cmb2ID INNER JOIN  PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID INNER JOIN PNM_Cmb4 ON  PNT_Person.Cmb4ID =  PNM_Cmb4.Cmb4ID INNER JOIN  PNM_Cmb5 ON PNT_Person.Cmb5ID =  PNM_Cmb5.Cmb5ID INNER JOIN  PNM_Cmb6 ON  PNT_Person.cmb6ID =  PNM_Cmb6.cmb6ID INNER JOIN PNM_Initial ON  PNT_Person.InitialID = PNM_Initial.InitialID "
        Dim vWhere As String

        ' Picks one of two base WHERE clauses from LoginTime. It is appended straight after the
        ' joins, with the filters from _Wh and empType appended after it.
        If CheckBox10.Checked Then
            vWh = LoginTime.L_Wh_NoResig
        Else
            vWh = LoginTime.L_Wh
        End If
        vWhere = _Wh()
        vWhere = vWhere & empType()
        Dim D2() As Integer

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Summary rows are keyed by machine name, so this removes only this computer's earlier
            ' results. If it fails, the method stops before touching anything else.
            cmdsqlStr = "Delete  Tmp_SumShift  Where ComName = '" & System.Environment.MachineName & "' "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Clears the flag on every Tmp_Shift row. An error here is rolled back without a
            ' message, and the method carries on.
            cmdsqlStr = "Update  Tmp_Shift   set CkWH = 0 "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()


        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' Sets CkWH = 1 only on rows whose person passes the same joins and filters used by the
        ' counting query further down.
        sqlStr = " Update Tmp_Shift set Tmp_Shift.CkWH = 1   FROM  " & Strfrom & "  INNER JOIN Tmp_Shift Tmp_Shift ON PNT_Person.PersonID = Tmp_Shift.PersonID "
        sqlStr = sqlStr & vWh & " " & vWhere
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = sqlStr
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        sqlStr = ""
        ' Adds one SELECT per day column D2 to D31. The UNION removes duplicates, and the result
        ' column takes the name D1 from the first SELECT. For example, codes A on day 1 and B on
        ' day 5 give two rows, A and B.
        For R = 2 To 31
            sqlStr = sqlStr & " union SELECT DISTINCT D" & R & " FROM   Tmp_Shift Where CkWH = 1    "
        Next
        Try
            ' Clearing is wrapped in Try because the table does not exist in the DataSet on the
            ' first run.
            ds_Table.Tables("Shift").Clear()

        Catch ex As Exception

        End Try
        sqlStr = "select Distinct * from (SELECT DISTINCT D1 FROM Tmp_Shift Where CkWH = 1  " & sqlStr & "  ) as a"

        da_Table.GetDataset(ds_Table, sqlStr, "Shift", False)

        If ds_Table.Tables("Shift").Rows.Count > 0 Then
            Dim N As Integer = 0
            CountD(1) = 0
            CountD(2) = 0

            CountD(0) = ds_Table.Tables("Shift").Rows.Count
            Me.XtraProgressBar1.BarValue = 0
            Me.xgp1.Visible = True
            Me.xgp2.Visible = True
            For Each drR In ds_Table.Tables("Shift").Rows
                N = N + 1
                ' Re-creating the array resets every count to zero for each code. Only indexes 1
                ' to 31 are used.
                ReDim D2(32)
                ' A blank or NULL code is neither counted nor inserted, but it still advances N
                ' and the progress bar, so Num values can have gaps.
                If Trim(drR("D1") & "") <> "" Then
                    For R = 1 To 31
                        Try
                            ds_Table.Tables("C").Clear()
                        Catch ex As Exception

                        End Try
                        ' Runs one COUNT query per day, so each code costs 31 round trips. Each
                        ' count is the number of filtered people whose day-R column equals this
                        ' code.
                        sqlStr = "  SELECT COUNT(*) AS CountS    FROM  " & Strfrom & "  INNER JOIN Tmp_Shift Tmp_Shift ON PNT_Person.PersonID = Tmp_Shift.PersonID "
                        sqlStr = sqlStr & vWh & " " & vWhere & " and  D" & R & " = '" & SqlText(Trim(drR("D1") & "")) & "'"
                        da_Table.GetDataset(ds_Table, sqlStr, "C", False)

                        D2(R) = ds_Table.Tables("C").Rows(0).Item("CountS")
                    Next

                    ReDim D(2)
                    ' D1 keeps the raw code for the TAM_Shift lookup and the NameShift column. The
                    ' in-memory row is stripped of "+" and any non-blank CodeFood markers to give
                    ' the Shift column, so "A+" becomes "A".
                    D1 = drR("D1")
                    drR("D1") = drR("D1").Replace("+", "")

                    If Trim(LoginTime.CodeFood(1) & "") <> "" Then
                        drR("D1") = drR("D1").Replace(LoginTime.CodeFood(1), "")
                    End If
                    If Trim(LoginTime.CodeFood(2) & "") <> "" Then
                        drR("D1") = drR("D1").Replace(LoginTime.CodeFood(2) & "", "")
                    End If
                    If Trim(LoginTime.CodeFood(3) & "") <> "" Then
                        drR("D1") = drR("D1").Replace(LoginTime.CodeFood(3) & "", "")
                    End If
                    If Trim(LoginTime.CodeFood(4) & "") <> "" Then
                        drR("D1") = drR("D1").Replace(LoginTime.CodeFood(4) & "", "")
                    End If
                    If Trim(LoginTime.CodeFood(5) & "") <> "" Then
                        drR("D1") = drR("D1").Replace(LoginTime.CodeFood(5) & "", "")
                    End If
                    If Trim(LoginTime.CodeFood(6) & "") <> "" Then
                        drR("D1") = drR("D1").Replace(LoginTime.CodeFood(6) & "", "")
                    End If
                    Try
                        ds_Table.Tables("S").Clear()
                    Catch ex As Exception

                    End Try
                    ' The lookup uses the raw code together with the current company.
                    sqlStr = "SELECT * FROM TAM_Shift Where  Shift_Code='" & SqlText(D1) & "'  and  ID_Company = " & LoginTime.ID_Company
                    da_Table.GetDataset(ds_Table, sqlStr, "S", False)
                    ' When no shift matches, both entries of D stay Nothing, and SqlText turns
                    ' them into empty strings in the insert.
                    If ds_Table.Tables("S").Rows.Count > 0 Then
                        D(1) = " - "
                        D(2) = ds_Table.Tables("S").Rows(0)("TimeIn") & " - " & ds_Table.Tables("S").Rows(0)("TimeOut") & ""
                        ' ShiftCase 1, 2 or 3 gives a bracketed label. Any other value keeps " -
                        ' ".
                        If Val(ds_Table.Tables("S").Rows(0)("ShiftCase") & "") = 1 Then
                            D(1) = "[กะเช้า]"
                        End If
                        If Val(ds_Table.Tables("S").Rows(0)("ShiftCase") & "") = 2 Then
                            D(1) = "[กะบ่าย]"
                        End If
                        If Val(ds_Table.Tables("S").Rows(0)("ShiftCase") & "") = 3 Then
                            D(1) = "[กะดึก]"
                        End If

                    End If
                    ' Codes whose 31 counts are all zero get no summary row.
                    If D2(1) <> 0 Or D2(2) <> 0 Or D2(3) <> 0 Or D2(4) <> 0 Or D2(5) <> 0 Or D2(6) <> 0 Or D2(7) <> 0 Or D2(8) <> 0 Or D2(9) <> 0 Or D2(10) <> 0 Or D2(11) <> 0 Or D2(12) <> 0 Or D2(13) <> 0 Or D2(14) <> 0 Or D2(15) <> 0 Or D2(16) <> 0 Or D2(17) <> 0 Or D2(18) <> 0 Or D2(19) <> 0 Or D2(20) <> 0 Or D2(21) <> 0 Or D2(22) <> 0 Or D2(23) <> 0 Or D2(24) <> 0 Or D2(25) <> 0 Or D2(26) <> 0 Or D2(27) <> 0 Or D2(28) <> 0 Or D2(29) <> 0 Or D2(30) <> 0 Or D2(31) <> 0 Then
                        Try

                            cExecute = New connExecute("")
                            cExecute.BeginTransaction()
                            ' Num records the position of the code in the distinct list. The day
                            ' counts are inserted as quoted text values.
                            cmdsqlStr = " insert into  Tmp_SumShift(Name_,TimeShift,ComName, Num, NameShift, Shift," _
                                & "D1 , D2, D3, D4, D5, D6, D7, D8, D9, D10, D11, D12, D13, D14, D15, D16, D17, D18, D19, D20, D21," _
                                & " D22, D23, D24, D25, D26, D27, D28, D29, D30, D31) values ( '" & SqlText(D(1)) & "','" & SqlText(D(2)) & "',    '" & System.Environment.MachineName & "', " & N & ", '" & SqlText(Trim(D1 & "")) & "','" & SqlText(Trim(drR("D1") & "")) & "' , " _
                                & " '" & D2(1) & "','" & D2(2) & "','" & D2(3) & "','" & D2(4) & "' ,'" & D2(5) & "' ,'" & D2(6) & "' ,'" & D2(7) & "' ,'" & D2(8) & "' ,'" & D2(9) & "' ,'" & D2(10) & "' ,'" & D2(11) & "' ,'" & D2(12) & "' ,'" & D2(13) & "' ,'" & D2(14) & "' ," _
                                & "'" & D2(15) & "' ,'" & D2(16) & "' ,'" & D2(17) & "' ,'" & D2(18) & "' ,'" & D2(19) & "' ,'" & D2(20) & "' ,'" & D2(21) & "' ,'" & D2(22) & "' ,'" & D2(23) & "' ,'" & D2(24) & "' ,'" & D2(25) & "' ,'" & D2(26) & "' ,'" & D2(27) & "' ,'" & D2(28) _
                                & "' ,'" & D2(29) & "' ,'" & D2(30) & "' ,'" & D2(31) & "'   )"

                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            ' An insert failure shows a message but does not stop the loop, so the
                            ' remaining codes are still written.
                            cExecute.Commit()

                        Catch ex As Exception
                            cExecute.Rollback()
                            MessageBox.Show(ex.Message)
                        End Try
                    End If



                End If
                CountD(1) = CountD(1) + 1

                If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
                    ' CountD(1) codes done out of CountD(0) gives a whole percent. For example, 3
                    ' of 8 gives Int(37.5) = 37.
                    Me.XtraProgressBar1.BarValue = Int(CountD(1) / CountD(0) * 100)
                    Me.XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                    Me.XtraProgressBar1.BarPerformStep(False)
                End If
                ' Lets the form repaint and handle input between the many blocking queries.
                Application.DoEvents()
            Next
        End If
        ' The progress panels are hidden even when no distinct codes were found.
        Me.xgp1.Visible = False
        Me.xgp2.Visible = False

    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value stays inside its SQL string literal. Concatenating "" turns
    ''' Nothing into an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal s As String) As String
        Return (s & "").Replace("'", "''")
    End Function
End Class
