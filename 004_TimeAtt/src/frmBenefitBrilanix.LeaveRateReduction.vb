' Computes a bonus for each person row in the form's "Data" table. First it commits grid edits and
' loads deduction bands for LeaveType values 11 to 20. Then, for each row, it adds up the band
' rates into a capped percentage reduction and pro-rates salary across the companies that paid the
' person. It writes the per-company amounts, their total, the top company and the rounded bonus
' back into the same row. ds_Table and DsTmp hold all state between these steps.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.Office.Interop
Imports TimeAtt.excel
Imports TimeAtt.ModulClass
Imports TimeAtt.ConnectionClass


Partial Public Class frmBenefitBrilanix
    Inherits System.Windows.Forms.Form

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim dr As DataRow
        Dim P_ThisMonth As Double = 0
        Dim Maxx As Double = 0

        ' Pushes pending grid edits into DsTmp before the loop reads them, so values typed into
        ' the grid are included in the calculation.
        gexPerson.UpdateData()
        DsTmp.Tables("Data").AcceptChanges()

        ' Each band table is named after its LeaveType number ("11" to "20"); the per-row loops
        ' below look the tables up by these names. The Clear is wrapped in Try because a table
        ' does not exist on the first run.
        For L As Integer = 11 To 20
            Try
                ds_Table.Tables(L & "").Clear()
            Catch ex As Exception
            End Try

            sqlStr = "select * from TAM_ConfigBonusBrilanix where  LeaveType  = '" & L & "' Order By Ord asc "
            da_Table.GetDataset(ds_Table, sqlStr, L & "", False)
        Next

        For Each dr In DsTmp.Tables("Data").Rows
            Try
                ds_Table.Tables("CountPRT_Payment").Clear()
            Catch ex As Exception
            End Try

            ' Returns one row per company that holds an 'A0' payment for the person in the chosen
            ' year, with that company's P_Cen percentage. The later pro-rating loops over these
            ' rows.
            sqlStr = " SELECT   Count(PNT_Person.PersonCode ) as C , COM_Company.Company_Code,TAM_ConfigPerCenBrilanix.P_Cen ,PNT_Person.PersonID   " & _
                     "FROM   PNT_Person INNER JOIN   PRT_Payment ON PNT_Person.PersonID = PRT_Payment.PersonID INNER JOIN   COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company  " & _
                     "INNER Join TAM_ConfigPerCenBrilanix ON COM_Company.ID_Company =  TAM_ConfigPerCenBrilanix.ID_Company  " & _
                     "Where  PRT_Payment.PayYear =" & ccmYear.Value.Year & " and   PRT_Payment.IncomeAuto ='A0' and  PNT_Person.PersonCode ='" & Replace(dr.Item("PersonCode") & "", "'", "''") & "'" & _
                     " GROUP BY  COM_Company.Company_Code ,TAM_ConfigPerCenBrilanix.P_Cen ,PNT_Person.PersonID"


            da_Table.GetDataset(ds_Table, sqlStr, "CountPRT_Payment", False)

            ' Reduce is a sum of BRate over every band whose inclusive BFrom..Bto range contains
            ' the row's count. For example, Late 3 in a 1..5 band at 5 plus Sick in a band at 10
            ' gives 15.
            dr("Reduce") = 0
            For Each row As DataRow In ds_Table.Tables("11").Rows
                If dr("Late") >= row("BFrom") And dr("Late") <= row("Bto") Then
                    dr("Reduce") += Val(row("BRate") & "")
                End If
            Next
            For Each row As DataRow In ds_Table.Tables("12").Rows
                If Val(dr("ABS") & "") >= Val(row("BFrom") & "") And Val(dr("ABS") & "") <= Val(row("Bto") & "") Then
                    dr("Reduce") += Val(row("BRate") & "")
                End If
            Next
            For Each row As DataRow In ds_Table.Tables("13").Rows
                If dr("Stop") >= row("BFrom") And dr("Stop") <= row("Bto") Then
                    dr("Reduce") += Val(row("BRate") & "")
                End If
            Next
            For Each row As DataRow In ds_Table.Tables("14").Rows
                If dr("W/O") >= row("BFrom") And dr("W/O") <= row("Bto") Then
                    dr("Reduce") += Val(row("BRate") & "")
                End If
            Next
            For Each row As DataRow In ds_Table.Tables("15").Rows
                If dr("Mill") >= row("BFrom") And dr("Mill") <= row("Bto") Then
                    dr("Reduce") += Val(row("BRate") & "")
                End If
            Next
            For Each row As DataRow In ds_Table.Tables("16").Rows
                If dr("Forg") >= row("BFrom") And dr("Forg") <= row("Bto") Then
                    dr("Reduce") += Val(row("BRate") & "")
                End If
            Next
            For Each row As DataRow In ds_Table.Tables("17").Rows
                If dr("Vac") >= row("BFrom") And dr("Vac") <= row("Bto") Then
                    dr("Reduce") += Val(row("BRate") & "")
                End If
            Next
            For Each row As DataRow In ds_Table.Tables("18").Rows
                If dr("Sick") >= row("BFrom") And dr("Sick") <= row("Bto") Then
                    dr("Reduce") += Val(row("BRate") & "")
                End If
            Next
            For Each row As DataRow In ds_Table.Tables("19").Rows
                If dr("Extra") >= row("BFrom") And dr("Extra") <= row("Bto") Then
                    dr("Reduce") += Val(row("BRate") & "")
                End If
            Next
            ' Only this table's loop is guarded, so if table "20" or the Behave column is missing,
            ' no behaviour deduction is added.
            Try
                For Each row As DataRow In ds_Table.Tables("20").Rows
                    If dr("Behave") >= row("BFrom") And dr("Behave") <= row("Bto") Then
                        dr("Reduce") += Val(row("BRate") & "")
                    End If
                Next
            Catch ex As Exception
            End Try

            ' Caps the deduction at 30 percent, so a bonus never drops below 70 percent of Total2.
            If dr("Reduce") > 30 Then dr("Reduce") = 30

            dr("Total2") = 0
            Maxx = 0
            maxP = 0

            ' Below one year of age, the divisor is the sum of months worked per paying company
            ' (the "<code>_M" columns), capped at 12. Otherwise it is 12. A zero sum falls back to
            ' 12 to avoid dividing by zero.
            If Val(dr("Age") & "") < 1 Then

                For Each row As DataRow In ds_Table.Tables("CountPRT_Payment").Rows
                    maxP = maxP + Val(dr.Item(row("Company_Code") & "_M") & "")
                Next

                If maxP > 12 Then
                    maxP = 12
                End If
            Else
                maxP = 12
            End If

            If maxP = 0 Then
                maxP = 12
            End If

            For Each row As DataRow In ds_Table.Tables("CountPRT_Payment").Rows
                ' Company share is Salary times P_Cen% divided by maxP, times the months at that
                ' company. For example, 20000 at 50%, maxP 12, 6 months gives 5000. An %Age of 80
                ' then makes it 4000.
                P_ThisMonth = dr("Salary") * (Val(row("P_Cen") & "") / 100)
                P_ThisMonth = (P_ThisMonth / maxP) * Val(dr.Item(row("Company_Code") & "_M") & "")
                If Val(dr.Item("%Age") & "") > 0 Then
                    P_ThisMonth *= Val(dr.Item("%Age") & "") / 100
                End If

                ' Negative or zero results are stored as 0.
                If P_ThisMonth > 0 Then
                Else
                    P_ThisMonth = 0
                End If

                dr.Item(row("Company_Code")) = Format(P_ThisMonth, CkDigi)

                dr("Total2") += dr.Item(row("Company_Code"))

                ' MAXCompany keeps the first company with the strictly largest amount, so ties
                ' stay with the earlier row.
                If dr.Item(row("Company_Code")) > Maxx Then
                    Maxx = dr.Item(row("Company_Code"))
                    dr("MAXCompany") = row("Company_Code")
                End If
            Next

            If dr("Total2") > 0 Then

            Else
                dr("Total2") = 0

            End If


            ' For example, a Total2 of 4000 with Reduce 15 gives 3400.
            P_ThisMonth = dr("Total2") - (dr("Total2") * (dr("Reduce") / 100))

            dr("Bonus") = Format(P_ThisMonth, CkDigi)


            ' Rounds to a whole unit. 1234.56 has a hundredths remainder of 56, so it becomes
            ' 1235.56 and is then truncated to 1235. 1234.40 is truncated to 1234.
            If (dr("Bonus") * 100) Mod 100 >= 50 Then
                dr("Bonus") += 1
            End If

            If dr("Bonus") > 0 Then
                dr("Bonus") = Fix(dr("Bonus") * 100) \ 100
            Else
                dr("Bonus") = 0
            End If

        Next
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub



    Private Sub gexPerson_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexPerson.FormattingRow

    End Sub

End Class
