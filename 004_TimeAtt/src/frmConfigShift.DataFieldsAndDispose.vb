Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Partial Public Class frmConfigShift
    Inherits System.Windows.Forms.Form

    '*********************************************************************
    ' Dang khai bao dataset, mydata, can thiet cho thao tac voi giao dien
    '*********************************************************************
    Dim ds_Navigation As New DataSet
    ''' <summary>
    ''' Every Mydata field here is built on the same adoConn connection.
    ''' </summary>
    Private da_Navigation As New Mydata(adoConn, "", "")
    '*********************************************************************
    ' Dang khai bao dataset, mydata,connLoad can thiet cho thao tac voi Table
    '*********************************************************************
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Each DataSet is paired with its own Mydata, so navigation, table and load data are filled
    ''' and kept apart.
    ''' </summary>
    Dim ds_Table As New DataSet
    Private da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Starts False, so grid events run normally unless code sets it.
    ''' </summary>
    Dim GridExEventBypass As Boolean = False

    Dim EplusCountShift As Integer = 10

    ''' <summary>
    ''' The WithEvents control fields below are Nothing until assigned, so this call must come
    ''' before any code that uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed members are released only on an explicit Dispose; on the finalizer path they may
        ' already be collected and must not be touched.
        If disposing Then
            ' components stays Nothing when the form holds no components that need disposal, so it
            ' is checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class 'frmConfigShift
