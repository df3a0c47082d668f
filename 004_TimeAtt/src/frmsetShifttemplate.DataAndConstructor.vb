' Holds the form's data state plus its constructor and disposal; every Mydata field is built on
' the shared adoConn when the form is created, before InitializeComponent runs.
Imports Janus.Windows.GridEX
Partial Public Class frmsetShifttemplate
    Inherits System.Windows.Forms.Form

    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Unlike the other DataSets, ds_TmpTime has no paired Mydata field.
    ''' </summary>
    Dim ds_TmpTime As New DataSet
    Dim ds_DataWork As New DataSet
    Dim da_Datawork As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' These ArrayLists are untyped, so elements must be cast when read.
    ''' </summary>
    Dim GB_Day As New ArrayList
    Dim tx_Day As New ArrayList
    Dim tx_DS As New ArrayList
    Dim tx_DB As New ArrayList
    Dim ck_cKH As New ArrayList
    Public Ck_codeMenu As String = "117"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component list is released only on explicit disposal, not when called with disposing
        ' False.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
