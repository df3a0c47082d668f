' Looks up the stored diligence bonus for one person, year, month and period in TAP_Diligent,
' reusing the shared Ck_Money table.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports Utility
Partial Public Class C_ProcessDiligent


    Public Function Ck_Di(ByVal ID As Double, ByVal Year_ As Integer, ByVal Month_ As Integer, ByVal P_ As Integer) As Double
        Dim MyPaidTime As Double = 0
        Try
            ' Clearing throws if Ck_Money does not exist yet, as on a first call, so that error is
            ' ignored.
            ds_Table.Tables("Ck_Money").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "SELECT B_Diligent From TAP_Diligent where PersonID=" & ID & " and  " _
                 & "TAP_Diligent.Diligent_Year=" & Year_ _
                 & " and TAP_Diligent.Diligent_Period=" & P_ _
                 & " and TAP_Diligent.Diligent_Month=" & Month_

        da_Table.GetDataset(ds_Table, sqlStr, "Ck_Money", False)
        If ds_Table.Tables("Ck_Money").Rows.Count > 0 Then
            ' Appending "" turns a null into empty text, which Val reads as 0; only the first
            ' matching row is used.
            MyPaidTime = Val(ds_Table.Tables("Ck_Money").Rows(0)("B_Diligent") & "")
        End If
        ' Stays 0 when no row matches.
        Return MyPaidTime
    End Function

End Class
