' Scans each person's daily time records for runs of consecutive worked days and lists the people
' whose runs reach a threshold. The threshold lives in TextBox1. LoadDataDornevo restores it from
' a text file when the form loads, and Saveday writes it back after each scan. Button1 asks for
' confirmation and calls Process_, which fills ds_Table with the PNT_Person list, a per-person ck
' table of day rows and the result table CkDay, then binds CkDay to gexTime. Button3 hands a copy
' of CkDay and the grid to frmExportProcess, so it only has data after a scan has run.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports TimeAtt.M_Num
Imports TimeAtt.M_Declared.Welfare
Imports TimeAtt.M_Declared.Payroll
Public Class frmExportAgility
    Inherits System.Windows.Forms.Form


    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
#Region " Code for Initializing Form "
    Dim LoadTableMaster As New ConnLoadTableMaster
#End Region

    ''' <summary>
    ''' ds_Table is shared by Process_, the grid binding and Button3, and holds the PNT_Person, ck
    ''' and CkDay tables.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds As New DataSet
#Region " Windows Form Designer generated code "


    Private ds_DataLoad As New DataSet
    Private da_DataLoad As New Mydata(adoConn, "", "")
    Dim CkAED As String

    Private GNode As System.Windows.Forms.TreeNode
    Public tmpID As String
    Private GroupBy As String
    Dim dr As DataRow
    Dim ck_Loaddata As Integer
    Dim ck_loadFirst As Boolean
    Private LabelTime(40) As String
    Private InComeAutoTime(0 To 40) As String
    Private i As Integer
    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False
    Private PgBar(2) As Long

#End Region

    ''' <summary>
    ''' The threshold is read from file before any scan can run. The CM1 to CM3 captions come from
    ''' the LoginTime labels so they match the Cmb1NameT to Cmb3NameT values that Process_ copies
    ''' into CkDay.
    ''' </summary>
    Private Sub frmPayroll_process_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadLang()

        Call SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
        ccb2.Value = Now
        ccb1.Value = Now
        LoadDataDornevo()

        gexTime.Tables(0).Columns("CM1").Caption = M_Declared.LoginTime.L_Cmb1
        gexTime.Tables(0).Columns("CM2").Caption = M_Declared.LoginTime.L_Cmb2
        gexTime.Tables(0).Columns("CM3").Caption = M_Declared.LoginTime.L_Cmb3

    End Sub

#Region "ToolBar"
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick

        ' Only tags 6 to 9 move through ds_Navigation, and tag 13 closes the form; every other tag
        ' does nothing.
        Select Case e.Button.Tag

            Case 1
            Case 2

            Case 3

            Case 4
            Case 5


            Case 6
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
            Case 7
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
            Case 8
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
            Case 9
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
            Case 10

            Case 11

            Case 12

            Case 13
                Me.Close()
        End Select
    End Sub
