' Loads each person's cost-center records for the date range picked in the two date pickers and
' shows them in the detail grid. The form load and the close of either picker all run the same
' reload, which reuses one DataSet table, TMP_Cost.
Imports System.Data.SqlClient

Public Class frmCostByDay
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Sub Load_DataOption()

        Try

            ' On the first load the TMP_Cost table does not exist yet, so this throws and the
            ' Catch ignores it. In that case Reset is skipped too.
            ds_Table.Tables("TMP_Cost").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' Only the date part of each picker is used, and BETWEEN includes both the start and the
        ' end day.
        sqlStr = LoginTime.sqlPersonName & "  ,TAP_CostCenter.* , PNM_Cmb2_1.Cmb2NameT As CostcenterName  " & _
                 LoginTime.sqlForm & "   INNER JOIN   TAP_CostCenter ON PNT_Person.PersonID = TAP_CostCenter.personID " & _
                 "INNER JOIN  PNM_Cmb2  PNM_Cmb2_1 ON TAP_CostCenter.CMDID = PNM_Cmb2_1.Cmb2ID  " & LoginTime.L_Wh & _
                 "   and  TAP_CostCenter.WorkDate  between  '" & ConvertDate(ccbStart.Value.Date) & "'   and  '" & _
                 ConvertDate(ccbEnd.Value.Date) & "'    Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "TMP_Cost", False)

        grd_Detail.SetDataBinding(ds_Table, "TMP_Cost")
        grd_Detail.UpdateData()

    End Sub


    Private Sub frmCostByDay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The pickers are set to today first, so this first load uses the dates they show.
        ccbStart.Value = Now
        ccbEnd.Value = Now
        Call Load_DataOption()

        ' The grid columns exist only after Load_DataOption has bound the data, so the overtime
        ' captions are set afterwards.
        grd_Detail.Tables(0).Columns("OT1").Caption = LoginTime.OT1
        grd_Detail.Tables(0).Columns("OT2").Caption = LoginTime.OT2
        grd_Detail.Tables(0).Columns("OT3").Caption = LoginTime.OT3
        grd_Detail.Tables(0).Columns("OT4").Caption = LoginTime.OT4
        grd_Detail.Tables(0).Columns("OT5").Caption = LoginTime.OT5
    End Sub

    ''' <summary>
    ''' Closing either picker reloads the data using the current values of both pickers.
    ''' </summary>
    Private Sub ccbStart_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbStart.CloseUp
        Call Load_DataOption()
    End Sub

    Private Sub ccbEnd_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbEnd.CloseUp
        Call Load_DataOption()
    End Sub
End Class
