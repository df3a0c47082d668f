''' <summary>
''' Settings form for the TAM_FoodShiftCase rules. It shows them in GridEX1, saves grid edits, and
''' Button2 rewrites the default rows for the current LoginTime.TypeProcess.
''' </summary>
Public Class frmConfigCaseCal

    ''' <summary>
    ''' This form-level adapter both loads and saves the "FoodShiftCase" table. Button2_Click
    ''' declares a local da that hides this one, so it reaches this field through Me.da.
    ''' </summary>
    Private da As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Shared DataSet behind GridEX1. Load, Button1_Click and Button2_Click all refill this same
    ''' instance through Master_.FoodShiftCase, and Button1_Click sends its changed rows back
    ''' through da. So the grid, the saves and the reloads all work on one "FoodShiftCase" table
    ''' held here for the life of the form.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' Master_.FoodShiftCase(ds, adapter) is the only loader these handlers call. The first load,
    ''' the refresh after a save and the refresh after a reset all go through it with the form-level
    ''' adapter.
    ''' </summary>
    Private Master_ As New ConnLoadTableMaster
    ''' <summary>
    ''' Holds the message texts for save results. Button1_Click writes it as msg in lower case;
    ''' Visual Basic names are not case-sensitive, so that is this same field.
    ''' </summary>
    Private Msg As New Msg

    ''' <summary>
    ''' Loads the rules into ds, binds the grid, and decides per TypeProcess whether Button2 is
    ''' shown.
    ''' </summary>
    Private Sub frmConfigCaseCal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load must run before SetDataBinding, because the binding names the "FoodShiftCase" table
        ' inside ds.
        Master_.FoodShiftCase(ds, da)
        ' The grid is bound only here. Later refreshes call Master_.FoodShiftCase again on the
        ' same ds without calling SetDataBinding, so they depend on the table staying in ds under
        ' the name "FoodShiftCase".
        GridEX1.SetDataBinding(ds, "FoodShiftCase")
        ' The designer leaves Button2 visible. This line hides it for every TypeProcess except 30,
        ' and the checks below turn it back on for the others that have defaults.
        If LoginTime.TypeProcess <> 30 Then
            ' For TypeProcess 30 this block is skipped and no later check matches 30, so the
            ' button keeps its designer visibility, and Button2_Click has a Case 30 for it. For
            ' example, 63 is hidden here and shown again two lines below.
            Button2.Visible = False
        End If

        ' Every value that shows Button2 here has a matching Case in Button2_Click. A new value
        ' needs both places, or the button will show and change nothing.
        If LoginTime.TypeProcess = 63 Or LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
            ' Or in Visual Basic evaluates both comparisons, and either match shows the button.
            ' For the enum member, Button2_Click writes its rows with the literal customer number
            ' 65 in the SQL, not with the member's value.
            Button2.Visible = True
        End If
        ' For 71, the reset in Button2_Click deletes CustomerCase 71 and writes two default rows,
        ' coded '01' and '02'.
        If LoginTime.TypeProcess = 71 Then
            Button2.Visible = True
        End If

        ' For 28 the reset writes nine rows, coded '01' through '09'. The red strike-out for "09"
        ' below is added only under TypeProcess 14, so customer 28's own '09' row is shown with
        ' normal formatting.
        If LoginTime.TypeProcess = 28 Then
            Button2.Visible = True
        End If
        ' For this enum member the reset deletes and rewrites the rows of customer 82. That number
        ' appears as a literal in its SQL, and it writes seven rows.
        If LoginTime.TypeProcess = EmName_VB.P82_Telnenex Then
            Button2.Visible = True
        End If
        ' For 93 the reset writes two rows, coded '01' and '02'.
        If LoginTime.TypeProcess = 93 Then
            Button2.Visible = True
        End If
        ' Only TypeProcess 14 adds row formatting. Its reset keeps FunctionCase codes outside
        ' 25–39, so rows coded "09" and "19" remain and are marked here.
        If LoginTime.TypeProcess = 14 Then
            ' 14 is the only value that both shows the button and changes how the grid looks. Its
            ' reset is partial and runs on its own path in Button2_Click.
            Button2.Visible = True
            ' The condition compares against the string "09", so FunctionCase must hold
            ' two-character text. A plain 9 would not match.
            Dim F_F_C As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns("FunctionCase"), Janus.Windows.GridEX.ConditionOperator.Equal, "09")
            ' The style takes effect wherever the condition built above matches. Bold and
            ' strike-out are set through Janus TriState values rather than plain Booleans.
            F_F_C.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
            F_F_C.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
            F_F_C.FormatStyle.ForeColor = Color.Red
            ' Conditions are added on every load of the form. The form is built fresh each time,
            ' so they do not stack within one instance.
            GridEX1.RootTable.FormatConditions.Add(F_F_C)
            ' A second condition object is needed for "19", because each GridEXFormatCondition
            ' carries one column, one operator and one value. It gets the same bold, strike-out
            ' and red style as the "09" one.
            Dim F_F_C1 As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns("FunctionCase"), Janus.Windows.GridEX.ConditionOperator.Equal, "19")
            F_F_C1.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
            F_F_C1.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
            F_F_C1.FormatStyle.ForeColor = Color.Red
            GridEX1.RootTable.FormatConditions.Add(F_F_C1)
        End If
        ' For this enum member the reset uses the literal 120 as the customer number and writes
        ' two rows.
        If LoginTime.TypeProcess = EmName_VB.P120_DRABEMEX Then
            Button2.Visible = True
        End If
        ' For 115 the reset writes three rows, coded '01' to '03'.
        If LoginTime.TypeProcess = 115 Then
            Button2.Visible = True
        End If
        ' For this enum member the reset uses the literal 135 and writes five rows, coded '01' to
        ' '05'.
        If LoginTime.TypeProcess = EmName_VB.P135_Selnovia Then
            Button2.Visible = True
        End If
        ' 141 has a single default row, so its reset sets g to 1.
        If LoginTime.TypeProcess = 141 Then
            Button2.Visible = True
        End If

        ' For 98 the reset writes two rows.
        If LoginTime.TypeProcess = 98 Then
            Button2.Visible = True
        End If
        ' For this enum member the reset uses the literal 153 in its SQL and writes four rows.
        If LoginTime.TypeProcess = EmName_VB.P153_SelriZa Then
            Button2.Visible = True
        End If
        ' For 7 the reset writes two rows. The existence check in Button2_Click then compares
        ' CustomerCase = '7' as text.
        If LoginTime.TypeProcess = 7 Then
            Button2.Visible = True
        End If

        ' 219 is the only reset whose SQL is built from the CustomerCase variable rather than from
        ' a literal number.
        If LoginTime.TypeProcess = 219 Then
            Button2.Visible = True
        End If

        ' For 229 the reset writes four rows, all with nMinute 240.
        If LoginTime.TypeProcess = 229 Then
            Button2.Visible = True
        End If
        ' For 51 the reset writes nine rows, with nMinute and CustomerCase written as quoted text.
        If LoginTime.TypeProcess = 51 Then
            Button2.Visible = True
        End If
        ' For this enum member the reset uses the literal 233 and writes six rows.
        If LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            Button2.Visible = True
        End If
        ' For 245 the reset writes two rows.
        If LoginTime.TypeProcess = 245 Then
            Button2.Visible = True
        End If
        ' For 246 the reset writes three rows, with quoted numbers.
        If LoginTime.TypeProcess = 246 Then
            Button2.Visible = True
        End If
        ' For 256 the reset writes seven rows in three code groups: '01'–'02', '11'–'12' and
        ' '21'–'23'.
        If LoginTime.TypeProcess = 256 Then
            Button2.Visible = True
        End If

        ' For 263 the reset writes four rows, one of them with nMinute '0'.
        If LoginTime.TypeProcess = 263 Then
            Button2.Visible = True
        End If

        ' For 271 the reset writes two rows.
        If LoginTime.TypeProcess = 271 Then
            Button2.Visible = True
        End If
        ' These work the same as the If blocks above. Any value not listed keeps the visibility
        ' already set.
        Select Case LoginTime.TypeProcess
            ' Select Case runs only the first Case that matches. Each of these three values has a
            ' Case in Button2_Click that deletes and rewrites that customer number.
            Case 291 ' เงินพิเศษ
                Button2.Visible = True
            Case 296
                Button2.Visible = True
            Case 266
                Button2.Visible = True
            ' Case Else does nothing. Value 30 keeps the visibility it already had, and every
            ' other unlisted value stays hidden from the first check in this method.
            Case Else
        End Select

    End Sub


    ''' <summary>
    ''' Saves the grid edits to the database, then reloads the table.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' UpdateData and Update share one Try, so a failure in either one leads to the same
        ' message. The reload after End Try runs in both outcomes.
        Try
            ' Commits the cell still being edited into ds. Without it the last typed value is not
            ' part of the update.
            GridEX1.UpdateData()
            ' Pushes the added, changed and deleted rows of "FoodShiftCase" through the form-level
            ' adapter.
            da.Update(ds, "FoodShiftCase")
            ' Reached only when both calls above finish without an exception.
            MessageBox.Show(msg.บันทึกเสร็จเรียบร้อย)
        Catch ex As Exception
            ' Any failure shows one generic message. The exception detail is not shown.
            MessageBox.Show(msg.ไม่สามารถบันทึกได้)
        End Try
        ' Runs whether or not the save succeeded, so the grid is refilled through the same call
        ' Load uses.
        Master_.FoodShiftCase(ds, da)
    End Sub

    ''' <summary>
    ''' Closes without saving. Edits not saved with Button1 are not written.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Nothing on this path calls UpdateData or da.Update, so edits left in GridEX1 and in ds
        ' are dropped with the form.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces the current TypeProcess's rows in TAM_FoodShiftCase with its built-in defaults,
    ''' then reloads the grid. Each customer case first deletes its rows, then fills strSql(1..g).
    ''' The shared loop at the end inserts them. Case 14 does its own delete and insert and exits
    ''' early.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' g is the number of strSql entries the shared loop inserts. It stays 0 for Case Else, so
        ' nothing is inserted for an unlisted TypeProcess.
        Dim g, i As Integer
        ' Scratch DataSet for the per-row existence check. Its "ck" table only exists after the
        ' first GetDataset call.
        Dim dt As New DataSet
        ' This local adapter serves only the existence check. The reload at the end uses Me.da so
        ' the grid's own adapter refills ds.
        Dim da As New Mydata(adoConn, "", "")
        ' Index 0 is never used, and rows start at strSql(1). Dim strSql(30) gives slots 0 to 30,
        ' so up to 30 default rows fit. The largest set below is 14, for case 14.
        Dim strSql(30) As String
        ' Used both in the existence query and, for case 219, inside the SQL text. It must be set
        ' before any statement that uses it.
        Dim CustomerCase As Integer
        ' Visual Basic runs only the first Case that matches. Every case except 14 follows one
        ' pattern: delete all rows of its customer number in a committed transaction, fill strSql
        ' from index 1, set g and CustomerCase, then fall through to the shared insert loop after
        ' End Select.
        Select Case LoginTime.TypeProcess
            ' Case 51: nine default rows for customer 51, in two code groups.
            Case 51
                Try
                    ' A fresh connExecute is created for each statement in this method and stored
                    ' in the same cExecute variable. So the Close near the end of the method acts
                    ' on whichever instance ran last.
                    cExecute = New connExecute("")
                    ' The delete runs in its own transaction and commits before any insert. If it
                    ' fails it is rolled back, the user is told, and no insert runs.
                    cExecute.BeginTransaction()
                    ' The customer number is a literal here, while the existence check after End
                    ' Select uses the CustomerCase variable. Both must name the same customer, 51
                    ' in this case.
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 51"
                    cExecute.sqlStr = cmdsqlStr
                    ' Every statement in this method runs in the same order: BeginTransaction,
                    ' assign sqlStr, cmdConnection, Transaction, ExecuteNonQuery, Commit. A new
                    ' case copies this sequence unchanged.
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' Rolls back the delete. No insert has run yet, because inserts only happen
                    ' after End Select.
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    ' Leaving here skips the insert loop, the Close and the reload. ds and the
                    ' grid keep their current rows, which still match the database because the
                    ' delete was rolled back.
                    Exit Sub
                End Try
                ' Each default row is a fixed FoodShiftType label, CaseDetail text, nMinute
                ' threshold, customer number and two-digit FunctionCase code. Some cases quote
                ' nMinute and CustomerCase as text and others write numbers; both are sent as they
                ' stand.
                strSql(1) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','จ่ายเงินเต็ม ทำงานเกิน','360','51','01')"
                strSql(2) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','จ่ายเงินครึ่งหนึ่ง มากกว่าหรือเท่ากับ','240','51','02')"
                strSql(3) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','ไม่จ่ายเงิน ทำงานน้อยกว่า','240','51','03')"
                ' This row starts the second code group at '11'. The shared loop reads the code
                ' from the last characters of the statement, so the group boundaries mean nothing
                ' to the insert logic.
                strSql(4) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','จ่ายเงินเต็ม ทำงานกิน','360','51','11')"
                strSql(5) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','จ่ายเงินครึ่งหนึ่ง มากกว่าหรือเท่ากับ','240','51','12')"
                strSql(6) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','ไม่จ่ายเงิน  ทำงานน้อยกว่า','240','51','13')"
                strSql(7) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน/รายวัน ค่ากะ (วันหยุด)','ไม่จ่ายเงิน  ทำงานน้อยกว่า','240','51','14')"
                strSql(8) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน/รายวัน ค่ากะ (วันหยุด)','จ่ายเงินครึ่งหนึ่ง มากกว่าหรือเท่ากับ','240','51','15')"
                ' The last row for 51 uses nMinute '480'. The other eight use '360' or '240'.
                strSql(9) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน/รายวัน ค่ากะ (วันหยุด)','ต้องทำโอทีมากกว่าหรือเท่ากับ','480','51','16')"
                ' g must equal the number of strSql entries filled above. The loop below reads
                ' strSql(1) through strSql(g).
                g = 9
                ' Set after the strSql lines, which carry the literal 51. Only the shared loop's
                ' existence query reads this value in this case.
                CustomerCase = 51
            Case 30
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' 30 is the TypeProcess for which Load never hides the button. This reset
                    ' removes every row for customer 30 before the twelve inserts.
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 30"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' Unlike case 51, nMinute and CustomerCase are numeric literals here. The
                ' statement still ends with a quoted code followed by a parenthesis, which is all
                ' the shared loop reads back.
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา  รวมกันมากกว่าหรือเท่ากับ',11,30,'01')"
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันหยุด','ไม่จ่ายเงินถ้าทำงานน้อยกว่า',480,30,'02')"
                strSql(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1 (ค่าเข้าร่วมโครงการทำงาน 3 กะ) วันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา  รวมกันมากกว่าหรือเท่ากับ',11,30,'03')"
                strSql(4) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1 (ค่าเข้าร่วมโครงการทำงาน 3 กะ) วันหยุด','ไม่จ่ายเงินถ้าทำงานน้อยกว่า',480,30,'04')"
                strSql(5) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ2 (ค่าทักษะ Tooling) วันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา  รวมกันมากกว่าหรือเท่ากับ',11,30,'05')"
                strSql(6) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ2 (ค่าทักษะ Tooling) วันหยุด','ไม่จ่ายเงินถ้าทำงานน้อยกว่า',480,30,'06')"
                strSql(7) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ3 วันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา  รวมกันมากกว่าหรือเท่ากับ',11,30,'07')"
                strSql(8) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ3 วันหยุด','ไม่จ่ายเงินถ้าทำงานน้อยกว่า',480,30,'08')"
                ' The codes '09' and '10' here are ordinary rows of customer 30. The strike-out
                ' conditions in Load are added only under TypeProcess 14.
                strSql(9) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันปกติ','ไม่จ่ายเงิน  ถ้าสาย  มากกว่าหรือเท่ากับ',6,30,'09')"
                strSql(10) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันปกติ','ไม่จ่ายเงิน  ถ้าออกก่อน  มากกว่า',0,30,'10')"
                strSql(11) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1,2,3','ไม่จ่ายเงิน  ถ้าสาย  มากกว่าหรือเท่ากับ',6,30,'11')"
                strSql(12) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1,2,3','ไม่จ่ายเงิน  ถ้าออกก่อน  มากกว่า',0,30,'12')"
                ' Twelve statements, so the loop reads strSql(1) through strSql(12).
                g = 12
                CustomerCase = 30
            Case 63
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 63"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' Both rows for 63 use nMinute 240, and they differ in FoodShiftType and code.
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา  รวมกันมากกว่าหรือเท่ากับ',240,63,'01')"
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันหยุด','ไม่จ่ายเงินถ้าทำงานน้อยกว่า',240,63,'02')"
                ' strSql is local and starts empty on each click, and the loop stops at g. So
                ' slots above 2 are never read here.
                g = 2
                CustomerCase = 63
            Case EmName_VB.P65_Nortera
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 65"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' This statement ends with '01'), so the code the shared loop reads back is 01.
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันปกติ ค่ากะวันหยุด','กรณีที่ทำงานไม่ครบทั้งวันจะไม่ได้รับเงิน และอย่างน้อยต้องมากกว่า',300,65,'01')"
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ ตัวที่ 1,2,3','กรณีที่ทำงานไม่ครบทั้งวันจะไม่ได้รับเงิน  และอย่างน้อยต้องมากกว่า',240,65,'02')"
                ' Two statements for customer 65, coded '01' and '02'.
                g = 2
                CustomerCase = 65
            Case 71
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 71"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' The two rows for 71 share a FoodShiftType and differ in nMinute: 240 for '01'
                ' and 479 for '02'.
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values( 'ค่าอาหารวันหยุด','ไม่จ่ายเงินถ้าทำงานน้อยกว่า',240,71,'01')"
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values( 'ค่าอาหารวันหยุด','ทำน้อยกว่า จ่ายครึ่งของเงินค่าอาหาร',479,71,'02')"
                ' Two statements, so strSql(1) and strSql(2) are the only slots read.
                g = 2
                CustomerCase = 71

            Case 28
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 28"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' The first of nine rows for 28. Its nMinute values range from 1 to 600 across the
                ' set.
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1(ค่าความยาก)','ไม่จ่ายเงิน ถ้าขาดงาน,ลา,มาสาย,ออกก่อน รวมกันเกิน',240,28,'01')"
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (กลางวัน)','ไม่จ่ายเงิน ถ้าขาดงาน,ลาทุกประเภท,มาสาย,ออกก่อน รวมกันเท่ากับหรือมากกว่า',1,28,'02')"
                strSql(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (กลางวัน)','จ่ายเงินเต็ม ถ้าทำ OT เท่ากับหรือมากกว่า',120,28,'03')"
                strSql(4) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (กลางคืน)','ไม่จ่ายเงิน ถ้าขาดงาน,ลาทุกประเภท,มาสาย,ออกก่อน รวมกันเท่ากับหรือมากกว่า',1,28,'04')"
                strSql(5) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1(ค่าความยาก วันหยุด)','ต้องทำงานให้ครบหรือมากกว่า',240,28,'05')"
                strSql(6) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันหยุด (กลางวัน)','ต้องทำงานให้ครบหรือมากกว่า',600,28,'06')"
                strSql(7) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันหยุด (กลางคืน)','ต้องทำงานให้ครบหรือมากกว่า',600,28,'07')"
                strSql(8) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าอาหารวันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา  รวมกันมากกว่าหรือเท่ากับ',240,28,'08')"
                strSql(9) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าอาหารวันหยุด','ไม่จ่ายเงินถ้าทำงานน้อยกว่า',240,28,'09')"
                ' Nine statements, coded '01' through '09'.
                g = 9
                CustomerCase = 28
            Case EmName_VB.P82_Telnenex
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 82"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' Rows 1 to 6 for customer 82 quote their numbers, as case 51 does.
                strSql(1) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันปกติ)','จ่ายเงินเต็ม ทำงานเกิน','360','82','01')"
                strSql(2) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันปกติ)','จ่ายเงินครึ่งหนึ่ง มากกว่าหรือเท่ากับ','240','82','02')"
                strSql(3) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันปกติ)','ไม่จ่ายเงิน ทำงานน้อยกว่า','240','82','03')"
                strSql(4) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันหยุด)','จ่ายเงินเต็ม โอที','360','82','11')"
                strSql(5) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันหยุด)','จ่ายเงินครึ่งหนึ่ง ทำโอทีมากกว่าหรือเท่ากับ','240','82','12')"
                strSql(6) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันหยุด)','ไม่จ่ายเงิน  ทำโอทีน้อยกว่า','240','82','13')"
                ' Row 7 writes unquoted numbers, unlike rows 1 to 6. Each statement still ends
                ' with a quoted two-digit code.
                strSql(7) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าอาหารวันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา  รวมกันมากกว่า',240,82,'14')"
                ' Seven statements, coded '01'–'03' and '11'–'14'.
                g = 7
                CustomerCase = 82
            Case 93
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' For 93, every row of customer 93 is deleted before the two inserts.
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 93"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' Both rows for 93 use nMinute 240, coded '01' and '02'.
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values( 'ค่าอาหาร','ไม่จ่ายเงินถ้ามีการลางานมากกว่าหรือเท่ากับ',240,93,'01')"
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values( 'รายการได้เงินพิเศษ 1','ไม่จ่ายเงินถ้ามีการลางานมากกว่าหรือเท่ากับ',240,93,'02')"
                g = 2
                CustomerCase = 93
            ' Case 14 does not clear the whole customer. It removes and rewrites only FunctionCase
            ' codes 25 to 39, so rows with other codes (such as "09" and "19", highlighted in
            ' Load) are kept.
            Case 14
                ' Case 14 runs no whole-customer delete. These fourteen statements carry the codes
                ' '25' to '38'.
                strSql(1) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','จ่ายเงินเต็ม ถ้าทำงานครบ','480','14','25')"
                strSql(2) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','จ่ายเงินเต็ม ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทไม่เกิน','120','14','26')"
                strSql(3) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','จ่ายเงินครึ่งหนึ่ง ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทเกิน','120','14','27')"
                strSql(4) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','ไม่จ่ายเงิน ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทเกิน','410','14','28')"
                strSql(5) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','ไม่จ่ายเงิน ถ้ามีการออกก่อนเวลาเลิกงานเกิน','1','14','29')"
                strSql(6) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันหยุด)','จ่ายเงินเต็ม ถ้าทำงานครบ','480','14','30')"
                strSql(7) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันหยุด)','จ่ายเงินครึ่งหนึ่ง ถ้าทำงานน้อยกว่า','480','14','31')"
                strSql(8) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','จ่ายเงินเต็ม ถ้าทำงานครบ','530','14','32')"
                strSql(9) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','จ่ายเงินเต็ม ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทไม่เกิน','120','14','33')"
                strSql(10) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','จ่ายเงินครึ่งหนึ่ง ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทเกิน','120','14','34')"
                strSql(11) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','ไม่จ่ายเงิน ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทเกิน','240','14','35')"
                strSql(12) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','ไม่จ่ายเงิน ถ้ามีการออกก่อนเวลาเลิกงานเกิน','1','14','36')"
                strSql(13) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันหยุด)','จ่ายเงินเต็ม ถ้าทำงานครบ','480','14','37')"
                strSql(14) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันหยุด)','จ่ายเงินครึ่งหนึ่ง ถ้าทำงานน้อยกว่า','480','14','38')"
                ' One delete per code, each in its own transaction. A failure on one code is
                ' rolled back and the loop moves on to the next.
                Dim bSaved As Boolean = True
                ' The loop makes fifteen passes, i = 25 to 39. The insert list ends at '38', so an
                ' existing row coded '39' is removed and not written back.
                For i = 25 To 39
                    Try
                        ' bSaved gathers failures from both loops into one flag, so the single
                        ' message after them reports whether every delete and insert succeeded.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' i is concatenated as an integer, so codes in this range are already two
                        ' digits, for example i = 25 gives '25'. A range below 10 would produce
                        ' '5', not '05'.
                        cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 14 and  FunctionCase ='" & i & "' "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        cExecute.Rollback()
                        bSaved = False
                    End Try
                Next
                ' These inserts have no existence check. Any code from the list whose delete above
                ' failed can end up with a second row.
                For i = 1 To 14
                    ' The upper bound of this loop is the literal 14 rather than g, which stays 0
                    ' in this case. Adding a row to case 14 needs both a new strSql entry and a
                    ' new bound.
                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' strSql(i) is sent as it stands, with CustomerCase '14' and the code
                        ' already inside the text.
                        cmdsqlStr = strSql(i)
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        cExecute.Rollback()
                        bSaved = False
                    End Try
                Next
                ' Case 14 shows its own completion message. The shared path below shows none.
                If bSaved Then
                    ' A literal message rather than a Msg member, shown once for the whole reset.
                    ' A failure in any of the 29 statements (15 deletes plus 14 inserts) shows the
                    ' failure text instead.
                    MessageBox.Show("บันทึกเสร็จเรียบร้อย")
                Else
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                End If
                ' Closes the connExecute of the last statement run in the loops above.
                cExecute.Close()
                ' Me.da is required because the local da declared at the top of this method hides
                ' the field.
                Master_.FoodShiftCase(ds, Me.da)
                ' Leaves before the shared loop and its closing steps, which this case has
                ' already done.
                Exit Sub
            ' For this enum member, customer 120 is deleted and rewritten with two rows.
            Case EmName_VB.P120_DRABEMEX
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 120"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' Both rows for 120 share the same CaseDetail and nMinute 240, and they differ in
                ' FoodShiftType and code.
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values( 'ค่ากะ','จ่ายเมื่อมีการทำงานครบ',240,120,'01')"
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values( 'รายการได้เงินพิเศษ 4-10','จ่ายเมื่อมีการทำงานครบ',240,120,'02')"
                g = 2
                CustomerCase = 120
            ' For 115, every row of customer 115 is deleted, then three rows are written.
            Case 115
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 115"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' The space after 115 sits before the comma, not at the end of the statement. So
                ' the last four characters are still the code, closing quote and parenthesis, as
                ' in 01'), and the code read back is 01.
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ2 วันหยุด','จ่ายเมื่อมีเวลาเข้า-ออก มากกว่าเท่ากับ',60,115 ,'01')"
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ2 วันปกติ','จ่ายเมื่อมีเวลาเข้า-ออก มากกว่าเท่ากับ',60,115 ,'02')"
                strSql(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ3 วันหยุด','หักเงินเมื่อไม่มีเวลาเข้า-ออก หรือมีเข้า-ออกน้อยกว่า (วันหยุดไม่หัก)',60,115 ,'03')"
                ' Three statements, coded '01' to '03'.
                g = 3
                CustomerCase = 115
            Case EmName_VB.P135_Selnovia
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 135"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' Rows for 135 use nMinute 360, except '02', which uses 120.
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ3 หักเงิน','เมื่อทำงานน้อยกว่า',360,135 ,'01')"
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ3 หักเงิน','เมื่อมีการขาดงาน + ลา มากกว่า',120,135 ,'02')"
                strSql(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าอาหาร(วันหยุด)','ต้องมีการทำโอที มากกว่า (นาที)',360,135 ,'03')"
                strSql(4) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ(วันหยุด)','ต้องมีการทำโอที มากกว่า (นาที)',360,135 ,'04')"
                strSql(5) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values( 'ค่ากะ(วันปกติ)','จ่ายเมื่อมีการทำงานครบ',360,135,'05')"
                ' Five statements for customer 135.
                g = 5
                CustomerCase = 135
            Case 141
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 141"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' The only default row for 141, with nMinute 480.
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ(วันหยุด)','ต้องมีการทำโอที >= (นาที)',480,141 ,'01')"
                g = 1
                CustomerCase = 141
            Case 98
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The text has no space before 98 and has one after it. SQL ignores both, so
                    ' the delete still targets customer 98.
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase =98 "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' The two rows for 98 use nMinute 480 and 30.
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าอาหาร(วันหยุด)','ต้องมีการทำโอที >= (นาที)',480,98 ,'01')"
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าอาหาร(วันปกติ)','ทำงานครบตามกะ(ไม่ขาด ไม่ลา) และสาย+ออกก่อนเกิน > (นาที) จะไม่ได้รับเงิน',30,98 ,'02')"
                g = 2
                CustomerCase = 98
            Case EmName_VB.P153_SelriZa
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase =153 "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' All four rows for 153 share FoodShiftType 'Rank/Skill', and each CaseDetail
                ' starts with a space, stored as written.
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('Rank/Skill',' เวลาทำงานปกติ  วันทำงานปกติ   (ไม่ ขาด ลา มาสาย ออกก่อน) >= (นาที)',480,153 ,'01')"
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('Rank/Skill',' เวลาทำงานปกติ  จะได้รับเงินเพิ่ม ต้องทำโอทีหลังเลิกงานมากกว่า >= (นาที)',150,153 ,'02')"
                strSql(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('Rank/Skill',' เวลางานโอทีวันหยุด รวม >= (นาที)',480,153 ,'03')"
                strSql(4) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('Rank/Skill',' เวลางานโอทีวันหยุด จะได้รับเงินเพิ่ม ต้องทำโอทีหลังเลิกงานมากกว่า >= (นาที)  จะได้รับ เงินเพิ่ม  ',150,153 ,'04')"
                ' Four statements for customer 153.
                g = 4
                CustomerCase = 153
            Case 7
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' For 7, every row of customer 7 is deleted before two inserts with nMinute
                    ' 420.
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 7"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values( 'ค่ากะ/ค่าอาหาร วันปกติ','จ่ายเมื่อมีการทำงานครบ',420,7,'01')"
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values( 'ค่ากะ/ค่าอาหาร วันหยุด','จ่ายเมื่อมีการทำโอทีครบ',420,7,'02')"
                g = 2
                CustomerCase = 7
            ' CustomerCase is assigned before the delete here because the delete and insert text
            ' below concatenate it. Moving the assignment after the Try would build "CustomerCase
            ' = 0".
            Case 219
                ' g is also set before the Try. If the delete fails, Exit Sub runs and neither
                ' value is used.
                g = 2
                CustomerCase = 219
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' With CustomerCase = 219 this builds a delete for customer 219, the same
                    ' number the inserts and the existence check use.
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = " & CustomerCase
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' The customer number comes from CustomerCase, so these two rows always carry the
                ' same value the delete used.
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values( 'ค่าอาหาร วันปกติ','จ่ายเมื่อมีการทำงานครบ',240," & CustomerCase & ",'01')"
                ' This concatenates to ,240,219,'02'), so the statement still ends with the quoted
                ' code the loop reads back.
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values( 'ค่าอาหาร วันหยุด','จ่ายเมื่อมีการทำโอทีครบ',240," & CustomerCase & ",'02')"
            Case 229
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' For 229, the rows of customer 229 are deleted, then four rows are written.
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase =229 "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าทักษะ (วันหยุด)','ต้องมีการทำโอที >= (นาที)',240,229 ,'01')"
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าทักษะ (วันปกติ)','ทำงานครบตามกะ  >= (นาที)',240,229,'02')"
                strSql(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันหยุด)','ต้องมีการทำโอที >= (นาที)',240,229 ,'03')"
                strSql(4) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันปกติ)','ทำงานครบตามกะ  >= (นาที)',240,229,'04')"
                ' Four statements, coded '01' to '04'.
                g = 4
                CustomerCase = 229
            Case EmName_VB.P233_New_work_Out
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' For this enum member, every row of customer 233 is deleted before six
                    ' inserts.
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 233"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' Rows for 233 alternate nMinute 120 and 360 in pairs: odd codes use 120 and even
                ' codes use 360.
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าอาหารตามกะ วันปกติ','ขาด+สาย+ลา+ออกก่อน มากกว่า จะไม่ได้รับเงิน',120,233,'01')"
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าอาหารตามกะ วันหยุด','ต้องทำมากกว่าโอที มากกว่าหรือเท่ากับ',360,233,'02')"
                strSql(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ วันปกติ','ขาด+สาย+ลา+ออกก่อน มากกว่า จะไม่ได้รับเงิน',120,233,'03')"
                strSql(4) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ วันหยุด','ต้องทำมากกว่าโอที มากกว่าหรือเท่ากับ',360,233,'04')"
                strSql(5) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ 1-3 วันปกติ','ขาด+สาย+ลา+ออกก่อน มากกว่า จะไม่ได้รับเงิน',120,233,'05')"
                strSql(6) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ 1-3 วันหยุด','ต้องทำมากกว่าโอที มากกว่าหรือเท่ากับ',360,233,'06')"
                ' Six statements, coded '01' to '06'.
                g = 6
                CustomerCase = 233
            Case 245
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 245"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' Both rows for 245 use nMinute 420.
                strSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ วันปกติ','ทำงานครบ',420,245,'01')"
                strSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ วันหยุด','ต้องทำมากกว่าโอที มากกว่าหรือเท่ากับ',420,245,'02')"
                g = 2
                CustomerCase = 245
            Case 246
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 246"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' The three rows for 246 quote every number, and their nMinute values are 480, 240
                ' and 240.
                strSql(1) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ 1-3 (วันปกติ)','จ่ายเงินเต็ม ทำงานเกิน','480','246','01')"
                strSql(2) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ 1-3 (วันปกติ)','จ่ายเงินครึ่งหนึ่ง มากกว่าหรือเท่ากับ','240','246','02')"
                strSql(3) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ 1-3 (วันปกติ)','ไม่จ่ายเงิน ทำงานน้อยกว่า','240','246','03')"
                g = 3
                CustomerCase = 246
            Case 256
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 256"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' The seven rows for 256 all use nMinute '240'. Only the text and code differ.
                strSql(1) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันปกติ)','จ่ายเงินเต็ม ทำงานมากกว่า','240','256','01')"
                strSql(2) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันปกติ)','จ่ายเงินครึ่งหนึ่ง ทำงานน้อยกว่าเท่ากับ','240','256','02')"
                strSql(3) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันหยุด)','จ่ายเงินเต็ม โอทีมากกว่า','240','256','11')"
                strSql(4) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันหยุด)','จ่ายเงินครึ่งหนึ่ง ทำโอทีน้อยกว่าเท่ากับ','240','256','12')"
                strSql(5) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่า Class (วันปกติ)','จ่ายเงินเต็ม ทำงานมากกว่า','240','256','21')"
                strSql(6) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่า Class (วันปกติ)','จ่ายเงินครึ่งหนึ่ง ทำงานน้อยกว่าเท่ากับ','240','256','22')"
                strSql(7) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่า Class (วันปกติ)','ลางานมากกว่า ไม่จ่าย','240','256','23')"
                g = 7
                CustomerCase = 256

            Case 263
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 263"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' One of the four rows for 263 has nMinute '0'. It is inserted as given.
                strSql(1) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เบี้ยจูงใจ (วันหยุด)','ต้องทำโอทีมากกว่า','420','263','01')"
                strSql(2) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เบี้ยจูงใจ (วันปกติ)','ต้องทำงานมากว่า','420','263','02')"
                strSql(3) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เบี้ยจูงใจ (วันปกติ)','ลาทุกประเภทจะไม่ได้รับเงิน','0','263','03')"
                strSql(4) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เบี้ยจูงใจ (วันปกติ)','สาย+ออก่อนเกินจะไม่ได้รับเงิน','60','263','04')"
                g = 4
                CustomerCase = 263

            Case 271
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 271"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' Two rows for 271, with nMinute '240' on both.
                strSql(1) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ / อาหาร (วันปกติ)','จ่ายเงิน  ทำงานมากกว่า','240','271','01')"
                strSql(2) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ / อาหาร  (วันหยุด)','จ่ายเงิน  โอทีมากกว่า','240','271','02')"
                g = 2
                CustomerCase = 271

            Case 291
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 291"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' Two rows for 291, with nMinute '240' on both.
                strSql(1) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ (วันปกติ)','จ่ายเงิน  ทำงานมากกว่า','240','291','01')"
                strSql(2) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ (วันหยุด)','จ่ายเงิน  โอทีมากกว่า','240','291','02')"
                g = 2
                CustomerCase = 291
            Case 296
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 296"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' Two rows for 296, with nMinute '360' on both.
                strSql(1) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าเบี้ยเลี้ยง เงินพิเศษ 1(วันปกติ)','จ่ายเงิน ชั่วโมงการทำงานจริง ลบ ขาด ลา มาสาย ออกก่อน >=','360','296','01')"
                strSql(2) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าเบี้ยเลี้ยง เงินพิเศษ 1 (วันหยุด)','จ่ายเงิน  โอที  >=','360','296','02')"
                g = 2
                CustomerCase = 296
            Case 266
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "DELETE FROM TAM_FoodShiftCase  WHERE CustomerCase = 266"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                    Exit Sub
                End Try
                ' The single default row for 266, coded '01'.
                strSql(1) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ ปกติ)','จ่ายเงิน ชั่วโมงการทำงานจริง ลบ ลา >=','240','266','01')"
                ' One statement, so the loop runs once.
                g = 1
                CustomerCase = 266
            ' For an unlisted TypeProcess nothing is deleted, and g and CustomerCase keep their
            ' initial 0. The loop body never runs, and execution continues to the Close and reload
            ' below.
            Case Else

        End Select
        ' Inserts each default row only if no row for this customer already has the FunctionCase
        ' code that the row itself carries, taken from the quoted value at the end of its
        ' statement.
        For i = 1 To g
            ' The Try around Clear only matters on the first pass. From the second pass on, Clear
            ' empties the rows the previous query left in "ck".
            Try
                ' Clears the previous lookup so Rows.Count reflects only this query. On the first
                ' pass "ck" does not exist yet, and Tables("ck") returns Nothing. The resulting
                ' exception is swallowed on purpose.
                dt.Tables("ck").Clear()
            Catch ex As Exception

            End Try

            ' Both values are quoted in the SQL. CustomerCase is compared as text, and the code is
            ' the row's own two-digit FunctionCase, for example '07'.
            sqlStr = "SELECT TAM_FoodShiftCase.FunctionCase FROM  TAM_FoodShiftCase WHERE  CustomerCase ='" & CustomerCase & "'  and FunctionCase='" & strSql(i).Substring(strSql(i).Length - 4, 2) & "'"
            ' A worked example: strSql(1) of case 51 ends in ,'51','01'). Its last four characters
            ' are 01'), so Substring(Length - 4, 2) yields 01. This depends on every statement
            ' ending with a quoted two-digit code and a closing parenthesis, with nothing after
            ' it.
            da.GetDataset(dt, sqlStr, "ck", False)
            ' Zero rows means the code is free for this customer. An existing row is left
            ' unchanged, so its values are not reset.
            If dt.Tables("ck").Rows.Count <= 0 Then
                ' After a successful whole-customer delete above, the count is zero for each code
                ' unless strSql repeats a code within the same case. The check only changes the
                ' outcome when rows for this customer still exist.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Each insert commits on its own. A failure partway leaves the rows already
                    ' inserted, rolls back only the failing one, and continues with the next.
                    cmdsqlStr = strSql(i)
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    ' A failed insert shows the failure message and the loop carries on, so one
                    ' reset can show several messages, one for each failing row.
                    MessageBox.Show(Msg.ไม่สามารถบันทึกได้)
                End Try
            End If
        Next
        ' The shared connection is closed once after all statements, not after each one.
        cExecute.Close()
        ' Refills ds through the form-level adapter, so the bound grid shows the rows just
        ' written. It runs even when every statement failed.
        Master_.FoodShiftCase(ds, Me.da)
    End Sub



    ''' <summary>
    ''' Handles the panel's Paint event with an empty body, so it adds nothing to how the panel is
    ''' drawn.
    ''' </summary>
    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
