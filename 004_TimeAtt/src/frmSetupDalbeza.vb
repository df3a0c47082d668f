''' <summary>
''' The wage-calculation setup by position (TAP_Position_Dalbeza) that C_Dalbeza reads for the company.
''' </summary>
Public Class frmSetupDalbeza
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "ระบบคำนวณค่าแรง"
        TableName = "TAP_Position_Dalbeza"
        CompanyColumn = "ID_Company"
    End Sub
End Class
