' Holds the state and control references of a Windows Forms window that combines grids,
' multi-column combos, calendar pickers, a toolbar, a status bar, two tab pages, many check boxes
' and a block of text boxes. Three DataSet and Mydata pairs and a spare Mydata are built from
' adoConn as field initializers, so they exist before the constructor body runs. The constructor
' calls InitializeComponent to create and assign every WithEvents control, and Dispose releases
' the component container before handing off to the base form. Importing the CheckState
' enumeration lets code write Checked, Unchecked or Indeterminate without qualifying them.
Imports System.Windows.Forms.CheckState
Partial Public Class frmDiliEvtelor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each DataSet is paired with its own Mydata object, giving three independent containers
    ''' (navigation, table, data load) that can be filled or cleared without disturbing one another.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    ''' <summary>
    ''' adoConn is read when the form instance is created, so it must already hold its value before
    ''' the form is constructed; every Mydata field here receives that same object together with two
    ''' empty strings.
    ''' </summary>
    Dim da_Navigation As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' LoadTableMaster is created eagerly with the form, even if no code path uses it.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster

    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' CkAED starts as Nothing until code assigns it; any string comparison against it should allow
    ''' for that.
    ''' </summary>
    Dim CkAED As String

    ''' <summary>
    ''' ckEdit and ckAdd both start False, since Boolean fields default to False in VB.
    ''' </summary>
    Dim ckEdit, ckAdd As Boolean
    Dim tmpID As String
    ''' <summary>
    ''' da_ is a fourth Mydata built the same way as the paired ones, but it has no DataSet of its
    ''' own.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' ckcomboEmp also starts False.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    ''' <summary>
    ''' Every WithEvents control field stays Nothing until InitializeComponent assigns it, so no
    ''' code may touch a control before this call finishes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not during finalization; managed
        ' components are released only in that case.
        If disposing Then
            ' components stays Nothing when no component was ever added to the container, so the
            ' check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call always runs, whichever branch was taken, so the form's own handle and
        ' child controls are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these fields WithEvents lets methods bind to them with Handles clauses; assigning
    ''' a new instance to such a field moves those handlers to the new object. The toolbar has
    ''' thirteen buttons.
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
    ''' <summary>
    ''' The status bar panels are declared in the order 1, 2, 4, 5, 3; their order on screen is set
    ''' where they are added to the bar, not by this field order.
    ''' </summary>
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
    ''' The combos come in mccS_/mccE_ pairs for Emp and Cm1, alongside the radio buttons rdb_All,
    ''' rdb_IDEmp and rdb_Cm1.
    ''' </summary>
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' ccb1, ccb2 and ccmYear are calendar combos, while ccmPeriod is a plain ComboBox and mccMonth
    ''' is a multi-column combo.
    ''' </summary>
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents mccMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents ccmYear As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccmPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' xgp1 and xgp2 are gradient panels; XtraProgressBar1 and ProgressBar_Wait1 are two separate
    ''' progress controls.
    ''' </summary>
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel4 As mdobler.XPCommonControls.XPGradientPanel
    ''' <summary>
    ''' Four image lists and one context menu with two items are declared; which controls use them
    ''' is set at designer initialization.
    ''' </summary>
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents img As System.Windows.Forms.ImageList
    ''' <summary>
    ''' MultiColumnCombo1, CalendarCombo1 and ComboBox1 are separate instances from the month, year
    ''' and period controls on the first tab page.
    ''' </summary>
    Friend WithEvents MultiColumnCombo1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents CalendarCombo1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Twenty-one check boxes are numbered 1 to 21, with CheckBox21 declared after the text boxes.
    ''' Because VB identifiers are case-insensitive, the name CheckBox9 still resolves to the field
    ''' spelled Checkbox9.
    ''' </summary>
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
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' TXT_DiligentName is the only free-text name box on the form.
    ''' </summary>
    Friend WithEvents TXT_DiligentName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' GridEX1 is a second Janus grid, separate from gexPerson.
    ''' </summary>
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' The text boxes form groups named B1–B4, G1–G4, GL1–GL4 and S1–S4, plus sixteen boxes named
    ''' S11 through S44. The lower-case s2 is still reached as S2, since VB names ignore case.
    ''' </summary>
    Friend WithEvents B4 As System.Windows.Forms.TextBox
    Friend WithEvents B3 As System.Windows.Forms.TextBox
    Friend WithEvents B2 As System.Windows.Forms.TextBox
    Friend WithEvents B1 As System.Windows.Forms.TextBox
    Friend WithEvents GL4 As System.Windows.Forms.TextBox
    Friend WithEvents G4 As System.Windows.Forms.TextBox
    Friend WithEvents GL3 As System.Windows.Forms.TextBox
    Friend WithEvents G3 As System.Windows.Forms.TextBox
    Friend WithEvents GL2 As System.Windows.Forms.TextBox
    Friend WithEvents G2 As System.Windows.Forms.TextBox
    Friend WithEvents GL1 As System.Windows.Forms.TextBox
    Friend WithEvents G1 As System.Windows.Forms.TextBox
    Friend WithEvents S4 As System.Windows.Forms.TextBox
    Friend WithEvents S3 As System.Windows.Forms.TextBox
    Friend WithEvents s2 As System.Windows.Forms.TextBox
    Friend WithEvents S1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The two-digit names run from S11 to S44: the first digit counts 1 to 4 and the second digit
    ''' counts 1 to 4 within each.
    ''' </summary>
    Friend WithEvents S44 As System.Windows.Forms.TextBox
    Friend WithEvents S43 As System.Windows.Forms.TextBox
    Friend WithEvents S42 As System.Windows.Forms.TextBox
    Friend WithEvents S41 As System.Windows.Forms.TextBox
    Friend WithEvents S34 As System.Windows.Forms.TextBox
    Friend WithEvents S33 As System.Windows.Forms.TextBox
    Friend WithEvents S32 As System.Windows.Forms.TextBox
    Friend WithEvents S31 As System.Windows.Forms.TextBox
    Friend WithEvents S24 As System.Windows.Forms.TextBox
    Friend WithEvents S23 As System.Windows.Forms.TextBox
    Friend WithEvents S22 As System.Windows.Forms.TextBox
    Friend WithEvents S21 As System.Windows.Forms.TextBox
    Friend WithEvents S14 As System.Windows.Forms.TextBox
    Friend WithEvents S13 As System.Windows.Forms.TextBox
    Friend WithEvents S12 As System.Windows.Forms.TextBox
    Friend WithEvents S11 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' CheckBox21 is declared apart from the other check boxes, but it is a field of the same type
    ''' with no difference in behavior.
    ''' </summary>
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
End Class
