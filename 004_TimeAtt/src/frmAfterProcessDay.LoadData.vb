' Loads one person's daily time records for the date range in ccbStart and ccbEnd into the gexTime
' grid, and fills the form's name, position, label and status texts. CkloadData reads the current
' Navigation row, unbinds the grid, calls LoadData with that row's PersonID and rebinds the grid
' afterwards. LoadData builds one SQL statement chosen from the LoginTime settings and fills the
' "DataLoad" table. For cost-center setups it also fills a "TAP_TimeMachine" child table related
' by work date. Load_TotalTime_100 totals the rows LoadData has just placed in DataLoad, so it
' must run after that fill.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Partial Public Class frmAfterProcessDay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Data access object for ds_DataLoad. LoadData uses it both for the main day query and for the
    ''' TAP_TimeMachine child query.
    ''' </summary>
    Dim da_DataLoad As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' PersonID of the person last loaded; it stays empty when no navigation row exists. LoadData
    ''' resets it from its argument before the cost, picture and total lookups.
    ''' </summary>
    Private tmpID As String
    ''' <summary>
    ''' Card ID of the current navigation row, copied from the PersonCardID column each time
    ''' CkloadData finds a row.
    ''' </summary>
    Private tmpIDCard As String

    Friend WithEvents ccbEnd As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccbStart As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblName As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents T3 As System.Windows.Forms.Label
    Friend WithEvents T2 As System.Windows.Forms.Label
    Friend WithEvents T1 As System.Windows.Forms.Label
    Friend WithEvents T4 As System.Windows.Forms.Label
    Friend WithEvents CkworkCenter As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents StatusBarPanel6 As System.Windows.Forms.StatusBarPanel

