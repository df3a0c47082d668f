Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design

Namespace UI.Design
''' <summary>
''' Designer of PToolBar: lets clicks on bands and items reach the toolbar at design time, and
''' selects the band or item clicked in the property grid.
''' </summary>
Public Class PToolBarDesigner
	Inherits ControlDesigner

	Private m_ToolBar As PToolBar

	Public Overrides Sub Initialize(ByVal component As IComponent)
		MyBase.Initialize(component)
		m_ToolBar = CType(component, PToolBar)
		m_ToolBar.SetDesigner(Me)
	End Sub

	''' <summary>
	''' A point over a band, its grip or an item goes to the toolbar instead of the designer.
	''' </summary>
	Protected Overrides Function GetHitTest(ByVal point As Point) As Boolean
		If m_ToolBar Is Nothing Then Return False
		Dim P As Point = m_ToolBar.PointToClient(point)
		Return Not m_ToolBar.GetHitTest(P.X, P.Y) Is Nothing
	End Function

	Friend Sub SetSelected(ByVal Selected As Object)
		Dim Selection As ISelectionService = CType(GetService(GetType(ISelectionService)), ISelectionService)
		If Selection Is Nothing Then Exit Sub
		Selection.SetSelectedComponents(New Object() {Selected}, SelectionTypes.Replace)
	End Sub

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso Not m_ToolBar Is Nothing Then m_ToolBar.SetDesigner(Nothing)
		MyBase.Dispose(disposing)
	End Sub

End Class
End Namespace
