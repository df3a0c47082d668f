' Loads per-company time-attendance settings and one employee's time record, then rebuilds that
' employee's timesheet for a period and can add holiday notes to it. TAM_SETUPCompany must run
' first, because it fills Companysetup, the shared ds_Table tables and the process-type extras
' that later steps read. ProcessMonth starts by calling LoadDataTime, which fetches the row for
' TmpPersonID into drEmp, and the rest of ProcessMonth reads that row. ProcessMonth exits early
' unless the DateM or DateD range it uses is set, and VelvatraHoliday relies on the _PeriodID that
' ProcessMonth leaves behind. With Option Compare Text, string tests such as TypeProcessSalary =
' "M" ignore case.
Option Compare Text

Partial Public Class C_Process_Month
    ''' <summary>
    ''' Reads the company settings into a new Companysetup, then loads extra tables depending on
    ''' LoginTime.TypeProcess. It throws when the company has no setup row, so none of the
    ''' process-type loads run in that case.
    ''' </summary>
    Public Sub TAM_SETUPCompany()
        Try
            ' Clear throws when the table has never been loaded, as on the first call, and the
            ' empty Catch ignores that so the fill below can create it.
            ds_Table.Tables("TAM_SETUPCompany").Clear()
            Reset()
        Catch ex As Exception
        End Try

        Dim str(), strtmp As String
        Companysetup = New Company_setup
        sqlStr = "SELECT  TAM_SETUPCompany.*  FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)

        If ds_Table.Tables("TAM_SETUPCompany").Rows.Count > 0 Then
            ' Only the first row returned for LoginTime.ID_Company is used.
            drCompanySetup = ds_Table.Tables("TAM_SETUPCompany").Rows(0)
            ' HP_D and HP_M are "hh:mm" texts turned into minutes: "08:00" gives 480 and "7:30"
            ' gives 450. A value without a colon makes str(1) throw, and nothing in this method
            ' catches it.
            str = Split(drCompanySetup.Item("HP_D"), ":")
            Companysetup.HP_D = (Val(str(0)) * 60) + Val(str(1))
            str = Split(drCompanySetup.Item("HP_M"), ":")
            Companysetup.HP_M = (Val(str(0)) * 60) + Val(str(1))
            Companysetup.Dayper_Month = Val(drCompanySetup.Item("DperMonth") & "")
            ' The per-person hours start at the daily figure.
            Companysetup.HP_PersonID = Companysetup.HP_D

            Dim ds As New DataSet
            Dim da As New Mydata(adoConn, "", "")
            ds.Clear()
            Reset()
            ' The OT1 to OT5 values come from the payroll company config through a separate
            ' dataset. With no row, OT(1) to OT(5) keep whatever the new Company_setup holds.
            sqlStr = " SELECT OT1,OT2,OT3,OT4,OT5 FROM   PR_Configcompany  Where ID_Company=" & LoginTime.ID_Company
            da.GetDataset(ds, sqlStr, "Company", False)
            If ds.Tables("Company").Rows.Count > 0 Then
                Companysetup.OT(1) = ds.Tables("Company").Rows(0).Item("OT1")
                Companysetup.OT(2) = ds.Tables("Company").Rows(0).Item("OT2")
                Companysetup.OT(3) = ds.Tables("Company").Rows(0).Item("OT3")
                Companysetup.OT(4) = ds.Tables("Company").Rows(0).Item("OT4")
                Companysetup.OT(5) = ds.Tables("Company").Rows(0).Item("OT5")
            End If
        Else
            Throw New Exception(TMsg.ไม่มีการตั้งค่าบริษัท)
        End If
        ' Each process-type branch below loads its own named table or settings for later steps.
        ' Elsavex and EWH are tested independently, so more than one branch can run.
        If LoginTime.TypeProcess = TypeProcess.Prineno Then
            LoadTAM_PrinenoSP2()
        End If

        If LoginTime.TypeProcess = TypeProcess.Talmevio Then
            configTalmevio()
        End If

        ' Runs for Elsavex or whenever EWH is set, whatever the process type.
        If LoginTime.TypeProcess = TypeProcess.Elsavex Or LoginTime.EWH Then
            ' SF_travel is a comma list. Element 4 is the OT value and element 0 is hours, turned
            ' into minutes. For "8,,,,2" this gives Elsavex_Work = 480 and Elsavex_OT = 2. A
            ' missing element falls to 0 through the Catch.
            Dim strSF_travel() As String = Split(drCompanySetup.Item("SF_travel") & "", ",")
            Try
                Elsavex_OT = Val(strSF_travel(4) & "")
            Catch ex As Exception
                Elsavex_OT = 0
            End Try
            Try
                Elsavex_Work = Val(strSF_travel(0) & "") * 60
            Catch ex As Exception
                Elsavex_Work = 0
            End Try
        End If

        If LoginTime.TypeProcess = TypeProcess.Dalbeza Then
            tmpcigma.LoadTAP_Position_Dalbeza()
        End If
        If LoginTime.TypeProcess = TypeProcess.Melrorel Then
            LoadTAM_Melrorel_SETOT()
        End If

        If LoginTime.TypeProcess = TypeProcess.SPT Then
            Try
                ' Clear throws if the table was never loaded, and the empty Catch ignores that.
                ds_Table.Tables("TAM_ConfigLeave").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT * FROM TAM_ConfigLeave Where ID_Company= " & LoginTime.ID_Company & " order by ID_Leave "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigLeave", False)
        End If

        If LoginTime.TypeProcess = TypeProcess.MTS_DDS_NorteNia Then
            Try
                ds_Table.Tables("PNM_Position").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT  *   FROM    PNM_Position "
            da_Table.GetDataset(ds_Table, sqlStr, "PNM_Position", False)

        End If

    End Sub
    ''' <summary>
    ''' Reloads the whole TAM_Melrorel_SETOT table into ds_Table, with no company filter.
    ''' </summary>
    Public Sub LoadTAM_Melrorel_SETOT()
        Try
            ds_Table.Tables("TAM_Melrorel_SETOT").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT  * From TAM_Melrorel_SETOT "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Melrorel_SETOT", False)
    End Sub
    ''' <summary>
    ''' Loads the Talmevio late-position rows and the company's Talmevio config. From the first
    ''' config row, LateM goes to ConfigTalmevioLate and columns S1 to S5 each fill one slot of the
    ''' late ranges.
    ''' </summary>
    Public Sub configTalmevio()
        Try
            ds_Table.Tables("Tmp_TalmevioLatePosition").Clear()
        Catch ex As Exception
        End Try

        sqlStr = " SELECT  * FROM    Tmp_TalmevioLatePosition  Where CompanyID=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_TalmevioLatePosition", False)

        sqlStr = " SELECT  * FROM    tmp_CongfigTalmevio  Where ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "tmp_CongfigTalmevio", False)
        If ds_Table.Tables("tmp_CongfigTalmevio").Rows.Count > 0 Then
            ConfigTalmevioLate = ds_Table.Tables("tmp_CongfigTalmevio").Rows(0).Item("LateM") & ""
            Dim tmpS() As String
            Try
                ' Each Sn is "start,end,B" split on commas, so "10,20,5" sets rangLateS(n)=10,
                ' rangLateE(n)=20 and rangLateB(n)=5. With fewer than three elements an index
                ' throws, and the Catch zeroes all three values for that slot, even those already
                ' assigned. Val reads only leading digits, so "abc" gives 0.
                tmpS = Split(ds_Table.Tables("tmp_CongfigTalmevio").Rows(0).Item("S1") & "", ",")
                rangLateS(1) = Val(tmpS(0) & "")
                rangLateE(1) = Val(tmpS(1) & "")
                rangLateB(1) = Val(tmpS(2) & "")
            Catch ex As Exception
                rangLateS(1) = 0
                rangLateE(1) = 0
                rangLateB(1) = 0
            End Try
            Try
                tmpS = Split(ds_Table.Tables("tmp_CongfigTalmevio").Rows(0).Item("S2") & "", ",")
                rangLateS(2) = Val(tmpS(0) & "")
                rangLateE(2) = Val(tmpS(1) & "")
                rangLateB(2) = Val(tmpS(2) & "")
            Catch ex As Exception
                rangLateS(2) = 0
                rangLateE(2) = 0
                rangLateB(2) = 0
            End Try
            Try
                tmpS = Split(ds_Table.Tables("tmp_CongfigTalmevio").Rows(0).Item("S3") & "", ",")
                rangLateS(3) = Val(tmpS(0) & "")
                rangLateE(3) = Val(tmpS(1) & "")
                rangLateB(3) = Val(tmpS(2) & "")
            Catch ex As Exception
                rangLateS(3) = 0
                rangLateE(3) = 0
                rangLateB(3) = 0
            End Try
            Try
                tmpS = Split(ds_Table.Tables("tmp_CongfigTalmevio").Rows(0).Item("S4") & "", ",")
                rangLateS(4) = Val(tmpS(0) & "")
                rangLateE(4) = Val(tmpS(1) & "")
                rangLateB(4) = Val(tmpS(2) & "")
            Catch ex As Exception
                rangLateS(4) = 0
                rangLateE(4) = 0
                rangLateB(4) = 0
            End Try
            Try
                tmpS = Split(ds_Table.Tables("tmp_CongfigTalmevio").Rows(0).Item("S5") & "", ",")
                rangLateS(5) = Val(tmpS(0) & "")
                rangLateE(5) = Val(tmpS(1) & "")
                rangLateB(5) = Val(tmpS(2) & "")
            Catch ex As Exception
                rangLateS(5) = 0
                rangLateE(5) = 0
                rangLateB(5) = 0
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Loads the employee for TmpPersonID, joined to time, employee-type and pay data, and keeps
    ''' the first row in drEmp. It throws when nothing matches.
    ''' </summary>
    Public Sub LoadDataTime()
        Try
            ds_Table.Tables("DataTime").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' The Melrorel query adds the Cmb1-4 and position code joins. Every join is INNER, so a
        ' person lacking any joined row returns nothing and the method throws.
        If LoginTime.TypeProcess = TypeProcess.Melrorel Then
            sqlStr = "SELECT  PNM_Cmb1.Cmb1Code, PNM_Cmb2.Cmb2Code, PNM_Cmb3.Cmb3Code, PNM_Cmb4.Cmb4Code, PNM_Position.PositionCode, PRT_DataPay.HourMProcessOT ,PRT_DataPay.MonthProcessOT, PNT_Person.Cmb1ID  ,PNT_Person.Cmb2ID  ,PNT_Person.Cmb3ID  ,PNT_Person.Cmb4ID ,PNT_Person.PositionID    ,  PRT_DataPay.HourMProcess  ,  PNT_Person.PersonID, PNT_Person.StartDate, PNT_Person.PassDate,PNT_Person.PersonCardID" & _
                     " ,PNT_Person.numProof,PNT_Person.TypeProcessSalary,PNT_Person.Salary,PNT_Person.PositionID,PNM_EmpType.EmpTypeCode" & _
                     " ,  TAP_DataTime.* FROM   PNT_Person INNER JOIN  TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID INNER JOIN PNM_EmpType ON PNT_Person.EmpTypeID = PNM_EmpType.EmpTypeID INNER JOIN" & _
                     " PRT_DataPay ON PNT_Person.PersonID = PRT_DataPay.PersonID INNER JOIN PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID INNER JOIN PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID INNER JOIN" & _
                     "  PNM_Cmb3 ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID INNER JOIN  PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN   PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID" & _
                     "  Where  PNT_Person.PersonID = " & Me.TmpPersonID
        Else
            ' The default query keeps only the time, employee-type and pay joins, but it still
            ' needs a row in each of them.
            sqlStr = "SELECT  PRT_DataPay.HourMProcessOT ,PRT_DataPay.MonthProcessOT, PNT_Person.Cmb1ID  ,PNT_Person.Cmb2ID  ,PNT_Person.Cmb3ID  ,PNT_Person.Cmb4ID ,PNT_Person.PositionID    ,  PRT_DataPay.HourMProcess  ,  PNT_Person.PersonID, PNT_Person.StartDate, PNT_Person.PassDate,PNT_Person.PersonCardID ,PNT_Person.numProof,PNT_Person.TypeProcessSalary,PNT_Person.Salary,PNT_Person.PositionID,PNM_EmpType.EmpTypeCode" & _
                     " ,  TAP_DataTime.* FROM PNT_Person INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID" & _
                     "   INNER Join PNM_EmpType ON  PNT_Person.EmpTypeID = PNM_EmpType.EmpTypeID INNER Join PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID " & _
                     " Where  PNT_Person.PersonID = " & Me.TmpPersonID
        End If


        da_Table.GetDataset(ds_Table, sqlStr, "DataTime", False)
        If ds_Table.Tables("DataTime").Rows.Count > 0 Then
            drEmp = ds_Table.Tables("DataTime").Rows(0)
            Try
                ' The comparison only probes the value. A null makes it throw, and the Catch
                ' stores False so later tests of ck_PerHour see a Boolean.
                If drEmp("ck_PerHour") = True Then
                End If
            Catch ex As Exception
                drEmp("ck_PerHour") = False
            End Try

        Else
            Throw New Exception(TMsg.ไม่มีการตั้งค่าใน_DataTime)
        End If
        Try
            ' Same probe for ck3G2S. It is reached only when a row was found, because the Else
            ' above throws.
            If drEmp("ck3G2S") = True Then
            End If
        Catch ex As Exception
            drEmp("ck3G2S") = False
        End Try
    End Sub

    Public Sub ProcessMonth()
        ' LoadDataTime must run first, since every drEmp read below depends on the row it sets.
        LoadDataTime()
        _PeriodID = New _Period
        _PeriodID.TSYear = Me.tmpYear
        _PeriodID.TSPeriod = Me.tmpPeriod
        _PeriodID.TSMonth = Me.tmpMoth
        ' The OT totals and history are zeroed so amounts from the previous employee do not carry
        ' into this one.
        Tmp_OT1 = 0
        Tmp_OT2 = 0
        Tmp_OT3 = 0
        Tmp_OT4 = 0
        Tmp_OT5 = 0
        _OTHistory = 0


        ckObmevikSalalyPeiod = False
        If LoginTime.TypeProcess = TypeProcess.ElraRia Then
            Try
                ' Employees flagged as security under ElraRia are skipped entirely. Their
                ' existing timesheet is left untouched.
                If drEmp("ck_Security") = True Then
                    Exit Sub
                End If
            Catch ex As Exception

            End Try
        End If
        Try
            ' Employees excluded from payroll get an "N" period with zero work days over the
            ' monthly or daily range, replacing any stored rows, and nothing else is computed. An
            ' exception anywhere in this block, such as a null flag, is swallowed and normal
            ' processing continues.
            If drEmp("CkNoProcessDayToPayroll") = True Then
                Me.ClrNEW()
                _PeriodID.StatusType = "N"
                ' A TypeProcessSalary of "M" picks the monthly DateM range, and any other value
                ' uses DateD.
                If drEmp("TypeProcessSalary") = "M" Then
                    _PeriodID.SDate = DateM(1)
                    _PeriodID.TDate = DateM(2)
                    _PeriodID.WorkDec = 0

                Else
                    _PeriodID.SDate = DateD(1)
                    _PeriodID.TDate = DateD(2)
                    _PeriodID.WorkDec = 0
                End If
                DeleteData_inDataBase()
                SaveData_inDataBase(Nothing, Nothing, Nothing)
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        If drEmp("TypeProcessSalary") & "" = "M" Then
            ' Monthly staff start from the company monthly hours, and a non-empty HperUser "hh:mm"
            ' overrides them: "7:30" gives 450. If HperUser has no colon, the index throws after
            ' H_PD was already set, so the company value stays.
            _PeriodID.H_PD = Companysetup.HP_M
            Try
                If drEmp("HperUser") & "" <> "" Then
                    Dim strHperUser As String() = Split(drEmp("HperUser"), ":")
                    _PeriodID.H_PD = (Val(strHperUser(0)) * 60) + Val(strHperUser(1))
                End If
            Catch ex As Exception
            End Try
            ' If either range date is unset, the method leaves before deleting anything, so the
            ' stored rows survive.
            If DateM(1) = Nothing Then Exit Sub
            If DateM(2) = Nothing Then Exit Sub
            ' The old rows are deleted before CkObmevikMoney recalculates, so the period is rebuilt
            ' rather than added to.
            DeleteData_inDataBase()
            CkObmevikMoney()
        Else
            ' Daily staff follow the same steps, using HP_D and the DateD range.
            _PeriodID.H_PD = Companysetup.HP_D

            Try
                If drEmp("HperUser") & "" <> "" Then
                    Dim strHperUser As String() = Split(drEmp("HperUser"), ":")
                    _PeriodID.H_PD = (Val(strHperUser(0)) * 60) + Val(strHperUser(1))
                End If
            Catch ex As Exception
            End Try
            If DateD(1) = Nothing Then Exit Sub
            If DateD(2) = Nothing Then Exit Sub
            DeleteData_inDataBase()
            CkObmevikMoney()
        End If

        ' Cost saving runs only after the timesheet has been rebuilt.
        If LoginTime.TypeProcess = TypeProcess.PCC Or LoginTime.TypeProcess = TypeProcess.PCC2 Then
            Save_cost()
        End If
        If LoginTime.TypeProcess = TypeProcess.Pelvitia Then
            If drEmp("TypeProcessSalary") = "M" Then
                ' Pelvitia uses the third and fourth monthly dates, and only for monthly-paid
                ' employees.
                pelvitiaten(DateM(3), DateM(4))
            End If

        End If
    End Sub

    ''' <summary>
    ''' Gathers holiday notes for the employee's holiday-OT days, meaning TypeOT 'HD' with OTH1
    ''' above 0, between Tdate1 and Tdate2. It matches them against the person's holiday plate and
    ''' company, then writes them into SummerLeave of the "N" timesheet row for the current
    ''' _PeriodID. It needs _PeriodID, so it belongs after ProcessMonth, and with no matching days
    ''' nothing is updated.
    ''' </summary>
    Public Sub VelvatraHoliday(ByVal Tdate1 As Date, ByVal Tdate2 As Date)
        Dim tmpNV As String = ""
        If Tdate1 = Nothing Or Tdate2 = Nothing Then Exit Sub
        Try
            ds_Table.Tables("L").Clear()
        Catch ex As Exception
        End Try

        sqlStr = " SELECT    TAM_Holiday.Holiday_Note   FROM    TAM_TimeDay INNER JOIN " & _
               " TAP_DataTime ON TAM_TimeDay.PersonID = TAP_DataTime.PersonID INNER JOIN " & _
               " TAM_Holiday ON TAP_DataTime.ID_PlateHoliday = TAM_Holiday.ID_PlateHoliday" & _
               " AND TAM_TimeDay.WorkDay = TAM_Holiday.Holiday_Date " & _
               " Where TAM_TimeDay.PersonID=" & Me.TmpPersonID & " and TAM_TimeDay.TypeOT='HD' " & _
               " and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "' and TAM_TimeDay.OTH1 > 0 " & _
               " and TAM_Holiday.ID_Company =" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "L", False)
        If ds_Table.Tables("L").Rows.Count > 0 Then
            For Each row As DataRow In ds_Table.Tables("L").Rows
                ' Notes are joined with "/", so "A" followed by "B" gives "A/B".
                If tmpNV = "" Then
                    tmpNV = row("Holiday_Note") & ""
                Else
                    tmpNV = tmpNV & "/" & row("Holiday_Note")
                End If
            Next
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The "?" placeholder is bound below to the note text, so the note goes in as a
            ' parameter rather than as part of the SQL text.
            cmdsqlStr = " Update TAP_TimeSheet set SummerLeave=?   Where  PersonID =" & Me.TmpPersonID & " and  TSYear ='" & _PeriodID.TSYear & "'" & _
                   " and TSMonth ='" & _PeriodID.TSMonth & "' and  TSPeriod ='" & _PeriodID.TSPeriod & "' and StatusType='N' "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            Try
                ' Substring(0, 99) throws for text shorter than 99 characters, and the Catch
                ' leaves that text whole. Longer text is cut to its first 99 characters.
                tmpNV = tmpNV.Substring(0, 99)
            Catch ex As Exception
            End Try
            cExecute.sqlParameter_Value("@p1", "NV", tmpNV)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        End If
    End Sub


End Class
