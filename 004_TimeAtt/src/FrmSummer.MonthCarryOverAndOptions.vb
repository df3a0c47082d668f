Imports Janus.Windows.GridEX
Imports System.IO
Imports mdobler.XPCommonControls
Imports Janus.Windows.GridEX.EditControls
Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

    Sub MovDataTMonth()

        Dim rowTable As DataRow
        Dim mCon() As Long = New Long(2) {}
        Dim dtTable As DataView

        Dim Old_HP As Integer
        Dim D_ As Integer
        Dim H_ As Integer
        Dim M_ As Integer
        Dim TotalM As Integer
        Dim fs As New FileStream(Application.StartupPath + "\TmpFileTime\" + "ErrorSummer.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim sw As New StreamWriter(fs)
        Try
        Dim mcmdsqlStr As String


        Try
            ds_Table.Tables("TAM_ConfigLeave").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "Select TAM_ConfigLeave.* From TAM_ConfigLeave Where Id_Company= " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigLeave")
        dtTable = New DataView(ds_Table.Tables("TAM_ConfigLeave"))

        Try
            ds_Table.Tables("S").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlPersonName & ", " & _
             " TAP_DataTime.HperUser, " & _
             " TAP_SUMMERMonth.CutL1, " & _
              " TAP_SUMMERMonth.Y_," & _
             " PNT_Person.TypeProcessSalary,  " & _
              " TAP_SUMMERMonth.Age_P,PNT_Person.StartDate, " & _
             "TAP_SUMMERMonth.NewSummer " & _
       LoginTime.sqlForm & "  INNER JOIN TAP_SUMMERMonth ON PNT_Person.PersonID = TAP_SUMMERMonth.PersonID INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  " & _
        LoginTime.L_Wh & "  " & _
        "   and  ( TAP_SUMMERMonth.CutL1='1' or TAP_SUMMERMonth.CutL1='2' or TAP_SUMMERMonth.CutL1='3' or TAP_SUMMERMonth.CutL1='4' or TAP_SUMMERMonth.CutL1='5')  "
        da_.GetDataset(ds_Table, sqlStr, "S")

        cExecute = New connExecute
        mCon(0) = 0
        mCon(1) = 0
        mCon(2) = 0
        XtraProgressBar1.BarValue = 0
        mCon(0) = ds_Table.Tables("S").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        For Each rowTable In ds_Table.Tables("S").Rows

            Dim ckEr As Boolean
            ckEr = False
            Try
                If rowTable("HperUser") & "" <> "" Then
                    Dim s() As String = Split(rowTable("HperUser"), ":")
                    Old_HP = Val(s(0)) * 60 + Val(s(1))
                    If Old_HP = 0 Then Old_HP = If(Trim(rowTable("TypeProcessSalary") & "") = "M", LoginTime.HP_M, LoginTime.HP_D)
                Else
                    If Trim(rowTable("TypeProcessSalary") & "") = "M" Then
                        Old_HP = LoginTime.HP_M
                    Else
                        Old_HP = LoginTime.HP_D
                    End If
                End If
            Catch ex As Exception
                If Trim(rowTable("TypeProcessSalary") & "") = "M" Then
                    Old_HP = LoginTime.HP_M
                Else
                    Old_HP = LoginTime.HP_D
                End If
            End Try
            cExecute.BeginTransaction()
            D_ = 0
            H_ = 0
            M_ = 0
            mCon(1) = mCon(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(mCon(1) / mCon(0) * 100)
                XtraProgressBar1.TextBegin = rowTable("Personcode") & "    ..."
                XtraProgressBar1.BarPerformStep()
            End If

            TotalM = Val(rowTable("NewSummer") & "") * Old_HP
            D_ = TotalM \ Old_HP
            TotalM = TotalM Mod Old_HP
            H_ = TotalM \ 60
            M_ = TotalM Mod 60
            cmdsqlStr = ""


            Try
                cmdsqlStr = " Update TAP_DataTime set " & _
                    "   UserObmevik='" & LoginTime.L_User & "-" & Format(Now(), "dd/MMM/yy") & "' ," & _
                    "  Year_Annal='" & rowTable("Y_") & "' , New_Annal_D =" & D_ & " , New_Annal_H =" & H_ & " , New_Annal_M =" & M_ & "    Where PersonID=" & rowTable("PersonID")
                If rowTable("CutL1") & "" = "5" Then
                    cmdsqlStr = " Update TAP_DataTime set " & _
                                  "   UserObmevik='" & LoginTime.L_User & "-" & Format(Now(), "dd/MMM/yy") & "' ," & _
                                  "  Year_Annal='" & rowTable("StartDate").year & "' ,Move_Annal_D =" & D_ & " , Move_Annal_H =" & H_ & " ,Move_Annal_M =" & M_ & "    Where PersonID=" & rowTable("PersonID")
                End If

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ckEr = True
                cExecute.Rollback()
            End Try

            If ckEr Then
                sw.WriteLine(rowTable("PersonCode") & "--NewSummer= " & rowTable("NewSummer") & "--CutL1= " & rowTable("CutL1") & " - Error ข้อมูลมีปัญหา  โปรดตรวจสอบความถูกต้องอีกครั้ง - ")
            End If

            Application.DoEvents()
        Next
        cExecute = Nothing
        xgp1.Visible = False
        xgp2.Visible = False
        MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally
            sw.Close()
            fs.Close()
        End Try
        System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath + "\TmpFileTime\" + "ErrorSummer.txt")
        Load_DataOptionMonth()
    End Sub

    Private Sub rdb_IDEmp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdb_IDEmp.CheckedChanged

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub rdb_All_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdb_All.CheckedChanged

    End Sub

    Private Sub GroupBox13_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox13.Enter

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button8.Click
        Try
            Dim Export As New frmExportProcess
            Export.ds_.Tables.Add(ds_Table.Tables("Person").Copy)
            Export.gdxExport = gexPerson
            ckTE()
            Export.Old_DaTA_ = "Export Excel"
            Export.New_DaTA_ = Me.Name
            Export.ShowDialog()
            Export.Dispose()
            ckTh()

        Catch ex As Exception
            ckTh()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub XpGradientPanel4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel4.Paint

    End Sub

End Class
