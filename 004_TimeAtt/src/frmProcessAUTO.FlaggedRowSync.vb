' Copies time-attendance changes flagged with SyncStatus 'A' or 'E' from the database named in
' TextBox3 into the destination, then clears those flags at the source. Autoload_TaNa first checks
' the connection. It loads every flagged row of six tables through dtConn and replays each row as
' an insert or update through connExecute and da_Table. Each row that goes through without an
' exception is collected in a per-table list. Those lists then drive one flag-reset transaction
' per table through adotest, which uses the same connection string as the reads. A second pass
' copies flagged people from PNT_TmpEss, with their time, pay and detail rows, under a newly
' assigned person ID, and SqlNumber formats every number spliced into SQL text.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmProcessAUTO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only while CheckBox1 is ticked, and ListBox1 is its only report of progress and
    ''' failure. Per-row work and each reset sit in their own Try blocks. The loads of the flagged
    ''' tables and the person lookup in the last pass do not, so an exception there propagates to
    ''' the caller.
    ''' </summary>
    Public Sub Autoload_TaNa()
        Dim mm(2) As Long
        mm(0) = 0 : mm(1) = 0 : mm(2) = 0
        XtraProgressBar1.BarValue = 0
        If CheckBox1.Checked = False Then Exit Sub
        Dim Sqlcon1 As SqlConnection
        ' Opening and closing a throwaway connection only tests that the TextBox3 connection
        ' string can be reached. On failure the method stops before any table is read, so nothing
        ' is written and no flag is touched.
        Try
            Sqlcon1 = New SqlConnection(TextBox3.Text)
            Sqlcon1.Open()
            Sqlcon1.Close()
            ListBox1.Items.Add("Connection Success")
        Catch ex As Exception
            ListBox1.Items.Add("Connect Fail")
            Exit Sub
        End Try

        Dim dtConn As Mydata
        ' dtConn is built on the TextBox3 connection string. Every flagged-row load and every read
        ' of a person's source data goes through it, while writes and existence checks go through
        ' connExecute and da_Table.
        dtConn = New Mydata(adoConn, "", TextBox3.Text)
        Dim MyTable As DataRow

        Dim Ads1 As New DataSet
        ' Ads1 is new here, so Tables returns Nothing and Rows.Clear throws; the empty Catch
        ' swallows that. The same guard before later reloads empties a table that an earlier step
        ' already filled, so old rows are not mixed with new ones.
        Try : Ads1.Tables("TAP_LeaveForm").Rows.Clear() : Catch ex As Exception : End Try
        Dim Myrec As Integer
        ' okLeave keeps only ID_LeaveForm values because its reset keys on that one column. The
        ' other lists keep whole rows because their resets read one or two key columns from each
        ' row.
        Dim okLeave As New List(Of Object)
        Dim okOT, okWork, okDT, okInOut As New List(Of DataRow)

        ' All six source tables are read before any write. The flag resets further down clear only
        ' the A/E rows handled here without an error, except in TAP_Logfile.
        sqlStr = "  SELECT  * From  TAP_LeaveForm  Where  SyncStatus='A' or SyncStatus='E' "
        dtConn.GetDataset(Ads1, sqlStr, "TAP_LeaveForm", False)
        ListBox1.Items.Add("Load TAP_LeaveForm Success   Data =" & Ads1.Tables("TAP_LeaveForm").Rows.Count)

        Try : Ads1.Tables("TAP_OTNormal").Rows.Clear() : Catch ex As Exception : End Try
        sqlStr = "  SELECT  * From TAP_OTNormal   Where  SyncStatus='A' or SyncStatus='E' "
        dtConn.GetDataset(Ads1, sqlStr, "TAP_OTNormal", False)
        ListBox1.Items.Add("Load TAP_OTNormal Success Data =" & Ads1.Tables("TAP_OTNormal").Rows.Count)
        '========================
        Try : Ads1.Tables("TAM_Work").Rows.Clear() : Catch ex As Exception : End Try
        sqlStr = "  SELECT  * From TAM_Work   Where  SyncStatus='A' or SyncStatus='E' "
        dtConn.GetDataset(Ads1, sqlStr, "TAM_Work", False)
        ListBox1.Items.Add("Load TAM_Work Success Data =" & Ads1.Tables("TAM_Work").Rows.Count)
        '========================
        Try : Ads1.Tables("TAP_Datatime").Rows.Clear() : Catch ex As Exception : End Try
        sqlStr = "  SELECT  * From TAP_Datatime   Where  SyncStatus='A' or SyncStatus='E' "
        dtConn.GetDataset(Ads1, sqlStr, "TAP_Datatime", False)
        ListBox1.Items.Add("Load TAP_Datatime Success Data =" & Ads1.Tables("TAP_Datatime").Rows.Count)
        '========================
        Try : Ads1.Tables("TAP_TimeINOut").Rows.Clear() : Catch ex As Exception : End Try
        sqlStr = "  SELECT  * From TAP_TimeINOut   Where  SyncStatus='A' or SyncStatus='E' "
        dtConn.GetDataset(Ads1, sqlStr, "TAP_TimeINOut", False)
        ListBox1.Items.Add("Load TAP_TimeINOut Success  Data =" & Ads1.Tables("TAP_TimeINOut").Rows.Count)
        '========================
        Try : Ads1.Tables("TAP_Logfile").Rows.Clear() : Catch ex As Exception : End Try
        ' TAP_Logfile is loaded with 'A' only, because its rows are only ever inserted, never
        ' updated.
        sqlStr = "  SELECT  * From TAP_Logfile   Where  SyncStatus='A'"
        dtConn.GetDataset(Ads1, sqlStr, "TAP_Logfile", False)
        ListBox1.Items.Add("Load TAP_Logfile Success  Data =" & Ads1.Tables("TAP_Logfile").Rows.Count)
        '========================
        ListBox1.Items.Add("+++++++++โอนข้อมุลลงฐาน ++++++++++  TAP_LeaveForm")
        ' Each leave row is handled in its own Try. An exception logs the status and ID and skips
        ' okLeave.Add, so the row keeps its flag and is picked up again on the next run.
        For Each MyTable In Ads1.Tables("TAP_LeaveForm").Rows
            Try
                '==================
                If MyTable("SyncStatus") & "" = "A" Then
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The source ID_LeaveForm is stored in the destination's Document_No column.
                    ' The 'E' branch below relies on this when it falls back to matching by
                    ' Document_No.
                    cmdsqlStr = " INSERT INTO TAP_LeaveForm(PersonID,Document_No,ID_Leave, Data_Save, Leave_Memo, Leave_type, Leave_DateS, Leave_DateE, Leave_DateTotal, Leave_TimeS, Leave_TimeE, Leave_TimeTotal, Type_Money, Approve, User_Approve,StatusDel ,Shift_Order,Doc_Sick )  VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                    cExecute.sqlStr = cmdsqlStr

                    cExecute.cmdConnection()
                    ' There is one type code per placeholder, in the same order as @p1 to @p18.
                    ' Adding or moving a column means changing the column list, this code list and
                    ' the parameter calls together.
                    cExecute.sqlParameter("NM;NV;NM;D;NT;I;D;D;I;NV;NV;NV;B;NV;NV;B;B;B")
                    cExecute.parameter("@p1", MyTable("PersonID"))
                    cExecute.parameter("@p2", MyTable("ID_LeaveForm"))
                    cExecute.parameter("@p3", MyTable("ID_Leave"))
                    cExecute.parameter("@p4", MyTable("Data_Save"))
                    cExecute.parameter("@p5", MyTable("Leave_Memo"))
                    cExecute.parameter("@p6", MyTable("Leave_type"))
                    cExecute.parameter("@p7", MyTable("Leave_DateS"))
                    cExecute.parameter("@p8", MyTable("Leave_DateE"))
                    cExecute.parameter("@p9", MyTable("Leave_DateTotal"))
                    cExecute.parameter("@p10", MyTable("Leave_TimeS"))
                    cExecute.parameter("@p11", MyTable("Leave_TimeE"))
                    cExecute.parameter("@p12", MyTable("Leave_TimeTotal"))
                    cExecute.parameter("@p13", MyTable("Type_Money"))
                    cExecute.parameter("@p14", MyTable("Approve"))
                    cExecute.parameter("@p15", MyTable("User_Approve"))
                    cExecute.parameter("@p16", MyTable("StatusDel"))
                    cExecute.parameter("@p17", MyTable("Shift_Order"))
                    cExecute.parameter("@p18", MyTable("Doc_Sick"))
                    ' Every single-row write in this method follows the same sequence:
                    ' BeginTransaction, sqlStr, cmdConnection, parameters, Transaction,
                    ' ExecuteNonQuery, Commit. Each row is committed on its own, so rows written
                    ' before a later failure stay written.
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                End If
                '==================
                If MyTable("SyncStatus") & "" = "E" Then
                    ' An 'E' row is matched first by ID_LeaveForm and then by a Document_No
                    ' holding the same value. Whichever key matches becomes the WHERE fragment
                    ' kept in cmdsqlStr.
                    Try : Ads1.Tables("CK_TAP_LeaveForm").Rows.Clear() : Catch ex As Exception : End Try
                    sqlStr = "  SELECT  * From  TAP_LeaveForm  Where  personid=" & SqlNumber(MyTable("PersonID")) & "  and  ID_LeaveForm = " & SqlNumber(MyTable("ID_LeaveForm"))
                    da_Table.GetDataset(Ads1, sqlStr, "CK_TAP_LeaveForm", False)
                    If Ads1.Tables("CK_TAP_LeaveForm").Rows.Count > 0 Then
                        cmdsqlStr = " ID_LeaveForm  = " & SqlNumber(MyTable("ID_LeaveForm"))
                    Else
                        Try : Ads1.Tables("CK_TAP_LeaveForm").Rows.Clear() : Catch ex As Exception : End Try
                        ' Single quotes in the key are doubled because the value is placed inside
                        ' a quoted SQL literal rather than passed as a parameter.
                        sqlStr = "  SELECT  * From  TAP_LeaveForm  Where  personid=" & SqlNumber(MyTable("PersonID")) & "  and  Document_No = '" & Replace(MyTable("ID_LeaveForm") & "", "'", "''") & "'"
                        da_Table.GetDataset(Ads1, sqlStr, "CK_TAP_LeaveForm", False)
                        If Ads1.Tables("CK_TAP_LeaveForm").Rows.Count > 0 Then
                            cmdsqlStr = " Document_No   = '" & Replace(MyTable("ID_LeaveForm") & "", "'", "''") & "'"
                        Else
                            ' With no match by either key the update is skipped. Execution still
                            ' reaches okLeave.Add after the label, so the row counts as handled
                            ' and its flag is cleared without any write.
                            GoTo ContinueTaNa
                        End If
                    End If
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' cmdsqlStr still holds the key fragment here; it is spliced in and then
                    ' replaced by the full statement. For PersonID 15 matched by ID_LeaveForm 207,
                    ' the tail reads "Where personid=15 and ID_LeaveForm = 207". Matched by
                    ' document number, it ends "and Document_No = '207'".
                    cmdsqlStr = " Update TAP_LeaveForm Set  ID_Leave=?, Data_Save=?, Leave_Memo=?, Leave_type=?, Leave_DateS=?, Leave_DateE=?, Leave_DateTotal=?, Leave_TimeS=?, Leave_TimeE=?, Leave_TimeTotal=?, Type_Money=?, Approve=?, User_Approve=?,StatusDel=? ,Shift_Order=?,Doc_Sick =?  Where personid=" & SqlNumber(MyTable("PersonID")) & "  and   " & cmdsqlStr
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()

                    ' These sixteen codes are the insert's codes without the first two, because
                    ' PersonID and the document key move into the WHERE clause instead of being
                    ' set.
                    cExecute.sqlParameter("NM;D;NT;I;D;D;I;NV;NV;NV;B;NV;NV;B;B;B")
                    cExecute.parameter("@p1", MyTable("ID_Leave"))
                    cExecute.parameter("@p2", MyTable("Data_Save"))
                    cExecute.parameter("@p3", MyTable("Leave_Memo"))
                    cExecute.parameter("@p4", MyTable("Leave_type"))
                    cExecute.parameter("@p5", MyTable("Leave_DateS"))
                    cExecute.parameter("@p6", MyTable("Leave_DateE"))
                    cExecute.parameter("@p7", MyTable("Leave_DateTotal"))
                    cExecute.parameter("@p8", MyTable("Leave_TimeS"))
                    cExecute.parameter("@p9", MyTable("Leave_TimeE"))
                    cExecute.parameter("@p10", MyTable("Leave_TimeTotal"))
                    cExecute.parameter("@p11", MyTable("Type_Money"))
                    cExecute.parameter("@p12", MyTable("Approve"))
                    cExecute.parameter("@p13", MyTable("User_Approve"))
                    cExecute.parameter("@p14", MyTable("StatusDel"))

                    cExecute.parameter("@p15", MyTable("Shift_Order"))
                    cExecute.parameter("@p16", MyTable("Doc_Sick"))
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                End If
ContinueTaNa:
                okLeave.Add(MyTable("ID_LeaveForm"))

            Catch ex As Exception
                ListBox1.Items.Add("Error TAP_LeaveForm=" & MyTable("SyncStatus") & "   ---  " & MyTable("ID_LeaveForm"))
            End Try

        Next
        '========================
        ListBox1.Items.Add("+++++++++โอนข้อมุลลงฐาน ++++++++++  TAP_Datatime")
        Dim bbc As Boolean
        For Each MyTable In Ads1.Tables("TAP_Datatime").Rows
            Try
                ' Only the shift template is carried over, and only for 'E' rows with a non-empty
                ' ID_Shifttemplate. 'A' rows and rows with no template write nothing, yet they
                ' still reach okDT.Add, so their flags are cleared.
                If MyTable("ID_Shifttemplate") & "" <> "" Then
                    bbc = MyTable("SyncStatus") & "" = "E"
                    If bbc Then

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The update changes every destination TAP_Datatime row of the person. Val
                        ' turns the template text into a number: "12" gives 12, and text with no
                        ' leading digits gives 0.
                        cmdsqlStr = " Update TAP_Datatime Set  ID_Shifttemplate= " & Val(MyTable("ID_Shifttemplate") & "") & " Where personid=" & SqlNumber(MyTable("PersonID"))
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    End If
                End If
                okDT.Add(MyTable)
            Catch ex As Exception
                ListBox1.Items.Add("Error TAP_Datatime=" & MyTable("SyncStatus") & "   ---  " & MyTable("PersonID") & " - " & cmdsqlStr)
            End Try
        Next
        '========================
        ListBox1.Items.Add("+++++++++โอนข้อมุลลงฐาน ++++++++++  TAM_Work")
        ' SyncStatus is not consulted here. Each flagged month row is inserted when the
        ' destination has no row for the same Work_Year, work_Month and PersonID, and overwritten
        ' otherwise.
        For Each MyTable In Ads1.Tables("TAM_Work").Rows
            Try

                Try : Ads1.Tables("CK_TAM_Work").Rows.Clear() : Catch ex As Exception : End Try
                ' Year, month and person act as the key. If two source rows share that key in one
                ' run, the first is inserted and the second overwrites it, so the later row's
                ' values remain.
                sqlStr = "  SELECT  * From  TAM_Work   Where  Work_Year=" & SqlNumber(MyTable("Work_Year")) & " and work_Month=" & SqlNumber(MyTable("work_Month")) & " and  PersonID=" & SqlNumber(MyTable("PersonID"))
                da_Table.GetDataset(Ads1, sqlStr, "CK_TAM_Work", False)

                bbc = Ads1.Tables("CK_TAM_Work").Rows.Count <= 0
                If bbc Then


                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Year, month and person are spliced as text through SqlNumber. The remaining
                    ' placeholders are five groups of 31 day columns, in the order DS, DB, CKH,
                    ' CKOTDS, CKOTDB.
                    cmdsqlStr = " INSERT INTO TAM_Work( Work_Year, work_Month, PersonID, DS1, DS2, DS3, DS4, DS5, DS6, DS7, DS8, DS9, DS10, DS11, DS12, DS13, DS14, DS15, DS16, DS17, DS18, DS19, DS20, DS21, DS22, DS23, DS24,DS25, DS26, DS27, DS28, DS29, DS30, DS31  ,DB1, DB2,DB3,DB4, DB5, DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20, DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31  ,  CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20,  CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, CKH31   , CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10, CKOTDS11, CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15, CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20, CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30, CKOTDS31 , CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, CKOTDB8, CKOTDB9, CKOTDB10, CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15, CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20, CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30, CKOTDB31) VALUES(" & SqlNumber(MyTable("Work_Year")) & "," & SqlNumber(MyTable("work_Month")) & "," & SqlNumber(MyTable("PersonID")) & ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")
                    ' Parameter numbers are offset by 31 per group. For day 5 the loop fills @p5
                    ' with DS5, @p36 with DB5, @p67 with CKH5, @p98 with CKOTDS5 and @p129 with
                    ' CKOTDB5, and day 31 ends at @p155. DS and DB text is trimmed, and a DBNull
                    ' becomes an empty string.
                    For Myrec = 1 To 31
                        cExecute.parameter("@p" & Myrec, Trim(MyTable("DS" & Myrec) & ""))
                        cExecute.parameter("@p" & Myrec + 31, Trim(MyTable("DB" & Myrec) & ""))
                        cExecute.parameter("@p" & Myrec + 62, MyTable("CKH" & Myrec))

                        ' The two overtime check groups get their type code directly here rather
                        ' than from the code list set above.
                        cExecute.sqlParameter_Value("@p" & Myrec + 93, "B", MyTable("CKOTDS" & Myrec))
                        cExecute.sqlParameter_Value("@p" & Myrec + 124, "B", MyTable("CKOTDB" & Myrec))
                    Next
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Else

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The update sets the same columns in the same group order as the insert, so
                    ' the loop below numbers its parameters identically. The year, month and
                    ' person key stays in the WHERE clause.
                    cmdsqlStr = " Update TAM_Work set DS1=?, DS2=?, DS3=?, DS4=?, DS5=?, DS6=?, DS7=?, DS8=?, DS9=?, DS10=?, DS11=?, DS12=?, DS13=?, DS14=?, DS15=?, DS16=?, DS17=?, DS18=?, DS19=?, DS20=?, DS21=?, DS22=?, DS23=?, DS24=?,DS25=?, DS26=?, DS27=?, DS28=?, DS29=?, DS30=?, DS31=?  ,DB1=?, DB2=?,DB3=?,DB4=?, DB5=?, DB6=?, DB7=?, DB8=?, DB9=?, DB10=?, DB11=?, DB12=?, DB13=?, DB14=?, DB15=?, DB16=?, DB17=?, DB18=?, DB19=?, DB20=?, DB21=?, DB22=?, DB23=?, DB24=?, DB25=?, DB26=?, DB27=?, DB28=?, DB29=?, DB30=?, DB31=? ,CKH1=?, CKH2=?, CKH3=?, CKH4=?, CKH5=?, CKH6=?, CKH7=?, CKH8=?, CKH9=?, CKH10=?, CKH11=?, CKH12=?, CKH13=?, CKH14=?, CKH15=?, CKH16=?, CKH17=?, CKH18=?, CKH19=?, CKH20=?,  CKH21=?, CKH22=?, CKH23=?, CKH24=?, CKH25=?, CKH26=?, CKH27=?, CKH28=?, CKH29=?, CKH30=?, CKH31=?    ,CKOTDS1=?, CKOTDS2=?, CKOTDS3=?, CKOTDS4=?, CKOTDS5=?, CKOTDS6=?, CKOTDS7=?, CKOTDS8=?, CKOTDS9=?, CKOTDS10=?, CKOTDS11=?, CKOTDS12=?, CKOTDS13=?, CKOTDS14=?, CKOTDS15=?, CKOTDS16=?, CKOTDS17=?, CKOTDS18=?, CKOTDS19=?, CKOTDS20=?, CKOTDS21=?, CKOTDS22=?, CKOTDS23=?, CKOTDS24=?, CKOTDS25=?  ,CKOTDS26=?, CKOTDS27=?, CKOTDS28=?, CKOTDS29=?, CKOTDS30=?, CKOTDS31=?  ,CKOTDB1=?, CKOTDB2=?, CKOTDB3=?, CKOTDB4=?, CKOTDB5=?, CKOTDB6=?, CKOTDB7=?, CKOTDB8=?, CKOTDB9=?, CKOTDB10=?, CKOTDB11=?, CKOTDB12=?, CKOTDB13=?, CKOTDB14=?, CKOTDB15=?, CKOTDB16=?, CKOTDB17=?, CKOTDB18=?, CKOTDB19=?, CKOTDB20=?, CKOTDB21=?, CKOTDB22=?, CKOTDB23=?, CKOTDB24=?, CKOTDB25=?  ,CKOTDB26=?, CKOTDB27=?, CKOTDB28=?, CKOTDB29=?, CKOTDB30=?, CKOTDB31=?  Where  Work_Year=" & SqlNumber(MyTable("Work_Year")) & " and work_Month=" & SqlNumber(MyTable("work_Month")) & " and PersonID=" & SqlNumber(MyTable("PersonID"))
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()

                    cExecute.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")
                    For Myrec = 1 To 31
                        cExecute.parameter("@p" & Myrec, Trim(MyTable("DS" & Myrec) & ""))
                        cExecute.parameter("@p" & Myrec + 31, Trim(MyTable("DB" & Myrec) & ""))
                        cExecute.parameter("@p" & Myrec + 62, MyTable("CKH" & Myrec))

                        cExecute.sqlParameter_Value("@p" & Myrec + 93, "B", MyTable("CKOTDS" & Myrec))
                        cExecute.sqlParameter_Value("@p" & Myrec + 124, "B", MyTable("CKOTDB" & Myrec))

                    Next
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                End If
                ' The whole row is kept so the reset can read id_work from it later.
                okWork.Add(MyTable)
            Catch ex As Exception
                ListBox1.Items.Add("Error TAM_Work=" & MyTable("SyncStatus") & "   ---  " & MyTable("PersonID") & " ปี " & MyTable("Work_Year") & " เดือน " & MyTable("work_Month"))

            End Try
        Next
        '=========================
        ListBox1.Items.Add("+++++++++โอนข้อมุลลงฐาน ++++++++++  TAP_OTNormal")
        For Each MyTable In Ads1.Tables("TAP_OTNormal").Rows
            Try
                ' An 'A' row is inserted without ID_OTNormal. An 'E' row updates the destination
                ' row found by PersonID, OT_Date and TypeOT, and the update leaves those three key
                ' columns unchanged.
                bbc = MyTable("SyncStatus") & "" = "A"
                If bbc Then

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " INSERT INTO TAP_OTNormal(PersonID,OT_Date,TypeOT,OT_TimeS,OT_TimeE,OT_TotalTime, TypeOTBreak,OT_Money, Approve, User_Approve, StatusDel,ID_JobOT,Type_OT,CK_ShiftOrder2, OT_comment ) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()

                    cExecute.sqlParameter_Value("@p1", "NM", MyTable("PersonID"))
                    cExecute.sqlParameter_Value("@p2", "D", MyTable("OT_Date"))
                    cExecute.sqlParameter_Value("@p3", "NV", MyTable("TypeOT"))
                    cExecute.sqlParameter_Value("@p4", "NV", MyTable("OT_TimeS"))
                    cExecute.sqlParameter_Value("@p5", "NV", MyTable("OT_TimeE"))
                    cExecute.sqlParameter_Value("@p6", "NV", MyTable("OT_TotalTime"))
                    cExecute.sqlParameter_Value("@p7", "NV", MyTable("TypeOTBreak"))
                    cExecute.sqlParameter_Value("@p8", "I", MyTable("OT_Money"))
                    cExecute.sqlParameter_Value("@p9", "NV", MyTable("Approve"))
                    cExecute.sqlParameter_Value("@p10", "NV", MyTable("User_Approve"))
                    cExecute.sqlParameter_Value("@p11", "B", MyTable("StatusDel"))
                    cExecute.sqlParameter_Value("@p12", "NM", MyTable("ID_JobOT"))
                    cExecute.sqlParameter_Value("@p13", "B", MyTable("Type_OT"))
                    cExecute.sqlParameter_Value("@p14", "NV", MyTable("CK_ShiftOrder2"))
                    cExecute.sqlParameter_Value("@p15", "NV", MyTable("OT_comment"))

                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                End If
                bbc = MyTable("SyncStatus") & "" = "E"
                If bbc Then

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' OT_Date passes through CDate before M_Num.ConvertDate, so a null or non-date
                    ' value throws into the Catch and the row keeps its flag. TypeOT has its
                    ' single quotes doubled before being quoted.
                    cmdsqlStr = " Update TAP_OTNormal SET OT_TimeS=? , OT_TimeE=? , OT_TotalTime=? , TypeOTBreak=? ,OT_Money=?, Approve=? , User_Approve=? , StatusDel=? , ID_JobOT=? , Type_OT=? ,CK_ShiftOrder2=?, OT_comment=?   Where   PersonID =" & SqlNumber(MyTable("PersonID")) & " and  OT_Date='" & M_Num.ConvertDate(CDate(MyTable("OT_Date"))) & "' and  TypeOT  ='" & Replace(MyTable("TypeOT") & "", "'", "''") & "'"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()


                    cExecute.sqlParameter_Value("@p1", "NV", MyTable("OT_TimeS"))
                    cExecute.sqlParameter_Value("@p2", "NV", MyTable("OT_TimeE"))
                    cExecute.sqlParameter_Value("@p3", "NV", MyTable("OT_TotalTime"))
                    cExecute.sqlParameter_Value("@p4", "NV", MyTable("TypeOTBreak"))
                    cExecute.sqlParameter_Value("@p5", "I", MyTable("OT_Money"))
                    cExecute.sqlParameter_Value("@p6", "NV", MyTable("Approve"))
                    cExecute.sqlParameter_Value("@p7", "NV", MyTable("User_Approve"))
                    cExecute.sqlParameter_Value("@p8", "B", MyTable("StatusDel"))
                    cExecute.sqlParameter_Value("@p9", "NM", MyTable("ID_JobOT"))
                    cExecute.sqlParameter_Value("@p10", "B", MyTable("Type_OT"))
                    cExecute.sqlParameter_Value("@p11", "NV", MyTable("CK_ShiftOrder2"))
                    cExecute.sqlParameter_Value("@p12", "NV", MyTable("OT_comment"))

                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                End If
                okOT.Add(MyTable)
            Catch ex As Exception
                ListBox1.Items.Add("Error TAP_OTNormal=" & MyTable("SyncStatus") & "   ---  " & MyTable("PersonID") & "  " & MyTable("OT_Date"))
            End Try
        Next
        '========================
        ListBox1.Items.Add("+++++++++โอนข้อมุลลงฐาน ++++++++++  TAP_TimeINOut")
        For Each MyTable In Ads1.Tables("TAP_TimeINOut").Rows
            Try
                ' Clock records follow the same pattern: 'A' rows are inserted and 'E' rows update
                ' the destination row keyed by ID_Card, DateInOut and DateI.
                bbc = MyTable("SyncStatus") & "" = "A"
                If bbc Then

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " INSERT INTO TAP_TimeInOut(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,UserChange,DateI) VALUES(?,?,?,?,?,?,?,?)"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter("NV;D;I;NV;NV;B;NV;D")
                    cExecute.parameter("@p1", MyTable("ID_Card"))
                    cExecute.parameter("@p2", MyTable("DateInOut"))
                    cExecute.parameter("@p3", MyTable("ID_SInOut"))
                    cExecute.parameter("@p4", MyTable("MachineNo"))
                    cExecute.parameter("@p5", MyTable("AddMemo"))
                    cExecute.parameter("@p6", MyTable("StatusDel"))
                    cExecute.parameter("@p7", MyTable("UserChange"))
                    cExecute.parameter("@p8", MyTable("DateI"))

                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                End If
                bbc = MyTable("SyncStatus") & "" = "E"
                If bbc Then

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' DateInOut is formatted with ConvertDateTime and DateI with ConvertDate. Both
                    ' are first forced through CDate, so a null date throws into the Catch and the
                    ' flag is kept.
                    cmdsqlStr = " Update TAP_TimeInOut Set  ID_SInOut=? ,MachineNo=?  ,AddMemo=? ,StatusDel=? ,UserChange=?   Where  ID_Card='" & Replace(MyTable("ID_Card") & "", "'", "''") & "' and DateInOut ='" & M_Num.ConvertDateTime(CDate(MyTable("DateInOut"))) & "' and DateI='" & M_Num.ConvertDate(CDate(MyTable("DateI"))) & "' "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@p1", "I", MyTable("ID_SInOut"))
                    cExecute.sqlParameter_Value("@p2", "NV", MyTable("MachineNo"))
                    cExecute.sqlParameter_Value("@p3", "NV", MyTable("AddMemo"))
                    cExecute.sqlParameter_Value("@p4", "B", MyTable("StatusDel"))
                    cExecute.sqlParameter_Value("@p5", "NV", MyTable("UserChange"))

                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                End If
                okInOut.Add(MyTable)
            Catch ex As Exception
                ListBox1.Items.Add("Error TAP_OTNormal=" & MyTable("SyncStatus") & "   ---  " & MyTable("ID_Card"))
            End Try
        Next
        '========================
        ListBox1.Items.Add("+++++++++โอนข้อมุลลงฐาน ++++++++++  TAP_Logfile")
        ' Log entries are only inserted, and no list of handled rows is kept. A failed insert is
        ' logged, but the final reset clears every 'A' log row anyway.
        For Each MyTable In Ads1.Tables("TAP_Logfile").Rows
            Try
                bbc = MyTable("SyncStatus") & "" = "A"
                If bbc Then

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " INSERT INTO TAP_Logfile(PersonCode, EditType, OldValue, NewValue, UserName, LUP) VALUES(?,?,?,?,?,?)"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter("NV;NV;NV;NV;NV;D")
                    cExecute.parameter("@p1", MyTable("PersonCode"))
                    cExecute.parameter("@p2", MyTable("EditType"))
                    cExecute.parameter("@p3", MyTable("OldValue"))
                    cExecute.parameter("@p4", MyTable("NewValue"))
                    cExecute.parameter("@p5", MyTable("UserName"))
                    cExecute.parameter("@p6", MyTable("LUP"))
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                End If
            Catch ex As Exception
                ListBox1.Items.Add("Error TAP_Logfile=" & MyTable("SyncStatus") & "   ---  " & MyTable("PersonCode"))
            End Try
        Next
        '------------------------------
        '========================================
        ListBox1.Items.Add("+++++++++อัพสถาณะการโอน ++++++++++ TAP_LeaveFrom")
        ' adotest is built on the TextBox3 connection string, the same one dtConn read from, so
        ' every reset below clears flags at the source. The one object serves each reset in turn,
        ' and each reset starts its own transaction.
        Dim adotest As New ConnExecuteOther("", TextBox3.Text)
        Try
            ' This reset clears only the A/E rows whose step above finished without an error.
            cmdsqlStr = " Update TAP_LeaveForm Set  SyncStatus=''  Where  (SyncStatus='A' or SyncStatus='E') and ID_LeaveForm=? "
            adotest.BeginTransaction()
            adotest.sqlStr = cmdsqlStr
            adotest.cmdConnection()
            adotest.Transaction()
            ' One command with one placeholder is reused. Each pass sets @p1 to the next ID and
            ' runs the command, all inside a single transaction. An exception on any ID skips the
            ' Commit for this table and logs its error line.
            For Each okID As Object In okLeave
                adotest.sqlParameter_Value("@p1", "NM", okID)
                adotest.ExecuteNonQuery()
            Next
            adotest.Commit()
        Catch ex As Exception
            ListBox1.Items.Add("+++++++++อัพสถาณะการโอน ++++++++++ TAP_LeaveFrom  Error")
        End Try

        ListBox1.Items.Add("+++++++++อัพสถาณะการโอน ++++++++++ TAP_OTNormal")
        Try
            ' Overtime rows are reset by ID_OTNormal, which comes only from the source rows, since
            ' the insert above never writes that column.
            cmdsqlStr = " Update TAP_OTNormal Set  SyncStatus=''  Where  (SyncStatus='A' or SyncStatus='E') and ID_OTNormal=? "
            adotest.BeginTransaction()
            adotest.sqlStr = cmdsqlStr
            adotest.cmdConnection()
            adotest.Transaction()
            For Each okRow As DataRow In okOT
                adotest.sqlParameter_Value("@p1", "NM", okRow("ID_OTNormal"))
                adotest.ExecuteNonQuery()
            Next
            adotest.Commit()
        Catch ex As Exception
            ListBox1.Items.Add("+++++++++อัพสถาณะการโอน ++++++++++ TAP_OTNormal  Error")
        End Try

        ListBox1.Items.Add("+++++++++อัพสถาณะการโอน ++++++++++ TAM_Work")
        Try
            ' Work rows are reset by id_work, read from each row kept in okWork.
            cmdsqlStr = " Update TAM_Work Set  SyncStatus=''  Where  (SyncStatus='A' or SyncStatus='E') and id_work=? "
            adotest.BeginTransaction()
            adotest.sqlStr = cmdsqlStr
            adotest.cmdConnection()
            adotest.Transaction()
            For Each okRow As DataRow In okWork
                adotest.sqlParameter_Value("@p1", "NM", okRow("id_work"))
                adotest.ExecuteNonQuery()
            Next
            adotest.Commit()
        Catch ex As Exception
            ListBox1.Items.Add("+++++++++อัพสถาณะการโอน ++++++++++ TAM_Work  Error")
        End Try

        ListBox1.Items.Add("+++++++++อัพสถาณะการโอน ++++++++++ TAP_Datatime")
        Try
            ' PersonID is the only key, so this clears every A or E TAP_Datatime row of that
            ' person, including rows flagged after the earlier load. A person listed twice in okDT
            ' is simply updated twice.
            cmdsqlStr = " Update TAP_Datatime  Set  SyncStatus=''  Where  (SyncStatus='A' or SyncStatus='E') and PersonID=? "
            adotest.BeginTransaction()
            adotest.sqlStr = cmdsqlStr
            adotest.cmdConnection()
            adotest.Transaction()
            For Each okRow As DataRow In okDT
                adotest.sqlParameter_Value("@p1", "NM", okRow("PersonID"))
                adotest.ExecuteNonQuery()
            Next
            adotest.Commit()
        Catch ex As Exception
            ListBox1.Items.Add("+++++++++อัพสถาณะการโอน ++++++++++ TAP_Datatime Error")
        End Try

        ListBox1.Items.Add("+++++++++อัพสถาณะการโอน ++++++++++ TAP_TimeINOut")
        Try
            ' The reset is keyed by ID_Card and DateInOut, with DateInOut passed as a typed date.
            ' DateI, which the update above also matched on, is not part of this key.
            cmdsqlStr = " Update TAP_TimeINOut  Set  SyncStatus=''  Where  (SyncStatus='A' or SyncStatus='E') and ID_Card=? and DateInOut=? "
            adotest.BeginTransaction()
            adotest.sqlStr = cmdsqlStr
            adotest.cmdConnection()
            adotest.Transaction()
            For Each okRow As DataRow In okInOut
                adotest.sqlParameter_Value("@p1", "NV", okRow("ID_Card"))
                adotest.sqlParameter_Value("@p2", "D", okRow("DateInOut"))
                adotest.ExecuteNonQuery()
            Next
            adotest.Commit()
        Catch ex As Exception
            ListBox1.Items.Add("+++++++++อัพสถาณะการโอน ++++++++++ TAP_TimeINOut Error")
        End Try

        '========================================
        Try : Ads1.Tables("PNT_TmpEss").Rows.Clear() : Catch ex As Exception : End Try
        ' Flagged people are read only after the six time tables have been written and reset, so
        ' nothing in this pass changes those flags.
        sqlStr = "  SELECT  * From  PNT_TmpEss  Where  SyncStatus='A'  "
        dtConn.GetDataset(Ads1, sqlStr, "PNT_TmpEss", False)
        ListBox1.Items.Add("Load PNT_TmpEss  Success   Data =" & Ads1.Tables("PNT_TmpEss").Rows.Count)
        '====================================
        Dim MaxtmpEss As Double
        Dim okEss As New List(Of Object)
        Dim MyRow As DataRow
        ListBox1.Items.Add("+++++++++โอนข้อมุลลงฐานประวัติ ++++++++++  ")
        ' For each flagged person, da_Table checks whether the destination already has that
        ' personid. The person is copied only when it does not; otherwise the row is just marked
        ' handled.
        For Each MyTable In Ads1.Tables("PNT_TmpEss").Rows
            Try : Ads1.Tables("CK_PNT_Person").Rows.Clear() : Catch ex As Exception : End Try
            ' This lookup sits outside the inner Try. An exception here leaves the method before
            ' the PNT_TmpEss and TAP_Logfile resets run.
            sqlStr = "  SELECT personid From PNT_Person  Where  personid=" & SqlNumber(MyTable("PersonID"))

            da_Table.GetDataset(Ads1, sqlStr, "CK_PNT_Person", False)
            ' Any failure in the person copy is logged and keeps the flag. Steps already written
            ' for that person stay in the destination.
            Try
                If Ads1.Tables("CK_PNT_Person").Rows.Count <= 0 Then
                    Try : Ads1.Tables("PNT_Person").Rows.Clear() : Catch ex As Exception : End Try
                    sqlStr = "  SELECT  * From PNT_Person  Where  personid=" & SqlNumber(MyTable("PersonID"))
                    dtConn.GetDataset(Ads1, sqlStr, "PNT_Person", False)

                    sqlStr = ""
                    ' P_ID and personid are dropped so the destination supplies new values for
                    ' them. The remaining column names are joined with commas into the SELECT list
                    ' used below.
                    Ads1.Tables("PNT_Person").Columns.Remove("P_ID")
                    Ads1.Tables("PNT_Person").Columns.Remove("personid")
                    For Each MyColumn As DataColumn In Ads1.Tables("PNT_Person").Columns
                        If sqlStr <> "" Then sqlStr = sqlStr & ","
                        sqlStr = sqlStr & MyColumn.ColumnName
                    Next
                    Try : Ads1.Tables("Cy_PNT_Person").Rows.Clear() : Catch ex As Exception : End Try
                    ' personid=0 is expected to match nothing, so the fill yields an empty table
                    ' with the same columns in the same order. LoadDataRow needs that order
                    ' because it places ItemArray values by position.
                    sqlStr = "SELECT  " & sqlStr & " From   PNT_Person  Where personid=0 "
                    da_Table.GetDataset(Ads1, sqlStr, "Cy_PNT_Person", False)
                    '-------------------------------------
                    If Ads1.Tables("Cy_PNT_Person").Columns.Contains("P_ID") Then Ads1.Tables("Cy_PNT_Person").Columns.Remove("P_ID")
                    For Each MyRow In Ads1.Tables("PNT_Person").Rows
                        ' LoadDataRow with False adds each new row in the Added state, so
                        ' UpdateNoTry sends it as an insert. Calling it after every row writes the
                        ' rows one at a time.
                        Ads1.Tables("Cy_PNT_Person").LoadDataRow(MyRow.ItemArray, False)
                        da_Table.UpdateNoTry(Ads1, "Cy_PNT_Person")
                    Next
                    '-------------------------------------------
                    Try : Ads1.Tables("Cy_PNT_Person").Rows.Clear() : Catch ex As Exception : End Try
                    ' The new person ID is taken as the largest personid in PNT_Person right after
                    ' the insert. This relies on the copied row having received the highest value
                    ' with no other insert in between. A DBNull result cannot be assigned to the
                    ' Double, so it throws into the Catch and the flag stays.
                    sqlStr = "SELECT   max (personID) as personID  From   PNT_Person "
                    da_Table.GetDataset(Ads1, sqlStr, "Cy_PNT_Person", False)
                    MaxtmpEss = Ads1.Tables("Cy_PNT_Person").Rows(0).Item("personID")

                    '==============================

                    Try : Ads1.Tables("TAP_DataTime").Rows.Clear() : Catch ex As Exception : End Try
                    sqlStr = "  SELECT  * From  TAP_DataTime Where  personid=" & SqlNumber(MyTable("PersonID"))
                    dtConn.GetDataset(Ads1, sqlStr, "TAP_DataTime", False)

                    sqlStr = ""
                    Ads1.Tables("TAP_DataTime").Columns.Remove("P_ID")
                    For Each MyColumn As DataColumn In Ads1.Tables("TAP_DataTime").Columns
                        If sqlStr <> "" Then sqlStr = sqlStr & ","
                        sqlStr = sqlStr & MyColumn.ColumnName
                    Next
                    Try : Ads1.Tables("Cy_TAP_DataTime").Rows.Clear() : Catch ex As Exception : End Try
                    sqlStr = "SELECT  " & sqlStr & " From  TAP_DataTime  Where personid=0 "
                    da_Table.GetDataset(Ads1, sqlStr, "Cy_TAP_DataTime", False)
                    '-------------------------------------
                    If Ads1.Tables("Cy_TAP_DataTime").Columns.Contains("P_ID") Then Ads1.Tables("Cy_TAP_DataTime").Columns.Remove("P_ID")
                    For Each MyRow In Ads1.Tables("TAP_DataTime").Rows
                        Ads1.Tables("Cy_TAP_DataTime").LoadDataRow(MyRow.ItemArray, False)
                        ' Each copied row is re-pointed to the new person ID before it is written.
                        ' The same three-step copy is repeated for PRT_DataPay and
                        ' PNT_PersonDetail.
                        Ads1.Tables("Cy_TAP_DataTime").Rows(Ads1.Tables("Cy_TAP_DataTime").Rows.Count - 1).Item("personid") = MaxtmpEss
                        da_Table.UpdateNoTry(Ads1, "Cy_TAP_DataTime")
                    Next

                    '=============================
                    Try : Ads1.Tables("PRT_DataPay").Rows.Clear() : Catch ex As Exception : End Try
                    sqlStr = "  SELECT  * From  PRT_DataPay Where  personid=" & SqlNumber(MyTable("PersonID"))
                    dtConn.GetDataset(Ads1, sqlStr, "PRT_DataPay", False)

                    sqlStr = ""
                    Ads1.Tables("PRT_DataPay").Columns.Remove("P_ID")
                    For Each MyColumn As DataColumn In Ads1.Tables("PRT_DataPay").Columns
                        If sqlStr <> "" Then sqlStr = sqlStr & ","
                        sqlStr = sqlStr & MyColumn.ColumnName
                    Next
                    Try : Ads1.Tables("Cy_PRT_DataPay").Rows.Clear() : Catch ex As Exception : End Try
                    sqlStr = "SELECT  " & sqlStr & " From  PRT_DataPay  Where personid=0 "
                    da_Table.GetDataset(Ads1, sqlStr, "Cy_PRT_DataPay", False)
                    '-------------------------------------
                    If Ads1.Tables("Cy_PRT_DataPay").Columns.Contains("P_ID") Then Ads1.Tables("Cy_PRT_DataPay").Columns.Remove("P_ID")
                    For Each MyRow In Ads1.Tables("PRT_DataPay").Rows
                        Ads1.Tables("Cy_PRT_DataPay").LoadDataRow(MyRow.ItemArray, False)
                        Ads1.Tables("Cy_PRT_DataPay").Rows(Ads1.Tables("Cy_PRT_DataPay").Rows.Count - 1).Item("personid") = MaxtmpEss
                        da_Table.UpdateNoTry(Ads1, "Cy_PRT_DataPay")
                    Next

                    '=============================
                    Try : Ads1.Tables("PNT_PersonDetail").Rows.Clear() : Catch ex As Exception : End Try
                    sqlStr = "  SELECT  * From  PNT_PersonDetail Where  personid=" & SqlNumber(MyTable("PersonID"))
                    dtConn.GetDataset(Ads1, sqlStr, "PNT_PersonDetail", False)

                    sqlStr = ""
                    Ads1.Tables("PNT_PersonDetail").Columns.Remove("P_ID")
                    For Each MyColumn As DataColumn In Ads1.Tables("PNT_PersonDetail").Columns
                        If sqlStr <> "" Then sqlStr = sqlStr & ","
                        sqlStr = sqlStr & MyColumn.ColumnName
                    Next
                    Try : Ads1.Tables("Cy_PNT_PersonDetail").Rows.Clear() : Catch ex As Exception : End Try
                    sqlStr = "SELECT  " & sqlStr & " From  PNT_PersonDetail  Where personid=0 "
                    da_Table.GetDataset(Ads1, sqlStr, "Cy_PNT_PersonDetail", False)
                    '-------------------------------------
                    If Ads1.Tables("Cy_PNT_PersonDetail").Columns.Contains("P_ID") Then Ads1.Tables("Cy_PNT_PersonDetail").Columns.Remove("P_ID")
                    For Each MyRow In Ads1.Tables("PNT_PersonDetail").Rows
                        Ads1.Tables("Cy_PNT_PersonDetail").LoadDataRow(MyRow.ItemArray, False)
                        Ads1.Tables("Cy_PNT_PersonDetail").Rows(Ads1.Tables("Cy_PNT_PersonDetail").Rows.Count - 1).Item("personid") = MaxtmpEss
                        da_Table.UpdateNoTry(Ads1, "Cy_PNT_PersonDetail")
                    Next
                    '========================
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " INSERT INTO PNT_TmpEss( PersonID, ckTmp, AddUser, AddDate) VALUES(?,?,?,?)"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter("NM;B;NV;D")
                    cExecute.parameter("@p1", MaxtmpEss)
                    cExecute.parameter("@p2", MyTable("ckTmp"))
                    cExecute.parameter("@p3", MyTable("AddUser"))
                    cExecute.parameter("@p4", MyTable("AddDate"))
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                    ' ADM_UserPws gets a row for the new person with a fixed initial Pws value.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " INSERT INTO ADM_UserPws( PersonID, Pws) VALUES(?,?)"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter("NM;NV")
                    cExecute.parameter("@p1", MaxtmpEss)
                    cExecute.parameter("@p2", "0000")
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                End If
                ' The source PersonID, not the new one, is recorded, because the reset below
                ' matches rows in the source PNT_TmpEss.
                okEss.Add(MyTable("PersonID"))
            Catch ex As Exception
                ListBox1.Items.Add("Error PNT_TmpEss=" & MyTable("SyncStatus") & "   ---  " & MyTable("PersonID"))
            End Try
        Next
        ListBox1.Items.Add("+++++++++อัพสถาณะการโอน ++++++++++ PNT_TmpEss")
        Try
            ' This clears the 'A' rows in the source PNT_TmpEss for people copied or skipped because
            ' they already existed; people whose copy failed keep their flag.
            cmdsqlStr = " Update PNT_TmpEss  Set  SyncStatus=''  Where  SyncStatus='A' and PersonID=?"
            adotest.BeginTransaction()
            adotest.sqlStr = cmdsqlStr
            adotest.cmdConnection()
            adotest.Transaction()
            For Each okID As Object In okEss
                adotest.sqlParameter_Value("@p1", "NM", okID)
                adotest.ExecuteNonQuery()
            Next
            adotest.Commit()
        Catch ex As Exception
            ListBox1.Items.Add("+++++++++อัพสถาณะการโอน ++++++++++ PNT_TmpEss Error")
        End Try

        ListBox1.Items.Add("+++++++++อัพสถาณะการโอน ++++++++++ TAP_Logfile")
        Try
            ' Unlike the other resets, this one uses no key list. Every 'A' row in the source
            ' TAP_Logfile is cleared, including rows whose insert failed above and rows flagged
            ' after the load.
            cmdsqlStr = " Update TAP_Logfile  Set  SyncStatus=''  Where  SyncStatus='A'"
            adotest.BeginTransaction()
            adotest.sqlStr = cmdsqlStr
            adotest.cmdConnection()
            adotest.Transaction()
            adotest.ExecuteNonQuery()
            adotest.Commit()
        Catch ex As Exception
            ListBox1.Items.Add("+++++++++อัพสถาณะการโอน ++++++++++ TAP_Logfile Error")
        End Try

    End Sub

    ''' <summary>
    ''' Formats a number for direct splicing into SQL text using the invariant culture, so 1234.5
    ''' becomes "1234.5" even where the current culture writes a decimal comma. Nothing converts to
    ''' 0. DBNull throws InvalidCastException, and text that does not parse as a number under the
    ''' current culture throws FormatException.
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        Return Convert.ToDecimal(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
