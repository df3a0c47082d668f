Imports System.Object
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports System.Math

Partial Public Class FrmreportEvaINK
    Inherits System.Windows.Forms.Form

    Dim misazo3 As Double

    Private Sub processAfteru()


        Dim loopc, loopbf, loopempno, loopevl, loopevlbf As Double
        Dim sqlStr As String
        Dim sqlChk As String
        Dim rec As Integer
        Dim x, y, yread As Integer
        Dim namcp As String
        Dim expath As String
        Dim chk As Boolean
        Dim chk1 As Boolean
        Dim esc As Boolean
        Dim pbar As Double
        Dim loopcount(2) As Long
        '*********set prGress bar value ทุกครั้ง
        sqlStr = "SELECT   distinct mev_evl,PersonID ,mev_code, Finalpoint ,set_id ,yea_id,mev_no,mon_id" _
             & " FROM         EVP_MainEvolution " _
             & " where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & "  and mon_id = " _
            & ccmMonth.Value & "    "

        Try
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception

        End Try

        dac.GetDataset(ds1, sqlStr, "Cploop1", False)

        loopc = 0
        loopcount(0) = 0 : loopcount(1) = 0 : loopcount(2) = 0
        loopcount(0) = ds1.Tables("Cploop1").Rows.Count
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0
        For Each dr As DataRow In ds1.Tables("Cploop1").Rows
            loopc = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True
            Dim mothreport As Double
            Dim mothgrade As Double
            Dim ApprisalName As Double
            Dim Finalpointfor As Double
            Dim Finalpoint As Double
            Finalpoint = 0
            mothgrade = 0
            mothreport = 0

            ApprisalName = 0
            Application.DoEvents()
            loopcount(1) += 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(loopcount(1) / loopcount(0) * 100)
                XtraProgressBar1.TextBegin = "คำนวนการประเมินApprisal...   "
                XtraProgressBar1.BarPerformStep(False)
            End If

            Finalpointfor = 0
            If CheckBox2.Checked = True Then
                sqlChk = "SELECT   distinct  finalpointp1" & _
                    "   FROM         EVP_MainEvolution " & _
                    " where  EVP_MainEvolution.yea_id = " & cmbYear.Value & " and  EVP_MainEvolution.mev_no = " & Val(Txtno.Text) & "  and EVP_MainEvolution.mon_id = " _
                    & ccmMonth.Value & "    and EVP_MainEvolution.personid = " & dr!personid & "   "
            Else
                sqlChk = "SELECT   distinct  finalpointp1" & _
                    "   FROM         EVP_MainEvolution " & _
                    " where  EVP_MainEvolution.yea_id = " & cmbYear.Value & " and  EVP_MainEvolution.mev_no = " & Val(Txtno.Text) & "  and EVP_MainEvolution.mon_id = " _
                    & ccmMonth.Value & "  and  EVP_MainEvolution.mev_evl = " & dr!mev_evl & "  and EVP_MainEvolution.Set_id = " & dr!Set_id & "" & _
                    "    and EVP_MainEvolution.personid = " & dr!personid & "   "
            End If
            Try
                ds1.Tables("chkCploopComsus").Clear()
            Catch ex As Exception

            End Try

            Try
                dac.GetDataset(ds1, sqlChk, "chkCploopComsus", False)
                Finalpoint = ds1.Tables("chkCploopComsus").Rows(0).Item("finalpointp1")
                If Finalpoint = 0 Then

                Else
                    Finalpointfor = ds1.Tables("chkCploopComsus").Rows(0).Item("finalpointp1")
                    Finalpoint = Val(Finalpoint) + (Val(dr!Finalpoint))
                    Finalpoint = Finalpoint / 2
                End If
            Catch ex As Exception
                Finalpoint = 0
            End Try

            If Finalpoint = 0 Then

                Try
                    sqlStr = "Update  EVP_MainEvolution set FinalPointACK = " & Finalpoint & "  ,GradeAck =''   where yea_id = " & cmbYear.Value _
                          & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr!Personid & "   and mev_evl = " & dr!mev_evl & "  and Set_id = " & dr!Set_id & " "
                    cExecute.sqlStr = sqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    esc = True
                    Exit For
                End Try
            Else
                Dim str_date As New ArrayList
                Dim txtmothgrade1 As String = ""
                'get grade
                Dim bandEnd As Integer
                Dim bandStart As Integer
                For Each drgrade As DataRow In dschk.Tables("EVM_Grade").Rows
                    bandStart = drgrade!gde_startpoint
                    bandEnd = drgrade!gde_endpoint
                    If Finalpoint >= bandStart And Finalpoint < bandEnd + 1 Then
                        txtmothgrade1 = drgrade!gde_name
                        Exit For
                    End If
                Next
                Try
                    sqlStr = "Update  EVP_MainEvolution set FinalPointACK1 = " & Finalpointfor & "       , FinalPointACK = " & Finalpoint & "  ,GradeAck   = '" & txtmothgrade1 & "'   where yea_id = " & cmbYear.Value _
                          & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr!Personid & "   and mev_evl = " & dr!mev_evl & "  and Set_id = " & dr!Set_id & " "
                    cExecute.sqlStr = sqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    esc = True
                    Exit For
                End Try
            End If

        Next

        If Not esc Then MsgBox("คำนวนเรียบร้อย")
        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False
        Button11.Enabled = True
    End Sub


    Private Sub processAckMisazo()
        getgrade()
        Dim loopc, loopbf, loopempno, loopevl, loopevlbf As Double
        Dim sqlStr As String
        Dim s As Integer
        Dim rec As Integer
        Dim x, y, yread As Integer
        Dim namcp As String
        Dim expath As String
        Dim chk As Boolean
        Dim chk1 As Boolean
        Dim esc As Boolean
        Dim pbar As Double
        Dim loopcount(2) As Long
        '*********set prGress bar value ทุกครั้ง
        sqlStr = "SELECT   distinct  mev_evl,PersonID ,mev_code, Finalpoint ,set_id ,yea_id,mev_no,mon_id,mev_id,yongpoints1,yongpoints2,yongpoints3" _
             & " FROM         EVP_MainEvolution " _
             & " where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & "  and mon_id = " _
            & ccmMonth.Value & "    "
        Try
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception

        End Try

        dac.GetDataset(ds1, sqlStr, "Cploop1", False)

        loopc = 0
        loopcount(0) = 0 : loopcount(1) = 0 : loopcount(2) = 0
        loopcount(0) = ds1.Tables("Cploop1").Rows.Count
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0
        For Each dr As DataRow In ds1.Tables("Cploop1").Rows
            loopc = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True
            Dim mothreport As Double
            Dim mothgrade As Double
            Dim ApprisalName As Double
            Dim Finalpointfor As Double
            Dim Finalpoint As Double
            Dim sqlChk As String
            Finalpoint = 0
            mothgrade = 0
            mothreport = 0

            ApprisalName = 0
            Application.DoEvents()
            loopcount(1) += 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(loopcount(1) / loopcount(0) * 100)
                XtraProgressBar1.TextBegin = "คำนวนการประเมินApprisal...   "
                XtraProgressBar1.BarPerformStep(False)
            End If


            Finalpointyong = 0.0

            If CheckBox1.Checked = True Then
                misazo3 = 0.0
                getKPI_UPfinalpoint(dr!personid, dr!set_id, dr!mev_evl)
                Try

                    Finalpointyong = dr!yongpoints1 + dr!yongpoints2 + misazo3

                    Dim str_date As New ArrayList
                    Dim txtmothgrade1 As String = ""
                    Dim gdev_id1 As Double = 0
                    'get grade
                    Dim bandEnd As Integer
                    Dim bandStart As Integer
                    For Each drgrade As DataRow In dschk.Tables("EVM_Grade").Rows
                        bandStart = drgrade!gde_startpoint
                        bandEnd = drgrade!gde_endpoint
                        If Finalpointyong >= bandStart And Finalpointyong <= bandEnd Then
                            gdev_id1 = drgrade!gde_id
                            txtmothgrade1 = drgrade!gde_name
                            Exit For
                        End If
                    Next
                    Try
                        sqlStr = "Update  EVP_MainEvolution set yongpoints3 = " & misazo3 & "  ,Finalpoint = " & Finalpointyong & "   ,  Grade_Name ='" & txtmothgrade1 & "'        , gde_id = " & gdev_id1 & "         where yea_id = " & cmbYear.Value _
                              & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr!Personid & "   and mev_evl = " & dr!mev_evl & "  and Set_id = " & dr!Set_id & " "
                        cExecute.sqlStr = sqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        esc = True
                        Exit For
                    End Try
                Catch ex As Exception
                End Try
            End If



            Finalpointfor = 0
            If CheckBox2.Checked = True Then
                sqlChk = "SELECT   distinct  Finalpoint     FROM     EVP_MainEvolution LEFT OUTER JOIN" & _
                               "                       EVM_SetEvolution ON EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                               " where  EVP_MainEvolution.yea_id = " & cmbYear.Value & " and  EVP_MainEvolution.mev_no = " & Val(Txtno.Text) & "  and  EVP_MainEvolution.mon_id <> " & ccmMonth.Value & _
                               "  and  EVM_SetEvolution._SutPRIDETIX <> 1        and EVP_MainEvolution.personid = " & dr!personid & "   "
            Else
                sqlChk = "SELECT   distinct  Finalpoint     FROM     EVP_MainEvolution LEFT OUTER JOIN" & _
                               "                       EVM_SetEvolution ON EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                               " where  EVP_MainEvolution.yea_id = " & cmbYear.Value & " and  EVP_MainEvolution.mev_no = " & Val(Txtno.Text) & "  and  EVP_MainEvolution.mon_id <> " & ccmMonth.Value & "  and  EVM_SetEvolution._SutPRIDETIX <> 1    and  EVP_MainEvolution.mev_evl = " & dr!mev_evl & "  and EVP_MainEvolution.Set_id = " & dr!Set_id & "    and EVP_MainEvolution.personid = " & dr!personid & "   "
            End If

            Try
                ds1.Tables("chkCploopComsus").Clear()
            Catch ex As Exception

            End Try

            Try
                dac.GetDataset(ds1, sqlChk, "chkCploopComsus", False)
                Finalpoint = ds1.Tables("chkCploopComsus").Rows(0).Item("Finalpoint")
                If Finalpoint = 0 Then

                Else
                    Finalpointfor = ds1.Tables("chkCploopComsus").Rows(0).Item("Finalpoint")
                    Finalpoint = Val(Finalpoint) + (Val(dr!Finalpoint))
                    Finalpoint = Finalpoint / 2
                End If
            Catch ex As Exception
                Finalpoint = 0
            End Try

            If Finalpoint = 0 Then

                Try
                    sqlStr = "Update  EVP_MainEvolution set FinalPointACK = " & Finalpoint & "  ,Grade_nameink ='ไม่มีคะแนนประเมินรอบแรก'   where yea_id = " & cmbYear.Value _
                          & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr!Personid & "   and mev_evl = " & dr!mev_evl & "  and Set_id = " & dr!Set_id & " "
                    cExecute.sqlStr = sqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    esc = True
                    Exit For
                End Try
            Else
                Dim str_date As New ArrayList
                Dim txtmothgrade1 As String = ""
                'get grade
                Dim bandEnd As Integer
                Dim bandStart As Integer
                For Each drgrade As DataRow In dschk.Tables("EVM_Grade").Rows
                    bandStart = drgrade!gde_startpoint
                    bandEnd = drgrade!gde_endpoint
                    If Finalpoint >= bandStart And Finalpoint < bandEnd + 1 Then
                        txtmothgrade1 = drgrade!gde_name
                        Exit For
                    End If
                Next
                Try
                    sqlStr = "Update  EVP_MainEvolution set FinalPointACK1 = " & Finalpointfor & " , FinalPointACK = " & Finalpoint & "  ,GradeAck   = '" & txtmothgrade1 & "'   where yea_id = " & cmbYear.Value _
                          & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr!Personid & "   and mev_evl = " & dr!mev_evl & "  and Set_id = " & dr!Set_id & " "
                    cExecute.sqlStr = sqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    esc = True
                    Exit For
                End Try
            End If
        Next

        If Not esc Then MsgBox("คำนวนเรียบร้อย")
        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False
        Button11.Enabled = True
    End Sub

End Class
