' Rebuilds one day's shuttle-service list for the logged-in company in tmp_ShuttleService. Cal_Car
' first deletes that date's rows in a committed transaction of its own. It then loads the
' company's shifts and the people with a TAM_TimeDay record on that work day. For each person with
' a shift code, it looks up their default bus, any bus change for the date and any approved
' overtime. From these it works out the distance, times, note and status, and inserts one
' parameterised row. The XtraProgressBar1, PgBar and the shared ds_Table/da_Table/cExecute objects
' carry state between these steps.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Partial Public Class frmcarsetBeltalio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TDate selects the work day to rebuild; ckNewday (compared with 1 and 2 below) only changes
    ''' the note and status of normal-day rows whose shift has ShiftCase 1.
    ''' </summary>
    Sub Cal_Car(ByVal TDate As Date, ByVal ckNewday As Integer)
        Dim dr_Per As DataRow
        Dim dv_Shift As DataView
        Dim dounit As Integer
        Dim strSql As String

        ' PgBar(0) will hold the row total and PgBar(1) the rows done; both feed the percentage
        ' shown on XtraProgressBar1 while xgp1 and xgp2 are visible.
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0

        ' The delete runs and commits in its own transaction, before any insert, so re-running a
        ' date replaces its rows rather than adding duplicates.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From tmp_ShuttleService " & _
                    "Where   Date_ ='" & ConvertDate(TDate) & "' " & _
                    "and  IDCompany= " & LoginTime.ID_Company
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()

        cExecute.Transaction()
        Try
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' On a failed delete nothing else runs: the groups are hidden again and the method
            ' returns, so no new rows are inserted for this date.
            cExecute.Rollback()
            MsgBox("error:" & ex.Message)
            xgp1.Visible = False
            xgp2.Visible = False
            Exit Sub
        End Try

        ' Clear is wrapped in Try because the table may not exist yet on the first call; clearing
        ' it keeps rows from an earlier run out of the refill.
        Try
            ds_Table.Tables("TAM_Shift").Clear()
        Catch ex As Exception
        End Try
        ' Shifts are loaded once per run and looked up per person through dv_Shift, not re-queried
        ' for each row.
        sqlStr = "SELECT   ID_Shift, ID_Company, Shift_Code, " & _
                 "Shift_Name ,ShiftCase  FROM TAM_Shift Where ID_Company=" & LoginTime.ID_Company & _
                 " Order by Shift_Code"

        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Shift", False)


        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception
        End Try

        ' The Code + Name columns give the group texts written as CM1 to CM6, and NName joins the
        ' title, first name and last name with spaces.
        strSql = " SELECT  PNT_PersonDetail.Tel , " & _
                 " PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName," & _
                 "PNT_Person.PersonID, " & _
                 "PNT_Person.PersonCode,PNT_Person.PersonCardID, " & _
                 " PNT_Person.InitialID, " & _
                 " PNM_Initial.InitialCode,PNM_Initial.InitialT, " & _
                 " PNM_Initial.InitialE, PNT_Person.FnameT, PNT_Person.LnameT, " & _
                 " PNM_Sex.SexT, PNM_Position.PositionCode, PNM_Position.PositionCode +''+  PNM_Position.PositionNameT as PositionNameT, " & _
                 " PNM_Cmb1.Cmb1Code, PNM_Cmb1.Cmb1Code +''+  PNM_Cmb1.Cmb1NameT as Cmb1NameT, " & _
                 " PNM_Cmb6.Cmb6Code, PNM_Cmb6.Cmb6Code  + ''+ PNM_Cmb6.Cmb6NameT as Cmb6NameT, " & _
                 "PNM_Cmb4.Cmb4Code,PNM_Cmb4.Cmb4Code +''+ PNM_Cmb4.Cmb4NameT as Cmb4NameT, " & _
                 "PNM_Cmb3.Cmb3Code,PNM_Cmb3.Cmb3Code +''+ PNM_Cmb3.Cmb3NameT as Cmb3NameT, " & _
                 " PNM_Cmb2.Cmb2Code,PNM_Cmb2.Cmb2Code+ '' + PNM_Cmb2.Cmb2NameT as Cmb2NameT , " & _
                 "PNM_Cmb5.Cmb5Code , PNM_Cmb5.Cmb5Code +''+ PNM_Cmb5.Cmb5NameT as Cmb5NameT,    " & _
                 " TAM_TimeDay.* , TAP_DataTime.CkTimeIn, TAP_DataTime.CkTimeOut "

        ' LoginTime.sqlForm supplies the FROM part and LoginTime.L_Wh the WHERE part; the appended
        ' "and" clause narrows it to people with a TAM_TimeDay row for TDate. The ORDER BY fixes
        ' the insert order by PersonCode.
        sqlStr = strSql & ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID " & _
        LoginTime.sqlForm & _
        " INNER JOIN  TAM_TimeDay ON PNT_Person.PersonID = TAM_TimeDay.PersonID   " & _
        " INNER JOIN PNT_PersonDetail ON PNT_Person.PersonID = dbo.PNT_PersonDetail.PersonID " & _
        "INNER JOIN TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID " & _
        LoginTime.L_Wh & _
        "  and  TAM_TimeDay.WorkDay ='" & ConvertDate(TDate) & "'   " & _
        "order by PNT_Person.PersonCode "
        Me.da_Table.GetDataset(Me.ds_Table, sqlStr, "PNT_Person", False)

        Dim Unity As String
        Dim CTel As String
        Dim taxStr As String
        Dim Unit, ckStatus As String
        Dim ShowAns As String
        Dim TypeOT_ As String
        Dim CkTime_Out As String
        Dim TimeInOut As String
        Dim Bus_NO As String
        ' These strings are reset again at the top of each loop pass, so values never leak from
        ' one person to the next.
        ckStatus = ""
        Bus_NO = ""
        CTel = ""
        ShowAns = ""
        ' dounit counts loop passes from 1 and is shown in the error message, so a failure can be
        ' traced to the row position in PNT_Person.
        dounit = 1
        cExecute = New connExecute("")

        ' The 24 positional placeholders are filled in the order @p1 to @p24 below, so a column
        ' added here needs a matching parameter in the same position.
        cmdsqlStr = "Insert into tmp_ShuttleService " & _
                    "(IDcompany, Date_, PersonCode_ , CM1, CM2, CM3, CM4, CM5,CM6," & _
                    "NName ,PersonID ,ShiftCode ,TypeOT,Bus_NO,OT_Time,Time_IN ,TypeNote,TimeIn_Out,No_, " & _
                    "GroupTime,Ckount ,Station,Mobile_ ,Ptype)" & _
                    "values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "
        cExecute.sqlStr = cmdsqlStr
        cExecute.BeginTransaction()

        cExecute.cmdConnection()
        cExecute.Transaction()
        ' One DataView over TAM_Shift is reused; only its RowFilter changes for each person.
        dv_Shift = New DataView(ds_Table.Tables("TAM_Shift"))

        ' With zero people the loop body never runs, so the percentage below never divides by
        ' zero.
        PgBar(0) = ds_Table.Tables("PNT_Person").Rows.Count

        Try
            For Each dr_Per In ds_Table.Tables("PNT_Person").Rows
                ' DoEvents lets the form repaint the progress bar during what may be a long loop
                ' of per-person queries.
                Application.DoEvents()

                PgBar(1) = PgBar(1) + 1
                If (XtraProgressBar1.BarValue < XtraProgressBar1.BarMax) Then
                    ' The percentage is truncated: for example, the 3rd of 12 rows gives Int(3 /
                    ' 12 * 100) = 25. It is only updated while below BarMax.
                    XtraProgressBar1.BarValue = Int(PgBar(1) / PgBar(0) * 100)
                    XtraProgressBar1.TextBegin = dr_Per("NName") & "..."
                    XtraProgressBar1.BarPerformStep(False)
                End If
                ShowAns = ""
                Unity = ""
                taxStr = ""
                CkTime_Out = ""
                TimeInOut = ""
                Unit = ""
                ckStatus = ""
                Bus_NO = ""
                Try
                    ' Any failure reading Tel falls back to an empty phone number rather than
                    ' stopping the run.
                    CTel = dr_Per("Tel") & ""
                Catch ex As Exception
                    CTel = ""
                End Try

                '*************** เก็บข้อมูล Data แบบใหม่ ***********************
                If dr_Per("ShiftCode") & "" <> "" Then
                    ' The shift code is trimmed before filtering, so padded codes in TAM_TimeDay
                    ' still match Shift_Code.
                    dv_Shift.RowFilter = "Shift_Code='" & Trim(dr_Per("ShiftCode") & "") & "'"
                    If dv_Shift.Count > 0 Then
                        Try

                            ' ShiftCase 1 gives the first label, and any other value the second.
                            ' If the comparison throws (for example on a null ShiftCase), ShowAns
                            ' stays empty, and the later ShiftCase-based rules then never apply.
                            If dv_Shift(0)("ShiftCase") = 1 Then
                                ShowAns = "เช้า"
                            Else
                                ShowAns = "ดึก"
                            End If
                        Catch ex As Exception
                        End Try
                    End If

                    ' CkTime_Out holds the clock-in time as HH:mm. When it is non-empty, the
                    ' person counts as having clocked in: it sets ckStatus to "1" and suppresses
                    ' the missing-time note.
                    If dr_Per("TimeIN") & "" <> "" Then
                        CkTime_Out = Format(dr_Per("TimeIN"), "HH:mm")
                    End If

                    ' Day_MemoE becomes TimeIn_Out and is also the fallback for GroupTime when
                    ' there is no overtime range.
                    TimeInOut = Trim(dr_Per("Day_MemoE") & "")

                    Try
                        ds_Table.Tables("PNT_Bus").Clear()
                    Catch ex As Exception
                    End Try
                    ' The default assignment comes from PNT_EmpToBus; only the first returned row
                    ' is used, giving the starting distance (Unity) and station (Bus_NO).
                    sqlStr = "SELECT " & _
                             "PNT_Bus.BusCode," & _
                             "PNT_Bus.distance  ,PNT_BusStop.Station  " & _
                             "FROM   PNT_EmpToBus " & _
                             "INNER JOIN  PNT_Bus ON PNT_EmpToBus.BusID = PNT_Bus.BusID " & _
                             "   INNER JOIN  PNT_BusStop ON  PNT_EmpToBus.StationID =  PNT_BusStop.StationID " & _
                             " Where  PNT_EmpToBus.PersonID= " & dr_Per("PersonID")

                    da_Table.GetDataset(ds_Table, sqlStr, "PNT_Bus", False)


                    If ds_Table.Tables("PNT_Bus").Rows.Count > 0 Then
                        Unity = ds_Table.Tables("PNT_Bus").Rows(0)("distance") & ""
                        Bus_NO = ds_Table.Tables("PNT_Bus").Rows(0)("Station") & ""
                    End If


                    TypeOT_ = ""

                    Try
                        ds_Table.Tables("TAP_BusChange").Clear()
                    Catch ex As Exception
                    End Try
                    ' A bus change for this date that is not marked deleted is read separately.
                    ' Its distance is kept in TypeOT_ and only replaces Unity inside the N/H/HD
                    ' cases below.
                    sqlStr = " SELECT " & _
                         "PNT_Bus.BusCode ," & _
                         "PNT_Bus.distance  ,PNT_BusStop.Station  " & _
                         "FROM   PNT_Bus INNER JOIN TAP_BusChange ON PNT_Bus.BusID = TAP_BusChange.BusIdNew " & _
                          "  LEFT OUTER JOIN  PNT_BusStop ON TAP_BusChange.StationID = PNT_BusStop.StationID " & _
                          " Where " & _
                         "TAP_BusChange.DateI ='" & ConvertDate(TDate.Date) & "' " & _
                         " and    TAP_BusChange.StatusDel=0 and  " & _
                         "TAP_BusChange.PersonID= " & dr_Per("PersonID")

                    da_Table.GetDataset(ds_Table, sqlStr, "TAP_BusChange", False)


                    If ds_Table.Tables("TAP_BusChange").Rows.Count > 0 Then
                        TypeOT_ = ds_Table.Tables("TAP_BusChange").Rows(0)("distance") & ""
                        ' A change row with no distance shows the station as "(-)"; otherwise the
                        ' change's station replaces the default station.
                        If ds_Table.Tables("TAP_BusChange").Rows(0)("distance") & "" = "" Then
                            Bus_NO = "(-)"
                        Else
                            Bus_NO = ds_Table.Tables("TAP_BusChange").Rows(0)("Station") & ""
                        End If

                    End If

                    ' Normal days (N) look up overtime rows of type 'E', and holidays (H, HD) rows
                    ' of type 'S'. Both require Approve='A' and StatusDel=0. Any other TypeOT
                    ' keeps the default bus distance even when a bus change exists.
                    Select Case dr_Per("TypeOT") & ""
                        Case "N"

                            Try
                                ds_Table.Tables("TAP_OTNormal").Clear()
                            Catch ex As Exception
                            End Try
                            sqlStr = "SELECT TAP_OTNormal.OT_TimeS, " & _
                                     "TAP_OTNormal.OT_TimeE, " & _
                                     "TAP_OTNormal.OT_TotalTime, " & _
                                     "PNT_Bus.distance " & _
                                     "FROM   TAP_OTNormal " & _
                                     "LEFT OUTER JOIN  PNT_Bus ON TAP_OTNormal.BusID = PNT_Bus.BusID  " & _
                                     "Where  TAP_OTNormal.TypeOT='E' and TAP_OTNormal.OT_Date ='" & ConvertDate(TDate) & "' " & _
                                     "and TAP_OTNormal.StatusDel=0 " & _
                                     " and  TAP_OTNormal.Approve='A' " & _
                                     "and  TAP_OTNormal.PersonID = " & dr_Per("PersonID")

                            da_Table.GetDataset(ds_Table, sqlStr, "TAP_OTNormal", False)

                            If ds_Table.Tables("TAP_OTNormal").Rows.Count > 0 Then
                                ' taxStr becomes "start - end" from the first approved overtime
                                ' row and is written as OT_Time.
                                taxStr = ds_Table.Tables("TAP_OTNormal").Rows(0)("OT_TimeS") & " - " & ds_Table.Tables("TAP_OTNormal").Rows(0)("OT_TimeE")
                                If ds_Table.Tables("TAP_OTNormal").Rows(0)("distance") & "" <> "" Then
                                    ' Distance precedence is bus change first, then the overtime's
                                    ' bus, then the default bus. For example, default "A", no
                                    ' change and overtime bus "B" gives "B"; adding a change "C"
                                    ' gives "C".
                                    If TypeOT_ <> "" Then
                                        Unity = TypeOT_ & ""
                                    Else
                                        Unity = ds_Table.Tables("TAP_OTNormal").Rows(0)("distance") & ""
                                    End If
                                Else
                                    If TypeOT_ <> "" Then
                                        Unity = TypeOT_ & ""
                                    End If
                                End If
                            Else
                                If TypeOT_ <> "" Then
                                    Unity = TypeOT_ & ""
                                End If
                            End If
                        ' This branch repeats the normal-day rules exactly, differing only in the
                        ' overtime type filter 'S'.
                        Case "H", "HD"

                            Try
                                ds_Table.Tables("TAP_OTNormal").Clear()
                            Catch ex As Exception
                            End Try
                            sqlStr = "SELECT TAP_OTNormal.OT_TimeS, " & _
                                     "TAP_OTNormal.OT_TimeE, " & _
                                     "TAP_OTNormal.OT_TotalTime, " & _
                                     "PNT_Bus.distance " & _
                                     "FROM   TAP_OTNormal " & _
                                     "LEFT OUTER JOIN  PNT_Bus ON TAP_OTNormal.BusID = PNT_Bus.BusID  " & _
                                     "Where  TAP_OTNormal.TypeOT='S' and TAP_OTNormal.OT_Date ='" & ConvertDate(TDate) & "' " & _
                                     "and TAP_OTNormal.StatusDel=0 " & _
                                     " and  TAP_OTNormal.Approve='A' " & _
                                     "and  TAP_OTNormal.PersonID = " & dr_Per("PersonID")

                            da_Table.GetDataset(ds_Table, sqlStr, "TAP_OTNormal", False)

                            If ds_Table.Tables("TAP_OTNormal").Rows.Count > 0 Then
                                taxStr = ds_Table.Tables("TAP_OTNormal").Rows(0)("OT_TimeS") & " - " & ds_Table.Tables("TAP_OTNormal").Rows(0)("OT_TimeE")
                                If ds_Table.Tables("TAP_OTNormal").Rows(0)("distance") & "" <> "" Then
                                    If TypeOT_ <> "" Then
                                        Unity = TypeOT_ & ""
                                    Else
                                        Unity = ds_Table.Tables("TAP_OTNormal").Rows(0)("distance") & ""
                                    End If
                                Else
                                    If TypeOT_ <> "" Then
                                        Unity = TypeOT_ & ""
                                    End If
                                End If
                            Else
                                If TypeOT_ <> "" Then
                                    Unity = TypeOT_ & ""
                                End If
                            End If
                    End Select

                    ' Every parameter is set for each processed person, even when the insert is
                    ' skipped, so each executed insert uses this person's values only.
                    cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                    cExecute.sqlParameter_Value("@p2", "DT", TDate)
                    cExecute.sqlParameter_Value("@p3", "NV", dr_Per("PersonCode") & "")

                    cExecute.sqlParameter_Value("@p4", "NV", dr_Per("Cmb1NameT") & "")
                    cExecute.sqlParameter_Value("@p5", "NV", dr_Per("Cmb2NameT") & "")
                    cExecute.sqlParameter_Value("@p6", "NV", dr_Per("Cmb3NameT") & "")
                    cExecute.sqlParameter_Value("@p7", "NV", dr_Per("Cmb4NameT") & "")
                    cExecute.sqlParameter_Value("@p8", "NV", dr_Per("Cmb5NameT") & "")
                    cExecute.sqlParameter_Value("@p9", "NV", dr_Per("Cmb6NameT") & "")
                    cExecute.sqlParameter_Value("@p10", "NV", dr_Per("NName") & "")
                    cExecute.sqlParameter_Value("@p11", "NM", dr_Per("PersonID"))
                    cExecute.sqlParameter_Value("@p12", "NV", dr_Per("ShiftCode") & "")
                    ' The day-type label is chosen from TypeOT; an empty or unknown value is
                    ' written as "-".
                    Select Case dr_Per("TypeOT") & ""
                        Case "N"
                            cExecute.sqlParameter_Value("@p13", "NV", "วันปกติ")
                        Case "H"
                            cExecute.sqlParameter_Value("@p13", "NV", "วันหยุด")
                        Case "HD"
                            cExecute.sqlParameter_Value("@p13", "NV", "วันหยุดประจำปี")
                        Case Else
                            cExecute.sqlParameter_Value("@p13", "NV", "-")
                    End Select

                    cExecute.sqlParameter_Value("@p14", "NV", Unity)
                    cExecute.sqlParameter_Value("@p15", "NV", taxStr)
                    cExecute.sqlParameter_Value("@p16", "NV", CkTime_Out)
                    ' A TypeNote is written only on a normal day with no clock-in, a known bus
                    ' distance, a ShiftCase 1 shift and ckNewday = 1. Every other row gets an
                    ' empty note.
                    If dr_Per("TypeOT") & "" = "N" Then
                        If CkTime_Out = "" And Unity <> "" And ShowAns = "เช้า" And ckNewday = 1 Then
                            ' If both CkTimeIn and CkTimeOut are False, the person is not required
                            ' to clock in or out: the note says so and the status is "1".
                            If (dr_Per("CkTimeIn") = False And dr_Per("CkTimeOut") = False) Then
                                cExecute.sqlParameter_Value("@p17", "NV", "ไม่ต้องบันทึกเวลา เข้า - ออก")
                                ckStatus = "1"
                            Else
                                ' Otherwise the missing-time note includes Day_Memo in brackets. A
                                ' memo under 350 characters is kept whole; one of 350 or more is
                                ' cut to its first 340 characters.
                                If Trim(dr_Per("Day_Memo") & "").Length < 350 Then
                                    cExecute.sqlParameter_Value("@p17", "NV", "ไม่มีการลงเวลา " & " [" & Trim(dr_Per("Day_Memo") & "") & "]")
                                Else
                                    cExecute.sqlParameter_Value("@p17", "NV", "ไม่มีการลงเวลา " & " [" & Trim(dr_Per("Day_Memo") & "").Substring(0, 340) & "]")

                                End If
                            End If
                        Else
                            cExecute.sqlParameter_Value("@p17", "NV", "")
                        End If
                    Else
                        cExecute.sqlParameter_Value("@p17", "NV", "")
                    End If
                    cExecute.sqlParameter_Value("@p18", "NV", TimeInOut)

                    ' Val turns an empty or non-numeric No_ofShift into 0 instead of raising an
                    ' error.
                    cExecute.sqlParameter_Value("@p19", "I", Val(dr_Per("No_ofShift") & ""))


                    ' GroupTime uses the overtime range when there is one, so overtime rows group
                    ' by their times and others by Day_MemoE.
                    If taxStr <> "" Then
                        Unit = taxStr
                    Else
                        Unit = TimeInOut
                    End If

                    ' The status rules are applied in order, and a later rule overrides an earlier
                    ' one. A clock-in sets "1" first.
                    If CkTime_Out <> "" Then
                        ckStatus = "1"
                    End If
                    ' On any non-normal day the status depends only on overtime: "0" without an
                    ' approved range and "1" with one. This overrides the clock-in rule above.
                    If dr_Per("TypeOT") & "" <> "N" Then
                        If taxStr = "" Then
                            ckStatus = "0"
                        Else
                            ckStatus = "1"
                        End If
                    End If

                    ' Normal-day rows with a distance and a non-ShiftCase-1 shift are always "1".
                    ' For example, N with no clock-in, a distance and ShiftCase 2 ends as "1"
                    ' whatever ckNewday is.
                    If dr_Per("TypeOT") & "" = "N" And Unity <> "" And ShowAns = "ดึก" Then
                        ckStatus = "1"

                    End If
                    ' A ShiftCase 1 shift with a distance is "1" when ckNewday = 2. With ckNewday
                    ' = 1 it depends on the branch above: "1" for not required to clock, otherwise
                    ' still "" unless a clock-in set it.
                    If dr_Per("TypeOT") & "" = "N" And Unity <> "" And ShowAns = "เช้า" And ckNewday = 2 Then
                        ckStatus = "1"
                    End If

                    cExecute.sqlParameter_Value("@p20", "NV", Unit)
                    cExecute.sqlParameter_Value("@p21", "NV", ckStatus)
                    cExecute.sqlParameter_Value("@p22", "NV", Bus_NO)
                    cExecute.sqlParameter_Value("@p23", "NV", CTel)
                    cExecute.sqlParameter_Value("@p24", "NV", ShowAns)

                    ' A person is inserted only when some distance was found (default bus, bus
                    ' change or overtime bus); people with no bus data are left out of the list.
                    If Unity <> "" Then
                        cExecute.ExecuteNonQuery()
                    End If
                End If
                ' dounit is incremented for every person, including those skipped for having no
                ' shift code or no distance.
                dounit = dounit + 1
            Next
            ' All inserts share one transaction and are committed together after the last person.
            cExecute.Commit()
        Catch ex As Exception
            ' Any error inside the loop rolls back every insert of this run. The delete was
            ' committed earlier, so the date is then left with no rows; the message shows the row
            ' position and the last station value.
            cExecute.Rollback()
            MsgBox("error:" & dounit & " " & ex.Message & " " & Bus_NO)
        End Try

        ' The progress groups are hidden on both the success and the failure path of the insert
        ' phase.
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub


End Class
