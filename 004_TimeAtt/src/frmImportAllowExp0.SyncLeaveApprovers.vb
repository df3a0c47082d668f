Imports System.Data
Imports System.Data.SqlClient
Imports Utility.ModGlobal
Imports Utility.ModDate
Imports System.Security.Cryptography
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click

        cExecute = New connExecute("")
        If CheckBox3.Checked = True Then


            sql = "   SELECT EVM_PersonEvaluation.set_rb_bel_id , EVM_PersonEvaluation.pev_id , EVM_PersonEvaluation.grd_id  , '' as EVLnew ,  " & _
                   " EVM_PersonEvaluation.PersonID, " & _
                      " EVM_GroupDetail.set_id, " & _
                      " EVM_GroupDetail.PersonID AS Evl, " & _
                      " PNT_Person.CompanyID FROM            " & _
                            " EVM_PersonEvaluation LEFT OUTER JOIN       " & _
                        " PNT_Person ON " & _
                        " EVM_PersonEvaluation.PersonID = " & _
                        " PNT_Person.PersonID LEFT OUTER JOIN " & _
                        " EVM_GroupDetail ON  " & _
                      " EVM_PersonEvaluation.grd_id = " & _
                        " EVM_GroupDetail.grd_id  where PNT_Person.CompanyID = " & LoginTime.ID_Company & "" & _
                          "  and (EVM_GroupDetail.set_id  = " & MultiColumnCombo4.Value & " or EVM_PersonEvaluation.set_rb_bel_id = " & MultiColumnCombo4.Value & "    )  "
            Try
                ds.Tables("LoopCompany").Clear()

            Catch ex As Exception

            End Try
            Try
                da.GetDataset(ds, sql, "LoopCompany", False)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            Try
                Dim rowC As DataRow
                '**********************************************************************************
                For Each rowC In ds.Tables("LoopCompany").Rows
                    CkPersonApproveLeave_(rowC("personid"))
                    Try
                        ds_tmp.Tables("Chkold5").Clear()
                    Catch ex As Exception

                    End Try
                    Try
                        da_tmp.GetDataset(ds_tmp, sqlChk, "Chkold5")
                    Catch ex As Exception

                    End Try
                    If ds_tmp.Tables("Chkold5").Rows.Count = 0 Then
                        rowC("EVLnew") = "ไม่มีผู้อนุมัติใบลา"

                    Else
                        sql = "select PNT_Person.fnamet +' ' +PNT_Person.LnameT  as name from Pnt_person where Personid = " & ds_tmp.Tables("Chkold5").Rows(0)("id") & "  and ResignStatus  = 1 and chkDeletePerson=1 "
                        Try
                            ds.Tables("pernamerb").Clear()
                        Catch ex As Exception

                        End Try
                        Try
                            da.GetDataset(ds, sql, "pernamerb")
                        Catch ex As Exception

                        End Try
                        Try
                            rowC("EVLnew") = "" & ds.Tables("pernamerb").Rows(0)("name") & ""

                        Catch ex As Exception
                            rowC("EVLnew") = "หัวหน้าท่านนี้ได้ลาออกไปแล้ว"
                        End Try
                        If rowC("Grd_id") = 0 Then

                            sql = "SELECT        EVM_GroupDetail.grd_id FROM    EVM_GroupDetail where EVM_GroupDetail.Personid= " & ds_tmp.Tables("Chkold5").Rows(0)("id") & " and  EVM_GroupDetail.set_id = " & rowC("set_rb_bel_id") & " "
                            Try
                                ds.Tables("Person5").Clear()

                            Catch ex As Exception

                            End Try
                            Try
                                da.GetDataset(ds, sql, "Person5")

                            Catch ex As Exception

                                Continue For
                            End Try


                            If ds.Tables("Person5").Rows.Count = 0 Then

                                If ds_tmp.Tables("Chkold5").Rows(0)("id") = 3838 Then

                                    rowC("EVLnew") = "หัวหน้าท่านนี้ได้ลาออกไปแล้ว"
                                End If

                                If rowC("EVLnew") <> "หัวหน้าท่านนี้ได้ลาออกไปแล้ว" Then


                                    cmdsqlStr = "insert into EVM_GroupDetail(set_id,Personid)  Values(" & rowC("set_rb_bel_id") & "," & ds_tmp.Tables("Chkold5").Rows(0)("id") & ") "
                                    Try
                                        cExecute.sqlStr = cmdsqlStr
                                        cExecute.cmdConnection()
                                        cExecute.ExecuteNonQuery()
                                    Catch ex As Exception
                                        MsgBox("insertไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_GroupDetail โดยแบบฟอร์ม " & rowC("set_rb_bel_id") & " personid= " & ds_tmp.Tables("Chkold5").Rows(0)("id") & " แล้วนำGrd_id แทน 0")

                                    End Try
                                End If
                                sql = "SELECT        EVM_GroupDetail.grd_id FROM    EVM_GroupDetail where EVM_GroupDetail.Personid= " & ds_tmp.Tables("Chkold5").Rows(0)("id") & " and  EVM_GroupDetail.set_id = " & rowC("set_rb_bel_id") & " "
                                Try
                                    ds.Tables("Pergrd").Clear()
                                Catch ex As Exception

                                End Try
                                Try
                                    da.GetDataset(ds, sql, "Pergrd")
                                Catch ex As Exception
                                    Continue For
                                End Try
                                Try
                                    sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("Pergrd").Rows(0)("grd_id") & " Where PEV_id = " & rowC("Pev_id") & ""
                                    cExecute.sqlStr = sql
                                    cExecute.cmdConnection()
                                    cExecute.Transaction()
                                    cExecute.ExecuteNonQuery()
                                    cExecute.Commit()

                                Catch ex As Exception
                                    Continue For
                                End Try
                                rowC("EVLnew") = "" & rowC("EVLnew") & "อัพเดตเรียบร้อย   "

                            Else
                                Try
                                    sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("Person5").Rows(0)("grd_id") & " Where PEV_id = " & rowC("Pev_id") & ""
                                    cExecute.sqlStr = sql
                                    cExecute.cmdConnection()
                                    cExecute.Transaction()
                                    cExecute.ExecuteNonQuery()
                                    cExecute.Commit()

                                Catch ex As Exception
                                    MsgBox("ไม่สามารถบันทึกได้ถ้ามีให้อัพเดต grd_id แทนที่0 ใน EVM_PersonEvaluation  " & ds.Tables("Person5").Rows(0)("grd_id") & "")
                                    Continue For
                                End Try
                                rowC("EVLnew") = "" & rowC("EVLnew") & "อัพเดตเรียบร้อย   "
                            End If

                        Else ' ถ้ามี grd_id แล้ว
                            sql = "SELECT   EVM_GroupDetail.personid    FROM    EVM_GroupDetail where EVM_GroupDetail.grd_id= " & rowC("Grd_id") & " "
                            Try
                                ds.Tables("Pergrd").Clear()
                            Catch ex As Exception

                            End Try
                            da.GetDataset(ds, sql, "Pergrd")
                            Try
                                If ds.Tables("Pergrd").Rows.Count = 0 Then
                                    rowC("EVLnew") = "GRDID โดยลบ"
                                    Continue For

                                End If

                            Catch ex As Exception

                            End Try

                            If (Val(ds.Tables("Pergrd").Rows(0)("personid")) <> Val(Val(ds_tmp.Tables("Chkold5").Rows(0)("id")))) Then
                                sql = "SELECT        * FROM    EVP_MainEvolution where EVP_MainEvolution.mev_evl= " & ds.Tables("Pergrd").Rows(0)("personid") & " and  EVP_MainEvolution.set_id = " & rowC("Set_id") & "  and EVP_MainEvolution.personid = " & rowC("personid") & " "
                                Try
                                    ds.Tables("MAinevalue").Clear()
                                Catch ex As Exception

                                End Try
                                Try
                                    da.GetDataset(ds, sql, "MAinevalue")
                                Catch ex As Exception
                                    Continue For
                                End Try
                                If ds.Tables("MAinevalue").Rows.Count > 0 Then
                                    rowC("EVLnew") = "" & rowC("EVLnew") & "ผู้ประเมินคนเก่ามีข้อมูลประเมินไม่อนุญาติให้เปลี่ยน"
                                Else 'ถ้าไม่มีข้อมูลประเมิน
                                    sql = "SELECT   EVM_GroupDetail.personid    FROM    EVM_GroupDetail where EVM_GroupDetail.grd_id= " & rowC("Grd_id") & " "
                                    Try
                                        ds.Tables("Pergrd").Clear()
                                    Catch ex As Exception

                                    End Try
                                    da.GetDataset(ds, sql, "Pergrd")
                                    If (Val(ds.Tables("Pergrd").Rows(0)("personid")) <> Val(ds_tmp.Tables("Chkold5").Rows(0)("id"))) Then

                                        sql = "SELECT   EVM_GroupDetail.grd_id   FROM    EVM_GroupDetail where  EVM_GroupDetail.personid = " & ds_tmp.Tables("Chkold5").Rows(0)("id") & " and   EVM_GroupDetail.set_id = " & rowC("set_id") & "  "
                                        Try
                                            ds.Tables("newPergrd").Clear()
                                        Catch ex As Exception

                                        End Try

                                        da.GetDataset(ds, sql, "newPergrd")
                                        If ds.Tables("newPergrd").Rows.Count > 0 Then
                                            Try
                                                sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("newPergrd").Rows(0)("grd_id") & " Where PEV_id = " & rowC("Pev_id") & ""
                                                cExecute.sqlStr = sql
                                                cExecute.cmdConnection()
                                                cExecute.Transaction()
                                                cExecute.ExecuteNonQuery()
                                                cExecute.Commit()

                                            Catch ex As Exception
                                                MsgBox("uไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_PersonEvaluation โดยแบบฟอร์ม " & rowC("Set_id") & " grd= " & ds.Tables("newPergrd").Rows(0)("grd_id") & " แล้วนำGrd_id แทน ผู้ประเมินเก่า")
                                                Continue For

                                            End Try
                                            rowC("EVLnew") = "เปลี่ยนผู้ประเมินจากการอนุมัติใบลาเรียบร้อย"
                                        Else


                                            cmdsqlStr = "insert into EVM_GroupDetail(set_id,Personid)  Values(" & rowC("set_id") & "," & ds_tmp.Tables("Chkold5").Rows(0)("id") & ") "

                                            Try
                                                cExecute.sqlStr = cmdsqlStr
                                                cExecute.cmdConnection()
                                                cExecute.ExecuteNonQuery()
                                            Catch ex As Exception
                                                MsgBox("insertไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_GroupDetail โดยแบบฟอร์ม " & rowC("set_rb_bel_id") & " personid= " & ds_tmp.Tables("Chkold5").Rows(0)("id") & " แล้วนำGrd_id แทน 0")

                                            End Try




                                            sql = "SELECT        EVM_GroupDetail.grd_id FROM    EVM_GroupDetail where EVM_GroupDetail.Personid= " & ds_tmp.Tables("Chkold5").Rows(0)("id") & " and  EVM_GroupDetail.set_id = " & rowC("set_id") & " "
                                            Try
                                                ds.Tables("Pergrd").Clear()
                                            Catch ex As Exception

                                            End Try
                                            Try
                                                da.GetDataset(ds, sql, "Pergrd")
                                            Catch ex As Exception
                                                Continue For
                                            End Try

                                            Try
                                                sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("Pergrd").Rows(0)("grd_id") & " Where PEV_id = " & rowC("Pev_id") & ""
                                                cExecute.sqlStr = sql
                                                cExecute.cmdConnection()
                                                cExecute.Transaction()
                                                cExecute.ExecuteNonQuery()
                                                cExecute.Commit()

                                            Catch ex As Exception
                                                MsgBox("uไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_PersonEvaluation โดยแบบฟอร์ม " & rowC("Set_id") & " grd= " & ds.Tables("Pergrd").Rows(0)("grd_id") & " แล้วนำGrd_id แทน ผู้ประเมินเก่า")
                                                Continue For

                                            End Try
                                            rowC("EVLnew") = "เปลี่ยนผู้ประเมินจากการอนุมัติใบลาเรียบร้อย"
                                        End If
                                    Else
                                        rowC("EVLnew") = "ผู้ประเมินเก่าเป็นผู้ประเมินคนเดียวกันกับการอนุมัติใบลา"
                                    End If

                                End If

                            Else

                            End If

                        End If

                    End If

                Next
                GroupBox15.Visible = True
                GridEX2.DataSource = ds.Tables("LoopCompany")
                GridEX2.RetrieveStructure()

            Catch ex As Exception
                MsgBox(ex.Message)
                GroupBox15.Visible = True
                GridEX2.DataSource = ds.Tables("LoopCompany")
                GridEX2.RetrieveStructure()
            End Try

        Else
            sql = "   SELECT EVM_PersonEvaluation.set_rb_bel_id , EVM_PersonEvaluation.pev_id , EVM_PersonEvaluation.grd_id  , '' as EVLnew ,  " & _
                   " EVM_PersonEvaluation.PersonID, " & _
                      " EVM_GroupDetail.set_id, " & _
                      " EVM_GroupDetail.PersonID AS Evl, " & _
                      " PNT_Person.CompanyID FROM            " & _
                            " EVM_PersonEvaluation LEFT OUTER JOIN       " & _
                        " PNT_Person ON " & _
                        " EVM_PersonEvaluation.PersonID = " & _
                        " PNT_Person.PersonID LEFT OUTER JOIN " & _
                        " EVM_GroupDetail ON  " & _
                      " EVM_PersonEvaluation.grd_id = " & _
                        " EVM_GroupDetail.grd_id  where PNT_Person.CompanyID = " & LoginTime.ID_Company & " "

            Try
                ds.Tables("LoopCompany").Clear()

            Catch ex As Exception

            End Try
            Try
                da.GetDataset(ds, sql, "LoopCompany", False)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            Try
                Dim rowC As DataRow
                '**********************************************************************************
                For Each rowC In ds.Tables("LoopCompany").Rows
                    If rowC("personid") = 9686 Then
                    End If

                    CkPersonApproveLeave_(rowC("personid"))
                    Try
                        ds_tmp.Tables("Chkold5").Clear()
                    Catch ex As Exception

                    End Try
                    Try
                        da_tmp.GetDataset(ds_tmp, sqlChk, "Chkold5")
                    Catch ex As Exception

                    End Try
                    If ds_tmp.Tables("Chkold5").Rows.Count = 0 Then
                        rowC("EVLnew") = "ไม่มีผู้อนุมัติใบลา"

                    Else
                        sql = "select PNT_Person.fnamet +' ' +PNT_Person.LnameT  as name from Pnt_person where Personid = " & ds_tmp.Tables("Chkold5").Rows(0)("id") & "  and ResignStatus  = 1 and chkDeletePerson=1 "
                        Try
                            ds.Tables("pernamerb").Clear()
                        Catch ex As Exception

                        End Try
                        Try
                            da.GetDataset(ds, sql, "pernamerb")
                        Catch ex As Exception

                        End Try
                        Try
                            rowC("EVLnew") = "" & ds.Tables("pernamerb").Rows(0)("name") & ""

                        Catch ex As Exception
                            rowC("EVLnew") = "หัวหน้าท่านนี้ได้ลาออกไปแล้ว"
                            Continue For
                        End Try

                        If rowC("Grd_id") = 0 Then
                            sql = "SELECT        EVM_GroupDetail.grd_id FROM    EVM_GroupDetail where EVM_GroupDetail.Personid= " & ds_tmp.Tables("Chkold5").Rows(0)("id") & " and  EVM_GroupDetail.set_id = " & rowC("set_rb_bel_id") & " "
                            Try
                                ds.Tables("Person5").Clear()
                            Catch ex As Exception

                            End Try
                            Try
                                da.GetDataset(ds, sql, "Person5")
                            Catch ex As Exception
                                Continue For
                            End Try


                            If ds.Tables("Person5").Rows.Count = 0 Then

                                cmdsqlStr = "insert into EVM_GroupDetail(set_id,Personid)  Values(" & rowC("set_rb_bel_id") & "," & ds_tmp.Tables("Chkold5").Rows(0)("id") & ") "
                                Try
                                    cExecute.sqlStr = cmdsqlStr
                                    cExecute.cmdConnection()
                                    cExecute.ExecuteNonQuery()
                                Catch ex As Exception
                                    MsgBox("insertไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_GroupDetail โดยแบบฟอร์ม " & rowC("set_rb_bel_id") & " personid= " & ds_tmp.Tables("Chkold5").Rows(0)("id") & " แล้วนำGrd_id แทน 0")

                                End Try
                                sql = "SELECT        EVM_GroupDetail.grd_id FROM    EVM_GroupDetail where EVM_GroupDetail.Personid= " & ds_tmp.Tables("Chkold5").Rows(0)("id") & " and  EVM_GroupDetail.set_id = " & rowC("set_rb_bel_id") & " "
                                Try
                                    ds.Tables("Pergrd").Clear()
                                Catch ex As Exception

                                End Try
                                Try
                                    da.GetDataset(ds, sql, "Pergrd")
                                Catch ex As Exception
                                    Continue For
                                End Try
                                Try
                                    sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("Pergrd").Rows(0)("grd_id") & " Where PEV_id = " & rowC("Pev_id") & ""
                                    cExecute.sqlStr = sql
                                    cExecute.cmdConnection()
                                    cExecute.Transaction()
                                    cExecute.ExecuteNonQuery()
                                    cExecute.Commit()

                                Catch ex As Exception
                                    MsgBox("uไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_GroupDetail โดยแบบฟอร์ม " & rowC("set_rb_bel_id") & " grd= " & ds.Tables("Pergrd").Rows(0)("grd_id") & " แล้วนำGrd_id แทน 0")
                                    Continue For

                                End Try
                                rowC("EVLnew") = "" & rowC("EVLnew") & "อัพเดตเรียบร้อย   "

                            Else
                                Try
                                    sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("Person5").Rows(0)("grd_id") & " Where PEV_id = " & rowC("Pev_id") & ""
                                    cExecute.sqlStr = sql
                                    cExecute.cmdConnection()
                                    cExecute.Transaction()
                                    cExecute.ExecuteNonQuery()
                                    cExecute.Commit()

                                Catch ex As Exception
                                    MsgBox("ไม่สามารถบันทึกได้ถ้ามีให้อัพเดต grd_id แทนที่0 ใน EVM_PersonEvaluation  " & ds.Tables("Person5").Rows(0)("grd_id") & "")
                                    Continue For
                                End Try
                                rowC("EVLnew") = "" & rowC("EVLnew") & "อัพเดตเรียบร้อย   "
                            End If

                        Else ' ถ้ามี grd_id แล้ว
                            sql = "SELECT   EVM_GroupDetail.personid    FROM    EVM_GroupDetail where EVM_GroupDetail.grd_id= " & rowC("Grd_id") & " "
                            Try
                                ds.Tables("Pergrd").Clear()
                            Catch ex As Exception

                            End Try
                            da.GetDataset(ds, sql, "Pergrd")
                            Try
                                If ds.Tables("Pergrd").Rows.Count = 0 Then
                                    rowC("EVLnew") = "GRDID โดยลบ"
                                    Continue For

                                End If

                            Catch ex As Exception

                            End Try

                            If (Val(ds.Tables("Pergrd").Rows(0)("personid")) <> Val(Val(ds_tmp.Tables("Chkold5").Rows(0)("id")))) Then
                                sql = "SELECT        * FROM    EVP_MainEvolution where EVP_MainEvolution.mev_evl= " & ds.Tables("Pergrd").Rows(0)("personid") & " and  EVP_MainEvolution.set_id = " & rowC("Set_id") & "  and EVP_MainEvolution.personid = " & rowC("personid") & " "
                                Try
                                    ds.Tables("MAinevalue").Clear()
                                Catch ex As Exception

                                End Try
                                Try
                                    da.GetDataset(ds, sql, "MAinevalue")
                                Catch ex As Exception
                                    Continue For
                                End Try
                                If ds.Tables("MAinevalue").Rows.Count > 0 Then
                                    rowC("EVLnew") = "" & rowC("EVLnew") & "ผู้ประเมินคนเก่ามีข้อมูลประเมินไม่อนุญาติให้เปลี่ยน"
                                Else 'ถ้าไม่มีข้อมูลประเมิน
                                    sql = "SELECT   EVM_GroupDetail.personid    FROM    EVM_GroupDetail where EVM_GroupDetail.grd_id= " & rowC("Grd_id") & " "
                                    Try
                                        ds.Tables("Pergrd").Clear()
                                    Catch ex As Exception

                                    End Try
                                    da.GetDataset(ds, sql, "Pergrd")
                                    If (Val(ds.Tables("Pergrd").Rows(0)("personid")) <> Val(ds_tmp.Tables("Chkold5").Rows(0)("id"))) Then

                                        sql = "SELECT   EVM_GroupDetail.grd_id   FROM    EVM_GroupDetail where  EVM_GroupDetail.personid = " & ds_tmp.Tables("Chkold5").Rows(0)("id") & " and   EVM_GroupDetail.set_id = " & rowC("set_id") & "  "
                                        Try
                                            ds.Tables("newPergrd").Clear()
                                        Catch ex As Exception

                                        End Try

                                        da.GetDataset(ds, sql, "newPergrd")
                                        If ds.Tables("newPergrd").Rows.Count > 0 Then
                                            Try
                                                sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("newPergrd").Rows(0)("grd_id") & " Where PEV_id = " & rowC("Pev_id") & ""
                                                cExecute.sqlStr = sql
                                                cExecute.cmdConnection()
                                                cExecute.Transaction()
                                                cExecute.ExecuteNonQuery()
                                                cExecute.Commit()

                                            Catch ex As Exception
                                                MsgBox("uไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_PersonEvaluation โดยแบบฟอร์ม " & rowC("Set_id") & " grd= " & ds.Tables("newPergrd").Rows(0)("grd_id") & " แล้วนำGrd_id แทน ผู้ประเมินเก่า")
                                                Continue For

                                            End Try
                                            rowC("EVLnew") = "เปลี่ยนผู้ประเมินจากการอนุมัติใบลาเรียบร้อย"
                                        Else
                                            cmdsqlStr = "insert into EVM_GroupDetail(set_id,Personid)  Values(" & rowC("set_id") & "," & ds_tmp.Tables("Chkold5").Rows(0)("id") & ") "

                                            Try
                                                cExecute.sqlStr = cmdsqlStr
                                                cExecute.cmdConnection()
                                                cExecute.ExecuteNonQuery()
                                            Catch ex As Exception
                                                MsgBox("insertไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_GroupDetail โดยแบบฟอร์ม " & rowC("set_rb_bel_id") & " personid= " & ds_tmp.Tables("Chkold5").Rows(0)("id") & " แล้วนำGrd_id แทน 0")

                                            End Try
                                            sql = "SELECT        EVM_GroupDetail.grd_id FROM    EVM_GroupDetail where EVM_GroupDetail.Personid= " & ds_tmp.Tables("Chkold5").Rows(0)("id") & " and  EVM_GroupDetail.set_id = " & rowC("set_id") & " "
                                            Try
                                                ds.Tables("Pergrd").Clear()
                                            Catch ex As Exception

                                            End Try
                                            Try
                                                da.GetDataset(ds, sql, "Pergrd")
                                            Catch ex As Exception
                                                Continue For
                                            End Try

                                            Try
                                                sql = "update  EVM_PersonEvaluation set grd_id  = " & ds.Tables("Pergrd").Rows(0)("grd_id") & " Where PEV_id = " & rowC("Pev_id") & ""
                                                cExecute.sqlStr = sql
                                                cExecute.cmdConnection()
                                                cExecute.Transaction()
                                                cExecute.ExecuteNonQuery()
                                                cExecute.Commit()

                                            Catch ex As Exception
                                                MsgBox("uไม่สามารถบันทึกได้ถ้าไม่มีให้เพิ่มหัวหน้าใน EVM_PersonEvaluation โดยแบบฟอร์ม " & rowC("Set_id") & " grd= " & ds.Tables("Pergrd").Rows(0)("grd_id") & " แล้วนำGrd_id แทน ผู้ประเมินเก่า")
                                                Continue For

                                            End Try
                                            rowC("EVLnew") = "เปลี่ยนผู้ประเมินจากการอนุมัติใบลาเรียบร้อย"
                                        End If
                                    Else
                                        rowC("EVLnew") = "ผู้ประเมินเก่าเป็นผู้ประเมินคนเดียวกันกับการอนุมัติใบลา"
                                    End If

                                End If

                            Else

                            End If

                        End If

                    End If

                Next
                GroupBox15.Visible = True
                GridEX2.DataSource = ds.Tables("LoopCompany")
                GridEX2.RetrieveStructure()

            Catch ex As Exception
                MsgBox(ex.Message)
                GroupBox15.Visible = True
                GridEX2.DataSource = ds.Tables("LoopCompany")
                GridEX2.RetrieveStructure()
            End Try

        End If

    End Sub


End Class
