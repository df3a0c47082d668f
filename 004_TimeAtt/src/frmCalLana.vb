' Builds a per-person summary of daily time records for a chosen year, month and period, stores it
' in tmpDiligenInterubble, and shows it in the gexTime grid. Process_ loads the people with
' TypeProcessSalary 'D' and their Special1 and Special2 values, then deletes the stored rows for
' that year, month and period. For each person it counts and sums TAM_TimeDay rows with Special2
' or Special3 above zero between the ccb1 and ccb2 dates, and inserts one row. Load_DataOption
' reads those rows back with person details and binds them to the grid; it runs after processing
' and whenever the month or period changes. The same year, month and period selections drive
' processing, reading back, the two transfer dialogs and the report.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Globalization.DateTimeFormatInfo
Public Class frmCalLana
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Used only by the toolbar's move-first, previous, next and last buttons (tags 6 to 9).
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster

    ''' <summary>
    ''' Shared by every query on the form: each query refills its own named table here ("TAM_Month",
    ''' "tmpDiligenInterubble", "PNT_Person", "ck"). Clearing one table leaves the others as they
    ''' were.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Dim ds As New DataSet

    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")

    Dim CkAED As String

    Dim GNode As System.Windows.Forms.TreeNode
    Public tmpID As String
    Dim GroupBy As String
    Dim dr As DataRow

    Dim ck_Loaddata As Integer
    Dim ck_loadFirst As Boolean
    Dim LabelTime(40) As String
    Dim InComeAutoTime(40) As String
    Dim i As Integer
    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Form Load"
    Private PgBar(2) As Long

    ''' <summary>
    ''' Headings come from LoginTime, so the grid follows the configured names. Total and W1 share
    ''' the Name_Special1 heading, and totalSalary and W2 share the Name_Special2 heading.
    ''' </summary>
    Private Sub frmPayroll_process_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccmYear.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        Call LoadLang()
        Call SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")

        ' ccb1 and ccb2 are the start and end of the day range Process_ counts. Both default to
        ' today, so a run without changing them counts only today's records.
        ccb2.Value = Now
        ccb1.Value = Now

        gexTime.Tables(0).Columns("CM1").Caption = LoginTime.L_Cmb1
        gexTime.Tables(0).Columns("CM2").Caption = LoginTime.L_Cmb2
        Button4.Text = "โอน " & LoginTime.Name_Special1 & "เข้ารายการได้  (ส่งเงินเดือน)"
        Button2.Text = "โอน " & LoginTime.Name_Special2 & "เข้ารายการได้  (ส่งเงินเดือน)"
        gexTime.Tables(0).Columns("Total").Caption = LoginTime.Name_Special1
        gexTime.Tables(0).Columns("totalSalary").Caption = LoginTime.Name_Special2
        gexTime.Tables(0).Columns("W1").Caption = LoginTime.Name_Special1
        gexTime.Tables(0).Columns("W2").Caption = LoginTime.Name_Special2
    End Sub

#End Region

    ''' <summary>
    ''' Only tags 6 to 9 (navigation) and 13 (close) do anything; the other tags are ignored.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1

            Case 2

            Case 3

            Case 4

            Case 5

            Case 6
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
            Case 7
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
            Case 8
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
            Case 9
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
            Case 10
            Case 11
            Case 12
            Case 13
                Me.Close()
        End Select
    End Sub

    Private Sub frmBeforeProcess_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FMain.Text = TMsg.ระบบเวลา
    End Sub


#Region "Load_DataOption"
    ''' <summary>
    ''' An empty month falls into the empty first branch and an empty period exits, so in both cases
    ''' the grid is left unchanged.
    ''' </summary>
    Public Sub Load_DataOption()
        If mccMonth.Text = "" Then

        ElseIf ccmPeriod.Text = "" Then
            Exit Sub
        Else
            Try
                ' The Try swallows the error raised when the table has not been loaded yet, as on
                ' the first call.
                ds_Table.Tables("tmpDiligenInterubble").Clear()
            Catch ex As Exception

            End Try

            ' LoginTime.sqlForm and LoginTime.L_Wh are spliced in where the FROM and WHERE text
            ' go; L_Wh must end in a condition because " and ..." follows it. The period text goes
            ' through Val, so "2" matches P_=2.
            Dim sqlPersonName As String = " Select PNM_Cmb1.Cmb1NameT as CM1,PNM_Cmb2.Cmb2NameT as CM2,PNM_Cmb3.Cmb3NameT as CM3, PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS T1,PNT_Person.PersonCode, tmpDiligenInterubble.*  " & _
                          LoginTime.sqlForm & _
                          "  INNER JOIN  tmpDiligenInterubble ON (PNT_Person.PersonID =  tmpDiligenInterubble.PersonID and tmpDiligenInterubble.Y_=" & ccmYear.Value.Year & " and tmpDiligenInterubble.P_=" & Val(ccmPeriod.Text) & _
                          " and tmpDiligenInterubble.M_=" & mccMonth.Value & ")" & LoginTime.L_Wh & "  and PNT_Person.TypeProcessSalary='D'   " & _
                          "    Order by PNT_Person.PersonCode"
            sqlStr = sqlPersonName
            da_Table.GetDataset(ds_Table, sqlStr, "tmpDiligenInterubble", False)
            gexTime.SetDataBinding(ds_Table, "tmpDiligenInterubble")

        End If
    End Sub
#End Region

#Region "Sconner"
    Public Sub Process_()

        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch
        End Try
        Dim sqlPersonName As String

        ' The inner join drops people with no TAP_DataTime row. A person with several such rows is
        ' listed, and later inserted, once per row.
        sqlPersonName = LoginTime.sqlPersonName & ", TAP_DataTime.Special1,  TAP_DataTime.Special2  " & LoginTime.sqlForm & _
                    "  INNER JOIN TAP_DataTime ON  TAP_DataTime.PersonID = PNT_Person.PersonID " & LoginTime.L_Wh & " and PNT_Person.TypeProcessSalary='D'     Order by PNT_Person.PersonCode"
        sqlStr = sqlPersonName
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)

        Dim PgBar(2) As Long
        ckTE()
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0

        XtraProgressBar1.BarValue = 0
        ' The progress percentage is Int(done / total * 100); for example, the 3rd of 8 people
        ' gives Int(37.5) = 37. With zero people the loop never runs, so this never divides by
        ' zero.
        PgBar(0) = ds_Table.Tables("PNT_Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True

        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Clears the stored rows for this year, month and period first, so a rerun replaces
            ' them. If the delete fails it is rolled back, the error is shown and nothing is inserted.
            cmdsqlStr = " Delete from tmpDiligenInterubble Where  tmpDiligenInterubble.Y_=" & ccmYear.Value.Year & " and tmpDiligenInterubble.P_=" & Val(ccmPeriod.Text) & " and tmpDiligenInterubble.M_=" & mccMonth.Value & "  "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            xgp1.Visible = False
            xgp2.Visible = False
            Exit Sub
        End Try

        Try
            ds_Table.Tables("CkDay").Clear()
        Catch ex As Exception

        End Try
        Dim Special(10) As Double
        ' .Date drops the time of day, so the range is compared as whole days.
        Dim DateB As Date = ccb1.Value.Date
        Dim DateE As Date = ccb2.Value.Date


        Dim Failed As String = ""
        ' These controls stay disabled while the loop runs. DoEvents lets clicks through, and each
        ' insert reads the year, month and period controls, so a change mid-run would split the
        ' batch.
        Button1.Enabled = False
        mccMonth.Enabled = False
        ccmPeriod.Enabled = False
        ccmYear.Enabled = False
        ' Each person is inserted in a separate transaction. A failed insert is rolled back and
        ' recorded, and the loop goes on to the next person.
        For Each dr As DataRow In ds_Table.Tables("PNT_Person").Rows
            Dim Note As String = ""
            PgBar(1) = PgBar(1) + 1
            ' Once the bar reaches its maximum it is no longer updated.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(PgBar(1) / PgBar(0) * 100)
                XtraProgressBar1.TextBegin = dr("NName") & "..."
                XtraProgressBar1.BarPerformStep(False)
            End If

            ' Appending "" turns DBNull into an empty string, which Val turns into 0.
            Special(1) = Val(dr("Special1") & "")
            Special(2) = Val(dr("Special2") & "")

            ''''''''''''check speical 2''''''''''''''''''
            Dim spe2 As Double
            Dim C2 As Double
            Dim spe3 As Double
            Dim C3 As Double
            Try
                ds_Table.Tables("ck").Clear()
            Catch ex As Exception

            End Try
            Dim sqlCk As String
            Dim CkDate As String
            ' Only days where Special2 is above zero and WorkDay falls between the two dates are
            ' counted, with both end days included.
            CkDate = " and TAM_TimeDay.Special2 >0 and   (TAM_TimeDay.WorkDay between '" & ConvertDate(DateB) & "' and '" & ConvertDate(DateE) & "')     "
            ' For example, two matching days with Special2 values 1.5 and 2 give C2 = 2 and spe2 =
            ' 3.5.
            sqlCk = "SELECT  count(WorkDay) as C , sum(TAM_TimeDay.Special2) as SP1   From TAM_TimeDay Where Personid=" & dr("Personid") & CkDate & " "
            sqlStr = sqlCk
            da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
            If ds_Table.Tables("ck").Rows.Count > 0 Then
                C2 = Val(ds_Table.Tables("ck").Rows(0)("C") & "")
                spe2 = Val(ds_Table.Tables("ck").Rows(0)("SP1") & "")
            End If

            Try
                ds_Table.Tables("ck").Clear()
            Catch ex As Exception

            End Try

            ' The same count and sum for Special3 give C3 and spe3.
            CkDate = " and TAM_TimeDay.Special3 >0 and   (TAM_TimeDay.WorkDay between '" & ConvertDate(DateB) & "' and '" & ConvertDate(DateE) & "')     "
            sqlCk = "SELECT  count(WorkDay) as C , sum(TAM_TimeDay.Special3) as SP2   From TAM_TimeDay Where Personid=" & dr("Personid") & CkDate & " "
            sqlStr = sqlCk
            da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
            If ds_Table.Tables("ck").Rows.Count > 0 Then
                C3 = Val(ds_Table.Tables("ck").Rows(0)("C") & "")
                spe3 = Val(ds_Table.Tables("ck").Rows(0)("SP2") & "")
            End If

            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Column mapping: W1 and W2 take the person's Special1 and Special2, W4 and W5 the
                ' day counts C2 and C3, and Total and totalSalary the sums spe2 and spe3. Salary
                ' is 0, W3 is null and the note is empty.
                cmdsqlStr = "  INSERT INTO  [tmpDiligenInterubble] ([PersonID],[Y_],[M_],[P_],[CM1],[CM2],[CM3],[Salary],[W1],[W2],[W3],[W4],[W5],[Total] ,[totalSalary],[Note_]) " & _
                            "   VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                ' The placeholders are unnamed ?, and these calls follow the column list one for
                ' one. Any added column needs its call at the same position.
                cExecute.sqlParameter_Value("@p1", "NM", dr("PersonID"))
                cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
                cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
                cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))
                cExecute.sqlParameter_Value("@p5", "NV", dr("Cmb1NameT") & "")
                cExecute.sqlParameter_Value("@p6", "NV", dr("Cmb2NameT") & "")
                cExecute.sqlParameter_Value("@p7", "NV", dr("Cmb3NameT") & "")
                cExecute.sqlParameter_Value("@p8", "F", 0)
                cExecute.sqlParameter_Value("@p9", "F", Special(1))
                cExecute.sqlParameter_Value("@p10", "F", Special(2))
                cExecute.sqlParameter_Value("@p11", "F", DBNull.Value)
                cExecute.sqlParameter_Value("@p12", "F", C2)
                cExecute.sqlParameter_Value("@p13", "F", C3)
                cExecute.sqlParameter_Value("@p14", "F", spe2)
                cExecute.sqlParameter_Value("@p15", "F", spe3)
                cExecute.sqlParameter_Value("@p16", "NV", Note)

                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                ' Each failure adds one line with the person's name and the error text; it is
                ' shown once after the loop.
                Failed &= dr("NName") & " : " & ex.Message & vbCrLf
            End Try
            ' Lets the progress bar repaint and the window respond between people.
            System.Windows.Forms.Application.DoEvents()
        Next
        Button1.Enabled = True
        mccMonth.Enabled = True
        ccmPeriod.Enabled = True
        ccmYear.Enabled = True
        ' If any insert failed, the collected failures are shown instead of the success message.
        If Failed <> "" Then
            MessageBox.Show(Failed, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        xgp1.Visible = False
        xgp2.Visible = False
        ' Reloads the grid so it shows the rows just inserted.
        Call Load_DataOption()
    End Sub

#End Region
#Region "Control"
    ''' <summary>
    ''' This has the same guard as Load_DataOption: with an empty month nothing happens and no
    ''' message is shown. Processing starts only after the user confirms.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If mccMonth.Text = "" Then

        ElseIf ccmPeriod.Text = "" Then
            Exit Sub
        Else
            If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                Exit Sub
            Else
                Call Process_()
            End If
        End If
    End Sub
#End Region
    ''' <summary>
    ''' The table is copied because a DataTable can belong to only one DataSet. Any error, including
    ''' a table that has not been loaded yet, is silently ignored.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New frmExportProcess
        Try
            frm.ds_.Tables.Add(ds_Table.Tables("tmpDiligenInterubble").Copy)
            frm.gdxExport = gexTime
            frm.Old_DaTA_ = "Export Excel"
            frm.New_DaTA_ = Me.Name
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Choosing a month reloads the stored rows for the new selection.
    ''' </summary>
    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Changing the period reloads the stored rows in the same way.
    ''' </summary>
    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' The checks run in order and name the first missing field among year, month and period. The
    ''' dialog gets the month's display text, whereas the queries use mccMonth.Value. Case_ 109 is
    ''' the mode paired with the Name_Special2 caption.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If ccmYear.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.ปี, TMsg.คำเตือน)
        ElseIf mccMonth.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.เดือน, TMsg.คำเตือน)
        ElseIf ccmPeriod.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.งวด, TMsg.คำเตือน)
        Else
            Dim frmsent As New FrmSenTopayroll
            If mccMonth.Text = "" Then
                Exit Sub
            ElseIf ccmPeriod.Text = "" Then
                Exit Sub
            Else
                frmsent.Y_ = ccmYear.Value
                frmsent.M_ = mccMonth.Text
                frmsent.P_ = ccmPeriod.Text
                frmsent.Case_ = 109
                frmsent.ShowDialog()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same flow as Button2_Click, but it opens the dialog with Case_ 108, the mode paired with the
    ''' Name_Special1 caption.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If ccmYear.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.ปี, TMsg.คำเตือน)
        ElseIf mccMonth.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.เดือน, TMsg.คำเตือน)
        ElseIf ccmPeriod.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.งวด, TMsg.คำเตือน)
        Else
            Dim frmsent As New FrmSenTopayroll
            If mccMonth.Text = "" Then
                Exit Sub
            ElseIf ccmPeriod.Text = "" Then
                Exit Sub
            Else
                frmsent.Y_ = ccmYear.Value
                frmsent.M_ = mccMonth.Text
                frmsent.P_ = ccmPeriod.Text
                frmsent.Case_ = 108
                frmsent.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the report with the form's month, period and year already filled in.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frmc As New FrmReport2

        frmc.rpt_Name = "รายงานตรวจการจ่ายค่าประสิทธิภาพ และค่าอาหาร"
        frmc.MccMonthI1.Value = mccMonth.Value
        frmc.cbI1.Text = ccmPeriod.Text
        frmc.ccI1.Value = ccmYear.Value
        frmc.ShowDialog()
    End Sub

End Class
