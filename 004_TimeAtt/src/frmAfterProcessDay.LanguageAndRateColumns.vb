' Localises the after-process-day screen and gates its overtime-rate columns by user permission,
' as part of the frmAfterProcessDay form class. LoadLang runs only when the session language is
' English: it replaces the captions of labels, the button bar group, the person combo, menu items
' and many gexTime columns with text from LoginTime.Ck_Label, TMsg members or fixed English
' strings. QuateRio looks up a program-permission row for the logged-in user and shows or hides
' seven OT columns in gexTime to match. Both methods write to gexTime.Tables(0), so they need the
' grid's root table and its columns to exist before they run.
Imports System.Data.OleDb
Imports Janus.Windows.GridEX
Imports Excel = Microsoft.Office.Interop.Excel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Public Class frmAfterProcessDay
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Used by QuateRio to fill the permission query dataset.
    ''' </summary>
    Dim da_Navigation As New Mydata(adoConn, "", "") 'Data Navigation Record

    ''' <summary>
    ''' Controls are declared WithEvents so handlers elsewhere in the class can bind to them with
    ''' Handles clauses. The ones written by LoadLang and QuateRio must be created before those
    ''' methods run, or the property assignments throw NullReferenceException.
    ''' </summary>
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ButtonBar1 As Janus.Windows.ButtonBar.ButtonBar
    Friend WithEvents gexTree As Janus.Windows.GridEX.GridEX
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents mcc_PersonID As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem51 As System.Windows.Forms.MenuItem
    Friend WithEvents MPTA1 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    ''' <summary>
    ''' A new ConnLoadTableMaster is created with each instance of the form, at field
    ''' initialisation, before the constructor body runs.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster

    ''' <summary>
    ''' When Lang is anything other than "E", nothing is changed and every control keeps its
    ''' existing text. LoadLabel is called with the form name ahead of the numbered Ck_Label lookups
    ''' that follow, which all pass the same form name.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            ButtonBar1.Groups(0).Text = LoginTime.Ck_Label(Me.Name, 1)  'หน้า หลัก
            Label11.Text = LoginTime.Ck_Label(Me.Name, 2)  'ชื่อ-สกุล
            Button1.Text = LoginTime.Ck_Label(Me.Name, 3)
            Label9.Text = LoginTime.Ck_Label(Me.Name, 4)   'เดือน
            Label10.Text = LoginTime.Ck_Label(Me.Name, 5)  'ปี
            Label1.Text = LoginTime.Ck_Label(Me.Name, 6)   'รูปแบบการนำเสนอบัตร
            ' These columns are addressed by position, so the grid's column order must match these
            ' indexes. From column 0 to column 14 the label number is the index plus 7; for
            ' example, column 14 takes label 21. Columns 15 to 19 keep their existing captions.
            gexTime.Tables(0).Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 7)
            gexTime.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 8)
            gexTime.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 9)  'วันที่
            gexTime.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 10) 'วัน
            gexTime.Tables(0).Columns(4).Caption = LoginTime.Ck_Label(Me.Name, 11) 'TimeIn Log
            gexTime.Tables(0).Columns(5).Caption = LoginTime.Ck_Label(Me.Name, 12) 'TimeOut Log
            gexTime.Tables(0).Columns(6).Caption = LoginTime.Ck_Label(Me.Name, 13) 'Late Log
            gexTime.Tables(0).Columns(7).Caption = LoginTime.Ck_Label(Me.Name, 14) 'Early Log
            gexTime.Tables(0).Columns(8).Caption = LoginTime.Ck_Label(Me.Name, 15) 'TimeIN Manual
            gexTime.Tables(0).Columns(9).Caption = LoginTime.Ck_Label(Me.Name, 16) 'TimeOut Manual
            gexTime.Tables(0).Columns(10).Caption = LoginTime.Ck_Label(Me.Name, 17) 'ระยะเวลาทำงาน
            gexTime.Tables(0).Columns(11).Caption = LoginTime.Ck_Label(Me.Name, 18) 'OT 1
            gexTime.Tables(0).Columns(12).Caption = LoginTime.Ck_Label(Me.Name, 19) 'OT 2
            gexTime.Tables(0).Columns(13).Caption = LoginTime.Ck_Label(Me.Name, 20) 'OT 3
            gexTime.Tables(0).Columns(14).Caption = LoginTime.Ck_Label(Me.Name, 21) 'OT Holiday
            ' From here to column 31 the label number is the index plus 2; for example, column 29
            ' takes label 31. Columns 32 to 34 are skipped.
            gexTime.Tables(0).Columns(20).Caption = LoginTime.Ck_Label(Me.Name, 22) 'Early minutes
            gexTime.Tables(0).Columns(21).Caption = LoginTime.Ck_Label(Me.Name, 23) 'Ab Break
            gexTime.Tables(0).Columns(22).Caption = LoginTime.Ck_Label(Me.Name, 24) 'Ot Before Shift
            gexTime.Tables(0).Columns(23).Caption = LoginTime.Ck_Label(Me.Name, 25) 'Late Without Pay
            gexTime.Tables(0).Columns(24).Caption = LoginTime.Ck_Label(Me.Name, 26) 'Early Without Pay
            gexTime.Tables(0).Columns(25).Caption = LoginTime.Ck_Label(Me.Name, 27) 'T_Minute
            gexTime.Tables(0).Columns(26).Caption = LoginTime.Ck_Label(Me.Name, 28) 'sum OT
            gexTime.Tables(0).Columns(27).Caption = LoginTime.Ck_Label(Me.Name, 29) 'C_Service
            gexTime.Tables(0).Columns(28).Caption = LoginTime.Ck_Label(Me.Name, 30) 'C_Allowance
            gexTime.Tables(0).Columns(29).Caption = LoginTime.Ck_Label(Me.Name, 31) 'Ck Shift
            gexTime.Tables(0).Columns(30).Caption = LoginTime.Ck_Label(Me.Name, 32) 'TimeBOUT
            gexTime.Tables(0).Columns(31).Caption = LoginTime.Ck_Label(Me.Name, 33) 'TimeBOUT Manual
            ' Columns 35 to 37 use labels 34 to 36, so the offset drops to minus 1. Column 47 then
            ' reuses label 34, which makes its caption the same as column 35's.
            gexTime.Tables(0).Columns(35).Caption = LoginTime.Ck_Label(Me.Name, 34)
            gexTime.Tables(0).Columns(36).Caption = LoginTime.Ck_Label(Me.Name, 35)
            gexTime.Tables(0).Columns(37).Caption = LoginTime.Ck_Label(Me.Name, 36)
            gexTime.Tables(0).Columns(47).Caption = LoginTime.Ck_Label(Me.Name, 34) 'Num Over Shift
            ' Columns looked up by key name get fixed English captions instead of a Ck_Label
            ' lookup. Because they are found by name, they do not depend on column order.
            gexTime.Tables(0).Columns("S_Late_TimeIn_cut").Caption = "Round Late"
            gexTime.Tables(0).Columns("STin_OUT").Caption = "Time In/Out(Shift)"
            ' The list is cleared before the three entries are added, so calling LoadLang again
            ' leaves three items rather than repeated copies. Its displayed text is set to the
            ' first entry.
            ComboBox1.Items.Clear()
            ComboBox1.Text = "Model Table"
            ComboBox1.Items.Add("Model Table")
            ComboBox1.Items.Add("Model Card")
            ComboBox1.Items.Add("Model Card is one")
            ' The person drop-down's first column takes label 2, the same text as Label11.
            mcc_PersonID.DropDownList.Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 2) 'PersoNmae
            ' The TMsg members are used as named, and each returns the text assigned to the menu
            ' item.
            MenuItem1.Text = TMsg.ยกเลิก 'ยกเลิก   
            MenuItem2.Text = TMsg.ตำแหน่ง  'ตำแหน่ง    
            MenuItem10.Text = TMsg.การ์ด   'การ์ด
            MenuItem11.Text = TMsg.ตาราง   'ตาราง
            MenuItem17.Text = TMsg.พิมพ์ตาราง
            ' The remaining menu items get fixed English strings. They do not depend on the label
            ' table.
            MenuItem13.Text = "Add Time"
            MenuItem14.Text = "Special Allowance"
            MenuItem15.Text = "Regular OT asking"
            MenuItem18.Text = "Special OT asking"
            MenuItem16.Text = TMsg.พิมพ์ตาราง
            MenuItem20.Text = "Record for Leaves"
            MenuItem21.Text = "Individual shiftwork setting"
            MenuItem23.Text = "Asking for holiday shuffle"
            MenuItem25.Text = "Export to excel (XML)"
            MenuItem26.Text = "Check Edit Record"
            MenuItem27.Text = "Additional  OT Pay "
            MenuItem28.Text = "Deduct Service"
            MenuItem12.Text = "Save Preview Config"
            MenuItem19.Text = "Delete Preview Config"
            MenuItem24.Text = "Preview Config"
            MenuItem31.Text = "by Group"
            ' Columns 60 and 62 are again addressed by position, here with TMsg text. Column 61 is
            ' left as it is.
            gexTime.Tables(0).Columns(60).Caption = TMsg.ใบรับรองแพทย์
            gexTime.Tables(0).Columns(62).Caption = TMsg.ออกก่อนปัดเศษ
            ' The gexTree grid is touched only here, through its NName column.
            gexTree.Tables(0).Columns("NName").Caption = "Name-Surname"
            MenuItem29.Text = "Individual request public holiday(by Person)"
            gexTime.Tables(0).Columns("TimeInsID").Caption = "Status check In"
            gexTime.Tables(0).Columns("TimeoutsID").Caption = "Status check Out"
            gexTime.Tables(0).Columns("TimeBInsID").Caption = "Status check In (break) "
            gexTime.Tables(0).Columns("TimeBoutsID").Caption = "Status check Out (break)"
            gexTime.Tables(0).Columns("H_real").Caption = "Real working hours"
            gexTime.Tables(0).Columns("C_DayInc_D").Caption = "Workday(minutes)"
            gexTime.Tables(0).Columns("Ck_EditRecord").Caption = "Edit item"
            gexTime.Tables(0).Columns("Ck_TypeOT").Caption = "Day off"
            gexTime.Tables(0).Columns("Ck_payHoliday").Caption = "without pay (public holiday)"
            gexTime.Tables(0).Columns("Machine_In").Caption = "Time In(round up)"
            gexTime.Tables(0).Columns("Machine_Out").Caption = "Time Out(round up)"
            StatusBarPanel3.Text = "*Right Click (Table) Show menu   "
            MenuItem46.Text = "Regular employee"
            MenuItem47.Text = "Employee Resign"
        End If
    End Sub
    ''' <summary>
    ''' The query concatenates LoginTime.L_IDUser into the SQL and asks ADM_CkProgram for rows with
    ''' ProCode 'ZVSA' for that user. It fills a local DataSet through da_Navigation and then sets
    ''' the same seven gexTime columns visible or hidden together.
    ''' </summary>
    Sub QuateRio()
        Dim ds As New DataSet
        sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE ( ProCode='ZVSA'  )  and  UserID = " & LoginTime.L_IDUser
        ' The result lands in a table named "A" inside the local DataSet. The row count is then
        ' read from that table by the same name.
        da_Navigation.GetDataset(ds, sqlStr, "A", False)
        ' A single matching row is enough to show the columns. With no row, or with several, the
        ' outcome depends only on whether the count is above zero.
        If ds.Tables("A").Rows.Count > 0 Then
            gexTime.Tables(0).Columns("OTHB").Visible = True
            gexTime.Tables(0).Columns("OTP1").Visible = True
            gexTime.Tables(0).Columns("OTP2").Visible = True
            gexTime.Tables(0).Columns("OTP3").Visible = True
            gexTime.Tables(0).Columns("OTP4").Visible = True
            gexTime.Tables(0).Columns("OTP5").Visible = True
            gexTime.Tables(0).Columns("OTP6").Visible = True
            ' Each caption is "OT " followed by the matching LoginTime rate; for example, if OT1
            ' holds 1.5, OTP1 reads "OT 1.5". Only OTP1 to OTP5 receive captions in this method,
            ' and OTHB and OTP6 keep whatever caption they already had.
            gexTime.Tables(0).Columns("OTP1").Caption = "OT " & LoginTime.OT1
            gexTime.Tables(0).Columns("OTP2").Caption = "OT " & LoginTime.OT2
            gexTime.Tables(0).Columns("OTP3").Caption = "OT " & LoginTime.OT3
            gexTime.Tables(0).Columns("OTP4").Caption = "OT " & LoginTime.OT4
            gexTime.Tables(0).Columns("OTP5").Caption = "OT " & LoginTime.OT5

        Else
            ' Without the permission row, all seven columns are hidden. Their captions are left
            ' untouched, so they keep any text set by an earlier call.
            gexTime.Tables(0).Columns("OTHB").Visible = False
            gexTime.Tables(0).Columns("OTP1").Visible = False
            gexTime.Tables(0).Columns("OTP2").Visible = False
            gexTime.Tables(0).Columns("OTP3").Visible = False
            gexTime.Tables(0).Columns("OTP4").Visible = False
            gexTime.Tables(0).Columns("OTP5").Visible = False
            gexTime.Tables(0).Columns("OTP6").Visible = False
        End If
    End Sub

End Class
