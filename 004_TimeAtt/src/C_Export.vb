' Writes fixed-layout attendance text files, one for each Cmb3Code that has active persons
' (ResignStatus=1), covering a date range. ExpotData lists the codes and calls ExportCSV once per
' code. ExportCSV overwrites <folder>\<code>.DAT and writes one line per TAM_TimeDay row in the
' range. Each day's punches become four-character in and out marks set by the shift code A, E1 or
' C1, and approved overtime from TAP_OTNormal can extend the out mark. Both methods clear and
' refill the class-level DataSets and Mydata objects, so overlapping calls on one instance would
' mix their rows.
Imports TimeAtt.ModulClass
Imports TimeAtt.M_Num


Public Class C_Export
    ''' <summary>
    ''' Holds the "Line" table of codes that ExpotData loops over. It lives as long as the instance,
    ''' so each call must clear it before filling it again.
    ''' </summary>
    Dim ds_export As New DataSet
    Dim da_export As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Holds both the "ExportLine" day rows and the "TAP_OTNormal" lookup. The lookup is refilled
    ''' while the loop walks ExportLine, which works because they are separate tables.
    ''' </summary>
    Dim ds_ExportLine As New DataSet
    Dim da_ExportLine As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Exports every active person's days from TDs to TDe into folder PFile, one file per Cmb3Code.
    ''' Only the date part of each bound is passed on, so times of day on the arguments have no
    ''' effect. Nothing catches errors around the loop, so a failure while exporting one code stops
    ''' the remaining codes, and files already written stay in place.
    ''' </summary>
    Public Function ExpotData(ByVal TDs As Date, ByVal TDe As Date, ByVal PFile As String)
        Try
            ' Empties codes left from an earlier call. On the first call the table does not exist
            ' yet, the indexer returns Nothing, and the resulting exception is swallowed here.
            ds_export.Tables("Line").Clear()
        Catch ex As Exception

        End Try
        ' DISTINCT yields each code once, so each .DAT file is created once per call. Persons with
        ' any other ResignStatus produce no file.
        sqlStr = "   SELECT DISTINCT  PNM_Cmb3.Cmb3Code " & _
                  "FROM  PNT_Person INNER JOIN  " & _
                  " PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID   " & _
                  " Where PNT_Person.ResignStatus=1    "

        da_export.GetDataset(ds_export, sqlStr, "Line", False)
        For Each dr As DataRow In ds_export.Tables("Line").Rows
            ' Appending an empty string turns a DBNull code into "", which would give a file named
            ' just ".DAT" in the folder.
            ExportCSV(dr("Cmb3Code") & "", TDs.Date, PFile, TDe.Date)
        Next
    End Function

    ''' <summary>
    ''' Writes one line per TAM_TimeDay row of line Tline whose WorkDay lies from DT to ET, ordered
    ''' by PersonCode. Docs is 01 for shift A, 02 for E1, 03 for C1 and -- otherwise. Each mark is
    ''' either ---- for a missing punch, a fixed start time, or a clock time cut to :00 or :30, and
    ''' approved overtime can push the out mark past the shift end.
    ''' </summary>
    Public Function ExportCSV(ByVal Tline As String, ByVal DT As Date, ByVal pathFile As String, ByVal ET As Date)
        ' FileMode.Create replaces an existing file of the same name, so a rerun overwrites
        ' instead of appending. FileShare.Read lets other processes read the file while it is
        ' written. The file is opened before the Try, so a failure here leaves nothing to close.
        Dim FSt As New System.IO.FileStream(pathFile & "\" & Tline & ".DAT", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        Dim Docs, In_Shift, Out_Shift As String
        ' Encoding.Default writes text in the current machine's ANSI code page, so the bytes
        ' produced depend on where the export runs.
        Dim SW As New System.IO.StreamWriter(FSt, System.Text.Encoding.Default)
        ' Everything after the file is opened sits inside this Try, so the Finally closes the file
        ' even when a query or conversion throws. There is no Catch, so the exception still
        ' reaches ExpotData.
        Try

        Dim tempD As Date
        tempD = DT
        Try
            ' Clears the previous line's day rows, swallowing the error raised on the first call
            ' when the table does not exist yet.
            ds_ExportLine.Tables("ExportLine").Clear()
        Catch ex As Exception

        End Try

        ' The test on Cmb3Code narrows the LEFT JOIN to PNM_Cmb3 so only persons of this line
        ' remain. Tline has its single quotes doubled before it enters the literal. Both WorkDay
        ' bounds are inclusive. The INNER JOIN drops persons who have no day rows.
        sqlStr = " SELECT TAM_TimeDay.WorkDay,PNT_Person.PersonId,PNT_Person.PersonCode," & _
                 " PNM_Initial.InitialT+' '+PNT_Person.FnameT+ ' '+ PNT_Person.LnameT  as Name_ , TAM_TimeDay.ShiftCode,  TAM_TimeDay.TimeIN,  " & _
                  "TAM_TimeDay.TimeOut   FROM   PNT_Person LEFT OUTER JOIN PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID LEFT OUTER JOIN" & _
                 " PNM_Cmb3 ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID INNER JOIN" & _
                 "  TAM_TimeDay ON PNT_Person.PersonID = TAM_TimeDay.PersonID  WHERE TAM_TimeDay.WorkDay >='" & ConvertDate(DT) & _
                 "' and TAM_TimeDay.WorkDay <='" & ConvertDate(ET) & "'" & _
                 " and  PNT_Person.ResignStatus=1  " & _
                  " and  PNM_Cmb3.Cmb3Code = '" & Replace(Tline, "'", "''") & "' " & _
                  " order by PNT_Person.PersonCode  "
        da_ExportLine.GetDataset(ds_ExportLine, sqlStr, "ExportLine", False)
        For Each dr As DataRow In ds_ExportLine.Tables("ExportLine").Rows
            ' ShiftCode A: an in punch up to hour 17 maps to 0800 or 1300. Out marks are measured
            ' against an overtime window that starts at 17:30, and without overtime they are
            ' capped at 1700.
            If dr("ShiftCode") = "A" Then
                Docs = "01"
                In_Shift = ""
                Out_Shift = ""
                ' Appending an empty string makes a DBNull punch compare as "". This gives four
                ' cases: neither punch, in only, out only, and both (the final Else).
                If (dr("TimeIN") & "") = "" And ((dr("TimeOut") & "") = "") Then
                    In_Shift = "----"
                    Out_Shift = "----"
                ElseIf (dr("TimeIN") & "") <> "" And ((dr("TimeOut") & "") = "") Then

                    ' Format yields text such as "0945", which VB converts to 945 for the numeric
                    ' comparison. So 09:45 and 10:00 give 0800, and 10:01 gives 1300. A punch at
                    ' 18:05 fails the hour test and leaves In_Shift empty.
                    If Hour(dr("TimeIN")) <= 17 Then
                        If Format(dr("TimeIn"), "HHmm") <= 1000 Then
                            In_Shift = "0800"
                        Else
                            In_Shift = "1300"
                        End If

                    End If
                    Out_Shift = "----"
                ElseIf (dr("TimeIN") & "") = "" And (dr("TimeOut") & "") <> "" Then
                    In_Shift = "----"
                    '=========== Ot ===================
                    Try
                        ' Clears the previous row's overtime lookup so this person and day are
                        ' judged only on their own TAP_OTNormal rows.
                        ds_ExportLine.Tables("TAP_OTNormal").Clear()
                    Catch ex As Exception

                    End Try
                    ' Finds approved ('A'), not deleted, type 'E' overtime for this person on the
                    ' row's WorkDay. Only the first matching row is used below.
                    sqlStr = "select TAP_OTNormal.*  FROM TAP_OTNormal" & _
                               " Where  TAP_OTNormal.TypeOT = 'E' and TAP_OTNormal.OT_Date = '" & ConvertDate(dr("WorkDay")) & "' " & _
                               " and TAP_OTNormal.StatusDel=0  and  Approve='A'" & _
                               " and  PersonID=" & dr("PersonID")

                    da_ExportLine.GetDataset(ds_ExportLine, sqlStr, "TAP_OTNormal", False)
                    If ds_ExportLine.Tables("TAP_OTNormal").Rows.Count > 0 Then
                        ' OT_TotalTime is split at ':' into hours and minutes. A value without a
                        ' colon has no second element, so the indexing throws and ends the whole
                        ' export.
                        Dim strOT() As String = Split(ds_ExportLine.Tables("TAP_OTNormal").Rows(0).Item("OT_TotalTime"), ":")
                        ' The overtime window starts at 17:30 on WorkDay, and TBegin_OT is its
                        ' end. With OT_TotalTime 2:15, 135 minutes are added and TBegin_OT is
                        ' 19:45.
                        Dim TimeD_OT As New Date(dr("WorkDay").year, dr("WorkDay").month, dr("WorkDay").day, 17, 30, 0)
                        Dim TBegin_OT As Date = TimeD_OT.AddMinutes(Val(strOT(0)) * 60 + Val(strOT(1)))

                        ' Leaving by 17:30 reports the clock time cut to the half hour. Leaving at
                        ' or after the overtime end reports that end time. Leaving inside the
                        ' window reports the cut clock time. With TBegin_OT 19:45, an out at 20:10
                        ' gives 1945 and an out at 18:50 gives 1830.
                        If dr("TimeOut") <= TimeD_OT Then
                            ' Hour returns an Integer, which is stored as text. Val turns it back
                            ' into a number so Format can pad it to two digits, so 9 becomes 09.
                            ' Minutes 0 to 30 give :00 and 31 to 59 give :30, so 16:30 gives 1600
                            ' and 16:31 gives 1630.
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        ElseIf dr("TimeOut") > TimeD_OT And dr("TimeOut") >= TBegin_OT Then
                            Out_Shift = Format(TBegin_OT, "HHmm")
                        ElseIf dr("TimeOut") > TimeD_OT And dr("TimeOut") < TBegin_OT Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        End If

                    Else
                        ' Without approved overtime the out mark is capped at 1700. An out at
                        ' 16:40 gives 1630, while any out from 17:00 on, such as 19:20, gives
                        ' 1700.
                        If Hour(dr("TimeOut")) < 17 Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        Else
                            Out_Shift = "1700"
                        End If
                    End If
                    '=================================

                Else
                    ' Both punches present: the in mark follows the in-only rule above, and the
                    ' out mark repeats the out-only overtime logic.
                    If Hour(dr("TimeIN")) <= 17 Then
                        If Format(dr("TimeIn"), "HHmm") <= 1000 Then
                            In_Shift = "0800"
                        Else
                            In_Shift = "1300"
                        End If
                    End If
                    '=========== Ot ===================
                    Try
                        ds_ExportLine.Tables("TAP_OTNormal").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = "select TAP_OTNormal.*  FROM TAP_OTNormal" & _
                               " Where  TAP_OTNormal.TypeOT = 'E' and TAP_OTNormal.OT_Date = '" & ConvertDate(dr("WorkDay")) & "' " & _
                               " and TAP_OTNormal.StatusDel=0  and  Approve='A'" & _
                               " and  PersonID=" & dr("PersonID")

                    ' The same overtime query as the out-only case, refilled for this person and
                    ' day.
                    da_ExportLine.GetDataset(ds_ExportLine, sqlStr, "TAP_OTNormal", False)
                    If ds_ExportLine.Tables("TAP_OTNormal").Rows.Count > 0 Then
                        Dim strOT() As String = Split(ds_ExportLine.Tables("TAP_OTNormal").Rows(0).Item("OT_TotalTime"), ":")
                        Dim TimeD_OT As New Date(dr("WorkDay").year, dr("WorkDay").month, dr("WorkDay").day, 17, 30, 0)
                        Dim TBegin_OT As Date = TimeD_OT.AddMinutes(Val(strOT(0)) * 60 + Val(strOT(1)))

                        If dr("TimeOut") <= TimeD_OT Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        ElseIf dr("TimeOut") > TimeD_OT And dr("TimeOut") >= TBegin_OT Then
                            Out_Shift = Format(TBegin_OT, "HHmm")
                        ElseIf dr("TimeOut") > TimeD_OT And dr("TimeOut") < TBegin_OT Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        End If

                    Else
                        If Hour(dr("TimeOut")) < 17 Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        Else
                            Out_Shift = "1700"
                        End If
                    End If
                    '=================================
                End If
            ElseIf dr("ShiftCode") = "E1" Then
                ' ShiftCode E1: in marks add an evening band, and out marks are measured against
                ' 05:30 on the day after WorkDay.
                Docs = "02"
                In_Shift = ""
                Out_Shift = ""
                '=========== เข้างาน===================
                If (dr("TimeIN") & "") = "" And ((dr("TimeOut") & "") = "") Then
                    In_Shift = "----"
                    Out_Shift = "----"
                ElseIf (dr("TimeIN") & "") <> "" And ((dr("TimeOut") & "") = "") Then

                    If Hour(dr("TimeIN")) <= 17 Then
                        If Format(dr("TimeIn"), "HHmm") <= 1000 Then
                            In_Shift = "0800"
                        Else
                            In_Shift = "1300"
                        End If
                    Else
                        ' For an in punch after hour 17, times up to 22:00 give 2000 and later
                        ' times give 0100, so 21:50 gives 2000 and 23:10 gives 0100. A punch just
                        ' after midnight has hour 0, takes the first branch and gives 0800.
                        If Format(dr("TimeIn"), "HHmm") <= 2200 Then
                            In_Shift = "2000"
                        Else
                            In_Shift = "0100"
                        End If
                    End If
                    Out_Shift = "----"
                ElseIf (dr("TimeIN") & "") = "" And (dr("TimeOut") & "") <> "" Then
                    In_Shift = "----"
                    '=========== Ot ===================
                    Try
                        ds_ExportLine.Tables("TAP_OTNormal").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = "select TAP_OTNormal.*  FROM TAP_OTNormal" & _
                               " Where  TAP_OTNormal.TypeOT = 'E' and TAP_OTNormal.OT_Date = '" & ConvertDate(dr("WorkDay")) & "' " & _
                               " and TAP_OTNormal.StatusDel=0  and  Approve='A'" & _
                               " and  PersonID=" & dr("PersonID")

                    da_ExportLine.GetDataset(ds_ExportLine, sqlStr, "TAP_OTNormal", False)
                    If ds_ExportLine.Tables("TAP_OTNormal").Rows.Count > 0 Then
                        Dim strOT() As String = Split(ds_ExportLine.Tables("TAP_OTNormal").Rows(0).Item("OT_TotalTime"), ":")
                        ' The overtime window starts at 05:30 the morning after WorkDay. With
                        ' OT_TotalTime 1:30, TBegin_OT is 07:00 that morning, so an out at 07:20
                        ' gives 0700.
                        Dim TimeD_OT As New Date(dr("WorkDay").year, dr("WorkDay").month, dr("WorkDay").day, 5, 30, 0)
                        TimeD_OT = TimeD_OT.AddDays(1)
                        Dim TBegin_OT As Date = TimeD_OT.AddMinutes(Val(strOT(0)) * 60 + Val(strOT(1)))

                        ' An out dated on WorkDay itself is earlier than the next day's 05:30, so
                        ' it takes this branch and is reported as the cut clock time.
                        If dr("TimeOut") <= TimeD_OT Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        ElseIf dr("TimeOut") > TimeD_OT And dr("TimeOut") >= TBegin_OT Then
                            Out_Shift = Format(TBegin_OT, "HHmm")
                        ElseIf dr("TimeOut") > TimeD_OT And dr("TimeOut") < TBegin_OT Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        End If

                    Else
                        ' Without overtime only the hour is tested, not the date. Hours 0 to 4
                        ' give the cut time, so 04:10 gives 0400. Any other hour, including an
                        ' evening out on WorkDay, gives 0500.
                        If Hour(dr("TimeOut")) < 5 Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        Else
                            Out_Shift = "0500"
                        End If
                    End If
                    '=================================

                Else
                    ' Both punches present: in mark as in the E1 in-only case, out mark as in the
                    ' E1 out-only case.
                    If Hour(dr("TimeIN")) <= 17 Then
                        If Format(dr("TimeIn"), "HHmm") <= 1000 Then
                            In_Shift = "0800"
                        Else
                            In_Shift = "1300"
                        End If
                    Else
                        If Format(dr("TimeIn"), "HHmm") <= 2200 Then
                            In_Shift = "2000"
                        Else
                            In_Shift = "0100"
                        End If
                    End If
                    '=========== Ot ===================
                    Try
                        ds_ExportLine.Tables("TAP_OTNormal").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = "select TAP_OTNormal.*  FROM TAP_OTNormal" & _
                               " Where  TAP_OTNormal.TypeOT = 'E' and TAP_OTNormal.OT_Date = '" & ConvertDate(dr("WorkDay")) & "' " & _
                               " and TAP_OTNormal.StatusDel=0  and  Approve='A'" & _
                               " and  PersonID=" & dr("PersonID")

                    da_ExportLine.GetDataset(ds_ExportLine, sqlStr, "TAP_OTNormal", False)
                    If ds_ExportLine.Tables("TAP_OTNormal").Rows.Count > 0 Then
                        Dim strOT() As String = Split(ds_ExportLine.Tables("TAP_OTNormal").Rows(0).Item("OT_TotalTime"), ":")
                        Dim TimeD_OT As New Date(dr("WorkDay").year, dr("WorkDay").month, dr("WorkDay").day, 5, 30, 0)
                        TimeD_OT = TimeD_OT.AddDays(1)
                        Dim TBegin_OT As Date = TimeD_OT.AddMinutes(Val(strOT(0)) * 60 + Val(strOT(1)))

                        If dr("TimeOut") <= TimeD_OT Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        ElseIf dr("TimeOut") > TimeD_OT And dr("TimeOut") >= TBegin_OT Then
                            Out_Shift = Format(TBegin_OT, "HHmm")
                        ElseIf dr("TimeOut") > TimeD_OT And dr("TimeOut") < TBegin_OT Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        End If

                    Else
                        If Hour(dr("TimeOut")) < 5 Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        Else
                            Out_Shift = "0500"
                        End If
                    End If
                    '=================================
                End If
            ElseIf dr("ShiftCode") = "C1" Then
                ' ShiftCode C1: an in punch up to 12:01 gives 1200, and any later punch is written
                ' as its own time. Out marks are measured against 21:30 on WorkDay and capped at
                ' 2100 without overtime.
                Docs = "03"
                In_Shift = ""
                Out_Shift = ""
                If (dr("TimeIN") & "") = "" And ((dr("TimeOut") & "") = "") Then
                    In_Shift = "----"
                    Out_Shift = "----"
                ElseIf (dr("TimeIN") & "") <> "" And ((dr("TimeOut") & "") = "") Then
                    ' 12:01 compares as 1201 and still maps to 1200. 12:02 is written as 1202 and
                    ' 14:15 as 1415. Format "HHmm" always gives four digits.
                    If Hour(dr("TimeIN")) <= 12 Then
                        If Format(dr("TimeIn"), "HHmm") <= 1201 Then
                            In_Shift = "1200"
                        Else
                            In_Shift = Format(dr("TimeIn"), "HHmm")
                        End If
                    Else
                        In_Shift = Format(dr("TimeIn"), "HHmm")
                    End If
                    Out_Shift = "----"
                ElseIf (dr("TimeIN") & "") = "" And (dr("TimeOut") & "") <> "" Then
                    In_Shift = "----"
                    '=========== Ot ===================
                    Try
                        ds_ExportLine.Tables("TAP_OTNormal").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = "select TAP_OTNormal.*  FROM TAP_OTNormal" & _
                               " Where  TAP_OTNormal.TypeOT = 'E' and TAP_OTNormal.OT_Date = '" & ConvertDate(dr("WorkDay")) & "' " & _
                               " and TAP_OTNormal.StatusDel=0  and  Approve='A'" & _
                               " and  PersonID=" & dr("PersonID")

                    da_ExportLine.GetDataset(ds_ExportLine, sqlStr, "TAP_OTNormal", False)
                    If ds_ExportLine.Tables("TAP_OTNormal").Rows.Count > 0 Then
                        Dim strOT() As String = Split(ds_ExportLine.Tables("TAP_OTNormal").Rows(0).Item("OT_TotalTime"), ":")
                        ' With OT_TotalTime 2:00, TBegin_OT is 23:30. An out at 23:45 then gives
                        ' 2330, and one at 22:40 gives 2230.
                        Dim TimeD_OT As New Date(dr("WorkDay").year, dr("WorkDay").month, dr("WorkDay").day, 21, 30, 0)
                        Dim TBegin_OT As Date = TimeD_OT.AddMinutes(Val(strOT(0)) * 60 + Val(strOT(1)))

                        If dr("TimeOut") <= TimeD_OT Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        ElseIf dr("TimeOut") > TimeD_OT And dr("TimeOut") >= TBegin_OT Then
                            Out_Shift = Format(TBegin_OT, "HHmm")
                        ElseIf dr("TimeOut") > TimeD_OT And dr("TimeOut") < TBegin_OT Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        End If
                    Else
                        ' Without overtime, any out from 21:00 on gives 2100, and earlier outs
                        ' such as 20:35 give 2030.
                        If Hour(dr("TimeOut")) < 21 Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        Else
                            Out_Shift = "2100"
                        End If
                    End If
                    '=================================
                Else
                    ' Both punches present: in rule as in the C1 in-only case, out logic as in the
                    ' C1 out-only case.
                    If Hour(dr("TimeIN")) <= 12 Then
                        If Format(dr("TimeIn"), "HHmm") <= 1201 Then
                            In_Shift = "1200"
                        Else
                            In_Shift = Format(dr("TimeIn"), "HHmm")
                        End If
                    Else
                        In_Shift = Format(dr("TimeIn"), "HHmm")
                    End If
                    '=========== Ot ===================
                    Try
                        ds_ExportLine.Tables("TAP_OTNormal").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = "select TAP_OTNormal.*  FROM TAP_OTNormal" & _
                               " Where  TAP_OTNormal.TypeOT = 'E' and TAP_OTNormal.OT_Date = '" & ConvertDate(dr("WorkDay")) & "' " & _
                               " and TAP_OTNormal.StatusDel=0  and  Approve='A'" & _
                               " and  PersonID=" & dr("PersonID")

                    da_ExportLine.GetDataset(ds_ExportLine, sqlStr, "TAP_OTNormal", False)
                    If ds_ExportLine.Tables("TAP_OTNormal").Rows.Count > 0 Then
                        Dim strOT() As String = Split(ds_ExportLine.Tables("TAP_OTNormal").Rows(0).Item("OT_TotalTime"), ":")
                        Dim TimeD_OT As New Date(dr("WorkDay").year, dr("WorkDay").month, dr("WorkDay").day, 21, 30, 0)
                        Dim TBegin_OT As Date = TimeD_OT.AddMinutes(Val(strOT(0)) * 60 + Val(strOT(1)))

                        If dr("TimeOut") <= TimeD_OT Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        ElseIf dr("TimeOut") > TimeD_OT And dr("TimeOut") >= TBegin_OT Then
                            Out_Shift = Format(TBegin_OT, "HHmm")
                        ElseIf dr("TimeOut") > TimeD_OT And dr("TimeOut") < TBegin_OT Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        End If
                    Else
                        If Hour(dr("TimeOut")) < 21 Then
                            Out_Shift = Hour(dr("TimeOut"))
                            If Minute(dr("TimeOut")) <= 30 Then
                                Out_Shift = Format(Val(Out_Shift), "00") & "00"
                            Else
                                Out_Shift = Format(Val(Out_Shift), "00") & "30"
                            End If
                        Else
                            Out_Shift = "2100"
                        End If
                    End If
                    '=================================
                End If
            Else
                ' Any other shift code writes "--" as Docs. Only a day with no punches gets ----
                ' marks, and a day with punches leaves both marks empty.
                Docs = "--"
                In_Shift = ""
                Out_Shift = ""
                If (dr("TimeIN") & "") = "" And ((dr("TimeOut") & "") = "") Then
                    In_Shift = "----"
                    Out_Shift = "----"
                End If
            End If


            ' Appending an empty string replaces a Nothing value with "", so the PadRight calls
            ' below never run on Nothing.
            Tline += ""
            Docs += ""
            In_Shift += ""
            Out_Shift += ""
            If DT <> tempD Then
                tempD = tempD
            Else
                tempD = DT
            End If
            ' The written date comes from WorkDay of the record. tempD starts at DT, moves one day
            ' forward per record, and goes back to DT after reaching ET.
            Dim WDate As String = Format(dr("WorkDay"), "yyyyMMdd")
            ' Record layout: Tline padded to 6 characters, Docs to 2, PersonCode to 10, then
            ' WorkDay as yyyyMMdd and the two marks unpadded. PadRight never cuts longer values,
            ' and an empty mark shortens the line, so fixed positions hold only while every field
            ' fits. Line L1, shift A, person 12345, in 08:55 and out 17:10 without overtime gives
            ' "L1    0112345     " followed by the date and "08001700".
            SW.WriteLine((Tline.PadRight(6, " ") & "").ToString & (Docs.PadRight(2, " ") & "").ToString & (dr("Personcode").PadRight(10, " ")) & "" & WDate & "" & In_Shift & "" & Out_Shift)
            If tempD >= ET Then
                tempD = DT
            Else
                tempD = tempD.AddDays(1)
            End If

        Next

        Finally
        ' Closing the writer flushes its buffered text to the file. This runs whether the loop
        ' finished or threw.
        SW.Close()
        FSt.Close()
        End Try
    End Function
End Class
