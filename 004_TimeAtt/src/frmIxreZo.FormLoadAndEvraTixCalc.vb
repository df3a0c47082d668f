' Runs a time-attendance calculation form. On load, the form sets up its date, year and month
' pickers and the toolbar. When LoginTime.TypeProcess is 186, it also rebinds the gexPerson grid
' columns to result fields for one of two modes chosen by Case_. Button1 confirms, checks that a
' month and period are chosen, and sends control to the calculation for the current mode.
' CallEvraTixDEP reads people with a positive S_Money, deletes earlier results, and then writes
' one TAP_DataChie row per person from four per-person lookups. All steps share the form-level
' ds_Table, da_Table, sqlStr and cExecute.
Imports Janus.Windows.GridEX
Partial Public Class frmIxreZo
    Inherits System.Windows.Forms.Form

    Private Sub frmDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        LoadNavigation()
        CkloadData()
        ccb2.Value = Now
        ccb1.Value = Now
        ccmYear.Value = Now

        ' The month list is filled into ds_Table before it is bound. mccMonth.Value is later used
        ' as Month_ in every query and insert.
        LoadTableMaster.TAM_Month(ds_Table) : mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        Call SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ

        Call setOptinClick()
        Call Load_DataSelect()
        Call LoadConfig()
        'Setgrid 
        If LoginTime.TypeProcess = 186 Then
            For ix As Integer = 7 To gexPerson.Tables(0).Columns.Count - 1
                gexPerson.Tables(0).Columns(ix).Visible = False
            Next
            ' Mode 1 binds the grid to fields such as Money_, Late and Early, and Button1 runs
            ' CallSaHAThai for it. GroupBox6 takes GroupBox4's left position because GroupBox4 is
            ' hidden.
            If Case_ = 1 Then
                TabPage1.Text = "การคิดเงินค่าอายุงาน"
                Label4.Text = "ช่วงวันที่คำนวน"
                Button1.Text = "ประมวลผล"
                Label7.Text = "อายุงาน"
                GroupBox4.Visible = False : GroupBox2.Visible = False : GroupBox6.Visible = True : GroupBox6.Left = GroupBox4.Left

                gexPerson.Tables(0).Columns("Column3").DataMember = "Avg_" : gexPerson.Tables(0).Columns("Column3").Caption = "อายุงาน" : gexPerson.Tables(0).Columns("Column3").Visible = True : gexPerson.Tables(0).Columns("Column3").Width = 60
                gexPerson.Tables(0).Columns("Column4").DataMember = "Money_" : gexPerson.Tables(0).Columns("Column4").Caption = "เงินค่าอายุงาน" : gexPerson.Tables(0).Columns("Column4").CellStyle.BackColor = Color.LavenderBlush : gexPerson.Tables(0).Columns("Column4").Visible = True : gexPerson.Tables(0).Columns("Column4").Width = 80
                gexPerson.Tables(0).Columns("Column7").DataMember = "Late" : gexPerson.Tables(0).Columns("Column7").Caption = "สาย(ครั้ง)" : gexPerson.Tables(0).Columns("Column7").Visible = True : gexPerson.Tables(0).Columns("Column7").Width = 60
                gexPerson.Tables(0).Columns("Column8").DataMember = "Early" : gexPerson.Tables(0).Columns("Column8").Caption = "ออกก่อน(ครั้ง)" : gexPerson.Tables(0).Columns("Column8").Visible = True : gexPerson.Tables(0).Columns("Column8").Width = 80

                gexPerson.Tables(0).Columns("Column5").DataMember = "fABsent" : gexPerson.Tables(0).Columns("Column5").Caption = "ขาดงาน(ชม)" : gexPerson.Tables(0).Columns("Column5").Visible = True : gexPerson.Tables(0).Columns("Column5").Width = 80
                gexPerson.Tables(0).Columns("Column6").DataMember = "fL1" : gexPerson.Tables(0).Columns("Column6").Caption = "รวมลา(ชม)" : gexPerson.Tables(0).Columns("Column6").Visible = True : gexPerson.Tables(0).Columns("Column6").Width = 60
                gexPerson.Tables(0).Columns("Column1").DataMember = "De_Money" : gexPerson.Tables(0).Columns("Column1").Caption = "% หัก" : gexPerson.Tables(0).Columns("Column1").Visible = True : gexPerson.Tables(0).Columns("Column1").Width = 60
                gexPerson.Tables(0).Columns("Column2").DataMember = "fL2" : gexPerson.Tables(0).Columns("Column2").Caption = "เงินหัก" : gexPerson.Tables(0).Columns("Column2").Visible = True : gexPerson.Tables(0).Columns("Column2").Width = 60
                gexPerson.Tables(0).Columns("Column16").DataMember = "Total_" : gexPerson.Tables(0).Columns("Column16").Caption = "คงเหลือ" : gexPerson.Tables(0).Columns("Column16").Visible = True : gexPerson.Tables(0).Columns("Column16").Width = 60
                gexPerson.Tables(0).Columns("Column9").DataMember = "Note_" : gexPerson.Tables(0).Columns("Column9").Caption = "หมายเหตุ" : gexPerson.Tables(0).Columns("Column9").Visible = True : gexPerson.Tables(0).Columns("Column9").Width = 200


            End If
            ' Mode 2 removes TabPage2 from the tab control outright, so this form instance cannot
            ' show it again without adding it back.
            If Case_ = 2 Then
                TabPage1.Text = "การคิดเงินแผนก"
                Label4.Text = "ช่วงวันที่คำนวน"
                Button1.Text = "ประมวลผล"
                GroupBox4.Visible = False : GroupBox2.Visible = False : GroupBox5.Visible = False : GroupBox6.Visible = False : TabControl1.Controls.Remove(TabPage2)
                ' These DataMember names must match the columns written by CallEvraTixDEP: Avg_
                ' for the rate, fL1 to fL5 for the day counts, Total_ for the money and Note_ for
                ' the note.
                gexPerson.Tables(0).Columns("Column3").DataMember = "Avg_" : gexPerson.Tables(0).Columns("Column3").Caption = "เงิน/วัน" : gexPerson.Tables(0).Columns("Column3").Visible = True : gexPerson.Tables(0).Columns("Column3").Width = 60 : gexPerson.Tables(0).Columns("Column3").CellStyle.BackColor = Color.LavenderBlush
                ' fL1 holds the count of HD days, fL2 holds 1 when any diligent record exists, fL3
                ' holds converted work days, fL4 holds holiday days with overtime, and fL5 holds
                ' their sum.
                gexPerson.Tables(0).Columns("Column4").DataMember = "fL1" : gexPerson.Tables(0).Columns("Column4").Caption = "วันหยุดประจำปี" : gexPerson.Tables(0).Columns("Column4").Visible = True : gexPerson.Tables(0).Columns("Column4").Width = 80
                gexPerson.Tables(0).Columns("Column7").DataMember = "fL2" : gexPerson.Tables(0).Columns("Column7").Caption = "ได้เบี้ยขยัน" : gexPerson.Tables(0).Columns("Column7").Visible = True : gexPerson.Tables(0).Columns("Column7").Width = 80
                gexPerson.Tables(0).Columns("Column8").DataMember = "fL3" : gexPerson.Tables(0).Columns("Column8").Caption = "วันทำงาน" : gexPerson.Tables(0).Columns("Column8").Visible = True : gexPerson.Tables(0).Columns("Column8").Width = 80
                gexPerson.Tables(0).Columns("Column5").DataMember = "fL4" : gexPerson.Tables(0).Columns("Column5").Caption = "ทำงานวันหยุด" : gexPerson.Tables(0).Columns("Column5").Visible = True : gexPerson.Tables(0).Columns("Column5").Width = 80
                gexPerson.Tables(0).Columns("Column6").DataMember = "fL5" : gexPerson.Tables(0).Columns("Column6").Caption = "รวมวันทั้งหมด" : gexPerson.Tables(0).Columns("Column6").Visible = True : gexPerson.Tables(0).Columns("Column6").Width = 80
                gexPerson.Tables(0).Columns("Column1").DataMember = "Total_" : gexPerson.Tables(0).Columns("Column1").Caption = "เงินที่ได้รับ" : gexPerson.Tables(0).Columns("Column1").Visible = True : gexPerson.Tables(0).Columns("Column1").Width = 80 : gexPerson.Tables(0).Columns("Column1").CellStyle.BackColor = Color.LavenderBlush
                gexPerson.Tables(0).Columns("Column2").DataMember = "Note_" : gexPerson.Tables(0).Columns("Column2").Caption = "หมายเหตุ" : gexPerson.Tables(0).Columns("Column2").Visible = True : gexPerson.Tables(0).Columns("Column2").Width = 200

                ' This second toolbar call replaces the one made earlier in load. In mode 2 it
                ' leaves only the thirteenth flag set.
                Call SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
            End If
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The default button is No, so pressing Enter cancels. A blank month or period then
        ' returns silently, before the progress panels are shown.
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = DialogResult.No Then Return
        If mccMonth.Text.Trim = "" Then Return
        If ccmPeriod.Text.Trim = "" Then Return
        Me.xgp1.Visible = True : Me.xgp2.Visible = True
        ' Refresh repaints the progress panels before the long calculation blocks the UI thread.
        Me.Refresh()
        If LoginTime.TypeProcess = 186 Then
            If Case_ = 1 Then Call CallSaHAThai()
            If Case_ = 2 Then Call CallEvraTixDEP()
            ' This runs after either mode's calculation, even when CallEvraTixDEP returned early
            ' after showing an error.
            Call Load_DataOption()
        Else
            Call CallChi()
        End If


        ' CallEvraTixDEP reports its own errors and returns normally, so the panels are hidden
        ' even after a failed run.
        Me.xgp1.Visible = False : Me.xgp2.Visible = False
    End Sub

 
    ''' <summary>
    ''' Calculates department pay per person for the chosen year, month and period. Each person gets
    ''' one TAP_DataChie row stored under period + 10, with day counts from TAM_TimeDay and
    ''' TAP_Diligent and money equal to total days times S_Money.
    ''' </summary>
    Sub CallEvraTixDEP()
        ' These constants index Num; slots 0 and 7 to 11 are never used.
        Const ลาพักร้อน_NumR As Integer = 1
        Const เบี้ยขยัน_NumR As Integer = 2
        Const ทำงาน_NumR As Integer = 3
        Const ทำงานวันหยุด_NumR As Integer = 4
        Const รวม_NumR As Integer = 5
        Const เงิน_NumR As Integer = 6
        ' Date1 uses slots 1 and 2 for the range start and end. Datex(0) holds the person count
        ' and Datex(1) the number processed so far.
        Dim Date1(2) As Date, Datex(2) As Long
        Dim Num(11) As Double


        Dim NoteD, sqlWh As String
        Dim dra As DataRow

        Dim AvgD As Double

        Dim numDay As String
        NoteD = "" : Date1(1) = ccb1.Value : Date1(2) = ccb2.Value
        ' If the Person table does not exist yet, Tables returns Nothing and Clear throws. The
        ' empty Catch lets the first run continue.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        'delete
        sqlStr = LoginTime.L_Wh & " and ( TAP_DataTime.S_Money > 0   ) "
        sqlStr = "Select     PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName , PNT_Person.PersonID, PNT_Person.TypeProcessSalary , PNT_Person.PersonCode , TAP_DataTime.S_Money  " & LoginTime.sqlForm & " INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID " & sqlStr & "  Order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        Datex(0) = 0
        Datex(1) = 0
        Datex(2) = 0
        XtraProgressBar1.BarValue = 0
        ' Datex(0) is the divisor for the progress percentage. With zero people the loop body
        ' never runs, so no division by zero occurs.
        Datex(0) = ds_Table.Tables("Person").Rows.Count
        cExecute = New connExecute("")
        Try
            ' Results for this mode are stored under period + 10, and the insert below uses the
            ' same offset. Deleting every row for that year, month and offset period first makes a
            ' rerun replace the results instead of adding to them. If the delete fails, it is
            ' rolled back and processing stops.
            cmdsqlStr = "Delete TAP_DataChie  Where  Period_ =" & Val(ccmPeriod.Text & "") + 10 & " and   Year_=" & ccmYear.Value.Year & " and Month_ =" & mccMonth.Value & "  "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection() : cExecute.Transaction() : cExecute.ExecuteNonQuery() : cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        Dim SSS As String
        SSS = ""

        ' All four lookups reuse the "ckLeave" table. Each lookup clears it first so rows from the
        ' previous lookup or person are not counted.
        For Each Dr_List As DataRow In ds_Table.Tables("Person").Rows
            NoteD = ""
            Datex(1) += 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then

                ' For example, with 3 of 8 people done, 3 / 8 * 100 = 37.5 and Int gives 37. The
                ' guard above stops updates once BarValue reaches BarMax.
                XtraProgressBar1.BarValue = CInt(Int(Datex(1) / Datex(0) * 100))
                XtraProgressBar1.TextBegin = Dr_List("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            ' S_Money is the daily rate for this person. It is stored as Avg_ and later multiplied
            ' by the total day count.
            AvgD = Dr_List("S_Money")

            '------------Clear รอคำนวน

            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try

            ' HD days between the two picker dates, both ends included, are counted by row. Their
            ' two-digit day numbers are joined with commas into the note, for example "(05,12)".
            sqlWh = " and ( TypeOT='HD' )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(Date1(1)) & "' and '" & ConvertDate(Date1(2)) & "') "

            sqlStr = "SELECT  WorkDay   From TAM_TimeDay Where Personid=" & Dr_List("personID") & sqlWh
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            Num(ลาพักร้อน_NumR) = 0
            numDay = ""
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                Num(ลาพักร้อน_NumR) = ds_Table.Tables("ckLeave").Rows.Count
                For Each dra In ds_Table.Tables("ckLeave").Rows
                    If numDay = "" Then numDay &= Format(dra("WorkDay"), "dd") Else numDay &= "," & Format(dra("WorkDay"), "dd")
                Next
                If numDay <> "" Then NoteD &= "วันหยุดประจำปี(" & numDay & ")"
            End If
            '-----------Diligent
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' The diligent lookup uses the raw period, not period + 10. Any matching row with
            ' B_Diligent above zero sets the value to 1, however many rows match.
            sqlWh = " and TAP_Diligent.B_Diligent >0 and   TAP_Diligent.Diligent_Year =" & ccmYear.Value.Year & " and  TAP_Diligent.Diligent_Month =" & mccMonth.Value & " and  TAP_Diligent.Diligent_Period =" & Val(ccmPeriod.Text & "")
            sqlStr = "SELECT  B_Diligent  From TAP_Diligent Where Personid=" & Dr_List("personID") & sqlWh
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

            Num(เบี้ยขยัน_NumR) = 0  ' เบี้ยขยัน
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then Num(เบี้ยขยัน_NumR) = 1
            '-----------End Diligent
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try

            sqlWh = " and ( TypeOT='N' )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(Date1(1)) & "' and '" & ConvertDate(Date1(2)) & "') "

            ' Sum of C_DayInc_D over N-type days. The sum is NULL when no rows match, and the
            ' DBNull check then leaves the value at 0.
            sqlStr = "SELECT  sum(C_DayInc_D) as C  From TAM_TimeDay Where Personid=" & Dr_List("personID") & sqlWh
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            Num(ทำงาน_NumR) = 0
            If ds_Table.Tables("ckLeave").Rows.Count > 0 AndAlso Not IsDBNull(ds_Table.Tables("ckLeave").Rows(0)("C")) Then
                Num(ทำงาน_NumR) = Val(ds_Table.Tables("ckLeave").Rows(0)("C"))
                ' The sum is converted to days with HP_M for monthly-paid staff ("M") and with
                ' HP_D otherwise. For example, 96 / 8 = 12. Format with CkDigi then rounds it, and
                ' the result is stored back as a Double.
                If Dr_List("TypeProcessSalary") = "M" Then
                    Num(ทำงาน_NumR) = Num(ทำงาน_NumR) / LoginTime.HP_M
                Else
                    Num(ทำงาน_NumR) = Num(ทำงาน_NumR) / LoginTime.HP_D
                End If
                Num(ทำงาน_NumR) = Format(Num(ทำงาน_NumR), CkDigi)
            End If

            ''        '------3
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' Counts H-type days in the range that have overtime in any of OTH1 to OTH6.
            sqlWh = " and ( TypeOT='H') and  (TAM_TimeDay.OTH1>0 or TAM_TimeDay.OTH2>0 or TAM_TimeDay.OTH3>0 or TAM_TimeDay.OTH4>0 or TAM_TimeDay.OTH5>0 or TAM_TimeDay.OTH6>0)  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(Date1(1)) & "' and '" & ConvertDate(Date1(2)) & "') "
            sqlStr = "SELECT  WorkDay   From TAM_TimeDay Where Personid=" & Dr_List("personID") & sqlWh
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            Num(ทำงานวันหยุด_NumR) = 0
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                Num(ทำงานวันหยุด_NumR) = ds_Table.Tables("ckLeave").Rows.Count
            End If
            ''-------
            cExecute = New connExecute("")
            Try
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO TAP_DataChie(PersonID, Year_, Month_, Period_, Avg_ ,fL1 , fL2 ,fL3 ,fL4, fL5, Total_ ,Note_ )  VALUES(?,?,?,?,?,?,?,?,?,?,?,?) "
            cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
            ' The placeholders are positional "?" markers, so the order of these calls must match
            ' the column list in the INSERT.
            cExecute.sqlParameter_Value("@p1", "NM", Dr_List("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & "") + 10)
            ' Each numeric field with a value of zero is written as NULL rather than 0.
            If AvgD = 0 Then
                cExecute.sqlParameter_Value("@p5", "F", System.DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p5", "F", Format(AvgD, CkDigi))
            End If

            If Num(ลาพักร้อน_NumR) = 0 Then
                cExecute.sqlParameter_Value("@p6", "F", System.DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p6", "F", Num(ลาพักร้อน_NumR))
            End If
            If Num(เบี้ยขยัน_NumR) = 0 Then
                cExecute.sqlParameter_Value("@p7", "F", System.DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p7", "F", Num(เบี้ยขยัน_NumR))
            End If
            If Num(ทำงาน_NumR) = 0 Then
                cExecute.sqlParameter_Value("@p8", "F", System.DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p8", "F", Num(ทำงาน_NumR))
            End If

            If Num(ทำงานวันหยุด_NumR) = 0 Then
                cExecute.sqlParameter_Value("@p9", "F", System.DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p9", "F", Num(ทำงานวันหยุด_NumR))
            End If

            ' For example, 1 HD day + 1 diligent + 12 work days + 2 holiday days = 16. With a rate
            ' of 300, the money is 4800.
            Num(รวม_NumR) = Num(ลาพักร้อน_NumR) + Num(เบี้ยขยัน_NumR) + Num(ทำงาน_NumR) + Num(ทำงานวันหยุด_NumR)
            If Num(รวม_NumR) = 0 Then
                cExecute.sqlParameter_Value("@p10", "F", System.DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p10", "F", Num(รวม_NumR))
            End If

            ' The money uses the unrounded AvgD, and only the product is rounded with CkDigi.
            Num(เงิน_NumR) = Num(รวม_NumR) * AvgD
            If Num(เงิน_NumR) = 0 Then
                cExecute.sqlParameter_Value("@p11", "F", System.DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p11", "F", Format(Num(เงิน_NumR), CkDigi))
            End If

            ' Appending "" keeps the note an empty string rather than NULL when no HD days were
            ' found.
            cExecute.sqlParameter_Value("@p12", "NV", NoteD & "")

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
            cExecute = Nothing
            ' DoEvents lets the progress bar repaint and the window respond between people.
            System.Windows.Forms.Application.DoEvents()

        Next
  
        ' This message is shown only after every person has been processed without an error.
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
