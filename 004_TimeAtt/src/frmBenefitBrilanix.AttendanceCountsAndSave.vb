' Counts attendance events for the people in the CountPRT_Payment table, and saves bonus and
' benefit results. Each counting routine walks every row of that table. For each row it runs an
' aggregate query on TAM_TimeDay, or pnt_Behave, for that PersonID between T1 and T2, and adds the
' result into a field of the shared empP object. Apart from Count_Behanve, the routines reuse the
' ckLeave table in ds_Table as a scratch buffer and share the sqlStr field. The break variants add
' onto empP.Late and empP.Early without resetting them, so they belong after ck_Late and ck_Early.
' Saving goes through connExecute with positional ? parameters, one transaction per statement.
Imports System.Data.SqlClient

Imports Microsoft.Win32
Imports System.Data.SqlTypes


Imports Janus.Windows.GridEX

Partial Public Class frmBenefitBrilanix
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Counts days inclusively: DateDiff gives the whole days between the dates and one is added. A
    ''' T2 two days after T1 yields 3, and equal dates yield 1.
    ''' </summary>
    Public Function CalAge_(ByVal T1 As Date, ByVal T2 As Date) As Double
        CalAge_ = DateDiff(DateInterval.Day, T1, T2)
        CalAge_ = DateDiff(DateInterval.Day, T1, T2) + 1

    End Function

#Region "CountLate"
    ''' <summary>
    ''' Resets empP.Late, then adds the late-day count of each person in CountPRT_Payment. The
    ''' person comes from each row, not from TmpPersonID.
    ''' </summary>
    Public Sub ck_Late(ByVal T1 As Date, ByVal T2 As Date, ByVal TmpPersonID As Double)
        Dim TmpSelect1 As String
        empP.Late = 0
        For Each T_row As DataRow In ds_Table.Tables("CountPRT_Payment").Rows
            Try
                ' Clear throws when ckLeave is not yet in ds_Table, as on a first call; the empty
                ' Catch lets GetDataset create the table instead.
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try

            ' Both bounds are formatted by M_Num.ConvertDate and quoted into the SQL text, and
            ' BETWEEN includes both ends.
            TmpSelect1 = " and (C_Late=1 )  and  (TAM_TimeDay.WorkDay between '" + M_Num.ConvertDate(T1) + "' and '" + M_Num.ConvertDate(T2) + "') "
            ' Summing C_Late over rows already filtered to C_Late=1 gives the number of late days.
            ' With no matching rows SUM yields NULL, which becomes an empty string and then 0
            ' through Val.
            sqlStr = "SELECT sum(Late_TimeIn) as L1 ,sum(C_Late) as C1 From TAM_TimeDay Where Personid=" & T_row("PersonID") & TmpSelect1

            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                ' Only a positive count is added, so a NULL or zero result leaves the running
                ' total unchanged.
                If Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") > 0 Then
                    empP.Late = empP.Late + Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "")
                End If
            End If
        Next

    End Sub
#End Region
#Region "CountLateBreak"
    ''' <summary>
    ''' Adds to empP.Late without resetting it, so it must run after ck_Late or ck_Late would wipe
    ''' this count.
    ''' </summary>
    Public Sub ck_LateBreak(ByVal T1 As Date, ByVal T2 As Date, ByVal TmpPersonID As Double)
        Dim TmpSelect1 As String
        For Each T_row As DataRow In ds_Table.Tables("CountPRT_Payment").Rows
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try

            TmpSelect1 = " and (Late_TimeIn_Break > 0 )  and  (TAM_TimeDay.WorkDay between '" + M_Num.ConvertDate(T1) + "' and '" + M_Num.ConvertDate(T2) + "')  "
            ' Of the two filters on Late_TimeIn_Break, the >= 6 one is tighter, so a value of 5 is
            ' not counted while 6 is. Count(WorkDay) gives one per matching day.
            sqlStr = "SELECT sum(Late_TimeIn_Break) as L1 ,Count(WorkDay) as C1 From TAM_TimeDay  Where  Late_TimeIn_Break >=6  and  Personid=" & T_row("PersonID") & TmpSelect1

            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") > 0 Then
                    empP.Late = empP.Late + Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "")
                End If

            End If
        Next
    End Sub
