' Exports the logged-in company's time-attendance totals for a chosen date range as a fixed-width
' text file. The export path is kept in a per-company ConfigSAP file in the startup folder. Load
' reads that path into TextBox1, and the save button runs LoadData and then save, which writes the
' path back. LoadData reads one summary row per person and runs three more queries per person. It
' turns each total into a record line through CstrW, which shares the recordFields scratch array,
' and worked days are rounded by Cut_. When writing succeeds, the file is opened with its
' associated program.
Imports System.IO

Public Class frmTextfile_Q
    ''' <summary>
    ''' Holds the per-person summary table "DOC_DocumentName" and the scratch table "S", which every
    ''' per-person query reloads.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ADOConn, "", "")
    Dim da_TableTmp As New Mydata(ADOConn, "", "")
    Public PathFile_ As String
    ''' <summary>
    ''' Scratch buffer for CstrW; slots 1 to 9 are overwritten on every call, so each record depends
    ''' only on that call's arguments.
    ''' </summary>
    Dim recordFields(10) As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Puts the first line of ConfigSAP&lt;ID_Company&gt;.txt into TextBox1 as the export path; if
    ''' the file is missing or unreadable the exception is swallowed and the box stays as designed.
    ''' Both dates then default to today.
    ''' </summary>
    Private Sub frmTextfile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


            Dim FS As New IO.FileStream(Application.StartupPath & "\ConfigSAP" & LoginTime.ID_Company & ".txt", IO.FileMode.Open, IO.FileAccess.Read)
            Dim sr As New IO.StreamReader(FS)
            TextBox1.Text = sr.ReadLine
            FS.Close()
        Catch ex As Exception

        End Try
        CalStartdate.Value = Now
        CalEnddate.Value = Now
    End Sub
    ''' <summary>
    ''' Builds the export file at the path in TextBox1 from the selected dates, updating the
    ''' progress bar per person.
    ''' </summary>
    Sub LoadData()
        ' Slot 0 receives the person count and slot 1 the number processed; the progress
        ' percentage comes from these two.
        Dim tRunRec() As Long = {0, 0, 0}
        XtraProgressBar1.BarValue = 0
        Try
            ' On the first run the table does not exist yet, so this throws and the empty catch
            ' ignores it.
            ds_Table.Tables("DOC_DocumentName").Clear()
            Reset()

        Catch ex As Exception

        End Try

        Dim w As String = ""
        Dim FS As IO.FileStream = Nothing
        Dim sw As IO.StreamWriter = Nothing
        ' A salary-type filter applies only when exactly one box is ticked: CheckBox1 alone keeps
        ' 'D' persons, CheckBox2 alone keeps 'M'; both or neither exports everyone.
        If CheckBox1.Checked <> CheckBox2.Checked Then
            If CheckBox1.Checked = True Then
                w = "  and PNT_Person.TypeProcessSalary='D'  "
            End If

            If CheckBox2.Checked = True Then
                w = "  and PNT_Person.TypeProcessSalary='M'  "
            End If

        End If
        Try
            ' One row per active, non-deleted person of the logged-in company, with lateness,
            ' absence and OT columns summed over the inclusive workday range.
            sqlStr = " SELECT " & _
               "  PNT_Person.PersonCode  , " & _
                    "  PNT_Person.TypeProcessSalary  ," & _
                      " PNT_Person.PersonID, " & _
         " sum(TAM_TimeDay.Late_TimeIn) as Late, " & _
         "sum(TAM_TimeDay.C_DayAbs_D) as Abs ,  " & _
         "    SUM(TAM_TimeDay.OTH1) AS O1," & _
         " SUM(TAM_TimeDay.OTH2) AS O2, " & _
         "SUM(TAM_TimeDay.OTH3) AS O3," & _
         " SUM(TAM_TimeDay.OTH4) AS O4, " & _
        " SUM(TAM_TimeDay.OTH5) AS O5," & _
        " COM_Company.Company_Code  " & _
         " FROM  " & _
     " TAM_TimeDay INNER JOIN " & _
    " PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID INNER JOIN " & _
    " COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company where   " & _
     " COM_Company.ID_Company = " & LoginTime.ID_Company & _
    "  and  " & _
    " Tam_timeday.workday between    '" & ConvertDate(CalStartdate.Value) & "' and '" & ConvertDate(CalEnddate.Value) & "'  and PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1  " & w & "  GROUP BY PNT_Person.PersonCode,PNT_Person.PersonID, COM_Company.Company_Code  , " & _
    " PNT_Person.TypeProcessSalary ORDER BY " & _
     " COM_Company.Company_Code, PNT_Person.PersonCode  "

            da_Table.GetDataset(ds_Table, sqlStr, "DOC_DocumentName", False)
            Try
                ' Removes the old file first; a failed delete is ignored because FileMode.Create
                ' below overwrites anyway.
                If IO.File.Exists(TextBox1.Text) = True Then
                    IO.File.Delete(TextBox1.Text)
                End If

            Catch ex As Exception

            End Try
            FS = New IO.FileStream(TextBox1.Text, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
            sw = New IO.StreamWriter(FS, System.Text.Encoding.Default)
            tRunRec(0) = ds_Table.Tables("DOC_DocumentName").Rows.Count
            xgp1.Visible = True
            xgp2.Visible = True
            ' For each person, lines are written in this order: O1 9T74, O2 9T70, O3 9T76, O5
            ' 9T77, wages 9T47, OT wages 9T50, late 9T21, absence 9T23, and finally 9T64. Every
            ' line except 9T64 is written only when its value is above zero.
            For Each r As DataRow In ds_Table.Tables("DOC_DocumentName").Rows
                If Val(r("O1") & "") > 0 Then
                    sw.WriteLine(CstrW(r("Company_Code") & "", r("PersonCode"), Val(r("O1") & ""), 0, "9T74"))
                End If
                If Val(r("O2") & "") > 0 Then
                    sw.WriteLine(CstrW(r("Company_Code") & "", r("PersonCode"), Val(r("O2") & ""), 0, "9T70"))
                End If
                If Val(r("O3") & "") > 0 Then
                    sw.WriteLine(CstrW(r("Company_Code") & "", r("PersonCode"), Val(r("O3") & ""), 0, "9T76"))
                End If
                If Val(r("O5") & "") > 0 Then
                    sw.WriteLine(CstrW(r("Company_Code") & "", r("PersonCode"), Val(r("O5") & ""), 0, "9T77"))
                End If
                Try
                    ds_Table.Tables("S").Clear()
                    Reset()

                Catch ex As Exception

                End Try

                ' An aggregate with no GROUP BY returns one row even when no day matches, so
                ' Rows(0) exists; null sums become 0 through Val(""). Loading as "s" and reading
                ' "S" works because DataSet table lookup falls back to case-insensitive matching.
                sqlStr = " SELECT  " & _
   " sum(TAM_TimeDay.Day_Wages) as  Wages, " & _
   "sum(TAM_TimeDay.C_DayInc_D) as C_DayInc_D  " & _
   "  FROM  " & _
" TAM_TimeDay INNER JOIN " & _
" PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID INNER JOIN " & _
" COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company where  TAM_TimeDay.Day_Wages >0 and  " & _
" TAM_TimeDay.PersonID =" & r("PersonID") & _
"  and  " & _
"Tam_timeday.workday between    '" & ConvertDate(CalStartdate.Value) & "' and '" & ConvertDate(CalEnddate.Value) & "' "
                da_Table.GetDataset(ds_Table, sqlStr, "s", False)
                If Val(ds_Table.Tables("S").Rows(0)("Wages") & "") > 0 Then
                    ' The day count C_DayInc_D goes into the quantity field and the wage sum into
                    ' the money field.
                    sw.WriteLine(CstrW(r("Company_Code") & "", r("PersonCode"), Val(ds_Table.Tables("S").Rows(0)("C_DayInc_D") & ""), Val(ds_Table.Tables("S").Rows(0)("Wages") & ""), "9T47"))
                End If
                Try
                    ds_Table.Tables("S").Clear()
                    Reset()

                Catch ex As Exception

                End Try

                ' OT pay adds Day_WagesOT and Day_Wages_OverOT, but only on days where Day_WagesOT
                ' is positive.
                sqlStr = " SELECT  " & _
   " sum(TAM_TimeDay.Day_WagesOT + Day_Wages_OverOT) as  Wages, " & _
   "sum(TAM_TimeDay.C_DayInc_D) as C_DayInc_D  " & _
   "  FROM  " & _
" TAM_TimeDay INNER JOIN " & _
" PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID INNER JOIN " & _
" COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company where  TAM_TimeDay.Day_WagesOT >0 and  " & _
" TAM_TimeDay.PersonID =" & r("PersonID") & _
"  and  " & _
"Tam_timeday.workday between    '" & ConvertDate(CalStartdate.Value) & "' and '" & ConvertDate(CalEnddate.Value) & "' "
                da_Table.GetDataset(ds_Table, sqlStr, "s", False)
                If Val(ds_Table.Tables("S").Rows(0)("Wages") & "") > 0 Then
                    sw.WriteLine(CstrW(r("Company_Code") & "", r("PersonCode"), Val(ds_Table.Tables("S").Rows(0)("C_DayInc_D") & ""), Val(ds_Table.Tables("S").Rows(0)("Wages") & ""), "9T50"))
                End If
                If Val(r("Late") & "") > 0 Then
                    sw.WriteLine(CstrW(r("Company_Code") & "", r("PersonCode"), Val(r("Late") & ""), 0, "9T21"))
                End If

                If Val(r("Abs") & "") > 0 Then
                    sw.WriteLine(CstrW(r("Company_Code") & "", r("PersonCode"), Val(r("Abs") & ""), 0, "9T23"))
                End If

                Try
                    ds_Table.Tables("S").Clear()
                    Reset()

                Catch ex As Exception

                End Try

                ' Worked time is C_DayInc_D minus TLeaveI on days with TypeOT 'N'; it is divided
                ' by LoginTime.HP_D and rounded by Cut_.
                sqlStr = " SELECT   " & _
    "  sum(TAM_TimeDay.C_DayInc_D - TAM_TimeDay.TLeaveI) as WorkDay  " & _
    "  FROM  " & _
" TAM_TimeDay INNER JOIN " & _
" PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID INNER JOIN " & _
" COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company where  TAM_TimeDay.TypeOT ='N'  and  " & _
" TAM_TimeDay.PersonID =" & r("PersonID") & _
"  and  " & _
"Tam_timeday.workday between    '" & ConvertDate(CalStartdate.Value) & "' and '" & ConvertDate(CalEnddate.Value) & "' "
                da_Table.GetDataset(ds_Table, sqlStr, "s", False)
                Dim v As Double = 0
                ' Both branches divide by the same value, so salary type does not change the
                ' result.
                If r("TypeProcessSalary") = "D" Then
                    v = Val(ds_Table.Tables("S").Rows(0)("WorkDay") & "") / LoginTime.HP_D

                Else
                    v = Val(ds_Table.Tables("S").Rows(0)("WorkDay") & "") / LoginTime.HP_D

                End If
                v = Cut_(v)
                ' Written for every person, even when v is 0; for example WorkDay 1300 with HP_D
                ' 480 gives 2.7083, which Cut_ turns into 2.5.
                sw.WriteLine(CstrW(r("Company_Code") & "", r("PersonCode"), v, 0, "9T64"))

                tRunRec(1) += 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' Example: 3 of 12 persons gives Int(25) = 25.
                    XtraProgressBar1.BarValue = Int(tRunRec(1) / tRunRec(0) * 100)

                    XtraProgressBar1.TextBegin = "   " & r("PersonCode") & "... "
                    XtraProgressBar1.BarPerformStep(False)

                End If
                ' Lets the form repaint the progress bar during the long loop; other queued UI
                ' events can also run here.
                Application.DoEvents()
            Next

            sw.Close()
            FS.Close()

            xgp1.Visible = False
            xgp2.Visible = False

        Catch ex As Exception
            ' On any failure the writer is closed and the method returns before Process.Start, so
            ' a partial file is never opened.
            If sw IsNot Nothing Then sw.Close()
            If FS IsNot Nothing Then FS.Close()
            MessageBox.Show(ex.Message)
            xgp1.Visible = False
            xgp2.Visible = False

            Exit Sub
        End Try

        Process.Start(TextBox1.Text)


    End Sub

    ''' <summary>
    ''' Rounds down to the nearest half using the first two decimals: 2.37 gives 2.0 and 2.63 gives
    ''' 2.5.
    ''' </summary>
    Public Function Cut_(ByVal caseB As Double) As Double
        Dim st, a As String
        Dim I, int1 As Double
        Dim str() As String

        Try
            st = caseB.ToString("0.0000")

            ' Splitting on "." needs a culture whose decimal separator is a dot; otherwise str(1)
            ' is missing, the catch runs and the value is returned unrounded.
            str = st.Split(".")
            int1 = CDbl(str(0))
            a = Mid$(str(1), 1, 2)
            I = CDbl(a)
            If I >= 0 And I <= 49 Then
                Cut_ = int1

            ElseIf I >= 50 Then
                Cut_ = int1 + 0.5

            End If
        Catch ex As Exception
            Cut_ = caseB

        End Try


    End Function

    ''' <summary>
    ''' Returns one 79-character record made from fields of width 4, 8, 11, 4, 6, 8, 10, 12 and 16,
    ''' each right-padded with spaces and cut to length.
    ''' </summary>
    Function CstrW(ByVal ComCode As String, ByVal PersonCode As String, ByVal OT As Double, ByVal Money As Double, ByVal TCode As String) As String
        ' Only "QCE" maps to 1700; "QCON" and every other code map to 1690.
        If ComCode = "QCON" Then
            ComCode = "1690"
        ElseIf ComCode = "QCE" Then
            ComCode = "1700"
        Else
            ComCode = "1690"

        End If

        recordFields(1) = ComCode & ""
        ' The end date, as ddMMyyyy, becomes the posting date in both field 2 and field 6.
        recordFields(2) = Format(CalEnddate.Value, "ddMMyyyy")
        ' Keeps the last six characters after left-padding to 11, so "A12345678" gives "345678";
        ' shorter codes keep leading spaces, which Trim removes. Field 3 is then, for example,
        ' "1690-345678", exactly 11 characters.
        PersonCode = PersonCode.PadLeft(11, " ")
        PersonCode = PersonCode.Substring(PersonCode.Length - 6, 6)
        recordFields(3) = recordFields(1) & "-" & PersonCode.Trim
        recordFields(4) = TCode
        ' The 9T64 quantity is written as is; every other code is divided by 60, so 90 becomes
        ' "1.50".
        If TCode = "9T64" Then
            recordFields(5) = Format(OT, "#0.00") & ""

        Else
            recordFields(5) = Format(OT / 60, "#0.00") & ""
        End If
        recordFields(6) = recordFields(2)
        recordFields(7) = ""
        recordFields(8) = ""
        recordFields(9) = Money & ""


        recordFields(1) = recordFields(1).PadRight(4, " ").Substring(0, 4)
        recordFields(2) = recordFields(2).PadRight(8, " ").Substring(0, 8)
        recordFields(3) = recordFields(3).PadRight(11, " ").Substring(0, 11)
        recordFields(4) = recordFields(4).PadRight(4, " ").Substring(0, 4)
        ' Values longer than six characters lose digits on the right: 1000.00 becomes "1000.0".
        recordFields(5) = recordFields(5).PadRight(6, " ").Substring(0, 6)
        recordFields(6) = recordFields(2)
        recordFields(7) = recordFields(7).PadRight(10, " ").Substring(0, 10)
        recordFields(8) = recordFields(8).PadRight(12, " ").Substring(0, 12)
        recordFields(9) = recordFields(9).PadRight(16, " ").Substring(0, 16)
        CstrW = recordFields(1) & recordFields(2) & recordFields(3) & recordFields(4) & recordFields(5) & recordFields(6) & recordFields(7) & recordFields(8) & recordFields(9)
    End Function

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()

    End Sub

    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        ' save runs even when LoadData failed, because LoadData handles its own errors and does
        ' not rethrow.
        LoadData()
        save()

    End Sub
    ''' <summary>
    ''' Rewrites the same ConfigSAP&lt;ID_Company&gt;.txt that the Load handler reads, so the
    ''' current path is the default next time.
    ''' </summary>
    Sub save()

        Try
            If IO.File.Exists(Application.StartupPath & "\ConfigSAP" & LoginTime.ID_Company & ".txt") = True Then
                IO.File.Delete(Application.StartupPath & "\ConfigSAP" & LoginTime.ID_Company & ".txt")
            End If


        Catch ex As Exception

        End Try

        Dim FS As New IO.FileStream(Application.StartupPath & "\ConfigSAP" & LoginTime.ID_Company & ".txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        Dim sw As New IO.StreamWriter(FS)
        sw.WriteLine(TextBox1.Text)
        sw.Close()
        FS.Close()

    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
