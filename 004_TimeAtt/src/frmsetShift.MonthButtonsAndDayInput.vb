' Drives a per-person monthly shift grid. The month buttons for months 7 to 12 each run the same
' steps: S_, then Show_Day with the month number, then set IDMonth and the caption, then
' ShowDataShift. Day text boxes share handlers, so a key press marks the grid as edited through
' ckEdit, and a click can write the shift code in tmpShift once Button17 has set Ck_S. Other
' buttons and pictures open related windows for the person in tmpID, and one holiday window in
' frHD is reused until the form closes. CKHD reports whether a given day of the chosen year is a
' holiday by querying TAM_Holiday.
Imports Janus.Windows.GridEX
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class frmsetShift
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selects month 7. The month buttons differ only in the number passed to Show_Day and stored
    ''' in IDMonth, and in the caption text used.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Focus moves to the person field before the year check, so it moves even when the click
        ' does nothing else.
        mcc_PersonID.Focus()
        ' With no year entered, nothing is redrawn and IDMonth keeps its previous month.
        If mccYear.Text.Trim = "" Then Exit Sub
        S_()
        Show_Day(7)
        ' IDMonth is set after Show_Day, which gets the month as its argument, and before
        ' ShowDataShift. PictureBox3_Click later builds its date range from this value.
        IDMonth = 7
        ' English shows the button caption alone. Any other language puts the month word from TMsg
        ' and a space in front of it.
        If Lang = "E" Then
            Label7.Text = Button9.Text
        Else
            Label7.Text = TMsg.เดือน & " " & Button9.Text
        End If
        ShowDataShift()
    End Sub

    ''' <summary>
    ''' Month 8, same steps as Button9_Click.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        mcc_PersonID.Focus()
        If mccYear.Text.Trim = "" Then Exit Sub
        S_()
        Show_Day(8)
        IDMonth = 8
        If Lang = "E" Then
            Label7.Text = Button10.Text
        Else
            Label7.Text = TMsg.เดือน & " " & Button10.Text
        End If
        ShowDataShift()
    End Sub
    ''' <summary>
    ''' Month 9, same steps as Button9_Click.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        mcc_PersonID.Focus()
        If mccYear.Text.Trim = "" Then Exit Sub
        S_()
        Show_Day(9)
        IDMonth = 9
        If Lang = "E" Then
            Label7.Text = Button11.Text
        Else
            Label7.Text = TMsg.เดือน & " " & Button11.Text
        End If
        ShowDataShift()
    End Sub

    ''' <summary>
    ''' Month 10, same steps as Button9_Click.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        mcc_PersonID.Focus()
        If mccYear.Text.Trim = "" Then Exit Sub
        S_()
        Show_Day(10)
        IDMonth = 10
        If Lang = "E" Then
            Label7.Text = Button12.Text
        Else
            Label7.Text = TMsg.เดือน & " " & Button12.Text
        End If
        ShowDataShift()
    End Sub

    ''' <summary>
    ''' Month 11, same steps as Button9_Click.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        mcc_PersonID.Focus()
        If mccYear.Text.Trim = "" Then Exit Sub
        S_()
        Show_Day(11)
        IDMonth = 11
        If Lang = "E" Then
            Label7.Text = Button13.Text
        Else
            Label7.Text = TMsg.เดือน & " " & Button13.Text
        End If
        ShowDataShift()
    End Sub
    ''' <summary>
    ''' Month 12, same steps as Button9_Click.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        mcc_PersonID.Focus()
        If mccYear.Text.Trim = "" Then Exit Sub
        S_()
        Show_Day(12)
        IDMonth = 12
        If Lang = "E" Then
            Label7.Text = Button14.Text
        Else
            Label7.Text = TMsg.เดือน & " " & Button14.Text
        End If
        ShowDataShift()
    End Sub
    ''' <summary>
    ''' Restores the main window caption and disposes the holiday window, so the next Button18 click
    ''' sees a disposed instance and builds a new one.
    ''' </summary>
    Private Sub frmsetShift_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        FMain.Text = TMsg.ระบบเวลา
        frHD.Dispose()
    End Sub

    Private Sub frmsetShift_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Asc of the key character is 13 for Enter, which matches Keys.Enter.
        If Asc(e.KeyChar) = Keys.Enter Then
            ' If ActiveControl or its Parent is Nothing, the exception is swallowed and the key
            ' falls through to the Tab move below.
            Try
                ' Enter inside the person field's inner control runs the lookup instead of moving
                ' focus.
                If Me.ActiveControl.Parent.Name = "mcc_PersonID" Then
                    FindPersonID()
                    Exit Sub
                End If
            Catch ex As Exception

            End Try
            ' Any other Enter is turned into Tab so focus moves on, and marking it handled keeps
            ' the Enter character out of the control.
            SendKeys.Send(vbTab)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Opens the leave window non-modally for the person in tmpID, titled with the person's name
    ''' and with its button bar hidden.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        Dim frLeave As New frmLeaveForm
        frLeave.FormBorderStyle = FormBorderStyle.FixedSingle
        frLeave.Text = lblName.Text
        frLeave.ButtonBar1.Visible = False
        frLeave.ck_show = 1
        frLeave.tmpID = tmpID
        frLeave.Left = 5
        frLeave.Width = 620
        frLeave.StartPosition = FormStartPosition.CenterScreen
        frLeave.Show()
    End Sub

    ''' <summary>
    ''' Opens a non-modal memo window for the current person, with the name added to the window's
    ''' own title after five spaces.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim fr As New frmSaveMemo
        fr.Text = fr.Text & "     " & Me.lblName.Text
        fr.tmpID = tmpID
        fr.Show()
    End Sub

    ''' <summary>
    ''' Opens frmBeforeProcess for the current person, with its date range covering the whole
    ''' selected month.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Dim frLeave As New frmBeforeProcess
        frLeave.FormBorderStyle = FormBorderStyle.FixedSingle
        frLeave.Text = lblName.Text
        frLeave.ButtonBar1.Visible = False
        frLeave.ck_show = 1
        frLeave.tmpID = tmpID
        frLeave.Left = 5
        frLeave.Width = 620
        frLeave.StartPosition = FormStartPosition.CenterScreen
        ' Both ends start at day 1 of the month in IDMonth. Val turns the year text into a number.
        frLeave.ccbStart.Value = New Date(Val(mccYear.Text), IDMonth, 1)
        frLeave.ccbEnd.Value = New Date(Val(mccYear.Text), IDMonth, 1)
        ' Adding a month and then taking away a day gives the month's last day. For IDMonth 11 the
        ' end moves to day 1 of month 12, then back to day 30 of month 11. For month 12 it rolls
        ' into the next year and back to day 31.
        frLeave.ccbEnd.Value = frLeave.ccbEnd.Value.AddMonths(1)
        frLeave.ccbEnd.Value = frLeave.ccbEnd.Value.AddDays(-1)
        frLeave.Show()
    End Sub

    ''' <summary>
    ''' Attaches txtDS_KeyPress to all 37 txtDS boxes and all 37 txtDB boxes. Calling it again
    ''' attaches the handler again, which only sets the same flag more than once.
    ''' </summary>
    Sub setOptinClick()
        AddHandler txtDS1.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS2.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS3.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS4.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS5.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS6.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS7.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS8.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS9.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS10.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS11.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS12.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS13.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS14.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS15.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS16.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS17.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS18.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS19.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS20.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS21.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS22.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS23.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS24.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS25.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS26.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS27.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS28.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS29.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS30.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS31.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS32.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS33.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS34.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS35.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS36.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDS37.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB1.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB2.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB3.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB4.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB5.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB6.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB7.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB8.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB9.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB10.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB11.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB12.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB13.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB14.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB15.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB16.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB17.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB18.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB19.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB20.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB21.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB22.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB23.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB24.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB25.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB26.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB27.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB28.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB29.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB30.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB31.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB32.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB33.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB34.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB35.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB36.KeyPress, AddressOf Me.txtDS_KeyPress
        AddHandler txtDB37.KeyPress, AddressOf Me.txtDS_KeyPress
    End Sub
    ''' <summary>
    ''' Any key press in a day box marks the grid as edited. Nothing here clears the flag.
    ''' </summary>
    Private Sub txtDS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ckEdit = True
    End Sub


    ''' <summary>
    ''' Opens the shift template dialog modally for the current person, with the name shown in its
    ''' Label2.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim frperShift As New frmObmevikShifttemplpate
        frperShift.Label2.Text = lblName.Text
        frperShift.Personid = tmpID
        frperShift.ShowDialog()
    End Sub

    ''' <summary>
    ''' Passes the year text, the selected template's text and value, and the person ID to the shift
    ''' detail dialog, which opens modally.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim fr As New frmShiftDetail
        fr.TY = mccYear.Text
        fr.TS = mcc_Shifttemplate.Text
        fr.Tv = mcc_Shifttemplate.Value
        fr.userid = tmpID
        fr.Text = lblName.Text
        fr.ckuser = True
        fr.ShowDialog()
    End Sub


    ''' <summary>
    ''' Writes the chosen shift code into the clicked box only when Ck_S is on and tmpShift is not
    ''' empty. Sender is late-bound, so it must be a control with a Text property.
    ''' </summary>
    Private Sub txtDS_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If ck_S And tmpShift <> "" Then
            ' When the program type is not 1, the code always replaces the box text.
            If LoginTime.Type_CaseProgram <> 1 Then
                sender.text = tmpShift
            Else
                ' In program type 1, a code equal to one of CodeFood(1) to CodeFood(6), or to "+",
                ' is put in front of the existing text. So clicking with "+" on a box holding "D"
                ' gives "+D". Any other code replaces the text.
                If tmpShift = LoginTime.CodeFood(1) _
               Or tmpShift = LoginTime.CodeFood(2) _
               Or tmpShift = LoginTime.CodeFood(3) _
               Or tmpShift = LoginTime.CodeFood(4) _
               Or tmpShift = LoginTime.CodeFood(5) _
               Or tmpShift = LoginTime.CodeFood(6) _
               Or tmpShift = "+" Then
                    sender.text = tmpShift & sender.text
                Else
                    sender.text = tmpShift
                End If
            End If

        End If

    End Sub


    ''' <summary>
    ''' Turns on Ck_S, which txtDS_Click checks. It then shows the ShowShiftAll window non-modally
    ''' and topmost at the top-left of the screen, with a reference back to this form.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim n As New ShowShiftAll
        Ck_S = True
        n.Fr_ = Me
        n.Top = 0
        n.Left = 0
        n.TopMost = True
        n.Show()
    End Sub

    ''' <summary>
    ''' The sender's Tag is the index into tx_Day. Checking colours that day box RGB 192,192,255,
    ''' and unchecking returns it to LemonChiffon.
    ''' </summary>
    Private Sub ckHCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender.Checked = True Then
            tx_Day.Item(Val(sender.tag)).BackColor = Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(255, Byte))
        Else
            tx_Day.Item(Val(sender.tag)).BackColor = Color.LemonChiffon

        End If
    End Sub


    ''' <summary>
    ''' Returns True when TAM_Holiday has at least one row for ID_PlateHoliday, the login company,
    ''' and the date built from the year text, Mmonth and Day_.
    ''' </summary>
    Function CKHD(ByVal Mmonth As Integer, ByVal Day_ As Integer) As Boolean
        ' Day_ must exist in Mmonth of that year. For example, month 4 with day 31 makes the Date
        ' constructor throw before any query runs.
        Dim DDx As New Date(CInt(mccYear.Text), Mmonth, Day_)
        Try
            ' Earlier results are cleared so the row count below reflects only this query. If the
            ' HDEmp table does not exist yet, the error is ignored.
            ds_Table.Tables("HDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' The date is formatted by M_Num.ConvertDate and quoted, while the two IDs are inserted as
        ' bare values.
        sqlStr = "SELECT TAM_Holiday.* FROM TAM_Holiday" & _
                               " Where  ID_PlateHoliday =" & ID_PlateHoliday & _
                               "  and  ID_Company=" & LoginTime.ID_Company & _
                               "  and Holiday_Date='" & M_Num.ConvertDate(DDx) & "'"
        da_Table.GetDataset(ds_Table, sqlStr, "HDEmp", False)
        If ds_Table.Tables("HDEmp").Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Keeps one holiday window in frHD. A new one is made only when none exists or the last one
    ''' was disposed; otherwise the same window is shown again.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        If frHD Is Nothing OrElse frHD.IsDisposed Then
            frHD = New FrmShowHD
        End If

        frHD.Top = 0
        frHD.Left = 0
        ' The person and holiday plate are assigned again on every click, so the reused window
        ' gets the current values.
        frHD.IDEmp = tmpID
        frHD.ID_PlateHoliday = ID_PlateHoliday
        frHD.TopMost = True
        frHD.Show()
    End Sub

End Class
