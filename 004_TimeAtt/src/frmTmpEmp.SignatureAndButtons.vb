' Form handlers for a temporary-employee record that open leave, memo, holiday and history
' windows, and compute leave totals in minutes for display. A day's length in minutes (HP) comes
' from HperUser as "h:m" when it parses, else from the login's monthly or daily value chosen by
' TypeProcessSalary. The signature picture flows through three steps: ShowPicture_signature loads
' it from TAP_Signature (creating the row if absent), SelectPicture_signature or Pidelete changes
' it and sets ckPic, and Data_Signature writes it back only while ckPic is True. LoadY must run
' before LoadSum15, since it sets T_Year(2), the start date for counting leave 15.
Imports System
Imports System.IO
Imports System.Management

Imports System.Data
Imports System.Data.SqlClient

Imports System.Drawing
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Windows.Forms

Partial Public Class frmTmpEmp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a frmTotalLeave with leave amounts in minutes and shows it modally. Lsummer is the
    ''' available annual leave in minutes, with day counts converted by HP.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim s As Boolean, Lsummer As Integer
        Dim frs As New frmTotalLeave
        frs.LeaveLevel = cmbLevel.Text & "" : frs.Text = StatusBarPanel3.Text

        frs.PersonID = CInt(tmpID)
        frs.LOT = Me.txt_OTSum_Year.Text
        frs.Year_Leave4 = Year_Leave4.Text & ""
        frs.NameYear = mcc_Holiday.Text & ""

        ' Takes the first row of DataLoad, so that table must already hold a row or this line
        ' throws.
        frs.dr1 = ds_DataLoad.Tables("DataLoad").Rows(0)

        If (HperUser.Text & "") <> "" Then
            Try
                ' "7:30" gives 7*60+30 = 450 minutes per day; text with no colon makes s1(1)
                ' throw, and the catch uses the salary-type hours instead.
                Dim s1() As String = Split(HperUser.Text, ":")
                frs.HP = Val(s1(0)) * 60 + Val(s1(1))
            Catch ex As Exception
                s = da_DataLoad.DS_GetColum(Me, ds_DataLoad, "TypeProcessSalary", "DataLoad") & "" = "M"
                If s Then
                    frs.HP = LoginTime.HP_M
                Else
                    frs.HP = LoginTime.HP_D
                End If
            End Try
        Else
            s = da_DataLoad.DS_GetColum(Me, ds_DataLoad, "TypeProcessSalary", "DataLoad") & "" = "M"
            If s Then
                frs.HP = LoginTime.HP_M
            Else
                frs.HP = LoginTime.HP_D
            End If
        End If

        frs.TypeProcessSalary = da_DataLoad.DS_GetColum(Me, ds_DataLoad, "TypeProcessSalary", "DataLoad") & ""

        ' Type 48 starts from CalSummerGarvator and then adds carried-over days/hours/minutes and
        ' the user hours/minutes. Other types use carried-over plus new entitlement.
        If LoginTime.TypeProcess = gtTypeProcess.GarvaTor Then
            Lsummer = CalSummerGarvator(Val(Me.txt_New_Annal_D.Text & ""), frs.HP, tmpID, ccm_StartDate.Value.Date)
            Lsummer += Val(Me.txt_Move_Annal_D.Text & "") * frs.HP + Val(Me.txt_Move_Annal_H.Text & "") * 60 + Val(Me.txt_Move_Annal_M.Text & "")
            Lsummer += Val(Me.txt_User_Annal_H.Text & "") * 60 + Val(Me.txt_User_Annal_M.Text & "")
        Else
            ' Example with HP 480: carried over 2 days 1 hour 30 minutes gives 960+60+30 = 1050,
            ' and 6 new days adds 2880, for 3930.
            Lsummer = Val(Me.txt_Move_Annal_D.Text & "") * frs.HP + Val(Me.txt_Move_Annal_H.Text & "") * 60 + Val(Me.txt_Move_Annal_M.Text & "")
            Lsummer = Lsummer + Val(Me.txt_New_Annal_D.Text & "") * frs.HP + Val(Me.txt_New_Annal_H.Text & "") * 60 + Val(Me.txt_New_Annal_M.Text & "")
        End If

        ' For type 41 the whole earlier result is replaced. CalSummer_GALRAVIO gets the first of
        ' this month up to the 15th, else the first of next month, and carried-over leave is added
        ' to its result.
        If LoginTime.TypeProcess = 41 Then '--- 15 วันเท่ากันหมด ----------
            If Now.Date.Day <= 15 Then
                Lsummer = CalSummer_GALRAVIO(frs.HP, tmpID, New Date(Now.Year, Now.Month, 1))
            Else
                Lsummer = CalSummer_GALRAVIO(frs.HP, tmpID, New Date(Now.Year, Now.Month, 1).AddMonths(1))
            End If
            Lsummer += Val(Me.txt_Move_Annal_D.Text & "") * frs.HP + Val(Me.txt_Move_Annal_H.Text & "") * 60 + Val(Me.txt_Move_Annal_M.Text & "")
        End If
        ' Type 341 keeps only the carried-over leave, dropping any new entitlement.
        If LoginTime.TypeProcess = 341 Then
            Lsummer = Val(Me.txt_Move_Annal_D.Text & "") * frs.HP + Val(Me.txt_Move_Annal_H.Text & "") * 60 + Val(Me.txt_Move_Annal_M.Text & "")
        End If

        frs.Lsummer = Lsummer

        If Lsummer = 0 Then
            frs.L1 = ""
        Else
            ' Shown as "days -hours:minutes" unpadded; 3930 with HP 480 gives 8 days, remainder
            ' 90, so "8 -1:30".
            frs.L1 = Lsummer \ frs.HP & " -" & (Lsummer Mod frs.HP) \ 60 & ":" & (Lsummer Mod frs.HP) Mod 60
        End If

        ' Overwrites the LeaveLevel text set earlier with its numeric value.
        frs.LeaveLevel = Val(cmbLevel.Text)

        frs.ck3G2S = ck3G2S.Checked

        frs.YearSummmer = Label100.Text

        frs.ShowDialog()
    End Sub
    Private Sub frmTmpEmp_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        FMain.Text = TMsg.ระบบเวลา

        ' frHD is kept between Button5 clicks, so it is disposed here with the form.
        If frHD IsNot Nothing Then frHD.Dispose()

    End Sub
    Private Sub gexTree_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexTree.SelectionChanged
        ' When ck_Loaddata is 1, only the first selection change loads data; otherwise every
        ' change reloads.
        If ck_Loaddata = 1 Then
            If ck_loadFirst = False Then
                CkloadData()
                ck_loadFirst = True
            End If
        Else
            CkloadData()
        End If

    End Sub
    Private Sub txt_PersonCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_PersonCode.KeyPress
        ' Only the Enter key starts the PersonCode lookup; every other key returns at once.
        If Asc(e.KeyChar) = Keys.Enter Then
        Else
            Exit Sub
        End If

        da_Navigation.FindNavigation(Me, Me.txt_PersonCode.Text, "PersonCode", "Navigation", ds_Navigation, False)

    End Sub
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim ffr As New frmLeaveForm
        ffr.FormBorderStyle = FormBorderStyle.FixedSingle
        ffr.Text = Me.TXT_nnName.Text
        ffr.ButtonBar1.Visible = False
        ffr.ck_show = 1
        ffr.tmpID = tmpID
        ffr.Left = 5
        ffr.Width = 620

        ffr.StartPosition = FormStartPosition.CenterScreen
        ffr.Show()
    End Sub
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Dim ffr As New frmSaveMemo
        ffr.tmpName = Me.TXT_nnName.Text
        ffr.tmpID = tmpID
        ffr.Show()
    End Sub
    Private Sub Ck123_ShiftAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck123_ShiftAuto.CheckedChanged
        Label73.Visible = False
    End Sub
    Private Sub Ck123_ShiftAut1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck123_ShiftAut1.CheckedChanged
        Label73.Visible = True
    End Sub

    ''' <summary>
    ''' Nothing is shown until a holiday plate is selected.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        If mcc_Holiday.Text = "" Then
            Exit Sub
        End If

        ' Reuses the one FrmShowHD window and only creates a new one when none exists or it was
        ' closed, then points it at the current employee and plate.
        If frHD Is Nothing OrElse frHD.IsDisposed Then
            frHD = New FrmShowHD
            frHD.StartPosition = FormStartPosition.CenterScreen
        End If

        frHD.IDEmp = tmpID
        frHD.ID_PlateHoliday = mcc_Holiday.Value
        frHD.TopMost = True
        frHD.Show()


    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim f As New frmOldSummerGarvator
        f.IDEmp = tmpID
        f.ShowDialog()
    End Sub
    Private Sub Piselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Piselect.Click
        SelectPicture_signature()
    End Sub
    ''' <summary>
    ''' ckPic is cleared first, so picking a file outside edit mode ("E") changes only the preview
    ''' and is never saved.
    ''' </summary>
    Public Sub SelectPicture_signature()
        Dim im As Bitmap
        ckPic = False
        With OpenFileDialog1
            .InitialDirectory = "C:\"
            .Filter = "All Files|*.*|Bitmaps|*.bmp|GIFs|*.gif|JPEGs|*.jpg"
            .FilterIndex = 2
        End With
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If CkAED = "E" Then ckPic = True
            im = New Bitmap(OpenFileDialog1.FileName)
            ' The file is scaled to 90x100 and the original bitmap disposed, which releases the
            ' file. im_Signature is the image Data_Signature later saves.
            im_Signature = New Bitmap(im, 90, 100)
            im.Dispose()

            P_Signature.Image = im_Signature
            P_Signature.SizeMode = PictureBoxSizeMode.StretchImage

        End If
    End Sub
    ''' <summary>
    ''' Clearing fails harmlessly when the table does not exist yet on first use.
    ''' </summary>
    Public Sub ShowPicture_signature()
        Dim im As Object
        Dim data() As Byte
        ckPic = False
        Try
            ds_SP.Tables("TAP_Signature").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT * FROM  TAP_Signature  Where PersonID=" & Val(tmpID)
        da_SP.GetDataset(ds_SP, sqlStr, "TAP_Signature", False)
        If ds_SP.Tables("TAP_Signature").Rows.Count > 0 Then
            Try
                im = ds_SP.Tables("TAP_Signature").Rows(0)!Pic_
            Catch ex As Exception
            End Try
        Else
            ' With no stored row, an empty row for this PersonID is inserted so that
            ' Data_Signature's UPDATE has a row to change. im stays Nothing, so the conversion
            ' below fails and the catch shows EmpIm.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO  TAP_Signature(PersonID) VALUES(?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter_Value("@p1", "NM", tmpID)
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        End If
        Try
            data = im
            Dim mstream As New System.IO.MemoryStream(data)
            Using img As Image = Image.FromStream(mstream)
                ' The picture is copied into a new Bitmap so the stream-backed image can be
                ' disposed and the stream closed.
                P_Signature.Image = New Bitmap(img)
            End Using
            mstream.Close()
            data = Nothing
        Catch ex As Exception
            ' Any failure, such as a null Pic_ or an unreadable image, falls back to EmpIm.
            P_Signature.Image = EmpIm
        End Try
    End Sub
    Private Sub Pidelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pidelete.Click
        ' Marks the signature as changed so Data_Signature stores NULL on the next save.
        ckPic = True
        P_Signature.Image = Nothing

    End Sub
    ''' <summary>
    ''' Writes the signature only when ckPic is True, as JPEG bytes or DBNull when the picture box
    ''' is empty, then resets ckPic.
    ''' </summary>
    Public Sub Data_Signature()
        Dim im As Byte()
        cExecute = New connExecute("")
        If ckPic Then
            cmdsqlStr = "Update TAP_Signature  set  Pic_=?   " &
                  " Where PersonID= " & Val(tmpID)
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            If P_Signature.Image Is Nothing Then
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "IM", System.DBNull.Value)
                cExecute.ExecuteNonQuery()
            Else
                Dim mstream As New System.IO.MemoryStream
                im_Signature.Save(mstream, System.Drawing.Imaging.ImageFormat.Jpeg)
                im = mstream.ToArray()
                mstream.Close()
                cExecute.sqlParameter_Value("@p1", "IM", im)
                im = Nothing
                cExecute.ExecuteNonQuery()
            End If
        End If
        cExecute.Close()
        ckPic = False
    End Sub
    ''' <summary>
    ''' Sets T_Year(2) from the company's SumleaveOther value. With no row it keeps its old value;
    ''' on any error it becomes the current date and time.
    ''' </summary>
    Sub LoadY()
        Try
            sqlStr = "SELECT  DateLeave1_M, DateLeaveOther_M, SumLeave1,SumleaveOther ,Year_SumHistory FROM TAM_SETUPCompany" &
                                " Where ID_Company=" & LoginTime.ID_Company & "  "

            da_Dx.GetDataset(ds_Dx, sqlStr, "Navigation", False)
            If ds_Dx.Tables("Navigation").Rows.Count > 0 Then
                T_Year(2) = ds_Dx.Tables("Navigation").Rows(0)!SumleaveOther
            End If
        Catch ex As Exception
            T_Year(2) = Now
        End Try
    End Sub

    ''' <summary>
    ''' Fills three labels for leave type 15 at the selected level: entitlement, amount used since
    ''' T_Year(2), and remainder, each as "days -hours:mm" with HP minutes per day. An empty level
    ''' blanks all three and returns.
    ''' </summary>
    Sub LoadSum15()
        Dim HP As Integer
        Dim Level As String = cmbLevel.Text
        If Level = "" Then
            Lbl_Leave151.Text = ""
            Lbl_Leave152.Text = ""
            Lbl_Leave153.Text = ""

            Exit Sub
        End If

        If Level <> "" Then

            sqlStr = "SELECT * FROM TAM_ConfigLeave Where Leave_Level=" & Val(Level) & " and ID_Company= " & LoginTime.ID_Company _
                & " order by ID_Leave "
            da_Dx.GetDataset(ds_Dx, sqlStr, "Leave_Level1", False)
        End If
        Dim ID As Integer
        ID = 15

        drI(ID) = 0 : drD(ID) = 0

        Try
            ds_Dx.Tables("Leave_Process").Clear()
        Catch ex As Exception
        End Try

        ' Sums the employee's LeaveI15 and LeaveD15 minutes in TAM_TimeDay from T_Year(2) onward.
        sqlStr = "SELECT sum(LeaveI" & ID & ") as L" & ID & ",sum(LeaveD" & ID & ") as D" & ID & " " _
                & " FROM TAM_TimeDay Where WorkDay>='" & ConvertDate(T_Year(2)) _
                & "' and  PersonID = " & Val(tmpID)
        da_Dx.GetDataset(ds_Dx, sqlStr, "Leave_Process", False)
        If ds_Dx.Tables("Leave_Process").Rows.Count > 0 Then
            dr1 = ds_Dx.Tables("Leave_Process").Rows(0)
            ' Both sums are folded into drI(15) and drD(15) is reset to 0, so the subtraction
            ' below counts each minute once.
            drI(ID) = drI(ID) + Val("" & dr1("L" & ID)) + drD(ID) + Val("" & dr1("D" & ID))
            drD(ID) = 0
        End If

        '----------------
        If (HperUser.Text & "") <> "" AndAlso InStr(HperUser.Text, ":") > 0 Then
            Dim s1() As String
            s1 = Split(HperUser.Text, ":")
            ' As in Button1_Click, HperUser text with no colon falls back to the salary-type hours.
            HP = Val(s1(0)) * 60 + Val(s1(1))
        Else
            If ("" & da_Dx.DS_GetColum(Me, ds_Dx, "TypeProcessSalary", "DataLoad")) = "M" Then
                HP = LoginTime.HP_M
            Else
                HP = LoginTime.HP_D
            End If
        End If
        '--------

        Dim Summer As Double = 0
        Try
            ds_Dx.Tables("Leave_Level").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT * FROM TAM_ConfigLeave Where ID_Leave=" & ID & " and Leave_Level=" & Val(Level) & " and ID_Company= " & LoginTime.ID_Company & " order by ID_Leave "
        da_Dx.GetDataset(ds_Dx, sqlStr, "Leave_Level", False)
        If ds_Dx.Tables("Leave_Level").Rows.Count > 0 Then

            ' Entitlement in minutes is LeaveD days times HP plus LeaveH hours and LeaveM minutes
            ' from the config row; with no row it stays 0.
            Summer = Val("" & ds_Dx.Tables("Leave_Level").Rows(0)!LeaveD) * HP + Val("" & ds_Dx.Tables("Leave_Level").Rows(0)!LeaveH) * 60 + Val("" & ds_Dx.Tables("Leave_Level").Rows(0)!LeaveM)
            If Summer = 0 Then
                Lbl_Leave151.Text = ""
            Else
                Lbl_Leave151.Text = Val("" & ds_Dx.Tables("Leave_Level").Rows(0)!LeaveD) & " - " & Val("" & ds_Dx.Tables("Leave_Level").Rows(0)!LeaveH) & ":" & Format(Val("" & ds_Dx.Tables("Leave_Level").Rows(0)!LeaveM), "00")
            End If
        Else
            Lbl_Leave151.Text = ""
            Summer = 0
        End If

        If drI(ID) = 0 Then
            Lbl_Leave152.Text = ""
        Else
            ' Example with HP 480: 1000 used minutes shows as "2 -0:40".
            Lbl_Leave152.Text = drI(ID) \ HP & " -" & (drI(ID) Mod HP) \ 60 & ":" & Format((drI(ID) Mod HP) Mod 60, "00")
        End If

        ' The remainder goes negative when usage is greater than the configured entitlement.
        Summer -= drI(ID) + drD(ID)

        If Summer = 0 Then Lbl_Leave153.Text = "" Else Lbl_Leave153.Text = Summer \ HP & " -" & (Summer Mod HP) \ 60 & ":" & Format((Summer Mod HP) Mod 60, "00")

    End Sub


End Class
