' Builds time-audit rows for a chosen set of people and date range, then replaces the contents of
' the Tmp_TimeAudit table with them. Both methods follow the same path. Person IDs load into the
' shared "Navigation" table. Each person's TypeOT 'N' rows from TAM_TimeDay load into the shared
' "N1" table. Those rows become rows of a local DataTable keyed on PersonID and DateInOut, and
' that table is bulk copied into Tmp_TimeAudit after it is truncated. TmpTimeoutAudit writes one
' row per clock time taken from the machine and memo fields, while TmpTimeoutAuditCh writes one
' row per work-day row with at most two times.
Imports System
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports ClosedXML.Excel
Imports ClosedXML
Imports System.Windows.Forms.Control
Imports Newtonsoft.Json
Imports GotXtraCC
Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds one output row per distinct clock time found for each person and work day, so a day
    ''' with several bookings becomes several rows keyed by exact time. A day whose Machine_In or
    ''' Machine_Out is empty produces no row. A day with both set but no MemoTimeOT text produces
    ''' one placeholder row stamped with the work day and blank time columns.
    ''' </summary>
    Public Sub TmpTimeoutAudit()
        Dim cmChk As Integer

        Dim v_WhNoResig As String
        ' CheckBox10 chooses which of the two LoginTime filter strings is concatenated, as raw SQL
        ' text, into the person query below.
        If CheckBox10.Checked Then
            v_WhNoResig = M_Declared.LoginTime.L_Wh_NoResig
        Else
            v_WhNoResig = M_Declared.LoginTime.L_Wh
        End If

        Dim intTime(2) As Integer
        Dim nCellTime(3) As Integer
        Dim lngMax(2) As Long

        ' Further filter text from _Wh and empType is appended after the chosen fragment, so each
        ' must return SQL text that can follow it directly.
        Dim s_Wh As String
        s_Wh = _Wh()
        s_Wh &= empType()

        Try
            ' On the first call the "Navigation" table may not exist yet. The indexer then returns
            ' Nothing, and the resulting exception is swallowed so the load below can create the
            ' table.
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try

        ' sqlStr is a form-level field; it is reused for the per-person query inside the loop.
        sqlStr = "Select  PNT_Person.Personid ,PNT_Person.PersonCardID  " & M_Declared.LoginTime.sqlForm & v_WhNoResig & "  " & s_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        ' lngMax(0) holds the number of people and lngMax(1) counts people processed; both drive
        ' the progress bar.
        lngMax(1) = 0 : lngMax(2) = 0

        lngMax(0) = ds_Table.Tables("Navigation").Rows.Count

        XtraProgressBar1.BarValue = 0

        xgp1.Visible = True : xgp2.Visible = True
        Dim tb_Rep As DataTable
        Dim dr_TmpConNew, dr_Sky As DataRow
        tb_Rep = New DataTable

        Dim dTimeBooking(10) As Date, cTimeBooking(10) As String

        Dim iT As Integer

        ' Column names here are matched by name in the bulk-copy mappings at the end, where
        ' DateInOut becomes Time_ and DateI becomes Date_.
        tb_Rep.Columns.Add("PersonID", GetType(Double))

        tb_Rep.Columns.Add("DateInOut", GetType(Date))
        tb_Rep.Columns.Add("DateI", GetType(Date))

        tb_Rep.Columns.Add("Shift", GetType(String))
        tb_Rep.Columns.Add("ShiftInout", GetType(String))

        tb_Rep.Columns.Add("T1", GetType(String))
        tb_Rep.Columns.Add("T2", GetType(String))
        tb_Rep.Columns.Add("T3", GetType(String))
        tb_Rep.Columns.Add("T4", GetType(String))
        tb_Rep.Columns.Add("T5", GetType(String))
        tb_Rep.Columns.Add("T6", GetType(String))

        ' With the key on PersonID plus DateInOut, adding a second row with the same person and
        ' timestamp throws on Rows.Add. Those throws are caught, so the first row added for a key
        ' is kept.
        Dim PK_Rep(1) As DataColumn
        PK_Rep(0) = tb_Rep.Columns("PersonID")
        PK_Rep(1) = tb_Rep.Columns("DateInOut")
        tb_Rep.PrimaryKey = PK_Rep

        For Each dr_Sky In ds_Table.Tables("Navigation").Rows
            Try
                ' "N1" is cleared before each person so the previous person's day rows are not
                ' read again.
                ds_Table.Tables("N1").Clear()
            Catch ex As Exception

            End Try

            ' Reads the person's TypeOT 'N' day rows between the two date pickers inclusive, after
            ' ConvertDate. MemoTimeOT comes from the TAM_TimeDay_tmp row matching on person, work
            ' day and shift number, and is null when there is no match.
            sqlStr = " SELECT    TAM_TimeDay.STin, TAM_TimeDay.STout, TAM_TimeDay.WorkDay, TAM_TimeDay.No_ofShift, " & _
                            "TAM_TimeDay.ShiftCode, TAM_TimeDay.Machine_In,  TAM_TimeDay.Machine_Out, " & _
                            "TAM_TimeDay.Machine_OutBreak, TAM_TimeDay.Machine_inBreak, TAM_TimeDay.TypeOT, TAM_TimeDay_tmp.MemoTimeOT " & _
                        "FROM         TAM_TimeDay LEFT OUTER JOIN   " & _
                            "TAM_TimeDay_tmp ON TAM_TimeDay.PersonID = TAM_TimeDay_tmp.PersonID AND " & _
                            "TAM_TimeDay.WorkDay = TAM_TimeDay_tmp.WorkDay AND " & _
                            "    TAM_TimeDay.No_ofShift = TAM_TimeDay_tmp.No_ofShift  Where TAM_TimeDay.TypeOT  ='N' " & _
                            " and  TAM_TimeDay.PersonID  =" & dr_Sky("personid") & _
                            " and   TAM_TimeDay.WorkDay   >= '" & ConvertDate(ccb1.Value) & "' " & _
                            "AND   TAM_TimeDay.WorkDay   <=  '" & ConvertDate(ccb2.Value) & "'   "
            da_Table.GetDataset(ds_Table, sqlStr, "N1", False)

            For Each dr_ConNew As DataRow In ds_Table.Tables("N1").Rows
                ' Slots 1 to 6 are cleared for each day. Nothing for a Date is its minimum value,
                ' and the later checks treat that value as an empty slot.
                For iT = 1 To 6
                    dTimeBooking(iT) = Nothing
                Next
                ' Slot 1 takes Machine_In only when an out-break time exists, and slot 2 takes
                ' Machine_Out only when an in-break time exists.
                If dr_ConNew("Machine_In") <> "" And dr_ConNew("Machine_Out") <> "" Then
                    If dr_ConNew("Machine_OutBreak") <> "" Then
                        dTimeBooking(1) = dr_ConNew("Machine_In")
                    End If
                    If dr_ConNew("Machine_inBreak") <> "" Then
                        dTimeBooking(2) = dr_ConNew("Machine_Out")
                    End If

                    ' Without memo text, the Else branch below writes a single placeholder row,
                    ' and slots 1 and 2 are not used.
                    If Trim(dr_ConNew("MemoTimeOT") & "") <> "" Then
                        Dim ar_Mem() As String
                        ar_Mem = CStr(dr_ConNew("MemoTimeOT") & "").Split(","c)

                        ' Memo entries fill slots from 3 upward, one slot per entry even when an
                        ' entry is skipped. The loop stops once slot 10 is passed, so at most
                        ' eight entries are read, and only those landing in slots 3 to 6 reach the
                        ' output.
                        iT = 3
                        For Each str_M As String In ar_Mem
                            If iT > UBound(dTimeBooking) Then Exit For
                            Dim dtN As Date
                            Dim cinfo As New System.Globalization.DateTimeFormatInfo()
                            cinfo.FullDateTimePattern = "yyyy-MM-ddTHH:mm:ss"
                            dtN = Date.Parse(str_M, cinfo)
                            ' An entry equal to Machine_In or Machine_Out, compared as yyyy-MM-dd
                            ' HH:mm:ss text, leaves its slot empty so that time is not repeated.
                            ' Example: Machine_In 08:00 and Machine_Out 17:00, with both break
                            ' fields set and memo entries at 17:00 and 12:30, give slot 1 = 08:00,
                            ' slot 2 = 17:00, slot 3 empty and slot 4 = 12:30. An entry Date.Parse
                            ' cannot read throws out of the method.
                            If dtN.ToString("yyyy-MM-dd HH:mm:ss") <> dr_ConNew("Machine_In") And _
                                dtN.ToString("yyyy-MM-dd HH:mm:ss") <> dr_ConNew("Machine_Out") Then
                                dTimeBooking(iT) = dtN
                            End If
                            iT += 1
                        Next

                        ' The HH:mm texts are built once per day and copied into every row made
                        ' from that day.
                        For iT = 1 To 6
                            If dTimeBooking(iT) <> Nothing Then
                                cTimeBooking(iT) = Format(dTimeBooking(iT), "HH:mm") & ""
                            Else
                                cTimeBooking(iT) = ""
                            End If
                        Next

                        ' Each filled slot becomes its own row keyed by its full timestamp; in the
                        ' example above, slots 1, 2 and 4 give three rows.
                        For iT = 1 To 6
                            If dTimeBooking(iT) <> Nothing Then
                                dr_TmpConNew = tb_Rep.NewRow
                                dr_TmpConNew("PersonID") = dr_Sky("PersonID")
                                dr_TmpConNew("DateInOut") = dTimeBooking(iT)
                                dr_TmpConNew("Shift") = dr_ConNew("ShiftCode") & ""
                                dr_TmpConNew("DateI") = dr_TmpConNew("DateInOut").Date

                                ' Only a booking that falls on the work day's calendar date
                                ' carries the shift span and all six times. A booking on another
                                ' date, such as one past midnight, gets a row with its own time
                                ' and date but blank text columns.
                                If dr_ConNew("WorkDay").date = dTimeBooking(iT).Date Then
                                    dr_TmpConNew("ShiftInout") = "[" & dr_ConNew("STin") & "-" & dr_ConNew("STOut") & "]"
                                    dr_TmpConNew("T1") = cTimeBooking(1) & ""
                                    dr_TmpConNew("T2") = cTimeBooking(2) & ""
                                    dr_TmpConNew("T3") = cTimeBooking(3) & ""
                                    dr_TmpConNew("T4") = cTimeBooking(4) & ""
                                    dr_TmpConNew("T5") = cTimeBooking(5) & ""
                                    dr_TmpConNew("T6") = cTimeBooking(6) & ""
                                Else
                                    dr_TmpConNew("ShiftInout") = ""
                                    dr_TmpConNew("T1") = ""
                                    dr_TmpConNew("T2") = ""
                                    dr_TmpConNew("T3") = ""
                                    dr_TmpConNew("T4") = ""
                                    dr_TmpConNew("T5") = ""
                                    dr_TmpConNew("T6") = ""
                                End If

                                Try
                                    tb_Rep.Rows.Add(dr_TmpConNew)
                                Catch ex As Exception

                                End Try
                            End If


                        Next

                    Else
                        ' The placeholder row uses the work day value as both DateInOut and DateI.
                        dr_TmpConNew = tb_Rep.NewRow
                        dr_TmpConNew("PersonID") = dr_Sky("PersonID")
                        dr_TmpConNew("DateInOut") = dr_ConNew("WorkDay")
                        dr_TmpConNew("Shift") = dr_ConNew("ShiftCode") & ""
                        dr_TmpConNew("DateI") = dr_ConNew("WorkDay")
                        dr_TmpConNew("ShiftInout") = "[" & dr_ConNew("STin") & "-" & dr_ConNew("STOut") & "]"
                        dr_TmpConNew("T1") = ""
                        dr_TmpConNew("T2") = ""
                        dr_TmpConNew("T3") = ""
                        dr_TmpConNew("T4") = ""
                        dr_TmpConNew("T5") = ""
                        dr_TmpConNew("T6") = ""

                        Try
                            tb_Rep.Rows.Add(dr_TmpConNew)
                        Catch ex As Exception

                        End Try

                    End If
                End If

            Next

            ' Progress is refreshed on every 15th person while the bar is below its maximum, as a
            ' percentage of people done. With 300 people, the 15th person sets 5 and the 30th sets
            ' 10. DoEvents runs after each person so the form keeps repainting during the loop.
            lngMax(1) += 1
            System.Windows.Forms.Application.DoEvents()
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And lngMax(1) Mod 15 = 0 Then
                XtraProgressBar1.BarValue = Int(lngMax(1) / lngMax(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If


        Next
        ' Tmp_TimeAudit is emptied before the copy, so after a run it holds only this run's rows.
        ' If the bulk copy fails after the truncate, the table is left empty.
        Using oledbConn As SqlConnection = New SqlConnection(sqlcon)
        oledbConn.Open()
        Using cmd As SqlCommand = New SqlCommand("truncate table  Tmp_TimeAudit", oledbConn)
        cmd.ExecuteNonQuery()
        End Using
        Using bulkCopy As SqlBulkCopy = New SqlBulkCopy(oledbConn)
        bulkCopy.BatchSize = 1000
        bulkCopy.NotifyAfter = 10000
        bulkCopy.DestinationTableName = "Tmp_TimeAudit"


        ' Mappings are by column name on both sides, so renaming a column here or in Tmp_TimeAudit
        ' breaks the copy.
        bulkCopy.ColumnMappings.Add("PersonID", "PersonID")
        bulkCopy.ColumnMappings.Add("DateInOut", "Time_")
        bulkCopy.ColumnMappings.Add("Shift", "Shift")
        bulkCopy.ColumnMappings.Add("ShiftInout", "ShiftInout")
        bulkCopy.ColumnMappings.Add("DateI", "Date_")
        bulkCopy.ColumnMappings.Add("T1", "T1")
        bulkCopy.ColumnMappings.Add("T2", "T2")
        bulkCopy.ColumnMappings.Add("T3", "T3")
        bulkCopy.ColumnMappings.Add("T4", "T4")
        bulkCopy.ColumnMappings.Add("T5", "T5")
        bulkCopy.ColumnMappings.Add("T6", "T6")


        bulkCopy.WriteToServer(tb_Rep)
        bulkCopy.Close()
        End Using
        oledbConn.Close()
        End Using


        ' The panels are hidden only when everything above completes; an exception leaves them
        ' visible.
        xgp1.Visible = False : xgp2.Visible = False

    End Sub

    ''' <summary>
    ''' Builds one row per TypeOT 'N' work-day row, stamped with the work day itself, holding at
    ''' most two machine times and no memo times. Because the key is PersonID plus DateInOut, a
    ''' second row with the same work day for the same person is dropped by the caught Rows.Add
    ''' failure.
    ''' </summary>
    Public Sub TmpTimeoutAuditCh()
        Dim cmChk As Integer

        Dim v_WhNoResig As String
        If CheckBox10.Checked Then
            v_WhNoResig = M_Declared.LoginTime.L_Wh_NoResig
        Else
            v_WhNoResig = M_Declared.LoginTime.L_Wh
        End If

        Dim intTime(2) As Integer
        Dim nCellTime(3) As Integer
        Dim lngMax(2) As Long

        Dim s_Wh As String
        s_Wh = _Wh()
        s_Wh &= empType()

        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "Select  PNT_Person.Personid ,PNT_Person.PersonCardID  " & M_Declared.LoginTime.sqlForm & v_WhNoResig & "  " & s_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        lngMax(1) = 0 : lngMax(2) = 0

        lngMax(0) = ds_Table.Tables("Navigation").Rows.Count

        XtraProgressBar1.BarValue = 0

        xgp1.Visible = True : xgp2.Visible = True
        Dim tb_Rep As DataTable
        Dim dr_TmpConNew, dr_Sky As DataRow
        tb_Rep = New DataTable

        Dim dTimeBooking(10) As Date, cTimeBooking(10) As String

        Dim iT As Integer

        tb_Rep.Columns.Add("PersonID", GetType(Double))

        tb_Rep.Columns.Add("DateInOut", GetType(Date))
        tb_Rep.Columns.Add("DateI", GetType(Date))

        tb_Rep.Columns.Add("Shift", GetType(String))
        tb_Rep.Columns.Add("ShiftInout", GetType(String))

        tb_Rep.Columns.Add("T1", GetType(String))
        tb_Rep.Columns.Add("T2", GetType(String))
        tb_Rep.Columns.Add("T3", GetType(String))
        tb_Rep.Columns.Add("T4", GetType(String))
        tb_Rep.Columns.Add("T5", GetType(String))
        tb_Rep.Columns.Add("T6", GetType(String))

        Dim PK_Rep(1) As DataColumn
        PK_Rep(0) = tb_Rep.Columns("PersonID")
        PK_Rep(1) = tb_Rep.Columns("DateInOut")
        tb_Rep.PrimaryKey = PK_Rep

        For Each dr_Sky In ds_Table.Tables("Navigation").Rows
            Try
                ds_Table.Tables("N1").Clear()
            Catch ex As Exception

            End Try

            sqlStr = " SELECT    TAM_TimeDay.STin, TAM_TimeDay.STout, TAM_TimeDay.WorkDay, TAM_TimeDay.No_ofShift, " & _
                            "TAM_TimeDay.ShiftCode, TAM_TimeDay.Machine_In,  TAM_TimeDay.Machine_Out, " & _
                            "TAM_TimeDay.Machine_OutBreak, TAM_TimeDay.Machine_inBreak, TAM_TimeDay.TypeOT, TAM_TimeDay_tmp.MemoTimeOT " & _
                        "FROM         TAM_TimeDay LEFT OUTER JOIN   " & _
                            "TAM_TimeDay_tmp ON TAM_TimeDay.PersonID = TAM_TimeDay_tmp.PersonID AND " & _
                            "TAM_TimeDay.WorkDay = TAM_TimeDay_tmp.WorkDay AND " & _
                            "    TAM_TimeDay.No_ofShift = TAM_TimeDay_tmp.No_ofShift  Where TAM_TimeDay.TypeOT  ='N' " & _
                            " and  TAM_TimeDay.PersonID  =" & dr_Sky("personid") & _
                            " and   TAM_TimeDay.WorkDay   >= '" & ConvertDate(ccb1.Value) & "' " & _
                            "AND   TAM_TimeDay.WorkDay   <=  '" & ConvertDate(ccb2.Value) & "'   "
            da_Table.GetDataset(ds_Table, sqlStr, "N1", False)

            For Each dr_ConNew As DataRow In ds_Table.Tables("N1").Rows
                For iT = 1 To 6
                    dTimeBooking(iT) = Nothing
                Next

                ' Each slot is read under its own Try, so a value that cannot be compared or
                ' converted leaves that slot blank instead of ending the run. Unlike
                ' TmpTimeoutAudit, a row is still written when Machine_In or Machine_Out is empty.
                Try

                    If dr_ConNew("Machine_OutBreak") <> "" Then
                        dTimeBooking(1) = dr_ConNew("Machine_In")
                        cTimeBooking(1) = Format(dTimeBooking(1), "HH:mm") & ""
                    Else
                        cTimeBooking(1) = ""
                    End If

                Catch ex As Exception
                    cTimeBooking(1) = ""
                End Try
                Try
                    If dr_ConNew("Machine_inBreak") <> "" Then
                        dTimeBooking(2) = dr_ConNew("Machine_Out")
                        cTimeBooking(2) = Format(dTimeBooking(2), "HH:mm") & ""
                    Else
                        cTimeBooking(2) = ""
                    End If

                Catch ex As Exception
                    cTimeBooking(2) = ""
                End Try
                ' When slot 1 is blank, slot 2 shifts left so that a lone time lands in T1.
                ' Example: no out-break, an in-break set and Machine_Out 17:05 give T1 = 17:05 and
                ' T2 blank.
                If cTimeBooking(1) = "" Then
                    cTimeBooking(1) = cTimeBooking(2) : cTimeBooking(2) = ""
                End If




                dr_TmpConNew = tb_Rep.NewRow
                dr_TmpConNew("PersonID") = dr_Sky("PersonID")
                dr_TmpConNew("DateInOut") = dr_ConNew("WorkDay")
                dr_TmpConNew("Shift") = dr_ConNew("ShiftCode") & ""
                dr_TmpConNew("DateI") = dr_TmpConNew("DateInOut").Date
                ' cTimeBooking(3) to (6) are never assigned in this method, and Nothing & ""
                ' yields an empty string, so T3 to T6 are always empty.
                dr_TmpConNew("T1") = cTimeBooking(1) & ""
                dr_TmpConNew("T2") = cTimeBooking(2) & ""
                dr_TmpConNew("T3") = cTimeBooking(3) & ""
                dr_TmpConNew("T4") = cTimeBooking(4) & ""
                dr_TmpConNew("T5") = cTimeBooking(5) & ""
                dr_TmpConNew("T6") = cTimeBooking(6) & ""

                dr_TmpConNew("ShiftInout") = "[" & dr_ConNew("STin") & "-" & dr_ConNew("STOut") & "]"
                Try
                    tb_Rep.Rows.Add(dr_TmpConNew)
                Catch ex As Exception

                End Try


            Next

            ' Same progress update as in TmpTimeoutAudit: every 15th person, as a percentage of
            ' people done.
            lngMax(1) += 1
            System.Windows.Forms.Application.DoEvents()
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And lngMax(1) Mod 15 = 0 Then
                XtraProgressBar1.BarValue = Int(lngMax(1) / lngMax(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If


        Next
        ' Uses the same truncate-then-bulk-copy step and mappings as TmpTimeoutAudit, so whichever
        ' of the two methods ran last decides what Tmp_TimeAudit holds.
        Using oledbConn As SqlConnection = New SqlConnection(sqlcon)
        oledbConn.Open()
        Using cmd As SqlCommand = New SqlCommand("truncate table  Tmp_TimeAudit", oledbConn)
        cmd.ExecuteNonQuery()
        End Using
        Using bulkCopy As SqlBulkCopy = New SqlBulkCopy(oledbConn)
        bulkCopy.BatchSize = 1000
        bulkCopy.NotifyAfter = 10000
        bulkCopy.DestinationTableName = "Tmp_TimeAudit"


        bulkCopy.ColumnMappings.Add("PersonID", "PersonID")
        bulkCopy.ColumnMappings.Add("DateInOut", "Time_")
        bulkCopy.ColumnMappings.Add("Shift", "Shift")
        bulkCopy.ColumnMappings.Add("ShiftInout", "ShiftInout")
        bulkCopy.ColumnMappings.Add("DateI", "Date_")
        bulkCopy.ColumnMappings.Add("T1", "T1")
        bulkCopy.ColumnMappings.Add("T2", "T2")
        bulkCopy.ColumnMappings.Add("T3", "T3")
        bulkCopy.ColumnMappings.Add("T4", "T4")
        bulkCopy.ColumnMappings.Add("T5", "T5")
        bulkCopy.ColumnMappings.Add("T6", "T6")


        bulkCopy.WriteToServer(tb_Rep)
        bulkCopy.Close()
        End Using
        oledbConn.Close()
        End Using


        xgp1.Visible = False : xgp2.Visible = False

    End Sub




End Class
