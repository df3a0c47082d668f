' Declares the controls and working state of a Windows Forms form, frmsetShift, as fields of one
' partial class. Every control field is WithEvents, so handler methods can attach to its events
' through Handles clauses, and assigning a new object to such a field moves those handlers to it.
' The private fields keep values between event calls on the same form instance. Other code that
' holds a reference to the form can read or write the public ones. The Imports make Janus edit
' controls and the shared members of clsExcel usable without qualifying them.
Imports System.Data.SqlClient
Imports System.Resources
Imports Janus.Windows.GridEX.EditControls
Imports TimeAtt.clsExcel


Partial Public Class frmsetShift
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' This is the only field here typed as an interface and not declared WithEvents, and it stays
    ''' Nothing until something assigns a container to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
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
    ''' <summary>
    ''' The toolbar, status bar, gradient panel and button bar fields use types from outside
    ''' System.Windows.Forms, so their events and properties follow those libraries rather than the
    ''' standard controls.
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
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents ButtonBar1 As Janus.Windows.ButtonBar.ButtonBar
    Friend WithEvents ButtonBarContainerControl1 As Janus.Windows.ButtonBar.ButtonBarContainerControl
    Friend WithEvents gexTree As Janus.Windows.GridEX.GridEX
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents mcc_Shifttemplate As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents mcc_PersonID As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents mccYear As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents CM2 As System.Windows.Forms.ContextMenu
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button

    ''' <summary>
    ''' The fields from here down start at their type defaults until code assigns them: strings and
    ''' the TreeNode, DataRow and Object fields at Nothing, Booleans at False, and Integers at 0.
    ''' </summary>
    Private CkAED As String
    Private ckEdit As Boolean
    Private ckAdd As Boolean
    Private GNode As TreeNode
    ''' <summary>
    ''' The public fields belong to the form's outward surface, so renaming or retyping any of them
    ''' affects every caller that sets them on an instance.
    ''' </summary>
    Public tmpID As String
    Private tmpIDCard As String
    Private GroupBy As String
    Private dr As DataRow
    Private TmpObiect As Object
    Public IDMonth As Integer
    Public ck_show As Integer
    ''' <summary>
    ''' As a Date, ckDate starts at Date.MinValue, and a caller that never sets it leaves that value
    ''' in place.
    ''' </summary>
    Public ckDate As Date
    Public tmpShift As String
    Public Ck_S As Boolean
    ''' <summary>
    ''' Because this Integer is private, only code inside frmsetShift can change it, and it reads 0
    ''' until assigned.
    ''' </summary>
    Private ID_PlateHoliday As Integer


End Class
