' Loads and saves per-company settings for the diligence screen, keyed by LoginTime.ID_Company: a
' position grid with a diligence drop-down, fifteen numeric L values, twenty CT check flags and
' four N text values. The loaders read the company's row and, when none exists, insert an empty
' one, because the later Update statements filter on ID_Company and would change nothing without
' it. Every write uses the same connExecute order: BeginTransaction, set sqlStr, cmdConnection,
' Transaction, ExecuteNonQuery, Commit, with Rollback on failure. The form fields ds_Table,
' ds_Position, sqlStr, cmdsqlStr and cExecute are shared by all these routines and overwritten by
' each call.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Partial Public Class frmDiligent
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Despite its name, this routine only hides things: it sets each money input, its paired D
    ''' label and the B_Diligent grid column to not visible, and it never shows anything again.
    ''' </summary>
    Sub ShowMoney()
        txt_FF1.Visible = False
        txt_FP1.Visible = False
        txt_FFP1.Visible = False
        txt_F1.Visible = False
        D1.Visible = False
        txt_F2.Visible = False
        D2.Visible = False
        txt_F3.Visible = False
        D3.Visible = False
        txt_F4.Visible = False
        D4.Visible = False
        txt_F5.Visible = False
        D5.Visible = False
        txt_F6.Visible = False
        D6.Visible = False
        txt_F7.Visible = False
        D7.Visible = False
        txt_F8.Visible = False
        D8.Visible = False
        txt_F9.Visible = False
        D9.Visible = False
        txt_F10.Visible = False
        D10.Visible = False
        txt_F11.Visible = False
        D11.Visible = False
        txt_F12.Visible = False
        D12.Visible = False
        txt_FFP2.Visible = False
        MaskAddMoney.Visible = False
        gexPerson.Tables(0).Columns("B_Diligent").Visible = False


    End Sub

    ''' <summary>
    ''' Runs in three steps. It binds the full position list to the first drop-down. It adds a
    ''' mapping row for every position this company lacks. It then loads the mapping rows into
    ''' GridEX2 for editing through PostionUP.
    ''' </summary>
    Sub loadPosition()
        Try
            ' On the first call the table is not yet in ds_Table, so the lookup returns Nothing
            ' and Clear throws; the empty Catch lets loading go on.
            ds_Table.Tables("Postion1").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "Select * From PNM_Position   "
        da_Table.GetDataset(ds_Table, sqlStr, "Postion1", False)
        ' The drop-down gets every position, including those already mapped, so each PositionID in
        ' the grid can show its display value.
        CType(GridEX2.DropDowns(0), GridEX).SetDataBinding(ds_Table, "Postion1")

        Try
            ds_Table.Tables("Postion").Clear()
        Catch ex As Exception

        End Try

        ' Picks only positions that have no TAP_DiligenByPosition row for the current company. For
        ' example, if positions 1, 2 and 3 exist and only 2 is mapped, rows 1 and 3 come back.
        sqlStr = "Select * From PNM_Position  Where   PositionID not in  (Select PositionID From  [TAP_DiligenByPosition] Where  [CompanyID] =" & LoginTime.ID_Company & " )  "
        da_Table.GetDataset(ds_Table, sqlStr, "Postion", False)
        ' Each missing position gets a row with DiligenID 0, inserted in its own transaction. A
        ' failure rolls back that insert and rethrows, so rows committed before it stay and the
        ' rest are skipped.
        For Each R As DataRow In ds_Table.Tables("Postion").Rows
            cExecute = New connExecute("")
            Try
                cExecute.BeginTransaction()
                cExecute.sqlStr = " insert into TAP_DiligenByPosition([PositionID] ,[CompanyID],[DiligenID]) values(" & R("PositionID") & "," & LoginTime.ID_Company & ",0) "
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                Throw
            End Try
            cExecute = Nothing
        Next

        'Load GridExPosition
        Try
            ds_Position.Tables("Postion").Clear()
        Catch ex As Exception

        End Try

        ' The mapping is read again after the inserts, so the grid lists every position for this
        ' company.
        sqlStr = " Select  *  From  [TAP_DiligenByPosition] Where  [CompanyID] =" & LoginTime.ID_Company & "   "
        ' The mapping is filled through da_Position, the same adapter that PostionUP uses to write
        ' grid edits back. loadPosition must therefore run before PostionUP.
        da_Position.GetDataset(ds_Position, sqlStr, "Postion", False)
        GridEX2.SetDataBinding(ds_Position, "Postion")

        CType(GridEX2.DropDowns(1), GridEX).SetDataBinding(ds_Navigation, "Navigation")
    End Sub

    Sub PostionUP()
        ' UpdateData pushes any cell still being edited into ds_Position first. Without it, the
        ' adapter would not see the last edit.
        GridEX2.UpdateData()
        da_Position.Update(ds_Position, "Postion")
    End Sub

    Sub LoadTAP_Dalinew()
        Try
            ds_Table.Tables("TAP_Delinew").Clear()
            ' Reset sits inside the Try after Clear. If the table does not exist yet, Clear throws
            ' and Reset is skipped.
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = "SELECT  TAP_Delinew.* from TAP_Delinew where ID_Company= " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Delinew", False)
        If ds_Table.Tables("TAP_Delinew").Rows.Count > 0 Then
            ' Appending "" turns a DBNull column into an empty string, which Val reads as 0. A
            ' null L1 therefore shows as "0" rather than raising an error.
            tl1.Text = Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L1") & "")
            tl2.Text = Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L2") & "")
            tl3.Text = Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L3") & "")
            tl4.Text = Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L4") & "")
            tl5.Text = Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L5") & "")
            tl6.Text = Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L6") & "")
            tl7.Text = Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L7") & "")
            tl8.Text = Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L8") & "")
            tl9.Text = Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L9") & "")
            tl10.Text = Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L10") & "")
            tl11.Text = Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L11") & "")
            tl12.Text = Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L12") & "")
            tl13.Text = Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L13") & "")
            tl14.Text = Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L14") & "")
            tl15.Text = Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L15") & "")
        Else
            ' With no row for the company, an empty row is inserted so that Button10's Update has
            ' something to change. An insert failure is rolled back and swallowed, and the tl
            ' boxes keep their old text.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into   TAP_Delinew ( ID_Company ) Values (" & LoginTime.ID_Company & ") "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
    End Sub

    Sub ShoThaiHUSueSave()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The twenty ? markers are positional. The parameters below must be added in CT1 to
            ' CT20 order, whatever names they are given.
            cmdsqlStr = " update  TAM_ThaiHUSue  Set   CT1=?,CT2=?,CT3=?,CT4=?,CT5=?,CT6=?,CT7=?,CT8=?,CT9=?,CT10=?,CT11=?,CT12=?,CT13=?,CT14=?,CT15=?,CT16=?,CT17=?,CT18=?,CT19=?,CT20=?   Where  id_company=" & LoginTime.ID_Company & "   "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter_Value("@p1", "B", CT1.Checked)
            cExecute.sqlParameter_Value("@p2", "B", CT2.Checked)
            cExecute.sqlParameter_Value("@p3", "B", CT3.Checked)
            cExecute.sqlParameter_Value("@p4", "B", CT4.Checked)
            cExecute.sqlParameter_Value("@p5", "B", CT5.Checked)
            cExecute.sqlParameter_Value("@p6", "B", CT6.Checked)
            cExecute.sqlParameter_Value("@p7", "B", CT7.Checked)
            cExecute.sqlParameter_Value("@p8", "B", CT8.Checked)
            cExecute.sqlParameter_Value("@p9", "B", CT9.Checked)
            cExecute.sqlParameter_Value("@p10", "B", CT10.Checked)
            cExecute.sqlParameter_Value("@p11", "B", CT11.Checked)
            cExecute.sqlParameter_Value("@p12", "B", CT12.Checked)
            cExecute.sqlParameter_Value("@p13", "B", CT13.Checked)
            cExecute.sqlParameter_Value("@p14", "B", CT14.Checked)
            cExecute.sqlParameter_Value("@p15", "B", CT15.Checked)
            cExecute.sqlParameter_Value("@p16", "B", CT16.Checked)
            cExecute.sqlParameter_Value("@p17", "B", CT17.Checked)
            cExecute.sqlParameter_Value("@p18", "B", CT18.Checked)
            cExecute.sqlParameter_Value("@p19", "B", CT19.Checked)
            cExecute.sqlParameter_Value("@p20", "B", CT20.Checked)

            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            ' The exception is rethrown after rollback so the caller sees the failure. Finally
            ' still closes the connection on both paths.
            Throw
        Finally
            cExecute.Close()
        End Try

    End Sub

    Sub ShoThaiHUSue()
        Try
            ds_Table.Tables("TAM_ThaiHUSue").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = "Select * from  TAM_ThaiHUSue  Where ID_Company=" & LoginTime.ID_Company
        ' This table is filled through da_, not da_Table, though it lands in the same ds_Table.
        da_.GetDataset(ds_Table, sqlStr, "TAM_ThaiHUSue", False)
        If ds_Table.Tables("TAM_ThaiHUSue").Rows.Count > 0 Then
            ' Each CTn column is assigned straight to Checked. It must hold a non-null boolean
            ' value; a DBNull here cannot convert and raises an error.
            CT1.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT1")
            CT2.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT2")
            CT3.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT3")
            CT4.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT4")
            CT5.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT5")
            CT6.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT6")
            CT7.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT7")
            CT8.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT8")
            CT9.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT9")
            CT10.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT10")
            CT11.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT11")
            CT12.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT12")
            CT13.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT13")
            CT14.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT14")
            CT15.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT15")
            CT16.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT16")
            CT17.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT17")
            CT18.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT18")
            CT19.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT19")
            CT20.Checked = ds_Table.Tables("TAM_ThaiHUSue").Rows(0)("CT20")
        Else
            ' As in LoadTAP_Dalinew, a missing company row is created empty so that
            ' ShoThaiHUSueSave has a row to update. Errors are rolled back and not reported.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into   TAM_ThaiHUSue  (id_company) values( " & LoginTime.ID_Company & " )  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Single quotes are doubled before the text is placed inside the SQL literals. For
            ' example, O'Neil is stored as O'Neil and does not end the string early.
            cmdsqlStr = "Update  TAM_SETConFig_Elnozo  Set  N1='" & J1.Text.Replace("'", "''") & "'  ,  N2='" & J2.Text.Replace("'", "''") & "' ,  N3='" & J3.Text.Replace("'", "''") & "'   , N4='" & J4.Text.Replace("'", "''") & "'  Where  ID_Company =" & LoginTime.ID_Company
            ' When the process type is P194_Sino, the values come from the Tj boxes instead of the
            ' J boxes and replace the statement built above. Only one of the two sets is ever
            ' saved.
            If LoginTime.TypeProcess = EmName_VB.P194_Sino Then
                cmdsqlStr = "Update  TAM_SETConFig_Elnozo  Set  N1='" & Tj1.Text.Replace("'", "''") & "'  ,  N2='" & Tj2.Text.Replace("'", "''") & "' ,  N3='" & Tj3.Text.Replace("'", "''") & "' , N4='" & Tj4.Text.Replace("'", "''") & "'   Where  ID_Company =" & LoginTime.ID_Company
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' On failure the message is shown and the routine returns, so the success message
            ' appears only after a commit.
            cExecute.Rollback()
            MsgBox(ex.Message)
            Exit Sub
        End Try
        cExecute.Close()
        MsgBox(TMsg.บันทึกเสร็จเรียบร้อย)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim f As New FrmSenTopayroll
        ' The dialog is created before these checks. An empty month or period just returns without
        ' opening it.
        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub
        f.Y_ = ccmYear.Value
        f.M_ = mccMonth.Text
        f.P_ = ccmPeriod.Text
        ' Button8, Button11 and Button14 all pass Case_ 13 and differ only in Mtxt; Button9 passes
        ' 14.
        f.Case_ = 13
        f.Wh = WH_()
        f.ShowDialog()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim f As New FrmSenTopayroll
        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub
        f.Y_ = ccmYear.Value
        f.M_ = mccMonth.Text
        f.P_ = ccmPeriod.Text
        f.Case_ = 14
        f.Wh = WH_()
        f.ShowDialog()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Val reads the leading number of each box and gives 0 for non-numeric text. For
            ' example, "12abc" is saved as 12 and "abc" as 0.
            cmdsqlStr = "Update  TAP_Delinew  Set L1=" & Val(tl1.Text) & ", L2=" & Val(tl2.Text) & ",L3=" & Val(tl3.Text) & ",L4=" & Val(tl4.Text) & ",L5=" & Val(tl5.Text) & ",L6=" & Val(tl6.Text) & ",L7=" & Val(tl7.Text) & ",L8=" & Val(tl8.Text) & ",L9=" & Val(tl9.Text) & ",L10=" & Val(tl10.Text) & ",L11=" & Val(tl11.Text) & ",L12=" & Val(tl12.Text) & ",L13=" & Val(tl13.Text) & " ,L14=" & Val(tl14.Text) & ",L15=" & Val(tl15.Text) & " Where  ID_Company =" & LoginTime.ID_Company
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MsgBox(ex.Message)
            Exit Sub
        End Try
        cExecute.Close()
        MsgBox(TMsg.บันทึกเสร็จเรียบร้อย)
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim f As New FrmSenTopayroll
        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub
        f.Y_ = ccmYear.Value
        f.M_ = mccMonth.Text
        f.P_ = ccmPeriod.Text
        ' Mtxt carries the Thai caption for this transfer into the dialog; otherwise the dialog
        ' gets the same inputs as Button8.
        f.Mtxt = "เงินค่าคุณภาพงาน"
        f.Case_ = 13
        f.Wh = WH_()
        f.ShowDialog()
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Opens frmDelenewSP modally; this form takes no values from the current screen.
        Dim d As New frmDelenewSP
        d.ShowDialog()
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim f As New FrmSenTopayroll
        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub
        f.Y_ = ccmYear.Value
        f.M_ = mccMonth.Text
        f.P_ = ccmPeriod.Text
        ' Same inputs as Button11 with a different Mtxt caption, so the two transfers are told
        ' apart only by this text.
        f.Mtxt = "เงิน  Subsidy allowance"
        f.Case_ = 13
        f.Wh = WH_()
        f.ShowDialog()
    End Sub
End Class
