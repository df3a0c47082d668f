' Edits the TaM_Leave table in a grid, together with one company's point and check settings from
' TAM_SETUPCompany. On load, the form sets captions, fills the grid and copies the settings into
' text boxes, falling back to defaults when a value cannot be read. The btnexit handler writes the
' grid changes back through the adapter, then updates the company row in its own transaction.
' Load_LeaveName fills the LoginTime.Leave array from the same leave table.
Imports System.Data.SqlClient
Public Class frmpoint
    ''' <summary>
    ''' Backs the grid. loaddata fills this pair and btnexit_Click writes its changes back, so both
    ''' must use the table name "TaM_Leave".
    ''' </summary>
    Dim da_table As New Mydata(adoConn, "", "")
    Dim ds_table As New DataSet
     
    ''' <summary>
    ''' Shared by Load_LeaveName and the Load handler. Each query first clears its named table so
    ''' that new rows replace the old ones rather than being added to them.
    ''' </summary>
    Dim da_conFig As New Mydata(adoConn, "", "")
    Dim ds_conFig As New DataSet
    Dim da_ck As New Mydata(adoConn, "", "")

    Public strsqldetail As String
    Public sField As String
    Public sField1 As String
    Public sField2 As String
    Public MTable As String
    Public strname As String
    Public CheckCMB As Integer = 0
    Public Column1 As String
    Public Column2 As String
    Public Sub LoadLang()

        ' Only English swaps in the loaded labels; otherwise the designer text stays. Column 2 is
        ' also rebound so that the grid shows Leave_NameE.
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 1)

            grd_Detail.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 2)
            grd_Detail.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 12)
            grd_Detail.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 3)

            grd_Detail.Tables(0).Columns(2).DataMember = "Leave_NameE"
            grd_Detail.Tables(0).Columns(4).Caption = LoginTime.Ck_Label(Me.Name, 4)

            Label3.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label4.Text = LoginTime.Ck_Label(Me.Name, 6)
            Label5.Text = LoginTime.Ck_Label(Me.Name, 7)

            Label1.Text = LoginTime.Ck_Label(Me.Name, 8)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 9)

            btnexit.Text = LoginTime.Ck_Label(Me.Name, 10)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 11)
        End If
    End Sub
    Public Sub loaddata()
        Try
            ' Clearing first keeps repeated calls from appending duplicate rows. On the first call
            ' the table does not exist yet, and the empty Catch absorbs the exception.
            ds_table.Tables("TaM_Leave").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = "select * from TaM_Leave   "
        da_table.GetDataset(ds_table, sqlStr, "TaM_Leave", False)

        Me.grd_Detail.SetDataBinding(ds_table, "TaM_Leave")

    End Sub
   

    Private Sub grd_Detail_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd_Detail.KeyUp
        

    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        
        ' Pushes the grid's pending edit into ds_table before the adapter sends the changed rows.
        grd_Detail.UpdateData()
        da_table.Update(ds_table, "TaM_Leave")

        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Val with & "" turns blank or partly numeric text into a number, for example "" gives
            ' 0 and "12abc" gives 12. This way the SQL always receives a numeric literal.
            cmdsqlStr = " update  TAM_SETUPCompany   set  CkMinute=" & Val(CkMinute.Text & "") & _
                         ",Ckp1=" & Val(CKp1.Text & "") & ", ckP2=" & Val(Ckp2.Text & "") & ", Point_Abs=" & Val(Tabs.Text & "") & _
                         " ,Point_late= " & Val(Tlate.Text & "") & ",Point_early=" & Val(Tearly.Text & "") & _
                         "    Where ID_Company =" & LoginTime.ID_Company

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            ' Only the company update is rolled back here, because the grid changes were written
            ' earlier outside this transaction. Exit Sub skips Close and the success message.
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End Try
        cExecute.Close()

        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Public Sub Load_LeaveName()
        LoginTime.Leave(1) = TMsg.พักร้อน
        ' Each ID_Leave from 2 to 20 is looked up separately. An ID with no row leaves that Leave
        ' entry as it was. Lang "T" picks Leave_NameT, and any other value picks Leave_NameE.
        For i As Integer = 2 To 20
            Try
                ds_conFig.Tables("TAM_Leave").Clear()
                FileSystem.Reset()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT TAM_Leave.*  FROM TAM_Leave Where ID_Leave=" & i
            da_conFig.GetDataset(ds_conFig, sqlStr, "TAM_Leave", False)
            If ds_conFig.Tables("TAM_Leave").Rows.Count > 0 Then
                If LoginTime.Lang = "T" Then
                    LoginTime.Leave(i) = ds_conFig.Tables("TAM_Leave").Rows(0).Item("Leave_NameT") & ""
                Else
                    LoginTime.Leave(i) = ds_conFig.Tables("TAM_Leave").Rows(0).Item("Leave_NameE") & ""
                End If
            End If
        Next
    End Sub
    Private Sub frmpoint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FMain.Text = TMsg.ระบบเวลา + "[" + TMsg.ชื่อการลา + "]"
        LoadLang()
        loaddata()
        If LoginTime.TypeProcess <> 58 Then GroupBox1.Visible = False
        Try
            ds_conFig.Tables("TAM_SETUPCompany").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT  TAM_SETUPCompany.*   FROM  TAM_SETUPCompany   Where ID_Company =" & LoginTime.ID_Company
        da_conFig.GetDataset(ds_conFig, sqlStr, "TAM_SETUPCompany", False)
        ' When no row matches the company, the text boxes keep their designer values.
        If ds_conFig.Tables("TAM_SETUPCompany").Rows.Count > 0 Then

            ' & "" turns DBNull into an empty string, so a null shows as blank. A failed read,
            ' such as a missing column, resets all three point boxes to 0.
            Try
                Tabs.Text = ds_conFig.Tables("TAM_SETUPCompany").Rows(0).Item("Point_Abs") & ""
                Tlate.Text = ds_conFig.Tables("TAM_SETUPCompany").Rows(0).Item("Point_late") & ""
                Tearly.Text = ds_conFig.Tables("TAM_SETUPCompany").Rows(0).Item("Point_early") & ""
            Catch ex As Exception
                Tabs.Text = "0"
                Tearly.Text = "0"
                Tlate.Text = "0"

            End Try
            ' A failure here sets the defaults CkMinute 10, CkP1 2 and CkP2 4 together, even if
            ' only one value failed.
            Try
                CkMinute.Text = ds_conFig.Tables("TAM_SETUPCompany").Rows(0).Item("CkMinute") & ""
                CKp1.Text = ds_conFig.Tables("TAM_SETUPCompany").Rows(0).Item("CkP1") & ""
                Ckp2.Text = ds_conFig.Tables("TAM_SETUPCompany").Rows(0).Item("CkP2") & ""

            Catch ex As Exception
                CkMinute.Text = "10"
                CKp1.Text = "2"
                Ckp2.Text = "4"

            End Try
            

        End If
        ' The save button's enabled state comes from Ck_MENU_VADE only when Type_OpenMenu is 1.
        If LoginTime.Type_OpenMenu = 1 Then
            Me.btnexit.Enabled = LoginTime.Ck_MENU_VADE("172", "E")
        End If
        If LoginTime.TypeProcess = 331 Then
            Label4.Text = "สายต่อนาที"
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
