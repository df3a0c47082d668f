Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports System.Management
Imports System.Data
Partial Public Class FrmSavepath
    Inherits System.Windows.Forms.Form

    Public ds_table As New DataSet
    Dim da_table As New Mydata(ModulClass.adoConn, "", "")

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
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
        Dim personid As Double
        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & TextBox10.Text.Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
        Try
            ds.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "Person", False)
        If ds.Tables("Person").Rows.Count <> 0 Then
            personid = ds.Tables("Person").Rows(0)("PersonID")
        Else
            TextBox2.Focus()
            MsgBox("ไม่มีรหัสลูกน้องนี้ กรุณาตรวจสอบ!!!")
            Exit Sub
        End If

        Dim set_id As Double

        sql = "select set_id  from EVM_SetEvolution where set_Code='" & TextBox8.Text.Replace("'", "''") & "' "
        Try
            ds.Tables("setid").Clear()
        Catch ex As Exception

        End Try

        da.GetDataset(ds, sql, "setid", False)
        If ds.Tables("Person").Rows.Count <> 0 Then
            Try
                set_id = ds.Tables("setid").Rows(0)("set_id")
            Catch ex As Exception
                MsgBox("รหัสแบบฟอร์มนี้ไม่มีกรุณาตรวจสอบ")
                TextBox4.Focus()
                Exit Sub
            End Try

        Else
            TextBox4.Focus()
            MsgBox("ไม่มีรหัสแบบฟอร์ม กรุณาตรวจสอบ!!!")
            Exit Sub
        End If


        Dim mevevl As Double
        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & TextBox9.Text.Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
        Try
            ds.Tables("Person1").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "Person1", False)
        If ds.Tables("Person1").Rows.Count <> 0 Then
            mevevl = ds.Tables("Person1").Rows(0)("PersonID")
        Else
            TextBox3.Focus()
            MsgBox("ไม่มีรหัสไม่มีรหัสหัวหน้านี้นี้ กรุณาตรวจสอบ!!!")
            Exit Sub
        End If
        sql = "SELECT distinct PNT_Person_1.PersonCode as รหัสหัวหน้า , Pnt_person.PersonCode as รหัสลูกน้อง , EVM_SetEvolution.set_name as ชื่อแบบฟอร์ม," & _
              "mev_code as รหัสหัวข้อKPI, Headname as หัวข้อประเมินKPI ,   hes_point as คะแนนเต็ม , mev_sumpoint as คะแนน , hes_weigth as ค่าถ่วงน้ำหนัก,    " & _
              "hev_target as คะแนนคาดหวัง,mev_remark as หมายเหตุ , Tarmemo as วิธีการวัด, ckmemo as  เกณฑ์การให้คะแนน, hes_pointself as คะแนนประเมินตัวเอง ,mev_remarkself as หมายเหตุประเมินตัวเอง," & _
              " EVP_MainEvolutionBySeftFarmMA.*      FROM            EVP_MainEvolutionBySeftFarmMA LEFT OUTER JOIN                         PNT_Person AS PNT_Person_1 ON EVP_MainEvolutionBySeftFarmMA.mev_evl = PNT_Person_1.PersonID LEFT OUTER JOIN                         PNT_Person ON EVP_MainEvolutionBySeftFarmMA.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         EVM_SetEvolution ON EVP_MainEvolutionBySeftFarmMA.set_id = EVM_SetEvolution.set_id   where   EVP_MainEvolutionBySeftFarmMA.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmMA.yea_id = " & cmbYear.Value & "   and EVP_MainEvolutionBySeftFarmMA.mev_no = '" & Txtno.Text.Replace("'", "''") & "'  and  EVP_MainEvolutionBySeftFarmMA.personid = '" & personid & "'   and  EVP_MainEvolutionBySeftFarmMA.mev_evl = '" & mevevl & "'   and EVP_MainEvolutionBySeftFarmMA.set_id = " & set_id & ""

        Try
            ds_table.Tables("Col4_5row").Clear()
        Catch ex As Exception

        End Try
        Try
            da.GetDataset(ds_table, sql, "Col4_5row", False)
            GroupBox7.Visible = True
            GridEX1.DataSource = ds_table.Tables("Col4_5row")
            GridEX1.RetrieveStructure()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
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
        Dim personid As Double
        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & TextBox2.Text.Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
        Try
            ds.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "Person", False)
        If ds.Tables("Person").Rows.Count <> 0 Then
            personid = ds.Tables("Person").Rows(0)("PersonID")
        Else
            TextBox2.Focus()
            MsgBox("ไม่มีรหัสลูกน้องนี้ กรุณาตรวจสอบ!!!")
            Exit Sub
        End If

        Dim set_id As Double

        sql = "select set_id  from EVM_SetEvolution where set_Code='" & TextBox4.Text.Replace("'", "''") & "' "
        Try
            ds.Tables("setid").Clear()
        Catch ex As Exception

        End Try

        da.GetDataset(ds, sql, "setid", False)
        If ds.Tables("Person").Rows.Count <> 0 Then
            Try
                set_id = ds.Tables("setid").Rows(0)("set_id")
            Catch ex As Exception
                MsgBox("รหัสแบบฟอร์มนี้ไม่มีกรุณาตรวจสอบ")
                TextBox4.Focus()
                Exit Sub
            End Try

        Else
            TextBox4.Focus()
            MsgBox("ไม่มีรหัสแบบฟอร์ม กรุณาตรวจสอบ!!!")
            Exit Sub
        End If


        Dim mevevl As Double
        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & TextBox3.Text.Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
        Try
            ds.Tables("Person1").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "Person1", False)
        If ds.Tables("Person1").Rows.Count <> 0 Then
            mevevl = ds.Tables("Person1").Rows(0)("PersonID")
        Else
            TextBox3.Focus()
            MsgBox("ไม่มีรหัสไม่มีรหัสหัวหน้านี้นี้ กรุณาตรวจสอบ!!!")
            Exit Sub
        End If
        sql = "SELECT distinct PNT_Person_1.PersonCode as รหัสหัวหน้า , Pnt_person.PersonCode as รหัสลูกน้อง , EVM_SetEvolution.set_name as ชื่อแบบฟอร์ม," & _
              "mev_code as รหัสหัวข้อPeer, Headname as หัวข้อประเมินPeer ,   hes_point as คะแนนเต็ม , mev_sumpoint as คะแนน , hes_weigth as ค่าถ่วงน้ำหนัก,    " & _
              "hev_target as คะแนนคาดหวัง,mev_remark as หมายเหตุ , Tarmemo as วิธีการวัด, ckmemo as  เกณฑ์การให้คะแนน, hes_pointself as คะแนนประเมินตัวเอง ,mev_remarkself as หมายเหตุประเมินตัวเอง," & _
              " EVP_MainEvolutionBySeftFarmper.*      FROM            EVP_MainEvolutionBySeftFarmper LEFT OUTER JOIN                         PNT_Person AS PNT_Person_1 ON EVP_MainEvolutionBySeftFarmper.mev_evl = PNT_Person_1.PersonID LEFT OUTER JOIN                         PNT_Person ON EVP_MainEvolutionBySeftFarmper.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         EVM_SetEvolution ON EVP_MainEvolutionBySeftFarmper.set_id = EVM_SetEvolution.set_id   where   EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & "   and EVP_MainEvolutionBySeftFarmper.mev_no = '" & Txtno.Text.Replace("'", "''") & "'  and  EVP_MainEvolutionBySeftFarmper.personid = '" & personid & "'   and  EVP_MainEvolutionBySeftFarmper.mev_evl = '" & mevevl & "'   and EVP_MainEvolutionBySeftFarmper.set_id = " & set_id & ""

        Try
            ds_table.Tables("Col4_5row").Clear()
        Catch ex As Exception

        End Try
        Try
            da.GetDataset(ds_table, sql, "Col4_5row", False)
            GroupBox7.Visible = True
            GridEX1.DataSource = ds_table.Tables("Col4_5row")
            GridEX1.RetrieveStructure()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

  
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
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
        Dim personid As Double
        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & TextBox7.Text.Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
        Try
            ds.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "Person", False)
        If ds.Tables("Person").Rows.Count <> 0 Then
            personid = ds.Tables("Person").Rows(0)("PersonID")
        Else
            TextBox2.Focus()
            MsgBox("ไม่มีรหัสลูกน้องนี้ กรุณาตรวจสอบ!!!")
            Exit Sub
        End If

        Dim set_id As Double

        sql = "select set_id  from EVM_SetEvolution where set_Code='" & TextBox5.Text.Replace("'", "''") & "' "
        Try
            ds.Tables("setid").Clear()
        Catch ex As Exception

        End Try

        da.GetDataset(ds, sql, "setid", False)
        If ds.Tables("Person").Rows.Count <> 0 Then
            Try
                set_id = ds.Tables("setid").Rows(0)("set_id")
            Catch ex As Exception
                MsgBox("รหัสแบบฟอร์มนี้ไม่มีกรุณาตรวจสอบ")
                TextBox4.Focus()
                Exit Sub
            End Try

        Else
            TextBox4.Focus()
            MsgBox("ไม่มีรหัสแบบฟอร์ม กรุณาตรวจสอบ!!!")
            Exit Sub
        End If


        Dim mevevl As Double
        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & TextBox6.Text.Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
        Try
            ds.Tables("Person1").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "Person1", False)
        If ds.Tables("Person1").Rows.Count <> 0 Then
            mevevl = ds.Tables("Person1").Rows(0)("PersonID")
        Else
            TextBox3.Focus()
            MsgBox("ไม่มีรหัสไม่มีรหัสหัวหน้านี้นี้ กรุณาตรวจสอบ!!!")
            Exit Sub
        End If
        sql = "SELECT distinct PNT_Person_1.PersonCode as รหัสหัวหน้า , Pnt_person.PersonCode as รหัสลูกน้อง , EVM_SetEvolution.set_name as ชื่อแบบฟอร์ม," & _
              "mev_code as รหัสหัวข้อ360, Headname as หัวข้อประเมิน360 ,   hes_point as คะแนนเต็ม , mev_sumpoint as คะแนน , hes_weigth as ค่าถ่วงน้ำหนัก,    " & _
              "hev_target as คะแนนคาดหวัง,mev_remark as หมายเหตุ , Tarmemo as วิธีการวัด, ckmemo as  เกณฑ์การให้คะแนน, hes_pointself as คะแนนประเมินตัวเอง ,mev_remarkself as หมายเหตุประเมินตัวเอง," & _
              " EVP_MainEvolutionBySeftFarmpo.*      FROM            EVP_MainEvolutionBySeftFarmpo LEFT OUTER JOIN                         PNT_Person AS PNT_Person_1 ON EVP_MainEvolutionBySeftFarmpo.mev_evl = PNT_Person_1.PersonID LEFT OUTER JOIN                         PNT_Person ON EVP_MainEvolutionBySeftFarmpo.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                         EVM_SetEvolution ON EVP_MainEvolutionBySeftFarmpo.set_id = EVM_SetEvolution.set_id   where   EVP_MainEvolutionBySeftFarmpo.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmpo.yea_id = " & cmbYear.Value & "   and EVP_MainEvolutionBySeftFarmpo.mev_no = '" & Txtno.Text.Replace("'", "''") & "'  and  EVP_MainEvolutionBySeftFarmpo.personid = '" & personid & "'   and  EVP_MainEvolutionBySeftFarmpo.mev_evl = '" & mevevl & "'   and EVP_MainEvolutionBySeftFarmpo.set_id = " & set_id & ""

        Try
            ds_table.Tables("Col4_5row").Clear()
        Catch ex As Exception

        End Try
        Try
            da.GetDataset(ds_table, sql, "Col4_5row", False)
            GroupBox7.Visible = True
            GridEX1.DataSource = ds_table.Tables("Col4_5row")
            GridEX1.RetrieveStructure()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub XpGradientPanel1_Paint(sender As Object, e As PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
