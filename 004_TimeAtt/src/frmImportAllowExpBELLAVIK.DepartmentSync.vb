' Brings new or renamed department names from PNM_Cmb1 into EVM_Cmb1CP. Button17 selects PNM_Cmb1
' rows whose Thai name has no exact match in EVM_Cmb1CP. For each one, if exactly one EVM_Cmb1CP
' row has the same Cmb1ID under another name, that row gets the new names and code. Update errors
' are collected rather than stopping the loop, and one summary message is shown at the end.
' Button50 opens a separate dialog.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Management
Imports Microsoft.Win32
Imports System.Security
Imports System.Security.Permissions
Imports System.Data.OleDb

Partial Public Class frmImportAllowExpBELLAVIK
    Inherits System.Windows.Forms.Form

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        ' The NOT EXISTS picks both brand-new names and renamed ones; a renamed department keeps
        ' its Cmb1ID while its name no longer matches.
        sql = "select cmb1nameT ,cmb1nameE , Cmb1ID ,Cmb1code  from PNM_Cmb1 where cmb1nameT is not null and  not  exists (select * from EVM_Cmb1CP where PNM_Cmb1.cmb1nameT= EVM_Cmb1CP.cmb1nameT )"
        Try
            ' On the first click the table is not in ds yet, so Tables returns Nothing; the
            ' resulting error is caught and ignored.
            ds.Tables("Personnewcmb1").Clear()
        Catch ex As Exception

        End Try

        da.GetDataset(ds, sql, "Personnewcmb1", False)
        Dim dr As DataRow
        Dim saveError As String = ""
        If ds.Tables("Personnewcmb1").Rows.Count = 0 Then
        Else
            For Each dr In ds.Tables("Personnewcmb1").Rows
                If Trim(dr("cmb1nameT") & "") = "" Then


                Else

                    ' Replace doubles single quotes, so a name containing an apostrophe stays
                    ' inside the SQL string literal.
                    sql = "Select * from  EVM_Cmb1CP where Cmb1ID = " & dr("Cmb1ID") & " and  cmb1nameT <> '" & Replace(dr("cmb1nameT") & "", "'", "''") & "' "
                    Try
                        ds.Tables("1chkPersonne").Clear()
                    Catch ex1 As Exception

                    End Try
                    Try
                        da.GetDataset(ds, sql, "1chkPersonne", False)
                    Catch ex12 As Exception

                    End Try


                    ' Only a single match by ID with a different name is treated as a rename; zero
                    ' or several matches leave EVM_Cmb1CP unchanged.
                    If ds.Tables("1chkPersonne").Rows.Count = 1 Then
                        Try
                            cmdsqlStr = "update EVM_Cmb1CP set cmb1nameT ='" & Replace(dr("cmb1nameT") & "", "'", "''") & "' , cmb1nameE = '" & Replace(dr("cmb1nameE") & "", "'", "''") & "' ,Cmb1code = '" & Replace(dr("Cmb1code") & "", "'", "''") & "' where Cmb1ID = " & dr("Cmb1ID") & " "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.ExecuteNonQuery()
                        Catch ex13 As Exception
                            ' Only the last failure is kept, and the loop goes on with the next
                            ' name.
                            saveError = ex13.Message

                        End Try


                    Else
                        sql = "Select * from  EVM_Cmb1CP where   cmb1nameT = '" & Replace(dr("cmb1nameT") & "", "'", "''") & "' "
                        Try
                            ds.Tables("chkPersonnewcmb1").Clear()
                        Catch ex1 As Exception

                        End Try
                        Try
                            da.GetDataset(ds, sql, "chkPersonnewcmb1", False)
                        Catch ex112 As Exception

                        End Try

                        If ds.Tables("chkPersonnewcmb1").Rows.Count = 0 Then

                        End If

                    End If

                End If


            Next
        End If


        ' This message appears after every run, including when no new names were found, unless
        ' an update failed; the last error is then shown instead.
        If saveError = "" Then
            MsgBox("บันทึกสำเร็จ")
        Else
            MsgBox(saveError)
        End If

    End Sub

    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click

        Dim frm As New frmAddevaPL_FnCP
        ' The dialog is modal and centred on this form, so this handler waits until the dialog
        ' closes.
        frm.StartPosition = FormStartPosition.CenterParent
        frm.ShowDialog()
    End Sub

    Public Class ListError
        Public Person As String
    End Class


End Class
