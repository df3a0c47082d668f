' Turns one employee's daily time records into period totals and writes them to the timesheet,
' job-work and payroll-amount tables. CountShutDown and each Cal_ method pick a date window from
' the employee's salary type, sum TAM_TimeDay columns over it and overwrite Tmp columns of the
' matching TAP_TimeSheet row. The Cal_ methods then post those sums as income codes through
' insertPRT_AMount. They all read shared class state (drEmp, TmpPersonID, tmpPeriod, _PeriodID and
' the DateM/DateD ranges), so that state must describe the current employee and period before any
' of them runs. Queries reuse the shared ds_Table and da_Table under fixed table names, and every
' write opens its own connExecute, binds ? parameters in order, executes and commits.
Option Compare Text
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Partial Public Class C_Process_Month

    ''' <summary>
    ''' Writes one GRP_JobWork row per call, and nothing here looks for an existing row first. Per
    ''' the binding below, O1–O5 go to DEL1–DEL5, WH to DEL6, WHP to Total_percen and O1P–O5P to
    ''' ADD1–ADD5. POINT1–POINT6 get O1–O5 and WH written as hours:minutes text.
    ''' </summary>
    Sub InsertJOB(ByVal PersonID As Double, ByVal JobID As Double, ByVal Year_ As Integer, ByVal Month_ As Integer, ByVal Period_ As Integer, ByVal WH As Double, ByVal WHP As Double, ByVal O1 As Double, ByVal O1P As Double, ByVal O2 As Double, ByVal O2P As Double, ByVal O3 As Double, ByVal O3P As Double, ByVal O4 As Double, ByVal O4P As Double, ByVal O5 As Double, ByVal O5P As Double)
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' The statement lists 25 columns but has only 24 placeholders, because Cmb6ID is the
        ' literal 0. The parameters below are added p1 to p24 in the same order as the ? marks,
        ' which are filled by position, so reordering either side shifts every later value into
        ' the wrong column.
        cmdsqlStr = " INSERT INTO GRP_JobWork( PersonID,Year,Month,Period,JobID,CompanyID,Cmb6ID ,DEL1,DEL2,DEL3,DEL4,DEL5,DEL6,Total_percen ,ADD1,ADD2,ADD3,ADD4,ADD5,POINT1,POINT2,POINT3,POINT4,POINT5,POINT6)  VALUES(?,?,?,?,?,?,0,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,? ) "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NM", PersonID)
        cExecute.sqlParameter_Value("@p2", "I", Year_)
        cExecute.sqlParameter_Value("@p3", "I", Month_)
        cExecute.sqlParameter_Value("@p4", "I", Period_)
        cExecute.sqlParameter_Value("@p5", "NM", JobID)
        ' CompanyID is stored as 0 from this method.
        cExecute.sqlParameter_Value("@p6", "NM", 0)
        cExecute.sqlParameter_Value("@p7", "F", O1)
        cExecute.sqlParameter_Value("@p8", "F", O2)
        cExecute.sqlParameter_Value("@p9", "F", O3)
        cExecute.sqlParameter_Value("@p10", "F", O4)
        cExecute.sqlParameter_Value("@p11", "F", O5)
        cExecute.sqlParameter_Value("@p12", "F", WH)
        cExecute.sqlParameter_Value("@p13", "F", WHP)
        cExecute.sqlParameter_Value("@p14", "F", O1P)
        cExecute.sqlParameter_Value("@p15", "F", O2P)
        cExecute.sqlParameter_Value("@p16", "F", O3P)
        cExecute.sqlParameter_Value("@p17", "F", O4P)
        cExecute.sqlParameter_Value("@p18", "F", O5P)

        Dim hmText As String
        ' Integer division and Mod split a minute count into h:mm text, so O1 = 125 gives 2 and 5,
        ' written "2:05". The \ operator first rounds a Double to a whole number, so 90.6 gives
        ' hours 1 and a minutes part of 30.6, which formats to "31".
        hmText = (O1 \ 60) & ":" & Format(O1 Mod 60, "00")
        cExecute.sqlParameter_Value("@p19", "NV", hmText)
        hmText = (O2 \ 60) & ":" & Format(O2 Mod 60, "00")
        cExecute.sqlParameter_Value("@p20", "NV", hmText)
        hmText = (O3 \ 60) & ":" & Format(O3 Mod 60, "00")
        cExecute.sqlParameter_Value("@p21", "NV", hmText)
        hmText = (O4 \ 60) & ":" & Format(O4 Mod 60, "00")
        cExecute.sqlParameter_Value("@p22", "NV", hmText)
        hmText = (O5 \ 60) & ":" & Format(O5 Mod 60, "00")
        cExecute.sqlParameter_Value("@p23", "NV", hmText)
        ' POINT6 gets the WH total in the same h:mm form, while DEL6 holds its raw number.
        hmText = (WH \ 60) & ":" & Format(WH Mod 60, "00")
        cExecute.sqlParameter_Value("@p24", "NV", hmText)
        ' Transaction() comes after all parameters are bound and before ExecuteNonQuery, the order
        ' every write in this file follows, and the commit makes the insert permanent before the
        ' reference is dropped.
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        cExecute = Nothing
    End Sub
    ''' <summary>
    ''' Stores the employee's summed tmp_1 for the period in TAP_TimeSheet.Tmp1 and posts nothing to
    ''' payroll. Unlike the Cal_ methods, it runs without the PRT_DataPay check.
    ''' </summary>
    Public Sub CountShutDown()
        Dim D1, D2 As Date
        ' Monthly-paid staff ("M") use the DateM window and all others use DateD. Option Compare
        ' Text makes this test case-insensitive, so "m" also selects DateM.
        If drEmp("TypeProcessSalary") = "M" Then
            D1 = DateM(1)
            D2 = DateM(2)
        Else
            D1 = DateD(1)
            D2 = DateD(2)
        End If

        Dim ShutDown As Double = 0
        ' Empties rows left in the shared "Tmp" table by an earlier call before it is refilled.
        ' The swallowed exception covers the first call, when Tables("Tmp") returns Nothing.
        Try : ds_Table.Tables("Tmp").Clear() : Catch ex As Exception : End Try
        ' Between includes both ends, so the days D1 and D2 are both counted. Both dates go
        ' through ConvertDate and are embedded as quoted text.
        sqlStr = " SELECT   Sum(TAM_TimeDay.tmp_1)  as T1    FROM  TAM_TimeDay   WHERE   TAM_TimeDay.PersonID=" & TmpPersonID & _
                  "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(D1) & "' AND '" & ConvertDate(D2) & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp")
        ' A SUM over no matching days still returns one row, with a null T1. Appending "" turns
        ' the null into an empty string and Val("") yields 0, so ShutDown stays 0 instead of
        ' failing.
        If ds_Table.Tables("Tmp").Rows.Count > 0 Then
            ShutDown = Val(ds_Table.Tables("Tmp").Rows(0)("T1") & "")
        End If

        cExecute = New connExecute("")
        cExecute.BeginTransaction()

        ' Only the row matching the person and all four period keys (year, month, period, status
        ' type) changes, and if no such row exists the update changes nothing.
        cmdsqlStr = " Update TAP_TimeSheet   set Tmp1=?  Where    PersonID =? and  TSYear=? and TSMonth=? and  TSPeriod=? and  StatusType =? "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "F", ShutDown) 'จำนวนครั้ง
        cExecute.sqlParameter_Value("@p2", "NM", TmpPersonID)
        cExecute.sqlParameter_Value("@p3", "NV", _PeriodID.TSYear)
        cExecute.sqlParameter_Value("@p4", "NV", _PeriodID.TSMonth)
        cExecute.sqlParameter_Value("@p5", "NV", _PeriodID.TSPeriod)
        cExecute.sqlParameter_Value("@p6", "NV", _PeriodID.StatusType)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

    End Sub
    ''' <summary>
    ''' Runs only for employees that PRT_DataPay flags for the current period. It sums tmp_1 and
    ''' tmp_2 over the window, stores them in Tmp1 and Tmp2 with Tmp3–Tmp8 set to zero, and posts
    ''' them as income codes IN-OUT1 and IN-OUT2.
    ''' </summary>
    Public Sub Cal_Dec_Ixlenor()
        Dim D1, D2 As Date
        Try : ds_Table.Tables("PRT_DataPay").Clear() : Catch ex As Exception : End Try
        sqlStr = " SELECT PersonID "
        ' The flag column name is built from tmpPeriod, so tmpPeriod "02" gives Val 2 and the
        ' column Period2. The query asks whether that column holds 1 for this person.
        sqlStr &= " FROM  PRT_DataPay    WHERE   Period" & Val(tmpPeriod) & " = 1 and  PersonID=" & TmpPersonID
        da_Table.GetDataset(ds_Table, sqlStr, "PRT_DataPay")
        ' With no flagged row, the method returns before touching the timesheet or payroll
        ' amounts.
        If ds_Table.Tables("PRT_DataPay").Rows.Count <= 0 Then Exit Sub
        If drEmp("TypeProcessSalary") = "M" Then
            D1 = DateM(1)
            D2 = DateM(2)
        Else
            D1 = DateD(1)
            D2 = DateD(2)
        End If

        ' val_tmp has slots 0 to 11, but only slots 1 and 2 are used here. Both start at 0, so an
        ' empty result posts zeros.
        Dim val_tmp(11) As Double
        val_tmp(1) = 0
        Try : ds_Table.Tables("tmp_1").Clear() : Catch ex As Exception : End Try
        sqlStr = " SELECT   Sum(TAM_TimeDay.tmp_1)  as T1 ,Sum(TAM_TimeDay.tmp_2)  as T2  FROM  TAM_TimeDay   WHERE   TAM_TimeDay.PersonID=" & TmpPersonID & _
                 "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(D1) & "' AND '" & ConvertDate(D2) & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "tmp_1")
        If ds_Table.Tables("tmp_1").Rows.Count > 0 Then
            ' No days in the window gives T1 and T2 of 0, by the same null-to-zero path as in
            ' CountShutDown.
            val_tmp(1) = Val(ds_Table.Tables("tmp_1").Rows(0)("T1") & "")
            val_tmp(2) = Val(ds_Table.Tables("tmp_1").Rows(0)("T2") & "")
        End If

        cExecute = New connExecute("")
        cExecute.BeginTransaction()

        ' All eight Tmp columns are written, so whatever Tmp3–Tmp8 held on this timesheet row is
        ' replaced with zeros.
        cmdsqlStr = " Update TAP_TimeSheet   set Tmp1=?,Tmp2=?,Tmp3=? ,Tmp4=? ,Tmp5=? ,Tmp6=? ,Tmp7=? ,Tmp8=?  Where    PersonID =? and  TSYear=? and TSMonth=? and  TSPeriod=? and  StatusType =? "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "F", val_tmp(1))
        cExecute.sqlParameter_Value("@p2", "F", val_tmp(2))
        cExecute.sqlParameter_Value("@p3", "F", 0)
        cExecute.sqlParameter_Value("@p4", "F", 0)
        cExecute.sqlParameter_Value("@p5", "F", 0)
        cExecute.sqlParameter_Value("@p6", "F", 0)
        cExecute.sqlParameter_Value("@p7", "F", 0)
        cExecute.sqlParameter_Value("@p8", "F", 0)
        cExecute.sqlParameter_Value("@p9", "NM", TmpPersonID)
        cExecute.sqlParameter_Value("@p10", "NV", _PeriodID.TSYear)
        cExecute.sqlParameter_Value("@p11", "NV", _PeriodID.TSMonth)
        cExecute.sqlParameter_Value("@p12", "NV", _PeriodID.TSPeriod)
        cExecute.sqlParameter_Value("@p13", "NV", _PeriodID.StatusType)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        '*****************  OTรวม   IN-OUT1 
        '*****************  OTรวม   IN-OUT2
        Dim payPeriod As String = _PeriodID.TSPeriod.PadLeft(2, "0")
        ' Period and month are padded to two digits (period 3 becomes "03") so that
        ' insertPRT_AMount looks up and writes PRT_Amount keys in one text form. The year is
        ' passed unpadded.
        Dim payMonth As String = _PeriodID.TSMonth.PadLeft(2, "0")
        Dim payYear As String = _PeriodID.TSYear
        ' Each code is posted separately. A zero total can overwrite an existing amount with 0 but
        ' never creates a new row.
        insertPRT_AMount("IN-OUT1", val_tmp(1), TmpPersonID, payPeriod, payMonth, payYear)
        insertPRT_AMount("IN-OUT2", val_tmp(2), TmpPersonID, payPeriod, payMonth, payYear)
    End Sub

    ''' <summary>
    ''' Uses the same gate and window as Cal_Dec_Ixlenor, but sums tmp_1 through tmp_8 into slots 4
    ''' to 11. It writes them to Tmp1–Tmp8 in that order and posts them as codes SP4 through SP11.
    ''' </summary>
    Public Sub Cal_SP4_10()
        Dim D1, D2 As Date
        Try : ds_Table.Tables("PRT_DataPay").Clear() : Catch ex As Exception : End Try
        sqlStr = " SELECT PersonID "
        sqlStr &= " FROM  PRT_DataPay    WHERE   Period" & Val(tmpPeriod) & " = 1 and  PersonID=" & TmpPersonID
        da_Table.GetDataset(ds_Table, sqlStr, "PRT_DataPay")
        If ds_Table.Tables("PRT_DataPay").Rows.Count <= 0 Then Exit Sub
        If drEmp("TypeProcessSalary") = "M" Then
            D1 = DateM(1)
            D2 = DateM(2)
        Else
            D1 = DateD(1)
            D2 = DateD(2)
        End If

        Dim val_tmp(11) As Double
        val_tmp(4) = 0
        val_tmp(5) = 0
        val_tmp(6) = 0
        val_tmp(7) = 0
        val_tmp(8) = 0
        val_tmp(9) = 0
        val_tmp(10) = 0
        val_tmp(11) = 0
        Try : ds_Table.Tables("SP4_10").Clear() : Catch ex As Exception : End Try
        ' Aliases T4–T11 match slots 4–11: tmp_1 goes into val_tmp(4) and so on, up to tmp_8 into
        ' val_tmp(11). This keeps slot n paired with code SPn when posting.
        sqlStr = " SELECT   Sum(TAM_TimeDay.tmp_1)  as T4 , Sum(TAM_TimeDay.tmp_2)  as T5 , Sum(TAM_TimeDay.tmp_3)  as T6 , Sum(TAM_TimeDay.tmp_4)  as T7, Sum(TAM_TimeDay.tmp_5)  as T8, Sum(TAM_TimeDay.tmp_6)  as T9 , Sum(TAM_TimeDay.tmp_7)  as T10  , Sum(TAM_TimeDay.tmp_8)  as T11   FROM  TAM_TimeDay   WHERE   TAM_TimeDay.PersonID=" & TmpPersonID & _
                 "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(D1) & "' AND '" & ConvertDate(D2) & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "SP4_10")
        If ds_Table.Tables("SP4_10").Rows.Count > 0 Then
            val_tmp(4) = Val(ds_Table.Tables("SP4_10").Rows(0)("T4") & "")
            val_tmp(5) = Val(ds_Table.Tables("SP4_10").Rows(0)("T5") & "")
            val_tmp(6) = Val(ds_Table.Tables("SP4_10").Rows(0)("T6") & "")
            val_tmp(7) = Val(ds_Table.Tables("SP4_10").Rows(0)("T7") & "")
            val_tmp(8) = Val(ds_Table.Tables("SP4_10").Rows(0)("T8") & "")
            val_tmp(9) = Val(ds_Table.Tables("SP4_10").Rows(0)("T9") & "")
            val_tmp(10) = Val(ds_Table.Tables("SP4_10").Rows(0)("T10") & "")
            val_tmp(11) = Val(ds_Table.Tables("SP4_10").Rows(0)("T11") & "")
        End If

        cExecute = New connExecute("")
        cExecute.BeginTransaction()

        cmdsqlStr = " Update TAP_TimeSheet   set Tmp1=?,Tmp2=?,Tmp3=? ,Tmp4=? ,Tmp5=? ,Tmp6=? ,Tmp7=? ,Tmp8=?  Where    PersonID =? and  TSYear=? and TSMonth=? and  TSPeriod=? and  StatusType =? "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        ' Slot 4 is written to Tmp1, so each Tmp column holds the sum of the tmp_ column with the
        ' same number.
        cExecute.sqlParameter_Value("@p1", "F", val_tmp(4))
        cExecute.sqlParameter_Value("@p2", "F", val_tmp(5))
        cExecute.sqlParameter_Value("@p3", "F", val_tmp(6))
        cExecute.sqlParameter_Value("@p4", "F", val_tmp(7))
        cExecute.sqlParameter_Value("@p5", "F", val_tmp(8))
        cExecute.sqlParameter_Value("@p6", "F", val_tmp(9))
        cExecute.sqlParameter_Value("@p7", "F", val_tmp(10))
        cExecute.sqlParameter_Value("@p8", "F", val_tmp(11))
        cExecute.sqlParameter_Value("@p9", "NM", TmpPersonID)
        cExecute.sqlParameter_Value("@p10", "NV", _PeriodID.TSYear)
        cExecute.sqlParameter_Value("@p11", "NV", _PeriodID.TSMonth)
        cExecute.sqlParameter_Value("@p12", "NV", _PeriodID.TSPeriod)
        cExecute.sqlParameter_Value("@p13", "NV", _PeriodID.StatusType)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        '*****************  OTรวม   SP4
        '*****************  OTรวม   SP5
        '*****************  OTรวม   SP6
        '*****************  OTรวม   SP7
        '*****************  OTรวม   SP8
        '*****************  OTรวม   SP9
        '*****************  OTรวม   SP10
        '*****************  OTรวม   SP11
        Dim payPeriod As String = _PeriodID.TSPeriod.PadLeft(2, "0")
        Dim payMonth As String = _PeriodID.TSMonth.PadLeft(2, "0")
        Dim payYear As String = _PeriodID.TSYear
        ' Eight separate postings, each a config lookup plus an update or insert. A code missing
        ' from PR_ConfigIncome for the login company is skipped without error.
        insertPRT_AMount("SP4", val_tmp(4), TmpPersonID, payPeriod, payMonth, payYear)
        insertPRT_AMount("SP5", val_tmp(5), TmpPersonID, payPeriod, payMonth, payYear)
        insertPRT_AMount("SP6", val_tmp(6), TmpPersonID, payPeriod, payMonth, payYear)
        insertPRT_AMount("SP7", val_tmp(7), TmpPersonID, payPeriod, payMonth, payYear)
        insertPRT_AMount("SP8", val_tmp(8), TmpPersonID, payPeriod, payMonth, payYear)
        insertPRT_AMount("SP9", val_tmp(9), TmpPersonID, payPeriod, payMonth, payYear)
        insertPRT_AMount("SP10", val_tmp(10), TmpPersonID, payPeriod, payMonth, payYear)
        insertPRT_AMount("SP11", val_tmp(11), TmpPersonID, payPeriod, payMonth, payYear)

    End Sub

    ''' <summary>
    ''' Uses the same gate and window, but sums only tmp_4. It writes that total to Tmp1 with
    ''' Tmp2–Tmp8 set to zero and posts it as code CPF.
    ''' </summary>
    Public Sub Cal_Dec_SeldeTro()
        Dim D1, D2 As Date
        Try : ds_Table.Tables("PRT_DataPay").Clear() : Catch ex As Exception : End Try
        sqlStr = " SELECT PersonID "
        sqlStr &= " FROM  PRT_DataPay    WHERE   Period" & Val(tmpPeriod) & " = 1 and  PersonID=" & TmpPersonID
        da_Table.GetDataset(ds_Table, sqlStr, "PRT_DataPay")
        If ds_Table.Tables("PRT_DataPay").Rows.Count <= 0 Then Exit Sub
        If drEmp("TypeProcessSalary") = "M" Then
            D1 = DateM(1)
            D2 = DateM(2)
        Else
            D1 = DateD(1)
            D2 = DateD(2)
        End If

        Dim val_SP(11) As Double
        val_SP(4) = 0
        ' Cal_SP4_10 also fills the "SP4_10" table name, so it is cleared first to leave only this
        ' query's row at Rows(0).
        Try : ds_Table.Tables("SP4_10").Clear() : Catch ex As Exception : End Try
        sqlStr = " SELECT   Sum(TAM_TimeDay.tmp_4)  as T4   FROM  TAM_TimeDay   WHERE   TAM_TimeDay.PersonID=" & TmpPersonID & _
                 "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(D1) & "' AND '" & ConvertDate(D2) & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "SP4_10")
        If ds_Table.Tables("SP4_10").Rows.Count > 0 Then
            val_SP(4) = Val(ds_Table.Tables("SP4_10").Rows(0)("T4") & "")
        End If
        cExecute = New connExecute("")
        cExecute.BeginTransaction()

        cmdsqlStr = " Update TAP_TimeSheet   set Tmp1=?,Tmp2=?,Tmp3=? ,Tmp4=? ,Tmp5=? ,Tmp6=? ,Tmp7=? ,Tmp8=?  Where    PersonID =? and  TSYear=? and TSMonth=? and  TSPeriod=? and  StatusType =? "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        ' The tmp_4 total goes into Tmp1, not Tmp4.
        cExecute.sqlParameter_Value("@p1", "F", val_SP(4))
        cExecute.sqlParameter_Value("@p2", "F", 0)
        cExecute.sqlParameter_Value("@p3", "F", 0)
        cExecute.sqlParameter_Value("@p4", "F", 0)
        cExecute.sqlParameter_Value("@p5", "F", 0)
        cExecute.sqlParameter_Value("@p6", "F", 0)
        cExecute.sqlParameter_Value("@p7", "F", 0)
        cExecute.sqlParameter_Value("@p8", "F", 0)
        cExecute.sqlParameter_Value("@p9", "NM", TmpPersonID)
        cExecute.sqlParameter_Value("@p10", "NV", _PeriodID.TSYear)
        cExecute.sqlParameter_Value("@p11", "NV", _PeriodID.TSMonth)
        cExecute.sqlParameter_Value("@p12", "NV", _PeriodID.TSPeriod)
        cExecute.sqlParameter_Value("@p13", "NV", _PeriodID.StatusType)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        Dim payPeriod As String = _PeriodID.TSPeriod.PadLeft(2, "0")
        Dim payMonth As String = _PeriodID.TSMonth.PadLeft(2, "0")
        Dim payYear As String = _PeriodID.TSYear
        insertPRT_AMount("CPF", val_SP(4), TmpPersonID, payPeriod, payMonth, payYear)

    End Sub

    ''' <summary>
    ''' Posts AMount for one person, income code and period into PRT_AMount as an upsert. It
    ''' resolves the code to IncomeAuto for the login company, then updates the row if one matches
    ''' all keys and otherwise inserts only a positive AMount. No value is assigned to the result,
    ''' and the callers here ignore it.
    ''' </summary>
    Function insertPRT_AMount(ByVal IncomeCode As String, ByVal AMount As Double, ByVal PersonID As Double, ByVal W_P As String, ByVal W_M As String, ByVal W_Y As String) As Object

        '========หา IncomeAuto จาก IncomeCode=====================
        Dim IncomeAuto As Single
        Try : ds_Table.Tables("ck").Clear() : Reset() : Catch ex As Exception : End Try
        ' IncomeCode and ID_Company are embedded in the text, and if the config holds several
        ' matches the first row returned is used.
        sqlStr = "select  IncomeAuto  From PR_ConfigIncome Where   IncomeCode ='" & IncomeCode & "' and  ID_Company =" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "ck")
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            ' IncomeAuto is declared Single, so the stored value is converted on assignment.
            IncomeAuto = ds_Table.Tables("ck").Rows(0)("IncomeAuto")
        Else
            ' An unknown income code ends the call with nothing written.
            Exit Function
        End If

        Try : ds_Table.Tables("ck").Clear() : Reset() : Catch ex As Exception : End Try
        ' IncomeAuto is compared as quoted text, so 7 becomes '7'. W_P, W_M and W_Y must use the
        ' same padded form the rows were written with, or an existing row is missed and a second
        ' one may be inserted.
        sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & W_P & "'  and AmountMonth='" & W_M & "' and AmountYear='" & W_Y & "' and IncomeAuto='" & IncomeAuto & "' and personID=" & PersonID
        da_Table.GetDataset(ds_Table, sqlStr, "ck")
        ' An existing row is updated whatever AMount is, including 0 or negative, so a total that
        ' has dropped to zero replaces the earlier amount.
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " Update PRT_AMount set Amountmoney=?" & _
                    "   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' The amount is formatted with the CkDigi pattern before binding, so the stored value
            ' has whatever precision that pattern gives.
            cExecute.sqlParameter_Value("@p1", "DO", Format(AMount, CkDigi))
            cExecute.sqlParameter_Value("@p2", "NV", W_P)
            cExecute.sqlParameter_Value("@p3", "NV", W_M)
            cExecute.sqlParameter_Value("@p4", "NV", W_Y)
            cExecute.sqlParameter_Value("@p5", "NV", IncomeAuto)
            cExecute.sqlParameter_Value("@p6", "NM", PersonID)
            cExecute.Transaction()

            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        Else
            ' New rows are created only for positive amounts, so a 0 or negative total with no
            ' existing row leaves PRT_AMount untouched.
            If AMount > 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", PersonID)
                cExecute.sqlParameter_Value("@p2", "NV", W_P)
                cExecute.sqlParameter_Value("@p3", "NV", W_M)
                cExecute.sqlParameter_Value("@p4", "NV", W_Y)
                cExecute.sqlParameter_Value("@p5", "NV", IncomeAuto)
                cExecute.sqlParameter_Value("@p6", "DO", Format(AMount, CkDigi))

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns the employee's VelnoRio_Food value plus the Special4 total over the salary-type
    ''' window, and writes nothing.
    ''' </summary>
    Function CaldalveZaSP4() As Double
        Try
            ' The total starts from the employee's VelnoRio_Food value and adds the summed Special4.
            ' For example, 500 plus 120 gives 620.
            Dim Total_chai As Double = Val(drEmp("VelnoRio_Food"))
            ' This uses the same "M" test as the other methods, and only the date window differs
            ' between the two queries.
            If drEmp("TypeProcessSalary") = "M" Then
                sqlStr = "  SELECT  sum(Special4) as s4 FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                                 "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DateM(1)) & "' AND '" & ConvertDate(DateM(2)) & "'  "
            Else
                sqlStr = "  SELECT  sum(Special4) as s4 FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                               "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DateD(1)) & "' AND '" & ConvertDate(DateD(2)) & "'  "
            End If
            Try : ds_Table.Tables("Sp4").Clear() : Catch ex As Exception : End Try
            da_Table.GetDataset(ds_Table, sqlStr, "Sp4")
            ' If no days fall in the window, the SUM is null and adds 0, so the result is just the
            ' VelnoRio_Food value.
            If ds_Table.Tables("Sp4").Rows.Count > 0 Then
                ' The row is read with "S4" while the alias is s4. DataTable column lookup falls
                ' back to a case-insensitive match, so this finds the alias.
                Total_chai = Total_chai + Val(ds_Table.Tables("Sp4").Rows(0)("S4") & "")
            End If
            Return Total_chai
        Catch ex As Exception
            ' Any error is passed on to the caller.
            Throw
        End Try
    End Function

End Class
