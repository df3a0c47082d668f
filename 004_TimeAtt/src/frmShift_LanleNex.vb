' Declares the designer-managed half of a form: its controls, the constructor that builds them,
' and the Dispose override that releases them. It also holds form-level data fields: DataSets,
' each paired with a Mydata object, plus a few Boolean and String flags. Every Mydata object is
' created on the shared adoConn when the form is instantiated. Field initializers run before the
' constructor body, so adoConn must already exist before any instance of this form is created.
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.CommandBars
Imports System.Data.OleDb
Imports System.Resources
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient

Partial Public Class frmShift_LanleNex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any code touches the WithEvents control fields, since
    ''' they stay Nothing until it creates them; the data fields further down have already been
    ''' initialized by the time this line runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when the designer placed nothing that needs the container,
            ' so the check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths and after the container is released; Form's own Dispose
        ' also disposes the child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these as WithEvents lets Handles clauses in the other half of the class bind to
    ''' their events; the thirteen buttons belong to this toolbar.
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
    ''' The status bar's five panels are declared out of numeric order; their on-screen order comes
    ''' from InitializeComponent, not from these declarations.
    ''' </summary>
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
    ''' <summary>
    ''' These Janus multi-column combos show several columns in their drop-down lists; the S and E
    ''' prefixes pair them up, with one S and one E combo each for Emp and Cm1.
    ''' </summary>
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' These three radio buttons sit beside the combos in the same panel.
    ''' </summary>
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Janus calendar combos for picking dates, alongside the month combo, year calendar and period
    ''' drop-down below.
    ''' </summary>
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents mccMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents ccmYear As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccmPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel4 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents img As System.Windows.Forms.ImageList
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The check box numbering does not follow declaration order, so find a box by its name rather
    ''' than by its position in this list.
    ''' </summary>
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents Checkbox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents ckABS As System.Windows.Forms.CheckBox
    Friend WithEvents CkShift As System.Windows.Forms.CheckBox
    Friend WithEvents CK48 As System.Windows.Forms.CheckBox
    Friend WithEvents ckLate As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' ckLateC is a TextBox, not a CheckBox, despite the ck prefix; the same holds for Ckmintue and
    ''' txt_48, so read their Text property, not Checked.
    ''' </summary>
    Friend WithEvents ckLateC As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Ckmintue As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_48 As System.Windows.Forms.TextBox
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX

    ''' <summary>
    ''' Each DataSet here has its own Mydata object, and all of them are built on the same adoConn
    ''' when the form is constructed, not when it loads.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' LoadTableMaster is created together with the form and lives as long as the form does.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster()
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' CkAED starts as Nothing, and ckEdit and ckAdd start as False, until handlers in the other
    ''' half of the class set them.
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit, ckAdd As Boolean
    ''' <summary>
    ''' tmpID also starts as Nothing; in VB, comparing it with = treats Nothing as an empty string.
    ''' </summary>
    Dim tmpID As String
    ''' <summary>
    ''' A fourth Mydata object on the same adoConn, created separately from the three DataSet pairs
    ''' above.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Private, unlike the Friend control fields, and False until set; it is reachable only from
    ''' within this class.
    ''' </summary>
    Private ckcomboEmp As Boolean
End Class
