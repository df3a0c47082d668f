Imports System.Data.OleDb
Public Class frmObmevikShifttemplpate

    ''' <summary>
    ''' One DataSet holds both the template list and this person's assignments, so the grid, the
    ''' combo and the grid's first drop-down all bind to the same tables.
    ''' </summary>
    Dim ds_Table As New DataSet, da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Must be set before the form loads, because Load_PersonID filters on it and Button1 writes it
    ''' into each new row.
    ''' </summary>
    Public Personid As Double
    ''' <summary>
    ''' Captions change only when Lang is "E"; LoadLabel runs first so that Ck_Label has labels to
    ''' look up, and label indexes 5 and 6 are reused for grid columns 1 and 2.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then

            LoginTime.LoadLabel(Me.Name)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 1)
            Button3.Text = LoginTime.Ck_Label(Me.Name, 2)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 3)
            Label9.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label6.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 6)
            Me.Text = LoginTime.Ck_Label(Me.Name, 7)

            gexPerson.Tables(0).Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 8)
            gexPerson.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 5)
            gexPerson.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 6)


        End If


    End Sub
    Sub Load_TAM_Shifttemplate()
        Try
            ' On the first call the table is not in the DataSet yet, so Clear throws, Reset is
            ' skipped and the exception is ignored; on later calls the old rows are cleared before
            ' they are filled again.
            ds_Table.Tables("TAM_Shifttemplate").Clear()
            Reset()
        Catch ex As Exception

        End Try

        ' Only templates of the logged-in company are offered.
        sqlStr = "select * from TAM_Shifttemplate Where Id_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Shifttemplate", False)

    End Sub
    Sub Load_PersonID()
        Try
            ds_Table.Tables("TAP_ObmevikShifttemplate").Clear()
            Reset()
        Catch ex As Exception

        End Try

        ' Highest ID_ObmevikShifttemplate first, so the newest assignment is at the top.
        sqlStr = "select * from TAP_ObmevikShifttemplate Where personid =" & Personid & " order by ID_ObmevikShifttemplate Desc "
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_ObmevikShifttemplate", False)

    End Sub

    ''' <summary>
    ''' Both tables must be loaded before SetDataBinding, because binding to a missing table name
    ''' would fail.
    ''' </summary>
    Private Sub frmObmevikShifttemplpate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        Load_TAM_Shifttemplate()
        Load_PersonID()
        gexPerson.SetDataBinding(ds_Table, "TAP_ObmevikShifttemplate")
        mcc_Shifttemplate.SetDataBinding(ds_Table, "TAM_Shifttemplate")
        ' The first drop-down shares the template table, so the grid can show a template for the
        ' stored ID_Shifttemplate.
        CType(gexPerson.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "TAM_Shifttemplate")
        ' Both dates start at today, giving a one-day range unless the user changes them.
        DateE.Value = Now
        DateS.Value = Now
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An empty template box exits without touching the database.
        If mcc_Shifttemplate.Text.Trim = "" Then Exit Sub
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO TAP_ObmevikShifttemplate( ID_Shifttemplate, PersonID, DateS, DateE)" _
                       & " VALUES(?,?,?,? )"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' The ? placeholders are positional, so these calls must stay in column order; .Date
            ' drops the time part of both dates.
            cExecute.sqlParameter_Value("@p1", "NM", mcc_Shifttemplate.Value)
            cExecute.sqlParameter_Value("@p2", "NM", Personid)
            cExecute.sqlParameter_Value("@p3", "D", DateS.Value.Date)
            cExecute.sqlParameter_Value("@p4", "D", DateE.Value.Date)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
        End Try
        ' Reloads after success or failure, so the grid shows what is actually stored.
        Load_PersonID()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' With no rows there is nothing to delete, and no command runs.
            If ds_Table.Tables("TAP_ObmevikShifttemplate").Rows.Count > 0 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "delete from  TAP_ObmevikShifttemplate  Where ID_ObmevikShifttemplate =" & da_Table.DS_GetColum(Me, ds_Table, "ID_ObmevikShifttemplate", "TAP_ObmevikShifttemplate") & ""

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    cExecute = Nothing
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(ex.Message)
                End Try
            End If
        End If
        ' Runs even when the user answers No, and the grid is refreshed either way.
        Load_PersonID()
    End Sub
End Class
