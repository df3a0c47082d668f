' Recalculates attendance-based deductions for the evaluation rows of one year, round number and
' month, and writes each piece back into EVP_MainEvolution. processink2561 loads the selected
' rows, then for each person sums lates, leave time and absence over the range from ccb1 to ccb2.
' It weights each figure and stores both the raw figure and its weighted deduction in separate
' columns, keeping a running total in TimeDamage. That total is negated and saved as TimeDEINK,
' and Roundink1 is then filled from the same person's row in another month. The datasets ds1,
' dslate, ds_DataLoad and dschksummer and the members HP and PersonID belong to the form; this
' method refills them for every person.
Imports System.Data.OleDb
Imports System.Data.DataSet
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the UI thread and calls Application.DoEvents once per row so the progress bar and
    ''' GroupBox1 can repaint. Every database write goes through cExecute as its own sequence of
    ''' sqlStr, cmdConnection, Transaction, ExecuteNonQuery and Commit. Failures are swallowed, so a
    ''' row can end up with some columns updated and others not while the loop moves on to the next
    ''' person.
    ''' </summary>
    Private Sub processink2561()
        Dim TimeDamage As Double
        Dim sumtmp, ChkCploop As Double
        Dim date2 As Date
        Dim latedamage As Double
        Dim cploopstr As String

        ' date1 and date2 bound the WorkDay range used by the late, leave and absence sums. They
        ' are inlined into the SQL as date text, so the range depends on how the database parses
        ' that text.
        Dim date1 As Date = ccb1.Value 'ค่าวันเริ่มต้น
        date2 = ccb2.Value 'ค่าวันสิ้นสุด
        ' saveDate1 keeps the start date so that its Year selects which TAP_LeaveHistory rows join
        ' the leave sums. Both ends of that BETWEEN are the same year.
        Dim saveDate1 As Date = date1
        Dim loopno(2) As Long

        ' Year, round number and month pick the rows to score. Txtno passes through Val, so
        ' non-numeric text becomes 0. DISTINCT over these columns gives one pass per distinct
        ' combination of mev_evl, PersonID, Set_id and the score columns.
        cploopstr = "SELECT   distinct mev_evl,PersonID ,mev_code,Bonuspoint   , Roundink1  , Finalpoint  ,set_id ,yea_id,mev_no,mon_id  FROM         EVP_MainEvolution  where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "    "

        ' Clearing the named table first keeps rows from an earlier run or person out of the table
        ' whose rows are read next. The empty Catch covers the case where the table is not yet in
        ' the dataset.
        Try
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception

        End Try

        ' Fills Cploop1 in ds1. With no rows the loop body never runs, so the progress division
        ' below is never reached with a zero row total.
        dac.GetDataset(ds1, cploopstr, "Cploop1", False)
        ChkCploop = 0
        loopno(0) = 0
        loopno(1) = 0
        loopno(2) = 0
        ' loopno(0) holds the row total that serves as the progress denominator, and loopno(1)
        ' counts the rows processed so far.
        loopno(0) = ds1.Tables("Cploop1").Rows.Count
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0

        Dim AbsenCount, AbsenCountover, SummerAll, sumtmp2, sumidx As Double
        Dim checkPointEva, latecountup60Damage, otherCountI3, otherCount, BonusInK, sackCountI2, sackCount As Double
        Dim cploopfilter As String
        Dim summerCountI1, summerCount, chkfinalpointInk As Double
        Dim hourDay, minuteDay As Double
        Dim strd() As String
        Dim secstr1 As String
        Dim sumHour As String()
        Dim homin As String
        Dim houMin As String()
        Dim minHou As String
        Dim checkInkSummerAllIn As Double

        For Each dr As DataRow In ds1.Tables("Cploop1").Rows
            ' These totals are reset for every row so nothing carries over from the previous
            ' person. The leave and absence counters are reset further down, in the scoring branch
            ' only.
            sumtmp = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True
            SummerAll = 0
            sumidx = 0
            sumtmp2 = 0
            checkPointEva = 0
            chkfinalpointInk = 0
            Application.DoEvents()
            loopno(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Sets the bar to the percentage of rows done, truncated. With 8 rows, the third
                ' row sets Int(3 / 8 * 100) = 37. Updates stop once BarValue reaches BarMax.
                XtraProgressBar1.BarValue = CInt(Int(loopno(1) / loopno(0) * 100))
                XtraProgressBar1.TextBegin = "คำนวนการประเมิน Garvoria...   "
                XtraProgressBar1.BarPerformStep(False)
            End If
            ' BonusInK is set to zero here and is not raised anywhere in this method, so the bonus
            ' added below leaves Finalpoint unchanged.
            BonusInK = 0

            ' Re-reads Finalpoint for this exact person, mev_evl and Set_id. Rows(0) is the first
            ' of what may be several distinct rows.
            cploopfilter = "SELECT   distinct   Mev_id ,  Finalpoint ,Bonuspoint    FROM         EVP_MainEvolution  where  EVP_MainEvolution.yea_id = " & cmbYear.Value & " and  EVP_MainEvolution.mev_no = " & Val(Txtno.Text) & "  and EVP_MainEvolution.mon_id = " & ccmMonth.Value & "  and  EVP_MainEvolution.mev_evl = " & dr("mev_evl") & "  and EVP_MainEvolution.Set_id = " & dr("Set_id") & "    and EVP_MainEvolution.personid = " & dr("personid") & "   "
            Try
                ds1.Tables("chkCploopComsus").Clear()
            Catch ex As Exception

            End Try
            Try
                dac.GetDataset(ds1, cploopfilter, "chkCploopComsus", False)
                ' When no row comes back, Rows(0) throws and the Catch sets checkPointEva to 0. A
                ' missing row is therefore scored like a zero Finalpoint.
                checkPointEva = ds1.Tables("chkCploopComsus").Rows(0).Item("Finalpoint")
                If checkPointEva = 0 Then

                Else
                    checkPointEva = Val(checkPointEva) + Val(BonusInK)
                    checkPointEva = checkPointEva
                End If
            Catch ex As Exception
                checkPointEva = 0
            End Try

            TimeDamage = 0
            ' A zero Finalpoint skips all attendance scoring. FinalPointINK is set to 0 with a
            ' fixed grade text and TimeDamage stays 0, so TimeDEINK is later written as 0 for this
            ' row.
            If checkPointEva = 0 Then
                Try
                    cploopstr = "Update  EVP_MainEvolution set FinalPointINK = " & checkPointEva & "  ,Grade_nameink ='สูตร2561ไม่มีการตัดเกรดใหม่'   where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                    cExecute.sqlStr = cploopstr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception

                End Try
            Else

                'มาสายไม่เกิน 15 นาที
                cploopfilter = "select sum(C_Late)as LateCount  from TAM_TimeDay where WorkDay between '" & date1 & "' and '" & date2 & "'  and PersonID=" & dr("Personid") & "    and  late_timein_cut <= 15          And late_timein_cut <= 60  "
                ' The query just built sums C_Late over days late by at most 15 minutes; the extra
                ' bound of 60 does not widen it. SUM returns a single row even when no days match,
                ' with a null total in that case.
                Try
                    dslate.Tables("chkLeave1512").Clear()
                Catch ex As Exception

                End Try
                Try
                    ' Any failure in this query or in reading its total leaves this bucket
                    ' contributing nothing to TimeDamage.
                    dalate.GetDataset(dslate, cploopfilter, "chkLeave1512", False)
                    If Val(dslate.Tables("chkLeave1512").Rows(0).Item("LateCount")) > 12 Then
                        ' The first 12 lates up to 15 minutes cost nothing and each one after
                        ' that costs 0.1. Example: 15 lates give (15 - 12) * 0.1 = 0.3.
                        ' Late1512 is only written when the count is over 12.
                        TimeDamage = (Val(dslate.Tables("chkLeave1512").Rows(0).Item("LateCount")) - 12) * 0.1
                        Try
                            cploopstr = "Update  EVP_MainEvolution set Late1512 = " & dslate.Tables("chkLeave1512").Rows(0).Item("LateCount") & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                            cExecute.sqlStr = cploopstr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception

                        End Try
                    End If
                Catch ex As Exception

                End Try
                If TimeDamage = 0 Then TimeDamage = 0

                'มาสายเกิน 15 นาที ไม่เกิน 60 นาที
                cploopfilter = "select sum(C_Late)as LateCount1560  from TAM_TimeDay where WorkDay between '" & date1 & "' and '" & date2 & "'  and PersonID=" & dr("Personid") & "    and  late_timein_cut >15          And late_timein_cut <= 60  "
                latedamage = 0
                Try
                    dslate.Tables("chkLeavemore1560").Clear()
                Catch ex As Exception

                End Try
                Try
                    dalate.GetDataset(dslate, cploopfilter, "chkLeavemore1560", False)
                    ' A null SUM becomes an empty string after concatenation with "", so a person
                    ' without such days skips both the deduction and the Latecount write. That
                    ' column then keeps its earlier value.
                    If Trim(dslate.Tables("chkLeavemore1560").Rows(0).Item("LateCount1560") & "") <> "" Then
                        latedamage = Val(dslate.Tables("chkLeavemore1560").Rows(0).Item("LateCount1560")) * 0.1
                        TimeDamage += latedamage
                        Try
                            ' Latecount stores the raw count of these lates, not the 0.1-weighted
                            ' figure.
                            cploopstr = "Update  EVP_MainEvolution set Latecount = " & dslate.Tables("chkLeavemore1560").Rows(0).Item("LateCount1560") & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                            cExecute.sqlStr = cploopstr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception

                        End Try
                    End If
                Catch ex As Exception

                End Try
                latedamage = 0
                latecountup60Damage = 0

                'มาสายเกิน 60 นาที
                cploopfilter = "select sum(C_Late)as LateCountup60  from TAM_TimeDay where WorkDay between '" & date1 & "' and '" & date2 & "'  and PersonID=" & dr("Personid") & " And late_timein_cut > 60  "
                Try
                    dslate.Tables("chkLatemore60").Clear()
                Catch ex As Exception

                End Try
                Try
                    dalate.GetDataset(dslate, cploopfilter, "chkLatemore60", False)
                Catch ex As Exception

                End Try
                If Trim(dslate.Tables("chkLatemore60").Rows(0).Item("LateCountup60") & "") <> "" Then
                    latecountup60Damage = dslate.Tables("chkLatemore60").Rows(0).Item("LateCountup60") * 0.25
                    TimeDamage += latecountup60Damage
                    Try
                        cploopstr = "Update  EVP_MainEvolution set Latecountup60 = " & dslate.Tables("chkLatemore60").Rows(0).Item("LateCountup60") & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                        cExecute.sqlStr = cploopstr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception

                    End Try
                End If

                Try
                    ' At this point TimeDamage holds only the three late buckets, so
                    ' Latecountdamage records the late deduction before leave and absence are
                    ' added. For example, 15 short lates, 4 medium and 3 long give 0.3 + 0.4 +
                    ' 0.75 = 1.45.
                    cploopstr = "Update  EVP_MainEvolution set Latecountdamage = " & TimeDamage & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                    cExecute.sqlStr = cploopstr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception

                End Try

                ' Looks up the person's company setup to choose HP. HP is the number of minutes
                ' counted as one whole day when leave and absence minutes are split into days
                ' below.
                cploopstr = "SELECT     TAM_SETUPCompany.*, PNT_Person.PersonID FROM         TAM_SETUPCompany INNER JOIN                      PNT_Person ON TAM_SETUPCompany.ID_Company = PNT_Person.CompanyID where PNT_Person.personid = " & dr("Personid")
                Try
                    dslate.Tables("AllTAM_SETUPCompanycount").Clear()
                Catch ex As Exception

                End Try
                Try
                    dalate.GetDataset(dslate, cploopstr, "AllTAM_SETUPCompanycount", False)
                    ' Salary type "M" selects HP_M and anything else selects HP_D. If the lookup
                    ' throws, HP keeps the value it already held, which for later rows is the
                    ' previous person's.
                    If dalate.DS_GetColum(Me, dslate, "TypeProcessSalary", "AllTAM_SETUPCompanycount") & "" = "M" Then
                        HP = M_Declared.LoginTime.HP_M
                    Else
                        HP = M_Declared.LoginTime.HP_D
                    End If
                Catch ex As Exception

                End Try

                PersonID = dr("Personid")
                homin = ""
                minHou = ""
                secstr1 = ""
                hourDay = 0
                minuteDay = 0
                summerCountI1 = 0
                summerCount = 0
                otherCount = 0
                otherCountI3 = 0
                sackCountI2 = 0
                sackCount = 0
                AbsenCount = 0
                AbsenCountover = 0
                sumHour = Nothing
                houMin = Nothing
                strd = Nothing

                'ลา
                ModulClass.sqlStr = "select   sum(LeaveI1) as LeaveI1,sum(LeaveI2)as LeaveI2 ,sum(LeaveI3)as LeaveI3,  TypeProcessSalary  from ( select sum( LeaveI1 ) as LeaveI1,sum(LeaveI2 )as LeaveI2 ,sum( LeaveI3)as LeaveI3,  PNT_Person.TypeProcessSalary FROM         TAM_TimeDay LEFT OUTER JOIN                      PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & date1 & "' and  '" & date2 & "'    and TAM_TimeDay.PersonID=" & dr("Personid") & "  group by PNT_Person.TypeProcessSalary   union all select   sum( LeaveI1 ) as LeaveI1,sum( LeaveI2 )as LeaveI2 ,sum( LeaveI3)as LeaveI3,  PNT_Person.TypeProcessSalary FROM         TAP_LeaveHistory LEFT OUTER JOIN                      PNT_Person ON TAP_LeaveHistory.PersonID = PNT_Person.PersonID where  TAP_LeaveHistory.Year_ between '" & saveDate1.Year & "' and  '" & saveDate1.Year & "'  and TAP_LeaveHistory.PersonID=" & dr("Personid") & "  group by PNT_Person.TypeProcessSalary  ) as b  group by TypeProcessSalary     "
                ' The query just built sums LeaveI1 to LeaveI3 from TAM_TimeDay over the date
                ' range plus TAP_LeaveHistory for the start date's year. The two parts are merged
                ' by UNION ALL and regrouped by TypeProcessSalary, and the blocks below read
                ' Rows(0) of the result.
                Try
                    ds_DataLoad.Tables("Leave").Clear()
                Catch ex As Exception

                End Try
                Try
                    da_DataLoad.GetDataset(ds_DataLoad, ModulClass.sqlStr, "Leave", False)
                Catch ex As Exception

                End Try

                ' Same shape of query for LeaveD1 to LeaveD3, loaded into dslate under "Allcount".
                ' The D totals drive the weighted deductions. LeaveI2 and LeaveI3 are processed
                ' only inside the block whose D total is present.
                cploopfilter = "select   sum(LeaveD1 ) as LeaveD1,sum(LeaveD2 )as LeaveD2 ,sum(LeaveD3)as LeaveD3,  TypeProcessSalary  from ( select sum( LeaveD1 ) as LeaveD1,sum(LeaveD2 )as LeaveD2 ,sum( LeaveD3)as LeaveD3,  PNT_Person.TypeProcessSalary FROM         TAM_TimeDay LEFT OUTER JOIN                      PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & date1 & "' and  '" & date2 & "'    and TAM_TimeDay.PersonID=" & dr("Personid") & "  group by PNT_Person.TypeProcessSalary   union all select   sum( LeaveD1 ) as LeaveD1,sum( LeaveD2 )as LeaveD2 ,sum( LeaveD3)as LeaveD3,  PNT_Person.TypeProcessSalary FROM         TAP_LeaveHistory LEFT OUTER JOIN                      PNT_Person ON TAP_LeaveHistory.PersonID = PNT_Person.PersonID where  TAP_LeaveHistory.Year_ between '" & saveDate1.Year & "' and  '" & saveDate1.Year & "'  and TAP_LeaveHistory.PersonID=" & dr("Personid") & "  group by PNT_Person.TypeProcessSalary  ) as b  group by TypeProcessSalary     "
                Try
                    dslate.Tables("Allcount").Clear()
                Catch ex As Exception

                End Try
                Try
                    ' If either leave query fails, its table stays empty. Reading Rows(0) in the
                    ' blocks below then throws into their Catch, which skips that category.
                    dalate.GetDataset(dslate, cploopfilter, "Allcount", False)
                Catch ex As Exception

                End Try

                'ลาป่วย
                Try
                    ' A blank LeaveD2 skips the whole block, including the LeaveI2 part further
                    ' down. An exception anywhere inside ends the block and leaves the remaining
                    ' writes for it undone.
                    If Trim(dslate.Tables("Allcount").Rows(0).Item("LeaveD2") & "") <> "" Then
                        sackCount = dslate.Tables("Allcount").Rows(0).Item("LeaveD2")
                        sackCount = CLng(sackCount) / HP
                        ' Minutes are split into whole days of HP minutes and a remainder, written
                        ' as "D-HH:MM". With HP = 480 and 1000 minutes: 1000 \ 480 = 2 and 1000
                        ' Mod 480 = 40, which gives "2-00:40".
                        homin = dslate.Tables("Allcount").Rows(0).Item("LeaveD2") \ HP & "-" & Format((dslate.Tables("Allcount").Rows(0).Item("LeaveD2") Mod HP) \ 60, "00") & ":" & Format((dslate.Tables("Allcount").Rows(0).Item("LeaveD2") Mod HP) Mod 60, "00")
                        sumHour = Split(homin, "-")
                        sackCount = sumHour(0)
                        homin = sumHour(1)
                        homin = Replace(homin, ":", "")
                        hourDay = 0
                        minuteDay = 0
                        minHou = ""
                        minHou = Strings.Right(homin, 2)
                        ' The colon is removed; the last two digits are minutes divided by 480 and
                        ' the first two are hours divided by 8. So "2-00:40" becomes 2 + 0 / 8 +
                        ' 40 / 480, about 2.083 days. The remainder is scaled by an 8-hour day
                        ' whatever HP is.
                        minuteDay = Val(minHou) / 480
                        homin = Strings.Left(homin, 2)
                        hourDay = Val(homin) / 8
                        homin = hourDay + minuteDay
                        homin = sackCount + Val(homin)
                        sackCount = Val(homin)
                        Try
                            ' SackCountover keeps the unweighted day figure; the weighted value is
                            ' written separately after scaling.
                            cploopstr = "Update  EVP_MainEvolution set SackCountover = " & sackCount & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                            cExecute.sqlStr = cploopstr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception

                        End Try
                        ' Days from the LeaveD2 total weigh 1.5 each, so 2.083 days add about
                        ' 3.125 to TimeDamage and to SackCountoverdamage.
                        sackCount *= 1.5
                        TimeDamage = sackCount + TimeDamage
                        Try
                            cploopstr = "Update  EVP_MainEvolution set SackCountoverdamage = " & sackCount & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                            cExecute.sqlStr = cploopstr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception

                        End Try

                        ' The LeaveI2 total from the "Leave" table is converted the same way and
                        ' stored as SackCount. An exception in this part ends the block after the
                        ' LeaveD2 writes are already committed.
                        sackCountI2 = Val(ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI2"))
                        sackCountI2 = CLng(sackCountI2) / HP
                        homin = ""
                        homin = ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI2") \ HP & "-" & Format((ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI2") Mod HP) \ 60, "00") & ":" & Format((ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI2") Mod HP) Mod 60, "00")
                        sumHour = Split(homin, "-")
                        sackCountI2 = sumHour(0)
                        homin = sumHour(1)
                        homin = Replace(homin, ":", "")
                        hourDay = 0
                        minuteDay = 0
                        minHou = ""
                        minHou = Strings.Right(homin, 2)
                        minuteDay = Val(minHou) / 480
                        homin = Strings.Left(homin, 2)
                        hourDay = Val(homin) / 8
                        homin = hourDay + minuteDay
                        homin = sackCountI2 + Val(homin)
                        sackCountI2 = Val(homin)
                        Try
                            cploopstr = "Update  EVP_MainEvolution set SackCount = " & sackCountI2 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                            cExecute.sqlStr = cploopstr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception

                        End Try
                        ' Days from LeaveI2 weigh 0.5 each, so 2 days add 1.0. This value is
                        ' written as SackCountdamage and then added to TimeDamage.
                        sackCountI2 *= 0.5
                        Try
                            cploopstr = "Update  EVP_MainEvolution set SackCountdamage = " & sackCountI2 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                            cExecute.sqlStr = cploopstr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception

                        End Try
                        TimeDamage = sackCountI2 + TimeDamage
                    End If
                Catch ex As Exception

                End Try

                'ลากิจ
                Try
                    ' Mirrors the LeaveD2 block. The day figure goes to othercountover and,
                    ' weighted by 1.5, to othercountoverdamage and TimeDamage; a blank total skips
                    ' the LeaveI3 part as well.
                    If Trim(dslate.Tables("Allcount").Rows(0).Item("LeaveD3") & "") <> "" Then
                        otherCount = dslate.Tables("Allcount").Rows(0).Item("LeaveD3")
                        otherCount = CLng(otherCount) / HP
                        homin = ""
                        homin = dslate.Tables("Allcount").Rows(0).Item("LeaveD3") \ HP & "-" & Format((dslate.Tables("Allcount").Rows(0).Item("LeaveD3") Mod HP) \ 60, "00") & ":" & Format((dslate.Tables("Allcount").Rows(0).Item("LeaveD3") Mod HP) Mod 60, "00")
                        sumHour = Split(homin, "-")
                        otherCount = sumHour(0)
                        homin = sumHour(1)
                        homin = Replace(homin, ":", "")
                        hourDay = 0
                        minuteDay = 0
                        minHou = ""
                        minHou = Strings.Right(homin, 2)
                        minuteDay = Val(minHou) / 480
                        homin = Strings.Left(homin, 2)
                        hourDay = Val(homin) / 8
                        homin = hourDay + minuteDay
                        homin = otherCount + Val(homin)
                        otherCount = Val(homin)
                        Try
                            cploopstr = "Update  EVP_MainEvolution set othercountover = " & otherCount & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                            cExecute.sqlStr = cploopstr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception

                        End Try
                        otherCount *= 1.5
                        TimeDamage = otherCount + TimeDamage
                        Try
                            cploopstr = "Update  EVP_MainEvolution set othercountoverdamage = " & otherCount & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                            cExecute.sqlStr = cploopstr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception

                        End Try

                        ' LeaveI3 minutes go through the same day conversion and are stored in
                        ' othercount.
                        otherCountI3 = Val(ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI3"))
                        otherCountI3 = CLng(otherCountI3) / HP
                        homin = ""
                        homin = ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI3") \ HP & "-" & Format((ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI3") Mod HP) \ 60, "00") & ":" & Format((ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI3") Mod HP) Mod 60, "00")
                        sumHour = Split(homin, "-")
                        otherCountI3 = sumHour(0)
                        homin = sumHour(1)
                        homin = Replace(homin, ":", "")
                        hourDay = 0
                        minuteDay = 0
                        minHou = ""
                        minHou = Strings.Right(homin, 2)
                        minuteDay = Val(minHou) / 480
                        homin = Strings.Left(homin, 2)
                        hourDay = Val(homin) / 8
                        homin = hourDay + minuteDay
                        homin = otherCountI3 + Val(homin)
                        otherCountI3 = Val(homin)
                        Try
                            cploopstr = "Update  EVP_MainEvolution set othercount = " & otherCountI3 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                            cExecute.sqlStr = cploopstr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception

                        End Try
                        ' othercountdamage is written as 0, and nothing from LeaveI3 is added to
                        ' TimeDamage.
                        otherCountI3 = 0
                        Try
                            cploopstr = "Update  EVP_MainEvolution set othercountdamage = " & otherCountI3 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                            cExecute.sqlStr = cploopstr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception

                        End Try
                    End If
                Catch ex As Exception

                End Try

                'ลาพักผ่อน
                Try
                    ' This block and the LeaveI1 block after it are separate, so LeaveI1 is
                    ' handled even when LeaveD1 is blank.
                    If Trim(dslate.Tables("Allcount").Rows(0).Item("LeaveD1") & "") <> "" Then
                        summerCount = dslate.Tables("Allcount").Rows(0).Item("LeaveD1")
                        summerCount = CLng(summerCount) / HP
                        homin = ""
                        homin = dslate.Tables("Allcount").Rows(0).Item("LeaveD1") \ HP & "-" & Format((dslate.Tables("Allcount").Rows(0).Item("LeaveD1") Mod HP) \ 60, "00") & ":" & Format((dslate.Tables("Allcount").Rows(0).Item("LeaveD1") Mod HP) Mod 60, "00")
                        sumHour = Split(homin, "-")
                        summerCount = sumHour(0)
                        homin = sumHour(1)
                        homin = Replace(homin, ":", "")
                        hourDay = 0
                        minuteDay = 0
                        minHou = ""
                        minHou = Strings.Right(homin, 2)
                        minuteDay = Val(minHou) / 480
                        homin = Strings.Left(homin, 2)
                        hourDay = Val(homin) / 8
                        homin = hourDay + minuteDay
                        homin = summerCount + Val(homin)
                        summerCount = Val(homin)
                        ' LeaveD1 days are doubled before they are stored, so summercountover
                        ' holds the weighted figure rather than the raw days. For example, 1.5
                        ' days store 3 and add 3 to TimeDamage.
                        summerCount *= 2
                        Try
                            cploopstr = "Update  EVP_MainEvolution set summercountover = " & summerCount & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                            cExecute.sqlStr = cploopstr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception

                        End Try
                        TimeDamage = summerCount + TimeDamage
                    Else

                    End If
                Catch ex As Exception

                End Try

                Try
                    ' LeaveI1 minutes are converted to days and compared with the SummerAll value
                    ' already stored on this evaluation row.
                    If Trim(ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI1") & "") <> "" Then
                        summerCountI1 = ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI1")
                        summerCountI1 = CLng(summerCountI1) / HP
                        homin = ""
                        homin = ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI1") \ HP & "-" & Format((ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI1") Mod HP) \ 60, "00") & ":" & Format((ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI1") Mod HP) Mod 60, "00")
                        sumHour = Split(homin, "-")
                        summerCountI1 = sumHour(0)
                        homin = sumHour(1)
                        homin = Replace(homin, ":", "")
                        hourDay = 0
                        minuteDay = 0
                        minHou = ""
                        minHou = Strings.Right(homin, 2)
                        minuteDay = Val(minHou) / 480
                        homin = Strings.Left(homin, 2)
                        hourDay = Val(homin) / 8
                        homin = hourDay + minuteDay
                        homin = summerCountI1 + Val(homin)
                        summerCountI1 = Val(homin)

                        ' Reads SummerAll from the row being scored; a null value counts as 0
                        ' below.
                        cploopstr = "select SummerAll from   EVP_MainEvolution    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                        Try
                            dschksummer.Tables("EVP_MainEvolutionSummerAll").Clear()
                        Catch ex As Exception

                        End Try
                        Try
                            dachksummer.GetDataset(dschksummer, cploopstr, "EVP_MainEvolutionSummerAll", False)
                            summerCountI1 *= 1
                            checkInkSummerAllIn = 0
                            If IsDBNull(dschksummer.Tables("EVP_MainEvolutionSummerAll").Rows(0).Item("SummerAll")) Then

                            Else
                                checkInkSummerAllIn = Val(dschksummer.Tables("EVP_MainEvolutionSummerAll").Rows(0).Item("SummerAll"))
                            End If

                            ' When SummerAll covers the LeaveI1 days, the remainder is stored in
                            ' summercount and taken off TimeDamage. For example, SummerAll 5 with
                            ' 2 days taken leaves 3.
                            If Val(checkInkSummerAllIn) >= Val(summerCountI1) Then
                                summerCountI1 = Val(checkInkSummerAllIn) - Val(summerCountI1)
                                Try
                                    cploopstr = "Update  EVP_MainEvolution set summercount = " & summerCountI1 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                                    cExecute.sqlStr = cploopstr
                                    cExecute.cmdConnection()
                                    cExecute.Transaction()
                                    cExecute.ExecuteNonQuery()
                                    cExecute.Commit()
                                Catch ex As Exception

                                End Try
                                ' As long as the sums above are not negative, these tests lower
                                ' TimeDamage by the remainder exactly once. With TimeDamage 1.45
                                ' and remainder 3, the else path gives -1.55. With TimeDamage 0,
                                ' the second test gives -3, and a remainder of 0 changes nothing.
                                ' A negative total becomes a positive TimeDEINK after the sign
                                ' flip below.
                                If TimeDamage > 0 And TimeDamage >= summerCountI1 And summerCountI1 > 0 Then
                                    TimeDamage -= summerCountI1
                                Else
                                    If TimeDamage <= summerCountI1 And Not TimeDamage = 0 Then TimeDamage -= summerCountI1
                                    If TimeDamage = 0 Then TimeDamage -= summerCountI1
                                End If
                            Else
                                ' When LeaveI1 days exceed SummerAll, the negative difference is
                                ' written to summercount and TimeDamage is left unchanged. For
                                ' example, SummerAll 1 with 2.5 days taken writes -1.5.
                                summerCountI1 = Val(checkInkSummerAllIn) - Val(summerCountI1)
                                If summerCountI1 <= 0 Then
                                    Try
                                        cploopstr = "Update  EVP_MainEvolution set summercount = " & summerCountI1 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                                        cExecute.sqlStr = cploopstr
                                        cExecute.cmdConnection()
                                        cExecute.Transaction()
                                        cExecute.ExecuteNonQuery()
                                        cExecute.Commit()
                                    Catch ex As Exception

                                    End Try
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    End If
                Catch ex As Exception

                End Try

                'ขาดงาน
                ModulClass.sqlStr = "select sum(C_DayAbs_D)as DayAbs,PNT_Person.TypeProcessSalary from TAM_TimeDay Left Join PNT_Person ON TAM_TimeDay.PersonID=PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & date1 & "' and  '" & date2 & "'    and TAM_TimeDay.PersonID=" & dr("Personid") & "   Group By PNT_Person.TypeProcessSalary "
                ' The absence query just built takes C_DayAbs_D minutes over the date range only;
                ' leave history plays no part in it.
                Try
                    dslate.Tables("tmpCal").Clear()
                Catch ex As Exception

                End Try
                Try
                    dalate.GetDataset(dslate, ModulClass.sqlStr, "tmpCal", False)
                    AbsenCount = dslate.Tables("tmpCal").Rows(0).Item("DayAbs")
                    AbsenCount = CLng(AbsenCount) / HP
                Catch ex As Exception

                End Try
                homin = ""
                Try
                    homin = dslate.Tables("tmpCal").Rows(0).Item("DayAbs") \ HP & "-" & Format((dslate.Tables("tmpCal").Rows(0).Item("DayAbs") Mod HP) \ 60, "00") & ":" & Format((dslate.Tables("tmpCal").Rows(0).Item("DayAbs") Mod HP) Mod 60, "00")
                Catch ex As Exception
                    ' A null total, a missing row or a failed query falls back to zero days, so
                    ' absenCount and absenCountover are written as 0.
                    homin = "0-00:00"
                End Try
                sumHour = Split(homin, "-")
                AbsenCount = sumHour(0)
                homin = sumHour(1)
                homin = Replace(homin, ":", "")
                hourDay = 0
                minuteDay = 0
                minHou = ""
                minHou = Strings.Right(homin, 2)
                minuteDay = Val(minHou) / 480
                homin = Strings.Left(homin, 2)
                hourDay = Val(homin) / 8
                homin = hourDay + minuteDay
                homin = AbsenCount + Val(homin)
                AbsenCount = Val(homin)
                Try
                    cploopstr = "Update  EVP_MainEvolution set absenCount = " & AbsenCount & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                    cExecute.sqlStr = cploopstr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception

                End Try
                ' Absence weighs 3 per day, so 0.5 days store 1.5 in absenCountover and add 1.5 to
                ' TimeDamage.
                AbsenCountover = AbsenCount * 3
                Try
                    cploopstr = "Update  EVP_MainEvolution set absenCountover = " & AbsenCountover & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                    cExecute.sqlStr = cploopstr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception

                End Try
                TimeDamage = AbsenCountover + TimeDamage
            End If

            ' The deduction total is stored as a negative number, so more lateness, leave or
            ' absence gives a lower TimeDEINK. Rows skipped for a zero Finalpoint store 0.
            TimeDamage *= -1
            Try
                cploopstr = "Update  EVP_MainEvolution set TimeDEINK = " & TimeDamage & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                cExecute.sqlStr = cploopstr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try

            ' Looks for this person's row with the same year, round, mev_evl and Set_id but a
            ' different month. This step also runs for rows whose Finalpoint is 0.
            cploopstr = String.Format("select * from EVP_MainEvolution where personid  =  " & dr("Personid") & " and   mev_evl = " & dr("mev_evl") & " and yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & "  and mon_id <> " & ccmMonth.Value & "    and set_id =  " & dr("set_id") & " ")
            Try
                dslate.Tables("R1INK").Clear()
            Catch ex As Exception

            End Try
            dalate.GetDataset(dslate, cploopstr, "R1INK", False)
            If dslate.Tables("R1INK").Rows.Count > 0 Then
                Try
                    ' Roundink1 takes Finalpoint from the first such row returned. The query has
                    ' no ORDER BY, so when several other months exist the database decides which
                    ' row comes first.
                    cploopstr = "Update  EVP_MainEvolution set Roundink1 = " & Val(dslate.Tables("R1INK").Rows(0).Item("Finalpoint")) & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                    cExecute.sqlStr = cploopstr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception

                End Try
            End If
        Next

        ' Reached once the loop has ended; it hides the progress display and re-enables Button11.
        MsgBox("คำนวนเรียบร้อย")
        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False
        Button11.Enabled = True
    End Sub

End Class
