' Sets up the time grid gexTime for the process type in use and loads the person list that drives
' the navigation tree gexTree. set_security_Ck24 adds two columns when absent, shades them with
' format conditions and binds their drop-down to a lookup table. Add_DRAVOFEN, ADD_Raldavan and
' Add_Cyretix each add a layout of tmp_ columns, and setFormat adds computed display columns to
' the already loaded DataLoad table. LoadNavigation refills ds_Navigation and rebinds the tree,
' and _Find selects a person there before reloading data. The datasets below and sqlStr are shared
' by these methods.
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmAfterProcessDay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the "Navigation" table that LoadNavigation fills; gexTree and mcc_PersonID are both
    ''' bound to this one DataSet, so they show the same rows.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    ''' <summary>
    ''' Lookup tables such as "PNM_Cmb6" live here for the life of the form, so repeated calls
    ''' refill the same table instead of creating a new one.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Fills ds_Table through GetDataset; set_security_Ck24 uses it for the drop-down lookup.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' setFormat reads the "DataLoad" table from this DataSet, so that table must be loaded first;
    ''' otherwise dt is Nothing and the first Columns.Add fails.
    ''' </summary>
    Dim ds_DataLoad As New DataSet
    ''' <summary>
    ''' When this is "R", LoadNavigation uses L_Wh_NoResig and adds Resignstatus=0; any other value,
    ''' Nothing included, uses L_Wh with no status filter.
    ''' </summary>
    Dim ckRe As String

    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel

    ''' <summary>
    ''' Adds the ID_JobOT and Unfinish_Work_US columns if they are missing, adds highlight rules for
    ''' them, then reloads the PNM_Cmb6 lookup and binds DropDown4 to it.
    ''' </summary>
    Public Sub set_security_Ck24()

        Dim FCjod As Janus.Windows.GridEX.GridEXFormatCondition

        ' The column is created only in the Catch block, so this check depends on the lookup
        ' raising an exception when the column is missing. If the column exists, nothing runs and
        ' a second call adds no duplicate.
        Try
            If gexTime.Tables(0).Columns("ID_JobOT").Key = "ID_JobOT" Then
            End If

        Catch ex As Exception
            gexTime.Tables(0).Columns.Add("ID_JobOT")
            gexTime.Tables(0).Columns("ID_JobOT").DataMember = "ID_JobOT"
            gexTime.Tables(0).Columns("ID_JobOT").Caption = M_Declared.LoginTime.L_Cmb6
            gexTime.Tables(0).Columns("ID_JobOT").EditType = Janus.Windows.GridEX.EditType.NoEdit
            gexTime.Tables(0).Columns("ID_JobOT").Width = 200
            gexTime.Tables(0).Columns("ID_JobOT").CellStyle.BackColor = Color.LavenderBlush

            ' DropDown4 must already exist on gexTime; its rows come from the PNM_Cmb6 lookup
            ' bound at the end of this method.
            gexTime.Tables(0).Columns("ID_JobOT").DropDown = gexTime.DropDowns("DropDown4")
        End Try
        Try
            If gexTime.Tables(0).Columns("Unfinish_Work_US").Key = "Unfinish_Work_US" Then

            End If
        Catch ex As Exception
            gexTime.Tables(0).Columns.Add("Unfinish_Work_US")
            gexTime.Tables(0).Columns("Unfinish_Work_US").DataMember = "Unfinish_Work_US"
            gexTime.Tables(0).Columns("Unfinish_Work_US").Caption = "หน่วยงาน"
            gexTime.Tables(0).Columns("Unfinish_Work_US").EditType = Janus.Windows.GridEX.EditType.NoEdit
            gexTime.Tables(0).Columns("Unfinish_Work_US").Width = 80
            gexTime.Tables(0).Columns("Unfinish_Work_US").CellStyle.BackColor = Color.LavenderBlush
        End Try

        ' Both conditions use the same test on Unfinish_Work_US but colour different target
        ' columns, so a row whose value differs from the given text gets both cells shaded. Unlike
        ' the columns, conditions are added on every call, so calling again appends duplicate
        ' conditions.
        FCjod = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Unfinish_Work_US"), Janus.Windows.GridEX.ConditionOperator.NotEqual, "ประจำ")
        FCjod.TargetColumn = gexTime.RootTable.Columns("Unfinish_Work_US")
        FCjod.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
        gexTime.RootTable.FormatConditions.Add(FCjod)

        FCjod = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Unfinish_Work_US"), Janus.Windows.GridEX.ConditionOperator.NotEqual, "ประจำ")
        FCjod.TargetColumn = gexTime.RootTable.Columns("ID_JobOT")
        FCjod.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
        gexTime.RootTable.FormatConditions.Add(FCjod)
        Try
            ' Clearing first keeps a refill from stacking onto the old rows. On the first call the
            ' table does not exist yet and the failed lookup is swallowed.
            ds_Table.Tables("PNM_Cmb6").Clear()
        Catch ex As Exception

        End Try
        ' The aliases give the filled table the column names ID and NName in place of the source
        ' names.
        sqlStr = "   Select cmb6ID as ID,Cmb6NameT as NName  from PNM_Cmb6"
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_Cmb6", False)

        ' Rebinding after each refill points DropDown4 at the current contents of PNM_Cmb6.
        Dim drop1 As Janus.Windows.GridEX.GridEX = gexTime.DropDowns("DropDown4")
        drop1.SetDataBinding(ds_Table, "PNM_Cmb6")
    End Sub
    ''' <summary>
    ''' When CkShow_Job is False, hides Special1, unbinds any tmp_ columns and returns. Otherwise it
    ''' adds six tmp_ columns with shading for non-zero values and points Special1 at tmp_8.
    ''' </summary>
    Public Sub Add_DRAVOFEN()

        If DRAVOFEN.CkShow_Job = False Then
            gexTime.Tables(0).Columns("Special1").Visible = False
            ' Each unbinding has its own Try, so a missing column does not stop the others from
            ' being cleared.
            Try
                gexTime.Tables(0).Columns("tmp_1").DataMember = ""
            Catch ex As Exception
            End Try
            Try
                gexTime.Tables(0).Columns("tmp_2").DataMember = ""
            Catch ex As Exception
            End Try
            Try
                gexTime.Tables(0).Columns("tmp_3").DataMember = ""
            Catch ex As Exception
            End Try
            Try
                gexTime.Tables(0).Columns("tmp_4").DataMember = ""
            Catch ex As Exception
            End Try
            Try
                gexTime.Tables(0).Columns("tmp_5").DataMember = ""
            Catch ex As Exception
            End Try
            Try
                gexTime.Tables(0).Columns("tmp_6").DataMember = ""
            Catch ex As Exception
            End Try
            Try
                gexTime.Tables(0).Columns("Special1").DataMember = ""
            Catch ex As Exception
            End Try

            ' Leaving here skips the column creation below, so in this mode the grid gets no new
            ' tmp_ columns.
            Exit Sub
        End If

        ' Add_DRAVOFEN, ADD_Raldavan and Add_Cyretix add columns under the same keys, tmp_1
        ' onward, so only one of these layouts is used on a grid.
        gexTime.Tables(0).Columns.Add("tmp_1")
        ' Captions alternate between JOB and OT entries, and each column binds to the data field
        ' of the same name.
        gexTime.Tables(0).Columns("tmp_1").Caption = "JOB 1"
        gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"

        gexTime.Tables(0).Columns("tmp_1").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_1").Width = 60

        gexTime.Tables(0).Columns.Add("tmp_2")
        gexTime.Tables(0).Columns("tmp_2").Caption = "OT1"
        gexTime.Tables(0).Columns("tmp_2").DataMember = "tmp_2"

        gexTime.Tables(0).Columns("tmp_2").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_2").Width = 60

        gexTime.Tables(0).Columns.Add("tmp_3")
        gexTime.Tables(0).Columns("tmp_3").Caption = "JOB 2"
        gexTime.Tables(0).Columns("tmp_3").DataMember = "tmp_3"

        gexTime.Tables(0).Columns("tmp_3").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_3").Width = 60

        gexTime.Tables(0).Columns.Add("tmp_4")
        gexTime.Tables(0).Columns("tmp_4").Caption = "OT2"
        gexTime.Tables(0).Columns("tmp_4").DataMember = "tmp_4"

        gexTime.Tables(0).Columns("tmp_4").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_4").Width = 60

        gexTime.Tables(0).Columns.Add("tmp_5")
        gexTime.Tables(0).Columns("tmp_5").Caption = "JOB 3"
        gexTime.Tables(0).Columns("tmp_5").DataMember = "tmp_5"

        gexTime.Tables(0).Columns("tmp_5").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_5").Width = 60

        gexTime.Tables(0).Columns.Add("tmp_6")
        gexTime.Tables(0).Columns("tmp_6").Caption = "OT3"
        gexTime.Tables(0).Columns("tmp_6").DataMember = "tmp_6"

        gexTime.Tables(0).Columns("tmp_6").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_6").Width = 60


        Dim FCjod As Janus.Windows.GridEX.GridEXFormatCondition

        ' The loop covers tmp_1 to tmp_6, matching the six columns just added. A cell is shaded
        ' when its value is not 0, so a tmp_3 of 0 stays plain and a tmp_3 of 45 is coloured.
        For i As Integer = 1 To 6
            FCjod = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("tmp_" & i), Janus.Windows.GridEX.ConditionOperator.NotEqual, 0)
            FCjod.TargetColumn = gexTime.RootTable.Columns("tmp_" & i)

            FCjod.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
            gexTime.RootTable.FormatConditions.Add(FCjod)
        Next


        ' Special1 must already be a grid column. It is rebound to tmp_8, a data field this method
        ' does not add as a grid column, so the loaded data has to supply tmp_8.
        gexTime.Tables(0).Columns("Special1").Caption = "ค่า JOB รวม"
        gexTime.Tables(0).Columns("Special1").DataMember = "tmp_8"
    End Sub


    ''' <summary>
    ''' Adds six tmp_ columns. The first four show the divided values tmp_1T to tmp_4T, and the last
    ''' two show raw tmp_5 and tmp_6. Unlike the other two layouts, it adds no format conditions.
    ''' </summary>
    Public Sub ADD_Raldavan()

        gexTime.Tables(0).Columns.Add("tmp_1")
        gexTime.Tables(0).Columns("tmp_1").Caption = "ปกติ 6-23"
        gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1T"
        gexTime.Tables(0).Columns("tmp_1").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_1").Width = 60
        ' The Key assignment repeats the key already passed to Columns.Add.
        gexTime.Tables(0).Columns("tmp_1").Key = "tmp_1"

        gexTime.Tables(0).Columns.Add("tmp_2")
        gexTime.Tables(0).Columns("tmp_2").Caption = "ปกติ 23-6"
        gexTime.Tables(0).Columns("tmp_2").DataMember = "tmp_2T"
        gexTime.Tables(0).Columns("tmp_2").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_2").Width = 60
        gexTime.Tables(0).Columns("tmp_2").Key = "tmp_2"

        gexTime.Tables(0).Columns.Add("tmp_3")
        gexTime.Tables(0).Columns("tmp_3").Caption = "โอที 6-23"
        gexTime.Tables(0).Columns("tmp_3").DataMember = "tmp_3T"
        gexTime.Tables(0).Columns("tmp_3").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_3").Width = 60
        gexTime.Tables(0).Columns("tmp_3").Key = "tmp_3"

        gexTime.Tables(0).Columns.Add("tmp_4")
        gexTime.Tables(0).Columns("tmp_4").Caption = "โอที 23-6"
        gexTime.Tables(0).Columns("tmp_4").DataMember = "tmp_4T"
        gexTime.Tables(0).Columns("tmp_4").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_4").Width = 60
        gexTime.Tables(0).Columns("tmp_4").Key = "tmp_4"


        gexTime.Tables(0).Columns.Add("tmp_5")
        gexTime.Tables(0).Columns("tmp_5").Caption = "จำนวนเงิน ปกติ"
        gexTime.Tables(0).Columns("tmp_5").DataMember = "tmp_5"
        gexTime.Tables(0).Columns("tmp_5").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_5").Width = 60


        gexTime.Tables(0).Columns.Add("tmp_6")
        gexTime.Tables(0).Columns("tmp_6").Caption = "จำนวนเงิน โอที"
        gexTime.Tables(0).Columns("tmp_6").DataMember = "tmp_6"
        gexTime.Tables(0).Columns("tmp_6").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_6").Width = 60


    End Sub

    ''' <summary>
    ''' Adds eight columns, tmp_1 to tmp_8, each bound to the data field of the same name, and
    ''' shades any non-zero cell.
    ''' </summary>
    Public Sub Add_Cyretix()

        gexTime.Tables(0).Columns.Add("tmp_1")
        gexTime.Tables(0).Columns("tmp_1").Caption = "Rank A"
        gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"

        gexTime.Tables(0).Columns("tmp_1").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_1").Width = 60

        gexTime.Tables(0).Columns.Add("tmp_2")
        gexTime.Tables(0).Columns("tmp_2").Caption = "RankOT A"
        gexTime.Tables(0).Columns("tmp_2").DataMember = "tmp_2"

        gexTime.Tables(0).Columns("tmp_2").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_2").Width = 60


        gexTime.Tables(0).Columns.Add("tmp_3")
        gexTime.Tables(0).Columns("tmp_3").Caption = "Rank B"
        gexTime.Tables(0).Columns("tmp_3").DataMember = "tmp_3"

        gexTime.Tables(0).Columns("tmp_3").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_3").Width = 60

        gexTime.Tables(0).Columns.Add("tmp_4")
        gexTime.Tables(0).Columns("tmp_4").Caption = "RankOT B"
        gexTime.Tables(0).Columns("tmp_4").DataMember = "tmp_4"

        gexTime.Tables(0).Columns("tmp_4").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_4").Width = 60


        gexTime.Tables(0).Columns.Add("tmp_5")
        gexTime.Tables(0).Columns("tmp_5").Caption = "Rank C"
        gexTime.Tables(0).Columns("tmp_5").DataMember = "tmp_5"

        gexTime.Tables(0).Columns("tmp_5").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_5").Width = 60

        gexTime.Tables(0).Columns.Add("tmp_6")
        gexTime.Tables(0).Columns("tmp_6").Caption = "RankOT C"
        gexTime.Tables(0).Columns("tmp_6").DataMember = "tmp_6"
        gexTime.Tables(0).Columns("tmp_6").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_6").Width = 60


        gexTime.Tables(0).Columns.Add("tmp_7")
        gexTime.Tables(0).Columns("tmp_7").Caption = "Skill"
        gexTime.Tables(0).Columns("tmp_7").DataMember = "tmp_7"
        gexTime.Tables(0).Columns("tmp_7").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_7").Width = 60
        gexTime.Tables(0).Columns.Add("tmp_8")
        gexTime.Tables(0).Columns("tmp_8").Caption = "SkillOT"
        gexTime.Tables(0).Columns("tmp_8").DataMember = "tmp_8"
        gexTime.Tables(0).Columns("tmp_8").EditType = Janus.Windows.GridEX.EditType.NoEdit
        gexTime.Tables(0).Columns("tmp_8").Width = 60
        Dim FCjod As Janus.Windows.GridEX.GridEXFormatCondition

        ' The upper bound of 8 matches the eight columns added above. Changing the column count
        ' means changing this bound as well.
        For i As Integer = 1 To 8
            FCjod = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("tmp_" & i), Janus.Windows.GridEX.ConditionOperator.NotEqual, 0)
            FCjod.TargetColumn = gexTime.RootTable.Columns("tmp_" & i)

            FCjod.FormatStyle.BackColor = Color.FromArgb(100, 10, 250)
            gexTime.RootTable.FormatConditions.Add(FCjod)
        Next

    End Sub

    Private Sub gexTime_CellValueChanged(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexTime.CellValueChanged

    End Sub

    Private Sub gexTime_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTime.FormattingRow
    End Sub
    ''' <summary>
    ''' Only TypeProcess 322 or 138 changes anything here. For those values Special1 gets its
    ''' caption and is shown, and OTP1 is shown only when S_ckMoney is True, with a different
    ''' caption in each case.
    ''' </summary>
    Public Sub CheckShow()
        If LoginTime.TypeProcess = 322 Or LoginTime.TypeProcess = 138 Then
            gexTime.Tables(0).Columns("Special1").Caption = "เงินค่ากะ %(ครั้ง)"
            gexTime.Tables(0).Columns("Special1").Visible = True
            If M_Declared.LoginTime.S_ckMoney = True Then
                gexTime.Tables(0).Columns("OTP1").Caption = "เงินค่ากะ % บาท"
                gexTime.Tables(0).Columns("OTP1").Visible = True
            Else
                gexTime.Tables(0).Columns("OTP1").Caption = "เงินค่ากะ %"
                gexTime.Tables(0).Columns("OTP1").Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hides MenuItem14 and MenuItem15 and changes nothing else.
    ''' </summary>
    Public Sub RSP()
        MenuItem14.Visible = False
        MenuItem15.Visible = False
    End Sub

    ''' <summary>
    ''' Adds computed string columns to the DataLoad table. Because Columns.Add refuses a name that
    ''' already exists, this must run only once per loaded table; a second call raises a
    ''' duplicate-name error.
    ''' </summary>
    Public Sub setFormat()
        Dim dt As DataTable = ds_DataLoad.Tables("DataLoad")

        dt.Columns.Add(New DataColumn("S_Late_TimeIn", GetType(String)))
        ' Splits a minute count into hours and minutes. For 125 the remainder is 5 and (125-5)/60
        ' is 2, and since 5 is below 10 and not 0 it gets a leading '0', giving "2:05". For 130
        ' the result is "2:10". For 120 the remainder 0 is not padded, giving "2:0".
        dt.Columns("S_Late_TimeIn").Expression = "((Late_TimeIn-(Late_TimeIn%60))/60)+':'+iif((Late_TimeIn%60)<10 and (Late_TimeIn%60)<>0,'0'+(Late_TimeIn%60),(Late_TimeIn%60))"
        dt.Columns.Add(New DataColumn("S_Late_TimeIn_cut", GetType(String)))
        dt.Columns("S_Late_TimeIn_Cut").Expression = "((Late_TimeIn_Cut-(Late_TimeIn_Cut%60))/60)+':'+iif((Late_TimeIn_Cut%60)<10 and (Late_TimeIn_Cut%60)<>0,'0'+(Late_TimeIn_Cut%60),(Late_TimeIn_Cut%60))"
        dt.Columns.Add(New DataColumn("S_Beforce_TimeOut_Break", GetType(String)))
        dt.Columns("S_Beforce_TimeOut_Break").Expression = "((Beforce_TimeOut_Break-(Beforce_TimeOut_Break%60))/60)+':'+iif((Beforce_TimeOut_Break%60)<10 and (Beforce_TimeOut_Break%60)<>0,'0'+(Beforce_TimeOut_Break%60),(Beforce_TimeOut_Break%60))"
        dt.Columns.Add(New DataColumn("S_Late_TimeIn_Break", GetType(String)))
        dt.Columns("S_Late_TimeIn_Break").Expression = "((Late_TimeIn_Break-(Late_TimeIn_Break%60))/60)+':'+iif((Late_TimeIn_Break%60)<10 and (Late_TimeIn_Break%60)<>0,'0'+(Late_TimeIn_Break%60),(Late_TimeIn_Break%60))"
        dt.Columns.Add(New DataColumn("S_Beforce_TimeOut", GetType(String)))
        dt.Columns("S_Beforce_TimeOut").Expression = "((Beforce_TimeOut-(Beforce_TimeOut%60))/60)+':'+iif((Beforce_TimeOut%60)<10 and (Beforce_TimeOut%60)<>0,'0'+(Beforce_TimeOut%60),(Beforce_TimeOut%60))"
        dt.Columns.Add(New DataColumn("S_Beforce_TimeOut_Cut", GetType(String)))
        dt.Columns("S_Beforce_TimeOut_Cut").Expression = "((Beforce_TimeOut_Cut-(Beforce_TimeOut_Cut%60))/60)+':'+iif((Beforce_TimeOut_Cut%60)<10 and (Beforce_TimeOut_Cut%60)<>0,'0'+(Beforce_TimeOut_Cut%60),(Beforce_TimeOut_Cut%60))"
        ' OTH1 to OTH6 use the same hours:minutes pattern as the late and early columns above.
        dt.Columns.Add(New DataColumn("S_OTH1", GetType(String)))
        dt.Columns("S_OTH1").Expression = "((OTH1-(OTH1%60))/60)+':'+iif((OTH1%60)<10 and (OTH1%60)<>0,'0'+(OTH1%60),(OTH1%60))"
        dt.Columns.Add(New DataColumn("S_OTH2", GetType(String)))
        dt.Columns("S_OTH2").Expression = "((OTH2-(OTH2%60))/60)+':'+iif((OTH2%60)<10 and (OTH2%60)<>0,'0'+(OTH2%60),(OTH2%60))"
        dt.Columns.Add(New DataColumn("S_OTH3", GetType(String)))
        dt.Columns("S_OTH3").Expression = "((OTH3-(OTH3%60))/60)+':'+iif((OTH3%60)<10 and (OTH3%60)<>0,'0'+(OTH3%60),(OTH3%60))"
        dt.Columns.Add(New DataColumn("S_OTH4", GetType(String)))
        dt.Columns("S_OTH4").Expression = "((OTH4-(OTH4%60))/60)+':'+iif((OTH4%60)<10 and (OTH4%60)<>0,'0'+(OTH4%60),(OTH4%60))"
        dt.Columns.Add(New DataColumn("S_OTH5", GetType(String)))
        dt.Columns("S_OTH5").Expression = "((OTH5-(OTH5%60))/60)+':'+iif((OTH5%60)<10 and (OTH5%60)<>0,'0'+(OTH5%60),(OTH5%60))"
        dt.Columns.Add(New DataColumn("S_OTH6", GetType(String)))
        dt.Columns("S_OTH6").Expression = "((OTH6-(OTH6%60))/60)+':'+iif((OTH6%60)<10 and (OTH6%60)<>0,'0'+(OTH6%60),(OTH6%60))"


        ' Joins the STin and STOUT values with " - " into one display column.
        dt.Columns.Add(New DataColumn("STin_OUT", GetType(String)))
        dt.Columns("STin_OUT").Expression = "STin + ' - ' + STOUT"


        ' tmp_1T to tmp_4T exist only for TypeProcess 164. ADD_Raldavan binds its first four grid
        ' columns to them, so the two must be used together.
        If LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then


            ' Each T column is its source value divided by 60, held as a string; a tmp_1 of 120
            ' shows as 2.
            dt.Columns.Add(New DataColumn("tmp_1T", GetType(String)))
            dt.Columns("tmp_1T").Expression = "(tmp_1/60) "
            dt.Columns.Add(New DataColumn("tmp_2T", GetType(String)))
            dt.Columns("tmp_2T").Expression = "(tmp_2/60) "
            dt.Columns.Add(New DataColumn("tmp_3T", GetType(String)))
            dt.Columns("tmp_3T").Expression = "(tmp_3/60) "
            dt.Columns.Add(New DataColumn("tmp_4T", GetType(String)))
            dt.Columns("tmp_4T").Expression = "(tmp_4/60) "

        End If

    End Sub

    ''' <summary>
    ''' Binds mcc_PersonID to the same DataSet and table as gexTree, so both controls see the rows
    ''' loaded by LoadNavigation.
    ''' </summary>
    Sub SetDataBindings()
        mcc_PersonID.SetDataBinding(ds_Navigation, "Navigation")
    End Sub

    Sub LoadNavigation()
        ' Clearing drops the previous person rows before the refill, so the count shown at the end
        ' reflects only this load.
        ds_Navigation.Clear()

        Dim Pic As String

        ' Either branch gives the result a PersonPic column, holding a null placeholder or the
        ' stored picture, so bound controls see the same columns in both modes.
        If ModuleLang.ck_Pic = CK_Pic_lang.CkOff Then
            Pic = "  null as PersonPic "

        Else
            Pic = " PNT_Person.PersonPic "

        End If

        ' The two queries differ only in the WHERE suffix and the Resignstatus=0 filter; both sort
        ' by PersonCode.
        If ckRe = "R" Then
            sqlStr = LoginTime.sqlPerson & ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID,  " & Pic & _
                    "  " & LoginTime.sqlForm & LoginTime.L_Wh_NoResig & "  and PNT_Person.Resignstatus=0  order by PNT_Person.PersonCode "
        Else
            sqlStr = LoginTime.sqlPerson & ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID,  " & Pic & _
                    "  " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "
        End If

        ' After the fill, gexTree is rebound and the row count is written to StatusBarPanel5, with
        ' VB converting the Integer to text.
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        gexTree.SetDataBinding(ds_Navigation, "Navigation")
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count
    End Sub


    ''' <summary>
    ''' Searches gexTree for the row whose PersonID equals ID. CkloadData runs only when a match is
    ''' found; with no match nothing else happens.
    ''' </summary>
    Sub _Find(ByVal ID As Decimal)
        If gexTree.Find(gexTree.RootTable.Columns("PersonID"), Janus.Windows.GridEX.ConditionOperator.Equal, ID, -1, 1) Then
            CkloadData()
            Return
        End If
    End Sub
End Class
