' Lets a user view, add and delete annual-holiday requests for the one person whose ID is in
' IDEmp, stored in TAP_HolidayYear_Emp. On load the form fills two tables in one shared DataSet:
' the person's requests (HDEmp), bound to the grid, and the holiday list (N), bound to the combo.
' Every add or delete then reruns LHD so the grid matches the database. Adding first checks for a
' matching active request in the chosen year, then inserts inside a transaction, and both add and
' delete write a log entry after commit. CkShow is set true on load and false on close.
Imports Janus.Windows.GridEX
Public Class frmholidaybyEmp
    Public IDEmp As Double
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_ As New Mydata(adoConn, "", "")
    Public CkShow As Boolean = False
    ''' <summary>
    ''' Two format conditions share the same CKDel = True test, and the grid applies both, so rows
    ''' flagged as deleted show red, bold and struck through.
    ''' </summary>
    Private Sub AddConditionalFormatting()
        'Make some rows bold red.
        Dim fcBoldRed As New GridEXFormatCondition(gexPerson.RootTable.Columns("CKDel"), ConditionOperator.Equal, True)
        fcBoldRed.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True

        fcBoldRed.FormatStyle.ForeColor = Color.Red
        gexPerson.RootTable.FormatConditions.Add(fcBoldRed)

        fcBoldRed = New GridEXFormatCondition(gexPerson.RootTable.Columns("CKDel"), ConditionOperator.Equal, True)
        fcBoldRed.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True

        fcBoldRed.FormatStyle.ForeColor = Color.Red
        gexPerson.RootTable.FormatConditions.Add(fcBoldRed)

    End Sub
    Sub LHD()
        Try
            ' Clearing first stops a refill from appending duplicate rows; on the first call HDEmp
            ' does not exist yet, so the lookup throws and the empty Catch ignores it.
            ds_Table.Tables("HDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT TAP_HolidayYear_Emp.*  " & _
" FROM  TAP_HolidayYear_Emp " & _
 "Where  personID =" & IDEmp & " Order By DateH_ Desc "
        da_Table.GetDataset(ds_Table, sqlStr, "HDEmp", False)
    End Sub
    Sub NHD()
        Try
            ds_Table.Tables("N").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' Loads every holiday definition; it runs again after frmSetHolidayYear closes so that
        ' changes made there reach the combo.
        sqlStr = "SELECT TAM_HoliDayYear_Emp.* FROM  TAM_HoliDayYear_Emp "
        da_.GetDataset(ds_Table, sqlStr, "N", False)
    End Sub
    Sub Lang_()
        If Lang = "E" Then
            Button1.Text = "Add"
            Button2.Text = "Delete"
            RadioButton1.Text = "Take the annual holiday."
            RadioButton2.Text = "Do not use annual holidays."
            gexPerson.Tables(0).Columns("DateH_").Caption = "Date Request"
            gexPerson.Tables(0).Columns("Column2").Caption = "Remark"
            gexPerson.Tables(0).Columns("Column1").Caption = "N=Do not use annual holidays."
        End If
    End Sub
    Private Sub frmholidaybyEmp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lang_()
        AddConditionalFormatting()
        LHD()
        NHD()
        ' Binding comes after both loads so the grid and the combo bind to tables that are already
        ' filled.
        gexPerson.SetDataBinding(ds_Table, "HDEmp")
        mcc_Holiday.SetDataBinding(ds_Table, "N")
        CkShow = True
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New frmSetHolidayYear
        frm.TopMost = True
        frm.ShowDialog()
        NHD()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' With an empty grid there is nothing to delete; otherwise the grid's current row supplies
        ' the date.
        If ds_Table.Tables("HDEmp").Rows.Count <= 0 Then
            Exit Sub
        End If
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' The log values are taken before the delete, while the current row still holds them.
            Old_DaTA = M_Num.ConvertDate(CDate(gexPerson.GetValue("DateH_")))
            New_DaTA = "ลบ-" & gexPerson.GetValue("Column2")
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Rows are matched on person and date only, so every request this person has on
                ' that date is removed.
                cmdsqlStr = "Delete from TAP_HolidayYear_Emp  Where personID=" & IDEmp & "" & _
                            "   and   DateH_='" & M_Num.ConvertDate(CDate(gexPerson.GetValue("DateH_"))) & "'"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' On failure the work is rolled back and the method returns without logging or
                ' refreshing the grid.
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            cExecute.Close()
            ' Only the first space-separated word of Label1 goes to the log; for example "A B C"
            ' gives "A".
            Dim FS() As String = Split(Label1.Text, " ")
            UpdateLogfile("ขอใช้วันหยุดประจำปีรายบุคคล", Old_DaTA, New_DaTA, FS(0) & "")
        End If
        LHD()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' With no holiday selected there is nothing to add.
        If mcc_Holiday.Text = "" Then
            Exit Sub
        End If
        Try
            ds_Table.Tables("CkEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' This fragment is appended to the duplicate check, so a request only counts as a
        ' duplicate if its type matches: 'N' when RadioButton2 is checked, empty otherwise.
        If RadioButton2.Checked = True Then
            sqlStr = " and Type_Holiday ='N'"
        Else
            sqlStr = " and Type_Holiday =''"
        End If
        ' A request is a duplicate if it has the same person, holiday name and year as ccb2's date
        ' and is not flagged deleted; single quotes in the name are doubled. For example, adding
        ' holiday X on a 2024 date fails if an undeleted X of the same type already exists
        ' anywhere in 2024.
        sqlStr = "SELECT TAP_HolidayYear_Emp.*  " & _
 " FROM  TAP_HolidayYear_Emp " & _
  "Where  year(DateH_)=" & ccb2.Value.Year & "" & _
  "  and    CKDel=0 and  Note_ ='" & Replace(mcc_Holiday.Text, "'", "''") & "' and   personID =" & IDEmp & "  " & sqlStr
        da_.GetDataset(ds_Table, sqlStr, "CkEmp", False)
        If ds_Table.Tables("CkEmp").Rows.Count > 0 Then
            MessageBox.Show(TMsg.มีการขอใช้วันหยุดนี้ไปแล้วในปีนี้, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            cExecute = New connExecute("")

            Try
                cExecute.BeginTransaction()
                ' The parameters below are added in the same order as the column list and its ?
                ' placeholders.
                cmdsqlStr = " insert into   TAP_HolidayYear_Emp(PersonID,DateH_,Note_,CKDel,UserAddDatd,Type_Holiday) values(?,?,?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.sqlParameter_Value("@P1", "NM", IDEmp)
                cExecute.sqlParameter_Value("@P2", "D", ccb2.Value.Date)
                cExecute.sqlParameter_Value("@P3", "NV", mcc_Holiday.Text)
                ' New requests start with CKDel 0, which matches the CKDel=0 filter in the
                ' duplicate check.
                cExecute.sqlParameter_Value("@P4", "B", 0)
                cExecute.sqlParameter_Value("@P5", "NV", LoginTime.L_User)
                If RadioButton2.Checked = True Then
                    cExecute.sqlParameter_Value("@P6", "NV", "N")
                Else
                    cExecute.sqlParameter_Value("@P6", "NV", "")
                End If

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            cExecute.Close()
            ' The log records the requested date and the holiday name, followed by RadioButton2's
            ' state, for example "[True]" for a type-N request.
            Old_DaTA = Format(ccb2.Value.Date, "dd/MMM/yyyy")
            New_DaTA = "เพิ่ม-" & mcc_Holiday.Text & "[" & RadioButton2.Checked & "]"
            Dim F() As String = Split(Label1.Text, " ")
            UpdateLogfile("ขอใช้วันหยุดประจำปีรายบุคคล", Old_DaTA, New_DaTA, F(0) & "")
        End If
        ' The grid is refreshed even when the duplicate message was shown.
        LHD()
    End Sub

    Private Sub frmholidaybyEmp_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        CkShow = False
    End Sub
End Class
