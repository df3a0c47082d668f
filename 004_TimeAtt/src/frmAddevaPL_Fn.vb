' Declares a Windows Forms form class: a constructor that builds the base form and then calls
' InitializeComponent, a Dispose override that releases the designer component container, the
' form's controls held as WithEvents fields, and per-instance working state. The state fields
' create their data objects from ModulClass.adoConn and their DataSets as each form is
' constructed, so every open form has its own copies. The Imports let SqlClient and Crystal
' Reports engine types be named without qualification.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class frmAddevaPL_Fn
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' VB runs the field initializers below (the Mydata, DataSet and ConnLoadTableMaster objects)
    ''' right after MyBase.New and before InitializeComponent, so those objects already exist while
    ''' the controls are being set up.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' disposing is True when Dispose is called from code and False when called from the finalizer.
    ''' Only in the first case may other managed objects, such as the component container, be
    ''' touched.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when the form's setup adds nothing to the container, so the
            ' check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call is outside both If blocks, so Form's own cleanup runs on every path,
        ' including the finalizer path.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' A container for non-visual components. Disposing it in Dispose releases everything added to
    ''' it together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses on methods of this class bind to these controls' events.
    ''' Assigning a new object to one of these fields moves those handlers to the new object.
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
    Friend WithEvents cboPriority As System.Windows.Forms.ComboBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents lstAttachments As System.Windows.Forms.ListBox

#End Region
    ''' <summary>
    ''' Declared without New, so it is Nothing until assigned. Code that reads it first gets a
    ''' NullReferenceException.
    ''' </summary>
    Dim dv_person As DataView
    ''' <summary>
    ''' da and da_Table are two separate Mydata objects, both built from the same ModulClass.adoConn
    ''' with two empty string arguments.
    ''' </summary>
    Dim da As New Mydata(ModulClass.adoConn, "", "")

    '**--***************Main Variable Of Class *****************************
    Dim autoname As String = ""
    ''' <summary>
    ''' Created when the form is constructed, so it is an empty DataSet rather than Nothing before
    ''' any load.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' Unassigned String fields such as this one, GroupBy, chkpl and CkCmb2NameT start as Nothing.
    ''' VB's = operator treats Nothing as equal to "", but calling a String method on them throws.
    ''' </summary>
    Dim CkAED As String
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim GroupBy As String
    Dim chkpl As String
    Dim CkCmb2NameT As String
    ''' <summary>
    ''' Boolean fields start as False.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    ''' <summary>
    ''' These Double fields start at 0 for each new form instance and keep their values only for the
    ''' life of that form.
    ''' </summary>
    Dim per1 As Double
    Dim per2 As Double
    Dim per3 As Double
    Dim grd_id As Double
    Dim Pev_id As Double
    Dim Plast_id As Double
    ''' <summary>
    ''' Public, so code outside the form can read or replace these DataSets directly. Both start
    ''' empty, never Nothing.
    ''' </summary>
    Public ds_ As New DataSet
    Public ds As New DataSet
    ''' <summary>
    ''' A VB array bound is the upper index, so this holds 21 flags, ck(0) through ck(20), all False
    ''' at start. Index 21 throws IndexOutOfRangeException.
    ''' </summary>
    Public ck(20) As Boolean
    ''' <summary>
    ''' A two-dimensional array of 31 rows (0 to 30) by 4 columns (0 to 3), for 124 strings, all
    ''' Nothing until set.
    ''' </summary>
    Dim S_W(30, 3) As String


    '---------------------------------------------------------------
    Dim _useWebservice As Object = False
End Class
