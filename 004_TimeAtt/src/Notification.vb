' Shows a small alert window in the bottom-right corner of the primary screen that counts items
' waiting for approval, and closes itself when every count is zero. Notification_Load places the
' form, makes rows 5 and 6 visible by login type, and starts a background thread running Loaddata.
' Loaddata asks CkAlert for up to six counts, then writes each row's caption through setters that
' marshal onto the UI thread, showing a picture for a non-zero count and disabling the label for a
' zero one. Clicking a row's label calls the same CkAlert check again, this time with True as its
' first argument.
Imports System.Threading

Public Class Notification
#Region "Timer"
    ''' <summary>
    ''' Holds the thread started in Notification_Load to run Loaddata.
    ''' </summary>
    Dim listenThread As Threading.Thread
    Private Sub Notification_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub
#End Region
    ''' <summary>
    ''' Gates the leave count in slot 1. Loaddata reads it on the background thread just after Load,
    ''' so the caller must set it before the form is shown; when False the slot stays 0 and row 1
    ''' reports nothing pending.
    ''' </summary>
    Public TA4_8 As Boolean
    ''' <summary>
    ''' Gates the CkWEBOT count in slot 2 the same way, with the same need to be set before the form
    ''' loads.
    ''' </summary>
    Public TA4_9 As Boolean
