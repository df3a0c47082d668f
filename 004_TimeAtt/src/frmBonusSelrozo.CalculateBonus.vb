' Computes a bonus per person for the selected company, period, year and month, and writes one
' TAP_BonusSelrozo row per person. _CalBonusSelrozo loads the persons and the company's bonus
' settings, deletes the period's existing rows, then works through each person. For each one it
' takes the salary from _ChkChangeSalary, a base amount from position, start and pass dates, and
' attendance and leave totals for the ccb1–ccb2 range, then inserts the row. The fields ds_Table,
' da_Table, sqlStr and cExecute are shared by every step, so each query clears its target table
' before it fills it.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Color
Imports Janus

Partial Public Class frmBonusSelrozo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole calculation in one pass. A progress bar is updated per person, and DoEvents
    ''' after each insert lets the form repaint during long runs.
    ''' </summary>
    Private Sub _CalBonusSelrozo()
        Dim DB_PayDay As Double
        Dim Sln(2) As Long
        Dim iRowT As Integer
        Dim ObjDate(2) As Date
        Dim DT_Age As Date
        ' L and S hold up to five leave totals, filled in TAM_ConfigRateBonusSelrozo row order.
        ' The first four are stored as formatted text and the fifth as a plain number.
        Dim L(5) As Integer
        Dim S(5) As String
        ' Only indices 2 (early-out time), 3 (absence) and 4 (diligence-flagged in/out count) are
        ' used. The text form defaults to "0-0-0".
        Dim Day_M_I(11) As Integer
        Dim Day_M_C(11) As String
        Dim DR(), dr_Parson As DataRow
        Dim STR_L As String
        Dim STR As String
        Dim DB_Salary As Double
        Dim SL As String

        ' Index 0 is never set. Indices 1 and 2 bound every attendance and leave query as an
        ' inclusive BETWEEN range.
        ObjDate(1) = ccb1.Value
        ObjDate(2) = ccb2.Value


        Try
            ' When the table does not exist yet, Tables returns Nothing and Clear throws, so the
            ' empty Catch also skips Reset on that run.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch EX As Exception

        End Try

        ' Selects active persons of the logged-in company whose TAP_DataTime bonus flag is 0 or
        ' null. The INNER JOIN in the next statement ties each person to their TAP_DataTime rows.
        sqlStr = "  Where  ( TAP_DataTime.Ck_BonusSelrozo=0 or  TAP_DataTime.Ck_BonusSelrozo is null    )  and    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  "
        ' The loop later reads Personid, NName, Salary, Positionid, StartDate and PassDate, so
        ' LoginTime.sqlPersonName and sqlForm must supply the person columns and the PNT_Person
        ' source.
        sqlStr = LoginTime.sqlPersonName & " ,PNT_Person.Positionid , PNT_Person.StartDate ,PNT_Person.Salary ,PNT_Person.PassDate " & LoginTime.sqlForm & " INNER JOIN  TAP_DataTime ON dbo.PNT_Person.PersonID = dbo.TAP_DataTime.PersonID " & sqlStr & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        Try
            ds_Table.Tables("TAM_ConfigBonusSelrozo").Clear()

        Catch ex As Exception

        End Try
        ' Only Rows(0) of this table is read later. If the company has no row, the run stops
        ' before anything is changed.
        sqlStr = "Select * From TAM_ConfigBonusSelrozo  Where Companyid = " & LoginTime.ID_Company & "  "
        ds_Table = da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigBonusSelrozo", False)
        If ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows.Count = 0 Then
            MessageBox.Show("ไม่พบการตั้งค่าโบนัส", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        Sln(0) = 0
        Sln(1) = 0
        Sln(2) = 0
        XtraProgressBar1.BarValue = 0

        ' Sln(0) is the person count used as the progress denominator. With zero persons the loop
        ' never runs, so no division by zero occurs.
        Sln(0) = ds_Table.Tables("Person").Rows.Count
        cExecute = New connExecute("")
        Try
            ' The period's old rows are deleted in their own committed transaction, before any
            ' insert. If the delete fails it is rolled back and the run stops before any insert.
            cmdsqlStr = "Delete TAP_BonusSelrozo  Where  Period_ =" & Val(ccmPeriod.Text & "") & " and   Year_=" & ccmYear.Value.Year & " and Month_ =" & mccMonth.Value & " And Companyid = " & LoginTime.ID_Company & " "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        STR_L = ""


        For Each dr_Parson In ds_Table.Tables("Person").Rows
            DB_Salary = 0
            DB_PayDay = 0

            ' The latest salary change in the selected month and year replaces the stored Salary.
            ' A blank stored Salary becomes 0 through Val.
            DB_Salary = _ChkChangeSalary(dr_Parson("Personid"), Val(dr_Parson("Salary") & ""))
            SL = ""
            Sln(1) = Sln(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' The bar shows a percentage, for example the 3rd of 12 persons gives Int(3 / 12 *
                ' 100) = 25. Updates stop once BarValue reaches BarMax.
                XtraProgressBar1.BarValue = Int(Sln(1) / Sln(0) * 100)
                XtraProgressBar1.TextBegin = dr_Parson("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)

            End If

            ' DT_Age, the CmbAGE cut-off date, is the reference for every pass-date and
            ' length-of-service comparison below.
            DT_Age = CmbAGE.Value
            ' PNM_Position must already be loaded in ds_Table. With no matching position,
            ' DB_PayDay stays 0 and SL stays empty, so the person still gets a row.
            DR = ds_Table.Tables("PNM_Position").Select("Positionid = " & dr_Parson("Positionid") & " ")
            If DR.Length > 0 Then
                If IsDBNull(DR(0)("StatusBonusSelrozo")) Then
                    ' The null flag is written back as False in the cached table, so a null means
                    ' the position earns a bonus.
                    DR(0)("StatusBonusSelrozo") = False
                End If
                If DR(0)("StatusBonusSelrozo") = False Then
                    If IsDBNull(dr_Parson("StartDate")) = True Then
                        ' With no start date, the base is salary times PayRateTemporary, with no
                        ' proration.
                        DB_PayDay = DB_Salary * ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows(0).Item("PayRateTemporary")
                    Else
                        If IsDBNull(dr_Parson("PassDate")) = True Then
                            ' A missing pass date becomes today on the cached row. Such a person
                            ' then counts as passed only when DT_Age is later than today.
                            dr_Parson("PassDate") = Now.Date
                        End If
                        If dr_Parson("PassDate") < DT_Age.Date Then
                            ' Passed staff start from salary times PayRateStd. The amount is
                            ' prorated below when they have fewer than 12 month boundaries of
                            ' service.
                            DB_PayDay = DB_Salary * ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows(0).Item("PayRateStd")
                            ' DateDiff by month counts calendar month boundaries crossed, not
                            ' whole months served.
                            If DateDiff(DateInterval.Month, dr_Parson("StartDate"), DT_Age.Date) >= 12 Then

                            Else
                                Dim DT As Date = dr_Parson("StartDate")
                                If DT.Day < 8 Then
                                    ' A start on day 1–7 counts the start month. For example, a
                                    ' start on 3 Mar with cut-off 31 Dec of that year gives
                                    ' DateDiff(Mar, Jan) = 10, so the base is 10/12 of PayRateStd
                                    ' pay.
                                    DB_PayDay = ((DateDiff(DateInterval.Month, dr_Parson("StartDate"), DT_Age.Date.AddMonths(1))) / 12) * DB_PayDay
                                Else
                                    If DateDiff(DateInterval.Month, DT.Date, DT_Age.Date) > 0 Then
                                        ' A start on day 8 or later drops the start month: 15 Mar
                                        ' to 31 Dec gives 9/12. A start in the cut-off month gives
                                        ' 0.
                                        DB_PayDay = ((DateDiff(DateInterval.Month, dr_Parson("StartDate"), DT_Age.Date)) / 12) * DB_PayDay
                                    Else
                                        DB_PayDay = 0
                                    End If


                                End If
                            End If

                        Else

                            Dim DT As Date = dr_Parson("StartDate")
                            ' Staff who have not passed get a flat PayRateTemporary amount per
                            ' month, not a salary-based one. A start after the cut-off gives 0.
                            If DT.Date > DT_Age.Date Then
                                DB_PayDay = 0
                            Else
                                If DT.Day < 8 Then
                                    ' For example, 3 Mar to 31 Dec gives (9 + 1) = 10 times
                                    ' PayRateTemporary, while a start on 15 Mar gives 9 times the
                                    ' rate.
                                    DB_PayDay = (DateDiff(DateInterval.Month, DT.Date, DT_Age.Date) + 1) * ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows(0).Item("PayRateTemporary")
                                Else
                                    If DateDiff(DateInterval.Month, DT.Date, DT_Age.Date) > 0 Then
                                        DB_PayDay = DateDiff(DateInterval.Month, DT.Date, DT_Age.Date) * ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows(0).Item("PayRateTemporary")

                                    Else
                                        DB_PayDay = 0
                                    End If

                                End If
                            End If

                        End If
                    End If
                Else
                    DB_PayDay = 0
                    ' SL replaces the condition text in the inserted row. The zero base makes the
                    ' Bonus column 0 whatever percentage is later applied.
                    SL = "ตำแหน่งนี้ไม่ได้โบนัส"
                End If

            End If
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try
            Day_M_I(2) = 0
            Day_M_C(2) = "0-0-0"
            STR = " and (Beforce_TimeOut_Cut >0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(ObjDate(1)) & "' and '" & ConvertDate(ObjDate(2)) & "')  "
            ' Sums early-out time over days that have some. A null sum becomes 0 through Val and
            ' keeps the defaults.
            sqlStr = "SELECT sum(Beforce_TimeOut_Cut) as L1 ,sum(C_Beforce) as C1 From TAM_TimeDay Where Personid=" & dr_Parson("personID") & STR
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)


            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then

                If Val(ds_Table.Tables("ckLeave").Rows(0).Item("L1") & "") > 0 Then
                    Day_M_I(2) = Val(ds_Table.Tables("ckLeave").Rows(0).Item("L1") & "")
                    Day_M_C(2) = _ConvertTimeToText(dr_Parson("Personid"), Day_M_I(2))

                End If
            End If

            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try
            STR = " and (C_DayAbs_D>0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(ObjDate(1)) & "' and '" & ConvertDate(ObjDate(2)) & "') "
            ' Sums absence days in the range, stored as ABsent and ABsenttext.
            sqlStr = "SELECT  Sum(C_DayAbs_D) as C1 From TAM_TimeDay Where Personid=" & dr_Parson("personID") & STR
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            Day_M_I(3) = 0
            Day_M_C(3) = "0-0-0"
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") > 0 Then
                    Day_M_I(3) = Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "")
                    Day_M_C(3) = _ConvertTimeToText(dr_Parson("Personid"), Day_M_I(3))
                End If
            End If
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try
            STR = "   and   TAP_TimeInOut.StatusDel=0   and TAM_StatusInout.CkpayDiligent=1 and (TAP_TimeInOut.DateI between '" & ConvertDate(ObjDate(1)) & "' and '" & ConvertDate(ObjDate(2)) & "') "
            ' Counts undeleted in/out records whose status is marked CkpayDiligent. Records are
            ' matched to the person through ID_Card = PersonCode, not PersonID.
            sqlStr = " SELECT  Count(TAM_StatusInout.CkpayDiligent) as C1 FROM   TAM_StatusInout INNER JOIN TAP_TimeInOut ON  TAM_StatusInout.ID_SInout =  TAP_TimeInOut.ID_SInOut INNER JOIN PNT_Person ON  TAP_TimeInOut.ID_Card =  PNT_Person.PersonCode  Where PNT_Person.Personid=" & dr_Parson("personID") & STR
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            Day_M_I(4) = 0
            Day_M_C(4) = "0-0-0"
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") > 0 Then
                    Day_M_I(4) = Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "")
                    Day_M_C(4) = _ConvertTimeToText(dr_Parson("Personid"), Day_M_I(4))
                End If
            End If
            Try
                ds_Table.Tables("TAM_ConfigRateBonusSelrozo").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "Select * From TAM_ConfigRateBonusSelrozo Where   Companyid=" & LoginTime.ID_Company
            ' The rate settings are reloaded for every person. Their row order decides which leave
            ' type lands in which L and S slot.
            ds_Table = da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigRateBonusSelrozo", False)

            Dim ck As Integer = 0
            For Each dr1 As DataRow In ds_Table.Tables("TAM_ConfigRateBonusSelrozo").Rows
                ' At most five leave rows are used. Any further rows are ignored.
                If ck > 4 Then
                    Exit For
                End If
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try
                ' Column names are built from id_Leave, so an id_Leave of 2 reads LeaveI2 and
                ' LeaveD2 and sums both.
                STR = " and (LeaveI" & dr1("id_Leave") & " > 0 or LeaveD" & dr1("id_Leave") & " > 0 ) " & " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(ObjDate(1)) & "' and '" & ConvertDate(ObjDate(2)) & "')   "
                sqlStr = "SELECT  sum( LeaveD" & dr1("id_Leave") & "  + LeaveI" & dr1("id_Leave") & " ) as C1 From TAM_TimeDay Where Personid=" & dr_Parson("personID") & STR
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                L(ck) = 0
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then

                    If Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") > 0 Then
                        L(ck) = Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "")
                        If ck = 4 Then
                            ' The fifth slot is kept as a plain number because it is later passed
                            ' to the condition check through CInt(S(4)).
                            S(ck) = Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "")
                        Else
                            S(ck) = _ConvertTimeToText(dr_Parson("Personid"), L(ck))
                        End If
                    Else
                        If ck = 4 Then
                            S(ck) = "0"
                        Else
                            S(ck) = "0-0-0"
                        End If

                    End If
                End If

                ck = ck + 1
            Next

            ' Each person's insert is committed in its own transaction, with no Catch. A failure
            ' part-way leaves earlier persons' rows saved and ends the run with the exception.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO TAP_BonusSelrozo "
            cmdsqlStr &= " (PersonID, Year_, Month_, Period_,  ABsent "
            cmdsqlStr &= " , Not_inOUT, Late, Early, L1, L2 "
            cmdsqlStr &= " , L3, L4, L5, L6, Total_Cout "
            cmdsqlStr &= " , Not_inOUTtext, Latetext, Earlytext, L1text, L2text "
            cmdsqlStr &= " , L3text, L4text, L5text, L6text ,ABsenttext "
            cmdsqlStr &= " , Condition ,BonusBase,BonusPersent,Bonus,Salary"
            cmdsqlStr &= " ,Companyid)"
            ' The 31 positional markers are filled by the sqlParameter_Value calls below in column
            ' order, @p1 to @p31. Adding a column means inserting its value at the same position.
            cmdsqlStr &= " VALUES(?,?,?,?,?"
            cmdsqlStr &= ",?,?,?,?,?"
            cmdsqlStr &= ",?,?,?,?,?"
            cmdsqlStr &= ",?,?,?,?,?"
            cmdsqlStr &= ",?,?,?,?,?"
            cmdsqlStr &= ",?,?,?,?,?"
            cmdsqlStr &= " ,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", dr_Parson("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))
            cExecute.sqlParameter_Value("@p5", "I", Day_M_I(3))
            cExecute.sqlParameter_Value("@p6", "I", Day_M_I(4))
            ' The Late column is always written as 0.
            cExecute.sqlParameter_Value("@p7", "I", 0)
            cExecute.sqlParameter_Value("@p8", "I", Day_M_I(2))
            For iPar As Integer = 0 To 4
                ' Leave slots 0–4 fill columns L1–L5. L6 (@p14) is always 0.
                cExecute.sqlParameter_Value("@p" & iPar + 9, "I", L(iPar))
            Next
            cExecute.sqlParameter_Value("@p14", "I", 0)
            ' Total_Cout adds early-out, absence, diligence count and the first four leave slots,
            ' leaving out the fifth. For example, 2 + 1 + 0 + 3 + 0 + 0 + 1 = 7.
            iRowT = Day_M_I(2) + Day_M_I(3) + Day_M_I(4) + L(0) + L(1) + L(2) + L(3)
            cExecute.sqlParameter_Value("@p15", "I", iRowT)
            ' Not_inOUTtext takes the diligence count text and Earlytext takes the early-out text.
            ' Latetext stays empty.
            cExecute.sqlParameter_Value("@p16", "NV", Day_M_C(4))
            cExecute.sqlParameter_Value("@p17", "NV", "")
            cExecute.sqlParameter_Value("@p18", "NV", Day_M_C(2))
            For iPar As Integer = 0 To 4
                cExecute.sqlParameter_Value("@p" & iPar + 19, "NV", S(iPar))
            Next

            cExecute.sqlParameter_Value("@p24", "NV", "")
            cExecute.sqlParameter_Value("@p25", "NV", Day_M_C(3))

            ' Called with absence, early-out, four leave totals and the fifth leave number.
            ' Str_Topic and DB_PersentBonus are read right after this call for the condition text
            ' and percentage.
            _CheckConditionBonusSelroZo(dr_Parson("Personid"), Day_M_I(3), Day_M_I(2), L(0), L(1), L(2), L(3), CInt(S(4)))
            If SL = "" Then
                cExecute.sqlParameter_Value("@p26", "NV", Str_Topic)
            Else
                cExecute.sqlParameter_Value("@p26", "NV", SL)
            End If
            cExecute.sqlParameter_Value("@p27", "f", DB_PayDay)
            cExecute.sqlParameter_Value("@p28", "f", DB_PersentBonus)
            ' Bonus is the base times the percentage, for example 12000 × 80 / 100 = 9600.
            cExecute.sqlParameter_Value("@p29", "f", (DB_PayDay * (DB_PersentBonus / 100)))
            cExecute.sqlParameter_Value("@p30", "f", DB_Salary)
            cExecute.sqlParameter_Value("@p31", "NM", LoginTime.ID_Company)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
            Application.DoEvents()
        Next
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Returns NewSalary from the latest PNT_ChangeSalary row dated in the form's selected month
    ''' and year. The descending date sort makes row 0 the latest. Without such a row, the Salary
    ''' passed in is returned unchanged.
    ''' </summary>
    Public Function _ChkChangeSalary(ByVal Personid As Integer, ByVal Salary As Double) As Double

        Try
            ds_Table.Tables("ChangeSalary").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " Select PNT_ChangeSalary.NewSalary   FROM  PNT_ChangeSalary   "
        sqlStr &= " Where    PNT_ChangeSalary.PersonID=" & Personid & "   "
        sqlStr += " and Month(PNT_ChangeSalary.ChangeDate) = " & mccMonth.Value & " And Year(PNT_ChangeSalary.ChangeDate) = '" & ccmYear.Value.Year & "' "


        sqlStr &= " order by PNT_ChangeSalary.ChangeDate desc"
        da_Table.GetDataset(ds_Table, sqlStr, "ChangeSalary", False)
        If ds_Table.Tables("ChangeSalary").Rows.Count > 0 Then
            Return CDbl(ds_Table.Tables("ChangeSalary").Rows(0).Item("NewSalary"))
        Else
            Return Salary
        End If
    End Function

End Class
