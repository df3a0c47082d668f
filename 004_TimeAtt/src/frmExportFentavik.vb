' Builds an export of approved overtime for the date picked in ccbDate. Button1 runs Cal_Car,
' which fills ds_Table with a pivot table "Export" shown in gexTime, then loads a flat list "OTR"
' into GridEX1. Button2 and Button3 pass a copy of one of those tables, with its grid, to
' frmExportProcess. Button1 must run first: until then ds_Table lacks those tables, the copy fails
' inside the Try, and no export window opens.
Imports System.Data.OleDb
Public Class frmExportFentavik
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds As New DataSet
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Dim GNode As TreeNode
    Public tmpID As String
    Dim GroupBy As String
    Dim dr As DataRow
    Dim ck_Loaddata As Integer


    Dim ck_loadFirst As Boolean
    Dim LabelTime(40) As String
    Dim InComeAutoTime(40) As String
    Dim i As Integer

    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False
    Dim PgBar(2) As Long
    Private Sub frmExportFentavik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadLang()
        ccbDate.Value = Now


        LoadNavigation()


        ' Both grids label their Cmb1 and Cmb2 columns with the captions held in LoginTime, so the
        ' two views use the same headings.
        gexTime.Tables(0).Columns("Cm1").Caption = LoginTime.L_Cmb1
        GridEX1.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexTime.Tables(0).Columns("Cm2").Caption = LoginTime.L_Cmb2
        GridEX1.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2

        ' The thirteenth flag is the only True one, and Case 13 is the only toolbar button below
        ' that does anything: it closes the form.
        SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")


    End Sub

    Sub LoadNavigation()

    End Sub
    Sub CkloadData()
    End Sub

    Sub LoadData(ByVal ID As String)

    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1

            Case 2

            Case 3

            Case 4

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

    Private Sub frmExportFentavik_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Puts the main window's caption back to the time-system title once this form is gone.
        FMain.Text = TMsg.ระบบเวลา

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Cal_Car replaces ds_Table with a new DataSet, so the "OTR" table loaded below is always
        ' built from scratch.
        Cal_Car()
        Try
            ds_Table.Tables("OTR").Clear()
        Catch ex As Exception

        End Try

        ' One row per approved OT record ('A') on the chosen date, with the job name and the range
        ' written as start-end. LoginTime.sqlForm supplies the FROM and person joins, and
        ' LoginTime.L_Wh opens the WHERE clause, which is why the date filter is added with "and".
        sqlStr = " SELECT  TAP_OTNormal.TypeOT, PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID, PNT_Person.PersonCode, PNM_Cmb1.Cmb1Code, PNM_Cmb1.Cmb1Code +' '+  PNM_Cmb1.Cmb1NameT as Cmb1NameT  , PNM_Cmb2.Cmb2Code +' '+  PNM_Cmb2.Cmb2NameT as Cmb2NameT  , TAM_JobOT.Job_Name,  TAP_OTNormal.type_food,  TAP_OTNormal.OT_TimeS + '-' +  TAP_OTNormal.OT_TimeE  as Time "


        sqlStr = sqlStr & LoginTime.sqlForm & " INNER JOIN  TAP_OTNormal ON  PNT_Person.PersonID =  TAP_OTNormal.PersonID  LEFT OUTER JOIN  TAM_JobOT ON  TAP_OTNormal.ID_JobOT =  TAM_JobOT.ID_JobOT "
        sqlStr = sqlStr & LoginTime.L_Wh & "  and   TAP_OTNormal.OT_Date ='" & ConvertDate(ccbDate.Value) & "'" _
                        & " and TAP_OTNormal.Approve='A'  " _
                        & " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "OTR", False)
        GridEX1.DataSource = ds_Table.Tables("OTR")
    End Sub


    ''' <summary>
    ''' Pivots the day's approved OT into one row per person and one column per configured time
    ''' range. The xgp1/xgp2 panels stay visible while it runs.
    ''' </summary>
    Sub Cal_Car()
        ds_Table = New DataSet
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True

        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0

        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception

        End Try

        ' Distinct gives each person one row, even with several OT records on that day.
        sqlStr = " SELECT  Distinct  PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID, PNT_Person.PersonCode, PNM_Cmb1.Cmb1Code, PNM_Cmb1.Cmb1Code +' '+  PNM_Cmb1.Cmb1NameT as Cmb1NameT , PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2Code +' '+  PNM_Cmb2.Cmb2NameT as Cmb2NameT"


        sqlStr = sqlStr & LoginTime.sqlForm & "     INNER JOIN  TAP_OTNormal ON  PNT_Person.PersonID =  TAP_OTNormal.PersonID   "

        sqlStr = sqlStr & LoginTime.L_Wh & "  and   TAP_OTNormal.OT_Date ='" & ConvertDate(ccbDate.Value) & "'" _
                        & " and TAP_OTNormal.Approve='A'  " _
                        & " order by PNT_Person.PersonCode "


        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)


        Try
            ds_Table.Tables("TAM_ConfigOT").Clear()
        Catch ex As Exception

        End Try
        ' OrderNo sets the order in which the time-range columns are added, both to the table and
        ' to gexTime.
        sqlStr = "SELECT TAM_ConfigOT.* FROM  TAM_ConfigOT   Order by  OrderNo asc "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigOT", False)

        Dim DName As String
        Try
            Dim dt_ As New DataTable
            dt_.TableName = "Export"
            dt_.Columns.Add(New DataColumn("Memo", GetType(String)))
            dt_.Columns.Add(New DataColumn("PersonCode", GetType(String)))
            dt_.Columns.Add(New DataColumn("NName", GetType(String)))
            dt_.Columns.Add(New DataColumn("CM1", GetType(String)))
            dt_.Columns.Add(New DataColumn("CM2", GetType(String)))
            dt_.Columns.Add(New DataColumn("Shift", GetType(String)))
            Dim dr_OTS As DataRow
            For Each dr_OTS In ds_Table.Tables("TAM_ConfigOT").Rows

                ' A column is named after the config row's start and end. For example, OTS "17:00"
                ' and OTE "19:00" give the column "17:00-19:00".
                DName = dr_OTS("OTS") & "-" & dr_OTS("OTE")
                dt_.Columns.Add(New DataColumn(DName, GetType(String)))

                Try
                    ' gexTime keeps columns between runs. When the lookup of DName fails, the
                    ' Catch adds a read-only, 80-wide column bound to the field of the same name.
                    If gexTime.Tables(0).Columns(DName).Key <> DName Then


                    End If

                Catch ex As Exception

                    gexTime.Tables(0).Columns.Add(DName)
                    gexTime.Tables(0).Columns(DName).Caption = DName
                    gexTime.Tables(0).Columns(DName).DataMember = DName
                    gexTime.Tables(0).Columns(DName).EditType = Janus.Windows.GridEX.EditType.NoEdit
                    gexTime.Tables(0).Columns(DName).Width = 80
                    gexTime.Tables(0).Columns(DName).CellStyle.BackColor = Color.Linen

                End Try

            Next
            ds_Table.Tables.Add(dt_)
        Catch ex As Exception

        End Try

        Try
            ds_Table.Tables("Export").Clear()
        Catch ex As Exception

        End Try


        Dim str_ As String = ""
        Dim Col_ As DataColumn
        Dim dr_Export As DataRow

        For Each dr As DataRow In ds_Table.Tables("PNT_Person").Rows
            dr_Export = ds_Table.Tables("Export").NewRow
            dr_Export("Memo") = ""
            dr_Export("PersonCode") = dr("PersonCode")
            dr_Export("NName") = dr("NName")
            dr_Export("CM1") = dr("Cmb1NameT")
            dr_Export("CM2") = dr("Cmb2NameT")
            Try
                ds_Table.Tables("Otx").Clear()
            Catch ex As Exception

            End Try

            ' This query runs once per person. The RIGHT OUTER JOIN keeps OT rows that have no
            ' job, and their Job_Name is null, so the & "" below turns it into an empty Shift.
            sqlStr = "SELECT  TAP_OTNormal.* ,TAM_JobOT.Job_Name   FROM  TAM_JobOT RIGHT OUTER JOIN TAP_OTNormal ON  TAM_JobOT.ID_JobOT =  TAP_OTNormal.ID_JobOT " _
                   & "  Where   TAP_OTNormal.OT_Date ='" & ConvertDate(ccbDate.Value) & "'" _
                   & " and TAP_OTNormal.Approve='A' " _
                   & " and TAP_OTNormal.personID = " & dr("PersonID")

            da_Table.GetDataset(ds_Table, sqlStr, "Otx", False)


            Dim dr_Ot As DataRow
            For Each dr_Ot In ds_Table.Tables("Otx").Rows
                ' Sets the cell mark: "-" by default, "1" when type_food is "Y" and "X" when it is
                ' "N".
                str_ = "-"
                ' When a person has several records, each one overwrites Shift and Memo, so only
                ' the last record's job and memo stay.
                dr_Export("Shift") = dr_Ot("Job_Name") & ""

                If Trim(dr_Ot("type_food") & "") = "Y" Then
                    str_ = "1"
                End If
                If Trim(dr_Ot("type_food") & "") = "N" Then
                    str_ = "X"

                End If

                Try
                    ' When a record's start-end pair matches no configured column, setting the
                    ' cell throws. The Catch then skips it, and its memo is not written either.
                    DName = dr_Ot("OT_TimeS") & "-" & dr_Ot("OT_TimeE")
                    dr_Export(DName) = str_

                    ' The memo names the OT time range, then adds a note on car use for "Y" or
                    ' "N".
                    dr_Export("Memo") = "ขอโอทีช่วงเวลา " + DName

                    If Trim(dr_Ot("type_food") & "") = "Y" Then
                        dr_Export("Memo") = dr_Export("Memo") & " ขอใช้รถ"
                    End If

                    If Trim(dr_Ot("type_food") & "") = "N" Then
                        dr_Export("Memo") = dr_Export("Memo") & " ไม่ใช้รถ"
                    End If

                Catch ex As Exception

                End Try

            Next
            ds_Table.Tables("Export").Rows.Add(dr_Export)
        Next

        xgp1.Visible = False
        xgp2.Visible = False
        ' Binding happens after all rows are added. The new Export columns match the ones prepared
        ' on gexTime.
        gexTime.DataSource = ds_Table.Tables("Export")


    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        Try

            Dim frm_ As New frmExportProcess
            ' Copy hands the export form its own table, because a DataTable can belong to only one
            ' DataSet and this one stays in ds_Table.
            frm_.ds_.Tables.Add(ds_Table.Tables("Export").Copy)
            frm_.gdxExport = gexTime
            frm_.ShowDialog()
            frm_.Dispose()

        Catch ex As Exception

        End Try


    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim fr As New frmsetOTSelect

        ' Opens the OT selection dialog with Case_ set to 2, widened by 80 pixels, and waits
        ' modally.
        fr.Case_ = 2
        fr.Width += 80

        fr.ShowDialog()

    End Sub

    Private Sub GridEX1_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow
        If e.Row.RowType = Janus.Windows.GridEX.RowType.GroupHeader Then

            With e.Row()
                ' Adds the group's record count and the people unit to each group header. For
                ' example, a group of 5 rows reads "... (5 คน)".
                .GroupCaption &= " (" & e.Row.GetRecordCount(e.Row.Table) & " " & TMsg.คน & ")"
            End With
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        Try

            Dim frm_ As New frmExportProcess
            ' Same hand-off as Button2, but sends the flat "OTR" list and GridEX1 instead of the
            ' pivot.
            frm_.ds_.Tables.Add(ds_Table.Tables("OTR").Copy)
            frm_.gdxExport = GridEX1
            frm_.ShowDialog()
            frm_.Dispose()

        Catch ex As Exception

        End Try

    End Sub



End Class
