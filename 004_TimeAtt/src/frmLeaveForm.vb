' Holds the leave form's controls and the state it keeps while open. Four of its DataSet fields
' (navigation, table, check and data-load) each come with a Mydata adapter built on the shared
' adoConn connection, and ds_TmpTime has none. The rest are flags, dates, counters and text. The
' constructor builds the controls, and Dispose frees the designer's container before the base form
' cleans up.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Web.Mail
Imports System.Security.Principal
Imports System.Net.Mail
Imports TimeAtt.MyLib


Partial Public Class frmLeaveForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles attach to whichever control instance
    ''' InitializeComponent later assigns to these fields.
    ''' </summary>
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tlbMenubar As Tiger.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton

    Dim ds_Navigation As New DataSet
    ''' <summary>
    ''' Field initializers run inside the constructor after MyBase.New and before
    ''' InitializeComponent, so adoConn is read once when each form instance is created.
    ''' </summary>
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster

    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Dim ds_ck As New DataSet
    Dim da_ck As New Mydata(adoConn, "", "")

    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")

    Dim ds_TmpTime As New DataSet

    Dim CkAED As String
    Dim ckEdit As Boolean
    Dim ckAdd As Boolean
    Dim GNode As TreeNode

    Public tmpID As String ' mã nhân viên
    Dim tmpIDCard As String ' số bảo hiểm xã hội
    Dim GroupBy As String  'nhóm làm việc của nhân viên
    Dim HP As Integer   '1: Hiện thị nhân viên theo phòng ban, khác 1: toàn bộ
    Dim dr As DataRow
    Dim ck_Loaddata As Integer    ' nạp hay chưa nạp dữ liệu
    Dim ck_loadFirst As Boolean   ' Biến kiểm tra lần nạp đầu tiên
    Dim TSD As Date
    Public ck_show As Integer = 0
    Dim tmpL As Double
    Dim tmpL2 As Double
    Dim ckcomboEmp As Boolean
    Dim StrShow_Date As String
    Dim StrShow_DateM As String
    ''' <summary>
    ''' VB array bounds are upper indices, so Lsick(2) and LABS(2) each hold three elements, indexed
    ''' 0 through 2.
    ''' </summary>
    Dim Lsick(2) As Integer
    Dim LABS(2) As Integer
    Dim ckAdd_Save As Boolean
    Dim LeaveDataTime As Integer
    Dim T_PassDate As Date
    Dim ck_processLeavSave As Boolean
    Dim Y_SumHistory As String
    Dim frLeaveNote As New frmLeaveNote
    Dim tmpL_Oldleave1 As Double
    Dim Ck_codeMenu As String = "105"
    Dim TAM_LeaveBlockDate() As DataRow
    Dim CKSumOT_LeaveOT As Boolean
    Dim Ck_LeaveTotalNoHoliday As Boolean
    Dim Tmp_TotalLeave As Integer = 0
    Dim ckApece_caseleave_1 As Boolean
    Dim Ck_onlyLeave As Boolean = False
    Dim NamePlateHoliday As String = ""
    Dim P_LeavePath As String = ""
    Public F_upload As String

    Public Sub New()
        ' MyBase.New must come first so the base Form exists before InitializeComponent creates
        ' and wires the controls.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, so managed components are released
        ' only then and not during finalization.
        If disposing Then
            ' components stays Nothing unless the designer created container-owned components, so
            ' the check avoids a null call.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whether or not disposing is True, so the base form always frees its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
