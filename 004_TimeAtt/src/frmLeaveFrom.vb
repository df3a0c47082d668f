Imports System.Data.SqlClient

''' <summary>
''' Prints the leave forms (TAP_LeaveForm, not deleted) that start within the dates chosen, of one
''' employee or, with no code, of everyone in the user's range: employee, leave type, from, to,
''' time and approval.
''' </summary>
Public Class frmLeaveFrom
    Dim da As New Mydata(adoConn, "", "")

    Private Sub frmLeaveFrom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccbStart.Value = New Date(Now.Year, Now.Month, 1)
        ccbEnd.Value = Now.Date
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Dim sql As String = "select PNT_Person.PersonCode, PNT_Person.FnameT + ' ' + PNT_Person.LnameT as Name, TAM_Leave.Leave_NameT, " & _
            " TAP_LeaveForm.Leave_DateS, TAP_LeaveForm.Leave_DateE, TAP_LeaveForm.Leave_TimeTotal, TAP_LeaveForm.Approve " & _
            LoginTime.sqlForm.Replace(" FROM PNT_Person ", " FROM TAP_LeaveForm INNER JOIN PNT_Person ON TAP_LeaveForm.PersonID = PNT_Person.PersonID ") & _
            " LEFT OUTER JOIN TAM_Leave ON TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave " & LoginTime.L_Wh_NoResig & _
            " and TAP_LeaveForm.StatusDel = 0 and TAP_LeaveForm.Leave_DateS >= @s and TAP_LeaveForm.Leave_DateS < @e "
        Dim ps As New List(Of SqlParameter)
        ps.Add(New SqlParameter("@s", ccbStart.Value.Date))
        ps.Add(New SqlParameter("@e", ccbEnd.Value.Date.AddDays(1)))
        If txtPersonCode.Text.Trim <> "" Then
            sql &= " and PNT_Person.PersonCode = @code "
            ps.Add(New SqlParameter("@code", txtPersonCode.Text.Trim))
        End If
        gexLeave.DataSource = da.GetDataTable(sql & " order by PNT_Person.PersonCode, TAP_LeaveForm.Leave_DateS", "Leave", ps.ToArray())
        gexLeave.RetrieveStructure()
        Dim caps() As String = {"PersonCode", "รหัสพนักงาน", "Name", "ชื่อ-สกุล", "Leave_NameT", "ประเภทการลา", "Leave_DateS", "ตั้งแต่", _
                                "Leave_DateE", "ถึง", "Leave_TimeTotal", "เวลา", "Approve", "อนุมัติ"}
        For i As Integer = 0 To caps.Length - 1 Step 2
            gexLeave.RootTable.Columns(caps(i)).Caption = caps(i + 1)
        Next
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim f As New frmPrintGrex
        f.HStr_ = Me.Text & "  ( " & ConvertDate(ccbStart.Value.Date) & " - " & ConvertDate(ccbEnd.Value.Date) & " )"
        f.Ojb = gexLeave
        f.ShowDialog()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
