' Edits one job at a time in a Windows form: a tree grid lists the company's jobs, and moving in
' it reloads that job's header, positions, persons, points, fixed income settings and shift counts
' into datasets bound to the form's controls. Saving runs in one transaction on the executor from
' GetExec: the job row is written according to its row state, its point and position rows are
' deleted and rewritten as a whole, and each fixed income row is inserted or updated. SaveData
' returns False on success and True on failure, and ckEditData_FormTextBox passes that on when the
' user agrees to save before moving. Each job also has a folder of documents under Path_Server,
' listed in a grid and added, opened or deleted through toolbar labels. On load, the navigation
' data must be filled and bound before the pos_na and pos_da currency managers are taken.
Partial Public Class frmJob
    Inherits System.Windows.Forms.Form

    ' แกนหลักของระบบ

    Private Function SaveData() As Boolean
        ' chk_id carries the job's key through the whole save. It comes from the original jobid
        ' for an existing or deleted job, or from @@identity after an insert, and every child
        ' statement below is keyed by it.
        Dim chk_id As Integer
        Try
            ' Position -1 means the header has no current row. Otherwise EndCurrentEdit pushes
            ' pending edits in the bound text boxes into the grp_job row, so its RowState shows
            ' them before the statement is chosen.
            If pos_da.Position = -1 Then
            Else
                pos_da.EndCurrentEdit()
            End If
            '====อัปเดทจำนวนพนักงาน

            Dim W_qua As Decimal = 0
            ' W_qua sums the head count and W_salary sums count times wage over the position rows.
            ' For example, rows of 2 at 300 and 1 at 500 give W_qua 3 and W_salary 1100.
            Dim W_salary As Decimal = 0
            Dim R1 As DataRow
            ' CurrentRows leaves out deleted position rows. A null qua or wage makes that row's
            ' addition throw, and the row is then skipped only for that sum.
            For Each R1 In ds_DataLoad.Tables("grp_jobposition").Select("", "", DataViewRowState.CurrentRows)
                Try
                    W_qua = W_qua + R1!qua
                Catch ex As Exception
                End Try
                'For Fully Tax Cal Update 21/09/2013
                Try
                    W_salary = W_salary + R1!qua * R1!wage
                Catch ex As Exception

                End Try
            Next
            ' The executor is picked by the job row's state, and the parameters set below follow
            ' the same states: two for an added job, twenty-four for an existing one, and one for
            ' a deleted one.
            With GetExec(ds_DataLoad.Tables("grp_job").Rows(0).RowState)
                Try
                    ' Every statement from here to Commit runs inside this transaction. Any
                    ' exception below leads to Rollback, so a failed child write leaves the
                    ' earlier header write unsaved too.
                    .BeginTransaction()
                    .Transaction()
                    Select Case ds_DataLoad.Tables("grp_job").Rows(0).RowState
                        Case DataRowState.Added
                            .parameter("@p1", txt_remark.Text.Trim)
                            .parameter("@p2", W_qua)

                        Case DataRowState.Unchanged, DataRowState.Modified
                            ' The original version of jobid is read because it is the key the row
                            ' was loaded with. For a deleted row, only the original version can be
                            ' read at all.
                            chk_id = ds_DataLoad.Tables("grp_job").Rows(0)("jobid", DataRowVersion.Original)
                            .parameter("@p1", txt_remark.Text.Trim)
                            .parameter("@p2", W_qua)
                            'For Fully Tax Cal Update 21/09/2013
                            .parameter("@p3", C1.BindableValue)
                            .parameter("@p4", C2.BindableValue)
                            .parameter("@p5", W_salary)
                            '=================================
                            .parameter("@p6", Me.JobCostName_1.Text)
                            .parameter("@p7", Me.JobCostName_2.Text)
                            .parameter("@p8", Me.JobCostName_3.Text)
                            .parameter("@p9", Me.JobCostName_4.Text)
                            .parameter("@p10", Me.JobCostName_5.Text)
                            .parameter("@p11", Me.JobCostName_6.Text)
                            .parameter("@p12", Val(Me.JobCost_1.Text & ""))
                            .parameter("@p13", Val(Me.JobCost_2.Text & ""))
                            .parameter("@p14", Val(Me.JobCost_3.Text & ""))
                            .parameter("@p15", Val(Me.JobCost_4.Text & ""))
                            .parameter("@p16", Val(Me.JobCost_5.Text & ""))
                            .parameter("@p17", Val(Me.JobCost_6.Text & ""))
                            'For Fully Tax Cal Update 09032557
                            .parameter("@p18", C3.BindableValue)
                            .parameter("@p19", Email.Text.Trim())
                            .parameter("@p20", Ck_status.Text)
                            .parameter("@p21", Val(txt_SocialRateMoney_bydep.Text & ""))
                            .parameter("@p22", Val(txt_RateMoney_bydepPer12.Text & ""))
                            .parameter("@p23", txtMachine.Text)

                            ' The key is the last parameter, after all the set values, to match
                            ' the update statement's WHERE placement.
                            .parameter("@p24", chk_id)
                        Case DataRowState.Deleted
                            chk_id = ds_DataLoad.Tables("grp_job").Rows(0)("jobid", DataRowVersion.Original)
                            .parameter("@p1", chk_id)
                    End Select


                    ' Every state of the job row runs its statement; Unchanged too, so that a save
                    ' with only position or point edits still refreshes the header totals.
                    .ExecuteNonQuery()

                    ' After an insert, @@identity gives the identity the insert just created on
                    ' this connection. It must be read before any child insert runs, because those
                    ' inserts could change it.
                    If ds_DataLoad.Tables("grp_job").Rows(0).RowState = DataRowState.Added Then
                        .sqlStr = "select @@identity"
                        .cmdTxt()
                        .SqlParameterClear()
                        chk_id = .ExecuteScalar("", Nothing)
                    End If


                    ' Old point rows are deleted when the point table has any change or the job
                    ' itself is deleted. They are kept only when neither holds.
                    If ds_DataLoad.Tables("grp_point").GetChanges Is Nothing And ds_DataLoad.Tables("grp_job").Rows(0).RowState <> DataRowState.Deleted Then
                    Else
                        .sqlStr = "delete GRP_Point where JobID=?"
                        .cmdTxt()
                        .SqlParameterClear()
                        .sqlParameter_Value("@p1", "NM", chk_id)
                        .ExecuteNonQuery()
                    End If
                    ' Points are written back only when they changed and the job still exists.
                    ' Every current point row is reinserted, so editing one of three points
                    ' deletes and rewrites all three.
                    If ds_DataLoad.Tables("grp_point").GetChanges Is Nothing Or ds_DataLoad.Tables("grp_job").Rows(0).RowState = DataRowState.Deleted Then
                    Else
                        .sqlStr = "insert into GRP_Point(jobid,Point_Code,Point_Pay,Point_Note) values (?,?,?,?)"
                        .cmdTxt()
                        .SqlParameterClear()
                        ' The four parameters are declared once with empty values, and then each
                        ' row's values are set into them before each ExecuteNonQuery.
                        .sqlParameter_Value("@p1", "NM", chk_id)
                        .sqlParameter_Value("@p2", "NV", Nothing)
                        .sqlParameter_Value("@p3", "NM", Nothing)
                        .sqlParameter_Value("@p4", "NV", Nothing)

                        Dim R2 As DataRow
                        For Each R2 In ds_DataLoad.Tables("grp_point").Select("", "", DataViewRowState.CurrentRows)
                            .parameter("@p2", R2!point_code)
                            .parameter("@p3", R2!point_pay)
                            .parameter("@p4", R2!point_note)
                            .ExecuteNonQuery()
                        Next
                    End If


                    ' Position rows follow the same delete-then-rewrite rule as points: they are
                    ' deleted on any change or on job deletion, and reinserted only when they
                    ' changed and the job remains.
                    If ds_DataLoad.Tables("grp_jobposition").GetChanges Is Nothing And ds_DataLoad.Tables("grp_job").Rows(0).RowState <> DataRowState.Deleted Then
                    Else
                        .sqlStr = "delete GRP_JobPosition where JobID=?"
                        .cmdTxt()
                        .SqlParameterClear()
                        .sqlParameter_Value("@p1", "NM", chk_id)
                        .ExecuteNonQuery()
                    End If
                    If ds_DataLoad.Tables("grp_jobposition").GetChanges Is Nothing Or ds_DataLoad.Tables("grp_job").Rows(0).RowState = DataRowState.Deleted Then
                    Else
                        .sqlStr = "insert into GRP_JobPosition(jobid,positionID,qua,wage,salary2) values (?,?,?,?,?)"
                        .cmdTxt()
                        .SqlParameterClear()
                        .sqlParameter_Value("@p1", "NM", chk_id)
                        .sqlParameter_Value("@p2", "NM", Nothing)
                        .sqlParameter_Value("@p3", "NM", Nothing)
                        .sqlParameter_Value("@p4", "NM", Nothing)
                        .sqlParameter_Value("@p5", "NM", Nothing)

                        Dim R2 As DataRow
                        For Each R2 In ds_DataLoad.Tables("grp_jobposition").Select("", "", DataViewRowState.CurrentRows)
                            .parameter("@p2", R2!positionid)
                            ' A null cell becomes 0 through Val, and each number is sent as text
                            ' with two decimals. For example, qua 2.5 is sent as "2.50" and an
                            ' empty wage as "0.00". The grid's computed total column is never
                            ' written.
                            .parameter("@p3", Val(R2!qua & "").ToString("0.00"))
                            .parameter("@p4", Val(R2!wage & "").ToString("0.00"))
                            .parameter("@p5", Val(R2!Salary2 & "").ToString("0.00"))
                            .ExecuteNonQuery()
                        Next
                    End If

                    Dim gdrow1 As DataRow
                    ' Every fixed income row is written, changed or not. An empty JobID means the
                    ' left join in LoadData found no setting for this job, so the row is inserted.
                    ' Otherwise the setting is updated by job and IncomeAuto.
                    For Each gdrow1 In ds_Table.Tables("Incom").Rows
                        If gdrow1!JobID & "" = "" Then
                            cmdsqlStr = " INSERT INTO GRP_Config_IncombyJob(AmountMoney, TypePay, JobID, IncomeAuto) " _
                                        & "VALUES(?,?,?,?)"
                            .sqlStr = cmdsqlStr
                            .cmdTxt()
                            .SqlParameterClear()
                            ' An amount of zero or blank is stored as NULL rather than 0, in both
                            ' the insert and the update.
                            If Val(gdrow1!AmountMoney & "") = 0 Then
                                .sqlParameter_Value("@p1", "F", DBNull.Value)
                            Else
                                .sqlParameter_Value("@p1", "F", Val(gdrow1!AmountMoney & ""))
                            End If
                            .sqlParameter_Value("@p2", "NV", gdrow1!TypePay)
                            .sqlParameter_Value("@p3", "NM", chk_id)
                            .sqlParameter_Value("@p4", "NV", gdrow1!IncomeAuto)

                        Else
                            cmdsqlStr = " Update GRP_Config_IncombyJob set AmountMoney=?, TypePay=? Where JobID=? and  IncomeAuto=?"
                            .sqlStr = cmdsqlStr
                            .cmdTxt()
                            .SqlParameterClear()

                            If Val(gdrow1!AmountMoney & "") = 0 Then
                                .sqlParameter_Value("@p1", "F", DBNull.Value)
                            Else
                                .sqlParameter_Value("@p1", "F", Val(gdrow1!AmountMoney & ""))
                            End If
                            .sqlParameter_Value("@p2", "NV", gdrow1!TypePay)
                            .sqlParameter_Value("@p3", "NM", chk_id)
                            .sqlParameter_Value("@p4", "NV", gdrow1!IncomeAuto)

                        End If
                        .ExecuteNonQuery()
                    Next


                    .Commit()
                    ' A written income now has its setting row, so a later save updates it.
                    For Each gdrow1 In ds_Table.Tables("Incom").Rows
                        If gdrow1!JobID & "" = "" Then gdrow1!JobID = chk_id
                    Next
                Catch ex As DBConcurrencyException
                    .Rollback()
                    Throw ex
                Catch ex As Exception
                    .Rollback()
                    Throw ex
                End Try
            End With
            Try
                ' Reselects the saved job in the tree by its id. A failure to find it is ignored
                ' and does not affect the save.
                If gexTree.Find(gexTree.RootTable.Columns!jobid, Janus.Windows.GridEX.ConditionOperator.Equal, CDec(chk_id), -1, 1) Then
                End If
            Catch ex As Exception
            End Try

            Try
                ' Only grp_job is accepted here. The other tables keep their change flags until
                ' the next LoadData clears the dataset.
                ds_DataLoad.Tables("grp_job").AcceptChanges()
                MsgBox(TMsg.บันทึกเสร็จเรียบร้อย, MsgBoxStyle.Information, "ข้อความ")

            Catch ex As Exception
                MsgBox(ex.StackTrace)
                Throw ex
            End Try

            ' False is the success result; callers treat True as a failed save.
            Return False
        Catch ex As Exception
            ' The database message text chooses the warning. "duplicate" reports that the code
            ' already exists, "reference" reports that the data is in use and cannot be deleted,
            ' and anything else gets the general cannot-save message.
            If ex.Message Like "*duplicate*" Then
                MsgBox("มีข้อมูลซ้รหัสนี้มีอยู่แล้ว" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "แจ้งเตือน")
            ElseIf ex.Message Like "*reference*" Then
                MsgBox("ข้อมูลนี้ถูกใช้อยู่ ไม่สามารถลบได้" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "แจ้งเตือน")
            Else
                MsgBox(TMsg.ไม่สามารถบันทึกได้ & vbCr & ex.Message, MsgBoxStyle.Exclamation, "แจ้งเตือน")
            End If
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Asks to save only when the job header has changes; position, point and person edits alone do
    ''' not trigger the question. The result is True only when the user chose Yes and SaveData
    ''' failed. The toolbar's navigation cases ignore it and move anyway.
    ''' </summary>
    Private Function ckEditData_FormTextBox() As Boolean
        Dim Byedit As Boolean = False
        Try
            ' Ending the current edit first makes typed but uncommitted header values count as
            ' changes.
            BindingContext(ds_DataLoad, "grp_job").EndCurrentEdit()
        Catch ex As Exception

        End Try

        If Not ds_DataLoad.Tables("grp_job").GetChanges Is Nothing Then
            Byedit = True
        End If

        If Byedit Then
            ' The default button is No, so pressing Enter skips the save.
            If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการเพิ่มใช่หรือไม่, "แจ้งเตือน", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                If SaveData() = True Then
                    Return True
                End If

            End If
        End If
        Return False

    End Function

    ''' <summary>
    ''' Dataset สำหรับสร้างและเลื่อนแถวข้อมูล
    ''' </summary>
    Private Sub PosNa_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A job is loaded only when the tree has rows and its current row is a record rather than
        ' a group or other row type. Any error while reading the tree is swallowed.
        Try
            If pos_na.Count > 0 AndAlso gexTree.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                If pos_na.Count > 0 Then
                    If chkPos_noEvent Then
                    End If
                    LoadData()
                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The tree must be bound to the navigation table before the form takes its currency manager,
    ''' and MoveFirst starts on the first job.
    ''' </summary>
    Private Sub _SetGrdNavigation()
        gexTree.SetDataBinding(ds_Navigation, "navigation")
        gexTree.MoveFirst()
        gexTree.Dock = DockStyle.Fill
    End Sub
    ''' <summary>
    ''' ชุดคำสั่ง SQl สำหรับแสดง เมนูต้นไม ้
    ''' </summary>
    Private Sub LoadNavigation()
        ' The job name column is chosen by language: Cmb6NameE when LoginTime.Lang is "E",
        ' otherwise Cmb6NameT. Only jobs that at least one person of the current company is
        ' assigned to, within LoginTime.L_Wh, are listed, ordered by code.
        ds_Navigation.Clear()
        Dim sqlStr As String = "select GRP_Job.jobid,Cmb6Code jobcode , Cmb6Name" & If(LoginTime.Lang = "E", "E", "T") & " jobname    , GRP_Job.Ck_status  from GRP_Job" _
                               & " INNER JOIN PNM_Cmb6 ON GRP_Job.jobid = PNM_Cmb6.cmb6ID     Where " _
                               & " GRP_Job.JobID in ( select distinct cmb6id   from pnt_person " & LoginTime.L_Wh & " And CompanyID = " & LoginTime.ID_Company & " ) " _
                               & " Order by jobcode"

        da_Navigation.GetDataset(ds_Navigation, sqlStr, "navigation", False)

    End Sub
    ''' <summary>
    ''' ใครเลื่อนpointerให้เป็นข้อมูลปัจจุบัน
    ''' </summary>
    Friend Sub Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Moves the tree to the first row whose GroupID equals the clicked button's Tag.
        gexTree.Find(gexTree.RootTable.Columns!GroupID, Janus.Windows.GridEX.ConditionOperator.Equal, DirectCast(sender, Button).Tag, -1, 1)
    End Sub
    ''' <summary>
    ''' คำสั่งอ่านข้อมูลไส่ dataset ตาราง ตามตำแหน่งปัจจุบัน
    ''' </summary>
    Private Sub LoadData()
        ' While chkPos_noEvent is set, position changes do not reload anything.
        If chkPos_noEvent Then
            Return
        End If
        Try
            ' The whole working dataset is emptied first, so no rows from the previous job survive
            ' into the tables filled below.
            ds_DataLoad.Clear()
        Catch ex As Exception
        End Try

        Dim R1 As DataRowView = Nothing
        ' Load Data ตามเมนูต้นไม้
        ' gexTree.JobID
        Dim sqlW_str As String
        'jobid
        Dim Get_idx As Decimal

        ' With no current tree row, Get_idx stays 0 and each query below is filtered on jobid 0.
        Try
            R1 = pos_na.Current
            Get_idx = R1!jobid & ""
        Catch ex As Exception
            Get_idx = 0
        End Try

        ' total is computed by the query as qua times wage. ShowPositionTotal keeps it in step
        ' while the grid is edited.
        sqlW_str = "select *,(qua*wage) as total from grp_jobposition where jobid = " & Get_idx
        da_DataLoad.GetDataset(ds_DataLoad, sqlW_str, "grp_jobposition", False)

        ' Persons are limited to those whose person record points to this same job and who belong
        ' to the current company, ordered by person code.
        sqlW_str = "select  grp_jobperson.* " & LoginTime.sqlForm & _
                        "   INNER Join GRP_JobPerson ON " & _
                        " PNT_Person.PersonID =  GRP_JobPerson.PersonID AND " & _
                        " PNT_Person.cmb6ID =  GRP_JobPerson.JobID   " & LoginTime.L_Wh & " and companyid = " & LoginTime.ID_Company & "  and  grp_jobperson.jobid = " & Get_idx & "  order by PNT_Person.PersonCode "

        da_DataLoad.GetDataset(ds_DataLoad, sqlW_str, "grp_jobperson", False)

        sqlW_str = "select * from grp_point where jobid = " & Get_idx
        da_DataLoad.GetDataset(ds_DataLoad, sqlW_str, "grp_point", False)

        sqlW_str = "select * from grp_job where jobid = " & Get_idx
        da_DataLoad.GetDataset(ds_DataLoad, sqlW_str, "grp_job", False)
        ' Set Bind formform
        Try
            txtJobCode.Text = R1!jobcode & ""
            txtJobName.Text = R1!jobname & ""
        Catch ex As Exception
        End Try
        '====================================
        'Set รายได้ประจำ คงที่
        '=====================================
        Try
            ds_Table.Tables("Incom").Clear()
        Catch ex As Exception

        End Try
        Dim cmdWh As String
        cmdWh = ""
        cmdWh = " and IncomeCode IN ('I1', 'I2' , 'I3', 'I4' ,'D1', 'D2' , 'D3', 'D4' , 'D5')"
        ' Every shown fixed income of the company with the listed codes is returned. The left join
        ' attaches this job's setting where one exists, and leaves AmountMoney, TypePay and JobID
        ' null where none does. SaveData relies on that null JobID to insert rather than update.
        sqlStr = " SELECT  PR_ConfigIncome.IncomeCode,   PR_ConfigIncome.IncomeNameT, PR_ConfigIncome.IncomeNameE, PR_ConfigIncome.IncomeCode, PR_ConfigIncome.IncomeAuto,  " _
                   & " GRP_Config_IncombyJob.AmountMoney, GRP_Config_IncombyJob.TypePay, GRP_Config_IncombyJob.JobID,  " _
                   & " PR_ConfigIncome.IncomeType " _
                   & " FROM   " _
                   & " PR_ConfigIncome LEFT OUTER JOIN     " _
                   & " (select * from GRP_Config_IncombyJob Where JobID=" & Get_idx & " )  " _
                   & " GRP_Config_IncombyJob ON PR_ConfigIncome.IncomeAuto = GRP_Config_IncombyJob.IncomeAuto   " _
                   & " WHERE    " _
                   & " (PR_ConfigIncome.IncomeShow = 1)" _
                   & " AND (PR_ConfigIncome.IncomeCodeFix = '1')" _
                   & " and Id_Company= " & LoginTime.ID_Company & cmdWh & " order by  PR_ConfigIncome.IncomeType ,PR_ConfigIncome.IncomeCode  "

        da_Table.GetDataset(ds_Table, sqlStr, "Incom", False)
        gexIncom.SetDataBinding(ds_Table, "Incom")
        ' The document list is refreshed for the newly current job.
        LoadFile()
        'Add logic to show data GRP_ShiftHcount
        sqlW_str = "select * from GRP_ShiftHcount where jobid = " & Get_idx
        da_DataLoad.GetDataset(ds_DataLoad, sqlW_str, "GRP_ShiftHcount", False)
        gex_ShiftHcount.SetDataBinding(ds_DataLoad, "GRP_ShiftHcount")

    End Sub



    ''' <summary>
    ''' The job picked in the tree, or 0 when none.
    ''' </summary>
    Private Function CurrentJobID() As Decimal
        ' Val turns an empty or non-numeric jobid into 0. A missing current row throws and also
        ' gives 0, and 0 is what the document handlers use to mean no job.
        Try
            Return Val(CType(pos_na.Current, DataRowView)("jobid") & "")
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Folder of the current job's documents under Path_Server.
    ''' </summary>
    Private Function JobFolder() As String
        ' The folder is named by the job id alone. For example, job 15 gives Path_Server combined
        ' with "15", and no current job gives the folder "0".
        Return System.IO.Path.Combine(Path_Server, CStr(CurrentJobID()))
    End Function

    ''' <summary>
    ''' Lists the documents kept for the current job (name, size, date) in the document grid.
    ''' </summary>
    Private Sub LoadFile()
        ' The columns, the table's place in DSFile and dvDoc are set up only on the first call.
        ' Later calls just clear and refill the same table, so the grid keeps its view.
        If DTFile.Columns.Count = 0 Then
            DTFile.Columns.Add("FileName", GetType(String))
            DTFile.Columns.Add("FileSize", GetType(Long))
            DTFile.Columns.Add("FileDate", GetType(Date))
            DTFile.Columns.Add("FilePath", GetType(String))
            DSFile.Tables.Add(DTFile)
            dvDoc = New DataView(DTFile)
        End If
        DTFile.Clear()
        ' Only files directly in the job folder are listed, and a missing folder gives an empty
        ' list.
        If System.IO.Directory.Exists(JobFolder()) Then
            For Each f As String In System.IO.Directory.GetFiles(JobFolder())
                Dim fi As New System.IO.FileInfo(f)
                DTFile.Rows.Add(fi.Name, fi.Length, fi.LastWriteTime, fi.FullName)
            Next
        End If
        gex.DataSource = dvDoc
    End Sub

    ''' <summary>
    ''' Opens the selected file with the program the system associates with it. Nothing happens when
    ''' no row is selected or the file is gone.
    ''' </summary>
    Private Sub OpenDocument()
        If gex.GetRow() Is Nothing Then Exit Sub
        Dim f As String = gex.GetValue("FilePath") & ""
        If f <> "" AndAlso System.IO.File.Exists(f) Then Process.Start(f)
    End Sub

    Private Sub frmJob_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without a configured Path_Server, documents go to a DocumentJob folder beside the
        ' application.
        If Path_Server = "" Then Path_Server = System.IO.Path.Combine(Application.StartupPath, "DocumentJob")
        LoadNavigation()
        _SetGrdNavigation()
        ' pos_na is taken after the tree is bound, and assigning it attaches
        ' pos_na_PositionChanged. LoadData is therefore called directly for the first job.
        pos_na = CType(BindingContext(ds_Navigation, "navigation"), CurrencyManager)
        LoadData()
        ' pos_da is taken after LoadData has filled grp_job, and the header panel is bound to that
        ' same table.
        pos_da = CType(BindingContext(ds_DataLoad, "grp_job"), CurrencyManager)
        SetDataBindings("grp_job", Panel1)
        gexLeaveForm.SetDataBinding(ds_DataLoad, "grp_jobposition")
        grdPerson.SetDataBinding(ds_DataLoad, "grp_jobperson")
        gexPoint.SetDataBinding(ds_DataLoad, "grp_point")
        ' The form opens read-only, and the toolbar matches that browse state.
        SetEnable(False)
        SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "")
    End Sub

    Private Sub frmJob_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter moves to the next box, as Tab does.
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Forwards to PosNa_PositionChanged, so a move in the tree reloads the job.
    ''' </summary>
    Private Sub pos_na_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pos_na.PositionChanged
        PosNa_PositionChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Tag 2 unlocks the job, 4 saves it, 5 drops the edits, 6 to 9 move through the jobs and 13
    ''' closes.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' All three grids first commit their pending cell edits into the datasets with UpdateData,
        ' so SaveData sees them as changes. After saving, the job is reloaded and the form returns
        ' to read-only, whether or not the save succeeded.
        Select Case e.Button.Tag
            Case 2
                SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, "")
                SetEnable(True)
            Case 4
                gexLeaveForm.UpdateData()
                gexPoint.UpdateData()
                grdPerson.UpdateData()
                If SaveData() = False Then
                    MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                LoadData()
                SetEnable(False)
                SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "")
            Case 5
                LoadData()
                SetEnable(False)
                SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "")
            Case 6
                ' Each move first offers to save header changes, and the position is kept between
                ' 0 and Count - 1.
                ckEditData_FormTextBox()
                pos_na.Position = 0
            Case 7
                ckEditData_FormTextBox()
                If pos_na.Position > 0 Then pos_na.Position -= 1
            Case 8
                ckEditData_FormTextBox()
                If pos_na.Position < pos_na.Count - 1 Then pos_na.Position += 1
            Case 9
                ckEditData_FormTextBox()
                pos_na.Position = pos_na.Count - 1
            Case 13
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Adds a document to the current job: the picked file is copied into the job's folder.
    ''' </summary>
    Private Sub ToolStripLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel3.Click
        ' Documents need a current job, so an id of 0 stops here.
        If CurrentJobID() = 0 Then Exit Sub
        Using dlg As New OpenFileDialog
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            System.IO.Directory.CreateDirectory(JobFolder())
            ' A file with the same name already in the job folder is overwritten.
            System.IO.File.Copy(dlg.FileName, System.IO.Path.Combine(JobFolder(), System.IO.Path.GetFileName(dlg.FileName)), True)
        End Using
        LoadFile()
    End Sub

    Private Sub ToolStripLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click
        OpenDocument()
    End Sub

    ''' <summary>
    ''' Deletes the selected document of the current job after confirmation.
    ''' </summary>
    Private Sub ToolStripLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
        ' The file must still exist before confirmation is asked. The default button is No.
        If gex.GetRow() Is Nothing Then Exit Sub
        Dim f As String = gex.GetValue("FilePath") & ""
        If f = "" OrElse Not System.IO.File.Exists(f) Then Exit Sub
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        System.IO.File.Delete(f)
        LoadFile()
    End Sub

    ''' <summary>
    ''' Opens the current job's document folder.
    ''' </summary>
    Private Sub ToolStripLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel4.Click
        If CurrentJobID() = 0 Then Exit Sub
        ' The folder is created first, so opening it works even before any document was added.
        System.IO.Directory.CreateDirectory(JobFolder())
        Process.Start(JobFolder())
    End Sub

    Private Sub gex_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gex.DoubleClick
        OpenDocument()
    End Sub

    Private Sub gex_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gex.LinkClicked
        OpenDocument()
    End Sub

    ''' <summary>
    ''' New position rows belong to the current job.
    ''' </summary>
    Private Sub gexLeaveForm_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexLeaveForm.AddingRecord
        gexLeaveForm.SetValue("jobid", CurrentJobID())
    End Sub

    ''' <summary>
    ''' The count and the wage must be numbers.
    ''' </summary>
    Private Sub gexLeaveForm_UpdatingCell(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles gexLeaveForm.UpdatingCell
        Select Case e.Column.Key.ToLower
            Case "qua", "wage"
                ' An empty value is allowed. Any other non-numeric text cancels the edit, and the
                ' cell keeps its old value.
                If (e.Value & "") <> "" AndAlso Not IsNumeric(e.Value) Then e.Cancel = True
        End Select
    End Sub

    Private Sub gexLeaveForm_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexLeaveForm.UpdatingRecord
        ' A row whose jobid is still empty or 0 when it is committed is given the current job, so
        ' SaveData's inserts keep it with that job.
        If Val(gexLeaveForm.GetValue("jobid") & "") = 0 Then gexLeaveForm.SetValue("jobid", CurrentJobID())
    End Sub

    ''' <summary>
    ''' total is the count times the wage of the row.
    ''' </summary>
    Private Sub ShowPositionTotal()
        Try
            ' For example, qua 3 and wage 450 show 1350. The value is only for display, since
            ' SaveData computes its own sums and never writes total.
            gexLeaveForm.SetValue("total", Val(gexLeaveForm.GetValue("qua") & "") * Val(gexLeaveForm.GetValue("wage") & ""))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub gexLeaveForm_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexLeaveForm.RecordAdded
        ShowPositionTotal()
    End Sub

    Private Sub gexLeaveForm_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexLeaveForm.RecordUpdated
        ShowPositionTotal()
    End Sub

    Private Sub gexLeaveForm_Error(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ErrorEventArgs) Handles gexLeaveForm.Error
        ' The grid's own error box is replaced by a warning with just the exception message.
        e.DisplayErrorMessage = False
        MessageBox.Show(e.Exception.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    ''' <summary>
    ''' New point rows belong to the current job.
    ''' </summary>
    Private Sub gexPoint_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexPoint.AddingRecord
        gexPoint.SetValue("jobid", CurrentJobID())
    End Sub

    Private Sub gexPoint_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexPoint.UpdatingRecord
        ' As with positions, a point row that reaches commit without a job id is given the current
        ' job.
        If Val(gexPoint.GetValue("jobid") & "") = 0 Then gexPoint.SetValue("jobid", CurrentJobID())
    End Sub

    ''' <summary>
    ''' Jobs no longer in use (Ck_status "ยกเลิกการใช้งาน") are shown grey and struck out.
    ''' </summary>
    Private Sub gexTree_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTree.FormattingRow
        ' A row without a Ck_status cell, or any other formatting error, is ignored, and the row
        ' keeps its default style.
        Try
            If (e.Row.Cells("Ck_status").Value & "") = "ยกเลิกการใช้งาน" Then
                Dim st As New Janus.Windows.GridEX.GridEXFormatStyle
                st.ForeColor = Color.Gray
                st.FontStrikeout = Janus.Windows.GridEX.TriState.True
                e.Row.RowStyle = st
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
