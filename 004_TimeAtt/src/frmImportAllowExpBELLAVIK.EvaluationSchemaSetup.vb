' Sets up and fills a per-Cmb1 evaluation table, EVM_Cmb1CP, for the CP evaluation. Button15 adds
' the schema: the Friend flag, a copy of PNM_Cmb1 with grade and name columns, a primary key,
' three per-level count views and three CP result columns on EVP_MainEvolution, and then opens
' FrmTraintypeCP. Button16 brings the copy up to date with PNM_Cmb1 by updating renamed rows and
' inserting new ones, so the copy made by Button15 must exist first. Both handlers use the
' form-level cmdsqlStr, sql, cExecute, ds and da, and build SQL text with SqlText escaping quotes.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports excel = Microsoft.Office.Interop.Excel.ApplicationClass
Partial Public Class frmImportAllowExpBELLAVIK
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs each schema step as its own statement in its own Try with an empty Catch, so a failed
    ''' step is skipped and the next one still runs. On a second click the SELECT INTO, ADDs, key
    ''' and views fail because they already exist, and those errors are dropped too. The order
    ''' matters: the copy must exist before its columns and key are added, and Friend must exist
    ''' before the views that filter on it are created.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button15.Click
        Try
            ' WITH VALUES fills existing rows with 0 as well as new ones, so current evaluations
            ' pass the views' Friend = 0 filter.
            cmdsqlStr = " ALTER TABLE EVM_PersonEvaluation   Add Friend  bit  default 0 WITH VALUES "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' SELECT INTO creates EVM_Cmb1CP from PNM_Cmb1's columns and rows, but no constraints
            ' come with it, which is why the primary key is added further down.
            cmdsqlStr = " SELECT PNM_Cmb1.* INTO EVM_Cmb1CP FROM PNM_Cmb1 "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            ' The first set of five grade columns, left NULL for all copied rows; the sets with
            ' suffixes 2 and 3 below have the same shape.
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add GradeE    numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add GradeGplus    numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add GradeG    numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add GradeP   numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add Gradei    numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add fixname1    varchar(250) NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add fixname2    varchar(250) NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add fixname3    varchar(250) NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add unfixname1    varchar(250) NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add unfixname2    varchar(250) NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add unfixname3    varchar(250) NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Cmb1ID becomes the clustered key, so Button16 can insert a given Cmb1ID into the
            ' copy only once.
            cmdsqlStr = " ALTER TABLE EVM_Cmb1CP ADD CONSTRAINT PK_EVM_Cmb1CP  PRIMARY KEY CLUSTERED   ( Cmb1ID )"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        Try
            ' Counts evaluated persons per Cmb1ID for evaluation sets with _SutCP = 1, leaving out
            ' rows with Friend set. Because the filter is in HAVING on grouped columns, rows whose
            ' set or flag is NULL after the outer joins drop out. The views for levels 2 and 3
            ' differ only in the _SutCP value.
            cmdsqlStr = "CREATE VIEW Eva_cpCount1 AS SELECT DISTINCT COUNT(PNT_Person.Cmb1ID) AS num, PNT_Person.Cmb1ID FROM  " & _
                                  "       EVM_GroupDetail LEFT OUTER JOIN " & _
                                  "                     EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id RIGHT OUTER JOIN " & _
                                  "                     EVM_PersonEvaluation ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id LEFT OUTER JOIN " & _
                                  "                     PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN " & _
                                  "                     EVM_Cmb1CP ON PNT_Person.Cmb1ID = EVM_Cmb1CP.Cmb1ID GROUP BY PNT_Person.Cmb1ID, EVM_SetEvolution._SutCP, " & _
                                  " EVM_PersonEvaluation.Friend HAVING      (EVM_SetEvolution._SutCP = 1) AND (EVM_PersonEvaluation.Friend = 0)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = "CREATE VIEW Eva_cpCount2 AS SELECT DISTINCT COUNT(PNT_Person.Cmb1ID) AS num, PNT_Person.Cmb1ID FROM  " & _
                                  "       EVM_GroupDetail LEFT OUTER JOIN " & _
                                  "                     EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id RIGHT OUTER JOIN " & _
                                  "                     EVM_PersonEvaluation ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id LEFT OUTER JOIN " & _
                                  "                     PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN " & _
                                  "                     EVM_Cmb1CP ON PNT_Person.Cmb1ID = EVM_Cmb1CP.Cmb1ID GROUP BY PNT_Person.Cmb1ID, EVM_SetEvolution._SutCP, EVM_PersonEvaluation.Friend HAVING      (EVM_SetEvolution._SutCP = 2) AND (EVM_PersonEvaluation.Friend = 0)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = "CREATE VIEW Eva_cpCount3 AS SELECT DISTINCT COUNT(PNT_Person.Cmb1ID) AS num, PNT_Person.Cmb1ID FROM  " & _
                                  "       EVM_GroupDetail LEFT OUTER JOIN " & _
                                  "                     EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id RIGHT OUTER JOIN " & _
                                  "                     EVM_PersonEvaluation ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id LEFT OUTER JOIN " & _
                                  "                     PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN " & _
                                  "                     EVM_Cmb1CP ON PNT_Person.Cmb1ID = EVM_Cmb1CP.Cmb1ID GROUP BY PNT_Person.Cmb1ID, EVM_SetEvolution._SutCP, EVM_PersonEvaluation.Friend HAVING      (EVM_SetEvolution._SutCP = 3) AND (EVM_PersonEvaluation.Friend = 0)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add GradeE2    numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add GradeGplus2    numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add GradeG2    numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add GradeP2   numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add Gradei2    numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add GradeE3    numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add GradeGplus3    numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add GradeG3    numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add GradeP3   numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_Cmb1CP  Add Gradei3    numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' These three columns put the CP result next to each main evaluation row: a numeric
            ' point, a numeric level and a text grade.
            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution  Add finalpointCP    numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution  Add levelCP    numeric(18,2)NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution  Add GradeCP    varchar(250) NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' The dialog is modal, so the click handler returns only after FrmTraintypeCP closes, and
        ' the form opens whether or not any schema step above failed.
        Dim frm As New FrmTraintypeCP
        frm.StartPosition = FormStartPosition.CenterParent
        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Makes a value safe to place inside single quotes by doubling each quote. Concatenating with
    ''' "" first turns a null value into an empty string. Example: O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(value & "", "'", "''")
    End Function

    ''' <summary>
    ''' Takes each PNM_Cmb1 row whose Thai name is not yet in the copy and chooses between two
    ''' cases. If the copy holds exactly one row with the same Cmb1ID but a different name, that row
    ''' is renamed. Otherwise, if no row in the copy has that name, a new row is inserted. Example:
    ''' ID 5 renamed from A to B in PNM_Cmb1 finds ID 5 named A in the copy and is updated; a new ID
    ''' 9 named C matches no ID and no name, so it is inserted.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button16.Click

        sql = "select cmb1nameT ,cmb1nameE , Cmb1ID ,Cmb1code  from PNM_Cmb1 where cmb1nameT is not null and  not  exists (select * from EVM_Cmb1CP where PNM_Cmb1.cmb1nameT= EVM_Cmb1CP.cmb1nameT )"
        Try
            ' Clearing the named table before the refill keeps rows from an earlier click out of
            ' it; on the first run the table does not exist yet, and that error is ignored.
            ds.Tables("Personnewcmb1").Clear()
        Catch ex As Exception
        End Try
        ' Unlike the lookups in the loop, this read is not wrapped in Try.
        da.GetDataset(ds, sql, "Personnewcmb1", False)
        Dim saveError As String = ""
        If ds.Tables("Personnewcmb1").Rows.Count = 0 Then
        Else
            For Each dr As DataRow In ds.Tables("Personnewcmb1").Rows
                ' Skips names that are empty or only spaces, which the IS NOT NULL filter in the
                ' query does not catch.
                If Trim(dr("cmb1nameT") & "") = "" Then
                    Continue For
                End If
                ' Looks in the copy for the same key carrying a different Thai name, which marks a
                ' row renamed in PNM_Cmb1.
                sql = "Select * from  EVM_Cmb1CP where Cmb1ID = " & dr("Cmb1ID") & " and  cmb1nameT <> '" & SqlText(dr("cmb1nameT")) & "' "
                Try
                    ds.Tables("1chkPersonne").Clear()
                Catch ex As Exception
                End Try
                Try
                    da.GetDataset(ds, sql, "1chkPersonne", False)
                Catch ex As Exception
                End Try

                ' Only exactly one match counts as a rename. Zero matches falls through to the
                ' name check, and the primary key keeps the count at one or below.
                If ds.Tables("1chkPersonne").Rows.Count = 1 Then

                    ' A new connExecute is made for each write, so each update or insert uses its
                    ' own command object.
                    cExecute = New connExecute("")
                    Try


                        ' Copies all three text fields from the source row, so the English name
                        ' and code follow the Thai rename.
                        cmdsqlStr = "update EVM_Cmb1CP set cmb1nameT ='" & SqlText(dr("cmb1nameT")) & "' , cmb1nameE = '" & SqlText(dr("cmb1nameE")) & "' ,Cmb1code = '" & SqlText(dr("Cmb1code")) & "' where Cmb1ID = " & dr("Cmb1ID") & " "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception
                        ' The loop goes on after a failed write, and saveError keeps only the last
                        ' message, so earlier errors are replaced.
                        saveError = ex.Message
                    End Try
                Else
                    'check newcmb1
                    sql = "Select * from  EVM_Cmb1CP where   cmb1nameT = '" & SqlText(dr("cmb1nameT")) & "' "
                    Try
                        ds.Tables("chkPersonnewcmb1").Clear()
                    Catch ex As Exception
                    End Try
                    Try
                        da.GetDataset(ds, sql, "chkPersonnewcmb1", False)
                    Catch ex As Exception
                    End Try

                    ' Inserts only when no row in the copy already has this Thai name, so the same
                    ' name is not added twice.
                    If ds.Tables("chkPersonnewcmb1").Rows.Count = 0 Then

                        cExecute = New connExecute("")
                        Try


                            ' Cmb1ID is copied from PNM_Cmb1, so the new row keeps the
                            ' source key. The copy's Cmb1ID is an identity column (SELECT INTO
                            ' keeps PNM_Cmb1's), so IDENTITY_INSERT is switched on for the insert.
                            cmdsqlStr = " SET IDENTITY_INSERT EVM_Cmb1CP ON; " & _
                                " insert into  EVM_Cmb1CP( Cmb1ID , cmb1nameT ,cmb1nameE , Cmb1code) values(? ,'" & SqlText(dr("cmb1nameT")) & "' ,'" & SqlText(dr("cmb1nameE")) & "', '" & SqlText(dr("Cmb1code")) & "'); " & _
                                " SET IDENTITY_INSERT EVM_Cmb1CP OFF "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            ' The key value is bound as a parameter, while the three text values
                            ' are placed into the SQL through SqlText.
                            cExecute.sqlParameter_Value("@p1", "NM", dr("Cmb1ID"))
                            cExecute.ExecuteNonQuery()
                        Catch ex As Exception
                            saveError = ex.Message
                        End Try

                    End If
                End If

            Next
        End If
        ' Shown after the loop when no update or insert failed; otherwise the last error is shown.
        If saveError = "" Then
            ' Shown only when saveError is still empty, which includes the case where no source
            ' rows needed syncing.
            MsgBox("บันทึกสำเร็จ")
        Else
            MsgBox(saveError)
        End If

    End Sub

End Class
