' Builds a reminder list of people who still have an open evaluation step for a chosen month, year
' and evaluation number, shows it in GridEX4 and passes a copy to an export dialog. Button7_Click
' checks the three inputs, picks one of five SQL texts from the check boxes, reloads the "Person"
' table of the shared ds_Table through da and opens frmExportProcess modally. getmev, year and mon
' fill the lookup combos from the shared ds DataSet, each writing its query into the shared sqlStr
' field first. Until ccmMonth and cmbYear hold a choice, the button's checks stop on their empty
' text.
#Region "Imports"

Imports System.Data.SqlClient
Imports Utility.GenericxType
Imports System.Net.Dns

#End Region

Partial Public Class FrmSendmailRB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid that shows the reminder rows; column 5 gets a caption that depends on which check box
    ''' chose the query.
    ''' </summary>
    Friend WithEvents GridEX4 As Janus.Windows.GridEX.GridEX
    ''' <summary>
    ''' Month picker bound by mon(); its Value is spliced into every query as mon_id.
    ''' </summary>
    Friend WithEvents ccmMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    ''' <summary>
    ''' Year picker bound by year(); its Value is spliced into every query as yea_id.
    ''' </summary>
    Friend WithEvents cmbYear As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    ''' <summary>
    ''' Evaluation number typed by the user and matched against mev_no as a quoted SQL string.
    ''' </summary>
    Friend WithEvents Txtno As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' CheckBox2 to CheckBox5 each select a different reminder query and email subject in
    ''' Button7_Click.
    ''' </summary>
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Inputs are checked in the order month, year, number, and focus moves to the first empty one.
    ''' No query runs unless all three are non-empty.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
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

            Dim str As String
            ' Doubling each apostrophe keeps a quote typed in the number from ending the SQL
            ' literal, for example A'1 becomes A''1 inside '...'.
            Dim evNo As String = Txtno.Text.Replace("'", "''")
            ' The If/Else here always assigns str and txtSubject. The later CheckBox3, CheckBox4
            ' and CheckBox5 blocks overwrite both when checked, so the last checked box wins: with
            ' CheckBox3 and CheckBox5 both ticked, the CheckBox5 query and subject are used.
            If Me.CheckBox2.Checked = True Then
                GridEX4.RootTable.Columns(5).Caption = "ส่งEmailแจ้งผู้ประเมินตัวเอง"
                ' Rows come from EVM_PersonEvaluation. PNT_Person_1 is the person on that row and
                ' PNT_Person is the member reached through EVM_GroupDetail. Email is taken from
                ' PNT_Person_1's detail. A row stays when set_unup is not 1, set_name is present
                ' and ResignStatus is 1, and when either the PersonID or the group member lacks an
                ' EVP_MainEvolution row for this month, number and year with finalpointself
                ' filled. pt is a constant bit 1, so every row arrives ticked.
                str = "SELECT DISTINCT   PNT_PersonDetail.Email , PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name,                       " & _
                   "PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT,                       " & _
                   "EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN                      " & _
                   "EVM_PersonEvaluation LEFT OUTER JOIN                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON                       " & _
                   "PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN                      EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN                      " & _
                   "PNT_Person AS PNT_Person_1 LEFT OUTER JOIN                      PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN                      " & _
                   "PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID WHERE    " & _
                   "EVM_SetEvolution.set_unup <> 1 and    EVM_SetEvolution.set_name is not null     and    PNT_Person_1.ResignStatus  = 1 and    (EVM_PersonEvaluation.PersonID NOT IN                          " & _
                   "(SELECT     PersonID                            FROM          EVP_MainEvolution                           WHERE      (mon_id = " & ccmMonth.Value & _
                   ") AND (mev_no = '" & evNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.finalpointself IS not NULl) or EVM_GroupDetail.PersonID  not in ( " & _
                   "SELECT     mev_evl                          FROM          EVP_MainEvolution                            WHERE      (mon_id = " & ccmMonth.Value & _
                   ") AND (mev_no = '" & evNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.finalpointself IS not NULl)    )ORDER BY autoid"


                txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินตัวเอง"
            Else
                ' Without CheckBox2, the caption is left as it was. Email comes from the
                ' group-member side, PNT_Person's detail, and any EVP_MainEvolution row for the
                ' period counts as done, whatever its columns hold.
                str = "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name,                       " & _
                     "PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT,                       " & _
                     "EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN                      " & _
                     "PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID RIGHT OUTER JOIN                      EVM_SetEvolution RIGHT OUTER JOIN                      " & _
                     "PNT_Person LEFT OUTER JOIN                      PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN                      " & _
                     "EVM_PersonEvaluation LEFT OUTER JOIN                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON                      " & _
                     "EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID WHERE   " & _
                     "EVM_SetEvolution.set_unup <> 1 and EVM_SetEvolution.set_name is not null    and    PNT_Person_1.ResignStatus  = 1      and   (EVM_PersonEvaluation.PersonID NOT IN                          " & _
                     "(SELECT     PersonID                            FROM          EVP_MainEvolution                           WHERE      " & _
                     "(mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & evNo & "') AND (yea_id = " & cmbYear.Value & ")) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl                          " & _
                     "FROM          EVP_MainEvolution                            WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & evNo & "') AND (yea_id = " & cmbYear.Value & "))    )" & _
                     "ORDER BY autoid"


                txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"
            End If
            If Me.CheckBox3.Checked = True Then
                ' Same joins and email side as the CheckBox2 query. Here, though, completion is
                ' looked up in EVP_MainEvolutionBySeft, and any row there for the period counts,
                ' with no column test.
                GridEX4.RootTable.Columns(5).Caption = "ส่งEmailแจ้งพนักงานคีย์KPI"
                str = "SELECT DISTINCT   PNT_PersonDetail.Email AS Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name,                       " & _
                   "PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT,                       " & _
                   "EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN                      " & _
                   "EVM_PersonEvaluation LEFT OUTER JOIN                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON                       " & _
                   "PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN                      EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN                      " & _
                   "PNT_Person AS PNT_Person_1 LEFT OUTER JOIN                      PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN                      " & _
                   "PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID WHERE  " & _
                   "EVM_SetEvolution.set_unup <> 1 and   EVM_SetEvolution.set_name is not null          and    PNT_Person_1.ResignStatus  = 1 and    (EVM_PersonEvaluation.PersonID NOT IN                          " & _
                   "(SELECT     PersonID                            FROM          EVP_MainEvolutionBySeft                           WHERE      (mon_id = " & ccmMonth.Value & _
                   ") AND (mev_no = '" & evNo & "') AND (yea_id = " & cmbYear.Value & ")) or EVM_GroupDetail.PersonID  not in ( " & _
                   "SELECT     mev_evl                          FROM        EVP_MainEvolutionBySeft                           WHERE      (mon_id = " & ccmMonth.Value & _
                   ") AND (mev_no = '" & evNo & "') AND (yea_id = " & cmbYear.Value & "))    )ORDER BY autoid"

                txtSubject.Text = "ส่งEmailแจ้งพนักงานคีย์KPI"
            End If
            If Me.CheckBox4.Checked = True Then
                ' CheckBox4 does not set a caption, so column 5 keeps whatever the earlier branch
                ' or a previous click left. Email is from the group-member side, and a period row
                ' counts as done only when DatePointrb is filled.
                str = "SELECT DISTINCT   PNT_PersonDetail.Email , PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name,                       " & _
                      "PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT,                       " & _
                      "EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN                      " & _
                      "PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID RIGHT OUTER JOIN                      EVM_SetEvolution RIGHT OUTER JOIN                      " & _
                      "PNT_Person LEFT OUTER JOIN                      PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN                      " & _
                      "EVM_PersonEvaluation LEFT OUTER JOIN                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON                      " & _
                      "EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID WHERE   " & _
                      "EVM_SetEvolution.set_unup <> 1 and  EVM_SetEvolution.set_name is not null    and    PNT_Person_1.ResignStatus  = 1 and   (EVM_PersonEvaluation.PersonID NOT IN                          " & _
                      "(SELECT     PersonID                            FROM          EVP_MainEvolution                           WHERE      (mon_id = " & ccmMonth.Value & _
                      ") AND (mev_no = '" & evNo & "') AND (yea_id = " & cmbYear.Value & ") and  DatePointrb is not null) or EVM_GroupDetail.PersonID  not in ( " & _
                      "SELECT     mev_evl                          FROM          EVP_MainEvolution                            WHERE      (mon_id = " & ccmMonth.Value & _
                      ") AND (mev_no = '" & evNo & "') AND (yea_id = " & cmbYear.Value & ")   and  DatePointrb is not null)     )ORDER BY autoid"

                txtSubject.Text = "แจ้งเตือนท่านยังไม่ยืนยันการประเมินผลพนักงาน"
            End If
            If Me.CheckBox5.Checked = True Then
                GridEX4.RootTable.Columns(5).Caption = "ส่งEmailแจ้งผู้ประเมินตัวเอง"
                ' Email is from PNT_Person_1's side, as in the CheckBox2 query, and a period row
                ' counts as done only when DatePointrbse is filled.
                str = "SELECT DISTINCT   PNT_PersonDetail.Email , PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name,                       " & _
                   "PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT,                       " & _
                   "EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN                      " & _
                   "EVM_PersonEvaluation LEFT OUTER JOIN                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON                       " & _
                   "PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN                      EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN                      " & _
                   "PNT_Person AS PNT_Person_1 LEFT OUTER JOIN                      PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN                      " & _
                   "PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID WHERE " & _
                   "EVM_SetEvolution.set_unup <> 1 and    EVM_SetEvolution.set_name is not null   and    PNT_Person_1.ResignStatus  = 1   and   (EVM_PersonEvaluation.PersonID NOT IN                          " & _
                   "(SELECT     PersonID                            FROM          EVP_MainEvolution                           WHERE      (mon_id = " & ccmMonth.Value & _
                   ") AND (mev_no = '" & evNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.DatePointrbse IS not NULl) or EVM_GroupDetail.PersonID  not in ( " & _
                   "SELECT     mev_evl                          FROM          EVP_MainEvolution                            WHERE      (mon_id = " & ccmMonth.Value & _
                   ") AND (mev_no = '" & evNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.DatePointrbse IS not NULl)    )ORDER BY autoid"


                txtSubject.Text = "แจ้งเตือนท่านยังไม่ทำการยืนยันการรับทราบผลการประเมิน"
            End If

            Try
                ' On the first click ds_Table has no "Person" table, so Tables("Person") returns
                ' Nothing and Clear throws. The empty Catch absorbs that and any other error, and
                ' the load goes ahead.
                ds_Table.Tables("Person").Clear()
            Catch ex As Exception

            End Try
            ' Fills the "Person" table of ds_Table with the chosen query. The grid is then bound
            ' to that same table, so it shows the fresh rows.
            da.GetDataset(ds_Table, str, "Person", False)
            GridEX4.DataSource = ds_Table.Tables("Person")
            Dim frmExport As New frmExportProcess
            ' A copy is added because a DataTable can belong to only one DataSet. Adding the
            ' original, which already sits in ds_Table, would throw.
            frmExport.ds_.Tables.Add(ds_Table.Tables("Person").Copy)
            frmExport.gdxExport = GridEX4
            frmExport.Old_DaTA_ = "Export Excel"
            frmExport.New_DaTA_ = Me.Name
            ' ShowDialog blocks until the export form is closed. Dispose then frees it, so each
            ' click builds a new dialog.
            frmExport.ShowDialog()
            frmExport.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Loads the distinct mev_code values into table "N" of ds and binds both MultiColumnCombo1 and
    ''' MultiColumnCombo2 to it. The two combos therefore list the same codes from one table.
    ''' </summary>
    Private Sub getmev()
        sqlStr = "select distinct mev_code  from EVP_MainEvolution order by mev_code"
        Try
            ' The Try covers the first call, when "N" does not exist yet and the Clear call throws
            ' on Nothing.
            ds.Tables("N").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sqlStr, "N", False)
        MultiColumnCombo1.SetDataBinding(ds, "N")
        MultiColumnCombo2.SetDataBinding(ds, "N")
    End Sub

    ''' <summary>
    ''' Fills table "year1" with the distinct years, sorted descending by the name text, and binds
    ''' cmbYear. Unlike getmev, it does not clear the table before loading.
    ''' </summary>
    Private Sub year()
        sqlStr = "select distinct yea_id ,yea_nameT from EVM_Year order by yea_nameT desc "
        da.GetDataset(ds, sqlStr, "year1", False)
        cmbYear.SetDataBinding(ds, "year1")
    End Sub

    ''' <summary>
    ''' Fills table "mon" and binds ccmMonth. The months are sorted descending by mon_nameT, the
    ''' name text, not by mon_id, so the list order follows how the names compare as strings.
    ''' </summary>
    Private Sub mon()
        sqlStr = "select distinct mon_id ,mon_nameT from EVM_month order by mon_nameT desc "
        da.GetDataset(ds, sqlStr, "mon", False)
        ccmMonth.SetDataBinding(ds, "mon")
    End Sub
End Class
