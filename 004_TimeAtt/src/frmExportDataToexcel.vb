' Builds a table of per-person pay items for a date range and opens it in frmShowExcelandSave for
' display and saving. On load the form fills the month picker and two CM4 code pickers. The export
' button selects persons, optionally filtered by a start/end CM4 code. For each person it sums
' TAM_TimeDay figures and reads TAP_Diligent, then adds one Export row for each item whose amount
' or quantity is above zero. Every query result goes into the shared DataSet ds_Table under a
' fixed table name, so each query first clears that table, and CalShift reuses the same DataSet
' inside the loop.
Imports com.common.classes
Imports System.Data
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient

Public Class frmExportDataToexcel
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Replaced by a new DataSet on each export click, so the Export table starts empty every time.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Every query in this form goes through this helper on adoConn and lands in a named table of
    ''' ds_Table.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Current person row in the export loop; a field rather than a local, because the For Each
    ''' assigns it directly.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' The Export row being filled; each item uses a new row that is added only when its value
    ''' passes the above-zero check, and unadded rows are simply dropped.
    ''' </summary>
    Dim drX As DataRow

    ''' <summary>
    ''' Sums Day_Wages for one person between ot1 and ot2; S is appended verbatim to the WHERE
    ''' clause, so it must begin with " and". For example, " and (TAM_TimeDay.ShiftCode LIKE 'D%')"
    ''' limits the sum to shift codes starting with D.
    ''' </summary>
    Function CalShift(ByVal personID As Double, ByVal S As String) As Double

        Try
            ' On the first call the Shift table does not exist yet, so Tables("Shift") is Nothing
            ' and the exception is swallowed here.
            ds_Table.Tables("Shift").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT  Sum(TAM_TimeDay.Day_Wages) as Wages  From  TAM_TimeDay   Where " & _
                      " ( TAM_TimeDay.WorkDay between '" & ConvertDate(ot1.Value) & _
                      "' and '" & ConvertDate(ot2.Value) & _
                      "') and  PersonID= " & personID & S

        ' SUM without GROUP BY always yields one row, even when no day matches, so Rows(0) below
        ' exists whenever the query succeeds.
        da_Table.GetDataset(ds_Table, sqlStr, "Shift", False)
        ' Appending "" before Val turns a NULL sum, which happens when no day matches, into 0.
        ' If the query or Rows(0) fails, the error passes on to the caller.
        CalShift = Val(ds_Table.Tables("Shift").Rows(0).Item("Wages") & "")
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Frm As frmShowExcelandSave
        Dim Count(2) As Long
        Count(0) = 0
        Count(1) = 0
        Count(2) = 0
        XtraProgressBar1.BarValue = 0
        Call ckTE()
        ' A fresh DataSet also means the Data, Emp and TAP_Diligent tables do not exist until
        ' their first query creates them, which the Try/Clear blocks below tolerate.
        ds_Table = New DataSet

        Dim dt As New DataTable
        Try
            dt.TableName = "Export"
            ' All columns are String, so numeric amounts and quantities are stored as text, and
            ' the "> 0" checks below rely on late-bound conversion back to a number.
            dt.Columns.Add(New DataColumn("STAFF_NO", GetType(String)))
            dt.Columns.Add(New DataColumn("Name_Surname", GetType(String)))
            dt.Columns.Add(New DataColumn("TRX_TYPE", GetType(String)))
            dt.Columns.Add(New DataColumn("HED", GetType(String)))
            dt.Columns.Add(New DataColumn("RATE", GetType(String)))
            dt.Columns.Add(New DataColumn("QTY", GetType(String)))
            dt.Columns.Add(New DataColumn("AMOUNT", GetType(String)))
            ds_Table.Tables.Add(dt)
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("Data").Clear()
        Catch ex As Exception

        End Try
        Dim strCm4 As String = ""
        ' Filter cases: both pickers empty gives no filter, and exactly one filled gives equality
        ' on that code. Both filled with the same text also gives equality, and otherwise BETWEEN
        ' runs from the start code to the end code. Text is compared, but the SQL uses each
        ' picker's cmCode value.
        If mccS_Cm1.Text.Trim = "" Or mccE_Cm1.Text.Trim = "" Then
            If mccS_Cm1.Text.Trim <> "" Then strCm4 = " and (PNM_Cmb4.Cmb4Code = '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "' ) "
            If mccE_Cm1.Text.Trim <> "" Then strCm4 = " and (PNM_Cmb4.Cmb4Code = '" & mccE_Cm1.DropDownList.GetValue("cmCode") & "' ) "
        Else
            If mccS_Cm1.Text = mccE_Cm1.Text Then
                strCm4 = " and (PNM_Cmb4.Cmb4Code = '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "' ) "
            Else
                strCm4 = " and (PNM_Cmb4.Cmb4Code  between '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "' and '" & mccE_Cm1.DropDownList.GetValue("cmCode") & "') "
            End If

        End If

        ' strCm4 begins with " and", so it extends the condition that ends LoginTime.L_Wh; rows
        ' are ordered by PersonCode, and so is the export.
        sqlStr = "SELECT   PNT_Person.PersonID, PNT_Person.PersonCode,  PNT_Person.FnameE, PNT_Person.LnameE,  PNM_Initial.InitialE   " & _
                LoginTime.sqlForm & LoginTime.L_Wh & strCm4 & " order BY   PNT_Person.PersonCode  "
        da_Table.GetDataset(ds_Table, sqlStr, "Data", False)
        Dim Hed(20) As String
        ' Total person count for the progress bar; with zero persons the loop body never runs, so
        ' the division at the progress update is never reached.
        Count(0) = ds_Table.Tables("Data").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        Try
            For Each dr In ds_Table.Tables("Data").Rows
                '------------ ยอด อื่นๆ
                Try
                    ds_Table.Tables("Emp").Clear()
                Catch ex As Exception

                End Try
                ' One aggregate query per person over the same ot1..ot2 range as CalShift. In SQL,
                ' if either food sum is NULL, their sum Food_OverOT is NULL too, which becomes ""
                ' below and so is skipped.
                sqlStr = "SELECT    Sum(TAM_TimeDay.Day_Food) as  Canteen " & _
                        ",sum(TAM_TimeDay.Day_Food_OverOT) + sum(TAM_TimeDay.Day_FoodOT)  as Food_OverOT  " & _
                        ",sum(TAM_TimeDay.Special4) as Car," & _
                        " sum(TAM_TimeDay.Special3) as DeFood," & _
                        " SUM( TAM_TimeDay.OTH1) AS OT1 , " & _
                        " SUM( TAM_TimeDay.OTH2) AS OT2 , " & _
                        " SUM( TAM_TimeDay.OTH3) AS OT3 , " & _
                         " SUM( TAM_TimeDay.OTH4) AS OT4 , " & _
                         " SUM( TAM_TimeDay.OTH5) AS OT5 , " & _
                         " SUM( TAM_TimeDay.OTH6) AS OT6  , " & _
                         "sum(TAM_TimeDay.TLeaveD) as LD  " & _
                        " From  TAM_TimeDay   Where " & _
                                " ( TAM_TimeDay.WorkDay between '" & ConvertDate(ot1.Value) & _
                                "' and '" & ConvertDate(ot2.Value) & _
                                "') and  PersonID= " & dr("PersonID")
                ' Rows(0) of Emp is read by every item below; NULL sums turn into "" through the &
                ' "" appends.
                da_Table.GetDataset(ds_Table, sqlStr, "Emp", False)
                drX = ds_Table.Tables("Export").NewRow
                '----------------- เบี้ยเลี้ยง
                drX("Name_Surname") = Trim(dr("FnameE") & "") & " " & Trim(dr("LnameE") & "")
                drX("STAFF_NO") = Trim(dr("PersonCode") & "")
                drX("TRX_TYPE") = "A"
                drX("HED") = "2901"
                drX("RATE") = ""
                drX("QTY") = ""
                ' Items 2901 to 2904 are wage sums split by the first letter of the shift code (D,
                ' M, A, N), each from its own CalShift query; days with other shift codes are not
                ' exported here.
                drX("AMOUNT") = CalShift(dr("PersonID"), " and (TAM_TimeDay.ShiftCode LIKE 'D%')")
                ' AMOUNT holds the Double as text, so a result of 0 is stored as "0" and fails the
                ' check, and no row is added.
                If drX("AMOUNT") > 0 Then ds_Table.Tables("Export").Rows.Add(drX)

                drX = ds_Table.Tables("Export").NewRow
                drX("Name_Surname") = Trim(dr("FnameE") & "") & " " & Trim(dr("LnameE") & "")
                drX("STAFF_NO") = Trim(dr("PersonCode") & "")
                drX("TRX_TYPE") = "A"
                drX("HED") = "2902"
                drX("RATE") = ""
                drX("QTY") = ""
                drX("AMOUNT") = CalShift(dr("PersonID"), " and (TAM_TimeDay.ShiftCode LIKE 'M%')")
                If drX("AMOUNT") > 0 Then ds_Table.Tables("Export").Rows.Add(drX)

                drX = ds_Table.Tables("Export").NewRow
                drX("Name_Surname") = Trim(dr("FnameE") & "") & " " & Trim(dr("LnameE") & "")
                drX("STAFF_NO") = Trim(dr("PersonCode") & "")
                drX("TRX_TYPE") = "A"
                drX("HED") = "2903"
                drX("RATE") = ""
                drX("QTY") = ""
                drX("AMOUNT") = CalShift(dr("PersonID"), " and (TAM_TimeDay.ShiftCode LIKE 'A%')")
                If drX("AMOUNT") > 0 Then ds_Table.Tables("Export").Rows.Add(drX)

                drX = ds_Table.Tables("Export").NewRow
                drX("Name_Surname") = Trim(dr("FnameE") & "") & " " & Trim(dr("LnameE") & "")
                drX("STAFF_NO") = Trim(dr("PersonCode") & "")
                drX("TRX_TYPE") = "A"
                drX("HED") = "2904"
                drX("RATE") = ""
                drX("QTY") = ""
                drX("AMOUNT") = CalShift(dr("PersonID"), " and (TAM_TimeDay.ShiftCode LIKE 'N%')")
                If drX("AMOUNT") > 0 Then ds_Table.Tables("Export").Rows.Add(drX)

                '------------------ เบี้ยเลี้ยง
                drX = ds_Table.Tables("Export").NewRow
                drX("Name_Surname") = Trim(dr("FnameE") & "") & " " & Trim(dr("LnameE") & "")
                drX("STAFF_NO") = Trim(dr("PersonCode") & "")
                drX("TRX_TYPE") = "A"
                drX("HED") = "1535"
                drX("RATE") = ""
                drX("QTY") = ""
                drX("AMOUNT") = Trim(ds_Table.Tables("Emp").Rows(0).Item("Canteen") & "")
                ' Val is used because a NULL sum arrives as "": Val("") is 0, so the row is
                ' skipped, while "120.5" gives 120.5 and the row is added.
                If Val(drX("AMOUNT") & "") > 0 Then ds_Table.Tables("Export").Rows.Add(drX)

                '------------------- เบี้ยเลี้ยง
                drX = ds_Table.Tables("Export").NewRow
                drX("Name_Surname") = Trim(dr("FnameE") & "") & " " & Trim(dr("LnameE") & "")
                drX("STAFF_NO") = Trim(dr("PersonCode") & "")
                drX("TRX_TYPE") = "A"
                ' Food_OverOT and Car below are both exported under HED 1505, so a person can get
                ' two 1505 rows.
                drX("HED") = "1505"
                drX("RATE") = ""
                drX("QTY") = ""
                drX("AMOUNT") = Trim(ds_Table.Tables("Emp").Rows(0).Item("Food_OverOT") & "")
                If Val(drX("AMOUNT") & "") > 0 Then ds_Table.Tables("Export").Rows.Add(drX)

                '---------------------- Car
                drX = ds_Table.Tables("Export").NewRow
                drX("Name_Surname") = Trim(dr("FnameE") & "") & " " & Trim(dr("LnameE") & "")
                drX("STAFF_NO") = Trim(dr("PersonCode") & "")
                drX("TRX_TYPE") = "A"
                drX("HED") = "1505"
                drX("RATE") = ""
                drX("QTY") = ""
                drX("AMOUNT") = Trim(ds_Table.Tables("Emp").Rows(0).Item("Car") & "")
                If Val(drX("AMOUNT") & "") > 0 Then ds_Table.Tables("Export").Rows.Add(drX)

                '---------------- รวม หัก
                drX = ds_Table.Tables("Export").NewRow
                drX("Name_Surname") = Trim(dr("FnameE") & "") & " " & Trim(dr("LnameE") & "")
                drX("STAFF_NO") = Trim(dr("PersonCode") & "")
                drX("TRX_TYPE") = "D"
                drX("HED") = "4565"
                drX("RATE") = ""
                drX("QTY") = ""
                drX("AMOUNT") = Trim(ds_Table.Tables("Emp").Rows(0).Item("DeFood") & "")
                If Val(drX("AMOUNT") & "") > 0 Then ds_Table.Tables("Export").Rows.Add(drX)

                '------------------------- หัก
                drX = ds_Table.Tables("Export").NewRow
                drX("Name_Surname") = Trim(dr("FnameE") & "") & " " & Trim(dr("LnameE") & "")
                drX("STAFF_NO") = Trim(dr("PersonCode") & "")
                drX("TRX_TYPE") = "D"
                drX("HED") = "4666"
                drX("RATE") = ""
                drX("QTY") = ""
                ' The same Canteen sum used for the 1535 A row is exported again here as a D row
                ' under 4666.
                drX("AMOUNT") = Trim(ds_Table.Tables("Emp").Rows(0).Item("Canteen") & "")
                If Val(drX("AMOUNT") & "") > 0 Then ds_Table.Tables("Export").Rows.Add(drX)

                '----------------------- HED 2610
                drX = ds_Table.Tables("Export").NewRow
                drX("Name_Surname") = Trim(dr("FnameE") & "") & " " & Trim(dr("LnameE") & "")
                drX("STAFF_NO") = Trim(dr("PersonCode") & "")
                drX("TRX_TYPE") = "O"
                drX("HED") = "2610"
                drX("RATE") = "1.0"
                ' The OTH sum is divided by 60 before export, so a total of 90 becomes a QTY of
                ' 1.5; RATE is fixed text per item: 1.0, 1.5, 2.0 and 3.0 for OT1 to OT4.
                drX("QTY") = Val(ds_Table.Tables("Emp").Rows(0).Item("OT1") & "") / 60
                drX("AMOUNT") = ""
                ' QTY holds the quotient as text, and the check converts it back, so a zero total
                ' adds no row.
                If drX("QTY") > 0 Then ds_Table.Tables("Export").Rows.Add(drX)

                drX = ds_Table.Tables("Export").NewRow
                drX("Name_Surname") = Trim(dr("FnameE") & "") & " " & Trim(dr("LnameE") & "")
                drX("STAFF_NO") = Trim(dr("PersonCode") & "")
                drX("TRX_TYPE") = "O"
                drX("HED") = "2615"
                drX("RATE") = "1.5"
                drX("QTY") = Val(ds_Table.Tables("Emp").Rows(0).Item("OT2") & "") / 60
                drX("AMOUNT") = ""
                If drX("QTY") > 0 Then ds_Table.Tables("Export").Rows.Add(drX)

                drX = ds_Table.Tables("Export").NewRow
                drX("Name_Surname") = Trim(dr("FnameE") & "") & " " & Trim(dr("LnameE") & "")
                drX("STAFF_NO") = Trim(dr("PersonCode") & "")
                drX("TRX_TYPE") = "O"
                drX("HED") = "2620"
                drX("RATE") = "2.0"
                drX("QTY") = Val(ds_Table.Tables("Emp").Rows(0).Item("OT3") & "") / 60
                drX("AMOUNT") = ""
                If drX("QTY") > 0 Then ds_Table.Tables("Export").Rows.Add(drX)

                drX = ds_Table.Tables("Export").NewRow
                drX("Name_Surname") = Trim(dr("FnameE") & "") & " " & Trim(dr("LnameE") & "")
                drX("STAFF_NO") = Trim(dr("PersonCode") & "")
                drX("TRX_TYPE") = "O"
                drX("HED") = "2630"
                drX("RATE") = "3.0"
                drX("QTY") = Val(ds_Table.Tables("Emp").Rows(0).Item("OT4") & "") / 60
                drX("AMOUNT") = ""
                If drX("QTY") > 0 Then ds_Table.Tables("Export").Rows.Add(drX)

                '----------------- เบี้เลี้ยง ขยัน-------------
                Try
                    ds_Table.Tables("TAP_Diligent").Clear()
                Catch ex As Exception

                End Try
                ' Unlike the other items, this lookup is keyed by the year of ccmYear, the period
                ' number, the month and the person, not by the ot1..ot2 dates; a blank period text
                ' gives Val 0.
                sqlStr = " Select B_Diligent from TAP_Diligent where " & _
                " TAP_Diligent.Diligent_Year=" & ccmYear.Value.Year & _
                " and TAP_Diligent.Diligent_Period=" & Val(ccmPeriod.Text & "") & _
                " and TAP_Diligent.Diligent_Month=" & Val(mccMonth.Value & "") & _
                "  and  TAP_Diligent.Personid =" & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "TAP_Diligent", False)

                ' With no matching TAP_Diligent row, or a non-positive B_Diligent, no 1511 row is
                ' written.
                If ds_Table.Tables("TAP_Diligent").Rows.Count > 0 Then
                    If Val(ds_Table.Tables("TAP_Diligent").Rows(0).Item("B_Diligent") & "") > 0 Then
                        drX = ds_Table.Tables("Export").NewRow
                        drX("Name_Surname") = Trim(dr("FnameE") & "") & " " & Trim(dr("LnameE") & "")
                        drX("STAFF_NO") = Trim(dr("PersonCode") & "")
                        drX("TRX_TYPE") = "A"
                        drX("HED") = "1511"
                        drX("RATE") = ""
                        drX("QTY") = ""
                        drX("AMOUNT") = Val(ds_Table.Tables("TAP_Diligent").Rows(0).Item("B_Diligent") & "")
                        If drX("AMOUNT") > 0 Then ds_Table.Tables("Export").Rows.Add(drX)
                    End If
                End If

                '------------------ 4500
                drX = ds_Table.Tables("Export").NewRow
                drX("Name_Surname") = Trim(dr("FnameE") & "") & " " & Trim(dr("LnameE") & "")
                drX("STAFF_NO") = Trim(dr("PersonCode") & "")
                drX("TRX_TYPE") = "D"
                drX("HED") = "4500"
                drX("RATE") = ""
                ' TLeaveD is exported as a D quantity divided by 60, in the same way as the OT
                ' items, with an empty AMOUNT.
                drX("QTY") = Val(ds_Table.Tables("Emp").Rows(0).Item("LD") & "") / 60
                drX("AMOUNT") = ""
                If drX("QTY") > 0 Then ds_Table.Tables("Export").Rows.Add(drX)

                Count(1) = Count(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' The percentage is truncated: after 3 of 8 persons it gives Int(37.5) = 37.
                    ' The guard stops updates once BarValue reaches BarMax.
                    XtraProgressBar1.BarValue = CInt(VB.Int((Count(1) / Count(0)) * 100))
                    XtraProgressBar1.TextBegin = "...... "
                    XtraProgressBar1.BarPerformStep(False)
                End If
                ' Lets the form handle pending messages during the long loop, so the progress bar
                ' and panels repaint between persons.
                Application.DoEvents()
            Next
        Catch ex As Exception
            ' A failed query, such as one of CalShift's, ends the export with its error shown.
            xgp1.Visible = False
            xgp2.Visible = False
            Call ckTh()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Frm = New frmShowExcelandSave
        Frm.ck = 1
        ' A copy is handed over because a DataTable can belong to only one DataSet, and adding the
        ' original Export table to Frm.ds_table would throw.
        Dim dtCopy As DataTable = ds_Table.Tables("Export").Copy
        dtCopy.TableName = "Export"
        Frm.ds_table.Tables.Add(dtCopy)
        ' Modal: the code below runs only after the preview form closes, and the form is then
        ' disposed.
        Frm.ShowDialog()
        Frm.Dispose()
        xgp1.Visible = False
        xgp2.Visible = False
        Call ckTh()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmExportDataToexcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both ends of the date range default to today, so an export without changes covers a
        ' single day.
        ot1.Value = Now
        ot2.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        ccmYear.Value = Now

        Try
            ds_Table.Tables("CM4").Clear()
        Catch ex As Exception

        End Try
        ' Distinct CM4 codes, filtered by LoginTime.L_Wh and ordered by code, fill the table that
        ' both range pickers bind to.
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM4")
        ' Start and end pickers share one CM4 table, so they offer the same codes in the same
        ' order.
        mccE_Cm1.SetDataBinding(ds_Table, "CM4")
    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
