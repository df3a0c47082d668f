' Handles the options panel and toolbar of frmCalService. Load_DataOption shows the
' TAP_MainService summary for the chosen year, month and company in the text boxes. It then fills
' the TAM_SETService grid with TMP_Service rows for active people who match the radio-button
' filter, and outside process 97 it also totals the money. The class-level ds_Table and da_Table
' hold these tables for the save, export and close handlers, and closing the month picker reloads
' everything. Button4 writes edited Money_Service values back row by row, while the other buttons
' open payroll, report and export forms.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports vb = Microsoft.VisualBasic
Partial Public Class frmCalService
    Inherits System.Windows.Forms.Form


    Public Sub Load_DataOption()
        Dim Wh1 As String

        Try
            ' On the first call the table is not yet in ds_Table, so Clear throws and the empty
            ' Catch ignores it; the same pattern guards TAM_SETService and T below.
            ds_Table.Tables("TAP_MainService").Clear()
            vb.Reset()
        Catch Ex As Exception

        End Try
        Dim wh As String = " Select * from TAP_MainService  Where  TAP_MainService.MY_Service='"
        sqlStr = wh & CcmYear.Value.Year & _
                    "' and TAP_MainService.MM_Service='" & MccMonth.Value & _
                    "' and TAP_MainService.ID_Company= " & LoginTime.ID_Company

        da_Table.GetDataset(ds_Table, sqlStr, "TAP_MainService", False)
        If ds_Table.Tables("TAP_MainService").Rows.Count > 0 Then
            ' Appending "" turns a DBNull value into an empty string instead of failing.
            TextBox1.Text = ds_Table.Tables("TAP_MainService").Rows(0).Item("MoneyAll") & ""
            TextBox2.Text = ds_Table.Tables("TAP_MainService").Rows(0).Item("PersonCount") & ""
            TextBox3.Text = ds_Table.Tables("TAP_MainService").Rows(0).Item("Day_base") & ""
            Try
                ' Total_Dec has its own Try, so if it cannot be read TextBox5 keeps whatever it
                ' showed before.
                TextBox5.Text = ds_Table.Tables("TAP_MainService").Rows(0).Item("Total_Dec") & ""
            Catch ex As Exception

            End Try
        Else
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
            TextBox5.Text = ""
        End If


        ' If no radio button is checked, Wh1 stays Nothing, which concatenates as an empty string.
        If rdb_All.Checked = True Then
            Wh1 = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' Exiting here leaves the summary boxes refreshed but the grid still showing its
            ' previous rows.
            If Trim(mcc_SelectGroup.Value & "") = "" Then Exit Sub
            ' The column name comes from the group number: a value of 3 gives PNT_Person.Cmb3ID.
            ' Val of an empty bound gives 0.
            If mcc_SelectGroup.Value > 0 Then _
            Wh1 = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & _
               "ID between " & _
               Val(mccS_Cm1.Value & "") & _
               " and " & Val(mccE_Cm1.Value & "") & ") "
        End If

        If rdb_IDEmp.Checked = True Then
            ' Doubling single quotes keeps a code that contains ' inside the string literal.
            Wh1 = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & _
                   "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If

        ' Both branches apply the same filter; only the other branch adds StartDate and computes
        ' the total in TextBox4.
        If LoginTime.TypeProcess = 97 Then

            Try
                ds_Table.Tables("TAM_SETService").Clear()
                vb.Reset()
            Catch Ex As Exception

            End Try
            Dim wh_ As String = "  Where  (TMP_Service.Y_Service='"
            ' The year, month and active-person conditions come first, and the person filter is
            ' appended after them because it begins with " and".
            Wh1 = wh_ & CcmYear.Value.Year & _
                        "' and TMP_Service.M_Service='" & MccMonth.Value & _
                        "') and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ") " & Wh1


            sqlStr = LoginTime.sqlPersonName & " ,TMP_Service.*  ,1 as ck1 " & _
                     LoginTime.sqlForm & _
                     "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " & _
                    Wh1 & "  Order by PNT_Person.PersonCode "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)

            gexPerson.SetDataBinding(ds_Table, "TAM_SETService")



        Else

            Try
                ds_Table.Tables("TAM_SETService").Clear()
                vb.Reset()
            Catch Ex As Exception

            End Try
            Dim wh_ As String = "  Where  (TMP_Service.Y_Service='"
            Wh1 = wh_ & CcmYear.Value.Year & _
                        "' and TMP_Service.M_Service='" & MccMonth.Value & _
                        "') and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ") " & Wh1


            sqlStr = LoginTime.sqlPersonName & ", PNT_Person.StartDate ,TMP_Service.*  ,1 as ck1 " & _
                     LoginTime.sqlForm & _
                     "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " & _
                    Wh1 & "  Order by PNT_Person.PersonCode "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)

            gexPerson.SetDataBinding(ds_Table, "TAM_SETService")

            TextBox4.Text = ""
            Try
                ds_Table.Tables("T").Clear()
                vb.Reset()
            Catch Ex As Exception

            End Try
            ' The total is summed over exactly the rows the grid shows, because it reuses Wh1.
            sqlStr = "Select sum(TMP_Service.Money_Service)as S  " & LoginTime.sqlForm & _
                     "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " & _
                    Wh1 & "    "
            ' For database case 27, MoneySos is added to Money_Service in the total.
            If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 27 Then
                sqlStr = "Select sum(TMP_Service.Money_Service + TMP_Service.MoneySos)as S  " & LoginTime.sqlForm & _
                         "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " & _
                        Wh1 & "    "

            End If

            da_Table.GetDataset(ds_Table, sqlStr, "T", False)
            If ds_Table.Tables("T").Rows.Count > 0 Then

                ' SUM returns NULL when no rows match, and Val("") gives 0, so the box then shows
                ' zero in the CkDigi format.
                TextBox4.Text = Format(Val(ds_Table.Tables("T").Rows(0).Item("s") & ""), CkDigi)
            End If


        End If

    End Sub
    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_DataOption()

    End Sub
    Public Sub Del_Data()

        cExecute = New connExecute("")
        Try
            ' This removes TMP_Service rows of every month for all persons of the company. A
            ' failure is rolled back and passed on to the caller, so no results are added on top.
            cmdsqlStr = "DELETE  TMP_Service   FROM  PNT_Person INNER JOIN  TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID  WHERE    PNT_Person.CompanyID = " & LoginTime.ID_Company

            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            ' Rethrowing lets the caller stop before any new rows are written.
            Throw
        End Try

    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Only tag 13 does anything; every other button tag falls through with no effect.
        Select Case e.Button.Tag
            Case 1
            Case 2
            Case 3
            Case 4
            Case 5
            Case 6
            Case 7
            Case 8
            Case 9
            Case 10

            Case 11

            Case 12
            Case 13
                Me.Close()
        End Select
    End Sub
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim frm23 As New FrmSenTopayroll
        Dim wh_ As String = ""
        ' Without a month text nothing opens; the filter passed is always empty.
        If MccMonth.Text = "" Then Exit Sub
        frm23.Y_ = CcmYear.Value
        frm23.M_ = MccMonth.Text
        frm23.Case_ = 3
        frm23.Wh = wh_
        frm23.ShowDialog()

    End Sub
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Pushes any pending cell edit into the DataSet before filtering; otherwise the last
        ' edited row could be missed.
        gexPerson.UpdateData()
        Dim dv As New DataView(ds_Table.Tables("TAM_SETService"))
        dv.RowStateFilter = DataViewRowState.ModifiedCurrent
        ' Only rows changed since the last AcceptChanges are sent, so an unchanged grid saves
        ' nothing.
        If dv.Count = 0 Then Exit Sub
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim I As Integer
        For I = 0 To dv.Count - 1
            cExecute = New connExecute("")
            Try
            cExecute.BeginTransaction()

            ' Each row gets its own transaction. A failure stops the loop with earlier rows
            ' already committed and AcceptChanges never reached, so every edited row is sent again
            ' on the next save.
            cmdsqlStr = _
            " Update TMP_Service  set  " & _
               "Money_Service=?  " & _
               " Where PersonID =" & dv(I)("PersonID") & _
                " and  Y_Service='" & CcmYear.Value.Year & _
                      "' and M_Service ='" & MccMonth.Value & "'"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()


            cExecute.sqlParameter_Value("@p1", "DO", dv(I)("Money_Service"))


            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            cExecute = Nothing
        Next

        ' Clears the modified state so the next save sends only later edits.
        ds_Table.Tables("TAM_SETService").AcceptChanges()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim frm23 As New FrmReport

        ' Process types 97 and 168 always use Case_ 1; otherwise RadioButton1 chooses between 1
        ' and 2.
        If LoginTime.TypeProcess = 97 Or LoginTime.TypeProcess = 168 Then
            frm23.Case_ = 1
            frm23.rpt_Name = ModulBut.Report_Name.รายงานค่าService
            frm23.ShowDialog()
        Else
            If RadioButton1.Checked = True Then
                frm23.Case_ = 1
            Else
                frm23.Case_ = 2
            End If

            frm23.rpt_Name = ModulBut.Report_Name.รายงานค่าService
            frm23.ShowDialog()

        End If

    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim langSwitched As Boolean = False
        Try
            Dim frmE As New frmExportProcess

            ' A DataTable can belong to only one DataSet, so a copy is added rather than the bound
            ' table.
            frmE.ds_.Tables.Add(ds_Table.Tables("TAM_SETService").Copy())

            frmE.gdxExport = gexPerson
            Call ckTE()
            ' The flag makes the Finally block call ckTh only after ckTE has run.
            langSwitched = True
            frmE.Old_DaTA_ = "Export Excel"

            frmE.New_DaTA_ = Me.Name

            frmE.ShowDialog()
            frmE.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, 48)
        Finally
            If langSwitched Then Call ckTh()
        End Try

    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Dim frm23 As New FrmSenTopayroll
        Dim wh_ As String = ""
        If MccMonth.Text = "" Then Exit Sub
        frm23.Y_ = CcmYear.Value
        frm23.M_ = MccMonth.Text
        ' Same as Button3 except that Case_ is 102.
        frm23.Case_ = 102

        frm23.Wh = wh_
        frm23.ShowDialog()
    End Sub


End Class
