' Event handlers for the employee time screen: menu items and picture buttons open other forms for
' the employee currently shown, and a few controls reload or reshape the grid. Most handlers pass
' tmpID and often the lblName text. Several also pass the WorkDay of the row at the current
' BindingContext position in the "DataLoad" table of ds_DataLoad. LoginTime.TypeProcess picks
' which form a menu item opens. Some forms live in fields and are reused until disposed; the rest
' are created per click and shown modally. The date pickers, the work-center check box and the
' employee/resigned menu items end by calling CkloadData to refresh the data.
Imports Tiger
Imports Janus.Windows.GridEX
Imports System.Data.SqlClient


Partial Public Class frmAfterProcessDay
    Inherits System.Windows.Forms.Form

    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GXP3 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents MenuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Binds the person picker on its first click only: ckcomboEmp starts False, so SetDataBindings
    ''' runs once and the flag then blocks repeat calls. DoEvents first lets pending window messages
    ''' finish before binding starts.
    ''' </summary>
    Private Sub mcc_PersonID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_PersonID.Click
        If ckcomboEmp = False Then
            Application.DoEvents()
            SetDataBindings()
            ckcomboEmp = True
        End If
    End Sub


    ''' <summary>
    ''' Reloads data as soon as the start-date dropdown closes, so the grid follows the new range
    ''' without a separate button.
    ''' </summary>
    Private Sub ccbStart_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbStart.CloseUp
        CkloadData()
    End Sub

    Private Sub ccbEnd_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbEnd.CloseUp
        CkloadData()
    End Sub





    ''' <summary>
    ''' False until the person picker has been bound by its first click; see mcc_PersonID_Click.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    Private frML As frmMaternity_leave
    Private frmCkBrilanix_ As frmCkBrilanix
    ''' <summary>
    ''' Caption of the checking form as first read, kept so later opens append the employee name to
    ''' the plain caption instead of to an earlier appended one.
    ''' </summary>
    Private frmCkBrilanixTitle As String


    Private Sub MenuItem29_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem29.Click

        ' The form is kept in a field and rebuilt when missing or disposed. A shown form that the
        ' user closes is disposed, so the next click creates a fresh one; otherwise the open
        ' window is reused.
        If frHD Is Nothing Then
            frHD = New frmholidaybyEmp
        ElseIf frHD.IsDisposed Then
            frHD = New frmholidaybyEmp
        End If

        frHD.Text = MenuItem29.Text
        frHD.Label1.Text = " " & lblName.Text
        frHD.IDEmp = tmpID
        frHD.TopMost = True


        ' Position is the index of the grid's current row in "DataLoad", so the dialog opens on
        ' that row's WorkDay. If the lookup throws, for example when the table has no rows, the
        ' date falls back to the current time.
        Try
            frHD.ccb2.Value = CDate(ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position)("WorkDay"))
        Catch ex As Exception
            frHD.ccb2.Value = Now
        End Try
        frHD.Show()

    End Sub

    Private Sub MenuItem31_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        gexTime.GroupByBoxVisible = True
    End Sub

    ''' <summary>
    ''' TranferShift is shown modally, and the same instance is reused across clicks until it is
    ''' disposed.
    ''' </summary>
    Private Sub MenuItem32_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        If frmM1 Is Nothing Then
            frmM1 = New TranferShift
        ElseIf frmM1.IsDisposed Then
            frmM1 = New TranferShift
        End If
        frmM1.IDEmp = tmpID
        frmM1._Find(tmpID)
        frmM1.ShowDialog()
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        Dim frmOT As New frmWorkDay_ShutdownByUser
        frmOT.TextBox1.Text = " " & lblName.Text
        ' Checks the row count instead of catching an exception: with no rows the date defaults to
        ' Now. Otherwise it takes the current row's WorkDay.
        If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
            frmOT.ccbDate.Value = CDate(ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position)("WorkDay"))
        Else
            frmOT.ccbDate.Value = Now
        End If
        fR_frmOTbyUser.IDEmp = tmpID
        frmOT.IDEmp = tmpID
        ' LoadOT runs after IDEmp and ccbDate are set, so it sees this employee and date before
        ' the dialog opens.
        frmOT.LoadOT()
        frmOT.ShowDialog()
    End Sub

    Private Sub MenuItem34_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        If frmM Is Nothing Then
            frmM = New frm_Mission1
        ElseIf frmM.IsDisposed Then
            frmM = New frm_Mission1
        End If
        frmM._Find(tmpID)
        frmM.TopMost = True
        frmM.Show()
    End Sub

    Private Sub MenuItem35_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        If frmM2 Is Nothing Then
            frmM2 = New frm_Mission2
        ElseIf frmM2.IsDisposed Then
            frmM2 = New frm_Mission2
        End If
        frmM2._Find(tmpID)
        frmM2.TopMost = True
        frmM2.Show()
    End Sub

    Private Sub MenuItem36_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        Dim fr As New frmAddFoodFanN
        fr.IDEmp = tmpID
        fr.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds a chart table from every row of "DataLoad" and shows it in frmGraph with 3D enabled.
    ''' Column headers for the OT1 to OT5 columns come from LoginTime, so the chart labels follow
    ''' those settings.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim fr As New frmGraph
        Dim td As DataTable
        ' The first click adds table "TData" to ds_DataLoad. On later clicks Add throws because a
        ' table of that name already exists, and the empty Catch lets the existing table be
        ' reused.
        Try
            td = New DataTable
            td.TableName = "TData"
            td.Columns.Add(New DataColumn("วันที่", GetType(String)))
            td.Columns.Add(New DataColumn("OT รวม", GetType(Double)))
            td.Columns.Add(New DataColumn("สาย", GetType(Double)))
            td.Columns.Add(New DataColumn("ออกก่อน", GetType(Double)))
            td.Columns.Add(New DataColumn(LoginTime.OT1, GetType(Double)))
            td.Columns.Add(New DataColumn(LoginTime.OT2, GetType(Double)))
            td.Columns.Add(New DataColumn(LoginTime.OT3, GetType(Double)))
            td.Columns.Add(New DataColumn(LoginTime.OT4, GetType(Double)))
            td.Columns.Add(New DataColumn(LoginTime.OT5, GetType(Double)))
            td.Columns.Add(New DataColumn("OT6", GetType(Double)))
            td.Columns.Add(New DataColumn("เวลาเข้า", GetType(Double)))
            td.Columns.Add(New DataColumn("เวลาออก", GetType(Double)))
            ds_DataLoad.Tables.Add(td)
        Catch ex As Exception
        End Try
        ' Empties TData so repeated clicks replace the chart rows rather than add to them.
        Try
            ds_DataLoad.Tables("TData").Clear()
        Catch ex As Exception
        End Try

        For Each ro As DataRow In ds_DataLoad.Tables("DataLoad").Rows
            Dim row As DataRow = ds_DataLoad.Tables("TData").NewRow
            row("วันที่") = Format(ro("Workday"), "dd/MMM/yy")
            ' Blank or null values become 0 through Val on the text form, so missing fields add
            ' nothing. Example: OTH1 = 90 and OTH2 = 30 with the rest empty give otSum 120, stored
            ' as 120 / 60 = 2 formatted with CkDigi.
            Dim otSum As Double = Val(ro("OTH1") & "") + Val(ro("OTH2") & "") + Val(ro("OTH3") & "") + Val(ro("OTH4") & "") + Val(ro("OTH5") & "") + Val(ro("OTH6") & "")
            ' Cells are filled only for values above zero; zero or empty amounts stay DBNull in
            ' the chart table.
            If otSum > 0 Then row("OT รวม") = Format(otSum / 60, CkDigi)
            If Val(ro("OTH1") & "") > 0 Then row(LoginTime.OT1) = Format(ro("OTH1") / 60, CkDigi)
            If Val(ro("OTH2") & "") > 0 Then row(LoginTime.OT2) = Format(ro("OTH2") / 60, CkDigi)
            If Val(ro("OTH3") & "") > 0 Then row(LoginTime.OT3) = Format(ro("OTH3") / 60, CkDigi)
            If Val(ro("OTH4") & "") > 0 Then row(LoginTime.OT4) = Format(ro("OTH4") / 60, CkDigi)
            If Val(ro("OTH5") & "") > 0 Then row(LoginTime.OT5) = Format(ro("OTH5") / 60, CkDigi)
            If Val(ro("OTH6") & "") > 0 Then row("OT6") = Format(ro("OTH6") / 60, CkDigi)
            If Val(ro("Late_TimeIn") & "") > 0 Then row("สาย") = Format(ro("Late_TimeIn") / 60, CkDigi)
            If Val(ro("Beforce_TimeOut") & "") > 0 Then row("ออกก่อน") = Format(ro("Beforce_TimeOut") / 60, CkDigi)
            ' Time-in is stored as the two-digit hour text followed by the minutes divided by 100
            ' formatted with CkDigi. The concatenated string is then put into a Double column.
            ' Blank TimeIN leaves the cell empty.
            If Not Trim(ro("TimeIN") & "") = "" Then row("เวลาเข้า") = Format(ro("TimeIN"), "HH") & Format(CDbl(Format(ro("TimeIN"), "mm")) / 100, CkDigi)
            If Not Trim(ro("Timeout") & "") = "" Then row("เวลาออก") = Format(ro("TimeOut"), "HH") & Format(CDbl(Format(ro("TimeOut"), "mm")) / 100, CkDigi)


            ds_DataLoad.Tables("TData").Rows.Add(row)
        Next

        ' The chart reads TData through a DataView on the same table, so its data is the rows just
        ' built.
        fr.dt = New DataView(ds_DataLoad.Tables("TData"))
        fr.Chart1.ChartAreas(0).Area3DStyle.Enable3D = True
        fr.ShowDialog()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ' For this process type a reusable checking form gets the screen's date range and person
        ' code. Any other process type opens a new frmNorberel dialog for tmpID.
        If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            If frmCkBrilanix_ Is Nothing Then
                frmCkBrilanix_ = New frmCkBrilanix
            ElseIf frmCkBrilanix_.IsDisposed Then
                frmCkBrilanix_ = New frmCkBrilanix
            End If
            Try


                frmCkBrilanix_.ccbStart.Value = ccbStart.Value
                frmCkBrilanix_.ccbEnd.Value = ccbEnd.Value
                ' The person code is the text before the first space of lblName. Example: "E001
                ' Somchai" gives "E001". An empty label gives an empty code.
                Dim s() As String = lblName.Text.Split(" "c)
                frmCkBrilanix_.personCode = s(0)
                If frmCkBrilanixTitle Is Nothing Then frmCkBrilanixTitle = frmCkBrilanix_.Text
                frmCkBrilanix_.Text = frmCkBrilanixTitle & "   " & lblName.Text
                ' LoadP is called after the dates and person code are set, so it loads with the
                ' current values. Any exception in this block is swallowed and the form is not
                ' shown.
                frmCkBrilanix_.LoadP()
                frmCkBrilanix_.TopMost = True
                frmCkBrilanix_.Show()

            Catch ex As Exception
            End Try
        Else
            Dim fr As New frmNorberel
            fr.personid = tmpID
            fr.ShowDialog()
        End If

    End Sub

    Private Sub MenuItem37_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        ' Process type 136 opens frmckTimeCar with IDEmp; every other type opens frmCkSkill with
        ' PersonID.
        If LoginTime.TypeProcess = 136 Then
            Dim fr As New frmckTimeCar
            fr.IDEmp = tmpID
            fr.ShowDialog()
        Else
            Dim fr As New frmCkSkill
            fr.PersonID = tmpID
            fr.ShowDialog()
        End If

    End Sub

    Private Sub MenuItem39_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        'ใบงาน
        If LoginTime.TypeProcess = EmName_VB.P244_TELTEZO Then
            Dim fr As New frmWorkProjectFenvabex
            fr.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            fr.personID = tmpID
            fr.ShowDialog()
        ElseIf LoginTime.TypeProcess = 198 Or LoginTime.TypeProcess = EmName_VB.P176_dranobex Or LoginTime.TypeProcess = 199 Then
            Dim fr As New frmRequest_CostCenter
            fr.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            fr.PersonID = tmpID
            fr.ShowDialog()
        ElseIf LoginTime.TypeProcess = 174 Then
            Dim fr As New frmJobDRAVOFEN

            fr.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            fr.CaseEmp = tmpID
            fr._Find(tmpID)
            fr.ShowDialog()
        Else
            If frm_CkJobWork Is Nothing Then
                frm_CkJobWork = New frmCkJobWork
            ElseIf frm_CkJobWork.IsDisposed Then
                frm_CkJobWork = New frmCkJobWork
            End If
            frm_CkJobWork.PersonID = tmpID
            frm_CkJobWork.TopMost = True
            frm_CkJobWork.loadData()
            frm_CkJobWork.Show()
        End If


    End Sub


    Private Sub MenuItem40_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        Dim frm As New frmChangeTimeInout
        If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
            ' TTime comes from the current row's WorkDay, or Now when "DataLoad" is empty.
            frm.TTime = CDate(ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position)("WorkDay"))
        Else
            frm.TTime = Now
        End If
        frm._Find(tmpID)
        ' ccbDate is assigned after _Find, so it ends up holding TTime whatever _Find does to it.
        frm.ccbDate.Value = frm.TTime
        frm.ShowDialog()
    End Sub

    Private Sub MenuItem41_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        ' For this process type a cost dialog opens with both start and end dates set to the
        ' current row's WorkDay, or Now if there are no rows. Other types open frmObmevikTimeOut
        ' and load its holiday data before showing.
        If LoginTime.TypeProcess = EmName_VB.P281_NORLETOR Then
            Dim frm As New frmCostbyUser
            frm.TextBox1.Text = lblName.Text
            If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
                frm.ccbDate.Value = CDate(ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position)("WorkDay"))
                frm.ccbEDate.Value = CDate(ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position)("WorkDay"))
            Else
                frm.ccbDate.Value = Now
                frm.ccbEDate.Value = Now
            End If
            frm.IDEmp = tmpID
            frm.ShowDialog()
        Else
            Dim frm As New frmObmevikTimeOut
            frm.IDEmp = tmpID
            frm.TextBox2.Text = lblName.Text
            frm.LoadTAP_ObmevikHoliday()
            frm.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Switches the grid between hierarchical and flat display to match the check box, then
    ''' reloads. The reload runs after the mode change, so the grid is filled in the new layout.
    ''' </summary>
    Private Sub CkworkCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkworkCenter.Click
        If CkworkCenter.Checked = True Then
            gexTime.Hierarchical = True
        Else
            gexTime.Hierarchical = False
        End If
        CkloadData()

    End Sub

    ''' <summary>
    ''' Shrinks the hover picture back to 66 x 67 and hides the panel. Left is CkworkCenter.Left -
    ''' 70, so its right edge sits 4 pixels left of the check box.
    ''' </summary>
    Private Sub PictureBox5_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        PictureBox5.Left = CkworkCenter.Left - 70
        PictureBox5.Width = 66
        PictureBox5.Height = 67
        GXP3.Visible = False
    End Sub

    ''' <summary>
    ''' While the mouse is over the picture it widens to 200 x 215 and grows leftward. Left =
    ''' CkworkCenter.Left - 205 keeps the right edge 5 pixels from the check box. GXP3 is then shown
    ''' 15 pixels right of and below the picture's corner, with the same height.
    ''' </summary>
    Private Sub PictureBox5_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove
        PictureBox5.Left = CkworkCenter.Left - 205
        PictureBox5.Width = 200
        PictureBox5.Height = 215
        GXP3.Visible = True
        GXP3.Width = 200
        GXP3.Left = PictureBox5.Left + 15
        GXP3.Height = PictureBox5.Height
        GXP3.Top = PictureBox5.Top + 15

    End Sub

    ''' <summary>
    ''' Both branches open a fixed-border modal request dialog for tmpID. The process type only
    ''' decides which request form class is used.
    ''' </summary>
    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            Dim fr As New frmRequest_Special1
            fr.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            fr.PersonID = tmpID
            fr.ShowDialog()

        Else
            Dim fr As New frmRequest_Special
            fr.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            fr.PersonID = tmpID
            fr.ShowDialog()
        End If

    End Sub

    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        Dim frm As New frmShiftbyEmp
        frm.PersonID = tmpID
        ' PersonCode receives the whole lblName text, not just the code before the first space.
        frm.PersonCode = lblName.Text
        frm.ShowDialog()
    End Sub

    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        Dim fr As New frmTransferbyUser
        fr.TextBox1.Text = lblName.Text
        fr.IDEmp = tmpID
        fr.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reuses one payroll form until disposed and sets it up as a compact per-employee view: both
    ''' bars hidden, size 560 x 670, resizable border, kept on top. It is shown modeless, so this
    ''' screen stays usable.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If frm_PayrollSys Is Nothing Then
            frm_PayrollSys = New frmPayroll_process
        ElseIf frm_PayrollSys.IsDisposed Then
            frm_PayrollSys = New frmPayroll_process
        End If
        frm_PayrollSys.CkShow = True
        frm_PayrollSys.CaseShow = True
        frm_PayrollSys.lblName.Text = " " & lblName.Text
        frm_PayrollSys.tmpID = tmpID
        frm_PayrollSys.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        frm_PayrollSys.ButtonBar1.Visible = False
        frm_PayrollSys.tlbMenubar.Visible = False
        frm_PayrollSys.Width = 560
        frm_PayrollSys.Height = 670


        frm_PayrollSys.TopMost = True
        frm_PayrollSys.Show()


    End Sub
    Private Sub MPTA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MPTA1.Click
        ' The dialog gets this screen's date range and employee. Because ShowDialog blocks,
        ' CkloadData runs only after it closes, so the grid reflects whatever was done in it.
        Dim fr As New frmDelDay
        fr.PersonID = tmpID
        fr.TName = lblName.Text
        fr.lblName.Text = lblName.Text
        fr.ccb1.Value = ccbStart.Value
        fr.ccb2.Value = ccbEnd.Value
        fr.ShowDialog()
        CkloadData()
    End Sub

    ''' <summary>
    ''' Switches the navigation to current employees (ckRe empty). ckRe is assigned before
    ''' LoadNavigation and CkloadData run, so any use of it inside them sees the new mode. The
    ''' picker text is cleared first.
    ''' </summary>
    Private Sub MenuItem46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem46.Click
        'Emp
        ckRe = ""
        mcc_PersonID.Text = ""
        LoadNavigation()
        CkloadData()
        ButtonBar1.Groups(0).Text = "ประวัติพนักงาน"

    End Sub


    ''' <summary>
    ''' Same sequence as MenuItem46 with ckRe set to "R". The navigation group title changes to
    ''' match.
    ''' </summary>
    Private Sub MenuItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem47.Click
        'Res
        ckRe = "R"
        mcc_PersonID.Text = ""
        LoadNavigation()
        CkloadData()
        ButtonBar1.Groups(0).Text = "ประวัติพนักงานลาออก"
    End Sub

    ''' <summary>
    ''' Picks one of several forms by process type. In the first branch nothing is shown when
    ''' "DataLoad" has no rows, because it needs the current row's WorkDay.
    ''' </summary>
    Private Sub MenuItem48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem48.Click
        If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            Dim frmC As New frmAddTimePersonBus
            If ds_DataLoad.Tables("DataLoad").Rows.Count <= 0 Then Exit Sub
            frmC.IDcard = tmpIDCard
            frmC.IDEmp = tmpID
            frmC.TDateTime = CDate(ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position)("WorkDay"))
            frmC.NameEmp = lblName.Text
            frmC.ShowDialog()
        ElseIf LoginTime.TypeProcess = EmName_VB.P280_Bus Or LoginTime.TypeProcess = EmName_VB.P37_Galmeno_Over_Night Then
            Dim frmC As New frmUsedFoodAldanix
            frmC.ID_Card = tmpIDCard
            frmC.ShowDialog()
        ElseIf LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            Dim frmC As New frmUsedFood
            frmC.PersonID = tmpID
            frmC.ShowDialog()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.Nito Then
            Dim frm As New frmchemical
            frm.IDEmp = tmpID
            frm.NameEmp = lblName.Text
            frm.ShowDialog()
        Else

            Dim frm As New frmAgilitySP2
            frm.IDEmp = tmpID
            frm.NameEmp = lblName.Text

            frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Toggles the group-by box. The menu text always names the state the next click will set.
    ''' MenuItem31 only turns the box on and does not update this text.
    ''' </summary>
    Private Sub MenuItem49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem49.Click
        If gexTime.GroupByBoxVisible = True Then
            gexTime.GroupByBoxVisible = False
            MenuItem49.Text = "GroupByBoxVisible = True"
        Else
            gexTime.GroupByBoxVisible = True
            MenuItem49.Text = "GroupByBoxVisible = False"
        End If
    End Sub
    ''' <summary>
    ''' Same reuse-until-disposed pattern as the holiday form: one window, captioned from the menu
    ''' item and kept on top.
    ''' </summary>
    Private Sub MenuItem50_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem50.Click
        If frML Is Nothing Then
            frML = New frmMaternity_leave
        ElseIf frML.IsDisposed Then
            frML = New frmMaternity_leave
        End If

        frML.Text = MenuItem50.Text
        frML.Label1.Text = " " & lblName.Text
        frML.IDEmp = tmpID
        frML.TopMost = True


        frML.Show()
    End Sub

    ''' <summary>
    ''' Reuses the food allowance dialog for a different record set by pointing tmpTable at another
    ''' table. The time input is hidden and fixed to "00:00", so this entry has no time value.
    ''' Caption and panel colour mark it as the adjusted variant of MenuItem36.
    ''' </summary>
    Private Sub MenuItem51_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem51.Click

        Dim fr As New frmAddFoodFanN
        fr.tmpTable = "tmpFandT_FoodL20"
        fr.IDEmp = tmpID
        fr.Label3.Visible = False
        fr.mskTimeF.Visible = False
        fr.mskTimeF.Text = "00:00"
        fr.Text = "ค่าอาหารปรับพิเศษ"
        fr.XpGradientPanel1.EndColor = Color.Blue
        fr.ShowDialog()
    End Sub
End Class
