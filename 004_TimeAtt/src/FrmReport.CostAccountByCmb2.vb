' Fills the TmpCostACC table with cost-account rows grouped by each person's Cmb2ID.
' TmpCostAcc_CM2 selects the people matching the form's filters, then loads each person's
' TAP_WorkPigeon rows for the ccb1 to ccb2 date range into an in-memory DataTable. A work row
' whose TAM_GroupProduct1ID differs from the person's Cmb2ID also yields a negated row and a
' positive row, which together move its figures from the person's group to the product group. The
' table is then emptied and refilled in one bulk copy, while a progress bar tracks the person
' loop.
Imports System
Imports System.Linq
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

#Region "ใบลา OT"
    ''' <summary>
    ''' Reuses the shared ds_Table and da_Table under the fixed names Navigation and N1, clearing
    ''' them on each call. The only lasting result is TmpCostACC, which afterwards holds only this
    ''' run's rows.
    ''' </summary>
    Public Sub TmpCostAcc_CM2()
        Dim wh As String
        ' CheckBox10 chooses which stored where clause from M_Declared.LoginTime starts the person
        ' filter. Either string is pasted straight into the SQL after sqlForm.
        If CheckBox10.Checked = True Then
            wh = M_Declared.LoginTime.L_Wh_NoResig
        Else
            wh = M_Declared.LoginTime.L_Wh
        End If

        Dim config(2) As Integer
        Dim Tmp(3) As Integer
        Dim mCount(2) As Long

        ' _Wh() and empType() return more conditions that are appended after wh, so their text
        ' must fit directly after it in the statement.
        Dim _worksWh As String = _Wh()

        _worksWh &= empType()

        ' On the first call the Navigation table may not exist yet, so Tables returns Nothing and
        ' Clear throws. The empty Catch lets the query below create the table. On later calls
        ' Clear empties the list left from the earlier call.
        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try

        sqlstr = "Select  PNT_Person.Personid ,PNT_Person.Cmb2ID  " & M_Declared.LoginTime.sqlForm & wh & "  " & _worksWh
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)

        ' mCount(0) is the number of people to process and mCount(1) counts those already done.
        ' Both feed the progress percentage below.
        mCount(1) = 0
        mCount(2) = 0
        mCount(0) = ds_Table.Tables("Navigation").Rows.Count

        Me.XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True

        Dim da As DataRow
        Dim rd2 As DataRow


        ' dt has the same columns that are mapped into TmpCostACC later. Group1 and Group2 hold
        ' group IDs, and typeAcc marks the row kind: 1 plain, 2 negated, 3 moved.
        Dim dt As New DataTable()
        dt.Columns.Add("PersonID", GetType([Double]))
        dt.Columns.Add("WorkD", GetType(DateTime))
        dt.Columns.Add("Group1", GetType([Double]))
        dt.Columns.Add("Group2", GetType([Double]))
        dt.Columns.Add("typeAcc", GetType(Int32))
        'เอา ข้อมูลจริง มา เข้า 2 เงิน  เช่น ราก กับ ยอดโอน  แต่คนละคน ข้อมูลแต่ตัว จริง

        dt.Columns.Add("Work_TimeE", GetType(String))
        dt.Columns.Add("Work_TimeS", GetType(String))
        dt.Columns.Add("Work_TimeTotal", GetType(String))
        dt.Columns.Add("RateMoney", GetType([Double]))
        dt.Columns.Add("WorkH", GetType(Int32))
        dt.Columns.Add("WorkB", GetType([Double]))
        dt.Columns.Add("OT1H", GetType(Int32))
        dt.Columns.Add("OT1B", GetType([Double]))
        dt.Columns.Add("OT2H", GetType(Int32))
        dt.Columns.Add("OT2B", GetType([Double]))
        dt.Columns.Add("OT3H", GetType(Int32))
        dt.Columns.Add("OT3B", GetType([Double]))
        dt.Columns.Add("OT4H", GetType(Int32))
        dt.Columns.Add("OT4B", GetType([Double]))
        dt.Columns.Add("OT5H", GetType(Int32))
        dt.Columns.Add("OT5B", GetType([Double]))
        dt.Columns.Add("LeaveI", GetType([Double]))
        dt.Columns.Add("LeaveD", GetType([Double]))
        dt.Columns.Add("Absent", GetType([Double]))
        dt.Columns.Add("Late", GetType([Double]))
        dt.Columns.Add("Beforce", GetType([Double]))
        dt.Columns.Add("S1", GetType([Double]))
        dt.Columns.Add("S2", GetType([Double]))
        dt.Columns.Add("S3", GetType([Double]))
        dt.Columns.Add("InCom1", GetType([Double]))
        dt.Columns.Add("InCom2", GetType([Double]))
        dt.Columns.Add("ACC_Pay", GetType([Double]))
        dt.Columns.Add("ACC_TotalTime", GetType([Double]))

        Dim DR As DataRow

        For Each da In ds_Table.Tables("Navigation").Rows
            ' N1 is cleared for the same reason as Navigation, so each person starts from an empty
            ' work list.
            Try
                ds_Table.Tables("N1").Clear()
            Catch ex As Exception

            End Try

            ' Fetches the person's work rows with work_Date between the two picker dates,
            ' inclusive at both ends.
            sqlstr = "SELECT  * FROM   TAP_WorkPigeon  Where   PersonID  =" & da!personid & " and   work_Date"
            sqlstr &= "   >= '" & ConvertDate(ccb1.Value) & "' AND   work_Date   <=  '" & ConvertDate(ccb2.Value) & "'   "
            da_Table.GetDataset(ds_Table, sqlstr, "N1", False)

            For Each rd2 In ds_Table.Tables("N1").Rows

                ' Every work row gives one typeAcc 1 row with both groups set to the person's
                ' Cmb2ID. Fields are copied as they are, so DBNull stays DBNull here. The
                ' exceptions are ACC_Pay and ACC_TotalTime, where Val of the value joined with an
                ' empty string turns DBNull into 0.
                dr = dt.NewRow
                dr("PersonID") = da!PersonID
                dr("WorkD") = rd2!work_Date
                dr("Group1") = da!Cmb2ID
                dr("Group2") = da!Cmb2ID
                dr("typeAcc") = 1
                dr("Work_TimeE") = rd2!Work_TimeE
                dr("Work_TimeS") = rd2!Work_TimeS
                dr("Work_TimeTotal") = rd2!Work_TimeTotal
                dr("RateMoney") = rd2!RateMoney
                dr("WorkH") = rd2!WorkH
                dr("WorkB") = rd2!WorkB
                dr("OT1H") = rd2!OT1H
                dr("OT1B") = rd2!OT1B
                dr("OT2H") = rd2!OT2H
                dr("OT2B") = rd2!OT2B
                dr("OT3H") = rd2!OT3H
                dr("OT3B") = rd2!OT3B
                dr("OT4H") = rd2!OT4H
                dr("OT4B") = rd2!OT4B
                dr("OT5H") = rd2!OT5H
                dr("OT5B") = rd2!OT5B
                dr("LeaveI") = rd2!LeaveI
                dr("LeaveD") = rd2!LeaveD
                dr("Absent") = rd2!Absent
                dr("Late") = rd2!Late
                dr("Beforce") = rd2!Beforce
                dr("S1") = rd2!S1
                dr("S2") = rd2!S2
                dr("S3") = rd2!S3
                dr("InCom1") = rd2!InCom1
                dr("InCom2") = rd2!InCom2
                dr("ACC_Pay") = Val(rd2!ACC_Pay & "")
                dr("ACC_TotalTime") = Val(rd2!ACC_TotalTime & "")
                ' A row that Add rejects is dropped and the loop goes on.
                Try
                    dt.Rows.Add(dr)
                Catch ex As Exception

                End Try

                ' Both IDs are checked for DBNull first, and AndAlso skips the comparison when
                ' either is missing, so a work row with no product group gets no extra pair. The
                ' pair is added only when the product group differs from the person's own group.
                If Not IsDBNull(da!Cmb2ID) AndAlso Not IsDBNull(rd2!TAM_GroupProduct1ID) AndAlso da!Cmb2ID <> rd2!TAM_GroupProduct1ID Then
                    ' In the typeAcc 2 row, Group1 is the person's group and every amount is
                    ' negated, with Val turning DBNull into 0. Example: WorkH 8 and OT1B 150
                    ' become -8 and -150. Summed by Group1, the person's group gets 8 from the
                    ' typeAcc 1 row and -8 here, netting 0.
                    dr = dt.NewRow
                    dr("PersonID") = da!PersonID
                    dr("WorkD") = rd2!work_Date
                    dr("Group1") = da!Cmb2ID
                    dr("Group2") = rd2!TAM_GroupProduct1ID
                    dr("typeAcc") = 2
                    dr("Work_TimeE") = rd2!Work_TimeE
                    dr("Work_TimeS") = rd2!Work_TimeS
                    dr("Work_TimeTotal") = rd2!Work_TimeTotal
                    dr("RateMoney") = rd2!RateMoney
                    dr("WorkH") = -1 * Val(rd2!WorkH & "")
                    dr("WorkB") = -1 * Val(rd2!WorkB & "")
                    dr("OT1H") = -1 * Val(rd2!OT1H & "")
                    dr("OT1B") = -1 * Val(rd2!OT1B & "")
                    dr("OT2H") = -1 * Val(rd2!OT2H & "")
                    dr("OT2B") = -1 * Val(rd2!OT2B & "")
                    dr("OT3H") = -1 * Val(rd2!OT3H & "")
                    dr("OT3B") = -1 * Val(rd2!OT3B & "")
                    dr("OT4H") = -1 * Val(rd2!OT4H & "")
                    dr("OT4B") = -1 * Val(rd2!OT4B & "")
                    dr("OT5H") = -1 * Val(rd2!OT5H & "")
                    dr("OT5B") = -1 * Val(rd2!OT5B & "")
                    dr("LeaveI") = -1 * Val(rd2!LeaveI & "")
                    dr("LeaveD") = -1 * Val(rd2!LeaveD & "")
                    dr("Absent") = -1 * Val(rd2!Absent & "")
                    dr("Late") = -1 * Val(rd2!Late & "")
                    dr("Beforce") = -1 * Val(rd2!Beforce & "")
                    dr("S1") = -1 * Val(rd2!S1 & "")
                    dr("S2") = -1 * Val(rd2!S2 & "")
                    dr("S3") = -1 * Val(rd2!S3 & "")
                    dr("InCom1") = -1 * Val(rd2!InCom1 & "")
                    dr("InCom2") = -1 * Val(rd2!InCom2 & "")

                    ' ACC_Pay and ACC_TotalTime are zero on both extra rows, so these totals are
                    ' counted only once, on the typeAcc 1 row.
                    dr("ACC_Pay") = 0
                    dr("ACC_TotalTime") = 0

                    Try
                        dt.Rows.Add(dr)
                    Catch ex As Exception

                    End Try

                    ' In the typeAcc 3 row, Group1 is the product group and the values stay
                    ' positive. In the example above that group gets WorkH 8 and OT1B 150 while
                    ' the person's group nets to zero, so the pair moves the figures rather than
                    ' adding to them.
                    dr = dt.NewRow
                    dr("PersonID") = da!PersonID
                    dr("WorkD") = rd2!work_Date
                    dr("Group1") = rd2!TAM_GroupProduct1ID
                    dr("Group2") = da!Cmb2ID
                    dr("typeAcc") = 3
                    dr("Work_TimeE") = rd2!Work_TimeE
                    dr("Work_TimeS") = rd2!Work_TimeS
                    dr("Work_TimeTotal") = rd2!Work_TimeTotal
                    dr("RateMoney") = rd2!RateMoney
                    dr("WorkH") = rd2!WorkH
                    dr("WorkB") = rd2!WorkB
                    dr("OT1H") = rd2!OT1H
                    dr("OT1B") = rd2!OT1B
                    dr("OT2H") = rd2!OT2H
                    dr("OT2B") = rd2!OT2B
                    dr("OT3H") = rd2!OT3H
                    dr("OT3B") = rd2!OT3B
                    dr("OT4H") = rd2!OT4H
                    dr("OT4B") = rd2!OT4B
                    dr("OT5H") = rd2!OT5H
                    dr("OT5B") = rd2!OT5B
                    dr("LeaveI") = rd2!LeaveI
                    dr("LeaveD") = rd2!LeaveD
                    dr("Absent") = rd2!Absent
                    dr("Late") = rd2!Late
                    dr("Beforce") = rd2!Beforce
                    dr("S1") = rd2!S1
                    dr("S2") = rd2!S2
                    dr("S3") = rd2!S3
                    dr("InCom1") = rd2!InCom1
                    dr("InCom2") = rd2!InCom2

                    dr("ACC_Pay") = 0
                    dr("ACC_TotalTime") = 0

                    Try
                        dt.Rows.Add(dr)
                    Catch ex As Exception

                    End Try
                End If

            Next
            ' Counts each finished person, even one with no work rows, so the bar tracks people,
            ' not work rows.
            mCount(1) += 1
            ' DoEvents lets the form repaint and handle input during the long loop.
            Application.DoEvents()
            ' The bar is redrawn only every 15th person and only while below BarMax. Example: with
            ' 300 people, after the 15th person BarValue becomes Int(15 / 300 * 100) = 5.
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax And mCount(1) Mod 15 = 0 Then 'DRAW  PROGRESS
                Me.XtraProgressBar1.BarValue = Int(mCount(1) / mCount(0) * 100)
                Me.XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                Me.XtraProgressBar1.BarPerformStep(False)
            End If

        Next

        Dim bulkInsert As SqlBulkCopy
        Dim oraCmd As SqlCommand
        ' The whole upload runs on one connection opened here, and Using closes it even if a step
        ' throws.
        Using oraCon As New SqlConnection(sqlcon)
        oraCon.Open()

        ' TRUNCATE empties TmpCostACC first, so each run replaces its contents instead of adding
        ' to the last run's rows.
        oraCmd = New SqlCommand("truncate table  TmpCostACC ", oraCon)
        oraCmd.ExecuteNonQuery()

        bulkInsert = New SqlBulkCopy(oraCon)
        ' Rows go to the server in batches of 1000. NotifyAfter only raises SqlRowsCopied every
        ' 10000 rows, and no handler is attached to it here.
        bulkInsert.BatchSize = 1000
        bulkInsert.NotifyAfter = 10000
        bulkInsert.DestinationTableName = "TmpCostACC"

        ' รายการต่าง  ชื่อตาราง เขียน1 ชื่อใน dt 1  ตาราง 2 ชื่อใน dt 
        bulkInsert.ColumnMappings.Add("PersonID", "PersonID")
        ' Columns are mapped by name, so the column order in dt need not match TmpCostACC. Once
        ' mappings are given, only the mapped columns are sent.
        bulkInsert.ColumnMappings.Add("WorkD", "WorkD")
        bulkInsert.ColumnMappings.Add("Group1", "Group1")
        bulkInsert.ColumnMappings.Add("Group2", "Group2")
        bulkInsert.ColumnMappings.Add("typeAcc", "typeAcc")
        bulkInsert.ColumnMappings.Add("Work_TimeE", "Work_TimeE")
        bulkInsert.ColumnMappings.Add("Work_TimeS", "Work_TimeS")
        bulkInsert.ColumnMappings.Add("Work_TimeTotal", "Work_TimeTotal")
        bulkInsert.ColumnMappings.Add("RateMoney", "RateMoney")
        bulkInsert.ColumnMappings.Add("WorkH", "WorkH")
        bulkInsert.ColumnMappings.Add("WorkB", "WorkB")
        bulkInsert.ColumnMappings.Add("OT1H", "OT1H")
        bulkInsert.ColumnMappings.Add("OT1B", "OT1B")
        bulkInsert.ColumnMappings.Add("OT2H", "OT2H")
        bulkInsert.ColumnMappings.Add("OT2B", "OT2B")
        bulkInsert.ColumnMappings.Add("OT3H", "OT3H")
        bulkInsert.ColumnMappings.Add("OT3B", "OT3B")
        bulkInsert.ColumnMappings.Add("OT4H", "OT4H")
        bulkInsert.ColumnMappings.Add("OT4B", "OT4B")
        bulkInsert.ColumnMappings.Add("OT5H", "OT5H")
        bulkInsert.ColumnMappings.Add("OT5B", "OT5B")
        bulkInsert.ColumnMappings.Add("LeaveI", "LeaveI")
        bulkInsert.ColumnMappings.Add("LeaveD", "LeaveD")
        bulkInsert.ColumnMappings.Add("Absent", "Absent")
        bulkInsert.ColumnMappings.Add("Late", "Late")
        bulkInsert.ColumnMappings.Add("Beforce", "Beforce")
        bulkInsert.ColumnMappings.Add("S1", "S1")
        bulkInsert.ColumnMappings.Add("S2", "S2")
        bulkInsert.ColumnMappings.Add("S3", "S3")
        bulkInsert.ColumnMappings.Add("InCom1", "InCom1")
        bulkInsert.ColumnMappings.Add("InCom2", "InCom2")

        bulkInsert.ColumnMappings.Add("ACC_Pay", "ACC_Pay")
        bulkInsert.ColumnMappings.Add("ACC_TotalTime", "ACC_TotalTime")

        ' WriteToServer sends all rows of dt in one call, and Close releases the bulk copy before
        ' the connection is closed.
        bulkInsert.WriteToServer(dt)
        bulkInsert.Close()
        oraCon.Close()
        End Using

        ' Hides the progress panels that were shown before the loop, once the upload is done.
        xgp1.Visible = False
        xgp2.Visible = False

    End Sub
#End Region

End Class
