' Imports an Excel worksheet of evaluation scores into the database for the month, year and number
' chosen on the form. Button6_Click reads the first sheet through the ACE OLE DB provider and
' shows it in GridEX1. For each row it resolves the codes in columns 0 and 1 to PersonIDs and the
' set code in column 2 to a set_id, asking the user through FrmpersonMO when a code matches
' several people. It then calls GetEVP_Header_SetEvolutionseftMA, which only writes a query into
' the shared sql field, and runs that query through daAmount to update the matching row or insert
' a new one. Each Get function here works the same way: it builds SQL text into sql and returns no
' table.
Imports System.Math
Imports System.IO
Imports System.Data
Imports FileHelpers
Imports System.Data.OleDb
Imports Janus.Windows.GridEX
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.DateAndTime

Partial Public Class FrmSavepath
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    ''' <summary>
    ''' Picks the workbook to import; its FileName also feeds the OLE DB connection string.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Holds the PersonID chosen in FrmpersonMO; the handler clears it before showing the picker
    ''' and reads it after the dialog closes.
    ''' </summary>
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Remembers the column 0 code last resolved through the picker, so repeated rows with that
    ''' code reuse personid.
    ''' </summary>
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Same role as TextBox12, but for the column 1 code and EvlID.
    ''' </summary>
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Fills and saves the "Amount" table with whatever query is in sql when the row is written.
    ''' </summary>
    Dim daAmount As New Mydata(ModulClass.adoConn, "", "")

    ''' <summary>
    ''' Rebuilt on each import; holds the single sheet table read from the workbook.
    ''' </summary>
    Dim result As DataSet

    ''' <summary>
    ''' Row shared between the person lookup and the Amount update or insert; each use reassigns it.
    ''' </summary>
    Dim dr As DataRow


    ''' <summary>
    ''' All three inputs are checked in order, and only the first empty one gets the message and
    ''' focus.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
        ElseIf cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
        ElseIf Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
        Else
            GroupBox7.Visible = True
            ' Errors from clearing structures that don't exist yet, such as a missing drop-down or
            ' "Export" table, are swallowed, so the first import can run on a fresh form.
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
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            ' Closing the StreamReader also closes the FileStream under it, so nothing stays open
            ' before the OLE DB provider opens the file.
            Dim fsStream As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            Dim flStream As New StreamReader(fsStream, System.Text.Encoding.Default)
            flStream.Close()
            Dim dt As New DataTable
            ' Answering No stops here, before anything is read or saved.
            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่ !!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Me.Name = OpenFileDialog1.FileName
            ' Keeps the last four characters of the path, e.g. "C:\data\kpi.xlsx" gives "xlsx".
            Name = Name.Substring(Name.Length - 4, 4)
            Dim _cn As String = ""
            Dim ls As New List(Of ListError)
            result = New DataSet
            ' HDR=YES makes the first sheet row the column headers, so data rows start at the
            ' second sheet row and are read by position below.
            _cn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"


            _cn = String.Format(_cn, OpenFileDialog1.FileName)
            Dim _cnServ As OleDbConnection = New OleDbConnection(_cn)
            Dim p As String = ""
            Try
                _cnServ.Open()
                ' Takes the first table the provider lists as the sheet to import; a workbook with
                ' no tables throws here and lands in the Catch.
                p = _cnServ.GetSchema("Tables").Rows(0)("TABLE_NAME")
                _cnServ.Close()

            Catch ex As Exception
                _cnServ.Close()
                MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
                Return
            End Try
            ' The adapter opens and closes the connection itself during Fill, so the connection
            ' closed above is reused as is.
            Dim cmd = New OleDbDataAdapter("select * from [" & p & "]", _cnServ)
            Dim sheetTable As New DataTable
            Try
                cmd.Fill(sheetTable)
                result.Tables.Add(sheetTable)
            Catch ex As Exception
                MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
                Return
            End Try

            GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()
            ' Declared outside the loop so personid and EvlID keep their values from earlier rows;
            ' the duplicate-code reuse below depends on that.
            Dim i As Integer
            Dim personid As Long
            Dim EvlID As Long
            Dim setid As Double
            ' Clears the remembered duplicate codes, so each import asks again for codes that are
            ' still duplicated.
            TextBox12.Text = ""
            TextBox13.Text = ""
            For Each ro As DataRow In result.Tables(0).Rows
                ' Single quotes in the code are doubled before it is put into the SQL text; only
                ' people with ResignStatus = 1 and chkDeletePerson = 1 match.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(ro.Item(0) & "", "'", "''") & "' " _
                    & " and ResignStatus  = 1 and chkDeletePerson=1and chkDeletePerson=1"

                Try
                    ' On the first row the "Person" table doesn't exist yet, so Clear fails and
                    ' the error is ignored; on later rows it empties the previous result before
                    ' the next fill.
                    ds.Tables("Person").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Person", False)
                If ds.Tables("Person").Rows.Count <> 0 Then


                    If ds.Tables("Person").Rows.Count > 1 Then
                        ' More than one match means the code is duplicated. TextBox12 remembers
                        ' the last code resolved through the picker form, so later rows with the
                        ' same code reuse personid without asking again. Only one code is
                        ' remembered: if another duplicated code comes between, the user is asked
                        ' again. The codes are compared as text.
                        If ro.Item(0) & "" <> TextBox12.Text Then
                            ' A blank picker result stops the whole import with Exit Sub; rows
                            ' saved earlier in the loop stay saved.
                            MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                            Dim otherForm As New FrmpersonMO
                            otherForm.StartPosition = FormStartPosition.CenterScreen
                            otherForm.Text = "เลือกผู้ถูกประเมิน"
                            otherForm.frm_Find = Me

                            otherForm.TextBox1.Text = ro.Item(0)
                            TextBox11.Text = ""
                            otherForm.ShowDialog()
                            If TextBox11.Text = "" Then
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                Exit Sub
                            End If
                            TextBox12.Text = ro.Item(0) & ""

                            ' Val reads the leading number from the text, e.g. "125" gives 125.
                            personid = Val(TextBox11.Text)
                        Else

                        End If
                    Else
                        dr = ds.Tables("Person").Rows(0)
                        ' A unique match clears the remembered duplicate code, so a later
                        ' duplicate row with the same code asks again.
                        TextBox12.Text = ""
                        personid = ds.Tables("Person").Rows(0).Item("PersonID")
                    End If
                    ' The row's set code in column 2 must exist in EVM_SetEvolution; the first
                    ' set_id returned is used.
                    sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(ro.Item(2) & "", "'", "''") & "' "
                    Try
                        ds.Tables("setid").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "setid", False)
                    If ds.Tables("setid").Rows.Count <> 0 Then

                        setid = ds.Tables("setid").Rows(0).Item("set_id")

                    Else
                        ' Rows whose set code isn't found are skipped without a message, and
                        ' nothing is written for them.
                        Continue For
                    End If


                    ' Same lookup as for column 0, but for the code in column 1; its PersonID is
                    ' stored as mev_evl.
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(ro.Item(1) & "", "'", "''") & "'  " _
                          & " and ResignStatus  = 1 and chkDeletePerson=1 "
                    Try
                        ds.Tables("Person5").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "Person5", False)
                    If ds.Tables("Person5").Rows.Count <> 0 Then


                        If ds.Tables("Person5").Rows.Count > 1 Then

                            ' Same one-code memory as TextBox12, kept separately in TextBox13 for
                            ' column 1 codes.
                            If ro.Item(1) & "" <> TextBox13.Text Then
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                Dim otherForm As New FrmpersonMO
                                otherForm.StartPosition = FormStartPosition.CenterScreen
                                otherForm.Text = "เลือกผู้ประเมิน"
                                otherForm.frm_Find = Me

                                otherForm.TextBox1.Text = ro.Item(1)
                                TextBox11.Text = ""
                                otherForm.ShowDialog()
                                If TextBox11.Text = "" Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                    Exit Sub
                                End If
                                TextBox13.Text = ro.Item(1) & ""

                                EvlID = Val(TextBox11.Text)
                            Else

                            End If


                        Else
                            EvlID = ds.Tables("Person5").Rows(0).Item("PersonID")
                            TextBox13.Text = ""
                        End If
                    Else
                        ' A column 1 code with no active match skips the row without saving it.
                        Continue For
                    End If


                    ' The return value is not used; the call only sets sql, which the fill below
                    ' then runs. Txtno.Text must convert to a number because mev_no is a Double
                    ' parameter.
                    GetEVP_Header_SetEvolutionseftMA(setid, personid, Txtno.Text, cmbYear.Value, ccmMonth.Value, EvlID, ro.Item(3))
                Else
                    ' A column 0 code with no active match skips the row, so every row that
                    ' reaches the save step has gone through the query-building call above.
                    Continue For
                End If

                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception
                End Try
                ' sql still holds the query built by GetEVP_Header_SetEvolutionseftMA for this
                ' person, set, month, year, number, evaluator and code.
                daAmount.GetDataset(ds, sql, "Amount", False)
                ' Mode 91 also writes columns 12 to 16, so in that mode the sheet needs at least
                ' 17 columns; the other mode reads columns up to 11.
                If LoginTime.TypeProcess = 91 Then
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        ' When the query returns rows, only the first one is updated.
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = ro(3)
                        dr("headname") = ro(4)
                        dr("hes_point") = ro(5)

                        dr("hes_weigth") = ro(6)

                        If chkcom = "SG" Then

                            ' For company "SG" the target is always 3, whatever the sheet holds in
                            ' column 7.
                            dr("hev_Target") = 3
                        Else
                            dr("hev_Target") = If(TypeOf ro(7) Is String, CStr(ro(7)).Replace("""", " "), ro(7)) ' จะแปลงเครื่องหมาย '' แปลว่าขนาดเพิ่มเข้าไป
                        End If

                        dr("mev_sumpoint") = ro(8)
                        dr("Mev_remark") = ro(9)
                        dr("Tarmemo") = ro(10)
                        dr("Ckmemo") = ro(11)
                        dr("ex5") = ro(12)
                        dr("ve4") = ro(13)
                        dr("me3") = ro(14)
                        dr("be2") = ro(15)
                        dr("un1") = ro(16)
                        ' Commits any pending edit on the form's binding for "Amount" before the
                        ' table is saved.
                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        ' No existing row: a new one is built with the form's number, year and
                        ' month, the looked-up IDs, and both approval flags set to 0.
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = personid
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = setid
                        dr("mev_evl") = EvlID
                        dr("mev_code") = ro(3)
                        dr("headname") = ro(4)
                        ' Whitespace is trimmed from text values; DBNull is passed through
                        ' unchanged because Trim needs a string.
                        dr("hes_point") = If(IsDBNull(ro(5)), ro(5), Trim(ro(5)))
                        dr("hes_weigth") = ro(6)


                        If chkcom = "SG" Then

                            dr("hev_Target") = 3
                        Else
                            ' Unlike the update branch of this mode, the target is stored without
                            ' replacing double-quote marks.
                            dr("hev_Target") = ro(7)
                        End If
                        dr("mev_sumpoint") = ro(8)
                        dr("Mev_remark") = ro(9)
                        dr("Tarmemo") = ro(10)
                        dr("Ckmemo") = ro(11)
                        dr("ex5") = ro(12)
                        dr("ve4") = ro(13)
                        dr("me3") = ro(14)
                        dr("be2") = ro(15)
                        dr("un1") = ro(16)
                        ds.Tables("Amount").Rows.Add(dr)
                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    End If


                Else
                    ' Outside mode 91, the same update-or-insert runs but maps only columns 3 to
                    ' 11.
                    If ds.Tables("Amount").Rows.Count <> 0 Then

                        dr = ds.Tables("Amount").Rows(0)

                        dr("mev_code") = ro(3)
                        dr("headname") = ro(4)
                        dr("hes_point") = ro(5)

                        dr("hes_weigth") = ro(6)


                        If chkcom = "SG" Then

                            dr("hev_Target") = 3
                        Else
                            dr("hev_Target") = ro(7)
                        End If

                        dr("mev_sumpoint") = ro(8)
                        dr("Mev_remark") = ro(9)
                        dr("Tarmemo") = ro(10)
                        dr("Ckmemo") = ro(11)
                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")

                    Else
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = personid
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = setid
                        dr("mev_evl") = EvlID
                        dr("mev_code") = ro(3)
                        dr("headname") = ro(4)
                        dr("hes_point") = ro(5)
                        dr("hes_weigth") = ro(6)

                        If chkcom = "SG" Then

                            dr("hev_Target") = 3
                        Else
                            dr("hev_Target") = ro(7)
                        End If
                        dr("mev_sumpoint") = ro(8)
                        dr("Mev_remark") = ro(9)
                        dr("Tarmemo") = ro(10)
                        dr("Ckmemo") = ro(11)
                        ds.Tables("Amount").Rows.Add(dr)
                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    End If
                End If

            Next
            ' Shown after the loop even when rows were skipped, since skipped rows give no
            ' message.
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
        End If
    End Sub




    ''' <summary>
    ''' Like the other Get functions here, this one only assigns the shared sql field and returns no
    ''' table; the caller must run sql itself. The mev_no number is put between quotes, e.g. 5
    ''' becomes '5', and single quotes in lcode are doubled.
    ''' </summary>
    Public Function GetEVP_Header_SetEvolutionseft(ByVal _setID As Double, ByVal _PersonID As Double, ByVal mev_no As Double, ByVal yea_id As Double, ByVal mon_id As Double, ByVal _Evl_id As Double, ByVal lcode As String) As DataTable
        sql = "SELECT  *" _
            & " FROM         EVP_MainEvolutionBySeft where EVP_MainEvolutionBySeft.set_id = " & _setID & " " _
            & " and EVP_MainEvolutionBySeft.personid =  " & _PersonID & " and EVP_MainEvolutionBySeft.mon_id = " & mon_id & "" _
            & " and EVP_MainEvolutionBySeft.yea_id = " & yea_id & " and " _
            & " EVP_MainEvolutionBySeft.mev_evl = " & _Evl_id & "  and EVP_MainEvolutionBySeft.mev_no = '" & mev_no & "'and Mev_code  = '" & Replace(lcode, "'", "''") & "' "
    End Function
    ''' <summary>
    ''' Builds the query that Button6_Click runs through daAmount, matching one row of
    ''' EVP_MainEvolutionBySeftfarmMA by set, person, month, year, evaluator, number and code.
    ''' </summary>
    Public Function GetEVP_Header_SetEvolutionseftMA(ByVal _setID As Double, ByVal _PersonID As Double, ByVal mev_no As Double, ByVal yea_id As Double, ByVal mon_id As Double, ByVal _Evl_id As Double, ByVal lcode As String) As DataTable
        sql = "SELECT  *" _
            & " FROM         EVP_MainEvolutionBySeftfarmMA where EVP_MainEvolutionBySeftfarmMA.set_id = " & _setID & " " _
            & " and EVP_MainEvolutionBySeftfarmMA.personid =  " & _PersonID & " and EVP_MainEvolutionBySeftfarmMA.mon_id = " & mon_id & "" _
            & " and EVP_MainEvolutionBySeftfarmMA.yea_id = " & yea_id & " and " _
            & " EVP_MainEvolutionBySeftfarmMA.mev_evl = " & _Evl_id & "  and EVP_MainEvolutionBySeftfarmMA.mev_no = '" & mev_no & "'and Mev_code  = '" & Replace(lcode, "'", "''") & "' "
    End Function
    ''' <summary>
    ''' Same filter as the function above, applied to EVP_MainEvolutionBySeftFarmper.
    ''' </summary>
    Public Function GetEVP_Header_SetEvolutionseftper(ByVal _setID As Double, ByVal _PersonID As Double, ByVal mev_no As Double, ByVal yea_id As Double, ByVal mon_id As Double, ByVal _Evl_id As Double, ByVal lcode As String) As DataTable
        sql = "SELECT  *" _
            & " FROM         EVP_MainEvolutionBySeftFarmper where EVP_MainEvolutionBySeftFarmper.set_id = " & _setID & " " _
            & " and EVP_MainEvolutionBySeftFarmper.personid =  " & _PersonID & " and EVP_MainEvolutionBySeftFarmper.mon_id = " & mon_id & "" _
            & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & yea_id & " and " _
            & " EVP_MainEvolutionBySeftFarmper.mev_evl = " & _Evl_id & "  and EVP_MainEvolutionBySeftFarmper.mev_no = '" & mev_no & "'and Mev_code  = '" & Replace(lcode, "'", "''") & "' "
    End Function
    ''' <summary>
    ''' Filters hev_id by the value passed as _setID and writes the query into sql.
    ''' </summary>
    Public Function GetEVM_EvolutionHeader(ByVal _setID As Double) As DataTable
        sql = "SELECT  *" _
                 & " FROM         EVM_EvolutionHeader where hev_id = " & _setID & ""
    End Function
    ''' <summary>
    ''' Writes into sql a query that matches both set_id and hev_id; the numbers are put in without
    ''' quotes.
    ''' </summary>
    Public Function getEVP_Header_SetEvolution(ByVal _setID As Double, ByVal _hevid As Double) As DataTable
        sql = "select * from EVP_Header_SetEvolution Where EVP_Header_SetEvolution.set_id=" & _setID & " and EVP_Header_SetEvolution.hev_id = " & _hevid & " "
    End Function
    ''' <summary>
    ''' Same filter as the MA variant, applied to EVP_MainEvolutionBySeftFarmpo.
    ''' </summary>
    Public Function GetEVP_Header_SetEvolutionseftpo(ByVal _setID As Double, ByVal _PersonID As Double, ByVal mev_no As Double, ByVal yea_id As Double, ByVal mon_id As Double, ByVal _Evl_id As Double, ByVal lcode As String) As DataTable
        sql = "SELECT  *" _
            & " FROM         EVP_MainEvolutionBySeftFarmpo where EVP_MainEvolutionBySeftFarmpo.set_id = " & _setID & " " _
            & " and EVP_MainEvolutionBySeftFarmpo.personid =  " & _PersonID & " and EVP_MainEvolutionBySeftFarmpo.mon_id = " & mon_id & "" _
            & " and EVP_MainEvolutionBySeftFarmpo.yea_id = " & yea_id & " and " _
            & " EVP_MainEvolutionBySeftFarmpo.mev_evl = " & _Evl_id & "  and EVP_MainEvolutionBySeftFarmpo.mev_no = '" & mev_no & "'and Mev_code  = '" & Replace(lcode, "'", "''") & "' "
    End Function

End Class
