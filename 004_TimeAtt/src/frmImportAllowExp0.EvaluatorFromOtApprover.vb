' Reworks which group detail each evaluation row points to, so that it names the person found by
' the sqlChk lookup, and shows a status for every row in GridEX2. The handler loads the login
' company's EVM_PersonEvaluation rows into LoopCompany, optionally narrowed to one evaluation set.
' For each row it calls CkPersonApproveot_, runs sqlChk into Chkold5, and takes the id of the
' first Chkold5 row as the target person. Rows with grd_id 0 get that person's EVM_GroupDetail for
' set_rb_bel_id, inserted first if missing. Rows that already have a group detail switch to the
' person's detail in the same set_id, unless EVP_MainEvolution already has entries by the current
' evaluator. Every lookup and write goes through form-level state (ds, da, ds_tmp, da_tmp, sql,
' sqlChk, cmdsqlStr, cExecute), reused from one row to the next.
Imports System.Data.SqlClient
Imports System.Linq
Imports ClosedXML
Imports ClosedXML.Excel
Imports Janus.Windows.GridEX
Imports System.Security.Permissions
Partial Public Class frmImportAllowExp0
    ''' <summary>
    ''' Both branches run the same per-row logic. When CheckBox3 is checked, rows are limited to the
    ''' set chosen in MultiColumnCombo4, and a missing supervisor name does not stop the row. When
    ''' unchecked, every evaluation of the company is processed and a missing name skips the row.
    ''' </summary>
    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button45.Click
        ' One connExecute serves every update and insert of this click. Each statement sets sqlStr
        ' again and calls cmdConnection before it executes.
        cExecute = New connExecute("")
        If CheckBox3.Checked = True Then
            ' The LEFT joins keep evaluations whose grd_id matches no group detail, in which case
            ' set_id and Evl come back null. The CompanyID filter drops rows with no person.
            ' EVLnew is a blank literal column that carries each row's status text to the grid and
            ' is not written back here. The combo value is concatenated unquoted, so it must be a
            ' numeric set id.
            sql = "   SELECT EVM_PersonEvaluation.set_rb_bel_id , EVM_PersonEvaluation.pev_id , EVM_PersonEvaluation.grd_id  , '' as EVLnew ,   EVM_PersonEvaluation.PersonID," & _
" EVM_GroupDetail.set_id,  EVM_GroupDetail.PersonID AS Evl,  PNT_Person.CompanyID" & _
" FROM             EVM_PersonEvaluation LEFT OUTER JOIN        PNT_Person ON  EVM_PersonEvaluation.PersonID =  PNT_Person.PersonID LEFT OUTER JOIN " & _
" EVM_GroupDetail ON  EVM_PersonEvaluation.grd_id =  EVM_GroupDetail.grd_id" & _
 " where PNT_Person.CompanyID = " & LoginTime.ID_Company &
" and (EVM_GroupDetail.set_id  = " & MultiColumnCombo4.Value & " or EVM_PersonEvaluation.set_rb_bel_id = " & MultiColumnCombo4.Value & "    )  "
            ' On the first click the table does not exist yet, so ds.Tables returns Nothing and
            ' Clear throws; the empty catch lets the first load go ahead. On later clicks it
            ' removes the previous click's rows before refilling.
            Try
                ds.Tables("LoopCompany").Clear()
            Catch ex As Exception

            End Try
            Try
                ' A failed load shows the error and ends the handler before any row is touched,
                ' leaving the grid as it was.
                da.GetDataset(ds, sql, "LoopCompany", False)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            Try
                ' Everything up to the grid binding sits in one Try. An exception not handled
                ' inside the loop ends processing of all remaining rows, and the catch still binds
                ' the grid.
                For Each r As DataRow In ds.Tables("LoopCompany").Rows
                    ' sqlChk is never assigned in this handler, and it is run right after this
                    ' call with the row's person id. The call must stay before that query.
                    CkPersonApproveot_(r.Item("personid"))
                    Try
                        ' Chkold5 lives in the separate ds_tmp/da_tmp pair. A failed fill is
                        ' ignored, so once the table exists it stays empty after the clear and the
                        ' row falls to the no-person status.
                        ds_tmp.Tables("Chkold5").Clear()
                    Catch ex As Exception

                    End Try
                    Try
                        da_tmp.GetDataset(ds_tmp, sqlChk, "Chkold5", False)
                    Catch ex As Exception

                    End Try
                    ' Only the first Chkold5 row is used. Its id column serves as the person id in
                    ' every query and insert below. With no row, nothing is written for this
                    ' evaluation.
                    If ds_tmp.Tables("Chkold5").Rows.Count <> 0 Then ' ชือหัวหน้า
                        ' The name is returned only for a person with ResignStatus = 1 and
                        ' chkDeletePerson = 1. If the filter returns nothing, Rows(0) below throws
                        ' and the catch writes the fixed status text in place of a name.
                        sql = "select PNT_Person.fnamet +' ' +PNT_Person.LnameT  as name from Pnt_person where Personid = " & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & "  and ResignStatus  = 1 and chkDeletePerson=1 "
                        Try
                            ds.Tables("pernamerb").Clear()
                        Catch ex As Exception

                        End Try
                        Try
                            da.GetDataset(ds, sql, "pernamerb", False)
                        Catch ex As Exception

                        End Try
                        Try
                            ' On success EVLnew starts with the person's name, and later steps
                            ' either append to it or replace it. In this branch a failed name
                            ' lookup does not end the row: the grd_id handling still runs.
                            r.Item("EVLnew") = "" & ds.Tables("pernamerb").Rows(0).Item("name") & ""
                        Catch ex As Exception
                            r.Item("EVLnew") = "หัวหน้าท่านนี้ได้ลาออกไปแล้ว"
                        End Try


                        ' grd_id 0 means the evaluation has no group detail yet, and the set is
                        ' taken from set_rb_bel_id. Any other value leads to comparing the
                        ' existing detail's person with the Chkold5 person.
                        If r.Item("Grd_id") = 0 Then
                            ' Looks for an existing group detail of the Chkold5 person in set
                            ' set_rb_bel_id. Example: id 120 and set_rb_bel_id 5 search Personid =
                            ' 120 and set_id = 5. A hit such as grd_id 33 is written to the
                            ' evaluation; a miss leads to the insert.
                            sql = "SELECT        EVM_GroupDetail.grd_id" &
                            " FROM    EVM_GroupDetail" &
                            " where EVM_GroupDetail.Personid= " & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & " and  EVM_GroupDetail.set_id = " & r.Item("set_rb_bel_id") & " "
                            Try
                                ds.Tables("Person5").Clear()
                            Catch ex As Exception

                            End Try
                            Try
                                ' If the lookup itself fails, the row is skipped and EVLnew keeps
                                ' only the name.
                                da.GetDataset(ds, sql, "Person5", False)
                            Catch ex As Exception
                                Continue For
                            End Try
                            If ds.Tables("Person5").Rows.Count <> 0 Then
                                Try
                                    sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("Person5").Rows(0).Item("grd_id") & " Where PEV_id = " & r.Item("Pev_id") & ""
                                    With cExecute
                                        ' Updates run between Transaction and Commit on cExecute.
                                        ' A failure shows the grd_id that could not be stored and
                                        ' moves to the next row, so the text below is appended
                                        ' only after Commit returns.
                                        .sqlStr = sql : .cmdConnection() : .Transaction() : .ExecuteNonQuery() : .Commit()
                                    End With
                                Catch ex As Exception
                                    MsgBox("ไม่สามารถบันทึกได้ถ้ามีให้อัพเดต grd_id แทนที่0 ใน EVM_PersonEvaluation  " & ds.Tables("Person5").Rows(0).Item("grd_id") & "")
                                    Continue For
                                End Try
                                r.Item("EVLnew") = "" & r.Item("EVLnew") & "อัพเดตเรียบร้อย   "
                            Else
                                ' The insert runs only when the name lookup found the person. The
                                ' re-select and update after it still run, though, and pick up an
                                ' existing detail if one is there.
                                If r.Item("EVLnew") <> "หัวหน้าท่านนี้ได้ลาออกไปแล้ว" Then
                                ' grd_id is not supplied in the insert, so the re-select below is
                                ' what fetches the id of the new group detail.
                                cmdsqlStr = "insert into EVM_GroupDetail(set_id,Personid)  Values(" & r.Item("set_rb_bel_id") & "," & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & ") "
                                Try
                                    With cExecute
                                        ' This insert runs without the Transaction/Commit pair
                                        ' used by the updates. A failure only shows a message, and
                                        ' processing goes on to the re-select.
                                        .sqlStr = cmdsqlStr : .cmdConnection() : .ExecuteNonQuery()
                                    End With
                                Catch ex As Exception
                                    MsgBox("insertไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_GroupDetail โดยแบบฟอร์ม " & r.Item("set_rb_bel_id") & " personid= " & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & " แล้วนำGrd_id แทน 0")
                                End Try
                                End If
                            ' This is the same search as the first lookup, so after a successful
                            ' insert it returns the new row. If it still returns nothing, Rows(0)
                            ' in the update throws and the row is skipped without a message.
                            sql = "SELECT        EVM_GroupDetail.grd_id" &
                            " FROM    EVM_GroupDetail" &
                            " where EVM_GroupDetail.Personid= " & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & " and  EVM_GroupDetail.set_id = " & r.Item("set_rb_bel_id") & " "
                            Try
                                ds.Tables("Pergrd").Clear()
                            Catch ex As Exception

                            End Try
                            Try
                                da.GetDataset(ds, sql, "Pergrd", False)
                            Catch ex As Exception
                                Continue For
                            End Try
                            Try
                                sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("Pergrd").Rows(0).Item("grd_id") & " Where PEV_id = " & r.Item("Pev_id") & ""
                                With cExecute
                                    .sqlStr = sql : .cmdConnection() : .Transaction() : .ExecuteNonQuery() : .Commit()
                                End With
                            Catch ex As Exception
                                Continue For
                            End Try
                            ' Reached only when the update committed. The text is appended after
                            ' the name, so a row shows the name followed by the completion text.
                            r.Item("EVLnew") = "" & r.Item("EVLnew") & "อัพเดตเรียบร้อย   "

                        End If
                        Else
                        ' For an evaluation that already has a group detail, reads that detail's
                        ' person. The fill below has no local Try, so a database error there ends
                        ' the whole loop through the outer handler.
                        sql = "SELECT   EVM_GroupDetail.personid    FROM    EVM_GroupDetail where EVM_GroupDetail.grd_id= " & r.Item("Grd_id") & " "
                        Try
                            ds.Tables("Pergrd").Clear()
                        Catch ex As Exception

                        End Try
                        da.GetDataset(ds, sql, "Pergrd", False)
                        Try
                            ' A grd_id that points to no EVM_GroupDetail row gets its own status
                            ' and is skipped. Without this Continue For, the Rows(0) reads that
                            ' follow would throw.
                            If ds.Tables("Pergrd").Rows.Count = 0 Then
                                r.Item("EVLnew") = "GRDID โดยลบ"
                                Continue For
                            End If
                        Catch ex As Exception

                        End Try

                        '---ผู้ประเมินเก่าเป็นคนที่อนุมัติOTหรือไม่
                        If Val(ds.Tables("Pergrd").Rows(0).Item("personid")) <> Val(Val(ds_tmp.Tables("Chkold5").Rows(0).Item("id"))) Then

                            '----เก่าไม่ใช่และเช็คว่ามีข้อมูลประเมินไหม

                            sql = "SELECT        * FROM    EVP_MainEvolution where EVP_MainEvolution.mev_evl= " & ds.Tables("Pergrd").Rows(0).Item("personid") & " and  EVP_MainEvolution.set_id = " & r.Item("Set_id") & "  and EVP_MainEvolution.personid = " & r.Item("personid") & " "
                            ' Reached only when the current detail's person differs from the
                            ' Chkold5 person. Val turns both sides into numbers first, so 120 and
                            ' "120" count as equal. When they match, the empty else leaves EVLnew
                            ' holding just the name.
                            Try
                                ds.Tables("MAinevalue").Clear()
                            Catch ex As Exception

                            End Try
                            Try
                                ' Searches EVP_MainEvolution for entries by the current evaluator
                                ' (mev_evl) for this person in the detail's set_id. Any hit blocks
                                ' the change.
                                da.GetDataset(ds, sql, "MAinevalue", False)
                            Catch ex As Exception
                                Continue For
                            End Try
                            ' With existing entries the evaluator is kept, a refusal text is
                            ' appended to the name, and nothing is written.
                            If ds.Tables("MAinevalue").Rows.Count > 0 Then
                                r.Item("EVLnew") = "" & r.Item("EVLnew") & "ผู้ประเมินคนเก่ามีข้อมูลประเมินไม่อนุญาติให้เปลี่ยน"
                            Else
                                '----เดิมท่านที่เพิ่งอนุมัติ=ผู้ประเมินคนเก่า
                                sql = "SELECT   EVM_GroupDetail.personid    FROM    EVM_GroupDetail where EVM_GroupDetail.grd_id= " & r.Item("Grd_id") & " "
                                ' Pergrd is read again for the same grd_id, and its person is
                                ' compared with the Chkold5 person once more before anything is
                                ' changed.
                                Try
                                    ds.Tables("Pergrd").Clear()
                                Catch ex As Exception

                                End Try
                                ' Like the first read of Pergrd, this fill is not wrapped, so an
                                ' error ends the loop for the remaining rows.
                                da.GetDataset(ds, sql, "Pergrd", False)

                                If Val(ds.Tables("Pergrd").Rows(0).Item("personid")) <> Val(ds_tmp.Tables("Chkold5").Rows(0).Item("id")) Then
                                    ' The set here is the current detail's set_id, not
                                    ' set_rb_bel_id, so the evaluation moves to the Chkold5
                                    ' person's detail within the same set. Example: set_id 7 and
                                    ' id 120 reuse a detail with Personid 120 and set_id 7 if one
                                    ' exists; otherwise one is inserted.
                                    sql = "SELECT   EVM_GroupDetail.grd_id   FROM    EVM_GroupDetail where  EVM_GroupDetail.personid = " & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & " and   EVM_GroupDetail.set_id = " & r.Item("set_id") & "  "
                                Try
                                    ds.Tables("newPergrd").Clear()
                                Catch ex As Exception

                                End Try
                                ' Unwrapped fill: an error here goes to the outer handler and
                                ' stops the loop.
                                da.GetDataset(ds, sql, "newPergrd", False)
                                If ds.Tables("newPergrd").Rows.Count > 0 Then
                                    Try
                                        sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("newPergrd").Rows(0).Item("grd_id") & " Where PEV_id = " & r.Item("Pev_id") & ""
                                        With cExecute
                                            .sqlStr = sql : .cmdConnection() : .Transaction() : .ExecuteNonQuery() : .Commit()
                                        End With
                                    Catch ex As Exception
                                        MsgBox("uไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_PersonEvaluation โดยแบบฟอร์ม " & r.Item("Set_id") & " grd= " & ds.Tables("newPergrd").Rows(0).Item("grd_id") & " แล้วนำGrd_id แทน ผู้ประเมินเก่า")
                                        Continue For
                                    End Try
                                        ' The completion text replaces EVLnew entirely, so rows
                                        ' that switch evaluator no longer show the name written
                                        ' earlier.
                                        r.Item("EVLnew") = "เปลี่ยนผู้ประเมินจากการอนุมัติOTเรียบร้อย"
                                    Else

                                    ' Adds the Chkold5 person's group detail for the current
                                    ' set_id. As on the grd_id 0 path, grd_id is left to the
                                    ' database and fetched by the re-select that follows.
                                    cmdsqlStr = "insert into EVM_GroupDetail(set_id,Personid)  Values(" & r.Item("set_id") & "," & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & ") "
                                        Try
                                            With cExecute
                                            .sqlStr = cmdsqlStr : .cmdConnection() : .ExecuteNonQuery()
                                            End With
                                        Catch ex As Exception
                                            MsgBox("insertไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_GroupDetail โดยแบบฟอร์ม " & r.Item("set_rb_bel_id") & " personid= " & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & " แล้วนำGrd_id แทน 0")
                                        End Try
                                    '-----ผู้ประเมินใหม่
                                    sql = "SELECT        EVM_GroupDetail.grd_id" &
                                        " FROM    EVM_GroupDetail" &
                                        " where EVM_GroupDetail.Personid= " & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & " and  EVM_GroupDetail.set_id = " & r.Item("set_id") & " "
                                    Try
                                        ds.Tables("Pergrd").Clear()
                                    Catch ex As Exception

                                    End Try
                                    Try
                                        ' After the insert this lookup returns the new detail. If
                                        ' it returns nothing, Rows(0) in the update throws and the
                                        ' row is skipped without a message.
                                        da.GetDataset(ds, sql, "Pergrd", False)
                                    Catch ex As Exception
                                        Continue For
                                    End Try
                                    Try
                                        sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("Pergrd").Rows(0).Item("grd_id") & " Where PEV_id = " & r.Item("Pev_id") & ""
                                        With cExecute
                                            .sqlStr = sql : .cmdConnection() : .Transaction() : .ExecuteNonQuery() : .Commit()
                                        End With
                                    Catch ex As Exception
                                        MsgBox("uไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_PersonEvaluation โดยแบบฟอร์ม " & r.Item("Set_id") & " grd= " & ds.Tables("Pergrd").Rows(0).Item("grd_id") & " แล้วนำGrd_id แทน ผู้ประเมินเก่า")
                                        Continue For
                                    End Try
                                        ' Written only after the update to the newly found grd_id
                                        ' has been committed.
                                        r.Item("EVLnew") = "เปลี่ยนผู้ประเมินจากการอนุมัติOTเรียบร้อย"
                                    End If
                                Else
                                    ' Reached when the second read of Pergrd gives the Chkold5
                                    ' person. EVLnew is replaced with the same-evaluator text and
                                    ' nothing is written.
                                    r.Item("EVLnew") = "ผู้ประเมินเก่าเป็นผู้ประเมินคนเดียวกันกับการอนุมัติOT"
                                End If

                            End If
                            '---ไม่ใช่คนที่อนุมัติOT
                        Else
                            '---เป็นคนที่อนุมัติOT
                        End If

                    End If
                    Else
                        ' Without a Chkold5 row the evaluation is left unchanged and only marked.
                        r.Item("EVLnew") = "ไม่มีผู้อนุมัติOT"
                    End If
                Next
                ' GroupBox15 is made visible, and the LoopCompany table, now carrying EVLnew for
                ' each processed row, is bound to GridEX2. RetrieveStructure rebuilds the grid's
                ' columns from that table.
                GroupBox15.Visible = True
                GridEX2.DataSource = ds.Tables("LoopCompany")
                GridEX2.RetrieveStructure()
            Catch ex As Exception
                MsgBox(ex.Message)
                ' After an unexpected error the grid is still shown. Rows processed before the
                ' failure show their status; later rows keep a blank EVLnew.
                GroupBox15.Visible = True
                GridEX2.DataSource = ds.Tables("LoopCompany")
                GridEX2.RetrieveStructure()
            End Try
        Else
            ' Same query without the set filter, so every evaluation of the login company is
            ' processed.
            sql = "   SELECT EVM_PersonEvaluation.set_rb_bel_id , EVM_PersonEvaluation.pev_id , EVM_PersonEvaluation.grd_id  , '' as EVLnew ,   EVM_PersonEvaluation.PersonID," &
" EVM_GroupDetail.set_id,  EVM_GroupDetail.PersonID AS Evl,  PNT_Person.CompanyID" &
" FROM             EVM_PersonEvaluation LEFT OUTER JOIN        PNT_Person ON  EVM_PersonEvaluation.PersonID =  PNT_Person.PersonID LEFT OUTER JOIN " &
" EVM_GroupDetail ON  EVM_PersonEvaluation.grd_id =  EVM_GroupDetail.grd_id" &
 " where PNT_Person.CompanyID = " & LoginTime.ID_Company & " "
            Try
                ds.Tables("LoopCompany").Clear()
            Catch ex As Exception

            End Try
            Try
                ' As in the filtered branch, a failed load shows the error and leaves the handler.
                da.GetDataset(ds, sql, "LoopCompany", False)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            Try
                For Each r As DataRow In ds.Tables("LoopCompany").Rows
                    ' CkPersonApproveot_ must run before sqlChk is executed, as in the filtered
                    ' branch.
                    CkPersonApproveot_(r.Item("personid"))
                    Try
                        ds_tmp.Tables("Chkold5").Clear()
                    Catch ex As Exception

                    End Try
                    Try
                        da_tmp.GetDataset(ds_tmp, sqlChk, "Chkold5", False)
                    Catch ex As Exception

                    End Try
                    ' This body repeats the filtered branch, with two differences: the grd_id 0
                    ' insert has no status guard, and the newPergrd fill is wrapped in its own
                    ' Try.
                    If ds_tmp.Tables("Chkold5").Rows.Count <> 0 Then ' ชือหัวหน้า
                        sql = "select PNT_Person.fnamet +' ' +PNT_Person.LnameT  as name from Pnt_person where Personid = " & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & "  and ResignStatus  = 1 and chkDeletePerson=1 "
                        Try
                            ds.Tables("pernamerb").Clear()
                        Catch ex As Exception

                        End Try
                        Try
                            da.GetDataset(ds, sql, "pernamerb", False)
                        Catch ex As Exception

                        End Try

                        ' As at 57, a supervisor row that is not returned marks the record, and
                        ' the loop goes on with the next record.
                        Try
                            r.Item("EVLnew") = "" & ds.Tables("pernamerb").Rows(0).Item("name") & ""
                        Catch ex As Exception
                            r.Item("EVLnew") = "หัวหน้าท่านนี้ได้ลาออกไปแล้ว"
                            Continue For
                        End Try
                        ' From here the grd_id 0 handling matches the filtered branch, using
                        ' set_rb_bel_id for both the lookup and the insert.
                        If r.Item("Grd_id") = 0 Then
                            sql = "SELECT        EVM_GroupDetail.grd_id" &
                            " FROM    EVM_GroupDetail" &
                            " where EVM_GroupDetail.Personid= " & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & " and  EVM_GroupDetail.set_id = " & r.Item("set_rb_bel_id") & " "
                            Try
                                ds.Tables("Person5").Clear()
                            Catch ex As Exception

                            End Try
                            Try
                                da.GetDataset(ds, sql, "Person5", False)
                            Catch ex As Exception
                                Continue For
                            End Try
                            If ds.Tables("Person5").Rows.Count <> 0 Then
                                Try
                                    sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("Person5").Rows(0).Item("grd_id") & " Where PEV_id = " & r.Item("Pev_id") & ""
                                    With cExecute
                                        .sqlStr = sql : .cmdConnection() : .Transaction() : .ExecuteNonQuery() : .Commit()
                                    End With
                                Catch ex As Exception
                                    MsgBox("ไม่สามารถบันทึกได้ถ้ามีให้อัพเดต grd_id แทนที่0 ใน EVM_PersonEvaluation  " & ds.Tables("Person5").Rows(0).Item("grd_id") & "")
                                    Continue For
                                End Try
                                r.Item("EVLnew") = "" & r.Item("EVLnew") & "อัพเดตเรียบร้อย   "
                            Else
                            ' Unlike 89, the insert needs no guard: a record whose supervisor the
                            ' name query did not return has already gone on to the next record.
                            cmdsqlStr = "insert into EVM_GroupDetail(set_id,Personid)  Values(" & r.Item("set_rb_bel_id") & "," & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & ") "
                            Try
                                With cExecute
                                    ' A failed insert only shows a message. The re-select then
                                    ' finds nothing, Rows(0) in the update throws, and that catch
                                    ' reports it and skips the row.
                                    .sqlStr = cmdsqlStr : .cmdConnection() : .ExecuteNonQuery()
                                End With
                            Catch ex As Exception
                                MsgBox("insertไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_GroupDetail โดยแบบฟอร์ม " & r.Item("set_rb_bel_id") & " personid= " & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & " แล้วนำGrd_id แทน 0")
                            End Try
                            sql = "SELECT        EVM_GroupDetail.grd_id" &
                            " FROM    EVM_GroupDetail" &
                            " where EVM_GroupDetail.Personid= " & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & " and  EVM_GroupDetail.set_id = " & r.Item("set_rb_bel_id") & " "
                            Try
                                ds.Tables("Pergrd").Clear()
                            Catch ex As Exception

                            End Try
                            Try
                                da.GetDataset(ds, sql, "Pergrd", False)
                            Catch ex As Exception
                                Continue For
                            End Try
                            Try
                                sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("Pergrd").Rows(0).Item("grd_id") & " Where PEV_id = " & r.Item("Pev_id") & ""
                                With cExecute
                                    .sqlStr = sql : .cmdConnection() : .Transaction() : .ExecuteNonQuery() : .Commit()
                                End With
                            Catch ex As Exception
                                MsgBox("uไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_GroupDetail โดยแบบฟอร์ม " & r.Item("set_rb_bel_id") & " grd= " & ds.Tables("Pergrd").Rows(0).Item("grd_id") & " แล้วนำGrd_id แทน 0")
                                Continue For
                            End Try
                            r.Item("EVLnew") = "" & r.Item("EVLnew") & "อัพเดตเรียบร้อย   "

                            End If
                        Else
                        ' As in the filtered branch, the detail's person is read. The fill below
                        ' is unguarded, so an error ends the loop for all remaining rows.
                        sql = "SELECT   EVM_GroupDetail.personid    FROM    EVM_GroupDetail where EVM_GroupDetail.grd_id= " & r.Item("Grd_id") & " "
                        Try
                            ds.Tables("Pergrd").Clear()
                        Catch ex As Exception

                        End Try
                        da.GetDataset(ds, sql, "Pergrd", False)
                        Try
                            If ds.Tables("Pergrd").Rows.Count = 0 Then
                                r.Item("EVLnew") = "GRDID โดยลบ"
                                Continue For
                            End If
                        Catch ex As Exception

                        End Try

                        '---ผู้ประเมินเก่าเป็นคนที่อนุมัติOTหรือไม่
                        If Val(ds.Tables("Pergrd").Rows(0).Item("personid")) <> Val(Val(ds_tmp.Tables("Chkold5").Rows(0).Item("id"))) Then

                            '----เก่าไม่ใช่และเช็คว่ามีข้อมูลประเมินไหม

                            sql = "SELECT        * FROM    EVP_MainEvolution where EVP_MainEvolution.mev_evl= " & ds.Tables("Pergrd").Rows(0).Item("personid") & " and  EVP_MainEvolution.set_id = " & r.Item("Set_id") & "  and EVP_MainEvolution.personid = " & r.Item("personid") & " "
                            ' Reached only when the current detail's person differs numerically
                            ' from the Chkold5 person. Existing EVP_MainEvolution entries by that
                            ' evaluator keep the row unchanged.
                            Try
                                ds.Tables("MAinevalue").Clear()
                            Catch ex As Exception

                            End Try
                            Try
                                da.GetDataset(ds, sql, "MAinevalue", False)
                            Catch ex As Exception
                                Continue For
                            End Try
                            If ds.Tables("MAinevalue").Rows.Count > 0 Then
                                r.Item("EVLnew") = "" & r.Item("EVLnew") & "ผู้ประเมินคนเก่ามีข้อมูลประเมินไม่อนุญาติให้เปลี่ยน"
                            Else
                                '----เดิมท่านที่เพิ่งอนุมัติ=ผู้ประเมินคนเก่า
                                sql = "SELECT   EVM_GroupDetail.personid    FROM    EVM_GroupDetail where EVM_GroupDetail.grd_id= " & r.Item("Grd_id") & " "
                                Try
                                    ds.Tables("Pergrd").Clear()
                                Catch ex As Exception

                                End Try
                                da.GetDataset(ds, sql, "Pergrd", False)

                                ' The change goes ahead only if the re-read person still differs
                                ' from the Chkold5 person; otherwise the same-evaluator text is
                                ' written.
                                If Val(ds.Tables("Pergrd").Rows(0).Item("personid")) <> Val(ds_tmp.Tables("Chkold5").Rows(0).Item("id")) Then
                                    sql = "SELECT   EVM_GroupDetail.grd_id   FROM    EVM_GroupDetail where  EVM_GroupDetail.personid = " & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & " and   EVM_GroupDetail.set_id = " & r.Item("set_id") & "  "
                                Try
                                    ds.Tables("newPergrd").Clear()
                                Catch ex As Exception

                                End Try
                                Try
                                    ' A failed fill shows an empty message box and processing
                                    ' continues with newPergrd as the clear left it. If the table
                                    ' had never been created, Rows below throws into the outer
                                    ' handler.
                                    da.GetDataset(ds, sql, "newPergrd", False)
                                Catch ex As Exception
                                    MsgBox("")
                                End Try
                                If ds.Tables("newPergrd").Rows.Count > 0 Then
                                    Try
                                        sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("newPergrd").Rows(0).Item("grd_id") & " Where PEV_id = " & r.Item("Pev_id") & ""
                                        With cExecute
                                            .sqlStr = sql : .cmdConnection() : .Transaction() : .ExecuteNonQuery() : .Commit()
                                        End With
                                    Catch ex As Exception
                                        MsgBox("uไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_PersonEvaluation โดยแบบฟอร์ม " & r.Item("Set_id") & " grd= " & ds.Tables("newPergrd").Rows(0).Item("grd_id") & " แล้วนำGrd_id แทน ผู้ประเมินเก่า")
                                        Continue For
                                    End Try
                                    '-----ผู้ประเมินใหม่
                                    r.Item("EVLnew") = "เปลี่ยนผู้ประเมินจากการอนุมัติOTเรียบร้อย"
                                Else
                                ' The target set is the detail's set_id, matching the re-select
                                ' that follows.
                                cmdsqlStr = "insert into EVM_GroupDetail(set_id,Personid)  Values(" & r.Item("set_id") & "," & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & ") "
                                Try
                                    With cExecute
                                        .sqlStr = cmdsqlStr : .cmdConnection() : .ExecuteNonQuery()
                                    End With
                                Catch ex As Exception
                                    MsgBox("insertไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_GroupDetail โดยแบบฟอร์ม " & r.Item("set_rb_bel_id") & " personid= " & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & " แล้วนำGrd_id แทน 0")
                                End Try
                                    sql = "SELECT        EVM_GroupDetail.grd_id" &
                                        " FROM    EVM_GroupDetail" &
                                        " where EVM_GroupDetail.Personid= " & ds_tmp.Tables("Chkold5").Rows(0).Item("id") & " and  EVM_GroupDetail.set_id = " & r.Item("set_id") & " "
                                    Try
                                        ds.Tables("Pergrd").Clear()
                                    Catch ex As Exception

                                    End Try
                                    Try
                                        ' Fetches the detail just inserted. A failure here skips
                                        ' the row, and EVLnew keeps the name.
                                        da.GetDataset(ds, sql, "Pergrd", False)
                                    Catch ex As Exception
                                        Continue For
                                    End Try
                                    Try
                                        sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("Pergrd").Rows(0).Item("grd_id") & " Where PEV_id = " & r.Item("Pev_id") & ""
                                        With cExecute
                                            .sqlStr = sql : .cmdConnection() : .Transaction() : .ExecuteNonQuery() : .Commit()
                                        End With
                                    Catch ex As Exception
                                        MsgBox("uไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_PersonEvaluation โดยแบบฟอร์ม " & r.Item("Set_id") & " grd= " & ds.Tables("Pergrd").Rows(0).Item("grd_id") & " แล้วนำGrd_id แทน ผู้ประเมินเก่า")
                                        Continue For
                                    End Try
                                    ' Set only after the update to the new detail has been
                                    ' committed.
                                    r.Item("EVLnew") = "เปลี่ยนผู้ประเมินจากการอนุมัติOTเรียบร้อย"
                                    End If
                                Else
                                    r.Item("EVLnew") = "ผู้ประเมินเก่าเป็นผู้ประเมินคนเดียวกันกับการอนุมัติOT"
                                End If

                            End If
                            '---ไม่ใช่คนที่อนุมัติOT
                        Else
                            '---เป็นคนที่อนุมัติOT
                        End If

                    End If
                    Else
                        ' Rows with no Chkold5 result are marked and left unchanged in the
                        ' database.
                        r.Item("EVLnew") = "ไม่มีผู้อนุมัติOT"
                    End If
                Next
                ' The grid shows the processed table, as at the end of the filtered branch.
                GroupBox15.Visible = True
                GridEX2.DataSource = ds.Tables("LoopCompany")
                GridEX2.RetrieveStructure()
            Catch ex As Exception
                ' As in the filtered branch, an unexpected error still binds the partly processed
                ' table so the statuses written so far can be seen.
                MsgBox(ex.Message)
                GroupBox15.Visible = True
                GridEX2.DataSource = ds.Tables("LoopCompany")
                GridEX2.RetrieveStructure()
            End Try
        End If
    End Sub
End Class
