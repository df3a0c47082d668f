' Designer half of the main form: New builds the controls via InitializeComponent, and Dispose
' frees the component container before the base form disposes.
Imports System.Data.OleDb
Imports ClosedXML.Excel
Imports Janus.Windows.GridEX
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMainTelrovik
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private TA48, TA49 As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skipped when finalizing or when no container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally ensures base disposal runs even if the container's Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
