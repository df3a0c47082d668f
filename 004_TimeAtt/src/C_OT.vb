' Turns a shift's eight overtime band settings into per-class overtime totals on a Process_Shift.
' New_OTNormal or New_OTC_Hour runs first. Each splits the R_OT strings into OT_ and builds dated
' band windows (CkR_TimeS/E) or minute offsets (C_TimeS/E), and CKL3_F3 fills iPRIROVEX from days
' off around the work day. The Cal_ROT subs then measure how much worked time falls in each band
' and pick each band's class from a field chosen by day type and employee type. For TypeProcess 4
' or 34 they let Find_OT_PRIROVEX or Find_OT_Ram override that class, then add the amounts to the
' matching OT fields. Option Compare Text makes every string comparison here, Select Case matches
' included, ignore case.
Option Compare Text
Public Class C_OT
    ''' <summary>
    ''' Holds the last query text CKL3_F3 built; each lookup overwrites it just before running it.
    ''' </summary>
    Dim sqlStr As String
    Private Companysetup As Company_setup
    ''' <summary>
    ''' Indexes 1 to 8 hold the eight bands dated on the day before TDate, 9 to 16 the same bands on
    ''' TDate, and 17 to 24 those on the day after; index 0 is never set. An unused band keeps
    ''' Date.MinValue at both ends, which the Cal_ROT scans skip.
    ''' </summary>
    Public CkR_TimeS(24), CkR_TimeE(24) As Date ' Gio bat dau va ket thuc tang ca 
    ''' <summary>
    ''' Band start and end as minutes after midnight, filled by New_OTC_Hour for bands 1 to 8 and
    ''' read only by Cal_ROT_Hour.
    ''' </summary>
    Public C_TimeS(8), C_TimeE(8) As Integer ' thoi gian dong quy phut
    ''' <summary>
    ''' Slot n holds the comma fields of R_OTn for bands 1 to 8. Field 0 is the start time and field
    ''' 1 the end time. Fields 2 to 7 are class codes picked by day type and employee type, fields 8
    ''' to 11 of band 1 are read by Cal_ROT_HourA, and field 8 of band 2 is the OTTDK list.
    ''' </summary>
    Public OT_(9)() As String '  Khai bao 9 mang:gio tang ca, dung luong tt=0 (1 chiec)
    ''' <summary>
    ''' Fields of the dash list. Band y starts at field 6 × (y − 1), e.g. band 3 at field 12, and
    ''' the HS path reads field +0 or +3 while the H_HD path reads +1 or +4.
    ''' </summary>
    Public OTTDK() As String
    ''' <summary>
    ''' Only indexes 1 to 3 are used. L3(i) is WorkDay − 4 + i, so L3(3) is the day just before, and
    ''' F3(i) is WorkDay + i.
    ''' </summary>
    Public L3(3), F3(3) As Boolean '3 ngay lien ke gio vao ca; 3 ngay lien ket gio vc
    ''' <summary>
    ''' Set by CKL3_F3 to a count from 0 to 6 and read by Find_OT_PRIROVEX, where 3 or more selects
    ''' the H_HD fields when ckTDKHDS is False.
    ''' </summary>
    Public iPRIROVEX As Integer '(0:thuong hoac prirovex ko) =1,2,3, 4:luong khong,ot bt1,2,3

    ''' <summary>
    ''' Only Find_OT_Ram and Find_OT_PRIROVEX use this field. The Cal_ROT subs take their own
    ''' Companysetup parameter, which hides it.
    ''' </summary>
    Sub New(ByVal xCompanysetup As Company_setup)
        Me.Companysetup = xCompanysetup
    End Sub
    ''' <summary>
    ''' Must run before Cal_ROT or Cal_ROT_Plan, which scan the 24 windows built here. Each band is
    ''' placed on TDate − 1, TDate and TDate + 1, so work that starts the evening before or runs
    ''' past midnight still falls inside a window.
    ''' </summary>
    Sub New_OTNormal(ByVal Shift_in_Day1 As Shift_in_Day, ByVal TDate As Date)
        OT_(1) = Split((Shift_in_Day1.R_OT1) & "", ",") 'ngay thuong
        OT_(2) = Split((Shift_in_Day1.R_OT2) & "", ",")
        OT_(3) = Split((Shift_in_Day1.R_OT3) & "", ",")
        OT_(4) = Split((Shift_in_Day1.R_OT4) & "", ",")
        OT_(5) = Split((Shift_in_Day1.R_OT5) & "", ",")
        OT_(6) = Split((Shift_in_Day1.R_OT6) & "", ",")
        OT_(7) = Split((Shift_in_Day1.R_OT7) & "", ",") ' ngay HD
        OT_(8) = Split((Shift_in_Day1.R_OT8) & "", ",") ' ngay DL
        'tuy theo ngay = thu 1,2,3,4,5,6,7 nen phai dich vi tri gio vao cho phu hop
        For i = 1 To 8 ' 1 ngay, 2 ngay sau, 3 ngay sau nua
            ' A band whose start and end are both 00:00 is treated as unused and cleared in all
            ' three day copies; the same test repeats before each copy.
            If OT_(i)(0) = "00:00" And OT_(i)(1) = "00:00" Then ' ko tinh
                CkR_TimeS(i) = Nothing : CkR_TimeE(i) = Nothing
            Else
                CkR_TimeS(i) = CDateTime(TDate.AddDays(-1), OT_(i)(0)) : CkR_TimeE(i) = CDateTime(TDate.AddDays(-1), OT_(i)(1))
                ' An end at or before the start means the band crosses midnight, so the end moves
                ' to the next day: 22:00 to 06:00 becomes 22:00 to 06:00 of the following date.
                ' Equal times that are not both 00:00 likewise give a 24-hour window.
                If CkR_TimeS(i) >= CkR_TimeE(i) Then CkR_TimeE(i) = CkR_TimeE(i).AddDays(1)
            End If
            If OT_(i)(0) = "00:00" And OT_(i)(1) = "00:00" Then ' ko tinh
                CkR_TimeS(i + 8) = Nothing : CkR_TimeE(i + 8) = Nothing
            Else
                ' Work that starts and ends on TDate lands in this copy, indexes 9 to 16, unless a
                ' day-before band crossing midnight covers it first, since the walk takes the
                ' lowest matching index.
                CkR_TimeS(i + 8) = CDateTime(TDate, OT_(i)(0)) : CkR_TimeE(i + 8) = CDateTime(TDate, OT_(i)(1))
                If CkR_TimeS(i + 8) >= CkR_TimeE(i + 8) Then CkR_TimeE(i + 8) = CkR_TimeE(i + 8).AddDays(1)
            End If
            If OT_(i)(0) = "00:00" And OT_(i)(1) = "00:00" Then ' ko tinh
                CkR_TimeS(i + 16) = Nothing : CkR_TimeE(i + 16) = Nothing
            Else
                CkR_TimeS(i + 16) = CDateTime(TDate.AddDays(1), OT_(i)(0)) : CkR_TimeE(i + 16) = CDateTime(TDate.AddDays(1), OT_(i)(1))
                If CkR_TimeS(i + 16) >= CkR_TimeE(i + 16) Then CkR_TimeE(i + 16) = CkR_TimeE(i + 16).AddDays(1)
            End If
        Next i
        'phuc vu tinh tang ca theo cong thuc - binh duong
        If LoginTime.TypeProcess = 4 Or LoginTime.TypeProcess = 34 Then
            ' The list is loaded only for TypeProcess 4 and 34, the only process types for which
            ' the Cal_ROT subs call Find_OT_PRIROVEX or Find_OT_Ram.
            Try
                ' Field 8 of R_OT2 holds the dash-separated rule list read by Find_OT_Ram and
                ' Find_OT_PRIROVEX, with six fields per band.
                OTTDK = Split((OT_(2)(8)) & "", "-")
            Catch ex As Exception
                ' When band 2 has no field 8, OTTDK becomes a list of empty fields instead, so
                ' Find_OT_Ram sees blank fields and returns its input class unchanged.
                OTTDK = Split("-----------------------------------------------", "-")
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Used for the minute-offset path. It splits OT_ as New_OTNormal does but builds no dated
    ''' windows, only each band's start and end in minutes for Cal_ROT_Hour.
    ''' </summary>
    Sub New_OTC_Hour(ByVal Shift_in_Day1 As Shift_in_Day, ByVal TDate As Date)
        OT_(1) = Split((Shift_in_Day1.R_OT1) & "", ",") 'ngay thuong
        OT_(2) = Split((Shift_in_Day1.R_OT2) & "", ",")
        OT_(3) = Split((Shift_in_Day1.R_OT3) & "", ",")
        OT_(4) = Split((Shift_in_Day1.R_OT4) & "", ",")
        OT_(5) = Split((Shift_in_Day1.R_OT5) & "", ",")
        OT_(6) = Split((Shift_in_Day1.R_OT6) & "", ",")
        OT_(7) = Split((Shift_in_Day1.R_OT7) & "", ",") ' ngay HD
        OT_(8) = Split((Shift_in_Day1.R_OT8) & "", ",") ' ngay DL
        'tuy theo ngay = thu 1,2,3,4,5,6,7 nen phai dich vi tri gio vao cho phu hop
        For i = 1 To 8
            Dim sTime() As String
            sTime = Split(OT_(i)(0), ":")
            ' Example: "08:30" gives 8 × 60 + 30 = 510. Val yields 0 for a non-numeric part, and a
            ' time with no colon throws here because sTime(1) does not exist.
            C_TimeS(i) = Val(sTime(0)) * 60 + Val(sTime(1))
            sTime = Split(OT_(i)(1), ":")
            C_TimeE(i) = Val(sTime(0)) * 60 + Val(sTime(1))
        Next i
        'phuc vu tinh tang ca theo cong thuc - binh duong
        If LoginTime.TypeProcess = 4 Or LoginTime.TypeProcess = 34 Then
            ' Only TypeProcess 4 and 34 load the list here. On failure OTTDK keeps whatever it held
            ' before.
            Try
                OTTDK = Split((OT_(2)(8)) & "", "-")
            Catch ex As Exception
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Looks at the three days before and the three days after WorkDay. It sets iPRIROVEX to the number
    ''' of consecutive days off touching WorkDay. Only iPRIROVEX, L3 and F3 change.
    ''' </summary>
    Function CKL3_F3(ByRef Process_in_Day As Process_Shift)
        Dim i As Integer
        Dim TDate As Date, iNSC As Integer
        Dim Ds As New System.Data.DataSet
        Dim dbData As Mydata
        ' A single Mydata over adoConn and a single DataSet serve every lookup below, up to three
        ' per day for six days, and queries share table names.
        dbData = New Mydata(adoConn, "", "")
        For i = 1 To 3
            L3(i) = False
            ' Kiem tra neu ngay do  la ngay nghi trong lich lam viec thi day la ngay L3, 
            ' neu la ngay nghi bu thi cung la ngay L3
            ' Khong kiem tra ngay nghi trong qua trinh doi ca
            TDate = Process_in_Day.WorkDay.AddDays(-4 + i)
            ' The per-person TAM_Work check below sits under the same test, so with no shift
            ' template only the holiday lookup can mark the day.
            If Process_in_Day.ID_Shifttemplate > 0 Then
                Try
                    ' The table is emptied before each refill so Rows(0) comes from this query. On
                    ' the first pass the table is absent, Tables returns Nothing, and the
                    ' resulting exception is swallowed.
                    Ds.Tables("Shifttemplate").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' The column name comes from the day of month, e.g. the 7th reads CKH7. Year and
                ' month come from TDate itself, so a date in the previous month reads that month's
                ' row.
                Me.sqlStr = " SELECT TAM_ShifttemplateDetail.CKH" & TDate.Day & _
                "  FROM TAM_ShifttemplateDetail Where  ID_Shifttemplate= " & _
                Process_in_Day.ID_Shifttemplate & " and  Work_Year = " & TDate.Year & " and work_Month= " & TDate.Month
                dbData.GetDataset(Ds, Me.sqlStr, "Shifttemplate", False)
                If Ds.Tables("Shifttemplate").Rows.Count > 0 Then
                    ' The stored CKH value is assigned directly as the flag; no template row for
                    ' that month leaves it False.
                    L3(i) = Ds.Tables("Shifttemplate").Rows(0)("CKH" & TDate.Day)
                Else
                    L3(i) = False
                End If
            End If
            If Process_in_Day.ID_Shifttemplate > 0 Then
                Try
                    Ds.Tables("Shifttemplate").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' The person's own month row overrides the template, but only when its DS column
                ' for that day is non-blank.
                Me.sqlStr = " SELECT TAM_Work.CKH" & TDate.Day & ",TAM_Work.DS" & TDate.Day & _
                "  FROM  TAM_Work Where  PersonID = " & Process_in_Day.PersonID & " and  Work_Year = " & TDate.Year & " and work_Month= " & TDate.Month
                dbData.GetDataset(Ds, Me.sqlStr, "Shifttemplate", False)
                If Ds.Tables("Shifttemplate").Rows.Count > 0 Then
                    If Trim(Ds.Tables("Shifttemplate").Rows(0)("DS" & TDate.Day) & "") <> "" Then
                        L3(i) = Ds.Tables("Shifttemplate").Rows(0)("CKH" & TDate.Day)
                    End If
                End If
            End If

            ' Kiem tra tai lich nghi cong ty
            Try
                Ds.Tables("CompanyHoliday").Clear()
                Reset()
            Catch ex As Exception
            End Try
            ' Any holiday row for this plate, company and date forces the flag to True, whatever
            ' the two earlier lookups gave.
            Me.sqlStr = "SELECT  Holiday_Note FROM TAM_Holiday Where  ID_PlateHoliday =" & _
                           Process_in_Day.ID_PlateHoliday & "  and  ID_Company=" & LoginTime.ID_Company & _
                           "  and Holiday_Date='" & ConvertDate(TDate) & "'"
            dbData.GetDataset(Ds, Me.sqlStr, "CompanyHoliday", False)
            If Ds.Tables("CompanyHoliday").Rows.Count > 0 Then
                L3(i) = True
            End If

        Next i
        ' F3
        For i = 1 To 3
            F3(i) = False
            ' F3(1) is the day just after WorkDay. The three lookups repeat in the same order and
            ' with the same precedence as for L3.
            TDate = Process_in_Day.WorkDay.AddDays(i)
            ' Kiem tra neu ngay do  la ngay nghi trong lich lam viec thi day la ngay F3
            If Process_in_Day.ID_Shifttemplate > 0 Then
                Try
                    Ds.Tables("Shifttemplate").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                Me.sqlStr = " SELECT TAM_ShifttemplateDetail.CKH" & TDate.Day & _
                "  FROM TAM_ShifttemplateDetail Where  ID_Shifttemplate= " & _
                Process_in_Day.ID_Shifttemplate & " and  Work_Year = " & TDate.Year & " and work_Month= " & TDate.Month
                dbData.GetDataset(Ds, Me.sqlStr, "Shifttemplate", False)
                If Ds.Tables("Shifttemplate").Rows.Count > 0 Then
                    F3(i) = Ds.Tables("Shifttemplate").Rows(0)("CKH" & TDate.Day)
                Else
                    F3(i) = False
                End If
            End If
            If Process_in_Day.ID_Shifttemplate > 0 Then
                Try
                    Ds.Tables("Shifttemplate").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                Me.sqlStr = " SELECT TAM_Work.CKH" & TDate.Day & ",TAM_Work.DS" & TDate.Day & _
                "  FROM  TAM_Work Where  PersonID = " & Process_in_Day.PersonID & " and  Work_Year = " & TDate.Year & " and work_Month= " & TDate.Month
                dbData.GetDataset(Ds, Me.sqlStr, "Shifttemplate", False)
                If Ds.Tables("Shifttemplate").Rows.Count > 0 Then
                    If Trim(Ds.Tables("Shifttemplate").Rows(0)("DS" & TDate.Day) & "") <> "" Then
                        F3(i) = Ds.Tables("Shifttemplate").Rows(0)("CKH" & TDate.Day)
                    End If
                End If
            End If

            ' Kiem tra tai lich nghi cong ty
            Try
                Ds.Tables("CompanyHoliday").Clear()
                Reset()
            Catch ex As Exception
            End Try
            Me.sqlStr = "SELECT  Holiday_Note FROM TAM_Holiday Where  ID_PlateHoliday =" & _
                           Process_in_Day.ID_PlateHoliday & "  and  ID_Company=" & LoginTime.ID_Company & _
                           "  and Holiday_Date='" & ConvertDate(TDate) & "'"
            dbData.GetDataset(Ds, Me.sqlStr, "CompanyHoliday", False)
            If Ds.Tables("CompanyHoliday").Rows.Count > 0 Then
                F3(i) = True
            End If

        Next i

        ' Counts flagged days in unbroken runs outward from WorkDay; each run stops at the first
        ' unflagged day. Example: L3(1..3) = False, True, True and F3(1..3) = True, False, True
        ' give 2 + 1 = 3.
        iNSC = 0 ' kiem tra tang ca prirovex them 3 ngay truoc
        If L3(3) = True Then
            iNSC = iNSC + 1
            If L3(2) = True Then
                iNSC = iNSC + 1
                If L3(1) = True Then
                    iNSC = iNSC + 1
                End If
            End If
        End If
        If F3(1) = True Then
            iNSC = iNSC + 1
            If F3(2) = True Then
                iNSC = iNSC + 1
                If F3(3) = True Then
                    iNSC = iNSC + 1
                End If
            End If
        End If
        ' Callers read the result from iPRIROVEX.
        Me.iPRIROVEX = iNSC
    End Function

    ''' <summary>
    ''' Overrides band y's rate class from OTTDK for the second hospital shift. R_ot is returned
    ''' unchanged when OTTDK is missing or has fewer than 16 fields, when fields 0, 3, 6, 9, 12 and
    ''' 15 are all blank, or when the field index is out of range.
    ''' </summary>
    Function Find_OT_Ram(ByVal R_ot As Integer, ByVal y As Integer, ByVal EmpType As String) As Integer
        'O.k
        If OTTDK Is Nothing OrElse UBound(OTTDK) < 15 OrElse (OTTDK(0).Trim = "" And OTTDK(6).Trim = "" And OTTDK(12).Trim = "" And _
               OTTDK(3).Trim = "" And OTTDK(9).Trim = "" And OTTDK(15).Trim = "") Then
            Find_OT_Ram = R_ot
        Else
            Dim i, ts As Integer ' tang se =0;6;12,18,24,30 cai 12TS
            Dim TypeOT As String
            Dim OT As String
            ' ts starts at 1, so a y outside 1 to 8 reads field 1 or 4; bands 1 to 8 start at 6 ×
            ' (y − 1).
            ts = 1
            Select Case y
                Case 1 ' ts
                    ts = 0
                Case 2
                    ts = 6
                Case 3
                    ts = 12
                Case 4
                    ts = 18
                Case 5
                    ts = 24
                Case 6
                    ts = 30
                Case 7
                    ts = 36
                Case 8
                    ts = 42
            End Select
            Try
                Find_OT_Ram = R_ot
                ' Type_Emp "M", in any case under Option Compare Text, reads the band's first
                ' field, and any other type reads the field three after it. Example: y = 3 reads
                ' OTTDK(12) or OTTDK(15).
                If EmpType = "M" Then ' nhom thoi gian  ngay ; 1ngay+1Ngay
                    OT = OTTDK(ts + 0)
                Else
                    OT = OTTDK(ts + 3)
                End If
                Try
                    ' Once the guard has passed, a field matching none of the codes gives 0, not
                    ' R_ot, so the band gets no class even when the shift settings gave one.
                    Select Case OT
                        Case Companysetup.OT(1)
                            Find_OT_Ram = 1

                        Case Companysetup.OT(2)
                            Find_OT_Ram = 2
                        Case Companysetup.OT(3)
                            Find_OT_Ram = 3
                        Case Companysetup.OT(4)
                            Find_OT_Ram = 4
                        Case Companysetup.OT(5)
                            Find_OT_Ram = 5
                        ' Case 6 compares the text with the number 6, so "6" matches. Text that
                        ' cannot be read as a number throws, and the inner Catch then also gives
                        ' 0.
                        Case 6
                            Find_OT_Ram = 6
                        Case Else
                            Find_OT_Ram = 0
                    End Select
                Catch ex As Exception
                    Find_OT_Ram = 0
                End Try

            Catch ex As Exception
                Find_OT_Ram = R_ot
            End Try
        End If
    End Function

    ''' <summary>
    ''' Overrides the rate class using iPRIROVEX and OTTDK. With ckTDKHDS it reads field +0 or +3 of the
    ''' band. Without it, iPRIROVEX of 3 or more reads +1 or +4, and anything else returns R_ot.
    ''' </summary>
    Function Find_OT_PRIROVEX(ByVal R_ot As Integer, ByVal y As Integer, ByVal EmpType As String, ByVal ckTDKHDS As Boolean) As Integer
        'O.k
        Dim sHS_HD As String
        Dim i, ts As Integer
        Dim TypeOT As String
        Dim OT As String
        ' i first carries 1 + iPRIROVEX, e.g. iPRIROVEX = 3 gives 4 > 3, and is then reused as the band's
        ' field offset.
        i = 1 + Me.iPRIROVEX '(0:thuong hoac prirovex ko) =1,2,3, 4:luong khong,ot bt1,2,3
        ' ckTDKHDS takes precedence over the day-off count. When neither applies, sHS_HD stays
        ' unset and the Case Else below returns R_ot.
        If ckTDKHDS = True Then
            sHS_HD = "HS"
        ElseIf i > 3 Then
            sHS_HD = "H_HD" ' het luong prirovex lay gio ot
        End If
        ' Same band offsets as Find_OT_Ram. For a y outside 1 to 8, i keeps 1 + iPRIROVEX, and
        ' that becomes the base field.
        Select Case y
            Case 1 ' ts
                i = 0
            Case 2
                i = 6
            Case 3
                i = 12
            Case 4
                i = 18
            Case 5
                i = 24
            Case 6
                i = 30
            Case 7
                i = 36
            Case 8
                i = 42
        End Select
        Try
            ' Example: y = 2, iPRIROVEX = 4, ckTDKHDS False and Type_Emp not "M" give H_HD with i
            ' = 6, so OTTDK(10) is matched. A missing OTTDK or an index past its end falls to the
            ' outer Catch and returns R_ot.
            Select Case sHS_HD
                Case "HS"
                    If EmpType = "M" Then ' nhom thoi gian  ngay ; 1ngay+1Ngay
                        OT = OTTDK(i + 0)
                    Else
                        OT = OTTDK(i + 3)
                    End If
                    Try
                        Select Case OT
                            Case Companysetup.OT(1)
                                Find_OT_PRIROVEX = 1

                            Case Companysetup.OT(2)
                                Find_OT_PRIROVEX = 2
                            Case Companysetup.OT(3)
                                Find_OT_PRIROVEX = 3
                            Case Companysetup.OT(4)
                                Find_OT_PRIROVEX = 4
                            Case Companysetup.OT(5)
                                Find_OT_PRIROVEX = 5
                            Case 6
                                Find_OT_PRIROVEX = 6
                            Case Else
                                Find_OT_PRIROVEX = 0
                        End Select
                    Catch ex As Exception
                        Find_OT_PRIROVEX = 0
                    End Try
                Case "H_HD"
                    If EmpType = "M" Then ' nhom thoi gian  ngay ; 1ngay+1Ngay
                        OT = OTTDK(i + 1) ' ngay nghi
                    Else
                        OT = OTTDK(i + 4) ' Ngay le
                    End If
                    Try
                        Select Case OT
                            Case Companysetup.OT(1)
                                Find_OT_PRIROVEX = 1

                            Case Companysetup.OT(2)
                                Find_OT_PRIROVEX = 2
                            Case Companysetup.OT(3)
                                Find_OT_PRIROVEX = 3
                            Case Companysetup.OT(4)
                                Find_OT_PRIROVEX = 4
                            Case Companysetup.OT(5)
                                Find_OT_PRIROVEX = 5
                            Case 6
                                Find_OT_PRIROVEX = 6
                            Case Else
                                Find_OT_PRIROVEX = 0
                        End Select
                    Catch ex As Exception
                        Find_OT_PRIROVEX = 0
                    End Try
                Case Else
                    Find_OT_PRIROVEX = R_ot
            End Select
        Catch ex As Exception
            Find_OT_PRIROVEX = R_ot
        End Try
    End Function

    ''' <summary>
    ''' Credits THour whole to one OTHH class, chosen only from band 1's fields, and adds nothing
    ''' unless ckTypeOT is "H". THour also serves as y, the band number passed to both override
    ''' functions.
    ''' </summary>
    Sub Cal_ROT_HourA(ByVal THour As Integer, ByRef Process_in_Day As Process_Shift, _
                      ByVal ckTypeOT As String, ByVal Companysetup As Company_setup)
        Dim iOT As Integer
        Dim y As Integer
        y = THour
        Dim h As Integer
        ' TypeOT H reads field 8 or 10 of band 1 and HD reads field 9 or 11, the first for
        ' Type_Emp "M". Any other TypeOT leaves h at 0, so the start-time field is matched.
        Select Case Process_in_Day.TypeOT
            Case "H"
                If Process_in_Day.Type_Emp = "M" Then ' chi lay 8 gio lam ngay le
                    h = 8
                Else
                    h = 10
                End If
            Case "HD"
                If Process_in_Day.Type_Emp = "M" Then ' chi lay 8 gio lam ngay le
                    h = 9
                Else
                    h = 11
                End If
        End Select
        Try
            ' A missing field throws into the Catch and gives class 0, which adds nothing.
            Select Case OT_(1)(h) ' hoac duoc 1,2,3,4,5,6...
                Case Companysetup.OT(1)
                    iOT = 1
                Case Companysetup.OT(2)
                    iOT = 2
                Case Companysetup.OT(3)
                    iOT = 3
                Case Companysetup.OT(4)
                    iOT = 4
                Case Companysetup.OT(5)
                    iOT = 5
                Case 6
                    iOT = 6
                Case Else
                    iOT = 0
            End Select
        Catch ex As Exception
            iOT = 0
        End Try
        ' The day-off override runs for TypeProcess 4 on any day type but N. The hospital override
        ' runs for TypeProcess 34 only when Shift2_Hospital is "+" and this is shift 2 of the day.
        ' Both take the class found above as their fallback.
        If LoginTime.TypeProcess = 4 And Process_in_Day.TypeOT <> "N" Then ' TD
            iOT = Me.Find_OT_PRIROVEX(iOT, y, Process_in_Day.Type_Emp, Process_in_Day.ckTDKHDS)
        End If
        ' ok; tu tu chuyen sang process_shift
        If LoginTime.TypeProcess = 34 Then
            If Process_in_Day.Shift2_Hospital = "+" And Process_in_Day.OrderShift_in_day = "2" Then ' Ca 2 ot
                iOT = Me.Find_OT_Ram(iOT, y, Process_in_Day.Type_Emp)
            End If
        End If
        ' Companysetup here is the parameter, not the field set in New.
        If iOT > 0 Then
            Select Case ckTypeOT
                Case "H"
                    Select Case iOT
                        Case 1
                            Process_in_Day.OTHH1 = Process_in_Day.OTHH1 + y
                        Case 2
                            Process_in_Day.OTHH2 = Process_in_Day.OTHH2 + y
                        Case 3
                            Process_in_Day.OTHH3 = Process_in_Day.OTHH3 + y
                        Case 4
                            Process_in_Day.OTHH4 = Process_in_Day.OTHH4 + y
                        Case 5
                            Process_in_Day.OTHH5 = Process_in_Day.OTHH5 + y
                        Case 6
                            Process_in_Day.OTHH6 = Process_in_Day.OTHH6 + y
                    End Select
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Splits THour across the bands set up by New_OTC_Hour, walking them in ascending minute
    ''' order, then adds each band's share to the OTB or OTHH class named by that band's field.
    ''' </summary>
    Sub Cal_ROT_Hour(ByVal THour As Integer, ByRef Process_in_Day As Process_Shift, _
                     ByVal ckTypeOT As String, ByVal Companysetup As Company_setup)

        Dim iOT As Integer
        Dim i, y As Integer
        Dim Hour(8) As Integer
        y = THour
        ' Band 1 is measured from zero. If THour passes its end, band 1 gets C_TimeE(1) minutes,
        ' otherwise all of THour; if THour is below its start, nothing is split and every band
        ' gets 0.
        If y >= C_TimeS(1) Then
            If y > C_TimeE(1) Then
                Hour(1) = C_TimeE(1)
            Else
                Hour(1) = THour
                y = 0
            End If
        Else
            y = 0
        End If
        ' Later bands count inclusively, so a band from 481 to 720 holds 240. Example with band 1
        ' at 0–480 and band 2 at 481–720: THour 600 gives Hour(1) = 480 and Hour(2) = 600 − 481 +
        ' 1 = 120, together 600.
        For i = 2 To 8
            If y >= C_TimeS(i) And y > 0 Then
                If y > C_TimeE(i) Then
                    Hour(i) = C_TimeE(i) - C_TimeS(i) + 1
                Else
                    Hour(i) = THour - C_TimeS(i) + 1
                    y = 0
                    Exit For
                End If
            Else
                y = 0
                Exit For
            End If
        Next i
        ' The field read for every band depends on day type and employee type: N uses 2 or 5, H
        ' uses 3 or 6, and HD uses 4 or 7, the first of each pair for Type_Emp "M". Any other
        ' TypeOT reads field 0.
        Select Case Process_in_Day.TypeOT
            Case "N"
                If Process_in_Day.Type_Emp = "M" Then ' chi lay 8 gio lam ngay le
                    iOT = 2
                Else
                    iOT = 5
                End If
            Case "H"
                If Process_in_Day.Type_Emp = "M" Then ' chi lay 8 gio lam ngay le
                    iOT = 3
                Else
                    iOT = 6
                End If
            Case "HD"
                If Process_in_Day.Type_Emp = "M" Then ' chi lay 8 gio lam ngay le
                    iOT = 4
                Else
                    iOT = 7
                End If
        End Select

        For y = 1 To 8
            Dim y1 As Integer
            ' A band string with fewer than iOT + 1 fields throws out of this sub, unlike
            ' Cal_ROT_HourA, which turns a missing field into class 0.
            Select Case OT_(y)(iOT) ' hoac duoc 1,2,3,4,5,6...
                Case Companysetup.OT(1)
                    i = 1
                Case Companysetup.OT(2)
                    i = 2
                Case Companysetup.OT(3)
                    i = 3
                Case Companysetup.OT(4)
                    i = 4
                Case Companysetup.OT(5)
                    i = 5
                Case 6
                    i = 6
                Case Else
                    i = 0
            End Select
            If LoginTime.TypeProcess = 4 And Process_in_Day.TypeOT <> "N" Then ' TD
                i = Me.Find_OT_PRIROVEX(i, y, Process_in_Day.Type_Emp, Process_in_Day.ckTDKHDS)
            End If
            ' ok; tu tu chuyen sang process_shift
            If LoginTime.TypeProcess = 34 Then
                If Process_in_Day.Shift2_Hospital = "+" And Process_in_Day.OrderShift_in_day = "2" Then ' Ca 2 ot
                    i = Me.Find_OT_Ram(i, y, Process_in_Day.Type_Emp)
                End If
            End If


            y1 = y
            ' Bands the split never reached hold 0, so adding them changes nothing; only ckTypeOT
            ' B1 and H are credited.
            If i > 0 Then
                Select Case ckTypeOT
                    Case "B1"
                        Select Case i
                            Case 1
                                Process_in_Day.OTB1 = Process_in_Day.OTB1 + Hour(y1)
                            Case 2
                                Process_in_Day.OTB2 = Process_in_Day.OTB2 + Hour(y1)
                            Case 3
                                Process_in_Day.OTB3 = Process_in_Day.OTB3 + Hour(y1)
                            Case 4
                                Process_in_Day.OTB4 = Process_in_Day.OTB4 + Hour(y1)
                            Case 5
                                Process_in_Day.OTB5 = Process_in_Day.OTB5 + Hour(y1)
                            Case 6
                                Process_in_Day.OTB6 = Process_in_Day.OTB6 + Hour(y1)
                        End Select
                    Case "H"
                        Select Case i
                            Case 1
                                Process_in_Day.OTHH1 = Process_in_Day.OTHH1 + Hour(y1)
                            Case 2
                                Process_in_Day.OTHH2 = Process_in_Day.OTHH2 + Hour(y1)
                            Case 3
                                Process_in_Day.OTHH3 = Process_in_Day.OTHH3 + Hour(y1)
                            Case 4
                                Process_in_Day.OTHH4 = Process_in_Day.OTHH4 + Hour(y1)
                            Case 5
                                Process_in_Day.OTHH5 = Process_in_Day.OTHH5 + Hour(y1)
                            Case 6
                                Process_in_Day.OTHH6 = Process_in_Day.OTHH6 + Hour(y1)
                        End Select
                End Select
            End If
        Next

    End Sub
    ''' <summary>
    ''' Measures the minutes from TS to TE that fall inside the dated band windows from
    ''' New_OTNormal, then adds each band's minutes to the OTA, OTB or OTHH class its field names.
    ''' </summary>
    Sub Cal_ROT(ByVal TS As DateTime, ByVal TE As DateTime, ByRef Process_in_Day As Process_Shift, _
                      ByVal ckTypeOT As String, ByVal Companysetup As Company_setup, ByVal TypeOT As String, _
                      ByVal drEmp As DataRow)
        Dim iOT As Integer
        Dim X, y, TS_ As Integer
        Dim Hour(8) As Integer
        Dim TT As Date
        Dim sdrop As Integer = 0
        ' Each pass takes the first window holding TS, scanning the day before, then TDate, then
        ' the day after, and skips windows whose ends are both Date.MinValue.
        Do While TS <> TE
            X = 0
            For y = 1 To 24
                If TS >= CkR_TimeS(y) And TS <= CkR_TimeE(y) And (CkR_TimeS(y) <> Date.MinValue Or CkR_TimeE(y) <> Date.MinValue) Then
                    X = y : Exit For
                End If
            Next
            ' A TS outside every window ends the walk, so the rest of the span up to TE is not
            ' counted.
            If X = 0 Then Exit Do
            ' Hour is indexed by X Mod 8, which folds the three day copies onto one slot per band;
            ' band 8 (X = 8, 16 or 24) lands in slot 0.
            If TE <= CkR_TimeE(X) Then
                TT = TE
                Hour(X Mod 8) = Hour(X Mod 8) + DateDiff(DateInterval.Minute, TS, TT) + sdrop
                TS = TE
                sdrop = 0
            Else
                ' When the span runs past this window, TS jumps to one minute after its end, and
                ' sdrop = 1 adds that skipped minute to the next band. Example: windows
                ' 17:00–19:00 and 19:01–22:00 with TS 17:00 and TE 20:00 give 120 to the first and
                ' 59 + 1 = 60 to the second.
                TT = CkR_TimeE(X)
                Hour(X Mod 8) = Hour(X Mod 8) + DateDiff(DateInterval.Minute, TS, TT) + sdrop
                TS = CkR_TimeE(X).AddMinutes(1)
                sdrop = 1

            End If
        Loop
        ' If TE is exactly one minute past a window end, the walk stops with sdrop still 1 and the
        ' skipped minute uncredited; for these process settings that minute goes to the window
        ' holding TE.
        If LoginTime.TypeProcess = 75 Or LoginTime.TypeProcess = 375 Or LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 7 Then  '7=Luong ngoai gio
            If TS = TE And sdrop = 1 Then
                X = 0
                For y = 1 To 24
                    If TS >= CkR_TimeS(y) And TS <= CkR_TimeE(y) And (CkR_TimeS(y) <> Date.MinValue Or CkR_TimeE(y) <> Date.MinValue) Then
                        X = y : Exit For
                    End If
                Next
                If X > 0 Then
                    Hour(X Mod 8) = Hour(X Mod 8) + 1
                End If
            End If
        End If
        If LoginTime.TypeProcess = 226 Then
            ' A DBNull flag is written back into the caller's row as False before it is read.
            If IsDBNull(drEmp("CutOTAgility")) Then drEmp("CutOTAgility") = False

            ' For flagged employees a Sunday H day is treated as HD, but only for the field choice
            ' in this call; Process_in_Day.TypeOT stays H.
            If drEmp("CutOTAgility") = True Then
                ' nhan vien duoc cut theo OT Agility
                If Process_in_Day.TypeOT = "H" Then
                    If Process_in_Day.WorkDay.DayOfWeek = DayOfWeek.Sunday Then
                        TypeOT = "HD"
                    End If
                End If
            End If
        End If
        ' Same field choice as Cal_ROT_Hour, but keyed on the TypeOT argument, which the
        ' TypeProcess 226 step may have changed. The TypeProcess 4 test below still reads
        ' Process_in_Day.TypeOT.
        Select Case TypeOT
            Case "N"
                If Process_in_Day.Type_Emp = "M" Then ' chi lay 8 gio lam ngay le
                    iOT = 2
                Else
                    iOT = 5
                End If
            Case "H"
                If Process_in_Day.Type_Emp = "M" Then ' chi lay 8 gio lam ngay le
                    iOT = 3
                Else
                    iOT = 6
                End If
            Case "HD"
                If Process_in_Day.Type_Emp = "M" Then ' chi lay 8 gio lam ngay le
                    iOT = 4
                Else
                    iOT = 7
                End If
        End Select
        For y = 1 To 8
            Dim ts1 As String
            Dim y1 As Integer
            ts1 = OT_(y)(iOT)
            Select Case ts1 '' hoac la chuoi A, B , 
                Case Companysetup.OT(1) 'ko lay
                    X = 1
                Case Companysetup.OT(2)
                    X = 2
                Case Companysetup.OT(3)
                    X = 3
                Case Companysetup.OT(4)
                    X = 4
                Case Companysetup.OT(5)
                    X = 5
                Case 6
                    X = 6
                Case Else
                    X = 0
            End Select
            If LoginTime.TypeProcess = 4 And Process_in_Day.TypeOT <> "N" Then ' TD
                X = Me.Find_OT_PRIROVEX(X, y, Process_in_Day.Type_Emp, Process_in_Day.ckTDKHDS)
            End If
            ' ok; tu tu chuyen sang process_shift
            If LoginTime.TypeProcess = 34 Then
                If Process_in_Day.Shift2_Hospital = "+" And Process_in_Day.OrderShift_in_day = "2" Then ' Ca 2 ot
                    X = Me.Find_OT_Ram(X, y, Process_in_Day.Type_Emp)
                End If
            End If
            ' Band y's minutes sit in Hour(y Mod 8), so band 8 reads slot 0, where the walk above
            ' stored it.
            TS_ = y ' binh thuong 1-8; binh duong ngay 1-16
            If y = 8 Then TS_ = 0

            If X > 0 Then
                Select Case ckTypeOT
                    ' A1 credits both the OTA and OTA_I totals, A and B both go to OTA, B1 goes to
                    ' OTB and H goes to OTHH. Any other ckTypeOT adds nothing.
                    Case "A1"
                        Select Case X
                            Case 1
                                Process_in_Day.OTA1 = Process_in_Day.OTA1 + Hour(TS_)
                                Process_in_Day.OTA_I1 = Process_in_Day.OTA_I1 + Hour(TS_)
                            Case 2
                                Process_in_Day.OTA2 = Process_in_Day.OTA2 + Hour(TS_)
                                Process_in_Day.OTA_I2 = Process_in_Day.OTA_I2 + Hour(TS_)
                            Case 3
                                Process_in_Day.OTA3 = Process_in_Day.OTA3 + Hour(TS_)
                                Process_in_Day.OTA_I3 = Process_in_Day.OTA_I3 + Hour(TS_)
                            Case 4
                                Process_in_Day.OTA4 = Process_in_Day.OTA4 + Hour(TS_)
                                Process_in_Day.OTA_I4 = Process_in_Day.OTA_I4 + Hour(TS_)
                            Case 5
                                Process_in_Day.OTA5 = Process_in_Day.OTA5 + Hour(TS_)
                                Process_in_Day.OTA_I5 = Process_in_Day.OTA_I5 + Hour(TS_)
                            Case 6
                                Process_in_Day.OTA6 = Process_in_Day.OTA6 + Hour(TS_)
                                Process_in_Day.OTA_I6 = Process_in_Day.OTA_I6 + Hour(TS_)
                        End Select
                    Case "A", "B"
                        Select Case X
                            Case 1
                                Process_in_Day.OTA1 = Process_in_Day.OTA1 + Hour(TS_)
                            Case 2
                                Process_in_Day.OTA2 = Process_in_Day.OTA2 + Hour(TS_)
                            Case 3
                                Process_in_Day.OTA3 = Process_in_Day.OTA3 + Hour(TS_)
                            Case 4
                                Process_in_Day.OTA4 = Process_in_Day.OTA4 + Hour(TS_)
                            Case 5
                                Process_in_Day.OTA5 = Process_in_Day.OTA5 + Hour(TS_)
                            Case 6
                                Process_in_Day.OTA6 = Process_in_Day.OTA6 + Hour(TS_)
                        End Select
                    Case "B1"
                        Select Case X
                            Case 1
                                Process_in_Day.OTB1 = Process_in_Day.OTB1 + Hour(TS_)
                            Case 2
                                Process_in_Day.OTB2 = Process_in_Day.OTB2 + Hour(TS_)
                            Case 3
                                Process_in_Day.OTB3 = Process_in_Day.OTB3 + Hour(TS_)
                            Case 4
                                Process_in_Day.OTB4 = Process_in_Day.OTB4 + Hour(TS_)
                            Case 5
                                Process_in_Day.OTB5 = Process_in_Day.OTB5 + Hour(TS_)
                            Case 6
                                Process_in_Day.OTB6 = Process_in_Day.OTB6 + Hour(TS_)
                        End Select
                    Case "H" 'H1 -> H6
                        Select Case X
                            Case 1
                                Process_in_Day.OTHH1 = Process_in_Day.OTHH1 + Hour(TS_)
                            Case 2
                                Process_in_Day.OTHH2 = Process_in_Day.OTHH2 + Hour(TS_)
                            Case 3
                                Process_in_Day.OTHH3 = Process_in_Day.OTHH3 + Hour(TS_)
                            Case 4
                                Process_in_Day.OTHH4 = Process_in_Day.OTHH4 + Hour(TS_)
                            Case 5
                                Process_in_Day.OTHH5 = Process_in_Day.OTHH5 + Hour(TS_)
                            Case 6
                                Process_in_Day.OTHH6 = Process_in_Day.OTHH6 + Hour(TS_)
                        End Select
                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same window walk and field choice as Cal_ROT, but it has no extra-minute rule, no Sunday
    ''' remap and no TypeProcess 4 or 34 overrides. Every class goes to the OTP totals whatever
    ''' ckTypeOT is.
    ''' </summary>
    Sub Cal_ROT_Plan(ByVal TS As DateTime, ByVal TE As DateTime, ByRef Process_in_Day As Process_Shift, _
                     ByVal ckTypeOT As String, ByVal Companysetup As Company_setup, ByVal TypeOT As String)
        Dim iOT As Integer
        Dim X, y, TS_ As Integer
        Dim Hour(8) As Integer
        Dim TT As Date
        Dim sdrop As Integer = 0
        Do While TS <> TE
            X = 0
            For y = 1 To 24
                If TS >= CkR_TimeS(y) And TS <= CkR_TimeE(y) And (CkR_TimeS(y) <> Date.MinValue Or CkR_TimeE(y) <> Date.MinValue) Then
                    X = y : Exit For
                End If
            Next
            ' Here too, time before the first window or in a gap between windows ends the walk
            ' uncounted.
            If X = 0 Then Exit Do
            If TE <= CkR_TimeE(X) Then
                TT = TE
                Hour(X Mod 8) = Hour(X Mod 8) + DateDiff(DateInterval.Minute, TS, TT) + sdrop
                TS = TE
                sdrop = 0
            Else
                TT = CkR_TimeE(X)
                Hour(X Mod 8) = Hour(X Mod 8) + DateDiff(DateInterval.Minute, TS, TT) + sdrop
                TS = CkR_TimeE(X).AddMinutes(1)
                sdrop = 1

            End If
        Loop
        Select Case TypeOT
            Case "N"
                If Process_in_Day.Type_Emp = "M" Then ' chi lay 8 gio lam ngay le
                    iOT = 2
                Else
                    iOT = 5
                End If
            Case "H"
                If Process_in_Day.Type_Emp = "M" Then ' chi lay 8 gio lam ngay le
                    iOT = 3
                Else
                    iOT = 6
                End If
            Case "HD"
                If Process_in_Day.Type_Emp = "M" Then ' chi lay 8 gio lam ngay le
                    iOT = 4
                Else
                    iOT = 7
                End If
        End Select
        For y = 1 To 8
            Dim ts1 As String
            Dim y1 As Integer
            ts1 = OT_(y)(iOT)
            Select Case ts1 '' hoac la chuoi A, B , 
                Case Companysetup.OT(1) 'ko lay
                    X = 1
                Case Companysetup.OT(2)
                    X = 2
                Case Companysetup.OT(3)
                    X = 3
                Case Companysetup.OT(4)
                    X = 4
                Case Companysetup.OT(5)
                    X = 5
                Case 6
                    X = 6
                Case Else
                    X = 0
            End Select
            ' Band 8's minutes are in slot 0, as in Cal_ROT.
            TS_ = y
            If y = 8 Then TS_ = 0

            If X > 0 Then
                Select Case X
                    Case 1
                        Process_in_Day.OTP1 = Process_in_Day.OTP1 + Hour(TS_)
                    Case 2
                        Process_in_Day.OTP2 = Process_in_Day.OTP2 + Hour(TS_)
                    Case 3
                        Process_in_Day.OTP3 = Process_in_Day.OTP3 + Hour(TS_)
                    Case 4
                        Process_in_Day.OTP4 = Process_in_Day.OTP4 + Hour(TS_)
                    Case 5
                        Process_in_Day.OTP5 = Process_in_Day.OTP5 + Hour(TS_)
                    Case 6
                        Process_in_Day.OTP6 = Process_in_Day.OTP6 + Hour(TS_)
                End Select
            End If
        Next

    End Sub
    ''' <summary>
    ''' MemberwiseClone copies array references, so the clone shares OT_, CkR_TimeS/E, C_TimeS/E, L3
    ''' and F3 with the original. Calling New_OTNormal or CKL3_F3 on one changes the other. OTTDK
    ''' and iPRIROVEX are replaced whole, so those stay separate.
    ''' </summary>
    Public Function Clone() As C_OT
        Return MemberwiseClone()
    End Function

End Class
