' Builds a per-group, per-day count of employees on each shift code and stores the results in the
' Tmp_SumShift table, showing progress on the form as it goes. CountShift first loads the
' company's shifts and converts each shift's length to minutes. It then walks every selected
' employee, loads that month's work and shift-template rows, and hands per-day totals to SaveData.
' After that it reads the distinct group codes and, for each group, flags its members in
' Tmp_Shift. For every shift code those members use, it stores one Tmp_SumShift row of daily head
' counts. Both temp tables are emptied at the start, so each run replaces the previous results.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Windows.Forms
Imports System.Drawing.Text

Partial Public Class FrmReport2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' GroupOrderby4 is a comma-separated list of SQL column expressions that defines a reporting
    ''' group. The method reads ds_Table, da_Table, LoginTime and the form controls, and writes to
    ''' Tmp_Shift and Tmp_SumShift through ModulClass.cExecute.
    ''' </summary>
    Public Sub CountShift(ByVal GroupOrderby1 As String, ByVal GroupOrderby4 As String)
        Dim R2 As System.Data.DataRow
        Dim R3 As System.Data.DataRow
        Dim findrow() As System.Data.DataRow

        Dim dt_Shift As New System.Data.DataTable
        Dim CoutShift(2) As Int64
        Dim i As Integer
        Try
            ' A DataTableCollection returns Nothing for a table that has not been loaded yet, so
            ' Clear throws on the first call and the empty Catch lets it continue. The same
            ' pattern is used for every cached table below.
            ds_Table.Tables("TAM_Shift").Clear()
        Catch ex As Exception
        End Try

        Dim WhCompany As String
        ' When CheckBox10 is ticked, the alternate WHERE text from LoginTime replaces the default
        ' one as the person filter for the DataTime query.
        If CheckBox10.Checked Then
            WhCompany = LoginTime.L_Wh_NoResig
        Else
            WhCompany = LoginTime.L_Wh
        End If

        ModulClass.sqlStr = "SELECT * FROM TAM_Shift Where ID_Company = " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "TAM_Shift", False)
        Try
            ' Clear removes rows but keeps columns, so on later calls ToTalH already exists and
            ' Add throws a duplicate-name error, which is swallowed.
            ds_Table.Tables("TAM_Shift").Columns.Add(New System.Data.DataColumn("ToTalH", GetType(Double)))
        Catch ex As Exception

        End Try


        '----------total Hour Shift-----------------------
        For Each R3 In ds_Table.Tables("TAM_Shift").Rows
            Dim hourMinute() As String
            Try
                ' A DBNull value cannot be split, so the shift length falls back to "0:0".
                hourMinute = R3("Total_TimeinShift").Split(":")
            Catch ex As Exception
                hourMinute = "0:0".Split(":")
            End Try

            Try

                ' Stores the shift length in minutes. For example, "8:30" gives 8*60+30 = 510. A
                ' value without a colon such as "8" has no second element, so the index throws and
                ' the result is 0.
                R3("ToTalH") = Val(hourMinute(0) & "") * 60 + Val(hourMinute(1))
            Catch ex As Exception
                R3("ToTalH") = 0
            End Try

        Next
        Dim CkTypeProcessSalary As String
        ' These extra filter fragments are appended after WhCompany, so each must begin with its
        ' own AND or be empty.
        CkTypeProcessSalary = _Wh() & empType()
        '----------------------------------------------
        Try
            ds_Table.Tables("DataTime").Clear()
        Catch ex As Exception
        End Try

        ' LoginTime.sqlForm supplies the text between the select list and the join, so it has to
        ' name PNT_Person. Each result row is one employee with their shift template and optional
        ' per-user hours.
        ModulClass.sqlStr = "Select PNT_Person.TypeProcessSalary, PNT_Person.PersonID,PNT_Person.CMB1ID,PNT_Person.CMb2ID, PNT_Person.CMb3ID, PNT_Person.CMb4ID, PNT_Person.CMb5ID, PNT_Person.CMb6ID,  " & _
                               " TAP_DataTime.ID_Shifttemplate , TAP_DataTime.HperUser   " & LoginTime.sqlForm & _
                               "    INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " & _
                               WhCompany & "  " & CkTypeProcessSalary
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "DataTime", False)

        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.Visible = True

        Me.Refresh()

        Try
            ' Each statement opens its own connExecute and transaction. If a statement fails, it
            ' is rolled back and the method carries on, so a failed delete leaves the old rows in
            ' place.
            ModulClass.cExecute = New connExecute("")
            ModulClass.cExecute.BeginTransaction()
            ModulClass.cmdsqlStr = " delete  Tmp_Shift "
            ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
            ModulClass.cExecute.cmdConnection()
            ModulClass.cExecute.Transaction()
            ModulClass.cExecute.ExecuteNonQuery()
            ModulClass.cExecute.Commit()

        Catch ex As Exception
            ModulClass.cExecute.Rollback()
        End Try


        ' Tmp_sumShift is emptied here, and it is also emptied per group below before new rows are
        ' inserted.
        Try
            ModulClass.cExecute = New connExecute("")
            ModulClass.cExecute.BeginTransaction()
            ModulClass.cmdsqlStr = " delete  Tmp_sumShift "
            ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
            ModulClass.cExecute.cmdConnection()
            ModulClass.cExecute.Transaction()
            ModulClass.cExecute.ExecuteNonQuery()
            ModulClass.cExecute.Commit()

        Catch ex As Exception
            ModulClass.cExecute.Rollback()
        End Try


        CoutShift(0) = 0
        CoutShift(1) = 0
        CoutShift(2) = 0
        ' CoutShift(0) is the denominator for the progress bar and CoutShift(1) the number
        ' processed; CoutShift(2) is only reset.
        CoutShift(0) = ds_Table.Tables("DataTime").Rows.Count

        Dim hp As Double = 0
        Dim TDate As Double = 0
        Dim m_Overtime As Double = 0
        Dim Ts As Double = 0
        Dim DayOff As Integer = 0

        '-------- เริ่มอ่านตาราง time of data------------------

        XtraProgressBar1.BarValue = 0
        dt_Shift.Columns.Add("personid", GetType(Double))
        dt_Shift.Columns.Add("Time_", GetType(Integer))
        For i = 1 To 32
            dt_Shift.Columns.Add("D" & i, GetType(Integer))
        Next
        dt_Shift.PrimaryKey = {dt_Shift.Columns("personid"), dt_Shift.Columns("Time_")}

        Dim fullCode As String
        Dim TmpH() As Boolean


        Dim dteData As Date
        Dim m_Time As Double
        Dim shift() As String
        For Each R2 In ds_Table.Tables("DataTime").Rows

            ' The default daily hours depend on the salary type: "M" uses HP_M and anything else
            ' uses HP_D. A non-empty HperUser overrides this, so "7:30" becomes 450.
            If R2("TypeProcessSalary") = "M" Then
                m_Time = LoginTime.HP_M
            Else
                m_Time = LoginTime.HP_D
            End If
            Try
                If R2("HperUser") & "" <> "" Then
                    shift = Split(R2("HperUser"), ":")
                    m_Time = Val(shift(0)) * 60 + Val(shift(1))
                End If

            Catch ex As Exception

            End Try
            ' DoEvents keeps the form repainting during the long per-employee loop.
            Application.DoEvents()
            ' D, H, OT, tmpSD and TmpH are re-sized to indexes 0..31 for each employee, so days
            ' 1..31 can be indexed directly and no values carry over from the previous person.
            ReDim D(31)
            ReDim H(31)
            ReDim OT(31)
            ReDim tmpSD(31)
            ReDim TmpH(31)
            ck_Shift = ""
            dteData = ccI1.Value
            ' The year comes from the ccI1 date and the month from MccMonthI1, so the month
            ' control decides which month is read even if ccI1 is in another month.
            Dim firstday As Date = New Date(dteData.Year, (MccMonthI1.Value), 1)

            '----------------------------------อ่าน ตาราง  Shift_template เอาชื่อใน templateShift มาใส่-----
            Try
                ds_Table.Tables("ShiftEmp").Clear()
            Catch ex As Exception

            End Try
            ' Loads this employee's TAM_Work rows for the chosen year and month into ShiftEmp.
            ModulClass.sqlStr = " SELECT   TAM_Work.* FROM TAM_Work Where   personid=" & R2("personid") & " and " & _
                                                          " Work_Year = " & firstday.Year & " and work_Month= " & firstday.Month

            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ShiftEmp", False)
            '--------------อ่าน ตารางแม่แบบกะ

            Try
                ds_Table.Tables("Shifttemplate").Clear()
            Catch ex As Exception

            End Try
            ' Val turns a null or blank template ID into 0, so the query still runs and simply
            ' finds no template rows.
            ModulClass.sqlStr = " SELECT   TAM_ShifttemplateDetail.* FROM TAM_ShifttemplateDetail Where  ID_Shifttemplate= " & Val(R2("ID_Shifttemplate") & "") & _
                                                            " and  Work_Year = " & firstday.Year & " and work_Month= " & firstday.Month


            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Shifttemplate", False)
            ' Ck_Data runs after both ShiftEmp and Shifttemplate are loaded for this employee. D
            ' and H are read per day immediately after it.
            Ck_Data()

            hp = 0
            TDate = 0
            m_Overtime = 0
            Ts = 0
            DayOff = 0
            Dim N As Integer = 1
            ' The last day of the month is the first day of the next month minus one day. For
            ' example, February 2024 gives the 29th, so the loop covers days 1..29 and later days
            ' stay empty.
            Dim lastday As Date = firstday.AddMonths(1).AddDays(-1)
            For i = 1 To lastday.Day
                ' Appending "" turns a Nothing entry into an empty string, so tmpSD holds no
                ' Nothing values when it replaces D below.
                tmpSD(N) = D(i) & ""
                TmpH(N) = H(i)

                ' In VB a Nothing string equals "", so unset days take the Else branch and count
                ' as days off.
                If D(i) <> "" Then
                    findrow = ds_Table.Tables("TAM_Shift").Select("Shift_Code='" & D(i) & "' ")
                    If findrow.Length > 0 Then

                        ' The column is written as "TotalH" here but was added as "ToTalH".
                        ' DataTable column lookup ignores case when there is no exact match, so
                        ' this reads the minutes computed above.
                        TDate = TDate + findrow(0)("TotalH")
                        Ts += 1
                    End If

                    ' A day with a shift code still counts as a day off when H marks it or the
                    ' code is "DO". For example, days coded "A", "DO", "" and "A" with H false
                    ' give Ts 2 (if "A" exists) and DayOff 2.
                    If H(i) = True Or D(i).ToUpper = "DO" Then
                        Try
                            DayOff += 1
                        Catch ex As Exception

                        End Try

                    End If
                Else
                    If Trim(D(i) & "") = "" Then
                        Try
                            DayOff += 1
                        Catch ex As Exception

                        End Try
                    End If
                End If

                N += 1
            Next
            ' D and H are replaced with the normalized copies, so any later reader sees empty
            ' strings instead of Nothing for unset days.
            D = tmpSD
            H = TmpH
            '---------SaveData--------------  

            SaveData(R2.Item("personid"), 1, hp, TDate, m_Overtime, Ts, 0, DayOff)

            CoutShift(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then

                ' The percentage is truncated. For example, 25 of 200 employees gives 12. The bar
                ' stops updating once BarValue reaches BarMax.
                XtraProgressBar1.BarValue = Int(CoutShift(1) / CoutShift(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next


        xgp1.Visible = True
        xgp2.Visible = True
        Try
            ds_Table.Tables("P").Clear()
        Catch ex As Exception
        End Try
        Dim GroupOrderbyOld As String


        ' Turns the column list into a SQL string concatenation so several columns form one code.
        ' For example, "A.x,B.y" becomes "A.x+ ':'+ B.y", which yields values like "10:3".
        ' Non-string columns would need to convert implicitly for "+" to concatenate.
        GroupOrderbyOld = GroupOrderby4.Replace(",", "+ ':'+ ")
        ' The inner join to Tmp_Shift limits the group codes to groups that have at least one
        ' person in Tmp_Shift.
        Dim EmpCode = " SELECT  Distinct " & GroupOrderbyOld & " as PCode   FROM   PNT_Person AS PNT_Person INNER JOIN PNM_Cmb3 AS PNM_Cmb3 ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID INNER JOIN PNM_Cmb4 AS PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN PNM_Cmb5 AS PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID INNER JOIN PNM_Cmb6 AS PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID INNER JOIN   PNM_Cmb1 AS PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID INNER JOIN  PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID INNER JOIN  Tmp_Shift AS Tmp_Shift ON PNT_Person.PersonID = Tmp_Shift.PersonID INNER JOIN  PNM_Cmb2 AS PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID "
        da_Table.GetDataset(ds_Table, EmpCode, "P", False)

        Dim Ckk(2) As String
        Ckk(0) = Ckk(0) & "TAM_Position_GroupReport"
        Ckk(1) = Ckk(1) & "TAM_Position_GroupReport"

        For Each R2 In ds_Table.Tables("P").Rows
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' Removes any earlier summary rows for this group before its rows are inserted
                ' again. Quotes are doubled so a group code containing an apostrophe stays a valid
                ' literal.
                ModulClass.cmdsqlStr = "Delete  Tmp_SumShift  Where ComName = '" & CStr(R2("PCode") & "").Replace("'", "''") & "' "
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
            '------------- update ข้อมูลในตาราง Tmp_Shift-----------------------------------------
            Try
                ' Resets the flag on every Tmp_Shift row so the next statement marks only this
                ' group's members. The group loop depends on this reset-then-mark order.
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ModulClass.cmdsqlStr = "Update  Tmp_Shift   set CkWH = 0 "
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try

            ' Marks with CkWH = 1 only the rows whose person's group expression equals the current
            ' group code, using the same joins as the group query.
            ModulClass.sqlStr = " Update Tmp_Shift set Tmp_Shift.CkWH = 1     FROM   PNT_Person AS PNT_Person INNER JOIN PNM_Cmb3 AS PNM_Cmb3 ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID INNER JOIN PNM_Cmb4 AS PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN PNM_Cmb5 AS PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID INNER JOIN PNM_Cmb6 AS PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID INNER JOIN   PNM_Cmb1 AS PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID INNER JOIN  PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID INNER JOIN  Tmp_Shift AS Tmp_Shift ON PNT_Person.PersonID = Tmp_Shift.PersonID INNER JOIN  PNM_Cmb2 AS PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID  "
            ModulClass.sqlStr = ModulClass.sqlStr & " Where " & GroupOrderbyOld & " =  '" & CStr(R2("PCode") & "").Replace("'", "''") & "'   "

            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ModulClass.cmdsqlStr = ModulClass.sqlStr
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
            ModulClass.sqlStr = ""

            ' Unions the columns D2..D31 onto D1 in the statement below, so one column named D1
            ' lists every distinct shift code used by flagged rows on any day. UNION already drops
            ' duplicates.
            For i = 2 To 31  '-------นำ ข้อมูลกะใส่ lบบตาราง
                ModulClass.sqlStr = ModulClass.sqlStr & " union SELECT DISTINCT D" & i & " FROM   Tmp_Shift Where CkWH = 1    "
            Next
            Try
                ds_Table.Tables("Shift").Clear()
            Catch ex As Exception
            End Try
            ModulClass.sqlStr = "select Distinct * from (SELECT DISTINCT D1 FROM Tmp_Shift Where CkWH = 1  " & ModulClass.sqlStr & "  ) as a"
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Shift", False)
            ' CountSS(i) holds, for the current shift code, how many flagged people work it on day
            ' i. Index 0 and index 32 are unused.
            Dim CountSS(32) As Integer
            Dim cc(2) As String
            If ds_Table.Tables("Shift").Rows.Count > 0 Then
                Dim m_Row As Integer = 0
                ' The progress counters are reused for each group, with the denominator being the
                ' number of distinct codes in that group.
                CoutShift(1) = 0
                CoutShift(2) = 0

                CoutShift(0) = ds_Table.Tables("Shift").Rows.Count

                XtraProgressBar1.BarValue = 0

                xgp1.Visible = True
                xgp2.Visible = True
                For Each R3 In ds_Table.Tables("Shift").Rows
                    m_Row += 1
                    ' Blank or null codes, meaning unassigned days, produce no summary row but
                    ' still advance the progress bar.
                    If Trim(R3("D1") & "") <> "" Then
                        'ให้ เลือกของแต่ละกะที่ทำทั้ง ช่าย ในบุคคลนั้นไม่ เท่ากับ
                        For i = 1 To 31

                            Try
                                ds_Table.Tables("C").Clear()
                            Catch ex As Exception
                            End Try
                            ' COUNT(*) always returns one row, so Rows(0) is safe to read even
                            ' when the count is zero. The comparison uses the full code including
                            ' "+" and any food markers, because the stripping comes after this
                            ' loop.
                            ModulClass.sqlStr = "  SELECT COUNT(*) AS CountS    FROM   PNT_Person  " & _
                                                            "INNER JOIN Tmp_Shift Tmp_Shift ON PNT_Person.PersonID = Tmp_Shift.PersonID "
                            ModulClass.sqlStr = ModulClass.sqlStr & " Where  D" & i & " = '" & Trim(R3("D1") & "").Replace("'", "''") & "' and  Tmp_Shift.CkWH = 1  "
                            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "C", False)
                            CountSS(i) = ds_Table.Tables("C").Rows(0)("CountS")

                        Next

                        ' fullCode keeps the full code. The copy loses "+" and any configured food
                        ' codes so the base shift can be looked up, e.g. "A+" becomes "A".
                        fullCode = R3("D1")
                        R3("D1") = R3("D1").Replace("+", "")
                        If Trim(LoginTime.CodeFood(1) & "") <> "" Then
                            R3("D1") = R3("D1").Replace(LoginTime.CodeFood(1), "")
                        End If
                        If Trim(LoginTime.CodeFood(2) & "") <> "" Then
                            R3("D1") = R3("D1").Replace(LoginTime.CodeFood(2) & "", "")
                        End If
                        If Trim(LoginTime.CodeFood(3) & "") <> "" Then
                            R3("D1") = R3("D1").Replace(LoginTime.CodeFood(3) & "", "")
                        End If
                        If Trim(LoginTime.CodeFood(4) & "") <> "" Then
                            R3("D1") = R3("D1").Replace(LoginTime.CodeFood(4) & "", "")
                        End If

                        If Trim(LoginTime.CodeFood(5) & "") <> "" Then
                            R3("D1") = R3("D1").Replace(LoginTime.CodeFood(5) & "", "")
                        End If

                        If Trim(LoginTime.CodeFood(6) & "") <> "" Then
                            R3("D1") = R3("D1").Replace(LoginTime.CodeFood(6) & "", "")
                        End If
                        '--------------------------หาชื่อกะ---------------------------------------------

                        Try
                            ds_Table.Tables("S").Clear()
                        Catch ex As Exception
                        End Try
                        cc(1) = " - "
                        ' The stripped base code is looked up in TAM_Shift, limited to the current
                        ' company.
                        ModulClass.sqlStr = "SELECT * FROM TAM_Shift Where  Shift_Code='" & CStr(R3("D1") & "").Replace("'", "''") & "'  and  ID_Company = " & LoginTime.ID_Company

                        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "S", False)
                        If ds_Table.Tables("S").Rows.Count > 0 Then
                            cc(1) = " - "
                            ' Shows the time range and the base code, then the stripped markers,
                            ' e.g. fullCode "A+" with base "A" appends "+".
                            cc(2) = ds_Table.Tables("S").Rows(0)("TimeIn") & " - " & ds_Table.Tables("S").Rows(0)("TimeOut") & "    [" & R3("D1") & "]" & fullCode.Replace(R3("D1"), "")
                            ' ShiftCase 1, 2 and 3 choose the morning, afternoon and night label
                            ' for Name_. Any other value, or no matching shift, keeps " - ".
                            If Val(ds_Table.Tables("S").Rows(0)("ShiftCase") & "") = 1 Then cc(1) = "[กะเช้า]"
                            If Val(ds_Table.Tables("S").Rows(0)("ShiftCase") & "") = 2 Then cc(1) = "[กะบ่าย]"
                            If Val(ds_Table.Tables("S").Rows(0)("ShiftCase") & "") = 3 Then cc(1) = "[กะดึก]"
                        End If

                        ' A row is written only if the code appears on at least one day. Because
                        ' the code came from the flagged rows, this filters out days outside the
                        ' D1..D31 counts.
                        If CountSS(1) <> 0 Or CountSS(2) <> 0 Or CountSS(3) <> 0 Or CountSS(4) <> 0 Or CountSS(5) <> 0 Or CountSS(6) <> 0 Or CountSS(7) <> 0 Or _
                            CountSS(8) <> 0 Or CountSS(9) <> 0 Or CountSS(10) <> 0 Or CountSS(11) <> 0 Or CountSS(12) <> 0 Or CountSS(13) <> 0 Or CountSS(14) <> 0 Or _
                            CountSS(15) <> 0 Or CountSS(16) <> 0 Or CountSS(17) <> 0 Or CountSS(18) <> 0 Or CountSS(19) <> 0 Or CountSS(20) <> 0 Or CountSS(21) <> 0 Or _
                             CountSS(22) <> 0 Or CountSS(23) <> 0 Or CountSS(24) <> 0 Or CountSS(25) <> 0 Or CountSS(26) <> 0 Or CountSS(27) <> 0 Or _
                             CountSS(28) <> 0 Or CountSS(29) <> 0 Or CountSS(30) <> 0 Or CountSS(31) <> 0 Then
                            '-------------- บันทึกผลของแต่ละกะ-------------------------
                            Try
                                ModulClass.cExecute = New connExecute("")
                                ModulClass.cExecute.BeginTransaction()

                                ' Num is m_Row, the code's position in the Shift table, so blank
                                ' codes that were skipped still use up a number. NameShift and
                                ' Shift both receive the stripped base code, and the daily counts
                                ' are inserted as quoted literals.
                                ModulClass.cmdsqlStr = " insert into  Tmp_SumShift(Name_,TimeShift,ComName, Num, NameShift, Shift,D1 , D2, D3, D4, D5, D6, D7, D8, D9, D10, " & _
                                                                    "D11, D12, D13, D14, D15, D16, D17, D18, D19, D20, D21, D22, D23, D24, D25, D26, D27, D28, D29, D30, D31) " & _
                                           "values ( '" & cc(1) & "','" & (cc(2) & "").Replace("'", "''") & "',    '" & CStr(R2("PCode") & "").Replace("'", "''") & "', " & m_Row & ", '" & _
                                            Trim(Trim(R3("D1") & "") & "").Replace("'", "''") & "','" & Trim(R3("D1") & "").Replace("'", "''") _
                                             & "' ,  '" & CountSS(1) & "','" & CountSS(2) & "','" & CountSS(3) & "','" & CountSS(4) & "' ,'" & CountSS(5) & "' ,'" & CountSS(6) & _
                                            "' ,'" & CountSS(7) & "' ,'" & CountSS(8) & "' ,'" & CountSS(9) & "' ,'" & CountSS(10) & _
                                            "' ,'" & CountSS(11) & "' ,'" & CountSS(12) & "' ,'" & CountSS(13) & "' ,'" & CountSS(14) & _
                                            "' ,'" & CountSS(15) & "' ,'" & CountSS(16) & "' ,'" & CountSS(17) & "' ,'" & CountSS(18) & _
                                             "' ,'" & CountSS(19) & "' ,'" & CountSS(20) & "' ,'" & CountSS(21) & "' ,'" & CountSS(22) & _
                                             "' ,'" & CountSS(23) & "' ,'" & CountSS(24) & "' ,'" & CountSS(25) & "' ,'" & CountSS(26) & _
                                             "' ,'" & CountSS(27) & "' ,'" & CountSS(28) & "' ,'" & CountSS(29) & "' ,'" & CountSS(30) & _
                                             "' ,'" & CountSS(31) & "'   )"
                                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                                ModulClass.cExecute.cmdConnection()
                                ModulClass.cExecute.Transaction()
                                ModulClass.cExecute.ExecuteNonQuery()
                                ModulClass.cExecute.Commit()
                            Catch ex As Exception
                                ModulClass.cExecute.Rollback()
                            End Try
                        End If
                        ' The labels are cleared so that a code with no matching shift does not
                        ' reuse the previous code's time range.
                        cc(1) = ""
                        cc(2) = ""
                    End If
                    ' Progress counts every code row, including blank ones, so the bar reaches 100
                    ' when all codes in the group are done.
                    CoutShift(1) += 1
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        XtraProgressBar1.BarValue = Int(CoutShift(1) / CoutShift(0) * 100)
                        XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                        XtraProgressBar1.BarPerformStep(False)
                    End If
                    Application.DoEvents()
                Next


            End If


        Next
        ' The group panels are hidden only after all groups have been processed.
        xgp1.Visible = False
        xgp2.Visible = False

    End Sub

End Class
