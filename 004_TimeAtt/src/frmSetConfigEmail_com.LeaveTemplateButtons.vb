' Lets the user reset the e-mail templates for leave requests, cancellations, approvals and OT to
' stored defaults, and preview the first three in a browser. Each preview swaps placeholders in
' the template box for fixed sample values and writes the result to a new temp .html file. It then
' opens that file through the shell. Every temp path a preview creates is recorded in one shared
' list, and all of them are deleted when the form closes.
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class frmSetConfigEmail_com
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds every temp path the previews create, both the original temp file and its .html twin,
    ''' so they can be deleted when the form closes; ReadOnly keeps the same list instance for the
    ''' form's lifetime.
    ''' </summary>
    Private ReadOnly previewFiles As New System.Collections.Generic.List(Of String)

    ''' <summary>
    ''' Runs once the form has closed; each deletion sits in its own Try so one file that cannot be
    ''' removed does not stop the rest.
    ''' </summary>
    Private Sub DeletePreviewFiles(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        For Each f In previewFiles
            Try
                File.Delete(f)
            Catch
            End Try
        Next
        ' Emptying the list afterwards means a later call would attempt nothing.
        previewFiles.Clear()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            ' GetTempFileName creates an empty file on disk, so that path is recorded too;
            ' ChangeExtension only builds a new name, e.g. tmpA1B2.tmp becomes tmpA1B2.html, which
            ' WriteAllText creates later.
            Dim filename = System.IO.Path.GetTempFileName()
            previewFiles.Add(filename)
            ' The .html extension lets Process.Start open the preview in whatever program the
            ' shell associates with HTML.
            filename = System.IO.Path.ChangeExtension(filename, ".html")
            previewFiles.Add(filename)

            Dim x = TXT_Note_leave.Text
            ' Each Replace swaps every occurrence of a brace placeholder for fixed sample text;
            ' none of the sample values contain a placeholder, so the order of these calls does
            ' not change the result.
            x = x.Replace("{สิทธิ์ตามระเบียบบริษัท}", "30-0:0")
            x = x.Replace("{ยอดลาสะสมในรอบปี}", "10-0:0")
            x = x.Replace("{สิทธิ์ที่เหลือ}", "10-0:0")
            x = x.Replace("{ชื่อพนักงาน}", "10001 : นายข้อมูล ทดสอบ")
            x = x.Replace("{ชื่อการลา}", "ลาป่วย ( sick )")
            x = x.Replace("{ชนิดการลา}", "ลาช่วงเวลา ( Part-time leave )")
            x = x.Replace("{เหตุผลในการลา}", "ไปหาหมอที่โรงพยาบาล")
            x = x.Replace("{ชื่อผู้รับมอบหมายงาน}", "นายทดสอบ ทำงานแทน")
            x = x.Replace("{วันที่เริ่มลา}", "30 กุมภาพันธุ์ 2555 ( 30 Feb 2012 ) ")
            x = x.Replace("{วันสิ้นสุดการลา}", "30 กุมภาพันธุ์ 2555 ( 30 Feb 2012 ) ")
            x = x.Replace("{จากเวลา}", "08:00")
            x = x.Replace("{ถึงเวลา}", "12:00")
            x = x.Replace("{จำนวนวันลา}", "4 ชั่วโมง")
            ' Only the <if:...> marker tags are removed, leaving the text between them in place,
            ' so the preview always shows both conditional sections.
            x = x.Replace("<if:มีใบรับรองแพทย์>", "")
            x = x.Replace("</if:มีใบรับรองแพทย์>", "")
            x = x.Replace("<if:แสดงลาเกินสิทธิ์>", "")
            x = x.Replace("</if:แสดงลาเกินสิทธิ์>", "")

            File.WriteAllText(filename, x, System.Text.Encoding.Default)
            Process.Start(filename)
        Catch ex As Exception
            ' Any failure, from creating the temp file to launching the viewer, is reported in a
            ' message box instead of propagating.
            MessageBox.Show("Can not preview : " & ex.Message)
        End Try

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Overwrites the template box with the stored default leave template plus the shared
        ' footer, joined by CR/LF; any edits in the box are lost.
        TXT_Note_leave.Text = mailLeaveAdd & vbCrLf & mailFooter
    End Sub


    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Unlike the other reset buttons, no footer is appended here.
        txtCancelLeave.Text = mailCancelLeave
    End Sub

    ''' <summary>
    ''' Same temp-file and preview steps as the leave preview, applied to the cancellation template.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            Dim filename = System.IO.Path.GetTempFileName()
            previewFiles.Add(filename)
            filename = System.IO.Path.ChangeExtension(filename, ".html")
            previewFiles.Add(filename)

            Dim x = txtCancelLeave.Text
            x = x.Replace("{สิทธิ์ตามระเบียบบริษัท}", "30-0:0")
            x = x.Replace("{ยอดลาสะสมในรอบปี}", "10-0:0")
            x = x.Replace("{สิทธิ์ที่เหลือ}", "10-0:0")
            x = x.Replace("{ชื่อพนักงาน}", "10001 : นายข้อมูล ทดสอบ")
            x = x.Replace("{ชื่อการลา}", "ลาป่วย ( sick )")
            x = x.Replace("{ชนิดการลา}", "ลาช่วงเวลา ( Part-time leave )")
            x = x.Replace("{เหตุผลในการลา}", "ไปหาหมอที่โรงพยาบาล")
            x = x.Replace("{ชื่อผู้รับมอบหมายงาน}", "นายทดสอบ ทำงานแทน")
            x = x.Replace("{วันที่เริ่มลา}", "30 กุมภาพันธุ์ 2555 ( 30 Feb 2012 ) ")
            x = x.Replace("{วันสิ้นสุดการลา}", "30 กุมภาพันธุ์ 2555 ( 30 Feb 2012 ) ")
            x = x.Replace("{จากเวลา}", "08:00")
            x = x.Replace("{ถึงเวลา}", "12:00")
            ' No <if:...> markers are stripped in this preview, so any in the template appear in
            ' the output unchanged.
            x = x.Replace("{จำนวนวันลา}", "4 ชั่วโมง ( hours )")

            File.WriteAllText(filename, x, System.Text.Encoding.Default)

            Process.Start(filename)
        Catch ex As Exception
            MessageBox.Show("Can not preview : " & ex.Message)
        End Try
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' Overwrites the approval template box with its stored default plus the shared footer.
        txtApproveLeave.Text = mailApproveLeave & vbCrLf & mailFooter
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Try
            Dim filename = System.IO.Path.GetTempFileName()
            previewFiles.Add(filename)
            filename = System.IO.Path.ChangeExtension(filename, ".html")
            previewFiles.Add(filename)

            ' Trim drops leading and trailing whitespace before substitution, which the other two
            ' previews do not do.
            Dim x = txtApproveLeave.Text.Trim
            x = x.Replace("{คุณคือผู้อนุมัติลำดับที่}", "You are apporve second (คุณคือผู้อนุมัติลำดับที่ 2)")
            x = x.Replace("{ผลการอนุมัติ}", "อนุมัติ (Approve)")
            x = x.Replace("{ชื่อพนักงาน}", "10001 : นายข้อมูล ทดสอบ")
            x = x.Replace("{ชื่อการลา}", "ลาป่วย ( sick )")
            x = x.Replace("{ชนิดการลา}", "ลาช่วงเวลา ( Part-time leave )")
            x = x.Replace("{เหตุผลในการลา}", "ไปหาหมอที่โรงพยาบาล")
            x = x.Replace("{ชื่อผู้รับมอบหมายงาน}", "นายทดสอบ ทำงานแทน")
            x = x.Replace("{วันที่เริ่มลา}", "30 กุมภาพันธุ์ 2555 ( 30 Feb 2012 ) ")
            x = x.Replace("{วันสิ้นสุดการลา}", "30 กุมภาพันธุ์ 2555 ( 30 Feb 2012 ) ")
            x = x.Replace("{จากเวลา}", "08:00")
            x = x.Replace("{ถึงเวลา}", "12:00")
            x = x.Replace("{จำนวนวันลา}", "4 ชั่วโมง ( hours )")

            ' Six numbered approver and comment slots are filled, e.g. {ผู้อนุมัติ2} becomes the
            ' sample text for approver 2; a placeholder numbered 7 or higher stays as typed.
            x = x.Replace("{ผู้อนุมัติ1}", "ชื่อผู้อนุมัติ คนที่ 1")
            x = x.Replace("{ผู้อนุมัติ2}", "ชื่อผู้อนุมัติ คนที่ 2")
            x = x.Replace("{ผู้อนุมัติ3}", "ชื่อผู้อนุมัติ คนที่ 3")
            x = x.Replace("{ผู้อนุมัติ4}", "ชื่อผู้อนุมัติ คนที่ 4")
            x = x.Replace("{ผู้อนุมัติ5}", "ชื่อผู้อนุมัติ คนที่ 5")
            x = x.Replace("{ผู้อนุมัติ6}", "ชื่อผู้อนุมัติ คนที่ 6")

            x = x.Replace("{ความเห็น1}", "ทดสอบ ความเห็น 1")
            x = x.Replace("{ความเห็น2}", "ทดสอบ ความเห็น 2")
            x = x.Replace("{ความเห็น3}", "ทดสอบ ความเห็น 3")
            x = x.Replace("{ความเห็น4}", "ทดสอบ ความเห็น 4")
            x = x.Replace("{ความเห็น5}", "ทดสอบ ความเห็น 5")
            x = x.Replace("{ความเห็น6}", "ทดสอบ ความเห็น 6")

            File.WriteAllText(filename, x, System.Text.Encoding.Default)

            Process.Start(filename)
        Catch ex As Exception
            MessageBox.Show("Can not preview : " & ex.Message)
        End Try
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' Resets the OT template box to its stored default plus the shared footer, discarding any
        ' edits.
        txtNoteOT.Text = mailAddOT & vbCrLf & mailFooter
    End Sub
End Class
