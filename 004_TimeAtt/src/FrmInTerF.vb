''' <summary>
''' Loads every TAM_statusInout row into grd_Detail when the form opens, then writes the grid's
''' edits back through da_ and closes when Button1 is clicked.
''' </summary>
Public Class FrmInTerF
    Private ds_Navigation As New DataSet
    Private da_Navigation As New Mydata(adoConn, "", "")
    Private ds_ As New DataSet
    Private da_ As New Mydata(adoConn, "", "")
    Public Case_Process As Integer
    Public TSp(3) As String
    Public tmpID As Integer
    Private Sub FrmInTerF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load_ResignType()
    End Sub
    Sub Load_ResignType()
        ' Emptying ds_ first keeps a repeated load from adding the rows a second time.
        ds_.Clear()
        Reset()
        sqlStr = "SELECT  * FROM  TAM_statusInout "
        da_.GetDataset(ds_, sqlStr, "TAM_statusInout", False)
        grd_Detail.SetDataBinding(ds_, "TAM_statusInout")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Edits are written back only here, before the form closes.
        da_.UpdateNoTry(ds_, "TAM_statusInout")
        Me.Close()
    End Sub
End Class
