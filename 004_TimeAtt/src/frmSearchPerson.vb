''' <summary>
''' Person-lookup dialog that loads active, non-deleted persons into the "Person" table of ds,
''' filters them through a DataView and binds the view to GridEX1. F_find builds the filter from the
''' field picked in ComboBox1 and the match mode picked in the radio buttons. The caller sets Case_
''' and fMe, and also Y and M for the shift check, before showing the form. A double-click on a row
''' either passes that row's first grid value to fMe._Find or sets fMe.personcode, then closes the
''' form. When TypeProcess is 107 and Case_ is "frmsetShift", CheckBox1 switches to a query that
''' adds three Cmb name columns and drops persons who already have any day entry in TAM_Work for
''' month M of year Y.
''' </summary>
Public Class frmSearchPerson
    ''' <summary>
    ''' Both loaders refill the same "Person" table in ds, and dv is rebuilt over that table on
    ''' every F_find call, so the grid always shows the last loaded set.
    ''' </summary>
    Dim da As New Mydata(adoConn, "", ""), ds As New DataSet, dv As DataView
    Dim sqlSearch, sql As String, GetMasterData As New GetMasterData
    ''' <summary>
    ''' fMe is late-bound; the double-click handler calls _Find or sets personcode on it, depending
    ''' on Case_.
    ''' </summary>
    Public fMe As Object, Case_ As String
    ''' <summary>
    ''' Y and M are used only by GetPersonCkShift to pick the TAM_Work month to check.
    ''' </summary>
    Public Y, M As Integer

    ''' <summary>
    ''' Only the English setting changes anything here; otherwise the designer texts and combo items
    ''' stay as they are.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)

            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            Me.GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 1)
            Me.Button1.Text = LoginTime.Ck_Label(Me.Name, 3)
            Me.RadioButton1.Text = LoginTime.Ck_Label(Me.Name, 4)
            Me.RadioButton2.Text = LoginTime.Ck_Label(Me.Name, 5)
            Me.RadioButton3.Text = LoginTime.Ck_Label(Me.Name, 6)

            Me.GridEX1.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 7)
            Me.GridEX1.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 8)
            Me.GridEX1.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 9)
            ' Columns 2 and 3 are hidden and columns 4 and 5 are shown, using the same two labels
            ' (8 and 9).
            Me.GridEX1.Tables(0).Columns(2).Visible = False
            Me.GridEX1.Tables(0).Columns(3).Visible = False

            Me.GridEX1.Tables(0).Columns(4).Visible = True
            Me.GridEX1.Tables(0).Columns(5).Visible = True
            Me.GridEX1.Tables(0).Columns(4).Caption = LoginTime.Ck_Label(Me.Name, 8)
            Me.GridEX1.Tables(0).Columns(5).Caption = LoginTime.Ck_Label(Me.Name, 9)

            ' The order of these items must match the indexes used in F_find and
            ' ComboBox1_SelectedIndexChanged: 0 All, 1 code, 2 card, 3 to 6 names, 7 ID card, 8
            ' age, 9 address.
            ComboBox1.Items.Clear()
            ComboBox1.Items.Add("All")
            ComboBox1.Items.Add("Employee Code")
            ComboBox1.Items.Add("Employee Card")
            ComboBox1.Items.Add("Name (in Thai)")
            ComboBox1.Items.Add("Surname (in Thai)")
            ComboBox1.Items.Add("Name (in Eng)")
            ComboBox1.Items.Add("Surname (in Eng)")
            ComboBox1.Items.Add("ID Card")
            ComboBox1.Items.Add("Age")
            ComboBox1.Items.Add("Address")
            Me.Button2.Text = LoginTime.Ck_Label(Me.Name, 2)
        End If
    End Sub
    Private Sub frmSearchPerson_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Data is loaded before LoadLang so the grid exists when its column captions are set.
        Call GetPerson()
        Call LoadLang()
        ' Setting the index raises SelectedIndexChanged, which enables the search box and the
        ' match-mode group for the code search.
        ComboBox1.SelectedIndex = 1
        Timer1.Enabled = True
        If LoginTime.TypeProcess = 107 Then
            If Case_ = "frmsetShift" Then
                CheckBox1.Visible = True
                Button3.Visible = True
                ' The added columns land at indexes 6, 7 and 8 only if the root table has six
                ' columns at this point; their DataMembers are filled only by GetPersonCkShift's
                ' query.
                Me.GridEX1.Tables(0).Columns.Add()
                Me.GridEX1.Tables(0).Columns(6).Caption = LoginTime.L_Cmb1E
                Me.GridEX1.Tables(0).Columns(6).DataMember = "Cmb1NameE"
                Me.GridEX1.Tables(0).Columns.Add()
                Me.GridEX1.Tables(0).Columns(7).Caption = LoginTime.L_Cmb2E
                Me.GridEX1.Tables(0).Columns(7).DataMember = "Cmb2NameE"
                Me.GridEX1.Tables(0).Columns.Add()
                Me.GridEX1.Tables(0).Columns(8).Caption = LoginTime.L_Cmb3E
                Me.GridEX1.Tables(0).Columns(8).DataMember = "Cmb3NameE"
            End If
        End If
    End Sub
    Private Sub GetPerson()
        ' On the first call the "Person" table does not exist yet, so the failed clear is
        ' swallowed and GetDataset creates the table.
        Try
            ds.Tables("Person").Rows.Clear()
        Catch ex As Exception
        End Try
        ' Age is a plain year difference: someone born in December 1990 shows 34 throughout 2024,
        ' even before their birthday.
        sql = "SELECT  PNT_Person.LnameT, YEAR(GETDATE()) - YEAR(PNT_Person.BirthDate) AS Age, PNT_Person.PersonID, PNT_Person.PersonCode , " & _
                "PNT_Person.PersonCardID, PNM_Amphur.AmphurT, PNT_Person.FnameT, PNT_Person.FnameE, PNT_Person.LnameE" & _
           "  ,PNT_Person.IdentityID " & _
           "    FROM PNT_Person LEFT OUTER JOIN   PNM_Amphur ON PNT_Person.CurrentAmphur = PNM_Amphur.AmphurID"
        ' The next text starts with "and", so LoginTime.L_Wh has to open a WHERE clause for the
        ' statement to be valid.
        sql = sql & LoginTime.L_Wh & " and ResignStatus=1 and "
        sql = sql & " ChkDeletePerson=1   order by PersonCode"
        da.GetDataset(ds, sql, "Person", False)
    End Sub
    Private Sub GetPersonCkShift()
        ' Builds "(TAM_Work.DS1 <> '') or (TAM_Work.DS2 <> '') ... or (TAM_Work.DS31 <> '')",
        ' which is true when any day slot of the month holds a value.
        Dim Wher As String = "(TAM_Work.DS1 <> '') "
        For i As Integer = 2 To 31
            Wher = Wher & " or (TAM_Work.DS" & i & " <> '') "
        Next

        Try
            ds.Tables("Person").Rows.Clear()
        Catch ex As Exception
        End Try
        ' The inner joins leave out anyone without matching Cmb1, Cmb2 and Cmb3 rows. The card,
        ' ID card, age and address columns are those GetPerson loads, so every filter in F_find
        ' finds its values.
        sql = "SELECT  PNT_Person.LnameT, YEAR(GETDATE()) - YEAR(PNT_Person.BirthDate) AS Age, PNT_Person.PersonID, PNT_Person.PersonCode ,   " & _
                "PNT_Person.PersonCardID, PNM_Amphur.AmphurT, PNT_Person.FnameT, PNT_Person.FnameE, PNT_Person.LnameE ,PNT_Person.IdentityID ," & _
           "PNM_Cmb1.Cmb1NameE ,PNM_Cmb2.Cmb2NameE ,PNM_Cmb3.Cmb3NameE    From PNT_Person   " & _
           " INNER JOIN PNM_Cmb1 ON  PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID   " & _
           " INNER JOIN PNM_Cmb2 ON  PNT_Person.Cmb2ID =  PNM_Cmb2.Cmb2ID " & _
           " INNER JOIN PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID " & _
           " LEFT OUTER JOIN   PNM_Amphur ON PNT_Person.CurrentAmphur = PNM_Amphur.AmphurID "
        ' This path filters by company ID rather than by LoginTime.L_Wh.
        sql = sql & " Where  PNT_Person.ResignStatus=1 and  PNT_Person.ChkDeletePerson=1 " & _
        "and PNT_Person.CompanyID = " & LoginTime.ID_Company
        sql = sql & " order by PersonCode"
        da.GetDataset(ds, sql, "Person", False)
        Dim CN As New connExecute(adoConn)
        Dim dr As DataRow, Ob1 As Object
        ' Runs one scalar query per loaded person, so the cost grows with the row count. A
        ' PersonID above zero means the person already has work data for Y/M, and the row is
        ' marked deleted.
        For Each dr In ds.Tables("Person").Rows
            sql = "  SELECT top 1 TAM_Work.PersonID " & _
                  " FROM  TAM_Work WHERE  TAM_Work.PersonID = " & dr("PersonID") & _
                  " and  (" & Wher & ") and  TAM_Work.Work_Year=" & Y & _
                  "  and TAM_Work.work_Month=" & M & " "
            Ob1 = CN.ExecuteScalar(sql, Nothing)
            If Val(Ob1) > 0 Then
                dr.Delete()
            End If
        Next
        ' Commits the deletions so the rows leave the table before F_find builds its view.
        ds.Tables("Person").AcceptChanges()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If LoginTime.TypeProcess = 107 Then
            If Case_ = "frmsetShift" Then
                ' The checkbox picks which query refills the table; the extra columns and grouping
                ' are shown only with the shift-check data.
                If CheckBox1.Checked = True Then
                    Call GetPersonCkShift()

                    Try
                        Me.GridEX1.Tables(0).Columns(6).Visible = True
                        Me.GridEX1.Tables(0).Columns(7).Visible = True
                        Me.GridEX1.Tables(0).Columns(8).Visible = True
                    Catch ex As Exception
                    End Try
                    Me.GridEX1.GroupByBoxVisible = True
                Else
                    Call GetPerson()
                    Try
                        Me.GridEX1.Tables(0).Columns(6).Visible = False
                        Me.GridEX1.Tables(0).Columns(7).Visible = False
                        Me.GridEX1.Tables(0).Columns(8).Visible = False
                    Catch ex As Exception
                    End Try
                    Me.GridEX1.GroupByBoxVisible = False

                    ' Groups are cleared along with hiding the group box so the plain list is not
                    ' left grouped.
                    Me.GridEX1.RootTable.Groups.Clear()
                End If
            End If
        End If
        Call F_find()
    End Sub

    ''' <summary>
    ''' Case 0 sets no RowFilter, so every loaded row is shown. For example, radio 1 with "A01" on
    ''' index 1 gives "PersonCode Like 'A01%'".
    ''' </summary>
    Public Sub F_find()
        dv = New DataView(ds.Tables("Person"))
        dv.Sort = "PersonCode"
        ' Single quotes are doubled for the equality and age filters; the Like modes pass the raw
        ' text through EscapeLike instead.
        Dim searchText As String = Replace(txtSearch.Text, "'", "''")
        If RadioButton1.Checked = True Then
            sqlSearch = "Like '" & frmSearchPersonAll.EscapeLike(txtSearch.Text) & "%'"
        ElseIf RadioButton2.Checked = True Then
            sqlSearch = "Like '%" & frmSearchPersonAll.EscapeLike(txtSearch.Text) & "%'"
        ElseIf RadioButton3.Checked = True Then
            sqlSearch = "='" & searchText & "'"
        End If

        Select Case ComboBox1.SelectedIndex
            Case 0
            Case 1
                dv.RowFilter = "PersonCode " & sqlSearch
            Case 2
                dv.RowFilter = "PersonCardID " & sqlSearch
            Case 3
                dv.RowFilter = "FnameT " & sqlSearch
            Case 4
                dv.RowFilter = "LnameT " & sqlSearch
            Case 5
                dv.RowFilter = "FnameE " & sqlSearch
            Case 6
                dv.RowFilter = "LnameE " & sqlSearch
            Case 7
                dv.RowFilter = "IdentityID " & sqlSearch
            Case 8
                ' Age ignores the match mode and compares its text exactly, so typing 34 gives
                ' "Convert(Age, 'System.String')='34'".
                dv.RowFilter = "Convert(Age, 'System.String')='" & searchText & "'"
            Case 9
                dv.RowFilter = "AmphurT " & sqlSearch
        End Select
        Me.GridEX1.SetDataBinding(dv, "")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Me.GridEX1.RecordCount <> 0 Then
        End If
        Me.Close()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Select Case ComboBox1.SelectedIndex
            Case 0
                txtSearch.Enabled = False
                GroupBox2.Enabled = False
            Case 1, 2, 3, 4, 5, 6, 7
                txtSearch.Enabled = True
                GroupBox2.Enabled = True
            ' The match-mode group is disabled for age because F_find always uses an exact
            ' comparison there.
            Case 8
                txtSearch.Enabled = True
                GroupBox2.Enabled = False
            Case 9
                txtSearch.Enabled = True
                GroupBox2.Enabled = True
        End Select
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        ' Each listed caller is handed the value of the grid's first column through _Find, except
        ' the personcode branch. Any Case_ not listed here only closes the form.
        Select Case Case_
            Case "frmOTbyUser", "frmTmpEmp", "frmTmpLeave", "frmLeaveForm", _
                "frmSelectPersonHoliday", "frmSetShift", "frmsetShift", "frmObmevikShift", _
                "frmBeforeProcess", "frmAfterProcessDay", "frmAfterProcessMonth"
                fMe._Find(Me.GridEX1.GetValue(0))
            Case "frmChangeTimeInout"
                fMe._Find(Me.GridEX1.GetValue(0))

            Case "FrmShiftbyuser"
                fMe._Find(Me.GridEX1.GetValue(0))
                Me.Close()

            Case "frmDiligent"
                fMe._Find(Me.GridEX1.GetValue(0))
            Case "frmMission", "frmMission2"
                fMe._Find(Me.GridEX1.GetValue(0))

                Me.Close()

            Case "frmT1"
                fMe._Find(Me.GridEX1.GetValue(0))
                Me.Close()

            Case "frmWorkDay_ShutdownByUser"
                fMe._Find(Me.GridEX1.GetValue(0))

            Case "frmOTNormal"
                fMe._Find(Me.GridEX1.GetValue(0))
            Case "frmPigeon"
                fMe._Find(Me.GridEX1.GetValue(0))


            Case "frmObmevikHoliday", "TAP_TimeObmevikTimeout"
                ' These callers receive column 1 as a string, since appending "" turns a null
                ' value into an empty string.
                fMe.personcode = Me.GridEX1.GetValue(1) & ""
                Me.Close()

            Case "frmRaldaVanMachine"
                fMe._Find(Me.GridEX1.GetValue(0))
            Case "frmShowDatabyday"
                fMe._Find(Me.GridEX1.GetValue(0))
            Case "frmJobDRAVOFEN"
                fMe._Find(Me.GridEX1.GetValue(0))

        End Select
        ' Runs after every branch, so the Close calls inside the cases only close the form
        ' earlier.
        Me.Close()
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        ' Key code 13 is Enter, so pressing Enter runs the same search as the button.
        If Asc(e.KeyChar) = 13 Then
            Call F_find()
        End If
    End Sub

    ''' <summary>
    ''' One-shot timer that moves focus to the search box after the form has loaded, then turns
    ''' itself off.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        txtSearch.Focus()
        Timer1.Enabled = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New frmExportProcess, DT As Object
        ' Without a prior search dv is still Nothing, so one is built first; the export then gets
        ' a copy of the currently filtered rows together with the grid itself.
        If dv Is Nothing Then Call F_find()
        DT = dv.ToTable
        frm.ds_.Tables.Add(DT)
        frm.gdxExport = GridEX1
        ckTE()
        frm.Old_DaTA_ = "Export Excel"
        frm.New_DaTA_ = Me.Name
        frm.ShowDialog()
        frm.Dispose()
        ckTh()
    End Sub


    Private Sub GridEX1_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow

    End Sub
End Class
