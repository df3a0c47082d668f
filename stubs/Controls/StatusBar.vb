' Stands in for the XP-style status bar NETXP.Controls.Bars.StatusBar the forms use.
' The forms fill it with Windows Forms StatusBarPanel items (Panels.AddRange, ShowPanels) and set their
' text, so it is the Windows Forms StatusBar under the namespace the forms name.
Namespace NETXP.Controls.Bars

    Public Class StatusBar
        Inherits System.Windows.Forms.StatusBar
    End Class

End Namespace
