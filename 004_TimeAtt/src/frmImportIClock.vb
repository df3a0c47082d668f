' Lets a user fetch punch records from the fingerprint-scanner database and copy them into the HR
' time table. Load chooses one of three query variants by ModulBut.ckCodeFingerSacanner, fills the
' scanner list with an ALL entry, and reads the auto-import setting from the registry. Button3
' rebuilds the query for the chosen range and scanner, fills DTCheckInOut, and shows it in the
' grid. Button1 turns those rows into a keyed table, bulk-copies it to TAP_TimeInOutTemp, and
' inserts only the new rows into TAP_TimeInOut. The form must load before Button3, and Button3
' must fill rows before Button1 is enabled; CheckBox1 writes or clears the registry setting, with
' fload guarding against changes made by code.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Public Class frmImportIClock
    ''' <summary>
    ''' Rows from the last Button3 fetch. Each fetch replaces the table, and Button1 reads it.
    ''' </summary>
    Dim DTCheckInOut As New DataTable
    ''' <summary>
    ''' Opened read-only by OpenSubKey in Load and reopened writable by CreateSubKey in the
    ''' CheckBox1 handler.
    ''' </summary>
    Dim rk As RegistryKey
    ''' <summary>
    ''' fload is Nothing until Load ends, and VB treats Nothing as equal to "", so the CheckBox1
    ''' handler skips the tick that Load makes in code.
    ''' </summary>
    Dim iclockAutonumber, fload As String
    ''' <summary>
    ''' Both adapters are bound to this connection, and Fill opens and closes it around each read.
    ''' </summary>
    Dim odbc As System.Data.Common.DbConnection
    Dim daSN, daCheckInOut As System.Data.Common.DbDataAdapter
    Private Sub frmImportIClock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The connection must exist before the adapters below, because each adapter is built on
        ' it.
        odbc = ModulBut.GetIClockConnection
        ' The comparison is lowercase, so the setting's case does not matter; any value other than
        ' the two named ones uses the default schema.
        If ModulBut.ckCodeFingerSacanner.ToLower = "iclock(mysql)" Then
            daSN = New System.Data.Odbc.OdbcDataAdapter("SELECT sn , alias FROM adms_db.iclock", odbc)
            daCheckInOut = New System.Data.Odbc.OdbcDataAdapter("SELECT * FROM adms_db.checkinout", odbc)
        ElseIf ModulBut.ckCodeFingerSacanner.ToLower = "iclock(tiger)" Then
            ' A null machine name becomes '-', so machine name NULL with sn A1 gives the alias
            ' '-(A1)'.
            daSN = New System.Data.SqlClient.SqlDataAdapter("SELECT sn,isnull(machname,'-')+'('+sn+')' as alias from [ZFM_Machine] order by machname", odbc)
            daCheckInOut = New System.Data.SqlClient.SqlDataAdapter("SELECT * FROM ZFP_TimeInOut", odbc)
        Else
            daSN = New System.Data.SqlClient.SqlDataAdapter("SELECT sn , alias FROM iclock", odbc)
            daCheckInOut = New System.Data.SqlClient.SqlDataAdapter("SELECT * FROM checkinout", odbc)
        End If

        Me.C1.Value = Now
        Me.C2.Value = Now

        ' An ALL row is put at index 0 so it comes first; Button3 checks for the value "ALL" to
        ' drop the scanner filter.
        Dim dt As New DataTable
        Try
            daSN.Fill(dt)
            Dim dr As DataRow = dt.NewRow
            dr("sn") = "ALL"
            If LoginTime.Lang = "T" Then
                dr("alias") = "--ทั้งหมด--"
            Else
                dr("alias") = "--ALL--"
            End If
            dt.Rows.InsertAt(dr, 0)

            Me.mccScan.DataSource = dt
            Me.mccScan.Value = "ALL"
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Connect iClockServer Fail" & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' A type of 0 means the machine hive and any other value the user hive; the CheckBox1
        ' handler uses the same rule, so reads and writes hit the same key.
        If ckRegistry.ck_type_Registry = 0 Then
            rk = Registry.LocalMachine.OpenSubKey("Software\Tiger\HR")
        Else
            rk = Registry.CurrentUser.OpenSubKey("Software\Tiger\HR")
        End If
        Dim ck As String = ""
        ' Appending "" turns a missing value into an empty string.
        If rk IsNot Nothing Then ck = rk.GetValue("ckProgramIclock") & ""


        ' Only the exact text AUTO ticks the box; the minute count saved under
        ' ckProgramIclockfreq1 goes into TextBox1.
        If ck = "AUTO" Then
            CheckBox1.Checked = True
            TextBox1.Text = rk.GetValue("ckProgramIclockfreq1") & ""
        End If

        ' This is set last, so the tick made in code above is not taken as a user action.
        fload = "Y"
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The button stays disabled until this fetch returns rows, so Button1 cannot import an old
        ' or empty result.
        Button1.Enabled = False
        Me.DataGrid1.DataSource = Nothing
        Me.DataGrid1.Refresh()
        ' A new table is made each time, so rows from earlier fetches do not build up.
        DTCheckInOut = New DataTable
        ' The same select command is reused across clicks, so old parameters are cleared before a
        ' fresh @sn is made.
        daCheckInOut.SelectCommand.Parameters.Clear()
        Dim pSN As System.Data.Common.DbParameter = daCheckInOut.SelectCommand.CreateParameter()
        pSN.ParameterName = "@sn"
        pSN.Value = Me.mccScan.Value & ""
        ' The ODBC variant binds the parameter to the positional ? placeholder, and the SQL
        ' variants use @sn; the parameter is added only when a single scanner is chosen.
        If ModulBut.ckCodeFingerSacanner.ToLower = "iclock(mysql)" Then
            If Me.mccScan.Value = "ALL" Then
                ' The upper bound is C2's value plus one day, so the last chosen day is included;
                ' for C2 on 10 March the bound is 11 March.
                daCheckInOut.SelectCommand.CommandText = "SELECT checktime,c.sn,badgenumber" & _
                   " FROM adms_db.checkinout c inner join adms_db.userinfo u on c.userid=u.userid" & _
                   " where checktime between '" & ConvertDate(Me.C1.Value) & "' and '" & ConvertDate(Me.C2.Value.AddDays(1)) & "'"
            Else
                daCheckInOut.SelectCommand.CommandText = "SELECT checktime,c.sn,badgenumber" & _
                   " FROM adms_db.checkinout c inner join adms_db.userinfo u on c.userid=u.userid" & _
                   " where c.sn=? and checktime between '" & ConvertDate(Me.C1.Value) & "' and '" & ConvertDate(Me.C2.Value.AddDays(1)) & "'"
                daCheckInOut.SelectCommand.Parameters.Add(pSN)
            End If
        ElseIf ModulBut.ckCodeFingerSacanner.ToLower = "iclock(tiger)" Then
            If Me.mccScan.Value = "ALL" Then
                ' Columns are aliased to checktime and badgenumber, so all three variants give the
                ' column names that the grid style and Button1 expect.
                daCheckInOut.SelectCommand.CommandText = "SELECT [ZFP_TimeInOut].[TimeInout] as checktime,zfp_person.PersonCardID as badgenumber,SN" & _
                    " FROM [ZFP_TimeInOut] inner join zfp_person on [ZFP_TimeInOut].PersonCardID=zfp_person.PersonCardID inner join " & _
                    " ZFM_Machine on [ZFP_TimeInOut].MachID=ZFM_Machine.MachID where [ZFP_TimeInOut].timeinout between '" & ConvertDate(Me.C1.Value) & "' and '" & ConvertDate(Me.C2.Value.AddDays(1)) & "'"
            Else
                daCheckInOut.SelectCommand.CommandText = "SELECT [ZFP_TimeInOut].[TimeInout] as checktime,zfp_person.PersonCardID as badgenumber,SN" & _
                    " FROM [ZFP_TimeInOut] inner join zfp_person on [ZFP_TimeInOut].PersonCardID=zfp_person.PersonCardID inner join " & _
                    " ZFM_Machine on [ZFP_TimeInOut].MachID=ZFM_Machine.MachID where [ZFP_TimeInOut].timeinout between '" & ConvertDate(Me.C1.Value) & "' and '" & ConvertDate(Me.C2.Value.AddDays(1)) & "' and sn=@sn"
                daCheckInOut.SelectCommand.Parameters.Add(pSN)
            End If
        Else
            If Me.mccScan.Value = "ALL" Then
                daCheckInOut.SelectCommand.CommandText = "SELECT checktime,c.sn,badgenumber" & _
                   " FROM checkinout c inner join userinfo u on c.userid=u.userid" & _
                   " where checktime between '" & ConvertDate(Me.C1.Value) & "' and '" & ConvertDate(Me.C2.Value.AddDays(1)) & "'"
            Else
                daCheckInOut.SelectCommand.CommandText = "SELECT checktime,c.sn,badgenumber" & _
                   " FROM checkinout c inner join userinfo u on c.userid=u.userid" & _
                   " where c.sn=@sn and checktime between '" & ConvertDate(Me.C1.Value) & "' and '" & ConvertDate(Me.C2.Value.AddDays(1)) & "'"
                daCheckInOut.SelectCommand.Parameters.Add(pSN)
            End If
        End If
        Try
            daCheckInOut.Fill(Me.DTCheckInOut)
            Me.DataGrid1.DataSource = DTCheckInOut

            Me.DataGrid1.TableStyles.Clear()
            Dim myTableStyle As New System.Windows.Forms.DataGridTableStyle
            ' A new DataTable has an empty TableName, so the empty MappingName makes this style
            ' apply to DTCheckInOut.
            myTableStyle.MappingName = ""
            Dim TextCol1 As New DataGridTextBoxColumn
            Dim TextCol2 As New DataGridTextBoxColumn
            Dim TextCol3 As New DataGridTextBoxColumn
            'กำหนด column
            With TextCol1
                .MappingName = "checktime"
                .HeaderText = "Time"
                ' Seconds are not shown here, and Button1 also drops them.
                .Format = "dd/MM/yy HH:mm"
                .Width = 200
            End With
            With TextCol2
                .Width = 200
                .MappingName = "sn"
                .HeaderText = "SN"
                .Alignment = HorizontalAlignment.Left
            End With
            With TextCol3
                .Width = 200
                .MappingName = "badgenumber"
                .HeaderText = "Card ID"
                .Alignment = HorizontalAlignment.Center
                .NullText = ""
            End With
            '3.เอา Column ที่กำหนดไปใส่ TableStyle
            With myTableStyle.GridColumnStyles
                .Add(TextCol1)
                .Add(TextCol2)
                .Add(TextCol3)
            End With
            '4.เอา TableStyle ไปใส่ Datagid
            Me.DataGrid1.TableStyles.Add(myTableStyle)

        Catch ex As Exception
            MsgBox("Connect Error" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' If Fill failed or found nothing, Button1 stays disabled.
        If DTCheckInOut IsNot Nothing AndAlso DTCheckInOut.Rows.Count > 0 Then
            Button1.Enabled = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If MessageBox.Show("คุณต้องการที่จะโอนข้อมูลเข้าระบบใช่หรือไม่ ?", "คำเตือน", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub
        ' ck(0) holds the row total and ck(1) the rows processed, which together drive the
        ' progress bar.
        Dim ck(2) As Long
        ck(0) = 0 : ck(1) = 0 : ck(2) = 0
        xgp1.Visible = True
        XtraProgressBar1.BarValue = 0
        ' Button3 enables this button only when there are rows, so ck(0) is at least 1 for the
        ' division below.
        ck(0) = DTCheckInOut.Rows.Count
        Dim barvl As Integer = 0

        Dim dtC As New DataTable
        dtC.Columns.Add("ID_Card", GetType(System.String))
        dtC.Columns.Add("DateInOut", GetType(System.DateTime))
        dtC.Columns.Add("MachineNo", GetType(System.String))
        dtC.Columns.Add("AddMemo", GetType(System.String))
        dtC.Columns.Add("DateI", GetType(System.DateTime))
        ' The key is card plus minute, so two punches by one card at 08:01:10 and 08:01:50
        ' collapse to one row; Rows.Add throws on the second, and the empty Catch drops it.
        dtC.PrimaryKey = {dtC.Columns("ID_Card"), dtC.Columns("DateInOut")}

        For Each dr As DataRow In DTCheckInOut.Rows
            Dim d As Date = dr("checktime")
            ' Seconds are cut off, so the stored time is whole minutes.
            d = New Date(d.Year, d.Month, d.Day, d.Hour, d.Minute, 0)
            Dim str As String = dr("badgenumber") & ""
            ' Right returns the whole string when it is shorter than the count; "0012345678" cut
            ' to 8 gives "12345678".
            Try
                If LoginTime.TypeProcess = CodeProcess.SELVAFEN Then
                    str = Microsoft.VisualBasic.Right(str, 8)
                ElseIf LoginTime.TypeProcess = CodeProcess.Telvetro Then
                    str = Microsoft.VisualBasic.Right(str, 7)
                Else

                End If
            Catch ex As Exception

            End Try
            Dim d1 As DataRow = dtC.NewRow()
            d1("ID_Card") = str
            d1("DateInOut") = d
            d1("MachineNo") = ""
            ' The scanner serial is kept in AddMemo, and MachineNo is left empty.
            d1("AddMemo") = dr("sn") & ""
            d1("DateI") = d.Date
            Try
                dtC.Rows.Add(d1)
            Catch ex As Exception

            End Try
            ck(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' This is a floored percentage; 50 of 200 rows gives 25.
                XtraProgressBar1.BarValue = Int(ck(1) / ck(0) * 100)
                XtraProgressBar1.TextBegin = "... "
                XtraProgressBar1.BarPerformStep(False)
            Else
            End If
        Next

        Try
            Using conM As New SqlConnection(ModulClass.sqlcon)
                conM.Open()
                ' The temp table is truncated first, so it holds only this import.
                Dim cmdSQL As New SqlCommand("truncate table TAP_TimeInOutTemp", conM)
                cmdSQL.ExecuteNonQuery()

                ' The bulk copy reuses the open connection and maps every column by name; rows go
                ' to the server in batches of 1000.
                Using sqlCB As SqlBulkCopy = New SqlBulkCopy(conM)
                    sqlCB.BatchSize = 1000
                    sqlCB.NotifyAfter = 10000
                    sqlCB.DestinationTableName = "TAP_TimeInOutTemp"
                    sqlCB.ColumnMappings.Add("ID_Card", "ID_Card")
                    sqlCB.ColumnMappings.Add("DateInOut", "DateInOut")
                    sqlCB.ColumnMappings.Add("MachineNo", "MachineNo")
                    sqlCB.ColumnMappings.Add("AddMemo", "AddMemo")
                    sqlCB.ColumnMappings.Add("DateI", "DateI")

                    sqlCB.WriteToServer(dtC)

                End Using

                ' Only card and time pairs not already in TAP_TimeInOut are inserted, so importing
                ' the same range twice adds nothing new; ID_SInOut is fixed at 1 and StatusDel at
                ' 0.
                cmdSQL.CommandText = "INSERT into TAP_TimeInOut(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,DateI) " & _
                            "SELECT ID_Card,DateInOut,1,MachineNo,AddMemo,0,DateI FROM TAP_TimeInOutTemp" & _
                            " WHERE not exists (select * from TAP_TimeInOut where TAP_TimeInOutTemp.ID_Card=TAP_TimeInOut.ID_Card" & _
                            " and TAP_TimeInOutTemp.DateInOut = TAP_TimeInOut.DateInOut )"
                cmdSQL.ExecuteNonQuery()
                conM.Close()
            End Using
            MessageBox.Show("Import success", "Time", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBox("Connect Error" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' The progress group is hidden whether the import succeeds or fails.
            xgp1.Visible = False
        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' CreateSubKey opens the key writable and creates it if missing; it runs on every change,
        ' including ones made by code.
        If ckRegistry.ck_type_Registry = 0 Then
            rk = Registry.LocalMachine.CreateSubKey("Software\Tiger\HR")
        Else
            rk = Registry.CurrentUser.CreateSubKey("Software\Tiger\HR")
        End If
        ' The handler skips the change while fload is empty, that is, during Load and when the
        ' handler itself sets the box back.
        If fload <> "" Then
            If CheckBox1.Checked = True Then
                ' Both checks exit before the question without writing, and the box stays ticked.
                If TextBox1.Text = "" Then
                    MsgBox("กรุณาระบุจำนวนนาที!!!")
                    TextBox1.Focus()
                    Exit Sub
                ElseIf Not IsNumeric(TextBox1.Text) OrElse CDbl(TextBox1.Text) < 1 Then
                    MsgBox("กรุณาระบุตัวเลขนาทีอย่างน้อยสุด 1 นาที")
                    TextBox1.Text = 1
                    TextBox1.Focus()
                    Exit Sub
                End If
                ' The setting is written only when the question is answered Yes; No unticks the box
                ' again without writing (fload is emptied so that this handler skips that change).
                If MessageBox.Show("คุณต้องการที่จะตั้งค่าในการดึงข้อมูลเวลาการทำงานอัตโนมัติเข้าระบบใช่หรือไม่", "คำเตือน", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    rk.SetValue("ckProgramIclock", "AUTO")
                    ' The interval goes under ckProgramIclockfreq1, which Load reads back, and
                    ' ckProgramIclockfreq is emptied.
                    rk.SetValue("ckProgramIclockfreq", "")
                    rk.SetValue("ckProgramIclockfreq1", "" & TextBox1.Text & "")
                    MessageBox.Show(ModulClass.TMsg.บันทึกเสร็จเรียบร้อย_เข้าโปรแกรมใหม่, ModulClass.TMsg.การติดตั้งค่า, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    fload = ""
                    CheckBox1.Checked = False
                End If
            Else
                ' Answering Yes clears all three values; answering No re-ticks the box with fload
                ' emptied, so that change is skipped.
                If MessageBox.Show("คุณต้องการยกเลิกการดึงข้อมูลเวลาการทำงานอัตโนมัติเข้าระบบใช่หรือไม่", "คำเตือน", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    rk.SetValue("ckProgramIclock", "")
                    rk.SetValue("ckProgramIclockfreq", "")
                    rk.SetValue("ckProgramIclockfreq1", "")
                    MessageBox.Show(ModulClass.TMsg.บันทึกเสร็จเรียบร้อย_เข้าโปรแกรมใหม่, ModulClass.TMsg.การติดตั้งค่า, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    fload = ""
                    CheckBox1.Checked = True
                End If
            End If

        End If
        ' fload is restored so the next user change is handled; the validation exits above leave
        ' it unchanged.
        fload = "Y"
    End Sub
    ''' <summary>
    ''' Process types that cut the card number differently. The numbers the installations store are
    ''' not in the sources; each member holds a value no LoginTime.TypeProcess takes until the real
    ''' number is written here.
    ''' </summary>
    Private Enum CodeProcess
        SELVAFEN = -111
        Telvetro = -112
    End Enum
End Class
