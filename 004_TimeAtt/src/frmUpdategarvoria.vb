''' <summary>
''' A dialog that updates one column of one TAP_GarvoRiaIncom row, picked by ID_GarvoRia, with
''' ckcase choosing which: 1 sets Accommodation_cost and 2 sets Allowance, both from txt_Allowance,
''' while 3 sets Type_ from R1/R2. The caller sets ckcase and ID_GarvoRia before showing the form,
''' and Load shows the controls for that case. Button1 writes the change in a transaction, stamping
''' userchang, and cksave reports whether it committed.
''' </summary>
Public Class frmUpdategarvoria
    Public cksave As Boolean = False
    Public ckcase As Integer = 0
    Public ID_GarvoRia As Double
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        cksave = True

        Dim str As String

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If ckcase = 1 Then

                ' Val takes the leading number of the text, so "12.5abc" gives 12.5 and an empty
                ' box gives 0.
                cmdsqlStr = "Update  TAP_GarvoRiaIncom set userchang=@p1,Accommodation_cost=" & Val(txt_Allowance.Text & "") & " Where TAP_GarvoRiaIncom.ID_GarvoRia=" & ID_GarvoRia
            End If
            If ckcase = 2 Then

                cmdsqlStr = "Update  TAP_GarvoRiaIncom set userchang=@p1,Allowance=" & Val(txt_Allowance.Text & "") & " Where TAP_GarvoRiaIncom.ID_GarvoRia=" & ID_GarvoRia
            End If

            If ckcase = 3 Then
                str = "0"
                ' R1 checked stores Type_ 0; anything else stores 1.
                If R1.Checked Then
                    str = "0"
                Else
                    str = "1"
                End If

                cmdsqlStr = "Update  TAP_GarvoRiaIncom set userchang=@p1,Type_=" & str & " Where TAP_GarvoRiaIncom.ID_GarvoRia=" & ID_GarvoRia
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            ' userchang records "user,dd/MMM/yyyy HH:mm:ss", formatted with CIEn.
            cExecute.sqlParameter_Value("@p1", "NV", LoginTime.L_User & "," & Date.Now.ToString("dd/MMM/yyyy HH:mm:ss", CIEn))

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            ' On any error the update is rolled back, cksave is reset and the form stays open.
            cExecute.Rollback()
            cksave = False
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        cExecute.Close()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Me.Close()

    End Sub

    Private Sub frmUpdategarvoria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cksave = False
        R1.Visible = False
        R2.Visible = False
        If ckcase = 3 Then
            R1.Visible = True
            R2.Visible = True
            Label5.Visible = False
            txt_Allowance.Visible = False
            txtAllowance.Visible = False
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
