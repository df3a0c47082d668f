''' <summary>
''' Records and deletes past-period overtime entries for one employee, whose key is held in IDEmp.
''' Load fills the month list, sets labels and grid captions from LoginTime settings, and shows the
''' extra T1–T7 fields only for one process type. LoadOT then binds up to 50 of the newest rows to
''' the grid. Button1 inserts a row from the inputs, logs it, reloads and clears the form; Button2
''' deletes the grid's current row inside a transaction and logs it. Both buttons take the person
''' code for the log from the first space-separated word of lblName.
''' </summary>
Public Class frmOT_old
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ds_Table holds both the TAM_Month lookup and the TAP_OT_Old_Period rows; da_OT fills the
    ''' period table, and da_Table reads the current row's values when deleting.
    ''' </summary>
    Private ds_Table As New DataSet, da_Table As New Mydata(adoConn, "", ""), da_OT As New Mydata(adoConn, "", "")
    Dim CkAED As String
    ''' <summary>
    ''' Must be set before the form is shown, because Load calls LoadOT, which builds its query from
    ''' this value.
    ''' </summary>
    Public IDEmp As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster

    Private Sub frmOT_old_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the Year part of this picker is saved; the month comes from cmdOldM.
        CmdoldY.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        cmdOldM.SetDataBinding(ds_Table, "TAM_Month")

        LoadOT()

        Ls1.Text = LoginTime.Name_Special1
        LS2.Text = LoginTime.Name_Special2
        LS3.Text = LoginTime.Name_Special3

        Label3.Text = TMsg.โอที & " " & LoginTime.OT1
        Label4.Text = TMsg.โอที & " " & LoginTime.OT2
        Label5.Text = TMsg.โอที & " " & LoginTime.OT3
        Label2.Text = TMsg.โอที & " " & LoginTime.OT4
        Label7.Text = TMsg.โอที & " " & LoginTime.OT5

        ' Captions are set by index, so grid columns 4 to 8 must stay in OT1 to OT5 order.
        gexTime.RootTable.Columns(4).Caption = TMsg.โอที & " " & LoginTime.OT1
        gexTime.RootTable.Columns(5).Caption = TMsg.โอที & " " & LoginTime.OT2
        gexTime.RootTable.Columns(6).Caption = TMsg.โอที & " " & LoginTime.OT3
        gexTime.RootTable.Columns(7).Caption = TMsg.โอที & " " & LoginTime.OT4
        gexTime.RootTable.Columns(8).Caption = TMsg.โอที & " " & LoginTime.OT5

        Label9.Text = "จำนวนวัน"
        ' Only this process type shows the seven T inputs; their values fill the WorkDayHM, leave
        ' and compensated columns when saving.
        If LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
            lblSp1.Text = "ค่าพาหนะ"
            gexTime.Tables(0).Columns("SP0").Caption = "ค่าพาหนะ"
            Label9.Text = "จำนวนวัน/ชม:นาที"

            Label11.Visible = True
            Label13.Visible = True
            Label14.Visible = True
            Label15.Visible = True
            T1.Visible = True
            T2.Visible = True
            T3.Visible = True
            T4.Visible = True
            T5.Visible = True
            T6.Visible = True
            T7.Visible = True
        Else
            gexTime.Tables(0).Columns("SP0").Caption = "เงินพิเศษ"
            ' With the T fields hidden, fixed width and position values replace the wider layout.
            GroupBox2.Width = 345
            GroupBox1.Left = 353

            ' Hides grid columns T1 to T7, whose names are built from the loop counter.
            For i As Integer = 1 To 7
                gexTime.Tables(0).Columns("T" & i).Visible = False
            Next

        End If
        gexTime.Tables(0).Columns("SP1").Caption = LoginTime.Name_Special1
        gexTime.Tables(0).Columns("SP2").Caption = LoginTime.Name_Special2
        gexTime.Tables(0).Columns("SP3").Caption = LoginTime.Name_Special3

        ' When this flag is 3, txtSp2 is the only special-amount input left visible; it moves up
        ' to txtSp1's position, and lblSp1 takes the first special name.
        If Ck_TypeProgram_Telrovik_Hotel = 3 Then
            txtSp1.Visible = False
            txtSp3.Visible = False
            txtSp4.Visible = False
            txtSp2.Top = txtSp1.Top
            lblSp1.Text = Ls1.Text
            Ls1.Visible = False
            LS2.Visible = False
            LS3.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Also blanks month and period, so Button1 saves nothing until both are chosen again.
    ''' </summary>
    Sub ClrT()
        cmdOldM.Text = ""
        ccmPeriod.Text = ""
        mkeOT1.Text = ""
        mkeOT2.Text = ""
        mkeOT3.Text = ""
        mkeOT4.Text = ""
        mkeOT5.Text = ""
        mkeOT6.Text = ""
        txtNNmemo.Text = ""
        txtShiftB.Text = ""
        txtShiftD.Text = ""
        txtSp2.Text = ""
        txtSp3.Text = ""
        txtSp4.Text = ""
        Food_P.Text = ""
        txtSp1.Text = ""
        T1.Text = ""
        T2.Text = ""
        T3.Text = ""
        T4.Text = ""
        T5.Text = ""
        T6.Text = ""
        T7.Text = ""
    End Sub



    Dim tmpPersonCode() As String
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Element 0 becomes the person code in the log; an empty label still gives one empty
        ' element.
        tmpPersonCode = lblName.Text.Split(" ")

        ' A missing month or period silently cancels the save.
        If cmdOldM.Text = "" Then
            Exit Sub
        End If
        If ccmPeriod.Text = "" Then
            Exit Sub
        End If

        cExecute = New connExecute("")

        ' There are 25 ? markers, plus a literal 0 for BackPay, filled in the order of the
        ' parameter calls below, so that order must match the column list.
        cmdsqlStr = " INSERT INTO TAP_OT_Old_Period( personID, Y_, M_, Period_, OT1, OT2, OT3, OT4, OT5, OT6, Note_ ,Shift_B ,Shift_D,SP2,SP3,SP4, BackPay,Food_P,SP1 ,  WorkDayHM, LateP, BeforceP, LeaveD, LeaveHM, compensatedD, compensatedHM) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,0,?,?,?,?,?,?,?,?,?)"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()

        cExecute.sqlParameter_Value("@p1", "NM", IDEmp)
        cExecute.sqlParameter_Value("@p2", "NV", CmdoldY.Value.Year)
        cExecute.sqlParameter_Value("@p3", "NV", cmdOldM.Value)
        cExecute.sqlParameter_Value("@p4", "NV", ccmPeriod.Text)
        cExecute.sqlParameter_Value("@p5", "NV", CkTimeString1(mkeOT1.Text))
        cExecute.sqlParameter_Value("@p6", "NV", CkTimeString1(mkeOT2.Text))
        cExecute.sqlParameter_Value("@p7", "NV", CkTimeString1(mkeOT3.Text))
        cExecute.sqlParameter_Value("@p8", "NV", CkTimeString1(mkeOT4.Text))
        cExecute.sqlParameter_Value("@p9", "NV", CkTimeString1(mkeOT5.Text))
        cExecute.sqlParameter_Value("@p10", "NV", CkTimeString1(mkeOT6.Text))

        cExecute.sqlParameter_Value("@p11", "NV", txtNNmemo.Text & "")

        ' Val turns non-numeric text into 0 and reads only a leading number, so "12.5x" gives 12.5
        ' and "" gives 0.
        cExecute.sqlParameter_Value("@p12", "F", Val(txtShiftB.Text & ""))
        cExecute.sqlParameter_Value("@p13", "F", Val(txtShiftD.Text & ""))

        cExecute.sqlParameter_Value("@p14", "F", Val(txtSp2.Text & ""))
        cExecute.sqlParameter_Value("@p15", "F", Val(txtSp3.Text & ""))
        cExecute.sqlParameter_Value("@p16", "F", Val(txtSp4.Text & ""))

        cExecute.sqlParameter_Value("@p17", "F", Val(Food_P.Text & ""))
        cExecute.sqlParameter_Value("@p18", "F", Val(txtSp1.Text & ""))

        ' The mapping is not in T order: WorkDayHM takes T1, LateP T6, BeforceP T7, LeaveD T2,
        ' LeaveHM T3, compensatedD T4 and compensatedHM T5. The D fields are stored as raw text,
        ' while the HM and time fields go through CkTimeString1.
        If LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
            cExecute.sqlParameter_Value("@p19", "NV", CkTimeString1(T1.Text))
            cExecute.sqlParameter_Value("@p20", "NV", CkTimeString1(T6.Text))
            cExecute.sqlParameter_Value("@p21", "NV", CkTimeString1(T7.Text))

            cExecute.sqlParameter_Value("@p22", "NV", T2.Text & "")
            cExecute.sqlParameter_Value("@p23", "NV", CkTimeString1(T3.Text))

            cExecute.sqlParameter_Value("@p24", "NV", T4.Text & "")
            cExecute.sqlParameter_Value("@p25", "NV", CkTimeString1(T5.Text))
        Else
            ' Other process types still need all 25 markers filled, so empty strings go into the
            ' seven extra columns.
            cExecute.sqlParameter_Value("@p19", "NV", "")
            cExecute.sqlParameter_Value("@p20", "NV", "")
            cExecute.sqlParameter_Value("@p21", "NV", "")
            cExecute.sqlParameter_Value("@p22", "NV", "")
            cExecute.sqlParameter_Value("@p23", "NV", "")
            cExecute.sqlParameter_Value("@p24", "NV", "")
            cExecute.sqlParameter_Value("@p25", "NV", "")
        End If

        cExecute.ExecuteNonQuery()

        ''log
        Old_DaTA = "Add"
        ' The log text leaves out OT6, the memo and Food_P.
        New_DaTA = CmdoldY.Value.Year & "/" & cmdOldM.Value & "/" & ccmPeriod.Text & "  " & mkeOT1.Text & "," & mkeOT2.Text & "," & mkeOT3.Text & "," & mkeOT4.Text & "," & mkeOT5.Text & "," & txtShiftB.Text & "," & txtShiftD.Text & "," & txtSp1.Text & "," & txtSp2.Text & "," & txtSp3.Text & "," & txtSp4.Text
        If LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
            New_DaTA = New_DaTA & "/" & T1.Text & "/" & T2.Text & "/" & T3.Text & "/" & T4.Text & "/" & T5.Text & "/" & T6.Text & "/" & T7.Text
        End If

        UpdateLogfile("OT Old Period", Old_DaTA, New_DaTA, tmpPersonCode(0))

        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The grid is reloaded before the inputs are cleared.
        LoadOT()
        ClrT()
    End Sub

    Sub LoadOT()
        Try
            ' On the first call the table does not exist yet, so the failed Clear is caught and
            ' ignored.
            ds_Table.Tables("TAP_OT_Old_Period").Clear()
        Catch ex As Exception
        End Try

        ' Returns the 50 newest rows, sorted by year, then month, then period, all descending.
        ' IDEmp is an Integer, so the concatenated text is a number.
        sqlStr = "Select top 50 TAP_OT_Old_Period.* From TAP_OT_Old_Period Where TAP_OT_Old_Period.PersonID=" & IDEmp & "   ORDER BY Y_ DESC, M_ DESC, Period_ DESC "
        da_OT.GetDataset(ds_Table, sqlStr, "TAP_OT_Old_Period", False)

        gexTime.SetDataBinding(ds_Table, "TAP_OT_Old_Period")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        tmpPersonCode = lblName.Text.Split(" ")
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' Deletes only when rows are loaded; the key is the OT_OldPeriod value that
            ' DS_GetColum returns for this form and table.
            If ds_Table.Tables("TAP_OT_Old_Period").Rows.Count > 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Delete TAP_OT_Old_Period  Where OT_OldPeriod=?"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", da_Table.DS_GetColum(Me, ds_Table, "OT_OldPeriod", "TAP_OT_Old_Period"))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing

                ''log
                Old_DaTA = "Del"
                ' The deleted row's year, month and period are still in ds_Table at this point,
                ' because LoadOT runs only afterwards.
                New_DaTA = da_Table.DS_GetColum(Me, ds_Table, "Y_", "TAP_OT_Old_Period") & "/" & da_Table.DS_GetColum(Me, ds_Table, "M_", "TAP_OT_Old_Period") & "/" & da_Table.DS_GetColum(Me, ds_Table, "Period_", "TAP_OT_Old_Period")
                UpdateLogfile("OT Old Period", Old_DaTA, New_DaTA, tmpPersonCode(0))

            End If
        End If
        ' Runs even when the user answers No, which refreshes the grid.
        LoadOT()
    End Sub

End Class