#Region "ListView"

    ''' <summary>
    ''' Refreshes the whole view for the current navigation row. With no row it loads PersonID ""
    ''' and shows only the label captions without values.
    ''' </summary>
    Sub CkloadData()
        ' Detaches the grid before the dataset is cleared and refilled; SetDataBinding at the end
        ' reattaches it to the new rows.
        gexTime.DataSource = Nothing
        Try
            ' Discards unsaved grid edits in DataLoad. The Try absorbs the failure when the table
            ' does not exist yet on the first load.
            ds_DataLoad.Tables("DataLoad").RejectChanges()
        Catch ex As Exception

        End Try
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            ' Appending "" turns a missing column value into an empty string, so the labels and
            ' the IDs never receive Nothing.
            tmpIDCard = da_Navigation.DS_GetColum(Me, ds_Navigation, "PersonCardID", "Navigation") & ""
            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "PersonID", "Navigation") & "")

            tmpID = da_Navigation.DS_GetColum(Me, ds_Navigation, "PersonID", "Navigation") & ""
            lblName.Text = da_Navigation.DS_GetColum(Me, ds_Navigation, "NName", "Navigation") & ""
            TextBox1.Text = da_Navigation.DS_GetColum(Me, ds_Navigation, "PositionNameT", "Navigation") & ""

            ' For the excluded TypeProcess value, T1 to T4 are not touched here and keep whatever
            ' text they already had.
            If LoginTime.TypeProcess <> EmName_VB.P21_Brilanix_Food_Product Then
                ' This process type shows the Cmb6 caption and value in T4; all other types show
                ' Cmb4.
                If LoginTime.TypeProcess = EmName_VB.P166_Welbezo Then
                    T1.Text = LoginTime.L_Cmb1 & " : " & da_Navigation.DS_GetColum(Me, ds_Navigation, "Cmb1NameT", "Navigation") & ""
                    T2.Text = LoginTime.L_Cmb2 & " : " & da_Navigation.DS_GetColum(Me, ds_Navigation, "Cmb2NameT", "Navigation") & ""
                    T3.Text = LoginTime.L_Cmb3 & " : " & da_Navigation.DS_GetColum(Me, ds_Navigation, "Cmb3NameT", "Navigation") & ""
                    T4.Text = LoginTime.L_Cmb6 & " : " & da_Navigation.DS_GetColum(Me, ds_Navigation, "Cmb6NameT", "Navigation") & ""
                Else
                    T1.Text = LoginTime.L_Cmb1 & " : " & da_Navigation.DS_GetColum(Me, ds_Navigation, "Cmb1NameT", "Navigation") & ""
                    T2.Text = LoginTime.L_Cmb2 & " : " & da_Navigation.DS_GetColum(Me, ds_Navigation, "Cmb2NameT", "Navigation") & ""
                    T3.Text = LoginTime.L_Cmb3 & " : " & da_Navigation.DS_GetColum(Me, ds_Navigation, "Cmb3NameT", "Navigation") & ""
                    T4.Text = LoginTime.L_Cmb4 & " : " & da_Navigation.DS_GetColum(Me, ds_Navigation, "Cmb4NameT", "Navigation") & ""
                End If
            End If
        Else
            ' Val("") is 0, so this queries PersonID 0. tmpID stays empty, which skips CkLoadCost
            ' in LoadData.
            LoadData("")
            lblName.Text = ""
            TextBox1.Text = ""

            ' Unlike the branch above, this branch sets captions for every TypeProcess, including
            ' the one excluded there.
            If LoginTime.TypeProcess = EmName_VB.P166_Welbezo Then
                T1.Text = LoginTime.L_Cmb1 & " : "
                T2.Text = LoginTime.L_Cmb2 & " : "
                T3.Text = LoginTime.L_Cmb3 & " : "
                T4.Text = LoginTime.L_Cmb6 & " : "
            Else
                T1.Text = LoginTime.L_Cmb1 & " : "
                T2.Text = LoginTime.L_Cmb2 & " : "
                T3.Text = LoginTime.L_Cmb3 & " : "
                T4.Text = LoginTime.L_Cmb4 & " : "
            End If
        End If
        Try
            ' Binding failures are swallowed, which leaves the grid with no DataSource.
            gexTime.SetDataBinding(ds_DataLoad, "DataLoad")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills DataLoad with the person's TAM_TimeDay rows between the two calendar dates, ordered by
    ''' day and then shift. Each later matching If block replaces sqlStr completely, so precedence
    ''' rises down the method: the P290 block beats Ck_TransferCMID, which beats types 130, 116/14
    ''' and the default.
    ''' </summary>
    Sub LoadData(ByVal ID As String)
        ds_DataLoad.Clear()
        Reset()
        sqlStr = ""
        If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            ' Converts a minute count into an hh:mm text through CONVERT style 114 cut to 5
            ' characters. For example, tmp_1 = 90 gives "01:30", and 1500 wraps past midnight to
            ' "01:00". A value of zero or less gives ''.
            sqlStr = ", CASE WHEN tmp_1 > 0 THEN CONVERT(varchar(5), DATEADD(minute, tmp_1, 0), 114) ELSE '' END AS tmp_1T"
            sqlStr &= ", CASE WHEN tmp_2 > 0 THEN CONVERT(varchar(5), DATEADD(minute, tmp_2, 0), 114) ELSE '' END AS tmp_2T"
            sqlStr &= ", CASE WHEN tmp_3 > 0 THEN CONVERT(varchar(5), DATEADD(minute, tmp_3, 0), 114) ELSE '' END AS tmp_3T"
        End If

        ' This assignment replaces any extra columns built above, so type 213 only adds an empty
        ' tmp_8X column.
        If LoginTime.TypeProcess = 213 Then
            sqlStr = ", ''  AS tmp_8X "
        End If


        ' Default query. Ck_TypeOT is 1 when TypeOT is 'H' or 'HD'. Ck_payHoliday is 1 when a
        ' TAP_Person_NotPayHoliday row exists for that person and day. Val(ID) makes the PersonID
        ' a number, and "" gives 0.
        sqlStr = "SELECT TAM_TimeDay.*  " & sqlStr & ", CASE WHEN TypeOT='H' or TypeOT='HD'  THEN cast(1 as bit) ELSE cast(0 as bit) END AS Ck_TypeOT " &
                            ", CASE WHEN TAP_Person_NotPayHoliday.Date_NotPayHoliday IS NULL THEN CAST(0 AS bit) ELSE CAST(1 AS bit) END AS Ck_payHoliday   " &
              "FROM TAM_TimeDay  " &
              " LEFT OUTER JOIN  TAP_Person_NotPayHoliday ON  TAM_TimeDay.PersonID =  TAP_Person_NotPayHoliday.PersonID AND   TAM_TimeDay.WorkDay =  TAP_Person_NotPayHoliday.Date_NotPayHoliday " &
              " Where  TAM_TimeDay.PersonID=" & Val(ID) & "  and TAM_TimeDay.WorkDay " &
              "between '" & ConvertDate(ccbStart.Value) & "' and '" & ConvertDate(ccbEnd.Value) & "'    " &
              "order by  TAM_TimeDay.WorkDay ,TAM_TimeDay.No_ofShift"

        ' Adds the daily OTB and OTA columns from TAP_TmpOTAutobyDay, matched on person and date,
        ' and drops any extra columns from the default query.
        If LoginTime.TypeProcess = 116 Or LoginTime.TypeProcess = 14 Then
            sqlStr = "SELECT TAM_TimeDay.* , TAP_TmpOTAutobyDay.OTB, TAP_TmpOTAutobyDay.OTA   " &
              ", CASE WHEN TypeOT='H' or TypeOT='HD'  THEN cast(1 as bit) ELSE cast(0 as bit) END AS Ck_TypeOT  " &
                     ", CASE WHEN TAP_Person_NotPayHoliday.Date_NotPayHoliday IS NULL THEN CAST(0 AS bit) ELSE CAST(1 AS bit) END AS Ck_payHoliday  " &
              "FROM    TAM_TimeDay" &
              " LEFT OUTER JOIN  TAP_TmpOTAutobyDay ON  TAM_TimeDay.PersonID =  TAP_TmpOTAutobyDay.PersonID AND  TAM_TimeDay.WorkDay =  TAP_TmpOTAutobyDay.Date_  " &
              " LEFT OUTER JOIN  TAP_Person_NotPayHoliday ON  TAM_TimeDay.PersonID =  TAP_Person_NotPayHoliday.PersonID AND   TAM_TimeDay.WorkDay =  TAP_Person_NotPayHoliday.Date_NotPayHoliday" &
              " Where  TAM_TimeDay.PersonID=" & Val(ID) & "  and TAM_TimeDay.WorkDay " &
              "between '" & ConvertDate(ccbStart.Value) & "' and '" & ConvertDate(ccbEnd.Value) & "' " &
              "  order by TAM_TimeDay.WorkDay ,TAM_TimeDay.No_ofShift"
        End If

        ' Adds Note_SPS from Tmp_NoteSPS, matched on person and work date.
        If LoginTime.TypeProcess = 130 Then
            sqlStr = " SELECT     TAM_TimeDay.*, Tmp_NoteSPS.Note_SPS " _
               & " , CASE WHEN TypeOT='H' or TypeOT='HD'  THEN cast(1 as bit) ELSE cast(0 as bit) END AS Ck_TypeOT  " _
               & ", CASE WHEN TAP_Person_NotPayHoliday.Date_NotPayHoliday IS NULL THEN CAST(0 AS bit) ELSE CAST(1 AS bit) END AS Ck_payHoliday " _
               & "   FROM    TAM_TimeDay LEFT OUTER JOIN " _
               & " Tmp_NoteSPS ON TAM_TimeDay.PersonID = Tmp_NoteSPS.PersonID AND TAM_TimeDay.WorkDay = Tmp_NoteSPS.WorkDate_ " _
               & "  LEFT OUTER JOIN  TAP_Person_NotPayHoliday ON  TAM_TimeDay.PersonID =  TAP_Person_NotPayHoliday.PersonID AND   TAM_TimeDay.WorkDay =  TAP_Person_NotPayHoliday.Date_NotPayHoliday " _
               & " Where  TAM_TimeDay.PersonID=" & Val(ID) & "  and TAM_TimeDay.WorkDay " _
               & "between '" & ConvertDate(ccbStart.Value) & "' and '" & ConvertDate(ccbEnd.Value) & "' " _
               & "  order by TAM_TimeDay.WorkDay ,TAM_TimeDay.No_ofShift"
        End If

        ' Adds CM2_User from TAM_TimeDay_tmp, matched on person, day and shift number. The P290
        ' block below builds the same query.
        If LoginTime.Ck_TransferCMID = 1 Then
            sqlStr = "SELECT TAM_TimeDay.* , TAM_TimeDay_tmp.CM2_User " &
               ", CASE WHEN TypeOT='H' or TypeOT='HD'  THEN cast(1 as bit) ELSE cast(0 as bit) END AS Ck_TypeOT " &
              ", CASE WHEN TAP_Person_NotPayHoliday.Date_NotPayHoliday IS NULL THEN CAST(0 AS bit) ELSE CAST(1 AS bit) END AS Ck_payHoliday   " &
                 "FROM   TAM_TimeDay LEFT OUTER JOIN " &
                   " TAM_TimeDay_tmp ON TAM_TimeDay.PersonID = TAM_TimeDay_tmp.PersonID AND " &
                   "TAM_TimeDay.WorkDay = TAM_TimeDay_tmp.WorkDay AND " &
                   "TAM_TimeDay.No_ofShift = TAM_TimeDay_tmp.No_ofShift" &
              " LEFT OUTER JOIN  TAP_Person_NotPayHoliday ON TAM_TimeDay.PersonID = TAP_Person_NotPayHoliday.PersonID AND TAM_TimeDay.WorkDay = TAP_Person_NotPayHoliday.Date_NotPayHoliday  " &
            " Where  TAM_TimeDay.PersonID=" & Val(ID) & "  and TAM_TimeDay.WorkDay " &
              "between '" & ConvertDate(ccbStart.Value) & "' and '" & ConvertDate(ccbEnd.Value) & "'   " &
              "order by  TAM_TimeDay.WorkDay ,TAM_TimeDay.No_ofShift"
        End If

        If LoginTime.TypeProcess = EmName_VB.P290_Food_ZendeZa Then
            sqlStr = "SELECT TAM_TimeDay.* , TAM_TimeDay_tmp.CM2_User " &
               ", CASE WHEN TypeOT='H' or TypeOT='HD'  THEN cast(1 as bit) ELSE cast(0 as bit) END AS Ck_TypeOT " &
              ", CASE WHEN TAP_Person_NotPayHoliday.Date_NotPayHoliday IS NULL THEN CAST(0 AS bit) ELSE CAST(1 AS bit) END AS Ck_payHoliday   " &
                 "FROM   TAM_TimeDay LEFT OUTER JOIN " &
                   " TAM_TimeDay_tmp ON TAM_TimeDay.PersonID = TAM_TimeDay_tmp.PersonID AND " &
                   "TAM_TimeDay.WorkDay = TAM_TimeDay_tmp.WorkDay AND " &
                   "TAM_TimeDay.No_ofShift = TAM_TimeDay_tmp.No_ofShift" &
              " LEFT OUTER JOIN  TAP_Person_NotPayHoliday ON TAM_TimeDay.PersonID = TAP_Person_NotPayHoliday.PersonID AND TAM_TimeDay.WorkDay = TAP_Person_NotPayHoliday.Date_NotPayHoliday  " &
            " Where  TAM_TimeDay.PersonID=" & Val(ID) & "  and TAM_TimeDay.WorkDay " &
              "between '" & ConvertDate(ccbStart.Value) & "' and '" & ConvertDate(ccbEnd.Value) & "'   " &
              "order by  TAM_TimeDay.WorkDay ,TAM_TimeDay.No_ofShift"
        End If


        ' Turns off constraint checks so the fills and the relation added below do not throw on
        ' rows that break keys or links.
        ds_DataLoad.EnforceConstraints = False
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)

        ' Set before LoadData_Detail and the cost, picture and total calls, all of which use the
        ' ID just loaded.
        tmpID = ID
        LoadData_Detail(ID)

        ' Rebuilds the child work-center table under each day. The old rows are cleared and the
        ' old relation is removed first, because adding a relation whose name already exists would
        ' fail. Each Try covers the first call, when neither exists yet.
        If LoginTime.Ck_Costcenter = 1 Or LoginTime.TypeProcess = EmName_VB.P252_SYRILIN Then
            Try
                ds_DataLoad.Tables("TAP_TimeMachine").Clear()
            Catch ex As Exception
            End Try
            Try
                ds_DataLoad.Relations.Remove("TAP_TimeMachine1")
            Catch ex As Exception
            End Try


            ' Shared select list. The dbo.CTime calls convert the hour columns, while S1, S2,
            ' InCom1 and InCom2 come straight from TAP_WorkPigeon.
            sqlStr = "PersonID, work_Date, TAM_GroupProduct1ID, TAM_GroupProduct2ID, Work_TimeE" _
               & ", Work_TimeS, Work_TimeTotal,dbo.CTime(WorkH) AS WorkH" _
               & ", dbo.CTime(OT1H) AS OT1H, dbo.CTime(OT2H) AS OT2H" _
               & ", dbo.CTime(OT3H) AS OT3H, dbo.CTime(OT4H) AS OT4H" _
               & ", dbo.CTime(OT5H) AS OT5H " _
               & " ,dbo.CTime(LeaveI) AS LeaveI, dbo.CTime(LeaveD) AS LeaveD" _
               & ", dbo.CTime(Absent) AS Absent, dbo.CTime(Late) AS Late" _
               & ", dbo.CTime(Beforce) AS Beforce " _
               & " ,TAP_WorkPigeon.S1,TAP_WorkPigeon.S2  " _
               & " ,TAP_WorkPigeon.InCom1,TAP_WorkPigeon.InCom2  "

            ' The person's own rows are fetched only when the box is checked and DataLoad has
            ' rows. Otherwise PersonID 0 is queried, which still gives TAP_TimeMachine its columns
            ' for the relation below.
            If CkworkCenter.Checked Then
                If ds_DataLoad.Tables("DataLoad").Rows.Count <= 0 Then
                    sqlStr = "SELECT " & sqlStr & " " _
                       & " FROM TAP_WorkPigeon  Where TAP_WorkPigeon.PersonID=0 " _
                       & " and  exists (select * from tam_timeday where tam_timeday.PersonID=0 " _
                       & "and tam_timeday.workday=TAP_WorkPigeon.work_date " _
                       & "and tam_timeday.workday between '" & ConvertDate(ccbStart.Value) & "' " _
                       & "and '" & ConvertDate(ccbEnd.Value) & "') " _
                       & "order by work_Date ,TAM_GroupProduct2ID "
                Else
                    ' EXISTS keeps only work-center rows whose date has a TAM_TimeDay record for
                    ' the same person inside the selected range.
                    sqlStr = "SELECT " & sqlStr & " " _
                       & " FROM TAP_WorkPigeon  Where  TAP_WorkPigeon.PersonID=" & Val(ID) _
                       & " and  exists (select * from tam_timeday where tam_timeday.PersonID=" & Val(ID) _
                       & " and tam_timeday.workday=TAP_WorkPigeon.work_date " _
                       & "and tam_timeday.workday between '" & ConvertDate(ccbStart.Value) & "' " _
                       & "and '" & ConvertDate(ccbEnd.Value) & "') " _
                       & "order by work_Date ,TAM_GroupProduct2ID "
                End If

            Else
                sqlStr = "SELECT " & sqlStr & " " _
                   & " FROM TAP_WorkPigeon  Where TAP_WorkPigeon.PersonID=0 " _
                   & " and  exists (select * from tam_timeday where tam_timeday.PersonID=0 " _
                   & "and tam_timeday.workday=TAP_WorkPigeon.work_date " _
                   & "and tam_timeday.workday between '" & ConvertDate(ccbStart.Value) & "' " _
                   & "and '" & ConvertDate(ccbEnd.Value) & "') " _
                   & "order by work_Date ,TAM_GroupProduct2ID "
            End If

            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "TAP_TimeMachine", False)


            Try
                ' Links each day (WorkDay) to its work-center rows (work_Date) and points the
                ' grid's first child table at that relation. A failure is swallowed, and the child
                ' table then keeps its previous DataMember.
                ds_DataLoad.Relations.Add("TAP_TimeMachine1", ds_DataLoad.Tables("DataLoad").Columns("WorkDay"), ds_DataLoad.Tables("TAP_TimeMachine").Columns("work_Date"))
                gexTime.RootTable.ChildTables(0).DataMember = "TAP_TimeMachine1"
            Catch ex As Exception
            End Try

        End If

        ' CDbl is used here, so this call only runs for a nonempty ID.
        If tmpID <> "" Then
            CkLoadCost(CDbl(tmpID))
        End If
        PictureBox5.Image = EmpPic(tmpID)

        ' Only types 240 and P231 write the status text; other types leave StatusBarPanel6 as it
        ' was.
        If LoginTime.TypeProcess = 240 Then
            StatusBarPanel6.Text = Load_TotalTime_60(Val(tmpID))
        End If
        If LoginTime.TypeProcess = EmName_VB.P231_ForEdit Then
            StatusBarPanel6.Text = Load_TotalTime_100(Val(tmpID))
        End If

    End Sub
    ''' <summary>
    ''' Builds a status line comparing the required working time with the worked time for the
    ''' person. The worked time is the sum of C_DayInc_D over the rows currently in DataLoad.
    ''' </summary>
    Function Load_TotalTime_100(ByVal ID As Double) As String
        Dim requiredMinutes As Double = 0
        Dim workedMinutes As Double = 0
        Dim StrTotal As String = ""
        Dim strWork As String = ""
        Dim rows As DataRow
        Try
            ' Empties the result table from any earlier call; the Try covers the first call, when
            ' the table does not exist yet.
            ds_Table.Tables("TAP_TimSheet_LogWorkOT").Clear()
        Catch ex As Exception
        End Try

        ' Reads the person's TotalH from TAP_TimSheet_LogWork for the year and month of ccbStart
        ' with P_ = 1. The LEFT JOINs still return the person's row when no log exists, and TotalH
        ' is then null.
        sqlStr = "   Select  PNM_EmpType.EmpTypeCode , TAP_TimSheet_LogWork.TotalH    " &
            "From PNT_Person LEFT OUTER JOIN  TAP_TimSheet_LogWorkOT " _
            & " ON PNT_Person.PersonID = TAP_TimSheet_LogWorkOT.PersonID   " & "LEFT OUTER JOIN  TAP_TimSheet_LogWork  ON PNT_Person.PersonID = TAP_TimSheet_LogWork.PersonID  " &
            "    and  (  TAP_TimSheet_LogWork.Y_=" & ccbStart.Value.Year & " and TAP_TimSheet_LogWork.M_=" & ccbStart.Value.Month & " and " &
            "TAP_TimSheet_LogWork.P_=1  )  " &
            " INNER JOIN PNM_EmpType ON  PNT_Person.EmpTypeID =  PNM_EmpType.EmpTypeID " &
             " Where PNT_Person.PersonID = " & ID

        da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimSheet_LogWorkOT", False)
        If ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows.Count > 0 Then
            ' Only the first row is used. A null TotalH becomes "" and then 0 through Val, so the
            ' required time is 0 minutes. For example, TotalH 8.5 gives 510 minutes.
            requiredMinutes = Val(ds_Table.Tables("TAP_TimSheet_LogWorkOT").Rows(0)("TotalH") & "") * 60
        End If

        ' C_DayInc_D is summed as minutes; empty values count as 0.
        For Each rows In ds_DataLoad.Tables("DataLoad").Rows
            workedMinutes += Val(rows("C_DayInc_D") & "")
        Next

        strWork = ""
        ' Integer division and Mod split the minutes into hours and minutes. For example, 510
        ' becomes 510 \ 60 = 8 and 510 Mod 60 = 30, which shows as "08:30".
        strWork = Format(requiredMinutes \ 60, "00") & ":" & Format(requiredMinutes Mod 60, "00")
        StrTotal &= "ชั่วโมงการทำงานปกติที่กำหนด = " & strWork

        strWork = Format(workedMinutes \ 60, "00") & ":" & Format(workedMinutes Mod 60, "00")
        StrTotal &= " ชั่วโมงการทำงานรวม = " & strWork

        strWork = ""
        ' Shows the difference as time worked beyond the requirement, or else as time short. For
        ' example, 540 worked against 510 required shows 30 minutes over as "00:30". Equal totals
        ' fall into the first branch with "00:00".
        If workedMinutes >= requiredMinutes Then
            workedMinutes = workedMinutes - requiredMinutes
            strWork = Format(workedMinutes \ 60, "00") & ":" & Format(workedMinutes Mod 60, "00")
            StrTotal &= "   ชั่วโมงทำงานเกินกว่าที่กำหนด = " & strWork
        Else
            workedMinutes = requiredMinutes - workedMinutes
            strWork = Format(workedMinutes \ 60, "00") & ":" & Format(workedMinutes Mod 60, "00")
            StrTotal &= "   ชั่วโมงทำงานขาด = " & strWork

        End If

        ' One line holding the required, total and over-or-short texts, each under its Thai label.
        Return StrTotal

    End Function


#End Region


End Class