#Region "LOADDMEFORM"

    Private Sub Notification_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ix As Integer
        ' Docks the form to the bottom-right of the working area: a 1920 by 1040 area and a 300 by
        ' 200 form give Left 1620 and Top 840.
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width)
        ix = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height)
        Me.Top = ix
        ' Placeholder caption each row keeps until Loaddata writes it; rows 5 and 6 keep it for
        ' login types that Loaddata's display block does not cover.
        LinkLabel1.Text = "......."
        LinkLabel2.Text = "......."
        LinkLabel3.Text = "......."
        LinkLabel4.Text = "......."
        LinkLabel5.Text = "......."
        LinkLabel6.Text = "......."
        ' Loaddata updates controls only through Invoke onto the UI thread, which is busy in this
        ' handler, so none of its writes lands before Load returns and the visibility flags below
        ' are set.
        listenThread = New Thread(AddressOf Me.Loaddata)
        listenThread.Start()
        ' The types that make rows 5 and 6 visible here match the types for which Loaddata fills
        ' and captions slots 5 and 6; a new type needs entries in both places.
        If M_Declared.LoginTime.TypeProcess = TypeUser.HR_ESB Then
            LinkLabel5.Visible = True
            LinkLabel6.Visible = True
        End If

        If M_Declared.LoginTime.TypeProcess = TypeUser.Compensation Then
            LinkLabel5.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess = TypeUser.CFP_HR Then
            LinkLabel5.Visible = True
            LinkLabel6.Visible = True
        End If
        Select Case M_Declared.LoginTime.TypeProcess
            Case TypeUser.HR_PT
                LinkLabel6.Visible = True
            Case TypeUser.FMT_Hat
                LinkLabel6.Visible = True
            Case TypeUser.CFP_YMT_01
                LinkLabel5.Visible = True
            Case TypeUser.FTE_Hat
                LinkLabel6.Visible = True
            Case TypeUser.FM
                LinkLabel6.Visible = True
            Case TypeUser.HR_Clinic
                LinkLabel5.Visible = True
            Case Else

        End Select
        ' Only Lang "E" replaces the title; any other value keeps the title set on the form.
        If ModulClass.Lang = "E" Then
            Me.Text = "Alert Approve"
        End If
    End Sub
   

    Sub Loaddata()
        ' Slots 1 to 6 feed LinkLabel1 to LinkLabel6 and PictureBox2 to PictureBox7; slot 0 is
        ' unused. A slot stays 0 when its check is skipped or throws, which reads as nothing
        ' pending.
        Dim ArrTotal(6) As Integer
        ' Each check sits in its own Try, so one failing check leaves the other counts intact.
        Try
            If TA4_8 = True Then
                ArrTotal(1) = CkAlert.WelnoVioLeave(False, "", 0, False)
            End If
        Catch ex As Exception

        End Try
        Try
            If TA4_9 = True Then
                ArrTotal(2) = CkAlert.CkWEBOT(False, "", 0, False)
            End If
        Catch ex As Exception
            
        End Try


        ' Slots 3 and 4 are filled for every user, with no flag or type check.
        Try
            ArrTotal(3) = CkAlert.CkWEBOTSP(False, "", 0, 0)
        Catch ex As Exception

        End Try
        Try
            ArrTotal(4) = CkAlert.WelnoVioTimeInOut(False, "", 0, False)
        Catch ex As Exception

        End Try
        ' One Try covers the whole type-specific block: if WelnoVioChangeHoliday throws for
        ' HR_ESB, WelnoVioChangeShift is skipped and slot 6 also stays 0.
        Try
        If M_Declared.LoginTime.TypeProcess = TypeUser.HR_ESB Then
            ArrTotal(5) = CkAlert.WelnoVioChangeHoliday(False)
            ArrTotal(6) = CkAlert.WelnoVioChangeShift(False)
        End If
        If M_Declared.LoginTime.TypeProcess = TypeUser.CFP_HR Then
            ArrTotal(5) = CkAlert.WelnoVioChangeHoliday(False)
            ArrTotal(6) = CkAlert.WelnoVioChangeShift(False)
        End If
        If M_Declared.LoginTime.TypeProcess = TypeUser.HR_PT Then
            ArrTotal(6) = CkAlert.WelnoVioChangeShift(False)
        End If
        If M_Declared.LoginTime.TypeProcess = TypeUser.Compensation Then
            ArrTotal(5) = CkAlert.CkWEBTAP_Request_Special(False)
        End If
        ' FMT_Hat and FTE_Hat fill slot 6 from WelnoVioChangeShift, FM fills slot 6 from
        ' TAP_GarvoRiaIncom, and CFP_YMT_01 and HR_Clinic fill slot 5; any other type leaves both
        ' slots at 0.
        Select Case M_Declared.LoginTime.TypeProcess
            Case TypeUser.FMT_Hat
                ArrTotal(6) = CkAlert.WelnoVioChangeShift(False)
            Case TypeUser.CFP_YMT_01
                ArrTotal(5) = CkAlert.CkWEBTAP_IncomeSpecial_YMT(False)
            Case TypeUser.FTE_Hat
                ArrTotal(6) = CkAlert.WelnoVioChangeShift(False)
            Case TypeUser.FM
                ArrTotal(6) = CkAlert.TAP_GarvoRiaIncom(False, False)
            Case TypeUser.HR_Clinic
                ArrTotal(5) = CkAlert.WelnoVioChangeHoliday(False)
            Case Else

        End Select
        Catch ex As Exception

        End Try

        ' Rows are captioned only when at least one slot is positive. For counts 3, 0, 0, 0, 0, 0,
        ' row 1 shows 3 and PictureBox2, while rows 2 to 4 get the no-pending caption and are
        ' disabled.
        If ArrTotal(1) > 0 Or ArrTotal(2) > 0 Or ArrTotal(3) > 0 Or ArrTotal(4) > 0 Or ArrTotal(5) > 0 Or ArrTotal(6) > 0 Then
            If ArrTotal(1) > 0 Then
                WriteError_To_Listbox(ModulClass.TMsg.มีข้อมูลที่ต้องอนุมัติ & " " & ModulClass.TMsg.การลางาน & " = " & ArrTotal(1) & " " & ModulClass.TMsg.รายการ, LinkLabel1)
                setPicture(True, PictureBox2)
            Else
                WriteError_To_Listbox(ModulClass.TMsg.การลางาน & "  " & ModulClass.TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, LinkLabel1)
                ' A disabled LinkLabel raises no Click, so a row with nothing pending cannot open
                ' its check.
                settext(False, LinkLabel1)
            End If
            If ArrTotal(2) > 0 Then
                WriteError_To_Listbox(ModulClass.TMsg.มีข้อมูลที่ต้องอนุมัติ & " " & ModulClass.TMsg.การขอโอที & " = " & ArrTotal(2) & " " & ModulClass.TMsg.รายการ, LinkLabel2)
                setPicture(True, PictureBox3)
            Else
                WriteError_To_Listbox(ModulClass.TMsg.การขอโอที & "  " & ModulClass.TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, LinkLabel2)
                settext(False, LinkLabel2)
            End If
            If ArrTotal(3) > 0 Then
                WriteError_To_Listbox(ModulClass.TMsg.มีข้อมูลที่ต้องอนุมัติ & " " & ModulClass.TMsg.การขอโอทีแบบพิเศษ & " = " & ArrTotal(3) & " " & ModulClass.TMsg.รายการ, LinkLabel3)
                setPicture(True, PictureBox4)
            Else
                WriteError_To_Listbox(ModulClass.TMsg.การขอโอทีแบบพิเศษ & "  " & ModulClass.TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, LinkLabel3)
                settext(False, LinkLabel3)
            End If
            If ArrTotal(4) > 0 Then
                WriteError_To_Listbox(ModulClass.TMsg.มีข้อมูลที่ต้องอนุมัติ & " " & ModulClass.TMsg.เพิ่มเวลา & " = " & ArrTotal(4) & " " & ModulClass.TMsg.รายการ, LinkLabel4)
                setPicture(True, PictureBox5)
            Else
                WriteError_To_Listbox(ModulClass.TMsg.เพิ่มเวลา & "  " & ModulClass.TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, LinkLabel4)
                settext(False, LinkLabel4)
            End If
            ' Rows 5 and 6 are captioned only in the per-type blocks below, and each block reads
            ' just the slots its type filled above.
            If M_Declared.LoginTime.TypeProcess = TypeUser.HR_ESB Then
                If ArrTotal(5) > 0 Then
                    WriteError_To_Listbox(ModulClass.TMsg.มีข้อมูลที่ต้องอนุมัติ & " " & ModulClass.TMsg.สับเปลี่ยนวันหยุด & " = " & ArrTotal(5) & " " & ModulClass.TMsg.รายการ, LinkLabel5)
                    setPicture(True, PictureBox6)
                Else
                    WriteError_To_Listbox(ModulClass.TMsg.สับเปลี่ยนวันหยุด & "  " & ModulClass.TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, LinkLabel5)
                    settext(False, LinkLabel5)
                End If
                If ArrTotal(6) > 0 Then
                    WriteError_To_Listbox(ModulClass.TMsg.มีข้อมูลที่ต้องอนุมัติ & " " & ModulClass.TMsg.ขอเปลี่ยนกะงาน & " = " & ArrTotal(6) & " " & ModulClass.TMsg.รายการ, LinkLabel6)
                    setPicture(True, PictureBox7)
                Else
                    WriteError_To_Listbox(ModulClass.TMsg.ขอเปลี่ยนกะงาน & "  " & ModulClass.TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, LinkLabel6)
                    settext(False, LinkLabel6)
                End If
            End If
            If M_Declared.LoginTime.TypeProcess = TypeUser.Compensation Then
                If ArrTotal(5) > 0 Then
                    ' Compensation, CFP_YMT_01 and FM build row captions partly from literal
                    ' strings instead of TMsg members, so Lang does not change those parts.
                    WriteError_To_Listbox("การอนุมัติเงินค่าความร้อน  = " & ArrTotal(5) & " " & ModulClass.TMsg.รายการ, LinkLabel5)
                    setPicture(True, PictureBox6)
                Else
                    WriteError_To_Listbox("การอนุมัติเงินค่าความร้อน   " & ModulClass.TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, LinkLabel5)
                    settext(False, LinkLabel5)
                End If
            End If
            If M_Declared.LoginTime.TypeProcess = TypeUser.CFP_HR Then
                If ArrTotal(5) > 0 Then
                    WriteError_To_Listbox(ModulClass.TMsg.มีข้อมูลที่ต้องอนุมัติ & " " & ModulClass.TMsg.สับเปลี่ยนวันหยุด & " = " & ArrTotal(5) & " " & ModulClass.TMsg.รายการ, LinkLabel5)
                    setPicture(True, PictureBox6)
                Else
                    WriteError_To_Listbox(ModulClass.TMsg.สับเปลี่ยนวันหยุด & "  " & ModulClass.TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, LinkLabel5)
                    settext(False, LinkLabel5)
                End If
                If ArrTotal(6) > 0 Then
                    WriteError_To_Listbox(ModulClass.TMsg.มีข้อมูลที่ต้องอนุมัติ & " " & ModulClass.TMsg.ขอเปลี่ยนกะงาน & " = " & ArrTotal(6) & " " & ModulClass.TMsg.รายการ, LinkLabel6)
                    setPicture(True, PictureBox7)
                Else
                    WriteError_To_Listbox(ModulClass.TMsg.ขอเปลี่ยนกะงาน & "  " & ModulClass.TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, LinkLabel6)
                    settext(False, LinkLabel6)
                End If
            End If
            If M_Declared.LoginTime.TypeProcess = TypeUser.HR_PT Then
                If ArrTotal(6) > 0 Then
                    WriteError_To_Listbox(ModulClass.TMsg.มีข้อมูลที่ต้องอนุมัติ & " " & ModulClass.TMsg.ขอเปลี่ยนกะงาน & " = " & ArrTotal(6) & " " & ModulClass.TMsg.รายการ, LinkLabel6)
                    setPicture(True, PictureBox7)
                Else
                    WriteError_To_Listbox(ModulClass.TMsg.ขอเปลี่ยนกะงาน & "  " & ModulClass.TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, LinkLabel6)
                    settext(False, LinkLabel6)
                End If
            End If

            If M_Declared.LoginTime.TypeProcess = TypeUser.FMT_Hat Then
                If ArrTotal(6) > 0 Then
                    WriteError_To_Listbox(ModulClass.TMsg.มีข้อมูลที่ต้องอนุมัติ & " " & ModulClass.TMsg.ขอเปลี่ยนกะงาน & " = " & ArrTotal(6) & " " & ModulClass.TMsg.รายการ, LinkLabel6)
                    setPicture(True, PictureBox7)
                Else
                    WriteError_To_Listbox(ModulClass.TMsg.ขอเปลี่ยนกะงาน & "  " & ModulClass.TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, LinkLabel6)
                    settext(False, LinkLabel6)
                End If
            End If
            If M_Declared.LoginTime.TypeProcess = TypeUser.CFP_YMT_01 Then
                If ArrTotal(5) > 0 Then
                    ' The CFP_YMT_01 caption includes LoginTime.Name_Special2 in both the pending
                    ' and the empty case.
                    WriteError_To_Listbox("การอนุมัติ " & M_Declared.LoginTime.Name_Special2 & "  = " & ArrTotal(5) & " " & ModulClass.TMsg.รายการ, LinkLabel5)
                    setPicture(True, PictureBox6)
                Else
                    WriteError_To_Listbox("การอนุมัติ " & M_Declared.LoginTime.Name_Special2 & " " & ModulClass.TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, LinkLabel5)
                    settext(False, LinkLabel5)
                End If
            End If
            If M_Declared.LoginTime.TypeProcess = TypeUser.FTE_Hat Then
                If ArrTotal(6) > 0 Then
                    WriteError_To_Listbox(ModulClass.TMsg.มีข้อมูลที่ต้องอนุมัติ & " " & ModulClass.TMsg.ขอเปลี่ยนกะงาน & " = " & ArrTotal(6) & " " & ModulClass.TMsg.รายการ, LinkLabel6)
                    setPicture(True, PictureBox7)
                Else
                    WriteError_To_Listbox(ModulClass.TMsg.ขอเปลี่ยนกะงาน & "  " & ModulClass.TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, LinkLabel6)
                    settext(False, LinkLabel6)
                End If
            End If
            If M_Declared.LoginTime.TypeProcess = TypeUser.FM Then
                If ArrTotal(6) > 0 Then
                    WriteError_To_Listbox(ModulClass.TMsg.มีข้อมูลที่ต้องอนุมัติ & "เบิกค่าเบี้ยเลี้ยง/ที่พัก = " & ArrTotal(6) & " " & ModulClass.TMsg.รายการ, LinkLabel6)
                    setPicture(True, PictureBox7)
                Else
                    WriteError_To_Listbox("เบิกค่าเบี้ยเลี้ยง/ที่พัก " & ModulClass.TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, LinkLabel6)
                    settext(False, LinkLabel6)
                End If
            End If
            If M_Declared.LoginTime.TypeProcess = TypeUser.HR_Clinic Then
                If ArrTotal(5) > 0 Then
                    WriteError_To_Listbox(ModulClass.TMsg.มีข้อมูลที่ต้องอนุมัติ & " " & ModulClass.TMsg.สับเปลี่ยนวันหยุด & " = " & ArrTotal(5) & " " & ModulClass.TMsg.รายการ, LinkLabel5)
                    setPicture(True, PictureBox6)
                Else
                    WriteError_To_Listbox(ModulClass.TMsg.สับเปลี่ยนวันหยุด & "  " & ModulClass.TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, LinkLabel5)
                    settext(False, LinkLabel5)
                End If
            End If
        Else
            ' With every slot at 0, the form closes through me_clode, which marshals the Close
            ' because this code runs on the background thread.
            me_clode()
        End If
    End Sub
