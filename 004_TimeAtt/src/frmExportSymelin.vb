' Builds pipe-delimited payroll transfer files from attendance data, and imports leave records
' from CSV files. LoadConfig has to run first: it turns one configuration row into quoted shift
' and level lists and output folders, and it loads the leave-type table that CkIDLeave reads.
' ExportData_OT and ExportData_Diligent each refill the person list through Load_DataOption. Each
' then writes a header row and one detail row per positive amount into a 41-column string table
' inside ds_Table, and saveFimeOT writes that table to disk with a trailer line. ProcessAuto runs
' the same steps without a user for a scheduled export or leave import, and ImportLeave inserts or
' cancels leave forms line by line, logging rejected lines to a text file.
Imports System.Diagnostics
Imports System.EventArgs
Imports System
Imports System.IO
Imports System.Text
Public Class frmExportSymelin
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared by every method, which reach its tables by name only ("Person", "Export2",
    ''' "ExportDiligent", "DataSumOTH", "TAP_Diligent", "ID", "ckleave", "TAM_Leave"), so a renamed
    ''' table breaks each place that reads it.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Every database read in this form goes through this adapter, filling the named table of
    ''' ds_Table.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Hold parenthesised quoted lists pasted straight after an SQL "in". A configured "D1,N1"
    ''' becomes "('D1','N1')".
    ''' </summary>
    Dim Shift1 As String
    Dim Shift2 As String
    ''' <summary>
    ''' Hold quoted lists without parentheses and are only searched with InStr for "'code'". The
    ''' quotes keep code M1 from matching inside M10.
    ''' </summary>
    Dim Level1 As String
    Dim Level2 As String
    Dim Level3 As String

    ''' <summary>
    ''' Output folders for the OT and diligence files. The save buttons overwrite them with the
    ''' folder picked in the dialog, and the next LoadConfig resets them from configuration.
    ''' </summary>
    Dim PathFile1 As String
    Dim PathFile2 As String
    ''' <summary>
    ''' Folder that ProcessAuto scans for leave CSV files. LoadConfig does not blank it, so it keeps
    ''' its previous value when no configuration row is found.
    ''' </summary>
    Dim PathImportLeave As String
    ''' <summary>
    ''' Resets every list and path, then refills them from the configuration row of company 1. With
    ''' no row the level lists stay empty, so no person matches any level in the exporters and only
    ''' header rows are produced.
    ''' </summary>
    Public Sub LoadConfig()
        Dim DataSet1 As New DataSet
        Dim DataSet2 As New Mydata(adoConn, "", "")
        ds_Table = New DataSet
        da_Table = New Mydata(adoConn, "", "")
        Shift1 = ""
        Shift2 = ""
        Level1 = ""
        Level2 = ""
        Level3 = ""
        PathFile1 = ""
        PathFile2 = ""

        ' sqlStr is not local; every query in this form overwrites the same variable.
        sqlStr = " SELECT * FROM TAM_ConfigKIM  Where IDcompany=1"
        DataSet2.GetDataset(DataSet1, sqlStr, "TAM_ConfigKIM", False)
        Dim i As Integer
        Dim quotedList As String = ""
        Dim configText As String = ""
        If DataSet1.Tables("TAM_ConfigKIM").Rows.Count > 0 Then
            Dim ArrayString() As String
            quotedList = "" : configText = ""
            ' Appending "" turns a DBNull into an empty string. Splitting an empty string yields
            ' one empty element, so an empty setting becomes "('')". Parts are not trimmed: "D1,
            ' N1" gives "'D1',' N1'".
            configText = DataSet1.Tables("TAM_ConfigKIM").Rows(0).Item("Shift1") & ""
            ArrayString = configText.Split(",")
            For i = 0 To ArrayString.Length - 1 Step 1
                If quotedList = "" Then
                    quotedList = "'" & ArrayString(i) & "'"
                Else
                    quotedList = quotedList & ",'" & ArrayString(i) & "'"
                End If
            Next
            Shift1 = "(" & quotedList & ")"

            quotedList = "" : configText = ""
            configText = DataSet1.Tables("TAM_ConfigKIM").Rows(0).Item("Shift2") & ""
            ArrayString = configText.Split(",")
            For i = 0 To ArrayString.Length - 1 Step 1
                If quotedList = "" Then
                    quotedList = "'" & ArrayString(i) & "'"
                Else
                    quotedList = quotedList & ",'" & ArrayString(i) & "'"
                End If
            Next
            Shift2 = "(" & quotedList & ")"

            quotedList = "" : configText = ""
            configText = DataSet1.Tables("TAM_ConfigKIM").Rows(0).Item("Level1") & ""
            ArrayString = configText.Split(",")
            For i = 0 To ArrayString.Length - 1 Step 1
                If quotedList = "" Then
                    quotedList = "'" & ArrayString(i) & "'"
                Else
                    quotedList = quotedList & ",'" & ArrayString(i) & "'"
                End If
            Next
            ' Level lists are only searched with InStr, not pasted into SQL, so they need no
            ' parentheses.
            Level1 = "" & quotedList & ""

            quotedList = "" : configText = ""
            configText = DataSet1.Tables("TAM_ConfigKIM").Rows(0).Item("Level2") & ""
            ArrayString = configText.Split(",")
            For i = 0 To ArrayString.Length - 1 Step 1
                If quotedList = "" Then
                    quotedList = "'" & ArrayString(i) & "'"
                Else
                    quotedList = quotedList & ",'" & ArrayString(i) & "'"
                End If
            Next
            Level2 = "" & quotedList & ""

            quotedList = "" : configText = ""
            configText = DataSet1.Tables("TAM_ConfigKIM").Rows(0).Item("Level3") & ""
            ArrayString = configText.Split(",")
            For i = 0 To ArrayString.Length - 1 Step 1
                If quotedList = "" Then
                    quotedList = "'" & ArrayString(i) & "'"
                Else
                    quotedList = quotedList & ",'" & ArrayString(i) & "'"
                End If
            Next
            Level3 = "" & quotedList & ""

            PathFile1 = DataSet1.Tables("TAM_ConfigKIM").Rows(0).Item("PathFile1") & ""
            PathFile2 = DataSet1.Tables("TAM_ConfigKIM").Rows(0).Item("PathFile2") & ""
            PathImportLeave = DataSet1.Tables("TAM_ConfigKIM").Rows(0).Item("PathImportLeave") & ""
        End If

        ' MkDir throws when the folder already exists, and the empty Catch makes the call harmless
        ' on every later run. These folders receive the spare copies from saveFimeOT and the error
        ' logs from ImportLeave.
        Try
            MkDir(Application.StartupPath & "\tmpExportOT")
        Catch ex As Exception
        End Try

        Try
            MkDir(Application.StartupPath & "\tmpExportDiligent")
        Catch ex As Exception
        End Try
        Try
            MkDir(Application.StartupPath & "\tmpImportLeave")
        Catch ex As Exception
        End Try

        ' Empties the leave-type table before refilling it. The Catch covers the first call, when
        ' the table does not exist yet.
        Try
            ds_Table.Tables("TAM_Leave").Clear()
        Catch ex As Exception
        End Try
        ' CkIDLeave filters this table, so ImportLeave needs LoadConfig to have run before it.
        sqlStr = "SELECT * FROM   TAM_Leave"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Leave", False)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refills "Person" with active people (Resignstatus=1, chkDeletePerson=1) joined to their
    ''' level code and to TAP_DataTime. When TxtEmp holds a code, the list is narrowed to that one
    ''' person code.
    ''' </summary>
    Public Sub Load_DataOption()
        Dim C As String = "  "
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try
        If Trim(TxtEmp.Text & "") = "" Then
            ' The exporters read PersonID, PersonCode, NName and LevelCode from each row, so the
            ' select list built from LoginTime's parts must provide them.
            sqlStr = LoginTime.sqlPersonName & " ,PNT_Person.TypeProcessSalary,PNT_Person.StartDate, PNT_Person.PassDate , PNT_Person.personId , PNM_Level.LevelCode " & LoginTime.sqlForm & " INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID   INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID    Where   (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1)    Order by PNT_Person.PersonCode,PNT_Person.CompanyID "
        Else
            ' Single quotes in the typed code are doubled so the value stays one SQL literal.
            sqlStr = LoginTime.sqlPersonName & " ,PNT_Person.TypeProcessSalary,PNT_Person.StartDate, PNT_Person.PassDate , PNT_Person.personId , PNM_Level.LevelCode " & LoginTime.sqlForm & " INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID   INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID    Where   (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1)   and PNT_Person.PersonCode='" & Replace(Trim(TxtEmp.Text & ""), "'", "''") & "'  Order by PNT_Person.PersonCode,PNT_Person.CompanyID "
        End If
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
    End Sub


    ''' <summary>
    ''' For each listed person, sums overtime in TAM_TimeDay between TS and TE and adds one Export2
    ''' detail row per positive sum, each divided by 60. Level1 people use Shift1 and map OTH1, OTH2
    ''' and OTH5 to 2110, 2112 and 2113. Level2 people use Shift2 and map OTH2 and OTH5 to 2115 and
    ''' 2130. A person whose code is in both lists goes through both blocks.
    ''' </summary>
    Public Sub ExportData_OT(ByVal TS As Date, ByVal TE As Date)
        Dim rResource As DataRow
        Dim rResource_ As DataRow
        Dim mTime(2) As Long
        Dim oo_doubling As Double
        Dim Tmpdatestart As DateTime
        Tmpdatestart = Now
        Load_DataOption()
        mTime(0) = 0 : mTime(1) = 0 : mTime(2) = 0
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True : xgp2.Visible = True
        ' Total people, used as the divisor for progress. With zero people the loop never runs, so
        ' it never divides by zero.
        mTime(0) = ds_Table.Tables("Person").Rows.Count

        Dim ii As Integer
        'สร้างตารางเพื่อ คำนวณแล้ว add เข้าตาราง ตัวใหม่
        Try
            ' Tables.Add throws once Export2 already exists from an earlier run. The Catch then
            ' keeps that table, and the next step empties its rows.
            Dim dg As DataTable = New DataTable
            dg.Clear()
            dg.TableName = "Export2"
            For ii = 1 To 41 Step 1
                dg.Columns.Add(New DataColumn("A" & ii, GetType(System.String)))
            Next
            ds_Table.Tables.Add(dg)
        Catch ex As Exception

        End Try
        'Create Data table ใหม่

        Try
            ds_Table.Tables("Export2").Rows.Clear()
        Catch ex As Exception
        End Try

        ' The header fills only A1 to A12 because saveFimeOT writes the first row with twelve
        ' columns. Every field after A1 starts with a single double-quote character, as in the
        ' detail rows.
        rResource = ds_Table.Tables("Export2").NewRow
        rResource("A1") = "HEADR"
        rResource("A2") = """GVEKCC"
        rResource("A3") = """Symelin Clark"
        rResource("A4") = """LanvaviaNormal"
        rResource("A5") = """(PHONE NUMBER)"
        rResource("A6") = """(E-MAIL)"
        ' This embedded name carries its own timestamp and need not equal the file name chosen
        ' when saving.
        rResource("A7") = """PP1410_" & Now.ToString("yyyyMMddHHmmss") & "_THTIME_TRAN01_DUT8G2I.SAP"
        rResource("A8") = """" & TS.ToString("yyyyMMdd")
        rResource("A9") = """" & TE.ToString("yyyyMMdd")
        rResource("A10") = """P"
        rResource("A11") = """01"
        rResource("A12") = """"
        ds_Table.Tables("Export2").Rows.Add(rResource)
        Dim cShift As String
        ' Only days whose Type_OT is 0 are summed, in both level blocks.
        cShift = " and TAM_TimeDay.Type_OT =0 "
        For Each rResource_ In ds_Table.Tables("Person").Rows
            ' Example: Level1 "'M1','M2'" and LevelCode M1 give InStr a hit on "'M1'".
            If InStr(Level1, "'" & rResource_.Item("LevelCode") & "'") > 0 Then
                Try
                    ' Drops the previous person's sums so Rows(0) belongs to this person.
                    ds_Table.Tables("DataSumOTH").Clear()
                Catch ex As Exception

                End Try
                ' A SUM over no matching days still returns one row of NULLs. Appending "" and
                ' then Val turn those into 0, so no detail rows are added.
                sqlStr = "Select sum(OTH2) as SumOT2,sum(OTH5) as SumOT5,sum(OTH1) as SumOT1" &
                           ",sum(OTH3) as SumOT3  " &
                           ",sum(OTH6) as SumOT6  " &
                           ",sum(OTH4) as SumOT4" &
                          " from TAM_TimeDay  Where  TAM_TimeDay.PersonID=" & rResource_.Item("PersonID") &
                          "  and  ( TAM_TimeDay.WorkDay between '" & ConvertDate(TS) & "'" &
                          "   and '" & ConvertDate(TE) & "' ) " &
                          " " & cShift &
                          "  and  TAM_TimeDay.ShiftCode   in " & Shift1

                da_Table.GetDataset(ds_Table, sqlStr, "DataSumOTH", False)
                If ds_Table.Tables("DataSumOTH").Rows.Count > 0 Then
                    ' Example: a SumOT1 of 150 is exported as 2.5. A sum of 100 gives
                    ' 1.6666666666666667, which is passed on unrounded.
                    oo_doubling = Val(ds_Table.Tables("DataSumOTH").Rows(0).Item("SumOT1") & "")
                    If oo_doubling > 0 Then
                        ' The Double amount is converted to text for A20 in the current culture's
                        ' number format.
                        ADD_To_Export2(rResource_.Item("PersonCode"), "2110", TS.ToString("yyyyMMdd"), TE.ToString("yyyyMMdd"), (oo_doubling / 60))
                    End If
                    oo_doubling = Val(ds_Table.Tables("DataSumOTH").Rows(0).Item("SumOT2") & "")
                    If oo_doubling > 0 Then
                        ADD_To_Export2(rResource_.Item("PersonCode"), "2112", TS.ToString("yyyyMMdd"), TE.ToString("yyyyMMdd"), (oo_doubling / 60))
                    End If

                    oo_doubling = Val(ds_Table.Tables("DataSumOTH").Rows(0).Item("SumOT5") & "")
                    If oo_doubling > 0 Then
                        ADD_To_Export2(rResource_.Item("PersonCode"), "2113", TS.ToString("yyyyMMdd"), TE.ToString("yyyyMMdd"), (oo_doubling / 60))
                    End If
                End If
            End If

            ' Checked independently of Level1, with its own shift list and its own codes.
            If InStr(Level2, "'" & rResource_.Item("LevelCode") & "'") > 0 Then
                Try
                    ds_Table.Tables("DataSumOTH").Clear()
                Catch ex As Exception

                End Try
                sqlStr = "Select sum(OTH2) as SumOT2,sum(OTH5) as SumOT5,sum(OTH1) as SumOT1" &
                           ",sum(OTH3) as SumOT3  " &
                           ",sum(OTH6) as SumOT6  " &
                           ",sum(OTH4) as SumOT4" &
                          " from TAM_TimeDay  Where  TAM_TimeDay.PersonID=" & rResource_.Item("PersonID") &
                          "  and  ( TAM_TimeDay.WorkDay between '" & ConvertDate(TS) & "'" &
                          "   and '" & ConvertDate(TE) & "' ) " &
                          " " & cShift &
                          "   and  TAM_TimeDay.ShiftCode   in " & Shift2


                da_Table.GetDataset(ds_Table, sqlStr, "DataSumOTH", False)
                If ds_Table.Tables("DataSumOTH").Rows.Count > 0 Then
                    oo_doubling = Val(ds_Table.Tables("DataSumOTH").Rows(0).Item("SumOT2") & "")
                    If oo_doubling > 0 Then
                        ADD_To_Export2(rResource_.Item("PersonCode"), "2115", TS.ToString("yyyyMMdd"), TE.ToString("yyyyMMdd"), (oo_doubling / 60))
                    End If
                    oo_doubling = Val(ds_Table.Tables("DataSumOTH").Rows(0).Item("SumOT5") & "")
                    If oo_doubling > 0 Then
                        ADD_To_Export2(rResource_.Item("PersonCode"), "2130", TS.ToString("yyyyMMdd"), TE.ToString("yyyyMMdd"), (oo_doubling / 60))
                    End If
                End If
            End If
            ' Example: the 3rd of 12 people sets the bar to Int(25.0) = 25. Once BarValue reaches
            ' BarMax, only the name text is updated.
            mTime(1) = mTime(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((mTime(1) / mTime(0) * 100))
                XtraProgressBar1.TextBegin = rResource_("NName") & "   " & "... "
                XtraProgressBar1.BarPerformStep(False)
            Else
                XtraProgressBar1.TextBegin = rResource_("NName") & "   " & "... "
            End If
            ' Lets the form repaint and handle input while the long loop runs.
            Application.DoEvents()
        Next
        xgp1.Visible = False : xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' Appends one detail row: A2 holds the person code, A7 holds the wage code and is repeated in
    ''' A14, A8 and A9 hold the period, and A20 holds the amount. A21 is fixed at 001 and all other
    ''' fields are fixed or empty, each prefixed with a double quote.
    ''' </summary>
    Public Sub ADD_To_Export2(ByVal A2 As String, ByVal A7 As String,
                              ByVal A8 As String, ByVal A9 As String,
                              ByVal A20 As String)
        Dim rResource As DataRow
        rResource = ds_Table.Tables("Export2").NewRow
        rResource("A1") = "P2010"
        rResource("A2") = """" & A2
        rResource("A3") = """TH"
        rResource("A4") = """"
        rResource("A5") = """INS"
        rResource("A6") = """2010"
        rResource("A7") = """" & A7
        rResource("A8") = """" & A8
        rResource("A9") = """" & A9
        rResource("A10") = """"
        rResource("A11") = """"
        rResource("A12") = """"
        rResource("A13") = """"
        rResource("A14") = """" & A7
        rResource("A15") = """"
        rResource("A16") = """"
        rResource("A17") = """"
        rResource("A18") = """"
        rResource("A19") = """THB"
        rResource("A20") = """" & A20
        'Amount H (Gross)
        rResource("A21") = """001"
        rResource("A22") = """"
        rResource("A23") = """"
        rResource("A24") = """"
        rResource("A25") = """"
        rResource("A26") = """"
        rResource("A27") = """"
        rResource("A28") = """"
        rResource("A29") = """"
        rResource("A30") = """"
        rResource("A31") = """"
        rResource("A32") = """"
        rResource("A33") = """"
        rResource("A34") = """"
        rResource("A35") = """"
        rResource("A36") = """"
        rResource("A37") = """"
        rResource("A38") = """"
        rResource("A39") = """"
        rResource("A40") = """"
        rResource("A41") = """"


        ds_Table.Tables("Export2").Rows.Add(rResource)

    End Sub

    ''' <summary>
    ''' Writes table DTName as lines of fields joined by "|". The first row takes columns 1 to 12
    ''' and every later row takes 1 to 41, then a TRAIL line follows. The text goes to
    ''' PTFile\FileName, and a copy goes under the startup folder in TmpFile, named by the current
    ''' time.
    ''' </summary>
    Public Sub saveFimeOT(ByVal FileName As String, ByVal DTName As String, ByVal TmpFile As String, ByVal PTFile As String)
        Dim _File As String
        Dim SW As New System.Text.StringBuilder
        Dim NumberLine As Integer = 0
        Dim iCol As Integer = 0
        Dim M_str As String = ""
        ' For Each without a type binds the class field dr declared further down, not a new local.
        For Each dr In ds_Table.Tables(DTName).Rows
            M_str = ""
            If NumberLine = 0 Then
                For iCol = 1 To 12 Step 1
                    ' An empty M_str marks the first field. A1 is never empty in the rows built
                    ' here, so no separator is lost.
                    If M_str = "" Then
                        M_str = dr.Item("A" & iCol) & ""
                    Else
                        M_str = M_str & "|" & dr.Item("A" & iCol) & ""
                    End If
                Next
            Else
                For iCol = 1 To 41 Step 1
                    If M_str = "" Then
                        M_str = dr.Item("A" & iCol) & ""
                    Else
                        M_str = M_str & "|" & dr.Item("A" & iCol) & ""
                    End If
                Next
            End If
            SW.AppendLine(M_str)
            NumberLine = NumberLine + 1
        Next
        ' The count includes the trailer itself. A header plus 3 detail rows gives "TRAIL|" then a
        ' quote and 5.
        NumberLine = NumberLine + 1
        M_str = "TRAIL|" & """" & NumberLine
        SW.AppendLine(M_str)
        _File = PTFile & "\" & FileName
        Try
            ' Creates the target folder if it is missing; an existing folder is ignored.
            MkDir(PTFile)
        Catch ex As Exception

        End Try
        ' File.WriteAllText with Encoding.UTF8 writes a byte-order mark before the text.
        File.WriteAllText(_File, SW.ToString, Encoding.UTF8)

        ' The copy's name is the time to the second plus an AM/PM designator, so two saves in the
        ' same second replace one copy.
        File.WriteAllText(Application.StartupPath & "\" & TmpFile & "\" & Now.ToString("yyyyMMddHHmmsstt") & ".txt", SW.ToString, Encoding.UTF8)
    End Sub


    ''' <summary>
    ''' Reloads configuration, unbinds the grid while rows are added, then shows Export2. The table
    ''' only exists in memory until Button3 saves it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LoadConfig()

        gexPerson.DataSource = Nothing
        ExportData_OT(ccb_D1.Value.Date, ccb_D2.Value.Date)
        gexPerson.DataSource = ds_Table
        gexPerson.DataMember = "Export2"
        gexPerson.RetrieveStructure()
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Both export dates and the diligence date start at today, and the month and period boxes
    ''' start blank.
    ''' </summary>
    Private Sub frmExportSymelin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccb_D1.Value = Now
        ccb_D2.Value = Now
        ccI1.Value = Now
        cmbMonthI1.SelectedItem = 0
        cmbMonthI1.Text = ""
        cbI1.Text = ""
    End Sub

    ''' <summary>
    ''' Saves the current Export2 table to a path chosen by the user. If no export has run, Export2
    ''' is missing and the resulting exception is shown in the error box.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Dim FileName As String = "PP1410_" + Now.ToString("yyyyMMddHHmmss") + "_THPECI_HRMDOO_DUT8G2I.SAP"
            Try
                MkDir(Application.StartupPath & "\TmpSAP")
            Catch ex As Exception
            End Try
            SaveFileDialog1.Filter = "Text File|*.SAP"
            SaveFileDialog1.FileName = FileName
            SaveFileDialog1.InitialDirectory = Application.StartupPath & "\TmpSAP\"
            SaveFileDialog1.DefaultExt = "SAP"
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                FileName = IO.Path.GetFileName(SaveFileDialog1.FileName)
                ' Overrides the configured OT folder until the next LoadConfig.
                PathFile1 = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                If FileName.Trim() <> "" Then
                    saveFimeOT(FileName, "Export2", "tmpExportOT", PathFile1)
                    MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs without a user. For "EXPORT", it acts only when today's day of month equals No_Day and
    ''' writes the OT file to PathFile1 and the diligence file to PathFile2. For "IMPORT", it runs
    ''' the external converter on PathImportLeave and then imports, backs up and deletes each CSV
    ''' there. The closing End statement shuts down the whole application in either mode.
    ''' </summary>
    Public Sub ProcessAuto(ByVal No_Day As Integer, ByVal Type_ As String)
        LoadRegisty(False)
        F_DateTime = GetDateFormat()
        LoadConfig()
        Dim TE As Date
        Dim TS As Date
        Dim FileName As String
        Dim fi As FileSystemInfo
        Dim pr As Process
        Dim di As DirectoryInfo
        If Type_ = "EXPORT" Then
            If Now.Day = No_Day Then
                ' The OT window ends on the 10th of this month and starts on the 11th of last
                ' month. A run on 15 March gives 11 February to 10 March.
                TE = New Date(Now.Year, Now.Month, 10, 0, 0, 0)
                TS = TE.AddMonths(-1).AddDays(1)
                LoginTime.L_Wh = "   "
                FileName = "PP1410_" + Now.ToString("yyyyMMddHHmmss") + "_THPECI_HRMDOO_DUT8G2I.SAP"
                ExportData_OT(TS, TE)
                saveFimeOT(FileName, "Export2", "tmpExportOT", PathFile1)

                TE = New Date(Now.Year, Now.Month, 1, 0, 0, 0)
                TE = TE.AddDays(-1)
                ' The diligence window ends on the last day of last month and starts on the first
                ' day of the month three back. An end of 30 April gives 1 February.
                TS = TE.AddDays(1).AddMonths(-3)
                FileName = "PP1410_" + Now.ToString("yyyyMMddHHmmss") + "_THPECI_HRMDOO_DUT8G2I.SAP"
                ' Period 1 of the current year and month selects the TAP_Diligent rows; TS and TE
                ' only go into the header.
                ExportData_Diligent(TS, TE, Now.Year, Now.Month, 1)
                saveFimeOT(FileName, "ExportDiligent", "tmpExportDiligent", PathFile2)
            End If
        End If
        If Type_ = "IMPORT" Then
            Try
                MkDir(PathImportLeave)
            Catch ex As Exception
            End Try
            ' The folder is wrapped in double quotes so a path with spaces arrives as one
            ' argument. WaitForExit returns after 10 seconds even if the program is still running,
            ' and the CSV scan then proceeds.
            pr = Process.Start(Application.StartupPath & "/Symelin/SFPT_ELVELIA.exe", """" & Trim(PathImportLeave & """"))
            pr.WaitForExit(10000)
            di = New DirectoryInfo(PathImportLeave)
            If di.Exists Then
                Try
                    MkDir(PathImportLeave & "\BkupData")
                Catch ex As Exception
                End Try
                ' Each file step has its own Try, so a failed import still leads to the backup
                ' copy and the delete.
                For Each fi In di.GetFileSystemInfos("*.csv")
                    Try
                        ImportLeave(fi.FullName)
                    Catch ex As Exception
                    End Try
                    Try
                        ' The backup name prefixes the original name with the time to the second,
                        ' so repeated imports of the same name do not collide.
                        File.Copy(fi.FullName, PathImportLeave & "\BkupData\" & Now.ToString("yyyy-MM-dd HHmmss") & "-" & fi.Name)
                    Catch ex As Exception
                    End Try
                    Try
                        Kill(fi.FullName)
                    Catch ex As Exception
                    End Try
                Next
            End If
        End If
        End
    End Sub

    ''' <summary>
    ''' Builds the diligence table for the month chosen in cmbMonthI1, in ccI1's year. The end date
    ''' is the last day of the month before it, and the start is three months earlier. Choosing
    ''' April (index 3) gives 1 January to 31 March. Choosing January gives an end of 31 December of
    ''' the year before.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim tts As DateTime
        Dim tte As DateTime

        LoadConfig()
        tts = ccI1.Value
        tte = New Date(tts.Year, cmbMonthI1.SelectedIndex + 1, 1, 0, 0, 0)
        tte = tte.AddDays(-1)
        tts = tte.AddDays(1).AddMonths(-3)
        gexPerson.DataSource = Nothing
        ' Year, month and period come straight from the controls; cbI1 must hold a whole number
        ' for CInt.
        ExportData_Diligent(tts, tte, ccI1.Value.Year, cmbMonthI1.SelectedIndex + 1, CInt(cbI1.Text))
        gexPerson.DataSource = ds_Table
        gexPerson.DataMember = "ExportDiligent"
        gexPerson.RetrieveStructure()
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Same structure as ExportData_OT, but only Level3 people are considered. Each person's
    ''' TAP_Diligent row is chosen by year, month and period, not by TS and TE. A positive
    ''' B_Diligent becomes wage code 3014 and a positive SP_Brilanix becomes 3015, both dated the
    ''' day after TE (an end of 31 March gives 1 April). Only the first matching row is read.
    ''' </summary>
    Public Sub ExportData_Diligent(ByVal TS As Date, ByVal TE As Date, ByVal Year_ As Integer, ByVal Month_ As Integer, ByVal Period_ As Integer)
        Dim rResource As DataRow
        Dim rResource_ As DataRow
        Dim mTime(2) As Long
        Dim Tmpdatestart As DateTime
        Tmpdatestart = Now
        Load_DataOption()
        mTime(0) = 0 : mTime(1) = 0 : mTime(2) = 0
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True : xgp2.Visible = True
        mTime(0) = ds_Table.Tables("Person").Rows.Count

        Dim ii As Integer
        'สร้างตารางเพื่อ คำนวณแล้ว add เข้าตาราง ตัวใหม่
        Try
            Dim dg As DataTable = New DataTable
            dg.Clear()
            dg.TableName = "ExportDiligent"
            For ii = 1 To 41 Step 1
                dg.Columns.Add(New DataColumn("A" & ii, GetType(System.String)))
            Next
            ds_Table.Tables.Add(dg)
        Catch ex As Exception

        End Try
        'Create Data table ใหม่

        Try
            ds_Table.Tables("ExportDiligent").Rows.Clear()
        Catch ex As Exception
        End Try

        rResource = ds_Table.Tables("ExportDiligent").NewRow
        rResource("A1") = "HEADR"
        rResource("A2") = """GVEKCC"
        rResource("A3") = """Symelin Clark"
        rResource("A4") = """LanvaviaNormal"
        rResource("A5") = """(PHONE NUMBER)"
        rResource("A6") = """(E-MAIL)"
        rResource("A7") = """PP1410_" & Now.ToString("yyyyMMddHHmmss") & "_THTIME_TRAN01_DUT8G2I.SAP"
        rResource("A8") = """" & TS.ToString("yyyyMMdd")
        rResource("A9") = """" & TE.ToString("yyyyMMdd")
        rResource("A10") = """P"
        rResource("A11") = """01"
        rResource("A12") = """"
        ds_Table.Tables("ExportDiligent").Rows.Add(rResource)
        ' The progress and DoEvents handling below matches ExportData_OT.
        For Each rResource_ In ds_Table.Tables("Person").Rows
            If InStr(Level3, "'" & rResource_.Item("LevelCode") & "'") > 0 Then
                Try
                    ds_Table.Tables("TAP_Diligent").Clear()
                Catch ex As Exception

                End Try
                sqlStr = "select * from TAP_Diligent  Where  TAP_Diligent.PersonID=" & rResource_.Item("PersonID") & " and  TAP_Diligent.Diligent_Year =" & Year_ & " and TAP_Diligent.Diligent_Month =" & Month_ & " and  TAP_Diligent.Diligent_Period =" & Period_ & "  " & "  "
                da_Table.GetDataset(ds_Table, sqlStr, "TAP_Diligent", False)
                If ds_Table.Tables("TAP_Diligent").Rows.Count > 0 Then
                    If Val(ds_Table.Tables("TAP_Diligent").Rows(0).Item("B_Diligent") & "") > 0 Then
                        ADD_To_ExportDiligent(rResource_.Item("PersonCode"), "3014", TE.AddDays(+1).ToString("yyyyMMdd"), TE.AddDays(+1).ToString("yyyyMMdd"), Val(ds_Table.Tables("TAP_Diligent").Rows(0).Item("B_Diligent") & ""))
                    Else
                    End If
                    If Val(ds_Table.Tables("TAP_Diligent").Rows(0).Item("SP_Brilanix") & "") > 0 Then
                        ADD_To_ExportDiligent(rResource_.Item("PersonCode"), "3015", TE.AddDays(+1).ToString("yyyyMMdd"), TE.AddDays(+1).ToString("yyyyMMdd"), Val(ds_Table.Tables("TAP_Diligent").Rows(0).Item("SP_Brilanix") & ""))
                    End If
                End If

            End If
            mTime(1) = mTime(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((mTime(1) / mTime(0) * 100))
                XtraProgressBar1.TextBegin = rResource_("NName") & "   " & "... "
                XtraProgressBar1.BarPerformStep(False)
            Else
                XtraProgressBar1.TextBegin = rResource_("NName") & "   " & "... "
            End If

            Application.DoEvents()
        Next
        xgp1.Visible = False
        xgp2.Visible = False

    End Sub
    ''' <summary>
    ''' Differs from ADD_To_Export2 in where the amount goes: it sits in A18 while A20 is fixed at
    ''' 0, and A21 stays empty. A7 is again repeated in A14.
    ''' </summary>
    Public Sub ADD_To_ExportDiligent(ByVal A2 As String, ByVal A7 As String, ByVal A8 As String,
                              ByVal A9 As String, ByVal A20 As String)
        Dim rResource As DataRow
        rResource = ds_Table.Tables("ExportDiligent").NewRow
        rResource("A1") = "P2010"
        rResource("A2") = """" & A2
        rResource("A3") = """TH"
        rResource("A4") = """"
        rResource("A5") = """INS"
        rResource("A6") = """2010"
        rResource("A7") = """" & A7
        rResource("A8") = """" & A8
        rResource("A9") = """" & A9
        rResource("A10") = """"
        rResource("A11") = """"
        rResource("A12") = """"
        rResource("A13") = """"
        rResource("A14") = """" & A7
        rResource("A15") = """"
        rResource("A16") = """"
        rResource("A17") = """"
        rResource("A18") = """" & A20 & ""
        'Amount H (Gross)
        rResource("A19") = """THB"
        rResource("A20") = """0"
        rResource("A21") = """"
        rResource("A22") = """"
        rResource("A23") = """"
        rResource("A24") = """"
        rResource("A25") = """"
        rResource("A26") = """"
        rResource("A27") = """"
        rResource("A28") = """"
        rResource("A29") = """"
        rResource("A30") = """"
        rResource("A31") = """"
        rResource("A32") = """"
        rResource("A33") = """"
        rResource("A34") = """"
        rResource("A35") = """"
        rResource("A36") = """"
        rResource("A37") = """"
        rResource("A38") = """"
        rResource("A39") = """"
        rResource("A40") = """"
        rResource("A41") = """"

        ds_Table.Tables("ExportDiligent").Rows.Add(rResource)
    End Sub

    ''' <summary>
    ''' Diligence counterpart of Button3: saves ExportDiligent and replaces PathFile2 with the
    ''' chosen folder.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            Dim FileName As String = "PP1410_" + Now.ToString("yyyyMMddHHmmss") + "_THPECI_HRMDOO_DUT8G2I.SAP"
            Try
                MkDir(Application.StartupPath & "\TmpSAP")
            Catch ex As Exception
            End Try
            SaveFileDialog1.Filter = "Text File|*.SAP"
            SaveFileDialog1.FileName = FileName
            SaveFileDialog1.InitialDirectory = Application.StartupPath & "\TmpSAP\"
            SaveFileDialog1.DefaultExt = "SAP"
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                FileName = IO.Path.GetFileName(SaveFileDialog1.FileName)
                PathFile2 = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                If FileName.Trim() <> "" Then
                    saveFimeOT(FileName, "ExportDiligent", "tmpExportDiligent", PathFile2)
                    MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Used as the loop variable of saveFimeOT.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' Path of the log written by the latest ImportLeave. Button8 opens it afterwards.
    ''' </summary>
    Dim ErrorFile As String

    ''' <summary>
    ''' Reads a comma-separated leave file. Columns 0 and 2 give the person code and leave code, 6
    ''' and 7 the start and end dates, 9 and 10 the start and end times, and 13 the action: 0
    ''' inserts and 1 cancels. Every line that cannot be applied is written to ErrorFile with a
    ''' reason, and processing moves on to the next line.
    ''' </summary>
    Public Sub ImportLeave(ByVal FileN As String)
        Dim Cal_Total As Double = 0.0
        Dim fs As FileStream
        Dim sw As StreamWriter
        Dim idName As String
        Dim mTime(2) As Long
        Dim arr As String()
        Dim arr1(2) As String
        Dim arr2(2) As String

        Dim ds As New DataSet

        ' Tags the Createby text so rows from one import share a marker, to the minute.
        idName = Format(Now, "ddMMyyHH:mm") & ""
        ' The log is created even when every line succeeds; an empty file means nothing was
        ' rejected.
        ErrorFile = Application.StartupPath & "\tmpImportLeave\" & Format(Now, "ddMMyyyy-HHmmsstt") & ".txt"
        fs = New FileStream(ErrorFile, FileMode.Create, FileAccess.Write, FileShare.Read)
        sw = New StreamWriter(fs, Encoding.Default)
        Try

            mTime(0) = 0 : mTime(1) = 0 : mTime(2) = 0

            XtraProgressBar1.BarValue = 0

            Dim lines As String() = IO.File.ReadAllLines(FileN)
            Dim contador As Integer = lines.Count()

            mTime(0) = contador
            XtraProgressBar1.TextBegin = "Read Text File "
            xgp1.Visible = True : xgp2.Visible = True

            ' Each line is one record, with no header handling; a line with too few fields raises
            ' an index error, which is logged below.
            For Each fileName As String In lines
                arr = Split(fileName, ",")
                Try
                    ds_Table.Tables("ID").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                Dim Personid As Integer
                Dim Start1 As DateTime
                Dim End1 As DateTime
                Dim Array As String()

                Try
                    ' Only active people with a matching code are accepted; anything else is
                    ' logged and skipped.
                    sqlStr = "SELECT PersoniD FROM PNT_Person Where PersonCode='" & Replace(arr(0).Trim(), "'", "''") & "' and  PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1  "
                    da_Table.GetDataset(ds_Table, sqlStr, "ID", False)
                    If ds_Table.Tables("ID").Rows.Count > 0 Then
                        Personid = ds_Table.Tables("ID").Rows(0).Item("PersoniD")
                    Else
                        sw.WriteLine(fileName & "+++++++++++  ไม่พบรหัสพนักงาน ")
                        ' Next_file skips the rest of the record but still runs the progress
                        ' update.
                        GoTo Next_file
                    End If
                Catch ex As Exception
                    sw.WriteLine(fileName & "+++++++++++  Error + +++  " & ex.Message & " +++  " & sqlStr)
                    GoTo Next_file
                End Try


                Try
                    ds_Table.Tables("ckleave").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                Dim Id_Leave As Integer
                Try
                    'ชนิดการลา

                    Id_Leave = CkIDLeave(arr(2))
                    ' CkIDLeave returns 0 for an unknown leave code.
                    If Id_Leave = 0 Then
                        sw.WriteLine(fileName & "+++++++++++  ชนิดการลาไม่ถูกต้อง ++++  ")
                        GoTo Next_file

                    End If
                    arr2(2) = arr(5)
                    Array = Split(arr(6), "-")
                    ' Dates must be in year-month-day order with "-" separators; the parts are
                    ' converted to integers for the DateTime constructor.
                    Start1 = New DateTime(Array(0), Array(1), Array(2))

                    Array = Split(arr(7), "-")
                    End1 = New DateTime(Array(0), Array(1), Array(2))
                    arr2(0) = arr(8)
                    arr1(1) = arr(9)
                    arr1(2) = arr(10)
                    arr2(1) = arr(11)
                    ' Array now holds the split save date, which becomes @p11 if an insert
                    ' follows.
                    Array = Split(arr(3), "-")
                    ' A row counts as existing when person, leave type, both dates and both times
                    ' all match.
                    sqlStr = "SELECT * FROM  TAP_LeaveForm Where  PersonID= " & Personid & "  and ID_Leave=" & Id_Leave & "  and Leave_DateS='" & ConvertDate(Start1) & "' and  Leave_DateE='" & ConvertDate(End1) & "'" & "and  Leave_TimeS='" & Replace(arr1(1), "'", "''") & "' and  Leave_TimeE ='" & Replace(arr1(2), "'", "''") & "'"
                    da_Table.GetDataset(ds_Table, sqlStr, "ckleave", False)
                    If ds_Table.Tables("ckleave").Rows.Count <= 0 Then
                        'เลือก
                        If Trim(arr(13) & "") = "0" Then
                            cExecute = New connExecute("")
                            cExecute.BeginTransaction()
                            ' The sqlParameter_Value calls below follow the ? placeholders in
                            ' column order, from PersonID to Createby. Type_Money is the only
                            ' value placed into the text itself, as Val of column 12.
                            cmdsqlStr = " INSERT INTO TAP_LeaveForm(PersonID, ID_Leave, Leave_type, Leave_DateS, Leave_DateE, Leave_DateTotal, Leave_TimeS, Leave_TimeE, Leave_TimeTotal, Type_Money,StatusDel, Document_No, Data_Save, Leave_Memo, Approve, Shift_Order, Doc_Sick ,Createby) " &
                                        "VALUES(?,?,?,?,?,?,?,?,?," & Val(arr(12)) & ",0,?,?,?,?,?,?,?)"
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.sqlParameter_Value("@p1", "NM", Personid)
                            cExecute.sqlParameter_Value("@p2", "NM", Id_Leave)
                            ' Leave_type comes from column 5, and Leave_DateTotal (@p6) from
                            ' column 8.
                            cExecute.sqlParameter_Value("@p3", "I", Val(arr2(2)))
                            cExecute.sqlParameter_Value("@p4", "D", Start1)
                            cExecute.sqlParameter_Value("@p5", "D", End1)
                            cExecute.sqlParameter_Value("@p6", "I", Val(arr2(0)))
                            cExecute.sqlParameter_Value("@p7", "NV", arr1(1))
                            cExecute.sqlParameter_Value("@p8", "NV", arr1(2))
                            cExecute.sqlParameter_Value("@p9", "NV", arr2(1))
                            ' Document_No, Data_Save and Leave_Memo come from columns 1, 3 and 4.
                            cExecute.sqlParameter_Value("@p10", "NV", arr(1))
                            cExecute.sqlParameter_Value("@p11", "D", New Date(Array(0), Array(1), Array(2)))
                            cExecute.sqlParameter_Value("@p12", "NV", arr(4))
                            cExecute.sqlParameter_Value("@p13", "NV", "A")
                            cExecute.sqlParameter_Value("@p14", "B", 1)
                            cExecute.sqlParameter_Value("@p15", "B", 0)

                            cExecute.sqlParameter_Value("@p16", "NV", "Import-" & LoginTime.L_User & "-" & idName)
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        End If
                    Else
                        '3 Update 
                        Select Case Trim(arr(13) & "")
                            ' Action 0 on an existing row is logged as a duplicate and nothing is
                            ' written.
                            Case "0"
                                sw.WriteLine(fileName & "+++++++++++  มีข้อมูลอยู่แล้ว ++++  ")
                            Case "1"
                                'Cancel
                                sw.WriteLine(fileName & "+++++++++++ ยกเลิกการลา  ++++  ")
                                cExecute = New connExecute("")
                                cExecute.BeginTransaction()
                                ' Cancelling is a soft delete: StatusDel becomes 1 and a cancel
                                ' marker with idName is appended to Createby for every row
                                ' matching the key.
                                cmdsqlStr = "Update  TAP_LeaveForm set StatusDel=1 ,Createby= Createby + ',ยกเลิก-" & idName & "'  Where  PersonID= " & Personid & "  and ID_Leave=" & Id_Leave & "  and Leave_DateS='" & ConvertDate(Start1) & "' and  Leave_DateE='" & ConvertDate(End1) & "'" & "and  Leave_TimeS=? and  Leave_TimeE =?"
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.sqlParameter_Value("@p1", "NV", arr1(1))
                                cExecute.sqlParameter_Value("@p2", "NV", arr1(2))
                                cExecute.Transaction()
                                cExecute.ExecuteNonQuery()
                                cExecute.Commit()
                            Case Else

                        End Select
                    End If

                Catch ex As Exception
                    ' Any other failure, such as a bad date or a missing column, is logged with
                    ' the line text, and the loop continues.
                    sw.WriteLine(fileName & "-" & ex.Message)

                End Try
Next_file:
                Cal_Total = Cal_Total + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' The bar moves only every 300 lines; 600 of 1200 sets it to 50.
                    If Cal_Total Mod 300 = 0 Then
                        XtraProgressBar1.BarValue = (Cal_Total / contador * 100)
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                Application.DoEvents()

            Next
        Finally
            ' The log is closed even when reading the file fails, so Button8 can open it.
            sw.Close()
            fs.Close()
        End Try
        XtraProgressBar1.BarValue = 100
        xgp1.Visible = False : xgp2.Visible = False

    End Sub

    ''' <summary>
    ''' Looks up the leave ID for a code in TAM_Leave, which LoadConfig loads. The code is formatted
    ''' to two digits first: "3" matches "03", and text that is not numeric becomes "00". The first
    ''' match wins, and 0 means not found.
    ''' </summary>
    Public Function CkIDLeave(ByVal C As String) As Integer
        Dim dv As New DataView(ds_Table.Tables("TAM_Leave"))
        dv.RowFilter = "Leave_Code='" & Format(Val(C), "00") & "'"

        If dv.Count > 0 Then
            Return dv.Item(0).Item("ID_Leave")
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Reloads configuration so TAM_Leave is current, imports the chosen file, and opens the log in
    ''' Notepad when it holds any rejected lines.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        LoadConfig()
        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ImportLeave(OpenFileDialog1.FileName)
            Dim fff As New IO.FileInfo(ErrorFile)
            If fff.Length > 0 Then
                Diagnostics.Process.Start("notepad.exe", ErrorFile)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens the export setup form modally. Each action here calls LoadConfig again, so saved
    ''' changes apply to the next run.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim stDialog As New frmSetUpExport
        stDialog.ShowDialog()
    End Sub
End Class
