' Recalculates a monthly evaluation score for each EVP_MainEvolution record that matches the
' chosen year, round number and month, then subtracts attendance deductions from the stored final
' score plus its bonus. For each record it sums three kinds of data for the person between the two
' date pickers: late days, leave minutes and absence minutes from TAM_TimeDay, plus leave minutes
' from TAP_LeaveHistory for the start date's year. Minute totals become days through the
' per-company divisor HP. Each raw count and each weighted deduction is written to its own
' EVP_MainEvolution column as soon as it is known, and the running total DratioLateAbs ends in
' TimeDEINK. The adjusted score is matched against the grade bands in dschk's EVM_Grade table,
' which must already be filled, and FinalPointINK and GradeINK are written last.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole recalculation on the UI thread. Application.DoEvents inside the loop lets the
    ''' form repaint and the progress bar move between records. Every read and write sits in a Try
    ''' with an empty Catch, so a failed statement is skipped and work goes on with the next column
    ''' or record.
    ''' </summary>
    Private Sub processink2()
        Dim dchk As Date
        Dim dchk1 As Date
        ' dchk and dchk1 bound the inclusive WorkDay range (SQL BETWEEN) of every TAM_TimeDay
        ' query below, and each query embeds them as quoted date strings.
        dchk = ccb1.Value
        dchk1 = ccb2.Value
        Dim mDate As Date
        ' mDate only supplies the year used to pick TAP_LeaveHistory rows. A date range that
        ' crosses a year boundary therefore still takes leave history from the start date's year
        ' only.
        mDate = dchk
        ' CNT(0) holds the number of records to process and CNT(1) the number started so far;
        ' together they give the progress percentage.
        Dim CNT(2) As Long
        Dim sql1 As String
        Dim sumLate As Double
        ' Returns one row per distinct combination of evaluator, person, set and score columns for
        ' the period. The mev_evl, PersonID and Set_id of each row, together with year, round and
        ' month, identify the record that every later query and update targets.
        sql1 = "SELECT   distinct mev_evl,PersonID ,mev_code,Bonuspoint   , Roundink1  , Finalpoint  ,set_id ,yea_id,mev_no,mon_id  " &
                "FROM         EVP_MainEvolution  where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "    "
        Try
            ' Tables(name) returns Nothing for a table that has not been created yet, so Clear
            ' throws on the first run; the empty Catch covers that case. The same pattern comes
            ' before every fill below, so that Rows(0) reads the current query's result.
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception
        End Try
        dac.GetDataset(ds1, sql1, "Cploop1", False)
        Dim fi As Double = 0.0
        CNT(0) = 0
        CNT(1) = 0
        CNT(2) = 0
        ' When no record matches, the loop body never runs, so the percentage below never divides
        ' by zero.
        CNT(0) = ds1.Tables("Cploop1").Rows.Count
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0
        For Each Rowds As DataRow In ds1.Tables("Cploop1").Rows
            ' Every per-record total is declared inside the loop, so each record starts with zero
            ' deductions.
            sumLate = 0.0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True
            Dim numformin As Double = 0.0
            Dim numformout As Double = 0.0

            Dim numNight As Double = 0.0
            Dim finalpoint As Double = 0.0
            Dim finalpoint2 As Double = 0.0
            Dim DratioLateAbs As Double = 0.0
            Application.DoEvents()

            CNT(1) = CNT(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Gives the percentage of records started, truncated. With 4 records the bar shows
                ' 25, 50, 75 and 100. Once the bar reaches BarMax, it is not updated again.
                XtraProgressBar1.BarValue = Int((CNT(1) / CNT(0)) * 100.0)
                XtraProgressBar1.TextBegin = "คำนวนการประเมิน Garvoria...   "
                XtraProgressBar1.BarPerformStep(False)

            End If

            Dim bonuspoint As Double = 0.0
            ' Re-reads Finalpoint and Bonuspoint for exactly this record, keyed by year, round,
            ' month, evaluator, set and person.
            Dim mySqlLeave As String = "SELECT   distinct   Mev_id ,  Finalpoint ,Bonuspoint    " & _
                              "FROM         EVP_MainEvolution  where  EVP_MainEvolution.yea_id = " & cmbYear.Value & " and  EVP_MainEvolution.mev_no = " & Val(Txtno.Text) & "  and EVP_MainEvolution.mon_id = " & ccmMonth.Value & "  and  EVP_MainEvolution.mev_evl = " & Rowds("mev_evl") & "  and EVP_MainEvolution.Set_id = " & Rowds("Set_id") & "    and EVP_MainEvolution.personid = " & Rowds("personid") & "   "
            Try
                ds1.Tables("chkCploopComsus").Clear()
            Catch ex As Exception
            End Try
            Try
                dac.GetDataset(ds1, mySqlLeave, "chkCploopComsus", False)
                ' A missing row throws IndexOutOfRange, and a null Finalpoint fails to convert to
                ' Double. In both cases the Catch sets finalpoint to 0, which sends the record
                ' down the no-score branch.
                finalpoint = ds1.Tables("chkCploopComsus").Rows(0)("Finalpoint")
                If finalpoint = 0 Then

                Else
                    ' The bonus is added only to a nonzero score. Concatenating "" turns a null
                    ' Bonuspoint into an empty string, which Val reads as 0. For example,
                    ' Finalpoint 72 and Bonuspoint 3 give 75.
                    bonuspoint = Val(ds1.Tables("chkCploopComsus").Rows(0)("Bonuspoint") & "")
                    finalpoint = Val(finalpoint) + Val(bonuspoint)
                    finalpoint = finalpoint
                End If
            Catch ex As Exception
                finalpoint = 0
            End Try
            ' A score of 0 skips every deduction query. The record gets a fixed status text in
            ' Grade_nameink and DratioLateAbs stays 0. The code after this If still runs: it
            ' writes TimeDEINK 0, then FinalPointINK 0 and whatever GradeINK band covers 0.
            If finalpoint = 0 Then
                ''''''''''''''update ไม่สามารถประเมินได้เนื่องจากไม่มีคะแนน
                Try
                    sql1 = "Update  EVP_MainEvolution set FinalPointINK = " & finalpoint & "  ,Grade_nameink ='ไม่มีคะแนนประเมินรอบแรก'   where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                    ' Every write uses the same sequence on cExecute: set sqlStr, open the
                    ' connection, begin a transaction, execute, commit. Each statement is
                    ' committed on its own, so when a later write for the same record fails, the
                    ' columns written earlier stay updated.
                    cExecute.sqlStr = sql1
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try

            Else
                DratioLateAbs = 0.0
                ' Late days whose late_timein_cut is at most 60 cost 0.1 each. SUM returns NULL
                ' when no day matches, and the empty-string test then leaves both the deduction
                ' and the Latecount column unchanged.
                mySqlLeave = "select sum(C_Late)as LateCount  from TAM_TimeDay where WorkDay between '" & dchk & "' and '" & dchk1 & "'  and PersonID=" & Rowds("Personid") & " And late_timein_cut <= 60  "
                Try
                    ds1.Tables("chkLeave").Clear()
                Catch ex As Exception
                End Try
                Try
                    dac.GetDataset(ds1, mySqlLeave, "chkLeave", False)
                    ' The test relies on DBNull concatenated with "" giving an empty string, so
                    ' both a null sum and an empty value skip the deduction.
                    If Trim(ds1.Tables("chkLeave").Rows(0)("LateCount") & "") = "" Then

                    Else
                        ' For example, 7 such late days give 0.7.
                        DratioLateAbs = ds1.Tables("chkLeave").Rows(0)("LateCount") * 0.1
                        Try
                            sql1 = "Update  EVP_MainEvolution set Latecount = " & ds1.Tables("chkLeave").Rows(0)("LateCount") & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                            cExecute.sqlStr = sql1
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                        End Try
                    End If
                Catch ex As Exception
                End Try
                numformout = 0.0
                ' Late days beyond 60 cost 0.25 each, so 2 of them add 0.5. This result goes into
                ' dslate's chkLatemore60 table rather than ds1.
                mySqlLeave = "select sum(C_Late)as LateCountup60  from TAM_TimeDay where WorkDay between '" & dchk & "' and '" & dchk1 & "'  and PersonID=" & Rowds("Personid") & " And late_timein_cut > 60  "
                Try
                    dslate.Tables("chkLatemore60").Clear()
                Catch ex As Exception
                End Try
                Try
                    dalate.GetDataset(dslate, mySqlLeave, "chkLatemore60", False)
                Catch ex As Exception
                End Try
                If Trim(dslate.Tables("chkLatemore60").Rows(0)("LateCountup60") & "") = "" Then
                Else
                    numformout = dslate.Tables("chkLatemore60").Rows(0)("LateCountup60") * 0.25
                    DratioLateAbs = DratioLateAbs + numformout
                    Try
                        sql1 = "Update  EVP_MainEvolution set Latecountup60 = " & dslate.Tables("chkLatemore60").Rows(0)("LateCountup60") & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                        cExecute.sqlStr = sql1
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                    End Try
                End If

                Try

                    ' Latecountdamage stores only the two lateness deductions, because
                    ' DratioLateAbs holds nothing else yet. With the examples above it is 0.7 +
                    ' 0.5 = 1.2.
                    sql1 = "Update  EVP_MainEvolution set Latecountdamage = " & DratioLateAbs & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                    cExecute.sqlStr = sql1
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try

                ' The person's company row chooses the divisor: TypeProcessSalary "M" selects
                ' HP_M, and any other value selects HP_D. When this lookup throws, HP keeps its
                ' previous value, which may come from the previous record.
                sql1 = "SELECT     TAM_SETUPCompany.*, PNT_Person.PersonID FROM         TAM_SETUPCompany INNER JOIN                      PNT_Person ON TAM_SETUPCompany.ID_Company = PNT_Person.CompanyID where PNT_Person.personid = " & Rowds("Personid")
                Try
                    dslate.Tables("AllTAM_SETUPCompanycount").Clear()
                Catch ex As Exception
                End Try
                Try
                    dalate.GetDataset(dslate, sql1, "AllTAM_SETUPCompanycount", False)
                    If (dalate.DS_GetColum(Me, dslate, "TypeProcessSalary", "AllTAM_SETUPCompanycount") & "") = "M" Then
                        HP = M_Declared.LoginTime.HP_M
                    Else
                        HP = M_Declared.LoginTime.HP_D
                    End If

                Catch ex As Exception
                End Try
                ' PersonID is a form-level field, so after the loop it still holds the last
                ' processed person.
                PersonID = Rowds("Personid")
                Dim COMhoure As String = ""
                Dim COMminutes As String = ""
                Dim COMminuteso As String = ""
                Dim hour As Double = 0.0
                Dim Minutes As Double = 0.0
                Dim finalpoint1 As Double = 0.0
                Dim SummerLeave As Double = 0.0
                Dim LeaveI3 As Double = 0.0
                Dim OtherLeave As Double = 0.0
                Dim LeaveI1 As Double = 0.0
                Dim LeaveI2 As Double = 0.0
                Dim absen As Double = 0.0
                Dim absenN As Double = 0.0
                Dim SUMs1 As String() = Nothing
                Dim SUMs2 As String() = Nothing
                Dim SUMs3 As String() = Nothing
                ' Sums LeaveI1 to LeaveI3 from the day records in the range and from
                ' TAP_LeaveHistory for the year. The two sources are joined by UNION ALL and
                ' summed again by TypeProcessSalary. Only the first result row is read later.
                sqlStr = "select   sum(LeaveI1) as LeaveI1,sum(LeaveI2)as LeaveI2 ,sum(LeaveI3)as LeaveI3,  TypeProcessSalary  from ( select sum( LeaveI1 ) as LeaveI1,sum(LeaveI2 )as LeaveI2 ,sum( LeaveI3)as LeaveI3,  PNT_Person.TypeProcessSalary FROM         TAM_TimeDay LEFT OUTER JOIN                      PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & dchk & "' and  '" & dchk1 & "'    and TAM_TimeDay.PersonID=" & Rowds("Personid") & "  group by PNT_Person.TypeProcessSalary   union all " & _
                                   "select   sum( LeaveI1 ) as LeaveI1,sum( LeaveI2 )as LeaveI2 ,sum( LeaveI3)as LeaveI3,  PNT_Person.TypeProcessSalary FROM         TAP_LeaveHistory LEFT OUTER JOIN                      PNT_Person ON TAP_LeaveHistory.PersonID = PNT_Person.PersonID where  TAP_LeaveHistory.Year_ between '" & mDate.Year & "' and  '" & mDate.Year & "'  and TAP_LeaveHistory.PersonID=" & Rowds("Personid") & "  group by PNT_Person.TypeProcessSalary  ) as b  " & _
                                    "group by TypeProcessSalary     "
                Try
                    ds_DataLoad.Tables("Leave").Clear()
                Catch ex As Exception
                End Try
                Try
                    ' A failed fill leaves the Leave table empty after the Clear above. The later
                    ' Rows(0) reads then throw and end their blocks through the surrounding Catch.
                    da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Leave", False)
                Catch ex As Exception
                End Try

                ' Runs the same union for LeaveD1 to LeaveD3 into dslate's Allcount table, which
                ' drives the leave deductions below.
                mySqlLeave = "select   sum(LeaveD1 ) as LeaveD1,sum(LeaveD2 )as LeaveD2 ,sum(LeaveD3)as LeaveD3,  TypeProcessSalary  from ( select sum( LeaveD1 ) as LeaveD1,sum(LeaveD2 )as LeaveD2 ,sum( LeaveD3)as LeaveD3,  PNT_Person.TypeProcessSalary FROM         TAM_TimeDay LEFT OUTER JOIN                      PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & dchk & "' and  '" & dchk1 & "'    and TAM_TimeDay.PersonID=" & Rowds("Personid") & "  group by PNT_Person.TypeProcessSalary   union all " & _
                              "select   sum( LeaveD1 ) as LeaveD1,sum( LeaveD2 )as LeaveD2 ,sum( LeaveD3)as LeaveD3,  PNT_Person.TypeProcessSalary FROM         TAP_LeaveHistory LEFT OUTER JOIN                      PNT_Person ON TAP_LeaveHistory.PersonID = PNT_Person.PersonID where  TAP_LeaveHistory.Year_ between '" & mDate.Year & "' and  '" & mDate.Year & "'  and TAP_LeaveHistory.PersonID=" & Rowds("Personid") & "  group by PNT_Person.TypeProcessSalary  ) as b  " & _
                               "group by TypeProcessSalary     "
                Try
                    dslate.Tables("Allcount").Clear()
                Catch ex As Exception
                End Try
                Try
                    dalate.GetDataset(dslate, mySqlLeave, "Allcount", False)

                Catch ex As Exception

                End Try
                ' Each leave block below turns a minute total into fractional days. Whole days are
                ' the total \ HP, and the remainder is split into hours and minutes worth 1/8 and
                ' 1/480 of a day. With HP 480 and 1020 minutes: 1020 \ 480 = 2, the remainder 60
                ' formats as "01:00", and the result is 2 + 1/8 = 2.125.
                Try
                    If Trim(dslate.Tables("Allcount").Rows(0)("LeaveD2") & "") = "" Then
                    Else
                        LeaveI2 = dslate.Tables("Allcount").Rows(0)("LeaveD2")
                        LeaveI2 = LeaveI2 \ HP
                        ' The "days-hh:mm" string is built only to be split again. After the split
                        ' at '-' and the removal of ':', the remainder reads "hhmm": the left two
                        ' characters are hours and the right two are minutes.
                        COMhoure = dslate.Tables("Allcount").Rows(0)("LeaveD2") \ HP & "-" & Format((dslate.Tables("Allcount").Rows(0)("LeaveD2") Mod HP) \ 60, "00") & ":" & Format((dslate.Tables("Allcount").Rows(0)("LeaveD2") Mod HP) Mod 60, "00")
                        SUMs1 = Split(COMhoure, "-")
                        LeaveI2 = SUMs1(0)
                        COMhoure = SUMs1(1)
                        COMhoure = Replace(COMhoure, ":", "")
                        hour = 0.0
                        Minutes = 0.0
                        COMminutes = ""
                        COMminutes = Microsoft.VisualBasic.Right(COMhoure, 2)
                        ' Minutes are divided by 480 and hours by 8 whatever HP is, so the
                        ' fractional part always counts an eight-hour day.
                        Minutes = Val(COMminutes) / 480
                        COMhoure = Microsoft.VisualBasic.Left(COMhoure, 2)
                        hour = Val(COMhoure) / 8
                        COMhoure = hour + Minutes
                        COMhoure = LeaveI2 + Val(COMhoure)
                        LeaveI2 = Val(COMhoure)
                        Try

                            ' SackCountover stores the converted days before weighting, and the
                            ' weighted value goes to SackCountoverdamage.
                            sql1 = "Update  EVP_MainEvolution set SackCountover = " & LeaveI2 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                            cExecute.sqlStr = sql1
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                        End Try

                        ' Each LeaveD2 day costs 1.5, so 2.125 days become 3.1875.
                        LeaveI2 = LeaveI2 * 1.5

                        DratioLateAbs = LeaveI2 + DratioLateAbs
                        Try
                            sql1 = "Update  EVP_MainEvolution set SackCountoverdamage = " & LeaveI2 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                            cExecute.sqlStr = sql1
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                        End Try

                        ' LeaveI2 from the Leave table is handled inside the LeaveD2 branch, so it
                        ' counts only when LeaveD2 has a value. Any exception in this Try, such as
                        ' a missing row in either table, abandons the rest of the block, while
                        ' deductions already added to DratioLateAbs remain.
                        LeaveI1 = Val(ds_DataLoad.Tables("Leave").Rows(0)("LeaveI2"))
                        LeaveI1 = LeaveI1 \ HP

                        COMhoure = ""
                        COMhoure = ds_DataLoad.Tables("Leave").Rows(0)("LeaveI2") \ HP & "-" & Format((ds_DataLoad.Tables("Leave").Rows(0)("LeaveI2") Mod HP) \ 60, "00") & ":" & Format((ds_DataLoad.Tables("Leave").Rows(0)("LeaveI2") Mod HP) Mod 60, "00")
                        SUMs1 = Split(COMhoure, "-")
                        LeaveI1 = SUMs1(0)
                        COMhoure = SUMs1(1)
                        COMhoure = Replace(COMhoure, ":", "")

                        hour = 0.0
                        Minutes = 0.0
                        COMminutes = ""
                        COMminutes = Microsoft.VisualBasic.Right(COMhoure, 2)
                        Minutes = Val(COMminutes) / 480
                        COMhoure = Microsoft.VisualBasic.Left(COMhoure, 2)
                        hour = Val(COMhoure) / 8
                        COMhoure = hour + Minutes
                        COMhoure = LeaveI1 + Val(COMhoure)
                        LeaveI1 = Val(COMhoure)
                        Try
                            sql1 = "Update  EVP_MainEvolution set SackCount = " & LeaveI1 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                            cExecute.sqlStr = sql1
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                        End Try
                        ' Each LeaveI2 day costs 0.5, so 3 days add 1.5 to the total.
                        LeaveI1 = LeaveI1 * 0.5
                        Try
                            sql1 = "Update  EVP_MainEvolution set SackCountdamage = " & LeaveI1 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                            cExecute.sqlStr = sql1
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                        End Try
                        DratioLateAbs = LeaveI1 + DratioLateAbs
                    End If
                Catch ex As Exception

                End Try
                Try
                    ' LeaveD3 follows the LeaveD2 pattern. Converted days go to othercountover and
                    ' 1.5 per day to othercountoverdamage. LeaveI3, nested inside, goes to
                    ' othercount and othercountdamage at 0.5 per day.
                    If Trim(dslate.Tables("Allcount").Rows(0)("LeaveD3") & "") = "" Then
                    Else
                        LeaveI3 = dslate.Tables("Allcount").Rows(0)("LeaveD3")
                        LeaveI3 = LeaveI3 \ HP
                        COMhoure = ""

                        COMhoure = dslate.Tables("Allcount").Rows(0)("LeaveD3") \ HP & "-" & Format((dslate.Tables("Allcount").Rows(0)("LeaveD3") Mod HP) \ 60, "00") & ":" & Format((dslate.Tables("Allcount").Rows(0)("LeaveD3") Mod HP) Mod 60, "00")
                        SUMs1 = Split(COMhoure, "-")
                        LeaveI3 = SUMs1(0)
                        COMhoure = SUMs1(1)
                        COMhoure = Replace(COMhoure, ":", "")
                        hour = 0.0
                        Minutes = 0.0
                        COMminutes = ""
                        COMminutes = Microsoft.VisualBasic.Right(COMhoure, 2)
                        Minutes = Val(COMminutes) / 480
                        COMhoure = Microsoft.VisualBasic.Left(COMhoure, 2)
                        hour = Val(COMhoure) / 8
                        COMhoure = hour + Minutes
                        COMhoure = LeaveI3 + Val(COMhoure)
                        LeaveI3 = Val(COMhoure)

                        Try
                            sql1 = "Update  EVP_MainEvolution set othercountover = " & LeaveI3 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                            cExecute.sqlStr = sql1
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                        End Try
                        ' For example, 1.25 days of LeaveD3 cost 1.875.
                        LeaveI3 = LeaveI3 * 1.5
                        DratioLateAbs = LeaveI3 + DratioLateAbs
                        Try
                            sql1 = "Update  EVP_MainEvolution set othercountoverdamage = " & LeaveI3 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                            cExecute.sqlStr = sql1
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                        End Try

                        ' Like LeaveI2, LeaveI3 is read only when LeaveD3 has a value, and any
                        ' exception here ends the block with the LeaveD3 deduction already
                        ' counted.
                        OtherLeave = Val(ds_DataLoad.Tables("Leave").Rows(0)("LeaveI3"))
                        OtherLeave = OtherLeave \ HP
                        COMhoure = ""

                        COMhoure = ds_DataLoad.Tables("Leave").Rows(0)("LeaveI3") \ HP & "-" & Format((ds_DataLoad.Tables("Leave").Rows(0)("LeaveI3") Mod HP) \ 60, "00") & ":" & Format((ds_DataLoad.Tables("Leave").Rows(0)("LeaveI3") Mod HP) Mod 60, "00")
                        SUMs1 = Split(COMhoure, "-")
                        OtherLeave = SUMs1(0)
                        COMhoure = SUMs1(1)
                        COMhoure = Replace(COMhoure, ":", "")
                        hour = 0.0
                        Minutes = 0.0
                        COMminutes = ""
                        COMminutes = Microsoft.VisualBasic.Right(COMhoure, 2)
                        Minutes = Val(COMminutes) / 480
                        COMhoure = Microsoft.VisualBasic.Left(COMhoure, 2)
                        hour = Val(COMhoure) / 8
                        COMhoure = hour + Minutes
                        COMhoure = OtherLeave + Val(COMhoure)
                        OtherLeave = Val(COMhoure)
                        Try
                            sql1 = "Update  EVP_MainEvolution set othercount = " & OtherLeave & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                            cExecute.sqlStr = sql1
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                        End Try
                        OtherLeave = OtherLeave * 0.5
                        Try
                            sql1 = "Update  EVP_MainEvolution set othercountdamage = " & OtherLeave & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                            cExecute.sqlStr = sql1
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                        End Try
                        DratioLateAbs = OtherLeave + DratioLateAbs
                    End If
                Catch ex As Exception

                End Try

                Try
                    If Trim(dslate.Tables("Allcount").Rows(0)("LeaveD1") & "") = "" Then
                    Else
                        ' LeaveD1 days go through the same conversion but are weighted before the
                        ' write.
                        SummerLeave = dslate.Tables("Allcount").Rows(0)("LeaveD1")
                        SummerLeave = SummerLeave \ HP
                        COMhoure = ""

                        COMhoure = dslate.Tables("Allcount").Rows(0)("LeaveD1") \ HP & "-" & Format((dslate.Tables("Allcount").Rows(0)("LeaveD1") Mod HP) \ 60, "00") & ":" & Format((dslate.Tables("Allcount").Rows(0)("LeaveD1") Mod HP) Mod 60, "00")
                        SUMs1 = Split(COMhoure, "-")
                        SummerLeave = SUMs1(0)
                        COMhoure = SUMs1(1)
                        COMhoure = Replace(COMhoure, ":", "")
                        hour = 0.0
                        Minutes = 0.0
                        COMminutes = ""
                        COMminutes = Microsoft.VisualBasic.Right(COMhoure, 2)
                        Minutes = Val(COMminutes) / 480
                        COMhoure = Microsoft.VisualBasic.Left(COMhoure, 2)
                        hour = Val(COMhoure) / 8
                        COMhoure = hour + Minutes
                        COMhoure = SummerLeave + Val(COMhoure)
                        SummerLeave = Val(COMhoure)

                        ' Each LeaveD1 day costs 2. Unlike the other "over" columns, which hold
                        ' raw days, summercountover stores the already doubled value.
                        SummerLeave = SummerLeave * 2


                        Try
                            sql1 = "Update  EVP_MainEvolution set summercountover = " & SummerLeave & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                            cExecute.sqlStr = sql1
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                        End Try
                        DratioLateAbs = SummerLeave + DratioLateAbs
                    End If
                Catch ex As Exception

                End Try

                Try
                    If Trim(ds_DataLoad.Tables("Leave").Rows(0)("LeaveI1") & "") = "" Then
                    Else
                        ' LeaveI1 is measured against the record's SummerAll allowance instead of
                        ' getting a fixed weight. The used days are converted as above, and
                        ' summercount receives SummerAll minus used days, which is negative when
                        ' the allowance is exceeded.
                        finalpoint1 = ds_DataLoad.Tables("Leave").Rows(0)("LeaveI1")
                        finalpoint1 = finalpoint1 \ HP
                        COMhoure = ""

                        COMhoure = ds_DataLoad.Tables("Leave").Rows(0)("LeaveI1") \ HP & "-" & Format((ds_DataLoad.Tables("Leave").Rows(0)("LeaveI1") Mod HP) \ 60, "00") & ":" & Format((ds_DataLoad.Tables("Leave").Rows(0)("LeaveI1") Mod HP) Mod 60, "00")
                        SUMs1 = Split(COMhoure, "-")
                        finalpoint1 = SUMs1(0)
                        COMhoure = SUMs1(1)
                        COMhoure = Replace(COMhoure, ":", "")
                        hour = 0.0
                        Minutes = 0.0
                        COMminutes = ""
                        COMminutes = Microsoft.VisualBasic.Right(COMhoure, 2)
                        Minutes = Val(COMminutes) / 480
                        COMhoure = Microsoft.VisualBasic.Left(COMhoure, 2)
                        hour = Val(COMhoure) / 8
                        COMhoure = hour + Minutes
                        COMhoure = finalpoint1 + Val(COMhoure)
                        finalpoint1 = Val(COMhoure)
                        ' SummerAll is read from the same evaluation record, so the allowance
                        ' belongs to each record rather than to the person as a whole.
                        sql1 = "select SummerAll from   EVP_MainEvolution    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                        Try
                            dschksummer.Tables("EVP_MainEvolutionSummerAll").Clear()
                        Catch ex As Exception
                        End Try
                        Try
                            dachksummer.GetDataset(dschksummer, sql1, "EVP_MainEvolutionSummerAll", False)
                            finalpoint1 = finalpoint1 * 1
                            ' Val reads a SummerAll of 0 as 0, so a record with no allowance takes
                            ' the over-allowance branch whenever any LeaveI1 time was used.
                            If Val(dschksummer.Tables("EVP_MainEvolutionSummerAll").Rows(0)("SummerAll")) >= Val(finalpoint1) Then
                                finalpoint1 = Val(dschksummer.Tables("EVP_MainEvolutionSummerAll").Rows(0)("SummerAll")) - Val(finalpoint1)
                                Try
                                    sql1 = "Update  EVP_MainEvolution set summercount = " & finalpoint1 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                                    cExecute.sqlStr = sql1
                                    cExecute.cmdConnection()
                                    cExecute.Transaction()
                                    cExecute.ExecuteNonQuery()
                                    cExecute.Commit()
                                Catch ex As Exception
                                End Try
                                ' The remaining allowance is added here and taken off again by the
                                ' check after this If, so staying within the allowance costs
                                ' nothing. For example, SummerAll 5 and 3 days used give +2, then
                                ' −2.
                                DratioLateAbs = finalpoint1 + DratioLateAbs
                            Else
                                ' Over the allowance, finalpoint1 is negative. Only the check
                                ' inside this branch subtracts it, once. For example, SummerAll 5,
                                ' 6 days used and 2 points already deducted gives -1 and a total
                                ' of 3. When DratioLateAbs is 0, the overuse is still added.
                                finalpoint1 = Val(dschksummer.Tables("EVP_MainEvolutionSummerAll").Rows(0)("SummerAll")) - Val(finalpoint1)
                                If finalpoint1 = 0 Then
                                    Try
                                        sql1 = "Update  EVP_MainEvolution set summercount = " & finalpoint1 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                                        cExecute.sqlStr = sql1
                                        cExecute.cmdConnection()
                                        cExecute.Transaction()
                                        cExecute.ExecuteNonQuery()
                                        cExecute.Commit()
                                    Catch ex As Exception
                                    End Try
                                End If
                                Try
                                    sql1 = "Update  EVP_MainEvolution set summercount = " & finalpoint1 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                                    cExecute.sqlStr = sql1
                                    cExecute.cmdConnection()
                                    cExecute.Transaction()
                                    cExecute.ExecuteNonQuery()
                                    cExecute.Commit()
                                Catch ex As Exception
                                End Try
                                If (DratioLateAbs >= finalpoint1) Then
                                    DratioLateAbs = DratioLateAbs - finalpoint1
                                Else
                                End If
                            End If

                            ' Only the within-allowance result changes DratioLateAbs here, because
                            ' there finalpoint1 is zero or positive. In the over-allowance branch
                            ' it is negative, and the finalpoint1 >= 0 test prevents a second
                            ' change.
                            If (DratioLateAbs > 0) And (DratioLateAbs >= finalpoint1) And (finalpoint1 >= 0) Then
                                DratioLateAbs = DratioLateAbs - finalpoint1
                            Else
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                Catch ex As Exception

                End Try

                ' Absence minutes become whole days through integer division, so a remainder below
                ' HP is dropped.
                sqlStr = "select sum(C_DayAbs_D)as DayAbs,PNT_Person.TypeProcessSalary from TAM_TimeDay Left Join PNT_Person ON TAM_TimeDay.PersonID=PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & dchk & "' and  '" & dchk1 & "'    and TAM_TimeDay.PersonID=" & Rowds("Personid") & "   Group By PNT_Person.TypeProcessSalary "

                Try
                    dslate.Tables("tmpCal").Clear()
                Catch ex As Exception
                End Try
                Try
                    dalate.GetDataset(dslate, sqlStr, "tmpCal", False)
                    ' A null sum or a missing row throws here, absen keeps its initial 0, and 0 is
                    ' still written to absenCount.
                    absen = dslate.Tables("tmpCal").Rows(0)("DayAbs")
                    absen = absen \ HP
                Catch ex As Exception
                End Try
                Try
                    sql1 = "Update  EVP_MainEvolution set absenCount = " & absen & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                    cExecute.sqlStr = sql1
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try
                ' Each absence day costs 3. With HP 480, 1000 minutes give 2 days and 6 points.
                absenN = absen * 3
                Try
                    sql1 = "Update  EVP_MainEvolution set absenCountover = " & absenN & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                    cExecute.sqlStr = sql1
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try
                DratioLateAbs = absenN + DratioLateAbs

            End If
            Try
                ' TimeDEINK receives the total deduction for every record, including 0 for records
                ' that took the no-score branch.
                sql1 = "Update  EVP_MainEvolution set TimeDEINK = " & DratioLateAbs & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                cExecute.sqlStr = sql1
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try

            ' The adjusted score can fall below zero. With 75 and total deductions of 10.5, the
            ' result is 64.5.
            finalpoint = finalpoint - DratioLateAbs

            Dim grade As New ArrayList
            Dim gradename As String = ""
            ' Bands are inclusive at both ends, and the first matching row wins. A fractional
            ' score between two whole-number bands, such as 79.5 between 70–79 and 80–89, matches
            ' neither and leaves gradename empty.
            For Each dr As DataRow In dschk.Tables("EVM_Grade").Rows

                ' The band limits are converted to Integer, so fractional limits stored in the
                ' table are rounded before the comparison.
                Dim pointstart As Integer = dr("gde_startpoint")
                Dim pointend As Integer = dr("gde_endpoint")
                If finalpoint >= pointstart And finalpoint <= pointend Then
                    gradename = dr("gde_name")
                    Exit For

                End If

            Next

            Try
                ' Single quotes in the grade name are doubled so the name can sit inside the SQL
                ' string literal. For a no-score record this writes FinalPointINK 0 again, and
                ' Grade_nameink keeps the status text set earlier.
                sql1 = "Update  EVP_MainEvolution set FinalPointINK = " & finalpoint & "  ,GradeINK   = '" & Replace(gradename, "'", "''") & "'   where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowds("Personid") & "   and mev_evl = " & Rowds("mev_evl") & "  and Set_id = " & Rowds("Set_id") & " "
                cExecute.sqlStr = sql1
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try

        Next
        ' The message appears once after all records. The progress controls are then hidden and
        ' Button11 is enabled again.
        MsgBox("คำนวนเรียบร้อย")
        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False
        Button11.Enabled = True
    End Sub

End Class
