Imports ClosedXML.Excel

''' <summary>
''' The organisation as a tree: the groupings PNM_Cmb1 down to the number of levels chosen, each
''' node showing its code, name and number of working employees, then the employees. Export writes
''' the tree to Excel with each level in its own column (vertical, แนวตั้ง) or its own row
''' (horizontal, แนวนอน).
''' </summary>
Public Class frmTestTree
    Dim da As New Mydata(adoConn, "", "")

    Private Sub frmTestTree_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        numLevel.Value = 2
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim levels As Integer = CInt(numLevel.Value)
        Dim dt As DataTable = da.GetDataTable(LoginTime.sqlPersonName & LoginTime.sqlForm & LoginTime.L_Wh, "Person")
        Dim sort As String = ""
        For i As Integer = 1 To levels
            sort &= "Cmb" & i & "Code, "
        Next
        TreeView1.BeginUpdate()
        TreeView1.Nodes.Clear()
        For Each r As DataRowView In New DataView(dt, "", sort & "PersonCode", DataViewRowState.CurrentRows)
            Dim nodes As TreeNodeCollection = TreeView1.Nodes
            For i As Integer = 1 To levels
                Dim key As String = "L" & i & "_" & r("Cmb" & i & "ID")
                If Not nodes.ContainsKey(key) Then nodes.Add(key, r("Cmb" & i & "Code") & " " & r("Cmb" & i & "NameT")).Tag = 0
                Dim n As TreeNode = nodes(key)
                n.Tag = CInt(n.Tag) + 1
                nodes = n.Nodes
            Next
            nodes.Add(r("NName") & "")
        Next
        CountText(TreeView1.Nodes)
        TreeView1.EndUpdate()
    End Sub

    Private Sub CountText(ByVal nodes As TreeNodeCollection)
        For Each n As TreeNode In nodes
            If n.Tag IsNot Nothing Then
                n.Text &= " (" & CInt(n.Tag) & ")"
                CountText(n.Nodes)
            End If
        Next
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If TreeView1.Nodes.Count = 0 OrElse SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Using wb As New XLWorkbook()
            Dim ws As IXLWorksheet = wb.Worksheets.Add("Organization")
            Dim seq As Integer = 0
            WriteNodes(ws, TreeView1.Nodes, 1, seq)
            wb.SaveAs(SaveFileDialog1.FileName)
        End Using
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Each node takes the next place along, at its level across: vertical puts the level in the
    ''' column and the place in the row, horizontal the other way round.
    ''' </summary>
    Private Sub WriteNodes(ByVal ws As IXLWorksheet, ByVal nodes As TreeNodeCollection, ByVal level As Integer, ByRef seq As Integer)
        For Each n As TreeNode In nodes
            seq += 1
            If rdoColumn.Checked Then
                ws.Cell(seq, level).Value = n.Text
            Else
                ws.Cell(level, seq).Value = n.Text
            End If
            WriteNodes(ws, n.Nodes, level + 1, seq)
        Next
    End Sub
End Class
