' Declares the report form's controls and the state it keeps: datasets, data helpers built on
' adoConn, and fixed-size arrays. The constructor builds the designer controls and then fixes the
' window size. Dispose releases the designer's component container before the base form cleans up.
Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox

    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Field initializers run when the form is constructed, so adoConn is read at that moment.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim dr As DataRow
    ''' <summary>
    ''' VB bounds are upper indexes, so each of these three arrays has four slots, 0 to 3.
    ''' </summary>
    Dim _Group(3) As String
    Dim _NGroup(3) As Integer
    Dim _SGroup(3) As Integer
    Public rpt_Name As String
    Public Case_ As Integer
    Dim NEmp As Integer
    Public ds_ As New DataSet
    Public ck(20) As Boolean
    ''' <summary>
    ''' Holds 31 rows (0 to 30) by 4 columns (0 to 3).
    ''' </summary>
    Dim S_W(30, 3) As String
    Dim _TorE As String
    Dim ccName(20) As String
    Public drCompanySetup As DataRow

#Region "code In Form "
    Public TmpS As String
    Public Code_Report As String = ""
    Public C_Name As String = ""
#End Region

#Region "Table Working Period"
    Dim ds_wp As New DataSet
    Dim da_wp As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' An upper bound of 31 gives 32 slots, so indexes 1 to 31 can be used directly and slot 0 is
    ''' left spare.
    ''' </summary>
    Dim D(31) As String
    Dim tmpSD(31) As String
    Dim H(31) As Boolean
    Dim OT(31) As Integer
    Dim ck_Shift As String
    Dim ck_ShiftLine1 As String
    Dim ShiftEmp As DataRow
    Dim Shifttemplate As DataRow

#End Region

    Public Sub New()
        InitializeComponent()
        ' These are set after InitializeComponent, so they override any size the designer applied.
        Me.Width = 560
        Me.Height = 365
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose; the finalizer path skips
        ' them.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
