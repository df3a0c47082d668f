' Computes one employee's diligence bonus for a pay period and stores it in TAP_Diligent.
' LoadDataTime fills drEmp with the person's time settings, and LoadTAM_SETDiligent loads the
' company's bonus settings and some optional lookup tables into ds_Table. Both must run before
' C_CalDelinew, which reads that state. C_CalDelinew first removes any stored row for the period,
' then uses FindShift to pick the setting row into drDiligent. It deducts for leave, lateness and
' absence, applies a floor and may adjust a special amount. It ends through SaveData_inDataBase,
' sharing C_Diligent, TmpStr, TmpPersonID and the ElnoZo fields as class state.
Option Compare Text

Imports System.IO.File
Imports System.IO
Imports System.Data.SqlClient
Partial Public Class C_ProcessDiligent


    Public Function SaveData_inDataBase() As Boolean
        cExecute = New connExecute("")

        cExecute.BeginTransaction()
        cmdsqlStr = " INSERT INTO TAP_Diligent(PersonID,Diligent_Year,Diligent_Month,Diligent_Period,ID_Diligent,B_Diligent,B_Level,Note1,Note2,SP_Brilanix,ElnoZo_Sp1,ElnoZo_Sp2 ) " & _
                            " VALUES(?,?,?,?,?,?,?,?,?,?,?,?) "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NM", TmpPersonID)
        cExecute.sqlParameter_Value("@p2", "I", C_Diligent.Diligent_Year)
        cExecute.sqlParameter_Value("@p3", "I", C_Diligent.Diligent_Month)
        cExecute.sqlParameter_Value("@p4", "I", C_Diligent.Diligent_Period)
        cExecute.sqlParameter_Value("@p5", "NM", C_Diligent.ID_Diligent)
        ' The bonus and the special amounts are passed through Format with CkDigi before binding,
        ' so the stored precision follows that format string.
        cExecute.sqlParameter_Value("@p6", "F", Format(C_Diligent.B_Diligent, CkDigi))
        cExecute.sqlParameter_Value("@p7", "I", C_Diligent.B_Level)
        ' Note1 holds TmpStr, the text describing each deduction that C_CalDelinew builds,
        ' followed by sp_str and T_.
        cExecute.sqlParameter_Value("@p8", "T", TmpStr & sp_str & T_)
        cExecute.sqlParameter_Value("@p9", "T", "")
        cExecute.sqlParameter_Value("@p10", "F", Format(tmpSpElnozo, CkDigi))
        cExecute.sqlParameter_Value("@p11", "F", Format(ElnoZo_Sp1, CkDigi))
        cExecute.sqlParameter_Value("@p12", "F", Format(ElnoZo_Sp2, CkDigi))
        ' The steps run in a fixed order: connection and parameters first, then the transaction,
        ' execute and commit.
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        cExecute = Nothing
    End Function
    ''' <summary>
    ''' Deletes the person's row for period index 2 of _Year, _Month and _Period, the same values
    ''' C_CalDelinew writes into C_Diligent. Running the calculation again therefore replaces the
    ''' period's row rather than adding a second one.
    ''' </summary>
    Public Sub DeleteData_inDataBase()

        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From TAP_Diligent Where TAP_Diligent.PersonID=" & TmpPersonID & " and  TAP_Diligent.Diligent_Year =" & _Year(2) & _
                                              " and  TAP_Diligent.Diligent_Month =" & _Month(2) & _
                                              " and  TAP_Diligent.Diligent_Period =" & _Period(2)

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        cExecute = Nothing
    End Sub
    ''' <summary>
    ''' Loads the person joined with TAP_DataTime into the "DataTime" table and keeps the first row
    ''' in drEmp. Clearing is wrapped in Try because the table does not exist before the first
    ''' GetDataset call.
    ''' </summary>
    Public Sub LoadDataTime()
        Try
            ds_Table.Tables("DataTime").Clear()
        Catch ex As Exception

        End Try
        ' With IsWebHRIS set, Salary is decrypted inside the query and cast to decimal(18,2);
        ' otherwise the column is read as stored.
        If IsWebHRIS Then
            sqlStr = "SELECT PNT_Person.PersonID, PNT_Person.StartDate, PNT_Person.PassDate," & _
                    "PNT_Person.PersonCardID ,CONVERT(decimal(18, 2), cast(CONVERT(varchar(200), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', PNT_Person.Salary)) as float)) as Salary   ,PNT_Person.numProof, TAP_DataTime.*,PNT_Person.TypeProcessSalary "
        Else
            sqlStr = "SELECT PNT_Person.PersonID, PNT_Person.StartDate, PNT_Person.PassDate," & _
                    "PNT_Person.PersonCardID ,PNT_Person.Salary  ,PNT_Person.numProof, TAP_DataTime.*,PNT_Person.TypeProcessSalary "
        End If

        ' For this one process type, WorkAge is added, computed by dbo.date2 from StartDate to the
        ' day before TDate(1).
        If LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Then
            sqlStr = sqlStr & ",dbo.date2(PNT_Person.StartDate,'" & ConvertDate(TDate(1).AddDays(-1)) & "') as WorkAge "
        End If
        sqlStr = sqlStr & " FROM PNT_Person INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID  " & _
                "Where  PNT_Person.PersonID = " & TmpPersonID

        da_Table.GetDataset(ds_Table, sqlStr, "DataTime", False)

        ''''ดึงข้อมูลฐานเบี้ยขยัน

        If ds_Table.Tables("DataTime").Rows.Count > 0 Then

            drEmp = ds_Table.Tables("DataTime").Rows(0)
            ' For TypeProcess 28, the ID_Diligent in drEmp is overwritten in memory with the
            ' position-based DiligenID for the login company. Only the first match is used, and a
            ' blank DiligenID becomes 0 through Val.
            If LoginTime.TypeProcess = 28 Then
                Try
                    ds_Table.Tables("P").Clear()
                Catch ex As Exception

                End Try
                sqlStr = " Select TAP_DiligenByPosition.DiligenID  " & _
                        "FROM   PNT_Person INNER JOIN  TAP_DiligenByPosition ON  PNT_Person.PositionID = TAP_DiligenByPosition.PositionID  " & _
                        "Where  PNT_Person.PersonID = " & TmpPersonID & " and TAP_DiligenByPosition.CompanyID=" & LoginTime.ID_Company


                da_Table.GetDataset(ds_Table, sqlStr, "P", False)
                If ds_Table.Tables("P").Rows.Count > 0 Then
                    drEmp("ID_Diligent") = Val(ds_Table.Tables("P").Rows(0)("DiligenID") & "")
                End If
            End If
        Else
            ' A person with no TAP_DataTime row stops the run here, so drEmp is never left
            ' pointing at stale data from an earlier person.
            Throw New System.Exception(TMsg.ไม่มีการตั้งค่าใน_DataTime)
        End If
    End Sub
    ''' <summary>
    ''' Loads the company's bonus settings into TAM_SETDiligent, the table FindShift searches. Reset
    ''' runs inside the Try after Clear, so it is skipped when Clear throws because the table is not
    ''' there yet.
    ''' </summary>
    Public Sub LoadTAM_SETDiligent()
        Try

            ds_Table.Tables("TAM_SETDiligent").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT    TAM_SETDiligent.* FROM  TAM_SETDiligent  Where TAM_SETDiligent.ID_Company = " & _
                LoginTime.ID_Company

        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETDiligent", False)
        ' This process type also loads TAP_Delinew, the percentage table that C_CalDelinew applies
        ' step by step to ElnoZo_Sp1.
        If LoginTime.TypeProcess = EmName_VB.P33_Pigeon Then
            Try

                ds_Table.Tables("TAP_Delinew").Clear()
                Reset()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT    TAP_Delinew.* FROM  TAP_Delinew  Where  ID_Company = " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_Delinew", False)
        End If
        ' Loads holidays from one fixed holiday plate. The date range is widened by two days
        ' before TDate(1) and two days after TDate(2).
        If LoginTime.TypeProcess = EmName_VB.P242_BinBin Then '''ดึงข้อมูลวันหยุดพิเศษ
            Try
                ds_Table.Tables("TAM_Holiday").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "SELECT TAM_Holiday.typeHoliday, TAM_Holiday.Holiday_Date, TAM_Holiday.Holiday_Note " & _
                        " FROM   TAM_Holiday INNER JOIN    TAM_PlateHoliday ON TAM_Holiday.ID_PlateHoliday = TAM_PlateHoliday.ID_PlateHoliday " & _
                        "where TAM_PlateHoliday.NamePlateHoliday='SYSAVIK' and TAM_Holiday.ID_Company = " & LoginTime.ID_Company & _
                              "  and TAM_Holiday.Holiday_Date Between '" & ConvertDate(TDate(1).AddDays(-2)) & "' and '" & ConvertDate(TDate(2).AddDays(2)) & "'"
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_Holiday", False)
        End If

    End Sub
    '''''ค้นหาเบี้ยขยันของพนักงาน
    Public Sub FindShift(ByVal ID_Diligent As Integer)
        ' Sorting the view on ID_Diligent lets Find do a key lookup. Find returns -1 when no row
        ' matches, and that case is logged to W1 with the person's name and then thrown.
        Dim myView As DataView = New DataView(ds_Table.Tables("TAM_SETDiligent"))
        myView.Sort = "ID_Diligent"
        Dim i As Double = myView.Find(ID_Diligent)
        If i >= 0 Then
            drDiligent = myView.Item(CInt(i)).Row
        Else
            W1.WriteLine(TmpPersonName & "   " & TMsg.ไม่พบการตั้งค่าเบี้ยขยัน)
            Throw New System.Exception(TMsg.ไม่พบการตั้งค่าเบี้ยขยัน)
        End If
    End Sub

    ''' <summary>
    ''' Main calculation for the current person. The previous period row is deleted first, so every
    ''' path that exits without saving leaves no bonus row for the period.
    ''' </summary>
    Public Sub C_CalDelinew()
        tmpSpElnozo = 0
        C_Diligent = New Tmp_diligernt

        DeleteData_inDataBase()
        TmpStr = ""
        '*****************************************************************************************
        Dim Diligent_B1 As Double
        Dim TmpSql_Abs, TmpSql_Leave, TmpSql_Late As String
        Dim Count_Absent As Double
        Try
            ' Someone who started after the first day of the period but no later than its last day
            ' gets a zero-bonus row and nothing more. If this check throws, for example on a null
            ' StartDate, the method exits without saving.
            If drEmp("StartDate").date > TDate(1).Date And drEmp("StartDate").date <= TDate(2).Date Then
                C_Diligent.ID_Diligent = drEmp("ID_Diligent")
                C_Diligent.Diligent_Month = _Month(2)
                C_Diligent.Diligent_Period = _Period(2)
                C_Diligent.Diligent_Year = _Year(2)
                C_Diligent.B_Diligent = 0
                C_Diligent.B_Level = 0
                tmpSpElnozo = 0
                SaveData_inDataBase()
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        ' A blank ID_Diligent means no bonus scheme, so nothing is saved.
        If drEmp("ID_Diligent") & "" = "" Then

            Exit Sub
        End If
        ' If no setting matches, FindShift throws, and the exception reaches the caller after the
        ' delete has already run.
        FindShift(drEmp("ID_Diligent"))


        C_Diligent.ID_Diligent = drEmp("ID_Diligent")
        C_Diligent.Diligent_Month = _Month(2)
        C_Diligent.Diligent_Period = _Period(2)
        C_Diligent.Diligent_Year = _Year(2)
        C_Diligent.B_Level = 0
        Dim TmpMinus As Double = 0
        ' The bonus starts at the full amount, and every deduction below adds to TmpMinus, which
        ' is subtracted once at the end.
        Diligent_B1 = Val(drDiligent("Diligent_B1") & "") '''เบี้ยขยันเต็ม
        ''''ลา หรือ ขาด จะนำมาคำนวนความขยัน ลาเกิน 1 ครั้ง จะติดลบ เบี้ยขยันต้องเท่ากับ 0 เสมอ
        Dim WH As Integer
        ' WH is the number of hours in a day, taken from HP_M for monthly-paid staff and from HP_D
        ' otherwise. It turns leave and absence hours into days.
        If drEmp("TypeProcessSalary") = "M" Then
            WH = LoginTime.HP_M
        Else
            WH = LoginTime.HP_D
        End If

        ' Each leave type n from 1 to ck_countLeave counts only if its ck_Ln flag is set. Its
        ' LeaveIn and LeaveDn hours in the period cost Ln_B per day, so Ln_B=100 over 2.5 days
        ' deducts 250.
        For n As Integer = 1 To ck_countLeave
            If drDiligent("ck_L" & n) = True Then
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try

                TmpSql_Leave = " and (LeaveI" & n & " > 0 or LeaveD" & n & " > 0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & _
                   "' and '" & ConvertDate(TDate(2)) & "')   "

                sqlStr = "SELECT    sum(LeaveI" & n & ") + sum(LeaveD" & n & ") as SumLeave " & _
                        "    From TAM_TimeDay Where Personid=" & TmpPersonID & TmpSql_Leave
                ' An aggregate query with no GROUP BY returns one row even when no day matches.
                ' SumLeave is then NULL, Val gives 0, and the type still adds its name with "(0)"
                ' to TmpStr when Ln_B is above 0.
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then

                    If Val(drDiligent("L" & n & "_B") & "") > 0 Then
                        Dim C_2Leave As Double = 0
                        ' Leave hours are turned into whole days at WH hours a day,
                        ' and a remainder of at least half a day adds 0.5. For example, WH=8 and
                        ' SumLeave=20 gives 2, and the remainder 4 makes it 2.5 days.
                        C_2Leave = Math.Floor(Val(ds_Table.Tables("ckLeave").Rows(0) _
                                                      ("SumLeave") & "") / WH)
                        If (Val(ds_Table.Tables("ckLeave").Rows(0) _
                                                      ("SumLeave") & "") Mod WH) >= (WH / 2) Then
                            C_2Leave = C_2Leave + 0.5
                        End If

                        TmpMinus = TmpMinus + Val(drDiligent("L" & n & "_B") & "") * C_2Leave
                        '''''ถ้ามีการลา ให้ใส่ข้อความ''''
                        TmpStr = TmpStr & LoginTime.Leave(n) & "(" & C_2Leave & ")"

                    End If
                End If
            End If
        Next
        '*****************************************************************************************
        If drDiligent("Ck_Late") = True Then

            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try
            TmpSql_Late = " and (C_Late=1 or   C_Beforce=1)  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & _
                       "' and '" & ConvertDate(TDate(2)) & "') "


            sqlStr = "SELECT sum(Late_TimeIn)   + sum(Beforce_TimeOut)    as L1 , Count(TAM_TimeDay.WorkDay) as C1 " & _
                    "From TAM_TimeDay Where Personid=" & TmpPersonID & TmpSql_Late
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then

                If Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "") > 0 Then

                    If Val(drDiligent("Late_B") & "") > 0 Then
                        ' With cK_Earlybreak set, Late_B is charged once per flagged day.
                        ' Otherwise L1 is divided by 60 before multiplying, so L1=90 with
                        ' Late_B=60 deducts 90.
                        If drDiligent("cK_Earlybreak") = True Then
                            TmpMinus = TmpMinus + Format(Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") * Val(drDiligent("Late_B") & ""), CkDigi)
                        Else
                            TmpMinus = TmpMinus + Format((Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "") * (Val(drDiligent("Late_B") & "") / 60)), CkDigi)
                        End If
                        '''''ถ้ามีการลา ให้ใส่ข้อความ''''
                        TmpStr = TmpStr & "," & TMsg.สาย & " " & ds_Table.Tables("ckLeave").Rows(0)("L1")
                    End If
                End If
            End If
        End If
        '************************************************Count Absent
        If drDiligent("ck_Absent") = True Then
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try
            C_Diligent.ck_Abs = False
            TmpSql_Abs = " and (C_DayAbs_D >0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & _
                        "' and '" & ConvertDate(TDate(2)) & "')   "
            sqlStr = "SELECT sum(C_DayAbs_D) as ABS ,Count(C_DayAbs_D) AS C " & _
                     "   From TAM_TimeDay Where Personid=" & TmpPersonID & TmpSql_Abs
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If Val(ds_Table.Tables("ckLeave").Rows(0)("ABS") & "") > 0 Then
                    If drDiligent("cK_NoIN") = True Then
                        Count_Absent = 0
                        Count_Absent = Val(ds_Table.Tables("ckLeave").Rows(0)("C") & "") '''จำนวนครั้งที่ขาด
                        TmpMinus = TmpMinus + Val(drDiligent("Absent_B") & "") * Count_Absent
                        '''''ถ้ามีการลา ให้ใส่ข้อความ''''
                        TmpStr = TmpStr & "," & TMsg.ขาดงาน & " " & Count_Absent
                    Else

                        Count_Absent = 0
                        Count_Absent = Math.Floor(Val(ds_Table.Tables("ckLeave").Rows(0)("ABS") & "") / WH)
                        If (Val(ds_Table.Tables("ckLeave").Rows(0)("ABS") & "") Mod WH) >= (WH / 2) Then
                            Count_Absent = Count_Absent + 0.5
                        End If
                        TmpMinus = TmpMinus + Val(drDiligent("Absent_B") & "") * Count_Absent
                        '''''ถ้ามีการลา ให้ใส่ข้อความ''''
                        TmpStr = TmpStr & "," & TMsg.ขาดงาน & " " & Count_Absent
                    End If
                End If
            End If
        End If

        ' The floor for the bonus is Diligent_B3 when that is positive, otherwise 0. For example,
        ' 500 minus 650 gives -150, which is raised to 100 when Diligent_B3=100 and to 0 when
        ' Diligent_B3 is 0.
        Diligent_B1 = Diligent_B1 - TmpMinus
        If Val(drDiligent("Diligent_B3") & "") > 0 Then
            If Diligent_B1 < Val(drDiligent("Diligent_B3") & "") Then
                Diligent_B1 = Val(drDiligent("Diligent_B3") & "")
            End If
        Else
            If Diligent_B1 < 0 Then
                Diligent_B1 = 0
            End If
        End If
        C_Diligent.B_Diligent = Diligent_B1

        ' Only for this process type and when drEmp has a positive ElnoZo_Sp1 is the special
        ' amount reduced by the count held in C_Diligent.S_Late.
        If Val(drEmp("ElnoZo_Sp1") & "") > 0 And LoginTime.TypeProcess = EmName_VB.P33_Pigeon Then
            Call ck_Late()
            ElnoZo_Sp1 = Val(drEmp("ElnoZo_Sp1") & "")
            Try
                ds_Table.Tables("TAP_DeleNewSP").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT  TAP_DeleNewSP.*   FROM   TAP_DeleNewSP   Where  TAP_DeleNewSP.Y_=" & C_Diligent.Diligent_Year & _
                  "  and  TAP_DeleNewSP.M_=" & C_Diligent.Diligent_Month & " and TAP_DeleNewSP.P_=" & C_Diligent.Diligent_Period & _
                  " and  PersonID=" & TmpPersonID
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_DeleNewSP", False)
            If ds_Table.Tables("TAP_DeleNewSP").Rows.Count > 0 Then

                Try
                    ' A failed car check adds one to S_Late. The Try means a missing or null
                    ' Ck_Car column simply adds nothing.
                    If ds_Table.Tables("TAP_DeleNewSP").Rows(0)("Ck_Car") = True Then
                        C_Diligent.S_Late += 1
                        TmpStr = TmpStr & " , ไม่ผ่านการตรวจสภาพรถ=1"
                    End If
                Catch ex As Exception

                End Try

                ' Each count_SendError adds to S_Late, and the note shows the running total in
                ' brackets.
                C_Diligent.S_Late += Val(ds_Table.Tables("TAP_DeleNewSP").Rows(0)("count_SendError") & "")
                TmpStr = TmpStr & " , ส่งของไม่ถูกต้อง=" & Val(ds_Table.Tables("TAP_DeleNewSP").Rows(0)("count_SendError") & "") & "  (" & C_Diligent.S_Late & ")"
            End If
            '''''ถ้าส่งของสาย
            If (C_Diligent.S_Late) > 0 And ds_Table.Tables("TAP_Delinew").Rows.Count > 0 Then
                For i As Integer = 1 To 15

                    If C_Diligent.S_Late >= i Then
                        ElnoZo_Sp1 = Math.Round(ElnoZo_Sp1 - ElnoZo_Sp1 * (Val(ds_Table.Tables("TAP_Delinew").Rows(0)("L" & i) & "") / 100), 0)
                    Else
                        Exit For
                    End If
                Next
                ' Keeps the reduced amount from going below zero.
                If ElnoZo_Sp1 < 0 Then
                    ElnoZo_Sp1 = 0
                End If

            End If
        End If

        ' ElnoZo_Sp1 and ElnoZo_Sp2 are class fields that are not reset in this method. When the
        ' special-amount branch is skipped, the insert stores whatever values they last held.
        SaveData_inDataBase()
    End Sub
End Class
