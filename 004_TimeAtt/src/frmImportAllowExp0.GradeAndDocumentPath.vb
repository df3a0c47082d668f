Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    Dim daCom As New Mydata(ModulClass.adoConn, "", "")

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        If Me.ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Me.ccmMonth.Focus()
            Exit Sub
        ElseIf Me.cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Me.cmbYear.Focus()
            Exit Sub
        ElseIf Me.Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Me.Txtno.Focus()
            Exit Sub
        ElseIf Me.MultiColumnCombo4.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Me.MultiColumnCombo4.Focus()
            Exit Sub
        End If



        sqlStr = "select * from EVM_Grade where set_id = " & MultiColumnCombo4.Value & ""
        Try
            ds.Tables("EVM_Grade").Clear()
        Catch ex As Exception
        End Try
        daCom.GetDataset(ds, sqlStr, "EVM_Grade", False)

        Dim strevm As String
        strevm = "SELECT   distinct mev_evl,PersonID ,mev_code, Finalpoint ,set_id ,yea_id,mev_no,mon_id FROM         EVP_MainEvolution  where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "  and  set_id = " & MultiColumnCombo4.Value & " "
        Try
            ds.Tables("Cploop1").Clear()
        Catch ex As Exception
        End Try
        daCom.GetDataset(ds, strevm, "Cploop1", False)

        Dim Tagevl, coun As Double
        coun = 0
        Dim saveError As String = ""
        Dim dr As DataRow
        cExecute = New connExecute("")
        For Each dr In ds.Tables("Cploop1").Rows

            Tagevl = 0
            Dim l, k, grad, m, sumcount As Double
            l = 0
            m = 0
            k = 0
            Dim FP As Double = 0
            sumcount = 0
            Try
                FP = dr("Finalpoint")
            Catch ex As Exception
                FP = 0
            End Try
            If FP = 0 Then
            Else
                Dim arstr As New ArrayList
                Dim dr2 As DataRow
                Dim pt As Double
                Dim startp, endp As Integer
                pt = 0
                Dim gradname As String = ""
                For Each dr2 In ds.Tables("EVM_Grade").Rows
                    startp = dr2("gde_startpoint")
                    endp = dr2("gde_endpoint")
                    If FP >= startp And FP <= endp Then
                        pt = dr2("gde_id")
                        gradname = dr2("gde_name")
                        Exit For
                    End If
                Next
                Try
                    strevm = "Update  EVP_MainEvolution set Grade_name = '" & Replace(gradname, "'", "''") & "'  , gde_id = " & pt & "    where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                    cExecute.sqlStr = strevm
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    saveError = ex.Message
                End Try
            End If
        Next

        If saveError = "" Then
            MsgBox("คำนวนเกรดสำเร็จ")
        Else
            MsgBox(saveError)
        End If
    End Sub

    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        If chkcom = "F&N" Or chkcom = "AKE" Or chkcom = "PHL" Or chkcom = "CPL" Then
            If chkcom = "CPL" Then
                Dim b As New frmAddevaPLCPL
                b.StartPosition = FormStartPosition.CenterParent
                b.ShowDialog()

            ElseIf chkcom = "PHL" Then
                Dim b As New frmAddevaPL_FnPHL
                b.StartPosition = FormStartPosition.CenterParent
                b.ShowDialog()
            Else
                Dim b As New frmAddevaPL_Fn
                b.StartPosition = FormStartPosition.CenterParent
                b.ShowDialog()
            End If
        Else
            Dim a As New FrmSavepath
            a.StartPosition = FormStartPosition.CenterParent
            a.Height = 190
            a.chkcom = chkcom
            a.GroupBox1.Visible = True
            a.GroupBox1.Top = 0
            a.ShowDialog()
        End If
    End Sub
End Class
