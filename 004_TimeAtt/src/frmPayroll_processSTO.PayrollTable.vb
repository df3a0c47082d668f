' Builds the empty in-memory payroll table "tmpPayroll" and the matching columns of the gexTime
' grid, so that rows can later be filled and shown. CrateTable first adds fixed identity, hour and
' overtime columns. It then adds one income column per type 'A' row and one deduction column per
' type 'D' row of TAM_ConFigExportSTO for the logged-in company, and puts A0 last. Grid columns
' are added only when missing, so a repeated call keeps the existing ones. The config rows stay in
' ds_Table as "Incom" and "Dec", with Code_ and ckSum normalised.
Partial Public Class frmPayroll_processSTO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CrateTable can run more than once: the grid columns and the table are created only when
    ''' missing, and each call ends with tmpPayroll holding no rows. Any exception inside the outer
    ''' Try is swallowed, so a failure part way leaves the later columns and the merge undone, with
    ''' no message.
    ''' </summary>
    Sub CrateTable()

        Try

            ' Columns are added in a fixed order: the columns below, then income, then deductions,
            ' then A0. Merge and the grid both see that order.
            Dim TTableX As New DataTable
            TTableX.TableName = "tmpPayroll"

            With TTableX.Columns
                .Add(New DataColumn("ckApp", GetType(String)))
                .Add(New DataColumn("ID_Company", GetType(Double)))
                .Add(New DataColumn("PersonID", GetType(Double)))
                .Add(New DataColumn("Y_", GetType(Double)))
                .Add(New DataColumn("M_", GetType(Double)))
                .Add(New DataColumn("P_", GetType(Double)))
                .Add(New DataColumn("TAM_GroupProduct1ID", GetType(Double)))
                .Add(New DataColumn("Project_Code", GetType(String)))
                .Add(New DataColumn("Work_Project", GetType(String)))
                .Add(New DataColumn("PersonCode", GetType(String)))
                .Add(New DataColumn("Name_Surname", GetType(String)))
                .Add(New DataColumn("Position", GetType(String)))
                .Add(New DataColumn("CM1", GetType(String)))
                .Add(New DataColumn("CM2", GetType(String)))
                .Add(New DataColumn("CM3", GetType(String)))
                .Add(New DataColumn("CM4", GetType(String)))
                .Add(New DataColumn("CM5", GetType(String)))
                .Add(New DataColumn("CM6", GetType(String)))
                .Add(New DataColumn("TypeWork", GetType(String)))
                .Add(New DataColumn("Working_Hour", GetType(Double)))
                .Add(New DataColumn("Working_HourTotal", GetType(Double)))
                .Add(New DataColumn("Working_HourPer", GetType(Double)))
                ' OT1 to OT5 are each paired with a _Total column, a _HourPer column and a money
                ' column (A2 to A6), all in the same order. The grid captions below tie A2 to
                ' LoginTime.OT1, and so on up to A6 with LoginTime.OT5.
                .Add(New DataColumn("OT1", GetType(Double)))
                .Add(New DataColumn("OT2", GetType(Double)))
                .Add(New DataColumn("OT3", GetType(Double)))
                .Add(New DataColumn("OT4", GetType(Double)))
                .Add(New DataColumn("OT5", GetType(Double)))

                .Add(New DataColumn("OT1_Total", GetType(Double)))
                .Add(New DataColumn("OT2_Total", GetType(Double)))
                .Add(New DataColumn("OT3_Total", GetType(Double)))
                .Add(New DataColumn("OT4_Total", GetType(Double)))
                .Add(New DataColumn("OT5_Total", GetType(Double)))

                .Add(New DataColumn("OT1_HourPer", GetType(Double)))
                .Add(New DataColumn("OT2_HourPer", GetType(Double)))
                .Add(New DataColumn("OT3_HourPer", GetType(Double)))
                .Add(New DataColumn("OT4_HourPer", GetType(Double)))
                .Add(New DataColumn("OT5_HourPer", GetType(Double)))

                .Add(New DataColumn("A2", GetType(Double)))
                .Add(New DataColumn("A3", GetType(Double)))
                .Add(New DataColumn("A4", GetType(Double)))
                .Add(New DataColumn("A5", GetType(Double)))
                .Add(New DataColumn("A6", GetType(Double)))
                .Add(New DataColumn("TotalOT", GetType(Double)))


            End With

            Try

                ' Reading Key works as an existence test. When it throws because the grid has no
                ' "A2" column yet, the Catch adds and formats one. When it succeeds, the existing
                ' column keeps its first caption, so a later change to LoginTime.OT1 does not
                ' relabel it.
                If gexTime.Tables(0).Columns("A2").Key <> "A2" Then

                End If

            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("A2")
                ' The caption is the fixed prefix followed by the OT label held in LoginTime.
                gexTime.Tables(0).Columns("A2").Caption = "เงินโอที " & LoginTime.OT1
                gexTime.Tables(0).Columns("A2").DataMember = "A2"
                gexTime.Tables(0).Columns("A2").Width = 80
                gexTime.Tables(0).Columns("A2").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                ' This format shows 1234.5 as 1,234.50. The Sum aggregate gives a total row that
                ' uses the same format.
                gexTime.Tables(0).Columns("A2").FormatString = "#,###,##0.00"
                gexTime.Tables(0).Columns("A2").AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum
                gexTime.Tables(0).Columns("A2").TotalFormatString = "#,###,##0.00"
            End Try
            Try

                ' This block and the three after it repeat the A2 pattern for A3 to A6, taking
                ' their labels from LoginTime.OT2 to OT5.
                If gexTime.Tables(0).Columns("A3").Key <> "A3" Then

                End If

            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("A3")
                gexTime.Tables(0).Columns("A3").Caption = "เงินโอที " & LoginTime.OT2
                gexTime.Tables(0).Columns("A3").DataMember = "A3"
                gexTime.Tables(0).Columns("A3").Width = 80
                gexTime.Tables(0).Columns("A3").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                gexTime.Tables(0).Columns("A3").FormatString = "#,###,##0.00"
                gexTime.Tables(0).Columns("A3").AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum
                gexTime.Tables(0).Columns("A3").TotalFormatString = "#,###,##0.00"
            End Try
            Try

                If gexTime.Tables(0).Columns("A4").Key <> "A4" Then

                End If

            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("A4")
                gexTime.Tables(0).Columns("A4").Caption = "เงินโอที " & LoginTime.OT3
                gexTime.Tables(0).Columns("A4").DataMember = "A4"
                gexTime.Tables(0).Columns("A4").Width = 80
                gexTime.Tables(0).Columns("A4").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                gexTime.Tables(0).Columns("A4").FormatString = "#,###,##0.00"
                gexTime.Tables(0).Columns("A4").AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum
                gexTime.Tables(0).Columns("A4").TotalFormatString = "#,###,##0.00"
            End Try
            Try

                If gexTime.Tables(0).Columns("A5").Key <> "A5" Then

                End If

            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("A5")
                gexTime.Tables(0).Columns("A5").Caption = "เงินโอที " & LoginTime.OT4
                gexTime.Tables(0).Columns("A5").DataMember = "A5"
                gexTime.Tables(0).Columns("A5").Width = 80
                gexTime.Tables(0).Columns("A5").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                gexTime.Tables(0).Columns("A5").FormatString = "#,###,##0.00"
                gexTime.Tables(0).Columns("A5").AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum
                gexTime.Tables(0).Columns("A5").TotalFormatString = "#,###,##0.00"
            End Try
            Try

                If gexTime.Tables(0).Columns("A6").Key <> "A6" Then

                End If

            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("A6")
                gexTime.Tables(0).Columns("A6").Caption = "เงินโอที " & LoginTime.OT5
                gexTime.Tables(0).Columns("A6").DataMember = "A6"
                gexTime.Tables(0).Columns("A6").Width = 80
                gexTime.Tables(0).Columns("A6").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                gexTime.Tables(0).Columns("A6").FormatString = "#,###,##0.00"
                gexTime.Tables(0).Columns("A6").AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum
                gexTime.Tables(0).Columns("A6").TotalFormatString = "#,###,##0.00"
            End Try
            Try

                ' TotalOT uses the same existence test, but its caption is fixed and carries no OT
                ' label.
                If gexTime.Tables(0).Columns("TotalOT").Key <> "TotalOT" Then

                End If

            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("TotalOT")
                gexTime.Tables(0).Columns("TotalOT").Caption = "เงินโอทีรวม "
                gexTime.Tables(0).Columns("TotalOT").DataMember = "TotalOT"
                gexTime.Tables(0).Columns("TotalOT").Width = 80
                gexTime.Tables(0).Columns("TotalOT").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                gexTime.Tables(0).Columns("TotalOT").FormatString = "#,###,##0.00"
                gexTime.Tables(0).Columns("TotalOT").AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum
                gexTime.Tables(0).Columns("TotalOT").TotalFormatString = "#,###,##0.00"
            End Try


            Try
                ' Rows from an earlier call are cleared before the reload. The Code_ quoting below
                ' then works on freshly loaded rows and does not quote already-quoted text again.
                ' If the table does not exist yet, the error is ignored.
                ds_Table.Tables("Incom").Rows.Clear()

            Catch ex As Exception

            End Try
            Dim DrIncom As DataRow
            ' Only this company's type 'A' rows are loaded, in No order. That order sets the
            ' left-to-right order of the income columns.
            sqlStr = " SELECT  *  FROM   TAM_ConFigExportSTO    Where  ID_Company = " & LoginTime.ID_Company & " AND  Type ='A'   order by No"
            da_Table.GetDataset(ds_Table, sqlStr, "Incom", False)


            For Each DrIncom In ds_Table.Tables("Incom").Rows

                ' The column name comes from No: No 3 gives "Col_In3". A duplicate No makes Add
                ' throw, which jumps to the outer Catch and skips every later step up to the
                ' merge.
                TTableX.Columns.Add(New DataColumn("Col_In" & DrIncom("No"), GetType(Double)))

                Try

                    If gexTime.Tables(0).Columns("Col_In" & DrIncom("No")).Key <> "Col_In" & DrIncom("No") Then

                    End If

                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("Col_In" & DrIncom("No"))
                    ' Appending "" turns a null Name_ into empty text. Columns with an empty
                    ' caption are hidden at the end of the method.
                    gexTime.Tables(0).Columns("Col_In" & DrIncom("No")).Caption = DrIncom("Name_") & ""
                    gexTime.Tables(0).Columns("Col_In" & DrIncom("No")).DataMember = "Col_In" & DrIncom("No")
                    gexTime.Tables(0).Columns("Col_In" & DrIncom("No")).width = 80
                    gexTime.Tables(0).Columns("Col_In" & DrIncom("No")).TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                    gexTime.Tables(0).Columns("Col_In" & DrIncom("No")).FormatString = "#,###,##0.00"
                    gexTime.Tables(0).Columns("Col_In" & DrIncom("No")).AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum
                    gexTime.Tables(0).Columns("Col_In" & DrIncom("No")).TotalFormatString = "#,###,##0.00"
                End Try


                ' Code_ is rewritten as a quoted comma list, for example 01,02 becomes '01','02'.
                ' A null or empty Code_ is left unchanged. The new value is written back into the
                ' row held in ds_Table.
                If DrIncom("Code_") & "" <> "" Then
                    Dim TextX As String = ""
                    TextX = "'" & DrIncom("Code_") & "'"
                    TextX = TextX.Replace(",", "','")
                    DrIncom("Code_") = TextX
                End If

                Try
                    ' The comparison throws for a null ckSum, and the Catch then stores False.
                    ' After this loop, every row that was loaded has a usable ckSum value.
                    If DrIncom("ckSum") = True Then


                    End If
                Catch ex As Exception
                    DrIncom("ckSum") = False
                End Try


            Next
            'Dec

            Try
                ' The deduction rows get the same clear-then-reload as the income rows, so the
                ' quoting below applies once per load.
                ds_Table.Tables("Dec").Rows.Clear()

            Catch ex As Exception

            End Try
            Dim DrDec As DataRow
            ' Deductions mirror income with Type 'D'. Their columns follow all income columns, in
            ' No order.
            sqlStr = " SELECT  *  FROM   TAM_ConFigExportSTO    Where  ID_Company = " & LoginTime.ID_Company & " AND  Type ='D'   order by No"
            da_Table.GetDataset(ds_Table, sqlStr, "Dec", False)


            For Each DrDec In ds_Table.Tables("Dec").Rows

                ' No 2 gives "Col_De2". A duplicate No throws into the outer Catch in the same way
                ' as for income.
                TTableX.Columns.Add(New DataColumn("Col_De" & DrDec("No"), GetType(Double)))

                Try

                    If gexTime.Tables(0).Columns("Col_De" & DrDec("No")).Key <> "Col_De" & DrDec("No") Then

                    End If

                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("Col_De" & DrDec("No"))
                    gexTime.Tables(0).Columns("Col_De" & DrDec("No")).Caption = DrDec("Name_") & ""
                    gexTime.Tables(0).Columns("Col_De" & DrDec("No")).DataMember = "Col_De" & DrDec("No")
                    gexTime.Tables(0).Columns("Col_De" & DrDec("No")).width = 80
                    gexTime.Tables(0).Columns("Col_De" & DrDec("No")).TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                    gexTime.Tables(0).Columns("Col_De" & DrDec("No")).FormatString = "#,###,##0.00"
                    gexTime.Tables(0).Columns("Col_De" & DrDec("No")).AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum
                    gexTime.Tables(0).Columns("Col_De" & DrDec("No")).TotalFormatString = "#,###,##0.00"
                End Try


                ' The Code_ quoting works as for income: a,b becomes 'a','b'.
                If DrDec("Code_") & "" <> "" Then
                    Dim TextX As String = ""
                    TextX = "'" & DrDec("Code_") & "'"
                    TextX = TextX.Replace(",", "','")
                    DrDec("Code_") = TextX
                End If

                Try

                    ' A null ckSum on a deduction row is likewise stored as False.
                    If DrDec("ckSum") = True Then


                    End If
                Catch ex As Exception
                    DrDec("ckSum") = False
                End Try



            Next


            ' A0 is added after every deduction column, so it is always the last column of a newly
            ' built TTableX.
            TTableX.Columns.Add(New DataColumn("A0", GetType(Double)))

            Try

                If gexTime.Tables(0).Columns("A0").Key <> "A0" Then

                End If

            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("A0")
                ' The caption is fixed, with the same two-decimal format and Sum total as the
                ' other money columns.
                gexTime.Tables(0).Columns("A0").Caption = "สุทธิ"
                gexTime.Tables(0).Columns("A0").DataMember = "A0"
                gexTime.Tables(0).Columns("A0").width = 80
                gexTime.Tables(0).Columns("A0").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
                gexTime.Tables(0).Columns("A0").FormatString = "#,###,##0.00"
                gexTime.Tables(0).Columns("A0").AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum
                gexTime.Tables(0).Columns("A0").TotalFormatString = "#,###,##0.00"
            End Try
            ' A "tmpPayroll" table left from an earlier call takes the columns added to TTableX on
            ' this call. It is kept, not replaced, because the grid stays bound to it.
            If ds_Table.Tables.Contains("tmpPayroll") Then
                ' Merge copies no rows, because TTableX is still empty. It only adds the columns
                ' the existing table lacks.
                ds_Table.Tables("tmpPayroll").Merge(TTableX)
            Else
                ds_Table.Tables.Add(TTableX)
            End If
        Catch ex As Exception

        End Try
        Try
            ' Whether tmpPayroll is new or reused, it leaves here with its full set of columns and
            ' no rows.
            ds_Table.Tables("tmpPayroll").Rows.Clear()
        Catch ex As Exception

        End Try

        ' This loop runs outside the outer Try, so it needs "Incom" and "Dec" to exist in
        ' ds_Table. A config row with a null or empty Name_ keeps its data column, but its grid
        ' column is hidden.
        For Each DrIncom As DataRow In ds_Table.Tables("Incom").Rows

            If DrIncom("Name_") & "" = "" Then


                ' The grid column is expected to exist, because the income loop above added any
                ' that were missing. This lookup has no Try around it.
                gexTime.Tables(0).Columns("Col_In" & DrIncom("No")).Visible = False

            End If
        Next

        For Each DrDec As DataRow In ds_Table.Tables("Dec").Rows

            If DrDec("Name_") & "" = "" Then

                ' A nameless deduction column is hidden from the grid but remains in tmpPayroll.
                gexTime.Tables(0).Columns("Col_De" & DrDec("No")).Visible = False
            End If
        Next

    End Sub

End Class
