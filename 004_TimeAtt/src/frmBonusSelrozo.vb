Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Janus.Windows.CalendarCombo
Imports Janus.Windows.GridEX
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmBonusSelrozo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for designer-created non-visual components. It is disposed together with the form
    ''' in Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declaring controls WithEvents is what lets handlers use Handles clauses. Assigning a new
    ''' object to one of these fields detaches its handlers from the old object and attaches them to
    ''' the new one.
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
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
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
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu

    Dim ds_Navigation As DataSet = New DataSet
    ''' <summary>
    ''' Field initializers run when the form is constructed, before InitializeComponent, so each
    ''' Mydata here receives whatever adoConn holds at that moment. Reassigning adoConn later does
    ''' not change the reference these adapters were given.
    ''' </summary>
    Dim da_Navigation As Mydata = New Mydata(adoConn, "", "")
    'Đối tượng dùng để nối với table M_Table trong DB
    'Để ý phần lớn các thao tác như edit, delete, add của form đều sủ dụng đối tượng này
    'Không cần phải định nghĩa từng Adapter riêng rẻ cho từng Table mà thông qua đói tượng M_Table
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    'Khao bao cac bien, cac DataSet, Dataadapter
    Dim ds_DataLoad As DataSet = New DataSet
    Dim da_DataLoad As Mydata = New Mydata(adoConn, "", "")

    Dim CkAED As String
    Dim ckEdit As Boolean
    Dim ckAdd As Boolean
    Dim tmpID As String
    Dim da_ As Mydata = New Mydata(adoConn, "", "")
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' This single DataTable lives for the whole lifetime of the form rather than being created for
    ''' each operation.
    ''' </summary>
    Dim dt As New DataTable
    'Đối tượng dùng để nối với table Users trong DB
    'Để ý phần lớn các thao tác như edit, delete, add của form đều sủ dụng đối tượng này
    'Không cần phải định nghĩa từng Adapter riêng rẻ cho từng Table mà thông qua đói tượng M_Table
    Private daPosition As New Mydata(adoConn, "", "")
    Dim Str_Topic As String
    Private DB_PersentBonus As Double ' Phần thưởng chuyên cần được thưởng theo %

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs. Handles clauses on
    ''' WithEvents fields attach only when the designer code assigns the field, so none of those
    ''' handlers can fire before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True. On the finalizer path they
        ' are left alone, because they may already have been finalized.
        If disposing Then
            ' components is Nothing when the designer created no component that needs a container,
            ' so it is checked before Dispose.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether disposing is True or False, so the base Form still releases
        ' its window handle and its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
