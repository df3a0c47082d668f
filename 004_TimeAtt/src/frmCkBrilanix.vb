' Lists one person's daily attendance rows between two picked dates and lets the user export them,
' delete days that have duplicate rows, or delete ticked rows. The caller sets personCode and Wh
' before LoadP runs. LoadP refills the "ckLeave" table of the shared DataSet that GridEX1 is bound
' to. Each delete action reloads through LoadP afterwards. Deletes run through a connExecute
' transaction that is committed once, after the loop.
Imports TimeAtt.ModulClass
Imports System.Data.SqlClient
Public Class frmCkBrilanix
    ''' <summary>
    ''' personCode has its quotes doubled before use, but Wh is appended to the WHERE clause as is,
    ''' so a non-empty Wh must begin with its own connective such as " and".
    ''' </summary>
    Public personCode, Wh As String
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")

    Sub LoadP()
        Try
            ' On the first call this builds "ckLeave" with a Boolean CK column. On later calls,
            ' adding a second table with that name throws and the empty Catch swallows it, so the
            ' table is created only once.
            Dim dt As New DataTable
            dt.TableName = "ckLeave"
            dt.Columns.Add(New DataColumn("CK", GetType(Boolean)))
            ds_Navigation.Tables.Add(dt)
        Catch ex As Exception
        End Try
        Try
            ' Clearing before the fill keeps rows from an earlier date range or filter from piling
            ' up.
            ds_Navigation.Tables("ckLeave").Clear()
        Catch ex As Exception
        End Try
        Dim WhPayment As String = ""
        ' RadioButton1 limits rows to the logged-in company. Otherwise no company filter is added.
        If RadioButton1.Checked = True Then
            WhPayment = " and   PNT_Person.CompanyID  =" & LoginTime.ID_Company
        Else
            WhPayment = ""
        End If

        ' Rows whose ckMoveOTTDK is set to a non-zero value are excluded. The WorkDay range
        ' includes both end dates.
        sqlStr = " SELECT 0 as ck ,  PNT_Person.PersonID, TAM_TimeDay.ID_TimeDay, TAM_TimeDay.Beforce_TimeOut," & _
            "TAM_TimeDay.Beforce_TimeOut_Break, TAM_TimeDay.ShiftCode , TAM_TimeDay.ETLeaveD , TAM_TimeDay.ETLeaveI, " & _
            " COM_Company.Company_Code,PNT_Person.PersonCode,PNT_Person.FnameT,PNT_Person.LnameT,TAM_TimeDay.WorkDay," & _
            " TAM_TimeDay.TimeIN,TAM_TimeDay.TimeOut,TAM_TimeDay.Late_TimeIn,TAM_TimeDay.Late_TimeIn_Break," & _
            " TAM_TimeDay.Beforce_TimeOut_Break,TAM_TimeDay.Beforce_TimeOut,TAM_TimeDay.Late_TimeIn_Cut," & _
            " TAM_TimeDay.Beforce_TimeOut_Cut,TAM_TimeDay.TLeaveD,TAM_TimeDay.TLeaveI,TAM_TimeDay.Day_Memo," & _
            " PNT_Person.ResignStatus, PNT_Person.ChkDeletePerson " & _
            " FROM   PNT_Person INNER JOIN " & _
            "  TAM_TimeDay ON PNT_Person.PersonID =TAM_TimeDay.PersonID INNER JOIN" & _
            "   COM_Company ON PNT_Person.CompanyID =COM_Company.ID_Company  " & _
            "   " & _
            " Where  (ckMoveOTTDK=0 or ckMoveOTTDK is null ) " & _
            "and   PNT_Person.PersonCode='" & Replace(personCode, "'", "''") & "'" & Wh & WhPayment _
            & " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccbStart.Value.Date) & "' and '" & M_Num.ConvertDate(ccbEnd.Value.Date) & "') "
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "ckLeave", False)
        GridEX1.SetDataBinding(ds_Navigation, "ckLeave")
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LoadP()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LoadP()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' With no rows there is nothing to export, so the dialog is never opened.
        If ds_Navigation.Tables("ckLeave").Rows.Count <= 0 Then
            Exit Sub
        End If
        ' The flag makes the Finally call ckTh only if ckTE was reached, so a failure before ckTE
        ' does not trigger the paired call.
        Dim langSwitched As Boolean = False
        Try
            Dim fm As New frmExportProcess
            ' The export form gets a copy of the table rather than the bound one.
            fm.ds_.Tables.Add(ds_Navigation.Tables("ckLeave").Copy)
            fm.gdxExport = GridEX1
            M_Num.ckTE()
            langSwitched = True
            fm.Old_DaTA_ = "Export Excel"
            fm.New_DaTA_ = Me.Name
            fm.ShowDialog()
            fm.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, 48)
        Finally
            If langSwitched Then M_Num.ckTh()
        End Try
    End Sub

    Private Sub ccbStart_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbStart.CloseUp
        LoadP()
    End Sub

    Private Sub ccbEnd_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbEnd.CloseUp
        LoadP()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If MessageBox.Show("คุณต้องการตัดยอดของข้อมูลที่ซ้ำใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Try
            ds_Navigation.Tables("Ckday").Clear()
        Catch ex As Exception
        End Try
        ' This counts the person's rows per WorkDay and keeps only days with two or more. For
        ' example, three rows on one day give C = 3 and that day is listed.
        sqlStr = "SELECT  TAM_TimeDay.WorkDay, COUNT(*) AS C " & _
            "FROM    PNT_Person INNER JOIN " & _
            "  TAM_TimeDay ON PNT_Person.PersonID = TAM_TimeDay.PersonID " & _
            " WHERE  TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccbStart.Value) & _
            "' and '" & M_Num.ConvertDate(ccbEnd.Value) & "'  and   (PNT_Person.PersonCode = '" & Replace(personCode, "'", "''") & _
            "')  GROUP BY TAM_TimeDay.WorkDay  HAVING      (COUNT(*) >= 2) "
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Ckday", False)
        If ds_Navigation.Tables("Ckday").Rows.Count > 0 Then
            Try
                ds_Navigation.Tables("CkEmp").Clear()
            Catch ex As Exception
            End Try
            ' The person is looked up only among records with ResignStatus = 1.
            sqlStr = "SELECT     PersonID    FROM" & _
                              " PNT_Person WHERE     (PersonCode = '" & Replace(personCode, "'", "''") & "') AND (ResignStatus = 1) "
            da_Navigation.GetDataset(ds_Navigation, sqlStr, "CkEmp", False)
            ' Exactly one matching PersonID is required. For each duplicated day, every row of
            ' that PersonID on that day is deleted, not only the extra rows.
            If ds_Navigation.Tables("CkEmp").Rows.Count = 1 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Dim Personid As Double = CDbl(ds_Navigation.Tables("CkEmp").Rows(0)("PersonID"))
                For Each lrTimeDay As DataRow In ds_Navigation.Tables("Ckday").Rows
                    cmdsqlStr = "Delete TAM_TimeDay Where  TAM_TimeDay.WorkDay ='" & M_Num.ConvertDate(CDate(lrTimeDay("WorkDay"))) & "' and Personid=" & Personid
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                Next
                cExecute.Commit()
            Else
                ' More than one match and no match get different messages, and nothing is deleted
                ' in either case.
                If ds_Navigation.Tables("CkEmp").Rows.Count > 1 Then
                    MsgBox("" & personCode & "    ไม่สามารถลบได้ ยังทำงานมากกว่า 2 ที่  ", MsgBoxStyle.OkOnly, "ข้อความ")
                Else
                    MsgBox("" & personCode & "    ไม่สามารถลบได้ มีจำนวนไม่ตรงเงื่อนไข  ", MsgBoxStyle.OkOnly, "ข้อความ")
                End If
            End If

        Else
            MsgBox("" & personCode & "  ไม่มีซ้ำ", MsgBoxStyle.OkOnly, "ข้อความ")
        End If
        ' Reloading shows the grid's state after any deletions.
        LoadP()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MessageBox.Show("คุณต้องการที่จะลบข้อมูลที่เลือก ใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The typed password is compared with LoginTime.L_Pwd. A mismatch exits before the
        ' transaction starts, so nothing is deleted.
        Dim fs As New frmShowInpout
        fs.Text = TMsg.รหัสผ่าน & "......."
        fs.lblDefal.Text = TMsg.ป้อนรหัส & "......."
        fs.TopMost = True
        fs.ShowDialog()
        If fs.txtInput.Text <> LoginTime.L_Pwd Then
            MessageBox.Show("รหัสไม่ถูกต้อง", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' This is called before the loop so that the CK ticks read below reflect the grid's latest
        ' edits.
        GridEX1.UpdateData()
        Dim dateHis As String = ""
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        For Each lrTimeDay As DataRow In ds_Navigation.Tables("ckLeave").Rows
            If lrTimeDay("CK") = True Then
                ' Collects the day-of-month of each deleted row with a comma in front. Rows on the
                ' 3rd and the 17th give ",3,17".
                dateHis &= "," & lrTimeDay("WorkDay").day
                cmdsqlStr = "Delete TAM_TimeDay Where  TAM_TimeDay.ID_TimeDay=" & lrTimeDay("ID_TimeDay")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
            End If
        Next
        ' Commit runs even when no row was ticked, in which case the transaction holds no deletes.
        cExecute.Commit()
        Try
            ' A list over 200 characters keeps its first 199. One of exactly 200 is kept whole.
            If dateHis.Length > 200 Then
                Old_DaTA = dateHis.Substring(0, 199)
            Else
                Old_DaTA = dateHis
            End If
        Catch ex As Exception
            Old_DaTA = dateHis
        End Try
        New_DaTA = personCode
        ' The log stores the person code as the new value and the deleted days as the old value.
        UpdateLogfile("ลบข้อมูล frmckBrilanix", New_DaTA, Old_DaTA, "")
        LoadP()
    End Sub
End Class
