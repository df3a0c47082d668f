''' <summary>
''' Shows a list of notes in the gexStatus grid, lets the user save edits or delete rows, and hands
''' the chosen note back to the caller through ST. On load, LHD_ builds the query and fills the
''' "HDEmp" table, TorE applies English captions, and the grid is then bound to that table. When
''' LoginTime.TypeProcess is 174 and case_ is 1, a different table is read and the select button is
''' hidden. Callers must set case_ before the form loads.
''' </summary>
Public Class FrmSelectNoteOT
    Inherits System.Windows.Forms.Form
    Dim ds_Table As New DataSet()
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Result read by the caller after closing; it stays empty unless Button2 picks a row.
    ''' </summary>
    Public ST$
    Public case_ As Integer = 0

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    Sub TorE()
        If Lang = "E" Then
            Button2.Text = "Select"
            Button1.Text = "Save"
            Button3.Text = "Delete"
            Button4.Text = "Close"
            Me.Text = "Note"
            ' TorE runs after LHD_, so this check keeps the caption LHD_ set in that mode.
            If Not (LoginTime.TypeProcess = 174 And case_ = 1) Then gexStatus.Tables(0).Columns(0).Caption = "Note"
        End If
    End Sub
    Public Sub LHD_()
        Try
            ' Clearing lets LHD_ run again without duplicating rows; on first load the table does
            ' not exist yet, so the error is ignored.
            ds_Table.Tables("HDEmp").Clear()
            FileSystem.Reset()
        Catch myerror As Exception : End Try

        sqlStr = "SELECT TAM_NOTEOT.* FROM  TAM_NOTEOT "

        If LoginTime.TypeProcess = 174 And case_ = 1 Then
            ' The alias gives the grid a NOTE_OT column in either mode.
            sqlStr = "SELECT NOTE_ as NOTE_OT FROM  TAM_NoteDRAVOFEN "
            Me.Text = "บริษัท"
            Me.Button2.Visible = False
            gexStatus.Tables(0).Columns(0).Caption = "บริษัท"
        End If

        da_Table.GetDataset(ds_Table, sqlStr, "HDEmp", False)
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Select Case MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Case DialogResult.Yes
                ' Deleting is allowed only around this call; afterwards delete stays off and
                ' add-new stays on.
                gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
                gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
                gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
                gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
                gexStatus.Delete()
                gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
                gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
                gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
                gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
                ' The deletion is written to the database at once, without waiting for Save.
                da_Table.UpdateNoTry(ds_Table, "HDEmp")
                gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        End Select
    End Sub
    Private Sub FrmSelectNoteOT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LHD_()
        TorE()
        gexStatus.SetDataBinding(ds_Table, "HDEmp")
        ST = ""
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Moves pending grid edits into the DataSet before the adapter writes them.
        gexStatus.UpdateData()
        da_Table.Update(ds_Table, "HDEmp")
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ST = ""
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Returns column 0 of the current grid row.
        ST = Convert.ToString(gexStatus.GetValue(0))
        Me.Close()
    End Sub
End Class
