Partial Class frmShiftSummer
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tlbMenubar As Tiger.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton

    Friend WithEvents StatusBar1 As NETXP.Controls.Bars.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mmcSelec As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RDStart As System.Windows.Forms.RadioButton
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txN9 As System.Windows.Forms.TextBox
    Friend WithEvents txN8 As System.Windows.Forms.TextBox
    Friend WithEvents txN7 As System.Windows.Forms.TextBox
    Friend WithEvents txN6 As System.Windows.Forms.TextBox
    Friend WithEvents txN5 As System.Windows.Forms.TextBox
    Friend WithEvents txN4 As System.Windows.Forms.TextBox
    Friend WithEvents txN3 As System.Windows.Forms.TextBox
    Friend WithEvents txN2 As System.Windows.Forms.TextBox
    Friend WithEvents txN1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_912 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_812 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_712 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_612 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_512 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_412 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_312 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_212 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_112 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_911 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_811 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_711 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_611 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_511 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_411 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_311 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_211 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_111 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_910 As System.Windows.Forms.TextBox
End Class
