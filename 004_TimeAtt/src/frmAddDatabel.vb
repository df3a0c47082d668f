' Works the same way as the single-name upload form, with two differences. It adds a docnameplus
' column that joins the code and the name. Each copied file name also carries the row's DocName
' between the code and the picked file's name. Picks are held in the blank File_ and Name_ columns
' of the shared dataset table. PathFile_ must be set before saving, because it forms the start of
' each destination path.
Imports System.Data.OleDb
Imports Janus.Windows.GridEX
Public Class frmAddDatabel

    Dim ds_Table As DataSet = New DataSet()
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim da_TableTmp As Mydata = New Mydata(adoConn, "", "")
    Public PathFile_ As String
    Private Sub frmAddData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadData()
    End Sub
    Sub LoadData()
        Try
            ' This throws on the first load, when the table is absent, and the exception is
            ' ignored. On a reload it clears the old rows before refilling.
            ds_Table.Tables("DOC_DocumentNametr").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        ' docnameplus turns DocCode A01 and DocName Safety into A01-Safety. The copy loop below
        ' does not read it.
        sqlStr = "select *,' ' as File_ ,' ' as Name_,DOCCode+'-'+DocName  as docnameplus   from DOC_DocumentNametr "

        da_Table.GetDataset(ds_Table, sqlStr, "DOC_DocumentNametr", False)

        gex.SetDataBinding(ds_Table, "DOC_DocumentNametr")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub gex_ColumnButtonClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gex.ColumnButtonClick
        If e.Column.Key = "File_" Then
            OpenFileDialog1.Filter = "All File|*.*"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                gex.SetValue("File_", OpenFileDialog1.FileName)
                gex.SetValue("Name_", System.IO.Path.GetFileName(OpenFileDialog1.FileName))
            End If
            ' Commits the grid edit to the bound row even when the dialog was cancelled, so the
            ' row keeps whatever values it held before.
            gex.UpdateData()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim copyFailed As Boolean = False
        For Each r As DataRow In ds_Table.Tables("DOC_DocumentNametr").Rows()
            If Trim(r("Name_") & "") <> "" Then
                Try
                    ' A01, Safety and a picked plan.pdf give PathFile_\A01_Safety_plan.pdf.
                    ' Characters in DocName that are invalid in a file name, or an existing target
                    ' file, make Copy throw.
                    System.IO.File.Copy(CStr(r("File_")), PathFile_ & "\" & r("DocCode") & "_" & r("DocName") & "_" & r("Name_"))
                Catch ex As Exception
                    ' The loop goes on copying the remaining rows, but the success message below
                    ' will not be shown.
                    copyFailed = True
                    MsgBox("กรุณาตรวจสอบการตั้งค่าPathการจัดเก็บเอกสารหรือชื่อหลักสูตรที่มีสัญลักษณ์ที่ไม่สามารถบันทึกได้!!!")
                End Try
            End If
        Next
        If Not copyFailed Then
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
End Class
