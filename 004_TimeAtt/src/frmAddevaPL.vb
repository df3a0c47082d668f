' Part of a Windows Forms window: its controls, its constructor, its disposal and the state its
' event code shares. When the form is created, the field initializers below run right after the
' base Form constructor, so both data helpers read ModulClass.adoConn at that moment. The
' constructor then calls InitializeComponent. Dispose releases the component container only on an
' explicit dispose, then always hands off to Form.
Imports System.Globalization.CultureInfo
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAddevaPL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The field initializers have already run by the time this body starts, so InitializeComponent
    ''' can rely on the DataView, DataSet and helper objects existing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is False when the call comes from the finalizer, and then other managed
        ' objects must not be touched.
        If disposing Then
            ' The components field is Nothing until something assigns it, so it is checked before
            ' use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs in both cases so that the base Form always does its own cleanup.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls with Handles clauses, and assigning a new
    ''' object to one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The five combos are Janus MultiColumnCombo controls rather than standard ComboBoxes, so
    ''' their data binding follows the Janus API.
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
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

    ''' <summary>
    ''' This view starts empty, while dv_person stays Nothing until it is assigned, and any use
    ''' before then raises NullReferenceException.
    ''' </summary>
    Dim dnaviewgrid4 As DataView = New DataView
    Dim dv_person As DataView

    ''' <summary>
    ''' da and da_Table are separate helper objects, so work done through one is not seen by the
    ''' other.
    ''' </summary>
    Dim da As Mydata = New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' Both variables are Double and start at 0.
    ''' </summary>
    Dim perphl As Double, perold As Double

    ''' <summary>
    ''' This set is private to the form, while ds_ below is Public and can be read or replaced from
    ''' outside.
    ''' </summary>
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' CkAED, GroupBy and chkpl start as Nothing, and VB's = operator treats Nothing as equal to
    ''' "".
    ''' </summary>
    Dim CkAED As String
    ''' <summary>
    ''' Each form gets its own ConnLoadTableMaster instance.
    ''' </summary>
    Dim LoadTableMaster As ConnLoadTableMaster = New ConnLoadTableMaster
    Dim GroupBy As String
    Dim chkpl As String


    Dim CkCmb2NameT As String
    Dim checkcase As String
    ''' <summary>
    ''' Starts as False.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    'ประกาศค่าตัวแปร สัดส่วน 
    Dim per1, per2, per3 As Double
    ''' <summary>
    ''' grd_id, Pev_id and Plast_id are Doubles starting at 0.
    ''' </summary>
    Dim grd_id As Double
    Dim Pev_id As Double
    Dim Plast_id As Double


#Region "Variable Public"
    Public ds_ As DataSet = New DataSet
    ''' <summary>
    ''' The bound 20 gives 21 flags, indexed 0 to 20, all starting False.
    ''' </summary>
    Public ck(20) As Boolean
    ''' <summary>
    ''' The array is 31 by 4, indexed (0..30, 0..3), giving 124 strings that all start as Nothing.
    ''' </summary>
    Private S_W(30, 3) As String
#End Region
End Class
