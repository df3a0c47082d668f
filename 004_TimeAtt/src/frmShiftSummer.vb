' Declares part of a Windows Forms form, importing chart and Janus grid types, with three private
' fields.
Option Explicit On
Imports System.Drawing.Color
Imports System.Windows.Forms.DataVisualization.Charting
Imports Janus.Windows.GridEX
Partial Public Class frmShiftSummer
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Dim ckOldData As Boolean
    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until assigned or ReDim'd, and indexing it
    ''' earlier throws.
    ''' </summary>
    Dim M() As String

End Class
