Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Net.Mail

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    Public Sub MetReport(ByVal wh As String)
        Dim _w As String

        If CheckBox10.Checked = True Then _w = M_Declared.LoginTime.L_Wh_NoResig Else _w = M_Declared.LoginTime.L_Wh
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From TAP_tmpMetLeave  "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        Dim seek(2) As Integer
        Dim Count(2) As Integer
        Dim Persent(2) As Long
        Dim dr As DataRow
        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.Visible = True
        Me.Refresh()

        Dim aryGroup() As String
        aryGroup = Split(mcc_GroupReport.DropDownList.GetValue("Group1"), ",")
        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "Select  DISTINCT PNM_Cmb" & aryGroup(0) & ".Cmb" & aryGroup(0) & "NameT as name ,PNT_Person.IdentityID  , " & _
                  "PNT_Person.personcode + ' ' + PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS  name_  " & _
                  M_Declared.LoginTime.sqlForm & _w & "  " & wh
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        Persent(1) = 0
        Persent(2) = 0
        Persent(0) = ds_Table.Tables("Navigation").Rows.Count
        XtraProgressBar1.BarValue = 0
        For Each dr In ds_Table.Tables("Navigation").Rows
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  TAP_tmpMetLeave (IDCard,Cm,Name_) values(?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NV", dr("IdentityID") & "")
                cExecute.sqlParameter_Value("@P2", "NV", dr("name") & "")
                cExecute.sqlParameter_Value("@P3", "NV", dr("name_") & "")
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()


            Persent(1) = Persent(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Persent(1) / Persent(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next
        If CheckBox11.Checked = False Then
            Try
                ds_Table.Tables("Navigation").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT     TAP_tmpMetLeave.IDCard   " & _
                "FROM         PNT_Person INNER JOIN     TAP_tmpMetLeave ON " & _
                "PNT_Person.IdentityID = TAP_tmpMetLeave.IDCard GROUP BY TAP_tmpMetLeave.IDCard   " & _
                "HAVING      (COUNT(TAP_tmpMetLeave.IDCard) <= 1)"
            da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)

            Persent(1) = 0
            Persent(2) = 0
            Persent(0) = ds_Table.Tables("Navigation").Rows.Count

            XtraProgressBar1.BarValue = 0
            For Each dr In ds_Table.Tables("Navigation").Rows
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " delete  TAP_tmpMetLeave  Where  IDCard =? "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@P1", "NV", dr("IDCard") & "")
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                cExecute.Close()


                Persent(1) = Persent(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int(Persent(1) / Persent(0) * 100)
                    XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                    XtraProgressBar1.BarPerformStep(False)
                End If
            Next
        End If

        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT  TAP_tmpMetLeave.IDCard   " & _
           "FROM   PNT_Person INNER JOIN     TAP_tmpMetLeave ON " & _
           "PNT_Person.IdentityID = TAP_tmpMetLeave.IDCard   " & _
           "Where PNT_Person.EndDate <'" & M_Num.ConvertDate(ccb1.Value.Date) & "' " & _
           " GROUP BY TAP_tmpMetLeave.IDCard "
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)

        Persent(1) = 0
        Persent(2) = 0
        Persent(0) = ds_Table.Tables("Navigation").Rows.Count

        XtraProgressBar1.BarValue = 0
        For Each dr In ds_Table.Tables("Navigation").Rows
            Try
                ds_Table.Tables("N").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT  PersonID  " & _
              "FROM  PNT_Person  " & _
              "Where PNT_Person.ResignStatus = 1  " & _
              "AND PNT_Person.ChkDeletePerson = 1  " & _
              "and  PNT_Person.IdentityID='" & Replace(dr("IDCard") & "", "'", "''") & "'  "
            da_Table.GetDataset(ds_Table, sqlStr, "N", False)
            If ds_Table.Tables("N").Rows.Count <= 0 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " delete  TAP_tmpMetLeave  Where  IDCard =? "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@P1", "NV", dr("IDCard") & "")
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            End If


            Persent(1) = Persent(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Persent(1) / Persent(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next

        xgp1.Visible = False
        xgp2.Visible = False

    End Sub
    Public Sub BelvazaTmpReport()
        Dim _w As String

        If CheckBox10.Checked = True Then _w = M_Declared.LoginTime.L_Wh_NoResig Else _w = M_Declared.LoginTime.L_Wh
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From TMP_ReportAgility  Where Com = ?"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@P1", "NV", Com_name)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        Dim seek(2) As Integer
        Dim Count(2) As Integer
        Dim Persent(2) As Long
        Dim dr As DataRow

        Dim Money(5) As Double
        Dim whereAll As String

        whereAll = _Wh()
        whereAll += empType()

        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "Select PNT_Person.Personid  " & M_Declared.LoginTime.sqlForm & _
                 " INNER JOIN   TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " & _
                  _w & "  " & whereAll
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        Persent(1) = 0
        Persent(2) = 0
        Persent(0) = ds_Table.Tables("Navigation").Rows.Count
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True

        For Each dr In ds_Table.Tables("Navigation").Rows

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  TMP_ReportAgility (Com,PersonID,S ) values(?,?,? ) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NM", dr("Personid"))
                cExecute.sqlParameter_Value("@P3", "I", ck_NoinoutTisumit(dr("Personid")))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Persent(1) = Persent(1) + 1
            Application.DoEvents()
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And Persent(1) Mod 15 = 0 Then
                XtraProgressBar1.BarValue = Int(Persent(1) / Persent(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    Public Function ck_NoinoutTisumit(ByVal PersonID As Double) As Integer
        Dim inOutCount As Integer = 0
        Dim inOutWhere As String
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        inOutWhere = "   and   TAP_TimeInOut.StatusDel=0  " & _
              " and TAM_StatusInout.ID_SInout=6 and " & _
               "(TAP_TimeInOut.DateI between '" & M_Num.ConvertDate(ccb1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb2.Value.Date) & "') "

        sqlStr = " SELECT Count(TAM_StatusInout.ID_SInout) as C " & _
        "FROM   TAM_StatusInout " & _
        "INNER JOIN TAP_TimeInOut ON  TAM_StatusInout.ID_SInout =  TAP_TimeInOut.ID_SInOut  " & _
        " INNER JOIN   PNT_Person ON TAP_TimeInOut.ID_Card = PNT_Person.PersonCardID   " & _
        "Where PNT_Person.Personid=" & PersonID & inOutWhere
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            inOutCount = Val(ds_Table.Tables("ckLeave").Rows(0).Item("C") & "")
        End If

        Return inOutCount
    End Function
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim Fsrc As New frmSetReport
        Fsrc.ShowDialog()
    End Sub

    Public Sub BelvazaTmpReportAllWan()
        Dim _w As String

        If CheckBox10.Checked = True Then _w = M_Declared.LoginTime.L_Wh_NoResig Else _w = M_Declared.LoginTime.L_Wh
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From TMP_ReportAgility  Where Com = ?"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@P1", "NV", Com_name)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        Dim seek(2) As Integer
        Dim Count(2) As Integer
        Dim Persent(2) As Long
        Dim dr As DataRow

        Dim Money(5) As Double
        Dim whereAll As String

        whereAll = _Wh()
        whereAll += empType()

        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "Select PNT_Person.Personid  " & M_Declared.LoginTime.sqlForm & _
                 " INNER JOIN   TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " & _
                  _w & "  " & whereAll
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        Persent(1) = 0
        Persent(2) = 0
        Persent(0) = ds_Table.Tables("Navigation").Rows.Count
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True

        For Each dr In ds_Table.Tables("Navigation").Rows

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  TMP_ReportAgility (Com,PersonID,S,B ) values(?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NM", dr("Personid"))
                cExecute.sqlParameter_Value("@P3", "I", AmountFix(dr("Personid")))
                cExecute.sqlParameter_Value("@P4", "I", AmountnotFix(dr("Personid")))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Persent(1) = Persent(1) + 1
            Application.DoEvents()
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And Persent(1) Mod 15 = 0 Then
                XtraProgressBar1.BarValue = Int(Persent(1) / Persent(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    Public Function AmountFix(ByVal Personid As Double) As Integer
        Dim amount As Integer = 0
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "  SELECT  AmountMoney  " & _
                "FROM   PRT_AmountFix " & _
                "INNER JOIN  PR_ConfigIncome ON  PRT_AmountFix.IncomeAuto =  PR_ConfigIncome.IncomeAuto " & _
                "Where  IncomeCode='A1' and Personid=" & Personid
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            amount = Val(ds_Table.Tables("ckLeave").Rows(0).Item("AmountMoney") & "")
        End If

        Return amount
    End Function
    Public Function AmountnotFix(ByVal Personid As Double) As Integer
        Dim amount As Integer = 0
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "  SELECT  AmountMoney  " & _
                "FROM   PRT_Amount " & _
                "INNER JOIN  PR_ConfigIncome ON  PRT_Amount.IncomeAuto =  PR_ConfigIncome.IncomeAuto " & _
                "Where  AmountPeriod ='" & Format(Val(cbI1.Text & ""), "00") & "' and " & _
                 "AmountMonth='" & Format(MccMonthI1.Value, "00") & "' and " & _
                  "AmountYear='" & Format(ccI1.Value.Year, "0000") & "' " & _
                "and IncomeCode='B1' and Personid=" & Personid
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            amount = Val(ds_Table.Tables("ckLeave").Rows(0).Item("AmountMoney") & "")
        End If

        Return amount
    End Function
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim Fsrc As New frmSetLeaveLanvebex
        Fsrc.case_ = Case_
        Fsrc.ShowDialog()
    End Sub
    Private Sub S1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S1.CheckedChanged
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P209_FenviVik And Case_ = 5 Then
        ElseIf rpt_Name = "Mposition" Then
            CheckBox5.Visible = False
            If S1.Checked = True Then
                GroupBox3.Visible = False
            Else
                GroupBox3.Visible = True
            End If
        ElseIf rpt_Name = "รายงานตารางเวรจัดกลุ่ม ตามตำแหน่ง" Then
            CheckBox5.Visible = False
            If S1.Checked = True Then
                GroupBox3.Visible = False
            Else
                GroupBox3.Visible = True
            End If
        Else
            If S1.Checked = True Then
                CheckBox5.Visible = True
            Else
                CheckBox5.Visible = False
            End If
        End If
    End Sub

End Class
