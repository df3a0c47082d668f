' Stands in for the fingerprint reader ActiveX control (AxZKFPEngXControl.AxZKFPEngX) of the login form.
' The device is not rebuilt: this is a plain control that lets the form load and close; no reader is
' attached, so it never reports a finger.
Namespace AxZKFPEngXControl

    Public Class AxZKFPEngX
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
