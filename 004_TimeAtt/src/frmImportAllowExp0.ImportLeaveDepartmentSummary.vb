' Imports a per-person leave summary from an Excel workbook into EVP_Leave for one chosen month,
' year and round number, and passes the department summary export on to the sibling form. The
' import handler first tries to add four key columns to EVP_Leave and checks the three selections.
' It then reads the first sheet of the chosen workbook into result and shows it in GridEX1. For
' each sheet row it looks up the person by code and updates or inserts one Amount row. The shared
' class state ds, da, daAmount, sql, dr and chkcom is reused across rows, so each table is cleared
' before it is filled again.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Data.SqlClient
Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for the import preview; it stays hidden until the selection checks pass.
    ''' </summary>
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows the raw sheet rows; RetrieveStructure rebuilds its columns from each new workbook.
    ''' </summary>
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX

    ''' <summary>
    ''' Contents of the last workbook read; each import replaces it with a new DataSet whose only
    ''' table is the first sheet.
    ''' </summary>
    Dim result As DataSet


    ''' <summary>
    ''' Runs the whole import in order: schema setup, checks, file choice, confirmation, sheet read,
    ''' then one write per matching person row. Rows whose person is not found are skipped without
    ''' notice.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        cExecute = New connExecute("")
        Try
            ' Each ALTER has its own Try with the error ignored. A column that already exists
            ' fails on its own, and the remaining columns are still attempted.
            cmdsqlStr = " ALTER TABLE  EVP_Leave  Add personid   Numeric (18, 2)  NULL"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVP_Leave  Add mev_no   Numeric (18, 2)  NULL"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVP_Leave  Add yea_id   Numeric (18, 2)  NULL"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVP_Leave  Add mon_id   Numeric (18, 2)  NULL"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        ' All three selections are required because they become mev_no, yea_id and mon_id on
        ' inserted rows; the first empty one gets focus.
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
            Exit Sub
        ElseIf cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
            Exit Sub
        ElseIf Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
            Exit Sub
        End If

        GroupBox7.Visible = True

        ' Clearing the old grid and dropdown layout lets a workbook with different columns bind.
        ' DropDowns(0) throws when the grid has none, which the empty Catch absorbs.
        GridEX1.ClearStructure()
        Try
            GridEX1.DropDowns(0).ClearStructure()

        Catch ex As Exception

        End Try
        Try
            ' A missing Export table throws here and is ignored; ds is still used below for the
            ' Person, Amount and Casecus tables.
            ds.Dispose()
            ds.Tables("Export").Clear()
        Catch ex As Exception

        End Try


        ' An empty Filter and DefaultExt let any file be picked; the ACE provider below decides
        ' whether it can be read as Excel.
        OpenFileDialog1.InitialDirectory = "c:\"
        OpenFileDialog1.Filter = ""
        OpenFileDialog1.DefaultExt = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' The reader is closed at once, which also closes fs, so the workbook is not held open
        ' when OLE DB opens it later.
        Dim fs As New IO.FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
        Dim sr As New IO.StreamReader(fs, System.Text.Encoding.Default)
        sr.Close()

        Dim dt As New DataTable
        If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Me.Name becomes the last four characters of the path, e.g. C:\data\leave.xlsx gives
        ' xlsx.
        Me.Name = OpenFileDialog1.FileName
        Me.Name = Me.Name.Substring(Me.Name.Length - 4, 4)
        Dim strConn As String = ""
        Dim listError As New List(Of ListError)
        result = New DataSet()
        ' HDR=YES makes the first sheet row the column headers, so data starts on the second
        ' spreadsheet row and cells are read by position.
        strConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
        strConn = String.Format(strConn, OpenFileDialog1.FileName)

        Dim accessConn As New OleDbConnection(strConn)
        Dim accessSel As Object
        Dim _sheetName As String = ""
        Try
            accessConn.Open()
            ' The first entry in the provider's table list is taken as the sheet to read, and
            ' other sheets are ignored. Any failure here shows the message and stops the import.
            _sheetName = accessConn.GetSchema("Tables").Rows(0)("TABLE_NAME")
            accessConn.Close()
        Catch ex As Exception
            MsgBox("Error open excel : " + ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        ' The adapter opens and closes accessConn itself during Fill, so the connection can stay
        ' closed after the schema read.
        accessSel = New OleDbDataAdapter("select * from [" + _sheetName + "]", accessConn)

        Dim table As New DataTable
        Try
            accessSel.Fill(table)
            result.Tables.Add(table)
        Catch ex As Exception
            MsgBox("Error open excel : " + ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        GridEX1.DataSource = result.Tables(0)
        GridEX1.RetrieveStructure()
        Dim irow As Integer = 0
        Dim x As Long
        Dim pname As String
        Dim iyear, imonth As Double
        Dim aid As Double
        Dim rowid As Double
        For Each r As DataRow In result.Tables(0).Rows
            ' Column 0 must hold the PersonCode, and single quotes are doubled so a code like
            ' AB'12 is sent as AB''12. Only people with ResignStatus = 1 and chkDeletePerson = 1
            ' match.
            sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(r(0).ToString(), "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"


            Try
                ' Clearing first stops rows from an earlier person from piling up in Person; the
                ' Catch covers the first pass, when the table does not exist yet.
                ds.Tables("Person").Clear()
            Catch ex As Exception

            End Try
            da.GetDataset(ds, sql, "Person", False)
            ' An unknown or filtered-out code skips the row, and nothing is written for it.
            If ds.Tables("Person").Rows.Count = 0 Then
                Continue For

            Else
                x = ds.Tables("Person").Rows(0)("PersonID")
                iyear = cmbYear.Value
                imonth = ccmMonth.Value

            End If


            GetEVP_HtimeByVal(x, Txtno.Text, cmbYear.Value, ccmMonth.Value)

            Try
                ds.Tables("Amount").Clear()
            Catch ex As Exception

            End Try

            ' Amount is filled from the shared sql text as it stands after GetEVP_HtimeByVal,
            ' which receives the person, round, year and month. If a row comes back, the first one
            ' is edited; otherwise a new row is added.
            daAmount.GetDataset(ds, sql, "Amount", False)
            Try
                ' chkcom becomes BEL only when TN_Icom holds that code. With no row, Rows(0)
                ' throws, the Catch leaves chkcom unchanged, and the branch below uses its earlier
                ' value.
                sql = "SELECT icom FROM TN_Icom where   icom ='BEL' "

                Try
                    ds.Tables("Casecus").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Casecus", False)

                chkcom = ds.Tables("Casecus").Rows(0).Item("Icom")
            Catch ex As Exception

            End Try
            ' A process type of 91 or the BEL company selects the first branch; as written, both
            ' branches copy the same cells to the same columns.
            If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then
                If ds.Tables("Amount").Rows.Count <> 0 Then

                    ' Cells map by position: 1 late, 2 absentee, 3 sick, 4 errand, and 5 feeds
                    ' both lea_orther and lea_summer. From cell 6 on, Lea_n takes cell n+1, so
                    ' Lea_12 = r(13) and Lea_21 = r(22). The sheet therefore needs at least 23
                    ' columns, or the index throws.
                    dr = ds.Tables("Amount").Rows(0)
                    dr.Item("lea_late") = r(1)
                    dr.Item("lea_absentee") = r(2)
                    dr.Item("lea_sick") = r(3)
                    dr.Item("lea_errand") = r(4)
                    dr.Item("lea_orther") = r(5)
                    dr.Item("lea_summer") = r(5)


                    dr.Item("Lea_5") = r(6)
                    dr.Item("Lea_6") = r(7)
                    dr.Item("Lea_7") = r(8)
                    dr.Item("Lea_8") = r(9)
                    dr.Item("Lea_9") = r(10)
                    dr.Item("Lea_10") = r(11)
                    dr.Item("Lea_11") = r(12)
                    dr.Item("Lea_12") = r(13)
                    dr.Item("Lea_13") = r(14)
                    dr.Item("Lea_14") = r(15)
                    dr.Item("Lea_15") = r(16)
                    dr.Item("Lea_16") = r(17)
                    dr.Item("Lea_17") = r(18)
                    dr.Item("Lea_18") = r(19)
                    dr.Item("Lea_19") = r(20)
                    dr.Item("Lea_20") = r(21)
                    dr.Item("Lea_21") = r(22)
                    ' EndCurrentEdit commits any edit held by bound controls before Update sends
                    ' the changed Amount row to the database.
                    BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")

                Else
                    ' A new row also carries the keys that the update path leaves alone: PersonID
                    ' plus round, year and month from the selections.
                    dr = ds.Tables("Amount").NewRow
                    dr.Item("PersonID") = x

                    dr("mev_no") = Txtno.Text
                    dr("yea_id") = cmbYear.Value
                    dr("mon_id") = ccmMonth.Value
                    dr("lea_late") = r(1)
                    dr("lea_absentee") = r(2)
                    dr("lea_sick") = r(3)
                    dr("lea_errand") = r(4)
                    dr("lea_orther") = r(5)
                    dr("lea_summer") = r(5)

                    dr.Item("Lea_5") = r(6)
                    dr.Item("Lea_6") = r(7)
                    dr.Item("Lea_7") = r(8)
                    dr.Item("Lea_8") = r(9)
                    dr.Item("Lea_9") = r(10)
                    dr.Item("Lea_10") = r(11)
                    dr.Item("Lea_11") = r(12)
                    dr.Item("Lea_12") = r(13)
                    dr.Item("Lea_13") = r(14)
                    dr.Item("Lea_14") = r(15)
                    dr.Item("Lea_15") = r(16)
                    dr.Item("Lea_16") = r(17)
                    dr.Item("Lea_17") = r(18)
                    dr.Item("Lea_18") = r(19)
                    dr.Item("Lea_19") = r(20)
                    dr.Item("Lea_20") = r(21)
                    dr.Item("Lea_21") = r(22)


                    ' The row must be added to the table before Update, which only writes rows
                    ' that are added, modified or deleted.
                    ds.Tables("Amount").Rows.Add(dr)
                    BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")

                End If
            Else
                ' Same in-place update as the first branch.
                If ds.Tables("Amount").Rows.Count <> 0 Then

                    dr = ds.Tables("Amount").Rows(0)
                    dr.Item("lea_late") = r(1)
                    dr.Item("lea_absentee") = r(2)
                    dr.Item("lea_sick") = r(3)
                    dr.Item("lea_errand") = r(4)
                    dr.Item("lea_orther") = r(5)
                    dr.Item("lea_summer") = r(5)
                    dr.Item("Lea_5") = r(6)
                    dr.Item("Lea_6") = r(7)
                    dr.Item("Lea_7") = r(8)
                    dr.Item("Lea_8") = r(9)
                    dr.Item("Lea_9") = r(10)
                    dr.Item("Lea_10") = r(11)
                    dr.Item("Lea_11") = r(12)
                    dr.Item("Lea_12") = r(13)
                    dr.Item("Lea_13") = r(14)
                    dr.Item("Lea_14") = r(15)
                    dr.Item("Lea_15") = r(16)
                    dr.Item("Lea_16") = r(17)
                    dr.Item("Lea_17") = r(18)
                    dr.Item("Lea_18") = r(19)
                    dr.Item("Lea_19") = r(20)
                    dr.Item("Lea_20") = r(21)
                    dr.Item("Lea_21") = r(22)
                    BindingContext(ds, "Amount").EndCurrentEdit()

                    daAmount.Update(ds, "Amount")

                Else
                    ' Same insert as the first branch, keyed by person, round, year and month.
                    dr = ds.Tables("Amount").NewRow
                    dr.Item("PersonID") = x

                    dr("mev_no") = Txtno.Text
                    dr("yea_id") = cmbYear.Value
                    dr("mon_id") = ccmMonth.Value
                    dr("lea_late") = r(1)
                    dr("lea_absentee") = r(2)
                    dr("lea_sick") = r(3)
                    dr("lea_errand") = r(4)
                    dr("lea_orther") = r(5)
                    dr("lea_summer") = r(5)


                    dr.Item("Lea_5") = r(6)
                    dr.Item("Lea_6") = r(7)
                    dr.Item("Lea_7") = r(8)
                    dr.Item("Lea_8") = r(9)
                    dr.Item("Lea_9") = r(10)
                    dr.Item("Lea_10") = r(11)
                    dr.Item("Lea_11") = r(12)
                    dr.Item("Lea_12") = r(13)
                    dr.Item("Lea_13") = r(14)
                    dr.Item("Lea_14") = r(15)
                    dr.Item("Lea_15") = r(16)
                    dr.Item("Lea_16") = r(17)
                    dr.Item("Lea_17") = r(18)
                    dr.Item("Lea_18") = r(19)
                    dr.Item("Lea_19") = r(20)
                    dr.Item("Lea_20") = r(21)
                    dr.Item("Lea_21") = r(22)


                    ds.Tables("Amount").Rows.Add(dr)
                    BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")

                End If

            End If

        Next
        ' Shown after the loop however many rows matched, including none.
        MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")


    End Sub

    ''' <summary>
    ''' Applies the same three checks as the import before the export runs.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
            Exit Sub
        ElseIf cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
            Exit Sub
        ElseIf Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
            Exit Sub
        End If

        ExportExceldeparcrySum()

    End Sub



    ''' <summary>
    ''' Department grade summary for the chosen month, year and round. The sibling appraisal form
    ''' holds this export, so it runs there on the same three choices.
    ''' </summary>
    Sub ExportExceldeparcrySum()
        ' The sibling form is created but not shown here; its three selections are copied from
        ' this form before ExportExceldepar is called.
        Dim frm As New frmImportAllowExp
        frm.ccmMonth.Value = ccmMonth.Value
        frm.cmbYear.Value = cmbYear.Value
        frm.Txtno.Text = Txtno.Text
        frm.ExportExceldepar()
    End Sub
End Class
