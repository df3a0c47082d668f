' Fills the Tmp_TimeAudit staging table for the report form with one row per person and work day
' between the ccb1 and ccb2 dates. Each method first loads the person list into the shared
' ds_Table "Navigation" table. For each person it then reloads "N1" with that person's TAM_TimeDay
' rows and turns each row into a row of an in-memory DataTable. At the end Tmp_TimeAudit is
' truncated and the buffer is bulk-copied in, so each run replaces the previous contents. Both
' methods write to the form's ds_Table, da_Table and sqlStr fields, so a call overwrites the
' tables and query text left by an earlier call.
Imports System.Data.SqlClient

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

#Region "TmpTimeoutAudit"
    ''' <summary>
    ''' Builds the daily audit rows for every selected person in the ccb1–ccb2 range and bulk-loads
    ''' them into Tmp_TimeAudit. This body is identical to TmpTimeoutAuditmiravo, so a change to
    ''' one usually belongs in both.
    ''' </summary>
    Public Sub TmpTimeoutAuditvalvizo()

        Dim Wh As String
        ' CheckBox10 picks which of the two LoginTime filter strings goes into the person query,
        ' right after LoginTime.sqlForm.
        If CheckBox10.Checked = True Then
            Wh = LoginTime.L_Wh_NoResig
        Else
            Wh = LoginTime.L_Wh
        End If
        Dim Ttypeday(2) As Integer
        Dim TtypeOTAll(3) As Integer

        Dim PcutTr(2) As Long
        Dim AEmpType As String

        ' The rest of the person filter is _Wh() followed by empType(), appended after Wh with a
        ' space between them.
        AEmpType = _Wh()
        AEmpType = AEmpType + empType()

        ' On the first run ds_Table has no "Navigation" table, so Tables("Navigation") returns
        ' Nothing and Clear throws; the empty Catch lets the load go ahead.
        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "Select  PNT_Person.Personid ,PNT_Person.PersonCardID  " & LoginTime.sqlForm & Wh & "  " & AEmpType

        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        ' PcutTr(1) counts the persons processed and PcutTr(0) holds their total; together they
        ' drive the progress percentage.
        PcutTr(1) = 0
        PcutTr(2) = 0
        PcutTr(0) = ds_Table.Tables("Navigation").Rows.Count
        Me.XtraProgressBar1.BarValue = 0


        Me.xgp1.Visible() = True
        Me.xgp2.Visible() = True


        ' Buffers every output row in memory until the end. Its column names are the source side
        ' of the bulk-copy mappings below.
        Dim dtb_Template As New DataTable

        ' Incld holds the raw punch times and lncldCut their HH:mm text. Slots 3 to 6 of lncldCut
        ' are never assigned, so T3 to T6 always become empty strings through the & ""
        ' concatenation.
        Dim Incld(10) As DateTime
        Dim lncldCut(10) As String


        dtb_Template.Columns.Add("PersonID", GetType(Double))
        dtb_Template.Columns.Add("DateInOut", GetType(Date))
        dtb_Template.Columns.Add("DateI", GetType(Date))
        dtb_Template.Columns.Add("Shift", GetType(String))

        dtb_Template.Columns.Add("ShiftInout", GetType(String))


        dtb_Template.Columns.Add("T1", GetType(String))
        dtb_Template.Columns.Add("T2", GetType(String))
        dtb_Template.Columns.Add("T3", GetType(String))
        dtb_Template.Columns.Add("T4", GetType(String))
        dtb_Template.Columns.Add("T5", GetType(String))
        dtb_Template.Columns.Add("T6", GetType(String))


        ' PersonID plus DateInOut form the key. A second N1 row for the same person and WorkDay,
        ' such as a second No_ofShift, makes Rows.Add throw a ConstraintException. That exception
        ' is swallowed below, so only the first row for that day is kept.
        dtb_Template.PrimaryKey = New DataColumn() {dtb_Template.Columns("PersonID"), dtb_Template.Columns("DateInOut")}

        For Each dr_Navi As DataRow In ds_Table.Tables("Navigation").Rows

            Try
                ds_Table.Tables("N1").Clear()
            Catch ex As Exception

            End Try
            ' The LEFT OUTER JOIN keeps every TAM_TimeDay row even when TAM_TimeDay_tmp has no
            ' match. Both date bounds are inclusive.
            sqlStr = " SELECT  TAM_TimeDay.TypeOT ,  TAM_TimeDay.STin, TAM_TimeDay.STout, " _
                  & "TAM_TimeDay.WorkDay, TAM_TimeDay.No_ofShift, TAM_TimeDay.ShiftCode, " _
                                & "TAM_TimeDay.Machine_In,  TAM_TimeDay.Machine_Out, " _
                  & "TAM_TimeDay.Machine_OutBreak, TAM_TimeDay.Machine_inBreak, " _
                        & "TAM_TimeDay.TypeOT, TAM_TimeDay_tmp.MemoTimeOT" _
                  & " FROM         TAM_TimeDay LEFT OUTER JOIN   TAM_TimeDay_tmp" _
                  & " ON TAM_TimeDay.PersonID = TAM_TimeDay_tmp.PersonID AND " _
                                & "TAM_TimeDay.WorkDay = TAM_TimeDay_tmp.WorkDay AND  " _
                  & "   TAM_TimeDay.No_ofShift = TAM_TimeDay_tmp.No_ofShift " _
                  & " Where   TAM_TimeDay.PersonID  =" & dr_Navi("personid") _
                  & " and   TAM_TimeDay.WorkDay   >= '" & M_Num.ConvertDate(ccb1.Value) _
                  & "' AND   TAM_TimeDay.WorkDay   <=  '" & M_Num.ConvertDate(ccb2.Value) & "'   "

            da_Table.GetDataset(ds_Table, sqlStr, "N1", False)

            For Each dr_Personid As DataRow In ds_Table.Tables("N1").Rows
                For Irow As Integer = 1 To 6
                    Incld(Irow) = Nothing
                Next

                ' Comparing a DBNull column with "" throws, and the Catch turns that into an empty
                ' T1. Machine_In is shown only when Machine_OutBreak holds a value. For example, a
                ' punch at 07:45:30 formats as "07:45".
                Try
                    If dr_Personid("Machine_OutBreak") <> "" Then
                        Incld(1) = dr_Personid("Machine_In")
                        lncldCut(1) = Format(Incld(1), "HH:mm") + ""
                    Else
                        lncldCut(1) = ""
                    End If
                Catch ex As Exception
                    lncldCut(1) = ""
                End Try

                Try
                    ' The same pattern applies to the second slot: Machine_Out is shown only when
                    ' Machine_inBreak is non-empty, and a null gives an empty string.
                    If dr_Personid("Machine_inBreak") <> "" Then
                        Incld(2) = dr_Personid("Machine_Out")
                        lncldCut(2) = Format(Incld(2), "HH:mm") + ""
                    Else
                        lncldCut(2) = ""
                    End If
                Catch ex As Exception
                    lncldCut(2) = ""
                End Try


                ' If the first slot is empty, the second value moves into it, so a lone punch
                ' always appears in T1. For example, "" and "17:05" become "17:05" and "".
                If lncldCut(1) = "" Then
                    lncldCut(1) = lncldCut(2)
                    lncldCut(2) = ""
                End If

                Dim dr_NewtmpTimeAudit As DataRow = dtb_Template.NewRow

                dr_NewtmpTimeAudit("PersonID") = dr_Navi("PersonID")
                dr_NewtmpTimeAudit("DateInOut") = dr_Personid("WorkDay")
                dr_NewtmpTimeAudit("Shift") = dr_Personid("ShiftCode") & ""
                ' DateI keeps only the date part of WorkDay. A WorkDay carrying an 08:00 time
                ' becomes midnight of the same day, while DateInOut keeps the full value.
                dr_NewtmpTimeAudit("DateI") = dr_NewtmpTimeAudit("DateInOut").Date
                dr_NewtmpTimeAudit("T1") = lncldCut(1) & ""
                dr_NewtmpTimeAudit("T2") = lncldCut(2) & ""
                dr_NewtmpTimeAudit("T3") = lncldCut(3) & ""
                dr_NewtmpTimeAudit("T4") = lncldCut(4) & ""
                dr_NewtmpTimeAudit("T5") = lncldCut(5) & ""
                dr_NewtmpTimeAudit("T6") = lncldCut(6) & ""

                ' Brackets the scheduled start and end. For example, STin 08:00 and STout 17:00
                ' give "[08:00-17:00]".
                dr_NewtmpTimeAudit("ShiftInout") = "[" & dr_Personid("STin") & "-" & _
                    dr_Personid("STOut") & "]"
                ' Any TypeOT other than "N" blanks the shift and all six time columns and puts a
                ' fixed label into ShiftInout. Such days therefore show no punches even when some
                ' were recorded.
                If dr_Personid("TypeOT") <> "N" Then
                    dr_NewtmpTimeAudit("Shift") = ""
                    dr_NewtmpTimeAudit("T1") = ""
                    dr_NewtmpTimeAudit("T2") = ""
                    dr_NewtmpTimeAudit("T3") = ""
                    dr_NewtmpTimeAudit("T4") = ""
                    dr_NewtmpTimeAudit("T5") = ""
                    dr_NewtmpTimeAudit("T6") = ""
                    dr_NewtmpTimeAudit("ShiftInout") = "วันหยุด"

                End If
                ' A key clash drops the row silently and the loop moves on to the next day.
                Try
                    dtb_Template.Rows.Add(dr_NewtmpTimeAudit)
                Catch ex As Exception

                End Try
            Next
            ' Progress is counted per person, not per day row. DoEvents lets the form repaint and
            ' handle input during the long loop.
            PcutTr(1) = PcutTr(1) + 1
            Application.DoEvents()

            ' The bar moves only on every 15th person. With 120 persons, the 15th gives Int(15 /
            ' 120 * 100) = 12. PcutTr(0) cannot be zero here, because the loop body only runs when
            ' there are persons.
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax And PcutTr(1) Mod 15 = 0 Then
                Me.XtraProgressBar1.BarValue = Int(PcutTr(1) / PcutTr(0) * 100)
                Me.XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                Me.XtraProgressBar1.BarPerformStep(False)
            End If
        Next


        ' The truncate runs on the same connection just before the copy. If WriteToServer fails,
        ' Tmp_TimeAudit is left empty rather than holding the old rows.
        Using tmpTimeAudit_Connection As New SqlConnection(sqlcon)
        tmpTimeAudit_Connection.Open()
        Dim cmd_TmpTimeAudit As New SqlCommand("truncate table  Tmp_TimeAudit", tmpTimeAudit_Connection)
        cmd_TmpTimeAudit.ExecuteNonQuery()
        Dim bulkCopy__TmpTimeAudit As New SqlBulkCopy(tmpTimeAudit_Connection)
        ' Rows go to the server in batches of 1000. NotifyAfter only affects a SqlRowsCopied
        ' handler, and none is attached here.
        bulkCopy__TmpTimeAudit.BatchSize = 1000
        bulkCopy__TmpTimeAudit.NotifyAfter = 10000
        bulkCopy__TmpTimeAudit.DestinationTableName = "Tmp_TimeAudit"

        ' Mapping is by column name, so DateInOut lands in Time_ and DateI in Date_. PersonCardID,
        ' loaded into Navigation, is not part of the buffer and is not copied.
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("PersonID", "PersonID")
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("DateInOut", "Time_")
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("Shift", "Shift")
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("ShiftInout", "ShiftInout")


        bulkCopy__TmpTimeAudit.ColumnMappings.Add("DateI", "Date_")

        bulkCopy__TmpTimeAudit.ColumnMappings.Add("T1", "T1")
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("T2", "T2")
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("T3", "T3")
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("T4", "T4")
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("T5", "T5")
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("T6", "T6")

        bulkCopy__TmpTimeAudit.WriteToServer(dtb_Template)
        bulkCopy__TmpTimeAudit.Close()
        tmpTimeAudit_Connection.Close()
        End Using
        ' Hides the two panels made visible before the person loop.
        Me.xgp1.Visible() = False
        Me.xgp2.Visible() = False
    End Sub
#End Region
#Region "TmpTimeoutAudit"
    ''' <summary>
    ''' Second customer variant with the same steps and output as TmpTimeoutAuditvalvizo. Keep the
    ''' two in step.
    ''' </summary>
    Public Sub TmpTimeoutAuditmiravo()

        ' Same choice as the first method between the two LoginTime filters, driven by CheckBox10.
        Dim Wh As String
        If CheckBox10.Checked = True Then
            Wh = LoginTime.L_Wh_NoResig
        Else
            Wh = LoginTime.L_Wh
        End If
        Dim Ttypeday(2) As Integer
        Dim TtypeOTAll(3) As Integer

        Dim PcutTr(2) As Long
        Dim AEmpType As String

        AEmpType = _Wh()
        AEmpType = AEmpType + empType()

        ' Ignores the failure when "Navigation" has not been created yet in ds_Table.
        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "Select  PNT_Person.Personid ,PNT_Person.PersonCardID  " & LoginTime.sqlForm & Wh & "  " & AEmpType

        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        PcutTr(1) = 0
        PcutTr(2) = 0
        ' The row count becomes the denominator of the progress percentage. An empty result skips
        ' the loop and leads straight to the truncate, leaving Tmp_TimeAudit empty.
        PcutTr(0) = ds_Table.Tables("Navigation").Rows.Count
        Me.XtraProgressBar1.BarValue = 0


        Me.xgp1.Visible() = True
        Me.xgp2.Visible() = True


        Dim dtb_Template As New DataTable

        Dim Incld(10) As DateTime
        Dim lncldCut(10) As String


        dtb_Template.Columns.Add("PersonID", GetType(Double))
        dtb_Template.Columns.Add("DateInOut", GetType(Date))
        dtb_Template.Columns.Add("DateI", GetType(Date))
        dtb_Template.Columns.Add("Shift", GetType(String))

        dtb_Template.Columns.Add("ShiftInout", GetType(String))


        dtb_Template.Columns.Add("T1", GetType(String))
        dtb_Template.Columns.Add("T2", GetType(String))
        dtb_Template.Columns.Add("T3", GetType(String))
        dtb_Template.Columns.Add("T4", GetType(String))
        dtb_Template.Columns.Add("T5", GetType(String))
        dtb_Template.Columns.Add("T6", GetType(String))


        ' This composite key is what drops extra rows for the same person and WorkDay when they
        ' are added below.
        dtb_Template.PrimaryKey = New DataColumn() {dtb_Template.Columns("PersonID"), dtb_Template.Columns("DateInOut")}

        For Each dr_Navi As DataRow In ds_Table.Tables("Navigation").Rows

            Try
                ' Clears the previous person's rows so that "N1" only ever holds one person's
                ' days.
                ds_Table.Tables("N1").Clear()
            Catch ex As Exception

            End Try
            sqlStr = " SELECT  TAM_TimeDay.TypeOT ,  TAM_TimeDay.STin, TAM_TimeDay.STout, " _
                  & "TAM_TimeDay.WorkDay, TAM_TimeDay.No_ofShift, TAM_TimeDay.ShiftCode, " _
                                & "TAM_TimeDay.Machine_In,  TAM_TimeDay.Machine_Out, " _
                  & "TAM_TimeDay.Machine_OutBreak, TAM_TimeDay.Machine_inBreak, " _
                        & "TAM_TimeDay.TypeOT, TAM_TimeDay_tmp.MemoTimeOT" _
                  & " FROM         TAM_TimeDay LEFT OUTER JOIN   TAM_TimeDay_tmp" _
                  & " ON TAM_TimeDay.PersonID = TAM_TimeDay_tmp.PersonID AND " _
                                & "TAM_TimeDay.WorkDay = TAM_TimeDay_tmp.WorkDay AND  " _
                  & "   TAM_TimeDay.No_ofShift = TAM_TimeDay_tmp.No_ofShift " _
                  & " Where   TAM_TimeDay.PersonID  =" & dr_Navi("personid") _
                  & " and   TAM_TimeDay.WorkDay   >= '" & M_Num.ConvertDate(ccb1.Value) _
                  & "' AND   TAM_TimeDay.WorkDay   <=  '" & M_Num.ConvertDate(ccb2.Value) & "'   "

            da_Table.GetDataset(ds_Table, sqlStr, "N1", False)

            For Each dr_Personid As DataRow In ds_Table.Tables("N1").Rows
                For Irow As Integer = 1 To 6
                    Incld(Irow) = Nothing
                Next

                Try
                    ' A DBNull Machine_OutBreak fails the string comparison and ends in the Catch
                    ' with an empty first slot.
                    If dr_Personid("Machine_OutBreak") <> "" Then
                        Incld(1) = dr_Personid("Machine_In")
                        lncldCut(1) = Format(Incld(1), "HH:mm") + ""
                    Else
                        lncldCut(1) = ""
                    End If
                Catch ex As Exception
                    lncldCut(1) = ""
                End Try

                Try
                    If dr_Personid("Machine_inBreak") <> "" Then
                        Incld(2) = dr_Personid("Machine_Out")
                        lncldCut(2) = Format(Incld(2), "HH:mm") + ""
                    Else
                        lncldCut(2) = ""
                    End If
                Catch ex As Exception
                    lncldCut(2) = ""
                End Try


                ' Shifting the second punch forward ensures that T2 is never filled while T1 is
                ' empty.
                If lncldCut(1) = "" Then
                    lncldCut(1) = lncldCut(2)
                    lncldCut(2) = ""
                End If

                Dim dr_NewtmpTimeAudit As DataRow = dtb_Template.NewRow

                dr_NewtmpTimeAudit("PersonID") = dr_Navi("PersonID")
                dr_NewtmpTimeAudit("DateInOut") = dr_Personid("WorkDay")
                dr_NewtmpTimeAudit("Shift") = dr_Personid("ShiftCode") & ""
                dr_NewtmpTimeAudit("DateI") = dr_NewtmpTimeAudit("DateInOut").Date
                dr_NewtmpTimeAudit("T1") = lncldCut(1) & ""
                dr_NewtmpTimeAudit("T2") = lncldCut(2) & ""
                dr_NewtmpTimeAudit("T3") = lncldCut(3) & ""
                dr_NewtmpTimeAudit("T4") = lncldCut(4) & ""
                dr_NewtmpTimeAudit("T5") = lncldCut(5) & ""
                dr_NewtmpTimeAudit("T6") = lncldCut(6) & ""

                dr_NewtmpTimeAudit("ShiftInout") = "[" & dr_Personid("STin") & "-" & _
                    dr_Personid("STOut") & "]"
                ' Non-"N" days lose their shift code and punch text and carry only the fixed label
                ' in ShiftInout.
                If dr_Personid("TypeOT") <> "N" Then
                    dr_NewtmpTimeAudit("Shift") = ""
                    dr_NewtmpTimeAudit("T1") = ""
                    dr_NewtmpTimeAudit("T2") = ""
                    dr_NewtmpTimeAudit("T3") = ""
                    dr_NewtmpTimeAudit("T4") = ""
                    dr_NewtmpTimeAudit("T5") = ""
                    dr_NewtmpTimeAudit("T6") = ""
                    dr_NewtmpTimeAudit("ShiftInout") = "วันหยุด"

                End If
                ' Rows that clash on the key are discarded without any message.
                Try
                    dtb_Template.Rows.Add(dr_NewtmpTimeAudit)
                Catch ex As Exception

                End Try
            Next
            PcutTr(1) = PcutTr(1) + 1
            Application.DoEvents()

            ' Updates only every 15th person. With 45 persons, the 15th sets the bar to Int(15 /
            ' 45 * 100) = 33.
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax And PcutTr(1) Mod 15 = 0 Then
                Me.XtraProgressBar1.BarValue = Int(PcutTr(1) / PcutTr(0) * 100)
                Me.XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                Me.XtraProgressBar1.BarPerformStep(False)
            End If
        Next


        ' Replaces the whole staging table: truncate first, then write every buffered row through
        ' SqlBulkCopy.
        Using tmpTimeAudit_Connection As New SqlConnection(sqlcon)
        tmpTimeAudit_Connection.Open()
        Dim cmd_TmpTimeAudit As New SqlCommand("truncate table  Tmp_TimeAudit", tmpTimeAudit_Connection)
        cmd_TmpTimeAudit.ExecuteNonQuery()
        Dim bulkCopy__TmpTimeAudit As New SqlBulkCopy(tmpTimeAudit_Connection)
        bulkCopy__TmpTimeAudit.BatchSize = 1000
        bulkCopy__TmpTimeAudit.NotifyAfter = 10000
        bulkCopy__TmpTimeAudit.DestinationTableName = "Tmp_TimeAudit"

        bulkCopy__TmpTimeAudit.ColumnMappings.Add("PersonID", "PersonID")
        ' DateInOut keeps its time part in Time_, while DateI carries the date-only value into
        ' Date_.
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("DateInOut", "Time_")
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("Shift", "Shift")
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("ShiftInout", "ShiftInout")


        bulkCopy__TmpTimeAudit.ColumnMappings.Add("DateI", "Date_")

        bulkCopy__TmpTimeAudit.ColumnMappings.Add("T1", "T1")
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("T2", "T2")
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("T3", "T3")
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("T4", "T4")
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("T5", "T5")
        bulkCopy__TmpTimeAudit.ColumnMappings.Add("T6", "T6")

        bulkCopy__TmpTimeAudit.WriteToServer(dtb_Template)
        bulkCopy__TmpTimeAudit.Close()
        tmpTimeAudit_Connection.Close()
        End Using
        ' Hides the progress panels once the copy has finished.
        Me.xgp1.Visible() = False
        Me.xgp2.Visible() = False
    End Sub
#End Region

End Class
