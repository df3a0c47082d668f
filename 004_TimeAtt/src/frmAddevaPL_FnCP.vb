' Declares the controls and form-level state of a Windows Forms window: multi-column combos, radio
' buttons, check boxes, a Janus grid, a toolbar, a status bar, text boxes, a NumericUpDown and
' progress indicators, plus data-access objects, datasets, numeric fields and flag arrays that the
' form's methods share. Field initializers create the Mydata and ConnLoadTableMaster objects when
' the form is instantiated, before the constructor calls InitializeComponent, and Dispose releases
' the designer component container. System.Web.Mail and System.Net.Mail are both imported, so an
' unqualified type name found in both, such as MailMessage, is ambiguous and must be written with
' its namespace.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Janus.Windows.GridEX
Imports System.Web.Mail
Imports System.Net.Mime.MediaTypeNames
Imports Microsoft.Win32
Imports System.Net.Mail

Partial Public Class frmAddevaPL_FnCP
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is declared WithEvents, so Handles clauses bind to whatever object the
    ''' field holds; assigning a new control to a field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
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
    ''' <summary>
    ''' The toolbar has thirteen button fields, ToolBarButton1 through ToolBarButton13.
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
    ''' Five panel fields go with this status bar; their numbering does not follow their declaration
    ''' order.
    ''' </summary>
    Friend WithEvents StatusBar1 As NETXP.Controls.Bars.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GridEX4 As Janus.Windows.GridEX.GridEX
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupByผToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupByผประเมนToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupByผถกประเมนToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ccmMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cmbYear As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Txtno As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents BSave As System.Windows.Forms.Button
    Friend WithEvents numPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSSL As System.Windows.Forms.CheckBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents T2 As System.Windows.Forms.RadioButton
    Friend WithEvents T1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Declared without New, so it stays Nothing until a method assigns it, and reading it earlier
    ''' throws NullReferenceException.
    ''' </summary>
    Dim dv_person As DataView
    ''' <summary>
    ''' This initializer runs during construction, before InitializeComponent, so adoConn must
    ''' already hold a usable value whenever the form is created.
    ''' </summary>
    Dim da As New Mydata(adoConn, "", "")
    Dim autoname As String = ""
    ''' <summary>
    ''' Unlike ds_Table below, this DataSet is not created up front and is Nothing until assigned.
    ''' </summary>
    Dim ds As DataSet
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Built the same way as da, and paired by name with ds_Table.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim CkAED As String
    ''' <summary>
    ''' Each form instance gets its own ConnLoadTableMaster.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim dt_time As DataTable
    Dim GroupBy As String
    Dim chkpl As String
    Dim CkCmb2NameT As String
    Dim ckcomboEmp As Boolean

    ''' <summary>
    ''' These Double fields start at 0 until a method sets them.
    ''' </summary>
    Dim per1 As Double
    Dim per2 As Double
    Dim per3 As Double
    Dim grd_id As Double
    Dim Pev_id As Double
    Dim Plast_id As Double
    ''' <summary>
    ''' Public, so code outside the form can read or replace this DataSet.
    ''' </summary>
    Public ds_ As New DataSet
    ''' <summary>
    ''' The bound 20 is an upper index, so the array has 21 Boolean slots, 0 through 20, all False
    ''' at first.
    ''' </summary>
    Public ck(20) As Boolean
    ''' <summary>
    ''' Upper bounds 30 and 3 give 31 rows by 4 columns, or 124 strings, each Nothing until written.
    ''' </summary>
    Dim S_W(30, 3) As String

    ''' <summary>
    ''' A field declared without an As clause is typed Object even with Option Infer on, so this
    ''' holds a boxed False and any test on it is late-bound.
    ''' </summary>
    Dim _useWebservice = False

    ''' <summary>
    ''' Field initializers above have already run when this body starts, so they cannot rely on
    ''' controls created by InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, when disposing is
        ' True, and not during finalization.
        If disposing Then
            ' The Nothing check covers the case where no designer component was ever added to the
            ' container.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whether or not disposing is True, so the base Form always frees its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
