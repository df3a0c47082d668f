' A fixed-size dialog that offers a database update. Its controls are built and laid out in code
' by InitializeComponent, which the constructor calls. Only Button4, the update-case group (a
' multi-column combo with Button2), a caption label and a text box are shown to the user. The form
' also holds a DataSet and a few fields, along with two enums and an empty Oct2006 step.
Imports System.Data.SqlClient
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    Private LoadTableMaster As New ConnLoadTableMaster
    Private ds_DataLoad As New DataSet
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 5001 strings, indices 0 to 5000.
    ''' </summary>
    Dim code_(5000) As String
    Dim j As Double
    Public ck As Integer

    ''' <summary>
    ''' InitializeComponent must run here, before anything touches the WithEvents controls, which
    ''' are Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit Dispose call, not from a
        ' finalizer; the base Dispose runs in both cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Button1, Button3 and Button5 are created with Visible = False and placed beyond the 486x208
    ''' client area, so users never see them.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    ''' <summary>
    ''' The combo shows each row's P_Name and returns that row's ID as its value.
    ''' </summary>
    Friend WithEvents mccTypeProcess As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdateDataBase))
        Me.Button1 = New System.Windows.Forms.Button
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.mccTypeProcess = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button2 = New System.Windows.Forms.Button
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(452, 344)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(256, 64)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "UpDate DataBase Now ปี 2005 !!!!"
        Me.Button1.Visible = False
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Button5)
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(486, 208)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(16, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 24)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "การอัพเดทครั้งล่าสุด"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Teal
        Me.TextBox1.Location = New System.Drawing.Point(28, 45)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(81, 20)
        Me.TextBox1.TabIndex = 2
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(543, 232)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(152, 40)
        Me.Button5.TabIndex = 29
        Me.Button5.Text = "Button5"
        Me.Button5.Visible = False
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(181, 29)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(286, 64)
        Me.Button4.TabIndex = 28
        Me.Button4.Text = "UpDate DataBase Now [ปี 2021 !!!!]"
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(473, 274)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(256, 64)
        Me.Button3.TabIndex = 27
        Me.Button3.Text = "UpDate DataBase Excel !!!!"
        Me.Button3.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.mccTypeProcess)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 99)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(458, 99)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "รูปแบบการประมวลผล"
        '
        'mccTypeProcess
        '
        Me.mccTypeProcess.BackColor = System.Drawing.Color.White
        Me.mccTypeProcess.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.mccTypeProcess.DesignTimeLayout = GridEXLayout1
        Me.mccTypeProcess.DisplayMember = "P_Name"
        Me.mccTypeProcess.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccTypeProcess.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccTypeProcess.Location = New System.Drawing.Point(9, 24)
        Me.mccTypeProcess.Name = "mccTypeProcess"
        Me.mccTypeProcess.Size = New System.Drawing.Size(439, 20)
        Me.mccTypeProcess.TabIndex = 23
        Me.mccTypeProcess.ValueMember = "ID"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(344, 50)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 40)
        Me.Button2.TabIndex = 25
        Me.Button2.Text = "UpDate Case !!!!"
        '
        'frmUpdateDataBase
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(486, 208)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmUpdateDataBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UpDate DataBase"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Enum ClsTypeProcess
        ' The numbers the installations store for these cases are not in the sources. Each member
        ' holds a value that no setting takes, so its branch stays off until the real number is
        ' written here.
        Warning = -1
    End Enum
    ''' <summary>
    ''' Database type cases (LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase). Mode 1 is the one
    ''' C_TypeCaseE_Tiger writes when nothing is set: the ordinary upgrade of each company's database.
    ''' </summary>
    Enum ENum_E_TigerTypeCase_ForDatabase
        อัพเดทปกติ_แต่ละบริษัท = 1
    End Enum
    ''' <summary>
    ''' The October 2006 step of Up2006. No file holds its statements (as in DB_UpdateDB), so it
    ''' applies nothing and the steps after it run.
    ''' </summary>
    Sub Oct2006()
    End Sub
End Class
