' Shows one person's payments for a given year in a grid. Callers set personCode and Y, then call
' LoadP, which reloads the shared dataset and rebinds GridEX1.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Public Class frmCheckPaymentcompany
    Public personCode As String, Y As String
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Sub LoadP()
        Try
            ' Clears rows from the previous load. On the first call the table does not exist yet,
            ' so the exception is ignored.
            ds_Navigation.Tables("ckLeave").Clear()

        Catch ex As Exception

        End Try
        ' Single quotes in personCode are doubled, so a code like A'1 stays inside its literal.
        sqlStr = " SELECT   COM_Company.Company_Code,TAM_ConfigPerCenBrilanix.P_Cen ," & _
        "PNT_Person.PersonID , PNT_Person.PersonCode, PNT_Person.FnameT,PNT_Person.LnameT,PRT_Payment.PayYear," & _
        "PRT_Payment.PayMonth ,PRT_Payment.PayPeriod,PRT_Payment.Amount,PRT_Payment.NoTawi50 " & _
        "  FROM   PNT_Person INNER JOIN   PRT_Payment ON PNT_Person.PersonID = PRT_Payment.PersonID" & _
               " INNER JOIN   COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company " & _
          " INNER Join TAM_ConfigPerCenBrilanix ON COM_Company.ID_Company =  TAM_ConfigPerCenBrilanix.ID_Company " & _
      " Where  PRT_Payment.PayYear =" & Y & " and   PRT_Payment.IncomeAuto ='A0' and  PNT_Person.PersonCode ='" & Replace(personCode, "'", "''") & "'" & _
      " Order by  COM_Company.Company_Code ,TAM_ConfigPerCenBrilanix.P_Cen ,PNT_Person.PersonID"

        ' The name ckLeave must match the table cleared above and the table bound below.
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "ckLeave", False)
        GridEX1.SetDataBinding(ds_Navigation, "ckLeave")

    End Sub

End Class
