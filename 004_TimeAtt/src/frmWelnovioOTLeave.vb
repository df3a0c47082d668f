' Declares a Windows Forms form holding tab pages, grids, check boxes, a context menu, a dataset,
' a data adapter on the shared connection ModulClass.adoConn, and fixed status text fields. The
' constructor runs InitializeComponent before the form is used, and Dispose releases the component
' container before the base form cleans up.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Excel = Microsoft.Office.Interop.Excel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWelnovioOTLeave
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The component container is released only on an explicit dispose and only if it was
            ' created; on the finalizer path (disposing False) managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes sure the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents GridEX4 As Janus.Windows.GridEX.GridEX
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents GridEX5 As Janus.Windows.GridEX.GridEX
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents GridEX6 As Janus.Windows.GridEX.GridEX
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem

    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New System.Data.DataSet
    ''' <summary>
    ''' As a field initializer this reads ModulClass.adoConn when the form object is created, before
    ''' InitializeComponent runs in the constructor.
    ''' </summary>
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Each numbered field holds its own name with a space before the trailing digit, e.g.
    ''' รอคนอนุมัติคนที่1 holds "รอคนอนุมัติคนที่ 1".
    ''' </summary>
    Private รอคนอนุมัติคนที่1 As String = "รอคนอนุมัติคนที่ 1"
    Private รอคนอนุมัติคนที่2 As String = "รอคนอนุมัติคนที่ 2"
    Private รอคนอนุมัติคนที่3 As String = "รอคนอนุมัติคนที่ 3"
    Private รอคนอนุมัติคนที่4 As String = "รอคนอนุมัติคนที่ 4"
    Private รอคนอนุมัติคนที่5 As String = "รอคนอนุมัติคนที่ 5"
    Private รอคนอนุมัติคนที่6 As String = "รอคนอนุมัติคนที่ 6"

    ''' <summary>
    ''' These four hold exactly their own names, while the numbered fields from คนอนุมัติที่1 on
    ''' again add a space before the digit.
    ''' </summary>
    Private อนุมัติแล้ว As String = "อนุมัติแล้ว"
    Private ไม่อนุมัติ As String = "ไม่อนุมัติ"
    Private รอหัวหน้าอนุมัติ As String = "รอหัวหน้าอนุมัติ"
    Private รอบุคคลอนุมัติ As String = "รอบุคคลอนุมัติ"
    Private คนอนุมัติที่1 As String = "คนอนุมัติที่ 1"
    Private คนอนุมัติที่2 As String = "คนอนุมัติที่ 2"
    Private คนอนุมัติที่3 As String = "คนอนุมัติที่ 3"
    Private คนอนุมัติที่4 As String = "คนอนุมัติที่ 4"
    Private คนอนุมัติที่5 As String = "คนอนุมัติที่ 5"
    Private คนอนุมัติที่6 As String = "คนอนุมัติที่ 6"
    Public case_ As Integer = 0
    Public F_upload As String
    Private Path_incom As String = ""

End Class
