' Keeps the shift form's chained time boxes in step and handles its buttons. A key release in the
' end box of periods 2 to 8 calls CKTime, which writes that period's start time as one minute
' after the previous period's end. Key releases in the in, break and out boxes rerun CTime.
' Button2_Click turns a shift code and an optional time range into a filter fragment for
' LoadNavigation, then hides and clears the filter inputs. The other handlers open a settings
' dialog chosen by process type, or switch which group boxes and controls are shown.
Partial Public Class frmConfigShift
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A is the previous period's end box, B is the start box to fill and C is the end box just
    ''' edited. The parameters are untyped, so Text is resolved at run time. When C is "00:00" or
    ''' the empty ":" mask, that value is copied into B and no time is computed.
    ''' </summary>
    Sub CKTime(ByVal A, ByVal B, ByVal C)
        If C.Text.Trim = "00:00" Then
            B.Text = "00:00"
        ElseIf C.Text.Trim = ":" Then
            B.Text = ":"
        Else
            ' Splits A into hours and minutes, places them on today's date and adds one minute.
            ' For example, "08:30" gives "08:31", and "23:59" rolls over to "00:00" because only
            ' the hour and minute are kept. Val turns an empty part into 0, so an A of ":" gives
            ' "00:01".
            Dim ss() As String = Split(A.Text, ":")
            Dim D As Date = New Date(Now.Year, Now.Month, Now.Day, Val(ss(0)), Val(ss(1)), 0)
            D = D.AddMinutes(1)
            ' The "00" format keeps both fields two digits wide so B fits the hh:mm mask.
            B.Text = Format(D.Hour, "00") + ":" + Format(D.Minute, "00")
        End If
    End Sub

    ''' <summary>
    ''' Editing period 2's end sets period 2's start from period 1's end. Each later handler shifts
    ''' the same pattern by one period.
    ''' </summary>
    Private Sub msk_Time2E_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles msk_Time2E.KeyUp
        CKTime(msk_Time1E, msk_Time2S, msk_Time2E)
    End Sub

    Private Sub msk_Time3E_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles msk_Time3E.KeyUp
        CKTime(msk_Time2E, msk_Time3S, msk_Time3E)
    End Sub

    Private Sub msk_Time4E_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles msk_Time4E.KeyUp
        CKTime(msk_Time3E, msk_Time4S, msk_Time4E)
    End Sub

    Private Sub msk_Time5E_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles msk_Time5E.KeyUp
        CKTime(msk_Time4E, msk_Time5S, msk_Time5E)
    End Sub

    Private Sub msk_Time6E_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles msk_Time6E.KeyUp
        CKTime(msk_Time5E, msk_Time6S, msk_Time6E)
    End Sub

    Private Sub msk_Time7E_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles msk_Time7E.KeyUp
        CKTime(msk_Time6E, msk_Time7S, msk_Time7E)
    End Sub

    Private Sub msk_Time8E_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles msk_Time8E.KeyUp
        CKTime(msk_Time7E, msk_Time8S, msk_Time8E)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' GroupBox3's visibility serves as the toggle state. Boxes 3 and 4 are shown in place of
        ' 16 and 14, or the other way round.
        If GroupBox3.Visible Then
            GroupBox3.Visible = False
            GroupBox4.Visible = False
            GroupBox16.Visible = True
            GroupBox14.Visible = True
        Else
            GroupBox3.Visible = True
            GroupBox4.Visible = True
            GroupBox16.Visible = False
            GroupBox14.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Each key release in the time-in, total-break or time-out box reruns CTime, so it sees every
    ''' keystroke.
    ''' </summary>
    Private Sub msk_TimeIn_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles msk_TimeIn.KeyUp
        CTime()
    End Sub

    Private Sub msk_Total_Break_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles msk_Total_Break.KeyUp
        CTime()
    End Sub
    Private Sub msk_TimeOut_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles msk_TimeOut.KeyUp
        CTime()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The P33_Pigeon process type opens FrmSetDelenew modally. It is pre-filled with the shift
        ' code, its in-out range and the txtShiftD and txtShiftM values. Every other process type
        ' opens frmSetLateUp60 and passes it nothing.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P33_Pigeon Then
            With New FrmSetDelenew
                .Label2.Text = "กะ= " + Me.txt_Shift_Code.Text + "   " + Me.msk_TimeIn.Text + " - " + Me.msk_TimeOut.Text
                .TextBox5.Text = Me.txtShiftD.Text
                .TextBox4.Text = Me.txtShiftM.Text
                .Shifr_ = Me.txt_Shift_Code.Text + ""
                .ShowDialog()
            End With
        Else
            With New frmSetLateUp60
                .ShowDialog()
            End With
        End If

    End Sub

    Private Sub rdb_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_1.CheckedChanged

    End Sub

    Private Sub cksplitShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cksplitShift.Click
        ' Checking split shift hides ckbTimeFIN, ckbTimeFOut, Label18 and mskTotalTimeF.
        ' Unchecking shows them again.
        If cksplitShift.Checked Then
            ckbTimeFIN.Visible = False
            ckbTimeFOut.Visible = False
            Label18.Visible = False
            mskTotalTimeF.Visible = False
        Else
            ckbTimeFIN.Visible = True
            ckbTimeFOut.Visible = True
            Label18.Visible = True
            mskTotalTimeF.Visible = True
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Hides the same two group boxes that Button2_Click hides after filtering, without loading
        ' any data.
        GroupBox12.Visible = False
        GroupBox13.Visible = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim A As String = ""
        ' With no shift code the filter holds only the time range. With a code it starts with a
        ' Like '%code%' match and then adds the range.
        If TextBox2.Text.Trim = "" Then
            ' The range is added only when ME1 and ME2 are both neither blank nor the bare ":"
            ' mask. Single quotes are doubled so that they stay inside the SQL literals.
            If Not ME1.Text.Trim = "" And Not ME2.Text.Trim = "" Then
                If Not ME1.Text.Trim = ":" And Not ME2.Text.Trim = ":" Then
                    A = A & " and  (TimeIn >='" & ME1.Text.Trim.Replace("'", "''") & "'  and  TimeIn <= '" & ME2.Text.Trim.Replace("'", "''") & "')"
                End If
            End If
            LoadNavigation(A)
        Else
            ' For example, code "A1" with 08:00 and 09:00 gives " and Shift_Code Like '%A1%' and
            ' (TimeIn >='08:00' and TimeIn <= '09:00')".
            A = " and Shift_Code Like '%" & TextBox2.Text.Replace("'", "''") & "%'"
            If Not ME1.Text.Trim = "" And Not ME2.Text.Trim = "" Then
                If Not ME1.Text.Trim = ":" And Not ME2.Text.Trim = ":" Then
                    A = A & " and  (TimeIn >='" & ME1.Text.Trim.Replace("'", "''") & "' and TimeIn <= '" & ME2.Text.Trim.Replace("'", "''") & "')"
                End If
            End If
            LoadNavigation(A)
        End If
        ' The inputs are hidden and cleared afterwards, so the next search starts empty.
        GroupBox13.Visible = False
        GroupBox12.Visible = False
        TextBox2.Text = ""
        ME1.Text = ""
        ME2.Text = ""
    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ark12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Compart3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ckCalOTAutoShift_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
