' Windows form for editing one limit rate per Cmb2 entry, for the logged-in company and the item
' picked in the TAM_ZalviTorName combo. Load fills the grid's dropdown and the combo, then LoadG1
' binds the grid to every Cmb2 row left-joined to its saved config row. The whole form shares
' ds_Table, and the save handler depends on LoadG1's join: a row with no original CMBID is
' inserted, any other row is updated. Each saved row is written to the log, and picking another
' combo item reloads the grid.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX

Public Class frm_SetOTYA
    Dim Ckadd As String
    ''' <summary>
    ''' One DataSet shared by all handlers; it holds the CM2, TAM_ZalviTorName and
    ''' TAM_ZalviTorConfig tables, each keyed by name.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_G1 As New Mydata(adoConn, "", "")
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_G3 As New Mydata(adoConn, "", "")
    Dim da_GExport As New Mydata(adoConn, "", "")
    Dim tmpID As Double
    Dim LoadTableMaster As New ConnLoadTableMaster
    Private Sub frmGroupProduct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tmpID = 0

        G1.Tables(0).Columns("CM2").Caption = LoginTime.L_Cmb2

        '------------ประเภท
        Try
            ' On first load the table is not in the DataSet yet, so Tables returns Nothing and
            ' Clear throws; the empty Catch lets that case through.
            ds_Table.Tables("CM2").Clear()
        Catch ex As Exception

        End Try

        sqlStr = " SELECT   DRAVADEX_Cmb2.Cmb2ID as ID, DRAVADEX_Cmb2.Cmb2Code as cmCode, DRAVADEX_Cmb2.Cmb2NameT as cmName   from DRAVADEX_Cmb2"
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        CType(G1.DropDowns(0), GridEX).SetDataBinding(ds_Table, "CM2")

        Try
            ds_Table.Tables("TAM_ZalviTorName").Clear()
        Catch ex As Exception

        End Try

        sqlStr = " SELECT * From TAM_ZalviTorName    "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ZalviTorName", False)
        TAM_ZalviTorName.SetDataBinding(ds_Table, "TAM_ZalviTorName")
        ' Selects the value in column index 1 of the first row, so the query must return at least
        ' one row before LoadG1 builds its filter from this value.
        TAM_ZalviTorName.Value = ds_Table.Tables("TAM_ZalviTorName").Rows(0).Item(1)

        LoadG1()
    End Sub
    Private Sub LoadG1()
        Dim dr As DataRow

        Try
            ds_Table.Tables("TAM_ZalviTorConfig").Clear()
        Catch ex As Exception

        End Try

        ' The company and Code_ filters sit in the ON clause, not in WHERE, so every Cmb2 row is
        ' still returned; rows with no saved config get a null CMBID, and Button1_Click reads that
        ' to choose insert over update.
        sqlStr = " SELECT  DRAVADEX_Cmb2.Cmb2ID, DRAVADEX_Cmb2.Cmb2Code, TAM_ZalviTorConfig.LimitRate, TAM_ZalviTorConfig.CMBID, TAM_ZalviTorConfig.ID_Company " & _
                 " FROM  DRAVADEX_Cmb2 LEFT OUTER JOIN " & _
                 " TAM_ZalviTorConfig ON DRAVADEX_Cmb2.Cmb2ID = TAM_ZalviTorConfig.CMBID   " & _
                 " and ( TAM_ZalviTorConfig.ID_Company =" & LoginTime.ID_Company & " ) " & _
                 "and (TAM_ZalviTorConfig.Code_=" & TAM_ZalviTorName.Value & "   ) " & _
                 "Order by  DRAVADEX_Cmb2.Cmb2Code  "

        da_G1.GetDataset(ds_Table, sqlStr, "TAM_ZalviTorConfig", False)
        G1.SetDataBinding(ds_Table, "TAM_ZalviTorConfig")

        ' Button2 is shown only while combo item 4 is selected.
        If TAM_ZalviTorName.Value = 4 Then
            Button2.Visible = True
        Else
            Button2.Visible = False
        End If

    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' UpdateData commits the edit still open in the grid, so it counts as ModifiedCurrent
        ' below.
        G1.UpdateData()
        Dim tb As New DataView(ds_Table.Tables("TAM_ZalviTorConfig"))
        tb.RowStateFilter = DataViewRowState.ModifiedCurrent
        '_------------------------ อัพเดต
        Dim i As Integer
        Dim ErrMsg As String = ""
        ' AcceptChanges at the end of each pass drops that row from the ModifiedCurrent view, so
        ' walking from the top index down keeps the remaining indexes valid.
        For i = tb.Count - 1 To 0 Step -1
            ' A DBNull original CMBID concatenated with "" gives "", which marks a row that had no
            ' config row when it was loaded.
            If tb(i).Row("CMBID", DataRowVersion.Original) & "" = "" Then

                cExecute = New connExecute("")
                Try
                    cExecute.BeginTransaction()
                    cmdsqlStr = "insert into  TAM_ZalviTorConfig (ID_Company, CMBID, Code_, LimitRate) " & _
                         " values(" & LoginTime.ID_Company & "," & _
                         tb(i)("Cmb2ID") & "," & _
                         TAM_ZalviTorName.Value & "," & _
                         Val(tb(i)("LimitRate") & "") & ")"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' Each row runs in its own transaction; a failing row is rolled back alone,
                    ' and the save goes on; the last error is shown once at the end.
                    cExecute.Rollback()
                    ErrMsg = ex.Message
                    Continue For
                End Try
                cExecute.Close()
                ' The row now has a config row, so CMBID is set before AcceptChanges; a later save
                ' of the same row then takes the update branch.
                tb(i).Row("CMBID") = tb(i)("Cmb2ID")

                New_DaTA = tb(i)("Cmb2Code") & "=" & Val(tb(i)("LimitRate") & "")
            Else
                cExecute = New connExecute("")
                Try
                    cExecute.BeginTransaction()
                    cmdsqlStr = "Update TAM_ZalviTorConfig  set  LimitRate =" & Val(tb(i)("LimitRate") & "") & _
                    " Where  ID_Company=" & LoginTime.ID_Company & " and CMBID =" & tb(i)("Cmb2ID") & _
                    " and Code_=" & TAM_ZalviTorName.Value

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    ErrMsg = ex.Message
                    Continue For
                End Try
                cExecute.Close()
                ' The log text takes the form code=old->new, for example A01=10->12.
                New_DaTA = tb(i)("Cmb2Code") & "=" & tb(i).Row("LimitRate", DataRowVersion.Original) & "->" & Val(tb(i)("LimitRate") & "")
            End If
            Old_DaTA = TAM_ZalviTorName.Text & ""

            UpdateLogfile("ตั้งค่าประเภทเงินพิเศษ", Old_DaTA, New_DaTA, "")
            ' This is skipped when a row fails, so that row stays modified and is sent again on
            ' the next save.
            tb(i).Row.AcceptChanges()
        Next


        If ErrMsg <> "" Then MessageBox.Show(ErrMsg, TMsg.ข้อความ, MessageBoxButtons.OK) Else MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK)

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim FrmExPro As New frmExportProcess
        ' DataTable.Copy is needed because a table can belong to only one DataSet.
        FrmExPro.ds_.Tables.Add(ds_Table.Tables("ShowData").Copy)
        FrmExPro.gdxExport = G1
        FrmExPro.Old_DaTA_ = "Export Excel"
        FrmExPro.New_DaTA_ = Me.Name
        FrmExPro.ShowDialog()

    End Sub

    Private Sub TAM_ZalviTorName_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAM_ZalviTorName.CloseUp
        ' Reloads the grid for the combo item just picked, so its rates are the ones shown and
        ' saved.
        LoadG1()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm_ConfigBenefit As New frmConfigBenefit
        frm_ConfigBenefit.Case_ = 1
        frm_ConfigBenefit.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frm_Name As New frmNameSP
        frm_Name.ShowDialog()
    End Sub
End Class
