' Stand-in for the Janus common layout types (namespace Janus.Windows.Common.Layouts): a reference from a
' layout to an object (an image) kept with it.
Namespace Janus.Windows.Common.Layouts

    Public Class JanusLayoutReference
        Public Sub New()
        End Sub
        Public Sub New(path As String, instance As Object)
            Me.Path = path : Me.Instance = instance
        End Sub
        Public Property Path As String
        Public Property Instance As Object
    End Class

End Namespace
