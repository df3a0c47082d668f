' Shows up to 50 TAP_TmpSpecial rows for one person between TS and TE in the grid gex, newest date
' first, and lets the user delete a row after a confirmation. Load runs LoadLang and then
' Loaddate, so IDEmp, TS and TE must be set before the form is shown. Button1 writes two log
' entries with the row's values, deletes the matching record in a transaction, and then reloads
' the grid. Module-level variables (sqlStr, cmdsqlStr, Old_DaTA, New_DaTA, cExecute) carry text
' between these steps.
Imports Janus.Windows.GridEX
Imports System.Data.OleDb
Public Class frmTAP_TmpSpecial
    ''' <summary>
    ''' Concatenated unquoted into the WHERE clause as PersonID, so it must hold the numeric ID of
    ''' the person.
    ''' </summary>
    Public IDEmp As Double
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Fills ds_Table under the table name User; every reload reuses that same DataSet.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")


    Public Sub LoadLang()
        ' Only the English branch sets captions; for any other Lang the designer texts stay as
        ' they are.
        If Lang = "E" Then '-----------------English-------------------
            Me.Text = "Check the recording, edit the time "
            '***** Gridex ********

            gex.Tables(0).Columns("Column1").Caption = "Date"
            gex.Tables(0).Columns("Column13").Caption = "Shift"
            ' Captions for OT1 to OT5 take their labels from LoginTime, while the sixth caption is
            ' fixed.
            gex.Tables(0).Columns("Column2").Caption = "OT " & LoginTime.OT1
            gex.Tables(0).Columns("Column3").Caption = "OT " & LoginTime.OT2
            gex.Tables(0).Columns("Column4").Caption = "OT " & LoginTime.OT3
            gex.Tables(0).Columns("Column5").Caption = "OT " & LoginTime.OT4
            gex.Tables(0).Columns("Column7").Caption = "OT " & LoginTime.OT5
            gex.Tables(0).Columns("Column8").Caption = "OT 6"
            gex.Tables(0).Columns("Column9").Caption = "Late"
            gex.Tables(0).Columns("Column10").Caption = "Early"
            gex.Tables(0).Columns("Column11").Caption = "Workig Hour"
            gex.Tables(0).Columns("Column12").Caption = "User Edit"


            gex.Tables(0).Columns("Late_TimeIn_Break").Caption = "Late Break"
            gex.Tables(0).Columns("Beforce_TimeOut_Break").Caption = "Early Break"

            Button1.Text = "Delete data"
            Button2.Text = "Close"

        Else '--------Thai
        End If
        ' Runs for every language, so the title always ends with the TS to TE range in yyyy-MMM-dd
        ' form.
        Me.Text = Me.Text & "    " & Format(Me.TS, "yyyy-MMM-dd") & "  -  " & Format(Me.TE, "yyyy-MMM-dd")
    End Sub

    Private Sub frmTAP_TmpSpecial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        Loaddate()
    End Sub
    Public Sub Loaddate()
        Try
            ' On the first load the User table does not exist yet, so Clear throws and the empty
            ' Catch hides it. Reset is then skipped as well. On later loads the old rows are
            ' removed before the refill.
            ds_Table.Tables("User").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' BETWEEN includes both end dates. With top 50 and descending order, only the 50 most
        ' recent dates in the range are listed.
        sqlStr = "Select  top 50 * from TAP_TmpSpecial Where PersonID=" & Me.IDEmp & "   and  TAP_TmpSpecial.Date_OTSpecial  between '" & ConvertDate(TS) & "' and '" & ConvertDate(TE) & "'   order by  Date_OTSpecial desc     "
        da_Table.GetDataset(ds_Table, sqlStr, "User", False)
        gex.SetDataBinding(ds_Table, "User")

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            Dim strs() As String
            Try
                ' strs(0) is later passed as the last argument to UpdateLogfile.
                strs = Label1.Text.Split(" "c)
            Catch ex As Exception

            End Try

            ' With no rows, nothing is logged or deleted, but the grid is still reloaded below.
            If ds_Table.Tables("User").Rows.Count > 0 Then
                Old_DaTA = ConvertDate(da_Table.DS_GetColum(Me, ds_Table, "Date_OTSpecial", "User"))
                New_DaTA = "[ot1-" & da_Table.DS_GetColum(Me, ds_Table, "OT1", "User") & "]"
                New_DaTA = New_DaTA & "[ot2-" & da_Table.DS_GetColum(Me, ds_Table, "OT2", "User") & "]"
                New_DaTA = New_DaTA & "[ot3-" & da_Table.DS_GetColum(Me, ds_Table, "OT3", "User") & "]"
                New_DaTA = New_DaTA & "[ot4-" & da_Table.DS_GetColum(Me, ds_Table, "OT4", "User") & "]"
                New_DaTA = New_DaTA & "[ot5-" & da_Table.DS_GetColum(Me, ds_Table, "OT5", "User") & "]"
                New_DaTA = New_DaTA & "[ot6-" & da_Table.DS_GetColum(Me, ds_Table, "OT6", "User") & "]"
                New_DaTA = New_DaTA & "[Sp-" & da_Table.DS_GetColum(Me, ds_Table, "Special1", "User") & "]"
                New_DaTA = New_DaTA & "[Sp2-" & da_Table.DS_GetColum(Me, ds_Table, "Special2", "User") & "]"
                New_DaTA = New_DaTA & "[Sp3-" & da_Table.DS_GetColum(Me, ds_Table, "Special3", "User") & "]"
                New_DaTA = New_DaTA & "[Sp4-" & da_Table.DS_GetColum(Me, ds_Table, "Special4", "User") & "]"
                New_DaTA = New_DaTA & "[UCh-" & da_Table.DS_GetColum(Me, ds_Table, "UserObmevik", "User") & "]"
                ' The values go into two log entries with the same description and date: the OT
                ' and special values here, and the wage, food and late/early values below.
                Call UpdateLogfile("ลบข้อมูลที่มีการแก้ไขหลังหารประมวล", Old_DaTA, New_DaTA, strs(0))
                New_DaTA = "[DW-" & da_Table.DS_GetColum(Me, ds_Table, "Day_Wages", "User") & "]"
                New_DaTA = New_DaTA & "[DWOT-" & da_Table.DS_GetColum(Me, ds_Table, "Day_WagesOT", "User") & "]"
                New_DaTA = New_DaTA & "[DWOVT -" & da_Table.DS_GetColum(Me, ds_Table, "Day_Wages_OverOT", "User") & "]"
                New_DaTA = New_DaTA & "[DF-" & da_Table.DS_GetColum(Me, ds_Table, "Day_Food", "User") & "]"
                New_DaTA = New_DaTA & "[DFOT-" & da_Table.DS_GetColum(Me, ds_Table, "Day_FoodOT", "User") & "]"
                New_DaTA = New_DaTA & "[DFOVT-" & da_Table.DS_GetColum(Me, ds_Table, "Day_Food_OverOT", "User") & "]"
                New_DaTA = New_DaTA & "[DS-" & da_Table.DS_GetColum(Me, ds_Table, "Day_Special", "User") & "]"
                New_DaTA = New_DaTA & "[LTI-" & da_Table.DS_GetColum(Me, ds_Table, "Late_TimeIn", "User") & "]"
                New_DaTA = New_DaTA & "[BTO-" & da_Table.DS_GetColum(Me, ds_Table, "Beforce_TimeOut", "User") & "]"
                New_DaTA = New_DaTA & "[Ot6B-" & da_Table.DS_GetColum(Me, ds_Table, "OTH6B", "User") & "]"
                Call UpdateLogfile("ลบข้อมูลที่มีการแก้ไขหลังหารประมวล", Old_DaTA, New_DaTA, strs(0))

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The row is matched on CK_ShiftOrder2, PersonID and date together. Only the
                ' CK_ShiftOrder2 text has its single quotes doubled.
                cmdsqlStr = " DELETE FROM TAP_TmpSpecial WHERE CK_ShiftOrder2 ='" & Replace("" & da_Table.DS_GetColum(Me, ds_Table, "CK_ShiftOrder2", "User"), "'", "''") & "' and   PersonID = " & da_Table.DS_GetColum(Me, ds_Table, "PersonID", "User") & "    and  Date_OTSpecial = '" & ConvertDate(da_Table.DS_GetColum(Me, ds_Table, "Date_OTSpecial", "User")) & "' "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' The order is connect, attach the transaction, execute, then commit. Clearing
                ' cExecute afterwards drops this form's reference to it.
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
            End If

            ' Runs whenever the user answered Yes, so the grid shows the table as it is after the
            ' delete.
            Loaddate()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' These are the inclusive date bounds used by the query and the title. They must be set before
    ''' the form loads.
    ''' </summary>
    Public TS, TE As DateTime

End Class
