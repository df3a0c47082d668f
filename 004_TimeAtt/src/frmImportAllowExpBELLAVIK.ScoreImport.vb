' Imports evaluation scores for the chosen month, year and number from a comma-separated text file
' (Button13) or from the first sheet of an Excel workbook (Button14). Both handlers turn each
' row's person code, evaluator code and set code into IDs through lookups that refill named tables
' in the shared ds. They then call GetEVP_Header_SetEvolutionseftSUS4 to place the matching score
' query in sql, and that query loads the Amount table through daAmount. The row is updated when
' one is found and added when none is, and it is written back before the next row is read. Rows
' whose person code matches no person are skipped.
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class frmImportAllowExpBELLAVIK
    Inherits System.Windows.Forms.Form

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Txtno As System.Windows.Forms.TextBox
    Friend WithEvents cmbYear As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents ccmMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX

    ''' <summary>
    ''' Holds the sheet read by Button14. It is rebuilt on each import, and its only table feeds
    ''' GridEX1.
    ''' </summary>
    Dim result As DataSet
    ''' <summary>
    ''' Serves only the Person, setid and Person5 lookups into ds.
    ''' </summary>
    Dim da As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' Loads the Amount table and writes its changes back through Update; da never touches Amount.
    ''' </summary>
    Dim daAmount As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' Shared by both handlers. Person, setid, Person5 and Amount are refilled by name for each
    ''' imported row, so their contents belong to the row in progress.
    ''' </summary>
    Dim ds As New DataSet
    Dim ds_table As New DataSet
    ''' <summary>
    ''' Reused as the current row. Each pass ends with it pointing at the Amount row that was saved.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' Holds the last query built. The Amount fetch reads it right after
    ''' GetEVP_Header_SetEvolutionseftSUS4 fills it, so no other query may be built between the two.
    ''' </summary>
    Public sql As String
    Public StrToHeadFile As String

    ''' <summary>
    ''' Imports a CSV file line by line. Each line needs at least 12 fields: person code, evaluator
    ''' code, set code, score code, then eight score columns in the order assigned below. A shorter
    ''' line raises an error that ends the import.
    ''' </summary>
    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click



        Dim data() As String
        ' Month, year and number are checked first because every saved row is keyed by them. An
        ' empty one returns focus to its control before any file is opened.
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
            Exit Sub
        End If
        If cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
            Exit Sub
        End If
        If Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
            Exit Sub
        End If
        Dim set_id As Double, PersonID, PersonID2 As Long, evl As Double
        OpenFileDialog1.InitialDirectory = "c:\"

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then


            Dim fs As New System.IO.FileStream(OpenFileDialog1.FileName, IO.FileMode.Open, IO.FileAccess.Read)
            Dim sr As System.IO.StreamReader
            ' Text is decoded with Encoding.Default, the system code page, unless the file starts
            ' with a byte order mark.
            sr = New System.IO.StreamReader(fs, System.Text.Encoding.Default)
            Try
                ' Answering No skips the loop, and Finally still closes the reader and the stream.
                If MsgBox("ต้องการนำข้อมูลเข้าระบบ ?", vbYesNo, "") = vbYes Then

                    ' Peek returns -1 only at the end of the stream, so the loop runs once per
                    ' remaining line.
                    While sr.Peek > -1

                        ' The split has no quote handling, so a comma inside a field moves every
                        ' later value one column to the right.
                        data = sr.ReadLine().Split(",".ToCharArray)

                        ' Replace doubles each apostrophe, so a code such as A'1 is sent as 'A''1'
                        ' and still matches. The company filter limits matches to the logged-in
                        ' company.
                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(data(0), "'", "''") & "' and CompanyID='" & LoginTime.ID_Company & "'"
                        ' On the first pass ds has no Person table yet, so Tables returns Nothing
                        ' and Clear throws. The empty Catch lets GetDataset create the table
                        ' instead, and the other lookups use the same pattern.
                        Try
                            ds.Tables("Person").Clear()
                        Catch ex As Exception
                        End Try
                        da.GetDataset(ds, sql, "Person", False)

                        If ds.Tables("Person").Rows.Count <> 0 Then
                            dr = ds.Tables("Person").Rows(0)
                            PersonID = ds.Tables("Person").Rows(0)("PersonID")

                            ' Only sets whose chk_close is null are matched. A closed or unknown
                            ' set code leaves set_id at 0, and that 0 is saved into new rows.
                            sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(data(2), "'", "''") & "' and chk_close is null "
                            Try
                                ds.Tables("setid").Clear()
                            Catch ex As Exception
                            End Try
                            da.GetDataset(ds, sql, "setid", False)
                            If ds.Tables("setid").Rows.Count <> 0 Then
                                set_id = ds.Tables("setid").Rows(0)("set_id")
                            Else
                                set_id = 0
                            End If
                            ' data(1) is the evaluator's person code, looked up with the same
                            ' company filter; when it is not found, 0 is stored as mev_evl.
                            sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(data(1), "'", "''") & "' and CompanyID='" & LoginTime.ID_Company & "'"
                            Try
                                ds.Tables("Person5").Clear()
                            Catch ex As Exception
                            End Try
                            da.GetDataset(ds, sql, "Person5", False)
                            If ds.Tables("Person5").Rows.Count <> 0 Then
                                PersonID2 = ds.Tables("Person5").Rows(0)("PersonID")
                            Else
                                PersonID2 = 0
                            End If


                            ' Txtno.Text and the combo values are converted to Double by the
                            ' parameter types, so a non-numeric number raises an error that the
                            ' outer Catch reports.
                            GetEVP_Header_SetEvolutionseftSUS4(set_id, PersonID, Txtno.Text, cmbYear.Value, ccmMonth.Value, PersonID2, data(3))
                        Else
                            ' An unknown person code skips the line without saving or reporting
                            ' it.
                            Continue While
                        End If
                        Try
                            ds.Tables("Amount").Clear()
                        Catch ex As Exception
                        End Try
                        ' sql now holds the score query, so Amount holds the stored row for this
                        ' person, set, evaluator, period, number and score code, or no row.
                        daAmount.GetDataset(ds, sql, "Amount", False)
                        ' When a row is found, only the descriptive and score columns are
                        ' overwritten; the keys and approval flags keep their stored values.
                        If ds.Tables("Amount").Rows.Count <> 0 Then
                            dr = ds.Tables("Amount").Rows(0)
                            dr("mev_code") = data(3)

                            dr("headname") = data(4)
                            dr("hes_point") = data(5)
                            dr("hes_weigth") = data(6)
                            dr("hev_Target") = data(7)
                            dr("mev_sumpoint") = data(8)
                            dr("Mev_remark") = data(9)
                            dr("Tarmemo") = data(10)
                            dr("Ckmemo") = data(11)


                            ' EndCurrentEdit commits any edit pending through the form's binding
                            ' before Update sends the changed row to the database.
                            Me.BindingContext(ds, "Amount").EndCurrentEdit()
                            daAmount.Update(ds, "Amount")
                        Else
                            ' For a new row, the keys come from the form and the lookups, and both
                            ' approval flags start at 0.
                            dr = ds.Tables("Amount").NewRow()
                            dr("PersonID") = PersonID
                            dr("mev_no") = Txtno.Text
                            dr("yea_id") = cmbYear.Value
                            dr("mon_id") = ccmMonth.Value
                            dr("ID_Company") = LoginTime.ID_Company
                            dr("mev_ceoapprove") = 0
                            dr("mev_managerapprove") = 0
                            dr("Set_id") = set_id
                            dr("mev_evl") = PersonID2
                            dr("mev_code") = data(3)
                            dr("headname") = data(4)
                            dr("hes_point") = data(5)
                            dr("hes_weigth") = data(6)
                            dr("hev_Target") = data(7)
                            dr("mev_sumpoint") = data(8)
                            dr("Mev_remark") = data(9)
                            dr("Tarmemo") = data(10)
                            dr("Ckmemo") = data(11)

                            ds.Tables("Amount").Rows.Add(dr)

                            Me.BindingContext(ds, "Amount").EndCurrentEdit()
                            daAmount.Update(ds, "Amount")
                        End If

                    End While

                    ' Shown only when the loop reaches the end of the file without an error.
                    MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
                End If

            Catch ex As Exception
                ' Because the loop sits inside this Try, the first failure ends the import. Lines
                ' already saved stay saved, and the message names the failing line's first three
                ' fields.
                MessageBox.Show("ไม่สามารถบันทึกได้   " + data(0) + "   " + data(1) + "   " + data(2) + "", "ผลการทำงาน")
            Finally
                sr.Close()
                fs.Close()
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Imports the first sheet of an Excel workbook, shows it in GridEX1, and saves each row using
    ''' the same column positions as the CSV import. When LoginTime.TypeProcess is 91, five more
    ''' columns are saved as well.
    ''' </summary>
    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles Button14.Click


        Dim set_id As Double, PersonID, PersonID2 As Long, evl As Double
        Dim myConn As OleDbConnection
        Dim daNew As Object
        Dim ds1 As DataTable
        Dim dtNew As DataTable
        Dim data As String() 'Declare a array 

        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
            Exit Sub
        End If
        If cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
            Exit Sub
        End If
        If Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
            Exit Sub
        End If

        ' The preview grid is cleared and shown before the file is chosen, so a cancelled dialog
        ' leaves it visible and empty.
        GroupBox7.Visible = True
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
        OpenFileDialog1.Filter = ""
        OpenFileDialog1.DefaultExt = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' The file is only opened and closed here, so a file that cannot be read fails before the
        ' question; the rows are read through the ACE provider below.
        Dim fs As New System.IO.FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        fs.Close()
        dtNew = New DataTable()
        If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่ !!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Me.Name = OpenFileDialog1.FileName
        ' Keeps only the last four characters of the path; for example, score.xlsx gives xlsx.
        Me.Name = Me.Name.Substring(Me.Name.Length - 4, 4)
        Dim ConStr As String = ""

        Dim ListError As New List(Of ListError)

        result = New DataSet()
        ' HDR=YES makes the first sheet row the column headers, so values are read by position
        ' from the second row on.
        ConStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"

        ConStr = String.Format(ConStr, OpenFileDialog1.FileName)
        myConn = New System.Data.OleDb.OleDbConnection(ConStr)
        Dim TableName As String = ""
        Try
            myConn.Open()
            ' Only the first entry in the provider's table list is imported, and any other sheet
            ' in the workbook is ignored.
            TableName = myConn.GetSchema("Tables").Rows(0)("TABLE_NAME")
            myConn.Close()

        Catch eerr As Exception

            MsgBox("Error open excel : " & eerr.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        ' The connection is closed again here, and Fill opens and closes it itself.
        daNew = New OleDbDataAdapter("select * from [" & TableName & "]", myConn)
        ds1 = New DataTable()
        Try
            daNew.Fill(ds1)
            result.Tables.Add(ds1)

        Catch ex As Exception

            MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        ' RetrieveStructure builds the grid's columns from the sheet's headers, so the grid shows
        ' the rows about to be imported.
        Me.GridEX1.DataSource = result.Tables(0)
        Me.GridEX1.RetrieveStructure()
        Dim num As Integer = 0
        For Each xlsRow As DataRow In result.Tables(0).Rows
            ' The Excel path matches on the company and also on ResignStatus and chkDeletePerson,
            ' unlike the CSV path.
            sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(xlsRow(0).ToString(), "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1 and CompanyID='" & LoginTime.ID_Company & "'"
            Try
                ds.Tables("Person").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "Person", False)

            If ds.Tables("Person").Rows.Count <> 0 Then
                dr = ds.Tables("Person").Rows(0)
                PersonID = ds.Tables("Person").Rows(0)("PersonID")

                ' Unlike the CSV path, closed sets are not excluded here.
                sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(xlsRow(2).ToString(), "'", "''") & "' "
                Try
                    ds.Tables("setid").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "setid", False)
                If ds.Tables("setid").Rows.Count <> 0 Then
                    set_id = ds.Tables("setid").Rows(0)("set_id")
                Else
                    set_id = 0
                End If
                ' This evaluator lookup adds the status filters but no company filter, so an
                ' evaluator code can match a person in any company.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(xlsRow(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                Try
                    ds.Tables("Person5").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Person5", False)
                If ds.Tables("Person5").Rows.Count <> 0 Then
                    PersonID2 = ds.Tables("Person5").Rows(0)("PersonID")
                Else
                    PersonID2 = 0
                End If


                ' xlsRow(3) is passed as the score code. An empty cell is DBNull, and its
                ' conversion to String throws.
                GetEVP_Header_SetEvolutionseftSUS4(set_id, PersonID, Txtno.Text, cmbYear.Value, ccmMonth.Value, PersonID2, xlsRow(3))
            Else
                Continue For
            End If
            ' Nothing in this loop catches a failed lookup or save, so an error stops the import
            ' with earlier rows already written.
            Try
                ds.Tables("Amount").Clear()
            Catch ex As Exception
            End Try
            daAmount.GetDataset(ds, sql, "Amount", False)
            ' TypeProcess 91 also writes ex5, ve4, me3, be2 and un1 from positions 12 to 16. A
            ' sheet with fewer than 17 columns then fails on the first matched row.
            If LoginTime.TypeProcess = 91 Then
                If ds.Tables("Amount").Rows.Count <> 0 Then
                    dr = ds.Tables("Amount").Rows(0)
                    dr("mev_code") = xlsRow(3)
                    dr("headname") = xlsRow(4)
                    dr("hes_point") = xlsRow(5)
                    dr("hes_weigth") = xlsRow(6)
                    dr("hev_Target") = xlsRow(7)
                    dr("mev_sumpoint") = xlsRow(8)
                    dr("Mev_remark") = xlsRow(9)
                    dr("Tarmemo") = xlsRow(10)
                    dr("Ckmemo") = xlsRow(11)
                    dr("ex5") = xlsRow(12)
                    dr("ve4") = xlsRow(13)
                    dr("me3") = xlsRow(14)
                    dr("be2") = xlsRow(15)
                    dr("un1") = xlsRow(16)
                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")
                Else
                    dr = ds.Tables("Amount").NewRow()
                    dr("PersonID") = PersonID
                    dr("mev_no") = Txtno.Text
                    dr("yea_id") = cmbYear.Value
                    dr("mon_id") = ccmMonth.Value
                    dr("ID_Company") = LoginTime.ID_Company
                    dr("mev_ceoapprove") = 0
                    dr("mev_managerapprove") = 0
                    dr("Set_id") = set_id
                    dr("mev_evl") = PersonID2
                    dr("mev_code") = xlsRow(3)
                    dr("headname") = xlsRow(4)
                    ' For new rows only, a non-null hes_point is saved as trimmed text, so a cell
                    ' read as ' 4 ' is stored as '4'. DBNull is passed through so the column stays
                    ' null.
                    dr("hes_point") = If(IsDBNull(xlsRow(5)), xlsRow(5), Trim(xlsRow(5).ToString()))
                    dr("hes_weigth") = xlsRow(6)
                    dr("hev_Target") = xlsRow(7)
                    dr("mev_sumpoint") = xlsRow(8)
                    dr("Mev_remark") = xlsRow(9)
                    dr("Tarmemo") = xlsRow(10)
                    dr("Ckmemo") = xlsRow(11)
                    dr("ex5") = xlsRow(12)
                    dr("ve4") = xlsRow(13)
                    dr("me3") = xlsRow(14)
                    dr("be2") = xlsRow(15)
                    dr("un1") = xlsRow(16)

                    ds.Tables("Amount").Rows.Add(dr)

                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")
                End If
            Else


                ' Any other TypeProcess writes the same positions 3 to 11 as the CSV import.
                If ds.Tables("Amount").Rows.Count <> 0 Then
                    dr = ds.Tables("Amount").Rows(0)
                    dr("mev_code") = xlsRow(3)

                    dr("headname") = xlsRow(4)
                    dr("hes_point") = xlsRow(5)
                    dr("hes_weigth") = xlsRow(6)
                    dr("hev_Target") = xlsRow(7)
                    dr("mev_sumpoint") = xlsRow(8)
                    dr("Mev_remark") = xlsRow(9)
                    dr("Tarmemo") = xlsRow(10)
                    dr("Ckmemo") = xlsRow(11)

                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")
                Else
                    dr = ds.Tables("Amount").NewRow()
                    dr("PersonID") = PersonID
                    dr("mev_no") = Txtno.Text
                    dr("yea_id") = cmbYear.Value
                    dr("mon_id") = ccmMonth.Value
                    dr("ID_Company") = LoginTime.ID_Company
                    dr("mev_ceoapprove") = 0
                    dr("mev_managerapprove") = 0
                    dr("Set_id") = set_id
                    dr("mev_evl") = PersonID2
                    dr("mev_code") = xlsRow(3)
                    dr("headname") = xlsRow(4)
                    dr("hes_point") = xlsRow(5)
                    dr("hes_weigth") = xlsRow(6)
                    dr("hev_Target") = xlsRow(7)
                    dr("mev_sumpoint") = xlsRow(8)
                    dr("Mev_remark") = xlsRow(9)
                    dr("Tarmemo") = xlsRow(10)
                    dr("Ckmemo") = xlsRow(11)

                    ds.Tables("Amount").Rows.Add(dr)

                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")
                End If
            End If

        Next
        ' Shown after the last row, even when every row was skipped.
        MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
    End Sub

    ''' <summary>Like its siblings in FrmSavepath, these only build the lookup into sql; the caller reads it.</summary>
    Public Function GetEVP_Header_SetEvolutionseftSUS4(ByVal _setID As Double, ByVal _PersonID As Double, ByVal mev_no As Double, ByVal yea_id As Double, ByVal mon_id As Double, ByVal _Evl_id As Double, ByVal lcode As String) As DataTable
        ' Numbers are joined in their default text form, while mev_no and Mev_code are compared as
        ' quoted text. For example, set 5, person 40 and number 12 give set_id = 5, personid = 40
        ' and mev_no = '12'. The function itself returns Nothing.
        sql = "SELECT  *" _
            & " FROM         EVP_MainEvolutionBySeftSUS4 where EVP_MainEvolutionBySeftSUS4.set_id = " & _setID & " " _
            & " and EVP_MainEvolutionBySeftSUS4.personid =  " & _PersonID & " and EVP_MainEvolutionBySeftSUS4.mon_id = " & mon_id & "" _
            & " and EVP_MainEvolutionBySeftSUS4.yea_id = " & yea_id & " and " _
            & " EVP_MainEvolutionBySeftSUS4.mev_evl = " & _Evl_id & "  and EVP_MainEvolutionBySeftSUS4.mev_no = '" & mev_no & "'and Mev_code  = '" & Replace(lcode, "'", "''") & "' "
    End Function
End Class
