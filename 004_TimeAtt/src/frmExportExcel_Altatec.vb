' Builds a monthly overtime report from employee, timesheet and payment data, and hands it to a
' separate export form. Load_person selects the employees that match the form's filters. Cal then
' queries each person's overtime minutes and overtime payment amounts into "tmpExport". CalTotal
' groups those rows by three category names into "TotalExport". Every method reads and writes
' named tables in the shared ds_Table, so Cal must run before CalTotal, and Load_DataSelect must
' fill the lookup tables before the filter combos can be used.
Imports Microsoft.Office.Interop
Public Class frmExportExcel_Altatec

    ''' <summary>
    ''' Single DataSet shared by every method. Tables are addressed only by name, and most queries
    ''' clear their named table before refilling it, so a table created by one call is reused by the
    ''' next.
    ''' </summary>
    Public ds_Table As New DataSet
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' False until SetEmp binds the two employee combos, then True so the binding happens once.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    ''' <summary>
    ''' Every query in this form goes through GetDataset, which fills a named table in ds_Table.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim dr As DataRow

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds the person filter, salary-type filter and payment-month filter as SQL fragments
    ''' starting with " and ". They are appended after LoginTime.L_Wh_NoResig, and the result fills
    ''' "PNT_Person", the row source for Cal.
    ''' </summary>
    Sub Load_person()

        Dim sBy As String
        sBy = ""
        If rdb_All.Checked = True Then sBy = ""

        If rdb_Cm1.Checked = True Then
            ' The group number picks both table and column. For example, value 3 with equal start
            ' and end text gives " and (PNM_Cmb3.Cmb3Code = '<code>') ". A value of 0 or less adds
            ' no group filter.
            If mcc_SelectGroup.Value > 0 Then
                ' The comparison uses the displayed text, but the SQL uses the cmCode cell of each
                ' drop-down grid's current row.
                If mccS_Cm1.Text = mccE_Cm1.Text Then
                    sBy = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & CType(mccS_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "" & "'   ) "
                Else
                    sBy = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & CType(mccS_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "" & "' and '" & CType(mccE_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "" & "') "
                End If

            End If

        End If
        If rdb_IDEmp.Checked Then

            ' A typed list of codes takes priority over the start/end employee combos.
            If txtEmp.Text <> "" Then
                Dim str_1 As String = ""
                ' Codes are split on commas and trimmed. For example, "1234, 456" gives IN
                ' ('1234','456').
                Dim arr() As String = txtEmp.Text.Split(",")
                Dim kl As Integer
                For kl = 0 To arr.Length - 1
                    If str_1 = "" Then
                        str_1 = "'" & Replace(Trim(arr(kl)), "'", "''") & "'"
                    Else
                        str_1 = str_1 & ",'" & Replace(Trim(arr(kl)), "'", "''") & "'"
                    End If

                Next
                sBy = " and (PNT_Person.PersonCode in (" & str_1 & "))"
            Else
                ' With an end code given, the range is inclusive from start to end; otherwise only
                ' the start code matches. Single quotes are doubled so a code containing ' stays
                ' inside the SQL literal.
                If Trim(("" & mccE_Emp.Text)) <> "" Then
                    sBy = " and (PNT_Person.PersonCode between '" & Replace(Trim(("" & mccS_Emp.Text)), "'", "''") & "' and '" & Replace(Trim(("" & mccE_Emp.Text)), "'", "''") & "') "
                Else
                    sBy = " and (PNT_Person.PersonCode = '" & Replace(Trim(("" & mccS_Emp.Text)), "'", "''") & "')  "
                End If
            End If
        End If
        Try
            ' On the first call the table does not exist yet, so the failure is swallowed and
            ' GetDataset creates it.
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception
        End Try

        Dim sBy2 As String
        sBy2 = ""
        ' The filter applies only when exactly one box is checked: CheckBox1 alone gives 'D',
        ' CheckBox2 alone gives 'M'. Both or neither adds no salary-type filter.
        If CheckBox1.Checked <> CheckBox2.Checked Then
            If CheckBox1.Checked = True Then sBy2 = "  and PNT_Person.TypeProcessSalary='D'  "
            If CheckBox2.Checked = True Then sBy2 = "  and PNT_Person.TypeProcessSalary='M'  "
        End If
        Dim sByPay As String
        sByPay = ""
        ' Month and year are zero-padded to match the stored text. For example, month value 3
        ' becomes '03'. An empty year gives Val = 0 and so '0000'.
        sByPay = "    AND (PRT_Payment.PayMonth = '" & Format(Val(mccMonth.Value), "00") _
                        & "') AND  (PRT_Payment.payYear = '" & Format(Val("" & MccYear.Text), "0000") & "')  "
        ' The period is optional. A period text of "1" adds payPeriod = '01'.
        If ccmPeriod.Text <> "" Then
            sByPay = sByPay & "      AND (PRT_Payment.payPeriod = '" & Format(Val("" & ccmPeriod.Text), "00") & "')   "
        End If

        ' The inner join to PRT_Payment, limited by sByPay, keeps only people with at least one
        ' payment row in the chosen month and year (and period, if given). DISTINCT removes rows
        ' that are identical across every selected column.
        ModulClass.sqlStr = "SELECT  " _
                            & "Distinct  TAP_DataTime.*, PNM_Position.PositionNameE,PNM_EmpType.EmpTypeNameE, PNM_EmpType.EmpTypeNameT, PNM_Level.LevelT, PNM_Level.LevelE " _
                            & ", PNT_Person.TypeProcessSalary, PNT_Person.Salary  " _
                            & ", PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameE + '   ' + PNT_Person.LnameE AS  Name_Surname,PNM_Cmb1.Cmb1NameE " _
                            & ",PNM_Cmb2.Cmb2Code  ,PNM_Cmb2.Cmb2NameE ,PNM_Cmb3.Cmb3NameE ,PNM_Cmb4.Cmb4NameE ,PNM_Cmb5.Cmb5NameE ,PNM_Cmb6.Cmb6NameE " _
                            & ",PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name_SurnameT,PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2Code  ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT  " _
                            & " " & LoginTime.sqlForm _
                            & "  INNER JOIN  TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " _
                            & "  INNER JOIN  PNM_EmpType ON PNT_Person.EmpTypeID = PNM_EmpType.EmpTypeID" _
                            & " INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID  " _
                            & " INNER JOIN  PRT_Payment ON dbo.PNT_Person.PersonID = PRT_Payment.PersonID " _
                            & LoginTime.L_Wh_NoResig _
                            & sBy _
                            & sBy2 _
                            & sByPay _
                            & " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "PNT_Person", False)
    End Sub
    ''' <summary>
    ''' Creates "tmpExport" and "TotalExport" on the first call. On later calls Tables.Add throws
    ''' for the duplicate name, the error is swallowed, and only the rows are cleared. The column
    ''' layout is therefore fixed by the first call.
    ''' </summary>
    Sub CrateTable()

        Try
            Dim DT As New DataTable
            DT.TableName = "tmpExport"

            ' These column names must match the ones Cal writes, the grd_Detail captions set on
            ' load, and the RowFilter in CalTotal.
            DT.Columns.Add(New DataColumn("PersonId", GetType(Double)))
            DT.Columns.Add(New DataColumn("PersonCode", GetType(String)))
            DT.Columns.Add(New DataColumn("Name_Surname", GetType(String)))
            DT.Columns.Add(New DataColumn("Cmb1NameT", GetType(String)))
            DT.Columns.Add(New DataColumn("Cmb2NameT", GetType(String)))
            DT.Columns.Add(New DataColumn("Cmb3NameT", GetType(String)))
            DT.Columns.Add(New DataColumn("Cmb4NameT", GetType(String)))
            DT.Columns.Add(New DataColumn("Cmb5NameT", GetType(String)))
            DT.Columns.Add(New DataColumn("Cmb6NameT", GetType(String)))
            DT.Columns.Add(New DataColumn("Salary", GetType(Double)))
            DT.Columns.Add(New DataColumn("OT1", GetType(Double)))
            DT.Columns.Add(New DataColumn("OT2", GetType(Double)))
            DT.Columns.Add(New DataColumn("OT3", GetType(Double)))
            DT.Columns.Add(New DataColumn("OT4", GetType(Double)))
            DT.Columns.Add(New DataColumn("OT5", GetType(Double)))
            DT.Columns.Add(New DataColumn("OTB1", GetType(Double)))
            DT.Columns.Add(New DataColumn("OTB2", GetType(Double)))
            DT.Columns.Add(New DataColumn("OTB3", GetType(Double)))
            DT.Columns.Add(New DataColumn("OTB4", GetType(Double)))
            DT.Columns.Add(New DataColumn("OTB5", GetType(Double)))

            ' TotalB holds the sum of the five OTB amounts; TotalH holds the sum of the five OT
            ' hour values.
            DT.Columns.Add(New DataColumn("TotalB", GetType(Double)))
            DT.Columns.Add(New DataColumn("TotalH", GetType(Double)))


            ds_Table.Tables.Add(DT)
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("tmpExport").Rows.Clear()
        Catch ex As Exception
        End Try


        ' Holds one row per Cmb4/Cmb2/Cmb3 name combination found in tmpExport, plus a grand total
        ' row. Employee holds a row count.
        Try
            Dim DT As New DataTable
            DT.TableName = "TotalExport"

            DT.Columns.Add(New DataColumn("Cmb4NameT", GetType(String)))
            DT.Columns.Add(New DataColumn("Cmb2NameT", GetType(String)))
            DT.Columns.Add(New DataColumn("Cmb3NameT", GetType(String)))
            DT.Columns.Add(New DataColumn("Employee", GetType(Double)))

            DT.Columns.Add(New DataColumn("OT1", GetType(Double)))
            DT.Columns.Add(New DataColumn("OT2", GetType(Double)))
            DT.Columns.Add(New DataColumn("OT3", GetType(Double)))
            DT.Columns.Add(New DataColumn("OT4", GetType(Double)))
            DT.Columns.Add(New DataColumn("OT5", GetType(Double)))
            DT.Columns.Add(New DataColumn("OTB1", GetType(Double)))
            DT.Columns.Add(New DataColumn("OTB2", GetType(Double)))
            DT.Columns.Add(New DataColumn("OTB3", GetType(Double)))
            DT.Columns.Add(New DataColumn("OTB4", GetType(Double)))
            DT.Columns.Add(New DataColumn("OTB5", GetType(Double)))

            DT.Columns.Add(New DataColumn("TotalB", GetType(Double)))
            DT.Columns.Add(New DataColumn("TotalH", GetType(Double)))
            ds_Table.Tables.Add(DT)

        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("TotalExport").Rows.Clear()
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Refreshes "PNT_Person" first, then empties the output tables, so tmpExport always reflects
    ''' the current filters. For each person it runs one timesheet query and five payment queries,
    ''' fills one tmpExport row, and keeps running sums for a final total row.
    ''' </summary>
    Sub Cal()

        Dim ckup As Boolean
        Call Load_person()
        Call CrateTable()

        ' arr(0) holds the number of rows to process and arr(1) the number processed so far.
        ' Together they drive the progress percentage.
        Dim arr(2) As Long
        Call M_Num.ckTE()

        arr(0) = 0
        arr(1) = 0
        arr(2) = 0
        XtraProgressBar1.BarValue = 0

        arr(0) = ds_Table.Tables("PNT_Person").Rows.Count

        ' Both are shown while the loop runs and hidden again after the total row is added.
        xgp1.Visible = True
        xgp2.Visible = True
        Dim bkheight As Integer = 480

        Dim dr As DataRow
        Dim drNew As DataRow
        Dim SumOT1 As Double = 0
        Dim SumOT2 As Double = 0
        Dim SumOT3 As Double = 0
        Dim SumOT4 As Double = 0
        Dim SumOT5 As Double = 0

        Dim SumOTB1 As Double = 0
        Dim SumOTB2 As Double = 0
        Dim SumOTB3 As Double = 0
        Dim SumOTB4 As Double = 0
        Dim SumOTB5 As Double = 0

        Dim sBy As Integer

        Dim sByPay As String
        sByPay = ""
        ' Same payment filter as in Load_person, so the amounts cover the same month and period as
        ' the person list.
        sByPay = "    AND (PRT_Payment.PayMonth = '" & Format(Val(mccMonth.Value), "00") _
                        & "') AND  (PRT_Payment.payYear = '" & Format(Val("" & MccYear.Text), "0000") & "')  "
        If ccmPeriod.Text <> "" Then
            sByPay = sByPay & "      AND (PRT_Payment.payPeriod = '" & Format(Val("" & ccmPeriod.Text), "00") & "')   "
        End If

        Dim sByOT As String
        sByOT = ""

        ' Timesheet columns use the same zero-padded month, year and period values, so hours and
        ' amounts cover the same span.
        sByOT = "    AND (TSMonth = '" & Format(Val(mccMonth.Value), "00") _
                               & "') AND  (TSYear = '" & Format(Val("" & MccYear.Text), "0000") & "')  "
        If ccmPeriod.Text <> "" Then
            sByOT = sByOT & "      AND (TSPeriod = '" & Format(Val("" & ccmPeriod.Text), "00") & "')   "
        End If
        For Each dr In ds_Table.Tables("PNT_Person").Rows

            arr(1) = arr(1) + 1

            ' Percent = Int(processed / total × 100); for example, row 37 of 200 gives 18. The bar
            ' is set only while below BarMax and only on counts that are not multiples of 10.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then

                ckup = arr(1) Mod 10 <> 0

                If ckup = True Then
                    XtraProgressBar1.BarValue = Int((arr(1) / arr(0)) * 100)
                End If

            End If
            ' Lets the form repaint and handle events between the per-person queries. BtnShow
            ' stays disabled during this time.
            System.Windows.Forms.Application.DoEvents()

            drNew = ds_Table.Tables("tmpExport").NewRow

            drNew("PersonId") = dr("PersonId")
            drNew("PersonCode") = dr("PersonCode")
            ' The Name_Surname column receives the FnameT/LnameT combination from the query.
            drNew("Name_Surname") = dr("Name_SurnameT")
            drNew("Salary") = dr("Salary")

            drNew("Cmb1NameT") = dr("Cmb1NameT")
            drNew("Cmb2NameT") = dr("Cmb2NameT")
            drNew("Cmb3NameT") = dr("Cmb3NameT")
            drNew("Cmb4NameT") = dr("Cmb4NameT")
            drNew("Cmb5NameT") = dr("Cmb5NameT")
            drNew("Cmb6NameT") = dr("Cmb6NameT")
            Try
                ds_Table.Tables("OT").Clear()
            Catch ex As Exception
            End Try
            ' Each OT kind is returned as total minutes. For example, OT1H summing to 3 and OT1M
            ' summing to 90 gives 3*60+90 = 270.
            ModulClass.sqlStr = "Select  ((sum(OT1H)*60) + sum(OT1M))  as O1 , ((sum(OT2H)*60) + sum(OT2M))  as O2 , ((sum(OT3H)*60) + sum(OT3M))  as O3 , ((sum(OT4H)*60) + sum(OT4M))  as O4 , ((sum(OT5H)*60) + sum(OT5M))  as O5   from PRT_TimeSheet Where " _
                              & " PersonID=" & dr("Personid") & sByOT


            ' The aggregate query returns a single row. When the person has no timesheet rows the
            ' sums are NULL, and Val(NULL & "") turns them into 0.
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "OT", False)
            If ds_Table.Tables("OT").Rows.Count > 0 Then

                drNew("OT1") = Val(ds_Table.Tables("OT").Rows(0)("O1") & "")
                drNew("OT2") = Val(ds_Table.Tables("OT").Rows(0)("O2") & "")
                drNew("OT3") = Val(ds_Table.Tables("OT").Rows(0)("O3") & "")
                drNew("OT4") = Val(ds_Table.Tables("OT").Rows(0)("O4") & "")
                drNew("OT5") = Val(ds_Table.Tables("OT").Rows(0)("O5") & "")
            Else
                drNew("OT1") = 0
                drNew("OT2") = 0
                drNew("OT3") = 0
                drNew("OT4") = 0
                drNew("OT5") = 0
            End If
            ' Amounts start at 0, so a payment query that yields nothing leaves 0 rather than
            ' NULL.
            drNew("OTB1") = 0
            drNew("OTB2") = 0
            drNew("OTB3") = 0
            drNew("OTB4") = 0
            drNew("OTB5") = 0

            ' OTBn is read from payments whose IncomeAuto is 'A' & (n+1): OTB1 reads 'A2', up to
            ' OTB5 reading 'A6'. Each kind fills its own table, "OT1" to "OT5".
            For sBy = 1 To 5
                Try
                    ds_Table.Tables("OT" & sBy).Clear()
                Catch ex As Exception
                End Try
                ModulClass.sqlStr = "Select  Sum(Amount) as Amount  from  PRT_Payment Where " _
                                    & " PersonID=" & dr("Personid") & sByPay _
                                    & " And IncomeAuto='A" & (1 + sBy) & "' "
                da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "OT" & sBy, False)
                If ds_Table.Tables("OT" & sBy).Rows.Count > 0 Then
                    ' A NULL sum, from no matching payments, becomes 0 through Val.
                    drNew("OTB" & sBy) = Val(ds_Table.Tables("OT" & sBy).Rows(0)("Amount") & "")
                End If
            Next

            ' Minutes become hours; 270 minutes gives 4.5.
            drNew("OT1") = drNew("OT1") / 60
            drNew("OT2") = drNew("OT2") / 60
            drNew("OT3") = drNew("OT3") / 60
            drNew("OT4") = drNew("OT4") / 60
            drNew("OT5") = drNew("OT5") / 60
            ' Format returns text, which is converted back into the Double column. TotalH and
            ' TotalB are therefore rounded to CkDigi, while OT1–OT5 keep full precision.
            drNew("TotalH") = Format(drNew("OT1") + drNew("OT2") + drNew("OT3") + drNew("OT4") + drNew("OT5"), CkDigi)
            drNew("TotalB") = Format(drNew("OTB1") + drNew("OTB2") + drNew("OTB3") + drNew("OTB4") + drNew("OTB5"), CkDigi)

            ' The running sums use the unrounded per-person values.
            SumOT1 += drNew("OT1")
            SumOT2 += drNew("OT2")
            SumOT3 += drNew("OT3")
            SumOT4 += drNew("OT4")
            SumOT5 += drNew("OT5")

            SumOTB1 += drNew("OTB1")
            SumOTB2 += drNew("OTB2")
            SumOTB3 += drNew("OTB3")
            SumOTB4 += drNew("OTB4")
            SumOTB5 += drNew("OTB5")

            ds_Table.Tables("tmpExport").Rows.Add(drNew)
        Next
        ' The total row only fills the label, OT and OTB columns. Its Cmb name columns stay null,
        ' so CalTotal's name filters never match it. With 25 people the label reads "Total = 25".
        drNew = ds_Table.Tables("tmpExport").NewRow

        drNew("Name_Surname") = "Total = " & ds_Table.Tables("PNT_Person").Rows.Count
        drNew("OTB1") = SumOTB1
        drNew("OTB2") = SumOTB2
        drNew("OTB3") = SumOTB3
        drNew("OTB4") = SumOTB4
        drNew("OTB5") = SumOTB5
        drNew("OT1") = SumOT1
        drNew("OT2") = SumOT2
        drNew("OT3") = SumOT3
        drNew("OT4") = SumOT4
        drNew("OT5") = SumOT5
        drNew("TotalH") = Format(drNew("OT1") + drNew("OT2") + drNew("OT3") + drNew("OT4") + drNew("OT5"), CkDigi)
        drNew("TotalB") = Format(drNew("OTB1") + drNew("OTB2") + drNew("OTB3") + drNew("OTB4") + drNew("OTB5"), CkDigi)

        ds_Table.Tables("tmpExport").Rows.Add(drNew)

        xgp1.Visible = False
        xgp2.Visible = False

    End Sub

    ''' <summary>
    ''' Reads tmpExport, so Cal must run first. For each name combination in "group" it sums the
    ''' matching tmpExport rows into one TotalExport row. It then adds a grand total row.
    ''' </summary>
    Sub CalTotal()

        Dim ckup As Boolean
        Dim arr(2) As Long
        Call M_Num.ckTE()

        arr(0) = 0
        arr(1) = 0
        arr(2) = 0
        XtraProgressBar1.BarValue = 0

        Try
            ds_Table.Tables("group").Clear()
        Catch ex As Exception
        End Try


        Dim sBy As Integer
        ' The group list comes from all persons joined to the Cmb2/3/4 tables, without the form's
        ' filters. Combinations with no rows in tmpExport are skipped later by the dv.Count check.
        ' The ORDER BY sets the row order of TotalExport.
        ModulClass.sqlStr = " SELECT DISTINCT " _
                            & " PNM_Cmb4.Cmb4NameT, PNM_Cmb2.Cmb2NameT, PNM_Cmb3.Cmb3NameT  " _
                            & " FROM   " _
                            & " PNT_Person INNER JOIN " _
                            & " PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID INNER JOIN " _
                            & " PNM_Cmb3 ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID INNER JOIN " _
                            & " PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID " _
                            & " ORDER BY PNM_Cmb4.Cmb4NameT, PNM_Cmb2.Cmb2NameT, PNM_Cmb3.Cmb3NameT "


        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "group", False)
        ' Denominator for the progress percentage, counted in groups rather than persons.
        arr(0) = ds_Table.Tables("group").Rows.Count

        xgp1.Visible = True
        xgp2.Visible = True
        Dim bkheight As Integer = 480

        Dim dr As DataRow
        Dim drNew As DataRow
        Dim dv As DataView
        Dim SumEmp As Double = 0

        Dim SumOT1 As Double = 0
        Dim SumOT2 As Double = 0
        Dim SumOT3 As Double = 0
        Dim SumOT4 As Double = 0
        Dim SumOT5 As Double = 0

        Dim SumOTB1 As Double = 0
        Dim SumOTB2 As Double = 0
        Dim SumOTB3 As Double = 0
        Dim SumOTB4 As Double = 0
        Dim SumOTB5 As Double = 0


        For Each dr In ds_Table.Tables("group").Rows
            arr(1) = arr(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ckup = arr(1) Mod 10 <> 0
                If ckup = True Then
                    XtraProgressBar1.BarValue = Int((arr(1) / arr(0)) * 100)
                End If
            End If
            System.Windows.Forms.Application.DoEvents()

            Try
                ' A new view over tmpExport is built for each group, so filters never carry over
                ' between groups.
                dv = New DataView(ds_Table.Tables("tmpExport"))
                ' Quotes in names are doubled for the filter literal; for example, O'Neil becomes
                ' 'O''Neil'. A row matches only when all three names are equal.
                dv.RowFilter = "Cmb4NameT='" & Replace(dr("Cmb4NameT") & "", "'", "''") & "' and Cmb2NameT='" & Replace(dr("Cmb2NameT") & "", "'", "''") & "'  and Cmb3NameT='" & Replace(dr("Cmb3NameT") & "", "'", "''") & "'  "
                If dv.Count > 0 Then
                    drNew = ds_Table.Tables("TotalExport").NewRow
                    ' Counts the matching tmpExport rows, and adds that count to the grand
                    ' employee total.
                    drNew("Employee") = dv.Count
                    SumEmp = SumEmp + dv.Count

                    drNew("Cmb4NameT") = dr("Cmb4NameT")
                    drNew("Cmb2NameT") = dr("Cmb2NameT")
                    drNew("Cmb3NameT") = dr("Cmb3NameT")
                    drNew("OTB1") = 0
                    drNew("OTB2") = 0
                    drNew("OTB3") = 0
                    drNew("OTB4") = 0
                    drNew("OTB5") = 0
                    drNew("OT1") = 0
                    drNew("OT2") = 0
                    drNew("OT3") = 0
                    drNew("OT4") = 0
                    drNew("OT5") = 0
                    For sBy = 0 To dv.Count - 1

                        ' Each person's amount is rounded with CkDigi before it is added. Hours
                        ' below are added without rounding.
                        drNew("OTB1") = drNew("OTB1") + (Format(Val((dv(sBy)("OTB1")) & ""), CkDigi))
                        drNew("OTB2") = drNew("OTB2") + (Format(Val((dv(sBy)("OTB2")) & ""), CkDigi))
                        drNew("OTB3") = drNew("OTB3") + (Format(Val((dv(sBy)("OTB3")) & ""), CkDigi))
                        drNew("OTB4") = drNew("OTB4") + (Format(Val((dv(sBy)("OTB4")) & ""), CkDigi))
                        drNew("OTB5") = drNew("OTB5") + (Format(Val((dv(sBy)("OTB5")) & ""), CkDigi))

                        drNew("OT1") = drNew("OT1") + (Val((dv(sBy)("OT1")) & ""))
                        drNew("OT2") = drNew("OT2") + (Val((dv(sBy)("OT2")) & ""))
                        drNew("OT3") = drNew("OT3") + (Val((dv(sBy)("OT3")) & ""))
                        drNew("OT4") = drNew("OT4") + (Val((dv(sBy)("OT4")) & ""))
                        drNew("OT5") = drNew("OT5") + (Val((dv(sBy)("OT5")) & ""))


                    Next
                    SumOT1 += drNew("OT1")
                    SumOT2 += drNew("OT2")
                    SumOT3 += drNew("OT3")
                    SumOT4 += drNew("OT4")
                    SumOT5 += drNew("OT5")

                    SumOTB1 += drNew("OTB1")
                    SumOTB2 += drNew("OTB2")
                    SumOTB3 += drNew("OTB3")
                    SumOTB4 += drNew("OTB4")
                    SumOTB5 += drNew("OTB5")

                    ' Group totals are rounded to CkDigi in the same way as the per-person totals
                    ' in Cal.
                    drNew("TotalH") = Format(drNew("OT1") + drNew("OT2") + drNew("OT3") + drNew("OT4") + drNew("OT5"), CkDigi)
                    drNew("TotalB") = Format(drNew("OTB1") + drNew("OTB2") + drNew("OTB3") + drNew("OTB4") + drNew("OTB5"), CkDigi)

                    ' The group sums feed the grand totals above before the row is added. An
                    ' exception anywhere in a group's block skips that group's row silently.
                    ds_Table.Tables("TotalExport").Rows.Add(drNew)
                End If
            Catch ex As Exception
            End Try
        Next
        ' The grand total row carries its label in Cmb3NameT. Employee holds the summed group
        ' counts.
        drNew = ds_Table.Tables("TotalExport").NewRow
        drNew("Cmb3NameT") = "Total ="
        drNew("Employee") = SumEmp
        drNew("OTB1") = SumOTB1
        drNew("OTB2") = SumOTB2
        drNew("OTB3") = SumOTB3
        drNew("OTB4") = SumOTB4
        drNew("OTB5") = SumOTB5

        drNew("OT1") = SumOT1
        drNew("OT2") = SumOT2
        drNew("OT3") = SumOT3
        drNew("OT4") = SumOT4
        drNew("OT5") = SumOT5

        drNew("TotalH") = Format(drNew("OT1") + drNew("OT2") + drNew("OT3") + drNew("OT4") + drNew("OT5"), CkDigi)
        drNew("TotalB") = Format(drNew("OTB1") + drNew("OTB2") + drNew("OTB3") + drNew("OTB4") + drNew("OTB5"), CkDigi)

        ds_Table.Tables("TotalExport").Rows.Add(drNew)
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' Binds the month lookup and offers the current year and the two before it, with the current
    ''' year preselected. It then loads the filter lookups and sets grid captions from the
    ''' configured group labels and OT names.
    ''' </summary>
    Private Sub frmExportExcel_SolleVik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        MccYear.Items.Clear()
        MccYear.Items.Add(Now.Year)
        MccYear.Items.Add(Now.AddYears(-1).Year)
        MccYear.Items.Add(Now.AddYears(-2).Year)
        MccYear.Text = Now.Year

        ckcomboEmp = False
        Call Load_DataSelect()

        grd_Detail.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        grd_Detail.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        grd_Detail.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        grd_Detail.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4
        grd_Detail.Tables(0).Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5
        grd_Detail.Tables(0).Columns("Cmb6NameT").Caption = LoginTime.L_Cmb6


        ' Hour columns (OT) and amount columns (OTB) get different suffixes after the configured
        ' OT name, so each pair can be told apart.
        grd_Detail.Tables(0).Columns("OT1").Caption = "OT " & LoginTime.OT1 & " (ชม)"
        grd_Detail.Tables(0).Columns("OT2").Caption = "OT " & LoginTime.OT2 & " (ชม)"
        grd_Detail.Tables(0).Columns("OT3").Caption = "OT " & LoginTime.OT3 & " (ชม)"
        grd_Detail.Tables(0).Columns("OT4").Caption = "OT " & LoginTime.OT4 & " (ชม)"
        grd_Detail.Tables(0).Columns("OT5").Caption = "OT " & LoginTime.OT5 & " (ชม)"

        grd_Detail.Tables(0).Columns("OTB1").Caption = "OT " & LoginTime.OT1 & " (เงิน)"
        grd_Detail.Tables(0).Columns("OTB2").Caption = "OT " & LoginTime.OT2 & " (เงิน)"
        grd_Detail.Tables(0).Columns("OTB3").Caption = "OT " & LoginTime.OT3 & " (เงิน)"
        grd_Detail.Tables(0).Columns("OTB4").Caption = "OT " & LoginTime.OT4 & " (เงิน)"
        grd_Detail.Tables(0).Columns("OTB5").Caption = "OT " & LoginTime.OT5 & " (เงิน)"

        GridEX1.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        GridEX1.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        GridEX1.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4

        GridEX1.Tables(0).Columns("OT1").Caption = "OT " & LoginTime.OT1 & " (ชม)"
        GridEX1.Tables(0).Columns("OT2").Caption = "OT " & LoginTime.OT2 & " (ชม)"
        GridEX1.Tables(0).Columns("OT3").Caption = "OT " & LoginTime.OT3 & " (ชม)"
        GridEX1.Tables(0).Columns("OT4").Caption = "OT " & LoginTime.OT4 & " (ชม)"
        GridEX1.Tables(0).Columns("OT5").Caption = "OT " & LoginTime.OT5 & " (ชม)"

        GridEX1.Tables(0).Columns("OTB1").Caption = "OT " & LoginTime.OT1 & " (เงิน)"
        GridEX1.Tables(0).Columns("OTB2").Caption = "OT " & LoginTime.OT2 & " (เงิน)"
        GridEX1.Tables(0).Columns("OTB3").Caption = "OT " & LoginTime.OT3 & " (เงิน)"
        GridEX1.Tables(0).Columns("OTB4").Caption = "OT " & LoginTime.OT4 & " (เงิน)"
        GridEX1.Tables(0).Columns("OTB5").Caption = "OT " & LoginTime.OT5 & " (เงิน)"


    End Sub

    ''' <summary>
    ''' Exports the group summary. It exits if Show has not yet created TotalExport. A copy is
    ''' passed because a DataTable can belong to only one DataSet at a time.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim a As New frmExportProcess
        If ds_Table.Tables("TotalExport") Is Nothing Then Exit Sub
        a.ds_.Tables.Add(ds_Table.Tables("TotalExport").Copy)
        a.gdxExport = GridEX1
        a.Old_DaTA_ = "Export Excel"
        a.New_DaTA_ = Me.Name
        a.ShowDialog()
        a.Dispose()
    End Sub

    ''' <summary>
    ''' Nothing runs without a month. The button is re-enabled in Finally even if a step throws. The
    ''' detail grid is unbound while Cal clears and refills tmpExport, then rebound. CalTotal runs
    ''' only after Cal because it reads tmpExport.
    ''' </summary>
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        If (mccMonth.Text) = "" Then
            Exit Sub
        End If

        BtnShow.Enabled = False
        Try
            grd_Detail.DataSource = Nothing
            Call Cal()
            grd_Detail.SetDataBinding(ds_Table, "tmpExport")
            Call CalTotal()
            GridEX1.SetDataBinding(ds_Table, "TotalExport")
        Finally
            BtnShow.Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' Fills the person code list ("Rdb_IDEmp", bound later by SetEmp) and the distinct code lists
    ''' CM1 to CM6. Only CM1 is bound here. The others are bound when a group is chosen, through
    ''' "CM" &amp; value. The person list uses LoginTime.L_Wh, not the L_Wh_NoResig condition used
    ''' in Load_person.
    ''' </summary>
    Sub Load_DataSelect()


        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception
        End Try

        ModulClass.sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception
        End Try

        ModulClass.sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & " order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
        Catch ex As Exception
        End Try

        ModulClass.sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM2", False)


        Try
            ds_Table.Tables("CM3").Clear()
        Catch ex As Exception
        End Try

        ModulClass.sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
        Catch ex As Exception
        End Try

        ModulClass.sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM4", False)


        Try
            ds_Table.Tables("CM5").Clear()
        Catch ex As Exception
        End Try

        ModulClass.sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM5", False)
        Try
            ds_Table.Tables("CM6").Clear()
        Catch ex As Exception
        End Try

        ModulClass.sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM6", False)
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub
    ''' <summary>
    ''' Routes CloseUp of the four start/end combos to mcc_CloseUp.
    ''' </summary>
    Sub setOptinClick()
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp

        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub

    ''' <summary>
    ''' Picking from a combo checks the matching radio button, so Load_person applies that filter.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As EventArgs)
        Dim mc As Janus.Windows.GridEX.EditControls.MultiColumnCombo

        mc = sender
        Select Case mc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' Always switches to group filtering, even when the selection is empty. Value 101 binds both
    ''' combos to "Position"; any other positive value binds them to "CM" &amp; value, so 4 uses
    ''' "CM4". Text and old bindings are cleared first so a code from the previous group is not
    ''' kept.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As EventArgs) Handles mcc_SelectGroup.CloseUp


        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If

        If mcc_SelectGroup.Value > 0 Then
            If mcc_SelectGroup.Value = 101 Then
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "Position")
                mccE_Cm1.SetDataBinding(ds_Table, "Position")
            Else
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
                mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            End If
        End If



    End Sub

    Private Sub txtEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmp.Click
        Call SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        Call SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
    ''' <summary>
    ''' The employee combos are bound on first use only. Later clicks keep the existing binding and
    ''' selection.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            System.Windows.Forms.Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        Call SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    ''' <summary>
    ''' Exports the per-person detail in the same way Button3 exports the summary. It passes a copy
    ''' of tmpExport with grd_Detail as the layout grid.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim a As New frmExportProcess
        If ds_Table.Tables("tmpExport") Is Nothing Then Exit Sub
        a.ds_.Tables.Add(ds_Table.Tables("tmpExport").Copy)
        a.gdxExport = grd_Detail
        a.Old_DaTA_ = "Export Excel"
        a.New_DaTA_ = Me.Name
        a.ShowDialog()
        a.Dispose()
    End Sub

    Private Sub mccMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.Click

    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged

    End Sub
End Class
