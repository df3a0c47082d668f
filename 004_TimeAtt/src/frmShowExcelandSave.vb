' Shows the "Export" table of a shared DataSet in a grid, where it can be saved as XML, printed,
' exported to a spreadsheet, charted or pruned of rows. The load handler picks its path from ck.
' Values 1 and 2 bind a table the caller already filled. Any other value appends the WH_ condition
' to the query in str_ and fills the table, unless Ck_load is 1. Callers set these public fields
' before the form loads, and every button then works on ds_table's "Export" table.
Imports System.Text.RegularExpressions
Public Class frmShowExcelandSave
    Public str_ As String
    Public WH_ As String
    Dim da_table As New Mydata(adoConn, "", "")
    Public ds_table As New DataSet

    Public Show_Title As String = ""
    ''' <summary>
    ''' ck selects the load path; ck = 0 also widens the "Range" column.
    ''' </summary>
    Public ck As Integer = 0
    Public Show_3D As Boolean = False
    ''' <summary>
    ''' A Ck_load of 1 skips the query, so a caller can pass in an already filled ds_table.
    ''' </summary>
    Public Ck_load As Integer = 0
    ''' <summary>
    ''' When True, load adds a checkbox selector column and shows the delete button.
    ''' </summary>
    Public CkDEl As Boolean = False

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Public Sub LoadLang()
        If Lang = "E" Then
            Call LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            Button4.Text = LoginTime.Ck_Label(Me.Name, 2)
            Button3.Text = LoginTime.Ck_Label(Me.Name, 3)
        End If
    End Sub

    Private Sub frmShowExcelandSave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ck = 2 binds without retrieving the structure, and its Exit Sub skips the selector
        ' column and the Range width steps.
        If ck = 1 Then
            gdxExport.SetDataBinding(ds_table, "Export")
            gdxExport.RetrieveStructure()
            gdxExport.RootTable.Columns(0).Width = 40
        ElseIf ck = 2 Then
            gdxExport.SetDataBinding(ds_table, "Export")
            Exit Sub
        Else
            Call LoadLang()
            ' Appending an empty string turns a Nothing WH_ into "", so Regex.Replace is never
            ' passed Nothing.
            WH_ += ""
            ' Leading whitespace is stripped, so a condition made only of blanks counts as empty.
            WH_ = Regex.Replace(WH_, "^\s+", "")
            If WH_ <> "" Then
                ' With str_ "select ... where a=1" and WH_ "b=2", the query becomes "select ...
                ' where a=1 and (b=2)", so str_ is expected to end in a WHERE condition.
                str_ += " and (" & WH_ & ")"
            End If

            Try
                If Ck_load <> 1 Then
                    da_table.GetDataset(ds_table, str_, "Export", False)
                End If

                gdxExport.SetDataBinding(ds_table, "Export")
                gdxExport.RetrieveStructure()
                gdxExport.RootTable.Columns(0).Width = 40
            Catch ex As Exception
                MessageBox.Show(TMsg.ไม่สามารถส่งข้อมูลออกได้เนื่องจากเงือนไขผิดพลาด, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Me.Close()
            End Try
        End If
        If CkDEl = True Then
            gdxExport.RootTable.Columns.Add("Ck")
            gdxExport.RootTable.Columns("Ck").ActAsSelector = True
            gdxExport.RootTable.Columns("Ck").Width = 50
            Button7.Visible = True
        End If

        Try
            ' A table without a "Range" column throws here, and the empty Catch ignores it.
            If ck = 0 Then
                gdxExport.Tables("Export").Columns("Range").Width = 300
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim da_tb As New DataSet

        SaveFileDialog1.Filter = "XML File|*.XML"
        SaveFileDialog1.InitialDirectory = "c:\"
        SaveFileDialog1.DefaultExt = "XML"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Text = SaveFileDialog1.FileName
            If System.IO.File.Exists(SaveFileDialog1.FileName) Then
                System.IO.File.Delete(SaveFileDialog1.FileName)
            End If

            ' A copy is added because a DataTable can belong to only one DataSet.
            da_tb.Tables.Add(ds_table.Tables("Export").Copy)
            da_tb.WriteXml(SaveFileDialog1.FileName)
            Try
                If MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย + "  " + TMsg.คุณต้องการที่เปิดไฟล์หรือไม่, TMsg.ข้อความ, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    ' The file name is quoted so a path with spaces reaches Excel as one argument.
                    ' Failure to start Excel is caught below.
                    Process.Start("Excel", """" & SaveFileDialog1.FileName & """")
                End If
            Catch ex As Exception
                MessageBox.Show(TMsg.ไม่สามารถเปิดไฟล์ได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Stop)

            End Try
            Old_DaTA = "Export Excel"
            New_DaTA = "XML"
            Call UpdateLogfile("Export Data", Old_DaTA, New_DaTA, "")
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frm As New frmPrintGrex
        frm.Ojb = gdxExport
        frm.ShowDialog()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frm As New frmExportProcess

        frm.ds_.Tables.Add(ds_table.Tables("Export").Copy)
        frm.gdxExport = gdxExport
        Call M_Num.ckTE()
        frm.Excel_ = 0
        frm.Old_DaTA_ = "Export Excel"
        frm.New_DaTA_ = "Excel"
        frm.ShowDialog()
        frm.Dispose()
        Call M_Num.ckTh()

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frm As New frmExportProcess

        frm.ds_.Tables.Add(ds_table.Tables("Export").Copy)
        frm.gdxExport = gdxExport
        Call M_Num.ckTE()
        ' Excel_ is 1 here and 0 in Button1, matching the OpenOffice and Excel log labels.
        frm.Excel_ = 1
        frm.Old_DaTA_ = "Export Excel"
        frm.New_DaTA_ = "OpenOffice"
        frm.ShowDialog()
        frm.Dispose()
        Call M_Num.ckTh()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim frm As frmGraph
        Try
            frm = New frmGraph()
            frm.dt = New DataView(ds_table.Tables("Export"))
            ' Only the first grid sort key is carried into the chart's DataView, as "column" or
            ' "column desc".
            If gdxExport.RootTable.SortKeys.Count > 0 Then
                Dim _sort As String = gdxExport.RootTable.SortKeys(0).Column.DataMember
                If gdxExport.RootTable.SortKeys(0).SortOrder = Janus.Windows.GridEX.SortOrder.Descending Then
                    _sort = _sort & " desc"
                End If
                frm.dt.Sort = _sort
            End If
            frm.Chart1.ChartAreas(0).Area3DStyle.Enable3D = Show_3D

            frm.Show_Title = Show_Title
            frm.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' The checked rows come from the "Ck" selector column added at load. Deleting through
        ' DataRowView marks the rows deleted in ds_table, so later exports and charts see the
        ' change.
        Dim Rows() As Janus.Windows.GridEX.GridEXRow = gdxExport.GetCheckedRows
        For Each rowz As Janus.Windows.GridEX.GridEXRow In Rows
            CType(rowz.DataRow, DataRowView).Delete()
        Next
    End Sub
End Class
