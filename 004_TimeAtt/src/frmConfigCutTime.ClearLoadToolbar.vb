' Edits the single TAM_CutTime row that holds a company's cut-time rules: late, early-leave and OT
' tier tables, plus their option switches. New builds the datasets and adapters. Load hooks change
' tracking onto the option controls, fills every control through LoadCutTime, and leaves the panel
' locked. The toolbar then moves the form between view and edit. CkAED = "E" marks edit mode, and
' ckEdit records whether any tracked control changed while in it, so cancel asks about saving only
' when something did change. Save and cancel both reload the row and clear both flags before
' returning to view mode.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports DTO
Imports DAL
Imports System.Data.OleDb
Imports System.Management
Partial Public Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Same rule as CheckedChanged, for key presses: a keystroke counts as an unsaved change only
    ''' while the form is in edit mode.
    ''' </summary>
    Private Sub txtAllkeyPass(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CkAED = "E" Then ckEdit = True
    End Sub
    ''' <summary>
    ''' Subscribes every listed option control to the shared CheckedChanged handler at run time.
    ''' Load calls this once; each further call would add another subscription, and the handler
    ''' would then run once per subscription.
    ''' </summary>
    Sub settxtAllkeyPass()
        AddHandler ckb_ckFirstLate.CheckedChanged, AddressOf CheckedChanged
        AddHandler ckb_ckOverLateTime.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdb_ckLate_To_Abs.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdb_ckLate_To_Abs2.CheckedChanged, AddressOf CheckedChanged
        AddHandler ckb_ck_NoCountLate.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdb_ck_CutLateD.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdb_ck_CutLateD2.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdb_ck_CutLateP.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdb_ck_CutLateP2.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdbLate_TimeorMoney.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdbLate_TimeorMoney2.CheckedChanged, AddressOf CheckedChanged
        AddHandler ckbCountLateP.CheckedChanged, AddressOf CheckedChanged
        AddHandler ckbOverBeforce.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdb_CkBeforce_To_Abs.CheckedChanged, AddressOf CheckedChanged
        AddHandler ckb_NoCountBeforce.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdb_CkBeforce_To_Abs2.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdb_ck_CutbeforceD.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdb_ck_CutbeforceD2.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdbCk_CutBeforceP.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdbCk_CutBeforceP2.CheckedChanged, AddressOf CheckedChanged
        AddHandler ckb_ckCountBeforceP.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdb_Ckbforce_TimeorMoney.CheckedChanged, AddressOf CheckedChanged
        ' RadioButton7 and rdb_Ckbforce_TimeorMoney are also listed on the handler's Handles
        ' clause for Click, so they reach it through both events.
        AddHandler RadioButton7.CheckedChanged, AddressOf CheckedChanged
        AddHandler ckb_ck_CutOT.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdb_Ck_CutAllTimeOT.CheckedChanged, AddressOf CheckedChanged
        AddHandler rdb_Ck_CutAllTimeOT2.CheckedChanged, AddressOf CheckedChanged
    End Sub

    ''' <summary>
    ''' Flags an unsaved change, but only in edit mode. Because of the CkAED guard, ClearTextBox and
    ''' the row display can set these controls in view mode without marking the form dirty.
    ''' </summary>
    Private Sub CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HCKElary.CheckedChanged, HCKLate.CheckedChanged, RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton7.Click, rdb_Ckbforce_TimeorMoney.Click
        If CkAED = "E" Then ckEdit = True
    End Sub

    ''' <summary>
    ''' Empty handlers: the panel paints by default, and the two binding hooks do nothing, because
    ''' controls are filled directly from the row instead of through data binding.
    ''' </summary>
    Private Sub XpGradientPanel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel2.Paint

    End Sub

    Public Sub SetDataBindings()

    End Sub

    Public Sub ClearBinding()

    End Sub

#Region "CLEAR TEXT BOX"
    ''' <summary>
    ''' Puts every control back to its default when the company has no TAM_CutTime row. Text boxes
    ''' get "0" rather than blank. Each tier table is eight rows of three boxes, and the OT tables
    ''' are twelve rows.
    ''' </summary>
    Public Sub ClearTextBox()
        ck_LateToPayroll.Checked = False
        ck_BeforceToPayroll.Checked = False
        ck_Late_All_Beforce.Checked = False
        ckb_ckFirstLate.Checked = False
        ckb_ckOverLateTime.Checked = False
        txt_OverLateTime.Text = "0" : txt_OverLateTimeM.Text = "0"
        ckb_ck_NoCountLate.Checked = False
        ' Setting Checked = True on a radio button clears the others in its container. So the late
        ' group ends with a defined choice: to-absence, the D tier, the P tier, and
        ' rdbLate_TimeorMoney.
        rdb_ckLate_To_Abs.Checked = True : txt_Late_absHour.Text = "0"
        rdb_ck_CutLateD.Checked = True
        ' Late tier table, D columns: eight rows of three values, all zeroed.
        txtCutLate1_D1.Text = "0"
        txtCutLate1_D2.Text = "0"
        txtCutLate1_D3.Text = "0"

        txtCutLate2_D1.Text = "0"
        txtCutLate2_D2.Text = "0"
        txtCutLate2_D3.Text = "0"

        txtCutLate3_D1.Text = "0"
        txtCutLate3_D2.Text = "0"
        txtCutLate3_D3.Text = "0"

        txtCutLate4_D1.Text = "0"
        txtCutLate4_D2.Text = "0"
        txtCutLate4_D3.Text = "0"

        txtCutLate5_D1.Text = "0"
        txtCutLate5_D2.Text = "0"
        txtCutLate5_D3.Text = "0"

        txtCutLate6_D1.Text = "0"
        txtCutLate6_D2.Text = "0"
        txtCutLate6_D3.Text = "0"

        txtCutLate7_D1.Text = "0"
        txtCutLate7_D2.Text = "0"
        txtCutLate7_D3.Text = "0"

        txtCutLate8_D1.Text = "0"
        txtCutLate8_D2.Text = "0"
        txtCutLate8_D3.Text = "0"


        ' Late tier table, P columns: same eight-by-three shape as the D table above.
        rdb_ck_CutLateP.Checked = True
        txtCutLate1_P1.Text = "0"
        txtCutLate1_P2.Text = "0"
        txtCutLate1_P3.Text = "0"

        txtCutLate2_P1.Text = "0"
        txtCutLate2_P2.Text = "0"
        txtCutLate2_P3.Text = "0"

        txtCutLate3_P1.Text = "0"
        txtCutLate3_P2.Text = "0"
        txtCutLate3_P3.Text = "0"

        txtCutLate4_P1.Text = "0"
        txtCutLate4_P2.Text = "0"
        txtCutLate4_P3.Text = "0"

        txtCutLate5_P1.Text = "0"
        txtCutLate5_P2.Text = "0"
        txtCutLate5_P3.Text = "0"

        txtCutLate6_P1.Text = "0"
        txtCutLate6_P2.Text = "0"
        txtCutLate6_P3.Text = "0"

        txtCutLate7_P1.Text = "0"
        txtCutLate7_P2.Text = "0"
        txtCutLate7_P3.Text = "0"

        txtCutLate8_P1.Text = "0"
        txtCutLate8_P2.Text = "0"
        txtCutLate8_P3.Text = "0"

        ' Counting for late P tiers starts on, unlike the matching early-leave switch below, which
        ' starts off.
        ckbCountLateP.Checked = True
        rdbLate_TimeorMoney.Checked = True
        txtCountLate1_P1.Text = "0"
        txtCountLate1_P2.Text = "0"
        txtCountLate1_P3.Text = "0"

        txtCountLate2_P1.Text = "0"
        txtCountLate2_P2.Text = "0"
        txtCountLate2_P3.Text = "0"

        txtCountLate3_P1.Text = "0"
        txtCountLate3_P2.Text = "0"
        txtCountLate3_P3.Text = "0"

        txtCountLate4_P1.Text = "0"
        txtCountLate4_P2.Text = "0"
        txtCountLate4_P3.Text = "0"

        txtCountLate5_P1.Text = "0"
        txtCountLate5_P2.Text = "0"
        txtCountLate5_P3.Text = "0"

        txtCountLate6_P1.Text = "0"
        txtCountLate6_P2.Text = "0"
        txtCountLate6_P3.Text = "0"

        txtCountLate7_P1.Text = "0"
        txtCountLate7_P2.Text = "0"
        txtCountLate7_P3.Text = "0"

        txtCountLate8_P1.Text = "0"
        txtCountLate8_P2.Text = "0"
        txtCountLate8_P3.Text = "0"

        ' The early-leave block sets its radios to False instead of True. Unchecking a radio does
        ' not check its partner, so each partner keeps whatever state it already had.
        ckbOverBeforce.Checked = False : txtOverBeforceTime.Text = "0"
        rdb_CkBeforce_To_Abs.Checked = False : txt_Beforce_AbsHour.Text = "0"
        ckb_NoCountBeforce.Checked = False
        rdb_ck_CutbeforceD.Checked = False

        txt_Cut_Beforce1_D1.Text = "0"
        txt_Cut_Beforce1_D2.Text = "0"
        txt_Cut_Beforce1_D3.Text = "0"

        txt_Cut_Beforce2_D1.Text = "0"
        txt_Cut_Beforce2_D2.Text = "0"
        txt_Cut_Beforce2_D3.Text = "0"

        txt_Cut_Beforce3_D1.Text = "0"
        txt_Cut_Beforce3_D2.Text = "0"
        txt_Cut_Beforce3_D3.Text = "0"

        txt_Cut_Beforce4_D1.Text = "0"
        txt_Cut_Beforce4_D2.Text = "0"
        txt_Cut_Beforce4_D3.Text = "0"

        txt_Cut_Beforce5_D1.Text = "0"
        txt_Cut_Beforce5_D2.Text = "0"
        txt_Cut_Beforce5_D3.Text = "0"

        txt_Cut_Beforce6_D1.Text = "0"
        txt_Cut_Beforce6_D2.Text = "0"
        txt_Cut_Beforce6_D3.Text = "0"

        txt_Cut_Beforce7_D1.Text = "0"
        txt_Cut_Beforce7_D2.Text = "0"
        txt_Cut_Beforce7_D3.Text = "0"

        txt_Cut_Beforce8_D1.Text = "0"
        txt_Cut_Beforce8_D2.Text = "0"
        txt_Cut_Beforce8_D3.Text = "0"

        rdbCk_CutBeforceP.Checked = False

        txt_CutBeforce1_P1.Text = "0"
        txt_CutBeforce1_P2.Text = "0"
        txt_CutBeforce1_P3.Text = "0"

        txt_CutBeforce2_P1.Text = "0"
        txt_CutBeforce2_P2.Text = "0"
        txt_CutBeforce2_P3.Text = "0"

        txt_CutBeforce3_P1.Text = "0"
        txt_CutBeforce3_P2.Text = "0"
        txt_CutBeforce3_P3.Text = "0"

        txt_CutBeforce4_P1.Text = "0"
        txt_CutBeforce4_P2.Text = "0"
        txt_CutBeforce4_P3.Text = "0"

        txt_CutBeforce5_P1.Text = "0"
        txt_CutBeforce5_P2.Text = "0"
        txt_CutBeforce5_P3.Text = "0"

        txt_CutBeforce6_P1.Text = "0"
        txt_CutBeforce6_P2.Text = "0"
        txt_CutBeforce6_P3.Text = "0"

        txt_CutBeforce7_P1.Text = "0"
        txt_CutBeforce7_P2.Text = "0"
        txt_CutBeforce7_P3.Text = "0"

        txt_CutBeforce8_P1.Text = "0"
        txt_CutBeforce8_P2.Text = "0"
        txt_CutBeforce8_P3.Text = "0"

        ckb_ckCountBeforceP.Checked = False
        rdb_Ckbforce_TimeorMoney.Checked = False
        txt_Countbeforce1_P1.Text = "0"
        txt_Countbeforce1_P2.Text = "0"
        txt_Countbeforce1_P3.Text = "0"

        txt_Countbeforce2_P1.Text = "0"
        txt_Countbeforce2_P2.Text = "0"
        txt_Countbeforce2_P3.Text = "0"

        txt_Countbeforce3_P1.Text = "0"
        txt_Countbeforce3_P2.Text = "0"
        txt_Countbeforce3_P3.Text = "0"

        txt_Countbeforce4_P1.Text = "0"
        txt_Countbeforce4_P2.Text = "0"
        txt_Countbeforce4_P3.Text = "0"

        txt_Countbeforce5_P1.Text = "0"
        txt_Countbeforce5_P2.Text = "0"
        txt_Countbeforce5_P3.Text = "0"

        txt_Countbeforce6_P1.Text = "0"
        txt_Countbeforce6_P2.Text = "0"
        txt_Countbeforce6_P3.Text = "0"

        txt_Countbeforce7_P1.Text = "0"
        txt_Countbeforce7_P2.Text = "0"
        txt_Countbeforce7_P3.Text = "0"

        txt_Countbeforce8_P1.Text = "0"
        txt_Countbeforce8_P2.Text = "0"
        txt_Countbeforce8_P3.Text = "0"

        ' OT tier tables run to twelve rows, not eight. The D and P sets, and the second D set
        ' further down, all share this shape.
        ckb_ck_CutOT.Checked = False
        rdb_Ck_CutAllTimeOT.Checked = False

        txt_CutOT1_D1.Text = "0"
        txt_CutOT1_D2.Text = "0"
        txt_CutOT1_D3.Text = "0"

        txt_CutOT2_D1.Text = "0"
        txt_CutOT2_D2.Text = "0"
        txt_CutOT2_D3.Text = "0"

        txt_CutOT3_D1.Text = "0"
        txt_CutOT3_D2.Text = "0"
        txt_CutOT3_D3.Text = "0"

        txt_CutOT4_D1.Text = "0"
        txt_CutOT4_D2.Text = "0"
        txt_CutOT4_D3.Text = "0"

        txt_CutOT5_D1.Text = "0"
        txt_CutOT5_D2.Text = "0"
        txt_CutOT5_D3.Text = "0"

        txt_CutOT6_D1.Text = "0"
        txt_CutOT6_D2.Text = "0"
        txt_CutOT6_D3.Text = "0"

        txt_CutOT7_D1.Text = "0"
        txt_CutOT7_D2.Text = "0"
        txt_CutOT7_D3.Text = "0"

        txt_CutOT8_D1.Text = "0"
        txt_CutOT8_D2.Text = "0"
        txt_CutOT8_D3.Text = "0"

        txt_CutOT9_D1.Text = "0"
        txt_CutOT9_D2.Text = "0"
        txt_CutOT9_D3.Text = "0"

        txt_CutOT10_D1.Text = "0"
        txt_CutOT10_D2.Text = "0"
        txt_CutOT10_D3.Text = "0"

        txt_CutOT11_D1.Text = "0"
        txt_CutOT11_D2.Text = "0"
        txt_CutOT11_D3.Text = "0"

        txt_CutOT12_D1.Text = "0"
        txt_CutOT12_D2.Text = "0"
        txt_CutOT12_D3.Text = "0"

        ' Single OT threshold value, then the switches that decide whether OT processing and the
        ' late/early cut switches are on, all starting off.
        txtOTOver.Text = "0"
        ck_ProcessOTAll.Checked = False

        ckb_ck_CUTLate.Checked = False
        ckb_CK_CUTBeforce.Checked = False
        rdb_Ck_CutAllTimeOTP.Checked = False

        txt_CutOT1_P1.Text = "0"
        txt_CutOT1_P2.Text = "0"
        txt_CutOT1_P3.Text = "0"

        txt_CutOT2_P1.Text = "0"
        txt_CutOT2_P2.Text = "0"
        txt_CutOT2_P3.Text = "0"

        txt_CutOT3_P1.Text = "0"
        txt_CutOT3_P2.Text = "0"
        txt_CutOT3_P3.Text = "0"

        txt_CutOT4_P1.Text = "0"
        txt_CutOT4_P2.Text = "0"
        txt_CutOT4_P3.Text = "0"

        txt_CutOT5_P1.Text = "0"
        txt_CutOT5_P2.Text = "0"
        txt_CutOT5_P3.Text = "0"

        txt_CutOT6_P1.Text = "0"
        txt_CutOT6_P2.Text = "0"
        txt_CutOT6_P3.Text = "0"

        txt_CutOT7_P1.Text = "0"
        txt_CutOT7_P2.Text = "0"
        txt_CutOT7_P3.Text = "0"

        txt_CutOT8_P1.Text = "0"
        txt_CutOT8_P2.Text = "0"
        txt_CutOT8_P3.Text = "0"

        txt_CutOT9_P1.Text = "0"
        txt_CutOT9_P2.Text = "0"
        txt_CutOT9_P3.Text = "0"

        txt_CutOT10_P1.Text = "0"
        txt_CutOT10_P2.Text = "0"
        txt_CutOT10_P3.Text = "0"

        txt_CutOT11_P1.Text = "0"
        txt_CutOT11_P2.Text = "0"
        txt_CutOT11_P3.Text = "0"

        txt_CutOT12_P1.Text = "0"
        txt_CutOT12_P2.Text = "0"
        txt_CutOT12_P3.Text = "0"

        ' Second late P tier table (txtCut2Late…), reset the same way as the first.
        txtCut2Late1_P1.Text = "0"
        txtCut2Late1_P2.Text = "0"
        txtCut2Late1_P3.Text = "0"

        txtCut2Late2_P1.Text = "0"
        txtCut2Late2_P2.Text = "0"
        txtCut2Late2_P3.Text = "0"

        txtCut2Late3_P1.Text = "0"
        txtCut2Late3_P2.Text = "0"
        txtCut2Late3_P3.Text = "0"

        txtCut2Late4_P1.Text = "0"
        txtCut2Late4_P2.Text = "0"
        txtCut2Late4_P3.Text = "0"

        txtCut2Late5_P1.Text = "0"
        txtCut2Late5_P2.Text = "0"
        txtCut2Late5_P3.Text = "0"

        txtCut2Late6_P1.Text = "0"
        txtCut2Late6_P2.Text = "0"
        txtCut2Late6_P3.Text = "0"

        txtCut2Late7_P1.Text = "0"
        txtCut2Late7_P2.Text = "0"
        txtCut2Late7_P3.Text = "0"

        txtCut2Late8_P1.Text = "0"
        txtCut2Late8_P2.Text = "0"
        txtCut2Late8_P3.Text = "0"

        ' Second OT D tier table, twelve rows like the first.
        txt_2CutOT1_D1.Text = "0"
        txt_2CutOT1_D2.Text = "0"
        txt_2CutOT1_D3.Text = "0"

        txt_2CutOT2_D1.Text = "0"
        txt_2CutOT2_D2.Text = "0"
        txt_2CutOT2_D3.Text = "0"

        txt_2CutOT3_D1.Text = "0"
        txt_2CutOT3_D2.Text = "0"
        txt_2CutOT3_D3.Text = "0"

        txt_2CutOT4_D1.Text = "0"
        txt_2CutOT4_D2.Text = "0"
        txt_2CutOT4_D3.Text = "0"

        txt_2CutOT5_D1.Text = "0"
        txt_2CutOT5_D2.Text = "0"
        txt_2CutOT5_D3.Text = "0"

        txt_2CutOT6_D1.Text = "0"
        txt_2CutOT6_D2.Text = "0"
        txt_2CutOT6_D3.Text = "0"

        txt_2CutOT7_D1.Text = "0"
        txt_2CutOT7_D2.Text = "0"
        txt_2CutOT7_D3.Text = "0"

        txt_2CutOT8_D1.Text = "0"
        txt_2CutOT8_D2.Text = "0"
        txt_2CutOT8_D3.Text = "0"

        txt_2CutOT9_D1.Text = "0"
        txt_2CutOT9_D2.Text = "0"
        txt_2CutOT9_D3.Text = "0"

        txt_2CutOT10_D1.Text = "0"
        txt_2CutOT10_D2.Text = "0"
        txt_2CutOT10_D3.Text = "0"

        txt_2CutOT11_D1.Text = "0"
        txt_2CutOT11_D2.Text = "0"
        txt_2CutOT11_D3.Text = "0"

        txt_2CutOT12_D1.Text = "0"
        txt_2CutOT12_D2.Text = "0"
        txt_2CutOT12_D3.Text = "0"
        ck_SumBreakLate.Checked = False
        ' Dec_Late is the only field cleared to an empty string instead of "0".
        Dec_Late.Text = ""

    End Sub

#End Region

#Region "BIND DATA"


    ''' <summary>
    ''' Empties ds_Table and then calls Reset. ds_Table must already exist, which New guarantees,
    ''' and Load calls this before any row is shown.
    ''' </summary>
    Public Sub loadDataSelect()
        ds_Table.Clear()

        Reset()


    End Sub

#End Region

    ''' <summary>
    ''' Every dataset and Mydata adapter is created here on the shared adoConn. Load, loadDataSelect
    ''' and LoadCutTime all use them, so they have to exist before the form is shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ds_Navigation = New DataSet
        da_Navigation = New Mydata(adoConn, "", "")
        LoadTableMaster = New ConnLoadTableMaster
        ds_Table = New DataSet
        da_Table = New Mydata(adoConn, "", "")
        ds_DataLoad = New DataSet
        da_DataLoad = New Mydata(adoConn, "", "")
    End Sub

    ''' <summary>
    ''' Shows the company's cut-time rules (its TAM_CutTime row) and keeps a copy for the change log.
    ''' </summary>
    Sub LoadCutTime()
        ' On the first call the TAM_CutTime table does not exist yet, so the lookup returns
        ' Nothing and Clear throws. The empty Catch lets that first load go ahead, and later loads
        ' start from an emptied table.
        Try
            ds_DataLoad.Tables("TAM_CutTime").Clear()
        Catch ex As Exception
        End Try
        ' The company id is joined straight into the SQL text, so each company reads only its own
        ' rule row.
        sqlStr = "SELECT  TAM_CutTime.*  FROM TAM_CutTime Where ID_Company=" & LoginTime.ID_Company & "  "
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "TAM_CutTime", False)
        If ds_DataLoad.Tables("TAM_CutTime").Rows.Count > 0 Then
            ' Only the first matching row is used. Appending "" turns a DBNull id into an empty
            ' string, and the id then becomes tmpID, the key for saving.
            tmpID = ds_DataLoad.Tables("TAM_CutTime").Rows(0)("ID_CutTime") & ""
            ConVText_Show(ds_DataLoad.Tables("TAM_CutTime").Rows(0))
        Else
            ' An empty tmpID means there is no row to edit. Toolbar tag 2 checks for this and
            ' refuses to enter edit mode.
            tmpID = ""
            ClearTextBox()
        End If
        ' Runs in both branches, so the snapshot always matches what is on screen, including the
        ' zeroed defaults.
        tmpData()
    End Sub

    Private Sub frmConfigCutTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The main window caption is set here and set again on close.
        FMain.Text = TMsg.ระบบเวลา
        If FRTool IsNot Nothing Then FRTool.GroupBox1.Enabled = False
        loadDataSelect()
        ' Handlers are attached before LoadCutTime fills the controls. Their changes are ignored
        ' anyway, because CkAED is not "E" yet.
        settxtAllkeyPass()
        LoadCutTime()
        ' View mode: no edit flag, the settings panel is locked, and the toolbar state matches the
        ' one restored after save and cancel.
        CkAED = ""
        XpGradientPanel2.Enabled = False
        SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
    End Sub

    Private Sub frmConfigCutTime_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FMain.Text = TMsg.ระบบเวลา
        If FRTool IsNot Nothing Then FRTool.GroupBox1.Enabled = True
    End Sub

    ''' <summary>
    ''' Tag 2 unlocks the rules, 4 saves them (and logs what changed), 5 drops the edits and 13
    ''' closes.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Tag holds an Object, so each Case compares a boxed value with the integer.
        Select Case e.Button.Tag
            Case 2
                ' With no TAM_CutTime row for the company there is nothing to update, so edit mode
                ' is refused.
                If tmpID = "" Then Exit Sub
                SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, "")
                ' Entering edit mode starts with ckEdit False. From here on, any tracked change
                ' sets it through CheckedChanged or txtAllkeyPass.
                CkAED = "E"
                ckEdit = False
                XpGradientPanel2.Enabled = True
            Case 4
                ' Save writes the row even when ckEdit is False. CkEditData then compares against
                ' the snapshot taken by the last LoadCutTime.
                Data_SaveEdit(tmpID)
                CkEditData()
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The reload happens while CkAED is still "E", so the refill can set ckEdit
                ' through CheckedChanged. Clearing both flags afterwards is what leaves the form
                ' clean.
                LoadCutTime()
                CkAED = ""
                ckEdit = False
                XpGradientPanel2.Enabled = False
                SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
            Case 5
                ' The save prompt appears only if a tracked control changed during this edit
                ' session. Otherwise cancel goes straight to the reload.
                If CkAED = "E" And ckEdit = True Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                        Data_SaveEdit(tmpID)
                        CkEditData()
                    End If
                End If
                ' Reloading from the database drops any unsaved edits on screen, and it also
                ' retakes the snapshot after a save made at the prompt.
                LoadCutTime()
                CkAED = ""
                ckEdit = False
                XpGradientPanel2.Enabled = False
                SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
            Case 13
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Shows or hides the "no rounding" choices for normal days, holidays and annual holidays.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The normal-day box toggles, and the holiday and annual-holiday boxes copy its new state,
        ' so all three show or hide together even if they started out of step.
        CKNoCut_N.Visible = Not CKNoCut_N.Visible
        CKNoCut_H.Visible = CKNoCut_N.Visible
        CKNoCut_HD.Visible = CKNoCut_N.Visible
    End Sub

    ''' <summary>Late minutes rounded to absence (TAM_LateCuttoABS).</summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Opened modally, so the settings form waits until the dialog is closed.
        Dim frm As New frmTAM_LateCuttoABS
        frm.ShowDialog()
    End Sub

    ''' <summary>Early-leave minutes rounded to absence: the same dialog on TAM_EarlyCuttoABS.</summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frm As New frmTAM_LateCuttoABS
        ' The dialog is reused for another table: tableName and the caption are set before
        ' ShowDialog, so it opens already pointed at TAM_EarlyCuttoABS.
        frm.tableName = "TAM_EarlyCuttoABS"
        frm.Text = Button4.Text
        frm.ShowDialog()
    End Sub
End Class
