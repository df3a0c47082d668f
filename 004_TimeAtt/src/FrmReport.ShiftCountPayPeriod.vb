Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.[Shared]

Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports ClosedXML.Excel
Imports TimeAtt.WorksDay

Imports System.Web.Script.Serialization
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports TimeAtt.ProcessClass


Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

#Region "Function Count Shift Summary"
    Public Sub CountShift5(ByVal GroupOrderby1 As String, ByVal GroupOrderby4 As String)
        Dim dayOff As Integer
        Dim groupField As String
        Dim dr, drP As DataRow
        Dim foundShift() As DataRow
        Dim sumMinute, workDay, extraTime, extraCount, hourPerDay As Double
        Dim iDay As Integer
        Dim tmpCount() As Integer
        Dim whCondition As String
        Dim y(2) As Long
        Dim dtShift As New DataTable
        Dim prevMonth As Date
        Dim sqlP As String
        Dim reportName(), timeParts() As String
        Dim whereStr As String
        Dim idx As Integer
        Dim monthDate As Date
        Dim tmpH() As Boolean
        Dim hParts() As String
        Dim countDay() As Integer
        Dim shiftText() As String
        Dim num As Integer
        Dim shiftCode As String

        Try
            ds_Table.Tables("TAM_Shift").Clear()
        Catch ex As Exception
        End Try

        If CheckBox10.Checked Then
            whCondition = M_Declared.LoginTime.L_Wh_NoResig
        Else
            whCondition = M_Declared.LoginTime.L_Wh
        End If
        ModulClass.sqlStr = "SELECT * FROM TAM_Shift Where ID_Company = " & M_Declared.LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "TAM_Shift", False)
        Try
            ds_Table.Tables("TAM_Shift").Columns.Add(New DataColumn("ToTalH", GetType(Double)))
        Catch ex As Exception
        End Try
        tmpCount = New Integer(2) {}
        For Each dr In ds_Table.Tables("TAM_Shift").Rows
            Try
                timeParts = dr("Total_TimeinShift").Split(":")
            Catch ex As Exception
                timeParts = "0:0".Split(":")
            End Try
            Try
                dr("ToTalH") = Val(timeParts(0) & "") * 60 + Val(timeParts(1))
            Catch ex As Exception
                dr("ToTalH") = 0
            End Try
        Next

        whereStr = _Wh()
        whereStr &= empType()
        Try
            ds_Table.Tables("DataTime").Clear()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = "Select PNT_Person.TypeProcessSalary, PNT_Person.PersonID,PNT_Person.CMB1ID,PNT_Person.CMb2ID, PNT_Person.CMb3ID, PNT_Person.CMb4ID, PNT_Person.CMb5ID, PNT_Person.CMb6ID,   TAP_DataTime.ID_Shifttemplate , TAP_DataTime.HperUser   " & M_Declared.LoginTime.sqlForm & "    INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " & whCondition & "  " & whereStr
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "DataTime", False)
        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.Visible = True
        Me.Refresh()

        Try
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

        y(0) = 0
        y(1) = 0
        y(2) = 0
        y(0) = ds_Table.Tables("DataTime").Rows.Count
        extraTime = 0
        sumMinute = 0
        extraCount = 0
        workDay = 0
        dayOff = 0
        XtraProgressBar1.BarValue = 0

        dtShift.Columns.Add("personid", GetType(Double))
        dtShift.Columns.Add("Time_", GetType(Integer))
        For iDay = 1 To 32
            dtShift.Columns.Add("D" & iDay, GetType(Integer))
        Next
        dtShift.PrimaryKey = New DataColumn() {dtShift.Columns("personid"), dtShift.Columns("Time_")}

        For Each dr In ds_Table.Tables("DataTime").Rows
            If dr("TypeProcessSalary") = "M" Then
                hourPerDay = M_Declared.LoginTime.HP_M
            Else
                hourPerDay = M_Declared.LoginTime.HP_D
            End If
            Try
                If dr("HperUser") & "" <> "" Then
                    hParts = Split(dr("HperUser"), ":")
                    hourPerDay = Val(hParts(0)) * 60 + Val(hParts(1))
                End If
            Catch ex As Exception
            End Try
            Application.DoEvents()

            Me.D = New String() {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
            H = New Boolean(31) {}
            OT = New Integer(31) {}
            Me.tmpSD = New String() {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
            tmpH = New Boolean(31) {}

            ' Previous month: day 26 to the end of the month
            ck_Shift = ""
            prevMonth = New Date(ccI1.Value.Year, CInt(MccMonthI1.Value), 1)
            prevMonth = prevMonth.AddMonths(-1)
            Try
                ds_Table.Tables("ShiftEmp").Clear()
            Catch ex As Exception
            End Try
            ModulClass.sqlStr = " SELECT   TAM_Work.* FROM TAM_Work Where   personid=" & dr("personid") & " and  Work_Year = " & prevMonth.Year & " and work_Month= " & prevMonth.Month
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ShiftEmp", False)
            Try
                ds_Table.Tables("Shifttemplate").Clear()
            Catch ex As Exception
            End Try
            ModulClass.sqlStr = " SELECT   TAM_ShifttemplateDetail.* FROM TAM_ShifttemplateDetail Where  ID_Shifttemplate= " & Val(dr("ID_Shifttemplate") & "") & " and  Work_Year = " & prevMonth.Year & " and work_Month= " & prevMonth.Month
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Shifttemplate", False)
            Ck_Data()

            extraTime = 0
            sumMinute = 0
            extraCount = 0
            workDay = 0
            dayOff = 0
            idx = 1
            monthDate = prevMonth.AddMonths(1).AddDays(-1)
            For iDay = 26 To monthDate.Day
                tmpSD(idx) = D(iDay) & ""
                tmpH(idx) = H(iDay)
                If D(iDay) <> "" Then
                    foundShift = ds_Table.Tables("TAM_Shift").Select("Shift_Code='" & D(iDay) & "' ")
                    If foundShift.Length > 0 Then
                        sumMinute += foundShift(0)("TotalH")
                        workDay += 1
                    End If
                    If H(iDay) Or D(iDay).ToUpper = "DO" Then
                        Try
                            dayOff += 1
                        Catch ex As Exception
                        End Try
                    End If
                Else
                    If Trim(D(iDay) & "") = "" Then
                        Try
                            dayOff += 1
                        Catch ex As Exception
                        End Try
                    End If
                End If
                idx += 1
            Next

            ' Current month: day 1 to 25
            ck_Shift = ""
            monthDate = New Date(ccI1.Value.Year, CInt(MccMonthI1.Value), 1)
            Try
                ds_Table.Tables("ShiftEmp").Clear()
            Catch ex As Exception
            End Try
            ModulClass.sqlStr = " SELECT   TAM_Work.* FROM TAM_Work Where   personid=" & dr("personid") & " and  Work_Year = " & monthDate.Year & " and work_Month= " & monthDate.Month
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ShiftEmp", False)
            Try
                ds_Table.Tables("Shifttemplate").Clear()
            Catch ex As Exception
            End Try
            ModulClass.sqlStr = " SELECT   TAM_ShifttemplateDetail.* FROM TAM_ShifttemplateDetail Where  ID_Shifttemplate= " & Val(dr("ID_Shifttemplate") & "") & " and  Work_Year = " & monthDate.Year & " and work_Month= " & monthDate.Month
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Shifttemplate", False)
            Ck_Data()

            For iDay = 1 To 25
                tmpSD(idx) = D(iDay) & ""
                tmpH(idx) = H(iDay)
                If D(iDay) <> "" Then
                    foundShift = ds_Table.Tables("TAM_Shift").Select("Shift_Code='" & D(iDay) & "' ")
                    If foundShift.Length > 0 Then
                        sumMinute += foundShift(0)("TotalH")
                        workDay += 1
                    End If
                    If H(iDay) Or D(iDay).ToUpper = "DO" Then
                        Try
                            dayOff += 1
                        Catch ex As Exception
                        End Try
                    End If
                Else
                    If Trim(D(iDay) & "") = "" Then
                        Try
                            dayOff += 1
                        Catch ex As Exception
                        End Try
                    End If
                End If
                idx += 1
            Next
            D = tmpSD
            H = tmpH

            SaveData(CInt(dr("personid")), CStr(1), extraTime, sumMinute, CInt(extraCount), CInt(workDay), 0, dayOff)

            y(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = CInt(Int(y(1) / y(0) * 100))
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
        groupField = GroupOrderby4.Replace(",", "+ ':'+ ")
        sqlP = " SELECT  Distinct " & groupField & " as PCode   FROM   PNT_Person AS PNT_Person INNER JOIN PNM_Cmb3 AS PNM_Cmb3 ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID INNER JOIN PNM_Cmb4 AS PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN PNM_Cmb5 AS PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID INNER JOIN PNM_Cmb6 AS PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID INNER JOIN   PNM_Cmb1 AS PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID INNER JOIN  PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID INNER JOIN  Tmp_Shift AS Tmp_Shift ON PNT_Person.PersonID = Tmp_Shift.PersonID INNER JOIN  PNM_Cmb2 AS PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID "
        da_Table.GetDataset(ds_Table, sqlP, "P", False)
        reportName = New String(2) {}
        reportName(0) &= "TAM_Position_GroupReport"
        reportName(1) &= "TAM_Position_GroupReport"

        For Each drP In ds_Table.Tables("P").Rows
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ModulClass.cmdsqlStr = "Delete  Tmp_SumShift  Where ComName = '" & Replace(drP("PCode") & "", "'", "''") & "' "
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
            Try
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

            ModulClass.sqlStr = " Update Tmp_Shift set Tmp_Shift.CkWH = 1     FROM   PNT_Person AS PNT_Person INNER JOIN PNM_Cmb3 AS PNM_Cmb3 ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID INNER JOIN PNM_Cmb4 AS PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN PNM_Cmb5 AS PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID INNER JOIN PNM_Cmb6 AS PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID INNER JOIN   PNM_Cmb1 AS PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID INNER JOIN  PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID INNER JOIN  Tmp_Shift AS Tmp_Shift ON PNT_Person.PersonID = Tmp_Shift.PersonID INNER JOIN  PNM_Cmb2 AS PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID  "
            ModulClass.sqlStr = ModulClass.sqlStr & " Where " & groupField & " =  '" & Replace(drP("PCode") & "", "'", "''") & "'   "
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
            For iDay = 2 To 31
                ModulClass.sqlStr = ModulClass.sqlStr & " union SELECT DISTINCT D" & iDay & " FROM   Tmp_Shift Where CkWH = 1    "
            Next
            Try
                ds_Table.Tables("Shift").Clear()
            Catch ex As Exception
            End Try
            ModulClass.sqlStr = "select Distinct * from (SELECT DISTINCT D1 FROM Tmp_Shift Where CkWH = 1  " & ModulClass.sqlStr & "  ) as a"
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Shift", False)

            countDay = New Integer(32) {}
            shiftText = New String(2) {}
            If ds_Table.Tables("Shift").Rows.Count > 0 Then
                num = 0
                y(1) = 0
                y(2) = 0
                y(0) = ds_Table.Tables("Shift").Rows.Count
                XtraProgressBar1.BarValue = 0
                xgp1.Visible = True
                xgp2.Visible = True
                For Each dr In ds_Table.Tables("Shift").Rows
                    num += 1
                    If Trim(dr("D1") & "") <> "" Then
                        For iDay = 1 To 31
                            Try
                                ds_Table.Tables("C").Clear()
                            Catch ex As Exception
                            End Try
                            ModulClass.sqlStr = "  SELECT COUNT(*) AS CountS    FROM   PNT_Person  INNER JOIN Tmp_Shift Tmp_Shift ON PNT_Person.PersonID = Tmp_Shift.PersonID "
                            ModulClass.sqlStr = ModulClass.sqlStr & " Where  D" & iDay & " = '" & Replace(Trim(dr("D1") & ""), "'", "''") & "' and  Tmp_Shift.CkWH = 1  "
                            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "C", False)
                            countDay(iDay) = ds_Table.Tables("C").Rows(0)("CountS")
                        Next

                        shiftCode = dr("D1")
                        dr("D1") = dr("D1").Replace("+", "")
                        If Trim(M_Declared.LoginTime.CodeFood(1) & "") <> "" Then
                            dr("D1") = dr("D1").Replace(M_Declared.LoginTime.CodeFood(1), "")
                        End If
                        If Trim(M_Declared.LoginTime.CodeFood(2) & "") <> "" Then
                            dr("D1") = dr("D1").Replace(M_Declared.LoginTime.CodeFood(2) & "", "")
                        End If
                        If Trim(M_Declared.LoginTime.CodeFood(3) & "") <> "" Then
                            dr("D1") = dr("D1").Replace(M_Declared.LoginTime.CodeFood(3) & "", "")
                        End If
                        If Trim(M_Declared.LoginTime.CodeFood(4) & "") <> "" Then
                            dr("D1") = dr("D1").Replace(M_Declared.LoginTime.CodeFood(4) & "", "")
                        End If
                        If Trim(M_Declared.LoginTime.CodeFood(5) & "") <> "" Then
                            dr("D1") = dr("D1").Replace(M_Declared.LoginTime.CodeFood(5) & "", "")
                        End If
                        If Trim(M_Declared.LoginTime.CodeFood(6) & "") <> "" Then
                            dr("D1") = dr("D1").Replace(M_Declared.LoginTime.CodeFood(6) & "", "")
                        End If

                        Try
                            ds_Table.Tables("S").Clear()
                        Catch ex As Exception
                        End Try
                        shiftText(1) = " - "
                        ModulClass.sqlStr = "SELECT * FROM TAM_Shift Where  Shift_Code='" & Replace(dr("D1") & "", "'", "''") & "'  and  ID_Company = " & M_Declared.LoginTime.ID_Company
                        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "S", False)
                        If ds_Table.Tables("S").Rows.Count > 0 Then
                            shiftText(1) = " - "
                            shiftText(2) = ds_Table.Tables("S").Rows(0)("TimeIn") & " - " & ds_Table.Tables("S").Rows(0)("TimeOut") & "    [" & dr("D1") & "]" & shiftCode.Replace(CStr(dr("D1")), "")
                            If Val(ds_Table.Tables("S").Rows(0)("ShiftCase") & "") = 1 Then shiftText(1) = "[กะเช้า]"
                            If Val(ds_Table.Tables("S").Rows(0)("ShiftCase") & "") = 2 Then shiftText(1) = "[กะบ่าย]"
                            If Val(ds_Table.Tables("S").Rows(0)("ShiftCase") & "") = 3 Then shiftText(1) = "[กะดึก]"
                        End If

                        If countDay(1) <> 0 Or countDay(2) <> 0 Or countDay(3) <> 0 Or countDay(4) <> 0 Or countDay(5) <> 0 Or countDay(6) <> 0 Or countDay(7) <> 0 Or countDay(8) <> 0 Or countDay(9) <> 0 Or countDay(10) <> 0 Or countDay(11) <> 0 Or countDay(12) <> 0 Or countDay(13) <> 0 Or countDay(14) <> 0 Or countDay(15) <> 0 Or countDay(16) <> 0 Or countDay(17) <> 0 Or countDay(18) <> 0 Or countDay(19) <> 0 Or countDay(20) <> 0 Or countDay(21) <> 0 Or countDay(22) <> 0 Or countDay(23) <> 0 Or countDay(24) <> 0 Or countDay(25) <> 0 Or countDay(26) <> 0 Or countDay(27) <> 0 Or countDay(28) <> 0 Or countDay(29) <> 0 Or countDay(30) <> 0 Or countDay(31) <> 0 Then
                            Try
                                ModulClass.cExecute = New connExecute("")
                                ModulClass.cExecute.BeginTransaction()
                                ModulClass.cmdsqlStr = " insert into  Tmp_SumShift(Name_,TimeShift,ComName, Num, NameShift, Shift,D1 , D2, D3, D4, D5, D6, D7, D8, D9, D10, D11, D12, D13, D14, D15, D16, D17, D18, D19, D20, D21, D22, D23, D24, D25, D26, D27, D28, D29, D30, D31) values ( '" & shiftText(1) & "','" & Replace(shiftText(2), "'", "''") & "',    '" & Replace(drP("PCode") & "", "'", "''") & "', " & num & ", '" & Replace(Trim(Trim(dr("D1") & "") & ""), "'", "''") & "','" & Replace(Trim(dr("D1") & ""), "'", "''") & "' ,  '" &
                                    countDay(1) & "','" & countDay(2) & "','" & countDay(3) & "','" & countDay(4) & "' ,'" & countDay(5) & "' ,'" & countDay(6) & "' ,'" & countDay(7) & "' ,'" & countDay(8) & "' ,'" & countDay(9) & "' ,'" & countDay(10) & "' ,'" &
                                    countDay(11) & "' ,'" & countDay(12) & "' ,'" & countDay(13) & "' ,'" & countDay(14) & "' ,'" & countDay(15) & "' ,'" & countDay(16) & "' ,'" & countDay(17) & "' ,'" & countDay(18) & "' ,'" & countDay(19) & "' ,'" & countDay(20) & "' ,'" &
                                    countDay(21) & "' ,'" & countDay(22) & "' ,'" & countDay(23) & "' ,'" & countDay(24) & "' ,'" & countDay(25) & "' ,'" & countDay(26) & "' ,'" & countDay(27) & "' ,'" & countDay(28) & "' ,'" & countDay(29) & "' ,'" & countDay(30) & "' ,'" &
                                    countDay(31) & "'   )"
                                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                                ModulClass.cExecute.cmdConnection()
                                ModulClass.cExecute.Transaction()
                                ModulClass.cExecute.ExecuteNonQuery()
                                ModulClass.cExecute.Commit()
                            Catch ex As Exception
                                ModulClass.cExecute.Rollback()
                            End Try
                        End If
                        shiftText(1) = ""
                        shiftText(2) = ""
                    End If

                    y(1) += 1
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        XtraProgressBar1.BarValue = CInt(Int(y(1) / y(0) * 100))
                        XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                        XtraProgressBar1.BarPerformStep(False)
                    End If
                    Application.DoEvents()
                Next
            End If
        Next

        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

#End Region
End Class
