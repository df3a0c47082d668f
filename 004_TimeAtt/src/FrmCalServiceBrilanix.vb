' Declares a Windows Forms window with three image lists that disposes its component container and
' keeps per-instance data objects, flags and numbers.
Imports Janus.Windows.GridEX
Imports System.Data.OleDb
Imports Janus.Windows.CalendarCombo
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports VBPrintExcel.PrintExcel
Imports usexcel = Microsoft.Office.Interop.Excel

Partial Public Class FrmCalServiceBrilanix
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose (disposing True), not during
        ' finalization; the base call runs either way.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Upper bound 4 gives L five slots, indices 0 to 4, each starting at 0.
    ''' </summary>
    Dim L() As Double = New Double(4) {}

    ''' <summary>
    ''' Booleans start False, Doubles 0 and strings Nothing until code assigns them.
    ''' </summary>
    Dim ckabs As Boolean
    Dim ckleave As Boolean
    Dim ckLate As Boolean
    Dim ckBeforce As Boolean
    Dim ckprorate As Boolean
    Dim ck_ABTtel_N As Double
    Dim ck_ABnoTel_N As Double
    Dim ck_ABTtel_H As Double
    Dim ck_ABnoTel_H As Double
    Dim St_dec As String
    Dim tStrCk As String
    Dim ckcomboEmp As Boolean

End Class
