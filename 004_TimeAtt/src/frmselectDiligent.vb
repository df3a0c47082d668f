''' <summary>
''' Lets the user pick one of the current company's TAM_SetDiligent rows, sorted by Diligent_Name,
''' from mccShift; confirming stores its value in idDiligent and closes the form. The caller reads
''' idDiligent after closing, and it stays 0 when Button2 closes the form.
''' </summary>
Public Class frmselectDiligent
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(ModulClass.adoConn, "", "")
    Public idDiligent As Integer = 0

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmselectDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' On first load the table is not yet in the DataSet, so Clear throws and is ignored;
            ' on later loads it empties the old rows.
            ds_DataLoad.Tables("TAM_SetDiligent").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "SELECT  * From TAM_SetDiligent " & _
               "  Where id_company=" & LoginTime.ID_Company & "  order by  Diligent_Name"
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "TAM_SetDiligent", False)
        mccShift.SetDataBinding(ds_DataLoad, "TAM_SetDiligent")

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Empty text means nothing was chosen, so the form stays open and shows a message.
        If mccShift.Text <> "" Then
            idDiligent = CInt(mccShift.Value)
            Me.Close()
        Else
            MessageBox.Show("กรุณาเลือกกลุ่มเบี้ยขยัน เพื่อเป็นค่าเริ่มต้นสำหรับพนักงานที่มีกลุ่มไม่ถูกต้อง หรือไม่มีอยู่ในระบบ", TMsg.ข้อความ, MessageBoxButtons.OK)
        End If
        
    End Sub
End Class
