' Records and exports time-attendance data for the automatic processing form and keeps the
' settings it needs. Data_SaveTime and Data_SaveTime2 work on the shared fields TmpIC_Cadr,
' TmpDateTime, TmpManchineNo and TmpMemo, which the caller must set before each call: a punch is
' inserted unless the same card already has one at that exact time. loadBT and SAveDataBT read and
' write one line, the export path kept in TextBox3, to a config file chosen by
' LoginTime.TypeProcess. SaveSABBT uses that path to write a tab-separated file of recent in and
' out times, and records which times it sent in TMP_TmpBKK_to_Sap so a later run skips them. The
' last handler clears the auto-run registry value and ends the program.
Imports System.IO

Partial Public Class frmProcessAUTO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the lookup or the insert throws; a duplicate punch and a successful
    ''' insert both return False, so callers cannot tell those two apart.
    ''' </summary>
    Public Function Data_SaveTime2() As Boolean
        Try
            ' On the first call the CkData table does not exist yet, so Tables returns Nothing and
            ' Clear throws; the empty Catch lets GetDataset create the table below.
            ds_Tmp.Tables("CkData").Clear()
        Catch ex As Exception

        End Try
        Data_SaveTime2 = False
        Try
            ' A punch counts as a duplicate only if a row with the same card and the same
            ' timestamp exists and is not marked deleted (StatusDel = 0); single quotes in the
            ' card number are doubled so they stay inside the literal.
            sqlStr = "SELECT   TAM_Mission_TimeINOUT.ID_Card FROM  TAM_Mission_TimeINOUT  Where  TAM_Mission_TimeINOUT.ID_Card='" & _
                       Replace(TmpIC_Cadr, "'", "''") & "' and  TAM_Mission_TimeINOUT.DateInOut='" & ConvertDateTime(TmpDateTime) & _
                       "' and  TAM_Mission_TimeINOUT.StatusDel = 0 "
            da_Tmp.GetDataset(ds_Tmp, sqlStr, "CkData")
            ' Leaving here skips the insert with the result still False.
            If ds_Tmp.Tables("CkData").Rows.Count > 0 Then Exit Function

            cExecute = New connExecute
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO TAM_Mission_TimeINOUT(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,DateI) VALUES(?,?,?,?,?,?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            ' The seven type codes pair in order with @p1 to @p7 and the seven placeholders, so
            ' adding a column means changing the column list, the type list and the parameter
            ' calls together.
            cExecute.sqlParameter("NV;D;I;NV;NV;B;D")
            cExecute.parameter("@p1", TmpIC_Cadr)
            cExecute.parameter("@p2", TmpDateTime)
            ' ID_SInOut is always 1 and StatusDel always 0 here; DateI takes only the date part of
            ' the punch, so a punch at 08:15 is stored with DateI at midnight of that day.
            cExecute.parameter("@p3", 1)
            cExecute.parameter("@p4", TmpManchineNo)
            cExecute.parameter("@p5", TmpMemo)
            cExecute.parameter("@p6", 0)
            cExecute.parameter("@p7", TmpDateTime.Date)
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            Data_SaveTime2 = True
            cExecute.Rollback()
        End Try
    End Function
    ''' <summary>
    ''' Same flow as Data_SaveTime2 but on TAP_TimeInOut, with True again meaning an error.
    ''' </summary>
    Public Function Data_SaveTime() As Boolean
        Try
            ds_Tmp.Tables("CkData").Clear()
        Catch ex As Exception

        End Try
        Data_SaveTime = False
        Try
            ' Unlike the mission table check, this one ignores StatusDel, so a row marked deleted
            ' still blocks a new insert at the same time.
            sqlStr = "SELECT TAP_TimeInOut.ID_Card FROM TAP_TimeInOut Where TAP_TimeInOut.ID_Card='" & _
                       Replace(TmpIC_Cadr, "'", "''") & "' and TAP_TimeInOut.DateInOut='" & ConvertDateTime(TmpDateTime) & _
                       "'"
            da_Tmp.GetDataset(ds_Tmp, sqlStr, "CkData")
            If ds_Tmp.Tables("CkData").Rows.Count > 0 Then Exit Function

            cExecute = New connExecute
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO TAP_TimeInOut(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,DateI) VALUES(?,?,?,?,?,?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter("NV;D;I;NV;NV;B;D")
            cExecute.parameter("@p1", TmpIC_Cadr)
            cExecute.parameter("@p2", TmpDateTime)
            cExecute.parameter("@p3", 1)
            cExecute.parameter("@p4", TmpManchineNo)
            cExecute.parameter("@p5", TmpMemo)
            cExecute.parameter("@p6", 0)
            cExecute.parameter("@p7", TmpDateTime.Date)
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            Data_SaveTime = True
            cExecute.Rollback()
        End Try
    End Function
    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        Me.Activate()
        Me.Show()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Call P_Process()
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' The P164 process type takes its own loading routine; every other type uses
        ' LoadTime_Auto.
        If LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
            Call LoadTime_AutoRaldavan()
        Else
            Call LoadTime_Auto()
        End If
    End Sub
    ''' <summary>
    ''' Fills TextBox3 with the first line of the config file for the current process type, the same
    ''' file SAveDataBT writes.
    ''' </summary>
    Sub loadBT()
        Try
            Dim file As FileStream
            If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then


                file = New FileStream(Application.StartupPath & "\ConfigFu.txt", FileMode.Open, FileAccess.Read)
            End If
            ' The values 49, 51 and 240 each map to their own file; any other type leaves file
            ' unset.
            If LoginTime.TypeProcess = 49 Then


                file = New FileStream(Application.StartupPath & "\ConfigSAP.txt", FileMode.Open, FileAccess.Read)
            End If
            If LoginTime.TypeProcess = 51 Then


                file = New FileStream(Application.StartupPath & "\configFoodFnadN.txt", FileMode.Open, FileAccess.Read)
            End If
            If LoginTime.TypeProcess = 240 Then


                file = New FileStream(Application.StartupPath & "\Vi.txt", FileMode.Open, FileAccess.Read)
            End If


            ' When no case matched, file is Nothing and this constructor throws; the empty Catch
            ' then leaves TextBox3 as it was.
            Dim ar As New StreamReader(file)

            TextBox3.Text = ar.ReadLine


            file.Close()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Writes TextBox3 as the single line of the process type's config file, replacing the old
    ''' file, so loadBT reads it back on the next start.
    ''' </summary>
    Sub SAveDataBT()

        ' With no matching type, file stays Nothing and the StreamWriter constructor throws; this
        ' method has no Catch, so the exception reaches the caller.
        Dim file As FileStream
        If LoginTime.TypeProcess = 49 Then
            Try
                If System.IO.File.Exists(Application.StartupPath & "\ConfigSAP.txt") Then
                    System.IO.File.Delete(Application.StartupPath & "\ConfigSAP.txt")
                End If
            Catch ex As Exception

            End Try

            file = New FileStream(Application.StartupPath & "\ConfigSAP.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        End If
        If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then


            Try
                If System.IO.File.Exists(Application.StartupPath & "\ConfigFu.txt") Then
                    System.IO.File.Delete(Application.StartupPath & "\ConfigFu.txt")
                End If
            Catch ex As Exception

            End Try
            file = New FileStream(Application.StartupPath & "\ConfigFu.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        End If
        If LoginTime.TypeProcess = 51 Then


            Try
                If System.IO.File.Exists(Application.StartupPath & "\configFoodFnadN.txt") Then
                    System.IO.File.Delete(Application.StartupPath & "\configFoodFnadN.txt")
                End If
            Catch ex As Exception

            End Try
            file = New FileStream(Application.StartupPath & "\configFoodFnadN.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        End If
        If LoginTime.TypeProcess = 240 Then


            Try
                If System.IO.File.Exists(Application.StartupPath & "\Vi.txt") Then
                    System.IO.File.Delete(Application.StartupPath & "\Vi.txt")
                End If
            Catch ex As Exception

            End Try
            file = New FileStream(Application.StartupPath & "\Vi.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        End If

        Dim sWriter As New StreamWriter(file)

        sWriter.WriteLine(TextBox3.Text)

        ' Close the streams and the file.
        sWriter.Close()
        file.Close()
    End Sub
    ''' <summary>
    ''' Exports in and out times for the last TextBox2 days up to today to the file at TextBox3, one
    ''' line per time not yet sent, then marks the sent times in TMP_TmpBKK_to_Sap.
    ''' </summary>
    Sub SaveSABBT()
        Dim file As FileStream = Nothing
        ' Index 0 holds the row total and index 1 the rows done so far, both used for the progress
        ' percentage.
        Dim MyCouter() As Long = {0, 0, 0}
        XtraProgressBar1.BarValue = 0
        Try

            ds_Table.Tables("DOC_DocumentName").Clear()
            ' FileSystem.Reset closes any files opened through the Visual Basic FileOpen functions
            ' before the export file is created.
            FileSystem.Reset()
        Catch ex As Exception

        End Try


        Try
            ' The LEFT OUTER JOIN keeps days with no tracking row; for them C_timeIn, C_timeOut
            ' and tmpID come back as DBNull, which the loop reads as not yet sent.
            sqlStr = "  SELECT     TAM_TimeDay.workDay, TAM_TimeDay.TimeIN,  TAM_TimeDay.TimeOut,PNT_Person.PersonID, PNT_Person.PersonCardID, PNT_Person.PersonCode ,TAM_TimeDay.Machine_In  ,TAM_TimeDay.Machine_Out  ,TMP_TmpBKK_to_Sap.C_timeIn, TMP_TmpBKK_to_Sap.C_timeOut,  TMP_TmpBKK_to_Sap.PersonID as tmpID FROM   TAM_TimeDay INNER JOIN  PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID LEFT OUTER JOIN  TMP_TmpBKK_to_Sap ON TAM_TimeDay.WorkDay = TMP_TmpBKK_to_Sap.Date_ AND  TAM_TimeDay.PersonID = TMP_TmpBKK_to_Sap.PersonID   where Tam_timeday.workday between    '" & M_Num.ConvertDate(Now.AddDays(-1 * Val(TextBox2.Text))) & "' and '" & M_Num.ConvertDate(Now) & "'  order by tam_timeday.workday "
            da_Table.GetDataset(ds_Table, sqlStr, "DOC_DocumentName")

            ' FileMode.Create overwrites the previous export, so each file holds only this run's
            ' unsent times.
            file = New FileStream(TextBox3.Text, FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim swFile As New StreamWriter(file)
            With ds_Table.Tables("DOC_DocumentName")

                ' Only elements 1 to 6 are used, one per column; each ends in a tab, so every line
                ' also ends with a trailing tab.
                Dim substr(10) As String
                swFile.WriteLine("PERNR" & Chr(9) & "LDATE" & Chr(9) & "LTIME" & Chr(9) & "SATZA" & Chr(9) & "DALLF" & Chr(9) & "TERID")
                MyCouter(0) = ds_Table.Tables("DOC_DocumentName").Rows.Count
                Me.xgp1.Visible = True
                Me.xgp2.Visible = True
                Dim bcheckI(2) As Boolean
                For Each dr As DataRow In .Rows
                    substr(1) = dr("PersonCode") & Chr(9)
                    bcheckI(1) = False
                    bcheckI(2) = False

                    ' A time is written when it has no tracking flag or its flag is False; a blank
                    ' TimeIN writes nothing and leaves its flag False.
                    If IsDBNull(dr("C_timeIn")) OrElse dr("C_timeIn") = False Then
                        If Trim(dr("TimeIN") & "") = "" Then

                        Else
                            ' The date goes out as ddMMyyyy and the time as HHmm, so a punch at
                            ' 07:05 gives 0705.
                            substr(2) = Format(dr("TimeIN"), "ddMMyyyy") & Chr(9)
                            substr(3) = Format(dr("TimeIN"), "HHmm") & Chr(9)
                            substr(4) = "P10" & Chr(9)
                            ' The fifth column compares the work day with the punch's own date:
                            ' equal gives an empty value, a work day one day after the punch date
                            ' gives "+", and a work day before it gives "-".
                            If dr("workday").date = dr("TimeIN").date Then substr(5) = "" & Chr(9)
                            If dr("workday").date > dr("TimeIN").date Then substr(5) = "+" & Chr(9)
                            If dr("workday").date < dr("TimeIN").date Then substr(5) = "-" & Chr(9)
                            substr(6) = dr("Machine_In") & Chr(9)
                            swFile.WriteLine(substr(1) & substr(2) & substr(3) & substr(4) & substr(5) & substr(6))
                            bcheckI(1) = True


                        End If
                    Else
                        bcheckI(1) = True
                    End If
                    ' The out time follows the same rules as the in time, marked P20 instead of
                    ' P10 and taking its terminal from Machine_Out.
                    If IsDBNull(dr("C_timeOut")) OrElse dr("C_timeOut") = False Then
                        If Trim(dr("TimeOut") & "") = "" Then

                        Else

                            substr(2) = Format(dr("TimeOUT"), "ddMMyyyy") & Chr(9)
                            substr(3) = Format(dr("TimeOUT"), "HHmm") & Chr(9)
                            substr(4) = "P20" & Chr(9)
                            If dr("workday").date = dr("TimeOUT").date Then substr(5) = "" & Chr(9)
                            If dr("workday").date > dr("TimeOUT").date Then substr(5) = "+" & Chr(9)
                            If dr("workday").date < dr("TimeOUT").date Then substr(5) = "-" & Chr(9)
                            substr(6) = dr("Machine_Out") & Chr(9)
                            swFile.WriteLine(substr(1) & substr(2) & substr(3) & substr(4) & substr(5) & substr(6))
                            bcheckI(2) = True

                        End If
                    Else
                        bcheckI(2) = True

                    End If

                    ' With no tracking row, one is inserted; otherwise the flags are updated. A
                    ' flag stays False only when that time was blank and not yet sent, so a later
                    ' run still exports it once it is filled. The lines are flushed first, so a
                    ' write error stops the export before it marks this row as sent.
                    swFile.Flush()
                    If IsDBNull(dr("tmpID")) Then
                        Try
                            cExecute = New connExecute
                            cExecute.BeginTransaction()
                            cmdsqlStr = " INSERT INTO  TMP_TmpBKK_to_Sap(PersonID,Date_,C_timeIn,C_timeOut) VALUES(?,?,?,?)"
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.sqlParameter_Value("@p1", "NM", dr("PersonID"))
                            cExecute.sqlParameter_Value("@p2", "D", dr("workday"))
                            cExecute.sqlParameter_Value("@p3", "B", bcheckI(1))
                            cExecute.sqlParameter_Value("@p4", "B", bcheckI(2))
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        Catch ex As Exception
                            cExecute.Rollback()

                        End Try
                    Else
                        Try
                            cExecute = New connExecute
                            cExecute.BeginTransaction()
                            cmdsqlStr = " Update TMP_TmpBKK_to_Sap Set C_timeIn=?,C_timeOut=? Where PersonID=? and Date_=?"
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.sqlParameter_Value("@p1", "B", bcheckI(1))
                            cExecute.sqlParameter_Value("@p2", "B", bcheckI(2))
                            cExecute.sqlParameter_Value("@p3", "NM", dr("PersonID"))
                            cExecute.sqlParameter_Value("@p4", "D", CDate(dr("workday")))
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        Catch ex As Exception
                            cExecute.Rollback()

                        End Try

                    End If

                    ' The percentage is Int(done / total * 100), so 3 of 8 rows gives 37; the loop
                    ' never runs when the total is zero, so the division only happens with rows
                    ' present.
                    MyCouter(1) = MyCouter(1) + 1

                    ' Once the bar reaches BarMax it is no longer updated for the remaining rows.
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        XtraProgressBar1.BarValue = Int(MyCouter(1) / MyCouter(0) * 100)
                        XtraProgressBar1.TextBegin = "   " & dr("workday") & "... "
                        XtraProgressBar1.BarPerformStep(False)
                    End If
                    ' DoEvents lets the form repaint the bar and respond while the loop runs on
                    ' the UI thread.
                    Application.DoEvents()
                Next
                swFile.Close()
                file.Close()
                ' A copy of the finished file is kept in the LogFileBTProcessAuto folder under the
                ' file name plus a timestamp, overwriting any copy with the same name.
                System.IO.File.Copy(TextBox3.Text, Application.StartupPath & "\LogFileBTProcessAuto\" & System.IO.Path.GetFileName(TextBox3.Text) & Format(Now, "dd-MMM-yyyyHHmmss "), True)

            End With


        Catch ex As Exception
            ListBox1.Items.Add("Error Export SAP = " & ex.Message)
            If file IsNot Nothing Then file.Close()
        End Try
        ' The Catch above lists the error and closes the file, so the panels are hidden after
        ' both a finished and a failed export.
        Me.xgp1.Visible = False
        Me.xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Clears ckProgramTimeAuto under HKEY_LOCAL_MACHINE or HKEY_CURRENT_USER, as ck_type_Registry
    ''' selects, then shows a confirmation and ends the process with End, so no later form code
    ''' runs.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim key As Microsoft.Win32.RegistryKey

        If ckRegistry.ck_type_Registry = 0 Then 'HKEY_LOCAL_MACHINE
            ' CreateSubKey opens the key if it exists and creates it otherwise, so the SetValue
            ' below always has a key to write to.
            key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Tiger\HR")
        Else 'HKEY_CURRENT_USER
            key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Tiger\HR")
        End If


        key.SetValue("ckProgramTimeAuto", "")
        MessageBox.Show("ทำการยกเลิกระบบ Auto เรียบร้อย ")
        End

    End Sub


End Class
