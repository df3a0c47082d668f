' Rebuilds the shuttle summary in tmp_ShuttleServiceTotal for the date picked in ccbDate and the
' logged-in company, from the rider rows in tmp_ShuttleService. It first deletes that day's
' summary, then writes a header row with Bus_NO 'H' whose numbered T/BusCount columns label each
' time slot. After that it adds one row per bus number, holding rider counts and the vehicles
' needed for each slot. Each stage runs in its own connExecute transaction, and the header and
' per-bus loops must walk the same "TimeIn_Out" table in the same way so that column numbers line
' up. Along the way it copies night rows, and the next day's morning rows, back into
' tmp_ShuttleService with their own commits.
Imports System.Data.OleDb
Imports TimeAtt.ModulClass
Imports TimeAtt.ScanLog
Imports System.Data.SqlClient

Partial Public Class frmcarsetBeltalio
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Everything is keyed on ccbDate.Value.Date and LoginTime.ID_Company. The stages must run in
    ''' order: delete, header insert, header updates, then per-bus inserts and updates, because each
    ''' UPDATE targets a row that an earlier stage created. A failure in any stage shows a message
    ''' box and the method goes on to the next stage.
    ''' </summary>
    Public Sub Cal_Total()
        ' Vehicles needed for one time slot of one bus, recomputed for every slot.
        Dim CNT_Bus As Integer

        Dim Bus_Person As String
        Dim Bus_Sql As String
        Dim Bus_Com As String
        ' Riders per vehicle, taken from the route's EmpCar value. It stays 0 when no PNT_Bus row
        ' matches the bus number.
        Dim TimePerCar As Integer
        ' Fixed vehicle counts from the route row. They are written to FixNoCar and FixNoCar2
        ' unless the weekend rule below replaces the second one.
        Dim NoCar As Integer
        Dim NoCar2 As Integer

        ''========================================= รถ ============================
        Dim NumCall1 As Integer ''จำนวนรอบที่เรียก
        Dim NumCall2 As Integer ''จำนวนรอบที่เรียก
        ' NumCar1 and NumCar2 hold the vehicles needed, rounded up, for night riders on the
        ' selected date and morning riders on the next day.
        Dim NumCar1 As Integer
        Dim NumCar2 As Integer
        ' Used only for the per-row copy inserts. Each copy gets a fresh instance and commits on
        ' its own.
        Dim con As connExecute
        Dim dtRow1 As DataRow

        ' PgBar is only zeroed here and is not advanced anywhere in this method.
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0

        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' Clearing the day's summary first lets the method be rerun for the same date and company
        ' without leaving stale or duplicate bus rows. If the delete fails, it is rolled back and
        ' reported, and the method still continues.
        cmdsqlStr = "Delete From tmp_ShuttleServiceTotal Where   Date_ ='" & ConvertDate(ccbDate.Value.Date) & "'" _
                    & " and  IDCompany= " & LoginTime.ID_Company
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        Try
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MsgBox("error:" & ex.Message)
        End Try

        ' ds.Tables returns Nothing when the table has not been loaded yet, so on a first run
        ' Clear throws and the empty Catch ignores it. The same pattern is used for every cached
        ' table below.
        Try
            ds.Tables("TimeIn_Out").Clear()
        Catch ex As Exception
        End Try
        '==========================================================================
        'ใส่หัว
        '==========================================================================
        sqlStr = " SELECT DISTINCT TimeIn_Out ,OT_Time   FROM   tmp_ShuttleService    Where  TimeIn_Out <> '' and   Date_ ='" & ConvertDate(ccbDate.Value.Date) & "'" _
                 & " and  IDCompany= " & LoginTime.ID_Company & "  order by TimeIn_Out , OT_Time  "
        ' The rows are ordered by TimeIn_Out and then OT_Time. This keeps equal TimeIn_Out values
        ' next to each other, with the blank OT_Time first, and both slot loops rely on that
        ' ordering to number columns the same way.
        da_Table.GetDataset(ds, sqlStr, "TimeIn_Out", False)
        cExecute = New connExecute("")

        ' The header row must exist before the UPDATEs below, because they only touch the row with
        ' Bus_NO 'H'.
        cmdsqlStr = "Insert into tmp_ShuttleServiceTotal (IDcompany, Date_,  Bus_NO )values(?,?,?) "

        cExecute.BeginTransaction()
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
        cExecute.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
        cExecute.sqlParameter_Value("@p3", "NV", "H")


        Try
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MsgBox("error:" & ex.Message)
        End Try

        ' a1 is the slot column number and time1 is the TimeIn_Out of the previous row, used to
        ' detect a new time.
        Dim a1 As Integer = 0
        Dim time1 As String = ""
        Dim timeStr As String
        Dim numTime As String
        ' The label written into every header BusCount column.
        numTime = "จำนวนรถ(คัน)"

        ' All header UPDATEs share one transaction, so one failure rolls back every header label.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cExecute.sqlStr = ""
        cExecute.cmdConnection()
        cExecute.Transaction()

        Try


            ' Column layout example: rows (07:00,''), (07:00,'18:00'), (08:00,'') give T1='07:00
            ' (ปกติ)', T2='18:00 (โอที)', T3='08:00 (ปกติ)'. A new TimeIn_Out always takes a
            ' column. A non-empty OT_Time takes the next column, whether or not its time is new.
            For Each dtRow1 In ds.Tables("TimeIn_Out").Rows
                ' The suffix is added on both sides of the comparison, so this only checks whether
                ' TimeIn_Out changed from the previous row.
                If time1 <> dtRow1("TimeIn_Out") & " (ปกติ)" Then
                    a1 = a1 + 1

                    time1 = dtRow1("TimeIn_Out") & " (ปกติ)"
                    ' The column name is built from a1, so the table needs a T column and a
                    ' BusCount column for every slot number a1 can reach.
                    cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & a1 & " ='" & Replace(time1, "'", "''") & "'   Where IDcompany = " & _
                    LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='H' "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdTxt()

                    cExecute.ExecuteNonQuery()


                    cmdsqlStr = "Update tmp_ShuttleServiceTotal set  BusCount" & a1 & " ='" & numTime & "'   Where IDcompany = " & _
                    LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='H' "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdTxt()

                    cExecute.ExecuteNonQuery()

                    ' OT_Time on the same row as a new time gets the column right after that
                    ' time's regular column.
                    If dtRow1("OT_Time") <> "" Then
                        a1 = a1 + 1
                        cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & a1 & " ='" & Replace(dtRow1("OT_Time") & "", "'", "''") & " (โอที)" & "'   Where IDcompany = " & _
                        LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='H' "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdTxt()

                        cExecute.ExecuteNonQuery()


                        cmdsqlStr = "Update tmp_ShuttleServiceTotal set  BusCount" & a1 & " ='" & numTime & "'   Where IDcompany = " & _
                        LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='H' "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdTxt()

                        cExecute.ExecuteNonQuery()
                    End If
                Else

                    ' The same TimeIn_Out as the previous row adds no regular column, only an OT
                    ' column when OT_Time is set.
                    If dtRow1("OT_Time") <> "" Then
                        a1 = a1 + 1

                        cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & a1 & " ='" & Replace(dtRow1("OT_Time") & "", "'", "''") & " (โอที)" & "'   Where IDcompany = " & _
                        LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='H' "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdTxt()

                        cExecute.ExecuteNonQuery()

                        cmdsqlStr = "Update tmp_ShuttleServiceTotal set  BusCount" & a1 & " ='" & numTime & "'   Where IDcompany = " & _
                        LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='H' "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdTxt()

                        cExecute.ExecuteNonQuery()


                    End If


                End If

            Next
            ' Commits only if every header UPDATE succeeded.
            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()
            MsgBox("error:" & ex.Message)

        End Try


        Try
            ds.Tables("tmpCal").Clear()
        Catch ex As Exception
        End Try
        ' Every distinct Bus_NO for the day is loaded, including rows with an empty TimeIn_Out.
        ' Blank bus numbers are filtered out in the loop.
        sqlStr = " SELECT DISTINCT Bus_NO FROM   tmp_ShuttleService    Where   Date_ ='" & ConvertDate(ccbDate.Value.Date) & "'" _
                 & " and  IDCompany= " & LoginTime.ID_Company
        da_Table.GetDataset(ds, sqlStr, "tmpCal", False)
        ' One transaction covers every bus total INSERT and slot UPDATE for all buses.
        cExecute = New connExecute("")

        cmdsqlStr = ""

        cExecute.BeginTransaction()
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()

        Try


            For Each dtRow1 In ds.Tables("tmpCal").Rows
                Bus_Person = dtRow1("Bus_NO") & ""
                ' Rows with an empty bus number produce no summary row.
                If Bus_Person <> "" Then
                    ' The quote-escaped copy is for values pasted into SQL text. The raw
                    ' Bus_Person is passed as a parameter in the total INSERT.
                    Bus_Sql = Replace(Bus_Person, "'", "''")
                    '==================================================================
                    'find max per car 1
                    'หารจำนวนรถ คันที่ 1
                    '==================================================================
                    NumCar1 = 0
                    NumCar2 = 0
                    TimePerCar = 0
                    CNT_Bus = 0
                    NumCall1 = 0
                    NumCall2 = 0

                    ' PNT_Bus is read from ds but not loaded in this method, so it has to be
                    ' filled beforehand for any route to match. Its distance column is compared
                    ' with the bus number, and only the first matching row is used.
                    Dim dv = New DataView(ds.Tables("PNT_Bus"))
                    dv.RowFilter = "distance='" & Bus_Sql & "'"
                    Bus_Com = ""
                    NoCar = 0
                    NoCar2 = 0
                    If dv.Count > 0 Then
                        ' If no route matches, TimePerCar stays 0 and Bus_Com stays empty. NoCar
                        ' and NoCar2 stay 0 in that case.
                        TimePerCar = Val(dv(0)("EmpCar") & "")
                        Bus_Com = dv(0)("Company_Bus") & ""
                        NoCar = Val(dv(0)("NoCar") & "")
                        NoCar2 = Val(dv(0)("NoCar2") & "")

                    End If
                    NumCar1 = 0

                    Try
                        ds.Tables("P1").Clear()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT count(*) as C  FROM   tmp_ShuttleService   Where Ckount ='1' and    Ptype ='ดึก'  and Bus_NO='" & Bus_Sql & "' and  Date_ ='" & ConvertDate(ccbDate.Value.Date) & "'" _
                             & " and  IDCompany= " & LoginTime.ID_Company
                    da_Table.GetDataset(ds, sqlStr, "P1", False)

                    ' Val turns the count into a number, and a missing or non-numeric count gives
                    ' 0.
                    If Val(ds.Tables("P1").Rows(0)("C") & "") > 0 Then
                        NumCall1 = Val(ds.Tables("P1").Rows(0)("C") & "")
                    Else
                        NumCall1 = 0
                    End If
                    Try
                        ' Ceiling division: 25 riders with 10 per vehicle gives 25\10=2, and the
                        ' remainder 5 adds one, so NumCar1 is 3. When TimePerCar is 0, integer
                        ' division throws, the empty Catch swallows it, and NumCar1 stays 0.
                        NumCar1 = NumCall1 \ TimePerCar
                        If Val(NumCall1) Mod TimePerCar > 0 Then
                            NumCar1 = NumCar1 + 1
                        End If
                    Catch ex As Exception
                    End Try

                    '=================================================================================================
                    'ช่วง 0:05-12:00 
                    '================================================================================================
                    Try
                        ds.Tables("P1").Clear()
                    Catch ex As Exception
                    End Try
                    ' This reads every night row for the route with Ckount '1', and inserts
                    ' a copy of each one under the selected date. Each copy has empty OT_Time,
                    ' Time_IN, TypeNote and TimeIn_Out, GroupTime 'กะดึก', Ckount 1 and Ptype '-'.
                    ' Because the copies have Ptype '-' and an empty TimeIn_Out, they stay out of
                    ' the Ptype counts and the header time query.
                    sqlStr = " SELECT  *  FROM   tmp_ShuttleService   Where   Ckount ='1' and  Ptype ='ดึก'  and Bus_NO='" & Bus_Sql & "' and  Date_ ='" & ConvertDate(ccbDate.Value.Date) & "'" _
                             & " and  IDCompany= " & LoginTime.ID_Company
                    da_Table.GetDataset(ds, sqlStr, "P1", False)

                    con = New connExecute("")
                    For Each dtrow5 As DataRow In ds.Tables("P1").Rows
                        ' Each copy commits on its own connection, outside cExecute's transaction.
                        ' A rollback at the end of the bus loop therefore does not remove copies
                        ' that were already inserted.
                        con = New connExecute("")

                        cmdsqlStr = "Insert into tmp_ShuttleService (IDcompany, Date_, PersonCode_ , CM1, CM2, CM3, CM4, CM5,CM6,NName ,PersonID ,ShiftCode ,TypeOT,Bus_NO,OT_Time,Time_IN ,TypeNote,TimeIn_Out,No_, GroupTime,Ckount ,Station,Mobile_ ,Ptype)values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "
                        con.sqlStr = cmdsqlStr
                        con.BeginTransaction()
                        con.cmdConnection()
                        con.Transaction()
                        con.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                        con.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
                        con.sqlParameter_Value("@p3", "NV", dtrow5("PersonCode_") & "")
                        con.sqlParameter_Value("@p4", "NV", dtrow5("CM1") & "")
                        con.sqlParameter_Value("@p5", "NV", dtrow5("CM2") & "")
                        con.sqlParameter_Value("@p6", "NV", dtrow5("CM3") & "")
                        con.sqlParameter_Value("@p7", "NV", dtrow5("CM4") & "")
                        con.sqlParameter_Value("@p8", "NV", dtrow5("CM5") & "")
                        con.sqlParameter_Value("@p9", "NV", dtrow5("CM6") & "")
                        con.sqlParameter_Value("@p10", "NV", dtrow5("NName") & "")
                        con.sqlParameter_Value("@p11", "NM", dtrow5("PersonID"))
                        con.sqlParameter_Value("@p12", "NV", dtrow5("ShiftCode") & "")
                        con.sqlParameter_Value("@p13", "NV", dtrow5("TypeOT"))
                        con.sqlParameter_Value("@p14", "NV", dtrow5("Bus_NO"))
                        con.sqlParameter_Value("@p15", "NV", "") '***15
                        con.sqlParameter_Value("@p16", "NV", "") '***16
                        con.sqlParameter_Value("@p17", "NV", "") '***17
                        con.sqlParameter_Value("@p18", "NV", "") '***18
                        ' The night copies are marked with No_ 2, while the morning copies use No_
                        ' 3.
                        con.sqlParameter_Value("@p19", "I", 2)
                        con.sqlParameter_Value("@p20", "NV", "กะดึก")
                        con.sqlParameter_Value("@p21", "NV", 1)
                        con.sqlParameter_Value("@p22", "NV", dtrow5("Station"))
                        con.sqlParameter_Value("@p23", "NV", dtrow5("Mobile_"))
                        con.sqlParameter_Value("@p24", "NV", "-")
                        con.ExecuteNonQuery()
                        con.Commit()
                    Next
                    '=================================================================================================
                    'เช้า
                    '================================================================================================

                    Try
                        ds.Tables("P2").Clear()
                    Catch ex As Exception
                    End Try
                    ' The morning count is taken from the day after the selected date.
                    sqlStr = " SELECT count(*) as C  FROM   tmp_ShuttleService   Where    Ckount ='1' and Ptype ='เช้า'  and Bus_NO='" & Bus_Sql & "' and  Date_ ='" & ConvertDate(ccbDate.Value.AddDays(1).Date) & "'" _
                             & " and  IDCompany= " & LoginTime.ID_Company
                    da_Table.GetDataset(ds, sqlStr, "P2", False)

                    If Val(ds.Tables("P2").Rows(0)("C") & "") > 0 Then
                        NumCall2 = Val(ds.Tables("P2").Rows(0)("C") & "")
                    Else
                        NumCall2 = 0
                    End If
                    Try
                        ' Same rounding up as the night count. With TimePerCar 0 the exception is
                        ' swallowed and NumCar2 stays 0.
                        NumCar2 = NumCall2 \ TimePerCar
                        If Val(NumCall2) Mod TimePerCar > 0 Then
                            NumCar2 = NumCar2 + 1
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        ds.Tables("P2").Clear()
                    Catch ex As Exception
                    End Try
                    ' Like the night copy query, this one keeps only Ckount='1' rows. The rows
                    ' come from the next day, but the copies at p2 are stored under the selected
                    ' date.
                    sqlStr = " SELECT  *  FROM   tmp_ShuttleService   Where   Ckount ='1' and  Ptype ='เช้า'  and Bus_NO='" & Bus_Sql & "' and  Date_ ='" & ConvertDate(ccbDate.Value.AddDays(1).Date) & "'" _
                             & " and  IDCompany= " & LoginTime.ID_Company
                    da_Table.GetDataset(ds, sqlStr, "P2", False)

                    For Each dtrow5 As DataRow In ds.Tables("P2").Rows
                        con = New connExecute("")

                        cmdsqlStr = "Insert into tmp_ShuttleService (IDcompany, Date_, PersonCode_ , CM1, CM2, CM3, CM4, CM5,CM6,NName ,PersonID ,ShiftCode ,TypeOT,Bus_NO,OT_Time,Time_IN ,TypeNote,TimeIn_Out,No_, GroupTime,Ckount ,Station,Mobile_ ,Ptype)values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "
                        con.sqlStr = cmdsqlStr
                        con.BeginTransaction()
                        con.cmdConnection()
                        con.Transaction()
                        con.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                        con.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
                        con.sqlParameter_Value("@p3", "NV", dtrow5("PersonCode_") & "")
                        con.sqlParameter_Value("@p4", "NV", dtrow5("CM1") & "")
                        con.sqlParameter_Value("@p5", "NV", dtrow5("CM2") & "")
                        con.sqlParameter_Value("@p6", "NV", dtrow5("CM3") & "")
                        con.sqlParameter_Value("@p7", "NV", dtrow5("CM4") & "")
                        con.sqlParameter_Value("@p8", "NV", dtrow5("CM5") & "")
                        con.sqlParameter_Value("@p9", "NV", dtrow5("CM6") & "")
                        con.sqlParameter_Value("@p10", "NV", dtrow5("NName") & "")
                        con.sqlParameter_Value("@p11", "NM", dtrow5("PersonID"))
                        con.sqlParameter_Value("@p12", "NV", dtrow5("ShiftCode") & "")
                        con.sqlParameter_Value("@p13", "NV", dtrow5("TypeOT"))
                        con.sqlParameter_Value("@p14", "NV", dtrow5("Bus_NO"))
                        con.sqlParameter_Value("@p15", "NV", "") '***15
                        con.sqlParameter_Value("@p16", "NV", "") '***16
                        con.sqlParameter_Value("@p17", "NV", "") '***17
                        con.sqlParameter_Value("@p18", "NV", "") '***18
                        ' The morning copies take No_ 3 and GroupTime 'กะเช้า' but are dated with
                        ' the selected day, like the night copies.
                        con.sqlParameter_Value("@p19", "I", 3)
                        con.sqlParameter_Value("@p20", "NV", "กะเช้า")
                        con.sqlParameter_Value("@p21", "NV", 1)
                        con.sqlParameter_Value("@p22", "NV", dtrow5("Station"))
                        con.sqlParameter_Value("@p23", "NV", dtrow5("Mobile_"))
                        con.sqlParameter_Value("@p24", "NV", "-")
                        con.ExecuteNonQuery()
                        con.Commit()

                    Next
                    '========================================
                    'ใส่รถ
                    cmdsqlStr = "Insert into tmp_ShuttleServiceTotal (IDcompany, Date_,Bus_NO ,Count_Person1,NoCar_1 ,Count_Person2,NoCar_2,Company_Bus,FixNoCar,FixNoCar2 )values(?,?,?,?,?,?,?,?,?,?) "
                    ' This runs on the shared cExecute, so the bus row joins the outer transaction
                    ' instead of committing right away.
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdTxt()
                    cExecute.SqlParameterClear()

                    cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                    cExecute.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
                    cExecute.sqlParameter_Value("@p3", "NV", Bus_Person)
                    ' Count_Person1 and NoCar_1 hold the night riders and vehicles for the
                    ' selected date. Count_Person2 and NoCar_2 hold the morning riders and
                    ' vehicles for the next day.
                    cExecute.sqlParameter_Value("@p4", "F", NumCall1)
                    cExecute.sqlParameter_Value("@p5", "F", NumCar1)
                    cExecute.sqlParameter_Value("@p6", "F", NumCall2)
                    cExecute.sqlParameter_Value("@p7", "F", NumCar2)
                    cExecute.sqlParameter_Value("@p8", "NV", Bus_Com)
                    cExecute.sqlParameter_Value("@p9", "F", NoCar)
                    ' If the next day is a weekend, FixNoCar2 takes the computed NumCar2 instead
                    ' of the route's fixed NoCar2. For example, picking a Friday makes the next
                    ' day a Saturday, so the computed morning count is stored.
                    If ccbDate.Value.Date.AddDays(1).DayOfWeek = DayOfWeek.Sunday Or ccbDate.Value.Date.AddDays(1).DayOfWeek = DayOfWeek.Saturday Then
                        cExecute.sqlParameter_Value("@p10", "F", NumCar2)


                    Else
                        cExecute.sqlParameter_Value("@p10", "F", NoCar2)

                    End If
                    cExecute.ExecuteNonQuery()

                    ' The slot numbering restarts for each bus, so this bus's T1, T2 and so on
                    ' line up with the header's.
                    a1 = 0
                    time1 = ""
                    numTime = ""
                    ' This must increment a1 exactly as the header loop does. Any change to one
                    ' loop's branching has to be made in the other, or counts land under the wrong
                    ' labels.
                    For Each dtRow2 As DataRow In ds.Tables("TimeIn_Out").Rows
                        If time1 <> dtRow2("TimeIn_Out") & "" Then
                            a1 = a1 + 1
                            time1 = dtRow2("TimeIn_Out") & ""
                            Try
                                ds.Tables("sum").Clear()
                            Catch ex As Exception
                            End Try
                            ' Counts regular riders only, with OT_Time empty. The copied night and
                            ' morning rows have an empty TimeIn_Out and time1 is never empty, so
                            ' the copies are never counted here.
                            sqlStr = " SELECT count(*) as C  FROM   tmp_ShuttleService   Where Ckount ='1' and OT_Time='' and  TimeIn_Out='" & Replace(time1, "'", "''") & "' and Bus_NO='" & Bus_Sql & "' and  Date_ ='" & ConvertDate(ccbDate.Value.Date) & "'" _
                               & " and  IDCompany= " & LoginTime.ID_Company
                            da_Table.GetDataset(ds, sqlStr, "sum", False)
                            ' A zero count is stored as an empty string, so empty slots show
                            ' blank. Otherwise the numeric count becomes its text form.
                            If Val(ds.Tables("sum").Rows(0)("C") & "") > 0 Then
                                timeStr = Val(ds.Tables("sum").Rows(0)("C") & "")
                            Else
                                timeStr = ""
                            End If
                            CNT_Bus = 0
                            ' If no PNT_Bus row matched, TimePerCar is 0, so the division is
                            ' skipped and the vehicle count stays 0.
                            If TimePerCar > 0 Then
                                ' Same ceiling division as above, but guarded by the TimePerCar
                                ' check instead of a Try. Val("") gives 0, which yields 0
                                ' vehicles.
                                CNT_Bus = Val(timeStr) \ TimePerCar
                                If Val(timeStr) Mod TimePerCar > 0 Then
                                    CNT_Bus = CNT_Bus + 1
                                End If
                            End If
                            ' A zero vehicle count is also written as blank instead of "0".
                            If CNT_Bus = 0 Then
                                numTime = ""
                            Else
                                numTime = CNT_Bus & ""

                            End If
                            ' In bus rows the T columns hold rider counts and the BusCount columns
                            ' hold vehicle counts. In the header row the same columns hold labels.
                            cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & a1 & " ='" & timeStr & "' ,BusCount" & a1 & " = '" & numTime & "'   Where IDcompany = " & _
                            LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='" & Bus_Sql & "' "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdTxt()
                            cExecute.SqlParameterClear()

                            cExecute.ExecuteNonQuery()
                            ' The OT slot for this time counts riders whose OT_Time and TimeIn_Out
                            ' both match.
                            If dtRow2("OT_Time") & "" <> "" Then
                                a1 = a1 + 1
                                Try
                                    ds.Tables("sum").Clear()
                                Catch ex As Exception
                                End Try
                                ' The OT value and the time are quote-escaped before being pasted
                                ' into the filter.
                                sqlStr = " SELECT count(*) as C  FROM   tmp_ShuttleService   Where  Ckount ='1'  and  OT_Time='" & Replace(dtRow2("OT_Time") & "", "'", "''") & "' and  TimeIn_Out='" & Replace(time1, "'", "''") & "' and Bus_NO='" & Bus_Sql & "' and  Date_ ='" & ConvertDate(ccbDate.Value.Date) & "'" _
                                   & " and  IDCompany= " & LoginTime.ID_Company
                                da_Table.GetDataset(ds, sqlStr, "sum", False)
                                If Val(ds.Tables("sum").Rows(0)("C") & "") > 0 Then
                                    timeStr = Val(ds.Tables("sum").Rows(0)("C") & "")
                                Else
                                    timeStr = ""
                                End If
                                CNT_Bus = 0
                                If TimePerCar > 0 Then
                                    CNT_Bus = Val(timeStr) \ TimePerCar
                                    If Val(timeStr) Mod TimePerCar > 0 Then
                                        CNT_Bus = CNT_Bus + 1
                                    End If
                                End If
                                If CNT_Bus = 0 Then
                                    numTime = ""
                                Else
                                    numTime = CNT_Bus & ""
                                End If
                                cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & a1 & " ='" & timeStr & "'  ,BusCount" & a1 & " = '" & numTime & "'   Where IDcompany = " & _
                                LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='" & Bus_Sql & "' "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdTxt()
                                cExecute.SqlParameterClear()

                                cExecute.ExecuteNonQuery()
                            End If
                        Else
                            ' A repeated TimeIn_Out only contributes its OT slot, which mirrors
                            ' the header loop's Else branch.
                            If dtRow2("OT_Time") & "" <> "" Then
                                a1 = a1 + 1
                                Try
                                    ds.Tables("sum").Clear()
                                Catch ex As Exception
                                End Try
                                sqlStr = " SELECT count(*) as C  FROM   tmp_ShuttleService   Where   Ckount ='1'   and OT_Time='" & Replace(dtRow2("OT_Time") & "", "'", "''") & "' and  TimeIn_Out='" & Replace(time1, "'", "''") & "' and Bus_NO='" & Bus_Sql & "' and  Date_ ='" & ConvertDate(ccbDate.Value.Date) & "'" _
                                   & " and  IDCompany= " & LoginTime.ID_Company
                                da_Table.GetDataset(ds, sqlStr, "sum", False)
                                If Val(ds.Tables("sum").Rows(0)("C") & "") > 0 Then
                                    timeStr = Val(ds.Tables("sum").Rows(0)("C") & "")
                                Else
                                    timeStr = ""
                                End If
                                CNT_Bus = 0
                                If TimePerCar > 0 Then
                                    CNT_Bus = Val(timeStr) \ TimePerCar
                                    If Val(timeStr) Mod TimePerCar > 0 Then
                                        CNT_Bus = CNT_Bus + 1
                                    End If
                                End If
                                If CNT_Bus = 0 Then
                                    numTime = ""
                                Else
                                    numTime = CNT_Bus & ""
                                End If
                                cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & a1 & " ='" & timeStr & "'  ,BusCount" & a1 & " = '" & numTime & "'   Where IDcompany = " & _
                                LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='" & Bus_Sql & "' "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdTxt()
                                cExecute.SqlParameterClear()

                                cExecute.ExecuteNonQuery()
                            End If
                        End If

                    Next
                End If
            Next
            ' Commits every bus row and slot update together.
            cExecute.Commit()

        Catch ex As Exception
            ' Rolls back all bus rows and slot updates, but the copied tmp_ShuttleService rows
            ' stay because they were committed separately.
            cExecute.Rollback()
            MsgBox("error:" & ex.Message)

        End Try

        ' The group panels shown at the start are hidden even after an error, since every stage
        ' catches its own exceptions.
        xgp1.Visible = False
        xgp2.Visible = False

    End Sub
End Class
