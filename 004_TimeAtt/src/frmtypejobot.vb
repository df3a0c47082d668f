''' <summary>
''' The company's kinds of OT work (TAM_JobTypeOT) the OT screen picks from.
''' </summary>
Public Class frmtypejobot
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "ประเภทงานโอที"
        TableName = "TAM_JobTypeOT"
        OrderBy = "ID_JotypeOT"
        CompanyColumn = "ID_Company"
        Hidden.Add("ID_JotypeOT")
        Captions.Add("Job_typeName", "ประเภทงานโอที")
    End Sub
End Class
