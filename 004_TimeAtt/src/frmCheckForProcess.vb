' Checks each employee in the "Person" table before pay or time processing, and collects a note
' for every employee with a problem into a "Check" table that the gexLoanDetail grid shows. Before
' CkData runs, ds_Table's Person table, tmpYear, tmpMoth, tmpPeriod and the DateM/DateD ranges
' must be filled. LastProcess and LoginTime.TypeProcess then pick one of three sets of checks.
' Each check sends a SQL query through da_Table into a reused named table of ds_Table and appends
' text to that employee's note, and a Check row is added only when the note is not empty. The
' buttons close the form with Ckprocess set to 1 or 0, or export the Check rows.
Imports Janus.Windows.GridEX

Public Class frmCheckForProcess
    Public ds_Table As New DataSet
    ''' <summary>
    ''' Runs every query in this form; each GetDataset call loads its results into the named table
    ''' of ds_Table that it is given.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Public drEmp As DataRow
    ''' <summary>
    ''' Each array holds elements 0 to 4. CkData reads indices 1–2 as the first date range and 3–4
    ''' as the second. DateM is used when an employee's TypeProcessSalary is "M", and DateD
    ''' otherwise.
    ''' </summary>
    Public DateM(4), DateD(4) As Date
    Public tmpYear As String
    Public tmpPeriod As String
    Public tmpMoth As String
    ''' <summary>
    ''' Set to 1 by Button2, or when the non-LastProcess checks find no problems, and set to 0 by
    ''' Button3, so it records the outcome once the form closes.
    ''' </summary>
    Public Ckprocess As Integer = 0
    ''' <summary>
    ''' When 1, CkData runs the timesheet and absence checks; any other value runs the checks chosen
    ''' by LoginTime.TypeProcess.
    ''' </summary>
    Public LastProcess As Integer = 0
    ''' <summary>
    ''' Holds the number of Check rows after CkData has bound the grid.
    ''' </summary>
    Public CkRowCount As Double = 0
    Private Sub frmCheckForProcess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    
    ''' <summary>
    ''' Builds the Check table and then loops over the Person rows, one query set per employee. Each
    ''' query's target table is cleared first so that rows from the previous employee are not mixed
    ''' in. If a "Check" table already exists in ds_Table, Tables.Add throws, the empty Catch
    ''' swallows it, and the existing table is reused together with any rows it already has.
    ''' </summary>
    Sub CkData()
        Try
            Dim tbCk As New DataTable
            tbCk.TableName = "Check"
            tbCk.Columns.Add(New DataColumn("P_ID", GetType(Long)))
            ' P_ numbers rows 1, 2, 3… in the order they are added, so it gives each grid row a
            ' sequence number.
            tbCk.Columns(0).AutoIncrement = True
            tbCk.Columns(0).AutoIncrementStep = 1
            tbCk.Columns(0).AutoIncrementSeed = 1
            tbCk.Columns.Add(New DataColumn("personID", GetType(String)))
            tbCk.Columns.Add(New DataColumn("PersonCode", GetType(String)))
            tbCk.Columns.Add(New DataColumn("Name", GetType(String)))
            tbCk.Columns.Add(New DataColumn("WorkDate", GetType(Date)))
            tbCk.Columns.Add(New DataColumn("Note_", GetType(String)))

            ds_Table.Tables.Add(tbCk)
        Catch ex As Exception

        End Try

        If LastProcess = 1 Then
            Button2.Visible = False
            Button3.Text = "ออก"
            ' Checks that each employee's sheet for the chosen year, month and period (StatusType
            ' 'N') is not empty of work while still showing absence, then lists their absent days.
            For Each drEmp In ds_Table.Tables("Person").Rows()
                ' #Region "คำนวณ วันมาทำงาน= 0"
                Dim tmp As String = ""
                Dim NewTr, dr_ As DataRow

                Try
                    ' On the first employee this table does not exist yet, so the Tables indexer
                    ' returns Nothing and Clear throws. The empty Catch lets the loop carry on,
                    ' and GetDataset then creates the table.
                    ds_Table.Tables("TAP_TimSheet").Clear()
                Catch ex As Exception
                End Try

                sqlStr = "" & _
                    "  select * from TAP_TimeSheet  " & _
                    " Where  PersonID =" & drEmp("PersonID") & " and " & _
                    " TSYear ='" & tmpYear & "'" & " and TSMonth ='" & tmpMoth & "'" & _
                    " and  TSPeriod ='" & tmpPeriod & "'" & _
                    " and StatusType='N' "
                da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimSheet", False)
                If ds_Table.Tables("TAP_TimSheet").Rows.Count > 0 Then
                    ' Item & "" turns a DBNull into "", and Val("") is 0, so a NULL field counts
                    ' as zero. The warning is raised when all three work fields are zero and at
                    ' least one absence field is above zero. Only the first returned row is
                    ' checked.
                    If (Val(ds_Table.Tables("TAP_TimSheet").Rows(0).Item("WorkD") & "") = 0 And _
                        Val(ds_Table.Tables("TAP_TimSheet").Rows(0).Item("WorkH") & "") = 0 And _
                        Val(ds_Table.Tables("TAP_TimSheet").Rows(0).Item("WorkM") & "") = 0) And _
                        (Val(ds_Table.Tables("TAP_TimSheet").Rows(0).Item("AbsentD") & "") > 0 Or _
                        Val(ds_Table.Tables("TAP_TimSheet").Rows(0).Item("AbsentH") & "") > 0 Or _
                        Val(ds_Table.Tables("TAP_TimSheet").Rows(0).Item("AbsentM") & "") > 0) Then
                        tmp = tmp & "ตรวจสอบข้อมูลใหม่ วันทำงานไม่มี และมีขาดงาน"
                    End If
                End If

                Dim AbsentDays As String
                Try
                    ds_Table.Tables("CkDateAbsent").Clear()
                Catch ex As Exception

                End Try
                AbsentDays = ""
                ' Selects distinct days in the employee's first range that have no TimeIN and no
                ' TimeOut, C_DayAbs_D above 0 and C_DayInc_D equal to 0.
                If drEmp("TypeProcessSalary") & "" = "M" Then
                    sqlStr = "" & _
                    " Select distinct WorkDay FROM   TAM_TimeDay  " & _
                    "WHERE  (TimeIN IS NULL) AND (TimeOut IS NULL) AND (C_DayAbs_D > 0) AND (C_DayInc_D = 0) and  " & _
                    "PersonID = " & drEmp("PersonID") & " and  WorkDay>= '" & M_Num.ConvertDate(DateM(1)) & "'" & _
                    "  and WorkDay <= '" & M_Num.ConvertDate(DateM(2)) & "'"
                Else
                    sqlStr = "" & _
                    " Select distinct WorkDay FROM   TAM_TimeDay  " & _
                    "WHERE  (TimeIN IS NULL) AND (TimeOut IS NULL) AND (C_DayAbs_D > 0) AND (C_DayInc_D = 0) and  " & _
                    "PersonID = " & drEmp("PersonID") & " and  WorkDay>= '" & M_Num.ConvertDate(DateD(1)) & "'" & _
                    "  and WorkDay <= '" & M_Num.ConvertDate(DateD(2)) & "'"
                End If
                Try
                    da_Table.GetDataset(ds_Table, sqlStr, "CkDateAbsent", False)
                    For Each dr_ In ds_Table.Tables("CkDateAbsent").Rows()
                        ' Each date adds a comma before its dd-MMM-yy text, so the list starts
                        ' with a comma. For two days it reads ",d1,d2".
                        AbsentDays &= "," & Format(dr_("WorkDay"), "dd-MMM-yy")
                    Next
                Catch ex As Exception
                    ' A failed query does not stop the loop; the SQL text itself goes into the
                    ' note.
                    tmp &= " ไม่สามารถตรวจสอบ การขาดงานได้ " & sqlStr
                End Try
                If AbsentDays <> "" Then
                    tmp &= " // ตรวจสอบ การขาดงาน  " & AbsentDays
                End If

                If tmp <> "" Then
                    Dim Nname1() As String
                    ' Nname is split on spaces and its first word is taken as the person code. For
                    ' "0042 First Last", PersonCode is "0042" and Name is " First Last", keeping
                    ' the leading space. Replace removes every occurrence of the code, not just
                    ' the first.
                    Nname1 = Split(drEmp("Nname"), " ")
                    NewTr = ds_Table.Tables("Check").NewRow()
                    NewTr("personID") = drEmp("personID")
                    NewTr("PersonCode") = Nname1(0) & ""
                    NewTr("Name") = drEmp("Nname").Replace(Nname1(0), "")
                    NewTr("Note_") = tmp
                    ds_Table.Tables("Check").Rows.Add(NewTr)
                End If

                ' #End Region
            Next
            ' The grid is bound only after every employee has been checked. On this path Ckprocess
            ' is left unchanged.
            gexLoanDetail.SetDataBinding(ds_Table, "Check")
            CkRowCount = ds_Table.Tables("Check").Rows.Count
        Else
            ' Code 173 checks the OT and hours setup, the start date and resignation for each
            ' employee.
            If LoginTime.TypeProcess = 173 Then  ' ตรวจสอบข้อมูล เบี้ยขยัน '
                For Each drEmp In ds_Table.Tables("Person").Rows()
                    Dim tmp As String = ""
                    Dim NewTr As DataRow

                    Try
                        ds_Table.Tables("TAP_TimSheet_LogWorkOT").Clear()
                    Catch ex As Exception
                    End Try

                    ' The year, month and period conditions sit in the ON clause of the second
                    ' LEFT JOIN, so a row for the person is still returned when they have no
                    ' LogWork row for the period. In that case TotalH is NULL and Val reads it as
                    ' 0. Only Rows(0) is checked, even if several OT rows join.
                    sqlStr = "" & _
                        "   Select   TAP_TimSheet_LogWork.TotalH    ,TAP_TimSheet_LogWorkOT.OT " & _
                        "From PNT_Person LEFT OUTER JOIN  TAP_TimSheet_LogWorkOT  " & _
                        "ON PNT_Person.PersonID = TAP_TimSheet_LogWorkOT.PersonID " & _
                        "  LEFT OUTER JOIN  TAP_TimSheet_LogWork  ON PNT_Person.PersonID = TAP_TimSheet_LogWork.PersonID   " & _
                        "   and  (  TAP_TimSheet_LogWork.Y_=" & tmpYear & " and TAP_TimSheet_LogWork.M_=" & tmpMoth & " and TAP_TimSheet_LogWork.P_=" & tmpPeriod & "  )  " & _
                        "Where PNT_Person.PersonID = " & drEmp("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimSheet_LogWorkOT", False)
                    If ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows.Count > 0 Then
                        ' Flags a mismatch in either direction: an OT rate with no hours set (OT >
                        ' 0, TotalH = 0), or hours set with no OT rate (OT = 0, TotalH > 0).
                        If Val(ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows(0).Item("OT") & "") > 0 And _
                            Val(ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows(0).Item("TotalH") & "") = 0 Then
                            tmp &= "ไม่มีการกำหนด ชม การทำงาน "
                        End If
                        If Val(ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows(0).Item("OT") & "") = 0 And _
                            Val(ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows(0).Item("TotalH") & "") > 0 Then
                            tmp &= "มีการกำหนด ชม การทำงานต่อเดือน ไม่ได้กำหนด อัตรา OT"
                        End If

                    End If

                    Try
                        ds_Table.Tables("StartDate").Clear()
                    Catch ex As Exception

                    End Try
                    ' The start-date window runs from range start 1 to one month past range end 2,
                    ' so starts just after the current range are also caught.
                    If drEmp("TypeProcessSalary") & "" = "M" Then
                        sqlStr = "" & _
                        "SELECT   PNT_Person.StartDate  FROM PNT_Person Where PNT_Person.PersonID = " & drEmp("PersonID") & " and  StartDate>= '" & M_Num.ConvertDate(DateM(1)) & "'" & _
                                "  and StartDate <= '" & M_Num.ConvertDate(DateM(2).AddMonths(1)) & "'"
                    Else
                        sqlStr = "" & _
                        "SELECT   PNT_Person.StartDate  FROM PNT_Person Where PNT_Person.PersonID = " & drEmp("PersonID") & " and  StartDate>= '" & M_Num.ConvertDate(DateD(1)) & "'" & _
                                "  and StartDate <= '" & M_Num.ConvertDate(DateD(2).AddMonths(1)) & "'"
                    End If

                    Try
                        da_Table.GetDataset(ds_Table, sqlStr, "StartDate", False)
                    Catch ex As Exception
                        tmp &= " ไม่สามารถตรวจสอบ วันทำงานได้ " & sqlStr
                        ' If the query fails, the remaining checks are skipped, but the note
                        ' written so far is still saved at SS1.
                        GoTo SS1
                    End Try
                    If ds_Table.Tables("StartDate").Rows.Count > 0 Then
                        If drEmp("TypeProcessSalary") & "" = "M" Then
                            ' A start date that falls inside index 1 to index 2 gets the first
                            ' message. Any other returned date, which can only be after index 2
                            ' and up to one month later, gets the second message.
                            If ds_Table.Tables("StartDate").Rows(0).Item("StartDate") >= DateM(1).Date And ds_Table.Tables("StartDate").Rows(0).Item("StartDate") <= DateM(2).Date Then
                                tmp &= " มีการเริ่มงานในรอบเดือนก่อนหน้า วันที่  " & Format(ds_Table.Tables("StartDate").Rows(0).Item("StartDate"), "dd/MMM/yy")
                            Else
                                tmp &= " มีการเริ่มงานในรอบการทำเงินเดือนนี้ วันที่  " & Format(ds_Table.Tables("StartDate").Rows(0).Item("StartDate"), "dd/MMM/yy")
                            End If
                        Else
                            If ds_Table.Tables("StartDate").Rows(0).Item("StartDate") >= DateD(1).Date And ds_Table.Tables("StartDate").Rows(0).Item("StartDate") <= DateD(2).Date Then
                                tmp &= " มีการเริ่มงานในรอบเดือนก่อนหน้า วันที่  " & Format(ds_Table.Tables("StartDate").Rows(0).Item("StartDate"), "dd/MMM/yy")
                            Else
                                tmp &= " มีการเริ่มงานในรอบการทำเงินเดือนนี้ วันที่  " & Format(ds_Table.Tables("StartDate").Rows(0).Item("StartDate"), "dd/MMM/yy")
                            End If

                        End If
                    End If
                    '################################################
                    '###  ตรวจสอบ  การาลาออก 
                    Try
                        ds_Table.Tables("Resign").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try

                    If drEmp("TypeProcessSalary") & "" = "M" Then

                        ' Uses the same extended window as the start-date check and counts only
                        ' ResignStatus = 0 records. The note shows the first date returned.
                        sqlStr = "" & _
                        " Select  Resigndate  FROM  PNT_Resign   Where PersonID = " & drEmp("PersonID") & " and  Resigndate>= '" & M_Num.ConvertDate(DateM(1)) & "'" & _
                                  "  and Resigndate <= '" & M_Num.ConvertDate(DateM(2).AddMonths(1)) & "' and ResignStatus=0  "
                    Else
                        sqlStr = "" & _
                        " Select  Resigndate  FROM  PNT_Resign   Where PersonID = " & drEmp("PersonID") & " and  Resigndate>= '" & M_Num.ConvertDate(DateD(1)) & "'" & _
                                  "  and Resigndate <= '" & M_Num.ConvertDate(DateD(2).AddMonths(1)) & "' and ResignStatus=0  "
                    End If

                    Try
                        da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
                    Catch ex As Exception
                        tmp &= " ไม่สามารถตรวจสอบ การลาออกได้" & sqlStr
                        GoTo SS1
                    End Try
                    If ds_Table.Tables("Resign").Rows.Count > 0 Then
                        tmp &= " มีการบันทึกลาออก ระหว่างงวด วันที่  " & Format(ds_Table.Tables("Resign").Rows(0).Item("Resigndate"), "dd/MMM/yy")
                    End If
' Reached normally or by GoTo after a failed query, so a partial note is still written.
SS1:


                    If tmp <> "" Then
                        Dim Nname1() As String
                        Nname1 = Split(drEmp("Nname"), " ")
                        NewTr = ds_Table.Tables("Check").NewRow()
                        NewTr("personID") = drEmp("personID")
                        NewTr("PersonCode") = Nname1(0) & ""
                        NewTr("Name") = drEmp("Nname").Replace(Nname1(0), "")
                        NewTr("Note_") = tmp
                        ds_Table.Tables("Check").Rows.Add(NewTr)
                    End If

                Next
            Else

                ' The remaining path looks for TAM_TimeDay rows repeated for the same person, day
                ' and shift number, once in each of the two date ranges.
                For Each drEmp In ds_Table.Tables("Person").Rows()
                    Dim tmp As String = ""
                    Dim NewTr, dr_ As DataRow
                    Dim NName1() As String
                    Dim DuplicateDays As String

                    If drEmp("TypeProcessSalary") & "" = "M" Then
                        ' GROUP BY with HAVING count(*) > 1 returns one row per person, day and
                        ' shift that appears more than once, so a day repeated on two shifts
                        ' appears twice.
                        sqlStr = "" & _
                            " Select  personid,workday,no_ofshift  ,COUNT(*) " & _
                            "FROM   TAM_TimeDay  " & _
                            "WHERE  PersonID = " & drEmp("PersonID") & " and  WorkDay>= '" & M_Num.ConvertDate(DateM(1)) & "'" & _
                                  "  and WorkDay <= '" & M_Num.ConvertDate(DateM(2)) & "'  group by personid,workday,no_ofshift   having count(*) > 1 "
                    Else
                        sqlStr = "" & _
                            " Select   personid,workday,no_ofshift ,COUNT(*) " & _
                            "FROM   TAM_TimeDay  " & _
                            "WHERE  PersonID = " & drEmp("PersonID") & " and  WorkDay>= '" & M_Num.ConvertDate(DateD(1)) & "'" & _
                                  "  and WorkDay <= '" & M_Num.ConvertDate(DateD(2)) & "'  group by personid,workday,no_ofshift   having count(*) > 1 "
                    End If
                    ' This list has commas only between dates, with no leading comma, unlike
                    ' AbsentDays.
                    DuplicateDays = ""
                    Try
                        ds_Table.Tables("CkDateAbsent").Clear()
                    Catch ex As Exception
                    End Try
                    Try
                        da_Table.GetDataset(ds_Table, sqlStr, "CkDateAbsent", False)
                        For Each dr_ In ds_Table.Tables("CkDateAbsent").Rows()
                            If DuplicateDays <> "" Then
                                DuplicateDays &= ","
                            End If
                            DuplicateDays &= Format(dr_("WorkDay"), "dd-MMM-yy")
                        Next
                    Catch ex As Exception
                        tmp &= " ไม่สามารถตรวจสอบ การซ้ำของข้อมูลได้ " & sqlStr
                    End Try

                    If drEmp("TypeProcessSalary") & "" = "M" Then
                        sqlStr = "" & _
                            " Select  personid,workday,no_ofshift  ,COUNT(*) " & _
                            "FROM   TAM_TimeDay  " & _
                            "WHERE  PersonID = " & drEmp("PersonID") & " and  WorkDay>= '" & M_Num.ConvertDate(DateM(3)) & "'" & _
                                  "  and WorkDay <= '" & M_Num.ConvertDate(DateM(4)) & "'  group by personid,workday,no_ofshift   having count(*) > 1 "
                    Else
                        sqlStr = "" & _
                            " Select   personid,workday,no_ofshift ,COUNT(*) " & _
                            "FROM   TAM_TimeDay  " & _
                            "WHERE  PersonID = " & drEmp("PersonID") & " and  WorkDay>= '" & M_Num.ConvertDate(DateD(3)) & "'" & _
                                  "  and WorkDay <= '" & M_Num.ConvertDate(DateD(4)) & "'  group by personid,workday,no_ofshift   having count(*) > 1 "
                    End If
                    Try
                        ds_Table.Tables("CkDateAbsent").Clear()
                    Catch ex As Exception
                    End Try
                    Try
                        ' The second range reuses the CkDateAbsent table, which was cleared just
                        ' before, so only rows from this query are read.
                        da_Table.GetDataset(ds_Table, sqlStr, "CkDateAbsent", False)
                        For Each dr_ In ds_Table.Tables("CkDateAbsent").Rows()
                            ' A date from the second range is appended only if its formatted text
                            ' is not already in DuplicateDays, so a day found in both ranges is listed
                            ' once.
                            If InStr(DuplicateDays, Format(dr_("WorkDay"), "dd-MMM-yy")) <= 0 Then
                                If DuplicateDays <> "" Then
                                    DuplicateDays &= ","
                                End If
                                DuplicateDays &= Format(dr_("WorkDay"), "dd-MMM-yy")
                            End If
                        Next
                    Catch ex As Exception
                        tmp &= " ไม่สามารถตรวจสอบ การซ้ำของข้อมูลได้ " & sqlStr
                    End Try
                    ' A failed query on either range adds only its error text; the duplicate
                    ' warning appears only if at least one date was found.
                    If DuplicateDays <> "" Then
                        tmp &= " มีการซ้ำของข้อมูล ให้ทำการตรวจสอบข้อมูล ของพนักงานดั้งกล่าวก่อนประมวผลวันทำงาน ในวันที่ ( " & DuplicateDays & ")"
                    End If
                    If tmp <> "" Then

                        NName1 = Split(drEmp("Nname"), " ")
                        NewTr = ds_Table.Tables("Check").NewRow()
                        NewTr("personID") = drEmp("personID")
                        NewTr("PersonCode") = NName1(0) & ""
                        NewTr("Name") = drEmp("Nname").Replace(NName1(0), "")
                        NewTr("Note_") = tmp
                        ds_Table.Tables("Check").Rows.Add(NewTr)

                        ' After the Check row is added, the duplicate dates are also written to
                        ' the log through UpdateLogfile.
                        Old_DaTA = drEmp("Nname") & "  "
                        New_DaTA = " มีการซ้ำของข้อมูล " & DuplicateDays
                        ' New_DaTA is cut to its first 198 characters when it is longer than 199.
                        ' A 250-character string is logged as 198 characters, while one of exactly
                        ' 199 is logged whole.
                        If New_DaTA.Length > 199 Then
                            UpdateLogfile("Error ProcessPayroll", Old_DaTA, New_DaTA.Substring(0, 198), "")
                        Else
                            UpdateLogfile("Error ProcessPayroll", Old_DaTA, New_DaTA, "")
                        End If
                    End If

                Next
            End If

            ' Shared by the 173 path and the duplicate-check path. Ckprocess becomes 1 only when
            ' no employee produced a note.
            gexLoanDetail.SetDataBinding(ds_Table, "Check")
            CkRowCount = ds_Table.Tables("Check").Rows.Count
            If ds_Table.Tables("Check").Rows.Count <= 0 Then
                Ckprocess = 1
            End If
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Sets Ckprocess to 1 before closing; this button is hidden on the LastProcess path.
        Ckprocess = 1
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Objfrm As New frmExportProcess
        ' A copy is added because a DataTable can belong to only one DataSet, and the original
        ' still belongs to ds_Table.
        Objfrm.ds_.Tables.Add(ds_Table.Tables("Check").Copy)
        Objfrm.gdxExport = gexLoanDetail
        Objfrm.Old_DaTA_ = "Export Excel"
        Objfrm.New_DaTA_ = Me.Name
        Objfrm.ShowDialog()
        Objfrm.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Closing through this button leaves Ckprocess at 0, whatever CkData set it to.
        Ckprocess = 0
        Me.Close()
    End Sub

    Private Sub gexLoanDetail_FormattingRow(ByVal sender As Object, ByVal e As RowLoadEventArgs) Handles gexLoanDetail.FormattingRow

    End Sub
End Class
