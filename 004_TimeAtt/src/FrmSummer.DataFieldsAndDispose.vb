' Keeps the form's per-instance working state: datasets paired with Mydata objects built on
' adoConn, a ConnLoadTableMaster instance, array lists and integer flags. It also defines the
' constructor and Dispose override. Every field is created or zeroed when the form is constructed,
' so each form starts empty.
Imports System.Data.SqlClient
imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.office.Interop.Excel
Imports System.Data
Imports System.Management
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports Janus.Windows.GridEX
Imports Ionic.Zip
Imports Newtonsoft
Imports Newtonsoft.Json
Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

#Region "New Code 11-02-2019"


    Dim ds_Navigation As DataSet = New DataSet()
    ''' <summary>
    ''' Instance field initializers run inside the constructor before InitializeComponent, so
    ''' adoConn must already be available whenever a FrmSummer is created.
    ''' </summary>
    Dim da_Navigation As Mydata = New Mydata(adoConn, "", "")

    Dim ds_Table As DataSet = New DataSet()
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim da_ As Mydata = New Mydata(adoConn, "", "")
    Dim LoadTableMaster As ConnLoadTableMaster = New ConnLoadTableMaster()

    Dim AGS As ArrayList = New ArrayList()
    Dim AGE As ArrayList = New ArrayList()

    Dim T_1 As ArrayList = New ArrayList()
    Dim T_2 As ArrayList = New ArrayList()
    Dim T_3 As ArrayList = New ArrayList()
    Dim T_4 As ArrayList = New ArrayList()
    Dim T_5 As ArrayList = New ArrayList()

    Dim T_6 As ArrayList = New ArrayList()
    Dim T_7 As ArrayList = New ArrayList()
    Dim T_8 As ArrayList = New ArrayList()
    Dim T_9 As ArrayList = New ArrayList()
    Dim T_10 As ArrayList = New ArrayList()
    Dim T_111 As ArrayList = New ArrayList()
    Dim T_112 As ArrayList = New ArrayList()

    Dim CkShiftClass As Integer = 0
    Dim IDClass As Integer = 0


#End Region

    Dim ML As ArrayList = New ArrayList()
    Private Ck_codeMenu As String = "140"
    Public CkCompart As Integer = 0

    ''' <summary>
    ''' By the time InitializeComponent builds the designer controls, all fields above are already
    ''' initialized.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not from the finalizer, while the
        ' base form is disposed in both cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
