' Closes an evaluation round across five evaluation tables. Button12 can first add a nullable
' Chk_close column to each table. Button13, after a Yes/No confirmation, runs closeEva, which
' stamps each row whose Chk_close is NULL with the text in TextBox2 and inserts copies of the
' stamped rows as new open rows. The copies still point at the old parent ids, so closeEva then
' finds each parent's open copy by its code, or by PersonID, set_id and grd_no, and rewrites those
' keys. The fields hevcc and hevid are scratch values shared by those remapping loops.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Partial Public Class frmImportAllowExp
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button15 As System.Windows.Forms.Button

    ''' <summary>
    ''' Scratch value for the remap loops in closeEva: holds the hev_code, set_code or PersonID read
    ''' from a closed row, so the open copy with the same code can be found.
    ''' </summary>
    Public hevcc As String
    ''' <summary>
    ''' Scratch value holding the new id found for an open copy. It is concatenated straight into
    ''' the following UPDATE.
    ''' </summary>
    Dim hevid As Double

    ''' <summary>
    ''' Shows the two group boxes and adds Chk_close to each table. Each ALTER sits in its own Try,
    ''' so a table that already has the column, or any other failure, is skipped silently and the
    ''' remaining tables are still tried. Clicking again therefore does no harm.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        GroupBox9.Visible = True
        GroupBox10.Visible = True
        cExecute = New connExecute("")
        Try
            cmdsqlStr = " ALTER TABLE  EVM_EvolutionHeader  Add Chk_close  varchar (500)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_SetEvolution  Add Chk_close  varchar (500)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVP_Header_SetEvolution  Add Chk_close  varchar (500)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_GroupDetail  Add Chk_close  varchar (500)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_PersonEvaluation  Add Chk_close  varchar (500)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs label, copy and remap steps in a fixed order. A failing label UPDATE or copy INSERT
    ''' shows the error and exits. Steps already done are not undone, because no transaction spans
    ''' the statements.
    ''' </summary>
    Private Sub closeEva()
        ' Doubles single quotes so the label can sit inside the '...' literals used by every
        ' statement below.
        Dim closeText As String = Replace(TextBox2.Text, "'", "''")
        cExecute = New connExecute("")
        ' Marks the current open header rows as closed under this label. The INSERT that follows
        ' selects by that label, so the order must stay as is.
        Try
            cmdsqlStr = " update   EVM_EvolutionHeader set Chk_close = '" & closeText & "'   where Chk_close is  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Copies the just-labelled rows as new rows. Chk_close is left out of the column list, and
        ' the later lookups find these copies with chk_close is null. If the label repeats an
        ' earlier one, rows closed under that earlier label are copied as well.
        Try
            cmdsqlStr = " insert into   EVM_EvolutionHeader  (hev_code,hev_name) select hev_code , hev_name from EVM_EvolutionHeader where Chk_close = '" & closeText & "'   "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try


        Try
            ' The closed set rows also get set_unup = 1. Because set_unup is in the copy list, the
            ' copies start with 1 too.
            cmdsqlStr = " update   EVM_SetEvolution set Chk_close = '" & closeText & "'   , set_unup = 1    where Chk_close is  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try


        ' Copies every listed column, including GroupsetsusID and ClosesetID, verbatim. Only the
        ' row's own set_id is new.
        Try
            cmdsqlStr = " insert into   EVM_SetEvolution  (set_name      ,set_code      ,PerNutrixKPI   ,PerNutrix      ,Set_unup1      ,set_unup      ,DateFSummer      ,DateESummer      ,DateF      ,DateE     ,set_s1      ,set_s2      ,set_s3      ,_Sut      ,GroupsetsusID      ,ClosesetID      ,set_s4      ,set_Open) select set_name      ,set_code      ,PerNutrixKPI   ,PerNutrix      ,Set_unup1      ,set_unup      ,DateFSummer      ,DateESummer      ,DateF      ,DateE     ,set_s1      ,set_s2      ,set_s3      ,_Sut      ,GroupsetsusID      ,ClosesetID      ,set_s4      ,set_Open from EVM_SetEvolution where Chk_close = '" & closeText & "'   "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' Resets set_unup to 0 on the open rows, which are now the copies, so only closed rows
        ' keep 1. Unlike the steps around it, a failure here is ignored.
        Try
            cmdsqlStr = " update   EVM_SetEvolution set set_unup = 0    where Chk_close is  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            cmdsqlStr = " update   EVP_Header_SetEvolution set Chk_close = '" & closeText & "'   where Chk_close is  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Try
            ' The copies keep the old hev_id and set_id of the closed rows. The first two loops
            ' below rewrite them to the ids of the open copies.
            cmdsqlStr = " insert into   EVP_Header_SetEvolution  (hes_no      ,hev_id      ,hes_weigth      ,hes_point      ,set_id      ,hev_Detrail      ,hev_target      ,hev_reason) select hes_no      ,hev_id      ,hes_weigth      ,hes_point      ,set_id      ,hev_Detrail      ,hev_target      ,hev_reason from EVP_Header_SetEvolution where Chk_close = '" & closeText & "'   "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try


        Try
            cmdsqlStr = " update   EVM_GroupDetail set Chk_close = '" & closeText & "'   where Chk_close is  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Try
            ' Group detail copies keep their old set_id. The third loop below rewrites it.
            cmdsqlStr = " insert into   EVM_GroupDetail  (PersonID      ,set_id      ,grd_no) select PersonID      ,set_id      ,grd_no from EVM_GroupDetail where Chk_close = '" & closeText & "'   "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try


        Try
            cmdsqlStr = " update   EVM_PersonEvaluation set Chk_close = '" & closeText & "'   where Chk_close is  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Try
            ' Person evaluation copies keep their old grd_id. The last loop below rewrites it.
            cmdsqlStr = " insert into   EVM_PersonEvaluation  (grd_id,PersonID,pev_no) select grd_id,PersonID,pev_no from EVM_PersonEvaluation where Chk_close = '" & closeText & "'   "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' Collects the distinct old hev_ids used by the closed header-set links. The LEFT JOIN
        ' plus "hev_id is not null" drops links whose header row no longer exists.
        sql = "SELECT  distinct    EVM_EvolutionHeader.hev_id" & _
                   " FROM         EVP_Header_SetEvolution LEFT OUTER JOIN" & _
                "                      EVM_SetEvolution ON EVP_Header_SetEvolution.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN" & _
                "                      EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
                " where EVP_Header_SetEvolution.chk_close = '" & closeText & "'  " & _
                " and EVM_EvolutionHeader.hev_id is not null " & _
                 "  order by  EVM_EvolutionHeader.hev_id"
        ' The Try covers the first run, when the table is not in ds yet. Clearing stops a refill
        ' from appending to rows left by an earlier query.
        Try
            ds.Tables("chkEVM_EvolutionHeader").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "chkEVM_EvolutionHeader", False)

        ' Example: a closed link uses hev_id 5, header 5 has hev_code 'A', and the open copy of
        ' 'A' is hev_id 12. Open links with hev_id 5 then become 12.
        For Each hev As DataRow In ds.Tables("chkEVM_EvolutionHeader").Rows
            sql = "select * from EVM_EvolutionHeader where hev_id = " & hev!hev_id & _
            "  and  chk_close = '" & closeText & "'"
            Try
                ds.Tables("Header").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "Header", False)
            ' Neither lookup is guarded. If either query returns no row, Rows(0) throws, the sub
            ' ends, and no success message appears. When several open headers share the code, the
            ' first row returned is used.
            hevcc = ds.Tables("Header").Rows(0)!hev_code

            sql = "select * from EVM_EvolutionHeader where hev_code = '" & Replace(hevcc, "'", "''") & "'  and  chk_close is null"
            Try
                ds.Tables("Headern").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "Headern", False)
            hevid = ds.Tables("Headern").Rows(0)!hev_id

            Try
                ' Only open rows are rewritten, so the closed links keep pointing at the closed
                ' headers.
                cmdsqlStr = " update   EVP_Header_SetEvolution set hev_id = " & hevid & "   where Chk_close is  NULL and hev_id  = " & hev!hev_id & ""
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        Next

        ' Same remapping for set_id in the header-set links, matching closed and open sets by
        ' set_code.
        sql = "SELECT  distinct   EVM_SetEvolution.set_id" & _
                  " FROM         EVP_Header_SetEvolution LEFT OUTER JOIN" & _
               "                      EVM_SetEvolution ON EVP_Header_SetEvolution.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN" & _
               "                      EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id" & _
               " where EVP_Header_SetEvolution.chk_close = '" & closeText & "' " & _
                " and EVM_SetEvolution.set_id is not null " & _
                " order by  EVM_SetEvolution.set_id"
        Try
            ds.Tables("chkEVM_EvolutionHeader").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "chkEVM_EvolutionHeader", False)

        For Each hev As DataRow In ds.Tables("chkEVM_EvolutionHeader").Rows
            sql = "select * from EVM_SetEvolution where set_id = " & hev!set_id & _
            "  and  chk_close = '" & closeText & "'"
            Try
                ds.Tables("Header").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "Header", False)
            hevcc = ds.Tables("Header").Rows(0)!set_code

            sql = "select * from EVM_SetEvolution where set_code = '" & Replace(hevcc, "'", "''") & "'  and  chk_close is null"
            Try
                ds.Tables("Headern").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "Headern", False)
            hevid = ds.Tables("Headern").Rows(0)!set_id

            Try
                cmdsqlStr = " update   EVP_Header_SetEvolution set set_id = " & hevid & "   where Chk_close is  NULL and set_id  = " & hev!set_id & ""
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        Next

        ' Remaps set_id in the open group details. The RIGHT JOIN keeps group details whose set
        ' row is missing; their lookup then fails below.
        sql = "SELECT DISTINCT EVM_GroupDetail.set_id" & _
                          " FROM         EVM_SetEvolution RIGHT OUTER JOIN" & _
                         "                      EVM_GroupDetail ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id" & _
                          " where EVM_GroupDetail.chk_close = '" & closeText & "' " & _
                           " and EVM_GroupDetail.set_id is not null " & _
                           " order by  EVM_GroupDetail.set_id"
        Try
            ds.Tables("EVM_GroupDetail").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "EVM_GroupDetail", False)

        For Each hev As DataRow In ds.Tables("EVM_GroupDetail").Rows
            sql = "select * from EVM_SetEvolution where set_id = " & hev!set_id & _
            "  and  chk_close = '" & closeText & "'"
            Try
                ds.Tables("Header").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "Header", False)
            ' Here the lookups sit inside a Try, so a set with no closed row or no open copy is
            ' skipped instead of ending the close.
            Try
                hevcc = ds.Tables("Header").Rows(0)!set_code

                sql = "select * from EVM_SetEvolution where set_code = '" & Replace(hevcc, "'", "''") & "'  and  chk_close is null"
                Try
                    ds.Tables("Headern").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Headern", False)
                hevid = ds.Tables("Headern").Rows(0)!set_id

                Try
                    cmdsqlStr = " update   EVM_GroupDetail set set_id = " & hevid & "   where Chk_close is  NULL and set_id  = " & hev!set_id & ""
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception

                End Try


            Catch ex As Exception

            End Try

        Next

        ' One row per closed person evaluation. Several rows can share a grd_id; after the first
        ' pass moves its open rows, later passes for that grd_id match nothing.
        sql = "SELECT DISTINCT pev_id,  grd_id,PersonID,pev_no " & _
                           " fROM         EVM_PersonEvaluation" & _
                           " where chk_close = '" & closeText & "' " & _
                           " order by  pev_id"
        Try
            ds.Tables("EVM_PersonEvaluation").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "EVM_PersonEvaluation", False)

        ' For each closed evaluation: read its closed group detail, map that detail's set to the
        ' open set by set_code, then find the open group detail with the same PersonID, new set_id
        ' and grd_no. This needs the group detail remap above to have run, or no open detail would
        ' carry the new set_id.
        For Each hev As DataRow In ds.Tables("EVM_PersonEvaluation").Rows
            sql = "select * from EVM_GroupDetail where grd_id = " & hev!grd_id & _
            "  and  chk_close = '" & closeText & "'"
            Try
                ds.Tables("Header").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "Header", False)
            Try
                hevcc = ds.Tables("Header").Rows(0)!PersonID

                sql = "select * from EVM_SetEvolution where set_id = " & ds.Tables("Header").Rows(0)!set_id & _
            "  and  chk_close = '" & closeText & "'"
                Try
                    ds.Tables("Headerset").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Headerset", False)

                hevcc = ds.Tables("Headerset").Rows(0)!set_code


                sql = "select * from EVM_SetEvolution where set_code = '" & Replace(hevcc, "'", "''") & "'  and  chk_close is null"
                Try
                    ds.Tables("Headern").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Headern", False)
                hevid = ds.Tables("Headern").Rows(0)!set_id

                ' Reuses the Headern table, which was just cleared, for the group detail lookup.
                ' hevid now changes from a set_id to a grd_id.
                sql = "select * from EVM_GroupDetail where PersonID = " & ds.Tables("Header").Rows(0)!PersonID & _
          " and set_id = " & hevid & "  and grd_no = " & ds.Tables("Header").Rows(0)!grd_no & _
          "   and  chk_close is null"
                Try
                    ds.Tables("Headern").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Headern", False)
                hevid = ds.Tables("Headern").Rows(0)!grd_id

                Try
                    ' Points the open evaluations from the old group detail to its open copy. Any
                    ' failure is ignored and the loop continues.
                    cmdsqlStr = " update   EVM_PersonEvaluation set grd_id = " & hevid & "   where Chk_close is  NULL and grd_id  = " & hev!grd_id & ""
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception

                End Try


            Catch ex As Exception

            End Try

        Next
        ' A failing label update or copy insert stops the close above. Other SQL errors inside the
        ' Try blocks do not stop execution, so this message is reached whenever the labels and
        ' copies were written and no unguarded lookup raised.
        MsgBox("บันทึกเรียบร้อย")


    End Sub

    ''' <summary>
    ''' Hides both group boxes and disables Button13 and Button15.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        GroupBox9.Visible = False
        GroupBox10.Visible = False
        Button13.Enabled = False
        Button15.Enabled = False
    End Sub

    ''' <summary>
    ''' closeEva runs only when the user answers Yes.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        If MsgBox("ต้องการ ปิดการประเมินข้อมูลระบบ หรือไม่", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
            closeEva()
        End If


    End Sub

End Class
