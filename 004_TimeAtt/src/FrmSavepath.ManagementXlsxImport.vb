Imports System.Data.SqlClient
Imports System.IO
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports ClosedXML.Excel
Imports System.Data.OleDb
Partial Public Class FrmSavepath

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Dim set_id As Double
        Dim staffid As Long
        Dim lcEvl As Long
        Dim set_id2 As Double
        Dim staffid2 As Long
        Dim lcEvl2 As Long
        Dim chkP As String
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
            Exit Sub
        End If
        If cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
            Exit Sub
        End If
        If Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
            Exit Sub
        End If
        OpenFileDialog1.Filter = "EXCEL File|*.xlsx|All File|*.*"
        OpenFileDialog1.InitialDirectory = "c:\"
        If chkcom = "vst" Then
            Exit Sub
        ElseIf CheckBox2.Checked = True Then
            GroupBox7.Visible = True
            GridEX1.ClearStructure()
            Try
                GridEX1.DropDowns(0).ClearStructure()
            Catch ex As Exception

            End Try
            Try
                ds.Dispose()
                ds.Tables("Export").Clear()
            Catch ex As Exception
            End Try
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.DefaultExt = ""
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return
            End If
            Dim dt1 As New DataTable()

            Using wb As New XLWorkbook(OpenFileDialog1.FileName) 'open excel file
                Dim ws = wb.Worksheet(1)

                'fetch from sheet
                Dim isFirstRow As Boolean = True

                For Each row As IXLRow In ws.Rows()

                    If isFirstRow Then
                        For Each cell As IXLCell In row.Cells()
                            dt1.Columns.Add(cell.Value.ToString())
                        Next
                        isFirstRow = False
                    Else
                        dt1.Rows.Add()
                        Dim colid As Integer = 0
                        For colid = 0 To dt1.Columns.Count - 1
                            dt1.Rows(dt1.Rows.Count - 1)(colid) = row.Cell(colid + 1).Value.ToString()
                        Next

                    End If
                Next
            End Using

            Dim LstError As List(Of ListError) = New List(Of ListError)
            result = New DataSet
            result.Tables.Add(dt1)
            GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()

            Dim i As Integer
            TextBox12.Text = ""
            TextBox13.Text = ""
            For Each rowdr As DataRow In result.Tables(0).Rows

                'for p
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" _
                                & rowdr.Item(0).ToString().Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
                Try
                    ds.Tables("Person").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Person", False)
                If ds.Tables("Person").Rows.Count <> 0 Then
                    dr = ds.Tables("Person").Rows(0)
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" _
                        & rowdr.Item(0).ToString().Replace("'", "''") & "'  "
                    Try
                        ds.Tables("Person").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "Person", False)
                    If ds.Tables("Person").Rows.Count <> 0 Then
                        If ds.Tables("Person").Rows.Count > 1 Then

                            If rowdr.Item(0).ToString() <> TextBox12.Text Then
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                Dim frm As New FrmpersonMO
                                frm.StartPosition = FormStartPosition.CenterScreen
                                frm.Text = "เลือกผู้ถูกประเมิน"
                                frm.frm_Find = Me
                                frm.TextBox1.Text = rowdr.Item(0)
                                TextBox11.Text = ""
                                frm.ShowDialog()
                                If TextBox11.Text = "" Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                    Exit Sub
                                End If
                                TextBox12.Text = rowdr.Item(0).ToString()
                                staffid = Val(TextBox11.Text)
                            End If

                        Else
                            dr = ds.Tables("Person").Rows(0)
                            staffid = ds.Tables("Person").Rows(0).Item("PersonID")
                            TextBox12.Text = ""
                        End If

                    End If


                    sql = "select set_id  from EVM_SetEvolution where set_Code='" & rowdr.Item(2).ToString().Replace("'", "''") & "' "
                    Try
                        ds.Tables("setid").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "setid", False)
                    If ds.Tables("setid").Rows.Count <> 0 Then
                        set_id = ds.Tables("setid").Rows(0).Item("set_id")
                    Else
                        MsgBox("ไม่พบรหัสชุดประเมิน " & rowdr.Item(2) & " กรุณาตรวจสอบ!!!", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                Else
                    MsgBox("พนักงานรหัส " & rowdr.Item(0) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!", MsgBoxStyle.OkOnly)
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If

                'for e
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" _
                    & rowdr.Item(1).ToString().Replace("'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                Try
                    ds.Tables("Person5").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Person5", False)
                If ds.Tables("Person5").Rows.Count <> 0 Then
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" _
                          & rowdr.Item(1).ToString().Replace("'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                    Try
                        ds.Tables("Person5").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "Person5", False)
                    If ds.Tables("Person5").Rows.Count <> 0 Then

                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" _
                            & rowdr.Item(1).ToString().Replace("'", "''") & "'  "
                        Try
                            ds.Tables("Person").Clear()
                        Catch ex As Exception
                        End Try
                        da.GetDataset(ds, sql, "Person", False)
                        If ds.Tables("Person").Rows.Count <> 0 Then

                            If ds.Tables("Person").Rows.Count > 1 Then

                                If rowdr.Item(1).ToString() <> TextBox13.Text Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                    Dim frm As New FrmpersonMO
                                    frm.StartPosition = FormStartPosition.CenterScreen
                                    frm.Text = "เลือกผู้ประเมิน"
                                    frm.frm_Find = Me
                                    frm.TextBox1.Text = rowdr.Item(1)
                                    TextBox11.Text = ""
                                    frm.ShowDialog()
                                    If TextBox11.Text = "" Then
                                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                        Exit Sub
                                    End If
                                    TextBox13.Text = rowdr.Item(1).ToString()
                                    staffid2 = Val(TextBox11.Text)
                                End If

                            Else
                                staffid2 = ds.Tables("Person").Rows(0).Item("PersonID")
                                TextBox13.Text = ""
                            End If

                        Else
                            staffid2 = ds.Tables("Person").Rows(0).Item("PersonID")
                        End If

                    End If
                    If ds.Tables("Person5").Rows.Count = 0 Then
                        MsgBox("พนักงานรหัส " & rowdr.Item(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!", MsgBoxStyle.OkOnly)
                        TextBox13.Text = ""
                        TextBox12.Text = ""
                        Exit Sub
                    End If

                End If

                GetEVP_Header_SetEvolutionseftMA(set_id, staffid, Txtno.Text, cmbYear.Value, ccmMonth.Value, staffid2, rowdr.Item(3))
                If ds.Tables("Person5").Rows.Count = 0 Then
                    MsgBox("พนักงานรหัส " & rowdr.Item(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!", MsgBoxStyle.OkOnly)
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If
                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception

                End Try

                daAmount.GetDataset(ds, sql, "Amount", False)

                Try
                    sql = "SELECT icom FROM TN_Icom where   icom ='BEL' "
                    Try
                        ds.Tables("Casecus").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "Casecus", False)
                    chkcom = ds.Tables("Casecus").Rows(0).Item("Icom")
                Catch ex As Exception
                End Try

                If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr.Item("mev_code") = rowdr.Item(3)
                        dr.Item("headname") = rowdr.Item(4)
                        dr.Item("hes_point") = rowdr.Item(5)
                        dr.Item("hes_weigth") = rowdr.Item(6)
                        dr.Item("hev_Target") = rowdr.Item(7)
                        dr.Item("mev_sumpoint") = rowdr.Item(8)
                        dr.Item("Mev_remark") = rowdr.Item(9)
                        dr.Item("Tarmemo") = rowdr.Item(10)
                        dr.Item("Ckmemo") = rowdr.Item(11)
                        dr.Item("ex5") = rowdr.Item(12)
                        dr.Item("ve4") = rowdr.Item(13)
                        dr.Item("me3") = rowdr.Item(14)
                        dr.Item("be2") = rowdr.Item(15)
                        dr.Item("un1") = rowdr.Item(16)

                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        dr = ds.Tables("Amount").NewRow()
                        dr.Item("PersonID") = staffid
                        dr.Item("mev_no") = Txtno.Text
                        dr.Item("yea_id") = cmbYear.Value
                        dr.Item("mon_id") = ccmMonth.Value
                        dr.Item("ID_Company") = LoginTime.ID_Company
                        dr.Item("mev_ceoapprove") = 0
                        dr.Item("mev_managerapprove") = 0
                        dr.Item("Set_id") = set_id
                        dr.Item("mev_evl") = staffid2
                        dr.Item("mev_code") = rowdr.Item(3)
                        dr.Item("headname") = rowdr.Item(4)
                        dr.Item("hes_point") = Trim(rowdr.Item(5))
                        dr.Item("hes_weigth") = rowdr.Item(6)
                        dr.Item("hev_Target") = rowdr.Item(7)
                        dr.Item("mev_sumpoint") = rowdr.Item(8)
                        dr.Item("Mev_remark") = rowdr.Item(9)
                        dr.Item("Tarmemo") = rowdr.Item(10)
                        dr.Item("Ckmemo") = rowdr.Item(11)
                        dr.Item("ex5") = rowdr.Item(12)
                        dr.Item("ve4") = rowdr.Item(13)
                        dr.Item("me3") = rowdr.Item(14)
                        dr.Item("be2") = rowdr.Item(15)
                        dr.Item("un1") = rowdr.Item(16)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")

                    End If

                Else

                    Sqlstr = " SELECT  * From EVP_MainEvolution   Where  yea_id = " & cmbYear.Value & "  and  mon_id =" & ccmMonth.Value _
                    & " and mev_no = '" & Txtno.Text.Replace("'", "''") & "'   and    PersonID = " & staffid & " and set_id =" & set_id & " and mev_evl = " & staffid2 & " "

                    Try
                        ds_table.Tables("ckP").Clear()
                    Catch ex As Exception
                    End Try
                    da_table.GetDataset(ds_table, Sqlstr, "ckP", False)
                    If chkcom = "Yong" Then

                    Else
                        If TextBox7.Text = "UN" Then
                            ' BT:EX:VE:ME:BE:UN
                        ElseIf ds_table.Tables("ckP").Rows.Count > 0 Then
                            chkP = "มีการประเมินผลพนักงานรหัสนี้ " & rowdr.Item(0) & " มีผู้ประเมินคือพนักงานรหัส " & rowdr.Item(1) & " รหัสประเมิน " & ds_table.Tables("ckP").Rows(0).Item("mev_code") & "" & "ระบบไม่อนุญาติให้เพิ่มหรือแก้ไข KPI" & "หากต้องการเพิ่มหรือแก้ไขให้เข้าไปที่หน้าประเมินในเวป Evaluation เท่านั้น!!! "
                            MsgBox("" & chkP & "")
                            GoTo ck ' ระบบไม่อนุญาติให้ ชง ฝด และ ฮหก ของคนที่มีในระบบแล้ว
                        End If
                    End If

                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr.Item("mev_code") = rowdr.Item(3)
                        dr.Item("headname") = rowdr.Item(4)
                        dr.Item("hes_point") = rowdr.Item(5)
                        dr.Item("hes_weigth") = rowdr.Item(6)
                        dr.Item("hev_Target") = rowdr.Item(7)
                        dr.Item("Tarmemo") = rowdr.Item(10)
                        dr.Item("Ckmemo") = rowdr.Item(11)

                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        dr = ds.Tables("Amount").NewRow()
                        dr.Item("PersonID") = staffid
                        dr.Item("mev_no") = Txtno.Text
                        dr.Item("yea_id") = cmbYear.Value
                        dr.Item("mon_id") = ccmMonth.Value
                        dr.Item("ID_Company") = LoginTime.ID_Company
                        dr.Item("mev_ceoapprove") = 0
                        dr.Item("mev_managerapprove") = 0
                        dr.Item("Set_id") = set_id
                        dr.Item("mev_evl") = staffid2
                        dr.Item("mev_code") = rowdr.Item(3)
                        dr.Item("headname") = rowdr.Item(4)
                        dr.Item("hes_point") = rowdr.Item(5)
                        dr.Item("hes_weigth") = rowdr.Item(6)
                        dr.Item("hev_Target") = rowdr.Item(7)
                        dr.Item("Tarmemo") = rowdr.Item(10)
                        dr.Item("Ckmemo") = rowdr.Item(11)

                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")

                    End If
                End If

ck:
            Next
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")

        Else
            GroupBox7.Visible = True
            GridEX1.ClearStructure()
            Try
                GridEX1.DropDowns(0).ClearStructure()
            Catch ex As Exception

            End Try
            Try
                ds.Dispose()
                ds.Tables("Export").Clear()
            Catch ex As Exception
            End Try
            OpenFileDialog1.InitialDirectory = "c:\"
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.DefaultExt = ""
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return
            End If
            Dim dt As New DataTable()

            Using wb As New XLWorkbook(OpenFileDialog1.FileName) 'open excel file
                Dim ws = wb.Worksheet(1)

                'fetch from sheet
                Dim isFirstRow As Boolean = True

                For Each row As IXLRow In ws.Rows()

                    If isFirstRow Then
                        For Each cell As IXLCell In row.Cells()
                            dt.Columns.Add(cell.Value.ToString())
                        Next
                        isFirstRow = False
                    Else
                        dt.Rows.Add()
                        Dim colid As Integer = 0
                        For colid = 0 To dt.Columns.Count - 1
                            dt.Rows(dt.Rows.Count - 1)(colid) = row.Cell(colid + 1).Value.ToString()
                        Next

                    End If
                Next
            End Using

            Dim LstError As List(Of ListError) = New List(Of ListError)
            result = New DataSet
            result.Tables.Add(dt)
            GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()

            Dim i As Integer
            TextBox12.Text = ""
            TextBox13.Text = ""
            For Each rowdr As DataRow In result.Tables(0).Rows
                'for p
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" _
                                & rowdr.Item(0).ToString().Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
                Try
                    ds.Tables("Person").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Person", False)
                If ds.Tables("Person").Rows.Count <> 0 Then

                    dr = ds.Tables("Person").Rows(0)
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" _
                    & rowdr.Item(0).ToString().Replace("'", "''") & "'  "
                    Try
                        ds.Tables("Person").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "Person", False)
                    If ds.Tables("Person").Rows.Count <> 0 Then
                        If ds.Tables("Person").Rows.Count > 1 Then

                            If rowdr.Item(0).ToString() <> TextBox12.Text Then
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                Dim frm As New FrmpersonMO
                                frm.StartPosition = FormStartPosition.CenterScreen
                                frm.Text = "เลือกผู้ถูกประเมิน"
                                frm.frm_Find = Me
                                frm.TextBox1.Text = rowdr.Item(0)
                                TextBox11.Text = ""
                                frm.ShowDialog()
                                If TextBox11.Text = "" Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                    Exit Sub
                                End If
                                TextBox12.Text = rowdr.Item(0).ToString()
                                staffid = Val(TextBox11.Text)
                            End If

                        Else
                            dr = ds.Tables("Person").Rows(0)
                            staffid = ds.Tables("Person").Rows(0).Item("PersonID")
                            TextBox12.Text = ""
                        End If

                    End If
                    sql = "select set_id  from EVM_SetEvolution where set_Code='" & rowdr.Item(2).ToString().Replace("'", "''") & "' "
                    Try
                        ds.Tables("setid").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "setid", False)
                    If ds.Tables("setid").Rows.Count <> 0 Then
                        set_id2 = ds.Tables("setid").Rows(0).Item("set_id")
                    Else
                        MsgBox("ไม่พบรหัสชุดประเมิน " & rowdr.Item(2) & " กรุณาตรวจสอบ!!!", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                Else
                    MsgBox("พนักงานรหัส " & rowdr.Item(0) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!", MsgBoxStyle.OkOnly)
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" _
                    & rowdr.Item(1).ToString().Replace("'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                Try
                    ds.Tables("Person5").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Person5", False)
                If ds.Tables("Person5").Rows.Count <> 0 Then
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" _
                          & rowdr.Item(1).ToString().Replace("'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                    Try
                        ds.Tables("Person5").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "Person5", False)
                    If ds.Tables("Person5").Rows.Count <> 0 Then

                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" _
                            & rowdr.Item(1).ToString().Replace("'", "''") & "'  "
                        Try
                            ds.Tables("Person").Clear()
                        Catch ex As Exception
                        End Try
                        da.GetDataset(ds, sql, "Person", False)
                        If ds.Tables("Person").Rows.Count <> 0 Then
                            If ds.Tables("Person").Rows.Count > 1 Then

                                If rowdr.Item(1).ToString() <> TextBox13.Text Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                    Dim frm As New FrmpersonMO
                                    frm.StartPosition = FormStartPosition.CenterScreen
                                    frm.Text = "เลือกผู้ประเมิน"
                                    frm.frm_Find = Me
                                    frm.TextBox1.Text = rowdr.Item(1)
                                    TextBox11.Text = ""
                                    frm.ShowDialog()
                                    If TextBox11.Text = "" Then
                                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                        Exit Sub
                                    End If
                                    TextBox13.Text = rowdr.Item(1).ToString()
                                    staffid2 = Val(TextBox11.Text)
                                End If

                            Else
                                staffid2 = ds.Tables("Person").Rows(0).Item("PersonID")
                                TextBox13.Text = ""
                            End If
                        Else
                            staffid2 = ds.Tables("Person").Rows(0).Item("PersonID")
                        End If

                    End If
                    If ds.Tables("Person5").Rows.Count = 0 Then
                        MsgBox("พนักงานรหัส " & rowdr.Item(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!", MsgBoxStyle.OkOnly)
                        TextBox13.Text = ""
                        TextBox12.Text = ""
                        Exit Sub
                    End If
                End If

                GetEVP_Header_SetEvolutionseftMA(set_id2, staffid, Txtno.Text, cmbYear.Value, ccmMonth.Value, staffid2, rowdr.Item(3))

                If ds.Tables("Person5").Rows.Count = 0 Then
                    MsgBox("พนักงานรหัส " & rowdr.Item(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!", MsgBoxStyle.OkOnly)
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If

                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception

                End Try

                daAmount.GetDataset(ds, sql, "Amount", False)

                Try
                    sql = "SELECT icom FROM TN_Icom where   icom ='BEL' "
                    Try
                        ds.Tables("Casecus").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "Casecus", False)
                    chkcom = ds.Tables("Casecus").Rows(0).Item("Icom")
                Catch ex As Exception
                End Try

                If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr.Item("mev_code") = rowdr.Item(3)
                        dr.Item("headname") = rowdr.Item(4)
                        dr.Item("hes_point") = rowdr.Item(5)
                        dr.Item("hes_weigth") = rowdr.Item(6)
                        dr.Item("hev_Target") = rowdr.Item(7)
                        dr.Item("mev_sumpoint") = rowdr.Item(8)
                        dr.Item("Mev_remark") = rowdr.Item(9)
                        dr.Item("Tarmemo") = rowdr.Item(10)
                        dr.Item("Ckmemo") = rowdr.Item(11)
                        dr.Item("ex5") = rowdr.Item(12)
                        dr.Item("ve4") = rowdr.Item(13)
                        dr.Item("me3") = rowdr.Item(14)
                        dr.Item("be2") = rowdr.Item(15)
                        dr.Item("un1") = rowdr.Item(16)

                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        dr = ds.Tables("Amount").NewRow()
                        dr.Item("PersonID") = staffid
                        dr.Item("mev_no") = Txtno.Text
                        dr.Item("yea_id") = cmbYear.Value
                        dr.Item("mon_id") = ccmMonth.Value
                        dr.Item("ID_Company") = LoginTime.ID_Company
                        dr.Item("mev_ceoapprove") = 0
                        dr.Item("mev_managerapprove") = 0
                        dr.Item("Set_id") = set_id2
                        dr.Item("mev_evl") = staffid2
                        dr.Item("mev_code") = rowdr.Item(3)
                        dr.Item("headname") = rowdr.Item(4)
                        dr.Item("hes_point") = Trim(rowdr.Item(5))
                        dr.Item("hes_weigth") = rowdr.Item(6)
                        dr.Item("hev_Target") = rowdr.Item(7)
                        dr.Item("mev_sumpoint") = rowdr.Item(8)
                        dr.Item("Mev_remark") = rowdr.Item(9)
                        dr.Item("Tarmemo") = rowdr.Item(10)
                        dr.Item("Ckmemo") = rowdr.Item(11)
                        dr.Item("ex5") = rowdr.Item(12)
                        dr.Item("ve4") = rowdr.Item(13)
                        dr.Item("me3") = rowdr.Item(14)
                        dr.Item("be2") = rowdr.Item(15)
                        dr.Item("un1") = rowdr.Item(16)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")

                    End If

                Else

                    Sqlstr = " SELECT  * From EVP_MainEvolution   Where  yea_id = " & cmbYear.Value & "  and  mon_id =" & ccmMonth.Value _
                    & " and mev_no = '" & Txtno.Text.Replace("'", "''") & "'   and    PersonID = " & staffid & " and set_id =" & set_id2 & " and mev_evl = " & staffid2 & " "

                    Try
                        ds_table.Tables("ckP").Clear()
                    Catch ex As Exception
                    End Try
                    da_table.GetDataset(ds_table, Sqlstr, "ckP", False)
                    If chkcom = "Yong" Then

                    Else
                        If TextBox7.Text = "UN" Then
                            ' BT:EX:VE:ME:BE:UN
                        ElseIf ds_table.Tables("ckP").Rows.Count > 0 Then
                            chkP = "มีการประเมินผลพนักงานรหัสนี้ " & rowdr.Item(0) & " มีผู้ประเมินคือพนักงานรหัส " & rowdr.Item(1) & " รหัสประเมิน " & ds_table.Tables("ckP").Rows(0).Item("mev_code") & "" & "ระบบไม่อนุญาติให้เพิ่มหรือแก้ไข KPI" & "หากต้องการเพิ่มหรือแก้ไขให้เข้าไปที่หน้าประเมินในเวป Evaluation เท่านั้น!!! "
                            MsgBox("" & chkP & "")
                            GoTo ck2 ' ระบบไม่อนุญาติให้ ชง ฝด และ ฮหก ของคนที่มีในระบบแล้ว
                        End If
                    End If

                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr.Item("mev_code") = rowdr.Item(3)
                        dr.Item("headname") = rowdr.Item(4)
                        dr.Item("hes_point") = rowdr.Item(5)
                        dr.Item("hes_weigth") = rowdr.Item(6)
                        dr.Item("hev_Target") = rowdr.Item(7)
                        Try
                            dr.Item("mev_sumpoint") = rowdr.Item(8)
                        Catch ex As Exception
                            dr.Item("mev_sumpoint") = 0
                        End Try
                        dr.Item("Mev_remark") = rowdr.Item(9)
                        dr.Item("Tarmemo") = rowdr.Item(10)
                        dr.Item("Ckmemo") = rowdr.Item(11)

                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        dr = ds.Tables("Amount").NewRow()
                        dr.Item("PersonID") = staffid
                        dr.Item("mev_no") = Txtno.Text
                        dr.Item("yea_id") = cmbYear.Value
                        dr.Item("mon_id") = ccmMonth.Value
                        dr.Item("ID_Company") = LoginTime.ID_Company
                        dr.Item("mev_ceoapprove") = 0
                        dr.Item("mev_managerapprove") = 0
                        dr.Item("Set_id") = set_id2
                        dr.Item("mev_evl") = staffid2
                        dr.Item("mev_code") = rowdr.Item(3)
                        dr.Item("headname") = rowdr.Item(4)
                        dr.Item("hes_point") = rowdr.Item(5)
                        dr.Item("hes_weigth") = rowdr.Item(6)
                        dr.Item("hev_Target") = rowdr.Item(7)
                        Try
                            dr.Item("mev_sumpoint") = rowdr.Item(8)
                        Catch ex As Exception
                            dr.Item("mev_sumpoint") = 0
                        End Try
                        dr.Item("Mev_remark") = rowdr.Item(9)
                        dr.Item("Tarmemo") = rowdr.Item(10)
                        dr.Item("Ckmemo") = rowdr.Item(11)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")

                    End If
                End If
ck2:
            Next

            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")

        End If

    End Sub
End Class