#End Region
#Region "SubOther"
    Delegate Sub meclode()
    ''' <summary>
    ''' When called off the UI thread, it invokes itself synchronously through Me.Invoke, and the
    ''' second pass, now on the UI thread, calls Close. Any exception from Invoke or Close is
    ''' swallowed.
    ''' </summary>
    Public Sub me_clode()
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New meclode(AddressOf me_clode))
            Else
                SyncLock meObj
                    Close()
                End SyncLock
            End If
        Catch ex As Exception

        End Try

    End Sub
    Dim meObj As New Object
    Delegate Sub CallBackWriteText_To_Listbox(ByVal [text] As String, ByVal ob As Object)
    ''' <summary>
    ''' Writes ob.Text through late binding, so ob must expose InvokeRequired and Text. The check is
    ''' made on ob, but the call is marshalled through Me.Invoke, which blocks the calling thread
    ''' until the UI thread has run it. Despite the name, Loaddata uses it to set label captions.
    ''' </summary>
    Public Sub WriteError_To_Listbox(ByVal [text] As String, ByVal ob As Object)
        Try
            If ob.InvokeRequired Then
                Me.Invoke(New CallBackWriteText_To_Listbox(AddressOf WriteError_To_Listbox), New Object() {[text], ob})
            Else
                SyncLock LockObj
                    ob.Text = [text]
                End SyncLock
            End If
        Catch ex As Exception

        End Try

    End Sub
    Delegate Sub CallPictureBox(ByVal text As Boolean, ByVal ob As Object)
    ''' <summary>
    ''' Each setter has its own lock object, so the locks order calls of the same setter only, never
    ''' a text write against a visibility write.
    ''' </summary>
    Dim lockpicture As New Object
    Dim locktext As New Object
    Dim LockObj As New Object
    ''' <summary>
    ''' Sets ob.Visible with the same marshalling as WriteError_To_Listbox; Loaddata only ever
    ''' passes True, to show a row's picture.
    ''' </summary>
    Public Sub setPicture(ByVal text As Boolean, ByVal ob As Object)
        Try
            If ob.InvokeRequired Then
                Me.Invoke(New CallPictureBox(AddressOf setPicture), New Object() {text, ob})
            Else
                SyncLock lockpicture
                    ob.Visible = text
                End SyncLock
            End If
        Catch ex As Exception

        End Try

    End Sub
    Delegate Sub Calltext(ByVal text As Boolean, ByVal ob As Object)
    ''' <summary>
    ''' Sets ob.Enabled with the same marshalling; Loaddata only ever passes False, for rows whose
    ''' count is zero.
    ''' </summary>
    Public Sub settext(ByVal text As Boolean, ByVal ob As Object)
        Try
            If ob.InvokeRequired Then
                Me.Invoke(New Calltext(AddressOf settext), New Object() {text, ob})
            Else
                SyncLock locktext
                    ob.Enabled = text
                End SyncLock
            End If
        Catch ex As Exception

        End Try

    End Sub
