' Declares the controls and working fields of a Windows Forms dialog as one part of a partial
' class. The dialog has a toolbar, a status bar, a gradient panel, group boxes, a multi-column
' combo and a run of numbered group boxes, each holding a check box and text boxes. Class-level
' fields hold state that any method of the class can share, and two public fields can be read or
' set from outside the form.
Imports System.Data.SqlClient
Imports System.Web.HttpUtility
Imports System.Management
Partial Public Class frmsetShifttemplate
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents ties any Handles clause to whatever control the field currently holds, so
    ''' assigning a new control to one of these fields moves its handlers to the new instance.
    ''' </summary>
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' The toolbar comes from a third-party library, and thirteen standard toolbar buttons are
    ''' declared for it.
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
    ''' The status bar type comes from the NETXP library and is declared with five standard panels;
    ''' their numbering does not follow declaration order.
    ''' </summary>
    Friend WithEvents StatusBar1 As NETXP.Controls.Bars.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The multi-column combo comes from the Janus GridEX edit controls.
    ''' </summary>
    Friend WithEvents mccYear As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The numeric suffix links the controls of one slot: gbNN holds ckHNN, txNN, txtDSNN and,
    ''' where declared, txtDBNN, so renaming or renumbering one slot means updating all of its
    ''' fields together.
    ''' </summary>
    Friend WithEvents gb37 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH37 As System.Windows.Forms.CheckBox
    Friend WithEvents tx37 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS37 As System.Windows.Forms.TextBox
    Friend WithEvents txtDB37 As System.Windows.Forms.TextBox
    Friend WithEvents gb36 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH36 As System.Windows.Forms.CheckBox
    Friend WithEvents tx36 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS36 As System.Windows.Forms.TextBox
    Friend WithEvents txtDB36 As System.Windows.Forms.TextBox
    Friend WithEvents gb34 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH34 As System.Windows.Forms.CheckBox
    Friend WithEvents tx34 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS34 As System.Windows.Forms.TextBox
    Friend WithEvents txtDB34 As System.Windows.Forms.TextBox
    Friend WithEvents gb33 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH33 As System.Windows.Forms.CheckBox
    Friend WithEvents tx33 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS33 As System.Windows.Forms.TextBox
    Friend WithEvents txtDB33 As System.Windows.Forms.TextBox
    Friend WithEvents gb32 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH32 As System.Windows.Forms.CheckBox
    Friend WithEvents tx32 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS32 As System.Windows.Forms.TextBox
    Friend WithEvents txtDB32 As System.Windows.Forms.TextBox
    Friend WithEvents gb31 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH31 As System.Windows.Forms.CheckBox
    Friend WithEvents tx31 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS31 As System.Windows.Forms.TextBox
    Friend WithEvents txtDB31 As System.Windows.Forms.TextBox
    Friend WithEvents gb30 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH30 As System.Windows.Forms.CheckBox
    Friend WithEvents tx30 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS30 As System.Windows.Forms.TextBox
    Friend WithEvents txtDB30 As System.Windows.Forms.TextBox
    Friend WithEvents gb29 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH29 As System.Windows.Forms.CheckBox
    Friend WithEvents tx29 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS29 As System.Windows.Forms.TextBox
    Friend WithEvents txtDB29 As System.Windows.Forms.TextBox
    Friend WithEvents gb35 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH35 As System.Windows.Forms.CheckBox
    Friend WithEvents tx35 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS35 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' A class-level Dim is private to the form. In "ckEdit, ckAdd As Boolean" one As clause types
    ''' both names, so both are Boolean and start as False.
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit, ckAdd As Boolean
    ''' <summary>
    ''' This TreeNode reference is Nothing until assigned, and reading a member before assignment
    ''' throws NullReferenceException.
    ''' </summary>
    Dim GNode As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' Both names share the String type and start as Nothing.
    ''' </summary>
    Dim tmpID, tmpIDCard As String
    Dim GroupBy As String
    ''' <summary>
    ''' This DataRow reference starts as Nothing, so code must assign a row before reading its
    ''' columns.
    ''' </summary>
    Dim dr As DataRow

    ''' <summary>
    ''' Because the field is typed Object, using members of a specific type needs a cast or late
    ''' binding.
    ''' </summary>
    Private TmpObiect As Object

    ''' <summary>
    ''' These public fields can be set by other code before the form is shown or read after it
    ''' closes; tmpShift starts as Nothing and Ck_S as False.
    ''' </summary>
    Public tmpShift As String
    Public Ck_S As Boolean

End Class
