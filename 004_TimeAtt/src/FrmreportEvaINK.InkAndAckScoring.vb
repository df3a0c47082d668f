Partial Public Class FrmreportEvaINK
    Inherits System.Windows.Forms.Form

    Private Function MevNoValue() As String
        Return Decimal.Parse(Txtno.Text.Trim(), System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

#Region "processink"

    Private Sub processink()
        Dim dr As DataRow
        Dim errMsg As String = ""
        Dim sumpoint As Double
        Dim nMax As Double
        Dim nCount(2) As Long
        Dim sSQLCommand As String

        Dim sMevNo As String = MevNoValue()
        sSQLCommand = "SELECT   distinct mev_evl,PersonID ,mev_code,Bonuspoint, Set_id   , Roundink1  , Finalpoint   FROM         EVP_MainEvolution  where  yea_id = " & Me.cmbYear.Value & " and mev_no = " & sMevNo & "  and mon_id = " & Me.ccmMonth.Value & "    "
        Try
            Me.ds1.Tables("Cploop1").Clear()
        Catch ex As Exception

        End Try
        Me.dac.GetDataset(ds1, sSQLCommand, "Cploop1", False)


        sumpoint = 0
        nCount(0) = 0
        nCount(1) = 0
        nCount(2) = 0
        nCount(0) = ds1.Tables("Cploop1").Rows.Count
        Me.XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0

        For Each dr In ds1.Tables("Cploop1").Rows
            sumpoint = 0
            Me.XtraProgressBar1.Visible = True
            Me.GroupBox1.Visible = True
            Dim RoundInk1 = 0.0
            Dim Roundink3 = 0.0
            Dim Roundink2 = 0.0
            Dim Finalpoint = 0.0
            Application.DoEvents()
            nCount(1) = nCount(1) + 1
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then

                Me.XtraProgressBar1.BarValue = Int((nCount(1) / nCount(0)) * 100)
                Me.XtraProgressBar1.TextBegin = "คำนวนการประเมินApprisal...   "
                Me.XtraProgressBar1.BarPerformStep(False)
            End If

            Dim sSQLCommandEv As String
            sSQLCommandEv = "SELECT   distinct      (  sum(mev_sumpointA* hes_weigth) *EVM_SetEvolution.set_s5  / sum(hes_point* hes_weigth)) as Aarv ,   (  sum(mev_sumpointB* hes_weigth) * EVM_SetEvolution.set_s5  / sum(hes_point* hes_weigth)) as Barv   , mev_evl,PersonID ,EVP_MainEvolutionBySeftFarmper.mev_evlB,EVP_MainEvolutionBySeftFarmper.mev_evlA  , EVM_SetEvolution.set_s5, EVM_SetEvolution.set_id  FROM         EVM_SetEvolution RIGHT OUTER JOIN                      EVP_MainEvolutionBySeftFarmper ON EVM_SetEvolution.set_id = EVP_MainEvolutionBySeftFarmper.set_id where  EVP_MainEvolutionBySeftFarmper.yea_id = " & Me.cmbYear.Value & " and  EVP_MainEvolutionBySeftFarmper.mev_no = " & sMevNo & "  and EVP_MainEvolutionBySeftFarmper.mon_id = " & Me.ccmMonth.Value & "  and EVP_MainEvolutionBySeftFarmper.mev_evlA is not null  and EVP_MainEvolutionBySeftFarmper.mev_evlB is not null  and EVP_MainEvolutionBySeftFarmper.Personid = " & dr.Item("Personid") & "   and EVP_MainEvolutionBySeftFarmper.mev_evl = " & dr.Item("mev_evl") & "  and EVP_MainEvolutionBySeftFarmper.Set_id = " & dr.Item("Set_id") & " group by mev_evl,PersonID ,EVP_MainEvolutionBySeftFarmper.mev_evlB,EVP_MainEvolutionBySeftFarmper.mev_evlA  , EVM_SetEvolution.set_s5, EVM_SetEvolution.set_id    "
            Try
                Me.ds1.Tables("chkCploopComsus").Clear()
            Catch ex As Exception

            End Try
            Dim Aarv = 0.0
            Dim Finalpoint1 As Double
            Dim Barv = 0.0
            Try

                Me.dac.GetDataset(ds1, sSQLCommandEv, "chkCploopComsus", False)
                Aarv = ds1.Tables("chkCploopComsus").Rows(0).Item("Aarv")

            Catch ex As Exception
                Aarv = 0
            End Try

            Try
                Barv = ds1.Tables("chkCploopComsus").Rows(0).Item("Barv")
            Catch ex As Exception
                Barv = 0
            End Try

            Dim sSQLCommand1 As String
            Try
                sSQLCommand1 = "Update  EVP_MainEvolution set FinalPointINK = " & Aarv & " ,TimeDeINK =  " & Barv & "   where yea_id = " & Me.cmbYear.Value & " and  mev_no = " & sMevNo & "  and mon_id = " & Me.ccmMonth.Value & "   and Personid = " & dr.Item("Personid") & "   and mev_evl = " & dr.Item("mev_evl") & "  and Set_id = " & dr.Item("Set_id") & " "
                ModulClass.cExecute.sqlStr = sSQLCommand1
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                errMsg = ex.Message
            End Try
        Next

        If errMsg = "" Then MsgBox("คำนวนเรียบร้อย") Else MsgBox(errMsg)
        Me.GroupBox1.Visible = False
        Me.XtraProgressBar1.Visible = False
        Button11.Enabled = True

    End Sub

#End Region

#Region "processAck"

#Region "processAck"

    Private Sub processAck()
        Dim dr As DataRow
        Dim sumpoint As Double
        Dim nMax As Double
        Dim nCount(2) As Long

        Dim sSQLCommand As String

        Dim sMevNo As String = MevNoValue()
        sSQLCommand = "SELECT   distinct mev_evl,PersonID ,mev_code, Finalpoint ,set_id ,yea_id,mev_no,mon_id FROM         EVP_MainEvolution  where  yea_id = " & Me.cmbYear.Value & " and mev_no = " & sMevNo & "  and mon_id = " & Me.ccmMonth.Value & "    "
        Try
            Me.ds1.Tables("Cploop1").Clear()
        Catch ex As Exception

        End Try
        Me.dac.GetDataset(ds1, sSQLCommand, "Cploop1", False)


        sumpoint = 0
        nCount(0) = 0
        nCount(1) = 0
        nCount(2) = 0
        nCount(0) = ds1.Tables("Cploop1").Rows.Count
        Me.XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0

        For Each dr In ds1.Tables("Cploop1").Rows
            sumpoint = 0
            Me.XtraProgressBar1.Visible = True
            Me.GroupBox1.Visible = True
            Dim RoundInk1 = 0.0
            Dim Roundink3 = 0.0
            Dim Roundink2 = 0.0
            Dim Finalpoint = 0.0

            Application.DoEvents()
            nCount(1) = nCount(1) + 1
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then

                Me.XtraProgressBar1.BarValue = Int((nCount(1) / nCount(0)) * 100)
                Me.XtraProgressBar1.TextBegin = "คำนวนการประเมินApprisal...   "
                Me.XtraProgressBar1.BarPerformStep(False)
            End If

            Dim Aarv = 0.0
            Dim Finalpoint1 = 0.0
            Dim sSQLCommandSeaf As String
            If CheckBox2.Checked = True Then
                sSQLCommandSeaf = "SELECT   distinct  Finalpoint ,Grade_name    FROM         EVP_MainEvolution  where  EVP_MainEvolution.yea_id = " & Me.cmbYear.Value & " and  EVP_MainEvolution.mev_no = " & sMevNo & "  and EVP_MainEvolution.mon_id <> " & Me.ccmMonth.Value & "    and EVP_MainEvolution.personid = " & dr.Item("personid") & "   "

            Else
                sSQLCommandSeaf = "SELECT   distinct  Finalpoint , Grade_name   FROM         EVP_MainEvolution  where  EVP_MainEvolution.yea_id = " & Me.cmbYear.Value & " and  EVP_MainEvolution.mev_no = " & sMevNo & "  and EVP_MainEvolution.mon_id <> " & Me.ccmMonth.Value & "  and  EVP_MainEvolution.mev_evl = " & dr.Item("mev_evl") & "  and EVP_MainEvolution.Set_id = " & dr.Item("Set_id") & "    and EVP_MainEvolution.personid = " & dr.Item("personid") & "   "

            End If

            Try
                Me.ds1.Tables("chkCploopComsus").Clear()
            Catch ex As Exception

            End Try
            Try
                Me.dac.GetDataset(ds1, sSQLCommandSeaf, "chkCploopComsus", False)
                Aarv = ds1.Tables("chkCploopComsus").Rows(0).Item("Finalpoint")
                If Aarv = 0 Then
                Else
                    Finalpoint1 = ds1.Tables("chkCploopComsus").Rows(0).Item("Finalpoint")
                    Aarv = Val(Aarv) + Val(dr.Item("Finalpoint"))
                    Aarv = Aarv / 2
                End If
            Catch ex As Exception
                Aarv = 0
            End Try

            If Aarv = 0 Then
                Try
                    Dim sSQLCommand2 As String
                    sSQLCommand2 = "Update  EVP_MainEvolution set FinalPointACK = " & Aarv & "  ,GradeAck ='ไม่มีคะแนนประเมินรอบแรก'   where yea_id = " & Me.cmbYear.Value & " and  mev_no = " & sMevNo & "  and mon_id = " & Me.ccmMonth.Value & "   and Personid = " & dr.Item("Personid") & "   and mev_evl = " & dr.Item("mev_evl") & "  and Set_id = " & dr.Item("Set_id") & " "
                    ModulClass.cExecute.sqlStr = sSQLCommand2
                    ModulClass.cExecute.cmdConnection()
                    ModulClass.cExecute.Transaction()
                    ModulClass.cExecute.ExecuteNonQuery()
                    ModulClass.cExecute.Commit()

                Catch ex As Exception

                End Try
            Else


                Dim ashetgrader As New ArrayList()
                Dim Grade_name As String = ""
                For Each dais As DataRow In dschk.Tables("EVM_Grade").Rows

                    Dim sdate As Integer = CInt(dais("gde_startpoint"))
                    Dim edate As Integer = CInt(dais("gde_endpoint"))
                    If Aarv >= sdate And Aarv < edate + 1 Then
                        Grade_name = CStr(dais("gde_name"))

                        Exit For
                    End If
                Next
                Try
                    Dim sSQLCommand1 As String
                    sSQLCommand1 = "Update  EVP_MainEvolution set FinalPointACK1 = " & Finalpoint1 & "  , Grader1 = '" & ds1.Tables("chkCploopComsus").Rows(0).Item("Grade_name") & "'     , FinalPointACK = " & Aarv & "  ,GradeAck   = '" & Grade_name & "'   where yea_id = " & Me.cmbYear.Value & " and  mev_no = " & sMevNo & "  and mon_id = " & Me.ccmMonth.Value & "   and Personid = " & dr.Item("Personid") & "   and mev_evl = " & dr.Item("mev_evl") & "  and Set_id = " & dr.Item("Set_id") & " "
                    ModulClass.cExecute.sqlStr = sSQLCommand1
                    ModulClass.cExecute.cmdConnection()
                    ModulClass.cExecute.Transaction()
                    ModulClass.cExecute.ExecuteNonQuery()
                    ModulClass.cExecute.Commit()

                Catch ex As Exception

                End Try
            End If
        Next

        MsgBox("คำนวนเรียบร้อย")
        Me.GroupBox1.Visible = False
        Me.XtraProgressBar1.Visible = False
        Button11.Enabled = True

    End Sub

#End Region

#End Region

End Class
