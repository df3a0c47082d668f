' Runs a per-period summary of overtime and counted work days for a chosen set of employees, and
' keeps one TMP_ZENVOLOR row per person. On load the form fills the shared DataSet ds_Table with
' employee codes, the group lists CM1 to CM6 and the month and group pickers. Choosing a month and
' period then fills eight date pickers from TAM_SETPayMent. Button1 asks Load_DataOption for the
' person list that matches the selected radio option. It then calls CalPelratecTa once per person
' with either the ccb_D3–ccb_D4 or the ccb_M3–ccb_M4 range, so those pickers need values before
' processing starts.
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms.Control
Public Class frmProcessPelratec

    ''' <summary>
    ''' Runs only when Lang is "E"; otherwise the designer texts stay. Labels are read in two
    ''' batches, first after LoadLabel("G") and then after LoadLabel(Me.Name), so the same index
    ''' number can give different text in each batch.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel("G")
            'GroupBox1
            Me.GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 1)
            ' The radio button and column 1 of both employee combos share index 3, so they always
            ' show the same caption.
            Me.rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            Me.rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            Me.mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            Me.mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            Me.rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Me.Label3.Text = LoginTime.Ck_Label(Me.Name, 4)
            Me.Label1.Text = LoginTime.Ck_Label(Me.Name, 6)
            Me.Label2.Text = LoginTime.Ck_Label(Me.Name, 7)
            Me.Label4.Text = LoginTime.Ck_Label(Me.Name, 7)

            ' Indexes from here on belong to the second batch, so index 3 here is Button1's text,
            ' not the employee caption above.
            LoginTime.LoadLabel(Me.Name)
            'Form
            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            Me.GroupBox2.Text = LoginTime.Ck_Label(Me.Name, 2)
            Me.Button1.Text = LoginTime.Ck_Label(Me.Name, 3)
            Me.Button2.Text = LoginTime.Ck_Label(Me.Name, 4)
            Me.Label11.Text = LoginTime.Ck_Label(Me.Name, 5)
            Me.Label10.Text = LoginTime.Ck_Label(Me.Name, 6)
            Me.Label12.Text = LoginTime.Ck_Label(Me.Name, 7)
            'GroupBox2
            Me.Label6.Text = LoginTime.Ck_Label(Me.Name, 8)
            Me.Label7.Text = LoginTime.Ck_Label(Me.Name, 9)
            Me.Label8.Text = LoginTime.Ck_Label(Me.Name, 10)
            Me.Label9.Text = LoginTime.Ck_Label(Me.Name, 11)
            ' Label4 was already set from index 7 in the first batch; this second assignment is
            ' the one that stays.
            Me.Label4.Text = LoginTime.Ck_Label(Me.Name, 12)
            Me.Label5.Text = LoginTime.Ck_Label(Me.Name, 13)

            ' Uses index 6 again, the same text as Label10.
            Me.mccMonth.DropDownList.Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 6)
        End If
    End Sub

    ''' <summary>
    ''' LoadLang runs first so that the combo column captions exist before data is bound. The eight
    ''' date pickers start empty and only get values once Load_DATA finds a TAM_SETPayMent row for
    ''' the chosen year, month and period.
    ''' </summary>
    Private Sub frmProcessDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        ' Lets SetEmp bind the employee combos lazily, on the first click of either one.
        ckcomboEmp = False
        ' Load_DATA takes only the Year of this value when it looks up the payment period.
        ccmYear.Value = Now
        Load_DataSelect()
        setOptinClick()
        LoadTableMaster.TAM_Month(ds_Table)
        Me.mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        Me.ccb_D1.IsNullDate = True
        Me.ccb_D2.IsNullDate = True
        Me.ccb_D3.IsNullDate = True
        Me.ccb_D4.IsNullDate = True
        Me.ccb_M1.IsNullDate = True
        Me.ccb_M2.IsNullDate = True
        Me.ccb_M3.IsNullDate = True
        Me.ccb_M4.IsNullDate = True
    End Sub
    ''' <summary>
    ''' ds_Table is shared by every method of the form and holds Rdb_IDEmp, CM1–CM6, TAM_Month,
    ''' TAM_SelectGroup and Person; dr is the loop variable of Button1_Click.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim dr As DataRow
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Each block empties its table if it already exists. On the first load the table is missing,
    ''' so Tables(name) returns Nothing and the empty Catch swallows the resulting exception.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' LoginTime.sqlForm and LoginTime.L_Wh supply the FROM and WHERE parts; sorting by
        ' PersonCode lists the employee combos in code order.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & _
        LoginTime.sqlForm & LoginTime.L_Wh & _
        " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' At first only CM1 is bound to the range combos. CM2 to CM6 are loaded here but only
        ' bound when mcc_SelectGroup_CloseUp picks them by number.
        Me.mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        Me.mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)


        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)


        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)


        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        Me.mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub
    ''' <summary>
    ''' Closing any range combo selects its matching radio button, so the filter Load_DataOption
    ''' applies follows the last combo the user closed. Each call adds another handler.
    ''' </summary>
    Sub setOptinClick()
        AddHandler Me.mccE_Cm1.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler Me.mccS_Cm1.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler Me.mccS_Emp.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler Me.mccE_Emp.CloseUp, AddressOf Me.mcc_CloseUp
    End Sub
    ''' <summary>
    ''' The sender is cast to the Janus combo, and the case is chosen by the control's Name, so
    ''' renaming a combo silently breaks the match.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        mcc = sender
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                Me.rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                Me.rdb_IDEmp.Checked = True
        End Select
    End Sub
    ''' <summary>
    ''' rdb_Cm1 is checked even when the group text is empty. A Value above 0 clears both range
    ''' combos and rebinds them to the table "CM" &amp; Value, so a value of 3 binds CM3; a value of
    ''' 0 or less keeps the current binding.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        Me.rdb_Cm1.Checked = True
        If (Me.mcc_SelectGroup.Text = "") = True Then Exit Sub
        If Me.mcc_SelectGroup.Value > 0 Then
            Me.mccS_Cm1.Text = ""
            Me.mccE_Cm1.Text = ""
            Me.mccS_Cm1.DataBindings.Clear()
            Me.mccE_Cm1.DataBindings.Clear()

            Me.mccS_Cm1.SetDataBinding(ds_Table, "CM" & Me.mcc_SelectGroup.Value)
            Me.mccE_Cm1.SetDataBinding(ds_Table, "CM" & Me.mcc_SelectGroup.Value)
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Answering No stops before anything is read or written.
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Exit Sub
        ' Slot 0 holds the number of persons found and slot 1 the number handled so far.
        Dim CountNumUpdate(2) As Long
        CountNumUpdate(0) = 0
        CountNumUpdate(1) = 0
        CountNumUpdate(2) = 0

        Me.XtraProgressBar1.BarValue = 0

        Load_DataOption()
        CountNumUpdate(0) = ds_Table.Tables("Person").Rows.Count
        Me.xgp1.Visible = True
        Me.xgp2.Visible = True
        Dim errPerson As String = ""

        ' A failure for one person is collected in errPerson and the loop goes on, so every listed
        ' person is attempted.
        For Each dr In ds_Table.Tables("Person").Rows

            Try
                ' "D" selects the ccb_D3–ccb_D4 range; any other value uses the ccb_M3–ccb_M4
                ' range. Only the Date part is passed on.
                If dr("TypeProcessSalary") = "D" Then
                    CalPelratecTa(ccb_D3.Value.Date, ccb_D4.Value.Date, dr("PersonID"))
                Else
                    CalPelratecTa(ccb_M3.Value.Date, ccb_M4.Value.Date, dr("PersonID"))
                End If
            Catch ex As Exception
                ' The person's summary row is not written; the others are still processed.
                errPerson &= dr("NName") & " : " & ex.Message & vbCr
            End Try

            CountNumUpdate(1) += 1
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
                ' The percentage is truncated by Int; for example, 3 of 8 persons gives Int(37.5)
                ' = 37. The bar is no longer updated once BarValue reaches BarMax.
                Me.XtraProgressBar1.BarValue = Int(CountNumUpdate(1) / CountNumUpdate(0) * 100)
                Me.XtraProgressBar1.TextBegin = dr("NName") & "... "
                Me.XtraProgressBar1.BarPerformStep(False)
            End If
            ' Lets the form repaint the progress bar and the person's name between persons while
            ' the loop runs on the UI thread.
            Application.DoEvents()
        Next


        ' If even one person failed, the combined error list is shown instead of the success
        ' message.
        If errPerson <> "" Then
            MessageBox.Show(errPerson, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(TMsg.ประมวลผลวันทำงานสรุปต่องวดเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Me.xgp1.Visible = False
        Me.xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Builds up to 31 day slots counted from T1, where T1 itself is slot 1, and writes them with
    ''' the work-day count and the excess days and hours into TMP_ZENVOLOR. The arrays hold slots 0
    ''' to 33, but only 1 to 31 are written.
    ''' </summary>
    Sub CalPelratecTa(ByVal T1 As Date, ByVal T2 As Date, ByVal PersonID As Double)
        Dim ds As New DataSet
        Dim da As New Mydata(adoConn, "", "")
        Dim tOT(33) As Double
        Dim tNoneOT(33) As Boolean
        Dim srow As DataRow
        Dim CountNOT As Integer = 0
        Dim countdate, NumPayFullDay As Integer
        Dim CountRow As Integer = 0
        ' 21 is the limit of counted work days; the excess above it feeds Work_Over and OT_Over.
        NumPayFullDay = 21
        countdate = 0
        Dim NumPayLose_Day As Integer = 0
        Dim NumPayLose_Hour As Double = 0
        Try
            ds.Tables("TAM_TimeDay").Rows.Clear()
        Catch ex As Exception

        End Try

        ' BETWEEN includes both T1 and T2; the rows come back in date order for this one person.
        sqlStr = _
            "Select TypeOT,C_DayInc_D,OTH1 as OT1,OTH2 as OT2,OTH3 as OT3,OTH4 as OT4,OTH5 as OT5 ,WorkDay " & _
            " FROM  " & _
            "  TAM_TimeDay " & _
            " Where  ( WorkDay between '" & ConvertDate(T1) & "' and  '" & ConvertDate(T2) & "')  and   PersonID=" & PersonID & _
            " Order By WorkDay "

        da.GetDataset(ds, sqlStr, "TAM_TimeDay", False)
        For Each srow In ds.Tables("TAM_TimeDay").Rows
            ' The slot is the day offset from T1 plus one; with T1 on the 1st and WorkDay on the
            ' 5th, the slot is 5. Slots without a row keep 0 hours and False.
            countdate = DateDiff(DateInterval.Day, T1.Date, srow("WorkDay").date) + 1

            ' A row counts toward CountNOT, and gets False, only when C_DayInc_D is above 0 and
            ' TypeOT is "N". Every other row gets True. VB's And evaluates both comparisons.
            If srow("C_DayInc_D") > 0 And srow("TypeOT") = "N" Then
                CountNOT = CountNOT + 1
                tNoneOT(countdate) = False
            Else
                tNoneOT(countdate) = True
            End If

            ' Each of the five OT fields is multiplied by its LoginTime rate, and the sum is
            ' divided by 60. For example, OT1 = 90 at rate 1.5 plus OT2 = 60 at rate 2 gives (135
            ' + 120) / 60 = 4.25. Val of value & "" turns a null or blank into 0.
            tOT(countdate) = (Val(srow("OT1") & "") * Val((LoginTime.OT1 & "")) + Val(srow("OT2") & "") * Val((LoginTime.OT2 & "")) + Val(srow("OT3") & "") * Val((LoginTime.OT3 & "")) + Val(srow("OT4") & "") * Val((LoginTime.OT4 & "")) + Val(srow("OT5") & "") * Val((LoginTime.OT5 & ""))) / 60

            CountRow += 1
            ' After a 32nd row the method returns without writing anything; the caller then counts
            ' the person as processed and reports no error for them.
            If CountRow > 31 Then Exit Sub
        Next

        ' This branch runs only when CountNOT exceeds 21, and the results are the days and hours
        ' over 21. For example, 23 days gives 2 days and 16 hours. At 21 days or fewer, both
        ' values stay 0.
        If CountNOT > NumPayFullDay Then
            NumPayLose_Day = CountNOT - NumPayFullDay
            NumPayLose_Hour = NumPayLose_Day * 8
        End If

        '_________________________________________________________________
        'Update วันทำงาน ต่อเดือน  ...  

        Try
            ds.Tables("T").Rows.Clear()
        Catch ex As Exception

        End Try

        ' Whether this query returns a row decides whether the person's row is updated or
        ' inserted.
        sqlStr = "  select *  FROM   TMP_ZENVOLOR  Where PersonID=" & PersonID


        da.GetDataset(ds, sqlStr, "T", False)
        ' TMP_ZENVOLOR keeps one row per PersonID. Running the process again overwrites that row
        ' instead of adding another.
        If ds.Tables("T").Rows.Count > 0 Then

            ' The 65 ? markers are filled by the 65 parameters added below, in the order they are
            ' added: D1–D31, WorkDay, Ckh1–Ckh31, Work_Over, OT_Over. Adding or moving a column
            ' means changing both lists together.
            cmdsqlStr = " Update TMP_ZENVOLOR SeT " & _
            "D1=?,D2=?,D3=?,D4=?,D5=?,D6=?,D7=?,D8=?,D9=?,D10=?," & _
            "D11=?,D12=?,D13=?,D14=?,D15=?,D16=?,D17=?,D18=?,D19=?,D20=?," & _
            "D21=?,D22=?,D23=?,D24=?,D25=?,D26=?,D27=?,D28=?,D29=?,D30=?,D31=?," & _
            "WorkDay=? " & _
            ",Ckh1=?,Ckh2=? ,Ckh3=? ,Ckh4=? ,Ckh5=? ,Ckh6=? ,Ckh7=? ,Ckh8=? ,Ckh9=? ,Ckh10=? " & _
            ",Ckh11=? ,Ckh12=? ,Ckh13=? ,Ckh14=? ,Ckh15=? ,Ckh16=? ,Ckh17=? ,Ckh18=? ,Ckh19=? ,Ckh20=? " & _
            ",Ckh21=? ,Ckh22=? ,Ckh23=? ,Ckh24=? ,Ckh25=? ,Ckh26=? ,Ckh27=? ,Ckh28=? ,Ckh29=? ,Ckh30=? " & _
            ",Ckh31=? " & _
            ", Work_Over=? " & _
            ", OT_Over =?" & _
            " Where personID=" & PersonID
        Else

            ' PersonID is written directly into the text, so the remaining ? markers keep the same
            ' order as the UPDATE, and one parameter list serves both statements.
            cmdsqlStr = " insert into TMP_ZENVOLOR(PersonID,D1,D2,D3,D4,D5,D6,D7,D8,D9,D10,D11,D12,D13,D14,D15,D16,D17,D18,D19,D20,D21,D22,D23,D24,D25,D26,D27,D28,D29,D30,D31,WorkDay " & _
            " ,Ckh1,Ckh2 ,Ckh3 ,Ckh4 ,Ckh5 ,Ckh6 ,Ckh7 ,Ckh8 ,Ckh9 ,Ckh10 ,Ckh11 ,Ckh12 ,Ckh13 ,Ckh14 ,Ckh15 ,Ckh16 ,Ckh17 ,Ckh18 ,Ckh19 ,Ckh20 " & _
            ",Ckh21 ,Ckh22 ,Ckh23 ,Ckh24 ,Ckh25 ,Ckh26 ,Ckh27 ,Ckh28 ,Ckh29 ,Ckh30 " & _
            ", Ckh31 , Work_Over , OT_Over " & _
            " ) " & _
            " Values (" & PersonID & ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "
        End If

        Try
            ' Each person gets a new connExecute and their own transaction, so a commit here does
            ' not depend on any other person's outcome.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()

            ' Slots 1 to 31 of tOT go to D1–D31; slot 0 is never filled or written.
            cExecute.sqlParameter_Value("@P1", "F", tOT(1))
            cExecute.sqlParameter_Value("@P2", "F", tOT(2))
            cExecute.sqlParameter_Value("@P3", "F", tOT(3))
            cExecute.sqlParameter_Value("@P4", "F", tOT(4))
            cExecute.sqlParameter_Value("@P5", "F", tOT(5))
            cExecute.sqlParameter_Value("@P6", "F", tOT(6))
            cExecute.sqlParameter_Value("@P7", "F", tOT(7))
            cExecute.sqlParameter_Value("@P8", "F", tOT(8))
            cExecute.sqlParameter_Value("@P9", "F", tOT(9))
            cExecute.sqlParameter_Value("@P10", "F", tOT(10))
            cExecute.sqlParameter_Value("@P11", "F", tOT(11))
            cExecute.sqlParameter_Value("@P12", "F", tOT(12))
            cExecute.sqlParameter_Value("@P13", "F", tOT(13))
            cExecute.sqlParameter_Value("@P14", "F", tOT(14))
            cExecute.sqlParameter_Value("@P15", "F", tOT(15))
            cExecute.sqlParameter_Value("@P16", "F", tOT(16))
            cExecute.sqlParameter_Value("@P17", "F", tOT(17))
            cExecute.sqlParameter_Value("@P18", "F", tOT(18))
            cExecute.sqlParameter_Value("@P19", "F", tOT(19))
            cExecute.sqlParameter_Value("@P20", "F", tOT(20))
            cExecute.sqlParameter_Value("@P21", "F", tOT(21))
            cExecute.sqlParameter_Value("@P22", "F", tOT(22))
            cExecute.sqlParameter_Value("@P23", "F", tOT(23))
            cExecute.sqlParameter_Value("@P24", "F", tOT(24))
            cExecute.sqlParameter_Value("@P25", "F", tOT(25))
            cExecute.sqlParameter_Value("@P26", "F", tOT(26))
            cExecute.sqlParameter_Value("@P27", "F", tOT(27))
            cExecute.sqlParameter_Value("@P28", "F", tOT(28))
            cExecute.sqlParameter_Value("@P29", "F", tOT(29))
            cExecute.sqlParameter_Value("@P30", "F", tOT(30))
            cExecute.sqlParameter_Value("@P31", "F", tOT(31))
            'WorkDay
            cExecute.sqlParameter_Value("@P32", "F", CountNOT)
            ' Slots 1 to 31 of tNoneOT go to Ckh1–Ckh31.
            cExecute.sqlParameter_Value("@P33", "F", tNoneOT(1))
            cExecute.sqlParameter_Value("@P34", "F", tNoneOT(2))
            cExecute.sqlParameter_Value("@P35", "F", tNoneOT(3))
            cExecute.sqlParameter_Value("@P36", "F", tNoneOT(4))
            cExecute.sqlParameter_Value("@P37", "F", tNoneOT(5))
            cExecute.sqlParameter_Value("@P38", "F", tNoneOT(6))
            cExecute.sqlParameter_Value("@P39", "F", tNoneOT(7))
            cExecute.sqlParameter_Value("@P40", "F", tNoneOT(8))
            cExecute.sqlParameter_Value("@P41", "F", tNoneOT(9))
            cExecute.sqlParameter_Value("@P42", "F", tNoneOT(10))
            cExecute.sqlParameter_Value("@P43", "F", tNoneOT(11))
            cExecute.sqlParameter_Value("@P44", "F", tNoneOT(12))
            cExecute.sqlParameter_Value("@P45", "F", tNoneOT(13))
            cExecute.sqlParameter_Value("@P46", "F", tNoneOT(14))
            cExecute.sqlParameter_Value("@P47", "F", tNoneOT(15))
            cExecute.sqlParameter_Value("@P48", "F", tNoneOT(16))
            cExecute.sqlParameter_Value("@P49", "F", tNoneOT(17))
            cExecute.sqlParameter_Value("@P50", "F", tNoneOT(18))
            cExecute.sqlParameter_Value("@P51", "F", tNoneOT(19))
            cExecute.sqlParameter_Value("@P52", "F", tNoneOT(20))
            cExecute.sqlParameter_Value("@P53", "F", tNoneOT(21))
            cExecute.sqlParameter_Value("@P54", "F", tNoneOT(22))
            cExecute.sqlParameter_Value("@P55", "F", tNoneOT(23))
            cExecute.sqlParameter_Value("@P56", "F", tNoneOT(24))
            cExecute.sqlParameter_Value("@P57", "F", tNoneOT(25))
            cExecute.sqlParameter_Value("@P58", "F", tNoneOT(26))
            cExecute.sqlParameter_Value("@P59", "F", tNoneOT(27))
            cExecute.sqlParameter_Value("@P60", "F", tNoneOT(28))
            cExecute.sqlParameter_Value("@P61", "F", tNoneOT(29))
            cExecute.sqlParameter_Value("@P62", "F", tNoneOT(30))
            cExecute.sqlParameter_Value("@P63", "F", tNoneOT(31))

            ' The whole excess days go to Work_Over and the excess hours, at 8 per day, to
            ' OT_Over.
            cExecute.sqlParameter_Value("@P64", "I", NumPayLose_Day)
            cExecute.sqlParameter_Value("@P65", "F", NumPayLose_Hour)

            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            ' A failed write is rolled back for this person only, and the error is passed on to
            ' the caller.
            cExecute.Rollback()
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Builds an extra WHERE fragment from the selected radio option and loads the matching persons
    ''' into the Person table of ds_Table.
    ''' </summary>
    Sub Load_DataOption()
        Dim ck_selectData As String
        ' An empty fragment leaves only LoginTime.L_Wh, so every person that filter matches is
        ' processed.
        If rdb_All.Checked = True Then ck_selectData = ""
        If rdb_Cm1.Checked = True Then
            ' With a group value of 2 and range values 5 and 9, the fragment becomes " and
            ' (PNT_Person.Cmb2ID between 5 and 9) ". An empty range value turns into 0 through
            ' Val. When the group value is 0 the fragment is never assigned, and Nothing
            ' concatenates as an empty string.
            If Me.mcc_SelectGroup.Value > 0 Then
                ck_selectData = " and (PNT_Person.Cmb" & Me.mcc_SelectGroup.Value & "ID between " & Val(Me.mccS_Cm1.Value & "") & _
                " and " & Val(Me.mccE_Cm1.Value & "") & ") "

            End If
        End If
        ' Both codes are trimmed and any single quote is doubled, so the text stays inside its
        ' quoted literal.
        If rdb_IDEmp.Checked = True Then ck_selectData = " and (PNT_Person.PersonCode between '" & Replace(Trim(Me.mccS_Emp.Text & ""), "'", "''") & "' and '" & _
            Replace(Trim(Me.mccE_Emp.Text & ""), "'", "''") & "') "

        'sql************************************************************
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' NName joins the person's code, initial, first name and last name; the loop uses it for
        ' the progress text and the error list.
        sqlStr = "Select " & _
            " PNT_Person.PersonCode + '  ' +  PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName" & _
            ",PNT_Person.PersonID,PNT_Person.TypeProcessSalary    " & _
            LoginTime.sqlForm & LoginTime.L_Wh & _
            " " & ck_selectData

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)


    End Sub
    ''' <summary>
    ''' Needs a period as well as a month before the payment dates can be looked up.
    ''' </summary>
    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        If Me.ccmPeriod.Text = "" Then Exit Sub
        Load_DATA()
    End Sub
    ''' <summary>
    ''' Looks up the payment period for the company, year, month and period, and fills the eight
    ''' date pickers from its first matching row. If no row matches, all eight pickers are set to
    ''' empty.
    ''' </summary>
    Sub Load_DATA()
        Dim ds As New DataSet
        Dim da As New Mydata(adoConn, "", "")
        Dim sRow As DataRow

        ds.Clear()
        Reset()
        sqlStr = "SELECT * FROM TAM_SETPayMent " & _
  "Where  ID_Company= " & LoginTime.ID_Company & "" & _
  "  and  TAM_SETPayMent.Pay_Year=" & ccmYear.Value.Year & _
  " and TAM_SETPayMent.Pay_Month= " & Me.mccMonth.Value & _
  " and TAM_SETPayMent.Pay_Period = " & Val(Me.ccmPeriod.Text) & ""

        da.GetDataset(ds, sqlStr, "TAM_SETPayMent", False)

        If ds.Tables("TAM_SETPayMent").Rows.Count > 0 Then
            sRow = ds.Tables("TAM_SETPayMent").Rows(0)

            ' All pickers are set to non-empty first; each one is then either given its value or
            ' set back to empty, depending on its own field.
            Me.ccb_D1.IsNullDate = False
            Me.ccb_D2.IsNullDate = False
            Me.ccb_D3.IsNullDate = False
            Me.ccb_D4.IsNullDate = False
            Me.ccb_M1.IsNullDate = False
            Me.ccb_M2.IsNullDate = False
            Me.ccb_M3.IsNullDate = False
            Me.ccb_M4.IsNullDate = False

            ' Trim(value & "") treats DBNull and blank text alike, and either one leaves the
            ' picker empty.
            If Trim(sRow("Start_Date_D") & "") <> "" Then
                Me.ccb_D1.Value = sRow("Start_Date_D")
            Else
                Me.ccb_D1.IsNullDate = True
            End If
            If Trim(sRow("End_Date_D") & "") <> "" Then
                Me.ccb_D2.Value = sRow("End_Date_D")
            Else
                Me.ccb_D2.IsNullDate = True
            End If

            '----------วันโอที---------------------------------------------------------


            If Trim(sRow("Start_OTDate_D") & "") <> "" Then
                ' ccb_D3 and ccb_D4, and below them ccb_M3 and ccb_M4, give the ranges
                ' Button1_Click passes to CalPelratecTa.
                Me.ccb_D3.Value = sRow("Start_OTDate_D")
            Else
                Me.ccb_D3.IsNullDate = True
            End If

            If Trim(sRow("End_OTDate_D") & "") <> "" Then
                Me.ccb_D4.Value = sRow("End_OTDate_D")
            Else
                Me.ccb_D4.IsNullDate = True
            End If
            If Trim(sRow("Start_Date_M") & "") <> "" Then
                Me.ccb_M1.Value = sRow("Start_Date_M")
            Else
                Me.ccb_M1.IsNullDate = True
            End If
            If Trim(sRow("End_Date_M") & "") <> "" Then
                Me.ccb_M2.Value = sRow("End_Date_M")
            Else
                Me.ccb_M2.IsNullDate = True
            End If
            If Trim(sRow("Start_OTDate_M") & "") <> "" Then
                Me.ccb_M3.Value = sRow("Start_OTDate_M")
            Else
                Me.ccb_M3.IsNullDate = True
            End If
            If Trim(sRow("End_OTDate_M") & "") <> "" Then
                Me.ccb_M4.Value = sRow("End_OTDate_M")
            Else
                Me.ccb_M4.IsNullDate = True
            End If

        Else

            Me.ccb_D1.IsNullDate = True
            Me.ccb_D2.IsNullDate = True
            Me.ccb_D3.IsNullDate = True
            Me.ccb_D4.IsNullDate = True
            Me.ccb_M1.IsNullDate = True
            Me.ccb_M2.IsNullDate = True
            Me.ccb_M3.IsNullDate = True
            Me.ccb_M4.IsNullDate = True
        End If

    End Sub
    ''' <summary>
    ''' Only loads once both a month and a period are chosen, which mirrors mccMonth_CloseUp.
    ''' </summary>
    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        If Me.mccMonth.Text = "" Then Exit Sub
        If Me.ccmPeriod.Text = "" Then Exit Sub
        Load_DATA()
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mccE_Emp.Click
        Call SetEmp()
    End Sub
    ''' <summary>
    ''' Binds both employee combos to Rdb_IDEmp only once per form load; the ckcomboEmp flag stops
    ''' later clicks from binding them again.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            Me.mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            Me.mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mccS_Emp.Click
        Call SetEmp()
    End Sub

End Class
