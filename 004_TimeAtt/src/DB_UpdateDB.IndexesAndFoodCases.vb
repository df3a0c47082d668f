' Builds database objects for the attendance tables: one routine adds composite indexes, and
' another seeds TAM_FoodShiftCase with allowance rule rows for the customer variant chosen by
' LoginTime.TypeProcess. Both go through the shared connExecute field cExecute. Each opens a
' connection, wraps one statement in a transaction, commits it, and rolls it back on any
' exception, which is then swallowed. Every statement runs in its own transaction, so one failing
' statement never undoes earlier ones and never stops later ones. Seeding first queries for each
' rule key and inserts only the missing rows, so it can be repeated.
Imports TimeAtt.DataSetUpdateDB
Imports TimeAtt.DataSetOvertime
Imports System.Data.SqlClient

Partial Public Class DB_UpdateDB
    ''' <summary>
    ''' Runs a single SQL statement in its own transaction on a fresh connExecute stored in the
    ''' class field cExecute, replacing whatever that field held. Any exception, such as a duplicate
    ''' index name, is rolled back and discarded, so callers get no signal of failure and simply go
    ''' on to their next statement.
    ''' </summary>
    Sub Ex_(ByVal ST As String)
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                cmdsqlStr = ST
            Else
                cmdsqlStr = ST
            End If
            ' cmdsqlStr is a class-level field, so after the call it still holds the last
            ' statement run. The text is handed to cExecute before cmdConnection and Transaction,
            ' the same order InsertCase uses for its inserts.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            ' Commit is reached only if ExecuteNonQuery did not throw; an error jumps to the Catch
            ' before it.
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        ' Close sits after the Try block, so it runs on both the committed and the rolled-back
        ' path.
        cExecute.Close()
    End Sub
    ''' <summary>
    ''' Adds composite indexes on the main attendance tables, one Ex_ call each. Because Ex_
    ''' swallows errors, an index that already exists just makes its CREATE INDEX fail and roll
    ''' back, while the remaining indexes are still attempted, so the routine can be rerun.
    ''' </summary>
    Sub Crate_Index()
        ' Column order matters: SQL Server can seek on an index only through a leading prefix of
        ' its columns. Here lookups by PersonID, or by PersonID plus WorkDay, benefit, while a
        ' search on WorkDay alone does not.
        Ex_("  CREATE INDEX  IX_TAM_TimeDay    ON TAM_TimeDay  (  PersonID, WorkDay )")
        Ex_(" CREATE INDEX  IX_TAP_TimeInOut   ON TAP_TimeInOut  (   ID_Card, DateI, ID_SInOut)") 
        Ex_(" CREATE INDEX  IX_TAP_Diligent  ON TAP_Diligent (  PersonID, Diligent_Year, Diligent_Month, Diligent_Period )")
        Ex_(" CREATE INDEX  IX_TAP_LeaveForm  ON TAP_LeaveForm ( PersonID, Leave_DateS, Leave_DateE, Approve )")
        Ex_(" CREATE INDEX  IX_TAP_TimeSheet  ON  TAP_TimeSheet  (PersonID, TYMP, TSYear, TSMonth, TSPeriod )")
        Ex_(" CREATE INDEX  IX_TAP_OTNormal  ON  TAP_OTNormal  ( PersonID, TypeOT, OT_Date  )")
        Ex_(" CREATE INDEX  IX_TAM_Work   ON  TAM_Work  ( PersonID, Work_Year, work_Month )")
        Ex_(" CREATE INDEX  IX_TAM_ShifttemplateDetail   ON  TAM_ShifttemplateDetail  ( ID_Shifttemplate, Work_Year, work_Month )")
        Ex_(" CREATE INDEX  IX_TAM_Holiday   ON   TAM_Holiday (  ID_PlateHoliday, ID_Company, Holiday_Date )")
        Ex_(" CREATE INDEX  IX_TAP_OTSpecial  ON   TAP_OTSpecial ( PersonID, Date_OTSpecial )")
        ' Index names must stay unique across reruns; a renamed entry would be created as a second
        ' index on the same columns instead of failing harmlessly as a duplicate.
        Ex_(" CREATE INDEX  IX_TAP_LeaveHistory   ON   TAP_LeaveHistory  ( PersonID, Year_ )")

    End Sub

    ''' <summary>
    ''' Seeds TAM_FoodShiftCase with the allowance rules of the active customer process. Each branch
    ''' of the Select fills sCase with insert statements, sets NumCase to how many it filled, and
    ''' sets Titile to the CustomerCase code shared by all its rows. The loop then checks each key
    ''' and inserts only the missing rows.
    ''' </summary>
    Public Sub InsertCase()
        ' Holds indexes 0 to 30. Slot 0 stays unused because the loop starts at 1, and the largest
        ' branch fills 20 slots.
        Dim sCase(30) As String
        Dim dsCheckCase As New DataSet
        Dim cmd As New Mydata(adoConn, "", "")
        Dim NumCase As Integer
        Dim Titile As Integer
        ' If TypeProcess matches no branch, NumCase stays 0 and the loop body never runs, so
        ' nothing is inserted.
        Select Case LoginTime.TypeProcess
            Case typeProcess.garroro_Case
                ' Each row gives a rule label, a condition text, a minute threshold nMinute, the
                ' customer code and a two-digit FunctionCase. Labels repeat across rows here; the
                ' FunctionCase value, not the label, is what makes a row distinct.
                sCase(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันปกติ)','ไม่จ่ายเงิน ถ้าสายเกิน (สายมาจากที่ปัดเศษสายแล้ว)',15,26,'01')"
                sCase(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1 (วันปกติ)','ไม่จ่ายเงิน ถ้าสายเกิน (สายมาจากที่ปัดเศษสายแล้ว)',15,26,'02')"
                sCase(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ2 (วันปกติ)','ไม่จ่ายเงิน ถ้าสายเกิน (สายมาจากที่ปัดเศษสายแล้ว)',15,26,'03')"
                sCase(4) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าอาหาร(วันปกติ)','ไม่จ่ายเงิน ถ้ามาสายเกิน(สายมาจากที่ปัดเศษสายแล้ว)',15,26,'04')"
                sCase(5) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าอาหาร(วันปกติ)','ไม่จ่ายเงิน ถ้าออกก่อน(ออกก่อนมาจากปัดเศษออกก่อนแล้ว)',30,26,'05')"
                sCase(6) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าอาหาร(วันหยุด)','ต้องทำงานให้ครบหรือมากกว่า',480,26,'06')"
                sCase(7) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันปกติ)','ไม่จ่ายเงิน ถ้าออกก่อน (ออกก่อนมาจากปัดเศษออกก่อนแล้ว)',30,26,'07')"
                sCase(8) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันหยุด)','ต้องทำงานให้ครบหรือมากกว่า',480,26,'08')"
                sCase(9) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1 (วันปกติ)','ไม่จ่ายเงิน ถ้าออกก่อน(ออกก่อนมาจากปัดเศษออกก่อนแล้ว)',30,26,'09')"
                sCase(10) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1 (วันหยุด)','ต้องทำงานให้ครบหรือมากกว่า',480,26,'10')"
                sCase(11) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ2 (วันปกติ)','ไม่จ่ายเงิน ถ้าออกก่อน(ออกก่อนมาจากปัดเศษออกก่อนแล้ว)',30,26,'11')"
                sCase(12) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ2 (วันหยุด)','ต้องทำงานให้ครบหรือมากกว่า',480,26,'12')"
                ' NumCase must equal the highest filled sCase index. Each sCase(i) must carry a
                ' FunctionCase equal to i padded to two digits, and a CustomerCase equal to
                ' Titile. Otherwise the existence check below looks for a different key than the
                ' row it inserts, and that row is added again on every run.
                NumCase = 12
                ' Titile is the CustomerCase code written into every row of this branch, and it is
                ' matched as text in the existence query.
                Titile = 26
            Case typeProcess.genie_Case
                sCase(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1(ค่าความยาก)','ไม่จ่ายเงิน ถ้าขาดงาน,ลา,มาสาย,ออกก่อน รวมกันเกิน',240,28,'01')"
                sCase(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (กลางวัน)','ไม่จ่ายเงิน ถ้าขาดงาน,ลาทุกประเภท,มาสาย,ออกก่อน รวมกันเท่ากับหรือมากกว่า',1,28,'02')"
                sCase(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (กลางวัน)','จ่ายเงินเต็ม ถ้าทำ OT เท่ากับหรือมากกว่า',120,28,'03')"
                sCase(4) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (กลางคืน)','ไม่จ่ายเงิน ถ้าขาดงาน,ลาทุกประเภท,มาสาย,ออกก่อน รวมกันเท่ากับหรือมากกว่า',1,28,'04')"
                sCase(5) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1(ค่าความยาก วันหยุด)','ต้องทำงานให้ครบหรือมากกว่า',240,28,'05')"
                sCase(6) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันหยุด (กลางวัน)','ต้องทำงานให้ครบหรือมากกว่า',600,28,'06')"
                sCase(7) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันหยุด (กลางคืน)','ต้องทำงานให้ครบหรือมากกว่า',600,28,'07')"
                NumCase = 7
                Titile = 28
            Case typeProcess.TEL_Case
                ' This branch passes nMinute and CustomerCase as quoted literals, unlike the other
                ' branches. The key values still match the check below: CustomerCase '14' and a
                ' FunctionCase equal to the slot number.
                sCase(1) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันปกติ)','จ่ายเงินเต็ม ถ้าทำงานครบ','480','14','01')"
                sCase(2) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันปกติ)','จ่ายเงินเต็ม ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทไม่เกิน','120','14','02')"
                sCase(3) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันปกติ)','จ่ายเงินครึ่งหนึ่ง ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทเกิน','120','14','03')"
                sCase(4) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันปกติ)','ไม่จ่ายเงิน ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทเกิน','410','14','04')"
                sCase(5) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันปกติ)','ไม่จ่ายเงิน ถ้ามีการออกก่อนเวลาเลิกงานเกิน','1','14','05')"
                sCase(6) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันหยุด)','จ่ายเงินเต็ม ถ้าทำงานครบ','480','14','06')"
                sCase(7) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันหยุด)','จ่ายเงินครึ่งหนึ่ง ถ้าทำงานน้อยกว่า','480','14','07')"
                sCase(8) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันหยุด)','ไม่จ่ายเงิน ถ้าทำงานน้อยกว่า','240','14','08')"
                sCase(9) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','ไม่จ่ายเงินถ้าทำงานน้อยกว่า','480','14','09')"
                sCase(10) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันหยุด)','ไม่จ่ายเงินถ้าทำงานน้อยกว่า','480','14','10')"
                sCase(11) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันปกติ)','จ่ายเงินเต็ม ถ้าทำงานครบ','530','14','11')"
                sCase(12) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันปกติ)','จ่ายเงินเต็ม ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทไม่เกิน','120','14','12')"
                sCase(13) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันปกติ)','จ่ายเงินครึ่งหนึ่ง ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทเกิน','120','14','13')"
                sCase(14) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันปกติ)','ไม่จ่ายเงิน ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทเกิน','240','14','14')"
                sCase(15) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันปกติ)','ไม่จ่ายเงิน ถ้ามีการออกก่อนเวลาเลิกงานเกิน','1','14','15')"
                sCase(16) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันหยุด)','จ่ายเงินเต็ม ถ้าทำงานครบ','480','14','16')"
                sCase(17) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันหยุด)','จ่ายเงินครึ่งหนึ่ง ถ้าทำงานน้อยกว่า','480','14','17')"
                sCase(18) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันหยุด)','ไม่จ่ายเงิน ถ้าทำงานน้อยกว่า','240','14','18')"
                sCase(19) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','ไม่จ่ายเงินถ้าทำงานน้อยกว่า','530','14','19')"
                sCase(20) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันหยุด)','ไม่จ่ายเงินถ้าทำงานน้อยกว่า','480','14','20')"
                NumCase = 20
                Titile = 14
            Case typeProcess.SelbeVel_Case
                ' Editing a threshold or text here does not update a row already in the table,
                ' because an existing key makes the loop skip the insert; only new FunctionCase
                ' numbers get added.
                sCase(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1(ค่า 3G2S) วันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา,มาสาย,ออกก่อน รวมกันเท่ากับหรือมากกว่า',1,29,'01')"
                sCase(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1(ค่า 3G2S) วันหยุด','ต้องทำโอทีชัวโมงปกติครบ',540,29,'02')"
                sCase(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1(ค่า 3G2S) วันปกติและวันหยุด','ต้องทำโอทีหลังเลิกงานมากกว่าหรือเท่ากับ',180,29,'03')"
                NumCase = 3
                Titile = 29
            Case typeProcess.BelbeRen_Case
                sCase(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา,มาสาย,ออกก่อน รวมกันมากกว่าหรือเท่ากับ',11,30,'01')"
                sCase(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันหยุด','ไม่จ่ายเงินถ้าทำงานน้อยกว่า',480,30,'02')"
                sCase(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1 (ค่าเข้าร่วมโครงการทำงาน 3 กะ) วันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา,มาสาย,ออกก่อน รวมกันมากกว่าหรือเท่ากับ',11,30,'03')"
                sCase(4) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1 (ค่าเข้าร่วมโครงการทำงาน 3 กะ) วันหยุด','ไม่จ่ายเงินถ้าทำงานน้อยกว่า',480,30,'04')"
                sCase(5) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ2 (ค่าทักษะ Tooling) วันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา,มาสาย,ออกก่อน รวมกันมากกว่าหรือเท่ากับ',11,30,'05')"
                sCase(6) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ2 (ค่าทักษะ Tooling) วันหยุด','ไม่จ่ายเงินถ้าทำงานน้อยกว่า',480,30,'06')"
                sCase(7) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ3 วันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา,มาสาย,ออกก่อน รวมกันมากกว่าหรือเท่ากับ',11,30,'07')"
                sCase(8) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ3 วันหยุด','ไม่จ่ายเงินถ้าทำงานน้อยกว่า',480,30,'08')"
                NumCase = 8
                Titile = 30
            Case typeProcess.DorleRix
                sCase(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ-ค่าอาหาร วันปกติ','ไม่จ่ายเงิน ถ้าทำงานไม่ครบ',300,32,'01')"
                sCase(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ-ค่าอาหาร วันหยุด','ไม่จ่ายเงิน ถ้าทำงานไม่ครบ',300,32,'02')"
                sCase(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ-ค่าอาหาร วันหยุดประเภณี','ไม่จ่ายเงิน ถ้าทำงานไม่ครบ',300,32,'03')"
                NumCase = 3
                Titile = 32
            ' Only two rows are defined here, so NumCase is 2 and the loop reads just slots 1 and
            ' 2.
            Case typeProcess.Siam_Gallaria
                sCase(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ','ไม่จ่ายเงิน ถ้าทำงานไม่ครบ',240,35,'01')"
                sCase(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าค่าอาหาร','ไม่จ่ายเงิน ถ้าทำงานไม่ครบ',240,35,'02')"
                NumCase = 2
                Titile = 35
        End Select

        ' Walks the slots in order from 1 to NumCase. For each slot it tests whether the key
        ' already exists and inserts only when it does not. A rerun therefore adds only missing
        ' rows, including rows removed since the last run.
        For i As Integer = 1 To NumCase
            Try
                ' Empties rows left in the "ck" table from the previous pass. On the first pass
                ' that table does not exist yet, so the exception is ignored.
                dsCheckCase.Tables("ck").Clear()
            Catch ex As Exception
            End Try
            ' Example: in the branch with Titile 14 and i = 7, Format yields "07", and the query
            ' filters on CustomerCase = '14' and FunctionCase = '07'. Both values are integers
            ' produced inside this method.
            sqlStr = "SELECT TAM_FoodShiftCase.FunctionCase FROM  TAM_FoodShiftCase WHERE  CustomerCase ='" & Titile & "'  and FunctionCase='" & Format(i, "00") & "'"
            ' Fills the "ck" table of dsCheckCase through the Mydata object created with adoConn;
            ' the result is read only through Rows.Count below.
            cmd.GetDataset(dsCheckCase, sqlStr, "ck", False)
            ' Any returned row means the rule already exists, so the empty Then branch leaves it
            ' untouched.
            If dsCheckCase.Tables("ck").Rows.Count > 0 Then
            Else
                Try
                    ' A new connExecute is created for each insert and assigned to the shared
                    ' field, so each missing rule commits in its own transaction and a failure
                    ' rolls back only that row.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Index i selects the statement whose FunctionCase is the same two-digit key
                    ' the query above just found absent.
                    cmdsqlStr = sCase(i)
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' After the rollback the loop continues with the next slot, so one bad
                    ' statement does not stop the remaining rules from being seeded.
                    cExecute.Rollback()
                End Try
            End If
        Next
        cExecute.Close()
    End Sub

End Class
