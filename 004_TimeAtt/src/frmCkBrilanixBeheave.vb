Imports System.Data.SqlClient

''' <summary>
''' The behaviour records of one employee (PNT_Behave with its type), newest first, opened from the
''' benefit screen's Behave column as the payment check beside it is from the code column.
''' </summary>
Public Class frmCkBrilanixBeheave
    Public personCode As String
    Dim da As New Mydata(adoConn, "", "")

    Sub LoadP()
        GridEX1.DataSource = da.GetDataTable("select PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, PNT_Behave.BehaveDate, " & _
            " PNM_BehaveType.Code_, PNM_BehaveType.BehaveNameT, PNT_Behave.BehaveComment " & _
            " from PNT_Behave inner join PNT_Person on PNT_Behave.PersonID = PNT_Person.PersonID " & _
            " left outer join PNM_BehaveType on PNT_Behave.BehaveTypeID = PNM_BehaveType.BehaveTypeID " & _
            " where PNT_Person.PersonCode = @code order by PNT_Behave.BehaveDate desc", "Behave", _
            New SqlParameter() {New SqlParameter("@code", personCode & "")})
        GridEX1.RetrieveStructure()
    End Sub
End Class
