''' <summary>
''' Process types (LoginTime.TypeProcess) the service-pay calculation treats apart.
''' </summary>
Public Enum enTypeProcess
    ' The numbers the installations store for these cases are not in the sources. Each member holds
    ' a value that no LoginTime.TypeProcess setting takes, so its case-specific branch stays off until the real
    ' number is written here.
    Tiger_8 = -841
    Tiger_คนเงินเดือน = -842
End Enum
