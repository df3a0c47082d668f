''' <summary>
''' Builds report grouping text from comma-separated group codes, normalises hh:mm strings, and
''' computes prorated leave amounts for one employee. Group codes 1–6 map to the Cmb1–Cmb6 lookup
''' tables, 7 to the person's CompanyID and 8 to the position, and this mapping is repeated across
''' the label, report-formula and ORDER BY builders. CalSummerGarvator and the GALRAVIO routines
''' read rows through Mydata over ModulClass.adoConn and overwrite the shared ModulClass.sqlStr.
''' SummerClassGALRAVIO fills the module-level dataset and class selector that CalSummer_GALRAVIO
''' reads, so it has to run first and again after LoginTime.ID_Company changes.
''' </summary>
Module Fumction
    ''' <summary>
    ''' Shared by SummerClassGALRAVIO and CalSummer_GALRAVIO; it holds the SummerClass band rows,
    ''' the ShiftClass setup row and the T person row, each under its own table name.
    ''' </summary>
    Public ds_TableGALRAVIO As New DataSet
    ''' <summary>
    ''' A single data accessor on ModulClass.adoConn, reused by every GALRAVIO query.
    ''' </summary>
    Public da_TableGALRAVIO As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' Chooses which person column selects the band row: 1–6 read Cmb1ID–Cmb6ID, 7 EmpTypeID, 8
    ''' LevelID and 9 PositionID, while 0 means no lookup. SummerClassGALRAVIO sets it from
    ''' TAM_SETUPCompany.
    ''' </summary>
    Public CkShiftClassGALRAVIO As Integer = 0
  
    ''' <summary>
    ''' Returns a two-digit HH:MM string. Val reads the leading number of each part, and an hour of
    ''' 24 or more or a minute of 60 or more is replaced by 00, so '25:70' gives '00:00' and '7:5'
    ''' gives '07:05'.
    ''' </summary>
    Public Function CkTimeString(ByVal TStr As String) As String
        ' A blank input becomes ':' so that the split still gives two empty parts, which Val reads
        ' as 0, producing '00:00'. Any other input needs a colon, because the second part is
        ' always indexed.
        If TStr.Trim = "" Then
            TStr = ":"
        End If
        Dim ParamT() As String = Split(TStr, ":")
        If Val(ParamT(0)) >= 24 Then ParamT(0) = "00"
        If Val(ParamT(1)) >= 60 Then ParamT(1) = "00"
        Return Format(Val(ParamT(0)), "00") & ":" & Format(Val(ParamT(1)), "00")
    End Function


    ''' <summary>
    ''' Works like CkTimeString, but hours are not capped and blanks get no special handling, so a
    ''' colon is required even for blank input. '30:15' stays '30:15', '30:75' becomes '30:00', and
    ''' '130:05' keeps three hour digits because the '00' format only pads.
    ''' </summary>
    Public Function CkTimeString1(ByVal TStr As String) As String
        Dim ParamT() As String = Split(TStr, ":")
        If Val(ParamT(1)) >= 60 Then ParamT(1) = "00"
        Return Format(Val(ParamT(0)), "00") & ":" & Format(Val(ParamT(1)), "00")
    End Function

    ''' <summary>
    ''' Returns the display label for one group code. Codes 1–6 read the LoginTime.L_Cmb labels and
    ''' 7 and 8 read TMsg texts; any other code matches no case and the function returns Nothing.
    ''' </summary>
    Public Function getStr(ByVal C As String) As String
        Select Case C
            Case "1"
                getStr = LoginTime.L_Cmb1
            Case "2"
                getStr = LoginTime.L_Cmb2
            Case "3"
                getStr = LoginTime.L_Cmb3
            Case "4"
                getStr = LoginTime.L_Cmb4
            Case "5"
                getStr = LoginTime.L_Cmb5
            Case "6"
                getStr = LoginTime.L_Cmb6
            Case "7"
                getStr = TMsg.เรียงตามรหัสพนักงาน
            Case "8"
                getStr = TMsg.เรียงตามตำแหน่ง
        End Select

    End Function

    ''' <summary>
    ''' Turns a comma-separated list of group codes into one report-formula expression, with pieces
    ''' joined by ' &amp; '. Each Cmb piece is a quoted label followed by the Thai name field, and
    ''' codes 7 and 8 use an empty quoted label. For '1,8' the result is the L_Cmb1 piece, then '
    ''' &amp; ', then the position-name piece; unknown codes give an empty piece.
    ''' </summary>
    Public Function _getGroupFomulareport_SYS(ByVal C As String, Optional ByVal Ck_T As String = "T") As String
        Dim tS As String = ""
        Dim ParamT() As String = Split(C, ",")
        _getGroupFomulareport_SYS = ""
        For i As Integer = 0 To ParamT.Length - 1
            Select Case ParamT(i)
                Case "1"
                    tS = "'  " & LoginTime.L_Cmb1 & " : ' & {PNM_Cmb1.Cmb1NameT}"
                Case "2"
                    tS = "'  " & LoginTime.L_Cmb2 & " : ' & {PNM_Cmb2.Cmb2NameT}"
                Case "3"
                    tS = "'  " & LoginTime.L_Cmb3 & " : ' & {PNM_Cmb3.Cmb3NameT}"
                Case "4"
                    tS = "'  " & LoginTime.L_Cmb4 & " : ' & {PNM_Cmb4.Cmb4NameT}"
                Case "5"
                    tS = "'  " & LoginTime.L_Cmb5 & " : ' & {PNM_Cmb5.Cmb5NameT}"
                Case "6"
                    tS = "'  " & LoginTime.L_Cmb6 & " : ' & {PNM_Cmb6.Cmb6NameT}"
                Case "7"
                    tS = "'  '" & " & " & " {PNT_Person.CompanyID} "
                Case "8"
                    tS = "'  '" & " & {PNM_Position.PositionNameT}"
                Case Else
                    tS = ""
            End Select
            ' The first piece is taken as it is, so the expression does not start with ' & '. An
            ' empty first piece leaves the result empty, and the next piece then becomes the
            ' first.
            If _getGroupFomulareport_SYS = "" Then
                _getGroupFomulareport_SYS = tS
            Else
                _getGroupFomulareport_SYS &= " & " & tS
            End If
        Next i
    End Function

    ''' <summary>
    ''' Works like _getGroupFomulareport_SYS, but every Cmb piece starts with its code field, giving
    ''' code, then label, then name. Ck_T = 'E' selects English labels with the NameE fields.
    ''' Otherwise LoginTime.TypeProcess 31 leaves out the label text, and every other case uses the
    ''' Thai labels with NameT fields.
    ''' </summary>
    Public Function _getGroupFomulareport(ByVal C As String, Optional ByVal Ck_T As String = "T") As String
        Dim tS As String = ""
        Dim ParamT() As String = Split(C, ",")
        _getGroupFomulareport = ""
        For i As Integer = 0 To ParamT.Length - 1
            ' Ck_T is tested before TypeProcess, so 'E' output keeps its English labels even when
            ' TypeProcess is 31.
            If Ck_T = "E" Then
                Select Case ParamT(i)
                    Case "1"
                        tS = " {PNM_Cmb1.Cmb1Code} & ' : " & LoginTime.L_Cmb1E & " : ' & {PNM_Cmb1.Cmb1NameE}"
                    Case "2"
                        tS = " {PNM_Cmb2.Cmb2Code} & ' : " & LoginTime.L_Cmb2E & " : ' & {PNM_Cmb2.Cmb2NameE}"
                    Case "3"
                        tS = " {PNM_Cmb3.Cmb3Code} & ' : " & LoginTime.L_Cmb3E & " : ' & {PNM_Cmb3.Cmb3NameE}"
                    Case "4"
                        tS = " {PNM_Cmb4.Cmb4Code} & ' : " & LoginTime.L_Cmb4E & " : ' & {PNM_Cmb4.Cmb4NameE}"
                    Case "5"
                        tS = " {PNM_Cmb5.Cmb5Code} & ' : " & LoginTime.L_Cmb5E & " : ' & {PNM_Cmb5.Cmb5NameE}"
                    Case "6"
                        tS = " {PNM_Cmb6.Cmb6Code} & ' : " & LoginTime.L_Cmb6E & " : ' & {PNM_Cmb6.Cmb6NameE}"
                    Case "7"
                        tS = " ' : ' & " & " {PNT_Person.CompanyID} "
                    Case "8"
                        tS = " {PNM_Position.PositionCode} & ':' & {PNM_Position.PositionNameE}"
                    Case Else
                        tS = ""
                End Select
            ElseIf LoginTime.TypeProcess = 31 Then
                Select Case ParamT(i)
                    Case "1"
                        tS = " {PNM_Cmb1.Cmb1Code} & ' : ' & {PNM_Cmb1.Cmb1NameT}"
                    Case "2"
                        tS = " {PNM_Cmb2.Cmb2Code} & ' : ' & {PNM_Cmb2.Cmb2NameT}"
                    Case "3"
                        tS = " {PNM_Cmb3.Cmb3Code} & ' : ' & {PNM_Cmb3.Cmb3NameT}"
                    Case "4"
                        tS = " {PNM_Cmb4.Cmb4Code} & ' : ' & {PNM_Cmb4.Cmb4NameT}"
                    Case "5"
                        tS = " {PNM_Cmb5.Cmb5Code} & ' : ' & {PNM_Cmb5.Cmb5NameT}"
                    Case "6"
                        tS = " {PNM_Cmb6.Cmb6Code} & ' : ' & {PNM_Cmb6.Cmb6NameT}"
                    Case "7"
                        tS = " ' : ' & " & " {PNT_Person.CompanyID} "
                    Case "8"
                        tS = " {PNM_Position.PositionCode} & ':' & {PNM_Position.PositionNameT}"
                    Case Else
                        tS = ""
                End Select
            Else
                Select Case ParamT(i)
                    Case "1"
                        tS = " {PNM_Cmb1.Cmb1Code} & ' : " & LoginTime.L_Cmb1 & " : ' & {PNM_Cmb1.Cmb1NameT}"
                    Case "2"
                        tS = " {PNM_Cmb2.Cmb2Code} & ' : " & LoginTime.L_Cmb2 & " : ' & {PNM_Cmb2.Cmb2NameT}"
                    Case "3"
                        tS = " {PNM_Cmb3.Cmb3Code} & ' : " & LoginTime.L_Cmb3 & " : ' & {PNM_Cmb3.Cmb3NameT}"
                    Case "4"
                        tS = " {PNM_Cmb4.Cmb4Code} & ' : " & LoginTime.L_Cmb4 & " : ' & {PNM_Cmb4.Cmb4NameT}"
                    Case "5"
                        tS = " {PNM_Cmb5.Cmb5Code} & ' : " & LoginTime.L_Cmb5 & " : ' & {PNM_Cmb5.Cmb5NameT}"
                    Case "6"
                        tS = " {PNM_Cmb6.Cmb6Code} & ' : " & LoginTime.L_Cmb6 & " : ' & {PNM_Cmb6.Cmb6NameT}"
                    Case "7"
                        tS = " ' : ' & " & " {PNT_Person.CompanyID} "
                    Case "8"
                        tS = " {PNM_Position.PositionCode} & ':' & {PNM_Position.PositionNameT}"
                    Case Else
                        tS = ""
                End Select
            End If


            If _getGroupFomulareport = "" Then
                _getGroupFomulareport = tS
            Else
                _getGroupFomulareport &= " & " & tS
            End If
        Next i
    End Function


    ''' <summary>
    ''' Builds a SQL ORDER BY column list from the same group codes, joined with commas. '2,7' gives
    ''' ' PNM_Cmb2.Cmb2Code , PNT_Person.CompanyID ', and an unknown code adds an empty entry.
    ''' </summary>
    Public Function _getGroupOrderby(ByVal C As String) As String
        Dim tS As String = ""
        Dim ParamT() As String = Split(C, ",")
        _getGroupOrderby = ""
        For i As Integer = 0 To ParamT.Length - 1
            Select Case ParamT(i)
                Case "1"
                    tS = " PNM_Cmb1.Cmb1Code "
                Case "2"
                    tS = " PNM_Cmb2.Cmb2Code "
                Case "3"
                    tS = " PNM_Cmb3.Cmb3Code  "
                Case "4"
                    tS = " PNM_Cmb4.Cmb4Code  "
                Case "5"
                    tS = " PNM_Cmb5.Cmb5Code  "
                Case "6"
                    tS = " PNM_Cmb6.Cmb6Code "
                Case "7"
                    tS = " PNT_Person.CompanyID "
                Case "8"
                    tS = " PNM_Position.PositionCode "
                Case Else
                    tS = ""
            End Select
            If _getGroupOrderby = "" Then
                _getGroupOrderby = tS
            Else
                _getGroupOrderby &= "," & tS
            End If
        Next i
    End Function

    ''' <summary>
    ''' Works like _getGroupOrderby, but each Cmb column becomes its code joined to its name with
    ''' SQL '+'. NameT is used when LoginTime.Lang is 'T' and NameE for any other value, while codes
    ''' 7 and 8 give the same columns in both branches.
    ''' </summary>
    Public Function _getGroupOrderbyName(ByVal C As String) As String
        Dim tS As String = ""
        Dim ParamT() As String = Split(C, ",")
        _getGroupOrderbyName = ""
        If LoginTime.Lang = "T" Then
            For i As Integer = 0 To ParamT.Length - 1
                Select Case ParamT(i)
                    Case "1"
                        tS = " PNM_Cmb1.Cmb1Code + PNM_Cmb1.Cmb1NameT "
                    Case "2"
                        tS = " PNM_Cmb2.Cmb2Code + PNM_Cmb2.Cmb2NameT "
                    Case "3"
                        tS = " PNM_Cmb3.Cmb3Code + PNM_Cmb3.Cmb3NameT "
                    Case "4"
                        tS = " PNM_Cmb4.Cmb4Code + PNM_Cmb4.Cmb4NameT "
                    Case "5"
                        tS = " PNM_Cmb5.Cmb5Code + PNM_Cmb5.Cmb5NameT "
                    Case "6"
                        tS = " PNM_Cmb6.Cmb6Code + PNM_Cmb6.Cmb6NameT "
                    Case "7"
                        tS = " PNT_Person.CompanyID "
                    Case "8"
                        tS = " PNM_Position.PositionCode "
                    Case Else
                        tS = ""
                End Select
                If _getGroupOrderbyName = "" Then
                    _getGroupOrderbyName = tS
                Else
                    _getGroupOrderbyName &= "," & tS
                End If
            Next i
        Else
            For i As Integer = 0 To ParamT.Length - 1
                Select Case ParamT(i)
                    Case "1"
                        tS = " PNM_Cmb1.Cmb1Code + PNM_Cmb1.Cmb1NameE "
                    Case "2"
                        tS = " PNM_Cmb2.Cmb2Code + PNM_Cmb2.Cmb2NameE "
                    Case "3"
                        tS = " PNM_Cmb3.Cmb3Code + PNM_Cmb3.Cmb3NameE "
                    Case "4"
                        tS = " PNM_Cmb4.Cmb4Code + PNM_Cmb4.Cmb4NameE "
                    Case "5"
                        tS = " PNM_Cmb5.Cmb5Code + PNM_Cmb5.Cmb5NameE "
                    Case "6"
                        tS = " PNM_Cmb6.Cmb6Code + PNM_Cmb6.Cmb6NameE "
                    Case "7"
                        tS = " PNT_Person.CompanyID "
                    Case "8"
                        tS = " PNM_Position.PositionCode "
                    Case Else
                        tS = ""
                End Select
                If _getGroupOrderbyName = "" Then
                    _getGroupOrderbyName = tS
                Else
                    _getGroupOrderbyName &= "," & tS
                End If
            Next i
        End If
    End Function
    '----------------------------------------------- เริ่มประมวลผลโปเะชั่น

    Public Function CalSummerGarvator(ByVal N As Double, ByVal HP As Double, ByVal IDEmp As Double, ByVal Ds As Date) As Integer
        ' Prorates a yearly amount over the current year and then adds a service bonus. Rows in
        ' TAP_TmpSummerGarvator for this person each close a period rated by that row's oldSummer
        ' × HP. The open period after the last row is rated by N × HP, and the total is returned
        ' as an Integer.
        Dim dsTmp As DataSet = New DataSet
        Dim da As Mydata = New Mydata(ModulClass.adoConn, "", "")
        CalSummerGarvator = 0
        Try
            dsTmp.Tables("c").Clear()
        Catch ex As Exception

        End Try
       
        Dim Num As Double
        ' Only rows from January 1 of the current year up to now are read. They are sorted by date
        ' so that the periods below follow each other in order.
        ModulClass.sqlStr = "Select  TAP_TmpSummerGarvator.* From TAP_TmpSummerGarvator " & _
                                " Where TAP_TmpSummerGarvator.Date_  between '" & _
                                M_Num.ConvertDate(New Date(Now.Year, 1, 1)) & "' and '" & M_Num.ConvertDate(Now) & "' " & _
                                " and  TAP_TmpSummerGarvator.PersonID=" & IDEmp & _
                                "   Order by TAP_TmpSummerGarvator.Date_ "
        da.GetDataset(dsTmp, ModulClass.sqlStr, "c", False)
        If dsTmp.Tables("c").Rows.Count > 0 Then
            Dim DC As DataRow
            ' TimeIn marks the first day of the period still to be rated. It starts at January 1
            ' and moves to the day after each history row.
            Dim TimeIn As Date = New Date(Now.Year, 1, 1)
            For Each DC In dsTmp.Tables("c").Rows
                Num = Val(DC("oldSummer") & "") * HP
                ' Days are counted inclusively. Example with HP 8 and a row with oldSummer 3 dated
                ' March 31 in a 365-day year: 89 + 1 = 90 days, 24 × 90 / 365 = 5.92, CInt gives
                ' 6, and TimeIn becomes April 1.
                CalSummerGarvator = CalSummerGarvator + CInt(Num * ((DateDiff(DateInterval.Day, TimeIn.Date, CDate(DC("Date_"))) + 1) / 365))
                TimeIn = CDate(DC("Date_"))
                TimeIn = TimeIn.AddDays(1)
            Next
            Num = N * HP
            ' The last period runs from TimeIn to today at N × HP, and each period is rounded
            ' before it is added. Continuing with N 6 and today June 30: 90 + 1 = 91 days, 48 × 91
            ' / 365 = 11.97, which rounds to 12, for a total of 18.
            CalSummerGarvator = CalSummerGarvator + CInt(Num * ((DateDiff(DateInterval.Day, TimeIn.Date, Now) + 1) / 365))
        Else
            '=========================== ใหม่
            Num = N * HP
            ' With no history rows, a Ds in the current year starts the proration at Ds, and an
            ' earlier Ds starts it at January 1. The Double is rounded when it is assigned to the
            ' Integer result.
            If Ds.Year = Now.Year Then
                CalSummerGarvator = Num * ((DateDiff(DateInterval.Day, Ds, Now) + 1) / 365)
            Else
                CalSummerGarvator = Num * ((DateDiff(DateInterval.Day, New Date(Now.Year, 1, 1), Now) + 1) / 365)
            End If

        End If

        '=========================== แนวเดิม
        If (DateDiff(DateInterval.Day, Ds.Date, Now.Date) / 365) >= 3 And (DateDiff(DateInterval.Day, Ds.Date, Now.Date) / 365) < 5 Then

            ' Service length is the days since Ds divided by 365, with leap days ignored. 3 up to
            ' 5 years adds HP, 5 up to 7 adds 2 × HP, 7 or more adds 3 × HP, and under 3 adds
            ' nothing; for example, a Ds four years back adds HP once.
            CalSummerGarvator = CalSummerGarvator + HP

        ElseIf (DateDiff(DateInterval.Day, Ds.Date, Now.Date) / 365) >= 5 And (DateDiff(DateInterval.Day, Ds.Date, Now.Date) / 365) < 7 Then

            CalSummerGarvator = CalSummerGarvator + (HP * 2)

        ElseIf (DateDiff(DateInterval.Day, Ds.Date, Now.Date) / 365) >= 7 Then

            CalSummerGarvator = CalSummerGarvator + (HP * 3)

        End If


    End Function

    ''' <summary>
    ''' Spreads a yearly total of N × HP + M × 60 + J evenly over 12 months and multiplies it by the
    ''' number of months from Ds to now. When StartDate falls in the current year, only the N × HP
    ''' part counts and the first month is dropped.
    ''' </summary>
    Public Function CalSummerZenteNo(ByVal N As Double, ByVal M As Double, ByVal J As Double, ByVal HP As Double, ByVal IDEmp As Double, ByVal Ds As Date, ByVal StartDate As Date) As Integer

        Dim dsTmp As DataSet = New DataSet
        Dim da As Mydata = New Mydata(ModulClass.adoConn, "", "")
        Dim Num As Double = 0
        ' DateDiff by month counts the month boundaries crossed, and the + 1 includes the starting
        ' month. A Ds in January and a current date in April give 3 + 1 = 4.
        Dim cmonth As Integer = DateDiff(DateInterval.Month, Ds, Now) + 1
        CalSummerZenteNo = 0
        '==============================================
        Num = N * HP
        Num = Num + (M * 60)
        Num = Num + J
        ' Example: N 6, HP 8, M 1 and J 30 give (48 + 60 + 30) / 12 = 11.5 per month, and with
        ' cmonth 4 the result is 46.
        Num = Num / 12

        CalSummerZenteNo = Num * cmonth

        ' Continuing the example with StartDate in this year: 48 / 12 = 4 per month over 3 months
        ' gives 12, and a cmonth of 1 gives 0.
        If Now.Year = StartDate.Year Then
            If cmonth = 1 Then
                CalSummerZenteNo = 0
            Else
                Num = N * HP / 12
                CalSummerZenteNo = Num * (cmonth - 1)
            End If
        End If
    End Function

#Region " คำนวณโปรเของ  GALRAVIO"
    ''' <summary>
    ''' Must run before CalSummer_GALRAVIO. It loads the current company's band rows into
    ''' SummerClass and its class selector into CkShiftClassGALRAVIO. Errors are ignored, and with
    ''' no setup row the selector keeps its previous value.
    ''' </summary>
    Public Sub SummerClassGALRAVIO()
        Try
            ' On the first call the table does not exist yet, so Tables returns Nothing and the
            ' resulting exception is swallowed. Later calls empty the rows left by the previous
            ' load.
            ds_TableGALRAVIO.Tables("SummerClass").Clear()
        Catch ex As Exception

        End Try
        Try
            ' ID_Company is written into the SQL text as it stands. CalSummer_GALRAVIO reads only
            ' the first row for each ID_Class.
            ModulClass.sqlStr = "Select  * FROM TAM_ConfigSummerClass  Where   ID_Company= " & LoginTime.ID_Company
            da_TableGALRAVIO.GetDataset(ds_TableGALRAVIO, ModulClass.sqlStr, "SummerClass", False)
        Catch ex As Exception

        End Try
        Try
            ds_TableGALRAVIO.Tables("ShiftClass").Clear()
        Catch ex As Exception

        End Try
        Try
            ModulClass.sqlStr = "Select  summerClass  FROM    TAM_SETUPCompany  Where   ID_Company= " & LoginTime.ID_Company
            da_TableGALRAVIO.GetDataset(ds_TableGALRAVIO, ModulClass.sqlStr, "ShiftClass", False)
            If ds_TableGALRAVIO.Tables("ShiftClass").Rows.Count > 0 Then
                ' Only the first setup row is used. A DBNull or non-numeric value throws on
                ' conversion, and the swallowed error leaves the selector unchanged.
                CkShiftClassGALRAVIO = ds_TableGALRAVIO.Tables("ShiftClass").Rows(0)("summerClass")
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Leave for one person up to DateCut, split at the work anniversary and rated by the band row
    ''' of the person's class. SummerClassGALRAVIO must have loaded the band table first.
    ''' </summary>
    Public Function CalSummer_GALRAVIO(ByVal HP As Double, ByVal tmpID As String, ByVal DateCut As Date) As Integer
        Dim ds As DataSet = New DataSet
        Dim da As Mydata = New Mydata(ModulClass.adoConn, "", "")
        ' DV views the band rows loaded by SummerClassGALRAVIO, and its RowFilter is set again for
        ' each lookup below.
        Dim DV As DataView = New DataView(ds_TableGALRAVIO.Tables("SummerClass"))
        Dim WorkYear As Double
        Dim CkSalary() As String
        ' oldSummer serves as working slots: 2 holds the service years used for the band lookup, 3
        ' the band value, 4 and 5 the amounts before and from the anniversary, and 8 and 9 the day
        ' counts of those two parts.
        Dim oldSummer(10) As Double
        Dim IDClass As Integer = 0
        CalSummer_GALRAVIO = 0
        Try
            ds_TableGALRAVIO.Tables("T").Clear()
        Catch ex As Exception

        End Try

        ' PersonID goes through Val, so a non-numeric tmpID queries person 0.
        ModulClass.sqlStr = "SELECT   PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID," & _
                            "PNT_Person.Cmb5ID,PNT_Person.Cmb6ID,PNT_Person.EmpTypeID,PNT_Person.LevelID,PNT_Person.PositionID ,PNT_Person.StartDate " & _
                            " FROM PNT_Person   Where  PNT_Person.PersonID = " & Val(tmpID)
        da_TableGALRAVIO.GetDataset(ds_TableGALRAVIO, ModulClass.sqlStr, "T", False)
        ' Without a person row the function returns 0.
        If ds_TableGALRAVIO.Tables("T").Rows.Count > 0 Then
        Else
            Exit Function
        End If
        Dim Dr As DataRow = ds_TableGALRAVIO.Tables("T").Rows(0)
        Dim StartDateNew As Date = Nothing
        Dim StartDate As Date = CDate(Dr("StartDate"))
        Try
            ' StartDateNew is the work anniversary in DateCut's year. A February 29 start cannot
            ' be built in a non-leap year, so the anniversary moves to March 1.
            StartDateNew = New Date(DateCut.Year, StartDate.Month, StartDate.Day)
        Catch ex As Exception
            If StartDate.Month = 2 And StartDate.Day = 29 Then
                StartDateNew = New Date(DateCut.Year, 3, 1)
            End If
        End Try

        ' DateDiff by year only subtracts calendar years, so WorkYear is DateCut.Year minus the
        ' start year, which is the service reached on this year's anniversary.
        WorkYear = DateDiff(DateInterval.Year, StartDate, StartDateNew)
        ' If the anniversary is after DateCut, every day from January 1 to DateCut inclusive goes
        ' into the first part and the second part is empty. Otherwise the first part ends the day
        ' before the anniversary and the second runs from the anniversary to DateCut inclusive, so
        ' the two counts add up to the days through DateCut.
        If StartDateNew > DateCut Then
            oldSummer(8) = DateDiff(DateInterval.Day, New Date(DateCut.Year, 1, 1), DateCut) + 1
            oldSummer(9) = 0
        Else
            oldSummer(8) = DateDiff(DateInterval.Day, New Date(DateCut.Year, 1, 1), StartDateNew)
            oldSummer(9) = DateDiff(DateInterval.Day, StartDateNew, DateCut) + 1
        End If
        ' Before the anniversary the person has one year less of service, so the first part is
        ' rated with the band for WorkYear − 1.
        oldSummer(2) = WorkYear - 1
        oldSummer(1) = 1
        oldSummer(4) = 0
        oldSummer(5) = 0
        ' With CkShiftClassGALRAVIO at 0 no band is looked up, so oldSummer(3) stays 0 and the
        ' result is 0.
        If CkShiftClassGALRAVIO > 0 Then
            Try
                Select Case CkShiftClassGALRAVIO
                    Case 1
                        ' A DBNull value throws on conversion, and the empty Catch then leaves
                        ' IDClass at 0. A selector above 9 also leaves it at 0.
                        IDClass = Dr("Cmb1ID")
                    Case 2
                        IDClass = Dr("Cmb2ID")
                    Case 3
                        IDClass = Dr("Cmb3ID")
                    Case 4
                        IDClass = Dr("Cmb4ID")
                    Case 5
                        IDClass = Dr("Cmb5ID")
                    Case 6
                        IDClass = Dr("Cmb6ID")
                    Case 7
                        IDClass = Dr("EmpTypeID")
                    Case 8
                        IDClass = Dr("LevelID")
                    Case 9
                        IDClass = Dr("PositionID")
                End Select
            Catch ex As Exception

            End Try
            ' Only the first band row for this class is read, and no row leaves oldSummer(3) at 0.
            DV.RowFilter = "ID_Class=" & IDClass
            If DV.Count > 0 Then
                For k As Integer = 1 To 9

                    ' Each Sum1..Sum9 column must hold "from,to,value". The first band where from
                    ' <= service years < to wins, and a column with fewer than three parts is
                    ' passed over.
                    CkSalary = Split(DV(0)("Sum" & k) & "", ",")
                    ' Example: with columns '0,1,6', '1,3,8' and '3,99,10' and 2 service years,
                    ' the first column fails because 2 is not below 1, the second matches, and the
                    ' band value is 8.
                    If UBound(CkSalary) >= 2 AndAlso (Val(oldSummer(2)) >= Val(CkSalary(0)) And Val(oldSummer(2)) < Val(CkSalary(1))) Then
                        oldSummer(3) = CkSalary(2)
                        Exit For
                    End If
                Next
            End If

        End If
        ' For a nonzero HP the two HP factors cancel, so the part is band × days / 365. With band
        ' 10 and 181 days it is 4.959.
        oldSummer(4) = oldSummer(3) * HP / 365 * oldSummer(8) / HP
        ' ModulClass.sqlStr now holds a text trace of band=days=part instead of SQL. The lines
        ' below extend it, and the query text it held before is lost.
        ModulClass.sqlStr = oldSummer(3) & "=" & oldSummer(8) & "=" & Format(Val(oldSummer(4) & ""), "0.000")
        ' The second part exists only when the anniversary falls on or before DateCut.
        If oldSummer(9) > 0 Then
            ' From the anniversary onward, the full WorkYear selects the band.
            oldSummer(2) = WorkYear
            oldSummer(1) = 1
            If CkShiftClassGALRAVIO > 0 Then
                Try
                    Select Case CkShiftClassGALRAVIO
                        Case 1
                            IDClass = Dr("Cmb1ID")
                        Case 2
                            IDClass = Dr("Cmb2ID")
                        Case 3
                            IDClass = Dr("Cmb3ID")
                        Case 4
                            IDClass = Dr("Cmb4ID")
                        Case 5
                            IDClass = Dr("Cmb5ID")
                        Case 6
                            IDClass = Dr("Cmb6ID")
                        Case 7
                            IDClass = Dr("EmpTypeID")
                        Case 8
                            IDClass = Dr("LevelID")
                        Case 9
                            IDClass = Dr("PositionID")
                    End Select
                Catch ex As Exception

                End Try
                ' If no band matches WorkYear, oldSummer(3) still holds the value found for
                ' WorkYear − 1, and that rate is applied to the second part as well.
                DV.RowFilter = "ID_Class=" & IDClass
                If DV.Count > 0 Then
                    For k As Integer = 1 To 9

                        CkSalary = Split(DV(0)("Sum" & k) & "", ",")
                        If UBound(CkSalary) >= 2 AndAlso (Val(oldSummer(2)) >= Val(CkSalary(0)) And Val(oldSummer(2)) < Val(CkSalary(1))) Then
                            oldSummer(3) = CkSalary(2)
                            Exit For
                        End If
                    Next
                End If
            End If
            ' Example continued: band 12 over 184 days gives 6.049, and the two parts add up to
            ' 11.008.
            oldSummer(5) = oldSummer(3) * HP / 365 * oldSummer(9) / HP
            ModulClass.sqlStr = ModulClass.sqlStr & "   " & oldSummer(3) & "= " & oldSummer(9) & " = " & Format(Val(oldSummer(5) & ""), "0.000")
        End If

        ModulClass.sqlStr &= "  [" & Format((Val(oldSummer(4) & "") + Val(oldSummer(5) & "")), "0.000") & "]="
        ' Cut_ snaps the sum to a whole or half unit before scaling, so 11.008 becomes 11.
        oldSummer(4) = Cut_(oldSummer(4) + oldSummer(5))
        ModulClass.sqlStr &= oldSummer(4)
        ' With HP 8 the example gives 88. The product is rounded when it is assigned to the
        ' Integer result, so 0.5 × 7 = 3.5 rounds to the even value 4.
        CalSummer_GALRAVIO = Val(oldSummer(4) & "") * HP

    End Function

    ''' <summary>
    ''' Snaps a value to whole or half steps based on its first two decimals: 00–25 keep the integer
    ''' part, 26–75 add 0.5, and above 75 adds 1. So 3.25 gives 3, 3.26 gives 3.5 and 3.80 gives 4,
    ''' and because later decimals are ignored 3.259 also gives 3.
    ''' </summary>
    Public Function Cut_(ByVal caseB As Double) As Double
        Dim x() As String
        Dim caseA As Double
        Dim caseC As Double
        Dim caseD As Double
        Try
            ' The four-decimal format always supplies two digits after the point for Mid to read.
            ' If the text contains no '.', the indexing fails and the Catch returns the input
            ' unchanged.
            x = caseB.ToString("0.0000").Split("."c)
            caseA = x(0)
            caseC = Mid(x(1), 1, 2)
            If caseC >= 0 And caseC <= 25 Then
                caseD = caseA
            ElseIf caseC >= 26 And caseC <= 75 Then
                caseD = caseA + 0.5
            ElseIf caseC >= 75 Then
                caseD = caseA + 1
            End If

            Return caseD
        Catch ex As Exception
            Return caseB
        End Try

    End Function


#End Region

End Module
