' Writes one SKIP_JobDay row for a person, job and date, holding the worked time, the overtime
' counts, the job start and end text, and money values derived from them. insertIntoJob first
' drops empty or negative input, then caps the worked time and builds a per-unit rate from the
' employee's base rate and company settings. All values are bound as parameters and inserted
' inside a transaction on adoConn.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data
Imports System.Object
Imports System
Imports System.Windows.Forms
Imports TimeAtt.M_Declared
Partial Public Class C_ProcessTimeDayNew

    Public Sub insertIntoJob(ByVal PersonID As Double, job_ID As Double, T As DateTime, Wday As Integer, O1 As Integer, O2 As Integer, O3 As Integer, O4 As Integer, O5 As Integer, O6 As Integer, TimeofJobS As String, TimeofJobE As String)
        ' With TypeOT "N", a negative Wday means there is nothing to record. With any TypeOT, the
        ' row is also skipped when Wday and O1 to O5 are all zero.
        If Wday < 0 And Process_in_Day.TypeOT = "N" Then
            Exit Sub
        ElseIf Wday = 0 And O1 = 0 And O2 = 0 And O3 = 0 And O4 = 0 And O5 = 0 Then

            Exit Sub
        End If
        ' Under TypeOT "N", the worked time never exceeds Companysetup.HP_PersonID.
        If Wday >= Companysetup.HP_PersonID And Process_in_Day.TypeOT = "N" Then
            Wday = Companysetup.HP_PersonID
        End If
        ' For example, a monthly employee with a base of 300, Dayper_Month of 30 and HP_PersonID
        ' of 8 gets iRate = 300/30/8 = 1.25. A Wday of 8 then stores workdayB as 10.
        If drEmp("TypeProcessSalary") = "M" Then
            iRate = BaseOTperHour_Minute() / Companysetup.Dayper_Month
        Else
            iRate = BaseOTperHour_Minute()
        End If
        iRate = iRate / Companysetup.HP_PersonID
        cExecute = New connExecute(adoConn)
        Try
            cExecute.BeginTransaction()
            cmdsqlStr = "insert into SKIP_JobDay ( PersonID, job_ID, workDate, workTime, OT1, OT2, OT3, OT4, OT5, OT6 , TimeofJobS , TimeofJobE , workdayB , OT1B, OT2B, OT3B, OT4B, OT5B , OT6B ,PositionB , MoneyNight,Distance_Food ) values(?, ?, ?, ?, ?, ?, ?, ?,?,? ,?,? , ?,?,?,?,?,?,?,?,? ,?)   "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' The SQL uses positional "?" markers, so these parameters must be added in the same
            ' order as the column list.
            cExecute.sqlParameter_Value("@p1", "NM", PersonID)
            cExecute.sqlParameter_Value("@p2", "NM", job_ID)
            cExecute.sqlParameter_Value("@p3", "D", T)
            cExecute.sqlParameter_Value("@p4", "I", Wday)
            cExecute.sqlParameter_Value("@p5", "I", O1)
            cExecute.sqlParameter_Value("@p6", "I", O2)
            cExecute.sqlParameter_Value("@p7", "I", O3)
            cExecute.sqlParameter_Value("@p8", "I", O4)
            cExecute.sqlParameter_Value("@p9", "I", O5)
            cExecute.sqlParameter_Value("@p10", "I", O6)
            cExecute.sqlParameter_Value("@p11", "NV", TimeofJobS)
            cExecute.sqlParameter_Value("@p12", "NV", TimeofJobE)
            cExecute.sqlParameter_Value("@p13", "F", Format(+(Wday * iRate), CkDigi))
            ' Each OTnB value is the count times iRate times that level's multiplier, read from
            ' LoginTime.
            cExecute.sqlParameter_Value("@p14", "F", Format(+(O1 * iRate * (Val(LoginTime.OT1))), CkDigi))
            cExecute.sqlParameter_Value("@p15", "F", Format(+(O2 * iRate * (Val(LoginTime.OT2))), CkDigi))
            cExecute.sqlParameter_Value("@p16", "F", Format(+(O3 * iRate * (Val(LoginTime.OT3))), CkDigi))
            cExecute.sqlParameter_Value("@p17", "F", Format(+(O4 * iRate * (Val(LoginTime.OT4))), CkDigi))
            cExecute.sqlParameter_Value("@p18", "F", Format(+(O5 * iRate * (Val(LoginTime.OT5))), CkDigi))
            ' OT6B is always stored as 0.
            cExecute.sqlParameter_Value("@p19", "F", 0)
            cExecute.sqlParameter_Value("@p20", "F", Format(Wday * iPoition, CkDigi))
            ' Special3 and Special2 are stored only when positive; otherwise they are stored as 0.
            If Process_in_Day.Special3 > 0 Then
                cExecute.sqlParameter_Value("@p21", "F", Process_in_Day.Special3)
            Else
                cExecute.sqlParameter_Value("@p21", "F", 0)
            End If
            If Process_in_Day.Special2 > 0 Then
                cExecute.sqlParameter_Value("@p22", "F", Process_in_Day.Special2)
            Else
                cExecute.sqlParameter_Value("@p22", "F", 0)
            End If
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' On any error the insert is rolled back, and no exception reaches the caller.
            cExecute.Rollback()
        End Try
        cExecute = Nothing
    End Sub

End Class
