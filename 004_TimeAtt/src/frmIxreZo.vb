' Designer half of a Windows Form holding a toolbar, a status bar, a tab page and a gradient
' panel, plus the data fields the form's code works with. The constructor builds the controls
' through InitializeComponent. Dispose releases the designer's component container before handing
' off to the base form. The datasets are each kept beside a Mydata object built from adoConn, so
' each dataset has its own data object.
Imports System.Data.SqlClient
Imports System.IO.File
Imports Microsoft.Office.Interop
Imports Janus.Windows.GridEX
Partial Public Class frmIxreZo
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' In VB the field initializers below run right after this base call and before
        ' InitializeComponent, so every Mydata object is built before any control exists.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only on an explicit Dispose, not when disposing is
        ' False.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs in both cases so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls with Handles clauses.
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

    ''' <summary>
    ''' Each DataSet here is paired with a Mydata built from adoConn and two empty strings.
    ''' </summary>
    Private ds_Navigation As New DataSet
    Private da_Navigation As New Mydata(adoConn, "", "")
    Private LoadTableMaster As New ConnLoadTableMaster
    Private ds_Table As New DataSet
    Private da_Table As New Mydata(adoConn, "", "")
    Private ds_DataLoad As New DataSet
    Private da_DataLoad As New Mydata(adoConn, "", "")
    Private CkAED As String
    Private ckEdit As Boolean
    Private ckAdd As Boolean
    Private tmpID As String
    Private da_ As New Mydata(adoConn, "", "")
    Private ckcomboEmp As Boolean
    ''' <summary>
    ''' Public and starting at 0, so code outside the form can read or set it.
    ''' </summary>
    Public Case_ As Integer = 0

End Class
