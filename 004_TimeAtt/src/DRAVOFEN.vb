Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.IO.Path
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Module DRAVOFEN
    Function CkShow_Job() As Boolean
        Dim ds As New DataSet
        Dim da As New Mydata(adoConn, "", "")
        CkShow_Job = False

        ' Access is granted only when a row exists for this user and 'DRAVOFENJob'; UserID is
        ' concatenated unquoted.
        sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE  ProCode='DRAVOFENJob'  and  UserID = " & LoginTime.L_IDUser
        da.GetDataset(ds, sqlStr, "ADM_CkProgram", False)
        If ds.Tables("ADM_CkProgram").Rows.Count > 0 Then
            CkShow_Job = True
        End If
    End Function
End Module
