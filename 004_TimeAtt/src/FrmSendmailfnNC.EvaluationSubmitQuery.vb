' Finds the people who still have to confirm an evaluation for a chosen month, year and round
' number, and lists them with their email addresses in GridEX4. EvadataSubmit checks the three
' inputs and picks one SQL text by the checkboxes and the site setting in
' M_Declared.LoginTime.TypeProcess. It sets txtSubject to match that text, then loads the result
' into the Person table and binds it to the grid. year, mon and getmev fill the pickers from the
' shared DataSet ds through da. The month and year combos need their lists before a search can get
' past its checks.
Imports System.Data.OleDb
Imports Janus.Windows.GridEX
Partial Public Class FrmSendmailfnNC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the result of EvadataSubmit; when CheckBox2 is ticked, its sixth column (index 5) is
    ''' given a caption for the self-evaluation case.
    ''' </summary>
    Friend WithEvents GridEX4 As Janus.Windows.GridEX.GridEX
    ''' <summary>
    ''' Its Value is written into the SQL as the bare number compared with mon_id, so it must hold a
    ''' numeric id, not text.
    ''' </summary>
    Friend WithEvents ccmMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    ''' <summary>
    ''' Its Value is written into the SQL as the bare number compared with yea_id, in the same way
    ''' as the month.
    ''' </summary>
    Friend WithEvents cmbYear As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    ''' <summary>
    ''' Compared with mev_no as a quoted string literal, with any single quote doubled so it stays
    ''' inside the literal.
    ''' </summary>
    Friend WithEvents Txtno As System.Windows.Forms.TextBox
    ''' <summary>
    ''' When ticked, this selects the self-evaluation query, and CheckBox3 to CheckBox5 are then
    ''' ignored.
    ''' </summary>
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Selects the query keyed on per1 and finalpointp1; it is tested first, so it wins over
    ''' CheckBox4 and CheckBox5.
    ''' </summary>
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Selects the query keyed on per3 and finalpointp3; it is tested last, only when CheckBox3 and
    ''' CheckBox4 are clear.
    ''' </summary>
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Selects the query keyed on per2 and finalpointp2; it is used only when CheckBox3 is clear.
    ''' </summary>
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Holds the lookup tables year1, mon and N, which back cmbYear, ccmMonth and the two code
    ''' combos.
    ''' </summary>
    Private ds As New DataSet
    Private da As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' Reads the UI state, builds one query, fills ds_Table's Person table through da_Table and
    ''' binds that table to GridEX4. Every query returns a constant pt column cast to bit 1, so each
    ''' row comes back with pt true, and rows are sorted by autoid (code and name of the joined
    ''' PNT_Person).
    ''' </summary>
    Private Sub EvadataSubmit()

        Dim sqlStr As String
        ' Month, year and round number are checked in that order. The first empty one shows the
        ' message, gets focus and ends the call without running any query.
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
        ElseIf cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
        ElseIf Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
        Else
            ' Self-evaluation case: the evaluatee is the EVM_PersonEvaluation person, joined as
            ' PNT_Person_1.
            If CheckBox2.Checked = True Then
                GridEX4.RootTable.Columns(5).Caption = "ส่งEmailแจ้งผู้ประเมินตัวเอง"

                ' Email comes from the evaluatee's PNT_PersonDetail, and PNT_Person is the
                ' EVM_GroupDetail person. A row is dropped only when both hold: the evaluatee has
                ' an EVP_MainEvolution row for this month, number and year with finalpointself
                ' set, and the group person appears as mev_evl on such a row. For example,
                ' evaluatee A with a scored row whose mev_evl is B drops the A/B row, but an A/C
                ' row is kept because C is not in the second list.
                sqlStr = "SELECT DISTINCT  " _
                          & " PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " _
                           & " PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " _
                           & " EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN " _
                          & " EVM_PersonEvaluation LEFT OUTER JOIN " _
                           & " EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON " _
                           & " PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN " _
                          & "  EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " _
                            & "PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " _
                            & "PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN " _
                            & "PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID " _
                 & "WHERE    EVM_SetEvolution.set_name is not null and   (EVM_PersonEvaluation.PersonID NOT IN " _
                            & "                         (SELECT     PersonID " _
                             & "                           FROM          EVP_MainEvolution " _
                             & "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & Txtno.Text.Replace("'", "''") & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.finalpointself IS not NULl) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl" _
                             & "                           FROM          EVP_MainEvolution " _
                             & "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & Txtno.Text.Replace("'", "''") & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.finalpointself IS not NULl)    )" _
                & "ORDER BY autoid "
                ' The subject is set together with the query so the mail text matches the list
                ' shown.
                Me.txtSubject.Text = "แจ้งเตือนท่านยังไม่ยืนยันการประเมินตัวเอง"
            Else
                ' Site-specific variant; the next branch is the general form of the same query.
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
                    ' Email here is taken from the group person's PNT_PersonDetail, not the
                    ' evaluatee's. Both people must have ResignStatus = 1, and the evaluatee must
                    ' have a PersonCode. Unlike the self case, the subqueries have no finalpoint
                    ' test, so any EVP_MainEvolution row for the period counts as done.
                    sqlStr = "SELECT DISTINCT  " _
                              & " PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " _
                               & " PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " _
                               & " EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " _
                                & "PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID RIGHT OUTER JOIN " _
                                & "EVM_SetEvolution RIGHT OUTER JOIN " _
                                & "PNT_Person LEFT OUTER JOIN " _
                                & "PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " _
                                & "EVM_PersonEvaluation LEFT OUTER JOIN " _
                                & "EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON PNT_Person.PersonID = " _
                                & "EVM_GroupDetail.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " _
                                & "PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID " _
                     & "WHERE    EVM_SetEvolution.set_name is not null and   PNT_Person_1.PersonCode is not null    and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1)   and   (EVM_PersonEvaluation.PersonID NOT IN " _
                                & "                         (SELECT     PersonID " _
                                 & "                           FROM          EVP_MainEvolution " _
                                 & "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & Txtno.Text.Replace("'", "''") & "') AND (yea_id = " & cmbYear.Value & ")) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl" _
                                 & "                           FROM          EVP_MainEvolution " _
                                 & "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & Txtno.Text.Replace("'", "''") & "') AND (yea_id = " & cmbYear.Value & "))    )" _
                    & "ORDER BY autoid "
                    Me.txtSubject.Text = "แจ้งเตือนท่านยังไม่ยืนยันการประเมินผลพนักงาน"
                Else
                    ' Same joins and exclusion as the site-specific query, but without the
                    ' ResignStatus and PersonCode filters.
                    sqlStr = "SELECT DISTINCT  " _
                              & " PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " _
                               & " PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " _
                               & " EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " _
                               & "PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID RIGHT OUTER JOIN " _
                               & "EVM_SetEvolution RIGHT OUTER JOIN " _
                               & "PNT_Person LEFT OUTER JOIN " _
                               & "PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " _
                               & "EVM_PersonEvaluation LEFT OUTER JOIN " _
                               & "EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON PNT_Person.PersonID = " _
                               & "EVM_GroupDetail.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " _
                               & "PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID " _
                    & "WHERE    EVM_SetEvolution.set_name is not null and   (EVM_PersonEvaluation.PersonID NOT IN " _
                               & "                         (SELECT     PersonID " _
                                & "                           FROM          EVP_MainEvolution " _
                                & "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & Txtno.Text.Replace("'", "''") & "') AND (yea_id = " & cmbYear.Value & ")) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl" _
                                & "                           FROM          EVP_MainEvolution " _
                                & "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & Txtno.Text.Replace("'", "''") & "') AND (yea_id = " & cmbYear.Value & "))    )" _
                   & "ORDER BY autoid "
                    Me.txtSubject.Text = "แจ้งเตือนท่านยังไม่ยืนยันการประเมินผลพนักงาน"
                End If

                ' When one of CheckBox3 to CheckBox5 is ticked, its query replaces the one just
                ' built; when none is, the query from the branch above is used.
                If CheckBox3.Checked = True Then
                    ' PNT_Person and PNT_PersonDetail are joined on per1, so autoid and Email
                    ' belong to that evaluator, while PNT_Person_2 is the evaluatee. With +
                    ' concatenation, a null part makes autoid null, so the autoid test keeps only
                    ' rows whose per1 person matched with code and both names present. The
                    ' exclusion uses finalpointp1.
                    sqlStr = "SELECT DISTINCT " _
                               & "PNT_Person_2.PersonCode, PNT_Person_2.PersonCode AS PersonCodeEMP, " _
                               & "PNT_Person_2.FnameT + '  ' + PNT_Person_2.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " _
                               & "PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " _
                               & "EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, PNT_PersonDetail.Email FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " _
                               & "PNM_Cmb2 AS PNM_Cmb2_1 ON PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID RIGHT OUTER JOIN " _
                               & "EVM_SetEvolution RIGHT OUTER JOIN " _
                               & "EVM_GroupDetail RIGHT OUTER JOIN " _
                               & "PNT_PersonDetail RIGHT OUTER JOIN " _
                               & "PNM_Cmb2 RIGHT OUTER JOIN " _
                               & "PNT_Person ON PNM_Cmb2.Cmb2ID = PNT_Person.Cmb2ID RIGHT OUTER JOIN " _
                               & "PNT_PersonDetail AS PNT_PersonDetail_1 RIGHT OUTER JOIN " _
                               & "EVM_PersonEvaluation LEFT OUTER JOIN " _
                               & "PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.PersonID = PNT_Person_2.PersonID ON " _
                               & " PNT_PersonDetail_1.PersonID = EVM_PersonEvaluation.PersonID ON PNT_Person.PersonID = EVM_PersonEvaluation.per1 ON " _
                               & " PNT_PersonDetail.PersonID = EVM_PersonEvaluation.per1 ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON " _
                               & " EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.per1 " _
                    & "WHERE     (EVM_SetEvolution.set_name IS NOT NULL) and " _
                    & "           PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT is not null " _
                    & "AND (EVM_PersonEvaluation.personid NOT IN" _
                    & "(SELECT     PersonID " _
                    & "                           FROM          EVP_MainEvolution " _
                    & "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & Txtno.Text.Replace("'", "''") & "') AND (yea_id = " & cmbYear.Value & ")" _
                    & " and finalpointp1 is not  null) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl" _
                                 & "                           FROM          EVP_MainEvolution " _
                                 & "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & Txtno.Text.Replace("'", "''") & "') AND (yea_id = " & cmbYear.Value & ")" _
                    & " and finalpointp1 is not  null)    )ORDER BY autoid "
                    Me.txtSubject.Text = "แจ้งเตือนท่านยังไม่ยืนยันการประเมินผลพนักงาน"

                ElseIf CheckBox4.Checked = True Then
                    ' Identical to the per1 query except that per2 and finalpointp2 take the place
                    ' of per1 and finalpointp1.
                    sqlStr = "SELECT DISTINCT " _
                              & "PNT_Person_2.PersonCode, PNT_Person_2.PersonCode AS PersonCodeEMP, " _
                               & "PNT_Person_2.FnameT + '  ' + PNT_Person_2.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " _
                               & "PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " _
                               & "EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, PNT_PersonDetail.Email FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " _
                               & "PNM_Cmb2 AS PNM_Cmb2_1 ON PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID RIGHT OUTER JOIN " _
                               & "EVM_SetEvolution RIGHT OUTER JOIN " _
                               & "EVM_GroupDetail RIGHT OUTER JOIN " _
                               & "PNT_PersonDetail RIGHT OUTER JOIN " _
                               & "PNM_Cmb2 RIGHT OUTER JOIN " _
                               & "PNT_Person ON PNM_Cmb2.Cmb2ID = PNT_Person.Cmb2ID RIGHT OUTER JOIN " _
                               & "PNT_PersonDetail AS PNT_PersonDetail_1 RIGHT OUTER JOIN " _
                               & "EVM_PersonEvaluation LEFT OUTER JOIN " _
                               & "PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.PersonID = PNT_Person_2.PersonID ON " _
                               & " PNT_PersonDetail_1.PersonID = EVM_PersonEvaluation.PersonID ON PNT_Person.PersonID = EVM_PersonEvaluation.per2 ON " _
                               & " PNT_PersonDetail.PersonID = EVM_PersonEvaluation.per2 ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON " _
                               & " EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.per2 " _
                    & "WHERE     (EVM_SetEvolution.set_name IS NOT NULL) and " _
                    & "           PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT is not null " _
                    & "AND (EVM_PersonEvaluation.personid NOT IN" _
                    & "(SELECT     PersonID " _
                    & "                           FROM          EVP_MainEvolution " _
                    & "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & Txtno.Text.Replace("'", "''") & "') AND (yea_id = " & cmbYear.Value & ")" _
                    & " and finalpointp2 is not  null) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl" _
                                 & "                           FROM          EVP_MainEvolution " _
                                 & "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & Txtno.Text.Replace("'", "''") & "') AND (yea_id = " & cmbYear.Value & ")" _
                    & " and finalpointp2 is not  null)    )ORDER BY autoid "
                    Me.txtSubject.Text = "แจ้งเตือนท่านยังไม่ยืนยันการประเมินผลพนักงาน"

                ElseIf CheckBox5.Checked = True Then
                    ' Identical to the per1 query except that per3 and finalpointp3 take the place
                    ' of per1 and finalpointp1.
                    sqlStr = "SELECT DISTINCT " _
                              & "PNT_Person_2.PersonCode, PNT_Person_2.PersonCode AS PersonCodeEMP, " _
                               & "PNT_Person_2.FnameT + '  ' + PNT_Person_2.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " _
                               & "PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " _
                               & "EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, PNT_PersonDetail.Email FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " _
                               & "PNM_Cmb2 AS PNM_Cmb2_1 ON PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID RIGHT OUTER JOIN " _
                               & "EVM_SetEvolution RIGHT OUTER JOIN " _
                               & "EVM_GroupDetail RIGHT OUTER JOIN " _
                               & "PNT_PersonDetail RIGHT OUTER JOIN " _
                               & "PNM_Cmb2 RIGHT OUTER JOIN " _
                               & "PNT_Person ON PNM_Cmb2.Cmb2ID = PNT_Person.Cmb2ID RIGHT OUTER JOIN " _
                               & "PNT_PersonDetail AS PNT_PersonDetail_1 RIGHT OUTER JOIN " _
                               & "EVM_PersonEvaluation LEFT OUTER JOIN " _
                               & "PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.PersonID = PNT_Person_2.PersonID ON " _
                               & " PNT_PersonDetail_1.PersonID = EVM_PersonEvaluation.PersonID ON PNT_Person.PersonID = EVM_PersonEvaluation.per3 ON " _
                               & " PNT_PersonDetail.PersonID = EVM_PersonEvaluation.per3 ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON " _
                               & " EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.per3 " _
                    & "WHERE     (EVM_SetEvolution.set_name IS NOT NULL) and " _
                    & "           PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT is not null " _
                    & "AND (EVM_PersonEvaluation.personid NOT IN" _
                    & "(SELECT     PersonID " _
                    & "                           FROM          EVP_MainEvolution " _
                    & "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & Txtno.Text.Replace("'", "''") & "') AND (yea_id = " & cmbYear.Value & ")" _
                    & " and finalpointp3 is not  null) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl" _
                                 & "                           FROM          EVP_MainEvolution " _
                                 & "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & Txtno.Text.Replace("'", "''") & "') AND (yea_id = " & cmbYear.Value & ")" _
                    & " and finalpointp3 is not  null)    )ORDER BY autoid "
                    Me.txtSubject.Text = "แจ้งเตือนท่านยังไม่ยืนยันการประเมินผลพนักงาน"

                Else
                End If
            End If

            ' Removes rows from an earlier search before refilling. On the first search no Person
            ' table exists yet, the lookup returns Nothing, and the resulting exception is
            ' swallowed.
            Try
                ds_Table.Tables("Person").Clear()
            Catch ex As Exception
            End Try
            ' The table name Person is what the grid binding on the next line looks up.
            da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
            GridEX4.DataSource = ds_Table.Tables("Person")
        End If

    End Sub
    ''' <summary>
    ''' Loads the year list into ds as year1 and binds cmbYear to it, with the newest yea_nameT
    ''' first.
    ''' </summary>
    Private Sub year()
        Dim item As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        item = cmbYear


        ' Returns yea_id and yea_nameT pairs, so the combo carries the id that EvadataSubmit
        ' compares with yea_id.
        sqlStr = "select distinct yea_id ,yea_nameT from EVM_Year order by yea_nameT desc "
        da.GetDataset(ds, sqlStr, "year1", False)
        item.SetDataBinding(ds, "year1")

    End Sub
    ''' <summary>
    ''' Loads the month list into ds as mon and binds ccmMonth to it.
    ''' </summary>
    Private Sub mon()
        Dim item As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        item = ccmMonth


        ' Sorted by mon_nameT descending, so months appear in reverse text order of their names,
        ' not by mon_id.
        sqlStr = "select distinct mon_id ,mon_nameT from EVM_month order by mon_nameT desc "
        da.GetDataset(ds, sqlStr, "mon", False)
        item.SetDataBinding(ds, "mon")

    End Sub
    ''' <summary>
    ''' Runs Evadata, not EvadataSubmit.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Evadata()
    End Sub

    ''' <summary>
    ''' Toggles the form between widths 560 and 790 while the height stays at 372; the button text
    ''' shows which way the next click goes.
    ''' </summary>
    Private Sub Button4_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Button4.Text = ">>" Then
            Me.Width = 790
            Me.Height = 372
            Button4.Text = "<<"
        Else
            Me.Width = 560
            Me.Height = 372
            Button4.Text = ">>"
        End If
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opened modally, so this form waits until the dialog is closed.
        Dim frm As New FrmSetemailRB
        frm.ShowDialog()
        ' A form shown with ShowDialog is hidden rather than disposed when closed, so it is
        ' disposed here.
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Loads each distinct mev_code from EVP_MainEvolution into table N and binds both code combos
    ''' to that same table.
    ''' </summary>
    Private Sub getmev()
        sqlStr = "select distinct mev_code  from EVP_MainEvolution order by mev_code"
        Try
            ' Empties N before reloading so repeated calls do not keep rows from an earlier call.
            ' When N does not exist yet, the exception is swallowed.
            ds.Tables("N").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sqlStr, "N", False)
        ' Both combos are bound to the same DataSet table, so they always offer the same list of
        ' codes.
        MultiColumnCombo1.SetDataBinding(ds, "N")
        MultiColumnCombo2.SetDataBinding(ds, "N")
    End Sub
End Class