#End Region
#Region "CountABS"
    ''' <summary>
    ''' Resets empP.ABS and fills it in units chosen by CheckBox2. When checked, it counts days with
    ''' any absence. When unchecked, it sums C_DayAbs_D and divides by 480.
    ''' </summary>
    Public Sub ck_ABS(ByVal T1 As Date, ByVal T2 As Date, ByVal TmpPersonID As Double)
        empP.ABS = 0
        For Each T_row As DataRow In ds_Table.Tables("CountPRT_Payment").Rows
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try

            If CheckBox2.Checked = True Then
                sqlStr = "SELECT  Count( WorkDay) as C1 From TAM_TimeDay Where Personid=" & T_row("PersonID") & " and (C_DayAbs_D > 0  ) " & " and  (TAM_TimeDay.WorkDay between '" + M_Num.ConvertDate(T1) + "' and '" + M_Num.ConvertDate(T2) + "')  "

            Else
                sqlStr = "SELECT   Sum (C_DayAbs_D ) as  C1 From TAM_TimeDay Where Personid=" & T_row("PersonID") & " and (C_DayAbs_D > 0 ) " & " and  (TAM_TimeDay.WorkDay between '" + M_Num.ConvertDate(T1) + "' and '" + M_Num.ConvertDate(T2) + "')  "

            End If
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If CheckBox2.Checked = True Then
                    empP.ABS = empP.ABS + Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "")
                Else
                    ' The division happens per person before adding, so a person total of 960 adds
                    ' 2 and one of 240 adds 0.5.
                    empP.ABS = empP.ABS + Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") / 480
                End If
            End If
        Next
    End Sub
#End Region
#Region "CountEarly"
    ''' <summary>
    ''' Early-leave counterpart of ck_Late: it resets empP.Early and adds, per person, the number of
    ''' days flagged C_Beforce=1.
    ''' </summary>
    Public Sub ck_Early(ByVal T1 As Date, ByVal T2 As Date, ByVal TmpPersonID As Double)
        Dim TmpSelect1 As String
        empP.Early = 0
        For Each T_row As DataRow In ds_Table.Tables("CountPRT_Payment").Rows
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try

            TmpSelect1 = " and (C_Beforce=1 )  and  (TAM_TimeDay.WorkDay between '" + M_Num.ConvertDate(T1) + "' and '" + M_Num.ConvertDate(T2) + "')  "
            sqlStr = "SELECT sum(Beforce_TimeOut) as L1 ,sum(C_Beforce) as C1 From TAM_TimeDay Where Personid=" & T_row("PersonID") & TmpSelect1

            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") > 0 Then
                    empP.Early = empP.Early + Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "")
                End If

            End If
        Next
    End Sub
#End Region
#Region "CountEarlyBreak"
    ''' <summary>
    ''' Adds to empP.Early without a reset, counting days whose Beforce_TimeOut_Break is above 0. It
    ''' must follow ck_Early.
    ''' </summary>
    Public Sub ck_EarlyBreak(ByVal T1 As Date, ByVal T2 As Date, ByVal TmpPersonID As Double)
        Dim TmpSelect1 As String
        For Each T_row As DataRow In ds_Table.Tables("CountPRT_Payment").Rows
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try

            TmpSelect1 = " and (Beforce_TimeOut_Break>0 )  and  (TAM_TimeDay.WorkDay between '" + M_Num.ConvertDate(T1) + "' and '" + M_Num.ConvertDate(T2) + "') "
            sqlStr = "SELECT sum(Beforce_TimeOut_Break) as L1 ,Count(WorkDay) as C1 From TAM_TimeDay Where Beforce_TimeOut_Break >=0 and Personid=" & T_row("PersonID") & TmpSelect1

            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") > 0 Then
                    empP.Early = empP.Early + Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "")
                End If

            End If
        Next
    End Sub
