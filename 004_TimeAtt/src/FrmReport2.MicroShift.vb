' Builds a weekly shift and overtime report, one row per person, in tmp_ReportMicroShift. CalMicro
' first deletes the calling user's old rows. It then walks the person list from the Navigation
' query and loads each person's TAM_TimeDay and TAP_OTNormal rows. For each day from ccb1 to ccb2,
' seven at most, it stores that day's shift, overtime and worked hours, then flags the person
' whose weekly hours exceed HWork. ckCCB keeps that range within seven days for the Mic36 and
' Mic72 reports, so the day slots never overflow.
Partial Public Class FrmReport2
    Inherits System.Windows.Forms.Form

#Region "Variable"

    ''' <summary>
    ''' CalMicro takes a parameter with the same name, which shadows this field inside that method.
    ''' </summary>
    Public Case_ As Int32



#End Region

    Public Sub CalMicro(ByVal Case_ As Integer, ByVal Luser As String, ByVal HWork As Double)
        Dim Wh_NoResig As String = LoginTime.L_Wh_NoResig

        ' Clears only this user's rows, matched on Com, so running the report again does not add
        ' duplicates.
        cExecute = New connExecute("")

        cExecute.BeginTransaction()
        cmdsqlStr = " Delete From tmp_ReportMicroShift Where Com = ? "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@P1", "NV", Luser)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        Try
            ' The table does not exist on the first run, so Clear fails; the empty Catch lets the
            ' query create it.
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "Select  PNT_Person.Personid  " & LoginTime.sqlForm & Wh_NoResig & "  " & _Wh()
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)

        ' Index 0 holds the number of people and index 1 the number done, both used for the
        ' progress bar.
        Dim Jcount(2) As Long
        Jcount(1) = 0
        Jcount(2) = 0
        Jcount(0) = ds_Table.Tables("Navigation").Rows.Count

        xgp1.Visible = True : xgp2.Visible = True

        XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
        XtraProgressBar1.BarValue = 0
        ' Slots 1 to 7 hold one day each; dataNote(0) later holds the joined note.
        Dim Idata(7) As String
        Dim dataNote(7) As String
        Dim ITOt(7) As Double


        'ค่าที่คิดที่ละคน
        Dim OTH1(7) As Double


        Dim rowed() As DataRow
        Dim Row1 As DataRow

        Dim i As Integer
        Dim OTNorm As Double
        Dim T As Boolean
        Dim Dt1, dt2 As Date

        For Each Row1 In ds_Table.Tables("Navigation").Rows

            T = False
            ' ITOt_Total adds up the worked hours for the week and C5 the overtime hours; both
            ' restart at zero for each person.
            Dim ITOt_Total As Double = 0
            dataNote(0) = ""
            Dim C5 As Double = 0

            For i = 1 To 7
                Idata(i) = "" : OTH1(i) = 0 : dataNote(i) = "" : ITOt(i) = 0

            Next
            OTNorm = 0

            'DAY_OFF
            Dt1 = ccb1.Value.Date : dt2 = ccb2.Value.Date

            Try
                ds_Table.Tables("TAM_TimeDay").Clear()
            Catch ex As Exception

            End Try

            ' Loads eight days, from ccb1 to ccb1+7 inclusive, whatever ccb2 is; the day loop
            ' below picks out rows by date.
            sqlStr = "Select   WorkDay, ShiftCode, OTH1, OTH2, OTH3, OTH4, OTH5, OTH6 ,  TLeaveI, C_DayInc_D  from TAM_TimeDay " &
            "  Where Personid=" & Row1("Personid") & " and (TAM_TimeDay.WorkDay BETWEEN '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb1.Value.AddDays(7)) & "')   "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_TimeDay", False)


            Try
                ds_Table.Tables("TAP_OTNormal").Clear()
            Catch ex As Exception

            End Try

            ' TOP 1 with ORDER BY OT_Date DESC returns only the latest approved, non-deleted
            ' comment, so at most one day gets a note.
            sqlStr = "Select top 1  OT_Date,  OT_comment from TAP_OTNormal " &
  "  Where   TAP_OTNormal.StatusDel=0   and  Approve='A' and Personid=" & Row1("Personid") & " and (TAP_OTNormal.OT_Date BETWEEN '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb1.Value.AddDays(7)) & "') and OT_comment <> ''  Order by OT_Date  Desc "
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_OTNormal", False)

            i = 1
            ' Stops at ccb2 or after the seventh slot, whichever comes first.
            Do While Dt1 <= dt2
                'TAM_Timeday
                sqlStr = "  WorkDay = '" & ConvertDateF(Dt1.Date) & "'  "
                rowed = ds_Table.Tables("TAM_TimeDay").Select(sqlStr)
                If rowed.Length > 0 Then
                    Idata(i) = "" & rowed(0)("ShiftCode")
                    ' OTNorm is only read inside this branch, right after it is set, so a value
                    ' left from an earlier day is never used.
                    OTNorm = Val(rowed(0)("OTH1") & "") + Val(rowed(0)("OTH2") & "") + Val(rowed(0)("OTH3") & "") + Val(rowed(0)("OTH4") & "") + Val(rowed(0)("OTH5") & "") + Val(rowed(0)("OTH6") & "")

                    ITOt(i) = Val(rowed(0)("C_DayInc_D") & "") - Val(rowed(0)("TLeaveI") & "")
                    ' Format then Val rounds to two decimals: C_DayInc_D 540 less TLeaveI 40 gives
                    ' 500, /60 = 8.333..., stored as 8.33.
                    ITOt(i) = Val(Format((ITOt(i) / 60), "#0.00"))
                    ITOt_Total += ITOt(i)


                    If OTNorm > 0 Then
                        ' The shift code gets the overtime appended; for example a total of 90
                        ' with shift code A gives "A 1.50".
                        Idata(i) &= " " & Format((OTNorm / 60), "#0.00")
                        OTH1(i) = Val(Format((OTNorm / 60), "#0.00"))
                        C5 += OTH1(i)


                    End If
                End If

                sqlStr = "  OT_Date = '" & ConvertDateF(Dt1.Date) & "'  "
                rowed = ds_Table.Tables("TAP_OTNormal").Select(sqlStr)
                If rowed.Length > 0 Then
                    dataNote(i) = Format(Dt1.Date, "MM/dd") & " " & rowed(0)("OT_comment")
                End If

                Dt1 = Dt1.AddDays(1)
                i += 1

                If i > 7 Then Exit Do
            Loop

            ' Case 1 counts only overtime against HWork; case 2 below adds the worked hours too.
            ' Any other case leaves T False and the note empty.
            If Case_ = 1 Then
                If C5 > HWork Then
                    T = True
                    dataNote(0) = dataNote(1) & "  " & dataNote(2) & "  " & dataNote(3) & "  " & dataNote(4) & "  " & dataNote(5) & "  " & dataNote(6) & "  " & dataNote(7)
                Else
                End If
            End If


            If Case_ = 2 Then
                If C5 + ITOt_Total > HWork Then
                    dataNote(0) = dataNote(1) & "  " & dataNote(2) & "  " & dataNote(3) & "  " & dataNote(4) & "  " & dataNote(5) & "  " & dataNote(6) & "  " & dataNote(7)
                    T = True
                Else
                End If
            End If
            ' Keeps the joined note at 254 characters at most.
            If dataNote(0).Length > 254 Then
                dataNote(0) = dataNote(0).Substring(0, 254)
            End If

            Try
                cExecute = New connExecute("")

                cExecute.BeginTransaction()
                ' The placeholders are positional, so the sqlParameter_Value calls must stay in
                ' the same order as the column list.
                cmdsqlStr = " insert into  tmp_ReportMicroShift ( PersonID,Com,N1 ,N2 ,N3,N4,N5,N6,N7 ,TotalOT ,CkOver  ,NNote ,TotalW   ,W1 ,W2 ,W3 ,W4 ,W5 ,W6 ,W7    ) values(?,?,?,?,?,?,?,?,? ,?,?  ,? ,?   ,? ,? ,? ,? ,? ,? ,? ) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NM", Row1("Personid"))
                cExecute.sqlParameter_Value("@P2", "NV", Luser)
                cExecute.sqlParameter_Value("@P3", "NV", Idata(1))
                cExecute.sqlParameter_Value("@P4", "NV", Idata(2))
                cExecute.sqlParameter_Value("@P5", "NV", Idata(3))
                cExecute.sqlParameter_Value("@P6", "NV", Idata(4))
                cExecute.sqlParameter_Value("@P7", "NV", Idata(5))
                cExecute.sqlParameter_Value("@P8", "NV", Idata(6))
                cExecute.sqlParameter_Value("@P9", "NV", Idata(7))

                cExecute.sqlParameter_Value("@P10", "F", C5)
                cExecute.sqlParameter_Value("@P11", "I", T)
                cExecute.sqlParameter_Value("@P12", "NV", dataNote(0).Trim)


                cExecute.sqlParameter_Value("@P13", "F", ITOt_Total)

                cExecute.sqlParameter_Value("@P14", "NV", ITOt(1))
                cExecute.sqlParameter_Value("@P15", "NV", ITOt(2))
                cExecute.sqlParameter_Value("@P16", "NV", ITOt(3))
                cExecute.sqlParameter_Value("@P17", "NV", ITOt(4))
                cExecute.sqlParameter_Value("@P18", "NV", ITOt(5))
                cExecute.sqlParameter_Value("@P19", "NV", ITOt(6))
                cExecute.sqlParameter_Value("@P20", "NV", ITOt(7))

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' A failed insert is rolled back and the loop goes on with the next person, whose
                ' row is then simply missing.
                cExecute.Rollback()
            End Try
            cExecute.Close()


            Jcount(1) += 1

            ' Lets the form repaint and the progress bar show during the long loop.
            Application.DoEvents()

            If (XtraProgressBar1.BarValue < XtraProgressBar1.BarMax) Then
                ' Updates only on every 20th person; for example, with 200 people the 20th sets
                ' the bar to 10.
                If (Jcount(1) Mod 20) = 0 Then
                    XtraProgressBar1.BarValue = Int(Jcount(1) / Jcount(0) * 100)
                End If
            End If

        Next

        xgp1.Visible = False : xgp2.Visible = False
    End Sub

    Private Sub ccb1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ccb1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccb1.CloseUp
        ckCCB()
    End Sub

    Public Sub ckCCB()
        ' Only the Mic36 and Mic72 reports limit the range; every other report keeps whatever
        ' dates were picked.
        Select Case rpt_Name
            Case "Mic36", "Mic72"
            Case Else
                Exit Sub
        End Select
        ' Caps the end at six days after the start, giving seven days inclusive to match the seven
        ' day slots in CalMicro.
        If ccb2.Value.Date > ccb1.Value.AddDays(6).Date Then
            ccb2.Value = ccb1.Value.AddDays(6).Date
        End If

        ' If the end comes before the start, the start is moved to the end date, leaving a one-day
        ' range.
        If ccb2.Value.Date < ccb1.Value.Date Then
            ccb1.Value = ccb2.Value.Date
        End If
    End Sub


    ''' <summary>
    ''' Both date pickers run the same check when their dropdown closes.
    ''' </summary>
    Private Sub ccb2_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccb2.CloseUp
        ckCCB()
    End Sub
End Class
