' Lists people whose latest time-clock punch is older than the number of days typed in TextBox1,
' and shows them in a grid that can be exported. Loading the form and the refresh button both call
' CkData. CkData fills a "Person" table with matching people and a "CkTime" table with each card's
' latest punch from the last 35 days, both in the form-level DataSet. It then joins the two by
' card ID in memory. The export button passes a copy of the filtered table and the grid to an
' export dialog.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports excel = Microsoft.Office.Interop.Excel
Public Class frmCheckNoTimeInTimeout
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub frmCheckNoTimeInTimeout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        CkData()
    End Sub
    Function CkData() As Integer
        Dim t As New DataTable()
        ' After the first call the "Person" table already exists, so Add throws and is ignored,
        ' and the C_Count and LastTime columns stay in place for each later refresh.
        Try
            t.TableName = "Person"
            t.Columns.Add(New DataColumn("C_Count", GetType(Integer)))
            t.Columns.Add(New DataColumn("LastTime", GetType(DateTime)))
            ds_Table.Tables.Add(t)
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlPersonName & ",PNT_Person.StartDate, " & _
                " PNT_PersonDetail.Tel " & M_Declared.LoginTime.sqlForm & _
                "  INNER JOIN PNM_EmpType ON " & _
                " PNT_Person.EmpTypeID =  PNM_EmpType.EmpTypeID " & _
                " INNER JOIN  PNT_PersonDetail ON " & _
                " PNT_Person.PersonID = PNT_PersonDetail.PersonID   " & _
              " INNER Join  TAP_DataTime ON " & _
                " PNT_Person.PersonID =  TAP_DataTime.PersonID " & _
                M_Declared.LoginTime.L_Wh & _
                "  and  (TAP_DataTime.CkTimeIn = 1 AND TAP_DataTime.CkTimeOut = 1)  " & _
                " Order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        Try
            ds_Table.Tables("CkTime").Clear()
        Catch ex As Exception

        End Try
        ' Only punches from 35 days ago up to today count, so people whose punches are all older
        ' end up in the no-match branch below.
        sqlStr = "SELECT  max(DateInOut) as DateInOut , ID_Card " &
                " FROM TAP_TimeInOut" &
                " WHERE     DateI >= '" & ConvertDate((Now).AddDays(-35)) & "'" &
                " and DateI <= '" & ConvertDate((Now).Date) & "'" &
                "     and   StatusDel = 0 group by id_card"
        da_Table.GetDataset(ds_Table, sqlStr, "CkTime", False)
        For Each dr As DataRow In ds_Table.Tables("Person").Rows
            Dim CardRows() As DataRow
            ' The GROUP BY gives at most one row per card, so CardRows(0) is that card's latest punch.
            CardRows = ds_Table.Tables("CkTime").Select("id_card='" & dr("personcardid") & "'")
            If CardRows.Length > 0 Then
                dr("LastTime") = CardRows(0)("DateInOut")
                ' Today counts as day 1. For example, a last punch three days ago gives C_Count 4,
                ' which is kept when TextBox1 holds 3 and dropped when it holds 4 or more.
                dr("C_Count") = DateDiff(DateInterval.Day, dr("LastTime"), (Now.Date)) + 1
                If dr("C_Count") <= Val(TextBox1.Text) Then
                    dr.Delete()
                End If
            Else
                ' A -1 marks someone with no punch in the window, and they stay listed.
                dr("C_Count") = -1
            End If

        Next


        gexPerson.SetDataBinding(ds_Table, "Person")
    End Function


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim myfrm = New frmExportProcess
        ' A DataTable can belong to only one DataSet, so a copy is added to the dialog's set.
        myfrm.ds_.Tables.Add(ds_Table.Tables("Person").Copy)
        myfrm.gdxExport = gexPerson
        ckTE()
        myfrm.Old_DaTA_ = "Export Excel"
        myfrm.New_DaTA_ = Me.Name
        myfrm.ShowDialog()
        myfrm.Dispose()
        ckTh()
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        CkData()
    End Sub
End Class
