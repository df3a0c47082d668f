Partial Public Class frmLeaveForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Leave types outside 1 to 4 leave the date and time fields as they were.
    ''' </summary>
    Sub rdo3()
        Select Case mccType_Leave.Value
            Case 1
                ccbLeave_DateE.Enabled = True
                ccbLeave_DateS.IsNullDate = False
                ccbLeave_DateE.IsNullDate = False
                ccbLeave_DateE.Visible = True
                ' A full-day leave starts as a single day, so the day total is "1".
                ccbLeave_DateE.Value = ccbLeave_DateS.Value
                txt_Leave_DateTotal.Text = "1"
                txt_leave_TimeTotal.Text = ":"
                txt_leave_TimeE.Text = ":"
                txt_leave_TimeS.Text = ":"
                txt_leave_TimeTotal.Enabled = False
                txt_leave_TimeE.Enabled = False
                txt_leave_TimeS.Enabled = False
            Case 2
                ccbLeave_DateE.Value = ccbLeave_DateS.Value
                ccbLeave_DateE.Enabled = True
                ' The start date is copied before the end date is nulled, so it keeps that value
                ' underneath.
                ccbLeave_DateE.IsNullDate = True
                ccbLeave_DateE.Visible = False

                txt_Leave_DateTotal.Text = "0"
                txt_leave_TimeTotal.Text = ":"
                txt_leave_TimeE.Text = ":"
                txt_leave_TimeS.Text = ":"
                txt_leave_TimeTotal.Enabled = True
                txt_leave_TimeE.Enabled = True
                txt_leave_TimeS.Enabled = True
            Case 3
                ccbLeave_DateE.Value = ccbLeave_DateS.Value
                ccbLeave_DateE.Enabled = False
                ccbLeave_DateE.Visible = False
                txt_Leave_DateTotal.Text = "0"
                txt_leave_TimeTotal.Text = ":"
                txt_leave_TimeE.Text = ":"
                txt_leave_TimeS.Text = ":"
                txt_leave_TimeTotal.Enabled = False
                txt_leave_TimeE.Enabled = False
                txt_leave_TimeS.Enabled = False
            Case 4
                ccbLeave_DateE.Value = ccbLeave_DateS.Value
                ccbLeave_DateE.Enabled = False
                ccbLeave_DateE.Visible = False
                txt_Leave_DateTotal.Text = "0"
                txt_leave_TimeTotal.Text = ":"
                txt_leave_TimeE.Text = ":"
                txt_leave_TimeS.Text = ":"
                txt_leave_TimeTotal.Enabled = False
                txt_leave_TimeE.Enabled = False
                txt_leave_TimeS.Enabled = False
            Case Else


        End Select
    End Sub

    ''' <summary>
    ''' This only warns and never blocks the leave. Every leave type other than 1 falls into the
    ''' Else branch.
    ''' </summary>
    Sub CkSummer()

        If mcc_Type_Leave.Value = 1 And LoginTime.TypeProcess = 83 Then '83 ฝ่ายไอที

        ElseIf mcc_Type_Leave.Value = 1 And (LoginTime.TypeProcess = 215 Or LoginTime.TypeProcess = 235 Or LoginTime.TypeProcess = 236 Or LoginTime.TypeProcess = 233 Or LoginTime.TypeProcess = 359) Then
            ' Probation is compared with today, not with the leave start date.
            If (CkAED = "A") And (T_PassDate.Date > Now.Date) Then
                Dim str() As String = {ModulClass.TMsg.ยังไม่ครบทดลองงาน, " " & Chr(13), ModulClass.TMsg.ครบทดลองงาน, "  ", Format(T_PassDate.Date, "dd/MMM/yyyy")}
                MessageBox.Show(String.Concat(str), ModulClass.TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            ' This is the only warning here that applies to every leave type, not just type 1.
            If LoginTime.TypeProcess = 33 Then
                If (CkAED = "A") And (T_PassDate.Date > Now.Date) Then
                    Dim str() As String = {ModulClass.TMsg.ยังไม่ครบทดลองงานไม่มีสิทธิ์ลาทุกชนิด, Chr(13), ModulClass.TMsg.ครบทดลองงาน, "  ", Format(T_PassDate.Date, "dd/MMM/yyyy")}
                    MessageBox.Show(String.Concat(str), ModulClass.TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

            If LoginTime.TypeProcess = 18 Then
                ' DateDiff counts month boundaries, not full months: a start on the 31st and a
                ' leave on the 1st of the next month gives 1. Here the limit is 3 months.
                If mcc_Type_Leave.Value = 1 And CkAED = "A" And DateDiff(DateInterval.Month, TSD, ccbLeave_DateS.Value.Date) <= 3 Then MessageBox.Show(ModulClass.TMsg.ทำงานยังไม่ถึงปี_ไม่มีสิทธิ์ลาพักร้อน & Chr(13) & Format(TSD, "dd/MMM/yyyy"), ModulClass.TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf LoginTime.TypeProcess = 48 Or LoginTime.TypeProcess = 41 Or LoginTime.TypeProcess = 128 Then
                If mcc_Type_Leave.Value = 1 And CkAED = "A" And T_PassDate.Date > Now.Date Then MessageBox.Show("ยังไม่ครบทดลองงานไม่มีสิทธิ์ลาพักร้อน" & Chr(13) & ModulClass.TMsg.ครบทดลองงาน & "  " & Format(T_PassDate.Date, "dd/MMM/yyyy"), ModulClass.TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf mcc_Type_Leave.Value = 1 And CkAED = "A" And DateDiff(DateInterval.Month, TSD, ccbLeave_DateS.Value.Date) <= 12 Then '  ๑๒เดือน
                If LoginTime.TypeProcess = 61 Or LoginTime.TypeProcess = 138 Then  ' ไม่ต้องเตือน กรณีไม่ถึง 12 เดือน
                Else
                    Dim str() As String = {ModulClass.TMsg.ทำงานยังไม่ถึงปี_ไม่มีสิทธิ์ลาพักร้อน, Chr(13), Format(TSD, "dd/MMM/yyyy"), "=", DateDiff(DateInterval.Month, TSD, ccbLeave_DateS.Value.Date), " ", ModulClass.TMsg.เดือน}
                    MessageBox.Show(String.Concat(str), ModulClass.TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If

    End Sub

    Sub Cal_N()

        ' Load_Leav runs before the entitlement check below, which reads tmpL and tmpL2.
        Load_Leav(mcc_Type_Leave.Value, LeaveDataTime)
        CkSummer()

        ' Nothing below runs unless CkAED is "A", so otherwise the pay radio buttons keep their
        ' previous state.
        If CkAED = "A" Then
            ckAdd_Save = True
            ' Equality already counts as over the entitlement, so RadioButton4 is checked when
            ' tmpL2 equals tmpL.
            If tmpL2 >= tmpL Then
                RadioButton4.Checked = True
                ' For this TypeProcess the message is shown whatever LeaveMsg returns.
                If LoginTime.TypeProcess = 42 Then
                    MessageBox.Show("ลาเกินสิทธิ์", ModulClass.TMsg.ข้อความ, MessageBoxButtons.OK)
                Else
                    If LoginTime.LeaveMsg(mcc_Type_Leave.Value) = True Then
                        ' This combination is the only one that skips the message LeaveMsg asks
                        ' for.
                        If LoginTime.TypeProcess = 128 And mcc_Type_Leave.Value = 1 And ckApece_caseleave_1 = True Then
                        Else
                            MessageBox.Show("ลาเกินสิทธิ์ กรุณาตรวจสอบข้อมูลก่อน", ModulClass.TMsg.ข้อความ, MessageBoxButtons.OK)
                        End If
                    End If
                End If

            Else
                rdoType_Money.Checked = True
            End If
            ' The pay flag is decided in this order: CkpayLeave can only force rdoType_Money on,
            ' an exception from it also turns it on, and CkNopayLeave runs last, so it overrides
            ' both.
            Try
                If LoginTime.CkpayLeave(mcc_Type_Leave.Value) = True Then
                    rdoType_Money.Checked = LoginTime.CkpayLeave(mcc_Type_Leave.Value)
                End If
            Catch ex As Exception
                rdoType_Money.Checked = True
            End Try
            If LoginTime.CkNopayLeave(mcc_Type_Leave.Value) = True Then rdoType_Money.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' frLeaveNote must be assigned before the combo closes, because it is dereferenced here. Cal_N
    ''' runs first, so the note sees the updated form state.
    ''' </summary>
    Private Sub mcc_Type_Leave_CloseUp(sender As Object, e As EventArgs) Handles mcc_Type_Leave.CloseUp
        Cal_N()
        If frLeaveNote.CkShow Then
            frLeaveNote.L = mcc_Type_Leave.Value
            frLeaveNote.LHD()
        End If

    End Sub


End Class
