' Prepares the daily time-attendance grid when the form opens. It loads captions and formatting,
' fills the DataLoad table, binds it to gexTime and restores the saved layout. It then adjusts
' columns, captions, menus and panels according to LoginTime settings, above all
' LoginTime.TypeProcess. The order matters: the grid must be bound before its RootTable columns
' can be captioned or hidden, and the saved layout is applied before the caption assignments so
' those assignments are what remain. Several process types add grid columns at runtime, each bound
' by DataMember to a DataLoad field, and one type also adds computed DataColumns to that table.
' Columns that may already exist are probed first and created only when the probe throws, so
' blocks that share a column do not add it twice.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Janus.Windows.GridEX
Imports System.Data.DataTable

Partial Public Class frmShowDatabyday
    Inherits System.Windows.Forms.Form

#Region "Load"
    ''' <summary>
    ''' Runs from the form's Load event. Data loading and binding come before every column change
    ''' below, because the RootTable columns named later only exist once gexTime is bound to
    ''' DataLoad.
    ''' </summary>
    Private Sub frmShowDatabyday_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This form-level flag is reset at the start of the load, so it is False while every call
        ' below runs.
        ckcomboEmp = False
        ' The five panels P1 to P5 stay visible only when TypeProcess is 30; every other process
        ' type hides all five.
        If LoginTime.TypeProcess <> 30 Then
            P1.Visible = False
            P2.Visible = False
            P3.Visible = False
            p4.Visible = False
            P5.Visible = False
        End If
        ' Language and the conditional formatting are set up before any data is loaded or bound.
        LoadLang()
        AddConditionalFormatting()
        ckWh = ""
        ' NewTable followed by LoadData fills ds_DataLoad. The binding just below names the
        ' DataLoad table, so both calls must come first.
        NewTable()
        LoadData()
        With gexTime
            .SetDataBinding(ds_DataLoad, "DataLoad")
        End With
        ' setFormat runs only after the binding, when the grid's columns exist.
        setFormat()

        ' The two SetToolsBar calls differ only in which flag is on. The first turns on the second
        ' argument, and the second call turns on the tenth; both pass True as the thirteenth. Type
        ' 17, the process type named here, or a Type_PayselectOT of 1 selects the first set.
        If LoginTime.TypeProcess = 17 Or LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Or LoginTime.Type_PayselectOT = 1 Then
            SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
        Else
            SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, True, False, False, True, "")
        End If
        ' The TAM_TypeOTExIN table is loaded into ds_Table and then bound to the grid's drop-down
        ' at index 1. That drop-down must therefore already be defined on gexTime.
        ds_Table = LoadTableMaster.TAM_TypeOTExIN(ds_Table)
        With gexTime
            .DropDowns(1).SetDataBinding(ds_Table, "TAM_TypeOTExIN")
        End With
        ' The saved layout is restored before LoadGx and before the caption assignments below.
        ' Those assignments therefore overwrite any captions the restored layout brings with it.
        LoadSavedLayout(Me.gexTime, Me.Name)
        LoadGx()
        ' Both date pickers start on the current date and time.
        ccbStart.Value = Now
        ccbEnd.Value = Now
        ' Each OT column caption joins the localized OT word, a space and the matching
        ' LoginTime.OT1 to OT5 text. For example, an OT1 of "1.5" gives the OT word followed by "
        ' 1.5".
        gexTime.RootTable.Columns("S_OTH1").Caption = TMsg.โอที + " " + LoginTime.OT1
        gexTime.RootTable.Columns("S_OTH2").Caption = TMsg.โอที + " " + LoginTime.OT2
        gexTime.RootTable.Columns("S_OTH3").Caption = TMsg.โอที + " " + LoginTime.OT3
        gexTime.RootTable.Columns("S_OTH4").Caption = TMsg.โอที + " " + LoginTime.OT4
        gexTime.RootTable.Columns("S_OTH5").Caption = TMsg.โอที + " " + LoginTime.OT5
        ' The empty Catch makes these six captions best-effort. The first lookup that fails skips
        ' the rest of the block silently, so a missing Cmb3NameT also leaves Cmb4NameT to
        ' Cmb6NameT with their earlier captions.
        Try
            gexTime.RootTable.Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
            gexTime.RootTable.Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
            gexTime.RootTable.Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
            gexTime.RootTable.Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4
            gexTime.RootTable.Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5
            gexTime.RootTable.Columns("Cmb6NameT").Caption = LoginTime.L_Cmb6
        Catch ex As Exception

        End Try

        ' Special2 to Special4 take Name_Special1 to Name_Special3, so the column number is always
        ' one above the setting number. These lookups sit outside any Try, so each of these
        ' columns must exist in the grid.
        gexTime.RootTable.Columns("Special2").Caption = LoginTime.Name_Special1
        gexTime.RootTable.Columns("Special3").Caption = LoginTime.Name_Special2
        gexTime.RootTable.Columns("Special4").Caption = LoginTime.Name_Special3
        ' For TypeProcess 6, RSP hides one menu item.
        If LoginTime.TypeProcess = 6 Then
            RSP()
        End If
        ' Type_OT is first hidden for every type. Only type 17 shows it again, together with the
        ' column at position 36, which is addressed by index and so depends on the column order
        ' after the layout load.
        gexTime.RootTable.Columns("Type_OT").Visible = False
        If LoginTime.TypeProcess = 17 Then
            gexTime.RootTable.Columns(36).Visible = True
            gexTime.RootTable.Columns("Type_OT").Visible = True
        End If
        ' For these settings CkpayOT is shown with one caption, and type 20 shows it with a
        ' different caption. If both conditions hold, the type 20 block runs last, and its caption
        ' is the one kept.
        If LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Or LoginTime.Type_PayselectOT = 1 Then
            gexTime.RootTable.Columns("CkpayOT").Visible = True
            gexTime.RootTable.Columns("CkpayOT").Caption = "ไม่จ่ายโอที"
        End If
        If LoginTime.TypeProcess = 20 Then
            gexTime.RootTable.Columns("CkpayOT").Visible = True
            gexTime.RootTable.Columns("CkpayOT").Caption = "สะสมวันหยุด"
        End If

        ' When menu permissions are on (Type_OpenMenu of 1) and Ck_MENU_VADE returns False for
        ' "124" with "A", the four punch-time columns become read-only. In every other case their
        ' edit type stays as set earlier.
        If LoginTime.Type_OpenMenu = 1 Then
            If LoginTime.Ck_MENU_VADE("124", "A") = False Then
                gexTime.Tables(0).Columns("TimeIN").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("TimeOut_Break").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("TimeIn_Break").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("Timeout").EditType = EditType.NoEdit
            End If
        End If

        ' Outside the one process type named here, the two machine columns are hidden; the next
        ' check tests the same condition to hide MenuItem4.
        If LoginTime.TypeProcess <> EmName_VB.P166_Welbezo Then
            gexTime.Tables(0).Columns("Machine_Out").Visible = False
            gexTime.Tables(0).Columns("Machine_In").Visible = False
        End If

        If LoginTime.TypeProcess <> EmName_VB.P166_Welbezo Then
            MenuItem4.Visible = False
        End If

        ' Type 198 adds four read-only columns. Their keys tmp_1 to tmp_4 are new, but each reads
        ' an existing DataLoad field through DataMember, so the machine fields are shown a second
        ' time under other captions.
        If LoginTime.TypeProcess = 198 Then
            gexTime.Tables(0).Columns.Add("tmp_1")
            gexTime.Tables(0).Columns("tmp_1").Caption = "เวลาขอค่าความร้อน"
            gexTime.Tables(0).Columns("tmp_1").DataMember = "Machine_In"
            gexTime.Tables(0).Columns("tmp_1").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("tmp_1").Width = 100
            gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("tmp_2")
            gexTime.Tables(0).Columns("tmp_2").Caption = "ความร้อน(ก่อนเริ่มงาน)"
            gexTime.Tables(0).Columns("tmp_2").DataMember = "Machine_Out"
            gexTime.Tables(0).Columns("tmp_2").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("tmp_2").Width = 100
            gexTime.Tables(0).Columns("tmp_2").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("tmp_3")
            gexTime.Tables(0).Columns("tmp_3").Caption = "ความร้อน(ปกติ)"
            gexTime.Tables(0).Columns("tmp_3").DataMember = "Machine_OutBreak"
            gexTime.Tables(0).Columns("tmp_3").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("tmp_3").Width = 100
            gexTime.Tables(0).Columns("tmp_3").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("tmp_4")
            gexTime.Tables(0).Columns("tmp_4").Caption = "ความร้อน(หลังเลิกงาน)"
            gexTime.Tables(0).Columns("tmp_4").DataMember = "Machine_inBreak"
            gexTime.Tables(0).Columns("tmp_4").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("tmp_4").Width = 100
            gexTime.Tables(0).Columns("tmp_4").CellStyle.BackColor = Color.Linen
        End If
        ' Load_DataSelect runs between the two type-specific column blocks, so it sees the type
        ' 198 columns but not those added for type 51.
        Load_DataSelect()
        ' Type 51 adds twelve read-only grid columns. F1 and F2 read existing late and early-leave
        ' fields. F3 to F6 and O1 to O6 read computed DataColumns that are added to DataLoad
        ' further down, after the grid columns that point at them.
        If LoginTime.TypeProcess = 51 Then
            gexTime.Tables(0).Columns.Add("F1")
            gexTime.Tables(0).Columns("F1").Caption = "สาย(นาที)"
            gexTime.Tables(0).Columns("F1").DataMember = "Late_TimeIn"
            gexTime.Tables(0).Columns("F1").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("F1").Width = 100
            gexTime.Tables(0).Columns("F1").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("F2")
            gexTime.Tables(0).Columns("F2").Caption = "ออกก่อน(นาที)"
            gexTime.Tables(0).Columns("F2").DataMember = "Beforce_TimeOut"
            gexTime.Tables(0).Columns("F2").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("F2").Width = 100
            gexTime.Tables(0).Columns("F2").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("F3")
            gexTime.Tables(0).Columns("F3").Caption = "ลาหักเงิน(/100)"
            gexTime.Tables(0).Columns("F3").DataMember = "F3"
            gexTime.Tables(0).Columns("F3").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("F3").Width = 100
            gexTime.Tables(0).Columns("F3").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("F4")
            gexTime.Tables(0).Columns("F4").Caption = "ลาไม่หักเงิน(/100)"
            gexTime.Tables(0).Columns("F4").DataMember = "F4"
            gexTime.Tables(0).Columns("F4").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("F4").Width = 100
            gexTime.Tables(0).Columns("F4").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("O1")
            gexTime.Tables(0).Columns("O1").Caption = "โอที " + LoginTime.OT1
            gexTime.Tables(0).Columns("O1").DataMember = "O1"
            gexTime.Tables(0).Columns("O1").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("O1").Width = 100
            gexTime.Tables(0).Columns("O1").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("O2")
            gexTime.Tables(0).Columns("O2").Caption = "โอที " + LoginTime.OT2
            gexTime.Tables(0).Columns("O2").DataMember = "O2"
            gexTime.Tables(0).Columns("O2").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("O2").Width = 100
            gexTime.Tables(0).Columns("O2").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("O3")
            gexTime.Tables(0).Columns("O3").Caption = "โอที " + LoginTime.OT3
            gexTime.Tables(0).Columns("O3").DataMember = "O3"
            gexTime.Tables(0).Columns("O3").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("O3").Width = 100
            gexTime.Tables(0).Columns("O3").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("O4")
            gexTime.Tables(0).Columns("O4").Caption = "โอที " + LoginTime.OT4
            gexTime.Tables(0).Columns("O4").DataMember = "O4"
            gexTime.Tables(0).Columns("O4").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("O4").Width = 100
            gexTime.Tables(0).Columns("O4").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("O5")
            gexTime.Tables(0).Columns("O5").Caption = "โอที " + LoginTime.OT5
            gexTime.Tables(0).Columns("O5").DataMember = "O5"
            gexTime.Tables(0).Columns("O5").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("O5").Width = 100
            gexTime.Tables(0).Columns("O5").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("O6")
            gexTime.Tables(0).Columns("O6").Caption = "โอที 6"
            gexTime.Tables(0).Columns("O6").DataMember = "O6"
            gexTime.Tables(0).Columns("O6").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("O6").Width = 100
            gexTime.Tables(0).Columns("O6").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("F5")
            gexTime.Tables(0).Columns("F5").Caption = "ขาดงาน(/100)"
            gexTime.Tables(0).Columns("F5").DataMember = "F5"
            gexTime.Tables(0).Columns("F5").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("F5").Width = 100
            gexTime.Tables(0).Columns("F5").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("F6")
            gexTime.Tables(0).Columns("F6").Caption = "นับวันทำงาน(/100)"
            gexTime.Tables(0).Columns("F6").DataMember = "F6"
            gexTime.Tables(0).Columns("F6").EditType = EditType.NoEdit
            gexTime.Tables(0).Columns("F6").Width = 100
            gexTime.Tables(0).Columns("F6").CellStyle.BackColor = Color.Linen
            ' dt is the same DataTable the grid is bound to, so the expression columns added here
            ' fill the bound rows. F3 to F6 divide a leave, absence or counted-day field by
            ' BaseHPD. For example, TLeaveD 240 with BaseHPD 480 gives F3 = 0.5, and C_DayAbs_D
            ' 480 with the same base gives F5 = 1.
            Dim dt As DataTable
            dt = ds_DataLoad.Tables("DataLoad")
            ' Each column is created as Double before its Expression is set, so the division is
            ' returned as a fraction rather than rounded to a whole number.
            dt.Columns.Add(New DataColumn("F3", GetType(Double)))
            dt.Columns("F3").Expression = "(TLeaveD/BaseHPD)"
            dt.Columns.Add(New DataColumn("F4", GetType(Double)))
            dt.Columns("F4").Expression = "(TLeaveI/BaseHPD)"
            dt.Columns.Add(New DataColumn("F5", GetType(Double)))
            dt.Columns("F5").Expression = "(C_DayAbs_D/BaseHPD)"
            dt.Columns.Add(New DataColumn("F6", GetType(Double)))
            dt.Columns("F6").Expression = "(C_DayInc_D/BaseHPD)"

            ' O1 to O6 divide OTH1 to OTH6 by 60. For example, OTH1 of 90 gives O1 = 1.5, and OTH3
            ' of 0 gives O3 = 0.
            dt.Columns.Add(New DataColumn("O1", GetType(Double)))
            dt.Columns("O1").Expression = "(OTH1/60)"
            dt.Columns.Add(New DataColumn("O2", GetType(Double)))
            dt.Columns("O2").Expression = "(OTH2/60)"
            dt.Columns.Add(New DataColumn("O3", GetType(Double)))
            dt.Columns("O3").Expression = "(OTH3/60)"
            dt.Columns.Add(New DataColumn("O4", GetType(Double)))
            dt.Columns("O4").Expression = "(OTH4/60)"
            dt.Columns.Add(New DataColumn("O5", GetType(Double)))
            dt.Columns("O5").Expression = "(OTH5/60)"
            dt.Columns.Add(New DataColumn("O6", GetType(Double)))
            dt.Columns("O6").Expression = "(OTH6/60)"
            ' Two food columns get type-specific captions. These lookups sit outside any Try, so
            ' both columns must already exist in the grid.
            gexTime.Tables(0).Columns("Day_FoodOT").Caption = "ค่าอาหารปรับพิเศษ"
            gexTime.Tables(0).Columns("Day_FoodOverOT").Caption = "ค่าอาหารโอที"
        End If

        ' For this process type each column is probed by reading its Key; the If bodies are empty,
        ' so the probe matters only when it fails. A missing column makes the read raise an
        ' exception, and the Catch creates and configures the column. A column already in the
        ' grid, for example from the saved layout, keeps its existing settings.
        If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            Try
                If gexTime.Tables(0).Columns("Unfinish_Work").Key <> "Unfinish_Work" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("Unfinish_Work")
                gexTime.Tables(0).Columns("Unfinish_Work").Caption = "รถรับส่ง"
                gexTime.Tables(0).Columns("Unfinish_Work").DataMember = "Unfinish_Work"
                gexTime.Tables(0).Columns("Unfinish_Work").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("Unfinish_Work").Width = 200
                gexTime.Tables(0).Columns("Unfinish_Work").CellStyle.BackColor = Color.White
            End Try

            ' All three time columns in this block use the dd/MM/yy HH:mm format, so both the day
            ' and the minute are visible in the cell.
            Try
                If gexTime.Tables(0).Columns("ShiftInDay_TimeIN").Key <> "ShiftInDay_TimeIN" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("ShiftInDay_TimeIN")
                gexTime.Tables(0).Columns("ShiftInDay_TimeIN").Caption = "เวลา (ถึงโรงงาน)"
                gexTime.Tables(0).Columns("ShiftInDay_TimeIN").DataMember = "ShiftInDay_TimeIN"
                gexTime.Tables(0).Columns("ShiftInDay_TimeIN").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("ShiftInDay_TimeIN").Width = 100
                gexTime.Tables(0).Columns("ShiftInDay_TimeIN").FormatString = "dd/MM/yy HH:mm"
                gexTime.Tables(0).Columns("ShiftInDay_TimeIN").CellStyle.BackColor = Color.Linen
            End Try

            Try
                If gexTime.Tables(0).Columns("tmp_5").Key <> "tmp_5" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("tmp_5")
                gexTime.Tables(0).Columns("tmp_5").Caption = "เงิน (ถึงโรงงาน)"
                gexTime.Tables(0).Columns("tmp_5").DataMember = "tmp_5"
                gexTime.Tables(0).Columns("tmp_5").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("tmp_5").Width = 80
                gexTime.Tables(0).Columns("tmp_5").CellStyle.BackColor = Color.White
            End Try

            Try
                If gexTime.Tables(0).Columns("ShiftInDay_TimeOut").Key <> "ShiftInDay_TimeOut" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("ShiftInDay_TimeOut")
                gexTime.Tables(0).Columns("ShiftInDay_TimeOut").Caption = "เวลา (ขึ้นรถปกติ)"
                gexTime.Tables(0).Columns("ShiftInDay_TimeOut").DataMember = "ShiftInDay_TimeOut"
                gexTime.Tables(0).Columns("ShiftInDay_TimeOut").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("ShiftInDay_TimeOut").Width = 100
                gexTime.Tables(0).Columns("ShiftInDay_TimeOut").FormatString = "dd/MM/yy HH:mm"
                gexTime.Tables(0).Columns("ShiftInDay_TimeOut").CellStyle.BackColor = Color.Linen
            End Try

            Try
                If gexTime.Tables(0).Columns("tmp_6").Key <> "tmp_6" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("tmp_6")
                gexTime.Tables(0).Columns("tmp_6").Caption = "เงิน (ขึ้นรถปกติ)"
                gexTime.Tables(0).Columns("tmp_6").DataMember = "tmp_6"
                gexTime.Tables(0).Columns("tmp_6").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("tmp_6").Width = 80
                gexTime.Tables(0).Columns("tmp_6").CellStyle.BackColor = Color.White
            End Try

            ' TimeOut_BreakOT is also probed in the CkTimeinout_OT block below. When both apply,
            ' this block creates it first, so its caption and format are kept, and the later probe
            ' succeeds and skips creation.
            Try
                If gexTime.Tables(0).Columns("TimeOut_BreakOT").Key <> "TimeOut_BreakOT" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("TimeOut_BreakOT")
                gexTime.Tables(0).Columns("TimeOut_BreakOT").Caption = "เวลา (ขึ้นรถโอที)"
                gexTime.Tables(0).Columns("TimeOut_BreakOT").DataMember = "TimeOut_BreakOT"
                gexTime.Tables(0).Columns("TimeOut_BreakOT").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("TimeOut_BreakOT").Width = 100
                gexTime.Tables(0).Columns("TimeOut_BreakOT").FormatString = "dd/MM/yy HH:mm"
                gexTime.Tables(0).Columns("TimeOut_BreakOT").CellStyle.BackColor = Color.Linen
            End Try

            Try
                If gexTime.Tables(0).Columns("tmp_7").Key <> "tmp_7" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("tmp_7")
                gexTime.Tables(0).Columns("tmp_7").Caption = "เงิน (ขึ้นรถโอที)"
                gexTime.Tables(0).Columns("tmp_7").DataMember = "tmp_7"
                ' tmp_7 is the only column created in this block with a TextBox edit type; the
                ' others are NoEdit.
                gexTime.Tables(0).Columns("tmp_7").EditType = EditType.TextBox
                gexTime.Tables(0).Columns("tmp_7").Width = 80
                gexTime.Tables(0).Columns("tmp_7").CellStyle.BackColor = Color.White
            End Try
            ' This condition tints the tmp_7 cell of every row whose Ck_EditRecord equals True. It
            ' relies on Ck_EditRecord already being a grid column, because it is not created here.
            Dim FC As GridEXFormatCondition
            FC = New GridEXFormatCondition(gexTime.RootTable.Columns("Ck_EditRecord"), ConditionOperator.Equal, True)
            FC.TargetColumn = gexTime.RootTable.Columns("tmp_7")
            FC.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
            gexTime.RootTable.FormatConditions.Add(FC)

            ' GroupBox2 is made visible only on this path within the load handler.
            GroupBox2.Visible = True
        End If

        ' When CkTimeinout_OT is 1, the OT break-out, OT break-in and SLateOT columns are added
        ' with the same probe-then-create pattern.
        If LoginTime.CkTimeinout_OT = 1 Then
            Try
                If gexTime.Tables(0).Columns("TimeOut_BreakOT").Key <> "TimeOut_BreakOT" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("TimeOut_BreakOT")
                gexTime.Tables(0).Columns("TimeOut_BreakOT").Caption = TMsg.ออกพัก_OT
                gexTime.Tables(0).Columns("TimeOut_BreakOT").DataMember = "TimeOut_BreakOT"
                gexTime.Tables(0).Columns("TimeOut_BreakOT").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("TimeOut_BreakOT").Width = 100
                gexTime.Tables(0).Columns("TimeOut_BreakOT").CellStyle.ForeColor = Color.RoyalBlue
            End Try

            Try
                If gexTime.Tables(0).Columns("TimeIn_BreakOT").Key <> "TimeIn_BreakOT" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("TimeIn_BreakOT")
                gexTime.Tables(0).Columns("TimeIn_BreakOT").Caption = TMsg.เข้าพัก_OT
                gexTime.Tables(0).Columns("TimeIn_BreakOT").DataMember = "TimeIn_BreakOT"
                gexTime.Tables(0).Columns("TimeIn_BreakOT").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("TimeIn_BreakOT").Width = 100
                gexTime.Tables(0).Columns("TimeIn_BreakOT").CellStyle.ForeColor = Color.RoyalBlue
            End Try

            Try
                If gexTime.Tables(0).Columns("SLateOT").Key <> "SLateOT" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("SLateOT")
                gexTime.Tables(0).Columns("SLateOT").Caption = TMsg.สายโอที
                gexTime.Tables(0).Columns("SLateOT").DataMember = "SLateOT"
                gexTime.Tables(0).Columns("SLateOT").EditType = EditType.NoEdit
                gexTime.Tables(0).Columns("SLateOT").Width = 60
                gexTime.Tables(0).Columns("SLateOT").CellStyle.ForeColor = Color.Blue
            End Try


            ' The two SID columns are hidden. They are added so that the format conditions at the
            ' end can test their values.
            Try
                If gexTime.Tables(0).Columns("SIDTimeOut_BreakOT").Key <> "SIDTimeOut_BreakOT" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("SIDTimeOut_BreakOT")
                gexTime.Tables(0).Columns("SIDTimeOut_BreakOT").DataMember = "SIDTimeOut_BreakOT"
                gexTime.Tables(0).Columns("SIDTimeOut_BreakOT").Visible = False
            End Try
            Try
                If gexTime.Tables(0).Columns("SIDTimeIN_BreakOT").Key <> "SIDTimeIN_BreakOT" Then

                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("SIDTimeIN_BreakOT")
                gexTime.Tables(0).Columns("SIDTimeIN_BreakOT").DataMember = "SIDTimeIN_BreakOT"
                gexTime.Tables(0).Columns("SIDTimeIN_BreakOT").Visible = False
            End Try
            ' FC1 and FC2 tint the OT break-out and break-in cells of any row whose matching SID
            ' value is not 0. A row holding 0 keeps the default cell colour.
            Dim FC1 As GridEXFormatCondition
            FC1 = New GridEXFormatCondition(gexTime.RootTable.Columns("SIDTimeOut_BreakOT"), Janus.Windows.GridEX.ConditionOperator.NotEqual, 0)
            FC1.TargetColumn = gexTime.RootTable.Columns("TimeOut_BreakOT")
            FC1.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
            gexTime.RootTable.FormatConditions.Add(FC1)

            Dim FC2 As GridEXFormatCondition
            FC2 = New GridEXFormatCondition(gexTime.RootTable.Columns("SIDTimeIN_BreakOT"), Janus.Windows.GridEX.ConditionOperator.NotEqual, 0)
            FC2.TargetColumn = gexTime.RootTable.Columns("TimeIN_BreakOT")
            FC2.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
            gexTime.RootTable.FormatConditions.Add(FC2)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Hides MenuItem15; the load handler calls it only when TypeProcess is 6.
    ''' </summary>
    Public Sub RSP()
        MenuItem15.Visible = False
    End Sub
End Class
