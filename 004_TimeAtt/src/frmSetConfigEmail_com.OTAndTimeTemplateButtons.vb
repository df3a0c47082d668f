' Provides reset and preview handlers for four email templates: overtime request, overtime
' approval, time-in/out entry, and its approval. Each reset button overwrites a template text box
' with a stored template string plus the shared mailFooter. Each preview button trims the box's
' text and replaces each brace-delimited placeholder with a fixed sample value. It then writes the
' result to a randomly named .html file in the temp folder and opens that file with the system's
' default handler. Each preview path is added to previewFiles before the write, so the list holds
' it even when the write or launch fails.
Partial Public Class frmSetConfigEmail_com
    Inherits System.Windows.Forms.Form

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' GetRandomFileName builds a random name in the temp folder without creating a file, which
        ' gives each preview its own base name.
        Dim html As Object = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName())
        ' ChangeExtension swaps the random name's own extension for .html, so the shell treats the
        ' file as a web page; for example abc12.xyz becomes abc12.html.
        html = System.IO.Path.ChangeExtension(html, ".html")
        previewFiles.Add(html)
        Try
            ' ss is declared As Object, so each Replace call is late-bound and resolved at run
            ' time to String.Replace. That call replaces every occurrence and is case-sensitive. A
            ' placeholder the template lacks is simply skipped, and one this list does not cover
            ' appears literally in the preview.
            Dim ss As Object = txtNoteOT.Text.Trim
            ss = ss.Replace("{ประเภทโอที}", "(E) ขอโอทีหลังเลิกงาน")
            ss = ss.Replace("{ชื่องาน}", "งานด่วน")
            ss = ss.Replace("{หมายเหตุ}", "ทดสอบ")

            ss = ss.Replace("{วันที่ขอ}", "20/2/2554")
            ss = ss.Replace("{วันที่สิ้นสุด}", "30/2/2554")
            ss = ss.Replace("{เวลา}", "17:30 - 18:30")
            ss = ss.Replace("{ชื่อพนักงานที่ขอทำโอที}", "10001 : นายข้อมูล ทดสอบ")
            ss = ss.Replace("{รวมเวลา}", "01:00")


            ' Encoding.Default is the system's ANSI code page, so how the Thai sample text and
            ' template display depends on that code page and on any charset the template's HTML
            ' declares.
            IO.File.WriteAllText(html, ss, System.Text.Encoding.Default)
            ' Process.Start opens the file with whatever program is registered for .html. A
            ' failure here or in the write goes to the Catch below and is reported in a message
            ' box rather than rethrown.
            Process.Start(html)
        Catch ex As Exception
            MessageBox.Show("Can not preview : " & ex.Message)
        End Try
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Discards any edits in the box and restores mailApproveOT followed by a line break and
        ' mailFooter; Button14 and Button16 do the same for the time-in/out templates.
        txtApproveOT.Text = mailApproveOT & vbNewLine & mailFooter
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim html As Object = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName())
        html = System.IO.Path.ChangeExtension(html, ".html")
        previewFiles.Add(html)
        Try
            Dim ss As Object = txtApproveOT.Text.Trim
            ' Besides the request fields, the approval preview fills the approver-order, result
            ' and six numbered approver/comment pairs, so every slot the template uses can be
            ' checked.
            ss = ss.Replace("{คุณคือผู้อนุมัติลำดับที่}", "You are apporve second (คุณคือผู้อนุมัติลำดับที่ 2)")
            ss = ss.Replace("{ประเภทโอที}", "(E) ขอโอทีหลังเลิกงาน")
            ss = ss.Replace("{ผลการอนุมัติ}", "อนุมัติ (Approve)")

            ss = ss.Replace("{ชื่องาน}", "งานด่วน")
            ss = ss.Replace("{หมายเหตุ}", "ทดสอบ")

            ss = ss.Replace("{วันที่ขอ}", "30/2/2554")
            ss = ss.Replace("{เวลา}", "17:30 - 18:30")
            ss = ss.Replace("{ชื่อพนักงานที่ขอทำโอที}", "10001 : นายข้อมูล ทดสอบ")
            ss = ss.Replace("{รวมเวลา}", "01:00")

            ss = ss.Replace("{ผู้อนุมัติ1}", "ชื่อผู้อนุมัติ คนที่ 1")
            ss = ss.Replace("{ความเห็น1}", "ทดสอบ ความเห็น 1")

            ss = ss.Replace("{ผู้อนุมัติ2}", "ชื่อผู้อนุมัติ คนที่ 2")
            ss = ss.Replace("{ความเห็น2}", "ทดสอบ ความเห็น 2")

            ss = ss.Replace("{ผู้อนุมัติ3}", "ชื่อผู้อนุมัติ คนที่ 3")
            ss = ss.Replace("{ความเห็น3}", "ทดสอบ ความเห็น 3")

            ss = ss.Replace("{ผู้อนุมัติ4}", "ชื่อผู้อนุมัติ คนที่ 4")
            ss = ss.Replace("{ความเห็น4}", "ทดสอบ ความเห็น 4")

            ss = ss.Replace("{ผู้อนุมัติ5}", "ชื่อผู้อนุมัติ คนที่ 5")
            ss = ss.Replace("{ความเห็น5}", "ทดสอบ ความเห็น 5")

            ss = ss.Replace("{ผู้อนุมัติ6}", "ชื่อผู้อนุมัติ คนที่ 6")
            ss = ss.Replace("{ความเห็น6}", "ทดสอบ ความเห็น 6")

            IO.File.WriteAllText(html, ss, System.Text.Encoding.Default)
            Process.Start(html)
        Catch ex As Exception
            MessageBox.Show("Can not preview : " & ex.Message)
        End Try
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        txtNoteTimeInOut.Text = mailAddTimeInOut & vbNewLine & mailFooter
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim html As Object = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName())
        html = System.IO.Path.ChangeExtension(html, ".html")
        previewFiles.Add(html)
        Try
            Dim ss As Object = txtNoteTimeInOut.Text.Trim

            ' The time-in/out template has its own placeholder set; overtime placeholders left in
            ' this text stay unreplaced.
            ss = ss.Replace("{ชื่อพนักงาน}", "10001 : นายข้อมูล ทดสอบ")
            ss = ss.Replace("{รหัสบัตรรูด}", "10001")
            ss = ss.Replace("{วันที่}", "30/2/2554")
            ss = ss.Replace("{เวลาเข้า}", "08:30")
            ss = ss.Replace("{สถานะเข้า}", "ทำงานนอกสถานที่")
            ss = ss.Replace("{เวลาออก}", "17:30")
            ss = ss.Replace("{สถานะออก}", "ทำงานนอกสถานที่")
            ss = ss.Replace("{หมายเหตุ}", "ทดสอบ")


            IO.File.WriteAllText(html, ss, System.Text.Encoding.Default)
            Process.Start(html)
        Catch ex As Exception
            MessageBox.Show("Can not preview : " & ex.Message)
        End Try
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        txtApproveTimeInOut.Text = mailApproveTimeInOut & vbNewLine & mailFooter
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim html As Object = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName())
        html = System.IO.Path.ChangeExtension(html, ".html")
        previewFiles.Add(html)
        Try
            Dim ss As Object = txtApproveTimeInOut.Text.Trim
            ss = ss.Replace("{คุณคือผู้อนุมัติลำดับที่}", "You are apporve second (คุณคือผู้อนุมัติลำดับที่ 2)")
            ss = ss.Replace("{ชื่อพนักงาน}", "10001 : นายข้อมูล ทดสอบ")
            ss = ss.Replace("{รหัสบัตรรูด}", "10001")
            ss = ss.Replace("{วันที่}", "30/2/2554")
            ss = ss.Replace("{เวลาเข้า}", "08:30")
            ss = ss.Replace("{สถานะเข้า}", "ทำงานนอกสถานที่")
            ss = ss.Replace("{เวลาออก}", "17:30")
            ss = ss.Replace("{สถานะออก}", "ทำงานนอกสถานที่")
            ss = ss.Replace("{หมายเหตุ}", "ทดสอบ")



            ' Only approver slots 1 to 5 are filled here, one fewer than the overtime approval
            ' preview; a sixth approver or comment placeholder in this template would show
            ' literally.
            ss = ss.Replace("{ผู้อนุมัติ1}", "ชื่อผู้อนุมัติ คนที่ 1")
            ss = ss.Replace("{ความเห็น1}", "ทดสอบ ความเห็น 1")

            ss = ss.Replace("{ผู้อนุมัติ2}", "ชื่อผู้อนุมัติ คนที่ 2")
            ss = ss.Replace("{ความเห็น2}", "ทดสอบ ความเห็น 2")

            ss = ss.Replace("{ผู้อนุมัติ3}", "ชื่อผู้อนุมัติ คนที่ 3")
            ss = ss.Replace("{ความเห็น3}", "ทดสอบ ความเห็น 3")

            ss = ss.Replace("{ผู้อนุมัติ4}", "ชื่อผู้อนุมัติ คนที่ 4")
            ss = ss.Replace("{ความเห็น4}", "ทดสอบ ความเห็น 4")

            ss = ss.Replace("{ผู้อนุมัติ5}", "ชื่อผู้อนุมัติ คนที่ 5")
            ss = ss.Replace("{ความเห็น5}", "ทดสอบ ความเห็น 5")


            IO.File.WriteAllText(html, ss, System.Text.Encoding.Default)
            Process.Start(html)
        Catch ex As Exception
            MessageBox.Show("Can not preview : " & ex.Message)
        End Try
    End Sub
End Class
