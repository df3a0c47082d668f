' Builds per-person monthly shift data for this report form and stores it in Tmp_Shift, and fills
' the carry-over columns of TAM_TimeDay. Ck_Data merges day codes and CKH flags from the template
' row and then the employee row into the shared D and H arrays. SaveData then writes D, H and OT,
' the totals passed in and the count of days per shift case into one Tmp_Shift row per person and
' OrderShift. Ck_Data never clears a day, so the arrays must be filled for a person before
' SaveData is called for that person. cal_TmpCar runs on its own: for each filtered person, it
' copies each qualifying day's time-out and tmp_6 into the next day's row.
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.GridEX
Imports System.Data.SqlClient
Partial Public Class FrmReport2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Arrays indexed by day number 1 to 31, with index 0 unused, so each needs at least 32
    ''' elements before Ck_Data or SaveData run. They are form fields shared between calls, so
    ''' values stay from one call to the next.
    ''' </summary>
    Dim D() As String, H() As Boolean, OT() As Integer
    ''' <summary>
    ''' After Ck_Data these hold row 0 of their tables, and only when that table has rows.
    ''' </summary>
    Dim ShiftEmp As DataRow, Shifttemplate As DataRow
    ''' <summary>
    ''' Together with ccb1, gives the date range that cal_TmpCar uses: ccb1.Value is the first day
    ''' and ccb2.Value the last.
    ''' </summary>
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb1 As Janus.Windows.CalendarCombo.CalendarCombo

    ''' <summary>
    ''' Fills D and H in two passes, template first and employee second, so a non-empty employee day
    ''' wins. For example, template DS5 "A" and employee DS5 "B" give D(5)="B". If the employee DS5
    ''' is empty, D(5) stays "A".
    ''' </summary>
    Public Sub Ck_Data()
        With ds_Table
            If .Tables("Shifttemplate").Rows.Count > 0 Then
                Shifttemplate = .Tables("Shifttemplate").Rows(0)
                For i As Integer = 1 To 31
                    ' Appending "" turns a DBNull column into an empty string, so a null DS value
                    ' counts as no entry and the day keeps its previous D and H values.
                    If (Shifttemplate("DS" & i) & "") <> "" Then
                        D(i) = Shifttemplate("DS" & i)
                        H(i) = Shifttemplate("CKH" & i)
                    End If
                Next
            End If
            ' Applied after the template so that the employee's own days override it.
            If .Tables("ShiftEmp").Rows.Count > 0 Then
                ShiftEmp = .Tables("ShiftEmp").Rows(0)
                For i As Integer = 1 To 31
                    If (ShiftEmp("DS" & i) & "") <> "" Then
                        D(i) = ShiftEmp("DS" & i)
                        H(i) = ShiftEmp("CKH" & i)
                    End If
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Derives the C1 to C4 counts from D and writes them together with D, H, OT and the given
    ''' totals. The row for this id and OrderShift is created first if it does not exist.
    ''' </summary>
    Public Sub SaveData(ByVal id As Integer, ByVal OrderShift As String, ByVal HOT As Double, ByVal HDay As Double, ByVal HOTC As Integer, ByVal HDayC As Integer, ByVal Cm_ID As Double, ByVal C_OFF As Integer)
        Try
            ' The indexer returns Nothing before the table has ever been filled, so Clear would
            ' throw on the first call; the empty Catch lets that case pass.
            ds_Table.Tables("Ck").Clear()
        Catch ex As Exception
        End Try
        ' Single quotes in OrderShift are doubled so that the value stays one SQL literal.
        sqlStr = "SELECT  Tmp_Shift.personid from Tmp_Shift Where personid=" & id & " and OrderShift='" & Replace(OrderShift, "'", "''") & "'"
        da_Table.GetDataset(ds_Table, sqlStr, "CK", False)
        ' One Tmp_Shift row is kept per person and OrderShift. It is inserted only when missing,
        ' and the update below then fills it. If the insert fails it is rolled back and the error
        ' is passed on to the caller.
        If ds_Table.Tables("Ck").Rows.Count <= 0 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into   Tmp_Shift(personID,OrderShift,CM_CostID) values( " & id & ",'" & Replace(OrderShift, "'", "''") & "'," & Cm_ID & ")"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                Throw
            End Try
        End If

        Dim Code As String = ""
        Dim CD1 As Integer = 0, CD2 As Integer = 0, CD3 As Integer = 0, CD4 As Integer = 0
        Dim vK() As DataRow, Kdatem As Double
        ' Counts each non-empty day once by the ShiftCase of its base shift code. Days whose code
        ' is not found in TAM_Shift are not counted at all.
        For i As Integer = 1 To 31
            If D(i) & "" <> "" Then
                Code = D(i)
                ' Removes markers added to the code so that only the base code is left. For
                ' example, "M+" becomes "M".
                Code = Code.Replace("+", "")
                Try
                    ' An unset CodeFood entry becomes an empty search string, and String.Replace
                    ' throws on that. Each Try therefore skips only that one entry.
                    Code = Code.Replace(M_Declared.LoginTime.CodeFood(1) & "", "")
                Catch ex As Exception
                End Try
                Try
                    Code = Code.Replace(M_Declared.LoginTime.CodeFood(2) & "", "")
                Catch ex As Exception
                End Try
                Try
                    Code = Code.Replace(M_Declared.LoginTime.CodeFood(3) & "", "")
                Catch ex As Exception
                End Try
                Try
                    Code = Code.Replace(M_Declared.LoginTime.CodeFood(4) & "", "")
                Catch ex As Exception
                End Try
                Try
                    Code = Code.Replace(M_Declared.LoginTime.CodeFood(5) & "", "")
                Catch ex As Exception
                End Try
                Try
                    Code = Code.Replace(M_Declared.LoginTime.CodeFood(6) & "", "")
                Catch ex As Exception
                End Try
                ' Only under process type 240 are these two-letter parts also removed before the
                ' lookup.
                If M_Declared.LoginTime.TypeProcess = 240 Then
                    If InStr(Code, "VD") > 0 Then Code = Code.Replace("VD", "")
                    If InStr(Code, "VE") > 0 Then Code = Code.Replace("VE", "")
                    If InStr(Code, "PD") > 0 Then Code = Code.Replace("PD", "")
                    If InStr(Code, "PE") > 0 Then Code = Code.Replace("PE", "")
                    If InStr(Code, "SD") > 0 Then Code = Code.Replace("SD", "")
                    If InStr(Code, "SE") > 0 Then Code = Code.Replace("SE", "")
                    If InStr(Code, "TD") > 0 Then Code = Code.Replace("TD", "")
                    If InStr(Code, "TE") > 0 Then Code = Code.Replace("TE", "")
                End If
                ' Looks up the cleaned code in the TAM_Shift table already loaded in ds_Table.
                vK = ds_Table.Tables("TAM_Shift").Select("Shift_Code = '" & Code & "'")
                Try
                    ' vK(0) throws when nothing matched, and the Catch then leaves every counter
                    ' unchanged. A blank ShiftCase gives Val 0, which falls into CD4, as does any
                    ' value other than 1, 2 or 3.
                    Kdatem = Val(vK(0)("ShiftCase") & "")
                    If Kdatem = 1 Then
                        CD1 += 1
                    ElseIf Kdatem = 2 Then
                        CD2 += 1
                    ElseIf Kdatem = 3 Then
                        CD3 += 1
                    Else
                        CD4 += 1
                    End If
                Catch ex As Exception
                End Try
            End If

            ' Runs once per day so that the form stays responsive during the loop.
            System.Windows.Forms.Application.DoEvents()
        Next
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' Each ? marker is filled in the order the parameter calls below add their values. The
        ' order runs D1 to D31, H1 to H31, OT1 to OT31, then HDay, HOT, HDayc, HOTc, C_OFF and C1
        ' to C4.
        cmdsqlStr = " Update  Tmp_Shift  set " & _
              "D1=?,D2=?,D3=?,D4=?,D5=?,D6=?,D7=?,D8=?,D9=?,D10=?,D11=?,D12=?,D13=?,D14=?,D15=?,D16=?,D17=?,D18=?,D19=?,D20=?," & _
                "D21=?,D22=?,D23=?,D24=?,D25=?,D26=?,D27=?,D28=?,D29=?,D30=?,D31=?  ," & _
              "H1=?,H2=?,H3=?,H4=? ,H5=?,H6=?,H7=?,H8=?,H9=?,H10=?,H11=?,H12=?,H13=?,H14=?,H15=?,H16=?,H17=?,H18=?,H19=?,H20=?," & _
                  "H21=?,H22=?,H23=?,H24=?,H25=?,H26=?,H27=?,H28=?,H29=?,H30=?,H31=? ," & _
              "OT1=?,OT2=?,OT3=?,OT4=?,OT5=?,OT6=?,OT7=?,OT8=?,OT9=?,OT10=?,OT11=?,OT12=?,OT13=?,OT14=?,OT15=?,OT16=?,OT17=?,OT18=?,OT19=?,OT20=?," & _
                "OT21=?,OT22=?,OT23=?,OT24=?,OT25=?,OT26=?,OT27=?,OT28=?,OT29=?,OT30=?,OT31=?" & _
              ",HDay=?,HOT=? ,HDayc=?,HOTc=? ,C_OFF=? ,C1=? ,C2=?,C3=?,C4=?   Where personID= " & id & " and OrderShift='" & Replace(OrderShift, "'", "''") & "'"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        ' The names @p1 to @p102 number the values in marker order. If a column is added or moved,
        ' its call must be moved to the matching place.
        cExecute.sqlParameter_Value("@p1", "NV", D(1))
        cExecute.sqlParameter_Value("@p2", "NV", D(2))
        cExecute.sqlParameter_Value("@p3", "NV", D(3))
        cExecute.sqlParameter_Value("@p4", "NV", D(4))
        cExecute.sqlParameter_Value("@p5", "NV", D(5))
        cExecute.sqlParameter_Value("@p6", "NV", D(6))
        cExecute.sqlParameter_Value("@p7", "NV", D(7))
        cExecute.sqlParameter_Value("@p8", "NV", D(8))
        cExecute.sqlParameter_Value("@p9", "NV", D(9))
        cExecute.sqlParameter_Value("@p10", "NV", D(10))
        cExecute.sqlParameter_Value("@p11", "NV", D(11))
        cExecute.sqlParameter_Value("@p12", "NV", D(12))
        cExecute.sqlParameter_Value("@p13", "NV", D(13))
        cExecute.sqlParameter_Value("@p14", "NV", D(14))
        cExecute.sqlParameter_Value("@p15", "NV", D(15))
        cExecute.sqlParameter_Value("@p16", "NV", D(16))
        cExecute.sqlParameter_Value("@p17", "NV", D(17))
        cExecute.sqlParameter_Value("@p18", "NV", D(18))
        cExecute.sqlParameter_Value("@p19", "NV", D(19))
        cExecute.sqlParameter_Value("@p20", "NV", D(20))
        cExecute.sqlParameter_Value("@p21", "NV", D(21))
        cExecute.sqlParameter_Value("@p22", "NV", D(22))
        cExecute.sqlParameter_Value("@p23", "NV", D(23))
        cExecute.sqlParameter_Value("@p24", "NV", D(24))
        cExecute.sqlParameter_Value("@p25", "NV", D(25))
        cExecute.sqlParameter_Value("@p26", "NV", D(26))
        cExecute.sqlParameter_Value("@p27", "NV", D(27))
        cExecute.sqlParameter_Value("@p28", "NV", D(28))
        cExecute.sqlParameter_Value("@p29", "NV", D(29))
        cExecute.sqlParameter_Value("@p30", "NV", D(30))
        cExecute.sqlParameter_Value("@p31", "NV", D(31))

        cExecute.sqlParameter_Value("@p32", "B", H(1))
        cExecute.sqlParameter_Value("@p33", "B", H(2))
        cExecute.sqlParameter_Value("@p34", "B", H(3))
        cExecute.sqlParameter_Value("@p35", "B", H(4))
        cExecute.sqlParameter_Value("@p36", "B", H(5))
        cExecute.sqlParameter_Value("@p37", "B", H(6))
        cExecute.sqlParameter_Value("@p38", "B", H(7))
        cExecute.sqlParameter_Value("@p39", "B", H(8))
        cExecute.sqlParameter_Value("@p40", "B", H(9))
        cExecute.sqlParameter_Value("@p41", "B", H(10))
        cExecute.sqlParameter_Value("@p42", "B", H(11))
        cExecute.sqlParameter_Value("@p43", "B", H(12))
        cExecute.sqlParameter_Value("@p44", "B", H(13))
        cExecute.sqlParameter_Value("@p45", "B", H(14))
        cExecute.sqlParameter_Value("@p46", "B", H(15))
        cExecute.sqlParameter_Value("@p47", "B", H(16))
        cExecute.sqlParameter_Value("@p48", "B", H(17))
        cExecute.sqlParameter_Value("@p49", "B", H(18))
        cExecute.sqlParameter_Value("@p50", "B", H(19))
        cExecute.sqlParameter_Value("@p51", "B", H(20))
        cExecute.sqlParameter_Value("@p52", "B", H(21))
        cExecute.sqlParameter_Value("@p53", "B", H(22))
        cExecute.sqlParameter_Value("@p54", "B", H(23))
        cExecute.sqlParameter_Value("@p55", "B", H(24))
        cExecute.sqlParameter_Value("@p56", "B", H(25))
        cExecute.sqlParameter_Value("@p57", "B", H(26))
        cExecute.sqlParameter_Value("@p58", "B", H(27))
        cExecute.sqlParameter_Value("@p59", "B", H(28))
        cExecute.sqlParameter_Value("@p60", "B", H(29))
        cExecute.sqlParameter_Value("@p61", "B", H(30))
        cExecute.sqlParameter_Value("@p62", "B", H(31))

        ' OT is written exactly as it stands, since nothing in this file assigns to it.
        cExecute.sqlParameter_Value("@p63", "I", OT(1))
        cExecute.sqlParameter_Value("@p64", "I", OT(2))
        cExecute.sqlParameter_Value("@p65", "I", OT(3))
        cExecute.sqlParameter_Value("@p66", "I", OT(4))
        cExecute.sqlParameter_Value("@p67", "I", OT(5))
        cExecute.sqlParameter_Value("@p68", "I", OT(6))
        cExecute.sqlParameter_Value("@p69", "I", OT(7))
        cExecute.sqlParameter_Value("@p70", "I", OT(8))
        cExecute.sqlParameter_Value("@p71", "I", OT(9))
        cExecute.sqlParameter_Value("@p72", "I", OT(10))
        cExecute.sqlParameter_Value("@p73", "I", OT(11))
        cExecute.sqlParameter_Value("@p74", "I", OT(12))
        cExecute.sqlParameter_Value("@p75", "I", OT(13))
        cExecute.sqlParameter_Value("@p76", "I", OT(14))
        cExecute.sqlParameter_Value("@p77", "I", OT(15))
        cExecute.sqlParameter_Value("@p78", "I", OT(16))
        cExecute.sqlParameter_Value("@p79", "I", OT(17))
        cExecute.sqlParameter_Value("@p80", "I", OT(18))
        cExecute.sqlParameter_Value("@p81", "I", OT(19))
        cExecute.sqlParameter_Value("@p82", "I", OT(20))
        cExecute.sqlParameter_Value("@p83", "I", OT(21))
        cExecute.sqlParameter_Value("@p84", "I", OT(22))
        cExecute.sqlParameter_Value("@p85", "I", OT(23))
        cExecute.sqlParameter_Value("@p86", "I", OT(24))
        cExecute.sqlParameter_Value("@p87", "I", OT(25))
        cExecute.sqlParameter_Value("@p88", "I", OT(26))
        cExecute.sqlParameter_Value("@p89", "I", OT(27))
        cExecute.sqlParameter_Value("@p90", "I", OT(28))
        cExecute.sqlParameter_Value("@p91", "I", OT(29))
        cExecute.sqlParameter_Value("@p92", "I", OT(30))
        cExecute.sqlParameter_Value("@p93", "I", OT(31))


        ' HDay is added before HOT to match "HDay=?,HOT=?" in the statement, and HDayC before HOTC
        ' for the same reason.
        cExecute.sqlParameter_Value("@p94", "F", HDay)
        cExecute.sqlParameter_Value("@p95", "F", HOT)
        cExecute.sqlParameter_Value("@p96", "F", HDayC)
        cExecute.sqlParameter_Value("@p97", "F", HOTC)
        cExecute.sqlParameter_Value("@p98", "I", C_OFF)
        ' C1 to C4 receive the per-case day counts from the loop above.
        cExecute.sqlParameter_Value("@p99", "I", CD1)
        cExecute.sqlParameter_Value("@p100", "I", CD2)
        cExecute.sqlParameter_Value("@p101", "I", CD3)
        cExecute.sqlParameter_Value("@p102", "I", CD4)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

    End Sub


    ''' <summary>
    ''' For each person in the filtered list, blanks tmpCar1 and tmpCar2 over the ccb1 to ccb2
    ''' range. Each qualifying day's time-out and tmp_6 are then written into the row for the
    ''' following day. Progress is shown on XtraProgressBar1 while the loop runs.
    ''' </summary>
    Public Sub cal_TmpCar()
        Dim OrderBy1 As String = M_Declared.LoginTime.L_Wh_NoResig
        ' Slot 0 holds the total number of people, slot 1 the number done so far, and slot 2 is
        ' only set to zero.
        Dim _perID() As Long = New Long(2) {}
        Dim Datevl As Date, c_Name As String
        Dim whstr As String = _Wh()
        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "Select  PNT_Person.Personid  " & M_Declared.LoginTime.sqlForm & OrderBy1 & "  " & whstr

        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)

        ' The total is taken before the loop, and the loop body only runs when rows exist, so the
        ' percentage below never divides by zero.
        _perID(1) = 0 : _perID(2) = 0 : _perID(0) = ds_Table.Tables("Navigation").Rows.Count

        xgp1.Visible = True
        Me.xgp2.Visible = True

        XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
        XtraProgressBar1.BarValue = 0

        For Each kkk As DataRow In ds_Table.Tables("Navigation").Rows
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Resets the carry-over columns for this person over the whole range, so values from
            ' an earlier run do not remain.
            cmdsqlStr = "Update [TAM_TimeDay] set [tmpCar1]='',[tmpCar2]=0  "
            cmdsqlStr &= "  Where Personid=" & kkk("Personid") & " and (TAM_TimeDay.WorkDay BETWEEN '" & M_Num.ConvertDate(ccb1.Value) & "' AND '" & M_Num.ConvertDate(ccb2.Value) & "')  "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            Try
                ds_Table.Tables("TAM_TimeDay").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "Select  WorkDay,tmp_6,ShiftInDay_TimeOut  from TAM_TimeDay "
            ' Starts one day before ccb1 so that a qualifying row on that day can still fill the
            ' first day of the range. Only rows with ShiftCodeType '2' and a positive tmp_6 are
            ' used.
            sqlStr &= "  Where Personid=" & kkk("Personid") & " and (TAM_TimeDay.WorkDay BETWEEN '" & M_Num.ConvertDate(ccb1.Value.AddDays(-1)) & "' AND '" & M_Num.ConvertDate(ccb2.Value) & "')  and ShiftCodeType='2' and  tmp_6 >0 "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_TimeDay", False)
            If ds_Table.Tables("TAM_TimeDay").Rows.Count > 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                For Each krr As DataRow In ds_Table.Tables("TAM_TimeDay").Rows
                    c_Name = ""
                    Try
                        ' If the time-out cannot be formatted, c_Name stays empty and an empty
                        ' string is written.
                        c_Name = Format(krr("ShiftInDay_TimeOut"), "HH:mm")
                    Catch ex As Exception
                    End Try

                    Datevl = krr("WorkDay")
                    cmdsqlStr = "Update [TAM_TimeDay] set [tmpCar1]='" & c_Name & "',[tmpCar2]=" & Val(krr("tmp_6") & "")
                    ' Writes into the next day's row. For example, a WorkDay with time-out 06:30
                    ' and tmp_6 = 2 sets tmpCar1='06:30' and tmpCar2=2 on the day after it.
                    cmdsqlStr &= "  Where Personid=" & kkk("Personid") & " and TAM_TimeDay.WorkDay = '" & M_Num.ConvertDate(Datevl.AddDays(1)) & "'   "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                Next
                ' All of this person's next-day updates are committed together in one transaction.
                cExecute.Commit()
            End If

            _perID(1) = _perID(1) + 1 : System.Windows.Forms.Application.DoEvents()
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
                ' Updates the bar every 20 people as a truncated percentage. For example, 40 done
                ' out of 150 gives Int(26.67) = 26.
                If _perID(1) Mod 20 = 0 Then Me.XtraProgressBar1.BarValue = Int(_perID(1) / _perID(0) * 100)
            End If
        Next
        xgp1.Visible = False
        Me.xgp2.Visible = False
    End Sub

End Class
