' Edits and saves one approval group: the person pickers, group code, remark and list of cmb
' entries, plus company-level HR alert and cross-company flags. The kind of group is chosen by
' m_OtLeave ("ot", "leave", "welfare", "allowance", "trainning", or anything else for time
' in/out), and that picks which tables and columns are written. SaveData writes the settings flags
' first and then saves the group in one transaction. It then reloads the group's row into
' ds_Navigation, which feeds the gexTree grid. When the pos_na position moves,
' PosNa_PositionChanged offers to save pending edits through ckEditData_FormTextBox before
' LoadData runs. Option Compare Text makes every string test here ignore case, so "Leave" matches
' "leave" and "Duplicate key" matches Like "*duplicate*".
Option Compare Text
Imports Tiger
Partial Public Class frmApproveToPerson
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, PosNa_PositionChanged skips the unsaved-changes prompt and goes straight to
    ''' LoadData.
    ''' </summary>
    Private chkPos_noEvent As Boolean
    ''' <summary>
    ''' ds_Navigation holds the "navigation" table shown in gexTree. ds_DataLoad holds the edited
    ''' group row in "TAM_Approvegroup" and its entries in "TAM_ApprovecmbShow".
    ''' </summary>
    Private ds_Navigation, ds_DataLoad As DataSet
    Private TMsg As Msg
    ''' <summary>
    ''' Company key, concatenated into every WHERE and SELECT that scopes settings and groups to one
    ''' company.
    ''' </summary>
    Private m_CompanyID As Integer
    ''' <summary>
    ''' Selects the group family (compared case-insensitively). Any value other than the five named
    ''' ones falls through to the time in/out tables.
    ''' </summary>
    Public Property m_OtLeave As String


    ''' <summary>
    ''' Written to pmkapprovepattern only when saving a leave group under
    ''' TypeCaseProcess.JALTELIX_30.
    ''' </summary>
    Private JALTELIXApprovePattern As String

    Friend WithEvents mcc_PersonID1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mcc_PersonID2 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mcc_PersonID3 As Janus.Windows.GridEX.EditControls.MultiColumnCombo

    Friend WithEvents txt_groupcode As System.Windows.Forms.TextBox
    Friend WithEvents txt_remark As System.Windows.Forms.TextBox

    Friend WithEvents gexTree As Janus.Windows.GridEX.GridEX
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents mcc_PersonID5 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mcc_PersonID4 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    ''' <summary>
    ''' pos_na tracks the navigation list and raises the position change that reloads the form.
    ''' pos_da tracks the edited group row that SaveData commits.
    ''' </summary>
    Friend WithEvents pos_na As System.Windows.Forms.CurrencyManager
    Friend WithEvents pos_da As System.Windows.Forms.CurrencyManager

