' Declares the form's data-access fields, created for each new form, and a constructor that builds
' the designer controls through InitializeComponent.
Imports VB = Microsoft.VisualBasic
Imports Janus.Windows.GridEX
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports TimeAtt.ModulClass
Partial Public Class frmShiftSummer
    Inherits System.Windows.Forms.Form
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Both Mydata objects take adoConn while the form is being constructed, so adoConn must
    ''' already be set before any instance is created.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_Load As New Mydata(adoConn, "", "")
    Dim ML As New ArrayList

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
End Class
