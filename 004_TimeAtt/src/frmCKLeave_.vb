' Lists people whose approved leave, together with the days off and holidays directly before and
' after it, adds up to CountLeave days, and shows them in the grid gexTime. CKLeave_ loads the
' filtered people and, for each approved leave of type 1, 3 or 4 that overlaps the dateS to DateE
' range, seeds the form-level counter ck4Leave and the text TmpNote from that leave. It then calls
' Load_shift_Hoiday for each day inside a multi-day leave, and the recursive walkers Load_shiftDay
' (backwards) and Load_shiftDayNext (forwards). The walkers add to the counter and the note for
' each adjoining day off, half-day pair, leave or company holiday, until a working day, the
' three-day window or the threshold stops them. A row goes into tmp_CkLeave only when the counter
' reaches CountLeave, and Button2 passes a copy of that table to the export dialog.
Option Explicit On
Public Class frmCKLeave_

    'Stuff needed for Navifation events
    Dim ds_Navigation As New DataSet, da_Navigation As New Mydata(adoConn, "", "")
    '-**สำหรับ Load ข้อมูลจาก Table  Master เPNM_Initial
    Dim LoadTableMaster As New ConnLoadTableMaster, ds_Table As New DataSet, da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' ds holds the result table tmp_CkLeave. It lives as long as the form, so the grid binding and
    ''' the export in Button2 both read it after CKLeave_ has filled it.
    ''' </summary>
    Dim ds As New DataSet, ds_DataLoad As New DataSet, da_DataLoad As New Mydata(adoConn, "", "")


    Dim CkAED As String   '//เช็คความต้องการ ว่าเป็นแบบ  Add,Edit,Del
    Dim GNode As TreeNode
    Public tmpID As String
    Dim GroupBy As String
    Dim dr As DataRow   '-'- ใช้สำหรับ แสดงข้อมูล กรณีเดียวกับ แบบ Nav
    Dim ck_Loaddata As Integer   '= เอาตัวแปรนี้ ไว้ดูว่า ถูกเรียกใช้ในกรณีไหน
    Dim ck_loadFirst As Boolean
#Region " **สำหรับ เก็บ Date ของ"
    'เอาไว้ใช้เพื่อเก็บค่าเวลาเริ่มงาน
    Dim LabelTime(40) As String
    Dim InComeAutoTime(40) As String
    Dim i As Integer 'สำหรับ Loadข้อมูลเริ่่มต้น
    Public CkShow As Boolean = False   'เอาไว้เช็คดูว่า บอกความต่างของชวลาเก็บเข้า Database หรือ เรียกแสดงต่าง กับ AddHour
    Public CaseShow As Boolean = False
#End Region
#Region "ตัวแปรสำหรับวิ่ง ProgressBar"
    Dim PgBar(2) As Long
#End Region
    ''' <summary>
    ''' Threshold in days. A leave is reported once its own days plus the adjoining days off reach
    ''' this value, and the walkers stop adding once the counter gets there.
    ''' </summary>
    Dim CountLeave As Integer = 4
    Dim YLoad, MLoad, PLoad As String

    ''' <summary>
    ''' Text for the Note column of the leave being checked. CKLeave_ resets it for each leave and
    ''' the three helper functions append comma-separated pieces to it, so the helpers must run only
    ''' after that reset.
    ''' </summary>
    Dim TmpNote As String
    ''' <summary>
    ''' Running day count for the leave being checked, shared with the helpers. It is an Integer, so
    ''' fractional totals assigned to it are rounded (0.5 becomes 0, 1.5 becomes 2).
    ''' </summary>
    Dim ck4Leave As Integer
    ''' <summary>
    ''' Both range pickers start at today. The captions of the grid columns Cm1 and Cm2 are taken
    ''' from the labels held in LoginTime.
    ''' </summary>
    Private Sub frmPayroll_process_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dateS.Value = Now
        DateE.Value = Now
        SetToolsBar(tlbMenubar, True, True, False, False, False, False, False, False, False, False, False, False, True, "")
        dateS.Value = Now

        gexTime.Tables(0).Columns("Cm1").Caption = LoginTime.L_Cmb1
        gexTime.Tables(0).Columns("Cm2").Caption = LoginTime.L_Cmb2

    End Sub

    Sub CkloadData()

    End Sub

#Region "ใส่ -- Code ของ--แต่ละปุ่มของ--แถบเครื่องมือ--"
    Sub LoadData(ByVal ID As String)

    End Sub


#Region " Sub ButtonClick"
    ''' <summary>
    ''' Buttons are told apart by their Tag. Only 1, 6 to 9 and 13 do anything, and the other tags
    ''' fall through with no effect.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1 'ส่วนนี้ทำเมื่อ click ปุ่ม Add

                ' Opens the food-list dialog modally for the date part of dateS and puts that
                ' date, as day/month/year, in its title.
                Dim dlg As New frmAddListFood
                dlg.date_ = dateS.Value.Date
                dlg.Text = "การจัดอาหาร ประจำวันที่  " & Format(dlg.date_, "dd/MMM/yyyy")
                dlg.ShowDialog()
            Case 2 'ส่วนนี้ทำเมื่อ click ปุ่ม edit

            Case 3 'ส่วนนี้ทำเมื่อ click ปุ่ม Delete

            Case 4 'ส่วนนี้ทำเมื่อ click ปุ่ม Save

            Case 5 'ส่วนนี้ทำเมื่อ click ปุ่ม cancel

            Case 6 '*--Move First
                ' Tags 6 to 9 move the current position within the Navigation table of
                ' ds_Navigation through the Mydata helpers.
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
            Case 7 '---Move Previous 
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
            Case 8 '---Move Next
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
            Case 9 '---Move Last
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
            Case 10

            Case 11

            Case 12

            Case 13
                Me.Close()
        End Select
    End Sub

