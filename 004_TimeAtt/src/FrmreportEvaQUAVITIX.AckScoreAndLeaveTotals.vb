' Computes evaluation acknowledgement scores and grades, and totals overtime and leave for one
' person from a start date. processAck reads year, round and month from the form, averages each
' row's Finalpoint with the same person's score from another month, maps the result to a grade
' band held in dschk, and writes it back row by row. Cal_L21 starts from the LOT value and adds
' summed overtime columns. For leave, Cal_Leave loads the year's carried-forward figures into
' drI/drD, and AllLeave1 and AllLeave then add daily totals onto them.
Imports System.Data.SqlClient
Imports System.Data
Imports Janus.Windows.GridEX
Imports Microsoft.Office.Interop
Imports ClosedXML.Excel
Imports System.Web
Imports GotDotNet.XPTable
Imports System.DirectoryServices
Imports GotXtraCC
Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form

    Private Sub processAck()

        Dim tmp(2) As Long
        Dim sqlnext As String
        Dim point As Double
        Dim fPoint As Double
        Dim cPoint As Double
        Dim Sql As String
        Dim failedRows As Integer = 0

        ' Selects the rows to score: every person, evaluator and set for the chosen year, round
        ' number and month.
        Sql = "SELECT   distinct mev_evl,PersonID ,mev_code, Finalpoint ,set_id ,yea_id,mev_no,mon_id" & _
