Namespace Global.WindowsApplication2
    ''' <summary>
    ''' The wait bar that forms place in their busy panel (xgp1): a moving bar that shows work is
    ''' under way while the panel is visible.
    ''' </summary>
    Public Class ProgressBar_Wait
        Inherits UserControl

        Private ReadOnly bar As New ProgressBar With {.Dock = DockStyle.Fill, .Style = ProgressBarStyle.Marquee, .MarqueeAnimationSpeed = 30}

        Public Sub New()
            Controls.Add(bar)
        End Sub
    End Class
End Namespace
