' Approves, on HR's behalf, the rows ticked in ckHRApprove across five request tables: special
' income, time in/out, leave, day-off swaps and shift changes. Each method walks its DataTable in
' ds_Table and gives every ticked row its own connExecute transaction. That transaction sets
' Approve='A' with an HR user and time stamp, and for time in/out and day-off swaps also copies
' the approved row into the live table. A row is passed to UpdateLogfile only once its work has
' committed. All five methods share the form fields cExecute, cmdsqlStr, Old_DaTA and New_DaTA and
' drive the same progress bar and xgp1/xgp2 panels, so they are meant to run one after another,
' not interleaved.
Partial Public Class frmWelnovioOTLeave
    Inherits System.Windows.Forms.Form



    Public Sub SaveTAP_IncomeSpecial_FENVEBEX()
        ' Only element 0 is used: it holds the table's row count, which scales the progress bar
        ' below.
        Dim index As Long() = New Long(2) {0, 0, 0}
        Dim dr As DataRow
        Dim dr1() As DataRow
        Dim NumRow As Double
        Dim ErrMsg As String = ""
        XtraProgressBar1.BarValue = 0
        GridEX5.UpdateData()
        index(0) = CType(ds_Table.Tables("TAP_IncomeSpecial_FENVEBEX").Rows.Count, Long)
        ' The progress panels stay visible only while the loop runs and are hidden again once it
        ' ends.
        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.TextBegin = " Save Income"
        NumRow = 1
        For Each dr In ds_Table.Tables("TAP_IncomeSpecial_FENVEBEX").Rows
            If dr("ckHRApprove") = True Then
                ' Each ticked row gets a fresh connection and transaction, so a failure rolls back
                ' only that row; rows already committed stay, and the loop goes on to the next
                ' one.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Try
                    ' Quotes in the stamp are doubled so it stays a valid SQL literal. Now is
                    ' concatenated in the current culture's default format, and the row's previous
                    ' Approve value is kept in parentheses after it.
                    cmdsqlStr = "Update TAP_IncomeSpecial_FENVEBEX set  User_ApproveHR='" & Replace(LoginTime.L_User & "   " & Now & "(" & dr("Approve") & ")", "'", "''") & "' , Approve='A'  Where ID_Income=" & dr("ID_Income")
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    ' Setting cExecute to Nothing is the success marker tested after the Try
                    ' block; on an exception before this line it still holds the object, so no log
                    ' entry is written.
                    cExecute = Nothing
                Catch ex As Exception
                    cExecute.Rollback()
                    ' ErrMsg is overwritten on each failure, so the box after the loop shows only
                    ' the last error.
                    ErrMsg = ex.Message
                End Try
                ' Only a committed approval (cExecute set back to Nothing) is logged.
                If cExecute Is Nothing Then
                    ' Takes the name from the TAM_ZalviTorName row whose Code_ matches the looped
                    ' row. At least one row must match, since dr1(0) is read.
                    dr1 = ds_Table.Tables("TAM_ZalviTorName").Select("Code_=" & dr("Code_"))
                    ' Appending "" turns a null Approve value into an empty string.
                    Old_DaTA = dr("Approve") & ""
                    New_DaTA = Format(dr("DateS"), "dd/MMM/yyyy") & " = " & dr1(0)("Name") & " = " & dr("Income") & ""

                    UpdateLogfile("อนุมัติเงินพิเศษแทน", Old_DaTA, New_DaTA, dr("PersonCode"))
                End If
            End If
            ' Every row counts toward progress, ticked or not. Every 50th row sets the bar to a
            ' percentage of the row count, and once BarValue reaches BarMax it is held at 100.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If NumRow Mod 50 = 0 Then
                    ' Example: with 200 rows, row 50 sets 50 / 200 * 100 = 25 and row 100 sets 50.
                    XtraProgressBar1.BarValue = NumRow / index(0) * 100
                End If
            Else
                XtraProgressBar1.BarValue = 100
            End If

            NumRow += 1
            ' Lets the form repaint and handle pending UI events between rows, so the bar moves
            ' while the loop runs.
            Application.DoEvents()
        Next
        xgp1.Visible = False
        xgp2.Visible = False
        If ErrMsg <> "" Then MessageBox.Show(ErrMsg)

    End Sub
    Public Sub SaveTimeInout()
        Dim index As Long() = New Long(2) {0, 0, 0}
        Dim dr As DataRow
        Dim NumRow As Double
        Dim ErrMsg As String = ""
        Dim Treason As String
        XtraProgressBar1.BarValue = 0
        GridEX1.UpdateData()
        index(0) = CType(ds_Table.Tables("Timeinout").Rows.Count, Long)
        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.TextBegin = " Save Timeinout"
        NumRow = 1
        For Each dr In ds_Table.Tables("Timeinout").Rows
            If dr("ckHRApprove") = True Then

                ' The live row's memo is tagged as a web approval by HR; & "" keeps a null AddMemo
                ' from breaking the string.
                Treason = "HR Approve(web) " & dr("AddMemo") & ""
                ' A reason longer than 200 characters is cut to its first 199; for example, 250
                ' characters become 199.
                If Treason.Length > 200 Then
                    Treason = Treason.Substring(0, 199)
                End If

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Try
                    ' Unlike the other methods, this stamp uses a fixed "dd/MMM/yyyy HH:mm" format
                    ' and leaves out the old Approve value.
                    cmdsqlStr = "Update TAP_TimeInOut_Approve set Approve='A',User_ApproveHRMemo='HR อนุมัติแทน',User_ApproveHR='" & Replace(LoginTime.L_User & " " & Format(Now(), "dd/MMM/yyyy HH:mm"), "'", "''") & "'  Where ID_TimeInOut=" & dr("ID_TimeInOut")
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()

                    ' This runs in the same transaction as the update above.
                    ' ID_TimeInOut_Approve keeps the link from the live row back to its approval
                    ' request.
                    cExecute.sqlStr = "INSERT INTO TAP_TimeInOut([id_card],[DateI],[DateInOut],[ID_SInOut]," & _
                    "[UserChange],[MachineNo],addmemo,statusdel,ID_TimeInOut_Approve) " & _
                    "SELECT [id_card],[DateI],[DateInOut],[ID_SInOut],[UserChange],[MachineNo],'" & Replace(Treason, "'", "''") & "'  as addmemo,statusdel,ID_TimeInOut " & _
                    " FROM TAP_TimeInOut_Approve " & _
                    " WHERE ID_TimeInOut=" & dr("ID_TimeInOut")
                    cExecute.cmdTxt()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    cExecute = Nothing
                Catch ex As Exception
                    cExecute.Rollback()
                    ErrMsg = ex.Message
                End Try

                ' Only a committed row is logged, with the approved punch time as its new value
                ' and no old value.
                If cExecute Is Nothing Then
                    Old_DaTA = ""
                    New_DaTA = Format(dr("DateInOut"), "dd/MMM/yyyy HH:mm")

                    UpdateLogfile("อนุมัติการลงเวลาแทน", Old_DaTA, New_DaTA, dr("PersonCode"))
                End If
            End If
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If NumRow Mod 50 = 0 Then
                    XtraProgressBar1.BarValue = NumRow / index(0) * 100
                End If
            Else
                XtraProgressBar1.BarValue = 100
            End If

            NumRow += 1
            Application.DoEvents()
        Next
        xgp1.Visible = False
        xgp2.Visible = False
        If ErrMsg <> "" Then MessageBox.Show(ErrMsg)

    End Sub

    Public Sub SaveLeave()
        Dim index As Long() = New Long(2) {0, 0, 0}
        Dim dr As DataRow
        Dim NumRow As Double
        Dim ErrMsg As String = ""
        XtraProgressBar1.BarValue = 0
        gexLeaveForm.UpdateData()
        ' Leave requests are read from the table named "Person", and its row count scales the bar.
        index(0) = CType(ds_Table.Tables("Person").Rows.Count, Long)
        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.TextBegin = " Save Leave"
        NumRow = 1
        For Each dr In ds_Table.Tables("Person").Rows
            If dr("ckHRApprove") = True Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Try
                    ' Leave rows write the HR memo and stamp into Meno_AppHR and Meno_AppHR1
                    ' rather than into User_ApproveHR columns.
                    cmdsqlStr = "Update TAP_LeaveForm set Meno_AppHR='HR อนุมัติใบลาแทน' , Meno_AppHR1='" & Replace(LoginTime.L_User & "   " & Now & "(" & dr("Approve") & ")", "'", "''") & "' , Approve='A'  Where ID_LeaveForm=" & dr("ID_LeaveForm")
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    cExecute = Nothing
                Catch ex As Exception
                    cExecute.Rollback()
                    ErrMsg = ex.Message
                End Try
                If cExecute Is Nothing Then
                    Old_DaTA = dr("Approve") & ""
                    ' The log text joins the name looked up through LoginTime.Leave for ID_Leave,
                    ' the start date and the leave type in brackets.
                    New_DaTA = LoginTime.Leave(dr("ID_Leave")) & "-" & Format(dr("Leave_DateS"), "dd/MMM/yyyy") & "[" & dr("Leave_type") & "]"
                    UpdateLogfile("อนุมัติใบลาแทน", Old_DaTA, New_DaTA, dr("PersonCode"))
                End If
            End If

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If NumRow Mod 50 = 0 Then
                    XtraProgressBar1.BarValue = NumRow / index(0) * 100
                End If
            Else
                XtraProgressBar1.BarValue = 100
            End If

            NumRow += 1
            Application.DoEvents()
        Next
        xgp1.Visible = False
        xgp2.Visible = False
        If ErrMsg <> "" Then MessageBox.Show(ErrMsg)

    End Sub

    ''' <summary>
    ''' Approves ticked day-off swaps and copies each one into TAP_ObmevikHoliday.
    ''' </summary>
    Public Sub SaveChangeHoliday()
        Dim index As Long() = New Long(2) {0, 0, 0}
        Dim dr As DataRow
        Dim NumRow As Double
        Dim ErrMsg As String = ""
        XtraProgressBar1.BarValue = 0
        gexLeaveForm.UpdateData()
        index(0) = CType(ds_Table.Tables("PersonChangeHoliday").Rows.Count, Long)
        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.TextBegin = "SaveChangeHoliday"
        NumRow = 1
        For Each dr In ds_Table.Tables("PersonChangeHoliday").Rows
            If dr("ckHRApprove") = True Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Try
                    ' The HR stamp has the same shape as the income and leave stamps: user, Now
                    ' and the old Approve value in parentheses.
                    cmdsqlStr = "Update TAP_ObmevikHoliday_Approve set User_ApproveHRMemo='HR อนุมัติแทน' , User_ApproveHR='" & Replace(LoginTime.L_User & "   " & Now & "(" & dr("Approve") & ")", "'", "''") & "' , Approve='A'  Where ID_ObmevikHoliday=" & dr("ID_ObmevikHoliday")
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()

                    ' This runs in the same transaction as the update above, so both commit
                    ' together or both roll back. Columns are mapped as written: PersonID1 goes
                    ' into PersonID, and the source DateToObmevik and DateObmevik are stored
                    ' crosswise.
                    cExecute.sqlStr = "INSERT INTO TAP_ObmevikHoliday([PersonID],[DateObmevik],[DateToObmevik],[NewShift]," & _
                    "[Note_],[oldShift]) " & _
                    "SELECT PersonID1,[DateToObmevik],[DateObmevik],[NewShift],'HR อนุมัติแทน' as [Note_],[oldShift]  FROM TAP_ObmevikHoliday_Approve  WHERE ID_ObmevikHoliday=" & dr("ID_ObmevikHoliday")
                    cExecute.cmdTxt()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    cExecute = Nothing
                Catch ex As Exception
                    cExecute.Rollback()
                    ErrMsg = ex.Message
                End Try
                If cExecute Is Nothing Then
                    Old_DaTA = dr("Approve") & ""
                    ' Logged as the original day off and the day it moves to, joined by "=>".
                    New_DaTA = Format(dr("DateObmevik"), "dd/MMM/yyyy") & " => " & Format(dr("DateToObmevik"), "dd/MMM/yyyy") & " "

                    UpdateLogfile("อนุมัติขอเปลี่ยนวันหยุด", Old_DaTA, New_DaTA, dr("PersonCode"))
                End If
            End If

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If NumRow Mod 50 = 0 Then
                    XtraProgressBar1.BarValue = NumRow / index(0) * 100
                End If
            Else
                XtraProgressBar1.BarValue = 100
            End If

            NumRow += 1
            Application.DoEvents()
        Next
        xgp1.Visible = False
        xgp2.Visible = False
        If ErrMsg <> "" Then MessageBox.Show(ErrMsg)

    End Sub

    Public Sub SaveChangeShift()
        Dim index As Long() = New Long(2) {0, 0, 0}
        Dim dr As DataRow
        Dim NumRow As Double
        Dim ErrMsg As String = ""
        XtraProgressBar1.BarValue = 0
        gexLeaveForm.UpdateData()
        index(0) = CType(ds_Table.Tables("TAP_ObmevikShift_Approve").Rows.Count, Long)
        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.TextBegin = "Save Change Shift"
        NumRow = 1
        For Each dr In ds_Table.Tables("TAP_ObmevikShift_Approve").Rows
            If dr("ckHRApprove") = True Then
                ' saved is the success marker here rather than cExecute, because cExecute is
                ' already Nothing when Data_SaveAdd runs after the commit.
                Dim saved As Boolean = False
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Try
                    cmdsqlStr = "Update TAP_ObmevikShift_Approve set User_ApproveHRMemo='HR อนุมัติแทน' , User_ApproveHR='" & Replace(LoginTime.L_User & "   " & Now & "(" & dr("Approve") & ")", "'", "''") & "' , Approve='A'  Where ID_ObmevikShift=" & dr("ID_ObmevikShift")
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    cExecute = Nothing
                    saved = True

                    ' Runs after Commit, outside the transaction; if it throws, the approval stays
                    ' committed, ErrMsg records the error, and saved is already True, so the row
                    ' is still logged.
                    Call Data_SaveAdd(dr)

                Catch ex As Exception
                    ' The Nothing check skips Rollback when the failure came from Data_SaveAdd,
                    ' since the transaction is already committed and cExecute cleared by then.
                    If cExecute IsNot Nothing Then cExecute.Rollback()
                    ErrMsg = ex.Message
                End Try
                If saved Then
                    Old_DaTA = dr("Approve") & ""
                    ' Logs the date of the change with the old and new shift, for example "= A =>
                    ' B" for a move from shift A to shift B.
                    New_DaTA = Format(dr("Date_ObmevikShift"), "dd/MMM/yyyy") & " = " & dr("Old_Shift") & " =>  " & dr("New_Shift")

                    UpdateLogfile("อนุมัติขอเปลี่ยนวันหยุด", Old_DaTA, New_DaTA, dr("PersonCode"))
                End If
            End If
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If NumRow Mod 50 = 0 Then
                    XtraProgressBar1.BarValue = NumRow / index(0) * 100
                End If
            Else
                XtraProgressBar1.BarValue = 100
            End If

            NumRow += 1
            Application.DoEvents()
        Next
        xgp1.Visible = False
        xgp2.Visible = False
        If ErrMsg <> "" Then MessageBox.Show(ErrMsg)

    End Sub

End Class
