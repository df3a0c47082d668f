' Imports employee scores from the first worksheet of a spreadsheet chosen by the user and writes
' them to the database. Button13 and Button15 both turn the sheet into a DataTable and look up
' each employee code in PNT_Person. They then turn the score text into a number, where a "-04" or
' "-4" suffix adds a half. Button13 updates EVP_MainEvolution for the chosen year, month and
' number, while Button15 updates or inserts EVP_TIME_INKSummerall per person. Both use the form's
' shared ds, da and cExecute objects, reuse the "Person" table in ds on every row, and overwrite
' Me.Name with the file's last four characters.
Imports System.Data.SqlClient
Imports ClosedXML.Excel
Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Opens FormInktime as a modal dialog centred on this form and reads nothing back from it.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim f As New FormInktime
        f.StartPosition = FormStartPosition.CenterParent
        f.ShowDialog()

    End Sub

    ''' <summary>
    ''' Month, year and number together pick which EVP_MainEvolution records every row updates, so
    ''' each empty one is reported and focused before any file dialog opens.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
            Return
        End If
        If cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
            Return
        End If
        If Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
            Return
        End If


        OpenFileDialog1.InitialDirectory = "c:\"
        OpenFileDialog1.Filter = ""
        OpenFileDialog1.DefaultExt = ""

        If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub

        Dim dt As New DataTable
        ' The confirmation comes after the file is picked, so answering No leaves the database
        ' untouched.
        If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Return
        End If

        ' Me.Name ends up as the last four characters of the path, for example "xlsx" for
        ' "C:\data\scores.xlsx".
        Me.Name = OpenFileDialog1.FileName
        Me.Name = Me.Name.Substring(Me.Name.Length - 4, 4)
        Dim Datasrc As String = ""

        result = New DataSet
        Dim sql As String = ""
        Dim firstRow = True

        ' The first row's cell texts become the column names, so repeated header text makes
        ' Columns.Add throw. Each later row reads only as many cells as there are headers and
        ' stores each cell at its column number minus one, so column A goes to index 0.
        Using workBook = New XLWorkbook(OpenFileDialog1.FileName)
            Dim worksheet = workBook.Worksheet(1)

            For Each row As IXLRow In worksheet.Rows()
                If firstRow Then
                    For Each cell As IXLCell In row.Cells()
                        dt.Columns.Add(cell.Value.ToString())
                    Next
                    firstRow = False
                Else
                    dt.Rows.Add()
                    Dim i = 0

                    For Each seet As IXLCell In row.Cells(1, dt.Columns.Count)
                        dt.Rows(dt.Rows.Count - 1)(seet.Address.ColumnNumber - 1) = seet.Value.ToString()
                        i += 1
                    Next
                End If
            Next
        End Using
        ' result ends up holding only the table just read; column 0 is taken as the employee code
        ' and column 1 as the score.
        result = New DataSet
        result.Tables.Add(dt)


        Dim summerall As Double = 0
        Dim dot As Double = 0


        Dim sumall As Double
        For Each dr As DataRow In result.Tables(0).Rows

            ' Stays 0 when no active, non-deleted person has the code, and the row is then
            ' skipped.
            Dim PersonID As Long = 0
            Dim Str() As String = Nothing
            ' Single quotes in the code are doubled so the value stays one SQL string literal.
            sql = "select " _
           & "PersonID,PersonCode " _
           & "from PNT_Person " _
           & "where PersonCode='" & dr(0).ToString().Replace("'", "''") & "' " _
           & " and ResignStatus  = 1 and chkDeletePerson=1"

            Try
                ' On the first row the "Person" table does not exist yet, so the indexer returns
                ' Nothing and the exception is swallowed. On later rows, clearing drops the
                ' previous employee's match so Rows(0) belongs to this row.
                ds.Tables("Person").Clear()

            Catch eEx As Exception

            End Try

            Try
                ' A failed lookup ends the whole import at once, unlike an unknown code, which
                ' only skips its row.
                da.GetDataset(ds, sql, "Person", False)
                If ds.Tables("Person").Rows.Count <> 0 Then
                    PersonID = CType(ds.Tables("Person").Rows(0)("PersonID"), Long)

                End If

            Catch ex As Exception
                MsgBox("ไม่มีรหัสพนักงาน")
                Exit Sub
            End Try
            If PersonID = 0 Then
                MsgBox("ไม่มีรหัสพนักงาน " & dr(0).ToString())
                Continue For
            End If
            Try
                ' "12-04" splits into "12" and "04". A score without a dash gives one part and no
                ' fraction.
                Str = Split((dr(1)), "-")

            Catch ex As Exception
                MsgBox("ไม่มีข้อมูล หรือท่านไม่ได้ลบข้อมูลส่วนล่างในไฟล์ Excel")
                Exit Sub
            End Try

            ' The whole part must be numeric.
            If Not Double.TryParse(Str(0), summerall) Then
                MsgBox("ไม่มีข้อมูล หรือท่านไม่ได้ลบข้อมูลส่วนล่างในไฟล์ Excel")
                Exit Sub
            End If


            ' TryParse has already reset summerall for this row, so nothing carries over from the
            ' last row. Traced: "12-04" and "12-4" give 12.5, while "12-00", "12-02" and "12" give
            ' 12.
            If Str.Length > 1 AndAlso Str(1) <> "00" Then
                If Str(1) = "04" Then
                    dot = 0.5
                    summerall += dot
                End If
                If Str(1) = "4" Then
                    dot = 0.5
                    summerall += dot
                End If

            End If

            ' A row's failure ends the import, so the closing message appears only when no write
            ' failed.
            Try
                ' Every row uses the same year, number and month and differs only in PersonID.
                ' CLng throws on non-numeric text in Txtno, and the catch below then ends the
                ' import. If no record matches, the update changes nothing and no message is
                ' shown.
                sql = "Update  EVP_MainEvolution set summerAll = " _
                & summerall _
                & "     where " _
                & "yea_id = " _
                & cmbYear.Value _
                & " and  mev_no = " _
                & CLng(Txtno.Text) _
                & "  and mon_id = " _
                & ccmMonth.Value _
                & "   and Personid = " _
                & PersonID _
                & "   "
                ' Each row gets its own connection, transaction and commit, so rows written before
                ' a failing row stay saved.
                cExecute.sqlStr = sql
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

        Next
        ' This message also appears when rows were skipped for unknown codes.
        MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")

    End Sub

    ''' <summary>
    ''' Reads, looks up and parses the sheet the same way as Button13 but needs no month, year or
    ''' number. It keys EVP_TIME_INKSummerall on PersonID alone.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        OpenFileDialog1.InitialDirectory = "c:\"
        OpenFileDialog1.Filter = ""
        OpenFileDialog1.DefaultExt = ""

        If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
        Dim dt As New DataTable
        If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Return
        End If
        Me.Name = OpenFileDialog1.FileName
        Me.Name = Me.Name.Substring(Me.Name.Length - 4, 4)
        Dim Datasrc As String = ""

        result = New DataSet
        Dim sql As String = ""

        Dim firstRow = True

        Using workBook = New XLWorkbook(OpenFileDialog1.FileName)
            Dim worksheet = workBook.Worksheet(1)

            For Each row As IXLRow In worksheet.Rows()
                If firstRow Then
                    For Each cell As IXLCell In row.Cells()
                        dt.Columns.Add(cell.Value.ToString())
                    Next
                    firstRow = False
                Else
                    dt.Rows.Add()
                    Dim i = 0

                    For Each seet As IXLCell In row.Cells(1, dt.Columns.Count)
                        dt.Rows(dt.Rows.Count - 1)(seet.Address.ColumnNumber - 1) = seet.Value.ToString()
                        i += 1
                    Next
                End If
            Next
        End Using
        result = New DataSet
        result.Tables.Add(dt)


        Dim summerall As Double = 0
        Dim dot As Double = 0

        Dim sumall As Double
        For Each dr As DataRow In result.Tables(0).Rows

            Dim PersonID As Long = 0
            Dim Str() As String = Nothing
            sql = "select " _
           & "PersonID,PersonCode " _
           & "from PNT_Person " _
           & "where PersonCode='" & dr(0).ToString().Replace("'", "''") & "' " _
           & " and ResignStatus  = 1 and chkDeletePerson=1"

            Try
                ds.Tables("Person").Clear()

            Catch eEx As Exception

            End Try

            Try
                da.GetDataset(ds, sql, "Person", False)
                If ds.Tables("Person").Rows.Count <> 0 Then
                    PersonID = CType(ds.Tables("Person").Rows(0)("PersonID"), Long)

                End If

            Catch ex As Exception
                MsgBox("ไม่มีรหัสพนักงาน")
                Exit Sub
            End Try
            If PersonID = 0 Then
                MsgBox("ไม่มีรหัสพนักงาน " & dr(0).ToString())
                Continue For
            End If
            Try
                Str = Split((dr(1)), "-")

            Catch ex As Exception
                MsgBox("ไม่มีข้อมูล หรือท่านไม่ได้ลบข้อมูลส่วนล่างในไฟล์ Excel")
                Exit Sub
            End Try

            If Not Double.TryParse(Str(0), summerall) Then
                MsgBox("ไม่มีข้อมูล หรือท่านไม่ได้ลบข้อมูลส่วนล่างในไฟล์ Excel")
                Exit Sub
            End If


            If Str.Length > 1 AndAlso Str(1) <> "00" Then
                If Str(1) = "04" Then
                    dot = 0.5
                    summerall += dot
                End If
                If Str(1) = "4" Then
                    dot = 0.5
                    summerall += dot
                End If

            End If

            ' Fetches this employee's existing rows to decide between updating and inserting.
            sql = "select " _
                    & "* " _
                    & "from EVP_TIME_INKSummerall " _
                    & "where PersonID =" & PersonID & "" _
                    & ""

            Try
                ' As with "Person", clearing fails silently on the first pass and otherwise
                ' removes the previous employee's rows.
                ds.Tables("EVP_TIME_INKSummerall").Clear()
            Catch ex As Exception
            End Try
            Try
                da.GetDataset(ds, sql, "EVP_TIME_INKSummerall", False)


                ' Only exactly one existing row leads to an update. Zero rows, or two or more,
                ' lead to an insert, so an employee who already has two rows gets a third.
                If ds.Tables("EVP_TIME_INKSummerall").Rows.Count = 1 Then

                    Try
                        sql = "Update  EVP_TIME_INKSummerall set SummerAll = " _
                        & summerall _
                        & "     where " _
                        & " Personid = " _
                        & PersonID _
                        & "   "
                        cExecute.sqlStr = sql
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try
                Else
                    ' The insert is executed without the Transaction and Commit calls that the
                    ' update path makes.
                    cmdsqlStr = "insert into EVP_TIME_INKSummerall (" _
                    & "SummerAll,Personid" _
                    & ")  " _
                    & "Values(" _
                    & summerall _
                    & "," & PersonID & ") "

                    Try

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()

                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try


                End If

            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        Next


        ' Reached only when no lookup, parse or write ended the import early.
        MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
    End Sub

End Class
