''' <summary>
''' The form edits one company's nine special-OT and unpaid-leave flags together with the
''' resign-type grid, but only when Case_Process is 2; any other value loads nothing and keeps the
''' grid hidden. The caller must set Case_Process, tmpID and TSp before the form loads, because Load
''' reads them. Load fills ds_Navigation with the company's setup row and copies its flags into
''' checkboxes. It then binds ds_ to the grid. Button1 writes the checkboxes back, pushes grid edits
''' through da_ and closes the form.
''' </summary>
Public Class frmSetCompanyS
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim ds_ As New DataSet
    Dim da_ As New Mydata(adoConn, "", "")
    Public Case_Process As Integer
    ''' <summary>
    ''' Declared with upper bound 3, so it has four slots, but only indexes 1 to 3 are read here, as
    ''' labels for the three special OT types.
    ''' </summary>
    Public TSp(3) As String
    ''' <summary>
    ''' Concatenated straight into the setup query as the ID_Company filter.
    ''' </summary>
    Public tmpID As Integer


    Private Sub frmSetCompanyS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GRuT.Visible = False
        Select Case Case_Process
            Case 2 'Edit
                LoadNavigation()
                Load_ResignType()
                GRuT.Visible = True
                txtBaseOTSpecial1.Text = TSp(1)
                txtBaseOTSpecial2.Text = TSp(2)
                txtBaseOTSpecial3.Text = TSp(3)
                ' Each caption is the fixed prefix plus the matching label, so TSp(1) = "A" gives
                ' column 1 the caption "ไม่จ่ายA"; columns 1 to 3 line up with indexes 1 to 3.
                grd_Detail.RootTable.Columns(1).Caption = "ไม่จ่าย" & TSp(1)
                grd_Detail.RootTable.Columns(2).Caption = "ไม่จ่าย" & TSp(2)
                grd_Detail.RootTable.Columns(3).Caption = "ไม่จ่าย" & TSp(3)
        End Select

    End Sub
    Sub LoadNavigation()
        ' The dataset is cleared before the refill so that rows from an earlier load do not pile
        ' up in the Navigation table.
        ds_Navigation.Clear()
        Reset()
        sqlStr = "SELECT  * FROM TAM_SETUPCompany Where ID_Company=" & tmpID & "  "
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        ' This reads the row at the binding's current position, which is the first row of a
        ' freshly filled table, when the company has a setup row.
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            ConVText_Show(ds_Navigation.Tables("Navigation").Rows(BindingContext(ds_Navigation, "Navigation").Position))
        End If
    End Sub
    Sub Load_ResignType()
        ds_.Clear()
        Reset()
        sqlStr = "SELECT  * FROM  PNM_ResignType "
        da_.GetDataset(ds_, sqlStr, "PNM_ResignType", False)
        grd_Detail.SetDataBinding(ds_, "PNM_ResignType")
    End Sub

    ''' <summary>
    ''' Each of the nine columns drives one checkbox. DBNull leaves the box unchecked, and any other
    ''' value is converted implicitly to Boolean.
    ''' </summary>
    Sub ConVText_Show(ByVal dr As DataRow)
        If IsDBNull(dr("BaseOTSpecial1")) = True Then
            ckBaseOTSpecial1.Checked = False
        Else
            ckBaseOTSpecial1.Checked = dr("BaseOTSpecial1")
        End If
        If IsDBNull(dr("BaseOTSpecial2")) = True Then
            ckBaseOTSpecial2.Checked = False
        Else
            ckBaseOTSpecial2.Checked = dr("BaseOTSpecial2")
        End If
        If IsDBNull(dr("BaseOTSpecial3")) = True Then
            ckBaseOTSpecial3.Checked = False
        Else
            ckBaseOTSpecial3.Checked = dr("BaseOTSpecial3")
        End If
        If IsDBNull(dr("ckBaseOTOutSpecial1")) = True Then
            ckBaseOTOutSpecial1.Checked = False
        Else
            ckBaseOTOutSpecial1.Checked = dr("ckBaseOTOutSpecial1")
        End If
        If IsDBNull(dr("ckBaseOTOutSpecial2")) = True Then
            ckBaseOTOutSpecial2.Checked = False
        Else
            ckBaseOTOutSpecial2.Checked = dr("ckBaseOTOutSpecial2")
        End If
        If IsDBNull(dr("ckBaseOTOutSpecial3")) = True Then
            ckBaseOTOutSpecial3.Checked = False
        Else
            ckBaseOTOutSpecial3.Checked = dr("ckBaseOTOutSpecial3")
        End If
        If IsDBNull(dr("NotPayleaveHD1")) = True Then
            ckNotPayleaveHD1.Checked = False
        Else
            ckNotPayleaveHD1.Checked = dr("NotPayleaveHD1")
        End If
        If IsDBNull(dr("NotPayleaveHD2")) = True Then
            ckNotPayleaveHD2.Checked = False
        Else
            ckNotPayleaveHD2.Checked = dr("NotPayleaveHD2")
        End If
        If IsDBNull(dr("NotPayleaveHD3")) = True Then
            ckNotPayleaveHD3.Checked = False
        Else
            ckNotPayleaveHD3.Checked = dr("NotPayleaveHD3")
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Select Case Case_Process
            Case 2 'Edit

                ' Only the first row's ID_SetUpCompany is used. With no setup row, no flag update
                ' is sent, but grid edits are still saved and the form still closes.
                If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then Call Data_SaveEdit(ds_Navigation.Tables("Navigation").Rows(0)("ID_SetUpCompany"))
                da_.UpdateNoTry(ds_, "PNM_ResignType")
        End Select
        Me.Close()
    End Sub

    Function Data_SaveEdit(ByVal id As String) As Boolean
        cExecute = New connExecute("")
        ' The ? placeholders are filled by position, so the nine parameters below must be added in
        ' the same order as these columns; the @p names do not choose the slot. The id is
        ' concatenated into the text rather than bound as a parameter.
        cmdsqlStr = " Update  TAM_SETUPCompany set BaseOTSpecial1=?,BaseOTSpecial2=?,BaseOTSpecial3=?,ckBaseOTOutSpecial1=?,ckBaseOTOutSpecial2=?,ckBaseOTOutSpecial3=?,NotPayleaveHD1=?,NotPayleaveHD2=?,NotPayleaveHD3=?   Where  ID_SetUpCompany=" & id
        cExecute.sqlStr = cmdsqlStr

        cExecute.cmdConnection()
        ' The "B" argument is the same for all nine values, since each is a checkbox state.
        cExecute.sqlParameter_Value("@p1", "B", ckBaseOTSpecial1.Checked)
        cExecute.sqlParameter_Value("@p2", "B", ckBaseOTSpecial2.Checked)
        cExecute.sqlParameter_Value("@p3", "B", ckBaseOTSpecial3.Checked)
        cExecute.sqlParameter_Value("@p4", "B", ckBaseOTOutSpecial1.Checked)
        cExecute.sqlParameter_Value("@p5", "B", ckBaseOTOutSpecial2.Checked)
        cExecute.sqlParameter_Value("@p6", "B", ckBaseOTOutSpecial3.Checked)
        cExecute.sqlParameter_Value("@p7", "B", ckNotPayleaveHD1.Checked)
        cExecute.sqlParameter_Value("@p8", "B", ckNotPayleaveHD2.Checked)
        cExecute.sqlParameter_Value("@p9", "B", ckNotPayleaveHD3.Checked)
        cExecute.ExecuteNonQuery()

    End Function

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
