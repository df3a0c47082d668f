' FrmReport handles the report form's menu and button events and keeps a few text box values in
' small text files under StartupPath\TmpFileTime. It also builds a pay-period date string from
' TAM_SETPayMent, builds a report sum formula from a comma-separated code list, and fills
' TAP_Diligent for the chosen year, month and period. Members share the form-level ds_, ds_Table,
' da_Table, cExecute, rpt_Name and Case_. The paired save and load methods only work if they write
' and read lines in the same order. tmPDiligent inserts missing rows before its update pass,
' because the update only changes rows that already exist.
Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the cached S and T selection XML files for the current report name and case, then
    ''' empties TmpSelect. Each step has its own Try, so a failed delete still lets the clear run.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try
            ' Kill throws when a file is absent, and both deletes share one Try. If the S file is
            ' missing, the T file is left in place.
            Kill(Application.StartupPath & "\TmpSelectReport\" & rpt_Name & Case_ & "S.xml")
            Kill(Application.StartupPath & "\TmpSelectReport\" & rpt_Name & Case_ & "T.xml")
        Catch ex As Exception
        End Try
        Try
            ' Clear throws if ds_ has no TmpSelect table; that error is ignored.
            ds_.Tables("TmpSelect").Clear()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub FrmReport_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        ' When Lang is "T", Report_Name is replaced with a new C_ReportName. Otherwise C_TorE is
        ' called on the existing instance.
        If TimeAtt.LoginTime.Lang = "T" Then
            Report_Name = New C_ReportName
        Else
            Report_Name.C_TorE()
        End If
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frmSet As New frmSetALNONOReport
        frmSet.ShowDialog()
    End Sub
    ''' <summary>
    ''' Reads Nakron.txt back into Z1 to Z4, one line each, in the order SaveNakron writes them. At
    ''' end of file ReadLine returns Nothing, and the &amp; "" turns that into an empty string. A
    ''' short file therefore blanks the later boxes. If the file can't be opened, the error is
    ''' swallowed and the boxes keep their values.
    ''' </summary>
    Public Sub LoadDataNakron()
        Dim fin As IO.FileStream
        Dim sArrLongText(40) As String
        Dim i As Int32
        Dim srFile As IO.StreamReader

        Try
            fin = New IO.FileStream(Application.StartupPath & "\TmpFileTime\Nakron.txt", IO.FileMode.Open, IO.FileAccess.Read)
            srFile = New IO.StreamReader(fin)


            Z1.Text = srFile.ReadLine() & ""
            Z2.Text = srFile.ReadLine() & ""
            Z3.Text = srFile.ReadLine() & ""
            Try
                Z4.Text = srFile.ReadLine() & ""
            Catch ex As Exception

            End Try
            srFile.Close()
            fin.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The old file is deleted and then recreated with Z1 to Z4 on four lines. Errors from the
    ''' delete are ignored. Create mode truncates the file anyway, and errors from opening or
    ''' writing reach the caller.
    ''' </summary>
    Public Sub SaveNakron()
        Dim fou As IO.FileStream
        Dim swFile As IO.StreamWriter

        Try
            If System.IO.File.Exists(Application.StartupPath & "\TmpFileTime\Nakron.txt") = True Then
                System.IO.File.Delete(Application.StartupPath & "\TmpFileTime\Nakron.txt")
            End If
        Catch ex As Exception

        End Try
        ' FileShare.Read lets other readers open the file while it is being written.
        fou = New IO.FileStream(Application.StartupPath & "\TmpFileTime\Nakron.txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        swFile = New IO.StreamWriter(fou)


        swFile.WriteLine(Z1.Text & "")
        swFile.WriteLine(Z2.Text & "")
        swFile.WriteLine(Z3.Text & "")
        swFile.WriteLine(Z4.Text & "")

        swFile.Close()
        fou.Close()

    End Sub
    ''' <summary>
    ''' Recreates TmpFileTime\&lt;File_&gt;.txt. For example, File_ "A" gives ...\TmpFileTime\A.txt.
    ''' TextBox3 is written only when TypeProcess is 30; otherwise the file is left empty.
    ''' </summary>
    Public Sub save(ByVal File_ As String)
        Dim fou As IO.FileStream
        Dim swFile As IO.StreamWriter

        Try
            If System.IO.File.Exists(Application.StartupPath & "\TmpFileTime\" & File_ & ".txt") = True Then
                System.IO.File.Delete(Application.StartupPath & "\TmpFileTime\" & File_ & ".txt")
            End If
        Catch ex As Exception

        End Try
        fou = New IO.FileStream(Application.StartupPath & "\TmpFileTime\" & File_ & ".txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        swFile = New IO.StreamWriter(fou)

        If TimeAtt.LoginTime.TypeProcess = 30 Then
            swFile.WriteLine(TextBox3.Text & "")
        End If
        swFile.Close()
        fou.Close()

    End Sub
    ''' <summary>
    ''' Mirrors save. Only when TypeProcess is 30 does the first line go into TextBox3, via slot 1
    ''' of the array. A missing file is silently ignored.
    ''' </summary>
    Public Sub LoadData(ByVal File_ As String)
        Dim fin As IO.FileStream
        Dim sArrLongText(40) As String
        Dim i As Int32
        Dim srFile As IO.StreamReader

        Try
            fin = New IO.FileStream(Application.StartupPath & "\TmpFileTime\" & File_ & ".txt", IO.FileMode.Open, IO.FileAccess.Read)
            srFile = New IO.StreamReader(fin)
            i = 1
            If TimeAtt.LoginTime.TypeProcess = 30 Then
                sArrLongText(i) = srFile.ReadLine()

                TextBox3.Text = sArrLongText(1) & ""
            End If
            srFile.Close()
            fin.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Looks up the payment setup row for the login company and the given year, month and period.
    ''' Only the first row is used. The result is a daily part, then "|", then a monthly part. An
    ''' empty string means no setup row exists.
    ''' </summary>
    Public Function Load_DATA(ByVal Y As Integer, ByVal M As Integer, ByVal P As Integer) As String
        Dim VDs As New DataSet
        Dim obj As New Mydata(adoConn, "", "")
        Dim dr As DataRow
        Dim str As String
        VDs.Clear()
        ' FileSystem.Reset closes any files opened through the VB FileOpen functions. It does not
        ' affect the FileStreams used elsewhere here.
        FileSystem.Reset()
        sqlStr = "SELECT * FROM TAM_SETPayMent Where  ID_Company= " & TimeAtt.LoginTime.ID_Company & _
                        "  and  TAM_SETPayMent.Pay_Year=" & Y & " and TAM_SETPayMent.Pay_Month= " & _
                    M & " and TAM_SETPayMent.Pay_Period = " & P
        obj.GetDataset(VDs, sqlStr, "TAM_SETPayMent", False)
        If VDs.Tables("TAM_SETPayMent").Rows.Count > 0 Then
            dr = VDs.Tables("TAM_SETPayMent").Rows(0)
            ' Appending "" turns DBNull into an empty string, so a null start date skips the whole
            ' daily part.
            If Trim(dr("Start_Date_D") & "") <> "" Then
                If rdoTorE.Checked Then
                    str = TMsg.รายวัน & "= "
                Else
                    str = "Daily= "
                End If
                ' Taking .Date removes the time of day before the value is turned into text.
                str = str & dr("Start_Date_D").date & "-"
                If Trim(dr("End_Date_D") & "") <> "" Then
                    str = str & dr("End_Date_D").date & " "
                End If
                If Trim(dr("Start_OTDate_D") & "") <> "" Then
                    str = str & "  OT= "
                    str = str & dr("Start_OTDate_D").date & "-"
                    If Trim(dr("End_OTDate_D") & "") <> "" Then

                        str = str & dr("End_OTDate_D").date & "  "
                    End If
                End If

            End If
            ' The separator is always added. When only monthly dates exist, str is still Nothing
            ' here, so the result begins with "|".
            str = str & "|"
            ' Same layout as the daily part. For example, with only monthly dates set and rdoTorE
            ' unchecked, the result is "|Monthly= <start>-<end>  ".
            If Trim(dr("Start_Date_M") & "") <> "" Then
                If rdoTorE.Checked Then
                    str = str & TMsg.รายเดือน & "= "
                Else
                    str = str & "Monthly= "
                End If
                str = str & dr("Start_Date_M").date & "-"
                If Trim(dr("End_Date_M") & "") <> "" Then
                    str = str & dr("End_Date_M").date & "  "
                End If
                If Trim(dr("Start_OTDate_M") & "") <> "" Then
                    str = str & "  OT= "
                    str = str & dr("Start_OTDate_M").date & "-"
                    If Trim(dr("End_OTDate_M") & "") <> "" Then

                        str = str & dr("End_OTDate_M").date
                    End If
                End If
            End If
            Return str
        Else
            Return ""
        End If

    End Function

    Private Sub MultiColumnCombo1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultiColumnCombo1.CloseUp
        ' Closing the combo's drop-down selects RadioButton6.
        RadioButton6.Checked = True
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim frmSet As New frmSetConfigHistoryReport
        ' R_Name gets a fixed string only for these two report names. For any other report, the
        ' dialog keeps its own default.
        If rpt_Name = Report_Name.รายงานจำนวนวันทำงาน Then
            frmSet.R_Name = "รายงานสรุปผลการมาทำงานรวม"
        End If
        If rpt_Name = Report_Name.รายงานตรวจสอบสิทธ์การงางาน Then
            frmSet.R_Name = "รายงานตรวจสอบสิทธ์การลางาน"
        End If
        frmSet.ShowDialog()
    End Sub
    Public Function ShowC(ByVal C As String, ByVal G As String) As String
        Dim Cn() As String
        Dim L As Integer
        ShowC = ""
        Cn = Split(C & "", ",")

        For L = 0 To Cn.Length - 1
            ' " + " is added only before a valid code and only after earlier text, so there is
            ' never a leading or trailing plus. Val turns non-numeric entries into 0, which like
            ' 30 and above adds nothing.
            If ShowC <> "" And Val(Cn(L)) >= 1 And Val(Cn(L)) <= 29 Then
                ShowC = ShowC & " + "
            End If

            If Val(Cn(L)) >= 1 And Val(Cn(L)) <= 20 Then
                ShowC = ShowC & "  sum({TAP_AllLeaveEvtelor.LeaveI" & Val(Cn(L)) & "}," & G & ")   + sum({TAP_AllLeaveEvtelor.LeaveD" & Val(Cn(L)) & "}," & G & " )    "
            End If

            If Val(Cn(L)) = 21 Then
                ShowC = ShowC & "  sum( {TAP_AllLeaveEvtelor.C_DayInc_D} ," & G & ")    "
            End If
            If Val(Cn(L)) = 22 Then
                ShowC = ShowC & "  sum(  {TAP_AllLeaveEvtelor.C_DayAbs_D}  ," & G & ")    "
            End If
            If Val(Cn(L)) >= 23 And Val(Cn(L)) <= 28 Then
                ' Subtracting 22 maps codes 23–28 onto OTH1–OTH6.
                ShowC = ShowC & " sum({TAP_AllLeaveEvtelor.OTH" & Val(Cn(L)) - 22 & "}," & G & ")    "
            End If
            If Val(Cn(L)) = 29 Then
                ShowC = ShowC & " sum({@TN}," & G & ")    "
            End If

        Next

    End Function

    Private Sub bbM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbM.Click
        Dim frmSet As New frmsetManHour
        ' Only for TypeProcess 48 with Case_ 2 does the dialog get Case_ 1. Otherwise it keeps its
        ' own value.
        If TimeAtt.LoginTime.TypeProcess = 48 And Case_ = 2 Then frmSet.Case_ = 1
        frmSet.ShowDialog()
    End Sub
    Private Sub gexTableL_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTableL.FormattingRow

    End Sub
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim ds_row As DataRow
        ' Sets Ck to 1 on every TAM_ReportCase row; MenuItem4 below sets all of them back to 0.
        For Each ds_row In ds_.Tables("TAM_ReportCase").Rows
            ds_row("Ck") = 1
        Next
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim ds_row As DataRow
        For Each ds_row In ds_.Tables("TAM_ReportCase").Rows
            ds_row("Ck") = 0
        Next
    End Sub

    ''' <summary>
    ''' Works in two passes over people matching the login filter (L_Wh and _Wh) for the year from
    ''' ccI1, the month from MccMonthI1 and the period from cbI1. The first pass inserts a
    ''' TAP_Diligent row with B_Diligent 0 for each person who lacks one. The second pass updates
    ''' ElnoZo_Sp1 and ElnoZo_Sp2 for people who have TAP_DataTime rows.
    ''' </summary>
    Public Sub tmPDiligent()
        Dim dr As DataRow

        Dim syes As String = TimeAtt.LoginTime.L_Wh
        Dim d, b As Double
        Dim wh As String = _Wh()
        Try
            ' A missing Navigation table makes Clear throw, which is ignored.
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try
        ' The NOT IN subquery lists only people with no TAP_Diligent row for the selected year,
        ' month and period.
        TimeAtt.sqlStr = "Select   PNT_Person.Personid  " & TimeAtt.LoginTime.sqlForm & syes & " and PNT_Person.Personid   not in (Select   Personid   From  TAP_Diligent Where    TAP_Diligent.Diligent_Year = " & Val(ccI1.Value.Year & "") & " And TAP_Diligent.Diligent_Month = " & Val(MccMonthI1.Value & "") & " And TAP_Diligent.Diligent_Period = " & Val(cbI1.Text & "") & ") " & wh
        da_Table.GetDataset(ds_Table, TimeAtt.sqlStr, "Navigation", False)
        For Each dr In ds_Table.Tables("Navigation").Rows
            Try
                ds_Table.Tables("Cktmp").Clear()
            Catch ex As Exception

            End Try
            ' The same check is repeated per person just before the insert, so a row created after
            ' the list was read is not inserted twice.
            TimeAtt.sqlStr = "Select   Personid " & "  From  TAP_Diligent Where " _
            & " Personid=" & dr("Personid") & " and  TAP_Diligent.Diligent_Year = " & Val(ccI1.Value.Year & "") & " And TAP_Diligent.Diligent_Month = " & Val(MccMonthI1.Value & "") & " And TAP_Diligent.Diligent_Period = " & Val(cbI1.Text & "")
            da_Table.GetDataset(ds_Table, TimeAtt.sqlStr, "Cktmp", False)
            If ds_Table.Tables("Cktmp").Rows.Count = 0 Then
                cExecute = New connExecute("")
                Try

                    cExecute.BeginTransaction()
                    ' The ? markers are positional, so the values must be bound in the order P1 to
                    ' P5 below.
                    cmdsqlStr = " insert into  TAP_Diligent (PersonID,Diligent_Year,Diligent_Month,Diligent_Period, B_Diligent) values(?,?,?,?,?) "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@P1", "NM", dr("Personid"))
                    cExecute.sqlParameter_Value("@P2", "NV", Val(ccI1.Value.Year & ""))
                    cExecute.sqlParameter_Value("@P3", "NV", Val(MccMonthI1.Value & ""))
                    cExecute.sqlParameter_Value("@P4", "NV", Val(cbI1.Text & ""))
                    cExecute.sqlParameter_Value("@P5", "NV", 0)
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' A failed insert is rolled back, and the loop moves on to the next person.
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            End If
            ' DoEvents keeps the form responsive during a long loop.
            Application.DoEvents()
        Next
        ' d and b never change after this point, so every matched row gets 0 in ElnoZo_Sp1 and
        ' ElnoZo_Sp2.
        d = 0 : b = 0
        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try
        ' The inner join returns one row per TAP_DataTime match, so a person can appear several
        ' times and be updated more than once with the same values.
        TimeAtt.sqlStr = "Select  PNT_Person.Personid  " & TimeAtt.LoginTime.sqlForm & " INNER JOIN   TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " & syes & "  " & wh
        da_Table.GetDataset(ds_Table, TimeAtt.sqlStr, "Navigation", False)
        For Each dr In ds_Table.Tables("Navigation").Rows
            d = 0 : b = 0

            cExecute = New connExecute("")
            Try

                cExecute.BeginTransaction()


                ' Person, year, month and period are written into the SQL text as values. Only the
                ' two ElnoZo values are bound as parameters.
                cmdsqlStr = " Update  TAP_Diligent  set  ElnoZo_Sp1=?,ElnoZo_Sp2=? Where  PersonID =" & dr("Personid") & " and  Diligent_Year ='" & Val(ccI1.Value.Year & "") & "' and   Diligent_Month ='" & Val(MccMonthI1.Value & "") & "'  and Diligent_Period ='" & Val(cbI1.Text & "") & "' "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()


                cExecute.sqlParameter_Value("@P1", "F", d)
                cExecute.sqlParameter_Value("@P2", "F", b)

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' A failed update is rolled back for that person only; earlier commits stay.
                cExecute.Rollback()
            End Try
            cExecute.Close()
            Application.DoEvents()
        Next
    End Sub

End Class
