' Design-time support for a scrollable control that removes BorderStyle from the properties the
' designer shows.
Imports System.Collections
Imports System.Windows.Forms.Design
Imports System.Windows.Forms
Public Class Ctrl3DPanelDesign
    Inherits ScrollableControlDesigner
    Protected Overrides Sub PreFilterProperties(ByVal properties As IDictionary)
        MyBase.PreFilterProperties(properties)
        properties.Remove("BorderStyle")
    End Sub
End Class
