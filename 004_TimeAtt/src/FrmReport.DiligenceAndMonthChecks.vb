' Fills a temporary report table with one diligence-allowance line per selected person, and builds
' three monthly time-table reports in Crystal Reports. tmpreportDiligent first deletes the current
' company's Tmp_Report rows, then reads the filtered person list and looks up each person's
' TAP_Diligent row for the year, month and period chosen on the form. It inserts one text line per
' person, in a separate transaction each time. Ch_Month, Ch_MonthOT and Ch_MonthOTEMP each load an
' .rpt layout and bind lookup, person and TAM_TimeDay queries limited to the ccb1–ccb2 range. They
' set grouping, company, language and detail formula fields, then show the viewer modally. Each
' report method calls _GGroup before it reads _Group, _SGroup and _NGroup.
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

#Region " tmpReport "

    ''' <summary>
    ''' Writes one N1 text row per person into Tmp_Report under Com = Com_name, for the report to
    ''' read later.
    ''' </summary>
    Public Sub tmpreportDiligent()
        Dim L_Wh As String = M_Declared.LoginTime.L_Wh
        cExecute = New connExecute("")
        ' The delete commits in its own transaction before the loop starts, so this company's old
        ' rows are gone even if a later insert fails.
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From Tmp_Report  Where Com = ? "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@P1", "NV", Com_name)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        Dim dCount As Int64()
        Dim D1(2) As Integer

        Dim B() As String
        ' dCount(0) holds the number of persons found and dCount(1) counts those processed so far.
        ' Only B(1) of the string array is used here.
        dCount = New Int64(2) {}
        B = New String(8) {}
        Dim wh_Com As String
        wh_Com = _Wh()
        Try
            ' The first time this runs, the Navigation table may not exist in ds_Table yet. The
            ' failed Clear is then caught and ignored, and GetDataset creates the table.
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try

        ' The person list is limited by the login filter L_Wh plus the extra conditions returned
        ' by _Wh().
        sqlStr = "Select PNT_Person.TypeProcessSalary , PNT_Person.Personid  " & M_Declared.LoginTime.sqlForm & L_Wh & "  " & wh_Com
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        Dim Cor, Cor1 As Double
        dCount(1) = 0
        dCount(2) = 0
        dCount(0) = ds_Table.Tables("Navigation").Rows.Count

        For Each njk As DataRow In ds_Table.Tables("Navigation").Rows
            Try
                ' Same guard as for Navigation: N5 may not exist before the first lookup, and the
                ' exception is swallowed.
                ds_Table.Tables("N5").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT * From  TAP_Diligent   "
            ' Year, month and period come from ccI1, MccMonthI1 and cbI1. Val turns an empty or
            ' non-numeric value into 0, so the query still runs but simply finds no rows.
            sqlStr &= " Where PersonID =" & njk.Item("Personid") & " and  TAP_Diligent.Diligent_Year =" & Val(ccI1.Value.Year & "") & "  and   TAP_Diligent.Diligent_Month=" & Val(MccMonthI1.Value & "") & "   and   TAP_Diligent.Diligent_Period=" & Val(cbI1.Text & "") & "    "

            da_Table.GetDataset(ds_Table, sqlStr, "N5", False)
            If ds_Table.Tables("N5").Rows.Count > 0 Then
                ' Only the first matching row is used, even if several match.
                B(1) = "เบี้ยขยัน = " & ds_Table.Tables("N5").Rows(0).Item("B_Diligent")
                ' Appending "" turns a DBNull Note1 into an empty string, so the note is added in
                ' brackets only when it has visible text.
                If Trim(ds_Table.Tables("N5").Rows(0).Item("Note1") & "") <> "" Then
                    B(1) = B(1) & "  [ " & ds_Table.Tables("N5").Rows(0).Item("Note1") & "]"
                End If
            Else
                ' A person with no diligence row for that period still gets a line, with an amount
                ' of 0.
                B(1) = "เบี้ยขยัน = 0 "
            End If

            ' The ? placeholders are bound in order as @P1 to @P3 with the values Com_name,
            ' Personid and the composed text.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  Tmp_Report (Com,PersonID,N1) values(?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NM", njk.Item("Personid"))
                cExecute.sqlParameter_Value("@P3", "NV", B(1))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' A failed insert rolls back only this person's row, and the loop moves on to the
                ' next person.
                cExecute.Rollback()
            End Try
            ' The connection is closed after every person, whether the insert succeeded or not.
            cExecute.Close()

            dCount(1) = dCount(1) + 1
            ' DoEvents lets the form repaint and respond to input during a long loop.
            Application.DoEvents()
        Next
    End Sub

