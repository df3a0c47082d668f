''' <summary>
''' Lets the user list, add, edit and delete the CT_Product rows of one group in a Janus GridEX
''' bound to a dataset table named CT_Group. The constructor fixes the group and picks the weight
''' column caption. Load fills and binds the table. Edits pass the check in gexStatus_UpdatingRecord
''' before they are committed. gexStatus_RecordUpdated then writes them through da_Table and
''' reloads. Adding and deleting are switched on only by the buttons and switched off again
''' afterward.
''' </summary>
Public Class frmCT_Product
    Private ds_Table As New DataSet
    Private da_Table As New Mydata(adoConn, "Syrilio_CT", "") 'ระบบเวลา
    Private m_GroupID As Integer
    Private m_PersonID As Integer
    Public Sub New(ByVal xGroupID As Integer, ByVal xPersonID As Integer, ByVal xType As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_GroupID = xGroupID
        m_PersonID = xPersonID
        ' A non-zero person ID uses one caption. A zero person ID uses the other caption, unless
        ' xType is 4, which falls back to the person caption.
        If m_PersonID <> 0 Then
            gexStatus.RootTable.Columns("ProductWeight").Caption = "ราคา/ชิ้น"
        Else
            gexStatus.RootTable.Columns("ProductWeight").Caption = "น้ำหนัก/ตัน"
            If xType = 4 Then
                gexStatus.RootTable.Columns("ProductWeight").Caption = "ราคา/ชิ้น"
            End If
        End If
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmAddStatusInOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
        SetDataBindings()
    End Sub
    Sub LoadData()
        Try
            ' On the first load the table does not exist yet, so Clear throws. The empty Catch
            ' lets that pass, and on later loads the reload starts from an empty table.
            ds_Table.Tables("CT_Group").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from CT_Product where Group_ID = " & m_GroupID
        da_Table.GetDataset(ds_Table, sqlStr, "CT_Group", False)
        ' Rows added in the grid take the form's group ID by default. This is set after every load
        ' because the table schema comes from the query.
        ds_Table.Tables("CT_Group").Columns("Group_ID").DefaultValue = m_GroupID
    End Sub
    Sub SetDataBindings()
        gexStatus.SetDataBinding(ds_Table, "CT_Group")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Add-new stays enabled only until gexStatus_RecordUpdated turns it off again. The cursor
        ' is placed on the column at index 1 so typing can start there.
        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.MoveToNewRecord()
        gexStatus.CurrentColumn = gexStatus.RootTable.Columns(1) 'Column To Edit
        gexStatus.Focus()
    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. The grid edit is pushed into the dataset, written to the database and
    ''' the binding edit is ended. Add-new is then disabled and the data reloaded, so the grid shows
    ''' what was stored.
    ''' </summary>
    Private Sub gexStatus_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexStatus.RecordAdded, gexStatus.RecordUpdated
        gexStatus.UpdateData()
        da_Table.Update(ds_Table, "CT_Group")
        Me.BindingContext(ds_Table).EndCurrentEdit()
        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        LoadData()
        gexStatus.MoveFirst()
    End Sub
    ''' <summary>
    ''' productweight must be non-blank and parse to a value above zero. "0" or "-5" sets e.Cancel,
    ''' while "2.5" passes. Text that CDbl cannot convert throws, and the empty Catch lets the
    ''' record through.
    ''' </summary>
    Private Sub gexStatus_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexStatus.UpdatingRecord, gexStatus.AddingRecord
        Try
            If CStr(gexStatus.GetValue("productweight") & "").Trim = "" Then
                MessageBox.Show("ข้อมูลไม่ถูกต้อง : จำนวน", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        Try
            Dim sVal As Double = CDbl(CStr(gexStatus.GetValue("productweight") & "").Trim)
            If sVal <= 0 Then
                MessageBox.Show("ข้อมูลไม่ถูกต้อง : จำนวน", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dtbl As New Mydata(adoConn, "", "")
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            ' Deletion and add-new are enabled only around the Delete call. Both are reset to
            ' False before UpdateNoTry writes the removal to the database.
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
            da_Table.UpdateNoTry(ds_Table, "CT_Group")
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        End If
    End Sub

End Class
