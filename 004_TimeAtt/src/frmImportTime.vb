' Partial form class holding designer-managed control fields plus the data and state fields for
' the form, with a constructor that builds the controls and a Dispose override that releases the
' designer component container. Four DataSet fields are each paired with a Mydata instance, and
' all four Mydata instances are created over the same ModulClass.adoConn connection.
Imports Tiger.Report.XlsReportBuilder
Imports Janus.Windows
Imports System.Data.SqlClient
Imports System.Data.DataTableExtensions
Imports System.ComponentModel
Imports Tiger.Report.Conditions
Imports FileHelpers
Imports Utility.LinqToExcel
Imports ClosedXML.Excel

Partial Public Class frmImportTime
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' In VB, field initializers run right after MyBase.New and before InitializeComponent, so the
    ''' DataSet and Mydata fields already exist when the controls are built.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False on the finalizer path, where the managed components must not be
        ' touched; the Nothing check covers a form whose container was never created.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Dispose always runs, whatever the value of disposing, so the form's own handle
        ' is still released.
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; assigning a new instance moves the
    ''' handlers to it.
    ''' </summary>
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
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
    Friend WithEvents ButtonBar1 As Janus.Windows.ButtonBar.ButtonBar
    Friend WithEvents ButtonBarContainerControl1 As Janus.Windows.ButtonBar.ButtonBarContainerControl
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Private im1 As Bitmap
    Private ckPic As Boolean
    ''' <summary>
    ''' Each DataSet and Mydata pair is a separate instance, so filling one DataSet leaves the
    ''' others untouched, even though every adapter receives the same connection object.
    ''' </summary>
    Private ds_Navigation As DataSet = New DataSet
    Private da_Navigation As Mydata = New Mydata(ModulClass.adoConn, "", "")
    Private ds_Tmp As DataSet = New DataSet
    Private da_Tmp As Mydata = New Mydata(ModulClass.adoConn, "", "")
    Private LoadTableMaster As ConnLoadTableMaster = New ConnLoadTableMaster
    Private ds_Table As DataSet = New DataSet
    Private da_Table As Mydata = New Mydata(ModulClass.adoConn, "", "")
    Private ds_DataLoad As DataSet = New DataSet
    Private da_DataLoad As Mydata = New Mydata(ModulClass.adoConn, "", "")

    ''' <summary>
    ''' These edit and record fields start as Nothing, False or the default DateTime until code
    ''' assigns them.
    ''' </summary>
    Private CkAED As String
    Private ckEdit As Boolean
    Private ckAdd As Boolean
    Private GNode As TreeNode
    Private tmpID As String
    Private TmpIC_Cadr As String
    Private TmpDateTime As DateTime
    ''' <summary>
    ''' Tdate(5) declares six elements, indexed 0 through 5.
    ''' </summary>
    Private Tdate(5) As String
    Private TmpManchineNo As String
    Private TmpMemo As String

    ''' <summary>
    ''' ckbreak starts False, and Ck_codeMenu starts as "123".
    ''' </summary>
    Private ckbreak As Boolean = False
    Private Ck_codeMenu As String = "123"
    ''' <summary>
    ''' Both connExecute fields start as Nothing, so they must be assigned before any member is
    ''' called on them.
    ''' </summary>
    Private cExecute_Select As connExecute = Nothing
    Private cExecute_insert As connExecute = Nothing

    Private TmpDateTimeOUT As DateTime
    Private TmpDateTimeIn As DateTime
    ''' <summary>
    ''' The t and l pairs are numbered 1 to 6, 8 and 9; each is typed Object and starts as a boxed
    ''' Integer 0, so arithmetic on them is resolved by late binding at run time.
    ''' </summary>
    Private t1 As Object = 0
    Private l1 As Object = 0
    Private t2 As Object = 0
    Private l2 As Object = 0
    Private t3 As Object = 0
    Private l3 As Object = 0
    Private t4 As Object = 0
    Private l4 As Object = 0
    Private t5 As Object = 0
    Private l5 As Object = 0
    Private t6 As Object = 0
    Private l6 As Object = 0
    Private t8 As Object = 0
    Private l8 As Object = 0
    Private t9 As Object = 0
    Private l9 As Object = 0

#End Region

End Class
