Imports System.Data.SqlClient
Partial Public Class FrmCalServiceBrilanix
    Inherits System.Windows.Forms.Form

    Public Function ckABno(ByVal ds_ As DataSet) As Integer
        ck_ABnoTel_N = 0
        ck_ABnoTel_H = 0
        For Each row As DataRow In ds_.Tables("CHoliday").Rows
            Dim Weekend As Date = CDate(row("WorkDay"))
            Select Case Weekend.DayOfWeek

                Case DayOfWeek.Monday, DayOfWeek.Tuesday, DayOfWeek.Wednesday, DayOfWeek.Thursday, DayOfWeek.Friday
                    Try
                        ds_Table.Tables("CompanyHoliday").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try
                    sqlStr = " SELECT  TAM_Holiday.ID_PlateHoliday  FROM  TAM_Holiday INNER JOIN " & _
                               " TAM_PlateHoliday ON TAM_Holiday.ID_PlateHoliday = TAM_PlateHoliday.ID_PlateHoliday  Where   TAM_PlateHoliday.NamePlateHoliday='-' and  TAM_Holiday.Holiday_Date ='" & ConvertDate(Weekend) & "' and     TAM_Holiday.ID_Company= " & LoginTime.ID_Company
                    da_Table.GetDataset(ds_Table, sqlStr, "CompanyHoliday", False)
                    If ds_Table.Tables("CompanyHoliday").Rows.Count > 0 Then

                        If Val(row("SL") & "") < LoginTime.HP_M Then
                            ck_ABnoTel_H += 0.5
                        Else
                            ck_ABnoTel_H += 1

                        End If

                    Else
                        If Val(row("SL") & "") < LoginTime.HP_M Then
                            ck_ABnoTel_N += 0.5
                        Else
                            ck_ABnoTel_N += 1
                        End If

                    End If

                Case DayOfWeek.Sunday, DayOfWeek.Saturday
                    If Val(row("SL") & "") < LoginTime.HP_M Then
                        ck_ABnoTel_H += 0.5
                    Else
                        ck_ABnoTel_H += 1
                    End If
                    Continue For

            End Select


        Next

    End Function
    Public Function ckAB_no(ByVal ds_ As DataSet) As Integer

        Dim ck As Double
        For Each row As DataRow In ds_.Tables("A").Rows
            Dim Weekend As Date = CDate(row("WorkDay"))
            If row("C_DayAbs_D") >= LoginTime.HP_M / 2 And row("C_DayAbs_D") < LoginTime.HP_M Then
                ck = 0.5
            Else
                ck = 1
            End If
            Select Case Weekend.DayOfWeek

                Case DayOfWeek.Monday, DayOfWeek.Tuesday, DayOfWeek.Wednesday, DayOfWeek.Thursday, DayOfWeek.Friday
                    Try
                        ds_Table.Tables("CompanyHoliday").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try
                    sqlStr = " SELECT  TAM_Holiday.ID_PlateHoliday  FROM  TAM_Holiday INNER JOIN " & _
                               " TAM_PlateHoliday ON TAM_Holiday.ID_PlateHoliday = TAM_PlateHoliday.ID_PlateHoliday  Where   TAM_PlateHoliday.NamePlateHoliday='-' and  TAM_Holiday.Holiday_Date ='" & ConvertDate(Weekend) & "' and     TAM_Holiday.ID_Company= " & LoginTime.ID_Company
                    da_Table.GetDataset(ds_Table, sqlStr, "CompanyHoliday", False)
                    If ds_Table.Tables("CompanyHoliday").Rows.Count > 0 Then

                        ck_ABnoTel_H += ck

                    Else
                        ck_ABnoTel_N += ck


                    End If

                Case DayOfWeek.Sunday, DayOfWeek.Saturday
                    ck_ABnoTel_H += ck
            End Select


        Next

    End Function
    Public Function ckAB(ByVal ds_ As DataSet) As Integer
        ck_ABTtel_N = 0
        ck_ABTtel_H = 0
        For Each row As DataRow In ds_.Tables("CHoliday").Rows
            Dim Weekend As Date = CDate(row("WorkDay"))
            Select Case Weekend.DayOfWeek

                Case DayOfWeek.Monday, DayOfWeek.Tuesday, DayOfWeek.Wednesday, DayOfWeek.Thursday, DayOfWeek.Friday
                    Try
                        ds_Table.Tables("CompanyHoliday").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try
                    sqlStr = " SELECT  TAM_Holiday.ID_PlateHoliday  FROM  TAM_Holiday INNER JOIN " & _
                               " TAM_PlateHoliday ON TAM_Holiday.ID_PlateHoliday = TAM_PlateHoliday.ID_PlateHoliday  Where   TAM_PlateHoliday.NamePlateHoliday='-' and  TAM_Holiday.Holiday_Date ='" & ConvertDate(Weekend) & "' and     TAM_Holiday.ID_Company= " & LoginTime.ID_Company
                    da_Table.GetDataset(ds_Table, sqlStr, "CompanyHoliday", False)
                    If ds_Table.Tables("CompanyHoliday").Rows.Count > 0 Then

                        If Val(row("SL") & "") < LoginTime.HP_M Then
                            ck_ABTtel_H += 0.5
                        Else
                            ck_ABTtel_H += 1
                        End If

                    Else
                        If Val(row("SL") & "") < LoginTime.HP_M Then
                            ck_ABTtel_N += 0.5
                        Else
                            ck_ABTtel_N += 1

                        End If
                    End If

                Case DayOfWeek.Sunday, DayOfWeek.Saturday
                    If Val(row("SL") & "") < LoginTime.HP_M Then
                        ck_ABTtel_H += 0.5
                    Else
                        ck_ABTtel_H += 1
                    End If

            End Select


        Next

    End Function
    Public Sub Save_Data(ByVal PersonID As Double, ByVal M As Double, ByVal ABS As String, ByVal L As String, ByVal TLate As String, ByVal TBeforce As String, ByVal Agework As Double)
        cExecute = New connExecute("")
        Try
            cmdsqlStr = " INSERT INTO TMP_Service(PersonID,Y_Service,M_Service,Money_Service,DayABS,LeaveD,Late,Beforce,Agework,Note_ ) " & _
            " VALUES(" & PersonID & ",'" & ccmYear.Value.Year & "','" & Replace(mccMonth.Value & "", "'", "''") & "'," & Int(M) & ",'" & Replace(ABS & "", "'", "''") & "','" & Replace(L & "", "'", "''") & "','" & Replace(TLate & "", "'", "''") & "','" & Replace(TBeforce & "", "'", "''") & "' ," & Format(Agework, CkDigi) & ",'" & Replace(tStrCk & "", "'", "''") & "'" & " )"
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            Throw
        End Try


    End Sub

    Public Function Whsql_() As String

        Dim _all As String

        If rdb_All.Checked = True Then
            _all = ""
        End If
        If rdb_Cm1.Checked = True Then '' เลือกแผนก
            If Trim(mcc_SelectGroup.Value & "") = "" Then
                Exit Function

            ElseIf mcc_SelectGroup.Value > 0 Then

                If mccS_Cm1.Text = mccE_Cm1.Text Then
                    _all = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "" & _
                                 "'   ) "

                Else
                    _all = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "" & "' and '" & mccE_Cm1.DropDownList.GetValue("cmCode") & "" & _
                               "') "
                End If


            End If
        End If

        If rdb_IDEmp.Checked = True Then '' ระบุรหัสพนักงาน 

            If Trim(mccE_Emp.Text & "") <> "" Then
                _all = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "

            Else
                _all = " and (PNT_Person.PersonCode = '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "')  "

            End If

        End If
        Return _all
    End Function

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim FrmB As New FrmSenTopayroll
        If mccMonth.Text = "" Then
            Exit Sub
        End If
        FrmB.Y_ = ccmYear.Value
        FrmB.M_ = mccMonth.Text
        FrmB.Case_ = 3
        FrmB.CFU = 1
        FrmB.Wh = Whsql_()
        FrmB.ShowDialog()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        If ckcomboEmp = False Then
            System.Windows.Forms.Application.DoEvents()
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If

    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        If ckcomboEmp = False Then
            System.Windows.Forms.Application.DoEvents()
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        gexPerson.UpdateData()
        Dim dv As New DataView(ds_Table.Tables("TAM_SETService"))
        dv.RowStateFilter = DataViewRowState.ModifiedCurrent
        If dv.Count = 0 Then Exit Sub
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
        For j As Integer = 0 To dv.Count - 1
            If dv(j)("ck1") = 1 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " Update TMP_Service set Money_Service=" & dv(j)("Money_Service") & _
                    "  Where PersonID=" & dv(j)("PersonID") & " and Y_Service='" & Replace(dv(j)("Y_Service") & "", "'", "''") & "' and M_Service= '" & Replace(dv(j)("M_Service") & "", "'", "''") & "'"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing

            End If
            If dv(j)("ck1") = 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " INSERT INTO TMP_Service(PersonID,Y_Service,M_Service,Money_Service,DayABS,LeaveD,Late,Beforce,Agework,Note_ ) " & _
                " VALUES(" & dv(j)("PersonID") & ",'" & ccmYear.Value.Year & "','" & Replace(mccMonth.Value & "", "'", "''") & "'," & Format(dv(j)("Money_Service"), CkDigi) & ",'" & "" & "','" & "" & "','" & "" & "','" & "" & "' ," & Format(0, CkDigi) & ",'" & Replace(tStrCk & "", "'", "''") & "'" & " )"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
                dv(j)("ck1") = 1
            End If
        Next
        Catch ex As Exception
            If cExecute IsNot Nothing Then cExecute.Rollback()
            cExecute = Nothing
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ds_Table.Tables("TAM_SETService").AcceptChanges()
        Windows.Forms.MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frm As New FrmReport
        frm.rpt_Name = ModulBut.Report_Name.รายงานค่าService
        frm.ShowDialog()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim FrmB As New FrmSenTopayroll
        If mccMonth.Text = "" Then
            Exit Sub
        End If
        FrmB.Y_ = ccmYear.Value
        FrmB.M_ = mccMonth.Text
        FrmB.Case_ = 3
        FrmB.CFU = 2
        FrmB.Wh = Whsql_()
        FrmB.ShowDialog()
    End Sub


End Class
