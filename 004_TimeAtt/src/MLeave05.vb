' Counts the company's holidays whose plate is named VCH, from the given date up to 31 December of
' that date's year.
Imports System.Data.SqlClient
Module MLeave05
    Public Function LeaveCkTotalDay(ByVal Ts As Date) As Integer
        Dim ds As New DataSet
        Dim da As New Mydata(adoConn)
        Try
            ' On a new DataSet the table does not exist yet, so the exception from Clear is
            ' swallowed.
            ds.Tables("N1_15").Clear()
        Catch ex As Exception
        End Try
        Dim D_ToDate As Date = New Date(Ts.Year, 12, 31)
        ' SQL BETWEEN includes both ends, so holidays on Ts and on 31 December both count.
        sqlStr = "SELECT Count(*) as C  FROM   TAM_Holiday INNER JOIN    TAM_PlateHoliday ON TAM_Holiday.ID_PlateHoliday = TAM_PlateHoliday.ID_PlateHoliday where TAM_PlateHoliday.NamePlateHoliday='VCH' and TAM_Holiday.ID_Company = " & LoginTime.ID_Company & "  and TAM_Holiday.Holiday_Date Between '" & ConvertDate(Ts) & "' and '" & ConvertDate(D_ToDate) & "'"
        da.GetDataset(ds, sqlStr, "N1_15")
        ' Count(*) returns one row; appending "" before Val guards against a null value.
        Return Val(ds.Tables("N1_15").Rows(0).Item("C") & "")
    End Function

End Module