" FROM         EVP_MainEvolution  where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & _
 "  and mon_id = " & ccmMonth.Value & "    "
        Try
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception

        End Try
        dac.GetDataset(ds1, Sql, "Cploop1", False)

        point = 0
        tmp(0) = 0
        tmp(1) = 0
        tmp(2) = 0
        ' tmp(0) holds the row total and tmp(1) the rows processed so far. With 200 rows, the 50th
        ' row sets the bar to Int(50/200*100) = 25. With no rows the loop never runs, so the
        ' division is never reached.
        tmp(0) = ds1.Tables("Cploop1").Rows.Count
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0
        For Each dr As DataRow In ds1.Tables("Cploop1").Rows
            point = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True

            cPoint = 0
            fPoint = 0
            point = 0

            Application.DoEvents()
            tmp(1) = tmp(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((tmp(1) / tmp(0)) * 100)
                XtraProgressBar1.TextBegin = "คำนวนการประเมินApprisal...   "
                XtraProgressBar1.BarPerformStep(False)
            End If
            Dim fp As Double
            fp = 0

            ' Looks for the same person, evaluator and set in any other month of the same year and
            ' round. Only the first returned row is used.
            sqlnext = "SELECT   distinct  Finalpoint    " & _
" FROM         EVP_MainEvolution  where  EVP_MainEvolution.yea_id = " & cmbYear.Value & " and  EVP_MainEvolution.mev_no = " & Val(Txtno.Text) & "  and EVP_MainEvolution.mon_id <> " & ccmMonth.Value & _
"  and  EVP_MainEvolution.mev_evl = " & dr("mev_evl") & "  and EVP_MainEvolution.Set_id = " & dr("Set_id") & "    and EVP_MainEvolution.personid = " & dr("personid") & "   "

            Try
                ds1.Tables("chkCploopComsus").Clear()
            Catch ex As Exception

            End Try

            Try
                dac.GetDataset(ds1, sqlnext, "chkCploopComsus", False)

                ' If no other-month row exists, Rows(0) throws and the Catch sets point to 0. A
                ' stored score of 0 is treated the same way.
                point = ds1.Tables("chkCploopComsus").Rows(0)("Finalpoint")

                If point = 0 Then
                Else

                    fp = ds1.Tables("chkCploopComsus").Rows(0)("Finalpoint")
                    ' The other-month score is kept in fp, and point becomes the mean of the two
                    ' months. With 80 elsewhere and 90 here, fp = 80 and point = 85.
                    point = Val(point) + Val(dr("Finalpoint"))
                    point = point / 2
                End If
            Catch ex As Exception
                point = 0
            End Try
            ' A zero point here means no usable other-month score. The row gets FinalPointACK 0
            ' and a fixed label in Grade_nameink, and GradeAck is left unchanged.
            If point = 0 Then
                Try
                    Sql = "Update  EVP_MainEvolution set FinalPointACK = " & point & "  ,Grade_nameink ='ไม่มีคะแนนประเมินรอบแรก'   " & _
"where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & _
 dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                    cExecute.sqlStr = Sql
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    ' A failed update is counted per row, so it does not stop the remaining rows.
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    failedRows += 1
                End Try
            Else

                Dim dt As DataRow
                Dim lowscore As Integer
                Dim heightscore As Integer
                Dim FGrade As String
                ' If no band in EVM_Grade matches, GradeAck is written as an empty string.
                fGrade = ""
                Dim ArrLvpoint As New ArrayList

                For Each dt In dschk.Tables("EVM_Grade").Rows

                    lowscore = dt("gde_startpoint")
                    heightscore = dt("gde_endpoint")

                    ' The first matching band wins. The bounds are Integers but point can be
                    ' fractional, so each band runs up to the next whole number; 84.5 falls in
                    ' 80–84.
                    If point >= lowscore And point < (heightscore + 1) Then

                        fGrade = dt("gde_name")
                        Exit For

                    End If
                Next
                Try
                    ' Single quotes in the grade name are doubled for the SQL literal. The numeric
                    ' values and keys are concatenated as they are.
                    Sql = "Update  EVP_MainEvolution set FinalPointACK1 = " & fp & " , FinalPointACK = " & point & "  ,GradeAck   = '" & Replace(fGrade, "'", "''") & "'   " & _
"where yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   and Personid = " & _
dr("Personid") & "   and mev_evl = " & dr("mev_evl") & "  and Set_id = " & dr("Set_id") & " "
                    cExecute.sqlStr = Sql
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    failedRows += 1
                End Try

            End If
        Next


        ' Failed updates are only counted, so all remaining rows are still attempted before this
        ' summary.
        If failedRows > 0 Then
            MsgBox("Calculation finished, but " & failedRows & " row(s) could not be updated.")
        Else
            MsgBox("คำนวนเรียบร้อย")
        End If
        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False
        Button11.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns LOT converted to a number, plus the summed overtime columns for PersonID on days on
    ''' or after T. Each Double expression is converted to Integer when assigned to the result.
    ''' </summary>
    Public Function Cal_L21(ByVal T As Date) As Integer

        Dim ds As New DataSet
        Dim Da As New Mydata(adoConn, "", "")
        Dim str() As String
        Cal_L21 = 0
        Try
            ' "2:30" gives 2*60+30 = 150. Without a colon, LOT is multiplied by HP. Any failure
            ' here leaves the result at 0.
            If InStr(LOT, ":") > 0 Then
                str = Split(LOT, ":")
                Cal_L21 = Val(str(0)) * 60 + Val(str(1))
            Else
                ' หาชั่วโม.ล่วงเวลาช่วงหน้า
                Cal_L21 = Cal_L21 + (Val(LOT & "") * HP)
            End If

        Catch

        End Try
        Try
            ' ds is created fresh, so this Clear throws and is ignored.
            ds.Tables("L21").Clear()
        Catch

        End Try

        ' SUM without GROUP BY returns one row even when no days match. Null sums become "" and
        ' Val turns them into 0.
        sqlStr = "SELECT SUM(OTH1) AS O1,SUM(OTH2) AS O2,SUM(OTH3) AS O3,SUM(OTH4) AS O4,SUM(OTH5) AS O5,SUM(OTH6) AS O6  FROM TAM_TimeDay " & _
                " Where Type_OT=" & 1 & " and  WorkDay>='" & ConvertDate(T) & "' and  PersonID = " & Val(PersonID)
        Da.GetDataset(ds, sqlStr, "L21", False)
        If ds.Tables("L21").Rows.Count > 0 Then
            ' หาชั่วโม.ล่วงเวลา

            Try
                ds.Tables("N").Clear()
            Catch

            End Try
            Dim cksumOTLeaveOT As Boolean
            cksumOTLeaveOT = False
            sqlStr = "SELECT   ShowStartLeave,Year_SumHistory  ,CKSumOT_LeaveOT FROM TAM_SETUPCompany" & _
                        " Where ID_Company=" & LoginTime.ID_Company & "  "
            Da.GetDataset(ds, sqlStr, "N", False)
            If ds.Tables("N").Rows.Count > 0 Then ' เก็บประวัติ Minuts
                ' The company flag is read only when LoginTime.Type_LeaveOT is 1. Otherwise the
                ' unweighted branch below is used.
                If LoginTime.Type_LeaveOT = 1 Then
                    Try
                        cksumOTLeaveOT = ds.Tables("N").Rows(0)("CKSumOT_LeaveOT")

                    Catch

                    End Try
                End If
            End If
            ' Weighted branch: O1 to O5 are multiplied by the rates OT1 to OT5, and O6 is added
            ' without a rate. For example, O1 = 2 with OT1 = 1.5 adds 3.
            If cksumOTLeaveOT = True Then

                'ใช้นาที 

                Cal_L21 = Cal_L21 + (Val(ds.Tables("L21").Rows(0)("O1") & "") * Val(LoginTime.OT1))
                Cal_L21 = Cal_L21 + (Val(ds.Tables("L21").Rows(0)("O2") & "") * Val(LoginTime.OT2))
                Cal_L21 = Cal_L21 + (Val(ds.Tables("L21").Rows(0)("O3") & "") * Val(LoginTime.OT3))
                Cal_L21 = Cal_L21 + (Val(ds.Tables("L21").Rows(0)("O4") & "") * Val(LoginTime.OT4))
                Cal_L21 = Cal_L21 + (Val(ds.Tables("L21").Rows(0)("O5") & "") * Val(LoginTime.OT5))
                Cal_L21 = Cal_L21 + (Val(ds.Tables("L21").Rows(0)("O6") & ""))


            Else
                'ใช้ชั่วโมง
                Cal_L21 = Cal_L21 + (Val(ds.Tables("L21").Rows(0)("O1") & "") + _
                                     Val(ds.Tables("L21").Rows(0)("O2") & "") + _
                                     Val(ds.Tables("L21").Rows(0)("O3") & "") + _
                                     Val(ds.Tables("L21").Rows(0)("O4") & "") + _
                                     Val(ds.Tables("L21").Rows(0)("O5") & "") + _
                                     Val(ds.Tables("L21").Rows(0)("O6") & ""))

            End If

        End If


    End Function


    ''' <summary>
    ''' Y is compared as text against Year_.
    ''' </summary>
    Sub Cal_Leave(ByVal Y As String)

        sqlStr = "SELECT TAP_LeaveHistory.* FROM TAP_LeaveHistory" & _
        " Where Year_='" & Replace(Y, "'", "''") & "' and  TAP_LeaveHistory.PersonID = " & Val(PersonID)
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "TAP_LeaveHistory", False)
        ' Index 21 has no history column, so it always starts at 0 and takes its value only from
        ' AllLeave.
        drI(21) = 0
        drD(21) = 0

        If ds_DataLoad.Tables("TAP_LeaveHistory").Rows.Count > 0 Then
            Dim dr As DataRow = ds_DataLoad.Tables("TAP_LeaveHistory").Rows(0)
            ' Only the first history row is used. Indexes 1 to 20 map to columns LeaveI1..LeaveI20
            ' and LeaveD1..LeaveD20.
            For i As Integer = 1 To 20
                'ประวัติหรือยอดยกมา
                drI(i) = Val(dr("LeaveI" & i) & "")
                drD(i) = Val(dr("LeaveD" & i) & "")
            Next
        Else
            For i As Integer = 1 To 20
                drI(i) = 0
                drD(i) = 0
            Next
        End If

    End Sub

    ''' <summary>
    ''' Adds onto drI/drD instead of replacing them, so Cal_Leave must set the carried-forward base
    ''' first. Calling again adds the same sums twice. Both arrays need an upper bound of at least
    ''' 21, and Cal_Leave sets index 21 to 0.
    ''' </summary>
    Sub AllLeave(ByVal T As Date)
        Dim dr As DataRow
        ' Runs one query per leave index. I = 5 sums LeaveI5 as L5 and LeaveD5 as D5. Index 1 is
        ' handled by AllLeave1.
        For I As Integer = 2 To 21
            Try
                ' Clearing first makes Rows(0) hold this index's sums rather than a row left from
                ' an earlier pass.
                ds_DataLoad.Tables("Leave_Process").Clear()
            Catch
            End Try
            sqlStr = "SELECT sum(LeaveI" & I & ") as L" & I & ",sum(LeaveD" & I & ") as D" & I & "  FROM TAM_TimeDay" & _
            " Where WorkDay>='" & ConvertDate(T) & "' and  PersonID = " & Val(PersonID)
            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Leave_Process", False)
            If ds_DataLoad.Tables("Leave_Process").Rows.Count > 0 Then
                dr = ds_DataLoad.Tables("Leave_Process").Rows(0)
                ' A person with no matching days still gets a row of null sums, which add 0 here.
                drI(I) = drI(I) + Val(dr("L" & I) & "")
                drD(I) = drD(I) + Val(dr("D" & I) & "")
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same pattern as AllLeave, for index 1 only. It also adds to the current values, so Cal_Leave
    ''' must set the base first, and a second call counts the days twice.
    ''' </summary>
    Sub AllLeave1(ByVal T As Date) ' ลาพักร้อน
        Dim dr As DataRow
        Try
            ds_DataLoad.Tables("Leave_Process").Clear()
        Catch
        End Try
        sqlStr = "SELECT sum(LeaveI1) as L1,sum(LeaveD1) as D1  FROM TAM_TimeDay" & _
            " Where WorkDay>='" & ConvertDate(T) & "' and  PersonID = " & Val(PersonID)
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Leave_Process", False)
        If ds_DataLoad.Tables("Leave_Process").Rows.Count > 0 Then
            dr = ds_DataLoad.Tables("Leave_Process").Rows(0)
            drI(1) = drI(1) + Val(dr("L1") & "")
            drD(1) = drD(1) + Val(dr("D1") & "")
        End If
    End Sub

End Class
