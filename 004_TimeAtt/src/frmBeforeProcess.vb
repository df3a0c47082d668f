Imports System.Data.SqlClient

''' <summary>
''' Shows the card swipes read from the clocks (TAP_TimeInOut) before they are processed, one row
''' per person and day with the swipes No.1 to No.8 in time order, the number of swipes and the
''' notes. Opened from a person's screen (ck_show = 1, tmpID set, ButtonBar1 hidden) it shows that
''' person; opened from the menu the person is picked by code in ButtonBar1, and with Case_ = 1 an
''' empty code shows everyone.
''' </summary>
Public Class frmBeforeProcess
    Public ck_show As Integer
    Public tmpID As Object
    Public Case_ As Integer
    Dim da As New Mydata(adoConn, "", "")
    Dim dtShow As DataTable

    Private Sub frmBeforeProcess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ck_show = 1 Then
            ShowTime()
        Else
            ccbStart.Value = Now.Date
            ccbEnd.Value = Now.Date
        End If
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        ShowTime()
    End Sub

    Sub ShowTime()
        Dim sql As String = "select PNT_Person.PersonCode, TAP_TimeInOut.DateInOut, TAP_TimeInOut.AddMemo " & _
            " from TAP_TimeInOut inner join PNT_Person on TAP_TimeInOut.ID_Card = PNT_Person.PersonCardID " & _
            " where TAP_TimeInOut.StatusDel = 0 and TAP_TimeInOut.DateInOut >= @s and TAP_TimeInOut.DateInOut < @e "
        Dim ps As New List(Of SqlParameter)
        ps.Add(New SqlParameter("@s", ccbStart.Value.Date))
        ps.Add(New SqlParameter("@e", ccbEnd.Value.Date.AddDays(1)))
        If ck_show = 1 Then
            sql &= " and PNT_Person.PersonID = @id "
            ps.Add(New SqlParameter("@id", Val(tmpID & "")))
        ElseIf txtPersonCode.Text.Trim <> "" Then
            sql &= " and PNT_Person.PersonCode = @code "
            ps.Add(New SqlParameter("@code", txtPersonCode.Text.Trim))
        ElseIf Case_ <> 1 Then
            Exit Sub
        End If
        sql &= " order by PNT_Person.PersonCode, TAP_TimeInOut.DateInOut "
        Dim dt As DataTable = da.GetDataTable(sql, "TimeInOut", ps.ToArray())

        dtShow = New DataTable("Show")
        dtShow.Columns.Add("PersonCode", GetType(String))
        dtShow.Columns.Add("WorkDay", GetType(Date))
        For i As Integer = 1 To 8
            dtShow.Columns.Add("No" & i, GetType(String))
        Next
        dtShow.Columns.Add("CountScan", GetType(Integer))
        dtShow.Columns.Add("AddMemo", GetType(String))
        Dim row As DataRow = Nothing
        For Each dr As DataRow In dt.Rows
            Dim t As Date = CDate(dr("DateInOut"))
            If row Is Nothing OrElse row("PersonCode") & "" <> dr("PersonCode") & "" OrElse CDate(row("WorkDay")) <> t.Date Then
                row = dtShow.NewRow()
                row("PersonCode") = dr("PersonCode") & ""
                row("WorkDay") = t.Date
                row("CountScan") = 0
                dtShow.Rows.Add(row)
            End If
            Dim n As Integer = CInt(row("CountScan")) + 1
            row("CountScan") = n
            If n <= 8 Then row("No" & n) = t.ToString("HH:mm")
            If dr("AddMemo") & "" <> "" Then row("AddMemo") = (row("AddMemo") & " " & dr("AddMemo")).Trim
        Next
        gexTime.DataSource = dtShow
        gexTime.RetrieveStructure()
    End Sub
End Class
