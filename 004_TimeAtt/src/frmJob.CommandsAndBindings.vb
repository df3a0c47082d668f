' Builds the database commands and data bindings behind the job form, with a toggle for editing
' its inputs and grids. GetExec returns a connExecute prepared for one DataRowState, with SQL
' against grp_job and its ordered parameter list. SetDataBindings links tagged controls inside
' given containers to columns of ds_DataLoad. SetEnable switches the same editors and grids
' between read-only and editable.
Imports System.Data.SqlClient
Imports Utility
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports Microsoft
Imports Microsoft.Office.Interop.Word
Imports Janus.Windows.GridEX.EditControls
Partial Public Class frmJob
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the SQL text and the order and type code of each parameter are fixed here; every
    ''' parameter is added with Nothing as its value. Any other row state, such as Detached, returns
    ''' a connExecute whose SQL was never set.
    ''' </summary>
    Private ReadOnly Property GetExec(ByVal xKey As DataRowState) As connExecute
        Get
            Dim xExec As connExecute = New connExecute("")

            Select Case xKey
                Case DataRowState.Added
                    With xExec
                        ' Insert fills only remark and man, so a new job's other columns come from
                        ' the table, not from this command.
                        .sqlStr = "insert into grp_job(remark,man) values (?,?)"
                        .cmdConnection()
                        ' The placeholders are positional "?" marks, so the order of
                        ' sqlParameter_Value calls must match their order in the SQL text.
                        .sqlParameter_Value("@p1", "T", Nothing)
                        .sqlParameter_Value("@p2", "I", Nothing)
                    End With
                Case DataRowState.Deleted
                    With xExec
                        .sqlStr = "delete grp_job where jobid=?"
                        .cmdConnection()
                        .sqlParameter_Value("@p1", "NM", Nothing)
                    End With
                ' Unchanged rows are grouped with Modified, so asking for an Unchanged row still
                ' gets the full update command.
                Case DataRowState.Modified, DataRowState.Unchanged
                    With xExec
                        ' Twenty-three columns are set and jobid is the twenty-fourth placeholder
                        ' in the WHERE clause. Adding a column means inserting a matching
                        ' parameter at the same position and renumbering the rest.
                        .sqlStr = "update grp_job set remark=?,man=?,startdate=?,enddate=?,budget=? " _
                            & " ,JobCostName_1=? " _
                            & " ,JobCostName_2=? " _
                            & ",JobCostName_3=? " _
                            & " ,JobCostName_4=? " _
                            & " ,JobCostName_5=? " _
                            & " ,JobCostName_6=? " _
                            & " ,JobCost_1=? " _
                            & ",JobCost_2=?" _
                            & ",JobCost_3=?" _
                            & ",JobCost_4=?" _
                            & ",JobCost_5=?" _
                            & ",JobCost_6=?" _
                            & ",CancelDate=? " _
                            & ",Email=? " _
                            & ",Ck_status=?" _
                            & ", SocialRateMoney_bydep=? " _
                            & ", RateMoney_bydepPer12=?   " _
                            & ",MachineCode=?  " _
                            & " where jobid=?"
                        .cmdConnection()
                        .sqlParameter_Value("@p1", "T", Nothing)
                        .sqlParameter_Value("@p2", "I", Nothing)
                        .sqlParameter_Value("@p3", "D", Nothing)
                        .sqlParameter_Value("@p4", "D", Nothing)
                        .sqlParameter_Value("@p5", "NM", Nothing)
                        .sqlParameter_Value("@p6", "NV", Nothing)
                        .sqlParameter_Value("@p7", "NV", Nothing)
                        .sqlParameter_Value("@p8", "NV", Nothing)
                        .sqlParameter_Value("@p9", "NV", Nothing)
                        .sqlParameter_Value("@p10", "NV", Nothing)
                        .sqlParameter_Value("@p11", "NV", Nothing)
                        .sqlParameter_Value("@p12", "F", Nothing)
                        .sqlParameter_Value("@p13", "F", Nothing)
                        .sqlParameter_Value("@p14", "F", Nothing)
                        .sqlParameter_Value("@p15", "F", Nothing)
                        .sqlParameter_Value("@p16", "F", Nothing)
                        .sqlParameter_Value("@p17", "F", Nothing)
                        .sqlParameter_Value("@p18", "D", Nothing)
                        .sqlParameter_Value("@p19", "C", Nothing)
                        .sqlParameter_Value("@p20", "NV", Nothing)
                        .sqlParameter_Value("@p21", "F", Nothing)
                        .sqlParameter_Value("@p22", "F", Nothing)
                        .sqlParameter_Value("@p23", "NV", Nothing)
                        ' @p24 feeds the WHERE jobid, the only key that limits the update to one
                        ' row.
                        .sqlParameter_Value("@p24", "NM", Nothing)
                    End With

            End Select
            Return xExec
        End Get
    End Property
    ''' <summary>
    ''' Enabling or disabling the form's editors together, the person grid only has AllowEdit
    ''' toggled, while gexLeaveForm and gexPoint also get add and delete toggled.
    ''' </summary>
    Private Sub SetEnable(ByVal xEnable As Boolean)
        Ck_status.Enabled = xEnable
        Email.Enabled = xEnable

        C1.Enabled = xEnable
        C2.Enabled = xEnable
        C3.Enabled = xEnable
        txt_remark.Enabled = xEnable
        txtMachine.Enabled = xEnable
        If xEnable Then
            grdPerson.RootTable.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.True

            gexLeaveForm.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexLeaveForm.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexLeaveForm.RootTable.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.True

            gexPoint.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexPoint.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexPoint.RootTable.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.True

        Else
            grdPerson.RootTable.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False

            gexLeaveForm.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexLeaveForm.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexLeaveForm.RootTable.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False

            gexPoint.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexPoint.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexPoint.RootTable.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False

        End If
    End Sub
    ''' <summary>
    ''' Binds every control found directly in each container's Controls collection. Nested children
    ''' are not visited. The Tag holds the column name, so xDataMember "grp_job" with Tag "remark"
    ''' binds to "grp_job.remark" in ds_DataLoad.
    ''' </summary>
    Private Sub SetDataBindings(ByVal xDataMember As String, ByVal ParamArray obja As Object())
        ' Declared as Object, so Controls, tag and DataBindings are resolved late at run time. A
        ' container without a Controls member fails only when this line runs.
        Dim xUALayer As Object
        Dim xUALayeri As Integer
        Dim xControl As Object
        For Each xUALayer In obja
            For xUALayeri = 0 To xUALayer.Controls.Count - 1
                xControl = xUALayer.Controls(xUALayeri)
                ' Controls with an empty or missing Tag are skipped, which keeps labels and
                ' buttons unbound.
                If xControl.tag <> String.Empty Then
                    ' The first matching type wins, and a tagged control of any type not listed is
                    ' left unbound. Each binding is added, not replaced, so running this twice
                    ' over the same controls would bind the same property again, which WinForms
                    ' rejects.
                    If TypeOf xControl Is Janus.Windows.GridEX.EditControls.MaskEdit Then
                        xControl.DataBindings.Add("text", ds_DataLoad, xDataMember & "." & xControl.tag)
                    ElseIf TypeOf xControl Is TextBox Then
                        xControl.DataBindings.Add("text", ds_DataLoad, xDataMember & "." & xControl.tag)

                    ElseIf TypeOf xControl Is MultiColumnCombo Then
                        ' Combos and calendars bind their value property instead of their text, so
                        ' the column receives the selected value or date rather than the displayed
                        ' string.
                        xControl.DataBindings.Add("value", ds_DataLoad, xDataMember & "." & xControl.tag)
                    ElseIf TypeOf xControl Is Janus.Windows.CalendarCombo.CalendarCombo Then
                        xControl.DataBindings.Add("bindablevalue", ds_DataLoad, xDataMember & "." & xControl.tag)
                    ElseIf TypeOf xControl Is NumericUpDown Then
                        ' NumericUpDown binds Text, not Value, so the column value is converted
                        ' through its string form.
                        xControl.DataBindings.Add("text", ds_DataLoad, xDataMember & "." & xControl.tag)
                    ElseIf TypeOf xControl Is ComboBox Then

                        xControl.DataBindings.Add("text", ds_DataLoad, xDataMember & "." & xControl.tag)

                    ElseIf TypeOf xControl Is DateTimePicker Then
                        xControl.DataBindings.Add("value", ds_DataLoad, xDataMember & "." & xControl.tag)
                    End If
                End If
            Next
        Next

    End Sub
End Class
