Imports System.ComponentModel
Imports System.Runtime.InteropServices
Namespace UI
''' <summary>
''' Owner-drawn menu item. Every constructor sets OwnerDraw and creates menuTheme, because the
''' drawing helpers read the theme.
''' </summary>
Public Class PMenuItem
    Inherits MenuItem

    ''' <summary>
    ''' Shared by all items and set by the latest measure. The checkmark and icon use it for
    ''' vertical centering.
    ''' </summary>
    Private Shared itemHeight As Integer

    Private shortcuttext As String = ""
    Private icon As Image = Nothing
    ''' <summary>
    ''' For example, with a 16 px small icon, iconSize is 21 and STRIPE_WIDTH is 26. STRIPE_WIDTH
    ''' reads iconSize, so this declaration must stay above it.
    ''' </summary>
    Shared iconSize As Integer = SystemInformation.SmallIconSize.Width + 5
    Shared colorUpdateCount As Integer = 0
    Private appliedColorUpdate As Integer = colorUpdateCount

    ' Small bitmaps (at your option)


    Private Shared BITMAP_SIZE As Integer = 16

    ' Stripe width
    Private Shared STRIPE_WIDTH As Integer = iconSize + 5

    Protected Overrides Sub OnMeasureItem(ByVal e As MeasureItemEventArgs)
        MyBase.OnMeasureItem(e)

        ' Format menu item shortcut
        Dim sb As New System.Text.StringBuilder("")
        Dim fullshortcut As String
        If Me.Shortcut <> Keys.None Then
            Dim shrt As Integer
            shrt = Me.Shortcut
            ' Get the second byte of the int. This is the actual shortcut key (like h)
            Dim key As Integer
            ' The low byte is the key code. The bits tested below are the Ctrl, Shift and Alt
            ' modifier flags of Keys.
            key = shrt And 255
            If (Keys.Control And shrt) > 0 Then
                sb.Append("Ctrl+")
            End If
            If (Keys.Shift And shrt) > 0 Then
                sb.Append("Shift+")
            End If
            If (Keys.Alt And shrt) > 0 Then
                sb.Append("Alt+")
            End If
            ' F1 to F12 have consecutive codes, so code 114 gives 114 - 112 + 1 = 3, which is
            ' "F3".
            If key >= Keys.F1 And key <= Keys.F12 Then
                ' The first byte determines which function
                ' key is pressed. 112 = F1, 113=F2 etc.
                sb.Append("F")
                sb.Append((key - Keys.F1 + 1).ToString)
            ElseIf Me.Shortcut = Keys.Delete Then
                ' Yeah, I know, this hack sucks.
                sb.Append("Del")
            ElseIf key >= Keys.D0 And key <= Keys.D9 Then
                ' Digit keys show the digit itself
                sb.Append(ChrW(key))
            Else
                ' Otherwise show the key without the top byte
                sb.Append(CType(key, Keys).ToString())
            End If
            ' Keep a copy of the shortcut text for OnDraw
            Me.shortcuttext = sb.ToString
        End If

        ' Separators get a fixed 8 by 4 size and return before any text is measured.
        If Me.Text = "-" Then
            e.ItemHeight = 8
            e.ItemWidth = 4
            Return
        End If

        Dim istoplevel As Boolean
        ' Items placed directly on a MainMenu count as top level. Parent must already be set when
        ' this runs.
        If Me.Parent Is Me.Parent.GetMainMenu Then
            istoplevel = True
        Else
            istoplevel = False
        End If

        fullshortcut = New String(Me.shortcuttext)

        ' Top-level items show no shortcut, so it is left out of the measured width.
        If istoplevel Then fullshortcut = ""

        sb = New System.Text.StringBuilder(Me.Text)
        sb.Append(fullshortcut)

        Dim fullwidth As Integer
        fullwidth = CType(e.Graphics.MeasureString(sb.ToString, Me.Font).Width, Integer)

        Dim padding As Integer
        padding = 4

        ' the height of the line is the menu height + padding
        e.ItemHeight = SystemInformation.MenuHeight + padding

        If istoplevel Then
            e.ItemWidth = fullwidth - 5
        Else
            ' Drop-down items are at least 160 wide. The extra 50 leaves room for the icon stripe
            ' and the gap before the shortcut.
            e.ItemWidth = Math.Max(160, fullwidth + 50)
        End If

        ' Stored for the drawing helpers, which have no measure arguments.
        itemHeight = e.ItemHeight
    End Sub

    ''' <summary>
    ''' Copies the item and its subtree recursively. Every child must be a PMenuItem, or the loop's
    ''' cast throws. The clone shares the same icon object.
    ''' </summary>
    Public Function CloneMenu() As PMenuItem
        Dim newMenuItem As PMenuItem = New PMenuItem(Me.Text, Me.icon)
        newMenuItem.BarBreak = Me.BarBreak
        newMenuItem.Break = Me.Break
        newMenuItem.Checked = Me.Checked
        newMenuItem.DefaultItem = Me.DefaultItem
        newMenuItem.Enabled = Me.Enabled
        newMenuItem.MdiList = Me.MdiList
        newMenuItem.MergeOrder = Me.MergeOrder
        newMenuItem.MergeType = Me.MergeType
        newMenuItem.RadioCheck = Me.RadioCheck
        newMenuItem.Shortcut = Me.Shortcut
        newMenuItem.ShowShortcut = Me.ShowShortcut
        newMenuItem.Site = Me.Site
        newMenuItem.Text = Me.Text
        newMenuItem.Visible = Me.Visible
        Dim mi As PMenuItem
        For Each mi In Me.MenuItems
            newMenuItem.MenuItems.Add(mi.CloneMenu)
        Next

        Return newMenuItem
    End Function

    Public Property Image() As Image
        Get
            Return icon
        End Get
        Set(ByVal Value As Image)
            ' Assigning Nothing is ignored and keeps the current icon.
            If Not Value Is Nothing Then
                Dim bmp As Image = Value
                ' An image without alpha must be a Bitmap for this cast. Its top-left pixel color
                ' is made transparent in the passed image itself, not in a copy.
                If Not Image.IsAlphaPixelFormat(bmp.PixelFormat) Then
                    Dim bitmap1 As System.Drawing.Bitmap
                    bitmap1 = CType(bmp, Drawing.Bitmap)
                    bitmap1.MakeTransparent(bitmap1.GetPixel(0, 0))
                    bmp = bitmap1
                End If
                icon = bmp
            End If
        End Set
    End Property

    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        ' Applies a refresh requested through UpdateMenuColors before anything is painted.
        If appliedColorUpdate <> colorUpdateCount Then
            Me.DoUpdateMenuColors()
        End If
        MyBase.OnDrawItem(e)

        Dim g As Graphics = e.Graphics
        Dim r As Rectangle = e.Bounds

        Dim selected As Boolean
        If (e.State And DrawItemState.Selected) > 0 Then
            selected = True
        Else
            selected = False
        End If

        Dim istoplevel As Boolean
        If Me.Parent Is Me.Parent.GetMainMenu Then
            istoplevel = True
        Else
            istoplevel = False
        End If

        Dim hasicon As Boolean
        If Me.icon Is Nothing Then
            hasicon = False
        Else
            hasicon = True
        End If

        Dim enabled As Boolean
        enabled = Me.Enabled

        ' Draw the background first
        DrawBackground(g, r, e.State, istoplevel, hasicon, Me.Enabled)

        ' If there's an icon available, draw it
        If hasicon Then
            DrawIcon(g, Me.icon, r, selected, Me.Enabled, Me.Checked)
        Else
            ' .net does not draw the theme check with toplevel menu items
            If Me.Checked Then
                DrawCheckmark(g, r, selected)
            End If
        End If

        ' Check for separator
        If Me.Text = "-" Then
            ' A separator draws only its line and no text.
            DrawSeparator(g, r)
        Else
            DrawMenuText(g, r, Me.Text, Me.shortcuttext, Me.Enabled, istoplevel, e.State)
        End If
    End Sub
    Private Function UpdateTheme() As RichTheme

        ' Recolor with new color
        Return New RichTheme()
    End Function

    ''' <summary>
    ''' Only counts the request. The new theme is built during a later OnDrawItem.
    ''' </summary>
    Public Shared Sub UpdateMenuColors()
        colorUpdateCount += 1
    End Sub

    Private Sub DoUpdateMenuColors()
        ' Recolor with new color
        Me.menuTheme = Me.UpdateTheme
        appliedColorUpdate = colorUpdateCount
    End Sub

    Private menuTheme As RichTheme

    ''' <summary>
    ''' The 16 px glyph is centered in the stripe and the row height. With STRIPE_WIDTH 26, the left
    ''' offset is (26 - 16) / 2 = 5. CType rounds halves to even, so 4.5 becomes 4.
    ''' </summary>
    Public Sub DrawCheckmark(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal selected As Boolean)

        ' Note that while ugly, the calculations
        ' are done in float to trick the compiler's
        ' rounding and give a more symmetric rectangle.
        'float 
        Dim height As Double = bounds.Top + (itemHeight - BITMAP_SIZE) / 2
        'float 
        Dim width As Double = bounds.Left + (STRIPE_WIDTH - BITMAP_SIZE) / 2

        ' Use regular MenuGlyph for checkmark
        ControlPaint.DrawMenuGlyph(g, _
                            New Rectangle(CType(width, Integer), CType(height, Integer), _
                            BITMAP_SIZE, BITMAP_SIZE), _
                            MenuGlyph.Checkmark)

        ' Draw border around
        Using p As New Pen(Me.menuTheme.BorderColor)
            g.DrawRectangle(p, CType(width, Integer) - 1, _
                            CType(height, Integer) - 1, BITMAP_SIZE + 1, BITMAP_SIZE + 1)
        End Using

    End Sub

    Public Sub DrawIcon(ByVal g As Graphics, ByVal icon As Image, ByVal bounds As Rectangle, _
                        ByVal selected As Boolean, ByVal enabled As Boolean, ByVal ischecked As Boolean)

        ' Note that while ugly, the calculations
        ' are done in float to trick the compiler's
        ' rounding and give a more symmetric rectangle.
        'float 
        Dim height As Double = bounds.Top + (itemHeight - BITMAP_SIZE) / 2
        'float 
        Dim width As Double = bounds.Left + (STRIPE_WIDTH - BITMAP_SIZE) / 2

        ' A disabled icon is drawn as a flat shape in place of the image, shifted 1 px right.
        If Not enabled Then
            ControlPaint.DrawImageDisabled(g, icon, _
                CType(width, Integer) + 1, CType(height, Integer), SystemColors.HighlightText)
        Else
            ' Reglar coloring
            If Not selected Then
                ' The icon is sized to bounds.Height in both directions, not to BITMAP_SIZE.
                g.DrawImage(icon, CType(width, Integer) + 1, _
                        CType(height, Integer), bounds.Height, bounds.Height)
            Else
                ' The selected look is a dark shadow at +1, with the image drawn one pixel up and
                ' left over it.
                ControlPaint.DrawImageDisabled(g, icon, CType(width, Integer) + 1, _
                            CType(height, Integer), Color.Black)
                g.DrawImage(icon, CType(width, Integer), _
                            CType(height, Integer) - 1, bounds.Height, bounds.Height)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The line starts 2 px past the icon stripe (iconSize + 7) and stops 2 px short of the right
    ''' edge. With Y 100 and Height 8 it is drawn at y 104.
    ''' </summary>
    Public Sub DrawSeparator(ByVal g As Graphics, ByVal bounds As Rectangle)

        ' Note that while ugly, the calculations
        ' are done in float to trick the compiler's
        ' rounding and give a more symmetric rectangle.
        Dim height As Integer = CType(bounds.Y + bounds.Height / 2, Integer)

        ' Draw separator from the beginning of the text
        ' and horizontally centered
        Using p As New Pen(SystemColors.ControlDark)
            g.DrawLine(p, bounds.X + iconSize + 7, _
                        height, bounds.X + bounds.Width - 2, height)
        End Using

    End Sub

    ''' <summary>
    ''' bounds is a structure passed by value, so shrinking it below does not affect the caller.
    ''' </summary>
    Public Shadows Sub DrawBackground(ByVal g As Graphics, ByVal bounds As Rectangle, _
                            ByVal state As DrawItemState, ByVal toplevel As Boolean, _
                            ByVal hasicon As Boolean, ByVal enabled As Boolean)
        Dim selected As Boolean
        If (state And DrawItemState.Selected) > 0 Then
            selected = True
        Else
            selected = False
        End If

        If selected Or (state And DrawItemState.HotLight) > 0 Then

            ' For selected top level items, we draw the background
            ' of the menu item as selected (i.e. instead of just
            ' drawing to border as a stripe)

            If toplevel And selected Then
                ' The border leaves the bottom open, so the top-level item joins the drop-down
                ' below it.
                bounds.Inflate(-1, 0)
                ' Draw background
                Using b As New SolidBrush(Me.menuTheme.StripeColor)
                    g.FillRectangle(b, bounds)
                End Using
                ControlPaint.DrawBorder3D(g, bounds.Left, bounds.Top, bounds.Width, bounds.Height, _
                  Border3DStyle.Flat, Border3DSide.Top Or Border3DSide.Left Or Border3DSide.Right)
            Else
                ' Otherwise it's a drop down menu item
                If enabled Then
                    ' Draw background
                    Using b As New SolidBrush(Me.menuTheme.SelectionColor)
                        g.FillRectangle(b, bounds)
                    End Using
                    ' Width - 1 and Height - 1 keep the one-pixel outline inside the item.
                    Using p As New Pen(Me.menuTheme.BorderColor)
                        g.DrawRectangle(p, bounds.X, bounds.Y, _
                                bounds.Width - 1, bounds.Height - 1)
                    End Using
                Else
                    ' Draw stripe of default control color
                    Using b As New SolidBrush(Me.menuTheme.StripeColor)
                        g.FillRectangle(b, bounds)
                    End Using
                    ' A disabled highlighted item is painted like an unhighlighted one: stripe,
                    ' then the back color to its right.
                    bounds.X = bounds.X + STRIPE_WIDTH
                    bounds.Width = bounds.Width - STRIPE_WIDTH
                    Using b As New SolidBrush(m_BackColor)
                        g.FillRectangle(b, bounds)
                    End Using
                End If
            End If
        Else

            ' Check for top menu item (focused)
            If Not toplevel Then

                ' Draw stripe of default control color
                Using b As New SolidBrush(Me.menuTheme.StripeColor)
                    g.FillRectangle(b, bounds)
                End Using
                bounds.X = bounds.X + STRIPE_WIDTH
                bounds.Width = bounds.Width - STRIPE_WIDTH
                ' Draw rectangle of background color
                Using b As New SolidBrush(m_BackColor)
                    g.FillRectangle(b, bounds)
                End Using
            Else

                ' Otherwise fill the background with default color
                g.FillRectangle(SystemBrushes.Control, bounds)

            End If

        End If

    End Sub


    Public Sub DrawMenuText(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal text As String, ByVal shortcut As String, ByVal enabled As Boolean, ByVal toplevel As Boolean, ByVal state As DrawItemState)

        Dim sf As New StringFormat()

        ' Hides the mnemonic underline when the system says keyboard cues are off.
        If (state And DrawItemState.NoAccelerator) > 0 Then
            sf.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Hide
        Else
            sf.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Show
        End If

        ' Format and draw the menu text
        If toplevel Then
            ' Rules for Windows says that there should be no underline
            ' in the root text in a sub menu.
            Dim ampersand As Integer = text.IndexOf("&")
            ' Only the first & is removed.
            If ampersand <> -1 Then
                text = text.Remove(ampersand, 1)
            End If
        End If

        Dim fullwidth As Integer
        fullwidth = CType(Int(g.MeasureString(text, Me.Font).Width), Integer)

        ' Find the horizontal center of the item
        Dim width As Integer
        If toplevel Then
            ' Centered horizontally. For example, Left 0, Width 60 and text width 40 give x = 10.
            width = CType(bounds.Left + (bounds.Width - fullwidth) / 2, Integer)
        Else
            ' Drop-down text starts 3 px to the right of where the separator line begins.
            width = bounds.Left + iconSize + 10
        End If
        ' Find the vertical center of the item
        Dim padding As Integer
        padding = 4
        If toplevel Then
            ' Top-level rows are shorter, so the text sits higher.
            padding = 2
        End If
        Dim height As Integer
        height = bounds.Top + padding

        Dim brush As Brush
        brush = Nothing

        If Not enabled Then
            brush = New SolidBrush(SystemColors.GrayText)
        Else
            brush = New SolidBrush(Me.m_ForeColor)
        End If

        g.DrawString(text, Me.Font, brush, _
            width, height, sf)

        If Not toplevel Then
            ' Draw the shortcut right aligned on the stripe
            sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.DirectionRightToLeft
            g.DrawString(shortcut, Me.Font, brush, _
                bounds.Width - 10, bounds.Top + padding, sf)
        End If

        brush.Dispose()
        sf.Dispose()

    End Sub


    Private m_iHeight As Integer
    Private m_iWidth As Integer
    Private m_Font As Font
    Private m_BackColor As Color = Color.Aqua
    Private m_ForeColor As Color = Color.Black
    Private m_SideBarColor As Color = Color.Azure

    Public Property ForeColor() As Color
        Get
            Return m_ForeColor
        End Get
        Set(ByVal nColor As Color)
            m_ForeColor = nColor
        End Set
    End Property

    Public Property BackColor() As Color
        Get
            Return m_BackColor
        End Get
        Set(ByVal nColor As Color)
            m_BackColor = nColor
        End Set
    End Property

    Public Property SideColor() As Color
        Get
            Return m_SideBarColor
        End Get
        Set(ByVal nColor As Color)
            m_SideBarColor = nColor
        End Set
    End Property


    ''' <summary>
    ''' Always True, matching the base flag set in every constructor. This property has no setter.
    ''' </summary>
    <Browsable(False), _
     DefaultValue(True)> _
    Public Shadows ReadOnly Property OwnerDraw() As Boolean
        Get
            Return True
        End Get
    End Property

    <AmbientValue(""), _
     DispId(-512), _
     Localizable(True)> _
Public Overridable Overloads Property Font() As Font
        Get
            ' Without an assigned font, the system menu font is used.
            If Not (Me.m_Font Is Nothing) Then Return Me.m_Font

            Return SystemInformation.MenuFont
        End Get
        Set(ByVal Value As Font)
            ' Stores a clone, so later changes to the caller's font do not reach the menu. Nothing
            ' is ignored.
            If Not (Value Is Nothing) Then Me.m_Font = CType(Value.Clone, Font)
        End Set
    End Property



    Public Sub New()
        MyBase.OwnerDraw = True
        Me.menuTheme = Me.UpdateTheme
    End Sub

    Public Sub New(ByVal text As String)
        MyBase.New(text)
        MyBase.OwnerDraw = True
        Me.menuTheme = Me.UpdateTheme
    End Sub

    Public Sub New(ByVal text As String, ByVal onClick As EventHandler)
        MyBase.New(text, onClick)
        MyBase.OwnerDraw = True
        Me.menuTheme = Me.UpdateTheme
    End Sub

    Public Sub New(ByVal text As String, ByVal onClick As EventHandler, ByVal shortcut As Shortcut)
        MyBase.New(text, onClick, shortcut)
        MyBase.OwnerDraw = True
        Me.menuTheme = Me.UpdateTheme
    End Sub

    Public Sub New(ByVal text As String, ByVal items As MenuItem())
        MyBase.New(text, items)
        MyBase.OwnerDraw = True
        Me.menuTheme = Me.UpdateTheme
    End Sub

    Public Sub New(ByVal mergeType As MenuMerge, ByVal mergeOrder As Integer, ByVal shortcut As Shortcut, ByVal text As String, ByVal onClick As EventHandler, ByVal onPopup As EventHandler, ByVal onSelect As EventHandler, ByVal items As MenuItem())
        MyBase.New(mergeType, mergeOrder, shortcut, text, onClick, onPopup, onSelect, items)
        MyBase.OwnerDraw = True
        Me.menuTheme = Me.UpdateTheme
    End Sub

    ''' <summary>
    ''' Sets the icon field directly, so the Image setter's transparency step is skipped.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal img As Image)
        Me.New(name)
        Me.icon = img
    End Sub

    Public Sub New(ByVal name As String, ByVal handler As EventHandler, ByVal img As Image)
        Me.New(name, handler)
        Me.icon = img
    End Sub

    Public Sub New(ByVal name As String, ByVal handler As EventHandler, ByVal shortcut As Shortcut, ByVal img As Image)
        Me.New(name, handler, shortcut)
        Me.icon = img
    End Sub

End Class
End Namespace
