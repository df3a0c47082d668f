' Holds the form's shared state: DataSets for navigation, detail, loading and working data, most
' paired with a Mydata object built on adoConn, plus untyped lists and a FrmShowHD instance. Field
' initializers run before the constructor body, so all of these exist before InitializeComponent
' is called.
Imports Janus.Windows
Imports Janus.Windows.GridEX
Imports System.Data.SqlClient
Imports Janus.Windows.ExplorerBar

Partial Public Class frmsetShift
    Inherits System.Windows.Forms.Form

    Dim ds_Navigation As DataSet = New DataSet
    Dim da_Navigation As Mydata = New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster

    'Bảng chi tiết
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")

    'Data dùng để load
    Dim ds_DataLoad As DataSet = New DataSet
    Dim da_DataLoad As Mydata = New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Unlike the other DataSets, this one has no paired Mydata.
    ''' </summary>
    Dim ds_TmpTime As DataSet = New DataSet
    'Data làm việc - Save - List control
    Dim ds_DataWork As DataSet = New DataSet
    Dim da_Datawork As Mydata = New Mydata(adoConn, "", "")

    ''' <summary>
    ''' These lists start empty and hold Object elements.
    ''' </summary>
    Dim GB_Day As ArrayList = New ArrayList
    Dim tx_Day As ArrayList = New ArrayList
    Dim tx_DS As ArrayList = New ArrayList
    Dim tx_DB As ArrayList = New ArrayList
    Dim ck_cKH As ArrayList = New ArrayList
    Dim frHD As FrmShowHD = New FrmShowHD
    Dim Ck_codeMenu As String = "114"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not during finalization; the base
        ' Dispose runs either way.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
