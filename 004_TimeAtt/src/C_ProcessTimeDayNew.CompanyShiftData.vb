' Loads, for the date range TS..TE, the shift definitions, per-person time and OT-auto data, and a
' set of optional lookup tables into the shared DataSet ds_Table, plus one table into ds_ck.
' Load_Company_Shift first stores the range in LoadTS/LoadTE, then refills TAM_Shift and aborts
' with an exception when the company has no shifts. It may then append an all-zero shift row, and
' reloads DataTime and TAP_OTAUTO either for the whole company or for the single person in
' tmp_PersonOnly. After that comes a chain of independent branches keyed on LoginTime.TypeProcess
' and other LoginTime flags; each clears a named table and refills it. Several branches target the
' same table name (ManchineNoforWorkCenter, PNM_EmpType), so a later branch clears and replaces
' what an earlier one loaded. Option Compare Text makes the file's string comparisons, such as
' tmp_PersonOnly = "", case-insensitive.
Option Compare Text
Imports System.Windows.Forms

Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' TE is used both with its time part (the TS/TE ConvertDate calls) and as TE.Date, so callers
    ''' passing a time-of-day in TE get slightly different bounds per query. Needs ds_Table,
    ''' da_Table and LoginTime set up before the call; the only deliberate failure is the exception
    ''' raised when no shift rows are found.
    ''' </summary>
    Sub Load_Company_Shift(ByVal TS As DateTime, ByVal TE As Date)
        ' LoadDataTime loads each person's data for this same range.
        LoadTS = TS : LoadTE = TE
        ' The Try exists because DataTableCollection returns Nothing for a table name not yet
        ' loaded, so Clear throws on the first call and the error is swallowed. When that happens
        ' FileSystem.Reset is skipped as well, since it sits after Clear in the same block.
        Try
            ds_Table.Tables("TAM_Shift").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        'ไม่ Load  กะ CK_ViCountShift
        sqlStr = "SELECT  TAM_Shift.* FROM TAM_Shift Where ID_Company=" & LoginTime.ID_Company & " Order by ID_Shift"
        ' For TypeProcess 240 the main shift table excludes shifts flagged CK_ViCountShift = 1 (a
        ' NULL flag counts as unflagged) and the listed leave-type codes; the flagged shifts are
        ' loaded into their own table further down.
        If LoginTime.TypeProcess = 240 Then
            sqlStr = "SELECT  TAM_Shift.* FROM TAM_Shift Where  ( CK_ViCountShift is null  or CK_ViCountShift=0)   and  Shift_Code not in ('VL','SL','PL','S','T','ML','MLWP','LWP' ) and  ID_Company=" & LoginTime.ID_Company & " Order by ID_Shift"
        End If
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Shift", False) 'shift
        ' The count is checked before the synthetic row below is added, so that row can never
        ' satisfy this check. When it throws, none of the later tables, including DataTime, are
        ' refreshed.
        If ds_Table.Tables("TAM_Shift").Rows.Count = 0 Then Throw New Exception(TMsg.ไม่มีการตั้งค่าบริษัท_เรื่องกะงาน)
        'Load Shift CK_ViCountShift
        If LoginTime.TypeProcess = 240 Then
            Try
                ds_Table.Tables("TAM_Shift_CK_ViCountShift").Clear()
            Catch ex As Exception
            End Try
            ' Uses the same code exclusion as the 240 query above but selects only CK_ViCountShift
            ' = 1, so together the two tables split the non-leave shifts without overlap.
            sqlStr = "SELECT  TAM_Shift.* FROM TAM_Shift Where   CK_ViCountShift=1  and  Shift_Code not in ('VL','SL','PL','S','T','ML','MLWP','LWP' ) and  ID_Company=" & LoginTime.ID_Company & " Order by ID_Shift"
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_Shift_CK_ViCountShift", False) 'shift
        End If
        ' Adds an in-memory shift with code "!!" whose times are all "00:00" and whose flags and
        ' counters are 0. It is added when TypeProcess is one of three listed cases, CK_Count_Hour
        ' = 1, or EWH is set.
        If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Or LoginTime.TypeProcess = EmName_VB.P204_Soltazo Or LoginTime.TypeProcess = EmName_VB.P209_FenviVik Or LoginTime.CK_Count_Hour = 1 Or LoginTime.EWH Then
            dr = ds_Table.Tables("TAM_Shift").NewRow
            dr("Shift_Code") = "!!"
            dr("Shift_Name") = "00"
            dr("Shift_Type") = 1
            dr("SinceIn") = "00:00"
            dr("TimeIn") = "00:00"
            dr("SinceLate") = "00:00"
            dr("TimeBreak_S") = "00:00"
            dr("Ck_BeforceTimebreak") = 0
            dr("TimeBreak_E") = "00:00"
            dr("Ck_LateTimeBreak") = 0
            dr("Total_break") = "00:00"
            dr("TimeOut") = "00:00"
            dr("Time_to_Shift") = 0
            ' Each OT_n value keeps the same comma-separated shape as real shift rows: two times
            ' followed by six numbers. The food, shift and special allowance fields below use
            ' three numbers.
            dr("OT_1") = "00:00,00:00,0,0,0,0,0,0"
            dr("OT_2") = "00:00,00:00,0,0,0,0,0,0"
            dr("OT_3") = "00:00,00:00,0,0,0,0,0,0"
            dr("OT_4") = "00:00,00:00,0,0,0,0,0,0"
            dr("OT_5") = "00:00,00:00,0,0,0,0,0,0"
            dr("OT_6") = "00:00,00:00,0,0,0,0,0,0"
            dr("OT_7") = "00:00,00:00,0,0,0,0,0,0"
            dr("OT_8") = "00:00,00:00,0,0,0,0,0,0"
            dr("CkLate_N") = 0
            dr("CkBeforce_N") = 0
            dr("N_FoodD") = 0
            dr("N_FoodM") = 0
            dr("N_ShiftD") = 0
            dr("N_ShiftM") = 0
            dr("ckLate_OT") = 0
            dr("ckBeforce_OT") = 0
            dr("OT_FoodD") = "0,0,0"
            dr("OT_FoodM") = "0,0,0"
            dr("OT_ShiftD") = "0,0,0"
            dr("OT_ShiftM") = "0,0,0"
            dr("OverOT_Time") = 0
            dr("OverTime_FoodD") = "0,0,0"
            dr("OverTime_FoodM") = "0,0,0"
            dr("OverTime_ShiftD") = "0,0,0"
            dr("OverTime_ShiftM") = "0,0,0"

            dr("Special_Minute") = 0
            dr("OverTimeSpecialD") = "0,0,0"
            dr("OverTimeSpecialM") = "0,0,0"
            ' Because the row is added after the ordered load, it always ends up last in TAM_Shift
            ' regardless of any ID_Shift ordering.
            ds_Table.Tables("TAM_Shift").Rows.Add(dr)
        End If

        If LoginTime.Type_CaseProgram = 1 Or LoginTime.TypeProcess = 121 Or LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Or LoginTime.TypeProcess = 27 Or LoginTime.TypeProcess = 51 Then
            Load_Beltanix()
        End If
        If LoginTime.TypeProcess = 20 Then
            sqlStr = "SELECT  * FROM    TAM_ConFigEvteLorBonus   Where ck=1 and  ID_Company = " & LoginTime.ID_Company & "  order by Lcode"
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConFigEvteLorBonus", False)
        End If
        If LoginTime.TypeProcess = 51 Then
            Try
                ds_Table.Tables("TAM_ConFigVelnoRio").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT  * FROM   TAM_ConFigVelnoRio  "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConFigVelnoRio", False)
        End If
        Try
            ds_Table.Tables("DataTime").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' With tmp_PersonOnly empty, only persons of the login company with Resignstatus = 1 and
        ' chkDeletePerson = 1 are loaded. Otherwise the single PersonID is loaded with no company
        ' or status filter. The INNER JOIN with PRT_DataPay drops anyone without a pay row, and no
        ' date condition is applied to TAP_DataTime here.
        If tmp_PersonOnly = "" Then
            sqlStr = "SELECT  PRT_DataPay.HourMProcess ,PRT_DataPay.MonthProcessOT  , PNT_Person.Personcode,  PNT_Person.PersonID, PNT_Person.BirthDate, PNT_Person.StartDate, PNT_Person.PassDate,PNT_Person.PersonCardID ,PNT_Person.numProof, TAP_DataTime.*,PNT_Person.TypeProcessSalary,PNT_Person.Salary ,PNT_Person.Cmb1ID,PNT_Person.Cmb2ID, PNT_Person.Cmb3ID, PNT_Person.Cmb4ID, PNT_Person.Cmb5ID,  PNT_Person.cmb6ID, PNT_Person.EmpTypeID, PNT_Person.LevelID , PNT_Person.PositionID  FROM PNT_Person INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID  INNER Join PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  Where  PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1  and  PNT_Person.CompanyID = " & LoginTime.ID_Company
        Else
            ' tmp_PersonOnly is concatenated as a bare literal, so it must hold a numeric
            ' PersonID.
            sqlStr = "SELECT  PRT_DataPay.HourMProcess ,PRT_DataPay.MonthProcessOT  , PNT_Person.Personcode,  PNT_Person.PersonID, PNT_Person.BirthDate, PNT_Person.StartDate, PNT_Person.PassDate,PNT_Person.PersonCardID ,PNT_Person.numProof, TAP_DataTime.*,PNT_Person.TypeProcessSalary,PNT_Person.Salary ,PNT_Person.Cmb1ID,PNT_Person.Cmb2ID, PNT_Person.Cmb3ID, PNT_Person.Cmb4ID, PNT_Person.Cmb5ID,  PNT_Person.cmb6ID, PNT_Person.EmpTypeID, PNT_Person.LevelID , PNT_Person.PositionID  FROM PNT_Person INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID  INNER Join PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  Where  PNT_Person.PersonID  = " & tmp_PersonOnly
        End If
        da_Table.GetDataset(ds_Table, sqlStr, "DataTime", False)
        Try
            ds_Table.Tables("TAP_OTAUTO").Clear()
        Catch ex As Exception
        End Try
        ' Uses the same two-way person filter as DataTime, so OT-auto rows cover the same set of
        ' persons.
        If tmp_PersonOnly = "" Then
            sqlStr = " SELECT   TAP_OTAuto.*  FROM  TAP_OTAuto INNER JOIN  PNT_Person ON TAP_OTAuto.PersonID = PNT_Person.PersonID Where PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and  PNT_Person.CompanyID = " & LoginTime.ID_Company
        Else
            sqlStr = " SELECT   TAP_OTAuto.*  FROM  TAP_OTAuto INNER JOIN  PNT_Person ON TAP_OTAuto.PersonID = PNT_Person.PersonID Where  PNT_Person.PersonID = " & tmp_PersonOnly
        End If
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_OTAUTO", False)
        If LoginTime.TypeProcess = EmName_VB.P102_Velranex Then
            Try
                ds_Table.Tables("SKIM_Position_incom").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT  * FROM   SKIM_Position_incom  "
            da_Table.GetDataset(ds_Table, sqlStr, "SKIM_Position_incom", False)
        End If
        If LoginTime.TypeProcess = 73 Then
            Try
                ds_Table.Tables("TAM_Travel_Generali").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT  * FROM   TAM_Travel_Generali    Where    ID_Company=" & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_Travel_Generali", False)
        End If
        If LoginTime.TypeProcess = 139 Then
            Try
                ds_Table.Tables("TAP_Position_Dalbeza").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT   *  FROM TAP_Position_Dalbeza Where ID_Company=" & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_Position_Dalbeza", False)
        End If
        If LoginTime.TypeProcess = EmName_VB.P166_Welbezo Then
            Try
                ds_Table.Tables("TAM_ConfigRoundInOut").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "select * from TAM_ConfigRoundInOut where ID_Company = " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigRoundInOut", False)
        End If
        ' ManchineNoforWorkCenter maps an ID from the cost-center combo table PNM_Cmb{iCm_Cost} to
        ' a machine list. For example, iCm_Cost = 3 gives "select Cmb3ID as ID, '-' as
        ' ManchineNoforWorkCenter from PNM_Cmb3". By default every row gets the placeholder '-';
        ' the cases below read the real column instead.
        If LoginTime.Ck_Costcenter = 1 Then
            Try
                ds_Table.Tables("ManchineNoforWorkCenter").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "select  Cmb" & LoginTime.iCm_Cost & "ID as ID  ,'-' as ManchineNoforWorkCenter   from PNM_Cmb" & LoginTime.iCm_Cost
            ' iCm_Cost = 4 reads the real column for any TypeProcess, not only for case 198.
            If LoginTime.TypeProcess = 198 Or LoginTime.iCm_Cost = 4 Then
                sqlStr = "select  Cmb" & LoginTime.iCm_Cost & "ID as ID  , ManchineNoforWorkCenter   from PNM_Cmb" & LoginTime.iCm_Cost
            End If
            If LoginTime.TypeProcess = 144 Then
                sqlStr = "select  Cmb" & LoginTime.iCm_Cost & "ID as ID  , ManchineNoforWorkCenter   from PNM_Cmb" & LoginTime.iCm_Cost
            End If
            If LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
                sqlStr = "select  Cmb" & LoginTime.iCm_Cost & "ID as ID  , ManchineNoforWorkCenter   from PNM_Cmb" & LoginTime.iCm_Cost
            End If
            If LoginTime.TypeProcess = EmName_VB.P281_NORLETOR Then
                ' This case reads project-to-machine rows dated within TS.Date..TE.Date. Each SN
                ' is trimmed and wrapped whole in pipes without splitting on commas, so "A1,B2"
                ' becomes "|A1,B2|".
                sqlStr = "select  ID_Project as ID  , SN as  ManchineNoforWorkCenter ,Date_  from  TAP_ConfigMachineToProject  Where ID_Company= " & LoginTime.ID_Company & "  and  Date_  Between '" & ConvertDate(TS.Date) & "' and '" & ConvertDate(TE.Date) & "'"
                da_Table.GetDataset(ds_Table, sqlStr, "ManchineNoforWorkCenter", False)

                For Each dr As DataRow In ds_Table.Tables("ManchineNoforWorkCenter").Rows
                    dr("ManchineNoforWorkCenter") = "|" & Trim(dr("ManchineNoforWorkCenter") & "") & "|"
                Next
            Else
                ' Sits inside the Else, so this override applies only when the project-machine
                ' case above did not run.
                If LoginTime.TypeProcess = EmName_VB.P336_LandScap Then
                    sqlStr = "select  Cmb" & LoginTime.iCm_Cost & "ID as ID  , ManchineNoforWorkCenter   from PNM_Cmb" & LoginTime.iCm_Cost
                End If
                da_Table.GetDataset(ds_Table, sqlStr, "ManchineNoforWorkCenter", False)
                Dim tmpS As String
                ' Each non-empty list is split on commas, and each item is trimmed and wrapped in
                ' pipes: " A1, B2" becomes "|A1|,|B2|", and the placeholder '-' becomes "|-|".
                ' After wrapping, a substring search for "|A1|" cannot match an entry such as
                ' "|A12|".
                For Each dr As DataRow In ds_Table.Tables("ManchineNoforWorkCenter").Rows
                    If dr("ManchineNoforWorkCenter") & "" <> "" Then
                        tmpS = dr("ManchineNoforWorkCenter") & ""
                        Dim S() As String = tmpS.Split(",")
                        Dim L As Integer = S.Length - 1
                        For i As Integer = 0 To L
                            S(i) = "|" & Trim(S(i) & "") & "|"
                        Next
                        dr("ManchineNoforWorkCenter") = String.Join(",", S)
                    End If

                Next
            End If

        End If
        ' Runs after the cost-center branch and clears its rows, so for this case the table holds
        ' product group codes, which are not pipe-wrapped.
        If LoginTime.TypeProcess = EmName_VB.P244_TELTEZO Then
            Try
                ds_Table.Tables("ManchineNoforWorkCenter").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "select  TAM_GroupProduct1ID as ID  ,Code_ as  ManchineNoforWorkCenter   from TAM_GroupProduct1"
            da_Table.GetDataset(ds_Table, sqlStr, "ManchineNoforWorkCenter", False)
        End If

        If LoginTime.TypeProcess = EmName_VB.P241_Jobbyproject Then
            Try
                ds_Table.Tables("ManchineNoforWorkCenter").Clear()
            Catch ex As Exception
            End Try

            ' Picks serial ranges that overlap the load range, extended by one day at the end:
            ' rows where SN_SDate <= TE+1 and SN_EDate >= TS.
            sqlStr = "select   TAM_GroupProduct2ID  as ID  , SN as ManchineNoforWorkCenter , SN_SDate, SN_EDate  From  TAM_GroupProduct2  Where ( SN_SDate <= '" & ConvertDate(TE.AddDays(1)) & "') AND ( SN_EDate >= '" & ConvertDate(TS) & "')   "
            da_Table.GetDataset(ds_Table, sqlStr, "ManchineNoforWorkCenter", False)
            Dim tmpS As String
            For Each dr As DataRow In ds_Table.Tables("ManchineNoforWorkCenter").Rows
                If dr("ManchineNoforWorkCenter") & "" <> "" Then
                    tmpS = dr("ManchineNoforWorkCenter") & ""
                    Dim S() As String = tmpS.Split(",")
                    Dim L As Integer = S.Length - 1
                    For i As Integer = 0 To L
                        ' Unlike the cost-center branch, items are not trimmed, so "A1, B2"
                        ' becomes "|A1|,| B2|" with the space kept inside the pipes.
                        S(i) = "|" & S(i) & "|"
                    Next
                    dr("ManchineNoforWorkCenter") = String.Join(",", S)
                End If
            Next
        End If
        If LoginTime.TypeProcess = EmName_VB.P252_SYRILIN Then
            Try
                ds_Table.Tables("ManchineNoforWorkCenter").Clear()
            Catch ex As Exception
            End Try
            ' Same query shape as the cost-center override, but it loads regardless of
            ' Ck_Costcenter and wraps items without trimming.
            sqlStr = "select  Cmb" & LoginTime.iCm_Cost & "ID as ID  , ManchineNoforWorkCenter   from PNM_Cmb" & LoginTime.iCm_Cost
            da_Table.GetDataset(ds_Table, sqlStr, "ManchineNoforWorkCenter", False)
            Dim tmpS As String
            For Each dr As DataRow In ds_Table.Tables("ManchineNoforWorkCenter").Rows
                If dr("ManchineNoforWorkCenter") & "" <> "" Then
                    tmpS = dr("ManchineNoforWorkCenter") & ""
                    Dim S() As String = tmpS.Split(",")
                    Dim L As Integer = S.Length - 1
                    For i As Integer = 0 To L
                        S(i) = "|" & S(i) & "|"
                    Next
                    dr("ManchineNoforWorkCenter") = String.Join(",", S)
                End If
            Next
        End If
        If LoginTime.TypeProcess = 223 Then
            Try
                ds_Table.Tables("N1_14").Clear()
            Catch ex As Exception
            End Try
            ' Loads holidays from the plate named in the query, within a window of 91 days before
            ' TS to 91 days after TE. For example, TS = 1 Mar gives a lower bound of 1 Dec of the
            ' previous year.
            sqlStr = "SELECT TAM_Holiday.typeHoliday, TAM_Holiday.Holiday_Date, TAM_Holiday.Holiday_Note  FROM   TAM_Holiday INNER JOIN    TAM_PlateHoliday ON TAM_Holiday.ID_PlateHoliday = TAM_PlateHoliday.ID_PlateHoliday where TAM_PlateHoliday.NamePlateHoliday='น-14' and TAM_Holiday.ID_Company = " & LoginTime.ID_Company & "  and TAM_Holiday.Holiday_Date Between '" & ConvertDate(TS.AddDays(-91)) & "' and '" & ConvertDate(TE.AddDays(91)) & "'"
            da_Table.GetDataset(ds_Table, sqlStr, "N1_14", False)
        End If
        If LoginTime.TypeProcess = 215 Then
            Try
                ds_Table.Tables("Tmp_PositionHolidayEvvivo").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT PNM_Position.PositionID,    Tmp_PositionHolidayEvvivo.PositionMoney    FROM       PNM_Position INNER JOIN     Tmp_PositionHolidayEvvivo ON PNM_Position.PositionID =  Tmp_PositionHolidayEvvivo.PositionID Where  ID_Company=" & LoginTime.ID_Company & " "
            da_Table.GetDataset(ds_Table, sqlStr, "Tmp_PositionHolidayEvvivo", False)
        End If
        If LoginTime.TypeProcess = 251 Then
            Try
                ds_Table.Tables("PNM_Cmb4").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT * FROM PNM_Cmb4  "
            da_Table.GetDataset(ds_Table, sqlStr, "PNM_Cmb4", False)
            Try
                ds_Table.Tables("PNM_Cmb5").Clear()
            Catch ex As Exception
            End Try
            'Cmb5ID
            sqlStr = "SELECT * FROM PNM_Cmb5  "
            da_Table.GetDataset(ds_Table, sqlStr, "PNM_Cmb5", False)
        End If
        If LoginTime.TypeProcess = 256 Then
            Try
                ds_Table.Tables("PNM_EmpType").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT  * From PNM_EmpType Order by EmpTypeCode "
            da_Table.GetDataset(ds_Table, sqlStr, "PNM_EmpType", False)

            Try
                ds_ck.Tables("TAP_Bio_Nitto").Clear()
            Catch ex As Exception
            End Try
            ' This table goes into ds_ck through da_ck rather than ds_Table. It is limited to
            ' persons of the login company with DateS between TS and TE, and the bounds keep TS
            ' and TE as passed, including any time part.
            sqlStr = "SELECT    TAP_Bio_Nitto.*   FROM  TAP_Bio_Nitto  where    PersonID in (SELECT PNT_Person.PersonID FROM PNT_Person Where PNT_Person.CompanyID = " & LoginTime.ID_Company & ") and ( DateS BETWEEN '" & ConvertDate(TS) & "' AND '" & ConvertDate(TE) & "')    "
            da_ck.GetDataset(ds_ck, sqlStr, "TAP_Bio_Nitto", False)
        End If
        ' Only one of these cases can run for a given TypeProcess, but they are independent of the
        ' If blocks above; for example, 256 and the PNM_EmpType cases here both clear the table
        ' before refilling it.
        Select Case LoginTime.TypeProcess
            Case 295
                Try
                    ds_Table.Tables("H01").Clear()
                Catch ex As Exception
                End Try
                ' Holidays from the H01 plate, padded by two days on each side of the range.
                sqlStr = "SELECT TAM_Holiday.typeHoliday, TAM_Holiday.Holiday_Date, TAM_Holiday.Holiday_Note  FROM   TAM_Holiday INNER JOIN    TAM_PlateHoliday ON TAM_Holiday.ID_PlateHoliday = TAM_PlateHoliday.ID_PlateHoliday Where TAM_PlateHoliday.NamePlateHoliday='H01' and TAM_Holiday.ID_Company = " & LoginTime.ID_Company & "  and TAM_Holiday.Holiday_Date Between '" & ConvertDate(TS.AddDays(-2)) & "' and '" & ConvertDate(TE.AddDays(2)) & "'"
                da_Table.GetDataset(ds_Table, sqlStr, "H01", False)
            Case 328
                Try
                    ds_Table.Tables("PNM_EmpType").Clear()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT  * From PNM_EmpType Order by EmpTypeCode "
                da_Table.GetDataset(ds_Table, sqlStr, "PNM_EmpType", False)
            Case 327
                Try
                    ds_Table.Tables("PNM_Cmb4").Clear()
                Catch ex As Exception
                End Try
                sqlStr = "SELECT * FROM PNM_Cmb4  "
                da_Table.GetDataset(ds_Table, sqlStr, "PNM_Cmb4", False)
            Case EmName_VB.P176_dranobex
                Try
                    ds_Table.Tables("PNT_Bus").Clear()
                Catch ex As Exception
                End Try
                sqlStr = "SELECT PNT_Bus.* FROM   PNT_Bus "
                da_Table.GetDataset(ds_Table, sqlStr, "PNT_Bus", False)
            Case 341
                Try
                    ds_Table.Tables("PNM_EmpType").Clear()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT  * From PNM_EmpType Order by EmpTypeCode "
                da_Table.GetDataset(ds_Table, sqlStr, "PNM_EmpType", False)

                Try
                    ds_Table.Tables("PNM_Cmb5").Clear()
                Catch ex As Exception
                End Try
                'Cmb5ID
                sqlStr = " SELECT  * From PNM_Cmb5 Order by Cmb5Code "
                da_Table.GetDataset(ds_Table, sqlStr, "PNM_Cmb5", False)
            Case 343
                Try
                    ds_Table.Tables("PNM_EmpType").Clear()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT  * From PNM_EmpType Order by EmpTypeCode "
                da_Table.GetDataset(ds_Table, sqlStr, "PNM_EmpType", False)
        End Select

        ' This value is independent of TypeProcess. When it is 6, PNM_EmpType is reloaded even if
        ' a TypeProcess case already loaded it; the Clear first keeps the table from holding
        ' duplicate rows.
        Select Case LoginTime.C_HR_Openspace.C_DorbeLioCaseProcess
            Case 6
                Try
                    ds_Table.Tables("PNM_EmpType").Clear()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT  * From PNM_EmpType Order by EmpTypeCode "
                da_Table.GetDataset(ds_Table, sqlStr, "PNM_EmpType", False)
            Case Else

        End Select
        ' This is the last writer of PNM_EmpType. When CK_Count_Hour = 1 the table is cleared and
        ' reloaded from the same ordered query, whatever earlier branches put in it.
        If LoginTime.CK_Count_Hour = 1 Then
            Try
                ds_Table.Tables("PNM_EmpType").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT  * From PNM_EmpType Order by EmpTypeCode "
            da_Table.GetDataset(ds_Table, sqlStr, "PNM_EmpType", False)
        End If
    End Sub
End Class