#End Region

#Region " Ch_Month 30 Days "
    ''' <summary>
    ''' wh is the extra filter text, st is the FROM source (it must contain PNT_Person), and
    ''' L_Wh_NoResig is a further condition placed before wh. All three are pasted straight into the
    ''' SQL.
    ''' </summary>
    Public Sub Ch_Month(ByVal wh As String, ByVal st As String, ByVal L_Wh_NoResig As String)
        Dim i As Int32
        Dim V As FrmReportView = New FrmReportView
        V._ReportFile = New ReportClass
        ' The layout path is fixed under the application's startup folder.
        V._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\ByCustomer\alritia\rptTimeProcessDay_table.rpt")
        V._ReportFile.Refresh()
        V._ReportFile._Table("PNM_Cmb1", "SELECT  * FROM PNM_Cmb1")
        V._ReportFile._Table("PNM_Cmb2", "SELECT  * FROM PNM_Cmb2")
        V._ReportFile._Table("PNM_Cmb3", "SELECT  * FROM PNM_Cmb3")
        V._ReportFile._Table("PNM_Cmb4", "SELECT  * FROM PNM_Cmb4")
        V._ReportFile._Table("PNM_Cmb5", "SELECT  * FROM PNM_Cmb5")
        V._ReportFile._Table("PNM_Cmb6", "SELECT  * FROM PNM_Cmb6")
        V._ReportFile._Table("PNM_Initial", "SELECT  * FROM PNM_Initial")
        ' The lookup tables are bound in full, with no filter.
        V._ReportFile._Table("PNM_Position", "SELECT  * FROM PNM_Position")

        Dim IWh As String = ""

        IWh = wh & "  "
        ' The person query ignores the date range, so selected persons appear in the report even
        ' with no time rows.
        V._ReportFile._Table("PNT_Person", " SELECT PNT_Person.CompanyID,  PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, PNT_Person.FnameE, PNT_Person.LnameE ,PNT_Person.Cmb1ID ,PNT_Person.Cmb2ID, PNT_Person.Cmb3ID ,PNT_Person.Cmb4ID, PNT_Person.Cmb5ID, PNT_Person.Cmb6ID ,PNT_Person.InitialID , PNT_Person.PositionID   FROM  " & st & "  INNER JOIN PNM_Position PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID " & L_Wh_NoResig & " " & IWh)
        IWh = ""
        ' BETWEEN includes both ends, so rows on both the ccb1 and the ccb2 day are included.
        IWh = wh & " and  (TAM_TimeDay.WorkDay BETWEEN '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb2.Value) & "')  "


        V._ReportFile._Table("TAM_TimeDay", " SELECT  TAM_TimeDay.*  FROM  " & st & " INNER JOIN TAM_TimeDay TAM_TimeDay ON PNT_Person.PersonID = TAM_TimeDay.PersonID INNER JOIN PNM_Position PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID " & L_Wh_NoResig & " " & IWh)
        ' The title uses the month and year controls, while the data uses ccb1–ccb2. These are
        ' separate controls and may show different periods.
        V._ReportFile.DataDefinition.FormulaFields("TXT_ReportName").Text = "'ตารางการทำงานประจำเดือน " & MccMonthI1.Text & "  " & ccI1.Value.Year & " '"
        ' FDate is set one day before ccb1, so FDate.AddDays(i) for column i = 1 is ccb1 itself.
        Dim FDate As Date = ccb1.Value.AddDays(-1)
        Dim N_Day As Integer = -1
        Dim d1 As Date
        Dim d2 As Date
        ' DateDiff counts days between the two dates, so 30 means a 31-day range. Any longer range
        ' blanks all 31 day columns instead of filling them.
        If DateDiff(DateInterval.Day, ccb1.Value.Date, ccb2.Value.Date) > 30 Then

            For i = 1 To 31
                V._ReportFile.DataDefinition.FormulaFields("T" & i).Text = "''"
                V._ReportFile.DataDefinition.FormulaFields("D" & i).Text = "'00'"
                V._ReportFile.DataDefinition.FormulaFields("HD" & i).Text = "0"
                V._ReportFile.DataDefinition.FormulaFields("H" & i).Text = "''"
            Next
        Else
            For i = 1 To 31
                ' Columns past ccb2 are blanked. For example, a range of 28 days fills columns
                ' 1–28 and blanks 29–31.
                If FDate.AddDays(i).Date <= ccb2.Value.Date Then

                    V._ReportFile.DataDefinition.FormulaFields("T" & i).Text = "' " & FDate.AddDays(i).Day & "'"
                    ' D is two-digit day, two-digit month and the last two digits of the year. For
                    ' example, day 5 of month 3 gives "0503" followed by the year's last two
                    ' digits.
                    V._ReportFile.DataDefinition.FormulaFields("D" & i).Text = "'" & Format(FDate.AddDays(i).Day, "00") & Format(FDate.AddDays(i).Month, "00") & Mid(FDate.AddDays(i).Year.ToString, 3) & "'"
                    ' HD marks only Sundays with 1. No other day of the week is flagged.
                    If FDate.AddDays(i).DayOfWeek = DayOfWeek.Sunday Then
                        V._ReportFile.DataDefinition.FormulaFields("HD" & i).Text = "1"
                    Else
                        V._ReportFile.DataDefinition.FormulaFields("HD" & i).Text = "0"
                    End If
                    ' H gets the weekday text from CVewwk. The text is wrapped in single quotes to
                    ' form a Crystal string literal.
                    V._ReportFile.DataDefinition.FormulaFields("H" & i).Text = "'" & CVewwk(FDate.AddDays(i).DayOfWeek) & "'"
                    N_Day = N_Day + 1
                Else
                    V._ReportFile.DataDefinition.FormulaFields("T" & i).Text = "''"
                    V._ReportFile.DataDefinition.FormulaFields("D" & i).Text = "'00'"
                    V._ReportFile.DataDefinition.FormulaFields("HD" & i).Text = "0"
                    V._ReportFile.DataDefinition.FormulaFields("H" & i).Text = "''"
                End If


            Next
        End If
        ' _GGroup must run here because the group arrays it fills are read immediately below.
        _GGroup()
        ' S_Detail is 1 when ck_Detail is checked and 0 otherwise.
        If ck_Detail.Checked = False Then
            V._ReportFile.DataDefinition.FormulaFields("S_Detail").Text = "0"
        Else
            V._ReportFile.DataDefinition.FormulaFields("S_Detail").Text = "1"
        End If

        ' RadioButton2 selects CompanyE as the printed company name. Otherwise Company_Name is
        ' used.
        If RadioButton2.Checked = True Then
            V._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" & M_Declared.LoginTime.CompanyE & "'"
        Else
            V._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" & M_Declared.LoginTime.Company_Name & "'"
        End If
        V._ReportFile.DataDefinition.FormulaFields("_Group1").Text = "" & _Group(1) & ""
        ' Empty group levels repeat the level above: with no _Group(2), levels 2 and 3 use
        ' _Group(1), and with no _Group(3), level 3 uses _Group(2).
        If _Group(2) = "" Then
            V._ReportFile.DataDefinition.FormulaFields("_Group2").Text = "" & _Group(1) & ""
            V._ReportFile.DataDefinition.FormulaFields("_Group3").Text = "" & _Group(1) & ""
        Else
            V._ReportFile.DataDefinition.FormulaFields("_Group2").Text = "" & _Group(2) & ""
            If _Group(3) = "" Then
                V._ReportFile.DataDefinition.FormulaFields("_Group3").Text = "" & _Group(2) & ""
            Else
                V._ReportFile.DataDefinition.FormulaFields("_Group3").Text = "" & _Group(3) & ""
            End If
        End If
        V._ReportFile.DataDefinition.FormulaFields("_SGroup2").Text = "" & _SGroup(2) & ""
        V._ReportFile.DataDefinition.FormulaFields("_SGroup3").Text = "" & _SGroup(3) & ""
        V._ReportFile.DataDefinition.FormulaFields("_NGroup1").Text = "" & _NGroup(1) & ""
        V._ReportFile.DataDefinition.FormulaFields("_NGroup2").Text = "" & _NGroup(2) & ""
        V._ReportFile.DataDefinition.FormulaFields("_NGroup3").Text = "" & _NGroup(3) & ""

        ' Lang and NEmp are quoted so they reach the report as string literals.
        V._ReportFile.DataDefinition.FormulaFields("Lang").Text = "'" & _TorE & "'"
        V._ReportFile.DataDefinition.FormulaFields("NEmp").Text = "'" & NEmp & "'"

        ' ShowDialog blocks until the viewer closes.
        V.ShowDialog()
    End Sub
    ''' <summary>
    ''' Same data binding and formula fields as Ch_Month, but with a layout chosen by TypeProcess,
    ''' an overtime filter on TAM_TimeDay, and no per-day column fields.
    ''' </summary>
    Public Sub Ch_MonthOT(ByVal wh As String, ByVal st As String, ByVal L_Wh_NoResig As String)
        Dim V As FrmReportView = New FrmReportView
        V._ReportFile = New ReportClass
        ' These four checks are separate Ifs, each mapping one TypeProcess value to its own layout
        ' file.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P126_IXLEDOR Then
            V._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\ByCustomer\alritia\rptTimeProcessDayOT.rpt")
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P370_Allerio Then
            V._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\ByCustomer\pelritro\rptTimeProcessDayOT.rpt")
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P378_Zenmetra Then
            V._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\ByCustomer\valvizo\rptTimeProcessDayOT.rpt")
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P379_BRARITIX Then
            V._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\ByCustomer\wellania\rptTimeProcessDayOT.rpt")
        End If
        V._ReportFile.Refresh()
        V._ReportFile._Table("PNM_Cmb1", "SELECT  * FROM PNM_Cmb1")
        V._ReportFile._Table("PNM_Cmb2", "SELECT  * FROM PNM_Cmb2")
        V._ReportFile._Table("PNM_Cmb3", "SELECT  * FROM PNM_Cmb3")
        V._ReportFile._Table("PNM_Cmb4", "SELECT  * FROM PNM_Cmb4")
        V._ReportFile._Table("PNM_Cmb5", "SELECT  * FROM PNM_Cmb5")
        V._ReportFile._Table("PNM_Cmb6", "SELECT  * FROM PNM_Cmb6")
        V._ReportFile._Table("PNM_Initial", "SELECT  * FROM PNM_Initial")
        V._ReportFile._Table("PNM_Position", "SELECT  * FROM PNM_Position")

        Dim IWh As String = ""

        IWh = wh & "  "
        V._ReportFile._Table("PNT_Person", " SELECT    PNT_Person.CompanyID,   PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, PNT_Person.FnameE, PNT_Person.LnameE ,PNT_Person.Cmb1ID ,PNT_Person.Cmb2ID, PNT_Person.Cmb3ID ,PNT_Person.Cmb4ID, PNT_Person.Cmb5ID, PNT_Person.Cmb6ID ,PNT_Person.InitialID , PNT_Person.PositionID   FROM  " & st & "  INNER JOIN PNM_Position PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID " & L_Wh_NoResig & " " & IWh)
        IWh = ""
        ' Only time rows in the date range with TypeOT = 'N' and a positive OTH2 are included, so
        ' days without that kind of overtime drop out.
        IWh = wh & " and  ((TAM_TimeDay.WorkDay between '" & ConvertDate(ccb1.Value) & "' and '" & ConvertDate(ccb2.Value) & "' )   and TAM_TimeDay.TypeOT='N'  and  TAM_TimeDay.OTH2 >0  )  "


        V._ReportFile._Table("TAM_TimeDay", " SELECT  TAM_TimeDay.*  FROM  " & st & " INNER JOIN TAM_TimeDay TAM_TimeDay ON PNT_Person.PersonID = TAM_TimeDay.PersonID INNER JOIN PNM_Position PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID " & L_Wh_NoResig & " " & IWh)

        ' As in Ch_Month, _GGroup fills the group arrays before the formula fields below read
        ' them.
        _GGroup()
        If ck_Detail.Checked = False Then
            V._ReportFile.DataDefinition.FormulaFields("S_Detail").Text = "0"
        Else
            V._ReportFile.DataDefinition.FormulaFields("S_Detail").Text = "1"
        End If

        If RadioButton2.Checked = True Then
            V._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" & M_Declared.LoginTime.CompanyE & "'"
        Else
            V._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" & M_Declared.LoginTime.Company_Name & "'"
        End If
        V._ReportFile.DataDefinition.FormulaFields("_Group1").Text = "" & _Group(1) & ""
        ' Same fallback for empty group levels as in Ch_Month.
        If _Group(2) = "" Then
            V._ReportFile.DataDefinition.FormulaFields("_Group2").Text = "" & _Group(1) & ""
            V._ReportFile.DataDefinition.FormulaFields("_Group3").Text = "" & _Group(1) & ""
        Else
            V._ReportFile.DataDefinition.FormulaFields("_Group2").Text = "" & _Group(2) & ""
            If _Group(3) = "" Then
                V._ReportFile.DataDefinition.FormulaFields("_Group3").Text = "" & _Group(2) & ""
            Else
                V._ReportFile.DataDefinition.FormulaFields("_Group3").Text = "" & _Group(3) & ""
            End If
        End If
        V._ReportFile.DataDefinition.FormulaFields("_SGroup2").Text = "" & _SGroup(2) & ""
        V._ReportFile.DataDefinition.FormulaFields("_SGroup3").Text = "" & _SGroup(3) & ""
        V._ReportFile.DataDefinition.FormulaFields("_NGroup1").Text = "" & _NGroup(1) & ""
        V._ReportFile.DataDefinition.FormulaFields("_NGroup2").Text = "" & _NGroup(2) & ""
        V._ReportFile.DataDefinition.FormulaFields("_NGroup3").Text = "" & _NGroup(3) & ""

        V._ReportFile.DataDefinition.FormulaFields("Lang").Text = "'" & _TorE & "'"
        V._ReportFile.DataDefinition.FormulaFields("NEmp").Text = "'" & NEmp & "'"

        ' The report is shown modally, and control returns only after the viewer closes.
        V.ShowDialog()
    End Sub
    ''' <summary>
    ''' Matches Ch_MonthOT except for the layout files. The overtime filter and all formula fields
    ''' are the same.
    ''' </summary>
    Public Sub Ch_MonthOTEMP(ByVal wh As String, ByVal st As String, ByVal L_Wh_NoResig As String)
        Dim V As FrmReportView = New FrmReportView
        V._ReportFile = New ReportClass
        ' The pelritro layout is the default. 378 and 379 load their own file over it, and every
        ' other TypeProcess keeps this one.
        V._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\ByCustomer\pelritro\rptTimeProcessDayOTEMp.rpt")
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P378_Zenmetra Then
            V._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\ByCustomer\valvizo\rptTimeProcessDayOTEMp.rpt")
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P379_BRARITIX Then
            V._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\ByCustomer\wellania\rptTimeProcessDayOTEMp.rpt")
        End If
        V._ReportFile.Refresh()
        V._ReportFile._Table("PNM_Cmb1", "SELECT  * FROM PNM_Cmb1")
        V._ReportFile._Table("PNM_Cmb2", "SELECT  * FROM PNM_Cmb2")
        V._ReportFile._Table("PNM_Cmb3", "SELECT  * FROM PNM_Cmb3")
        V._ReportFile._Table("PNM_Cmb4", "SELECT  * FROM PNM_Cmb4")
        V._ReportFile._Table("PNM_Cmb5", "SELECT  * FROM PNM_Cmb5")
        V._ReportFile._Table("PNM_Cmb6", "SELECT  * FROM PNM_Cmb6")
        V._ReportFile._Table("PNM_Initial", "SELECT  * FROM PNM_Initial")
        V._ReportFile._Table("PNM_Position", "SELECT  * FROM PNM_Position")

        Dim IWh As String = ""

        IWh = wh & "  "
        V._ReportFile._Table("PNT_Person", " SELECT    PNT_Person.CompanyID,   PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, PNT_Person.FnameE, PNT_Person.LnameE ,PNT_Person.Cmb1ID ,PNT_Person.Cmb2ID, PNT_Person.Cmb3ID ,PNT_Person.Cmb4ID, PNT_Person.Cmb5ID, PNT_Person.Cmb6ID ,PNT_Person.InitialID , PNT_Person.PositionID   FROM  " & st & "  INNER JOIN PNM_Position PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID " & L_Wh_NoResig & " " & IWh)
        IWh = ""
        ' This is the same TypeOT = 'N' and OTH2 > 0 filter used by Ch_MonthOT.
        IWh = wh & " and  ((TAM_TimeDay.WorkDay between '" & ConvertDate(ccb1.Value) & "' and '" & ConvertDate(ccb2.Value) & "' )   and TAM_TimeDay.TypeOT='N'  and  TAM_TimeDay.OTH2 >0  )  "


        V._ReportFile._Table("TAM_TimeDay", " SELECT  TAM_TimeDay.*  FROM  " & st & " INNER JOIN TAM_TimeDay TAM_TimeDay ON PNT_Person.PersonID = TAM_TimeDay.PersonID INNER JOIN PNM_Position PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID " & L_Wh_NoResig & " " & IWh)

        ' _GGroup again runs before the group formula fields are set.
        _GGroup()
        If ck_Detail.Checked = False Then
            V._ReportFile.DataDefinition.FormulaFields("S_Detail").Text = "0"
        Else
            V._ReportFile.DataDefinition.FormulaFields("S_Detail").Text = "1"
        End If

        If RadioButton2.Checked = True Then
            V._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" & M_Declared.LoginTime.CompanyE & "'"
        Else
            V._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" & M_Declared.LoginTime.Company_Name & "'"
        End If
        V._ReportFile.DataDefinition.FormulaFields("_Group1").Text = "" & _Group(1) & ""
        ' Same fallback for empty group levels: missing levels repeat the nearest level above
        ' them.
        If _Group(2) = "" Then
            V._ReportFile.DataDefinition.FormulaFields("_Group2").Text = "" & _Group(1) & ""
            V._ReportFile.DataDefinition.FormulaFields("_Group3").Text = "" & _Group(1) & ""
        Else
            V._ReportFile.DataDefinition.FormulaFields("_Group2").Text = "" & _Group(2) & ""
            If _Group(3) = "" Then
                V._ReportFile.DataDefinition.FormulaFields("_Group3").Text = "" & _Group(2) & ""
            Else
                V._ReportFile.DataDefinition.FormulaFields("_Group3").Text = "" & _Group(3) & ""
            End If
        End If
        V._ReportFile.DataDefinition.FormulaFields("_SGroup2").Text = "" & _SGroup(2) & ""
        V._ReportFile.DataDefinition.FormulaFields("_SGroup3").Text = "" & _SGroup(3) & ""
        V._ReportFile.DataDefinition.FormulaFields("_NGroup1").Text = "" & _NGroup(1) & ""
        V._ReportFile.DataDefinition.FormulaFields("_NGroup2").Text = "" & _NGroup(2) & ""
        V._ReportFile.DataDefinition.FormulaFields("_NGroup3").Text = "" & _NGroup(3) & ""

        V._ReportFile.DataDefinition.FormulaFields("Lang").Text = "'" & _TorE & "'"
        V._ReportFile.DataDefinition.FormulaFields("NEmp").Text = "'" & NEmp & "'"

        ' As in the other reports, ShowDialog blocks until the user closes the viewer.
        V.ShowDialog()
    End Sub

#End Region
End Class
