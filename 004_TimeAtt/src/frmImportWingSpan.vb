' Imports a SCHEDASSIGN text file of shift-template assignments and writes the resulting
' day-by-day shifts to TAM_Work for each employee. Button6_Click checks each line through
' Convert_SCHEDASSIGN, the person list and a name prefix, then expands the named template's
' monthly rows into 31 day rows in dtuser. A LINQ query groups those rows by person, year and
' month, and each group is saved as one comma-joined line through TAM_Work.Data_SaveTime. Each
' line's outcome and each save error is logged to importError.txt, which opens in Notepad at the
' end.
Option Compare Text
Imports System.IO
Partial Public Class frmImportWingSpan
    Inherits System.Windows.Forms.Form

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim countdata As Integer = 0
        Dim ncountRow As Integer = 0
        Dim index As Integer = 0
        Dim ngrade As Integer = 0
        Dim nData As Integer = 0
        Dim dy(2) As Long
        dy(0) = 0
        dy(1) = 0
        dy(2) = 0
        XtraProgressBar1.BarValue = 0

        Dim ds As New DataSet
        Dim MyData As New Mydata(adoConn, "", "")
        Try
            ds.Tables("Person").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT PersonID,PersonCode,FnameE FROM PNT_Person Where ResignStatus=1"
        MyData.GetDataset(ds, sqlStr, "Person", False)
        Dim dv1 As New DataView(ds.Tables("Person"))

        Dim nRow As Integer = 0
        Dim dtuser As New DataTable

        dtuser.Columns.Add("PersonCode", GetType(String))
        dtuser.Columns.Add("Year", GetType(String))
        dtuser.Columns.Add("Month", GetType(String))
        dtuser.Columns.Add("Day", GetType(String))
        dtuser.Columns.Add("Shift", GetType(String))

        OpenFileDialog1.Title = "File SCHEDASSIGN"

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
        Else
            Exit Sub
        End If
        Dim strline() As String = File.ReadAllLines(OpenFileDialog1.FileName)
        Dim cline As Integer = strline.Count

        ' FileMode.Create truncates any earlier log, so the file only ever holds the current run.
        Dim fs1 As New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim sw = New StreamWriter(fs1)
        Try

        ncountRow = 0
        countdata = 0

        xgp1.Visible = True
        xgp2.Visible = True
        For Each ln As String In strline

            nRow = nRow + 1
            If Trim(ln & "") = "" Then
                countdata = countdata + 1
                GoTo nextline
            End If
            ' A True result from Convert_SCHEDASSIGN is treated as a failed parse, and the fields
            ' are then read from tmpData.
            If Convert_SCHEDASSIGN(ln) = True Then
                sw.WriteLine("ERROR Line " & nRow & " " & ln & " ,Convert Data SCHEDASSIGN Error")
                nData = nData + 1
                GoTo nextline
            End If

            Dim PersonCode As String = tmpData(4) & ""

            ' Apostrophes are doubled so the code stays a valid RowFilter string literal.
            dv1.RowFilter = "PersonCode='" & PersonCode.Replace("'", "''") & "'"
            If dv1.Count <= 0 Then
                sw.WriteLine("ERROR Line " & nRow & " " & ln & " ,Convert Data SCHEDASSIGN Error +-- ไม่พบรหัสพนักงาน " & tmpData(4))
                nData = nData + 1
                GoTo nextline
            End If

            Dim fname As String = ""
            Try
                ' If FnameE is shorter than three characters, Substring throws and fname stays
                ' empty, so the check below fails unless tmpData(5) is also empty.
                fname = dv1(0).Item("FnameE").Substring(0, 3).ToUpper
            Catch ex As Exception

            End Try

            ' Option Compare Text makes this comparison case-insensitive.
            If tmpData(5) <> fname Then
                sw.WriteLine("ERROR Line " & nRow & " " & ln & " ,Convert Data SCHEDASSIGN Error +-- ชื่อพนักงานไม่ตรง" & tmpData(5))
                nData = nData + 1
                GoTo nextline
            End If

            ' tmpData(7) is read as yyyyMMdd, so 20240315 gives 15 March 2024.
            Dim dtAssign As Date = New Date(CInt(Val(tmpData(7).Substring(0, 4))), CInt(Val(tmpData(7).Substring(4, 2))), CInt(Val(tmpData(7).Substring(6, 2))))

            Dim strSql As String = " SELECT * FROM  TAM_Work Where  PersonID=" & dv1(0).Item("personid") & " and  work_Month= " & dtAssign.Month & "  and  Work_Year=" & dtAssign.Year
            Try
                ' Clearing removes the previous line's rows; on the first line the table does not
                ' exist yet and the exception is swallowed.
                ds.Tables("tam_work").Clear()
            Catch ex As Exception
            End Try
            MyData.GetDataset(ds, strSql, "tam_work", False)

            ' Fetches the named template for the assignment month and every later month, ordered
            ' by year*100+month; March 2024 gives 202403 as the lower bound.
            strSql = "SELECT Work_Year*100+work_month as a, shifttemplate_name,TAM_ShifttemplateDetail.* from tam_shifttemplate inner join TAM_ShifttemplateDetail on tam_shifttemplate.ID_Shifttemplate=TAM_ShifttemplateDetail.ID_Shifttemplate  where shifttemplate_name='" & tmpData(1).Replace("'", "''") & "' and Work_Year*100+work_month>=" & dtAssign.Year * 100 + dtAssign.Month & " order by a "
            Try
                ds.Tables("shift").Clear()
            Catch ex As Exception
            End Try
            MyData.GetDataset(ds, strSql, "shift", False)
            If ds.Tables("shift").Rows.Count = 0 Then
                sw.WriteLine("ERROR Line " & nRow & " " & ln & " ,Convert Data SCHEDASSIGN Error +-- ไม่พบ WORKSCHED " & tmpData(0) & " งวด " & tmpData(7))
                nData = nData + 1
                GoTo nextline

            End If

            ' Exactly one template row must exist for the assignment month itself.
            Dim rows() As DataRow = ds.Tables("shift").Select("work_year=" & dtAssign.Year & " and work_month=" & dtAssign.Month)
            If rows.Count <> 1 Then
                sw.WriteLine("ERROR Line " & nRow & " " & ln & " ,Convert Data SCHEDASSIGN Error +-- หา WORKSCHED ไม่พบ หรือซ้ำ  " & tmpData(0))
                nData = nData + 1
                GoTo nextline

            End If
            For Each r In ds.Tables("shift").Rows

                For i = 1 To 31

                    Dim newr As DataRow = dtuser.NewRow
                    newr("personCode") = PersonCode
                    newr("Year") = r("work_year")
                    newr("Month") = r("work_month")
                    newr("Day") = i
                    ' In the assignment month, days before the assignment day keep the existing
                    ' TAM_Work values (or blank if none). The assignment day, later days and all
                    ' later months use the template. For 20240315, March 1–14 keep old values and
                    ' March 15–31 come from the template.
                    If r("work_year") & "" = dtAssign.Year AndAlso r("work_month") & "" = dtAssign.Month AndAlso i < dtAssign.Day Then
                        If ds.Tables("tam_work").Rows.Count > 0 Then
                            newr("Shift") = ds.Tables("tam_work").Rows(0)("ds" & i) & ""
                        Else
                            newr("Shift") = ""
                        End If
                    Else
                        newr("Shift") = r("ds" & i) & ""
                    End If
                    dtuser.Rows.Add(newr)

                Next

            Next
            ngrade = ngrade + 1

            sw.WriteLine("PASS Line " & nRow & " " & ln)
