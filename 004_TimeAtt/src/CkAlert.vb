' Checks the database for records still waiting for approval and either counts them or opens an
' approval window for them. The records are leave, normal and special overtime, time in/out
' corrections, holiday and shift changes, special requests and special income. Most checks build a
' fresh DataSet and pre-create a table with Boolean CkApp and CkNOApp columns. They then fill it
' through Mydata.GetDataset with a query built from LoginTime.sqlForm and LoginTime.L_Wh, and
' branch on ck_ShowWeb. With ck_ShowWeb False the Integer functions return the row count, and with
' True they hand the DataSet to a form and return 0, or show a no-data message when nothing is
' pending. The four functions taking wh also keep their last DataSet in the module's ds_Tabletmp
' fields, and every query is written into the shared sqlStr, so each call overwrites the previous
' statement.
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports TimeAtt.LeaveClass
Imports TimeAtt.OTClass
Imports TimeAtt.TimeInOutClass
Imports TimeAtt.OTSPClass
Module CkAlert
    ''' <summary>
    ''' Last DataSet from WelnoVioLeave. It is replaced only when wh is not empty and either the
    ''' count was requested or no rows were found; showing the window leaves it unchanged.
    ''' </summary>
    Public ds_TabletmpLeave As New DataSet
    ''' <summary>
    ''' Last DataSet from CkWEBOT, replaced under the same conditions as ds_TabletmpLeave.
    ''' </summary>
    Public ds_TabletmpOT As New DataSet
    ''' <summary>
    ''' Last DataSet from WelnoVioTimeInOut; its table is named OTwebSP, not after time in/out.
    ''' </summary>
    Public ds_TabletmpTimeinout As New DataSet
    ''' <summary>
    ''' Last DataSet from CkWEBOTSP, replaced under the same conditions as ds_TabletmpLeave.
    ''' </summary>
    Public ds_TabletmpOTSP As New DataSet
    ''' <summary>
    ''' Returns the number of pending, not-deleted leave forms when ck_ShowWeb is False, otherwise
    ''' opens frmckLeaveWEB with them and returns 0; 0 is also returned when nothing is pending.
    ''' xMain and ckTopMost are only passed on to the window.
    ''' </summary>
    Public Function WelnoVioLeave(ByVal ck_ShowWeb As Boolean, ByVal wh As String, ByVal xMain As Integer, ByVal ckTopMost As Boolean) As Integer
        Dim xNum As Integer = 0

        ' Each check creates its own Mydata and DataSet, so no rows carry over between calls
        ' except through the module ds_Tabletmp fields.
        Dim Data As New Mydata(adoConn, "", "")
        Dim ds_Table As New DataSet
        Try
            ds_Table.Tables("Leave").Clear()

        Catch ex As Exception
        End Try

        ' Before reading, leave forms with a null Shift_Order are set to 1 in their own
        ' transaction, so the rows the approver sees carry a shift order. Any failure is rolled
        ' back and otherwise ignored, and the read below still runs.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "update  TAP_LeaveForm  set  Shift_Order =1  Where Shift_Order  is  Null "

            ' The statement text must be in place before cmdConnection and Transaction are called,
            ' and Commit only follows a successful ExecuteNonQuery.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()


            cExecute.Transaction()

            cExecute.ExecuteNonQuery()


            cExecute.Commit()
        Catch ex As Exception

            cExecute.Rollback()


        End Try
        ' Close runs after the Try whether the update committed or was rolled back.
        cExecute.Close()
        Dim strWH_ckLeave As String = ""
        strWH_ckLeave = wh

        ' Lang "T" picks the Thai columns (Cmb1NameT to Cmb6NameT, InitialT, FnameT, LnameT); any
        ' other value picks the English ones. Both queries also inner-join TAP_DataTime for
        ' LeaveLevel, so a person without a TAP_DataTime row is left out.
        If Lang = "T" Then
            ' LoginTime.L_Wh followed by wh must form a WHERE clause that the trailing " and
            ' TAP_LeaveForm.StatusDel=0 ..." can extend. So wh is either empty or a fragment that
            ' fits between them, for example one starting with " and ".
            sqlStr = "SELECT  Cmb1NameT,Cmb2NameT,Cmb3NameT,Cmb4NameT,Cmb5NameT,Cmb6NameT,   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.PersonCode,TAP_LeaveForm.*,PNT_Person.TypeProcessSalary " & _
               ",TAP_DataTime.LeaveLevel  " & _
                 LoginTime.sqlForm & _
                 "  INNER JOIN TAP_LeaveForm ON PNT_Person.PersonID =  TAP_LeaveForm.PersonID" & _
                  "  INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID  " & LoginTime.L_Wh & strWH_ckLeave & _
                " and TAP_LeaveForm.StatusDel=0 and TAP_LeaveForm.Approve='P' Order by PNT_Person.PersonCode"
        Else
            sqlStr = "SELECT   Cmb1NameE, Cmb2NameE, Cmb3NameE, Cmb4NameE , Cmb5NameE , Cmb6NameE, PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NName,PNT_Person.PersonID,PNT_Person.PersonCode,TAP_LeaveForm.*,PNT_Person.TypeProcessSalary " & _
               ",TAP_DataTime.LeaveLevel   " & _
                 LoginTime.sqlForm & _
                             "  INNER JOIN TAP_LeaveForm ON PNT_Person.PersonID =  TAP_LeaveForm.PersonID" & _
             "  INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID  " & LoginTime.L_Wh & strWH_ckLeave & _
           " and TAP_LeaveForm.StatusDel=0 and TAP_LeaveForm.Approve='P' Order by PNT_Person.PersonCode"

        End If
        ' The fill target name Leave is the name the count, the cache and the window read back.
        Data.GetDataset(ds_Table, sqlStr, "Leave", False)
        ' Three outcomes: rows with ck_ShowWeb False return the count, rows with True open the
        ' window and return 0, and no rows return 0 with a message only when True.
        If ds_Table.Tables("Leave").Rows.Count > 0 Then
            If ck_ShowWeb = False Then
                xNum = ds_Table.Tables("Leave").Rows.Count
                ' With an empty wh the cache is not touched, so ds_TabletmpLeave keeps whatever an
                ' earlier filtered call stored.
                If wh <> "" Then
                    ds_TabletmpLeave = ds_Table
                End If
            Else
                ' Show is non-modal, so the function returns 0 at once while the window stays open
                ' holding its own reference to ds_Table.
                Dim windowLeave As New frmckLeaveWEB()
                windowLeave.ckxMain = xMain
                windowLeave.ds_Table = ds_Table
                windowLeave.TopMost = ckTopMost
                windowLeave.Show()
            End If
        Else
            ' Storing the empty result replaces any rows cached by an earlier filtered call, so
            ' the cache never shows leave that is no longer pending.
            If wh <> "" Then
                ds_TabletmpLeave = ds_Table
            End If
            If ck_ShowWeb = True Then
                MessageBox.Show(TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

        End If

        Return xNum
    End Function
    ''' <summary>
    ''' Pending overtime; it follows the same return rule as WelnoVioLeave.
    ''' </summary>
    Public Function CkWEBOT(ByVal ck_ShowWeb As Boolean, ByVal wh As String, ByVal xMain As Integer, ByVal ckTopMost As Boolean) As Integer

        Dim xNum As Integer = 0
        Dim Data As New Mydata(adoConn, "", "")
        Dim ds_Table As New DataSet
        Try
            ds_Table.Tables("OTweb").Clear()
        Catch ex As Exception
        End Try

        ' The table is built before the fill so CkApp, CkNOApp, CKOverTime and
        ' JALTELIX_Approve_PersonID exist with these types. The query's 0 literals fill CkApp
        ' and CkNOApp. CKOverTime is only set in the TypeProcess 30 loop below, otherwise it
        ' stays empty.
        Dim tOTweb As New DataTable
        Try
            tOTweb.TableName = "OTweb"
            tOTweb.Columns.Add(New DataColumn("CkApp", GetType(Boolean)))
            tOTweb.Columns.Add(New DataColumn("CkNOApp", GetType(Boolean)))

            tOTweb.Columns.Add(New DataColumn("CKOverTime", GetType(Boolean)))
            tOTweb.Columns.Add(New DataColumn("JALTELIX_Approve_PersonID", GetType(Decimal)))

            ds_Table.Tables.Add(tOTweb)
        Catch ex As Exception

        End Try

        ' Unlike the leave check, this query always uses the Thai name columns whatever Lang is,
        ' aliases the six Cmb columns as CM1 to CM6 and joins only TAP_OTNormal. The same L_Wh
        ' plus wh rule as in WelnoVioLeave applies.
        sqlStr = "SELECT  0 as CkApp,0 as CkNOApp , Cmb1NameT As CM1 ,Cmb2NameT As CM2,Cmb3NameT As CM3,Cmb4NameT As CM4,Cmb5NameT As CM5,Cmb6NameT As CM6,   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.PersonCode,TAP_OTNormal.*,PNT_Person.TypeProcessSalary " & _
           LoginTime.sqlForm & _
                   "  INNER JOIN TAP_OTNormal ON PNT_Person.PersonID =  TAP_OTNormal.PersonID  " & LoginTime.L_Wh & wh & _
                 " and TAP_OTNormal.StatusDel=0  and  TAP_OTNormal.Approve='P' Order by PNT_Person.PersonCode"

        ' Filling into OTweb merges the query columns into the pre-built table, so CkApp and
        ' CkNOApp keep their Boolean type.
        Data.GetDataset(ds_Table, sqlStr, "OTweb", False)
        If ds_Table.Tables("OTweb").Rows.Count > 0 Then
            Dim windowOT As New frmckOTWEB()
            windowOT.ckxMain = xMain

            If ck_ShowWeb = False Then
                xNum = ds_Table.Tables("OTweb").Rows.Count
                If wh <> "" Then
                    ds_TabletmpOT = ds_Table
                End If
            Else
                ' The flag loop runs only when LoginTime.TypeProcess is 30 and a window is to be
                ' shown. It marks rows whose Data_Save is at most 60 minutes before the overtime
                ' start, or at any time after it.
                If LoginTime.TypeProcess = 30 Then

                    For Each r As DataRow In ds_Table.Tables("OTweb").Rows
                        r("CKOverTime") = False
                        ' Concatenating with "" turns a DBNull Data_Save into an empty string, so
                        ' rows without a save time keep CKOverTime False.
                        If r("Data_Save") & "" <> "" Then
                            ' xn is the overtime start that M_Num.CDateTime builds from OT_Date
                            ' and OT_TimeS.
                            Dim xn As DateTime = M_Num.CDateTime(r("OT_Date"), r("OT_TimeS"))
                            ' DateDiff gives Data_Save minus the start in minutes. Example: with a
                            ' start of 18:00, a save at 17:30 gives -30, which is at least -60, so
                            ' the row is flagged. A save at 16:30 gives -90 and stays False, and a
                            ' save at 19:00 gives 60 and is flagged.
                            If DateDiff(DateInterval.Minute, xn, r("Data_Save")) >= -60 Then
                                r("CKOverTime") = True
                            End If
                        End If

                    Next


                End If
                ' The DataSet is handed over after the loop, so the window sees CKOverTime already
                ' computed.
                windowOT.ds_Table = ds_Table
                windowOT.TopMost = ckTopMost
                windowOT.Show()
            End If

        Else
            If wh <> "" Then
                ds_TabletmpOT = ds_Table
            End If
            If ck_ShowWeb = True Then
                MessageBox.Show(TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

        End If

        Return xNum
    End Function
    ''' <summary>
    ''' Pending special overtime from TAP_OTSpecial, with the same return and caching rules as
    ''' WelnoVioLeave. The cache is ds_TabletmpOTSP and the window is frm_ApproveOTSPWeb, shown
    ''' non-modally.
    ''' </summary>
    Public Function CkWEBOTSP(ByVal ck_ShowWeb As Boolean, ByVal wh As String, ByVal xMain As Integer, ByVal ckTopMost As Integer) As Integer

        Dim xNum As Integer = 0
        Dim Data As New Mydata(adoConn, "", "")
        Dim ds_Table As New DataSet
        Try
            ds_Table.Tables("OTwebSP").Clear()
        Catch ex As Exception
        End Try

        ' Only CkApp and CkNOApp are pre-typed; every other column takes its type from the query.
        Dim tOTweb As New DataTable
        Try
            tOTweb.TableName = "OTwebSP"
            tOTweb.Columns.Add(New DataColumn("CkApp", GetType(Boolean)))
            tOTweb.Columns.Add(New DataColumn("CkNOApp", GetType(Boolean)))

            ds_Table.Tables.Add(tOTweb)
        Catch ex As Exception

        End Try

        ' Thai name columns are used whatever Lang is, and the L_Wh plus wh rule from
        ' WelnoVioLeave applies.
        sqlStr = "SELECT  0 as CkApp,0 as CkNOApp , Cmb1NameT As CM1 ,Cmb2NameT As CM2,Cmb3NameT As CM3,Cmb4NameT As CM4,Cmb5NameT As CM5,Cmb6NameT As CM6,   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.PersonCode,TAP_OTSpecial.*,PNT_Person.TypeProcessSalary " & _
              LoginTime.sqlForm & _
                           "  INNER JOIN TAP_OTSpecial ON PNT_Person.PersonID =  TAP_OTSpecial.PersonID  " & LoginTime.L_Wh & wh & _
                        " and TAP_OTSpecial.StatusDel=0  and  TAP_OTSpecial.Approve='P' Order by PNT_Person.PersonCode"
        ' For the Syvirio_Dravovik_22 database case the query is replaced by one that also returns
        ' Note_Time, built as Timein, a dash and Timeout. If both are stored as text, 18:00 and
        ' 20:00 give 18:00-20:00. Joins, filters and order are otherwise identical.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = ENumTigerCaseForDatabase.Syvirio_Dravovik_22 Then

            sqlStr = "SELECT   TAP_OTSpecial.Timein + '-' + TAP_OTSpecial.Timeout  as Note_Time ,   0 as CkApp,0 as CkNOApp , Cmb1NameT As CM1 ,Cmb2NameT As CM2,Cmb3NameT As CM3,Cmb4NameT As CM4,Cmb5NameT As CM5,Cmb6NameT As CM6,   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.PersonCode,TAP_OTSpecial.*,PNT_Person.TypeProcessSalary " & _
                LoginTime.sqlForm & _
                             "  INNER JOIN TAP_OTSpecial ON PNT_Person.PersonID =  TAP_OTSpecial.PersonID  " & LoginTime.L_Wh & wh & _
                          " and TAP_OTSpecial.StatusDel=0  and  TAP_OTSpecial.Approve='P' Order by PNT_Person.PersonCode"
        End If


        ' The fill must target OTwebSP, the name given to the pre-built table, or the Boolean
        ' columns would not be merged with the query result.
        Data.GetDataset(ds_Table, sqlStr, "OTwebSP", False)
        If ds_Table.Tables("OTwebSP").Rows.Count > 0 Then
            If ck_ShowWeb = False Then
                xNum = ds_Table.Tables("OTwebSP").Rows.Count
                If wh <> "" Then
                    ds_TabletmpOTSP = ds_Table
                End If
            Else
                Dim windowOT As New frm_ApproveOTSPWeb()
                windowOT.ds_Table = ds_Table
                windowOT.ckxMain = xMain
                windowOT.TopMost = ckTopMost
                windowOT.Show()
            End If
        Else
            If wh <> "" Then
                ds_TabletmpOTSP = ds_Table
            End If
            If ck_ShowWeb = True Then
                MessageBox.Show(TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        End If

        Return xNum
    End Function
    ''' <summary>
    ''' Pending time in/out corrections from TAP_TimeInOut_Approve, with return and caching as in
    ''' WelnoVioLeave. The cache is ds_TabletmpTimeinout and the window is frmCkTimeInOutApprovel,
    ''' shown non-modally.
    ''' </summary>
    Public Function WelnoVioTimeInOut(ByVal ck_ShowWeb As Boolean, ByVal wh As String, ByVal xMain As Integer, ByVal ckTopMost As Boolean) As Integer

        Dim xNum As Integer = 0
        Dim Data As New Mydata(adoConn, "", "")
        Dim ds_Table As New DataSet

        ' The table name OTwebSP is used again by the fill and the row count below, so renaming it
        ' means changing all three places.
        Dim tOTweb As New DataTable
        Try
            tOTweb.TableName = "OTwebSP"
            tOTweb.Columns.Add(New DataColumn("CkApp", GetType(Boolean)))
            tOTweb.Columns.Add(New DataColumn("CkNOApp", GetType(Boolean)))

            ds_Table.Tables.Add(tOTweb)
        Catch ex As Exception

        End Try

        ' Rows are matched on the card ID (PersoncardID to id_card), not on PersonID. The left
        ' join to TAM_StatusInout keeps corrections whose ID_sInout has no status entry, with
        ' DetailE and DetailT null. Lang only changes the first group of Cmb columns.
        If Lang = "T" Then
            sqlStr = "SELECT  Cmb1NameT As CM1 ,Cmb2NameT As CM2,Cmb3NameT As CM3,Cmb4NameT As CM4,Cmb5NameT As CM5,Cmb6NameT As CM6, 0 as CkApp,0 as CkNOApp , TAM_StatusInout.DetailE,TAM_StatusInout.DetailT,Cmb1NameT As CM1 ,Cmb2NameT As CM2,Cmb3NameT As CM3,Cmb4NameT As CM4,Cmb5NameT As CM5,Cmb6NameT As CM6,   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.PersonCode,TAP_TimeInOut_Approve.*,PNT_Person.TypeProcessSalary " & _
             LoginTime.sqlForm & _
             " INNER JOIN TAP_TimeInOut_Approve ON PNT_Person.PersoncardID =  TAP_TimeInOut_Approve.id_card  Left join TAM_StatusInout with(nolock) on TAP_TimeInOut_Approve.ID_sInout = TAM_StatusInout.ID_sInout " & LoginTime.L_Wh & wh & _
             " and TAP_TimeInOut_Approve.StatusDel=0  and  TAP_TimeInOut_Approve.Approve='P' Order by PNT_Person.PersonCode"
        Else
            sqlStr = "SELECT  Cmb1NameE As CM1 ,Cmb2NameE As CM2,Cmb3NameE As CM3,Cmb4NameE As CM4,Cmb5NameE As CM5,Cmb6NameE As CM6 , 0 as CkApp,0 as CkNOApp , TAM_StatusInout.DetailE,TAM_StatusInout.DetailT,Cmb1NameT As CM1 ,Cmb2NameT As CM2,Cmb3NameT As CM3,Cmb4NameT As CM4,Cmb5NameT As CM5,Cmb6NameT As CM6,   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.PersonCode,TAP_TimeInOut_Approve.*,PNT_Person.TypeProcessSalary " & _
               LoginTime.sqlForm & _
               " INNER JOIN TAP_TimeInOut_Approve ON PNT_Person.PersoncardID =  TAP_TimeInOut_Approve.id_card  Left join TAM_StatusInout with(nolock) on TAP_TimeInOut_Approve.ID_sInout = TAM_StatusInout.ID_sInout " & LoginTime.L_Wh & wh & _
               " and TAP_TimeInOut_Approve.StatusDel=0  and  TAP_TimeInOut_Approve.Approve='P' Order by PNT_Person.PersonCode"
        End If
        ' As in the other checks, L_Wh plus wh must accept the trailing " and
        ' TAP_TimeInOut_Approve.StatusDel=0 ..." condition.
        Data.GetDataset(ds_Table, sqlStr, "OTwebSP", False)
        If ds_Table.Tables("OTwebSP").Rows.Count > 0 Then
            If ck_ShowWeb = False Then

                xNum = ds_Table.Tables("OTwebSP").Rows.Count
                If wh <> "" Then
                    ds_TabletmpTimeinout = ds_Table
                End If
            Else
                Dim windowOT As New frmCkTimeInOutApprovel()
                windowOT.ds_Table = ds_Table
                windowOT.ckxMain = xMain
                windowOT.TopMost = ckTopMost
                windowOT.Show()
            End If
        Else
            If wh <> "" Then
                ds_TabletmpTimeinout = ds_Table
            End If
            If ck_ShowWeb = True Then
                MessageBox.Show(TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

        End If

        Return xNum
    End Function
    ''' <summary>
    ''' Shows pending TAP_HolidayYear_Emp_Approve rows in frmCkHolidayYear_EmpWeb_Global as a modal
    ''' dialog. There is no count, no wh filter and no cache, and ck_ShowWeb only decides whether
    ''' the no-data message appears.
    ''' </summary>
    Public Sub WelnoVioCompensateHoliday_Global(ByVal ck_ShowWeb As Boolean)
        Dim Data As New Mydata(adoConn, "", "")
        Dim ds_Table As New DataSet
        Try
            ds_Table.Tables("OTwebSP").Clear()
        Catch ex As Exception
        End Try
        Dim tOTweb As New DataTable

        Try
            tOTweb.TableName = "OTwebSP"
            tOTweb.Columns.Add(New DataColumn("CkApp", GetType(Boolean)))
            tOTweb.Columns.Add(New DataColumn("CkNOApp", GetType(Boolean)))

            ds_Table.Tables.Add(tOTweb)
        Catch ex As Exception

        End Try
        ' No wh is appended, so only LoginTime.L_Wh limits the rows.
        sqlStr = "SELECT  0 as CkApp,0 as CkNOApp , Cmb1NameT As CM1 ,Cmb2NameT As CM2,Cmb3NameT As CM3,Cmb4NameT As CM4,Cmb5NameT As CM5,Cmb6NameT As CM6,   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.PersonCode,TAP_HolidayYear_Emp_Approve.*,PNT_Person.TypeProcessSalary " & _
               LoginTime.sqlForm & _
               "  INNER JOIN TAP_HolidayYear_Emp_Approve ON PNT_Person.PersonID = TAP_HolidayYear_Emp_Approve.PersonID " & LoginTime.L_Wh & _
             " and TAP_HolidayYear_Emp_Approve.StatusDel=0 and TAP_HolidayYear_Emp_Approve.Approve='P' Order by PNT_Person.PersonCode"
        Data.GetDataset(ds_Table, sqlStr, "OTwebSP", False)
        If ds_Table.Tables("OTwebSP").Rows.Count > 0 Then
            Dim xf As New frmCkHolidayYear_EmpWeb_Global()
            xf.ds_Table = ds_Table
            ' ShowDialog blocks the caller until the window closes, unlike the non-modal Show used
            ' by the leave, overtime and time in/out checks.
            xf.ShowDialog()

        Else
            If ck_ShowWeb = True Then
                MessageBox.Show(TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Shows pending TAP_ObmevikHoliday_Approve rows modally in frmCkChangeHolidayWeb_Global,
    ''' following the same rules as WelnoVioCompensateHoliday_Global.
    ''' </summary>
    Public Sub WelnoVioChangeHoliday_Global(ByVal ck_ShowWeb As Boolean)
        Dim Data As New Mydata(adoConn, "", "")
        Dim ds_Table As New DataSet
        Try
            ds_Table.Tables("OTwebSP").Clear()
        Catch ex As Exception
        End Try
        Dim tOTweb As New DataTable

        Try
            tOTweb.TableName = "OTwebSP"
            tOTweb.Columns.Add(New DataColumn("CkApp", GetType(Boolean)))
            tOTweb.Columns.Add(New DataColumn("CkNOApp", GetType(Boolean)))

            ds_Table.Tables.Add(tOTweb)
        Catch ex As Exception

        End Try
        ' Each request names two people. PersonID1 is inner-joined to PNT_Person for the main name
        ' and Cmb columns. PersonID2 is left-joined as PNT_Person_1, so a request without a second
        ' person still appears with PersonCode2 and FnameT2 null.
        sqlStr = "SELECT  0 as CkApp,0 as CkNOApp , Cmb1NameT As CM1 ,Cmb2NameT As CM2,Cmb3NameT As CM3,Cmb4NameT As CM4,Cmb5NameT As CM5,Cmb6NameT As CM6,   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.PersonCode,TAP_ObmevikHoliday_Approve.*,PNT_Person.TypeProcessSalary " & _
               ",PNT_Person_1.PersonCode AS  PersonCode2 ," & _
               "  PNT_Person_1.FnameT as FnameT2   " & _
               LoginTime.sqlForm & _
               "  INNER JOIN TAP_ObmevikHoliday_Approve ON PNT_Person.PersonID =  TAP_ObmevikHoliday_Approve.PersonID1 LEFT OUTER JOIN PNT_Person AS PNT_Person_1 ON  TAP_ObmevikHoliday_Approve.PersonID2 = PNT_Person_1.PersonID  " & LoginTime.L_Wh & _
             " and TAP_ObmevikHoliday_Approve.StatusDel=0  and  TAP_ObmevikHoliday_Approve.Approve='P' Order by PNT_Person.PersonCode"
        Data.GetDataset(ds_Table, sqlStr, "OTwebSP", False)
        If ds_Table.Tables("OTwebSP").Rows.Count > 0 Then
            Dim xf As New frmCkChangeHolidayWeb_Global()
            xf.ds_Table = ds_Table
            xf.ShowDialog()

        Else
            If ck_ShowWeb = True Then
                MessageBox.Show(TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

        End If

    End Sub
    ''' <summary>
    ''' This is the same query as WelnoVioChangeHoliday_Global, but it returns the count when
    ''' ck_ShowWeb is False.
    ''' </summary>
    Public Function WelnoVioChangeHoliday(ByVal ck_ShowWeb As Boolean) As Integer
        Dim xNum As Integer = 0
        Dim Data As New Mydata(adoConn, "", "")
        Dim ds_Table As New DataSet
        Try
            ds_Table.Tables("OTwebSP").Clear()
        Catch ex As Exception
        End Try
        Dim tOTweb As New DataTable
        Try
            tOTweb.TableName = "OTwebSP"
            tOTweb.Columns.Add(New DataColumn("CkApp", GetType(Boolean)))
            tOTweb.Columns.Add(New DataColumn("CkNOApp", GetType(Boolean)))

            ds_Table.Tables.Add(tOTweb)
        Catch ex As Exception

        End Try
        sqlStr = "SELECT  0 as CkApp,0 as CkNOApp , Cmb1NameT As CM1 ,Cmb2NameT As CM2,Cmb3NameT As CM3,Cmb4NameT As CM4,Cmb5NameT As CM5,Cmb6NameT As CM6,   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.PersonCode,TAP_ObmevikHoliday_Approve.*,PNT_Person.TypeProcessSalary " & _
           ",PNT_Person_1.PersonCode AS  PersonCode2 ," & _
             "  PNT_Person_1.FnameT as FnameT2   " & _
             LoginTime.sqlForm & _
             "  INNER JOIN TAP_ObmevikHoliday_Approve ON PNT_Person.PersonID =  TAP_ObmevikHoliday_Approve.PersonID1 LEFT OUTER JOIN PNT_Person AS PNT_Person_1 ON  TAP_ObmevikHoliday_Approve.PersonID2 = PNT_Person_1.PersonID  " & LoginTime.L_Wh & _
           " and TAP_ObmevikHoliday_Approve.StatusDel=0  and  TAP_ObmevikHoliday_Approve.Approve='P' Order by PNT_Person.PersonCode"
        Data.GetDataset(ds_Table, sqlStr, "OTwebSP", False)
        If ds_Table.Tables("OTwebSP").Rows.Count > 0 Then
            ' Unlike the four functions taking wh, no module cache is updated on this path.
            If ck_ShowWeb = False Then
                xNum = ds_Table.Tables("OTwebSP").Rows.Count

            Else
                Dim xf As New frmCkChangeHolidayWeb_Global()
                xf.ds_Table = ds_Table
                xf.ShowDialog()
            End If
        Else
            If ck_ShowWeb = True Then
                MessageBox.Show(TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

        End If
        Return xNum
    End Function
    ''' <summary>
    ''' Reads the schema level stored in TAM_ConfigProgramTime.Last_Update and offers to run
    ''' frmUpdateDataBase when it is below 471 or cannot be read.
    ''' </summary>
    Public Sub ckLase_Update()
        Dim Data As New Mydata(adoConn, "", "")
        Dim ds_Table As New DataSet
        Try
            ds_Table.Tables("Last_Update").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        Try
            sqlStr = "SELECT  *  From  TAM_ConfigProgramTime"
            ' All rows of the configuration table are loaded, but only the first row is used
            ' below.
            Data.GetDataset(ds_Table, sqlStr, "Last_Update", False)

            ' Val turns a null or non-numeric Last_Update into 0, which counts as outdated.
            ' Example: a stored 470 prompts, while 471 or higher goes straight to the final
            ' assignment.
            If Val(ds_Table.Tables("Last_Update").Rows(0)("Last_Update") & "") < 471 Then
                ' The level read is kept in ckLase_UpdateinDataBase while the update window is
                ' open; it is set to 471 only after the dialog returns.
                ckLase_UpdateinDataBase = Val(ds_Table.Tables("Last_Update").Rows(0)("Last_Update") & "")

                If MessageBox.Show(" โปรแกรม มีการปรับเพิ่มฐานข้อมูลคุณต้องการที่จะ ทำการปรับปรุง ฐานหรือไม่  ", " Update New DataBase  ", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                    Dim xf As New frmUpdateDataBase()
                    xf.GroupBox1.Visible = False
                    ' ck is set to 1 on this path only; the Catch path opens the same form without
                    ' setting it.
                    xf.ck = 1
                    xf.ShowDialog()

                End If
            End If
        Catch ex As Exception
            ' Any exception while reading leads to the same prompt, for example an empty table
            ' making Rows(0) fail or a missing Last_Update column.
            If MessageBox.Show(" โปรแกรม มีการปรับเพิ่มฐานข้อมูลคุณต้องการที่จะ ทำการปรับปรุง ฐานหรือไม่  ", " Update New DataBase  ", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                Dim xf As New frmUpdateDataBase()
                xf.GroupBox1.Visible = False
                xf.ShowDialog()

            End If

        End Try
        ' This assignment runs whether or not the user accepted the update, so after a normal exit
        ' the field reads 471.
        ckLase_UpdateinDataBase = 471
    End Sub

    ''' <summary>
    ''' Pending shift-change requests from TAP_ObmevikShift_Approve. It returns the count when
    ''' ck_ShowWeb is False, otherwise it shows frmCkChangeShift modally or the no-data message.
    ''' There is no wh filter and no cache.
    ''' </summary>
    Public Function WelnoVioChangeShift(ByVal ck_ShowWeb As Boolean) As Integer

        Dim xNum As Integer = 0
        Dim Data As New Mydata(adoConn, "", "")
        Dim ds_Table As New DataSet
        Try
            ds_Table.Tables("WelnoVioChangeShift").Clear()
        Catch ex As Exception
        End Try

        Dim tOTweb As New DataTable
        Try
            tOTweb.TableName = "WelnoVioChangeShift"
            tOTweb.Columns.Add(New DataColumn("CkApp", GetType(Boolean)))
            tOTweb.Columns.Add(New DataColumn("CkNOApp", GetType(Boolean)))

            ds_Table.Tables.Add(tOTweb)
        Catch ex As Exception

        End Try

        ' The delete flag in this table is Status_Del, not StatusDel as in the other queries.
        sqlStr = "SELECT  0 as CkApp,0 as CkNOApp , Cmb1NameT As CM1 ,Cmb2NameT As CM2,Cmb3NameT As CM3,Cmb4NameT As CM4,Cmb5NameT As CM5,Cmb6NameT As CM6,   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.PersonCode,TAP_ObmevikShift_Approve.*,PNT_Person.TypeProcessSalary     " & _
           LoginTime.sqlForm & _
                   "  INNER JOIN TAP_ObmevikShift_Approve ON PNT_Person.PersonID =  TAP_ObmevikShift_Approve.PersonID  " & LoginTime.L_Wh & _
                 " and TAP_ObmevikShift_Approve.Status_Del=0  and  TAP_ObmevikShift_Approve.Approve='P' Order by PNT_Person.PersonCode"

        Data.GetDataset(ds_Table, sqlStr, "WelnoVioChangeShift", False)
        If ds_Table.Tables("WelnoVioChangeShift").Rows.Count > 0 Then

            If ck_ShowWeb = False Then
                xNum = ds_Table.Tables("WelnoVioChangeShift").Rows.Count
            Else

                Dim xf As New frmCkChangeShift()
                xf.ds_Table = ds_Table
                xf.ShowDialog()
            End If

        Else
            If ck_ShowWeb = True Then
                MessageBox.Show(TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            End If

        End If

        Return xNum
    End Function
    ''' <summary>
    ''' Pending special requests from TAP_Request_Special, shown modally in frmCkRequest_Special,
    ''' with the same count and message rules as WelnoVioChangeShift.
    ''' </summary>
    Public Function CkWEBTAP_Request_Special(ByVal ck_ShowWeb As Boolean) As Integer

        Dim xNum As Integer = 0
        Dim Data As New Mydata(adoConn, "", "")
        Dim ds_Table As New DataSet
        Try
            ds_Table.Tables("TAP_Request_Special").Clear()
        Catch ex As Exception
        End Try

        Dim tOTweb As New DataTable
        Try
            tOTweb.TableName = "TAP_Request_Special"
            tOTweb.Columns.Add(New DataColumn("CkApp", GetType(Boolean)))
            tOTweb.Columns.Add(New DataColumn("CkNOApp", GetType(Boolean)))

            ds_Table.Tables.Add(tOTweb)
        Catch ex As Exception

        End Try

        ' Pending here means Status='P'; this table is filtered on Status, not Approve.
        sqlStr = "SELECT  0 as CkApp,0 as CkNOApp , Cmb1NameT As CM1 ,Cmb2NameT As CM2,Cmb3NameT As CM3,Cmb4NameT As CM4,Cmb5NameT As CM5,Cmb6NameT As CM6,   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.PersonCode,TAP_Request_Special.*,PNT_Person.TypeProcessSalary     " & _
           LoginTime.sqlForm & _
                   "  INNER JOIN TAP_Request_Special ON PNT_Person.PersonID =  TAP_Request_Special.PersonID  " & LoginTime.L_Wh & _
                 " and TAP_Request_Special.StatusDel=0  and  TAP_Request_Special.Status='P' Order by PNT_Person.PersonCode"

        Data.GetDataset(ds_Table, sqlStr, "TAP_Request_Special", False)
        If ds_Table.Tables("TAP_Request_Special").Rows.Count > 0 Then

            If ck_ShowWeb = False Then
                xNum = ds_Table.Tables("TAP_Request_Special").Rows.Count
            Else

                Dim xf As New frmCkRequest_Special()
                xf.ds_Table = ds_Table
                xf.ShowDialog()
            End If

        Else
            If ck_ShowWeb = True Then
                MessageBox.Show(TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            End If

        End If

        Return xNum
    End Function
    ''' <summary>
    ''' Pending rows of TAP_IncomeSpecial_FENVEBEX, shown modally in frmCkRequest_SpecialAgility,
    ''' with the same count and message rules as WelnoVioChangeShift.
    ''' </summary>
    Public Function CkWEBTAP_IncomeSpecial_FENVEBEX(ByVal ck_ShowWeb As Boolean) As Integer

        Dim xNum As Integer = 0
        Dim Data As New Mydata(adoConn, "", "")
        Dim ds_Table As New DataSet
        Try
            ds_Table.Tables("TAP_IncomeSpecial_FENVEBEX").Clear()
        Catch ex As Exception
        End Try

        Dim tOTweb As New DataTable
        Try
            tOTweb.TableName = "TAP_IncomeSpecial_FENVEBEX"
            tOTweb.Columns.Add(New DataColumn("CkApp", GetType(Boolean)))
            tOTweb.Columns.Add(New DataColumn("CkNOApp", GetType(Boolean)))

            ds_Table.Tables.Add(tOTweb)
        Catch ex As Exception

        End Try

        sqlStr = "SELECT  0 as CkApp,0 as CkNOApp , Cmb1NameT As CM1 ,Cmb2NameT As CM2,Cmb3NameT As CM3,Cmb4NameT As CM4,Cmb5NameT As CM5,Cmb6NameT As CM6,   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.PersonCode,TAP_IncomeSpecial_FENVEBEX.*,PNT_Person.TypeProcessSalary     " & _
           LoginTime.sqlForm & _
                   "  INNER JOIN TAP_IncomeSpecial_FENVEBEX ON PNT_Person.PersonID =  TAP_IncomeSpecial_FENVEBEX.PersonID  " & LoginTime.L_Wh & _
                 " and TAP_IncomeSpecial_FENVEBEX.StatusDel=0  and  TAP_IncomeSpecial_FENVEBEX.Approve='P' Order by PNT_Person.PersonCode"

        Data.GetDataset(ds_Table, sqlStr, "TAP_IncomeSpecial_FENVEBEX", False)
        If ds_Table.Tables("TAP_IncomeSpecial_FENVEBEX").Rows.Count > 0 Then

            If ck_ShowWeb = False Then
                xNum = ds_Table.Tables("TAP_IncomeSpecial_FENVEBEX").Rows.Count
            Else

                Dim xf As New frmCkRequest_SpecialAgility()
                xf.ds_Table = ds_Table
                xf.ShowDialog()
            End If

        Else
            If ck_ShowWeb = True Then
                MessageBox.Show(TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            End If

        End If

        Return xNum
    End Function
    ''' <summary>
    ''' Pending special income of TAP_IncomeSpecial_YMT, the table frmCkRequest_SpecialAgility
    ''' approves; otherwise as CkWEBTAP_IncomeSpecial_FENVEBEX.
    ''' </summary>
    Public Function CkWEBTAP_IncomeSpecial_YMT(ByVal ck_ShowWeb As Boolean) As Integer

        Dim xNum As Integer = 0
        Dim Data As New Mydata(adoConn, "", "")
        Dim ds_Table As New DataSet
        Try
            ds_Table.Tables("TAP_IncomeSpecial_YMT").Clear()
        Catch ex As Exception
        End Try

        Dim tOTweb As New DataTable
        Try
            tOTweb.TableName = "TAP_IncomeSpecial_YMT"
            tOTweb.Columns.Add(New DataColumn("CkApp", GetType(Boolean)))
            tOTweb.Columns.Add(New DataColumn("CkNOApp", GetType(Boolean)))

            ds_Table.Tables.Add(tOTweb)
        Catch ex As Exception

        End Try

        ' Same column list, filters and ordering as the FENVEBEX query, run against
        ' TAP_IncomeSpecial_YMT.
        sqlStr = "SELECT  0 as CkApp,0 as CkNOApp , Cmb1NameT As CM1 ,Cmb2NameT As CM2,Cmb3NameT As CM3,Cmb4NameT As CM4,Cmb5NameT As CM5,Cmb6NameT As CM6,   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.PersonCode,TAP_IncomeSpecial_YMT.*,PNT_Person.TypeProcessSalary     " & _
           LoginTime.sqlForm & _
                   "  INNER JOIN TAP_IncomeSpecial_YMT ON PNT_Person.PersonID =  TAP_IncomeSpecial_YMT.PersonID  " & LoginTime.L_Wh & _
                 " and TAP_IncomeSpecial_YMT.StatusDel=0  and  TAP_IncomeSpecial_YMT.Approve='P' Order by PNT_Person.PersonCode"

        Data.GetDataset(ds_Table, sqlStr, "TAP_IncomeSpecial_YMT", False)
        If ds_Table.Tables("TAP_IncomeSpecial_YMT").Rows.Count > 0 Then

            If ck_ShowWeb = False Then
                xNum = ds_Table.Tables("TAP_IncomeSpecial_YMT").Rows.Count
            Else

                Dim xf As New frmCkRequest_SpecialAgility()
                xf.ds_Table = ds_Table
                xf.ShowDialog()
            End If

        Else
            If ck_ShowWeb = True Then
                MessageBox.Show(TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            End If

        End If

        Return xNum
    End Function
    ''' <summary>
    ''' Pending garvoria income. No wh filter is applied. ckTopMost applies to the modal
    ''' window.
    ''' </summary>
    Public Function TAP_GarvoRiaIncom(ByVal ck_ShowWeb As Boolean, ByVal ckTopMost As Boolean) As Integer

        Dim xNum As Integer = 0
        Dim Data As New Mydata(adoConn, "", "")
        Dim ds_Table As New DataSet
        Try
            ds_Table.Tables("TAP_GarvoRiaIncom").Clear()
        Catch ex As Exception
        End Try

        Dim tOTweb As New DataTable
        Try
            tOTweb.TableName = "TAP_GarvoRiaIncom"
            tOTweb.Columns.Add(New DataColumn("CkApp", GetType(Boolean)))
            tOTweb.Columns.Add(New DataColumn("CkNOApp", GetType(Boolean)))

            ds_Table.Tables.Add(tOTweb)
        Catch ex As Exception

        End Try

        ' User_ApproveHRMemo comes back as an empty string column for the window to fill. PNM_Cmb5
        ' is joined twice more: as PNM_Cmb5_1 on the record's Cmb5ID, giving Cm_5, and as
        ' TAM_JobOT on ID_JobOT, giving Job_Name. Both are left joins, so a missing match leaves
        ' those names null. CM5 names PNM_Cmb5 directly because Cmb5NameT alone would be ambiguous
        ' with the two aliases.
        sqlStr = "SELECT  '' as User_ApproveHRMemo,  0 as CkApp,0 as CkNOApp , Cmb1NameT As CM1 ,Cmb2NameT As CM2,Cmb3NameT As CM3,Cmb4NameT As CM4,PNM_Cmb5.Cmb5NameT As CM5,Cmb6NameT As CM6,   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.PersonCode,TAP_GarvoRiaIncom.*,PNT_Person.TypeProcessSalary   " & _
           ",PNM_Cmb5_1.Cmb5NameT as Cm_5 " & _
           ", TAM_JobOT.Cmb5NameT as Job_Name " & _
           LoginTime.sqlForm & _
                   "   INNER JOIN  TAP_GarvoRiaIncom AS TAP_GarvoRiaIncom ON PNT_Person.PersonID = TAP_GarvoRiaIncom.PersonID LEFT OUTER JOIN  PNM_Cmb5 AS PNM_Cmb5_1 ON TAP_GarvoRiaIncom.Cmb5ID = PNM_Cmb5_1.Cmb5ID LEFT OUTER JOIN PNM_Cmb5 as TAM_JobOT ON TAP_GarvoRiaIncom.ID_JobOT = TAM_JobOT.cmb5id  " & LoginTime.L_Wh & _
                 " and TAP_GarvoRiaIncom.StatusDel=0  and  TAP_GarvoRiaIncom.Approve='P' Order by PNT_Person.PersonCode"

        Data.GetDataset(ds_Table, sqlStr, "TAP_GarvoRiaIncom", False)
        If ds_Table.Tables("TAP_GarvoRiaIncom").Rows.Count > 0 Then

            If ck_ShowWeb = False Then
                xNum = ds_Table.Tables("TAP_GarvoRiaIncom").Rows.Count
            Else

                Dim xf As New frmCKincomgarvoria()
                xf.ds_Table = ds_Table
                ' TopMost is set before ShowDialog, so the modal window opens above other windows
                ' when ckTopMost is True.
                xf.TopMost = ckTopMost

                xf.ShowDialog()
            End If

        Else
            If ck_ShowWeb = True Then
                MessageBox.Show(TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            End If

        End If

        Return xNum
    End Function
    ''' <summary>
    ''' Database type cases (LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase); the number ends the name.
    ''' </summary>
    Enum ENumTigerCaseForDatabase
        ''' <summary>
        ''' CkWEBOTSP compares LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase with this member to
        ''' choose the query that adds Note_Time.
        ''' </summary>
        Syvirio_Dravovik_22 = 22
    End Enum
End Module
