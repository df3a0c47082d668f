' Computes a yearly bonus for each active person of the logged-in company and stores the results
' as one XML snapshot. The routine first loads the person list, an age-band rate table and ten
' deduction-band tables. For each person it then gathers attendance and leave counts into empP
' through the ck_ and Count_ helpers and turns them into a capped deduction percentage. It spreads
' the year-end salary across companies by share percentage and months paid, then adds a row to
' DsTmp's Data table. The form controls supply the date range (Ts, TE), the age reference date
' (ccb2) and the payroll year, month and period, and the finished table is serialized and passed
' to SaveData_inDataBase.
Imports Tiger.Report
Imports Tiger.Zone
Imports Tiger.Schedule
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports Tiger
Imports Tiger.TigerType
Imports System.Text
Partial Public Class frmBenefitBrilanix
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its result is DsTmp's Data table. That table's schema must already have, for each company
    ''' code, a column named after the code and one named code_M, because rows are filled by column
    ''' name and an unknown name throws.
    ''' </summary>
    Private Sub _Cal()
        ' Clear is wrapped because a table that has not been loaded yet is looked up as Nothing on
        ' the first run, and the empty Catch swallows that.
        Try
            DsTmp.Tables("Data").Clear()

        Catch ex As Exception
        End Try

        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' The inner join to TAM_ConfigPerCenBrilanix drops any company without a share row, so its
        ' staff get no bonus row at all.
        sqlStr = " SELECT  TAM_ConfigPerCenBrilanix.P_Cen ,COM_Company.Company_Code  " & _
                 ",PNT_Person.Companyid,PNT_Person.Salary,  PNT_Person.PersonID, PNT_Person.PersonCode,  " & _
                 " PNT_Person.FnameE + '   ' + PNT_Person.LnameE AS  Name , PNT_Person.StartDate , PNT_Person.ResignStatus " & _
                 "FROM    PNT_Person INNER JOIN    COM_Company ON  PNT_Person.CompanyID =  COM_Company.ID_Company  " & _
                 " INNER Join TAM_ConfigPerCenBrilanix ON  COM_Company.ID_Company =  TAM_ConfigPerCenBrilanix.ID_Company " & _
                 "Where   PNT_Person.ResignStatus=1    and   PNT_Person.ChkDeletePerson=1 and " & _
                   " PNT_Person.Companyid =" & LoginTime.ID_Company & "  Order by PNT_Person.PersonCode "
        ' Each returned row carries its company's P_Cen, which is later copied to Percen.
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        Try
            ds_Table.Tables("TAM_ConfigBonusBrilanix").Clear()


        Catch ex As Exception

        End Try
        ' LeaveType '00' rows are the service-age bands that give the bonus rate percent. Ord
        ' ascending matters, because a later matching band overwrites an earlier one.
        sqlStr = "select * from TAM_ConfigBonusBrilanix where  LeaveType  = '00' Order By Ord asc "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigBonusBrilanix", False)
        ' Deduction bands for LeaveType 11 to 20 are loaded into tables named "11" to "20" once
        ' and reused for every person below.
        For _i As Int32 = 11 To 20
            Try
                ds_Table.Tables(_i & "").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "select * from TAM_ConfigBonusBrilanix where  LeaveType  = '" & _i & "' Order By Ord asc "
            da_Table.GetDataset(ds_Table, sqlStr, _i & "", False)
        Next
        ' Num(0) is the person total and Num(1) the running index, and both are used only for the
        ' progress bar.
        Dim Num(2) As Int64
        Num(0) = 0
        Num(1) = 0
        Num(2) = 0
        XtraProgressBar1.BarValue = 0
        Num(0) = ds_Table.Tables("Person").Rows.Count

        Try
            DsTmp.Tables("Data").Clear()
        Catch ex As Exception
        End Try


        For Each DR_Person As DataRow In ds_Table.Tables("Person").Rows
            ' A fresh personData is created for each person, so counts from the ck_ and Count_
            ' calls never carry over between people.
            empP = New personData

            Dim sM12 As String = ""
            Num(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Example: the 37th of 150 persons gives Int(0.2466 * 100) = 24 percent. Updates
                ' stop once BarValue reaches BarMax, and with no persons the loop never runs, so
                ' Num(0) is never zero here.
                XtraProgressBar1.BarValue = Int((Num(1) / Num(0)) * 100)
                XtraProgressBar1.TextBegin = DR_Person("PersonCode") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            Dim PaymentMon As Integer() = New Integer(11) {}
            Dim MonDesc As String() = New String(11) {}
            Dim PaymentDay As Integer() = New Integer(5) {}
            Dim PaymentDayD As String() = New String(5) {}
            Dim TotalHrWork As Double = 0
            Dim CountDay As Int16 = 0
            Dim EndMon As Int16 = 0
            Dim sDayMon As String = ""

            Dim Sum_Behavor As String = ""
            Dim sM As String = ""

            Try
                ds_Table.Tables("CountPRT_Payment").Clear()
            Catch ex As Exception
            End Try
            ' Counts the person's A0 payment rows in period 01 of the chosen year, giving one row
            ' for each company the person code is found in. C then acts as the number of months
            ' paid in that company.
            sqlStr = " SELECT   Count(PNT_Person.PersonCode ) as C " & _
                  " , COM_Company.Company_Code,TAM_ConfigPerCenBrilanix.P_Cen ,PNT_Person.PersonID ,COM_Company.ID_Company " & _
                               " FROM   PNT_Person INNER JOIN " & _
                               "  PRT_Payment ON PNT_Person.PersonID = PRT_Payment.PersonID INNER JOIN " & _
                              "  COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company " & _
                               " INNER Join TAM_ConfigPerCenBrilanix ON COM_Company.ID_Company =  TAM_ConfigPerCenBrilanix.ID_Company " & _
                               " Where  PRT_Payment.PayYear =" & ccmYear.Value.Year & " and  PRT_Payment.PayPeriod ='01'  " & _
                               " and   PRT_Payment.IncomeAuto ='A0'   and  PNT_Person.PersonCode ='" & (DR_Person("PersonCode") & "").Replace("'", "''") & "'" & sM & _
                               " GROUP BY  COM_Company.Company_Code ,TAM_ConfigPerCenBrilanix.P_Cen ,PNT_Person.PersonID ,COM_Company.ID_Company  "

            da_Table.GetDataset(ds_Table, sqlStr, "CountPRT_Payment", False)

            Dim iComPany As Boolean = False
            For Each R_C As DataRow In ds_Table.Tables("CountPRT_Payment").Rows
                If R_C("ID_Company") = LoginTime.ID_Company Then
                    iComPany = True
                End If
            Next
            ' When the logged-in company has no such row, a C = 0 row for it is queried into the
            ' same table. That way its columns are still filled, with a zero amount.
            If iComPany = False Then
                sqlStr = " SELECT     0 AS C, COM_Company.Company_Code, TAM_ConfigPerCenBrilanix.P_Cen, PNT_Person.PersonID  " & _
                         ",COM_Company.ID_Company  FROM       PNT_Person INNER JOIN COM_Company ON PNT_Person.CompanyID = " & _
                         "COM_Company.ID_Company INNER JOIN TAM_ConfigPerCenBrilanix ON COM_Company.ID_Company = TAM_ConfigPerCenBrilanix.ID_Company  " & _
                         "Where   PNT_Person.PersonCode ='" & (DR_Person("PersonCode") & "").Replace("'", "''") & "' and COM_Company.ID_Company = " & LoginTime.ID_Company
                da_Table.GetDataset(ds_Table, sqlStr, "CountPRT_Payment", False)
            End If
            ' These calls fill empP with late, early, absence, leave and behaviour counts for the
            ' Ts to TE dates, so they must run before R2 reads empP.
            ck_Late(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"))
            ck_LateBreak(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"))
            ck_Early(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"))
            ck_EarlyBreak(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"))
            ck_ABS(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"))
            Count_Leave(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"), _LeaveID.LARBUANG)
            Count_Leave(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"), _LeaveID.LAKIT)
            Count_Leave(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"), _LeaveID.STOP)
            Count_Leave(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"), _LeaveID.lat)
            Count_Leave(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"), _LeaveID.LAKON)
            Count_Leave(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"), _LeaveID.LAWON)
            Count_Leave(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"), _LeaveID.LAWON2)
            Count_Leave(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"), _LeaveID.LAMAK)
            Count_Leave(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"), _LeaveID.CHIM)
            Count_Leave(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"), _LeaveID.CHIMH)
            Count_Leave(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"), _LeaveID.KAMNAN)
            Count_Leave(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"), _LeaveID.KAMNAN2)
            Count_Leave(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"), _LeaveID.LAESS)
            Count_Behanve(Ts.Value.Date, TE.Value.Date, DR_Person("PersonID"))
            Dim R2 As DataRow
            R2 = DsTmp.Tables("Data").NewRow
            R2("PersonID") = DR_Person("PersonID")
            R2("Company") = DR_Person("Company_Code")
            R2("Personcode") = DR_Person("PersonCode")
            R2("Name") = DR_Person("Name")
            R2("DateS") = DR_Person("StartDate")
            R2("Date_1") = Ts.Value.Date
            R2("Date_2") = TE.Value.Date
            Try
                R2("Age") = CalAge_(DR_Person("StartDate"), ccb2.Value.Date)
            Catch ex As Exception
                R2("Age") = 0
            End Try
            For Each Dr_Row As DataRow In ds_Table.Tables("TAM_ConfigBonusBrilanix").Rows
                ' The age band is half-open, with BFrom inclusive and Bto exclusive. If no band
                ' matches, %Age is not assigned here; an unset value reads as 0 through Val, which
                ' zeroes every company amount.
                If R2("Age") >= Dr_Row("BFrom") And R2("Age") < Dr_Row("Bto") Then
                    R2("%Age") = Dr_Row("BRate")
                End If
            Next
            R2("Reduce") = 0
            ' Late and early counts are pooled into one figure. Deduction bands are closed on both
            ' ends, and every matching band adds its BRate, so overlapping bands stack. Example:
            ' Late 3 against a band 1–5 at rate 5 adds 5 to Reduce.
            R2("Late") = empP.Late + empP.Early
            If R2("Late") > 0 Then
                For Each Dr_Row As DataRow In ds_Table.Tables("11").Rows
                    If R2("Late") >= Dr_Row("BFrom") And R2("Late") <= Dr_Row("Bto") Then
                        R2("Reduce") += Val(Dr_Row("BRate") & "")
                    End If
                Next
            End If
            ' Absence pools ABS with the LARBUANG and LAKIT leave counts. This is the one block
            ' compared through Val, so empty band values count as 0.
            R2("ABS") = empP.ABS + empP.Leave(_LeaveID.LARBUANG) + empP.Leave(_LeaveID.LAKIT)
            If R2("ABS") > 0 Then
                For Each Dr_Row As DataRow In ds_Table.Tables("12").Rows
                    If Val(R2("ABS") & "") >= Val(Dr_Row("BFrom") & "") And Val(R2("ABS") & "") <= Val(Dr_Row("Bto") & "") Then
                        R2("Reduce") += Val(Dr_Row("BRate") & "")
                    End If
                Next
            End If
            R2("Stop") = empP.Leave(_LeaveID.STOP)
            If R2("Stop") > 0 Then
                For Each Dr_Row As DataRow In ds_Table.Tables("13").Rows
                    If R2("Stop") >= Dr_Row("BFrom") And R2("Stop") <= Dr_Row("Bto") Then
                        R2("Reduce") += Val(Dr_Row("BRate") & "")
                    End If
                Next
            End If
            R2("W/O") = empP.Leave(_LeaveID.lat)
            If R2("W/O") > 0 Then
                For Each Dr_Row As DataRow In ds_Table.Tables("14").Rows
                    If R2("W/O") >= Dr_Row("BFrom") And R2("W/O") <= Dr_Row("Bto") Then
                        R2("Reduce") += Val(Dr_Row("BRate") & "")
                    End If
                Next
            End If
            R2("Mill") = empP.Leave(_LeaveID.LAKON)
            If R2("Mill") > 0 Then
                For Each Dr_Row As DataRow In ds_Table.Tables("15").Rows
                    If R2("Mill") >= Dr_Row("BFrom") And R2("Mill") <= Dr_Row("Bto") Then
                        R2("Reduce") += Val(Dr_Row("BRate") & "")
                    End If
                Next
            End If
            ' OFF is recorded for the report only. No band table is consulted for it, so it never
            ' adds to Reduce.
            R2("OFF") = empP.Leave(_LeaveID.LAWON) + empP.Leave(_LeaveID.LAWON2)
            R2("Forg") = empP.Leave(_LeaveID.LAMAK)
            If R2("Forg") > 0 Then
                For Each Dr_Row As DataRow In ds_Table.Tables("16").Rows
                    If R2("Forg") >= Dr_Row("BFrom") And R2("Forg") <= Dr_Row("Bto") Then
                        R2("Reduce") += Val(Dr_Row("BRate") & "")
                    End If
                Next
            End If
            R2("Vac") = empP.Leave(_LeaveID.CHIM)
            If R2("Vac") > 0 Then
                For Each Dr_Row As DataRow In ds_Table.Tables("17").Rows
                    If R2("Vac") >= Dr_Row("BFrom") And R2("Vac") <= Dr_Row("Bto") Then
                        R2("Reduce") += Val(Dr_Row("BRate") & "")
                    End If
                Next
            End If
            R2("Sick") = empP.Leave(_LeaveID.CHIMH) + empP.Leave(_LeaveID.KAMNAN)
            If R2("Sick") > 0 Then
                For Each Dr_Row As DataRow In ds_Table.Tables("18").Rows
                    If R2("Sick") >= Dr_Row("BFrom") And R2("Sick") <= Dr_Row("Bto") Then
                        R2("Reduce") += Val(Dr_Row("BRate") & "")
                    End If
                Next
            End If
            R2("Extra") = empP.Leave(_LeaveID.KAMNAN2) + empP.Leave(_LeaveID.LAESS)
            If R2("Extra") > 0 Then
                For Each Dr_Row As DataRow In ds_Table.Tables("19").Rows
                    If R2("Extra") >= Dr_Row("BFrom") And R2("Extra") <= Dr_Row("Bto") Then
                        R2("Reduce") += Val(Dr_Row("BRate") & "")
                    End If
                Next
            End If
            R2("Behave") = empP.Behave
            ' Unlike the other blocks, a failure here, for example when table "20" is not loaded,
            ' is swallowed and leaves Reduce as it was.
            Try
                If R2("Behave") > 0 Then
                    For Each Dr_Row As DataRow In ds_Table.Tables("20").Rows
                        If R2("Behave") >= Dr_Row("BFrom") And R2("Behave") <= Dr_Row("Bto") Then
                            R2("Reduce") += Val(Dr_Row("BRate") & "")
                        End If
                    Next
                End If
            Catch ex As Exception
            End Try

            ' The total deduction is capped at 30 percent, however much the stacked bands add up
            ' to.
            If R2("Reduce") > 30 Then
                R2("Reduce") = 30
            End If
            Try
                ds_Table.Tables("PRT_Payment").Clear()
            Catch ex As Exception
            End Try
            ' Year-end salary comes from the December A1 payment of the chosen year. The first row
            ' is taken, and the master salary from PNT_Person is the fallback when there is none.
            sqlStr = " SELECT  PRT_Payment.Salary " & _
                                " FROM   PNT_Person INNER JOIN " & _
                                "  PRT_Payment ON PNT_Person.PersonID = PRT_Payment.PersonID INNER JOIN " & _
                                "  COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company  " & _
                                " Where   PRT_Payment.PayMonth =12 and  PRT_Payment.PayYear =" & ccmYear.Value.Year & _
                                " and   PRT_Payment.IncomeAuto ='A1' and  PNT_Person.PersonCode ='" & (DR_Person("PersonCode") & "").Replace("'", "''") & "'" & sM

            da_Table.GetDataset(ds_Table, sqlStr, "PRT_Payment", False)
            If ds_Table.Tables("PRT_Payment").Rows.Count > 0 Then
                R2("Salary") = Val(ds_Table.Tables("PRT_Payment").Rows(0)("Salary") & "")
            Else
                R2("Salary") = DR_Person("Salary")
            End If
            R2("Total2") = 0

            Dim Max_Comany As Double = 0
            maxP = 0
            ' This sets the divisor for spreading the share. People with under one year of service
            ' are divided by the months actually counted (capped at 12), so their counted months
            ' yield the full share; everyone else is divided by 12. Zero counted months falls back
            ' to 12, which keeps the division away from zero.
            If Val(R2("Age") & "") < 1 Then
                For Each R_C As DataRow In ds_Table.Tables("CountPRT_Payment").Rows
                    maxP += Val(R_C("C") & "")
                Next
                If maxP > 12 Then
                    maxP = 12
                End If
            Else
                maxP = 12
            End If
            If maxP = 0 Then
                maxP = 12
            End If
            Dim iSalary As Double
            For Each R_C As DataRow In ds_Table.Tables("CountPRT_Payment").Rows
                R2(R_C("Company_Code") & "_M") = R_C("C")
                ' Worked example: Salary 30000, P_Cen 50, maxP 12 and C 6 give 15000 / 12 * 6 =
                ' 7500, and %Age 80 then makes it 6000. Negative results are cut to 0 below.
                iSalary = Val(R2("Salary") & "") * (Val(R_C("P_Cen") & "") / 100)
                Dim iSalary1 As Double = iSalary / maxP
                iSalary = iSalary1 * Val(R2(R_C("Company_Code") & "_M") & "")

                If Val(R2("%Age") & "") >= 0 Then
                    iSalary *= Val(R2("%Age") & "") / 100
                End If
                If iSalary > 0 Then
                Else
                    iSalary = 0
                End If
                ' The amount goes through Format with CkDigi, so it is rounded to that format
                ' before being summed into Total2.
                R2(R_C("Company_Code")) = Format(iSalary, CkDigi)
                R2("Total2") += R2(R_C("Company_Code"))

                ' MAXCompany gets the company with the largest amount. The strict comparison keeps
                ' the first of equal amounts and leaves MAXCompany unset when all amounts are
                ' zero.
                If R2(R_C("Company_Code")) > Max_Comany Then
                    Max_Comany = R2(R_C("Company_Code"))
                    R2("MAXCompany") = R_C("Company_Code")
                End If
            Next
            If R2("Total2") > 0 Then
            Else
                R2("Total2") = 0
            End If
            ' Bonus is Total2 less Reduce percent of it; for example, 6000 with Reduce 10 gives
            ' 5400.
            iSalary = R2("Total2") - (R2("Total2") * (R2("Reduce") / 100))
            R2("Bonus") = Format(iSalary, CkDigi)
            ' Rounds to a whole unit, half up. For 1234.56 the fraction is 56, so it becomes
            ' 1235.56 and Fix(123556) \ 100 gives 1235, while 1234.49 is just truncated to 1234.
            ' Results that are not positive end as 0.
            If ((R2("Bonus") * 100) Mod 100) >= 50 Then
                R2("Bonus") += 1
            End If
            If R2("Bonus") > 0 Then
                R2("Bonus") = Fix(R2("Bonus") * 100) \ 100
            Else
                R2("Bonus") = 0
            End If
            ' Percen is the logged-in company's P_Cen taken from the person query.
            R2("Percen") = Val(DR_Person("P_Cen") & "")
            DsTmp.Tables("Data").Rows.Add(R2)
            ' DoEvents lets the form repaint the progress bar between people.
            System.Windows.Forms.Application.DoEvents()
        Next

        Dim mMemory As New IO.MemoryStream
        ' The table is written with its schema, so the saved text keeps the column types when read
        ' back. It is saved under the selected year, month, period and company.
        DsTmp.Tables("Data").WriteXml(mMemory, XmlWriteMode.WriteSchema)
        SaveData_inDataBase(System.Text.Encoding.UTF8.GetString(mMemory.ToArray), ccmYear.Value.Year, mccMonth.Value, Val(ccmPeriod.Text.Trim), LoginTime.ID_Company)

        ' The completion message appears only after the save call has returned.
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
