' Builds and starts up a form that assigns shifts to the 37 day cells of a monthly grid. addGB
' gathers each day's group box, text boxes and check box into parallel lists that share one index
' from 0 to 36, and wires shared handlers to the text boxes and check boxes. The load handler then
' applies English labels, fills the shift context menu CM2 from the company's TAM_Shift rows, and
' adjusts the layout by program-mode flags. CM2_Popup and C_MenuItem work as a pair through
' TmpObiect: the first records which box opened the menu, and the second writes the chosen shift
' code into that box.
Imports System.Data.SqlClient
Partial Public Class frmsetShift
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the 37 controls of each kind in day order, so index i in GB_Day, tx_Day, tx_DS,
    ''' tx_DB and ck_cKH always refers to the same day cell. Anything that indexes these lists, such
    ''' as _Enabled and Visible_Shift2, needs this to have run first.
    ''' </summary>
    Sub addGB()

        GB_Day.Add(gb1)
        GB_Day.Add(gb2)
        GB_Day.Add(gb3)
        GB_Day.Add(gb4)
        GB_Day.Add(gb5)
        GB_Day.Add(gb6)
        GB_Day.Add(gb7)
        GB_Day.Add(gb8)
        GB_Day.Add(gb9)
        GB_Day.Add(gb10)
        GB_Day.Add(gb11)
        GB_Day.Add(gb12)
        GB_Day.Add(gb13)
        GB_Day.Add(gb14)
        GB_Day.Add(gb15)
        GB_Day.Add(gb16)
        GB_Day.Add(gb17)
        GB_Day.Add(gb18)
        GB_Day.Add(gb19)
        GB_Day.Add(gb20)
        GB_Day.Add(gb21)
        GB_Day.Add(gb22)
        GB_Day.Add(gb23)
        GB_Day.Add(gb24)
        GB_Day.Add(gb25)
        GB_Day.Add(gb26)
        GB_Day.Add(gb27)
        GB_Day.Add(gb28)
        GB_Day.Add(gb29)
        GB_Day.Add(gb30)
        GB_Day.Add(gb31)
        GB_Day.Add(gb32)
        GB_Day.Add(gb33)
        GB_Day.Add(gb34)
        GB_Day.Add(gb35)
        GB_Day.Add(gb36)
        GB_Day.Add(gb37)

        tx_Day.Add(tx1)
        tx_Day.Add(tx2)
        tx_Day.Add(tx3)
        tx_Day.Add(tx4)
        tx_Day.Add(tx5)
        tx_Day.Add(tx6)
        tx_Day.Add(tx7)
        tx_Day.Add(tx8)
        tx_Day.Add(tx9)
        tx_Day.Add(tx10)
        tx_Day.Add(tx11)
        tx_Day.Add(tx12)
        tx_Day.Add(tx13)
        tx_Day.Add(tx14)
        tx_Day.Add(tx15)
        tx_Day.Add(tx16)
        tx_Day.Add(tx17)
        tx_Day.Add(tx18)
        tx_Day.Add(tx19)
        tx_Day.Add(tx20)
        tx_Day.Add(tx21)
        tx_Day.Add(tx22)
        tx_Day.Add(tx23)
        tx_Day.Add(tx24)
        tx_Day.Add(tx25)
        tx_Day.Add(tx26)
        tx_Day.Add(tx27)
        tx_Day.Add(tx28)
        tx_Day.Add(tx29)
        tx_Day.Add(tx30)
        tx_Day.Add(tx31)
        tx_Day.Add(tx32)
        tx_Day.Add(tx33)
        tx_Day.Add(tx34)
        tx_Day.Add(tx35)
        tx_Day.Add(tx36)
        tx_Day.Add(tx37)

        tx_DS.Add(txtDS1)
        tx_DS.Add(txtDS2)
        tx_DS.Add(txtDS3)
        tx_DS.Add(txtDS4)
        tx_DS.Add(txtDS5)
        tx_DS.Add(txtDS6)
        tx_DS.Add(txtDS7)
        tx_DS.Add(txtDS8)
        tx_DS.Add(txtDS9)
        tx_DS.Add(txtDS10)
        tx_DS.Add(txtDS11)
        tx_DS.Add(txtDS12)
        tx_DS.Add(txtDS13)
        tx_DS.Add(txtDS14)
        tx_DS.Add(txtDS15)
        tx_DS.Add(txtDS16)
        tx_DS.Add(txtDS17)
        tx_DS.Add(txtDS18)
        tx_DS.Add(txtDS19)
        tx_DS.Add(txtDS20)
        tx_DS.Add(txtDS21)
        tx_DS.Add(txtDS22)
        tx_DS.Add(txtDS23)
        tx_DS.Add(txtDS24)
        tx_DS.Add(txtDS25)
        tx_DS.Add(txtDS26)
        tx_DS.Add(txtDS27)
        tx_DS.Add(txtDS28)
        tx_DS.Add(txtDS29)
        tx_DS.Add(txtDS30)
        tx_DS.Add(txtDS31)
        tx_DS.Add(txtDS32)
        tx_DS.Add(txtDS33)
        tx_DS.Add(txtDS34)
        tx_DS.Add(txtDS35)
        tx_DS.Add(txtDS36)
        tx_DS.Add(txtDS37)

        tx_DB.Add(txtDB1)
        tx_DB.Add(txtDB2)
        tx_DB.Add(txtDB3)
        tx_DB.Add(txtDB4)
        tx_DB.Add(txtDB5)
        tx_DB.Add(txtDB6)
        tx_DB.Add(txtDB7)
        tx_DB.Add(txtDB8)
        tx_DB.Add(txtDB9)
        tx_DB.Add(txtDB10)
        tx_DB.Add(txtDB11)
        tx_DB.Add(txtDB12)
        tx_DB.Add(txtDB13)
        tx_DB.Add(txtDB14)
        tx_DB.Add(txtDB15)
        tx_DB.Add(txtDB16)
        tx_DB.Add(txtDB17)
        tx_DB.Add(txtDB18)
        tx_DB.Add(txtDB19)
        tx_DB.Add(txtDB20)
        tx_DB.Add(txtDB21)
        tx_DB.Add(txtDB22)
        tx_DB.Add(txtDB23)
        tx_DB.Add(txtDB24)
        tx_DB.Add(txtDB25)
        tx_DB.Add(txtDB26)
        tx_DB.Add(txtDB27)
        tx_DB.Add(txtDB28)
        tx_DB.Add(txtDB29)
        tx_DB.Add(txtDB30)
        tx_DB.Add(txtDB31)
        tx_DB.Add(txtDB32)
        tx_DB.Add(txtDB33)
        tx_DB.Add(txtDB34)
        tx_DB.Add(txtDB35)
        tx_DB.Add(txtDB36)
        tx_DB.Add(txtDB37)

        ck_cKH.Add(ckH1)
        ck_cKH.Add(ckH2)
        ck_cKH.Add(ckH3)
        ck_cKH.Add(ckH4)
        ck_cKH.Add(ckH5)
        ck_cKH.Add(ckH6)
        ck_cKH.Add(ckH7)
        ck_cKH.Add(ckH8)
        ck_cKH.Add(ckH9)
        ck_cKH.Add(ckH10)
        ck_cKH.Add(ckH11)
        ck_cKH.Add(ckH12)
        ck_cKH.Add(ckH13)
        ck_cKH.Add(ckH14)
        ck_cKH.Add(ckH15)
        ck_cKH.Add(ckH16)
        ck_cKH.Add(ckH17)
        ck_cKH.Add(ckH18)
        ck_cKH.Add(ckH19)
        ck_cKH.Add(ckH20)
        ck_cKH.Add(ckH21)
        ck_cKH.Add(ckH22)
        ck_cKH.Add(ckH23)
        ck_cKH.Add(ckH24)
        ck_cKH.Add(ckH25)
        ck_cKH.Add(ckH26)
        ck_cKH.Add(ckH27)
        ck_cKH.Add(ckH28)
        ck_cKH.Add(ckH29)
        ck_cKH.Add(ckH30)
        ck_cKH.Add(ckH31)
        ck_cKH.Add(ckH32)
        ck_cKH.Add(ckH33)
        ck_cKH.Add(ckH34)
        ck_cKH.Add(ckH35)
        ck_cKH.Add(ckH36)
        ck_cKH.Add(ckH37)
        ' The upper bound 36 matches the 37 entries appended above. Both text boxes of every cell
        ' get the same shift menu. Each check box stores its zero-based list index in Tag, the
        ' same index that reaches its cell in the other lists.
        For i As Integer = 0 To 36


            tx_DS(i).ContextMenu = CM2
            tx_DB(i).ContextMenu = CM2
            ck_cKH(i).tag = i

        Next
        ' All 37 DS boxes share one click handler, which receives the clicked box as sender.
        AddHandler txtDS1.Click, AddressOf txtDS_Click
        AddHandler txtDS2.Click, AddressOf txtDS_Click
        AddHandler txtDS3.Click, AddressOf txtDS_Click
        AddHandler txtDS4.Click, AddressOf txtDS_Click
        AddHandler txtDS5.Click, AddressOf txtDS_Click
        AddHandler txtDS6.Click, AddressOf txtDS_Click
        AddHandler txtDS7.Click, AddressOf txtDS_Click
        AddHandler txtDS8.Click, AddressOf txtDS_Click
        AddHandler txtDS9.Click, AddressOf txtDS_Click
        AddHandler txtDS10.Click, AddressOf txtDS_Click
        AddHandler txtDS11.Click, AddressOf txtDS_Click
        AddHandler txtDS12.Click, AddressOf txtDS_Click
        AddHandler txtDS13.Click, AddressOf txtDS_Click
        AddHandler txtDS14.Click, AddressOf txtDS_Click
        AddHandler txtDS15.Click, AddressOf txtDS_Click
        AddHandler txtDS16.Click, AddressOf txtDS_Click
        AddHandler txtDS17.Click, AddressOf txtDS_Click
        AddHandler txtDS18.Click, AddressOf txtDS_Click
        AddHandler txtDS19.Click, AddressOf txtDS_Click
        AddHandler txtDS20.Click, AddressOf txtDS_Click
        AddHandler txtDS21.Click, AddressOf txtDS_Click
        AddHandler txtDS22.Click, AddressOf txtDS_Click
        AddHandler txtDS23.Click, AddressOf txtDS_Click
        AddHandler txtDS24.Click, AddressOf txtDS_Click
        AddHandler txtDS25.Click, AddressOf txtDS_Click
        AddHandler txtDS26.Click, AddressOf txtDS_Click
        AddHandler txtDS27.Click, AddressOf txtDS_Click
        AddHandler txtDS28.Click, AddressOf txtDS_Click
        AddHandler txtDS29.Click, AddressOf txtDS_Click
        AddHandler txtDS30.Click, AddressOf txtDS_Click
        AddHandler txtDS31.Click, AddressOf txtDS_Click
        AddHandler txtDS32.Click, AddressOf txtDS_Click
        AddHandler txtDS33.Click, AddressOf txtDS_Click
        AddHandler txtDS34.Click, AddressOf txtDS_Click
        AddHandler txtDS35.Click, AddressOf txtDS_Click
        AddHandler txtDS36.Click, AddressOf txtDS_Click
        AddHandler txtDS37.Click, AddressOf txtDS_Click

        ' The DB boxes are routed to txtDS_Click as well, so one handler serves both columns and
        ' tells them apart only through sender.
        AddHandler txtDB1.Click, AddressOf txtDS_Click
        AddHandler txtDB2.Click, AddressOf txtDS_Click
        AddHandler txtDB3.Click, AddressOf txtDS_Click
        AddHandler txtDB4.Click, AddressOf txtDS_Click
        AddHandler txtDB5.Click, AddressOf txtDS_Click
        AddHandler txtDB6.Click, AddressOf txtDS_Click
        AddHandler txtDB7.Click, AddressOf txtDS_Click
        AddHandler txtDB8.Click, AddressOf txtDS_Click
        AddHandler txtDB9.Click, AddressOf txtDS_Click
        AddHandler txtDB10.Click, AddressOf txtDS_Click
        AddHandler txtDB11.Click, AddressOf txtDS_Click
        AddHandler txtDB12.Click, AddressOf txtDS_Click
        AddHandler txtDB13.Click, AddressOf txtDS_Click
        AddHandler txtDB14.Click, AddressOf txtDS_Click
        AddHandler txtDB15.Click, AddressOf txtDS_Click
        AddHandler txtDB16.Click, AddressOf txtDS_Click
        AddHandler txtDB17.Click, AddressOf txtDS_Click
        AddHandler txtDB18.Click, AddressOf txtDS_Click
        AddHandler txtDB19.Click, AddressOf txtDS_Click
        AddHandler txtDB20.Click, AddressOf txtDS_Click
        AddHandler txtDB21.Click, AddressOf txtDS_Click
        AddHandler txtDB22.Click, AddressOf txtDS_Click
        AddHandler txtDB23.Click, AddressOf txtDS_Click
        AddHandler txtDB24.Click, AddressOf txtDS_Click
        AddHandler txtDB25.Click, AddressOf txtDS_Click
        AddHandler txtDB26.Click, AddressOf txtDS_Click
        AddHandler txtDB27.Click, AddressOf txtDS_Click
        AddHandler txtDB28.Click, AddressOf txtDS_Click
        AddHandler txtDB29.Click, AddressOf txtDS_Click
        AddHandler txtDB30.Click, AddressOf txtDS_Click
        AddHandler txtDB31.Click, AddressOf txtDS_Click
        AddHandler txtDB32.Click, AddressOf txtDS_Click
        AddHandler txtDB33.Click, AddressOf txtDS_Click
        AddHandler txtDB34.Click, AddressOf txtDS_Click
        AddHandler txtDB35.Click, AddressOf txtDS_Click
        AddHandler txtDB36.Click, AddressOf txtDS_Click
        AddHandler txtDB37.Click, AddressOf txtDS_Click


        ' All 37 check boxes raise the same CheckedChanged handler, and the Tag set in the loop
        ' above is what gives it the box's position.
        AddHandler ckH1.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH2.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH3.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH4.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH5.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH6.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH7.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH8.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH9.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH10.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH11.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH12.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH13.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH14.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH15.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH16.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH17.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH18.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH19.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH20.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH21.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH22.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH23.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH24.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH25.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH26.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH27.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH28.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH29.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH30.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH31.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH32.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH33.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH34.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH35.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH36.CheckedChanged, AddressOf ckHCheckedChanged
        AddHandler ckH37.CheckedChanged, AddressOf ckHCheckedChanged

    End Sub
    '======================
    Sub LoadLang()
        ' Texts are replaced only when Lang is "E". For any other value, the texts set in the
        ' designer stay.
        If Lang = "E" Then
            ' LoadLabel runs once for this form's name before the Ck_Label lookups, which all read
            ' entries for Me.Name by number.
            LoginTime.LoadLabel(Me.Name)
            ButtonBar1.Groups(0).Text = LoginTime.Ck_Label(Me.Name, 1)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 3)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 4)
            ' The person drop-down column and Label11 both use entry 23, and Label1 and the
            ' template column both use entry 2, so changing one of those entries changes two
            ' captions.
            mcc_PersonID.DropDownList.Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 23)
            Label5.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label6.Text = LoginTime.Ck_Label(Me.Name, 6)
            Label13.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label12.Text = LoginTime.Ck_Label(Me.Name, 8)
            Label4.Text = LoginTime.Ck_Label(Me.Name, 9)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 10)
            Button3.Text = LoginTime.Ck_Label(Me.Name, 11)
            Button4.Text = LoginTime.Ck_Label(Me.Name, 12)
            Button6.Text = LoginTime.Ck_Label(Me.Name, 13)
            Button7.Text = LoginTime.Ck_Label(Me.Name, 14)
            Button8.Text = LoginTime.Ck_Label(Me.Name, 15)
            Button9.Text = LoginTime.Ck_Label(Me.Name, 16)
            Button10.Text = LoginTime.Ck_Label(Me.Name, 17)
            Button11.Text = LoginTime.Ck_Label(Me.Name, 18)
            Button12.Text = LoginTime.Ck_Label(Me.Name, 19)
            Button13.Text = LoginTime.Ck_Label(Me.Name, 20)
            Button14.Text = LoginTime.Ck_Label(Me.Name, 21)
            Label11.Text = LoginTime.Ck_Label(Me.Name, 23)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 2)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 22)
            mcc_Shifttemplate.DropDownList.Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 2)
            ' The context-menu texts come from TMsg members, not from the per-form label entries.
            MenuItem1.Text = TMsg.ยกเลิก
            MenuItem2.Text = TMsg.ตำแหน่ง
            MenuItem10.Text = TMsg.การ์ด
            MenuItem11.Text = TMsg.ตาราง
            ' These two captions are fixed English strings with no lookup entry.
            Button18.Text = "Holidays for the year"
            Button17.Text = "Select Shift"
        End If

    End Sub

    ''' <summary>
    ''' The steps run in a fixed order: labels first, then addGB so the day lists exist, then
    ''' navigation, data and bindings, then the shift menu, and last the mode-specific layout
    ''' changes that may override earlier sizing.
    ''' </summary>
    Private Sub frmsetShift_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        FMain.Text = TMsg.ระบบเวลา & "[" & TMsg.การตั้งกะงานแต่ละคน & "]"
        addGB()
        ' Moves the gexTree control into the first button-bar group and fills that group with it.
        ButtonBar1.Groups(0).ContainerControl.Controls.Add(gexTree)

        gexTree.Dock = DockStyle.Fill
        ' Starts on month 1. The ck_show branch below replaces this with ckDate's month.
        IDMonth = 1

        LoadNavigation()
        loadDataSelect()
        CkloadData()
        SetDataBindings()

        MenuItem3.Text = LoginTime.L_Cmb1
        MenuItem4.Text = LoginTime.L_Cmb2
        MenuItem5.Text = LoginTime.L_Cmb3
        MenuItem6.Text = LoginTime.L_Cmb4
        MenuItem7.Text = LoginTime.L_Cmb5
        MenuItem8.Text = LoginTime.L_Cmb6

        SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, True, False, False, True, Ck_codeMenu)

        ' The year box gets the current year before Load_DataWork, S_ and Show_Day(1) run, so the
        ' first view is January of this year.
        mccYear.Text = Now.Year
        Load_DataWork(tmpID)
        S_()
        Show_Day(1)
        ' The form opens with all 37 day group boxes disabled.
        _Enabled(False)

        Dim CN = New DataSet
        Dim MyA As Mydata = New Mydata(adoConn, "", "")

        Try
            CN.Tables("TAM_Shift").Clear()
            Reset()
        Catch ex As Exception

        End Try
        Dim j As Integer
        ' Reads only the logged-in company's shifts, ordered by Shift_Code, and that order becomes
        ' the order of items in CM2.
        sqlStr = "SELECT  TAM_Shift.* FROM TAM_Shift Where ID_Company=" & LoginTime.ID_Company & " Order by Shift_Code"

        MyA.GetDataset(CN, sqlStr, "TAM_Shift", False)
        j = 0
        Dim RowS1 As DataRow
        Dim ShiftT As String
        ' Each shift row becomes one menu item: the code, "  -  ", then "X" when Shift_Type is
        ' true or a space otherwise, then time in, time out and name. For example, code A, type
        ' true, 08:00, 17:00 and name Day give "A  -  X  08:00   17:00  Day".
        For Each RowS1 In CN.Tables("TAM_Shift").Rows
            If RowS1("Shift_Type") = True Then
                ShiftT = RowS1("Shift_Code") & "  -  " & "X"
            Else
                ShiftT = RowS1("Shift_Code") & "  -  " & " "
            End If

            ShiftT = ShiftT & "  " & RowS1("Timein") & "   " & RowS1("TimeOut") & "  " & RowS1("Shift_Name")
            CM2.MenuItems.Add(ShiftT)
            ' j counts the rows added so far, so CM2.MenuItems(j) is the item just added. This
            ' relies on CM2 holding no items before the loop.
            Dim mnuShift As MenuItem = CM2.MenuItems(j)
            ' Every shift item shares C_MenuItem, which reads the item's own text to get the code.
            AddHandler mnuShift.Click, AddressOf C_MenuItem
            j = j + 1
        Next

        StatusBarPanel2.Text = TMsg.สถานะปกติ

        ' GroupBy is always set to "Cmb1NameT", but SetGroup runs only when ckGroupbyCompany is 0.
        GroupBy = "Cmb1NameT"
        If ckGroupbyCompany = 0 Then SetGroup()


        ' When ck_show is 1, the form jumps to ckDate's year and month. It reloads the work data,
        ' shows that month's shifts and sets the width to 850. The month is set in both IDMonth
        ' and Label7 so they agree with the grid shown by Show_Day.
        If ck_show = 1 Then
            mcc_PersonID.Focus()
            mccYear.Text = ckDate.Year
            S_()
            Show_Day(ckDate.Month)
            IDMonth = ckDate.Month
            Label7.Text = TMsg.เดือน & " " & ckDate.Month
            Load_DataWork(tmpID)
            ShowDataShift()
            Me.Width = 850
        End If

        setOptinClick()

        ' Program case 2 hides the tx_DB column and widens the tx_DS column.
        If LoginTime.Type_CaseProgram3HR = 2 Then
            Visible_Shift2()
        End If

        ' Label8 is shown only for process type 79 and hidden for every other value.
        If LoginTime.TypeProcess = 79 Then
            Label8.Visible = True
        Else
            Label8.Visible = False

        End If


        ' Telrovik mode 2 hides the pictures and Buttons 5 and 15 to 18, then puts Button1 in
        ' Button14's column, 5 pixels above the year box and as wide as it.
        If Ck_TypeProgram_Telrovik = 2 Then
            ' Within Telrovik mode 2, only hotel values 0 and 3 hide the tx_DB column. If program
            ' case 2 is also set, Visible_Shift2 has already run once above.
            If Ck_TypeProgram_Telrovik_Hotel = 0 Or Ck_TypeProgram_Telrovik_Hotel = 3 Then
                Visible_Shift2()
            End If
            PictureBox1.Visible = False
            PictureBox2.Visible = False
            PictureBox3.Visible = False

            Button16.Visible = False
            Button17.Visible = False
            Button18.Visible = False
            Button15.Visible = False

            Button5.Visible = False
            Button1.Left = Button14.Left
            ' For example, with mccYear.Top 100 and Button1.Height 23, Button1.Top becomes 100 -
            ' (23 + 5) = 72.
            Button1.Top = mccYear.Top - (Button1.Height + 5)
            Button1.Width = mccYear.Width
        End If

    End Sub
    ''' <summary>
    ''' Each call hides every tx_DB box and widens every tx_DS box by another 10, so a second call
    ''' widens them again; the load can reach it from both the program-type check and the Telrovik check.
    ''' </summary>
    Sub Visible_Shift2()

        ' For example, a tx_DS width of 60 becomes 70 after one call and 80 after two. The boxes
        ' hidden here are not made visible again anywhere in this code.
        For i As Integer = 0 To 36
            tx_DB(i).visible = False
            tx_DS(i).Width = tx_DS(i).Width + 10
        Next


    End Sub
    ''' <summary>
    ''' CM2 is attached to both the DS and DB boxes, so SourceControl may be either kind. It is kept
    ''' in the shared TmpObiect because the item Click event that follows does not say which box
    ''' opened the menu.
    ''' </summary>
    Private Sub CM2_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CM2.Popup
        TmpObiect = CType(sender, ContextMenu).SourceControl
    End Sub
    ''' <summary>
    ''' Splits the item text on "-" and keeps the first part, trimmed. For "A  -  X  08:00 ..." that
    ''' gives "A". A shift code that itself contains a hyphen would be cut at its first hyphen.
    ''' </summary>
    Private Sub C_MenuItem(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim [Char]() As String = Split(sender.text, "-")
        ' TmpObiect and sender are used late-bound, so text and focus are resolved at run time on
        ' whatever control the popup recorded.
        TmpObiect.focus()
        TmpObiect.text = [Char](0).Trim

    End Sub
    ''' <summary>
    ''' A is untyped and is passed straight to Enabled, so True or False switches all 37 day group
    ''' boxes at once. The load handler calls it with False.
    ''' </summary>
    Sub _Enabled(ByVal A)
        For I As Integer = 0 To 36
            GB_Day(I).Enabled = A
        Next

    End Sub

    ''' <summary>
    ''' Opens the shift-detail form modally for the chosen year and template, passing both the
    ''' template text and its value; the button is hidden in Telrovik mode 2.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click


        Dim Cfm As New frmShiftDetail()
        Cfm.TY = mccYear.Text
        Cfm.TS = mcc_Shifttemplate.Text
        Cfm.Tv = mcc_Shifttemplate.Value
        Cfm.ckuser = False
        Cfm.ShowDialog()

    End Sub


End Class
