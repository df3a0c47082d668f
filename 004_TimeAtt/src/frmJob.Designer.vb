Partial Class frmJob
    Inherits System.Windows.Forms.Form

    Public WithEvents tlbMenubar As Tiger.ToolBar
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents img As System.Windows.Forms.ImageList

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
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents ButtonBar1 As Janus.Windows.ButtonBar.ButtonBar
    Friend WithEvents ButtonBarContainerControl1 As Janus.Windows.ButtonBar.ButtonBarContainerControl
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Sta_showcode As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Sta_showrecord As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sta_status As System.Windows.Forms.StatusBarPanel
    Friend WithEvents txtJobCode As System.Windows.Forms.TextBox
    Friend WithEvents txt_remark As System.Windows.Forms.TextBox
    Friend WithEvents lbl_groupcode As System.Windows.Forms.Label
    Friend WithEvents lbl_personid1 As System.Windows.Forms.Label
    Friend WithEvents gexTree As Janus.Windows.GridEX.GridEX
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents C1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents C2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents XpGradientPanel4 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents gexIncom As Janus.Windows.GridEX.GridEX
    Friend WithEvents XpGradientPanel3 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents grdPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents XpGradientPanel2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents gexLeaveForm As Janus.Windows.GridEX.GridEX
    Friend WithEvents lbl_remark As System.Windows.Forms.Label
    Friend WithEvents JobCostName_1 As System.Windows.Forms.ComboBox
    Friend WithEvents JobCost_6 As System.Windows.Forms.TextBox
    Friend WithEvents JobCostName_6 As System.Windows.Forms.ComboBox
    Friend WithEvents JobCost_5 As System.Windows.Forms.TextBox
    Friend WithEvents JobCostName_5 As System.Windows.Forms.ComboBox
    Friend WithEvents JobCost_4 As System.Windows.Forms.TextBox
    Friend WithEvents JobCostName_4 As System.Windows.Forms.ComboBox
    Friend WithEvents JobCost_3 As System.Windows.Forms.TextBox
    Friend WithEvents JobCostName_3 As System.Windows.Forms.ComboBox
    Friend WithEvents JobCost_2 As System.Windows.Forms.TextBox
    Friend WithEvents JobCostName_2 As System.Windows.Forms.ComboBox
    Friend WithEvents JobCost_1 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel5 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents gexPoint As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents C3 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents ImDoc As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents gex As Janus.Windows.GridEX.GridEX
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Email As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Ck_status As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_SocialRateMoney_bydep As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_RateMoney_bydepPer12 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMachine As System.Windows.Forms.TextBox
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents gex_ShiftHcount As Janus.Windows.GridEX.GridEX
    Friend WithEvents txtJobName As System.Windows.Forms.TextBox
    Friend WithEvents pos_na As System.Windows.Forms.CurrencyManager
    Friend WithEvents pos_da As System.Windows.Forms.CurrencyManager

    Private chkPos_noEvent As Boolean = False
    Private ds_Navigation As New System.Data.DataSet
    Private da_Navigation As New Mydata(ModulClass.adoConn, "", "")
    Private ds_Table As New System.Data.DataSet
    Private da_Table As New Mydata(ModulClass.adoConn, "", "")
    Private ds_DataLoad As New System.Data.DataSet
    Private da_DataLoad As New Mydata(ModulClass.adoConn, "", "")
    Private LoadTableMaster As New ConnLoadTableMaster
    Private strCbmName(7) As String
    Private TMsg As New Msg
    Private _OtLeave As String
    Private Path_Server As String = ""
    Private DTFile As New System.Data.DataTable("file")
    Private DSFile As New System.Data.DataSet
    Private dvDoc As System.Data.DataView
End Class
