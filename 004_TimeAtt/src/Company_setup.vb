''' <summary>
''' Holds company-wide attendance settings as public fields with no logic of its own; OT(5) gives
''' six Double slots, indices 0 to 5, and ckLeaveDIV2 starts False.
''' </summary>
Public Class Company_setup
    Public Dayper_Month As Double
    Public HP_D As Integer
    Public HP_M As Integer
    Public HP_PersonID As Integer
    Public OT(5) As Double
    Public CKHreal As Boolean
    Public Hreal_Evtelor As Integer
    Public Date_Leave1 As Date
    Public Date_Leave2_21 As Date
    Public ckLeaveDIV2 As Boolean = False
    Public SelvilinT1_S As String
    Public SelvilinT1_E As String
    Public SelvilinT2_S As String
    Public SelvilinT2_E As String
    Public SelvilinT3_S As String
    Public SelvilinT3_E As String

End Class
