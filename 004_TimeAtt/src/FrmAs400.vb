' Exports time-attendance data from the database into fixed-width text files, one file per button,
' in a folder read at load time from AS400.txt. Each click handler follows the same path: create
' the folder, replace the file, run a query into the shared DataSet, then turn each row into one
' or more lines. Each field is padded with spaces and cut to a set width with Substring. The
' handlers share ds_Table, da_Table, file1, W1 and dr, so each one clears its DataSet tables
' before refilling them and opens its own writer. The employee export also keeps a snapshot table
' in step and writes a person only when they are new or their exported values have changed.
Imports System.IO
Imports System.Threading
Imports System.Text
Imports System.Web
Imports System.Drawing.Printing

Public Class FrmAs400
    ''' <summary>
    ''' Holds every table the handlers fill by name: Data for each main query, CkEmp, S1 and
    ''' TAM_Work for per-person lookups, and TAM_Month for the month list bound at load.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Query helper over adoConn; every handler fills ds_Table through its GetDataset, passing the
    ''' target table name.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' File stream and writer shared by all exports; each handler assigns new ones and closes them
    ''' after its loop.
    ''' </summary>
    Dim file1 As System.IO.FileStream
    Dim W1 As System.IO.StreamWriter
    ''' <summary>
    ''' Row loop variable kept as a field, so after any loop it still refers to the last row
    ''' processed.
    ''' </summary>
    Dim dr As DataRow
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Output folder used when AS400.txt cannot be read; LoadPath replaces it with that file's
    ''' first line.
    ''' </summary>
    Dim Fixpath As String = "c:\File_As400"
    ''' <summary>
    ''' LM009P employee export. Each person gets an 88-character line and is then looked up in
    ''' TAP_tmpEmpSELMEDOR. A new person gets one flag-2 line and a snapshot insert. A changed
    ''' person gets a flag-1 line and a flag-2 line, then a snapshot update. An unchanged person is
    ''' skipped, so a second run straight after the first writes nobody.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' ckTE is called at the start of every export, and ckTh after its completion message.
        ckTE()
        Dim myFileName As String = Fixpath & "\LM009P.txt"

        ' MkDir throws when the folder already exists, so the error is ignored and the export
        ' carries on into the existing folder.
        Try
            MkDir(Fixpath)
        Catch ex As Exception

        End Try
        Try

            ' A failed delete is ignored; FileMode.Create below also truncates an existing file,
            ' so old content does not remain.
            If System.IO.File.Exists(myFileName) Then
                System.IO.File.Delete(myFileName)
            End If
            
        Catch ex As Exception

        End Try
        ' FileShare.Read lets other programs read the file while it is being written, but not
        ' write to it.
        file1 = New FileStream(myFileName, FileMode.Create, FileAccess.Write, FileShare.Read)
        ' Encoding.Default writes with the machine's ANSI code page, which is the encoding the
        ' Thai names in this file go out in; NA002P, NM003P and NA004P use StreamWriter's default
        ' UTF-8 instead.
        W1 = New StreamWriter(file1, System.Text.Encoding.Default)
        ' The matching Finally closes the writer and stream even if a query or insert throws,
        ' leaving the partial file on disk.
        Try

        Try
            ' On the first export the Data table does not exist yet, so Tables("Data") returns
            ' Nothing and the resulting exception is swallowed; on later runs clearing keeps old
            ' rows out of this loop.
            ds_Table.Tables("Data").Clear()

        Catch ex As Exception

        End Try
        ' LoginTime supplies the FROM part placed after the select list and the WHERE part placed
        ' after the join; rows come back sorted by PersonCode.
        sqlStr = "SELECT   PNT_Person.PersonID,PNM_Cmb1.Cmb1Code, PNM_Cmb2.Cmb2Code,   PNT_Person.PersonCode, " &
                 "PNT_Person.FnameT, PNT_Person.LnameT, PNT_Person.FnameE, PNT_Person.LnameE, PNM_Initial.InitialT, " &
                 "PNM_Initial.InitialE,PNT_Person.EndDate,   PNM_Cmb5.Cmb5NameT, PNM_Cmb4.Cmb4NameT, TAP_DataTime.CkTimeIn, " &
                 "TAP_DataTime.CkTimeOut  " & LoginTime.sqlForm &
                 "   INNER JOIN TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID " & LoginTime.L_Wh_NoResig &
                 " order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Data", False)

        ' Slots 1 to 10 are used and slot 0 is not; slot 6 is the record flag, and slot 10 is
        ' written to the file but neither stored in the snapshot nor compared.
        Dim Cmddata(10) As String
        For Each dr In ds_Table.Tables("Data").Rows
            ' Each field is trimmed, then padded with at least as many spaces as its width, so the
            ' Substring cuts below never run past the end. For example, Cmb1Code "A1" plus five
            ' spaces cut by Substring(0, 5) gives "A1" and three spaces. Longer values are cut to
            ' the width.
            Cmddata(1) = Trim("" & dr("Cmb1Code")) & "" & Space(5)
            Cmddata(2) = Trim("" & dr("PersonCode")) & "" & Space(5)
            Cmddata(3) = Trim("" & dr("FnameE")) & "" & Space(15)
            Cmddata(4) = Trim("" & dr("LnameE")) & "" & Space(20)

            Cmddata(5) = Trim("" & dr("Cmb5NameT")) & "" & Space(2)
            Cmddata(10) = Trim("" & dr("Cmb4NameT")) & "" & Space(2)

            Try
                ' Either flag true gives "0" and both false give "1"; if evaluating the flags
                ' throws, the catch also gives "1".
                If dr("CkTimeIn") Or dr("CkTimeOut") Then
                    Cmddata(7) = "0"
                Else
                    Cmddata(7) = "1"
                End If
            Catch ex As Exception
                Cmddata(7) = "1"
            End Try

            ' Thai first and last names joined by two spaces, later cut to 30 characters.
            Cmddata(8) = Trim("" & dr("FnameT")) & "  " & Trim("" & dr("LnameT")) & "" & Space(30)
            ' A null EndDate concatenates to an empty string and becomes eight spaces; otherwise
            ' the date is written as eight digits, year then month then day.
            If "" & dr("EndDate") <> "" Then
                Cmddata(9) = Format(dr("EndDate"), "yyyyMMdd")
            Else
                Cmddata(9) = Space(8)
            End If

            Try
                ds_Table.Tables("CkEmp").Clear()
            Catch ex As Exception

            End Try
            ' TAP_tmpEmpSELMEDOR keeps the values last exported for each PersonID and is the
            ' baseline for change detection.
            sqlStr = "SELECT  * from TAP_tmpEmpSELMEDOR Where   Personid= " & dr("PersonID")
            da_Table.GetDataset(ds_Table, sqlStr, "CkEmp", False)
            ' No snapshot row means the person has not been exported before, so they are written
            ' with flag 2 and then inserted into the snapshot.
            If ds_Table.Tables("CkEmp").Rows.Count <= 0 Then
                Cmddata(6) = "2"
                ' Line layout, 88 characters: Cmb1Code 5, PersonCode 5, FnameE 15, LnameE 20,
                ' Cmb5NameT 1, flag 1, CkTime flag 1, Thai name 30, EndDate 8, Cmb4NameT 2.
                W1.WriteLine(Cmddata(1).Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3).Substring(0, 15) & Cmddata(4).Substring(0, 20) _
                & Cmddata(5).Substring(0, 1) & Cmddata(6).Substring(0, 1) _
                & Cmddata(7).Substring(0, 1) & Cmddata(8).Substring(0, 30) & Cmddata(9).Substring(0, 8) & Cmddata(10).Substring(0, 2))
                Try
                    ' Each write opens its own connExecute and transaction, so one person's failed
                    ' insert rolls back only that person and the loop continues.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Values below are added in the order of the ? placeholders, which follows the
                    ' column list here; keep both in step when adding a column.
                    cmdsqlStr = "insert into TAP_tmpEmpSELMEDOR ( Section_code, EmpCode, EmpNameE, Sername, Shift ,RoodCardorNot, thaiName, ExpirdDate, PersonID )  " &
                            "values(?,?,?,?,?,?,?,?,? )"
                    With cExecute
                        .sqlStr = cmdsqlStr
                        .cmdConnection()
                        .Transaction()
                        ' Stored values are trimmed, and the comparison below trims both sides, so
                        ' padding never counts as a change.
                        .sqlParameter_Value("@p1", "NV", "" & Cmddata(1).Trim)
                        .sqlParameter_Value("@p2", "NV", "" & Cmddata(2).Trim)
                        .sqlParameter_Value("@p3", "NV", "" & Cmddata(3).Trim)
                        .sqlParameter_Value("@p4", "NV", "" & Cmddata(4).Trim)
                        .sqlParameter_Value("@p5", "NV", "" & Cmddata(5).Trim)
                        ' RoodCardorNot stores the CkTime flag from slot 7; the record flag in
                        ' slot 6 is never stored.
                        .sqlParameter_Value("@p6", "NV", "" & Cmddata(7).Trim)
                        .sqlParameter_Value("@p7", "NV", "" & Cmddata(8).Trim)
                        .sqlParameter_Value("@p8", "NV", "" & Cmddata(9).Trim)
                        .sqlParameter_Value("@p9", "NM", dr("PersonID"))

                        ' The line is already in the file before this runs, so if the insert fails
                        ' and rolls back, the person is still exported and will again count as new
                        ' on the next run.
                        .ExecuteNonQuery()
                        .Commit()
                    End With
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            Else
                ' Only the first snapshot row for the PersonID is compared.
                Dim r As DataRow = ds_Table.Tables("CkEmp").Rows(0)
                ' A difference in any of the eight stored fields counts as a change; Cmb4NameT is
                ' not stored, so a change to it alone writes nothing.
                If Trim("" & r("Section_code")) <> Trim(Cmddata(1)) Or
                       Trim("" & r("EmpCode")) <> Trim(Cmddata(2)) Or
                       Trim("" & r("EmpNameE")) <> Trim(Cmddata(3)) Or
                       Trim("" & r("Sername")) <> Trim(Cmddata(4)) Or
                       Trim("" & r("Shift")) <> Trim(Cmddata(5)) Or
                       Trim("" & r("RoodCardorNot")) <> Trim(Cmddata(7)) Or
                        Trim("" & r("thaiName")) <> Trim(Cmddata(8)) Or
                        Trim("" & r("ExpirdDate")) <> Trim(Cmddata(9)) Then

                    ' Both lines carry the same current values and differ only in the flag, 1
                    ' first and then 2, followed by the snapshot update.
                    Cmddata(6) = "1"
                    W1.WriteLine(Cmddata(1).Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3).Substring(0, 15) & Cmddata(4).Substring(0, 20) _
                              & Cmddata(5).Substring(0, 1) & Cmddata(6).Substring(0, 1) _
                              & Cmddata(7).Substring(0, 1) & Cmddata(8).Substring(0, 30) & Cmddata(9).Substring(0, 8) & Cmddata(10).Substring(0, 2))
                    Cmddata(6) = "2"
                    W1.WriteLine(Cmddata(1).Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3).Substring(0, 15) & Cmddata(4).Substring(0, 20) _
                          & Cmddata(5).Substring(0, 1) & Cmddata(6).Substring(0, 1) _
                          & Cmddata(7).Substring(0, 1) & Cmddata(8).Substring(0, 30) & Cmddata(9).Substring(0, 8) & Cmddata(10).Substring(0, 2))

                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' Same eight values in the same order as the insert, with PersonID last
                        ' for the WHERE clause.
                        cmdsqlStr = " update TAP_tmpEmpSELMEDOR set   Section_code=?, EmpCode=?, EmpNameE=?, Sername=?, Shift=?, " &
                                " RoodCardorNot=?, thaiName=?, ExpirdDate=?   where PersonID = ?"
                        With cExecute
                            .sqlStr = cmdsqlStr
                            .cmdConnection()
                            .Transaction()
                            .sqlParameter_Value("@p1", "NV", "" & Cmddata(1).Trim)
                            .sqlParameter_Value("@p2", "NV", "" & Cmddata(2).Trim)
                            .sqlParameter_Value("@p3", "NV", "" & Cmddata(3).Trim)
                            .sqlParameter_Value("@p4", "NV", "" & Cmddata(4).Trim)
                            .sqlParameter_Value("@p5", "NV", "" & Cmddata(5).Trim)
                            .sqlParameter_Value("@p6", "NV", "" & Cmddata(7).Trim)
                            .sqlParameter_Value("@p7", "NV", "" & Cmddata(8).Trim)
                            .sqlParameter_Value("@p8", "NV", "" & Cmddata(9).Trim)
                            .sqlParameter_Value("@p9", "NM", dr("PersonID"))
                            .ExecuteNonQuery()
                            .Commit()
                        End With
                    Catch ex As Exception
                        cExecute.Rollback()
                    End Try
                    cExecute.Close()
                End If
               
            End If
        Next
        Finally
            ' Runs on success or failure so the file is released.
            W1.Close()
            file1.Close()
        End Try
        ' Reached only when no exception escaped the loop; otherwise this message and ckTh are
        ' skipped.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ckTh()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ckTE()
        ' NA007P: one 21-character line per TAM_TimeDay row in the T1 to T2 range: WorkDay 8,
        ' PersonCode 5, TimeIN 4, TimeOut 4.
        Dim myFileName As String = Fixpath & "\NA007P.txt"

        Try
            MkDir(Fixpath)
        Catch ex As Exception

        End Try
        Try
            If System.IO.File.Exists(myFileName) Then
                System.IO.File.Delete(myFileName)
            End If

        Catch ex As Exception

        End Try
        file1 = New FileStream(myFileName, FileMode.Create, FileAccess.Write, FileShare.Read)
        W1 = New StreamWriter(file1, System.Text.Encoding.Default)

        Try
            ds_Table.Tables("Data").Clear()

        Catch ex As Exception

        End Try
        ' The T1 and T2 dates go through ConvertDate and are quoted inside BETWEEN, so both end
        ' days are included; this query uses L_Wh where the employee export uses L_Wh_NoResig.
        sqlStr = "SELECT   PNM_Cmb1.Cmb1Code, PNM_Cmb2.Cmb2Code, PNT_Person.PersonCode, " &
                 "PNT_Person.FnameT, PNT_Person.LnameT, PNT_Person.FnameE, PNT_Person.LnameE, " &
                 "PNM_Initial.InitialT, PNM_Initial.InitialE,PNT_Person.EndDate,TAM_TimeDay.TimeIN, " &
                 "TAM_TimeDay.TimeOut ,TAM_TimeDay.WorkDay " & LoginTime.sqlForm &
                 " INNER JOIN  TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID " & LoginTime.L_Wh &
                 "  and  ( TAM_TimeDay.WorkDay between '" & ConvertDate(T1.Value) &
                 "'   and '" & ConvertDate(T2.Value) &
                 "'   ) order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Data", False)

        ' Only slots 2 to 5 are used.
        Dim Cmddata(9) As String
        For Each dr In ds_Table.Tables("Data").Rows
            If "" & dr("WorkDay") <> "" Then
                Cmddata(2) = Format(dr("WorkDay"), "yyyyMMdd")
            Else
                Cmddata(2) = Space(8)
            End If
            Cmddata(3) = Trim("" & dr("PersonCode")) & "" & Space(5)

            ' Times are written as HHmm on a 24-hour clock, so 07:45 becomes "0745"; a missing
            ' time becomes four spaces here, while NA002P writes "0000".
            If "" & dr("TimeIN") <> "" Then
                Cmddata(4) = Format(dr("TimeIN"), "HHmm")
            Else
                Cmddata(4) = Space(4)
            End If
            If "" & dr("TimeOut") <> "" Then
                Cmddata(5) = Format(dr("TimeOut"), "HHmm")
            Else
                Cmddata(5) = Space(4)
            End If
            W1.WriteLine(Cmddata(2).Substring(0, 8) & Cmddata(3).Substring(0, 5) _
                                           & Cmddata(4).Substring(0, 4) & Cmddata(5).Substring(0, 4))

        Next
        W1.Close()
        file1.Close()
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ckTh()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ckTE()
        ' NA002P: one 43-character overtime line per qualifying work day in the ot1 to ot2 range.
        Dim myFileName As String = Fixpath & "\NA002P.txt"
        Dim Sel1 As Integer
        Try
            MkDir(Fixpath)
        Catch ex As Exception

        End Try
        Try
            If System.IO.File.Exists(myFileName) Then
                System.IO.File.Delete(myFileName)
            End If

        Catch ex As Exception

        End Try
        file1 = New FileStream(myFileName, FileMode.Create, FileAccess.Write, FileShare.Read)
        ' No encoding argument, so StreamWriter writes UTF-8 without a byte-order mark.
        W1 = New StreamWriter(file1)

        Try
            ds_Table.Tables("Data").Clear()

        Catch ex As Exception

        End Try
        ' Only days with OTH2, OTH3 or OTH5 above zero are returned, so a day with overtime only
        ' in OTH4 or OTH6 produces no line.
        sqlStr = "SELECT  TAM_TimeDay.TypeOT, PNM_Cmb1.Cmb1Code, PNM_Cmb2.Cmb2Code, " &
                "PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, PNT_Person.FnameE, " &
                "PNT_Person.LnameE, PNM_Initial.InitialT, PNM_Initial.InitialE,PNT_Person.EndDate, " &
                "TAM_TimeDay.WorkDay, PNM_Cmb5.Cmb5NameT , TAM_TimeDay.OTH1, TAM_TimeDay.OTH2, " &
                "TAM_TimeDay.OTH3, TAM_TimeDay.OTH4, TAM_TimeDay.OTH5, TAM_TimeDay.OTH6," &
                "TAM_TimeDay.TimeIN , TAM_TimeDay.TimeOut  " & LoginTime.sqlForm &
                 " INNER JOIN  TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID " & LoginTime.L_Wh &
                 " and  ( TAM_TimeDay.WorkDay between '" & ConvertDate(ot1.Value) & "' and '" & ConvertDate(ot2.Value) &
                 "'  and " &
                 "(TAM_TimeDay.OTH2 >0 or " &
                 "TAM_TimeDay.OTH3 >0 or " &
                 "TAM_TimeDay.OTH5 >0)) " &
                 "order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Data", False)

        ' Slots 8 and 10 are filled below but not written to the file.
        Dim Cmddata(20) As String
        For Each dr In ds_Table.Tables("Data").Rows
            Cmddata(1) = Trim("" & dr("Cmb1Code")) & "" & Space(5)

            If "" & dr("WorkDay") <> "" Then
                Cmddata(2) = Format(dr("WorkDay"), "yyyyMMdd")
            Else
                Cmddata(2) = Space(8)
            End If
            Cmddata(3) = Trim("" & dr("PersonCode")) & "" & Space(5)


            If "" & dr("TimeIN") <> "" Then
                Cmddata(4) = Format(dr("TimeIN"), "HHmm")
            Else
                ' A missing time is written as "0000", keeping the field numeric.
                Cmddata(4) = "0000"
            End If
            If "" & dr("TimeOUT") <> "" Then
                Cmddata(5) = Format(dr("TimeOUT"), "HHmm")
            Else
                Cmddata(5) = "0000"
            End If
            ' Minutes become HHMM: 150 minutes gives 150 \ 60 = 2 and 150 Mod 60 = 30, so "0230".
            ' From 100 hours up the hour part has three digits, and the Substring(0, 4) below
            ' keeps only the first four characters.
            Cmddata(6) = Format(dr("OTH2") \ 60, "00") & Format(dr("OTH2") Mod 60, "00")
            Cmddata(7) = Format(dr("OTH3") \ 60, "00") & Format(dr("OTH3") Mod 60, "00")
            Cmddata(8) = Format(dr("OTH4") \ 60, "00") & Format(dr("OTH4") Mod 60, "00")
            Cmddata(9) = Format(dr("OTH5") \ 60, "00") & Format(dr("OTH5") Mod 60, "00")
            Cmddata(10) = Format(dr("OTH6") \ 60, "00") & Format(dr("OTH6") Mod 60, "00")
            ' Total of the three OT columns written to the file, e.g. 90 + 60 + 0 = 150 minutes,
            ' written as "0230".
            Sel1 = dr("OTH2") + dr("OTH3") + dr("OTH5")
            Cmddata(11) = Format(Sel1 \ 60, "00") & Format(Sel1 Mod 60, "00")
            ' TypeOT N, H and HD map to 1, 2 and 3; any other value leaves slot 12 as it was for
            ' the previous row.
            If dr("TypeOT") = "N" Then
                Cmddata(12) = "1"
            End If
            If dr("TypeOT") = "H" Then
                Cmddata(12) = "2"
            End If
            If dr("TypeOT") = "HD" Then
                Cmddata(12) = "3"
            End If

            ' Line layout: Cmb1Code 5, WorkDay 8, PersonCode 5, TimeIN 4, TimeOUT 4, OTH2 4, OTH3
            ' 4, OTH5 4, total 4, type 1.
            W1.WriteLine(Cmddata(1).Substring(0, 5) & Cmddata(2).Substring(0, 8) & Cmddata(3).Substring(0, 5) _
                          & Cmddata(4).Substring(0, 4) & Cmddata(5).Substring(0, 4) & Cmddata(6).Substring(0, 4) _
                          & Cmddata(7).Substring(0, 4) & Cmddata(9).Substring(0, 4) & Cmddata(11).Substring(0, 4) & Cmddata(12).Substring(0, 1))
        Next
        W1.Close()
        file1.Close()
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ckTh()
    End Sub

    Private Sub FrmAs400_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every range picker starts at today, so an export run without changing them covers only
        ' the current day.
        ot1.Value = Now
        ot2.Value = Now
        T1.Value = Now
        T2.Value = Now
        l1.Value = Now
        l2.Value = Now
        ' Runs before any button can be clicked, so every export uses the folder read here.
        LoadPath()

        CmdoldY.Value = Now
        ' Fills TAM_Month in ds_Table and binds cmdOldM to it; cmdOldM.Value is the month number
        ' the NM003P export puts into its queries and its lines.
        LoadTableMaster.TAM_Month(ds_Table)
        cmdOldM.SetDataBinding(ds_Table, "TAM_Month")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ckTE()
        ' NM003P: a header line, then one line per person with a four-character code for each day
        ' 1 to 31 of the month in cmdOldM and the year of CmdoldY.
        Dim myFileName As String = Fixpath & "\NM003P.txt"
        Dim D As Integer
        Try
            MkDir(Fixpath)
        Catch ex As Exception

        End Try
        Try
            If System.IO.File.Exists(myFileName) Then
                System.IO.File.Delete(myFileName)
            End If

        Catch ex As Exception

        End Try
        file1 = New FileStream(myFileName, FileMode.Create, FileAccess.Write, FileShare.Read)
        W1 = New StreamWriter(file1)

        Try
            ds_Table.Tables("Data").Clear()

        Catch ex As Exception

        End Try
        ' Same person query as LM009P plus ID_Shifttemplate, which selects the person's shift
        ' template below.
        sqlStr = "SELECT   PNT_Person.PersonID,PNM_Cmb1.Cmb1Code, PNM_Cmb2.Cmb2Code, " &
                 "PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, PNT_Person.FnameE, " &
                 "PNT_Person.LnameE, PNM_Initial.InitialT, PNM_Initial.InitialE,PNT_Person.EndDate, " &
                 "TAP_DataTime.ckExportEmptoAS400isuzu, PNM_Cmb5.Cmb5NameT,  TAP_DataTime.CkTimeIn, " &
                 "TAP_DataTime.ID_Shifttemplate " & LoginTime.sqlForm &
                 "   INNER JOIN TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID " & LoginTime.L_Wh_NoResig &
                 " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Data", False)

        Dim Cmddata(9) As String

        ' Header: selected year, four spaces, "OK", then today's day, month and two-digit year,
        ' each two digits and separated by two spaces; it uses today, not the selected month.
        W1.WriteLine(Format(Me.CmdoldY.Value, "yyyy") & Space(4) & "OK" & Format(Now.Day, "00") & "  " & Format(Now, "MM") & "  " & Format(Now, "yy"))

        For Each dr In ds_Table.Tables("Data").Rows
            Cmddata(1) = Trim("" & dr("PersonCode")) & "" & Space(8)

            ' S1 and TAM_Work are cleared for each person, with the same swallowed error on the
            ' first pass while the table does not exist.
            Try
                ds_Table.Tables("S1").Clear()
            Catch ex As Exception

            End Try
            ' Template rows for the selected month and year; Val turns a null or blank
            ' ID_Shifttemplate into 0.
            sqlStr = "SELECT  TAM_ShifttemplateDetail.* FROM   TAM_ShifttemplateDetail  " &
            "    where work_Month  =" & Me.cmdOldM.Value & "  and        Work_Year   =" & Me.CmdoldY.Value.Year & " and ID_Shifttemplate  =" & Val("" & dr("ID_Shifttemplate"))

            da_Table.GetDataset(ds_Table, sqlStr, "S1", False)

            Try
                ds_Table.Tables("TAM_Work").Clear()
            Catch ex As Exception

            End Try
            ' The person's own schedule row for the same month and year.
            sqlStr = "SELECT  TAM_Work.* FROM  TAM_Work   where work_Month  =" & Me.cmdOldM.Value & "  and        Work_Year  =" & Me.CmdoldY.Value.Year & " and PersonID  =" & Val("" & dr("PersonID"))
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_Work", False)

            Cmddata(3) = ""
            ' The line always has 31 slots, read from columns DS1 to DS31, whatever the month's
            ' length.
            For D = 1 To 31
                ' For each day a non-blank personal code wins, then the template code, then
                ' blanks; only the first row of each table is read.
                If ds_Table.Tables("S1").Rows.Count > 0 Then
                    If ds_Table.Tables("TAM_Work").Rows.Count > 0 Then
                        If Trim(ds_Table.Tables("TAM_Work").Rows(0)("DS" & D)) <> "" Then
                            Cmddata(2) = Trim(ds_Table.Tables("TAM_Work").Rows(0)("DS" & D)) & Space(10)
                        Else
                            ' Tables("s1") finds the S1 table because DataTableCollection falls
                            ' back to a case-insensitive name match.
                            Cmddata(2) = ds_Table.Tables("s1").Rows(0)("DS" & D) & Space(10)
                        End If
                    Else
                        Cmddata(2) = ds_Table.Tables("s1").Rows(0)("DS" & D) & Space(10)
                    End If
                Else
                    If ds_Table.Tables("TAM_Work").Rows.Count > 0 Then
                        If Trim(ds_Table.Tables("TAM_Work").Rows(0)("DS" & D)) <> "" Then
                            Cmddata(2) = Trim(ds_Table.Tables("TAM_Work").Rows(0)("DS" & D)) & Space(10)
                        Else
                            ' With no template and no personal code the day is written as four
                            ' spaces.
                            Cmddata(2) = Space(20)
                        End If
                    Else
                        Cmddata(2) = Space(20)
                    End If
                End If

                ' Each day adds its first four characters, giving a 124-character block; with the
                ' 8-character code and 2-digit month every line is 134 characters.
                Cmddata(3) = Cmddata(3) & Cmddata(2).Substring(0, 4)
            Next
            ' Cmddata(1) holds PersonCode plus 8 spaces, so a short code is padded to 8
            ' characters. Longer codes are cut to 8.
            W1.WriteLine(Cmddata(1).Substring(0, 8) & Format(cmdOldM.Value, "00") & Cmddata(3))
        Next
        W1.Close()
        file1.Close()
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ckTh()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ckTE()
        ' NA004P: zero or more 26-character lines per TAM_TimeDay row in the l1 to l2 range, each
        ' being Cmb1Code 5, PersonCode 5 and WorkDay 8, followed by an 8-character event code with
        ' its amount.
        Dim myFileName As String = Fixpath & "\NA004P.txt"
        Dim D As Integer
        Dim s1, LeaveCode As String
        Try
            MkDir(Fixpath)
        Catch ex As Exception

        End Try
        Try
            If System.IO.File.Exists(myFileName) Then
                System.IO.File.Delete(myFileName)
            End If

        Catch ex As Exception

        End Try
        file1 = New FileStream(myFileName, FileMode.Create, FileAccess.Write, FileShare.Read)
        W1 = New StreamWriter(file1)

        Try
            ds_Table.Tables("Data").Clear()

        Catch ex As Exception

        End Try
        ' TAM_TimeDay.* brings every late, early, leave and status column read below.
        sqlStr = "SELECT    PNT_Person.PersonCode, PNM_Cmb1.Cmb1Code,  TAM_TimeDay.* " & LoginTime.sqlForm &
                 " INNER JOIN  TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID " & LoginTime.L_Wh &
                 "  and  ( TAM_TimeDay.WorkDay between '" & ConvertDate(l1.Value) &
                 "'   and '" & ConvertDate(l2.Value) &
                 "'   ) order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Data", False)

        Dim Cmddata(9) As String
        For Each dr In ds_Table.Tables("Data").Rows
            ' This local s1 holds Cmb1Code and is unrelated to the S1 table of the NM003P export.
            s1 = Trim("" & dr("Cmb1Code")) & "" & Space(5)

            If "" & dr("WorkDay") <> "" Then
                Cmddata(3) = Format(dr("WorkDay"), "yyyyMMdd")
            Else
                Cmddata(3) = Space(8)
            End If
            Cmddata(2) = Trim("" & dr("PersonCode")) & "" & Space(5)

            ' Late minutes as "0201" plus HHMM; for example, 75 minutes gives "02010115".
            If dr("Late_TimeIn") > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) _
                              & "0201" & Format(dr("Late_TimeIn") \ 60, "00") & Format(dr("Late_TimeIn") Mod 60, "00"))
            End If
            ' Written the same way with the prefix "0301".
            If dr("Beforce_TimeOut") > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) _
                              & "0301" & Format(dr("Beforce_TimeOut") \ 60, "00") & Format(dr("Beforce_TimeOut") Mod 60, "00"))
            End If

            ' D first holds the sum of the two minute columns for one leave type; further down it
            ' holds a status ID.
            D = dr("LeaveI1") + dr("LeaveD1")

            ' D is split into whole multiples of LoginTime.HP_D, then the remainder into hours and
            ' minutes, each two digits. With HP_D at 480, D = 570 gives 1 with 90 minutes left, so
            ' "010130". The code is built even when D is zero but is written only above zero.
            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "06" & LeaveCode)
            End If

            ' Each leave pair has one fixed prefix: 7 gives 23, 18 gives 68, 15 gives 71, 10 gives
            ' 72, 8 gives 73, 9 gives 74, 12 gives 75, 11 gives 76, 2 gives 77, 3 gives 78, 4
            ' gives 79, 5 gives 81, 13 gives 86 and 6 gives 91, after 1 giving 06 above. Several
            ' leave types on one day each get their own line.
            D = dr("LeaveI7") + dr("LeaveD7")

            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "23" & LeaveCode)
            End If

            D = dr("LeaveI18") + dr("LeaveD18")

            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "68" & LeaveCode)
            End If

            D = dr("LeaveI15") + dr("LeaveD15")

            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "71" & LeaveCode)
            End If

            D = dr("LeaveI10") + dr("LeaveD10")

            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "72" & LeaveCode)
            End If

            D = dr("LeaveI8") + dr("LeaveD8")

            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "73" & LeaveCode)
            End If

            D = dr("LeaveI9") + dr("LeaveD9")

            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "74" & LeaveCode)
            End If

            D = dr("LeaveI12") + dr("LeaveD12")

            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "75" & LeaveCode)
            End If

            D = dr("LeaveI11") + dr("LeaveD11")

            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "76" & LeaveCode)
            End If

            D = dr("LeaveI2") + dr("LeaveD2")

            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "77" & LeaveCode)
            End If

            D = dr("LeaveI3") + dr("LeaveD3")

            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "78" & LeaveCode)
            End If

            D = dr("LeaveI4") + dr("LeaveD4")

            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "79" & LeaveCode)
            End If

            D = dr("LeaveI5") + dr("LeaveD5")

            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "81" & LeaveCode)
            End If

            D = dr("LeaveI13") + dr("LeaveD13")

            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "86" & LeaveCode)
            End If

            D = dr("LeaveI6") + dr("LeaveD6")

            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "91" & LeaveCode)
            End If
            ' Absence uses C_DayAbs_D alone with prefix 01 and the same split.
            D = dr("C_DayAbs_D")
            LeaveCode = Format(D \ LoginTime.HP_D, "00") & Format((D Mod LoginTime.HP_D) \ 60, "00") & Format((D Mod LoginTime.HP_D) Mod 60, "00")
            If D > 0 Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & _
                             "01" & LeaveCode)
            End If
            ' From here D is an ID, and the fixed code is written when any of the four in/out
            ' status IDs equals it; Val turns blanks and nulls into 0, which none of these IDs
            ' match.
            D = 10
            LeaveCode = "31010000"
            If Val("" & dr("TimeInsID")) = D Or Val("" & dr("TimeoutsID")) = D Or Val("" & dr("TimeBInsID")) = D Or Val("" & dr("TimeBoutsID")) = D Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & LeaveCode)
            End If

            D = 9
            LeaveCode = "44010000"
            If Val("" & dr("TimeInsID")) = D Or Val("" & dr("TimeoutsID")) = D Or Val("" & dr("TimeBInsID")) = D Or Val("" & dr("TimeBoutsID")) = D Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & LeaveCode)
            End If
            D = 8
            LeaveCode = "45010000"
            If Val("" & dr("TimeInsID")) = D Or Val("" & dr("TimeoutsID")) = D Or Val("" & dr("TimeBInsID")) = D Or Val("" & dr("TimeBoutsID")) = D Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & LeaveCode)
            End If

            ' Codes 69, 08 and 90 all test for -1, so a status of -1 writes all three lines.
            D = -1
            LeaveCode = "69010000"
            If Val("" & dr("TimeInsID")) = D Or Val("" & dr("TimeoutsID")) = D Or Val("" & dr("TimeBInsID")) = D Or Val("" & dr("TimeBoutsID")) = D Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & LeaveCode)
            End If

            D = -1
            LeaveCode = "08010000"
            If Val("" & dr("TimeInsID")) = D Or Val("" & dr("TimeoutsID")) = D Or Val("" & dr("TimeBInsID")) = D Or Val("" & dr("TimeBoutsID")) = D Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & LeaveCode)
            End If

            ' Several IDs can match in one row, giving one line per matching code.
            D = 6
            LeaveCode = "84010000"
            If Val("" & dr("TimeInsID")) = D Or Val("" & dr("TimeoutsID")) = D Or Val("" & dr("TimeBInsID")) = D Or Val("" & dr("TimeBoutsID")) = D Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & LeaveCode)
            End If

            D = 5
            LeaveCode = "85010000"
            If Val("" & dr("TimeInsID")) = D Or Val("" & dr("TimeoutsID")) = D Or Val("" & dr("TimeBInsID")) = D Or Val("" & dr("TimeBoutsID")) = D Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & LeaveCode)
            End If

            D = -1
            LeaveCode = "90010000"
            If Val("" & dr("TimeInsID")) = D Or Val("" & dr("TimeoutsID")) = D Or Val("" & dr("TimeBInsID")) = D Or Val("" & dr("TimeBoutsID")) = D Then
                W1.WriteLine(s1.Substring(0, 5) & Cmddata(2).Substring(0, 5) & Cmddata(3) & LeaveCode)
            End If

        Next
        W1.Close()
        file1.Close()
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ckTh()
    End Sub

    ''' <summary>
    ''' Reads the first line of AS400.txt in the application folder into Fixpath. If the file is
    ''' missing or unreadable, the error message is shown and Fixpath keeps its default; on an empty
    ''' file ReadLine returns Nothing.
    ''' </summary>
    Public Sub LoadPath()

        Try
            Dim file3 As System.IO.FileStream
            file3 = New System.IO.FileStream(Application.StartupPath & "\AS400.txt", FileMode.Open, FileAccess.Read)
            Dim sr2 As New StreamReader(file3)

            ' The line is used as given, with no check that the folder exists; each export
            ' attempts MkDir on it before writing.
            Fixpath = sr2.ReadLine

            sr2.Close()
            file3.Close()

        Catch ex As Exception
            MessageBox.Show(" No File AS400.txt", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
