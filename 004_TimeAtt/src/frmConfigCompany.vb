' Partial form class that declares the company-settings form's designer controls, alongside three
' DataSet and Mydata pairs created on adoConn and a few private state fields; the constructor only
' builds the controls, and Dispose releases the component container before handing off to the base
' form.
Imports System.Data.OleDb
Imports Janus.Windows.GridEX
Partial Public Class frmConfigCompany
    Inherits System.Windows.Forms.Form

    Public FRTool As frmtoolsconfig

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tlbMenubar As Tiger.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton

    Private ds_Navigation As New DataSet
    ''' <summary>
    ''' Field initializers run when the form is constructed, before InitializeComponent, so adoConn
    ''' is read at that moment and must already be set.
    ''' </summary>
    Private da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    Private ds_Table As New DataSet
    Private da_Table As New Mydata(adoConn, "", "")
    Private ds_DataLoad As New DataSet
    Private da_DataLoad As New Mydata(adoConn, "", "")
    Private CkAED As String
    Private ckEdit As Boolean
    Private ckAdd As Boolean
    Private GNode As TreeNode
    Private tmpID As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose call, not when reached from the
        ' finalizer; it can be Nothing, hence the check.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs in both cases so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
