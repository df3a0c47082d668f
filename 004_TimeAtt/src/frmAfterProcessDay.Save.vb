' Saves the user's edits to one employee's daily time rows, then reprocesses the affected days. It
' walks every modified row of the DataLoad table and compares each column's original and current
' values. Changed pay, OT, deduction, memo and work-hour fields go to TAP_TmpSpecial as an insert,
' with an update as the fallback. The per-day pay-OT flag, the automatic OT flags and the SPS note
' go to their own holding tables. Each edited day on or after the lock date is then rerun through
' one reused frmProcessDay instance, and CkloadData is called at the end.
Partial Public Class frmAfterProcessDay
    Inherits System.Windows.Forms.Form

    Public Sub Save()
        ' The start-date picker is the default lock date. It stays in use when no config row
        ' exists or its Date_LockProcess cannot be read.
        Dim WorkDayCk As Date = ccbStart.Value
        Try
            ' The rows are cleared so that Rows(0) below can only be the freshly loaded row. The
            ' Try absorbs the error when ds_Table has no such table yet, for example on the first
            ' call.
            ds_Table.Tables("TAM_ConFigProcessTime").Rows.Clear()
        Catch ex As Exception
        End Try
        ' TOP 1 with ORDER BY ID_ DESC picks the newest config row for the logged-in company.
        sqlStr = " select top 1 * from  TAM_ConFigProcessTime  Where  ID_Company= " & LoginTime.ID_Company & "   order by ID_ DESC "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConFigProcessTime", False)
        If ds_Table.Tables("TAM_ConFigProcessTime").Rows.Count > 0 Then
            Try
                ' A null or non-date Date_LockProcess raises here, and the Catch falls back to the
                ' start-date picker.
                WorkDayCk = ds_Table.Tables("TAM_ConFigProcessTime").Rows(0)("Date_LockProcess")
            Catch ex As Exception
                WorkDayCk = ccbStart.Value
            End Try
        End If
        ' One instance is created up front and reused for every day that is reprocessed. It is
        ' disposed after the loop.
        Dim frmChildAutoProcess As New frmProcessDay
        ' Only indices 1 and 2 are used: 1 holds the original OTA value and 2 the current one. CkB
        ' does the same for OTB.
        Dim Ck(2) As Boolean
        Dim CkB(2) As Boolean
        ' This runs before the DataView is built, so that the view below sees edits already
        ' committed to DataLoad.
        gexTime.UpdateData()
        Dim DataE As New DataView(ds_DataLoad.Tables("DataLoad"))
        ' ModifiedCurrent keeps only edited rows, showing their current values, while Row(...,
        ' Original) still exposes the values before the edit. Added and unchanged rows are skipped
        ' entirely.
        DataE.RowStateFilter = DataViewRowState.ModifiedCurrent
        xgp2.Visible = True

        ' Every modified row reaches the ckpayOT, OTA/OTB, Note_SPS and reprocess steps below.
        ' Only the TAP_TmpSpecial write depends on the big change test.
        For i As Integer = 0 To DataE.Count - 1
            ' Numeric columns are compared through Val of the value appended to an empty string.
            ' Because DBNull & "" gives "" and Val("") is 0, null and 0 count as equal: an
            ' original DBNull and a current 0 give 0 = 0, so that is no change. Day_Memo,
            ' C_DayInc_S and tmp_7 are compared as strings, so null and "" are also equal.
            If ((Val(DataE(i).Row("Beforce_TimeOut_Break", DataRowVersion.Original) & "") <> Val(DataE(i).Row("Beforce_TimeOut_Break") & ""))) _
            Or ((Val(DataE(i).Row("Late_TimeIn_Break", DataRowVersion.Original) & "") <> Val(DataE(i).Row("Late_TimeIn_Break") & ""))) _
            Or ((Val(DataE(i).Row("Beforce_TimeOut", DataRowVersion.Original) & "") <> Val(DataE(i).Row("Beforce_TimeOut") & ""))) _
            Or ((Val(DataE(i).Row("Late_TimeIn", DataRowVersion.Original) & "") <> Val(DataE(i).Row("Late_TimeIn") & ""))) _
            Or ((Val(DataE(i).Row("Day_Special", DataRowVersion.Original) & "") <> Val(DataE(i).Row("Day_Special") & ""))) _
            Or ((Val(DataE(i).Row("Day_Food_OverOT", DataRowVersion.Original) & "") <> Val(DataE(i).Row("Day_Food_OverOT") & ""))) _
            Or ((Val(DataE(i).Row("Day_FoodOT", DataRowVersion.Original) & "") <> Val(DataE(i).Row("Day_FoodOT") & ""))) _
            Or ((Val(DataE(i).Row("Day_Food", DataRowVersion.Original) & "") <> Val(DataE(i).Row("Day_Food") & ""))) _
            Or ((Val(DataE(i).Row("Day_Wages_OverOT", DataRowVersion.Original) & "") <> Val(DataE(i).Row("Day_Wages_OverOT") & ""))) _
            Or ((Val(DataE(i).Row("Day_WagesOT", DataRowVersion.Original) & "") <> Val(DataE(i).Row("Day_WagesOT") & ""))) _
            Or ((Val(DataE(i).Row("Day_Wages", DataRowVersion.Original) & "") <> Val(DataE(i).Row("Day_Wages") & ""))) _
            Or ((Val(DataE(i).Row("OTH1", DataRowVersion.Original) & "") <> Val(DataE(i).Row("OTH1") & ""))) _
            Or ((Val(DataE(i).Row("OTH2", DataRowVersion.Original) & "") <> Val(DataE(i).Row("OTH2") & ""))) _
            Or ((Val(DataE(i).Row("OTH3", DataRowVersion.Original) & "") <> Val(DataE(i).Row("OTH3") & ""))) _
            Or ((Val(DataE(i).Row("OTH4", DataRowVersion.Original) & "") <> Val(DataE(i).Row("OTH4") & ""))) _
            Or ((Val(DataE(i).Row("OTH5", DataRowVersion.Original) & "") <> Val(DataE(i).Row("OTH5") & ""))) _
            Or ((Val(DataE(i).Row("OTH6", DataRowVersion.Original) & "") <> Val(DataE(i).Row("OTH6") & ""))) _
            Or ((Val(DataE(i).Row("Special1", DataRowVersion.Original) & "") <> Val(DataE(i).Row("Special1") & ""))) _
            Or ((Val(DataE(i).Row("Special2", DataRowVersion.Original) & "") <> Val(DataE(i).Row("Special2") & ""))) _
            Or ((Val(DataE(i).Row("Special3", DataRowVersion.Original) & "") <> Val(DataE(i).Row("Special3") & ""))) _
            Or ((Val(DataE(i).Row("Special4", DataRowVersion.Original) & "") <> Val(DataE(i).Row("Special4") & ""))) _
            Or ((Val(DataE(i).Row("OTH6B", DataRowVersion.Original) & "") <> Val(DataE(i).Row("OTH6B") & ""))) _
            Or ((Val(DataE(i).Row("OTHB", DataRowVersion.Original) & "") <> Val(DataE(i).Row("OTHB") & ""))) Or _
            DataE(i).Row("Day_Memo", DataRowVersion.Original) & "" <> DataE(i).Row("Day_Memo") & "" Or DataE(i).Row("C_DayInc_S", DataRowVersion.Original) & "" <> DataE(i).Row("C_DayInc_S") & "" Or _
            DataE(i).Row("tmp_7", DataRowVersion.Original) & "" <> DataE(i).Row("tmp_7") & "" _
            Then


                ' Each row gets a fresh connExecute with its own transaction. The write sequence
                ' is sqlStr, cmdConnection, Transaction, parameters, ExecuteNonQuery, then Commit.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                Try

                    ' PersonID is written straight into the SQL text, and the other 31 columns are
                    ' "?" markers filled by @p1 to @p31 in order. In this mapping, OTH1 to OTH6
                    ' land in OT1 to OT6, Day_Memo in Meno_, C_DayInc_S in WorkHour and No_ofShift
                    ' in CK_ShiftOrder2.
                    cmdsqlStr = " INSERT INTO   TAP_TmpSpecial (PersonID, Date_OTSpecial,OT1,OT2,OT3,OT4,OT5,OT6 " _
                                 & ",Special1,Special2,Special3,Special4,Day_Wages,Day_WagesOT " _
                                 & ",Day_Wages_OverOT,Day_Food,Day_FoodOT,Day_Food_OverOT " _
                                 & ",Day_Special,Late_TimeIn,Beforce_TimeOut,OTH6B,OTHB,Meno_,WorkHour,Late_TimeIn_Cut,Beforce_TimeOut_Cut " _
                                & ",Beforce_TimeOut_Break , Late_TimeIn_Break ,tmp_7 ,CK_ShiftOrder2,UserObmevik )" _
                                 & " VALUES(" & DataE(i)("personid") & ",? ,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()

                    cExecute.sqlParameter_Value("@p1", "D", DataE(i)("WorkDay"))
                    cExecute.sqlParameter_Value("@p2", "F", Val(DataE(i)("OTH1") & ""))
                    cExecute.sqlParameter_Value("@p3", "F", Val(DataE(i)("OTH2") & ""))
                    cExecute.sqlParameter_Value("@p4", "F", Val(DataE(i)("OTH3") & ""))
                    cExecute.sqlParameter_Value("@p5", "F", Val(DataE(i)("OTH4") & ""))
                    cExecute.sqlParameter_Value("@p6", "F", Val(DataE(i)("OTH5") & ""))
                    cExecute.sqlParameter_Value("@p7", "F", Val(DataE(i)("OTH6") & ""))

                    cExecute.sqlParameter_Value("@p8", "F", Val(DataE(i)("Special1") & ""))
                    cExecute.sqlParameter_Value("@p9", "F", Val(DataE(i)("Special2") & ""))
                    cExecute.sqlParameter_Value("@p10", "F", Val(DataE(i)("Special3") & ""))
                    cExecute.sqlParameter_Value("@p11", "F", Val(DataE(i)("Special4") & ""))
                    cExecute.sqlParameter_Value("@p12", "F", Val(DataE(i)("Day_Wages") & ""))
                    cExecute.sqlParameter_Value("@p13", "F", Val(DataE(i)("Day_WagesOT") & ""))
                    cExecute.sqlParameter_Value("@p14", "F", Val(DataE(i)("Day_Wages_OverOT") & ""))
                    cExecute.sqlParameter_Value("@p15", "F", Val(DataE(i)("Day_Food") & ""))
                    cExecute.sqlParameter_Value("@p16", "F", Val(DataE(i)("Day_FoodOT") & ""))
                    cExecute.sqlParameter_Value("@p17", "F", Val(DataE(i)("Day_Food_OverOT") & ""))

                    cExecute.sqlParameter_Value("@p18", "F", Val(DataE(i)("Day_Special") & ""))
                    cExecute.sqlParameter_Value("@p19", "I", Val(DataE(i)("Late_TimeIn") & ""))
                    cExecute.sqlParameter_Value("@p20", "I", Val(DataE(i)("Beforce_TimeOut") & ""))
                    cExecute.sqlParameter_Value("@p21", "F", Val(DataE(i)("OTH6B") & ""))
                    cExecute.sqlParameter_Value("@p22", "F", Val(DataE(i)("OTHB") & ""))
                    cExecute.sqlParameter_Value("@p23", "NV", DataE(i)("Day_Memo") & "")
                    ' WorkHour receives C_DayInc_S only when that field itself was edited;
                    ' otherwise an empty string is inserted.
                    If DataE(i).Row("C_DayInc_S", DataRowVersion.Original) & "" <> DataE(i).Row("C_DayInc_S") & "" Then
                        cExecute.sqlParameter_Value("@p24", "NV", DataE(i)("C_DayInc_S") & "")
                    Else
                        cExecute.sqlParameter_Value("@p24", "NV", "")
                    End If

                    cExecute.sqlParameter_Value("@p25", "I", Val(DataE(i)("Late_TimeIn_Cut") & ""))
                    cExecute.sqlParameter_Value("@p26", "I", Val(DataE(i)("Beforce_TimeOut_Cut") & ""))
                    cExecute.sqlParameter_Value("@p27", "I", Val(DataE(i)("Beforce_TimeOut_Break") & ""))
                    cExecute.sqlParameter_Value("@p28", "I", Val(DataE(i)("Late_TimeIn_Break") & ""))
                    cExecute.sqlParameter_Value("@p29", "F", Val(DataE(i)("tmp_7") & ""))
                    cExecute.sqlParameter_Value("@p30", "NV", DataE(i)("No_ofShift") & "")
                    ' The audit stamp is the user name, two spaces, then the current date and time
                    ' as text.
                    cExecute.sqlParameter_Value("@p31", "NV", LoginTime.L_User & "  " & Now)
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    cExecute = Nothing

                Catch ex As Exception
                    ' Any failure of the insert is rolled back and retried as an update of the
                    ' existing row. That row is matched on shift (CK_ShiftOrder2), day and person.
                    cExecute.Rollback()

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' This only builds an optional fragment. The next statement appends it to the
                    ' full UPDATE text, so WorkHour is overwritten only when C_DayInc_S changed.
                    If DataE(i).Row("C_DayInc_S", DataRowVersion.Original) & "" <> DataE(i).Row("C_DayInc_S") & "" Then
                        cmdsqlStr = " ,WorkHour=? "
                    Else
                        cmdsqlStr = " "
                    End If
                    Try
                        ' tmp_7 is written into the SQL as a number instead of a marker. The
                        ' statement therefore has 28 markers when WorkHour is included and 27 when
                        ' it is not: 26 fixed, plus WorkHour if present, plus UserObmevik and
                        ' CK_ShiftOrder2.
                        cmdsqlStr = " Update  TAP_TmpSpecial set " _
                        & " OT1 =? , OT2 =?  , OT3 =?  , OT4 =?  , OT5 =? , OT6 =?  , Special1=?,Special2=?,Special3=?,Special4 =?" _
                        & " , Day_Wages=?,Day_WagesOT=? ,Day_Wages_OverOT=?,Day_Food=?,Day_FoodOT=?,Day_Food_OverOT=? ,Day_Special=?" _
                        & ",Late_TimeIn=?,Beforce_TimeOut=? ,OTH6B=?,OTHB=? " _
                         & ",Meno_=? " _
                         & ",     Late_TimeIn_Cut=?,Beforce_TimeOut_Cut=? ,Beforce_TimeOut_Break=? , Late_TimeIn_Break =? " & cmdsqlStr _
                         & " ,tmp_7=" & Val(DataE(i)("tmp_7") & "") _
                         & " ,UserObmevik=? " _
                         & "      Where CK_ShiftOrder2=?   and  Date_OTSpecial ='" & ConvertDate(CDate(DataE(i)("WorkDay"))) & "' and   PersonID = " & DataE(i)("personid") & ""
                        cExecute.sqlStr = cmdsqlStr

                        cExecute.cmdConnection()
                        cExecute.Transaction()

                        cExecute.sqlParameter_Value("@p1", "F", Val(DataE(i)("OTH1") & ""))
                        cExecute.sqlParameter_Value("@p2", "F", Val(DataE(i)("OTH2") & ""))
                        cExecute.sqlParameter_Value("@p3", "F", Val(DataE(i)("OTH3") & ""))
                        cExecute.sqlParameter_Value("@p4", "F", Val(DataE(i)("OTH4") & ""))
                        cExecute.sqlParameter_Value("@p5", "F", Val(DataE(i)("OTH5") & ""))
                        cExecute.sqlParameter_Value("@p6", "F", Val(DataE(i)("OTH6") & ""))

                        cExecute.sqlParameter_Value("@p7", "F", Val(DataE(i)("Special1") & ""))
                        cExecute.sqlParameter_Value("@p8", "F", Val(DataE(i)("Special2") & ""))
                        cExecute.sqlParameter_Value("@p9", "F", Val(DataE(i)("Special3") & ""))
                        cExecute.sqlParameter_Value("@p10", "F", Val(DataE(i)("Special4") & ""))

                        cExecute.sqlParameter_Value("@p11", "F", Val(DataE(i)("Day_Wages") & ""))
                        cExecute.sqlParameter_Value("@p12", "F", Val(DataE(i)("Day_WagesOT") & ""))
                        cExecute.sqlParameter_Value("@p13", "F", Val(DataE(i)("Day_Wages_OverOT") & ""))

                        cExecute.sqlParameter_Value("@p14", "F", Val(DataE(i)("Day_Food") & ""))
                        cExecute.sqlParameter_Value("@p15", "F", Val(DataE(i)("Day_FoodOT") & ""))
                        cExecute.sqlParameter_Value("@p16", "F", Val(DataE(i)("Day_Food_OverOT") & ""))

                        cExecute.sqlParameter_Value("@p17", "F", Val(DataE(i)("Day_Special") & ""))
                        cExecute.sqlParameter_Value("@p18", "I", Val(DataE(i)("Late_TimeIn") & ""))
                        cExecute.sqlParameter_Value("@p19", "I", Val(DataE(i)("Beforce_TimeOut") & ""))

                        cExecute.sqlParameter_Value("@p20", "F", Val(DataE(i)("OTH6B") & ""))
                        cExecute.sqlParameter_Value("@p21", "F", Val(DataE(i)("OTHB") & ""))
                        cExecute.sqlParameter_Value("@p22", "NV", DataE(i)("Day_Memo") & "")
                        cExecute.sqlParameter_Value("@p23", "I", Val(DataE(i)("Late_TimeIn_Cut") & ""))
                        cExecute.sqlParameter_Value("@p24", "I", Val(DataE(i)("Beforce_TimeOut_Cut") & ""))
                        cExecute.sqlParameter_Value("@p25", "I", Val(DataE(i)("Beforce_TimeOut_Break") & ""))
                        cExecute.sqlParameter_Value("@p26", "I", Val(DataE(i)("Late_TimeIn_Break") & ""))


                        ' The parameter list has to follow marker order. When WorkHour is left
                        ' out, @p27 is never added, so @p28 and @p29 fill the last two markers,
                        ' UserObmevik and CK_ShiftOrder2.
                        If DataE(i).Row("C_DayInc_S", DataRowVersion.Original) & "" <> DataE(i).Row("C_DayInc_S") & "" Then
                            cExecute.sqlParameter_Value("@p27", "NV", DataE(i)("C_DayInc_S") & "")
                        Else

                        End If
                        cExecute.sqlParameter_Value("@p28", "NV", LoginTime.L_User & "  " & Now)
                        cExecute.sqlParameter_Value("@p29", "NV", DataE(i)("No_ofShift") & "")

                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing

                    Catch ex2 As Exception
                        cExecute.Rollback()
                        ' The message shows the day as dd/MM/yy with the error. Processing then
                        ' continues with the remaining steps for this row and the following rows.
                        MsgBox(Format(DataE(i)("WorkDay"), "dd/MM/yy") & " : " & ex2.Message, MsgBoxStyle.Critical)
                    End Try

                End Try


            End If

            ' This runs for every modified row, outside any transaction. A failed insert or delete
            ' is silently ignored.
            cExecute = New connExecute("")
            ' When checked, a marker row for the person and day is inserted; when unchecked, that
            ' marker is deleted. A duplicate insert simply fails into the empty Catch.
            If DataE(i)("ckpayOT") Then
                Try
                    cmdsqlStr = " INSERT INTO  TAP_TmpCkpayoT(personID,WorkDay ) VALUES(" & DataE(i)("personid") & ",?)"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()

                    cExecute.sqlParameter_Value("@p1", "D", DataE(i)("WorkDay"))
                    cExecute.ExecuteNonQuery()
                    cExecute = Nothing
                Catch ex As Exception
                End Try
            Else
                Try
                    cmdsqlStr = " Delete From TAP_TmpCkpayoT Where  PersonID=" & DataE(i)("personid") & "  and   WorkDay  = '" & ConvertDate(CDate(DataE(i)("WorkDay"))) & "' "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                    cExecute = Nothing
                Catch ex As Exception
                End Try
            End If

            ' Automatic OT flags are only handled for process types 116 and 14.
            If LoginTime.TypeProcess = 116 Or LoginTime.TypeProcess = 14 Then
                ' For both OTA and OTB, a null original or current value is treated as False.
                If IsDBNull(DataE(i).Row("OTA", DataRowVersion.Original)) Then
                    Ck(1) = False
                Else
                    Ck(1) = DataE(i).Row("OTA", DataRowVersion.Original)

                End If
                If IsDBNull(DataE(i).Row("OTA")) Then
                    Ck(2) = False
                Else
                    Ck(2) = DataE(i).Row("OTA")
                End If
                If IsDBNull(DataE(i).Row("OTB", DataRowVersion.Original)) Then
                    CkB(1) = False
                Else
                    CkB(1) = DataE(i).Row("OTB", DataRowVersion.Original)
                End If
                If IsDBNull(DataE(i).Row("OTB")) Then
                    CkB(2) = False
                Else
                    CkB(2) = DataE(i).Row("OTB")
                End If
                ' This acts only when OTA or OTB was toggled. VB turns True into -1 in CInt, so
                ' changing OTB from off to on with OTA left off logs "(B)0/-1,(A)0/0".
                If Ck(1) <> Ck(2) Or (CkB(1) <> CkB(2)) Then
                    UpdateLogfile("OT Auto(Day)", Format(DataE(i)("WorkDay"), "dd/MM/yy"), "(B)" & CInt(CkB(1)) & "/" & CInt(CkB(2)) & ",(A)" & CInt(Ck(1)) & "/" & CInt(Ck(2)), lblName.Text)
                    cExecute = New connExecute("")
                    ' If either flag is now on, the row is inserted, or updated when the insert
                    ' fails. If both are off, the row is deleted.
                    If Ck(2) Or CkB(2) Then
                        Try
                            cmdsqlStr = " INSERT INTO  TAP_TmpOTAutobyDay(personID,Date_,OTB,OTA ) VALUES(" & DataE(i)("personid") & ",?,?,?)"
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()

                            cExecute.sqlParameter_Value("@p1", "D", DataE(i)("WorkDay"))
                            cExecute.sqlParameter_Value("@p2", "B", CkB(2))
                            cExecute.sqlParameter_Value("@p3", "B", Ck(2))
                            cExecute.ExecuteNonQuery()
                            cExecute = Nothing
                        Catch ex As Exception
                            cmdsqlStr = " update  TAP_TmpOTAutobyDay  set OTB=? ,OTA=?   Where  PersonID=" & DataE(i)("personid") & "  and   Date_  = '" & ConvertDate(CDate(DataE(i)("WorkDay"))) & "' "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.sqlParameter_Value("@p1", "B", CkB(2))
                            cExecute.sqlParameter_Value("@p2", "B", Ck(2))
                            cExecute.ExecuteNonQuery()
                        End Try
                    Else
                        Try
                            cmdsqlStr = " Delete From TAP_TmpOTAutobyDay Where  PersonID=" & DataE(i)("personid") & "  and   Date_  = '" & ConvertDate(CDate(DataE(i)("WorkDay"))) & "' "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.ExecuteNonQuery()
                            cExecute = Nothing
                        Catch ex As Exception
                        End Try
                    End If
                End If
            End If
            ' The SPS note is handled only for process type 130, and only when Note_SPS itself
            ' changed.
            If LoginTime.TypeProcess = 130 Then
                cExecute = New connExecute("")
                If DataE(i).Row("Note_SPS", DataRowVersion.Original) & "" <> DataE(i).Row("Note_SPS") & "" Then
                    Try
                        cmdsqlStr = " INSERT INTO  Tmp_NoteSPS(personID,WorkDate_,Note_SPS ) VALUES(" & DataE(i)("personid") & ",?,?)"

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        cExecute.sqlParameter_Value("@p1", "D", DataE(i)("WorkDay"))
                        cExecute.sqlParameter_Value("@p2", "NV", DataE(i)("Note_SPS") & "")
                        cExecute.ExecuteNonQuery()
                        cExecute = Nothing
                    Catch ex As Exception
                        ' When the insert fails, a blank note removes the existing row and a
                        ' non-blank note replaces its text.
                        If Trim(DataE(i)("Note_SPS") & "") = "" Then
                            cmdsqlStr = " Delete Tmp_NoteSPS    Where personID=" & DataE(i)("personid") & " and  WorkDate_=? "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.sqlParameter_Value("@p1", "D", DataE(i)("WorkDay"))
                            cExecute.ExecuteNonQuery()
                            cExecute = Nothing
                        Else
                            cmdsqlStr = " Update Tmp_NoteSPS  set Note_SPS=?  Where personID=" & DataE(i)("personid") & " and  WorkDate_=? "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.sqlParameter_Value("@p1", "NV", DataE(i)("Note_SPS") & "")
                            cExecute.sqlParameter_Value("@p2", "D", DataE(i)("WorkDay"))
                            cExecute.ExecuteNonQuery()
                            cExecute = Nothing
                        End If
                    End Try
                End If
            End If
            ' Only days on or after the lock date are reprocessed; earlier edits are saved but not
            ' recalculated. For example, with a lock date of the 10th, an edit on the 9th is not
            ' rerun.
            If DataE(i)("WorkDay") >= WorkDayCk.Date Then
                ' The start and end dates are both set to this row's day, so each call covers
                ' exactly one day.
                frmChildAutoProcess.ccb_S1.Value = CDate(DataE(i)("WorkDay"))
                frmChildAutoProcess.ccb_S2.Value = CDate(DataE(i)("WorkDay"))
                frmChildAutoProcess.rdb_IDEmp.Checked = True
                frmChildAutoProcess.ckShowMsg = 1
                ' The employee range is narrowed to one ID: the label text up to and including its
                ' first space. "E001 Name" gives "E001 ", trailing space kept. With no space,
                ' InStr returns 0 and Mid yields "".
                frmChildAutoProcess.mccS_Emp.Text = Mid(lblName.Text, 1, InStr(lblName.Text, " "))
                frmChildAutoProcess.mccE_Emp.Text = Mid(lblName.Text, 1, InStr(lblName.Text, " "))
                ' Process_ runs once per qualifying edited row, so a person with five edited days
                ' is processed five times.
                frmChildAutoProcess.Process_()
            End If
        Next
        frmChildAutoProcess.Dispose()
        ' The panel made visible before the loop is hidden again once all writes and reprocessing
        ' are done.
        xgp2.Visible = False
        ' This is called only after every row has been written and reprocessed.
        CkloadData()
    End Sub

End Class
