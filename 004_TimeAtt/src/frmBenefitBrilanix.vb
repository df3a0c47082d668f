' Declares the controls and working fields of a Windows Forms window, and handles its construction
' and disposal. The controls are a toolbar, a status bar, a tab page, several multi-column combos,
' three radio buttons, a GridEX grid, calendar combos, checkboxes, buttons and progress
' indicators. Each control is declared WithEvents, so handlers can attach to it with Handles
' clauses. Field initializers create DataSet, DataTable and Mydata objects and two other form
' instances, and they run before the constructor body. The constructor builds the controls through
' InitializeComponent, and Dispose releases the components container when the form is disposed
' explicitly.
Imports Janus.Windows.GridEX
Partial Public Class frmBenefitBrilanix
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The thirteen toolbar buttons have numbered names only, so code that tells them apart has to
    ''' compare references rather than rely on meaningful names.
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
    ''' These five combos and mccMonth come from the GridEX EditControls namespace, which the
    ''' Imports line brings into scope for unqualified use in this class.
    ''' </summary>
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' The three radio buttons share the same parent declaration area, and WindowsForms makes
    ''' sibling radio buttons in one container mutually exclusive.
    ''' </summary>
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents img As System.Windows.Forms.ImageList
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents mccMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents ccmYear As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccmPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TE As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Ts As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button

    ''' <summary>
    ''' Each DataSet is paired with a Mydata object built from ModulClass.adoConn and two empty
    ''' strings. All of them are created as soon as the form object is constructed, before
    ''' InitializeComponent runs.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(ModulClass.adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' These fields start at their type defaults (Nothing for strings, False for Booleans) until
    ''' form code assigns them, so any read before assignment must allow for those values.
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit, ckAdd As Boolean
    Dim tmpID As String
    Dim da_ As New Mydata(ModulClass.adoConn, "", "")
    Dim ckcomboEmp As Boolean
    Dim dt As New DataTable
    Dim daPosition As New Mydata(ModulClass.adoConn, "", "")
    Dim Str_Topic As String
    ''' <summary>
    ''' This Double starts at 0 and maxP at 0 until assigned, so a division by either before
    ''' assignment yields Infinity or NaN for Double and an exception for Integer.
    ''' </summary>
    Dim DB_PersentBonus As Double
    Dim DsTmp As New DataSet
    Dim empP As New personData
    ''' <summary>
    ''' Because these are declared with New, each construction of this form also constructs one
    ''' frmCkBrilanix and one frmCheckPaymentcompany, even if neither is ever shown.
    ''' </summary>
    Dim frmCkBrilanix_ As New frmCkBrilanix
    Dim frmCkpayment_ As New frmCheckPaymentcompany
    Dim maxP As Integer

    ''' <summary>
    ''' InitializeComponent has to run before any code touches the WithEvents control fields, which
    ''' are Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call. The finalizer path passes False, so
        ' managed components are left alone there.
        If disposing Then
            ' components can stay Nothing when no designer component needs a container. This check
            ' avoids a NullReferenceException in that case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the form's own handle and child controls are
        ' released whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

End Class
