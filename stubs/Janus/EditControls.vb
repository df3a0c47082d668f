' Stand-in for the Janus GridEX edit controls (namespace Janus.Windows.GridEX.EditControls): the multi-column
' combo on a ComboBox that draws its list's columns, the mask box on MaskedTextBox and the up-down boxes on
' NumericUpDown; members as the forms call them.

Namespace Janus.Windows.GridEX.EditControls

    ''' <summary>A combo over a list of rows: shows DisplayMember, holds the ValueMember of the picked row as Value.
    ''' It fills its items itself, so two combos on one table never move each other.</summary>
    Public Class MultiColumnCombo
        Inherits ComboBox

        Private _ds As Object
        Private _dm As String = ""
        Private _vm As String
        Private _value As Object
        Private _setting As Boolean
        Private _list As IList

        Public Event CloseUp As EventHandler
        Public Event ValueChanged As EventHandler

        Public Sub New()
            DropDownList = New GridEXDropDown With {.Combo = Me}
            DrawMode = DrawMode.OwnerDrawFixed
        End Sub

        Public ReadOnly Property DropDownList As GridEXDropDown
        Public Property ControlStyle As New GridEXControlStyle
        Public Property ImageVerticalAlignment As ImageVerticalAlignment
        Public Property TextAlignment As TextAlignment
        Public Property DesignTimeLayout As GridEXLayout
            Get
                Return _layout
            End Get
            Set(v As GridEXLayout)
                _layout = v
                If v IsNot Nothing Then LayoutData = v.LayoutString
            End Set
        End Property
        Private _layout As GridEXLayout
        Public Property LayoutData As String
            Get
                Return DropDownList.LayoutData
            End Get
            Set(v As String)
                DropDownList.LayoutData = v
            End Set
        End Property

        Public Shadows Property ValueMember As String
            Get
                Return _vm
            End Get
            Set(v As String)
                _vm = v
            End Set
        End Property
        Public Shadows Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(v As Object)
                SetDataBinding(v, _dm)
            End Set
        End Property
        Public Property DataMember As String
            Get
                Return _dm
            End Get
            Set(v As String)
                SetDataBinding(_ds, v)
            End Set
        End Property

        ''' <summary>Fills the list from a table (or a DataSet and a table name); the value held so far is picked again.</summary>
        Public Sub SetDataBinding(dataSource As Object, dataMember As String)
            _ds = dataSource : _dm = If(dataMember, "")
            DropDownList.SetDataBinding(dataSource, dataMember)
            If _bound IsNot Nothing Then RemoveHandler _bound.ListChanged, AddressOf OnListChanged
            _list = DropDownList.List()
            _bound = TryCast(_list, IBindingList)
            If _bound IsNot Nothing Then AddHandler _bound.ListChanged, AddressOf OnListChanged
            _stale = False
            Fill()
        End Sub
        Private _bound As IBindingList

        ''' <summary>The list's rows changed (a reload, rows added or removed): the items follow once, keeping the value.</summary>
        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged Then Invalidate() : Return
            If _stale Then Return
            _stale = True
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf Refill))
        End Sub
        Private _stale As Boolean
        Private Sub Refill()
            If _stale Then _stale = False : Fill()
        End Sub
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Refill()
        End Sub
        Protected Overrides Sub OnDropDown(e As EventArgs)
            Refill()
            MyBase.OnDropDown(e)
        End Sub

        Private Sub Fill()
            Dim keep As Object = _value
            _setting = True
            BeginUpdate()
            Items.Clear()
            If _list IsNot Nothing Then
                For Each it As Object In _list
                    Items.Add(it)
                Next
            End If
            EndUpdate()
            _setting = False
            Dim w As Integer = VisibleColumns().Sum(Function(c) c.Width)
            If w > Width Then DropDownWidth = w
            Value = keep
        End Sub

        Private Function VisibleColumns() As List(Of GridEXColumn)
            Dim l = DropDownList.Columns.L.Where(Function(c) c.Visible AndAlso Not String.IsNullOrEmpty(c.DataMember)).ToList()
            If l.Count = 0 AndAlso Not String.IsNullOrEmpty(DisplayMember) Then l.Add(New GridEXColumn(DisplayMember) With {.Width = Width})
            Return l
        End Function

        Private Function ValueOf(item As Object) As Object
            If String.IsNullOrEmpty(_vm) Then Return item
            Return DropDownList.ReadField(item, _vm)
        End Function

        ''' <summary>The ValueMember of the picked row; setting it picks the row holding that value (none: empty).</summary>
        Public Property Value As Object
            Get
                Refill()
                If SelectedIndex >= 0 Then Return ValueOf(SelectedItem)
                Return _value
            End Get
            Set(v As Object)
                Refill()
                _value = v
                Dim i As Integer = -1
                If v IsNot Nothing AndAlso Not IsDBNull(v) Then
                    For k As Integer = 0 To Items.Count - 1
                        Dim x As Object = ValueOf(Items(k))
                        If Object.Equals(x, v) OrElse (x IsNot Nothing AndAlso Not IsDBNull(x) AndAlso x.ToString() = v.ToString()) Then i = k : Exit For
                    Next
                End If
                _setting = True
                SelectedIndex = i
                ' a box emptied by Text = "" keeps its index: the picked row is shown again
                If i >= 0 AndAlso Text <> GetItemText(Items(i)) Then Text = GetItemText(Items(i))
                If i < 0 AndAlso DropDownStyle <> ComboBoxStyle.DropDownList Then Text = ""
                _setting = False
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If _setting Then Return
            _value = If(SelectedIndex >= 0, ValueOf(SelectedItem), Nothing)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub OnDropDownClosed(e As EventArgs)
            MyBase.OnDropDownClosed(e)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub OnSelectionChangeCommitted(e As EventArgs)
            MyBase.OnSelectionChangeCommitted(e)
            If Not DroppedDown Then RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Draws the list's visible columns side by side; the box itself shows DisplayMember.</summary>
        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 Then
                Dim it As Object = Items(e.Index)
                Dim fore As Color = If((e.State And DrawItemState.Selected) <> 0, SystemColors.HighlightText, ForeColor)
                If (e.State And DrawItemState.ComboBoxEdit) <> 0 Then
                    TextRenderer.DrawText(e.Graphics, GetItemText(it), Font, e.Bounds, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
                Else
                    Dim x As Integer = e.Bounds.Left
                    For Each c As GridEXColumn In VisibleColumns()
                        Dim v As Object = DropDownList.ReadField(it, c.DataMember)
                        Dim t As String = If(v Is Nothing OrElse IsDBNull(v), "", If(c.FormatString <> "" AndAlso TypeOf v Is IFormattable, CType(v, IFormattable).ToString(c.FormatString, Nothing), v.ToString()))
                        TextRenderer.DrawText(e.Graphics, t, Font, New Rectangle(x, e.Bounds.Top, c.Width, e.Bounds.Height), fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                        x += c.Width
                    Next
                End If
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    ''' <summary>A text box with an input mask ("##:##" and the like).</summary>
    Public Class MaskEdit
        Inherits MaskedTextBox
    End Class

    Public Class IntegerUpDown
        Inherits NumericUpDown
        Public Property ImageVerticalAlignment As ImageVerticalAlignment
        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(v As Integer)
                MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, v))
            End Set
        End Property
    End Class

    Public Class NumericEditBox
        Inherits NumericUpDown
        Public Property ImageVerticalAlignment As ImageVerticalAlignment
    End Class

End Namespace
