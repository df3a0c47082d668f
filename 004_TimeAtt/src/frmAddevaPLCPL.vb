' Declares the fields and lifetime handling of a Windows Forms dialog: the control fields the rest
' of the partial class works with, the data-access objects and working state it keeps between
' calls, its disposal and its constructor. Every control field is declared WithEvents, so handlers
' written with Handles clauses bind to whatever object the field currently holds. Field
' initializers run when the form is constructed, before the constructor body calls
' InitializeComponent, so the three Mydata objects are built from ModulClass.adoConn at that
' moment. Dispose releases the components container and then always hands off to the base Form.
Imports System.Data.SqlClient
Imports TimeAtt.DataSet_Report
Imports System.Math
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports Janus.Windows.GridEX
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class frmAddevaPLCPL
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed objects are touched only when disposing is True, which is the call made through
        ' Dispose(); on the finalizer path the container is left alone.
        If disposing Then
            ' components stays Nothing when the form never created a container, so this check
            ' avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths, so the base Form always does its own cleanup, and only after the
        ' container has been released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a different object to any WithEvents field detaches the Handles-bound handlers
    ''' from the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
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
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GridEX4 As Janus.Windows.GridEX.GridEX
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These identifiers contain Thai letters, which VB accepts; every reference to them must match
    ''' character for character.
    ''' </summary>
    Friend WithEvents GroupByผToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupByผประเมนToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupByผถกประเมนToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Ch2 As System.Windows.Forms.CheckBox
    Friend WithEvents Ch1 As System.Windows.Forms.CheckBox
    Friend WithEvents Ch3 As System.Windows.Forms.CheckBox
    Friend WithEvents ccmMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cmbYear As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' The unqualified TextBox resolves through a project-level import, because this file imports
    ''' no System.Windows.Forms namespace of its own.
    ''' </summary>
    Friend WithEvents Txtno As TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label

    ''' <summary>
    ''' All three Mydata instances are given the ModulClass.adoConn value read when the form is
    ''' constructed, so that connection must already be set up before the form is created.
    ''' </summary>
    Dim daCom As New Mydata(ModulClass.adoConn)
    Dim dsCOM As New DataSet
    Dim dnaviewgrid4 As New DataView
    ''' <summary>
    ''' Declared without New, so it is Nothing until assigned, unlike dnaviewgrid4, which starts as
    ''' an empty DataView; it must be assigned before any member is used.
    ''' </summary>
    Dim dv_person As DataView
    Dim da As New Mydata(ModulClass.adoConn)
    ''' <summary>
    ''' Double fields start at 0, so code that reads them before assignment gets 0 rather than an
    ''' error.
    ''' </summary>
    Private perphl As Double
    Private perold As Double
    Private loadchk As Double
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn)
    ''' <summary>
    ''' String fields start as Nothing, not an empty string; VB's = comparison treats Nothing as
    ''' equal to "", but calling a method on one throws.
    ''' </summary>
    Private CkAED As String
    Dim LoadTableMaster As New ConnLoadTableMaster
    Private GroupBy As String
    Private chkpl As String
    Private CkCmb2NameT As String
    Private checkcase As String
    Private cplsql As String
    Private ckcomboEmp As Boolean
    Private per1 As Double
    Private per2 As Double
    Private per3 As Double
    Dim grd_id As Double
    Dim Pev_id As Double
    Dim Plast_id As Double
    ''' <summary>
    ''' Public, so code outside the form can read or replace this DataSet.
    ''' </summary>
    Public ds_ As New DataSet
    ''' <summary>
    ''' VB array bounds give the upper index, so ck holds 21 flags, indices 0 through 20, all False
    ''' at start.
    ''' </summary>
    Public ck(20) As Boolean
    ''' <summary>
    ''' Holds 31 rows by 4 columns of strings (indices 0 to 30 and 0 to 3), each Nothing until
    ''' written.
    ''' </summary>
    Dim S_W(30, 3) As String

    ''' <summary>
    ''' The field initializers above have already run by the time this body executes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
