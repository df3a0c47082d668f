''' <summary>
''' Builds a per-day shuttle-bus plan for the logged-in company and the date in ccbDate, and shows
''' it in three Janus grids. Cal_Car rebuilds tmp_ShuttleService with one row per person who has a
''' shift that day, and picks a bus for each person. Cal_Total then rebuilds tmp_ShuttleServiceTotal
''' as one header row 'H', whose T1, T2, … hold time-slot labels, plus one row per bus that holds
''' head counts in the same slots. LoadNavigation reloads those tables and the day's bus changes
''' into the shared DataSet ds, and redraws the slot columns of grdBus from the 'H' row. A row in
''' tmp_ShuttleServiceClose marks the date as closed, and CkButton_save reads it to decide which
''' buttons are enabled, so it is called again after every close or reopen.
''' </summary>
Public Class frmcarset
    Inherits System.Windows.Forms.Form

    Private ds_Navigation As New DataSet
    Private da_Navigation As New Mydata(adoConn, "", "")
    Private LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Scratch DataSet for the per-person lookups in Cal_Car, the closure check in CkButton_save
    ''' and the report lookups in Button3_Click; each named table in it is cleared and refilled
    ''' before each use.
    ''' </summary>
    Private ds_Table As New DataSet
    Private da_Table As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Shared DataSet behind every grid on the form. Its named tables are emptied inside Try and
    ''' then refilled; on the first load a table does not exist yet, the indexer returns Nothing,
    ''' and the resulting exception from Clear is swallowed.
    ''' </summary>
    Private ds As New DataSet
    Private ds_DataLoad As New DataSet
    Private da_DataLoad As New Mydata(adoConn, "", "")
    Private CkAED As String
    Private GNode As TreeNode
    Public tmpID As String
    Private GroupBy As String
    Private dr As DataRow
    Private ck_Loaddata As Integer
    Private ck_loadFirst As Boolean
    Private LabelTime(40) As String
    Private InComeAutoTime(40) As String

    Dim i As Integer

    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False
    Private PgBar(2) As Long
    Private YLoad As String
    Private MLoad As String
    Private PLoad As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub LoadLang()

    End Sub

