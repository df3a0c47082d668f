' Computes a person's overtime base: the sum of their OT-flagged fixed amounts in the login
' company, each times IncomeTypeNum, plus their Salary. Both queries reuse one DataSet table
' through Mydata.GetDataset. PersonIdLiteral first turns the person code into a numeric literal
' that is embedded in the SQL text.
Imports System.data.oledb
Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

    Public Function CalIncomeOT(ByVal TmpPersonCode As String) As Double
        Dim [MyBase] As New Mydata(ModulClass.adoConn, "", "")
        Dim Ds As New DataSet
        ' A non-numeric code throws here, before any query runs.
        Dim PersonIdText As String = PersonIdLiteral(TmpPersonCode)
        ModulClass.sqlStr = " SELECT " & _
            "    SUM(PRT_AmountFix.AmountMoney * IncomeTypeNum ) AS SumIncomeOT" & _
            " FROM " & _
            "    PR_ConfigIncome INNER JOIN " & _
            "  PRT_AmountFix ON PR_ConfigIncome.IncomeAuto = PRT_AmountFix.IncomeAuto " & _
            " WHERE " & _
            "    (PR_ConfigIncome.IncomeOT = 1) and PR_ConfigIncome.ID_Company = " & M_Declared.LoginTime.ID_Company & " and PersonID in (Select personid from PNT_Person Where PErsonID = " & PersonIdText & " )"
        Try
            ' On a fresh DataSet the table doesn't exist yet, so Clear throws and the error is
            ' swallowed.
            Ds.Tables("IncomeOT").Clear()
        Catch ex As Exception
        End Try
        [MyBase].GetDataset(Ds, ModulClass.sqlStr, "IncomeOT", False)
        If Ds.Tables("IncomeOT").Rows.Count > 0 Then
            ' SUM over no matching rows returns one DBNull row, which becomes "" and then 0.
            CalIncomeOT = Val(Convert.ToString(Ds.Tables("IncomeOT").Rows(0).Item("SumIncomeOT"), System.Globalization.CultureInfo.InvariantCulture) & "")
        Else
            CalIncomeOT = 0
        End If
        'Thêm tiền lương cơ bản vào
        ModulClass.sqlStr = " select Salary from PNT_PErson Where PErsonID = " & PersonIdText & ""
        Try
            Ds.Tables("IncomeOT").Clear()
        Catch ex As Exception
        End Try
        [MyBase].GetDataset(Ds, ModulClass.sqlStr, "IncomeOT", False)
        If Ds.Tables("IncomeOT").Rows.Count > 0 Then
            CalIncomeOT = CalIncomeOT + Val(Convert.ToString(Ds.Tables("IncomeOT").Rows(0).Item("Salary"), System.Globalization.CultureInfo.InvariantCulture) & "")
        Else
            ' A missing person row discards the OT sum and returns 0.
            CalIncomeOT = 0
        End If

    End Function

    Private Shared Function PersonIdLiteral(ByVal Value As String) As String
        Dim Styles As System.Globalization.NumberStyles = System.Globalization.NumberStyles.AllowLeadingSign Or System.Globalization.NumberStyles.AllowDecimalPoint
        ' Only a sign and a decimal point are accepted, so " 012.50 " becomes "12.50", while
        ' separators or exponents throw.
        Return Decimal.Parse(Value.Trim(), Styles, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
