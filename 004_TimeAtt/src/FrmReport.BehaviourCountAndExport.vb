' Prepares data for the report form and exports overtime lists to spreadsheets, all through the
' form's shared da_Table, ds_Table, sqlStr and cExecute members. AddDataSeldaNix loads the
' filtered employees into the Navigation table and empties Tmp_GALRAVIOReport. It then counts each
' employee's PNT_Behave rows in the ccb1–ccb2 range and inserts one row per employee, moving a
' progress bar as it goes. Button1_Click sends two rpt_Name values to the export routines when
' LoginTime.TypeProcess is 381, and opens the report otherwise. Both export routines build the
' same filter from the form's checkboxes and date pickers and write the rows into a new ClosedXML
' workbook, which they save to a temp file and open.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Newtonsoft.Json
Imports ClosedXML.Excel
Imports System.IO
Imports System
Imports ClosedXML
Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

#Region "Add เปลี่ยนแปลงข้อมูล"

    ''' <summary>
    ''' Rebuilds Tmp_GALRAVIOReport with one row per listed employee, holding the number of PNT_Behave
    ''' records dated from ccb1 through the whole of ccb2.
    ''' </summary>
    Public Sub AddDataSeldaNix()
        ' Holds the per-employee count; the insert reads it from L(1).
        Dim L As Integer() = New Integer(3) {}
        ' Progress counters: i(0) is the number of employees to process and i(1) is how many are
        ' done so far.
        Dim i As Long() = New Long(2) {}
        Dim Wh As String = _Wh()
        Dim RowLast As DataRow
        ' The employee query appends this text after LoginTime.L_Wh_NoResig, so the employee list
        ' is narrowed by both _Wh() and empType().
        Wh &= empType()
        xgp1.Visible = True : xgp2.Visible = True : XtraProgressBar1.Visible = True : Me.Refresh()


        ' Clear is wrapped because on the first run the Navigation table does not exist yet. The
        ' indexer then returns Nothing, and the exception is ignored.
        Try
            Me.ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "Select   PNT_Person.EndDate, PNT_Person.PersonID, PNT_Person.TypeProcessSalary  ,TAP_DataTime.HperUser    " & _
        LoginTime.sqlForm & " INNER JOIN   TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " & _
        LoginTime.L_Wh_NoResig & Wh & " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        '----------------Delete----------

        Try
            ' Tmp_GALRAVIOReport is emptied before inserting, so it holds only this run's employees. If
            ' the delete fails, it is rolled back and the error is passed to the caller, so nothing
            ' is inserted on top of the old rows.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " Delete From Tmp_GALRAVIOReport"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            Throw
        End Try
        ' Reached only when the delete succeeded, because the Catch rethrows.
        cExecute.Close()


        '------------------------------------
        i(1) = 0 : i(2) = 0
        ' Denominator for the progress percentage. When it is zero the loop body never runs, so no
        ' division by zero takes place.
        i(0) = Me.ds_Table.Tables("Navigation").Rows.Count
        XtraProgressBar1.BarValue = 0
        For Each RowLast In Me.ds_Table.Tables("Navigation").Rows
            Try
                ' Emptied before each query so that Rows(0) below is the count for the current
                ' employee only.
                Me.ds_Table.Tables("N").Clear()
            Catch ex As Exception

            End Try
            ' The range is half-open: from ccb1 up to but not including the day after ccb2. With
            ' ccb1 = 1 March and ccb2 = 31 March the test becomes >= 1 March and < 1 April, so
            ' records from any time on 31 March still count.
            sqlStr = "SELECT     COUNT(*) AS   C  FROM PNT_Behave   Where   PersonID =" & RowLast.Item("personid") & " and  BehaveDate   >= '" & ConvertDate(ccb1.Value) & "' AND   BehaveDate   <  '" & ConvertDate(ccb2.Value.AddDays(1)) & "'  "
            da_Table.GetDataset(Me.ds_Table, sqlStr, "N", False)
            ' COUNT(*) always returns exactly one row. Appending "" turns a DBNull into an empty
            ' string, and Val turns that into 0.
            L(1) = Val(Me.ds_Table.Tables("N").Rows(0).Item("C") & "")


            '-------------Insert -----------------------
            Try
                ' Each insert runs in its own transaction. A failure is rolled back and swallowed,
                ' so that employee gets no row and the loop moves on, unlike the delete above,
                ' which rethrows.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  Tmp_GALRAVIOReport  (personid, L1 ) values(" & RowLast.Item("personid") & "," & L(1) & "  )  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            ' Lets the form repaint and the progress bar redraw during the long loop.
            Application.DoEvents()

            i(1) = i(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Shown as a whole percentage of employees done; for example, 3 of 8 gives
                ' Int(37.5) = 37. The guard stops further updates once BarValue reaches BarMax.
                XtraProgressBar1.BarValue = Int((i(1) / i(0)) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next

        xgp1.Visible = False : xgp2.Visible = False

    End Sub

#End Region
    ''' <summary>
    ''' Only TypeProcess 381 checks rpt_Name. Every other case, including other report names under
    ''' 381, falls through to OpenReport.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If LoginTime.TypeProcess = 381 Then
            If rpt_Name = "ExportExcel_Melrato_byPerson" Then
                ExportExcel_แคททาเลอร์_byPerson()
                Exit Sub
            ElseIf rpt_Name = "ExportExcel_Melrato_byMaker" Then
                ExportExcel_แคททาเลอร์_byMaker()
                Exit Sub
            End If
        End If

        Try
            OpenReport()
        Catch ex As Exception
            ' Shows the failure text followed by the hash code of the same message.
            MessageBox.Show("" & TMsg.ไม่สามารถเปิดรายงานได้ & Chr(13) & ex.Message & " " & ex.Message.GetHashCode(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one spreadsheet row per overtime record with job name, comment, date, start and end
    ''' times, responsible person and department, sorted by date, then job, then department.
    ''' </summary>
    Private Sub ExportExcel_แคททาเลอร์_byMaker()
        Dim PC As String
        Dim Reader As DataTable
        Dim path As String
        Dim RowIndex As Integer
        Dim sqlStr2 As String
        Dim Wh As String = _Wh()

        ' Style 103 of convert gives the date as dd/mm/yyyy text. The left join on TAM_JobOT keeps
        ' overtime rows that have no job, leaving the Maker column empty.
        sqlStr2 = "select TAM_JobOT.Job_Name as 'Maker',TAP_OTNormal.ot_comment as 'รายละเอียด', convert(varchar(10),ot_date,103) as 'วัน-เดือน-ปี',OT_TimeS as 'เวลาเริ่ม',OT_TimeE as 'เวลาสิ้นสุด'   ,PNM_Initial.InitialT + PNT_Person.FnameT + ' ' + PNT_Person.LnameT as 'ผู้รับผิดชอบ' ,PNM_Cmb2.Cmb2NameT as  'แผนก'   "
        sqlStr2 &= " FROM   PNT_Person INNER JOIN PNM_Cmb1 ON  PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID INNER JOIN PNM_Cmb2 ON  PNT_Person.Cmb2ID =  PNM_Cmb2.Cmb2ID   INNER JOIN PNM_Initial ON  PNT_Person.InitialID = PNM_Initial.InitialID  INNER JOIN TAP_OTNormal TAP_OTNormal ON PNT_Person.PersonID = TAP_OTNormal.PersonID   left JOIN  TAM_JobOT on TAP_OTNormal.ID_JobOT= TAM_JobOT.ID_JobOT "
        sqlStr2 &= " where  pnt_person.CompanyID = " & LoginTime.ID_Company


        ' When CheckBox10 is unchecked, the list is restricted to people with ResignStatus=1.
        If CheckBox10.Checked = True Then
        Else
            sqlStr2 &= " and pnt_person.ResignStatus=1 "
        End If

        ' The checked approval options are ORed together, and an unchecked CheckBox9 adds
        ' StatusDel=0 with AND. For example, ckL1 and ckL3 checked with CheckBox9 unchecked gives
        ' "( Approve='A' or Approve in (...)) and StatusDel=0". With no option checked and
        ' CheckBox9 checked, no condition is added.
        Dim Lstr As String = ""
        If ckL1.Checked = True Then
            Lstr = " TAP_OTNormal.Approve='A' "
        End If
        If ckL2.Checked = True Then
            If Lstr = "" Then
                Lstr = " TAP_OTNormal.Approve='N' "
            Else
                Lstr &= "  or TAP_OTNormal.Approve='N' "
            End If
        End If
        If ckL3.Checked = True Then
            If Lstr = "" Then
                Lstr = " TAP_OTNormal.Approve in ('P','1','2','3','4','5','6','B') "
            Else
                Lstr &= "  or TAP_OTNormal.Approve in ('P','1','2','3','4','5','6','B') "
            End If
        End If
        If CheckBox9.Checked = False Then
            If Lstr = "" Then
                Lstr = " TAP_OTNormal.StatusDel=0     "
            Else
                Lstr = " (" & Lstr & ") and  TAP_OTNormal.StatusDel=0     "
            End If
        End If

        If Lstr <> "" Then
            sqlStr2 &= " and (" & Lstr & ")  "
        End If

        ' With both or neither of CheckBox7 and CheckBox8 checked there is no TypeOT filter. Only
        ' CheckBox8 checked selects 'S', and only CheckBox7 checked selects 'E'.
        If CheckBox7.Checked = True And CheckBox8.Checked = True Then
        Else
            If CheckBox8.Checked = True Then
                sqlStr2 &= " and TAP_OTNormal.TypeOT='S' "
            End If
            If CheckBox7.Checked = True Then
                sqlStr2 &= " and TAP_OTNormal.TypeOT='E' "
            End If
        End If

        ' Uses the same half-open date range as AddDataSeldaNix, so the whole ccb2 day is
        ' included.
        sqlStr2 &= " and  (TAP_OTNormal.OT_Date >= '" & ConvertDate(ccb1.Value) & "' and TAP_OTNormal.OT_Date < '" & ConvertDate(ccb2.Value.AddDays(1)) & "' )"

        sqlStr2 &= "  Order by  OT_Date,TAM_JobOT.Job_Name,PNM_Cmb2.Cmb2NameT "
        Reader = da_Table.GetDataTable(sqlStr2, "table1", Nothing)
        ' With no rows, no workbook or file is created.
        If Reader.Rows.Count = 0 Then
            MsgBox("ไม่พบข้อมูล")
            Exit Sub
        End If

        '----------------------------
        Dim wb As XLWorkbook = New ClosedXML.Excel.XLWorkbook()
        Dim ws As IXLWorksheet = wb.Worksheets.Add("sheet1")
        ' Row 1 is a merged title across A–G and row 2 holds the headers, so data starts at row 3.
        ws.Range("A1", "G1").Merge.SetValue("รายชื่อ Maker มาทำงาน").Style.Fill.SetBackgroundColor(XLColor.FromHtml("#00B0F0"))
        ws.Range("A2", "G2").Style.Fill.SetBackgroundColor(XLColor.Yellow)
        ws.Range("A1", "G1").Style.Font.SetFontSize(22)
        ws.Range("A2", "G2").Style.Font.SetFontSize(16)
        ws.Range("A1", "G1").Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center
        ws.Range("A2", "G2").Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center

        ws.Cell("A2").SetValue("Maker")
        ws.Cell("B2").SetValue("รายละเอียด")
        ws.Cell("C2").SetValue("วัน-เดือน-ปี")
        ws.Cell("D2").SetValue("เวลาเริ่ม")
        ws.Cell("E2").SetValue("เวลาสิ้นสุด")
        ws.Cell("F2").SetValue("ผู้รับผิดชอบ")
        ws.Cell("G2").SetValue("แผนก")

        RowIndex = 3

        For Each dr In Reader.Rows
            ' Appending "" turns DBNull into an empty string. Each value is written as text, so
            ' dates keep their dd/mm/yyyy form.
            ws.Cell("A" & RowIndex).SetValue(CStr(dr(0) & ""))
            ws.Cell("B" & RowIndex).SetValue(CStr(dr(1) & ""))
            ws.Cell("C" & RowIndex).SetValue(CStr(dr(2) & ""))
            ws.Cell("D" & RowIndex).SetValue(CStr(dr(3) & ""))
            ws.Cell("E" & RowIndex).SetValue(CStr(dr(4) & ""))
            ws.Cell("F" & RowIndex).SetValue(CStr(dr(5) & ""))
            ws.Cell("G" & RowIndex).SetValue(CStr(dr(6) & ""))
            RowIndex = RowIndex + 1
        Next

        ws.Columns().AdjustToContents()

        ' GetTempFileName creates an empty temp file. Appending ".xlsx" makes a separate path for
        ' the workbook, and Process.Start opens it with whatever application is associated with
        ' that extension.
        path = My.Computer.FileSystem.GetTempFileName() + ".xlsx"
        wb.SaveAs(path)
        System.Diagnostics.Process.Start(path)
    End Sub

    ''' <summary>
    ''' Uses the same filters as the Maker export, but lists department, employee name, bus
    ''' distance, date and times. Rows are sorted by department and then first name, across columns
    ''' A–F.
    ''' </summary>
    Private Sub ExportExcel_แคททาเลอร์_byPerson()
        Dim PC As String
        Dim Reader As DataTable
        Dim path As String
        Dim RowIndex As Integer
        Dim sqlStr2 As String
        Dim Wh As String = _Wh()

        sqlStr2 = "select PNM_Cmb2.Cmb2NameT as  'แผนก' ,InitialT + PNT_Person.FnameT + ' ' + PNT_Person.LnameT as 'ชื่อพนักงาน' ,PNT_Bus.distance as 'สายรถ',convert(varchar(10),ot_date,103) as 'วัน-เดือน-ปี',OT_TimeS as 'เวลาเริ่ม',OT_TimeE as 'เวลาสิ้นสุด'  "
        ' The left join on PNT_Bus keeps overtime rows that have no bus, leaving that column
        ' empty.
        sqlStr2 &= " FROM   PNT_Person INNER JOIN PNM_Cmb1 ON  PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID INNER JOIN PNM_Cmb2 ON  PNT_Person.Cmb2ID =  PNM_Cmb2.Cmb2ID   INNER JOIN PNM_Initial ON  PNT_Person.InitialID = PNM_Initial.InitialID  INNER JOIN TAP_OTNormal TAP_OTNormal ON PNT_Person.PersonID = TAP_OTNormal.PersonID   left JOIN  PNT_Bus on TAP_OTNormal.BusID= PNT_Bus.BusID  "
        sqlStr2 &= " where  pnt_person.CompanyID = " & LoginTime.ID_Company


        If CheckBox10.Checked = True Then
        Else
            sqlStr2 &= " and pnt_person.ResignStatus=1 "
        End If

        Dim Lstr As String = ""
        If ckL1.Checked = True Then
            Lstr = " TAP_OTNormal.Approve='A' "
        End If
        If ckL2.Checked = True Then
            If Lstr = "" Then
                Lstr = " TAP_OTNormal.Approve='N' "
            Else
                Lstr &= "  or TAP_OTNormal.Approve='N' "
            End If
        End If
        If ckL3.Checked = True Then
            If Lstr = "" Then
                Lstr = " TAP_OTNormal.Approve in ('P','1','2','3','4','5','6','B') "
            Else
                Lstr &= "  or TAP_OTNormal.Approve in ('P','1','2','3','4','5','6','B') "
            End If
        End If
        If CheckBox9.Checked = False Then
            If Lstr = "" Then
                Lstr = " TAP_OTNormal.StatusDel=0     "
            Else
                Lstr = " (" & Lstr & ") and  TAP_OTNormal.StatusDel=0     "
            End If
        End If

        If Lstr <> "" Then
            sqlStr2 &= " and (" & Lstr & ")  "
        End If

        If CheckBox7.Checked = True And CheckBox8.Checked = True Then
        Else
            If CheckBox8.Checked = True Then
                sqlStr2 &= " and TAP_OTNormal.TypeOT='S' "
            End If
            If CheckBox7.Checked = True Then
                sqlStr2 &= " and TAP_OTNormal.TypeOT='E' "
            End If
        End If

        sqlStr2 &= " and  (TAP_OTNormal.OT_Date >= '" & ConvertDate(ccb1.Value) & "' and TAP_OTNormal.OT_Date < '" & ConvertDate(ccb2.Value.AddDays(1)) & "' )"

        sqlStr2 &= "  Order by  PNM_Cmb2.Cmb2NameT , PNT_Person.FnameT  "
        Reader = da_Table.GetDataTable(sqlStr2, "table1", Nothing)
        If Reader.Rows.Count = 0 Then
            MsgBox("ไม่พบข้อมูล")
            Exit Sub
        End If


        '----------------------------
        Dim wb As XLWorkbook = New ClosedXML.Excel.XLWorkbook()
        Dim ws As IXLWorksheet = wb.Worksheets.Add("sheet1")
        ' Same layout as the Maker export, but with six columns, so the title and header rows span
        ' A–F.
        ws.Range("A1", "F1").Merge.SetValue("รายชื่อพนักงานมาทำงาน").Style.Fill.SetBackgroundColor(XLColor.FromHtml("#00B0F0"))
        ws.Range("A2", "F2").Style.Fill.SetBackgroundColor(XLColor.Yellow)
        ws.Range("A1", "F1").Style.Font.SetFontSize(22)
        ws.Range("A2", "F2").Style.Font.SetFontSize(16)
        ws.Range("A1", "F1").Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center
        ws.Range("A2", "F2").Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center

        ws.Cell("A2").SetValue("แผนก")
        ws.Cell("B2").SetValue("ชื่อพนักงาน")
        ws.Cell("C2").SetValue("สายรถ")
        ws.Cell("D2").SetValue("วัน-เดือน-ปี")
        ws.Cell("E2").SetValue("เวลาเริ่ม")
        ws.Cell("F2").SetValue("เวลาสิ้นสุด")

        RowIndex = 3

        For Each dr In Reader.Rows
            ' Columns A–F follow the order of the select list above. Any change there must be
            ' matched here and in the header row.
            ws.Cell("A" & RowIndex).SetValue(CStr(dr(0) & ""))
            ws.Cell("B" & RowIndex).SetValue(CStr(dr(1) & ""))
            ws.Cell("C" & RowIndex).SetValue(CStr(dr(2) & ""))
            ws.Cell("D" & RowIndex).SetValue(CStr(dr(3) & ""))
            ws.Cell("E" & RowIndex).SetValue(CStr(dr(4) & ""))
            ws.Cell("F" & RowIndex).SetValue(CStr(dr(5) & ""))
            RowIndex = RowIndex + 1
        Next

        ws.Columns().AdjustToContents()

        path = My.Computer.FileSystem.GetTempFileName() + ".xlsx"
        wb.SaveAs(path)
        System.Diagnostics.Process.Start(path)
    End Sub

End Class
