' Holds the shared state and designer-declared controls for a Windows Forms form that works with
' attendance data through SqlClient, Mydata wrappers and DataSet/DataTable buffers. Every field
' here is an instance field, so all methods of the class read and write the same buffers, dates
' and counters. The designer disposal path releases the components container before the base form.
Imports TimeAtt.Mydata
Imports System.Data.SqlClient
Imports Crystal
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmProcessAUTO
    Inherits System.Windows.Forms.Form

    Dim rk As Microsoft.Win32.RegistryKey
    Dim daCheckInOut As Data.Common.DbDataAdapter
    Dim DTCheckInOut As New DataTable
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim ds_Tmp As New DataSet
    ''' <summary>
    ''' Field initializers run during construction, before InitializeComponent in New, so both
    ''' Mydata objects are built with whatever adoConn holds when the form is created, not when it
    ''' is first shown.
    ''' </summary>
    Dim da_Tmp As New Mydata(adoConn, "", "")
    Dim da_Table As New Mydata(adoConn, "", "")

    Dim fload As String
    Dim TmpDateTime As Date
    ''' <summary>
    ''' Declared with upper bound 5, so the array has six slots, indexes 0 through 5.
    ''' </summary>
    Dim Tdate(5) As String
    ''' <summary>
    ''' A single As clause covers every name in the list, so all six are Strings that start as
    ''' Nothing.
    ''' </summary>
    Dim TmpManchineNo, TmpMemo, Tmp, Tmpiclock, Tmpiclockfreq, Tmpiclockfreq1 As String
    Dim Wingspan As Integer = 1
    Dim dr, drManch As DataRow
    Dim ID_CompanyP As String
    Dim LastTime As Date
    Dim SendEmail_Thread As Threading.Thread
    Dim tick As Integer = 0
    ''' <summary>
    ''' One Random per form is reused, because on .NET Framework new Random instances created in
    ''' quick succession can share a time-based seed and return the same sequence.
    ''' </summary>
    Dim rnd As New Random
    Dim con As String


    ''' <summary>
    ''' Declared As Object, each starts as a boxed Integer 0, so any arithmetic or comparison on
    ''' them is late-bound at run time.
    ''' </summary>
    Dim t1 As Object = 0, l1 As Object = 0, t2 As Object = 0, l2 As Object = 0, t3 As Object = 0, l3 As Object = 0
    Dim t4 As Object = 0, l4 As Object = 0, t5 As Object = 0, l5 As Object = 0, t6 As Object = 0, l6 As Object = 0
    Dim t8 As Object = 0, l8 As Object = 0, t9 As Object = 0, l9 As Object = 0, CKp As Boolean
    ''' <summary>
    ''' The As clauses split this list: the first two names are Dates and the last two are Strings.
    ''' </summary>
    Dim TmpDateTimeOUT, TmpDateTimeIn As Date, iclockAutonumber, TmpIC_Cadr As String
    Dim TYear, TMonth As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call; on the finalizer path other managed
        ' objects may already be gone, so components is left alone.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base Form always frees its own handle and resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses on these controls attach their event handlers
    ''' automatically.
    ''' </summary>
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ck2 As System.Windows.Forms.CheckBox
    Friend WithEvents ck1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents StatusBar1 As NETXP.Controls.Bars.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtManch As System.Windows.Forms.GroupBox
    Friend WithEvents txtDir As System.Windows.Forms.TextBox
    Friend WithEvents txtSur As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents txtComCode As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button

End Class
