Imports System.ComponentModel

Namespace UI
''' <summary>
''' A band of a PToolBar: a row segment with a grip on its left and its items packed after an
''' 8 px margin. Layer is the row (1 is the top one); the toolbar sets Left when it packs a row.
''' </summary>
<ToolboxItem(False), DesignTimeVisible(False)> _
Public Class PToolBarBand
	Inherits Component

	<Flags()> _
	Public Enum BandStyle
		None = 0
		''' <summary>A locked band does not show the move cursor over its grip.</summary>
		Locked = 1
	End Enum

	''' <summary>
	''' Stands for the grip of a band in hit tests: the toolbar starts dragging the band when it is
	''' pressed.
	''' </summary>
	Public Class PToolBarBandSeparator
		Private m_Band As PToolBarBand

		Friend Sub New(ByVal Band As PToolBarBand)
			m_Band = Band
		End Sub

		Public ReadOnly Property Band() As PToolBarBand
			Get
				Return m_Band
			End Get
		End Property
	End Class

	Friend m_Owner As PToolBar
	Friend m_Layer As Integer = 0
	Private m_Left As Integer
	Private m_Top As Integer
	Private m_Width As Integer = 16
	Private m_BackColor As Color = Color.FromArgb(219, 216, 209)
	Private m_Style As BandStyle = BandStyle.None
	Private m_Text As String = ""
	Private m_Items As PToolBarItemCollection
	Private m_Separator As PToolBarBandSeparator

	Public Sub New()
		MyBase.New()
		m_Items = New PToolBarItemCollection(Me)
		m_Separator = New PToolBarBandSeparator(Me)
	End Sub

	Public Sub New(ByVal Text As String)
		Me.New()
		m_Text = Text
	End Sub

	<DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
	Public ReadOnly Property Items() As PToolBarItemCollection
		Get
			Return m_Items
		End Get
	End Property

	''' <summary>
	''' The caption of the band's window while it floats.
	''' </summary>
	<DefaultValue("")> _
	Public Property Text() As String
		Get
			Return m_Text
		End Get
		Set(ByVal Value As String)
			m_Text = Value
		End Set
	End Property

	<DefaultValue(GetType(BandStyle), "None")> _
	Public Property Style() As BandStyle
		Get
			Return m_Style
		End Get
		Set(ByVal Value As BandStyle)
			m_Style = Value
		End Set
	End Property

	Public Property BackColor() As Color
		Get
			Return m_BackColor
		End Get
		Set(ByVal Value As Color)
			m_BackColor = Value
			If Not m_Owner Is Nothing Then m_Owner.Invalidate()
		End Set
	End Property

	''' <summary>
	''' The row of the band, from 1; 0 until the band joins a toolbar.
	''' </summary>
	<Browsable(False)> _
	Public ReadOnly Property Layer() As Integer
		Get
			Return m_Layer
		End Get
	End Property

	Public Function Left() As Integer
		Return m_Left
	End Function

	Friend Sub SetLeft(ByVal Value As Integer)
		m_Left = Value
	End Sub

	<Browsable(False)> _
	Public Property Top() As Integer
		Get
			Return m_Top
		End Get
		Set(ByVal Value As Integer)
			m_Top = Value
		End Set
	End Property

	<Browsable(False)> _
	Public ReadOnly Property Width() As Integer
		Get
			Return m_Width
		End Get
	End Property

	''' <summary>
	''' The band fills its row but the 2 px layer margin at the bottom.
	''' </summary>
	<Browsable(False)> _
	Public ReadOnly Property ClientRectangle() As Rectangle
		Get
			Return New Rectangle(m_Left, m_Top, m_Width, PToolBar.m_LayerHeight - 2)
		End Get
	End Property

	<Browsable(False)> _
	Public ReadOnly Property Separator() As PToolBarBandSeparator
		Get
			Return m_Separator
		End Get
	End Property

	''' <summary>
	''' Puts the band at the top of its row and its items one after another from Left + 8, each
	''' 1 px below the band top.
	''' </summary>
	Public Sub UpdatePos()
		If m_Layer > 0 Then m_Top = (m_Layer - 1) * PToolBar.m_LayerHeight
		Dim X As Integer = m_Left + 8
		For Each BandItem As PToolBarItem In m_Items
			BandItem.SetPosition(X, m_Top + 1)
			X += BandItem.Width
		Next
	End Sub

	''' <summary>
	''' Takes the preferred width from the toolbar and packs the rows again; a band outside any
	''' toolbar is left as it is.
	''' </summary>
	Public Sub Resize()
		If m_Owner Is Nothing Then Exit Sub
		m_Width = m_Owner.CalcPreferredBandSize(Me)
		m_Owner.UpdateLayer()
		m_Owner.Invalidate()
	End Sub

	''' <summary>
	''' Called by the toolbar's band collection once the band belongs to a toolbar, so items added
	''' before then get their parent and their controls.
	''' </summary>
	Friend Sub Attach(ByVal Owner As PToolBar)
		For Each BandItem As PToolBarItem In m_Items
			BandItem.m_Parent = Owner
			AddChild(BandItem)
		Next
		Resize()
	End Sub

	Friend Sub ItemAdded(ByVal NewItem As PToolBarItem)
		If m_Owner Is Nothing Then Exit Sub
		m_Owner.Add(Me, NewItem)
		AddChild(NewItem)
	End Sub

	Friend Sub ItemRemoved(ByVal OldItem As PToolBarItem)
		If Not m_Owner Is Nothing AndAlso Not OldItem.ChildControl Is Nothing Then m_Owner.Controls.Remove(OldItem.ChildControl)
		Resize()
	End Sub

	Private Sub AddChild(ByVal BandItem As PToolBarItem)
		If BandItem.Style = PToolBarItem.ItemStyle.Container AndAlso Not BandItem.ChildControl Is Nothing Then
			If Not m_Owner.Controls.Contains(BandItem.ChildControl) Then m_Owner.Controls.Add(BandItem.ChildControl)
		End If
	End Sub

