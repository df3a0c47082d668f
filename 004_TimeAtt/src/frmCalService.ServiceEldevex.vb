' Splits a money pool typed into TextBox1 across the selected employees and writes one TMP_Service
' row per employee. CalService_Eldevex loads the company's band settings and fetches the filtered
' employees into TAM_SETService. It then makes three passes over those rows, using scratch columns
' Tmp1 to Tmp10 to carry values from one pass to the next. Pass one collects day figures and
' record counts, pass two gives each person a proportional share minus a banded percentage, and
' pass three spreads the withheld total over those still owed money, with Save_DataCastle storing
' each finished row.
Partial Public Class frmCalService
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled from columns L1 to L20 of the company's TAP_Config_servicLeave row; index 0 is never
    ''' assigned here.
    ''' </summary>
    Private LCk_castle() As Boolean

    Sub CalService_Eldevex()
        Dim stch_ As String
        Dim A As String, B() As String, c() As String, d() As String, e() As String, Tlate As Integer, I As Integer, Wk As Double

        Dim J As System.Data.DataRow, dt As New DataTable, Ck1 As Double
        Dim progress(2) As Long, M As Double
        Try
            ' Clearing first keeps rows from an earlier run out of the reload; the Try covers a
            ' dataset where the table does not exist yet.
            ds_Table.Tables("TAP_Config_servicLeave").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "Select * from TAP_Config_servicLeave Where id_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Config_servicLeave", False)
        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count > 0 Then
            ' A is pasted into the SQL IN list of behave type IDs below; when it is empty the band
            ' step is skipped and every Tmp6 stays 0.
            A = ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("BHConfig") & ""
            ' Each band is "low,high,percent". Appending ",,," makes Split return at least three
            ' elements, so indexes 0 to 2 exist even for an empty value, and missing parts read as
            ' 0 through Val.
            B = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("BHConfig1") & ",,,", ",")
            c = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("BHConfig2") & ",,,", ",")
            d = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("BHConfig3") & ",,,", ",")
            e = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("BHConfig4") & ",,,", ",")
            For I = 1 To 20
                LCk_castle(I) = ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("L" & I)
            Next
        End If

        Try
            ' On a later run these columns already exist, so Add throws; the empty Catch ignores
            ' this and the existing columns are reused.
            ds_Table.Tables("TAM_SETService").Columns.Add(New System.Data.DataColumn("Tmp1", GetType(System.Double)))
            ds_Table.Tables("TAM_SETService").Columns.Add(New System.Data.DataColumn("Tmp2", GetType(System.Double)))
            ds_Table.Tables("TAM_SETService").Columns.Add(New System.Data.DataColumn("Tmp3", GetType(System.Double)))
            ds_Table.Tables("TAM_SETService").Columns.Add(New System.Data.DataColumn("Tmp4", GetType(System.Double)))
            ds_Table.Tables("TAM_SETService").Columns.Add(New System.Data.DataColumn("Tmp5", GetType(System.Double)))
            ds_Table.Tables("TAM_SETService").Columns.Add(New System.Data.DataColumn("Tmp6", GetType(System.Double)))
            ds_Table.Tables("TAM_SETService").Columns.Add(New System.Data.DataColumn("Tmp7", GetType(System.Double)))
            ds_Table.Tables("TAM_SETService").Columns.Add(New System.Data.DataColumn("Tmp8", GetType(System.Double)))
            ds_Table.Tables("TAM_SETService").Columns.Add(New System.Data.DataColumn("Tmp9", GetType(System.Double)))
            ds_Table.Tables("TAM_SETService").Columns.Add(New System.Data.DataColumn("Tmp10", GetType(System.Double)))
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("TAM_SETService").Clear()
        Catch ex As Exception

        End Try
        ' Exactly one option normally sets the extra filter, which is appended after the fixed
        ' company and status conditions built below.
        If rdb_All.Checked = True Then stch_ = ""
        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Value & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then stch_ = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
        End If
        ' Single quotes in the typed codes are doubled so they stay inside the SQL string
        ' literals.
        If rdb_IDEmp.Checked = True Then stch_ = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "

        stch_ = "  Where    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  " & stch_
        sqlStr = LoginTime.sqlPersonName & " ,PNT_Person.TypeProcessSalary,PNT_Person.StartDate ,TAM_SETService.*  ,1 as ck1 " & LoginTime.sqlForm & "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID " & stch_ & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)

        M = Val(TextBox1.Text)
        Save_M(ds_Table.Tables("TAM_SETService").Rows.Count, M)

        progress(0) = 0
        progress(1) = 0
        progress(2) = 0
        XtraProgressBar1.BarValue = 0
        ' progress(1) is never reset between the three passes, so the bar fills in pass one. The
        ' BarMax check then stops further updates.
        progress(0) = ds_Table.Tables("TAM_SETService").Rows.Count
        Del_Data()
        Wk = 0.0
        '   ------------------ ชั่วโมงทำงาน----------------------------
        For Each J In ds_Table.Tables("TAM_SETService").Rows
            progress(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((progress(1) / progress(0)) * 100)
                XtraProgressBar1.TextBegin = J("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If

            ' Tmp1 drives both the share and the later redistribution; Tmp2 and Tmp3 are only
            ' carried through to the saved row.
            J("Tmp1") = CalWork_Castle(J("PersonID"), J("TypeProcessSalary"))
            J("Tmp2") = CalABS_Castle(J("PersonID"), J("TypeProcessSalary"))
            J("Tmp3") = CalLA_Castle(J("PersonID"), J("TypeProcessSalary"))
            J("Tmp5") = 0
            J("Tmp6") = 0
            If A <> "" Then
                Tlate = 0
                Try
                    ds_Table.Tables("CHoliday").Clear() : Reset()
                Catch ex As Exception

                End Try

                ' Counts this person's behave records of the configured types from five months
                ' before the start date through the end date. That count feeds the percentage
                ' bands.
                sqlStr = "  SELECT PersonID, BehaveDate, BehaveTypeID  " & _
             "FROM  PNT_Behave     WHERE  ( BehaveTypeID in(" & A & ")  ) " & _
             " and  BehaveDate  BETWEEN  '" & ConvertDate(CalendarCombo1.Value.AddMonths(-5)) & "' AND '" & ConvertDate(CalendarCombo2.Value) & "'  " & _
             "AND  PersonID = " & J("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                Tlate = ds_Table.Tables("CHoliday").Rows.Count

                '   --------- จำนานวันหยุด---
                J("Tmp5") = 0
                J("Tmp6") = 0
                J("Tmp5") = Tlate
                ' Bands are tested in order, and a later matching band overwrites an earlier one.
                ' Example: with B = "0,3,10" and c = "3,6,20", a count of 2 gives 10 percent and a
                ' count of 5 gives 20 percent. An empty band reads as 0,0 and matches no count.
                If Tlate > Val(B(0) & "") And Tlate <= Val(B(1) & "") Then J("Tmp6") = Val(B(2) & "")
                If Tlate > Val(c(0) & "") And Tlate <= Val(c(1) & "") Then J("Tmp6") = Val(c(2) & "")
                If Tlate > Val(d(0) & "") And Tlate <= Val(d(1) & "") Then J("Tmp6") = Val(d(2) & "")
                If Tlate > Val(e(0) & "") And Tlate <= Val(e(1) & "") Then J("Tmp6") = Val(e(2) & "")
            End If
            Wk = Wk + J("tmp1")
        Next

        M = Val(TextBox1.Text)
        ' This is the rate per day. Example: pool 30000 over 300 total days gives 100 per day. If
        ' no days are worked, the rate stays 0.
        Ck1 = 0.0 : If Wk <> 0 Then Ck1 = M / Wk    ' หาเงินต่อวัน
        Wk = 0.0 : M = 0.0

        For Each J In ds_Table.Tables("TAM_SETService").Rows
            progress(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((progress(1) / progress(0)) * 100)
                XtraProgressBar1.TextBegin = J("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            ' Example: a rate of 100 and Tmp1 of 10 give a share Tmp4 of 1000. With Tmp6 of 10,
            ' the withheld Tmp7 is 100 and the net Tmp8 is 900.
            J("Tmp4") = Ck1 * J("tmp1")
            J("Tmp7") = J("Tmp4") * (J("Tmp6") / 100)
            J("Tmp8") = J("Tmp4") - J("Tmp7")
            ' Wk is reused here to total only the days of people whose net stays positive, and M
            ' now totals all withheld money. The third pass uses both to hand that money back.
            If J("Tmp8") > 0 Then Wk = Wk + J("Tmp1")
            M = M + J("Tmp7")
        Next
        ' Redistribution rate per eligible day. Example: 300 withheld over 150 eligible days gives
        ' 2 per day.
        Ck1 = M / Wk

        For Each J In ds_Table.Tables("TAM_SETService").Rows
            progress(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((progress(1) / progress(0)) * 100)
                XtraProgressBar1.TextBegin = J("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            ' A person whose deduction took the whole share (net 0) gets no part of the
            ' redistributed money.
            If J("Tmp8") > 0 Then
                J("Tmp9") = Ck1 * J("tmp1")
            Else
                J("Tmp9") = 0
            End If


            J("Tmp10") = J("Tmp8") + J("Tmp9")

            ' Format returns a string rounded by CkDigi, which is stored back into the Double
            ' column, so the saved values are the rounded ones. Tmp10 was summed before Tmp8 and
            ' Tmp9 were rounded.
            J("Tmp4") = Format(J("Tmp4"), CkDigi)
            J("Tmp7") = Format(J("Tmp7"), CkDigi)
            J("Tmp8") = Format(J("Tmp8"), CkDigi)
            J("Tmp9") = Format(J("Tmp9"), CkDigi)

            J("Tmp10") = Format(J("Tmp10"), CkDigi)

            ' Maps to TMP_Service columns in this order: Tmp10 to Money_Service, Tmp2 to DayABS,
            ' Tmp3 to LeaveD, Tmp1 to Late, Tmp6 to Beforce, Tmp7 to DedecPer1, Tmp4 to DedecPer2,
            ' Tmp5 to DedecPerCen, Tmp8 to DedecPer3 and Tmp9 to Agework. A failed insert ends the
            ' loop, so earlier rows stay saved and later ones are never written.
            Save_DataCastle(J("PersonID"), J("Tmp10"), J("Tmp2"), J("Tmp3"), J("Tmp1"), J("Tmp6"), J("Tmp7"), J("Tmp4"), J("Tmp5"), J("Tmp8"), J("Tmp9"))
        Next
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
        Exit Sub


    End Sub

    ''' <summary>
    ''' Each row is written in its own transaction. A failure rolls back only that row and is
    ''' raised again to the caller.
    ''' </summary>
    Sub Save_DataCastle(ByVal PersonID As Double, ByVal M As Double, ByVal ABS As String, ByVal L As String, ByVal TLate As String, ByVal TBeforce As String, ByVal M1 As String, ByVal M2 As String, ByVal DedecPerCen As String, ByVal DedecPer3 As String, ByVal Agework As String)

        cExecute = New connExecute("")
        Try
            ' Year and month come from ccmYear and mccMonth, not from the row. Only PersonID and
            ' the money value go in unquoted, with the money value formatted by CkDigi; all other
            ' values arrive as text and are quoted.
            cmdsqlStr = " INSERT INTO TMP_Service(PersonID,Y_Service,M_Service,Money_Service,DayABS,LeaveD,Late,Beforce,DedecPer1,DedecPer2,DedecPerCen,DedecPer3,Agework) " &
              " VALUES(" & PersonID & ",'" & ccmYear.Value.Year & "','" & mccMonth.Value & "'," & Format(M, CkDigi) &
              ",'" & ABS & "','" & L & "','" & TLate & "','" & TBeforce & "','" & M1 & "','" & M2 & "' ,'" & DedecPerCen & "','" & DedecPer3 & "','" & Agework & "' )"

            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            Throw
        End Try
    End Sub


End Class
