' Turns card scans into daily counts per person and per company for two configured sites, prices
' them, and shows the results. Cal_1 first checks three company records and two site settings
' rows. It then classifies each scan in the picked date range by site and by time window, and
' writes one row per person, site, period and day to Tmp_CalFood. From those rows it builds priced
' per-company rows, plus guarantee and zero placeholder rows, in Tmp_CalFood_Total. Both tables
' are emptied for the range before they are rewritten, so a rerun replaces earlier results instead
' of adding to them. LoadNavigation reads both tables back for the same range into ds, which feeds
' the two grids and the export buttons; the reports query the same tables themselves.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Globalization
Public Class frmCal_FoodBrilanix
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' ds holds the tmp_Food and tmp_FoodTotal tables that gexTime and GridEX1 bind to and that the
    ''' two export buttons copy from.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn)
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' ds_Table is the working dataset of Cal_1: the settings rows, fetched scans, grouped counts
    ''' and both output tables are built in it before being bulk-copied. LoadNavigation also fills
    ''' its own copies of the two result tables into it.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn)
    Dim ds As New DataSet
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn)
    Dim CkAED As String
    Dim GNode As TreeNode
    Public tmpID As String
    Dim GroupBy As String
    Dim dr As DataRow
    Dim ck_Loaddata As Integer
    Dim ck_loadFirst As Boolean
    Dim LabelTime(40) As String
    Dim InComeAutoTime(40) As String
    ''' <summary>
    ''' A form-level counter, used as the loop index when Cal_1 and Cal_1_bak walk the SN entries.
    ''' </summary>
    Dim i As Integer
    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False
    ''' <summary>
    ''' Only ever reset to zero at the start of each calculation.
    ''' </summary>
    Dim PgBar(2) As Long
    Private YLoad As String
    Private MLoad As String
    Private PLoad As String
    Sub LoadLang()

    End Sub
    ''' <summary>
    ''' Both pickers start at today, so the first grid load shows only rows already stored for the
    ''' current day.
    ''' </summary>
    Private Sub frmPayroll_process_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadLang()
        ccbDateS.Value = Now.Date
        ccbDateE.Value = Now.Date
        LoadNavigation()
    End Sub
    ''' <summary>
    ''' Reads stored results for the picked range and binds them to the two grids; it computes
    ''' nothing itself. It runs on load, when either date picker closes, and at the end of Cal_1.
    ''' </summary>
    Sub LoadNavigation()
        ' On the first call ds has no tmp_Food table, so Tables returns Nothing and Clear throws;
        ' the empty Catch lets that pass. Later calls start from an empty table.
        Try
            ds.Tables("tmp_Food").Clear()
        Catch ex As Exception
        End Try

        ' The inner joins drop any Tmp_CalFood row whose person, company or site code has no
        ' match, so such rows are stored but never shown. Rows are ordered by date, time, site
        ' name and company code.
        sqlStr = " SELECT COM_Company.Company_Code,PNT_Person.PersonCode ,PNT_Person.FnameT, PNT_Person.LnameT, Tmp_CalFood.* ,TAM_ConfigFood.Name "
        sqlStr &= "  FROM     Tmp_CalFood INNER JOIN   PNT_Person ON Tmp_CalFood.PersonID = PNT_Person.PersonID INNER JOIN COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company INNER JOIN    TAM_ConfigFood ON Tmp_CalFood.Code_ = TAM_ConfigFood.Code_   "
        sqlStr &= "  Where    Tmp_CalFood.Date_ Between '" & M_Num.ConvertDate(ccbDateS.Value.Date) & "' and '" & M_Num.ConvertDate(ccbDateE.Value.Date) & "'  "
        sqlStr &= "  Order by Tmp_CalFood.Date_ ,Tmp_CalFood.Time_ ,TAM_ConfigFood.Name, COM_Company.Company_Code "
        ' The same query fills both ds_Table and ds; only the ds copy is bound to gexTime and
        ' exported by Button2_Click.
        da_Table.GetDataset(ds_Table, sqlStr, "tmp_Food")
        da_Navigation.GetDataset(ds, sqlStr, "tmp_Food")
        gexTime.SetDataBinding(ds, "tmp_Food")
        ' Same first-call guard as above, for the summary table.
        Try
            ds.Tables("tmp_FoodTotal").Clear()
        Catch ex As Exception
        End Try

        ' Summary rows are joined only to the site settings, so guarantee and placeholder rows
        ' whose company_ID has no company record still appear in GridEX1.
        sqlStr = "   SELECT   Tmp_CalFood_Total.*, TAM_ConfigFood.Name  "
        sqlStr &= "  FROM    Tmp_CalFood_Total INNER JOIN   TAM_ConfigFood ON Tmp_CalFood_Total.Code_ = TAM_ConfigFood.Code_ "
        sqlStr &= "  Where   Tmp_CalFood_Total.Date_ Between '" & M_Num.ConvertDate(ccbDateS.Value.Date) & "' and '" & M_Num.ConvertDate(ccbDateE.Value.Date) & "'  "
        sqlStr &= "  Order by   Tmp_CalFood_Total.Date_   , Tmp_CalFood_Total.Company_NameT ,Tmp_CalFood_Total.Period  "
        da_Table.GetDataset(ds_Table, sqlStr, "tmp_FoodTotal")
        da_Navigation.GetDataset(ds, sqlStr, "tmp_FoodTotal")
        GridEX1.SetDataBinding(ds, "tmp_FoodTotal")
    End Sub
    Sub CkloadData()


    End Sub
    Sub LoadData(ByVal ID As String)


    End Sub

    ''' <summary>
    ''' Acts on the clicked button's Tag. Tag 3 deletes, and tag 4 inserts, a row in
    ''' tmp_ShuttleServiceClose for the start date and the logged-in company; tag 13 closes the
    ''' form; the other listed tags do nothing.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1
            Case 2
            Case 3
                ' Button2 (No) is the default, so pressing Enter cancels the delete.
                Dim dlr As DialogResult = MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                If dlr = Windows.Forms.DialogResult.No Then Exit Sub
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Only the start picker is used, so the end date has no effect on which rows are
                ' removed.
                cmdsqlStr = "Delete From tmp_ShuttleServiceClose Where   Date_ ='" & M_Num.ConvertDate(ccbDateS.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                ' A failed delete is rolled back and its message shown; a successful one shows no
                ' confirmation.
                Try
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MsgBox("error:" & ex.Message)
                End Try
            Case 4
                Dim dlr As DialogResult = MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกข้อมูลการจัดสายรถใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                If dlr = Windows.Forms.DialogResult.No Then Exit Sub
                cExecute = New connExecute("")
                ' The two ? markers are filled in the order the values are added below: company
                ' first, start date second.
                cmdsqlStr = "Insert into tmp_ShuttleServiceClose (IDcompany, Date_  )values(?,? ) "
                cExecute.BeginTransaction()
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                cExecute.sqlParameter_Value("@p2", "DT", ccbDateS.Value.Date)
                ' Any insert error rolls back, is shown, and leaves before the success message.
                Try
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MsgBox("error:" & ex.Message)
                    Exit Sub
                End Try
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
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

    ''' <summary>
    ''' On close, the main form's caption is set back to a fixed message text.
    ''' </summary>
    Private Sub frmBeforeProcess_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ModulBut.FMain.Text = TMsg.ระบบเวลา

    End Sub

    ''' <summary>
    ''' Cal_1 shows xgp1 and xgp2 while it runs and hides them only on its normal end. Hiding them
    ''' here as well covers its early Exit Sub paths, which leave them visible.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call Cal_1()
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' Splits snList on commas and compares each entry with name after trimming both. For example,
    ''' "k1, k2" matches "k2" but not "k" or "k12". The compare is case-sensitive, so Cal_1 lowers
    ''' both sides before calling. An empty name never reaches this call, because Cal_1 skips it
    ''' first.
    ''' </summary>
    Private Function SnListHas(ByVal snList As String, ByVal name As String) As Boolean
        For Each s As String In snList.Split(","c)
            If s.Trim() = name.Trim() Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Rebuilds Tmp_CalFood and then Tmp_CalFood_Total for the picked range, in two stages that
    ''' each end in a bulk copy. The progress bar reads 40 after the first stage and 100 after the
    ''' second. Every check on companies and settings runs before anything is deleted, so a failed
    ''' check leaves both tables untouched.
    ''' </summary>
    Sub Cal_1()
        Dim IDBU As Integer
        Dim nameBU As String
        Dim IDTAM As Integer
        Dim nameTAM As String
        Dim IDTAMG As Integer
        Dim nameTAMG As String
        ' Only indices 1 and 2 are used: the start and end of the range.
        Dim DtDate(3) As Date
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0
        Dim dt As DataTable
        Dim Dr As DataRow
        DtDate(1) = ccbDateS.Value.Date
        DtDate(2) = ccbDateE.Value.Date
        ' All three company codes must exist. Their IDs and names become the targets to which
        ' every counted company is credited in stage two.
        dt = da_Table.GetDataTable("select Company_Code,Company_namet,id_Company from com_company where company_code in ('FTCR','FTCP','FTU')", "table1")
        ' Any row count other than three, such as when one code is missing, shows a message and
        ' stops before any change is made.
        If dt.Rows.Count = 3 Then
            For Each Dr In dt.Rows
                If Dr("Company_Code") & "" = "FTCP" Then
                    IDBU = Dr("ID_Company")
                    nameBU = Dr("company_namet") & ""
                ElseIf Dr("Company_Code") & "" = "FTU" Then
                    IDTAM = Dr("ID_Company")
                    nameTAM = Dr("company_namet") & ""
                ElseIf Dr("Company_Code") & "" = "FTCR" Then
                    IDTAMG = Dr("ID_Company")
                    nameTAMG = Dr("company_namet") & ""
                End If
            Next
        Else
            MsgBox("ไม่พบบริษัทฯ  FTCR,FTCP,FTU ในระบบ ")
            Exit Sub
        End If
        ' Clears rows left over from an earlier run. On the first run the table does not exist
        ' yet, and the empty Catch absorbs the resulting error.
        Try
            ds_Table.Tables("TAM_ConfigFood").Clear()
        Catch ex As Exception
        End Try

        Dim DR_TAM As DataRow
        Dim str() As String
        ' Ordering by code_ lets the checks below expect site code 1 at row 0 and site code 2 at
        ' row 1.
        sqlStr = " SELECT * From TAM_ConfigFood    order by code_"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigFood")
        Dim nameMachine1 As String
        nameMachine1 = ""
        Dim T1Min As String
        Dim T1Max As String
        Dim T2Min As String
        Dim T2Max As String
        Dim snTam8 As String
        Dim snTamsilom As String

        ' Exactly two settings rows are required; one or three rows stop the run with a message.
        If ds_Table.Tables("TAM_ConfigFood").Rows.Count <> 2 Then
            MsgBox("โรงอาหารต้องมี 2 ที่ กรุณาตั้งค่า โรงอาหาร")
            Exit Sub
        End If
        DR_TAM = ds_Table.Tables("TAM_ConfigFood").Rows(0)
        If DR_TAM("code_") & "" <> "1" Then
            MsgBox("ซอย 8 ต้องเป็นลำดับ 1 เท่านั้น")
            Exit Sub
        End If
        ' The code-1 SN list is lowered so that it matches the lowered machine names of the scans.
        snTam8 = DR_TAM("sn") & ""
        snTam8 = snTam8.ToLower()
        ' Time1 and Time2 must read "start-end". Without a dash, str(1) does not exist and the
        ' access throws. The parts are not trimmed, so spaces around the dash remain part of the
        ' bounds.
        str = Split(DR_TAM("Time1"), "-")
        T1Min = str(0)
        T1Max = str(1)
        str = Split(DR_TAM("Time2"), "-")
        T2Min = str(0)
        T2Max = str(1)

        ' The second row must be site code 2; its SN list and two windows are read the same way
        ' into the Ts* bounds.
        DR_TAM = ds_Table.Tables("TAM_ConfigFood").Rows(1)
        If DR_TAM("code_") & "" <> "2" Then
            MsgBox("ซอย 9 ต้องเป็นลำดับ 2 เท่านั้น")
            Exit Sub
        End If
        snTamsilom = DR_TAM("sn") & ""
        snTamsilom = snTamsilom.ToLower()
        str = Split(DR_TAM("Time1"), "-")
        Dim Ts1Min As String
        Dim Ts1Max As String
        Dim Ts2Min As String
        Dim Ts2Max As String

        Ts1Min = str(0)
        Ts1Max = str(1)
        str = Split(DR_TAM("Time2"), "-")
        Ts2Min = str(0)
        Ts2Max = str(1)
        ' Builds one SQL IN list from the SN entries of both rows, quoting each and doubling any
        ' single quote. For example, SN "a,b" and "c" give 'a','b','c'. Entries are neither
        ' lowered nor trimmed here, unlike in the in-memory match below, so a space after a comma
        ' stays part of the listed value.
        For Each DR_TAM In ds_Table.Tables("TAM_ConfigFood").Rows
            str = DR_TAM("SN").Split(",")
            For i = 0 To str.Length - 1
                If nameMachine1 = "" Then
                    nameMachine1 = "'" & str(i).Replace("'", "''") & "'"
                Else
                    nameMachine1 &= ",'" & str(i).Replace("'", "''") & "'"
                End If
            Next

        Next
        ' Appended to the scan query, so only scans from configured machine names are fetched.
        nameMachine1 = " and (V_Food.machname  in (" & nameMachine1 & "))"

        Try
            ' Same first-run guard as above, for the per-person table.
            ds_Table.Tables("Tmp_CalFood").Clear()
        Catch ex As Exception
        End Try


        ' Loads Tmp_CalFood's column layout, filtered on PersonID -1, as the table that the new
        ' rows below are added to.
        sqlStr = " SELECT * From Tmp_CalFood Where    PersonID=-1  "
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_CalFood")

        ' The key allows one row per person, site, period and date. A second scan in the same
        ' window makes Rows.Add throw a ConstraintException, which the empty Catch below discards.
        ' For example, scans at 07:40 and 07:55 in one period keep only the one the query returned
        ' first.
        ds_Table.Tables("Tmp_CalFood").PrimaryKey = New DataColumn() {ds_Table.Tables("Tmp_CalFood").Columns("PersonID"), ds_Table.Tables("Tmp_CalFood").Columns("Code_"), ds_Table.Tables("Tmp_CalFood").Columns("Period"), ds_Table.Tables("Tmp_CalFood").Columns("Date_")}


        ' Old rows of the range are deleted in their own committed transaction before the bulk
        ' copy. The delete and the copy are therefore not one unit: if the copy throws, the
        ' deleted rows stay deleted.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' Date_ stores the scan's date without time, so a date-only between covers every day of
        ' the range, including the end day.
        cmdsqlStr = "Delete From Tmp_CalFood Where   Date_ between '" & M_Num.ConvertDate(DtDate(1).Date) & "'  and '" & M_Num.ConvertDate(DtDate(2).Date) & "'"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        Try
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MsgBox("error:" & ex.Message)
            Exit Sub
        End Try

        Dim each_dataRow_V_food, newdataRow As DataRow
        Dim nameMachine As String
        Dim Times As String
        Dim custTime As String

        Try
            ds_Table.Tables("TmpTime").Clear()
        Catch ex As Exception
        End Try
        ' Scans are joined to persons by card ID, so a card with no person record is not counted.
        ' The upper bound is 23:59:00 on the end day, so scans in that day's last minute fall
        ' outside. There is no ORDER BY, so "first" among duplicate scans means first in the
        ' returned order.
        sqlStr = "   SELECT  V_Food.PersonCardID, V_Food.TimeInout,V_Food.machname, V_Food.SN, PNT_Person.PersonID  "
        sqlStr &= "  FROM   PNT_Person INNER JOIN   V_Food ON PNT_Person.PersonCardID = V_Food.PersonCardID   "
        sqlStr &= "  Where   V_Food.TimeInout Between '" & M_Num.ConvertDate(DtDate(1).Date) & "' and '" & M_Num.ConvertDate(DtDate(2).Date) & "T23:59:00'  "
        sqlStr &= nameMachine1
        da_Table.GetDataset(ds_Table, sqlStr, "TmpTime")
        For Each each_dataRow_V_food In ds_Table.Tables("TmpTime").Rows
            Times = ""
            custTime = ""
            ' Machine names are lowered to match the lowered SN lists.
            nameMachine = each_dataRow_V_food("machName") & ""
            nameMachine = nameMachine.ToLower()
            ' timein is the scan time as "HH:mm" text, and the window tests compare it with the
            ' bounds as text, inclusive at both ends. Text order matches time order only when the
            ' bounds are zero-padded HH:mm too; for example "07:30" <= "08:15" <= "09:00" holds.
            Dim TimeInout As Date = each_dataRow_V_food("timeinout")
            Dim timein As String = TimeInout.ToString("HH:mm")
            ' Empty names are skipped before matching; otherwise the code-2 test below would find
            ' an empty name inside any SN text, since Contains returns True for an empty string.
            If nameMachine = "" Then Continue For
            ' Each comma-separated SN entry of code 1 is compared whole, ignoring surrounding
            ' spaces. A name in both lists is always counted at code 1, because this test comes
            ' first.
            If SnListHas(snTam8, nameMachine) Then
                ' Times becomes the site code and custTime the period: 1 for the Time1 window, 2
                ' for Time2. A scan outside both windows of its site is dropped. With windows
                ' 07:00-09:00 and 11:00-13:00, a scan at 11:20 gets period 2 and one at 10:00 is
                ' skipped.
                Times = 1
                If T1Min <= timein AndAlso timein <= T1Max Then
                    custTime = 1
                ElseIf T2Min <= timein AndAlso timein <= T2Max Then
                    custTime = 2
                Else
                    Continue For
                End If
            ElseIf snTamsilom.Contains(nameMachine) Then
                Times = 2
                If Ts1Min <= timein AndAlso timein <= Ts1Max Then
                    custTime = 1
                ElseIf Ts2Min <= timein AndAlso timein <= Ts2Max Then
                    custTime = 2
                Else
                    Continue For
                End If
            Else
                Continue For
            End If

            ' Date_ is the scan's date at midnight and Time_ its "HH:mm" text. Stage two groups on
            ' Date_ and Period.
            newdataRow = ds_Table.Tables("Tmp_CalFood").NewRow
            newdataRow("Code_") = Times
            newdataRow("PersonID") = each_dataRow_V_food("PersonID")
            newdataRow("Period") = custTime
            newdataRow("Date_") = TimeInout.Date
            newdataRow("Time_") = timein
            Try
                ds_Table.Tables("Tmp_CalFood").Rows.Add(newdataRow)
            Catch ex As Exception
            End Try
        Next
        ' Only the five mapped columns are sent; any other Tmp_CalFood column takes the server's
        ' default. BatchSize sends the rows to the server in groups of 1000.
        Using conn As New SqlConnection(sqlcon)
            conn.Open()
            Using bulkcopy As New SqlClient.SqlBulkCopy(conn)
                bulkcopy.BatchSize = 1000
                bulkcopy.NotifyAfter = 10000
                bulkcopy.DestinationTableName = "Tmp_CalFood"
                bulkcopy.ColumnMappings.Add("PersonID", "PersonID")
                bulkcopy.ColumnMappings.Add("Code_", "Code_")
                bulkcopy.ColumnMappings.Add("Period", "Period")
                bulkcopy.ColumnMappings.Add("Date_", "Date_")
                bulkcopy.ColumnMappings.Add("Time_", "Time_")
                bulkcopy.WriteToServer(ds_Table.Tables("Tmp_CalFood"))
                bulkcopy.Close()
            End Using
            conn.Close()
        End Using
        ' DoEvents lets the form repaint the bar during this long method, which runs on the UI
        ' thread.
        XtraProgressBar1.BarValue = 40
        Application.DoEvents()

        DtDate(1) = ccbDateS.Value.Date
        DtDate(2) = ccbDateE.Value.Date
        Try
            ds_Table.Tables("Tmp_CalFood_Total").Clear()
        Catch ex As Exception
        End Try
        ' Loads Tmp_CalFood_Total's column layout, filtered on company_ID -1, as the table that
        ' the summary rows are added to.
        sqlStr = " SELECT * From Tmp_CalFood_Total Where    company_ID=-1  "
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_CalFood_Total")

        ' Because company_NameT is in the key, rows with the same company_ID but different names
        ' can coexist. A placeholder added later is rejected only when a row with all five values
        ' identical already exists.
        ds_Table.Tables("Tmp_CalFood_Total").PrimaryKey = New DataColumn() {ds_Table.Tables("Tmp_CalFood_Total").Columns("company_ID"), ds_Table.Tables("Tmp_CalFood_Total").Columns("company_NameT"), ds_Table.Tables("Tmp_CalFood_Total").Columns("Date_"), ds_Table.Tables("Tmp_CalFood_Total").Columns("Period"), ds_Table.Tables("Tmp_CalFood_Total").Columns("Code_")}


        ' Deletes the range's summary rows in a committed transaction before stage two rebuilds
        ' them.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From Tmp_CalFood_Total  Where   Date_ between '" & M_Num.ConvertDate(DtDate(1).Date) & "'  and '" & M_Num.ConvertDate(DtDate(2).Date) & "'"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        Try
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MsgBox("error:" & ex.Message)
            Exit Sub
        End Try
        ' One pass per settings row. Each pass counts the stored Tmp_CalFood rows per date,
        ' company and period for that site, credits those counts to the three target companies,
        ' adds guarantee rows for period 1, and adds zero rows per date. DR_tam is the same local
        ' as DR_TAM, because VB names are not case-sensitive.
        For Each DR_tam In ds_Table.Tables("TAM_ConfigFood").Rows
            Try
                ds_Table.Tables("TmpTotal").Clear()
            Catch ex As Exception
            End Try
            ' C_ is the number of person rows per date, company, site and period, read back from
            ' the rows that stage one just wrote to the server.
            sqlStr = "   SELECT  COUNT(*) AS C_,date_, COM_Company.ID_Company, COM_Company.Company_Code,COM_Company.Company_NameT, Tmp_CalFood.Code_, Tmp_CalFood.Period  "
            sqlStr &= "  FROM    PNT_Person INNER JOIN   Tmp_CalFood ON PNT_Person.PersonID = Tmp_CalFood.PersonID INNER JOIN   COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company     "
            sqlStr &= "  Where   Tmp_CalFood.Date_ Between '" & M_Num.ConvertDate(DtDate(1).Date) & "' and '" & M_Num.ConvertDate(DtDate(2).Date) & "T23:59:00'  "
            sqlStr &= "  and Tmp_CalFood.Code_= " & DR_tam("Code_")
            sqlStr &= "  GROUP BY date_,COM_Company.ID_Company, COM_Company.Company_Code, COM_Company.Company_NameT, Tmp_CalFood.Code_, Tmp_CalFood.Period "
            da_Table.GetDataset(ds_Table, sqlStr, "TmpTotal")
            ' dtPeriod lists each distinct date and period pair once. Each pass of the next loop
            ' filters dv to one pair and handles all companies in it.
            Dim dv As New DataView(ds_Table.Tables("TmpTotal"))
            Dim dtPeriod As DataTable = dv.ToTable(True, "date_", "Period")
            ' count sums C_ over period-1 rows only, and is reset for each date and period pair.
            For Each Dr In dtPeriod.Rows
                Dim count As Integer = 0
                ' A DataView filter needs a # date literal in MM/dd/yyyy form, so the date is
                ' formatted with the invariant culture whatever the user's settings are.
                Dim SDate As String = CDate(Dr("date_")).ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)
                dv.RowFilter = "date_=#" & SDate & "# and period=" & Dr("Period")


                For Each dr1 As DataRowView In dv
                    newdataRow = ds_Table.Tables("Tmp_CalFood_Total").NewRow
                    ' Every summary row gets a fresh GUID string as its ID column value.
                    newdataRow("ID") = Guid.NewGuid.ToString
                    newdataRow("Code_") = DR_tam("Code_")
                    newdataRow("Date_") = CDate(Dr("date_"))
                    newdataRow("Period") = dr1("Period")
                    Dim ckName As String = dr1("Company_Code") & ""
                    ' For site 1, the company read into IDTAMG and the one read into IDBU keep
                    ' their own IDs; every other company, including any outside the three codes,
                    ' is credited to IDTAM. For site 2, IDBU and IDTAM keep theirs and the default
                    ' target is IDTAMG.
                    If DR_tam("Code_") & "" = "1" Then
                        If ckName = "FTCR" Then
                            newdataRow("company_ID") = IDTAMG
                            newdataRow("company_namet") = nameTAMG
                        ElseIf ckName = "FTCP" Then
                            newdataRow("company_ID") = IDBU
                            newdataRow("company_namet") = nameBU
                        Else
                            newdataRow("company_ID") = IDTAM
                            newdataRow("company_namet") = nameTAM
                        End If
                    ElseIf DR_tam("Code_") & "" = "2" Then
                        If ckName = "FTCP" Then
                            newdataRow("company_ID") = IDBU
                            newdataRow("company_namet") = nameBU
                        ElseIf ckName = "FTU" Then
                            newdataRow("company_ID") = IDTAM
                            newdataRow("company_namet") = nameTAM
                        Else
                            newdataRow("company_ID") = IDTAMG
                            newdataRow("company_namet") = nameTAMG
                        End If
                    End If

                    ' Period-1 rows take Time1 as their time text and add to count; period-2 rows
                    ' take Time2 and do not count toward the guarantee.
                    If newdataRow("Period") = 1 Then
                        newdataRow("Time_") = DR_tam("Time1")
                        count += Val(dr1("C_") & "")
                    End If
                    If newdataRow("Period") = 2 Then
                        newdataRow("Time_") = DR_tam("Time2")
                    End If
                    ' Rate_ is the site's price; Val turns an empty or non-numeric price into 0.
                    newdataRow("Rate_") = Val(DR_tam("price") & "")

                    ' Several source companies can map to one target, so an existing row for the
                    ' same target, date, period and site is looked up first. For example, two
                    ' companies with C_ 5 and 7, both mapped to IDTAM at price 40, give one row: 5
                    ' × 40 = 200, then 12 × 40 = 480.
                    Dim totalFilter As String = "company_ID=" & newdataRow("company_ID")
                    totalFilter &= " and date_=#" & SDate & "# and period=" & Dr("Period")
                    totalFilter &= " and code_=" & DR_tam("Code_")
                    Dim drup() As DataRow = ds_Table.Tables("Tmp_CalFood_Total").Select(totalFilter)
                    If drup.Length = 0 Then
                        newdataRow("PersonCont") = Val(dr1("C_") & "")
                        newdataRow("TotalMoney") = newdataRow("PersonCont") * newdataRow("Rate_")
                        Try
                            ds_Table.Tables("Tmp_CalFood_Total").Rows.Add(newdataRow)
                        Catch ex As Exception
                        End Try
                    Else
                        ' The unsaved new row is dropped and the found row is updated in place.
                        ' newdataRow now points at that row, which the period test after the loop
                        ' reads.
                        newdataRow = drup(0)
                        newdataRow("PersonCont") = Val(newdataRow("PersonCont") & "") + Val(dr1("C_") & "")
                        newdataRow("TotalMoney") = newdataRow("PersonCont") * newdataRow("Rate_")
                    End If

                Next
                ' After the loop, newdataRow is the last row added or updated, and its Period
                ' equals this pair's period. The guarantee block therefore runs once per date, for
                ' period 1 only, and a date with scans only in period 2 gets no guarantee rows.
                If newdataRow("Period") = 1 Then
                    ' Person is the site's minimum count, and any shortfall below it is billed.
                    ' For example, Person 50, count 42 and price 40 give PersonCont 8 and
                    ' TotalMoney 320. The row uses company_ID 1 for site 1 and 2 for site 2.
                    If count < Val(DR_tam("Person")) Then
                        newdataRow = ds_Table.Tables("Tmp_CalFood_Total").NewRow
                        newdataRow("ID") = Guid.NewGuid.ToString
                        newdataRow("Code_") = DR_tam("Code_")
                        newdataRow("Date_") = CDate(Dr("date_"))
                        newdataRow("Period") = 1
                        If DR_tam("Code_") & "" = "1" Then
                            newdataRow("company_ID") = 1
                        ElseIf DR_tam("Code_") & "" = "2" Then
                            newdataRow("company_ID") = 2
                        End If
                        newdataRow("company_namet") = "รับประกัน/guarantee"
                        newdataRow("Time_") = DR_tam("Time1")
                        newdataRow("PersonCont") = Val(DR_tam("Person")) - count
                        newdataRow("Rate_") = Val(DR_tam("price") & "")
                        newdataRow("TotalMoney") = newdataRow("PersonCont") * newdataRow("Rate_")
                        Try
                            ds_Table.Tables("Tmp_CalFood_Total").Rows.Add(newdataRow)
                        Catch ex As Exception
                        End Try
                    Else
                        ' When count reaches the minimum, a guarantee row with the same key is
                        ' still added, but with zero count, rate and money.
                        newdataRow = ds_Table.Tables("Tmp_CalFood_Total").NewRow
                        newdataRow("ID") = Guid.NewGuid.ToString
                        newdataRow("Code_") = DR_tam("Code_")
                        newdataRow("Date_") = CDate(Dr("date_"))
                        newdataRow("Period") = 1
                        If DR_tam("Code_") & "" = "1" Then
                            newdataRow("company_ID") = 1
                        ElseIf DR_tam("Code_") & "" = "2" Then
                            newdataRow("company_ID") = 2
                        End If
                        newdataRow("Company_NameT") = "รับประกัน/guarantee"
                        newdataRow("Time_") = DR_tam("Time1")
                        newdataRow("PersonCont") = 0
                        newdataRow("Rate_") = 0
                        newdataRow("TotalMoney") = 0
                        Try
                            ds_Table.Tables("Tmp_CalFood_Total").Rows.Add(newdataRow)
                        Catch ex As Exception
                        End Try
                    End If
                    ' Zero guarantee rows are then added for the other two IDs among 1, 2 and 3.
                    ' Each date with period-1 counts thus gets guarantee rows for IDs 1, 2 and 3,
                    ' of which at most one is non-zero.
                    If DR_tam("Code_") & "" = "1" Then
                        newdataRow = ds_Table.Tables("Tmp_CalFood_Total").NewRow
                        newdataRow("ID") = Guid.NewGuid.ToString
                        newdataRow("Code_") = DR_tam("Code_")
                        newdataRow("Date_") = CDate(Dr("date_"))
                        newdataRow("Period") = 1
                        newdataRow("company_ID") = 2
                        newdataRow("Company_NameT") = "รับประกัน/guarantee"
                        newdataRow("Time_") = DR_tam("Time1")
                        newdataRow("PersonCont") = 0
                        newdataRow("Rate_") = 0
                        newdataRow("TotalMoney") = 0
                        Try
                            ds_Table.Tables("Tmp_CalFood_Total").Rows.Add(newdataRow)
                        Catch ex As Exception
                        End Try

                        newdataRow = ds_Table.Tables("Tmp_CalFood_Total").NewRow
                        newdataRow("ID") = Guid.NewGuid.ToString
                        newdataRow("Code_") = DR_tam("Code_")
                        newdataRow("Date_") = CDate(Dr("date_"))
                        newdataRow("Period") = 1
                        newdataRow("company_ID") = 3
                        newdataRow("Company_NameT") = "รับประกัน/guarantee"
                        newdataRow("Time_") = DR_tam("Time1")
                        newdataRow("PersonCont") = 0
                        newdataRow("Rate_") = 0
                        newdataRow("TotalMoney") = 0
                        Try
                            ds_Table.Tables("Tmp_CalFood_Total").Rows.Add(newdataRow)
                        Catch ex As Exception
                        End Try
                    ElseIf DR_tam("Code_") & "" = "2" Then
                        newdataRow = ds_Table.Tables("Tmp_CalFood_Total").NewRow
                        newdataRow("ID") = Guid.NewGuid.ToString
                        newdataRow("Code_") = DR_tam("Code_")
                        newdataRow("Date_") = CDate(Dr("date_"))
                        newdataRow("Period") = 1
                        newdataRow("company_ID") = 1
                        newdataRow("Company_NameT") = "รับประกัน/guarantee"
                        newdataRow("Time_") = DR_tam("Time1")
                        newdataRow("PersonCont") = 0
                        newdataRow("Rate_") = 0
                        newdataRow("TotalMoney") = 0
                        Try
                            ds_Table.Tables("Tmp_CalFood_Total").Rows.Add(newdataRow)
                        Catch ex As Exception
                        End Try
                        newdataRow = ds_Table.Tables("Tmp_CalFood_Total").NewRow
                        newdataRow("ID") = Guid.NewGuid.ToString
                        newdataRow("Code_") = DR_tam("Code_")
                        newdataRow("Date_") = CDate(Dr("date_"))
                        newdataRow("Period") = 1
                        newdataRow("company_ID") = 3
                        newdataRow("Company_NameT") = "รับประกัน/guarantee"
                        newdataRow("Time_") = DR_tam("Time1")
                        newdataRow("PersonCont") = 0
                        newdataRow("Rate_") = 0
                        newdataRow("TotalMoney") = 0
                        Try
                            ds_Table.Tables("Tmp_CalFood_Total").Rows.Add(newdataRow)
                        Catch ex As Exception
                        End Try
                    End If
                End If
            Next
            ' With the filter cleared, dtDateList holds each date that had any count at this site.
            dv.RowFilter = ""
            Dim dtDateList As DataTable = dv.ToTable(True, "date_")
            Dim co As Integer
            For Each Dr1 As DataRow In dtDateList.Rows
                ' For each such date and both periods, zero rows are added for company_ID 1, 2 and
                ' 3, carrying the names read for IDTAM, IDTAMG and IDBU. These literal IDs do not
                ' depend on the IDs read from the company table. A placeholder is rejected,
                ' through the discarded ConstraintException, only when an identical key row
                ' already exists.
                For co = 1 To 2
                    newdataRow = ds_Table.Tables("Tmp_CalFood_Total").NewRow
                    newdataRow("ID") = Guid.NewGuid.ToString
                    newdataRow("Code_") = DR_tam("Code_")
                    newdataRow("Date_") = CDate(Dr1("date_"))
                    newdataRow("Period") = co
                    newdataRow("company_ID") = 1
                    newdataRow("Company_NameT") = nameTAM

                    If co = 1 Then
                        newdataRow("Time_") = DR_tam("Time1")
                    Else
                        newdataRow("Time_") = DR_tam("Time2")
                    End If
                    newdataRow("PersonCont") = 0
                    newdataRow("Rate_") = 0
                    newdataRow("TotalMoney") = 0
                    Try
                        ds_Table.Tables("Tmp_CalFood_Total").Rows.Add(newdataRow)
                    Catch ex As Exception
                    End Try

                    newdataRow = ds_Table.Tables("Tmp_CalFood_Total").NewRow
                    newdataRow("ID") = Guid.NewGuid.ToString
                    newdataRow("Code_") = DR_tam("Code_")
                    newdataRow("Date_") = CDate(Dr1("date_"))
                    newdataRow("Period") = co
                    newdataRow("company_ID") = 2
                    newdataRow("Company_NameT") = nameTAMG

                    If co = 1 Then
                        newdataRow("Time_") = DR_tam("Time1")
                    Else
                        newdataRow("Time_") = DR_tam("Time2")
                    End If
                    newdataRow("PersonCont") = 0
                    newdataRow("Rate_") = 0
                    newdataRow("TotalMoney") = 0
                    Try
                        ds_Table.Tables("Tmp_CalFood_Total").Rows.Add(newdataRow)
                    Catch ex As Exception
                    End Try
                    newdataRow = ds_Table.Tables("Tmp_CalFood_Total").NewRow
                    newdataRow("ID") = Guid.NewGuid.ToString
                    newdataRow("Code_") = DR_tam("Code_")
                    newdataRow("Date_") = CDate(Dr1("date_"))
                    newdataRow("Period") = co
                    newdataRow("company_ID") = 3
                    newdataRow("Company_NameT") = nameBU

                    If co = 1 Then
                        newdataRow("Time_") = DR_tam("Time1")
                    Else
                        newdataRow("Time_") = DR_tam("Time2")
                    End If
                    newdataRow("PersonCont") = 0
                    newdataRow("Rate_") = 0
                    newdataRow("TotalMoney") = 0
                    Try
                        ds_Table.Tables("Tmp_CalFood_Total").Rows.Add(newdataRow)
                    Catch ex As Exception
                    End Try
                Next
            Next
        Next
        ' Marks the end of stage two's in-memory work, before the upload.
        XtraProgressBar1.BarValue = 80
        Application.DoEvents()


        ' Writes the whole summary table to Tmp_CalFood_Total: counted, guarantee and placeholder
        ' rows alike.
        Using conn As New SqlConnection(sqlcon)
            conn.Open()
            Using bulkcopy As New SqlClient.SqlBulkCopy(conn)
                bulkcopy.BatchSize = 1000
                bulkcopy.NotifyAfter = 10000
                bulkcopy.DestinationTableName = "Tmp_CalFood_Total"
                bulkcopy.ColumnMappings.Add("ID", "ID")
                bulkcopy.ColumnMappings.Add("company_ID", "company_ID")
                bulkcopy.ColumnMappings.Add("Code_", "Code_")
                bulkcopy.ColumnMappings.Add("Period", "Period")
                bulkcopy.ColumnMappings.Add("Date_", "Date_")
                bulkcopy.ColumnMappings.Add("Company_NameT", "Company_NameT")
                bulkcopy.ColumnMappings.Add("Time_", "Time_")
                bulkcopy.ColumnMappings.Add("PersonCont", "PersonCont")
                bulkcopy.ColumnMappings.Add("Rate_", "Rate_")
                bulkcopy.ColumnMappings.Add("TotalMoney", "TotalMoney")

                bulkcopy.WriteToServer(ds_Table.Tables("Tmp_CalFood_Total"))
                bulkcopy.Close()
            End Using
            conn.Close()
        End Using
        XtraProgressBar1.BarValue = 100

        xgp1.Visible = False
        xgp2.Visible = False
        ' Reloads both grids so they show the rows just written.
        LoadNavigation()
    End Sub
    ''' <summary>
    ''' Runs the same two stages as Cal_1, with three differences. Code-1 machines are matched with
    ''' Contains on the whole SN text. The summary key leaves out company_NameT. Period 1 gets a
    ''' single guarantee row with company_ID 0, and no zero rows are added for the three companies.
    ''' </summary>
    Sub Cal_1_bak()
        Dim IDBU As Integer
        Dim nameBU As String
        Dim IDTAM As Integer
        Dim nameTAM As String
        Dim IDTAMG As Integer
        Dim nameTAMG As String
        Dim DtDate(3) As Date
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0
        Dim dt As DataTable
        Dim Dr As DataRow
        DtDate(1) = ccbDateS.Value.Date
        DtDate(2) = ccbDateE.Value.Date
        ' Same three-company check as in Cal_1; a count other than three stops before any delete.
        dt = da_Table.GetDataTable("select Company_Code,Company_namet,id_Company from com_company where company_code in ('FTCR','FTCP','FTU')", "table1")
        If dt.Rows.Count = 3 Then
            For Each Dr In dt.Rows
                If Dr("Company_Code") & "" = "FTCP" Then
                    IDBU = Dr("ID_Company")
                    nameBU = Dr("company_namet") & ""
                ElseIf Dr("Company_Code") & "" = "FTU" Then
                    IDTAM = Dr("ID_Company")
                    nameTAM = Dr("company_namet") & ""
                ElseIf Dr("Company_Code") & "" = "FTCR" Then
                    IDTAMG = Dr("ID_Company")
                    nameTAMG = Dr("company_namet") & ""
                End If
            Next
        Else
            MsgBox("ไม่พบบริษัทฯ  FTCR,FTCP,FTU ในระบบ ")
            Exit Sub
        End If
        Try
            ds_Table.Tables("TAM_ConfigFood").Clear()
        Catch ex As Exception
        End Try

        Dim DR_TAM As DataRow
        Dim str() As String
        sqlStr = " SELECT * From TAM_ConfigFood    order by code_"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigFood")
        Dim nameMachine1 As String
        nameMachine1 = ""
        Dim T1Min As String
        Dim T1Max As String
        Dim T2Min As String
        Dim T2Max As String
        Dim snTam8 As String
        Dim snTamsilom As String

        If ds_Table.Tables("TAM_ConfigFood").Rows.Count <> 2 Then
            MsgBox("โรงอาหารต้องมี 2 ที่ กรุณาตั้งค่า โรงอาหาร")
            Exit Sub
        End If
        DR_TAM = ds_Table.Tables("TAM_ConfigFood").Rows(0)
        If DR_TAM("code_") & "" <> "1" Then
            MsgBox("ซอย 8 ต้องเป็นลำดับ 1 เท่านั้น")
            Exit Sub
        End If
        snTam8 = DR_TAM("sn") & ""
        snTam8 = snTam8.ToLower()
        str = Split(DR_TAM("Time1"), "-")
        T1Min = str(0)
        T1Max = str(1)
        str = Split(DR_TAM("Time2"), "-")
        T2Min = str(0)
        T2Max = str(1)

        DR_TAM = ds_Table.Tables("TAM_ConfigFood").Rows(1)
        If DR_TAM("code_") & "" <> "2" Then
            MsgBox("ซอย 9 ต้องเป็นลำดับ 2 เท่านั้น")
            Exit Sub
        End If
        snTamsilom = DR_TAM("sn") & ""
        snTamsilom = snTamsilom.ToLower()
        str = Split(DR_TAM("Time1"), "-")
        Dim Ts1Min As String
        Dim Ts1Max As String
        Dim Ts2Min As String
        Dim Ts2Max As String

        Ts1Min = str(0)
        Ts1Max = str(1)
        str = Split(DR_TAM("Time2"), "-")
        Ts2Min = str(0)
        Ts2Max = str(1)
        ' Builds the same quoted IN list of machine names as in Cal_1.
        For Each DR_TAM In ds_Table.Tables("TAM_ConfigFood").Rows
            str = DR_TAM("SN").Split(",")
            For i = 0 To str.Length - 1
                If nameMachine1 = "" Then
                    nameMachine1 = "'" & str(i).Replace("'", "''") & "'"
                Else
                    nameMachine1 &= ",'" & str(i).Replace("'", "''") & "'"
                End If
            Next

        Next
        nameMachine1 = " and (V_Food.machname  in (" & nameMachine1 & "))"

        Try
            ds_Table.Tables("Tmp_CalFood").Clear()
        Catch ex As Exception
        End Try


        sqlStr = " SELECT * From Tmp_CalFood Where    PersonID=-1  "
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_CalFood")

        ds_Table.Tables("Tmp_CalFood").PrimaryKey = New DataColumn() {ds_Table.Tables("Tmp_CalFood").Columns("PersonID"), ds_Table.Tables("Tmp_CalFood").Columns("Code_"), ds_Table.Tables("Tmp_CalFood").Columns("Period"), ds_Table.Tables("Tmp_CalFood").Columns("Date_")}


        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From Tmp_CalFood Where   Date_ between '" & M_Num.ConvertDate(DtDate(1).Date) & "'  and '" & M_Num.ConvertDate(DtDate(2).Date) & "'"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        Try
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MsgBox("error:" & ex.Message)
            Exit Sub
        End Try

        Dim each_dataRow_V_food, newdataRow As DataRow
        Dim nameMachine As String
        Dim Times As String
        Dim custTime As String

        Try
            ds_Table.Tables("TmpTime").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "   SELECT  V_Food.PersonCardID, V_Food.TimeInout,V_Food.machname, V_Food.SN, PNT_Person.PersonID  "
        sqlStr &= "  FROM   PNT_Person INNER JOIN   V_Food ON PNT_Person.PersonCardID = V_Food.PersonCardID   "
        sqlStr &= "  Where   V_Food.TimeInout Between '" & M_Num.ConvertDate(DtDate(1).Date) & "' and '" & M_Num.ConvertDate(DtDate(2).Date) & "T23:59:00'  "
        sqlStr &= nameMachine1
        da_Table.GetDataset(ds_Table, sqlStr, "TmpTime")
        For Each each_dataRow_V_food In ds_Table.Tables("TmpTime").Rows
            Times = ""
            custTime = ""
            nameMachine = each_dataRow_V_food("machName") & ""
            nameMachine = nameMachine.ToLower()
            Dim TimeInout As Date = each_dataRow_V_food("timeinout")
            Dim timein As String = TimeInout.ToString("HH:mm")
            If nameMachine = "" Then Continue For
            ' A name matches here if it appears anywhere in the code-1 SN text. A machine that is
            ' part of a longer code-1 entry is therefore taken as code 1, and this test runs
            ' before the code-2 test.
            If snTam8.Contains(nameMachine) Then
                Times = 1
                If T1Min <= timein AndAlso timein <= T1Max Then
                    custTime = 1
                ElseIf T2Min <= timein AndAlso timein <= T2Max Then
                    custTime = 2
                Else
                    Continue For
                End If
            ElseIf snTamsilom.Contains(nameMachine) Then
                Times = 2
                If Ts1Min <= timein AndAlso timein <= Ts1Max Then
                    custTime = 1
                ElseIf Ts2Min <= timein AndAlso timein <= Ts2Max Then
                    custTime = 2
                Else
                    Continue For
                End If
            Else
                Continue For
            End If

            newdataRow = ds_Table.Tables("Tmp_CalFood").NewRow
            newdataRow("Code_") = Times
            newdataRow("PersonID") = each_dataRow_V_food("PersonID")
            newdataRow("Period") = custTime
            newdataRow("Date_") = TimeInout.Date
            newdataRow("Time_") = timein
            Try
                ds_Table.Tables("Tmp_CalFood").Rows.Add(newdataRow)
            Catch ex As Exception
            End Try
        Next
        Using conn As New SqlConnection(sqlcon)
            conn.Open()
            Using bulkcopy As New SqlClient.SqlBulkCopy(conn)
                bulkcopy.BatchSize = 1000
                bulkcopy.NotifyAfter = 10000
                bulkcopy.DestinationTableName = "Tmp_CalFood"
                bulkcopy.ColumnMappings.Add("PersonID", "PersonID")
                bulkcopy.ColumnMappings.Add("Code_", "Code_")
                bulkcopy.ColumnMappings.Add("Period", "Period")
                bulkcopy.ColumnMappings.Add("Date_", "Date_")
                bulkcopy.ColumnMappings.Add("Time_", "Time_")
                bulkcopy.WriteToServer(ds_Table.Tables("Tmp_CalFood"))
                bulkcopy.Close()
            End Using
            conn.Close()
        End Using
        XtraProgressBar1.BarValue = 40
        Application.DoEvents()

        DtDate(1) = ccbDateS.Value.Date
        DtDate(2) = ccbDateE.Value.Date
        Try
            ds_Table.Tables("Tmp_CalFood_Total").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT * From Tmp_CalFood_Total Where    company_ID=-1  "
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_CalFood_Total")

        ' Without company_NameT in the key, two rows with the same company, date, period and site
        ' cannot coexist even when their names differ.
        ds_Table.Tables("Tmp_CalFood_Total").PrimaryKey = New DataColumn() {ds_Table.Tables("Tmp_CalFood_Total").Columns("company_ID"), ds_Table.Tables("Tmp_CalFood_Total").Columns("Date_"), ds_Table.Tables("Tmp_CalFood_Total").Columns("Period"), ds_Table.Tables("Tmp_CalFood_Total").Columns("Code_")}


        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From Tmp_CalFood_Total  Where   Date_ between '" & M_Num.ConvertDate(DtDate(1).Date) & "'  and '" & M_Num.ConvertDate(DtDate(2).Date) & "'"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        Try
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MsgBox("error:" & ex.Message)
            Exit Sub
        End Try
        For Each DR_tam In ds_Table.Tables("TAM_ConfigFood").Rows
            Try
                ds_Table.Tables("TmpTotal").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "   SELECT  COUNT(*) AS C_,date_, COM_Company.ID_Company, COM_Company.Company_Code,COM_Company.Company_NameT, Tmp_CalFood.Code_, Tmp_CalFood.Period  "
            sqlStr &= "  FROM    PNT_Person INNER JOIN   Tmp_CalFood ON PNT_Person.PersonID = Tmp_CalFood.PersonID INNER JOIN   COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company     "
            sqlStr &= "  Where   Tmp_CalFood.Date_ Between '" & M_Num.ConvertDate(DtDate(1).Date) & "' and '" & M_Num.ConvertDate(DtDate(2).Date) & "T23:59:00'  "
            sqlStr &= "  and Tmp_CalFood.Code_= " & DR_tam("Code_")
            sqlStr &= "  GROUP BY date_,COM_Company.ID_Company, COM_Company.Company_Code, COM_Company.Company_NameT, Tmp_CalFood.Code_, Tmp_CalFood.Period "
            da_Table.GetDataset(ds_Table, sqlStr, "TmpTotal")
            Dim dv As New DataView(ds_Table.Tables("TmpTotal"))
            Dim dtPeriod As DataTable = dv.ToTable(True, "date_", "Period")
            For Each Dr In dtPeriod.Rows
                Dim count As Integer = 0
                Dim SDate As String = CDate(Dr("date_")).ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)
                dv.RowFilter = "date_=#" & SDate & "# and period=" & Dr("Period")


                For Each dr1 As DataRowView In dv
                    newdataRow = ds_Table.Tables("Tmp_CalFood_Total").NewRow
                    newdataRow("ID") = Guid.NewGuid.ToString
                    newdataRow("Code_") = DR_tam("Code_")
                    newdataRow("Date_") = CDate(Dr("date_"))
                    newdataRow("Period") = dr1("Period")
                    Dim ckName As String = dr1("Company_Code") & ""
                    If DR_tam("Code_") & "" = "1" Then
                        If ckName = "FTCR" Then
                            newdataRow("company_ID") = IDTAMG
                            newdataRow("company_namet") = nameTAMG
                        ElseIf ckName = "FTCP" Then
                            newdataRow("company_ID") = IDBU
                            newdataRow("company_namet") = nameBU
                        Else
                            newdataRow("company_ID") = IDTAM
                            newdataRow("company_namet") = nameTAM
                        End If
                    ElseIf DR_tam("Code_") & "" = "2" Then
                        If ckName = "FTCP" Then
                            newdataRow("company_ID") = IDBU
                            newdataRow("company_namet") = nameBU
                        ElseIf ckName = "FTU" Then
                            newdataRow("company_ID") = IDTAM
                            newdataRow("company_namet") = nameTAM
                        Else
                            newdataRow("company_ID") = IDTAMG
                            newdataRow("company_namet") = nameTAMG
                        End If
                    End If

                    If newdataRow("Period") = 1 Then
                        newdataRow("Time_") = DR_tam("Time1")
                        count += Val(dr1("C_") & "")
                    End If
                    If newdataRow("Period") = 2 Then
                        newdataRow("Time_") = DR_tam("Time2")
                    End If
                    newdataRow("Rate_") = Val(DR_tam("price") & "")

                    Dim totalFilter As String = "company_ID=" & newdataRow("company_ID")
                    totalFilter &= " and date_=#" & SDate & "# and period=" & Dr("Period")
                    totalFilter &= " and code_=" & DR_tam("Code_")
                    Dim drup() As DataRow = ds_Table.Tables("Tmp_CalFood_Total").Select(totalFilter)
                    If drup.Length = 0 Then
                        newdataRow("PersonCont") = Val(dr1("C_") & "")
                        newdataRow("TotalMoney") = newdataRow("PersonCont") * newdataRow("Rate_")
                        Try
                            ds_Table.Tables("Tmp_CalFood_Total").Rows.Add(newdataRow)
                        Catch ex As Exception
                        End Try
                    Else
                        newdataRow = drup(0)
                        newdataRow("PersonCont") = Val(newdataRow("PersonCont") & "") + Val(dr1("C_") & "")
                        newdataRow("TotalMoney") = newdataRow("PersonCont") * newdataRow("Rate_")
                    End If

                Next
                ' Uses company_ID 0 for the guarantee row whether or not the minimum was met; the
                ' name suffix differs between the two cases.
                If newdataRow("Period") = 1 Then
                    If count < Val(DR_tam("Person")) Then
                        newdataRow = ds_Table.Tables("Tmp_CalFood_Total").NewRow
                        newdataRow("ID") = Guid.NewGuid.ToString
                        newdataRow("Code_") = DR_tam("Code_")
                        newdataRow("Date_") = CDate(Dr("date_"))
                        newdataRow("Period") = 1
                        newdataRow("company_ID") = 0
                        newdataRow("company_namet") = "รับประกัน/guarantee"
                        newdataRow("Time_") = DR_tam("Time1")
                        newdataRow("PersonCont") = Val(DR_tam("Person")) - count
                        newdataRow("Rate_") = Val(DR_tam("price") & "")
                        newdataRow("TotalMoney") = newdataRow("PersonCont") * newdataRow("Rate_")
                        Try
                            ds_Table.Tables("Tmp_CalFood_Total").Rows.Add(newdataRow)
                        Catch ex As Exception
                        End Try
                    Else
                        newdataRow = ds_Table.Tables("Tmp_CalFood_Total").NewRow
                        newdataRow("ID") = Guid.NewGuid.ToString
                        newdataRow("Code_") = DR_tam("Code_")
                        newdataRow("Date_") = CDate(Dr("date_"))
                        newdataRow("Period") = 1
                        newdataRow("company_ID") = 0
                        newdataRow("Company_NameT") = "รับประกัน/nocost"
                        newdataRow("Time_") = DR_tam("Time1")
                        newdataRow("PersonCont") = 0
                        newdataRow("Rate_") = 0
                        newdataRow("TotalMoney") = 0
                        Try
                            ds_Table.Tables("Tmp_CalFood_Total").Rows.Add(newdataRow)
                        Catch ex As Exception
                        End Try
                    End If

                End If
            Next
        Next
        XtraProgressBar1.BarValue = 80
        Application.DoEvents()
        ' Writes the summary table with the same ten column mappings as Cal_1.
        Using conn As New SqlConnection(sqlcon)
            conn.Open()
            Using bulkcopy As New SqlClient.SqlBulkCopy(conn)
                bulkcopy.BatchSize = 1000
                bulkcopy.NotifyAfter = 10000
                bulkcopy.DestinationTableName = "Tmp_CalFood_Total"
                bulkcopy.ColumnMappings.Add("ID", "ID")
                bulkcopy.ColumnMappings.Add("company_ID", "company_ID")
                bulkcopy.ColumnMappings.Add("Code_", "Code_")
                bulkcopy.ColumnMappings.Add("Period", "Period")
                bulkcopy.ColumnMappings.Add("Date_", "Date_")
                bulkcopy.ColumnMappings.Add("Company_NameT", "Company_NameT")
                bulkcopy.ColumnMappings.Add("Time_", "Time_")
                bulkcopy.ColumnMappings.Add("PersonCont", "PersonCont")
                bulkcopy.ColumnMappings.Add("Rate_", "Rate_")
                bulkcopy.ColumnMappings.Add("TotalMoney", "TotalMoney")

                bulkcopy.WriteToServer(ds_Table.Tables("Tmp_CalFood_Total"))
                bulkcopy.Close()
            End Using
            conn.Close()
        End Using
        XtraProgressBar1.BarValue = 100

        xgp1.Visible = False
        xgp2.Visible = False
        LoadNavigation()
    End Sub

    ''' <summary>
    ''' Shows the report option panels; Button6 hides them again.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        XpGradientPanel2.Visible = True
        XpGradientPanel3.Visible = True
    End Sub

    ''' <summary>
    ''' Closing either date picker reloads the grids for the new range without recalculating, so it
    ''' shows only what an earlier Cal_1 run stored for those dates.
    ''' </summary>
    Private Sub ccbDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDateS.CloseUp
        LoadNavigation()
    End Sub

    Private Sub ccbDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDateS.Click

    End Sub

    ''' <summary>
    ''' Exports the per-person grid. The table is copied because a DataTable can belong to only one
    ''' DataSet and ds keeps its own. Any error is ignored, and then no export window appears.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim FrmEx As New frmExportProcess
            FrmEx.ds_.Tables.Add(ds.Tables("tmp_Food").Copy)
            FrmEx.gdxExport = gexTime
            FrmEx.Old_DaTA_ = "Export Excel"
            FrmEx.New_DaTA_ = Me.Name
            FrmEx.ShowDialog()
            FrmEx.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the settings form modally. Its changes are read by the next Cal_1 run; the grids are
    ''' not reloaded here.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim FrmConfig As New frmConfigFood
        FrmConfig.ShowDialog()
    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    Private Sub ccbDateE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccbDateE.Click

    End Sub

    Private Sub ccbDateE_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccbDateE.CloseUp
        LoadNavigation()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        XpGradientPanel2.Visible = False
        XpGradientPanel3.Visible = False
    End Sub

    ''' <summary>
    ''' Runs one report for each checked option. R1 and R2 read Tmp_CalFood_Total; R3 reads the
    ''' per-person Tmp_CalFood rows. Each sets the report file, a title formula with the range in
    ''' dd/MMM/yyyy form, ShowD from CheckBox1, the SQL text, and Action = 1. The three checks are
    ''' independent of each other.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If R1.Checked = True Then
            cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
            cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\dalvinor\rptTotalNew.rpt"
            cry1.Formulas(2) = "Txtreport =  'ประจำวันที่ " & Format(ccbDateS.Value, "dd/MMM/yyyy") & " - " & Format(ccbDateE.Value, "dd/MMM/yyyy") & "'"

            sqlStr = "SELECT        Tmp_CalFood_Total.*,  TAM_ConfigFood.Name "
            sqlStr &= "FROM   Tmp_CalFood_Total AS Tmp_CalFood_Total INNER JOIN TAM_ConfigFood AS TAM_ConfigFood ON Tmp_CalFood_Total.Code_ = TAM_ConfigFood.Code_  "
            ' The join to COM_Company keeps only rows whose company_ID exists in the company
            ' table, so guarantee and placeholder rows appear only where their literal IDs belong
            ' to real companies. The R2 query has no such join.
            sqlStr &= "INNER JOIN COM_Company AS COM_Company ON Tmp_CalFood_Total.Company_ID = COM_Company.ID_Company  "
            sqlStr &= "  Where   Tmp_CalFood_Total.Date_ Between '" & M_Num.ConvertDate(ccbDateS.Value.Date) & "' and '" & M_Num.ConvertDate(ccbDateE.Value.Date) & "'  "
            sqlStr &= "  Order by   Tmp_CalFood_Total.Date_ ,Tmp_CalFood_Total.Period   , Tmp_CalFood_Total.Company_NameT  "
            ' ShowD is 1 when CheckBox1 is checked and 2 otherwise; what each value shows is up to
            ' the report file.
            If CheckBox1.Checked = True Then
                cry1.Formulas(3) = "ShowD=1"
            Else
                cry1.Formulas(3) = "ShowD=2"
            End If
            cry1.SQLQuery = sqlStr
            cry1.Action = 1
        End If
        If R2.Checked = True Then
            cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
            cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\dalvinor\rptTotal_Company.rpt"
            cry1.Formulas(2) = "Txtreport =  'ประจำวันที่ " & Format(ccbDateS.Value, "dd/MMM/yyyy") & " - " & Format(ccbDateE.Value, "dd/MMM/yyyy") & "'"

            sqlStr = "SELECT        Tmp_CalFood_Total.*,  TAM_ConfigFood.Name "
            sqlStr &= "FROM   Tmp_CalFood_Total AS Tmp_CalFood_Total INNER JOIN TAM_ConfigFood AS TAM_ConfigFood ON Tmp_CalFood_Total.Code_ = TAM_ConfigFood.Code_  "
            sqlStr &= "  Where   Tmp_CalFood_Total.Date_ Between '" & M_Num.ConvertDate(ccbDateS.Value.Date) & "' and '" & M_Num.ConvertDate(ccbDateE.Value.Date) & "'  "
            ' Sorting by company name first groups this report per company, then by site name,
            ' date and period.
            sqlStr &= "  Order by   Tmp_CalFood_Total.Company_NameT, TAM_ConfigFood.Name, Tmp_CalFood_Total.Date_ ,Tmp_CalFood_Total.Period     "
            If CheckBox1.Checked = True Then
                cry1.Formulas(3) = "ShowD=1"
            Else
                cry1.Formulas(3) = "ShowD=2"
            End If
            cry1.SQLQuery = sqlStr
            cry1.Action = 1
        End If
        If R3.Checked = True Then
            cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
            cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\ByCustomer\dalvinor\rptTotal_CompanyEmp.rpt"
            cry1.Formulas(2) = "Txtreport =  'ประจำวันที่ " & Format(ccbDateS.Value, "dd/MMM/yyyy") & " - " & Format(ccbDateE.Value, "dd/MMM/yyyy") & "'"
            ' Lists each stored per-person row with the person's code and names and the company
            ' code, ordered by site name, date, period and time.
            sqlStr = "SELECT        Tmp_CalFood.*,  TAM_ConfigFood.*  ,  PNT_Person.PersonCode,  PNT_Person.FnameT, PNT_Person.LnameT, COM_Company.Company_Code "
            sqlStr &= "FROM   TAM_ConfigFood AS TAM_ConfigFood INNER JOIN  Tmp_CalFood AS Tmp_CalFood ON TAM_ConfigFood.Code_ = Tmp_CalFood.Code_ INNER JOIN   PNT_Person AS PNT_Person ON Tmp_CalFood.PersonID =  PNT_Person.PersonID INNER JOIN   COM_Company AS COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company  "
            sqlStr &= "  Where   Tmp_CalFood.Date_ Between '" & M_Num.ConvertDate(ccbDateS.Value.Date) & "' and '" & M_Num.ConvertDate(ccbDateE.Value.Date) & "'  "
            sqlStr &= "  Order by   TAM_ConfigFood.Name, Tmp_CalFood.Date_ ,Tmp_CalFood.Period  , Tmp_CalFood.Time_   "
            If CheckBox1.Checked = True Then
                cry1.Formulas(3) = "ShowD=1"
            Else
                cry1.Formulas(3) = "ShowD=2"
            End If
            cry1.SQLQuery = sqlStr
            cry1.Action = 1
        End If
    End Sub

    ''' <summary>
    ''' Exports the summary grid by copying tmp_FoodTotal, for the same reason as in Button2_Click;
    ''' errors are ignored.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            Dim FrmEx As New frmExportProcess
            FrmEx.ds_.Tables.Add(ds.Tables("tmp_FoodTotal").Copy)
            FrmEx.gdxExport = GridEX1
            FrmEx.Old_DaTA_ = "Export Excel"
            FrmEx.New_DaTA_ = Me.Name
            FrmEx.ShowDialog()
            FrmEx.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub gexTime_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTime.FormattingRow

    End Sub

    ''' <summary>
    ''' Opens frmViewTime for the Date_ of the clicked grid row, passing it through the T_ field.
    ''' </summary>
    Private Sub gexTime_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexTime.LinkClicked
        Dim view As frmViewTime = New frmViewTime
        view.T_ = gexTime.GetValue("Date_")
        view.ShowDialog()
    End Sub


End Class
