''' <summary>
''' Edits the rows of the DOC_DocumentNametr table in a Janus GridEX grid bound to one shared
''' DataSet. On load the form fills the DataSet and then binds the grid. Button1 opens a new row,
''' Enter in the grid saves the edits to the database and reloads, and Button4 deletes the current
''' row after the user confirms.
''' </summary>
Public Class FrmSetNameDocument
    ''' <summary>
    ''' LoadData refills this DataSet in place, so the grid binding made once in SetDataBindings
    ''' stays attached across reloads.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_TableTmp As New Mydata(adoConn, "", "")
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.MoveToNewRecord()
        ' Index 1 puts the cursor in the second column, so typing starts there rather than in the
        ' first.
        gexStatus.CurrentColumn = gexStatus.RootTable.Columns(1)
        gexStatus.Focus()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim TmpData As New Mydata(adoConn, "", "")
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' Deleting and adding are switched on only around the Delete call and switched off
            ' again afterwards, so the grid otherwise stays closed to both.
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.Delete()
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            ' The removal reaches the database only here; until then it exists only in ds_Table.
            da_Table.UpdateNoTry(ds_Table, "DOC_DocumentNametr")

            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        End If
    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp
        ' Enter is recognised either by its key code or by the raw key value 13.
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
            ' This commits the grid's pending cell edit into the DataSet row, so the Update call
            ' below can send that row too.
            gexStatus.UpdateData()
            da_Table.Update(ds_Table, "DOC_DocumentNametr")
            Me.BindingContext(ds_Table).EndCurrentEdit()
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            LoadData()
            gexStatus.MoveFirst()

        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
 
    Private Sub FrmSetNameDocument_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()

        SetDataBindings()

    End Sub


    Sub LoadData()
        Try
            ' On the first load the table does not exist yet, so this line throws and the empty
            ' Catch absorbs it.
            ds_Table.Tables("DOC_DocumentNametr").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "select * from DOC_DocumentNametr "
        da_Table.GetDataset(ds_Table, sqlStr, "DOC_DocumentNametr", False)
    End Sub

    Sub SetDataBindings()

        ' Binding by table name ties the grid to the same DataTable that LoadData clears and
        ' refills.
        gexStatus.SetDataBinding(ds_Table, "DOC_DocumentNametr")

    End Sub


End Class
