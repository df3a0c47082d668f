' Drives the enabled state and labels of a thirteen-button toolbar from a record-editing mode.
' ToolsBarADE maps each mDBType value to a fixed pattern of thirteen flags and hands them to
' SetToolsBar. SetToolsBar applies the flags by button index 0 to 12, so the toolbar must hold at
' least thirteen buttons in that order. When LoginTime.Type_OpenMenu is 1 and a menu name is
' given, the first three buttons are further gated by LoginTime.Ck_MENU_VADE, and the captions are
' then chosen by LoginTime.Lang.
Imports System.Windows.Forms
Module ModuleToolBar
    ''' <summary>
    ''' A1 to A13 map to Buttons(0) to Buttons(12) in order, and an empty Mnu skips the per-menu
    ''' check.
    ''' </summary>
    Public Sub SetToolsBar(ByVal tlb As ToolBar, ByVal A1 As Boolean, ByVal A2 As Boolean, ByVal A3 As Boolean, ByVal A4 As Boolean, ByVal A5 As Boolean, ByVal A6 As Boolean, ByVal A7 As Boolean, ByVal A8 As Boolean, ByVal A9 As Boolean, ByVal A10 As Boolean, ByVal A11 As Boolean, ByVal A12 As Boolean, ByVal A13 As Boolean, ByVal Mnu As String)
        If LoginTime.Type_OpenMenu = 1 Then
            If Mnu = "" Then
                tlb.Buttons(0).Enabled = A1
                tlb.Buttons(1).Enabled = A2
                tlb.Buttons(2).Enabled = A3
            Else
                ' The check can only turn a button off: a False flag stays False, and a True flag
                ' becomes whatever Ck_MENU_VADE returns for the letter A, E or D. For example,
                ' View mode passes A1 as True, so button 0 is enabled only if the check for "A"
                ' returns True.
                If A1 = False Then tlb.Buttons(0).Enabled = A1 Else tlb.Buttons(0).Enabled = LoginTime.Ck_MENU_VADE(Mnu, "A")
                If A2 = False Then tlb.Buttons(1).Enabled = A2 Else tlb.Buttons(1).Enabled = LoginTime.Ck_MENU_VADE(Mnu, "E")
                If A3 = False Then tlb.Buttons(2).Enabled = A3 Else tlb.Buttons(2).Enabled = LoginTime.Ck_MENU_VADE(Mnu, "D")
            End If
        Else
            ' When Type_OpenMenu is not 1, the flags apply as given whatever Mnu holds.
            tlb.Buttons(0).Enabled = A1
            tlb.Buttons(1).Enabled = A2
            tlb.Buttons(2).Enabled = A3
        End If
        ' Buttons 3 to 12 are never checked against the menu and always take their flags directly.
        tlb.Buttons(3).Enabled = A4
        tlb.Buttons(4).Enabled = A5
        tlb.Buttons(5).Enabled = A6
        tlb.Buttons(6).Enabled = A7
        tlb.Buttons(7).Enabled = A8
        tlb.Buttons(8).Enabled = A9
        tlb.Buttons(9).Enabled = A10
        tlb.Buttons(10).Enabled = A11
        tlb.Buttons(11).Enabled = A12
        tlb.Buttons(12).Enabled = A13

        ' Only tooltips are set for "T", and button Text is left as it was. Any other Lang value
        ' sets English tooltips and captions, with buttons 10 and 11 left blank.
        If LoginTime.Lang = "T" Then
            tlb.Buttons(0).ToolTipText = "เพิ่ม"
            tlb.Buttons(1).ToolTipText = "แก้ไข"
            tlb.Buttons(2).ToolTipText = "ลบ"
            tlb.Buttons(3).ToolTipText = "บันทึก"
            tlb.Buttons(4).ToolTipText = "ยกเลิก"
            tlb.Buttons(5).ToolTipText = "แรก"
            tlb.Buttons(6).ToolTipText = "ก่อน"
            tlb.Buttons(7).ToolTipText = "ต่อไป"
            tlb.Buttons(8).ToolTipText = "ท้ายสุด"
            tlb.Buttons(9).ToolTipText = "ค้นหา"
            tlb.Buttons(10).ToolTipText = "พิมพ์"
            tlb.Buttons(11).ToolTipText = ""
            tlb.Buttons(12).ToolTipText = "ออก"
        Else
            tlb.Buttons(0).ToolTipText = "Add"
            tlb.Buttons(1).ToolTipText = "Edit"
            tlb.Buttons(2).ToolTipText = "Delete"
            tlb.Buttons(3).ToolTipText = "Save"
            tlb.Buttons(4).ToolTipText = "Cancel"
            tlb.Buttons(5).ToolTipText = "First"
            tlb.Buttons(6).ToolTipText = "Previous"
            tlb.Buttons(7).ToolTipText = "Next"
            tlb.Buttons(8).ToolTipText = "Last"
            tlb.Buttons(9).ToolTipText = "Search"
            tlb.Buttons(10).ToolTipText = ""
            tlb.Buttons(11).ToolTipText = ""
            tlb.Buttons(12).ToolTipText = "Close"

            tlb.Buttons(0).Text = "Add"
            tlb.Buttons(1).Text = "Edit"
            tlb.Buttons(2).Text = "Delete"
            tlb.Buttons(3).Text = "Save"
            tlb.Buttons(4).Text = "Cancel"
            tlb.Buttons(5).Text = "First"
            tlb.Buttons(6).Text = "Prev"
            tlb.Buttons(7).Text = "Next"
            tlb.Buttons(8).Text = "Last"
            tlb.Buttons(9).Text = "Search"
            tlb.Buttons(10).Text = ""
            tlb.Buttons(11).Text = ""
            tlb.Buttons(12).Text = "Close"
        End If

    End Sub

    ''' <summary>
    ''' A12 is False in every case, so button 11 is always disabled.
    ''' </summary>
    Public Sub ToolsBarADE(ByVal tlb As ToolBar, ByVal stCase As M_Num.mDBType, ByVal Mnu As String)

        ' An stCase value not listed here calls nothing and leaves the toolbar unchanged.
        Select Case stCase
            Case M_Num.mDBType.First
                SetToolsBar(tlb, False, False, False, True, True, False, False, False, False, False, False, False, False, Mnu)
            Case M_Num.mDBType.Add
                SetToolsBar(tlb, False, False, False, True, True, True, True, True, True, True, True, False, False, Mnu)
            Case M_Num.mDBType.Edit
                SetToolsBar(tlb, False, True, False, False, False, True, True, True, True, True, True, False, True, Mnu)
            Case M_Num.mDBType.View
                SetToolsBar(tlb, True, True, True, False, False, True, True, True, True, True, True, False, True, Mnu)
            Case M_Num.mDBType.Delete
                SetToolsBar(tlb, True, False, False, False, False, False, False, False, False, False, False, False, True, Mnu)
            Case M_Num.mDBType.Cancel
                SetToolsBar(tlb, False, False, False, False, False, False, False, False, False, False, False, False, True, Mnu)
        End Select
    End Sub

End Module
