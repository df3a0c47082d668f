''' <summary>
''' Shows and edits one person's monthly shift grid, with a row from TAM_Work for the person's own
''' unit (no = 1) and rows from TAM_Work_request for other units (no = 2), each holding 31 day
''' groups of DS, DB and CKH columns. The Load handler sets up cell formatting, the year and month
''' pickers, the unit lookup and CMIDbyEMP. It must finish before LoadNavigation can work, because
''' LoadNavigation selects CMIDbyEMP as the own-unit row's CMID. Every change of year or month,
''' save, insert and delete ends by calling LoadNavigation, which refills and rebinds the grid.
''' Every query filters on PersonID, which the form never sets itself.
''' </summary>
Public Class frmShiftbyEmp
 
    Public PersonID As Double
    Public PersonCode As String
    ''' <summary>
    ''' Filled in Load from the pnt_person column picked by LoginTime.Shift_TAM_Work_requestCMID,
    ''' then reused as the CMID of the own-unit row in LoadNavigation.
    ''' </summary>
    Public CMIDbyEMP As Double

    ''' <summary>
    ''' Holds the lookup tables TAM_Year, TAM_Month, CM1 and CM in one dataset, so each load step
    ''' adds to it instead of replacing it.
    ''' </summary>
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim LoadTableMaster As ConnLoadTableMaster = New ConnLoadTableMaster
    ''' <summary>
    ''' Holds only the Navigation table that the grid is bound to; LoadNavigation clears its rows
    ''' and refills it.
    ''' </summary>
    Dim ds_Navigation As DataSet = New DataSet
    Dim da_Navigation As Mydata = New Mydata(adoConn, "", "")

    Private Sub frmShiftbyEmp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Shows the own-unit row (no = 1) in red text, so it stands apart from the request rows
        ' (no = 2).
        Dim objFormatConditionGrid As New Janus.Windows.GridEX.GridEXFormatCondition(Me.gexDay.RootTable.Columns("no"), Janus.Windows.GridEX.ConditionOperator.Equal, 1)
        objFormatConditionGrid.FormatStyle.ForeColor = Color.Red
        gexDay.RootTable.FormatConditions.Add(objFormatConditionGrid)

        ' For each of the 31 days, a DS or DB cell that holds text gets a tinted background.
        ' LoadNavigation turns DBNull into empty strings, so these NotEqual "" conditions compare
        ' text with text.
        For i As Integer = 1 To 31
            objFormatConditionGrid = New Janus.Windows.GridEX.GridEXFormatCondition(Me.gexDay.RootTable.Columns("DS" & i), Janus.Windows.GridEX.ConditionOperator.NotEqual, "")
            objFormatConditionGrid.TargetColumn = Me.gexDay.RootTable.Columns("DS" & i)
            objFormatConditionGrid.FormatStyle.BackColor = Color.FromArgb(175, 216, 216)
            gexDay.RootTable.FormatConditions.Add(objFormatConditionGrid)

            objFormatConditionGrid = New Janus.Windows.GridEX.GridEXFormatCondition(Me.gexDay.RootTable.Columns("DB" & i), Janus.Windows.GridEX.ConditionOperator.NotEqual, "")
            objFormatConditionGrid.TargetColumn = Me.gexDay.RootTable.Columns("DB" & i)
            objFormatConditionGrid.FormatStyle.BackColor = Color.FromArgb(175, 216, 216)
            gexDay.RootTable.FormatConditions.Add(objFormatConditionGrid)

        Next
        ds_Table.Clear()

        ds_Table = LoadTableMaster.TAM_Year(ds_Table)
        mccYear.SetDataBinding(ds_Table, "TAM_Year")
        ' Defaults the pickers to the current year and month, because LoadNavigation returns early
        ' when either picker text is blank.
        mccYear.Text = Now.Year
        ds_Table = LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        mccMonth.Value = Now.Month


        ' On the first load the CM1 table does not exist yet, so Clear fails; the empty Catch lets
        ' loading go on.
        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "select Cmb1ID,Cmb2ID,Cmb3ID,Cmb4ID,Cmb5ID,Cmb6ID  from pnt_person Where personid =" & PersonID
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)

        ' Needs a pnt_person row for PersonID, because it reads Rows(0). The column is picked by
        ' level: for example, a level of 3 reads Cmb3ID.
        CMIDbyEMP = ds_Table.Tables("CM1").Rows(0).Item("Cmb" & LoginTime.Shift_TAM_Work_requestCMID & "ID")
        Dim dt_Navigation As DataTable
        ' Creates Navigation with CMID typed as Double before any fill, so the CMID computed for
        ' the own-unit row and the CMID read from TAM_Work_request share one numeric column.
        Try
            dt_Navigation = New DataTable
            dt_Navigation.TableName = "Navigation"
            dt_Navigation.Columns.Add(New DataColumn("CMID", GetType(Double)))
            ds_Navigation.Tables.Add(dt_Navigation)
        Catch ex As Exception

        End Try
        ' Must run after CMIDbyEMP is set above, because the own-unit query puts that value into
        ' its SQL text.
        LoadNavigation()

        ' Creates CM with a Double ID, so Button4's Select("ID=" & value) compares the values as
        ' numbers.
        Dim dt_Table As DataTable
        Try
            dt_Table = New DataTable
            dt_Table.TableName = "CM"
            dt_Table.Columns.Add(New DataColumn("ID", GetType(Double)))

            ds_Table.Tables.Add(dt_Table)
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("CM").Clear()
        Catch ex As Exception

        End Try

        ' Builds the unit lookup for the configured level. For level 2 it reads PNM_Cmb2 and
        ' returns Cmb2ID as ID, Cmb2Code as cmCode, Cmb2NameT as cmName, and the code, a space and
        ' the name as CmCode_Name, which Button4 shows in its delete prompt.
        sqlStr = " SELECT DISTINCT PNM_Cmb" & LoginTime.Shift_TAM_Work_requestCMID & ".Cmb" & LoginTime.Shift_TAM_Work_requestCMID & "ID as ID, PNM_Cmb" & LoginTime.Shift_TAM_Work_requestCMID & ".Cmb" & LoginTime.Shift_TAM_Work_requestCMID & "Code as cmCode, PNM_Cmb" & LoginTime.Shift_TAM_Work_requestCMID & ".Cmb" & LoginTime.Shift_TAM_Work_requestCMID & "NameT as cmName , PNM_Cmb" & LoginTime.Shift_TAM_Work_requestCMID & ".Cmb" & LoginTime.Shift_TAM_Work_requestCMID & "Code + ' ' +  PNM_Cmb" & LoginTime.Shift_TAM_Work_requestCMID & ".Cmb" & LoginTime.Shift_TAM_Work_requestCMID & "NameT as CmCode_Name From  PNM_Cmb" & LoginTime.Shift_TAM_Work_requestCMID

        da_Table.GetDataset(ds_Table, sqlStr, "CM", False)
        ' The grid's first dropdown and the mccS_Cm1 picker are bound to the same CM table.
        CType(gexDay.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "CM")

        mccS_Cm1.SetDataBinding(ds_Table, "CM")

        ' When TypeProcess is 240, the unit picker group, its label and Button2 get different
        ' captions.
        If LoginTime.TypeProcess = 240 Then
            GroupBox1.Text = "แผนกที่ไปทำ"
            Label3.Text = "แผนก"
            Button2.Text = "แผนก"
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid for the selected year and month: it captions and shades the day columns,
    ''' then fills Navigation from TAM_Work and TAM_Work_request.
    ''' </summary>
    Sub LoadNavigation()
        ' Clearing keeps the columns from the first fill and removes only the rows.
        ds_Navigation.Clear()
        Try

            ds_Navigation.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try
        Dim dateA As Integer
        ' These early exits come after the clear, so a blank year or month leaves the grid with no
        ' rows.
        If mccYear.Text.Trim = "" Then
            Exit Sub
        End If
        If mccMonth.Text.Trim = "" Then
            Exit Sub
        End If

        ' vD becomes the last day of the month. For February 2024, 1 Feb plus one month is 1 Mar,
        ' and one day less is 29 Feb, so the loop runs for days 1 to 29.
        Dim workYear As Integer = CInt(mccYear.Text.Trim)
        Dim vD As New DateTime(workYear, mccMonth.Value, 1)
        Dim Datetmp As DateTime
        Datetmp = vD
        vD = vD.AddMonths(1)
        vD = vD.AddDays(-1)
        For dateA = 1 To vD.Day
            ' Column set number dateA holds that day's columns; its caption is the day number
            ' followed by the short weekday name in the CITH culture.
            Me.gexDay.Tables(0).ColumnSets(dateA).Caption = Datetmp.ToString("d(ddd)", CITH)
            Dim dayColor As Color = Color.Empty
            ' Weekdays are set back to Color.Empty, because weekends fall on other days once the
            ' month changes.
            If Datetmp.DayOfWeek = DayOfWeek.Saturday Or Datetmp.DayOfWeek = DayOfWeek.Sunday Then dayColor = Color.Silver
            gexDay.Tables(0).Columns("DS" & dateA).CellStyle.BackColor = dayColor
            gexDay.Tables(0).Columns("DB" & dateA).CellStyle.BackColor = dayColor
            gexDay.Tables(0).Columns("CKH" & dateA).CellStyle.BackColor = dayColor
            Datetmp = Datetmp.AddDays(1)
        Next

        Dim par As String
        par = " Where  " & "Work_Year=" & workYear & " and work_Month=" & mccMonth.Value & " and   PersonID  = " & PersonID

        ' The own-unit row takes its CMID from CMIDbyEMP and gets no = 1. The request query that
        ' follows sets no = 2, and both fill the Navigation table.
        sqlStr = "select  " & CMIDbyEMP & " as CMID, 'แผนกตัวเอง' as DEP, 1 as no ,  * from  TAM_Work  " & par
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)

        par = " Where  " & "Work_Year=" & workYear & " and work_Month=" & mccMonth.Value & " and   PersonID  = " & PersonID
        sqlStr = "select 'แผนกที่ไปทำ' as DEP, 2 as no ,    * from  TAM_Work_request  " & par
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)


        Dim dr As DataRow
        ' Turns null DS and DB values into empty strings, so the grid's formatting conditions and
        ' Button1's & "" comparisons see text.
        For Each dr In ds_Navigation.Tables("Navigation").Rows
            For i As Integer = 1 To 31
                dr("DS" & i) = dr("DS" & i) & ""
                dr("DB" & i) = dr("DB" & i) & ""
            Next

        Next

        ' Accepting here marks the null-to-empty changes as unchanged, so Button1's
        ' ModifiedCurrent filter finds only rows the user edited.
        ds_Navigation.AcceptChanges()
        gexDay.SetDataBinding(ds_Navigation, "Navigation")
    End Sub

    ''' <summary>
    ''' Changing the year or month reloads the grid; the month picker works the same way.
    ''' </summary>
    Private Sub mccYear_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccYear.CloseUp
        LoadNavigation()
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        LoadNavigation()
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves edits after the user confirms. For each modified row and each day whose CKH, DB or DS
    ''' differs from the original, it runs one UPDATE that writes that day's three columns.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        gexDay.SetDataBinding(ds_Navigation, "Navigation")

        Dim Modifiedview As New DataView(ds_Navigation.Tables("Navigation"))
        ' ModifiedCurrent returns only rows changed since the last AcceptChanges in
        ' LoadNavigation.
        Modifiedview.RowStateFilter = DataViewRowState.ModifiedCurrent
        For row As Integer = 0 To Modifiedview.Count - 1
            For dateB As Integer = 1 To 31

                If Modifiedview(row).Row.Item("CKH" & dateB, DataRowVersion.Original) <> Modifiedview(row).Row.Item("CKH" & dateB) Or Modifiedview(row).Row.Item("DB" & dateB, DataRowVersion.Original) & "" <> Modifiedview(row).Row.Item("DB" & dateB) & "" Or Modifiedview(row).Row.Item("DS" & dateB, DataRowVersion.Original) & "" <> Modifiedview(row).Row.Item("DS" & dateB) & "" Then
                    Dim L As Integer = 0
                    ' L is 1 only when CKH is True. A DBNull CKH makes the comparison throw, and
                    ' the Catch keeps L at 0.
                    Try
                        If Modifiedview(row).Row.Item("CKH" & dateB) = True Then
                            L = 1
                        End If
                    Catch ex As Exception
                        L = 0
                    End Try

                    ' The own-unit row updates TAM_Work by year, month and person. A request row
                    ' updates TAM_Work_request by CMID, year, ID_Work and person.
                    If Modifiedview(row).Row.Item("no") = 1 Then
                        'รายการประกาศ

                        cmdsqlStr = " Update TAM_Work set  CKH" & dateB & " =" & L & " ,     DB" & dateB & "=? ,  DS" & dateB & "=?     " & _
                           " Where  " & "Work_Year=" & Modifiedview(row).Row.Item("Work_Year") & " and work_Month=" & Modifiedview(row).Row.Item("work_Month") & " and PersonID=" & PersonID
                    Else
                        'รายการที่ให้ไปทำ
                        cmdsqlStr = " Update TAM_Work_request set  CKH" & dateB & " =" & L & " ,    DB" & dateB & "=? ,  DS" & dateB & "=?     " & _
                           " Where  " & "CMID =" & Modifiedview(row).Row.Item("CMID") & " and  " & "Work_Year=" & Modifiedview(row).Row.Item("Work_Year") & " and ID_Work=" & Modifiedview(row).Row.Item("ID_Work") & " and PersonID=" & PersonID
                    End If


                    ' The two ? placeholders are bound in order: @p1 gets the trimmed DB text and
                    ' @p2 the trimmed DS text, both typed NV.
                    cExecute = New connExecute("")
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter("NV;NV")
                    cExecute.parameter("@p1", Trim(Modifiedview(row).Row.Item("DB" & dateB) & ""))
                    cExecute.parameter("@p2", Trim(Modifiedview(row).Row.Item("DS" & dateB) & ""))
                    cExecute.ExecuteNonQuery()
                    cExecute.Close()
                    cExecute = Nothing

                End If
            Next
        Next
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, System.Windows.Forms.MessageBoxButtons.OK)
        ' Reloading refreshes the grid with the saved values and resets row states for the next
        ' save.
        LoadNavigation()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        GroupBox1.Visible = True
    End Sub

    ''' <summary>
    ''' Adds a blank TAM_Work_request row for the unit chosen in mccS_Cm1 and the selected month. If
    ''' one already exists, it asks before adding another.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If mccS_Cm1.Text.Trim = "" Then
            MessageBox.Show("กรุณาเลือกหน่วงงานก่อน", TMsg.คำเตือน, System.Windows.Forms.MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim ds_Request As New DataSet
        ' This local da_Table hides the form-level field of the same name inside this handler.
        Dim da_Table As New Mydata(adoConn, "", "")
        Dim workYear As Integer = CInt(mccYear.Text.Trim)
        Try
            ' ds_Request is new, so it has no DS table yet; the empty Catch absorbs the failed
            ' Clear.
            ds_Request.Tables("DS").Clear()
        Catch ex As Exception

        End Try

        sqlStr = " SELECT * FROM  TAM_Work_request Where CMID =  " & mccS_Cm1.Value & " and   PersonID=" & Val(PersonID) & " and  work_Month= " & mccMonth.Value & "  and  Work_Year=" & workYear
        da_Table.GetDataset(ds_Request, sqlStr, "DS", False)

        If ds_Request.Tables("DS").Rows.Count <= 0 Then

            ' After the three literal values come 156 placeholders: 31 each of DS, DB, CKH, CKOTDS
            ' and CKOTDB, then CMID as the 156th.
            cmdsqlStr = " INSERT INTO TAM_Work_request( " & _
                   "Work_Year, work_Month, PersonID, DS1, DS2, DS3, DS4, DS5, DS6, DS7, DS8, DS9, DS10, DS11, DS12, DS13, DS14, DS15, DS16, DS17, DS18, DS19, DS20, DS21, DS22, DS23, DS24," & _
                   "DS25, DS26, DS27, DS28, DS29, DS30, DS31  " & _
                   ",DB1, DB2,DB3,DB4, DB5, DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20, DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31  " & _
                   ",  CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20, " & _
                   " CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, CKH31   " & _
                   ", CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10, CKOTDS11, CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15, CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20, CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30, CKOTDS31 , CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, CKOTDB8, CKOTDB9, CKOTDB10, CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15, CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20, CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30, CKOTDB31,CMID)" & _
                   " VALUES(" & workYear & "," & mccMonth.Value & "," & PersonID & ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cExecute = New connExecute("")
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")
            ' Binds each day across the five groups. For col = 5 that is @p5 and @p36 (empty
            ' text), @p67 (False), and @p98 and @p129 (False, typed B).
            For col As Integer = 1 To 31
                cExecute.parameter("@p" & col, "")
                cExecute.parameter("@p" & col + 31, "")
                cExecute.parameter("@p" & col + 31 + 31, False)
                cExecute.sqlParameter_Value("@p" & col + 31 + 31 + 31, "B", False)
                cExecute.sqlParameter_Value("@p" & col + 31 + 31 + 31 + 31, "B", False)
            Next
            ' CMID is the last placeholder, @p156, and takes the unit chosen in the picker.
            cExecute.sqlParameter_Value("@p156", "NV", mccS_Cm1.Value)

            cExecute.ExecuteNonQuery()
            cExecute.Close()

        Else
            ' Runs the same blank insert only if the user confirms, which allows a second row for
            ' the same unit and month.
            If MessageBox.Show("คุณต้องการเพิ่มหน่วยงานนี้ใช่หรือไม่ เนื่องจากมีหน่วยงานนี้อยู่แล้ว", "คำเตือน", System.Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                cmdsqlStr = " INSERT INTO TAM_Work_request( " & _
                    "Work_Year, work_Month, PersonID, DS1, DS2, DS3, DS4, DS5, DS6, DS7, DS8, DS9, DS10, DS11, DS12, DS13, DS14, DS15, DS16, DS17, DS18, DS19, DS20, DS21, DS22, DS23, DS24," & _
                    "DS25, DS26, DS27, DS28, DS29, DS30, DS31  " & _
                    ",DB1, DB2,DB3,DB4, DB5, DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20, DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31  " & _
                    ",  CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20, " & _
                    " CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, CKH31   " & _
                    ", CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10, CKOTDS11, CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15, CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20, CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30, CKOTDS31 , CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, CKOTDB8, CKOTDB9, CKOTDB10, CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15, CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20, CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30, CKOTDB31,CMID)" & _
                    " VALUES(" & workYear & "," & mccMonth.Value & "," & PersonID & ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                cExecute = New connExecute("")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")
                For col As Integer = 1 To 31
                    cExecute.parameter("@p" & col, "")
                    cExecute.parameter("@p" & col + 31, "")
                    cExecute.parameter("@p" & col + 31 + 31, False)
                    cExecute.sqlParameter_Value("@p" & col + 31 + 31 + 31, "B", False)
                    cExecute.sqlParameter_Value("@p" & col + 31 + 31 + 31 + 31, "B", False)
                Next

                cExecute.sqlParameter_Value("@p156", "NV", mccS_Cm1.Value)

                cExecute.ExecuteNonQuery()
                cExecute.Close()
            End If

        End If
        cExecute = Nothing

        ' Hides the unit picker group that Button2 showed, then reloads so the new row appears.
        GroupBox1.Visible = False
        LoadNavigation()
    End Sub

    ''' <summary>
    ''' Deletes the grid's current row after the user confirms, and logs its DS and DB values first.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If ds_Navigation.Tables("Navigation").Rows.Count = 0 Then
            Exit Sub
        End If
        Dim cmIDTmp As String = ""
        ' Finds the display name of the current row's unit in CM for the prompt; if there is no
        ' match, the name stays empty.
        Dim cmTmp() As DataRow = ds_Table.Tables("CM").Select("ID=" & gexDay.GetValue("CMID"))

        If cmTmp.Length > 0 Then
            cmIDTmp = cmTmp(0).Item("CmCode_Name") & ""
        End If
        If MessageBox.Show("ต้องการลบข้อมูล  " & cmIDTmp & "  ใช่หรือไม่", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Builds a log text with DS1 to DS31 joined by commas, then "|", then each DB value with a
        ' comma before it, so the DB part starts with ",".
        Dim NewDta As String = ""

        For i As Integer = 1 To 31
            If i = 1 Then
                NewDta = NewDta & "" & gexDay.GetValue("DS" & i) & ""
            Else
                NewDta = NewDta & "," & gexDay.GetValue("DS" & i) & ""
            End If
        Next
        NewDta = NewDta & "|"
        For i As Integer = 1 To 31
            NewDta = NewDta & "," & gexDay.GetValue("DB" & i) & ""
        Next
        ' The row's DEP label decides whether TAM_Work or TAM_Work_request is deleted from, in
        ' both cases by the row's ID_Work.
        If gexDay.GetValue("DEP") = "แผนกตัวเอง" Then
            cmdsqlStr = "Delete TAM_Work  Where   ID_Work =  " & gexDay.GetValue("ID_Work")
            Old_DaTA = "แผนกตัวเอง " & cmIDTmp & " " & mccYear.Text.Trim & "/" & mccMonth.Text
            New_DaTA = NewDta
            ' The log entry is written before the DELETE runs.
            UpdateLogfile("Delete TAM_Work", Old_DaTA, New_DaTA, PersonCode & "")
        Else
            cmdsqlStr = "Delete TAM_Work_request  Where   ID_Work =  " & gexDay.GetValue("ID_Work")
            Old_DaTA = "แผนกที่ไปทำ " & cmIDTmp & " " & mccYear.Text.Trim & "/" & mccMonth.Text
            New_DaTA = NewDta
            UpdateLogfile("Delete TAM_Work_request", Old_DaTA, New_DaTA, PersonCode & "")
        End If

        cExecute = New connExecute("")
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()
        cExecute.Close()
        cExecute = Nothing
        LoadNavigation()

    End Sub

    ''' <summary>
    ''' Hides the unit picker group without adding anything.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        GroupBox1.Visible = False
    End Sub
End Class
