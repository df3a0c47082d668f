''' <summary>
''' A form that rebuilds the GRP_JobWork rows for each person from their daily time records, for a
''' chosen year, month and pay period. On load it fills the month list. Button1 checks that a month
''' and a period are chosen, then runs Cal. Cal first loads the people who have the matching period
''' flag in PRT_DataPay. For each person it deletes their old rows, reads TAM_TimeDay for a fixed
''' date range, and writes each day's work and OT hours into day-numbered columns of one row per
''' job, then saves those rows.
''' </summary>
Public Class frm_ReportCostSecurity
    Dim LoadTableMaster As ConnLoadTableMaster = New ConnLoadTableMaster
    ''' <summary>
    ''' Shared by several steps: it holds the TAM_Month, Person and TAM_TimeDay tables, and each
    ''' load into it refills its own named table.
    ''' </summary>
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Holds only GRP_JobWork, the table that Cal builds for one person at a time and saves.
    ''' </summary>
    Dim ds_TableWork As DataSet = New DataSet
    Dim da_TableWork As Mydata = New Mydata(adoConn, "", "")

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frm_ReportCostSecurity_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccbYear.Value = Now
        ' Loads the TAM_Month table into ds_Table so the month combo can bind to it on the next
        ' line.
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Both choices are checked before Cal runs, because Cal puts mccMonth.Value and
        ' Val(ccmPeriod.Text) into its delete SQL and into the new rows.
        If mccMonth.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " " & TMsg.เดือน, TMsg.คำเตือน)
            Exit Sub
        End If
        If ccmPeriod.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " " & TMsg.งวด, TMsg.คำเตือน)
            Exit Sub
        End If
        Call Cal()
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Sub Cal()
        Dim ck As DataRow
        Dim ck1 As DataRow
        Dim Wh As String = ""
        Dim FromDay As Date, ToDay As Date
        Dim Y As String = "", W As String = ""
        Dim p, K_Y As Integer

        Try
            ' On the first run the Person table does not exist yet, so Clear throws and the empty
            ' Catch lets the load go on.
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try

        ' Period text "1" to "5" adds a filter on the matching PeriodN flag. Any other text adds
        ' no period filter.
        If ccmPeriod.Text = "1" Then
            Wh = Wh & " and PRT_DataPay.Period1=1 "
        End If
        If ccmPeriod.Text = "2" Then
            Wh = Wh & " and PRT_DataPay.Period2=1 "
        End If
        If ccmPeriod.Text = "3" Then
            Wh = Wh & " and PRT_DataPay.Period3=1 "
        End If
        If ccmPeriod.Text = "4" Then
            Wh = Wh & " and PRT_DataPay.Period4=1 "
        End If
        If ccmPeriod.Text = "5" Then
            Wh = Wh & " and PRT_DataPay.Period5=1 "
        End If
        ' Adds Cmb6ID to the shared person select and joins PRT_DataPay so the period filter can
        ' apply. L_Wh comes before the period condition.
        sqlStr = LoginTime.sqlPersonName & "  ,PNM_Cmb6.Cmb6ID " & LoginTime.sqlForm _
     & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "
        sqlStr = sqlStr & LoginTime.L_Wh & Wh & "    Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        ' The range is set in code: K_Y runs from 1 on the first day to 15 on the last day.
        FromDay = #9/1/2022#
        ToDay = #9/15/2022#
        W = "" : Y = ""

        ' Loads the GRP_JobWork rows whose Personid is 0. This gives the table its columns so that
        ' NewRow works later.
        sqlStr = " Select * from GRP_JobWork Where Personid=0 "
        da_TableWork.GetDataset(ds_TableWork, sqlStr, "GRP_JobWork", False)
        For Each ck In ds_Table.Tables("Person").Rows
            cExecute = New connExecute("")
            ' Each person's old rows for this year, month and period are deleted and committed
            ' before new ones are built. A rerun therefore replaces rows rather than adding
            ' duplicates.
            cExecute.BeginTransaction()
            cmdsqlStr = "Delete From GRP_JobWork Where  PersonID=" & ck("Personid") & "  and  Year=" & ccbYear.Value.Year _
                & " and Month=" & mccMonth.Value & " and  Period= " & Val(ccmPeriod.Text) & " "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

            Try
                ' Emptied for each person, so that the save at the end of the loop only writes
                ' this person's new rows.
                ds_TableWork.Tables("GRP_JobWork").Clear()
            Catch ex As Exception
            End Try

            ' Used to find a row already made for the same JobID on an earlier day, so one job
            ' keeps all its days in one row.
            Dim DvJob As Object = New DataView(ds_TableWork.Tables("GRP_JobWork"))
            Try
                ds_Table.Tables("TAM_TimeDay").Clear()
            Catch ex As Exception
            End Try

            sqlStr = " Select * from TAM_TimeDay Where Personid=" & ck("Personid") & " and TAM_TimeDay.WorkDay Between '" & ConvertDate(FromDay) & "' AND '" & ConvertDate(ToDay) & "' "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_TimeDay", False)

            Dim Dv_L As Object = New DataView(ds_Table.Tables("TAM_TimeDay"))

            Dim m As Date = FromDay
            Dim N As Date = ToDay
            K_Y = 1
            While m <= N
                Dv_L.RowFilter = " WorkDay ='" & ConvertDate(m) & "'"

                If Dv_L.Count > 0 Then

                    For p = 0 To Dv_L.Count - 1
                        DvJob.RowFilter = " JobID = " & Dv_L(p)("ID_JobOT") & " "

                        ' The first record of a day fills the H/OT columns and every later record
                        ' fills HS/OTS. For example, the second record on day 3 writes HS3 and
                        ' OTS3.
                        If p = 0 Then
                            W = "H"
                            Y = "OT"
                        Else
                            W = "HS"
                            Y = "OTS"
                        End If

                        If DvJob.Count > 0 Then

                            ' Minutes become hours: 450 gives 7.5, which is formatted with CkDigi.
                            ' 480 gives 8, which "#" shows as "8". Zero or less is stored as "".
                            DvJob(0)(W & K_Y) = Val(Dv_L(p)("C_DayInc_D")) / 60

                            If Val(DvJob(0)(W & K_Y) & "") > 0 Then
                                If Val(DvJob(0)(W & K_Y) & "") Mod 1 > 0 Then
                                    DvJob(0)(W & K_Y) = Format(Val(DvJob(0)(W & K_Y) & ""), CkDigi)
                                Else
                                    DvJob(0)(W & K_Y) = Format(Val(DvJob(0)(W & K_Y) & ""), "#")
                                End If
                            Else
                                DvJob(0)(W & K_Y) = ""
                            End If

                            'OT
                            DvJob(0)(Y & K_Y) = (Val(Dv_L(p)("OTH1")) + Val(Dv_L(p)("OTH2")) _
                            + Val(Dv_L(p)("OTH3")) + Val(Dv_L(p)("OTH4")) + Val(Dv_L(p)("OTH5")) _
                            + Val(Dv_L(p)("OTH6"))) / 60

                            ' OT is the sum of OTH1 to OTH6 in minutes, divided by 60. For
                            ' example, 90 plus 30 gives 2, shown as "2".
                            If Val(DvJob(0)(Y & K_Y) & "") > 0 Then
                                If Val(DvJob(0)(Y & K_Y) & "") Mod 1 > 0 Then
                                    DvJob(0)(Y & K_Y) = Format(Val(DvJob(0)(Y & K_Y) & ""), CkDigi)
                                Else
                                    DvJob(0)(Y & K_Y) = Format(Val(DvJob(0)(Y & K_Y) & ""), "#")
                                End If
                            Else
                                DvJob(0)(Y & K_Y) = ""
                            End If
                        Else

                            ' There is no row for this job yet, so a new one is created. The key
                            ' fields are taken from the person and from the chosen year, month and
                            ' period.
                            ck1 = ds_TableWork.Tables("GRP_JobWork").NewRow
                            ck1("JobID") = Dv_L(p)("ID_JobOT")
                            ck1("Cmb6ID") = ck("Cmb6ID")
                            ck1("CompanyID") = LoginTime.ID_Company
                            ck1("PersonID") = ck("Personid")
                            ck1("Year") = ccbYear.Value.Year
                            ck1("Month") = mccMonth.Value
                            ck1("Period") = Val(ccmPeriod.Text)

                            'Day
                            ck1(W & K_Y) = Val(Dv_L(p)("C_DayInc_D")) / 60
                            If Val(ck1(W & K_Y) & "") > 0 Then
                                If Val(ck1(W & K_Y) & "") Mod 1 > 0 Then
                                    ck1(W & K_Y) = Format(Val(ck1(W & K_Y) & ""), CkDigi)
                                Else
                                    ck1(W & K_Y) = Format(Val(ck1(W & K_Y) & ""), "#")
                                End If
                            Else
                                ck1(W & K_Y) = ""
                            End If

                            'OT
                            ck1(Y & K_Y) = (Val(Dv_L(p)("OTH1")) + Val(Dv_L(p)("OTH2")) _
                            + Val(Dv_L(p)("OTH3")) + Val(Dv_L(p)("OTH4")) + Val(Dv_L(p)("OTH5")) _
                            + Val(Dv_L(p)("OTH6"))) / 60
                            ' The same hour formatting as the existing-row branch, applied to the
                            ' new row's OT column.
                            If Val(ck1(Y & K_Y) & "") > 0 Then
                                If Val(ck1(Y & K_Y) & "") Mod 1 > 0 Then
                                    ck1(Y & K_Y) = Format(Val(ck1(Y & K_Y) & ""), CkDigi)
                                Else
                                    ck1(Y & K_Y) = Format(Val(ck1(Y & K_Y) & ""), "#")
                                End If
                            Else
                                ck1(Y & K_Y) = ""
                            End If
                            ds_TableWork.Tables("GRP_JobWork").Rows.Add(ck1)
                        End If
                    Next
                End If

                ' The date and the column index move together, so each day writes to its own
                ' numbered columns.
                m = m.AddDays(1)
                K_Y = K_Y + 1
            End While
            ' Writes this person's built rows to the database, after the committed delete for the
            ' same person.
            da_TableWork.UpdateNoTry(ds_TableWork, "GRP_JobWork")
        Next

    End Sub

End Class
