Imports System.ComponentModel

Namespace UI
''' <summary>
''' One item of a PToolBarBand: a button with a 16x16 image, a button with a drop-down arrow, a
''' holder for another control, or a separator. The band sets Left and Top; Click is raised by the
''' toolbar when the mouse is released over the pressed item.
''' </summary>
<ToolboxItem(False), DesignTimeVisible(False)> _
Public Class PToolBarItem
	Inherits Component

	Public Enum ItemStyle
		Button
		ButtonList
		Container
		Separator
	End Enum

	Public Event Click As EventHandler

	Friend m_Parent As PToolBar
	Private m_Style As ItemStyle = ItemStyle.Button
	Private m_Image As Bitmap
	Private m_Enabled As Boolean = True
	Private m_ToolTip As String = ""
	Private m_ChildControl As Control
	Private m_Left As Integer
	Private m_Top As Integer
	Private m_Width As Integer = 24
	Private m_Height As Integer = 24

	Public Sub New()
		MyBase.New()
	End Sub

	Public Sub New(ByVal Image As Bitmap, ByVal ToolTip As String, ByVal OnClick As EventHandler)
		MyBase.New()
		m_Image = Image
		m_ToolTip = ToolTip
		If Not OnClick Is Nothing Then AddHandler Click, OnClick
	End Sub

	''' <summary>
	''' Setting the style also sets the default width: 24 for a button, 36 for a button list (24 for
	''' the image and 12 for the arrow) and 8 for a separator.
	''' </summary>
	<DefaultValue(GetType(ItemStyle), "Button")> _
	Public Property Style() As ItemStyle
		Get
			Return m_Style
		End Get
		Set(ByVal Value As ItemStyle)
			m_Style = Value
			Select Case Value
				Case ItemStyle.Button
					m_Width = 24
				Case ItemStyle.ButtonList
					m_Width = 36
				Case ItemStyle.Separator
					m_Width = 8
				Case ItemStyle.Container
					If Not m_ChildControl Is Nothing Then m_Width = m_ChildControl.Width
			End Select
			Changed(True)
		End Set
	End Property

	Public Property Image() As Bitmap
		Get
			Return m_Image
		End Get
		Set(ByVal Value As Bitmap)
			m_Image = Value
			Changed(False)
		End Set
	End Property

	<DefaultValue(True)> _
	Public Property Enabled() As Boolean
		Get
			Return m_Enabled
		End Get
		Set(ByVal Value As Boolean)
			m_Enabled = Value
			Changed(False)
		End Set
	End Property

	<DefaultValue("")> _
	Public Property ToolTip() As String
		Get
			Return m_ToolTip
		End Get
		Set(ByVal Value As String)
			m_ToolTip = Value
		End Set
	End Property

	''' <summary>
	''' The control a Container item holds; the toolbar moves it to the item's position when it
	''' paints, and the item takes its width.
	''' </summary>
	Public Property ChildControl() As Control
		Get
			Return m_ChildControl
		End Get
		Set(ByVal Value As Control)
			m_ChildControl = Value
			If Not Value Is Nothing Then
				m_Width = Value.Width
				If Not m_Parent Is Nothing AndAlso Not m_Parent.Controls.Contains(Value) Then m_Parent.Controls.Add(Value)
			End If
			Changed(True)
		End Set
	End Property

	<Browsable(False)> _
	Public ReadOnly Property Left() As Integer
		Get
			Return m_Left
		End Get
	End Property

	<Browsable(False)> _
	Public ReadOnly Property Top() As Integer
		Get
			Return m_Top
		End Get
	End Property

	Public Property Width() As Integer
		Get
			Return m_Width
		End Get
		Set(ByVal Value As Integer)
			m_Width = Value
			Changed(True)
		End Set
	End Property

	Public Property Height() As Integer
		Get
			Return m_Height
		End Get
		Set(ByVal Value As Integer)
			m_Height = Value
		End Set
	End Property

	<Browsable(False)> _
	Public ReadOnly Property ClientRectangle() As Rectangle
		Get
			Return New Rectangle(m_Left, m_Top, m_Width, m_Height)
		End Get
	End Property

	Friend Sub SetPosition(ByVal Left As Integer, ByVal Top As Integer)
		m_Left = Left
		m_Top = Top
	End Sub

	Friend Sub OnClick(ByVal sender As Object)
		RaiseEvent Click(sender, EventArgs.Empty)
	End Sub

	''' <summary>
	''' A change of size re-packs the band that holds this item; any change repaints the toolbar.
	''' </summary>
	Private Sub Changed(ByVal Resized As Boolean)
		If m_Parent Is Nothing Then Exit Sub
		If Resized Then
			For Each Band As PToolBarBand In m_Parent.Bands
				If Band.Items.Contains(Me) Then Band.Resize()
			Next
		End If
		m_Parent.Invalidate()
	End Sub

End Class

''' <summary>
''' The items of one band, in display order.
''' </summary>
Public Class PToolBarItemCollection
	Inherits CollectionBase

	Private m_Band As PToolBarBand

	Friend Sub New(ByVal Band As PToolBarBand)
		m_Band = Band
	End Sub

	Default Public ReadOnly Property Item(ByVal Index As Integer) As PToolBarItem
		Get
			Return CType(List(Index), PToolBarItem)
		End Get
	End Property

	Public Function Add(ByVal NewItem As PToolBarItem) As PToolBarItem
		List.Add(NewItem)
		Return NewItem
	End Function

	Public Sub AddRange(ByVal Items() As PToolBarItem)
		For Each NewItem As PToolBarItem In Items
			Add(NewItem)
		Next
	End Sub

	''' <summary>
	''' Puts NewItem just before BeforeItem, or last when BeforeItem is Nothing or not in this band.
	''' </summary>
	Public Sub Insert(ByVal BeforeItem As PToolBarItem, ByVal NewItem As PToolBarItem)
		Dim Index As Integer = -1
		If Not BeforeItem Is Nothing Then Index = List.IndexOf(BeforeItem)
		If Index < 0 Then
			List.Add(NewItem)
		Else
			List.Insert(Index, NewItem)
		End If
	End Sub

	Public Sub Remove(ByVal OldItem As PToolBarItem)
		List.Remove(OldItem)
	End Sub

	Public Function Contains(ByVal SearchItem As PToolBarItem) As Boolean
		Return List.Contains(SearchItem)
	End Function

	Public Function IndexOf(ByVal SearchItem As PToolBarItem) As Integer
		Return List.IndexOf(SearchItem)
	End Function

	Protected Overrides Sub OnInsertComplete(ByVal Index As Integer, ByVal Value As Object)
		MyBase.OnInsertComplete(Index, Value)
		m_Band.ItemAdded(CType(Value, PToolBarItem))
	End Sub

	Protected Overrides Sub OnRemoveComplete(ByVal Index As Integer, ByVal Value As Object)
		MyBase.OnRemoveComplete(Index, Value)
		m_Band.ItemRemoved(CType(Value, PToolBarItem))
	End Sub

End Class
End Namespace
