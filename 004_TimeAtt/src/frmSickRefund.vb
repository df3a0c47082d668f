' Declares the fields of a Windows Forms window and the data objects its code shares. The fields
' cover a toolbar, a status bar, two tab pages, multi-column combos, calendar combos, radio
' buttons, a GridEX grid, progress indicators and buttons. WithEvents on each control lets methods
' of the class attach to its events with Handles clauses. Creating the form runs the field
' initializers first, which build several Mydata adapters on the shared adoConn, and then
' InitializeComponent creates the controls. Dispose releases the components container and then
' hands off to the base Form.
Imports System.Data
Imports mdobler.XPCommonControls
Imports Janus.Windows.GridEX
Imports Microsoft.Office.Interop
Imports Janus
Imports System.ComponentModel
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports Janus.Windows.UI
Imports Janus.Windows.UI.CommandBars
Imports Janus.Windows.UI.Tab
Imports Microsoft.VisualBasic.CallType
Imports Janus.Windows.EditControls
Imports Janus.Windows
Imports GotXtraCC
Partial Public Class frmSickRefund
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for non-visual components. Dispose releases it only when it is not Nothing, so
    ''' every component registered in it is freed together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Toolbar backed by thirteen ToolBarButton fields. The buttons stay Nothing until
    ''' InitializeComponent has run.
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
    ''' Status bar with five panel fields. Panel 3 is declared after panels 4 and 5, which has no
    ''' effect on display order.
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
    ''' Selector combos: one stands alone and two are S/E pairs, for Emp and for Cm1. They sit
    ''' beside the rdb_All, rdb_IDEmp and rdb_Cm1 radio buttons, which act as one exclusive group if
    ''' they share a container.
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
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents img As System.Windows.Forms.ImageList
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Two calendar combos, ccb1 and ccb2, which hold date values for the handlers to read.
    ''' </summary>
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' First month, year and period trio. CCMo1 to CCMo3 and CCMN1 to CCMN3 below repeat the same
    ''' control types: a calendar combo, a multi-column combo and a plain ComboBox.
    ''' </summary>
    Friend WithEvents mccMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents ccmYear As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccmPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    ''' <summary>
    ''' Wait indicator type from the WindowsApplication2 namespace, declared next to a GotXtraCC
    ''' progress bar.
    ''' </summary>
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Janus GridEX grid. It is the only grid declared on the form.
    ''' </summary>
    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CCMo2 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents CCMo1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents CCMo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents XpGradientPanel2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents CCMN2 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents CCMN1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents CCMN3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    ''' <summary>
    ''' Second tab page. It holds plain text boxes for refund dates and a group of calendar combos,
    ''' CmmRefynY, CmmRefynM1 and CmmRefynM2.
    ''' </summary>
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel3 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents txtDateRefund As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtDateRefundYear As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CmmRefynY As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents CmmRefynM2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents CmmRefynM1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel

    ''' <summary>
    ''' Each DataSet is paired with its own Mydata object, built with adoConn and two empty strings.
    ''' Field initializers run inside the constructor before InitializeComponent, so each adapter
    ''' receives whatever adoConn holds at the moment the form is created, not when it is shown.
    ''' </summary>
    Dim ds_Navigation As New DataSet()
    Dim da_Navigation As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Shared ConnLoadTableMaster instance, created once per form along with the other fields.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet()
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Edit-state fields. The code here never assigns them, so the Booleans start False and the
    ''' strings start as Nothing until a handler sets them.
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit As Boolean
    Dim ckAdd As Boolean
    Dim tmpID As String
    ''' <summary>
    ''' Extra Mydata adapter on the same connection. It has no DataSet paired with it.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Public mode value that defaults to 0. Because it is public, a caller can set it after New
    ''' and before the form is shown.
    ''' </summary>
    Public Case_ As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, because every WithEvents
    ''' control field is Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'được cung cấp cho trình Designer Windows Form 
    'Có thể sửa đổi nó bằng cách sử dụng trình Designer Windows Form.  
    'Không sửa đổi nó bằng cách sử dụng trình soạn thảo mã.
    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call. In that case managed components are
        ' released here; on finalization this branch is skipped.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Always reached, whatever the value of disposing, so the base Form releases its window
        ' handle and child controls in both paths.
        MyBase.Dispose(disposing)
    End Sub

#Region "View Report"

#End Region
End Class
