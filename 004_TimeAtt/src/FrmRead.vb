' A Windows form that lists TAM_UserRead rows for the logged-in user and lets the user add, save,
' delete or export them. The public Case_ field picks the mode and must be set before the form
' loads. In mode 1, the user sends a note to a user chosen from ADM_User and sees the notes they
' sent. In any other mode, the user sees unread notes addressed to them and saves edits through
' the grid. LoadData fills ds_Table and binds the grid; the button handlers act on that same table
' and call LoadData again afterwards.
Imports System.Data.SqlClient
Public Class FrmRead
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim ds_T1 As DataSet = New DataSet
    Dim da_T1 As Mydata = New Mydata(adoConn, "", "")
    ''' <summary>
    ''' A value of 1 selects sending mode. Any other value selects reading mode in LoadData and
    ''' Button1. Only the value 2 hides the delete button and adds the bindings at load.
    ''' </summary>
    Public Case_ As Integer
    Public Sub LoadLang()
        ' Labels are replaced only when Lang is "E". Ck_Label looks up the numbered labels for
        ' this form after LoadLabel has loaded them.
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 6)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 3)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 2)
            gex.Tables(0).Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 3)
            gex.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 4)
            gex.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 2)
            gex.Tables(0).Columns(4).Caption = LoginTime.Ck_Label(Me.Name, 5)

            Button4.Text = "Close"
            mccS_Emp.DropDownList.Columns(0).Caption = "User Name"
        End If
    End Sub
    Private Sub FrmRead_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        Try
            ' On the first load the "User" table does not exist yet, so Clear throws. The empty
            ' Catch lets loading continue.
            ds_T1.Tables("User").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = "Select * from ADM_User order by UserName"
        da_T1.GetDataset(ds_T1, sqlStr, "User", False)
        mccS_Emp.SetDataBinding(ds_T1, "User")
        CType(gex.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_T1, "User")
        If Case_ = 2 Then
            Button2.Visible = False
            ' These bindings follow the current TAM_UserRead row, so the combo and the note box
            ' show whichever row is selected in the grid.
            mccS_Emp.DataBindings.Add("Value", ds_Table, "TAM_UserRead.ID_UserAdd")
            TextBox1.DataBindings.Add("Text", ds_Table, "TAM_UserRead.Note_")
        End If
    End Sub
    Public Function CkData() As Integer
        ' Throws if LoadData has not yet created the TAM_UserRead table in ds_Table.
        Return ds_Table.Tables("TAM_UserRead").Rows.Count
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Case_ = 1 Then
            ' An empty user selection leaves without saving and without any message.
            If mccS_Emp.Text = "" Then : Exit Sub : End If
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "insert into TAM_UserRead( ID_User, ID_UserAdd, Date_, Note_, CkRead) " & _
                " values(?,?,?,?,?) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", mccS_Emp.Value)
            cExecute.sqlParameter_Value("@p2", "NM", LoginTime.L_IDUser)
            cExecute.sqlParameter_Value("@p3", "D", Now)
            cExecute.sqlParameter_Value("@p4", "T", TextBox1.Text)
            ' New notes get CkRead 0, which is the value the reading-mode query filters on, so
            ' they show as unread to the recipient.
            cExecute.sqlParameter_Value("@p5", "B", 0)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Else
            ' UpdateData pushes pending grid edits into ds_Table before the adapter writes them
            ' back. The lines after Close still run.
            gex.UpdateData()
            da_Table.Update(ds_Table, "TAM_UserRead")
            Close()
        End If
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        LoadData()
        mccS_Emp.Text = ""
        TextBox1.Text = ""
    End Sub
    Public Sub LoadData()
        Try
            ds_Table.Tables("TAM_UserRead").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        ' Mode 1 lists notes this user added (ID_UserAdd). Other modes list unread notes addressed
        ' to this user, newest first.
        If Case_ = 1 Then
            sqlStr = "Select * from TAM_UserRead " & _
             " Where ID_UserAdd=" & LoginTime.L_IDUser & " order by Date_ Desc"

        Else
            sqlStr = "Select * from TAM_UserRead " & _
             " Where ID_User =" & LoginTime.L_IDUser & " and CkRead=0 order by Date_ Desc"

        End If
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_UserRead", False)
        gex.SetDataBinding(ds_Table, "TAM_UserRead")
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, _
        MessageBoxButtons.YesNo, MessageBoxIcon.Stop, _
        MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

        Else
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Delete  TAM_UserRead" & _
                    "  Where ID_Message=?"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' Column 5 of the current grid row supplies the ID_Message to delete. Any failure
                ' shows a warning and leaves the list unreloaded.
                cExecute.sqlParameter_Value("@p1", "NM", gex.GetValue(5))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                LoadData()
            Catch ex As Exception
                MessageBox.Show(TMsg.ไม่สามารถลบได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim xpForm As New frmExportProcess
        ' The export dialog receives a copy of the table. ckTE and ckTh run before and after the
        ' dialog.
        xpForm.ds_.Tables.Add(ds_Table.Tables("TAM_UserRead").Copy)
        xpForm.gdxExport = Me.gex
        ckTE()
        xpForm.Old_DaTA_ = "Export Excel"
        xpForm.New_DaTA_ = Me.Name
        xpForm.ShowDialog()
        xpForm.Dispose()
        ckTh()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Close()
    End Sub
End Class
