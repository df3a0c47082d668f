' Declares the controls and data fields of a Windows form and gives it a constructor and disposal.
' Construction runs the base Form constructor first. Next come the field initializers that create
' the DataSets and Mydata adapters. Last, InitializeComponent builds the controls. Disposal
' releases the component container before the base form cleans up.
Imports Tiger
Partial Public Class frmShowDatabyday
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container whose members are released in Dispose; it may be Nothing, so Dispose checks it
    ''' before calling it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents img As System.Windows.Forms.ImageList
    Friend WithEvents tlbMenubar As Tiger.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ccbEnd As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ccbStart As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem

#Region "Declare and Bind data"
    Dim ds_Navigation As New DataSet
    ''' <summary>
    ''' Each Mydata here is built from adoConn and two empty strings during construction, so adoConn
    ''' is read at that moment, before InitializeComponent runs.
    ''' </summary>
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    Dim ds_TmpTime As New DataSet
    Dim CkAED As String 'add Edit Delete
    Dim ckEdit As Boolean 'Edit
    Dim ckAdd As Boolean 'add Edit 
    Dim GNode As TreeNode
    Dim tmpID As String
    Dim tmpIDCard As String
    Dim GroupBy As String
    Dim dr As DataRow
    Dim ckWh As String
    Dim ckcomboEmp As Boolean
    Dim ds_ As New DataSet
    ''' <summary>
    ''' Visual Basic upper bounds are inclusive, so this is a 31 by 4 table of 124 strings, indexed
    ''' 0 to 30 and 0 to 3.
    ''' </summary>
    Dim S_W(30, 3) As String
    ''' <summary>
    ''' Declared with upper bound 20, so it holds 21 flags, indices 0 to 20, and is public to other
    ''' code.
    ''' </summary>
    Public ck(20) As Boolean
#End Region

    Public Sub New()
        ' MyBase.New must come first; the field initializers above run right after it, and then
        ' InitializeComponent creates the controls.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, so the managed container is released
        ' then and not during finalization.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whichever branch was taken, so the base form always frees its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
