' A Windows form that loads a year table into a grid, scores a person's attendance over a date
' range, and rewrites a CSV file into a text file. Button1 has a shared loader fill the form-level
' dataset and binds the grid to it. Cal_ObmevikSalaryThaiSubmit makes two queries through the
' shared sqlStr string: the first gets the person's working hours per day, and the second sums
' leave over the range. It turns the leave total into days and maps that onto a score. Button2
' reads a chosen CSV file line by line, reshapes each line and writes it to importSpError.txt,
' then opens that file in Notepad.
Imports System.IO
Imports System.Text
Imports System.Data.SqlClient

Public Class Form1
    ''' <summary>
    ''' Filled and bound by Button1. Button2 declares locals with the same names, which hide these
    ''' fields inside that handler.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LoadTableMaster.TAM_Year(ds_Table)
        ' The grid binds to the member "TAM_Year", so the loader call above must leave a table of
        ' that name in ds_Table.
        gexStatus.SetDataBinding(ds_Table, "TAM_Year")
    End Sub

    ''' <summary>
    ''' Returns an attendance score from 10 down to 0 for TmpPersonID over Tdate1 to Tdate2, based
    ''' on selected leave totals converted into days.
    ''' </summary>
    Function Cal_ObmevikSalaryThaiSubmit(ByVal Tdate1 As Date, ByVal Tdate2 As Date, ByVal TmpPersonID As Double) As Double
        Dim Middle() As String
        Dim ds_PNT_Person As New DataSet
        Dim da_PNT_Person As New Mydata(adoConn, "", "")

        Dim ds_L As DataRow

        Dim Pert_Present As Double

        '---------------ค้นหาเวลาชั่วโมงปฎิบัติงาน
        Dim HP_D As Double
        Dim CountAbsent As Integer

        Try
            ' On this new dataset table "P" does not exist yet, so the access throws and the empty
            ' Catch ignores it.
            ds_PNT_Person.Tables("P").Clear()
        Catch ex As Exception

        End Try

        ' Joins the person to their company setup to fetch the hours-per-day strings and the
        ' salary processing type.
        sqlStr = "  SELECT     TAM_SETUPCompany.HP_D, TAM_SETUPCompany.HP_M, PNT_Person.TypeProcessSalary, TAM_SETUPCompany.DperMonth " & _
               " FROM    PNT_Person INNER JOIN " & _
               "  TAM_SETUPCompany ON PNT_Person.CompanyID = TAM_SETUPCompany.ID_Company " & _
               "  Where PersonID=" & TmpPersonID

        da_PNT_Person.GetDataset(ds_PNT_Person, sqlStr, "P", False)

        If ds_PNT_Person.Tables("P").Rows.Count > 0 Then
            ' Type "M" takes HP_M and any other type takes HP_D. The "H:MM" text becomes minutes,
            ' for example "8:00" gives 8*60+0 = 480. With no row, HP_D stays 0.
            If ds_PNT_Person.Tables("P").Rows(0)("TypeProcessSalary") = "M" Then
                Middle = Split(ds_PNT_Person.Tables("P").Rows(0)("HP_M"), ":")
                HP_D = Val(Middle(0)) * 60 + Val(Middle(1))
            Else
                Middle = Split(ds_PNT_Person.Tables("P").Rows(0)("HP_D"), ":")
                HP_D = Val(Middle(0)) * 60 + Val(Middle(1))
            End If
        End If

        Try
            ds_PNT_Person.Tables("L").Clear()
        Catch ex As Exception
        End Try

        ' Only the select list is built here. The next statement wraps it with SELECT, FROM and
        ' WHERE.
        sqlStr = "  sum(C_DayAbs_D) as Abs , " & _
                    " SUM(LeaveI1 + LeaveD1) AS L1, " & _
                    "SUM(LeaveI2 + LeaveD2) AS L2, " & _
                    "SUM(LeaveI3 + LeaveD3) AS L3, " & _
                    "SUM(LeaveI4 + LeaveD4) AS L4, " & _
                    "SUM(LeaveI5 + LeaveD5) AS L5, " & _
                    "SUM(LeaveI6 + LeaveD6) AS L6, " & _
                    "SUM(LeaveI7 + LeaveD7) AS L7, " & _
                    "SUM(LeaveI8 + LeaveD8) AS L8, " & _
                    "SUM(LeaveI9 + LeaveD9) AS L9, " & _
                    "SUM(LeaveI10 + LeaveD10) AS L10, " & _
                    "SUM(LeaveI11 + LeaveD11) AS L11, " & _
                    "SUM(LeaveI12 + LeaveD12) AS L12, " & _
                    "SUM(LeaveI13 + LeaveD13) AS L13, " & _
                    "SUM(LeaveI14 + LeaveD14) AS L14, " & _
                    "SUM(LeaveI15 + LeaveD15) AS L15, " & _
                    "SUM(LeaveI16 + LeaveD16) AS L16, " & _
                    "SUM(LeaveI17 + LeaveD17) AS L17, " & _
                    "SUM(LeaveI18 + LeaveD18) AS L18, " & _
                    "SUM(LeaveI19 + LeaveD19) AS L19, " & _
                    "SUM(LeaveI20 + LeaveD20) AS L20 " & _
                    "  " & ""


        ' Limits the sums to this person's rows with TypeOT 'N' whose WorkDay falls within the
        ' range, with each date formatted by M_Num.ConvertDate.
        sqlStr = "  SELECT   " & sqlStr & "  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & " and TAM_TimeDay.TypeOT='N' " & _
                            " and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(Tdate1) & "' AND '" & M_Num.ConvertDate(Tdate2) & "' "
        da_PNT_Person.GetDataset(ds_PNT_Person, sqlStr, "L", False)

        If ds_PNT_Person.Tables("L").Rows.Count > 0 Then
            ds_L = ds_PNT_Person.Tables("L").Rows(0)

            ' Only leave types 2 to 6 and 12 to 14 count, while Abs and the other sums are
            ' ignored. SUM over no rows gives NULL, and appending "" turns that into an empty
            ' string, which Val reads as 0.
            CountAbsent = Val(ds_L.Item("L2") & "") + Val(ds_L.Item("L3") & "") + Val(ds_L.Item("L4") & "") + Val(ds_L.Item("L5") & "") + Val(ds_L.Item("L6") & "") _
            + Val(ds_L.Item("L12") & "") + Val(ds_L.Item("L13") & "") + Val(ds_L.Item("L14") & "")

        End If

        If HP_D <> 0 Then
            ' Divides by the per-day minutes. CountAbsent is an Integer, so the quotient is
            ' rounded, for example 1440 / 480 = 3. When HP_D is 0 the raw total is kept.
            CountAbsent = CountAbsent / HP_D
        End If


        ' 0 to 3 days score 10, and each further day takes off 0.5 down to 6.5 at 10 days. After
        ' that, bands of two or three days take off 1 each, down to 1 at 21 to 23 days, and
        ' anything above 23 scores 0. For example, 11 days scores 6.
        If CountAbsent >= 0 And CountAbsent <= 3 Then
            Pert_Present = 10
        End If
        If CountAbsent > 3 And CountAbsent <= 4 Then
            Pert_Present = 9.5
        End If
        If CountAbsent > 4 And CountAbsent <= 5 Then
            Pert_Present = 9
        End If
        If CountAbsent > 5 And CountAbsent <= 6 Then
            Pert_Present = 8.5
        End If
        If CountAbsent > 6 And CountAbsent <= 7 Then
            Pert_Present = 8
        End If
        If CountAbsent > 7 And CountAbsent <= 8 Then
            Pert_Present = 7.5
        End If
        If CountAbsent > 8 And CountAbsent <= 9 Then
            Pert_Present = 7
        End If
        If CountAbsent > 9 And CountAbsent <= 10 Then
            Pert_Present = 6.5
        End If
        If CountAbsent > 10 And CountAbsent <= 12 Then
            Pert_Present = 6
        End If
        If CountAbsent > 12 And CountAbsent <= 14 Then
            Pert_Present = 5
        End If
        If CountAbsent > 14 And CountAbsent <= 16 Then
            Pert_Present = 4
        End If
        If CountAbsent > 16 And CountAbsent <= 18 Then
            Pert_Present = 3
        End If
        If CountAbsent > 18 And CountAbsent <= 20 Then
            Pert_Present = 2
        End If
        If CountAbsent > 20 And CountAbsent <= 23 Then
            Pert_Present = 1
        End If
        If CountAbsent > 23 Then
            Pert_Present = 0
        End If

        Return Pert_Present
    End Function


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
    End Sub

    Private Sub gexStatus_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexStatus.FormattingRow

    End Sub

    Private Sub gexStatus_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexStatus.LinkClicked
        ' Clicking a grid link only shows an empty message box.
        MessageBox.Show("")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ds_Table As New DataSet
        Dim da_Table As New Mydata(adoConn, "", "")

        Dim D As Double
        Dim strDate As Date
        Dim strDateEnd As Date

        Dim str() As String
        Dim tmpfilewater As FileStream
        Dim tmpfile As FileStream
        Dim i As Integer, j As Integer, k As Integer
        Dim sr As StreamReader

        Dim sr_info(2) As String
        Dim sr_cmp(2) As String
        ' Both filter entries match *.csv only.
        OpenFileDialog1.Filter = "Text File|*.csv|All File|*.csv"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            tmpfilewater = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            Try

            sr = New StreamReader(tmpfilewater, System.Text.Encoding.Default)
            ' FileMode.Create truncates any earlier importSpError.txt, so each run starts the
            ' output file fresh.
            tmpfile = New FileStream(Application.StartupPath + "\TmpFileTime\importSpError.txt", FileMode.Create, FileAccess.Write, _
                        FileShare.Read)

            Dim wr As New StreamWriter(tmpfile)

            Dim dbstr As String
            Do While sr.Peek() > -1

                dbstr = ""
                dbstr = sr.ReadLine
                ' Drops the first field. "7,A,B" becomes "A,B", and a line with no comma stays
                ' whole because IndexOf returns -1 and -1 + 1 = 0.
                dbstr = dbstr.Substring(dbstr.IndexOf(",") + 1)
                str = Split(dbstr, ",")

                ' Appends three zero fields, so "A,B" is written as "A,B,0,0,0".
                wr.WriteLine(dbstr & "," & "0" & "," & "0" & "," & "0")


            Loop

            wr.Close()
            tmpfile.Close()

            sr.Close()
            Finally
                tmpfilewater.Close()
            End Try
            MessageBox.Show("โอนข้อมูลเสร็จเรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Dim fi As New FileInfo(Application.StartupPath + "\TmpFileTime\importSpError.txt")
            ' The output is non-empty whenever at least one line was read, so Notepad opens it.
            If fi.Length > 0 Then
                Process.Start("notepad.exe", Application.StartupPath + "\TmpFileTime\importSpError.txt")
            End If

        End If
    End Sub
End Class