#End Region

#End Region
    ''' <summary>
    ''' Puts the main window's title back when this form closes.
    ''' </summary>
    Private Sub frmBeforeProcess_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        CKLeave_()
    End Sub

    ''' <summary>
    ''' Rebuilds tmp_CkLeave from scratch. It runs one person query, then one leave query per
    ''' person, and for each leave found it calls the helper functions that change ck4Leave and
    ''' TmpNote before deciding whether to add a row.
    ''' </summary>
    Sub CKLeave_()
        Dim da As New Mydata(adoConn, "", "")
        Dim drr, drr2, drrNew As DataRow
        Dim dss As New DataSet, sql As String

        ' The progress panels stay visible during the run and are hidden again just before the
        ' grid is rebound.
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        Dim tmpTblView As DataTable
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0

        ' A new table is built on every run. On a second run, adding it to ds fails because a
        ' table with that name already exists; the Catch swallows the error, so the table from the
        ' first run is kept and is emptied below.
        tmpTblView = New DataTable()
        Try
            tmpTblView.TableName = "tmp_CkLeave"

            tmpTblView.Columns.Add(New DataColumn("PersonID", GetType(Double)))
            tmpTblView.Columns.Add(New DataColumn("PersonCode_", GetType(String)))
            tmpTblView.Columns.Add(New DataColumn("Position", GetType(String)))
            tmpTblView.Columns.Add(New DataColumn("NName", GetType(String)))
            tmpTblView.Columns.Add(New DataColumn("CM1", GetType(String)))
            tmpTblView.Columns.Add(New DataColumn("CM2", GetType(String)))

            tmpTblView.Columns.Add(New DataColumn("CM3", GetType(String)))
            tmpTblView.Columns.Add(New DataColumn("CM4", GetType(String)))
            tmpTblView.Columns.Add(New DataColumn("CM5", GetType(String)))
            tmpTblView.Columns.Add(New DataColumn("CM6", GetType(String)))
            tmpTblView.Columns.Add(New DataColumn("typeLeave", GetType(String)))
            tmpTblView.Columns.Add(New DataColumn("Leave_DateTotal", GetType(String)))
            tmpTblView.Columns.Add(New DataColumn("Memo", GetType(String)))
            tmpTblView.Columns.Add(New DataColumn("Note", GetType(String)))

            ds.Tables.Add(tmpTblView)

        Catch except As Exception
        End Try


        ' The grid is unbound while the table is cleared and refilled, and bound again at the end
        ' of the method.
        gexTime.DataBindings.Clear()
        Try
            ds.Tables("tmp_CkLeave").Clear()

        Catch except As Exception
        End Try
        Try
            ' Person rows from an earlier run are cleared first. On the first run the table does
            ' not exist yet, and the Catch covers that case.
            ds_Table.Tables("PNT_Person").Clear()

        Catch except As Exception
        End Try
        ' NName joins the title, first name and last name. Each CmbN name column is its code
        ' joined to its Thai name, and these fill CM1 to CM6 in the result.
        sql = " SELECT   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID, PNT_Person.PersonCode,PNT_Person.PersonCardID,  PNT_Person.InitialID,  PNM_Initial.InitialCode,PNM_Initial.InitialT,  PNM_Initial.InitialE, PNT_Person.FnameT, PNT_Person.LnameT,  PNM_Sex.SexT, PNM_Position.PositionCode,  PNM_Position.PositionNameT as PositionNameT,  PNM_Cmb1.Cmb1Code, PNM_Cmb1.Cmb1Code +''+  PNM_Cmb1.Cmb1NameT as Cmb1NameT,  PNM_Cmb6.Cmb6Code, PNM_Cmb6.Cmb6Code  + ''+ PNM_Cmb6.Cmb6NameT as Cmb6NameT, PNM_Cmb4.Cmb4Code,PNM_Cmb4.Cmb4Code +''+ PNM_Cmb4.Cmb4NameT as Cmb4NameT, PNM_Cmb3.Cmb3Code,PNM_Cmb3.Cmb3Code +''+ PNM_Cmb3.Cmb3NameT as Cmb3NameT,  PNM_Cmb2.Cmb2Code,PNM_Cmb2.Cmb2Code+ '' + PNM_Cmb2.Cmb2NameT as Cmb2NameT , PNM_Cmb5.Cmb5Code , PNM_Cmb5.Cmb5Code +''+ PNM_Cmb5.Cmb5NameT as Cmb5NameT    "
        ' The rest of the statement, after the selected columns, comes from LoginTime.sqlForm and
        ' LoginTime.L_Wh. The people come back ordered by PersonCode.
        sqlStr = sql & ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID " & LoginTime.sqlForm & "  " & _
          LoginTime.L_Wh & _
            "   order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)

        '------------------------------------------
        Dim Da1, Dh, DLoop As Date

        ' One pass per person. ck4Leave and TmpNote are reset per leave, not per person, so each
        ' leave of a person is judged on its own.
        For Each drr In ds_Table.Tables("PNT_Person").Rows

            Try
                dss.Tables("LeaveOtherTime").Clear()
            Catch except As Exception
            End Try

            ' Picks approved (Approve='A'), not deleted leave of types 1, 3 and 4 that overlaps
            ' the range. The end bound is one day past DateE: with dateS on day 1 and DateE on day
            ' 10, leave starting on or before day 11 and ending on or after day 1 is returned.
            sqlStr = "SELECT  TAP_LeaveForm.*,TAM_Leave.ckLeaveAll  ,TAM_Leave.Leave_NameT FROM TAP_LeaveForm INNER JOIN  TAM_Leave ON  TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave  Where  ( TAP_LeaveForm.Leave_type = 1  or  TAP_LeaveForm.Leave_type = 3 or  TAP_LeaveForm.Leave_type = 4          ) and  TAP_LeaveForm.PersonID=" & drr!PersonID & " and TAP_LeaveForm.StatusDel=0 and TAP_LeaveForm.Approve='A' and  (TAP_LeaveForm.Leave_DateS <= '" & M_Num.ConvertDate(DateE.Value.AddDays(1)) & "') AND (TAP_LeaveForm.Leave_DateE >= '" & M_Num.ConvertDate(dateS.Value) & "')   "
            da.GetDataset(dss, sqlStr, "LeaveOtherTime", False)

            If dss.Tables("LeaveOtherTime").Rows.Count > 0 Then   '-- ปกติ
                For Each drr2 In dss.Tables("LeaveOtherTime").Rows
                    TmpNote = ""
                    ck4Leave = 0
                    Da1 = CDate(drr2("Leave_DateS"))
                    Dh = CDate(drr2("Leave_DateE"))
                    ' A leave that on its own already reaches the threshold is reported directly.
                    ' Only holidays inside its span are added to the note, and the days around it
                    ' are not walked.
                    If Val(drr2("Leave_DateTotal") & "") >= CountLeave Then
                        ck4Leave = Val(drr2("Leave_DateTotal") & "")
                        TmpNote = Format(Da1, "dd/MM") & "-" & Format(Dh, "dd/MM") & " ลา "
                        ' For a one-day leave the loop over its days is skipped.
                        If Not Da1.Date = Dh.Date Then
                            DLoop = Da1
                            Do While DLoop <= Dh
                                ' Every calendar day from start to end, both ends included, is
                                ' checked. Each day off or company holiday inside the leave adds
                                ' one to the count and a piece to the note.
                                Load_shift_Hoiday(DLoop, CDbl(drr("PersonID")))
                                DLoop = DLoop.AddDays(1)
                            Loop
                        End If

                    Else
                        ' A leave with a positive total below the threshold starts the count at
                        ' its own total. The days around it then decide whether it reaches
                        ' CountLeave.
                        If Val(drr2("Leave_DateTotal") & "") > 0 Then
                            ck4Leave = Val(drr2("Leave_DateTotal") & "")
                            If Da1.Date = Dh.Date Then
                                TmpNote = Format(Da1, "dd/MM") & " ลา "
                            Else
                                TmpNote = Format(Da1, "dd/MM") & "-" & Format(Dh, "dd/MM") & " ลา "
                            End If
                            If Not Da1.Date = Dh.Date Then
                                DLoop = Da1
                                Do While DLoop <= Dh
                                    Load_shift_Hoiday(DLoop, CDbl(drr("PersonID")))
                                    DLoop = DLoop.AddDays(1)
                                Loop
                            End If
                            ' Walks back from the day before the leave to three days before it.
                            ' For example, a Mon-Tue leave with total 2 and Saturday and Sunday
                            ' off: Sunday makes 3, Saturday makes 4, and Friday is never checked
                            ' because the threshold has been reached.
                            Load_shiftDay(Da1.AddDays(-1), CDbl(drr("PersonID")), Da1.AddDays(-3))
                            ' The forward walk, from one to three days after the leave, runs only
                            ' if the backward walk left the count below the threshold.
                            If ck4Leave < CountLeave Then
                                Load_shiftDayNext(Dh.AddDays(1), CDbl(drr("PersonID")), Dh.AddDays(3))
                            End If
                        Else
                            ' A total of zero or blank starts the count at 0. Passing Da1 as both
                            ' start and end checks only the leave's own day, which counts only if
                            ' it is itself a day off, a pair of half-day leaves or a company
                            ' holiday.
                            Load_shiftDay(Da1, CDbl(drr("PersonID")), Da1)
                            Load_shiftDay(Da1.AddDays(-1), CDbl(drr("PersonID")), Da1.AddDays(-3))
                            If ck4Leave < CountLeave Then
                                Load_shiftDayNext(Dh.AddDays(1), CDbl(drr("PersonID")), Dh.AddDays(3))
                            End If
                        End If
                    End If


                    ' Only leaves whose combined count reached CountLeave become result rows.
                    If ck4Leave >= CountLeave Then
                        drrNew = ds.Tables("tmp_CkLeave").NewRow
                        'tmp_CkLeave 
                        drrNew!PersonID = drr("PersonID")
                        ' Joining with a string makes a null code or name into text before it is
                        ' stored.
                        drrNew!PersonCode_ = drr("PersonCode") & " "
                        drrNew!NName = drr("NName") & " "
                        drrNew!CM1 = drr("Cmb1NameT")
                        drrNew!CM2 = drr("Cmb2NameT")
                        drrNew!CM3 = drr("Cmb3NameT")
                        drrNew!CM4 = drr("Cmb4NameT")
                        drrNew!CM5 = drr("Cmb5NameT")
                        drrNew!CM6 = drr("Cmb6NameT")
                        drrNew!Position = drr("PositionNameT")
                        drrNew!typeLeave = drr2("Leave_NameT")
                        ' When the stored total is zero or blank, the row shows 0.5.
                        If Val(drr2("Leave_DateTotal") & "") > 0 Then
                            drrNew!Leave_DateTotal = drr2("Leave_DateTotal") & ""
                        Else
                            drrNew!Leave_DateTotal = 0.5
                        End If
                        drrNew!Memo = drr2("Leave_Memo") & ""
                        drrNew!Note = TmpNote & ""

                        ds.Tables("tmp_CkLeave").Rows.Add(drrNew)
                    End If

                Next

            End If
        Next


        xgp1.Visible = False
        xgp2.Visible = False
        ' Rebinding shows the refilled table in the grid.
        gexTime.SetDataBinding(ds, "tmp_CkLeave")

    End Sub

    ''' <summary>
    ''' Walks backwards one day at a time from Td while Td is not earlier than EndDay. For a day
    ''' off, a pair of half-day leaves or a company holiday it adds 1 and moves to the day before;
    ''' for a type-1 leave covering Td it adds that leave's total and jumps to the day before the
    ''' leave starts. Any other day ends the walk. Each call uses its own DataSet, so only ck4Leave
    ''' and TmpNote are shared.
    ''' </summary>
    Function Load_shiftDay(ByVal Td As Date, ByVal tmpID As Double, ByVal EndDay As Date)

        Dim ckhDay, CkLeaveAll As Boolean
        Dim dss As New DataSet, da As New Mydata(adoConn, "", "")
        ckhDay = False
        CkLeaveAll = False
        Dim ID_PlateHoliday As Double = 0
        ' Once the threshold is reached, every further call returns at once, which also ends the
        ' recursion.
        If ck4Leave >= CountLeave Then
            Exit Function
        End If
        If Td < EndDay Then
            Exit Function
        End If
        ' The person's shift template and holiday plate. ID_PlateHoliday stays 0 when the person
        ' has no row here.
        sqlStr = " SELECT ID_Shifttemplate ,ID_PlateHoliday   FROM  TAP_DataTime  Where PersonID=" & Val(tmpID)
        da.GetDataset(dss, sqlStr, "Person", False)
        If dss.Tables("Person").Rows.Count > 0 Then

            ID_PlateHoliday = da.DS_GetColum(Me, dss, "ID_PlateHoliday", "Person")


        End If
        ' The template detail row for Td's month and year holds one column pair per day of the
        ' month, so day 15 reads CKH15 and DS15.
        If dss.Tables("Person").Rows.Count > 0 And Not Trim(da.DS_GetColum(Me, dss, "ID_Shifttemplate", "Person") & "") = "" Then
            sqlStr = " SELECT CKH" & CStr(Td.Day) & " ,DS" & CStr(Td.Day) & "   FROM  TAM_ShifttemplateDetail Where  ID_Shifttemplate=" & Val(da.DS_GetColum(Me, dss, "ID_Shifttemplate", "Person") & "") & " and  work_Month= " & CStr(Td.Month) & "  and  Work_Year=" & CStr(Td.Year)
            da.GetDataset(dss, sqlStr, "DS_1", False)

            If dss.Tables("DS_1").Rows.Count > 0 Then
                ' The day-off flag from the template is used only when that day's DS value is not
                ' empty.
                If dss.Tables("DS_1").Rows(0)("DS" & CStr(Td.Day)) & "" <> "" Then
                    CkLeaveAll = dss.Tables("DS_1").Rows(0)("CKH" & CStr(Td.Day))
                End If
            End If
        End If


        ckhDay = CkLeaveAll
        ' The person's own TAM_Work row for the month replaces the template's flag, but only when
        ' its DS value for the day is not empty.
        sqlStr = " SELECT  CKH" & CStr(Td.Day) & ",DS" & CStr(Td.Day) & "  FROM  TAM_Work Where  PersonID=" & Val(tmpID) & " and  work_Month= " & CStr(Td.Month) & "  and  Work_Year=" & CStr(Td.Year)
        da.GetDataset(dss, sqlStr, "DS", False)
        If dss.Tables("DS").Rows.Count > 0 Then
            If dss.Tables("DS").Rows(0)("DS" & CStr(Td.Day)) & "" <> "" Then
                ckhDay = dss.Tables("DS").Rows(0)("CKH" & CStr(Td.Day))
            End If
        End If
        ' A day off counts as one day, and the walk goes on to the previous day.
        If ckhDay Then
            If TmpNote = "" Then
                TmpNote = Format(Td, "dd/MM") & " วันหยุด"
            Else
                TmpNote = TmpNote & "," & Format(Td, "dd/MM") & " วันหยุด"
            End If
            ck4Leave = ck4Leave + 1

            Load_shiftDay(Td.AddDays(-1), tmpID, EndDay)

        Else
            Try
                dss.Tables("LeaveOtherTime").Clear()
            Catch except As Exception
            End Try
            ' If no day off is found, a type-1 leave covering Td is looked for. If one exists, its
            ' whole total is added once, and the walk goes on from the day before that leave
            ' starts, so its other days are not counted again.
            sqlStr = "SELECT  TAP_LeaveForm.*,TAM_Leave.ckLeaveAll  ,TAM_Leave.Leave_NameT FROM TAP_LeaveForm INNER JOIN  TAM_Leave ON  TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave  Where  TAP_LeaveForm.Leave_type = 1 and   TAP_LeaveForm.PersonID=" & Val(tmpID) & " and TAP_LeaveForm.StatusDel=0 and TAP_LeaveForm.Approve='A' and  (TAP_LeaveForm.Leave_DateS <= '" & M_Num.ConvertDate(Td.Date) & "') AND (TAP_LeaveForm.Leave_DateE >= '" & M_Num.ConvertDate(Td.Date) & "')   "
            da.GetDataset(dss, sqlStr, "LeaveOtherTime", False)
            If dss.Tables("LeaveOtherTime").Rows.Count > 0 Then
                ck4Leave = ck4Leave + Val(dss.Tables("LeaveOtherTime").Rows(0)("Leave_DateTotal") & "")

                Dim Da1, Dh As Date

                Da1 = CDate(dss.Tables("LeaveOtherTime").Rows(0)("Leave_DateS"))
                Dh = CDate(dss.Tables("LeaveOtherTime").Rows(0)("Leave_DateE"))
                If Da1.Date = Dh.Date Then
                    If TmpNote = "" Then
                        TmpNote = TmpNote & Format(Da1, "dd/MM") & " ลา "
                    Else
                        TmpNote = TmpNote & "," & Format(Da1, "dd/MM") & " ลา "
                    End If
                Else
                    If TmpNote = "" Then
                        TmpNote = TmpNote & Format(Da1, "dd/MM") & "-" & Format(Dh, "dd/MM") & " ลา "
                    Else
                        TmpNote = TmpNote & "," & Format(Da1, "dd/MM") & "-" & Format(Dh, "dd/MM") & " ลา "
                    End If
                End If
                Load_shiftDay(Da1.AddDays(-1), tmpID, EndDay)

            Else
                Try
                    dss.Tables("LeaveOtherTime").Clear()
                Catch except As Exception
                End Try
                ' Otherwise, type 3 and 4 leaves that start on Td are looked for. Two or more of
                ' them on one day count as one full day.
                sqlStr = "SELECT  TAP_LeaveForm.*,TAM_Leave.ckLeaveAll  ,TAM_Leave.Leave_NameT FROM TAP_LeaveForm INNER JOIN  TAM_Leave ON  TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave  Where  (TAP_LeaveForm.Leave_type = 3 or   TAP_LeaveForm.Leave_type = 4    ) and   TAP_LeaveForm.PersonID=" & Val(tmpID) & " and TAP_LeaveForm.StatusDel=0 and TAP_LeaveForm.Approve='A' and  (TAP_LeaveForm.Leave_DateS = '" & M_Num.ConvertDate(Td.Date) & "')  "
                da.GetDataset(dss, sqlStr, "LeaveOtherTime", False)
                If dss.Tables("LeaveOtherTime").Rows.Count >= 2 Then
                    If TmpNote = "" Then
                        TmpNote = TmpNote & "" & Format(Td.Date, "dd/MM") & "ลาครึ่งแรก/หลัง "
                    Else
                        TmpNote = TmpNote & "," & Format(Td.Date, "dd/MM") & "ลาครึ่งแรก/หลัง "
                    End If
                    ck4Leave = ck4Leave + 1
                    Load_shiftDay(Td.AddDays(-1), tmpID, EndDay)


                Else
                    Try
                        dss.Tables("CompanyHoliday").Clear()
                    Catch except As Exception
                    End Try

                    ' Last, the company holiday table is checked for Td, by the person's holiday
                    ' plate and the logged-in company. If no holiday matches either, the walk ends
                    ' here.
                    sqlStr = "SELECT  Holiday_Note FROM TAM_Holiday Where  ID_PlateHoliday =" & ID_PlateHoliday & "  and  ID_Company=" & LoginTime.ID_Company & "  and Holiday_Date='" & M_Num.ConvertDate(Td.Date) & "'"
                    da.GetDataset(dss, sqlStr, "CompanyHoliday", False)
                    If dss.Tables("CompanyHoliday").Rows.Count > 0 Then
                        If TmpNote = "" Then
                            TmpNote = TmpNote & "" & Format(Td.Date, "dd/MM") & " ประจำปี"
                        Else
                            TmpNote = TmpNote & "," & Format(Td.Date, "dd/MM") & " ประจำปี"
                        End If
                        ck4Leave = ck4Leave + 1
                        Load_shiftDay(Td.AddDays(-1), tmpID, EndDay)


                    End If

                End If
            End If


        End If

    End Function
    ''' <summary>
    ''' Mirror of Load_shiftDay that walks forward while Td is not later than EndDay. The same
    ''' day-off, leave, half-day and holiday checks apply in the same order, and they add to the
    ''' same ck4Leave and TmpNote.
    ''' </summary>
    Function Load_shiftDayNext(ByVal Td As Date, ByVal tmpID As Double, ByVal EndDay As Date)

        Dim ckhDay, CkLeaveAll As Boolean
        Dim dss As New DataSet, da As New Mydata(adoConn, "", "")
        ckhDay = False
        CkLeaveAll = False
        Dim ID_PlateHoliday As Double = 0
        If ck4Leave >= CountLeave Then
            Exit Function
        End If
        ' The window bound here is an upper limit; it is set to three days after the leave.
        If Td > EndDay Then
            Exit Function
        End If
        sqlStr = " SELECT ID_Shifttemplate ,ID_PlateHoliday   FROM  TAP_DataTime  Where PersonID=" & Val(tmpID)
        da.GetDataset(dss, sqlStr, "Person", False)
        If dss.Tables("Person").Rows.Count > 0 Then

            ID_PlateHoliday = da.DS_GetColum(Me, dss, "ID_PlateHoliday", "Person")


        End If
        If dss.Tables("Person").Rows.Count > 0 And Not Trim(da.DS_GetColum(Me, dss, "ID_Shifttemplate", "Person") & "") = "" Then
            sqlStr = " SELECT CKH" & CStr(Td.Day) & " ,DS" & CStr(Td.Day) & "   FROM  TAM_ShifttemplateDetail Where  ID_Shifttemplate=" & Val(da.DS_GetColum(Me, dss, "ID_Shifttemplate", "Person") & "") & " and  work_Month= " & CStr(Td.Month) & "  and  Work_Year=" & CStr(Td.Year)
            da.GetDataset(dss, sqlStr, "DS_1", False)

            If dss.Tables("DS_1").Rows.Count > 0 Then
                If dss.Tables("DS_1").Rows(0)("DS" & CStr(Td.Day)) & "" <> "" Then
                    CkLeaveAll = dss.Tables("DS_1").Rows(0)("CKH" & CStr(Td.Day))
                End If
            End If
        End If


        ckhDay = CkLeaveAll
        sqlStr = " SELECT  CKH" & CStr(Td.Day) & ",DS" & CStr(Td.Day) & "  FROM  TAM_Work Where  PersonID=" & Val(tmpID) & " and  work_Month= " & CStr(Td.Month) & "  and  Work_Year=" & CStr(Td.Year)
        da.GetDataset(dss, sqlStr, "DS", False)
        If dss.Tables("DS").Rows.Count > 0 Then
            If dss.Tables("DS").Rows(0)("DS" & CStr(Td.Day)) & "" <> "" Then
                ckhDay = dss.Tables("DS").Rows(0)("CKH" & CStr(Td.Day))
            End If
        End If
        If ckhDay Then
            If TmpNote = "" Then
                TmpNote = Format(Td, "dd/MM") & " วันหยุด"
            Else
                TmpNote = TmpNote & "," & Format(Td, "dd/MM") & " วันหยุด"
            End If
            ck4Leave = ck4Leave + 1

            ' A day off moves the walk to the following day.
            Load_shiftDayNext(Td.AddDays(1), tmpID, EndDay)

        Else
            Try
                dss.Tables("LeaveOtherTime").Clear()
            Catch except As Exception
            End Try
            sqlStr = "SELECT  TAP_LeaveForm.*,TAM_Leave.ckLeaveAll  ,TAM_Leave.Leave_NameT FROM TAP_LeaveForm INNER JOIN  TAM_Leave ON  TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave  Where  TAP_LeaveForm.Leave_type = 1 and   TAP_LeaveForm.PersonID=" & Val(tmpID) & " and TAP_LeaveForm.StatusDel=0 and TAP_LeaveForm.Approve='A' and  (TAP_LeaveForm.Leave_DateS <= '" & M_Num.ConvertDate(Td.Date) & "') AND (TAP_LeaveForm.Leave_DateE >= '" & M_Num.ConvertDate(Td.Date) & "')   "
            da.GetDataset(dss, sqlStr, "LeaveOtherTime", False)
            If dss.Tables("LeaveOtherTime").Rows.Count > 0 Then
                ck4Leave = ck4Leave + Val(dss.Tables("LeaveOtherTime").Rows(0)("Leave_DateTotal") & "")

                Dim Da1, Dh As Date

                Da1 = CDate(dss.Tables("LeaveOtherTime").Rows(0)("Leave_DateS"))
                Dh = CDate(dss.Tables("LeaveOtherTime").Rows(0)("Leave_DateE"))
                If Da1.Date = Dh.Date Then
                    If TmpNote = "" Then
                        TmpNote = TmpNote & Format(Da1, "dd/MM") & " ลา "
                    Else
                        TmpNote = TmpNote & "," & Format(Da1, "dd/MM") & " ลา "
                    End If
                Else
                    If TmpNote = "" Then
                        TmpNote = TmpNote & Format(Da1, "dd/MM") & "-" & Format(Dh, "dd/MM") & " ลา "
                    Else
                        TmpNote = TmpNote & "," & Format(Da1, "dd/MM") & "-" & Format(Dh, "dd/MM") & " ลา "
                    End If
                End If
                ' After a covering type-1 leave, the walk goes on from the day after that leave
                ' ends, so each of its days is counted only once.
                Load_shiftDayNext(Dh.AddDays(1), tmpID, EndDay)

            Else
                Try
                    dss.Tables("LeaveOtherTime").Clear()
                Catch except As Exception
                End Try
                sqlStr = "SELECT  TAP_LeaveForm.*,TAM_Leave.ckLeaveAll  ,TAM_Leave.Leave_NameT FROM TAP_LeaveForm INNER JOIN  TAM_Leave ON  TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave  Where  (TAP_LeaveForm.Leave_type = 3 or   TAP_LeaveForm.Leave_type = 4    ) and   TAP_LeaveForm.PersonID=" & Val(tmpID) & " and TAP_LeaveForm.StatusDel=0 and TAP_LeaveForm.Approve='A' and  (TAP_LeaveForm.Leave_DateS = '" & M_Num.ConvertDate(Td.Date) & "')  "
                da.GetDataset(dss, sqlStr, "LeaveOtherTime", False)
                If dss.Tables("LeaveOtherTime").Rows.Count >= 2 Then
                    If TmpNote = "" Then
                        TmpNote = TmpNote & "" & Format(Td.Date, "dd/MM") & "ลาครึ่งแรก/หลัง "
                    Else
                        TmpNote = TmpNote & "," & Format(Td.Date, "dd/MM") & "ลาครึ่งแรก/หลัง "
                    End If
                    ck4Leave = ck4Leave + 1
                    ' A pair of half-day leaves counts as one day, and the walk moves to the next
                    ' day.
                    Load_shiftDayNext(Td.Date.AddDays(1), tmpID, EndDay)


                Else
                    Try
                        dss.Tables("CompanyHoliday").Clear()
                    Catch except As Exception
                    End Try

                    sqlStr = "SELECT  Holiday_Note FROM TAM_Holiday Where  ID_PlateHoliday =" & ID_PlateHoliday & "  and  ID_Company=" & LoginTime.ID_Company & "  and Holiday_Date='" & M_Num.ConvertDate(Td.Date) & "'"
                    da.GetDataset(dss, sqlStr, "CompanyHoliday", False)
                    If dss.Tables("CompanyHoliday").Rows.Count > 0 Then
                        If TmpNote = "" Then
                            TmpNote = TmpNote & "" & Format(Td.Date, "dd/MM") & " ประจำปี"
                        Else
                            TmpNote = TmpNote & "," & Format(Td.Date, "dd/MM") & " ประจำปี"
                        End If
                        ck4Leave = ck4Leave + 1
                        Load_shiftDayNext(Td.AddDays(1), tmpID, EndDay)


                    End If

                End If
            End If


        End If

    End Function
    ''' <summary>
    ''' Checks one day with no recursion, no window and no threshold check, so it adds to the count
    ''' even after CountLeave has been reached. It looks only at the day-off flags and company
    ''' holidays, not at leave forms. CKLeave_ uses it for the days inside a multi-day leave.
    ''' </summary>
    Function Load_shift_Hoiday(ByVal Td As Date, ByVal tmpID As Double)

        Dim ckhDay, CkLeaveAll As Boolean
        Dim dss As New DataSet, da As New Mydata(adoConn, "", "")
        ckhDay = False
        CkLeaveAll = False
        Dim ID_PlateHoliday As Double = 0

        sqlStr = " SELECT ID_Shifttemplate ,ID_PlateHoliday   FROM  TAP_DataTime  Where PersonID=" & Val(tmpID)
        da.GetDataset(dss, sqlStr, "Person", False)
        If dss.Tables("Person").Rows.Count > 0 Then

            ID_PlateHoliday = da.DS_GetColum(Me, dss, "ID_PlateHoliday", "Person")


        End If
        If dss.Tables("Person").Rows.Count > 0 And Not Trim(da.DS_GetColum(Me, dss, "ID_Shifttemplate", "Person") & "") = "" Then
            sqlStr = " SELECT CKH" & CStr(Td.Day) & " ,DS" & CStr(Td.Day) & "   FROM  TAM_ShifttemplateDetail Where  ID_Shifttemplate=" & Val(da.DS_GetColum(Me, dss, "ID_Shifttemplate", "Person") & "") & " and  work_Month= " & CStr(Td.Month) & "  and  Work_Year=" & CStr(Td.Year)
            da.GetDataset(dss, sqlStr, "DS_1", False)

            If dss.Tables("DS_1").Rows.Count > 0 Then
                If dss.Tables("DS_1").Rows(0)("DS" & CStr(Td.Day)) & "" <> "" Then
                    CkLeaveAll = dss.Tables("DS_1").Rows(0)("CKH" & CStr(Td.Day))
                End If
            End If
        End If

        ' The same flag lookup as in the walkers: the template value first, then replaced by the
        ' person's TAM_Work value when that day's DS value is not empty.
        ckhDay = CkLeaveAll
        sqlStr = " SELECT  CKH" & CStr(Td.Day) & ",DS" & CStr(Td.Day) & "  FROM  TAM_Work Where  PersonID=" & Val(tmpID) & " and  work_Month= " & CStr(Td.Month) & "  and  Work_Year=" & CStr(Td.Year)
        da.GetDataset(dss, sqlStr, "DS", False)
        If dss.Tables("DS").Rows.Count > 0 Then
            If dss.Tables("DS").Rows(0)("DS" & CStr(Td.Day)) & "" <> "" Then
                ckhDay = dss.Tables("DS").Rows(0)("CKH" & CStr(Td.Day))
            End If
        End If
        If ckhDay Then
            If TmpNote = "" Then
                TmpNote = Format(Td, "dd/MM") & " วันหยุด"
            Else
                TmpNote = TmpNote & "," & Format(Td, "dd/MM") & " วันหยุด"
            End If
            ' A day off inside the leave adds one day.
            ck4Leave = ck4Leave + 1
        Else
            Try
                dss.Tables("CompanyHoliday").Clear()
            Catch except As Exception
            End Try

            sqlStr = "SELECT  Holiday_Note FROM TAM_Holiday Where  ID_PlateHoliday =" & ID_PlateHoliday & "  and  ID_Company=" & LoginTime.ID_Company & "  and Holiday_Date='" & M_Num.ConvertDate(Td.Date) & "'"
            da.GetDataset(dss, sqlStr, "CompanyHoliday", False)
            If dss.Tables("CompanyHoliday").Rows.Count > 0 Then
                If TmpNote = "" Then
                    TmpNote = TmpNote & "" & Format(Td.Date, "dd/MM") & " ประจำปี"
                Else
                    TmpNote = TmpNote & "," & Format(Td.Date, "dd/MM") & " ประจำปี"
                End If
                ' A company holiday inside the leave adds one day.
                ck4Leave = ck4Leave + 1
            End If
        End If


    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Nothing is exported until CKLeave_ has created the table at least once.
        If ds.Tables("tmp_CkLeave") Is Nothing Then Exit Sub
        Dim fex As New frmExportProcess
        ' The export dialog gets a copy because a DataTable can belong to only one DataSet, and ds
        ' still owns the original that the grid is bound to.
        fex.ds_.Tables.Add(ds.Tables("tmp_CkLeave").Copy())
        fex.gdxExport = gexTime
        ckTE()
        fex.Old_DaTA_ = "Export Excel"
        fex.New_DaTA_ = Me.Name
        fex.ShowDialog()
        fex.Dispose()
        ckTh()
    End Sub

End Class
