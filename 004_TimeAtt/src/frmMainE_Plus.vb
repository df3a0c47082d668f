' Holds the designer-managed half of a partial Windows Forms window. It declares menu items,
' separators and two Boolean flags, and releases the designer's component container on disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMainE_Plus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The constructor builds the form's controls through InitializeComponent, so the menu fields
    ''' below are only usable after this call.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if releasing the components
        ' throws.
        Try
            ' When disposing is False, the call comes from finalization, so the managed components
            ' are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' WithEvents lets handlers in this partial class bind to these menu items with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents TA4_4_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TAR4_15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TAR5_8 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents TA2_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TAR16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TAR6_5 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Both flags start as False until code assigns them.
    ''' </summary>
    Dim TA48 As Boolean
    Dim TA49 As Boolean

End Class
