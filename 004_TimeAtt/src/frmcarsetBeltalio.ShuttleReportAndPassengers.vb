' Builds the daily shuttle bus report and printouts, and shows the passengers behind a bus-grid
' cell. When R1 is checked, Button3_Click deletes the day's report rows for the company, rebuilds
' them from tmp_ShuttleServiceTotal, and takes slot labels from the first row of table "H". It
' then opens frmPrintBus with a query that joins those rows back to tmp_ShuttleService.
' CkButton_save reads tmp_ShuttleServiceClose for the chosen date to decide which toolbar items
' and buttons are enabled. grdBus_ColumnButtonClick fills "ckObmevikBus" with one bus's passengers
' and shows panels G1 and G2, which Button5 hides again. Every query is keyed on ccbDate and
' LoginTime.ID_Company.
Imports System.Math
Imports Janus.Windows

Partial Public Class frmcarsetBeltalio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of R1, R2 and R3 is tested separately, in that order, and each checked one opens its
    ''' own frmPrintBus dialog.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If R1.Checked = True Then
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The delete runs and commits in its own transaction before any insert, so reprinting
            ' a date replaces that date's rows instead of adding to them. If the delete fails, the
            ' error is shown but the insert loop still runs.
            cmdsqlStr = "Delete From tmp_ShuttleServiceReport Where   Date_ ='" & M_Num.ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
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
            Dim Note_ As String = ""
            Dim ErrMsg As String = ""
            ' The count is fixed, so both source tables must have columns T1 to T50, and
            ' tmp_ShuttleServiceTotal must also have BusCount1 to BusCount50; a missing column
            ' makes the DataRow indexer raise.
            Dim Count_Carrang As Integer = 50
            Dim Date_txt As String
            Dim row__ As DataRow, TimeCarrung As String, NumberRound As Integer
            For Each row__ In ds.Tables("tmp_ShuttleServiceTotal").Rows
                ' Only the first row of H is read for labels. When H is empty, no report rows are
                ' written for any bus, yet the print dialog below still opens.
                If ds.Tables("H").Rows.Count > 0 Then
                    For NumberRound = 1 To Count_Carrang
                        Note_ = ""
                        ' Worked example: a label "A-B(tag)" splits at "(" into "A-B", then at "-"
                        ' into p2 = {"A","B"}, so the note ends with "B". A tagged label therefore
                        ' needs a "-" before the bracket.
                        TimeCarrung = ds.Tables("H").Rows(0)("T" & NumberRound) & ""
                        If TimeCarrung.Contains("(ปกติ)") Then
                            Dim p1() As String = TimeCarrung.Split("(")
                            Dim p2() As String = p1(0).Split("-")
                            Note_ = "ไปส่ง รอบปกติ เวลา " & p2(1)
                        End If
                        ' This test runs after the first one, so a label carrying both tags keeps
                        ' the second note.
                        If TimeCarrung.Contains("(โอที)") Then
                            Dim p1() As String = TimeCarrung.Split("(")
                            Dim p2() As String = p1(0).Split("-")
                            Note_ = "ไปส่ง รอบโอที เวลา" & p2(1)
                        End If
                        ' After the tags are stripped, the bare label "A-B" becomes GroupTime. The
                        ' print query joins on that value against tmp_ShuttleService.GroupTime.
                        TimeCarrung = TimeCarrung.Replace("(ปกติ)", "")
                        TimeCarrung = TimeCarrung.Replace("(โอที)", "")
                        TimeCarrung = TimeCarrung.Trim
                        ' A slot is written only when its label is non-empty and this bus's
                        ' same-numbered T column is above zero. Val turns blank or non-numeric
                        ' text into 0, so such cells are skipped.
                        If TimeCarrung <> "" And Val(row__("T" & NumberRound) & "") > 0 Then

                            ' Date_txt is formatted with CITH, and the print query sorts by this
                            ' text first.
                            Date_txt = ccbDate.Value.Date.ToString("dd/MMM/yyyy", CITH)
                            ' Each insert opens, commits or rolls back its own transaction on the
                            ' shared cExecute, so rows already committed stay when a later insert
                            ' fails.
                            cExecute.BeginTransaction()
                            cmdsqlStr = "insert into  tmp_ShuttleServiceReport (Date_ ,IDCompany ,Bus_No ,GroupTime,TotalCount,TotalBus ,Company_Bus,Note_,Date_Txt) Values(?,?,?,?,?,?,?,?,?) "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            ' The parameters fill the "?" placeholders by position, so p1 to p9
                            ' must stay in the same order as the column list.
                            cExecute.sqlParameter_Value("@p1", "DT", ccbDate.Value.Date)
                            cExecute.sqlParameter_Value("@p2", "NM", LoginTime.ID_Company)
                            cExecute.sqlParameter_Value("@p3", "NV", row__("Bus_No"))
                            cExecute.sqlParameter_Value("@p4", "NV", TimeCarrung)
                            cExecute.sqlParameter_Value("@p5", "I", Val(row__("T" & NumberRound) & ""))
                            cExecute.sqlParameter_Value("@p6", "I", Val(row__("BusCount" & NumberRound) & ""))
                            cExecute.sqlParameter_Value("@p7", "NV", row__("Company_Bus") & "")
                            cExecute.sqlParameter_Value("@p8", "NV", Note_)
                            cExecute.sqlParameter_Value("@p9", "NV", Date_txt)
                            Try
                                cExecute.ExecuteNonQuery()
                                cExecute.Commit()
                            Catch ex As Exception
                                ' A failed insert rolls back only its own row and is shown once
                                ' after the loop, so the printout can lack that bus and slot.
                                cExecute.Rollback()
                                ErrMsg = ex.Message
                            End Try

                        End If
                    Next
                    ' A positive NoCar_1 adds one extra row for this bus with a fixed GroupTime
                    ' label. Its person count comes from Count_Person1 and its bus count from
                    ' NoCar_1.
                    If Val(row__("NoCar_1") & "") > 0 Then
                        Date_txt = ccbDate.Value.Date.ToString("dd/MMM/yyyy", CITH)
                        Note_ = "ไปรับพนักงาน กะดึก เวลา 20:00"
                        cExecute.BeginTransaction()
                        cmdsqlStr = "insert into  tmp_ShuttleServiceReport (Date_ ,IDCompany ,Bus_No ,GroupTime,TotalCount,TotalBus ,Company_Bus,Note_,Date_Txt) Values(?,?,?,?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.sqlParameter_Value("@p1", "DT", ccbDate.Value.Date)
                        cExecute.sqlParameter_Value("@p2", "NM", LoginTime.ID_Company)
                        cExecute.sqlParameter_Value("@p3", "NV", row__("Bus_No"))
                        cExecute.sqlParameter_Value("@p4", "NV", "กะดึก")
                        cExecute.sqlParameter_Value("@p5", "I", Val(row__("Count_Person1") & ""))
                        cExecute.sqlParameter_Value("@p6", "I", Val(row__("NoCar_1") & ""))
                        cExecute.sqlParameter_Value("@p7", "NV", row__("Company_Bus") & "")
                        cExecute.sqlParameter_Value("@p8", "NV", Note_)
                        cExecute.sqlParameter_Value("@p9", "NV", Date_txt)
                        Try
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                            Debug.Print(ex.Message)

                            cExecute.Rollback()
                            ErrMsg = ex.Message
                        End Try
                    End If
                    ' This row is gated on NoCar_2 but takes its bus count from FixNoCar2. Its
                    ' note and Date_txt use the next day, while Date_ stays the selected date, so
                    ' the next delete and print for that date still include it.
                    If Val(row__("NoCar_2") & "") > 0 Then
                        Note_ = "ไปรับพนักงาน กะเช้า  " & ccbDate.Value.AddDays(1).Date.ToString("dd/MMM/yyyy", CITH) & " เวลา 08:00"
                        Date_txt = ccbDate.Value.AddDays(1).Date.ToString("dd/MMM/yyyy", CITH)
                        cExecute.BeginTransaction()
                        cmdsqlStr = "insert into  tmp_ShuttleServiceReport (Date_ ,IDCompany ,Bus_No ,GroupTime,TotalCount,TotalBus ,Company_Bus,Note_,Date_Txt) Values(?,?,?,?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.sqlParameter_Value("@p1", "DT", ccbDate.Value.Date)
                        cExecute.sqlParameter_Value("@p2", "NM", LoginTime.ID_Company)
                        cExecute.sqlParameter_Value("@p3", "NV", row__("Bus_No"))
                        cExecute.sqlParameter_Value("@p4", "NV", "กะเช้า")
                        cExecute.sqlParameter_Value("@p5", "I", Val(row__("Count_Person2") & ""))
                        cExecute.sqlParameter_Value("@p6", "I", Val(row__("FixNoCar2") & ""))
                        cExecute.sqlParameter_Value("@p7", "NV", row__("Company_Bus") & "")
                        cExecute.sqlParameter_Value("@p8", "NV", Note_)
                        cExecute.sqlParameter_Value("@p9", "NV", Date_txt)
                        Try
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                            Debug.Print(ex.Message)
                            cExecute.Rollback()
                            ErrMsg = ex.Message
                        End Try
                    End If
                End If
            Next
            ' ErrMsg is overwritten on each failure, so only the last insert error is shown, once,
            ' after all buses are processed.
            If ErrMsg <> "" Then MsgBox("error:" & ErrMsg)
            Dim f As New frmPrintBus
            ' ReporS is wrapped in single quotes, and they are stripped again to build the window
            ' title.
            f.ReporS = "'ใบสั่งรถ   ประจำวันที่ '"
            f.Text = f.ReporS.Replace("'", "") & " " & ccbDate.Value.Date.ToString("dd/MMM/yyyy", CITH)
            ' The report lists a row only when a tmp_ShuttleService row with Ckount '1' matches it
            ' on company, date, bus and GroupTime. Slot rows whose label matches no service row
            ' are therefore left out.
            f.stCry = " FROM   tmp_ShuttleServiceReport AS tmp_ShuttleServiceReport " & _
    "INNER JOIN   tmp_ShuttleService AS tmp_ShuttleService ON tmp_ShuttleServiceReport.IDCompany =  tmp_ShuttleService.IDCompany AND tmp_ShuttleServiceReport.Date_ = tmp_ShuttleService.Date_ AND tmp_ShuttleServiceReport.Bus_No = tmp_ShuttleService.Bus_NO AND   tmp_ShuttleServiceReport.GroupTime = tmp_ShuttleService.GroupTime " & _
    " Where   tmp_ShuttleService.Ckount='1' and  tmp_ShuttleService.Date_ = '" & M_Num.ConvertDate(ccbDate.Value.Date) & "'  and tmp_ShuttleService.IDCompany =" & LoginTime.ID_Company & " ORDER BY  tmp_ShuttleServiceReport.Date_Txt,    tmp_ShuttleService.Bus_NO, tmp_ShuttleService.GroupTime"
            f.ShowDialog()
        End If
        If R2.Checked = True Then
            Dim f As New frmPrintBus
            ' R2 does not rebuild anything. It reads tmp_ShuttleServiceTotal directly for the date
            ' and company, leaves out rows whose Bus_NO equals the fixed excluded text, and puts
            ' the date inside the quoted ReporS.
            f.C_ = 1
            f.ReporS = "'ใบสั่งรถ   ประจำวันที่ " & Format(ccbDate.Value, "dd/MMM/yyyy") & "'"
            f.Text = f.ReporS.Replace("'", "")
            f.stCry = " FROM   tmp_ShuttleServiceTotal " & _
            "   Where    tmp_ShuttleServiceTotal.Bus_NO <> 'รถส่วนตัว' and tmp_ShuttleServiceTotal.Date_ = '" & M_Num.ConvertDate(ccbDate.Value.Date) & "'  and tmp_ShuttleServiceTotal.IDCompany =" & LoginTime.ID_Company
            f.ShowDialog()
        End If
        If R3.Checked = True Then
            Dim f As New frmPrintBus
            ' R3 only sets C_ to 4. No title or query is assigned here.
            f.C_ = 4
            f.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Picking a date from the drop-down reloads the form's data through LoadNavigation.
    ''' </summary>
    Private Sub ccbDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDate.CloseUp
        LoadNavigation()

    End Sub

    ''' <summary>
    ''' A row in tmp_ShuttleServiceClose for the date and company marks the day closed. That state
    ''' disables Button1, enables Button2 and passes one flag set to SetToolsBar; with no row, the
    ''' enabling of the two buttons is swapped and a different flag is set.
    ''' </summary>
    Public Sub CkButton_save()

        ' On the first call the table is not yet in ds_Table, so Tables returns Nothing and Clear
        ' throws. The empty Catch ignores that case.
        Try
            ds_Table.Tables("tmp_ShuttleServiceClose").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT *   FROM    tmp_ShuttleServiceClose  Where Date_ = '" & M_Num.ConvertDate(ccbDate.Value.Date) & "'  and IDCompany =" & LoginTime.ID_Company
        ' The fill lands in the table cleared above, so rows from a previously chosen date do not
        ' remain next to the new ones.
        da_Table.GetDataset(ds_Table, sqlStr, "tmp_ShuttleServiceClose", False)

        If ds_Table.Tables("tmp_ShuttleServiceClose").Rows.Count > 0 Then
            SetToolsBar(tlbMenubar, False, False, True, False, False, False, False, False, False, False, False, False, True, "")
            Button1.Enabled = False
            Button2.Enabled = True
        Else
            SetToolsBar(tlbMenubar, False, False, False, True, False, False, False, False, False, False, False, False, True, "")
            Button1.Enabled = True
            Button2.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' H is copied because a DataTable that already belongs to ds cannot be added to a second
    ''' DataSet such as f.ds_.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim f As New frmExportProcess
            f.ds_.Tables.Add(ds.Tables("H").Copy())
            f.gdxExport = Me.grdBus
            f.Old_DaTA_ = "Export Excel"
            f.New_DaTA_ = Me.Name
            f.ShowDialog()
        Catch ex As Exception
            MsgBox("error:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Which passengers load depends on the clicked column. Count_Person1 gives the night shift on
    ''' the selected date, matched by Ptype. Count_Person2 gives the morning shift on the next day.
    ''' Any other column gives the slot whose GroupTime equals the column caption, but only when the
    ''' row has a Bus_NO.
    ''' </summary>
    Private Sub grdBus_ColumnButtonClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdBus.ColumnButtonClick
        Dim G As String
        If e.Column.Key = "Count_Person1" Then
            G1.Visible = True
            G2.Visible = True
            Label2.Text = "สายรถ  : " & grdBus.GetValue("Bus_NO")
            Label3.Text = "ช่วงเวลา  : กะดึก วันที่  " & Format(ccbDate.Value.Date, "dd/MMM/yyyy")
            CObmevikDate.Value = ccbDate.Value.Date
            G = "ดึก"
            Try
                ds.Tables("ckObmevikBus").Clear()
            Catch ex As Exception

            End Try
            ' Bus_New is added as an empty text column on every loaded row. Single quotes in the
            ' bus value are doubled so they stay inside the SQL string literal.
            sqlStr = "select * ,'' as Bus_New  from tmp_ShuttleService  Where    Ckount='1' and   Ptype='" & G & "' and    Bus_NO='" & CStr(grdBus.GetValue("Bus_NO") & "").Replace("'", "''") & "' and    Date_ = '" & M_Num.ConvertDate(ccbDate.Value.Date) & "'  and IDCompany =" & LoginTime.ID_Company
            da_Navigation.GetDataset(ds, sqlStr, "ckObmevikBus", False)
            GridEX1.SetDataBinding(ds, "ckObmevikBus")
        ElseIf e.Column.Key = "Count_Person2" Then
            G1.Visible = True
            G2.Visible = True
            Label2.Text = "สายรถ  : " & grdBus.GetValue("Bus_NO")
            Label3.Text = "ช่วงเวลา  : กะเช้า วันที่  " & Format(ccbDate.Value.AddDays(1).Date, "dd/MMM/yyyy")
            ' CObmevikDate is set to the next day so that it matches the morning-shift rows loaded
            ' below.
            CObmevikDate.Value = ccbDate.Value.AddDays(1).Date
            G = "เช้า"
            Try
                ds.Tables("ckObmevikBus").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "select * ,'' as Bus_New  from tmp_ShuttleService  Where    Ckount='1' and   Ptype='" & G & "' and    Bus_NO='" & CStr(grdBus.GetValue("Bus_NO") & "").Replace("'", "''") & "' and    Date_ = '" & M_Num.ConvertDate(ccbDate.Value.AddDays(1).Date) & "'  and IDCompany =" & LoginTime.ID_Company
            da_Navigation.GetDataset(ds, sqlStr, "ckObmevikBus", False)
            GridEX1.SetDataBinding(ds, "ckObmevikBus")
        ElseIf grdBus.GetValue("Bus_NO") & "" <> "" Then
            CObmevikDate.Value = ccbDate.Value.Date
            G1.Visible = True
            G2.Visible = True
            Label2.Text = "สายรถ  : " & grdBus.GetValue("Bus_NO")

            ' The column caption is the slot label, in the same form as the H labels used in
            ' Button3_Click.
            Label3.Text = "ช่วงเวลา  : " & grdBus.Tables(0).Columns(e.Column.Key).Caption.Trim


            G = (grdBus.Tables(0).Columns(e.Column.Key).Caption.Trim)
            ' The tags are stripped the same way as in Button3_Click, so G equals the GroupTime
            ' value stored for this slot.
            G = G.Replace("(ปกติ)", "")
            G = G.Replace("(โอที)", "")
            G = G.Trim
            Try
                ds.Tables("ckObmevikBus").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "select * ,'' as Bus_New  from tmp_ShuttleService  Where    Ckount='1' and   GroupTime='" & G.Replace("'", "''") & "' and    Bus_NO='" & CStr(grdBus.GetValue("Bus_NO") & "").Replace("'", "''") & "' and    Date_ = '" & M_Num.ConvertDate(ccbDate.Value.Date) & "'  and IDCompany =" & LoginTime.ID_Company
            da_Navigation.GetDataset(ds, sqlStr, "ckObmevikBus", False)
            GridEX1.SetDataBinding(ds, "ckObmevikBus")
        End If
    End Sub

    ''' <summary>
    ''' Only the panels are hidden. The rows in ckObmevikBus stay until the next column click clears
    ''' them.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        G1.Visible = False
        G2.Visible = False
    End Sub

End Class
