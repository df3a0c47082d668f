''' <summary>
''' Edits bonus settings on three tabs, each backed by its own Mydata and DataSet pair. Tab 0 edits
''' TAM_ConfigBonusBrilanix rows whose LeaveType is '00'. Tab 1 edits the rows for the leave code
''' picked in mccLeave, and those rows are loaded only when that drop-down closes. Tab 2 edits one
''' TAM_ConfigPerCenBrilanix row per company, chosen through company drop-downs. Load fills tabs 0
''' and 2 and builds the leave list, and Save writes back only the selected tab through the same
''' Mydata that filled its table.
''' </summary>
Public Class frmConfigBonusBrilanix
    ''' <summary>
    ''' ds holds two tables: Branch, which dP fills and saves, and COM_Company, which da fills only
    ''' to feed GridEX3's drop-downs.
    ''' </summary>
    Dim da As New Mydata(adoConn, "", "")
    Dim ds As New DataSet
    Dim daBRate As New Mydata(adoConn, "", "")
    Dim dsBRate As New DataSet
    Dim daLeave As New Mydata(adoConn, "", "")
    Dim dsLeave As New DataSet
    Dim daBRateR As New Mydata(adoConn, "", "")
    Dim dsBRateR As New DataSet
    Dim dP As New Mydata(adoConn, "", "")
    Dim Master_ As New ConnLoadTableMaster
    Dim Msg As New Msg
    Dim dr As DataRow
    ''' <summary>
    ''' dt is the in-memory leave table that GetLeaveType builds; dr is a scratch row that it reuses
    ''' for each entry.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Builds the leave list in code rather than reading it from the database, and binds it to
    ''' mccLeave; the codes added here are the values that CloseUp queries with and that GridEX2
    ''' stamps on new rows.
    ''' </summary>
    Private Sub GetLeaveType()
        dt.TableName = "TAM_Leave"
        dt.Columns.Add(New DataColumn("Leave_Code", GetType(String)))
        dt.Columns.Add(New DataColumn("Leave_NameT", GetType(String)))
        dsLeave.Tables.Add(dt)
        Try
            dsLeave.Tables("TAM_Leave").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' Each entry follows the same steps: NewRow, set the text code and name, then Add; the
        ' codes run from 11 to 20, and none of them is '00'.
        dr = dsLeave.Tables("TAM_Leave").NewRow
        dr("Leave_Code") = "11"
        dr("Leave_NameT") = "สาย"
        dsLeave.Tables("TAM_Leave").Rows.Add(dr)
        dr = dsLeave.Tables("TAM_Leave").NewRow
        dr("Leave_Code") = "12"
        dr("Leave_NameT") = "ขาด"
        dsLeave.Tables("TAM_Leave").Rows.Add(dr)
        dr = dsLeave.Tables("TAM_Leave").NewRow
        dr("Leave_Code") = "13"
        dr("Leave_NameT") = "พักงาน"
        dsLeave.Tables("TAM_Leave").Rows.Add(dr)
        dr = dsLeave.Tables("TAM_Leave").NewRow
        dr("Leave_Code") = "14"
        dr("Leave_NameT") = "ลากิจ"
        dsLeave.Tables("TAM_Leave").Rows.Add(dr)
        dr = dsLeave.Tables("TAM_Leave").NewRow
        dr("Leave_Code") = "15"
        dr("Leave_NameT") = "ลาคลอด"
        dsLeave.Tables("TAM_Leave").Rows.Add(dr)
        dr = dsLeave.Tables("TAM_Leave").NewRow
        dr("Leave_Code") = "16"
        dr("Leave_NameT") = "ลืมรูดบัตร"
        dsLeave.Tables("TAM_Leave").Rows.Add(dr)
        dr = dsLeave.Tables("TAM_Leave").NewRow
        dr("Leave_Code") = "17"
        dr("Leave_NameT") = "พักร้อน"
        dsLeave.Tables("TAM_Leave").Rows.Add(dr)
        dr = dsLeave.Tables("TAM_Leave").NewRow
        dr("Leave_Code") = "18"
        dr("Leave_NameT") = "ป่วย"
        dsLeave.Tables("TAM_Leave").Rows.Add(dr)
        dr = dsLeave.Tables("TAM_Leave").NewRow
        dr("Leave_Code") = "19"
        dr("Leave_NameT") = "หยุดพิเศษ"
        dsLeave.Tables("TAM_Leave").Rows.Add(dr)
        dr = dsLeave.Tables("TAM_Leave").NewRow
        dr("Leave_Code") = "20"
        dr("Leave_NameT") = "ประวัติความดีความผิด"
        dsLeave.Tables("TAM_Leave").Rows.Add(dr)
        Me.mccLeave.SetDataBinding(dsLeave, "TAM_Leave")
    End Sub
    Private Sub frmConfigBonusBrilanix_Load(ByVal sender As System.Object, _
           ByVal e As System.EventArgs) Handles Me.Load

        ' Removing and re-adding the pages fixes their order as TabPage1, TabPage2, TabPage3;
        ' Button1_Click depends on that order through SelectedIndex 0, 1 and 2.
        Me.TabControl1.Controls.Remove(Me.TabPage1)
        Me.TabControl1.Controls.Remove(Me.TabPage2)
        Me.TabControl1.Controls.Remove(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.GridEX1.Enabled = True

        ' This gives every company in COM_Company a row in TAM_ConfigPerCenBrilanix, so the branch
        ' grid lists them all. Any error here is ignored and the form still loads.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cExecute.sqlStr = "  INSERT INTO TAM_ConfigPerCenBrilanix (ID_Company) " & _
                               " SELECT   ID_Company " & _
                              " FROM      COM_Company " & _
                              " WHERE   ID_Company NOT IN " & _
                                   " (SELECT  ID_Company FROM  TAM_ConfigPerCenBrilanix)  "
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute.Close()
        Catch ex As Exception
            Try
                cExecute.Close()
            Catch
            End Try

        End Try

        ' '00' marks the rows owned by tab 0; GridEX1_AddingRecord stamps new rows with the same
        ' value, so they come back on the next load.
        sqlStr = "select * from TAM_ConfigBonusBrilanix where  LeaveType  = '00' Order By Ord "

        '+++++++++++++++++ Bonus Rate & Bonus Reduce Rate
        Try
            ' On first load there is no BRate table yet, so the lookup returns Nothing and Clear
            ' throws; the empty Catch lets filling go on.
            dsBRate.Tables("BRate").Clear()
        Catch ex As Exception
        End Try
        daBRate.GetDataset(dsBRate, sqlStr, "BRate", False)

        Me.GridEX1.SetDataBinding(dsBRate, "BRate")
        GetLeaveType()

        sqlStr = "SELECT  * from TAM_ConfigPerCenBrilanix  "

        Try
            ds.Tables("Branch").Clear()
        Catch ex As Exception

        End Try
        ' Loaded after the INSERT above, so Branch already holds a row for each company.
        dP.GetDataset(ds, sqlStr, "Branch", False)

        sqlStr = "SELECT  * from COM_Company  "

        Try
            ds.Tables("COM_Company").Clear()
        Catch ex As Exception

        End Try
        da.GetDataset(ds, sqlStr, "COM_Company", False)

        ' Both GridEX3 drop-downs share the one COM_Company table.
        Me.GridEX3.DropDowns(0).SetDataBinding(ds, "COM_Company")
        Me.GridEX3.DropDowns(1).SetDataBinding(ds, "COM_Company")

        Me.GridEX3.SetDataBinding(ds, "Branch")

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub


    Private Sub GridEX1_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridEX1.AddingRecord
        ' Without this stamp, a row added on tab 0 would not match the '00' filter when the grid
        ' is reloaded.
        Me.GridEX1.SetValue("LeaveType", "00")

    End Sub

    Private Sub GridEX2_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridEX2.AddingRecord
        ' Uses the leave code currently chosen in mccLeave, which matches the filter CloseUp used
        ' to load GridEX2's rows.
        Me.GridEX2.SetValue("LeaveType", mccLeave.Value)

    End Sub

    ''' <summary>
    ''' In each branch, UpdateData first pushes the grid's pending cell edit into its DataRow, and
    ''' only then does the adapter's Update write the changes. Any exception shows the failure
    ''' message, and the edits stay in the DataSet.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TabControl1.SelectedIndex = 0 Then
            Try
                GridEX1.UpdateData()

                daBRate.Update(dsBRate, "BRate")
                MessageBox.Show(Msg.บันทึกเสร็จเรียบร้อย)
            Catch ex As Exception
                MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
            End Try
        End If
        If TabControl1.SelectedIndex = 1 Then
            Try
                GridEX2.UpdateData()

                daBRateR.Update(dsBRateR, "BRateR")
                MessageBox.Show(Msg.บันทึกเสร็จเรียบร้อย)
            Catch ex As Exception
                MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
            End Try
        End If

        If TabControl1.SelectedIndex = 2 Then
            Try
                GridEX3.UpdateData()

                dP.Update(ds, "Branch")
                MessageBox.Show(Msg.บันทึกเสร็จเรียบร้อย)
            Catch ex As Exception
                MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
            End Try
        End If
    End Sub

    Private Sub mccLeave_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccLeave.CloseUp
        ' Quotes are doubled so the code stays inside the SQL literal, and & "" turns Nothing into
        ' an empty string; for example, choosing 14 gives LeaveType = '14'.
        sqlStr = "select * from TAM_ConfigBonusBrilanix where  LeaveType  = '" & Replace(CStr(mccLeave.Value & ""), "'", "''") & "'  Order By Ord "

        Try
            dsBRateR.Tables("BRateR").Clear()
        Catch ex As Exception
        End Try
        daBRateR.GetDataset(dsBRateR, sqlStr, "BRateR", False)
        ' Rebinds after each reload so that GridEX2 shows only the rows for the chosen leave code.
        Me.GridEX2.SetDataBinding(dsBRateR, "BRateR")
    End Sub
End Class
