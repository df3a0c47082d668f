' Recomputes a service value for each active employee of the logged-in company who has a
' TAM_SETService row, optionally narrowed to a group-code range or a person-code range. For each
' employee, older TMP_Service rows for the chosen year and month are deleted in their own
' transaction, then CalServerM gets the row and the month count from start date to the period end.
' The result is forced to zero when the person resigned or started within the C1 to C2 period, and
' Save_Data stores it.
Imports System.Data.SqlClient
Imports TimeAtt.Global
Imports Janus.Windows.Common
Imports Microsoft.Office.Interop
Partial Public Class FrmCalServiceBrilanix
    Inherits System.Windows.Forms.Form

    Public Sub CalService()
        Dim tStr As String
        ' Slot 0 holds the number of employees fetched and slot 1 how many have been handled so
        ' far; together they drive the progress percentage.
        Dim aPak() As Long = {0, 0, 0}
        Dim str As String
        Dim TotalDate, d As Double
        Try
            ' Clearing first keeps rows from an earlier run out of this one; any error here is
            ' ignored.
            ds_Table.Tables("TAM_SETService").Clear()
            Reset()
        Catch ex As Exception
        End Try
        Dim iCountDate As Integer
        If rdb_All.Checked = True Then
            tStr = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' A blank group selection ends the run before any query.
            If Trim(mcc_SelectGroup.Value & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                ' Equal start and end text gives an exact match; otherwise BETWEEN is inclusive
                ' and compares the codes as strings. Doubling single quotes keeps a quote from
                ' ending the SQL literal.
                If mccS_Cm1.Text = mccE_Cm1.Text Then
                    tStr = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "'   ) "
                Else
                    tStr = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "' and '" & Replace(mccE_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "') "
                End If
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' With no end code, only the start code is matched exactly.
            If Trim("" & mccE_Emp.Text & "") <> "" Then
                tStr = " and (PNT_Person.PersonCode between '" & Replace(Trim("" & mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim("" & mccE_Emp.Text & ""), "'", "''") & "') "
            Else
                tStr = " and (PNT_Person.PersonCode = '" & Replace(Trim("" & mccS_Emp.Text & ""), "'", "''") & "')  "
            End If
        End If
        ' The active, undeleted and same-company condition always applies, and the selection
        ' filter is ANDed after it.
        tStr = "  Where    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  " & tStr
        sqlStr = LoginTime.sqlPersonName & " ,PNT_Person.TypeProcessSalary, PNT_Person.Salary,PNT_Person.TypeProcessSalary,PNT_Person.StartDate ,TAM_SETService.*  ,1 as ck1 " &
                          LoginTime.sqlForm & "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID " &
                         tStr &
                         "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)

        aPak(0) = 0
        aPak(1) = 0
        aPak(2) = 0
        XtraProgressBar1.BarValue = 0
        aPak(0) = ds_Table.Tables("TAM_SETService").Rows.Count
        ' d is still zero here, so each pass resets d to zero and no value carries over from the
        ' previous employee.
        TotalDate = d
        For Each dr As DataRow In ds_Table.Tables("TAM_SETService").Rows
            cExecute = New connExecute("")
            Try
                ' A failed delete is rolled back and the loop still goes on to this employee's
                ' calculation.
                cmdsqlStr = "Delete  TMP_Service   Where  PersonID=" & dr.Item("PersonID") & " and   Y_Service='" & ccmYear.Value.Year & "' and  M_Service='" & mccMonth.Value & "' "

                cExecute.BeginTransaction()
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            d = TotalDate
            str = ""
            tStr = ""
            aPak(1) = aPak(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' For example, 3 of 8 employees gives Int(37.5) = 37.
                XtraProgressBar1.BarValue = Int(aPak(1) / aPak(0) * 100)
                XtraProgressBar1.TextBegin = dr.Item("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            Try
                ' DateDiff counts month boundaries crossed, so 31 January to 1 February gives 1; a
                ' null or invalid StartDate gives 0.
                iCountDate = DateDiff(DateInterval.Month, CDate(dr.Item("StartDate")), C2.Value.Date)
            Catch ex As Exception
                iCountDate = 0
            End Try
            d = CalServerM(iCountDate, dr)
            Try
                ds_Table.Tables("Resign").Clear()
                Reset()
            Catch ex As Exception

            End Try
            ' Only resignations with ResignStatus 0 dated inclusively between C1 and C2 zero the
            ' value.
            sqlStr = " Select  Resigndate  FROM  PNT_Resign  Where  ResignStatus=0 and  PersonID=" & dr.Item("PersonID") & " and  (Resigndate   between '" & M_Num.ConvertDate(C1.Value.Date) & "' and '" & M_Num.ConvertDate(C2.Value.Date) & "')"
            da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
            If ds_Table.Tables("Resign").Rows.Count > 0 Then
                d = 0
                tStrCk = "ออกระหว่างงวด"
            End If
            ' A start exactly on C1 keeps the value; if both this and the resignation test hold,
            ' this label is the one left in tStrCk.
            If Not dr.IsNull("StartDate") AndAlso (dr.Item("StartDate").date > C1.Value.Date And dr.Item("StartDate").date <= C2.Value.Date) Then
                d = 0
                tStrCk = "คนเข้าระหว่างวด"
            End If
            ' The raw month count is saved even when d was forced to zero. A failed save stops the
            ' run with a warning.
            Try
                Save_Data(dr.Item("personid"), d, "", "", "", "", iCountDate)
            Catch ex As Exception
                MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

        Next
        ' This is reached only when every employee's save succeeded.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

End Class
