' Stand-in for the Janus button bar (namespace Janus.Windows.ButtonBar): groups stacked as header buttons,
' the picked group's container filling the rest, as the forms lay them out.

Namespace Janus.Windows.ButtonBar

    Public Enum OwnerDrawnArea : None : All : End Enum
    Public Enum ThemedArea : None : All : End Enum

    Public Class ButtonBarContainerControl
        Inherits Panel
    End Class

    Public Class ButtonBarGroup
        Public Property Key As String
        Public Property Text As String
        Public Property Container As Boolean
        Public Property ContainerControl As ButtonBarContainerControl
    End Class

    Public Class ButtonBarGroupCollection
        Inherits GridEXItems(Of ButtonBarGroup)
        Friend Bar As ButtonBar
        Protected Overrides Sub Changed()
            Bar?.LayoutGroups()
        End Sub
    End Class

    Public Class ButtonBar
        Inherits Panel
        Implements ISupportInitialize
        Private _open As ButtonBarGroup
        Public Sub New()
            Groups = New ButtonBarGroupCollection With {.Bar = Me}
        End Sub
        Public ReadOnly Property Groups As ButtonBarGroupCollection
        Public Property OwnerDrawnArea As OwnerDrawnArea
        Public Property ThemedAreas As ThemedArea
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            LayoutGroups()
        End Sub
        ''' <summary>One header button per group; the open group's container fills the space left.</summary>
        Friend Sub LayoutGroups()
            If _open Is Nothing OrElse Not Groups.L.Contains(_open) Then _open = Groups.L.FirstOrDefault()
            SuspendLayout()
            Controls.Clear()
            For Each g As ButtonBarGroup In Groups.L.AsEnumerable().Reverse()
                Dim grp As ButtonBarGroup = g
                If g Is _open AndAlso g.ContainerControl IsNot Nothing Then
                    g.ContainerControl.Dock = DockStyle.Fill
                    Controls.Add(g.ContainerControl)
                End If
                Dim b As New Button With {.Text = g.Text, .Dock = DockStyle.Top, .Height = 24}
                AddHandler b.Click, Sub()
                                        _open = grp
                                        LayoutGroups()
                                    End Sub
                Controls.Add(b)
            Next
            ResumeLayout()
        End Sub
    End Class

End Namespace
