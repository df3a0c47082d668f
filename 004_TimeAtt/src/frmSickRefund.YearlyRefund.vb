' Computes a yearly sick-leave refund for each person returned by the company and status filter
' below, and stores one row per person in TAP_DataChie. Person rows are loaded first. Earlier
' yearly rows are then deleted in their own committed transaction. A second transaction inserts
' the new rows and is committed once, after the loop. For each person, leave hours in the picker
' date range are converted to days and subtracted from the company's yearly allowance, and any
' remaining days are paid at half the daily rate.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class frmSickRefund
    Inherits System.Windows.Forms.Form

    Sub Call_Refund_Year()
        Dim R_Person As DataRow
        Dim dates(2) As Date
        Dim count_ As Double
        Dim iSum_Day As Double
        Dim iHD As Double
        Dim isum As Double
        Dim iAmt As Double
        Dim HDShift_Melrorel As Double
        Dim MM1, M_order As Integer
        Dim Yy As Integer
        Dim count1(2) As Long
        ' Only indexes 1 and 2 are filled; they bound the leave window that is summed for each
        ' person.
        dates(1) = CmmRefynM1.Value
        dates(2) = CmmRefynM2.Value

        Dim MBK As Double
        Dim Note_ As String
        Dim sqlC As String
        Dim dnow As Date
        ' Only the year of this picker is used. Month and period stay 0, so yearly rows are keyed
        ' by Year_ with Month_=0 and Period_=0.
        dnow = CCMN1.Value
        Yy = dnow.Year
        MM1 = 0
        M_order = 0
        Try

            ' Clearing inside Try lets the first run go on when the table does not exist yet.
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "  Where  TAP_DataTime.ckShift_Melrorel_Active=1    and    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  "
        sqlStr = LoginTime.sqlPersonName & " , PNT_Person.StartDate  ,PNT_Person.TypeProcessSalary   , PNT_Person.Salary     " _
        & LoginTime.sqlForm _
        & " INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID   " _
        & sqlStr _
        & "  Order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        count1(0) = 0
        count1(1) = 0
        count1(2) = 0
        XtraProgressBar1.BarValue = 0
        ' The total row count is the denominator for the progress percentage.
        count1(0) = ds_Table.Tables("Person").Rows.Count
        cExecute = New connExecute("")
        Try

            ' The delete commits before any insert, so rows stored earlier for this year are gone
            ' even if the insert loop later fails.
            cmdsqlStr = "Delete TAP_DataChie  Where  Period_ =" _
                & M_order & " and   Year_=" & Yy _
                & " and Month_ =" & MM1 & "  "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' The positional ? markers are filled by the sqlParameter_Value calls in call order, so
        ' @p1..@p13 must follow this column list.
        cmdsqlStr = " INSERT INTO TAP_DataChie(PersonID, Year_, Month_, Period_ , Note_  ,fL1 ,fL2,fL3,fL4,Money_  ,fL5,fL6 ,Total_  )  VALUES(?,?,?,?,?  ,?,?,?,?,? ,?,? ,? ) "

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        Dim dataYear As Double

        Try
            ds_Table.Tables("TAM_SETUPCompany_ByCustomer").Clear()
        Catch ex As Exception

        End Try

        sqlStr = " SELECT  * FROM   TAM_SETUPCompany_ByCustomer  Where ID_Company=" & LoginTime.ID_Company
        da_.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany_ByCustomer", False)
        ' If there is no setup row, dataYear stays 0, and any leave then drives iHD negative,
        ' which yields no payment.
        If ds_Table.Tables("TAM_SETUPCompany_ByCustomer").Rows.Count > 0 Then dataYear = Val(ds_Table.Tables("TAM_SETUPCompany_ByCustomer").Rows(0)("SickRefundYear") & "")

        For Each R_Person In ds_Table.Tables("Person").Rows
            count1(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Example: for the 3rd of 12 people, Int(3/12*100) gives 25.
                XtraProgressBar1.BarValue = Int((count1(1) / count1(0)) * 100)
                XtraProgressBar1.TextBegin = R_Person("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)

            End If
            Application.DoEvents()
            MBK = 0
            count_ = 0
            iHD = 0
            isum = 0
            iAmt = 0
            iSum_Day = 0
            HDShift_Melrorel = 0
            Note_ = ""
            Try

                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            ' A day counts only when LeaveI2 is above 0, yet both LeaveI2 and LeaveD2 are summed
            ' for that day.
            sqlC = " and (LeaveI2  > 0 ) and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(dates(1)) & "' and '" & M_Num.ConvertDate(dates(2)) & "')   "
            sqlStr = "SELECT  Sum(LeaveI2 +LeaveD2) as C1 From TAM_TimeDay Where Personid=" & R_Person("personID") & sqlC
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then

                If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then

                    If R_Person("TypeProcessSalary") & "" = "M" Then

                        ' Hours become days. Monthly-paid staff divide by HP_M and others by HP_D.
                        ' Example: 16 hours with HP_M=8 gives 2.00 days after the Format rounding
                        ' below.
                        count_ = Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") / LoginTime.HP_M
                    Else
                        count_ = Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") / LoginTime.HP_D
                    End If

                    count_ = Format(count_, "#0.00")
                End If

            End If

            ' iSum_Day is the negated MBK plus leave days. With MBK reset to 0 above, it equals
            ' count_.
            iSum_Day = (-1 * MBK)

            iSum_Day += count_

            ' Example: an allowance of 30 with 2 days used leaves iHD=28.
            iHD = dataYear - iSum_Day
            Note_ = dataYear & "  -  SL (" & (-1 * MBK) & "+" & count_ & "=" & iSum_Day & ") = " & iHD

            ' A negative balance is clamped to 0 and a balance of exactly 0 skips the payment. In
            ' both cases HDShift_Melrorel and iAmt stay 0.
            If iHD >= 0 Then
                If iHD > 0 Then

                    If R_Person("TypeProcessSalary") & "" = "M" Then

                        ' Monthly salary is turned into a daily rate through D_PM. Example:
                        ' 30000/30=1000, then 28 days × 1000 × 0.5 = 14000.00.
                        HDShift_Melrorel = Val(R_Person("Salary") & "") / LoginTime.D_PM
                    Else
                        HDShift_Melrorel = Val(R_Person("Salary") & "")
                    End If
                    iAmt = HDShift_Melrorel
                    Note_ = Note_ & "  = " & iHD & " X " & HDShift_Melrorel & " X 50 % = "
                    HDShift_Melrorel *= iHD
                    HDShift_Melrorel *= 0.5

                    HDShift_Melrorel = Format(HDShift_Melrorel, "#0.00")

                    Note_ = Note_ & HDShift_Melrorel

                End If
            Else
                iHD = 0
                isum = 0
            End If

            ' By position, p6..p13 map to fL1..fL4, Money_, fL5, fL6 and Total_. So Money_
            ' receives the refund amount and Total_ receives the daily rate.
            cExecute.sqlParameter_Value("@p1", "NM", R_Person("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", Yy)
            cExecute.sqlParameter_Value("@p3", "I", MM1)
            cExecute.sqlParameter_Value("@p4", "I", M_order)
            cExecute.sqlParameter_Value("@p5", "NV", Note_ & "")
            cExecute.sqlParameter_Value("@p6", "F", MBK)
            cExecute.sqlParameter_Value("@p7", "F", count_)
            cExecute.sqlParameter_Value("@p8", "F", iHD)
            cExecute.sqlParameter_Value("@p9", "F", isum)
            cExecute.sqlParameter_Value("@p10", "NV", HDShift_Melrorel)
            cExecute.sqlParameter_Value("@p11", "F", dataYear)
            cExecute.sqlParameter_Value("@p12", "F", iSum_Day)
            cExecute.sqlParameter_Value("@p13", "F", iAmt)
            cExecute.ExecuteNonQuery()

        Next
        cExecute.Commit()

        ' The stored results are reloaded after the single commit above and before the completion
        ' message.
        Load_DataOption()
        MessageBox.Show(TMsg.ประมวลผลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

End Class
