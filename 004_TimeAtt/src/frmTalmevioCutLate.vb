' Edits one company's late-arrival deduction settings: one tmp_CongfigTalmevio row (LateM plus
' five slots S1 to S5) and a Late value per position in Tmp_TalmevioLatePosition. On load,
' positions with no row for the current company are first seeded with Late 0. The config row is
' then read, or created empty if missing, and the position grid is bound with PNM_Position as its
' lookup dropdown. Saving writes the config row in its own transaction, then pushes the grid edits
' back through da_Navigation.
Imports System.Data.SqlClient
Public Class frmTalmevioCutLate
    ''' <summary>
    ''' Shared by load and save: holds PNM_Position, tmp_CongfigTalmevio and
    ''' Tmp_TalmevioLatePosition, and the grid edits the last table in place, so Button1_Click saves
    ''' from this same DataSet.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
    Sub ChKAddPosition()
        'กรณีเพิ่มในหน้าต่อเดือน
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Copies each PNM_Position id that has no row for this company yet, with Late 0, so
            ' running it again adds nothing for positions already present. Any failure is rolled
            ' back with no message.
            cmdsqlStr = "insert into Tmp_TalmevioLatePosition (PositionID,CompanyID,Late)  select PositionID," & LoginTime.ID_Company & " as CompanyID,0 as Late from PNM_Position  where not exists (select * from Tmp_TalmevioLatePosition  where PNM_Position.PositionID=Tmp_TalmevioLatePosition.PositionID and  CompanyID=" & LoginTime.ID_Company & " ) "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()


            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
    End Sub
    Private Sub frmTalmevioCutLate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run before Tmp_TalmevioLatePosition is loaded below, or newly added positions are
        ' missing from the grid.
        ChKAddPosition()
        sqlStr = " SELECT  * FROM    PNM_Position   "
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "PNM_Position", False)

        sqlStr = " SELECT  * FROM    tmp_CongfigTalmevio  Where ID_Company=" & LoginTime.ID_Company
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "tmp_CongfigTalmevio", False)

        If ds_Navigation.Tables("tmp_CongfigTalmevio").Rows.Count > 0 Then
            TextBox1.Text = ds_Navigation.Tables("tmp_CongfigTalmevio").Rows(0).Item("LateM") & ""
            Dim a() As String

            Try
                ' Each slot is stored as "T,E,B". For example, "10,20,5" gives DCT11=10, DCE11=20
                ' and DCB11=5. With fewer than three parts, a(1) or a(2) is out of range, and the
                ' catch sets all three boxes to "0", overwriting any part already copied.
                a = Split(ds_Navigation.Tables("tmp_CongfigTalmevio").Rows(0).Item("S1") & "", ",")
                DCT11.Text = a(0) & ""
                DCE11.Text = a(1) & ""
                DCB11.Text = a(2) & ""
            Catch ex As Exception
                DCT11.Text = "0"
                DCE11.Text = "0"
                DCB11.Text = "0"
            End Try

            Try
                a = Split(ds_Navigation.Tables("tmp_CongfigTalmevio").Rows(0).Item("S2") & "", ",")
                DCT12.Text = a(0) & ""
                DCE12.Text = a(1) & ""
                DCB12.Text = a(2) & ""
            Catch ex As Exception
                DCT12.Text = "0"
                DCE12.Text = "0"
                DCB12.Text = "0"
            End Try

            Try
                a = Split(ds_Navigation.Tables("tmp_CongfigTalmevio").Rows(0).Item("S3") & "", ",")
                DCT13.Text = a(0) & ""
                DCE13.Text = a(1) & ""
                DCB13.Text = a(2) & ""
            Catch ex As Exception
                DCT13.Text = "0"
                DCE13.Text = "0"
                DCB13.Text = "0"
            End Try

            Try
                a = Split(ds_Navigation.Tables("tmp_CongfigTalmevio").Rows(0).Item("S4") & "", ",")
                DCT14.Text = a(0) & ""
                DCE14.Text = a(1) & ""
                DCB14.Text = a(2) & ""
            Catch ex As Exception
                DCT14.Text = "0"
                DCE14.Text = "0"
                DCB14.Text = "0"
            End Try

            Try
                a = Split(ds_Navigation.Tables("tmp_CongfigTalmevio").Rows(0).Item("S5") & "", ",")
                DCT15.Text = a(0) & ""
                DCE15.Text = a(1) & ""
                DCB15.Text = a(2) & ""
            Catch ex As Exception
                DCT15.Text = "0"
                DCE15.Text = "0"
                DCB15.Text = "0"
            End Try

        Else
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates the company's row with only ID_Company, so the UPDATE on save has a row
                ' to match. The text boxes keep their designer values.
                cmdsqlStr = " insert into tmp_CongfigTalmevio(ID_Company )  Values (" & LoginTime.ID_Company & " ) "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        ' ver หักสาย ต่อเดือน ตำแหน่ง
        sqlStr = " SELECT  * FROM    Tmp_TalmevioLatePosition  Where CompanyID=" & LoginTime.ID_Company
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Tmp_TalmevioLatePosition", False)

        ' The grid edits this table directly inside ds_Navigation. The dropdown bound on the next
        ' line shows PNM_Position rows for each PositionID.
        GridEX_Position.SetDataBinding(ds_Navigation, "Tmp_TalmevioLatePosition")

        CType(GridEX_Position.DropDowns(0), Janus.Windows.GridEX.GridEXDropDown).SetDataBinding(ds_Navigation, "PNM_Position")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim saved As Boolean = True

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Values bind to the ? placeholders, and the six parameters below are added in the
            ' same order: LateM, then S1 to S5.
            cmdsqlStr = "Update  tmp_CongfigTalmevio  set LateM=?, S1=?,S2=?,S3=?,S4=?,S5=?   " & _
                      " Where  ID_Company =" & LoginTime.ID_Company

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()


            cExecute.Transaction()
            cExecute.sqlParameter_Value("@P1", "NV", TextBox1.Text)
            ' Rebuilds the "T,E,B" text that the load splits back into three boxes.
            cExecute.sqlParameter_Value("@P2", "NV", DCT11.Text & "," & DCE11.Text & "," & DCB11.Text & "")
            cExecute.sqlParameter_Value("@P3", "NV", DCT12.Text & "," & DCE12.Text & "," & DCB12.Text & "")
            cExecute.sqlParameter_Value("@P4", "NV", DCT13.Text & "," & DCE13.Text & "," & DCB13.Text & "")
            cExecute.sqlParameter_Value("@P5", "NV", DCT14.Text & "," & DCE14.Text & "," & DCB14.Text & "")
            cExecute.sqlParameter_Value("@P6", "NV", DCT15.Text & "," & DCE15.Text & "," & DCB15.Text & "")
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' On failure, saved is cleared so the success message is skipped, but the grid save
            ' below still runs.
            cExecute.Rollback()
            saved = False
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Runs whether or not the config update succeeded, so grid edits are saved on their own.
        ' It sits outside the Try, so an error here is not caught by this method.
        da_Navigation.Update(ds_Navigation, "Tmp_TalmevioLatePosition")
        ' Confirms only the config update, since a failure in the grid save above would leave this
        ' method before reaching it.
        If saved Then
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub GroupBox20_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox20.Enter

    End Sub
End Class
