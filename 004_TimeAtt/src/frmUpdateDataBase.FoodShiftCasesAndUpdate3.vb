' Seeds TAM_FoodShiftCase with the rule rows for the active customer case and applies schema
' upgrades to the database: indexes, new tables and an added column. Every write goes through the
' form-level connExecute held in cExecute, one statement per transaction, in the order
' BeginTransaction, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery, Commit, with Rollback
' on any exception and Close afterwards. Exceptions are swallowed, so later statements are still
' attempted after one fails. Rule rows already present are skipped, so a rerun does not duplicate
' them. Where the DDL text differs, adoConn chooses between two SQL dialects.
Imports System.Math
Imports System.Drawing.Pen
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility


Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts the predefined rule rows for the customer case held in
    ''' M_Declared.LoginTime.TypeProcess, one existence check and one insert per row. If TypeProcess
    ''' matches none of the Case labels, btn stays 0, the loop body never runs and no row is
    ''' written.
    ''' </summary>
    Public Sub InsertCase()
        ' Slots are used from index 1 upward and index 0 is left empty, so sql(n) must be the
        ' statement whose FunctionCase is n written with two digits. The largest case fills 20 of
        ' the 30 usable slots.
        Dim sql(30) As String
        Dim nDB As Mydata
        Dim ds As New DataSet
        ' btn is how many slots the chosen case filled and is the loop's upper bound. NP is the
        ' CustomerCase value used by the existence check, and each case sets it equal to its own
        ' label.
        Dim btn As Integer
        Dim NP As Integer
        ' nDB serves only the existence lookups; the inserts themselves run through cExecute.
        nDB = New Mydata(adoConn, "", "")
        ' Each Case fills sql(1) to sql(btn) with rows whose CustomerCase equals the case number
        ' and whose FunctionCase runs '01', '02' and so on in step with the slot index. nMinute is
        ' the minute threshold that goes with the condition text in CaseDetail.
        Select Case M_Declared.LoginTime.TypeProcess
            Case 26
                ' Each rule type here has a working-day row with a 15 or 30 minute limit and a
                ' holiday row with a 480 minute requirement, spread across the twelve slots.
                sql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันปกติ)','ไม่จ่ายเงิน ถ้าสายเกิน (สายมาจากที่ปัดเศษสายแล้ว)',15,26,'01')"
                sql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1 (วันปกติ)','ไม่จ่ายเงิน ถ้าสายเกิน (สายมาจากที่ปัดเศษสายแล้ว)',15,26,'02')"
                sql(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ2 (วันปกติ)','ไม่จ่ายเงิน ถ้าสายเกิน (สายมาจากที่ปัดเศษสายแล้ว)',15,26,'03')"
                sql(4) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าอาหาร(วันปกติ)','ไม่จ่ายเงิน ถ้ามาสายเกิน(สายมาจากที่ปัดเศษสายแล้ว)',15,26,'04')"
                sql(5) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าอาหาร(วันปกติ)','ไม่จ่ายเงิน ถ้าออกก่อน(ออกก่อนมาจากปัดเศษออกก่อนแล้ว)',30,26,'05')"
                sql(6) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าอาหาร(วันหยุด)','ต้องทำงานให้ครบหรือมากกว่า',480,26,'06')"
                sql(7) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันปกติ)','ไม่จ่ายเงิน ถ้าออกก่อน (ออกก่อนมาจากปัดเศษออกก่อนแล้ว)',30,26,'07')"
                sql(8) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (วันหยุด)','ต้องทำงานให้ครบหรือมากกว่า',480,26,'08')"
                sql(9) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1 (วันปกติ)','ไม่จ่ายเงิน ถ้าออกก่อน(ออกก่อนมาจากปัดเศษออกก่อนแล้ว)',30,26,'09')"
                sql(10) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1 (วันหยุด)','ต้องทำงานให้ครบหรือมากกว่า',480,26,'10')"
                sql(11) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ2 (วันปกติ)','ไม่จ่ายเงิน ถ้าออกก่อน(ออกก่อนมาจากปัดเศษออกก่อนแล้ว)',30,26,'11')"
                sql(12) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ2 (วันหยุด)','ต้องทำงานให้ครบหรือมากกว่า',480,26,'12')"
                ' Must equal the highest slot filled above, because the loop reads only slots 1 to
                ' btn.
                btn = 12
                NP = 26
            Case 28
                ' Thresholds here vary widely, from 1 minute up to 600 minutes, across seven rows.
                sql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1(ค่าความยาก)','ไม่จ่ายเงิน ถ้าขาดงาน,ลา,มาสาย,ออกก่อน รวมกันเกิน',240,28,'01')"
                sql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (กลางวัน)','ไม่จ่ายเงิน ถ้าขาดงาน,ลาทุกประเภท,มาสาย,ออกก่อน รวมกันเท่ากับหรือมากกว่า',1,28,'02')"
                sql(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (กลางวัน)','จ่ายเงินเต็ม ถ้าทำ OT เท่ากับหรือมากกว่า',120,28,'03')"
                sql(4) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ (กลางคืน)','ไม่จ่ายเงิน ถ้าขาดงาน,ลาทุกประเภท,มาสาย,ออกก่อน รวมกันเท่ากับหรือมากกว่า',1,28,'04')"
                sql(5) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1(ค่าความยาก วันหยุด)','ต้องทำงานให้ครบหรือมากกว่า',240,28,'05')"
                sql(6) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันหยุด (กลางวัน)','ต้องทำงานให้ครบหรือมากกว่า',600,28,'06')"
                sql(7) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันหยุด (กลางคืน)','ต้องทำงานให้ครบหรือมากกว่า',600,28,'07')"
                btn = 7
                NP = 28
            Case 14
                ' Unlike the other cases, this case passes nMinute and CustomerCase as quoted
                ' text, but the column order and the two-digit FunctionCase pattern are the same.
                sql(1) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันปกติ)','จ่ายเงินเต็ม ถ้าทำงานครบ','480','14','01')"
                sql(2) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันปกติ)','จ่ายเงินเต็ม ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทไม่เกิน','120','14','02')"
                sql(3) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันปกติ)','จ่ายเงินครึ่งหนึ่ง ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทเกิน','120','14','03')"
                sql(4) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันปกติ)','ไม่จ่ายเงิน ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทเกิน','410','14','04')"
                sql(5) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันปกติ)','ไม่จ่ายเงิน ถ้ามีการออกก่อนเวลาเลิกงานเกิน','1','14','05')"
                sql(6) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันหยุด)','จ่ายเงินเต็ม ถ้าทำงานครบ','480','14','06')"
                sql(7) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันหยุด)','จ่ายเงินครึ่งหนึ่ง ถ้าทำงานน้อยกว่า','480','14','07')"
                sql(8) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่าอาหาร (วันหยุด)','ไม่จ่ายเงิน ถ้าทำงานน้อยกว่า','240','14','08')"
                sql(9) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','ไม่จ่ายเงินถ้าทำงานน้อยกว่า','480','14','09')"
                sql(10) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันหยุด)','ไม่จ่ายเงินถ้าทำงานน้อยกว่า','480','14','10')"
                ' Rows 11 to 20 follow the layout of rows 1 to 10 for a second FoodShiftType
                ' group. Some minute values differ: 530 in rows 11 and 19, and 240 in row 14 where
                ' row 4 has 410.
                sql(11) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันปกติ)','จ่ายเงินเต็ม ถ้าทำงานครบ','530','14','11')"
                sql(12) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันปกติ)','จ่ายเงินเต็ม ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทไม่เกิน','120','14','12')"
                sql(13) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันปกติ)','จ่ายเงินครึ่งหนึ่ง ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทเกิน','120','14','13')"
                sql(14) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันปกติ)','ไม่จ่ายเงิน ถ้ามาสาย,ขาดงานหรือลางานทุกประเภทเกิน','240','14','14')"
                sql(15) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันปกติ)','ไม่จ่ายเงิน ถ้ามีการออกก่อนเวลาเลิกงานเกิน','1','14','15')"
                sql(16) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันหยุด)','จ่ายเงินเต็ม ถ้าทำงานครบ','480','14','16')"
                sql(17) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันหยุด)','จ่ายเงินครึ่งหนึ่ง ถ้าทำงานน้อยกว่า','480','14','17')"
                sql(18) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่าอาหาร (วันหยุด)','ไม่จ่ายเงิน ถ้าทำงานน้อยกว่า','240','14','18')"
                sql(19) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','ไม่จ่ายเงินถ้าทำงานน้อยกว่า','530','14','19')"
                sql(20) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันหยุด)','ไม่จ่ายเงินถ้าทำงานน้อยกว่า','480','14','20')"
                btn = 20
                NP = 14
            Case 29
                sql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1(ค่า 3G2S) วันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา,มาสาย,ออกก่อน รวมกันเท่ากับหรือมากกว่า',1,29,'01')"
                sql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1(ค่า 3G2S) วันหยุด','ต้องทำโอทีชัวโมงปกติครบ',540,29,'02')"
                sql(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1(ค่า 3G2S) วันปกติและวันหยุด','ต้องทำโอทีหลังเลิกงานมากกว่าหรือเท่ากับ',180,29,'03')"
                btn = 3
                NP = 29
            Case 30
                sql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา,มาสาย,ออกก่อน รวมกันมากกว่าหรือเท่ากับ',11,30,'01')"
                sql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะวันหยุด','ไม่จ่ายเงินถ้าทำงานน้อยกว่า',480,30,'02')"
                sql(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1 (ค่าเข้าร่วมโครงการทำงาน 3 กะ) วันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา,มาสาย,ออกก่อน รวมกันมากกว่าหรือเท่ากับ',11,30,'03')"
                sql(4) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ1 (ค่าเข้าร่วมโครงการทำงาน 3 กะ) วันหยุด','ไม่จ่ายเงินถ้าทำงานน้อยกว่า',480,30,'04')"
                sql(5) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ2 (ค่าทักษะ Tooling) วันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา,มาสาย,ออกก่อน รวมกันมากกว่าหรือเท่ากับ',11,30,'05')"
                sql(6) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ2 (ค่าทักษะ Tooling) วันหยุด','ไม่จ่ายเงินถ้าทำงานน้อยกว่า',480,30,'06')"
                sql(7) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ3 วันปกติ','ไม่จ่ายเงิน ถ้าขาดงาน,ลา,มาสาย,ออกก่อน รวมกันมากกว่าหรือเท่ากับ',11,30,'07')"
                sql(8) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('เงินพิเศษ3 วันหยุด','ไม่จ่ายเงินถ้าทำงานน้อยกว่า',480,30,'08')"
                btn = 8
                NP = 30
            Case 32
                sql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ-ค่าอาหาร วันปกติ','ไม่จ่ายเงิน ถ้าทำงานไม่ครบ',300,32,'01')"
                sql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ-ค่าอาหาร วันหยุด','ไม่จ่ายเงิน ถ้าทำงานไม่ครบ',300,32,'02')"
                sql(3) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ-ค่าอาหาร วันหยุดประเภณี','ไม่จ่ายเงิน ถ้าทำงานไม่ครบ',300,32,'03')"
                btn = 3
                NP = 32
            Case 35
                sql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ','ไม่จ่ายเงิน ถ้าทำงานไม่ครบ',240,35,'01')"
                sql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าค่าอาหาร','ไม่จ่ายเงิน ถ้าทำงานไม่ครบ',240,35,'02')"
                btn = 2
                NP = 35
        End Select

        ' Each pass checks one FunctionCase and inserts it only when it is missing. An earlier
        ' partial run is therefore completed without creating duplicates.
        Dim ck As Integer
        For ck = 1 To btn
            Try
                ' On the first pass the "ck" table does not exist yet, so Clear fails and the
                ' empty Catch absorbs it. On later passes, clearing keeps rows from the previous
                ' lookup from counting toward the current one.
                ds.Tables("ck").Clear()
            Catch ex As Exception
            End Try

            ' For example, NP = 28 and ck = 4 give CustomerCase ='28' and FunctionCase='04'. The
            ' test matches only if the stored FunctionCase was written with the same two-digit
            ' padding as Format(ck, "00").
            sqlStr = "SELECT TAM_FoodShiftCase.FunctionCase FROM  TAM_FoodShiftCase WHERE  CustomerCase ='" & NP & "'  and FunctionCase='" & Format(ck, "00") & "'"
            nDB.GetDataset(ds, sqlStr, "ck", False)
            ' A match leaves the empty Then branch to skip the slot, so rows that already exist
            ' are never rewritten with new text or thresholds.
            If ds.Tables("ck").Rows.Count > 0 Then
            Else
                ' Each missing row gets its own transaction. A failure rolls back only that row,
                ' and the loop moves on to the next slot.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The statement is chosen by ck, the same index used in the lookup, so the row
                    ' inserted is the one that was found missing.
                    cmdsqlStr = sql(ck)
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            End If
        Next
        ' Close runs once, after the loop.
        cExecute.Close()
    End Sub

    ''' <summary>
    ''' Runs one statement ST in its own transaction through cExecute. Any exception causes a
    ''' rollback and is not reported, so callers cannot tell whether the statement took effect.
    ''' </summary>
    Sub Ex_(ByVal ST As String)
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Both branches pass ST unchanged, so the caller must supply text valid for whichever
            ' backend adoConn selects.
            If adoConn = 1 Then
                cmdsqlStr = ST
            Else
                cmdsqlStr = ST
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        ' Reached after both a commit and a rollback, so the connection is closed on both paths.
        cExecute.Close()
    End Sub

    ''' <summary>
    ''' Creates eleven non-unique composite indexes, each through its own Ex_ call. One failing
    ''' statement, such as an index that already exists, is rolled back without stopping the others.
    ''' </summary>
    Sub Crate_Index()
        ' Column order matters: each index serves lookups that filter on its leading columns, such
        ' as PersonID then WorkDay here. Reordering the columns changes which queries it can help.
        Ex_("  CREATE INDEX  IX_TAM_TimeDay    ON TAM_TimeDay  (  PersonID, WorkDay )")
        ' This index leads with ID_Card rather than PersonID, so it serves lookups by card, date
        ' and in/out id.
        Ex_(" CREATE INDEX  IX_TAP_TimeInOut   ON TAP_TimeInOut  (   ID_Card, DateI, ID_SInOut)")
        Ex_(" CREATE INDEX  IX_TAP_Diligent  ON TAP_Diligent (  PersonID, Diligent_Year, Diligent_Month, Diligent_Period )")
        Ex_(" CREATE INDEX  IX_TAP_LeaveForm  ON TAP_LeaveForm ( PersonID, Leave_DateS, Leave_DateE, Approve )")
        Ex_(" CREATE INDEX  IX_TAP_TimeSheet  ON  TAP_TimeSheet  (PersonID, TYMP, TSYear, TSMonth, TSPeriod )")
        Ex_(" CREATE INDEX  IX_TAP_OTNormal  ON  TAP_OTNormal  ( PersonID, TypeOT, OT_Date  )")
        Ex_(" CREATE INDEX  IX_TAM_Work   ON  TAM_Work  ( PersonID, Work_Year, work_Month )")
        Ex_(" CREATE INDEX  IX_TAM_ShifttemplateDetail   ON  TAM_ShifttemplateDetail  ( ID_Shifttemplate, Work_Year, work_Month )")
        Ex_(" CREATE INDEX  IX_TAM_Holiday   ON   TAM_Holiday (  ID_PlateHoliday, ID_Company, Holiday_Date )")
        Ex_(" CREATE INDEX  IX_TAP_OTSpecial  ON   TAP_OTSpecial ( PersonID, Date_OTSpecial )")
        Ex_(" CREATE INDEX  IX_TAP_LeaveHistory   ON   TAP_LeaveHistory  ( PersonID, Year_ )")
    End Sub

    ''' <summary>
    ''' Creates two staging or history tables and one deduction table, then adds a column to
    ''' TAP_Diligent. Each of the four steps is a separate transaction with its own Try, so one
    ''' failure, such as a table that already exists, does not block the steps after it.
    ''' </summary>
    Sub Update3()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The adoConn = 1 form uses bracketed names, IDENTITY (1, 1) for the key, Thai_CI_AS
            ' collation on text columns and ON [PRIMARY] filegroups.
            If adoConn = 1 Then
                cmdsqlStr = " CREATE TABLE [TAP_tmpEmpSELMEDOR] ([TmpID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                "[PersonID] [numeric](18, 0) NULL ," & _
                "[Section_code] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                "[EmpCode] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                "[EmpNameE] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                "	[Sername] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                "[Shift] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                "[RoodCardorNot] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                "[thaiName] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                "[ExpirdDate] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                "CONSTRAINT [PK_TAP_EmpSELMEDOR] PRIMARY KEY  CLUSTERED ([TmpID])  ON [PRIMARY]  ) ON [PRIMARY] "
            End If

            ' The adoConn = 2 form qualifies the table with owner DBA, numbers the key with
            ' DEFAULT autoincrement and declares text as varchar without a collation. In this form
            ' PersonID is numeric(30,0), while the other form uses numeric(18,0).
            If adoConn = 2 Then
                cmdsqlStr = " CREATE TABLE DBA.TAP_tmpEmpSELMEDOR (" & _
                "	tmpID numeric(18,0) NOT NULL DEFAULT autoincrement," & _
                "	PersonID numeric(30,0) NULL," & _
                "Section_code varchar(50) NULL," & _
                "EmpCode varchar(50) NULL," & _
                "	EmpNameE varchar(50) NULL," & _
                "Sername varchar(50) NULL," & _
                "	Shift varchar(50) NULL," & _
                "RoodCardorNot varchar(50) NULL," & _
                "thaiName varchar(50) NULL," & _
                "	ExpirdDate varchar(50) NULL," & _
                "PRIMARY KEY ( tmpID ));"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' After a rollback, control still reaches Close and the next block.
            cExecute.Rollback()
        End Try
        cExecute.Close()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' Each row holds one person's figures for a year, month and period as text: OT1 to
                ' OT6 in up to 6 characters each, plus a note of up to 250 characters.
                cmdsqlStr = "CREATE TABLE [TAP_OT_Old_Period] ([OT_OldPeriod] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                "[personID] [numeric](18, 0) NULL ," & _
                "[Y_] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                "[M_] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                "[Period_] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                "[OT1] [nvarchar] (6) COLLATE Thai_CI_AS NULL ," & _
                "[OT2] [nvarchar] (6) COLLATE Thai_CI_AS NULL ," & _
                "[OT3] [nvarchar] (6) COLLATE Thai_CI_AS NULL ," & _
                "[OT4] [nvarchar] (6) COLLATE Thai_CI_AS NULL ," & _
                "[OT5] [nvarchar] (6) COLLATE Thai_CI_AS NULL ," & _
                "[OT6] [nvarchar] (6) COLLATE Thai_CI_AS NULL ," & _
                "[Note_] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                "CONSTRAINT [PK_TAP_OT_Old_Period] PRIMARY KEY  CLUSTERED ([OT_OldPeriod]) ON [PRIMARY] " & _
                ") ON [PRIMARY]"
            End If
            ' This definition adds the float columns Shift_D, Shift_B, Sp2, Sp3 and Sp4, which the
            ' adoConn = 1 definition lacks. Code that reads those columns finds them only on this
            ' backend.
            If adoConn = 2 Then
                cmdsqlStr = " CREATE TABLE DBA.TAP_OT_Old_period (OT_OldPeriod numeric(18,0) NOT NULL DEFAULT autoincrement," & _
                "personID numeric(18,0) NULL," & _
                "Y_ varchar(50) NULL," & _
                "M_ varchar(50) NULL," & _
                "Period_ varchar(50) NULL," & _
                "	OT1 varchar(6) NULL," & _
                "OT2 varchar(6) NULL," & _
                "OT3 varchar(6) NULL," & _
                "OT4 varchar(6) NULL," & _
                "OT5 varchar(6) NULL," & _
                "OT6 varchar(6) NULL," & _
                "Note_ varchar(250) NULL," & _
                "	Shift_D float NULL," & _
                "	Shift_B float NULL," & _
                "	Sp2 float NULL," & _
                "Sp3 float NULL," & _
                "Sp4 float NULL," & _
                "PRIMARY KEY ( OT_OldPeriod ));"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' The composite primary key on PersonID and Date_Deduc allows one deduction row
                ' per person per date. A second row for the same person and date fails the key.
                cmdsqlStr = "CREATE TABLE [TAP_BrilanixDeducService] (" & _
                "	[PersonID] [numeric](18, 0) NOT NULL ," & _
                "	[Date_Deduc] [datetime] NOT NULL ," & _
                "	[Money_Deduc] [float] NULL ," & _
                "[Memo_] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                "CONSTRAINT [PK_TAP_BrilanixDeducService] PRIMARY KEY  CLUSTERED " & _
                " ([PersonID],[Date_Deduc] ) " & _
                " ON [PRIMARY] " & _
                ") ON [PRIMARY]"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The same statement is sent on both backends. The new column is nullable, so existing
            ' rows receive NULL and no default value is needed.
            cmdsqlStr = " ALTER TABLE  TAP_Diligent   Add   SP_Brilanix  float  Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
    End Sub

End Class
