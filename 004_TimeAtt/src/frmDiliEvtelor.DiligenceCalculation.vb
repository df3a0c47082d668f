' Grades each active employee of the login company for one period and writes one
' TAP_DiligentEvtelor row per employee. The rows come from TAM_TimeDay and TAP_TimeInOut over the
' ccb1–ccb2 date range, with ccmYear, mccMonth and ccmPeriod keying the stored rows. CallEvtelor
' first deletes that period's existing rows. For each person from the "Person" query it then sums
' late, early-leave, absence and 21 leave counters and grades them against the person's rule row
' in the "Diligent" table, which Diligent fills. Later checks can override the grade. The grade is
' then compared with the person's row for the period picked in CalendarCombo1, MultiColumnCombo1
' and ComboBox1, and inserted. All the queries share the form-level ds_Table, da_Table, sqlStr and
' cExecute.
Imports System.Data.SqlClient
Imports System.Resources

Partial Public Class frmDiliEvtelor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole period calculation. The deletes and inserts are keyed by ccmYear, mccMonth
    ''' and ccmPeriod, while the attendance figures come only from the ccb1–ccb2 range.
    ''' </summary>
    Sub CallEvtelor()
        ' Slot 0 is unused except in Total, where Total(0) holds the person count and Total(1) the
        ' persons processed so far. Diligent_Evtelor(1..21) holds the L1..L21 leave sums written
        ' to the row.
        Dim Day(2) As Date, Total(2) As Long, Diligent_Evtelor(21) As Integer
        Dim Grad_ck As String, Grad_Month As String, CoutGrad As Integer
        Dim CDay_late As Integer
        Dim Late(2) As Integer, Beforce(2) As Integer
        ' Both dates are passed to inclusive BETWEEN filters on WorkDay or DateI.
        Day(1) = ccb1.Value : Day(2) = ccb2.Value
        Try
            ' On the first run the table does not exist yet, so the resulting exception is
            ' swallowed.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Only persons whose TAP_DataTime row has Ck_DiligentChi 0 or null and whose Resignstatus
        ' and chkDeletePerson both equal 1 are graded.
        sqlStr = "  Where ( TAP_DataTime.Ck_DiligentChi=0 or  TAP_DataTime.Ck_DiligentChi is null    )  and    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  "
        ' The join supplies ID_Diligent, which later selects the person's rule row. Ordering by
        ' PersonCode fixes the processing order.
        sqlStr = LoginTime.sqlPersonName & " , PNT_Person.StartDate ,TAP_DataTime.ID_Diligent  " & LoginTime.sqlForm & _
                " INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID " & sqlStr & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        Total(0) = 0 : Total(1) = 0 : Total(2) = 0
        XtraProgressBar1.BarValue = 0
        ' Total(0) is the divisor for the progress percentage. With zero rows the loop never runs,
        ' so no division happens.
        Total(0) = ds_Table.Tables("Person").Rows.Count
        cExecute = New connExecute("")
        Try
            ' The period's old rows are deleted and committed in their own transaction before the
            ' loop. If the delete fails, it is rolled back and the run stops before any insert.
            cmdsqlStr = "Delete  TAP_DiligentEvtelor   Where  P_ =" & Val(ccmPeriod.Text & "") & " and   Y_=" & ccmYear.Value.Year & " and M_ =" & mccMonth.Value & "  "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Grad_Month = ""
        For Each dr As DataRow In ds_Table.Tables("Person").Rows
            Total(1) += 1
            ' Progress is Int(processed / total * 100), which truncates; for example, 3 of 8
            ' persons gives Int(37.5) = 37. The bar is only advanced while it is below BarMax.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then XtraProgressBar1.BarValue = Int(Total(1) / Total(0) * 100) : XtraProgressBar1.TextBegin = dr("NName") & "... " : XtraProgressBar1.BarPerformStep(False)
            Try
                ' Every per-person query reuses the scratch table "ckLeave" and each read takes
                ' Rows(0), so the table is emptied before each fill.
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            ' Late(1) is the number of late days (the sum of the C_Late flags) and Late(2) is the
            ' summed Late_TimeIn. A SUM over no rows is NULL, and NULL & "" gives Val 0, so the C1
            ' > 0 check leaves both at 0.
            Late(1) = 0 : Late(2) = 0
            sqlStr = " and (C_Late=1 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(Day(1)) & "' and '" & ConvertDate(Day(2)) & "') "
            sqlStr = "SELECT sum(Late_TimeIn) as L1 ,sum(C_Late) as C1 From TAM_TimeDay Where Personid=" & dr("personID") & sqlStr
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then
                    Late(1) = Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "")
                    Late(2) = Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "")
                End If
            End If
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            ' Beforce follows the same pattern for early leaving: the day count from C_Beforce and
            ' the time from Beforce_TimeOut.
            Beforce(1) = 0 : Beforce(2) = 0
            sqlStr = " and (C_Beforce=1 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(Day(1)) & "' and '" & ConvertDate(Day(2)) & "')  "
            sqlStr = "SELECT sum(Beforce_TimeOut) as L1 ,sum(C_Beforce) as C1 From TAM_TimeDay Where Personid=" & dr("personID") & sqlStr
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then
                    Beforce(1) = Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "")
                    Beforce(2) = Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "")
                End If
            End If
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            ' CDay_late counts days with C_DayAbs_D > 0. Any such day later clears the grade and
            ' amount.
            sqlStr = " and (C_DayAbs_D>0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(Day(1)) & "' and '" & ConvertDate(Day(2)) & "') "
            sqlStr = "SELECT  Count(WorkDay) as C1 From TAM_TimeDay Where Personid=" & dr("personID") & sqlStr
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            CDay_late = 0
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then
                    CDay_late = Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "")
                End If
            End If
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(Day(1)) & "' and '" & ConvertDate(Day(2)) & "')   "
            ' Each Ln is the sum of LeaveIn plus LeaveDn over the range. A person with no days
            ' gets NULL here, which Val turns into 0.
            sqlStr = "SELECT  Sum(LeaveI1) +Sum(LeaveD1)  as L1 ,Sum(LeaveI2) +Sum(LeaveD2)  as L2 ,Sum(LeaveI3) +Sum(LeaveD3)  as L3 " & _
            ",Sum(LeaveI4) +Sum(LeaveD4)  as L4 ,Sum(LeaveI5)+Sum(LeaveD5)  as L5  ,Sum(LeaveI6)+Sum(LeaveD6)  as L6 ,Sum(LeaveI7)+Sum(LeaveD7)  as L7   " & _
            ",Sum(LeaveI8)+Sum(LeaveD8)  as L8   ,Sum(LeaveI9)+Sum(LeaveD9)  as L9 ,Sum(LeaveI10)+Sum(LeaveD10)  as L10   ,Sum(LeaveI11)+Sum(LeaveD11)  as L11  " & _
            ",Sum(LeaveI12)+Sum(LeaveD12)  as L12 ,Sum(LeaveI13)+Sum(LeaveD13)  as L13   " & _
            ",Sum(LeaveI14)+Sum(LeaveD14)  as L14  ,Sum(LeaveI15)+Sum(LeaveD15)  as L15       " & _
            ",Sum(LeaveI16)+Sum(LeaveD16)  as L16  ,Sum(LeaveI17)+Sum(LeaveD17)  as L17  " & _
            ",Sum(LeaveI18)+Sum(LeaveD18)  as L18  ,Sum(LeaveI19)+Sum(LeaveD19)  as L19     " & _
            ",Sum(LeaveI20)+Sum(LeaveD20)  as L20  ,Sum(LeaveI21)+Sum(LeaveD21)  as L21   From TAM_TimeDay Where Personid=" & dr("personID") & sqlStr
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                Diligent_Evtelor(1) = Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "")
                Diligent_Evtelor(2) = Val(ds_Table.Tables("ckLeave").Rows(0)("L2") & "")
                Diligent_Evtelor(3) = Val(ds_Table.Tables("ckLeave").Rows(0)("L3") & "")
                Diligent_Evtelor(4) = Val(ds_Table.Tables("ckLeave").Rows(0)("L4") & "")
                Diligent_Evtelor(5) = Val(ds_Table.Tables("ckLeave").Rows(0)("L5") & "")
                Diligent_Evtelor(6) = Val(ds_Table.Tables("ckLeave").Rows(0)("L6") & "")
                Diligent_Evtelor(7) = Val(ds_Table.Tables("ckLeave").Rows(0)("L7") & "")
                Diligent_Evtelor(8) = Val(ds_Table.Tables("ckLeave").Rows(0)("L8") & "")
                Diligent_Evtelor(9) = Val(ds_Table.Tables("ckLeave").Rows(0)("L9") & "")
                Diligent_Evtelor(10) = Val(ds_Table.Tables("ckLeave").Rows(0)("L10") & "")
                Diligent_Evtelor(11) = Val(ds_Table.Tables("ckLeave").Rows(0)("L11") & "")
                Diligent_Evtelor(12) = Val(ds_Table.Tables("ckLeave").Rows(0)("L12") & "")
                Diligent_Evtelor(13) = Val(ds_Table.Tables("ckLeave").Rows(0)("L13") & "")
                Diligent_Evtelor(14) = Val(ds_Table.Tables("ckLeave").Rows(0)("L14") & "")
                Diligent_Evtelor(15) = Val(ds_Table.Tables("ckLeave").Rows(0)("L15") & "")
                Diligent_Evtelor(16) = Val(ds_Table.Tables("ckLeave").Rows(0)("L16") & "")
                Diligent_Evtelor(17) = Val(ds_Table.Tables("ckLeave").Rows(0)("L17") & "")
                Diligent_Evtelor(18) = Val(ds_Table.Tables("ckLeave").Rows(0)("L18") & "")
                Diligent_Evtelor(19) = Val(ds_Table.Tables("ckLeave").Rows(0)("L19") & "")
                Diligent_Evtelor(20) = Val(ds_Table.Tables("ckLeave").Rows(0)("L20") & "")
                Diligent_Evtelor(21) = Val(ds_Table.Tables("ckLeave").Rows(0)("L21") & "")
            End If
            ' L_ is the leave total graded against B1–B4. It is also stored as ToTal_Leave.
            Dim L_ As Integer = 0
            Dim ID(2) As Integer, Grad(2) As String
            ID(1) = 0 : Grad(1) = ""
            Dim rowID As New DataView(ds_Table.Tables("Diligent"))
            ' Without a matching rule row the block is skipped and the person keeps amount 0 with
            ' an empty grade, unless the overrides below set one.
            rowID.RowFilter = "ID_Diligent =" & Val(dr("ID_Diligent") & "")
            If rowID.Count > 0 Then
                For i = 1 To 20
                    ' The rule's ck_L1..ck_L20 flags choose which leave types count. For example,
                    ' with only ck_L1 and ck_L3 set and L1 = 2, L3 = 1, L_ becomes 3.
                    If rowID(0)("ck_L" & i) Then L_ += Diligent_Evtelor(i)
                Next
                Try
                    ' If ck_Absent is missing or DBNull the cast throws, the exception is
                    ' swallowed, and L21 is not added.
                    If rowID(0)("ck_Absent") Then L_ += Diligent_Evtelor(21)
                Catch ex As Exception
                End Try
                ' Late time (Late(2)) is added to the leave total, so late minutes count against
                ' the same B1–B4 limits.
                L_ += Late(2)
                ' The late-day count is banded as follows: up to B5 gives A, up to B6 gives B, up
                ' to B7 gives C, and above B8 gives D. These pay B9, B10, B11 and B12. A count
                ' above B7 but not above B8 matches no branch, so ID(1) stays 0 and Grad(1) stays
                ' "".
                If Late(1) <= Val(rowID(0)("Diligent_B5") & "") Then
                    ID(1) = Val(rowID(0)("Diligent_B9") & "")
                    Grad(1) = "A"
                ElseIf Late(1) <= Val(rowID(0)("Diligent_B6") & "") Then
                    ID(1) = Val(rowID(0)("Diligent_B10") & "")
                    Grad(1) = "B"
                ElseIf Late(1) <= Val(rowID(0)("Diligent_B7") & "") Then
                    ID(1) = Val(rowID(0)("Diligent_B11") & "")
                    Grad(1) = "C"
                ElseIf Late(1) > Val(rowID(0)("Diligent_B8") & "") Then
                    ID(1) = Val(rowID(0)("Diligent_B12") & "")
                    Grad(1) = "D"
                End If
                ' L_ is banded the same way with B1–B4, using the same B9–B12 amounts. The same
                ' gap between B3 and B4 leaves ID(2) at 0.
                If L_ <= Val(rowID(0)("Diligent_B1") & "") Then
                    ID(2) = Val(rowID(0)("Diligent_B9") & "")
                    Grad(2) = "A"
                ElseIf L_ <= Val(rowID(0)("Diligent_B2") & "") Then
                    ID(2) = Val(rowID(0)("Diligent_B10") & "")
                    Grad(2) = "B"
                ElseIf L_ <= Val(rowID(0)("Diligent_B3") & "") Then
                    ID(2) = Val(rowID(0)("Diligent_B11") & "")
                    Grad(2) = "C"
                ElseIf L_ > Val(rowID(0)("Diligent_B4") & "") Then
                    ID(2) = Val(rowID(0)("Diligent_B12") & "")
                    Grad(2) = "D"
                End If
                ' The lower amount wins, along with its grade. For example, late A = 500 and leave
                ' B = 300 gives 300 and "B". A leave total that fell in the gap gives 0 and "".
                If ID(2) < ID(1) Then
                    ID(1) = ID(2)
                    Grad(1) = Grad(2)
                End If
            End If
            ' A single absence day removes the allowance and the grade.
            If CDay_late > 0 Then
                ID(1) = 0 : Grad(1) = ""
            End If
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            ' Any non-deleted TAP_TimeInOut record in the range whose status has CkpayDiligent = 1
            ' sets grade "ล" with amount 0. The join matches ID_Card to PersonCode.
            sqlStr = "   and   TAP_TimeInOut.StatusDel=0   and TAM_StatusInout.CkpayDiligent=1 and (TAP_TimeInOut.DateI between '" & ConvertDate(Day(1)) & "' and '" & ConvertDate(Day(2)) & "') "
            sqlStr = " SELECT  TAM_StatusInout.CkpayDiligent FROM   TAM_StatusInout INNER JOIN TAP_TimeInOut ON  TAM_StatusInout.ID_SInout =  TAP_TimeInOut.ID_SInOut " & _
                    "INNER JOIN PNT_Person ON  TAP_TimeInOut.ID_Card =  PNT_Person.PersonCode  Where PNT_Person.Personid=" & dr("personID") & sqlStr
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                ID(1) = 0 : Grad(1) = "ล"
            End If
            ' CoutGrad starts at 1 and grows only when the compared period's row has the same
            ' grade.
            Grad_ck = "" : CoutGrad = 0
            CoutGrad = 1
            ' The comparison runs only when both MultiColumnCombo1 and ComboBox1 have text. The
            ' period is built from CalendarCombo1's year, MultiColumnCombo1's month and
            ' ComboBox1's period.
            If MultiColumnCombo1.Text <> "" And ComboBox1.Text <> "" Then
                Try
                    ds_Table.Tables("ckOld").Clear()
                Catch ex As Exception
                End Try
                sqlStr = "  SELECT      TAP_DiligentEvtelor.*  FROM   TAP_DiligentEvtelor  Where Y_ =" & CalendarCombo1.Value.Year & "  and  M_=" & MultiColumnCombo1.Value & " and  P_  =" & Val(ComboBox1.Text & "") & "  and  PersonID =" & dr("Personid")
                da_Table.GetDataset(ds_Table, sqlStr, "ckOld", False)
                If ds_Table.Tables("ckOld").Rows.Count > 0 Then
                    ' This compares against Grad(1) as it stands here, before the Ck_Day_Dec
                    ' override below can change it. For example, a compared grade "A" with
                    ' CoutGrad 2 and a new "A" gives 3.
                    If Trim(ds_Table.Tables("ckOld").Rows(0)("Grad_") & "") = Grad(1) Then CoutGrad = Val(ds_Table.Tables("ckOld").Rows(0)("CoutGrad") & "") + 1
                    ' Grad_ck keeps the compared row's grade whether or not it matches. It is
                    ' stored in OldGrad.
                    Grad_ck = Trim(ds_Table.Tables("ckOld").Rows(0)("Grad_") & "")
                End If
            End If
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            ' Any Ck_Day_Dec day overrides everything above with grade "อ" and amount 0.
            sqlStr = " and (Ck_Day_Dec=1 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(Day(1)) & "' and '" & ConvertDate(Day(2)) & "') "
            sqlStr = "SELECT  Count(WorkDay) as C1 From TAM_TimeDay Where Personid=" & dr("personID") & sqlStr
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then
                    ID(1) = 0 : Grad(1) = "อ"
                End If
            End If
            ' Each person's insert commits in its own transaction. An exception here is not
            ' caught, so rows already inserted for earlier persons stay, while the period's old
            ' rows are already deleted.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The 34 "?" placeholders are filled positionally by the 34 sqlParameter_Value calls
            ' below. These follow the column order: @p9–@p29 feed L1–L21, @p30 OldGrad, @p31
            ' CoutGrad, @p32 Grad_, @p33 ToTal_Leave and @p34 B_diligent.
            cmdsqlStr = " INSERT INTO  TAP_DiligentEvtelor(PersonID, Y_, M_, P_,Late_C ,Late_,Early_C,Early_,L1,L2,L3,L4,L5,L6,L7,L8,L9,L10,L11,L12,L13,L14,L15,L16,L17,L18,L19,L20,L21,OldGrad,CoutGrad,Grad_,ToTal_Leave,B_diligent  )  " & _
            " VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,? ) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", dr("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))
            cExecute.sqlParameter_Value("@p5", "I", Late(1))
            cExecute.sqlParameter_Value("@p6", "I", Late(2))
            cExecute.sqlParameter_Value("@p7", "I", Beforce(1))
            cExecute.sqlParameter_Value("@p8", "I", Beforce(2))
            For i = 1 To 21
                ' + binds tighter than &, so the name is "@p" & (8 + i); i = 1 gives "@p9" and i =
                ' 21 gives "@p29".
                cExecute.sqlParameter_Value("@p" & 8 + i, "I", Diligent_Evtelor(i))
            Next
            cExecute.sqlParameter_Value("@p30", "NV", Grad_ck)
            cExecute.sqlParameter_Value("@p31", "I", CoutGrad)
            cExecute.sqlParameter_Value("@p32", "NV", Grad(1))
            cExecute.sqlParameter_Value("@p33", "I", L_)
            cExecute.sqlParameter_Value("@p34", "F", ID(1))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
            ' Lets the form repaint the progress bar between persons.
            Application.DoEvents()
        Next
        ' Shown only after every person's row has been inserted, because a failed insert leaves
        ' the method through an exception first.
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    ''' <summary>
    ''' Loads the company's diligence rules. CallEvtelor picks each employee's rule row from this
    ''' table by ID_Diligent.
    ''' </summary>
    Sub Diligent()
        Try
            ' On the first call the table does not exist yet, so the exception is swallowed. On
            ' later calls the old rules are removed before the reload.
            ds_Table.Tables("Diligent").Clear()
        Catch ex As Exception
        End Try
        ' Every rule row of the login company is loaded. CallEvtelor then filters them in memory
        ' by ID_Diligent.
        sqlStr = "SELECT * FROM TAM_SetDiligent Where ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "Diligent", False)
    End Sub
End Class
