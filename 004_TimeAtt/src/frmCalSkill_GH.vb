' Computes a monthly leave-and-absence deduction for each employee and stores it in
' tmpDiligenInterubble, keyed by person, year (Y_), month (M_) and P_=0. Import takes base amounts
' from the first worksheet of an .xlsx file and writes them into that table as Salary. Cal sums
' each person's leave and absence minutes from TAM_TimeDay over the ccb1 to ccb2 date range. It
' then writes the duration labels, the deduction, the remaining total and a note back to each row.
' Load_DataOption reloads the month's rows into the grid after either step. The thresholds L1, L2
' and L3 are read per company from TAP_Delinew when the form loads and are saved back by Button2;
' Cal only updates rows that already exist.
Imports Janus.Windows.GridEX
Imports System
Imports System.Data.OleDb
Imports System.IO

Public Class frmCalSkill_GH
    ''' <summary>
    ''' Holds several named tables: tmpDiligenInterubble for the grid, L for the per-person sums in
    ''' Cal, ID for settings and lookups, and TAM_Month. ID is reused by several methods, so each
    ''' method clears its table before refilling it, keeping rows from an earlier query out of the
    ''' result.
    ''' </summary>
    Public ds_Table As New DataSet
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Fills named tables of ds_Table through GetDataset.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim dr As DataRow

    Public Sub New()
        InitializeComponent()
        ' Button5_Click has no Handles clause, so this line is its only wiring; without it the
        ' button does nothing.
        AddHandler Button5.Click, AddressOf Button5_Click
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Public Sub Cal()
        Dim dr2 As DataRow
        ' Reloads the month's rows first, so the loop works on current database values, including
        ' any Salary just written by Import.
        Call Load_DataOption()
        Dim I As Double
        Dim I_Check(2) As Long
        ckTE()
        I_Check(0) = 0
        I_Check(1) = 0
        I_Check(2) = 0
        XtraProgressBar1.BarValue = 0
        ' This row count is the progress denominator; when it is zero the loop body never runs, so
        ' the division below is never reached.
        I_Check(0) = ds_Table.Tables("tmpDiligenInterubble").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        Dim HH1 As Double = 0
        Dim Work(3) As String
        Dim A(2) As Double
        Dim DLaborInjury As Double
        Dim DTotal As Double
        Dim ND6_AR As String
        ' Every computed field is reset first, so a person with no leave ends with W1 = 0, Total =
        ' Salary, and empty labels and note.
        For Each dr As DataRow In ds_Table.Tables("tmpDiligenInterubble").Rows
            DLaborInjury = 0
            ND6_AR = ""
            dr("CM1") = ""
            dr("CM2") = ""
            dr("CM3") = ""
            dr("W1") = DBNull.Value
            dr("Total") = 0
            dr("Note_") = ""

            I_Check(1) = I_Check(1) + 1
            ' Progress is Int(done / total * 100); for example, 25 of 200 rows gives 12. The
            ' update is skipped when the count is a multiple of 10, and DoEvents keeps the form
            ' responsive during the long loop.
            If Me.XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If I_Check(1) Mod 10 <> 0 Then XtraProgressBar1.BarValue = Int(I_Check(1) / I_Check(0) * 100)
            End If
            Application.DoEvents()

            ' HH1 is one work day in the same minute units as the sums, since hours are taken
            ' below with \ 60. Rows marked M use HP_M; all others use HP_D.
            If dr("TypeProcessSalary") & "" = "M" Then
                HH1 = LoginTime.HP_M
            Else
                HH1 = LoginTime.HP_D
            End If
            Try
                ds_Table.Tables("L").Clear()
            Catch ex As Exception

            End Try
            ' Each Lx sums LeaveIx + LeaveDx over the date range, and Abs sums C_DayAbs_D. Without
            ' GROUP BY the query returns one row even when no days match; its nulls become 0
            ' through Val(… & "").
            sqlStr = " SUM(LeaveI1 + LeaveD1) AS L1,SUM(LeaveI2 + LeaveD2) AS L2,SUM(LeaveI3 + LeaveD3) AS L3,SUM(LeaveI4 + LeaveD4) AS L4,SUM(LeaveI5 + LeaveD5) AS L5," &
                     "SUM(LeaveI6 + LeaveD6) AS L6,SUM(LeaveI7 + LeaveD7) AS L7,SUM(LeaveI8 + LeaveD8) AS L8,SUM(LeaveI9 + LeaveD9) AS L9,SUM(LeaveI10 + LeaveD10) AS L10," &
                     "SUM(LeaveI11 + LeaveD11) AS L11,SUM(LeaveI12 + LeaveD12) AS L12,SUM(LeaveI13 + LeaveD13) AS L13,SUM(LeaveI14 + LeaveD14) AS L14,SUM(LeaveI15 + LeaveD15) AS L15," &
                     "SUM(LeaveI16 + LeaveD16) AS L16,SUM(LeaveI17 + LeaveD17) AS L17,SUM(LeaveI18 + LeaveD18) AS L18,SUM(LeaveI19 + LeaveD19) AS L19,SUM(LeaveI20 + LeaveD20) AS L20  , sum(C_DayAbs_D) as Abs "
            sqlStr = "  SELECT   " & sqlStr & "  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & dr("PersonID") & _
                            "   and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(ccb1.Value) & "' AND '" & M_Num.ConvertDate(ccb2.Value) & "' "
            da_Table.GetDataset(ds_Table, sqlStr, "L", False)
            If ds_Table.Tables("L").Rows.Count > 0 Then
                dr2 = ds_Table.Tables("L").Rows(0)

                ' The first rule counts only L2, L4, L5 and L9 to L14.
                DTotal = Val(dr2("L2") & "") + Val(dr2("L4") & "") + Val(dr2("L5") & "") _
               + Val(dr2("L9") & "") + Val(dr2("L10") & "") + Val(dr2("L11") & "") + Val(dr2("L12") & "") + Val(dr2("L13") & "") + Val(dr2("L14") & "")

                If DTotal > 0 Then
                    ' The label format is days-HH:MM. With HH1 = 480 and DTotal = 1000, 1000 \ 480
                    ' gives 2 days, and the remainder of 40 gives 0 hours and 40 minutes, so the
                    ' label is "2-00:40".
                    Work(1) = DTotal \ HH1
                    Work(2) = (DTotal Mod HH1) \ 60
                    Work(3) = (DTotal Mod HH1) Mod 60
                    dr("CM1") = Work(1) & "-" & Format(Val(Work(2) & ""), "00") & ":" & Format(Val(Work(3) & ""), "00")
                    ' Time beyond the allowance of L1 days is rounded up to whole days, and each
                    ' day costs L2. For example, with HH1 = 480, L1 = 3 and DTotal = 1600, the
                    ' excess is 160; 160 \ 480 = 0, but the remainder is above 0, so 1 day is
                    ' charged, a deduction of 1 × L2.
                    If DTotal > HH1 * Val(L1.Text) Then
                        A(1) = (DTotal - HH1 * Val(L1.Text & ""))
                        A(2) = A(1) \ HH1
                        If A(1) Mod HH1 > 0 Then A(2) += 1
                        DLaborInjury = A(2) * Val(L2.Text & "")
                        ND6_AR = " ลากิจ+ลาป่วย  เกิน = " & A(2) & " = " & A(2) * Val(L2.Text & "")
                    End If
                End If
                ' The second rule sums L2 to L20, which includes every column of the first rule.
                ' Above L3 days it deducts the whole Salary, replacing the first rule's deduction
                ' and note.
                DTotal = Val(dr2("L2") & "") + Val(dr2("L3") & "") + Val(dr2("L4") & "") + Val(dr2("L5") & "") + Val(dr2("L6") & "") + Val(dr2("L7") & "") + Val(dr2("L8") & "") + Val(dr2("L9") & "") + Val(dr2("L10") & "") + Val(dr2("L11") & "") + Val(dr2("L12") & "") + Val(dr2("L13") & "") + Val(dr2("L14") & "") + Val(dr2("L15") & "") + Val(dr2("L16") & "") + Val(dr2("L17") & "") + Val(dr2("L18") & "") + Val(dr2("L19") & "") + Val(dr2("L20") & "")
                If DTotal > 0 Then
                    Work(1) = DTotal \ HH1
                    Work(2) = (DTotal Mod HH1) \ 60
                    Work(3) = (DTotal Mod HH1) Mod 60
                    dr("CM2") = Work(1) & "-" & Format(Work(2), "00") & ":" & Format(Work(3), "00")
                    If DTotal > HH1 * Val(L3.Text) Then
                        DLaborInjury = Val(dr("Salary") & "")
                        ND6_AR = " ลารวมเกิน " & Val(L3.Text & "") & " วัน ไม่ได้รับเงิน "
                    End If
                End If

                ' The third rule sets the deduction to the full Salary for any absence at all,
                ' overriding both earlier rules. Because of this order, the last matching rule
                ' decides the note.
                DTotal = Val(dr2("Abs") & "")
                If DTotal > 0 Then
                    Work(1) = DTotal \ HH1
                    Work(2) = (DTotal Mod HH1) \ 60
                    Work(3) = (DTotal Mod HH1) Mod 60
                    dr("CM3") = Work(1) & "-" & Format(Work(2), "00") & ":" & Format(Work(3), "00")
                    If DTotal > 0 Then
                        DLaborInjury = Val(dr("Salary") & "")
                        ND6_AR = " ขาดงานไม่ได้รับเงิน "
                    End If
                End If
            End If
            ' The deduction is capped at Salary, and Total is clamped at 0, so Total stays between
            ' 0 and Salary whenever Salary is not negative.
            If DLaborInjury > Val(dr("Salary") & "") Then DLaborInjury = Val(dr("Salary") & "")
            dr("W1") = DLaborInjury
            dr("Total") = Val(dr("Salary") & "") - Val(dr("W1") & "")
            If dr("Total") < 0 Then dr("Total") = 0
            dr("Note_") = ND6_AR

            ' Each row is written in its own transaction. On failure only that row is rolled back,
            ' the error is dropped and the loop continues; the grid row still shows the computed
            ' values.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key is the same person, year, month and P_=0 that Load_DataOption used, so
                ' the update reaches the row that was loaded.
                cmdsqlStr = " Update tmpDiligenInterubble  set CM1 ='" & dr("CM1") & "' ,CM2 ='" & dr("CM2") & "' ,CM3 ='" & dr("CM3") & "' ,W1=" & Val(dr("W1") & "") & " ,Total=" & Val(dr("Total") & "") & " ,Note_='" & dr("Note_") & "'" & _
                                          " Where PersonID='" & dr("PersonID") & "'  and tmpDiligenInterubble.Y_=" & Val(MccYear.Text) & " and tmpDiligenInterubble.P_=0  and tmpDiligenInterubble.M_=" & mccMonth.Value & ""
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        Next
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' Binds the month list, fills the year choices and default dates, sets grid captions from
    ''' login settings, and loads the company's thresholds.
    ''' </summary>
    Private Sub frmExportExcel_SolleVik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")

        ' Offers the current year and the two before it, defaulting to the current year.
        MccYear.Items.Clear()
        MccYear.Items.Add(Now.Year)
        MccYear.Items.Add(Now.AddYears(-1).Year)
        MccYear.Items.Add(Now.AddYears(-2).Year)
        MccYear.Text = Now.Year
        ckcomboEmp = False

        ccb1.Value = Now.Date
        ccb2.Value = Now.Date
        gexTime.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexTime.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2

        Try
            ds_Table.Tables("ID").Clear()
        Catch ex As Exception

        End Try
        ' When the company has no settings row, L1 to L3 keep whatever text they already hold.
        sqlStr = "SELECT * FROM TAP_Delinew Where ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "ID", False)
        If ds_Table.Tables("ID").Rows.Count > 0 Then
            L1.Text = ds_Table.Tables("ID").Rows(0)("L1") & ""
            L2.Text = ds_Table.Tables("ID").Rows(0)("L2") & ""
            L3.Text = ds_Table.Tables("ID").Rows(0)("L3") & ""
        End If
    End Sub

    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        ' A month is required because the rows Cal works on are selected by M_.
        If mccMonth.Text = "" Then
            MessageBox.Show("กรุณาเลือกเดือนที่จะ  ประมวลผล", TMsg.ข้อความ, MessageBoxButtons.OK)
            Exit Sub
        End If
        Call Cal()
        ' Rebinds the grid to the values Cal has just saved.
        Call Load_DataOption()
    End Sub
    ''' <summary>
    ''' Returns silently when no month is chosen. Otherwise it joins the person data selected
    ''' through LoginTime.sqlForm and LoginTime.L_Wh with the month's rows. The INNER JOIN drops
    ''' persons who have no row for that month, so they appear only after Import, and the result is
    ''' ordered by PersonCode.
    ''' </summary>
    Sub Load_DataOption()
        If mccMonth.Text = "" Then
            Exit Sub
        End If
        Try
            ds_Table.Tables("tmpDiligenInterubble").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " Select     PNT_Person.TypeProcessSalary, PNM_Cmb1.Cmb1NameT , PNM_Cmb2.Cmb2NameT  , PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS T1,PNT_Person.PersonCode, tmpDiligenInterubble.*  " & LoginTime.sqlForm & _
                "  INNER JOIN  tmpDiligenInterubble ON (PNT_Person.PersonID =  tmpDiligenInterubble.PersonID and tmpDiligenInterubble.Y_=" & Val(MccYear.Text) & " and tmpDiligenInterubble.P_=0  and tmpDiligenInterubble.M_=" & mccMonth.Value & ")" & _
                    LoginTime.L_Wh & "  " & _
                "    Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "tmpDiligenInterubble", False)

        gexTime.SetDataBinding(ds_Table, "tmpDiligenInterubble")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If mccMonth.Text = "" Then
            MessageBox.Show("กรุณาเลือกเดือนที่จะ Import ข้อมูล", TMsg.ข้อความ, MessageBoxButtons.OK)
            Exit Sub
        End If
        Call Import()
        Call Load_DataOption()
    End Sub
    ''' <summary>
    ''' Reads the chosen workbook into a DataTable and then inserts or updates one
    ''' tmpDiligenInterubble row per employee code. Problems are logged to a text file that is
    ''' opened afterwards if it is not empty.
    ''' </summary>
    Sub Import()
        Dim txtPath As String = ""
        Dim FS As FileStream
        Dim I_Check(2) As Long
        Dim dr As DataRow
        OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' FileMode.Create empties the log at the start of each run, so its final size reflects
            ' only this import.
            FS = New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim Writer As New IO.StreamWriter(FS)

            Dim dt As New System.Data.DataTable
            ' Only the first worksheet is read, and its first row's cell texts become column
            ' names, so the sheet needs headers named รหัส and จำนวน. Later rows fill cells 1 to
            ' the column count by column number, so columns beyond the headers are ignored.
            Using workbook = New ClosedXML.Excel.XLWorkbook(OpenFileDialog1.FileName)
                Dim worksheet = workbook.Worksheet(1)
                Dim firstRow = True
                For Each row In worksheet.Rows()
                    If firstRow Then
                        For Each cell In row.Cells()
                            dt.Columns.Add(cell.Value.ToString())
                        Next
                        firstRow = False
                    Else
                        dt.Rows.Add()
                        Dim i = 0
                        For Each cell In row.Cells(1, dt.Columns.Count)
                            dt.Rows(dt.Rows.Count - 1)(cell.Address.ColumnNumber - 1) = cell.Value.ToString()
                            i += 1
                        Next
                    End If
                    Application.DoEvents()
                Next
            End Using

            Try
                I_Check(0) = 0
                I_Check(1) = 0
                I_Check(2) = 0

                I_Check(0) = dt.Rows.Count

                Dim I = 1
                Dim I2 As Double = 0
                ' Each data row is matched to an active person of the current company by code;
                ' codes that are not found are logged and skipped.
                For Each dr In dt.Rows
                    Dim S_Code As String = Trim(dr("รหัส") & "")
                    Try
                        ds_Table.Tables("ID").Clear()
                    Catch ex As Exception

                    End Try
                    Try
                        ' Single quotes in the code are doubled so the SQL literal stays well
                        ' formed.
                        sqlStr = "SELECT PersoniD FROM PNT_Person Where PersonCode='" & Replace(S_Code, "'", "''") & "'  and   ResignStatus=1  and ChkDeletePerson=1  and CompanyID=" & LoginTime.ID_Company & "  "
                        da_Table.GetDataset(ds_Table, sqlStr, "ID", False)
                        If ds_Table.Tables("ID").Rows.Count > 0 Then
                            I2 = ds_Table.Tables("ID").Rows(0)("PersoniD")
                        Else
                            I2 = 0
                            Writer.WriteLine(" ไม่พบรหัสพนักงาน  - " & S_Code & "")
                            GoTo NextRow
                        End If
                    Catch ex As Exception
                        ' A failed lookup skips the row without writing anything to the log.
                        GoTo NextRow
                    End Try
                    If I2 > 0 Then
                        Try
                            ds_Table.Tables("ID").Clear()
                        Catch ex As Exception

                        End Try

                        ' This existence check decides between update and insert, which keeps one
                        ' row per person for the year and month.
                        sqlStr = "SELECT PersoniD FROM tmpDiligenInterubble Where PersonID='" & I2 & "'  and tmpDiligenInterubble.Y_=" & Val(MccYear.Text) & " and tmpDiligenInterubble.P_=0  and tmpDiligenInterubble.M_=" & mccMonth.Value & ""
                        da_Table.GetDataset(ds_Table, sqlStr, "ID", False)
                        If ds_Table.Tables("ID").Rows.Count > 0 Then
                            Try
                                cExecute = New connExecute("")
                                cExecute.BeginTransaction()
                                ' Replaces Salary with the จำนวน value and clears the computed
                                ' fields, so old results are not shown against the new base; Cal
                                ' must run again afterwards.
                                cmdsqlStr = "  Update tmpDiligenInterubble  set Salary =" & Val(dr("จำนวน") & "") & _
                                                        ", CM1 ='' ,CM2 ='' ,CM3 ='' ,W1=0 ,Total=0  ,Note_= '' " & _
                                                          " Where PersonID='" & I2 & "'  and tmpDiligenInterubble.Y_=" & Val(MccYear.Text) & " and tmpDiligenInterubble.P_=0  and tmpDiligenInterubble.M_=" & mccMonth.Value & ""
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.Transaction()
                                cExecute.ExecuteNonQuery()
                                cExecute.Commit()
                            Catch ex As Exception
                                cExecute.Rollback()
                                Writer.WriteLine(" " & S_Code & " - " & ex.Message)
                            End Try
                        Else
                            Try
                                cExecute = New connExecute("")
                                cExecute.BeginTransaction()

                                ' Creates the row with P_=0 and Salary only; the computed columns
                                ' are left for Cal to fill.
                                cmdsqlStr = " INSERT INTO tmpDiligenInterubble (PersonID, Y_ , M_ ,P_ ,Salary) " & _
                                                         " VALUES( " & I2 & ", " & Val(MccYear.Text) & "," & Val(mccMonth.Value) & ",0," & Val(dr("จำนวน") & "") & ") "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.Transaction()
                                cExecute.ExecuteNonQuery()
                                cExecute.Commit()
                            Catch ex As Exception
                                cExecute.Rollback()
                                Writer.WriteLine(" " & S_Code & " - " & ex.Message)
                            End Try
                        End If
                    End If
                    I += 1
NextRow:
                    Application.DoEvents()
                Next
            Catch ex As Exception
                ' An error outside the per-row handlers ends the loop early and writes its message
                ' to the log.
                Writer.WriteLine(ex.Message)
            End Try
            Writer.Close()
            FS.Close()

            MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim Fr1 As System.IO.FileInfo = New System.IO.FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
            ' The log opens in Notepad only when at least one line was written.
            If Fr1.Length > 0 Then
                Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
            End If
        End If
    End Sub

    Private Sub mccMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.Click

    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        ' Choosing a month reloads the grid for that month.
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Saves L1 to L3 for the company, updating the existing settings row or inserting one. Val
    ''' turns non-numeric text into 0. On error it shows the message and returns before the success
    ''' message.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ds_Table.Tables("ID").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT * FROM TAP_Delinew Where ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "ID", False)
        If ds_Table.Tables("ID").Rows.Count > 0 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " Update TAP_Delinew  set L1 =" & Val(L1.Text) & " , L2 =" & Val(L2.Text) & " , L3=" & Val(L3.Text) & _
                                              " Where ID_Company=" & LoginTime.ID_Company & " "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        Else
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " INSERT INTO TAP_Delinew (ID_Company, L1 , L2 ,L3) " & _
                                         " VALUES( " & LoginTime.ID_Company & ", " & Val(L1.Text) & "," & Val(L2.Text) & ", " & Val(L3.Text) & ") "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.คำเตือน)
    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Nothing is exported until Load_DataOption has created the table.
        If ds_Table.Tables("tmpDiligenInterubble") Is Nothing Then Exit Sub
        Dim frm01 As New frmExportProcess
        ' A DataTable can belong to only one DataSet, so a copy is handed over, and changes made
        ' on the export form leave the grid's table untouched.
        frm01.ds_.Tables.Add(ds_Table.Tables("tmpDiligenInterubble").Copy)
        frm01.gdxExport = gexTime
        frm01.Old_DaTA_ = "Export Excel"
        frm01.New_DaTA_ = Me.Name
        frm01.ShowDialog()
        frm01.Dispose()
    End Sub

    ''' <summary>
    ''' Sends the skill money of the chosen month and year to payroll.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The same month check as processing applies before sending to payroll.
        If mccMonth.Text = "" Then
            MessageBox.Show("กรุณาเลือกเดือนที่จะ  ประมวลผล", TMsg.ข้อความ, MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim frm As New FrmSenTopayroll
        ' The year is passed as 1 January of the chosen year, and the month as the text shown in
        ' the list.
        frm.Y_ = New Date(Val(MccYear.Text), 1, 1)
        frm.M_ = mccMonth.Text
        frm.Case_ = 112
        frm.ShowDialog()
    End Sub
End Class
