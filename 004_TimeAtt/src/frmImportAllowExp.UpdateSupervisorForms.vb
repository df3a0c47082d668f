' Rebuilds the group and evaluation rows of the one open evaluation set flagged returnboss, after
' the user confirms. The handler first deletes that set's EVM_GroupDetail rows and the
' EVM_PersonEvaluation rows in their old grd_id range. It then walks every active person who still
' has open group rows in other sets. For each person it collects the people listed in
' EVM_PersonEvaluation under that person's groups, gives each of them a numbered group row in the
' selected set, and enters the person as an evaluation row under those new groups, which reverses
' the earlier pairing. Finally the largest grd_id in EVM_PersonEvaluation is stored in TN_Icom.
Option Explicit On
Imports System.IO.Path
Imports System.Drawing.Printing
Imports System.Drawing.Text

Imports System.Data.DataSet
Imports System.data.OleDb
Imports System.Data.SqlClient
Imports System.Object
Imports Janus.Windows.GridEX
Imports Microsoft.Office.Core


Partial Public Class frmImportAllowExp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Made visible when Button15_Click starts its work and hidden again after the closing message.
    ''' </summary>
    Friend WithEvents Label14 As System.Windows.Forms.Label

    ''' <summary>
    ''' The steps depend on one another's results, so the order of reads, deletes and inserts
    ''' matters. The bounds must be read before the delete, and the person list must be loaded after
    ''' it.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim pp As String
        Dim rwadddevchk, rwdev As DataRow
        pp = 0

        If MsgBox("ต้องการ Update ข้อมูลเข้าระบบ ?", vbYesNo, "") = vbYes Then

            Label14.Visible = True

            'เลือกแบบฟอร์มที่จะมากำหนดว่าแบบประเมิน นี้ใช้กับบุคคลใดบ้าง
            sql = "select * from EVM_SetEvolution where     returnboss = 1   and  chk_close is null"
            Try
                ds.Tables("setevareturnboss").Clear()

            Catch ex As Exception

            End Try

            da.GetDataset(ds, sql, "setevareturnboss", False)

            ' Exactly one open returnboss set must exist. With none or several, the handler stops
            ' before anything is deleted.
            If ds.Tables("setevareturnboss").Rows.Count > 1 Or ds.Tables("setevareturnboss").Rows.Count = 0 Then
                MsgBox("ระบบกำหนดให้มี 1 แบบฟอร์ม!!!หากมากกว่า1หรือไม่มีแบบฟอร์มที่เลือกไว้     ควรเลือกให้มีเพียง 1 แบบฟอร์ม")
                Exit Sub
            End If

            Dim setid As Double = ds.Tables("setevareturnboss").Rows(0).Item("set_id")

            Dim max As Double = 0
            Dim mix As Double = 0

            ' The min and max are read before the delete below, because afterwards the set has no
            ' group rows left to measure. They bound which evaluation rows are removed next.
            sql = "select min(grd_id) as f  ,MAX(grd_id) as l  from  EVM_GroupDetail where set_id = " & setid & ""

            Try
                ds.Tables("setmaxmin").Clear()

            Catch ex As Exception

            End Try

            da.GetDataset(ds, sql, "setmaxmin", False)
            mix = ds.Tables("setmaxmin").Rows(0).Item("f")
            max = ds.Tables("setmaxmin").Rows(0).Item("l")


            ' Errors in this delete are swallowed, so the rebuild goes on even if nothing was
            ' removed.
            Try
                cmdsqlStr =
                    " delete    FROM EVM_GroupDetail where set_id = " & setid & ""
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try


            Try
                ' Removes every evaluation row whose grd_id lies in the old inclusive range. For
                ' example, min 100 and max 140 removes grd_id 100 through 140.
                cmdsqlStr =
                    " delete    FROM EVM_PersonEvaluation where grd_id >= " & mix & "   and grd_id <= " & max & ""
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try


            ' Loaded once, after the delete, so it holds only open group rows outside the selected
            ' set. Rows inserted into the set during the loop never feed back into this walk.
            sql =
                "select  distinct  E1.PersonID,E1.grd_id  from (((((PNT_Person P1 Left Join EVM_GroupDetail E1 on P1.PersonID=E1.PersonID) Left Join PNM_Initial P2  ON P1.InitialID=P2.InitialID) Left Join PNM_Position P3 ON P1.positionID=P3.positionID )Left Join PNM_Cmb1 P4 ON P1.cmb1ID=P4.cmb1ID)Left Join Com_Company C1 ON P1.CompanyID=C1.ID_Company)    Where P1.chkDeletePerson=1 and P1.ResignStatus=1  and  E1.PersonID is not null AND (E1.Chk_close IS NULL) order by e1.PersonID"

            Try
                ds.Tables("bossbackdown").Clear()

            Catch ex As Exception

            End Try

            da.GetDataset(ds, sql, "bossbackdown", False)
            For Each rwadddevchk In ds.Tables("bossbackdown").Rows
                ' pp keeps the PersonID handled last. Because the rows are ordered by PersonID,
                ' each person is processed once even when they have several grd_id rows.
                If pp <> CDbl(rwadddevchk("personid")) Then

                    Dim text = ""
                    Dim textnew = ""
                    Dim textnew2 = ""
                    Dim grdid = 1
                    ' Builds a comma list of this person's grd_id values. The counter spots the
                    ' last match so no trailing comma is written; for example, rows 7 and 12 give
                    ' 7,12.
                    For Each rwdev In ds.Tables("bossbackdown").Select("PersonID=" & rwadddevchk("personid"))
                        text = ""
                        If grdid = ds.Tables("bossbackdown").Select("PersonID=" & rwadddevchk("personid")).Length Then

                            text = "" & rwdev("grd_id") & ""
                            textnew2 &= text
                        Else
                            text = "" & rwdev("grd_id") & ","
                            textnew2 &= text
                        End If
                        grdid = grdid + 1
                        pp = rwadddevchk("personid")
                    Next

                    ' Finds the active people recorded in EVM_PersonEvaluation under any of those
                    ' groups. They become the members of the new group rows in the selected set.
                    sql = "SELECT  distinct  P2.PersonID" _
                          & " FROM         PNM_Cmb2 RIGHT OUTER JOIN" _
                          & "                      PNT_Person P2 ON PNM_Cmb2.Cmb2ID = P2.Cmb2ID RIGHT OUTER JOIN" _
                          & "                      EVM_PersonEvaluation P1 ON P2.PersonID = P1.PersonID LEFT OUTER JOIN" _
                          & "                      PNM_Initial P4 ON P2.InitialID = P4.InitialID LEFT OUTER JOIN" _
                          & "                      EVM_GroupDetail E2 ON P1.grd_id = E2.grd_id LEFT OUTER JOIN" _
                          & "                      PNM_Position P3 ON P2.PositionID = P3.PositionID LEFT OUTER JOIN" _
                          & "                      PNM_Cmb1 P5 ON P2.Cmb1ID = P5.Cmb1ID LEFT OUTER JOIN" _
                          & "                      COM_Company C1 ON P2.CompanyID = C1.ID_Company where P2.chkDeletePerson=1 and P2.ResignStatus=1  and p2.personid is not null and P1.grd_id in ( " & textnew2 & " ) "

                    Try
                        ds.Tables("bossbackdownin").Clear()

                    Catch ex As Exception

                    End Try

                    da.GetDataset(ds, sql, "bossbackdownin", False)
                    text = ""
                    textnew = ""
                    textnew2 = ""
                    grdid = 1
                    ' Uses the same comma-list technique, now over the found PersonIDs, for the
                    ' lookup after this loop.
                    For Each rwdev In ds.Tables("bossbackdownin").Rows
                        If grdid = ds.Tables("bossbackdownin").Rows.Count Then

                            text = "" & rwdev("personid") & ""
                            textnew2 &= text
                        Else
                            text = "" & rwdev("personid") & ","
                            textnew2 &= text

                        End If
                        ' Each found person gets one EVM_GroupDetail row in the set, with grd_no
                        ' numbered 1, 2, 3 in result order. Every insert runs in its own
                        ' transaction.
                        cmdsqlStr = "INSERT INTO  EVM_GroupDetail(PersonID,set_id,grd_no)Values(?,?,?)"
                        cExecute = New connExecute(adoConn)
                        cExecute.BeginTransaction()
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()


                        Try

                            cExecute.sqlParameter_Value("@p1", "NM", rwdev("personid"))
                            cExecute.sqlParameter_Value("@p2", "NM", setid)
                            cExecute.sqlParameter_Value("@p3", "NM", grdid)

                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                        Catch ex As Exception
                            ' A failed insert rolls back only that row and ends the whole handler.
                            ' Earlier inserts stay committed, and Label14 stays visible.
                            cExecute.Rollback()
                            Exit Sub
                        End Try

                        cExecute.Commit()
                        grdid = grdid + 1

                    Next

                    ' Reads back the grd_id values of the set's group rows for the found people,
                    ' which include the rows just inserted.
                    sql = "select  distinct E1.grd_id  from (((((PNT_Person P1 Left Join EVM_GroupDetail E1 on P1.PersonID=E1.PersonID) Left Join PNM_Initial P2  ON P1.InitialID=P2.InitialID) Left Join PNM_Position P3 ON P1.positionID=P3.positionID )Left Join PNM_Cmb1 P4 ON P1.cmb1ID=P4.cmb1ID)Left Join Com_Company C1 ON P1.CompanyID=C1.ID_Company)    Where P1.personid in ( " & textnew2 & " )   and  E1.set_ID = " & setid & ""

                    Try
                        ds.Tables("bossbackdownlast").Clear()

                    Catch ex As Exception

                    End Try
                    ' If no people were found, the list is empty and the IN clause cannot run.
                    ' This Try then skips the evaluation inserts for this person.
                    Try
                        da.GetDataset(ds, sql, "bossbackdownlast", False)
                        grdid = 1

                        For Each rwdev In ds.Tables("bossbackdownlast").Rows
                            ' The current person is entered under each of those groups, with
                            ' pev_no counting up from 1 per group.
                            cmdsqlStr = "INSERT INTO  EVM_PersonEvaluation(PersonID,grd_id,pev_no)Values(?,?,?)"
                            cExecute = New connExecute(adoConn)
                            cExecute.BeginTransaction()
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()

                            Try
                                cExecute.sqlParameter_Value("@p1", "NM", rwadddevchk("personid"))
                                cExecute.sqlParameter_Value("@p2", "NM", rwdev("grd_id"))
                                cExecute.sqlParameter_Value("@p3", "NM", grdid)
                                cExecute.Transaction()
                                cExecute.ExecuteNonQuery()
                            Catch ex As Exception
                                cExecute.Rollback()
                            End Try

                            cExecute.Commit()
                            grdid = grdid + 1

                        Next
                    Catch EX As Exception
                    End Try

                End If
            Next
            ' After the loop, the highest grd_id now in EVM_PersonEvaluation is read for the
            ' update below.
            sql = "select   max (grd_id)  as t from  EVM_PersonEvaluation"
            Try
                ds.Tables("maxper").Clear()
            Catch ex As Exception

            End Try

            Try
                da.GetDataset(ds, sql, "maxper", False)
            Catch ex As Exception

            End Try

            Try

                ' Stores that maximum in TN_Icom.idpersonevalast. It reuses whichever command
                ' object was created last in the loop.
                cmdsqlStr = " update   TN_Icom  set idpersonevalast  =  " & ds.Tables("maxper").Rows(0).Item("T") & ""
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            MsgBox("จัดการข้อมูลเรียบร้อย")

            Label14.Visible = False
        End If
    End Sub


End Class
