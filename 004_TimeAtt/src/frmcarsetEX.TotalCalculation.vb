Imports System.Data
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports beaver
Imports beaver.MOEStdDataAccessAdaptersTableAdapters
Imports System.Math
Imports System.DBNull
Imports System.String
Imports Janus.Windows.CalendarCombo
Imports Janus.Windows.UI.StateBar
Imports Microsoft.Office.Interop

Partial Public Class frmcarsetEX
    Inherits Form

    Sub Cal_Total()
        Dim dr, dr1 As DataRow
        XtraProgressBar1.BarValue = 0

        xgp1.Visible = True
        xgp2.Visible = True
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0

        ''------------------------------clear tmp
        cExecute = New connExecute
        cExecute.BeginTransaction()

        cmdsqlStr = "Delete From tmp_ShuttleServiceTotal Where   Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        Try

            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()
            MsgBox("error:" & ex.Message)
        End Try
        Try
            ds.Tables("TimeIn_Out").Clear()

        Catch ex As Exception

        End Try

        sqlStr = " SELECT DISTINCT TimeIn_Out ,OT_Time   FROM   tmp_ShuttleService    Where  TimeIn_Out <> '' and   Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company & "  order by TimeIn_Out , OT_Time  "
        GetDataset(ds, sqlStr, "TimeIn_Out", False)
        cExecute = New connExecute
        cmdsqlStr = "Insert into tmp_ShuttleServiceTotal (IDcompany, Date_,  Bus_NO ,T50)values(?,?,?,'1') "
        cExecute.BeginTransaction()
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
        cExecute.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
        cExecute.sqlParameter_Value("@p3", "NV", "H")
        Try
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MsgBox("error:" & ex.Message)
        End Try
        ''-------------เพิ่มจำนวนรถ----------
        Dim C As Integer = 0
        Dim [CType] As String = ""
        Dim tAm As String = "จำนวนรถ(คัน)"
        cExecute = New connExecute
        cExecute.BeginTransaction()
        cExecute.sqlStr = ""
        cExecute.cmdConnection()
        cExecute.Transaction()
        Try
            For Each dr In ds.Tables("TimeIn_Out").Rows
                If [CType] <> dr("TimeIn_Out") & " (ปกติ)" Then
                    C = C + 1
                    [CType] = dr("TimeIn_Out") & " (ปกติ)"
                    cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & C & " ='" & [CType] & "'   Where IDcompany = " & LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='" & "H" & "' "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdTxt()
                    cExecute.ExecuteNonQuery()
                    cmdsqlStr = "Update tmp_ShuttleServiceTotal set  BusCount" & C & " ='" & tAm & "'   Where IDcompany = " & LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='" & "H" & "' "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdTxt()
                    cExecute.ExecuteNonQuery()
                    If dr("OT_Time") <> "" Then
                        C = C + 1
                        cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & C & " ='" & dr("OT_Time") & " (โอที)" & "'   Where IDcompany = " & LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='" & "H" & "' "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdTxt()
                        cExecute.ExecuteNonQuery()
                        cmdsqlStr = "Update tmp_ShuttleServiceTotal set  BusCount" & C & " ='" & tAm & "'   Where IDcompany = " & LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='" & "H" & "' "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdTxt()
                        cExecute.ExecuteNonQuery()
                    End If
                Else
                    If dr("OT_Time") <> "" Then
                        C = C + 1
                        cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & C & " ='" & dr("OT_Time") & " (โอที)" & "'   Where IDcompany = " & LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='" & "H" & "' "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdTxt()
                        cExecute.ExecuteNonQuery()
                        cmdsqlStr = "Update tmp_ShuttleServiceTotal set  BusCount" & C & " ='" & tAm & "'   Where IDcompany = " & LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='" & "H" & "' "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdTxt()
                        cExecute.ExecuteNonQuery()

                    End If

                End If
            Next
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MsgBox("error:" & ex.Message)
        End Try

        Try
            ds.Tables("tmpCal").Clear()

        Catch ex As Exception

        End Try
        sqlStr = " SELECT DISTINCT Bus_NO FROM   tmp_ShuttleService    Where   Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
        GetDataset(ds, sqlStr, "tmpCal", False)
        cExecute = New connExecute
        cmdsqlStr = ""
        cExecute.BeginTransaction()
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        Try
            Dim n1, BusNo As String
            For Each dr In ds.Tables("tmpCal").Rows
                BusNo = dr("Bus_NO") & ""
                If BusNo <> "" Then

                    Dim x1, x2 As Integer
                    Dim NoC1, NoC2 As Integer

                    x1 = 0
                    x2 = 0
                    Dim Shift1 As Integer = 0
                    Dim Shift2 As Integer = 0
                    Dim C1Nou As Integer = 0
                    Dim C2Nou As Integer = 0
                    Dim DView As DataView
                    DView = New DataView(ds.Tables("PNT_Bus"))
                    DView.RowFilter = "distance='" & BusNo & "'"
                    Dim Company As String
                    Company = ""
                    NoC1 = 0
                    NoC2 = 0

                    If DView.Count > 0 Then
                        Shift1 = Val(DView(0)("EmpCar") & "")
                        Company = DView(0)("Company_Bus") & ""
                        NoC1 = Val(DView(0)("NoCar") & "")
                        NoC2 = Val(DView(0)("NoCar2") & "")

                    End If
                    x1 = 0
                    Try
                        ds.Tables("P1").Clear()
                    Catch ex As Exception

                    End Try
                    '---------------------กะดึก 
                    sqlStr = " SELECT count(*) as C  FROM   tmp_ShuttleService   Where Ckount ='1' and    Ptype ='ดึก'  and Bus_NO='" & BusNo & "' and  Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
                    GetDataset(ds, sqlStr, "P1", False)
                    If Val(ds.Tables("P1").Rows(0)("C") & "") > 0 Then
                        C1Nou = Val(ds.Tables("P1").Rows(0)("C") & "")
                    Else
                        C1Nou = 0
                    End If
                    Try
                        x1 = C1Nou \ Shift1
                        If (Val(C1Nou) Mod Shift1) > 0 Then
                            x1 = x1 + 1
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        ds.Tables("P1").Clear()
                    Catch ex As Exception

                    End Try

                    sqlStr = " SELECT  *  FROM   tmp_ShuttleService   Where   Ckount ='1' and  Ptype ='ดึก'  and Bus_NO='" & BusNo & "' and  Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
                    GetDataset(ds, sqlStr, "P1", False)
                    Dim cExecute1 As New connExecute
                    For Each dr1 In ds.Tables("P1").Rows

                        cExecute1 = New connExecute
                        cmdsqlStr = "Insert into tmp_ShuttleService (IDcompany, Date_, PersonCode_ , CM1, CM2, CM3, CM4, CM5,CM6,NName ,PersonID ,ShiftCode ,TypeOT,Bus_NO,OT_Time,Time_IN ,TypeNote,TimeIn_Out,No_, GroupTime,Ckount ,Station,Mobile_ ,Ptype)values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "
                        cExecute1.sqlStr = cmdsqlStr
                        cExecute1.BeginTransaction()
                        cExecute1.cmdConnection()
                        cExecute1.Transaction()
                        cExecute1.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                        cExecute1.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
                        cExecute1.sqlParameter_Value("@p3", "NV", dr1("PersonCode_") & "")
                        cExecute1.sqlParameter_Value("@p4", "NV", dr1("CM1") & "")
                        cExecute1.sqlParameter_Value("@p5", "NV", dr1("CM2") & "")
                        cExecute1.sqlParameter_Value("@p6", "NV", dr1("CM3") & "")
                        cExecute1.sqlParameter_Value("@p7", "NV", dr1("CM4") & "")
                        cExecute1.sqlParameter_Value("@p8", "NV", dr1("CM5") & "")
                        cExecute1.sqlParameter_Value("@p9", "NV", dr1("CM6") & "")
                        cExecute1.sqlParameter_Value("@p10", "NV", dr1("NName") & "")
                        cExecute1.sqlParameter_Value("@p11", "NM", dr1("PersonID"))
                        cExecute1.sqlParameter_Value("@p12", "NV", dr1("ShiftCode") & "")
                        cExecute1.sqlParameter_Value("@p13", "NV", dr1("TypeOT"))
                        cExecute1.sqlParameter_Value("@p14", "NV", dr1("Bus_NO"))
                        cExecute1.sqlParameter_Value("@p15", "NV", "")

                        cExecute1.sqlParameter_Value("@p16", "NV", "")
                        cExecute1.sqlParameter_Value("@p17", "NV", "")

                        cExecute1.sqlParameter_Value("@p18", "NV", "")

                        cExecute1.sqlParameter_Value("@p19", "I", 2)
                        cExecute1.sqlParameter_Value("@p20", "NV", "กะดึก")

                        cExecute1.sqlParameter_Value("@p21", "NV", 1)
                        cExecute1.sqlParameter_Value("@p22", "NV", dr1("Station"))
                        cExecute1.sqlParameter_Value("@p23", "NV", dr1("Mobile_"))

                        cExecute1.sqlParameter_Value("@p24", "NV", "-")
                        cExecute1.ExecuteNonQuery()

                        cExecute1.Commit()
                    Next

                    '----กะเช้า
                    Try
                        ds.Tables("P2").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = " SELECT count(*) as C  FROM   tmp_ShuttleService   Where    Ckount ='1' and Ptype ='เช้า'  and Bus_NO='" & BusNo & "' and  Date_ ='" & ConvertDate(ccbDate.Value.AddDays(1).Date) & "' and  IDCompany= " & LoginTime.ID_Company
                    GetDataset(ds, sqlStr, "P2", False)
                    If Val(ds.Tables("P2").Rows(0)("C") & "") > 0 Then
                        C2Nou = Val(ds.Tables("P2").Rows(0)("C") & "")
                    Else
                        C2Nou = 0
                    End If
                    Try
                        x2 = C2Nou \ Shift1
                        If (Val(C2Nou) Mod Shift1) > 0 Then
                            x2 = x2 + 1
                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        ds.Tables("P2").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = " SELECT  *  FROM   tmp_ShuttleService   Where   Ckount ='1' and  Ptype ='เช้า'  and Bus_NO='" & BusNo & "' and  Date_ ='" & ConvertDate(ccbDate.Value.AddDays(1).Date) & "' and  IDCompany= " & LoginTime.ID_Company
                    GetDataset(ds, sqlStr, "P2", False)
                    For Each dr1 In ds.Tables("P2").Rows

                        cExecute1 = New connExecute
                        cmdsqlStr = "Insert into tmp_ShuttleService (IDcompany, Date_, PersonCode_ , CM1, CM2, CM3, CM4, CM5,CM6,NName ,PersonID ,ShiftCode ,TypeOT,Bus_NO,OT_Time,Time_IN ,TypeNote,TimeIn_Out,No_, GroupTime,Ckount ,Station,Mobile_ ,Ptype)values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "
                        cExecute1.sqlStr = cmdsqlStr
                        cExecute1.BeginTransaction()
                        cExecute1.cmdConnection()
                        cExecute1.Transaction()
                        cExecute1.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                        cExecute1.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
                        cExecute1.sqlParameter_Value("@p3", "NV", dr1("PersonCode_") & "")
                        cExecute1.sqlParameter_Value("@p4", "NV", dr1("CM1") & "")
                        cExecute1.sqlParameter_Value("@p5", "NV", dr1("CM2") & "")
                        cExecute1.sqlParameter_Value("@p6", "NV", dr1("CM3") & "")
                        cExecute1.sqlParameter_Value("@p7", "NV", dr1("CM4") & "")
                        cExecute1.sqlParameter_Value("@p8", "NV", dr1("CM5") & "")
                        cExecute1.sqlParameter_Value("@p9", "NV", dr1("CM6") & "")
                        cExecute1.sqlParameter_Value("@p10", "NV", dr1("NName") & "")
                        cExecute1.sqlParameter_Value("@p11", "NM", dr1("PersonID"))
                        cExecute1.sqlParameter_Value("@p12", "NV", dr1("ShiftCode") & "")
                        cExecute1.sqlParameter_Value("@p13", "NV", dr1("TypeOT"))
                        cExecute1.sqlParameter_Value("@p14", "NV", dr1("Bus_NO"))
                        cExecute1.sqlParameter_Value("@p15", "NV", "")

                        cExecute1.sqlParameter_Value("@p16", "NV", "")
                        cExecute1.sqlParameter_Value("@p17", "NV", "")

                        cExecute1.sqlParameter_Value("@p18", "NV", "")

                        cExecute1.sqlParameter_Value("@p19", "I", 3)
                        cExecute1.sqlParameter_Value("@p20", "NV", "กะเช้า")

                        cExecute1.sqlParameter_Value("@p21", "NV", 1)
                        cExecute1.sqlParameter_Value("@p22", "NV", dr1("Station"))
                        cExecute1.sqlParameter_Value("@p23", "NV", dr1("Mobile_"))

                        cExecute1.sqlParameter_Value("@p24", "NV", "-")
                        cExecute1.ExecuteNonQuery()

                        cExecute1.Commit()
                    Next

                    cmdsqlStr = "Insert into tmp_ShuttleServiceTotal (IDcompany, Date_,Bus_NO ,Count_Person1,NoCar_1 ,Count_Person2,NoCar_2,Company_Bus,FixNoCar,FixNoCar2 )values(?,?,?,?,?,?,?,?,?,?) "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdTxt()
                    cExecute.SqlParameterClear()
                    cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                    cExecute.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
                    cExecute.sqlParameter_Value("@p3", "NV", BusNo)
                    cExecute.sqlParameter_Value("@p4", "F", C1Nou)
                    cExecute.sqlParameter_Value("@p5", "F", x1)
                    cExecute.sqlParameter_Value("@p6", "F", C2Nou)
                    cExecute.sqlParameter_Value("@p7", "F", x2)
                    cExecute.sqlParameter_Value("@p8", "NV", Company)
                    cExecute.sqlParameter_Value("@p9", "F", NoC1)
                    If ccbDate.Value.Date.AddDays(1).DayOfWeek = DayOfWeek.Sunday Or ccbDate.Value.Date.AddDays(1).DayOfWeek = DayOfWeek.Saturday Then
                        cExecute.sqlParameter_Value("@p10", "F", x2)
                    Else
                        cExecute.sqlParameter_Value("@p10", "F", NoC2)
                    End If
                    cExecute.ExecuteNonQuery()

                    C = 0
                    [CType] = ""
                    Dim FG As String = ""
                    For Each dr1 In ds.Tables("TimeIn_Out").Rows
                        If [CType] <> dr1("TimeIn_Out") & "" Then
                            C = C + 1
                            [CType] = dr1("TimeIn_Out") & ""
                            Try
                                ds.Tables("sum").Clear()
                            Catch ex As Exception

                            End Try
                            sqlStr = " SELECT count(*) as C  FROM   tmp_ShuttleService   Where Ckount ='1' and OT_Time='' and  TimeIn_Out='" & [CType] & "' and Bus_NO='" & BusNo & "' and  Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
                            GetDataset(ds, sqlStr, "sum", False)

                            If Val(ds.Tables("sum").Rows(0)("C") & "") > 0 Then
                                n1 = Val(ds.Tables("sum").Rows(0)("C") & "")
                            Else
                                n1 = ""
                            End If
                            Dim OT As Integer = 0
                            If Shift1 > 0 Then
                                OT = Val(n1) \ Shift1
                                If (Val(n1) Mod Shift1) > 0 Then
                                    OT = OT + 1
                                End If
                            End If

                            If OT = 0 Then
                                FG = ""
                            Else
                                FG = OT & ""
                            End If

                            cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & C & " ='" & n1 & "' ,BusCount" & C & " = '" & FG & "'   Where IDcompany = " & LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='" & BusNo & "' "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdTxt()
                            cExecute.SqlParameterClear()
                            cExecute.ExecuteNonQuery()

                            If dr1("OT_Time") & "" <> "" Then
                                C = C + 1

                                Try
                                    ds.Tables("sum").Clear()
                                Catch ex As Exception

                                End Try
                                sqlStr = " SELECT count(*) as C  FROM   tmp_ShuttleService   Where  Ckount ='1'  and  OT_Time='" & dr1("OT_Time") & "' and  TimeIn_Out='" & [CType] & "' and Bus_NO='" & BusNo & "' and  Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
                                GetDataset(ds, sqlStr, "sum", False)

                                If Val(ds.Tables("sum").Rows(0)("C") & "") > 0 Then
                                    n1 = Val(ds.Tables("sum").Rows(0)("C") & "")
                                Else
                                    n1 = ""
                                End If
                                OT = 0
                                If Shift1 > 0 Then
                                    OT = Val(n1) \ Shift1
                                    If (Val(n1) Mod Shift1) > 0 Then
                                        OT = OT + 1
                                    End If
                                End If

                                If OT = 0 Then
                                    FG = ""
                                Else
                                    FG = OT & ""
                                End If

                                cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & C & " ='" & n1 & "'  ,BusCount" & C & " = '" & FG & "'   Where IDcompany = " & LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='" & BusNo & "' "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdTxt()
                                cExecute.SqlParameterClear()
                                cExecute.ExecuteNonQuery()
                            End If
                        Else
                            If dr1("OT_Time") & "" <> "" Then
                                C = C + 1

                                Try
                                    ds.Tables("sum").Clear()
                                Catch ex As Exception

                                End Try
                                sqlStr = " SELECT count(*) as C  FROM   tmp_ShuttleService   Where   Ckount ='1'   and OT_Time='" & dr1("OT_Time") & "' and  TimeIn_Out='" & [CType] & "' and Bus_NO='" & BusNo & "' and  Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
                                GetDataset(ds, sqlStr, "sum", False)

                                If Val(ds.Tables("sum").Rows(0)("C") & "") > 0 Then
                                    n1 = Val(ds.Tables("sum").Rows(0)("C") & "")
                                Else
                                    n1 = ""
                                End If
                                Dim OT As Integer = 0
                                If Shift1 > 0 Then
                                    OT = Val(n1) \ Shift1
                                    If (Val(n1) Mod Shift1) > 0 Then
                                        OT = OT + 1
                                    End If
                                End If

                                If OT = 0 Then
                                    FG = ""
                                Else
                                    FG = OT & ""
                                End If

                                cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & C & " ='" & n1 & "'  ,BusCount" & C & " = '" & FG & "'   Where IDcompany = " & LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='" & BusNo & "' "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdTxt()
                                cExecute.SqlParameterClear()
                                cExecute.ExecuteNonQuery()

                            End If

                        End If
                    Next

                End If

            Next

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MsgBox("error:" & ex.Message)
        End Try
        xgp1.Visible = False
        xgp2.Visible = False

    End Sub


    ''' <summary>
    ''' Fills table Table of ds from sql through the form's table adapter.
    ''' </summary>
    Sub GetDataset(ByVal ds As DataSet, ByVal sql As String, ByVal Table As String, Optional ByVal WithKey As Boolean = False)
        da_Table.GetDataset(ds, sql, Table, WithKey)
    End Sub

    ''' <summary>
    ''' A day whose plan is closed (a tmp_ShuttleServiceClose row for the company and date) can only
    ''' be reopened (Delete); an open day can only be saved (Save), which closes it.
    ''' </summary>
    Sub CkButton_save()
        Dim dt As DataTable = da_Table.GetDataTable("SELECT COUNT(*) AS C FROM tmp_ShuttleServiceClose Where IDCompany=@p1 and Date_=@p2", "ckClose", _
            New SqlParameter() {New SqlParameter("@p1", Val(LoginTime.ID_Company & "")), New SqlParameter("@p2", ccbDate.Value.Date)})
        Dim Closed As Boolean = Val(dt.Rows(0)("C") & "") > 0
        SetToolsBar(tlbMenubar, False, False, Closed, Not Closed, False, False, False, False, False, False, False, False, True, "")
    End Sub
End Class
