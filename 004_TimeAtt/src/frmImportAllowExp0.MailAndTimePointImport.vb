' Handles three actions on the import form. It opens a send-mail dialog chosen by the company code
' in chkcom. It imports time-pigeon scores from the first sheet of an Excel file into the Amount
' table, one employee per row. It shows one employee's stored scores in a grid. The import and the
' lookup share the sql, ds, da and dr fields, and they use TextBox11 and TextBox12 to trade
' results with the FrmpersonMO picker, which gets this form through frm_Find.
Imports Janus.Windows.GridEX
Imports FileHelpers
Imports FormConfig
Imports System.IO
Imports System.IO.Ports
Imports System.Text.ASCIIEncoding

Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button6 As System.Windows.Forms.Button

    ''' <summary>
    ''' Each company code gets its own dialog class or a version of one with some controls hidden.
    ''' Codes that match no branch get FrmSendmailRB with all of its controls.
    ''' </summary>
    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        '--- PLC ---------------
        If chkcom = "PL" Then
            Dim FrmSend As New FrmSendmailPL
            FrmSend.StartPosition = FormStartPosition.CenterParent

            FrmSend.ShowDialog()
        ElseIf chkcom = "INK" Or chkcom = "PIGEON" Or chkcom = "TMF" Or chkcom = "AKE" Or chkcom = "CPL" Or chkcom = "AfterU" Then
            Dim FrmSend As New FrmSendmailNC
            ' AfterU returns early, so it skips both the Hos1 column step and the shared
            ' ShowDialog below.
            If chkcom = "AfterU" Then
                FrmSend.CheckBox4.Visible = False
                FrmSend.CheckBox5.Visible = False
                FrmSend.Button6.Visible = False
                FrmSend.TextBox2.Visible = False
                FrmSend.GroupBox5.Visible = False
                FrmSend.StartPosition = FormStartPosition.CenterParent
                FrmSend.ShowDialog()
                Return
            End If
            If chkcom = "AKE" Then
                FrmSend.CheckBox5.Visible = False

                'ฟิลด์เพิ่ม Hos1
                Try
                    ' Adds the Hos1 column to TN_Icom before the dialog opens. The empty Catch
                    ' ignores any failure, such as the column already existing from an earlier
                    ' click, and the dialog still opens.
                    cmdsqlStr = " ALTER TABLE  TN_Icom  Add Hos1 varchar (1000) NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            End If
            FrmSend.StartPosition = FormStartPosition.CenterParent
            FrmSend.ShowDialog()
        ElseIf chkcom = "F&N" Then
            'ฟิลด์เพิ่ม Hos1
            Try
                ' This is the same Hos1 step as for AKE, but here it runs before the F&N dialog is
                ' created.
                cmdsqlStr = " ALTER TABLE  TN_Icom  Add Hos1 varchar (1000) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Dim FrmSend As New FrmSendmailfnNC
            FrmSend.TextBox2.Visible = True
            FrmSend.Button6.Visible = True
            FrmSend.StartPosition = FormStartPosition.CenterParent
            FrmSend.ShowDialog()
        ElseIf chkcom = "kingstella" Then

        ElseIf chkcom = "PHL" Then
            Dim FrmSend As New FrmSendmailGARDEDEX
            FrmSend.CheckBox5.Visible = False
            FrmSend.CheckBox4.Visible = False
            FrmSend.StartPosition = FormStartPosition.CenterParent
            FrmSend.ShowDialog()
        ElseIf chkcom = "NC" Then
            Dim FrmSend As New FrmSendmailNC
            FrmSend.StartPosition = FormStartPosition.CenterParent
            FrmSend.ShowDialog()
        ElseIf chkcom = "SG" Then
            Dim FrmSend As New FrmSendmailRB
            FrmSend.CheckBox3.Visible = False
            FrmSend.CheckBox4.Visible = False
            FrmSend.CheckBox5.Visible = False
            FrmSend.StartPosition = FormStartPosition.CenterParent
            FrmSend.ShowDialog()
        Else
            Dim FrmSend As New FrmSendmailRB
            FrmSend.StartPosition = FormStartPosition.CenterParent
            FrmSend.ShowDialog()

        End If

    End Sub

    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        Dim PersonID As Int64

        GroupBox7.Visible = True
        ' Any old grid layout and data are cleared, with errors ignored, for example when there is
        ' no drop-down or no Export table yet.
        GridEX1.ClearStructure()
        Try
            CType(GridEX1.DropDowns(0), Janus.Windows.GridEX.GridEX).ClearStructure()
        Catch ex As Exception

        End Try
        Try
            ds.Dispose()
            ds.Tables("Export").Clear()

        Catch ex As Exception

        End Try

        OpenFileDialog1.InitialDirectory = "c:\"
        ' With an empty filter, the dialog lists every file type.
        OpenFileDialog1.Filter = ""
        OpenFileDialog1.DefaultExt = ""

        If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
        ' Opening with FileMode.Open raises an exception if the chosen file cannot be read.
        ' Closing the reader at once also closes the stream, so the file is free for the OLE DB
        ' connection.
        Dim file As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
        Dim sr As New StreamReader(file, System.Text.Encoding.Default)
        sr.Close()
        Dim dt As New DataTable

        If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The form's Name gets the last four characters of the path, so "C:\data\x.xlsx" gives
        ' "xlsx".
        Me.Name = OpenFileDialog1.FileName
        Me.Name = Me.Name.Substring(Me.Name.Length - 4, 4)

        Dim path As String = "", cn As OleDb.OleDbConnection, myData As Object
        Dim dt1 As DataTable

        Dim errorList As New List(Of ListError)

        result = New System.Data.DataSet

        ' HDR=YES makes the sheet's first row the column headers, so only the rows below it are
        ' imported.
        path = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
        path = String.Format(path, OpenFileDialog1.FileName)
        cn = New OleDb.OleDbConnection(path)
        Dim tblName = ""
        Try
            cn.Open()
            ' Only the first table in the provider's schema list is used, so data on any other
            ' sheet is not read.
            tblName = cn.GetSchema("Tables").Rows(0)("TABLE_NAME")
            cn.Close()
        Catch ex As Exception
            cn.Close()
            MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        ' The table name is wrapped in brackets because Excel sheet names such as Sheet1$ contain
        ' characters that need quoting.
        myData = New OleDb.OleDbDataAdapter("select * from [" & tblName & "]", cn)
        dt1 = New DataTable
        Try
            myData.Fill(dt1)
            result.Tables.Add(dt1)
        Catch ex As Exception
            MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        ' The grid shows the raw sheet. By position, column 0 is the full score, column 1 is the
        ' score earned and column 2 is the employee code.
        GridEX1.DataSource = result.Tables(0)
        GridEX1.RetrieveStructure()

        Dim TimePigeonPoint, Time As Integer

        ' Clearing TextBox12 makes the first duplicated code in this import always go through the
        ' picker.
        TextBox12.Text = ""
        For Each row As DataRow In result.Tables(0).Rows
            ' PersonID is reset for each row, so a row whose code matches no active employee stays
            ' 0 and is skipped below.
            PersonID = 0

            ' Quotes in the code are doubled so the SQL literal stays valid, e.g. O'Neil becomes
            ' 'O''Neil'. Only employees with ResignStatus 1 and chkDeletePerson 1 match.
            sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & row(2).ToString().Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
            Try
                ds.Tables("Person").Clear()
            Catch ex As Exception

            End Try
            da.GetDataset(ds, sql, "Person")
            If ds.Tables("Person").Rows.Count <> 0 Then

                dr = ds.Tables("Person").Rows(0)
                '------เช็คผู้ประเมินซ้ำ----------

                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & row(2).ToString().Replace("'", "''") & "' and ResignStatus  = 1 and chkDeletePerson=1   "
                Try
                    ds.Tables("Person").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person")
                If ds.Tables("Person").Rows.Count <> 0 Then
                    ' More than one person has this code. TextBox12 holds the last code sent
                    ' through the picker; a row whose code equals it takes the person chosen there
                    ' (TextBox11) without asking again.
                    If ds.Tables("Person").Rows.Count > 1 Then
                        If Trim(row(2)) <> Trim(TextBox12.Text) Then
                            MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                            Dim frmPerson As New FrmpersonMO
                            frmPerson.StartPosition = FormStartPosition.CenterScreen
                            frmPerson.Text = "เลือกผู้ถูกประเมิน"
                            frmPerson.frm_Find = Me
                            frmPerson.TextBox1.Text = CStr(row(2))
                            TextBox11.Text = ""
                            frmPerson.ShowDialog()
                            ' If the picker closes with nothing chosen, the whole import stops
                            ' here. Rows saved before this one stay saved, and no completion
                            ' message appears.
                            If TextBox11.Text = "" Then
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                Exit Sub
                            End If
                            TextBox12.Text = CStr(row(2))
                        End If
                        ' The person ID is read from TextBox11, which the picker set for this code.
                        PersonID = Val(TextBox11.Text)
                    Else
                        dr = ds.Tables("Person").Rows(0)
                        PersonID = ds.Tables("Person").Rows(0).Item("PersonID")
                    End If
                End If

            End If

            If PersonID = 0 Then
                Continue For
            End If
            ' This is called with the resolved ID. daAmount then loads the Amount table using
            ' whatever query the shared sql field holds at that point.
            Call GetEVP_timePigeon(PersonID)

            Try
                ds.Tables("Amount").Clear()
            Catch ex As Exception

            End Try
            daAmount.GetDataset(ds, sql, "Amount")

            ' Under process type 91 or company BEL nothing is written to Amount. This is the same
            ' condition that shows Button42 in GroupBox14_DoubleClick.
            If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then
            Else
                ' If Amount already has a row, the first one is overwritten with this sheet row's
                ' scores. Otherwise a new row is added. Either way the table is saved straight
                ' away, one employee at a time.
                If ds.Tables("Amount").Rows.Count <> 0 Then
                    dr = ds.Tables("Amount").Rows(0)
                    dr.Item("PersonID") = PersonID
                    dr.Item("TimePigeonPointFull") = row(0)
                    dr.Item("TimePigeonPoint") = row(1)

                    ' EndCurrentEdit commits any pending bound edit before Update writes the
                    ' changes to the database.
                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")
                Else
                    dr = ds.Tables("Amount").NewRow
                    dr.Item("PersonID") = PersonID
                    dr.Item("TimePigeonPointFull") = row(0)
                    dr.Item("TimePigeonPoint") = row(1)

                    ds.Tables("Amount").Rows.Add(dr)
                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")
                End If
            End If

        Next
        ' This message also shows when rows were skipped or, in 91/BEL mode, when nothing was
        ' written.
        MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")

    End Sub

    ''' <summary>
    ''' Looks up the single employee code typed in TextBox14 and shows that person's stored full and
    ''' earned scores. It uses the same active-employee filter and duplicate picker as the import.
    ''' </summary>
    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        Dim PersonID As Double
        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & TextBox14.Text.Replace("'", "''") & "' and ResignStatus  = 1 and chkDeletePerson=1   "
        Try
            ds.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        ' Lookup errors are ignored. The row count below then decides whether the code is reported
        ' as invalid.
        Try
            da.GetDataset(ds, sql, "Person")
        Catch ex As Exception

        End Try

        PersonID = 0
        If ds.Tables("Person").Rows.Count <> 0 Then
            If ds.Tables("Person").Rows.Count > 1 Then
                ' Once a duplicated code has been sent through the picker, a repeat search for the
                ' same code reuses the first matching row instead of asking again.
                If Trim(TextBox14.Text) <> Trim(TextBox12.Text) Then
                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                    Dim frmPerson As New FrmpersonMO
                    frmPerson.StartPosition = FormStartPosition.CenterScreen
                    frmPerson.Text = "เลือกผู้ถูกประเมิน"
                    frmPerson.frm_Find = Me
                    frmPerson.TextBox1.Text = TextBox14.Text
                    frmPerson.ShowDialog()
                    ' Val turns the code into a number, so a code like "0012" is stored in
                    ' TextBox12 as "12".
                    TextBox12.Text = Val(TextBox14.Text)
                    PersonID = Val(TextBox11.Text)
                Else
                    PersonID = ds.Tables("Person").Rows(0).Item("PersonID")
                End If
            Else
                PersonID = ds.Tables("Person").Rows(0).Item("PersonID")
            End If
        Else
            MsgBox("กรุณาตรวจสอบรหัสพนักงานนี้!!!")
            Exit Sub
        End If

        ' Joins the stored scores to the person record for this ID and labels the two score
        ' columns with the Thai aliases the grid shows as headers.
        sql = "SELECT         PNT_Person.PersonCode,  PNT_Person.FnameT,  PNT_Person.LnameT,   EVP_TIMEPIGEON.TimePigeonPointFull  as คะแนนเต็มtime , EVP_TIMEPIGEON.TimePigeonPoint as คะแนนได้Time FROM             EVP_TIMEPIGEON LEFT OUTER JOIN                      PNT_Person ON  EVP_TIMEPIGEON.PersonID =  PNT_Person.PersonID where EVP_TIMEPIGEON.PersonID = " & PersonID & "  "
        Try
            ds_table.Tables("Col4_5row").Clear()
        Catch ex As Exception

        End Try

        ' Errors are ignored here, so if the query fails GroupBox15 stays hidden and the grid
        ' keeps its old contents.
        Try
            da.GetDataset(ds_table, sql, "Col4_5row")
            GroupBox15.Visible = True
            GridEX2.DataSource = ds_table.Tables("Col4_5row")
            GridEX2.RetrieveStructure()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking GroupBox14 reveals the Excel import panel, and its caption names the
    ''' logged-in company. Button42 and getSetEvolution are used only under process type 91 or
    ''' company BEL.
    ''' </summary>
    Private Sub GroupBox14_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox14.DoubleClick
        GroupBox17.Visible = True
        GroupBox17.Text = "Import พนักงานประเมินExcel  ***หากกดSysn ข้อมูลจะเป็นของบริษัท = " & LoginTime.Company_Name & ""
        If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then
            Button42.Visible = True
            getSetEvolution()
        End If
    End Sub

End Class
