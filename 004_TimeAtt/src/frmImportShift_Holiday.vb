' Imports a three-column CSV of person code, shift template name and annual holiday pattern name,
' shows it in a grid, and writes the matching IDs into each active person's TAP_DataTime row.
' Button1 loads the file into the ShowData table through LoadData. Button2 then runs AddData,
' which resolves both names for each row, updates the person in its own transaction and logs each
' change. Failures are collected by person code in three lists, which AddData turns into red
' format conditions on the grid. DefaultErrorColor clears those conditions before each load and
' each import.
Option Strict Off
Option Explicit On 
Public Class frmImportShift_Holiday

    Dim nowformat As String = System.Globalization.CultureInfo.CurrentCulture.Name
    Dim ds As New DataSet
    Dim da As New Mydata(adoConn, "", "")
    Dim dasql As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Person codes whose row could not be applied at all; each one highlights the code column
    ''' after the import.
    ''' </summary>
    Dim erorrID As New ArrayList
    Dim dr As DataRow
    ''' <summary>
    ''' Person codes whose shift template name was not found or whose update failed; these color
    ''' column 2.
    ''' </summary>
    Dim erorrShift As New ArrayList
    ''' <summary>
    ''' Person codes whose holiday pattern name was not found or whose update failed; these color
    ''' column 3.
    ''' </summary>
    Dim erorrHoliday As New ArrayList
    ''' <summary>
    ''' Starts each row as the shift template ID or empty, then is rewritten into the SET clause of
    ''' the update, so its meaning changes within one pass of AddData.
    ''' </summary>
    Dim tmp1 As String = ""
    Dim plateHolidayId As String = ""
    Dim personId As String = ""
    ''' <summary>
    ''' OldShift and OldHoliday keep the names held before the update, for the log entries.
    ''' </summary>
    Dim OldShift As String = ""
    Dim OldHoliday As String = ""
    Dim fc As Janus.Windows.GridEX.GridEXFormatCondition
    Dim i As Integer
    ''' <summary>
    ''' Built by LoadData on the first load and kept for later loads; only its rows are replaced.
    ''' </summary>
    Dim dt As New DataTable

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button2.Enabled = True

        OpenFileDialog1.Filter = "Text File|*.CSV|All File|*.*"
        ' FilterIndex is 1-based, so 2 selects the All File filter.
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.InitialDirectory = "c:\"
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        LoadData()
        ' Removes the previous import's highlights from the new data.
        DefaultErrorColor()
    End Sub

    Private Sub LoadData()

        Dim t(4) As String

        Using moveFile As New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.Default)
        Dim columnNumber As Integer

        ' On the first load this adds the columns: A0 numbers rows from 1, and A1 to A3 take the
        ' three CSV fields. On a later load, adding A0 again throws a duplicate-column error,
        ' which is swallowed, so the table is neither rebuilt nor added to ds twice.
        Try
            dt.TableName = "ShowData"
            dt.Columns.Add(New DataColumn("A0", GetType(Long)))
            dt.Columns(0).AutoIncrement = True
            dt.Columns(0).AutoIncrementStep = 1
            dt.Columns(0).AutoIncrementSeed = 1

            dt.Columns.Add(New DataColumn("A1", GetType(String)))
            dt.Columns.Add(New DataColumn("A2", GetType(String)))
            dt.Columns.Add(New DataColumn("A3", GetType(String)))
            ds.Tables.Add(dt)

        Catch ex As Exception

        End Try
        Try
            ' Drops the previous file's rows so that a new load replaces them rather than
            ' appending.
            ds.Tables("ShowData").Clear()
        Catch ex As Exception
        End Try

        FileSystem.Reset()

        While moveFile.Peek() > -1

            Dim line As String = moveFile.ReadLine
            ' Quotes are stripped and the line is split on every comma with no quote handling,
            ' e.g. "001","Day","Std" gives the fields 001, Day and Std.
            line = line.Replace("""", "")

            Dim item() As String = Split(line, ",")

            If "" & item(0) & "" <> "" Then
                ' Only lines with exactly three fields and a non-empty first field become rows;
                ' any other line is skipped without a message.
                If item.Length = 3 Then

                    Dim drContact As DataRow = ds.Tables("ShowData").NewRow
                    drContact(1) = "" & item(0) & ""
                    drContact(2) = "" & item(1) & ""
                    drContact(3) = "" & item(2) & ""


                    ds.Tables("ShowData").Rows.Add(drContact)

                End If

            End If
        End While
        End Using

        ' The grid is bound to ShowData by name, so AddData and its format conditions work on this
        ' same table.
        GridEX1.SetDataBinding(ds, "ShowData")


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        Button2.Enabled = False
        Dim c(2) As Long
        xgp1.Visible = True
        xgp2.Visible = True
        ' Repaints before the synchronous import so that the progress panels show.
        Refresh()
        c(0) = ds.Tables(0).Rows.Count
        c(1) = 0
        XtraProgressBar1.BarValue = 0
        AddData()
        XtraProgressBar1.BarValue = 100
        XtraProgressBar1.TextBegin = TMsg.บันทึกเสร็จเรียบร้อย
        xgp1.Visible = False
        xgp2.Visible = False
        Refresh()
        XtraProgressBar1.BarValue = 0


    End Sub
    Sub DefaultErrorColor()

        GridEX1.RootTable.FormatConditions.Clear()
    End Sub

    Private Sub AddData()

        Dim c(2) As Long

        ' Each run starts with empty error lists and no highlights, so only this import's failures
        ' are marked.
        DefaultErrorColor()
        erorrID.Clear()
        erorrShift.Clear()
        erorrHoliday.Clear()
        XtraProgressBar1.TextBegin = TMsg.เริ่มการโอนข้อมูล & " "
        Refresh()

        c(0) = ds.Tables(0).Rows.Count
        c(1) = 0
        XtraProgressBar1.BarValue = 0
        For Each dr In ds.Tables("ShowData").Rows

            Try
                ' The previous row's result table is removed first; the Try swallows the error on
                ' the first row, when the table does not exist yet.
                ds.Tables.Remove("ckShifttemplate")
            Catch ex As Exception
            End Try

            ' Shift names are matched only within the logged-in company, trimmed, with single
            ' quotes doubled for the SQL literal; the holiday lookup below has no company filter.
            sqlStr = " Select ID_Shifttemplate  from TAM_Shifttemplate where Shifttemplate_Name ='" & Trim(dr(2) & "").Replace("'", "''") & "' and Id_Company=" & LoginTime.ID_Company

            dasql.GetDataset(ds, sqlStr, "ckShifttemplate", False)


            Try
                ds.Tables.Remove("ckPlateHoliday")
            Catch ex As Exception
            End Try

            sqlStr = " Select ID_PlateHoliday  from TAM_PlateHoliday where NamePlateHoliday ='" & Trim(dr(3) & "").Replace("'", "''") & "'"

            dasql.GetDataset(ds, sqlStr, "ckPlateHoliday", False)

            If ds.Tables("ckShifttemplate").Rows.Count > 0 Then
                ' Val makes the ID numeric and the assignment stores it back as text, e.g. 12
                ' becomes "12"; an empty string marks not found.
                tmp1 = Val(ds.Tables("ckShifttemplate").Rows(0).Item("ID_Shifttemplate") & "")
            Else
                tmp1 = ""
            End If
            If ds.Tables("ckPlateHoliday").Rows.Count > 0 Then
                plateHolidayId = Val(ds.Tables("ckPlateHoliday").Rows(0).Item("ID_PlateHoliday") & "")
            Else
                plateHolidayId = ""
            End If

            ' A missing name is recorded even when the other one is found, and the row is still
            ' updated with whichever ID exists.
            If tmp1 = "" Then
                erorrShift.Add(dr(1))
            End If
            If plateHolidayId = "" Then
                erorrHoliday.Add(dr(1))
            End If
            ' Lets pending window messages run so the form repaints during the loop.
            Application.DoEvents()

            Try
                If Trim(dr(1) & "") = "" Then
                    erorrID.Add(dr(1))
                Else

                    Try
                        ' Clear fails on the first row, when PID does not exist yet; the error is
                        ' ignored.
                        ds.Tables("PID").Clear()
                    Catch ex As Exception
                    End Try

                    sqlStr = "  SELECT PNT_Person.Personid as Pid,PNT_Person.personcode," & _
                    "  TAP_DataTime.ID_Shifttemplate,TAP_DataTime.ID_PlateHoliday,TAM_Shifttemplate.Shifttemplate_Name,TAM_PlateHoliday.NamePlateHoliday"

                    sqlStr += " FROM " & _
                    " PNT_Person " & _
                    " INNER JOIN " & _
                    " TAP_DataTime on PNT_Person.PersonID = TAP_DataTime.PersonID" & _
                    " left join " & _
                    " TAM_Shifttemplate on TAP_DataTime.ID_Shifttemplate = TAM_Shifttemplate.ID_Shifttemplate" & _
                    " left join " & _
                    " TAM_PlateHoliday on TAP_DataTime.ID_PlateHoliday = TAM_PlateHoliday.ID_PlateHoliday"

                    ' Only persons with Resignstatus=1 and chkDeletePerson=1 in the logged-in
                    ' company match, and the INNER JOIN needs a TAP_DataTime row, so a person
                    ' without one lands in erorrID.
                    sqlStr += " Where " & _
                    " PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 " & _
                    " and PNT_Person.CompanyID= " & LoginTime.ID_Company & " and Personcode= '" & (dr(1) & "").Replace("'", "''") & "'"
                    da.GetDataset(ds, sqlStr, "PID", False)
                    If ds.Tables("PID").Rows.Count = 0 Then
                        erorrID.Add(dr(1))
                    Else
                        personId = Val(ds.Tables("PID").Rows(0).Item("Pid") & "")
                        OldShift = Trim(ds.Tables("PID").Rows(0).Item("Shifttemplate_Name") & "")
                        OldHoliday = Trim(ds.Tables("PID").Rows(0).Item("NamePlateHoliday") & "")
                        ' With both names unknown there is nothing to set, so the whole row is
                        ' marked failed.
                        If tmp1 = "" And plateHolidayId = "" Then
                            erorrID.Add(dr(1))
                        Else
                            ' Example: shift ID 7 and holiday ID 3 give
                            ' "ID_Shifttemplate=7,ID_PlateHoliday=3"; holiday only gives
                            ' "ID_PlateHoliday=3".
                            If tmp1 <> "" Then
                                tmp1 = "ID_Shifttemplate=" & tmp1
                            End If
                            If plateHolidayId <> "" Then
                                If tmp1 <> "" Then
                                    tmp1 = tmp1 & ",ID_PlateHoliday=" & plateHolidayId
                                Else
                                    tmp1 = "ID_PlateHoliday=" & plateHolidayId
                                End If
                            End If
                            Try
                                cExecute = New connExecute("") 'ประกาศฟังก์ชั่น
                                cExecute.BeginTransaction() '  1.  เปิดการ transaction ไม่ให้บันทึกข้อมูลอัตโนมัติ

                                ' Filters by PersonID only, so every TAP_DataTime row of that
                                ' person is set.
                                cmdsqlStr = "Update TAP_DataTime Set " & tmp1 & " where PersonID=" & personId
                                cExecute.sqlStr = cmdsqlStr '  2.  บันทึกข้อมูลลง Database
                                cExecute.cmdConnection()
                                cExecute.Transaction() '  3.  Exe_Transection
                                cExecute.ExecuteNonQuery()
                                cExecute.Commit() '  4.  Commit เพื่อให้บันทึกลง DB จริง

                                ' Each entry is logged with the file value only when its ID was
                                ' found.
                                If tmp1.StartsWith("ID_Shifttemplate=") Then Call UpdateLogfile("Import กะแม่แบบ", OldShift, dr("A2"), dr(1))
                                If plateHolidayId <> "" Then Call UpdateLogfile("Import รูปแบบวันหยุดประจำปี", OldHoliday, dr("A3"), dr(1))


                            Catch ex As Exception
                                ' A failure in the update or the logging marks all three columns
                                ' of the row red and rolls back.
                                erorrID.Add(dr(1))
                                erorrShift.Add(dr(1))
                                erorrHoliday.Add(dr(1))
                                cExecute.Rollback()
                            End Try

                        End If

                    End If

                End If
            Catch ex As Exception
                ' Errors outside the update, such as a failed person query, are shown, and the
                ' loop goes on to the next row.
                MessageBox.Show(ex.Message)
            End Try
            c(1) = c(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Percent done is rows processed over total, truncated: row 3 of 8 gives Int(37.5)
                ' = 37. With no rows the loop does not run, so c(0) = 0 is never divided by.
                XtraProgressBar1.BarValue = Int((c(1) / c(0)) * 100)
                XtraProgressBar1.BarPerformStep(False) '  Show ProcessBar 
            End If
        Next

        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK)

        For i = 0 To erorrID.Count - 1
            ' Every condition matches the person code in column 1 and colors only its target
            ' column, so all grid rows sharing a failed code are marked, and a code listed twice
            ' adds two identical conditions.
            fc = New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns(1), Janus.Windows.GridEX.ConditionOperator.Equal, erorrID.Item(i))
            fc.TargetColumn = GridEX1.RootTable.Columns(1)
            fc.FormatStyle.ForeColor = Color.Red
            GridEX1.RootTable.FormatConditions.Add(fc)
        Next

        For i = 0 To erorrShift.Count - 1
            fc = New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns(1), Janus.Windows.GridEX.ConditionOperator.Equal, erorrShift.Item(i))
            ' Shift failures color column 2, the shift template name.
            fc.TargetColumn = GridEX1.RootTable.Columns(2)
            fc.FormatStyle.ForeColor = Color.Red
            GridEX1.RootTable.FormatConditions.Add(fc)
        Next

        For i = 0 To erorrHoliday.Count - 1
            fc = New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns(1), Janus.Windows.GridEX.ConditionOperator.Equal, erorrHoliday.Item(i))
            ' Holiday failures color column 3, the holiday pattern name.
            fc.TargetColumn = GridEX1.RootTable.Columns(3)
            fc.FormatStyle.ForeColor = Color.Red
            GridEX1.RootTable.FormatConditions.Add(fc)
        Next
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub frmImportShift_Holiday_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub frmImportShift_Holiday_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
End Class
