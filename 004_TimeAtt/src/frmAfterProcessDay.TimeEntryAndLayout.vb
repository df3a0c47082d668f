' Adds manual clock records and drives the time grid of the after-processing day form.
' Data_SaveTime inserts one time record into an encrypted or a plain table, depending on
' TypeProcess. The grid's custom-edit events convert between minute counts and the mskDay mask
' editor. The menu and picture handlers open related forms, pre-filled with tmpID, the name label
' and the date range. LoadGx reapplies column visibility and formats from a per-form text file,
' and DELGX deletes the saved layout file. mskDay is filled in InitCustomEdit and read and cleared
' in EndCustomEdit, so the two events depend on each other.
Imports Janus.Windows.GridEX
Partial Public Class frmAfterProcessDay
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' One mask editor is shared by every custom-edited column. It is reused from cell to cell, so
    ''' EndCustomEdit clears its text after reading it.
    ''' </summary>
    Friend WithEvents mskDay As Janus.Windows.GridEX.EditControls.MaskEdit


    ''' <summary>
    ''' Inserts one record for Id_Card at dT and returns False when the insert succeeds. It returns
    ''' True when any exception is raised, so callers must treat True as the failure signal.
    ''' </summary>
    Public Function Data_SaveTime(ByVal dT As Date, ByVal Id_Card As String) As Boolean
        ''thêm giờ vào  
        If M_Declared.LoginTime.TypeProcess = 6 Then ''Khi da qua xu ly ngay moi cho sua gio vao
            Try
                ' The SQL uses positional ? placeholders, so the parameter calls below must stay
                ' in the same order as the column list.
                cExecute = New connExecute("")
                ' DateInOut and DateI are encrypted with encryptByPassPhrase from nvarchar text,
                ' so both dates are passed as formatted strings in this branch.
                cmdsqlStr = " INSERT INTO TAP_TimeINOut_spa(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,UserChange,DateI) VALUES(?, cast(encryptByPassPhrase('PASSPHRASE_PLACEHOLDER',cast(? as nvarchar(100))) as varbinary(4000)),?,?,?,?,?,cast(encryptByPassPhrase('PASSPHRASE_PLACEHOLDER',cast(? as nvarchar(100))) as varbinary(4000)))"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' The type list has eight entries, one for each placeholder in order. Adding a
                ' column means changing the SQL, this list and the parameter calls together.
                cExecute.sqlParameter("NV;NV;I;NV;NV;B;NV;NV")
                cExecute.parameter("@p1", Id_Card)
                ' Seconds are forced to 00. For example, 14:37:52 on 3 March is stored as
                ' "03/03/yyyy 14:37:00" in day/month order.
                cExecute.parameter("@p2", Format(dT, "dd/MM/yyyy HH:mm:00"))
                ' ID_SInOut is always 2 and StatusDel is always 0 for records added here, in both
                ' branches.
                cExecute.parameter("@p3", 2)
                cExecute.parameter("@p4", M_Declared.LoginTime.Number_Machine + "")
                cExecute.parameter("@p5", "")
                cExecute.parameter("@p6", 0)
                ' UserChange holds the login user and the current time joined by a comma, for
                ' example "user,<now>".
                cExecute.parameter("@p7", M_Declared.LoginTime.L_User + "," + CStr(Now))
                cExecute.parameter("@p8", Format(dT, "dd/MM/yyyy"))
                cExecute.ExecuteNonQuery()
                Return False
            Catch ex As Exception
                Return True
            End Try
        Else
            Try
                cExecute = New connExecute("")
                cmdsqlStr = " INSERT INTO TAP_TimeInOut(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,UserChange,DateI) VALUES(?,?,?,?,?,?,?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' Unlike the encrypted branch, the dates go in as Date values, and DateI is the
                ' date part of dT with the time cut to midnight.
                cExecute.sqlParameter("NV;D;I;NV;NV;B;NV;D")
                cExecute.parameter("@p1", Id_Card)
                cExecute.parameter("@p2", dT)
                cExecute.parameter("@p3", 2)
                cExecute.parameter("@p4", M_Declared.LoginTime.Number_Machine + "")
                cExecute.parameter("@p5", "")
                cExecute.parameter("@p6", 0)
                cExecute.parameter("@p7", M_Declared.LoginTime.L_User + "," + CStr(Now))
                cExecute.parameter("@p8", dT.Date)
                cExecute.ExecuteNonQuery()
                Return False
            Catch ex As Exception
                Return True
            End Try
        End If


    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        CkloadData()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim s As New frmTmpEmp

        s.FormBorderStyle = FormBorderStyle.FixedSingle
        s.Text = lblName.Text
        s.ButtonBar1.Visible = False
        s.ckshow = 1
        s.tmpID = tmpID

        s.GroupBox1.Visible = False
        s.TabControl1.Top = 10
        s.Left = 5
        s.Width = 850
        s.Height = 380
        s.TabControl1.Multiline = True
        s.TabControl1.Height = 183
        s.GroupBox5.Top = 190

        s.Button1.Top = 225
        If M_Declared.LoginTime.TypeProcess = 182 Then
            s.Height = 450
            s.GroupBox7.Visible = True
            s.GroupBox7.Top = s.GroupBox5.Top + s.GroupBox5.Height + 10

        End If

        s.StartPosition = FormStartPosition.CenterScreen
        s.Show()

    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        DELGX()
    End Sub
    ''' <summary>
    ''' The Layout file named after this form is deleted from the startup folder. Any error, such as
    ''' a missing file, is swallowed.
    ''' </summary>
    Public Sub DELGX()
        Try
            Kill(Application.StartupPath & "\Layout\" & Me.Name)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Width is 1050, or 1150 when TypeProcess is 197. The border is then set to Sizable, which
    ''' overrides the FixedSingle set above.
    ''' </summary>
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click


        Dim s As New frmLeaveForm

        s.FormBorderStyle = FormBorderStyle.FixedSingle
        s.Text = lblName.Text
        s.ButtonBar1.Visible = False
        s.ck_show = 1
        s.tmpID = tmpID

        s.Left = 5
        s.Width = 1050
        If M_Declared.LoginTime.TypeProcess = 197 Then
            s.Width = 1150
        End If

        s.FormBorderStyle = FormBorderStyle.Sizable

        s.StartPosition = FormStartPosition.CenterScreen
        s.Show()

    End Sub
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        Dim s As New frmSaveMemo

        s.Text = s.Text + "     " + lblName.Text
        s.tmpID = tmpID
        s.Show()


    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim s As New frmBeforeProcess

        s.FormBorderStyle = FormBorderStyle.FixedSingle
        s.Text = lblName.Text
        s.ButtonBar1.Visible = False
        s.ck_show = 1
        s.tmpID = tmpID
        s.Left = 5
        s.Width = 620
        s.StartPosition = FormStartPosition.CenterScreen
        ' The before-process form opens on the same start and end dates as this form.
        s.ccbStart.Value = Me.ccbStart.Value
        s.ccbEnd.Value = Me.ccbEnd.Value
        s.Show()

    End Sub
    ''Setting Ca
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Dim s As New frmsetShift

        s.FormBorderStyle = FormBorderStyle.FixedSingle
        s.Text = lblName.Text
        s.ButtonBar1.Visible = False
        s.ck_show = 1
        s.tmpID = tmpID
        s.Left = 5
        s.Width = 620

        ' The shift form receives only the start date of this form's range.
        s.ckDate = ccbStart.Value
        s.StartPosition = FormStartPosition.CenterScreen
        s.Show()
    End Sub
    ''' <summary>
    ''' Loads mskDay with the cell's value as four digits, hhmm. A stored "h:m" text is split on the
    ''' colon, for example "1:5" becomes "0105". When the cell is empty the mask text is left as it
    ''' is.
    ''' </summary>
    Private Sub gexTime_InitCustomEdit(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.InitCustomEditEventArgs) Handles gexTime.InitCustomEdit
        Dim parts() As String
        Select Case e.Column.Key
            Case "S_OTH1", "S_OTH2", "S_OTH3", "S_OTH4", "S_OTH5", "S_OTH6"
                mskDay.ReadOnly = False
                mskDay.Visible = True
                If Trim(e.Value & "") <> "" Then
                    parts = Split(e.Value, ":")
                    mskDay.Text = Format(Val(parts(0) & ""), "00") & Format(Val(parts(1) & ""), "00")
                End If
                e.EditControl = mskDay
                mskDay.SelectAll()
            Case "S_Late_TimeIn", "S_Beforce_TimeOut"
                mskDay.ReadOnly = False
                mskDay.Visible = True
                If Trim(e.Value & "") <> "" Then
                    parts = Split(e.Value, ":")
                    mskDay.Text = Format(Val(parts(0) & ""), "00") & Format(Val(parts(1) & ""), "00")

                End If
                e.EditControl = mskDay
                mskDay.SelectAll()
            Case "S_Late_TimeIn_Break", "S_Beforce_TimeOut_Break"
                mskDay.ReadOnly = False
                mskDay.Visible = True
                If Trim(e.Value & "") <> "" Then
                    parts = Split(e.Value, ":")
                    mskDay.Text = Format(Val(parts(0) & ""), "00") & Format(Val(parts(1) & ""), "00")

                End If
                e.EditControl = mskDay
                mskDay.SelectAll()
            Case "C_DayInc_S"
                mskDay.ReadOnly = False
                mskDay.Visible = True
                Dim ra As System.Data.DataRowView
                ra = gexTime.GetRow.DataRow
                ' C_DayInc_S is built from the minute column C_DayInc_D of the current row rather
                ' than from the cell text. For example, 95 minutes gives 95\60 = 1 and 95 Mod 60 =
                ' 35, so the text is "0135".
                mskDay.Text = Format(ra("C_DayInc_D") \ 60, "00") + Format(ra("C_DayInc_D") Mod 60, "00")
                e.EditControl = mskDay
                mskDay.SelectAll()

        End Select
    End Sub

    ''' <summary>
    ''' Turns the mask text "hh:mm" back into minutes and writes them to the matching unformatted
    ''' column. For example, S_OTH1 writes to OTH1. A blank or bare ":" entry leaves the cell
    ''' unchanged.
    ''' </summary>
    Private Sub gexTime_EndCustomEdit(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.EndCustomEditEventArgs) Handles gexTime.EndCustomEdit
        Dim parts() As String
        Dim enteredMinutes As Double


        Select Case e.Column.Key
            Case "S_Late_TimeIn"

                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then
                    Exit Sub
                End If

                parts = Split(mskDay.Text, ":")
                ' "01:30" gives 1*60 + 30 = 90 minutes. Val returns 0 for an empty part, so
                ' "00:45" gives 45.
                enteredMinutes = Val(parts(0) & "") * 60 + Val(parts(1) & "")
                Me.gexTime.SetValue("Late_TimeIn", enteredMinutes)
                ' Clearing here stops the next cell that starts empty from showing this value.
                mskDay.Text = ""
                gexTime.Refresh()
            Case "S_Beforce_TimeOut"

                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then
                    Exit Sub
                End If

                parts = Split(mskDay.Text, ":")
                enteredMinutes = Val(parts(0) & "") * 60 + Val(parts(1) & "")
                Me.gexTime.SetValue("Beforce_TimeOut", enteredMinutes)
                mskDay.Text = ""
                gexTime.Refresh()

            Case "S_Late_TimeIn_Break"

                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then
                    Exit Sub
                End If

                parts = Split(mskDay.Text, ":")
                enteredMinutes = Val(parts(0) & "") * 60 + Val(parts(1) & "")
                Me.gexTime.SetValue("Late_TimeIn_Break", enteredMinutes)
                mskDay.Text = ""
                gexTime.Refresh()
            Case "S_Beforce_TimeOut_Break"

                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then
                    Exit Sub
                End If

                parts = Split(mskDay.Text, ":")
                enteredMinutes = Val(parts(0) & "") * 60 + Val(parts(1) & "")
                Me.gexTime.SetValue("Beforce_TimeOut_Break", enteredMinutes)
                mskDay.Text = ""
                gexTime.Refresh()
            Case "S_OTH1"

                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then
                    Exit Sub
                End If

                parts = Split(mskDay.Text, ":")
                enteredMinutes = Val(parts(0) & "") * 60 + Val(parts(1) & "")
                Me.gexTime.SetValue("OTH1", enteredMinutes)
                mskDay.Text = ""
                gexTime.Refresh()
            Case "S_OTH2"
                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then
                    Exit Sub
                End If

                parts = Split(mskDay.Text, ":")
                enteredMinutes = Val(parts(0) & "") * 60 + Val(parts(1) & "")
                Me.gexTime.SetValue("OTH2", enteredMinutes)
                mskDay.Text = ""
                gexTime.Refresh()
            Case "S_OTH3"
                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then
                    Exit Sub
                End If

                parts = Split(mskDay.Text, ":")
                enteredMinutes = Val(parts(0) & "") * 60 + Val(parts(1) & "")
                Me.gexTime.SetValue("OTH3", enteredMinutes)
                mskDay.Text = ""
                gexTime.Refresh()
            Case "S_OTH4"
                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then
                    Exit Sub
                End If

                parts = Split(mskDay.Text, ":")
                enteredMinutes = Val(parts(0) & "") * 60 + Val(parts(1) & "")
                Me.gexTime.SetValue("OTH4", enteredMinutes)
                mskDay.Text = ""
                gexTime.Refresh()
            Case "S_OTH5"
                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then
                    Exit Sub
                End If

                parts = Split(mskDay.Text, ":")
                enteredMinutes = Val(parts(0) & "") * 60 + Val(parts(1) & "")
                Me.gexTime.SetValue("OTH5", enteredMinutes)
                mskDay.Text = ""
                gexTime.Refresh()

            Case "S_OTH6"
                If mskDay.Text.Trim = ":" Or mskDay.Text.Trim = "" Then
                    Exit Sub
                End If

                parts = Split(mskDay.Text, ":")
                enteredMinutes = Val(parts(0) & "") * 60 + Val(parts(1) & "")
                Me.gexTime.SetValue("OTH6", enteredMinutes)
                mskDay.Text = ""
                gexTime.Refresh()
            Case "C_DayInc_S"
                Dim ra As System.Data.DataRowView
                ra = gexTime.GetRow.DataRow

                Dim loadedMinutes As Object
                ' The comparison uses the value as first loaded (DataRowVersion.Original), not any
                ' edited value. Rows loaded with 0 minutes therefore ignore edits to this column.
                loadedMinutes = ra.Row("C_DayInc_D", DataRowVersion.Original)
                If loadedMinutes > 0 Then

                    If mskDay.Text.Trim = "00:00" Or mskDay.Text.Trim = "" Then
                        Exit Sub
                    End If

                    parts = Split(mskDay.Text, ":")
                    enteredMinutes = Val(parts(0) & "") * 60 + Val(parts(1) & "")
                    ' The text is written back only when it differs from the loaded minutes and is
                    ' above zero. For example, loaded 95 and entered "02:00" (120) is saved, but
                    ' "01:35" (95) is not.
                    If loadedMinutes > 0 _
                        And enteredMinutes <> loadedMinutes _
                        And enteredMinutes > 0 Then
                        ' Unlike the other columns, this one stores the mask text itself, not the
                        ' minute count.
                        Me.gexTime.SetValue("C_DayInc_S", mskDay.Text)
                    End If
                    mskDay.Text = ""
                    gexTime.Refresh()
                End If
        End Select


    End Sub
    Private Sub gexTime_Error(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ErrorEventArgs) Handles gexTime.[Error]

        ' Stops the grid from showing its own error message box for failed edits.
        e.DisplayErrorMessage = False

    End Sub

    ''QUan ly va Dang ky tn le
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click

        Dim s As New frmObmevikHoliday

        s.IDEmp = tmpID
        s.TextBox2.Text = lblName.Text
        s.LoadTAP_ObmevikHoliday()
        Try
            ' Both dates come from WorkDay at the current position of the DataLoad binding. Any
            ' failure, such as an empty table or a null value, falls back to Now for both.
            s.ccm1.Value = ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position)("WorkDay")
            s.ccm2.Value = ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position)("WorkDay")

        Catch ex As Exception
            s.ccm1.Value = Now
            s.ccm2.Value = Now
        End Try

        s.Show()


    End Sub
    ''Show Gx
    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        Dim frm As New frmShowGridAfDay
        frm.Gx = gexTime
        frm.Fromname = Me.Name
        ' After the modal column dialog closes, the saved column settings are reapplied. The OTA
        ' and OTB rules below then override whatever the file set.
        frm.ShowDialog()
        LoadGx()

        If M_Declared.LoginTime.TypeProcess = 115 Then
            QuateRio()
        End If

        ' OTA and OTB are both hidden unless TypeProcess is 116. At 116 only OTA is forced
        ' visible, and OTB keeps its loaded setting.
        If M_Declared.LoginTime.TypeProcess <> 116 Then
            gexTime.Tables(0).Columns("OTA").Visible = False
            gexTime.Tables(0).Columns("OTB").Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess = 116 Then
            gexTime.Tables(0).Columns("OTA").Visible = True
        End If
        CheckShow()

    End Sub
    ''' <summary>
    ''' Reads lines of the form "ColumnKey,True/False,FormatString" from TmpFileTime\GX&lt;form
    ''' name&gt;.txt. An empty third field keeps the column's current format.
    ''' </summary>
    Public Sub LoadGx()

        Try
            Dim rstFile As New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\" & "GX" & Me.Name & ".txt", IO.FileMode.Open, IO.FileAccess.Read)
            Using srdFile As New System.IO.StreamReader(rstFile)
            Dim parts As String()
            ' Any exception, such as a missing file, an unknown key or a short line, ends the
            ' whole load silently. Columns on later lines then keep their current settings.
            While srdFile.Peek > -1
                parts = Split(srdFile.ReadLine, ",")
                gexTime.Tables(0).Columns(parts(0)).Visible = CBool(parts(1))
                If parts(2).Trim <> "" Then
                    gexTime.Tables(0).Columns(parts(0)).FormatString = parts(2)
                End If
            End While
            srdFile.Close()
            End Using

            rstFile.Close()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim frm As New frmExportProcess

        ' Copy is used because a DataTable can belong to only one DataSet. It also lets the export
        ' form work on a snapshot of the data.
        frm.ds_.Tables.Add(ds_DataLoad.Tables("DataLoad").Copy)

        frm.gdxExport = gexTime
        frm.StrToHeadFile = Me.lblName.Text
        ' ckTE and ckTh run on either side of the modal export dialog, so their order around
        ' ShowDialog matters.
        ckTE()
        frm.Old_DaTA_ = "Export Excel"
        frm.New_DaTA_ = Me.Name
        frm.ShowDialog()
        frm.Dispose()
        ckTh()
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem26.Click
        Dim s As New frmTAP_TmpSpecial
        s.IDEmp = tmpID
        ' Only the date parts of the range are passed on, so the time of day is dropped.
        s.TS = ccbStart.Value.Date
        s.TE = ccbEnd.Value.Date
        s.Label1.Text = lblName.Text
        s.Show()
    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click

        Dim frm As New frmOT_old
        frm.lblName.Text = " " + lblName.Text
        frm.IDEmp = tmpID
        frm.LoadOT()
        frm.ShowDialog()
    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click


        ' The Garvoria company type gets its own income form dated to the current row's WorkDay,
        ' or to Now when DataLoad has no rows. Every other type opens frmServiceDe for tmpID.
        If M_Declared.LoginTime.TypeProcess = ModulBut.Company.Garvoria Then
            Dim S As New frmIncomGarvoria

            If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
                S.ccbDate.Value = ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position)("WorkDay")
            Else
                S.ccbDate.Value = Now
            End If
            S._Find(tmpID)
            S.ShowDialog()
        Else
            Dim frm As New frmServiceDe
            frm.lblName.Text = " " + lblName.Text
            frm.IDEmp = tmpID
            frm.LoadOT()
            frm.ShowDialog()
        End If
    End Sub
End Class