#End Region
#Region "ClickLink"
    ''' <summary>
    ''' Each click handler reruns its row's check with True as the first argument. Rows 1, 2 and 4
    ''' also pass True as the last argument, and row 3 passes 1 where Loaddata passes 0.
    ''' </summary>
    Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click
        CkAlert.WelnoVioLeave(True, "", 0, True)
    End Sub
    Private Sub LinkLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel2.Click
        CkAlert.CkWEBOT(True, "", 0, True)
    End Sub
    Private Sub LinkLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel3.Click
        CkAlert.CkWEBOTSP(True, "", 0, 1)
    End Sub
    Private Sub LinkLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel4.Click
        CkAlert.WelnoVioTimeInOut(True, "", 0, True)

    End Sub


    ''' <summary>
    ''' Picks the slot-5 check the same way Loaddata does: Compensation, then CFP_YMT_01, and
    ''' WelnoVioChangeHoliday for every other type. For CFP_YMT_01, this form closes before the
    ''' check is called.
    ''' </summary>
    Private Sub LinkLabel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel5.Click
        If M_Declared.LoginTime.TypeProcess = TypeUser.Compensation Then
            CkAlert.CkWEBTAP_Request_Special(True)
        Else
            If M_Declared.LoginTime.TypeProcess = TypeUser.CFP_YMT_01 Then
                Me.Close()
                CkAlert.CkWEBTAP_IncomeSpecial_YMT(True)
            Else

                CkAlert.WelnoVioChangeHoliday(True)
            End If
        End If
        
    End Sub

    ''' <summary>
    ''' FM reruns TAP_GarvoRiaIncom, as in Loaddata; every other type reruns WelnoVioChangeShift.
    ''' </summary>
    Private Sub LinkLabel6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel6.Click
        If M_Declared.LoginTime.TypeProcess = TypeUser.FM Then
            Call CkAlert.TAP_GarvoRiaIncom(True, True)
        Else
            CkAlert.WelnoVioChangeShift(True)
        End If
    End Sub
    ''' <summary>
    ''' The row actions live in the Click handlers above; these LinkClicked handlers do nothing.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked

    End Sub

   
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked

    End Sub
#End Region

    ''' <summary>
    ''' Login types compared with LoginTime.TypeProcess in Load, Loaddata and the click handlers. A
    ''' TypeProcess matching none of them falls through every check, so slots 5 and 6 stay 0 and
    ''' their visibility is not set.
    ''' </summary>
    Enum TypeUser
        ' The numbers the installations store for these cases are not in the sources. Each member
        ' holds a value that no setting takes, so its branch stays off until the real number is
        ' written here.
        HR_ESB = -1
        Compensation = -2
        CFP_HR = -3
        HR_PT = -4
        FMT_Hat = -5
        CFP_YMT_01 = -6
        FTE_Hat = -7
        FM = -8
        HR_Clinic = -9
    End Enum
End Class