#Region "Control"

    ''' <summary>
    ''' The date is set to today before LoadNavigation because every query in the form filters on
    ''' ccbDate.
    ''' </summary>
    Private Sub frmPayroll_process_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        ccbDate.Value = Now
        LoadNavigation()

        gexTime.Tables(0).Columns("Cm1").Caption = LoginTime.L_Cmb1
        gexTime.Tables(0).Columns("Cm2").Caption = LoginTime.L_Cmb2

        ' Same clear-then-fill pattern as in LoadNavigation; the Catch only covers the first run,
        ' when "PNT_Bus" is not yet in ds.
        Try
            ds.Tables("PNT_Bus").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT  PNT_Bus.BusID, PNT_Bus.BusCode,PNT_Bus.distance  FROM   PNT_Bus  "
        da_Table.GetDataset(ds, sqlStr, "PNT_Bus", False)
        ' The first dropdown of each of the three grids is bound to the same "PNT_Bus" table, so
        ' all three read one copy of the bus list.
        CType(Me.gexTime.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds, "PNT_Bus")
        CType(Me.grdBus.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds, "PNT_Bus")
        CType(Me.grdObmevikBus.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds, "PNT_Bus")

        grdObmevikBus.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        grdObmevikBus.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2

    End Sub

    ''' <summary>
    ''' Reloads everything that depends on the selected date. CkButton_save runs first so the
    ''' buttons match the date's closed state even if a later query throws.
    ''' </summary>
    Public Sub LoadNavigation()
        CkButton_save()
        Try
            ds.Tables("tmp_ShuttleService").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "select * from tmp_ShuttleService  Where Date_ = '" & ConvertDate(ccbDate.Value.Date) & "'  and IDCompany =" & LoginTime.ID_Company

        da_Navigation.GetDataset(ds, sqlStr, "tmp_ShuttleService", False)
        gexTime.SetDataBinding(ds, "tmp_ShuttleService")


        Try
            ds.Tables("tmp_ShuttleServiceTotal").Clear()
        Catch ex As Exception

        End Try
        ' Bus rows only; the 'H' header row is excluded here and loaded separately below into its
        ' own table, "H".
        sqlStr = "select * from tmp_ShuttleServiceTotal  Where   Bus_NO <> 'H' and   Date_ = '" & ConvertDate(ccbDate.Value.Date) & "'  and IDCompany =" & LoginTime.ID_Company
        da_Navigation.GetDataset(ds, sqlStr, "tmp_ShuttleServiceTotal", False)
        grdBus.SetDataBinding(ds, "tmp_ShuttleServiceTotal")

        Try
            ds.Tables("H").Clear()
        Catch ex As Exception

        End Try
        ' The 'H' row gives the captions of grdBus's slot columns, and Button2_Click exports a
        ' copy of this table.
        sqlStr = "select * from tmp_ShuttleServiceTotal  Where   Bus_NO = 'H' and   Date_ = '" & ConvertDate(ccbDate.Value.Date) & "'  and IDCompany =" & LoginTime.ID_Company
        da_Navigation.GetDataset(ds, sqlStr, "H", False)
        ' hEnd starts True when there is no 'H' row; in that case every T column is only removed
        ' and none is re-added.
        If ds.Tables("H").Columns.Count > 0 Then
            Dim hEnd As Boolean = ds.Tables("H").Rows.Count = 0
            For i As Integer = 1 To 7
                Dim ck As Object
                Try
                    ' Any existing T column is removed first, so columns from a date with more
                    ' slots do not stay on screen after switching to a date with fewer. The Try
                    ' absorbs a failed lookup or removal of a column that is not there.
                    ck = grdBus.Tables(0).Columns("T" & i)
                    grdBus.Tables(0).Columns.Remove(ck)
                Catch ex As Exception

                End Try
                ' Slot columns are taken from the 'H' row in order; from the first empty label on
                ' they are only removed. Only T1..T7 are turned into grid columns here.
                If Not hEnd AndAlso ds.Tables("H").Rows(0)("T" & i) & "" <> "" Then
                    ' A column is added only in the Catch, that is, when the lookup of "T" & i
                    ' fails after the removal above. It then gets the 'H' label as caption, is
                    ' bound to field T & i and is shown in red. Example: labels T1 = "07:00", T2 =
                    ' "17:00 - 19:00" and T3 empty give columns T1 and T2, and T4..T7 are dropped
                    ' even if they hold values.
                    Try
                        ck = grdBus.Tables(0).Columns("T" & i)
                    Catch ex As Exception
                        grdBus.Tables(0).Columns.Add("T" & i)
                        grdBus.Tables(0).Columns("T" & i).Caption = ds.Tables("H").Rows(0)("T" & i) & ""
                        grdBus.Tables(0).Columns("T" & i).DataMember = "T" & i
                        grdBus.Tables(0).Columns("T" & i).CellStyle.ForeColor = Color.Red
                    End Try

                Else
                    hEnd = True
                End If

            Next
        End If

        'ObmevikBus
        Try
            ds.Tables("ObmevikBus").Clear()
        Catch ex As Exception

        End Try

        ' Lists the people who have a non-deleted TAP_BusChange on the selected date, joined to
        ' their new bus. LoginTime.sqlForm supplies the FROM part that this text continues with
        ' INNER JOINs, and LoginTime.L_Wh supplies a WHERE clause that the "and" on the date
        ' condition extends.
        sqlStr = " SELECT   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID, PNT_Person.PersonCode,PNT_Person.PersonCardID,  PNT_Person.InitialID,  PNM_Initial.InitialCode,PNM_Initial.InitialT,  PNM_Initial.InitialE, PNT_Person.FnameT, PNT_Person.LnameT,  PNM_Sex.SexT, PNM_Position.PositionCode, PNM_Position.PositionCode +''+  PNM_Position.PositionNameT as PositionNameT, "
        sqlStr &= " PNM_Cmb1.Cmb1Code, PNM_Cmb1.Cmb1Code +''+  PNM_Cmb1.Cmb1NameT as Cmb1NameT, "
        sqlStr &= " PNM_Cmb6.Cmb6Code, PNM_Cmb6.Cmb6Code  + ''+ PNM_Cmb6.Cmb6NameT as Cmb6NameT,"
        sqlStr &= " PNM_Cmb4.Cmb4Code,PNM_Cmb4.Cmb4Code +''+ PNM_Cmb4.Cmb4NameT as Cmb4NameT,"
        sqlStr &= " PNM_Cmb3.Cmb3Code,PNM_Cmb3.Cmb3Code +''+ PNM_Cmb3.Cmb3NameT as Cmb3NameT, "
        sqlStr &= " PNM_Cmb2.Cmb2Code,PNM_Cmb2.Cmb2Code+ '' + PNM_Cmb2.Cmb2NameT as Cmb2NameT ,"
        sqlStr &= " PNM_Cmb5.Cmb5Code , PNM_Cmb5.Cmb5Code +''+ PNM_Cmb5.Cmb5NameT as Cmb5NameT, "
        sqlStr &= "  PNT_Bus.BusCode, PNT_Bus.distance ,PNT_Bus.BusID  "
        sqlStr &= ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID "
        sqlStr &= LoginTime.sqlForm
        sqlStr &= "  INNER JOIN  TAP_BusChange ON PNT_Person.PersonID = TAP_BusChange.PersonID INNER JOIN  PNT_Bus ON TAP_BusChange.BusIdNew = PNT_Bus.BusID   "

        sqlStr &= LoginTime.L_Wh

        sqlStr &= "  and  TAP_BusChange.DateI ='" & ConvertDate(ccbDate.Value.Date) & "'  and    TAP_BusChange.StatusDel=0  order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds, sqlStr, "ObmevikBus", False)
        grdObmevikBus.SetDataBinding(ds, "ObmevikBus")


    End Sub


    Public Sub CkloadData()


    End Sub


    Public Sub LoadData(ByVal ID As String)

    End Sub



    ''' <summary>
    ''' Dispatches on the tag of the toolbar button. Tag 3 reopens the date by deleting its closure
    ''' row, tag 4 closes the date by inserting one, and tag 13 closes the form; the other tags do
    ''' nothing.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1

            Case 2
            Case 3
                ' The default button is Button2 (No), so pressing Enter cancels the delete.
                If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

                cExecute = New connExecute("")
                cExecute.BeginTransaction()


                ' The delete runs in its own transaction. CkButton_save below runs whether it
                ' committed or rolled back, so the buttons always reflect what is actually stored.
                cmdsqlStr = "Delete From tmp_ShuttleServiceClose Where   Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                Try
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception

                    cExecute.Rollback()
                    MsgBox("error:" + ex.Message)

                End Try
                CkButton_save()
            Case 4
                If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกข้อมูลการจัดสายรถใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
                cExecute = New connExecute("")
                ' The values are supplied in the same order as the ? markers: company, then date.
                cmdsqlStr = "Insert into tmp_ShuttleServiceClose (IDcompany, Date_  )values(?,? ) "
                cExecute.BeginTransaction()
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                cExecute.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)

                Try
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception

                    ' On failure the buttons are refreshed and the method leaves without showing
                    ' the success message.
                    cExecute.Rollback()
                    MsgBox("error:" + ex.Message)
                    CkButton_save()
                    Exit Sub
                End Try

                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

                CkButton_save()
            Case 5

            Case 6


            Case 7

            Case 8

            Case 9

            Case 10
            Case 11

            Case 12

            Case 13
                Me.Close()
        End Select

    End Sub


    Private Sub frmBeforeProcess_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Puts the main window caption back when this form closes.
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    ''' <summary>
    ''' Cal_Car must run before Cal_Total because Cal_Total reads the tmp_ShuttleService rows that
    ''' Cal_Car writes. Button1 is enabled only while the date is not closed, as set by
    ''' CkButton_save.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Cal_Car()
        Cal_Total()
    End Sub

    ''' <summary>
    ''' Rebuilds the summary for the date in four steps. It deletes the old totals, collects the
    ''' distinct time pairs, writes the 'H' label row, then writes one count row per bus. Each step
    ''' has its own transaction, so a failure in a later step leaves the committed deletion and the
    ''' earlier rows in place.
    ''' </summary>
    Public Sub Cal_Total()
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0
        cExecute = New connExecute("")
        cExecute.BeginTransaction()

        cmdsqlStr = "Delete From tmp_ShuttleServiceTotal Where   Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        Try
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception

            cExecute.Rollback()
            MsgBox("error:" + ex.Message)

        End Try

        Try
            ds.Tables("TimeIn_Out").Clear()
        Catch ex As Exception

        End Try
        ' Distinct (TimeIn_Out, OT_Time) pairs, sorted so that all pairs sharing a TimeIn_Out are
        ' next to each other. The loops below rely on that order to number the slots.
        sqlStr = " SELECT DISTINCT TimeIn_Out ,OT_Time   FROM   tmp_ShuttleService    Where  TimeIn_Out <>'' and   Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company & "  order by TimeIn_Out , OT_Time  "
        da_Table.GetDataset(ds, sqlStr, "TimeIn_Out", False)

        cExecute = New connExecute("")
        cmdsqlStr = "Insert into tmp_ShuttleServiceTotal (IDcompany, Date_,  Bus_NO )values(?,?,?) "
        cExecute.BeginTransaction()
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
        cExecute.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
        ' The header row is marked by Bus_NO = 'H'. LoadNavigation and the per-bus updates below
        ' both depend on that marker.
        cExecute.sqlParameter_Value("@p3", "NV", "H")
        Try
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception

            cExecute.Rollback()
            MsgBox("error:" + ex.Message)

        End Try

        Dim dr As DataRow
        Dim dr1 As DataRow
        ' Nx is the slot number. A new TimeIn_Out takes the next slot, and a non-empty OT_Time
        ' takes one more slot after it. Example: pairs (07:00,''), (07:00,'17:00 - 19:00'),
        ' (08:00,'') give T1 = 07:00, T2 = 17:00 - 19:00 and T3 = 08:00. A first pair such as
        ' (09:00,'18:00 - 20:00') fills two slots at once.
        Dim Nx As Integer = 0
        Dim TimeIn_Out As String = ""
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cExecute.sqlStr = ""
        cExecute.cmdConnection()
        cExecute.Transaction()
        ' All label updates share one transaction; if any of them fails, all labels are rolled
        ' back.
        Try
            For Each dr In ds.Tables("TimeIn_Out").Rows
                ' A TimeIn_Out that differs from the previous one opens a new slot labelled with
                ' that time. If the same row also has an OT_Time, that label goes in the next
                ' slot.
                If TimeIn_Out <> dr("TimeIn_Out") & "" Then
                    Nx += 1
                    TimeIn_Out = dr("TimeIn_Out") & ""
                    cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & Nx & " =?   Where IDcompany = " & LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='H' "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdTxt()
                    cExecute.SqlParameterClear()
                    cExecute.sqlParameter_Value("@p1", "NV", TimeIn_Out)
                    cExecute.ExecuteNonQuery()
                    If dr("OT_Time") & "" <> "" Then
                        Nx += 1
                        cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & Nx & " =?   Where IDcompany = " & LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='H' "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdTxt()
                        cExecute.SqlParameterClear()
                        cExecute.sqlParameter_Value("@p1", "NV", dr("OT_Time") & "")
                        cExecute.ExecuteNonQuery()
                    End If

                ElseIf dr("OT_Time") & "" <> "" Then
                    Nx += 1
                    cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & Nx & " =?   Where IDcompany = " & LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO ='H' "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdTxt()
                    cExecute.SqlParameterClear()
                    cExecute.sqlParameter_Value("@p1", "NV", dr("OT_Time") & "")
                    cExecute.ExecuteNonQuery()
                End If

            Next

            cExecute.Commit()

        Catch ex As Exception

            cExecute.Rollback()
            MsgBox("error:" + ex.Message)

        End Try

        Try
            ds.Tables("tmpCal").Clear()
        Catch ex As Exception

        End Try
        ' One summary row is made for each distinct bus value among the day's people. A blank
        ' value is skipped below, so people without a bus are not counted anywhere.
        sqlStr = " SELECT DISTINCT Bus_NO FROM   tmp_ShuttleService    Where   Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
        da_Table.GetDataset(ds, sqlStr, "tmpCal", False)

        cExecute = New connExecute("")
        cmdsqlStr = ""
        cExecute.BeginTransaction()
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()

        Dim BS As String
        Dim Cnt As String

        Try
            For Each dr In ds.Tables("tmpCal").Rows
                BS = dr("Bus_NO") & ""
                If BS <> "" Then
                    cmdsqlStr = "Insert into tmp_ShuttleServiceTotal (IDcompany, Date_,  Bus_NO )values(?,?,?) "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdTxt()
                    cExecute.SqlParameterClear()
                    cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                    cExecute.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
                    cExecute.sqlParameter_Value("@p3", "NV", BS)
                    cExecute.ExecuteNonQuery()

                    ' The slot walk from the header loop is replayed for each bus with Nx reset to
                    ' 0, so each count lands under the same T number as its label. Both loops must
                    ' keep the same numbering rules.
                    Nx = 0
                    TimeIn_Out = ""
                    For Each dr1 In ds.Tables("TimeIn_Out").Rows
                        If TimeIn_Out <> dr1("TimeIn_Out") & "" Then
                            Nx += 1
                            TimeIn_Out = dr1("TimeIn_Out") & ""

                            Try
                                ds.Tables("sum").Clear()
                            Catch ex As Exception

                            End Try


                            ' A plain slot counts the people on this bus who have a time-in, have
                            ' no overtime and have this TimeIn_Out. People with an empty Time_IN
                            ' never appear in any count.
                            sqlStr = " SELECT count(*) as C  FROM   tmp_ShuttleService   Where Time_IN <> '' and OT_Time='' and  TimeIn_Out='" & EscapeText(TimeIn_Out) & "' and Bus_NO='" & EscapeText(BS) & "' and  Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
                            da_Table.GetDataset(ds, sqlStr, "sum", False)

                            ' A zero count is stored as an empty string, so the grid shows a blank
                            ' cell instead of 0. A count of 3 is stored as "3".
                            If Val(ds.Tables("sum").Rows(0)("C") & "") > 0 Then
                                Cnt = Val(ds.Tables("sum").Rows(0)("C") & "")
                            Else
                                Cnt = ""
                            End If

                            cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & Nx & " =?   Where IDcompany = " & LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO =? "

                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdTxt()
                            cExecute.SqlParameterClear()
                            cExecute.sqlParameter_Value("@p1", "NV", Cnt)
                            cExecute.sqlParameter_Value("@p2", "NV", BS)
                            cExecute.ExecuteNonQuery()
                            If dr1("OT_Time") & "" <> "" Then
                                Nx += 1
                                Try
                                    ds.Tables("sum").Clear()
                                Catch ex As Exception

                                End Try
                                ' An overtime slot counts the people on this bus with a time-in
                                ' and with both this TimeIn_Out and this OT_Time.
                                sqlStr = " SELECT count(*) as C  FROM   tmp_ShuttleService   Where   Time_IN <>  ''  and  OT_Time='" & EscapeText(dr1("OT_Time") & "") & "' and  TimeIn_Out='" & EscapeText(TimeIn_Out) & "' and Bus_NO='" & EscapeText(BS) & "' and  Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
                                da_Table.GetDataset(ds, sqlStr, "sum", False)

                                If Val(ds.Tables("sum").Rows(0)("C") & "") > 0 Then
                                    Cnt = Val(ds.Tables("sum").Rows(0)("C") & "")
                                Else
                                    Cnt = ""
                                End If

                                cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & Nx & " =?   Where IDcompany = " & LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO =? "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdTxt()
                                cExecute.SqlParameterClear()
                                cExecute.sqlParameter_Value("@p1", "NV", Cnt)
                                cExecute.sqlParameter_Value("@p2", "NV", BS)
                                cExecute.ExecuteNonQuery()

                            End If

                        ElseIf dr1("OT_Time") & "" <> "" Then
                            Nx += 1
                            Try
                                ds.Tables("sum").Clear()
                            Catch ex As Exception

                            End Try
                            sqlStr = " SELECT count(*) as C  FROM   tmp_ShuttleService   Where   Time_IN <>  ''  and OT_Time='" & EscapeText(dr1("OT_Time") & "") & "' and  TimeIn_Out='" & EscapeText(TimeIn_Out) & "' and Bus_NO='" & EscapeText(BS) & "' and  Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
                            da_Table.GetDataset(ds, sqlStr, "sum", False)

                            If Val(ds.Tables("sum").Rows(0)("C") & "") > 0 Then
                                Cnt = Val(ds.Tables("sum").Rows(0)("C") & "")
                            Else
                                Cnt = ""
                            End If

                            cmdsqlStr = "Update tmp_ShuttleServiceTotal set  T" & Nx & " =?   Where IDcompany = " & LoginTime.ID_Company & " and    Date_='" & ConvertDate(ccbDate.Value.Date) & "'  and  Bus_NO =? "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdTxt()
                            cExecute.SqlParameterClear()
                            cExecute.sqlParameter_Value("@p1", "NV", Cnt)
                            cExecute.sqlParameter_Value("@p2", "NV", BS)
                            cExecute.ExecuteNonQuery()


                        End If
                    Next
                End If

            Next
            ' All per-bus rows and counts are committed together. After a rollback the date keeps
            ' only the 'H' row, which was committed earlier.
            cExecute.Commit()

        Catch ex As Exception

            cExecute.Rollback()
            MsgBox("error:" + ex.Message)

        End Try
        xgp1.Visible = False
        xgp2.Visible = False
        ' Reloads the grids so the new header labels also rebuild grdBus's columns.
        LoadNavigation()


    End Sub

    ''' <summary>
    ''' Doubles each single quote so the text can be placed inside a quoted SQL literal; for
    ''' example, O'Neil becomes O''Neil. Callers always pass a string built with &amp; "", never
    ''' Nothing.
    ''' </summary>
    Private Function EscapeText(ByVal value As String) As String
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds tmp_ShuttleService for the date from the day's work records. For each person with a
    ''' shift, it resolves a bus and any overtime and then inserts one row.
    ''' </summary>
    Public Sub Cal_Car()


        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0

        Dim checkdata As String = ""
        ' checkdata becomes the contents of the IN (...) list on the Approve column of the
        ' overtime lookup. Unchecked, only 'A' rows count; checked, any of the nine listed codes
        ' does.
        If CheckBox1.Checked = False Then
            checkdata = "'A'"
        Else
            checkdata = "'A','P','1','2','3','4','5','6','R'"

        End If

        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' The old rows for the date are deleted and committed before the rebuild. If the insert
        ' loop later fails, the date is left with no rows.
        cmdsqlStr = "Delete From tmp_ShuttleService Where   Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()

        Try
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception

            cExecute.Rollback()
            MsgBox("error:" + ex.Message)

        End Try

        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception

        End Try

        ' Selects everyone who passes LoginTime.L_Wh and has a TAM_TimeDay row for the selected
        ' work day, ordered by person code.
        sqlStr = " SELECT   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID, PNT_Person.PersonCode,PNT_Person.PersonCardID,  PNT_Person.InitialID,  PNM_Initial.InitialCode,PNM_Initial.InitialT,  PNM_Initial.InitialE, PNT_Person.FnameT, PNT_Person.LnameT,  PNM_Sex.SexT, PNM_Position.PositionCode, PNM_Position.PositionCode +''+  PNM_Position.PositionNameT as PositionNameT, "
        sqlStr &= " PNM_Cmb1.Cmb1Code, PNM_Cmb1.Cmb1Code +''+  PNM_Cmb1.Cmb1NameT as Cmb1NameT, "
        sqlStr &= " PNM_Cmb6.Cmb6Code, PNM_Cmb6.Cmb6Code  + ''+ PNM_Cmb6.Cmb6NameT as Cmb6NameT,"
        sqlStr &= " PNM_Cmb4.Cmb4Code,PNM_Cmb4.Cmb4Code +''+ PNM_Cmb4.Cmb4NameT as Cmb4NameT,"
        sqlStr &= " PNM_Cmb3.Cmb3Code,PNM_Cmb3.Cmb3Code +''+ PNM_Cmb3.Cmb3NameT as Cmb3NameT, "
        sqlStr &= " PNM_Cmb2.Cmb2Code,PNM_Cmb2.Cmb2Code+ '' + PNM_Cmb2.Cmb2NameT as Cmb2NameT ,"
        sqlStr &= " PNM_Cmb5.Cmb5Code , PNM_Cmb5.Cmb5Code +''+ PNM_Cmb5.Cmb5NameT as Cmb5NameT, "
        sqlStr &= "    TAM_TimeDay.WorkDay, TAM_TimeDay.TimeIN ,  TAM_TimeDay.ShiftCode   ,  TAM_TimeDay.TypeOT  ,  TAM_TimeDay.Day_MemoE  ,TAM_TimeDay.No_ofShift "
        sqlStr &= ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID "
        sqlStr &= LoginTime.sqlForm
        sqlStr &= " INNER JOIN  TAM_TimeDay ON PNT_Person.PersonID = TAM_TimeDay.PersonID  "

        sqlStr &= LoginTime.L_Wh
        sqlStr &= "  and  TAM_TimeDay.WorkDay ='" & ConvertDate(ccbDate.Value.Date) & "'"
        sqlStr &= "   order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)

        cExecute = New connExecute("")
        ' The insert text is set once before the loop; each row only supplies new parameter
        ' values, in the same order as the 19 columns listed.
        cmdsqlStr = "Insert into tmp_ShuttleService (IDcompany, Date_, PersonCode_ , CM1, CM2, CM3, CM4, CM5,CM6,NName ,PersonID ,ShiftCode ,TypeOT,Bus_NO,OT_Time,Time_IN ,TypeNote,TimeIn_Out,No_)values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "
        cExecute.sqlStr = cmdsqlStr
        cExecute.BeginTransaction()
        cExecute.cmdConnection()
        cExecute.Transaction()
        Dim dr As DataRow
        Dim BusCode As String
        Dim OT_Time As String
        Dim Time_in As String, Day_MemoE As String
        Try
            For Each dr In ds_Table.Tables("PNT_Person").Rows
                BusCode = ""
                OT_Time = ""
                Time_in = ""
                Day_MemoE = ""

                ' A person without a ShiftCode is skipped completely, so no row is written for
                ' them.
                If dr("ShiftCode") & "" <> "" Then
                    ' A time-in is kept as HH:mm, for example 07:58. If it is empty, Time_in stays
                    ' "" and the row gets the fixed no-time-in note as TypeNote.
                    If dr("TimeIN") & "" <> "" Then Time_in = Format(dr("TimeIN"), "HH:mm")
                    Day_MemoE = Trim(dr("Day_MemoE") & "")
                    'Search from PNT_EmpToBus
                    Try
                        ds_Table.Tables("PNT_Bus").Clear()
                    Catch ex As Exception

                    End Try
                    ' The bus is chosen by increasing priority, with each later source overwriting
                    ' the earlier one. The standing assignment comes first, then a same-day bus
                    ' change, then a bus on an approved overtime record. Each lookup uses only its
                    ' first row, and the value kept is the bus's distance column.
                    sqlStr = "SELECT PNT_Bus.BusCode,PNT_Bus.distance  FROM   PNT_EmpToBus INNER JOIN  PNT_Bus ON PNT_EmpToBus.BusID = PNT_Bus.BusID   Where  PNT_EmpToBus.PersonID= " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "PNT_Bus", False)
                    If ds_Table.Tables("PNT_Bus").Rows.Count > 0 Then
                        BusCode = ds_Table.Tables("PNT_Bus").Rows(0)("distance") & ""
                    End If


                    'Search from TAP_BusChange

                    Try
                        ds_Table.Tables("TAP_BusChange").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = " SELECT PNT_Bus.BusCode ,PNT_Bus.distance   FROM   PNT_Bus INNER JOIN TAP_BusChange ON PNT_Bus.BusID = TAP_BusChange.BusIdNew   Where TAP_BusChange.DateI ='" & ConvertDate(ccbDate.Value.Date) & "'  and    TAP_BusChange.StatusDel=0 and  TAP_BusChange.PersonID= " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "TAP_BusChange", False)
                    If ds_Table.Tables("TAP_BusChange").Rows.Count > 0 Then
                        BusCode = ds_Table.Tables("TAP_BusChange").Rows(0)("distance") & ""
                    End If

                    ' Only TypeOT "N" looks up overtime, using TAP_OTNormal rows of type 'E' for
                    ' the date. "H" and "HD" take no lookup, so their OT_Time stays empty.
                    Select Case dr("TypeOT") & ""
                        Case "N"
                            Try
                                ds_Table.Tables("TAP_OTNormal").Clear()
                            Catch ex As Exception

                            End Try
                            sqlStr = "SELECT TAP_OTNormal.OT_TimeS, TAP_OTNormal.OT_TimeE, TAP_OTNormal.OT_TotalTime, PNT_Bus.distance FROM   TAP_OTNormal LEFT OUTER JOIN  PNT_Bus ON TAP_OTNormal.BusID = PNT_Bus.BusID  Where  TAP_OTNormal.TypeOT='E' and TAP_OTNormal.OT_Date ='" & ConvertDate(ccbDate.Value.Date) & "' and TAP_OTNormal.StatusDel=0  and  TAP_OTNormal.Approve in (" & checkdata & ") and  TAP_OTNormal.PersonID = " & dr("PersonID")
                            da_Table.GetDataset(ds_Table, sqlStr, "TAP_OTNormal", False)
                            If ds_Table.Tables("TAP_OTNormal").Rows.Count > 0 Then
                                ' The overtime label is start and end joined by " - ". With 17:00
                                ' and 19:00 it becomes "17:00 - 19:00", and Cal_Total uses it as a
                                ' slot label.
                                OT_Time = ds_Table.Tables("TAP_OTNormal").Rows(0)("OT_TimeS") & " - " & ds_Table.Tables("TAP_OTNormal").Rows(0)("OT_TimeE")
                                ' An overtime record with no bus (the LEFT JOIN gives an empty
                                ' distance) keeps the bus chosen earlier.
                                If ds_Table.Tables("TAP_OTNormal").Rows(0)("distance") & "" <> "" Then
                                    BusCode = ds_Table.Tables("TAP_OTNormal").Rows(0)("distance") & ""
                                End If

                            End If

                        Case "H", "HD"


                    End Select

                    cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                    cExecute.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
                    cExecute.sqlParameter_Value("@p3", "NV", dr("PersonCode") & "")
                    cExecute.sqlParameter_Value("@p4", "NV", dr("Cmb1NameT") & "")
                    cExecute.sqlParameter_Value("@p5", "NV", dr("Cmb2NameT") & "")
                    cExecute.sqlParameter_Value("@p6", "NV", dr("Cmb3NameT") & "")
                    cExecute.sqlParameter_Value("@p7", "NV", dr("Cmb4NameT") & "")
                    cExecute.sqlParameter_Value("@p8", "NV", dr("Cmb5NameT") & "")
                    cExecute.sqlParameter_Value("@p9", "NV", dr("Cmb6NameT") & "")
                    cExecute.sqlParameter_Value("@p10", "NV", dr("NName") & "")
                    cExecute.sqlParameter_Value("@p11", "NM", dr("PersonID"))
                    cExecute.sqlParameter_Value("@p12", "NV", dr("ShiftCode") & "")
                    ' The type text is picked from TypeOT, and any other code, including empty, is
                    ' stored as "-".
                    Select Case dr("TypeOT") & ""
                        Case "N"
                            cExecute.sqlParameter_Value("@p13", "NV", "วันปกติ")
                        Case "H"
                            cExecute.sqlParameter_Value("@p13", "NV", "วันหยุด")
                        Case "HD"
                            cExecute.sqlParameter_Value("@p13", "NV", "วันหยุดประจำปี")
                        Case Else
                            cExecute.sqlParameter_Value("@p13", "NV", "-")
                    End Select

                    cExecute.sqlParameter_Value("@p14", "NV", BusCode)
                    cExecute.sqlParameter_Value("@p15", "NV", OT_Time)
                    cExecute.sqlParameter_Value("@p16", "NV", Time_in)
                    If Time_in = "" Then
                        cExecute.sqlParameter_Value("@p17", "NV", "ไม่มีการลงเวลา")
                    Else
                        cExecute.sqlParameter_Value("@p17", "NV", "")
                    End If

                    ' Day_MemoE, trimmed, is stored as TimeIn_Out. It is the time grouping that
                    ' Cal_Total builds its slots from.
                    cExecute.sqlParameter_Value("@p18", "NV", Day_MemoE)
                    ' No_ gets the numeric value of No_ofShift; Val turns an empty value into 0.
                    cExecute.sqlParameter_Value("@p19", "I", Val(dr("No_ofShift") & ""))
                    cExecute.ExecuteNonQuery()

                End If
            Next
            ' All inserts are committed as one unit; any failed row rolls back the whole day's
            ' rows.
            cExecute.Commit()

        Catch ex As Exception

            cExecute.Rollback()
            MsgBox("error:" + ex.Message)

        End Try

        xgp1.Visible = False
        xgp2.Visible = False
        LoadNavigation()
    End Sub


    ''' <summary>
    ''' Prints the overtime food report for the date. Formulas 1 and 2 carry the company name and
    ''' the title with the date.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
        cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\Eltezo\rptFoodeltezo.rpt"
        cry1.Formulas(1) = "TXT_Company =  ' " & LoginTime.Company_Name & " '"
        cry1.Formulas(2) = "TXT_ReportName =  'ใบสั่งข้าว Overtime  ประจำวันที่ " & Format(ccbDate.Value, "dd/MMM/yyyy") & "'"
        Try
            ds_Table.Tables("ck").Clear()
        Catch ex As Exception

        End Try
        ' The three food captions come from the setup table for this date and company: No_ 1 and 2
        ' of Type_Food 'A' and No_ 1 of 'B'. When no row is found, a fixed default caption is
        ' used.
        sqlStr = "select * from Tmp_Eltezo_setFood  Where WorkDay = '" & ConvertDate(ccbDate.Value.Date) & "'  and  No_=1  and  Type_Food ='A' and  ID_Company =" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            cry1.Formulas(3) = "FText1 = '" & ds_Table.Tables("ck").Rows(0)("Name_") & "" & "'"
        Else
            cry1.Formulas(3) = "FText1 = '" & "อาหาร 1" & "'"
        End If

        Try
            ds_Table.Tables("ck").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "select * from Tmp_Eltezo_setFood  Where WorkDay = '" & ConvertDate(ccbDate.Value.Date) & "'  and  No_=2  and  Type_Food ='A' and  ID_Company =" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            cry1.Formulas(4) = "FText2 = '" & ds_Table.Tables("ck").Rows(0)("Name_") & "" & "'"
        Else
            cry1.Formulas(4) = "FText2 = '" & "อาหาร 2" & "'"
        End If

        Try
            ds_Table.Tables("ck").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "select * from Tmp_Eltezo_setFood  Where WorkDay = '" & ConvertDate(ccbDate.Value.Date) & "'  and  No_=1  and  Type_Food ='B' and  ID_Company =" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            cry1.Formulas(5) = "FText3 = '" & ds_Table.Tables("ck").Rows(0)("Name_") & "" & "'"
        Else
            cry1.Formulas(5) = "FText3 = '" & "ขนม" & "'"
        End If

        ' R1 selects detail mode 1; any other choice passes 2.
        If R1.Checked = True Then
            cry1.Formulas(6) = "CkDetial = 1"
        Else
            cry1.Formulas(6) = "CkDetial = 2"
        End If

        ' The report's rows are limited to this date and company by the query set in SQLQuery.
        sqlStr = "select * from tmp_FoodElteZo  Where Date_ = '" & ConvertDate(ccbDate.Value.Date) & "'  and IDCompany =" & LoginTime.ID_Company
        cry1.SQLQuery = sqlStr
        cry1.Action = 1

    End Sub

    ''' <summary>
    ''' Choosing a date in the picker reloads all grids and button states for that date.
    ''' </summary>
    Private Sub ccbDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDate.CloseUp
        LoadNavigation()

    End Sub


    ''' <summary>
    ''' Reads the closure flag for the date and sets up the buttons from it. The True positions in
    ''' the SetToolsBar flags line up with tags 3, 4 and 13 in tlbMenubar_ButtonClick.
    ''' </summary>
    Public Sub CkButton_save()
        Try
            ds_Table.Tables("tmp_ShuttleServiceClose").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT *   FROM    tmp_ShuttleServiceClose  Where Date_ = '" & ConvertDate(ccbDate.Value.Date) & "'  and IDCompany =" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "tmp_ShuttleServiceClose", False)

        ' Closed date: only reopen (3) and exit (13) are available, and recalculating is blocked
        ' while export is enabled. Open date: only close (4) and exit are available, and
        ' recalculating is allowed while export is off.
        If ds_Table.Tables("tmp_ShuttleServiceClose").Rows.Count > 0 Then
            SetToolsBar(tlbMenubar, False, False, True, False, False, False, False, False, False, False, False, False, True, "")
            Button1.Enabled = False
            Button2.Enabled = True
        Else
            SetToolsBar(tlbMenubar, False, False, False, True, False, False, False, False, False, False, False, False, True, "")
            Button1.Enabled = True
            Button2.Enabled = False
        End If

    End Sub

    Private Sub ccbDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccbDate.Click

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim fExport As New frmExportProcess
            ' A copy of "H" is added because a DataTable can belong to only one DataSet, and
            ' adding ds's own table would throw. If "H" has not been loaded, the exception is
            ' caught and shown.
            fExport.ds_.Tables.Add(ds.Tables("H").Copy)
            fExport.gdxExport = grdBus
            fExport.Old_DaTA_ = "Export Excel"
            fExport.New_DaTA_ = Me.Name
            fExport.ShowDialog()

        Catch ex As Exception
            MsgBox("error:" + ex.Message)
        End Try

    End Sub
#End Region
End Class
