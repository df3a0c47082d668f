Partial Public Class FrmSenTopayroll
    ''' <summary>
    ''' Case_ numbers by name, as Button1_Click dispatches them.
    ''' </summary>
    Public Enum ReportIndex
        BenefitSelrozo = 10
    End Enum
End Class
