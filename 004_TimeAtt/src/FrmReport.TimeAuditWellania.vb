Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    Sub TmpTimeoutAuditwellania()
        Dim L_Wh As String

        If CheckBox10.Checked = True Then
            L_Wh = LoginTime.L_Wh_NoResig
        Else
            L_Wh = LoginTime.L_Wh
        End If

        Dim sCountPer(2) As Integer
        Dim sChkData(3) As Integer
        Dim sCountWork(2) As Long

        Dim empWhere As String = _Wh()
        empWhere &= empType()
        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try
        Dim strSql(4) As String
        strSql(0) = "Select  PNT_Person.Personid ,PNT_Person.PersonCardID  "
        strSql(1) = LoginTime.sqlForm
        strSql(2) = L_Wh
        strSql(3) = "  "
        strSql(4) = empWhere
        sqlStr = String.Concat(strSql)
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)

        sCountWork(1) = 0
        sCountWork(2) = 0
        sCountWork(0) = ds_Table.Tables("Navigation").Rows.Count
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True

        Dim dt3 As New DataTable

        Dim dddate(10) As Date
        Dim tttime(10) As String
        dt3.Columns.Add("PersonID", GetType(Double))
        dt3.Columns.Add("DateInOut", GetType(Date))
        dt3.Columns.Add("DateI", GetType(Date))
        dt3.Columns.Add("Shift", GetType(String))
        dt3.Columns.Add("ShiftInout", GetType(String))
        dt3.Columns.Add("T1", GetType(String))
        dt3.Columns.Add("T2", GetType(String))
        dt3.Columns.Add("T3", GetType(String))
        dt3.Columns.Add("T4", GetType(String))
        dt3.Columns.Add("T5", GetType(String))
        dt3.Columns.Add("T6", GetType(String))


        dt3.PrimaryKey = {dt3.Columns("PersonID"), dt3.Columns("DateInOut")}

        Dim dr3 As DataRow
        Dim dr4 As DataRow
        For Each dr As DataRow In ds_Table.Tables("Navigation").Rows()

            Try
                ds_Table.Tables("N1").Clear()
            Catch ex As Exception

            End Try
            sqlStr = " SELECT  TAM_TimeDay.TypeOT ,  TAM_TimeDay.STin, TAM_TimeDay.STout, TAM_TimeDay.WorkDay, " _
                & "TAM_TimeDay.No_ofShift, TAM_TimeDay.ShiftCode, TAM_TimeDay.Machine_In, " _
                & " TAM_TimeDay.Machine_Out, TAM_TimeDay.Machine_OutBreak, TAM_TimeDay.Machine_inBreak, " _
                & "TAM_TimeDay.TypeOT, TAM_TimeDay_tmp.MemoTimeOT " _
                & "FROM         TAM_TimeDay LEFT OUTER JOIN   TAM_TimeDay_tmp ON " _
                & "TAM_TimeDay.PersonID = TAM_TimeDay_tmp.PersonID AND " _
                & "TAM_TimeDay.WorkDay = TAM_TimeDay_tmp.WorkDay AND     TAM_TimeDay.No_ofShift = TAM_TimeDay_tmp.No_ofShift " _
                & " Where   TAM_TimeDay.PersonID  =" & dr("personid") _
                & " and   TAM_TimeDay.WorkDay   >= '" & ConvertDate(ccb1.Value) & "'" _
                & " AND   TAM_TimeDay.WorkDay   <=  '" & ConvertDate(ccb2.Value) & "'   "
            da_Table.GetDataset(ds_Table, sqlStr, "N1", False)

            For Each drn1 As DataRow In ds_Table.Tables("N1").Rows()
                For intFor1 = 1 To 6
                    dddate(intFor1) = Nothing
                Next
                Try
                    If drn1.Item("Machine_OutBreak") <> "" Then
                        dddate(1) = drn1.Item("Machine_In")
                        tttime(1) = Format(dddate(1), "HH:mm") & ""

                    Else
                        tttime(1) = ""
                    End If
                Catch ex As Exception
                    tttime(1) = ""
                End Try
                Try
                    If drn1.Item("Machine_inBreak") <> "" Then
                        dddate(2) = drn1.Item("Machine_Out")
                        tttime(2) = Format(dddate(2), "HH:mm") & ""

                    Else
                        tttime(2) = ""
                    End If
                Catch ex As Exception
                    tttime(2) = ""
                End Try
                If tttime(1) = "" Then
                    tttime(1) = tttime(2)
                    tttime(2) = ""
                End If


                dr3 = dt3.NewRow
                dr3("PersonID") = dr("PersonID")
                dr3("DateInOut") = drn1.Item("WorkDay")
                dr3("Shift") = drn1.Item("ShiftCode") & ""
                dr3("DateI") = dr3("DateInOut").Date
                dr3("T1") = tttime(1) & ""
                dr3("T2") = tttime(2) & ""
                dr3("T3") = tttime(3) & ""
                dr3("T4") = tttime(4) & ""
                dr3("T5") = tttime(5) & ""
                dr3("T6") = tttime(6) & ""
                dr3("ShiftInout") = "" & "[" & drn1.Item("STin") & "-" & drn1.Item("STOut") & "]"
                If drn1.Item("TypeOT") <> "N" Then
                    dr3("Shift") = ""
                    dr3("T1") = ""
                    dr3("T2") = ""
                    dr3("T3") = ""
                    dr3("T4") = ""
                    dr3("T5") = ""
                    dr3("T6") = ""
                    dr3("ShiftInout") = "วันหยุด"
                End If
                Try
                    dt3.Rows.Add(dr3)
                Catch ex As Exception

                End Try
            Next

            sCountWork(1) += 1
            Application.DoEvents()
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And sCountWork(1) Mod 15 = 0 Then
                XtraProgressBar1.BarValue = CInt(Int(sCountWork(1) / sCountWork(0) * 100))

                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If

        Next

        Using objcon As New SqlConnection(sqlcon)
        objcon.Open()

        Dim objTB As New SqlCommand("truncate table  Tmp_TimeAudit", objcon)
        objTB.ExecuteNonQuery()

        Dim objBulk As New SqlBulkCopy(objcon)
        objBulk.BatchSize = 1000
        objBulk.NotifyAfter = 10000
        objBulk.DestinationTableName = "Tmp_TimeAudit"

        objBulk.ColumnMappings.Add("PersonID", "PersonID")
        objBulk.ColumnMappings.Add("DateInOut", "Time_")
        objBulk.ColumnMappings.Add("Shift", "Shift")
        objBulk.ColumnMappings.Add("ShiftInout", "ShiftInout")
        objBulk.ColumnMappings.Add("DateI", "Date_")
        objBulk.ColumnMappings.Add("T1", "T1")
        objBulk.ColumnMappings.Add("T2", "T2")
        objBulk.ColumnMappings.Add("T3", "T3")
        objBulk.ColumnMappings.Add("T4", "T4")
        objBulk.ColumnMappings.Add("T5", "T5")
        objBulk.ColumnMappings.Add("T6", "T6")

        objBulk.WriteToServer(dt3)


        objBulk.Close()

        objcon.Close()
        End Using

        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
End Class
