' Prints one of several bus reports through the cry1 report component, choosing the report file
' and its query by LoginTime.TypeProcess and by the public field C_. On load, the form reads two
' lines of header text from TmpFileTime\Co.txt into TextBox1 and TextBox2, then shows the date
' pickers and check boxes that the current C_ uses. Button3_Click sets the connection, report
' file, formula values and SQL before setting Action, and afterwards writes the two text boxes
' back to the same file. For C_ = 4 the click first rewrites Bus_Workday in
' tmp_ShuttleServiceTotal, so the summary report reads the updated rows. stCry, stCry2 and ReporS
' carry query text and the report title into the form; the C_ = 3 and 4 branches overwrite ReporS,
' and C_ = 4 also overwrites stCry.
Imports System.IO
Public Class frmPrintBus
    ''' <summary>
    ''' Query text handed unchanged to cry1.SQLQuery in most branches; the C_ = 4 branch rebuilds it
    ''' from the dates, so a later print from the same form instance sees the rebuilt text.
    ''' </summary>
    Public stCry As String
    ''' <summary>
    ''' Read only in the TypeProcess 142, C_ = 2 branch, where the first ten rows of its result
    ''' supply the ckT1 to ckT10 formulas.
    ''' </summary>
    Public stCry2 As String
    ''' <summary>
    ''' Inserted unquoted after "TXT_ReportName = " or "TDate = ", so it must already carry its own
    ''' single quotes, as the strings built in the C_ = 3 and 4 branches do.
    ''' </summary>
    Public ReporS As String
    ''' <summary>
    ''' Both the load handler and Button3_Click test this value, so the controls shown match the
    ''' branch that prints only when it holds the same value at both times; it is 0 unless set from
    ''' outside.
    ''' </summary>
    Public C_ As Integer = 0
    ''' <summary>
    ''' Lives as long as the form, so repeated C_ = 4 prints reuse the same
    ''' "tmp_ShuttleServiceClose" table, which is why that branch clears it before refilling.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Each branch sets cry1's connection, report file, formulas and query, and sets Action = 1
    ''' last, so the run uses the values just assigned. A combination without a branch, such as
    ''' TypeProcess 302 with C_ = 2 or 142 with C_ = 3, prints nothing but still saves the text
    ''' boxes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' TypeProcess picks the set of report files and C_ picks the report within that set.
        Select Case LoginTime.TypeProcess

            Case 302

                If C_ = 0 Then
                    cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
                    cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\obtavik\rptBus.rpt"
                    ' Formula values are wrapped as ' value ' with a space inside each quote, so
                    ' the report receives the text with a leading and a trailing space.
                    cry1.Formulas(1) = "TXT_Company =  ' " & LoginTime.Company_Name & " '"
                    cry1.Formulas(2) = "TXT_ReportName = " & ReporS
                    ' Single quotes are doubled because the value sits inside a single-quoted
                    ' formula literal; typing A'B yields ' A''B '.
                    cry1.Formulas(3) = "T1 =  ' " & TextBox1.Text.Replace("'", "''") & " '"
                    cry1.Formulas(4) = "T2 =  ' " & TextBox2.Text.Replace("'", "''") & " '"
                    cry1.SQLQuery = stCry
                    cry1.Action = 1
                End If

                If C_ = 1 Then
                    cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
                    cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\obtavik\rptBus2.rpt"
                    cry1.Formulas(1) = "TXT_Company =  ' " & LoginTime.Company_Name & " '"
                    cry1.Formulas(2) = "TXT_ReportName = " & ReporS
                    cry1.Formulas(3) = "T1 =  ' " & TextBox1.Text.Replace("'", "''") & " '"
                    cry1.Formulas(4) = "T2 =  ' " & TextBox2.Text.Replace("'", "''") & " '"

                    ' Only this TypeProcess 302, C_ = 1 path appends its own ordering; the other
                    ' branches pass stCry unchanged, so any ordering there has to come with stCry
                    ' itself.
                    cry1.SQLQuery = stCry & " ORDER BY tmp_ShuttleServiceTotal.Bus_NO ASC "

                    cry1.Action = 1
                End If

                If C_ = 3 Then
                    cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
                    cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\obtavik\rptBus3.rpt"
                    cry1.Formulas(1) = "TXT_Company =  ' " & LoginTime.Company_Name & " '"
                    ' The title is built here with its quotes included, replacing whatever ReporS
                    ' held, and it goes to the TDate formula rather than TXT_ReportName.
                    ReporS = "'รายงานการเปลี่ยนสายรถ   ประจำวันที่ " & Format(ccbDate.Value, "dd/MMM/yyyy") & "'"
                    cry1.Formulas(2) = "TDate = " & ReporS
                    cry1.Formulas(3) = "T1 =  ' " & TextBox1.Text.Replace("'", "''") & " '"
                    cry1.Formulas(4) = "T2 =  ' " & TextBox2.Text.Replace("'", "''") & " '"
                    ' Both ends of the Between are ccbDate's date, so only TAP_BusChange rows with
                    ' DateI on that one day are reported, limited to people of the logged-in
                    ' company. As with stCry in the C_ = 4 branch, the text starts at FROM with no
                    ' SELECT list. The two LEFT OUTER JOINs keep a change row even when its old or
                    ' new bus ID has no match in PNT_Bus.
                    cry1.SQLQuery = " FROM   PNT_Person AS PNT_Person INNER JOIN  PNM_Cmb4 AS PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID" & _
                                      " INNER JOIN PNM_Cmb5 AS PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID " & _
                                    "INNER JOIN PNM_Cmb6 AS PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID INNER JOIN PNM_Initial " & _
                                    "AS PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID INNER JOIN PNM_Cmb2 AS PNM_Cmb2 " & _
                                    "ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID INNER JOIN PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID " & _
                                    "INNER JOIN  TAP_BusChange AS TAP_BusChange ON PNT_Person.PersonID = TAP_BusChange.PersonID " & _
                                              "INNER JOIN PNM_Cmb3 AS PNM_Cmb3 ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID LEFT OUTER JOIN PNT_Bus AS PNT_Bus " & _
                                                "ON TAP_BusChange.BusIdOld = PNT_Bus.BusID LEFT OUTER JOIN " & _
                                                "PNT_Bus AS PNT_Bus_1 ON TAP_BusChange.BusIdNew = PNT_Bus_1.BusID " & _
                                                " Where (  TAP_BusChange.DateI Between '" & ConvertDate(ccbDate.Value.Date) & "' and '" & _
                                                ConvertDate(ccbDate.Value.Date) & "' )" & _
                                " and PNT_Person.CompanyID =" & LoginTime.ID_Company & " "

                    cry1.Action = 1
                End If

                ' This variant writes to the database before printing, and each row's update is
                ' committed inside the loop, before cry1 is touched.
                If C_ = 4 Then
                    Try
                        ' Tables returns Nothing for a table the DataSet does not yet hold, so on
                        ' the first print Clear raises an exception that the empty Catch absorbs;
                        ' later prints empty the table before it is refilled.
                        ds_Table.Tables("tmp_ShuttleServiceClose").Clear()
                    Catch ex As Exception
                    End Try
                    ' The range starts two days before ccbDate so rows just ahead of the printed
                    ' range can feed its first days. Example: ccbDate on day 10 and ccbDate2 on
                    ' day 12 reads rows dated day 8 through day 12, excluding the 'H' Bus_NO and
                    ' the other literal Bus_NO value.
                    sqlStr = _
                    " SELECT *   FROM   tmp_ShuttleServiceTotal    Where   tmp_ShuttleServiceTotal.Bus_NO <>  'รถส่วนตัว' and  tmp_ShuttleServiceTotal.Bus_NO <> 'H' and ( tmp_ShuttleServiceTotal.Date_ Between '" & ConvertDate(ccbDate.Value.AddDays(-2)) & "' and  '" & ConvertDate(ccbDate2.Value.Date) & "' ) and tmp_ShuttleServiceTotal.IDCompany =" & LoginTime.ID_Company & _
                    " ORDER BY   tmp_ShuttleServiceTotal.Company_Bus,   tmp_ShuttleServiceTotal.Bus_NO  , tmp_ShuttleServiceTotal.Date_ "

                    da_Table.GetDataset(ds_Table, sqlStr, "tmp_ShuttleServiceClose", False)

                    Dim row_Table As DataRow
                    ' Each fetched row copies its FixNoCar2 into Bus_Workday of the row one day
                    ' later with the same Bus_NO and company. With the range day 8 to day 12, the
                    ' day 8 row updates day 9 and the day 12 row updates day 13, which lies
                    ' outside the printed range.
                    For Each row_Table In ds_Table.Tables("tmp_ShuttleServiceClose").Rows
                        Dim DateT As Date = CDate(row_Table("Date_"))
                        DateT = DateT.AddDays(1)
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' Appending "" turns a DBNull into an empty string first, so a null
                        ' FixNoCar2 becomes Val("") = 0 and a null Bus_NO matches ''; quotes in
                        ' Bus_NO are doubled for the SQL literal.
                        cmdsqlStr = "Update  tmp_ShuttleServiceTotal  set Bus_Workday=" & Val(row_Table("FixNoCar2") & "") & _
                        "   Where   Date_ ='" & ConvertDate(DateT) & "'  and  Bus_NO='" & _
                        CStr(row_Table("Bus_NO") & "").Replace("'", "''") & "' and IDCompany =" & LoginTime.ID_Company
                        cExecute.sqlStr = cmdsqlStr

                        cExecute.cmdConnection()
                        cExecute.Transaction()

                        ' Each row gets its own transaction, so a failed update is rolled back and
                        ' shown in a message box while the loop moves on to the next row; updates
                        ' already committed stay.
                        Try
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                            cExecute.Rollback()
                            MsgBox("error:" & ex.Message)
                        End Try

                    Next

                    cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
                    cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\obtavik\rptBus4.rpt"
                    cry1.Formulas(1) = "TXT_Company =  ' " & LoginTime.Company_Name & " '"
                    ReporS = "'สรุปจำนวนรถ   ประจำวันที่ " & Format(ccbDate.Value, "dd/MMM/yyyy") & " - " & Format(ccbDate2.Value, "dd/MMM/yyyy") & " '"
                    cry1.Formulas(2) = "TXT_ReportName = " & ReporS
                    cry1.Formulas(3) = "T1 =  ' " & TextBox1.Text.Replace("'", "''") & " '"
                    cry1.Formulas(4) = "T2 =  ' " & TextBox2.Text.Replace("'", "''") & " '"
                    ' ckEmp is 1 when CheckBox1 is ticked and 2 otherwise, while ckNEW below is
                    ' inverted: 2 when CheckBox2 is ticked and 1 otherwise.
                    If CheckBox1.Checked Then
                        cry1.Formulas(5) = "ckEmp =  1"
                    Else
                        cry1.Formulas(5) = "ckEmp =  2"
                    End If
                    If CheckBox2.Checked Then
                        cry1.Formulas(6) = "ckNEW =  2"
                    Else
                        cry1.Formulas(6) = "ckNEW =  1"
                    End If
                    ' This filter matches the update query above but starts at ccbDate's date, so
                    ' the two extra leading days are read only for the update and never printed;
                    ' stCry keeps this text after the click.
                    stCry = " FROM   tmp_ShuttleServiceTotal    Where   tmp_ShuttleServiceTotal.Bus_NO <>  'รถส่วนตัว' and  tmp_ShuttleServiceTotal.Bus_NO <> 'H' and ( tmp_ShuttleServiceTotal.Date_ Between '" & ConvertDate(ccbDate.Value.Date) & "' and  '" & ConvertDate(ccbDate2.Value.Date) & "' ) and tmp_ShuttleServiceTotal.IDCompany =" & LoginTime.ID_Company & _
                    " ORDER BY   tmp_ShuttleServiceTotal.Company_Bus,   tmp_ShuttleServiceTotal.Bus_NO  , tmp_ShuttleServiceTotal.Date_ "
                    cry1.SQLQuery = stCry
                    cry1.Action = 1
                End If

            Case 142

                If C_ = 0 Then
                    cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
                    cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\brirerix\rptBus.rpt"
                    cry1.Formulas(1) = "TXT_Company =  ' " & LoginTime.Company_Name & " '"
                    cry1.Formulas(2) = "TXT_ReportName = " & ReporS
                    cry1.Formulas(3) = "T1 =  ' " & TextBox1.Text.Replace("'", "''") & " '"
                    cry1.Formulas(4) = "T2 =  ' " & TextBox2.Text.Replace("'", "''") & " '"
                    cry1.SQLQuery = stCry
                    cry1.Action = 1
                End If

                If C_ = 1 Then
                    cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
                    cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\brirerix\rptBus2.rpt"
                    cry1.Formulas(1) = "TXT_Company =  ' " & LoginTime.Company_Name & " '"
                    cry1.Formulas(2) = "TXT_ReportName = " & ReporS
                    cry1.Formulas(3) = "T1 =  ' " & TextBox1.Text.Replace("'", "''") & " '"
                    cry1.Formulas(4) = "T2 =  ' " & TextBox2.Text.Replace("'", "''") & " '"
                    cry1.SQLQuery = stCry
                    cry1.Action = 1
                End If

                ' ckdetial follows CheckBox1 (1 ticked, 2 not), and for this TypeProcess and C_
                ' the load handler starts that box ticked.
                If C_ = 2 Then
                    cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
                    cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\brirerix\rptBus4.rpt"
                    cry1.Formulas(1) = "TXT_Company =  ' " & LoginTime.Company_Name & " '"
                    cry1.Formulas(2) = "TXT_ReportName = " & ReporS
                    cry1.Formulas(3) = "T1 =  ' " & TextBox1.Text.Replace("'", "''") & " '"
                    cry1.Formulas(4) = "T2 =  ' " & TextBox2.Text.Replace("'", "''") & " '"
                    If CheckBox1.Checked Then
                        cry1.Formulas(5) = "ckdetial =  1"
                    Else
                        cry1.Formulas(5) = "ckdetial =  2"
                    End If

                    ' A fresh DataSet and adapter are made on each click, so no rows survive from
                    ' an earlier print and the rows come only from stCry2.
                    Dim ds_ As New DataSet
                    Dim da_ As New Mydata(adoConn, "", "")
                    Try
                        ds_.Tables("Time").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = stCry2
                    da_.GetDataset(ds_, sqlStr, "Time", False)

                    ' With no rows, formulas 11 to 20 are left as they were.
                    If ds_.Tables("Time").Rows.Count > 0 Then

                        ' Formulas 11 to 20 take the first ten GroupTime values as ckT1 to ckT10;
                        ' when there are fewer rows, Rows(j - 1) throws and the catch sets that
                        ' formula to an empty literal. Example: three rows fill ckT1 to ckT3 and
                        ' set ckT4 to ckT10 to ''.
                        For j As Integer = 1 To 10
                            Try
                                cry1.Formulas(10 + j) = "ckT" & j & " =  '" & ds_.Tables("Time").Rows(j - 1)("GroupTime") & "'"
                            Catch ex As Exception
                                cry1.Formulas(10 + j) = "ckT" & j & " =  ''"
                            End Try
                        Next
                    End If
                    cry1.SQLQuery = stCry
                    cry1.Action = 1
                End If
            ' Every TypeProcess other than 302 and 142 lands here; these branches mirror the 302
            ' ones except that C_ = 1 passes stCry without an appended ORDER BY and the report
            ' files come from a different folder.
            Case Else
                If C_ = 0 Then
                    cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
                    cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\Eltezo\rptBus.rpt"
                    cry1.Formulas(1) = "TXT_Company =  ' " & LoginTime.Company_Name & " '"
                    cry1.Formulas(2) = "TXT_ReportName = " & ReporS
                    cry1.Formulas(3) = "T1 =  ' " & TextBox1.Text.Replace("'", "''") & " '"
                    cry1.Formulas(4) = "T2 =  ' " & TextBox2.Text.Replace("'", "''") & " '"
                    cry1.SQLQuery = stCry
                    cry1.Action = 1
                End If

                If C_ = 1 Then
                    cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
                    cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\Eltezo\rptBus2.rpt"
                    cry1.Formulas(1) = "TXT_Company =  ' " & LoginTime.Company_Name & " '"
                    cry1.Formulas(2) = "TXT_ReportName = " & ReporS
                    cry1.Formulas(3) = "T1 =  ' " & TextBox1.Text.Replace("'", "''") & " '"
                    cry1.Formulas(4) = "T2 =  ' " & TextBox2.Text.Replace("'", "''") & " '"
                    cry1.SQLQuery = stCry
                    cry1.Action = 1
                End If

                If C_ = 3 Then
                    cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
                    cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\Eltezo\rptBus3.rpt"
                    cry1.Formulas(1) = "TXT_Company =  ' " & LoginTime.Company_Name & " '"
                    ReporS = "'รายงานการเปลี่ยนสายรถ   ประจำวันที่ " & Format(ccbDate.Value, "dd/MMM/yyyy") & "'"
                    cry1.Formulas(2) = "TDate = " & ReporS
                    cry1.Formulas(3) = "T1 =  ' " & TextBox1.Text.Replace("'", "''") & " '"
                    cry1.Formulas(4) = "T2 =  ' " & TextBox2.Text.Replace("'", "''") & " '"
                    cry1.SQLQuery = " FROM   PNT_Person AS PNT_Person INNER JOIN  PNM_Cmb4 AS PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID" & _
                                      " INNER JOIN PNM_Cmb5 AS PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID " & _
                                    "INNER JOIN PNM_Cmb6 AS PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID INNER JOIN PNM_Initial " & _
                                    "AS PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID INNER JOIN PNM_Cmb2 AS PNM_Cmb2 " & _
                                    "ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID INNER JOIN PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID " & _
                                    "INNER JOIN  TAP_BusChange AS TAP_BusChange ON PNT_Person.PersonID = TAP_BusChange.PersonID " & _
                                              "INNER JOIN PNM_Cmb3 AS PNM_Cmb3 ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID LEFT OUTER JOIN PNT_Bus AS PNT_Bus " & _
                                                "ON TAP_BusChange.BusIdOld = PNT_Bus.BusID LEFT OUTER JOIN " & _
                                                "PNT_Bus AS PNT_Bus_1 ON TAP_BusChange.BusIdNew = PNT_Bus_1.BusID " & _
                                                " Where (  TAP_BusChange.DateI Between '" & ConvertDate(ccbDate.Value.Date) & "' and '" & _
                                                ConvertDate(ccbDate.Value.Date) & "' )" & _
                                " and PNT_Person.CompanyID =" & LoginTime.ID_Company & " "

                    cry1.Action = 1
                End If

                ' Same update-then-print sequence as the TypeProcess 302, C_ = 4 branch; only the
                ' report file path differs.
                If C_ = 4 Then
                    Try
                        ds_Table.Tables("tmp_ShuttleServiceClose").Clear()
                    Catch ex As Exception
                    End Try
                    sqlStr = _
                    " SELECT *   FROM   tmp_ShuttleServiceTotal    Where   tmp_ShuttleServiceTotal.Bus_NO <>  'รถส่วนตัว' and  tmp_ShuttleServiceTotal.Bus_NO <> 'H' and ( tmp_ShuttleServiceTotal.Date_ Between '" & ConvertDate(ccbDate.Value.AddDays(-2)) & "' and  '" & ConvertDate(ccbDate2.Value.Date) & "' ) and tmp_ShuttleServiceTotal.IDCompany =" & LoginTime.ID_Company & _
                    " ORDER BY   tmp_ShuttleServiceTotal.Company_Bus,   tmp_ShuttleServiceTotal.Bus_NO  , tmp_ShuttleServiceTotal.Date_ "

                    da_Table.GetDataset(ds_Table, sqlStr, "tmp_ShuttleServiceClose", False)

                    Dim row_Table As DataRow
                    For Each row_Table In ds_Table.Tables("tmp_ShuttleServiceClose").Rows
                        Dim DateT As Date = CDate(row_Table("Date_"))
                        DateT = DateT.AddDays(1)
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = "Update  tmp_ShuttleServiceTotal  set Bus_Workday=" & Val(row_Table("FixNoCar2") & "") & _
                        "   Where   Date_ ='" & ConvertDate(DateT) & "'  and  Bus_NO='" & _
                        CStr(row_Table("Bus_NO") & "").Replace("'", "''") & "' and IDCompany =" & LoginTime.ID_Company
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

                    Next

                    cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
                    cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\Eltezo\rptBus4.rpt"
                    cry1.Formulas(1) = "TXT_Company =  ' " & LoginTime.Company_Name & " '"
                    ReporS = "'สรุปจำนวนรถ   ประจำวันที่ " & Format(ccbDate.Value, "dd/MMM/yyyy") & " - " & Format(ccbDate2.Value, "dd/MMM/yyyy") & " '"
                    cry1.Formulas(2) = "TXT_ReportName = " & ReporS
                    cry1.Formulas(3) = "T1 =  ' " & TextBox1.Text.Replace("'", "''") & " '"
                    cry1.Formulas(4) = "T2 =  ' " & TextBox2.Text.Replace("'", "''") & " '"
                    If CheckBox1.Checked Then
                        cry1.Formulas(5) = "ckEmp =  1"
                    Else
                        cry1.Formulas(5) = "ckEmp =  2"
                    End If
                    If CheckBox2.Checked Then
                        cry1.Formulas(6) = "ckNEW =  2"
                    Else
                        cry1.Formulas(6) = "ckNEW =  1"
                    End If
                    stCry = " FROM   tmp_ShuttleServiceTotal    Where   tmp_ShuttleServiceTotal.Bus_NO <>  'รถส่วนตัว' and  tmp_ShuttleServiceTotal.Bus_NO <> 'H' and ( tmp_ShuttleServiceTotal.Date_ Between '" & ConvertDate(ccbDate.Value.Date) & "' and  '" & ConvertDate(ccbDate2.Value.Date) & "' ) and tmp_ShuttleServiceTotal.IDCompany =" & LoginTime.ID_Company & _
                    " ORDER BY   tmp_ShuttleServiceTotal.Company_Bus,   tmp_ShuttleServiceTotal.Bus_NO  , tmp_ShuttleServiceTotal.Date_ "
                    cry1.SQLQuery = stCry
                    cry1.Action = 1
                End If

        End Select

        ' Runs after whichever branch ran, or none, so the header texts are saved even when no
        ' report was produced; SaveText is not inside a Try here, so a file error from it leaves
        ' this handler as an exception.
        SaveText()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes TextBox1 and TextBox2 as two lines of TmpFileTime\Co.txt under the startup folder,
    ''' the same two lines LoadDat reads back on the next load.
    ''' </summary>
    Public Sub SaveText()
        Try
            ' A failed delete is ignored, and FileMode.Create below truncates an existing file
            ' anyway; creating the stream is outside any Try, so a missing TmpFileTime folder
            ' raises an exception from here.
            If IO.File.Exists(Application.StartupPath & "\TmpFileTime\Co.txt") = True Then
                IO.File.Delete(Application.StartupPath & "\TmpFileTime\Co.txt")
            End If
        Catch ex As Exception
        End Try

        ' FileShare.Read lets other readers open the file while it is being written.
        Dim aFs As New FileStream(Application.StartupPath & "\TmpFileTime\Co.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim aSW As New StreamWriter(aFs)
        aSW.WriteLine(TextBox1.Text & "")
        aSW.WriteLine(TextBox2.Text & "")
        aSW.Close()
        aFs.Close()
    End Sub

    ''' <summary>
    ''' Fills the text boxes first, then shows only the controls the current C_ uses; all others
    ''' keep their designer visibility.
    ''' </summary>
    Private Sub frmPrintBus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadDat()
        If 2 = C_ Then
            CheckBox1.Visible = True
        End If
        If 3 = C_ Then
            Label3.Visible = True
            ccbDate.Visible = True
        End If
        If 4 = C_ Then
            Label3.Visible = True
            ccbDate.Visible = True
            ccbDate2.Visible = True
            ccbDate2.Value = Now.Date
            ' ccbDate2 is set to today's date without a time part and ccbDate to the current date
            ' and time, so the default range is the current day.
            ccbDate.Value = Now
            CheckBox1.Visible = True
            CheckBox2.Visible = True
        End If
        ' For TypeProcess 142 with C_ = 2, CheckBox1 also starts ticked, so ckdetial defaults to
        ' 1.
        If LoginTime.TypeProcess = 142 And 2 = C_ Then
            CheckBox1.Visible = True
            CheckBox1.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' If Co.txt is missing or cannot be opened, the exception is absorbed and both text boxes keep
    ''' their designer text.
    ''' </summary>
    Public Sub LoadDat()
        Dim stline(40) As String
        Try
            Dim aFs As New FileStream(Application.StartupPath & "\TmpFileTime\Co.txt", FileMode.Open, FileAccess.Read)
            Dim aSr As New StreamReader(aFs)

            ' ReadLine returns Nothing past the end of the file, and appending "" turns that into
            ' an empty string, so a file with only one line leaves TextBox2 empty.
            TextBox1.Text = aSr.ReadLine & ""
            TextBox2.Text = aSr.ReadLine & ""

            aSr.Close()
            aFs.Close()

        Catch ex As Exception

        End Try
    End Sub

End Class
