' Recalculates a time-attendance penalty for each evaluation row of the chosen year, round number
' (Txtno) and month, using rates from the first EVM_timeink settings row. For each employee it
' sums late counts, leave and absence from TAM_TimeDay and TAP_LeaveHistory, turns minute totals
' into days, and applies tiered rates. The penalties are added up in Fail, and each count and each
' charge is written to its own EVP_MainEvolution column. A credit for unused SummerAll allowance
' is then subtracted, the sign is flipped and the result is stored in TimeDEINK. Roundink1 is
' copied from the same record in another month. The settings must load before the loop, and HP
' must be set for each employee before any minute-to-day conversion.
Imports System.Data.OleDb

Imports System.Text.RegularExpressions
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports ClosedXML.Excel
Imports Newtonsoft.Json
Imports Ionic.Zip


Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form


#Region "คำนวน"




    ''' <summary>
    ''' Runs on the UI thread and reads cmbYear, Txtno, ccmMonth, ccb1 and ccb2 directly each time
    ''' it builds a query, so the same form values drive the selection, the sums and every update.
    ''' </summary>
    Private Sub processink2566_Sut()

        Dim SackI, SackD, SickD, SickI, otherD, otherI, Absen As Double

        Dim summerI, Latetime, LateM60, LateM6060, Sick2023_Begin, Sick2023_BeginLev2, Sick2023_SumLev1 As Double
        ' Late settings: Late15 and Late12 bound short lates and their free allowance, charged at
        ' Late1512. Late6015 and Late6060 bound medium lates, charged at Late60. LateM6060 is the
        ' floor for long lates, charged at LateM60.
        Dim summerD, Late1512, Late15, Late6015, Late60, Late6060, Late12 As Double
        Dim LeaveI2, LeaveI1, LeaveI3 As Double
        Dim SumLeave2 As Double
        Dim LeaveD1, LeaveD2, LeaveD3 As Double
        Dim Black1, Black2, PointPercent1, PointPercent2, DedectMin1, DedectMin2 As Double
        Dim StrQuery As String
        Dim StrQuery1 As String
        Dim LeaveCount As Long
        Dim TextTmp As String
        Dim TmpTime As String
        Dim HP3, LeaveCount1, LeaveCount2, HP1, HP2 As Double
        Dim absen1, absen2 As Integer
        Dim i As Double

        Dim T As Long
        Dim EmpLeave() As Long
        Dim r As Double

        Dim tmpLastDate As DateTime
        Dim ListDate, ListDateFromCheck As Double
        Dim strCon1 As String
        Dim rSickHis As DataRow
        Dim SickHis1, SickHisSum1, SickHis2, SickHisSum2, tmpSickHisSum As Double
        Dim tmpSickHis As Double
        Dim PerID As Long
        Dim tmpSick2024 As Double
        Dim tmpTime2024 As Double
        Dim FinalpointInkX As Double
        Dim Fail As Double


        Dim StartDate As DateTime
        Dim EndDate As DateTime

        'หากลุ่มเงื่อนไขในการคำนวนคะแนน
        Dim dtparameter As DataTable


        'หากลุ่มการลา
        Dim tmpD1, tmpD2, tmpD3 As Double



        '************************************************************สูตรมาตราฐาน 2566

        StrQuery = "SELECT * FROM EVM_timeink  "
        '******************************************************
        Try

            ' On the first run Casecus is not in ds yet, so Tables returns Nothing and Clear
            ' throws; the empty Catch ignores this, and the same pattern guards every Clear below.
            ds.Tables("Casecus").Clear()
        Catch ex As Exception

        End Try


        Try
            ' Only the first settings row is read. If it is missing or unreadable, a message is
            ' shown and the run stops before any evaluation row is changed.
            da.GetDataset(ds, StrQuery, "Casecus", False)
            If ds.Tables("Casecus").Rows.Count = 0 Then
                MsgBox("กรุณาตั้งค่าสูตรTime ที่ปุ่ม ตั้งค่าคำนวนคะแนน")
                Button11.Enabled = True
                Exit Sub

            Else


                ' Each of these columns must be non-NULL, because assigning DBNull to a Double
                ' throws and ends the run through the Catch below.
                summerD = ds.Tables("Casecus").Rows(0)("summerD")
                SickI = ds.Tables("Casecus").Rows(0)("SickI")
                SickD = ds.Tables("Casecus").Rows(0)("SickD")
                otherI = ds.Tables("Casecus").Rows(0)("otherI")
                otherD = ds.Tables("Casecus").Rows(0)("otherD")
                Absen = ds.Tables("Casecus").Rows(0)("Absen")
                summerI = ds.Tables("Casecus").Rows(0)("summerI")
                Late1512 = ds.Tables("Casecus").Rows(0)("Late1512")
                Late60 = ds.Tables("Casecus").Rows(0)("Late60")
                LateM60 = ds.Tables("Casecus").Rows(0)("LateM60")
                Sick2023_Begin = ds.Tables("Casecus").Rows(0)("Sick2023_Begin")
                Sick2023_SumLev1 = ds.Tables("Casecus").Rows(0)("Sick2023_SumLev1")
                Sick2023_BeginLev2 = ds.Tables("Casecus").Rows(0)("Sick2023_BeginLev2")
                Late15 = ds.Tables("Casecus").Rows(0)("Late15")
                Late12 = ds.Tables("Casecus").Rows(0)("Late12")
                Late6015 = ds.Tables("Casecus").Rows(0)("Late6015")
                Late6060 = ds.Tables("Casecus").Rows(0)("Late6060")
                LateM6060 = ds.Tables("Casecus").Rows(0)("LateM6060")

            End If
        Catch
            MsgBox("กรุณาตั้งค่าสูตรTime ที่ปุ่ม ตั้งค่าคำนวนคะแนน")
            Button11.Enabled = True
            Exit Sub
        End Try


        ' This range bounds every TAM_TimeDay sum below. It is concatenated into the SQL as text,
        ' so the database must parse the current culture's default DateTime format.
        StartDate = ccb1.Value
        EndDate = ccb2.Value


        Dim fromDate As New DateTime

        ' Only fromDate.Year is used, to select TAP_LeaveHistory rows by Year_. Leave history for
        ' the whole year of the start date is therefore added to the totals of the chosen date
        ' range.
        fromDate = StartDate

        ' EmpLeave serves as counters: slot 0 holds the number of evaluation rows, slot 1 the rows
        ' handled so far, and slot 2 is only zeroed.
        ReDim EmpLeave(2)
        ' One row per evaluation record of the chosen year, round and month. Personid, mev_evl and
        ' Set_id from each row, together with the three form values, form the WHERE clause of
        ' every update in the loop.
        StrQuery = "SELECT   distinct mev_evl,PersonID ,mev_code,Bonuspoint   , Roundink1  , Finalpoint  ,set_id ,yea_id,mev_no,mon_id  " & _
                    "FROM         EVP_MainEvolution where yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "    "

        Try

            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception

        End Try


        dac.GetDataset(ds1, StrQuery, "Cploop1", False)
        Dim r1 As Double

        r1 = 0
        '******************************************************
        EmpLeave(0) = 0
        EmpLeave(1) = 0
        EmpLeave(2) = 0
        ' EmpLeave(0) is the divisor of the progress percentage. With no rows the loop body never
        ' runs, so the zero is never used as a divisor.
        EmpLeave(0) = ds1.Tables("Cploop1").Rows.Count

        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0

        ' The state for each row is reset here so nothing carries over from the previous employee.
        ' HP and the leave variables are reset or reassigned further down.
        For Each row As DataRow In ds1.Tables("Cploop1").Rows
            r1 = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True
            SickHis1 = 0
            tmpSickHis = 0
            tmpSickHisSum = 0
            FinalpointInkX = 0
            tmpSick2024 = 0
            Fail = 0
            ' DoEvents lets the progress bar repaint during the long loop. It also processes user
            ' input, so the form values read by each query should stay unchanged until the run
            ' ends.
            Application.DoEvents()

            EmpLeave(1) = EmpLeave(1) + 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then

                ' Percentage done, truncated: the 10th of 40 rows gives Int(10 / 40 * 100) = 25.
                ' Once BarValue reaches BarMax, the guard stops further updates.
                XtraProgressBar1.BarValue = Int(((EmpLeave(1) / EmpLeave(0)) * 100))

                XtraProgressBar1.TextBegin = "คำนวนการประเมิน Contoso...   "
                XtraProgressBar1.BarPerformStep(False)
            End If

            '***********ตัวเเปรหาข้อมูลเก่า
            Dim part1, part2, part3, part4, part5, part6, part7, partA, old2554, Bonuspoint, ChkPersonEmp, summercount, otherCount, TItleA
            Dim Code001, setid, score001, Kaicount, Absencount, Latecount, Sickcount, totalOntinue, GradeTite, totalpoint, fullRange, Grade_namex, mon_id As String
            Dim part1_2555, s_ratio100, dec_Number, FinalpointB, final1, FinalpointC As Double



            '***************************
            '***********คำนวน2566*************************************************************************************************
            '''****ค้นหากรณีมีคะแนนเก่า สำหรับปีที่ไม่มีคำนวน
            r = 0
            ' Reads Finalpoint of the same evaluation record. If no row comes back or Finalpoint
            ' is NULL, the Catch sets FinalpointInkX to 0, which sends the record to the
            ' no-calculation branch.
            StrQuery1 = "SELECT   distinct   Mev_id ,  Finalpoint ,Bonuspoint    FROM         EVP_MainEvolution  where  " & _
                                    "EVP_MainEvolution.yea_id = " & cmbYear.Value & " and  EVP_MainEvolution.mev_no = " & _
                        Val(Txtno.Text) & "  and EVP_MainEvolution.mon_id = " & ccmMonth.Value & "  and  EVP_MainEvolution.mev_evl = " & _
                        row("mev_evl") & "  and EVP_MainEvolution.Set_id = " & row("Set_id") & "    and EVP_MainEvolution.personid = " & _
                        row("personid") & "   "


            Try
                ' Cleared before each query so that Rows(0) can only come from the current
                ' employee's result.
                ds1.Tables("chkCploopComsus").Clear()
            Catch ex As Exception

            End Try

            Try


                dac.GetDataset(ds1, StrQuery1, "chkCploopComsus", False)
                FinalpointInkX = ds1.Tables("chkCploopComsus").Rows(0)("Finalpoint")

                If FinalpointInkX = 0 Then
                Else
                    ' r is set to 0 above and never changed, so this addition leaves Finalpoint as
                    ' read.
                    FinalpointInkX = Val(FinalpointInkX) + Val(r)
                    FinalpointInkX = FinalpointInkX
                End If
            Catch
                FinalpointInkX = 0
            End Try


            ' A zero or missing Finalpoint skips the whole time calculation. It only writes
            ' FinalPointINK 0 with a fixed grade text, and TimeDEINK is written from the Fail
            ' value reset at the start of the row.
            If FinalpointInkX = 0 Then
                Try

                    ' Only FinalPointINK and Grade_nameink are written here. All count and damage
                    ' columns keep whatever earlier runs stored.
                    StrQuery = "Update  EVP_MainEvolution set FinalPointINK = " & FinalpointInkX & "  ,Grade_nameink ='สูตร2566ไม่มีการตัดเกรดใหม่'   where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                    cExecute.sqlStr = StrQuery

                    ' Every update in this method uses the same sequence on the shared cExecute
                    ' object: set sqlStr, open the connection, begin a transaction, execute,
                    ' commit. Each sequence sits in its own Try with an empty Catch, so a failed
                    ' statement is skipped and the next step still runs.
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch

                End Try


            Else


                '******************************************************************

                Fail = 0


                ' Short lates: sums C_Late for days whose late_timein_cut is below Late15 and not
                ' above 60. Only the part above the free allowance Late12 is charged.
                StrQuery1 = "select sum(C_Late)as LateCount  from TAM_TimeDay where WorkDay between '" & StartDate & "' and '" & EndDate & "'  and PersonID=" & row("Personid") & "    and  late_timein_cut < " & Late15 & "           And late_timein_cut <= 60  "

                Try

                    dslate.Tables("chkLeave1512").Clear()
                Catch ex As Exception
                End Try

                Try

                    dalate.GetDataset(dslate, StrQuery1, "chkLeave1512", False)
                    ' Charged per late beyond Late12: with a sum of 5, Late12 of 3 and Late1512 of
                    ' 2, Fail = (5 - 3) * 2 = 4. At or below the allowance, Fail stays 0 and the
                    ' Late1512 column is not written, so it keeps its previous value.
                    If Val(dslate.Tables("chkLeave1512").Rows(0)("LateCount")) > Val(Late12) Then
                        Fail = (Val(dslate.Tables("chkLeave1512").Rows(0)("LateCount")) - Val(Late12)) * Val(Late1512)
                        Try

                            ' The Late1512 column stores the raw C_Late sum, not the charged
                            ' excess.
                            StrQuery = "Update  EVP_MainEvolution set Late1512 = " & dslate.Tables("chkLeave1512").Rows(0)("LateCount") & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                            cExecute.sqlStr = StrQuery

                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch

                        End Try

                    End If

                Catch
                End Try
                If Fail = 0 Then
                    Fail = 0
                End If

                '******************************************************************
                StrQuery1 = "select sum(C_Late)as LateCount1560  from TAM_TimeDay where WorkDay between '" & StartDate & "' and '" & EndDate & "'  and PersonID=" & row("Personid") & "    and  late_timein_cut > " & Late6015 & "          And late_timein_cut <= " & Late6060 & "   "
                Dim Fail1560, Fail6060 As Double

                Fail1560 = 0
                Try

                    dslate.Tables("chkLeavemore1560").Clear()
                Catch ex As Exception
                End Try


                Try

                    dalate.GetDataset(dslate, StrQuery1, "chkLeavemore1560", False)
                    ' Medium lates fall above Late6015 and up to Late6060, and each is charged at
                    ' Late60 with no free allowance. SUM returns NULL when no day matches; the
                    ' empty-string test catches that and the Else writes Latecount 0.
                    If Not Trim(dslate.Tables("chkLeavemore1560").Rows(0)("LateCount1560") & "") = "" Then
                        ' Three medium lates at a Late60 of 1.5 add 4.5 to Fail.
                        Fail1560 = Val(dslate.Tables("chkLeavemore1560").Rows(0)("LateCount1560")) * Val(Late60)
                        Fail = Fail + Fail1560
                        Try

                            StrQuery = "Update  EVP_MainEvolution set Latecount = " & dslate.Tables("chkLeavemore1560").Rows(0)("LateCount1560") & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                            cExecute.sqlStr = StrQuery

                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch

                        End Try
                        Try

                            ' Latecountdamage gets the running Fail, which so far is the short
                            ' plus medium penalty. The long-late step below overwrites it.
                            StrQuery = "Update  EVP_MainEvolution set Latecountdamage = " & Fail & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                            cExecute.sqlStr = StrQuery

                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch

                        End Try
                    Else
                        Try

                            StrQuery = "Update  EVP_MainEvolution set Latecount = 0    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                            cExecute.sqlStr = StrQuery

                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch

                        End Try


                    End If

                Catch
                End Try
                Fail1560 = 0

                '*****************************************************
                Fail6060 = 0

                ' Long lates: late_timein_cut above LateM6060, each charged at LateM60, with no
                ' upper bound.
                StrQuery1 = "select sum(C_Late)as LateCountup60  from TAM_TimeDay where WorkDay between '" & StartDate & "' and '" & EndDate & "'  and PersonID=" & row("Personid") & " And late_timein_cut > " & LateM6060 & "   "

                Try

                    dslate.Tables("chkLatemore60").Clear()
                Catch ex As Exception
                End Try
                Try

                    dalate.GetDataset(dslate, StrQuery1, "chkLatemore60", False)
                Catch
                End Try

                ' SUM without GROUP BY returns one row whose value is NULL when no day matches.
                ' The NULL becomes an empty string here and selects the zero branch.
                If Not Trim(dslate.Tables("chkLatemore60").Rows(0)("LateCountup60") & "") = "" Then

                    ' Two long lates at a LateM60 of 3 add 6 to Fail.
                    Fail6060 = dslate.Tables("chkLatemore60").Rows(0)("LateCountup60") * Val(LateM60)
                    Fail = Fail + Fail6060
                    Try

                        StrQuery = "Update  EVP_MainEvolution set Latecountup60 = " & dslate.Tables("chkLatemore60").Rows(0)("LateCountup60") & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                        cExecute.sqlStr = StrQuery

                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch

                    End Try
                    Try

                        StrQuery = "Update  EVP_MainEvolution set Latecountdamage = " & Fail & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                        cExecute.sqlStr = StrQuery

                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch

                    End Try
                Else
                    Try

                        StrQuery = "Update  EVP_MainEvolution set Latecountup60 = 0    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                        cExecute.sqlStr = StrQuery

                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch

                    End Try
                    Try

                        ' Both branches write Latecountdamage, so after this block it holds the
                        ' sum of the three late penalties for the row.
                        StrQuery = "Update  EVP_MainEvolution set Latecountdamage = " & Fail & "  where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                        cExecute.sqlStr = StrQuery

                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch

                    End Try

                End If

                '******************************************
                '*******************ค้นหาตำแหน่งทั่วไป



                StrQuery = "SELECT     TAM_SETUPCompany.*, PNT_Person.PersonID FROM         TAM_SETUPCompany INNER JOIN " & _
                                 "                     PNT_Person ON TAM_SETUPCompany.ID_Company = PNT_Person.CompanyID where PNT_Person.personid = " & row("Personid")
                Try

                    dslate.Tables("AllTAM_SETUPCompanycount").Clear()
                Catch ex As Exception

                End Try
                Try
                    dalate.GetDataset(dslate, StrQuery, "AllTAM_SETUPCompanycount", False)

                    ' HP acts as the number of minutes in one day: totals are split into whole
                    ' days by HP and the remainder into hours and minutes. The monthly value
                    ' applies when the company's TypeProcessSalary is "M", otherwise the daily
                    ' one. If this lookup fails, HP keeps the previous employee's value.
                    If dalate.DS_GetColum(Me, dslate, "TypeProcessSalary", "AllTAM_SETUPCompanycount") & "" = "M" Then
                        HP = LoginTime.HP_M

                    Else
                        HP = LoginTime.HP_D

                    End If

                Catch

                End Try
                PersonID = row("Personid")


                '*********************************** 2. ลาระดับ 2************************************************************
                '***********ประกาศตัวแปร***********
                Dim TextTmp1, TextTmp2, TextTmp3 As String
                Dim Hour As Double
                Dim Minute As Double
                Dim Point8 As Double
                Dim SumHourA() As String
                Dim SumMinuteA() As String
                Dim TextTmpA() As String
                Dim otherCountover, summercountover, sackcount, chk10 As Double
                TextTmp1 = ""
                TextTmp2 = ""
                TextTmp3 = ""
                Hour = 0
                Minute = 0
                LeaveI1 = 0
                LeaveD1 = 0
                LeaveD3 = 0
                LeaveI3 = 0
                LeaveI2 = 0
                LeaveD2 = 0
                HP3 = 0
                Point8 = 0
                SumHourA = Nothing
                SumMinuteA = Nothing
                TextTmpA = Nothing
                '**********************************
                '***********ต้น เช็คการลาระดับ 1*******************
                ModulClass.sqlStr = "select   sum(LeaveI1) as LeaveI1,sum(LeaveI2)as LeaveI2 ,sum(LeaveI3)as LeaveI3,  TypeProcessSalary  from ( select sum( LeaveI1 ) as LeaveI1,sum(LeaveI2 )as LeaveI2 ,sum( LeaveI3)as LeaveI3,  PNT_Person.TypeProcessSalary FROM         TAM_TimeDay LEFT OUTER JOIN " & _
                                        "                      PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & StartDate & "' and  '" & EndDate & "'    and TAM_TimeDay.PersonID=" & row("Personid") & "  group by PNT_Person.TypeProcessSalary   union all select   sum( LeaveI1 ) as LeaveI1,sum( LeaveI2 )as LeaveI2 ,sum( LeaveI3)as LeaveI3,  PNT_Person.TypeProcessSalary FROM         TAP_LeaveHistory LEFT OUTER JOIN " & _
              "                       PNT_Person ON TAP_LeaveHistory.PersonID = PNT_Person.PersonID where  TAP_LeaveHistory.Year_ between '" & fromDate.Year & "' and  '" & fromDate.Year & "'  and TAP_LeaveHistory.PersonID=" & row("Personid") & "  group by PNT_Person.TypeProcessSalary  ) as b  group by TypeProcessSalary     "
                Try

                    ds_DataLoad.Tables("Leave").Clear()
                Catch ex As Exception

                End Try

                Try

                    ' Sums LeaveI1..3 from the dated TAM_TimeDay rows and from TAP_LeaveHistory
                    ' for the start year. UNION ALL keeps both sources and the outer query adds
                    ' them, giving one row per TypeProcessSalary; only the first row is read.
                    da_DataLoad.GetDataset(ds_DataLoad, ModulClass.sqlStr, "Leave", False)
                Catch

                End Try
                Try
                    LeaveI2 = Val(ds_DataLoad.Tables("Leave").Rows(0)("LeaveI2"))
                Catch ex As Exception
                    ' If the leave query returned no row, this jumps past the leave and absence
                    ' sections to the TimeDEINK and Roundink1 updates below for this
                    ' employee.
                    GoTo chktmp2_2
                End Try

                ' CLng rounds the minute total before the integer division by HP. The day part
                ' parsed from the text below replaces this value with the same quotient.
                LeaveI2 = CLng(LeaveI2) \ HP
                TextTmp1 = ""
                '*********************************

                TextTmp1 = ds_DataLoad.Tables("Leave").Rows(0)("LeaveI2") \ HP & "-" & Format((ds_DataLoad.Tables("Leave").Rows(0)("LeaveI2") Mod HP) \ 60, "00") & ":" & Format((ds_DataLoad.Tables("Leave").Rows(0)("LeaveI2") Mod HP) Mod 60, "00")

                SumHourA = Split(TextTmp1, "-")

                LeaveI2 = SumHourA(0)
                TextTmp1 = SumHourA(1)

                TextTmp1 = Replace(TextTmp1, ":", "")
                Hour = 0
                Minute = 0
                TextTmp2 = ""
                TextTmp2 = Strings.Right(TextTmp1, 2)
                ' After the colon is removed, the last two digits are minutes divided by 480 and
                ' the first two are hours divided by 8. A partial day is therefore always measured
                ' against an 8-hour day, even when HP differs: "0130" gives 1/8 + 30/480 = 0.1875,
                ' so LeaveI2 becomes 2.1875.
                Minute = Val(TextTmp2) / 480


                TextTmp1 = Strings.Left(TextTmp1, 2)
                Hour = Val(TextTmp1) / 8

                TextTmp1 = Hour + Minute

                TextTmp1 = LeaveI2 + Val(TextTmp1)
                LeaveI2 = Val(TextTmp1)
                Try
                    ' SackCount stores the converted LeaveI2 days before any rate is applied.
                    StrQuery = "Update  EVP_MainEvolution set SackCount = " & LeaveI2 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                    cExecute.sqlStr = StrQuery

                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch

                End Try
                '************สูตรกะเช็ค


                If Val(LeaveI2) <= Val(Sick2023_Begin) Then
                    ' At or below Sick2023_Begin the damage column is cleared now. Above it,
                    ' SackCountdamage is left for the combined tier logic below to set.
                    Try
                        StrQuery = "Update  EVP_MainEvolution set SackCountdamage = 0   where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                        cExecute.sqlStr = StrQuery

                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch

                    End Try
                Else
                End If
                '************จบสูตรกะเช็ค
                ''*********************************
                StrQuery1 = "select   sum(LeaveD1 ) as LeaveD1,sum(LeaveD2 )as LeaveD2 ,sum(LeaveD3)as LeaveD3,  TypeProcessSalary  from ( select sum( LeaveD1 ) as LeaveD1,sum(LeaveD2 )as LeaveD2 ,sum( LeaveD3)as LeaveD3,  PNT_Person.TypeProcessSalary FROM         TAM_TimeDay LEFT OUTER JOIN " & _
                                       "                      PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & StartDate & "' and  '" & EndDate & "'    and TAM_TimeDay.PersonID=" & row("Personid") & "  group by PNT_Person.TypeProcessSalary   union all select   sum( LeaveD1 ) as LeaveD1,sum( LeaveD2 )as LeaveD2 ,sum( LeaveD3)as LeaveD3,  PNT_Person.TypeProcessSalary FROM         TAP_LeaveHistory LEFT OUTER JOIN " & _
            "                       PNT_Person ON TAP_LeaveHistory.PersonID = PNT_Person.PersonID where  TAP_LeaveHistory.Year_ between '" & fromDate.Year & "' and  '" & fromDate.Year & "'  and TAP_LeaveHistory.PersonID=" & row("Personid") & "  group by PNT_Person.TypeProcessSalary  ) as b  group by TypeProcessSalary     "
                Try

                    dslate.Tables("Allcount").Clear()
                Catch ex As Exception
                End Try
                Try
                    ' The same sums for the D columns go into Allcount, and the three D sections
                    ' below each read its first row.
                    dalate.GetDataset(dslate, StrQuery1, "Allcount", False)
                Catch

                End Try

                '******************************* 2. ลาระดับ 2**************************************************************
                Try
                    ' The whole tier-2 section sits in one Try with an empty Catch. A NULL
                    ' LeaveD2, or no Allcount row, skips it entirely, so the LeaveI2-only penalty
                    ' further down is not applied either.
                    If Not Trim(dslate.Tables("Allcount").Rows(0)("LeaveD2") & "") = "" Then


                        LeaveD2 = dslate.Tables("Allcount").Rows(0)("LeaveD2")
                        LeaveD2 = CLng(LeaveD2) \ HP


                        TextTmp1 = dslate.Tables("Allcount").Rows(0)("LeaveD2") \ HP & "-" & Format((dslate.Tables("Allcount").Rows(0)("LeaveD2") Mod HP) \ 60, "00") & ":" & Format((dslate.Tables("Allcount").Rows(0)("LeaveD2") Mod HP) Mod 60, "00")


                        SumHourA = Split(TextTmp1, "-")

                        LeaveD2 = SumHourA(0)
                        TextTmp1 = SumHourA(1)

                        TextTmp1 = Replace(TextTmp1, ":", "")
                        Hour = 0
                        Minute = 0
                        TextTmp2 = ""
                        TextTmp2 = Strings.Right(TextTmp1, 2)
                        Minute = Val(TextTmp2) / 480


                        TextTmp1 = Strings.Left(TextTmp1, 2)
                        Hour = Val(TextTmp1) / 8

                        TextTmp1 = Hour + Minute

                        TextTmp1 = LeaveD2 + Val(TextTmp1)
                        LeaveD2 = Val(TextTmp1)
                        Try
                            StrQuery = "Update  EVP_MainEvolution set SackCountover = " & LeaveD2 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                            cExecute.sqlStr = StrQuery

                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch

                        End Try

                        If LeaveI2 > 0 And LeaveD2 = 0 Then
                        Else
                            LeaveD2 = LeaveD2 + LeaveI2
                        End If
                        ' Keeps the combined days before LeaveD2 becomes a penalty; the
                        ' SackCountoverdamage choice after the tiers tests this value.
                        Dim SickDaysD2 As Double = LeaveD2
                        '************สูตรกะเช็ค


                        If LeaveD2 > Sick2023_BeginLev2 Then


                            Try
                                StrQuery = "Update  EVP_MainEvolution set SackCountdamage = " & 0 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                                cExecute.sqlStr = StrQuery

                                cExecute.cmdConnection()
                                cExecute.Transaction()
                                cExecute.ExecuteNonQuery()
                                cExecute.Commit()
                            Catch

                            End Try
                            ' Above Sick2023_BeginLev2, the days over that threshold are charged
                            ' at SickD and Sick2023_SumLev1 is added as a fixed amount. With
                            ' threshold 6, SickD 2 and SumLev1 3, 8 days give (8 - 6) * 2 + 3 = 7.
                            LeaveD2 = (LeaveD2 - Sick2023_BeginLev2) * Val(SickD) + Val(Sick2023_SumLev1)
                        Else
                            ' Between Sick2023_Begin and Sick2023_BeginLev2 inclusive, only the
                            ' days over Sick2023_Begin are charged at SickI: with Begin 3 and
                            ' SickI 1, 5 days give 2.
                            If Val(LeaveD2) >= Val(Sick2023_Begin) And Val(LeaveD2) <= Sick2023_BeginLev2 Then

                                LeaveD2 = (LeaveD2 - Sick2023_Begin) * Val(SickI)

                                ' A positive middle-tier penalty clears SackCountdamage. The Else
                                ' writes LeaveD2 itself, which is 0 at exactly Begin days unless
                                ' SickI is negative.
                                If LeaveD2 > 0 Then
                                    Try
                                        StrQuery = "Update  EVP_MainEvolution set SackCountdamage = 0  where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                                        cExecute.sqlStr = StrQuery

                                        cExecute.cmdConnection()
                                        cExecute.Transaction()
                                        cExecute.ExecuteNonQuery()
                                        cExecute.Commit()
                                    Catch

                                    End Try

                                Else
                                    Try
                                        StrQuery = "Update  EVP_MainEvolution set SackCountdamage = " & LeaveD2 & "  where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                                        cExecute.sqlStr = StrQuery

                                        cExecute.cmdConnection()
                                        cExecute.Transaction()
                                        cExecute.ExecuteNonQuery()
                                        cExecute.Commit()
                                    Catch

                                    End Try

                                End If

                            Else
                                ' Lowest tier. With non-negative totals the LeaveI2 test can only
                                ' pass when the combination above was skipped because the D total
                                ' was zero. More than 3 days, and more than Sick2023_Begin, are
                                ' charged at SickI per day over Begin and added to Fail directly:
                                ' with Begin 3, SickI 1 and LeaveI2 5, this adds 2.
                                If LeaveI2 > 3 And LeaveI2 > Sick2023_Begin Then


                                    LeaveI2 = (LeaveI2 - Sick2023_Begin) * Val(SickI)


                                    Try
                                        StrQuery = "Update  EVP_MainEvolution set SackCountdamage = " & LeaveI2 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                                        cExecute.sqlStr = StrQuery

                                        cExecute.cmdConnection()
                                        cExecute.Transaction()
                                        cExecute.ExecuteNonQuery()
                                        cExecute.Commit()
                                    Catch

                                    End Try
                                    Fail = LeaveI2 + Fail
                                Else
                                    Try
                                        StrQuery = "Update  EVP_MainEvolution set SackCountdamage = 0    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                                        cExecute.sqlStr = StrQuery

                                        cExecute.cmdConnection()
                                        cExecute.Transaction()
                                        cExecute.ExecuteNonQuery()
                                        cExecute.Commit()
                                    Catch

                                    End Try

                                    ' Below every threshold no sick penalty applies, so LeaveD2 is
                                    ' zeroed before it is added to Fail.
                                    LeaveD2 = 0
                                End If
                            End If
                        End If
                        ' Adds the tier penalty to Fail. In the LeaveI2-only case, LeaveD2 is 0
                        ' here for non-negative totals, so that penalty is not counted twice.
                        Fail = LeaveD2 + Fail


                        '************สูตรกะเช็ค
                        '***************************************


                        If Val(SickDaysD2) >= Val(Sick2023_Begin) And Val(SickDaysD2) <= Sick2023_BeginLev2 Then

                            ' SackCountoverdamage gets the tier penalty only when the combined
                            ' days fell in the middle tier. Above Sick2023_BeginLev2 or below
                            ' Begin it is written as 0, even though any penalty is still in Fail.
                            Try
                                StrQuery = "Update  EVP_MainEvolution set SackCountoverdamage = " & LeaveD2 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                                cExecute.sqlStr = StrQuery

                                cExecute.cmdConnection()
                                cExecute.Transaction()
                                cExecute.ExecuteNonQuery()
                                cExecute.Commit()
                            Catch

                            End Try
                        Else


                            Try
                                StrQuery = "Update  EVP_MainEvolution set SackCountoverdamage = 0    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                                cExecute.sqlStr = StrQuery

                                cExecute.cmdConnection()
                                cExecute.Transaction()
                                cExecute.ExecuteNonQuery()
                                cExecute.Commit()
                            Catch

                            End Try

                        End If


                    End If

                Catch

                End Try
                '******************************* 2. End ลาระดับ 2**************************************************************
                '**************************3. ลากิจ ลาระดับ 3 ***************************************************
                Try

                    ' Leave type 3 is converted with the same steps as LeaveI2; the D days are
                    ' charged at otherD and added to Fail.
                    If Not Trim(dslate.Tables("Allcount").Rows(0)("LeaveD3") & "") = "" Then
                        LeaveD3 = dslate.Tables("Allcount").Rows(0)("LeaveD3")
                        LeaveD3 = CLng(LeaveD3) \ HP
                        TextTmp1 = ""

                        TextTmp1 = dslate.Tables("Allcount").Rows(0)("LeaveD3") \ HP & "-" & Format((dslate.Tables("Allcount").Rows(0)("LeaveD3") Mod HP) \ 60, "00") & ":" & Format((dslate.Tables("Allcount").Rows(0)("LeaveD3") Mod HP) Mod 60, "00")

                        SumHourA = Split(TextTmp1, "-")

                        LeaveD3 = SumHourA(0)

                        TextTmp1 = SumHourA(1)

                        TextTmp1 = Replace(TextTmp1, ":", "")

                        Hour = 0
                        Minute = 0

                        TextTmp2 = ""

                        TextTmp2 = Strings.Right(TextTmp1, 2)

                        Minute = Val(TextTmp2) / 480
                        TextTmp1 = Strings.Left(TextTmp1, 2)

                        Hour = Val(TextTmp1) / 8

                        TextTmp1 = Hour + Minute

                        TextTmp1 = LeaveD3 + Val(TextTmp1)

                        LeaveD3 = Val(TextTmp1)


                        '******************************
                        Try

                            ' othercountover stores the D3 days; othercountoverdamage below stores
                            ' their charge.
                            StrQuery = "Update  EVP_MainEvolution set othercountover = " & LeaveD3 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                            cExecute.sqlStr = StrQuery

                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch

                        End Try

                        LeaveD3 = LeaveD3 * Val(otherD)
                        Fail = LeaveD3 + Fail
                        Try

                            StrQuery = "Update  EVP_MainEvolution set othercountoverdamage = " & LeaveD3 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                            cExecute.sqlStr = StrQuery

                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch

                        End Try
                        ' LeaveI3 is processed only inside this D3 branch, so a NULL LeaveD3 also
                        ' leaves othercount and othercountdamage unwritten.
                        LeaveI3 = Val(ds_DataLoad.Tables("Leave").Rows(0)("LeaveI3"))
                        LeaveI3 = CLng(LeaveI3) \ HP

                        TextTmp1 = ""
                        TextTmp1 = ds_DataLoad.Tables("Leave").Rows(0)("LeaveI3") \ HP & "-" & Format((ds_DataLoad.Tables("Leave").Rows(0)("LeaveI3") Mod HP) \ 60, "00") & ":" & Format((ds_DataLoad.Tables("Leave").Rows(0)("LeaveI3") Mod HP) Mod 60, "00")


                        SumHourA = Split(TextTmp1, "-")

                        LeaveI3 = SumHourA(0)

                        TextTmp1 = SumHourA(1)

                        TextTmp1 = Replace(TextTmp1, ":", "")

                        Hour = 0
                        Minute = 0

                        TextTmp2 = ""

                        TextTmp2 = Strings.Right(TextTmp1, 2)

                        Minute = Val(TextTmp2) / 480
                        TextTmp1 = Strings.Left(TextTmp1, 2)

                        Hour = Val(TextTmp1) / 8

                        TextTmp1 = Hour + Minute

                        TextTmp1 = LeaveI3 + Val(TextTmp1)

                        LeaveI3 = Val(TextTmp1)
                        Try

                            StrQuery = "Update  EVP_MainEvolution set othercount = " & LeaveI3 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                            cExecute.sqlStr = StrQuery

                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch

                        End Try

                        ' The I3 charge (days times otherI) is stored in othercountdamage only;
                        ' unlike LeaveD3, it is not added to Fail.
                        LeaveI3 = LeaveI3 * Val(otherI)
                        Try

                            StrQuery = "Update  EVP_MainEvolution set othercountdamage = " & LeaveI3 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                            cExecute.sqlStr = StrQuery

                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch

                        End Try
                    End If
                Catch
                End Try


                '**************************// End 3. ลากิจ ลาระดับ 3 ***************************************************
                '***************************4.พักผ่อน*****************************************************

                Try
                    ' D days of leave type 1 are converted, charged at summerD, and added to Fail.
                    ' summercountover receives the charge, not the day count.
                    If Not Trim(dslate.Tables("Allcount").Rows(0)("LeaveD1") & "") = "" Then
                        LeaveD1 = dslate.Tables("Allcount").Rows(0)("LeaveD1")








                        LeaveD1 = CLng(LeaveD1) \ HP

                        TextTmp1 = ""


                        TextTmp1 = dslate.Tables("Allcount").Rows(0)("LeaveD1") \ HP & "-" & Format((dslate.Tables("Allcount").Rows(0)("LeaveD1") Mod HP) \ 60, "00") & ":" & Format((dslate.Tables("Allcount").Rows(0)("LeaveD1") Mod HP) Mod 60, "00")

                        SumHourA = Split(TextTmp1, "-")
                        LeaveD1 = SumHourA(0)

                        TextTmp1 = SumHourA(1)

                        TextTmp1 = Replace(TextTmp1, ":", "")

                        Hour = 0
                        Minute = 0

                        TextTmp2 = ""

                        TextTmp2 = Strings.Right(TextTmp1, 2)

                        Minute = Val(TextTmp2) / 480
                        TextTmp1 = Strings.Left(TextTmp1, 2)

                        Hour = Val(TextTmp1) / 8

                        TextTmp1 = Hour + Minute
                        TextTmp1 = LeaveD1 + Val(TextTmp1)

                        LeaveD1 = Val(TextTmp1)
                        LeaveD1 = LeaveD1 * Val(summerD)
                        Try

                            StrQuery = "Update  EVP_MainEvolution set summercountover = " & LeaveD1 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                            cExecute.sqlStr = StrQuery

                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch

                        End Try

                        Fail = LeaveD1 + Fail


                    Else

                    End If

                Catch
                End Try
                '*******************************พักผ่อน***************************************************

                '*************4.2พักผ่อนรวม***********
                Try
                    If Not Trim(ds_DataLoad.Tables("Leave").Rows(0)("LeaveI1") & "") = "" Then
                        LeaveI1 = ds_DataLoad.Tables("Leave").Rows(0)("LeaveI1")
                        LeaveI1 = CLng(LeaveI1) \ HP

                        TextTmp1 = ""

                        TextTmp1 = ds_DataLoad.Tables("Leave").Rows(0)("LeaveI1") \ HP & "-" & Format((ds_DataLoad.Tables("Leave").Rows(0)("LeaveI1") Mod HP) \ 60, "00") & ":" & Format((ds_DataLoad.Tables("Leave").Rows(0)("LeaveI1") Mod HP) Mod 60, "00")


                        SumHourA = Split(TextTmp1, "-")
                        LeaveI1 = SumHourA(0)

                        TextTmp1 = SumHourA(1)

                        TextTmp1 = Replace(TextTmp1, ":", "")

                        Hour = 0
                        Minute = 0

                        TextTmp2 = ""

                        TextTmp2 = Strings.Right(TextTmp1, 2)

                        Minute = Val(TextTmp2) / 480
                        TextTmp1 = Strings.Left(TextTmp1, 2)

                        Hour = Val(TextTmp1) / 8

                        TextTmp1 = Hour + Minute

                        TextTmp1 = LeaveI1 + Val(TextTmp1)

                        LeaveI1 = Val(TextTmp1)

                        StrQuery = "select SummerAll from   EVP_MainEvolution    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "

                        Try
                            dschksummer.Tables("EVP_MainEvolutionSummerAll").Clear()

                        Catch ex As Exception
                        End Try
                        Try

                            dachksummer.GetDataset(dschksummer, StrQuery, "EVP_MainEvolutionSummerAll", False)
                            Dim SummerAllX As Double
                            SummerAllX = 0
                            ' A NULL SummerAll counts as an allowance of 0.
                            If IsDBNull((dschksummer.Tables("EVP_MainEvolutionSummerAll").Rows(0)("SummerAll"))) Then

                            Else
                                SummerAllX = Val(dschksummer.Tables("EVP_MainEvolutionSummerAll").Rows(0)("SummerAll"))

                            End If


                            ' Unused allowance times summerI becomes a credit. With SummerAll 10,
                            ' 6 days taken and summerI 0.5, LeaveI1 = (10 - 6) * 0.5 = 2, which is
                            ' stored in summercount.
                            If Val(SummerAllX) >= Val(LeaveI1) Then
                                LeaveI1 = Val(SummerAllX) - Val(LeaveI1)

                                LeaveI1 = LeaveI1 * Val(summerI)
                                Try
                                    StrQuery = "Update  EVP_MainEvolution set summercount = " & LeaveI1 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                                    cExecute.sqlStr = StrQuery

                                    cExecute.cmdConnection()
                                    cExecute.Transaction()
                                    cExecute.ExecuteNonQuery()
                                    cExecute.Commit()
                                Catch

                                End Try
                                ' The credit is subtracted from Fail. For non-negative values
                                ' every case except a zero credit subtracts it, and a zero credit
                                ' changes nothing, so Fail may drop below zero. Example: Fail 1.5
                                ' and credit 2 take the second test and give -0.5.
                                If Fail > 0 And Fail >= LeaveI1 And LeaveI1 > 0 Then

                                    Fail = Fail - LeaveI1
                                Else
                                    If Fail <= LeaveI1 And Fail <> 0 Then
                                        Fail = Fail - LeaveI1


                                    End If
                                    If Fail = 0 Then
                                        Fail = Fail - LeaveI1
                                    End If
                                End If

                            Else

                                ' When more days were taken than SummerAll allows, summercount
                                ' receives the negative excess in days, not multiplied by summerI,
                                ' and Fail is left unchanged. The LeaveI1 <= 0 test is always true
                                ' in this branch.
                                LeaveI1 = Val(SummerAllX) - Val(LeaveI1)
                                If LeaveI1 <= 0 Then
                                    Try
                                        StrQuery = "Update  EVP_MainEvolution set summercount = " & LeaveI1 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                                        cExecute.sqlStr = StrQuery

                                        cExecute.cmdConnection()
                                        cExecute.Transaction()
                                        cExecute.ExecuteNonQuery()
                                        cExecute.Commit()
                                    Catch

                                    End Try
                                End If

                            End If

                        Catch
                        End Try
                    Else
                        Dim SummerAllX As Double

                    End If

                Catch
                End Try
                '**************4.2พักรวม******************
                '***************************************


                ModulClass.sqlStr = "select sum(C_DayAbs_D)as DayAbs,PNT_Person.TypeProcessSalary from TAM_TimeDay Left Join PNT_Person ON TAM_TimeDay.PersonID=PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & StartDate & "' and  '" & EndDate & "'    and TAM_TimeDay.PersonID=" & row("Personid") & "   Group By PNT_Person.TypeProcessSalary "

                Try

                    dslate.Tables("tmpCal").Clear()
                Catch ex As Exception
                End Try

                Try

                    ' Absence sums C_DayAbs_D and converts it with HP like the leave totals. If
                    ' the query fails or DayAbs is NULL, HP3 stays at the 0 it was reset to.
                    dalate.GetDataset(dslate, ModulClass.sqlStr, "tmpCal", False)
                    HP3 = dslate.Tables("tmpCal").Rows(0)("DayAbs")
                    HP3 = CLng(HP3) \ HP
                Catch

                End Try


                ' A missing tmpCal row or a NULL DayAbs counts as no absence.
                TextTmp1 = ""
                Try
                    TextTmp1 = dslate.Tables("tmpCal").Rows(0)("DayAbs") \ HP & "-" & Format((dslate.Tables("tmpCal").Rows(0)("DayAbs") Mod HP) \ 60, "00") & ":" & Format((dslate.Tables("tmpCal").Rows(0)("DayAbs") Mod HP) Mod 60, "00")
                Catch
                    TextTmp1 = "0-00:00"
                End Try

                SumHourA = Split(TextTmp1, "-")

                ' LeaveI1 is reused here only as a scratch target for the day part. HP3 already
                ' holds the whole days from above, and the fraction is added to it.
                LeaveI1 = SumHourA(0)
                TextTmp1 = SumHourA(1)

                TextTmp1 = Replace(TextTmp1, ":", "")
                Hour = 0
                Minute = 0
                TextTmp2 = ""
                TextTmp2 = Strings.Right(TextTmp1, 2)
                Minute = Val(TextTmp2) / 480


                TextTmp1 = Strings.Left(TextTmp1, 2)
                Hour = Val(TextTmp1) / 8

                TextTmp1 = Hour + Minute

                TextTmp1 = HP3 + Val(TextTmp1)
                HP3 = Val(TextTmp1)
                Try
                    ' absenCount holds the absence days; absenCountover below holds their charge.
                    StrQuery = "Update  EVP_MainEvolution set absenCount = " & HP3 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                    cExecute.sqlStr = StrQuery

                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch

                End Try

                ' Absence penalty is days times Absen: 1.5 days at an Absen of 2 gives 3, which is
                ' written to absenCountover and added to Fail.
                Point8 = HP3 * Val(Absen)
                '***************************************************
                Try
                    StrQuery = "Update  EVP_MainEvolution set absenCountover = " & Point8 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                    cExecute.sqlStr = StrQuery

                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch

                End Try
                '********************************************************
                Fail = Point8 + Fail
            End If
' Reached by falling through from both branches of the Finalpoint test, and by the GoTo when the
' leave query has no row. In the GoTo case Fail holds only the late penalties gathered so far.
chktmp2_2:
            ' Penalties were summed as positive amounts, and the flip stores them as a deduction.
            ' A total of 4 becomes -4 in TimeDEINK, and the -0.5 left by a summer credit becomes
            ' 0.5.
            Fail = Fail * -1


            Try
                StrQuery = "Update  EVP_MainEvolution set TimeDEINK = " & Fail & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                cExecute.sqlStr = StrQuery

                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch

            End Try


            '****************************************************************************************************************************
            '*********ประกาศการคำนวนปกติ*****************************************************************
            '***************************************************************************************************************************
            StrQuery = String.Format("select * from EVP_MainEvolution where personid  =  " & row("Personid") & " and   mev_evl = " & row("mev_evl") & " and yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & "  and mon_id <> " & ccmMonth.Value & "    and set_id =  " & row("set_id") & " ")
            Try

                dslate.Tables("R1INK").Clear()
            Catch ex As Exception
            End Try

            '************************************************************************************************************************

            '*************************************************************************************************


            dalate.GetDataset(dslate, StrQuery, "R1INK", False)

            ' Looks for the same person, evaluation and set in another month of the same year and
            ' round. The query has no ORDER BY, so with several matches the Finalpoint copied to
            ' Roundink1 comes from whichever row the database returns first. With no match,
            ' Roundink1 is not written and keeps its earlier value.
            If dslate.Tables("R1INK").Rows.Count > 0 Then

                Try
                    StrQuery = "Update  EVP_MainEvolution set Roundink1 = " & Val(dslate.Tables("R1INK").Rows(0)("Finalpoint")) & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & row("Personid") & "   and mev_evl = " & row("mev_evl") & "  and Set_id = " & row("Set_id") & " "
                    cExecute.sqlStr = StrQuery

                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch

                End Try
            End If
        Next


        '***************************************************************************************    
        MsgBox("คำนวนเรียบร้อย")
        ' Runs once after the loop, so the progress group stays visible for the whole run and
        ' Button11 is re-enabled only here or at the two settings exits.
        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False
        '***************************************************************************
        Button11.Enabled = True


    End Sub

#End Region

End Class
