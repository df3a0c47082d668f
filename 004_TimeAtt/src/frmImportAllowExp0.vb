' Imports, corrects, shows and exports evaluation (KPI) and time data for a round, where a round
' is chosen by year, month and round number. Handlers put SQL text into the shared sql field. They
' load the results into DataSets through Mydata adapters and bind them to Janus grids and combos.
' The Get… methods only write sql, and the calling code runs that query. The year, month and form
' combos filled in the load handler supply the Value that the round filters read. Writes go
' through connExecute commands, or through a Mydata Update of the loaded "Amount" table.
Imports System.Text
Imports System.IO

Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public DataSet holding the year, month and form lookup tables and the "Col4_5row" result
    ''' that GridEX2 shows.
    ''' </summary>
    Public ds_table As New DataSet
    Dim da_table As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' Separate adapters: da for lookups, datc for the code list and daAmount for the "Amount"
    ''' table. daAmount.Update writes that table back.
    ''' </summary>
    Private da As New Mydata(ModulClass.adoConn, "", ""), datc As New Mydata(ModulClass.adoConn, "", ""), daAmount As New Mydata(ModulClass.adoConn, "", "")
    Private ds As New DataSet
    ''' <summary>
    ''' Created anew before each command, so nothing from an earlier command carries over.
    ''' </summary>
    Private cExecute As connExecute
    Private dsc As New DataSet
    ''' <summary>
    ''' Shared current row; the import loop points it first at a person row and then at the "Amount"
    ''' row it edits.
    ''' </summary>
    Private dr As DataRow
    ''' <summary>
    ''' Public and shared between methods: the Get… methods write it, and the code that calls them
    ''' runs whatever it holds.
    ''' </summary>
    Public sql As String

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Round number (mev_no), which the lookups, imports and deletes filter by together with the
    ''' year and month.
    ''' </summary>
    Friend WithEvents Txtno As System.Windows.Forms.TextBox
    Friend WithEvents cmbYear As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents ccmMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents MccOrga As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Finds the assessed person (TextBox10), form (TextBox7) and evaluator (TextBox9) by code,
    ''' then shows that round's self-evaluation KPI lines in GridEX2. Each failed step shows a
    ''' message and exits before the grid query runs.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Personcode1, Personcode2, Set_id As Double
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


        ' Only people with ResignStatus = 1 and chkDeletePerson = 1 are matched; a code held by
        ' two such people returns two rows.
        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & TextBox10.Text.Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
        Try

            ' The first time through, Tables("Person") is Nothing, so Clear throws and the empty
            ' Catch absorbs it; later calls empty the earlier result.
            ds.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        da.GetDataset(ds, sql, "Person")
        If ds.Tables("Person").Rows.Count <> 0 Then
            Personcode1 = ds.Tables("Person").Rows(0)("PersonID")
            sql = "select set_id  from EVM_SetEvolution where set_Code='" & TextBox7.Text.Replace("'", "''") & "' "
            Try
                ds.Tables("setid").Clear()
            Catch ex As Exception

            End Try
            da.GetDataset(ds, sql, "setid")
            If ds.Tables("Person").Rows.Count <> 0 Then
                ' Duplicate codes open FrmpersonMO with this form as frm_Find. The chosen ID is
                ' read back from TextBox11, and Val turns empty or non-numeric text into 0
                ' (Val("12a") = 12).
                If ds.Tables("Person").Rows.Count > 1 Then
                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                    Dim frm As New FrmpersonMO
                    frm.StartPosition = FormStartPosition.CenterScreen
                    frm.Text = "เลือกผู้ถูกประเมิน"
                    frm.frm_Find = Me
                    frm.TextBox1.Text = TextBox10.Text
                    frm.ShowDialog()
                    Personcode1 = Val(TextBox11.Text)
                Else
                    Personcode1 = ds.Tables("Person").Rows(0)("PersonID")
                End If
                Try
                    ' With no matching form there is no row 0, so the indexer throws and the Catch
                    ' reports it and exits.
                    Set_id = ds.Tables("setid").Rows(0)("set_id")

                Catch ex As Exception
                    MsgBox("รหัสแบบฟอร์มนี้ไม่มีกรุณาตรวจสอบ")
                    TextBox4.Focus()
                    Exit Sub
                End Try
            Else
                TextBox4.Focus()
                MsgBox("ไม่มีรหัสแบบฟอร์ม กรุณาตรวจสอบ!!!")
                Exit Sub
            End If

        Else
            TextBox2.Focus()
            MsgBox("ไม่มีรหัสลูกน้องนี้ กรุณาตรวจสอบ!!!")
            Exit Sub
        End If

        ' Same lookup and duplicate handling as above, this time for the evaluator, whose ID
        ' becomes Personcode2.
        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & TextBox9.Text.Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
        Try

            ds.Tables("Person1").Clear()
        Catch ex As Exception

        End Try
        da.GetDataset(ds, sql, "Person1")
        If ds.Tables("Person1").Rows.Count <> 0 Then
            If ds.Tables("Person1").Rows.Count > 1 Then
                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                Dim frm As New FrmpersonMO
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.Text = "เลือกผู้ถูกประเมิน"
                frm.frm_Find = Me
                frm.TextBox1.Text = TextBox9.Text
                frm.ShowDialog()
                Personcode2 = Val(TextBox11.Text)
            Else
                Personcode2 = ds.Tables("Person1").Rows(0)("PersonID")
            End If

        Else
            TextBox3.Focus()
            MsgBox("ไม่มีรหัสไม่มีรหัสหัวหน้านี้นี้ กรุณาตรวจสอบ!!!")

            Exit Sub
        End If


        ' Two aliases of PNT_Person give the evaluator code (mev_evl) and the assessed person's
        ' code (PersonID). The outer joins keep lines whose person or form no longer exists.
        ' Column aliases become the grid headings.
        sql = "SELECT distinct PNT_Person_1.PersonCode as รหัสหัวหน้า , Pnt_person.PersonCode as รหัสลูกน้อง , EVM_SetEvolution.set_name as ชื่อแบบฟอร์ม,mev_code as รหัสหัวข้อKPI, " & _
                         "Headname as หัวข้อประเมินKPI ,   hes_point as คะแนนเต็ม , mev_sumpoint as คะแนน , hes_weigth as ค่าถ่วงน้ำหนัก,   " & _
                         " hev_target as คะแนนคาดหวัง,mev_remark as หมายเหตุ , Tarmemo as วิธีการวัด, ckmemo as  เกณฑ์การให้คะแนน, hes_pointself as คะแนนประเมินตัวเอง ,mev_remarkself as หมายเหตุประเมินตัวเอง, EVP_MainEvolutionBySeft.* " & _
                        "     FROM            EVP_MainEvolutionBySeft LEFT OUTER JOIN                      " & _
                        "   PNT_Person AS PNT_Person_1 ON EVP_MainEvolutionBySeft.mev_evl = PNT_Person_1.PersonID LEFT OUTER JOIN  " & _
                        "                       PNT_Person ON EVP_MainEvolutionBySeft.PersonID = PNT_Person.PersonID LEFT OUTER JOIN  " & _
                        "                       EVM_SetEvolution ON EVP_MainEvolutionBySeft.set_id = EVM_SetEvolution.set_id  " & _
                        " where   EVP_MainEvolutionBySeft.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeft.yea_id = " & cmbYear.Value & " " & _
                        "  and EVP_MainEvolutionBySeft.mev_no = '" & Txtno.Text.Replace("'", "''") & "'  and  " & _
                        "EVP_MainEvolutionBySeft.personid = '" & Personcode1 & "'  " & _
                        " and  EVP_MainEvolutionBySeft.mev_evl = '" & Personcode2 & "'  " & _
                         " and EVP_MainEvolutionBySeft.set_id = " & Set_id & ""
        Try
            ds_table.Tables("Col4_5row").Clear()
        Catch ex As Exception
        End Try
        ' If the query fails, the error message is shown.
        Try
            da.GetDataset(ds_table, sql, "Col4_5row")
            GroupBox15.Visible = True
            GridEX2.DataSource = ds_table.Tables("Col4_5row")
            ' Rebuilds GridEX2's columns from the table, so the aliased columns and the
            ' EVP_MainEvolutionBySeft.* columns appear without a fixed layout.
            GridEX2.RetrieveStructure()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the evaluation years, months and forms (EVM_Year, EVM_Month, EVM_SetEvolution) that the
    ''' imports and exports are chosen by.
    ''' </summary>
    Private Sub frmImportAllowExp0_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The final False argument is passed to every lookup load here and in getSetEvolution and
        ' Button50.
        da_table.GetDataset(ds_table, "SELECT * FROM EVM_Year ORDER BY yea_nameT", "EVM_Year", False)
        da_table.GetDataset(ds_table, "SELECT * FROM EVM_Month ORDER BY mon_id", "EVM_Month", False)
        da_table.GetDataset(ds_table, "SELECT * FROM EVM_SetEvolution ORDER BY set_CODE", "EVM_SetEvolution", False)
        cmbYear.SetDataBinding(ds_table, "EVM_Year")
        ' Each of the year and month tables feeds two combos, so both pickers list the same rows.
        MultiColumnCombo2.SetDataBinding(ds_table, "EVM_Year")
        ccmMonth.SetDataBinding(ds_table, "EVM_Month")
        MultiColumnCombo1.SetDataBinding(ds_table, "EVM_Month")
        MultiColumnCombo3.SetDataBinding(ds_table, "EVM_SetEvolution")
        getcardid()
    End Sub

    ''' <summary>
    ''' The menu's "Import Excel KPI": the round to import for (GroupBox14) and the KPI import
    ''' (GroupBox11) take the left-hand area.
    ''' </summary>
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        GroupBox2.Visible = False
        GroupBox9.Visible = False
        GroupBox13.Visible = False
        GroupBox14.Visible = True
        GroupBox11.Visible = True
    End Sub

    ''' <summary>
    ''' No Handles clause, so only code that subscribes to it would run it.
    ''' </summary>
    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Lists every distinct mev_code for the rename in Button4 and enables that button. Load errors
    ''' are swallowed, which leaves the combo as it was.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Button4.Enabled = True

        sql = "select distinct mev_code from EVP_MainEvolutionBySeft "
        Try
            dsc.Tables("mevc").Clear()
        Catch ex As Exception
        End Try

        Try


            datc.GetDataset(dsc, sql, "mevc")
            MccOrga.DataSource = dsc.Tables("mevc")

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            ' Renames the code on every row that has it, across all people, rounds and forms. For
            ' example, choosing "K01" with "K10" typed turns every K01 row into K10.
            sql = "update  EVP_MainEvolutionBySeft set mev_code = '" & TextBox1.Text.Replace("'", "''") & "' Where mev_code ='" & MccOrga.Text.Replace("'", "''") & "'"
            cExecute = New connExecute("")
            cExecute.sqlStr = sql
            cExecute.cmdConnection()
            ' If ExecuteNonQuery throws, Commit is skipped and control goes to the Catch.
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            MsgBox("บันทึกเรียบร้อย")
            ' Disabled after a successful save, so another rename needs the code list reloaded
            ' through Button5.
            Button4.Enabled = False
        Catch ex As Exception
            MsgBox("ไม่สามารถบันทึกได้")
        End Try
    End Sub


    ''' <summary>
    ''' Reads a comma-separated file in which each line holds the assessed person's code, evaluator
    ''' code, form code and total point. It writes that point to the round's EVP_MainEvolution row,
    ''' or creates the row.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim personcode1 As Long
        Dim personcode2 As Long
        Dim strLine As String
        Dim words() As String


        Dim Set_id As Double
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
        OpenFileDialog1.InitialDirectory = "c:\"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim SourceStream As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            ' Encoding.Default is the system's ANSI code page, so the file is expected in that
            ' encoding rather than UTF-8.
            Dim sr As New StreamReader(SourceStream, Encoding.Default)

            Try


                If MsgBox("ต้องการนำข้อมูลเข้าระบบ ?", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then

                    Do While sr.Peek() > -1
                        strLine = sr.ReadLine()
                        ' "E01,S02,F03,85" splits into four words. A line with fewer than four
                        ' fields makes words(3) throw, which ends the whole loop in the outer
                        ' Catch; lines already saved stay saved.
                        words = strLine.Split(",")

                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & words(0).Replace("'", "''") & "' "
                        Try
                            ds.Tables("Person").Clear()
                        Catch ex As Exception

                        End Try


                        da.GetDataset(ds, sql, "Person")
                        If ds.Tables("Person").Rows.Count <> 0 Then

                            dr = ds.Tables("Person").Rows(0)
                            personcode1 = ds.Tables("Person").Rows(0)("PersonID")
                            sql = "select set_id  from EVM_SetEvolution where set_Code='" & words(2).Replace("'", "''") & "' "
                            Try
                                ds.Tables("setid").Clear()
                            Catch ex As Exception

                            End Try
                            da.GetDataset(ds, sql, "setid")
                            ' With no matching form, Set_id keeps its value from an earlier line
                            ' (0 on the first line).
                            If ds.Tables("setid").Rows.Count <> 0 Then
                                Set_id = ds.Tables("setid").Rows(0)("set_id")
                            End If


                            sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & words(1).Replace("'", "''") & "' "
                            Try
                                ds.Tables("Person5").Clear()
                            Catch ex As Exception

                            End Try


                            da.GetDataset(ds, sql, "Person5")
                            If ds.Tables("Person5").Rows.Count <> 0 Then

                                personcode2 = ds.Tables("Person5").Rows(0)("PersonID")

                            End If


                            ' Its return value is not used; the call only sets sql, which daAmount
                            ' then loads as "Amount". Txtno.Text is converted to Double, so
                            ' non-numeric text throws into the outer Catch.
                            GetEVP_Header_SetEvolutionother(Set_id, personcode1, Txtno.Text, cmbYear.Value, ccmMonth.Value, personcode2, words(3))

                        End If
                        Try
                            ds.Tables("Amount").Clear()
                        Catch ex As Exception

                        End Try

                        daAmount.GetDataset(ds, sql, "Amount")


                        ' An existing row only gets the new mev_totalpoint; otherwise a new row is
                        ' filled with the round keys, the company of LoginTime and the point.
                        If ds.Tables("Amount").Rows.Count <> 0 Then
                            dr = ds.Tables("Amount").Rows(0)

                            dr("mev_totalpoint") = words(3)

                            ' Ends any pending edit on the bound "Amount" table before Update
                            ' sends its changed or added rows through daAmount.
                            Me.BindingContext(ds, "Amount").EndCurrentEdit()
                            daAmount.Update(ds, "Amount")

                        Else

                            dr = ds.Tables("Amount").NewRow

                            dr("PersonID") = personcode1
                            dr("mev_no") = Txtno.Text
                            dr("yea_id") = cmbYear.Value
                            dr("mon_id") = ccmMonth.Value
                            dr("ID_Company") = LoginTime.ID_Company
                            dr("Set_id") = Set_id
                            dr("mev_evl") = personcode2
                            dr("mev_totalpoint") = words(3)

                            ds.Tables("Amount").Rows.Add(dr)
                            Me.BindingContext(ds, "Amount").EndCurrentEdit()
                            daAmount.Update(ds, "Amount")


                        End If

                    Loop
                    MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")


                End If


            Catch ex As Exception
                MessageBox.Show("ไม่สามารถบันทึกได้ ", "ผลการทำงาน")


            Finally
                ' Runs on success, failure, and also when the user answers No, so the file is
                ' always released.
                sr.Close()
                SourceStream.Close()
            End Try

        End If
    End Sub



    ''' <summary>Like its siblings in FrmSavepath, these only build the lookup into sql; the caller reads it.</summary>
    Public Function GetEVP_Header_SetEvolutionseft(ByVal _setID As Double, ByVal _PersonID As Double, ByVal mev_no As Double, ByVal yea_id As Double, ByVal mon_id As Double, ByVal _Evl_id As Double, ByVal lcode As String) As DataTable
        ' The Doubles are concatenated as text; mev_no is compared as a string, so 7 becomes '7'.
        ' Only lcode has its quotes doubled.
        sql = "SELECT  *" _
            & " FROM         EVP_MainEvolutionBySeft where EVP_MainEvolutionBySeft.set_id = " & _setID & " " _
            & " and EVP_MainEvolutionBySeft.personid =  " & _PersonID & " and EVP_MainEvolutionBySeft.mon_id = " & mon_id & "" _
            & " and EVP_MainEvolutionBySeft.yea_id = " & yea_id & " and " _
            & " EVP_MainEvolutionBySeft.mev_evl = " & _Evl_id & "  and EVP_MainEvolutionBySeft.mev_no = '" & mev_no & "'and Mev_code  = '" & Replace(lcode, "'", "''") & "' "
    End Function
    ''' <summary>
    ''' Same seven-key filter as the function above, against EVP_MainEvolutionBySeftFarmper.
    ''' </summary>
    Public Function GetEVP_Header_SetEvolutionseftper(ByVal _setID As Double, ByVal _PersonID As Double, ByVal mev_no As Double, ByVal yea_id As Double, ByVal mon_id As Double, ByVal _Evl_id As Double, ByVal lcode As String) As DataTable
        sql = "SELECT  *" _
            & " FROM         EVP_MainEvolutionBySeftFarmper where EVP_MainEvolutionBySeftFarmper.set_id = " & _setID & " " _
            & " and EVP_MainEvolutionBySeftFarmper.personid =  " & _PersonID & " and EVP_MainEvolutionBySeftFarmper.mon_id = " & mon_id & "" _
            & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & yea_id & " and " _
            & " EVP_MainEvolutionBySeftFarmper.mev_evl = " & _Evl_id & "  and EVP_MainEvolutionBySeftFarmper.mev_no = '" & mev_no & "'and Mev_code  = '" & Replace(lcode, "'", "''") & "' "
    End Function
    ''' <summary>The seventh value is the total point the caller writes, so the row is matched without a line code.</summary>
    Public Function GetEVP_Header_SetEvolutionother(ByVal _setID As Double, ByVal _PersonID As Double, ByVal mev_no As Double, ByVal yea_id As Double, ByVal mon_id As Double, ByVal _Evl_id As Double, ByVal lcode As String) As DataTable
        ' Matches on set, person, month, year, evaluator and round; lcode does not appear in the
        ' query.
        sql = "SELECT  *" _
            & " FROM         EVP_MainEvolution where EVP_MainEvolution.set_id = " & _setID & " " _
            & " and EVP_MainEvolution.personid =  " & _PersonID & " and EVP_MainEvolution.mon_id = " & mon_id & "" _
            & " and EVP_MainEvolution.yea_id = " & yea_id & " and " _
            & " EVP_MainEvolution.mev_evl = " & _Evl_id & "  and EVP_MainEvolution.mev_no = '" & mev_no & "' "
    End Function
    Public Sub GetEVP_timePigeon(ByVal _PersonID As Double)
        ' Every EVP_TIMEPIGEON row of one person, with no round filter.
        sql = "SELECT  * FROM  EVP_TIMEPIGEON where EVP_TIMEPIGEON.PersonID = " & _PersonID & " "
    End Sub
    ''' <summary>The group row of one evaluator in a set; the later arguments repeat the evaluator and are not used.</summary>
    Public Sub GetEVM_GroupDetail(ByVal _setID As Double, ByVal _PersonID As Double, ByVal ParamArray others() As Double)
        sql = "SELECT  * FROM  EVM_GroupDetail where EVM_GroupDetail.set_id = " & _setID & " and EVM_GroupDetail.PersonID = " & _PersonID & " "
    End Sub
    ''' <summary>The link of an assessed person to an evaluator group; the later arguments are not used.</summary>
    Public Sub GetEVM_PersonEvaluation(ByVal _setID As Double, ByVal _PersonID As Double, ByVal _grdID As Double, ByVal ParamArray others() As Double)
        ' Only PersonID and grd_id filter the rows; _setID does not appear in the query.
        sql = "SELECT  * FROM  EVM_PersonEvaluation where EVM_PersonEvaluation.PersonID = " & _PersonID & " and EVM_PersonEvaluation.grd_id = " & _grdID & " "
    End Sub
    ''' <summary>The forms (EVM_SetEvolution) offered for the separate sync and the competency export.</summary>
    Private Sub getSetEvolution()
        ' Builds one display column from code and name, so code "F01" with name "Sales" shows as
        ' "F01 Sales" while set_id stays the value.
        sql = "SELECT set_id, set_Code + ' ' + set_name AS setncode FROM EVM_SetEvolution ORDER BY set_Code"
        Try
            ds.Tables("SetEvolution").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "SetEvolution", False)
        ' Both pickers are bound to the same "SetEvolution" table, so one load fills both.
        MultiColumnCombo4.SetDataBinding(ds, "SetEvolution")
        MultiColumnCombo5.SetDataBinding(ds, "SetEvolution")
    End Sub

    ''' <summary>The imported time row of one person for the round; the caller reads it through sql.</summary>
    Public Sub GetEVP_HtimeByVal(ByVal _PersonID As Double, ByVal mev_no As String, ByVal yea_id As Double, ByVal mon_id As Double)
        ' mev_no is text here, so its quotes are doubled; for example, round "7" matches only rows
        ' stored as '7'.
        sql = "SELECT  * FROM  EVP_Htime where EVP_Htime.PersonID = " & _PersonID & " and EVP_Htime.mev_no = '" & Replace(mev_no, "'", "''") & "' " _
            & " and EVP_Htime.yea_id = " & yea_id & " and EVP_Htime.mon_id = " & mon_id & " "
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        ' Hides the grid area that Button3 shows.
        GroupBox15.Visible = False
    End Sub

    ''' <summary>Ticking "form" shows the form picker the sync buttons read (MultiColumnCombo4).</summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        GroupBox18.Visible = CheckBox3.Checked
        ' Loads the forms only while the picker has no data source, so later ticks reuse the first
        ' load.
        If CheckBox3.Checked AndAlso MultiColumnCombo4.DataSource Is Nothing Then getSetEvolution()
    End Sub

    ''' <summary>
    ''' Deletes the time data imported by Button18 for the chosen round, or all of it when CheckBox7
    ''' ("delete all") is ticked.
    ''' </summary>
    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click
        ' The round fields are required only when CheckBox7 is not ticked; deleting everything
        ' needs no round.
        If CheckBox7.Checked = False AndAlso (ccmMonth.Text = "" Or cmbYear.Text = "" Or Txtno.Text = "") Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Exit Sub
        End If
        If MessageBox.Show("ต้องการลบข้อมูลใช่ หรือไม่", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Try
            cExecute = New connExecute("")
            If CheckBox7.Checked Then
                cExecute.sqlStr = " delete from EVP_Htime "
                cExecute.cmdConnection()
            Else
                ' The "?" placeholders are positional, so the three parameters must be added in
                ' this order: round, year, month.
                cExecute.sqlStr = " delete from EVP_Htime where mev_no = ? and yea_id = ? and mon_id = ? "
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NV", Txtno.Text)
                ' Appending "" turns a Nothing Value into "", so Val yields 0 instead of throwing.
                cExecute.sqlParameter_Value("@p2", "F", Val(cmbYear.Value & ""))
                cExecute.sqlParameter_Value("@p3", "F", Val(ccmMonth.Value & ""))
            End If
            ' Runs without the Transaction and Commit calls that Button4 uses.
            cExecute.ExecuteNonQuery()
            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>Exports the discipline and time points of every person (EVP_TIMEPIGEON_CP) through the export dialog.</summary>
    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        ' The left join keeps time rows whose person no longer exists; they have an empty code and
        ' sort first.
        sql = "SELECT PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, EVP_TIMEPIGEON_CP.* FROM EVP_TIMEPIGEON_CP LEFT OUTER JOIN PNT_Person ON EVP_TIMEPIGEON_CP.PersonID = PNT_Person.PersonID ORDER BY PNT_Person.PersonCode"
        Try
            ds.Tables("CPTimeEva").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "CPTimeEva", False)
        GridEX1.DataSource = ds.Tables("CPTimeEva")
        Dim frm As New frmExportProcess
        ' A DataTable can belong to only one DataSet, so a copy is handed to the export form. The
        ' export form also gets GridEX1, which shows the same data.
        frm.ds_.Tables.Add(ds.Tables("CPTimeEva").Copy)
        frm.gdxExport = GridEX1
        frm.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frm.Dispose()
    End Sub
End Class
