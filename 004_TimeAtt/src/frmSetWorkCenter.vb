' Edits one lookup table in a grid and writes the changes back to the database, with the table,
' extra columns and save rules chosen by LoginTime.TypeProcess. On load the form picks a loader
' from Case_: loaddata (0), Load_Position (1) or loaddata_Cm(4) (2). Each loader refills the
' shared ds_table "Data" table through da_table and rebinds grd_Detail. Saving happens from
' btnexit or Enter in the grid. Both commit the grid edit, optionally log changed values, then
' call da_table.Update. Button2 imports budget and percentage values from an Excel sheet into
' PNM_Cmb4, keyed by branch code.
Imports System.Data.SqlClient
Imports mdobler.XPCommonControls
Public Class frmSetWorkCenter

    ''' <summary>
    ''' Shared by every loader, by both save paths and by the Excel import. The grid is bound to the
    ''' "Data" table, and the import uses a separate "CMB" table for branch lookups.
    ''' </summary>
    Dim da_table As New Mydata(adoConn, "", "")
    Dim ds_table As New DataSet
    ''' <summary>
    ''' Chooses which loader refreshes the grid: 0 is loaddata, 1 is Load_Position, 2 is
    ''' loaddata_Cm(4). The form itself only assigns 0 and 2, so the value 1 takes effect only if
    ''' set from outside before Load runs.
    ''' </summary>
    Public Case_ As Integer = 0
    ''' <summary>
    ''' A separate adapter and dataset for the single-row TAM_WorkCenterNoCal table "N". Clearing
    ''' "Data" on reload therefore leaves it untouched.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    Dim ds_ As New DataSet
    ''' <summary>
    ''' Despite its name this handler saves rather than closes. It commits the grid edit, logs
    ''' changes, checks the percentage rule, pushes "Data" to the database and, for one process
    ''' type, stores TextBox1.
    ''' </summary>
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click

        ' Pushes the cell still being edited into ds_table, so that Log_, the percentage check and
        ' Update all see the last typed value.
        grd_Detail.UpdateData()
        If LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
            ' Must run before da_table.Update, while the edited rows are still marked modified and
            ' keep their Original values.
            Call Log_()
        End If
        If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            For Each ROW_data As DataRow In ds_table.Tables("Data").Rows
                ' Deleted rows are skipped because reading their current fields throws. Val on the
                ' concatenated text turns null or blank into 0. For example, 60 and 50 give 110
                ' and block the save, while 60 and 40 give exactly 100 and pass.
                If ROW_data.RowState <> DataRowState.Deleted AndAlso Val(ROW_data("percentageGroup1") & "") + Val(ROW_data("percentageGroup2") & "") > 100 Then
                    MessageBox.Show(ROW_data("Cmb4NameT") & " % รวม กลุ่มเล็ก + กลุ่มใหญ่ เกิน 100 %", TMsg.คำเตือน, MessageBoxButtons.OK)
                    ' Leaves every pending edit unsaved in the dataset, so the user can correct
                    ' the row and press the button again.
                    Exit Sub

                End If
            Next

        End If
        da_table.Update(ds_table, "Data")


        If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' There is no WHERE clause, so every row of TAM_WorkCenterNoCal gets the text.
                ' Load makes sure at least one row exists. Single quotes are doubled so the text
                ' stays inside the SQL string literal.
                cmdsqlStr = "Update TAM_WorkCenterNoCal set workCenterNoManchne = '" & Replace(TextBox1.Text, "'", "''") & "' "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' Only the TAM_WorkCenterNoCal write is rolled back. The grid rows were already
                ' saved by da_table.Update above, and the success message is skipped.
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK)
                Exit Sub
            End Try
        End If

        MsgBox("บันทึกเสร็จเรียบร้อย", MsgBoxStyle.Information, "คำเตือน")

    End Sub

    Private Sub frmSetWorkCenter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Process type 67 loads PNM_Cmb4 and sets Case_ to 2. It skips the whole Else branch, so
        ' none of the extra columns or the work-center text box are set up.
        If LoginTime.TypeProcess = 67 Then
            Me.Text = "กำหนดหมายเลขเครื่อง"
            Call loaddata_Cm(4)
            Case_ = 2
        Else
            If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
                Label1.Visible = True
                TextBox1.Visible = True
                Try
                    ' On first load table "N" does not exist yet, so Clear throws and the catch
                    ' swallows it. FileSystem.Reset, which closes files opened through the VB
                    ' FileOpen functions, runs only when Clear succeeds.
                    ds_.Tables("N").Clear()
                    FileSystem.Reset()
                Catch ex As Exception

                End Try

                sqlStr = "SELECT  *  FROM  TAM_WorkCenterNoCal  "
                da_.GetDataset(ds_, sqlStr, "N", False)

                ' An empty table gets one blank row inserted, so the later UPDATE in btnexit has
                ' something to change. TextBox1 stays empty and "N" is not re-read.
                If ds_.Tables("N").Rows.Count = 0 Then

                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " insert into TAM_WorkCenterNoCal(workCenterNoManchne)  Values ('') "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()

                    Catch ex As Exception
                        cExecute.Rollback()
                    End Try

                Else

                    ' Appending "" turns a DBNull value into an empty string before it reaches the
                    ' text box.
                    TextBox1.Text = ds_.Tables("N").Rows(0)("workCenterNoManchne") & ""

                End If

            End If
            If Case_ = 0 Then
                loaddata()
            End If

            If Case_ = 1 Then
                Text = "การตั้งค่ากลุ่มตำแหน่ง"
                ' Rebinds the existing ManchineNoforWorkCenter grid column to the
                ' TAM_Position_GroupReport field of PNM_Position. The same grid layout is reused
                ' for positions.
                grd_Detail.Tables(0).Columns("ManchineNoforWorkCenter").DataMember = "TAM_Position_GroupReport"
                grd_Detail.Tables(0).Columns("ManchineNoforWorkCenter").Caption = "กลุ่มการออกรายงาน"
                grd_Detail.Tables(0).Columns("ManchineNoforWorkCenter").Width = 200

                Call Load_Position()
                Label1.Text = "** การกำหนดการจัดกลุ่มเพื่อให้ตำแน่ง ที่ต้องการออกรวมกัน และให้ความสำคัญ กับการขึ้นของตำแน่งใดก่อน โดยดูจากการเรียงลำดับ **"
                Label1.ForeColor = Color.Red
                Label1.Visible = True
            End If
            Select Case LoginTime.TypeProcess
                Case = 275
                    grd_Detail.Tables(0).Columns("StartDate").Visible = True
                    grd_Detail.Tables(0).Columns("StartDate").DataMember = "StartDate_STI"
                Case = 21
                    Me.Text = "กำหนดข้อมูลสาขา"
                    Try
                        ' The Try only probes whether the column already exists. A missing column
                        ' makes the Key access throw, and the catch adds and styles it. This way
                        ' the column is added once whether or not the saved grid layout already
                        ' has it.
                        If Not (grd_Detail.Tables(0).Columns("Budget").Key = "Budget") Then

                        End If
                    Catch ex As Exception
                        grd_Detail.Tables(0).Columns.Add("Budget")
                        grd_Detail.Tables(0).Columns("Budget").Caption = "Budget"
                        grd_Detail.Tables(0).Columns("Budget").DataMember = "Budget"
                        grd_Detail.Tables(0).Columns("Budget").Width = 80

                        grd_Detail.Tables(0).Columns("Budget").CellStyle.BackColor = Color.Linen
                    End Try
                    Try
                        If Not (grd_Detail.Tables(0).Columns("Budget_percentage").Key = "Budget_percentage") Then

                        End If
                    Catch ex As Exception
                        grd_Detail.Tables(0).Columns.Add("Budget_percentage")
                        grd_Detail.Tables(0).Columns("Budget_percentage").Caption = "% Budget"
                        grd_Detail.Tables(0).Columns("Budget_percentage").DataMember = "Budget_percentage"
                        grd_Detail.Tables(0).Columns("Budget_percentage").Width = 80

                        grd_Detail.Tables(0).Columns("Budget_percentage").CellStyle.BackColor = Color.Linen
                    End Try
                    Try
                        If Not (grd_Detail.Tables(0).Columns("percentageGroup1").Key = "percentageGroup1") Then

                        End If
                    Catch ex As Exception
                        grd_Detail.Tables(0).Columns.Add("percentageGroup1")
                        grd_Detail.Tables(0).Columns("percentageGroup1").Caption = "% ตำแหน่งเล็ก"
                        grd_Detail.Tables(0).Columns("percentageGroup1").DataMember = "percentageGroup1"
                        grd_Detail.Tables(0).Columns("percentageGroup1").Width = 80
                        grd_Detail.Tables(0).Columns("percentageGroup1").CellStyle.BackColor = Color.Linen
                    End Try
                    Try
                        If Not (grd_Detail.Tables(0).Columns("percentageGroup2").Key = "percentageGroup2") Then

                        End If
                    Catch ex As Exception
                        grd_Detail.Tables(0).Columns.Add("percentageGroup2")
                        grd_Detail.Tables(0).Columns("percentageGroup2").Caption = "% ตำแหน่งใหญ่"
                        grd_Detail.Tables(0).Columns("percentageGroup2").DataMember = "percentageGroup2"
                        grd_Detail.Tables(0).Columns("percentageGroup2").Width = 80
                        grd_Detail.Tables(0).Columns("percentageGroup2").CellStyle.BackColor = Color.Linen
                    End Try
                    ' The Excel import button is made visible only in this branch.
                    Button2.Visible = True
                Case = 336
                    Me.Text = "บันทึกโครงการ"
                    Try
                        If Not (grd_Detail.Tables(0).Columns("Show_STI").Key = "Show_STI") Then

                        End If
                    Catch ex As Exception
                        ' Added as a checkbox column, so the user toggles the Show_STI field
                        ' instead of typing a value.
                        grd_Detail.Tables(0).Columns.Add("Show_STI")
                        grd_Detail.Tables(0).Columns("Show_STI").Caption = "ไม่แสดง"
                        grd_Detail.Tables(0).Columns("Show_STI").DataMember = "Show_STI"
                        grd_Detail.Tables(0).Columns("Show_STI").Width = 80
                        grd_Detail.Tables(0).Columns("Show_STI").ColumnType = Janus.Windows.GridEX.ColumnType.CheckBox
                        grd_Detail.Tables(0).Columns("Show_STI").EditType = Janus.Windows.GridEX.EditType.CheckBox

                    End Try
                Case Else

            End Select
        End If

    End Sub
    ''' <summary>
    ''' Writes one log entry for each modified row whose ManchineNoforWorkCenter changed. Each entry
    ''' has the old value, the new value and the row's original Code. Values are trimmed before
    ''' comparing, so changing "A1 " to "A1" is not logged.
    ''' </summary>
    Public Sub Log_()

        Dim DV_Log As New DataView(ds_table.Tables("Data"))
        ' Only rows in the ModifiedCurrent state are listed. Newly added and deleted rows are
        ' never logged, and for the listed rows the Original version is always available.
        DV_Log.RowStateFilter = DataViewRowState.ModifiedCurrent
        For r_Row_GORUP As Integer = 0 To DV_Log.Count - 1
            If Trim(DV_Log.Item(r_Row_GORUP).Row("ManchineNoforWorkCenter", DataRowVersion.Original) & "") <> Trim(DV_Log.Item(r_Row_GORUP).Row("ManchineNoforWorkCenter") & "") Then
                Old_DaTA = Trim(DV_Log.Item(r_Row_GORUP).Row("ManchineNoforWorkCenter", DataRowVersion.Original) & "")
                New_DaTA = Trim(DV_Log.Item(r_Row_GORUP).Row("ManchineNoforWorkCenter") & "")
                UpdateLogfile("config Project", Old_DaTA, New_DaTA, Trim(DV_Log.Item(r_Row_GORUP).Row("Code", DataRowVersion.Original) & ""))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Enter saves and reloads at once. For P21_Brilanix_Food_Product it does nothing, so that type
    ''' only saves through btnexit and its percentage check.
    ''' </summary>
    Private Sub grd_Detail_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd_Detail.KeyUp
        If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then

            grd_Detail.UpdateData()
            If LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
                Call Log_()
            End If
            da_table.Update(ds_table, "Data")
            ' Turns new-row entry on again for both the grid and its root table after the save.
            grd_Detail.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            grd_Detail.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True

            ' Reloads from the database with the same loader used at load time, so the grid shows
            ' the stored state after Update.
            If Case_ = 0 Then
                loaddata()
            End If
            If Case_ = 1 Then
                Call Load_Position()
            End If
            If Case_ = 2 Then
                Call loaddata_Cm(4)
            End If

            ' Moves to the first row because the rebind replaces the rows the cursor was on.
            grd_Detail.MoveFirst()
        End If
    End Sub

 
    ''' <summary>
    ''' Loads positions into the shared "Data" table. It first commits a separate update that
    ''' replaces null TAM_Position_GroupReport values with '-'. A failure there is rolled back
    ''' silently and loading continues.
    ''' </summary>
    Public Sub Load_Position()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "   Update  PNM_Position  set TAM_Position_GroupReport='-' Where  TAM_Position_GroupReport is Null   "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()
        End Try
        Try
            ds_table.Tables("Data").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        ' The aliases Code and Name_ give every source table the same column names, so the one
        ' grid layout binds to positions and PNM_Cmb tables alike.
        sqlStr = "SELECT  *, PositionCode  as Code ,PositionNameT  as Name_   FROM  PNM_Position  "

        da_table.GetDataset(ds_table, sqlStr, "Data", False)
        grd_Detail.SetDataBinding(ds_table, "Data")
    End Sub

    ''' <summary>
    ''' Builds the table name from the number. For example, 4 gives SELECT *, Cmb4Code as Code,
    ''' Cmb4NameT as Name_ FROM PNM_Cmb4, with no ordering, unlike loaddata.
    ''' </summary>
    Public Sub loaddata_Cm(ByVal iCm_Cost As Integer)
        Try
            ds_table.Tables("Data").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = "SELECT  *, Cmb" & iCm_Cost & "Code as Code ,Cmb" & iCm_Cost & "NameT as Name_   FROM PNM_Cmb" & iCm_Cost & " "
        da_table.GetDataset(ds_table, sqlStr, "Data", False)
        grd_Detail.SetDataBinding(ds_table, "Data")
    End Sub

    Public Sub loaddata()

        Try
            ds_table.Tables("Data").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try


        ' For example, LoginTime.iCm_Cost = 2 reads PNM_Cmb2 ordered by Cmb2Code, aliased to Code
        ' and Name_.
        sqlStr = "SELECT  *, Cmb" & LoginTime.iCm_Cost & "Code as Code ,Cmb" & LoginTime.iCm_Cost & "NameT as Name_   FROM PNM_Cmb" & LoginTime.iCm_Cost & " Order by Cmb" & LoginTime.iCm_Cost & "Code  "


        da_table.GetDataset(ds_table, sqlStr, "Data", False)
        grd_Detail.SetDataBinding(ds_table, "Data")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub grd_Detail_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grd_Detail.FormattingRow
      
    End Sub

    ''' <summary>
    ''' Reads the first worksheet of an Excel file into a DataTable, using row 1 as column names.
    ''' For each row with a Branch value it updates Budget, Budget_percentage, percentageGroup1 and
    ''' percentageGroup2 on the matching PNM_Cmb4 row. Branch codes that are not found are written
    ''' to importError.txt.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
  
        ' Index 0 holds the total row count and index 1 the rows processed so far, for the
        ' progress bar.
        Dim Countindex_ As Long() = {0, 0, 0}
        XtraProgressBar1.BarValue = 0
        OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"

        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub


        Dim fsin As New System.IO.FileStream(OpenFileDialog1.FileName, IO.FileMode.Open, IO.FileAccess.Read)
        Dim filein As New IO.StreamReader(fsin)
        Dim tb As New DataTable

        Try
            Using wb As New ClosedXML.Excel.XLWorkbook(OpenFileDialog1.FileName)
                Dim ws0 = wb.Worksheet(1)

                Dim m_r = True
                ' The first row becomes the column names. Duplicate header text makes Columns.Add
                ' throw, which ends the import before anything is written.
                For Each da_In1 As ClosedXML.Excel.IXLRow In ws0.Rows()
                    If m_r = True Then
                        For Each da_Cell2 As ClosedXML.Excel.IXLCell In da_In1.Cells
                            tb.Columns.Add(da_Cell2.Value.ToString)
                        Next
                        m_r = False
                    Else
                        tb.Rows.Add()
                        ' Reads only up to the header width. ColumnNumber is 1-based and the
                        ' DataTable is 0-based, so Excel column C lands at index 2.
                        For Each da_Cell2 As ClosedXML.Excel.IXLCell In da_In1.Cells(1, tb.Columns.Count)
                            tb.Rows(tb.Rows.Count - 1)(da_Cell2.Address.ColumnNumber - 1) = da_Cell2.Value.ToString
                        Next
                    End If

                    ' Keeps the window repainting while a large sheet is read.
                    System.Windows.Forms.Application.DoEvents()
                Next
            End Using
        Catch
            filein.Close()
            fsin.Close()
            Throw
        End Try

        ' FileMode.Create empties the error file on each run, so it only lists branches from this
        ' import.
        Dim fs As New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        Dim file As New System.IO.StreamWriter(fs)
        Countindex_(0) = tb.Rows.Count

        xgp1.Visible = True
        xgp2.Visible = True
        Try
            For Each da_Row As DataRow In tb.Rows

                ' A row with an empty Branch is skipped but still counted for progress. A sheet
                ' without a Branch header throws here and stops the import.
                If (da_Row("Branch") & "") = "" Then
                Else
                    Dim Value_Per As Double = 0

                    Dim Budget As Double = 0
                    Dim Budget_percentage As Double = 0
                    Dim percentageGroup1 As Double = 0
                    Dim percentageGroup2 As Double = 0
                    Dim Total_percentage As Double = 0

                    Dim Cmb4ID As Double = 0
                    Try
                        ds_table.Tables("CMB").Clear()
                    Catch ex As Exception

                    End Try

                    ' Looks the branch up by code. The quote doubling keeps the code inside the
                    ' SQL string literal.
                    sqlStr = "SELECT * FROM  PNM_Cmb4  Where Cmb4Code= '" & Replace(da_Row("Branch") & "", "'", "''") & "'"
                    da_table.GetDataset(ds_table, sqlStr, "CMB", False)

                    If ds_table.Tables("CMB").Rows.Count > 0 Then
                        cExecute = New connExecute("")

                        cExecute.BeginTransaction()
                        Try
                            ' Val turns a blank or non-numeric cell into 0, so that value
                            ' overwrites the stored one. Header text must match exactly, for
                            ' example "% Budget". Each row commits in its own transaction, so
                            ' earlier rows stay saved if a later one fails.
                            cmdsqlStr = " Update PNM_Cmb4 set  Budget =" & Val(da_Row("Budget") & "") & ",Budget_percentage =" & Val(da_Row("% Budget") & "") & ",percentageGroup1=" & Val(da_Row("% ตำแหน่งเล็ก") & "") & ",percentageGroup2=" & Val(da_Row("% ตำแหน่งใหญ่") & "") & "  Where  Cmb4ID = " & ds_table.Tables("CMB").Rows(0)("Cmb4ID")
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch
                            cExecute.Rollback()
                            ' Rethrows to the outer handler, which closes both files and rethrows
                            ' again, stopping the import at this row.
                            Throw
                        End Try
                    Else
                        file.WriteLine(da_Row("Branch") & "- ไม่มีข้อมูลสาขานี้ ")
                    End If
                End If

                Countindex_(1) += 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' For example, 3 of 12 rows gives Int(0.25 * 100) = 25.
                    XtraProgressBar1.BarValue = Int((Countindex_(1) / Countindex_(0)) * 100)
                    XtraProgressBar1.BarPerformStep(False)
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                System.Windows.Forms.Application.DoEvents()
            Next
        Catch
            file.Close()
            fs.Close()
            filein.Close()
            fsin.Close()
            Throw
        End Try
        xgp1.Visible = False
        xgp2.Visible = False
        file.Close()
        fs.Close()
        filein.Close()
        fsin.Close()

        Dim fileX As New System.IO.FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
        ' The log opens in Notepad only if at least one branch was missing.
        If fileX.Length > 0 Then
            Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
        End If

        MessageBox.Show("โอนข้อมูลเสร็จเรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Refreshes the grid through loaddata, which reads the PNM_Cmb table chosen by
        ' LoginTime.iCm_Cost.
        Call loaddata()
    End Sub


End Class
