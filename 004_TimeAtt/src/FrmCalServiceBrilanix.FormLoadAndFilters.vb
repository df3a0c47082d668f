' Sets up the service-calculation form, then loads the company's service rows and its saved
' settings into the controls. The load handler sets the date pickers, binds the month list and
' wires the option radio buttons and range combos so each change calls Load_DataOption. It then
' fetches TAM_BrilanixService for LoginTime.ID_Company into the grid and calls ShowData. ShowData
' reads the company's one TAM_BrilanixServiceConfig row, or inserts a blank one if there is none.
' It spreads the comma-separated Config_M and Config_D values and the numeric columns into text
' boxes. Everything shares ds_Table, da_Table and sqlStr.
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports FileHelpers

Partial Public Class FrmCalServiceBrilanix
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calling this more than once attaches each handler again, so one click or close-up would run
    ''' Load_DataOption several times.
    ''' </summary>
    Public Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf Me.rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf Me.rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf Me.rdb_Click
        ' The four range combos share mcc_CloseUp, which tells them apart only by control Name.
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub


    ''' <summary>
    ''' The Cm1 option is checked before the empty-text exit, so it switches even when no group is
    ''' chosen. With value 3 both range combos are rebound to table "CM3" and their text is blanked
    ''' so no stale pick remains. This handler does not call Load_DataOption.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub

    ''' <summary>
    ''' A combo is matched by its Name string, so a renamed combo checks no option but still
    ''' triggers the reload.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As MultiColumnCombo = sender
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()
    End Sub

    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' The month table must be filled before the two month combos are bound to it, and mccMonth is
    ''' set to 1 only after binding.
    ''' </summary>
    Private Sub FrmCalServiceBrilanix_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ccmYear.Value = Now()
        CmdoldY.Value = Now()
        C1.Value = Now()
        C2.Value = Now()


        ckcomboEmp = False
        SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        cmdOldM.SetDataBinding(ds_Table, "TAM_Month")
        mccMonth.Value = 1

        Load_DataSelect()
        ' The handlers are attached only after Load_DataSelect has run, so that call cannot
        ' trigger Load_DataOption through them.
        setOptinClick()
        Add_Month()
        ' On first load the table is not yet in ds_Table, so Tables returns Nothing and Clear
        ' throws. The exception is swallowed, and FileSystem.Reset is then skipped as well.
        Try
            ds_Table.Tables("TAM_BrilanixService").Clear()
            FileSystem.Reset()
        Catch ex As Exception
            Dim sms As String = ex.Message
        End Try

        ' The company id is appended directly to the SQL text, so only this company's rows reach
        ' the grid.
        sqlStr = "SELECT  *  from TAM_BrilanixService  Where Id_company = " & LoginTime.ID_Company

        da_Table.GetDataset(ds_Table, sqlStr, "TAM_BrilanixService", False)
        gex.SetDataBinding(ds_Table, "TAM_BrilanixService")
        ShowData()
    End Sub

    ''' <summary>
    ''' Each field is set in its own Try, so a missing column, a null row or a short array leaves
    ''' that box's previous text unchanged and moves on.
    ''' </summary>
    Sub ShowData()
        ' Arr and Arr2 are assigned only in the Else branch. After the insert branch Arr is
        ' Nothing, and the Arr(15) read below throws and is caught.
        Dim Arr(), Arr2() As String
        Try
            ds_Table.Tables("TAM_BrilanixServiceConfig").Clear()
            FileSystem.Reset()
        Catch ex As Exception
            Dim sms As String = ex.Message
        End Try
        sqlStr = "SELECT  *  from TAM_BrilanixServiceConfig   Where  Id_company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_BrilanixServiceConfig", False)
        ' With no row, a blank config row is inserted but not re-read. The table stays empty, so
        ' every Rows(0) read after the If throws and is caught, and the boxes keep their values.
        If ds_Table.Tables("TAM_BrilanixServiceConfig").Rows.Count <= 0 Then
            Try
                ' The steps run in this order: begin the transaction, set the SQL, connect, attach
                ' the transaction, execute, then commit. Any failure rolls back, and Close runs on
                ' both paths.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into   TAM_BrilanixServiceConfig(Config_M,Config_D,Id_company) values('',''," & LoginTime.ID_Company & ") "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
        Else
            ' Adding "" turns a null column into an empty string, which Split returns as a
            ' one-element array {""}. For "5,10,,3", Arr(0)="5", Arr(2)="" and Arr(3)="3".
            Arr = Split(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("Config_M") & "", ",")
            Arr2 = Split(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("Config_D") & "", ",")

            Try
                ' Val takes the leading number and yields 0 for non-numeric text, so "12abc" shows
                ' as 12 and "" shows as 0.
                txtBisiness.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("LeaveBisiness") & "")
            Catch ex As Exception
            End Try

            Try
                txtABT.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("LeaveAB_tel_Normal") & "")
            Catch ex As Exception

            End Try

            Try
                txtABNoT.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("LeaveAB_noTel_Normal") & "")
            Catch ex As Exception

            End Try

            Try
                txtSeckTel.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("LeaveSick_Tel") & "")
            Catch ex As Exception

            End Try

            Try
                txtSeckNo.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("LeaveSick_noTel") & "")
            Catch ex As Exception

            End Try

            Try
                ' Config_M is read by position: indexes 0 to 14 fill these boxes in order and
                ' index 15 is read after the If. For "1,2,3" only TXT1MT, TXT1ML and TXT2MT
                ' change; the later indexes throw and are skipped.
                TXT1MT.Text = Arr(0)
            Catch ex As Exception

            End Try
            Try
                TXT1ML.Text = Arr(1)
            Catch ex As Exception

            End Try
            Try
                TXT2MT.Text = Arr(2)
            Catch ex As Exception

            End Try
            Try
                TXT2ML.Text = Arr(3)
            Catch ex As Exception

            End Try
            Try
                TXT3MT.Text = Arr(4)
            Catch ex As Exception

            End Try
            Try
                TXT3ML.Text = Arr(5)
            Catch ex As Exception

            End Try
            Try
                TXT4M.Text = Arr(6)
            Catch ex As Exception

            End Try
            Try
                TXT5M.Text = Arr(7)
            Catch ex As Exception

            End Try
            Try
                TXT6M.Text = Arr(8)
            Catch ex As Exception

            End Try
            Try
                TXT7M.Text = Arr(9)
            Catch ex As Exception

            End Try
            Try
                TXT8M.Text = Arr(10)
            Catch ex As Exception

            End Try
            Try
                txt9M.Text = Arr(11)
            Catch ex As Exception

            End Try
            Try
                TXT10M.Text = Arr(12)
            Catch ex As Exception

            End Try
            Try
                TXTMachine.Text = Arr(13)
            Catch ex As Exception

            End Try
            Try
                txtDM.Text = Arr(14)
            Catch ex As Exception

            End Try
            ' Config_D holds 12 positions, 0 to 11, read the same way as Config_M.
            Try
                TXT1DT.Text = Arr2(0)
            Catch ex As Exception

            End Try
            Try
                TXT1DL.Text = Arr2(1)
            Catch ex As Exception

            End Try
            Try
                TXT2DT.Text = Arr2(2)
            Catch ex As Exception

            End Try
            Try
                TXT2DL.Text = Arr2(3)
            Catch ex As Exception

            End Try
            Try
                TXT3DT.Text = Arr2(4)
            Catch ex As Exception

            End Try
            Try
                TXT3DL.Text = Arr2(5)
            Catch ex As Exception

            End Try
            Try
                TXT4D.Text = Arr2(6)
            Catch ex As Exception

            End Try
            Try
                TXT5D.Text = Arr2(7)
            Catch ex As Exception

            End Try
            Try
                TXT6D.Text = Arr2(8)
            Catch ex As Exception

            End Try
            Try
                TXT7D.Text = Arr2(9)
            Catch ex As Exception

            End Try
            Try
                TXT8D.Text = Arr2(10)
            Catch ex As Exception

            End Try
            Try
                TXT9D.Text = Arr2(11)
            Catch ex As Exception

            End Try

        End If
        Try
            ' This sits outside the If, so it also runs after the insert branch, where it fails
            ' and is skipped.
            txtBisinessB.Text = Arr(15)
        Catch ex As Exception

        End Try

        Try
            ' These column reads also run after the If, in both branches, and use the same Val
            ' conversion as above.
            txtCO.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("CO") & "")
        Catch ex As Exception

        End Try

        Try
            txtCX.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("CX") & "")
        Catch ex As Exception

        End Try

        Try
            txtFA.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("FA") & "")
        Catch ex As Exception

        End Try

        Try
            txtST.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("ST") & "")
        Catch ex As Exception

        End Try
        Try
            txtSN.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("SN") & "")
        Catch ex As Exception

        End Try
        Try
            TXTSD.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("SD") & "")
        Catch ex As Exception

        End Try
        Try
            ' The M-prefixed and d-prefixed columns repeat the same six-column pattern as CO
            ' through SD.
            MCO.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("MCO") & "")
        Catch ex As Exception

        End Try
        Try
            MCX.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("MCX") & "")
        Catch ex As Exception

        End Try
        Try
            MFA.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("MFA") & "")
        Catch ex As Exception

        End Try
        Try
            MST.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("MST") & "")
        Catch ex As Exception

        End Try

        Try
            MSN.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("MSN") & "")
        Catch ex As Exception

        End Try
        Try
            MSD.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("MSD") & "")
        Catch ex As Exception

        End Try
        Try
            DCO.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("dCO") & "")
        Catch ex As Exception

        End Try
        Try
            DCX.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("dCX") & "")
        Catch ex As Exception

        End Try
        Try
            DFA.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("dFA") & "")
        Catch ex As Exception

        End Try
        Try
            DST.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("dST") & "")
        Catch ex As Exception

        End Try
        Try
            DSN.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("dSN") & "")
        Catch ex As Exception

        End Try
        Try
            DSD.Text = Val(ds_Table.Tables("TAM_BrilanixServiceConfig").Rows(0)("dSD") & "")
        Catch ex As Exception

        End Try
    End Sub


End Class
