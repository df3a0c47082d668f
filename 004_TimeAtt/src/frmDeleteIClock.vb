' Lists the check-in/out records from a time-clock database for a chosen date range, then deletes
' the records in that same range. The load handler builds an adapter for one of three table
' layouts, picked by the scanner setting. The list button rewrites that adapter's query, fills the
' grid and saves the range. The delete button reuses the saved range, and it stays disabled until
' a listing returns rows.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Public Class frmDeleteIClock
    ''' <summary>
    ''' Holds the rows of the latest listing only. It is replaced before each fill so that rows from
    ''' earlier listings do not pile up.
    ''' </summary>
    Dim DTCheckInOut As New DataTable
    Dim iclockAutonumber, fload As String
    ''' <summary>
    ''' Saved at listing time so that a delete acts on the listed range, even if the inputs are
    ''' changed afterwards.
    ''' </summary>
    Dim dListFrom, dListTo As Date
    Dim odbc As System.Data.Common.DbConnection

    Dim daCheckInOut As System.Data.Common.DbDataAdapter
    Dim cmd As System.Data.Common.DbCommand
    Private Sub frmDeleteIClock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        odbc = GetIClockConnection
        ' The setting is lowercased, so its case does not matter. Any value other than the two
        ' named layouts uses the plain checkinout tables.
        If ckCodeFingerSacanner.ToLower = "iclock(mysql)" Then
            daCheckInOut = New System.Data.Odbc.OdbcDataAdapter("SELECT * FROM adms_db.checkinout", odbc)
        ElseIf ckCodeFingerSacanner.ToLower = "iclock(tiger)" Then
            daCheckInOut = New SqlDataAdapter("SELECT * FROM ZFP_TimeInOut", odbc)
        Else
            daCheckInOut = New SqlDataAdapter("SELECT * FROM checkinout", odbc)
        End If

        ' Both ends start at the current moment, so an unchanged listing covers a single day.
        C1.Value = Now
        C2.Value = Now
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Button1.Enabled = False
        DataGrid1.DataSource = Nothing
        DataGrid1.Refresh()
        DTCheckInOut = New DataTable
        dListFrom = C1.Value
        dListTo = C2.Value
        If ckCodeFingerSacanner.ToLower = "iclock(mysql)" Then
            ' The upper bound is built from the end value plus one day, so records from the whole
            ' final day are listed. For example, choosing the 1st to the 3rd gives bounds from the
            ' 1st and the 4th.
            daCheckInOut.SelectCommand.CommandText = "SELECT checktime,c.sn,badgenumber FROM adms_db.checkinout c inner join adms_db.userinfo u on c.userid=u.userid where checktime between '" & ConvertDate(C1.Value) & "' and '" & ConvertDate(C2.Value.AddDays(1)) & "'"
        ElseIf ckCodeFingerSacanner.ToLower = "iclock(tiger)" Then
            daCheckInOut.SelectCommand.CommandText = "SELECT [ZFP_TimeInOut].[TimeInout],zfp_person.PersonCardID,SN FROM [ZFP_TimeInOut] inner join zfp_person on [ZFP_TimeInOut].PersonCardID=zfp_person.PersonCardID inner join  ZFM_Machine on [ZFP_TimeInOut].MachID=ZFM_Machine.MachID where [ZFP_TimeInOut].timeinout between '" & ConvertDate(C1.Value) & "' and '" & ConvertDate(C2.Value.AddDays(1)) & "'"
        Else
            daCheckInOut.SelectCommand.CommandText = "SELECT checktime,c.sn,badgenumber FROM checkinout c inner join userinfo u on c.userid=u.userid where checktime between '" & ConvertDate(C1.Value) & "' and '" & ConvertDate(C2.Value.AddDays(1)) & "'"
        End If
        Try
            ' Fill opens and closes the connection itself. On failure the message is shown and the
            ' table stays empty, so the delete button remains disabled.
            daCheckInOut.Fill(DTCheckInOut)
            DataGrid1.DataSource = DTCheckInOut
        Catch ex As Exception
            MsgBox("Connect Error" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If DTCheckInOut IsNot Nothing AndAlso DTCheckInOut.Rows.Count > 0 Then
            Button1.Enabled = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Answering No leaves every record untouched.
        If MessageBox.Show("คุณต้องการที่จะ ลบ ข้อมูลเวลาเข้า-ออก ใช่หรือไม่ ?", "คำเตือน", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then Exit Sub
        If ckCodeFingerSacanner.ToLower = "iclock(mysql)" Then
            ' The range is taken from the last listing, and the same joins are used, so only the
            ' records that the listing showed are deleted.
            cmd = New Odbc.OdbcCommand("delete c FROM adms_db.checkinout c inner join adms_db.userinfo u on c.userid=u.userid where c.checktime between '" & ConvertDate(dListFrom) & "' and '" & ConvertDate(dListTo.AddDays(1)) & "'", odbc)
        ElseIf ckCodeFingerSacanner.ToLower = "iclock(tiger)" Then
            cmd = New SqlClient.SqlCommand("delete [ZFP_TimeInOut] FROM  [ZFP_TimeInOut] inner join zfp_person on [ZFP_TimeInOut].PersonCardID=zfp_person.PersonCardID inner join  ZFM_Machine on [ZFP_TimeInOut].MachID=ZFM_Machine.MachID where [ZFP_TimeInOut].timeinout between '" & ConvertDate(dListFrom) & "' and '" & ConvertDate(dListTo.AddDays(1)) & "'", odbc)
        Else
            cmd = New SqlCommand("delete c FROM checkinout c inner join userinfo u on c.userid=u.userid where c.checktime between '" & ConvertDate(dListFrom) & "' and '" & ConvertDate(dListTo.AddDays(1)) & "'", odbc)
        End If
        Try
            ' The command does not open the connection, so it is opened here and closed on both
            ' the success and the error path.
            odbc.Open()
            cmd.ExecuteNonQuery()
            odbc.Close()
            ' This message appears even when zero rows were deleted.
            MessageBox.Show("Delete success", "Time", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            odbc.Close()
            MsgBox("Error:" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closing the form discards the listing and the saved range.
        Me.Close()
    End Sub
End Class
