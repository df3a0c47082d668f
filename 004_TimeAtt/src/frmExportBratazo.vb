' Builds one of three tabular payroll exports from time-attendance data, shows it in a grid and
' hands a copy to a separate export form. Button1_Click chooses a builder by the index of
' cmb_Export. Each builder first calls Load_DataOption to refill the Person table. It then loops
' over those persons, runs per-person aggregate queries on TAM_TimeDay (and TAP_Diligent for the
' first export) and appends rows to Export, Export2 or Export3. All tables live in the shared
' ds_Table, so the form's Load must run before the first build, and a build must run before
' Button3_Click can copy its result.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Math
Imports System.IO

Public Class frmExportBratazo
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared DataSet for the whole form: the Person list, lookup results such as Shift1 or
    ''' DataSumOTH, and the three export tables. Tables persist between runs, so each step clears
    ''' its table before refilling it.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Every query in this form runs through this adapter, which fills a named table of ds_Table.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Extra WHERE fragment that restricts Load_DataOption to one employee code; it stays empty
    ''' when the code box is blank, so all persons are loaded.
    ''' </summary>
    Dim Txt_Emp As String
    ''' <summary>
    ''' One-based month number used in the TAP_Diligent filter: the first list entry (index 0) gives
    ''' 1.
    ''' </summary>
    Dim Mmonth As Integer
    ''' <summary>
    ''' Month number kept as text, set from the month list's index plus one.
    ''' </summary>
    Dim KeMonth As String

    ''' <summary>
    ''' Builds the export selected in cmb_Export and binds the grid to the table that the builder
    ''' filled.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Txt_Emp = ""

        If Trim(txtemp.Text & "") <> "" Then
            ' Single quotes in the typed code are doubled so they stay inside the SQL literal; for
            ' example O'Neil becomes 'O''Neil'.
            Txt_Emp = "  and PNT_Person.Personcode  = '" & Replace(Trim(txtemp.Text & ""), "'", "''") & "' "
        End If


        ' Index 0 fills Export (amounts), 1 fills Export2 (overtime), 2 fills Export3 (leave and
        ' absence).
        Select Case cmb_Export.SelectedIndex

            Case 0

                ' The amounts export needs both a month and a period, because its TAP_Diligent
                ' query filters on them; the other two exports use only the date range.
                If cmbMonthI1.Text <> "" And cbI1.Text <> "" Then
                    ExportData_P0015()
                    ' The grid is pointed at the whole DataSet plus a DataMember, and
                    ' RetrieveStructure rebuilds its columns from that table's schema.
                    gexPerson.DataSource = ds_Table
                    gexPerson.DataMember = "Export"
                    gexPerson.RetrieveStructure()
                Else
                    MessageBox.Show("กรุณาเลือก ปี/เดือน/งวด ", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Case 1

                ' This export reads only the ccb_D1 to ccb_D2 date range, so no month or period
                ' check is made first.
                ExportData_P2010()
                gexPerson.DataSource = ds_Table
                gexPerson.DataMember = "Export2"
                gexPerson.RetrieveStructure()

            Case 2

                ExportData_P2001()
                gexPerson.DataSource = ds_Table
                gexPerson.DataMember = "Export3"
                gexPerson.RetrieveStructure()

        End Select

    End Sub
    ''' <summary>
    ''' Refills ds_Table's Person table with the persons to export. Every builder calls it first and
    ''' uses its row count as the progress total.
    ''' </summary>
    Sub Load_DataOption()
        Dim Txt2 As String
        Txt2 = "  "

        ' On the first run the Person table does not exist yet, so Clear throws; the empty Catch
        ' lets that case pass.
        Try
            ds_Table.Tables.Item("Person").Clear()
            ' Closes any files opened through the VB FileSystem functions before the query runs.
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        ' The select list, FROM part and WHERE part come from LoginTime; this code appends the
        ' join on TAP_DataTime, Txt_Emp's optional employee filter and ordering by PersonCode.
        ' Txt2 adds only spaces.
        sqlStr = LoginTime.sqlPersonName & " ,PNT_Person.TypeProcessSalary,PNT_Person.StartDate, PNT_Person.PassDate , PNT_Person.personId  " & LoginTime.sqlForm & _
                        "  INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " _
                        & LoginTime.L_Wh & "  " & Txt2 & Txt_Emp & "   Order by PNT_Person.PersonCode"


        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

    End Sub

    ''' <summary>
    ''' Writes up to four rows per person into Export, one for each of the wage type codes 2000,
    ''' 3130, 3070 and 3020. Each amount comes from its own per-person aggregate query.
    ''' </summary>
    Sub ExportData_P0015()
        Dim FileWork() As String
        Dim R_Data, r_IDCard As DataRow
        Dim i As Integer
        Dim Wload(2) As Long
        Dim col_j1, FILE_Year As String

        Dim DateSoft1 As Date = Now

        ' Load_DataOption must run before Wload(0) reads the Person row count; otherwise the count
        ' and the loop would use the previous run's persons.
        Load_DataOption()
        CkTE()
        Wload(0) = 0 'หาผลทั้งหมด
        Wload(1) = 0
        Wload(2) = 0

        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        Wload(0) = ds_Table.Tables.Item("Person").Rows.Count
        CkTE()
        ' Export is created in the form's Load, so only its rows need clearing here; rows from an
        ' earlier run would otherwise remain.
        ds_Table.Tables.Item("Export").Clear()

        Dim SS As String = ""
        FILE_Year = ""
        col_j1 = ""
        Dim sw As System.IO.StreamWriter
        '//////////////Load Code Shift1//////////////////////////////////

        Try
            ' The first time through there is no Shift1 table yet, so the exception from Clear is
            ' ignored.
            ds_Table.Tables.Item("Shift1").Clear()
        Catch ex As Exception

        End Try
        ' Reads the company's comma-separated shift list, which later limits the food sum to those
        ' shift codes.
        sqlStr = " SELECT Shift1 FROM TAM_ConfigKIM     Where IDcompany = " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "Shift1", False)
        If ds_Table.Tables.Item("Shift1").Rows.Count > 0 Then
            SS = ""

            FILE_Year = ""

            ' The list is turned into a SQL IN list; for example A,B becomes ('A','B'). If no
            ' config row exists, col_j1 stays empty.
            FILE_Year = ds_Table.Tables.Item("Shift1").Rows.Item(0)("Shift1") & ""
            FileWork = FILE_Year.Split(",")
            For i = 0 To FileWork.Length - 1
                If SS = "" Then
                    SS = "'" & FileWork(i) & "'"
                Else
                    SS = SS & ",'" & FileWork(i) & "'"
                End If
            Next
            col_j1 = "(" & SS & ")"

        End If
        Dim RR_NUM As String
        ' One pass per loaded person. Every query in the loop filters on that person's PersonID.
        For Each R_Data In ds_Table.Tables.Item("Person").Rows
            '//////////////////////ข้อมูลเงินเดือนทั้ง 3 ประเภท

            Try
                ds_Table.Tables.Item("DataSumDay_Wages").Clear()
            Catch ex As Exception

            End Try


            ' A SUM without GROUP BY returns exactly one row even when no days match, so Rows(0)
            ' below always exists. A NULL sum becomes an empty string through & "", and Val turns
            ' that into 0.
            sqlStr = "select sum(TAM_TimeDay.Day_Wages   +  TAM_TimeDay.Day_Wages_OverOT +  TAM_TimeDay.Day_WagesOT   )as sumDay_Wages   , sum(TAM_TimeDay.Special2)as sumSpecial2    from TAM_TimeDay " _
                                 & " Where  TAM_TimeDay.PersonID=" & R_Data("PersonID") _
                                 & "  and  ( TAM_TimeDay.WorkDay between '" & ConvertDate(ccb_D1.Value) & "'   and '" & ConvertDate(ccb_D2.Value) & "'   )  "

            da_Table.GetDataset(ds_Table, sqlStr, "DataSumDay_Wages", False)
            ' A row is written when the summed amount is positive, or for every person, zero
            ' amounts included, when S1.Checked is 0. The same rule applies to each wage type
            ' below.
            If (Val(ds_Table.Tables.Item("DataSumDay_Wages").Rows(0)("sumDay_Wages") & "") > 0 Or S1.Checked = 0) Then

                ' RR_NUM is declared as a String, so the numeric code is stored as its text form,
                ' for example "2000".
                RR_NUM = 2000
                r_IDCard = ds_Table.Tables.Item("Export").NewRow()
                r_IDCard("Employee ID") = R_Data("PersonCode") & ""
                ' Start and End Date both take the single DateExport value, formatted as two-digit
                ' day, two-digit month and four-digit year separated by dots.
                r_IDCard("Start Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("End Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("Wage Type") = RR_NUM & ""
                r_IDCard("Wage Type Amount for Payments") = Val(ds_Table.Tables.Item("DataSumDay_Wages").Rows(0)("sumDay_Wages") & "")
                r_IDCard("Curreny Key") = "THB"

                ds_Table.Tables.Item("Export").Rows.Add(r_IDCard)

            End If

            ' Special2 comes from the same one-row result as the wage sum above, so it needs no
            ' second query.
            If (Val(ds_Table.Tables.Item("DataSumDay_Wages").Rows(0)("sumSpecial2") & "") > 0 Or S1.Checked = 0) Then

                RR_NUM = 3130
                r_IDCard = ds_Table.Tables.Item("Export").NewRow()
                r_IDCard("Employee ID") = R_Data("PersonCode") & ""
                r_IDCard("Start Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("End Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("Wage Type") = RR_NUM & ""
                r_IDCard("Wage Type Amount for Payments") = Val(ds_Table.Tables.Item("DataSumDay_Wages").Rows(0)("sumSpecial2") & "")
                r_IDCard("Curreny Key") = "THB"

                ds_Table.Tables.Item("Export").Rows.Add(r_IDCard)

            End If

            Try
                ds_Table.Tables.Item("DataSumSpecial2").Clear()
            Catch ex As Exception

            End Try

            ' Recomputed for each person from the month list's index; index 2 gives month 3.
            Mmonth = CInt(CStr(cmbMonthI1.SelectedIndex + 1) & "")


            ' This query has GROUP BY, so it returns no row when the person has no TAP_Diligent
            ' entry for that year, month and period.
            sqlStr = "select sum(B_Diligent) as SumB_Diligent,Diligent_Year,Diligent_Month,Diligent_Period, PersonID from TAP_Diligent " _
                                                        & " Where  TAP_Diligent.PersonID=" & R_Data("PersonID") _
                                                        & " and  TAP_Diligent.Diligent_Year ='" & (ccI1.Value).Year & "' and TAP_Diligent.Diligent_Month ='" & Mmonth & "' and  TAP_Diligent.Diligent_Period ='" & Replace(cbI1.Text, "'", "''") & "'  " _
                                                        & " group by Diligent_Year,Diligent_Month,Diligent_Period, PersonID"


            da_Table.GetDataset(ds_Table, sqlStr, "DataSumSpecial2", False)

            ' Guards against that empty result. A person with no matching entry gets no 3070 row,
            ' even when S1.Checked is 0.
            If ds_Table.Tables.Item("DataSumSpecial2").Rows.Count = 1 Then
                If (Val(ds_Table.Tables.Item("DataSumSpecial2").Rows(0)("SumB_Diligent") & "") > 0 Or S1.Checked = 0) Then   '--เบี้ยขยัน

                    RR_NUM = 3070
                    r_IDCard = ds_Table.Tables.Item("Export").NewRow()
                    r_IDCard("Employee ID") = R_Data("PersonCode") & ""
                    r_IDCard("Start Date") = Format(DateExport.Value, "dd.MM.yyyy")
                    r_IDCard("End Date") = Format(DateExport.Value, "dd.MM.yyyy")
                    r_IDCard("Wage Type") = RR_NUM & ""
                    r_IDCard("Wage Type Amount for Payments") = Val(ds_Table.Tables.Item("DataSumSpecial2").Rows(0)("SumB_Diligent") & "")
                    r_IDCard("Curreny Key") = "THB"

                    ds_Table.Tables.Item("Export").Rows.Add(r_IDCard)
                End If
            End If

            Try
                ds_Table.Tables.Item("food").Clear()
            Catch ex As Exception

            End Try


            ' The food sum covers only days whose ShiftCode is in the configured Shift1 list built
            ' in col_j1.
            sqlStr = "select sum(TAM_TimeDay.Day_Food )as sumDay_Food   from TAM_TimeDay " _
                                 & " Where  TAM_TimeDay.PersonID=" & R_Data("PersonID") _
                                 & "  and  ( TAM_TimeDay.WorkDay between '" & ConvertDate(ccb_D1.Value) & "'   and '" & ConvertDate(ccb_D2.Value) _
                                 & "'   )   and  TAM_TimeDay.ShiftCode   in " & col_j1

            da_Table.GetDataset(ds_Table, sqlStr, "food", False)
            If (Val(ds_Table.Tables.Item("food").Rows(0)("sumDay_Food") & "") > 0 Or S1.Checked = 0) Then


                RR_NUM = 3020
                r_IDCard = ds_Table.Tables.Item("Export").NewRow()
                r_IDCard("Employee ID") = R_Data("PersonCode") & ""
                r_IDCard("Start Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("End Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("Wage Type") = RR_NUM & ""
                r_IDCard("Wage Type Amount for Payments") = Val(ds_Table.Tables.Item("food").Rows(0)("sumDay_Food") & "")
                r_IDCard("Curreny Key") = "THB"

                ds_Table.Tables.Item("Export").Rows.Add(r_IDCard)

            End If

            '//////////////End  food 
            Wload(1) = Wload(1) + 1
            ' Progress is a percentage of processed persons; for example 3 of 8 gives Int(37.5) =
            ' 37. Once BarValue reaches BarMax, only the caption is updated. Wload(0) cannot be 0
            ' here, because the loop body runs only when rows exist.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Wload(1) / Wload(0) * 100)
                XtraProgressBar1.TextBegin = R_Data("NName") & "   " & "... "

                XtraProgressBar1.BarPerformStep(False)
            Else
                XtraProgressBar1.TextBegin = R_Data("NName") & "   " & "... "
            End If

        Next

        ' Shown once after all persons are processed; the progress group boxes are hidden
        ' afterwards.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        CkTh()
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' Writes overtime rows into Export2, one per overtime column with a non-zero total, or for
    ''' every column when S1.Checked is 0. Each value is the column's sum divided by 60.
    ''' </summary>
    Sub ExportData_P2010()
        Dim R_Data, r_IDCard As DataRow
        Dim Wload(2) As Long
        Dim DateSoft1 As Date = Now
        Load_DataOption()
        CkTE()
        Wload(0) = 0 'หาผลทั้งหมด
        Wload(1) = 0
        Wload(2) = 0

        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        Wload(0) = ds_Table.Tables.Item("Person").Rows.Count
        CkTE()
        ds_Table.Tables.Item("Export").Clear()


        Dim sw As System.IO.StreamWriter

        Dim Dt As DataTable
        ' Export2 does not exist until the first run. On later runs, adding a second table with
        ' the same name throws, the Catch ignores it, and the existing table is reused.
        Try

            Dt = New DataTable
            Dt.Clear()
            Dt.TableName = "Export2"
            Dt.Columns.Add(New DataColumn("Employee ID", GetType(String)))
            Dt.Columns.Add(New DataColumn("Start Date", GetType(String)))
            Dt.Columns.Add(New DataColumn("End Date", GetType(String)))
            Dt.Columns.Add(New DataColumn("Wage Type", GetType(String)))
            Dt.Columns.Add(New DataColumn("No.of hours for remuneration info", GetType(String)))
            Dt.Columns.Add(New DataColumn("Number per Time Unit for EE Remuneration Info", GetType(String)))
            Dt.Columns.Add(New DataColumn("Time/Measurement Unit Text", GetType(String)))
            Dt.Columns.Add(New DataColumn("Wage Type Amount for Payments", GetType(String)))
            Dt.Columns.Add(New DataColumn("Currency Key", GetType(String)))
            Dt.Columns.Add(New DataColumn("Extra Pay Indicator", GetType(String)))
            Dt.Columns.Add(New DataColumn("Valuation Basis for Different Payment", GetType(String)))
            Dt.Columns.Add(New DataColumn("Pay Scale Group", GetType(String)))
            Dt.Columns.Add(New DataColumn("Pay Scale Level", GetType(String)))
            Dt.Columns.Add(New DataColumn("Position", GetType(String)))
            Dt.Columns.Add(New DataColumn("Object Type)", GetType(String)))
            Dt.Columns.Add(New DataColumn("Overtime Compensation Type", GetType(String)))
            Dt.Columns.Add(New DataColumn("Premium Number", GetType(String)))
            Dt.Columns.Add(New DataColumn("Premium Indicator", GetType(String)))
            Dt.Columns.Add(New DataColumn("External Document Number", GetType(String)))
            Dt.Columns.Add(New DataColumn("Company Code)", GetType(String)))
            Dt.Columns.Add(New DataColumn("Cost Center", GetType(String)))
            Dt.Columns.Add(New DataColumn("Work Breakdown Structure Element (WBS Element))", GetType(String)))
            Dt.Columns.Add(New DataColumn("Order Number", GetType(String)))
            ds_Table.Tables.Add(Dt)


        Catch ex As Exception

        End Try

        Try
            ' Drops the previous run's rows whether the table was just created or reused.
            ds_Table.Tables.Item("Export2").Rows.Clear()
        Catch ex As Exception

        End Try

        ' Each OT sum is paired with its converted value: F1 with CC_1, H_OT2 with CC_2, y1 with
        ' y2, y3 with y4, CC_5 with CC_6, and cc_3 with cc_4.
        Dim F1, H_OT2, CC_1, cc_3, cc_4, CC_2, CC_5, CC_6, y1, y2, y3, y4 As Double
        For Each R_Data In ds_Table.Tables.Item("Person").Rows
            r_IDCard = Nothing
            Try
                ds_Table.Tables.Item("DataSumOTH").Clear()
            Catch ex As Exception

            End Try

            ' Sums the OTH columns over the date range in one query; with no GROUP BY it returns
            ' one row, so Rows(0) is always present.
            sqlStr = "select sum(OTH2) as SumOT2,sum(OTH5) as SumOT5,sum(OTH1) as SumOT1,sum(OTH3) as SumOT3  " _
                               & ",sum(OTH6) as SumOT6  " _
                               & ",sum(OTH4) as SumOT4" _
                             & " from TAM_TimeDay " _
                             & " Where  TAM_TimeDay.PersonID=" & R_Data("PersonID") _
                             & "  and  ( TAM_TimeDay.WorkDay between '" & ConvertDate(ccb_D1.Value) & "'   and '" & ConvertDate(ccb_D2.Value) & "'   )  "

            da_Table.GetDataset(ds_Table, sqlStr, "DataSumOTH", False)
            ' The sum is divided by 60, then Format rounds it to two decimals as text, which is
            ' converted back to Double; for example 150 gives 2.5, then "2.50", then 2.5.
            F1 = Val(ds_Table.Tables.Item("DataSumOTH").Rows(0)("SumOT1") & "") '-----------OT1
            CC_1 = F1 / 60
            CC_1 = Format(CC_1, "#0.00")

            ' OTH1 maps to code 2110, OTH2 to 2080, OTH4 to 2130, OTH5 to 2100 and OTH6 to 2140.
            ' OTH3 is split by TypeOT further down.
            If Val(F1) > 0 Or S1.Checked = 0 Then
                Dim WKL_TY1 As Integer = 2110
                r_IDCard = ds_Table.Tables.Item("Export2").NewRow()
                r_IDCard("Employee ID") = R_Data("PersonCode") & ""
                r_IDCard("Start Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("End Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("Wage Type") = CStr(WKL_TY1) & ""
                r_IDCard("Number per Time Unit for EE Remuneration Info") = Val(CC_1)
                ' Every overtime row in this export carries the same unit text "1" and currency
                ' THB.
                r_IDCard("Time/Measurement Unit Text") = "1"
                r_IDCard("Currency Key") = "THB"
                ds_Table.Tables.Item("Export2").Rows.Add(r_IDCard)
            End If

            H_OT2 = Val(ds_Table.Tables.Item("DataSumOTH").Rows(0)("SumOT2") & "")
            CC_2 = H_OT2 / 60
            CC_2 = Format(CC_2, "#0.00")
            If Val(H_OT2) > 0 Or S1.Checked = 0 Then
                Dim WKL_TY2 As Integer = 2080
                r_IDCard = ds_Table.Tables.Item("Export2").NewRow()
                r_IDCard("Employee ID") = R_Data("PersonCode") & ""
                r_IDCard("Start Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("End Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("Wage Type") = CStr(WKL_TY2) & ""
                r_IDCard("Number per Time Unit for EE Remuneration Info") = Val(CC_2)
                r_IDCard("Time/Measurement Unit Text") = "1"
                r_IDCard("Currency Key") = "THB"

                ds_Table.Tables.Item("Export2").Rows.Add(r_IDCard)
            End If

            y1 = Val(ds_Table.Tables.Item("DataSumOTH").Rows(0)("SumOT4") & "")
            y2 = y1 / 60
            y2 = Format(y2, "#0.00")
            If Val(y1) > 0 Or S1.Checked = 0 Then
                Dim WKL_TY3 As Integer = 2130
                r_IDCard = ds_Table.Tables.Item("Export2").NewRow()
                r_IDCard("Employee ID") = R_Data("PersonCode") & ""
                r_IDCard("Start Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("End Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("Wage Type") = CStr(WKL_TY3) & ""
                r_IDCard("Number per Time Unit for EE Remuneration Info") = Val(y2)
                r_IDCard("Time/Measurement Unit Text") = "1"
                r_IDCard("Currency Key") = "THB"

                ds_Table.Tables.Item("Export2").Rows.Add(r_IDCard)
            End If

            y3 = Val(ds_Table.Tables.Item("DataSumOTH").Rows(0)("SumOT5") & "")
            y4 = y3 / 60
            y4 = Format(y4, "#0.00")
            If Val(y3) > 0 Or S1.Checked = 0 Then
                Dim WKL_TY4 As Integer = 2100
                r_IDCard = ds_Table.Tables.Item("Export2").NewRow()
                r_IDCard("Employee ID") = R_Data("PersonCode") & ""
                r_IDCard("Start Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("End Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("Wage Type") = CStr(WKL_TY4) & ""
                r_IDCard("Number per Time Unit for EE Remuneration Info") = Val(y4)
                r_IDCard("Time/Measurement Unit Text") = "1"
                r_IDCard("Currency Key") = "THB"

                ds_Table.Tables.Item("Export2").Rows.Add(r_IDCard)
            End If

            CC_5 = Val(ds_Table.Tables.Item("DataSumOTH").Rows(0)("SumOT6") & "")
            CC_6 = CC_5 / 60
            CC_6 = Format(CC_6, "#0.00")
            If Val(CC_5) > 0 Or S1.Checked = 0 Then
                Dim WKL_TY6 As Integer = 2140
                r_IDCard = ds_Table.Tables.Item("Export2").NewRow()
                r_IDCard("Employee ID") = R_Data("PersonCode") & ""
                r_IDCard("Start Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("End Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("Wage Type") = CStr(WKL_TY6) & ""
                r_IDCard("Number per Time Unit for EE Remuneration Info") = Val(CC_6)
                r_IDCard("Time/Measurement Unit Text") = "1"
                r_IDCard("Currency Key") = "THB"
                ds_Table.Tables.Item("Export2").Rows.Add(r_IDCard)
            End If
            '/////////////////////วันทำงานในวันหยุด
            Try
                ' The DataSumOTH table is cleared and refilled, so Rows(0) now holds the new
                ' SumOT3 result rather than the earlier sums.
                ds_Table.Tables.Item("DataSumOTH").Clear()
            Catch ex As Exception

            End Try

            ' Only days whose TypeOT is not 'N' count here, giving code 2120; the next query takes
            ' TypeOT = 'N' for code 2090. Under SQL comparison rules, days with a NULL TypeOT
            ' match neither query.
            sqlStr = "select  sum(OTH3) as SumOT3  " _
                              & " from TAM_TimeDay " _
                              & " Where  TypeOT <> 'N' and  TAM_TimeDay.PersonID=" & R_Data("PersonID") _
                              & "  and  ( TAM_TimeDay.WorkDay between '" & ConvertDate(ccb_D1.Value) & "'   and '" & ConvertDate(ccb_D2.Value) & "'   )  "


            da_Table.GetDataset(ds_Table, sqlStr, "DataSumOTH", False)
            cc_3 = Val(ds_Table.Tables.Item("DataSumOTH").Rows(0)("SumOT3") & "")
            cc_4 = cc_3 / 60
            cc_4 = Format(cc_4, "#0.00")
            If Val(cc_3) > 0 Or S1.Checked = 0 Then
                Dim WKL_TY9 As Integer = 2120
                r_IDCard = ds_Table.Tables.Item("Export2").NewRow()
                r_IDCard("Employee ID") = R_Data("PersonCode") & ""
                r_IDCard("Start Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("End Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("Wage Type") = CStr(WKL_TY9) & ""
                r_IDCard("Number per Time Unit for EE Remuneration Info") = Val(cc_4)
                r_IDCard("Time/Measurement Unit Text") = "1"
                r_IDCard("Currency Key") = "THB"
                ds_Table.Tables.Item("Export2").Rows.Add(r_IDCard)

            End If
            '//////////////////////วันหยุดบริษัท //////////////////////////////
            Try
                ds_Table.Tables.Item("DataSumOTH").Clear()
            Catch ex As Exception

            End Try

            ' Same sum as above, restricted to TypeOT = 'N'; the earlier DataSumOTH rows are
            ' cleared first so that Rows(0) is this result.
            sqlStr = "select  sum(OTH3) as SumOT3  " _
                            & " from TAM_TimeDay " _
                            & " Where  TypeOT = 'N' and  TAM_TimeDay.PersonID=" & R_Data("PersonID") _
                            & "  and  ( TAM_TimeDay.WorkDay between '" & ConvertDate(ccb_D1.Value) & "'   and '" & ConvertDate(ccb_D2.Value) & "'   )  "

            da_Table.GetDataset(ds_Table, sqlStr, "DataSumOTH", False)
            cc_3 = Val(ds_Table.Tables.Item("DataSumOTH").Rows(0)("SumOT3") & "")
            cc_4 = cc_3 / 60
            cc_4 = Format(cc_4, "#0.00")
            If Val(cc_3) > 0 Or S1.Checked = 0 Then
                Dim WKL_TY8 As Integer = 2090
                r_IDCard = ds_Table.Tables.Item("Export2").NewRow()
                r_IDCard("Employee ID") = R_Data("PersonCode") & ""
                r_IDCard("Start Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("End Date") = Format(DateExport.Value, "dd.MM.yyyy")
                r_IDCard("Wage Type") = CStr(WKL_TY8) & ""
                r_IDCard("Number per Time Unit for EE Remuneration Info") = Val(cc_4)
                r_IDCard("Time/Measurement Unit Text") = "1"
                r_IDCard("Currency Key") = "THB"
                ds_Table.Tables.Item("Export2").Rows.Add(r_IDCard)
            End If
            ' Same percentage progress as the other exports, counting processed persons against
            ' the Person row count.
            Wload(1) = Wload(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Wload(1) / Wload(0) * 100)
                XtraProgressBar1.TextBegin = R_Data("NName") & "   " & "... "
                XtraProgressBar1.BarPerformStep(False)
            Else
                XtraProgressBar1.TextBegin = R_Data("NName") & "   " & "... "
            End If
        Next

        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        CkTh()
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' Writes one Export3 row for each day and each of 17 leave or absence columns whose value is
    ''' non-zero. Unlike the other exports, zero values are never written, regardless of S1.
    ''' </summary>
    Sub ExportData_P2001()
        Dim R_Data, r_IDCard As DataRow
        Dim TimeWorkNumber As Integer
        Dim ck1, cn, ct, ct1 As Double
        Dim i As Integer
        Dim Wload(2) As Long
        Dim DateSoft1 As Date = Now
        Load_DataOption()
        CkTE()
        Wload(0) = 0 'หาผลทั้งหมด
        Wload(1) = 0
        Wload(2) = 0

        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        Wload(0) = ds_Table.Tables.Item("Person").Rows.Count
        CkTE()
        '//////////////////ค้นหาวันลา   
        ds_Table.Tables.Item("Export").Clear()


        Dim sw As System.IO.StreamWriter

        Dim Dt As DataTable
        ' Export3 is created on the first run only; on later runs the duplicate-name exception is
        ' ignored and the existing table is cleared just below.
        Try
            Dt = New DataTable
            Dt.TableName = "Export3"
            Dt.Columns.Add(New DataColumn("Employee ID", GetType(String)))
            Dt.Columns.Add(New DataColumn("Start Date", GetType(String)))
            Dt.Columns.Add(New DataColumn("End Date", GetType(String)))
            Dt.Columns.Add(New DataColumn("Attendance or Absence Type", GetType(String)))
            Dt.Columns.Add(New DataColumn("Start Time", GetType(String)))
            Dt.Columns.Add(New DataColumn("End Time", GetType(String)))
            Dt.Columns.Add(New DataColumn("Absence hours", GetType(String)))
            Dt.Columns.Add(New DataColumn("Confinement Number", GetType(String)))
            ds_Table.Tables.Add(Dt)
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables.Item("Export3").Rows.Clear()
        Catch ex As Exception

        End Try


        ' Maps the loop index i (1 to 17) to the code written for column S1 to S17; index 0 is
        ' never read. Indices 16 and 17 share code 2920 and also receive start and end times.
        Dim AbsType() As Integer
        ReDim AbsType(17)
        AbsType(1) = 1000
        AbsType(2) = 1100
        AbsType(3) = 2000
        AbsType(4) = 2001
        AbsType(5) = 2002
        AbsType(6) = 2010
        AbsType(7) = 2025
        AbsType(8) = 2032
        AbsType(9) = 2060
        AbsType(10) = 2061
        AbsType(11) = 2065
        AbsType(12) = 2200
        AbsType(13) = 2301
        AbsType(14) = 2911
        AbsType(15) = 2902
        AbsType(16) = 2920
        AbsType(17) = 2920

        For Each R_Data In ds_Table.Tables.Item("Person").Rows
            '////////////////////จำนวนชั่วโมงต่อวัน
            TimeWorkNumber = 0
            ' The daily divisor depends on TypeProcessSalary: LoginTime.HP_M is used for "M",
            ' LoginTime.HP_D for any other value.
            If R_Data("TypeProcessSalary") = "M" Then
                TimeWorkNumber = LoginTime.HP_M
            Else
                TimeWorkNumber = LoginTime.HP_D
            End If

            Try
                ds_Table.Tables.Item("DataLeave").Clear()
            Catch ex As Exception

            End Try

            'อ้างอิงจากค่าลาโดยตรง
            sqlStr = "select WorkDay,STin,STout,TimeIn,Timeout, (LeaveI1+LeaveD1) as S1, " _
                                               & " (LeaveI2+LeaveD2) as S2, " _
                                               & " (LeaveI3+LeaveD3) as S3, " _
                                               & " (LeaveI4+LeaveD4) as S4, " _
                                               & " (LeaveI5+LeaveD5) as S5, " _
                                               & " (LeaveI6+LeaveD6) as S6, " _
                                               & " (LeaveI7+LeaveD7) as S7, " _
                                               & " (LeaveI8+LeaveD8) as S8, " _
                                               & " (LeaveI9+LeaveD9) as S9, " _
                                               & " (LeaveI10+LeaveD10) as S10, " _
                                               & " (LeaveI11+LeaveD11) as S11, " _
                                               & " (LeaveI12+LeaveD12) as S12, " _
                                               & " (LeaveI13+LeaveD13) as S13, " _
                                               & " (LeaveI14+LeaveD14) as S14 ," _
                                               & " (C_DayAbs_D) as S15  ," _
                                               & " Late_TimeIn  as S16 ,Beforce_TimeOut as S17 "

            ' The query returns one row per day in the range, ordered by WorkDay. S1 to S14 each
            ' add a LeaveI and LeaveD pair, S15 is C_DayAbs_D, S16 is Late_TimeIn and S17 is
            ' Beforce_TimeOut, together with the scheduled and actual in and out times.
            sqlStr += " from TAM_TimeDay " _
                              & " Where  TAM_TimeDay.PersonID=" & R_Data("PersonID") _
                              & "  and  ( TAM_TimeDay.WorkDay between '" & ConvertDate(ccb_D1.Value) & "'   and '" & ConvertDate(ccb_D2.Value) & "'   )  " _
                              & " Order by WorkDay "

            da_Table.GetDataset(ds_Table, sqlStr, "DataLeave", False)

            ' Inner loops run over each day row and then over each of the 17 S columns.
            For Each R_Leave As DataRow In ds_Table.Tables.Item("DataLeave").Rows
                ck1 = 0
                ct = 0
                cn = 0
                ct1 = 0
                For i = 1 To 17
                    ' A new row is created for every column, but it is added only when its value
                    ' is non-zero; the rest are never attached to the table.
                    r_IDCard = ds_Table.Tables.Item("Export3").NewRow()
                    ck1 = Val(CStr(R_Leave("S" & i) & ""))
                    ' Absence hours are the value divided by 60, kept to nine decimals; for
                    ' example 90 gives 1.5.
                    ct = ck1 / 60
                    ct = Format(ct, "#0.000000000")
                    ' Values under half of TimeWorkNumber are kept as they are, otherwise they
                    ' become a fraction of TimeWorkNumber. With TimeWorkNumber 480, a value of 100
                    ' gives cn = 100, and 240 gives cn = 0.5.
                    If ck1 < TimeWorkNumber / 2 Then
                        cn = ck1
                        ct1 = Format(ct1, "#0.000000000")
                    Else
                        cn = ck1 / TimeWorkNumber ' จำนวนวัน
                    End If
                    ' The non-zero check uses the hours value, so an empty or NULL column (Val
                    ' gives 0) produces no row.
                    If Val(ct & "") <> 0 Then
                        r_IDCard("Employee ID") = R_Data("PersonCode") & ""
                        r_IDCard("Start Date") = Format(R_Leave("WorkDay"), "dd.MM.yyyy")
                        r_IDCard("End Date") = Format(R_Leave("WorkDay"), "dd.MM.yyyy")
                        r_IDCard("Attendance or Absence Type") = CStr(AbsType(i)) & ""
                        r_IDCard("Absence hours") = CStr(ct) & ""
                        r_IDCard("Confinement Number") = CStr(cn) & ""
                        ' For column 16 the time span runs from the scheduled STin to the actual
                        ' TimeIn as HH:mm; if formatting TimeIn throws, End Time falls back to
                        ' "00:00".
                        If AbsType(i) = 2920 And i = 16 Then
                            r_IDCard("Start Time") = R_Leave("STin") & ""
                            Try
                                r_IDCard("End Time") = Format(R_Leave("TimeIn"), "HH:mm") & ""
                            Catch ex As Exception
                                r_IDCard("End Time") = "00:00"
                            End Try
                        End If

                        ' For column 17 the span runs from the actual Timeout to the scheduled
                        ' STout; this Format call has no fallback.
                        If AbsType(i) = 2920 And i = 17 Then
                            r_IDCard("Start Time") = Format(R_Leave("Timeout"), "HH:mm") & ""
                            r_IDCard("End Time") = R_Leave("STout") & ""
                        End If

                        ds_Table.Tables.Item("Export3").Rows.Add(r_IDCard)
                    End If
                Next
            Next

            ' Progress counts persons, not day rows, so the bar moves once per person.
            Wload(1) = Wload(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Wload(1) / Wload(0) * 100)
                XtraProgressBar1.TextBegin = R_Data("NName") & "   " & "... "

                XtraProgressBar1.BarPerformStep(False)
            Else
                XtraProgressBar1.TextBegin = R_Data("NName") & "   " & "... "
            End If


        Next
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        CkTh()
        xgp1.Visible = False
        xgp2.Visible = False

    End Sub

    ''' <summary>
    ''' Opens the export form with a copy of the table that belongs to the selected export type.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Export2 and Export3 exist only after their builder has run at least once, so the handler
        ' exits until then; Export always exists because the form's Load creates it.
        If cmb_Export.SelectedIndex = 1 AndAlso ds_Table.Tables("Export2") Is Nothing Then Exit Sub
        If cmb_Export.SelectedIndex = 2 AndAlso ds_Table.Tables("Export3") Is Nothing Then Exit Sub
        Dim frm As New frmExportProcess

        Select Case cmb_Export.SelectedIndex
            Case 0
                ' Copy gives the export form its own table, so later rebuilds here do not change
                ' what it received.
                frm.ds_.Tables.Add(ds_Table.Tables("Export").Copy)

            Case 1
                frm.ds_.Tables.Add(ds_Table.Tables("Export2").Copy)

            Case 2
                frm.ds_.Tables.Add(ds_Table.Tables("Export3").Copy)

        End Select

        ' The export form also receives the grid itself and two text values: the fixed "Export
        ' Excel" and this form's Name.
        frm.gdxExport = gexPerson
        frm.Old_DaTA_ = "Export Excel"
        frm.New_DaTA_ = Me.Name
        ' ShowDialog blocks until the export form closes, after which it is disposed.
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Sets defaults and creates the Export table once per form instance; ExportData_P0015 assumes
    ''' this table already exists.
    ''' </summary>
    Private Sub frmExportBratazo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccb_D1.Value = Now
        ccb_D2.Value = Now
        ccI1.Text = Today.Year
        DateExport.Value = Now
        cmbMonthI1.SelectedItem = 0
        ' Month and period texts are cleared, so the amounts export stays blocked until the user
        ' picks both.
        cmbMonthI1.Text = ""
        cbI1.Text = ""
        Mmonth = cmbMonthI1.SelectedItem
        ' These column names must match the strings ExportData_P0015 assigns (including "Curreny
        ' Key"), or setting the row value throws.
        Dim Dt As New DataTable
        Dt.TableName = "Export"
        Dt.Columns.Add(New DataColumn("Employee ID", GetType(String)))
        Dt.Columns.Add(New DataColumn("Start Date", GetType(String)))
        Dt.Columns.Add(New DataColumn("End Date", GetType(String)))
        Dt.Columns.Add(New DataColumn("Wage Type", GetType(String)))
        Dt.Columns.Add(New DataColumn("Wage Type Amount for Payments", GetType(String)))
        Dt.Columns.Add(New DataColumn("Curreny Key", GetType(String)))
        Dt.Columns.Add(New DataColumn("Number", GetType(String)))
        Dt.Columns.Add(New DataColumn("Time/Measurement Unit Text", GetType(String)))
        Dt.Columns.Add(New DataColumn("Accounting period-default date of origin", GetType(String)))
        Dt.Columns.Add(New DataColumn("Accounting year-default date of origin", GetType(String)))
        Dt.Columns.Add(New DataColumn("Assignment Number", GetType(String)))
        Dt.Columns.Add(New DataColumn("Reason for Changing Master Data", GetType(String)))
        Dt.Columns.Add(New DataColumn("Company Code", GetType(String)))
        Dt.Columns.Add(New DataColumn("Cost Center", GetType(String)))
        Dt.Columns.Add(New DataColumn("Work Breakdown Structure Element (WBS Element)", GetType(String)))
        Dt.Columns.Add(New DataColumn("Order Number", GetType(String)))

        ' Added once here; builders only clear its rows and never add it again.
        ds_Table.Tables.Add(Dt)
    End Sub

    ''' <summary>
    ''' The Group_2 box and Button9 are shown only for the amounts export (index 0) and hidden for
    ''' the other two.
    ''' </summary>
    Private Sub cmb_Export_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Export.DropDownClosed
        Button9.Visible = False
        Select Case cmb_Export.SelectedIndex

            Case 0

                Group_2.Visible = True

                Button9.Visible = True
            Case 1

                Group_2.Visible = False
            Case 2

                Group_2.Visible = False
        End Select
    End Sub

    Private Sub MccMonthI1_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Stores the one-based month as text; index 0 gives "1".
        KeMonth = Trim(cmbMonthI1.SelectedIndex + 1)
    End Sub

    Private Sub group_1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles group_1.Enter

    End Sub

    ''' <summary>
    ''' Opens frmsetSpecialBranelin as a modal dialog.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As New frmsetSpecialBranelin
        frm.ShowDialog()
    End Sub

    Private Sub cmb_Export_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Export.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Opens frmSetUpExportCalrivel as a modal dialog; the button is visible only for the amounts
    ''' export.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim frm As New frmSetUpExportCalrivel
        frm.ShowDialog()
        Exit Sub
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
