' Shows a monthly shift calendar for one person. Load_DataWork reads that person's TAM_Work rows
' for the chosen year into twelve tables, Month1 to Month12. Show_Day lays one month onto a grid
' of 37 day cells and binds each cell's text boxes and check box to that month's table.
' ShowDataShift then labels and colors the same cells from the shift-template rows. The month
' buttons call Show_Day, store the month in IDMonth and then call ShowDataShift, which reads
' IDMonth and the bound check boxes, so that order must hold. The toolbar switches between edit
' and normal mode, saves through save4, moves between records and opens a person search.
Imports Janus.Windows.GridEX
Partial Public Class frmsetShift
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Places day 1 in the cell whose index equals the weekday of the first of the month, fills one
    ''' cell per day, and hides the unused cells at the start and end of the grid.
    ''' </summary>
    Public Sub Show_Day(ByVal Mmonth As Integer)
        '*** Display Label Day
        If Mmonth > 12 Then Exit Sub
        If mccYear.Text.Trim = "" Then Exit Sub

        Dim i As Integer

        Dim ShiftID As Integer = 0
        Try
            ' If the combo is empty or reading its value throws, ShiftID stays 0, so the filter
            ' then matches only template rows with ID_Shifttemplate 0.
            If Not mcc_Shifttemplate.Text = "" Then ShiftID = mcc_Shifttemplate.Value
        Catch ex As Exception
            ShiftID = 0
        End Try

        Dim viewDay As New DataView(ds_Table.Tables("TAM_ShifttemplateDetail"))

        With viewDay
            ' Only the first matching row is read below, through its per-day columns named DS plus
            ' the day number.
            .RowFilter = "Work_Year=" & mccYear.Text.Trim & "  and work_Month= " & Mmonth & "  and  ID_Shifttemplate = " & ShiftID
        End With

        Dim Mysdt As Date
        Mysdt = New Date(CInt(mccYear.Text), Mmonth, 1)

        ' NextMonth is one past the last day cell. For example, a 31-day month starting on
        ' Wednesday (DayOfWeek 3) gives 34, so cells 3 to 33 are used. The largest value is 6 + 31
        ' = 37, which is why 37 cells (0 to 36) are enough.
        Dim NextMonth As Integer = Mysdt.DayOfWeek + Date.DaysInMonth(CInt(mccYear.Text), Mmonth)


        '*** Clear Data
        For i = 0 To Mysdt.DayOfWeek - 1
            ' When the month starts on Sunday (DayOfWeek 0), this loop runs zero times.
            GB_Day.Item(i).Visible = False
        Next

        For i = 0 To 36
            ' The previous month's bindings must be removed first, because WinForms refuses a
            ' second binding to the same property of one control.
            tx_DB.Item(i).DataBindings.Clear()
            tx_DS.Item(i).DataBindings.Clear()
            ck_cKH.Item(i).DataBindings.Clear()
        Next

        ' Byte is wide enough, since iDay reaches at most 32 after the last increment.
        Dim iDay As Byte = 1
        '*** Start Display
        For i = Mysdt.DayOfWeek To NextMonth - 1
            GB_Day.Item(i).Visible = True

            If viewDay.Count > 0 Then
                tx_Day.Item(i).text = iDay & "  " & viewDay(0).Item("DS" & iDay) & ""
            Else
                tx_Day.Item(i).text = iDay
            End If

            ' Each cell binds to the row Load_DataWork put in table MonthN. For example, day 5 of
            ' month 3 binds Month3.Ds5, Month3.DB5 and Month3.CKH5.
            tx_DS.Item(i).DataBindings.Add("TexT", ds_DataWork, "Month" & Mmonth & ".Ds" & iDay)
            tx_DB.Item(i).DataBindings.Add("TexT", ds_DataWork, "Month" & Mmonth & ".DB" & iDay)
            ck_cKH.Item(i).DataBindings.Add("checked", ds_DataWork, "Month" & Mmonth & ".CKH" & iDay)
            Try
                ' Only a True result from CKHD paints the cell LimeGreen. False, or any exception,
                ' leaves it transparent.
                If CKHD(Mmonth, iDay) = True Then
                    GB_Day.Item(i).BackColor = Color.LimeGreen
                Else
                    GB_Day.Item(i).BackColor = Color.Transparent
                End If
            Catch ex As Exception
                GB_Day.Item(i).BackColor = Color.Transparent
            End Try

            iDay = iDay + 1

        Next
        '*** Clear Label Day
        For i = NextMonth To 36

            ' If NextMonth is 37, a 31-day month starting on Saturday, this loop hides nothing.
            GB_Day.Item(i).Visible = False

        Next

        ' Boxes gb1, gb8, up to gb36 are named seven apart. Any of them still transparent after
        ' the loop, meaning not marked LimeGreen, turns MistyRose.
        If gb1.BackColor = Color.Transparent Then gb1.BackColor = Color.MistyRose
        If gb8.BackColor = Color.Transparent Then gb8.BackColor = Color.MistyRose
        If gb15.BackColor = Color.Transparent Then gb15.BackColor = Color.MistyRose
        If gb22.BackColor = Color.Transparent Then gb22.BackColor = Color.MistyRose
        If gb29.BackColor = Color.Transparent Then gb29.BackColor = Color.MistyRose
        If gb36.BackColor = Color.Transparent Then gb36.BackColor = Color.MistyRose

    End Sub

    ''' <summary>
    ''' Rebuilds all twelve Month tables for one person and the year in mccYear. With no year
    ''' selected, the tables stay cleared.
    ''' </summary>
    Public Sub Load_DataWork(ByVal ID As String)
        ds_DataWork.Clear()
        Reset()

        If mccYear.Text.Trim = "" Then Exit Sub

        Dim a As Integer
        For a = 1 To 12

            ' Val turns the ID and year text into numbers, so non-numeric text becomes 0 in the
            ' query.
            sqlStr = " SELECT   TAM_Work.* FROM TAM_Work  Where  PersonID= " & Val(ID) _
                   & " and  Work_Year = " & Val(mccYear.Text.Trim) _
                   & " and work_Month= " & a

            ' Each month goes into its own table, named Month plus the month number, which is the
            ' name Show_Day binds to.
            da_Datawork.GetDataset(ds_DataWork, sqlStr, "Month" & a, False)

            Dim i As Integer
            For i = 1 To 31
                ' A False default means rows made with NewRow, including the placeholder below,
                ' hold Booleans rather than DBNull in the CKH and CKOTDS columns.
                ds_DataWork.Tables("Month" & a).Columns("CKH" & i).DefaultValue = False
            Next

            For i = 1 To 31
                ds_DataWork.Tables("Month" & a).Columns("CKOTDS" & i).DefaultValue = False
            Next

            ' A month with no stored row gets one placeholder row with PersonID 0. This gives the
            ' bindings in Show_Day a row to show.
            If ds_DataWork.Tables("Month" & a).Rows.Count <= 0 Then
                dr = ds_DataWork.Tables("Month" & a).NewRow
                dr("PersonID") = 0
                dr("Work_Year") = Val(mccYear.Text.Trim)
                dr("work_Month") = a
                ds_DataWork.Tables("Month" & a).Rows.Add(dr)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Works on the month in IDMonth rather than a parameter. It rewrites each day label from the
    ''' template row and colors it using both the template and the check box that Show_Day bound.
    ''' </summary>
    Public Sub ShowDataShift()

        If mccYear.Text.Trim = "" Then Exit Sub

        Dim ShiftID As Integer = 0
        Try
            If Not mcc_Shifttemplate.Text = "" Then ShiftID = mcc_Shifttemplate.Value
        Catch ex As Exception
            ShiftID = 0
        End Try

        Dim viewDay As New DataView(ds_Table.Tables("TAM_ShifttemplateDetail"))

        With viewDay
            .RowFilter = "Work_Year=" & mccYear.Text.Trim & "  and work_Month= " & IDMonth & "  and  ID_Shifttemplate = " & ShiftID
        End With

        Dim Mysdt As Date
        Mysdt = New Date(CInt(mccYear.Text), IDMonth, 1)

        Dim NextMonth As Integer = Mysdt.DayOfWeek + Date.DaysInMonth(CInt(mccYear.Text), IDMonth)

        Dim iDay As Integer = 1
        '*** Start Display
        For i As Integer = Mysdt.DayOfWeek To NextMonth - 1
            If viewDay.Count > 0 Then
                tx_Day.Item(i).text = iDay & "  " & viewDay(0).Item("DS" & iDay) & ""

                ' A True CKH in the template adds [x] and a light-blue background. Otherwise
                ' LemonChiffon is applied only where the bound check box is unchecked, and other
                ' cells keep their current color.
                If viewDay(0).Item("CKH" & iDay) = True Then
                    tx_Day.Item(i).text = tx_Day.Item(i).text & " [x]"
                    tx_Day.Item(i).BackColor = Color.FromArgb(192, 192, 255)

                ElseIf ck_cKH.Item(i).Checked = False Then
                    tx_Day.Item(i).BackColor = Color.LemonChiffon

                End If


            Else
                tx_Day.Item(i).text = iDay
                If ck_cKH.Item(i).Checked = False Then
                    tx_Day.Item(i).BackColor = Color.LemonChiffon
                End If
            End If
            iDay = iDay + 1
        Next


    End Sub

    ''' <summary>
    ''' Choosing a year reloads all twelve months for the person in tmpID.
    ''' </summary>
    Private Sub mccYear_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccYear.CloseUp
        Load_DataWork(tmpID)
    End Sub


    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick

        ' Tags 1, 3, 11 and 12 have empty branches and do nothing.
        Select Case e.Button.Tag
            Case 1 'เพิ่ม
            Case 2 'แก้ไข
                ' Enters edit mode: CkAED becomes "E", the input controls are enabled and the
                ' status bar shows the edit state.
                Call SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, True, False, False, True, Ck_codeMenu)
                CkAED = "E"
                ckEdit = False
                _Enabled(True)
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
                ckEdit = False
            Case 3 'ลบ
            Case 4 'บันทึก
                save4()
            Case 5 'ยกเลิก
                ' Cancel clears the mode flags and disables input, but does not reload data, so
                ' edits made in the bound tables remain in memory.
                Call SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, True, False, False, True, Ck_codeMenu)
                CkAED = ""
                ckEdit = False
                ckAdd = False
                _Enabled(False)
                StatusBarPanel2.Text = TMsg.สถานะปกติ

            Case 6 'First
                ' Cases 6 to 9 follow one pattern. If ckEdit is set, they offer to save, then call
                ' ckEditData_FormTextBox, move the Navigation table of ds_Navigation and reload
                ' through CkloadData.
                If ckEdit = True Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.ข้อความ, _
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                        save4()
                    End If
                End If
                ckEditData_FormTextBox()
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
                Call CkloadData()

            Case 7 'previous
                If ckEdit = True Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.ข้อความ, _
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                        save4()
                    End If
                End If
                ckEditData_FormTextBox()
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
                Call CkloadData()

            Case 8 'Next
                If ckEdit = True Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.ข้อความ, _
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                        save4()
                    End If
                End If
                ckEditData_FormTextBox()
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
                Call CkloadData()

            Case 9 'Last
                If ckEdit = True Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.ข้อความ, _
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                        save4()
                    End If
                End If
                ckEditData_FormTextBox()
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
                Call CkloadData()


            Case 10 'ค้นหา
                ' The search dialog receives this form, the year and IDMonth, so it can act on the
                ' calendar after a person is chosen.
                Dim objfrm As New frmSearchPerson
                objfrm.Case_ = "frmSetShift"
                objfrm.Y = Val(mccYear.Text & "")
                objfrm.M = IDMonth
                objfrm.fMe = Me
                objfrm.ShowDialog()
                objfrm.Dispose()

            Case 11 '-----------------

            Case 12 'รายงาน

            Case 13 'ปิด
                Me.Close()

        End Select
    End Sub

    ''' <summary>
    ''' Saves through Data_SaveAdd and reloads all Month tables for tmpID so they match what was
    ''' stored. Clearing ckEdit stops navigation from asking to save again.
    ''' </summary>
    Sub save4()
        Data_SaveAdd()
        Load_DataWork(tmpID)
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, _
                               MessageBoxButtons.OK, MessageBoxIcon.Information)
        ckEdit = False
    End Sub


    Private Sub MenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' Card view shows the PersonPic column, and table view hides it again.
        gexTree.View = Janus.Windows.GridEX.View.CardView
        gexTree.RootTable.Columns("PersonPic").Visible = True
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        gexTree.View = Janus.Windows.GridEX.View.TableView
        gexTree.RootTable.Columns("PersonPic").Visible = False
    End Sub

    ''' <summary>
    ''' Each month button sets IDMonth after calling Show_Day but before ShowDataShift, because
    ''' ShowDataShift reads that field and relies on the check boxes Show_Day just rebound.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        mcc_PersonID.Focus()

        If mccYear.Text.Trim = "" Then Exit Sub

        S_()
        Show_Day(1)
        IDMonth = 1
        ' With Lang "E" the label is the button text alone. Otherwise it is prefixed with
        ' TMsg.เดือน.
        If Lang = "E" Then
            Label7.Text = Button2.Text
        Else
            Label7.Text = TMsg.เดือน & " " & Button2.Text
        End If

        Call ShowDataShift()
    End Sub

    ''' <summary>
    ''' Same sequence as Button2_Click, for month 2.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        mcc_PersonID.Focus()

        If mccYear.Text.Trim = "" Then Exit Sub

        S_()
        Show_Day(2)
        IDMonth = 2
        If Lang = "E" Then
            Label7.Text = Button3.Text
        Else
            Label7.Text = TMsg.เดือน & " " & Button3.Text
        End If

        Call ShowDataShift()
    End Sub


    ''' <summary>
    ''' Same sequence as Button2_Click, for month 3.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        mcc_PersonID.Focus()

        If mccYear.Text.Trim = "" Then Exit Sub

        S_()
        Show_Day(3)
        IDMonth = 3
        If Lang = "E" Then
            Label7.Text = Button4.Text
        Else
            Label7.Text = TMsg.เดือน & " " & Button4.Text
        End If

        Call ShowDataShift()
    End Sub


    ''' <summary>
    ''' Same sequence as Button2_Click, for month 4.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        mcc_PersonID.Focus()

        If mccYear.Text.Trim = "" Then Exit Sub

        S_()
        Show_Day(4)
        IDMonth = 4
        If Lang = "E" Then
            Label7.Text = Button6.Text
        Else
            Label7.Text = TMsg.เดือน & " " & Button6.Text
        End If

        Call ShowDataShift()
    End Sub

    ''' <summary>
    ''' Same sequence as Button2_Click, for month 5.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        mcc_PersonID.Focus()

        If mccYear.Text.Trim = "" Then Exit Sub

        S_()
        Show_Day(5)
        IDMonth = 5
        If Lang = "E" Then
            Label7.Text = Button7.Text
        Else
            Label7.Text = TMsg.เดือน & " " & Button7.Text
        End If

        Call ShowDataShift()
    End Sub

    ''' <summary>
    ''' Same sequence as Button2_Click, for month 6.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        mcc_PersonID.Focus()

        If mccYear.Text.Trim = "" Then Exit Sub

        S_()
        Show_Day(6)
        IDMonth = 6
        If Lang = "E" Then
            Label7.Text = Button8.Text
        Else
            Label7.Text = TMsg.เดือน & " " & Button8.Text
        End If

        Call ShowDataShift()
    End Sub

End Class
