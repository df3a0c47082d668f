Imports System.Data.SqlClient

''' <summary>
''' The logged-in user and company (M_Declared.LoginTime): who logged in, the company settings read
''' at login, the SQL fragments every employee list is built from, and the option flags that the
''' registration key (CkCountUser.CDKEY_) and the company settings switch on.
''' </summary>
Public Class Login_C
    ' User and company
    Public L_User As String = ""
    Public L_Pwd As String = ""
    Public L_IDUser As Integer
    ''' <summary>
    ''' ADM_User.WH_Person: the user's own limit on the employees shown, joined into L_Wh.
    ''' </summary>
    Public WH_Person As String = ""
    Public ID_Company As Integer
    Public ID_Company37 As Integer
    Public company_Obmevik As Integer
    Public Company_Name As String = ""
    Public CompanyT As String = ""
    Public CompanyE As String = ""
    Public CompanyCode As String = ""
    Public TypeProcess As Integer
    Public RegterCode As String = ""

    ' SQL fragments (Lang_ builds them, MakeWhere the two WHERE clauses)
    Public sqlForm As String = ""
    Public sqlPerson As String = ""
    Public sqlPersonName As String = ""
    Public sqlPersonName_Only As String = ""
    Public sqlPosition As String = ""
    Public sqlLevel As String = ""
    Public sqlDistinctCm1 As String = ""
    Public sqlDistinctCm2 As String = ""
    Public sqlDistinctCm3 As String = ""
    Public sqlDistinctCm4 As String = ""
    Public sqlDistinctCm5 As String = ""
    Public sqlDistinctCm6 As String = ""
    Public L_Wh As String = ""
    Public L_Wh_NoResig As String = ""

    ' Captions of the six organisation levels (ADM_tblLabel rows PNM_Cmb1 to PNM_Cmb6)
    Public L_Cmb1 As String = ""
    Public L_Cmb2 As String = ""
    Public L_Cmb3 As String = ""
    Public L_Cmb4 As String = ""
    Public L_Cmb5 As String = ""
    Public L_Cmb6 As String = ""
    Public L_Cmb1E As String = ""
    Public L_Cmb2E As String = ""
    Public L_Cmb3E As String = ""
    Public L_Cmb4E As String = ""
    Public L_Cmb5E As String = ""
    Public L_Cmb6E As String = ""

    ' Company settings (M_Declared.Load_Com, LoadOT, Load_LeaveName, Load_Hospital)
    Public OT1 As String = ""
    Public OT2 As String = ""
    Public OT3 As String = ""
    Public OT4 As String = ""
    Public OT5 As String = ""
    Public HP_D As Integer
    Public HP_M As Integer
    Public D_PM As Double
    Public Number_Machine As String = ""
    Public ApproveGrop As Integer
    Public Url_Mobile As String = ""
    Public ckLORBETOR_Summer As Boolean
    Public Name_Special1 As String = ""
    Public Name_Special2 As String = ""
    Public Name_Special3 As String = ""
    Public Name_Special4 As String = ""
    Public Name_Special5 As String = ""
    Public Name_Special6 As String = ""
    Public Name_Special7 As String = ""
    Public Name_Special8 As String = ""
    Public Name_Special9 As String = ""
    Public Name_Special10 As String = ""
    ''' <summary>
    ''' Leave slots 1 to 21, indexed by ID_Leave.
    ''' </summary>
    Public Leave(21) As String
    Public LeaveE(21) As String
    Public CLeave(21) As String
    Public LeaveMini(21) As String
    Public CkpayLeave(21) As Boolean
    Public CkNopayLeave(21) As Boolean
    Public LeaveMsg(21) As Boolean
    ''' <summary>
    ''' Meal slots 1 to 6.
    ''' </summary>
    Public CodeFood(6) As String
    Public NameFood(6) As String
    Public ck_CountFood(6) As Boolean

    Public E_Tiger As New C_TypeCaseE_Tiger
    Public C_HR_Openspace As New C_DorbeLio

    ' Option flags: 1 (or True) switches the option on
    ''' <summary>
    ''' The user-count check of the registration runs while this is 1.
    ''' </summary>
    Public Type_LockDatabse As Integer = 1
    Public Type_CaseProgram As Integer
    Public Type_CaseProgram3HR As Integer
    Public Type_OpenMenu As Integer
    Public Type_LeaveOT As Integer
    Public Type_OpenOTHoTel As Integer
    Public Type_ckHreal As Integer
    Public Type_PayselectOT As Integer
    Public Type_CalToPayrollHour As Integer
    Public Type_Leave4_20TR As Integer
    Public Type_SP As Integer
    Public Type_LeavesummerAuto As Integer
    Public Type_Shutdown75 As Integer
    Public Type_Shift_To_Shift As Integer
    Public Type_ckOTNew As Integer
    Public Type_OpenOTAutoBeforce_Holiday As Integer
    Public Type_OpenOTNextDayonWeekHoliday As Integer
    Public Type_CkotAutoperShift As Integer
    Public Type_ObmevikLate As Integer
    Public Type_ckCoutLate As Integer
    Public Typ_Maternity_leave As Integer
    Public CkTimeinout_OT As Integer
    Public CK_Count_Hour As Integer
    Public CK_TypeLeaveCode As Integer
    Public CK_TypeSick As Integer
    Public CK_SelectTimeBreak_TimeInTimeout As Integer
    Public Ck_Costcenter As Integer
    Public Ck_OT_plus As Integer
    Public Ck_TransferCMID As Integer
    Public Ck_CaseWeb As Integer
    Public Ck_ShowMoneyDiligent As Integer
    Public CaseLockprocessDM As Integer
    Public CkLeaveOTSTD As Integer
    ''' <summary>
    ''' Which organisation level (Cmb1 to Cmb6) is the cost centre.
    ''' </summary>
    Public iCm_Cost As Integer = 1
    ''' <summary>
    ''' Organisation level whose approver handles work requests; 0 for none.
    ''' </summary>
    Public Shift_TAM_Work_requestCMID As Integer
    Public S_ckMoney As Boolean
    Public EWH As Boolean
    Public security_Ck24 As Boolean
    Public Oper_Function_2565_09_21 As Boolean

    ''' <summary>
    ''' The label set LoadLabel read last; Ck_Label reads from it.
    ''' </summary>
    Private ds_Label As New DataSet

    ''' <summary>
    ''' The program language, kept in ModulClass.Lang.
    ''' </summary>
    Public Property Lang As String
        Get
            Return ModulClass.Lang
        End Get
        Set(ByVal value As String)
            ModulClass.Lang = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the language-dependent SQL fragments (names in Thai or English) and the captions of
    ''' the organisation levels.
    ''' </summary>
    Public Sub Lang_()
        Dim L As String = If(Lang = "E", "E", "T")
        sqlForm = " FROM PNT_Person LEFT OUTER JOIN PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID "
        For i As Integer = 1 To 6
            sqlForm &= " LEFT OUTER JOIN PNM_Cmb" & i & " ON PNT_Person.Cmb" & i & "ID = PNM_Cmb" & i & ".Cmb" & i & "ID "
        Next
        sqlForm &= " LEFT OUTER JOIN PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID "
        sqlForm &= " LEFT OUTER JOIN PNM_Sex ON PNT_Person.SexID = PNM_Sex.SexID "

        Dim NName As String = "PNT_Person.PersonCode + '  ' + isnull(PNM_Initial.Initial" & L & ",'') + ' ' + isnull(PNT_Person.Fname" & L & ",'') + ' ' + isnull(PNT_Person.Lname" & L & ",'') AS NName"
        sqlPersonName_Only = "SELECT PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.PersonCardID, " & NName
        sqlPersonName = "SELECT PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.PersonCardID, PNT_Person.CompanyID, " & NName
        For i As Integer = 1 To 6
            sqlPersonName &= ", PNT_Person.Cmb" & i & "ID, PNM_Cmb" & i & ".Cmb" & i & "Code, PNM_Cmb" & i & ".Cmb" & i & "NameT, PNM_Cmb" & i & ".Cmb" & i & "NameE"
        Next
        sqlPersonName &= ", PNM_Position.PositionNameT, PNM_Position.PositionNameE"
        ' with the person's title and the names of the person's groups and position, which the lists show and group by
        sqlPerson = "SELECT PNT_Person.*, " & NName
        For i As Integer = 1 To 6
            sqlPerson &= ", PNM_Cmb" & i & ".Cmb" & i & "NameT, PNM_Cmb" & i & ".Cmb" & i & "NameE"
        Next
        sqlPerson &= ", PNM_Position.PositionNameT, PNM_Position.PositionNameE, PNM_Initial.InitialT, PNM_Initial.InitialE"
        sqlPosition = "SELECT DISTINCT PNM_Position.PositionID, PNM_Position.PositionCode, PNM_Position.PositionNameT, PNM_Position.PositionNameE " & sqlForm
        sqlLevel = "SELECT DISTINCT PNM_Level.LevelID, PNM_Level.LevelCode, PNM_Level.LevelNameT, PNM_Level.LevelNameE " & sqlForm & " INNER JOIN PNM_Level ON PNT_Person.LevelID = PNM_Level.LevelID "
        sqlDistinctCm1 = DistinctCm(1)
        sqlDistinctCm2 = DistinctCm(2)
        sqlDistinctCm3 = DistinctCm(3)
        sqlDistinctCm4 = DistinctCm(4)
        sqlDistinctCm5 = DistinctCm(5)
        sqlDistinctCm6 = DistinctCm(6)
        LoadCmbLabels()
    End Sub

    Private Function DistinctCm(ByVal i As Integer) As String
        Return "SELECT DISTINCT PNM_Cmb" & i & ".Cmb" & i & "ID, PNM_Cmb" & i & ".Cmb" & i & "Code, PNM_Cmb" & i & ".Cmb" & i & "NameT, PNM_Cmb" & i & ".Cmb" & i & "NameE " & sqlForm
    End Function

    ''' <summary>
    ''' The WHERE clauses of the employee lists: this company, not deleted, within the user's own
    ''' limit; L_Wh also only those still working (ResignStatus 1).
    ''' </summary>
    Public Sub MakeWhere()
        Dim Wh As String = " Where PNT_Person.CompanyID = " & ID_Company & " and PNT_Person.chkDeletePerson = 1 "
        If WH_Person.Trim <> "" Then Wh &= " and (" & WH_Person & ") "
        L_Wh_NoResig = Wh
        L_Wh = Wh & " and PNT_Person.ResignStatus = 1 "
    End Sub

    Private Sub LoadCmbLabels()
        Dim T(6), E(6) As String
        Try
            Dim dt As DataTable = New Mydata(ModulClass.adoConn, "", "").GetDataTable("SELECT tblName, tblLabelT, tblLabelE FROM ADM_tblLabel WHERE tblName LIKE 'PNM_Cmb%'", "Label")
            For Each dr As DataRow In dt.Rows
                Dim i As Integer = Val(Mid(dr("tblName") & "", 8))
                If i >= 1 And i <= 6 Then
                    T(i) = dr("tblLabelT") & ""
                    E(i) = dr("tblLabelE") & ""
                End If
            Next
        Catch ex As Exception
        End Try
        L_Cmb1E = E(1) & "" : L_Cmb2E = E(2) & "" : L_Cmb3E = E(3) & ""
        L_Cmb4E = E(4) & "" : L_Cmb5E = E(5) & "" : L_Cmb6E = E(6) & ""
        If Lang = "E" Then
            L_Cmb1 = L_Cmb1E : L_Cmb2 = L_Cmb2E : L_Cmb3 = L_Cmb3E
            L_Cmb4 = L_Cmb4E : L_Cmb5 = L_Cmb5E : L_Cmb6 = L_Cmb6E
        Else
            L_Cmb1 = T(1) & "" : L_Cmb2 = T(2) & "" : L_Cmb3 = T(3) & ""
            L_Cmb4 = T(4) & "" : L_Cmb5 = T(5) & "" : L_Cmb6 = T(6) & ""
        End If
    End Sub

    ''' <summary>
    ''' Makes the captions of FormName (rows of ADM_tblLabel with that tblName, numbered by id) the
    ''' current set; "G" holds the captions shared by many forms.
    ''' </summary>
    Public Sub LoadLabel(ByVal FormName As String)
        ds_Label = New DataSet
        Try
            Dim da As New Mydata(ModulClass.adoConn, "", "")
            ds_Label.Tables.Add(da.GetDataTable("SELECT id, tblLabelT, tblLabelE FROM ADM_tblLabel WHERE tblName = @p1", "Label", New SqlParameter() {New SqlParameter("@p1", FormName & "")}))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Caption No of the set LoadLabel read last, in the program language; "" when there is none.
    ''' FormName only names the caller.
    ''' </summary>
    Public Function Ck_Label(ByVal FormName As String, ByVal No As Integer) As String
        Try
            Dim Rows() As DataRow = ds_Label.Tables("Label").Select("id = " & No)
            If Rows.Length > 0 Then
                Return Rows(0)(If(Lang = "E", "tblLabelE", "tblLabelT")) & ""
            End If
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Whether the user may View, Add, Edit or Delete ("V", "A", "E", "D") in menu CodeMenu of this
    ''' program (ADM_Menu 'TA' and the user's ADM_ckMenu rights). A program with no menus set up
    ''' allows everything; a menu without a right row for the user allows nothing.
    ''' </summary>
    Public Function Ck_MENU_VADE(ByVal CodeMenu As String, ByVal TypeRight As String) As Boolean
        Try
            Dim da As New Mydata(ModulClass.adoConn, "", "")
            Dim Menus As DataTable = da.GetDataTable("SELECT ID_Menu FROM ADM_Menu WHERE Menu_Prog = 'TA'", "Menu")
            If Menus.Rows.Count = 0 Then Return True
            Dim dt As DataTable = da.GetDataTable("SELECT ADM_ckMenu.* FROM ADM_ckMenu INNER JOIN ADM_Menu ON ADM_ckMenu.ID_Menu = ADM_Menu.ID_Menu WHERE ADM_Menu.Menu_Prog = 'TA' AND ADM_Menu.Menu_Code = @p1 AND ADM_ckMenu.ID_User = @p2", "ckMenu", New SqlParameter() {New SqlParameter("@p1", CodeMenu & ""), New SqlParameter("@p2", L_IDUser)})
            If dt.Rows.Count = 0 Then Return False
            Dim Col As String
            Select Case UCase(TypeRight)
                Case "A" : Col = "ckAdd"
                Case "E" : Col = "ckEdit"
                Case "D" : Col = "ckDel"
                Case Else : Col = "ckView"
            End Select
            Return CBool(dt.Rows(0)(Col))
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Whether the user may see report CodeReport (ADM_Report 'TA' and the user's ADM_ckReport
    ''' rights), on the same terms as Ck_MENU_VADE.
    ''' </summary>
    Public Function Ck_Report_V(ByVal CodeReport As String, ByVal TypeRight As String) As Boolean
        Try
            Dim da As New Mydata(ModulClass.adoConn, "", "")
            Dim Reports As DataTable = da.GetDataTable("SELECT ID_Report FROM ADM_Report WHERE Report_Prog = 'TA'", "Report")
            If Reports.Rows.Count = 0 Then Return True
            Dim dt As DataTable = da.GetDataTable("SELECT ADM_ckReport.View_Report FROM ADM_ckReport INNER JOIN ADM_Report ON ADM_ckReport.ID_Report = ADM_Report.ID_Report WHERE ADM_Report.Report_Prog = 'TA' AND ADM_Report.Report_Code = @p1 AND ADM_ckReport.ID_User = @p2", "ckReport", New SqlParameter() {New SqlParameter("@p1", CodeReport & ""), New SqlParameter("@p2", L_IDUser)})
            If dt.Rows.Count = 0 Then Return False
            Return CBool(dt.Rows(0)("View_Report"))
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets ModulClass.T_TigerNo and T_ISONo, the document numbers printed on report CodeReport;
    ''' both are blank for a report without them.
    ''' </summary>
    Public Sub Ck_ReportISO(ByVal CodeReport As String)
        ModulClass.T_TigerNo = ""
        ModulClass.T_ISONo = ""
        Try
            Dim dt As DataTable = New Mydata(ModulClass.adoConn, "", "").GetDataTable("SELECT * FROM ADM_Report WHERE Report_Prog = 'TA' AND Report_Code = @p1", "Report", New SqlParameter() {New SqlParameter("@p1", CodeReport & "")})
            If dt.Rows.Count > 0 Then
                If dt.Columns.Contains("TigerNo") Then ModulClass.T_TigerNo = dt.Rows(0)("TigerNo") & ""
                If dt.Columns.Contains("ISONo") Then ModulClass.T_ISONo = dt.Rows(0)("ISONo") & ""
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' S_ckMoney: the user may see and change money amounts (program right ZVSA).
    ''' </summary>
    Public Sub CkEditMoney()
        Try
            Dim dt As DataTable = New Mydata(ModulClass.adoConn, "", "").GetDataTable("SELECT * FROM ADM_CkProgram WHERE ProCode = 'ZVSA' AND UserID = @p1", "ADM_CkProgram", New SqlParameter() {New SqlParameter("@p1", L_IDUser)})
            S_ckMoney = dt.Rows.Count > 0
        Catch ex As Exception
            S_ckMoney = False
        End Try
    End Sub

    ''' <summary>
    ''' The name of month M (1 to 12) in the program language.
    ''' </summary>
    Public Function MtoText(ByVal M As Integer) As String
        If M < 1 Or M > 12 Then Return ""
        Dim C As New System.Globalization.CultureInfo(If(Lang = "E", "en-US", "th-TH"))
        Return C.DateTimeFormat.GetMonthName(M)
    End Function

End Class
