' Converts selected pay and food columns of tam_timeday from int to float. On load it reads the
' row count and those columns' types from the system catalogs into dtSchema, shows them, and
' enables Button1 only when some column is still int. Button1 starts BackgroundCalculator, whose
' DoWork adds a float _tmp column per int column, copies values across in id batches, drops the
' originals and renames the temps back. Status text reaches the UI through updateStatus, and
' progress through ProgressChanged. RunWorkerCompleted closes the shared connection and writes the
' collected Log to a timestamped file, Button2 requests cancellation, and Button3 opens the log
' folder.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Public Class frmConvertDatatype

    ''' <summary>
    ''' One connection is shared by the load queries, the worker and the completion handler, which
    ''' closes it if it is still open.
    ''' </summary>
    Dim Con As SqlConnection
    Dim Count As Integer
    ''' <summary>
    ''' Created fresh by each Button1_Click before the worker starts, because updateStatus and
    ''' RunWorkerCompleted append to it.
    ''' </summary>
    Dim Log As System.Text.StringBuilder
    ''' <summary>
    ''' Filled once on load. DoWork reads it to decide which columns to convert.
    ''' </summary>
    Dim dtSchema As New DataTable
    ''' <summary>
    ''' Row cursor reused by the For Each loops in the load handler and in DoWork.
    ''' </summary>
    Dim dr As DataRow

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Con = New SqlConnection(sqlcon)
        Dim sqlstr As String
        Dim da As SqlDataAdapter
        Dim dt As DataTable

        ' Row count read from sysindexes (indid < 2 means heap or clustered index). It is shown
        ' in the remark text below.
        sqlstr = "select i.rows from sysindexes i where I.indid < 2 and i.id=OBJECT_ID('tam_timeday')"
        da = New SqlDataAdapter(sqlstr, Con)
        dt = New DataTable

        da.Fill(dt)
        ' If OBJECT_ID finds no such table, the query returns no rows and Rows(0) throws.
        Count = dt.Rows(0)(0)

        Dim m_remark As String = "จำนวนข้อมูลของ TAM_TimeDay (record) : " & Count.ToString("#,##0") & vbNewLine

        sqlstr = "SELECT OBJECT_NAME(c.id) AS table_name, c.name, t.name AS data_type, c.isnullable, com.text AS default_text, c.length, c.prec AS numeric_precision, " & vbNewLine & _
        "c.scale AS numeric_scale, c.colorder" & vbNewLine & _
        "FROM syscolumns AS c LEFT OUTER JOIN" & vbNewLine & _
        "systypes AS t ON  c.xtype = t.xtype LEFT OUTER JOIN" & vbNewLine & _
        "syscomments AS com ON com.id = c.cdefault" & vbNewLine & _
        "WHERE (OBJECT_NAME(c.id) = 'tam_timeday')" & vbNewLine & _
        "and ( c.name='day_food' or c.name='day_wages' or c.name='day_foodot' or c.name='day_wagesot' or c.name='day_food_overot' or c.name='day_wages_overot') "

        da = New SqlDataAdapter(sqlstr, Con)
        da.Fill(dtSchema)

        Button1.Enabled = False
        For Each dr In dtSchema.Rows
            m_remark &= dr("name") & " : " & dr("data_type")
            ' Appending "" turns a DBNull type name from the outer join into an empty string, so
            ' the comparison cannot throw.
            If dr("data_type") & "" = "int" Then
                Button1.Enabled = True
                m_remark &= If(dr("data_type") & "" = "int", ">>>>>>>>>>>>>>แปลงเป็น float ", "")
            End If
            m_remark &= vbNewLine
        Next
        txtRemark.Text = m_remark
        txtRemark.Enabled = False

        ListBox1.Items.Clear()
        ' Cancel stays disabled until a run starts.
        Button2.Enabled = False
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Log = New System.Text.StringBuilder
        Try
            ' The run stops here before the worker starts if the folder cannot be created.
            If Not System.IO.Directory.Exists("LogFile") Then System.IO.Directory.CreateDirectory("LogFile")
        Catch ex As Exception
            updateStatus("ไม่สามารถสร้าง Directory ได้" & ex.Message)
            MsgBox("ไม่สามารถสร้าง Directory ได้" & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        ListBox1.Items.Clear()
        ProgressBar1.Value = 0
        Button1.Enabled = False
        Button2.Enabled = True

        updateStatus("Start...")
        BackgroundCalculator.RunWorkerAsync()

        Return
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' CancelAsync only sets CancellationPending, and DoWork checks it once before each batch.
        If BackgroundCalculator.IsBusy Then
            updateStatus("Cancelling...")
            BackgroundCalculator.CancelAsync()
        End If
    End Sub

    Private Delegate Sub ShowError(s As String)
    ''' <summary>
    ''' Called from the worker thread. Invoke marshals the call synchronously to the UI thread, so
    ''' the ListBox and Log are only touched there.
    ''' </summary>
    Private Sub updateStatus(xStr As String)
        If InvokeRequired Then
            Invoke(New ShowError(AddressOf updateStatus), xStr)
        Else
            ListBox1.Items.Add(Now.ToString("M/d/yy") & " " & Now.ToShortTimeString & "," & xStr)
            Log.AppendLine(xStr)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends. A failed batch sets e.Cancel and so lands in the
    ''' Cancelled branch, while the rethrown rename error arrives as e.Error.
    ''' </summary>
    Private Sub BackgroundCalculator_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundCalculator.RunWorkerCompleted
        If e.Cancelled Then
            updateStatus("Cancelled.")
        ElseIf Not e.Error Is Nothing Then
            updateStatus("Error : " & e.Error.Message)
        Else
            updateStatus("Complete...")
            ProgressBar1.Value = 100
        End If

        ' DoWork's cancel and error paths return without closing the connection.
        If Con.State <> ConnectionState.Closed Then Con.Close()
        Button1.Enabled = True
        Button2.Enabled = False

        Try
            Log.AppendLine(System.DateTime.Now.ToString("g") & " : สิ้นสุดการโอนข้อมูล ------------")
            Dim file As String = Now().ToString("yyyyMMdd_HHmmss") & ".txt"
            file = System.IO.Path.Combine("LogFile", file)
            file = System.IO.Path.Combine(Application.StartupPath, file)
            ' False overwrites any file of the same name instead of appending to it.
            My.Computer.FileSystem.WriteAllText(file, Log.ToString, False)
            updateStatus("ดู LogFile ได้ที่ " & file)
            If e.Cancelled OrElse e.Error IsNot Nothing Then
                MsgBox("ดู LogFile ได้ที่ " & file, MsgBoxStyle.Exclamation)
            Else
                MsgBox("แปลง Type สำเร็จ ดู LogFile ได้ที่ " & file, MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            updateStatus("ไม่สามารถสร้าง LogFile ได้ " & ex.Message)
            MsgBox("ไม่สามารถสร้าง LogFile ได้ " & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub BackgroundCalculator_ProgressChanged(sender As System.Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundCalculator.ProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundCalculator_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundCalculator.DoWork
        Dim i As Integer = e.Argument
        Dim worker As Object = CType(sender, System.ComponentModel.BackgroundWorker)

        ' Three scripts are built side by side, one piece per int column. For day_food and
        ' day_wages the update becomes "update tam_timeday set
        ' day_food_tmp=day_food,day_wages_tmp=day_wages".
        Dim cmdAlter As Object = "" : Dim cmdDrop As String = "" : Dim cmdRename As String = ""
        Dim cmd As New SqlCommand("", Con)

        For Each dr In dtSchema.Rows
            If dr("data_type") & "" = "int" Then
                Try
                    If Con.State = ConnectionState.Closed Then Con.Open()
                    If cmdAlter <> "" Then
                        cmdAlter &= "," & dr("name") & "_tmp=" & dr("name")
                    Else
                        cmdAlter &= "update tam_timeday set "
                        cmdAlter &= dr("name") & "_tmp=" & dr("name")
                    End If

                    cmdDrop &= "alter table tam_timeday DROP COLUMN " & dr("name") & ";" & vbNewLine
                    cmdRename &= "EXEC sp_rename '[tam_timeday]." & dr("name") & "_tmp', '" & dr("name") & "', 'COLUMN';" & vbNewLine

                    ' If the ADD fails, the error is logged and the loop goes on, but this
                    ' column's SET, DROP and RENAME pieces are already in the scripts.
                    cmd.CommandText = "ALTER TABLE tam_timeday ADD " & dr("name") & "_tmp float NULL"
                    updateStatus("สร้าง field : " & cmd.CommandText)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                    updateStatus("ไม่สามารถ add field temp ได้ : " & cmd.CommandText & vbNewLine & vbTab & ex.Message)
                End Try
            End If
        Next

        updateStatus("กำลังโอนข้อมูล กรุณารอสักหลายครู่..........." & cmdDrop)

        If Con.State = ConnectionState.Closed Then Con.Open()
        ' isnull makes an empty table give 0, so the batch loop "1 To 0" runs no times.
        cmd.CommandText = "select isnull(max(id_timeday),0) from tam_timeday"
        Dim maxId As Integer = CInt(cmd.ExecuteScalar())

        ' Batches cover id_timeday from i2 to i2+1000 inclusive. For example, a highest id of 2500 gives
        ' batches 1–1001, 1001–2001 and 2001–3001. Neighbouring batches share one id, which just
        ' copies the same value twice.
        For i2 As Integer = 1 To maxId Step 1000
            ' Returning here skips DROP and RENAME, so the int columns stay and the added _tmp
            ' columns remain.
            If worker.CancellationPending = True Then
                e.Cancel = True
                Return
            Else
                Try
                    If Con.State = ConnectionState.Closed Then Con.Open()
                    cmd.CommandText = cmdAlter & " where id_timeday between " & i2 & " and " & (i2 + 1000)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    updateStatus("Error : " & cmd.CommandText & vbNewLine & vbTab & ex.StackTrace)
                    ' Setting Cancel makes the completion handler report this failure as a
                    ' cancellation.
                    e.Cancel = True
                    Return
                End Try

                ' Example: maxId = 2500 and i2 = 1001 gives 40. The cap of 100 covers the last
                ' batch passing maxId.
                Dim pct As Integer = CInt((i2 * 100) / maxId)
                worker.ReportProgress(If(pct > 100, 100, pct))
            End If
        Next i2

        ' The drop and rename stages report fixed percentages.
        worker.ReportProgress(92)
        'Drop column
        Try
            ' All DROP statements run together as one batch.
            cmd.CommandText = cmdDrop
            updateStatus("Drop column : " & cmdDrop)
            ' A drop failure is only logged, and the rename step still runs.
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            updateStatus("ไม่สามารถ Drop column ได้ : " & cmd.CommandText & vbNewLine & vbTab & ex.Message)
        End Try

        worker.ReportProgress(96)
        'Rename Column 
        Try
            cmd.CommandText = cmdRename
            updateStatus("Rename column : " & cmdRename)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            updateStatus("ไม่สามารถ Rename column ได้ : " & cmd.CommandText & vbNewLine & vbTab & ex.Message)
            ' Rethrowing ends DoWork with this exception, which RunWorkerCompleted receives as
            ' e.Error.
            Throw
        End Try

        worker.ReportProgress(100)

        Con.Close()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Opens the log folder under the startup path in the system shell.
        Process.Start(System.IO.Path.Combine(Application.StartupPath, "LogFile"))
    End Sub
End Class
