''' <summary>
''' The company's travel classes (TAM_Travel_Rentador): each class number with its normal-day and
''' holiday time and amount, the class an OT request names in TAP_OTNormal.Travel_Rentador.
''' </summary>
Public Class frmTravelClass
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "การตั้งค่าเดินทาง"
        TableName = "TAM_Travel_Rentador"
        CompanyColumn = "ID_Company"
        OrderBy = "ID"
        Captions.Add("ID", "ประเภท")
        Captions.Add("GN1", "เวลา วันทำงาน")
        Captions.Add("GN2", "เงิน วันทำงาน")
        Captions.Add("GH1", "เวลา วันหยุด")
        Captions.Add("GH2", "เงิน วันหยุด")
    End Sub
End Class
