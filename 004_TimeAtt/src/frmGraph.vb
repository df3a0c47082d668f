''' <summary>
''' Shows the rows of a caller-supplied DataView as a chart the user can reshape. On load, text
''' columns are listed under an X root node and all other columns under a Y root node, and the first
''' column of each group becomes the initial category and value. Ticking tree nodes rebuilds the
''' series, one per ticked Y column. The combo box sets the chart type, the scroll bars set rotation
''' and size, and the buttons copy or save the chart image or fold away the side panel.
''' </summary>
Public Class frmGraph
    ''' <summary>
    ''' Must be assigned before the form loads: GetTreeView reads its table's columns and the chart
    ''' binds to it.
    ''' </summary>
    Public dt As DataView
    Public Show_Title As String = ""
    ''' <summary>
    ''' Root nodes of the tree; column nodes sit beneath them and carry the column name in Tag.
    ''' </summary>
    Private xNode, yNode As TreeNode
    ''' <summary>
    ''' Column names currently bound to the X and Y values; empty until GetTreeView picks the first
    ''' column of each kind.
    ''' </summary>
    Private xMember As String = ""
    Private yMember As String = ""

    Private Sub frmGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck

        ' GetTreeView must run before the series members are set below, since it is what fills
        ' xMember and yMember; for columns Name (String) and Hours (Decimal) they become "Name"
        ' and "Hours".
        GetChartType()
        GetTreeView()

        Me.Chart1.AllowDrop = True
        Me.Chart1.DataSource = dt
        Me.Chart1.AntiAliasing = DataVisualization.Charting.AntiAliasingStyles.All
        Me.Chart1.TextAntiAliasingQuality = DataVisualization.Charting.TextAntiAliasingQuality.High


        ' Assumes the chart already has at least one series.
        Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        Me.Chart1.Series(0).XValueMember = xMember
        Me.Chart1.Series(0).YValueMembers = yMember

        Me.Chart1.Titles.Add("Titles").Text = Show_Title
    End Sub

    Private Sub GetChartType()
        ' The combo lists enum names as strings, which ComboBox1_SelectedIndexChanged parses back
        ' into values.
        ComboBox1.DataSource = [Enum].GetNames(GetType(DataVisualization.Charting.SeriesChartType))
    End Sub

    Private Sub GetTreeView()
        xNode = TreeView1.Nodes.Add(ModulClass.TMsg2.ข้อมูลแกน_X_เลือกได้อันเดียว)
        yNode = TreeView1.Nodes.Add(ModulClass.TMsg2.ข้อมูลแกน_Y)
        ' Column type decides the axis: String columns become X choices, every other type becomes
        ' a Y choice, and the caption is shown while the column name is kept in Tag.
        For Each col As DataColumn In dt.Table.Columns
            If col.DataType Is GetType(String) Then
                With xNode.Nodes.Add(col.Caption)
                    .Tag = col.ColumnName
                    If xMember = "" Then
                        .Checked = True
                        xMember = col.ColumnName
                    End If
                End With
            Else
                With yNode.Nodes.Add(col.Caption)
                    .Tag = col.ColumnName
                    If yMember = "" Then
                        yMember = col.ColumnName
                        .Checked = True
                    End If
                End With
            End If
        Next
        TreeView1.ExpandAll()
    End Sub

    Private Sub LoadChart()
        Chart1.ChartAreas.Clear()
        Chart1.ChartAreas.Add(New DataVisualization.Charting.ChartArea)
        Dim series As New DataVisualization.Charting.Series
        Dim _series As New DataVisualization.Charting.Series
        Chart1.Series.Clear()
        Chart1.Series.Add(series)
    End Sub

    Private Sub TreeView1_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        ' Root nodes carry no column, so ticking them changes nothing.
        If e.Node Is xNode OrElse e.Node Is yNode Then Exit Sub
        ' The handler sets Checked on nodes itself, which would raise AfterCheck again; it is
        ' detached until the chart is rebound at the end.
        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        If e.Node.Parent Is xNode Then
            'ควรใช้ Radio แต่ใช้ CheckBox ก็เลยต้องอัดมือ
            For Each node As TreeNode In e.Node.Parent.Nodes
                node.Checked = False
            Next
            e.Node.Checked = True
            For Each s As DataVisualization.Charting.Series In Chart1.Series
                s.XValueMember = e.Node.Tag
            Next
            xMember = e.Node.Tag
        Else
            Dim yColumnList As String = ""
            Dim yCaptionList As String = ""
            Dim yColumns() As String
            Dim yCaptions As Object
            ' Builds matching comma lists of the ticked Y column names and captions, so the i-th
            ' caption labels the i-th column's series; ticking Hours and Amount gives
            ' "Hours,Amount" and two series.
            For Each node As TreeNode In e.Node.Parent.Nodes
                If node.Checked = True Then
                    If yColumnList <> "" Then
                        yColumnList &= ","
                        yCaptionList &= ","
                    End If
                    yColumnList &= node.Tag
                    yCaptionList &= node.Text
                End If
            Next
            yColumns = yColumnList.Split(",")
            yCaptions = yCaptionList.Split(",")
            ' If the user unticked the last Y column, it is ticked again and kept as the only
            ' series, so the chart is never left with no values.
            If yColumnList = "" Then
                e.Node.Checked = True
                yColumns = New String() {CStr(e.Node.Tag)}
                yCaptions = New String() {e.Node.Text}
            End If
            ' Existing series are replaced, and every new series starts as a Column chart with
            ' value labels.
            Chart1.Series.Clear()
            Dim i As Integer = 0
            For Each member As String In yColumns
                Dim Series As New DataVisualization.Charting.Series
                Series.LegendText = yCaptions(i)
                Series.ChartType = DataVisualization.Charting.SeriesChartType.Column
                Series.XValueMember = xMember
                Series.YValueMembers = member
                Chart1.Series.Add(Series)
                Series.Label = "#VAL"

                i += 1
            Next
        End If

        ' A binding error is shown to the user rather than raised, so the handler still gets
        ' reattached.
        Try
            Chart1.DataBind()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            For Each series As Object In Chart1.Series()
                ' Parse turns the selected name back into the enum value; any failure is swallowed
                ' and the chart keeps its type.
                series.ChartType = [Enum].Parse(GetType(DataVisualization.Charting.SeriesChartType), ComboBox1.SelectedItem)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        Chart1.ChartAreas.Item(0).Area3DStyle.Rotation = HScrollBar1.Value
    End Sub

    Private Sub HScrollBar2_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar2.Scroll
        ' Val gives 0 for non-numeric text. With WT1 "2000" and WT2 "100" the highest value the
        ' bar can reach by dragging is 2000 - 100 + 1 = 1901.
        HScrollBar2.Maximum = Val(WT1.Text)
        HScrollBar2.LargeChange = Val(WT2.Text)
        Chart1.Width = HScrollBar2.Value

    End Sub

    Private Sub HScrollBar3_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar3.Scroll
        ' Same scheme as the width bar, using HT1 and HT2 for the chart height.
        HScrollBar3.Maximum = Val(HT1.Text)
        HScrollBar3.LargeChange = Val(HT2.Text)
        Chart1.Height = HScrollBar3.Value

    End Sub


    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim MemoryStream As New System.IO.MemoryStream

        ' The chart is rendered to a BMP in memory and loaded as a Bitmap, which is what goes on
        ' the clipboard.
        Chart1.SaveImage(MemoryStream, System.Drawing.Imaging.ImageFormat.Bmp)
        Dim Bitmap As System.Drawing.Bitmap = New System.Drawing.Bitmap(MemoryStream)

        Clipboard.SetDataObject(Bitmap)
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim SaveFileDialog1 As New SaveFileDialog()

        SaveFileDialog1.Filter = "Bitmap (*.bmp)|*.bmp|JPEG (*.jpg)|*.jpg|EMF (*.emf)|*.emf|PNG (*.png)|*.png|GIF (*.gif)|*.gif|TIFF (*.tif)|*.tif"
        ' FilterIndex counts from 1, so the dialog opens on JPEG.
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Bmp stays the format when the name matches none of the extensions below; each check
            ' compares the name's last letters, with no dot.
            Dim format As DataVisualization.Charting.ChartImageFormat = DataVisualization.Charting.ChartImageFormat.Bmp

            If SaveFileDialog1.FileName.EndsWith("bmp") Then format = DataVisualization.Charting.ChartImageFormat.Bmp
            If SaveFileDialog1.FileName.EndsWith("jpg") Then format = DataVisualization.Charting.ChartImageFormat.Jpeg
            If SaveFileDialog1.FileName.EndsWith("emf") Then format = DataVisualization.Charting.ChartImageFormat.Emf
            If SaveFileDialog1.FileName.EndsWith("gif") Then format = DataVisualization.Charting.ChartImageFormat.Gif
            If SaveFileDialog1.FileName.EndsWith("png") Then format = DataVisualization.Charting.ChartImageFormat.Png
            If SaveFileDialog1.FileName.EndsWith("tif") Then format = DataVisualization.Charting.ChartImageFormat.Tiff
            Chart1.SaveImage(SaveFileDialog1.FileName, format)

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The button text holds the panel state: ">>" means open, so a click collapses the panel
        ' and lets Panel3 fill the form, and "<<" restores the panel at 230 pixels wide.
        If Button1.Text.Trim = ">>" Then
            Panel1.Width = 0
            Panel1.Visible = False
            Button1.Text = "<<"
            Me.Splitter1.Dock = DockStyle.Right
            Me.Panel3.Dock = DockStyle.Fill
        Else
            Panel1.Width = 230
            Panel1.Visible = True
            Button1.Text = ">>"
            Me.Splitter1.Dock = DockStyle.Left
            Me.Panel3.Dock = DockStyle.Left
        End If
    End Sub
End Class
