Partial Public Class frmAddevaPLCPL
    Inherits System.Windows.Forms.Form

    Private Sub GridEX4_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridEX4.SelectionChanged
        Dim strsql As String
        If CheckBox2.Checked = True Then Exit Sub
        grd_id = GridEX4.GetValue(7)
        Pev_id = GridEX4.GetValue(8)
        If CheckBox1.Checked = True Then
            CkCmb2NameT = GridEX4.GetValue(5)
        ElseIf chkpl = "F&N" Then
            CkCmb2NameT = GridEX4.GetValue(5)
        End If
        Plast_id = GridEX4.GetValue(9)
        If chkpl = "PL" Then
            strsql = "SELECT  distinct  PNT_Person_1.PersonCode as PersonCode1 ,   PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT  + ' ' + PNT_Person_1.LnameT AS per11 , PNT_Person_1.PersonID,  PNT_Person_2.PersonCode as PersonCode2 ,   PNT_Person_2.PersonCode + ' ' + PNT_Person_2.FnameT  + ' ' + PNT_Person_2.LnameT AS per22 , PNT_Person_2.PersonID as PersonID2, PNT_Person_3.PersonCode as PersonCode3 ,   PNT_Person_3.PersonCode + ' ' + PNT_Person_3.FnameT  + ' ' + PNT_Person_3.LnameT AS per33 , PNT_Person_3.PersonID as PersonID3 FROM         EVM_PersonEvaluation INNER JOIN                      PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.per2 = PNT_Person_2.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_3 ON EVM_PersonEvaluation.per3 = PNT_Person_3.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.per1 = PNT_Person_1.PersonID where grd_id  =  '" & grd_id & "' and Pev_id = " & Pev_id & ""
        ElseIf chkpl = "NC" Then
            strsql = "SELECT  distinct  PNT_Person_1.PersonCode as PersonCode1 ,   PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT  + ' ' + PNT_Person_1.LnameT AS per11 , PNT_Person_1.PersonID,  PNT_Person_2.PersonCode as PersonCode2 ,   PNT_Person_2.PersonCode + ' ' + PNT_Person_2.FnameT  + ' ' + PNT_Person_2.LnameT AS per22 , PNT_Person_2.PersonID as PersonID2, PNT_Person_3.PersonCode as PersonCode3 ,   PNT_Person_3.PersonCode + ' ' + PNT_Person_3.FnameT  + ' ' + PNT_Person_3.LnameT AS per33 , PNT_Person_3.PersonID as PersonID3 FROM         EVM_PersonEvaluation INNER JOIN                      PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.per2 = PNT_Person_2.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_3 ON EVM_PersonEvaluation.per3 = PNT_Person_3.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.per1 = PNT_Person_1.PersonID where grd_id  =  '" & grd_id & "' and Pev_id = " & Pev_id & ""
        ElseIf chkpl = "PRIDETIX" Then
            strsql = "SELECT  distinct  PNT_Person_1.PersonCode as PersonCode1 ,   PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT  + ' ' + PNT_Person_1.LnameT AS per11 , PNT_Person_1.PersonID,  PNT_Person_2.PersonCode as PersonCode2 ,   PNT_Person_2.PersonCode + ' ' + PNT_Person_2.FnameT  + ' ' + PNT_Person_2.LnameT AS per22 , PNT_Person_2.PersonID as PersonID2, PNT_Person_3.PersonCode as PersonCode3 ,   PNT_Person_3.PersonCode + ' ' + PNT_Person_3.FnameT  + ' ' + PNT_Person_3.LnameT AS per33 , PNT_Person_3.PersonID as PersonID3 FROM         EVM_PersonEvaluation INNER JOIN                      PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.per2 = PNT_Person_2.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_3 ON EVM_PersonEvaluation.per3 = PNT_Person_3.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.per1 = PNT_Person_1.PersonID where grd_id  =  '" & grd_id & "' and Pev_id = " & Pev_id & ""
        Else
            strsql = "SELECT  distinct  PNT_Person_1.PersonCode as PersonCode1 ,   PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT  + ' ' + PNT_Person_1.LnameT AS per11 , PNT_Person_1.PersonID,  PNT_Person_2.PersonCode as PersonCode2 ,   PNT_Person_2.PersonCode + ' ' + PNT_Person_2.FnameT  + ' ' + PNT_Person_2.LnameT AS per22 , PNT_Person_2.PersonID as PersonID2, PNT_Person_3.PersonCode as PersonCode3 ,   PNT_Person_3.PersonCode + ' ' + PNT_Person_3.FnameT  + ' ' + PNT_Person_3.LnameT AS per33 , PNT_Person_3.PersonID as PersonID3 FROM         EVM_PersonEvaluation INNER JOIN                      PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.per2 = PNT_Person_2.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_3 ON EVM_PersonEvaluation.per3 = PNT_Person_3.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.per1 = PNT_Person_1.PersonID where grd_id  =  '" & grd_id & "' and Pev_id = " & Pev_id & ""

        End If
        Try
            ds_Table.Tables("Label3").Clear()
        Catch ex As Exception

        End Try

        Try
            da_Table.GetDataset(ds_Table, strsql, "Label3", False)
        Catch ex As Exception

        End Try

        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        If chkpl = "PL" Then
            For Each dr As DataRow In ds_Table.Tables("Label3").Rows
                Try
                    If dr("PersonCode1") <> "" Then
                        TextBox1.Text = dr("PersonCode1")
                    Else
                        Label4.Text = ("ผู้ประเมินลำดับ 1 คือ ")
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = ("ผู้ประเมินลำดับ 1 คือ ")
                    TextBox1.Text = ""
                End Try
                Try
                    If dr("PersonCode2") <> "" Then
                        TextBox2.Text = dr("PersonCode2")
                    Else
                        TextBox2.Text = ""
                        Label5.Text = "ผู้ประเมินลำดับ 2 คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "ผู้ประเมินลำดับ 2 คือ "
                End Try
                Try
                    If dr("PersonCode3") <> "" Then
                        TextBox3.Text = dr("PersonCode3")
                    Else
                        Label6.Text = ("ผู้ประเมินลำดับ 3 คือ ")
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                    TextBox3.Text = ""
                End Try

            Next
        ElseIf chkpl = "NC" Then
            For Each dr As DataRow In ds_Table.Tables("Label3").Rows
                Try
                    If dr("PersonCode1") <> "" Then
                        TextBox1.Text = dr("PersonCode1")
                    Else
                        Label4.Text = ("ผู้ประเมินลำดับ 1 คือ ")
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = ("ผู้ประเมินลำดับ 1 คือ ")
                    TextBox1.Text = ""
                End Try
                Try
                    If dr("PersonCode2") <> "" Then
                        TextBox2.Text = dr("PersonCode2")
                    Else
                        TextBox2.Text = ""
                        Label5.Text = "ผู้ประเมินลำดับ 2 คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "ผู้ประเมินลำดับ 2 คือ "
                End Try
                Try
                    If dr("PersonCode3") <> "" Then
                        TextBox3.Text = dr("PersonCode3")
                    Else
                        Label6.Text = ("ผู้ประเมินลำดับ 3 คือ ")
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                    TextBox3.Text = ""
                End Try

            Next
        ElseIf chkpl = "QUAVITIX" Then
            Label4.Text = "MANAGER คือ "
            TextBox1.Text = ""
            For Each dr As DataRow In ds_Table.Tables("Label3").Rows
                Try
                    If dr("PersonCode1") <> "" Then
                        TextBox1.Text = dr("PersonCode1")
                    Else
                        Label4.Text = "MANAGER คือ "
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = "MANAGER คือ "
                    TextBox1.Text = ""
                End Try
                Try
                    If dr("PersonCode2") <> "" Then
                        TextBox2.Text = dr("PersonCode2")
                    Else
                        TextBox2.Text = ""
                        Label5.Text = "ผู้ดูผลการประเมิน2 คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "ผู้ดูผลการประเมิน2 คือ "
                End Try
                Try
                    If dr("PersonCode3") <> "" Then
                        TextBox3.Text = dr("PersonCode3")
                    Else
                        Label6.Text = ("ผู้ดูผลการประเมิน3 คือ ")
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ดูผลการประเมิน3 คือ "
                    TextBox3.Text = ""
                End Try
            Next
        ElseIf chkpl = "PRIDETIX" Then
            For Each dr As DataRow In ds_Table.Tables("Label3").Rows
                Try
                    If dr("PersonCode1") <> "" Then
                        TextBox1.Text = dr("PersonCode1")
                        Label4.Text = "Admin แผนก คือ " & dr("Per11") & " "
                    Else
                        Label4.Text = "Admin แผนก คือ "
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = "Admin แผนก  คือ "
                    TextBox1.Text = ""
                End Try
                Try
                    If dr("PersonCode2") <> "" Then
                        TextBox2.Text = dr("PersonCode2")
                        Label5.Text = "Admin ระบบ  คือ" & dr("Per22") & " "
                    Else
                        TextBox2.Text = ""
                        Label5.Text = "Admin ระบบ  คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "Admin ระบบ  คือ "
                End Try
                Try
                    If dr("PersonCode3") <> "" Then
                        TextBox3.Text = dr("PersonCode3")
                    Else
                        Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                    TextBox3.Text = ""
                End Try
            Next
        Else
            Label4.Text = ("ผู้ดูผลการประเมิน1 คือ  ")
            TextBox1.Text = ""
            For Each dr As DataRow In ds_Table.Tables("Label3").Rows
                Try
                    If dr("PersonCode1") <> "" Then
                        TextBox1.Text = dr("PersonCode1")
                    Else
                        Label4.Text = ("ผู้ดูผลการประเมิน1 คือ   ")
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = ("ผู้ดูผลการประเมิน1 คือ ")
                    TextBox1.Text = ""
                End Try
                Try
                    If dr("PersonCode2") <> "" Then
                        TextBox2.Text = dr("PersonCode2")
                    Else
                        TextBox2.Text = ""
                        Label5.Text = "ผู้ดูผลการประเมิน2 คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "ผู้ดูผลการประเมิน2 คือ "
                End Try
                Try
                    If dr("PersonCode3") <> "" Then
                        TextBox3.Text = dr("PersonCode3")
                    Else
                        Label6.Text = ("ผู้ดูผลการประเมิน3 คือ ")
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ดูผลการประเมิน3 คือ "
                    TextBox3.Text = ""
                End Try
            Next
        End If

        If loadchk <> 0 Then
            If ccmMonth.Text = "" Then
                MsgBox("กรุณาเลือกเดือน!!!")
                Exit Sub
            End If
            If cmbYear.Text = "" Then
                MsgBox("กรุณาเลือกปี!!!")
                Exit Sub
            End If
        End If

        sqlStr = "select *  from EVP_MainEvolution Where mon_id = " & ccmMonth.Value & " and yea_id = " & cmbYear.Value & " and mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and personid = " & Plast_id & " and mev_evl = " & GridEX4.GetValue(12) & " "
        Try
            dsCOM.Tables("MainEvolution").Clear()
        Catch ex As Exception

        End Try

        Try
            daCom.GetDataset(dsCOM, sqlStr, "MainEvolution", False)

            cplsql = " Where mon_id = " & ccmMonth.Value & " and yea_id = " & cmbYear.Value & " and mev_no = '" & Replace(Txtno.Text, "'", "''") & "' and personid = " & Plast_id & " and mev_evl = " & GridEX4.GetValue(12) & ""
            TextBox5.Text = dsCOM.Tables("MainEvolution").Rows(0)("Mev_code")
            Try
                If dsCOM.Tables("MainEvolution").Rows(0)("sendtoper1") = True Then
                    Ch1.Checked = True
                Else
                    Ch1.Checked = False
                End If
            Catch ex As Exception

                Ch1.Checked = False
            End Try
            Try
                If dsCOM.Tables("MainEvolution").Rows(0)("sendtoper2") = True Then
                    Ch2.Checked = True
                Else
                    Ch2.Checked = False
                End If
            Catch ex As Exception

                Ch2.Checked = False
            End Try
            Try
                If dsCOM.Tables("MainEvolution").Rows(0)("sendtoper3") = True Then
                    Ch3.Checked = True
                Else
                    Ch3.Checked = False
                End If
            Catch ex As Exception

                Ch3.Checked = False
            End Try
        Catch ex As Exception
            TextBox5.Text = ""
        End Try
        If TextBox5.Text = "" Then Ch1.Checked = False : Ch2.Checked = False : Ch3.Checked = False
    End Sub
End Class
