' Declares the controls, data holders and state fields of a Windows form, and builds the form
' through its constructor. The controls include two Janus grids, a calendar combo, a toolbar,
' radio buttons, tab pages and progress bars. Each data area pairs a DataSet with a Mydata object
' built on the shared ModulClass.adoConn. Dispose releases the component container before handing
' off to the base form.
Imports System.Data.OleDb
Imports System.Data
Imports System.ComponentModel
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.Office.Interop
Imports System
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Partial Public Class frmcarsetBeltalio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays Nothing unless components are added to it, which is why Dispose checks it before use.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, not on the finalizer path, where
        ' other managed objects may already be gone.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whether or not disposing is True, so the base form always releases its own window
        ' resources.
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive this control's events, and rebinds them
    ''' whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents img As System.Windows.Forms.ImageList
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
    Friend WithEvents gexTree As Janus.Windows.GridEX.GridEX
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ccbDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents R2 As System.Windows.Forms.RadioButton
    Friend WithEvents R1 As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX

    ''' <summary>
    ''' These field initializers run each time the form is constructed, before InitializeComponent.
    ''' Every Mydata here receives ModulClass.adoConn and two empty strings.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(ModulClass.adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Dim ds As New DataSet
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(ModulClass.adoConn, "", "")
    Private CkAED As String
    Private GNode As TreeNode
    Public tmpID As String
    Private GroupBy As String
    Dim dr As DataRow
    Dim ck_Loaddata As Integer
    Dim ck_loadFirst As Boolean
    ''' <summary>
    ''' VB array bounds are inclusive, so (40) gives 41 slots indexed 0 to 40, and InComeAutoTime
    ''' matches that size.
    ''' </summary>
    Dim LabelTime(40) As String
    Dim InComeAutoTime(40) As String
    Dim i As Integer
    ''' <summary>
    ''' These public flags start False and can be set by the caller before the form is shown.
    ''' </summary>
    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False
    ''' <summary>
    ''' Holds three Long values, indexes 0 to 2.
    ''' </summary>
    Dim PgBar(2) As Long

    Dim ds_DataLoadObmevikBus As New DataSet
    Dim da_DataLoadObmevikBus As New Mydata(ModulClass.adoConn, "", "")
    Private YLoad As String
    Private MLoad As String
    Private PLoad As String

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, because each WithEvents
    ''' field is Nothing until it assigns the control.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
