' Maintains the rows of the TAM_LateCuttoABS table that belong to the logged-in company, using a
' Janus GridEX bound to an in-memory DataSet. On load, LoadData fills ds_Table and SetDataBindings
' binds the grid to that table. The add, save and delete buttons briefly switch on the grid's add
' or delete permission, act on the grid, then turn it off again. Each save or delete writes
' ds_Table back through da_Table.
Imports Microsoft.VisualBasic.DateAndTime
Public Class frmTAM_LateCuttoABS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The one DataSet shared by loading, binding, saving and deleting; it holds a single table
    ''' named by tableName.
    ''' </summary>
    Private ds_Table As New DataSet
    Private da_Table As New Mydata(adoConn, "", "")
    Private da_TableTmp As New Mydata(adoConn, "", "")
    Public tableName As String = "TAM_LateCuttoABS"

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Public Sub LoadLang()
        If Lang = "E" Then


        End If
    End Sub


    ''' <summary>
    ''' LoadData must run before SetDataBindings so the grid binds to a table that already exists in
    ''' ds_Table.
    ''' </summary>
    Private Sub frmAddStatusInOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        LoadData()
        SetDataBindings()

    End Sub

    Sub LoadData()
        Try
            ' On the first load the table is not yet in ds_Table, so this throws; the empty Catch
            ' lets the first fill go ahead.
            ds_Table.Tables(tableName).Clear()
        Catch ex As Exception

        End Try


        ' Only rows whose ID_Company matches the logged-in company are loaded, ordered by S_.
        sqlStr = "select * from " & tableName & "  Where ID_Company=" & LoginTime.ID_Company & " order by S_"
        da_Table.GetDataset(ds_Table, sqlStr, tableName, False)
    End Sub
    Sub SetDataBindings()
        gexStatus.SetDataBinding(ds_Table, tableName)
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Save()
        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Adding is allowed only until the next Save, which sets both flags back to False.
        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.MoveToNewRecord()
        ' Puts the cursor in the second column (index 1) of the new row.
        gexStatus.CurrentColumn = gexStatus.RootTable.Columns(1)
        gexStatus.Focus()
    End Sub

    Private Sub gexStatus_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexStatus.AddingRecord

    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
            Save()
        End If
    End Sub

    Sub Save()
        ' Commits the cell being edited into ds_Table first; without it the adapter update would
        ' miss the row still being typed.
        gexStatus.UpdateData()
        da_Table.Update(ds_Table, tableName)

        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        ' Reloading shows what the database now holds, and the grid then returns to the first row.
        LoadData()
        gexStatus.MoveFirst()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim daTmp As New Mydata(adoConn, "", "")
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            ' Deleting is allowed only for the single Delete call below and is switched off again
            ' right after.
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

            ' Writes the removed row to the database.
            da_Table.UpdateNoTry(ds_Table, tableName)
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False

        End If
    End Sub

    Private Sub gexStatus_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexStatus.FormattingRow
        ' Puts the logged-in company into ID_Company, so rows entered here match the filter
        ' LoadData uses.
        gexStatus.SetValue("ID_Company", LoginTime.ID_Company)

    End Sub
End Class
