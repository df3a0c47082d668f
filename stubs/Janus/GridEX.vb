' Stand-in for the Janus GridEX grid (namespace Janus.Windows.GridEX): a UserControl holding a DataGridView.
' Binding, the current row and its cells, checked rows, format conditions, groups, sort keys, drop-downs,
' layouts and the grid events are worked out from the forms that call them; look-only settings are kept.

Namespace Janus.Windows.GridEX

    Public Enum ButtonAppearance : [Default] : Regular : RegularFocus : Flat : FlatBorderless : Standard : Button : PopUp : Office : XP : FilledSheet : WinXPGradient : Stretch : Soft : Raised : Marked : Borderless : [Single] : Office2003 : End Enum
    Public Enum GridLineStyle : Solid : Solid2003 : Dotted : Dot : Dash : Dashed : DashDot : DashDotDot : DotDash : Light : Dark : None : End Enum
    Public Enum ImageVerticalAlignment : Near : Center : Far : Top : Bottom : End Enum
    Public Enum InheritableBoolean : [Default] : [True] : [False] : End Enum
    Public Enum TriState : Empty : [True] : [False] : End Enum
    Public Enum ThemedArea : None = 0 : [Default] = 1 : All = 255 : End Enum
    Public Enum BorderStyle : [Default] : None : Flat : FlatThin : FixedSingle : FixedSingleBeveled : FixedThin : Sunken : SunkenLight : RaisedLight : Rigid : SingleBlack : Etched : Dotted : NoBorder : RaisedLight3D : SunkenLight3D : Sunken3D : Rigid5 : End Enum
    Public Enum Appearance : [Default] : Empty : Flat : FlatBorder : FlatBorder3D : Invisible : Normal : Raised : Regular : End Enum
    Public Enum GridLines : [Default] : None : Horizontal : Vertical : Both : End Enum
    Public Enum ConditionOperator : Equal : NotEqual : GreaterThan : LessThan : IsEmpty : End Enum
    Public Enum InvalidValueAction : DisplayErrorMessage : DiscardChanges : Discard : DiscardChangesAndRestoreOldValue : DisplayErrorIcon : DisplaySuggestion : NoAction : RestorePreviousValue : UseDefaultValue : End Enum
    Public Enum GroupMode : [Default] : Collapsed : Expanded : Collapsible : Expandable : End Enum
    Public Enum EditType : [Default] : NoEdit : TextBox : CheckBox : Combo : DropDownList : CalendarCombo : NumericEdit : Custom : End Enum
    Public Enum TextAlignment : Empty : Near : Center : Far : End Enum
    Public Enum RowType : Record : GroupHeader : FilterRow : NewRecord : End Enum
    Public Enum ColumnType : Text : CheckBox : Link : End Enum
    Public Enum AggregateFunction : None : Count : Sum : Average : Min : Max : End Enum
    Public Enum View : TableView : Table : CardView : SingleCard : End Enum
    Public Enum ScrollBars : Both : None : Vertical : Horizontal : End Enum
    Public Enum FilterMode : None : Automatic : End Enum
    Public Enum SortOrder : Ascending : Descending : End Enum
    Public Enum ButtonStyle : NoButton : Ellipsis : EllipsisButton : End Enum
    Public Enum FitColumnsMode : NoFit : ExpandCurrentColumn : End Enum
    Public Enum GroupTotals : [Default] : Never : Always : End Enum

    Friend Interface IKeyed
        ReadOnly Property ItemKey As String
    End Interface

    ''' <summary>A list reached by index or key; an index or key not yet held makes the item (layouts are not always at hand).</summary>
    Public Class GridEXItems(Of T As {Class, New})
        Implements IEnumerable
        Friend L As New List(Of T)
        Public ReadOnly Property Count As Integer
            Get
                Return L.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                While L.Count <= index
                    Dim x As T = Make(Nothing)
                    If x Is Nothing Then Throw New ArgumentOutOfRangeException("index")
                    Add(x)
                End While
                Return L(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As T
            Get
                Dim i As Integer = IndexOf(key)
                If i >= 0 Then Return L(i)
                Dim x As T = Make(key)
                If x IsNot Nothing Then Add(x)
                Return x
            End Get
        End Property
        Friend Function IndexOf(key As String) As Integer
            Return L.FindIndex(Function(x) String.Equals(TryCast(x, IKeyed)?.ItemKey, key, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Function Contains(key As String) As Boolean
            Return IndexOf(key) >= 0
        End Function
        Public Sub Add(x As T)
            L.Add(x) : Attach(x) : Changed()
        End Sub
        Public Sub AddRange(xs As T())
            For Each x As T In xs
                L.Add(x) : Attach(x)
            Next
            Changed()
        End Sub
        Public Sub Remove(x As T)
            L.Remove(x) : Changed()
        End Sub
        Public Sub Remove(key As String)
            If IndexOf(key) >= 0 Then RemoveAt(IndexOf(key))
        End Sub
        Public Sub RemoveAt(index As Integer)
            L.RemoveAt(index) : Changed()
        End Sub
        Public Sub Clear()
            L.Clear() : Changed()
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return L.ToArray().GetEnumerator()
        End Function
        Protected Overridable Function Make(key As String) As T
            Return New T()
        End Function
        Protected Overridable Sub Attach(x As T)
        End Sub
        Protected Overridable Sub Changed()
        End Sub
    End Class

    ''' <summary>Colours and font marks for rows, cells and conditions.</summary>
    Public Class GridEXFormatStyle
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property BackColorGradient As Color = Color.Empty
        Public Property Blend As Single
        Public Property FontBold As TriState
        Public Property FontStrikeout As TriState
        Public Property Appearance As Appearance
        Public Property TextAlignment As TextAlignment
        Friend Sub ApplyTo(s As DataGridViewCellStyle, font As Font)
            If BackColor <> Color.Empty Then s.BackColor = BackColor
            If ForeColor <> Color.Empty Then s.ForeColor = ForeColor
            If TextAlignment <> TextAlignment.Empty Then s.Alignment = CType(Choose(TextAlignment, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleRight), DataGridViewContentAlignment)
            If (FontBold = TriState.True OrElse FontStrikeout = TriState.True) AndAlso font IsNot Nothing Then
                s.Font = New Font(If(s.Font, font), If(FontBold = TriState.True, FontStyle.Bold, FontStyle.Regular) Or If(FontStrikeout = TriState.True, FontStyle.Strikeout, FontStyle.Regular))
            End If
        End Sub
    End Class

    ''' <summary>Look of the buttons and scroll bars; kept only.</summary>
    Public Class GridEXControlStyle
        Public Property ButtonAppearance As ButtonAppearance
        Public Property ControlColor As Color
        Public Property ControlTextColor As Color
        Public Property HoverBaseColor As Color
        Public Property ScrollBarColor As Color
    End Class

    Public Class GridEXColumn
        Implements IKeyed
        Friend Table As GridEXTable
        Friend GridCol As DataGridViewColumn
        Friend Auto As Boolean
        Private _key, _member, _caption, _format As String
        Private _visible As Boolean = True
        Private _width As Integer = 100
        Private _edit As EditType
        Private _type As ColumnType
        Public Sub New()
        End Sub
        Public Sub New(key As String)
            _key = key : _member = key
        End Sub
        Private Sub Changed()
            If Table IsNot Nothing AndAlso Table.Grid IsNot Nothing Then Table.Grid.SyncColumn(Me)
        End Sub
        Friend ReadOnly Property ItemKey As String Implements IKeyed.ItemKey
            Get
                Return _key
            End Get
        End Property
        Public Property Key As String
            Get
                Return _key
            End Get
            Set(v As String)
                _key = v : If _member Is Nothing Then _member = v
            End Set
        End Property
        Public Property DataMember As String
            Get
                Return _member
            End Get
            Set(v As String)
                _member = v : If Table IsNot Nothing AndAlso Table.Grid IsNot Nothing Then Table.Grid.BuildColumns()
            End Set
        End Property
        Public Property Caption As String
            Get
                Return If(_caption, _key)
            End Get
            Set(v As String)
                _caption = v : Changed()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(v As Boolean)
                _visible = v : Changed()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(v As Integer)
                _width = v : Changed()
            End Set
        End Property
        Public Property FormatString As String
            Get
                Return _format
            End Get
            Set(v As String)
                _format = v : Changed()
            End Set
        End Property
        Public Property EditType As EditType
            Get
                Return _edit
            End Get
            Set(v As EditType)
                _edit = v : If Table IsNot Nothing AndAlso Table.Grid IsNot Nothing Then Table.Grid.BuildColumns()
            End Set
        End Property
        Public Property ColumnType As ColumnType
            Get
                Return _type
            End Get
            Set(v As ColumnType)
                _type = v : If Table IsNot Nothing AndAlso Table.Grid IsNot Nothing Then Table.Grid.BuildColumns()
            End Set
        End Property
        Public Property TextAlignment As TextAlignment
        Public Property HeaderAlignment As TextAlignment
        Public Property CellStyle As New GridEXFormatStyle
        Public Property AggregateFunction As AggregateFunction
        Public Property TotalFormatString As String
        Public Property Selectable As Boolean = True
        Public Property AllowSort As Boolean = True
        ''' <summary>The list whose DisplayMember the column shows for its value (a combo in the grid).</summary>
        Public Property DropDown As GridEXDropDown
            Get
                Return _dropDown
            End Get
            Set(v As GridEXDropDown)
                _dropDown = v : If Table IsNot Nothing AndAlso Table.Grid IsNot Nothing Then Table.Grid.BuildColumns()
            End Set
        End Property
        Private _dropDown As GridEXDropDown
        Public Property ButtonStyle As ButtonStyle
        Public Property DefaultValue As Object
        ''' <summary>The column shows a check box per row for GetCheckedRows.</summary>
        Public Property ActAsSelector As Boolean
            Get
                Return _selector
            End Get
            Set(v As Boolean)
                _selector = v : If Table IsNot Nothing AndAlso Table.Grid IsNot Nothing Then Table.Grid.BuildColumns()
            End Set
        End Property
        Private _selector As Boolean
        Public ReadOnly Property Index As Integer
            Get
                Return If(Table Is Nothing, -1, Table.Columns.L.IndexOf(Me))
            End Get
        End Property
        Public Sub AdjustToContents()
            If GridCol IsNot Nothing Then Width = GridCol.GetPreferredWidth(DataGridViewAutoSizeColumnMode.AllCells, True)
        End Sub
    End Class

    ''' <summary>Columns by index or key; a key not held gives Nothing, unless the grid's layout string is missing.</summary>
    Public Class GridEXColumnCollection
        Inherits GridEXItems(Of GridEXColumn)
        Friend Table As GridEXTable
        ''' <summary>Adds a column; a column of that key taken from the data alone gives way, one set up before is a duplicate.</summary>
        Public Overloads Function Add(key As String) As GridEXColumn
            Dim i As Integer = IndexOf(key)
            If i >= 0 AndAlso Not L(i).Auto Then Throw New ArgumentException("A column with key " & key & " already exists.")
            If i >= 0 Then L.RemoveAt(i)
            Dim c As New GridEXColumn(key)
            Add(c)
            Return c
        End Function
        Public Overloads Function Add() As GridEXColumn
            Dim c As New GridEXColumn
            Add(c)
            Return c
        End Function
        Protected Overrides Function Make(key As String) As GridEXColumn
            ' A grid whose designer layout came without its layout string keeps the columns the code names.
            If Table IsNot Nothing AndAlso Table.Grid IsNot Nothing AndAlso Table.Grid.LayoutMissing Then Return New GridEXColumn(key) With {.Auto = True}
            Return Nothing
        End Function
        Protected Overrides Sub Attach(x As GridEXColumn)
            x.Table = Table
        End Sub
        Protected Overrides Sub Changed()
            If Table.Grid IsNot Nothing Then Table.Grid.BuildColumns()
        End Sub
    End Class

    Public Class GridEXColumnSet
        Implements IKeyed
        Public Property Key As String
        Public Property Caption As String
        Public Property Visible As Boolean = True
        Friend ReadOnly Property ItemKey As String Implements IKeyed.ItemKey
            Get
                Return Key
            End Get
        End Property
    End Class

    Public Class GridEXColumnSetCollection
        Inherits GridEXItems(Of GridEXColumnSet)
        Protected Overrides Function Make(key As String) As GridEXColumnSet
            Return New GridEXColumnSet With {.Key = key}
        End Function
    End Class

    Public Class GridEXFormatCondition
        Public Sub New()
        End Sub
        Public Sub New(column As GridEXColumn, conditionOperator As ConditionOperator, value1 As Object)
            Me.Column = column : Me.ConditionOperator = conditionOperator : Me.Value1 = value1
        End Sub
        Public Property Column As GridEXColumn
        Public Property ConditionOperator As ConditionOperator
        Public Property Value1 As Object
        Public Property TargetColumn As GridEXColumn
        Public Property FormatStyle As New GridEXFormatStyle
        Friend Function Holds(row As GridEXRow) As Boolean
            Return Column IsNot Nothing AndAlso Compare(row.Cells(Column).Value, ConditionOperator, Value1)
        End Function
        Friend Shared Function Compare(a As Object, op As ConditionOperator, b As Object) As Boolean
            If op = ConditionOperator.IsEmpty Then Return IsDBNull(a) OrElse a Is Nothing OrElse a.ToString() = ""
            Dim c As Integer
            Try
                If IsDBNull(a) OrElse a Is Nothing OrElse IsDBNull(b) OrElse b Is Nothing Then
                    c = If((IsDBNull(a) OrElse a Is Nothing) = (IsDBNull(b) OrElse b Is Nothing), 0, 1)
                ElseIf TypeOf a Is IComparable AndAlso a.GetType() IsNot b.GetType() AndAlso TypeOf b IsNot String Then
                    c = CType(a, IComparable).CompareTo(Convert.ChangeType(b, a.GetType()))
                ElseIf TypeOf a Is IComparable AndAlso a.GetType() Is b.GetType() Then
                    c = CType(a, IComparable).CompareTo(b)
                Else
                    c = String.Compare(a.ToString(), b.ToString(), StringComparison.Ordinal)
                End If
            Catch
                c = String.Compare(a.ToString(), b.ToString(), StringComparison.Ordinal)
            End Try
            Select Case op
                Case ConditionOperator.Equal : Return c = 0
                Case ConditionOperator.NotEqual : Return c <> 0
                Case ConditionOperator.GreaterThan : Return c > 0
                Case Else : Return c < 0
            End Select
        End Function
    End Class

    Public Class GridEXFilterCondition
        Public Property Column As GridEXColumn
        Public Property ConditionOperator As ConditionOperator
        Public Property Value1 As Object
    End Class

    Public Class GridEXGroup
        Public Sub New()
        End Sub
        Public Sub New(column As GridEXColumn)
            Me.Column = column
        End Sub
        Public Property Column As GridEXColumn
        Public Property GroupPrefix As String
        Public Property SortOrder As SortOrder
    End Class

    Public Class GridEXSortKey
        Public Sub New()
        End Sub
        Public Sub New(column As GridEXColumn, sortOrder As SortOrder)
            Me.Column = column : Me.SortOrder = sortOrder
        End Sub
        Public Property Column As GridEXColumn
        Public Property SortOrder As SortOrder
    End Class

    ''' <summary>Groups and sort keys order the rows (groups first); the grid has no group header rows.</summary>
    Public Class GridEXOrderCollection(Of T As {Class, New})
        Inherits GridEXItems(Of T)
        Friend Table As GridEXTable
        Protected Overrides Sub Changed()
            If Table IsNot Nothing AndAlso Table.Grid IsNot Nothing Then Table.Grid.ApplySort()
        End Sub
    End Class

    Public Class GridEXTable
        Implements IKeyed
        Friend Grid As GridEX
        Public Sub New()
            Columns = New GridEXColumnCollection With {.Table = Me}
            Groups = New GridEXOrderCollection(Of GridEXGroup) With {.Table = Me}
            SortKeys = New GridEXOrderCollection(Of GridEXSortKey) With {.Table = Me}
        End Sub
        Public Property Key As String
        Public Property Caption As String
        Public Property DataMember As String
        Public ReadOnly Property Columns As GridEXColumnCollection
        Public ReadOnly Property Groups As GridEXOrderCollection(Of GridEXGroup)
        Public ReadOnly Property SortKeys As GridEXOrderCollection(Of GridEXSortKey)
        Public ReadOnly Property ColumnSets As New GridEXColumnSetCollection
        Public ReadOnly Property FormatConditions As New GridEXItems(Of GridEXFormatCondition)
        Public ReadOnly Property ChildTables As New GridEXItems(Of GridEXTable)
        Public Property ColumnHeaders As InheritableBoolean
        Public Property AllowAddNew As InheritableBoolean
        Public Property AllowDelete As InheritableBoolean
        Public Property AllowEdit As InheritableBoolean
        Friend ReadOnly Property ItemKey As String Implements IKeyed.ItemKey
            Get
                Return Key
            End Get
        End Property
    End Class

    Public Class GridEXCell
        Friend Row As GridEXRow
        Friend _text As String
        Public Property Column As GridEXColumn
        Public Property ImageIndex As Integer = -1
        Public Property FormatStyle As GridEXFormatStyle
        Public Property Value As Object
            Get
                Return Row.Grid.ReadField(Row.DataRow, Column.DataMember)
            End Get
            Set(v As Object)
                Row.Grid.WriteField(Row.DataRow, Column.DataMember, v)
            End Set
        End Property
        Public Property Text As String
            Get
                If _text IsNot Nothing Then Return _text
                Dim v As Object = Value
                If Column.DropDown IsNot Nothing Then v = Column.DropDown.DisplayOf(v)
                If IsDBNull(v) OrElse v Is Nothing Then Return ""
                If Column.FormatString <> "" AndAlso TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(Column.FormatString, Nothing)
                Return v.ToString()
            End Get
            Set(v As String)
                _text = v
            End Set
        End Property
    End Class

    Public Class GridEXCellCollection
        Implements IEnumerable
        Private ReadOnly _row As GridEXRow
        Private ReadOnly _cells As New Dictionary(Of GridEXColumn, GridEXCell)
        Friend Sub New(row As GridEXRow)
            _row = row
        End Sub
        Default Public ReadOnly Property Item(column As Object) As GridEXCell
            Get
                Dim c As GridEXColumn = _row.Grid.ColumnOf(column)
                If Not _cells.ContainsKey(c) Then _cells(c) = New GridEXCell With {.Row = _row, .Column = c}
                Return _cells(c)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _row.Grid.RootTable.Columns.Count
            End Get
        End Property
        Friend ReadOnly Property Touched As ICollection(Of GridEXCell)
            Get
                Return _cells.Values
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim l As New List(Of GridEXCell)
            For Each c As GridEXColumn In _row.Grid.RootTable.Columns
                l.Add(Item(c))
            Next
            Return l.GetEnumerator()
        End Function
    End Class

    Public Class GridEXRow
        Friend Grid As GridEX
        Friend Sub New(grid As GridEX, position As Integer, item As Object)
            Me.Grid = grid : Me.Position = position : DataRow = item : Cells = New GridEXCellCollection(Me)
        End Sub
        Public ReadOnly Property Position As Integer
        Public ReadOnly Property RowIndex As Integer
            Get
                Return Position
            End Get
        End Property
        ''' <summary>The bound item of the row (a DataRowView for tables).</summary>
        Public ReadOnly Property DataRow As Object
        Public ReadOnly Property Cells As GridEXCellCollection
        Public Property RowType As RowType = RowType.Record
        Public Property GroupCaption As String
        Public Property RowStyle As GridEXFormatStyle
        Public Property IsChecked As Boolean
            Get
                Return Grid.Checked.Contains(GridEX.RowKey(DataRow))
            End Get
            Set(v As Boolean)
                If v Then Grid.Checked.Add(GridEX.RowKey(DataRow)) Else Grid.Checked.Remove(GridEX.RowKey(DataRow))
                Grid.Grid.Invalidate()
            End Set
        End Property
        Public ReadOnly Property Table As GridEXTable
            Get
                Return Grid.RootTable
            End Get
        End Property
        Public Function GetRecordCount(Optional table As GridEXTable = Nothing) As Integer
            Return If(RowType = RowType.Record, 1, Grid.RowCount)
        End Function
    End Class

    Public Class RowLoadEventArgs
        Inherits EventArgs
        Public Sub New(row As GridEXRow)
            Me.Row = row
        End Sub
        Public ReadOnly Property Row As GridEXRow
    End Class

    Public Class ColumnActionEventArgs
        Inherits EventArgs
        Public Sub New(column As GridEXColumn)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column As GridEXColumn
    End Class

    Public Class ColumnActionCancelEventArgs
        Inherits CancelEventArgs
        Public Sub New(column As GridEXColumn)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column As GridEXColumn
    End Class

    Public Class EditingCellEventArgs
        Inherits ColumnActionCancelEventArgs
        Public Sub New(column As GridEXColumn, value As Object)
            MyBase.New(column)
            Me.Value = value
        End Sub
        Public Property Value As Object
    End Class

    Public Class UpdatingCellEventArgs
        Inherits EditingCellEventArgs
        Public Sub New(column As GridEXColumn, value As Object)
            MyBase.New(column, value)
        End Sub
    End Class

    Public Class InitCustomEditEventArgs
        Inherits EditingCellEventArgs
        Public Sub New(column As GridEXColumn, value As Object)
            MyBase.New(column, value)
        End Sub
        Public Property EditControl As Control
    End Class

    Public Class EndCustomEditEventArgs
        Inherits EditingCellEventArgs
        Public Sub New(column As GridEXColumn, value As Object)
            MyBase.New(column, value)
        End Sub
        Public Property EditControl As Control
    End Class

    Public Class RowActionCancelEventArgs
        Inherits CancelEventArgs
        Public Sub New(row As GridEXRow)
            Me.Row = row
        End Sub
        Public ReadOnly Property Row As GridEXRow
    End Class

    Public Class DropDownHideEventArgs
        Inherits ColumnActionEventArgs
        Public Sub New(column As GridEXColumn)
            MyBase.New(column)
        End Sub
    End Class

    Public Class ErrorEventArgs
        Inherits EventArgs
        Public Sub New(ex As Exception)
            Exception = ex
        End Sub
        Public ReadOnly Property Exception As Exception
        Public Property DisplayErrorMessage As Boolean = True
    End Class

    ''' <summary>A saved grid layout: LayoutString holds the columns and table settings as XML.</summary>
    Public Class GridEXLayout
        Implements IKeyed
        Public Property Key As String
        Public Property LayoutString As String
        Public Property IsCurrentLayout As Boolean
        Public ReadOnly Property LayoutReferences As New GridEXItems(Of Janus.Windows.Common.Layouts.JanusLayoutReference)
        Friend ReadOnly Property ItemKey As String Implements IKeyed.ItemKey
            Get
                Return Key
            End Get
        End Property
    End Class

    ''' <summary>The rows the grid is bound to, held apart so a grid that is not on a form still answers.</summary>
    Public Class GridEX
        Inherits UserControl
        Implements ISupportInitialize

        Friend ReadOnly Grid As New DataGridView
        Friend ReadOnly Checked As New HashSet(Of Object)
        Private _root As GridEXTable
        Private _ds As Object
        Private _dm As String = ""
        Private _ownContext As BindingContext
        Private _lastRow As Integer = -2
        Private _fixedColumns As Boolean
        Private _rowsShown As New Dictionary(Of Integer, GridEXRow)
        Private _rowEdited As Boolean
        Private _custom As Control, _customCol As GridEXColumn

        Public Event FormattingRow As EventHandler(Of RowLoadEventArgs)
        Public Event SelectionChanged As EventHandler
        Public Event ColumnButtonClick As EventHandler(Of ColumnActionEventArgs)
        Public Event LinkClicked As EventHandler(Of ColumnActionEventArgs)
        Public Event CellValueChanged As EventHandler(Of ColumnActionEventArgs)
        Public Event CellUpdated As EventHandler(Of ColumnActionEventArgs)
        Public Event CellEdited As EventHandler(Of ColumnActionEventArgs)
        Public Event DropDown As EventHandler(Of ColumnActionEventArgs)
        Public Event DropDownHide As EventHandler(Of DropDownHideEventArgs)
        Public Event UpdatingCell As EventHandler(Of UpdatingCellEventArgs)
        Public Event EditingCell As EventHandler(Of EditingCellEventArgs)
        Public Event InitCustomEdit As EventHandler(Of InitCustomEditEventArgs)
        Public Event EndCustomEdit As EventHandler(Of EndCustomEditEventArgs)
        Public Event AddingRecord As CancelEventHandler
        Public Event RecordAdded As EventHandler
        Public Event UpdatingRecord As CancelEventHandler
        Public Event RecordUpdated As EventHandler
        Public Event CancelingRowEdit As EventHandler(Of RowActionCancelEventArgs)
        Public Event [Error] As EventHandler(Of ErrorEventArgs)

        Public Sub New()
            RootTable = New GridEXTable
            With Grid
                .Dock = DockStyle.Fill
                .AutoGenerateColumns = False
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
                .RowHeadersWidth = 24
                .BackgroundColor = SystemColors.Window
            End With
            Controls.Add(Grid)
            AddHandler Grid.CurrentCellChanged, AddressOf OnCurrentChanged
            AddHandler Grid.RowPrePaint, AddressOf OnRowPrePaint
            AddHandler Grid.CellFormatting, AddressOf OnCellFormatting
            AddHandler Grid.CellPainting, AddressOf OnCellPainting
            AddHandler Grid.CellValueChanged, Sub(s, e) If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 AndAlso Not ColOf(e.ColumnIndex).ActAsSelector Then RaiseEvent CellValueChanged(Me, New ColumnActionEventArgs(ColOf(e.ColumnIndex)))
            AddHandler Grid.CurrentCellDirtyStateChanged, Sub(s, e) If Grid.IsCurrentCellDirty AndAlso TypeOf Grid.CurrentCell Is DataGridViewCheckBoxCell Then Grid.CommitEdit(DataGridViewDataErrorContexts.Commit)
            AddHandler Grid.CellBeginEdit, AddressOf OnCellBeginEdit
            AddHandler Grid.CellValidating, AddressOf OnCellValidating
            AddHandler Grid.RowEnter, Sub(s, e) _rowEdited = False
            AddHandler Grid.CellEndEdit, Sub(s, e)
                                             _rowEdited = True
                                             RaiseEvent CellUpdated(Me, New ColumnActionEventArgs(ColOf(e.ColumnIndex)))
                                             RaiseEvent CellEdited(Me, New ColumnActionEventArgs(ColOf(e.ColumnIndex)))
                                         End Sub
            AddHandler Grid.RowLeave, AddressOf OnRowLeave
            AddHandler Grid.CellContentClick, AddressOf OnCellContentClick
            AddHandler Grid.DataError, Sub(s, e)
                                           e.ThrowException = False
                                           Dim a As New ErrorEventArgs(e.Exception)
                                           RaiseEvent [Error](Me, a)
                                           If a.DisplayErrorMessage AndAlso InvalidValueAction = InvalidValueAction.DisplayErrorMessage AndAlso (e.Context And DataGridViewDataErrorContexts.Commit) <> 0 Then MessageBox.Show(e.Exception.Message)
                                           If e.Context And DataGridViewDataErrorContexts.Commit Then Grid.CancelEdit()
                                       End Sub
            AddHandler Grid.KeyDown, AddressOf OnGridKeyDown
            AddHandler Grid.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler Grid.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler Grid.Click, Sub(s, e) OnClick(e)
            AddHandler Grid.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler Grid.MouseDown, Sub(s, e) OnMouseDown(e)
            AddHandler Grid.MouseUp, Sub(s, e) OnMouseUp(e)
            AddHandler Grid.LostFocus, Sub(s, e) OnLostFocus(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

#Region "Look (kept; the plain ones reach the grid)"
        Public Property EditorsControlStyle As New GridEXControlStyle
        Public Property ControlStyle As New GridEXControlStyle
        Public Property HasEditorsControlStyle As Boolean
        Public Property RowFormatStyle As New GridEXFormatStyle
        Public Property AlternatingRowFormatStyle As New GridEXFormatStyle
        Public Property GroupRowFormatStyle As New GridEXFormatStyle
        Public Property SelectedFormatStyle As New GridEXFormatStyle
        Public Property HeaderFormatStyle As New GridEXFormatStyle
        Public Property NewRowFormatStyle As New GridEXFormatStyle
        Public Property TotalRowFormatStyle As New GridEXFormatStyle
        Public Property RowWithErrorsFormatStyle As New GridEXFormatStyle
        Public Property FormatStyle As New GridEXFormatStyle
        Public Property AlternatingColors As Boolean
        Public Property EmptyRows As Boolean
        Public Property GridLineStyle As GridLineStyle
        Public Property GroupByBoxVisible As Boolean
        ''' <summary>A bar under the grid: first, previous, "Record n of m", next, last.</summary>
        Public Property RecordNavigator As Boolean
            Get
                Return _nav IsNot Nothing
            End Get
            Set(v As Boolean)
                If v = (_nav IsNot Nothing) Then Return
                If Not v Then
                    Controls.Remove(_nav) : _nav = Nothing : Return
                End If
                _nav = New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 26, .WrapContents = False}
                For Each b As String In {"|<", "<", "", ">", ">|"}
                    Dim k As String = b
                    Dim c As Control = If(b = "", CType(New Label With {.AutoSize = True, .Padding = New Padding(4)}, Control), New Button With {.Text = b, .Width = 34, .Height = 22, .Margin = New Padding(1), .Padding = Padding.Empty})
                    AddHandler c.Click, Sub()
                                            If k = "|<" Then MoveFirst() Else If k = "<" Then MovePrevious() Else If k = ">" Then MoveNext() Else If k = ">|" Then MoveLast()
                                        End Sub
                    _nav.Controls.Add(c)
                Next
                Controls.Add(_nav)
                ShowPosition()
            End Set
        End Property
        Private _nav As FlowLayoutPanel
        Public Property RecordNavigatorText As String = "Record:|of"
        Private Sub ShowPosition()
            If _nav Is Nothing Then Return
            Dim t() As String = (RecordNavigatorText & "|").Split("|"c)
            _nav.Controls(2).Text = String.Format("{0} {1} {2} {3}", t(0), Row + 1, t(1), RowCount).Trim()
        End Sub
        Public Shadows Property BorderStyle As BorderStyle
        Public Property FlatBorderColor As Color
        Public Property FlatBorderInHeaders As InheritableBoolean
        Public Property ThemedAreas As ThemedArea
        Public Property GroupMode As GroupMode
        Public Property GroupTotals As GroupTotals
        Public Property ExternalImageList As ImageList
        Public Property InvalidValueAction As InvalidValueAction
        Public Property TotalRow As InheritableBoolean
        Public Property View As View
        Public Property AutomaticSort As Boolean = True
        Public Property FilterMode As FilterMode
        Public Property Hierarchical As Boolean
        Public Property DesignTimeLayout As GridEXLayout
            Get
                Return _layout
            End Get
            Set(v As GridEXLayout)
                _layout = v
                LayoutMissing = v IsNot Nothing AndAlso String.IsNullOrEmpty(v.LayoutString)
                If v IsNot Nothing Then LayoutData = v.LayoutString
            End Set
        End Property
        Private _layout As GridEXLayout
        Friend LayoutMissing As Boolean
        Public ReadOnly Property Layouts As New GridEXItems(Of GridEXLayout)
        Public Property GridLineColor As Color
            Get
                Return Grid.GridColor
            End Get
            Set(v As Color)
                If v <> Color.Empty Then Grid.GridColor = v
            End Set
        End Property
        Public Property GridLines As GridLines
            Get
                Return _lines
            End Get
            Set(v As GridLines)
                _lines = v
                Grid.CellBorderStyle = CType(Choose(v + 1, DataGridViewCellBorderStyle.Single, DataGridViewCellBorderStyle.None, DataGridViewCellBorderStyle.SingleHorizontal, DataGridViewCellBorderStyle.SingleVertical, DataGridViewCellBorderStyle.Single), DataGridViewCellBorderStyle)
            End Set
        End Property
        Private _lines As GridLines
        Public Property ColumnAutoResize As Boolean
            Get
                Return Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            End Get
            Set(v As Boolean)
                Grid.AutoSizeColumnsMode = If(v, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            End Set
        End Property
        Public Property RowHeaders As InheritableBoolean
            Get
                Return If(Grid.RowHeadersVisible, InheritableBoolean.True, InheritableBoolean.False)
            End Get
            Set(v As InheritableBoolean)
                Grid.RowHeadersVisible = v <> InheritableBoolean.False
            End Set
        End Property
        Public Property ColumnHeaders As InheritableBoolean
            Get
                Return If(Grid.ColumnHeadersVisible, InheritableBoolean.True, InheritableBoolean.False)
            End Get
            Set(v As InheritableBoolean)
                Grid.ColumnHeadersVisible = v <> InheritableBoolean.False
            End Set
        End Property
        Public Property ScrollBars As ScrollBars
            Get
                Return _bars
            End Get
            Set(v As ScrollBars)
                _bars = v
                Grid.ScrollBars = CType(Choose(v + 1, System.Windows.Forms.ScrollBars.Both, System.Windows.Forms.ScrollBars.None, System.Windows.Forms.ScrollBars.Vertical, System.Windows.Forms.ScrollBars.Horizontal), System.Windows.Forms.ScrollBars)
            End Set
        End Property
        Private _bars As ScrollBars
        Public Property AllowAddNew As InheritableBoolean
            Get
                Return RootTable.AllowAddNew
            End Get
            Set(v As InheritableBoolean)
                RootTable.AllowAddNew = v : ApplyRights()
            End Set
        End Property
        Public Property AllowDelete As InheritableBoolean
            Get
                Return RootTable.AllowDelete
            End Get
            Set(v As InheritableBoolean)
                RootTable.AllowDelete = v : ApplyRights()
            End Set
        End Property
        Public Property AllowEdit As InheritableBoolean
            Get
                Return RootTable.AllowEdit
            End Get
            Set(v As InheritableBoolean)
                RootTable.AllowEdit = v : ApplyRights()
            End Set
        End Property
        Private Sub ApplyRights()
            Grid.AllowUserToAddRows = RootTable.AllowAddNew = InheritableBoolean.True
            Grid.AllowUserToDeleteRows = RootTable.AllowDelete = InheritableBoolean.True
            Grid.ReadOnly = RootTable.AllowEdit = InheritableBoolean.False
        End Sub
        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            Grid.ContextMenuStrip = ContextMenuStrip
            MyBase.OnContextMenuStripChanged(e)
        End Sub
        Protected Overrides Sub OnContextMenuChanged(e As EventArgs)
            Grid.ContextMenu = ContextMenu
            MyBase.OnContextMenuChanged(e)
        End Sub
        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            Grid.BackgroundColor = BackColor
            MyBase.OnBackColorChanged(e)
        End Sub
#End Region

#Region "Layout"
        ''' <summary>The layout XML: RootTable columns (Key, DataMember, Caption, Width, Visible, Position, EditType, ColumnType, FormatString) and table rights.</summary>
        Public Overridable Property LayoutData As String
            Get
                Return _layoutData
            End Get
            Set(v As String)
                _layoutData = v
                If String.IsNullOrEmpty(v) Then Return
                Dim x As New XmlDocument
                Try
                    x.LoadXml(v)
                Catch ex As XmlException
                    Return
                End Try
                Dim t As XmlNode = x.DocumentElement.SelectSingleNode("RootTable")
                If t Is Nothing Then Return
                Dim cols = t.SelectNodes("Columns/*")
                If cols.Count > 0 Then
                    Dim l As New List(Of GridEXColumn)
                    For Each n As XmlNode In cols
                        Dim c As New GridEXColumn(Nod(n, "Key", n.Attributes("ID")?.Value))
                        c.DataMember = Nod(n, "DataMember", c.Key)
                        If Nod(n, "Caption", Nothing) IsNot Nothing Then c.Caption = Nod(n, "Caption", "")
                        c.Visible = Nod(n, "Visible", "True") <> "False"
                        c.Width = CInt(Val(Nod(n, "Width", "100")))
                        c.FormatString = Nod(n, "FormatString", Nothing)
                        [Enum].TryParse(Nod(n, "EditType", "Default"), c.EditType)
                        [Enum].TryParse(Nod(n, "ColumnType", "Text"), c.ColumnType)
                        c.ActAsSelector = Nod(n, "ActAsSelector", "") = "True"
                        l.Add(c)
                    Next
                    RootTable.Columns.L.Clear()
                    RootTable.Columns.AddRange(l.OrderBy(Function(c) Val(Nod(cols(l.IndexOf(c)), "Position", CStr(l.IndexOf(c))))).ToArray())
                    _fixedColumns = True
                End If
                For Each p As String In {"AllowEdit", "AllowAddNew", "AllowDelete"}
                    Dim s As String = Nod(t, p, Nothing)
                    If s IsNot Nothing Then CallByName(Me, p, CallType.Let, If(s = "True", InheritableBoolean.True, InheritableBoolean.False))
                Next
                LayoutLoaded(x.DocumentElement)
            End Set
        End Property
        Private _layoutData As String
        Protected Overridable Sub LayoutLoaded(x As XmlNode)
        End Sub
        Friend Shared Function Nod(n As XmlNode, name As String, dflt As String) As String
            Dim c As XmlNode = n.SelectSingleNode(name)
            Return If(c Is Nothing, dflt, c.InnerText)
        End Function
#End Region

#Region "Tables and columns"
        Public Property RootTable As GridEXTable
            Get
                Return _root
            End Get
            Set(v As GridEXTable)
                _root = v : v.Grid = Me : BuildColumns()
            End Set
        End Property
        ''' <summary>Tables(0) is the root table; further ones are its child tables.</summary>
        Public ReadOnly Property Tables(index As Object) As GridEXTable
            Get
                If TypeOf index Is String Then
                    If String.Equals(RootTable.Key, CStr(index), StringComparison.OrdinalIgnoreCase) OrElse RootTable.ChildTables.IndexOf(CStr(index)) < 0 Then Return RootTable
                    Return RootTable.ChildTables(CStr(index))
                End If
                Return If(CInt(index) = 0, RootTable, RootTable.ChildTables(CInt(index) - 1))
            End Get
        End Property
        Public ReadOnly Property DropDowns As New GridEXDropDownCollection With {.Grid = Me}

        Friend Function ColumnOf(column As Object) As GridEXColumn
            If TypeOf column Is GridEXColumn Then Return CType(column, GridEXColumn)
            If TypeOf column Is String Then Return If(RootTable.Columns(CStr(column)), New GridEXColumn(CStr(column)))
            Return RootTable.Columns(CInt(column))
        End Function
        Private Function ColOf(gridIndex As Integer) As GridEXColumn
            Return If(gridIndex < 0, Nothing, TryCast(Grid.Columns(gridIndex).Tag, GridEXColumn))
        End Function

        ''' <summary>Makes the grid's columns again from the root table's.</summary>
        Friend Sub BuildColumns()
            If _building Then Return
            _building = True
            _builds += 1
            Try
                Grid.Columns.Clear()
                Dim props = Fields()
                For Each c As GridEXColumn In RootTable.Columns
                    Dim p As PropertyDescriptor = If(props Is Nothing OrElse c.DataMember Is Nothing, Nothing, props.Find(c.DataMember, True))
                    Dim g As DataGridViewColumn
                    If c.ColumnType = ColumnType.CheckBox OrElse c.EditType = EditType.CheckBox OrElse c.ActAsSelector OrElse (p IsNot Nothing AndAlso p.PropertyType Is GetType(Boolean)) Then
                        g = New DataGridViewCheckBoxColumn
                    ElseIf c.ColumnType = ColumnType.Link Then
                        g = New DataGridViewLinkColumn
                    ElseIf c.ButtonStyle <> ButtonStyle.NoButton Then
                        g = New DataGridViewButtonColumn
                    Else
                        g = New DataGridViewTextBoxColumn
                    End If
                    If Not c.ActAsSelector AndAlso p IsNot Nothing Then g.DataPropertyName = p.Name
                    g.Name = c.Key : g.Tag = c : c.GridCol = g
                    Grid.Columns.Add(g)
                    SyncColumn(c)
                Next
            Finally
                _building = False
            End Try
        End Sub
        Private _building As Boolean
        Private _builds As Integer

        Friend Sub SyncColumn(c As GridEXColumn)
            Dim g As DataGridViewColumn = c.GridCol
            If g Is Nothing OrElse g.DataGridView IsNot Grid Then Return
            g.HeaderText = c.Caption
            g.Visible = c.Visible
            If c.Width > 0 Then g.Width = c.Width
            g.DefaultCellStyle.Format = c.FormatString
            If c.HeaderAlignment <> TextAlignment.Empty Then g.HeaderCell.Style.Alignment = CType(Choose(c.HeaderAlignment, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleRight), DataGridViewContentAlignment)
            g.ReadOnly = c.EditType = EditType.NoEdit OrElse g.DataPropertyName = ""
            g.SortMode = If(c.AllowSort AndAlso AutomaticSort AndAlso Not c.ActAsSelector, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
        End Sub

        Public Sub RetrieveStructure()
            RootTable.Columns.L.Clear()
            _fixedColumns = False
            AddDataColumns()
            BuildColumns()
        End Sub

        Public Sub ClearStructure()
            RootTable.Columns.L.Clear()
            _fixedColumns = False
            BuildColumns()
        End Sub

        Private Sub AddDataColumns()
            Dim props = Fields()
            If props Is Nothing Then Return
            For Each p As PropertyDescriptor In props
                If GetType(IList).IsAssignableFrom(p.PropertyType) OrElse RootTable.Columns.L.Exists(Function(x) String.Equals(x.DataMember, p.Name, StringComparison.OrdinalIgnoreCase)) Then Continue For
                Dim c As New GridEXColumn(p.Name) With {.Auto = True}
                If p.PropertyType Is GetType(Boolean) Then c.ColumnType = ColumnType.CheckBox
                RootTable.Columns.L.Add(c) : c.Table = RootTable
            Next
        End Sub
#End Region

#Region "Binding"
        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(v As Object)
                _ds = v : Bind()
            End Set
        End Property
        Public Property DataMember As String
            Get
                Return _dm
            End Get
            Set(v As String)
                _dm = If(v, "") : Bind()
            End Set
        End Property
        Public Sub SetDataBinding(dataSource As Object, dataMember As String)
            _ds = dataSource : _dm = If(dataMember, "") : Bind()
        End Sub

        ''' <summary>The form's currency manager for the bound list; a grid not on a form keeps its own.</summary>
        Friend Function Manager() As CurrencyManager
            If _ds Is Nothing Then Return Nothing
            Dim ctx As BindingContext = BindingContext
            If ctx Is Nothing Then
                If _ownContext Is Nothing Then _ownContext = New BindingContext
                ctx = _ownContext
            End If
            Try
                Return TryCast(ctx(_ds, _dm), CurrencyManager)
            Catch ex As ArgumentException
                Return Nothing
            End Try
        End Function
        Friend Function List() As IList
            Dim cm As CurrencyManager = Manager()
            Return If(cm Is Nothing, Nothing, cm.List)
        End Function
        Private Function Fields() As PropertyDescriptorCollection
            Dim cm As CurrencyManager = Manager()
            Return If(cm Is Nothing, Nothing, cm.GetItemProperties())
        End Function

        Private Sub Bind()
            Checked.Clear()
            _lastRow = -2
            If Manager() Is Nothing Then
                Grid.DataSource = Nothing
                Return
            End If
            If Not _fixedColumns Then AddDataColumns()
            BuildColumns()
            If BindingContext IsNot Nothing Then
                Grid.DataSource = Nothing
                Grid.DataMember = _dm
                Grid.DataSource = _ds
            End If
            ApplySort()
            ' The current row follows the form's currency manager too (the form moves it: first, next, find).
            If _cm IsNot Nothing Then RemoveHandler _cm.PositionChanged, AddressOf OnCurrentChanged
            _cm = Manager()
            AddHandler _cm.PositionChanged, AddressOf OnCurrentChanged
            OnCurrentChanged(Me, EventArgs.Empty)
            Bound()
        End Sub
        Private _cm As CurrencyManager
        Protected Overridable Sub Bound()
        End Sub
        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            MyBase.OnBindingContextChanged(e)
            If _ds IsNot Nothing AndAlso BindingContext IsNot Nothing AndAlso Grid.DataSource Is Nothing Then Bind()
        End Sub

        ''' <summary>Binds the grid again when its rows no longer match the list (Mono's grid adds a row twice after AddNew).</summary>
        Private Sub Resync()
            If Grid.DataSource Is Nothing OrElse Grid.Rows.Count = RowCount + If(Grid.AllowUserToAddRows, 1, 0) Then Return
            Grid.DataSource = Nothing
            Grid.DataMember = _dm
            Grid.DataSource = _ds
        End Sub
        Private Sub ResyncLater()
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf Resync)) Else Resync()
        End Sub

        Friend Sub ApplySort()
            Dim v As DataView = TryCast(List(), DataView)
            If v Is Nothing Then Return
            Dim s As New List(Of String)
            For Each g As GridEXGroup In RootTable.Groups
                If g.Column IsNot Nothing Then s.Add("[" & g.Column.DataMember & "]" & If(g.SortOrder = SortOrder.Descending, " DESC", ""))
            Next
            For Each k As GridEXSortKey In RootTable.SortKeys
                If k.Column IsNot Nothing Then s.Add("[" & k.Column.DataMember & "]" & If(k.SortOrder = SortOrder.Descending, " DESC", ""))
            Next
            If s.Count > 0 OrElse RootTable.Groups.Count + RootTable.SortKeys.Count = 0 AndAlso _sorted Then v.Sort = String.Join(", ", s)
            _sorted = s.Count > 0
        End Sub
        Private _sorted As Boolean

        Friend Shared Function RowKey(item As Object) As Object
            Dim v As DataRowView = TryCast(item, DataRowView)
            Return If(v Is Nothing, item, v.Row)
        End Function
        Friend Function ReadField(item As Object, member As String) As Object
            If item Is Nothing Then Return Nothing
            If TypeOf item Is DataRowView Then
                Dim v As DataRowView = CType(item, DataRowView)
                If v.DataView.Table.Columns.Contains(member) Then Return v(member)
                Return Nothing
            End If
            Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(item).Find(member, True)
            Return If(p Is Nothing, Nothing, p.GetValue(item))
        End Function
        Friend Sub WriteField(item As Object, member As String, value As Object)
            If item Is Nothing Then Return
            If TypeOf item Is DataRowView Then
                CType(item, DataRowView)(member) = If(value, DBNull.Value)
            Else
                TypeDescriptor.GetProperties(item).Find(member, True)?.SetValue(item, value)
            End If
            Grid.Invalidate()
        End Sub
#End Region

#Region "Rows and values"
        ''' <summary>The current row, or Nothing when the grid holds none.</summary>
        Public Overridable Function GetRow() As GridEXRow
            Dim cm As CurrencyManager = Manager()
            If cm Is Nothing OrElse cm.Count = 0 OrElse cm.Position < 0 Then Return Nothing
            Return New GridEXRow(Me, cm.Position, cm.Current)
        End Function
        Public Function GetRow(position As Integer) As GridEXRow
            Dim l As IList = List()
            If l Is Nothing OrElse position < 0 OrElse position >= l.Count Then Return Nothing
            Return New GridEXRow(Me, position, l(position))
        End Function
        Public Function GetRows() As GridEXRow()
            Dim l As IList = List()
            Dim r As New List(Of GridEXRow)
            If l IsNot Nothing Then
                For i As Integer = 0 To l.Count - 1
                    r.Add(New GridEXRow(Me, i, l(i)))
                Next
            End If
            Return r.ToArray()
        End Function
        Public Function GetCheckedRows() As GridEXRow()
            Return GetRows().Where(Function(r) r.IsChecked).ToArray()
        End Function
        Public ReadOnly Property RowCount As Integer
            Get
                Dim l As IList = List()
                Return If(l Is Nothing, 0, l.Count)
            End Get
        End Property
        Public ReadOnly Property RecordCount As Integer
            Get
                Return RowCount
            End Get
        End Property
        ''' <summary>Position of the current row (-1 when none).</summary>
        Public Property Row As Integer
            Get
                Dim cm As CurrencyManager = Manager()
                Return If(cm Is Nothing OrElse cm.Count = 0, -1, cm.Position)
            End Get
            Set(v As Integer)
                Dim cm As CurrencyManager = Manager()
                If cm IsNot Nothing AndAlso v >= 0 AndAlso v < cm.Count Then cm.Position = v
            End Set
        End Property

        Public Overridable Function GetValue(column As Object) As Object
            Dim r As GridEXRow = GetRow()
            If r Is Nothing Then Return Nothing
            If Grid.IsCurrentCellDirty AndAlso Grid.CurrentCell IsNot Nothing AndAlso ColOf(Grid.CurrentCell.ColumnIndex) Is ColumnOf(column) Then Return Grid.CurrentCell.EditedFormattedValue
            Return r.Cells(column).Value
        End Function
        Public Sub SetValue(column As Object, value As Object)
            Dim r As GridEXRow = GetRow()
            If r IsNot Nothing Then r.Cells(column).Value = value
        End Sub
        ''' <summary>Ends the edit of the current cell and row and writes them to the bound list.</summary>
        Public Function UpdateData() As Boolean
            Grid.EndEdit()
            Manager()?.EndCurrentEdit()
            Resync()
            Return True
        End Function
        Public Sub Refetch()
            Manager()?.Refresh()
            Resync()
            Grid.Invalidate()
        End Sub
        Public Function GetTotal(column As GridEXColumn, fn As AggregateFunction) As Object
            Dim vals = GetRows().Select(Function(r) r.Cells(column).Value).Where(Function(v) Not IsDBNull(v) AndAlso v IsNot Nothing).ToList()
            Select Case fn
                Case AggregateFunction.Count : Return vals.Count
                Case AggregateFunction.Sum : Return vals.Sum(Function(v) CDec(v))
                Case AggregateFunction.Average : Return If(vals.Count = 0, 0D, vals.Average(Function(v) CDec(v)))
                Case AggregateFunction.Min : Return If(vals.Count = 0, Nothing, vals.Min(Function(v) CDec(v)))
                Case AggregateFunction.Max : Return If(vals.Count = 0, Nothing, vals.Max(Function(v) CDec(v)))
            End Select
            Return Nothing
        End Function
        ''' <summary>Moves to the first row from startRow on (-1: the first row) in direction (1 on, -1 back) whose column meets the condition.</summary>
        Public Function Find(column As GridEXColumn, conditionOperator As ConditionOperator, value As Object, startRow As Integer, direction As Integer) As Boolean
            Dim l As IList = List()
            If l Is Nothing OrElse l.Count = 0 Then Return False
            Dim i As Integer = If(startRow < 0, If(direction < 0, l.Count - 1, 0), startRow)
            While i >= 0 AndAlso i < l.Count
                If GridEXFormatCondition.Compare(ReadField(l(i), column.DataMember), conditionOperator, value) Then
                    Row = i
                    Return True
                End If
                i += If(direction < 0, -1, 1)
            End While
            Return False
        End Function
        Public Sub MoveFirst()
            Row = 0
        End Sub
        Public Sub MoveLast()
            Row = RowCount - 1
        End Sub
        Public Sub MoveNext()
            Row = Row + 1
        End Sub
        Public Sub MovePrevious()
            Row = Row - 1
        End Sub
        ''' <summary>Adds a new row to the bound list and makes it current.</summary>
        Public Sub MoveToNewRecord()
            Dim cm As CurrencyManager = Manager()
            If cm Is Nothing Then Return
            cm.EndCurrentEdit()
            cm.AddNew()
            For Each c As GridEXColumn In RootTable.Columns
                If c.DefaultValue IsNot Nothing Then WriteField(cm.Current, c.DataMember, c.DefaultValue)
            Next
        End Sub
        ''' <summary>Deletes the current row from the bound list.</summary>
        Public Sub Delete()
            Dim cm As CurrencyManager = Manager()
            If cm IsNot Nothing AndAlso cm.Count > 0 AndAlso cm.Position >= 0 Then cm.RemoveAt(cm.Position)
            Resync()
        End Sub
        ''' <summary>Index of the current column in the root table.</summary>
        Public Property Col As Integer
            Get
                Return If(CurrentColumn Is Nothing, -1, CurrentColumn.Index)
            End Get
            Set(v As Integer)
                CurrentColumn = RootTable.Columns(v)
            End Set
        End Property
        Public Property CurrentColumn As GridEXColumn
            Get
                Return If(Grid.CurrentCell Is Nothing, Nothing, ColOf(Grid.CurrentCell.ColumnIndex))
            End Get
            Set(v As GridEXColumn)
                If v?.GridCol IsNot Nothing AndAlso v.GridCol.Visible AndAlso Grid.CurrentRow IsNot Nothing Then Grid.CurrentCell = Grid.CurrentRow.Cells(v.GridCol.Index)
            End Set
        End Property
#End Region

#Region "Grid events"
        Private Sub OnCurrentChanged(sender As Object, e As EventArgs)
            Dim r As Integer = Row
            ShowPosition()
            If r = _lastRow Then Return
            _lastRow = r
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub OnRowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs)
            Dim l As IList = List()
            If l Is Nothing OrElse e.RowIndex >= l.Count Then Return
            Dim r As New GridEXRow(Me, e.RowIndex, l(e.RowIndex))
            _rowsShown(e.RowIndex) = r
            For Each c As GridEXColumn In RootTable.Columns
                If c.ActAsSelector AndAlso c.GridCol IsNot Nothing AndAlso Not Object.Equals(Grid(c.GridCol.Index, e.RowIndex).Value, r.IsChecked) Then Grid(c.GridCol.Index, e.RowIndex).Value = r.IsChecked
            Next
            Dim builds As Integer = _builds
            RaiseEvent FormattingRow(Me, New RowLoadEventArgs(r))
            ' A column the handler names is made then and the grid's columns are built again: the row being
            ' painted is no longer the grid's, so its painting stops and the grid takes its rows again.
            If _builds <> builds Then e.Handled = True : ResyncLater()
        End Sub

        Private Sub OnCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim c As GridEXColumn = ColOf(e.ColumnIndex)
            Dim r As GridEXRow = Nothing
            If Not _rowsShown.TryGetValue(e.RowIndex, r) Then r = GetRow(e.RowIndex)
            If r Is Nothing OrElse c Is Nothing Then Return
            If c.ActAsSelector Then Return
            RowFormatStyle.ApplyTo(e.CellStyle, Font)
            If AlternatingColors AndAlso e.RowIndex Mod 2 = 1 Then AlternatingRowFormatStyle.ApplyTo(e.CellStyle, Font)
            c.CellStyle.ApplyTo(e.CellStyle, Font)
            If c.TextAlignment <> TextAlignment.Empty Then Call New GridEXFormatStyle With {.TextAlignment = c.TextAlignment}.ApplyTo(e.CellStyle, Font)
            If SelectedFormatStyle.BackColor <> Color.Empty Then e.CellStyle.SelectionBackColor = SelectedFormatStyle.BackColor
            If SelectedFormatStyle.ForeColor <> Color.Empty Then e.CellStyle.SelectionForeColor = SelectedFormatStyle.ForeColor
            For Each fc As GridEXFormatCondition In RootTable.FormatConditions
                If (fc.TargetColumn Is Nothing OrElse fc.TargetColumn Is c) AndAlso fc.Holds(r) Then fc.FormatStyle.ApplyTo(e.CellStyle, Font)
            Next
            r.RowStyle?.ApplyTo(e.CellStyle, Font)
            Dim cell As GridEXCell = r.Cells(c)
            cell.FormatStyle?.ApplyTo(e.CellStyle, Font)
            If cell._text IsNot Nothing Then
                e.Value = cell._text : e.FormattingApplied = True
            ElseIf c.DropDown IsNot Nothing Then
                e.Value = c.DropDown.DisplayOf(e.Value) : e.FormattingApplied = True
            End If
        End Sub

        ''' <summary>A cell given an ImageIndex in FormattingRow shows that image of ExternalImageList before its text.</summary>
        Private Sub OnCellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
            Dim r As GridEXRow = Nothing
            If ExternalImageList Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not _rowsShown.TryGetValue(e.RowIndex, r) Then Return
            Dim c As GridEXColumn = ColOf(e.ColumnIndex)
            If c Is Nothing OrElse r.Cells(c).ImageIndex < 0 OrElse r.Cells(c).ImageIndex >= ExternalImageList.Images.Count Then Return
            e.Paint(e.CellBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawImage(ExternalImageList.Images(r.Cells(c).ImageIndex), e.CellBounds.Left + 2, e.CellBounds.Top + (e.CellBounds.Height - ExternalImageList.ImageSize.Height) \ 2)
            e.Handled = True
        End Sub

        Private Sub OnCellContentClick(sender As Object, e As DataGridViewCellEventArgs)
            Dim c As GridEXColumn = ColOf(e.ColumnIndex)
            If c Is Nothing OrElse e.RowIndex < 0 Then Return
            If c.ActAsSelector Then
                Dim r As GridEXRow = GetRow(e.RowIndex)
                If r IsNot Nothing Then r.IsChecked = Not r.IsChecked
            ElseIf c.ColumnType = ColumnType.Link Then
                RaiseEvent LinkClicked(Me, New ColumnActionEventArgs(c))
            ElseIf c.ButtonStyle <> ButtonStyle.NoButton Then
                RaiseEvent ColumnButtonClick(Me, New ColumnActionEventArgs(c))
            End If
        End Sub

        Private Sub OnCellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
            Dim c As GridEXColumn = ColOf(e.ColumnIndex)
            Dim a As New EditingCellEventArgs(c, Grid(e.ColumnIndex, e.RowIndex).Value)
            RaiseEvent EditingCell(Me, a)
            If a.Cancel Then e.Cancel = True : Return
            If c IsNot Nothing AndAlso c.DropDown IsNot Nothing Then
                e.Cancel = True
                ShowDropDown(c, e.RowIndex)
                Return
            End If
            If c IsNot Nothing AndAlso c.EditType = EditType.Custom Then
                Dim ce As New InitCustomEditEventArgs(c, a.Value)
                RaiseEvent InitCustomEdit(Me, ce)
                If ce.EditControl Is Nothing Then Return
                e.Cancel = True
                _custom = ce.EditControl : _customCol = c
                If _custom.Parent IsNot Me Then Controls.Add(_custom)
                _custom.Bounds = Grid.RectangleToScreen(Grid.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)).ToClient(Me)
                _custom.Visible = True : _custom.BringToFront() : _custom.Focus()
                AddHandler _custom.Leave, AddressOf OnCustomLeave
            End If
        End Sub
        ''' <summary>A column with a DropDown is edited in a combo over the cell; the picked row's ValueMember goes to the cell.</summary>
        Private Sub ShowDropDown(c As GridEXColumn, rowIndex As Integer)
            If _combo Is Nothing Then
                _combo = New EditControls.MultiColumnCombo With {.Visible = False, .DropDownStyle = ComboBoxStyle.DropDownList}
                Controls.Add(_combo)
                AddHandler _combo.CloseUp, AddressOf OnComboCloseUp
            End If
            _comboCol = c
            _combo.DisplayMember = c.DropDown.DisplayMember : _combo.ValueMember = c.DropDown.ValueMember
            _combo.DropDownList.Columns.L.Clear()
            _combo.DropDownList.Columns.AddRange(c.DropDown.Columns.L.Select(Function(x) New GridEXColumn(x.Key) With {.DataMember = x.DataMember, .Width = x.Width, .Visible = x.Visible}).ToArray())
            _combo.SetDataBinding(c.DropDown.DataSource, c.DropDown.DataMember)
            _combo.Value = Grid(c.GridCol.Index, rowIndex).Value
            _combo.Bounds = Grid.RectangleToScreen(Grid.GetCellDisplayRectangle(c.GridCol.Index, rowIndex, False)).ToClient(Me)
            _combo.Visible = True : _combo.BringToFront() : _combo.Focus()
            RaiseEvent DropDown(Me, New ColumnActionEventArgs(c))
            _combo.DroppedDown = True
        End Sub
        Private _combo As EditControls.MultiColumnCombo, _comboCol As GridEXColumn
        Private Sub OnComboCloseUp(sender As Object, e As EventArgs)
            If Not _combo.Visible Then Return
            _combo.Visible = False
            If _combo.SelectedIndex >= 0 AndAlso Not Object.Equals(_combo.Value, GetValue(_comboCol)) Then
                SetValue(_comboCol, _combo.Value)
                _rowEdited = True
                RaiseEvent CellValueChanged(Me, New ColumnActionEventArgs(_comboCol))
                RaiseEvent CellUpdated(Me, New ColumnActionEventArgs(_comboCol))
            End If
            RaiseEvent DropDownHide(Me, New DropDownHideEventArgs(_comboCol))
            Grid.Focus()
        End Sub

        Private Sub OnCustomLeave(sender As Object, e As EventArgs)
            Dim ctl As Control = _custom
            RemoveHandler ctl.Leave, AddressOf OnCustomLeave
            _custom = Nothing
            Dim a As New EndCustomEditEventArgs(_customCol, ctl.Text) With {.EditControl = ctl}
            RaiseEvent EndCustomEdit(Me, a)
            ctl.Visible = False
        End Sub

        Private Sub OnCellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
            If Not Grid.IsCurrentCellDirty Then Return
            Dim a As New UpdatingCellEventArgs(ColOf(e.ColumnIndex), e.FormattedValue)
            RaiseEvent UpdatingCell(Me, a)
            If a.Cancel Then e.Cancel = True
        End Sub

        ''' <summary>Leaving an edited row: AddingRecord or UpdatingRecord (Cancel drops the edit), then the row is written
        ''' and RecordAdded or RecordUpdated follows.</summary>
        Private Sub OnRowLeave(sender As Object, e As DataGridViewCellEventArgs)
            If Grid.IsCurrentCellInEditMode Then Grid.EndEdit()
            Dim l As IList = List()
            If Not _rowEdited OrElse l Is Nothing OrElse e.RowIndex >= l.Count Then Return
            _rowEdited = False
            Dim v As DataRowView = TryCast(l(e.RowIndex), DataRowView)
            If v Is Nothing Then Return
            Dim added As Boolean = v.IsNew
            Dim a As New CancelEventArgs
            If added Then RaiseEvent AddingRecord(Me, a) Else RaiseEvent UpdatingRecord(Me, a)
            If a.Cancel Then v.CancelEdit() : Return
            v.EndEdit()
            ResyncLater()
            If added Then RaiseEvent RecordAdded(Me, EventArgs.Empty) Else RaiseEvent RecordUpdated(Me, EventArgs.Empty)
        End Sub

        Private Sub OnGridKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Escape AndAlso (Grid.IsCurrentRowDirty OrElse TryCast(Manager()?.Current, DataRowView)?.IsEdit) Then
                Dim a As New RowActionCancelEventArgs(GetRow())
                RaiseEvent CancelingRowEdit(Me, a)
                If a.Cancel Then e.Handled = True : Return
            End If
            OnKeyDown(e)
        End Sub

