' Saves edits made in the daily time grid gexTime and handles the form's menu and button commands.
' Editing a TimeIn or TimeOut cell inserts a punch into TAP_TimeInOut through Data_SaveTime.
' Editing a ShiftCode cell writes that day's shift into the person's monthly TAM_Work row,
' creating the row first if it is absent. Minute-based columns are edited as "HH:MM" in the masked
' box mskDay: InitCustomEdit loads the box and EndCustomEdit writes minutes back to the grid. The
' handlers share the fields cExecute, cmdsqlStr and sqlStr, and read the person both from gexTime
' and from the BindingContext's current "DataLoad" row.
Imports Janus.Windows.GridEX

Partial Public Class frmShowDatabyday
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on the key of the edited column. Any exception from parsing or from the database
    ''' ends in the same save-failure message box at the Catch.
    ''' </summary>
    Private Sub gexTime_CellUpdated(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexTime.CellUpdated
        Try
            Select Case e.Column.Key
                Case "TimeOut", "TimeIN"
                    ' gexTime.Col is the column just edited. An empty cell is ignored, so clearing
                    ' a time stores nothing.
                    If Trim(gexTime.GetValue(gexTime.Col) & "") <> "" Then
                        Dim punchTime As Date
                        Dim vTime() As String
                        punchTime = gexTime.GetValue("WorkDay")
                        ' The cell text is split on ":" and combined with the WorkDay date. For
                        ' example, "08:30" gives hour 8, minute 30 and second 0 on that day. Text
                        ' without a colon has no vTime(1), and the exception reaches the Catch.
                        vTime = (Split(gexTime.GetValue(gexTime.Col), ":"))

                        punchTime = New DateTime(punchTime.Year, punchTime.Month, punchTime.Day, Val(vTime(0)), Val(vTime(1)), 0)
                        ' Data_SaveTime returns True when the insert fails, so True here means the
                        ' save did not happen. The card ID comes from the BindingContext's current
                        ' row, not from the grid.
                        If Data_SaveTime(punchTime, CType(Me.BindingContext(ds_DataLoad, "DataLoad").Current, System.Data.DataRowView).Item("PersonCardID")) = True Then
                            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End If
                ' A shift code is stored per day in a wide monthly table that has one DS column
                ' for each day of the month.
                Case "ShiftCode"
                    cExecute = New connExecute("")
                    If Trim(gexTime.GetValue("ShiftCode") & "") <> "" Then

                        Dim ds As New DataSet

                        Dim dbData = New Mydata(adoConn, "", "")

                        ds.Clear()
                        Reset()
                        Dim ttTime As Date = gexTime.GetValue("WorkDay")
                        ' Finds this person's TAM_Work row for the month and year of the edited
                        ' WorkDay.
                        sqlStr = " SELECT * FROM  TAM_Work Where  PersonID=" & _
                        Val(CType(Me.BindingContext(ds_DataLoad, "DataLoad").Current, System.Data.DataRowView).Item("PersonID")) & _
                        " and  work_Month= " & ttTime.Month & "  and  Work_Year=" & ttTime.Year

                        dbData.GetDataset(ds, sqlStr, "DS", False)
                        ' With no row for this month, a complete row is inserted. Year, month and
                        ' PersonID are concatenated into the SQL text, and all per-day columns are
                        ' bound as "?" parameters.
                        If ds.Tables("DS").Rows.Count <= 0 Then

                            ' Column order matters because the loop below numbers parameters by
                            ' position. @p1 to @p31 are DS1 to DS31, @p32 to @p62 are DB1 to DB31,
                            ' @p63 to @p93 are CKH1 to CKH31, @p94 to @p124 are CKOTDS1 to
                            ' CKOTDS31, and @p125 to @p155 are CKOTDB1 to CKOTDB31.
                            cmdsqlStr = " INSERT INTO TAM_Work( Work_Year, work_Month, PersonID, DS1, DS2, DS3, " & _
                                "DS4, DS5, DS6, DS7, DS8, DS9, DS10, DS11, DS12, DS13, DS14, DS15, DS16, DS17, DS18, DS19, " & _
                                "DS20, DS21, DS22, DS23, DS24,DS25, DS26, DS27, DS28, DS29, DS30, DS31 " & _
                             " ,DB1, DB2,DB3,DB4, DB5, DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20, DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31 " & _
                             " ,  CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20, " & _
                             " CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, CKH31  " & _
                             " , CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10, CKOTDS11, CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15, CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20, CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30, CKOTDS31 , " & _
                             "CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, CKOTDB8, CKOTDB9, CKOTDB10, CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15, CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20, CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30, CKOTDB31" & _
                                ") VALUES(" & ttTime.Year & "," & ttTime.Month & "," & _
                                Val(gexTime.GetValue("PersonID")) & _
                                ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
                             ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
                             ")"

                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            ' Declares the parameter types in the same order: NV for the DS and DB
                            ' text columns, then B for the flag columns.
                            cExecute.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")
                            ' One pass per day fills all five column groups. For example, with
                            ' WorkDay on the 5th, @p5 receives the trimmed shift code and every
                            ' other DS parameter gets "". DB is set to "", and the three flag
                            ' groups are set to False.
                            For ck As Integer = 1 To 31
                                If ck = ttTime.Day Then
                                    cExecute.parameter("@p" & ck, Trim(gexTime.GetValue("ShiftCode")))
                                Else
                                    cExecute.parameter("@p" & ck, "")
                                End If
                                cExecute.parameter("@p" & (ck + 31), "")
                                cExecute.parameter("@p" & (ck + 62), False)
                                ' The two CKOT groups are set through sqlParameter_Value with type
                                ' "B". The other three groups use parameter.
                                cExecute.sqlParameter_Value("@p" & (ck + 93), "B", False)
                                cExecute.sqlParameter_Value("@p" & (ck + 124), "B", False)
                            Next
                            cExecute.ExecuteNonQuery()
                        Else
                            ' When the row already exists, only the day's column changes. For
                            ' example, day 17 builds "set DS17=?". The other days and flags keep
                            ' their stored values.
                            cmdsqlStr = " Update TAM_Work set DS" & ttTime.Day & "=?" & _
                                        " Where  Work_Year=" & ttTime.Year & _
                                        " and work_Month=" & ttTime.Month & _
                                        " and PersonID=" & Val(CType(Me.BindingContext(ds_DataLoad, "DataLoad").Current, System.Data.DataRowView).Item("PersonID"))

                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.sqlParameter("NV")
                            ' gexTime.Col is the ShiftCode column in this branch, so this binds
                            ' the same code that was checked above.
                            cExecute.parameter("@p1", Trim(gexTime.GetValue(gexTime.Col) & ""))
                            cExecute.ExecuteNonQuery()
                        End If

                    End If

            End Select
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The Boolean result is inverted. It returns False when the insert succeeds and True when any
    ''' exception occurs, and the exception itself is discarded.
    ''' </summary>
    Public Function Data_SaveTime(ByVal dT As Date, ByVal Id_Card As String) As Boolean
        Try
            cExecute = New connExecute("")
            cmdsqlStr = " INSERT INTO TAP_TimeInOut(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,UserChange,DateI)" & _
                        " VALUES(?,?,?,?,?,?,?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter("NV;D;I;NV;NV;B;NV;D")
            cExecute.parameter("@p1", Id_Card)
            cExecute.parameter("@p2", dT)
            ' ID_SInOut is always 2 and StatusDel is always 0 for punches entered from this grid.
            cExecute.parameter("@p3", 2)
            cExecute.parameter("@p4", LoginTime.Number_Machine & "")
            cExecute.parameter("@p5", "")
            cExecute.parameter("@p6", 0)
            ' UserChange holds the login user and the current date and time, joined by a comma, in
            ' one text field.
            cExecute.parameter("@p7", LoginTime.L_User & "," & Now())
            ' DateI keeps only the date part of the punch, while DateInOut keeps the full time.
            cExecute.parameter("@p8", dT.Date)
            cExecute.ExecuteNonQuery()
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' Saves the current grid layout under this form's name.
        EXGrid.SaveLayout(gexTime, Me.Name)
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Try
            ' Deletes the layout file named after the form. A missing file, or any other error, is
            ' silently ignored.
            Kill(Application.StartupPath & "\Layout\" & Me.Name)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' Opens the leave form only when both the grid and the DataLoad table have rows, so that
        ' reading the current row cannot fail.
        If gexTime.RecordCount > 0 AndAlso ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
            Dim frmOT As New frmLeaveForm
            frmOT.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            frmOT.Text = gexTime.GetValue("NName")
            frmOT.ButtonBar1.Visible = False
            frmOT.ck_show = 1
            ' PersonID is taken from the BindingContext's current row, while the title comes from
            ' the grid's NName value.
            frmOT.tmpID = CType(Me.BindingContext(ds_DataLoad, "DataLoad").Current, System.Data.DataRowView).Item("PersonID")
            frmOT.Left = 5
            frmOT.Width = 620
            frmOT.StartPosition = FormStartPosition.CenterScreen
            frmOT.Show()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Frm_Case As New frmCaseShowDay
        Frm_Case.ShowDialog()
        ' An empty CaseWh means nothing was chosen, and the filter and data stay unchanged.
        ' Otherwise ckWh is replaced and LoadData reloads.
        If Frm_Case.CaseWh <> "" Then
            ckWh = Frm_Case.CaseWh
            LoadData()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Frm_ As New frmExportProcess
        ' A DataTable can belong to only one DataSet, so a copy of DataLoad is handed to the
        ' export form rather than the table itself.
        Frm_.ds_.Tables.Add(ds_DataLoad.Tables("DataLoad").Copy)
        Frm_.gdxExport = Me.gexTime
        ' ckTE runs before the export dialog and ckTh runs after it has been disposed, so both
        ' calls bracket the export.
        ckTE()
        Frm_.Old_DaTA_ = "Export Excel"
        Frm_.New_DaTA_ = Me.Name
        Frm_.ShowDialog()
        Frm_.Dispose()
        ckTh()


    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim Fm As New frmShowGridAfDay
        Fm.Gx = gexTime
        Fm.Fromname = Me.Name
        Fm.ShowDialog()
        ' After the grid-settings dialog closes, LoadGx reapplies the column settings it saved to
        ' file.
        LoadGx()
    End Sub
    ''' <summary>
    ''' Reads "TmpFileTime\GX&lt;form name&gt;.txt" one line at a time. Each line has the form
    ''' "ColumnKey,Visible,FormatString". For example, "TimeIN,False," hides TimeIN and leaves its
    ''' format unchanged.
    ''' </summary>
    Public Sub LoadGx()
        Try
            ' A missing file, an unknown column key or a short line throws an exception. The Catch
            ' swallows it, and lines applied before the error stay in effect.
            Dim fs As New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\" & "GX" & Me.Name & ".txt", IO.FileMode.Open, IO.FileAccess.Read)
            Using sr As New System.IO.StreamReader(fs)
            While sr.Peek > -1
                Dim vTmp() As String
                vTmp = Split(sr.ReadLine, ",")
                ' The text "True" or "False" is converted to Boolean implicitly. Any other text
                ' throws and stops the loop.
                gexTime.Tables(0).Columns(vTmp(0)).Visible = vTmp(1)
                If vTmp(2).Trim <> "" Then
                    gexTime.Tables(0).Columns(vTmp(0)).FormatString = vTmp(2)
                End If

            End While
            sr.Close()
            End Using
            fs.Close()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Makes mskDay the editor for the minute columns. The existing "H:MM" value is reformatted as
    ''' four digits, for example "8:5" becomes "0805", so the masked box can display it. An empty
    ''' cell leaves mskDay with its current text.
    ''' </summary>
    Private Sub gexTime_InitCustomEdit(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.InitCustomEditEventArgs) Handles gexTime.InitCustomEdit
        Dim vTime() As String
        Select Case e.Column.Key
            Case "S_OTH1", "S_OTH2", "S_OTH3", "S_OTH4", "S_OTH5", "S_OTH6"
                mskDay.ReadOnly = False
                mskDay.Visible = True
                If Trim(e.Value & "") <> "" Then
                    vTime = Split(e.Value, ":")
                    mskDay.Text = Format(Val(vTime(0) & ""), "00") & Format(Val(vTime(1) & ""), "00")
                End If
                e.EditControl = mskDay
                mskDay.SelectAll()
            Case "S_Late_TimeIn", "S_Beforce_TimeOut"
                mskDay.ReadOnly = False
                mskDay.Visible = True
                If Trim(e.Value & "") <> "" Then
                    vTime = Split(e.Value, ":")
                    mskDay.Text = Format(Val(vTime(0) & ""), "00") & Format(Val(vTime(1) & ""), "00")
                End If
                e.EditControl = mskDay
                mskDay.SelectAll()
        End Select
    End Sub

    ''' <summary>
    ''' Each S_ column is converted to minutes and written to the matching column without the
    ''' prefix. The display column itself is not written here.
    ''' </summary>
    Private Sub gexTime_EndCustomEdit(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.EndCustomEditEventArgs) Handles gexTime.EndCustomEdit
        Dim vTime() As String
        Dim tTime As Double
        Select Case e.Column.Key
            Case "S_Late_TimeIn"
                ' Text that is blank or only the mask's ":" means no input. Leaving early writes
                ' nothing and also leaves mskDay uncleared.
                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then Exit Sub
                vTime = Split(mskDay.Text, ":")
                ' Minutes equal hours × 60 + minutes. For example, "01:30" gives 60 + 30 = 90.
                tTime = (Val(vTime(0) & "") * 60) + Val(vTime(1) & "")
                gexTime.SetValue("Late_TimeIn", tTime)
                ' Clearing the box makes the next edit of an empty cell start blank, because
                ' InitCustomEdit fills the box only when the cell has a value.
                mskDay.Text = ""
                ' Refreshes the grid so that the display reflects the value just written to the
                ' underlying column.
                gexTime.Refresh()
            Case "S_Beforce_TimeOut"
                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then Exit Sub
                vTime = Split(mskDay.Text, ":")
                tTime = (Val(vTime(0) & "") * 60) + Val(vTime(1) & "")
                gexTime.SetValue("Beforce_TimeOut", tTime)
                mskDay.Text = ""
                gexTime.Refresh()
            ' The six overtime cases S_OTH1 to S_OTH6 repeat the same conversion into OTH1 to
            ' OTH6.
            Case "S_OTH1"
                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then Exit Sub
                vTime = Split(mskDay.Text, ":")
                tTime = (Val(vTime(0) & "") * 60) + Val(vTime(1) & "")
                gexTime.SetValue("OTH1", tTime)
                mskDay.Text = ""
                gexTime.Refresh()
            Case "S_OTH2"
                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then Exit Sub
                vTime = Split(mskDay.Text, ":")
                tTime = (Val(vTime(0) & "") * 60) + Val(vTime(1) & "")
                gexTime.SetValue("OTH2", tTime)
                mskDay.Text = ""
                gexTime.Refresh()
            Case "S_OTH3"
                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then Exit Sub
                vTime = Split(mskDay.Text, ":")
                tTime = (Val(vTime(0) & "") * 60) + Val(vTime(1) & "")
                gexTime.SetValue("OTH3", tTime)
                mskDay.Text = ""
                gexTime.Refresh()
            Case "S_OTH4"
                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then Exit Sub
                vTime = Split(mskDay.Text, ":")
                tTime = (Val(vTime(0) & "") * 60) + Val(vTime(1) & "")
                gexTime.SetValue("OTH4", tTime)
                mskDay.Text = ""
                gexTime.Refresh()
            Case "S_OTH5"
                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then Exit Sub
                vTime = Split(mskDay.Text, ":")
                tTime = (Val(vTime(0) & "") * 60) + Val(vTime(1) & "")
                gexTime.SetValue("OTH5", tTime)
                mskDay.Text = ""
                gexTime.Refresh()
            Case "S_OTH6"
                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then Exit Sub
                vTime = Split(mskDay.Text, ":")
                tTime = (Val(vTime(0) & "") * 60) + Val(vTime(1) & "")
                gexTime.SetValue("OTH6", tTime)
                mskDay.Text = ""
                gexTime.Refresh()

        End Select
    End Sub

    Private Sub P3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P3.Click
        LoadDataJALTELIX()
        ' The caption is set after LoadDataJALTELIX so that it applies to the grid's columns as
        ' they stand after the reload.
        gexTime.Tables(0).Columns("Cmb3NameT").Caption = "จำนวนนาที"
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim Frm1 As New frmChangeTimeInout
        ' With data loaded, the dialog starts at the current row's WorkDay and PersonID. Without
        ' data, it starts at the current time and no person is looked up.
        If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
            Dim curRow As System.Data.DataRowView = CType(Me.BindingContext(ds_DataLoad, "DataLoad").Current, System.Data.DataRowView)
            Frm1.TTime = curRow.Item("WorkDay")
            Frm1.ccbDate.Value = Frm1.TTime
            Frm1._Find(curRow.Item("PersonID"))
        Else
            Frm1.TTime = Now()
        End If
        Frm1.ShowDialog()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' G1 and G2 form the filter panel. PictureBox1 shows it, Button4 hides it, and Button5
        ' reloads the data and then hides it.
        G1.Visible = False
        G2.Visible = False
    End Sub

    Private Sub ccbEnd_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbEnd.CloseUp

    End Sub

    Private Sub ccbStart_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbStart.CloseUp

    End Sub
    Private Sub ccbEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbEnd.Click

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        G1.Visible = True
        G2.Visible = True
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        LoadData()
        G1.Visible = False
        G2.Visible = False
    End Sub

    Private Sub rdb_All_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            ' Empties TmpSelect in ds_. Errors, such as the table not existing, are ignored.
            ds_.Tables("TmpSelect").Clear()

        Catch ex As Exception

        End Try
    End Sub

End Class
