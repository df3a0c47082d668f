Imports System.Data.SqlClient
Imports Utility

Partial Public Class frmckOTNormal
    Inherits System.Windows.Forms.Form

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If ccbDate.IsNullDate Then

        Else
            Dim cmCode_ As String
            If rdb_All.Checked Then
                cmCode_ = ""
            End If

            If rdb_Cm1.Checked Then
                If Trim(mcc_SelectGroup.Value & "") = "" Then Exit Sub
                If mcc_SelectGroup.Value > 0 Then
                    cmCode_ = " and (PNT_Person." & "Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If

            If rdb_IDEmp.Checked Then

                cmCode_ = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "

            End If

            Try
                ds_Table.Tables("ExportOT").Clear()
                Reset()
            Catch ex As Exception
            End Try

            Dim wh_ As String = " "

            If TextBox2.Text.Trim() <> "" Then
                wh_ &= " and (" & TextBox2.Text & ")"
            End If

            If MccTAM_TypeOTExIN.Text.Trim() <> "" Then
                If MccTAM_TypeOTExIN.Value = True Then
                    wh_ = wh_ & "  and ( TAM_Timeday.Type_OT =1)   "
                Else
                    wh_ = wh_ & "  and ( TAM_Timeday.Type_OT =0)   "
                End If
            End If
            wh_ = wh_ & " and ( TAM_TimeDay.OTH1 + TAM_TimeDay.OTH2 + TAM_TimeDay.OTH3 + TAM_TimeDay.OTH4 +  TAM_TimeDay.OTH5 +  TAM_TimeDay.OTH6 > 0 )   "
            sqlStr = " Select PNM_Cmb2.Cmb2NameT, PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName," &
                    "PNM_EmpType.EmpTypeNameT,  'I' as I, Tam_Timeday.TypeOT, TAM_Timeday.Type_OT, " &
                    " CONVERT(varchar, dbo.TAM_TimeDay.WorkDay, 104) as WorkDay, " &
                    " CASE when TAM_TimeDay.OTH1 > 0 then " &
                    "   RIGHT('00' + CAST(TAM_TimeDay.OTH1 / 60 AS varchar), 2) + ':' + RIGHT('00' + CAST({ fn MOD(TAM_TimeDay.OTH1, 60) } AS varchar), 2) +':00' " &
                    " else " &
                    " '' " &
                    " end   AS S_OTH1 ," &
                    "CASE when TAM_TimeDay.OTH2 > 0 then " &
                    "  RIGHT('00' + CAST(TAM_TimeDay.OTH2 / 60 AS varchar), 2) + ':' + RIGHT('00' + CAST({ fn MOD(TAM_TimeDay.OTH2, 60) } AS varchar), 2) +':00'" &
                    " else " &
                    " '' " &
                    " end   AS S_OTH2 ," &
                    "CASE when TAM_TimeDay.OTH3 > 0 then " &
                    "  RIGHT('00' + CAST(TAM_TimeDay.OTH3 / 60 AS varchar), 2) + ':' + RIGHT('00' + CAST({ fn MOD(TAM_TimeDay.OTH3, 60) } AS varchar), 2) +':00'" &
                    " else " &
                    " '' " &
                    " end   AS S_OTH3 ," &
                   "CASE when TAM_TimeDay.OTH4 > 0 then " &
                    "  RIGHT('00' + CAST(TAM_TimeDay.OTH4 / 60 AS varchar), 2) + ':' + RIGHT('00' + CAST({ fn MOD(TAM_TimeDay.OTH4, 60) } AS varchar), 2) +':00'" &
                    " else " &
                    " '' " &
                    " end   AS S_OTH4 ," &
                      "CASE when TAM_TimeDay.OTH5 > 0 then " &
                    "  RIGHT('00' + CAST(TAM_TimeDay.OTH5 / 60 AS varchar), 2) + ':' + RIGHT('00' + CAST({ fn MOD(TAM_TimeDay.OTH5, 60) } AS varchar), 2) +':00'" &
                    " else " &
                    " '' " &
                    " end   AS S_OTH5 , PNT_Person.PersonCode  " &
                    LoginTime.sqlForm &
                    "  INNER JOIN TAM_TimeDay  " & _
                    " ON PNT_Person.PersonID = TAM_TimeDay.PersonID  " & _
                    "  INNER JOIN  PNM_EmpType ON  PNT_Person.EmpTypeID =  PNM_EmpType.EmpTypeID    " & _
                    "  " & LoginTime.L_Wh & "" & cmCode_ & "" & " and   ( TAM_TimeDay.WorkDay   Between " & " '" & ConvertDate(ccbDate.Value) & "' " & " and " & " '" & ConvertDate(ccbDate2.Value) & "' " & "    ) " & " " & wh_ & "" & " " & " Order by PNT_Person.PersonCode ,TAM_TimeDay.WorkDay " & " "
            da_Table.GetDataset(ds_Table, sqlStr, "ExportOT", False)
            GridEX5.SetDataBinding(ds_Table, "ExportOT")
            DUSAVE()
        End If
    End Sub
    Sub DUSAVE()
        Try
            Try
                If System.IO.File.Exists(Application.StartupPath & "\TmpFileTime\DU.txt") Then System.IO.File.Delete(Application.StartupPath & "\TmpFileTime\DU.txt")
            Catch ex As Exception
            End Try
            Dim aFile As System.IO.FileStream
            aFile = New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\DU.txt", IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read)
            Dim sw As New System.IO.StreamWriter(aFile)
            sw.WriteLine(Me.TextBox2.Text)
            sw.Close()
            aFile.Close()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        Dim Export As frmExportProcess = New frmExportProcess
        Export.ds_.Tables.Add(ds_Table.Tables("CKOTSP").Copy())
        Export.gdxExport = GridEX13
        ckTE()
        Export.Old_DaTA_ = "Export Excel"
        Export.New_DaTA_ = Me.Name
        Export.ShowDialog()
        Export.Dispose()
        ckTh()
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        If ccbDate.IsNullDate Then

        Else
            Dim cmCode_ As String
            If rdb_All.Checked Then
                cmCode_ = ""
            End If
            If rdb_Cm1.Checked Then
                If Trim(mcc_SelectGroup.Value & "") = "" Then Exit Sub
                If mcc_SelectGroup.Value > 0 Then
                    cmCode_ = " and (PNT_Person." & "Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If


            If rdb_IDEmp.Checked Then
                cmCode_ = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
            End If

            Try
                ds_Table.Tables("CKOTSP").Clear()
                Reset()
            Catch ex As Exception
            End Try
            sqlStr = LoginTime.sqlPersonName & " , TAM_TimeDay.WorkDay , TAP_OTSpecial.* , TAM_TimeDay.TimeIN, TAM_TimeDay.TimeOut " _
                     & LoginTime.sqlForm _
                                 & "   " _
            & "INNER JOIN  TAM_TimeDay ON PNT_Person.PersonID = TAM_TimeDay.PersonID " _
                  & "INNER  JOIN  TAP_OTSpecial ON TAM_TimeDay.PersonID = TAP_OTSpecial.PersonID AND TAM_TimeDay.WorkDay = TAP_OTSpecial.Date_OTSpecial  " _
                  & LoginTime.L_Wh & "" & cmCode_ & "" & " and   ( TAM_TimeDay.WorkDay  Between " & " '" & ConvertDate(ccbDate.Value) & "' " & " and " & " '" & ConvertDate(ccbDate2.Value) & "' " & "    )  and TAP_OTSpecial.StatusDel=0 and  TAP_OTSpecial.StatusDel=0  and ( TAM_TimeDay.OTH1 + TAM_TimeDay.OTH2 + TAM_TimeDay.OTH3 + TAM_TimeDay.OTH4 +  TAM_TimeDay.OTH5 +  TAM_TimeDay.OTH6 = 0 )    Order by PNT_Person.PersonCode , TAM_TimeDay.WorkDay "

            da_Table.GetDataset(ds_Table, sqlStr, "CKOTSP", False)
            GridEX13.SetDataBinding(ds_Table, "CKOTSP")
        End If
    End Sub

End Class
