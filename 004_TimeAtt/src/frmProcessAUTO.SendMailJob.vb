Partial Class frmProcessAUTO
    ''' <summary>
    ''' Carries one company's mail onto its own thread: Run sends it.
    ''' </summary>
    Public Class SendMailJob
        Public Mail As sendEmail_Ralvebex

        Public Sub Run()
            Mail.Send()
        End Sub
    End Class
End Class
