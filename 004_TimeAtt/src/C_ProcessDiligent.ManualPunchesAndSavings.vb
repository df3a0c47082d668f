Option Compare Text
Imports System.Data.SqlClient
Partial Public Class C_ProcessDiligent

    ''' <summary>
    ''' The person's punches of the period entered by hand (status 6), counted as frmReport does.
    ''' </summary>
    Function ck_NoinoutTisumit() As Integer
        Dim dt As DataTable = da_Table.GetDataTable("SELECT COUNT(TAM_StatusInout.ID_SInout) AS C FROM TAM_StatusInout " & _
                    "INNER JOIN TAP_TimeInOut ON TAM_StatusInout.ID_SInout = TAP_TimeInOut.ID_SInOut " & _
                    "INNER JOIN PNT_Person ON TAP_TimeInOut.ID_Card = PNT_Person.PersonCardID " & _
                    "WHERE PNT_Person.PersonID=@PersonID AND TAP_TimeInOut.StatusDel=0 AND TAM_StatusInout.ID_SInout=6 " & _
                    "AND TAP_TimeInOut.DateI BETWEEN @D1 AND @D2", "ckLeave", _
                    New SqlParameter() {New SqlParameter("@PersonID", TmpPersonID), New SqlParameter("@D1", TDate(1).Date), New SqlParameter("@D2", TDate(2).Date)})
        If dt.Rows.Count > 0 Then Return Val(dt.Rows(0)("C") & "")
        Return 0
    End Function

    ''' <summary>
    ''' The savings step of TypeProcess 141; no file holds its rules, so the allowance stays as
    ''' worked out above.
    ''' </summary>
    Sub CalSakon()
    End Sub
End Class
