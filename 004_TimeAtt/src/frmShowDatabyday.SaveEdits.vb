' Saves edits made in the daily attendance grid back to the database, and opens the OT and print
' dialogs from menu items. Save walks the DataLoad rows that are in the Modified state. For each
' one it writes the OT, special, wage, food and late or early values to TAP_TmpSpecial and keeps
' TAP_TmpCkpayoT in step with the row's ckpayOT flag. It then reruns day processing for that
' employee and day through one shared frmProcessDay. The class-level cExecute and cmdsqlStr are
' reused for every statement, SqlText escapes values spliced into SQL literals, and LoadData
' refreshes the grid once the loop ends.
Partial Public Class frmShowDatabyday
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Only rows in the Modified state are visited, so rows added or deleted in the grid are not
  ''' written here. The Try has no Catch, so an exception that leaves the loop runs the Finally and
  ''' then skips LoadData.
  ''' </summary>
  Public Sub Save()
    Dim Ds_DataLoad_Copy As DataView
    ' One process form serves every row: its range fields are overwritten before each Process_
    ' call.
    Dim frm As New frmProcessDay '  10/12/2558
    Ds_DataLoad_Copy = New DataView(ds_DataLoad.Tables("DataLoad"))
    ' Commits the grid's pending cell edit into the table first, so the row being edited also
    ' counts as modified and its current values are the ones compared and saved.
    gexTime.UpdateData()
    ' ModifiedCurrent gives the current values of modified rows, while DataRowVersion.Original
    ' still gives the loaded values for the comparison below.
    Ds_DataLoad_Copy.RowStateFilter = DataViewRowState.ModifiedCurrent
    xgp2.Visible = True
    Try
    For Idx As Integer = 0 To Ds_DataLoad_Copy.Count - 1
      ' The TAP_TmpSpecial write happens only when at least one of these 19 columns differs from
      ' its loaded value. A row changed only in other columns, such as ckpayOT, goes straight to
      ' the ckpayOT step below.
      If Ds_DataLoad_Copy(Idx).Row.Item("Beforce_TimeOut", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("Beforce_TimeOut") Or _
      Ds_DataLoad_Copy(Idx).Row.Item("Late_TimeIn", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("Late_TimeIn") Or _
       Ds_DataLoad_Copy(Idx).Row.Item("Day_Special", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("Day_Special") Or _
       Ds_DataLoad_Copy(Idx).Row.Item("Day_Food_OverOT", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("Day_Food_OverOT") Or _
          Ds_DataLoad_Copy(Idx).Row.Item("Day_FoodOT", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("Day_FoodOT") Or _
    Ds_DataLoad_Copy(Idx).Row.Item("Day_Food", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("Day_Food") Or _
    Ds_DataLoad_Copy(Idx).Row.Item("Day_Wages_OverOT", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("Day_Wages_OverOT") Or _
    Ds_DataLoad_Copy(Idx).Row.Item("Day_WagesOT", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("Day_WagesOT") Or _
     Ds_DataLoad_Copy(Idx).Row.Item("Day_Wages", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("Day_Wages") Or _
  Ds_DataLoad_Copy(Idx).Row.Item("OTH1", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("OTH1") Or _
   Ds_DataLoad_Copy(Idx).Row.Item("OTH2", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("OTH2") Or _
    Ds_DataLoad_Copy(Idx).Row.Item("OTH3", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("OTH3") Or _
     Ds_DataLoad_Copy(Idx).Row.Item("OTH4", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("OTH4") Or _
  Ds_DataLoad_Copy(Idx).Row.Item("OTH5", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("OTH5") Or _
  Ds_DataLoad_Copy(Idx).Row.Item("OTH6", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("OTH6") Or _
  Ds_DataLoad_Copy(Idx).Row.Item("Special1", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("Special1") Or _
   Ds_DataLoad_Copy(Idx).Row.Item("Special2", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("Special2") Or _
    Ds_DataLoad_Copy(Idx).Row.Item("Special3", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("Special3") Or _
     Ds_DataLoad_Copy(Idx).Row.Item("Special4", DataRowVersion.Original) <> Ds_DataLoad_Copy(Idx).Row.Item("Special4") Then


        ' The insert is tried first inside its own transaction. If any step throws, the catch
        ' rolls it back and writes the same values with an UPDATE on a fresh connExecute.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        Try
          ' Twenty ? marks are bound below. p1 is WorkDay for Date_OTSpecial and p2 to p7 are OTH1
          ' to OTH6 for OT1 to OT6. p8 to p18 run from Special1 to Day_Special, and p19 and p20
          ' are Late_TimeIn and Beforce_TimeOut. PersonID, No_ofShift and the user stamp are
          ' spliced in as text; the stamp is the login user, two spaces and the current time.
          cmdsqlStr = " INSERT INTO     TAP_TmpSpecial" &
                  " (PersonID, Date_OTSpecial,OT1,OT2,OT3,OT4,OT5,OT6 ,CK_ShiftOrder2,Special1,Special2,Special3,Special4,Day_Wages,Day_WagesOT" &
                  " ,Day_Wages_OverOT,Day_Food,Day_FoodOT,Day_Food_OverOT" &
                  " ,Day_Special,Late_TimeIn,Beforce_TimeOut,UserObmevik) " &
      "VALUES(" & Ds_DataLoad_Copy(Idx)("personid") & ",? ,?,?,?,?,?,?,'" & SqlText(Ds_DataLoad_Copy(Idx)("No_ofShift")) & "',?,?,?,?,?,?,?,?,?,?,?,?,?,'" & SqlText(M_Declared.LoginTime.L_User & "  " & Now) & "')"
          cExecute.sqlStr = cmdsqlStr
          cExecute.cmdConnection()
          ' BeginTransaction, cmdConnection and Transaction are called in this same order in both
          ' the insert and the update path.
          cExecute.Transaction() '  10/12/2558
          ' The calls follow the order of the ? marks in the statement. A new column needs its
          ' parameter at the matching position, with the later numbers shifted.
          cExecute.sqlParameter_Value("@p1", "D", Ds_DataLoad_Copy(Idx)("WorkDay"))
          cExecute.sqlParameter_Value("@p2", "F", Ds_DataLoad_Copy(Idx)("OTH1"))
          cExecute.sqlParameter_Value("@p3", "F", Ds_DataLoad_Copy(Idx)("OTH2"))
          cExecute.sqlParameter_Value("@p4", "F", Ds_DataLoad_Copy(Idx)("OTH3"))
          cExecute.sqlParameter_Value("@p5", "F", Ds_DataLoad_Copy(Idx)("OTH4"))
          cExecute.sqlParameter_Value("@p6", "F", Ds_DataLoad_Copy(Idx)("OTH5"))
          cExecute.sqlParameter_Value("@p7", "F", Ds_DataLoad_Copy(Idx)("OTH6"))
          cExecute.sqlParameter_Value("@p8", "F", Ds_DataLoad_Copy(Idx)("Special1"))
          cExecute.sqlParameter_Value("@p9", "F", Ds_DataLoad_Copy(Idx)("Special2"))
          cExecute.sqlParameter_Value("@p10", "F", Ds_DataLoad_Copy(Idx)("Special3"))
          cExecute.sqlParameter_Value("@p11", "F", Ds_DataLoad_Copy(Idx)("Special4"))
          cExecute.sqlParameter_Value("@p12", "F", Ds_DataLoad_Copy(Idx)("Day_Wages"))
          cExecute.sqlParameter_Value("@p13", "F", Ds_DataLoad_Copy(Idx)("Day_WagesOT"))
          cExecute.sqlParameter_Value("@p14", "F", Ds_DataLoad_Copy(Idx)("Day_Wages_OverOT"))
          cExecute.sqlParameter_Value("@p15", "F", Ds_DataLoad_Copy(Idx)("Day_Food"))
          cExecute.sqlParameter_Value("@p16", "F", Ds_DataLoad_Copy(Idx)("Day_FoodOT"))
          cExecute.sqlParameter_Value("@p17", "F", Ds_DataLoad_Copy(Idx)("Day_Food_OverOT"))
          cExecute.sqlParameter_Value("@p18", "F", Ds_DataLoad_Copy(Idx)("Day_Special"))
          cExecute.sqlParameter_Value("@p19", "I", Ds_DataLoad_Copy(Idx)("Late_TimeIn"))
          cExecute.sqlParameter_Value("@p20", "I", Ds_DataLoad_Copy(Idx)("Beforce_TimeOut"))
          cExecute.ExecuteNonQuery()
          cExecute.Commit()
          cExecute = Nothing
        Catch ex As Exception
          ' Any failure of the insert lands here, whatever its cause. The UPDATE then matches the
          ' row by CK_ShiftOrder2, Date_OTSpecial and PersonID.
          cExecute.Rollback()
          cExecute = New connExecute("")
          cExecute.BeginTransaction()
          Try
            ' The date is put into the WHERE text through ConvertDate, so this statement has 19
            ' parameters, one fewer than the insert, with OTH1 at p1.
            cmdsqlStr = " Update     TAP_TmpSpecial set " &
                " OT1 =? , OT2 =?  , OT3 =?  , OT4 =?  , OT5 =? , OT6 =?  ," &
                " Special1=?,Special2=?,Special3=?,Special4 =? ," &
                   " Day_Wages=?,Day_WagesOT=? ,Day_Wages_OverOT=?,Day_Food=?,Day_FoodOT=?,Day_Food_OverOT=? ,Day_Special=?,Late_TimeIn=?,Beforce_TimeOut=? " _
      & ",UserObmevik='" & SqlText(M_Declared.LoginTime.L_User & "  " & Now) & "'Where CK_ShiftOrder2='" & SqlText(Ds_DataLoad_Copy(Idx)("No_ofShift")) & "'   and " _
      & " Date_OTSpecial ='" & ConvertDate(Ds_DataLoad_Copy(Idx)("WorkDay")) & "' and   PersonID = " & Ds_DataLoad_Copy(Idx)("personid")
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction() '  10/12/2558
            cExecute.sqlParameter_Value("@p1", "F", Ds_DataLoad_Copy(Idx)("OTH1"))
            cExecute.sqlParameter_Value("@p2", "F", Ds_DataLoad_Copy(Idx)("OTH2"))
            cExecute.sqlParameter_Value("@p3", "F", Ds_DataLoad_Copy(Idx)("OTH3"))
            cExecute.sqlParameter_Value("@p4", "F", Ds_DataLoad_Copy(Idx)("OTH4"))
            cExecute.sqlParameter_Value("@p5", "F", Ds_DataLoad_Copy(Idx)("OTH5"))
            cExecute.sqlParameter_Value("@p6", "F", Ds_DataLoad_Copy(Idx)("OTH6"))
            cExecute.sqlParameter_Value("@p7", "F", Ds_DataLoad_Copy(Idx)("Special1"))
            cExecute.sqlParameter_Value("@p8", "F", Ds_DataLoad_Copy(Idx)("Special2"))
            cExecute.sqlParameter_Value("@p9", "F", Ds_DataLoad_Copy(Idx)("Special3"))
            cExecute.sqlParameter_Value("@p10", "F", Ds_DataLoad_Copy(Idx)("Special4"))
            cExecute.sqlParameter_Value("@p11", "F", Ds_DataLoad_Copy(Idx)("Day_Wages"))
            cExecute.sqlParameter_Value("@p12", "F", Ds_DataLoad_Copy(Idx)("Day_WagesOT"))
            cExecute.sqlParameter_Value("@p13", "F", Ds_DataLoad_Copy(Idx)("Day_Wages_OverOT"))
            cExecute.sqlParameter_Value("@p14", "F", Ds_DataLoad_Copy(Idx)("Day_Food"))
            cExecute.sqlParameter_Value("@p15", "F", Ds_DataLoad_Copy(Idx)("Day_FoodOT"))
            cExecute.sqlParameter_Value("@p16", "F", Ds_DataLoad_Copy(Idx)("Day_Food_OverOT"))
            cExecute.sqlParameter_Value("@p17", "F", Ds_DataLoad_Copy(Idx)("Day_Special"))
            cExecute.sqlParameter_Value("@p18", "I", Ds_DataLoad_Copy(Idx)("Late_TimeIn"))
            cExecute.sqlParameter_Value("@p19", "I", Ds_DataLoad_Copy(Idx)("Beforce_TimeOut"))
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
          Catch ex1 As Exception
            ' If the update also throws, it is rolled back and this row's TAP_TmpSpecial values
            ' are not written. The loop still goes on to the ckpayOT step and processing.
            cExecute.Rollback()
          End Try
        End Try
      End If


      ' This step runs for every modified row, whether or not the columns above changed, and it
      ' uses no transaction.
      cExecute = New connExecute("")
      ' ckpayOT is converted to Boolean. True inserts a TAP_TmpCkpayoT row for the person and day;
      ' false deletes the row with that PersonID and WorkDay. Exceptions from either statement are
      ' caught and ignored, so a failure does not stop the loop.
      If Ds_DataLoad_Copy(Idx)("ckpayOT") Then
        Try
          cmdsqlStr = " INSERT INTO  TAP_TmpCkpayoT(personID,WorkDay ) " &
      "VALUES(" & Ds_DataLoad_Copy(Idx)("personid") & ",?)"
          cExecute.sqlStr = cmdsqlStr
          cExecute.cmdConnection()
          cExecute.sqlParameter_Value("@p1", "D", Ds_DataLoad_Copy(Idx)("WorkDay"))
          cExecute.ExecuteNonQuery()

          cExecute = Nothing
        Catch ex As Exception

        End Try
      Else
        Try
          cmdsqlStr = " Delete From TAP_TmpCkpayoT Where " &
      " PersonID=" & Ds_DataLoad_Copy(Idx)("personid") _
      & "  and " _
      & "  WorkDay  = '" & ConvertDate(Ds_DataLoad_Copy(Idx)("WorkDay")) & "' "

          cExecute.sqlStr = cmdsqlStr
          cExecute.cmdConnection()
          cExecute.ExecuteNonQuery()
          cExecute = Nothing
        Catch ex As Exception

        End Try

      End If
      ' Process_ recomputes one employee for one day: both date bounds are the row's WorkDay and
      ' both employee bounds are its personCode, with selection by employee ID and ckShowMsg set
      ' to 1 before each call.
      frm.ccb_S1.Value = Ds_DataLoad_Copy(Idx)("WorkDay")
      frm.ccb_S2.Value = Ds_DataLoad_Copy(Idx)("WorkDay")
      frm.rdb_IDEmp.Checked = True
      frm.ckShowMsg = 1

      frm.mccS_Emp.Text = Ds_DataLoad_Copy(Idx)("personCode")
      frm.mccE_Emp.Text = Ds_DataLoad_Copy(Idx)("personCode")
      frm.Process_()


    Next
    Finally
    ' The process form is disposed only once, after the last row is done or the loop stops early.
    frm.Dispose()
    ' xgp2, made visible before the loop, is hidden here even when an exception ends the loop.
    xgp2.Visible = False
    End Try

    ' Reloads the grid after all rows are processed; it is reached only when no exception leaves
    ' the Try.
    LoadData() ' addd 09/08/2559
  End Sub

  ''' <summary>
  ''' Opens frmOTbyUser for the employee on the grid's current row. The RecordCount check keeps the
  ''' Current binding lookup from running on an empty grid.
  ''' </summary>
  Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
    If gexTime.RecordCount > 0 Then
      ' PersonID is taken from the DataLoad row at the binding position, the grid's current row.
      Dim frm As New frmOTbyUser
      frm.TextBox1.Text = " " & gexTime.GetValue("NName")
      If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
        ' With rows loaded, the OT form gets this form's start and end dates with the time part
        ' removed; otherwise both bounds are the current moment.
        frm.ccbDate.Value = ccbStart.Value.Date
        frm.ccbEDate.Value = ccbEnd.Value.Date
      Else
        frm.ccbDate.Value = Now
        frm.ccbEDate.Value = Now
      End If

      frm.IDEmp = CType(Me.BindingContext(ds_DataLoad, "DataLoad").Current, System.Data.DataRowView)("PersonID")

      ' LoadOT is called only after IDEmp and both dates are assigned, and the dialog is disposed
      ' once it closes.
      frm.LoadOT()
      frm.ShowDialog()
      frm.Dispose()

    End If
  End Sub

  ''' <summary>
  ''' Same setup as the MenuItem15 handler, but it opens frmOTbyUsersp instead.
  ''' </summary>
  Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
    If gexTime.RecordCount > 0 Then
      Dim frm As New frmOTbyUsersp
      frm.TextBox1.Text = " " & gexTime.GetValue("NName")
      If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
        frm.ccbDate.Value = ccbStart.Value.Date
        frm.ccbEDate.Value = ccbEnd.Value.Date
      Else
        frm.ccbDate.Value = Now
        frm.ccbEDate.Value = Now
      End If

      frm.IDEmp = CType(Me.BindingContext(ds_DataLoad, "DataLoad").Current, System.Data.DataRowView)("PersonID")

      frm.LoadOT()
      frm.ShowDialog()
      frm.Dispose()

    End If
  End Sub

  Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
    ' Hands the grid control itself to frmPrintGrex through Ojb and shows that form modally.
    Dim frm = New frmPrintGrex
    frm.Ojb = gexTime
    frm.ShowDialog()
  End Sub
  ''' <summary>
  ''' Doubles each single quote so the text can sit inside a '...' SQL literal; for example, a'b
  ''' becomes a''b. Nothing and DBNull both give an empty string.
  ''' </summary>
  Private Shared Function SqlText(ByVal value As Object) As String
    Return Convert.ToString(value).Replace("'", "''")
  End Function

  Private Sub gexTime_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTime.FormattingRow

  End Sub

End Class