#End Region
    Private Sub frmBeforeProcess_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FMain.Text = TMsg.ระบบเวลา
    End Sub
    Public Sub Process_()
        Dim drE, dr As DataRow
        Dim m As String
        Dim L_Num As Integer
        Try
            ' On the first call the table does not exist yet, so the exception is swallowed; on
            ' later calls the old person list is emptied before reloading.
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception
        End Try
        sqlStr = M_Declared.LoginTime.sqlPersonName + M_Declared.LoginTime.sqlForm + M_Declared.LoginTime.L_Wh + "   Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)

        Dim PgbarR() As Long = New Long(2) {}
        ckTE()
        PgbarR(0) = 0
        PgbarR(1) = 0
        PgbarR(2) = 0
        XtraProgressBar1.BarValue = 0

        PgbarR(0) = ds_Table.Tables("PNT_Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        Dim drN As DataRow
        Dim dTable As DataTable

        ' Adding CkDay fails on every call after the first because the name is already taken; the
        ' Catch swallows that, and the Clear below empties the previous results.
        Try
            dTable = New DataTable()
            dTable.TableName = "CkDay"
            dTable.Columns.Add(New DataColumn("PersonCode", GetType(System.String)))
            dTable.Columns.Add(New DataColumn("T1", GetType(System.String)))
            dTable.Columns.Add(New DataColumn("T2", GetType(System.String)))
            dTable.Columns.Add(New DataColumn("T3", GetType(System.String)))
            dTable.Columns.Add(New DataColumn("CM1", GetType(System.String)))
            dTable.Columns.Add(New DataColumn("CM2", GetType(System.String)))
            dTable.Columns.Add(New DataColumn("CM3", GetType(System.String)))
            dTable.Columns.Add(New DataColumn("PositionNameT", GetType(System.String)))

            ds_Table.Tables.Add(dTable)
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("CkDay").Clear()
        Catch ex As Exception
        End Try

        ' L_Num widens the window by threshold minus one days on each side, so a run crossing
        ' either end of ccb1 to ccb2 can still reach the threshold. Example: threshold 3, ccb1 on
        ' the 10th and ccb2 on the 12th give L_Num 2 and a query from the 8th to the 14th.
        L_Num = Val(TextBox1.Text & "") - 1
        For Each drE In ds_Table.Tables("PNT_Person").Rows
            m = ""
            PgbarR(1) = PgbarR(1) + 1
            ' Sets the percentage of persons processed so far; with 4 persons, the second sets 50.
            ' Updates stop once BarValue reaches BarMax.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((PgbarR(1) / PgbarR(0)) * 100)
                XtraProgressBar1.TextBegin = drE("NName") & "..."
                XtraProgressBar1.BarPerformStep(False)

            End If
            Try
                ds_Table.Tables("ck").Clear()
            Catch ex As Exception
            End Try

            sqlStr = "SELECT WorkDay, TimeIN,TimeOut  From TAM_TimeDay" & " Where Personid=" & drE("Personid") _
                     & " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate((ccb1.Value.AddDays(-1 * (L_Num))).Date) & "' and '" & M_Num.ConvertDate((ccb2.Value.AddDays(L_Num)).Date) & "')  " & " Order by TAM_TimeDay.WorkDay asc"
            da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
            Dim Conck As Integer = 0
            Dim StrD As String = ""
            ' Rows arrive in ascending WorkDay order. A row with TimeIN or TimeOut filled extends
            ' the current run and adds its day of month to StrD, while a row with both empty ends
            ' the run. A date with no row at all does not end it.
            For Each dr In ds_Table.Tables("ck").Rows
                If (dr("TimeIN") & "" <> Nothing) Or (dr("TimeOut") & "" <> Nothing) Then
                    Conck = Conck + 1
                    If StrD = "" Then
                        StrD = StrD & Microsoft.VisualBasic.Day(dr("WorkDay"))
                    Else
                        StrD = StrD & "," & Microsoft.VisualBasic.Day(dr("WorkDay"))
                    End If

                    ' Reaching the last day of the widened window closes the run. Example with
                    ' threshold 3: days 8, 9 and 10 worked, 11 empty, and 12 to 14 worked give m =
                    ' "[8,9,10 = 3] , [12,13,14 = 3] ".
                    If CDate(dr("WorkDay")).Date = CDate((ccb2.Value.AddDays(L_Num)).Date) Then
                        If Conck >= Val(TextBox1.Text & "") Then
                            If m = "" Then
                                m = m & "[" & StrD & " = " & Conck & "] "
                            Else
                                m = m & ", [" & StrD & " = " & Conck & "] "
                            End If
                        End If
                        Conck = 0
                        StrD = ""
                    End If
                Else
                    ' A run shorter than the threshold is dropped and leaves no trace in m.
                    If Conck >= Val(TextBox1.Text & "") Then
                        If m = "" Then
                            m = m & "[" & StrD & " = " & Conck & "] "
                        Else
                            m = m & ", [" & StrD & " = " & Conck & "] "
                        End If
                    End If
                    Conck = 0
                    StrD = ""
                End If
            Next
            ' Flushes a run that is still open when the last window date has no row, since the
            ' loop then never reaches the close at the window end.
            If StrD <> "" Then
                If Conck >= Val(TextBox1.Text & "") Then
                    If m = "" Then
                        m = m & "[" & StrD & " = " & Conck & "] "
                    Else
                        m = m & ", [" & StrD & " = " & Conck & "] "
                    End If
                End If
                Conck = 0
                StrD = ""
            End If
            ' Only persons with at least one qualifying run get a CkDay row. T2 shows the
            ' requested range, not the widened one.
            If m <> "" Then
                drN = ds_Table.Tables("CkDay").NewRow
                drN("PersonCode") = drE("PersonCode") & ""
                drN("CM1") = drE("Cmb1NameT") & ""
                drN("CM2") = drE("Cmb2NameT") & ""
                drN("CM3") = drE("Cmb3NameT") & ""
                drN("PositionNameT") = drE("PositionNameT") & ""
                drN("T1") = drE("NName") & ""
                drN("T2") = Format(ccb1.Value, "dd/MMM/yyyy") & " - " & Format(ccb2.Value, "dd/MMM/yyyy")
                drN("T3") = m
                ds_Table.Tables("CkDay").Rows.Add(drN)
            End If
            ' DoEvents lets the progress bar repaint and keeps the form responsive between the
            ' per-person queries.
            Application.DoEvents()
        Next

        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False

        gexTime.SetDataBinding(ds_Table, "CkDay")

        ' This saves the threshold so LoadDataDornevo restores it on the next load.
        Saveday()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        If MessageBox.Show("คุณต้องการที่จะทำการตรวจสอบข้อมูลการทำงานติดต่อกันใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Disabling Button1 stops a second Process_ from starting through DoEvents, and the
        ' Finally re-enables it even when the scan throws.
        Button1.Enabled = False
        Try
            Process_()
        Finally
            Button1.Enabled = True
        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim frm As New frmExportProcess
        Try
            ' If no scan has run, CkDay is Nothing, Copy throws, and the Catch means the export
            ' dialog never opens. Passing a copy gives the export form its own table rather than
            ' the one bound to gexTime.
            frm.ds_.Tables.Add(ds_Table.Tables("CkDay").Copy)
            frm.gdxExport = gexTime
            frm.Old_DaTA_ = "Export Excel"
            frm.New_DaTA_ = Me.Name
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replaces day.txt under TmpFileTime in the startup folder with a single line holding
    ''' TextBox1's text. A failed delete is ignored, but the stream is opened outside any Try, so a
    ''' missing folder raises an error back through Process_.
    ''' </summary>
    Public Sub Saveday()
        Try
            If System.IO.File.Exists(Application.StartupPath & "\TmpFileTime\day.txt") Then
                System.IO.File.Delete(Application.StartupPath & "\TmpFileTime\day.txt")
            End If
        Catch ex As Exception
        End Try

        Dim Filecknak As New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\day.txt", System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read)
        Dim sTeacherDornevo As New System.IO.StreamWriter(Filecknak)
        sTeacherDornevo.WriteLine(TextBox1.Text & "")

        sTeacherDornevo.Close()
        Filecknak.Close()
    End Sub
    ''' <summary>
    ''' Reads the first line of day.txt into TextBox1. If the file or folder is missing, the outer
    ''' Catch leaves the box with its designer value; an empty file yields an empty box, which Val
    ''' later reads as 0.
    ''' </summary>
    Public Sub LoadDataDornevo()
        Try
            Dim Filecknak As New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\day.txt", System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim cknak As New System.IO.StreamReader(Filecknak)
            Try
                TextBox1.Text = cknak.ReadLine & ""
            Catch ex As Exception
            End Try
            cknak.Close()
            Filecknak.Close()
        Catch ex As Exception
        End Try
    End Sub


End Class
