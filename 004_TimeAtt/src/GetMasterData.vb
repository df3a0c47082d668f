''' <summary>
''' Loads the code tables of the person groupings into a DataSet as Cmb1, Cmb2 ... (PNM_Cmb1 ...),
''' ordered by code, for the screens' group pickers.
''' </summary>
Public Class GetMasterData
    Public Function GetCmb1(ByVal dsName As DataSet, ByVal daName As Object) As DataSet
        Return GetCmb(1, dsName, daName)
    End Function

    Public Function GetCmb2(ByVal dsName As DataSet, ByVal daName As Object) As DataSet
        Return GetCmb(2, dsName, daName)
    End Function

    Public Function GetCmb4(ByVal dsName As DataSet, ByVal daName As Object) As DataSet
        Return GetCmb(4, dsName, daName)
    End Function

    ''' <summary>
    ''' The evaluation captions: rows id 1, 2 and 3 name the report's MBO1, MBO2 and MBO3 (tblLabelT).
    ''' </summary>
    Public Function GettblLabel(ByVal dsName As DataSet, ByVal daName As Object) As DataSet
        If dsName.Tables.Contains("tblLabel") Then dsName.Tables("tblLabel").Clear()
        daName.GetDataset(dsName, "select * from tblLabel Order By id", "tblLabel", False)
        Return dsName
    End Function

    Private Function GetCmb(ByVal No As Integer, ByVal dsName As DataSet, ByVal daName As Object) As DataSet
        If dsName.Tables.Contains("Cmb" & No) Then dsName.Tables("Cmb" & No).Clear()
        daName.GetDataset(dsName, "select * from PNM_Cmb" & No & " Order By Cmb" & No & "Code", "Cmb" & No, False)
        Return dsName
    End Function
End Class
