' Finds person codes whose row count in PNT_Person meets a typed comparison. For each such code,
' it looks for work days in the chosen date range that hold two or more TAM_TimeDay rows. It
' deletes those days only when the code matches exactly one person with ResignStatus 1. Button1
' fills the shared dataset table gex, and Button2 walks it, reusing the same dataset for the Ckday
' and CkEmp lookups. Each person's deletes run in one transaction, and the outcome for each code
' is listed in ListBox1.
Imports System.Text.RegularExpressions

Public Class FrmTestR

    'ประกาศตัวแปรสำหรับการ สร้าง dataset
    Dim ds_Table As New DataSet
    'ประกาศตัวแปรสำหรับเก็บ dataadapter
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim Total(2) As Double

    Dim dr As DataRow

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try
            ' Tables("gex") is Nothing before the first query, so Clear throws; the empty Catch
            ' lets GetDataset create the table.
            ds_Table.Tables("gex").Clear()
        Catch ex As Exception

        End Try
        ' Only one operator followed by a whole number passes, e.g. ">= 2". The text is appended
        ' after COUNT(*), so ">1" gives HAVING (COUNT(*) >1 ).
        If Not Regex.IsMatch(TextBox1.Text, "^\s*(>=|<=|<>|=|>|<)\s*\d+\s*$") Then
            MsgBox("เงื่อนไขไม่ถูกต้อง")
            Exit Sub
        End If
        sqlStr = " SELECT   PersonCode, COUNT(*) AS C   FROM PNT_Person  GROUP BY PersonCode HAVING  (COUNT(*) " & TextBox1.Text & " )"

        da_Table.GetDataset(ds_Table, sqlStr, "gex", False)
        gex.SetDataBinding(ds_Table, "gex")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ListBox1.Items.Clear()
        ' Button1 must have run first, or there are no codes to scan.
        If ds_Table.Tables("gex") Is Nothing Then Exit Sub
        For Each dr In ds_Table.Tables("gex").Rows
            ' Single quotes are doubled because the code goes inside quoted SQL literals below.
            Dim personCode As String = Replace(dr("PersonCode").ToString(), "'", "''")

            Try
                ds_Table.Tables("Ckday").Clear()
            Catch ex As Exception

            End Try
            ' BETWEEN includes both picker days; only days where this code has two or more rows
            ' are kept.
            sqlStr = "SELECT  TAM_TimeDay.WorkDay, COUNT(*) AS C FROM    PNT_Person INNER JOIN" & _
"   TAM_TimeDay ON PNT_Person.PersonID = TAM_TimeDay.PersonID  WHERE  TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb1.Value) & "' and '" & M_Num.ConvertDate(ccb2.Value) & "' " & _
" and   (PNT_Person.PersonCode = '" & personCode & "') " & _
" GROUP BY TAM_TimeDay.WorkDay  HAVING      (COUNT(*) >= 2) "
            da_Table.GetDataset(ds_Table, sqlStr, "Ckday", False)

            If ds_Table.Tables("Ckday").Rows.Count > 0 Then
                Try
                    ds_Table.Tables("CkEmp").Clear()
                Catch ex As Exception

                End Try
                sqlStr = "SELECT     PersonID    FROM PNT_Person WHERE     (PersonCode = '" & personCode & "') AND (ResignStatus = 1) "
                da_Table.GetDataset(ds_Table, sqlStr, "CkEmp", False)
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Zero or several matching resigned persons are reported with the count instead of
                ' deleted.
                If ds_Table.Tables("CkEmp").Rows.Count = 1 Then
                    ListBox1.Items.Add("" & dr("PersonCode") & "   ลบข้อมูล ")
                    Dim Personid As Double = ds_Table.Tables("CkEmp").Rows(0).Item("PersonID")
                    Try
                        For Each dr1 As DataRow In ds_Table.Tables("Ckday").Rows

                            ' Every row of that day for the person is deleted, not just the extra
                            ' ones.
                            cmdsqlStr = "Delete TAM_TimeDay Where  TAM_TimeDay.WorkDay ='" & M_Num.ConvertDate(CDate(dr1.Item("WorkDay"))) & "' and Personid=" & Personid

                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                        Next
                        ' Commit runs only after all days are deleted; any failure rolls back this
                        ' person's deletes and ends the whole scan.
                        cExecute.Commit()
                    Catch ex As Exception
                        cExecute.Rollback()
                        MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                Else
                    ' Nothing is deleted: the transaction is let go and the connection closed.
                    cExecute.Rollback()
                    ListBox1.Items.Add("" & dr("PersonCode") & "    ไม่สามารถลบได้ มีจำนวนไม่ตรงเงื่อนไข  " & ds_Table.Tables("CkEmp").Rows.Count)
                End If

            Else
                ListBox1.Items.Add("" & dr("PersonCode") & "      ไม่มีซ้ำ")
            End If
            ' Lets the list repaint during a long loop.
            Application.DoEvents()
        Next
    End Sub

    Private Sub FrmTestR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both range ends start at the current date and time.
        ccb1.Value = Now
        ccb2.Value = Now
    End Sub
End Class
