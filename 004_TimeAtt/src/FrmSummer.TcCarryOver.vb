' Carries each selected employee's annual leave balance into the year chosen in ccMStop. It reads
' summary rows whose leave strings look like "days-hours:minutes", splits them into separate day,
' hour and minute values, and rewrites that person's TAP_DataTime row. Problems in a row are not
' raised to the user: the failing part becomes zero, and the employee code with the raw strings
' goes into ErrorSummer.txt, which opens in Notepad when the run ends. The run also stores a
' snapshot of the previous year's balances in TAP_TmpSummer, but only when that person has none
' for that year yet. NumText is the strict parser for the used and moved fields, so bad text there
' raises an error that the caller catches.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports excel = Microsoft.Office.Interop.Excel
Imports System.IO
Imports System.Data.SqlClient
Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

    Public Sub MovDataTc()
        Dim cc As String
        Dim AddarySum(2) As Long
        ' FileMode.Create empties the previous run's log, so the file holds only this run's
        ' errors. The writer and stream are closed both on the early exit and at the normal end.
        Dim errorStream As FileStream = New FileStream(Application.StartupPath & "\TmpFileTime\ErrorSummer.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim errorLog As StreamWriter = New StreamWriter(errorStream)
        Try
            ' The table may not be in ds_Table yet, and then clearing it throws; the empty Catch
            ' lets the first run go on.
            ds_Table.Tables("TAM_ConfigLeave").Clear()
        Catch ex As Exception
        End Try
        sqlstr = "Select TAM_ConfigLeave.* From TAM_ConfigLeave Where Id_Company= " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlstr, "TAM_ConfigLeave", False)
        Dim dv_TC As New DataView(ds_Table.Tables("TAM_ConfigLeave"))

        Try
            ds_Table.Tables("S").Clear()
            Reset()

        Catch ex As Exception

        End Try

        If rdb_All.Checked = True Then
            cc = ""
        End If
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then
                errorLog.Close()
                errorStream.Close()
                Exit Sub
            End If
            ' The group value picks the person column that filters the rows. 7 uses LevelID, and
            ' any other positive n uses Cmb{n}ID, so 3 gives PNT_Person.Cmb3ID. Val turns
            ' non-numeric bounds into 0. A value of zero or less leaves no extra filter.
            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value = 7 Then

                    cc = " and (PNT_Person.LevelID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                Else

                    cc = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If
        End If
        If rdb_IDEmp.Checked = True Then

            ' Single quotes are doubled so a code that contains an apostrophe stays inside the SQL
            ' literal. The range compares codes as strings.
            cc = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Dim StrAd As String = LoginTime.sqlPersonName & ",  TAP_DataTime.HperUser,  PNT_Person.TypeProcessSalary,   TAP_SUMMER.Age_P,PNT_Person.StartDate,TAP_SUMMER.Day_P,TAP_SUMMER.Month_P,TAP_SUMMER.UserSumer,TAP_SUMMER.NewSummer,TAP_SUMMER.TotalMoveSummer,TAP_SUMMER.TTotalMoveSummer,TAP_SUMMER.MoveSummer,TAP_SUMMER.OldSummer ,TAP_DataTime.LeaveLevel  ,TAP_DataTime.Year_Annal ,TAP_DataTime.Move_Annal_D,TAP_DataTime.Move_Annal_H,TAP_DataTime.Move_Annal_M,TAP_DataTime.New_Annal_D,TAP_DataTime.New_Annal_H,New_Annal_M " & LoginTime.sqlForm
        StrAd = StrAd & "  INNER JOIN TAP_SUMMER ON PNT_Person.PersonID = TAP_SUMMER.PersonID INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  "
        ' Rows with ck_SummerAuto set are left out, and a null counts as not set.
        StrAd = StrAd & LoginTime.L_Wh & " and ( TAP_DataTime.ck_SummerAuto = 0 or TAP_DataTime.ck_SummerAuto is null )  " & cc

        sqlstr = StrAd

        da_.GetDataset(ds_Table, sqlstr, "S", False)

        cExecute = New connExecute("")
        Dim personRow As DataRow
        AddarySum(0) = 0 : AddarySum(1) = 0 : AddarySum(2) = 0
        XtraProgressBar1.BarValue = 0
        Dim ckError As Boolean = False
        Dim l1 As Integer
        AddarySum(0) = ds_Table.Tables("S").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True

        For Each personRow In ds_Table.Tables("S").Rows
            ckError = False
            ' A Year_Annal at or past the stop year means this person was already carried over, so
            ' the update is skipped. The snapshot step further down still runs for them.
            If Val(personRow("Year_Annal") & "") >= ccMStop.Value.Year Then
            Else
                Dim aryE(), StrE() As String

                Try
                    If personRow("HperUser") & "" <> "" Then
                        Dim ds_Str() As String = Split(personRow("HperUser"), ":")
                        ' HperUser "h:mm" becomes minutes per working day, so "8:30" gives 8*60+30
                        ' = 510. If it is empty, or has no colon (the index error is caught), the
                        ' code falls back to HP_M when TypeProcessSalary is "M" and to HP_D
                        ' otherwise.
                        l1 = Val(ds_Str(0)) * 60 + Val(ds_Str(1))

                    Else
                        If Trim(personRow("TypeProcessSalary") & "") = "M" Then
                            l1 = LoginTime.HP_M
                        Else
                            l1 = LoginTime.HP_D
                        End If
                    End If
                Catch ex As Exception
                    If Trim(personRow("TypeProcessSalary") & "") = "M" Then
                        l1 = LoginTime.HP_M
                    Else
                        l1 = LoginTime.HP_D
                    End If
                End Try

                cExecute.BeginTransaction()
                Dim Xd As Integer = 0
                Dim Xh As Integer = 0

                Dim Xm As Integer = 0
                ' AddarySum(0) holds the total row count and AddarySum(1) counts only the rows
                ' that reach the update. Skipped rows therefore don't move the bar. For example,
                ' the 8th of 40 rows gives Int(8/40*100) = 20.
                AddarySum(1) += 1


                If (XtraProgressBar1.BarValue < XtraProgressBar1.BarMax) Then
                    XtraProgressBar1.BarValue = Int((AddarySum(1) / AddarySum(0)) * 100)
                    XtraProgressBar1.TextBegin = personRow("Personcode") & "    ..."
                    XtraProgressBar1.BarPerformStep(False)
                End If

                ' The expected form is "D-H:M", so "3-2:15" gives aryE {"3","2:15"} and StrE
                ' {"2","15"}. A null value, or one missing the dash or colon, throws. The whole
                ' value is then replaced with zeros and the row is flagged.
                Try
                    aryE = Split(personRow("MoveSummer"), "-")
                    StrE = Split(aryE(1), ":")
                Catch ex As Exception
                    aryE = Split("0-0:0", "-")
                    StrE = Split(aryE(1), ":")
                    ckError = True
                End Try
                Dim aryU(), StrU(), aryO(), StrO() As String, iPe As Integer
                Try
                    aryU = Split(personRow("UserSumer"), "-")
                    StrU = Split(aryU(1), ":")
                Catch ex As Exception
                    aryU = Split("0-0:0", "-")
                    StrU = Split(aryU(1), ":")
                    ckError = True
                End Try
                Try
                    aryO = Split(personRow("OldSummer"), "-")
                    StrO = Split(aryO(1), ":")
                Catch ex As Exception
                    aryO = Split("0-0:0", "-")
                    StrO = Split(aryO(1), ":")
                    ckError = True
                End Try
                ' NewSummer is in days and may be fractional. It is turned into minutes with l1
                ' and then split up. For example, 10.5 days with l1 = 480 gives 5040 minutes, so
                ' Xd = 10, the remainder is 240, Xh = 4 and Xm = 0. The product is rounded when it
                ' is stored in the Integer.
                iPe = Val(personRow("NewSummer") & "") * l1
                Xd = iPe \ l1
                iPe = iPe Mod l1
                Xh = iPe \ 60
                Xm = iPe Mod 60

                cmdsqlStr = ""

                ' The Old fields go through Val, which gives 0 rather than failing on bad text, so
                ' only a missing array element reaches the Catch. The User and Move fields below
                ' go through NumText and fail on any non-numeric text.
                Try
                    cmdsqlStr = "  Old_Annal_D=" & Val(aryO(0) & "")
                Catch ex As Exception
                    cmdsqlStr = "  Old_Annal_D=0"
                    ckError = True
                End Try

                Try
                    cmdsqlStr &= " ,Old_Annal_H=" & Val(StrO(0) & "")
                Catch ex As Exception
                    cmdsqlStr &= " ,Old_Annal_H=0"
                    ckError = True
                End Try
                Try
                    cmdsqlStr &= " ,Old_Annal_M=" & Val(StrO(1) & "")
                Catch ex As Exception
                    cmdsqlStr &= " ,Old_Annal_M=0"
                    ckError = True
                End Try

                Try
                    cmdsqlStr &= " ,User_Annal_D=" & NumText(aryU(0))
                Catch ex As Exception
                    cmdsqlStr &= " ,User_Annal_D=0"
                    ckError = True
                End Try
                Try
                    cmdsqlStr &= " ,User_Annal_H =" & NumText(StrU(0))
                Catch ex As Exception
                    cmdsqlStr &= " ,User_Annal_H =0"
                    ckError = True
                End Try
                Try
                    cmdsqlStr &= " ,User_Annal_M=" & NumText(StrU(1))
                Catch ex As Exception
                    cmdsqlStr &= " ,User_Annal_M=0"
                    ckError = True
                End Try

                Try
                    cmdsqlStr &= " ,Move_Annal_D=" & NumText(aryE(0))
                Catch ex As Exception
                    cmdsqlStr &= " ,Move_Annal_D=0"
                    ckError = True
                End Try
                Try
                    cmdsqlStr &= ", Move_Annal_H=" & NumText(StrE(0))
                Catch ex As Exception
                    cmdsqlStr &= ", Move_Annal_H=0"
                    ckError = True
                End Try
                Try
                    cmdsqlStr &= ", Move_Annal_M=" & NumText(StrE(1))
                Catch ex As Exception
                    cmdsqlStr &= ", Move_Annal_M=0"
                    ckError = True
                End Try
                Try
                    ' The SET fragment built above is wrapped into the full UPDATE. UserObmevik
                    ' gets the login user and today's date. Setting Year_Annal to the stop year is
                    ' what makes a rerun for the same year skip this person at the year check.
                    cmdsqlStr = " Update TAP_DataTime set    UserObmevik='" & LoginTime.L_User & "-" & (Format(Now, "dd/MMM/yy")) & "' ,  Year_Annal='" & ccMStop.Value.Year & "' ,  " & cmdsqlStr & " , New_Annal_D =" & Xd & " , New_Annal_H =" & Xh & " , New_Annal_M =" & Xm & "    Where PersonID=" & personRow("PersonID")

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    ' Rolling back keeps the failed statement's transaction from being committed,
                    ' and the row is flagged for the log.
                    ckError = True
                    cExecute.Rollback()
                End Try
                ' One log line is written per employee, however many fields failed. The raw
                ' strings are included so the stored values can be checked by hand.
                If ckError = True Then
                    errorLog.WriteLine(personRow("PersonCode") & "--OldSummer= " & personRow("OldSummer") & "--UserSumer= " & personRow("UserSumer") & "--MoveSummer= " & personRow("MoveSummer") & " - Error ข้อมูลมีปัญหา  โปรดตรวจสอบความถูกต้องอีกครั้ง - ")
                End If
            End If
            Dim L3() As Integer = {0, 0, 0, 0}, Y_Sum As String
            ' The snapshot is keyed by the year before ccMStop's year, as text.
            Y_Sum = ccMStop.Value.AddYears(-1).Year
            L3(1) = 0 : L3(2) = 0 : L3(3) = 0

            ' This picks the config row with ID_Leave 3 for the employee's leave level. Only the
            ' first match's LeaveD, LeaveH and LeaveM are used. If nothing matches, all three stay
            ' 0.
            dv_TC.RowFilter = "Leave_Level='" & Val(personRow("LeaveLevel") & "") & "'and ID_Leave=" & 3
            If dv_TC.Count > 0 Then L3(1) = Val(dv_TC(0)("LeaveD") & "") : L3(2) = Val(dv_TC(0)("LeaveH") & "") : L3(3) = Val(dv_TC(0)("LeaveM") & "")
            Try
                ds_Table.Tables("Ck").Clear()
            Catch ex As Exception
            End Try

            sqlstr = "select * from TAP_TmpSummer Where  Y_Summer ='" & Y_Sum & "' and  PersonID=" & personRow("Personid")
            da_.GetDataset(ds_Table, sqlstr, "ck", False)
            ' An existing snapshot for that year and person means no insert, so each person gets
            ' at most one snapshot row per year, however often the run is repeated.
            If ds_Table.Tables("Ck").Rows.Count > 0 Then
            Else
                Try
                    cExecute.BeginTransaction()
                    ' The values in personRow were read before this row's update, so the snapshot keeps
                    ' last year's new and moved leave.
                    cmdsqlStr = " insert into   TAP_TmpSummer(personid,New_Annal_D,New_Annal_H,New_Annal_M,Y_Summer,L3D,L3H,L3M,Move_Annal_D,Move_Annal_H,Move_Annal_M)  values(" & personRow("Personid") & "," & Val(personRow("New_Annal_D") & "") & "," & Val(personRow("New_Annal_H") & "") & "," & Val(personRow("New_Annal_M") & "") & ",'" & Y_Sum & "'," & L3(1) & "," & L3(2) & "," & L3(3) & "," & Val(personRow("Move_Annal_D") & "") & "," & Val(personRow("Move_Annal_H") & "") & "," & Val(personRow("Move_Annal_M") & "") & " )   "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()
                    ' Unlike the update, a failed insert is logged with the exception message
                    ' rather than the leave strings.
                    errorLog.WriteLine(personRow("PersonCode") & "--TAP_TmpSummer Y_Summer= " & Y_Sum & " - Error " & ex.Message)
                End Try
            End If
            ' The loop runs on the UI thread. DoEvents lets the form repaint the progress bar
            ' between employees.
            Application.DoEvents()
        Next
        cExecute = Nothing
        xgp1.Visible = False
        xgp2.Visible = False
        MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' The log is closed before Notepad opens it, so every written line is already in the file.
        errorLog.Close()
        errorStream.Close()
        Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\ErrorSummer.txt")

        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Trims the text and parses it with the invariant culture under NumberStyles.Float, which
    ''' accepts a sign, a decimal point and an exponent. Empty or non-numeric text, including a null
    ''' turned into "", throws FormatException. The result is returned in invariant form, so the SQL
    ''' always gets "." as the decimal separator; " 2.5 " gives "2.5".
    ''' </summary>
    Private Shared Function NumText(ByVal s As String) As String
        Dim d As Double
        If Not Double.TryParse(Trim(s & ""), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then
            Throw New FormatException()
        End If
        Return d.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
