<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimeInoutZalneTor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimeInoutZalneTor))
        Me.gexTimeCard = New Janus.Windows.GridEX.GridEX()
        CType(Me.gexTimeCard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gexTimeCard
        '
        Me.gexTimeCard.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTimeCard.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gexTimeCard.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gexTimeCard.DesignTimeLayout = GridEXLayout1
        Me.gexTimeCard.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTimeCard.EmptyRows = True
        Me.gexTimeCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTimeCard.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTimeCard.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexTimeCard.GroupByBoxVisible = False
        Me.gexTimeCard.Location = New System.Drawing.Point(1, 2)
        Me.gexTimeCard.Name = "gexTimeCard"
        Me.gexTimeCard.RecordNavigator = True
        Me.gexTimeCard.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexTimeCard.RowFormatStyle.Blend = 0.7!
        Me.gexTimeCard.Size = New System.Drawing.Size(391, 394)
        Me.gexTimeCard.TabIndex = 18
        Me.gexTimeCard.TotalRow = Janus.Windows.GridEX.InheritableBoolean.[False]
        '
        'frmTimeInoutZalneTor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 399)
        Me.Controls.Add(Me.gexTimeCard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTimeInoutZalneTor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "เวลาการบันทึก"
        CType(Me.gexTimeCard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gexTimeCard As Janus.Windows.GridEX.GridEX

End Class
