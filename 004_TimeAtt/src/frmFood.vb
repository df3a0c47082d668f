' Builds, saves, deletes and prints a per-date list of employees on approved overtime and the
' meals each one gets. LoadNavigation reads the saved list for the date in ccbDate into the
' grid-bound dataset ds and sets the meal column captions from the food settings table. Button1
' (sumTotal_) rebuilds the list in ds from person, time and overtime data. Button2 writes those
' in-memory rows back in one transaction, and Button3 prints the saved rows. Every query is fixed
' to company 1 and the picked date, so changing the date reloads the list.
Imports Tiger

Partial Public Class frmFood

    Dim ds_Navigation As DataSet = New DataSet
    ''' <summary>
    ''' Loads the saved list into ds and also serves the toolbar's first, previous, next and last
    ''' buttons.
    ''' </summary>
    Dim da_Navigation As Mydata = New Mydata(adoConn, "", "")
    Dim LoadTableMaster As ConnLoadTableMaster = New ConnLoadTableMaster
    ''' <summary>
    ''' Scratch dataset shared by every lookup in the form. Each lookup clears its named table
    ''' first, so rows from an earlier query or date are not mixed into the next read.
    ''' </summary>
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Holds the grid-bound list table. sumTotal_ fills it and Button2 saves from it, so it is the
    ''' only hand-off between building and saving.
    ''' </summary>
    Dim ds As DataSet = New DataSet
    Dim ds_DataLoad As DataSet = New DataSet
    Dim da_DataLoad As Mydata = New Mydata(adoConn, "", "")
    Dim CkAED As String

    Dim GNode As TreeNode
    Public tmpID As String
    Dim GroupBy As String
    ''' <summary>
    ''' Loop row for Button2's insert pass.
    ''' </summary>
    Dim dr As DataRow
    '================================================================
    Dim ck_Loaddata As Integer
    Dim ck_loadFirst As Boolean

    '================================================================
    Dim LabelTime(40) As String
    Dim InComeAutoTime(40) As String
    Dim i As Integer
    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False

    '================================================================
    Dim PgBar(2) As Long

    '================================================================
    Dim YLoad, MLoad, PLoad As String
    Public Sub LoadLang()
    End Sub
    ''' <summary>
    ''' Sets up the toolbar, defaults the date to today, loads that day's list, then labels the Cm1
    ''' and Cm2 grid columns with the captions held by LoginTime.
    ''' </summary>
    Private Sub frmPayroll_process_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()

        SetToolsBar(tlbMenubar, True, True, True, False, False, False, False, False, False, False, False, False, True, "")
        ccbDate.Value = Now

        LoadNavigation()
        gexTime.Tables(0).Columns("Cm1").Caption = LoginTime.L_Cmb1
        gexTime.Tables(0).Columns("Cm2").Caption = LoginTime.L_Cmb2
    End Sub
    ''' <summary>
    ''' Reloads the saved list for the picked date and sets the three meal column captions. It is
    ''' called on load, after a delete and whenever the date changes.
    ''' </summary>
    Public Sub LoadNavigation()
        ' On the first call the table is not in ds yet, so Tables returns Nothing and the clear
        ' throws; the empty Catch lets the first load go on.
        Try
            ds.Tables("tmp_FoodElteZo").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from tmp_FoodElteZo  Where Date_ = '" & _
        ConvertDate(ccbDate.Value.Date) & "'  and IDCompany = 1"
        da_Navigation.GetDataset(ds, sqlStr, "tmp_FoodElteZo", False)
        gexTime.SetDataBinding(ds, "tmp_FoodElteZo")
        ' The build and save buttons are enabled only when nothing is saved for the date. A saved
        ' list must be deleted from the toolbar before it can be rebuilt.
        If ds.Tables("tmp_FoodElteZo").Rows.Count = 0 Then
            Button1.Enabled = True
            Button2.Enabled = True
        Else
            Button1.Enabled = False
            Button2.Enabled = False
        End If


        Try
            ds_Table.Tables("ck").Clear()
        Catch ex As Exception
        End Try
        ' The settings row with No_ 1 and Type_Food 'A' names the F1 column. If there are several,
        ' the first row's Name_ is used, and appending "" turns a DB null into an empty caption.
        sqlStr = "select * from Tmp_Eltezo_setFood  Where WorkDay = '" & _
            ConvertDate(ccbDate.Value.Date) & "'  and  No_=1  and  Type_Food ='A' and  ID_Company =1"
        da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
        ' For example, with a matching row whose Name_ is "Rice", F1 shows "Rice"; with no row it
        ' falls back to the fixed default caption.
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            gexTime.Tables(0).Columns("F1").Caption = ds_Table.Tables("ck").Rows(0).Item("Name_") & ""
        Else
            gexTime.Tables(0).Columns("F1").Caption = "อาหาร 1"
        End If
        Try
            ds_Table.Tables("ck").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from Tmp_Eltezo_setFood  Where WorkDay = '" & _
             ConvertDate(ccbDate.Value.Date) & "'  and  No_=2  and  Type_Food ='A' and  ID_Company =1"
        da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            gexTime.Tables(0).Columns("F2").Caption = ds_Table.Tables("ck").Rows(0).Item("Name_") & ""
        Else
            gexTime.Tables(0).Columns("F2").Caption = "อาหาร 2"
        End If
        Try
            ds_Table.Tables("ck").Clear()
        Catch ex As Exception
        End Try
        ' Type_Food 'B' with No_ 1 names the third column, F3, which holds the dessert count built
        ' in sumTotal_.
        sqlStr = "select * from Tmp_Eltezo_setFood  Where WorkDay = '" & _
             ConvertDate(ccbDate.Value.Date) & "'  and  No_=1  and  Type_Food ='B' and  ID_Company =1"
        da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            gexTime.Tables(0).Columns("F3").Caption = ds_Table.Tables("ck").Rows(0).Item("Name_") & ""
        Else
            gexTime.Tables(0).Columns("F3").Caption = "ขนม "
        End If
    End Sub
    Public Sub CkloadData()
    End Sub
    Public Sub LoadData(ByVal ID As String)

    End Sub

    ''' <summary>
    ''' Acts on the button's Tag. 1 opens the setup dialog for the date, 3 deletes the saved list, 6
    ''' to 9 move through records, and 13 closes the form.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick

        Select Case e.Button.Tag
            Case 1
                ' ShowDialog does not dispose the form when it closes, so Dispose is called once
                ' the dialog returns.
                Dim frm As New frmAddListFood
                frm.date_ = ccbDate.Value.Date
                frm.Text = "การจัดอาหาร ประจำวันที่  " & Format(frm.date_, "dd/MMM/yyyy")
                frm.ShowDialog()
                frm.Dispose()
            Case 2
            Case 3
                ' The default button is No, so pressing Enter cancels the delete.
                If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                ' The delete runs in its own transaction and is rolled back with a message on
                ' failure. LoadNavigation runs either way; after a successful delete the grid
                ' empties and the build and save buttons come back.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Delete From tmp_FoodElteZo Where   Date_ ='" & _
                ConvertDate(ccbDate.Value.Date) & "'   and IDCompany =1"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                Try
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MsgBox("error:" & ex.Message)
                End Try
                LoadNavigation()
            Case 4
            Case 5
            Case 6
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
            Case 7
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
            Case 8
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
            Case 9
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
            Case 10
            Case 11
            Case 12
            Case 13
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Puts the main window's caption back when this form closes.
    ''' </summary>
    Private Sub frmBeforeProcess_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        sumTotal_()
    End Sub

    ''' <summary>
    ''' Rebuilds the day's list in memory only; nothing is written until Button2. It first reads six
    ''' meal names for two menu groups, "PD" and "TS". Next it collects the shift codes to include
    ''' and makes sure settings exist for the date. Then it replaces the rows of ds with one row per
    ''' matching overtime record.
    ''' </summary>
    Public Sub sumTotal_()
        Dim dr1, dr2 As DataRow
        ' The progress panels are shown while the list is built and hidden at the end.
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0
        Dim NameFood1 As String = ""
        Dim NameFood2 As String = ""
        Dim NameFood3 As String = ""
        Dim NameFood1TSF As String = ""
        Dim NameFood2TSF As String = ""
        Dim NameFood3TSS As String = ""

        Try
            ds_Table.Tables("Tmp_Eltezo_setFood").Clear()
        Catch ex As Exception
        End Try
        ' Settings codes map to the grid's food name columns. PDF No_ 1 and 2 fill Food1 and Food2
        ' for group "PD", and PDS No_ 1 fills Food3. TSF and TSS do the same for group "TS". A
        ' name stays "" when its row is missing.
        sqlStr = "select * from Tmp_Eltezo_setFood  Where  No_=1 and Type_Food='PDF' and   WorkDay = '" & _
               ConvertDate(ccbDate.Value.Date) & "'  and  ID_Company =1 "
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_Eltezo_setFood", False)
        If ds_Table.Tables("Tmp_Eltezo_setFood").Rows.Count > 0 Then
            NameFood1 = ds_Table.Tables("Tmp_Eltezo_setFood").Rows(0).Item("Name_") & ""
        End If
        Try
            ds_Table.Tables("Tmp_Eltezo_setFood").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from Tmp_Eltezo_setFood  Where  No_=2 and Type_Food='PDF' and   WorkDay = '" & _
           ConvertDate(ccbDate.Value.Date) & "'   and  ID_Company =1 "
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_Eltezo_setFood", False)
        If ds_Table.Tables("Tmp_Eltezo_setFood").Rows.Count > 0 Then
            NameFood2 = ds_Table.Tables("Tmp_Eltezo_setFood").Rows(0).Item("Name_") & ""
        End If

        Try
            ds_Table.Tables("Tmp_Eltezo_setFood").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from Tmp_Eltezo_setFood  Where  No_=1 and Type_Food='PDS' and   WorkDay = '" & _
           ConvertDate(ccbDate.Value.Date) & "' and  ID_Company =1 "
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_Eltezo_setFood", False)
        If ds_Table.Tables("Tmp_Eltezo_setFood").Rows.Count > 0 Then
            NameFood3 = ds_Table.Tables("Tmp_Eltezo_setFood").Rows(0).Item("Name_") & ""
        End If

        Try
            ds_Table.Tables("Tmp_Eltezo_setFood").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from Tmp_Eltezo_setFood  Where  No_=1 and Type_Food='TSF' and   WorkDay = '" & _
              ConvertDate(ccbDate.Value.Date) & "'  and  ID_Company =1 "
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_Eltezo_setFood", False)
        If ds_Table.Tables("Tmp_Eltezo_setFood").Rows.Count > 0 Then
            NameFood1TSF = ds_Table.Tables("Tmp_Eltezo_setFood").Rows(0).Item("Name_") & ""
        End If
        Try
            ds_Table.Tables("Tmp_Eltezo_setFood").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from Tmp_Eltezo_setFood  Where  No_=2 and Type_Food='TSF' and   WorkDay = '" & _
              ConvertDate(ccbDate.Value.Date) & "'  and  ID_Company =1 "
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_Eltezo_setFood", False)
        If ds_Table.Tables("Tmp_Eltezo_setFood").Rows.Count > 0 Then
            NameFood2TSF = ds_Table.Tables("Tmp_Eltezo_setFood").Rows(0).Item("Name_") & ""
        End If

        Try
            ds_Table.Tables("Tmp_Eltezo_setFood").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from Tmp_Eltezo_setFood  Where  No_=1 and Type_Food='TSS' and   WorkDay = '" & _
              ConvertDate(ccbDate.Value.Date) & "'  and  ID_Company =1 "
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_Eltezo_setFood", False)
        If ds_Table.Tables("Tmp_Eltezo_setFood").Rows.Count > 0 Then
            NameFood3TSS = ds_Table.Tables("Tmp_Eltezo_setFood").Rows(0).Item("Name_") & ""
        End If

        Try
            ds_Table.Tables("TAM_Shift").Clear()
        Catch ex As Exception
        End Try
        ' Only shifts flagged with ckShiftkiTo = 1 take part. Their codes become the IN list that
        ' filters the people query.
        sqlStr = "select Shift_Code  from TAM_Shift   Where ckShiftkiTo = 1  and ID_Company = 1 "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Shift", False)
        Dim ShiftCaldeVel As String = ""
        For Each dr1 In ds_Table.Tables("TAM_Shift").Rows
            ' The first code opens the list and later codes are added with a leading comma. For
            ' example, codes A and B give 'A','B'.
            If ShiftCaldeVel = "" Then
                ShiftCaldeVel = "'" & Trim(dr1.Item("Shift_Code") & "'")
            Else
                ShiftCaldeVel = ShiftCaldeVel & ",'" & Trim(dr1.Item("Shift_Code") & "'")
            End If
        Next
        ' With no flagged shift the filter becomes IN (NULL). That matches no row, so the list
        ' comes out empty instead of the query failing on an empty IN ().
        If ShiftCaldeVel = "" Then ShiftCaldeVel = "NULL"
        Try
            ds_Table.Tables("RD_I").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from Tmp_Eltezo_setFood  Where WorkDay = '" & _
            ConvertDate(ccbDate.Value.Date) & "'  and ID_Company = 1"
        da_Table.GetDataset(ds_Table, sqlStr, "RD_I", False)
        ' When the date has no settings rows at all, the setup form's LoadData runs without the
        ' form being shown, and the settings are read again.
        If ds_Table.Tables("RD_I").Rows.Count = 0 Then
            Dim frm As New frmAddListFood
            frm.date_ = ccbDate.Value.Date
            frm.LoadData()
            Try
                ds_Table.Tables("RD_I").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "select * from Tmp_Eltezo_setFood  Where WorkDay = '" & _
                ConvertDate(ccbDate.Value.Date) & "'  and  ID_Company =1 "
            da_Table.GetDataset(ds_Table, sqlStr, "RD_I", False)
        End If

        Try
            ' Only the in-memory rows are dropped, so the table and its grid binding stay in
            ' place. The saved rows stay in the database until Button2 replaces them.
            ds.Tables("tmp_FoodElteZo").Rows.Clear()
        Catch ex As Exception
        End Try


        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception
        End Try
        Dim N_Name As String
        ' Selects people who are active and not deleted, joined to their time record and to
        ' approved, not-deleted overtime of type 'E' on the same date. LoginTime.sqlForm supplies
        ' the FROM clause with the joins the PNM_ columns need.
        N_Name = " SELECT   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName," & _
                                            "PNT_Person.PersonID, PNT_Person.PersonCode," & _
                                          "PNT_Person.PersonCardID," & _
                                          "  PNT_Person.InitialID," & _
                                          "  PNM_Initial.InitialCode," & _
                                          "PNM_Initial.InitialT," & _
                                          "  PNM_Initial.InitialE," & _
                                          " PNT_Person.FnameT," & _
                                          " PNT_Person.LnameT," & _
                                          "  PNM_Sex.SexT," & _
                                           " PNM_Position.PositionCode," & _
                                          " PNM_Position.PositionCode +''+  PNM_Position.PositionNameT as PositionNameT, " & _
                                          " PNM_Cmb1.Cmb1Code," & _
                                          " PNM_Cmb1.Cmb1Code +''+  PNM_Cmb1.Cmb1NameT as Cmb1NameT, " & _
                                         " PNM_Cmb6.Cmb6Code, " & _
                                          "PNM_Cmb6.Cmb6Code  + ''+ PNM_Cmb6.Cmb6NameT as Cmb6NameT," & _
                                           " PNM_Cmb4.Cmb4Code," & _
                                          "PNM_Cmb4.Cmb4Code +''+ PNM_Cmb4.Cmb4NameT as Cmb4NameT," & _
                                            " PNM_Cmb3.Cmb3Code," & _
                                          "PNM_Cmb3.Cmb3Code +''+ PNM_Cmb3.Cmb3NameT as Cmb3NameT, " & _
                                          " PNM_Cmb2.Cmb2Code," & _
                                         "PNM_Cmb2.Cmb2Code+ '' + PNM_Cmb2.Cmb2NameT as Cmb2NameT ," & _
                                          " PNM_Cmb5.Cmb5Code ," & _
                                          " PNM_Cmb5.Cmb5Code +''+ PNM_Cmb5.Cmb5NameT as Cmb5NameT," & _
                                          "   TAP_OTNormal.OT_TimeS, TAP_OTNormal.OT_TimeE, TAP_OTNormal.OT_TotalTime" & _
                                          ", TAM_TimeDay.WorkDay, TAM_TimeDay.TimeIN" & _
                                          " ,  TAM_TimeDay.ShiftCode" & _
                                          " ,  TAP_OTNormal.Food " & _
                                          " ,  TAP_OTNormal.Dessert " & _
                                          " ,TAP_OTNormal.type_food  " & _
                                           " ,PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID " & _
                                           LoginTime.sqlForm & _
                                            " INNER JOIN  TAM_TimeDay ON PNT_Person.PersonID = TAM_TimeDay.PersonID INNER JOIN " & _
                                           " TAP_OTNormal ON TAM_TimeDay.PersonID = TAP_OTNormal.PersonID AND TAM_TimeDay.WorkDay = TAP_OTNormal.OT_Date" & _
                                            "  Where   PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1  and TAP_OTNormal.TypeOT='E' " & _
                                            " and TAP_OTNormal.Approve='A' and TAP_OTNormal.StatusDel = 0 "
        ' Adds the date and shift filters. Ordering by person code gives the grid rows in code
        ' order.
        sqlStr = N_Name & " and  TAM_TimeDay.WorkDay ='" & _
                    ConvertDate(ccbDate.Value.Date) & "'" & _
                    "  and TAM_TimeDay.ShiftCode in (" & ShiftCaldeVel & ")    order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)
        For Each dr2 In ds_Table.Tables("PNT_Person").Rows
            ' One list row is added per joined overtime record, so a person with two overtime
            ' records that day gets two rows.
            dr1 = ds.Tables("tmp_FoodElteZo").NewRow
            dr1.Item("PersonID") = dr2.Item("PersonID")
            dr1.Item("PersonCode_") = dr2.Item("PersonCode") & " " & dr2.Item("NName")
            dr1.Item("IDcompany") = 1
            dr1.Item("Date_") = dr2.Item("WorkDay")
            ' The grouping columns are not index-aligned: CM1 takes Cmb2, CM2 takes Cmb4 and CM6
            ' takes Cmb6, while CM3 and CM4 stay blank.
            dr1.Item("CM1") = dr2.Item("Cmb2NameT")
            dr1.Item("CM2") = dr2.Item("Cmb4NameT")
            dr1.Item("CM3") = ""
            dr1.Item("CM4") = ""
            dr1.Item("CM6") = dr2.Item("Cmb6NameT")
            dr1.Item("Food1") = ""
            dr1.Item("Food2") = ""
            dr1.Item("Food3") = ""
            ' CM5 holds the overtime record's food type. A blank type becomes "-", which later
            ' zeroes the meal flags and keeps the row out of the printed report.
            dr1.Item("CM5") = dr2.Item("type_food") & ""
            If dr1.Item("CM5") & "" = "" Then
                dr1.Item("CM5") = "-"
            End If
            ' For example, type "PD" gets the PD names and "TS" gets the TS names. Any other type,
            ' "-" included, gets blank names, though only "-" also loses its flags below.
            Select Case dr1.Item("CM5")
                Case "PD"
                    dr1.Item("Food1") = NameFood1
                    dr1.Item("Food2") = NameFood2
                    dr1.Item("Food3") = NameFood3
                Case "TS"
                    dr1.Item("Food1") = NameFood1TSF
                    dr1.Item("Food2") = NameFood2TSF
                    dr1.Item("Food3") = NameFood3TSS
                Case Else
                    dr1.Item("Food1") = ""
                    dr1.Item("Food2") = ""
                    dr1.Item("Food3") = ""
            End Select
            dr1.Item("F1") = 0
            dr1.Item("F2") = 0
            dr1.Item("F3") = 0
            ' A Food value of 1 sets F1 and 2 sets F2, and other positive values set neither, so
            ' at most one of them is 1. For example, Food = 2 gives F1 = 0 and F2 = 1.
            If Val(dr2.Item("Food") & "") > 0 Then
                If Val(dr2.Item("Food") & "") = 1 Then dr1.Item("F1") = 1
                If Val(dr2.Item("Food") & "") = 2 Then dr1.Item("F2") = 1
            End If
            ' Dessert is copied as a number; Val of an empty or null value gives 0.
            dr1.Item("F3") = Val(dr2.Item("Dessert") & "")
            ' A person with no clock-in time gets no meals. Tin is left blank and all three flags
            ' are zeroed, whatever Food and Dessert said.
            If dr2.Item("TimeIN") & "" <> "" Then
                dr1.Item("Tin") = Format(dr2.Item("TimeIN"), "HH:mm")
            Else
                dr1.Item("Tin") = ""
                dr1.Item("F1") = 0
                dr1.Item("F2") = 0
                dr1.Item("F3") = 0
            End If
            If dr1.Item("CM5") = "-" Then
                dr1.Item("F1") = 0
                dr1.Item("F2") = 0
                dr1.Item("F3") = 0
            End If
            ' Stores the overtime start and end as one string joined by a hyphen.
            dr1.Item("Time_OT") = dr2.Item("OT_TimeS") & "-" & dr2.Item("OT_TimeE")
            dr1.Item("Shift_") = dr2.Item("ShiftCode")
            ds.Tables("tmp_FoodElteZo").Rows.Add(dr1)
        Next

        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' Replaces the saved list for the date with the rows currently in ds. It first deletes the
    ''' date's saved rows, then inserts each in-memory row.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show("คุณต้องการบันทุกข้อมูลการสั่งข้าว Over Time ใช่หรือไม่", "คำเตือน", MessageBoxButtons.YesNo, MessageBoxIcon.Stop) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Try
            cExecute = New connExecute("")
            cmdsqlStr = "Delete tmp_FoodElteZo Where  IDcompany =1 and Date_ ='" & _
            ConvertDate(ccbDate.Value.Date) & "'"
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            ' The delete and every insert share one transaction, committed after the last row, so a
            ' failed row leaves the old list as it was.
            For Each dr In ds.Tables("tmp_FoodElteZo").Rows
                ' The ? markers are filled in the order the parameters are added, so the @p1 to
                ' @p19 calls must follow the column list order exactly.
                cmdsqlStr = "Insert into tmp_FoodElteZo (IDcompany, Date_, PersonCode_,   CM1, CM2, CM3, CM4, CM5,CM6,F1, F2 , F3 ,Shift_ ,Tin,Time_OT ,PersonID  ,Food1,Food2,Food3  )  values(?,?,?,? ,?,?,?,?,? ,?,?,?,?,?,?,? ,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                ' The command is set up again for each row, inside the same open transaction,
                ' before that row's parameters are added.
                cExecute.cmdConnection()
                cExecute.Transaction()
                ' Company is always 1, and Date_ comes from the picker rather than the row. The
                ' row's date came from the same picked day.
                cExecute.sqlParameter_Value("@p1", "NM", 1)
                cExecute.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
                cExecute.sqlParameter_Value("@p3", "NV", dr.Item("PersonCode_") & "")
                cExecute.sqlParameter_Value("@p4", "NV", dr.Item("CM1") & "")
                cExecute.sqlParameter_Value("@p5", "NV", dr.Item("CM2") & "")
                cExecute.sqlParameter_Value("@p6", "NV", dr.Item("CM3") & "")
                cExecute.sqlParameter_Value("@p7", "NV", dr.Item("CM4") & "")
                cExecute.sqlParameter_Value("@p8", "NV", dr.Item("CM5") & "")
                cExecute.sqlParameter_Value("@p9", "NV", dr.Item("CM6") & "")
                ' Val returns a Double. If setting the integer parameter from it fails, the flag
                ' is saved as 0 instead of stopping the save.
                Try
                    cExecute.sqlParameter_Value("@p10", "I", Val(dr.Item("F1") & ""))
                Catch ex As Exception
                    cExecute.sqlParameter_Value("@p10", "I", 0)
                End Try
                Try
                    cExecute.sqlParameter_Value("@p11", "I", Val(dr.Item("F2") & ""))
                Catch ex As Exception
                    cExecute.sqlParameter_Value("@p11", "I", 0)
                End Try
                Try
                    cExecute.sqlParameter_Value("@p12", "I", Val(dr.Item("F3") & ""))
                Catch ex As Exception
                    cExecute.sqlParameter_Value("@p12", "I", 0)
                End Try
                cExecute.sqlParameter_Value("@p13", "NV", dr.Item("Shift_") & "")
                cExecute.sqlParameter_Value("@p14", "NV", dr.Item("Tin") & "")
                cExecute.sqlParameter_Value("@p15", "NV", dr.Item("Time_OT") & "")
                cExecute.sqlParameter_Value("@p16", "NM", dr.Item("PersonID"))
                cExecute.sqlParameter_Value("@p17", "NV", dr.Item("Food1") & "")
                cExecute.sqlParameter_Value("@p18", "NV", dr.Item("Food2") & "")
                cExecute.sqlParameter_Value("@p19", "NV", dr.Item("Food3") & "")
                cExecute.ExecuteNonQuery()
            Next
            cExecute.Commit()
        Catch ex As Exception
            ' On any failure the delete and all inserts are undone and the method exits, so the
            ' buttons stay enabled for another try.
            cExecute.Rollback()
            MessageBox.Show(ex.Message, "คำเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' Matches LoadNavigation's rule that a date with a saved list cannot be rebuilt or saved
        ' again until it is deleted.
        Button1.Enabled = False
        Button2.Enabled = False
    End Sub
    ''' <summary>
    ''' Prints the saved list for the picked date. It reads from the database, not the grid, so a
    ''' rebuilt list prints only after Button2 has saved it.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The report logs in through the cperson data source with the current login's user id and
        ' password.
        cry1.Connect = "dsn=cperson;uid=" & ModulClass.TUID & ";pwd=" & ModulClass.TPW
        cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\Eltezo\rptFoodeltezo.rpt"
        ' Formulas 1 and 2 set the company name and a title that carries the picked date.
        cry1.Formulas(1) = "TXT_Company =  ' " & LoginTime.Company_Name & " '"
        cry1.Formulas(2) = "TXT_ReportName =  'ใบสั่งข้าว Overtime  ประจำวันที่ " & _
        Format(ccbDate.Value, "dd/MMM/yyyy") & "'"

        Try
            ds_Table.Tables("ck").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from Tmp_Eltezo_setFood  Where WorkDay = '" & _
             ConvertDate(ccbDate.Value.Date) & "'  and  No_=1  and  Type_Food ='A' and  ID_Company =1"
        da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            ' Single quotes in a meal name are doubled so the name stays one quoted literal in the
            ' report formula. For example, ab'c becomes 'ab''c'.
            cry1.Formulas(3) = "FText1 = '" & Replace(ds_Table.Tables("ck").Rows(0).Item("Name_") & "", "'", "''") & "'"
        Else
            cry1.Formulas(3) = "FText1 = 'อาหาร 1'"
        End If
        Try
            ds_Table.Tables("ck").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from Tmp_Eltezo_setFood  Where WorkDay = '" & _
             ConvertDate(ccbDate.Value.Date) & "'  and  No_=2  and  Type_Food ='A' and  ID_Company =1"
        da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            cry1.Formulas(4) = "FText2 = '" & Replace(ds_Table.Tables("ck").Rows(0).Item("Name_") & "", "'", "''") & "'"
        Else
            cry1.Formulas(4) = "FText2 = 'อาหาร 2'"
        End If
        Try
            ds_Table.Tables("ck").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from Tmp_Eltezo_setFood  Where WorkDay = '" & _
             ConvertDate(ccbDate.Value.Date) & "'  and  No_=1  and  Type_Food ='B' and  ID_Company =1"
        da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            cry1.Formulas(5) = "FText3 = '" & Replace(ds_Table.Tables("ck").Rows(0).Item("Name_") & "", "'", "''") & "'"
        Else
            cry1.Formulas(5) = "FText3 = 'ขนม'"
        End If
        ' R1 picks the detailed layout (CkDetial = 1); otherwise the report gets 2.
        If R1.Checked = True Then
            cry1.Formulas(6) = "CkDetial = 1"
        Else
            cry1.Formulas(6) = "CkDetial = 2"
        End If
        ' Rows whose CM5 is "-", meaning people with no food type, are left out of the printout.
        sqlStr = "select * from tmp_FoodElteZo  Where CM5 <> '-'  and  Date_ = '" & ConvertDate(ccbDate.Value.Date) & "'  and IDCompany =1"
        cry1.SQLQuery = sqlStr
        ' Action is set last, after the connection, file, formulas and query are in place.
        cry1.Action = 1
    End Sub

    ''' <summary>
    ''' Closing the calendar drop-down or changing the date value reloads the list for
    ''' the new date.
    ''' </summary>
    Private Sub ccbDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDate.CloseUp, ccbDate.ValueChanged
        LoadNavigation()
    End Sub
End Class
