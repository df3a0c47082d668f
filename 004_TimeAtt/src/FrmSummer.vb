' Declares one part of the FrmSummer form class: the form's controls and three private fields that
' its other parts create, wire up and read. The controls include a gradient-panel layout, a
' toolbar with its image lists, a status bar, a two-page tab control, Janus multi-column combos
' chosen through three radio buttons, and two rows of eight text boxes. The Crystal Reports
' Imports apply only to this source file, not to the other parts of the class.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is declared WithEvents, so methods in any part of the class can handle
    ''' its events with Handles clauses. If a field is later assigned a new control, those handlers
    ''' move to the new instance automatically.
    ''' </summary>
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents StatusBar1 As NETXP.Controls.Bars.StatusBar
    ''' <summary>
    ''' The panels are declared out of numeric order (1, 2, 4, 5, 3). Declaration order has no
    ''' effect on layout; what the bar shows follows the order in which the panels are added to its
    ''' panel collection.
    ''' </summary>
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents img As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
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
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XpGradientPanel3 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' mcc_SelectGroup stands alone, while the other four combos come in pairs sharing a suffix
    ''' (Emp and Cm1), with an S and an E variant for each.
    ''' </summary>
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons that share a parent container are mutually exclusive, so checking one of these
    ''' three clears the others. Code can then branch on whichever one is checked.
    ''' </summary>
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    ''' <summary>
    ''' The sixteen boxes form two sets, D2 and D1, each numbered 1 to 8, matching the eight labels
    ''' declared just above. Their Text is a string, so any numeric use must parse it.
    ''' </summary>
    Friend WithEvents txt_CutOT8_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT7_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT6_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT5_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT4_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT3_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT2_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT1_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT8_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT7_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT6_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT5_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT4_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT3_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT2_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT1_D1 As System.Windows.Forms.TextBox

#Region "Khai bao bien"
    ''' <summary>
    ''' The array is declared without bounds, so it is Nothing until it is assigned or given a size
    ''' with ReDim. Reading its Length or an element before then throws.
    ''' </summary>
    Private M() As String 'Mang chua cac nhom khi thay doi nguon du lieu

    ''' <summary>
    ''' A class-level Dim is Private and an Integer starts at 0, so this counter reads 0 until some
    ''' code sets it.
    ''' </summary>
    Dim ck_sumAdd As Integer
    ''' <summary>
    ''' This flag starts as False until some code sets it.
    ''' </summary>
    Dim ckcomboEmp As Boolean
#End Region

End Class
