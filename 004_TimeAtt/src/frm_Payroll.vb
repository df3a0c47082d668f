' A Windows Forms partial class whose shown part builds and tears down the form's controls and
' holds its form-level state. The constructor runs InitializeComponent to create the controls
' declared below. These include a toolbar with thirteen buttons, a GridEX grid, a year combo, a
' month multi-column combo and six calendar combos. Dispose releases the designer's component
' container before the base form cleans up. The remaining fields are datasets, Mydata objects and
' flags, counters and arrays. They live as long as the form, so any method of the class can read
' and change them.
Imports System.Net.NetworkInformation
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.EventArgs
Imports System.Object
Imports Janus.Windows.GridEX
Imports System.Collections.Generic
Imports System.Math
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Partial Public Class frm_Payroll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers run before this body, so the DataSets and Mydata objects already exist
    ''' when InitializeComponent runs; until it runs, every WithEvents control field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, not from the finalizer, so the
        ' managed component container is released only on that path.
        If disposing Then
            ' Components stays Nothing when the designer created nothing that needs the container,
            ' so the check avoids a null reference.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to these controls' events through Handles
    ''' clauses; reassigning a field moves those handlers to the new control.
    ''' </summary>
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
    Friend WithEvents gexTree As Janus.Windows.GridEX.GridEX
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents MccYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents mccMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents G1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' C1 to C6 are six separate date pickers; any code reading dates must take each one by name,
    ''' since they are not kept in a collection.
    ''' </summary>
    Friend WithEvents C4 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents C3 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents C2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents C1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C6 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents C5 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label1 As System.Windows.Forms.Label

    Dim ds_Navigation As New DataSet()
    ''' <summary>
    ''' Each Mydata is built with the value adoConn holds when the form is constructed, so that
    ''' connection must be set before any instance of this form is created.
    ''' </summary>
    Dim da_Navigation As New Mydata(adoConn, "", "")

    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As DataSet = New DataSet()
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim ds As DataSet = New DataSet()
    Dim ds_DataLoad As DataSet = New DataSet
    Dim da_DataLoad As Mydata = New Mydata(adoConn, "", "")
    Private CkAED As String
    Dim GNode As TreeNode
    Public tmpID As String

    Private GroupBy As String
    Dim dr As DataRow
    ''' <summary>
    ''' Ck_Loaddata starts at 0 and ck_loadFirst at False until a method assigns them.
    ''' </summary>
    Dim ck_Loaddata As Integer
    Dim ck_loadFirst As Boolean
    ''' <summary>
    ''' A VB array declared with bound 40 has 41 slots, indexes 0 to 40, and each starts as Nothing.
    ''' </summary>
    Dim LabelTime(40) As String
    Dim InComeAutoTime(40) As String
    ''' <summary>
    ''' This counter is shared at form level, so two methods that loop on it at once would overwrite
    ''' each other's position.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Both flags are Public and start False, so code outside the form can read or set them.
    ''' </summary>
    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False
    ''' <summary>
    ''' PgBar holds three Long values, indexes 0 to 2, all starting at 0.
    ''' </summary>
    Dim PgBar(2) As Long
    ''' <summary>
    ''' YLoad, MLoad and PLoad start as Nothing rather than empty strings until something assigns
    ''' them.
    ''' </summary>
    Private YLoad As String
    Private MLoad As String
    Private PLoad As String

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
End Class
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
