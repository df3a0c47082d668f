' Stand-in for the Janus explorer bar (namespace Janus.Windows.ExplorerBar): a panel keeping its item look.

Namespace Janus.Windows.ExplorerBar

    Public Class ExplorerBar
        Inherits Panel
        Implements ISupportInitialize
        Public Property ItemsFormatStyle As New GridEXFormatStyle
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
