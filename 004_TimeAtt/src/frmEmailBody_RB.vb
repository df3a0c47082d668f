' Edits four notice templates (In, Out, Late, Absence), each stored as a subject plus an HTML body
' in one table row. On load, LoadEmailText fills the eight text boxes from that row, and Button1
' writes all eight back in a single update. Each template has a reset button that rebuilds its
' subject and body from built-in HTML. Each also has a preview button that puts a sample table in
' place of the {พนักงาน} placeholder, writes the result to a temp .html file and opens it through
' the shell. Every temp path goes into previewFiles and is deleted when the form closes.
#Region "Option"
Option Explicit On
#End Region

Imports System.IO
Imports System.Text
Imports System.Collections.Generic

Public Class frmEmailBody_RB
    ''' <summary>
    ''' One helper instance serves both the load query and the save update; Button1 sets its sqlStr
    ''' and parameters afresh on every click before executing.
    ''' </summary>
    Dim exe As New connExecute("")

    ''' <summary>
    ''' Holds every path handed out by NewPreviewPath, both the reserved .tmp file and its .html
    ''' twin, until FormClosed deletes them.
    ''' </summary>
    Private previewFiles As New List(Of String)

    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each time the form opens, stored values replace whatever text the designer put in the boxes.
    ''' </summary>
    Private Sub frmEmailBody_RB_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LoadEmailText()
    End Sub

    Private Sub frmEmailBody_RB_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' A failed delete is swallowed so that the remaining paths are still tried; File.Delete
        ' does not throw for an .html path whose write never happened.
        For Each f In previewFiles
            Try
                File.Delete(f)
            Catch ex As Exception
            End Try
        Next
        previewFiles.Clear()
    End Sub

    Private Function NewPreviewPath() As String
        ' GetTempFileName creates an empty file with a unique name on disk, so that name is
        ' recorded for deletion even though nothing is written to it.
        Dim t = System.IO.Path.GetTempFileName
        previewFiles.Add(t)
        ' ChangeExtension only swaps the suffix, e.g. ...\tmp1A2B.tmp becomes ...\tmp1A2B.html;
        ' the .html file is not created here, and its extension is what lets Process.Start open it
        ' as a web page.
        t = System.IO.Path.ChangeExtension(t, ".html")
        previewFiles.Add(t)
        Return t
    End Function

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' With no WHERE clause, every row receives the same eight values, while LoadEmailText
        ' reads back only row 0.
        exe.sqlStr = "update [dbo].[TAM_Email_BrireRo] set [Subject] =?,[Body] =?,[SubjectOut] =?,[BodyOut] =?,[SubjectLate] =?,[BodyLate] =?,[SubjectAbsence] =?,[BodyAbsence] =?"
        exe.cmdConnection()
        ' The values are added in the same order as the ? markers in the SET list (Subject, Body,
        ' SubjectOut, BodyOut, SubjectLate, BodyLate, SubjectAbsence, BodyAbsence); keep the two
        ' aligned when adding a column.
        exe.sqlParameter_Value("@p1", "NV", txtSubjectIn.Text)
        exe.sqlParameter_Value("@p2", "NV", txtIn.Text)
        exe.sqlParameter_Value("@p3", "NV", txtSubjectOut.Text)
        exe.sqlParameter_Value("@p4", "NV", txtOut.Text)

        exe.sqlParameter_Value("@p5", "NV", txtSubjectLate.Text)
        exe.sqlParameter_Value("@p6", "NV", txtLate.Text)
        exe.sqlParameter_Value("@p7", "NV", txtSubjectAbsence.Text)
        exe.sqlParameter_Value("@p8", "NV", txtAbsence.Text)
        exe.ExecuteNonQuery()
        ' Reached only when ExecuteNonQuery returns without throwing.
        MsgBox("บันทึกสำเร็จ")
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Closing raises FormClosed, which removes the preview files.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the boxes from the first row only. A null or empty column leaves that box's current
    ''' text as it is, and an empty table leaves all eight untouched.
    ''' </summary>
    Sub LoadEmailText()
        ' Starts as Nothing, so a failed query reaches the guard below with no table rather than
        ' an unassigned one.
        Dim dt As DataTable
        Try
            ' Any load failure is reported and saving is disabled, so empty boxes cannot
            ' overwrite the stored templates.
            dt = exe.GetDataTable("select * from TAM_Email_BrireRo", Nothing, CommandBehavior.Default)
        Catch ex As Exception
            MessageBox.Show("Can not load : " & ex.Message)
            Button1.Enabled = False
        End Try
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            ' Appending "" turns a DBNull column into an empty string, so null and empty values
            ' are both skipped by the <> "" test.
            If dt.Rows(0)("BodyOut") & "" <> "" Then txtOut.Text = dt.Rows(0)("BodyOut") & ""
            If dt.Rows(0)("Body") & "" <> "" Then txtIn.Text = dt.Rows(0)("Body") & ""

            If dt.Rows(0)("SubjectOut") & "" <> "" Then txtSubjectOut.Text = dt.Rows(0)("SubjectOut") & ""
            If dt.Rows(0)("Subject") & "" <> "" Then txtSubjectIn.Text = dt.Rows(0)("Subject") & ""

            If dt.Rows(0)("BodyLate") & "" <> "" Then txtLate.Text = dt.Rows(0)("BodyLate") & ""
            If dt.Rows(0)("SubjectLate") & "" <> "" Then txtSubjectLate.Text = dt.Rows(0)("SubjectLate") & ""

            If dt.Rows(0)("BodyAbsence") & "" <> "" Then txtAbsence.Text = dt.Rows(0)("BodyAbsence") & ""
            If dt.Rows(0)("SubjectAbsence") & "" <> "" Then txtSubjectAbsence.Text = dt.Rows(0)("SubjectAbsence") & ""

        End If
    End Sub

    Private Sub btnOut2_Click(sender As System.Object, e As System.EventArgs) Handles btnOut2.Click
        ' NewPreviewPath reserves an empty temp file and returns a separate .html path beside it;
        ' both are deleted when the form closes.
        Dim t = NewPreviewPath()
        ' A failure either writing the file or launching a viewer is shown in a message box rather
        ' than thrown; the path stays listed for cleanup either way.
        Try
            Dim s As String = txtOut.Text
            ' Only {พนักงาน} is filled, with a one-row sample table (TEST TEST, count 5); {จาก}
            ' and {ถึง} remain as literal text in the preview.
            s = s.Replace("{พนักงาน}", "<table style='border-collapse: collapse;width:600px;'><tr width='60%' align='left'><th>ชื่อสกุลพนักงาน</th><th width='40%' align='center'>ไม่บันทึกเวลา</th></tr><tr><td>TEST TEST</td><td align='center'>5</td></tr></table>")
            ' Written with Encoding.Default; the HTML itself declares no charset.
            File.WriteAllText(t, s, Encoding.Default)
            ' Passing a file path hands it to the shell, which opens it in the program registered
            ' for .html; the handler does not wait for that program.
            System.Diagnostics.Process.Start(t)
        Catch ex As Exception
            MessageBox.Show("Can not preview : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites both Out boxes with the built-in template; nothing is stored until Button1 is
    ''' pressed. The placeholders {จาก}, {ถึง} and {พนักงาน} are kept as text.
    ''' </summary>
    Private Sub btnOut1_Click(sender As System.Object, e As System.EventArgs) Handles btnOut1.Click
        txtSubjectOut.Text = "แจ้งเตือนพนักงานไม่บันทึกเวลาออก"
        ' The first assignment replaces any existing body; each later line is appended with a
        ' vbCrLf that only helps reading in the text box, since HTML renders those breaks as
        ' whitespace.
        txtOut.Text = "<!doctype html><html><head><style>th{padding:4px;}td{padding:9px;}table, td, th { border: 1px solid black;}table{margin-left:20px;}th{text-align:center}</style></head><body>"

        txtOut.Text &= vbCrLf & "<div style=""font-size: 16pt; font-family:'DB HeaventRounded', serif, Calibri,sans-serif;"">"
        txtOut.Text &= vbCrLf & "<p style='margin:0px;padding:0px;'>เรียน&nbsp;&nbsp;&nbsp;&nbsp; ผู้บังคับบัญชา</p>"
        txtOut.Text &= vbCrLf & "<p style='margin:0px;padding:0px;'>เรื่อง&nbsp;&nbsp;&nbsp;&nbsp; แจ้งเตือนพนักงานไม่บันทึกเวลาออก</p>"
        txtOut.Text &= vbCrLf & "<p>แผนกค่าจ้างสวัสดิการ ขอส่งข้อมูลพนักงาน <u>ไม่บันทึกเวลาออก</u>ในการปฏิบัติงาน ระหว่างวันที่ {จาก} ถึง {ถึง} ดังนี้</p>"
        ' The placeholder sits alone in its paragraph so that the preview's Replace can put a
        ' whole table there.
        txtOut.Text &= vbCrLf & "<p>{พนักงาน}</p>"
        txtOut.Text &= vbCrLf & "<p>หากไม่เป็นไปตามที่ระบุข้างต้น ขอให้ท่านแจ้งพนักงานให้ชี้แจงและทำขออนุมัติผ่านระบบ ภายในวันที่ 30 ของเดือน<br/>โดยท่านสามารถตรวจสอบรายละเอียด ได้ที่ "
        txtOut.Text &= vbCrLf & "<br/><a href='https://hrservice.example/WebPersonnel/default1.aspx' target='_blank' >https://hrservice.example/WebPersonnel/default1.aspx</a>"
        txtOut.Text &= vbCrLf & "</p><p>ขอแสดงความนับถือ</p>"
        txtOut.Text &= vbCrLf & "<p style='font-style:italic'>"
        txtOut.Text &= vbCrLf & "หมายเหตุ : ตามระเบียบบริษัทฯ กำหนดว่า พนักงานต้องมาปฎิบัติงานตามเวลาที่กำหนด หากพนักงานมาปฎิบัติงาน เกิน 5 นาที หรือ กรณีไม่บันทึกเวลาเข้า-ออกในการปฏิบัติงานโดยไม่มีเหตุอันควร จะถือเป็นการมาทำงานสาย<br/>"
        txtOut.Text &= vbCrLf & "และหากมีการมาทำงานสายเกิน 4 ครั้งภายในเดือน สายงานทรัพยากรบุคคลและธุรการจะดำเนินการออกหนังสือเตือนตามระเบียบข้อบังคับการทำงานซึ่งถือเป็นความผิดทางวินัยและจะมีผลต่อการจ่ายโบนัสประจำปีด้วย"
        txtOut.Text &= vbCrLf & "</p></div></body></html>"

    End Sub

    ''' <summary>
    ''' The same preview steps as btnOut2_Click, run on the In body.
    ''' </summary>
    Private Sub btnIN2_Click(sender As System.Object, e As System.EventArgs) Handles btnIN2.Click
        Dim t = NewPreviewPath()

        Try
            Dim s As String = txtIn.Text
            s = s.Replace("{พนักงาน}", "<table style='border-collapse: collapse;width:600px;'><tr width='60%' align='left'><th>ชื่อสกุลพนักงาน</th><th width='40%' align='center'>ไม่บันทึกเวลา</th></tr><tr><td>TEST TEST</td><td align='center'>5</td></tr></table>")
            File.WriteAllText(t, s, Encoding.Default)
            System.Diagnostics.Process.Start(t)
        Catch ex As Exception
            MessageBox.Show("Can not preview : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The same HTML as btnOut1_Click with the In wording; the shared markup is repeated in all
    ''' four reset handlers, so a style change must be made in each.
    ''' </summary>
    Private Sub btnIN1_Click(sender As System.Object, e As System.EventArgs) Handles btnIN1.Click
        txtSubjectIn.Text = "แจ้งเตือนพนักงานไม่บันทึกเวลาเข้า"
        txtIn.Text = "<!doctype html><html><head><style>th{padding:4px;}td{padding:9px;}table, td, th { border: 1px solid black;}table{margin-left:20px;}th{text-align:center}</style></head><body>"

        txtIn.Text &= vbCrLf & "<div style=""font-size: 16pt; font-family:'DB HeaventRounded', serif, Calibri,sans-serif;"">"
        txtIn.Text &= vbCrLf & "<p style='margin:0px;padding:0px;'>เรียน&nbsp;&nbsp;&nbsp;&nbsp; ผู้บังคับบัญชา</p>"
        txtIn.Text &= vbCrLf & "<p style='margin:0px;padding:0px;'>เรื่อง&nbsp;&nbsp;&nbsp;&nbsp; แจ้งเตือนพนักงานไม่บันทึกเวลาเข้า</p>"
        txtIn.Text &= vbCrLf & "<p>แผนกค่าจ้างสวัสดิการ ขอส่งข้อมูลพนักงาน <u>ไม่บันทึกเวลาเข้า</u>ในการปฏิบัติงาน ระหว่างวันที่ {จาก} ถึง {ถึง} ดังนี้</p>"
        txtIn.Text &= vbCrLf & "<p>{พนักงาน}</p>"
        txtIn.Text &= vbCrLf & "<p>หากไม่เป็นไปตามที่ระบุข้างต้น ขอให้ท่านแจ้งพนักงานให้ชี้แจงและทำขออนุมัติผ่านระบบ ภายในวันที่ 30 ของเดือน<br/>โดยท่านสามารถตรวจสอบรายละเอียด ได้ที่ "
        txtIn.Text &= vbCrLf & "<br/><a href='https://hrservice.example/WebPersonnel/default1.aspx' target='_blank' >https://hrservice.example/WebPersonnel/default1.aspx</a>"
        txtIn.Text &= vbCrLf & "</p><p>ขอแสดงความนับถือ</p>"
        txtIn.Text &= vbCrLf & "<p style='font-style:italic'>"
        txtIn.Text &= vbCrLf & "หมายเหตุ : ตามระเบียบบริษัทฯ กำหนดว่า พนักงานต้องมาปฎิบัติงานตามเวลาที่กำหนด หากพนักงานมาปฎิบัติงาน เกิน 5 นาที หรือ กรณีไม่บันทึกเวลาเข้า-ออกในการปฏิบัติงานโดยไม่มีเหตุอันควร จะถือเป็นการมาทำงานสาย<br/>"
        txtIn.Text &= vbCrLf & "และหากมีการมาทำงานสายเกิน 4 ครั้งภายในเดือน สายงานทรัพยากรบุคคลและธุรการจะดำเนินการออกหนังสือเตือนตามระเบียบข้อบังคับการทำงานซึ่งถือเป็นความผิดทางวินัยและจะมีผลต่อการจ่ายโบนัสประจำปีด้วย"
        txtIn.Text &= vbCrLf & "</p></div></body></html>"
    End Sub

    ''' <summary>
    ''' The Late preview differs from the In/Out previews only in the sample table's second column
    ''' header.
    ''' </summary>
    Private Sub btnLate2_Click(sender As System.Object, e As System.EventArgs) Handles btnLate2.Click
        Dim t = NewPreviewPath()
        Try
            Dim s As String = txtLate.Text
            s = s.Replace("{พนักงาน}", "<table style='border-collapse: collapse;width:600px;'><tr width='60%' align='left'><th>ชื่อสกุลพนักงาน</th><th width='40%' align='center'>จำนวนวันที่สาย / ไม่บันทึกเวลา</th></tr><tr><td>TEST TEST</td><td align='center'>5</td></tr></table>")
            File.WriteAllText(t, s, Encoding.Default)
            System.Diagnostics.Process.Start(t)
        Catch ex As Exception
            MessageBox.Show("Can not preview : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the Late template; its closing note is identical to the In and Out ones.
    ''' </summary>
    Private Sub btnLate1_Click(sender As System.Object, e As System.EventArgs) Handles btnLate1.Click
        txtSubjectLate.Text = "แจ้งเตือนพนักงานมาปฏิบัติงานสาย"
        txtLate.Text = "<!doctype html><html><head><style>th{padding:4px;}td{padding:9px;}table, td, th { border: 1px solid black;}table{margin-left:20px;}th{text-align:center}</style></head><body>"

        txtLate.Text &= vbCrLf & "<div style=""font-size: 16pt; font-family:'DB HeaventRounded', serif, Calibri,sans-serif;"">"
        txtLate.Text &= vbCrLf & "<p style='margin:0px;padding:0px;'>เรียน&nbsp;&nbsp;&nbsp;&nbsp; ผู้บังคับบัญชา</p>"
        txtLate.Text &= vbCrLf & "<p style='margin:0px;padding:0px;'>เรื่อง&nbsp;&nbsp;&nbsp;&nbsp; แจ้งเตือนพนักงานมาปฏิบัติงานสาย</p>"
        txtLate.Text &= vbCrLf & "<p>แผนกค่าจ้างสวัสดิการ ขอส่งข้อมูลพนักงาน <u>มาปฏิบัติงานสาย</u> หรือ ไม่บันทึกเวลาเข้าหรือออก ในการปฏิบัติงาน ระหว่างวันที่ {จาก} ถึง {ถึง} ดังนี้</p>"
        txtLate.Text &= vbCrLf & "<p>{พนักงาน}</p>"
        txtLate.Text &= vbCrLf & "<p>หากไม่เป็นไปตามที่ระบุข้างต้น ขอให้ท่านแจ้งพนักงานให้ชี้แจงและทำขออนุมัติผ่านระบบ ภายในวันที่ 30 ของเดือน<br/>โดยท่านสามารถตรวจสอบรายละเอียด ได้ที่ "
        txtLate.Text &= vbCrLf & "<br/><a href='https://hrservice.example/WebPersonnel/default1.aspx' target='_blank' >https://hrservice.example/WebPersonnel/default1.aspx</a>"
        txtLate.Text &= vbCrLf & "</p><p>ขอแสดงความนับถือ</p>"
        txtLate.Text &= vbCrLf & "<p style='font-style:italic'>"
        txtLate.Text &= vbCrLf & "หมายเหตุ : ตามระเบียบบริษัทฯ กำหนดว่า พนักงานต้องมาปฎิบัติงานตามเวลาที่กำหนด หากพนักงานมาปฎิบัติงาน เกิน 5 นาที หรือ กรณีไม่บันทึกเวลาเข้า-ออกในการปฏิบัติงานโดยไม่มีเหตุอันควร จะถือเป็นการมาทำงานสาย<br/>"
        txtLate.Text &= vbCrLf & "และหากมีการมาทำงานสายเกิน 4 ครั้งภายในเดือน สายงานทรัพยากรบุคคลและธุรการจะดำเนินการออกหนังสือเตือนตามระเบียบข้อบังคับการทำงานซึ่งถือเป็นความผิดทางวินัยและจะมีผลต่อการจ่ายโบนัสประจำปีด้วย"
        txtLate.Text &= vbCrLf & "</p></div></body></html>"
    End Sub

    ''' <summary>
    ''' Previews the Absence body, with its own sample column header; otherwise it follows the other
    ''' previews step for step.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim t = NewPreviewPath()
        Try
            Dim s As String = txtAbsence.Text
            s = s.Replace("{พนักงาน}", "<table style='border-collapse: collapse;width:600px;'><tr width='60%' align='left'><th>ชื่อสกุลพนักงาน</th><th width='40%' align='center'>จำนวนวันที่ขาดงาน</th></tr><tr><td>TEST TEST</td><td align='center'>5</td></tr></table>")
            File.WriteAllText(t, s, Encoding.Default)
            System.Diagnostics.Process.Start(t)
        Catch ex As Exception
            MessageBox.Show("Can not preview : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the Absence boxes; only the lead paragraph and the closing note differ from the other
    ''' three templates.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        txtSubjectAbsence.Text = "แจ้งเตือนพนักงานขาดงาน"
        txtAbsence.Text = "<!doctype html><html><head><style>th{padding:4px;}td{padding:9px;}table, td, th { border: 1px solid black;}table{margin-left:20px;}th{text-align:center}</style></head><body>"

        txtAbsence.Text &= vbCrLf & "<div style=""font-size: 16pt; font-family:'DB HeaventRounded', serif, Calibri,sans-serif;"">"
        txtAbsence.Text &= vbCrLf & "<p style='margin:0px;padding:0px;'>เรียน&nbsp;&nbsp;&nbsp;&nbsp; ผู้บังคับบัญชา</p>"
        txtAbsence.Text &= vbCrLf & "<p style='margin:0px;padding:0px;'>เรื่อง&nbsp;&nbsp;&nbsp;&nbsp; แจ้งเตือนพนักงานขาดงาน</p>"
        txtAbsence.Text &= vbCrLf & "<p>แผนกค่าจ้างสวัสดิการ ขอส่งข้อมูลพนักงาน <u>ขาดงาน</u> (ในระบบ) คือ ไม่บันทึกเวลาเข้าและออก ในการปฏิบัติงาน ระหว่างวันที่ {จาก} ถึง {ถึง} ดังนี้</p>"
        txtAbsence.Text &= vbCrLf & "<p>{พนักงาน}</p>"
        txtAbsence.Text &= vbCrLf & "<p>หากไม่เป็นไปตามที่ระบุข้างต้น ขอให้ท่านแจ้งพนักงานให้ชี้แจงและทำขออนุมัติผ่านระบบ ภายในวันที่ 30 ของเดือน<br/>โดยท่านสามารถตรวจสอบรายละเอียด ได้ที่ "
        txtAbsence.Text &= vbCrLf & "<br/><a href='https://hrservice.example/WebPersonnel/default1.aspx' target='_blank' >https://hrservice.example/WebPersonnel/default1.aspx</a>"
        txtAbsence.Text &= vbCrLf & "</p><p>ขอแสดงความนับถือ</p>"
        txtAbsence.Text &= vbCrLf & "<p style='font-style:italic'>"
        ' This note replaces the lateness rule used in the other three templates.
        txtAbsence.Text &= vbCrLf & "หมายเหตุ : กรณีไม่บันทึกเวลาเข้าและออกในการปฏิบัติงาน ถือเป็นการขาดงาน  ซึ่งการไม่มาปฏิบัติงานในวันทำงาน โดยไม่ได้รับอนุญาตและไม่มีการชี้แจงเหตุผลอันสมควร นอกจากจะไม่ได้รับค่าจ้างในวันดังกล่าวแล้ว<br/>"
        txtAbsence.Text &= vbCrLf & "พนักงานอาจถูกพิจารณาลงโทษทางวินัยจนถึงขั้นเลิกจ้าง โดยไม่ได้รับเงินชดเชยใดๆ ตามระเบียบข้อบังคับการทำงานของบริษัท"
        txtAbsence.Text &= vbCrLf & "</p></div></body></html>"

    End Sub


End Class
