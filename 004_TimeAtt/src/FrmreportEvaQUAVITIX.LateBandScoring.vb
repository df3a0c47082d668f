Imports System.Globalization
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Janus.Windows.CalendarCombo
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms.DataVisualization.Charting
Imports Janus.Windows.ExplorerBar
Imports Janus.Windows.GridEX
Imports System.Math
Imports Janus.Windows.GridEX.EditControls
Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form

    Private Sub processink2561_Sut()
        Dim sql As String = "SELECT * FROM EVM_timeink  "
        Dim sql9 As String
        Dim cp1 As Double
        Dim chksumCount As Double
        Dim SumerD1, sickI, sickD, otherI, otherD, absenD1, Summer, Late1512, Late60, LateM60 As Double
        Dim LateAll As Double
        Dim dtccb1value, dtccb2value, mydatecurr As Date
        Dim laten, lateb As Double
        Dim absen1, DayAbs1, AllDa, LeaveTotal, AbsenTotal As Double
        Dim totalPay, totalddd, LateI3, LateD3, ttp, LateI2, LateD2 As Double
        Dim SumerI, LateD1, chktotaltime As Double
        Dim a1, a2 As Double
        Dim arrStr() As String
        Dim strT As String
        Dim strArrayHS() As String
        Dim cut As String
        Dim strArryD() As String
        Dim checksickp As String

        Try
            ds.Tables("Casecus").Clear()
        Catch ex As Exception

        End Try

        Try
            da.GetDataset(ds, sql, "Casecus", False)
            If ds.Tables("Casecus").Rows.Count = 0 Then
                MsgBox("กรุณาตั้งค่าสูตรTime ที่ปุ่ม ตั้งค่าคำนวนคะแนน")
                Button11.Enabled = True
                Exit Sub
            Else
                SumerD1 = ds.Tables("Casecus").Rows(0).Item("summerD")
                sickI = ds.Tables("Casecus").Rows(0).Item("SickI")
                sickD = ds.Tables("Casecus").Rows(0).Item("SickD")
                otherI = ds.Tables("Casecus").Rows(0).Item("otherI")
                otherD = ds.Tables("Casecus").Rows(0).Item("otherD")
                absenD1 = ds.Tables("Casecus").Rows(0).Item("Absen")
                Summer = ds.Tables("Casecus").Rows(0).Item("summerI")
                Late1512 = ds.Tables("Casecus").Rows(0).Item("Late1512")
                Late60 = ds.Tables("Casecus").Rows(0).Item("Late60")
                LateM60 = ds.Tables("Casecus").Rows(0).Item("LateM60")
            End If
        Catch ex As Exception
            MsgBox("กรุณาตั้งค่าสูตรTime ที่ปุ่ม ตั้งค่าคำนวนคะแนน")
            Button11.Enabled = True
            Exit Sub
        End Try

        dtccb1value = ccb1.Value
        dtccb2value = ccb2.Value
        mydatecurr = dtccb1value

        Dim cp(2) As Long

        Dim mevNo As String = Val(Txtno.Text).ToString(CultureInfo.InvariantCulture)

        sql = "SELECT   distinct mev_evl,PersonID ,mev_code,Bonuspoint   , Roundink1  , Finalpoint  ,set_id ,yea_id,mev_no,mon_id  FROM         EVP_MainEvolution  where  yea_id = " & cmbYear.Value & " and mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "    "

        Try
            ds1.Tables("Cploop1").Clear()

        Catch ex As Exception

        End Try

        dac.GetDataset(ds1, sql, "Cploop1", False)
        cp1 = 0

        cp(0) = 0
        cp(1) = 0
        cp(2) = 0
        cp(0) = ds1.Tables("Cploop1").Rows.Count
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0

        For Each PID As DataRow In ds1.Tables("Cploop1").Rows
            chksumCount = 0
            XtraProgressBar1.Visible = True

            GroupBox1.Visible = True

            AllDa = 0
            LeaveTotal = 0
            AbsenTotal = 0
            totalPay = 0
            chktotaltime = 0
            LateAll = 0

            Application.DoEvents()

            cp(1) = cp(1) + 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((cp(1) / cp(0)) * 100.0)
                XtraProgressBar1.TextBegin = "คำนวนการประเมิน Contoso...   "
                XtraProgressBar1.BarPerformStep(False)
            End If


            ttp = 0

            sql9 = "SELECT   distinct   Mev_id ,  Finalpoint ,Bonuspoint    FROM         EVP_MainEvolution  where  EVP_MainEvolution.yea_id = " & cmbYear.Value & " and  EVP_MainEvolution.mev_no = " & mevNo & "  and EVP_MainEvolution.mon_id = " & ccmMonth.Value & "  and  EVP_MainEvolution.mev_evl = " & PID("mev_evl") & "  and EVP_MainEvolution.Set_id = " & PID("Set_id") & "    and EVP_MainEvolution.personid = " & PID("personid") & "   "

            Try
                ds1.Tables("chkCploopComsus").Clear()
            Catch ex As Exception

            End Try

            Try
                dac.GetDataset(ds1, sql9, "chkCploopComsus", False)
                totalPay = ds1.Tables("chkCploopComsus").Rows(0).Item("Finalpoint")

                If totalPay = 0 Then

                Else
                    totalPay = Val(totalPay) + Val(ttp)

                    chksumCount = totalPay
                End If
            Catch ex As Exception
                totalPay = 0
            End Try
            If totalPay = 0 Then

                Try
                    sql = "Update  EVP_MainEvolution set FinalPointINK = " & chksumCount & "  ,Grade_nameink ='สูตร2561ไม่มีการตัดเกรดใหม่'   where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                    cExecute.sqlStr = sql
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception

                End Try

            Else

                sql9 = "select sum(C_Late)as LateCount  from TAM_TimeDay where WorkDay between '" & dtccb1value & "' and '" & dtccb2value & "'  and PersonID=" & PID("Personid") & "    and  late_timein_cut <= 15          And late_timein_cut <= 60  "

                Try
                    dslate.Tables("chkLeave1512").Clear()
                Catch ex As Exception

                End Try

                Try
                    dalate.GetDataset(dslate, sql9, "chkLeave1512", False)
                    If Val(dslate.Tables("chkLeave1512").Rows(0).Item("LateCount")) > 12 Then
                        LateAll = (Val(dslate.Tables("chkLeave1512").Rows(0).Item("LateCount")) - 12) * Val(Late1512)

                        Try
                            sql = "Update  EVP_MainEvolution set Late1512 = " & dslate.Tables("chkLeave1512").Rows(0).Item("LateCount") & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                            cExecute.sqlStr = sql
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        Catch ex As Exception

                        End Try
                    End If
                Catch ex As Exception

                End Try

                If LateAll = 0 Then
                    LateAll = 0
                End If

                sql9 = "select sum(C_Late)as LateCount1560  from TAM_TimeDay where WorkDay between '" & dtccb1value & "' and '" & dtccb2value & "'  and PersonID=" & PID("Personid") & "    and  late_timein_cut >15          And late_timein_cut <= 60  "
                laten = 0

                Try
                    dslate.Tables("chkLeavemore1560").Clear()
                Catch ex As Exception

                End Try

                Try
                    dalate.GetDataset(dslate, sql9, "chkLeavemore1560", False)
                    If Trim(dslate.Tables("chkLeavemore1560").Rows(0).Item("LateCount1560") & "") <> "" Then
                        laten = Val(dslate.Tables("chkLeavemore1560").Rows(0).Item("LateCount1560")) * Val(Late60)
                        LateAll = LateAll + laten

                        Try
                            sql = "Update  EVP_MainEvolution set Latecount = " & dslate.Tables("chkLeavemore1560").Rows(0).Item("LateCount1560") & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                            cExecute.sqlStr = sql
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        Catch ex As Exception

                        End Try
                    End If
                Catch ex As Exception

                End Try

                laten = 0
                lateb = 0

                sql9 = "select sum(C_Late)as LateCountup60  from TAM_TimeDay where WorkDay between '" & dtccb1value & "' and '" & dtccb2value & "'  and PersonID=" & PID("Personid") & " And late_timein_cut > 60  "

                Try
                    dslate.Tables("chkLatemore60").Clear()
                Catch ex As Exception

                End Try

                Try
                    dalate.GetDataset(dslate, sql9, "chkLatemore60", False)
                Catch ex As Exception

                End Try

                If Trim(dslate.Tables("chkLatemore60").Rows(0).Item("LateCountup60") & "") <> "" Then
                    lateb = dslate.Tables("chkLatemore60").Rows(0).Item("LateCountup60") * Val(LateM60)
                    LateAll = LateAll + lateb

                    Try
                        sql = "Update  EVP_MainEvolution set Latecountup60 = " & dslate.Tables("chkLatemore60").Rows(0).Item("LateCountup60") & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                        cExecute.sqlStr = sql
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()

                    Catch ex As Exception

                    End Try
                End If

                Try
                    sql = "Update  EVP_MainEvolution set Latecountdamage = " & LateAll & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                    cExecute.sqlStr = sql
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception

                End Try

                sql = "SELECT     TAM_SETUPCompany.*, PNT_Person.PersonID FROM         TAM_SETUPCompany INNER JOIN                      PNT_Person ON TAM_SETUPCompany.ID_Company = PNT_Person.CompanyID where PNT_Person.personid = " & PID("Personid")

                Try
                    dslate.Tables("AllTAM_SETUPCompanycount").Clear()
                Catch ex As Exception

                End Try

                Try
                    dalate.GetDataset(dslate, sql, "AllTAM_SETUPCompanycount", False)
                    If dalate.DS_GetColum(Me, dslate, "TypeProcessSalary", "AllTAM_SETUPCompanycount") & "" = "M" Then
                        HP = M_Declared.LoginTime.HP_M
                    Else
                        HP = M_Declared.LoginTime.HP_D
                    End If
                Catch ex As Exception

                End Try

                PersonID = PID("Personid")

                cut = ""
                checksickp = ""
                strT = ""
                a1 = 0
                a2 = 0
                SumerI = 0
                LateD1 = 0
                LateD3 = 0
                LateI3 = 0
                LateI2 = 0
                LateD2 = 0
                absen1 = 0
                DayAbs1 = 0
                strArrayHS = Nothing
                strArryD = Nothing
                arrStr = Nothing

                ModulClass.sqlStr = "select   sum(LeaveI1) as LeaveI1,sum(LeaveI2)as LeaveI2 ,sum(LeaveI3)as LeaveI3,  TypeProcessSalary  from ( select sum( LeaveI1 ) as LeaveI1,sum(LeaveI2 )as LeaveI2 ,sum( LeaveI3)as LeaveI3,  PNT_Person.TypeProcessSalary FROM         TAM_TimeDay LEFT OUTER JOIN                      PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & dtccb1value & _
                    "' and  '" & dtccb2value & "'    and TAM_TimeDay.PersonID=" & PID("Personid") & _
                    "  group by PNT_Person.TypeProcessSalary   union all select   sum( LeaveI1 ) as LeaveI1,sum( LeaveI2 )as LeaveI2 ,sum( LeaveI3)as LeaveI3,  PNT_Person.TypeProcessSalary FROM         TAP_LeaveHistory LEFT OUTER JOIN                      PNT_Person ON TAP_LeaveHistory.PersonID = PNT_Person.PersonID where  TAP_LeaveHistory.Year_ between '" & mydatecurr.Year & "' and  '" & mydatecurr.Year & "'  and TAP_LeaveHistory.PersonID=" & PID("Personid") & _
                    "  group by PNT_Person.TypeProcessSalary  ) as b  group by TypeProcessSalary     "

                Try
                    ds_DataLoad.Tables("Leave").Clear()
                Catch ex As Exception

                End Try
                Try
                    da_DataLoad.GetDataset(ds_DataLoad, ModulClass.sqlStr, "Leave", False)
                Catch ex As Exception

                End Try

                sql9 = "select   sum(LeaveD1 ) as LeaveD1,sum(LeaveD2 )as LeaveD2 ,sum(LeaveD3)as LeaveD3,  TypeProcessSalary  from ( select sum( LeaveD1 ) as LeaveD1,sum(LeaveD2 )as LeaveD2 ,sum( LeaveD3)as LeaveD3,  PNT_Person.TypeProcessSalary FROM         TAM_TimeDay LEFT OUTER JOIN                      PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & dtccb1value & _
                    "' and  '" & dtccb2value & "'    and TAM_TimeDay.PersonID=" & PID("Personid") & _
                    "  group by PNT_Person.TypeProcessSalary   union all select   sum( LeaveD1 ) as LeaveD1,sum( LeaveD2 )as LeaveD2 ,sum( LeaveD3)as LeaveD3,  PNT_Person.TypeProcessSalary FROM         TAP_LeaveHistory LEFT OUTER JOIN                      PNT_Person ON TAP_LeaveHistory.PersonID = PNT_Person.PersonID where  TAP_LeaveHistory.Year_ between '" & mydatecurr.Year & "' and  '" & mydatecurr.Year & "'  and TAP_LeaveHistory.PersonID=" & PID("Personid") & _
                    "  group by PNT_Person.TypeProcessSalary  ) as b  group by TypeProcessSalary     "

                Try
                    dslate.Tables("Allcount").Clear()
                Catch ex As Exception

                End Try
                Try
                    dalate.GetDataset(dslate, sql9, "Allcount", False)
                Catch ex As Exception

                End Try

                Try
                    If Trim(dslate.Tables("Allcount").Rows(0).Item("LeaveD2") & "") = "" Then

                    Else

                        LateD2 = dslate.Tables("Allcount").Rows(0).Item("LeaveD2")

                        LateD2 = LateD2 \ HP

                        cut = dslate.Tables("Allcount").Rows(0).Item("LeaveD2") \ HP & "-" & Format((dslate.Tables("Allcount").Rows(0).Item("LeaveD2") Mod HP) \ 60, "00") & ":" & Format((dslate.Tables("Allcount").Rows(0).Item("LeaveD2") Mod HP) Mod 60, "00")

                        strArrayHS = Split(cut, "-")
                        LateD2 = strArrayHS(0)

                        cut = strArrayHS(1)
                        cut = Replace(cut, ":", "")

                        a1 = 0
                        a2 = 0
                        checksickp = ""

                        checksickp = Microsoft.VisualBasic.Right(cut, 2)
                        a2 = Val(checksickp) / 480

                        cut = Microsoft.VisualBasic.Left(cut, 2)

                        a1 = Val(cut) / 8

                        cut = a1 + a2

                        cut = LateD2 + Val(cut)

                        LateD2 = Val(cut)

                        Try
                            sql = "Update  EVP_MainEvolution set SackCountover = " & LateD2 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                            cExecute.sqlStr = sql
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        Catch ex As Exception

                        End Try

                        LateD2 = LateD2 * Val(sickD)
                        LateAll = LateD2 + LateAll

                        Try
                            sql = "Update  EVP_MainEvolution set SackCountoverdamage = " & LateD2 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                            cExecute.sqlStr = sql
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        Catch ex As Exception

                        End Try

                        LateI2 = Val(ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI2"))

                        LateI2 = LateI2 \ HP

                        cut = ""
                        cut = ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI2") \ HP & "-" & Format((ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI2") Mod HP) \ 60, "00") & ":" & Format((ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI2") Mod HP) Mod 60, "00")

                        strArrayHS = Split(cut, "-")
                        LateI2 = strArrayHS(0)

                        cut = strArrayHS(1)
                        cut = Replace(cut, ":", "")

                        a1 = 0
                        a2 = 0
                        checksickp = ""

                        checksickp = Microsoft.VisualBasic.Right(cut, 2)
                        a2 = Val(checksickp) / 480

                        cut = Microsoft.VisualBasic.Left(cut, 2)

                        a1 = Val(cut) / 8

                        cut = a1 + a2

                        cut = LateI2 + Val(cut)

                        LateI2 = Val(cut)

                        Try
                            sql = "Update  EVP_MainEvolution set SackCount = " & LateI2 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                            cExecute.sqlStr = sql
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        Catch ex As Exception

                        End Try

                        LateI2 = LateI2 * Val(sickI)
                        Try
                            sql = "Update  EVP_MainEvolution set SackCountdamage = " & LateI2 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                            cExecute.sqlStr = sql
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        Catch ex As Exception

                        End Try

                        LateAll = LateI2 + LateAll

                    End If

                Catch ex As Exception

                End Try

                Try

                    If Trim(dslate.Tables("Allcount").Rows(0).Item("LeaveD3") & "") = "" Then

                    Else

                        LateD3 = dslate.Tables("Allcount").Rows(0).Item("LeaveD3")

                        LateD3 = LateD3 \ HP

                        cut = ""
                        cut = dslate.Tables("Allcount").Rows(0).Item("LeaveD3") \ HP & "-" & Format((dslate.Tables("Allcount").Rows(0).Item("LeaveD3") Mod HP) \ 60, "00") & ":" & Format((dslate.Tables("Allcount").Rows(0).Item("LeaveD3") Mod HP) Mod 60, "00")

                        strArrayHS = Split(cut, "-")
                        LateD3 = strArrayHS(0)

                        cut = strArrayHS(1)
                        cut = Replace(cut, ":", "")

                        a1 = 0
                        a2 = 0
                        checksickp = ""

                        checksickp = Microsoft.VisualBasic.Right(cut, 2)
                        a2 = Val(checksickp) / 480

                        cut = Microsoft.VisualBasic.Left(cut, 2)

                        a1 = Val(cut) / 8

                        cut = a1 + a2

                        cut = LateD3 + Val(cut)

                        LateD3 = Val(cut)

                        Try
                            sql = "Update  EVP_MainEvolution set othercountover = " & LateD3 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                            cExecute.sqlStr = sql
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        Catch ex As Exception

                        End Try

                        LateD3 = LateD3 * Val(otherD)
                        LateAll = LateD3 + LateAll

                        Try
                            sql = "Update  EVP_MainEvolution set othercountoverdamage = " & LateD3 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                            cExecute.sqlStr = sql
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        Catch ex As Exception

                        End Try

                        LateI3 = Val(ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI3"))

                        LateI3 = LateI3 \ HP

                        cut = ""
                        cut = ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI3") \ HP & "-" & Format((ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI3") Mod HP) \ 60, "00") & ":" & Format((ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI3") Mod HP) Mod 60, "00")

                        strArrayHS = Split(cut, "-")
                        LateI3 = strArrayHS(0)

                        cut = strArrayHS(1)
                        cut = Replace(cut, ":", "")

                        a1 = 0
                        a2 = 0
                        checksickp = ""

                        checksickp = Microsoft.VisualBasic.Right(cut, 2)
                        a2 = Val(checksickp) / 480

                        cut = Microsoft.VisualBasic.Left(cut, 2)

                        a1 = Val(cut) / 8

                        cut = a1 + a2

                        cut = LateI3 + Val(cut)

                        LateI3 = Val(cut)

                        Try
                            sql = "Update  EVP_MainEvolution set othercount = " & LateI3 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                            cExecute.sqlStr = sql
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        Catch ex As Exception

                        End Try

                        LateI3 = LateI3 * Val(otherI)

                        Try
                            sql = "Update  EVP_MainEvolution set othercountdamage = " & LateI3 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                            cExecute.sqlStr = sql
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        Catch ex As Exception

                        End Try

                    End If

                Catch ex As Exception

                End Try

                Try

                    'LateD1
                    If Trim(dslate.Tables("Allcount").Rows(0).Item("LeaveD1") & "") = "" Then

                    Else

                        LateD1 = dslate.Tables("Allcount").Rows(0).Item("LeaveD1")

                        LateD1 = LateD1 \ HP

                        cut = ""
                        cut = dslate.Tables("Allcount").Rows(0).Item("LeaveD1") \ HP & "-" & Format((dslate.Tables("Allcount").Rows(0).Item("LeaveD1") Mod HP) \ 60, "00") & ":" & Format((dslate.Tables("Allcount").Rows(0).Item("LeaveD1") Mod HP) Mod 60, "00")

                        strArrayHS = Split(cut, "-")
                        LateD1 = strArrayHS(0)

                        cut = strArrayHS(1)
                        cut = Replace(cut, ":", "")

                        a1 = 0
                        a2 = 0
                        checksickp = ""

                        checksickp = Microsoft.VisualBasic.Right(cut, 2)
                        a2 = Val(checksickp) / 480

                        cut = Microsoft.VisualBasic.Left(cut, 2)

                        a1 = Val(cut) / 8

                        cut = a1 + a2

                        cut = LateD1 + Val(cut)

                        LateD1 = Val(cut)

                        LateD1 = LateD1 * Val(SumerD1)

                        Try
                            sql = "Update  EVP_MainEvolution set summercountover = " & LateD1 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                            cExecute.sqlStr = sql
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        Catch ex As Exception

                        End Try

                        LateAll = LateD1 + LateAll
                    End If

                Catch ex As Exception

                End Try

                Try

                    If Trim(ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI1") & "") = "" Then

                    Else

                        SumerI = ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI1")

                        SumerI = SumerI \ HP

                        cut = ""
                        cut = ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI1") \ HP & "-" & Format((ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI1") Mod HP) \ 60, "00") & ":" & Format((ds_DataLoad.Tables("Leave").Rows(0).Item("LeaveI1") Mod HP) Mod 60, "00")

                        strArrayHS = Split(cut, "-")
                        SumerI = strArrayHS(0)

                        cut = strArrayHS(1)
                        cut = Replace(cut, ":", "")

                        a1 = 0
                        a2 = 0
                        checksickp = ""

                        checksickp = Microsoft.VisualBasic.Right(cut, 2)
                        a2 = Val(checksickp) / 480

                        cut = Microsoft.VisualBasic.Left(cut, 2)

                        a1 = Val(cut) / 8

                        cut = a1 + a2

                        cut = SumerI + Val(cut)

                        SumerI = Val(cut)

                        sql = "select SummerAll from   EVP_MainEvolution    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                        Try
                            dschksummer.Tables("EVP_MainEvolutionSummerAll").Clear()
                        Catch ex As Exception

                        End Try

                        Try
                            dachksummer.GetDataset(dschksummer, sql, "EVP_MainEvolutionSummerAll", False)
                            SumerI = SumerI * Val(Summer)
                            Dim leavailentAll As Double = 0
                            If IsDBNull(dschksummer.Tables("EVP_MainEvolutionSummerAll").Rows(0).Item("SummerAll")) Then

                            Else
                                leavailentAll = Val(dschksummer.Tables("EVP_MainEvolutionSummerAll").Rows(0).Item("SummerAll"))
                            End If

                            If Val(leavailentAll) >= Val(SumerI) Then

                                SumerI = Val(leavailentAll) - Val(SumerI)

                                Try
                                    sql = "Update  EVP_MainEvolution set summercount = " & SumerI & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                                    cExecute.sqlStr = sql
                                    cExecute.cmdConnection()
                                    cExecute.Transaction()
                                    cExecute.ExecuteNonQuery()
                                    cExecute.Commit()

                                Catch ex As Exception

                                End Try

                                If LateAll > 0 And LateAll >= SumerI And SumerI > 0 Then

                                    LateAll = LateAll - SumerI

                                Else
                                    If LateAll <= SumerI And LateAll <> 0 Then
                                        LateAll = LateAll - SumerI
                                    End If
                                    If LateAll = 0 Then
                                        LateAll = LateAll - SumerI
                                    End If
                                End If

                            Else
                                SumerI = Val(leavailentAll) - Val(SumerI)

                                If SumerI <= 0 Then
                                    Try
                                        sql = "Update  EVP_MainEvolution set summercount = " & SumerI & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                                        cExecute.sqlStr = sql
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

                ModulClass.sqlStr = "" & _
                    "select sum(C_DayAbs_D)as DayAbs,PNT_Person.TypeProcessSalary from TAM_TimeDay" & _
                    " Left Join PNT_Person ON TAM_TimeDay.PersonID=PNT_Person.PersonID " & _
                    " where TAM_TimeDay.WorkDay between '" & dtccb1value & "' and  '" & dtccb2value & "'    and TAM_TimeDay.PersonID=" & PID("Personid") & _
                    "   Group By PNT_Person.TypeProcessSalary "

                Try
                    dslate.Tables("tmpCal").Clear()
                Catch ex As Exception

                End Try

                Try
                    dalate.GetDataset(dslate, ModulClass.sqlStr, "tmpCal", False)

                    absen1 = dslate.Tables("tmpCal").Rows(0).Item("DayAbs")

                    absen1 = absen1 \ HP

                Catch ex As Exception

                End Try

                cut = ""
                If dslate.Tables("tmpCal").Rows.Count > 0 Then
                    cut = dslate.Tables("tmpCal").Rows(0).Item("DayAbs") \ HP & "-" & Format((dslate.Tables("tmpCal").Rows(0).Item("DayAbs") Mod HP) \ 60, "00") & ":" & Format((dslate.Tables("tmpCal").Rows(0).Item("DayAbs") Mod HP) Mod 60, "00")
                Else
                    cut = "0-00:00"
                End If

                strArrayHS = Split(cut, "-")
                SumerI = strArrayHS(0)

                cut = strArrayHS(1)
                cut = Replace(cut, ":", "")

                a1 = 0
                a2 = 0
                checksickp = ""

                checksickp = Microsoft.VisualBasic.Right(cut, 2)
                a2 = Val(checksickp) / 480

                cut = Microsoft.VisualBasic.Left(cut, 2)

                a1 = Val(cut) / 8

                cut = a1 + a2

                cut = absen1 + Val(cut)

                absen1 = Val(cut)

                Try

                    sql = "Update  EVP_MainEvolution set absenCount = " & absen1 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                    cExecute.sqlStr = sql
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception

                End Try

                DayAbs1 = absen1 * Val(absenD1)

                Try

                    sql = "Update  EVP_MainEvolution set absenCountover = " & DayAbs1 & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                    cExecute.sqlStr = sql
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception

                End Try

                LateAll = DayAbs1 + LateAll

            End If

            LateAll = LateAll * -1

            Try

                sql = "Update  EVP_MainEvolution set TimeDEINK = " & LateAll & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                cExecute.sqlStr = sql
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception

            End Try

            sql = String.Format("select * from EVP_MainEvolution where personid  =  " & PID("Personid") & " and   mev_evl = " & PID("mev_evl") & " and yea_id = " & cmbYear.Value & " and mev_no = " & mevNo & "  and mon_id <> " & ccmMonth.Value & "    and set_id =  " & PID("set_id") & " ")

            Try
                dslate.Tables("R1INK").Clear()
            Catch ex As Exception

            End Try

            dalate.GetDataset(dslate, sql, "R1INK", False)
            If dslate.Tables("R1INK").Rows.Count > 0 Then

                Try

                    sql = "Update  EVP_MainEvolution set Roundink1 = " & Val(dslate.Tables("R1INK").Rows(0).Item("Finalpoint")) & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & mevNo & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & PID("Personid") & "   and mev_evl = " & PID("mev_evl") & "  and Set_id = " & PID("Set_id") & " "
                    cExecute.sqlStr = sql
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception

                End Try

            End If

        Next
        MsgBox("คำนวนเรียบร้อย")
        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False
        Button11.Enabled = True

    End Sub

End Class
