Imports ProgressBar_Wait
Imports System.IO
Imports System.Net.Mail
Imports System.Data.OleDb
Imports System.Data
Imports System.Windows.Forms
Partial Public Class FrmSendmailGARDEDEX
    Inherits System.Windows.Forms.Form

    Friend WithEvents numPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSSL As System.Windows.Forms.CheckBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox

    Sub save()
        Try

            If System.IO.File.Exists(Application.StartupPath & "\ConfigSendmail.txt") Then
                System.IO.File.Delete(Application.StartupPath & "\ConfigSendmail.txt")
            End If
        Catch ex As Exception
        End Try


        Dim writer As New System.IO.StreamWriter(New System.IO.FileStream(Application.StartupPath & "\ConfigSendmail.txt", System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read))
        writer.WriteLine(Me.txtHost.Text)
        writer.WriteLine(Me.txtUsername.Text)
        writer.WriteLine(Me.txtPassword.Text)
        If Me.chkSSL.Checked = False Then
            writer.WriteLine("0")
        Else
            writer.WriteLine("1")
        End If
        writer.WriteLine(Me.numPort.Text)
        writer.Close()
        MessageBox.Show(TMsg.การติดตั้งค่า & TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ)

    End Sub

    Private Sub BSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        save()

    End Sub


    Private Sub Evadata()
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
        Dim evaNo As String = Txtno.Text.Replace("'", "''")
        Dim sqlSTR As String
        If CheckBox2.Checked = True Then

            GridEX4.RootTable.Columns(5).Caption = "ส่งEmailแจ้งผู้ประเมินตัวเอง"
            sqlSTR = "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                     " PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                     " EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN " & _
                     " EVM_PersonEvaluation LEFT OUTER JOIN " & _
                      "EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON " & _
                      " PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN " & _
                      "EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                      "PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                      "PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN " & _
                      "PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID WHERE    EVM_SetEvolution.set_name is not null and   (EVM_PersonEvaluation.PersonID NOT IN " & _
                         " (SELECT     PersonID " & _
                           " FROM          EVP_MainEvolution " & _
                          " WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.finalpointself IS not NULl) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl                          FROM          EVP_MainEvolution " & _
                                      " WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.finalpointself IS not NULl)    )" & _
                                      "ORDER BY autoid"


            txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินตัวเอง"

        Else
            If LoginTime.TypeProcess = TypeN.GARDEDEX Then

                sqlSTR = "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                " PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                " EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                                                        " PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID RIGHT OUTER JOIN " & _
                                                         " EVM_SetEvolution RIGHT OUTER JOIN " & _
                                                         " PNT_Person LEFT OUTER JOIN " & _
                                                         " PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " & _
                                                         " EVM_PersonEvaluation LEFT OUTER JOIN " & _
                                                          " EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON " & _
                                                         " EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID WHERE    EVM_SetEvolution.set_name is not null and   PNT_Person_1.PersonCode is not null    and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1)   and   (EVM_PersonEvaluation.PersonID NOT IN  " & _
                           " (SELECT     PersonID " & _
                             " FROM          EVP_MainEvolution " & _
                            " WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & cmbYear.Value & ")) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl                          FROM          EVP_MainEvolution" & _
                                        " WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & cmbYear.Value & "))    )ORDER BY autoid"

                txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"
            Else

                sqlSTR = "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                         " PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                         " EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                                                 " PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID RIGHT OUTER JOIN " & _
                                                  " EVM_SetEvolution RIGHT OUTER JOIN " & _
                                                  " PNT_Person LEFT OUTER JOIN " & _
                                                  " PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " & _
                                                  " EVM_PersonEvaluation LEFT OUTER JOIN " & _
                                                   " EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON " & _
                                                  " EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID WHERE    EVM_SetEvolution.set_name is not null and   (EVM_PersonEvaluation.PersonID NOT IN " & _
                             " (SELECT     PersonID " & _
                               " FROM          EVP_MainEvolution " & _
                              " WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & cmbYear.Value & ")) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl                          FROM          EVP_MainEvolution " & _
                                          " WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & cmbYear.Value & "))    )" & _
                                          "ORDER BY autoid"

                txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"

            End If
            If CheckBox3.Checked = True Then
                sqlSTR = "SELECT DISTINCT                       PNT_Person_2.PersonCode, PNT_Person_2.PersonCode AS PersonCodeEMP, " & _
                          "     PNT_Person_2.FnameT + '  ' + PNT_Person_2.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                          "     PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                          "     EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, PNT_PersonDetail.Email FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                          "     PNM_Cmb2 AS PNM_Cmb2_1 ON PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID RIGHT OUTER JOIN " & _
                          "     EVM_SetEvolution RIGHT OUTER JOIN " & _
                          "     EVM_GroupDetail RIGHT OUTER JOIN " & _
                          "     PNT_PersonDetail RIGHT OUTER JOIN " & _
                          "     PNM_Cmb2 RIGHT OUTER JOIN " & _
                          "     PNT_Person ON PNM_Cmb2.Cmb2ID = PNT_Person.Cmb2ID RIGHT OUTER JOIN " & _
                          "     PNT_PersonDetail AS PNT_PersonDetail_1 RIGHT OUTER JOIN " & _
                          "     EVM_PersonEvaluation LEFT OUTER JOIN " & _
                          "     PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.PersonID = PNT_Person_2.PersonID ON " & _
                          "     PNT_PersonDetail_1.PersonID = EVM_PersonEvaluation.PersonID ON PNT_Person.PersonID = EVM_PersonEvaluation.per1 ON " & _
                          "     PNT_PersonDetail.PersonID = EVM_PersonEvaluation.per1 ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON " & _
                          "     EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.per1 WHERE     (EVM_SetEvolution.set_name IS NOT NULL) and  " & _
                                              "   PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT is not null AND (EVM_PersonEvaluation.personid " & _
                          "     NOT IN" & _
                          "         (SELECT     PersonID " & _
                          "           FROM          EVP_MainEvolution " & _
                          "          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & cmbYear.Value & ")  and finalpointp1 is not  null) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl " & _
                                                        " FROM          EVP_MainEvolution " & _
                                                         " WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & cmbYear.Value & ")  and finalpointp1 is not  null)    )" & _
                                                         "ORDER BY autoid"

                txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"
            ElseIf CheckBox4.Checked = True Then
                sqlSTR = "SELECT DISTINCT                       PNT_Person_2.PersonCode, PNT_Person_2.PersonCode AS PersonCodeEMP, " & _
                            "     PNT_Person_2.FnameT + '  ' + PNT_Person_2.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                            "     PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                            "     EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, PNT_PersonDetail.Email FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                            "     PNM_Cmb2 AS PNM_Cmb2_1 ON PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID RIGHT OUTER JOIN " & _
                            "     EVM_SetEvolution RIGHT OUTER JOIN " & _
                            "     EVM_GroupDetail RIGHT OUTER JOIN " & _
                            "     PNT_PersonDetail RIGHT OUTER JOIN " & _
                            "     PNM_Cmb2 RIGHT OUTER JOIN " & _
                            "     PNT_Person ON PNM_Cmb2.Cmb2ID = PNT_Person.Cmb2ID RIGHT OUTER JOIN " & _
                            "     PNT_PersonDetail AS PNT_PersonDetail_1 RIGHT OUTER JOIN " & _
                            "     EVM_PersonEvaluation LEFT OUTER JOIN " & _
                            "     PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.PersonID = PNT_Person_2.PersonID ON " & _
                            "     PNT_PersonDetail_1.PersonID = EVM_PersonEvaluation.PersonID ON PNT_Person.PersonID = EVM_PersonEvaluation.per2 ON " & _
                            "     PNT_PersonDetail.PersonID = EVM_PersonEvaluation.per2 ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON " & _
                            "     EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.per2 WHERE     (EVM_SetEvolution.set_name IS NOT NULL) and  " & _
                                                "   PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT is not null AND (EVM_PersonEvaluation.personid " & _
                            "     NOT IN" & _
                            "         (SELECT     PersonID " & _
                            "           FROM          EVP_MainEvolution " & _
                            "          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & cmbYear.Value & ")  and finalpointp2 is not  null) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl " & _
                                                          " FROM          EVP_MainEvolution " & _
                                                           " WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & cmbYear.Value & ")  and finalpointp2 is not  null)    )" & _
                                                           "ORDER BY autoid"

                txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"
            ElseIf CheckBox5.Checked = True Then
                sqlSTR = "SELECT DISTINCT                       PNT_Person_2.PersonCode, PNT_Person_2.PersonCode AS PersonCodeEMP, " & _
                            "     PNT_Person_2.FnameT + '  ' + PNT_Person_2.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                            "     PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                            "     EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, PNT_PersonDetail.Email FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                            "     PNM_Cmb2 AS PNM_Cmb2_1 ON PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID RIGHT OUTER JOIN " & _
                            "     EVM_SetEvolution RIGHT OUTER JOIN " & _
                            "     EVM_GroupDetail RIGHT OUTER JOIN " & _
                            "     PNT_PersonDetail RIGHT OUTER JOIN " & _
                            "     PNM_Cmb2 RIGHT OUTER JOIN " & _
                            "     PNT_Person ON PNM_Cmb2.Cmb2ID = PNT_Person.Cmb2ID RIGHT OUTER JOIN " & _
                            "     PNT_PersonDetail AS PNT_PersonDetail_1 RIGHT OUTER JOIN " & _
                            "     EVM_PersonEvaluation LEFT OUTER JOIN " & _
                            "     PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.PersonID = PNT_Person_2.PersonID ON " & _
                            "     PNT_PersonDetail_1.PersonID = EVM_PersonEvaluation.PersonID ON PNT_Person.PersonID = EVM_PersonEvaluation.per3 ON " & _
                            "     PNT_PersonDetail.PersonID = EVM_PersonEvaluation.per3 ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON " & _
                            "     EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.per3 WHERE     (EVM_SetEvolution.set_name IS NOT NULL) and  " & _
                                                "   PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT is not null AND (EVM_PersonEvaluation.personid " & _
                            "     NOT IN" & _
                            "         (SELECT     PersonID " & _
                            "           FROM          EVP_MainEvolution " & _
                            "          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & cmbYear.Value & ")  and finalpointp3 is not  null) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl " & _
                                                            " FROM          EVP_MainEvolution " & _
                                                              " WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & cmbYear.Value & ")  and finalpointp3 is not  null)    )" & _
                                                              "ORDER BY autoid"

                txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"
            Else

            End If
        End If

        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try

        da_Table.GetDataset(ds_Table, sqlSTR, "Person", False)
        GridEX4.DataSource = ds_Table.Tables("Person")

    End Sub

    Private Sub year()
        sqlStr = "select distinct yea_id ,yea_nameT from EVM_Year order by yea_nameT desc "

        da.GetDataset(ds, sqlStr, "year1", False)
        cmbYear.SetDataBinding(ds, "year1")

    End Sub
    Private Sub mon()
        sqlStr = "select distinct mon_id ,mon_nameT from EVM_month order by mon_nameT desc "

        da.GetDataset(ds, sqlStr, "mon", False)
        ccmMonth.SetDataBinding(ds, "mon")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Evadata()
    End Sub

    Private Sub Button4_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If Button4.Text = ">>" Then
            Me.Width = 790
            Me.Height = 372
            Button4.Text = "<<"
        Else
            Me.Width = 560
            Me.Height = 372
            Button4.Text = ">>"
        End If

    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New FrmSetemailRB

        frm.ShowDialog()
    End Sub
    Private Sub getmev()
        sqlStr = "select distinct mev_code  from EVP_MainEvolution order by mev_code"
        Try
            ds.Tables("N").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sqlStr, "N", False)
        MultiColumnCombo1.SetDataBinding(ds, "N")
        MultiColumnCombo2.SetDataBinding(ds, "N")
    End Sub
End Class
