''' <summary>
''' Where this copy runs. IsWebHRIS: on the web HRIS database (salaries kept encrypted, other
''' TranferHead codes). IsWorkplaze: as the Workplaze host. ProcessLang: the language the process
''' screens were set to ("E" for English).
''' </summary>
Module M_web
    Public IsWebHRIS As Boolean = False
    Public ProcessLang As String = ""

    Public ReadOnly Property IsWorkplaze As Boolean
        Get
            Return ck_TypeWorkplaze = 1
        End Get
    End Property

    ''' <summary>
    ''' Connection settings for the Workplaze host: the ones saved for the program, as LoadRegisty.
    ''' </summary>
    Public Function LoadRegisty_TigerCenter() As Integer
        Return LoadRegisty(False)
    End Function
End Module
