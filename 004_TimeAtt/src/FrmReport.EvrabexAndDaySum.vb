' Prepares data for the attendance report form in two routines. Ch_tmpreportEvrabex deletes the
' Tmp_Report rows tagged with Com_name. It then builds one comma-joined text per selected person,
' listing the dates in the ccb1 to ccb2 range that meet four TAM_TimeDay conditions, and inserts
' it. Sys_SumDay walks the same kind of person list and rewrites OTP5 and OTP6 in TAM_TimeDay, so
' that each day's totals end up on the No_ofShift 1 row. Both routines share the form's ds_Table
' tables "Navigation" and "N1", the cExecute field and the progress controls, and both read ccb1,
' ccb2, CheckBox10, _Wh() and empType() when they run.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports GotDotNetCode

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    Public Sub Ch_tmpreportEvrabex()

        ' CheckBox10 picks which LoginTime person filter goes into the person query: L_Wh_NoResig
        ' when checked, L_Wh otherwise.
        Dim _sum As Boolean = CheckBox10.Checked
        Dim _Wh_Person As String
        If _sum = True Then
            _Wh_Person = M_Declared.LoginTime.L_Wh_NoResig
        Else
            _Wh_Person = M_Declared.LoginTime.L_Wh
        End If

        ' Removes earlier rows for this Com_name in a transaction of its own, so the inserts below
        ' start from an empty set for that Com value. The Finally closes the connection even when
        ' the delete throws, but the exception still leaves the method.
        cExecute = New connExecute("")
        Try
            cExecute.BeginTransaction()
            cmdsqlStr = "Delete From Tmp_Report  Where Com = ? "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@P1", "NV", Com_name)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Finally
            cExecute.Close()
        End Try

        Dim tam As Integer() = New Integer(2) {}
        Dim incD As Integer() = New Integer(3) {}
        Dim R_Count As Long() = New Long(2) {}

        ' The text of _Wh() followed by empType() is concatenated straight into the SQL after the
        ' person filter.
        Dim Where_Com As String = _Wh()
        Where_Com &= empType()

        Try
            ' On a first run the table may not exist yet, so Tables returns Nothing and Clear
            ' throws; the empty Catch ignores that, and the same pattern is used for N1.
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "Select  PNT_Person.Personid  " & M_Declared.LoginTime.sqlForm & _
                 _Wh_Person & _
                 "  " & Where_Com

        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        R_Count(1) = 0
        R_Count(2) = 0
        ' R_Count(0) holds the number of persons and R_Count(1) the number processed so far;
        ' together they drive the progress bar.
        R_Count(0) = ds_Table.Tables("Navigation").Rows.Count
        Dim str As String
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        For Each dr As DataRow In ds_Table.Tables("Navigation").Rows
            ' str collects one text per person: for each of the four checks that finds at least
            ' one day, a Thai label and then that check's dates, all joined by commas, e.g.
            ' label,03/05,07/05,label,10/05.
            str = ""
            Try
                ds_Table.Tables("N1").Clear()
            Catch ex As Exception
            End Try

            ' First check: days in the range with Late_TimeIn above zero. The person id and both
            ' dates, formatted by M_Num.ConvertDate, are concatenated into the SQL text.
            sqlStr = "SELECT   WorkDay   FROM   TAM_TimeDay Where Late_TimeIn >0 and  PersonID  =" & dr.Item("personid") & _
                     " and   WorkDay   >= '" & M_Num.ConvertDate(ccb1.Value) & "' AND   WorkDay   <=  '" & M_Num.ConvertDate(ccb2.Value) & "'   "

            da_Table.GetDataset(ds_Table, sqlStr, "N1", False)
            If ds_Table.Tables("N1").Rows.Count > 0 Then
                ' A comma goes before the label only when an earlier check has already added text.
                If str = "" Then
                    str &= "สาย"
                Else
                    str &= ",สาย"
                End If
                For Each drN1 As DataRow In ds_Table.Tables("N1").Rows

                    ' Each day is written as day and month only, so 3 March becomes 03/03 and the
                    ' year is dropped.
                    str &= "," & Format(drN1.Item("WorkDay"), "dd/MM")

                Next
            End If

            Try
                ds_Table.Tables("N1").Clear()
            Catch ex As Exception
            End Try

            ' Second check: days where C_DayAbs_D is above zero.
            sqlStr = "SELECT   WorkDay   FROM   TAM_TimeDay Where C_DayAbs_D >0 and  PersonID  =" & dr.Item("personid") & _
                     " and   WorkDay   >= '" & M_Num.ConvertDate(ccb1.Value) & "' AND   WorkDay   <=  '" & M_Num.ConvertDate(ccb2.Value) & "'   "

            da_Table.GetDataset(ds_Table, sqlStr, "N1", False)
            If ds_Table.Tables("N1").Rows.Count > 0 Then
                If str = "" Then
                    str &= "ขาด"
                Else
                    str &= ",ขาด"
                End If
                For Each drN1 As DataRow In ds_Table.Tables("N1").Rows

                    str &= "," & Format(drN1.Item("WorkDay"), "dd/MM")

                Next
            End If

            Try
                ds_Table.Tables("N1").Clear()
            Catch ex As Exception
            End Try

            ' Third check: typeot 'N' days where ckNo_TimeIn is 1 and ckNo_TimeOut is 0.
            sqlStr = "SELECT   WorkDay   FROM   TAM_TimeDay Where (ckNo_TimeIn=1 and  ckNo_TimeOut =0  and typeot='N' )  and  PersonID  =" & dr.Item("personid") & _
                  " and   WorkDay   >= '" & M_Num.ConvertDate(ccb1.Value) & "' AND   WorkDay   <=  '" & M_Num.ConvertDate(ccb2.Value) & "'   "

            da_Table.GetDataset(ds_Table, sqlStr, "N1", False)
            If ds_Table.Tables("N1").Rows.Count > 0 Then
                If str = "" Then
                    str &= "ไม่รูดเข้า"
                Else
                    str &= ",ไม่รูดเข้า"
                End If
                For Each drN1 As DataRow In ds_Table.Tables("N1").Rows

                    str &= "," & Format(drN1.Item("WorkDay"), "dd/MM")

                Next
            End If

            Try
                ds_Table.Tables("N1").Clear()
            Catch ex As Exception
            End Try

            ' Fourth check: the reverse flags, ckNo_TimeIn 0 and ckNo_TimeOut 1, again only for
            ' typeot 'N'.
            sqlStr = "SELECT   WorkDay   FROM   TAM_TimeDay Where (ckNo_TimeIn=0  and  ckNo_TimeOut =1  and typeot='N' )  and  PersonID  =" & dr.Item("personid") & _
                  " and   WorkDay   >= '" & M_Num.ConvertDate(ccb1.Value) & "' AND   WorkDay   <=  '" & M_Num.ConvertDate(ccb2.Value) & "'   "

            da_Table.GetDataset(ds_Table, sqlStr, "N1", False)
            If ds_Table.Tables("N1").Rows.Count > 0 Then
                If str = "" Then
                    str &= "ไม่รูดออก"
                Else
                    str &= ",ไม่รูดออก"
                End If
                For Each drN1 As DataRow In ds_Table.Tables("N1").Rows

                    str &= "," & Format(drN1.Item("WorkDay"), "dd/MM")

                Next
            End If
            Try


                ' Every person gets a row, even when str is empty, and each insert has its own
                ' transaction. A failure rolls back only that person's insert, and the loop goes
                ' on.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  Tmp_Report (Com,PersonID,N1) values(?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NM", dr.Item("Personid"))
                Try
                    ' Texts longer than 249 characters are cut to their first 249. Shorter ones
                    ' make Substring throw; the Catch swallows that and str is kept whole.
                    str = str.Substring(0, 249)
                Catch ex As Exception
                End Try
                cExecute.sqlParameter_Value("@P3", "NV", str)

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            ' The bar is redrawn only on every 15th person and only while BarValue is below
            ' BarMax. For example, after 45 of 300 persons BarValue becomes Int(45 / 300 * 100) =
            ' 15. DoEvents lets the form repaint during the long loop.
            R_Count(1) += 1
            Application.DoEvents()
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And R_Count(1) Mod 15 = 0 Then
                XtraProgressBar1.BarValue = Int(R_Count(1) / R_Count(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next

        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Rewrites OTP5 and OTP6 for each person over the range in three steps whose order matters.
    ''' First each shift 1 row gets its own values. Then shift 2 rows are zeroed. Last, days with
    ''' more than one row get the totals of all their rows written onto the shift 1 row, overwriting
    ''' the first step.
    ''' </summary>
    Public Sub Sys_SumDay()
        Dim _sum As Boolean = CheckBox10.Checked
        Dim _Wh_Person As String
        If _sum = True Then
            _Wh_Person = M_Declared.LoginTime.L_Wh_NoResig
        Else
            _Wh_Person = M_Declared.LoginTime.L_Wh
        End If

        Dim tam As Integer() = New Integer(2) {}
        Dim incD As Integer() = New Integer(3) {}
        Dim R_Count As Long() = New Long(2) {}

        Dim Where_Com As String = _Wh()
        Where_Com &= empType()

        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try

        ' TypeProcessSalary is fetched with the id, but the loop below reads only personid.
        sqlStr = "Select  PNT_Person.Personid , PNT_Person.TypeProcessSalary   " & M_Declared.LoginTime.sqlForm & _
                 _Wh_Person & _
                 "  " & Where_Com

        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)

        R_Count(1) = 0
        R_Count(2) = 0
        R_Count(0) = ds_Table.Tables("Navigation").Rows.Count
        Dim str As String
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        Dim dbDayCost As Double

        ' When MccMonthI1 is empty and rpt_Name is "Lanvobex3", no rows are updated.
        If MccMonthI1.Text = "" And rpt_Name = "Lanvobex3" Then
            xgp1.Visible = False
            xgp2.Visible = False
        Else

            ' The two per-person updates reuse this connExecute, each in its own transaction. A
            ' failure shows the message and moves on to the next step.
            cExecute = New connExecute("")

            For Each dr As DataRow In ds_Table.Tables("Navigation").Rows
                dbDayCost = 0
                Try
                    cExecute.BeginTransaction()
                    ' For shift 1 rows, OTP5 is the sum of OTH1 to OTH5, and OTP6 is C_DayInc_D
                    ' minus Late_TimeIn, Beforce_TimeOut and TLeaveI. For example, 8 minus (0.5 +
                    ' 0 + 1) gives 6.5.
                    cmdsqlStr = " Update TAM_TimeDay set  OTP5 =  OTH1 + OTH2 + OTH3 + OTH4 + OTH5   , " & _
                                " OTP6 = C_DayInc_D -(Late_TimeIn+Beforce_TimeOut+TLeaveI) " & _
                                " Where   No_ofShift ='1'  and  PersonID  =" & dr.Item("personid") & "  and     WorkDay Between  '" & _
                                M_Num.ConvertDate(ccb1.Value.Date) & "'  and '" & M_Num.ConvertDate(ccb2.Value.Date) & "'  "

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MsgBox(ex.Message)
                End Try


                Try
                    cExecute.BeginTransaction()
                    ' Zeroing shift 2 keeps the per-day figures on the shift 1 row alone.
                    cmdsqlStr = " Update TAM_TimeDay set  OTP6 =0 ,OTP5 =0" & _
                                " Where   No_ofShift ='2'  and  PersonID  =" & dr.Item("personid") & "  and     WorkDay Between  '" & _
                                M_Num.ConvertDate(ccb1.Value.Date) & "'  and '" & M_Num.ConvertDate(ccb2.Value.Date) & "'  "

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MsgBox(ex.Message)
                End Try


                Try
                    ds_Table.Tables("N1").Clear()
                Catch ex As Exception
                End Try

                ' HAVING COUNT(*) > 1 keeps only days with more than one row for this person. W,
                ' De and OT sum the raw columns across all of that day's rows, so the earlier OTP
                ' values do not feed into them.
                sqlStr = "  SELECT DISTINCT WorkDay, SUM(C_DayInc_D) AS W " & _
                         " , SUM(Late_TimeIn + Beforce_TimeOut + TLeaveI) AS De" & _
                         " , Sum(OTH1 + OTH2 + OTH3 + OTH4 + OTH5 ) as OT " & _
                         " FROM  TAM_TimeDay " & _
                         " Where    PersonID  =" & dr.Item("personid") & "  and   WorkDay Between  '" & M_Num.ConvertDate(ccb1.Value.Date) & "'  and '" & M_Num.ConvertDate(ccb2.Value.Date) & "'  " & _
                         "    GROUP BY WorkDay    HAVING  (COUNT(*) > 1)"
                da_Table.GetDataset(ds_Table, sqlStr, "N1", False)

                If ds_Table.Tables("N1").Rows.Count > 0 Then

                    For Each drN1 As DataRow In ds_Table.Tables("N1").Rows
                        Try
                            cExecute = New connExecute("")
                            cExecute.BeginTransaction()
                            ' Example: shift 1 has C_DayInc_D 8 and deductions 1, and shift 2 has
                            ' 4 and 0.5. That gives W 12 and De 1.5, so the shift 1 row gets OTP6
                            ' 10.5 while shift 2 stays 0. Appending "" turns a DBNull sum into an
                            ' empty string, which Val reads as 0.
                            cmdsqlStr = " Update TAM_TimeDay set  OTP6=" & Val(drN1.Item("W") & "") - Val(drN1.Item("De") & "") & " , OTP5=" & Val(drN1.Item("OT") & "") & "   Where   No_ofShift ='1'  and  PersonID  =" & dr.Item("personid") & "  and   WorkDay =  '" & M_Num.ConvertDate(CDate(drN1.Item("WorkDay"))) & "' "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                            cExecute.Rollback()
                            MsgBox(ex.Message)
                        End Try
                    Next
                End If

                ' Progress steps the same way as in Ch_tmpreportEvrabex, every 15th person.
                R_Count(1) += 1
                Application.DoEvents()
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And R_Count(1) Mod 15 = 0 Then
                    XtraProgressBar1.BarValue = Int(R_Count(1) / R_Count(0) * 100)
                    XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                    XtraProgressBar1.BarPerformStep(False)
                End If
            Next
            cExecute.Close()
            xgp1.Visible = False
            xgp2.Visible = False
        End If

    End Sub
End Class
