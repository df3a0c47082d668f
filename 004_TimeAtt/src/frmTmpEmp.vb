' Declares the controls of a Windows Forms form, as one partial part of the class, together with
' the instance fields the form keeps. Every control is declared WithEvents, so handler methods can
' attach to its events with Handles clauses. The fields in the Field region take their type
' defaults (Nothing, False or 0) until code assigns them. The image lists, menus, toolbar, status
' bar, button bar and text boxes are only declared here, with no sizes, text or event wiring set.
Imports Janus.Windows.GridEX
Imports Tiger
Partial Public Class frmTmpEmp
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each of these controls reachable by any code in the same assembly, not only by
    ''' this form.
    ''' </summary>
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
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
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' The toolbar type comes from the imported Tiger namespace, while its thirteen buttons are
    ''' standard ToolBarButton instances.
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
    ''' The status bar is a NETXP control, but its five panels are standard StatusBarPanel objects.
    ''' </summary>
    Friend WithEvents StatusBar1 As NETXP.Controls.Bars.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' The gradient panel and button bar come from third-party control libraries rather than
    ''' System.Windows.Forms.
    ''' </summary>
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents ButtonBar1 As Janus.Windows.ButtonBar.ButtonBar
    Friend WithEvents ButtonBarContainerControl1 As Janus.Windows.ButtonBar.ButtonBarContainerControl
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' The text boxes form four sets of three, with the prefixes User, New, Move and Old, each
    ''' ending in _M, _H and _D.
    ''' </summary>
    Friend WithEvents txt_User_Annal_M As System.Windows.Forms.TextBox
    Friend WithEvents txt_User_Annal_H As System.Windows.Forms.TextBox
    Friend WithEvents txt_User_Annal_D As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt_New_Annal_M As System.Windows.Forms.TextBox
    Friend WithEvents txt_New_Annal_H As System.Windows.Forms.TextBox
    Friend WithEvents txt_New_Annal_D As System.Windows.Forms.TextBox
    Friend WithEvents txt_Move_Annal_M As System.Windows.Forms.TextBox
    Friend WithEvents txt_Old_Annal_M As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_Move_Annal_H As System.Windows.Forms.TextBox
    Friend WithEvents txt_Old_Annal_H As System.Windows.Forms.TextBox
    Friend WithEvents txt_Move_Annal_D As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_Old_Annal_D As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label

#Region "Field"
    ''' <summary>
    ''' Dim at class level declares Private fields, so these are visible only inside this form
    ''' class.
    ''' </summary>
    Dim im1 As Bitmap
    Dim CkAED As String '  Add Update Del
    ''' <summary>
    ''' Both Booleans start as False until code sets them.
    ''' </summary>
    Dim ckEdit As Boolean
    Dim ckAdd As Boolean
    Dim GNode As TreeNode
    ''' <summary>
    ''' tmpID is the only Public field in this region, so other forms and code outside the assembly
    ''' can read or set it, and it starts as Nothing.
    ''' </summary>
    Public tmpID As String
    Dim tmpIDCard As String
    Dim GroupBy As String
    Dim ckPic As Boolean
    Dim dr As DataRow
    ''' <summary>
    ''' This counter is an Integer starting at 0, while ck_loadFirst beside it is a Boolean starting
    ''' at False.
    ''' </summary>
    Dim ck_Loaddata As Integer
    Dim ck_loadFirst As Boolean
    ''' <summary>
    ''' Because this field is typed as Object, it accepts any value, and using its members needs a
    ''' cast or late binding.
    ''' </summary>
    Dim TmpObiect As Object

    ''' <summary>
    ''' This second bitmap is kept apart from im1, so the form can hold two images at once, and both
    ''' start as Nothing.
    ''' </summary>
    Dim im_Signature As Bitmap
    Dim dr1 As DataRow

#End Region
End Class
