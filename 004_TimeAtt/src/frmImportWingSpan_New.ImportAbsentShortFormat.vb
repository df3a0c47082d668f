' Imports absence records from a fixed-width text file into TAP_LeaveForm. The button handler
' loads persons with ResignStatus 1 into a DataView and maps each line's absence code to a leave
' ID and a pay flag. It then checks the person code, the name prefix and earlier forms of the same
' kind, and inserts one row for each accepted line through a single prepared command. Rejected
' lines and a summary count are written to a temporary .txt file, which is then opened in Notepad.
' Option Compare Text makes the = and <> string tests below case-insensitive, so a kind letter "a"
' matches "A".
Option Compare Text
Imports System.IO
Imports System.Data.SqlClient
Imports System.Text
Partial Public Class frmImportWingSpan_New
    Inherits System.Windows.Forms.Form

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        Dim objDs As New DataSet
        Dim dbObject As New Mydata(adoConn, "", "")
        Dim DtView As DataView
        Dim lines As String()
        Dim line As String
        Dim I As Integer
        Dim J As Integer
        Dim nErr As Integer
        Dim cH() As Long
        Dim err As New System.Text.StringBuilder
        Dim tmpFile As String
        Dim NamePerson As String
        Dim IdLeave As Integer
        Dim connAdo As connExecute
        Dim connAdo1 As connExecute
        Dim SumLeave As String
        Dim nLine As Integer
        Dim YearMin As Integer
        Dim CheckPerson As Boolean
        ' GetTempFileName creates an empty file, which is deleted here. Only the path renamed to
        ' .txt is kept, and nothing exists at that path until the report is written at the end.
        tmpFile = System.IO.Path.GetTempFileName
        System.IO.File.Delete(tmpFile)
        tmpFile = IO.Path.ChangeExtension(tmpFile, ".txt")
        I = 0
        YearMin = 0
        J = 0
        nErr = 0
        ReDim cH(2)
        cH(0) = 0
        cH(1) = 0
        cH(2) = 0
        XtraProgressBar1.BarValue = 0
        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        OpenFileDialog1.Title = "File ABSENCECODE"
        ' Cancelling the dialog exits before any query, insert or progress display.
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Try
            objDs.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        ' Only persons with ResignStatus=1 are loaded, so a line whose code belongs to anyone else
        ' is reported as not found.
        sqlStr = "SELECT PersonID,PersonCode, FnameE  FROM PNT_Person Where  ResignStatus=1"
        dbObject.GetDataset(objDs, sqlStr, "Person", False)
        DtView = New DataView(objDs.Tables("Person"))
        Dim AbsenceID As Dictionary(Of String, String())
        XtraProgressBar1.TextBegin = "Read Text File "
        xgp1.Visible = True
        xgp2.Visible = True
        lines = File.ReadAllLines(OpenFileDialog1.FileName)
        nLine = lines.Count()

        ' Each key is the code in characters 17-20 of a line, and each value is {ID_Leave, flag}.
        ' The "1" or "0" flag becomes the Type_Money Boolean through CheckPerson. For example,
        ' "8100" inserts ID_Leave 3 with Type_Money True, while codes mapped to "07" insert
        ' ID_Leave 7 with False. Add throws on a repeated key, so each code can appear only once.
        AbsenceID = New Dictionary(Of String, String())
        AbsenceID.Add("1100", {"02", "1"})
        AbsenceID.Add("1101", {"07", "0"})
        AbsenceID.Add("1102", {"07", "0"})
        AbsenceID.Add("1200", {"10", "0"})
        AbsenceID.Add("1201", {"10", "0"})
        AbsenceID.Add("1202", {"10", "0"})
        AbsenceID.Add("1900", {"02", "1"})
        AbsenceID.Add("2100", {"01", "1"})
        AbsenceID.Add("3100", {"12", "1"})
        AbsenceID.Add("5201", {"07", "0"})
        AbsenceID.Add("5200", {"07", "0"})
        AbsenceID.Add("5300", {"07", "0"})
        AbsenceID.Add("5400", {"07", "0"})
        AbsenceID.Add("5500", {"07", "0"})
        AbsenceID.Add("5600", {"07", "0"})
        AbsenceID.Add("5601", {"07", "0"})
        AbsenceID.Add("5700", {"07", "0"})
        AbsenceID.Add("5921", {"07", "0"})
        AbsenceID.Add("5952", {"07", "0"})
        AbsenceID.Add("5981", {"07", "0"})
        AbsenceID.Add("5999", {"07", "0"})
        AbsenceID.Add("6200", {"07", "0"})
        AbsenceID.Add("6400", {"07", "0"})
        AbsenceID.Add("6600", {"07", "0"})
        AbsenceID.Add("7100", {"04", "1"})
        AbsenceID.Add("7200", {"07", "0"})
        AbsenceID.Add("7300", {"07", "0"})
        AbsenceID.Add("8100", {"03", "1"})
        AbsenceID.Add("8200", {"13", "1"})
        AbsenceID.Add("8300", {"07", "0"})
        AbsenceID.Add("8301", {"07", "0"})
        AbsenceID.Add("8400", {"07", "0"})
        AbsenceID.Add("9100", {"05", "1"})
        AbsenceID.Add("9101", {"05", "1"})
        AbsenceID.Add("9102", {"07", "0"})
        AbsenceID.Add("9300", {"07", "0"})
        AbsenceID.Add("9400", {"07", "0"})
        AbsenceID.Add("8500", {"07", "0"})

        ' NamePerson fills User_Approve. Its quotes are doubled because it is concatenated into
        ' the SQL text rather than bound as a parameter.
        NamePerson = LoginTime.L_User & "(Import TAS)," & Date.Now.ToString("d/MMM/yy HH:mm", CIEn)
        connAdo = New connExecute("")
        connAdo1 = New connExecute("")

        ' The eleven ? placeholders are bound in order by @p1..@p11 inside the loop. Every
        ' inserted row also gets StatusDel 0, Approve 'A', Shift_Order 1, Doc_Sick 0, the server's
        ' GetDate() and this import stamp.
        cmdsqlStr = " INSERT INTO TAP_LeaveForm(" & _
                               "PersonID, " & _
                               "ID_Leave, " & _
                               "Leave_type, " & _
                               "Leave_DateS, " & _
                               "Leave_DateE, " & _
                               "Leave_DateTotal, " & _
                               "Leave_TimeS, " & _
                               "Leave_TimeE, " & _
                               "Leave_TimeTotal, " & _
                               "Type_Money,StatusDel,Approve,Leave_Memo, Shift_Order,Doc_Sick ,Document_NO,Data_Save,User_Approve) VALUES(?,?,?,?,?,?,?,?,?,?,0,'A',?,1,0,'',GetDate(),'" & NamePerson.Replace("'", "''") & "' )"
        connAdo1.sqlStr = cmdsqlStr
        ' The command is set up once here, reused for every line and closed after the loop.
        connAdo1.cmdConnection()

        For Each line In lines
            I = I + 1


            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If I Mod 20 = 0 Then XtraProgressBar1.BarValue = I / nLine * 100
            Else
                XtraProgressBar1.BarValue = 100
            End If
            Application.DoEvents()
            ' Blank lines are counted in YearMin, so they are subtracted from the summary total
            ' rather than reported as errors.
            If line.Trim = "" Then
                YearMin += 1
                Continue For
            End If

            Try
                ' The fixed-width layout is: chars 0-4 person code, 5-7 first three letters of the
                ' name, 8-15 date as yyyyMMdd, 16 kind letter, 17-20 absence code. Only the last
                ' two fields are trimmed. A line shorter than 21 characters makes Substring throw
                ' and is logged.
                tmpData(1) = line.Substring(0, 5)
                tmpData(2) = line.Substring(5, 3)
                tmpData(3) = line.Substring(8, 8)

                tmpData(5) = line.Substring(16, 1).Trim
                tmpData(6) = line.Substring(17, 4).Trim
            Catch ex As Exception
                err.AppendLine("ERROR Line=" & I & " ," & line & " , " & ex.Message)
                nErr += 1
                Continue For
            End Try

            ' Doubling single quotes keeps a quote in the code from breaking the filter
            ' expression. After filtering, the reused view holds the matching person at Item(0).
            DtView.RowFilter = "PersonCode='" & tmpData(1).Replace("'", "''") & "'"

            If DtView.Count = 0 Then
                nErr += 1
                err.AppendLine("ERROR Line : " & I & "," & line & " ,--ไม่พบรหัส " & tmpData(1))
                Continue For
            Else
                Dim cTitle As String = ""

                Try
                    ' If FnameE is shorter than three characters, Substring throws and cTitle
                    ' stays empty for the comparison below.
                    cTitle = DtView.Item(0).Item("FnameE").Substring(0, 3).ToUpper
                Catch ex As Exception
                End Try

                ' This comparison follows Option Compare Text, so a lower-case prefix in the file
                ' still matches the upper-cased cTitle.
                If tmpData(2) <> cTitle Then
                    nErr += 1
                    err.AppendLine("ERROR Line : " & I & "," & line & " ,--ชื่อพนักงานไม่ตรง")
                    Continue For
                End If
                'AbsenceID

                If AbsenceID.ContainsKey(tmpData(6)) = False Then
                    nErr += 1
                    err.AppendLine("ERROR Line : " & I & "," & line & " ,--รหัสการลาไม่ตรง")
                    Continue For
                End If
            End If
            Try
                ' This empties rows left by the previous line's duplicate check. If the table does
                ' not exist yet, the exception is swallowed.
                objDs.Tables("ckleave").Clear()
            Catch ex As Exception

            End Try

            Try
                ' The yyyyMMdd text is split by Val into year, month and day. An impossible date
                ' makes the Date constructor throw, and the outer Catch logs that line.
                Dim m_date As New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2)))
                Dim cInsert As Integer = 0
                Dim TimeStartEnd(2) As String
                Dim Daystartend(2) As String
                ' The dictionary lookup is exact and ignores Option Compare Text. The string "07"
                ' converts to IdLeave 7, and "1" or "0" converts to True or False.
                IdLeave = AbsenceID(tmpData(6))(0)
                CheckPerson = AbsenceID(tmpData(6))(1)
                ' Kind A inserts Leave_type 1 with Leave_DateTotal 1. It is rejected if a type-1
                ' form with StatusDel 0 and Approve other than 'N' already spans the date.
                If tmpData(5) = "A" Then
                    sqlStr = "Select * From TAP_LeaveForm Where PersonID=" & DtView.Item(0).Item("PersonID") & " and (Leave_DateS<= '" & ConvertDate(m_date) & "' and Leave_DateE >='" & ConvertDate(m_date) & "') and  Leave_type=1 and StatusDel=0 and Approve<>'N'  "
                    dbObject.GetDataset(objDs, sqlStr, "ckleave", False)

                    If objDs.Tables("ckleave").Rows.Count > 0 Then
                        nErr += 1
                        err.AppendLine("ERROR Line : " & I & "," & line & " ,-- มีข้อมูลซ้ำ")
                        Continue For
                    End If
                    cInsert = 1
                    Daystartend(0) = 1
                    TimeStartEnd(1) = "00:00"
                    TimeStartEnd(2) = "00:00"
                    Daystartend(1) = "00:00"
                End If
                ' Kinds F and S insert Leave_type 3 and 4 with Leave_DateTotal 0, and their check
                ' matches only a form starting on the same date. Any other letter skips all three
                ' checks and leaves cInsert at 0 with the day and time slots unset, unless the
                ' code is 7100.
                If tmpData(5) = "F" Then
                    sqlStr = "Select * From TAP_LeaveForm Where PersonID=" & DtView.Item(0).Item("PersonID") & " and  Leave_DateS = '" & ConvertDate(m_date) & "'  and   Leave_type=3 and StatusDel=0 and Approve<>'N'"
                    dbObject.GetDataset(objDs, sqlStr, "ckleave", False)

                    If objDs.Tables("ckleave").Rows.Count > 0 Then
                        nErr += 1
                        err.AppendLine("ERROR Line : " & I & "," & line & " ,-- มีข้อมูลซ้ำ")
                        Continue For
                    End If
                    cInsert = 3
                    Daystartend(0) = 0
                    TimeStartEnd(1) = "00:00"
                    TimeStartEnd(2) = "00:00"
                    Daystartend(1) = "00:00"
                End If
                If tmpData(5) = "S" Then
                    sqlStr = "Select * From TAP_LeaveForm Where PersonID=" & DtView.Item(0).Item("PersonID") & " and  Leave_DateS = '" & ConvertDate(m_date) & "'  and     Leave_type=4 and StatusDel=0 and Approve<>'N'"
                    dbObject.GetDataset(objDs, sqlStr, "ckleave", False)

                    If objDs.Tables("ckleave").Rows.Count > 0 Then
                        nErr += 1
                        err.AppendLine("ERROR Line : " & I & "," & line & " ,-- มีข้อมูลซ้ำ")
                        Continue For
                    End If
                    cInsert = 4
                    Daystartend(0) = 0
                    TimeStartEnd(1) = "00:00"
                    TimeStartEnd(2) = "00:00"
                    Daystartend(1) = "00:00"
                End If

                ' Code 7100 replaces the map's flag. It sums Leave_DateTotal of the person's forms
                ' with this ID_Leave whose end date falls on or after the date minus 90 days, and
                ' Type_Money is True only from 45 days up, so 44 gives False and 45 gives True. It
                ' also forces Leave_type 1 with one day, overriding F or S after that letter's
                ' duplicate check has already run.
                If tmpData(6) = "7100" Then
                    CheckPerson = False
                    sqlStr = "Select sum(Leave_DateTotal) as c From TAP_LeaveForm Where id_leave=" & IdLeave & " and PersonID=" & DtView.Item(0).Item("PersonID") & " and  Leave_DateE >= '" & ConvertDate(m_date.AddDays(-90)) & "' and StatusDel=0 and Approve<>'N'"
                    SumLeave = connAdo.ExecuteScalar(sqlStr, Nothing)
                    If Val(SumLeave) >= 45 Then
                        CheckPerson = True
                    Else
                        CheckPerson = False
                    End If

                    cInsert = 1
                    Daystartend(0) = 1
                    TimeStartEnd(1) = "00:00"
                    TimeStartEnd(2) = "00:00"
                    Daystartend(1) = "00:00"
                End If

                ' Start and end dates are both m_date. @p6 binds Leave_DateTotal from
                ' Daystartend(0) and @p9 binds Leave_TimeTotal from Daystartend(1). @p11 stores
                ' the raw line, after "TAS2 - ", in Leave_Memo.
                connAdo1.sqlParameter_Value("@p1", "NM", DtView.Item(0).Item("PersonID"))
                connAdo1.sqlParameter_Value("@p2", "NM", IdLeave)
                connAdo1.sqlParameter_Value("@p3", "I", cInsert)
                connAdo1.sqlParameter_Value("@p4", "D", m_date)
                connAdo1.sqlParameter_Value("@p5", "D", m_date)
                connAdo1.sqlParameter_Value("@p6", "I", Val(Daystartend(0)))
                connAdo1.sqlParameter_Value("@p7", "NV", TimeStartEnd(1))
                connAdo1.sqlParameter_Value("@p8", "NV", TimeStartEnd(2))
                connAdo1.sqlParameter_Value("@p9", "NV", Daystartend(1))
                connAdo1.sqlParameter_Value("@p10", "B", CheckPerson)
                connAdo1.sqlParameter_Value("@p11", "NV", "TAS2 - " & line)
                connAdo1.ExecuteNonQuery()

                ' J counts only completed inserts. A failing insert falls into the Catch and is
                ' counted in nErr instead.
                J = J + 1


            Catch ex As Exception
                nErr += 1
                err.AppendLine("ERROR Line : " & I & "," & line & " ,--" & ex.Message)
                Continue For
            End Try
        Next
        connAdo1.Close()
        err.AppendLine("===================")
        ' The total excludes blank lines. For example, 120 lines with 5 blank, 100 inserted and 15
        ' rejected read 115, 100 and 15.
        err.AppendLine(String.Format("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2} ", I - YearMin, J, nErr))
        XtraProgressBar1.BarValue = 100

        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False

        ' The report is written with Encoding.Default. Because the message box above is modal,
        ' Notepad opens only after it is dismissed.
        System.IO.File.WriteAllText(tmpFile, err.ToString, Encoding.Default)
        System.Diagnostics.Process.Start("notepad.exe", tmpFile)
    End Sub

End Class
