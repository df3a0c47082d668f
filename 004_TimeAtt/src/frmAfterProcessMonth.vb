Imports System.Data.SqlClient

''' <summary>
''' The processed days of a period added up per employee (TAM_TimeDay): working, absent and holiday
''' days, late and early (times and minutes), leave with and without pay, shift and food money and
''' the OT hours. An employee code shows that employee alone; none shows everyone in the user's range.
''' </summary>
Public Class frmAfterProcessMonth
    Dim da As New Mydata(adoConn, "", "")

    Private Sub frmAfterProcessMonth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccbStart.Value = New Date(Now.Year, Now.Month, 1)
        ccbEnd.Value = ccbStart.Value.AddMonths(1).AddDays(-1)
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Dim sums As String = ""
        For Each col As String In New String() {"C_DayInc_D", "C_DayAbs_D", "C_DayH_D", "C_Late", "Late_TimeIn", "C_Beforce", "Beforce_TimeOut", _
                                                "TLeaveD", "TLeaveI", "Day_Wages", "Day_Food", "OTH1", "OTH2", "OTH3", "OTH4", "OTH5", "OTH6"}
            sums &= ", sum(isnull(TAM_TimeDay." & col & ", 0)) as " & col
        Next
        Dim sql As String = "select PNT_Person.PersonCode, min(PNT_Person.FnameT + ' ' + PNT_Person.LnameT) as Name" & sums & _
            " from TAM_TimeDay inner join PNT_Person on TAM_TimeDay.PersonID = PNT_Person.PersonID " & LoginTime.L_Wh & _
            " and TAM_TimeDay.WorkDay >= @s and TAM_TimeDay.WorkDay <= @e "
        Dim ps As New List(Of SqlParameter)
        ps.Add(New SqlParameter("@s", ccbStart.Value.Date))
        ps.Add(New SqlParameter("@e", ccbEnd.Value.Date))
        If txtPersonCode.Text.Trim <> "" Then
            sql &= " and PNT_Person.PersonCode = @code "
            ps.Add(New SqlParameter("@code", txtPersonCode.Text.Trim))
        End If
        sql &= " group by PNT_Person.PersonCode order by PNT_Person.PersonCode"
        gexMonth.DataSource = da.GetDataTable(sql, "Month", ps.ToArray())
        gexMonth.RetrieveStructure()
        Dim caps() As String = {"PersonCode", "รหัสพนักงาน", "Name", "ชื่อ-สกุล", "C_DayInc_D", "วันทำงาน", "C_DayAbs_D", "วันขาดงาน", _
            "C_DayH_D", "วันหยุดปกติ", "C_Late", "สาย", "Late_TimeIn", "สาย (นาที)", "C_Beforce", "ออกก่อน", "Beforce_TimeOut", "ออกก่อน (นาที)", _
            "TLeaveD", "วันลาหักเงิน", "TLeaveI", "วันลาไม่หักเงิน", "Day_Wages", "ค่ากะ", "Day_Food", "ค่าอาหาร"}
        For i As Integer = 0 To caps.Length - 1 Step 2
            gexMonth.RootTable.Columns(caps(i)).Caption = caps(i + 1)
        Next
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim f As New frmPrintGrex
        f.HStr_ = Me.Text & "  ( " & ConvertDate(ccbStart.Value.Date) & " - " & ConvertDate(ccbEnd.Value.Date) & " )"
        f.Ojb = gexMonth
        f.ShowDialog()
    End Sub
End Class
