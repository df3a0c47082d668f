' Validates a new leave request from the form's controls and saves it as one row in TAP_LeaveForm.
' It returns True when a check rejects the request and False once the row is written. Data_SaveAdd
' runs in a fixed order: a single-use check for the chosen leave kind, then the day total into
' txt_Leave_DateTotal, then a duplicate or overlap query chosen by mccType_Leave, then a
' parameterised INSERT. After the insert it copies any attached sick document into a per-person
' folder, calls Cal for the affected dates and writes a log entry. The shared field sqlStr is
' reused first as scratch text and then as each query.
Partial Public Class frmLeaveForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The return value is an error flag, not a success flag: True means a check failed, a warning
    ''' was shown and nothing was inserted. Every early Return comes before the INSERT, so a
    ''' rejected request leaves TAP_LeaveForm unchanged.
    ''' </summary>
    Public Function Data_SaveAdd() As Boolean
        Dim MyOpenS As New System.Data.DataSet, MyDataCheck As Mydata, StrLeaveDate(2) As Date, CkError As Boolean, _
                 Ckleave As Boolean

        MyDataCheck = New Mydata(adoConn)
        CkError = False
        Ckleave = False

        Dim Err4 As Exception
        Try
            ' Reads ckLeaveAll from the cached TAM_Leave row for the chosen leave kind. If no row
            ' matches, Select(...)(0) throws and the empty Catch leaves Ckleave False, so the
            ' holiday-deducting day count below still applies.
            Ckleave = CType(ds_Table.Tables("TAM_Leave").Select("id_leave=" & mcc_Type_Leave.Value)(0)("ckLeaveAll"), Boolean)
        Catch Err4
        End Try

        Dim clError As System.Exception
        If Ck_onlyLeave Then
            Try
                MyOpenS.Tables("Ck_onlyLeave").Rows.Clear()
            Catch clError
            End Try

            ' When the single-use rule is on, any earlier request by this person for the same
            ' ID_Leave blocks the save if it is not deleted and not rejected (Approve 'N'), so
            ' pending and approved rows both count.
            sqlStr = "Select * From TAP_LeaveForm Where PersonID=" & tmpID & " and  StatusDel=0 and Approve<>'N' " & _
               " and ID_Leave= " & mcc_Type_Leave.Value
            MyDataCheck.GetDataset(MyOpenS, sqlStr, "Ck_onlyLeave", False)
            If MyOpenS.Tables("Ck_onlyLeave").Rows.Count > 0 Then
                CkError = True
                MessageBox.Show(TMsg.มีการใช้การลาประเภทนี้ไปแล้วสามารถใช้ได้ครั้งเดียว, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return CkError
            End If

        End If
        Dim Strerror As String
        ' Only type 1 requests carry a day count; every other type stores 0 in Leave_DateTotal and
        ' is measured by its times instead.
        If mccType_Leave.Value = 1 Then
            ' Holidays are subtracted only when the deduction setting is on and the leave kind is
            ' not flagged ckLeaveAll; otherwise the plain span from Compare_Date is used.
            If Ck_LeaveTotalNoHoliday AndAlso Ckleave = False Then
                Try

                    ' Under TypeProcess 240 with the VCH plate, the plain span is used even when
                    ' deduction is on.
                    If M_Declared.LoginTime.TypeProcess = 240 Then
                        If NamePlateHoliday = "VCH" Then
                            txt_Leave_DateTotal.Text = M_Num.Compare_Date(ccbLeave_DateS.Value, ccbLeave_DateE.Value)
                        Else
                            txt_Leave_DateTotal.Text = Calวันลาหักวันหยุด(tmpID, ccbLeave_DateS.Value, ccbLeave_DateE.Value, Strerror)
                        End If

                    Else
                        txt_Leave_DateTotal.Text = Calวันลาหักวันหยุด(tmpID, ccbLeave_DateS.Value, ccbLeave_DateE.Value, Strerror)
                    End If


                Catch ex As Exception
                    ' Any exception from the holiday calculation falls back to the plain span, so
                    ' that calculation never blocks the save.
                    txt_Leave_DateTotal.Text = M_Num.Compare_Date(ccbLeave_DateS.Value, ccbLeave_DateE.Value)
                End Try

            Else
                txt_Leave_DateTotal.Text = M_Num.Compare_Date(ccbLeave_DateS.Value, ccbLeave_DateE.Value)
            End If

        Else
            txt_Leave_DateTotal.Text = 0
        End If

        'check data
        If mccType_Leave.Value = 1 Then


            ' sqlStr briefly holds the shift flag as 1 or 0, which is concatenated into the query
            ' that then replaces it; the same pattern repeats for types 3, 4 and 2.
            If CkShiftOrder1.Checked Then
                sqlStr = 1
            Else
                sqlStr = 0
            End If
            ' A type 1 request is a duplicate when an active type 1 row with the same shift order
            ' covers the new start date; only the start date is tested, not the whole new range.
            sqlStr = "Select * From TAP_LeaveForm Where PersonID=" & tmpID & " and (Leave_DateS<= '" & M_Num.ConvertDate(ccbLeave_DateS.Value) & _
                                  "' and Leave_DateE >='" & M_Num.ConvertDate(ccbLeave_DateS.Value) & "') and " & _
                                  " Shift_Order= " & sqlStr & " and " & _
                                   " Leave_type=1 and StatusDel=0 and Approve<>'N'  "
            MyDataCheck.GetDataset(MyOpenS, sqlStr, "Ck", False)
            If MyOpenS.Tables("Ck").Rows.Count > 0 Then
                CkError = True
                MessageBox.Show(TMsg.มีข้อมูลซ้ำ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return CkError
            End If
        ElseIf mccType_Leave.Value = 3 Then
            If CkShiftOrder1.Checked Then
                sqlStr = 1
            Else
                sqlStr = 0
            End If
            ' Types 3 and 4 clash only with an active row of the same type, the same shift order
            ' and the exact same start date.
            sqlStr = "Select * From TAP_LeaveForm Where PersonID=" & tmpID & " and " & _
                                                  " Leave_DateS = '" & M_Num.ConvertDate(ccbLeave_DateS.Value) & "'  and " & _
                                                   " Shift_Order= " & sqlStr & " and " & _
                                                    " Leave_type=3 and StatusDel=0 and Approve<>'N'"
            MyDataCheck.GetDataset(MyOpenS, sqlStr, "Ck", False)
            If MyOpenS.Tables("Ck").Rows.Count > 0 Then
                CkError = True
                MessageBox.Show(TMsg.มีข้อมูลซ้ำ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return CkError
            End If
        ElseIf mccType_Leave.Value = 4 Then

            If CkShiftOrder1.Checked Then
                sqlStr = 1
            Else
                sqlStr = 0
            End If
            sqlStr = "Select * From TAP_LeaveForm Where PersonID=" & tmpID & " and " & _
                                                  " Leave_DateS = '" & M_Num.ConvertDate(ccbLeave_DateS.Value) & "'  and " & _
                                                   " Shift_Order= " & sqlStr & " and " & _
                                                    " Leave_type=4 and StatusDel=0 and Approve<>'N'"
            MyDataCheck.GetDataset(MyOpenS, sqlStr, "Ck", False)
            If MyOpenS.Tables("Ck").Rows.Count > 0 Then
                CkError = True
                MessageBox.Show(TMsg.มีข้อมูลซ้ำ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return CkError
            End If
        ElseIf mccType_Leave.Value = 2 Then
            If CkShiftOrder1.Checked Then
                sqlStr = 1
            Else
                sqlStr = 0
            End If
            ' An empty time becomes " :" so that Split yields two parts and Val turns each blank
            ' part into 0, giving 00:00 instead of an index error.
            If txt_leave_TimeS.Text = "" Then txt_leave_TimeS.Text = " :"
            If txt_leave_TimeE.Text = "" Then txt_leave_TimeE.Text = " :"

            Dim StrTime() As String
            StrTime = Split(txt_leave_TimeS.Text, ":")
            ' Both ends of an hourly request are built on the start date; the end-date picker is
            ' not used for this type.
            Dim DStart As Object = New Date(ccbLeave_DateS.BindableValue.Year, ccbLeave_DateS.BindableValue.Month, _
                                          ccbLeave_DateS.BindableValue.Day, Val(StrTime(0)), Val(StrTime(1)), 0)

            StrTime = Split(txt_leave_TimeE.Text, ":")
            Dim DEnd As Object = New Date(ccbLeave_DateS.BindableValue.Year, ccbLeave_DateS.BindableValue.Month, _
                                          ccbLeave_DateS.BindableValue.Day, Val(StrTime(0)), Val(StrTime(1)), 0)

            ' An end earlier than the start is read as crossing midnight: 22:00 to 06:00 on the
            ' 1st becomes 22:00 on the 1st to 06:00 on the 2nd.
            If DStart > DEnd Then
                DEnd = DEnd.AddDays(1)
            End If

            ' Fetches every active request of any type whose dates contain the whole DStart to
            ' DEnd day span, or that starts or ends inside it, with the last day padded to
            ' 23:59:59. The loop below decides which of these rows truly clash.
            sqlStr = "select Leave_type,Leave_DateS, Leave_DateE,Leave_TimeS, Leave_TimeE from TAP_LeaveForm with(nolock) where statusdel=0 and Approve<>'N' and personid=" & tmpID & _
                    " and ( (Leave_DateS <= '" & M_Num.ConvertDate(DStart) & "' and Leave_DateE >= '" & M_Num.ConvertDate(DEnd) & " 23:59:59') " & _
                    " or (Leave_DateS BETWEEN '" & M_Num.ConvertDate(DStart) & "' AND '" & M_Num.ConvertDate(DEnd) & " 23:59:59') " & _
                    "OR (Leave_DateE BETWEEN '" & M_Num.ConvertDate(DStart) & "' AND '" & M_Num.ConvertDate(DEnd) & " 23:59:59')  ) "

            MyDataCheck.GetDataset(MyOpenS, sqlStr, "Ck", False)

            Dim BlError1 As Boolean = False
            If MyOpenS.Tables("Ck").Rows.Count > 0 Then

                If mccType_Leave.Value = 1 Then
                    BlError1 = True
                Else
                    Dim Dr As DataRow
                    For Each Dr In MyOpenS.Tables("Ck").Rows
                        ' Leave_type decides how a stored row is compared; any full-day row (type
                        ' 1) found on these days is a clash.
                        Select Case Val(Dr("Leave_type") & "")
                            Case 1
                                BlError1 = True
                                Exit For
                            Case 2
                                ' The stored Leave_DateS is compared as a date at midnight, so a
                                ' new period ending at or before the start of that day cannot
                                ' overlap it.
                                If DEnd <= Dr("Leave_DateS") Then

                                Else
                                    ' The stored request's times are placed on the stored row's
                                    ' own start date, so the two periods are compared as real
                                    ' date and time spans.
                                    Dim SaveDay As Date = CDate(Dr("Leave_DateS")).Date
                                    ' A stored time such as "08:00" splits into hour and minute.
                                    ' The stored end is moved to the next day when it is earlier
                                    ' than its start, the same rule used for the new period.
                                    StrTime = CStr(Dr("Leave_TimeS")).Trim.Split(":")
                                    Dim StartSave As Object = New Date(SaveDay.Year, SaveDay.Month, _
                                                                  SaveDay.Day, Val(StrTime(0)), _
                                                                  Val(StrTime(1)), 0)

                                    StrTime = CStr(Dr("Leave_TimeE")).Trim.Split(":")
                                    Dim EndSave As Object = New Date(SaveDay.Year, SaveDay.Month, _
                                                                  SaveDay.Day, Val(StrTime(0)), _
                                                                  Val(StrTime(1)), 0)

                                    If StartSave > EndSave Then
                                        EndSave = EndSave.AddDays(1)
                                    End If

                                    ' Touching ends are not a clash. Stored 08:00–12:00 against
                                    ' new 11:00–13:00 clashes because 11:00 lies in [08:00,
                                    ' 12:00). New 12:00–13:00 fails every test, so back-to-back
                                    ' periods are allowed.
                                    If (DStart <= StartSave AndAlso DEnd >= EndSave) Then
                                        BlError1 = True
                                        Exit For
                                    End If

                                    If (DStart >= StartSave AndAlso DStart < EndSave) Then
                                        BlError1 = True
                                        Exit For
                                    End If

                                    If (DEnd > StartSave AndAlso DEnd <= EndSave) Then
                                        BlError1 = True
                                        Exit For
                                    End If

                                    If (DEnd > StartSave AndAlso DEnd < EndSave) Then
                                        BlError1 = True
                                        Exit For
                                    End If
                                End If


                            Case 3
                                If mccType_Leave.Value = 3 Then

                                    Select Case CStr(Dr("Leave_Type") & "")
                                        Case "3", "2"
                                            BlError1 = True
                                            Exit For
                                    End Select
                                End If

                            Case 4
                                Select Case CStr(Dr("Leave_Type") & "")
                                    Case "4", "2"
                                        If mccType_Leave.Value = 4 Then
                                            BlError1 = True
                                        End If
                                End Select

                        End Select
                    Next
                End If

                ' A single clash found in the loop is enough to reject the save with the overlap
                ' warning.
                If BlError1 Then
                    CkError = True
                    MessageBox.Show(TMsg.ช่วงเวลาทับซ้อนกัน, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return CkError
                End If
            End If

        End If

        'Save
        cExecute = New connExecute("")
        ' The 24 placeholders are positional, so the parameter calls below must follow the column
        ' list in order. The type codes passed to sqlParameter must also stay in that order, with
        ' one code per column.
        cmdsqlStr = " INSERT INTO TAP_LeaveForm(PersonID,Document_No,ID_Leave, Data_Save, Leave_Memo, Leave_type, Leave_DateS, Leave_DateE, " & _
                                                    "Leave_DateTotal, Leave_TimeS, Leave_TimeE, Leave_TimeTotal, " & _
                                                    "Type_Money, Approve, User_Approve,StatusDel ,Shift_Order,Doc_Sick,ck_Leaveregulations,doc_sick_filename,ckType1,ckType2,TAM_GroupSick1ID,TAM_GroupSick2ID) " & _
                                                    " VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        cExecute.sqlStr = cmdsqlStr

        cExecute.cmdConnection()

        cExecute.sqlParameter("NM;NV;NM;D;NT;I;D;D;I;NV;NV;NV;B;NV;NV;B;B;B;B;NV;B;B;NM;NM")
        cExecute.parameter("@p1", Trim(tmpID & ""))
        cExecute.parameter("@p2", Trim(txt_Document_No.Text & ""))
        cExecute.parameter("@p3", mcc_Type_Leave.Value)
        ' Data_Save falls back to today's date when the save-date picker is empty.
        If ccbDate_Save.IsNullDate Then
            cExecute.parameter("@p4", Now.Date)
        Else
            cExecute.parameter("@p4", ccbDate_Save.Value)
        End If
        cExecute.parameter("@p5", txtLeaveMemo.Text)
        cExecute.parameter("@p6", mccType_Leave.Value)
        ' For every type except 1, Leave_DateS and Leave_DateE are both built on the start date,
        ' combined with the start time and the end time respectively.
        If mccType_Leave.Value <> 1 Then
            Dim DStart As Date

            If txt_leave_TimeS.Text = "" Then txt_leave_TimeS.Text = " :"

            Dim StrTime() As String
            StrTime = Split(txt_leave_TimeS.Text, ":")
            DStart = New Date(ccbLeave_DateS.Value.Year, ccbLeave_DateS.Value.Month, ccbLeave_DateS.Value.Day, _
                              Val(StrTime(0)), Val(StrTime(1)), 0)

            If ccbLeave_DateS.IsNullDate Then
                cExecute.parameter("@p7", DBNull.Value)
            Else
                cExecute.parameter("@p7", DStart)
            End If


            If txt_leave_TimeE.Text = "" Then txt_leave_TimeE.Text = " :"
            StrTime = Split(txt_leave_TimeE.Text, ":")
            DStart = New Date(ccbLeave_DateS.Value.Year, ccbLeave_DateS.Value.Month, ccbLeave_DateS.Value.Day, _
                              Val(StrTime(0)), Val(StrTime(1)), 0)

            If ccbLeave_DateS.IsNullDate Then
                cExecute.parameter("@p8", DBNull.Value)
            Else
                cExecute.parameter("@p8", DStart)
            End If

        Else
            ' Type 1 stores whole dates with the time part dropped, or NULL for an empty picker.
            If ccbLeave_DateS.IsNullDate Then
                cExecute.parameter("@p7", DBNull.Value)
            Else
                cExecute.parameter("@p7", ccbLeave_DateS.Value.Date)
            End If

            If ccbLeave_DateE.IsNullDate Then
                cExecute.parameter("@p8", DBNull.Value)
            Else
                cExecute.parameter("@p8", ccbLeave_DateE.Value.Date)
            End If
        End If

        ' The day total computed at the top is read back from the textbox; Val turns empty or
        ' non-numeric text into 0.
        cExecute.parameter("@p9", Val(txt_Leave_DateTotal.Text & ""))
        cExecute.parameter("@p10", txt_leave_TimeS.Text)
        cExecute.parameter("@p11", txt_leave_TimeE.Text)
        cExecute.parameter("@p12", txt_leave_TimeTotal.Text)

        If rdoType_Money.Checked Then
            cExecute.parameter("@p13", True)
        Else
            cExecute.parameter("@p13", False)
        End If
        ' New requests are saved with Approve 'A' and StatusDel 0, so the checks above will see
        ' this row on later saves. The approver column gets the login user plus a dd/MM/yy HH:mm
        ' stamp.
        cExecute.parameter("@p14", "A")
        cExecute.parameter("@p15", M_Declared.LoginTime.L_User & " " & Format(Now, "dd/MM/yy HH:mm"))
        cExecute.parameter("@p16", 0)
        If CkShiftOrder1.Checked Then
            cExecute.parameter("@p17", True)
        Else
            cExecute.parameter("@p17", False)
        End If
        cExecute.parameter("@p18", ckDoc_Sick.Checked)
        cExecute.parameter("@p19", ck_Leaveregulations.Checked)
        ' Only the file name is stored in the row; the file itself is copied after the insert
        ' succeeds.
        If doc_sick_filename.Text.Trim & "" <> "" Then
            cExecute.parameter("@p20", doc_sick_filename.Text.Trim & "")
        Else
            cExecute.parameter("@p20", "")
        End If

        If ckType1.Checked Then
            cExecute.parameter("@p21", True)
        Else
            cExecute.parameter("@p21", False)
        End If

        If ckType2.Checked Then
            cExecute.parameter("@p22", True)
        Else
            cExecute.parameter("@p22", False)
        End If

        ' An empty group selector, or any exception while reading it, stores NULL in the group
        ' column.
        Try
            If Mcctype1.Text & "" = "" Then
                cExecute.parameter("@p23", DBNull.Value)
            Else
                cExecute.parameter("@p23", Mcctype1.Value)
            End If
        Catch ex As Exception
            cExecute.parameter("@p23", DBNull.Value)
        End Try

        Try
            If Mcctype2.Text & "" = "" Then
                cExecute.parameter("@p24", DBNull.Value)
            Else
                cExecute.parameter("@p24", Mcctype2.Value)
            End If
        Catch ex As Exception
            cExecute.parameter("@p24", DBNull.Value)
        End Try

        cExecute.ExecuteNonQuery()

        ' Past this point the row exists, so the method returns False even if the file copy below
        ' fails.
        CkError = False

        ' The file is copied only after the row is inserted. A failure to create the folder or
        ' copy the file shows the error message and leaves the row saved. File.Copy does not overwrite,
        ' so an existing file with that name makes the copy fail.
        If F_upload <> "" Then
            Try

                If Not IO.Directory.Exists(P_LeavePath & "\" & tmpID) Then
                    MkDir(P_LeavePath & "\" & tmpID)
                End If

            Catch ex As Exception

            End Try
            Try
                System.IO.File.Copy(F_upload, P_LeavePath & "\" & tmpID & "\" & doc_sick_filename.Text.Trim())
            Catch ex As Exception
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If

        ' Cal gets a one-day range for non-type-1 requests and the full start-to-end range for
        ' type 1.
        If mccType_Leave.Value <> 1 Then
            Cal(ccbLeave_DateS.Value.Date, ccbLeave_DateS.Value.Date)
        Else
            Cal(ccbLeave_DateS.Value.Date, ccbLeave_DateE.Value.Date)
        End If
        ' The log entry pairs the leave kind's text with a summary built from the type, the
        ' dd/MM/yy start and end dates and the two time texts.
        Old_DaTA = mcc_Type_Leave.Text
        New_DaTA = mccType_Leave.Text & " " & Format(ccbLeave_DateS.Value, "dd/MM/yy") & "-" & Format(ccbLeave_DateE.Value, "dd/MM/yy") & " " & txt_leave_TimeS.Text & "-" & txt_leave_TimeE.Text
        UpdateLogfile("เพิ่มใบลา", Old_DaTA, New_DaTA, lblName.Text)

        Return CkError
    End Function
End Class
