''' <summary>
''' Edits one row of TAM_ConFigReportLeaveHistory, the row whose NameReport equals R_Name. The row
''' holds 28 slots, each made of a code list column L1..L28 and a caption column LS1..LS28. On load,
''' AddArry collects the thirty TL checkboxes into L and the slot selectors into LO, then LoadNew
''' fetches the row, inserting an empty one first if none exists, and fills in captions and leave
''' names. Choosing a slot runs ShowC, which copies its caption into TextBox2 and ticks the
''' checkboxes listed in its code column. Button2 writes the ticked tags and the caption back to the
''' first checked slot, and the TL handlers keep groups of checkboxes mutually exclusive through the
''' InCL flag.
''' </summary>
Public Class frmSetConfigHistoryReport
    ''' <summary>
    ''' Holds the single table Navigation with this report's row; LoadNew, ShowC and the save path
    ''' all read Rows(0), so they assume that row has been loaded.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    ''' <summary>
    ''' Data helper bound to adoConn; GetDataset is what fills ds_Navigation's Navigation table from
    ''' each query below.
    ''' </summary>
    Dim da_Navigation As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' The thirty TL checkboxes in order, so index n is TL(n+1); Button2, ShowC and the exclusion
    ''' handlers all address the boxes through this index.
    ''' </summary>
    Dim L As New ArrayList
    ''' <summary>
    ''' The 28 slot selectors L1..L28; index n maps to database columns L(n+1) and LS(n+1).
    ''' </summary>
    Dim LO As New ArrayList
    ''' <summary>
    ''' Re-entry guard: CL, CLt and the TL29 handler set Checked on other TL boxes, which raises
    ''' their handlers again; while it is True those nested calls return at once instead of undoing
    ''' each other's work.
    ''' </summary>
    Dim InCL As Boolean = False
    ''' <summary>
    ''' Report name used as the row key in every query; it must be set before the form loads,
    ''' because the Load handler reads it immediately.
    ''' </summary>
    Public R_Name As String
    ''' <summary>
    ''' The order of the Add calls defines the index mapping used everywhere else, so inserting or
    ''' reordering a control here shifts which database column each control reads and writes.
    ''' </summary>
    Public Sub AddArry()
        L.Add(TL1)
        L.Add(TL2)
        L.Add(TL3)
        L.Add(TL4)
        L.Add(TL5)
        L.Add(TL6)
        L.Add(TL7)
        L.Add(TL8)
        L.Add(TL9)
        L.Add(TL10)

        L.Add(TL11)
        L.Add(TL12)
        L.Add(TL13)
        L.Add(TL14)
        L.Add(TL15)
        L.Add(TL16)
        L.Add(TL17)
        L.Add(TL18)
        L.Add(TL19)
        L.Add(TL20)

        L.Add(TL21)
        L.Add(TL22)
        L.Add(TL23)
        L.Add(TL24)
        L.Add(TL25)
        L.Add(TL26)
        L.Add(TL27)
        L.Add(TL28)
        L.Add(TL29)
        L.Add(TL30)

        LO.Add(L1)
        LO.Add(L2)
        LO.Add(L3)
        LO.Add(L4)
        LO.Add(L5)
        LO.Add(L6)
        LO.Add(L7)
        LO.Add(L8)
        LO.Add(L9)
        LO.Add(L10)

        LO.Add(L11)
        LO.Add(L12)
        LO.Add(L13)
        LO.Add(L14)
        LO.Add(L15)
        LO.Add(L16)
        LO.Add(L17)
        LO.Add(L18)
        LO.Add(L19)
        LO.Add(L20)

        LO.Add(L21)
        LO.Add(L22)
        LO.Add(L23)
        LO.Add(L24)
        LO.Add(L25)
        LO.Add(L26)
        LO.Add(L27)
        LO.Add(L28)

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Refreshes the dataset after a save so that later ShowC calls see the new values; unlike
    ''' LoadNew it neither repopulates the controls nor inserts a missing row.
    ''' </summary>
    Sub LoadL()
        ds_Navigation.Clear()
        ' Before the first load the Navigation table does not exist, so Tables returns Nothing and
        ' the resulting exception is swallowed here.
        Try
            ds_Navigation.Tables("Navigation").Rows.Clear()
        Catch ex As Exception

        End Try

        ' Single quotes in R_Name are doubled so a name containing an apostrophe still forms a
        ' valid SQL literal.
        sqlStr = "SELECT * From  TAM_ConFigReportLeaveHistory where NameReport =" & "'" & Replace(R_Name, "'", "''") & "'"

        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)

    End Sub
    ''' <summary>
    ''' The loop runs at most twice: on a first pass with no row it inserts one holding only
    ''' NameReport and Run becomes 1, so the second pass exits whatever it finds. Example: a new
    ''' report name gives select, insert, select, while an existing one gives a single select.
    ''' </summary>
    Sub LoadNew()
        Dim Run As Integer = 0
        Do

            ds_Navigation.Clear()
            Reset()
            sqlStr = "SELECT * From  TAM_ConFigReportLeaveHistory  where NameReport =" & "'" & Replace(R_Name, "'", "''") & "'"

            da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
            If ds_Navigation.Tables("Navigation").Rows.Count <= 0 And Run = 0 Then
                Try
                    cExecute = New connExecute("")

                    cExecute.BeginTransaction()
                    '*** 1 ขอเปิด connection***'
                    cmdsqlStr = " insert into  TAM_ConFigReportLeaveHistory (NameReport) values(" & "'" & Replace(R_Name, "'", "''") & "')"
                    cExecute.sqlStr = cmdsqlStr
                    '*** 2 สร้าง command***'
                    cExecute.cmdConnection()
                    '*** 3 เปิด transaction***'
                    cExecute.Transaction()
                    '*** 4 ให้สั่งงานได้***'
                    cExecute.ExecuteNonQuery()
                    '*** 5 Commit transaction 
                    cExecute.Commit()
                Catch ex As Exception
                    ' A failed insert is rolled back and not reported; the second pass then finds
                    ' no row, and the Try below falls into its Catch.
                    cExecute.Rollback()
                End Try
            Else
                Exit Do
            End If

            Run += 1
        Loop

        ' Column LSn feeds slot n, for example Run 0 writes LS1 into L1; with no row, Rows(0)
        ' throws before anything is filled.
        Try
            TextBox1.Text = ds_Navigation.Tables("Navigation").Rows(0)("NameReport") & ""
            Run = 0
            For Run = 0 To 27
                LO.Item(Run).text = ds_Navigation.Tables("Navigation").Rows(0)("LS" & Run + 1) & ""
            Next
        Catch ex As Exception
            ' Only TextBox1 and the one slot at the current Run index are blanked; the other slots
            ' keep whatever text they had.
            TextBox1.Text = ""
            LO.Item(Run).text = ""
        End Try

        Run = 0
        ' Only the first twenty checkboxes get leave names, TL1..TL20 from LoginTime.Leave(1..20);
        ' TL21..TL30 keep their designer text.
        For Run = 0 To 19
            L.Item(Run).text = LoginTime.Leave(Run + 1)
        Next

        ' For this one report name, TL21..TL29 and slots L6..L28 are hidden while TL1..TL20, TL30
        ' and slots L1..L5 stay visible; a TypeProcess of 138 brings back L6 and L7.
        If R_Name = "รายงานตรวจสอบสิทธ์การลางาน" Then
            TL21.Visible = False
            TL22.Visible = False
            TL23.Visible = False
            TL24.Visible = False
            TL25.Visible = False
            TL26.Visible = False
            TL27.Visible = False
            TL28.Visible = False
            TL29.Visible = False
            TL30.Visible = True
            For Run = 5 To 27
                LO.Item(Run).visible = False
            Next

            If LoginTime.TypeProcess = 138 Then
                L6.Visible = True
                L7.Visible = True
            End If


        End If

    End Sub
    ''' <summary>
    ''' Writes code list C into column L{I} and TextBox2's caption into LS{I} for slot I, expected
    ''' in 1..28. On failure it rolls back and rethrows, so Button2 can show the message and stop
    ''' before claiming success.
    ''' </summary>
    Sub SaveEdit(ByVal I As Integer, ByVal C As String)
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " Update  TAM_ConFigReportLeaveHistory  SET  L" & I & "=" & "'" & C & "' , LS" & I & " =" & "'" & Replace(TextBox2.Text, "'", "''") & "' Where NameReport =" & "'" & Replace(R_Name, "'", "''") & "'"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' AddArry must run before LoadNew, because LoadNew indexes into L and LO.
    ''' </summary>
    Private Sub frmSetConfigHistoryReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AddArry()
        LoadNew()
    End Sub

    ''' <summary>
    ''' Builds a comma list of the Tag of every checked TL box in index order, for example TL2 and
    ''' TL5 checked with tags 2 and 5 give "2,5"; with nothing checked the list is empty and the
    ''' slot's code column is cleared.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Run As Integer
        Dim S As String = ""
        For Run = 0 To 29
            If L.Item(Run).Checked = True Then
                If S = "" Then
                    S = "" & L.Item(Run).tag
                Else
                    S = S & "," & L.Item(Run).tag
                End If

            End If

        Next
        ' Exit For means only the first checked slot is saved; a save error shows its message and
        ' skips both the success message and LoadL.
        For Run = 0 To 27
            If LO.Item(Run).Checked = True Then
                Try
                    SaveEdit(Run + 1, S)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    Exit Sub
                End Try
                ' The slot's visible caption is updated directly, since LoadL only refreshes the
                ' dataset and not the controls.
                LO.Item(Run).text = TextBox2.Text & ""
                Exit For
            End If
        Next
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย)
        ' Reloads so that the next ShowC reads the saved values rather than the ones loaded when
        ' the form opened.
        LoadL()

    End Sub
    ''' <summary>
    ''' Reads each entry of column L{I} as a 1-based position in L, so "2,5" ticks L items 1 and 4
    ''' (TL2 and TL5); the round trip with Button2 matches only where each box's Tag equals its own
    ''' position.
    ''' </summary>
    Sub ShowC(ByVal I As Integer)


        Dim Run As Integer = 0

        ' Clears all thirty boxes first, so ticks from the previously shown slot don't carry over.
        For Run = 0 To 29
            L.Item(Run).Checked = False
        Next
        TextBox2.Text = ds_Navigation.Tables("Navigation").Rows(0)("LS" & I) & ""
        ' An empty or null column leaves every box unticked; otherwise Split would return one
        ' empty entry, Val would give 0 and the index -1 would be out of range.
        If ds_Navigation.Tables("Navigation").Rows(0)("L" & I) & "" = "" Then
        Else
            Dim Buff() As String
            Buff = Split(ds_Navigation.Tables("Navigation").Rows(0)("L" & I) & "", ",")

            For Run = 0 To Buff.Length - 1
                L.Item(CInt(Val(Buff(Run)) - 1)).Checked = True
            Next

        End If
    End Sub
    ''' <summary>
    ''' L1 is wired to Click while the others use CheckedChanged; CheckedChanged fires on unchecking
    ''' too, so ShowC also runs for the slot being left.
    ''' </summary>
    Private Sub L1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L1.Click
        ShowC(1)
    End Sub

    Private Sub L2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L2.CheckedChanged
        ShowC(2)
    End Sub

    Private Sub L3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L3.CheckedChanged
        ShowC(3)

    End Sub

    Private Sub L4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L4.CheckedChanged
        ShowC(4)
    End Sub

    Private Sub L5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L5.CheckedChanged
        ShowC(5)
    End Sub

    Private Sub L6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L6.CheckedChanged
        ShowC(6)
    End Sub

    Private Sub L7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L7.CheckedChanged
        ShowC(7)
    End Sub

    Private Sub L8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L8.CheckedChanged
        ShowC(8)
    End Sub

    Private Sub L9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L9.CheckedChanged
        ShowC(9)
    End Sub

    Private Sub L10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L10.CheckedChanged
        ShowC(10)
    End Sub

    Private Sub L11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L11.CheckedChanged
        ShowC(11)
    End Sub

    Private Sub L12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L12.CheckedChanged
        ShowC(12)
    End Sub

    Private Sub L13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L13.CheckedChanged
        ShowC(13)
    End Sub

    Private Sub L14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L14.CheckedChanged
        ShowC(14)
    End Sub

    Private Sub L15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L15.CheckedChanged
        ShowC(15)
    End Sub

    Private Sub L16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L16.CheckedChanged
        ShowC(16)
    End Sub

    Private Sub L17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L17.CheckedChanged
        ShowC(17)
    End Sub

    Private Sub L18_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L18.CheckedChanged
        ShowC(18)
    End Sub

    Private Sub L19_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L19.CheckedChanged
        ShowC(19)
    End Sub

    Private Sub L20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L20.CheckedChanged
        ShowC(20)
    End Sub

    Private Sub L21_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L21.CheckedChanged
        ShowC(21)
    End Sub

    Private Sub L22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L22.CheckedChanged
        ShowC(22)
    End Sub

    Private Sub L23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L23.CheckedChanged
        ShowC(23)
    End Sub

    Private Sub L24_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L24.CheckedChanged
        ShowC(24)
    End Sub

    Private Sub L25_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L25.CheckedChanged
        ShowC(25)
    End Sub

    Private Sub L26_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L26.CheckedChanged
        ShowC(26)
    End Sub

    Private Sub L27_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L27.CheckedChanged
        ShowC(27)
    End Sub

    Private Sub L28_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L28.CheckedChanged
        ShowC(28)

    End Sub

    ''' <summary>
    ''' Despite its name, this handles TL23; TL23 through TL28 each route to CL.
    ''' </summary>
    Private Sub TL21_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL23.CheckedChanged
        Call CL()
    End Sub
    ''' <summary>
    ''' Any change to TL23..TL28 clears TL1..TL22 and TL29, so that group cannot be combined with
    ''' the others.
    ''' </summary>
    Sub CL()
        Dim Run As Integer = 0

        If InCL Then Exit Sub
        InCL = True
        ' These Checked changes raise the TL1..TL20 handlers, whose CLt returns early because InCL
        ' is set; without the guard CLt would clear TL23..TL28 in the middle of this call.
        For Run = 0 To 19
            L.Item(Run).Checked = False
        Next
        TL21.Checked = False
        TL22.Checked = False
        TL29.Checked = False
        InCL = False
    End Sub

    Private Sub TL22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL24.CheckedChanged
        Call CL()
    End Sub

    Private Sub TL23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL25.CheckedChanged
        Call CL()
    End Sub

    Private Sub TL24_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL26.CheckedChanged
        Call CL()
    End Sub

    Private Sub TL25_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL27.CheckedChanged
        Call CL()
    End Sub

    Private Sub TL26_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL28.CheckedChanged
        Call CL()
    End Sub

    ''' <summary>
    ''' A change to TL29, checking or unchecking, clears TL1..TL28; TL30 is not touched by any of
    ''' the exclusion handlers.
    ''' </summary>
    Private Sub TL29_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL29.CheckedChanged
        Dim Run As Integer = 0

        If InCL Then Exit Sub
        InCL = True
        For Run = 0 To 27
            L.Item(Run).Checked = False
        Next
        InCL = False
    End Sub
    ''' <summary>
    ''' The mirror of CL: any change to TL1..TL22 clears TL23..TL29. It runs on unchecking too, so
    ''' unticking TL5 still clears the other group.
    ''' </summary>
    Sub CLt()
        If InCL Then Exit Sub
        InCL = True
        TL23.Checked = False
        TL24.Checked = False
        TL25.Checked = False
        TL26.Checked = False
        TL27.Checked = False
        TL28.Checked = False
        TL29.Checked = False
        InCL = False
    End Sub
    Private Sub TL1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL1.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL2.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL3.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL4.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL5.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL6.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL7.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL8.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL9.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL10.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL11.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL12.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL13.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL14.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL15.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL16.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL17.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL18_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL18.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL19_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL19.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL20.CheckedChanged
        Call CLt()
    End Sub

    ''' <summary>
    ''' TL21 and TL22 belong to the CLt group even though CL also clears them; CL's guard stops
    ''' these calls from firing back.
    ''' </summary>
    Private Sub TL21_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL21.CheckedChanged
        Call CLt()
    End Sub

    Private Sub TL22_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TL22.CheckedChanged
        Call CLt()

    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button, then deletes the row; LoadNew then
    ''' finds nothing and inserts a fresh row holding only NameReport, so the net effect is
    ''' resetting this report's settings to empty.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            '*** 1 ขอเปิด connection***'
            cmdsqlStr = " Delete  TAM_ConFigReportLeaveHistory  Where NameReport =" & "'" & Replace(R_Name, "'", "''") & "'"
            cExecute.sqlStr = cmdsqlStr
            '*** 2 สร้าง command***'
            cExecute.cmdConnection()
            '*** 3 เปิด transaction***'
            cExecute.Transaction()
            '*** 4 ให้สั่งงานได้***'
            cExecute.ExecuteNonQuery()
            '*** 5 Commit transaction 
            cExecute.Commit()
        Catch ex As Exception
            ' On failure the message is shown and LoadNew is not run, so the form keeps the data
            ' it already displays.
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        MessageBox.Show(TMsg.ลบข้อมูลเสร็จเรียบร้อย)
        LoadNew()
    End Sub
End Class
