' Declares the form's paired DataSet and Mydata fields, each Mydata built from adoConn with two
' empty strings as the form is created; the constructor only builds the designer controls.
Partial Public Class frmDiligent
    Inherits System.Windows.Forms.Form

    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")

    Dim ds_Position As New DataSet
    Dim da_Position As New Mydata(adoConn, "", "")

    Dim da_ As New Mydata(adoConn, "", "")

    Dim Ck_codeMenu As String = "135"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when the designer created no disposable component, so this
            ' check avoids calling Dispose on Nothing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