#Region "Save Data"

    ''' <summary>
    ''' Returns True when the save did not finish (data error, failed flag update or database error)
    ''' and False after a successful commit. Callers treat True as "stay on this record".
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim m_id As Integer

        Try
            ' Position -1 means no current row to end an edit on, so only _BeforeSave runs.
            If Me.pos_da.Position = -1 Then
                _BeforeSave()
            Else
                Me.pos_da.EndCurrentEdit()

                ' A pending binding error stops the save before anything reaches the database.
                If Me.HasDataError = True Then Return True
                _BeforeSave()
            End If

            Try
                cExecute = New connExecute
                ' The statement has no WHERE clause, so the ShowAllCompany flag from CheckBox2 is
                ' set on every row of TAM_ConfigProgramTime, passed as 1 or 0.
                cmdsqlStr = " Update TAM_ConfigProgramTime set ShowAllCompany = ?  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                If CheckBox2.Checked = True Then
                    cExecute.sqlParameter_Value("@p1", "B", 1)
                Else
                    cExecute.sqlParameter_Value("@p1", "B", 0)
                End If


                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                If Lang = "T" Then
                    MsgBox("ตั้งค่า อนุมัติข้ามบริษัทไม่ได้ : " & vbCrLf & ex.Message)
                Else
                    MsgBox("Can not set across the company : " & vbCrLf & ex.Message)
                End If
                ' This flag update and the HR-alert update below run outside the transaction
                ' opened later. A rollback of the group save therefore leaves them applied.
                Return True
            End Try


            ' Each branch writes CheckBox1's state to a different CkHR_Alert column of the company
            ' row. The "leave" branch, for example, writes CkHR_Alert, and "ot" writes
            ' CkHR_AlertOT.
            If m_OtLeave = "leave" Then
                Try

                    cExecute = New connExecute
                    cmdsqlStr = "Update TAM_SETUPCompany set CkHR_Alert =?  Where id_company=" & m_CompanyID
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()

                    If CheckBox1.Checked = True Then
                        cExecute.sqlParameter_Value("@p1", "B", 1)
                    Else
                        cExecute.sqlParameter_Value("@p1", "B", 0)
                    End If

                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                    If Lang = "T" Then
                        MsgBox("ตั้งค่า Hr อนุมัติไม่ได้เพราะ : " & vbCrLf & ex.Message)
                    Else
                        MsgBox("Can not set Hr Approve : " & vbCrLf & ex.Message)
                    End If
                    Return True
                End Try
            ElseIf m_OtLeave = "ot" Then
                Try
                    cExecute = New connExecute
                    cmdsqlStr = " Update TAM_SETUPCompany set  CkHR_AlertOT =?    " & _
                                " Where id_company=" & m_CompanyID
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()

                    If CheckBox1.Checked = True Then
                        cExecute.sqlParameter_Value("@p1", "B", 1)
                    Else
                        cExecute.sqlParameter_Value("@p1", "B", 0)
                    End If

                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                    If Lang = "T" Then
                        MsgBox("ตั้งค่า Hr อนุมัติไม่ได้เพราะ : " & vbCrLf & ex.Message)
                    Else
                        MsgBox("Can not set Hr Approve : " & vbCrLf & ex.Message)
                    End If
                    Return True
                End Try
            ElseIf m_OtLeave = "welfare" Then
                Try

                    cExecute = New connExecute
                    cmdsqlStr = " Update TAM_SETUPCompany set CkHR_AlertWelfare =?    " & _
                                " Where id_company=" & m_CompanyID
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()

                    If CheckBox1.Checked = True Then
                        cExecute.sqlParameter_Value("@p1", "B", 1)
                    Else
                        cExecute.sqlParameter_Value("@p1", "B", 0)
                    End If

                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                    If Lang = "T" Then
                        MsgBox("ตั้งค่า Hr อนุมัติไม่ได้เพราะ : " & vbCrLf & ex.Message)
                    Else
                        MsgBox("Can not set Hr Approve : " & vbCrLf & ex.Message)
                    End If
                    Return True
                End Try

            ElseIf m_OtLeave = "allowance" Then
                Try

                    cExecute = New connExecute
                    cmdsqlStr = " Update TAM_SETUPCompany set CkHR_AlertAllowance =?    " & _
                                " Where id_company=" & m_CompanyID
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()

                    If CheckBox1.Checked = True Then
                        cExecute.sqlParameter_Value("@p1", "B", 1)
                    Else
                        cExecute.sqlParameter_Value("@p1", "B", 0)
                    End If

                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                    If Lang = "T" Then
                        MsgBox("ตั้งค่า Hr อนุมัติไม่ได้เพราะ : " & vbCrLf & ex.Message)
                    Else
                        MsgBox("Can not set Hr Approve : " & vbCrLf & ex.Message)
                    End If
                    Return True
                End Try
            ElseIf m_OtLeave = "trainning" Then
                Try

                    cExecute = New connExecute
                    cmdsqlStr = " Update TAM_SETUPCompany set CkHR_AlertTrainning=?    " & _
                                " Where id_company=" & m_CompanyID
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()

                    If CheckBox1.Checked = True Then
                        cExecute.sqlParameter_Value("@p1", "B", 1)
                    Else
                        cExecute.sqlParameter_Value("@p1", "B", 0)
                    End If

                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                    If Lang = "T" Then
                        MsgBox("ตั้งค่า Hr อนุมัติไม่ได้เพราะ : " & vbCrLf & ex.Message)
                    Else
                        MsgBox("Can not set Hr Approve : " & vbCrLf & ex.Message)
                    End If
                    Return True
                End Try
            Else
                ' The time in/out flag is written only when CheckBox1 is shown. A hidden box
                ' leaves CkHR_AlertTimeInOut as it is.
                If CheckBox1.Visible Then
                    Try
                        cExecute = New connExecute

                        cmdsqlStr = " Update TAM_SETUPCompany set  CkHR_AlertTimeInOut=?    " & _
                                       " Where id_company=" & m_CompanyID
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        If CheckBox1.Checked = True Then
                            cExecute.sqlParameter_Value("@p1", "B", 1)
                        Else
                            cExecute.sqlParameter_Value("@p1", "B", 0)
                        End If

                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception
                        If Lang = "T" Then
                            MsgBox("ตั้งค่า Hr อนุมัติไม่ได้เพราะ : " & vbCrLf & ex.Message)
                        Else
                            MsgBox("Can not set Hr Approve : " & vbCrLf & ex.Message)
                        End If
                        Return True
                    End Try
                End If

            End If
            ' The form's default property, given the group row's state, returns the connExecute
            ' used for the rest of the save. No SQL text for the group write is set in this
            ' method, so it comes with that object. Rows(0) requires the group table to hold at
            ' least one row.
            Dim cExecuteTrans As connExecute = Me(Me.ds_DataLoad.Tables("TAM_Approvegroup").Rows(0).RowState)

            Try


                cExecuteTrans.BeginTransaction()


                ' Parameters follow the row state. Unchanged and Modified pass nine values plus
                ' the original groupid as @p10. Added passes the nine values without an id.
                ' Deleted passes only the id.
                Select Case Me.ds_DataLoad.Tables("TAM_Approvegroup").Rows(0).RowState
                    Case DataRowState.Unchanged, DataRowState.Modified
                        ' The Original version is read so the key is the one stored in the
                        ' database, even if groupid was edited on screen.
                        m_id = Me.ds_DataLoad.Tables("TAM_Approvegroup").Rows(0).Item("groupid", DataRowVersion.Original)



                        cExecuteTrans.parameter("@p1", Me.txt_groupcode.Text.Trim)
                        cExecuteTrans.parameter("@p2", Me.mcc_PersonID1.Value)
                        cExecuteTrans.parameter("@p3", Me.mcc_PersonID2.Value)
                        cExecuteTrans.parameter("@p4", Me.mcc_PersonID3.Value)
                        cExecuteTrans.parameter("@p5", Me.txt_remark.Text.Trim)
                        cExecuteTrans.parameter("@p6", m_CompanyID)
                        cExecuteTrans.parameter("@p7", Me.mcc_PersonID4.Value)
                        cExecuteTrans.parameter("@p8", Me.mcc_PersonID5.Value)
                        cExecuteTrans.parameter("@p9", Me.mcc_PersonID6.Value)
                        cExecuteTrans.parameter("@p10", m_id)


                    Case DataRowState.Added

                        cExecuteTrans.parameter("@p1", Me.txt_groupcode.Text.Trim)
                        cExecuteTrans.parameter("@p2", Me.mcc_PersonID1.Value)
                        cExecuteTrans.parameter("@p3", Me.mcc_PersonID2.Value)
                        cExecuteTrans.parameter("@p4", Me.mcc_PersonID3.Value)
                        cExecuteTrans.parameter("@p5", Me.txt_remark.Text.Trim)
                        cExecuteTrans.parameter("@p6", m_CompanyID)
                        cExecuteTrans.parameter("@p7", Me.mcc_PersonID4.Value)
                        cExecuteTrans.parameter("@p8", Me.mcc_PersonID5.Value)
                        cExecuteTrans.parameter("@p9", Me.mcc_PersonID6.Value)

                    Case DataRowState.Deleted
                        ' A deleted DataRow cannot return its Current version, so the key must
                        ' come from the Original version.
                        m_id = Me.ds_DataLoad.Tables("TAM_Approvegroup").Rows(0).Item("groupid", DataRowVersion.Original)
                        cExecuteTrans.parameter("@p1", m_id)

                End Select

                ' Unchanged rows had parameters set above but are not written. Only Added,
                ' Modified and Deleted rows execute the group statement.
                If Me.ds_DataLoad.Tables("TAM_Approvegroup").Rows(0).RowState <> DataRowState.Unchanged Then
                    cExecuteTrans.ExecuteNonQuery()
                End If

                If Me.ds_DataLoad.Tables("TAM_Approvegroup").Rows(0).RowState = DataRowState.Added Then
                    'เอา id auto เข้าใน table item
                    cExecuteTrans.sqlStr = "select @@identity"
                    ' @@identity returns the last identity generated on this connection. Read
                    ' inside the same transaction, it gives the new group's id, so every later
                    ' statement keys on it. If the insert created group 57, m_id becomes 57 and
                    ' the cmb rows below are inserted with groupid 57.
                    cExecuteTrans.cmdTxt()
                    ' Clears the nine insert parameters so the scalar query runs without them.
                    cExecuteTrans.parameterClear()

                    m_id = cExecuteTrans.ExecuteScalar()
                End If

                '----------

                'jaltelixApprovePattern


                If Sys.TypeCaseProcess = TypeCaseProcess.JALTELIX_30 AndAlso m_OtLeave = "leave" Then
                    ' The approve pattern and Sunday case apply only to leave groups in
                    ' JALTELIX_30. Val returns 0 when ComboBox1 holds no leading number.
                    If Not Me.ds_DataLoad.Tables("TAM_Approvegroup").Rows(0).RowState = DataRowState.Deleted Then
                        ' For Unchanged or Modified groups, m_id is the original key. For Added
                        ' groups, it is the identity value read above. Val(ComboBox1.Text) yields
                        ' 0 when the text does not begin with a number.
                        cExecuteTrans.sqlStr = "update TAM_ApproveLeaveGroup set pmkapprovepattern=? , JALTELIXApproveCaseLeaveSunday=? where groupid=" & m_id
                        cExecuteTrans.cmdTxt()
                        cExecuteTrans.parameterClear()
                        cExecuteTrans.sqlParameter_Value("@p1", "C", JALTELIXApprovePattern)
                        cExecuteTrans.sqlParameter_Value("@p2", "I", Val(ComboBox1.Text))
                        cExecuteTrans.ExecuteNonQuery()
                        cExecuteTrans.parameterClear()
                    End If

                End If

                '---------------
                'norrarix engin
                If Sys.TypeCaseProcess = TypeCaseProcess.telrevexเอ็นจิ้น_136 AndAlso m_OtLeave = "ot" Then
                    If Not Me.ds_DataLoad.Tables("TAM_Approvegroup").Rows(0).RowState = DataRowState.Deleted Then
                        ' Applies only to "ot" groups under this TypeCaseProcess value. The text
                        ' box content is sent as an NV parameter.
                        cExecuteTrans.sqlStr = "update TAM_ApproveGroup set Email_NorrarixEngine=? where groupid=" & m_id
                        cExecuteTrans.cmdTxt()
                        cExecuteTrans.parameterClear()
                        cExecuteTrans.sqlParameter_Value("@p1", "NV", Me.txt_norrarix_engin.Text)
                        cExecuteTrans.ExecuteNonQuery()
                        cExecuteTrans.parameterClear()
                    End If
                End If
                '--------------
                If Me.ds_DataLoad.Tables("TAM_ApprovecmbShow").GetChanges Is Nothing AndAlso Me.ds_DataLoad.Tables("TAM_Approvegroup").Rows(0).RowState <> DataRowState.Deleted Then
                Else
                    If m_OtLeave = "ot" Then
                        cExecuteTrans.sqlStr = "delete TAM_ApproveCmb where groupid=?"
                    ElseIf m_OtLeave = "leave" Then
                        cExecuteTrans.sqlStr = "delete TAM_ApproveLeaveCmb where groupid=?"
                    ElseIf m_OtLeave = "welfare" Then
                        cExecuteTrans.sqlStr = "delete TAM_ApproveWelfareCmb where groupid=?"
                    ElseIf m_OtLeave = "allowance" Then
                        cExecuteTrans.sqlStr = "delete TAM_ApproveAllowanceCmb where groupid=?"
                    ElseIf m_OtLeave = "trainning" Then
                        cExecuteTrans.sqlStr = "delete TAM_ApproveTrainningCmb where groupid=?"
                    Else
                        cExecuteTrans.sqlStr = "delete TAM_ApproveTimeInoutCmb where groupid=?"
                    End If
                    ' In the deleted-group case, this delete runs after the group's own statement
                    ' has already executed in the same transaction.
                    cExecuteTrans.cmdTxt()
                    cExecuteTrans.parameterClear()
                    cExecuteTrans.sqlParameter_Value("@p1", "NM", m_id)
                    cExecuteTrans.ExecuteNonQuery()
                End If
                ' Inserts run only when the list changed and the group survives. A list emptied on
                ' screen is therefore deleted without any inserts.
                If Me.ds_DataLoad.Tables("TAM_ApprovecmbShow").GetChanges Is Nothing OrElse Me.ds_DataLoad.Tables("TAM_Approvegroup").Rows(0).RowState = DataRowState.Deleted Then
                Else


                    If m_OtLeave = "ot" Then
                        cExecuteTrans.sqlStr = "insert into TAM_Approvecmb(groupid,cmbid) values (?,?)"
                    ElseIf m_OtLeave = "leave" Then
                        cExecuteTrans.sqlStr = "insert into TAM_ApproveLeaveCmb(groupid,cmbid) values (?,?)"

                    ElseIf m_OtLeave = "welfare" Then
                        cExecuteTrans.sqlStr = "insert into TAM_ApproveWelfareCmb(groupid,cmbid) values (?,?)"
                    ElseIf m_OtLeave = "allowance" Then
                        cExecuteTrans.sqlStr = "insert into TAM_ApproveAllowanceCmb(groupid,cmbid) values (?,?)"
                    ElseIf m_OtLeave = "trainning" Then
                        cExecuteTrans.sqlStr = "insert into TAM_ApproveTrainningCmb(groupid,cmbid) values (?,?)"
                    Else
                        cExecuteTrans.sqlStr = "insert into TAM_ApproveTimeInoutCmb(groupid,cmbid) values (?,?)"
                    End If
                    cExecuteTrans.cmdTxt()
                    cExecuteTrans.parameterClear()
                    cExecuteTrans.sqlParameter_Value("@p1", "NM", m_id)
                    ' @p2 is created empty here and then overwritten for each row inside the loop,
                    ' so one command is reused for every insert.
                    cExecuteTrans.sqlParameter_Value("@p2", "NM", Nothing)


                    ' CurrentRows excludes rows deleted on screen and includes added and unchanged
                    ' ones. The full current list is written back after the delete above. With
                    ' three entries shown, the loop runs three inserts.
                    Dim drfilter As DataRow() = Me.ds_DataLoad.Tables("TAM_ApprovecmbShow").Select("", "", DataViewRowState.CurrentRows)
                    Dim dr_data As DataRow
                    Dim i As Integer
                    For i = 0 To drfilter.Length - 1
                        dr_data = drfilter(i)
                        cExecuteTrans.parameter("@p2", dr_data.Item("cmbid"))
                        cExecuteTrans.ExecuteNonQuery()
                    Next
                End If

                ' Reloads the saved group's navigation row by company and group code, so the grid
                ' shows the stored values, including any new id.
                If Not Me.ds_DataLoad.Tables("TAM_Approvegroup").Rows(0).RowState = DataRowState.Deleted Then

                    Dim strShow As String
                    If m_OtLeave = "ot" Then
                        strShow = "select * from TAM_ApproveGroup where companyid = " & m_CompanyID
                    ElseIf m_OtLeave = "leave" Then
                        strShow = "select * from TAM_ApproveLeaveGroup where companyid = " & m_CompanyID
                    ElseIf m_OtLeave = "welfare" Then
                        strShow = "select * from TAM_ApproveWelfareGroup where companyid = " & m_CompanyID
                    ElseIf m_OtLeave = "allowance" Then
                        strShow = "select * from TAM_ApproveAllowanceGroup where companyid = " & m_CompanyID
                    ElseIf m_OtLeave = "trainning" Then
                        strShow = "select * from TAM_ApproveTrainningGroup where companyid = " & m_CompanyID
                    Else
                        strShow = "select * from TAM_ApproveTimeInoutGroup where companyid = " & m_CompanyID
                    End If

                    ' Doubling single quotes keeps the code valid inside the literal; a code O'N
                    ' is sent as 'O''N'.
                    strShow = strShow & " and groupcode='" & Me.txt_groupcode.Text.Trim.Replace("'", "''") & "'"

                    cExecuteTrans.parameterClear()
                    ' OverwriteChanges lets the fresh database values replace any row already held
                    ' in the "navigation" table. The reader runs on the transaction's connection
                    ' before the commit.
                    Me.ds_Navigation.Load(cExecuteTrans.ExecuteReader(strShow), LoadOption.OverwriteChanges, New String() {"navigation"})

                End If


                '-----------insert--------------------------
                cExecuteTrans.Commit()
            Catch ex As DBConcurrencyException

                ' Both catch blocks roll back and rethrow, so the outer handler shows the message
                ' and SaveData returns True.
                cExecuteTrans.Rollback()
                Throw ex
            Catch ex As Exception
                cExecuteTrans.Rollback()
                Throw ex

            Finally

            End Try
            '-----------end insert----------------------


            If Me.gexTree.Find(Me.gexTree.RootTable.Columns("groupid"), Janus.Windows.GridEX.ConditionOperator.Equal, CDec(m_id), -1, 1) Then
            End If


            ' After the commit, the grid search above selects the saved group. AcceptChanges then
            ' marks the group table unchanged, so ckEditData_FormTextBox no longer sees pending
            ' edits for it.
            Try
                Me.ds_DataLoad.Tables("TAM_Approvegroup").AcceptChanges()
                MsgBox(TMsg.บันทึกเสร็จเรียบร้อย, MsgBoxStyle.Information)

            Catch ex As Exception
                MsgBox(ex.StackTrace)

                Throw ex
            End Try
            ' Reached only after the commit and AcceptChanges succeed.
            Return False

        Catch ex As Exception

            ' The message is picked by matching the database error text. With Option Compare Text,
            ' "Duplicate" and "REFERENCE" match as well.
            If ex.Message Like "*duplicate*" Then
                MsgBox(TMsg.มีข้อมูลซ้ำ & TMsg.รหัสนี้มีอยู่แล้ว & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            ElseIf ex.Message Like "*reference*" Then
                MsgBox(TMsg.DataInUse & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            Else
                MsgBox(TMsg.ไม่สามารถบันทึกได้ & vbCr & ex.Message, MsgBoxStyle.Exclamation)
            End If

            Return True
        Finally

        End Try


    End Function
    ''' <summary>
    ''' Returns True only when the user agreed to save and SaveData reported failure. Answering No,
    ''' or having no changes, lets the function end with its default False.
    ''' </summary>
    Private Function ckEditData_FormTextBox() As Boolean
        Dim haveObmevik As Boolean = False
        Try
            ' Ending the edit pushes values still in the bound controls into the DataSet, so
            ' GetChanges below sees them. Errors from ending the edit are ignored.
            Me.BindingContext(Me.ds_DataLoad, "TAM_Approvegroup").EndCurrentEdit()
        Catch ex As Exception
        End Try

        If Me.ds_DataLoad.Tables("TAM_Approvegroup").GetChanges Is Nothing Then

        Else
            haveObmevik = True
        End If

        If haveObmevik = True Then
            ' The default button is No (Button2), so pressing Enter keeps the edits unsaved and
            ' lets navigation continue.
            If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                If SaveData() = True Then Return True
            End If
        End If


    End Function

#End Region

    ''' <summary>
    ''' Runs LoadData for the new navigation position. First it may stop navigation when the user
    ''' chose to save and the save failed. Any exception is swallowed, so a failed load leaves the
    ''' form as it was.
    ''' </summary>
    Private Sub PosNa_PositionChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Acts only when the navigation list has rows and the grid's current row is a data
            ' record, not a group or other row type.
            If Me.pos_na.Count > 0 AndAlso Me.gexTree.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then

                If Me.pos_na.Count > 0 Then
                    If Me.chkPos_noEvent = False Then
                        ' Exit Sub keeps the unsaved record on screen by skipping LoadData.
                        If Me.ckEditData_FormTextBox() = True Then Exit Sub
                    End If
                    LoadData()

                End If
            End If
        Catch ex As Exception

        End Try


    End Sub

#Region "control pos and TreeView"
    ''' <summary>
    ''' Binds gexTree to the "navigation" table and moves to its first row so a record is current.
    ''' It then fills the grid to its container.
    ''' </summary>
    Private Sub _SetGrdNavigation()
        Me.gexTree.SetDataBinding(ds_Navigation, "navigation")

        Me.gexTree.MoveFirst()

        Me.gexTree.Dock = DockStyle.Fill
    End Sub
#End Region


End Class