#End Region
    End Class

    Public Class GridEXDropDownCollection
        Inherits GridEXItems(Of GridEXDropDown)
        Friend Grid As GridEX
        Protected Overrides Sub Attach(x As GridEXDropDown)
            x.Owner = Grid
        End Sub
    End Class

    ''' <summary>A list of rows a column or a combo picks from; not shown by itself.</summary>
    Public Class GridEXDropDown
        Inherits GridEX
        Implements IKeyed
        Friend Combo As EditControls.MultiColumnCombo
        Friend Owner As GridEX
        Protected Overrides Sub Bound()
            If Owner IsNot Nothing AndAlso Owner.RootTable.Columns.L.Exists(Function(c) c.DropDown Is Me) Then Owner.BuildColumns()
        End Sub
        Private _display, _value As String
        Public Property Key As String
        Friend ReadOnly Property ItemKey As String Implements IKeyed.ItemKey
            Get
                Return If(Key, Name)
            End Get
        End Property
        Public ReadOnly Property Columns As GridEXColumnCollection
            Get
                Return RootTable.Columns
            End Get
        End Property
        Public Property DisplayMember As String
            Get
                Return If(Combo Is Nothing, _display, Combo.DisplayMember)
            End Get
            Set(v As String)
                If Combo Is Nothing Then _display = v Else Combo.DisplayMember = v
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return If(Combo Is Nothing, _value, Combo.ValueMember)
            End Get
            Set(v As String)
                If Combo Is Nothing Then _value = v Else Combo.ValueMember = v
            End Set
        End Property
        ''' <summary>DisplayMember of the row whose ValueMember holds value (the value itself when none does).</summary>
        Friend Function DisplayOf(value As Object) As Object
            Dim l As IList = List()
            If l Is Nothing OrElse String.IsNullOrEmpty(ValueMember) Then Return value
            For Each it As Object In l
                If GridEXFormatCondition.Compare(ReadField(it, ValueMember), ConditionOperator.Equal, value) Then Return ReadField(it, If(DisplayMember, ValueMember))
            Next
            Return value
        End Function
        ''' <summary>For a combo's list, the current row is the picked one.</summary>
        Public Overrides Function GetRow() As GridEXRow
            If Combo Is Nothing Then Return MyBase.GetRow()
            Return If(Combo.SelectedIndex < 0, Nothing, New GridEXRow(Me, Combo.SelectedIndex, Combo.SelectedItem))
        End Function
        Public Overrides Function GetValue(column As Object) As Object
            Dim r As GridEXRow = GetRow()
            Return If(r Is Nothing, Nothing, r.Cells(column).Value)
        End Function
        Protected Overrides Sub LayoutLoaded(x As XmlNode)
            If Nod(x, "DisplayMember", Nothing) IsNot Nothing Then DisplayMember = Nod(x, "DisplayMember", Nothing)
            If Nod(x, "ValueMember", Nothing) IsNot Nothing Then ValueMember = Nod(x, "ValueMember", Nothing)
        End Sub
    End Class

    ''' <summary>Prints the grid's visible columns and rows as a table, page after page.</summary>
    Public Class GridEXPrintDocument
        Inherits PrintDocument
        Private _next As Integer
        Public Property GridEX As GridEX
        Public Property CardColumnsPerPage As Integer = 1
        Public Property ExpandFarColumn As Boolean
        Public Property FitColumns As FitColumnsMode
        Public Property PageHeaderLeft As String
        Public Property PageHeaderCenter As String
        Public Property PageHeaderRight As String
        Public Property PageFooterLeft As String
        Public Property PageFooterCenter As String
        Public Property PageFooterRight As String
        Public Property PrintBackgroundImage As Boolean
        Public Property PrintCollapsedRows As Boolean
        Public Property PrintHierarchical As Boolean
        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            _next = 0
            MyBase.OnBeginPrint(e)
        End Sub
        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim m As Rectangle = e.MarginBounds
            Dim f As Font = If(GridEX?.Font, SystemFonts.DefaultFont)
            Dim h As Single = f.GetHeight(e.Graphics) + 2
            Dim cols = If(GridEX Is Nothing, New List(Of GridEXColumn), GridEX.RootTable.Columns.L.Where(Function(c) c.Visible AndAlso Not c.ActAsSelector).ToList())
            Dim total As Single = Math.Max(1, cols.Sum(Function(c) c.Width))
            Dim scale As Single = If(FitColumns <> FitColumnsMode.NoFit OrElse total > m.Width, m.Width / total, 1)
            Dim y As Single = m.Top
            Dim Line = Sub(texts As IEnumerable(Of String), bold As Boolean)
                           Dim x As Single = m.Left
                           Dim i As Integer = 0
                           For Each t As String In texts
                               Dim w As Single = cols(i).Width * scale
                               e.Graphics.DrawString(t, If(bold, New Font(f, FontStyle.Bold), f), Brushes.Black, New RectangleF(x, y, w, h))
                               x += w : i += 1
                           Next
                           y += h
                       End Sub
            Dim sf As New StringFormat With {.Alignment = StringAlignment.Center}
            e.Graphics.DrawString(PageHeaderCenter & "", f, Brushes.Black, New RectangleF(m.Left, m.Top - h * 2, m.Width, h), sf)
            e.Graphics.DrawString(PageHeaderLeft & "", f, Brushes.Black, m.Left, m.Top - h * 2)
            e.Graphics.DrawString(PageFooterCenter & "", f, Brushes.Black, New RectangleF(m.Left, m.Bottom + h, m.Width, h), sf)
            e.Graphics.DrawString(PageFooterLeft & "", f, Brushes.Black, m.Left, m.Bottom + h)
            Line(cols.Select(Function(c) c.Caption & ""), True)
            Dim rows As GridEXRow() = If(GridEX Is Nothing, New GridEXRow() {}, GridEX.GetRows())
            While _next < rows.Length AndAlso y + h <= m.Bottom
                Dim r As GridEXRow = rows(_next)
                Line(cols.Select(Function(c) r.Cells(c).Text), False)
                _next += 1
            End While
            e.HasMorePages = _next < rows.Length
        End Sub
    End Class

    Friend Module RectangleHelp
        <System.Runtime.CompilerServices.Extension>
        Friend Function ToClient(r As Rectangle, c As Control) As Rectangle
            Return c.RectangleToClient(r)
        End Function
    End Module

End Namespace
