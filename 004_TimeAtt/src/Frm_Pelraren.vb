' Shows the record with ID 1 of TAM_ApproveLeaveLevel_Pelraren as text spread over groups of
' day-range and lead-time boxes, one group per leave type, and then reshapes the form for two
' process types. The load handler clears and refills the shared ds_Table through da_Table and
' reads its first row. It copies each column into the text box of the same name, and only after
' that hides, moves or relabels controls according to LoginTime.TypeProcess. Every box is filled
' before any hiding happens, so hidden boxes still hold their loaded values. Button1 closes the
' form.
Imports System
Imports Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class Frm_Pelraren
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes the form without touching ds_Table, so nothing typed into the text boxes is written
    ''' back from here.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs in three stages: reset the cached table, copy row ID=1 into the boxes, then apply a
    ''' TypeProcess-specific layout. Only the values 157 and 201 change the layout, and any other
    ''' value leaves the designer layout as it is.
    ''' </summary>
    Private Sub Frm_Pelraren_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Clearing first stops rows from an earlier opening from piling up in the shared table. On
        ' the first load the table is not yet in ds_Table, so Tables(...) returns Nothing and
        ' Clear throws; the empty Catch swallows that and lets the load go on.
        Try
            ds_Table.Tables("TAM_ApproveLeaveLevel_Pelraren").Clear()
        Catch ex As Exception

        End Try
        ' The filter fixes the record to ID=1, so at most one settings row is expected in the
        ' table.
        sqlStr = "SELECT  * From TAM_ApproveLeaveLevel_Pelraren  Where ID=1 "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ApproveLeaveLevel_Pelraren", False)

        Dim dr As DataRow
        ' Rows(0) assumes the row with ID=1 exists; if the query returns nothing, it throws
        ' IndexOutOfRangeException and the form fails to load.
        dr = ds_Table.Tables("TAM_ApproveLeaveLevel_Pelraren").Rows(0)

        'ลากิจ
        BeforeVocation_DayFrom1.Text = dr("BeforeVocation_DayFrom1")
        ' Each assignment converts the column value to String implicitly, and a DBNull in any
        ' column raises InvalidCastException, so every column read here must be non-null. Column
        ' names and control names match one to one, so a new field needs both a column and a box
        ' with the same name.
        BeforeVocation_DayFrom2.Text = dr("BeforeVocation_DayFrom2")
        BeforeVocation_DayFrom3.Text = dr("BeforeVocation_DayFrom3")
        BeforeVocation_DayFrom4.Text = dr("BeforeVocation_DayFrom4")

        ' The number at the end of each name groups one DayFrom, one DayTo and, where present, one
        ' LeaveBefore box into a single row.
        BeforeVocation_DayTo1.Text = dr("BeforeVocation_DayTo1")
        BeforeVocation_DayTo2.Text = dr("BeforeVocation_DayTo2")
        BeforeVocation_DayTo3.Text = dr("BeforeVocation_DayTo3")
        BeforeVocation_DayTo4.Text = dr("BeforeVocation_DayTo4")

        BeforeVocation_LeaveBefore1.Text = dr("BeforeVocation_LeaveBefore1")
        BeforeVocation_LeaveBefore2.Text = dr("BeforeVocation_LeaveBefore2")
        BeforeVocation_LeaveBefore3.Text = dr("BeforeVocation_LeaveBefore3")
        BeforeVocation_LeaveBefore4.Text = dr("BeforeVocation_LeaveBefore4")

        'ธุระกิจ
        BeforeBusiness_DayFrom1.Text = dr("BeforeBusiness_DayFrom1")
        BeforeBusiness_DayFrom2.Text = dr("BeforeBusiness_DayFrom2")
        BeforeBusiness_DayFrom3.Text = dr("BeforeBusiness_DayFrom3")
        BeforeBusiness_DayTo1.Text = dr("BeforeBusiness_DayTo1")
        BeforeBusiness_DayTo2.Text = dr("BeforeBusiness_DayTo2")
        BeforeBusiness_DayTo3.Text = dr("BeforeBusiness_DayTo3")
        BeforeBusiness_LeaveBefore1.Text = dr("BeforeBusiness_LeaveBefore1")
        BeforeBusiness_LeaveBefore2.Text = dr("BeforeBusiness_LeaveBefore2")
        BeforeBusiness_LeaveBefore3.Text = dr("BeforeBusiness_LeaveBefore3")

        'พักร้อน
        LeaveVocation_DayFrom1.Text = dr("LeaveVocation_DayFrom1")
        LeaveVocation_DayFrom2.Text = dr("LeaveVocation_DayFrom2")
        LeaveVocation_DayFrom3.Text = dr("LeaveVocation_DayFrom3")
        LeaveVocation_DayFrom4.Text = dr("LeaveVocation_DayFrom4")
        LeaveVocation_DayTo1.Text = dr("LeaveVocation_DayTo1")
        LeaveVocation_DayTo2.Text = dr("LeaveVocation_DayTo2")
        LeaveVocation_DayTo3.Text = dr("LeaveVocation_DayTo3")
        LeaveVocation_DayTo4.Text = dr("LeaveVocation_DayTo4")

        'อุปสมบท
        LeaveMonk_DayFrom1.Text = dr("LeaveMonk_DayFrom1")
        LeaveMonk_DayFrom2.Text = dr("LeaveMonk_DayFrom2")
        LeaveMonk_DayFrom3.Text = dr("LeaveMonk_DayFrom3")
        LeaveMonk_DayFrom4.Text = dr("LeaveMonk_DayFrom4")
        LeaveMonk_DayTo1.Text = dr("LeaveMonk_DayTo1")
        LeaveMonk_DayTo2.Text = dr("LeaveMonk_DayTo2")
        LeaveMonk_DayTo3.Text = dr("LeaveMonk_DayTo3")
        LeaveMonk_DayTo4.Text = dr("LeaveMonk_DayTo4")
        'ศึกษาอบรม
        BeforeMonk_DayFrom1.Text = dr("BeforeMonk_DayFrom1")
        BeforeMonk_DayFrom2.Text = dr("BeforeMonk_DayFrom2")
        BeforeMonk_DayFrom3.Text = dr("BeforeMonk_DayFrom3")
        BeforeMonk_DayFrom4.Text = dr("BeforeMonk_DayFrom4")
        ' This group runs to five rows, while the others run to three or four.
        BeforeMonk_DayFrom5.Text = dr("BeforeMonk_DayFrom5")
        BeforeMonk_DayTo1.Text = dr("BeforeMonk_DayTo1")
        BeforeMonk_DayTo2.Text = dr("BeforeMonk_DayTo2")
        BeforeMonk_DayTo3.Text = dr("BeforeMonk_DayTo3")
        BeforeMonk_DayTo4.Text = dr("BeforeMonk_DayTo4")
        BeforeMonk_DayTo5.Text = dr("BeforeMonk_DayTo5")
        BeforeMonk_LeaveBefore1.Text = dr("BeforeMonk_LeaveBefore1")
        BeforeMonk_LeaveBefore2.Text = dr("BeforeMonk_LeaveBefore2")
        BeforeMonk_LeaveBefore3.Text = dr("BeforeMonk_LeaveBefore3")
        BeforeMonk_LeaveBefore4.Text = dr("BeforeMonk_LeaveBefore4")
        BeforeMonk_LeaveBefore5.Text = dr("BeforeMonk_LeaveBefore5")
        'ปฏิบัติงาน
        LeaveBusiness_DayFrom1.Text = dr("LeaveBusiness_DayFrom1")
        LeaveBusiness_DayFrom2.Text = dr("LeaveBusiness_DayFrom2")
        LeaveBusiness_DayFrom3.Text = dr("LeaveBusiness_DayFrom3")
        LeaveBusiness_DayTo1.Text = dr("LeaveBusiness_DayTo1")
        LeaveBusiness_DayTo2.Text = dr("LeaveBusiness_DayTo2")
        LeaveBusiness_DayTo3.Text = dr("LeaveBusiness_DayTo3")
        'ป่วย
        LeaveSick_DayFrom1.Text = dr("LeaveSick_DayFrom1")
        LeaveSick_DayFrom2.Text = dr("LeaveSick_DayFrom2")
        LeaveSick_DayFrom3.Text = dr("LeaveSick_DayFrom3")
        LeaveSick_DayFrom4.Text = dr("LeaveSick_DayFrom4")
        LeaveSick_DayTo1.Text = dr("LeaveSick_DayTo1")
        LeaveSick_DayTo2.Text = dr("LeaveSick_DayTo2")
        LeaveSick_DayTo3.Text = dr("LeaveSick_DayTo3")
        LeaveSick_DayTo4.Text = dr("LeaveSick_DayTo4")

        'Nopay
        LeaveNoPay_DayFrom1.Text = dr("LeaveNoPay_DayFrom1")
        LeaveNoPay_DayFrom2.Text = dr("LeaveNoPay_DayFrom2")
        LeaveNoPay_DayFrom3.Text = dr("LeaveNoPay_DayFrom3")
        LeaveNoPay_DayFrom4.Text = dr("LeaveNoPay_DayFrom4")
        LeaveNoPay_DayTo1.Text = dr("LeaveNoPay_DayTo1")
        LeaveNoPay_DayTo2.Text = dr("LeaveNoPay_DayTo2")
        LeaveNoPay_DayTo3.Text = dr("LeaveNoPay_DayTo3")
        LeaveNoPay_DayTo4.Text = dr("LeaveNoPay_DayTo4")

        BeforeNoPay_DayFrom1.Text = dr("BeforeNoPay_DayFrom1")
        BeforeNoPay_DayFrom2.Text = dr("BeforeNoPay_DayFrom2")
        BeforeNoPay_DayFrom3.Text = dr("BeforeNoPay_DayFrom3")
        BeforeNoPay_DayFrom4.Text = dr("BeforeNoPay_DayFrom4")
        BeforeNoPay_DayTo1.Text = dr("BeforeNoPay_DayTo1")
        BeforeNoPay_DayTo2.Text = dr("BeforeNoPay_DayTo2")
        BeforeNoPay_DayTo3.Text = dr("BeforeNoPay_DayTo3")
        BeforeNoPay_DayTo4.Text = dr("BeforeNoPay_DayTo4")

        BeforeNoPay_LeaveBefore1.Text = dr("BeforeNoPay_LeaveBefore1")
        BeforeNoPay_LeaveBefore2.Text = dr("BeforeNoPay_LeaveBefore2")
        BeforeNoPay_LeaveBefore3.Text = dr("BeforeNoPay_LeaveBefore3")
        BeforeNoPay_LeaveBefore4.Text = dr("BeforeNoPay_LeaveBefore4")

        'คลอดบุตร
        LeaveBirth_DayFrom1.Text = dr("LeaveBirth_DayFrom1")
        ' These pairs are read in From/To order per row rather than all From boxes first; since
        ' each assignment is independent, the order has no effect.
        LeaveBirth_DayTo1.Text = dr("LeaveBirth_DayTo1")
        LeaveBirth_DayFrom2.Text = dr("LeaveBirth_DayFrom2")
        LeaveBirth_DayTo2.Text = dr("LeaveBirth_DayTo2")
        LeaveBirth_DayFrom3.Text = dr("LeaveBirth_DayFrom3")
        LeaveBirth_DayTo3.Text = dr("LeaveBirth_DayTo3")
        LeaveBirth_DayFrom4.Text = dr("LeaveBirth_DayFrom4")
        LeaveBirth_DayTo4.Text = dr("LeaveBirth_DayTo4")
        'ทหาร     
        LeaveMilitary_DayFrom1.Text = dr("LeaveMilitary_DayFrom1")
        LeaveMilitary_DayTo1.Text = dr("LeaveMilitary_DayTo1")
        LeaveMilitary_DayFrom2.Text = dr("LeaveMilitary_DayFrom2")
        LeaveMilitary_DayTo2.Text = dr("LeaveMilitary_DayTo2")
        LeaveMilitary_DayFrom3.Text = dr("LeaveMilitary_DayFrom3")
        LeaveMilitary_DayTo3.Text = dr("LeaveMilitary_DayTo3")
        LeaveMilitary_DayFrom4.Text = dr("LeaveMilitary_DayFrom4")
        LeaveMilitary_DayTo4.Text = dr("LeaveMilitary_DayTo4")
        'OT
        LeaveOT_DayFrom1.Text = dr("LeaveOT_DayFrom1")
        LeaveOT_DayTo1.Text = dr("LeaveOT_DayTo1")
        LeaveOT_DayFrom2.Text = dr("LeaveOT_DayFrom2")
        LeaveOT_DayTo2.Text = dr("LeaveOT_DayTo2")
        LeaveOT_DayFrom3.Text = dr("LeaveOT_DayFrom3")
        LeaveOT_DayTo3.Text = dr("LeaveOT_DayTo3")
        LeaveOT_DayFrom4.Text = dr("LeaveOT_DayFrom4")
        LeaveOT_DayTo4.Text = dr("LeaveOT_DayTo4")

        ' Layout for type 157: hides six groups and keeps GroupBox3 and GroupBox5 side by side.
        ' Controls hidden here keep the text loaded above, because hiding does not clear them.
        If LoginTime.TypeProcess = 157 Then
            GroupBox13.Visible = False
            GroupBox1.Visible = False
            GroupBox2.Visible = False
            GroupBox7.Visible = False
            GroupBox4.Visible = False
            GroupBox6.Visible = False

            ' GroupBox13 is hidden but keeps its designer position and size, so it serves as the
            ' anchor for placing the remaining controls.
            GroupBox3.Left = GroupBox13.Left

            ' Puts GroupBox5 10 pixels to the right of GroupBox3. For example, GroupBox13.Left 12
            ' and GroupBox3.Width 300 give GroupBox5.Left 322.
            GroupBox5.Left = GroupBox13.Left + 10 + GroupBox3.Width

            ' Button2 lines up with GroupBox5's left edge, and Button1 follows 10 pixels after
            ' Button2. With Button2 at 322 and 75 pixels wide, Button1.Left is 407.
            Button2.Left = GroupBox13.Left + 10 + GroupBox3.Width

            Button1.Left = Button2.Left + 10 + Button2.Width

            ' Both buttons sit 10 pixels below GroupBox13's bottom edge, so Top 8 and Height 250
            ' put them at 268.
            Button2.Top = GroupBox13.Height + GroupBox13.Top + 10

            Button1.Top = GroupBox13.Height + GroupBox13.Top + 10


            ' The form size comes from the two visible groups plus fixed margins. Widths 300 and
            ' 280 give 615, and a GroupBox3 height of 250 with a 23-pixel button gives 323; the
            ' height uses GroupBox3 only.
            Me.Width = GroupBox3.Width + GroupBox5.Width + 35
            Me.Height = GroupBox3.Height + Button1.Height + 50
            ' GroupBox3's caption comes from LoginTime.Leave(1), and concatenating with & yields a
            ' String for the Text property.
            GroupBox3.Text = LoginTime.Leave(1) & ""
            GroupBox5.Text = "การลากิจ"
            'ลากิจ
            Label43.Text = "วัน 1>>HR"
            ' Each row's label shows a chain of steps ending at HR, one step longer per row,
            ' running from 1>>HR up to 1>>2>>3>>4>>HR.
            Label42.Text = "วัน 1>>2>>HR"
            Label41.Text = "วัน 1>>2>>3>>HR"
            Label80.Text = "วัน 1>>2>>3>>4>>HR"
            'Vacation
            Label62.Text = "วัน 1>>HR"
            ' The same four chains are repeated for the rows of the second group.
            Label61.Text = "วัน 1>>2>>HR"
            Label60.Text = "วัน 1>>2>>3>>HR"
            Label58.Text = "วัน 1>>2>>3>>4>>HR"

        End If
        ' Layout for type 201, which never runs together with the block above because TypeProcess
        ' cannot equal both values. It hides fourth rows and LeaveBefore boxes in several groups,
        ' then whole field sets, and hides GroupBox3 to GroupBox7, leaving GroupBox1, GroupBox2
        ' and GroupBox13 visible.
        If LoginTime.TypeProcess = 201 Then
            GroupBox7.Visible = False
            GroupBox6.Visible = False


            ' Copies Label42's designer text onto Label43, which stays visible while Label42 is
            ' hidden further down.
            Label43.Text = Label42.Text
            Label12.Visible = False
            BeforeVocation_LeaveBefore1.Visible = False
            BeforeVocation_LeaveBefore2.Visible = False
            BeforeVocation_LeaveBefore3.Visible = False
            BeforeVocation_LeaveBefore4.Visible = False
            Label77.Visible = False
            BeforeVocation_DayTo4.Visible = False
            BeforeVocation_DayFrom4.Visible = False
            LeaveVocation_DayFrom4.Visible = False
            Label76.Visible = False
            LeaveVocation_DayTo4.Visible = False
            Label75.Visible = False

            'ธุระกิจ
            Label25.Visible = False
            BeforeBusiness_LeaveBefore1.Visible = False
            BeforeBusiness_LeaveBefore2.Visible = False
            BeforeBusiness_LeaveBefore3.Visible = False

            'ป่วย
            LeaveSick_DayFrom4.Visible = False
            Label79.Visible = False
            LeaveSick_DayTo4.Visible = False
            Label78.Visible = False


            'คลอดบุตร
            Label47.Visible = False
            Label42.Visible = False
            Label46.Visible = False
            Label41.Visible = False
            Label80.Visible = False
            Label81.Visible = False
            LeaveBirth_DayFrom2.Visible = False
            LeaveBirth_DayTo2.Visible = False
            LeaveBirth_DayFrom3.Visible = False
            LeaveBirth_DayTo3.Visible = False
            LeaveBirth_DayFrom4.Visible = False
            LeaveBirth_DayTo4.Visible = False
            ' Label62 remains the only visible row label in its set, since Label61, Label60 and
            ' Label58 are hidden below, and it now shows the chain 1 >> 2 >> 3 >> HR.
            Label62.Text = " 1 >> 2 >> 3 >> HR"
            Label66.Visible = False
            Label65.Visible = False
            Label68.Visible = False

            'ทหาร
            Label61.Visible = False
            Label60.Visible = False
            Label58.Visible = False
            LeaveMilitary_DayFrom2.Visible = False
            LeaveMilitary_DayTo2.Visible = False
            LeaveMilitary_DayFrom3.Visible = False
            LeaveMilitary_DayTo3.Visible = False
            LeaveMilitary_DayFrom4.Visible = False
            LeaveMilitary_DayTo4.Visible = False
            Label73.Visible = False
            Label84.Visible = False
            Label83.Visible = False
            Label49.Visible = False
            Label86.Visible = False
            Label71.Visible = False
            Label70.Visible = False
            Label51.Visible = False
            Label55.Visible = False
            Label54.Visible = False
            Label50.Visible = False

            ' Label56 gets the same three-step chain text as Label62.
            Label56.Text = " 1 >> 2 >> 3 >> HR"

            'อุปสมบท
            BeforeMonk_LeaveBefore1.Visible = False
            ' Only the first row of the BeforeMonk and LeaveMonk sets stays visible, and even its
            ' LeaveBefore box is hidden.
            BeforeMonk_DayFrom2.Visible = False
            BeforeMonk_DayTo2.Visible = False
            BeforeMonk_LeaveBefore2.Visible = False
            BeforeMonk_DayFrom3.Visible = False
            BeforeMonk_DayTo3.Visible = False
            BeforeMonk_LeaveBefore3.Visible = False
            BeforeMonk_DayFrom4.Visible = False
            BeforeMonk_DayTo4.Visible = False
            BeforeMonk_LeaveBefore4.Visible = False
            BeforeMonk_DayFrom5.Visible = False
            BeforeMonk_DayTo5.Visible = False
            BeforeMonk_LeaveBefore5.Visible = False
            LeaveMonk_DayFrom2.Visible = False
            LeaveMonk_DayTo2.Visible = False
            LeaveMonk_DayFrom3.Visible = False
            LeaveMonk_DayTo3.Visible = False
            LeaveMonk_DayFrom4.Visible = False
            LeaveMonk_DayTo4.Visible = False
            ' From here the block moves from hiding single rows to hiding whole group boxes and
            ' full field sets.
            GroupBox3.Visible = False
            GroupBox4.Visible = False
            GroupBox6.Visible = False
            GroupBox5.Visible = False

            ' GroupBox2 is moved 20 pixels left of the hidden GroupBox7's designer position into
            ' the space it frees; for example, Left 400 becomes 380.
            GroupBox2.Left = GroupBox7.Left - 20
            Label14.Visible = False
            Label3.Visible = False
            Label11.Visible = False
            Label12.Visible = False
            Label113.Visible = False
            Label112.Visible = False
            Label111.Visible = False

            Label77.Visible = False
            ' All BeforeVocation boxes are now hidden, including rows 1 to 3 that the earlier
            ' lines left visible.
            BeforeVocation_DayFrom1.Visible = False
            BeforeVocation_DayTo1.Visible = False
            BeforeVocation_LeaveBefore1.Visible = False
            BeforeVocation_DayFrom2.Visible = False
            BeforeVocation_DayTo2.Visible = False
            BeforeVocation_LeaveBefore2.Visible = False
            BeforeVocation_DayFrom3.Visible = False
            BeforeVocation_DayTo3.Visible = False
            BeforeVocation_LeaveBefore3.Visible = False
            BeforeVocation_DayFrom4.Visible = False
            BeforeVocation_DayTo4.Visible = False
            BeforeVocation_LeaveBefore4.Visible = False


            Label15.Visible = False
            Label27.Visible = False
            Label26.Visible = False
            Label25.Visible = False
            Label30.Visible = False
            Label29.Visible = False
            Label28.Visible = False

            ' Likewise, every BeforeBusiness box is hidden; their loaded values remain but cannot
            ' be seen or edited.
            BeforeBusiness_DayFrom1.Visible = False
            BeforeBusiness_DayTo1.Visible = False
            BeforeBusiness_LeaveBefore1.Visible = False
            BeforeBusiness_DayFrom2.Visible = False
            BeforeBusiness_DayTo2.Visible = False
            BeforeBusiness_LeaveBefore2.Visible = False
            BeforeBusiness_DayFrom3.Visible = False
            BeforeBusiness_DayTo3.Visible = False
            BeforeBusiness_LeaveBefore3.Visible = False


            ' GroupBox13 keeps its place, but its caption is replaced with fixed Thai text.
            GroupBox13.Text = "พักร้อน"
        End If
    End Sub
End Class
