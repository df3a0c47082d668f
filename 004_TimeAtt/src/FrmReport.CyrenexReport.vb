' Fills the TMP_ReportAgility work table with one row per employee picked by the report filters,
' then prepares per-employee figures in other tables for the chosen report. For report PTA2 the S
' column flags staff who resigned inside the ccb1 to ccb2 range, using CKResign. For other
' reports, InCom1 and InCom2 in TAP_WorkPigeon are zeroed over that range and one row is stamped
' with the Diligent and AmountFix_25 amounts. When TypeProcess is 144 and the report is PTA2,
' UpdateCyrenexSalary spreads each employee's salary history back over TAM_TimeDay.tmp_8. All
' methods share the class-level cExecute, sqlStr and ds_Table, so each helper overwrites the query
' text and its cached table.
Imports System
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

#Region "Cyrenex"
    ''' <summary>
    ''' Runs on the UI thread and calls DoEvents after each employee so the progress bar repaints;
    ''' xgp1 and xgp2 are shown only while it works.
    ''' </summary>
    Public Sub Cyrenex()
        Dim Data_B As String
        ' CheckBox10 selects the filter fragment that leaves out resigned staff.
        If CheckBox10.Checked = True Then
            Data_B = LoginTime.L_Wh_NoResig
        Else
            Data_B = LoginTime.L_Wh
        End If
        cExecute = New connExecute("")
        ' Deletes this company's earlier rows first, so running the report again does not
        ' duplicate employees.
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From TMP_ReportAgility  Where Com = ? "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@P1", "NV", Com_name)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        Dim Fr(2), Ft(2) As Integer
        Dim TR(2) As Long
        Dim Total(5) As Double,
       Wh, sqlW As String
        Wh = _Wh()
        Wh += empType()
        Dim N_Row As DataRow
        Try
            ' Tables("Navigation") is Nothing before the first fill, so Clear throws; the
            ' exception is ignored and the fill below creates the table.
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try
        ' The final query joins the fixed SELECT, the shared FROM text, the TAP_DataTime join,
        ' Data_B and then Wh, in that order.
        Dim m(5) As String
        m(0) = "Select PNT_Person.Personid ,PNT_Person.Salary "
        m(1) = LoginTime.sqlForm
        m(2) = " INNER JOIN   TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID "
        m(3) = Data_B
        m(4) = "  "
        m(5) = Wh
        sqlStr = String.Concat(m)
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        TR(1) = 0 : TR(2) = 0
        ' TR(0) holds the total row count and TR(1) the number processed, for the progress
        ' percentage.
        TR(0) = ds_Table.Tables("Navigation").Rows.Count
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        For Each N_Row In ds_Table.Tables("Navigation").Rows
            Try

                ' Each employee gets a fresh connExecute; if the insert fails it is rolled back
                ' and the loop goes on with the next person.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  TMP_ReportAgility (Com,PersonID,S,B ) values(?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NM", N_Row("Personid"))
                ' Only PTA2 stores the resignation flag in S; B is written as 0 in both branches.
                If rpt_Name = "PTA2" Then
                    cExecute.sqlParameter_Value("@P3", "I", CKResign(N_Row("Personid")))
                    cExecute.sqlParameter_Value("@P4", "I", 0)
                Else
                    cExecute.sqlParameter_Value("@P3", "I", 0)
                    cExecute.sqlParameter_Value("@P4", "I", 0)
                End If
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
            If rpt_Name = "PTA2" Then



            Else
                ' Reuses the connExecute created for the insert, even when that insert was rolled
                ' back.
                cExecute.BeginTransaction()
                ' Zeroing the whole date range first means only the single row updated next
                ' carries the amounts.
                cmdsqlStr = " Update TAP_WorkPigeon set InCom1=0  ,InCom2=0    " & _
                            "Where PersonID  =" & N_Row("personid") & " and   work_Date   >= '" & M_Num.ConvertDate(ccb1.Value) & _
                            "' AND   work_Date   <=  '" & M_Num.ConvertDate(ccb2.Value) & "'   "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                cExecute.BeginTransaction()
                ' Diligent and AmountFix_25 run while this string is built, so their own queries
                ' finish before this update is sent. The EXISTS subquery matches all key columns
                ' of the row TOP 1 returns, so the amounts are written to that record rather than
                ' to every day.
                cmdsqlStr = "Update TAP_WorkPigeon set InCom1=" & Diligent(N_Row("Personid")) & "  ,InCom2=" & AmountFix_25(N_Row("Personid"))
                cmdsqlStr += " from TAP_WorkPigeon a Where exists ( "
                cmdsqlStr += " select * from  " & _
                            "(select top 1 * from TAP_WorkPigeon  where personid = " & N_Row("personid") & " and   work_Date   >= '" & M_Num.ConvertDate(ccb1.Value) & _
                                                        "' AND   work_Date   <=  '" & M_Num.ConvertDate(ccb2.Value) & "') b "
                cmdsqlStr += " where a.PersonID=b.personid and a.work_date=b.work_date and a.TAM_GroupProduct1ID=b.TAM_GroupProduct1ID and a.TAM_GroupProduct2ID=b.TAM_GroupProduct2ID and a.work_times=b.work_times)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            End If
            cExecute.Close()
            TR(1) += 1
            Application.DoEvents()
            ' Updates on every 15th person. With 300 rows, after 45 the bar is set to
            ' Int(45/300*100) = 15. With zero rows the loop never runs, so nothing divides by
            ' zero.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And TR(1) Mod 15 = 0 Then
                XtraProgressBar1.BarValue = Int((TR(1) / TR(0)) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next
        Dim DA As Date, i, dayy As Integer
        ' Salary history is rebuilt only for process type 144 running PTA2.
        If LoginTime.TypeProcess = 144 And rpt_Name = "PTA2" Then
            Dim TEd, TSt As Date
            TSt = ccb1.Value.Date
            TEd = ccb2.Value.Date
            TR(1) = 0 : TR(2) = 0
            TR(0) = ds_Table.Tables("Navigation").Rows.Count
            XtraProgressBar1.BarValue = 0

            For Each N_Row In ds_Table.Tables("Navigation").Rows


                Try
                    ds_Table.Tables("ChangeSalaly").Clear()
                Catch ex As Exception
                End Try

                ' Newest change first, so each row's band ends where the previous, newer row's
                ' band began.
                sqlStr = " SELECT     PNT_ChangeSalary.* " & _
                                                      "FROM PNT_ChangeSalary  " & _
                                                  "WHERE    PersonID = " & N_Row("personid") & "  order by ChangeDate Desc "
                da_Table.GetDataset(ds_Table, sqlStr, "ChangeSalaly", False)
                Dim Salalry As Double = 0
                If ds_Table.Tables("ChangeSalaly").Rows.Count > 0 Then
                    ' TEd is the end of the current salary band and starts at today.
                    TEd = Date.Now.Date
                    For i = 0 To ds_Table.Tables("ChangeSalaly").Rows.Count - 1
                        DA = ds_Table.Tables("ChangeSalaly").Rows(i)("ChangeDate")
                        DA = DA.Date
                        ' A change dated on or after TEd gets no NewSalary write, because that
                        ' span is either in the future or was already written as the newer row's
                        ' OldSalary band.
                        If DA >= TEd Then
                        Else
                            Salalry = Val(ds_Table.Tables("ChangeSalaly").Rows(i)("NewSalary") & "")
                            UpdateCyrenexSalary(DA, TEd, N_Row("personid"), Salalry)
                        End If

                        ' Example with newer change A (old 10000, new 12000) and older change B.
                        ' Row A writes 12000 from A to today, writes 10000 from B to the day
                        ' before A, and moves TEd to B. Row B then skips its NewSalary and writes
                        ' its OldSalary from 1 January.
                        DA = DA.AddDays(-1)
                        Salalry = Val(ds_Table.Tables("ChangeSalaly").Rows(i)("OldSalary") & "")
                        Dim DES1 As Date
                        If i < ds_Table.Tables("ChangeSalaly").Rows.Count - 1 Then
                            DES1 = ds_Table.Tables("ChangeSalaly").Rows(i + 1)("ChangeDate")
                            DES1 = DES1.Date
                            UpdateCyrenexSalary(DES1, DA, N_Row("personid"), Salalry)
                            TEd = DES1
                        Else
                            ' The oldest change's OldSalary goes back only to 1 January of the
                            ' year of the day before that change.
                            DES1 = New Date(DA.Year, 1, 1)
                            UpdateCyrenexSalary(DES1, DA, N_Row("personid"), Salalry)

                        End If
                        ' Stops walking history once a band starts more than two years before the
                        ' current year. In year Y, a band starting in Y-3 is written and then ends
                        ' the loop; one starting in Y-2 does not.
                        If DES1.Year < Now.Date.Year - 2 Then
                            Exit For
                        End If
                    Next
                End If
                TR(1) += 1
                Application.DoEvents()
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And TR(1) Mod 15 = 0 Then
                    XtraProgressBar1.BarValue = Int((TR(1) / TR(0)) * 100)
                    XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                    XtraProgressBar1.BarPerformStep(False)
                End If
            Next
        End If
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Writes one salary into tmp_8 for every TAM_TimeDay row of the person with WorkDay in Ts..Te
    ''' inclusive; if Ts is after Te nothing matches. The Double passed in is rounded to Integer by
    ''' VB conversion. Errors are rolled back and then swallowed, and the shared cExecute is
    ''' replaced.
    ''' </summary>
    Sub UpdateCyrenexSalary(ByVal Ts As Date, ByVal Te As Date, ByVal PersonID As Double, ByVal salary As Integer)
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            cmdsqlStr = " Update TAM_TimeDay set  tmp_8  = " & salary & "  Where    PersonID  =" & PersonID & "  and    WorkDay Between  '" & M_Num.ConvertDate(Ts.Date) & "'  and '" & M_Num.ConvertDate(Te.Date) & "'  "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the total AmountMoney for income code 25 in the month of MccMonthI1 and year of
    ''' ccI1, formatted as two and four digits and compared as text. When there are no payments SUM
    ''' gives NULL, which Val reads as 0.
    ''' </summary>
    Function AmountFix_25(ByVal Personid As Double) As Integer
        AmountFix_25 = 0
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "  SELECT sum( AmountMoney) as AmountMoney   " & _
                  "FROM   PRT_Amount INNER JOIN  PR_ConfigIncome ON  PRT_Amount.IncomeAuto =  PR_ConfigIncome.IncomeAuto " & _
           "Where   AmountMonth='" & Format(MccMonthI1.Value, "00") & "' and AmountYear='" & Format(ccI1.Value.Year, "0000") & "' and IncomeCode='25' and Personid=" & Personid

        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            AmountFix_25 = Val(ds_Table.Tables("ckLeave").Rows(0)("AmountMoney") & "")
        End If
        Return AmountFix_25
    End Function
    ''' <summary>
    ''' Reads B_Diligent for the period typed in cbI1 and the payroll month and year. Only the first
    ''' matching row counts, and no row gives 0. It shares the ckLeave cache with AmountFix_25, so
    ''' both clear it before filling.
    ''' </summary>
    Function Diligent(ByVal Personid As Double) As Integer
        Diligent = 0
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "  SELECT    B_Diligent from   TAP_Diligent    " & _
                   "Where  Diligent_Period =" & Val(cbI1.Text & "") & " and Diligent_Month=" & MccMonthI1.Value & "  and Diligent_Year=" & Format(ccI1.Value.Year, "0000") & " and  Personid=" & Personid

        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            Diligent = Val(ds_Table.Tables("ckLeave").Rows(0)("B_Diligent") & "")
        End If
        Return Diligent

    End Function
    ''' <summary>
    ''' Returns 1 when the person has any PNT_Resign record dated within ccb1..ccb2 inclusive,
    ''' otherwise 0; Cyrenex stores this value in TMP_ReportAgility.S.
    ''' </summary>
    Function CKResign(ByVal Personid As Double) As Integer
        CKResign = 0
        Try
            ds_Table.Tables("CKResign").Clear()
        Catch ex As Exception
        End Try
        Dim WhResigh As String
        WhResigh = ""
        WhResigh = " and (PNT_Resign.ResignDate between '" & M_Num.ConvertDate(ccb1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb2.Value.Date) & "') "
        sqlStr = "SELECT   PNT_Resign.ResignDate    " & _
                "FROM  PNT_Person INNER JOIN " & _
                  "PNT_Resign ON  PNT_Person.PersonID = PNT_Resign.PersonID " & _
         " Where PNT_Person.PersonID=" & Personid & WhResigh

        da_Table.GetDataset(ds_Table, sqlStr, "CKResign", False)
        If ds_Table.Tables("CKResign").Rows.Count > 0 Then
            CKResign = 1
        End If
        Return CKResign
    End Function

#End Region

End Class
