Imports System.Data.SqlClient

''' <summary>
''' A bar chart of one measure over a date range, named by C_Name: Late, Early, OT, Absent (and
''' Absent2), Leave and OTEmp give each employee's total; LateOrder and EarlyOrder the 20 employees
''' with the most; OTDay and LateorDay the total of each day. The key lists each bar's value.
''' </summary>
Public Class FrmSelectDataGraph
    Public C_Name As String = ""
    Dim da As New Mydata(adoConn, "", "")
    Private Arr_color() As Color = {Color.FromArgb(204, 0, 0), Color.FromArgb(204, 0, 255), Color.FromArgb(51, 0, 153), _
                                    Color.FromArgb(51, 102, 153), Color.FromArgb(102, 153, 255), Color.FromArgb(51, 102, 0), Color.FromArgb(51, 153, 0)}

    Private Sub FrmSelectDataGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccbStart.Value = New Date(Now.Year, Now.Month, 1)
        ccbEnd.Value = Now.Date
        Me.Text = Me.Text & " : " & C_Name
    End Sub

    ''' <summary>
    ''' The summed column and the grouping for each C_Name; an unknown name gives Nothing.
    ''' </summary>
    Private Function MeasureSql() As String
        Dim ot As String = "isnull(TAM_TimeDay.OTH1,0) + isnull(TAM_TimeDay.OTH2,0) + isnull(TAM_TimeDay.OTH3,0) + isnull(TAM_TimeDay.OTH4,0) + isnull(TAM_TimeDay.OTH5,0)"
        Dim value As String, byDay As Boolean = False, top As Boolean = False
        Select Case C_Name
            Case "Late" : value = "isnull(TAM_TimeDay.Late_TimeIn,0)"
            Case "LateOrder" : value = "isnull(TAM_TimeDay.Late_TimeIn,0)" : top = True
            Case "LateorDay" : value = "isnull(TAM_TimeDay.Late_TimeIn,0)" : byDay = True
            Case "Early" : value = "isnull(TAM_TimeDay.Beforce_TimeOut,0)"
            Case "EarlyOrder" : value = "isnull(TAM_TimeDay.Beforce_TimeOut,0)" : top = True
            Case "OT", "OTEmp" : value = ot
            Case "OTDay" : value = ot : byDay = True
            Case "Absent", "Absent2" : value = "isnull(TAM_TimeDay.C_DayAbs_D,0)"
            Case "Leave" : value = "isnull(TAM_TimeDay.TLeaveD,0) + isnull(TAM_TimeDay.TLeaveI,0)"
            Case Else : Return Nothing
        End Select
        Dim name As String = If(byDay, "convert(varchar(10), TAM_TimeDay.WorkDay, 103)", "min(PNT_Person.FnameT + ' ' + PNT_Person.LnameT)")
        Dim sql As String = "select " & If(top, "top 20 ", "") & name & " as Name, sum(" & value & ") as DataValue_ " & LoginTime.sqlForm & _
            " inner join TAM_TimeDay on PNT_Person.PersonID = TAM_TimeDay.PersonID " & LoginTime.L_Wh & _
            " and TAM_TimeDay.WorkDay >= @s and TAM_TimeDay.WorkDay <= @e "
        If byDay Then
            sql &= " group by TAM_TimeDay.WorkDay order by TAM_TimeDay.WorkDay"
        Else
            sql &= " group by PNT_Person.PersonID having sum(" & value & ") > 0 order by " & If(top Or C_Name = "OTEmp", "DataValue_ desc", "Name")
        End If
        Return sql
    End Function

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Dim sql As String = MeasureSql()
        If sql Is Nothing Then Exit Sub
        Dim dt As DataTable = da.GetDataTable(sql, "DataLoad", New SqlParameter() {New SqlParameter("@s", ccbStart.Value.Date), New SqlParameter("@e", ccbEnd.Value.Date)})
        pb1.Image = Nothing
        PictureBox1.Image = Nothing
        If dt.Rows.Count = 0 Then Exit Sub
        Dim chart As New Bar.BarChart
        chart.KeyTitle = C_Name
        chart.KeyTitleFontStyle = FontStyle.Bold
        chart.Alignment = Base.b_BarTypes.VerticalBottom
        chart.Color = Color.White
        chart.GraphBorder = True
        chart.AutoSize = False
        ' 30 px a bar, and never narrower than the view.
        chart.ImageSize = New Size(Math.Max(Panel2.ClientSize.Width - 20, dt.Rows.Count * 30 + 20), Math.Max(Panel2.ClientSize.Height - 20, 100))
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim v As Double = Val(dt.Rows(i)("DataValue_") & "")
            chart.BarSliceCollection.Add(New Bar.BarSlice(CSng(v), Arr_color(i Mod Arr_color.Length), CStr(i) & "." & dt.Rows(i)("Name") & "   =   " & v))
        Next
        Dim r As New Render
        pb1.Image = r.DrawChart(chart)
        PictureBox1.Image = r.DrawKey(chart)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
