Namespace UI
Partial Class PToolBar

#Region " Windows Form Designer generated code "

	Friend WithEvents tt As System.Windows.Forms.ToolTip

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer. 
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.tt = New System.Windows.Forms.ToolTip(Me.components)
		'
		'tt
		'
		Me.tt.AutoPopDelay = 500
		Me.tt.InitialDelay = 500
		Me.tt.ReshowDelay = 100
		Me.tt.ShowAlways = True
		Me.BackColor = System.Drawing.Color.Gainsboro
		Me.Size = New System.Drawing.Size(568, 24)

	End Sub

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

#End Region

End Class
End Namespace
