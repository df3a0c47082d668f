' Holds the declarations for a Windows form built around two Janus grids, a period combo box and
' five multi-column combos, plus the cleanup of its component container. Each instance also
' creates its own dataset and data helper, and keeps public fields that other code can read or set
' while the form is open.
Option Strict Off
Option Explicit On

Imports TimeAtt.clsGrid
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Janus.Windows.GridEX
Imports TimeAtt.clsConvertNumberToWord
Imports excel = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not during finalization, but the
        ' base class is always disposed.
        If disposing Then
            ' The container stays Nothing until something assigns it, so this check keeps Dispose
            ' from failing in that case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents gexIncom As Janus.Windows.GridEX.GridEX
    Friend WithEvents gexDec As Janus.Windows.GridEX.GridEX
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ccmPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm5 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm4 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm3 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm2 As Janus.Windows.GridEX.EditControls.MultiColumnCombo

    ''' <summary>
    ''' These initializers run once per form instance, before the constructor body, so the shared
    ''' connection adoConn must already be set when the form is created.
    ''' </summary>
    Dim LoadTableMaster As ConnLoadTableMaster = New ConnLoadTableMaster
    ''' <summary>
    ''' The dataset is public, so code outside the form can fill or read the same tables.
    ''' </summary>
    Public ds_Table As New DataSet()
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")

    Public Y_ As Date
    Public M_ As String
    Public P_ As String
    Public Wh As String

    Public Case_ As Integer
    Public CFU As Integer
    ''' <summary>
    ''' The text field starts empty and the flag starts False until other code sets them.
    ''' </summary>
    Public Mtxt As String = ""
    Public ckTr As Boolean = False

    ''' <summary>
    ''' Every WithEvents control field stays Nothing until InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
    Enum E_TigerTypeCase
        ' The numbers the installations store for these cases are not in the sources. Each member
        ' holds a value that no setting takes, so its branch stays off until the real number is
        ' written here.
        ORChids_Belbelio = -1
    End Enum
End Class
