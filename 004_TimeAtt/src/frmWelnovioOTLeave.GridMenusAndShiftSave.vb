' Handles this form's shift-change saves, bulk HR approvals and grid menu and link actions.
' Data_SaveAdd writes a shift change to TAP_ObmevikShift, then inserts or updates the person's
' TAM_Work row for that month. The menu handlers only set ckHRApprove on rows of in-memory tables
' in ds_Table and write nothing to the database themselves. SaveTAP_GarvoRiaIncom reads that flag
' from the TAP_GarvoRiaIncom table and writes approvals one row at a time. The link handlers pass
' the clicked row's ID to approval routines defined elsewhere in the class. The shared fields
' cExecute, cmdsqlStr and sqlStr are reassigned by each method, so one method's statement is never
' kept for the next.
Imports System.Data
Imports System.Data.SqlClient
Imports TimeAtt.clsExcel
Partial Public Class frmWelnovioOTLeave
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records one approved shift change in TAP_ObmevikShift, then writes the new shift into that
    ''' person's TAM_Work row for the month of Date_ObmevikShift.
    ''' </summary>
    Function Data_SaveAdd(ByVal drData As DataRow) As Boolean
        Dim SDate As Date
        Dim IDNo As Double
        Dim col As Integer
        Dim ShiftNn As Integer

        ' Val over the value joined with "" turns DBNull or blank text into 0. Only 1 (DS columns)
        ' and 2 (DB columns) change TAM_Work later; any other value still inserts the
        ' TAP_ObmevikShift row.
        ShiftNn = Val(drData("Shiftorder") & "")
        ' SDate.Day picks the DS/DB column number from 1 to 31. SDate.Month and SDate.Year pick
        ' the TAM_Work row.
        SDate = drData("Date_ObmevikShift")
        IDNo = drData("PersonID")

        cExecute = New connExecute("")
        ' Shiftorder is joined into the text as a quoted value and Status_Del is fixed at 0. The
        ' five ? placeholders take @p1 to @p5, which are added below in the same column order.
        cmdsqlStr = " INSERT INTO TAP_ObmevikShift( " & _
                    " PersonID, Date_ObmevikShift, Old_Shift, New_Shift, Memo_Shift,Status_Del,Shiftorder) " & _
                    " VALUES(?,?,?,?,?,0,'" & ShiftNn & "')"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NM", IDNo)
        cExecute.sqlParameter_Value("@p2", "D", SDate)
        cExecute.sqlParameter_Value("@p3", "NV", Trim(drData("Old_Shift") & ""))
        cExecute.sqlParameter_Value("@p4", "NV", Trim(drData("New_Shift") & ""))
        cExecute.sqlParameter_Value("@p5", "NV", Trim(drData("Memo_Shift") & ""))
        ' This insert runs on its own, with no BeginTransaction around it and the TAM_Work write.
        ' It stays in place even when the month's row is later left untouched.
        cExecute.ExecuteNonQuery()

        '==========================การทำการปรับปรุงใน Tam_Work เอาใน TAP_Change มาลงใน Table Tam_work
        Data_SaveAdd = False
        Dim ds As New DataSet
        Dim clsTam As New Mydata(adoConn, "", "")
        ds.Clear()
        FileSystem.Reset()
        ' Select Data form Table
        sqlStr = " SELECT * FROM  TAM_Work Where  PersonID=" & Val(IDNo) & _
                    " and  work_Month= " & SDate.Month & _
                    "  and  Work_Year=" & SDate.Year
        ' Only the row count of table "DS" is used. It chooses between inserting a full month row
        ' and updating one day's column.
        clsTam.GetDataset(ds, sqlStr, "DS", False)

        If ds.Tables("DS").Rows.Count <= 0 Then
            ' Year, month and PersonID are joined into VALUES. 155 placeholders follow, 31 each
            ' for DS, DB, CKH, CKOTDS and CKOTDB, in that column order.
            cmdsqlStr = " INSERT INTO TAM_Work(" & _
                        " Work_Year, work_Month, PersonID, DS1, DS2, DS3, DS4, DS5," & _
                        " DS6, DS7, DS8, DS9, DS10, DS11, DS12, DS13, DS14, DS15," & _
                        " DS16, DS17, DS18, DS19, DS20, DS21, DS22, DS23, DS24,DS25," & _
                        " DS26, DS27, DS28, DS29, DS30, DS31  ,DB1, DB2,DB3,DB4," & _
                        " DB5, DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14," & _
                        " DB15, DB16, DB17, DB18, DB19, DB20, DB21, DB22, DB23, DB24," & _
                        " DB25, DB26, DB27, DB28, DB29, DB30, DB31  , " & _
                        " CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10," & _
                        " CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20, " & _
                        " CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30," & _
                        " CKH31   ," & _
                        " CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10," & _
                        " CKOTDS11, CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15, CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20," & _
                        " CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30," & _
                        " CKOTDS31 ," & _
                        " CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, CKOTDB8, CKOTDB9, CKOTDB10," & _
                        " CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15, CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20," & _
                        " CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30," & _
                        " CKOTDB31" & _
                        ") VALUES(" & SDate.Year & "," & SDate.Month & "," & IDNo & _
                        ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
                        ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
                        ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
                        ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
                        ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" & _
                        ")"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' Declares types for the first 93 parameters only: 62 NV for DS and DB, then 31 B for
            ' CKH. The CKOTDS and CKOTDB parameters are added one by one inside the loop with
            ' sqlParameter_Value.
            cExecute.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;" & _
                                  "NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;" & _
                                  "B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")
            ' Parameter numbers per day col are: DS = @p(col), DB = @p(col+31), CKH = @p(col+62),
            ' CKOTDS = @p(col+93), CKOTDB = @p(col+124). For example, day 15 with Shiftorder 2
            ' puts New_Shift in @p46. Every other DS/DB value is "" and every flag is False.
            For col = 1 To 31
                ' Only the day of Date_ObmevikShift gets the new shift. All other days of the new
                ' month row start blank.
                If col = SDate.Day Then
                    If ShiftNn = 1 Then
                        cExecute.parameter("@p" & col, Trim(drData("New_Shift") & ""))
                    Else
                        cExecute.parameter("@p" & col, "")
                    End If
                    If ShiftNn = 2 Then
                        cExecute.parameter("@p" & col + 31, Trim(drData("New_Shift") & ""))
                    Else
                        cExecute.parameter("@p" & col + 31, "")
                    End If
                Else
                    cExecute.parameter("@p" & col, "")
                    cExecute.parameter("@p" & col + 31, "")
                End If
                cExecute.parameter("@p" & col + 62, False)
                cExecute.sqlParameter_Value("@p" & col + 93, "B", False)
                cExecute.sqlParameter_Value("@p" & col + 124, "B", False)
            Next
            cExecute.ExecuteNonQuery()
        Else
            '============ กรณี มีอยู่ใน Tam work แล้ว ให้ update 
            If ShiftNn = 1 Then
                cmdsqlStr = " Update TAM_Work set DS" & SDate.Day & "=?" & _
                " Where  Work_Year=" & SDate.Year & " and work_Month=" & SDate.Month & " and PersonID=" & IDNo
            ElseIf ShiftNn = 2 Then
                cmdsqlStr = " Update TAM_Work set DB" & SDate.Day & "=?" & _
                " Where  Work_Year=" & SDate.Year & " and work_Month=" & SDate.Month & " and PersonID=" & IDNo
            Else
                ' A Shiftorder other than 1 or 2 leaves the existing TAM_Work row unchanged. The
                ' TAP_ObmevikShift row inserted above remains.
                Exit Function
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NV", Trim(drData("New_Shift") & ""))
            cExecute.ExecuteNonQuery()
        End If

    End Function

    ''' <summary>
    ''' Marks every PersonOT row as HR-approved in memory only. Saving depends on whatever later
    ''' reads ckHRApprove from that table.
    ''' </summary>
    Private Sub กำหนดอนมตทงหมดToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles กำหนดอนมตทงหมดToolStripMenuItem.Click

        For Each dr As DataRow In ds_Table.Tables("PersonOT").Rows
            dr("ckHRApprove") = True
        Next

    End Sub

    ''' <summary>
    ''' Clears ckHRApprove on every PersonOT row in memory. Nothing is written to the database here.
    ''' </summary>
    Private Sub ยกเลกการอนมตทงหมดToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ยกเลกการอนมตทงหมดToolStripMenuItem.Click

        For Each dr As DataRow In ds_Table.Tables("PersonOT").Rows
            dr("ckHRApprove") = False
        Next

    End Sub

    ''' <summary>
    ''' Keeps column CM1 visible or hidden in gexLeaveForm and GridEX1 to GridEX3 together, matching
    ''' the check box. Each grid's root table must have a column keyed CM1.
    ''' </summary>
    Private Sub CM1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CM1.Checked = True Then
            gexLeaveForm.Tables(0).Columns("CM1").Visible = True
            GridEX1.Tables(0).Columns("CM1").Visible = True
            GridEX2.Tables(0).Columns("CM1").Visible = True
            GridEX3.Tables(0).Columns("CM1").Visible = True
        Else
            gexLeaveForm.Tables(0).Columns("CM1").Visible = False
            GridEX1.Tables(0).Columns("CM1").Visible = False
            GridEX2.Tables(0).Columns("CM1").Visible = False
            GridEX3.Tables(0).Columns("CM1").Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same four-grid visibility toggle as CM1, for column CM2.
    ''' </summary>
    Private Sub CM2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CM2.Checked = True Then
            gexLeaveForm.Tables(0).Columns("CM2").Visible = True
            GridEX1.Tables(0).Columns("CM2").Visible = True
            GridEX2.Tables(0).Columns("CM2").Visible = True
            GridEX3.Tables(0).Columns("CM2").Visible = True
        Else
            gexLeaveForm.Tables(0).Columns("CM2").Visible = False
            GridEX1.Tables(0).Columns("CM2").Visible = False
            GridEX2.Tables(0).Columns("CM2").Visible = False
            GridEX3.Tables(0).Columns("CM2").Visible = False
        End If
    End Sub

    Private Sub CM3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CM3.Checked = True Then
            gexLeaveForm.Tables(0).Columns("CM3").Visible = True
            GridEX1.Tables(0).Columns("CM3").Visible = True
            GridEX2.Tables(0).Columns("CM3").Visible = True
            GridEX3.Tables(0).Columns("CM3").Visible = True
        Else
            gexLeaveForm.Tables(0).Columns("CM3").Visible = False
            GridEX1.Tables(0).Columns("CM3").Visible = False
            GridEX2.Tables(0).Columns("CM3").Visible = False
            GridEX3.Tables(0).Columns("CM3").Visible = False
        End If
    End Sub

    Private Sub CM4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CM4.Checked = True Then
            gexLeaveForm.Tables(0).Columns("CM4").Visible = True
            GridEX1.Tables(0).Columns("CM4").Visible = True
            GridEX2.Tables(0).Columns("CM4").Visible = True
            GridEX3.Tables(0).Columns("CM4").Visible = True
        Else
            gexLeaveForm.Tables(0).Columns("CM4").Visible = False
            GridEX1.Tables(0).Columns("CM4").Visible = False
            GridEX2.Tables(0).Columns("CM4").Visible = False
            GridEX3.Tables(0).Columns("CM4").Visible = False
        End If
    End Sub

    Private Sub CM5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CM5.Checked = True Then
            gexLeaveForm.Tables(0).Columns("CM5").Visible = True
            GridEX1.Tables(0).Columns("CM5").Visible = True
            GridEX2.Tables(0).Columns("CM5").Visible = True
            GridEX3.Tables(0).Columns("CM5").Visible = True
        Else
            gexLeaveForm.Tables(0).Columns("CM5").Visible = False
            GridEX1.Tables(0).Columns("CM5").Visible = False
            GridEX2.Tables(0).Columns("CM5").Visible = False
            GridEX3.Tables(0).Columns("CM5").Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same four-grid visibility toggle, for column CM6. Every CMn handler sets all four grids in
    ''' both branches, so the grids stay in step.
    ''' </summary>
    Private Sub CM6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CM6.Checked = True Then
            gexLeaveForm.Tables(0).Columns("CM6").Visible = True
            GridEX1.Tables(0).Columns("CM6").Visible = True
            GridEX2.Tables(0).Columns("CM6").Visible = True
            GridEX3.Tables(0).Columns("CM6").Visible = True
        Else
            gexLeaveForm.Tables(0).Columns("CM6").Visible = False
            GridEX1.Tables(0).Columns("CM6").Visible = False
            GridEX2.Tables(0).Columns("CM6").Visible = False
            GridEX3.Tables(0).Columns("CM6").Visible = False
        End If
    End Sub

    Private Sub gexLeaveForm_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexLeaveForm.FormattingRow

    End Sub

    Private Sub GridEX1_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow

    End Sub

    Private Sub gexTAP_ObmevikShift_Approve_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTAP_ObmevikShift_Approve.FormattingRow

    End Sub

    ''' <summary>
    ''' Only the Approve column acts. Joining with "" makes a missing or DBNull PersonID count as
    ''' blank, so no approval runs for it.
    ''' </summary>
    Private Sub gex4_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX4.LinkClicked
        Dim Msg As String
        Select Case e.Column.Key
            Case "Approve"
                If GridEX4.GetValue("PersonID") & "" <> "" Then

                    ' The approval routine returns the text shown to the user. No check is made
                    ' here on whether it succeeded.
                    Msg = tap_afterprocess_fn_ApproveByPerson(GridEX4.GetValue("PersonID"))
                    MsgBox(Msg)
                End If

        End Select
    End Sub

    Private Sub gexTAP_ObmevikShift_Approve_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexTAP_ObmevikShift_Approve.LinkClicked
        Select Case e.Column.Key
            Case "Approve"
                ' A blank ID_ObmevikShift skips approval. Both approval routines receive the ID
                ' and 0 as their second argument.
                If gexTAP_ObmevikShift_Approve.GetValue("ID_ObmevikShift") & "" <> "" Then
                    ' TypeProcess 91 or 51 routes to ObmevikShiftmimevo_ApproveByID. Every other
                    ' value uses ObmevikShift_ApproveByID.
                    If M_Declared.LoginTime.TypeProcess = 91 Or M_Declared.LoginTime.TypeProcess = 51 Then
                        ObmevikShiftmimevo_ApproveByID(gexTAP_ObmevikShift_Approve.GetValue("ID_ObmevikShift"), 0)
                    Else
                        ObmevikShift_ApproveByID(gexTAP_ObmevikShift_Approve.GetValue("ID_ObmevikShift"), 0)
                    End If
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Writes HR approval for every TAP_GarvoRiaIncom row flagged ckHRApprove, one transaction per
    ''' row, while showing a progress panel.
    ''' </summary>
    Sub SaveTAP_GarvoRiaIncom()
        ' idx counts every row, approved or not, starting at 1. This lets the progress bar track
        ' position in the table rather than the number of saves.
        Dim idx As Double
        ' Only myProgress(0), the row total, is used below.
        Dim myProgress() As Long = {0, 0, 0}
        Dim ErrMsg As String = ""
        XtraProgressBar1.BarValue = 0
        ' Commits any cell being edited in GridEX5 to its data source before the rows are read.
        GridEX5.UpdateData()
        myProgress(0) = ds_Table.Tables("TAP_GarvoRiaIncom").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.TextBegin = " Save Income"
        idx = 1
        For Each dr As DataRow In ds_Table.Tables("TAP_GarvoRiaIncom").Rows
            If dr("ckHRApprove") = True Then
                ' Each row gets its own connection and transaction, so a failure rolls back only
                ' that row and the loop goes on. The last error is shown once after the loop.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Try

                    ' ID_GarvoRia is joined into the WHERE clause. HR_Approve records the user,
                    ' the current time and the row's previous Approve value in parentheses, while
                    ' Approve itself becomes 'A'.
                    cmdsqlStr = "Update TAP_GarvoRiaIncom set HR_Memo='HR Approve', HR_Approve=? , Approve='A' " & _
                                " Where ID_GarvoRia=" & dr("ID_GarvoRia")

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.sqlParameter_Value("@p1", "NV", M_Declared.LoginTime.L_User & "   " & Now() & "(" & dr("Approve") & ")")
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    ' cExecute is cleared only after Commit. In Catch it still refers to the
                    ' connection whose transaction is rolled back.
                    cExecute = Nothing
                Catch ex As Exception
                    cExecute.Rollback()
                    ' Only the latest error text is kept. Earlier failures in the same run are
                    ' overwritten and not shown.
                    ErrMsg = ex.Message
                End Try
            End If
            ' The bar moves only on every 50th row, as a percentage of the total. With 200 rows,
            ' idx 50, 100, 150 and 200 give 25, 50, 75 and 100. Once BarValue reaches BarMax, it
            ' is pinned at 100. An empty table never enters the loop, so no division by zero
            ' occurs.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If idx Mod 50 = 0 Then
                    XtraProgressBar1.BarValue = (idx / myProgress(0)) * 100
                End If
            Else
                XtraProgressBar1.BarValue = 100
            End If
            idx = idx + 1
            ' DoEvents lets the progress panel repaint during the loop. It also processes any
            ' pending user input before the next row.
            Application.DoEvents()
        Next
        xgp1.Visible = False
        xgp2.Visible = False
        If ErrMsg <> "" Then MsgBox(ErrMsg)

    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    ''' <summary>
    ''' Marks every row of the Person table as HR-approved in memory only.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        For Each dr As DataRow In ds_Table.Tables("Person").Rows
            dr("ckHRApprove") = True
        Next
    End Sub

    ''' <summary>
    ''' Clears ckHRApprove on every Person row in memory.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        For Each dr As DataRow In ds_Table.Tables("Person").Rows
            dr("ckHRApprove") = False
        Next
    End Sub

    Private Sub GridEX5_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX5.LinkClicked
        Select Case e.Column.Key
            Case "Approve"
                ' Runs only when the clicked GridEX5 row has a non-blank ID_Income. That ID is
                ' passed with 0 as the second argument.
                If GridEX5.GetValue("ID_Income") & "" <> "" Then
                    TAP_IncomeSpecial_FENVEBEX(GridEX5.GetValue("ID_Income"), 0)
                End If
        End Select
    End Sub

    Private Sub GridEX2_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX2.FormattingRow

    End Sub

    Private Sub GridEX6_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX6.FormattingRow

    End Sub

    Private Sub GridEX6_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX6.LinkClicked
        ' Opens the attachment with its associated program through the shell. The path is built as
        ' Path_incom\PersonID\File_, for example Path_incom\1001\a.pdf. Any error, such as a
        ' missing file, is swallowed, so nothing is shown to the user.
        If e.Column.Key = "File_" Then
            Try
                If GridEX6.GetValue("File_") & "" <> "" Then

                    System.Diagnostics.Process.Start(Path_incom & "\" & GridEX6.GetValue("PersonID") & "\" & GridEX6.GetValue("File_") & "")

                End If
            Catch ex As Exception
            End Try
        End If

        If e.Column.Key = "Approve" Then
            ' Approval here goes through TAP_GarvoRiaIncom for the single clicked row, separate
            ' from the bulk SaveTAP_GarvoRiaIncom.
            If GridEX6.GetValue("ID_GarvoRia") & "" <> "" Then
                TAP_GarvoRiaIncom(GridEX6.GetValue("ID_GarvoRia"), 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks every Timeinout row as HR-approved in memory only.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        For Each dr As DataRow In ds_Table.Tables("Timeinout").Rows
            dr("ckHRApprove") = True
        Next
    End Sub

    ''' <summary>
    ''' Clears ckHRApprove on every Timeinout row in memory. As with the other menu handlers, no
    ''' save happens here.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        For Each dr As DataRow In ds_Table.Tables("Timeinout").Rows
            dr("ckHRApprove") = False
        Next
    End Sub

End Class
