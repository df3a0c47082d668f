Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Math
Imports Janus.Windows.GridEX
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports jalvizo


Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles Button1.Click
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
        ExportExcel()
    End Sub

    Private Sub processink()
        Dim sql, sql1 As String
        Dim errMsg As String = ""
        Dim Aarv, Barv As Double
        Dim record(2) As Long

        sql1 = "SELECT   distinct mev_evl,PersonID ,mev_code,Bonuspoint, Set_id   " & _
               ", Roundink1  , Finalpoint   FROM         EVP_MainEvolution " & _
                " where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "    "
        Try
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception
        End Try
        dac.GetDataset(ds1, sql1, "Cploop1", False)

        Barv = 0
        record(0) = 0
        record(1) = 0
        record(2) = 0

        record(0) = ds1.Tables("Cploop1").Rows.Count

        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0

        For Each rws1 As DataRow In ds1.Tables("Cploop1").Rows
            Aarv = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True
            Dim tmptime, BarvInk As Double
            tmptime = 0
            BarvInk = 0
            Dim rszim As Double
            rszim = 0
            Dim AarvInk As Double
            AarvInk = 0
            System.Windows.Forms.Application.DoEvents()
            record(1) = record(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then

                XtraProgressBar1.BarValue = Int(record(1) / record(0) * 100)
                XtraProgressBar1.TextBegin = "คำนวนการประเมินApprisal...   "
                XtraProgressBar1.BarPerformStep(False)
            End If

            sql = "SELECT   distinct      (  sum(mev_sumpointA* hes_weigth) *EVM_SetEvolution.set_s5  / sum(hes_point* hes_weigth)) as Aarv " & _
        ",   (  sum(mev_sumpointB* hes_weigth) * EVM_SetEvolution.set_s5  / sum(hes_point* hes_weigth)) as Barv" & _
                    "   , mev_evl,PersonID ,EVP_MainEvolutionBySeftFarmper.mev_evlB,EVP_MainEvolutionBySeftFarmper.mev_evlA  " & _
        ", EVM_SetEvolution.set_s5, EVM_SetEvolution.set_id  FROM         EVM_SetEvolution RIGHT OUTER JOIN  " & _
                    "                    EVP_MainEvolutionBySeftFarmper ON EVM_SetEvolution.set_id = EVP_MainEvolutionBySeftFarmper.set_id where  " & _
        "EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & " and  EVP_MainEvolutionBySeftFarmper.mev_no = " & Val(Txtno.Text) & "  and EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & _
        "  and EVP_MainEvolutionBySeftFarmper.mev_evlA is not null  and EVP_MainEvolutionBySeftFarmper.mev_evlB is not null  and " & _
                                   "EVP_MainEvolutionBySeftFarmper.Personid = " & rws1("Personid") & "   and " & _
                                   "EVP_MainEvolutionBySeftFarmper.mev_evl = " & rws1("mev_evl") & "  and EVP_MainEvolutionBySeftFarmper.Set_id = " & rws1("Set_id") & _
         " group by mev_evl,PersonID ,EVP_MainEvolutionBySeftFarmper.mev_evlB,EVP_MainEvolutionBySeftFarmper.mev_evlA  " & _
        ", EVM_SetEvolution.set_s5, EVM_SetEvolution.set_id    "

            Try
                ds1.Tables("chkCploopComsus").Clear()
            Catch ex As Exception
            End Try

            Try
                dac.GetDataset(ds1, sql, "chkCploopComsus", False)
                AarvInk = ds1.Tables("chkCploopComsus").Rows(0).Item("Aarv")
            Catch ex As Exception
                AarvInk = 0
            End Try

            Try
                BarvInk = ds1.Tables("chkCploopComsus").Rows(0).Item("Barv")
            Catch ex As Exception
                BarvInk = 0
            End Try


            Try

                sql1 = "Update " & _
                                " EVP_MainEvolution set " & _
                                "FinalPointINK = " & AarvInk & " ," & _
                                "TimeDeINK =  " & BarvInk & "   where " & _
                               "yea_id = " & cmbYear.Value & " and " & _
                               " mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and " & _
                                   "Personid = " & rws1("Personid") & "   and " & _
                                   "mev_evl = " & rws1("mev_evl") & "  and Set_id = " & rws1("Set_id") & " "
                cExecute.sqlStr = sql1
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                errMsg = ex.Message
            End Try

        Next
        If errMsg = "" Then MsgBox("คำนวนเรียบร้อย") Else MsgBox(errMsg)

        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False

        Button11.Enabled = True
    End Sub
End Class
