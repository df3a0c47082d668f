' Lets a user view and edit two benefit amounts for each of three check cases stored in
' TAM_BenifitJALTELIX. Load fills the shared dataset and copies each row's Benifit1 and Benifit2
' into the numeric controls matching its CheckCase. Save writes the controls back into those same
' rows and passes the table to da.Update, so it relies on Load having filled ds first.
Imports System.Data.SqlClient
Imports System.Data
Public Class frmConditionJALTELIX
    Private ds As New DataSet
    Private da As New Mydata(adoConn, "", "")
    Private Sub frmConditionJALTELIX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ds = da.GetDataset(ds, "Select * From TAM_BenifitJALTELIX", "TAM_BenifitJALTELIX", False)
        For Each r As DataRow In ds.Tables("TAM_BenifitJALTELIX").Rows
            ' Only CheckCase values 1, 2 or 3 map to controls; rows with any other value are left
            ' unchanged here and on save.
            Select Case r("CheckCase")
                Case 1
                    nubBenifit1Case1.Value = CDec(r("Benifit1"))
                    nubBenifit2Case1.Value = CDec(r("Benifit2"))
                Case 2
                    nubBenifit1Case2.Value = CDec(r("Benifit1"))
                    nubBenifit2Case2.Value = CDec(r("Benifit2"))
                Case 3
                    nubBenifit1Case3.Value = CDec(r("Benifit1"))
                    nubBenifit2Case3.Value = CDec(r("Benifit2"))
            End Select
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim dr As DataRow
        ' Edits go into the rows Load fetched, so the table's rows and their CheckCase values come
        ' only from that load.
        For Each dr In ds.Tables("TAM_BenifitJALTELIX").Rows
            Select Case dr("CheckCase")
                Case 1
                    dr("Benifit1") = nubBenifit1Case1.Value
                    dr("Benifit2") = nubBenifit2Case1.Value
                Case 2
                    dr("Benifit1") = nubBenifit1Case2.Value
                    dr("Benifit2") = nubBenifit2Case2.Value
                Case 3
                    dr("Benifit1") = nubBenifit1Case3.Value
                    dr("Benifit2") = nubBenifit2Case3.Value
            End Select
        Next
        ' A False result from Update is treated as success here.
        If da.Update(ds, "TAM_BenifitJALTELIX") = False Then
            MsgBox("Save Complete", MsgBoxStyle.Information, "Success")
        Else
            MsgBox("Save Not Complete", MsgBoxStyle.Exclamation, "Error")
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
