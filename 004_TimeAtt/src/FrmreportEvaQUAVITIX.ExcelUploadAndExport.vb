Imports System.IO
Imports System.Text
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports System.Data.OleDb

Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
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
        ElseIf Not IsNumeric(Txtno.Text) Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
            Exit Sub
        End If
        'Select File To Upload
        OpenFileDialog1.InitialDirectory = "c:\"
        OpenFileDialog1.Filter = ""
        OpenFileDialog1.DefaultExt = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Dim fs As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
        Dim sr As New StreamReader(fs, Encoding.Default)
        sr.Close()

        Dim dt As New DataTable

        If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Name = OpenFileDialog1.FileName
        Me.Name = Me.Name.Substring(Me.Name.Length - 4, 4)
        Dim strConnectionString As String = ""

        result = New DataSet
        strConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
        strConnectionString = String.Format(strConnectionString, OpenFileDialog1.FileName)
        Dim excelConnection As New OleDbConnection(strConnectionString)

        Dim sheetname As String = ""
        Try
            excelConnection.Open()
            sheetname = excelConnection.GetSchema("Tables").Rows(0)("TABLE_NAME")
            excelConnection.Close()
        Catch ex As Exception
            MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        Dim dataAdapter = New OleDbDataAdapter("select * from [" & sheetname & "]", excelConnection)
        Dim dtExcel As New DataTable
        Try
            dataAdapter.Fill(dtExcel)
            result.Tables.Add(dtExcel)
        Catch ex As Exception
            MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        Dim sumey1, totall As Double
        Dim sumey2 As Double
        Dim saveError As String = ""
        sumey1 = 0.0
        totall = 0.0
        For Each row As DataRow In result.Tables(0).Rows
            Dim personid1 As Long = 0
            Dim parts() As String = Nothing
            Dim sqlText As String
            sqlText = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(row(0).ToString(), "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
            Try
                ds.Tables("Person").Clear()
            Catch ex As Exception

            End Try

            Try
                da.GetDataset(ds, sqlText, "Person", False)
                If ds.Tables("Person").Rows.Count <> 0 Then
                    personid1 = ds.Tables("Person").Rows(0)("PersonID")
                End If
            Catch ex As Exception

            End Try
            Try
                parts = Split(row(1), "-")
            Catch ex As Exception
                MsgBox("ไม่มีข้อมูล หรือท่านไม่ได้ลบข้อมูลส่วนล่างในไฟล์ Excel", MsgBoxStyle.OkOnly)
                Exit Sub
            End Try
            sumey1 = parts(0)
            If parts.Length > 1 AndAlso parts(1) <> "00" Then

                If parts(1) = "04" Then
                    totall = 0.5
                    sumey1 = sumey1 + totall
                End If
                If parts(1) = "4" Then

                    totall = 0.5
                    sumey1 = sumey1 + totall

                End If

            End If
            Try
                sqlText = "Update  EVP_MainEvolution set summerAll = " & sumey1 & "     where yea_id = " & cmbYear.Value & " and  mev_no = " & Me.Txtno.Text & "  and mon_id = " & Me.ccmMonth.Value & "   and Personid = " & personid1 & "   "
                cExecute.sqlStr = sqlText
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
                saveError = ex.Message
            End Try

        Next
        If saveError <> "" Then MsgBox("Error : " & saveError, MsgBoxStyle.Exclamation) Else MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            Button1.Enabled = False
            Button3.Enabled = True
            Label6.Visible = True
            mccPosition.Visible = True
            CheckBox2.Checked = False
            Button6.Enabled = False
            CheckBox3.Checked = False
        Else
            Button3.Enabled = False
            Button1.Enabled = True
            Label6.Visible = False
            mccPosition.Visible = False
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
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
        ElseIf mccPosition.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            mccPosition.Focus()
            Exit Sub
        End If
        ExportExcelpositionfunction()

    End Sub

End Class
