''' <summary>
''' Edits setup values stored in TAM_SETUPCompany for the logged-in company, and Case_Process
''' decides which controls are filled, shown and saved. The caller sets Case_Process and TSp before
''' the form loads. Load then arranges the form and calls LoadNavigation, which queries the company
''' row into ds_Navigation and copies its columns into text boxes through ConVText_Show. Button2
''' writes those boxes back through Data_SaveEdit or Data_SaveEdit2.
''' </summary>
Public Class FrmPRIROVEX
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim ds_ As New DataSet
    Dim da_ As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Values other than 4 to 7 load no data, and Button2 then saves nothing.
    ''' </summary>
    Public Case_Process As Int32
    Public TSp(3) As String
    Public tmpID As Int32

    Private Sub FrmPRIROVEX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Width = 520 : Me.Height = 128

        Select Case Case_Process
            Case 4
                LoadNavigation()
                txtBaseOTSpecial1.Text = TSp(1)
            Case 5
                LoadNavigation()
                TextBox2.Text = TSp(1)

                ' Case 5 hides the GRuT group and moves Gmpo to the top-left corner so it fills
                ' the small form.
                Me.GRuT.Visible = False
                Me.Gmpo.Top = 8
                Me.Gmpo.Left = 16
                Me.Text = TMsg.การติดตั้งค่า
            Case 6
                LoadNavigation()
                txtBaseOTSpecial1.Text = TSp(1)
                Me.Text = TMsg.การติดตั้งค่า
                Label1.Text = "สายเกินจะไม่ได้"
            Case 7
                LoadNavigation()
                txtBaseOTSpecial1.Text = TSp(1)
                Me.Text = TMsg.การติดตั้งค่า
                Label1.Text = "ต้องทำอย่างน้อย"
                GRuT.Text = "กรณีที่วันทำงานปกติตรงกับวันอาทิตย์"
        End Select
    End Sub

#Region "  LoadNavigation    "
    Sub LoadNavigation()
        ds_Navigation.Clear()
        FileSystem.Reset()
        ' The company ID is concatenated into the SQL, so only that company's setup rows come
        ' back.
        sqlStr = "SELECT  * FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        ' Reads the row at the current binding position when the company has a setup row.
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            ConVText_Show(ds_Navigation.Tables("Navigation").Rows(Me.BindingContext(ds_Navigation, "Navigation").Position))
        End If
    End Sub
    ''' <summary>
    ''' Cases 4, 6 and 7 share one box and one column, while case 5 fills two boxes, the same two
    ''' columns Data_SaveEdit2 writes. Appending "" turns a DBNull column into an empty string
    ''' instead of raising an error.
    ''' </summary>
    Sub ConVText_Show(ByVal dr As DataRow)

        Select Case Case_Process
            Case 4, 6, 7
                SpPRIROVEX1.Text = dr("SpPRIROVEXOverOT1") & ""
            Case 5
                TextBox1.Text = dr("SpPRIROVEXOverOT1") & "" 'ตั้งค่าน้ำมัน
                TextBox3.Text = dr("Sp1_ALNONO") & ""
        End Select

    End Sub
#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Updates SpPRIROVEXOverOT1 for the given ID_SetUpCompany inside a transaction. On any
    ''' exception it rolls back and, with no Return on that path, yields False.
    ''' </summary>
    Function Data_SaveEdit(ByVal id As String) As Boolean

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " Update  TAM_SETUPCompany set SpPRIROVEXOverOT1=?   Where  ID_SetUpCompany=" & id
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' The trimmed text is passed as a parameter, and only the id is spliced into the SQL.
            cExecute.sqlParameter_Value("@p1", "NV", Trim(SpPRIROVEX1.Text & ""))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            Return True

        Catch ex As Exception
            cExecute.Rollback()
        End Try
    End Function

    ''' <summary>
    ''' Follows the same pattern as Data_SaveEdit but writes TextBox1 and TextBox3 to two columns in
    ''' one update.
    ''' </summary>
    Function Data_SaveEdit2(ByVal id As String) As Boolean

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " Update  TAM_SETUPCompany set SpPRIROVEXOverOT1=? ,Sp1_ALNONO=?  Where  ID_SetUpCompany=" & id
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NV", Trim(TextBox1.Text & ""))
            cExecute.sqlParameter_Value("@p2", "NV", Trim(TextBox3.Text & ""))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            Return True

        Catch ex As Exception
            cExecute.Rollback()
        End Try
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim saved As Boolean = False
        Select Case Case_Process
            Case 4, 6, 7
                ' When no setup row was loaded, no save happens, saved stays False and no message
                ' is shown.
                If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then saved = Data_SaveEdit(ds_Navigation.Tables("Navigation").Rows(0)("ID_SetUpCompany").ToString())
            Case 5
                If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then saved = Data_SaveEdit2(ds_Navigation.Tables("Navigation").Rows(0)("ID_SetUpCompany").ToString())
        End Select

        ' Save errors are caught and rolled back inside the save functions, so this message
        ' appears only when the save succeeded.
        If saved Then MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ)
    End Sub
End Class
