' Lets the user pick two companies and saves them as a single comma-joined pair in
' TAM_ConfigProgramTime.transferCompany. On load, the company list is bound to both combos and any
' saved pair is preselected. The button writes the pair back inside a transaction.
Imports Janus.Windows.GridEX
Public Class frmSetTranFCompany

    Dim ds_conFig As New DataSet
    Dim da_conFig As New Mydata(adoConn, "", "")
    Private Sub frmSetTranFCompany_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' On first load this table is not yet in the dataset, so Clear throws; the empty Catch
            ' absorbs that.
            ds_conFig.Tables("COM_Company").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT ID_Company,Company_Code, Company_NameT, Company_NameE  FROM COM_Company "
        da_conFig.GetDataset(ds_conFig, sqlStr, "COM_Company", False)
        mcc_Company.SetDataBinding(ds_conFig, "COM_Company")
        ' Both combos share one bound table, so each can select any company.
        MultiColumnCombo1.SetDataBinding(ds_conFig, "COM_Company")
        Try
            ds_conFig.Tables("TAM_ConfigProgramTime").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT transferCompany  FROM TAM_ConfigProgramTime "
        da_conFig.GetDataset(ds_conFig, sqlStr, "TAM_ConfigProgramTime", False)
        If ds_conFig.Tables("TAM_ConfigProgramTime").Rows.Count > 0 Then
            If ds_conFig.Tables("TAM_ConfigProgramTime").Rows(0).Item("transferCompany") & "" <> "" Then
                Try
                    Dim CompanyIds() As String
                    ' A stored value "12,34" splits to select company 12 in mcc_Company and 34 in
                    ' MultiColumnCombo1.
                    CompanyIds = Split(ds_conFig.Tables("TAM_ConfigProgramTime").Rows(0).Item("transferCompany") & "", ",")
                    ' Val turns a non-numeric first part into 0 instead of throwing.
                    mcc_Company.Value = CDec(Val(CompanyIds(0) & ""))
                    ' Without a comma, CompanyIds(1) throws and the target stays unset.
                    MultiColumnCombo1.Value = CDec(CompanyIds(1) & "")
                Catch ex As Exception

                End Try
            End If

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' With no WHERE clause, every row gets the pair; an empty combo yields a value like
            ' "12,".
            cmdsqlStr = " update TAM_ConfigProgramTime set transferCompany ='" & Replace(mcc_Company.Value & "," & MultiColumnCombo1.Value, "'", "''") & "'"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Rollback undoes the update, and Exit Sub skips the success message.
            cExecute.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "คำเตือน")
            Exit Sub
        End Try
        MsgBox("บันทึกเสร็จเรียบร้อย", MsgBoxStyle.Information, "คำเตือน")

    End Sub
End Class
