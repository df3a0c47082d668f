' Builds the per-day editing grid of a shift-template form and fills a shared context menu with
' the company's shift codes so a code can be picked into any day's text box. The Load handler
' translates the captions, gathers 37 day slots from the designer controls into parallel lists,
' reads the TAM_Shift rows and adds one CM2 menu item per shift. CM2_Popup stores the text box
' that opened the menu in TmpObiect, and C_MenuItem later writes the chosen shift code into that
' stored box. The helpers that loop over the lists use indexes 0 to 36, so they work only after
' addGB has filled the lists.
Imports Microsoft.Office.Interop
Partial Public Class frmsetShifttemplate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the lists in matching order, so index i in GB_Day, tx_Day, tx_DS, tx_DB and ck_cKH
    ''' always refers to the same day slot. Every later loop relies on this shared index. The lists
    ''' are filled only here, so running addGB twice would append all 37 controls again, and each
    ''' AddHandler call would add another subscription.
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

        ' tx_Day receives tx1..tx37 in the same order as the group boxes, so tx_Day(i) belongs to
        ' GB_Day(i).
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

        ' tx_DS holds the first shift text box of each day and is one of the two lists that get
        ' the shift-code context menu.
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

        ' tx_DB holds the second shift text box of each day. Visible_Shift2 hides these boxes when
        ' only one shift per day is shown.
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

        ' ck_cKH holds one check box per day, in the same slot order as the lists above.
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
        ' The bound 36 matches the 37 entries each list received. Both text boxes of a slot share
        ' CM2, so the menu can tell which box opened it only through SourceControl. Tag stores the
        ' zero-based slot index; for example, ckH5 gets Tag 4.
        For i As Integer = 0 To 36
            tx_DS(i).ContextMenu = CM2
            tx_DB(i).ContextMenu = CM2
            ck_cKH(i).tag = i
        Next
        ' Every DS box is routed to one shared Click handler, so the handler must use sender to
        ' know which box was clicked.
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

        ' The DB boxes also use txtDS_Click, so the same logic serves both text boxes of a day.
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

        ' All 37 check boxes share one handler. The Tag set in the loop above is what tells the
        ' slots apart.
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

    ''' <summary>
    ''' Captions change only when Lang is "E"; for any other value the designer texts stay. Index 2
    ''' is used for both the dropdown column caption and Label1. Button15 gets a fixed English text
    ''' rather than a looked-up one.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel("frmsetShift")
            mcc_Shifttemplate.DropDownList.Columns(0).Caption = LoginTime.Ck_Label(Name, 2)
            Label4.Text = LoginTime.Ck_Label(Name, 3)
            Label3.Text = LoginTime.Ck_Label(Name, 4)
            Label5.Text = LoginTime.Ck_Label(Name, 5)
            Label6.Text = LoginTime.Ck_Label(Name, 6)
            Label13.Text = LoginTime.Ck_Label(Name, 7)
            Label12.Text = LoginTime.Ck_Label(Name, 8)
            Label7.Text = LoginTime.Ck_Label(Name, 9)
            Button2.Text = LoginTime.Ck_Label(Name, 10)
            Button3.Text = LoginTime.Ck_Label(Name, 11)
            Button4.Text = LoginTime.Ck_Label(Name, 12)
            Button6.Text = LoginTime.Ck_Label(Name, 13)
            Button7.Text = LoginTime.Ck_Label(Name, 14)
            Button8.Text = LoginTime.Ck_Label(Name, 15)
            Button9.Text = LoginTime.Ck_Label(Name, 16)
            Button10.Text = LoginTime.Ck_Label(Name, 17)
            Button11.Text = LoginTime.Ck_Label(Name, 18)
            Button12.Text = LoginTime.Ck_Label(Name, 19)
            Button13.Text = LoginTime.Ck_Label(Name, 20)
            Button14.Text = LoginTime.Ck_Label(Name, 21)
            Label1.Text = LoginTime.Ck_Label(Name, 2)
            Button1.Text = LoginTime.Ck_Label(Name, 22)
            Button15.Text = "Select Shift"
        End If

    End Sub
    ''' <summary>
    ''' The order matters: addGB must run before _Enabled and Visible_Shift2, because both index the
    ''' lists that addGB fills. CM2 is filled later in this handler, so the shift menu is empty
    ''' until Load finishes.
    ''' </summary>
    Private Sub frmsetShifttemplate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ck_S = False
        LoadLang()
        FMain.Text = TMsg.ระบบเวลา & "[" & TMsg.การตั้งแม่แบบกะงาน & "]"
        addGB()
        loadDataSelect()

        Call SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, Ck_codeMenu)
        ' The current year is assigned as an Integer and converted implicitly to the year box's
        ' text.
        mccYear.Text = Now.Year
        ' All 37 day group boxes start disabled.
        _Enabled(False)

        Dim oDs As New DataSet
        Dim oDr As DataRow
        Dim oMydata As New Mydata(adoConn)
        Try
            oDs.Tables("TAM_Shift").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' ID_Company is concatenated into the SQL, and the rows are sorted by Shift_Code, so the
        ' menu items appear in code order.
        sqlStr = "SELECT  TAM_Shift.* FROM TAM_Shift Where ID_Company=" & LoginTime.ID_Company & " Order by Shift_Code"
        oMydata.GetDataset(oDs, sqlStr, "TAM_Shift", False)
        Dim oStr As String
        Dim oMenu As MenuItem
        Dim Xc As Integer = 0
        ' Builds each menu caption from the shift code, a marker ("X" when Shift_Type is True,
        ' otherwise a space), then Timein, TimeOut and Shift_Name. For example, code A1 with
        ' Shift_Type True, 08:00, 17:00 and name Day gives "A1  -  X  08:00   17:00  Day".
        ' C_MenuItem later splits this text at the dashes.
        For Each oDr In oDs.Tables("TAM_Shift").Rows
            If oDr.Item("Shift_Type") = True Then
                oStr = oDr.Item("Shift_Code") & "  -  " & "X"
            Else
                oStr = oDr.Item("Shift_Code") & "  -  " & " "
            End If

            oStr = oStr + "  " & oDr.Item("Timein") & "   " & oDr.Item("TimeOut") & "  " & oDr.Item("Shift_Name")
            CM2.MenuItems.Add(oStr)
            ' Xc counts the items added so far in this loop, so item Xc is the one just added only
            ' if CM2 had no items before the loop. Each item is wired to C_MenuItem.
            oMenu = CM2.MenuItems.Item(Xc)
            AddHandler oMenu.Click, AddressOf C_MenuItem
            Xc = Xc + 1
        Next

        StatusBarPanel2.Text = TMsg.สถานะปกติ
        ' Either this setting or the Telrovik hotel types 0 and 3 switch to the single-box layout.
        If LoginTime.Type_CaseProgram3HR = 2 Then Visible_Shift2()
        ' For Telrovik type 2, Button15 is hidden, and Button1 takes Button2's width and sits at a
        ' fixed left position of 825 pixels.
        If Ck_TypeProgram_Telrovik = 2 Then
            If Ck_TypeProgram_Telrovik_Hotel = 0 Or Ck_TypeProgram_Telrovik_Hotel = 3 Then
                Visible_Shift2()
            End If
            Button15.Visible = False
            Button1.Width = Button2.Width
            Button1.Left = 825
        End If
    End Sub
    ''' <summary>
    ''' Hides the second text box of each day and widens the first by 10 pixels to fill the space.
    ''' Nothing guards against a second call: if both conditions in Load are true, this runs twice
    ''' and each DS box grows by 20 pixels.
    ''' </summary>
    Sub Visible_Shift2()
        For i As Integer = 0 To 36
            tx_DB(i).visible = False
            tx_DS(i).Width = tx_DS(i).Width + 10

        Next

    End Sub
    ''' <summary>
    ''' A is an Object and is assigned late-bound to each group box's Boolean Enabled property. Only
    ''' the 37 listed group boxes are affected, together with the controls they contain.
    ''' </summary>
    Sub _Enabled(ByVal A As Object)
        For i As Integer = 0 To 36
            GB_Day(i).Enabled = A
        Next

    End Sub
    ''' <summary>
    ''' SourceControl is the control the menu was opened from. Only the tx_DS and tx_DB boxes were
    ''' given CM2, so TmpObiect ends up holding one of them. That stored box is the state C_MenuItem
    ''' depends on.
    ''' </summary>
    Private Sub CM2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CM2.Popup
        TmpObiect = sender.SourceControl
    End Sub
    ''' <summary>
    ''' The item caption is split at "-" and only the first piece is kept, trimmed. For "A1  -  X
    ''' 08:00 ..." this gives "A1". If a shift code itself contains a dash, only the part before
    ''' that dash is written.
    ''' </summary>
    Private Sub C_MenuItem(ByVal sender As Object, ByVal e As EventArgs)
        Dim tS As String() = Split((sender.text()), "-")

        ' TmpObiect is set by CM2_Popup, so this handler depends on the menu having been opened
        ' from a day text box first. The box is focused before its text is replaced.
        TmpObiect.focus()

        TmpObiect.text = tS(0).Trim()

    End Sub
    ''' <summary>
    ''' Commits any pending edits in bound controls to the tables Month1 through Month12 of
    ''' ds_DataWork. Every one of those twelve tables must exist, or the lookup fails.
    ''' </summary>
    Sub _S()
        For i As Integer = 1 To 12
            Me.BindingContext(ds_DataWork.Tables("Month" & i)).EndCurrentEdit()
        Next
    End Sub

End Class
