' Computes a per-person diligence amount for a chosen pay period and writes one TAP_DataChie row
' per person, using settings held in the form's text boxes. LoadConfig fills those boxes from the
' company's TAM_ConfigChie row, so CallSaHAThai (through Cal_Age and the SH boxes) and CallChi see
' the company's values only after it has run. Both calculation routines follow the same path. They
' load the persons not yet flagged in TAP_DataTime, delete existing TAP_DataChie rows for the same
' period, year and month, query each person's TAM_TimeDay records between ccb1 and ccb2, and
' insert a row. They share ds_Table, sqlStr, cmdsqlStr and cExecute with the rest of the form.
Partial Public Class frmIxreZo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Age-band variant: the base amount comes from years of service through Cal_Age. A percentage
    ''' deduction is then built from late and early counts plus summed absence and leave values, and
    ''' the result is stored per person with a note listing the affected days.
    ''' </summary>
    Public Sub CallSaHAThai()
        Dim obj_day(2) As DateTime   'date 1  , 2 ตัว
        Dim a_Work() As Double
        Dim max_cl(), i, j As Long
        Dim w, strSelect, sql As String
        Dim Salary, WDay, AbsenSA, Total As Double
        Dim Rd, Cm As DataRow
        Dim ck As Integer
        Dim str As String

        ' max_cl(0) holds the person count and max_cl(1) the running index; together they drive
        ' the progress bar. a_Work(1) to a_Work(6) hold late, early, absence, leave, deduction and
        ' total for the current person.
        ReDim max_cl(2)
        ReDim a_Work(11)
        str = ""
        obj_day(1) = ccb1.Value
        obj_day(2) = ccb2.Value
        ' On the first run the Person table may not exist in ds_Table yet, so Tables("Person")
        ' returns Nothing and Clear throws; the empty Catch lets that pass.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' The first assignment builds only the WHERE part, and the second wraps it into the full
        ' SELECT. This order matters because the second line reads sqlStr.
        sqlStr = LoginTime.L_Wh & " and ( TAP_DataTime.Ck_DiligentChi=0 or  TAP_DataTime.Ck_DiligentChi is null ) "
        sqlStr = LoginTime.sqlPersonName & " , PNT_Person.StartDate" & LoginTime.sqlForm & " INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID " & sqlStr & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        max_cl(0) = 0
        max_cl(1) = 0
        max_cl(2) = 0
        Me.XtraProgressBar1.BarValue = 0
        max_cl(0) = ds_Table.Tables("Person").Rows.Count
        cExecute = New connExecute("")
        ' The delete is committed before any insert, so rerunning the same period replaces its
        ' rows rather than adding duplicates.
        Try
            ' The ? placeholders are filled in the order the values are added: period, year, month
            ' here. If the delete fails it is rolled back and the sub stops before the loop.
            cmdsqlStr = "Delete TAP_DataChie  Where  Period_ =? and   Year_=? and Month_ =?  "
            cExecute.BeginTransaction()     'เริ่มทำรายการ
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "I", Val(ccmPeriod.Text & ""))
            cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        w = ""
        For Each Rd In ds_Table.Tables("Person").Rows   'รายการที่ ประมวลผล
            str = ""
            max_cl(1) = max_cl(1) + 1
            'CkBar
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Example: for the 3rd of 12 persons, Int(3 / 12 * 100) = 25.
                XtraProgressBar1.BarValue = Int(max_cl(1) / max_cl(0) * 100)
                XtraProgressBar1.TextBegin = Rd("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            ' Whole days from the start date to the end of the period, divided by 365, give
            ' fractional years; 730 days gives 2.0.
            WDay = DateDiff(DateInterval.Day, Rd("StartDate"), ccb2.Value.Date) / 365   'อายุงาน

            'Age 
            Salary = Cal_Age(WDay)
            a_Work(1) = 0   'ให้ค่า เริ่มต้น ที่ไม่มี

            ' The Try guards the first pass, when the ckLeave table does not exist yet and
            ' Tables("ckLeave") is Nothing.
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try
            a_Work(1) = 0   'ให้ค่า เริ่มต้น ที่ไม่มี
            w = " and (C_Late=1 )  and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(obj_day(1)) & "' and '" & M_Num.ConvertDate(obj_day(2)) & "') "
            ' sum(C_Late) over rows where C_Late = 1 gives the number of late days. With no
            ' matching rows the sum is NULL, which & "" and Val turn into 0.
            sqlStr = "SELECT sum(Late_TimeIn) as L1 ,sum(C_Late) as C1 From TAM_TimeDay Where Personid=" & Rd("personID") & w
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") > 0 Then
                    a_Work(1) = Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "")
                End If
            End If
            a_Work(2) = 0   'ให้ค่า เริ่มต้น ที่ไม่มี
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try
            a_Work(2) = 0   'ให้ค่า เริ่มต้น ที่ไม่มี
            w = " and (C_Beforce=1 )  and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(obj_day(1)) & "' and '" & M_Num.ConvertDate(obj_day(2)) & "')  "
            sqlStr = "SELECT sum(Beforce_TimeOut) as L1 ,sum(C_Beforce) as C1 From TAM_TimeDay Where Personid=" & Rd("personID") & w
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") > 0 Then
                    a_Work(2) = Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "")
                End If
            End If
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try
            ' Unlike the late and early queries, this one returns one row per absent day. It lets
            ' the loop both add the C_DayAbs_D values and collect the two-digit day numbers for
            ' the note.
            w = " and (C_DayAbs_D>0 )  and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(obj_day(1)) & "' and '" & M_Num.ConvertDate(obj_day(2)) & "') "
            sqlStr = "SELECT WorkDay , C_DayAbs_D  From TAM_TimeDay Where Personid=" & Rd("personID") & w
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            a_Work(3) = 0   'ให้ค่า เริ่มต้น ที่ไม่มี
            strSelect = ""
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                For Each Cm In ds_Table.Tables("ckLeave").Rows     'คำนวณ จน จบ
                    a_Work(3) = a_Work(3) + Val(Cm("C_DayAbs_D") & "")
                    If strSelect = "" Then
                        ' The first day is written without a leading comma, so "05,12" rather than
                        ' ",05,12".
                        strSelect = strSelect & Format(Cm("WorkDay"), "dd")
                    Else
                        strSelect = strSelect & "," & Format(Cm("WorkDay"), "dd")
                    End If
                Next
                If strSelect <> "" Then
                    str = str & "ขาดงาน(" & strSelect & ")"
                End If
            End If
            a_Work(4) = 0   'ให้ค่า เริ่มต้น ที่ไม่มี
            ' Leave types 2 through 20 are each queried separately. Every type with matching days
            ' adds its LeaveI + LeaveD values to a_Work(4) and its own "label(days)" part to the
            ' note.
            For ck = 2 To 20
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try
                w = "  and (LeaveI" & ck & " > 0 or LeaveD" & ck & " > 0 )  and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(obj_day(1)) & "' and '" & M_Num.ConvertDate(obj_day(2)) & "') "
                sqlStr = "SELECT WorkDay , LeaveI" & ck & "  + LeaveD" & ck & " as L     From TAM_TimeDay Where Personid=" & Rd("personID") & w
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                strSelect = ""
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    For Each Cm In ds_Table.Tables("ckLeave").Rows     'คำนวณ จน จบ
                        a_Work(4) = a_Work(4) + Val(Cm("L") & "")
                        If strSelect = "" Then
                            strSelect = strSelect & Format(Cm("WorkDay"), "dd")
                        Else
                            strSelect = strSelect & "," & Format(Cm("WorkDay"), "dd")
                        End If
                    Next
                    If strSelect <> "" Then
                        ' A comma is added only if the note already holds the absence part or an
                        ' earlier leave type.
                        If str = "" Then       'เช็ค หากว่าง
                            str = str & LoginTime.Leave(ck) & "(" & strSelect & ")"
                        Else
                            str = str & "," & LoginTime.Leave(ck) & "(" & strSelect & ")"
                        End If
                    End If
                End If
            Next
            ' Example: 2 late + 1 early with SH1 = 5 gives 15. If absence plus leave is 600, then
            ' 600 / 60 = 10; with SH2 = 8 and SH5 = 16 that falls in the lower band and adds SH4.
            ' At or above SH5 it adds SH6 instead. Below SH2 nothing is added.
            AbsenSA = (a_Work(1) + a_Work(2)) * Val(SH1.Text)
            If (a_Work(4) + a_Work(3)) / 60 >= Val(SH2.Text) And (a_Work(4) + a_Work(3)) / 60 < Val(SH5.Text) Then
                AbsenSA = AbsenSA + Val(SH4.Text)
            End If
            If (a_Work(4) + a_Work(3)) / 60 >= Val(SH5.Text) Then
                AbsenSA = AbsenSA + Val(SH6.Text)
            End If
            ' AbsenSA is used as a percentage of Salary, so it is capped at 100, which makes the
            ' deduction at most the full amount.
            If AbsenSA > 100 Then
                AbsenSA = 100
            End If
            cExecute = New connExecute("")
            Try
            cExecute.BeginTransaction()     'เริ่มทำรายการ

            ' The fourteen ? placeholders are bound by position, in the order the parameters are
            ' added below, so the column list and the sqlParameter_Value calls must stay in the
            ' same order.
            cmdsqlStr = " INSERT INTO TAP_DataChie(PersonID, Year_, Month_, Period_, Late , Early , Money_, Avg_ ,De_Money,fABsent,Note_,fL1,FL2,Total_) " & _
                " VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", Rd("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))

            ' Zero counts and amounts are stored as NULL rather than 0. Only Note_ (@p11) and
            ' Total_ (@p14) are always given a value.
            If Val(a_Work(1)) = 0 Then
                cExecute.sqlParameter_Value("@p5", "I", DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p5", "I", a_Work(1))
            End If

            If Val(a_Work(2)) = 0 Then
                cExecute.sqlParameter_Value("@p6", "F", DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p6", "I", a_Work(2))
            End If
            If Salary = 0 Then
                cExecute.sqlParameter_Value("@p7", "F", DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p7", "F", Salary)
            End If
            If WDay = 0 Then
                cExecute.sqlParameter_Value("@p8", "F", DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p8", "F", Format(WDay, CkDigi))
            End If
            If AbsenSA = 0 Then
                cExecute.sqlParameter_Value("@p9", "F", DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p9", "F", Format(AbsenSA, CkDigi))
            End If
            If Val(a_Work(3)) = 0 Then
                cExecute.sqlParameter_Value("@p10", "F", DBNull.Value)
            Else
                ' Absence and leave are stored divided by 60, the same scale the SH2/SH5
                ' thresholds are compared against above.
                cExecute.sqlParameter_Value("@p10", "F", Format(a_Work(3) / 60, CkDigi))
            End If

            cExecute.sqlParameter_Value("@p11", "NV", str)
            If Val(a_Work(4)) = 0 Then
                cExecute.sqlParameter_Value("@p12", "F", DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p12", "F", Format(a_Work(4) / 60, CkDigi))
            End If
            ' Example: Salary 1000 with AbsenSA 25 gives a deduction of 250 and a Total_ of 750.
            a_Work(5) = Salary * (AbsenSA / 100)
            If Val(a_Work(5)) = 0 Then
                cExecute.sqlParameter_Value("@p13", "F", DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p13", "F", Format(a_Work(5), CkDigi))
            End If
            a_Work(6) = Salary - Val(a_Work(5) & "")
            cExecute.sqlParameter_Value("@p14", "F", Format(a_Work(6), CkDigi))
            cExecute.Transaction()  'ดำเนิน
            cExecute.ExecuteNonQuery()
            cExecute.Commit()       'บันทึก
            Catch ex As Exception
                cExecute.Rollback()
                cExecute = Nothing
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            cExecute = Nothing
            ' Lets the form repaint the progress bar and text between persons.
            Application.DoEvents()
        Next
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Reads the company's TAM_ConfigChie row into the boxes Data_SaveEdit writes from: the twelve
    ''' "from,to,amount" bands, the incentive amounts, the leave numbers L1-L6 (SH1-SH6 under
    ''' TypeProcess 186). With no row one is inserted, so Data_SaveEdit has a row to update.
    ''' </summary>
    Sub LoadConfig()
        Try
            ds_Table.Tables("TAM_ConfigChie").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT   *  From TAM_ConfigChie  Where CompanyID= " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigChie", False)
        If ds_Table.Tables("TAM_ConfigChie").Rows.Count > 0 Then
            Dim R As DataRow = ds_Table.Tables("TAM_ConfigChie").Rows(0)
            Dim S() As TextBox = {TXTS1, TXTS2, TXTS3, TXTS4, TXTS5, TXTS6, TXTS7, TXTS8, TXTS9, TXTS10, TXTS11, TXTS12}
            Dim E() As TextBox = {TXTE1, TXTE2, TXTE3, TXTE4, TXTE5, TXTE6, TXTE7, TXTE8, TXTE9, TXTE10, TXTE11, TXTE12}
            Dim B() As TextBox = {TXTB1, TXTB2, TXTB3, TXTB4, TXTB5, TXTB6, TXTB7, TXTB8, TXTB9, TXTB10, TXTB11, TXTB12}
            For i As Integer = 1 To 12
                ' Appending ",," makes Split return at least three parts even when the field is
                ' NULL, empty or holds fewer than two commas. For example, "1,5" becomes "1,5,,"
                ' and leaves the amount box blank.
                Dim v() As String = (R("Config" & i) & ",,").Split(","c)
                S(i - 1).Text = v(0) : E(i - 1).Text = v(1) : B(i - 1).Text = v(2)
            Next
            txtDE.Text = R("ConfigMoneyDe") & ""
            TXTMoney.Text = R("ConfigMoney") & ""
            txtTop.Text = R("TopDeMoney") & ""
            ' Under TypeProcess 186 the L1-L6 columns feed the SH thresholds and amounts used by
            ' CallSaHAThai; otherwise they fill the leave-type boxes read by CallChi.
            Dim L() As TextBox = If(LoginTime.TypeProcess = 186, New TextBox() {SH1, SH2, SH3, SH4, SH5, SH6}, New TextBox() {L1, L2, L3, L4, L5, L6})
            For i As Integer = 1 To 6
                L(i - 1).Text = R("L" & i) & ""
            Next
        Else
            ' The inserted row holds only CompanyID, so the boxes stay as they were until values
            ' are saved.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO  TAM_ConfigChie(CompanyID)  VALUES(?) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Amount for WDay years of service: the B value of the first band whose from-to range
    ''' (TXTSn to TXTEn, both included) holds WDay; 0 when none does.
    ''' </summary>
    Function Cal_Age(ByVal WDay As Double) As Double
        Dim S() As TextBox = {TXTS1, TXTS2, TXTS3, TXTS4, TXTS5, TXTS6, TXTS7, TXTS8, TXTS9, TXTS10, TXTS11, TXTS12}
        Dim E() As TextBox = {TXTE1, TXTE2, TXTE3, TXTE4, TXTE5, TXTE6, TXTE7, TXTE8, TXTE9, TXTE10, TXTE11, TXTE12}
        Dim B() As TextBox = {TXTB1, TXTB2, TXTB3, TXTB4, TXTB5, TXTB6, TXTB7, TXTB8, TXTB9, TXTB10, TXTB11, TXTB12}
        ' Bands are tried in box order and the first match wins. With 0-1 → 500 and 1-3 → 800,
        ' WDay = 1.0 returns 500. Bands with a blank or zero amount are skipped, and a blank from
        ' or to box counts as 0.
        For i As Integer = 0 To 11
            If Val(B(i).Text) <> 0 AndAlso WDay >= Val(S(i).Text) AndAlso WDay <= Val(E(i).Text) Then Return Val(B(i).Text)
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Diligence incentive for the chosen period (ccb1 to ccb2), stored in TAP_DataChie under the
    ''' chosen year, month and period. Every late arrival, early leave, absent day and day of the
    ''' leave types set in L1-L6 counts once; each count takes txtDE off TXTMoney, at most txtTop.
    ''' </summary>
    Sub CallChi()
        Dim D1 As Date = ccb1.Value.Date, D2 As Date = ccb2.Value.Date
        ' The date filter is built once and appended to every per-person query below.
        Dim W As String = " and (TAM_TimeDay.WorkDay between '" & ConvertDate(D1) & "' and '" & ConvertDate(D2) & "') "
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        ' The same person selection and period delete as CallSaHAThai, so the two routines
        ' overwrite each other's TAP_DataChie rows for the same period.
        sqlStr = LoginTime.sqlPersonName & " , PNT_Person.StartDate" & LoginTime.sqlForm & " INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID " & _
                 LoginTime.L_Wh & " and ( TAP_DataTime.Ck_DiligentChi=0 or  TAP_DataTime.Ck_DiligentChi is null ) Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        cExecute = New connExecute("")
        Try
            cmdsqlStr = "Delete TAP_DataChie  Where  Period_ =? and   Year_=? and Month_ =?  "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "I", Val(ccmPeriod.Text & ""))
            cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Dim LeaveNo() As TextBox = {L1, L2, L3, L4, L5, L6}
        Dim n As Long = 0, nMax As Long = ds_Table.Tables("Person").Rows.Count
        XtraProgressBar1.BarValue = 0
        For Each Rd As DataRow In ds_Table.Tables("Person").Rows
            n += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(n / nMax * 100)
                XtraProgressBar1.TextBegin = Rd("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            ' An aggregate query without GROUP BY returns exactly one row, so Rows(0) exists even
            ' when no days match. The NULL sums then become 0 through & "" and Val.
            sqlStr = "SELECT sum(C_Late) as C1, sum(C_Beforce) as C2 From TAM_TimeDay Where Personid=" & Rd("PersonID") & W
            da_Table.GetDataset(ds_Table, sqlStr, "ckChi", False)
            Dim Late As Double = Val(ds_Table.Tables("ckChi").Rows(0)("C1") & "")
            Dim Early As Double = Val(ds_Table.Tables("ckChi").Rows(0)("C2") & "")
            ' Cleared after each read so the table holds no earlier result when the next query
            ' fills it.
            ds_Table.Tables("ckChi").Clear()
            ' Here absence is counted in days, one per matching row, rather than summed as in
            ' CallSaHAThai.
            sqlStr = "SELECT count(WorkDay) as C1 From TAM_TimeDay Where C_DayAbs_D>0 and Personid=" & Rd("PersonID") & W
            da_Table.GetDataset(ds_Table, sqlStr, "ckChi", False)
            Dim Absent As Double = Val(ds_Table.Tables("ckChi").Rows(0)("C1") & "")
            ds_Table.Tables("ckChi").Clear()
            Dim Leave As Double = 0
            Dim Note As String = ""
            For Each t As TextBox In LeaveNo
                Dim k As Integer = Val(t.Text)
                ' A blank or non-numeric box gives 0 and is skipped, as is any number outside
                ' 1-21, so only configured leave types are queried.
                If k < 1 Or k > 21 Then Continue For
                sqlStr = "SELECT count(WorkDay) as C1 From TAM_TimeDay Where (LeaveI" & k & " > 0 or LeaveD" & k & " > 0) and Personid=" & Rd("PersonID") & W
                da_Table.GetDataset(ds_Table, sqlStr, "ckChi", False)
                Dim c As Double = Val(ds_Table.Tables("ckChi").Rows(0)("C1") & "")
                ds_Table.Tables("ckChi").Clear()
                If c > 0 Then
                    Leave += c
                    ' The note lists each leave type with its day count, for example
                    ' "label(2),label(1)", with no leading comma.
                    Note &= If(Note = "", "", ",") & LoginTime.Leave(k) & "(" & c & ")"
                End If
            Next
            ' Example: 2 late + 1 early + 1 absent + 0 leave = 4 counts. At txtDE 100 that is 400,
            ' capped at txtTop 300. With TXTMoney 500 the Total is 200.
            Dim DeMoney As Double = (Late + Early + Absent + Leave) * Val(txtDE.Text)
            If DeMoney > Val(txtTop.Text) Then DeMoney = Val(txtTop.Text)
            Dim Total As Double = Val(TXTMoney.Text) - DeMoney
            ' Total never goes below 0, even when txtTop is blank (0 cap) or larger than TXTMoney.
            If Total < 0 Then Total = 0
            cExecute = New connExecute("")
            Try
            cExecute.BeginTransaction()
            ' Twelve placeholders bound by position in the order added below. Unlike CallSaHAThai,
            ' zero values are written as 0, not NULL.
            cmdsqlStr = " INSERT INTO TAP_DataChie(PersonID, Year_, Month_, Period_, Late , Early , Money_, De_Money, fABsent, fL1, Note_, Total_) VALUES(?,?,?,?,?,?,?,?,?,?,?,?) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", Rd("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))
            cExecute.sqlParameter_Value("@p5", "I", Late)
            cExecute.sqlParameter_Value("@p6", "I", Early)
            cExecute.sqlParameter_Value("@p7", "F", Val(TXTMoney.Text))
            cExecute.sqlParameter_Value("@p8", "F", DeMoney)
            cExecute.sqlParameter_Value("@p9", "F", Absent)
            cExecute.sqlParameter_Value("@p10", "F", Leave)
            cExecute.sqlParameter_Value("@p11", "NV", Note)
            cExecute.sqlParameter_Value("@p12", "F", Total)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                cExecute = Nothing
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            cExecute = Nothing
            Application.DoEvents()
        Next
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
