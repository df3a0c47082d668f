Namespace UI
''' <summary>
''' Tool window that holds a band torn off a PToolBar (double click on its grip). The items are
''' drawn and clicked here as on the toolbar; closing the window puts the band back on the
''' toolbar, in the first row with room.
''' </summary>
Public Class PFloatingBand
	Inherits Form

	Private m_ToolBar As PToolBar
	Private m_Band As PToolBarBand
	Private m_HotItem As PToolBarItem = Nothing
	Private m_PressedItem As PToolBarItem = Nothing
	Private m_ToolTip As New ToolTip

	Public Sub New(ByVal ToolBar As PToolBar, ByVal Band As PToolBarBand)
		MyBase.New()
		m_ToolBar = ToolBar
		m_Band = Band
		SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint, True)
		FormBorderStyle = FormBorderStyle.FixedToolWindow
		ShowInTaskbar = False
		StartPosition = FormStartPosition.Manual
		Location = Control.MousePosition
		Text = Band.Text
		BackColor = Band.BackColor
		Owner = ToolBar.FindForm()

		' In the window the band is one row at the top left, without its grip.
		Band.m_Layer = 1
		Band.SetLeft(-8)
		Band.UpdatePos()
		ClientSize = New Size(Math.Max(Band.Width - 16, 24), PToolBar.m_LayerHeight - 2)
	End Sub

	Public ReadOnly Property Band() As PToolBarBand
		Get
			Return m_Band
		End Get
	End Property

	Private Function HitItem(ByVal X As Integer, ByVal Y As Integer) As PToolBarItem
		For Each BandItem As PToolBarItem In m_Band.Items
			If BandItem.ClientRectangle.Contains(X, Y) Then Return BandItem
		Next
		Return Nothing
	End Function

	Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
		MyBase.OnPaint(e)
		Dim g As Graphics = e.Graphics
		For Each BandItem As PToolBarItem In m_Band.Items
			Dim R As Rectangle = BandItem.ClientRectangle
			Select Case BandItem.Style
				Case PToolBarItem.ItemStyle.Separator
					g.DrawLine(Pens.Gray, R.Left + R.Width \ 2, R.Top, R.Left + R.Width \ 2, R.Bottom)
				Case PToolBarItem.ItemStyle.Container
					If Not BandItem.ChildControl Is Nothing Then BandItem.ChildControl.Location = R.Location
				Case Else
					If BandItem.Style = PToolBarItem.ItemStyle.ButtonList Then
						ControlPaint.DrawComboButton(g, New Rectangle(R.Left + 24, R.Top, R.Width - 24, R.Height), ButtonState.Flat)
					End If
					Dim Hot As Boolean = BandItem Is m_HotItem AndAlso BandItem.Enabled
					If Hot Then
						Using B As New SolidBrush(RichTheme.CalculateColor(SystemColors.Highlight, SystemColors.Window, 70))
							g.FillRectangle(B, Rectangle.Inflate(R, -1, -1))
						End Using
						g.DrawRectangle(Pens.Blue, R.X, R.Y, R.Width - 1, R.Height - 1)
					End If
					If Not BandItem.Image Is Nothing Then
						If Not BandItem.Enabled Then
							PandaBar.Global.System.DrawGrayImage(g, BandItem.Image, R.Left + 4, R.Top + 4)
						ElseIf Hot AndAlso Not BandItem Is m_PressedItem Then
							' Raised while under the mouse, as on the toolbar.
							PandaBar.Global.System.DrawGrayImage(g, BandItem.Image, R.Left + 4, R.Top + 4)
							g.DrawImage(BandItem.Image, R.Left + 2, R.Top + 2, 16, 16)
						Else
							g.DrawImage(BandItem.Image, R.Left + 4, R.Top + 4, 16, 16)
						End If
					End If
			End Select
		Next
	End Sub

	Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
		MyBase.OnMouseMove(e)
		Dim Hit As PToolBarItem = HitItem(e.X, e.Y)
		If Not Hit Is m_HotItem Then
			m_HotItem = Hit
			If Hit Is Nothing Then m_ToolTip.SetToolTip(Me, "") Else m_ToolTip.SetToolTip(Me, Hit.ToolTip)
			Invalidate()
		End If
	End Sub

	Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
		MyBase.OnMouseLeave(e)
		m_HotItem = Nothing
		Invalidate()
	End Sub

	Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
		MyBase.OnMouseDown(e)
		If e.Button <> MouseButtons.Left Then Exit Sub
		m_PressedItem = HitItem(e.X, e.Y)
		If Not m_PressedItem Is Nothing AndAlso m_PressedItem.Style = PToolBarItem.ItemStyle.Separator Then m_PressedItem = Nothing
		Invalidate()
	End Sub

	''' <summary>
	''' As on the toolbar, the click fires on release over the pressed item, only if it is enabled,
	''' and the toolbar is the sender.
	''' </summary>
	Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
		MyBase.OnMouseUp(e)
		Dim Pressed As PToolBarItem = m_PressedItem
		m_PressedItem = Nothing
		Invalidate()
		If Not Pressed Is Nothing AndAlso Pressed Is HitItem(e.X, e.Y) AndAlso Pressed.Enabled Then
			Pressed.OnClick(m_ToolBar)
		End If
	End Sub

	''' <summary>
	''' The band goes back to the toolbar, which gives it a row and takes back its controls.
	''' </summary>
	Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
		m_Band.m_Layer = 0
		If Not m_ToolBar.IsDisposed AndAlso Not m_ToolBar.Bands.Contains(m_Band) Then m_ToolBar.Bands.Add(m_Band)
		MyBase.OnFormClosed(e)
	End Sub

End Class
End Namespace
