' Lets a user review shift-change requests in the gexTime grid, approve or reject them, and push
' approved shifts into the attendance tables. On load, the form labels the grouping menus and
' binds the grid to table WelnoVioChangeShift in ds_Table. The user then ticks CkApp or CkNOApp,
' singly or via the select-all menus. Button2 collects the edited rows, stamps each decision on
' TAP_ObmevikShift_Approve, and hands every approved row to Data_SaveAdd. Data_SaveAdd records the
' change in TAP_ObmevikShift and writes the new shift into that person's monthly TAM_Work row,
' creating the row if needed.
Imports System.Data.OleDb

Public Class frmCkChangeShift
   
    ''' <summary>
    ''' Holds table WelnoVioChangeShift; the grid, the select-all menus, the save loop and the
    ''' export all read this one dataset.
    ''' </summary>
    Public ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim dr As DataRow
    Dim HP As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim Leave_N() As String = New String(4) {}
    Dim tmpID As String
    Dim LeaveL1 As Double
    Dim LeaveL4 As Double
    ''' <summary>
    ''' Column key set by the CM menu handlers just before SetGroup reads it.
    ''' </summary>
    Private GroupBy As String

    ''' <summary>
    ''' Adds one condition per column OT1 to OT6 that paints a cell red when its text is exactly
    ''' "00:00".
    ''' </summary>
    Private Sub AddConditionalFormatting() 'OT

        Dim mce As Janus.Windows.GridEX.GridEXFormatCondition
        For t As Integer = 1 To 6
            mce = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("OT" & t), Janus.Windows.GridEX.ConditionOperator.Equal, "00:00")
            With mce
                .TargetColumn = gexTime.RootTable.Columns("OT" & t)
                .FormatStyle.BackColor = System.Drawing.Color.Red
            End With
            gexTime.RootTable.FormatConditions.Add(mce)
        Next

    End Sub

    Private Sub frmCkChangeShift_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MenuItem1.Text = M_Declared.LoginTime.L_Cmb1
        MenuItem2.Text = M_Declared.LoginTime.L_Cmb2

        MenuItem3.Text = M_Declared.LoginTime.L_Cmb3
        MenuItem6.Text = M_Declared.LoginTime.L_Cmb4
        MenuItem7.Text = M_Declared.LoginTime.L_Cmb5
        MenuItem8.Text = M_Declared.LoginTime.L_Cmb6
        Call ModuleLang.LoadLang()

        ' The grid is bound before TAM_TypeOT runs; the dataset that call returns is what ds_Table
        ' holds afterwards.
        gexTime.SetDataBinding(ds_Table, "WelnoVioChangeShift")
        ds_Table = LoadTableMaster.TAM_TypeOT(ds_Table)

        gexTime.ContextMenu = ContextMenu2
        
        ' For this process type, Column11 to Column22 are hidden; they stay visible for every
        ' other type.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P194_Sino Then
            gexTime.Tables(0).Columns("Column11").Visible = False
            gexTime.Tables(0).Columns("Column12").Visible = False
            gexTime.Tables(0).Columns("Column13").Visible = False
            gexTime.Tables(0).Columns("Column14").Visible = False
            gexTime.Tables(0).Columns("Column15").Visible = False
            gexTime.Tables(0).Columns("Column16").Visible = False
            gexTime.Tables(0).Columns("Column17").Visible = False
            gexTime.Tables(0).Columns("Column18").Visible = False
            gexTime.Tables(0).Columns("Column19").Visible = False
            gexTime.Tables(0).Columns("Column20").Visible = False
            gexTime.Tables(0).Columns("Column21").Visible = False
            gexTime.Tables(0).Columns("Column22").Visible = False
        End If
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' Removes every grouping level, because SetGroup only ever adds levels.
        gexTime.RootTable.Groups.Clear()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'CM1
        GroupBy = "CM1"
        SetGroup()
    End Sub

    ''' <summary>
    ''' Groups.Add appends without clearing, so picking CM1 and then CM3 nests CM3 groups inside CM1
    ''' groups. The empty prefix makes each group header show only the value.
    ''' </summary>
    Private Sub SetGroup()

        Dim groupAdmin As New Janus.Windows.GridEX.GridEXGroup
        groupAdmin.Column = gexTime.RootTable.Columns(GroupBy)
        groupAdmin.GroupPrefix = ""
        gexTime.RootTable.Groups.Add(groupAdmin)


    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        'CM2
        GroupBy = "CM2"
        SetGroup()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        'CM3
        GroupBy = "CM3"
        SetGroup()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        'cm4
        GroupBy = "CM4"
        SetGroup()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        'CM5
        GroupBy = "CM5"
        SetGroup()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        'CM6
        GroupBy = "CM6"
        SetGroup()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' Setting CkApp on every row marks them all modified, which is what lets Button2's
        ' ModifiedCurrent filter pick them up.
        For Each dr As DataRow In ds_Table.Tables("WelnoVioChangeShift").Rows
            dr("CkApp") = 1
        Next
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' This also marks every row modified. Button2 then skips such a row unless CkNOApp is
        ' ticked.
        For Each dr As DataRow In ds_Table.Tables("WelnoVioChangeShift").Rows
            dr("CkApp") = 0
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        ' Commits any cell still being edited into the DataTable, so that the edit counts as a
        ' modified row below.
        gexTime.UpdateData()

        ' **บันทึกการอนุมัติ
        Try
            Dim dv As DataView = New DataView()

            dv = New DataView(ds_Table.Tables("WelnoVioChangeShift"))
            ' Only rows changed since the data was loaded are considered. With none, nothing is
            ' written, no message appears, and the form still closes.
            dv.RowStateFilter = DataViewRowState.ModifiedCurrent

            If dv.Count > 0 Then
                Dim cultureUS As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("en-US")
                Dim UserAppH As String = ""
                For i As Integer = 0 To dv.Count - 1

                    ' If both boxes are ticked, the CkApp branch below wins, so the row is
                    ' approved.
                    If dv(i)("CkApp") = True Or dv(i)("CkNOApp") = True Then
                        Dim HRMemo As String = dv(i)("User_ApproveHRMemo") & ""
                        ' An over-long memo first loses its apostrophes, and only then is cut to
                        ' 250 characters if it is still too long.
                        If HRMemo.Length > 250 Then
                            HRMemo = HRMemo.Replace("'", "")
                            If HRMemo.Length > 250 Then
                                HRMemo = HRMemo.Substring(0, 250)
                            End If
                        End If

                        ' The audit stamp is built once, on the first acted row, and reused for
                        ' every later row.
                        If UserAppH = "" Then
                            Try
                                UserAppH = M_Declared.LoginTime.L_User & ","
                                ' The en-US culture keeps the month abbreviation in English
                                ' whatever the machine's locale is.
                                UserAppH &= DateTime.Now.ToString("d/MMM/yy HH:mm", cultureUS) & ","
                                ' {0} is a placeholder that String.Format later fills with A or N,
                                ' giving "user,time,A,host(ip)" for an approval.
                                UserAppH &= "{0},"
                                Try

                                    Dim host As System.Net.IPHostEntry = _
                                       System.Net.Dns.GetHostByName(My.Computer.Name)
                                    Dim ipaddress() As System.Net.IPAddress = host.AddressList()
                                    UserAppH = String.Concat(UserAppH, My.Computer.Name, "(", ipaddress(0).ToString(), ")")

                                Catch ex As Exception
                                    
                                    ' If host lookup fails, the user name goes in place of
                                    ' "host(ip)".
                                    UserAppH &= M_Declared.LoginTime.L_User
                                End Try

                                UserAppH = UserAppH.Replace("'", "")
                                ' The cut to 100 characters happens after apostrophes are
                                ' stripped; the early {0} placeholder survives the cut.
                                If UserAppH.Length > 100 Then
                                    UserAppH = UserAppH.Substring(0, 100)
                                End If
                            Catch ex As Exception
                                
                            End Try
                        End If

                        Dim UserAppH1 As String = ""
                        If dv(i)("CkApp") = True Then
                            UserAppH1 = String.Format(UserAppH, "A")


                            cmdsqlStr = "Update TAP_ObmevikShift_Approve set Approve='A',User_ApproveHRMemo=?,User_ApproveHR=?  Where ID_ObmevikShift=?"
                        Else
                            UserAppH1 = String.Format(UserAppH, "N")

                            cmdsqlStr = "Update TAP_ObmevikShift_Approve set Approve='N',User_ApproveHRMemo=?,User_ApproveHR=?  Where ID_ObmevikShift=?"
                        End If
                        ' The ? markers are positional under OLE DB, so the three parameters must
                        ' be added in the order memo, stamp, ID.
                        cExecute = New connExecute("")

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NV", HRMemo)
                        cExecute.sqlParameter_Value("@p2", "NV", UserAppH1)
                        cExecute.sqlParameter_Value("@p3", "NM", dv(i)("ID_ObmevikShift"))
                        cExecute.ExecuteNonQuery()

                        ' Only approvals reach the shift tables; a rejection just updates the
                        ' approval row. Any exception ends the loop, leaving earlier rows already
                        ' saved.
                        If dv(i)("CkApp") = True Then
                            '--
                            Call Data_SaveAdd(dv(i).Row)
                        End If

                    End If

                Next
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Close()

    End Sub

    ''' <summary>
    ''' Returns a Boolean but never assigns a result, so every call returns False; Button2 ignores
    ''' the value anyway.
    ''' </summary>
    Public Function Data_SaveAdd(ByVal drData As DataRow) As Boolean

        ' Val turns a blank or non-numeric Shiftorder into 0. In the insert path only 1 (DS) and 2
        ' (DB) place the shift. The update path likewise writes DB only for 2.
        Dim DayProcess As Integer = CInt(Val(drData("Shiftorder") & ""))
        ' The day of this date picks which of the 31 per-day columns in TAM_Work is written.
        Dim yymmdd As Date = drData("Date_ObmevikShift")
        tmpID = drData("PersonID")
        'ทำการบันทึก
        cExecute = New connExecute("")
        ' Shiftorder is written as a literal built from DayProcess, not as a parameter, so only
        ' five ? markers follow.
        cmdsqlStr = " INSERT INTO TAP_ObmevikShift(  PersonID, Date_ObmevikShift, Old_Shift, New_Shift, Memo_Shift,Status_Del,Shiftorder) " _
                            & " VALUES(?,?,?,?,?,0,'" & DayProcess & "')"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NM", tmpID)
        cExecute.sqlParameter_Value("@p2", "D", yymmdd)
        cExecute.sqlParameter_Value("@p3", "NV", Trim(drData("Old_Shift") & ""))
        cExecute.sqlParameter_Value("@p4", "NV", Trim(drData("New_Shift") & ""))
        cExecute.sqlParameter_Value("@p5", "NV", Trim(drData("Memo_Shift") & ""))

        cExecute.ExecuteNonQuery()

        '**อัพเดท TAM_Work
        Dim tmpCKH As Boolean = False
        ' Normalizes CkH in the row itself: anything other than True, or a value that fails
        ' comparison such as DBNull, becomes False.
        Try
            If drData("CkH") = True Then
                drData("CkH") = True
            Else
                drData("CkH") = False
            End If
        Catch ex As Exception
            drData("CkH") = False
        End Try

        Dim mdsMain As New DataSet
        Dim da_Main As Mydata = New Mydata(adoConn, "", "")
        mdsMain.Clear()
        Reset()
        ' TAM_Work keeps one row per person per month, with days spread across numbered columns.
        sqlStr = " SELECT * FROM  TAM_Work Where  PersonID=" & Val(tmpID) & " and  work_Month= " & yymmdd.Month & "  and  Work_Year=" & yymmdd.Year
        da_Main.GetDataset(mdsMain, sqlStr, "DS", False)

        ' No row for this month yet, so a full row is inserted with every one of the 155 day
        ' columns set.
        If mdsMain.Tables("DS").Rows.Count <= 0 Then
            'insert
            cmdsqlStr = " INSERT INTO TAM_Work( Work_Year, work_Month, PersonID, DS1, DS2, DS3, DS4, DS5, DS6, DS7, DS8, DS9, DS10, DS11, DS12, DS13, DS14, DS15, DS16, DS17, DS18, DS19, DS20, DS21, DS22, DS23, DS24,DS25, DS26, DS27, DS28, DS29, DS30, DS31 " _
                           & " ,DB1, DB2,DB3,DB4, DB5, DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20, DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31 " _
                           & " ,  CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20, " _
                           & " CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, CKH31   , CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10, CKOTDS11, CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15, CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20, CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30, CKOTDS31 , " _
                           & "CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, CKOTDB8, CKOTDB9, CKOTDB10, CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15, CKOTDB16, " _
                           & "CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20, CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30, CKOTDB31) " _
                           & "VALUES(" & yymmdd.Year & "," & yymmdd.Month & "," & Val(tmpID) _
                           & ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?" _
                           & ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?" _
                           & ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?" _
                           & ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?" _
                           & ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?" _
                           & ")"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' Declares types for @p1 to @p93: 62 text (DS then DB) and 31 Boolean (CKH). The 62
            ' CKOT values are added with their type inside the loop.
            cExecute.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;" & "NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;" & "NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;" _
                                  & "NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;" & "NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;" & "NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;" _
                                  & "NV;NV;" _
                                  & "B;B;B;B;B;B;B;B;B;B;" & "B;B;B;B;B;B;B;B;B;B;" & "B;B;B;B;B;B;B;B;B;B;" & "B")

            ' Parameter blocks are offset by 31: day i maps to DS @pi, DB @p(i+31) and CKH
            ' @p(i+62). For example, day 15 with Shiftorder 2 puts the new shift in @p46, leaves
            ' @p15 blank, and sets @p77 to CkH only when TypeProcess is 91.
            For i As Integer = 1 To 31
                If i = yymmdd.Day Then
                    If DayProcess = 1 Then
                        cExecute.parameter("@p" & i, Trim(drData("New_Shift") & ""))
                    Else
                        cExecute.parameter("@p" & i, "")
                    End If

                    If DayProcess = 2 Then
                        cExecute.parameter("@p" & (i + 31), Trim(drData("New_Shift") & ""))
                    Else
                        cExecute.parameter("@p" & (i + 31), "")
                    End If

                    If M_Declared.LoginTime.TypeProcess = 91 Then
                        cExecute.parameter("@p" & (i + 62), drData("CkH"))
                    Else
                        cExecute.parameter("@p" & (i + 62), False)
                    End If

                Else
                    cExecute.parameter("@p" & i, "")
                    cExecute.parameter("@p" & (i + 31), "")
                    cExecute.parameter("@p" & (i + 62), False)
                End If

                ' Every CKOTDS and CKOTDB value (@p94 to @p155) is always False on insert.
                cExecute.sqlParameter_Value("@p" & (i + 93), "B", False)

                cExecute.sqlParameter_Value("@p" & (i + 124), "B", False)
            Next
            cExecute.ExecuteNonQuery()

        Else
            'update
            Dim CkH As Integer

            ' Unlike the insert path, an update writes CkH for the day whatever TypeProcess is.
            If drData("CkH") = True Then
                CkH = 1
            Else
                CkH = 0
            End If
            ' DayProcess 1 writes DS<day>, 2 writes DB<day>, and any other value touches only
            ' CKH<day>. Year, month, day and CkH are embedded as literals.
            If DayProcess = 1 Then
                cmdsqlStr = " Update TAM_Work set CKH" & yymmdd.Day & "=" & CkH & ",  DS" & yymmdd.Day & "=? Where  Work_Year=" & yymmdd.Year & " and work_Month=" & yymmdd.Month & " and PersonID=?"
            ElseIf DayProcess = 2 Then
                cmdsqlStr = " Update TAM_Work set  CKH" & yymmdd.Day & "=" & CkH & ",  DB" & yymmdd.Day & "=? Where  Work_Year=" & yymmdd.Year & " and work_Month=" & yymmdd.Month & " and PersonID=?"
            Else
                cmdsqlStr = " Update TAM_Work set  CKH" & yymmdd.Day & "=" & CkH & " Where  Work_Year=" & yymmdd.Year & " and work_Month=" & yymmdd.Month & " and PersonID=?"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' In the CKH-only case there is a single ? marker, so only @p2 is added and it lines
            ' up with PersonID.
            If DayProcess = 1 Or DayProcess = 2 Then cExecute.sqlParameter_Value("@p1", "NV", Trim(drData("New_Shift") & ""))
            cExecute.sqlParameter_Value("@p2", "NM", tmpID)
            cExecute.ExecuteNonQuery()

        End If




    End Function

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        SaveLayout(gexTime, Me.Name)
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Try
            ' Removes the file named after the form under the Layout folder; any error, such as
            ' the file not existing, is ignored.
            Kill(Application.StartupPath & "\Layout\" & Me.Name)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim obj As New frmExportProcess
        ' Copy is needed because a DataTable already owned by ds_Table cannot be added to a second
        ' DataSet.
        obj.ds_.Tables.Add(ds_Table.Tables("WelnoVioChangeShift").Copy)
        obj.gdxExport = gexTime
        obj.Old_DaTA_ = "Export Excel"
        obj.New_DaTA_ = Me.Name

        ' Shown modally, so Dispose runs only after the export dialog closes.
        obj.ShowDialog()
        obj.Dispose()
    End Sub
End Class
