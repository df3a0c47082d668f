Imports System.Data.OleDb
Imports System.Management
Imports System.Net.Mail

Imports Ionic.Zip
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports Janus.Windows.ExplorerBar
Imports GotDotNet.XPTaskBar


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' components stays Nothing when the designer added no components, so it is checked
            ' before use.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MultiColumnCombo2 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents MultiColumnCombo1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ccmMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cmbYear As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Txtno As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents MultiColumnCombo3 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents mccPosition As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label

    Dim cExecute As connExecute = New connExecute("")
    Dim sql As String
    ''' <summary>
    ''' In VB.NET, a single As clause types every name in the list, so perid and chksetnamet are
    ''' both String.
    ''' </summary>
    Dim perid, chksetnamet As String

    Public LeaveLevel As String
    ''' <summary>
    ''' result starts as Nothing, unlike the DataSets created with New, so it must be assigned
    ''' before any member is used.
    ''' </summary>
    Dim result As DataSet
    Dim ds As New DataSet
    ''' <summary>
    ''' adoConn is read when the form instance is created, because field initializers run before the
    ''' constructor body and InitializeComponent, so it must already be set by then.
    ''' </summary>
    Dim da As Mydata = New Mydata(adoConn, "", "")
    ''' <summary>
    ''' These fields are Public, so code outside the form can read or replace them.
    ''' </summary>
    Public ds_table As New DataSet
    Public ds_ As New DataSet
    Public PersonID As Integer
    Public StrToHeadFile As String

    ''' <summary>
    ''' VB array bounds are upper limits, so drI and drD each hold 22 elements, indexed 0 to 21.
    ''' </summary>
    Dim drI(21) As Integer
    Dim drD(21) As Integer
    ''' <summary>
    ''' Each As clause covers only the names before it, so HP is an Integer and L1 is a String.
    ''' </summary>
    Public HP As Integer, L1 As String
    Public Lsummer As Double, LOT As String
    Public Year_Leave4 As String
    Public dr1 As DataRow
    Public TypeProcessSalary As String = ""

    Dim da_DataLoad As Mydata = New Mydata(adoConn, "", "")
    Dim ds_DataLoad As DataSet = New DataSet

    Dim dslate As DataSet = New DataSet
    Dim dalate As Mydata = New Mydata(adoConn, "", "")
    Dim dac As Mydata = New Mydata(adoConn, "", "")
    Dim dachk As Mydata = New Mydata(adoConn, "", "")
    Dim dschk As DataSet = New DataSet
    Dim dachksummer As Mydata = New Mydata(adoConn, "", "")
    Dim dschksummer As DataSet = New DataSet
    Dim ds1 As DataSet = New DataSet

    Dim dsmy As DataSet = New DataSet

    Dim strmal As String
    Dim getmaster As GetMasterData = New GetMasterData()

    ''' <summary>
    ''' Controls exist only after InitializeComponent runs, and the field initializers above have
    ''' already run by this point.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
