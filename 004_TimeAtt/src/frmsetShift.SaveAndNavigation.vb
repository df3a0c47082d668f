' Saves one person's work calendar and shift template, and drives the person grid that selects
' whose data is shown. The calendar is twelve tables named Month1 to Month12, and each table's
' first row holds per-day columns for days 1 to 31. CkloadData is the hub: it reads the current
' grid row, sets tmpID, refreshes the month data and the template combo, and passes the holiday
' plate and employee to frHD. Data_SaveAdd depends on tmpID and ds_DataWork having been filled by
' that load. Clicking the grid, picking a person code and _Find all end in CkloadData, while the
' menu items only regroup the grid.
Partial Public Class frmsetShift
    Inherits System.Windows.Forms.Form

    Function Data_SaveAdd()
        cExecute = New connExecute("")
        Dim i As Integer, j As Integer
        Dim tmp As String()
        ' Month rows are written only when a year is chosen, but the shift template update below
        ' runs either way.
        If mccYear.Text.Trim <> "" Then
            For i = 1 To 12
                ' Pending edits in bound controls must be pushed into each month table before the
                ' rows are read, or the last typed value would not be saved.
                Me.BindingContext(ds_DataWork, "Month" & i).EndCurrentEdit()
            Next
            For i = 1 To 12
                ' A PersonID of 0 in the month's row marks a month with no stored record, so it is
                ' inserted; any other value updates the existing record for that year, month and
                ' person.
                If ds_DataWork.Tables("Month" & i).Rows(0).Item("PersonID") = 0 Then
                    ReDim tmp(6)
                    tmp(0) = " INSERT INTO TAM_Work( Work_Year, work_Month, PersonID, DS1, DS2, DS3, DS4, DS5, DS6, DS7, DS8, DS9, DS10, DS11, DS12, DS13, DS14, DS15, DS16, DS17, DS18, DS19, DS20, DS21, DS22, DS23, DS24,DS25, DS26, DS27, DS28, DS29, DS30, DS31 " & " ,DB1, DB2,DB3,DB4, DB5, DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20, DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31 " & " ,  CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20, " & " CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, CKH31  " & " , CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10, CKOTDS11, CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15, CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20, CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30, CKOTDS31 " & ", CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, CKOTDB8, CKOTDB9, CKOTDB10, CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15, CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20, CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30, CKOTDB31" & ") VALUES("
                    tmp(1) = Val(mccYear.Text.Trim)
                    tmp(2) = ","
                    tmp(3) = i
                    tmp(4) = ","
                    tmp(5) = tmpID
                    ' The placeholders follow the column order above, so a value set as @pN lands
                    ' in the Nth column after PersonID.
                    tmp(6) = ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                    cmdsqlStr = Join(tmp, "")
                Else
                    ReDim tmp(5)
                    ' The key values are concatenated into the WHERE clause, and only the 155 day
                    ' columns are passed as parameters.
                    tmp(0) = " Update TAM_Work set DS1=?, DS2=?, DS3=?, DS4=?, DS5=?, DS6=?, DS7=?, DS8=?, DS9=?, DS10=?, DS11=?, DS12=?, DS13=?, DS14=?, DS15=?, DS16=?, DS17=?, DS18=?, DS19=?, DS20=?, DS21=?, DS22=?, DS23=?, DS24=?,DS25=?, DS26=?, DS27=?, DS28=?, DS29=?, DS30=?, DS31=? " & " ,DB1=?, DB2=?,DB3=?,DB4=?, DB5=?, DB6=?, DB7=?, DB8=?, DB9=?, DB10=?, DB11=?, DB12=?, DB13=?, DB14=?, DB15=?, DB16=?, DB17=?, DB18=?, DB19=?, DB20=?, DB21=?, DB22=?, DB23=?, DB24=?, DB25=?, DB26=?, DB27=?, DB28=?, DB29=?, DB30=?, DB31=? " & ",CKH1=?, CKH2=?, CKH3=?, CKH4=?, CKH5=?, CKH6=?, CKH7=?, CKH8=?, CKH9=?, CKH10=?, CKH11=?, CKH12=?, CKH13=?, CKH14=?, CKH15=?, CKH16=?, CKH17=?, CKH18=?, CKH19=?, CKH20=?, " & " CKH21=?, CKH22=?, CKH23=?, CKH24=?, CKH25=?, CKH26=?, CKH27=?, CKH28=?, CKH29=?, CKH30=?, CKH31=?    " & ",CKOTDS1=?, CKOTDS2=?, CKOTDS3=?, CKOTDS4=?, CKOTDS5=?, CKOTDS6=?, CKOTDS7=?, CKOTDS8=?, CKOTDS9=?, CKOTDS10=?, CKOTDS11=?, CKOTDS12=?, CKOTDS13=?, CKOTDS14=?, CKOTDS15=?, CKOTDS16=?, CKOTDS17=?, CKOTDS18=?, CKOTDS19=?, CKOTDS20=?, CKOTDS21=?, CKOTDS22=?, CKOTDS23=?, CKOTDS24=?, CKOTDS25=? " & " ,CKOTDS26=?, CKOTDS27=?, CKOTDS28=?, CKOTDS29=?, CKOTDS30=?, CKOTDS31=? " & " ,CKOTDB1=?, CKOTDB2=?, CKOTDB3=?, CKOTDB4=?, CKOTDB5=?, CKOTDB6=?, CKOTDB7=?, CKOTDB8=?, CKOTDB9=?, CKOTDB10=?, CKOTDB11=?, CKOTDB12=?, CKOTDB13=?, CKOTDB14=?, CKOTDB15=?, CKOTDB16=?, CKOTDB17=?, CKOTDB18=?, CKOTDB19=?, CKOTDB20=?, CKOTDB21=?, CKOTDB22=?, CKOTDB23=?, CKOTDB24=?, CKOTDB25=? " & " ,CKOTDB26=?, CKOTDB27=?, CKOTDB28=?, CKOTDB29=?, CKOTDB30=?, CKOTDB31=? " & " Where  Work_Year=" & Val(CType(mccYear.Text.Trim, String)) & " and work_Month=" & i & " and PersonID=" & tmpID
                    cmdsqlStr = Join(tmp, "")
                End If
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' This type list declares every parameter in @p order, with the NV entries for the
                ' text columns first and the B entries for the flag columns after.
                cExecute.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")
                For j = 1 To 31
                    ' Appending "" turns a DBNull into an empty string before Trim, so an empty
                    ' day is saved as an empty string, not as null.
                    cExecute.parameter("@p" & j, Trim(CType(ds_DataWork.Tables("Month" & i).Rows(0).Item("DS" & j) & "", String)))
                    cExecute.parameter("@p" & j + 31, Trim(CType(ds_DataWork.Tables("Month" & i).Rows(0).Item("DB" & j) & "", String)))

                    ' A null flag is saved as False, so the saved row never holds a null in these
                    ' columns.
                    If ds_DataWork.Tables("Month" & i).Rows(0).Item("CKH" & j) Is DBNull.Value Then
                        cExecute.parameter("@p" & j + 62, False)
                    Else
                        cExecute.parameter("@p" & j + 62, (ds_DataWork.Tables("Month" & i).Rows(0).Item("CKH" & j)))
                    End If

                    If ds_DataWork.Tables("Month" & i).Rows(0).Item("CKOTDS" & j) Is DBNull.Value Then
                        cExecute.sqlParameter_Value("@p" & j + 93, "B", False)
                    Else
                        cExecute.sqlParameter_Value("@p" & j + 93, "B", ds_DataWork.Tables("Month" & i).Rows(0).Item("CKOTDS" & j))
                    End If

                    If ds_DataWork.Tables("Month" & i).Rows(0).Item("CKOTDB" & j) Is DBNull.Value Then
                        cExecute.sqlParameter_Value("@p" & j + 124, "B", False)
                    Else
                        cExecute.sqlParameter_Value("@p" & j + 124, "B", ds_DataWork.Tables("Month" & i).Rows(0).Item("CKOTDB" & j))
                    End If
                Next
                cExecute.ExecuteNonQuery()
            Next
        End If
        ' If no template is chosen, the person's ID_Shifttemplate is set to 0, which CkloadData
        ' reads back as no template.
        If mcc_Shifttemplate.Text.Trim <> "" Then
            cmdsqlStr = " Update TAP_DataTime set ID_Shifttemplate=" & mcc_Shifttemplate.Value & "  Where PersonID=" & tmpID
        Else
            cmdsqlStr = " Update TAP_DataTime set ID_Shifttemplate=0  Where PersonID=" & tmpID
        End If
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()
    End Function

    Sub ckEditData_FormTextBox()
    End Sub

    ''' <summary>
    ''' Rebuilds the person list that the grid is bound to, and then shows the row count in the
    ''' status bar.
    ''' </summary>
    Sub LoadNavigation()
        ds_Navigation.Clear()
        Reset()
        Dim Pic As String
        ' When ck_Pic is 0 the photo column is selected as null, so person images are not fetched.
        If ck_Pic = 0 Then
            Pic = "  null as PersonPic "
        Else
            Pic = " PNT_Person.PersonPic "
        End If
        ' When ck_show is 1 the list is limited to the current tmpID; otherwise every person
        ' matched by the login's filter is listed, ordered by person code.
        If ck_show = 1 Then
            sqlStr = LoginTime.sqlPerson & ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID,  " & Pic & "   " & LoginTime.sqlForm & LoginTime.L_Wh & "  and  PNT_Person.PersonID=" & tmpID & "   order by PNT_Person.PersonCode "
        Else
            sqlStr = LoginTime.sqlPerson & ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID,  " & Pic & "   " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "
        End If
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        gexTree.SetDataBinding(ds_Navigation, "Navigation")
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count
    End Sub

    ''' <summary>
    ''' Loads everything for the current grid row, and clears ckEdit so the loaded data counts as
    ''' not edited.
    ''' </summary>
    Sub CkloadData()
        ckEdit = False
        ' With an empty list the form is blanked, ID_PlateHoliday is reset to 0 and tmpID is left
        ' as it was.
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            tmpIDCard = da_Navigation.DS_GetColum(Me, ds_Navigation, "PersonCardID", "Navigation") & ""
            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "PersonID", "Navigation") & "")
            tmpID = da_Navigation.DS_GetColum(Me, ds_Navigation, "PersonID", "Navigation") & ""
            lblName.Text = da_Navigation.DS_GetColum(Me, ds_Navigation, "NName", "Navigation") & ""
            StatusBarPanel3.Text = lblName.Text
            Load_DataWork(tmpID)
            ' On the first load Ck_DataTime does not yet exist in ds_Table, so Clear fails and the
            ' error is ignored.
            Try
                ds_Table.Tables("Ck_DataTime").Clear()
                Reset()
            Catch ex As Exception
            End Try
            sqlStr = "select * from  TAP_DataTime Where personID=" & tmpID
            da_Table.GetDataset(ds_Table, sqlStr, "Ck_DataTime", False)
            If ds_Table.Tables("Ck_DataTime").Rows.Count > 0 Then
                ' Val of the value with "" appended gives 0 for a null or empty field, so a
                ' missing template falls into the no-template branch.
                Dim ID_Shifttemplate As Integer = Val(da_Table.DS_GetColum(Me, ds_Table, "ID_Shifttemplate", "Ck_DataTime") & "")
                ID_PlateHoliday = Val(da_Table.DS_GetColum(Me, ds_Table, "ID_PlateHoliday", "Ck_DataTime") & "")
                If ID_Shifttemplate > 0 Then
                    ' FindNavigation moves TAM_Shifttemplate to the stored ID; if the name cannot
                    ' be read afterwards, the combo is left blank.
                    da_Table.FindNavigation(Me, ID_Shifttemplate, "ID_Shifttemplate", "TAM_Shifttemplate", ds_Table, False)
                    Try
                        mcc_Shifttemplate.Text = da_Table.DS_GetColum(Me, ds_Table, "Shifttemplate_Name", "TAM_Shifttemplate") & ""
                    Catch ex As Exception
                        mcc_Shifttemplate.Text = ""
                    End Try
                Else
                    mcc_Shifttemplate.Text = ""
                End If
            Else
                mcc_Shifttemplate.Text = ""
            End If
        Else
            LoadData("")
            lblName.Text = ""
            Load_DataWork("")
            ID_PlateHoliday = 0
        End If

        ' frHD needs both the holiday plate and the employee set before LHD is called.
        ShowDataShift()
        frHD.ID_PlateHoliday = ID_PlateHoliday
        frHD.IDEmp = tmpID
        frHD.LHD()
    End Sub

    Sub LoadData(ByVal ID As String)
        LoadData_Detail(ID)
    End Sub

    Sub LoadData_Detail(ByVal ID As String)
    End Sub


    ''' <summary>
    ''' Reloads only the shift templates of the login's company, and tolerates the table not
    ''' existing yet on the first call.
    ''' </summary>
    Sub Load_TAM_Shifttemplate()
        Try
            ds_Table.Tables("TAM_Shifttemplate").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "select * from TAM_Shifttemplate Where Id_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Shifttemplate", False)
    End Sub

    ''' <summary>
    ''' Moves the grid to the given PersonID and reloads that person's data.
    ''' </summary>
    Sub _Find(ByVal ID As String)
        da_Navigation.FindNavigation(Me, ID, "PersonID", "Navigation", ds_Navigation, False)
        CkloadData()
    End Sub

    ''' <summary>
    ''' ds_Table is emptied and rebuilt in order: years first, then templates, then template
    ''' details. Each combo is bound only after its table is filled.
    ''' </summary>
    Sub loadDataSelect()
        ds_Table.Clear()
        Reset()

        ds_Table = LoadTableMaster.TAM_Year(ds_Table)
        mccYear.SetDataBinding(ds_Table, "TAM_Year")

        Load_TAM_Shifttemplate()
        mcc_Shifttemplate.SetDataBinding(ds_Table, "TAM_Shifttemplate")

        LoadTableMaster.TAM_ShifttemplateDetail(ds_Table, da_Table)

    End Sub


    ''' <summary>
    ''' Adds a grouping level on the GroupBy column without removing earlier ones, so repeated menu
    ''' picks stack groups until MenuItem1 clears them.
    ''' </summary>
    Private Sub SetGroup()
        Dim GroupEx As New Janus.Windows.GridEX.GridEXGroup
        GroupEx.Column = gexTree.RootTable.Columns(GroupBy)
        GroupEx.GroupPrefix = ""
        gexTree.RootTable.Groups.Add(GroupEx)
    End Sub

    Private Sub FillterGroup()
        Dim GroupEx As New Janus.Windows.GridEX.GridEXFilterCondition
        GroupEx.Column = gexTree.RootTable.Columns(GroupBy)
    End Sub


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        gexTree.RootTable.Groups.Clear()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        GroupBy = "PositionNameT"
        SetGroup()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        GroupBy = "Cmb1NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        GroupBy = "Cmb2NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        GroupBy = "Cmb3NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        GroupBy = "Cmb4NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        GroupBy = "Cmb5NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        GroupBy = "Cmb6NameT"
        SetGroup()
    End Sub

    Sub SetDataBindings()
        mcc_PersonID.SetDataBinding(ds_Navigation, "Navigation")
    End Sub

    Sub ClearBinding()
    End Sub

    Sub FindPersonID()
        Dim CK As Boolean
        ' CK is set by the search to show whether the typed person code was found in the
        ' navigation list.
        da_Navigation.FindNavigation(Me, Trim(mcc_PersonID.Text), "PersonCode", "Navigation", ds_Navigation, CK)
        If CK = True Then
            CkloadData()
        Else
            MessageBox.Show(TMsg.ไม่พบข้อมูลที่ค้นหา, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' An empty selection is ignored, and the text is cleared after each lookup so the combo is
    ''' ready for the next code.
    ''' </summary>
    Private Sub mcc_PersonID_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_PersonID.CloseUp
        If mcc_PersonID.Text = "" Then Exit Sub
        Call FindPersonID()
        mcc_PersonID.Text = ""

    End Sub

    Private Sub gexTree_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTree.FormattingRow
        If e.Row.RowType = Janus.Windows.GridEX.RowType.GroupHeader Then
            Dim row As Janus.Windows.GridEX.GridEXRow
            row = e.Row
            ' Group headers get the group's record count followed by the TMsg.คน word in brackets.
            row.GroupCaption = row.GroupCaption & " (" & e.Row.GetRecordCount(e.Row.Table) & " " & TMsg.คน & ")"

        ElseIf e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            ' A SexID of 1 shows image 2; any other value, including an empty one, shows image 4.
            If Val(e.Row.Cells("SexID").Value & "") = 1 Then
                e.Row.Cells("Icon").ImageIndex = 2
            Else
                e.Row.Cells("Icon").ImageIndex = 4
            End If

        End If
    End Sub

    Private Sub gexTree_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexTree.Click
        CkloadData()
    End Sub
    ''' <summary>
    ''' This commits edits through the binding manager keyed on each month table itself. That
    ''' manager is separate from the (ds_DataWork, "MonthN") pair that Data_SaveAdd ends.
    ''' </summary>
    Sub S_()
        For i As Integer = 1 To 12
            Me.BindingContext(ds_DataWork.Tables("Month" & i)).EndCurrentEdit()
        Next
    End Sub
End Class
