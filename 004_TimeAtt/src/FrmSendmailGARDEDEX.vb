' Declares the designer half of a Windows Forms form: its control fields (Janus grids and combos,
' text boxes, check boxes, buttons, file dialogs, an error provider and a Crystal report control),
' its constructor and its disposal. It also declares two DataSet and Mydata pairs built over
' ModulClass.adoConn, plus a numeric process-type enum.
Imports System.Data.OleDb
Imports System.DirectoryServices
Imports System.Web.Mail
Imports Crystal
Imports System.Security.Cryptography
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmSendmailGARDEDEX
    Inherits System.Windows.Forms.Form

#Region "Khai bao bien"
    ''' <summary>
    ''' These hold the Win32 values of the WM_SYSCOMMAND message and the SC_CLOSE command code that
    ''' the message can carry in its wParam.
    ''' </summary>
    Dim WM_SYSCOMMAND As Integer = &H112
    Dim SC_CLOSE As Integer = &HF060
    ''' <summary>
    ''' In VB these initializers run right after the base constructor call, so every dataset and
    ''' adapter exists before InitializeComponent runs.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Both Mydata adapters share ModulClass.adoConn and start with empty strings for their other
    ''' two arguments.
    ''' </summary>
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Dim GetMasterData As New GetMasterData
    Dim ds As New DataSet
    Dim da As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string operations on it cannot fail with a
    ''' null reference.
    ''' </summary>
    Dim autoname As String = ""
    ''' <summary>Process types this form tests, as its siblings FrmSendmailNC and FrmSendmailfnNC do by number.</summary>
    Private Enum TypeN
        GARDEDEX = 65
        Standard = 89
    End Enum
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose; the null check covers a form whose
        ' components container was never created.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed on both paths, so its own resources are always released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive each control's events as soon as the
    ''' field is assigned.
    ''' </summary>
    Friend WithEvents odlgAttachment As System.Windows.Forms.OpenFileDialog
    Friend WithEvents erpEmailAddresses As System.Windows.Forms.ErrorProvider
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GridEX4 As Janus.Windows.GridEX.GridEX
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ccmMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cmbYear As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Txtno As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MultiColumnCombo2 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents MultiColumnCombo1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Button11 As System.Windows.Forms.Button
    ''' <summary>
    ''' This field is Public, not Friend like the others, so code outside the assembly can reach the
    ''' report control.
    ''' </summary>
    Public WithEvents cry1 As AxCrystal.AxCrystalReport
    Friend WithEvents MultiColumnCombo3 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
