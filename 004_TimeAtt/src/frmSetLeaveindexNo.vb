' Lets the user set an id_Leave number for each of five leave types of the logged-in company and
' saves those numbers when the form closes. Load reads the company's stored rows into the shared
' DataSet ds, builds the grid table dt with one row per leave name, and binds it to GridEX1.
' Closing re-reads the full rows under the table name "Update", copies the edited numbers back by
' leave-type name or inserts new rows, then saves them through daUpdate. Closing reads dt, so it
' relies on Load having built it.
Imports System.ComponentModel

Public Class frmSetLeaveindexNo


    Dim da As New Mydata(adoConn, "", "")
    Dim daUpdate As New Mydata(adoConn, "", "")
    Dim ds As New DataSet
    Dim dt As DataTable
    ''' <summary>
    ''' Order matters: positions 0 to 4 match the grid rows in dt and the write-back lookup, while
    ''' the sixth name never gets a grid row and is only stored with id_Leave 0 on first save.
    ''' </summary>
    Dim Str_Leave As String() = {"ลาป่วย", "ลากิจ", "ลาคลอด", "ลาบวช", "ลาลืมลงเวลา", "ขาดงาน"}

    Private Sub frmSetLeaveindexNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Row As DataRow
        Try
            ' Empties rows from an earlier load so they are not added twice; on the first load the
            ' table does not exist yet, and the error this raises is ignored.
            ds.Tables("TAM_ConfigRateBonusSelrozo").Clear()
        Catch ex As Exception
        End Try
        ds = da.GetDataset(ds, "Select  id_Leave, LeaveType From TAM_ConfigRateBonusSelrozo Where Companyid =" & M_Declared.LoginTime.ID_Company, "TAM_ConfigRateBonusSelrozo", False)
        dt = New DataTable
        dt.Columns.Add("Leave_NameT", GetType(String))
        dt.Columns.Add("id_Leave", GetType(Integer))
        ' Holds the id_Leave value as loaded, next to the editable id_Leave column.
        dt.Columns.Add("id_LeaveOld", GetType(Integer))
        If ds.Tables("TAM_ConfigRateBonusSelrozo").Rows.Count > 0 Then
            Dim j As Integer
            ' Stops one short because one stored row is the extra id_Leave 0 row written on
            ' first save; with six stored rows, five are shown.
            For j = 0 To ds.Tables("TAM_ConfigRateBonusSelrozo").Rows.Count - 2
                Row = dt.NewRow
                ' Each name in Str_Leave is matched to the stored row with the same LeaveType,
                ' so stored row order does not matter.
                Dim Found As DataRow() = ds.Tables("TAM_ConfigRateBonusSelrozo").Select("LeaveType = '" & Str_Leave(j) & "'")
                Row("Leave_NameT") = Str_Leave(j)
                Row("id_Leave") = Found(0).Item("id_Leave")
                Row("id_LeaveOld") = Found(0).Item("id_Leave")
                dt.Rows.Add(Row)
            Next
        Else

            ' When the company has no stored rows, the grid gets default numbers 1 to 5 in
            ' Str_Leave order.
            Row = dt.NewRow
            Row("Leave_NameT") = Str_Leave(0)
            Row("id_Leave") = 1
            Row("id_LeaveOld") = 1
            dt.Rows.Add(Row)
            Row = dt.NewRow
            Row("Leave_NameT") = Str_Leave(1)
            Row("id_Leave") = 2
            Row("id_LeaveOld") = 2
            dt.Rows.Add(Row)
            Row = dt.NewRow
            Row("Leave_NameT") = Str_Leave(2)
            Row("id_Leave") = 3
            Row("id_LeaveOld") = 3
            dt.Rows.Add(Row)
            Row = dt.NewRow
            Row("Leave_NameT") = Str_Leave(3)
            Row("id_Leave") = 4
            Row("id_LeaveOld") = 4
            dt.Rows.Add(Row)
            Row = dt.NewRow
            Row("Leave_NameT") = Str_Leave(4)
            Row("id_Leave") = 5
            Row("id_LeaveOld") = 5
            dt.Rows.Add(Row)
        End If
        GridEX1.SetDataBinding(dt, "")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSetLeaveindexNo_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Row As DataRow
        Try
            ' Same guard as on load: the error from a missing "Update" table is ignored.
            ds.Tables("Update").Clear()
        Catch ex As Exception
        End Try
        ' Reads all columns, not just the two shown, so the rows written back or inserted are
        ' complete.
        ds = daUpdate.GetDataset(ds, "Select * From TAM_ConfigRateBonusSelrozo Where Companyid =" & M_Declared.LoginTime.ID_Company, "Update", False)
        ' These defaults fill the columns of rows added in the branch for a company with no stored
        ' rows.
        ds.Tables("Update").Columns("Companyid").DefaultValue = M_Declared.LoginTime.ID_Company
        ds.Tables("Update").Columns("C1Leave").DefaultValue = "0,0,0,-"
        ds.Tables("Update").Columns("C2Leave").DefaultValue = "0,0,0,-"
        ds.Tables("Update").Columns("C3Leave").DefaultValue = "0,0,0,-"
        ds.Tables("Update").Columns("C4Leave").DefaultValue = "0,0,0,-"
        ds.Tables("Update").Columns("C5Leave").DefaultValue = "0,0,0,-"
        If ds.Tables("Update").Rows.Count > 0 Then
            For Each Row1 As DataRow In ds.Tables("Update").Rows
                Try
                    ' Written back by the position of the row's LeaveType in Str_Leave, which is
                    ' the dt row order built on load. The sixth stored row has no grid row; the
                    ' error is ignored and it keeps its id_Leave.
                    Row1("id_Leave") = dt.Rows(Array.IndexOf(Str_Leave, Row1("LeaveType").ToString)).Item("id_Leave")
                Catch ex As Exception
                End Try
            Next
        Else
            Dim j As Integer = 0
            ' For example, with five grid rows, j runs from 0 to 4 and each new row takes the grid
            ' number and the matching name.
            For Each Row In dt.Rows
                Dim Row1 As DataRow = ds.Tables("Update").NewRow
                If j < 5 Then
                    Row1("id_Leave") = Row("id_Leave")
                End If
                Row1("LeaveType") = Str_Leave(j)
                ds.Tables("Update").Rows.Add(Row1)
                j = j + 1
            Next
            ' Adds the sixth row with id_Leave 0, making six stored rows, which is the count the
            ' load loop expects.
            Row = ds.Tables("Update").NewRow
            Row("id_Leave") = 0
            Row("LeaveType") = Str_Leave(5)
            ds.Tables("Update").Rows.Add(Row)
        End If

        Dim m As Boolean
        ' Saves the changed rows, or the new rows, of the "Update" table.
        m = daUpdate.Update(ds, "Update")
        If m = False Then
            MsgBox("Update Complerte", MsgBoxStyle.Information, "Success")
        End If
    End Sub
End Class
