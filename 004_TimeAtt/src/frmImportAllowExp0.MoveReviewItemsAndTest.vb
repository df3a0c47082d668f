' Two button handlers on this form work against the time-attendance and evaluation database
' through the shared `da`, `daAmount` and `cExecute` helpers and the shared `ds_table` and `ds`
' datasets. The first handler checks six inputs and resolves two employee codes to person ids. It
' then reassigns that employee's matching evaluation rows to the second person. The second handler
' runs a fixed sample export or imports notes from the first sheet of an Excel workbook. The
' import updates or inserts one row per known person. Both handlers reuse dataset table names
' across steps, so a table's contents depend on which query ran last.
Imports System.IO
Imports System.Data.OleDb


Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    Public gdxExport As Janus.Windows.GridEX.GridEX
    Public ds_ As New DataSet

    Friend WithEvents MultiColumnCombo2 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents MultiColumnCombo3 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox


    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        cExecute = New connExecute("")



        ' The inputs are checked in a fixed order, and the handler stops at the first empty one
        ' with focus moved to it. All six values are later spliced into SQL. The three combo
        ' values go in unquoted, so they are expected to be numeric ids.
        If MultiColumnCombo2.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            MultiColumnCombo2.Focus()
            Exit Sub

        End If

        If TextBox3.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            TextBox3.Focus()
            Exit Sub

        End If

        If MultiColumnCombo1.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            MultiColumnCombo1.Focus()
            Exit Sub

        End If
        If MultiColumnCombo3.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            MultiColumnCombo3.Focus()
            Exit Sub

        End If

        If TextBox4.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            TextBox4.Focus()
            Exit Sub

        End If

        If TextBox5.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            TextBox5.Focus()
            Exit Sub

        End If


        ' Single quotes in the code are doubled so that the text stays inside the SQL string
        ' literal.
        sql = " SELECT *  " & _
            " FROM   pnt_person  " & _
            " where personcode  = '" & Replace(TextBox4.Text, "'", "''") & "'"

        Try
            ' The table is missing from the dataset on the first run, so `Clear` fails there; the
            ' empty catch lets that first run continue.
            ds_table.Tables("EVL").Clear()
        Catch ex As Exception
        End Try

        da.GetDataset(ds_table, sql, "EVL", False)

        If ds_table.Tables("EVL").Rows.Count = 0 Then

            MsgBox("ไม่มีรหัสพนักงานท่านนี้กรุณาตรวจสอบ!!!")
            TextBox4.Focus()
            Exit Sub

        End If


        ' `EVL1` holds the second code's person, whose id becomes the new `mev_evl` value.
        sql = " SELECT *  " & _
            " FROM   pnt_person  " & _
            " where personcode  = '" & Replace(TextBox5.Text, "'", "''") & "'"

        Try
            ds_table.Tables("EVL1").Clear()
        Catch ex As Exception
        End Try

        da.GetDataset(ds_table, sql, "EVL1", False)

        If ds_table.Tables("EVL1").Rows.Count = 0 Then

            MsgBox("ไม่มีรหัสพนักงานท่านนี้กรุณาตรวจสอบ!!!")
            TextBox5.Focus()
            Exit Sub

        End If


        ' The person id is read from `EVL` while it still holds the person row. `EVL` is cleared
        ' and refilled with evaluation rows right after, so this read must come before that
        ' refill.
        sql = " SELECT *  " & _
          " FROM   EVP_MainEvolutionBySeft  " & _
         " where personid  = " & ds_table.Tables("EVL").Rows(0).Item("personid") & _
         " and  mev_no = '" & Replace(TextBox3.Text, "'", "''") & _
         "' and yea_id =  " & MultiColumnCombo2.Value & _
         "  and mon_id  =  " & MultiColumnCombo1.Value & _
         " and set_id = " & MultiColumnCombo3.Value & ""


        Try
            ds_table.Tables("EVL").Clear()
        Catch ex As Exception
        End Try

        da.GetDataset(ds_table, sql, "EVL", False)

        ' With no matching evaluation rows the handler stops before running any update.
        If ds_table.Tables("EVL").Rows.Count = 0 Then

            MsgBox("ไม่มี DATA KPI ของพนักงานท่านนี้กรุณาตรวจสอบ!!!")
            TextBox4.Focus()
            Exit Sub

        End If


        Try
            ' `EVL` now holds evaluation rows, but each was selected by the same `personid`, so
            ' row 0 still gives the first person's id. The WHERE clause repeats the select's
            ' filters, so it touches exactly the rows just counted.
            ModulClass.cmdsqlStr = "  update    EVP_MainEvolutionBySeft" & _
                                    " set mev_evl = " & ds_table.Tables("EVL1").Rows(0).Item("personid") & _
                                    "  where personid  = " & ds_table.Tables("EVL").Rows(0).Item("personid") & _
                                     " and  mev_no = '" & Replace(TextBox3.Text, "'", "''") & _
                                     "' and yea_id =  " & MultiColumnCombo2.Value & _
                                     "  and mon_id  =  " & MultiColumnCombo1.Value & _
                                     " and set_id = " & MultiColumnCombo3.Value & ""


            cExecute.sqlStr = ModulClass.cmdsqlStr

            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
            ' On failure the error is shown and the success message is skipped.
            MsgBox("Error : " & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        ' The count comes from the earlier select, not from the update. For example, if three rows
        ' matched the year, month and set, the message reports 3.
        MsgBox("มี DATA KPI  " & ds_table.Tables("EVL").Rows.Count & "  ข้อของพนักงานท่านนี้ได้ย้ายไปผู้ประเมินใหม่เรียบร้อยแล้ว")


    End Sub


    ''' <summary>
    ''' TextBox6 picks the mode: "test" runs a sample attendance export, "QUAVITIX" imports warning
    ''' notes from Excel, and any other text does nothing.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        If TextBox6.Text = "test" Then

            ' The employee, month and year in this query are fixed, so this mode always exports
            ' the same sample.
            sql = "select * ,cast(timein as time) as TimeinT, cast(timeout as time) as timeoutT, OT_TotalTime   from " & _
                     "(SELECT A.personid, A.companyid, c.Shift_Name , B.workday, B.timein, " & _
          " B.timeout,B.Day_Memo, B.ShiftCode  " & _
          ", B.[TimeOut_Break] " & _
          "     ,B.[TimeIn_Break]" & _
          ",B.[Late_TimeIn] " & _
          "     ,B.[Late_TimeIn_Break] " & _
          "     ,B.[Beforce_TimeOut_Break] " & _
          "     ,B.[Beforce_TimeOut] " & _
          "     ,B.[Late_TimeIn_Cut] " & _
          "     ,B.[Beforce_TimeOut_Cut], D.OT_TotalTime  " & _
          " FROM pnt_person  A  " & _
          " left join   [TAM_TimeDay] B on A.personid = B.personid " & _
          " left join [TAM_Shift] C on B.ShiftCode = C.Shift_Code And A.CompanyID = C.ID_Company " & _
          "  left join [TAP_OTNormal] D on A.PersonID = D.personid and B.workday = D.OT_Date and D.Approve = 'A' " & _
          " where A.personid  =1 and month(Workday) =1 and year(Workday) = 2006)A Order by workday "


            Try
                ds_table.Tables("Export").Clear()
            Catch ex As Exception
            End Try

            da.GetDataset(ds_table, sql, "Export", False)

            Dim langName As String = Globalization.CultureInfo.CurrentCulture.Name


            ' Only a Thai current culture is switched. `th-TH` uses the Thai Buddhist calendar by
            ' default, so en-US formats the dates with Gregorian years during the export.
            If langName = "th-TH" Then
                System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
            End If

            GridEX1.DataSource = ds_table.Tables("Export")
            Dim frm As New frmExportProcess
            ' A copy is added because a `DataTable` can belong to only one `DataSet`, and the
            ' original stays in `ds_table`.
            frm.ds_.Tables.Add(ds_table.Tables("Export").Copy)
            frm.gdxExport = Me.GridEX1
            frm.gdxExport.RetrieveStructure()
            frm.ShowDialog()
            frm.Dispose()
            ' The culture name captured before the switch is restored after the dialog closes,
            ' whether or not it was changed.
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(langName)

        ElseIf TextBox6.Text = "QUAVITIX" Then
            Try

                ' Any failure here, such as the table already existing, is swallowed, so the
                ' import runs on every call. Each stored row has an identity key, a person id and
                ' one note column.
                ModulClass.cmdsqlStr = " CREATE TABLE EVP_Katacase(" & vbTab & _
                                            "Quavitix_id numeric(18, 0) IDENTITY(1,1) NOT NULL," & vbTab & _
                                            "Personid numeric(18, 0) NULL," & vbTab & _
                                            "star_bank_warn varchar(2500) NULL, " & _
                                            "CONSTRAINT PK_EVP_Katacase PRIMARY KEY CLUSTERED " & _
                                            "(" & vbTab & _
                                            "Quavitix_id ASC" & _
                                            ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                                            ") ON [PRIMARY]"
                cExecute.sqlStr = ModulClass.cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            GroupBox7.Visible = True

            GridEX1.ClearStructure()
            Try
                GridEX1.DropDowns(0).ClearStructure()
            Catch ex As Exception
            End Try

            Try
                ds.Dispose()
                ds.Tables("Export").Clear()
            Catch ex As Exception

            End Try

            OpenFileDialog1.InitialDirectory = "c:\"
            OpenFileDialog1.Filter = ""
            OpenFileDialog1.DefaultExt = ""
            ' Cancelling the file dialog leaves the form unchanged except for the cleared grid.
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Dim fsFile As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            Dim srFile As StreamReader = New StreamReader(fsFile, System.Text.Encoding.Default)

            Dim dtTxt As New DataTable


            ' The user confirms only after a file is chosen; answering No exits before anything is
            ' read.
            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' The form's `Name` ends up as the last four characters of the path, for example
            ' "xlsx" from "C:\data\warn.xlsx".
            Me.Name = OpenFileDialog1.FileName
            'change filename
            Me.Name = Me.Name.Substring(Me.Name.Length - 4, 4)

            Dim Excel03ConString As String = ""
            Dim ErrorString As New List(Of ListError)
            result = New DataSet
            ' `HDR=YES` makes the first sheet row the column names. The `{0}` placeholder is
            ' filled with the chosen path on the next line.
            Excel03ConString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
            Excel03ConString = String.Format(Excel03ConString, OpenFileDialog1.FileName)
            Dim excel_con As OleDb.OleDbConnection = New OleDb.OleDbConnection(Excel03ConString)
            Dim sheet1 As String = ""
            Try


                excel_con.Open()
                ' The first entry of the provider's table list is taken as the sheet to read; any
                ' other sheets are ignored.
                sheet1 = excel_con.GetSchema("Tables").Rows(0).Item("TABLE_NAME")
                excel_con.Close()
            Catch ex As Exception
                MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
                Exit Sub
            End Try

            ' The adapter is held as `Object`, so `Fill` is called late-bound.
            Dim oleAd As Object = New OleDb.OleDbDataAdapter("select * from [" & sheet1 & "]", excel_con)
            Dim myTable As New DataTable
            Try


                oleAd.Fill(myTable)
                result.Tables.Add(myTable)
            Catch ex As Exception
                MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
                Exit Sub
            End Try

            ' The imported sheet is shown in the grid before the database is written, so the user
            ' sees every row, including ones later skipped.
            GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()
            Dim inx As Integer
            For Each drCek As DataRow In result.Tables(0).Rows


                Dim midPerson As Long

                ' Column 0 must hold the person code. Only persons with `ResignStatus = 1` and
                ' `chkDeletePerson = 1` are matched.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(drCek.Item(0).ToString(), "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"

                Try
                    ds.Tables("Person").Clear()
                Catch ex As Exception

                End Try

                Try
                    da.GetDataset(ds, sql, "Person", False)
                    ' When no person matches, `Rows(0)` throws and `Continue For` silently skips
                    ' that sheet row.
                    midPerson = ds.Tables("Person").Rows(0).Item("personid")
                Catch ex As Exception
                    Continue For
                End Try


                sql = "select * from EVP_katacase where Personid = " & midPerson & "   "

                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception

                End Try

                daAmount.GetDataset(ds, sql, "Amount", False)

                ' This is an update-or-insert on person id. If several stored rows exist for the
                ' person, only the first gets column 1's text.
                If ds.Tables("Amount").Rows.Count <> 0 Then

                    dr = ds.Tables("Amount").Rows(0)
                    dr("star_bank_warn") = drCek.Item(1)

                    ' `EndCurrentEdit` commits any pending bound edit before `Update` sends the
                    ' row change through `daAmount`.
                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")
                Else

                    ' The new row leaves the identity key for the database to generate.
                    dr = ds.Tables("Amount").NewRow
                    dr.Item("PersonID") = midPerson
                    dr("star_bank_warn") = drCek.Item(1)

                    ds.Tables("Amount").Rows.Add(dr)
                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")

                End If


            Next
            ' This message appears after the loop even when some rows were skipped for unknown
            ' codes.
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
        End If

    End Sub


End Class
