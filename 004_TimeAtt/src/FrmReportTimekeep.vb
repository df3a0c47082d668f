' Builds the data behind the form's time-attendance reports. The quality routine first removes
' this company's rows from Tmp_Report and loads the filtered person list. For each person it then
' sums leave, late, early-leave and absence values from TAM_TimeDay over the date range of the two
' calendar combos, turns them into text and inserts one Tmp_Report row. The leave-check loader
' fills the Load_ConfigLeave table of the shared ds_Table dataset with persons joined to
' TAP_DataTime.
Imports Janus.Windows.GridEX
Imports Janus.Windows.CalendarCombo
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports FileHelpers
Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form


#Region "Quality"
    Public Sub tmpreportQuality()
        Dim r As DataRow
        Dim HpD As Double
        Dim mywh As String
        mywh = M_Declared.LoginTime.L_Wh
        cExecute = New connExecute("")
        ' The company's old rows are removed and committed before any new row is inserted, so a
        ' rerun replaces the previous results instead of adding to them.
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From Tmp_Report  Where Com = ?"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@P1", "NV", Com_name)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        ' Khong xoa se make Crystal report e ???
        Dim mang() As Long
        Dim tb() As String
        Dim lHours(8) As Integer
        '---- Tinh so ngay cong trong T, L1, l2 
        Dim Diemdanh As String

        ReDim mang(2)
        ReDim tb(8)

        Diemdanh = _Wh()
        Try
            ' The table does not exist on the first run, so the indexer returns Nothing; the
            ' resulting exception is swallowed so the reload can go ahead.
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try

        ' The login's base FROM clause, its L_Wh filter and the _Wh() filter together decide which
        ' persons are processed.
        sqlStr = "Select PNT_Person.TypeProcessSalary , PNT_Person.Personid  " & _
                M_Declared.LoginTime.sqlForm & mywh & "  " & Diemdanh

        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        mang(1) = 0
        mang(2) = 0
        ' mang(0) holds the number of persons to process and mang(1) counts those done in the
        ' loop.
        mang(0) = ds_Table.Tables("Navigation").Rows.Count
        '-----Tong so cong trong cac Tab
        For Each r In ds_Table.Tables("Navigation").Rows
            '-----Bien mang phan tu thu 1 la so cong T     
            tb(1) = ""
            '-----Bien mang phan tu thu 1 la l1        
            tb(2) = ""
            '-----Bien mang phan tu thu1 la l2     
            tb(3) = ""
            tb(4) = ""
            tb(5) = ""
            tb(6) = ""
            tb(7) = ""
            tb(8) = ""

            '--- Tong so gio trong 1 ngay
            If r("TypeProcessSalary") = "M" Then
                ' HpD splits the summed values into whole days and a remainder; persons whose
                ' TypeProcessSalary is "M" use HP_M, and all others use HP_D.
                HpD = M_Declared.LoginTime.HP_M
            Else
                HpD = M_Declared.LoginTime.HP_D
            End If
            Try
                ds_Table.Tables("N5").Clear()
            Catch ex As Exception
            End Try
            '-- Tong so gio L-3
            sqlStr = "SELECT    sum(LeaveI3 + LeaveD3) AS L3, sum(LeaveI6 + LeaveD6) AS L4, sum(LeaveI2 + LeaveD2) AS L2, sum(LeaveI1 + LeaveD1) AS L1," & _
                        "sum(Late_TimeIn) as SumLate,sum(Beforce_TimeOut) as SumBefoce,Sum(C_DayAbs_D) as SumAbsDay  FROM   TAM_TimeDay Where  PersonID  =" & r("personid") & _
                        " and   WorkDay   >= '" & M_Num.ConvertDate(CalendarCombo2.Value) & "' AND   WorkDay   <=  '" & M_Num.ConvertDate(CalendarCombo1.Value) & "'   "

            ' The aggregate query returns one row even when no days match, so Rows(0) is present;
            ' the sums are then NULL, and appending "" before Val turns them into 0.
            da_Table.GetDataset(ds_Table, sqlStr, "N5", False)
            '******L3****
            lHours(1) = Val(ds_Table.Tables("N5").Rows(0)("L3") & "")
            ' Each leave total becomes "days-h:mm": integer division by HpD gives the days, and
            ' the remainder Mod HpD is split by \60 and Mod 60. For example, with HpD 480 and a
            ' sum of 1000, 1000\480 is 2 and 1000 Mod 480 is 40, giving "2-0:40".
            tb(1) = CStr(lHours(1) \ HpD)
            lHours(1) = Val(ds_Table.Tables("N5").Rows(0)("L3") & "") Mod HpD
            tb(1) = tb(1) & "-" & lHours(1) \ 60 & ":" & Format((lHours(1) Mod 60), "00")
            '******L4****
            lHours(2) = Val(ds_Table.Tables("N5").Rows(0)("L4") & "")
            tb(2) = CStr(lHours(2) \ HpD)
            lHours(2) = Val(ds_Table.Tables("N5").Rows(0)("L4") & "") Mod HpD
            tb(2) = tb(2) & "-" & lHours(2) \ 60 & ":" & Format((lHours(2) Mod 60), "00")
            '******L2****
            lHours(3) = Val(ds_Table.Tables("N5").Rows(0)("L2") & "")
            tb(3) = CStr(lHours(3) \ HpD)
            lHours(3) = Val(ds_Table.Tables("N5").Rows(0)("L2") & "") Mod HpD
            tb(3) = tb(3) & "-" & lHours(3) \ 60 & ":" & Format((lHours(3) Mod 60), "00")
            '******L1****
            lHours(4) = Val(ds_Table.Tables("N5").Rows(0)("L1") & "")
            tb(4) = CStr(lHours(4) \ HpD)
            lHours(4) = Val(ds_Table.Tables("N5").Rows(0)("L1") & "") Mod HpD
            tb(4) = tb(4) & "-" & lHours(4) \ 60 & ":" & Format((lHours(4) Mod 60), "00")

            lHours(5) = Val(ds_Table.Tables("N5").Rows(0)("SumLate") & "")
            ' Late and early-leave totals have no day part and are shown only as h:mm, so a sum of
            ' 135 gives "2:15".
            tb(5) = lHours(5) \ 60 & ":" & Format((lHours(5) Mod 60), "00")
            lHours(6) = Val(ds_Table.Tables("N5").Rows(0)("SumBefoce") & "")
            tb(6) = lHours(6) \ 60 & ":" & Format((lHours(6) Mod 60), "00")

            'CongNghi
            lHours(7) = Val(ds_Table.Tables("N5").Rows(0)("SumAbsDay") & "")
            ' The absence total uses the same days-h:mm format as the leave totals.
            tb(7) = lHours(7) \ HpD

            lHours(7) = Val(ds_Table.Tables("N5").Rows(0)("SumAbsDay") & "") Mod HpD
            tb(7) = tb(7) & "-" & lHours(7) \ 60 & ":" & Format((lHours(7) Mod 60), "00")

            ''' Nhom De
            Try
                ' Any exception from Diligent leaves N8 empty instead of stopping the loop.
                tb(8) = CStr(Diligent(r("personid")))
            Catch ex As Exception
                tb(8) = ""
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Each person's row is inserted in its own transaction. On error only that row is
                ' rolled back and the loop moves on, so Tmp_Report can lack some persons.
                cmdsqlStr = " insert into  Tmp_Report (" & _
                             "Com,PersonID,N1,N2,N3, N4,N5,N6,N7,N8) " & _
                             "values(?,?,?,?,?,?,?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NM", r("Personid"))
                cExecute.sqlParameter_Value("@P3", "NV", tb(1))
                cExecute.sqlParameter_Value("@P4", "NV", tb(2))
                cExecute.sqlParameter_Value("@P5", "NV", tb(3))
                cExecute.sqlParameter_Value("@P6", "NV", tb(4))
                cExecute.sqlParameter_Value("@P7", "NV", tb(5))
                cExecute.sqlParameter_Value("@P8", "NV", tb(6))
                cExecute.sqlParameter_Value("@P9", "NV", tb(7))
                cExecute.sqlParameter_Value("@P10", "NV", tb(8))

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            mang(1) += 1
            ' DoEvents lets the form process pending messages during a long loop.
            Application.DoEvents()
        Next

    End Sub
#End Region
    '--- Load Perpare
    Public Sub LoadPersonCkLeave()
        Dim Diemdanh As String
        Diemdanh = _Wh()
        ' The empType() condition is appended after the _Wh() filter, and both follow L_Wh in the
        ' WHERE clause.
        Diemdanh = Diemdanh & empType()

        Try
            ds_Table.Tables("Load_ConfigLeave").Clear()
        Catch ex As Exception
        End Try

        '--- Join
        sqlStr = "SELECT  PNT_Person.TypeProcessSalary, PNT_Person.StartDate,PNT_Person.PassDate , dbo.date1(PNT_Person.StartDate, '" & M_Num.ConvertDate(ccb1.Value) & "') AS WorkLife , TAP_DataTime.* , PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name,PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT  " & M_Declared.LoginTime.sqlForm & " INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  " & M_Declared.LoginTime.L_Wh & Diemdanh & " Order by PNT_Person.PersonCode"

        ' Rows come ordered by PersonCode. WorkLife is returned by the database function
        ' dbo.date1, called with the person's StartDate and the ccb1 date.
        da_Table.GetDataset(ds_Table, sqlStr, "Load_ConfigLeave", False)

    End Sub


End Class