#End Region
#Region "CountLeave"
    ''' <summary>
    ''' The index i picks the column pair, so i=3 reads LeaveI3 and LeaveD3. Only empP.Leave(i) is
    ''' reset, so each leave type is counted by its own call. CheckBox2 chooses between days and
    ''' summed values as in ck_ABS.
    ''' </summary>
    Public Sub Count_Leave(ByVal T1 As Date, ByVal T2 As Date, ByVal TmpPersonID As Double, ByVal i As Integer)
        empP.Leave(i) = 0
        For Each T_row As DataRow In ds_Table.Tables("CountPRT_Payment").Rows
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try

            If CheckBox2.Checked = True Then
                sqlStr = "SELECT  Count( WorkDay) as C1 From TAM_TimeDay Where Personid=" & T_row("PersonID") & " and (LeaveI" & i & " > 0 or LeaveD" & i & " > 0 ) " & " and  (TAM_TimeDay.WorkDay between '" + M_Num.ConvertDate(T1) + "' and '" + M_Num.ConvertDate(T2) + "')  "

            Else
                ' Both columns are added per day, so a day with LeaveI3 = 240 and LeaveD3 = 240
                ' contributes 480, which becomes 1 after the division below.
                sqlStr = "SELECT   Sum (LeaveI" & i & " +  LeaveD" & i & " ) as   C1 From TAM_TimeDay Where Personid=" & T_row("PersonID") & " and (LeaveI" & i & " > 0 or LeaveD" & i & " > 0 ) " & " and  (TAM_TimeDay.WorkDay between '" + M_Num.ConvertDate(T1) + "' and '" + M_Num.ConvertDate(T2) + "')  "

            End If
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If CheckBox2.Checked = True Then
                    empP.Leave(i) = empP.Leave(i) + Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "")

                Else
                    empP.Leave(i) = empP.Leave(i) + Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") / 480

                End If

            End If

        Next
    End Sub
#End Region

#Region "CountBehanve"
    ''' <summary>
    ''' Resets empP.Behave, then adds each person's count of pnt_Behave notes of BehaveTypeID 12
    ''' dated within the range. It uses its own pnt_Behave scratch table.
    ''' </summary>
    Public Sub Count_Behanve(ByVal T1 As Date, ByVal T2 As Date, ByVal TmpPersonID As Double)
        empP.Behave = 0
        For Each T_row As DataRow In ds_Table.Tables("CountPRT_Payment").Rows
            Try
                ds_Table.Tables("pnt_Behave").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "SELECT  COUNT(BehaveNoteID) AS tcount  from pnt_Behave where  personid = " & T_row("PersonID") & " and   BehaveDate between '" + M_Num.ConvertDate(T1) + "' and   '" + M_Num.ConvertDate(T2) + "'  and  BehaveTypeID=12 "
            da_Table.GetDataset(ds_Table, sqlStr, "pnt_Behave", False)
            If ds_Table.Tables("pnt_Behave").Rows.Count > 0 Then
                empP.Behave = empP.Behave + Val(ds_Table.Tables("pnt_Behave").Rows(0).Item("tcount") & "")
            End If

        Next
    End Sub
#End Region
    ''' <summary>
    ''' Stores the text T under one key of year, month, period and company. It updates the row if
    ''' the lookup finds one, and inserts otherwise. It returns True whenever it reaches the end.
    ''' </summary>
    Public Function SaveData_inDataBase(ByVal T As String, ByVal Y_2 As Integer, ByVal M_2 As Integer, ByVal P_2 As Integer, ByVal Companyid As Integer) As Boolean

        Try
            ds_Table.Tables("TAP_BonusBrilanix").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT Y_ from TAP_BonusBrilanix Where Y_=" & Y_2 & " and M_= " & M_2 & " and P_= " & P_2 & " and IDcompany=" & Companyid
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_BonusBrilanix", False)
        If ds_Table.Tables("TAP_BonusBrilanix").Rows.Count > 0 Then
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' Only Data_ is a parameter, and the key values are written into the text, so the
            ' single @p1 binds to the one ? marker.
            cmdsqlStr = " Update TAP_BonusBrilanix set Data_ =? Where Y_=" & Y_2 & " and M_= " & M_2 & " and P_= " & P_2 & " and IDcompany=" & Companyid
            cExecute.sqlStr = cmdsqlStr

            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "T", T)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing

        Else
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO  TAP_BonusBrilanix(Data_,Y_,M_,P_,IDcompany)  VALUES(?,?,?,?,? ) "
            cExecute.sqlStr = cmdsqlStr


            cExecute.cmdConnection()
            ' Parameters are added in the order of the ? markers: Data_ first, then the four key
            ' values, matching the column list.
            cExecute.sqlParameter_Value("@p1", "T", T)
            cExecute.sqlParameter_Value("@p2", "I", Y_2)
            cExecute.sqlParameter_Value("@p3", "I", M_2)
            cExecute.sqlParameter_Value("@p4", "I", P_2)
            cExecute.sqlParameter_Value("@p5", "NM", Companyid)

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing

        End If
        Return True

    End Function

    ''' <summary>
    ''' Writes back only rows edited in TAP_BonusSelrozo. The ModifiedCurrent filter leaves out
    ''' unchanged, added and deleted rows. Each row is updated in its own transaction, keyed by
    ''' PersonID, the year, month and period controls, and the login company.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim R1 As DataView
        R1 = New DataView(ds_Table.Tables("TAP_BonusSelrozo"))
        R1.RowStateFilter = DataViewRowState.ModifiedCurrent

        For Each T_Row As DataRowView In R1
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' The edited Benefit values are written to TAP_BenefitSelrozo, with the ? markers
            ' filled by @p1 to @p6 in order.
            cmdsqlStr = " Update TAP_BenefitSelrozo "
            cmdsqlStr &= " Set Benefit = ? "
            cmdsqlStr &= " Where PersonID = ? And Year_ = ? And Month_ = ? And Period_ = ? And Companyid = ? "
            cExecute.sqlStr = cmdsqlStr

            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "DB", T_Row.Item("Benefit"))
            cExecute.sqlParameter_Value("@p2", "NM", T_Row.Item("Personid"))
            cExecute.sqlParameter_Value("@p3", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p4", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p5", "I", Val(ccmPeriod.Text & ""))
            cExecute.sqlParameter_Value("@p6", "NM", LoginTime.ID_Company)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        Next
        ' One confirmation is shown after the loop, including when no row was modified.
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Returns the Salary of the first PRT_Payment row with IncomeAuto 'A1' for the given pay year,
    ''' month, period and person code. It returns 0 when nothing matches or the query throws.
    ''' </summary>
    Public Function _FindRateSalary(ByVal TmpPersonCode As String, ByVal TmpYear As String, ByVal TmpMonth As String, ByVal TmpPeriod As String) As Double

        ' Each argument has its single quotes doubled before being quoted, so ab'c becomes 'ab''c'
        ' and stays one literal.
        sqlStr = " Select Salary from PRT_Payment where Payyear = '" & Replace(TmpYear, "'", "''") & "' and PayMonth = '" & Replace(TmpMonth, "'", "''") & "'  and PayPeriod = '" & Replace(TmpPeriod, "'", "''") & "'  and  IncomeAuto = 'A1' and Personid  in (Select PersonID from PNT_Person Where PersonCode = '" & Replace(TmpPersonCode, "'", "''") & "' )   "
        Try
            ds_Table.Tables("Sal").Clear()
        Catch ex As Exception

        End Try
        Try
            da_Table.GetDataset(ds_Table, sqlStr, "Sal", False)
            If ds_Table.Tables("Sal").Rows.Count > 0 Then
                ' When several rows match, for example because the code belongs to more than one
                ' PersonID, only the first row's Salary is used.
                Return ds_Table.Tables("Sal").Rows(0).Item("Salary")


            Else
                Return 0

            End If
        Catch ex As Exception
            Return 0

        End Try


    End Function

    ''' <summary>
    ''' Opens frmConfigBonusBrilanix modally, so the handler returns only after that dialog closes.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim f As New frmConfigBonusBrilanix
        f.ShowDialog()

    End Sub

    ''' <summary>
    ''' Shows one message box per row of TAP_BonusSelrozo, pairing that row's StartDate with the
    ''' date part of ccb2.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For Each x As DataRow In ds_Table.Tables("TAP_BonusSelrozo").Rows
            MsgBox("วันเริ่มงาน  " & x.Item("StartDate") & "วันตัดอายุงาน  " & ccb2.Value.Date)

        Next

    End Sub
End Class
