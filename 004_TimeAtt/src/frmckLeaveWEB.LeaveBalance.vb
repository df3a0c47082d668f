' Works out one person's entitlement, amount taken and balance for a single leave type, all in
' minutes, with a working day counted as HP minutes, and writes each as day, hour and minute text
' into Leave_N(1) to Leave_N(3). Load_Leav reads the person named by the form's tmpID, sets HP,
' and fills LeaveL1 and Leave_N(1) from either the leave configuration or the per-process
' annual-leave formulas. It then picks cutoff dates and a history year from TAM_SETUPCompany and
' calls Cal_Leave last, because Cal_Leave needs LeaveL1 and HP already set. The form also loads
' its mail server settings and a document folder read from a text file.
Partial Public Class frmckLeaveWEB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The person comes from the form field tmpID, not from a parameter. Lavel_Leave only selects
    ''' the configuration row, and typeEmp only matters for SummerJP cutoff dates.
    ''' </summary>
    Sub Load_Leav(ByVal ID_Leave, ByVal Lavel_Leave, ByVal typeEmp)

        Dim dt As New DataSet, entitledMinutes As Integer
        Dim T_Leave() As String
        Dim Mydata As Mydata = New Mydata(adoConn)
        Dim rowT As DataRow
        Dim Year_Leave_Person As String
        ' A blank or Nothing ID_Leave becomes "" after concatenation, so the sub returns and HP,
        ' LeaveL1 and Leave_N keep their previous values.
        If Trim(ID_Leave & "") = "" Then
            Exit Sub
        End If
        Try
            dt.Tables("T").Clear()
        Catch ex As Exception
        End Try

        ' A single joined row gives the HP override, the carried leave-4 text, the moved, new and
        ' used annual amounts, and the start and pass dates used by the annual formulas below.
        sqlStr = "SELECT   TAP_DataTime.Year_Leave4, TAP_DataTime.OTSum_Year,  PNT_Person.TypeProcessSalary,TAP_DataTime.Move_Annal_D , TAP_DataTime.Move_Annal_H,TAP_DataTime.Move_Annal_M,TAP_DataTime.New_Annal_D,TAP_DataTime.New_Annal_H,TAP_DataTime.New_Annal_M " & _
    " , PNT_Person.StartDate ,   PNT_Person.PassDate ,TAP_DataTime.User_Annal_M, TAP_DataTime.User_Annal_H " & _
                    "   ,TAP_DataTime.New_Annal_AVG , TAP_DataTime.HperUser  " & _
    " FROM PNT_Person INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " & _
                         " Where  PNT_Person.PersonID = " & Val(tmpID)
        Mydata.GetDataset(dt, sqlStr, "T")


        If dt.Tables("T").Rows.Count > 0 Then
            rowT = dt.Tables("T").Rows(0)
            ' HP is the number of minutes in one working day. Monthly staff ("M") take
            ' LoginTime.HP_M and everyone else takes HP_D.
            If rowT("TypeProcessSalary") = "M" Then

                HP = LoginTime.HP_M
            Else
                HP = LoginTime.HP_D
            End If
            Try
                ' An "h:mm" HperUser overrides the default, so "7:30" gives 7*60+30 = 450. Text
                ' without a colon makes Lt(1) fail before HP is assigned, and HP keeps the
                ' type-based value.
                If rowT("HperUser") & "" <> "" Then
                    Dim Lt() As String = Split(rowT("HperUser"), ":")
                    HP = Val(Lt(0)) * 60 + Val(Lt(1))
                End If
            Catch ex As Exception
            End Try

        Else
            ' Without a person row HP is 1, so the later \ HP and Mod HP never divide by zero.
            HP = 1
        End If

        ' Leave type 1 uses the annual formulas in the Else branch. Every other type reads its
        ' fixed amount from TAM_ConfigLeave for this level and company.
        If ID_Leave <> 1 Then

            Try
                dt.Tables("LoadLeave").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT  TAM_ConfigLeave.* FROM TAM_ConfigLeave "
            sqlStr += " where Leave_Level =" & Val(Lavel_Leave & "") & " and ID_Company=" & LoginTime.ID_Company
            sqlStr += " and ID_Leave =" & Val(ID_Leave & "")
            Mydata.GetDataset(dt, sqlStr, "LoadLeave")

            ' With no configuration row, LeaveL1 and Leave_N(1) are left untouched from the last
            ' call.
            If dt.Tables("LoadLeave").Rows.Count > 0 Then

                ' For leave 4 with Type_Leave4_20TR on, the person's carried Year_Leave4 ("d-h:m")
                ' is added to the configured amount. For example, 10 configured days with HP 480
                ' gives 4800, and "2-3:15" with HP_M 480 adds 960+195, for 5955. The carried days
                ' use HP_M or HP_D rather than the HperUser override. Text without "-" or ":"
                ' fails inside the Try, which keeps only the configured amount.
                If (LoginTime.Type_Leave4_20TR = 1 And ID_Leave = 4) Then
                    entitledMinutes = Val(dt.Tables("LoadLeave").Rows(0)("LeaveD") & "") * HP + Val(dt.Tables("LoadLeave").Rows(0)("LeaveH") & "") * 60 + Val(dt.Tables("LoadLeave").Rows(0)("LeaveM") & "")

                    Try
                        If rowT("Year_Leave4") & "" <> "" Then
                            Dim T As String = CStr(rowT("Year_Leave4") & "").Trim
                            T_Leave = T.Split("-")
                            Dim T_Leave1() As String
                            T_Leave1 = T_Leave(1).Trim.Split(":")
                            If rowT("TypeProcessSalary") & "" = "M" Then
                                entitledMinutes += Val(T_Leave(0)) * LoginTime.HP_M + Val(T_Leave1(0)) * 60 + T_Leave1(1)
                            Else
                                entitledMinutes += Val(T_Leave(0)) * LoginTime.HP_D + Val(T_Leave1(0)) * 60 + T_Leave1(1)
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    ' LeaveL1 is stored before the sign is removed, so it stays negative for
                    ' Cal_Leave's subtraction.
                    LeaveL1 = entitledMinutes
                    ' The sign is taken off first because \ and Mod truncate toward zero and would
                    ' otherwise put a minus on each part. For example, -500 with HP 480 gives "-1
                    ' วัน 0:20". Minutes are not zero-padded, so 485 shows "1 วัน 0:5".
                    If entitledMinutes < 0 Then
                        entitledMinutes = entitledMinutes * (-1)
                        Leave_N(1) = "-" & (entitledMinutes \ HP) & " " & TMsg.วัน & " " & ((entitledMinutes Mod HP) \ 60) & ":" & ((entitledMinutes Mod HP) Mod 60)
                    Else
                        Leave_N(1) = (entitledMinutes \ HP) & " " & TMsg.วัน & " " & ((entitledMinutes Mod HP) \ 60) & ":" & ((entitledMinutes Mod HP) Mod 60)
                    End If


                Else
                    ' For other leave types the text shows LeaveD exactly as stored, while LeaveL1
                    ' turns days, hours and minutes into minutes.
                    Leave_N(1) = dt.Tables("LoadLeave").Rows(0)("LeaveD") & " " & TMsg.วัน & " " & Val(dt.Tables("LoadLeave").Rows(0)("LeaveH") & "") & ":" & Val(dt.Tables("LoadLeave").Rows(0)("LeaveM") & "")

                    LeaveL1 = Val(dt.Tables("LoadLeave").Rows(0)("LeaveD") & "") * HP + Val(dt.Tables("LoadLeave").Rows(0)("LeaveH") & "") * 60 + Val(dt.Tables("LoadLeave").Rows(0)("LeaveM") & "")
                End If
            End If
        Else


            ' The annual (type 1) amount depends on LoginTime.TypeProcess. The branches differ in
            ' whether they add the moved (Move_Annal_*) and new (New_Annal_*) amounts.
            Select Case LoginTime.TypeProcess
                Case E_TypeProcess.SummerGarvator  'สูตรซัมเมอร์ญี่ปุ่น
                    ' New_Annal_D is passed as days to the formula. The moved amount and the used
                    ' amount are then added. User_Annal_H may be fractional, and CInt rounds after
                    ' multiplying, so 1.5 hours adds 90.
                    entitledMinutes = CalSummerGarvator(Val(rowT("New_Annal_D")), HP, Val(tmpID), rowT("StartDate"))   'มา  + ค่า  
                    entitledMinutes += Val(rowT("Move_Annal_D")) * HP + Val(rowT("Move_Annal_H")) * 60 + Val(rowT("Move_Annal_M"))
                    entitledMinutes += CInt(60 * Val(rowT("User_Annal_H") & "")) + Val(rowT("User_Annal_M") & "")

                    LeaveL1 = entitledMinutes
                    If entitledMinutes < 0 Then
                        entitledMinutes = entitledMinutes * (-1)
                        Leave_N(1) = "-" & (entitledMinutes \ HP) & " " & TMsg.วัน & " " & ((entitledMinutes Mod HP) \ 60) & ":" & ((entitledMinutes Mod HP) Mod 60)
                    Else
                        Leave_N(1) = (entitledMinutes \ HP) & " " & TMsg.วัน & " " & ((entitledMinutes Mod HP) \ 60) & ":" & ((entitledMinutes Mod HP) Mod 60)
                    End If

                Case E_TypeProcess.SummerTH_TY
                    ' Someone who started this year is passed flag 0 with average 0. Anyone else
                    ' is passed flag 1 with New_Annal_AVG. In both cases the moved and new amounts
                    ' are added afterwards.
                    If CDate(rowT("StartDate")).Year = Now.Year Then
                        entitledMinutes = CalSummer_TorteRix(Val(tmpID), rowT("StartDate"), rowT("PassDate"), HP, Now.Date, 0, rowT, 0)

                    Else
                        entitledMinutes = CalSummer_TorteRix(Val(tmpID), rowT("StartDate"), rowT("PassDate"), HP, Now.Date, 1, rowT, Val(rowT("New_Annal_AVG") & ""))
                    End If

                    entitledMinutes = entitledMinutes + (Val(rowT("Move_Annal_D") & "") * HP) + (Val(rowT("Move_Annal_H") & "") * 60) + Val(rowT("Move_Annal_M") & "")
                    entitledMinutes = entitledMinutes + (Val(rowT("New_Annal_D") & "") * HP) + (Val(rowT("New_Annal_H") & "") * 60) + Val(rowT("New_Annal_M") & "")

                    Leave_N(1) = entitledMinutes \ HP & " " & TMsg.วัน & " " & ((entitledMinutes Mod HP) \ 60) & ":" & ((entitledMinutes Mod HP) Mod 60)
                    LeaveL1 = entitledMinutes
                Case E_TypeProcess.SummerCyrirel, E_TypeProcess.SummerJapanese
                    ' In the same-year case only the formula's result counts. Otherwise the moved
                    ' plus new total is passed as the last argument, and the returned value
                    ' replaces it.
                    If CDate(rowT("StartDate")).Year = Now.Year Then
                        entitledMinutes = CalSummer_RallaFen(Val(tmpID), rowT("StartDate"), rowT("PassDate"), HP, Now.Date, 0, rowT, 0)

                    Else
                        entitledMinutes = Val(rowT("Move_Annal_D") & "") * HP + Val(rowT("Move_Annal_H") & "") * 60 + Val(rowT("Move_Annal_M") & "")
                        entitledMinutes = entitledMinutes + (Val(rowT("New_Annal_D") & "") * HP) + (Val(rowT("New_Annal_H") & "") * 60) + Val(rowT("New_Annal_M") & "")
                        entitledMinutes = CalSummer_RallaFen(Val(tmpID), rowT("StartDate"), rowT("PassDate"), HP, Now.Date, 1, rowT, entitledMinutes)
                    End If
                    Leave_N(1) = entitledMinutes \ HP & " " & TMsg.วัน & " " & ((entitledMinutes Mod HP) \ 60) & ":" & ((entitledMinutes Mod HP) Mod 60)
                    LeaveL1 = entitledMinutes
                Case E_TypeProcess.BELNOTO_Summer
                    ' In the same-year case CalSummer_Bang's result is used alone. Other years use
                    ' only the moved plus new total, with no formula call.
                    If CDate(rowT("StartDate")).Year = Now.Year Then
                        entitledMinutes = CalSummer_Bang(Val(tmpID), rowT("StartDate"), rowT("PassDate"), HP, Now.Date, 0, rowT)

                    Else
                        entitledMinutes = Val(rowT("Move_Annal_D") & "") * HP + Val(rowT("Move_Annal_H") & "") * 60 + Val(rowT("Move_Annal_M") & "")
                        entitledMinutes = entitledMinutes + (Val(rowT("New_Annal_D") & "") * HP) + (Val(rowT("New_Annal_H") & "") * 60) + Val(rowT("New_Annal_M") & "")

                    End If
                    Leave_N(1) = entitledMinutes \ HP & " " & TMsg.วัน & " " & ((entitledMinutes Mod HP) \ 60) & ":" & ((entitledMinutes Mod HP) Mod 60)
                    LeaveL1 = entitledMinutes
                Case E_TypeProcess.SummerVN1
                    ' SummerVN1 counts only the moved amount. New_Annal_* is not added.
                    entitledMinutes = Val(rowT("Move_Annal_D") & "") * HP + Val(rowT("Move_Annal_H") & "") * 60 + Val(rowT("Move_Annal_M") & "")
                    Leave_N(1) = entitledMinutes \ HP & " " & TMsg.วัน & " " & ((entitledMinutes Mod HP) \ 60) & ":" & ((entitledMinutes Mod HP) Mod 60)
                    LeaveL1 = entitledMinutes
                Case Else

                    ' Default: moved plus new. For example, Move 2 days 4 hours and New 10 days
                    ' with HP 480 give 960+240+4800 = 6000, shown as "12 วัน 4:0".
                    entitledMinutes = Val(rowT("Move_Annal_D") & "") * HP + Val(rowT("Move_Annal_H") & "") * 60 + Val(rowT("Move_Annal_M") & "")
                    entitledMinutes = entitledMinutes + (Val(rowT("New_Annal_D") & "") * HP) + (Val(rowT("New_Annal_H") & "") * 60) + Val(rowT("New_Annal_M") & "")
                    Leave_N(1) = entitledMinutes \ HP & " " & TMsg.วัน & " " & ((entitledMinutes Mod HP) \ 60) & ":" & ((entitledMinutes Mod HP) Mod 60)
                    LeaveL1 = entitledMinutes

            End Select
        End If

        ' Tpday(1) is the cutoff for leave type 1 and Tpday(2) the cutoff for every other type.
        ' Index 0 is not used.
        Dim Tpday(2) As Date
        Try
            sqlStr = "SELECT  DateLeave1_M, DateLeaveOther_M, SumLeave1,SumleaveOther,Year_SumHistory  FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
            Mydata.GetDataset(dt, sqlStr, "L")

            If dt.Tables("L").Rows.Count > 0 Then
                Tpday(1) = CDate(dt.Tables("L").Rows(0)("SumLeave1"))
                Tpday(2) = CDate(dt.Tables("L").Rows(0)("SumleaveOther"))
                Year_Leave_Person = dt.Tables("L").Rows(0)("Year_SumHistory") & ""
                ' Monthly SummerJP staff use the "_M" dates. If DateLeave1_M converts but
                ' DateLeaveOther_M does not, Tpday(1) is the "_M" date while Tpday(2) keeps
                ' SumleaveOther.
                If LoginTime.TypeProcess = E_TypeProcess.SummerJP Then
                    If typeEmp = "M" Then
                        Try
                            Tpday(1) = CDate(dt.Tables("L").Rows(0)("DateLeave1_M"))
                            Tpday(2) = CDate(dt.Tables("L").Rows(0)("DateLeaveOther_M"))
                        Catch EX As Exception
                        End Try
                    End If
                End If


            End If
        Catch ex As Exception
            Tpday(1) = Now
            Tpday(2) = Now
            Year_Leave_Person = "0"
        End Try


        ' Leave 21 replaces the configured entitlement with the carried OT amount plus overtime
        ' worked since the other-leave cutoff. Negative results are not given a leading sign here.
        If ID_Leave = 21 Then
            LeaveL1 = Cal_L21(Tpday(2), Val(tmpID), rowT("OTSum_Year") & "")
            Leave_N(1) = (LeaveL1 \ HP) & " " & TMsg.วัน & " " & ((LeaveL1 Mod HP) \ 60) & ":" & ((LeaveL1 Mod HP) Mod 60)
        End If
        ' Cal_Leave must come last because it reads LeaveL1 and HP set above.
        If ID_Leave = 1 Then
            Cal_Leave(Year_Leave_Person, Tpday(1), ID_Leave)
        Else

            Cal_Leave(Year_Leave_Person, Tpday(2), ID_Leave)
        End If

    End Sub


    ''' <summary>
    ''' Balance of leave type 21 (leave for overtime) in minutes: the carried amount LOT ("h:mm" as
    ''' minutes, otherwise days of HP) plus the overtime worked from T on. With the company's
    ''' CKSumOT_LeaveOT set (and Type_LeaveOT 1) the overtime hours are weighted by the OT rates.
    ''' </summary>
    Function Cal_L21(ByVal T As Date, ByVal PersonID As Double, ByVal LOT As String) As Integer
        Dim ds As New DataSet
        Dim Da As New Mydata(adoConn, "", "")
        ' A LOT with a colon is read as hours:minutes, so "12:30" gives 750. Anything else counts
        ' as days of HP, so "2" with HP 480 gives 960, and an empty string gives 0.
        Cal_L21 = 0
        If InStr(LOT, ":") > 0 Then
            Dim str() As String = Split(LOT, ":")
            Cal_L21 = Val(str(0)) * 60 + Val(str(1))
        Else
            Cal_L21 = Val(LOT & "") * HP
        End If
        ' Only rows with Type_OT 1 from T onwards are counted. The six sums are added below as
        ' returned, with no unit conversion.
        sqlStr = "SELECT SUM(OTH1) AS O1,SUM(OTH2) AS O2,SUM(OTH3) AS O3,SUM(OTH4) AS O4,SUM(OTH5) AS O5,SUM(OTH6) AS O6  FROM TAM_TimeDay " & _
                " Where Type_OT=1 and  WorkDay>='" & ConvertDate(T) & "' and  PersonID = " & Val(PersonID)
        Da.GetDataset(ds, sqlStr, "L21", False)
        ' An aggregate with no GROUP BY returns one row even when nothing matches. Its nulls then
        ' pass through Val(... & "") as 0.
        If ds.Tables("L21").Rows.Count = 0 Then Exit Function
        Dim r As DataRow = ds.Tables("L21").Rows(0)
        Dim cksumOTLeaveOT As Boolean = False
        ' The company flag is read only when Type_LeaveOT is 1. A null or unconvertible value
        ' leaves it False.
        If LoginTime.Type_LeaveOT = 1 Then
            sqlStr = "SELECT CKSumOT_LeaveOT FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company
            Da.GetDataset(ds, sqlStr, "N", False)
            Try
                If ds.Tables("N").Rows.Count > 0 Then cksumOTLeaveOT = ds.Tables("N").Rows(0)("CKSumOT_LeaveOT")
            Catch ex As Exception
            End Try
        End If
        If cksumOTLeaveOT Then
            ' O1 to O5 are multiplied by the rates OT1 to OT5, and O6 is added unweighted. For
            ' example, O1 = 120 with OT1 "1.5" contributes 180. The Double total is rounded when
            ' stored into the Integer result.
            Cal_L21 += Val(r("O1") & "") * Val(LoginTime.OT1) + Val(r("O2") & "") * Val(LoginTime.OT2) + Val(r("O3") & "") * Val(LoginTime.OT3) + _
                       Val(r("O4") & "") * Val(LoginTime.OT4) + Val(r("O5") & "") * Val(LoginTime.OT5) + Val(r("O6") & "")
        Else
            Cal_L21 += Val(r("O1") & "") + Val(r("O2") & "") + Val(r("O3") & "") + Val(r("O4") & "") + Val(r("O5") & "") + Val(r("O6") & "")
        End If
    End Function

    ''' <summary>
    ''' Leave of type ID_Leave already taken by the person in tmpID, in minutes: the history row of
    ''' year Y (TAP_LeaveHistory) plus the days in TAM_TimeDay from T on. Sets LeaveL4 to it,
    ''' Leave_N(2) to the taken amount and Leave_N(3) to what is left of LeaveL1.
    ''' </summary>
    Sub Cal_Leave(ByVal Y As String, ByVal T As Date, ByVal ID_Leave As Integer)
        Dim ds As New DataSet
        Dim Da As New Mydata(adoConn, "", "")
        Dim Used As Double = 0
        ' Column names are built from the leave number, so ID_Leave 4 reads LeaveI4 and LeaveD4.
        ' Single quotes in the year are doubled before it is quoted.
        sqlStr = "SELECT LeaveI" & ID_Leave & " as I, LeaveD" & ID_Leave & " as D FROM TAP_LeaveHistory Where Year_='" & Replace(Y, "'", "''") & "' and PersonID = " & Val(tmpID)
        Da.GetDataset(ds, sqlStr, "H", False)
        If ds.Tables("H").Rows.Count > 0 Then Used = Val(ds.Tables("H").Rows(0)("I") & "") + Val(ds.Tables("H").Rows(0)("D") & "")
        ' Days on or after the cutoff T are added. A sum over no rows is null and counts as 0.
        sqlStr = "SELECT sum(LeaveI" & ID_Leave & ") as I, sum(LeaveD" & ID_Leave & ") as D FROM TAM_TimeDay Where WorkDay>='" & ConvertDate(T) & "' and PersonID = " & Val(tmpID)
        Da.GetDataset(ds, sqlStr, "U", False)
        If ds.Tables("U").Rows.Count > 0 Then Used += Val(ds.Tables("U").Rows(0)("I") & "") + Val(ds.Tables("U").Rows(0)("D") & "")
        ' LeaveL4 keeps the unrounded total. The text uses CLng, which rounds fractional minutes.
        LeaveL4 = Used
        Leave_N(2) = (CLng(Used) \ HP) & " " & TMsg.วัน & " " & ((CLng(Used) Mod HP) \ 60) & ":" & ((CLng(Used) Mod HP) Mod 60)
        ' A negative balance gets its sign removed before formatting, as in Load_Leav. For
        ' example, LeaveL1 6000 and Used 6500 give -500, shown as "-1 วัน 0:20".
        Dim leftMinutes As Long = CLng(LeaveL1 - Used)
        If leftMinutes < 0 Then
            leftMinutes = -leftMinutes
            Leave_N(3) = "-" & (leftMinutes \ HP) & " " & TMsg.วัน & " " & ((leftMinutes Mod HP) \ 60) & ":" & ((leftMinutes Mod HP) Mod 60)
        Else
            Leave_N(3) = (leftMinutes \ HP) & " " & TMsg.วัน & " " & ((leftMinutes Mod HP) \ 60) & ":" & ((leftMinutes Mod HP) Mod 60)
        End If
    End Sub

    ''' <summary>
    ''' Mail server settings of the company (TAM_SETUPCompany), as the mail forms read them.
    ''' </summary>
    Public Sub LoadConfig()
        ' Empties any earlier copy of the company table. When the table does not exist yet, the
        ' error is ignored.
        Try
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from TAM_SETUPCompany  where  ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
        ' Without a company row the mail fields keep whatever they showed before.
        If ds_Table.Tables("TAM_SETUPCompany").Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = ds_Table.Tables("TAM_SETUPCompany").Rows(0)
        txtHost.Text = r("smtpHost") & ""
        txtUsername.Text = r("smtpUserName") & ""
        txtPassword.Text = r("smtppassword") & ""
        ' A null or non-Boolean smtpUsessl leaves SSL unchecked.
        Try
            chkSSL.Checked = r("smtpUsessl")
        Catch ex As Exception
            chkSSL.Checked = False
        End Try
        ' A missing or non-numeric port shows as 0.
        numPort.Text = Val(r("smtpPort") & "")
    End Sub

    ''' <summary>
    ''' Folder of the attached documents, first line of TmpFileTime\ConfigGarvoRiaincom.txt as the
    ''' other web-approval forms read it. A missing file leaves it empty.
    ''' </summary>
    Sub LoadConfigPath()
        Try
            ' The path is relative to the application's startup folder. A missing file or read
            ' error is swallowed, and Path_incom keeps its previous value.
            Dim fs As New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\ConfigGarvoRiaincom.txt", IO.FileMode.Open, IO.FileAccess.Read)
            Dim sr As New System.IO.StreamReader(fs)
            ' Only the first line is used. An empty file makes ReadLine return Nothing.
            Path_incom = sr.ReadLine
            sr.Close()
            fs.Close()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Starts as "" so the folder reads as empty until LoadConfigPath succeeds.
    ''' </summary>
    Private Path_incom As String = ""
End Class
