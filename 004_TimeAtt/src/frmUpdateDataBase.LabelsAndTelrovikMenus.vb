' Seeds the label, menu-permission and report-permission tables by inserting only the rows whose
' key is not already present. InsertLabel works from the shared code_ array, while the two
' Telrovik routines take one entry per call. Each routine follows the same pattern: query by key
' into a DataSet table named TAP_Label, and if no row came back, run one INSERT in its own
' transaction through the shared cExecute object, rolling back if it throws. Button5_Click reads a
' CSV and writes one generated visibility line per record to the debug output.
Imports TimeAtt.ModulClass
Imports TimeAtt.ModulProgram
Imports TimeAtt.ModulScript
Imports TimeAtt.ModulTime
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Text
Imports System.IO
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

#Region "Dim Val"
#End Region


    ''' <summary>
    ''' Processes code_(1) through code_(y). Each entry is split on commas into form name, numeric
    ''' code, Thai text and English text; for example "frmA,5,X,Y" checks Frm_='frmA' and Code_=5.
    ''' </summary>
    Sub InsertLabel(ByVal y As Integer)

        Dim MyD As Mydata
        Dim ds As New DataSet
        MyD = New Mydata(adoConn, "", "")
        Dim i As Integer

        For i = 1 To y
            Dim st As String() = Split(code_(i), ",")

            ' Clears the rows left by the previous iteration. The empty catch absorbs the first
            ' pass, when the DataSet has no TAP_Label table yet.
            Try
                ds.Tables("TAP_Label").Clear()

            Catch ex As Exception

            End Try

            ' st(1) is concatenated without quotes, so it must be numeric or the query fails.
            sqlStr = "SELECT TAP_Label.*  FROM  TAP_Label WHERE  Frm_ = '" & st(0).Replace("'", "''") & "'  and  Code_ =" & st(1) & ""
            MyD.GetDataset(ds, sqlStr, "TAP_Label", False)
            ' Inserts only when the key is absent, so running it again does not duplicate rows.
            If ds.Tables("TAP_Label").Rows.Count <= 0 Then
                Try
                    cExecute = New connExecute("")
                    ' One transaction per row, so a failed insert rolls back only that row and the
                    ' loop moves on.
                    cExecute.BeginTransaction()
                    cmdsqlStr = " INSERT INTO TAP_Label(  Frm_,Code_,Text_Thai,Text_Eng) VALUES( '" & st(0).Replace("'", "''") & "' ," & st(1) & ",'" & st(2).Replace("'", "''") & "','" & st(3).Replace("'", "''") & "')"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    ' The rollback uses the cExecute created for this row; the exception is not
                    ' rethrown.
                    cExecute.Rollback()
                End Try
            End If
        Next i
    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim ds As New DataSet
        Dim MyD As New Mydata(adoConn, "", "")
        Dim rmdr As DataRow


        ' T.txt is created or truncated on every click and then closed in the Finally block.
        Dim fs As New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\T.txt", FileMode.Create, FileAccess.Write, FileShare.Read)

        Dim s As New System.IO.StreamWriter(fs)
        Dim stl As System.IO.StreamReader = Nothing

        Try
            ' Reads C:\r.csv using the system default ANSI encoding.
            Dim fio As New System.IO.FileStream("C:\r.csv", FileMode.Open, FileAccess.Read)
            stl = New System.IO.StreamReader(fio, System.Text.Encoding.Default)
            Dim j As Integer
            j = 101

            ' Every line needs at least two comma fields: field 0 completes the button name and
            ' field 1 becomes the menu code passed to Ck_MENU_VADE.
            While stl.Peek > -1
                Dim code_() As String = Split(stl.ReadLine, ",")
                Debug.WriteLine("CommandBarButtonItem" & code_(0) & ".Visible = LoginTime.Ck_MENU_VADE(""" & code_(1) & """, ""V"") ")

                j = j + 1
            End While
        Finally
            If stl IsNot Nothing Then stl.Close()
            s.Close()
        End Try
    End Sub


    '-----สิทธิ์เมนู---
    Private Sub InsertMenu_Telrovik(ByVal Menu_Prog As String, ByVal Menu_Code As String, ByVal Menu_NameT As String, ByVal Menu_NameE As String, ByVal Ord As Double)
        Dim MyD As Mydata
        Dim ds As New DataSet

        MyD = New Mydata(adoConn, "", "")
        ' Apostrophes are removed from the names, not doubled, because the names go into the
        ' INSERT unescaped, unlike Menu_Prog and Menu_Code.
        Menu_NameT = Menu_NameT.Replace("'", "").Trim
        Menu_NameE = Menu_NameE.Replace("'", "").Trim

        Try
            ds.Tables("TAP_Label").Clear()

        Catch ex As Exception

        End Try

        sqlStr = "SELECT  * From ADM_Menu_Telrovik Where Menu_Prog='" & Menu_Prog.Replace("'", "''") & "' and Menu_Code='" & Menu_Code.Replace("'", "''") & "'"

        ' Reuses the TAP_Label table name only as a DataSet slot; the rows come from
        ' ADM_Menu_Telrovik.
        MyD.GetDataset(ds, sqlStr, "TAP_Label", False)
        If ds.Tables("TAP_Label").Rows.Count <= 0 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' FormName is always stored as an empty string.
                cmdsqlStr = "insert into [ADM_Menu_Telrovik]([Menu_Prog],[Menu_Code],[Menu_NameT],[Menu_NameE],[FormName],[Ord])   values('" & Menu_Prog.Replace("'", "''") & "','" & Menu_Code.Replace("'", "''") & "','" & Menu_NameT & "','" & Menu_NameE & "','',"
                ' Ord is turned into text by concatenation, so a fractional value such as 1.5 goes
                ' into the SQL as its string form.
                cmdsqlStr = cmdsqlStr & "" & Ord & ")"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Same skip-if-present rule as InsertMenu_Telrovik, against ADM_Report_Telrovik.
    ''' </summary>
    Private Sub InsertReport_Telrovik(ByVal Menu_Prog As String, ByVal Menu_Code As String, ByVal Menu_NameT As String, ByVal Menu_NameE As String, ByVal Ord As Double)
        Dim MyD As Mydata
        Dim ds As New DataSet

        MyD = New Mydata(adoConn, "", "")
        Menu_NameT = Menu_NameT.Replace("'", "").Trim
        Menu_NameE = Menu_NameE.Replace("'", "").Trim

        Try
            ds.Tables("TAP_Label").Clear()

        Catch ex As Exception

        End Try

        ' Matches on Report_Prog and Report_Code, which are filled from the Menu_Prog and
        ' Menu_Code parameters.
        sqlStr = "SELECT * From ADM_Report_Telrovik Where Report_Prog='" & Menu_Prog.Replace("'", "''") & "' and Report_Code='" & Menu_Code.Replace("'", "''") & "'"

        MyD.GetDataset(ds, sqlStr, "TAP_Label", False)
        If ds.Tables("TAP_Label").Rows.Count <= 0 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "insert into [ADM_Report_Telrovik]([Report_Prog],[Report_Code],[Report_NameT],[Report_NameE],[FormName],[Ord])     values('" & Menu_Prog.Replace("'", "''") & "','" & Menu_Code.Replace("'", "''") & "','" & Menu_NameT & "','" & Menu_NameE & "','',"
                cmdsqlStr = cmdsqlStr & "" & Ord & ")"


                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
