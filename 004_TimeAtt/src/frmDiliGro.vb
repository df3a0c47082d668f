' A form for choosing whom and which period to work on. The scope comes from radio buttons for
' all, an employee-code range or a unit range; the period comes from a month, year and period
' picker or from two calendar dates. Setting boxes sit on a second tab. On load it runs several
' queries into one shared dataset, ds_Table, binds the range combos to its tables and sets the
' toolbar. The toolbar click handler only acts on the thirteenth button, which closes the form.
Imports Janus.Windows.GridEX
Imports Janus.Windows.CalendarCombo

Partial Public Class frmDiliGro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds designer-created components; Dispose releases them with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Clicks on this toolbar go to tlbMenubar_ButtonClick, where only the thirteenth button does
    ''' anything.
    ''' </summary>
    Friend WithEvents tlbMenubar As Tiger.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents StatusBar1 As NETXP.Controls.Bars.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Bound at load to the TAM_SelectGroup table that LoadTableMaster adds to ds_Table.
    ''' </summary>
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    ''' <summary>
    ''' This combo and mccS_Cm1 are both bound to table CM1 at load, so they list the same rows.
    ''' </summary>
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    ''' <summary>
    ''' This combo and mccS_Emp both show table Rdb_IDEmp (PersonID and PersonCode), sorted by
    ''' PersonCode.
    ''' </summary>
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Set to the current moment at load, like ccb1 and ccmYear.
    ''' </summary>
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mccMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    ''' <summary>
    ''' Starts at the current moment, so the form opens on the current year.
    ''' </summary>
    Friend WithEvents ccmYear As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccmPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel4 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents img As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents Checkbox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_CutOT3_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT2_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT1_D1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TNOI_4 As System.Windows.Forms.TextBox
    Friend WithEvents TNOI_3 As System.Windows.Forms.TextBox
    Friend WithEvents TNOI_2 As System.Windows.Forms.TextBox
    Friend WithEvents TNOI_5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents LD4 As System.Windows.Forms.TextBox
    Friend WithEvents LD3 As System.Windows.Forms.TextBox
    Friend WithEvents LD2 As System.Windows.Forms.TextBox
    Friend WithEvents LD1 As System.Windows.Forms.TextBox
    Friend WithEvents LS24 As System.Windows.Forms.TextBox
    Friend WithEvents LS23 As System.Windows.Forms.TextBox
    Friend WithEvents LS22 As System.Windows.Forms.TextBox
    Friend WithEvents LS21 As System.Windows.Forms.TextBox
    Friend WithEvents LS14 As System.Windows.Forms.TextBox
    Friend WithEvents LS13 As System.Windows.Forms.TextBox
    Friend WithEvents LS12 As System.Windows.Forms.TextBox
    Friend WithEvents LS11 As System.Windows.Forms.TextBox
    Friend WithEvents TNOI_1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents LD0 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label

    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Fills the TAM_SelectGroup table into ds_Table during load.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' One dataset for all picker tables: Rdb_IDEmp, CM1 to CM6 and TAM_SelectGroup. Each load adds
    ''' a table by name, so these names must stay distinct.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Built with adoConn when the form is constructed, before Load runs. So adoConn is read at
    ''' construction time, not at load.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Dim ckEdit As Boolean
    Dim ckAdd As Boolean
    Dim tmpID As String
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Reset to False at the start of every load.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    Dim L As New ArrayList

    ''' <summary>
    ''' In VB, field initializers such as the Mydata adapters run inside this constructor, after the
    ''' base constructor and before InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer components are released only on an explicit dispose, where disposing is
        ' True, not on the finalizer path.
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether disposing is True or False, so the form's own resources are
        ' always passed up for release.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Opens on the current month and fills the range pickers: employee codes, the six unit levels
    ''' and the unit group that chooses which level mccS_Cm1 and mccE_Cm1 list.
    ''' </summary>
    Private Sub frmDiliGro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared first, so a reopened form starts with the flag False, whatever it held before.
        ckcomboEmp = False
        ' Now includes the time of day, so all three date pickers start at the current date and
        ' time, not at midnight.
        ccmYear.Value = Now
        ccb1.Value = Now
        ccb2.Value = Now
        ' The FROM and filter text comes from LoginTime.sqlForm and LoginTime.L_Wh. Which
        ' employees appear therefore depends on those shared strings, and only ORDER BY is fixed
        ' here.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        ' Loads the result as table Rdb_IDEmp in ds_Table; both employee combos bind to that name.
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        ' Both combos share one DataTable, so any change to its rows shows in both lists.
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        ' Slot 0 is an empty placeholder, so cm(i) lines up with the table name "CM" & i. For
        ' example, i = 3 runs sqlDistinctCm3 into table CM3.
        Dim cm() As String = {"", LoginTime.sqlDistinctCm1, LoginTime.sqlDistinctCm2, LoginTime.sqlDistinctCm3, LoginTime.sqlDistinctCm4, LoginTime.sqlDistinctCm5, LoginTime.sqlDistinctCm6}
        ' The loop starts at 1, so the empty slot 0 is never run as a query.
        For i As Integer = 1 To 6
            ' L_Wh is appended directly to each distinct query. Each sqlDistinctCm string must
            ' therefore end at a point where that filter text can follow.
            da_Table.GetDataset(ds_Table, cm(i) & LoginTime.L_Wh, "CM" & i, False)
        Next
        ' Only CM1 is bound here; CM2 to CM6 are loaded into ds_Table but not bound in this
        ' method.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        ' Must run before the next line, because SetDataBinding refers to TAM_SelectGroup by name,
        ' and the table must already be in ds_Table.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
        ' Of the thirteen Boolean flags, only the last is True. That matches the thirteenth
        ' toolbar button, the one the click handler uses to close the form.
        SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' IndexOf is zero-based, so adding 1 gives the button's 1-based position: 13 means index
        ' 12. A button not in the collection gives -1 + 1 = 0, and any other position is ignored.
        If tlbMenubar.Buttons.IndexOf(e.Button) + 1 = 13 Then Me.Close()
    End Sub

End Class
