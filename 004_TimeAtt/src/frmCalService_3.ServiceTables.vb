' Builds the in-memory tables that hold a month of service figures, sets up the day columns of the
' two Janus grids, and then seeds the branch table from the database. CrateTable adds Service,
' ServicePerson and ServiceBranch to the form's shared ds_Table. In the same per-day loops it
' creates or relabels the D and B columns of grd_Detail and grdBranch for the year in ccmYear and
' the month in mccMonth. LoadTAP_ConfigServiceBrilanix queries the branch configuration for that
' same year and month and writes two zeroed rows per result into ServiceBranch, so CrateTable has
' to run first. Both methods work on the first table of each grid and on ds_Table as it stands
' between calls.
Imports Janus.Windows.GridEX

Partial Public Class frmCalService_3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the three tables is built in its own Try block, so a failure in one, such as
    ''' ds_Table already holding a table of that name on a repeat call, still lets the next one be
    ''' attempted. For each day idx, Service and ServiceBranch get a D and a B column, and Service
    ''' also gets a CkService column, all typed Double.
    ''' </summary>
    Public Sub CrateTable()
        Dim rowTb As DataRow


        Dim dt_Service As DataTable

        Dim idx As Integer
        Try

            dt_Service = New DataTable
            dt_Service.TableName = "Service"
            dt_Service.Columns.Add(New DataColumn("PersonId", GetType(System.Decimal)))
            dt_Service.Columns.Add(New DataColumn("CompanyId", GetType(System.Decimal)))
            dt_Service.Columns.Add(New DataColumn("PersonCode", GetType(System.String)))
            dt_Service.Columns.Add(New DataColumn("Name_Surname", GetType(System.String)))

            dt_Service.Columns.Add(New DataColumn("Cmb1NameT", GetType(System.String)))
            dt_Service.Columns.Add(New DataColumn("Cmb2NameT", GetType(System.String)))
            dt_Service.Columns.Add(New DataColumn("Cmb3NameT", GetType(System.String)))
            dt_Service.Columns.Add(New DataColumn("Cmb4NameT", GetType(System.String)))
            dt_Service.Columns.Add(New DataColumn("Cmb5NameT", GetType(System.String)))
            dt_Service.Columns.Add(New DataColumn("Cmb6NameT", GetType(System.String)))

            dt_Service.Columns.Add(New DataColumn("EmpTypeNameT", GetType(System.String)))
            dt_Service.Columns.Add(New DataColumn("LevelT", GetType(System.String)))

            dt_Service.Columns.Add(New DataColumn("JG", GetType(System.String)))

            dt_Service.Columns.Add(New DataColumn("GroupID", GetType(System.Int32)))
            dt_Service.Columns.Add(New DataColumn("Y_", GetType(System.Int32)))
            dt_Service.Columns.Add(New DataColumn("M_", GetType(System.Int32)))
            ' CMBID and CMBName use the same names as in ServiceBranch, where
            ' LoadTAP_ConfigServiceBrilanix fills them from Cmb4ID and Cmb4NameT.
            dt_Service.Columns.Add(New DataColumn("CMBID", GetType(System.Decimal)))
            dt_Service.Columns.Add(New DataColumn("CMBName", GetType(System.String)))
            dt_Service.Columns.Add(New DataColumn("TotalBudgetLorbetor", GetType(System.Double)))

            ' Days always run 1 to 31 whatever the month, so the data table has the full set of
            ' day columns; only the grid captions and visibility depend on the month chosen.
            For idx = 1 To 31


                dt_Service.Columns.Add(New DataColumn("D" & idx, GetType(System.Double)))
                dt_Service.Columns.Add(New DataColumn("B" & idx, GetType(System.Double)))
                ' CkService columns exist only in the data table; this loop gives them no grid
                ' column.
                dt_Service.Columns.Add(New DataColumn("CkService" & idx, GetType(System.Double)))


                Dim dtDate As DateTime
                Try
                    ' New DateTime throws when idx is past the last day of the month, which sends
                    ' control to the outer Catch that hides that day. In a 30-day month only idx
                    ' 31 throws; in February of a non-leap year idx 29, 30 and 31 all do.
                    dtDate = New DateTime(ccmYear.Value.Year, mccMonth.Value, idx)
                    Try
                        ' Reading the column by key serves as an existence test: when the grid has
                        ' no column with that key the access throws, and the inner Catch adds a
                        ' new column, binds it to the data column of the same name and formats it.
                        If grd_Detail.Tables(0).Columns("D" & idx).Key <> "D" & idx Then

                        End If
                        ' The caption is the day, the abbreviated month name and the year, for
                        ' example day 5 reads 05/ then the month abbreviation then the year; the
                        ' month text follows the current culture.
                        grd_Detail.Tables(0).Columns("D" & idx).Caption = Format(dtDate, "dd/MMM/yyyy")
                        ' Days 29 to 31 are shown again when the month has them. The other days
                        ' keep the visibility the user chose for them.
                        If idx > 28 Then grd_Detail.Tables(0).Columns("D" & idx).Visible = True
                    Catch ex As Exception

                        ' A width of 80 and right alignment suit the numeric day values, and the
                        ' Sum aggregate gives each day a total in the grid's total row.
                        grd_Detail.Tables(0).Columns.Add("D" & idx)
                        grd_Detail.Tables(0).Columns("D" & idx).Caption = Format(dtDate, "dd/MMM/yyyy")
                        grd_Detail.Tables(0).Columns("D" & idx).DataMember = "D" & idx
                        grd_Detail.Tables(0).Columns("D" & idx).Width = 80
                        grd_Detail.Tables(0).Columns("D" & idx).TextAlignment = TextAlignment.Far

                        grd_Detail.Tables(0).Columns("D" & idx).AggregateFunction = AggregateFunction.Sum

                    End Try
                    Try
                        If grd_Detail.Tables(0).Columns("B" & idx).Key <> "B" & idx Then

                        End If
                        ' B is not a date format specifier, so it stays literal and the two-digit
                        ' day goes inside the parentheses: day 7 reads B(07).
                        grd_Detail.Tables(0).Columns("B" & idx).Caption = Format(dtDate, "B(dd)")
                        If idx > 28 Then grd_Detail.Tables(0).Columns("B" & idx).Visible = True
                    Catch ex As Exception

                        grd_Detail.Tables(0).Columns.Add("B" & idx)
                        grd_Detail.Tables(0).Columns("B" & idx).Caption = Format(dtDate, "B(dd)")

                        grd_Detail.Tables(0).Columns("B" & idx).DataMember = "B" & idx
                        grd_Detail.Tables(0).Columns("B" & idx).Width = 50
                        grd_Detail.Tables(0).Columns("B" & idx).TextAlignment = TextAlignment.Far
                        ' The Lavender background and the narrower width of 50 set each B column
                        ' apart from the D column of the same day.
                        grd_Detail.Tables(0).Columns("B" & idx).CellStyle.BackColor = Color.Lavender
                        grd_Detail.Tables(0).Columns("B" & idx).AggregateFunction = AggregateFunction.Sum

                    End Try

                Catch ex As Exception
                    ' For a day the month lacks, the same create-or-update steps run, but both
                    ' columns end up hidden, whether they already existed or were just added.
                    Try
                        If grd_Detail.Tables(0).Columns("D" & idx).Key <> "D" & idx Then

                        End If
                        grd_Detail.Tables(0).Columns("D" & idx).Caption = Format(dtDate, "dd/MMM/yyyy")
                        grd_Detail.Tables(0).Columns("D" & idx).Visible = False
                    Catch ex1 As Exception

                        grd_Detail.Tables(0).Columns.Add("D" & idx)
                        grd_Detail.Tables(0).Columns("D" & idx).Caption = Format(dtDate, "dd/MMM/yyyy")
                        grd_Detail.Tables(0).Columns("D" & idx).DataMember = "D" & idx
                        grd_Detail.Tables(0).Columns("D" & idx).Width = 80
                        grd_Detail.Tables(0).Columns("D" & idx).TextAlignment = TextAlignment.Far
                        grd_Detail.Tables(0).Columns("D" & idx).Visible = False
                        grd_Detail.Tables(0).Columns("D" & idx).AggregateFunction = AggregateFunction.Sum

                    End Try
                    Try
                        If grd_Detail.Tables(0).Columns("B" & idx).Key <> "B" & idx Then

                        End If
                        grd_Detail.Tables(0).Columns("B" & idx).Caption = Format(dtDate, "B(dd)")
                        grd_Detail.Tables(0).Columns("B" & idx).Visible = False
                    Catch ex1 As Exception

                        grd_Detail.Tables(0).Columns.Add("B" & idx)
                        grd_Detail.Tables(0).Columns("B" & idx).Caption = Format(dtDate, "B(dd)")

                        grd_Detail.Tables(0).Columns("B" & idx).DataMember = "B" & idx
                        grd_Detail.Tables(0).Columns("B" & idx).Width = 50
                        grd_Detail.Tables(0).Columns("B" & idx).TextAlignment = TextAlignment.Far
                        grd_Detail.Tables(0).Columns("B" & idx).CellStyle.BackColor = Color.Lavender
                        grd_Detail.Tables(0).Columns("B" & idx).Visible = False

                        grd_Detail.Tables(0).Columns("B" & idx).AggregateFunction = AggregateFunction.Sum

                    End Try

                End Try


            Next


            ' The grid work happens before this Add, so captions and visibility are refreshed even
            ' when Add throws because ds_Table already holds a table named Service; the empty
            ' Catch then discards that error.
            ds_Table.Tables.Add(dt_Service)
        Catch

        End Try
        '--------------------------
        Try
            ' ServicePerson carries the person columns of Service with no day columns; PersonId
            ' and GroupID are Double here, while Service types them as Decimal and Int32.
            Dim dt_ServicePerson As DataTable

            dt_ServicePerson = New DataTable
            dt_ServicePerson.TableName = "ServicePerson"
            dt_ServicePerson.Columns.Add(New DataColumn("CompanyId", GetType(System.Decimal)))
            dt_ServicePerson.Columns.Add(New DataColumn("Y_", GetType(System.Int32)))
            dt_ServicePerson.Columns.Add(New DataColumn("M_", GetType(System.Int32)))
            dt_ServicePerson.Columns.Add(New DataColumn("PersonId", GetType(System.Double)))
            dt_ServicePerson.Columns.Add(New DataColumn("PersonCode", GetType(System.String)))
            dt_ServicePerson.Columns.Add(New DataColumn("Name_Surname", GetType(System.String)))
            dt_ServicePerson.Columns.Add(New DataColumn("Cmb1NameT", GetType(System.String)))
            dt_ServicePerson.Columns.Add(New DataColumn("Cmb2NameT", GetType(System.String)))
            dt_ServicePerson.Columns.Add(New DataColumn("Cmb3NameT", GetType(System.String)))
            dt_ServicePerson.Columns.Add(New DataColumn("Cmb4NameT", GetType(System.String)))
            dt_ServicePerson.Columns.Add(New DataColumn("Cmb5NameT", GetType(System.String)))
            dt_ServicePerson.Columns.Add(New DataColumn("Cmb6NameT", GetType(System.String)))

            dt_ServicePerson.Columns.Add(New DataColumn("EmpTypeNameT", GetType(System.String)))
            dt_ServicePerson.Columns.Add(New DataColumn("LevelT", GetType(System.String)))

            dt_ServicePerson.Columns.Add(New DataColumn("JG", GetType(System.String)))
            dt_ServicePerson.Columns.Add(New DataColumn("GroupID", GetType(System.Double)))
            dt_ServicePerson.Columns.Add(New DataColumn("TotalBudgetLorbetor", GetType(System.Double)))

            ' As with Service, a second call leaves any existing ServicePerson table in place
            ' because the failed Add is caught.
            ds_Table.Tables.Add(dt_ServicePerson)
        Catch

        End Try
        '--------------------------
        Dim dt_ServiceBranch As DataTable
        ' ServiceBranch is the table LoadTAP_ConfigServiceBrilanix fills, and it must exist with
        ' every D1 to D31 and B1 to B31 column before that method runs, because that method writes
        ' each of them.
        Try
            dt_ServiceBranch = New DataTable
            dt_ServiceBranch.TableName = "ServiceBranch"

            dt_ServiceBranch.Columns.Add(New DataColumn("Y_", GetType(System.Int32)))
            dt_ServiceBranch.Columns.Add(New DataColumn("M_", GetType(System.Int32)))

            dt_ServiceBranch.Columns.Add(New DataColumn("CompanyId", GetType(System.Decimal)))
            dt_ServiceBranch.Columns.Add(New DataColumn("CMBID", GetType(System.Decimal)))
            dt_ServiceBranch.Columns.Add(New DataColumn("CMBName", GetType(System.String)))
            dt_ServiceBranch.Columns.Add(New DataColumn("GroupID", GetType(System.Int32)))
            dt_ServiceBranch.Columns.Add(New DataColumn("GroupName", GetType(System.String)))

            ' TotalBudget is filled from a group commission column by
            ' LoadTAP_ConfigServiceBrilanix, while TotalDay is not set there and stays DBNull.
            dt_ServiceBranch.Columns.Add(New DataColumn("TotalBudget", GetType(System.Double)))
            dt_ServiceBranch.Columns.Add(New DataColumn("TotalDay", GetType(System.Double)))
            dt_ServiceBranch.Columns.Add(New DataColumn("DayLorbetor", GetType(System.Double)))
            dt_ServiceBranch.Columns.Add(New DataColumn("TotalBudgetLorbetor", GetType(System.Double)))

            For idx = 1 To 31


                dt_ServiceBranch.Columns.Add(New DataColumn("D" & idx, GetType(System.Double)))
                dt_ServiceBranch.Columns.Add(New DataColumn("B" & idx, GetType(System.Double)))


                Dim dtDate As DateTime
                Try
                    dtDate = New DateTime(ccmYear.Value.Year, mccMonth.Value, idx)
                    Try
                        If grdBranch.Tables(0).Columns("D" & idx).Key <> "D" & idx Then

                        End If
                        grdBranch.Tables(0).Columns("D" & idx).Caption = Format(dtDate, "dd/MMM/yyyy")
                        ' Unlike grd_Detail, grdBranch makes every valid day visible again, days 1
                        ' to 28 included.
                        grdBranch.Tables(0).Columns("D" & idx).Visible = True
                    Catch ex As Exception

                        grdBranch.Tables(0).Columns.Add("D" & idx)
                        grdBranch.Tables(0).Columns("D" & idx).Caption = Format(dtDate, "dd/MMM/yyyy")
                        grdBranch.Tables(0).Columns("D" & idx).DataMember = "D" & idx
                        grdBranch.Tables(0).Columns("D" & idx).Width = 80
                        grdBranch.Tables(0).Columns("D" & idx).TextAlignment = TextAlignment.Far

                        grdBranch.Tables(0).Columns("D" & idx).AggregateFunction = AggregateFunction.Sum
                        ' In the branch grid the D columns are shown as check boxes, although
                        ' their data column holds Double values.
                        grdBranch.Tables(0).Columns("D" & idx).ColumnType = ColumnType.CheckBox

                    End Try
                    Try
                        If grdBranch.Tables(0).Columns("B" & idx).Key <> "B" & idx Then

                        End If
                        grdBranch.Tables(0).Columns("B" & idx).Caption = Format(dtDate, "B(dd)")
                        grdBranch.Tables(0).Columns("B" & idx).Visible = True
                    Catch ex As Exception

                        grdBranch.Tables(0).Columns.Add("B" & idx)
                        grdBranch.Tables(0).Columns("B" & idx).Caption = Format(dtDate, "B(dd)")

                        grdBranch.Tables(0).Columns("B" & idx).DataMember = "B" & idx
                        grdBranch.Tables(0).Columns("B" & idx).Width = 50
                        grdBranch.Tables(0).Columns("B" & idx).TextAlignment = TextAlignment.Far
                        grdBranch.Tables(0).Columns("B" & idx).CellStyle.BackColor = Color.Lavender
                        grdBranch.Tables(0).Columns("B" & idx).AggregateFunction = AggregateFunction.Sum

                    End Try

                Catch ex As Exception
                    ' Same hiding path as for grd_Detail: for days the month lacks, the D and B
                    ' columns of grdBranch are created if needed and left invisible.
                    Try
                        If grdBranch.Tables(0).Columns("D" & idx).Key <> "D" & idx Then

                        End If
                        grdBranch.Tables(0).Columns("D" & idx).Caption = Format(dtDate, "dd/MMM/yyyy")
                        grdBranch.Tables(0).Columns("D" & idx).Visible = False
                    Catch ex1 As Exception

                        grdBranch.Tables(0).Columns.Add("D" & idx)
                        grdBranch.Tables(0).Columns("D" & idx).Caption = Format(dtDate, "dd/MMM/yyyy")
                        grdBranch.Tables(0).Columns("D" & idx).DataMember = "D" & idx
                        grdBranch.Tables(0).Columns("D" & idx).Width = 80
                        grdBranch.Tables(0).Columns("D" & idx).TextAlignment = TextAlignment.Far
                        grdBranch.Tables(0).Columns("D" & idx).Visible = False
                        grdBranch.Tables(0).Columns("D" & idx).AggregateFunction = AggregateFunction.Sum
                        grdBranch.Tables(0).Columns("D" & idx).ColumnType = ColumnType.CheckBox

                    End Try
                    Try
                        If grdBranch.Tables(0).Columns("B" & idx).Key <> "B" & idx Then

                        End If
                        grdBranch.Tables(0).Columns("B" & idx).Caption = Format(dtDate, "B(dd)")
                        grdBranch.Tables(0).Columns("B" & idx).Visible = False
                    Catch ex1 As Exception

                        grdBranch.Tables(0).Columns.Add("B" & idx)
                        grdBranch.Tables(0).Columns("B" & idx).Caption = Format(dtDate, "B(dd)")

                        grdBranch.Tables(0).Columns("B" & idx).DataMember = "B" & idx
                        grdBranch.Tables(0).Columns("B" & idx).Width = 50
                        grdBranch.Tables(0).Columns("B" & idx).TextAlignment = TextAlignment.Far
                        grdBranch.Tables(0).Columns("B" & idx).CellStyle.BackColor = Color.Lavender
                        grdBranch.Tables(0).Columns("B" & idx).Visible = False

                        grdBranch.Tables(0).Columns("B" & idx).AggregateFunction = AggregateFunction.Sum

                    End Try

                End Try


            Next

            ' A repeat call fails here in the same way as for Service, and the grdBranch columns
            ' have already been refreshed by then.
            ds_Table.Tables.Add(dt_ServiceBranch)
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds ServiceBranch from the branch configuration of the selected year and month. Both
    ''' the cached config table and ServiceBranch are cleared first, so repeated calls do not pile
    ''' up rows.
    ''' </summary>
    Public Sub LoadTAP_ConfigServiceBrilanix()
        Dim rowTb As DataRow
        Dim idx As Integer

        Try
            ' On the first call ds_Table has no TAP_ConfigServiceBrilanix table yet, so the lookup
            ' returns Nothing and Clear throws; the Catch lets the load go ahead.
            ds_Table.Tables("TAP_ConfigServiceBrilanix").Clear()
        Catch ex As Exception

        End Try
        ' The year and month are integers concatenated straight into the SQL text. Id_Company is
        ' fixed at 0, which matches the CompanyId of 0 written to each row below.
        sqlStr = " SELECT  PNM_Cmb4.Cmb4ID, PNM_Cmb4.Cmb4Code,  PNM_Cmb4.Cmb4NameT, " _
                         & " TAP_ConfigServiceBrilanix.* FROM  PNM_Cmb4 LEFT OUTER JOIN  " _
                         & " TAP_ConfigServiceBrilanix ON PNM_Cmb4.Cmb4ID =   TAP_ConfigServiceBrilanix.CMID " _
                         & " Where Id_Company= 0 and  Y_=" & ccmYear.Value.Year & "   and  M_=" & mccMonth.Value
        ' Loads the query result into ds_Table under the name TAP_ConfigServiceBrilanix, which the
        ' loop below reads back by that name.
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_ConfigServiceBrilanix", False)
        ' This line has no Try, so if CrateTable has not created ServiceBranch the exception
        ' reaches the caller.
        ds_Table.Tables("ServiceBranch").Clear()

        ' Each result row yields two ServiceBranch rows, one per group, so a query that returns 5
        ' branches gives 10 rows.
        For Each row As DataRow In ds_Table.Tables("TAP_ConfigServiceBrilanix").Rows
            rowTb = ds_Table.Tables("ServiceBranch").NewRow
            rowTb("CMBID") = row("Cmb4ID")
            rowTb("CMBName") = row("Cmb4NameT")
            ' GroupID 1 takes its budget from CommissionsGroup1 and GroupID 2 from
            ' CommissionsGroup2; a NULL commission stays DBNull in TotalBudget.
            rowTb("GroupID") = 1
            rowTb("GroupName") = "Service(ตำแหน่งเล็ก)"
            rowTb("TotalBudget") = row("CommissionsGroup1")
            rowTb("DayLorbetor") = 0
            rowTb("TotalBudgetLorbetor") = 0

            ' All 31 D and B cells start at 0 rather than DBNull, including days the month lacks,
            ' so the grid sums count them as zero.
            For idx = 1 To 31
                rowTb("D" & idx) = 0

                rowTb("B" & idx) = 0
            Next
            ' Y_ and M_ are read from the controls again, not from the query row, so they hold the
            ' values the controls have at load time.
            rowTb("Y_") = ccmYear.Value.Year
            rowTb("M_") = mccMonth.Value
            rowTb("CompanyId") = 0
            ds_Table.Tables("ServiceBranch").Rows.Add(rowTb)

            ' ServiceBranch is cleared before this loop, so each call builds one pair of rows per
            ' branch for the selected year and month.
            rowTb = ds_Table.Tables("ServiceBranch").NewRow
            rowTb("CMBID") = row("Cmb4ID")
            rowTb("CMBName") = row("Cmb4NameT")
            rowTb("GroupID") = 2
            ' The second row repeats the first with the other group's ID, budget and label.
            rowTb("TotalBudget") = row("CommissionsGroup2")
            rowTb("GroupName") = "Service(ตำแหน่งใหญ่)"
            rowTb("DayLorbetor") = 0
            rowTb("TotalBudgetLorbetor") = 0

            For idx = 1 To 31
                rowTb("D" & idx) = 0

                rowTb("B" & idx) = 0
            Next
            rowTb("Y_") = ccmYear.Value.Year
            rowTb("M_") = mccMonth.Value
            rowTb("CompanyId") = 0
            ds_Table.Tables("ServiceBranch").Rows.Add(rowTb)

        Next
    End Sub


End Class