End Class

''' <summary>
''' The bands of a PToolBar. A band added here joins the toolbar: it gets the first row with room
''' if it has none, and the rows are packed again; removing a band packs them too.
''' </summary>
Public Class PToolBarBandCollection
	Inherits CollectionBase

	Private m_Owner As PToolBar

	Public Sub New(ByVal Owner As PToolBar)
		m_Owner = Owner
	End Sub

	Default Public ReadOnly Property Item(ByVal Index As Integer) As PToolBarBand
		Get
			Return CType(List(Index), PToolBarBand)
		End Get
	End Property

	Public Function Add(ByVal NewBand As PToolBarBand) As PToolBarBand
		List.Add(NewBand)
		Return NewBand
	End Function

	Public Sub AddRange(ByVal Bands() As PToolBarBand)
		For Each NewBand As PToolBarBand In Bands
			Add(NewBand)
		Next
	End Sub

	Public Sub Insert(ByVal Index As Integer, ByVal NewBand As PToolBarBand)
		List.Insert(Index, NewBand)
	End Sub

	Public Sub Remove(ByVal OldBand As PToolBarBand)
		List.Remove(OldBand)
	End Sub

	Public Function Contains(ByVal SearchBand As PToolBarBand) As Boolean
		Return List.Contains(SearchBand)
	End Function

	Public Function IndexOf(ByVal SearchBand As PToolBarBand) As Integer
		Return List.IndexOf(SearchBand)
	End Function

	Protected Overrides Sub OnInsertComplete(ByVal Index As Integer, ByVal Value As Object)
		MyBase.OnInsertComplete(Index, Value)
		If m_Owner Is Nothing Then Exit Sub
		Dim NewBand As PToolBarBand = CType(Value, PToolBarBand)
		m_Owner.Add(NewBand)
		NewBand.Attach(m_Owner)
	End Sub

	Protected Overrides Sub OnRemoveComplete(ByVal Index As Integer, ByVal Value As Object)
		MyBase.OnRemoveComplete(Index, Value)
		If m_Owner Is Nothing Then Exit Sub
		m_Owner.UpdateLayer()
		m_Owner.Invalidate()
	End Sub

End Class
End Namespace