nextline:
        Next

        sw.WriteLine("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2}", nRow - countdata, ngrade, nData)
        sw.WriteLine("========SAVE DATA TO DATABASE=========================")
        index = 1

        ' Nests person, year and month groups so each person-month becomes one save. Rows keep
        ' file order, so a later line for the same person-month overwrites earlier day values.
        Dim query = From r In dtuser _
                    Group r By PersonCode = r.Item("personcode") Into gPerson = Group _
                    Select PersonCode, year = From ry In gPerson _
                                              Group ry By KeyYear = ry.Item("Year") Into gYear = Group _
                                              Select KeyYear, month = From rm In gYear _
                                                                      Group rm By keyMonth = rm.Item("Month") Into rows = Group

        cline = query.Count
        For Each c In query

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' With 4 person groups, the first pass sets 25 and the fourth sets 100.
                XtraProgressBar1.BarValue = (index / cline) * 100
                Application.DoEvents()
            Else
                XtraProgressBar1.BarValue = 100
            End If
            index = index + 1
            For Each a In c.year
                For Each b In a.month
                    ' Index 0 holds PersonCode and indexes 1 to 31 hold the day shifts, giving 32
                    ' comma-joined fields.
                    Dim sh(31) As String
                    For Each r In b.rows
                        sh(r("day")) = r("shift")
                    Next
                    sh(0) = c.PersonCode
                    Dim str2 = String.Join(",", sh)

                    Dim ck2 As New TAM_Work(a.KeyYear, b.keyMonth, "frmimportwingspan")

                    ' A True return is logged as an error together with TEmpSt and the line that
                    ' was sent.
                    If ck2.Data_SaveTime(str2, "") = True Then
                        sw.WriteLine("Error " & ck2.TEmpSt & vbCrLf & str2 & vbCrLf)
                    End If

                Next
            Next
        Next

        Finally
            ' Closing in Finally flushes the log even when the import throws partway.
            sw.Close()
            fs1.Close()
        End Try
        XtraProgressBar1.BarValue = 100
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False
        Process.Start("notepad.exe", fs1.Name)

    End Sub

End Class
