' Loads, shows, blanks, deletes and counts the logged-in company's shifts for the shift
' configuration screen, and recomputes a shift's total working time. On load, frmConfigShift_Load
' sets captions and which groups are visible. It then calls LoadNavigation to fill ds_Navigation
' from TAM_Shift, and then CkloadData. CkloadData reads the current "Navigation" row into tmpID
' and the entry controls through ConVText_Shift, or calls ClearTextBox when there are no rows. The
' shared flags ckEdit and CkAED tie these together: CkloadData clears ckEdit, and
' ckEditData_FormTextBox offers a save only when both show an edit in progress.
Imports System.Data.SqlClient
Imports System
Imports System.Windows.Forms
Imports Janus.Windows.GridEX
Imports TimeAtt.FuncUtility

Partial Public Class frmConfigShift
    Inherits System.Windows.Forms.Form

    Public Sub SetDataBindings()

    End Sub
    Public Sub ClearBinding()
        Exit Sub
    End Sub
  
    ''' <summary>
    ''' Resets every entry control to the blank state: plain text boxes to "", time boxes to ":" so
    ''' only the separator remains, and a few numeric boxes to "0". CkloadData calls it when there
    ''' are no shifts to show.
    ''' </summary>
    Public Sub ClearTextBox()
        txt_Shift_Code.Text = ""
        txt_Shift_Name.Text = ""
        rdb_1.Checked = True
        Msk_totalTime.Text = ":"
        msk_SinceIn.Text = ":"
        msk_TimeIn.Text = ":"
        msk_Sine_Late.Text = ":"
        msk_TimebreakS.Text = ":"
        msk_TimebreakE.Text = ":"
        msk_Total_Break.Text = ":"
        msk_TimeOut.Text = ":"
        txt_Time_to_Shift.Text = ""
        mskTimeF.Text = ":"
        mskTimeFin.Text = ":"
        mskTime_countHour.Text = ":"
        mskTotalTimeF.Text = ":"
        ckbTimeFIN.Checked = False
        ckbTimeFOut.Checked = False
        ckb_BeforeTimeBreak.Checked = False
        ckb_LateTimeBreak.Checked = False
        ckbA.Checked = False
        ckbB.Checked = False
        txtMAB.Text = ""
        txtMAB1.Text = ""
        TXTMAB2.Text = ""
        'clear panel chi tiet shift
        msk_Time1S.Text = ":"
        msk_Time1E.Text = ":"
        msk_Time2S.Text = ":"
        msk_Time2E.Text = ":"
        msk_Time3S.Text = ":"
        msk_Time3E.Text = ":"
        msk_Time4S.Text = ":"
        msk_Time4E.Text = ":"
        msk_Time5S.Text = ":"
        msk_Time5E.Text = ":"
        msk_Time6S.Text = ":"
        msk_Time6E.Text = ":"
        msk_Time7S.Text = ":"
        msk_Time7E.Text = ":"
        msk_Time8S.Text = ":"
        msk_Time8E.Text = ":"
        txtM_D1.Text = ""
        txtM_D2.Text = ""
        txtM_D3.Text = ""
        txtM_D4.Text = ""
        txtM_D5.Text = ""
        txtM_D6.Text = ""
        txtM_D7.Text = ""
        txtM_D8.Text = ""
        txtM_H1.Text = ""
        txtM_H2.Text = ""
        txtM_H3.Text = ""
        txtM_H4.Text = ""
        txtM_H5.Text = ""
        txtM_H6.Text = ""
        txtM_H7.Text = ""
        txtM_H8.Text = ""
        txtM_HD1.Text = ""
        txtM_HD2.Text = ""
        txtM_HD3.Text = ""
        txtM_HD4.Text = ""
        txtM_HD5.Text = ""
        txtM_HD6.Text = ""
        txtM_HD7.Text = ""
        txtM_HD8.Text = ""
        ckbBeforceOT.Checked = False
        ckbLateOT.Checked = False

        txtD_D1.Text = ""
        txtD_D2.Text = ""
        txtD_D3.Text = ""
        txtD_D4.Text = ""
        txtD_D5.Text = ""
        txtD_D6.Text = ""
        txtD_D7.Text = ""
        txtD_D8.Text = ""
        txtD_H1.Text = ""
        txtD_H2.Text = ""
        txtD_H3.Text = ""
        txtD_H4.Text = ""
        txtD_H5.Text = ""
        txtD_H6.Text = ""
        txtD_H7.Text = ""
        txtD_H8.Text = ""
        txtD_HD1.Text = ""
        txtD_HD2.Text = ""
        txtD_HD3.Text = ""
        txtD_HD4.Text = ""
        txtD_HD5.Text = ""
        txtD_HD6.Text = ""
        txtD_HD7.Text = ""
        txtD_HD8.Text = ""
        txtM_ShiftD.Text = ""
        txtM_ShiftH.Text = ""
        txtM_ShiftHD.Text = ""
        txtM_FoodD.Text = ""
        txtM_FoodH.Text = ""
        txtM_FoodHD.Text = ""
        txtM_OverShiftD.Text = ""
        txtM_OverShiftH.Text = ""
        txtM_OverShiftHD.Text = ""

        txtD_ShiftD.Text = ""
        txtD_ShiftH.Text = ""
        txtD_ShiftHD.Text = ""
        txtD_FoodD.Text = ""
        txtD_FoodH.Text = ""
        txtD_FoodHD.Text = ""
        txtD_OverShiftD.Text = ""
        txtD_OverShiftH.Text = ""
        txtD_OverShiftHD.Text = ""
        'Nghỉ
        ckbLate_N.Checked = False
        ckbBeforce_N.Checked = False
        txtM_ShiftD.Text = ""
        txtShiftD.Text = ""
        txtShiftM.Text = ""
        txtFoodD.Text = ""
        txtFoodM.Text = ""
        ckbLateOT.Checked = False
        ckbBeforceOT.Checked = False
        txt_TimeOverOT.Text = ""
        txt_Timespecial.Text = ""
        'Ngoaif GIo
        txtM_OverShiftD.Text = ""
        txtM_OverShiftH.Text = ""
        txtM_OverShiftHD.Text = ""
        txtD_OverShiftD.Text = ""
        txtD_OverShiftH.Text = ""
        txtD_OverShiftHD.Text = ""
        txtM_OverFoodD.Text = ""
        txtM_OverFoodH.Text = ""
        txtM_OverFoodHD.Text = ""

        txtD_OverFoodD.Text = ""
        txtD_OverFoodH.Text = ""
        txtD_OverFoodHD.Text = ""


        txtM_SpecialD.Text = ""
        txtM_SpecialH.Text = ""
        txtM_SpecialHD.Text = ""

        txtD_SpecialD.Text = ""
        txtD_SpecialH.Text = ""
        txtD_SpecialHD.Text = ""


        txt_OT1.Text = ""
        txt_OT2.Text = ""
        txt_OT3.Text = ""
        txt_OT4.Text = ""

        ckPayholidayShift_Food.Checked = False
        ' The prirovex boxes handled by CLSTDK are reset only for TypeProcess 4 or 34; for any
        ' other process they keep their values.
        If M_Declared.LoginTime.TypeProcess = 04 Or M_Declared.LoginTime.TypeProcess = 34 Then
            CLSTDK()
        End If
        ckCalOTAutoShift.Checked = False
        CK_LimilOTLow.Text = ""
        txtckMoveBeforce.Text = ""
        txtCkMoveLate.Text = ""
        txtckMoveBeforce2.Text = ""
        txtCkMoveLate2.Text = ""
        ckShiftFood_Leave.Checked = False ' Chinh them
        ckHreal.Checked = False
        s1.Text = ""
        s2.Text = ""
        s3.Text = ""
        s4.Text = ""
        s5.Text = ""
        s6.Text = ""
        SH_1.Text = ""
        SH_2.Text = ""
        CountShift.Text = ""

        ' Unlike most boxes, LateCutShift resets to "0" rather than to an empty string, as do the
        ' Compart2 to Compart6 boxes and several ark boxes below.
        LateCutShift.Text = "0"
        CanNotRequestOT.Checked = False

        cksplitShift.Checked = False
        ckShiftkiTo.Checked = False

        'Lam Them
        LamtanOT1.Text = ":"
        LamtanOT2.Text = ":"
        LamtanOT3.Text = ""
        LamtanOT4.Text = ":"
        LamtanOT5.Text = ":"
        LamtanOT6.Text = ""
        LamtanOT7.Text = ""
        LamtanOT8.Text = ""

        FoodMMthD.Text = ""
        FoodMMthM.Text = ""


        LateDelinew1.Text = ""
        LateDelinew2.Text = ""
        LateDelinewBD1.Text = ""
        LateDelinewBD2.Text = ""
        LateDelinew3.Text = ""


        Compart1.Text = ":"
        Compart2.Text = "0"
        Compart3.Text = "0"
        Compart4.Text = "0"
        Compart5.Text = "0"
        Compart6.Text = "0"


        CkLateOT.Checked = False
        BreakOT.Text = ""
        CKnotPayOT.Checked = False

        'Type_CaseProgram
        If M_Declared.LoginTime.Type_CaseProgram = 1 Then
            mccDayorNight.Text = ""
        End If

        ark1.Text = "0"
        ark2.Text = "0"
        ark3.Text = ":"
        ark4.Text = ":"

        ark5.Text = ":"

        ark6.Text = "0"
        ark7.Text = ":"

        ark8.Text = ":"

        ark9.Text = ":"

        ark10.Text = "0"
        ark11.Text = "0"
        ark12.Text = ":"
        ark13.Text = ":"
        ark14.Text = ":"


        ark15.Text = "0"
        ark16.Text = "0"
        CK_ViCountShift.Checked = False

        '2018
        ckCalOTAutoShiftA.Checked = False
        CK_LimilOTLowA.Text = ""
        LimitOTA.Text = ""

        '2018
        ckCalOTAutoShiftB.Checked = False
        CK_LimilOTLowB.Text = ""
        LimitOTB.Text = ""
        TShiftRam.Text = ""
        txtPrineno.Text = ""
        Bcar1.Text = ""
        Bcar2.Text = ""

        Auto_1.Text = ":"
        Auto_2.Text = ":"

        Mcar1.Text = ":"
        Mcar2.Text = ":"
        Mcar3.Text = ":"
        Mcar4.Text = ":"
        Mcar5.Text = ":"
        Mcar6.Text = ":"
        ' These boxes are cleared only for TypeProcess 338, the same value for which the Load
        ' handler shows GroupBox34.
        If M_Declared.LoginTime.TypeProcess = 338 Then
            TxtS11.Text = ""
            TxtS12.Text = ""
            TxtS13.Text = ""
            TxtS21.Text = ""
            TxtS22.Text = ""
            TxtS23.Text = ""
            TxtSF1.Text = ""
            TxtSF2.Text = ""
            TxtSF3.Text = ""
            TxtSF4.Text = ""
        End If
        txtV1.Text = ":"
        txtV2.Text = ":"
        txtV3.Text = ""
        txtV4.Text = ""
    End Sub

    ''' <summary>
    ''' Blanks the 48 prirovex boxes: a D series and an M series, each numbered 11 to 18, 21 to 28
    ''' and 31 to 38. In this document its only caller is ClearTextBox, for TypeProcess 4 or 34.
    ''' </summary>
    Public Sub CLSTDK()
        prirovexD11.Text = ""
        prirovexD12.Text = ""
        prirovexD13.Text = ""
        prirovexD14.Text = ""
        prirovexD15.Text = ""
        prirovexD16.Text = ""
        prirovexD17.Text = ""
        prirovexD18.Text = ""
        prirovexD21.Text = ""
        prirovexD22.Text = ""
        prirovexD23.Text = ""
        prirovexD24.Text = ""
        prirovexD25.Text = ""
        prirovexD26.Text = ""
        prirovexD27.Text = ""
        prirovexD28.Text = ""
        prirovexD31.Text = ""
        prirovexD32.Text = ""
        prirovexD33.Text = ""
        prirovexD34.Text = ""
        prirovexD35.Text = ""
        prirovexD36.Text = ""
        prirovexD37.Text = ""
        prirovexD38.Text = ""

        '***************************
        prirovexM11.Text = ""
        prirovexM12.Text = ""
        prirovexM13.Text = ""
        prirovexM14.Text = ""
        prirovexM15.Text = ""
        prirovexM16.Text = ""
        prirovexM17.Text = ""
        prirovexM18.Text = ""
        prirovexM21.Text = ""
        prirovexM22.Text = ""
        prirovexM23.Text = ""
        prirovexM24.Text = ""
        prirovexM25.Text = ""
        prirovexM26.Text = ""
        prirovexM27.Text = ""
        prirovexM28.Text = ""
        prirovexM31.Text = ""
        prirovexM32.Text = ""
        prirovexM33.Text = ""
        prirovexM34.Text = ""
        prirovexM35.Text = ""
        prirovexM36.Text = ""
        prirovexM37.Text = ""
        prirovexM38.Text = ""
    End Sub
    ''' <summary>
    ''' Empties ds_Table and calls Reset. Then, only when Type_CaseProgram is 1, it fills the
    ''' DayorNight table through LoadTableMaster, binds mccDayorNight to it and makes the combo
    ''' visible.
    ''' </summary>
    Public Sub loadDataSelect()
        'Load
        ds_Table.Clear()
        Reset()
        If M_Declared.LoginTime.Type_CaseProgram = 1 Then
            LoadTableMaster.DayorNight(ds_Table)
            mccDayorNight.SetDataBinding(ds_Table, "DayorNight")
            mccDayorNight.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the shift screen: captions, lookup lists, key handlers, the company's shifts and the
    ''' first shift's values. The entry groups stay locked until Add or Edit is pressed.
    ''' </summary>
    Private Sub frmConfigShift_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        ModulBut.FMain.Text = ModulClass.TMsg.ระบบเวลา & "[" & ModulClass.TMsg.กะงาน & "]"
        ' Re-enabled by the Closed handler.
        FRTool.GroupBox1.Enabled = False
        loadDataSelect()
        settxtAllkeyPass()
        ' Only the extra group whose fields this TypeProcess saves (see Data_SaveAdd, @p67) is shown.
        Select Case M_Declared.LoginTime.TypeProcess
            Case 295
                GroupBox29.Visible = True
            Case 138
                GroupBox31.Visible = True
            Case EmName_VB.P321_Nortalor, 325, 64
                GroupBox32.Visible = True
            Case EmName_VB.P176_dranobex
                GroupBox33.Visible = True
            Case 338
                GroupBox34.Visible = True
            Case 276
                GroupBox35.Visible = True
        End Select
        ' The extra text box is visible only for TypeProcess 304 or P311_TorneRel, and is hidden
        ' for every other process.
        txtFurukawa.Visible = (M_Declared.LoginTime.TypeProcess = 304 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P311_TorneRel)
        ' An empty CkAED means neither add nor edit mode, so ckEditData_FormTextBox, which looks
        ' for "E", will not prompt.
        CkAED = ""
        GroupBox2.Enabled = False
        GroupBox10.Enabled = False
        GroupBox8.Enabled = False
        CK_ViCountShift.Enabled = False
        ' The order matters here: LoadNavigation must fill ds_Navigation before CkloadData reads
        ' the current row of its "Navigation" binding.
        LoadNavigation("")
        CkloadData()
        ' AndAlso runs the Ck_Count query only when the type is 3. If the company already has at
        ' least EplusCountShift shifts, the first toolbar flag is False instead of True, and all
        ' other arguments match. For example, with a limit of 10 and 10 shifts, 10 >= 10 selects
        ' the False branch.
        If Module_Telrovik.Ck_TypeProgram_Telrovik_Hotel = 3 AndAlso Ck_Count() >= EplusCountShift Then
            SetToolsBar(tlbMenubar, False, True, True, False, False, True, True, True, True, True, False, False, True, "1561")
        Else
            SetToolsBar(tlbMenubar, True, True, True, False, False, True, True, True, True, True, False, False, True, "1561")
        End If
    End Sub

    ''' <summary>
    ''' Loads the company's shifts into the navigation grid. Filter is appended to the WHERE clause
    ''' as given (it starts with " and"), or is "" for every shift.
    ''' </summary>
    Public Sub LoadNavigation(ByVal Filter As String)
        ' GridExEventBypass stays True while the dataset is cleared and the grid is rebound, and
        ' goes back to False only after binding.
        GridExEventBypass = True
        ds_Navigation.Clear()
        Reset()
        ' ID_Company and Filter are joined straight into the SQL text. For example, with company 5
        ' and Filter " and Shift_Code='A'", the query reads "... Where ID_Company=5 and
        ' Shift_Code='A' Order by Shift_Code".
        sqlStr = "SELECT  TAM_Shift.* FROM TAM_Shift Where ID_Company=" & M_Declared.LoginTime.ID_Company & Filter & " Order by Shift_Code"
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        gexShift.SetDataBinding(ds_Navigation, "Navigation")
        GridExEventBypass = False
    End Sub

    ''' <summary>
    ''' Shows the shift at the navigation position, or a blank form when there is none.
    ''' </summary>
    Public Sub CkloadData()
        ' ckEdit is cleared first, so a later ckEditData_FormTextBox sees no pending edit for the
        ' newly shown shift unless something sets the flag again.
        ckEdit = False
        ' OrElse skips Rows when the table does not exist yet. An empty tmpID then stands for "no
        ' shift selected".
        If ds_Navigation.Tables("Navigation") Is Nothing OrElse ds_Navigation.Tables("Navigation").Rows.Count = 0 Then
            tmpID = ""
            ClearTextBox()
            Exit Sub
        End If
        ' The binding manager's Current is the row the grid is positioned on. Appending "" turns a
        ' DBNull ID_Shift into an empty string.
        Dim drv As DataRowView = BindingContext(ds_Navigation, "Navigation").Current
        tmpID = drv.Row("ID_Shift") & ""
        ConVText_Shift(drv.Row)
    End Sub

    ''' <summary>
    ''' Offers to save pending edits before the navigation moves away from the shift.
    ''' </summary>
    Public Sub ckEditData_FormTextBox()
        ' The prompt appears only in edit mode with a change pending. A Yes saves the row tmpID
        ' points to through Data_SaveEdit. Either answer clears ckEdit, so the same change is not
        ' offered again.
        If ckEdit = True And CkAED = "E" Then
            If MessageBox.Show(ModulClass.TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, ModulClass.TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                Data_SaveEdit(tmpID)
            End If
            ckEdit = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes by ID_Shift alone, with no company condition. Val converts the id, so "12" becomes
    ''' 12 and a non-numeric string becomes 0. The function returns True once ExecuteNonQuery comes
    ''' back, whatever number of rows it affected.
    ''' </summary>
    Public Function Data_Delete(ByVal id As String) As Boolean
        ModulClass.cExecute = New connExecute("")
        ModulClass.cExecute.sqlStr = "Delete From TAM_Shift Where ID_Shift=?"
        ModulClass.cExecute.cmdConnection()
        ModulClass.cExecute.sqlParameter_Value("@p1", "I", Val(id))
        ModulClass.cExecute.ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>
    ''' Number of shifts the logged-in company has in the database.
    ''' </summary>
    Public Function Ck_Count() As Integer
        ' Replaces the shared ModulClass.cExecute with a new instance, as Data_Delete does, so the
        ' last call made determines what that field holds.
        ModulClass.cExecute = New connExecute("")
        ModulClass.cExecute.sqlStr = "SELECT COUNT(*) FROM TAM_Shift Where ID_Company=?"
        ModulClass.cExecute.cmdConnection()
        ModulClass.cExecute.sqlParameter_Value("@p1", "I", Val(M_Declared.LoginTime.ID_Company))
        ' Appending "" and then calling Val turns a Nothing result into 0.
        Return Val(ModulClass.cExecute.ExecuteScalar() & "")
    End Function

    ''' <summary>
    ''' Total working time of the shift: time out less time in less the break, across midnight when
    ''' time out is earlier. Left alone while any of the three boxes is incomplete.
    ''' </summary>
    Public Sub CTime()
        ' Example: in 22:00, out 06:00, break 01:00. Out minus in is -16h, one day is added to
        ' give 8h, and the break is subtracted to give 7h, shown as "07:00".
        Dim tIn, tOut, tBreak As TimeSpan
        ' A cleared box holds only ":", which TryParse rejects, so a blank shift leaves
        ' Msk_totalTime unchanged.
        If Not TimeSpan.TryParse(msk_TimeIn.Text.Trim, tIn) Then Exit Sub
        If Not TimeSpan.TryParse(msk_TimeOut.Text.Trim, tOut) Then Exit Sub
        If Not TimeSpan.TryParse(msk_Total_Break.Text.Trim, tBreak) Then Exit Sub
        Dim tot As TimeSpan = tOut - tIn
        ' Only a negative span wraps past midnight. An equal time in and time out gives zero, not
        ' 24 hours.
        If tot.Ticks < 0 Then tot = tot.Add(TimeSpan.FromDays(1))
        tot = tot - tBreak
        ' A break longer than the span is clamped to 00:00 instead of showing a negative time.
        If tot.Ticks < 0 Then tot = TimeSpan.Zero
        ' Int of TotalHours gives whole hours and Minutes gives the remainder, so 7.5 hours is
        ' shown as "07:30".
        Msk_totalTime.Text = Format(Int(tot.TotalHours), "00") & ":" & Format(tot.Minutes, "00")
    End Sub
End Class
