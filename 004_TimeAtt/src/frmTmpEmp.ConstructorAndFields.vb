' Builds the form's designer controls, releases the designer component container on dispose, and
' declares form-wide fields: DataSet and Mydata pairs built on the shared adoConn connection, a
' table loader, a helper form and small fixed-size arrays.
Partial Public Class frmTmpEmp
    Inherits System.Windows.Forms.Form

    Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer components are released only when disposing is true, while the base Dispose
        ' always runs.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Khai bao bien chung"
    Dim ds_Navigation As New DataSet
    ''' <summary>
    ''' adoConn is read when the form is created, so each Mydata receives whatever adoConn holds at
    ''' that moment.
    ''' </summary>
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    Dim ds_TmpTime As New DataSet
    Dim da_SP As New Mydata(adoConn, "", "")
    Dim ds_SP As New DataSet
    Public ckshow As Integer = 0
    Dim ds_D As New DataSet
    Dim da_D As New Mydata(adoConn, "", "")
    Dim frHD As New FrmShowHD
    Dim Ck_codeMenu As String = "101"
    Dim AddyearSummer As Integer = 0
    ''' <summary>
    ''' VB arrays declare their upper bound, so 21 gives 22 elements, indices 0 through 21.
    ''' </summary>
    Dim drI(21) As Integer
    Dim drD(21) As Integer
    Dim Ds_Dx As New DataSet
    Dim da_Dx As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' The bound 2 gives three dates, indices 0 through 2.
    ''' </summary>
    Dim T_Year(2) As Date
#End Region

End Class
