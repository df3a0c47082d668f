' Implements a Windows Forms container that arranges bands of items in horizontal rows of fixed
' 28-pixel height, paints them, and handles hovering, clicking, dragging a band by its grip, and
' drag-reordering items. Bands live in m_Bands, and each band carries a row number. UpdateLayer
' removes empty rows, packs each row's bands left to right in collection order and resets Height.
' The mouse handlers share state: m_ActiveBand and m_ActiveItem drive the hover highlight,
' m_PressedItem holds the item from MouseDown until MouseUp or a drop, and m_FloatingBand holds
' the band whose grip is held. GetHitTest locates the object under a point for every handler, and
' as a side effect it also sets m_ActiveBand.
Imports System.ComponentModel

Namespace UI
<DesignerAttribute(GetType(Design.PToolBarDesigner))> _
Public Class PToolBar
	Inherits System.Windows.Forms.ContainerControl

	''' <summary>
	''' Content serialization makes the designer write out the bands inside the collection rather
	''' than assign a new collection object.
	''' </summary>
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Content), BrowsableAttribute(True)> _
	Public Property Bands() As PToolBarBandCollection
		Get
			Return m_Bands
		End Get
		Set(ByVal Value As PToolBarBandCollection)
			m_Bands = Value
			' A band whose layer is 0 has not been placed in a row yet, so it gets the first row
			' that still has room. UpdateLayer then compacts the rows and repositions every band.
			If Not m_Bands Is Nothing Then
				Dim ToolBarBand As PToolBarBand
				For Each ToolBarBand In m_Bands
					If ToolBarBand.m_Layer = 0 Then
						ToolBarBand.m_Layer = GetNextLayer()
					End If
				Next
			End If
			UpdateLayer()
			Invalidate()
		End Set
	End Property

	Private m_Bands As PToolBarBandCollection
	Private m_BackColor As Color = System.Drawing.Color.FromArgb(212, 208, 200)

	'Constants
	Private Const m_LeftMargin As Integer = 8
	Private Const m_RightMargin As Integer = 8
	''' <summary>
	''' This is the height of one row. Height is always recomputed as rows × this value, so the
	''' control's height is always a whole number of rows.
	''' </summary>
	Friend Const m_LayerHeight As Integer = 28
	Private Const m_LayerMargin As Integer = 2

	''' <summary>
	''' Set when the left button goes down on a band's grip and cleared at the next MouseDown or
	''' MouseUp. While it is set, OnMouseMove drags this band instead of hover-testing.
	''' </summary>
	Private m_FloatingBand As PToolBarBand = Nothing

	<BrowsableAttribute(False)> _
	Public Property Layers() As Integer
		Get
			Return m_Layers
		End Get
		Set(ByVal value As Integer)
			m_Layers = value
			' A value below 1 is stored, but Height is left unchanged.
			If m_Layers >= 1 Then
				Height = m_LayerHeight * m_Layers
			End If
		End Set
	End Property
	Private m_Layers As Integer = 1
	Private m_ActiveBand As PToolBarBand = Nothing
	Private m_ActiveItem As PToolBarItem = Nothing
	''' <summary>
	''' True from a MouseDown on an item until MouseUp. The draw routines read it to show the icon
	''' in its flat, pressed position.
	''' </summary>
	Private m_Clicked As Boolean = False
	Private m_PressedItem As PToolBarItem = Nothing
	''' <summary>
	''' The item the drop marker was last drawn before during a drag. OnDragDrop inserts the dragged
	''' item relative to it.
	''' </summary>
	Private m_BeforeItem As PToolBarItem = Nothing

	''' <summary>
	''' Registered through SetDesigner. A design-time click on a band or item is forwarded to it for
	''' selection.
	''' </summary>
	Private m_Designer As Design.PToolBarDesigner

	Public Sub New()
		MyBase.New()
		InitializeComponent()
		' The collection is given this toolbar when it is created.
		m_Bands = New PToolBarBandCollection(Me)
		BackColor = m_BackColor
	End Sub

	''' <summary>
	''' Maps a client Y to a 1-based row. With 28-pixel rows, Y=30 fails row 1 (0–28) and matches
	''' row 2 (28–56). Y=28 matches row 1 because rows are tested in order. A Y outside every row,
	''' such as a negative value, yields row 1.
	''' </summary>
	Private Function GetLayer(ByVal Y As Integer) As Integer
		For I As Integer = 1 To m_Layers
			If Y >= ((I - 1) * m_LayerHeight) And Y <= I * m_LayerHeight Then
				Return I
			End If
		Next I
		Return 1
	End Function

	Private Sub DrawItemSeparator(ByVal g As Graphics, ByVal BandItem As PToolBarItem)
		If g Is Nothing Then g = CreateGraphics()

		' Draws a vertical line through the horizontal centre of the item. For example, Left=100
		' and Width=6 put the line at x=103.
		g.DrawLine(Pens.Gray, Convert.ToSingle(BandItem.Left + BandItem.Width / 2), Convert.ToSingle(BandItem.Top), Convert.ToSingle(BandItem.Left + BandItem.Width / 2), Convert.ToSingle(BandItem.Top + BandItem.Height))
	End Sub

	Private Sub DrawBandSeparator(ByVal g As Graphics, ByVal Band As PToolBarBand)
		If g Is Nothing Then g = CreateGraphics()

		' The grip is 10 short lines, each 2 pixels apart, spanning Top+2 to Top+20 at x Left+1 to
		' Left+3. This falls inside the 4-pixel strip that GetHitTest treats as the grip.
		Dim Separators As Integer = 10

		Using P As New Pen(Color.FromArgb(160, 160, 160))
			For I As Integer = 1 To Separators
				g.DrawLine(P, Band.Left() + 1, Band.Top + 2 + (I - 1) * 2, Band.Left() + 3, Band.Top + 2 + (I - 1) * 2)
			Next
		End Using
	End Sub

	Private Sub DrawBackground(ByVal g As Graphics)
		If g Is Nothing Then g = CreateGraphics()
		If Enabled Then
			If DesignMode Then
			Else
			End If
		Else
			If DesignMode Then
			Else
			End If
		End If
	End Sub

	Private Sub DrawBand(ByVal g As Graphics, ByVal Band As PToolBarBand)
		If g Is Nothing Then g = CreateGraphics()
		If Enabled Then
			If DesignMode Then
				If m_ActiveBand Is Band Then
				Else
				End If
			Else
				If m_ActiveBand Is Band Then
				Else
				End If
			End If
		Else
			If DesignMode Then
				If m_ActiveBand Is Band Then
				Else
				End If
			Else
				If m_ActiveBand Is Band Then
				Else
				End If
			End If
		End If
		' The band's background is filled first and the grip is drawn over it. OnPaint then draws
		' the items on top.
		Using B As New SolidBrush(Band.BackColor)
			g.FillRectangle(B, Band.ClientRectangle)
		End Using
		DrawBandSeparator(g, Band)
	End Sub

	Private Sub DrawBandItem(ByVal g As Graphics, ByVal Band As PToolBarBand, ByVal BandItem As PToolBarItem)
		If g Is Nothing Then g = CreateGraphics()
		' Items whose style is not one of these four are not drawn.
		Select Case BandItem.Style
			Case PToolBarItem.ItemStyle.Button
				DrawButton(g, Band, BandItem)
			Case PToolBarItem.ItemStyle.ButtonList
				DrawButtonList(g, Band, BandItem)
			Case PToolBarItem.ItemStyle.Container
				DrawContainer(g, Band, BandItem)
			Case PToolBarItem.ItemStyle.Separator
				DrawItemSeparator(g, BandItem)
		End Select
	End Sub

	Private Sub DrawContainer(ByVal g As Graphics, ByVal Band As PToolBarBand, ByVal BandItem As PToolBarItem)
		' A container item gets a flat outline only in design mode; at run time its child control
		' paints itself. Every paint also moves the child control to the item's position, so the
		' child follows the item after each relayout.
		If DesignMode Then ControlPaint.DrawButton(g, BandItem.ClientRectangle, ButtonState.Flat)
		If Not BandItem.ChildControl Is Nothing Then
			' Any exception raised while moving the child control is discarded, so painting
			' continues.
			Try
				BandItem.ChildControl.Left = BandItem.Left
				BandItem.ChildControl.Top = BandItem.Top
				BandItem.Height = BandItem.Height
			Catch Ex As Exception

			End Try
		End If
	End Sub

	Private Sub DrawButton(ByVal g As Graphics, ByVal Band As PToolBarBand, ByVal BandItem As PToolBarItem)
		If BandItem Is Nothing Then Exit Sub
		Using B As New SolidBrush(BackColor)
			g.FillRectangle(B, BandItem.ClientRectangle)
		End Using
		Using B As New SolidBrush(Color.FromArgb(219, 216, 209))
			g.FillRectangle(B, BandItem.ClientRectangle)
		End Using
		If Enabled = True Then
			If Not m_ActiveItem Is Nothing Then
				' The highlight needs the toolbar enabled, the item active and the item enabled.
				' The fill is inset by 1 pixel. The outline uses Width-1 and Height-1 because
				' DrawRectangle covers one extra pixel, which keeps the outline inside the item.
				If m_ActiveItem Is BandItem And m_ActiveItem.Enabled = True Then
					Using B As New SolidBrush(RichTheme.CalculateColor(SystemColors.Highlight, SystemColors.Window, 70))
						g.FillRectangle(B, System.Drawing.Rectangle.Inflate(BandItem.ClientRectangle, -1, -1))
					End Using
					g.DrawRectangle(Pens.Blue, BandItem.ClientRectangle.X, BandItem.ClientRectangle.Y, BandItem.ClientRectangle.Width - 1, BandItem.ClientRectangle.Height - 1)
				End If
			End If
		End If
		If BandItem.Image Is Nothing Then
		Else
			' A disabled toolbar or item shows only a grayed icon at the resting offset of 4
			' pixels.
			If Not Enabled Or Not BandItem.Enabled Then
				PandaBar.Global.System.DrawGrayImage(g, BandItem.Image, BandItem.Left + 4, BandItem.Top + 4)
			Else
				If m_Clicked = True Then
					g.DrawImage(BandItem.Image, BandItem.Left + 4, BandItem.Top + 4, 16, 16)
				Else
					' A hovered, unpressed button draws a gray copy at +4 and the real icon at +2,
					' so the icon looks raised. Pressing it brings the icon back to +4.
					If BandItem Is m_ActiveItem Then
						PandaBar.Global.System.DrawGrayImage(g, BandItem.Image, BandItem.Left + 4, BandItem.Top + 4)
						g.DrawImage(BandItem.Image, BandItem.Left + 2, BandItem.Top + 2, 16, 16)
					Else
						g.DrawImage(BandItem.Image, BandItem.Left + 4, BandItem.Top + 4, 16, 16)
					End If
				End If
			End If
		End If
	End Sub

	Private Sub DrawButtonList(ByVal g As Graphics, ByVal Band As PToolBarBand, ByVal BandItem As PToolBarItem)
		If BandItem Is Nothing Then Exit Sub
		Using B As New SolidBrush(BackColor)
			g.FillRectangle(B, BandItem.ClientRectangle)
		End Using
		Using B As New SolidBrush(Color.FromArgb(219, 216, 209))
			g.FillRectangle(B, BandItem.ClientRectangle)
		End Using
		ControlPaint.DrawButton(g, BandItem.ClientRectangle, ButtonState.Flat)

		' The drop-down arrow fills everything to the right of the first 24 pixels, which hold the
		' icon. A 36-pixel-wide item gets a 12-pixel arrow starting at Left+24.
		ControlPaint.DrawComboButton(g, New Rectangle(BandItem.Left + 24, BandItem.Top, BandItem.Width - 24, BandItem.Height), ButtonState.Flat)

		If Enabled Then
			If Not m_ActiveItem Is Nothing Then
				If m_ActiveItem Is BandItem And m_ActiveItem.Enabled = True Then
					Dim newcolor As Color = RichTheme.CalculateColor(SystemColors.Highlight, SystemColors.Window, 70)
					' Alpha 170 keeps the frame and arrow drawn beneath partly visible through the
					' highlight.
					Using B As New SolidBrush(Color.FromArgb(170, newcolor.R, newcolor.G, newcolor.B))
						g.FillRectangle(B, System.Drawing.Rectangle.Inflate(BandItem.ClientRectangle, -1, -1))
					End Using
					If DesignMode Then
						g.DrawRectangle(Pens.Black, BandItem.ClientRectangle.X, BandItem.ClientRectangle.Y, BandItem.ClientRectangle.Width - 1, BandItem.ClientRectangle.Height - 1)
					Else
						g.DrawRectangle(Pens.Blue, BandItem.ClientRectangle.X, BandItem.ClientRectangle.Y, BandItem.ClientRectangle.Width - 1, BandItem.ClientRectangle.Height - 1)
					End If
				End If
			End If

		End If

		If BandItem.Image Is Nothing Then
		Else
			If Not Enabled Or Not BandItem.Enabled Then
				PandaBar.Global.System.DrawGrayImage(g, BandItem.Image, BandItem.Left + 4, BandItem.Top + 4)
			Else
				' Unlike DrawButton, a pressed state flattens only items other than the active
				' one, so the hovered list item keeps its raised icon while held down.
				If m_Clicked = True And Not BandItem Is m_ActiveItem Then
					g.DrawImage(BandItem.Image, BandItem.Left + 4, BandItem.Top + 4, 16, 16)
				Else
					If BandItem Is m_ActiveItem Then
						PandaBar.Global.System.DrawGrayImage(g, BandItem.Image, BandItem.Left + 4, BandItem.Top + 4)
						g.DrawImage(BandItem.Image, BandItem.Left + 2, BandItem.Top + 2, 16, 16)
					Else
						g.DrawImage(BandItem.Image, BandItem.Left + 4, BandItem.Top + 4, 16, 16)
					End If
				End If
			End If
		End If

	End Sub


	Private Sub DrawComboBox(ByVal g As Graphics, ByVal Band As PToolBarBand, ByVal BandItem As PToolBarItem)
		ControlPaint.DrawComboButton(g, BandItem.ClientRectangle, ButtonState.Flat)
	End Sub

	Private Sub DrawSelectedItem(ByVal g As Graphics, ByVal BandItem As PToolBarItem)
		If g Is Nothing Then g = CreateGraphics()
		If BandItem.Image Is Nothing Then Exit Sub
	End Sub

	Friend Sub SetDesigner(ByVal Designer As Design.PToolBarDesigner)
		m_Designer = Designer
	End Sub

	''' <summary>
	''' Runs two passes. The first removes rows that no band uses. The second lays bands out left to
	''' right, which discards any gaps, so the order of m_Bands decides the order within each row.
	''' </summary>
	Friend Sub UpdateLayer()
		Dim Left As Integer
		Dim LayerRemoved As Integer = 0
		Dim Exists As Boolean = False

		' Rows are checked from the bottom, so the rows shifted up after a removal are ones
		' already checked.
		For I As Integer = m_Layers To 1 Step -1
			Exists = False
			For Each Band As PToolBarBand In m_Bands
				If Band.Layer = I Then
					Exists = True
					Exit For
				End If
			Next
			' For an empty row, every band below it moves up one row. Example: with 3 rows and
			' bands in rows 1 and 3, row 2 is found empty, the band in row 3 becomes row 2, and
			' m_Layers ends at 2.
			If Exists = False Then
				LayerRemoved += 1
				For Each Band As PToolBarBand In m_Bands
					If Band.Layer > I Then
						Band.m_Layer = Band.Layer - 1
					End If
				Next
			End If
		Next
		m_Layers -= LayerRemoved

		For I As Integer = 1 To m_Layers
			' Each band in a row starts where the previous band in that row ended, taken in
			' collection order.
			Left = 0
			For Each Band As PToolBarBand In m_Bands
				If Band.Layer = I Then
					Band.SetLeft(Left)
					Band.UpdatePos()
					Left = Band.Left() + Band.Width
				End If
			Next
		Next
		' With no bands at all, every row counts as empty and m_Layers drops to 0. It is raised
		' back to 1 so one empty row stays visible.
		If m_Layers < 1 Then m_Layers = 1
		Height = m_Layers * m_LayerHeight
	End Sub

	Friend Function GetActiveBand() As PToolBarBand
		Return m_ActiveBand
	End Function

	Friend Function GetActiveItem() As PToolBarItem
		Return m_ActiveItem
	End Function

	''' <summary>
	''' Returns the first band, in collection order, whose rectangle contains the point, ignoring
	''' items. OnMouseMove uses it to check whether a dragged band's edges would land on another
	''' band.
	''' </summary>
	Friend Function GetHitBand(ByVal X As Single, ByVal Y As Single) As Object
		Dim Result As Object = Nothing
		For Each ToolBarBand As PToolBarBand In Bands
			If ToolBarBand.ClientRectangle.Contains(X, Y) Then
				Return ToolBarBand
			End If
		Next
		Return Result
	End Function

	''' <summary>
	''' The precedence is: a point in a band's left 4 pixels returns that band's Separator at once;
	''' a point inside any item returns that item at once; otherwise the first band containing the
	''' point is returned. The items of every band are checked, not only those of the containing
	''' band.
	''' </summary>
	Friend Function GetHitTest(ByVal X As Single, ByVal Y As Single) As Object
		Dim Result As Object = Nothing
		For Each ToolBarBand As PToolBarBand In Bands
			If ToolBarBand.ClientRectangle.Contains(X, Y) Then
				m_ActiveBand = ToolBarBand
				' For a band at Left=0, X from 0 to 4 counts as the grip.
				If (X >= ToolBarBand.ClientRectangle.Left) And (X <= ToolBarBand.ClientRectangle.Left + 4) And (Y >= ToolBarBand.ClientRectangle.Top) And (Y <= ToolBarBand.ClientRectangle.Top + ToolBarBand.ClientRectangle.Height) Then
					Return ToolBarBand.Separator
				Else
					If Result Is Nothing Then
						Result = ToolBarBand
					End If
				End If
			End If
			For Each ToolBarBandItem As PToolBarItem In ToolBarBand.Items
				If ToolBarBandItem.ClientRectangle.Contains(X, Y) Then
					Result = ToolBarBandItem
					Return Result
				End If
			Next
		Next
		Return Result
	End Function


	Friend Sub Add(ByVal NewItem As PToolBarBand)
		' The first band added becomes the active band.
		If m_ActiveBand Is Nothing Then m_ActiveBand = NewItem
		NewItem.m_Owner = Me
		If NewItem.m_Layer = 0 Then
			NewItem.m_Layer = GetNextLayer()
		End If
		UpdateLayer()
		Invalidate()
	End Sub

	''' <summary>
	''' The new item and its band become active, the rows are laid out again, and the band is asked
	''' to resize to its items.
	''' </summary>
	Friend Sub Add(ByVal Band As PToolBarBand, ByVal NewItem As PToolBarItem)
		m_ActiveBand = Band
		m_ActiveItem = NewItem
		NewItem.m_Parent = Me
		UpdateLayer()
		Band.Resize()
		Invalidate()
	End Sub

	''' <summary>
	''' Returns the first row in which no existing band extends past the control's Width. Only
	''' existing bands are compared, not the width of the incoming band, so an empty row always
	''' fits. If every row overflows, a row is added and Height grows. Example: Width=200 and a
	''' row-1 band ending at 250 gives row 2.
	''' </summary>
	Friend Function GetNextLayer() As Integer
		Dim Fit As Boolean
		For I As Integer = 1 To m_Layers
			Fit = True
			For Each ToolBarBand As PToolBarBand In m_Bands
				If ToolBarBand.Layer = I Then
					If ToolBarBand.Left() + ToolBarBand.Width > Width Then
						Fit = False
					End If
				End If
			Next
			If Fit = True Then
				Return I
			End If
		Next
		m_Layers += 1
		Height = m_Layers * m_LayerHeight
		Return m_Layers
	End Function

	''' <summary>
	''' Returns the right edge of the rightmost band in the given row, or 0 when the row is empty.
	''' </summary>
	Friend Function GetBandLeft(ByVal Layer As Integer) As Integer
		Dim Result As Integer = 0
		For Each BandInLayer As PToolBarBand In m_Bands
			If BandInLayer.Layer = Layer Then
				If BandInLayer.Left() + BandInLayer.Width > Result Then
					Result = BandInLayer.Left() + BandInLayer.Width
				End If
			End If
		Next
		Return Result
	End Function

	''' <summary>
	''' Adds an 8-pixel margin on each side to the sum of the item widths. Items of widths 24, 24
	''' and 6 give 8+54+8=70.
	''' </summary>
	Friend Function CalcPreferredBandSize(ByVal Band As PToolBarBand) As Integer
		Dim Result As Integer = 8
		For Each BandItem As PToolBarItem In Band.Items()
			Result += BandItem.Width
		Next
		Result += 8
		Return Result
	End Function

	''' <summary>
	''' Never returns less than the current Width. It grows to the right edge of the farthest band.
	''' </summary>
	Friend Function CalcPreferredWidth() As Integer
		Dim Result As Integer = Width
		For Each Band As PToolBarBand In Bands
			If Band.Left() + Band.Width > Result Then
				Result = Band.Left() + Band.Width
			End If
		Next
		Return Result
	End Function

	Friend Function CalcPreferredHeight() As Integer
		Return m_Layers * m_LayerHeight
	End Function

	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		MyBase.OnResize(e)
		' Any height requested by layout or the designer is replaced by rows × 28.
		Height = m_Layers * m_LayerHeight
	End Sub

	Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
		MyBase.OnPaint(e)
		DrawBackground(e.Graphics)
		For Each ToolBarBand As PToolBarBand In m_Bands
			DrawBand(e.Graphics, ToolBarBand)
			For I As Integer = 0 To ToolBarBand.Items.Count - 1
				DrawBandItem(e.Graphics, ToolBarBand, ToolBarBand.Items(I))
			Next I
		Next
	End Sub

	''' <summary>
	''' Buttons other than the left one return before MyBase.OnMouseDown, so they raise no MouseDown
	''' event.
	''' </summary>
	Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
		Dim HitTest As Object = Nothing
		Cursor = Cursors.Default
		m_FloatingBand = Nothing
		If e.Button <> MouseButtons.Left Then
			Exit Sub
		End If
		HitTest = GetHitTest(e.X, e.Y)
		If HitTest Is Nothing Then
			MyBase.OnMouseDown(e)
			Invalidate()
			Exit Sub
		End If
		' The types are compared exactly, so only these three concrete types are handled.
		If HitTest.GetType.Equals(GetType(PToolBarBand)) Then
			If DesignMode And Not m_Designer Is Nothing Then m_Designer.SetSelected(HitTest)
		ElseIf HitTest.GetType.Equals(GetType(PToolBarItem)) Then
			If DesignMode And Not m_Designer Is Nothing Then m_Designer.SetSelected(HitTest)
			Dim BandItem As PToolBarItem = CType(HitTest, PToolBarItem)
			' A separator item is never recorded as pressed, so releasing over it fires no click.
			If BandItem.Style <> PToolBarItem.ItemStyle.Separator Then
				m_PressedItem = CType(HitTest, PToolBarItem)
			End If
			If m_ActiveItem Is Nothing Then
			Else
				DrawBandItem(CreateGraphics, Nothing, m_ActiveItem)
			End If
			' The band that owns the clicked item is found by scanning all bands and becomes the
			' active band.
			m_ActiveBand = Nothing
			For Each ToolBarBand As PToolBarBand In m_Bands
				For Each ToolBarBandItem As PToolBarItem In ToolBarBand.Items
					If ToolBarBandItem Is HitTest Then
						m_ActiveBand = ToolBarBand
						Exit For
					End If
				Next
				If Not m_ActiveBand Is Nothing Then Exit For
			Next
			If Not HitTest Is m_ActiveItem Then
				m_ActiveItem = CType(HitTest, PToolBarItem)
			End If
			' m_Clicked is set before the redraw so the item is drawn in its pressed look.
			m_Clicked = True
			DrawBandItem(CreateGraphics, Nothing, CType(HitTest, PToolBarItem))
			Invalidate()
		ElseIf HitTest.GetType.Equals(GetType(PToolBarBand.PToolBarBandSeparator)) Then
			m_PressedItem = Nothing
			' m_ActiveBand was set by GetHitTest just above, so it is the band whose grip was hit.
			' The band is recorded as floating even when locked; the move cursor is shown only for
			' unlocked bands.
			m_FloatingBand = m_ActiveBand
			If (m_ActiveBand.Style And PToolBarBand.BandStyle.Locked) <> PToolBarBand.BandStyle.Locked Then
				Cursor = Cursors.SizeAll
			End If
		End If
		MyBase.OnMouseDown(e)
	End Sub

	Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
		Dim HitTest As Object = Nothing
		Dim Left As Integer
		Dim Band As PToolBarBand
		Dim DestBand As PToolBarBand
		Dim OldItem As PToolBarItem

		If Not m_FloatingBand Is Nothing Then
			' If the pointer stays in the band's own row, the move is horizontal. If it enters
			' another row, the band is moved to that row.
			If GetLayer(e.Y) = m_FloatingBand.Layer Then
				If e.X > 0 Then
					With m_FloatingBand
						' DestBand ends as the last band, in collection order, in the same row and
						' to the right of the dragged band.
						For Each TargetBand As PToolBarBand In Bands
							If m_FloatingBand.Layer = TargetBand.Layer And Not m_FloatingBand Is TargetBand Then
								If TargetBand.Left() > m_FloatingBand.Left() Then
									Left = TargetBand.Left()
									DestBand = TargetBand
								End If
							End If
						Next
						If Not DestBand Is Nothing Then
							' The shift is e.X minus the dragged band's Left. If DestBand would
							' then pass Width, the whole move is dropped. Example: Left=50 and
							' e.X=70 give a shift of 20, and a DestBand at 150 with width 100 in a
							' 260-pixel control reaches 270, so nothing moves.
							If DestBand.Left() + e.X - m_FloatingBand.Left() + DestBand.Width > Width Then
								Exit Sub
							End If
							For Each TargetBand As PToolBarBand In Bands
								If m_FloatingBand.Layer = TargetBand.Layer And Not m_FloatingBand Is TargetBand Then
									If TargetBand.Left() > m_FloatingBand.Left() Then
										' Every band to the right of the dragged band moves by the
										' same shift, so they are pushed along with it.
										TargetBand.SetLeft(TargetBand.Left() + e.X - m_FloatingBand.Left())
										TargetBand.UpdatePos()
									End If
								End If
							Next
						End If
					End With
				End If
				With m_FloatingBand
					' The band moves to e.X only when its right edge stays inside Width and both
					' its new left and right edges, tested at Top+1, touch no band other than
					' itself.
					If e.X + .Width < Width And (GetHitBand(.Width + e.X, .Top + 1) Is Nothing Or (GetHitBand(.Width + e.X, .Top + 1) Is m_FloatingBand)) And (GetHitBand(e.X, .Top + 1) Is Nothing Or (GetHitBand(e.X, .Top + 1) Is m_FloatingBand)) And e.X > 0 Then
						.SetLeft(e.X)
						.UpdatePos()
						Invalidate()
					End If
				End With
			Else
				With m_FloatingBand
					Dim Target As PToolBarBand = Nothing
					Dim MoveLayer As Integer = GetLayer(e.Y)
					For Each Band In m_Bands
						' The target is the leftmost band in the destination row that starts to
						' the right of the pointer. The dragged band is reinserted before it, or
						' appended when there is none, so UpdateLayer's packing places it at that
						' spot.
						If Not Band Is m_FloatingBand And Band.Layer = MoveLayer And e.X < Band.Left() Then
							If Not Target Is Nothing Then
								If Target.Left() > Band.Left() Then
									Target = Band
								End If
							Else
								Target = Band
							End If
						End If
					Next
					If Not Target Is Nothing Then
						m_Bands.Remove(m_FloatingBand)
						m_Bands.Insert(m_Bands.IndexOf(Target), m_FloatingBand)
					Else
						m_Bands.Remove(m_FloatingBand)
						m_Bands.Add(m_FloatingBand)
					End If
					.m_Layer = GetLayer(e.Y)
					.Top = (.Layer - 1) * m_LayerHeight
					' UpdateLayer also removes the row the band left if that row is now empty.
					UpdateLayer()
					Invalidate()
				End With
			End If
		Else
			Cursor = Cursors.Default
			HitTest = GetHitTest(e.X, e.Y)
			' Once the pressed item is off the item under the pointer, a drag-drop starts.
			' DoDragDrop blocks until the drop ends. AllowDrop is on only for that time, so drop
			' events reach this control only while one of its own items is being dragged.
			If Not m_PressedItem Is Nothing And (e.X > 5 Or e.Y > 5) And Not HitTest Is m_PressedItem Then
				AllowDrop = True
				DoDragDrop(m_PressedItem, DragDropEffects.Move)
				AllowDrop = False
			End If
			' When the pointer leaves every band, the hover state and tooltip are cleared.
			If HitTest Is Nothing Then
				m_ActiveItem = Nothing
				m_ActiveBand = Nothing
				MyBase.OnMouseMove(e)
				tt.SetToolTip(Me, "")
				Exit Sub
			End If
			If HitTest.GetType.Equals(GetType(PToolBarBand)) Then
				If Not m_ActiveItem Is Nothing Then
					OldItem = m_ActiveItem
				End If
				m_ActiveItem = Nothing
				m_ActiveBand = CType(HitTest, PToolBarBand)
				' The item that lost hover is redrawn without its highlight.
				If Not OldItem Is Nothing Then
					DrawBandItem(CreateGraphics, m_ActiveBand, OldItem)
				End If
			ElseIf HitTest.GetType.Equals(GetType(PToolBarItem)) Then
				' HitTest is typed Object, so the tooltip member is resolved late-bound.
				tt.SetToolTip(Me, HitTest.tooltip)
				' m_ActiveItem is cleared before the previous item is redrawn, so the redraw shows
				' that item without its highlight. The new item is then made active and drawn
				' highlighted.
				If m_ActiveItem Is Nothing Or m_ActiveItem Is HitTest Then
				Else
					OldItem = m_ActiveItem
					m_ActiveItem = Nothing
					DrawBandItem(CreateGraphics, Nothing, OldItem)
				End If
				If Not OldItem Is HitTest Then
					m_ActiveItem = CType(HitTest, PToolBarItem)
					DrawBandItem(CreateGraphics, Nothing, CType(HitTest, PToolBarItem))
				End If
			ElseIf HitTest.GetType.Equals(GetType(PToolBarBand.PToolBarBandSeparator)) Then
				If Not m_ActiveBand Is Nothing Then
					With m_ActiveBand
						If (.Style And PToolBarBand.BandStyle.Locked) <> PToolBarBand.BandStyle.Locked Then
							Cursor = Cursors.SizeAll
						End If
					End With
				End If
			End If
		End If
	End Sub

	Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
		Cursor = Cursors.Default
		m_Clicked = False
		m_FloatingBand = Nothing
		' The click fires on release for the item pressed at MouseDown, if it is enabled. A
		' completed drop clears m_PressedItem first, so a moved item gets no click.
		If Not m_PressedItem Is Nothing Then
			If m_PressedItem.Enabled = True Then
				m_PressedItem.OnClick(Me)
			End If
		End If
		m_PressedItem = Nothing
		MyBase.OnMouseUp(e)
	End Sub

	Protected Overrides Sub OnDragDrop(ByVal drgevent As System.Windows.Forms.DragEventArgs)
		If drgevent.Data.GetDataPresent(GetType(PToolBarItem)) Then
			drgevent.Effect = DragDropEffects.Move
			' Dropping an item just before itself changes nothing. The target band is
			' m_ActiveBand, which GetHitTest set during the last DragOver.
			If m_BeforeItem IsNot m_PressedItem Then
				If Not m_ActiveBand Is Nothing Then
					' Rimuove l'oggetto trascinato
					For Each ToolBarBand As PToolBarBand In m_Bands
						If ToolBarBand.Items.Contains(m_PressedItem) Then
							ToolBarBand.Items.Remove(m_PressedItem)
							Exit For
						End If
					Next
					' Lo inserisce nella sua nuova posizione
					m_ActiveBand.Items.Insert(m_BeforeItem, m_PressedItem)
					m_ActiveBand.UpdatePos()
					Invalidate()
				End If
			End If
			' The drag state is cleared after any item drop, whether or not the item moved.
			m_PressedItem = Nothing
			m_BeforeItem = Nothing
		End If
		MyBase.OnDragDrop(drgevent)
	End Sub

	Protected Overrides Sub OnDragOver(ByVal drgevent As System.Windows.Forms.DragEventArgs)
		' Drag coordinates arrive in screen space and must be converted before hit-testing.
		Dim HitObject As Point = PointToClient(New Point(drgevent.X, drgevent.Y))
		Dim BeforeObject As PToolBarItem = TryCast(GetHitTest(HitObject.X, HitObject.Y), PToolBarItem)
		' Over the dragged item itself, the drop is refused and the base handler is skipped.
		If BeforeObject Is m_PressedItem Then
			drgevent.Effect = DragDropEffects.None
		Else
			drgevent.Effect = DragDropEffects.Move
			If m_PressedItem IsNot Nothing AndAlso BeforeObject IsNot Nothing Then
				' A marker is drawn only over an item. Over band background, the previous marker
				' and m_BeforeItem stay as they were.
				DrawTargetLine(Nothing, BeforeObject)
			End If
			MyBase.OnDragOver(drgevent)
		End If
	End Sub

	''' <summary>
	''' Draws a 2-pixel black bar, 24 pixels tall, just left of the target item and erases the
	''' previous bar with the background colour. For a target with Left=40, the bar covers x 38–39.
	''' Repeated calls for the same target do nothing.
	''' </summary>
	Private Sub DrawTargetLine(ByVal g As Graphics, ByVal BeforeObject As PToolBarItem)
		If g Is Nothing Then g = CreateGraphics()
		Dim TargetHeight As Integer = 24
		Dim LineSize As Integer = 2
		If BeforeObject Is m_BeforeItem Then Exit Sub
		g.FillRectangle(Brushes.Black, BeforeObject.ClientRectangle.Left - 2, BeforeObject.ClientRectangle.Top, LineSize, TargetHeight)
		If Not m_BeforeItem Is Nothing Then
			Using B As New SolidBrush(BackColor)
				g.FillRectangle(B, m_BeforeItem.ClientRectangle.Left - 2, m_BeforeItem.ClientRectangle.Top, LineSize, TargetHeight)
			End Using
		End If
		m_BeforeItem = BeforeObject
	End Sub

	Protected Overrides Sub OnDragEnter(ByVal drgevent As System.Windows.Forms.DragEventArgs)
		' Only drags that carry a PToolBarItem are accepted.
		If drgevent.Data.GetDataPresent(GetType(PToolBarItem)) Then
			drgevent.Effect = DragDropEffects.Move
		Else
			drgevent.Effect = DragDropEffects.None
		End If
		MyBase.OnDragEnter(drgevent)
	End Sub

	Protected Overrides Sub OnDragLeave(ByVal e As System.EventArgs)
		MyBase.OnDragLeave(e)
	End Sub

	Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
		With Me
			' Hover state is cleared and the whole control repainted, so no item stays highlighted
			' after the pointer leaves.
			.m_ActiveBand = Nothing
			.m_ActiveItem = Nothing
			Cursor = Cursors.Default
			Invalidate()
		End With
	End Sub

	Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
		' The second MouseDown of a double-click on a grip sets m_FloatingBand, so double-clicking
		' a grip detaches that band into a PFloatingBand window.
		If Not m_FloatingBand Is Nothing Then
			Dim FloatingWindow As PFloatingBand = New PFloatingBand(Me, m_FloatingBand)
			For Each Item As PToolBarItem In m_FloatingBand.Items
				' The child controls of container items move from this toolbar to the floating
				' window so they travel with the band.
				If Item.Style = PToolBarItem.ItemStyle.Container And Not Item.ChildControl Is Nothing Then
					MyBase.Controls.Remove(Item.ChildControl)
					FloatingWindow.Controls.Add(Item.ChildControl)
				End If
			Next
			Bands.Remove(m_FloatingBand)
			FloatingWindow.Show()
			Invalidate()
		End If
		MyBase.OnDoubleClick(e)
	End Sub

End Class
End Namespace
