' Holds the form's data-access objects and a set of bilingual HTML e-mail bodies for leave,
' overtime and time in-out requests, both for a new request and for an approval result. Each body
' mixes fixed Thai and English labels with {…} tokens and paired <if:Name>…</if:Name> blocks, so
' the text is only a template until those markers are filled in or removed. All of these fields
' are built by field initializers, which run inside New before InitializeComponent. Dispose
' releases the designer's components before handing off to the base form.
Imports Tiger

Partial Public Class frmSetConfigEmail_com
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created empty for each form instance, so it holds only the tables that this form later loads
    ''' into it.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Because this is a field initializer, adoConn is read when the form is constructed, so it
    ''' must already be set before any instance of this form is created.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Created once per form instance together with the other data objects, before New runs its own
    ''' body.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' A VB array bound of 10 gives eleven slots, indices 0 through 10, all Nothing until assigned.
    ''' </summary>
    Dim tmpLog(10) As String
    ''' <summary>
    ''' Template for a new leave request awaiting approval; the whole text is joined with vbCrLf
    ''' into a single string. The tokens {ชื่อการลา} and {สิทธิ์ที่เหลือ} each appear twice, once in
    ''' the table and once in the boxed summary, so a substitution that replaces only the first
    ''' match leaves the second raw. The &lt;if:มีใบรับรองแพทย์&gt; and &lt;if:แสดงลาเกินสิทธิ์&gt;
    ''' blocks hold optional lines; their tags must be kept or stripped, or they show up in the
    ''' mail.
    ''' </summary>
    Dim mailLeaveAdd As String = "<b>ท่านมีใบลาเพื่อรอการอนุมัติดังนี้ (You have request for absent as following for approve)</b><br>" & vbCrLf & _
             "<table border='0'><tr><td width='335'><b>พนักงานที่ขอลา (Employee)</b></td><td>: {ชื่อพนักงาน}</td></tr>" & vbCrLf & _
             "<tr><td><b>ความประสงค์ของการลา (Purpose of leave)</b></td><td>: {ชื่อการลา}<if:มีใบรับรองแพทย์><br/>**มีใบรับรองแพทย์ (Guarantee from doctor)</if:มีใบรับรองแพทย์></td></tr>" & vbCrLf & _
             "<tr><td colspan='2'><div style='color:red;BORDER:navy 1px double;'><br/>" & vbCrLf & _
             "<if:แสดงลาเกินสิทธิ์><font color='red' face='Tahoma' size='5'><b>***ลาเกินสิทธิ์การลา (Leave over right) สิทธิ์ที่เหลือ (Remaining) = {สิทธิ์ที่เหลือ} <br/></b></font><br/></if:แสดงลาเกินสิทธิ์>" & vbCrLf & _
             "<font color='blue' face='Tahoma' size='3'><b>" & vbCrLf & _
             "{ชื่อการลา}" & vbCrLf & _
             "<br/><br/>" & vbCrLf & _
             "Leave entitlement สิทธิ์ตามระเบียบ บริษัทฯ (Day - Hour : Minute) = " & vbCrLf & _
             "{สิทธิ์ตามระเบียบบริษัท}" & vbCrLf & _
             "<br/><br/>" & vbCrLf & _
             "Accumulate of this year ยอดลาสะสมในรอบปี (Day - Hour : minute) = " & vbCrLf & _
             "{ยอดลาสะสมในรอบปี}" & vbCrLf & _
             "<br/><br/>" & vbCrLf & _
             "Remaining สิทธิ์ที่เหลือ (Day - Hour : minute) = " & vbCrLf & _
             "{สิทธิ์ที่เหลือ}" & vbCrLf & _
             "<br/></b></font></div></td></tr><tr><td><b>ชนิดการลา (Type of leave)</b></td><td>: {ชนิดการลา} </td></tr>" & vbCrLf & _
             "<tr><td><b>เหตุผลในการลา (Reason)</b></td><td>: {เหตุผลในการลา} </td></tr>" & vbCrLf & _
             "<tr><td><b>ชื่อผู้รับมอบหมายงาน (Person assigned during leave)</b></td><td>: {ชื่อผู้รับมอบหมายงาน} </td></tr>" & vbCrLf & _
             "<tr><td><b>วันที่เริ่มลา (Beginning date)</b></td><td>: {วันที่เริ่มลา} </td></tr>" & vbCrLf & _
             "<tr><td><b>วันสิ้นสุดการลา (Ending date)</b></td><td>: {วันสิ้นสุดการลา} </td></tr>" & vbCrLf & _
             "<tr><td><b>จากเวลา (Beginning time)</b></td><td>: {จากเวลา} </td></tr>" & vbCrLf & _
             "<tr><td><b>ถึงเวลา (Ending time)</b></td><td>: {ถึงเวลา} </td></tr>" & vbCrLf & _
             "<tr><td><b>จำนวนวันลา (Total)</b></td><td>: {จำนวนวันลา} </td></tr>" & vbCrLf & _
             "</table><br><br>"
    ''' <summary>
    ''' A single anchor line plus a break, kept apart from the bodies so it can be appended after
    ''' any of them.
    ''' </summary>
    Dim mailFooter As String = "<a href='http://www.google.com'>Click ที่นี่เพื่อเข้าสู่ หน้า web</a><br>"
    ''' <summary>
    ''' Cancel-leave body; it uses the same leave tokens as the request template but has no
    ''' conditional blocks and lays the fields out as &lt;br&gt; lines, not table rows.
    ''' </summary>
    Dim mailCancelLeave As String = "<FONT color='#0000ff' size='5'>CANCEL LEAVE (ยกเลิก การลา)</FONT>" & vbCrLf & _
                "<br><br>พนักงานที่ขอลา (Employee): {ชื่อพนักงาน} " & vbCrLf & _
                "<br><br>ความประสงค์ของการลา (Purpose of leave): {ชื่อการลา} " & vbCrLf & _
                "<br><br>ชนิดการลา (Type of leave): {ชนิดการลา} " & vbCrLf & _
                "<br><br>เหตุผลในการลา (Reason): {เหตุผลในการลา}" & vbCrLf & _
                "<br><br>ชื่อผู้รับมอบหมายงาน (Person assigned during leave): {ชื่อผู้รับมอบหมายงาน}" & vbCrLf & _
                "<br><br>วันที่เริ่มลา (Beginning date): {วันที่เริ่มลา} " & vbCrLf & _
                "<br><br>วันสิ้นสุดการลา (Ending date): {วันสิ้นสุดการลา} " & vbCrLf & _
                "<br><br>จากเวลา (Beginning time): {จากเวลา}" & vbCrLf & _
                "<br><br>ถึงเวลา (Ending time): {ถึงเวลา}" & vbCrLf & _
                "<br><br>จำนวนวันลา (total): {จำนวนวันลา}" & vbCrLf & _
                "<br><br>"
    ''' <summary>
    ''' Approval-result body for leave: three leading &lt;if:…&gt; blocks cover approved, rejected
    ''' and sent to the next approver, followed by the request table. There are seven comment
    ''' blocks, one CommentR and Comment1 to Comment6, each naming an approver token with a matching
    ''' comment token, so up to six numbered approvers can be shown.
    ''' </summary>
    Dim mailApproveLeave As String = "<if:ถ้าอนุมัติ>" & vbCrLf & _
                "<FONT color='#0000ff' size='5'>ผลการอนุมัติ (Result) : {ผลการอนุมัติ}</FONT><br/>" & vbCrLf & _
                "</if:ถ้าอนุมัติ>" & vbCrLf & _
                "<if:ถ้าไม่อนุมัติ>" & vbCrLf & _
                "<FONT color='Red' size='5'>ผลการอนุมัติ (Result) : {ผลการอนุมัติ}</FONT><br/>" & vbCrLf & _
                "</if:ถ้าไม่อนุมัติ>" & vbCrLf & _
                "<if:ถ้าส่งให้ลำดับถัดไปอนุมัติ>" & vbCrLf & _
                "<FONT color='#0000ff' size='5'>{คุณคือผู้อนุมัติลำดับที่}</FONT><br>" & vbCrLf & _
                "</if:ถ้าส่งให้ลำดับถัดไปอนุมัติ>" & vbCrLf & _
                "<br><br><table border='0'>" & vbCrLf & _
                "<tr><td width='335'><b>พนักงานที่ขอลา (Employee)</b></td><td>: {ชื่อพนักงาน} </td></tr>" & vbCrLf & _
                "<tr><td><b>ความประสงค์ของการลา (Purpose of leave)</b></td><td>: {ชื่อการลา} </td></tr>" & vbCrLf & _
                "<tr><td><b>ชนิดการลา (Type of leave)</b></td><td>: {ชนิดการลา} </td></tr>" & vbCrLf & _
                "<tr><td><b>เหตุผลในการลา (Reason)</b></td><td>: {เหตุผลในการลา}</td></tr>" & vbCrLf & _
                "<tr><td><b>ชื่อผู้รับมอบหมายงาน (Person assigned during leave)</b></td><td>: {ชื่อผู้รับมอบหมายงาน}</td></tr>" & vbCrLf & _
                "<tr><td><b>วันที่เริ่มลา (Beginning date)</b></td><td>: {วันที่เริ่มลา}</td></tr>" & vbCrLf & _
                "<tr><td><b>วันสิ้นสุดการลา (Ending date)</b></td><td>: {วันสิ้นสุดการลา} </td></tr>" & vbCrLf & _
                "<tr><td><b>จากเวลา (Beginning time)</b></td><td>: {จากเวลา}</td></tr>" & vbCrLf & _
                "<tr><td><b>ถึงเวลา (Ending time)</b></td><td>: {ถึงเวลา}</td></tr>" & vbCrLf & _
                "<tr><td><b>จำนวนวันลา (total)</b></td><td>: {จำนวนวันลา}</td></tr>" & vbCrLf & _
                "<if:CommentR><tr><td><b>ความคิดเห็นผู้อนุมัติ (comment)</b><br/>{ความเห็น1}</td><td>: </td></tr></if:CommentR>" & vbCrLf & _
                "<if:Comment1><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 1 (comment1)</b><br/>{ผู้อนุมัติ1}</td><td>: {ความเห็น1}</td></tr></if:Comment1>" & vbCrLf & _
                "<if:Comment2><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 2 (comment2)</b><br/>{ผู้อนุมัติ2}</td><td>: {ความเห็น2}</td></tr></if:Comment2>" & vbCrLf & _
                "<if:Comment3><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 3 (comment3)</b><br/>{ผู้อนุมัติ3}</td><td>: {ความเห็น3}</td></tr></if:Comment3>" & vbCrLf & _
                "<if:Comment4><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 4 (comment4)</b><br/>{ผู้อนุมัติ4}</td><td>: {ความเห็น4}</td></tr></if:Comment4>" & vbCrLf & _
                "<if:Comment5><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 5 (comment5)</b><br/>{ผู้อนุมัติ5}</td><td>: {ความเห็น5}</td></tr></if:Comment5>" & vbCrLf & _
                "<if:Comment6><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 6 (comment6)</b><br/>{ผู้อนุมัติ6}</td><td>: {ความเห็น6}</td></tr></if:Comment6>" & vbCrLf & _
                "</table>"

    ''' <summary>
    ''' New overtime request body. It offers two date rows, &lt;if:ถ้าขอเป็นช่วงวัน&gt; showing
    ''' {วันที่ขอ} - {วันที่สิ้นสุด} for a range and &lt;if:ถ้าขอวันเดียว&gt; showing {วันที่ขอ}
    ''' alone for a single day. If both blocks are kept, the start date prints twice.
    ''' </summary>
    Dim mailAddOT As String = "<b>ท่านมีใบขอโอทีเพื่อรอการอนุมัติดังนี้ (You have request for overtime as following for approve)</b><br>" & vbCrLf & _
            "<table border='0'>" & vbCrLf & _
            "<tr><td><b>ประเภท OT (OT Type)</b></td><td>: {ประเภทโอที}</td></tr>" & vbCrLf & _
            "<tr><td><b>ชื่องาน (Job name)</b></td><td>: {ชื่องาน}</td></tr>" & vbCrLf & _
            "<tr><td><b>หมายเหตุ (Remark)</b></td><td>: {หมายเหตุ}</td></tr>" & vbCrLf & _
            "<if:ถ้าขอเป็นช่วงวัน>" & vbCrLf & _
            "<tr><td><b>จากวันที่ถึงวันที่ (From-to date)</b></td><td>: {วันที่ขอ} - {วันที่สิ้นสุด}</td></tr>" & vbCrLf & _
            "</if:ถ้าขอเป็นช่วงวัน>" & vbCrLf & _
            "<if:ถ้าขอวันเดียว>" & vbCrLf & _
            "<tr><td><b>วันที่ขอ (Date of ot)</b></td><td>: {วันที่ขอ}</td></tr>" & vbCrLf & _
            "</if:ถ้าขอวันเดียว>" & vbCrLf & _
            "<tr><td><b>จากเวลาถึงเวลา (From-to time)</b></td><td>: {เวลา}</td></tr>" & vbCrLf & _
            "<tr><td width='335'><b>พนักงานที่ขอโอที (Employee)</b></td><td>: {ชื่อพนักงานที่ขอทำโอที}</td></tr>" & vbCrLf & _
            "<tr><td><b>รวมเวลา (Total time)</b></td><td>: {รวมเวลา}</td></tr>" & vbCrLf & _
            "</table>"
    ''' <summary>
    ''' Approval-result body for overtime, built like the leave version with the same three result
    ''' blocks. The pending-approver block repeats the request heading here. It has only Comment1 to
    ''' Comment5, one fewer than the leave approval template, and it always shows {วันที่ขอ} alone,
    ''' with no date-range variant.
    ''' </summary>
    Dim mailApproveOT As String = "<if:ถ้าอนุมัติ>" & vbCrLf & _
            "<FONT color='#0000ff' size='5'>ผลการอนุมัติ (Result) : {ผลการอนุมัติ}</FONT><br/>" & vbCrLf & _
            "</if:ถ้าอนุมัติ>" & vbCrLf & _
            "<if:ถ้าไม่อนุมัติ>" & vbCrLf & _
            "<FONT color='Red' size='5'>ผลการอนุมัติ (Result) : {ผลการอนุมัติ}</FONT><br/>" & vbCrLf & _
            "</if:ถ้าไม่อนุมัติ>" & vbCrLf & _
            "<if:ถ้าส่งให้ลำดับถัดไปอนุมัติ>" & vbCrLf & _
            "<b>ท่านมีใบขอโอทีเพื่อรอการอนุมัติดังนี้ (You have request for overtime as following for approve)</b><br/><FONT color='#0000ff' size='5'>{คุณคือผู้อนุมัติลำดับที่}</FONT><br>" & vbCrLf & _
            "</if:ถ้าส่งให้ลำดับถัดไปอนุมัติ>" & vbCrLf & _
            "<table border='0'>" & vbCrLf & _
            "<tr><td width='335'><b>พนักงานที่ขอโอที (Employee)</b></td><td>: {ชื่อพนักงานที่ขอทำโอที}</td></tr>" & vbCrLf & _
            "<tr><td><b>ประเภท OT (OT Type)</b></td><td>: {ประเภทโอที}</td></tr>" & vbCrLf & _
            "<tr><td><b>ชื่องาน (Job name)</b></td><td>: {ชื่องาน}</td></tr>" & vbCrLf & _
            "<tr><td><b>หมายเหตุ (Remark)</b></td><td>: {หมายเหตุ}</td></tr>" & vbCrLf & _
            "<tr><td><b>วันที่ขอ (Date of ot)</b></td><td>: {วันที่ขอ}</td></tr>" & vbCrLf & _
            "<tr><td><b>จากเวลาถึงเวลา (From-to time)</b></td><td>: {เวลา}</td></tr>" & vbCrLf & _
            "<tr><td><b>รวมเวลา (Total time)</b></td><td>: {รวมเวลา}</td></tr>" & vbCrLf & _
            "<if:Comment1><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 1 (comment1)</b><br/>{ผู้อนุมัติ1}</td><td>: {ความเห็น1}</td></tr></if:Comment1>" & vbCrLf & _
            "<if:Comment2><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 2 (comment2)</b><br/>{ผู้อนุมัติ2}</td><td>: {ความเห็น2}</td></tr></if:Comment2>" & vbCrLf & _
            "<if:Comment3><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 3 (comment3)</b><br/>{ผู้อนุมัติ3}</td><td>: {ความเห็น3}</td></tr></if:Comment3>" & vbCrLf & _
            "<if:Comment4><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 4 (comment4)</b><br/>{ผู้อนุมัติ4}</td><td>: {ความเห็น4}</td></tr></if:Comment4>" & vbCrLf & _
            "<if:Comment5><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 5 (comment5)</b><br/>{ผู้อนุมัติ5}</td><td>: {ความเห็น5}</td></tr></if:Comment5>" & vbCrLf & _
            "</table><br/>"

    ''' <summary>
    ''' New time in-out request body. Time in and time out each have their own token and status
    ''' token ({เวลาเข้า}/{สถานะเข้า}, {เวลาออก}/{สถานะออก}), so one request can carry both punches.
    ''' </summary>
    Dim mailAddTimeInOut As String = "<b>ท่านมีคำขอลงเวลาเพื่อรอการอนุมัติดังนี้ (You have request for Time in-out as following for approve)</b>" & vbCrLf & _
            "<table border='0'>" & vbCrLf & _
            "<tr><td width='335'><b>พนักงาน (Employee)</b></td><td>: {ชื่อพนักงาน}</td></tr>" & vbCrLf & _
            "<tr><td><b>รหัสบัตรรูด (Card ID)</b></td><td>: {รหัสบัตรรูด}</td></tr>" & vbCrLf & _
            "<tr><td><b>วันที่ขอลงเวลาทำงาน (Date)</b></td><td>: {วันที่}</td></tr>" & vbCrLf & _
            "<tr><td><b>เวลาเข้า (Time in)</b></td><td>: {เวลาเข้า}</td></tr>" & vbCrLf & _
            "<tr><td><b>สถานะ (Status)</b></td><td>: {สถานะเข้า}</td></tr>" & vbCrLf & _
            "<tr><td><b>เวลาออก (Time out)</b></td><td>: {เวลาออก}</td></tr>" & vbCrLf & _
            "<tr><td><b>สถานะ (Status)</b></td><td>: {สถานะออก}</td></tr>" & vbCrLf & _
            "<tr><td><b>หมายเหตุ (Remark)</b></td><td>: {หมายเหตุ}</td></tr>" & vbCrLf & _
            "</table><br/><br/><br/>"

    ''' <summary>
    ''' Approval body for time in-out. Unlike the request template it has one {เวลา} and one {สถานะ}
    ''' token, so values filled for the request template's in/out token names do not match here. The
    ''' {คุณคือผู้อนุมัติลำดับที่} line is outside any &lt;if:…&gt; block, so it is always present,
    ''' and Comment1 to Comment5 follow as optional rows.
    ''' </summary>
    Dim mailApproveTimeInOut As String = "<b>ท่านมีคำขอลงเวลาเพื่อรอการอนุมัติดังนี้ (You have request for Time in-out as following for approve)</b><br/>" & vbCrLf & _
            "<FONT color='#0000ff' size='5'>{คุณคือผู้อนุมัติลำดับที่}</FONT><br />" & vbCrLf & _
            "<table border='0'>" & vbCrLf & _
            "<tr><td width='335'><b>พนักงาน (Employee)</b></td><td>: {ชื่อพนักงาน}</td></tr>" & vbCrLf & _
            "<tr><td><b>รหัสบัตรรูด (Card ID)</b></td><td>: {รหัสบัตรรูด}</td></tr>" & vbCrLf & _
            "<tr><td><b>วันที่ขอลงเวลาทำงาน (Date)</b></td><td>: {วันที่}</td></tr>" & vbCrLf & _
            "<tr><td><b>เวลา (Time in)</b></td><td>: {เวลา}</td></tr>" & vbCrLf & _
            "<tr><td><b>สถานะ (Status)</b></td><td>: {สถานะ}</td></tr>" & vbCrLf & _
            "<tr><td><b>หมายเหตุ (Remark)</b></td><td>: {หมายเหตุ}</td></tr>" & vbCrLf & _
            "<if:Comment1><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 1 (comment1)</b><br/>{ผู้อนุมัติ1}</td><td>: {ความเห็น1}</td></tr></if:Comment1>" & vbCrLf & _
            "<if:Comment2><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 2 (comment2)</b><br/>{ผู้อนุมัติ2}</td><td>: {ความเห็น2}</td></tr></if:Comment2>" & vbCrLf & _
            "<if:Comment3><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 3 (comment3)</b><br/>{ผู้อนุมัติ3}</td><td>: {ความเห็น3}</td></tr></if:Comment3>" & vbCrLf & _
            "<if:Comment4><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 4 (comment4)</b><br/>{ผู้อนุมัติ4}</td><td>: {ความเห็น4}</td></tr></if:Comment4>" & vbCrLf & _
            "<if:Comment5><tr><td><b>ความคิดเห็นผู้อนุมัติลำดับที่ 5 (comment5)</b><br/>{ผู้อนุมัติ5}</td><td>: {ความเห็น5}</td></tr></if:Comment5>" & vbCrLf & _
            "</table><br/><br/><br/>"

    ''' <summary>
    ''' By the time InitializeComponent runs, every field initializer above, including the Mydata
    ''' construction, has already executed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call; on the finalizer path it is False,
        ' and managed components must not be touched then.
        If disposing Then
            ' components stays Nothing when the designer adds no container-tracked components, so
            ' it is checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Always reached, whatever the value of disposing, so the base Form releases its window
        ' handle and resources on both paths.
        MyBase.Dispose(disposing)
    End Sub
End Class
