Partial Public Class FrmreportEva
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
            Exit Sub
        ElseIf cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
            Exit Sub
        ElseIf Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
            Exit Sub

        End If

        Dim rowProgress(2) As Long
        If strmal = "F&N" Then
            processAckVSTFN()
        ElseIf strmal = "CPL" Or strmal = "VST" Then
            processAckVST()
        ElseIf strmal = "PIGEON" Then
            processAckVSTpig()

        ElseIf strmal = "AKE" Then
            processAKE()

        ElseIf strmal = "NC" Then

            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalNC    Numeric (18, 2)  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add BonusdelNC   float  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try


            'ประเมินทั้งปี และหักคะแนน BONUS
            Dim sql As String
            sql = "select distinct   personid  from  EVP_MainEvolution where  EVP_MainEvolution.yea_id = " & cmbYear.Value & ""
            Try
                ds1.Tables("Cploop1").Clear()
            Catch ex As Exception

            End Try
            Dac.GetDataset(ds1, sql, "Cploop1", False)
            Dim a, b As Double
            b = 0

            rowProgress(0) = 0
            rowProgress(1) = 0
            rowProgress(2) = 0

            rowProgress(0) = ds1.Tables("Cploop1").Rows.Count
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0
            For Each Rowcate As DataRow In ds1.Tables("Cploop1").Rows
                a = 0
                XtraProgressBar1.Visible = True
                GroupBox1.Visible = True

                Dim Avtotal, x2, totalAppNc, postevalREp As Double
                Avtotal = 0
                postevalREp = 0
                x2 = 0
                totalAppNc = 0


                Application.DoEvents()
                rowProgress(1) = rowProgress(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int((rowProgress(1) / rowProgress(0)) * 100)
                    XtraProgressBar1.TextBegin = "คำนวนการประเมินทั้งปีและส่วนโบนัส...   "
                    XtraProgressBar1.BarPerformStep(False)

                End If

                Dim sqlnc As String
                sqlnc = "select distinct   personid  ,Avg(finalpoint) as Aarv from  EVP_MainEvolution where  EVP_MainEvolution.yea_id  = " & cmbYear.Value & " and EVP_MainEvolution.mev_no = '1' and EVP_MainEvolution.personid = " & Rowcate("personid") & "  group by personid "
                Try
                    ds1.Tables("chkCploopComsus").Clear()
                Catch ex As Exception

                End Try

                Try
                    Dac.GetDataset(ds1, sqlnc, "chkCploopComsus", False)
                    totalAppNc = ds1.Tables("chkCploopComsus").Rows(0)("Aarv")
                Catch ex As Exception
                    totalAppNc = 0
                End Try


                Dim sql1 As String
                sql1 = "SELECT  'dd/MMM/yyyy' as _date ,PNT_Behave.BehaveComment," & _
                       "     PNT_Person.PersonID, PNT_Person.FnameT, PNT_Person.LnameT, PNM_BehaveType.BehaveNameT, PNM_BehaveDetail.BehaveDetailT  ," & _
                       "                       PNM_BehaveNote.BehaveNoteNameT, PNT_Behave.BehaveDate" & _
                       " FROM         PNM_BehaveNote RIGHT OUTER JOIN" & _
                       "                      PNT_Behave ON PNM_BehaveNote.BehaveNoteID = PNT_Behave.BehaveNoteID LEFT OUTER JOIN" & _
                       "                      PNM_BehaveType ON PNT_Behave.BehaveTypeID = PNM_BehaveType.BehaveTypeID LEFT OUTER JOIN" & _
                       "                      PNT_Person ON PNT_Behave.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" & _
                       "                      PNM_BehaveDetail ON PNT_Behave.BehaveDetailID = PNM_BehaveDetail.BehaveDetailID" & _
                       " where PNT_Person.PersonID = " & Rowcate("personid") & "  AND (PNT_Behave.BehaveDate >= '" & M_Num.ConvertDate(ccb1.Value) & "' AND PNT_Behave.BehaveDate <='" & M_Num.ConvertDate(ccb2.Value) & "')"

                Try
                    ds1.Tables("Bonusdel").Clear()
                Catch ex As Exception

                End Try
                Dac.GetDataset(ds1, sql1, "Bonusdel", False)
                Try
                    postevalREp = ds1.Tables("Bonusdel").Rows.Count
                Catch ex As Exception
                    postevalREp = 0
                End Try
                'ทำการหักโบนัส
                postevalREp = postevalREp * 0.25

                Try
                    sql = "Update  EVP_MainEvolution set Finalnc = " & totalAppNc & " " & ",BonusdelNC =  " & postevalREp & "  " & _
                     " where yea_id = " & cmbYear.Value & " and  mev_no = 1    and Personid = " & Rowcate("Personid") & "   "


                    cExecute.sqlStr = sql
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    GroupBox1.Visible = False
                    XtraProgressBar1.Visible = False
                    Exit Sub
                End Try
            Next

            MsgBox("คำนวนเรียบร้อย")
            GroupBox1.Visible = False
            XtraProgressBar1.Visible = False
            Button11.Enabled = True
        Else

            Dim mevNo As Integer
            If Not Integer.TryParse(Txtno.Text, mevNo) Then
                MsgBox("กรุณาเลือกข้อมูล!!!")
                Txtno.Focus()
                Exit Sub
            End If

            Dim sql As String = "SELECT   distinct mev_evl,PersonID ,EVP_MainEvolutionBySeftFarmper.mev_evlB,EVP_MainEvolutionBySeftFarmper.mev_evlA  , EVM_SetEvolution.set_s5, EVM_SetEvolution.set_id  " & _
                "FROM         EVM_SetEvolution RIGHT OUTER JOIN" & _
                "                      EVP_MainEvolutionBySeftFarmper ON EVM_SetEvolution.set_id = EVP_MainEvolutionBySeftFarmper.set_id" & _
                " where  EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & " and  EVP_MainEvolutionBySeftFarmper.mev_no = " & Txtno.Text & "  and EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & "  and EVP_MainEvolutionBySeftFarmper.mev_evlA is not null  and EVP_MainEvolutionBySeftFarmper.mev_evlB is not null "

            Try
                ds1.Tables("Cploop1").Clear()
            Catch ex As Exception

            End Try
            Dac.GetDataset(ds1, sql, "Cploop1", False)
            Dim a As Double
            Dim b As Double
            b = 0

            rowProgress(0) = 0
            rowProgress(1) = 0
            rowProgress(2) = 0

            rowProgress(0) = ds1.Tables("Cploop1").Rows.Count
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0
            For Each Rowcate As DataRow In ds1.Tables("Cploop1").Rows
                a = 0
                XtraProgressBar1.Visible = True
                GroupBox1.Visible = True
                Dim Aarv, Barv, ParArv As Double
                ParArv = 0
                Barv = 0
                Dim totalA As Double = 0
                Aarv = 0


                Application.DoEvents()
                rowProgress(1) = rowProgress(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int((rowProgress(1) / rowProgress(0)) * 100)
                    XtraProgressBar1.TextBegin = "คำนวนการประเมินApprisal...   "
                    XtraProgressBar1.BarPerformStep(False)

                End If

                Dim AarvSt As String
                AarvSt = "SELECT   distinct      (  sum(mev_sumpointA* hes_weigth) *EVM_SetEvolution.set_s5  / sum(hes_point* hes_weigth)) as Aarv" & _
                                                                            " ,   (  sum(mev_sumpointB* hes_weigth) * EVM_SetEvolution.set_s5  / sum(hes_point* hes_weigth)) as Barv  " & _
                                                                              " , mev_evl,PersonID ,EVP_MainEvolutionBySeftFarmper.mev_evlB,EVP_MainEvolutionBySeftFarmper.mev_evlA  , EVM_SetEvolution.set_s5, EVM_SetEvolution.set_id  " & _
                                    "FROM         EVM_SetEvolution RIGHT OUTER JOIN" & _
                                    "                      EVP_MainEvolutionBySeftFarmper ON EVM_SetEvolution.set_id = EVP_MainEvolutionBySeftFarmper.set_id" & _
                                    " where  EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & " and  EVP_MainEvolutionBySeftFarmper.mev_no = " & Txtno.Text & "  and EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & "  and EVP_MainEvolutionBySeftFarmper.mev_evlA is not null  and EVP_MainEvolutionBySeftFarmper.mev_evlB is not null " & _
                                    " and EVP_MainEvolutionBySeftFarmper.mev_evlA = " & Rowcate("mev_evlA") & "   and EVP_MainEvolutionBySeftFarmper.Personid = " & Rowcate("Personid") & "   and EVP_MainEvolutionBySeftFarmper.mev_evl = " & Rowcate("mev_evl") & "  and EVP_MainEvolutionBySeftFarmper.Set_id = " & Rowcate("Set_id") & " group by mev_evl,PersonID ,EVP_MainEvolutionBySeftFarmper.mev_evlB,EVP_MainEvolutionBySeftFarmper.mev_evlA  , EVM_SetEvolution.set_s5, EVM_SetEvolution.set_id    "
                Try
                    ds1.Tables("chkCploopComsus").Clear()
                Catch ex As Exception

                End Try

                Try
                    Dac.GetDataset(ds1, AarvSt, "chkCploopComsus", False)
                    Aarv = ds1.Tables("chkCploopComsus").Rows(0)("Aarv")
                Catch ex As Exception
                    Aarv = 0
                End Try

                Try
                    Barv = ds1.Tables("chkCploopComsus").Rows(0)("Barv")
                Catch ex As Exception
                    Barv = 0
                End Try

                Try
                    sql = "Update  EVP_MainEvolution set beforekatapart1 = " & Aarv & " " & ",beforekatapart2 =  " & Barv & "  " & _
                     " where yea_id = " & cmbYear.Value & " and  mev_no = " & Txtno.Text & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowcate("Personid") & "   and mev_evl = " & Rowcate("mev_evl") & "  and Set_id = " & Rowcate("Set_id") & " "


                    cExecute.sqlStr = sql
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    GroupBox1.Visible = False
                    XtraProgressBar1.Visible = False
                    Exit Sub
                End Try

            Next

            'admin360
            Dim sqlA360 As String = "SELECT   distinct mev_evl,PersonID ,EVP_MainEvolutionBySeftFarmpo.mev_evlD ,EVP_MainEvolutionBySeftFarmpo.mev_evlC  ,EVP_MainEvolutionBySeftFarmpo.mev_evlB,EVP_MainEvolutionBySeftFarmpo.mev_evlA  , EVM_SetEvolution.set_s6, EVM_SetEvolution.set_id  " & _
              "FROM         EVM_SetEvolution RIGHT OUTER JOIN" & _
              "                      EVP_MainEvolutionBySeftFarmpo ON EVM_SetEvolution.set_id = EVP_MainEvolutionBySeftFarmpo.set_id" & _
              " where  EVP_MainEvolutionBySeftFarmpo.yea_id = " & cmbYear.Value & " and  EVP_MainEvolutionBySeftFarmpo.mev_no = " & Txtno.Text & "  and EVP_MainEvolutionBySeftFarmpo.mon_id = " & ccmMonth.Value & "  and EVP_MainEvolutionBySeftFarmpo.mev_evlA is not null  and EVP_MainEvolutionBySeftFarmpo.mev_evlB is not null  and EVP_MainEvolutionBySeftFarmpo.mev_evlC is not null   and EVP_MainEvolutionBySeftFarmpo.mev_evlD is not null"

            Try
                ds1.Tables("Cploop1").Clear()
            Catch ex As Exception

            End Try
            Dac.GetDataset(ds1, sqlA360, "Cploop1", False)
            b = 0

            rowProgress(0) = 0
            rowProgress(1) = 0
            rowProgress(2) = 0

            rowProgress(0) = ds1.Tables("Cploop1").Rows.Count
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0
            For Each Rowcate As DataRow In ds1.Tables("Cploop1").Rows
                a = 0
                XtraProgressBar1.Visible = True
                GroupBox1.Visible = True
                Dim Aarv, Barv, ParArv, Carv, Darv, Seftarv As Double
                ParArv = 0
                Barv = 0
                Carv = 0
                Aarv = 0


                Application.DoEvents()
                rowProgress(1) = rowProgress(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int((rowProgress(1) / rowProgress(0)) * 100)
                    XtraProgressBar1.TextBegin = "คำนวนการประเมิน360...   "
                    XtraProgressBar1.BarPerformStep(False)

                End If

                Dim AarvSt As String
                AarvSt = "SELECT   distinct      (  sum(mev_sumpointA* hes_weigth) *EVM_SetEvolution.set_s6  / sum(hes_point* hes_weigth)) as Aarv" & _
                                                                            " ,   (  sum(mev_sumpointB* hes_weigth) * EVM_SetEvolution.set_s6  / sum(hes_point* hes_weigth)) as Barv  " & _
                                                                              ",   (  sum(mev_sumpointC* hes_weigth) * EVM_SetEvolution.set_s6  / sum(hes_point* hes_weigth)) as Carv" & _
                                                                          " ,      (  sum(mev_sumpointD* hes_weigth) * EVM_SetEvolution.set_s6  / sum(hes_point* hes_weigth)) as Darv" & _
                                                                          " ,    (  sum(hes_pointself* hes_weigth) * EVM_SetEvolution.set_s6  / sum(hes_point* hes_weigth)) as Seftarv  " & _
                                                                              ", mev_evl,PersonID ,EVP_MainEvolutionBySeftFarmpo.mev_evlB,EVP_MainEvolutionBySeftFarmpo.mev_evlA  , EVM_SetEvolution.set_s5, EVM_SetEvolution.set_id  " & _
                                    "FROM         EVM_SetEvolution RIGHT OUTER JOIN" & _
                                    "                      EVP_MainEvolutionBySeftFarmpo ON EVM_SetEvolution.set_id = EVP_MainEvolutionBySeftFarmpo.set_id" & _
                                    " where  EVP_MainEvolutionBySeftFarmpo.yea_id = " & cmbYear.Value & " and  EVP_MainEvolutionBySeftFarmpo.mev_no = " & Txtno.Text & "  and EVP_MainEvolutionBySeftFarmpo.mon_id = " & ccmMonth.Value & "  and EVP_MainEvolutionBySeftFarmpo.mev_evlA is not null  and EVP_MainEvolutionBySeftFarmpo.mev_evlB is not null " & _
                                    " and EVP_MainEvolutionBySeftFarmpo.mev_evlA = " & Rowcate("mev_evlA") & "   and EVP_MainEvolutionBySeftFarmpo.Personid = " & Rowcate("Personid") & "   and EVP_MainEvolutionBySeftFarmpo.mev_evl = " & Rowcate("mev_evl") & "  and EVP_MainEvolutionBySeftFarmpo.Set_id = " & Rowcate("Set_id") & " group by mev_evl,PersonID ,EVP_MainEvolutionBySeftFarmpo.mev_evlB,EVP_MainEvolutionBySeftFarmpo.mev_evlA  , EVM_SetEvolution.set_s5, EVM_SetEvolution.set_id ,  EVM_SetEvolution.set_s6   "
                Try
                    ds1.Tables("chkCploopComsus").Clear()
                Catch ex As Exception

                End Try

                Try
                    Dac.GetDataset(ds1, AarvSt, "chkCploopComsus", False)
                    Aarv = ds1.Tables("chkCploopComsus").Rows(0)("Aarv")
                Catch ex As Exception
                    Aarv = 0
                End Try

                Try
                    Barv = ds1.Tables("chkCploopComsus").Rows(0)("Barv")
                Catch ex As Exception
                    Barv = 0
                End Try

                Try
                    Carv = ds1.Tables("chkCploopComsus").Rows(0)("Carv")
                Catch ex As Exception
                    Carv = 0
                End Try

                Try
                    Darv = ds1.Tables("chkCploopComsus").Rows(0)("Darv")
                Catch ex As Exception
                    Darv = 0
                End Try

                Try
                    Seftarv = ds1.Tables("chkCploopComsus").Rows(0)("Seftarv")
                Catch ex As Exception
                    Seftarv = 0
                End Try

                Try
                    sql = "Update  EVP_MainEvolution set beforekatapart3 = " & Aarv & " " & ",beforekatapart4 =  " & Barv & "  " & _
                     " ,beforekatapart5 =  " & Carv & "  " & ",beforekatapart6 =  " & Darv & "      " & ",mev_BTotal =  " & Seftarv & "     where yea_id = " & cmbYear.Value & " and  mev_no = " & Txtno.Text & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & Rowcate("Personid") & "   and mev_evl = " & Rowcate("mev_evl") & "  and Set_id = " & Rowcate("Set_id") & " "


                    cExecute.sqlStr = sql
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    GroupBox1.Visible = False
                    XtraProgressBar1.Visible = False
                    Exit Sub
                End Try

            Next

            MsgBox("คำนวนเรียบร้อย")
            GroupBox1.Visible = False
            XtraProgressBar1.Visible = False
            Button11.Enabled = True

        End If

    End Sub

End Class
